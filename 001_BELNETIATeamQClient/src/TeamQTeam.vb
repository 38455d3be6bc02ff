' Wraps one team of a TeamQScriptClient. Read-only properties return team settings held in Friend
' fields, and every call-creation and statistics method forwards to the parent client with this
' team's ID added. The CreateCall overloads each start from a call the parent creates, then set
' TeamID plus whichever call fields the caller supplies; Priority defaults to 0 and
' UserDefinedFields to Nothing where they are not given. The GetAverageHoldTime and
' GetEstimatedTimeToAnswer families each narrow down to one four-argument overload. On the way, a
' minute count becomes a window ending at Now, and a missing CallPriority or MinimumCallCount
' becomes -1 or 0.
Option Explicit On
Option Strict On

Public Class TeamQTeam
    Private Const MODULE_NAME As String = "TeamQTeam"

    ''' <summary>
    ''' These Friend fields hold the team's settings and can be assigned from anywhere in the
    ''' assembly. Within this class only the teamID constructor writes one of them (m_id), and the
    ''' public properties below return them unchanged.
    ''' </summary>
    Friend m_guid                   As Guid
    Friend m_id                     As String
    Friend m_name                   As String
    ''' <summary>
    ''' Held as Object; the Mailbox property converts it with CType on each read.
    ''' </summary>
    Friend m_mailbox                As Object
    Friend m_defaultTransferType    As TeamQTransferTypes
    Friend m_allowIdle              As Boolean
    Friend m_allowWrapup            As Boolean
    Friend m_allowHold              As Boolean
    Friend m_allowMessage           As Boolean
    Friend m_allowRedirect          As Boolean
    Friend m_notifyThreshold        As Integer
    Friend m_forcedThreshold        As Integer
    Friend m_wrapupThreshold        As Integer
    Friend m_blendCallbacks         As Boolean
    Friend m_defaultCallbackDelay   As Integer

    ''' <summary>
    ''' Set once by the constructors and never checked for Nothing. Every CreateCall, agent-count
    ''' and timing method dereferences it, so a team built with a Nothing parent throws
    ''' NullReferenceException on those calls.
    ''' </summary>
    Private m_parent                As TeamQScriptClient

    Friend Sub New(parent As TeamQScriptClient)
        m_parent = parent
    End Sub

    ''' <summary>
    ''' Chains to the parent-only constructor first, then records the ID that every forwarded
    ''' request passes to the parent.
    ''' </summary>
    Friend Sub New(parent As TeamQScriptClient, teamID As String)
        Me.New(parent)
        m_id = teamID
    End Sub

    Friend ReadOnly Property GUID() As Guid
        Get
            Return m_guid
        End Get
    End Property

    Public ReadOnly Property TeamID() As String
        Get
            Return m_id
        End Get
    End Property

    Public ReadOnly Property TeamName() As String
        Get
            Return m_name
        End Get
    End Property

    Public ReadOnly Property Mailbox() As String
        Get
            Return CType(m_mailbox, String)
        End Get
    End Property

    Public ReadOnly Property DefaultTransferType() As TeamQTransferTypes
        Get
            Return m_defaultTransferType
        End Get
    End Property

    Public ReadOnly Property AllowIdle() As Boolean
        Get
            Return m_allowIdle
        End Get
    End Property

    Public ReadOnly Property AllowWrapup() As Boolean
        Get
            Return m_allowWrapup
        End Get
    End Property

    Public ReadOnly Property AllowHold() As Boolean
        Get
            Return m_allowHold
        End Get
    End Property

    ''' <summary>
    ''' Declared As Object, so the Boolean field comes back boxed and a caller under Option Strict
    ''' must convert it explicitly.
    ''' </summary>
    Public ReadOnly Property AllowMessage() As Object
        Get
            Return m_allowMessage
        End Get
    End Property

    Public ReadOnly Property AllowRedirect() As Boolean
        Get
            Return m_allowRedirect
        End Get
    End Property

    Public ReadOnly Property NotifyThreshold() As Integer
        Get
            Return m_notifyThreshold
        End Get
    End Property

    Public ReadOnly Property ForcedThreshold() As Integer
        Get
            Return m_forcedThreshold
        End Get
    End Property

    Public ReadOnly Property WrapupThreshold() As Integer
        Get
            Return m_wrapupThreshold
        End Get
    End Property

    Public ReadOnly Property BlendCallbacks() As Boolean
        Get
            Return m_blendCallbacks
        End Get
    End Property

    Public ReadOnly Property DefaultCallbackDelay() As Integer
        Get
            Return m_defaultCallbackDelay
        End Get
    End Property

    ''' <summary>
    ''' Base overload: the parent creates the call and this team's ID is stamped on it. The
    ''' overloads with grid-value arguments reach the parent through this method.
    ''' </summary>
    Public Function CreateCall() As TeamQCall
        Dim ReturnValue As TeamQCall

        ReturnValue = m_parent.CreateCall()
        ReturnValue.TeamID = m_id

        Return ReturnValue
    End Function

    ''' <summary>
    ''' Goes to the parent directly rather than through CreateCall(), and sets only TeamID and
    ''' Priority.
    ''' </summary>
    Public Function CreateCall(Priority As Integer) As TeamQCall
        Dim ReturnValue As TeamQCall
        Dim Call_ As TeamQCall

        ReturnValue = m_parent.CreateCall()
        Call_ = ReturnValue
        With Call_
            .TeamID = m_id
            .Priority = Priority
        End With

        Return ReturnValue
    End Function

    ''' <summary>
    ''' Builds on CreateCall(), which has already set TeamID (it is set again in the With block),
    ''' and fixes Priority at 0 and UserDefinedFields at Nothing.
    ''' </summary>
    Public Function CreateCall(ANI As TeamQGridValue,
                               DNIS As TeamQGridValue,
                               CallbackNumber As TeamQGridValue,
                               Identification As TeamQGridValue,
                               Selection As TeamQGridValue) As TeamQCall

        Dim ReturnValue As TeamQCall
        Dim Call_ As TeamQCall

        ReturnValue = CreateCall()
        Call_ = ReturnValue
        With Call_
            .TeamID = m_id
            .ANI = ANI
            .DNIS = DNIS
            .CallbackNumber = CallbackNumber
            .Identification = Identification
            .Priority = 0
            .Selection = Selection
            .UserDefinedFields = Nothing
        End With

        Return ReturnValue
    End Function

    ''' <summary>
    ''' Same as the five-field overload, but takes Priority instead of fixing it at 0.
    ''' </summary>
    Public Function CreateCall(Priority As Integer,
                               ANI As TeamQGridValue,
                               DNIS As TeamQGridValue,
                               CallbackNumber As TeamQGridValue,
                               Identification As TeamQGridValue,
                               Selection As TeamQGridValue) As TeamQCall

        Dim ReturnValue As TeamQCall
        Dim Call_ As TeamQCall

        ReturnValue = CreateCall()
        Call_ = ReturnValue
        With Call_
            .TeamID = m_id
            .ANI = ANI
            .DNIS = DNIS
            .CallbackNumber = CallbackNumber
            .Identification = Identification
            .Priority = Priority
            .Selection = Selection
            .UserDefinedFields = Nothing
        End With

        Return ReturnValue
    End Function

    ''' <summary>
    ''' Assigns the given UserDefinedFields through the call's property, while Priority stays fixed
    ''' at 0.
    ''' </summary>
    Public Function CreateCall(ANI As TeamQGridValue,
                               DNIS As TeamQGridValue,
                               CallbackNumber As TeamQGridValue,
                               Identification As TeamQGridValue,
                               Selection As TeamQGridValue,
                               UserDefinedFields As TeamQUserDefinedFields) As TeamQCall

        Dim ReturnValue As TeamQCall
        Dim Call_ As TeamQCall

        ReturnValue = CreateCall()
        Call_ = ReturnValue
        With Call_
            .TeamID = m_id
            .ANI = ANI
            .DNIS = DNIS
            .CallbackNumber = CallbackNumber
            .Identification = Identification
            .Priority = 0
            .Selection = Selection
            .UserDefinedFields = UserDefinedFields
        End With

        Return ReturnValue
    End Function

    Public Function CreateCall(Priority As Integer,
                               ANI As TeamQGridValue,
                               DNIS As TeamQGridValue,
                               CallbackNumber As TeamQGridValue,
                               Identification As TeamQGridValue,
                               Selection As TeamQGridValue,
                               UserDefinedFields As TeamQUserDefinedFields) As TeamQCall

        Dim ReturnValue As TeamQCall
        Dim Call_ As TeamQCall

        ReturnValue = CreateCall()
        Call_ = ReturnValue
        With Call_
            .TeamID = m_id
            .ANI = ANI
            .DNIS = DNIS
            .CallbackNumber = CallbackNumber
            .Identification = Identification
            .Priority = Priority
            .Selection = Selection
            .UserDefinedFields = UserDefinedFields
        End With

        Return ReturnValue
    End Function

    ''' <summary>
    ''' The only overload that sets QueueID; every other field is set as in the seven-argument
    ''' overload.
    ''' </summary>
    Public Function CreateCall(QueueID As String,
                               Priority As Integer,
                               ANI As TeamQGridValue,
                               DNIS As TeamQGridValue,
                               CallbackNumber As TeamQGridValue,
                               Identification As TeamQGridValue,
                               Selection As TeamQGridValue,
                               UserDefinedFields As TeamQUserDefinedFields) As TeamQCall

        Dim ReturnValue As TeamQCall
        Dim Call_ As TeamQCall

        ReturnValue = CreateCall()
        Call_ = ReturnValue
        With Call_
            .QueueID = QueueID
            .TeamID = m_id
            .ANI = ANI
            .DNIS = DNIS
            .CallbackNumber = CallbackNumber
            .Identification = Identification
            .Priority = Priority
            .Selection = Selection
            .UserDefinedFields = UserDefinedFields
        End With

        Return ReturnValue
    End Function

    ''' <summary>
    ''' The count comes entirely from the parent, looked up by this team's ID.
    ''' </summary>
    Public Function AgentsSignedIn() As Integer
        Return m_parent.TeamAgentsSignedIn(m_id)
    End Function

    Public Function AgentsAvailable() As Integer
        Return m_parent.TeamAgentsAvailable(m_id)
    End Function

    ''' <summary>
    ''' With no range given, it asks for the widest span SqlDateTime allows. The local named
    ''' ToDateTime holds SqlDateTime.MinValue and is passed in the From position, so the range runs
    ''' from the minimum to the maximum, with CallPriority -1 and MinimumCallCount 0.
    ''' </summary>
    Public Function GetAverageHoldTime() As Integer
        Dim FromDateTime As Date = CDate(SqlTypes.SqlDateTime.MaxValue)
        Dim ToDateTime As Date = CDate(SqlTypes.SqlDateTime.MinValue)
        Return GetAverageHoldTime(ToDateTime, FromDateTime, -1, 0)
    End Function

    Public Function GetAverageHoldTime(PeriodMinutes As Integer) As Integer
        Return GetAverageHoldTime(PeriodMinutes, -1, 0)
    End Function

    Public Function GetAverageHoldTime(PeriodMinutes As Integer, CallPriority As Integer) As Integer
        Return GetAverageHoldTime(PeriodMinutes, CallPriority, 0)
    End Function

    ''' <summary>
    ''' The window ends at Now and starts PeriodMinutes earlier: called at 10:00 with 30, it covers
    ''' 09:30 to 10:00. PeriodMinutes 0 makes From equal To, and a negative value puts From after
    ''' To; either range is passed on as computed.
    ''' </summary>
    Public Function GetAverageHoldTime(PeriodMinutes As Integer, CallPriority As Integer, MinimumCallCount As Integer) As Integer
        Dim ToDateTime As Date = Now
        Dim FromDateTime As Date = DateAdd(DateInterval.Minute, -PeriodMinutes, ToDateTime)
        Return GetAverageHoldTime(FromDateTime, ToDateTime, CallPriority, MinimumCallCount)
    End Function

    Public Function GetAverageHoldTime(FromDateTime As Date, ToDateTime As Date) As Integer
        Return GetAverageHoldTime(FromDateTime, ToDateTime, -1, 0)
    End Function

    Public Function GetAverageHoldTime(FromDateTime As Date, ToDateTime As Date, CallPriority As Integer) As Integer
        Return GetAverageHoldTime(FromDateTime, ToDateTime, CallPriority, 0)
    End Function

    ''' <summary>
    ''' Every hold-time overload ends here, and the result is whatever the parent's
    ''' GetAverageHoldTime returns for this team.
    ''' </summary>
    Public Function GetAverageHoldTime(FromDateTime As Date, ToDateTime As Date, CallPriority As Integer, MinimumCallCount As Integer) As Integer
        Return m_parent.GetAverageHoldTime(m_id, FromDateTime, ToDateTime, CallPriority, MinimumCallCount)
    End Function


    ''' <summary>
    ''' Forwards only the team ID, with no time window, priority or minimum count.
    ''' </summary>
    Public Function GetLongestWaitTime() As Integer
        Return m_parent.GetLongestWaitTime(m_id)
    End Function

    ''' <summary>
    ''' Like the parameterless GetAverageHoldTime: the local named ToDateTime holds
    ''' SqlDateTime.MinValue and is passed first, so the parent gets the full SqlDateTime span with
    ''' CallPriority -1 and MinimumCallCount 0.
    ''' </summary>
    Public Function GetEstimatedTimeToAnswer() As Integer
        Dim FromDateTime As Date = CDate(SqlTypes.SqlDateTime.MaxValue)
        Dim ToDateTime As Date = CDate(SqlTypes.SqlDateTime.MinValue)
        Return GetEstimatedTimeToAnswer(ToDateTime, FromDateTime, -1, 0)
    End Function

    ''' <summary>
    ''' Builds the Now-based window itself rather than chaining through the two- or three-argument
    ''' overload, then fills in CallPriority -1 and MinimumCallCount 0.
    ''' </summary>
    Public Function GetEstimatedTimeToAnswer(PeriodMinutes As Integer) As Integer
        Dim ToDateTime As Date = Now
        Dim FromDateTime As Date = DateAdd(DateInterval.Minute, -PeriodMinutes, ToDateTime)
        Return GetEstimatedTimeToAnswer(FromDateTime, ToDateTime, -1, 0)
    End Function

    Public Function GetEstimatedTimeToAnswer(PeriodMinutes As Integer, CallPriority As Integer) As Integer
        Dim ToDateTime As Date = Now
        Dim FromDateTime As Date = DateAdd(DateInterval.Minute, -PeriodMinutes, ToDateTime)
        Return GetEstimatedTimeToAnswer(FromDateTime, ToDateTime, CallPriority, 0)
    End Function

    Public Function GetEstimatedTimeToAnswer(PeriodMinutes As Integer, CallPriority As Integer, MinimumCallCount As Integer) As Integer
        Dim ToDateTime As Date = Now
        Dim FromDateTime As Date = DateAdd(DateInterval.Minute, -PeriodMinutes, ToDateTime)
        Return GetEstimatedTimeToAnswer(FromDateTime, ToDateTime, CallPriority, MinimumCallCount)
    End Function

    Public Function GetEstimatedTimeToAnswer(FromDateTime As Date, ToDateTime As Date) As Integer
        Return GetEstimatedTimeToAnswer(FromDateTime, ToDateTime, -1, 0)
    End Function

    Public Function GetEstimatedTimeToAnswer(FromDateTime As Date, ToDateTime As Date, CallPriority As Integer) As Integer
        Return GetEstimatedTimeToAnswer(FromDateTime, ToDateTime, CallPriority, 0)
    End Function

    ''' <summary>
    ''' Every estimated-time overload ends here; the value is the parent's result for this team.
    ''' </summary>
    Public Function GetEstimatedTimeToAnswer(FromDateTime As Date, ToDateTime As Date, CallPriority As Integer, MinimumCallCount As Integer) As Integer
        Return m_parent.GetEstimatedTimeToAnswer(m_id, FromDateTime, ToDateTime, CallPriority, MinimumCallCount)
    End Function

End Class
