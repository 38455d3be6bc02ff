' Gives a call-handling script one object for queue data and call creation: the host plugs in
' callbacks for playback, input and tracing, supplies a connection string, and then asks about
' agents, teams, waiting calls and timing figures. Startup builds the TeamQScriptData object that
' every query relies on, opens its connection and loads the system settings, so no query works
' until Startup has run. Each query method writes a trace line, hands the work to that data
' object, and on failure traces the message and rethrows the same exception. CreateCall keeps at
' most one active TeamQCall, disposing the previous one. Shutdown disconnects that call and then
' closes the data connection.
Imports System.Data.SqlClient
Imports System.Data.SqlTypes

Public Class TeamQScriptClient

    Private Const MODULE_NAME As String = "TeamQScriptClient"
    ''' <summary>
    ''' Created by Startup with a reference back to this client and set to Nothing by Shutdown.
    ''' Query methods use it without a null check, so calling them before Startup or after Shutdown
    ''' raises NullReferenceException.
    ''' </summary>
    Private m_data As TeamQScriptData
    Private m_connectionString As String
    ''' <summary>
    ''' The one call this client tracks. CreateCall replaces it and Shutdown disconnects it and
    ''' clears it.
    ''' </summary>
    Private m_call As TeamQCall
    ''' <summary>
    ''' The 2000 default stays in force until StatusPollingInterval is set. No range check is made
    ''' on new values.
    ''' </summary>
    Private m_pollingInterval As Integer = 2000
    Private m_scriptSpeechDir As String
    ''' <summary>
    ''' Filled by Startup once the connection is open. Shutdown leaves it as it was, so after a
    ''' shutdown it still holds the last values loaded.
    ''' </summary>
    Private m_systemSettings As TeamQSystemSettings

    ''' <summary>
    ''' Host-supplied callbacks, all Nothing until set through their properties. Within this class
    ''' only the trace and warning callbacks are invoked, each guarded against Nothing. The others
    ''' are only stored and exposed.
    ''' </summary>
    Private m_stopPlayCallback As StopPlayDelegate
    Private m_traceMessageCallback As TraceMessageDelegate
    Private m_addPhraseToSentenceCallback As AddPhraseToSentenceDelegate
    Private m_playCallback As PlayDelegate
    Private m_clearInputCallback As ClearInputDelegate
    Private m_hangupExceptionCallback As HangupExceptionDelegate
    Private m_hasCallerDisconnectedCallback As HasCallerDisconnectedDelegate
    Private m_getPhraseLengthCallback As GetPhraseLengthDelegate
    Private m_traceWarningCallback As TraceWarningDelegate

    ''' <summary>
    ''' These signatures are what the host's methods must match when they are assigned to the
    ''' properties below.
    ''' </summary>
    Public Delegate Sub StopPlayDelegate(WaitForFinish As Boolean)
    Public Delegate Sub ClearInputDelegate()
    Public Delegate Sub PlayDelegate(Synchronous As Boolean, DialOverAllowed As Boolean, StartPos As Integer)
    Public Delegate Sub HangupExceptionDelegate()
    Public Delegate Sub TraceMessageDelegate(TraceMessage As String)
    Public Delegate Sub TraceWarningDelegate(TraceMessage As String)
    Public Delegate Function HasCallerDisconnectedDelegate() As Boolean

    Public Delegate Sub AddPhraseToSentenceDelegate(PhraseName As String)
    Public Delegate Function GetPhraseLengthDelegate(PhraseName As String) As Long

    ''' <summary>
    ''' Friend access lets classes in the same assembly, such as those constructed with this client,
    ''' reach the data layer. It returns Nothing outside a Startup to Shutdown span.
    ''' </summary>
    Friend ReadOnly Property ScriptData() As TeamQScriptData
        Get
            Return m_data
        End Get
    End Property

    ''' <summary>
    ''' Nothing until Startup has loaded the settings from the database.
    ''' </summary>
    Friend ReadOnly Property SystemSettings() As TeamQSystemSettings
        Get
            Return m_systemSettings
        End Get
    End Property

    ''' <summary>
    ''' Setting this does not reconnect anything. The parameterless Startup reads it, and the other
    ''' Startup overload overwrites it.
    ''' </summary>
    Public Property ConnectionString() As String
        Get
            Return m_connectionString
        End Get
        Set(ByVal value As String)
            m_connectionString = value
        End Set
    End Property

    Public Property AddPhraseToSentenceMethod() As AddPhraseToSentenceDelegate
        Get
            Return m_addPhraseToSentenceCallback
        End Get
        Set(ByVal value As AddPhraseToSentenceDelegate)
            m_addPhraseToSentenceCallback = value
        End Set
    End Property

    Public Property ClearInputMethod() As ClearInputDelegate
        Get
            Return m_clearInputCallback
        End Get
        Set(ByVal value As ClearInputDelegate)
            m_clearInputCallback = value
        End Set
    End Property

    Public Property GetPhraseLengthMethod() As GetPhraseLengthDelegate
        Get
            Return m_getPhraseLengthCallback
        End Get
        Set(ByVal value As GetPhraseLengthDelegate)
            m_getPhraseLengthCallback = value
        End Set
    End Property

    Public Property HangupExceptionMethod() As HangupExceptionDelegate
        Get
            Return m_hangupExceptionCallback
        End Get
        Set(ByVal value As HangupExceptionDelegate)
            m_hangupExceptionCallback = value
        End Set
    End Property

    Public Property HasCallerDisconnectedMethod() As HasCallerDisconnectedDelegate
        Get
            Return m_hasCallerDisconnectedCallback
        End Get
        Set(ByVal value As HasCallerDisconnectedDelegate)
            m_hasCallerDisconnectedCallback = value
        End Set
    End Property

    Public Property PlayMethod() As PlayDelegate
        Get
            Return m_playCallback
        End Get
        Set(ByVal value As PlayDelegate)
            m_playCallback = value
        End Set
    End Property

    ''' <summary>
    ''' Stored without validation, so zero or negative values are accepted as given.
    ''' </summary>
    Public Property StatusPollingInterval() As Integer
        Get
            Return m_pollingInterval
        End Get
        Set(ByVal value As Integer)
            m_pollingInterval = value
        End Set
    End Property

    Public Property ScriptSpeechDirectory() As String
        Get
            Return m_scriptSpeechDir
        End Get
        Set(ByVal value As String)
            m_scriptSpeechDir = value
        End Set
    End Property

    Public Property StopPlayMethod() As StopPlayDelegate
        Get
            Return m_stopPlayCallback
        End Get
        Set(ByVal value As StopPlayDelegate)
            m_stopPlayCallback = value
        End Set
    End Property

    Public Property TraceMessageMethod() As TraceMessageDelegate
        Get
            Return m_traceMessageCallback
        End Get
        Set(ByVal value As TraceMessageDelegate)
            m_traceMessageCallback = value
        End Set
    End Property

    Public Property TraceWarningMethod() As TraceWarningDelegate
        Get
            Return m_traceWarningCallback
        End Get
        Set(value As TraceWarningDelegate)
            m_traceWarningCallback = value
        End Set
    End Property

    ''' <summary>
    ''' The TeamQCall returned by the most recent CreateCall. It is Nothing before the first call is
    ''' created and after Shutdown.
    ''' </summary>
    Public ReadOnly Property ActiveCall As TeamQCall
        Get
            Return m_call
        End Get
    End Property

    ''' <summary>
    ''' Returns whatever the data layer returns for this ID. Any exception is traced and rethrown
    ''' with Throw, which keeps the original stack trace.
    ''' </summary>
    Public Function GetAgent(ByVal AgentID As String) As TeamQAgent
        Dim agent As TeamQAgent = Nothing
        Try
            agent = m_data.GetAgentInfo(AgentID)
        Catch ex As Exception
            _writeTraceMessage("TeamQScriptClient.GetAgent() ERROR: " & ex.Message)
            Throw
        End Try

        Return agent

    End Function

    ''' <summary>
    ''' The Unknown starting value is always replaced by the data layer's answer, because a failure
    ''' rethrows instead of returning it.
    ''' </summary>
    Public Function GetAgentStatus(ByVal AgentID As String) As TeamQAgentStatus
        Dim agentStatus As TeamQAgentStatus = TeamQAgentStatus.Unknown
        Try
            agentStatus = m_data.GetAgentStatus(AgentID)
        Catch ex As Exception
            _writeTraceMessage("TeamQScriptClient.GetAgent() ERROR: " & ex.Message)
            Throw
        End Try

        Return agentStatus
    End Function

    ''' <summary>
    ''' A team that is not found is not an error here: it is traced as "Not found" and Nothing is
    ''' returned, so callers must check for Nothing.
    ''' </summary>
    Public Function GetTeam(ByVal TeamID As String) As TeamQTeam
        Dim team As TeamQTeam = Nothing
        Try
            _writeTraceMessage("TeamQScriptClient.GetTeam() " & TeamID)
            team = m_data.GetTeamInfo(TeamID)
            If team Is Nothing Then
                _writeTraceMessage("TeamQScriptClient.GetTeam() " & TeamID & " Not found")
            Else
                _writeTraceMessage("TeamQScriptClient.GetTeam() " & TeamID & " " & team.TeamName)
            End If
        Catch ex As Exception
            _writeTraceMessage("TeamQScriptClient.GetTeam() ERROR: " & ex.Message)
            Throw
        End Try

        Return team
    End Function

    ''' <summary>
    ''' The result is set by assigning to the function name. The False default is never returned on
    ''' failure, because the catch rethrows.
    ''' </summary>
    Public Function IsAgent(ByVal AgentID As String) As Boolean
        IsAgent = False
        Try
            _writeTraceMessage("TeamQScriptClient.IsAgent() IsAgent(" & AgentID & ")")
            IsAgent = m_data.IsAgent(AgentID)
        Catch ex As Exception
            _writeTraceMessage("TeamQScriptClient.IsAgent() ERROR: " & ex.Message)
            Throw
        End Try
    End Function

    Public Function IsTeam(ByVal TeamID As String) As Boolean
        IsTeam = False
        Try
            _writeTraceMessage("TeamQScriptClient.IsTeam() IsTeam(" & TeamID & ")")
            IsTeam = m_data.IsTeam(TeamID)
        Catch ex As Exception
            _writeTraceMessage("TeamQScriptClient.IsTeam() ERROR: " & ex.Message)
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Any earlier call is disposed before the new one is built, so a TeamQCall reference a caller
    ''' kept from a previous CreateCall is disposed from then on. If the constructor throws, m_call
    ''' stays Nothing.
    ''' </summary>
    Public Function CreateCall() As TeamQCall
        If m_call IsNot Nothing Then
            m_call.Dispose()
            m_call = Nothing
        End If

        Try
            m_call = New TeamQCall(Me)
        Catch ex As Exception
            _writeTraceMessage("TeamQScriptClient.CreateCall() ERROR: " & ex.Message)
            Throw
        End Try

        Return m_call
    End Function

    ''' <summary>
    ''' All the overloads below start from the parameterless CreateCall, so each one also disposes
    ''' the previous call. They then set only the properties they take.
    ''' </summary>
    Public Function CreateCall(ByVal TeamID As String) As TeamQCall
        Dim qcall As TeamQCall = CreateCall()
        qcall.TeamID = TeamID

        Return qcall
    End Function

    Public Function CreateCall(ByVal TeamID As String, ByVal Priority As Integer) As TeamQCall
        Dim qcall As TeamQCall = CreateCall()
        With qcall
            .TeamID = TeamID
            .Priority = Priority
        End With

        Return qcall
    End Function


    ''' <summary>
    ''' Priority is set to 0 and UserDefinedFields to Nothing explicitly, so these fields do not
    ''' keep whatever the TeamQCall constructor put there.
    ''' </summary>
    Public Function CreateCall(ByVal TeamID As String,
                          ByVal ANI As TeamQGridValue,
                          ByVal DNIS As TeamQGridValue,
                          ByVal CallbackNumber As TeamQGridValue,
                          ByVal Identification As TeamQGridValue,
                          ByVal Selection As TeamQGridValue) As TeamQCall

        Dim qcall As TeamQCall = CreateCall()
        With qcall
            .TeamID = TeamID
            .ANI = ANI
            .DNIS = DNIS
            .CallbackNumber = CallbackNumber
            .Identification = Identification
            .Priority = 0
            .Selection = Selection
            .UserDefinedFields = Nothing
        End With

        Return qcall
    End Function

    ''' <summary>
    ''' Same as the overload above, except that the caller's priority replaces 0.
    ''' </summary>
    Public Function CreateCall(ByVal TeamID As String,
                          ByVal Priority As Integer,
                          ByVal ANI As TeamQGridValue,
                          ByVal DNIS As TeamQGridValue,
                          ByVal CallbackNumber As TeamQGridValue,
                          ByVal Identification As TeamQGridValue,
                          ByVal Selection As TeamQGridValue) As TeamQCall

        Dim qcall As TeamQCall = CreateCall()
        With qcall
            .TeamID = TeamID
            .ANI = ANI
            .DNIS = DNIS
            .CallbackNumber = CallbackNumber
            .Identification = Identification
            .Priority = Priority
            .Selection = Selection
            .UserDefinedFields = Nothing
        End With

        Return qcall
    End Function

    ''' <summary>
    ''' Priority is forced to 0 while the user-defined fields are passed through.
    ''' </summary>
    Public Function CreateCall(ByVal TeamID As String,
                          ByVal ANI As TeamQGridValue,
                          ByVal DNIS As TeamQGridValue,
                          ByVal CallbackNumber As TeamQGridValue,
                          ByVal Identification As TeamQGridValue,
                          ByVal Selection As TeamQGridValue,
                          ByVal UserDefinedFields As TeamQUserDefinedFields) As TeamQCall

        Dim qcall As TeamQCall = CreateCall()
        With qcall
            .TeamID = TeamID
            .ANI = ANI
            .DNIS = DNIS
            .CallbackNumber = CallbackNumber
            .Identification = Identification
            .Priority = 0
            .Selection = Selection
            .UserDefinedFields = UserDefinedFields
        End With

        Return qcall
    End Function

    Public Function CreateCall(ByVal TeamID As String,
                          ByVal Priority As Integer,
                          ByVal ANI As TeamQGridValue,
                          ByVal DNIS As TeamQGridValue,
                          ByVal CallbackNumber As TeamQGridValue,
                          ByVal Identification As TeamQGridValue,
                          ByVal Selection As TeamQGridValue,
                          ByVal UserDefinedFields As TeamQUserDefinedFields) As TeamQCall

        Dim qcall As TeamQCall = CreateCall()
        With qcall
            .TeamID = TeamID
            .ANI = ANI
            .DNIS = DNIS
            .CallbackNumber = CallbackNumber
            .Identification = Identification
            .Priority = Priority
            .Selection = Selection
            .UserDefinedFields = UserDefinedFields
        End With

        Return qcall
    End Function

    ''' <summary>
    ''' This is the only overload that sets QueueID. Every other overload leaves it at the TeamQCall
    ''' default.
    ''' </summary>
    Public Function CreateCall(ByVal QueueID As String,
                               ByVal TeamID As String,
                               ByVal Priority As Integer,
                               ByVal ANI As TeamQGridValue,
                               ByVal DNIS As TeamQGridValue,
                               ByVal CallbackNumber As TeamQGridValue,
                               ByVal Identification As TeamQGridValue,
                               ByVal Selection As TeamQGridValue,
                               ByVal UserDefinedFields As TeamQUserDefinedFields) As TeamQCall

        Dim qcall As TeamQCall = CreateCall()
        With qcall
            .QueueID = QueueID
            .TeamID = TeamID
            .ANI = ANI
            .DNIS = DNIS
            .CallbackNumber = CallbackNumber
            .Identification = Identification
            .Priority = Priority
            .Selection = Selection
            .UserDefinedFields = UserDefinedFields
        End With

        Return qcall
    End Function

    ''' <summary>
    ''' The trace lines here are labelled AgentsSignedIn rather than with this method's name, which
    ''' matters when searching logs.
    ''' </summary>
    Public Function TeamAgentsSignedIn(ByVal TeamID As String) As Integer
        Dim total As Integer = 0
        Try
            _writeTraceMessage("TeamQScriptClient.AgentsSignedIn() AgentsSignedIn('" & TeamID & "')")
            total = m_data.AgentsSignedIn(TeamID)
        Catch ex As Exception
            _writeTraceMessage("TeamQScriptClient.AgentsSignedIn() ERROR: " & ex.Message)
            Throw
        End Try
        Return total
    End Function

    ''' <summary>
    ''' The available count is traced after the lookup as well as before it, so the log shows the
    ''' answer.
    ''' </summary>
    Public Function TeamAgentsAvailable(ByVal TeamID As String) As Integer
        Dim total As Integer = 0
        Try
            _writeTraceMessage("TeamQScriptClient.AgentsAvailable() AgentsAvailable('" & TeamID & "')")
            total = m_data.AgentsAvailable(TeamID)
            _writeTraceMessage("TeamQScriptClient.AgentsAvailable() " & total.ToString)
        Catch ex As Exception
            _writeTraceMessage("TeamQScriptClient.AgentsAvailable() ERROR: " & ex.Message)
            Throw
        End Try
        Return total

    End Function

    Public Function TeamCallsWaiting(ByVal TeamID As String) As Integer
        Dim total As Integer = 0
        Try
            _writeTraceMessage("TeamQScriptClient.TeamCallsWaiting() TeamCallsWaiting('" & TeamID & "')")
            total = m_data.TeamCallsWaiting(TeamID)
        Catch ex As Exception
            _writeTraceMessage("TeamQScriptClient.TeamCallsWaiting() ERROR: " & ex.Message)
            Throw
        End Try
        Return total
    End Function

    ''' <summary>
    ''' With no period given, the window spans the full range SQL Server's datetime type accepts, so
    ''' all recorded history is included. The priority (-1) and minimum call count (0) are the same
    ''' defaults the shorter overloads pass on.
    ''' </summary>
    Public Function GetAverageHoldTime(ByVal TeamID As String) As Integer
        Dim startDate As DateTime = CType(SqlDateTime.MinValue, DateTime)
        Dim endDate As DateTime = CType(SqlDateTime.MaxValue, DateTime)
        Return GetAverageHoldTime(TeamID, startDate, endDate, -1, 0)
    End Function

    Public Function GetAverageHoldTime(ByVal TeamID As String,
                          ByVal PeriodMinutes As Integer) As Integer

        ' Chains through the four-argument overload, which turns the minutes into a window ending
        ' now.
        Return GetAverageHoldTime(TeamID, PeriodMinutes, -1, 0)
    End Function

    Public Function GetAverageHoldTime(ByVal TeamID As String,
                          ByVal PeriodMinutes As Integer,
                          ByVal CallPriority As Integer) As Integer
        Return GetAverageHoldTime(TeamID, PeriodMinutes, CallPriority, 0)
    End Function

    ''' <summary>
    ''' The window ends at the local clock time of the call. For example, PeriodMinutes = 15 at
    ''' 10:30:00 gives a start of 10:15:00. A negative value puts the start after the end.
    ''' </summary>
    Public Function GetAverageHoldTime(ByVal TeamID As String,
                          ByVal PeriodMinutes As Integer,
                          ByVal CallPriority As Integer,
                          ByVal MinimumCallCount As Integer) As Integer

        Dim endDate As DateTime = Now()
        Dim startDate As DateTime = DateAdd(DateInterval.Minute, -PeriodMinutes, endDate)

        Return GetAverageHoldTime(TeamID, startDate, endDate, CallPriority, MinimumCallCount)
    End Function

    Public Function GetAverageHoldTime(ByVal TeamID As String,
                          ByVal FromDateTime As Date,
                          ByVal ToDateTime As Date) As Integer

        Return GetAverageHoldTime(TeamID, FromDateTime, ToDateTime, -1)
    End Function

    Public Function GetAverageHoldTime(ByVal TeamID As String,
                          ByVal FromDateTime As Date,
                          ByVal ToDateTime As Date,
                          ByVal CallPriority As Integer) As Integer
        Return GetAverageHoldTime(TeamID, FromDateTime, ToDateTime, CallPriority, 0)
    End Function

    ''' <summary>
    ''' The final overload that all the others reach. The -1 initial value is never returned when
    ''' the data layer fails, because the catch rethrows. The dates are traced to the second, so any
    ''' fractional seconds do not show in the log.
    ''' </summary>
    Public Function GetAverageHoldTime(ByVal TeamID As String,
                          ByVal FromDateTime As Date,
                          ByVal ToDateTime As Date,
                          ByVal CallPriority As Integer,
                          ByVal MinimumCallCount As Integer) As Integer

        Dim total As Integer = -1
        Try
            _writeTraceMessage("TeamQScriptClient.GetAverageHoldTime() GetAverageHoldSeconds(" & TeamID & "," & FromDateTime.ToString("yyyy-MM-dd HH:mm:ss") & "," & ToDateTime.ToString("yyyy-MM-dd HH:mm:ss") & "," & CallPriority.ToString() & "," & MinimumCallCount.ToString() & ")")
            total = m_data.GetAverageHoldSeconds(TeamID, FromDateTime, ToDateTime, CallPriority, MinimumCallCount)
        Catch ex As Exception
            _writeTraceMessage("TeamQScriptClient.GetAverageHoldTime() ERROR: " & ex.Message)
            Throw
        End Try

        Return total
    End Function
    ''' <summary>
    ''' Returns the data layer's longest-wait figure for the team, with no time window or priority
    ''' filter.
    ''' </summary>
    Public Function GetLongestWaitTime(ByVal TeamID As String) As Integer
        Dim total As Integer = 0
        Try
            _writeTraceMessage("TeamQScriptClient.GetLongestWaitTime() GetLongestWaitSeconds(" & TeamID & ")")
            total = m_data.GetLongestWaitSeconds(TeamID)
        Catch ex As Exception
            _writeTraceMessage("TeamQScriptClient.GetLongestWaitTime() ERROR: " & ex.Message)
            Throw
        End Try
        Return total
    End Function

    ''' <summary>
    ''' Uses the same full SQL datetime window and -1/0 defaults as the matching GetAverageHoldTime
    ''' overload.
    ''' </summary>
    Public Function GetEstimatedTimeToAnswer(ByVal TeamID As String) As Integer
        Dim startDate As DateTime = CType(SqlDateTime.MinValue, DateTime)
        Dim endDate As DateTime = CType(SqlDateTime.MaxValue, DateTime)
        Return GetEstimatedTimeToAnswer(TeamID, startDate, endDate, -1, 0)
    End Function

    ''' <summary>
    ''' Unlike the hold-time overloads, each minutes-based overload here builds its own window
    ''' ending now instead of chaining. A change to the window logic must therefore be made in all
    ''' three.
    ''' </summary>
    Public Function GetEstimatedTimeToAnswer(ByVal TeamID As String,
                                             ByVal PeriodMinutes As Integer) As Integer
        Dim endDate As DateTime = Now()
        Dim startDate As DateTime = DateAdd(DateInterval.Minute, -PeriodMinutes, endDate)
        Return GetEstimatedTimeToAnswer(TeamID, startDate, endDate, -1, 0)
    End Function

    Public Function GetEstimatedTimeToAnswer(ByVal TeamID As String,
                                            ByVal PeriodMinutes As Integer,
                                            ByVal CallPriority As Integer) As Integer
        Dim endDate As DateTime = Now()
        Dim startDate As DateTime = DateAdd(DateInterval.Minute, -PeriodMinutes, endDate)
        Return GetEstimatedTimeToAnswer(TeamID, startDate, endDate, CallPriority, 0)
    End Function

    Public Function GetEstimatedTimeToAnswer(ByVal TeamID As String,
                                             ByVal PeriodMinutes As Integer,
                                             ByVal CallPriority As Integer,
                                             ByVal MinimumCallCount As Integer) As Integer
        Dim endDate As DateTime = Now()
        Dim startDate As DateTime = DateAdd(DateInterval.Minute, -PeriodMinutes, endDate)
        Return GetEstimatedTimeToAnswer(TeamID, startDate, endDate, CallPriority, MinimumCallCount)
    End Function

    Public Function GetEstimatedTimeToAnswer(ByVal TeamID As String,
                          ByVal FromDateTime As Date,
                          ByVal ToDateTime As Date) As Integer

        Return GetEstimatedTimeToAnswer(TeamID, FromDateTime, ToDateTime, -1, 0)
    End Function

    Public Function GetEstimatedTimeToAnswer(ByVal TeamID As String,
                          ByVal FromDateTime As Date,
                          ByVal ToDateTime As Date,
                          ByVal CallPriority As Integer) As Integer
        Return GetEstimatedTimeToAnswer(TeamID, FromDateTime, ToDateTime, CallPriority, 0)
    End Function

    ''' <summary>
    ''' The team is checked before the estimate is asked for. An unknown ID throws
    ''' ArgumentException, which the catch below also traces and rethrows, so the caller sees it as
    ''' "Invalid TeamID". Guid.Empty is always passed as the first argument to the data layer.
    ''' </summary>
    Public Function GetEstimatedTimeToAnswer(ByVal TeamID As String,
                                             ByVal FromDateTime As Date,
                                             ByVal ToDateTime As Date,
                                             ByVal CallPriority As Integer,
                                             ByVal MinimumCallCount As Integer) As Integer

        Dim total As Integer = -1

        Try
            _writeTraceMessage("TeamQScriptClient.GetEstimatedTimeToAnswer() GetEstimatedTimeToAnswer(" & TeamID & "," & FromDateTime.ToString("yyyy-MM-dd HH:mm:ss") & "," & ToDateTime.ToString("yyyy-MM-dd HH:mm:ss") & "," & CallPriority.ToString() & "," & MinimumCallCount.ToString() & ")")
            If Not m_data.IsTeam(TeamID) Then
                Throw New ArgumentException("Invalid TeamID")
            End If
            total = m_data.GetEstimatedTimeToAnswerSeconds(Guid.Empty, TeamID, FromDateTime, ToDateTime, CallPriority, MinimumCallCount)
        Catch ex As Exception
            _writeTraceMessage("TeamQScriptClient.GetEstimatedTimeToAnswer() ERROR: " & ex.Message)
            Throw
        End Try

        Return total
    End Function

    Public Sub Startup()
        ' Passes the stored string through the other overload, which saves it back unchanged.
        Startup(m_connectionString)
    End Sub

    ''' <summary>
    ''' The string is saved before it is checked, so an empty value replaces the previously stored
    ''' one even though Startup then throws.
    ''' </summary>
    Public Sub Startup(ByVal connectionString As String)
        'Save the connection string
        m_connectionString = connectionString

        'Check for the connection string
        If String.IsNullOrEmpty(m_connectionString) Then
            Throw New InvalidOperationException("TeamQScriptClient.Startup() Connection string not specified or configured")
        End If

        Try
            'Check for objects already running, and stop them
            If m_data IsNot Nothing Then
                ' Calling Startup again restarts cleanly: Shutdown also disconnects any active
                ' call before a new data object replaces the old one.
                Shutdown()
            End If

            ' The data object exists before the connection is attempted. If opening fails, m_data
            ' stays set, and the next Startup will run Shutdown on it.
            m_data = New TeamQScriptData(Me)

            ' The builder works on a parsed copy used only for the trace line. A malformed string
            ' makes it throw here, and the catch traces and rethrows that exception.
            Dim builder As New SqlConnectionStringBuilder(m_connectionString)

            If builder.ContainsKey("Password") Then
                ' Masking the copy keeps the password out of the trace while the unmasked
                ' m_connectionString is still used to connect.
                builder.Password = "********"
            End If

            _writeTraceMessage("TeamQScriptClient.Startup() OpenDataConnection(" & builder.ConnectionString & ")")

            m_data.OpenDataConnection(m_connectionString)
            ' Settings are read only after the connection is open, because they come from the same
            ' data object.
            m_systemSettings = m_data.GetSystemSettings()

        Catch ex As Exception
            _writeTraceMessage("TeamQScriptClient.Startup() ERROR: " & ex.Message)
            Throw
        End Try

    End Sub

    ''' <summary>
    ''' The call is disconnected while the data connection is still open, and only then is the data
    ''' connection closed. If either step throws, later steps are skipped and their fields keep
    ''' their objects.
    ''' </summary>
    Public Sub Shutdown()
        Try
            'Turn off anything running
            If m_call IsNot Nothing Then
                _writeTraceMessage("TeamQScriptClient.Shutdown() " & m_call.[GetType]().Name & ".Disconnect()")
                ' Shutdown uses Disconnect, whereas CreateCall uses Dispose when it replaces a
                ' call.
                m_call.Disconnect()
                m_call = Nothing
            End If

            If m_data IsNot Nothing Then
                _writeTraceMessage("TeamQScriptClient.Shutdown() CloseDataConnection()")
                m_data.CloseDataConnection()
                m_data = Nothing
            End If
        Catch ex As Exception
            _writeTraceMessage("TeamQScriptClient.Shutdown() ERROR: " & ex.Message)
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Friend, so other classes in this assembly holding a reference to this client can trace
    ''' through it. It does nothing when no trace callback is set.
    ''' </summary>
    Friend Sub _writeTraceMessage(strTraceMessage As String)
        If m_traceMessageCallback IsNot Nothing Then
            m_traceMessageCallback.Invoke(strTraceMessage)
        End If
    End Sub

    ''' <summary>
    ''' Same pattern as the trace helper, but routed to the warning callback, and it does nothing
    ''' when that callback is Nothing.
    ''' </summary>
    Friend Sub _writeWarningMessage(strWarningMessage As String)
        If m_traceWarningCallback IsNot Nothing Then
            m_traceWarningCallback.Invoke(strWarningMessage)
        End If
    End Sub
End Class
