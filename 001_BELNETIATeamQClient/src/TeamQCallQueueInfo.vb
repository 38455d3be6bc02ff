''' <summary>
''' Represents the parameters used in determining a Call Distribution Queue.
''' </summary>
''' <remarks></remarks>
Public Class TeamQCallQueueParameters
    ''' <summary>
    ''' Every setting starts with a fixed default, so a new instance can be used without setting any
    ''' property: an empty hold phrase, start position 0, DTMF ignored, hold repeated, prompt on
    ''' hold and a 60-second timeout.
    ''' </summary>
    Private m_holdPhrase As String = String.Empty
    Private m_holdPhraseStartPos As Integer = 0
    Private m_ignoreDTMF As Boolean = True
    Private m_repeatHold As Boolean = True
    ''' <summary>
    ''' Backs TimeoutSeconds, which has a different name from this field.
    ''' </summary>
    Private m_queueTimeout As Integer = 60
    Private m_promptOnHold As Boolean = True
    ''' <summary>
    ''' Starts as Nothing rather than an empty list, so code reading HoldPhraseList must check for
    ''' Nothing before enumerating it or adding to it.
    ''' </summary>
    Private m_holdPhraseList As List(Of String) = Nothing
    ''' <summary>
    ''' The fill mode starts at None and the play mode starts at Restart.
    ''' </summary>
    Private m_holdPhraseListFillMode As TeamQMusicListFillModes = TeamQMusicListFillModes.None
    Private m_holdPhraseListPlayMode As TeamQMusicListPlayModes = TeamQMusicListPlayModes.Restart

    Public Property HoldPhrase As String
        Get
            Return Me.m_holdPhrase
        End Get
        Set(value As String)
            Me.m_holdPhrase = value
        End Set
    End Property

    Public Property HoldPhraseStartPos As Integer
        Get
            Return Me.m_holdPhraseStartPos
        End Get
        Set(value As Integer)
            ' The setter stores the value without any range check, so any Integer is kept,
            ' including a negative one.
            Me.m_holdPhraseStartPos = value
        End Set
    End Property

    Public Property IgnoreDTMF As Boolean
        Get
            Return Me.m_ignoreDTMF
        End Get
        Set(value As Boolean)
            Me.m_ignoreDTMF = value
        End Set
    End Property

    Public Property PromptOnHold As Boolean
        Get
            Return Me.m_promptOnHold
        End Get
        Set(value As Boolean)
            Me.m_promptOnHold = value
        End Set
    End Property

    Public Property RepeatHold As Boolean
        Get
            Return Me.m_repeatHold
        End Get
        Set(value As Boolean)
            Me.m_repeatHold = value
        End Set
    End Property

    Public Property TimeoutSeconds As Integer
        Get
            Return Me.m_queueTimeout
        End Get
        Set(value As Integer)
            Me.m_queueTimeout = value
        End Set
    End Property

    Public Property HoldPhraseList As List(Of String)
        Get
            ' Returns the stored list itself, so changes a caller makes to it appear in this
            ' object. The setter keeps whatever reference it is given, including Nothing.
            Return Me.m_holdPhraseList
        End Get
        Set(value As List(Of String))
            Me.m_holdPhraseList = value
        End Set
    End Property

    Public Property HoldPhraseListFillMode As TeamQMusicListFillModes
        Get
            Return Me.m_holdPhraseListFillMode
        End Get
        Set(value As TeamQMusicListFillModes)
            Me.m_holdPhraseListFillMode = value
        End Set
    End Property

    Public Property HoldPhraseListPlayMode As TeamQMusicListPlayModes
        Get
            Return Me.m_holdPhraseListPlayMode
        End Get
        Set(value As TeamQMusicListPlayModes)
            Me.m_holdPhraseListPlayMode = value
        End Set
    End Property
End Class

''' <summary>
''' Represents the parameters returned from a Call Distribution Queue.
''' </summary>
''' <remarks></remarks>
Public Class TeamQCallQueueReturnValues
    ''' <summary>
    ''' These fields are Friend, so code in this assembly fills them in. Outside callers see them
    ''' only through the read-only properties below.
    ''' </summary>
    Friend m_agentId As String = String.Empty
    Friend m_transferExtension As String = String.Empty
    Friend m_transferType As TeamQTransferTypes = TeamQTransferTypes.Blind
    ''' <summary>
    ''' This field has no initializer, so it holds the enum's zero value until code in the assembly
    ''' sets it. The other fields start empty or at Blind.
    ''' </summary>
    Friend m_callRecMode As TeamQCallRecordingModes

    Public ReadOnly Property AgentID As String
        Get
            Return Me.m_agentId
        End Get
    End Property

    Public ReadOnly Property TransferExtension As String
        Get
            Return Me.m_transferExtension
        End Get
    End Property

    Public ReadOnly Property TransferType As TeamQTransferTypes
        Get
            Return Me.m_transferType
        End Get
    End Property

    Public ReadOnly Property CallRecordingMode As TeamQCallRecordingModes
        Get
            Return Me.m_callRecMode
        End Get
    End Property
End Class
