' Represents one caller's session in a team queue and wraps the database operations exposed by the
' parent script client's ScriptData, most of them keyed on the current call GUID. The expected
' sequence starts by setting the caller data. Initialize then inserts or updates the call record,
' or CreateCallRecord can insert it earlier. QueueForAgent polls the queued status while playing
' hold audio through delegates the parent supplies. The caller then acts on the outcome with
' TransferComplete, TransferAbort, MessageAbort, RouteAbort, RouteToTeam, Overflow or
' RequestCallback, and finishes with Disconnect or Conclude. Most public methods throw
' InvalidOperationException until Initialize has run, and hold-phrase progress is kept in fields
' between queue calls so a list phrase can resume where it stopped.
Imports System.Data.SqlTypes
''' <summary>
''' Implements IDisposable so that disposing the object runs Disconnect, ending the call in the
''' database if a call record exists.
''' </summary>
Public Class TeamQCall
Implements IDisposable

    Private Const MODULE_NAME As String = "TeamQCall"

    Public Const TeamQMusicTimeout As Integer = 0

    Private m_ani As TeamQGridValue
    Private m_callbackNumber As TeamQGridValue
    ''' <summary>
    ''' GUID of the callback call created by RequestCallback. Disconnect redirects that call only
    ''' when RedirectCallback has also chosen a team, and then clears it.
    ''' </summary>
    Private m_callbackCallGuid As Guid
    ''' <summary>
    ''' End status sent with ScriptDisconnect. The queue loop and the action methods set it, and
    ''' Disconnect and Conclude replace None with Disconnected just before writing it.
    ''' </summary>
    Private m_callEndStatus As TeamQCallEndStatus
    ''' <summary>
    ''' Key passed to nearly every ScriptData call. Overflow and RouteToTeam replace it with the
    ''' GUID of the new call the script returns, and Disconnect clears it.
    ''' </summary>
    Private m_callGuid As Guid
    ''' <summary>
    ''' A value of -1 means no call record exists yet. CreateCallRecord, Initialize, Disconnect and
    ''' Conclude all branch on that value.
    ''' </summary>
    Private m_callId As Integer
    ''' <summary>
    ''' Set by prvInsertCallRecord just before the insert, so it reflects record creation rather
    ''' than object construction.
    ''' </summary>
    Private m_callStartTime As Date
    Private m_callType As TeamQCallType
    Private m_dnis As TeamQGridValue
    Private m_identification As TeamQGridValue
    Private m_selection As TeamQGridValue
    ''' <summary>
    ''' Status from the last queue poll or state change. MessageAbort, RouteAbort, TransferAbort and
    ''' TransferComplete refuse to run unless it holds the status they expect.
    ''' </summary>
    Private m_status As TeamQCallStatus
    ''' <summary>
    ''' Team whose signed-in agent count decides NoAgents and whose id goes into the call record.
    ''' Overflow and RouteToTeam swap in a different team object.
    ''' </summary>
    Private m_team As TeamQTeam
    ''' <summary>
    ''' Created on demand by the UserDefinedFields getter, so it stays Nothing until read or
    ''' assigned.
    ''' </summary>
    Private m_userDefinedFields As TeamQUserDefinedFields
    Private m_lineNumber As Integer

    Private m_parent As TeamQScriptClient

    Private m_priority As Integer
    Private m_promptOnHold As Boolean
    ''' <summary>
    ''' Set by Initialize and cleared by Disconnect. It guards almost every session operation, and
    ''' Initialize throws if it is already set.
    ''' </summary>
    Private m_initialized As Boolean = False

    ''' <summary>
    ''' Hold audio and timeout settings read by the holding loop. The QueueForAgent overloads write
    ''' into this same object, so their values persist for later calls.
    ''' </summary>
    Private m_queueParams As TeamQCallQueueParameters
    ''' <summary>
    ''' Filled by the queue loop with agent, extension, transfer type and recording mode when the
    ''' loop ends on AgentReady, Message or Route.
    ''' </summary>
    Private m_queueReturnValues As TeamQCallQueueReturnValues
    Private m_queue As TeamQQueue

    ''' <summary>
    ''' Index into HoldPhraseList of the current phrase. Initialize resets it to -1, meaning none
    ''' has been chosen, so the next queue picks a fresh index.
    ''' </summary>
    Private m_holdPhraseListLastIndex As Integer
    ''' <summary>
    ''' Seconds of the current phrase already heard. It serves as the resume offset for list play
    ''' and equals the phrase length once the phrase has been heard to its end.
    ''' </summary>
    Private m_holdPhraseLastPlayLengthSeconds As Integer
    ''' <summary>
    ''' Length in seconds of the current phrase from prvAudioFileLengthSeconds. A value of 0 means
    ''' the audio could not be found.
    ''' </summary>
    Private m_holdPhraseLastPhraseLengthSeconds As Integer
    ''' <summary>
    ''' Time the current phrase would have started if played from its beginning. It is backdated
    ''' when resuming so that elapsed time equals the position in the phrase, and Nothing means no
    ''' hold audio is running.
    ''' </summary>
    Private m_holdPhraseLastPlayStartTime As Date
    ''' <summary>
    ''' Team chosen by RedirectCallback. It is acted on only inside Disconnect and then cleared.
    ''' </summary>
    Private m_redirectCallbackTeam As TeamQTeam

    ''' <summary>
    ''' Starts with no call record (CallID -1), an empty team id, incoming call type, priority 0 and
    ''' no statuses, so CreateCallRecord or Initialize must run before any queue operation. The
    ''' parent is not checked here; a missing parent first surfaces as an InvalidOperationException
    ''' when a trace message is written.
    ''' </summary>
    Friend Sub New(ByVal parent As TeamQScriptClient)
        m_parent = parent

        m_team = New TeamQTeam(m_parent)
        m_team.m_id = ""

        m_callEndStatus = TeamQCallEndStatus.None
        m_callGuid = Nothing
        m_callId = -1
        m_callType = TeamQCallType.Incoming
        m_lineNumber = -1
        m_priority = 0
        m_status = TeamQCallStatus.None

        m_queueParams = New TeamQCallQueueParameters
        m_queueReturnValues = New TeamQCallQueueReturnValues
        m_userDefinedFields = Nothing

        m_queue = New TeamQQueue

        m_callbackCallGuid = Nothing
    End Sub

    ''' <summary>
    ''' Friend accessor for the current call GUID, read by RequestCallback when it asks the script
    ''' for a callback.
    ''' </summary>
    Friend ReadOnly Property _CallGuid As Guid
        Get
            Return m_callGuid
        End Get
    End Property

    Public ReadOnly Property CallID As Integer
        Get
            Return m_callId
        End Get
    End Property


    Public ReadOnly Property StartTime As Date
        Get
            Return m_callStartTime
        End Get
    End Property

    Public ReadOnly Property Status As TeamQCallStatus
        Get
            Return m_status
        End Get
    End Property

    Public Property ANI As TeamQGridValue
        Get
            Return m_ani
        End Get
        Set(value As TeamQGridValue)
            m_ani = value
        End Set
    End Property

    Public Property CallbackNumber As TeamQGridValue
        Get
            Return m_callbackNumber
        End Get
        Set(value As TeamQGridValue)
            m_callbackNumber = value
        End Set
    End Property

    Public Property CallType As TeamQCallType
        Get
            Return m_callType
        End Get
        Set(value As TeamQCallType)
            m_callType = value
        End Set
    End Property

    Public Property EndStatus As TeamQCallEndStatus
        Get
            Return m_callEndStatus
        End Get
        Set(value As TeamQCallEndStatus)
            m_callEndStatus = value
        End Set
    End Property

    Public Property DNIS As TeamQGridValue
        Get
            Return m_dnis
        End Get
        Set(value As TeamQGridValue)
            m_dnis = value
        End Set
    End Property

    Public Property Identification As TeamQGridValue
        Get
            Return m_identification
        End Get
        Set(value As TeamQGridValue)
            m_identification = value
        End Set
    End Property

    Public Property LineNumber As Integer
        Get
            Return m_lineNumber
        End Get
        Set(value As Integer)
            m_lineNumber = value
        End Set
    End Property

    Public Property Priority As Integer
        Get
            Return m_priority
        End Get
        Set(value As Integer)
            m_priority = value
        End Set
    End Property

    ''' <summary>
    ''' The queue id lives on the TeamQQueue object rather than in a field of this class, and it is
    ''' written into the call record by Initialize and UpdateCallRecord.
    ''' </summary>
    Public Property QueueID As String
        Get
            Return m_queue.QueueID
        End Get
        Set(value As String)
            m_queue.QueueID = value
        End Set
    End Property

    Public Property Selection As TeamQGridValue
        Get
            Return m_selection
        End Get
        Set(value As TeamQGridValue)
            m_selection = value
        End Set
    End Property

    ''' <summary>
    ''' Reads and writes the team object's id directly. After Overflow or RouteToTeam swap in
    ''' another team object, this returns the new team's id.
    ''' </summary>
    Public Property TeamID As String
        Get
            Return m_team.m_id
        End Get
        Set(value As String)
            m_team.m_id = value
        End Set
    End Property

    ''' <summary>
    ''' The getter creates an empty field set when none exists. Merely reading this property
    ''' therefore changes what Initialize and UpdateCallRecord send from Nothing to an empty object,
    ''' and their trace from [Nothing] to [UserDefinedFields].
    ''' </summary>
    Public Property UserDefinedFields As TeamQUserDefinedFields
        Get
            If m_userDefinedFields Is Nothing Then
                m_userDefinedFields = New TeamQUserDefinedFields
            End If
            Return m_userDefinedFields
        End Get
        Set(value As TeamQUserDefinedFields)
            m_userDefinedFields = value
        End Set
    End Property

    ''' <summary>
    ''' Replacing this object discards any hold phrase, timeout or repeat setting stored by earlier
    ''' QueueForAgent overloads.
    ''' </summary>
    Public Property QueueParameters As TeamQCallQueueParameters
        Get
            Return m_queueParams
        End Get
        Set(value As TeamQCallQueueParameters)
            m_queueParams = value
        End Set
    End Property

    ''' <summary>
    ''' Returns the live object. RouteToTeam swaps in a fresh one, so a reference kept from before a
    ''' route still shows the old agent and extension.
    ''' </summary>
    Public ReadOnly Property QueueReturnValues As TeamQCallQueueReturnValues
        Get
            Return m_queueReturnValues
        End Get
    End Property

    ''' <summary>
    ''' Inserts the call record ahead of Initialize, for example so a CallID is known early.
    ''' Initialize then finds a record and updates it instead of inserting a second one. Calling
    ''' this twice throws ArgumentException, which is traced and rethrown like any other failure,
    ''' and no Initialize is required first.
    ''' </summary>
    Public Sub CreateCallRecord()
        Try
            prvWriteTraceMessage(MODULE_NAME & ".CreateCallRecord()")

            If m_callId = -1 Then
                m_callId = prvInsertCallRecord()
            Else
                Throw New ArgumentException(MODULE_NAME & ".CreateCallRecord()" & "Call record already exists.")
            End If

            ' Format "B" writes the GUID in braces.
            prvWriteTraceMessage(MODULE_NAME & ".CreateCallRecord() " & "CallID=" & m_callId.ToString & ", " & "GUID=" & CStr(m_callGuid.ToString("B")))

        Catch ex As Exception
            prvWriteTraceMessage(MODULE_NAME & ".CreateCallRecord() ERROR: " & ex.Message)
            Throw
        End Try
    End Sub

    Public Sub Disconnect()
        Disconnect(-1)
    End Sub
    ''' <summary>
    ''' Ends the call in the database only when a call record exists, then resets the call identity,
    ''' initialization flag and callback state so the object can be initialized again. A repeated
    ''' call does nothing against the database. CustomCallLogStatus is passed through unchanged, and
    ''' the parameterless overload and Dispose send -1.
    ''' </summary>
    Public Sub Disconnect(CustomCallLogStatus As Integer)
        Dim redirectCallId As Integer
        Dim redirectCallGuid As Guid
        Try
            If m_callId <> -1 Then

                ' The recording session is marked MixPending before the disconnect is written, so
                ' this runs even when the disconnect itself fails afterwards.
                m_parent.ScriptData.UpdateCallRecordingSessionStatus(m_callGuid, TeamQCallRecordingSessionStatus.MixPending)

                ' An end status already chosen, such as AgentTransfer, MessageTaken, Redirected or
                ' CallBackRequested, is kept. Only None becomes Disconnected.
                If m_callEndStatus = TeamQCallEndStatus.None Then
                    m_callEndStatus = TeamQCallEndStatus.Disconnected
                End If
                prvWriteTraceMessage(MODULE_NAME & ".Disconnect() " & "ScriptDisconnect(" & CStr(m_callId.ToString) & ", " & CStr(m_callEndStatus.ToString) & ", " & CStr(CustomCallLogStatus.ToString) & ")")
                m_parent.ScriptData.ScriptDisconnect(m_callGuid, m_callEndStatus, CustomCallLogStatus)

                ' The redirect chosen by RedirectCallback takes effect here, after the original
                ' call is disconnected. It needs both the callback GUID from RequestCallback and
                ' the stored team, and the new call id and GUID returned by the script are not
                ' kept.
                If m_callbackCallGuid <> Nothing AndAlso m_redirectCallbackTeam IsNot Nothing Then
                    prvWriteTraceMessage(MODULE_NAME & ".Disconnect() " & "ScriptRedirectToTeam(" & m_callbackCallGuid.ToString & ", " & m_redirectCallbackTeam.TeamID & ") (Callback)")
                    m_parent.ScriptData.ScriptRedirectToTeam(m_callbackCallGuid, m_redirectCallbackTeam.GUID, redirectCallId, redirectCallGuid)
                End If
            End If

            ' Reached only when nothing above threw, so a failed disconnect leaves the identity
            ' and flags intact for a retry.
            m_callId = -1
            m_callGuid = Nothing
            m_initialized = False
            m_callbackCallGuid = Nothing
            m_redirectCallbackTeam = Nothing
        Catch ex As Exception
            prvWriteTraceMessage(MODULE_NAME & ".Disconnect() ERROR: " & ex.Message)
            Throw
        End Try
    End Sub

    Public Sub Conclude()
        Conclude(-1)
    End Sub
    ''' <summary>
    ''' Writes the same disconnect as Disconnect but leaves the GUID, CallID, initialization flag
    ''' and callback state in place. It also does not touch the recording session or redirect a
    ''' callback, so session methods stay usable and a later Disconnect sends ScriptDisconnect
    ''' again.
    ''' </summary>
    Public Sub Conclude(ByVal CustomCallLogStatus As Integer)
        Try
            If m_callId <> -1 Then
                If m_callEndStatus = TeamQCallEndStatus.None Then
                    m_callEndStatus = TeamQCallEndStatus.Disconnected
                End If
                prvWriteTraceMessage(MODULE_NAME & ".Conclude() " & "ScriptDisconnect(" & CStr(m_callId.ToString) & ", " & CStr(m_callEndStatus.ToString) & ", " & CStr(CustomCallLogStatus.ToString) & ")")
                m_parent.ScriptData.ScriptDisconnect(m_callGuid, m_callEndStatus, CustomCallLogStatus)
            End If

        Catch ex As Exception
            prvWriteTraceMessage(MODULE_NAME & ".Conclude() ERROR: " & ex.Message)
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Asks the script to hang up the line. It changes neither local status nor the call identity,
    ''' so Disconnect is still needed to close the record.
    ''' </summary>
    Public Sub Hangup()
        If Not m_initialized Then Throw New InvalidOperationException(MODULE_NAME & ".Hangup() " & "Call session not initialized.")
        Try
            prvWriteTraceMessage(MODULE_NAME & ".Hangup() " & "ScriptHangup(" & CStr(m_callId.ToString) & ")")
            m_parent.ScriptData.ScriptHangup(m_callGuid)
        Catch ex As Exception
            prvWriteTraceMessage(MODULE_NAME & ".Hangup() ERROR: " & ex.Message)
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Returns True when the team has at least one signed-in agent, and False otherwise with both
    ''' statuses set to NoAgents. Either way the session ends up initialized, so a call that found
    ''' no agents can still be logged, routed, overflowed or offered a callback. If any step throws,
    ''' the flag stays False and Initialize may be retried.
    ''' </summary>
    Public Function Initialize() As Boolean
        If m_initialized Then Throw New InvalidOperationException(MODULE_NAME & ".Initialize() " & "Call session already initialized.")

        ' Resetting the list index makes the first QueueForAgent choose a fresh hold phrase.
        ' Seeding Rnd from the timer makes the Random play mode pick differently across sessions.
        m_holdPhraseListLastIndex = -1
        m_holdPhraseLastPlayLengthSeconds = 0
        Randomize(Timer)

        Dim returnValue = False

        Try
            ' The placeholders only feed the trace line; the real, possibly Nothing, values are
            ' passed to the database.
            Dim strANI As String = "[Nothing]"
            If Not m_ani Is Nothing Then strANI = m_ani.DisplayValue

            Dim strDNIS As String = "[Nothing]"
            If Not m_dnis Is Nothing Then strDNIS = m_dnis.DisplayValue

            Dim strCallbackNumber As String = "[Nothing]"
            If Not m_callbackNumber Is Nothing Then strCallbackNumber = m_callbackNumber.DisplayValue

            Dim strIdentification As String = "[Nothing]"
            If Not m_identification Is Nothing Then strIdentification = m_identification.DisplayValue

            Dim strSelection As String = "[Nothing]"
            If Not m_selection Is Nothing Then strSelection = m_selection.DisplayValue

            prvWriteTraceMessage(MODULE_NAME & ".Initialize() " & "InsertCallRecord(" & m_queue.QueueID & ", " & m_team.TeamID & ", " & CStr(m_callType.ToString) & ", " & m_priority.ToString & ", " & m_lineNumber.ToString & ", " & strANI & ", " & strDNIS & ", " & strCallbackNumber & ", " & strIdentification & ", " & strSelection & ", " & CStr(IIf(m_userDefinedFields Is Nothing, "[Nothing]", "[UserDefinedFields]")) & ")")
            ' A record made earlier by CreateCallRecord is updated instead of inserted. The update
            ' carries the same caller fields except the line number.
            If m_callId = -1 Then
                m_callId = prvInsertCallRecord()
            Else
                m_parent.ScriptData.UpdateCallRecord(m_callGuid, m_queue.QueueID, m_team.TeamID, m_callType, m_priority, m_ani, m_dnis, m_callbackNumber, m_identification, m_selection, m_userDefinedFields)
            End If
            prvWriteTraceMessage(MODULE_NAME & ".Initialize() " & "CallID=" & m_callId.ToString & ", " & "GUID=" & CStr(m_callGuid.ToString("B")))

            ' The agent check runs against the team currently on the session; zero agents is
            ' reported through the return value rather than an exception.
            If m_parent.TeamAgentsSignedIn(m_team.TeamID) = 0 Then
                m_status = TeamQCallStatus.NoAgents
                m_callEndStatus = TeamQCallEndStatus.NoAgents
            Else
                m_status = TeamQCallStatus.None
                m_callEndStatus = TeamQCallEndStatus.None
                returnValue = True
            End If

        Catch ex As Exception
            prvWriteTraceMessage(MODULE_NAME & ".Initialize() ERROR: " & ex.Message)
            Throw
        End Try

        ' Reached only when no exception escaped the block above.
        m_initialized = True
        Return returnValue
    End Function

    ''' <summary>
    ''' The shorter overloads fill what they lack with InputType Unknown, the current m_status and
    ''' m_callEndStatus, an empty action string and a Nothing item GUID, then call the full
    ''' overload. Only the full overload hands back the event row GUID.
    ''' </summary>
    Public Sub LogQueueEvent(ByVal ActionType As TeamQQueueLogActionTypes)
        LogQueueEvent(ActionType, TeamQInputTypes.Unknown, m_status, m_callEndStatus, String.Empty, Nothing)
    End Sub

    Public Sub LogQueueEvent(ByVal ActionType As TeamQQueueLogActionTypes, ByVal ActionData As String)
        LogQueueEvent(ActionType, TeamQInputTypes.Unknown, m_status, m_callEndStatus, ActionData, Nothing)
    End Sub

    Public Sub LogQueueEvent(ByVal ActionType As TeamQQueueLogActionTypes, ByVal ActionData As String, ByVal ActionItemGuid As Guid)
        LogQueueEvent(ActionType, TeamQInputTypes.Unknown, m_status, m_callEndStatus, ActionData, ActionItemGuid)
    End Sub

    Public Sub LogQueueEvent(ByVal ActionType As TeamQQueueLogActionTypes, ByVal CallStatus As TeamQCallStatus)
        LogQueueEvent(ActionType, TeamQInputTypes.Unknown, CallStatus, m_callEndStatus, String.Empty, Nothing)
    End Sub

    Public Sub LogQueueEvent(ByVal ActionType As TeamQQueueLogActionTypes, ByVal CallStatus As TeamQCallStatus, ByVal ActionData As String)
        LogQueueEvent(ActionType, TeamQInputTypes.Unknown, CallStatus, m_callEndStatus, ActionData, Nothing)
    End Sub

    Public Sub LogQueueEvent(ByVal ActionType As TeamQQueueLogActionTypes, ByVal CallEndStatus As TeamQCallEndStatus)
        LogQueueEvent(ActionType, TeamQInputTypes.Unknown, m_status, CallEndStatus, String.Empty, Nothing)
    End Sub

    Public Sub LogQueueEvent(ByVal ActionType As TeamQQueueLogActionTypes, ByVal CallStatus As TeamQCallStatus, ByVal CallEndStatus As TeamQCallEndStatus)
        LogQueueEvent(ActionType, TeamQInputTypes.Unknown, CallStatus, CallEndStatus, String.Empty, Nothing)
    End Sub

    Public Sub LogQueueEvent(ByVal ActionType As TeamQQueueLogActionTypes, ByVal InputType As TeamQInputTypes)
        LogQueueEvent(ActionType, InputType, m_status, m_callEndStatus, String.Empty, Nothing)
    End Sub

    Public Sub LogQueueEvent(ByVal ActionType As TeamQQueueLogActionTypes, ByVal InputType As TeamQInputTypes, ByVal ActionItemGuid As Guid)
        LogQueueEvent(ActionType, InputType, m_status, m_callEndStatus, String.Empty, ActionItemGuid)
    End Sub

    Public Sub LogQueueEvent(ByVal ActionType As TeamQQueueLogActionTypes, ByVal InputType As TeamQInputTypes, ByVal ActionData As String)
        LogQueueEvent(ActionType, InputType, m_status, m_callEndStatus, ActionData, Nothing)
    End Sub

    Public Sub LogQueueEvent(ByVal ActionType As TeamQQueueLogActionTypes, ByVal InputType As TeamQInputTypes, ByVal ActionData As String, ByVal ActionItemGuid As Guid)
        LogQueueEvent(ActionType, InputType, m_status, m_callEndStatus, ActionData, ActionItemGuid)
    End Sub

    Public Sub LogQueueEvent(ByVal ActionType As TeamQQueueLogActionTypes, ByVal InputType As TeamQInputTypes, ByVal CallStatus As TeamQCallStatus)
        LogQueueEvent(ActionType, InputType, CallStatus, m_callEndStatus, String.Empty, Nothing)
    End Sub

    Public Sub LogQueueEvent(ByVal ActionType As TeamQQueueLogActionTypes, ByVal InputType As TeamQInputTypes, ByVal CallStatus As TeamQCallStatus, ActionItemGuid As Guid)
        LogQueueEvent(ActionType, InputType, CallStatus, m_callEndStatus, String.Empty, ActionItemGuid)
    End Sub

    Public Sub LogQueueEvent(ByVal ActionType As TeamQQueueLogActionTypes, ByVal InputType As TeamQInputTypes, ByVal CallStatus As TeamQCallStatus, ByVal CallEndStatus As TeamQCallEndStatus, ByVal ActionData As String)
        LogQueueEvent(ActionType, InputType, CallStatus, CallEndStatus, ActionData, Nothing)
    End Sub

    ''' <summary>
    ''' Returns the GUID of the logged event row from ScriptData, which UpdateQueueEvent takes later
    ''' to amend that row's action data. This method does not check initialization, so it can be
    ''' used after Conclude or before Initialize.
    ''' </summary>
    Public Function LogQueueEvent(ByVal ActionType As TeamQQueueLogActionTypes, ByVal InputType As TeamQInputTypes, ByVal CallStatus As TeamQCallStatus, ByVal CallEndStatus As TeamQCallEndStatus, ByVal ActionData As String, ByVal ActionItemGuid As Guid) As Guid
        Try
            prvWriteTraceMessage(MODULE_NAME & ".LogQueueEvent() " & "LogQueueEvent(" & m_callId.ToString & ", " & CStr(ActionType.ToString) & ", " & CStr(InputType.ToString) & ", " & CStr(CallStatus.ToString) & ", " & CStr(CallEndStatus.ToString) & ")")
            Return m_parent.ScriptData.LogQueueEvent(m_callGuid, ActionType, InputType, CallStatus, CallEndStatus, ActionData, ActionItemGuid)
        Catch ex As Exception
            prvWriteTraceMessage(MODULE_NAME & ".LogQueueEvent() ERROR: " & ex.Message)
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Rewrites the action data of an event row previously returned by LogQueueEvent, scoped to the
    ''' current call GUID.
    ''' </summary>
    Public Sub UpdateQueueEvent(ByVal EventRowGuid As Guid, ByVal ActionData As String)
        Try
            prvWriteTraceMessage(MODULE_NAME & ".UpdateQueueEvent() " & "UpdateQueueEvent(" & m_callId.ToString & ", " & CStr(EventRowGuid.ToString) & ", " & CStr(ActionData) & ")")
            m_parent.ScriptData.UpdateQueueEvent(m_callGuid, EventRowGuid, ActionData)
        Catch ex As Exception
            prvWriteTraceMessage(MODULE_NAME & ".UpdateQueueEvent() ERROR: " & ex.Message)
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Moves the call to another team through ScriptOverflow, which creates a new call that this
    ''' object then adopts along with the new team and priority. OverflowTeamID must be numeric text
    ''' because CInt throws otherwise. A priority of -1 keeps the current one, so a call at priority
    ''' 5 overflowed with -1 stays at 5. Returns True when the script queued the call; otherwise
    ''' both statuses become NoAgents and it returns False.
    ''' </summary>
    Public Function Overflow(ByVal OverflowTeamID As String, ByVal OverflowCallPriority As Integer) As Boolean
        If Not m_initialized Then Throw New InvalidOperationException(MODULE_NAME & ".Overflow() " & "Call session not initialized.")

        Dim returnValue = False
        Dim newCallId As Integer
        Dim newCallGuid As Guid
        Try
            ' The trace shows the requested priority before -1 is replaced by the current one.
            prvWriteTraceMessage(MODULE_NAME & ".Overflow() " & "ScriptOverflow(" & m_callId.ToString & ", " & CStr(OverflowTeamID) & ", " & OverflowCallPriority.ToString & ")")
            If OverflowCallPriority = -1 Then OverflowCallPriority = m_priority
            Dim queuedCall = m_parent.ScriptData.ScriptOverflow(m_callGuid, CInt(OverflowTeamID), OverflowCallPriority, newCallId, newCallGuid)
            m_team = m_parent.GetTeam(OverflowTeamID)
            m_priority = OverflowCallPriority
            ' The old CallID and GUID are dropped here, so later logging, status and disconnect
            ' calls all refer to the overflow call. Queue return values from the previous team are
            ' not reset.
            m_callId = newCallId
            m_callGuid = newCallGuid
            If queuedCall Then
                m_status = TeamQCallStatus.None
                m_callEndStatus = TeamQCallEndStatus.None
                returnValue = True
            Else
                m_status = TeamQCallStatus.NoAgents
                m_callEndStatus = TeamQCallEndStatus.NoAgents
            End If

        Catch ex As Exception
            prvWriteTraceMessage(MODULE_NAME & ".Overflow() ERROR: " & ex.Message)
            Throw
        End Try
        Return returnValue
    End Function


    ''' <summary>
    ''' Overloads that take arguments store them in m_queueParams before queuing, so they persist.
    ''' For example, QueueForAgent("x") followed by QueueForAgent() plays "x" again. A
    ''' TimeoutSeconds of 0 makes the hold audio length serve as the timeout.
    ''' </summary>
    Public Function QueueForAgent() As TeamQCallStatus
        Return prvQueueForAgent()
    End Function

    Public Function QueueForAgent(ByVal HoldPhrase As String) As TeamQCallStatus
        m_queueParams.HoldPhrase = HoldPhrase
        Return prvQueueForAgent()
    End Function

    Public Function QueueForAgent(ByVal TimeoutSeconds As Integer) As TeamQCallStatus
        m_queueParams.TimeoutSeconds = TimeoutSeconds
        Return prvQueueForAgent()
    End Function

    Public Function QueueForAgent(ByVal HoldPhrase As String, ByVal TimeoutSeconds As Integer) As TeamQCallStatus
        With m_queueParams
            .HoldPhrase = HoldPhrase
            .TimeoutSeconds = TimeoutSeconds
        End With
        Return prvQueueForAgent()
    End Function

    Public Function QueueForAgent(ByVal HoldPhrase As String, ByVal TimeoutSeconds As Integer, ByVal RepeatHold As Boolean) As TeamQCallStatus
        With m_queueParams
            .HoldPhrase = HoldPhrase
            .TimeoutSeconds = TimeoutSeconds
            .RepeatHold = RepeatHold
        End With
        Return prvQueueForAgent()
    End Function


    ''' <summary>
    ''' Uses the callback number already stored on the call; RequestCallback throws
    ''' ArgumentException if none is set.
    ''' </summary>
    Public Sub RequestCallback()
        RequestCallback(m_callbackNumber, Nothing)
    End Sub
    Public Sub RequestCallback(ByVal CallbackNumber As TeamQGridValue)
        RequestCallback(CallbackNumber, Nothing)
    End Sub
    ''' <summary>
    ''' Records a callback request for this call, optionally at CallbackDateTime; overloads without
    ''' it pass Nothing, the default Date. A new or different number is saved to the call record
    ''' first. On success the returned callback GUID is kept so that Disconnect can redirect it when
    ''' RedirectCallback chose a team.
    ''' </summary>
    Public Sub RequestCallback(ByVal CallbackNumber As TeamQGridValue, ByVal CallbackDateTime As Date)
        If Not m_initialized Then Throw New InvalidOperationException(MODULE_NAME & ".RequestCallback() " & "Call session not initialized.")
        ' Once TransferComplete has set AgentTransfer, a callback can no longer be requested.
        If m_callEndStatus = TeamQCallEndStatus.AgentTransfer Then Throw New InvalidOperationException(MODULE_NAME & ".RequestCallback() " & "Cannot request callback after completing transfer to agent.")

        If m_callbackNumber Is Nothing AndAlso CallbackNumber Is Nothing Then
            Throw New ArgumentException(MODULE_NAME & ".RequestCallback() " & "Cannot request callback without a callback number.")
        End If

        Dim callbackCallGuid As Guid
        Dim callbackCallId As Integer
        Try
            If CallbackNumber Is Nothing Then CallbackNumber = m_callbackNumber
            ' The number is saved only when none was stored or its XML differs ignoring case.
            ' Repeating the request with the same number therefore skips the database update.
            If m_callbackNumber Is Nothing OrElse Not String.Equals(CallbackNumber.ToXml(False), m_callbackNumber.ToXml(False), StringComparison.OrdinalIgnoreCase) Then
                prvWriteTraceMessage(MODULE_NAME & ".RequestCallback() " & "UpdateCallbackNumber('" & CallbackNumber.DisplayValue & "')")
                m_parent.ScriptData.UpdateCallbackNumber(m_callGuid, CallbackNumber)
                m_callbackNumber = CallbackNumber
            End If

            ' The end status is set before the script is asked, so it stays CallBackRequested even
            ' when the request below fails and throws.
            m_callEndStatus = TeamQCallEndStatus.CallBackRequested
            prvWriteTraceMessage(MODULE_NAME & ".RequestCallback() " & "ScriptRequestCallback()")

            If m_parent.ScriptData.ScriptRequestCallback(_CallGuid, CallbackDateTime, callbackCallId, callbackCallGuid) Then
                m_callbackCallGuid = callbackCallGuid
                prvWriteTraceMessage(MODULE_NAME & ".RequestCallback() " & "ScriptRequestCallback() " & "CallbackID=" & callbackCallId.ToString)
            Else
                ' A False result becomes an ApplicationException, which the Catch below traces and
                ' rethrows.
                Throw New ApplicationException("ScriptRequestCallback() Unable to complete callback request; unable to update call record")
            End If

        Catch ex As Exception
            prvWriteTraceMessage(MODULE_NAME & ".RequestCallback() ERROR: " & ex.Message)
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Only records the target team; the redirect is carried out by Disconnect after the original
    ''' call ends. Requires a successful RequestCallback first. Returns False without changing state
    ''' when the parent knows no team by that id, and calling it again replaces the earlier choice.
    ''' </summary>
    Public Function RedirectCallback(TargetTeamID As String) As Boolean
        If Not m_initialized Then Throw New InvalidOperationException(MODULE_NAME & ".RedirectCallback() " & "Call session not initialized.")
        If m_callEndStatus <> TeamQCallEndStatus.CallBackRequested Then Throw New InvalidOperationException(MODULE_NAME & ".RedirectCallback() " & "Invalid end status for this method call (" & m_callEndStatus.ToString & ")")
        If m_callbackCallGuid = Nothing Then Throw New InvalidOperationException(MODULE_NAME & ".RedirectCallback() " & "Callback has not been requested")

        Dim methodReturnValue = False

        Try
            Dim team = m_parent.GetTeam(TargetTeamID)

            If team Is Nothing Then
                prvWriteTraceMessage(MODULE_NAME & ".RedirectCallback() " & "Team '" & TargetTeamID & "' not found")
            Else
                prvWriteTraceMessage(String.Format("{0} Scheduling redirection of callback to team '{1}'", MODULE_NAME & ".RedirectCallback()", TargetTeamID))
                m_redirectCallbackTeam = team
                methodReturnValue = True
            End If

        Catch ex As Exception
            prvWriteTraceMessage(MODULE_NAME & ".RedirectCallback() ERROR: " & ex.Message)
            Throw
        End Try

        Return methodReturnValue
    End Function

    ''' <summary>
    ''' Allowed only when the last queue poll ended in Message. It clears the MessageTaken end
    ''' status, so a following Disconnect reports Disconnected unless another status is set
    ''' meanwhile.
    ''' </summary>
    Public Sub MessageAbort()
        If Not m_initialized Then Throw New InvalidOperationException(MODULE_NAME & ".MessageAbort() " & "Call session not initialized.")
        If m_status <> TeamQCallStatus.Message Then Throw New InvalidOperationException(MODULE_NAME & ".MessageAbort() " & "Invalid status for this method call (" & m_status.ToString & ")")

        Try
            m_callEndStatus = TeamQCallEndStatus.None
            prvWriteTraceMessage(MODULE_NAME & ".MessageAbort() " & "ScriptMessageAbort(" & CStr(m_callId.ToString) & ")")
            m_parent.ScriptData.ScriptMessageAbort(m_callGuid)
        Catch ex As Exception
            prvWriteTraceMessage(MODULE_NAME & ".MessageAbort() ERROR: " & ex.Message)
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Allowed only after the queue loop ended in Route. It clears the Redirected end status before
    ''' telling the script to abort the redirect.
    ''' </summary>
    Public Sub RouteAbort()
        If Not m_initialized Then Throw New InvalidOperationException(MODULE_NAME & ".RouteAbort() " & "Call session not initialized.")
        If m_status <> TeamQCallStatus.Route Then Throw New InvalidOperationException(MODULE_NAME & ".RouteAbort() " & "Invalid status for this method call (" & m_status.ToString & ")")
        Try
            m_callEndStatus = TeamQCallEndStatus.None
            prvWriteTraceMessage(MODULE_NAME & ".RouteAbort() " & "ScriptRedirectAbort(" & CStr(m_callId.ToString) & ")")
            m_parent.ScriptData.ScriptRedirectAbort(m_callGuid)
        Catch ex As Exception
            prvWriteTraceMessage(MODULE_NAME & ".RouteAbort() ERROR: " & ex.Message)
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Redirects the call to another team through the script, which creates a new call that this
    ''' object adopts together with fresh, empty queue return values. Returns False without any
    ''' change when the team is unknown. It also returns False when the script did not queue the
    ''' call, after setting both statuses to NoAgents, though the new call is still adopted.
    ''' </summary>
    Public Function RouteToTeam(ByVal TargetTeamID As String) As Boolean
        If Not m_initialized Then Throw New InvalidOperationException(MODULE_NAME & ".RouteToTeam() " & "Call session not initialized.")

        Dim returnValue = False
        Dim newCallId As Integer
        Dim newCallGuid As Guid

        Try
            Dim team = m_parent.GetTeam(TargetTeamID)

            If team Is Nothing Then
                prvWriteTraceMessage(MODULE_NAME & ".RouteToTeam() " & "Team '" & TargetTeamID & "' not found")
            Else
                prvWriteTraceMessage(MODULE_NAME & ".RouteToTeam() " & "ScriptRedirectToTeam(" & CStr(m_callId.ToString) & ", " & CStr(TargetTeamID) & ")")
                Dim queuedCall = m_parent.ScriptData.ScriptRedirectToTeam(m_callGuid, team.GUID, newCallId, newCallGuid)
                m_team = team
                m_callId = newCallId
                m_callGuid = newCallGuid
                m_queueReturnValues = New TeamQCallQueueReturnValues
                If queuedCall Then
                    m_status = TeamQCallStatus.None
                    m_callEndStatus = TeamQCallEndStatus.None
                    returnValue = True
                Else
                    m_status = TeamQCallStatus.NoAgents
                    m_callEndStatus = TeamQCallEndStatus.NoAgents
                End If
            End If

        Catch ex As Exception
            prvWriteTraceMessage(MODULE_NAME & ".RouteToTeam() ERROR: " & ex.Message)
            Throw
        End Try
        Return returnValue
    End Function

    ''' <summary>
    ''' The parameterless form always forces the agent unavailable.
    ''' </summary>
    Public Sub TransferAbort()
        TransferAbort(True)
    End Sub
    ''' <summary>
    ''' Allowed only while the queue loop's last result is AgentReady. It clears the end status so
    ''' the call can be queued again or disconnected as Disconnected.
    ''' </summary>
    Public Sub TransferAbort(ByVal ForceAgentUnavailable As Boolean)
        If Not m_initialized Then Throw New InvalidOperationException(MODULE_NAME & ".TransferAbort() " & "Call session not initialized.")
        If m_status <> TeamQCallStatus.AgentReady Then Throw New InvalidOperationException(MODULE_NAME & ".TransferAbort() " & "Invalid status for this method call (" & m_status.ToString & ")")
        Try
            m_callEndStatus = TeamQCallEndStatus.None
            prvWriteTraceMessage(MODULE_NAME & ".TransferAbort() " & "ScriptTransferAbort(" & CStr(m_callId.ToString) & ")")
            m_parent.ScriptData.ScriptTransferAbort(m_callGuid, ForceAgentUnavailable)
        Catch ex As Exception
            prvWriteTraceMessage(MODULE_NAME & ".TransferAbort() ERROR: " & ex.Message)
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Allowed only after the queue loop ended in AgentReady. AgentTransfer is set only after the
    ''' script call succeeds; Disconnect then keeps that status, and RequestCallback refuses to run.
    ''' </summary>
    Public Sub TransferComplete()
        If Not m_initialized Then Throw New InvalidOperationException(MODULE_NAME & ".TransferComplete() " & "Call session not initialized.")
        If m_status <> TeamQCallStatus.AgentReady Then Throw New InvalidOperationException(MODULE_NAME & ".TransferComplete() " & "Invalid status for this method call (" & m_status.ToString & ")")
        Try
            prvWriteTraceMessage(MODULE_NAME & ".TransferComplete() " & "ScriptTransferComplete(" & CStr(m_callId.ToString) & ")")
            m_parent.ScriptData.ScriptTransferComplete(m_callGuid)
            m_callEndStatus = TeamQCallEndStatus.AgentTransfer
        Catch ex As Exception
            prvWriteTraceMessage(MODULE_NAME & ".TransferComplete() ERROR: " & ex.Message)
            Throw
        End Try
    End Sub


    ''' <summary>
    ''' Reads the position from the database each time; nothing is cached on the object.
    ''' </summary>
    Public Function GetQueuePosition() As Integer
        If Not m_initialized Then Throw New InvalidOperationException(MODULE_NAME & ".GetQueuePosition() " & "Call session not initialized.")

        Dim returnValue As Integer = 0

        Try
            prvWriteTraceMessage(MODULE_NAME & ".GetQueuePosition() " & "GetQueuedCallPosition(" & CStr(m_callId.ToString) & ")")
            returnValue = m_parent.ScriptData.GetQueuedCallPosition(m_callGuid)
        Catch ex As Exception
            prvWriteTraceMessage(MODULE_NAME & ".GetQueuePosition() ERROR: " & ex.Message)
            Throw
        End Try

        Return returnValue
    End Function


    ''' <summary>
    ''' Uses the widest range a SQL datetime can hold and a minimum call count of 0, so all recorded
    ''' history counts.
    ''' </summary>
    Public Function GetAverageHoldTime() As Integer
        Dim dtmToDateTime As Date = SqlDateTime.MaxValue
        Dim dtmFromDateTime As Date = SqlDateTime.MinValue
        Return GetAverageHoldTime(dtmFromDateTime, dtmToDateTime, 0)
    End Function

    Public Function GetAverageHoldTime(ByVal PeriodMinutes As Integer) As Integer
        Return GetAverageHoldTime(PeriodMinutes, 0)
    End Function

    ''' <summary>
    ''' The window ends now and starts PeriodMinutes earlier; PeriodMinutes 45 covers the last 45
    ''' minutes.
    ''' </summary>
    Public Function GetAverageHoldTime(ByVal PeriodMinutes As Integer, ByVal MinimumCallCount As Integer) As Integer
        Dim dtmToDateTime As Date = Now
        Dim dtmFromDateTime As Date = DateAdd(DateInterval.Minute, 0 - PeriodMinutes, dtmToDateTime)
        Return GetAverageHoldTime(dtmFromDateTime, dtmToDateTime, MinimumCallCount)
    End Function

    ''' <summary>
    ''' The figure is per team and priority, not per call. CallID appears only in the trace, and a
    ''' session moved by Overflow or RouteToTeam reports for its new team and priority.
    ''' </summary>
    Public Function GetAverageHoldTime(ByVal FromDateTime As Date, ByVal ToDateTime As Date, ByVal MinimumCallCount As Integer) As Integer
        If Not m_initialized Then Throw New InvalidOperationException(MODULE_NAME & ".GetAverageHoldTime() " & "Call session not initialized.")

        Dim returnValue As Integer = -1
        Try
            prvWriteTraceMessage(MODULE_NAME & ".GetAverageHoldTime() " & "GetAverageHoldSeconds(" & CStr(m_callId.ToString) & ")")
            returnValue = m_parent.ScriptData.GetAverageHoldSeconds(m_team.TeamID, FromDateTime, ToDateTime, m_priority, MinimumCallCount)
        Catch ex As Exception
            prvWriteTraceMessage(MODULE_NAME & ".GetAverageHoldTime() ERROR: " & ex.Message)
            Throw
        End Try
        Return returnValue
    End Function

    Public Function GetEstimatedTimeToAnswer() As Integer
        Dim dtmToDateTime As Date = SqlDateTime.MaxValue
        Dim dtmFromDateTime As Date = SqlDateTime.MinValue
        Return GetEstimatedTimeToAnswer(dtmFromDateTime, dtmToDateTime, 0)
    End Function
    ''' <summary>
    ''' This overload uses a minimum call count of 0, like the two-date overload.
    ''' </summary>
    Public Function GetEstimatedTimeToAnswer(ByVal PeriodMinutes As Integer) As Integer
        Dim dtmToDateTime As Date = Now
        Dim dtmFromDateTime As Date = DateAdd(DateInterval.Minute, 0 - PeriodMinutes, dtmToDateTime)
        Return GetEstimatedTimeToAnswer(dtmFromDateTime, dtmToDateTime, 0)
    End Function
    Public Function GetEstimatedTimeToAnswer(ByVal PeriodMinutes As Integer, ByVal MinimumCallCount As Integer) As Integer
        Dim dtmToDateTime As Date = Now
        Dim dtmFromDateTime As Date = DateAdd(DateInterval.Minute, 0 - PeriodMinutes, dtmToDateTime)
        Return GetEstimatedTimeToAnswer(dtmFromDateTime, dtmToDateTime, MinimumCallCount)
    End Function
    Public Function GetEstimatedTimeToAnswer(ByVal FromDateTime As Date, ByVal ToDateTime As Date) As Integer
        Return GetEstimatedTimeToAnswer(FromDateTime, ToDateTime, 0)
    End Function
    ''' <summary>
    ''' Unlike the hold-time figure, this also passes the call GUID alongside the team, window,
    ''' priority and minimum call count.
    ''' </summary>
    Public Function GetEstimatedTimeToAnswer(ByVal FromDateTime As Date, ByVal ToDateTime As Date, ByVal MinimumCallCount As Integer) As Integer
        If Not m_initialized Then Throw New InvalidOperationException(MODULE_NAME & ".GetEstimatedTimeToAnswer() " & "Call session not initialized.")

        Dim returnValue As Integer = -1
        Try
            prvWriteTraceMessage(MODULE_NAME & ".GetEstimatedTimeToAnswer() " & "GetEstimatedTimeToAnswerSeconds(" & CStr(m_callId.ToString) & ")")
            returnValue = m_parent.ScriptData.GetEstimatedTimeToAnswerSeconds(m_callGuid, m_team.TeamID, FromDateTime, ToDateTime, m_priority, MinimumCallCount)
        Catch ex As Exception
            prvWriteTraceMessage(MODULE_NAME & ".GetEstimatedTimeToAnswer() ERROR: " & ex.Message)
            Throw
        End Try
        Return returnValue
    End Function

    ''' <summary>
    ''' Writes the current caller fields, team, queue, type and priority to the existing record
    ''' after Initialize. The line number is not part of this update.
    ''' </summary>
    Public Sub UpdateCallRecord()
        If Not m_initialized Then Throw New InvalidOperationException(MODULE_NAME & ".UpdateCallRecord() " & "Call session not initialized.")
        Try
            Dim strANI As String = "[Nothing]"
            If Not m_ani Is Nothing Then strANI = m_ani.DisplayValue

            Dim strDNIS As String = "[Nothing]"
            If Not m_dnis Is Nothing Then strDNIS = m_dnis.DisplayValue

            Dim strCallbackNumber As String = "[Nothing]"
            If Not m_callbackNumber Is Nothing Then strCallbackNumber = m_callbackNumber.DisplayValue

            Dim strIdentification As String = "[Nothing]"
            If Not m_identification Is Nothing Then strIdentification = m_identification.DisplayValue

            Dim strSelection As String = "[Nothing]"
            If Not m_selection Is Nothing Then strSelection = m_selection.DisplayValue

            prvWriteTraceMessage(MODULE_NAME & ".UpdateCallRecord() " & "UpdateCallRecord(" & m_callId.ToString & ", " & m_queue.QueueID & ", " & m_team.TeamID & ", " & CStr(m_callType.ToString) & ", " & m_priority.ToString & ", " & strANI & ", " & strDNIS & ", " & strCallbackNumber & ", " & strIdentification & ", " & strSelection & ", " & CStr(IIf(m_userDefinedFields Is Nothing, "[Nothing]", "[UserDefinedFields]")) & ")")
            m_parent.ScriptData.UpdateCallRecord(m_callGuid, m_queue.QueueID, m_team.TeamID, m_callType, m_priority, m_ani, m_dnis, m_callbackNumber, m_identification, m_selection, m_userDefinedFields)
        Catch ex As Exception
            prvWriteTraceMessage(MODULE_NAME & ".UpdateCallRecord() ERROR: " & ex.Message)
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' The trace shows at most the first 20 characters; a 25-character note is logged as its first
    ''' 20 plus "...". A Nothing note throws NullReferenceException at the length check, which is
    ''' traced and rethrown.
    ''' </summary>
    Public Sub AddCallNote(ByVal NoteText As String)
        If Not m_initialized Then Throw New InvalidOperationException(MODULE_NAME & ".AddCallNote() " & "Call session not initialized.")

        Try
            If NoteText.Length > 20 Then
                prvWriteTraceMessage(MODULE_NAME & ".AddCallNote() " & "AddCallNote(" & m_callId.ToString & ", '" & NoteText.Substring(0, 20) & "...')")
            Else
                prvWriteTraceMessage(MODULE_NAME & ".AddCallNote() " & "AddCallNote(" & m_callId.ToString & ", '" & NoteText & "')")
            End If

            m_parent.ScriptData.AddCallNote(m_callGuid, Nothing, String.Empty, NoteText)
        Catch ex As Exception
            prvWriteTraceMessage(MODULE_NAME & ".AddCallNote() ERROR: " & ex.Message)
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Returns the recording status stored for the call; None is returned only if the database
    ''' reports it.
    ''' </summary>
    Public Function GetRecordingStatus() As TeamQCallRecordingStatus
        If Not m_initialized Then Throw New InvalidOperationException(String.Format("{0}() Call session not initialized.", MODULE_NAME & ".GetRecordingStatus"))

        Dim returnValue As TeamQCallRecordingStatus = TeamQCallRecordingStatus.None

        Try
            prvWriteTraceMessage(String.Format("{0}({1})", MODULE_NAME & ".GetRecordingStatus", m_callId))
            returnValue = m_parent.ScriptData.GetCallRecordingStatus(m_callGuid)
        Catch ex As Exception
            prvWriteTraceMessage(String.Format("{0}() ERROR: {1})", MODULE_NAME & ".GetRecordingStatus", ex.Message))
            Throw
        End Try

        Return returnValue
    End Function

    ''' <summary>
    ''' Adds the given XML element as a recording segment of the current call.
    ''' </summary>
    Public Sub AppendRecordingSegment(ByVal ObjectRecordingListXmlElement As Xml.XmlElement)
        If Not m_initialized Then Throw New InvalidOperationException(String.Format("{0}() Call session not initialized.", MODULE_NAME & ".AppendRecordingSegment"))

        Try
            prvWriteTraceMessage(String.Format("{0}({1})", MODULE_NAME & ".AppendRecordingSegment", m_callId))
            m_parent.ScriptData.AppendCallRecordingSegment(m_callGuid, ObjectRecordingListXmlElement)
        Catch ex As Exception
            prvWriteTraceMessage(String.Format("{0}() ERROR: {1})", MODULE_NAME & ".AppendRecordingSegment", ex.Message))
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Marks the recording deleted, then resets the recording status to None in a second call. If
    ''' the first call fails, the status is left as it was.
    ''' </summary>
    Public Sub SetRecordingDeleted()
        If Not m_initialized Then Throw New InvalidOperationException(String.Format("{0}() Call session not initialized.", MODULE_NAME & ".SetRecordingDeleted"))

        Try
            prvWriteTraceMessage(String.Format("{0}({1})", MODULE_NAME & ".SetRecordingDeleted", m_callId))
            m_parent.ScriptData.SetCallRecordingDeleted(m_callGuid)
            m_parent.ScriptData.UpdateCallRecordingStatus(m_callGuid, TeamQCallRecordingStatus.None, Nothing)
        Catch ex As Exception
            prvWriteTraceMessage(String.Format("{0}() ERROR: {1})", MODULE_NAME & ".SetRecordingDeleted", ex.Message))
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' The Paused, Started and Stopped setters differ only in the status written. Stopped alone can
    ''' pass a recording list element, and the others pass Nothing.
    ''' </summary>
    Public Sub SetRecordingPaused()
        If Not m_initialized Then Throw New InvalidOperationException(String.Format("{0}() Call session not initialized.", MODULE_NAME & ".SetRecordingPaused"))

        Try
            prvWriteTraceMessage(String.Format("{0}({1})", MODULE_NAME & ".SetRecordingPaused", m_callId))
            m_parent.ScriptData.UpdateCallRecordingStatus(m_callGuid, TeamQCallRecordingStatus.Paused, Nothing)
        Catch ex As Exception
            prvWriteTraceMessage(String.Format("{0}() ERROR: {1})", MODULE_NAME & ".SetRecordingPaused", ex.Message))
            Throw
        End Try
    End Sub

    Public Sub SetRecordingStarted()
        If Not m_initialized Then Throw New InvalidOperationException(String.Format("{0}() Call session not initialized.", MODULE_NAME & ".SetRecordingStarted"))

        Try
            prvWriteTraceMessage(String.Format("{0}({1})", MODULE_NAME & ".SetRecordingStarted", m_callId))
            m_parent.ScriptData.UpdateCallRecordingStatus(m_callGuid, TeamQCallRecordingStatus.Started, Nothing)
        Catch ex As Exception
            prvWriteTraceMessage(String.Format("{0}() ERROR: {1})", MODULE_NAME & ".SetRecordingStarted", ex.Message))
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' The element is optional and is forwarded as Nothing when omitted.
    ''' </summary>
    Public Sub SetRecordingStopped(Optional ByVal ObjectRecordingListXmlElement As Xml.XmlElement = Nothing)
        If Not m_initialized Then Throw New InvalidOperationException(String.Format("{0}() Call session not initialized.", MODULE_NAME & ".SetRecordingStopped"))

        Try
            prvWriteTraceMessage(String.Format("{0}({1})", MODULE_NAME & ".SetRecordingStopped", m_callId))
            m_parent.ScriptData.UpdateCallRecordingStatus(m_callGuid, TeamQCallRecordingStatus.Stopped, ObjectRecordingListXmlElement)
        Catch ex As Exception
            prvWriteTraceMessage(String.Format("{0}() ERROR: {1})", MODULE_NAME & ".SetRecordingStopped", ex.Message))
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' The session status read here is the one Disconnect sets to MixPending.
    ''' </summary>
    Public Function GetRecordingSessionStatus() As TeamQCallRecordingSessionStatus
        If Not m_initialized Then Throw New InvalidOperationException(String.Format("{0}() Call session not initialized.", MODULE_NAME & ".GetRecordingSessionStatus"))

        Dim returnValue As TeamQCallRecordingSessionStatus = TeamQCallRecordingSessionStatus.None

        Try
            prvWriteTraceMessage(String.Format("{0}({1})", MODULE_NAME & ".GetRecordingSessionStatus", m_callId))
            returnValue = m_parent.ScriptData.GetCallRecordingSessionStatus(m_callGuid)
        Catch ex As Exception
            prvWriteTraceMessage(String.Format("{0}() ERROR: {1})", MODULE_NAME & ".GetRecordingSessionStatus", ex.Message))
            Throw
        End Try

        Return returnValue
    End Function

    ''' <summary>
    ''' Returns the status stored in the database without copying it into m_status, so the Status
    ''' property and the abort and transfer checks are unaffected.
    ''' </summary>
    Public Function GetCallStatus() As TeamQCallStatus
        If Not m_initialized Then Throw New InvalidOperationException(String.Format("{0}() Call session not initialized.", MODULE_NAME & ".GetCallStatus"))

        Dim returnValue As TeamQCallStatus = TeamQCallStatus.None

        Try
            prvWriteTraceMessage(String.Format("{0}({1})", MODULE_NAME & ".GetCallStatus", m_callId))
            returnValue = m_parent.ScriptData.GetCallStatus(m_callGuid)
        Catch ex As Exception
            prvWriteTraceMessage(String.Format("{0}() ERROR: {1})", MODULE_NAME & ".GetCallStatus", ex.Message))
            Throw
        End Try

        Return returnValue

    End Function


    ''' <summary>
    ''' Returns NoAgents without queuing when nobody on the team is signed in. Otherwise it queues
    ''' the call and blocks in the holding loop until a final status arrives, which is both stored
    ''' and returned.
    ''' </summary>
    Private Function prvQueueForAgent() As TeamQCallStatus
        If Not m_initialized Then Throw New InvalidOperationException(MODULE_NAME & ".QueueForAgent() " & "Call session not initialized.")

        Try
            If m_parent.TeamAgentsSignedIn(m_team.TeamID) = 0 Then
                m_status = TeamQCallStatus.NoAgents
                m_callEndStatus = TeamQCallEndStatus.NoAgents
                prvWriteTraceMessage(MODULE_NAME & ".QueueForAgent() " & "TeamAgentsSignedIn(" & m_team.TeamID & ") = 0")
            Else
                prvWriteTraceMessage(MODULE_NAME & ".QueueForAgent() " & "ScriptQueueCall(" & m_callId.ToString & ")")
                m_parent.ScriptData.ScriptQueueCall(m_callGuid)
                m_status = prvHoldingInQueueLoop()
            End If
        Catch ex As Exception
            prvWriteTraceMessage(MODULE_NAME & ".QueueForAgent() ERROR: " & ex.Message)
            Throw
        End Try

        Return m_status
    End Function

    ''' <summary>
    ''' Starts hold audio, then polls the queued call status until it becomes AgentReady, Message,
    ''' Route, NoAgents or Timeout, or until the local timeout fires and the script accepts it.
    ''' Playback, input clearing and disconnect detection go through delegates read once from the
    ''' parent. Each exit stops playback and clears input, and the first three store the agent
    ''' details in the return values.
    ''' </summary>
    Private Function prvHoldingInQueueLoop() As TeamQCallStatus
        Dim addPhraseToSentenceMethod As TeamQScriptClient.AddPhraseToSentenceDelegate = m_parent.AddPhraseToSentenceMethod
        Dim clearInputMethod As TeamQScriptClient.ClearInputDelegate = m_parent.ClearInputMethod
        Dim hasCallerDisconnectedMethod As TeamQScriptClient.HasCallerDisconnectedDelegate = m_parent.HasCallerDisconnectedMethod
        Dim hangupExceptionMethod As TeamQScriptClient.HangupExceptionDelegate = m_parent.HangupExceptionMethod
        Dim playMethod As TeamQScriptClient.PlayDelegate = m_parent.PlayMethod
        Dim stopPlayMethod As TeamQScriptClient.StopPlayDelegate = m_parent.StopPlayMethod
        ' Local copy of the timeout; it is replaced below by the audio length or 120 seconds when
        ' the configured timeout is 0.
        Dim dblTimeoutSeconds As Integer = m_queueParams.TimeoutSeconds
        Dim intPhrasePlayTime As Integer = 0

        ' Cleared first so that a missing or unconfigured phrase leaves no start time, which the
        ' timeout fallback below relies on.
        m_holdPhraseLastPlayStartTime = Nothing
        ' A single hold phrase takes precedence over the phrase list when both are set.
        If Not String.IsNullOrEmpty(m_queueParams.HoldPhrase) Then
            ' Play hold phrase
            m_holdPhraseLastPhraseLengthSeconds = prvAudioFileLengthSeconds(m_queueParams.HoldPhrase)
            ' The length is computed before playing so that a missing file can be reported and
            ' skipped instead of played.
            prvWriteTraceMessage(MODULE_NAME & ".QueueForAgent() " & "HoldPhraseSeconds=" & CStr(m_holdPhraseLastPhraseLengthSeconds.ToString))
            ' A length of 0 means the audio could not be found, so nothing is played and the start
            ' time stays Nothing.
            If m_holdPhraseLastPhraseLengthSeconds = 0 Then
                prvWriteWarningMessage(String.Format("{0} Hold phrase '{1}' does not exist", MODULE_NAME & ".QueueForAgent()", m_queueParams.HoldPhrase))
                m_holdPhraseLastPlayStartTime = Nothing
            Else
                addPhraseToSentenceMethod.Invoke(m_queueParams.HoldPhrase)
                ' A nonzero HoldPhraseStartPos backdates the start time, so a start position of 10
                ' sets it to 10 seconds before now and play-time measurement includes the skipped
                ' part.
                If m_queueParams.HoldPhraseStartPos = 0 Then
                    m_holdPhraseLastPlayStartTime = Now
                Else
                    'm_holdPhraseLastPlayStartTime already in the past
                    m_holdPhraseLastPlayStartTime = DateAdd(DateInterval.Second, 0 - m_queueParams.HoldPhraseStartPos, Now)
                End If
                m_holdPhraseLastPlayLengthSeconds = 0
                ' The third argument is the start position within the phrase, and the second is
                ' the negation of IgnoreDTMF.
                playMethod.Invoke(False, (Not m_queueParams.IgnoreDTMF), m_queueParams.HoldPhraseStartPos)
            End If

        ElseIf Not m_queueParams.HoldPhraseList Is Nothing AndAlso m_queueParams.HoldPhraseList.Count > 0 Then
            ' Play hold phrase from list
            prvDebugWriteTraceMessage(MODULE_NAME & ".QueueForAgent() " & m_status.ToString & ": " & "m_holdPhraseListLastIndex=" & CStr(m_holdPhraseListLastIndex.ToString))
            prvDebugWriteTraceMessage(MODULE_NAME & ".QueueForAgent() " & m_status.ToString & ": " & "m_queueParams.HoldPhraseListPlayMode=" & CStr(m_queueParams.HoldPhraseListPlayMode.ToString))
            prvDebugWriteTraceMessage(MODULE_NAME & ".QueueForAgent() " & m_status.ToString & ": " & "m_holdPhraseLastPlayLengthSeconds=" & CStr(m_holdPhraseLastPlayLengthSeconds.ToString))
            prvDebugWriteTraceMessage(MODULE_NAME & ".QueueForAgent() " & m_status.ToString & ": " & "m_holdPhraseLastPhraseLengthSeconds=" & CStr(m_holdPhraseLastPhraseLengthSeconds.ToString))
            ' Choosing the list phrase: on the first queue since Initialize a fresh index is
            ' picked. If the play mode lacks the full RestartResumePlay bits, a fresh index is
            ' picked and played from the start. Otherwise the last phrase is kept and resumed
            ' unless it was already heard to its end. With resume play after 25 of a 40-second
            ' phrase, the same index plays again from 25 seconds.
            If m_holdPhraseListLastIndex = -1 Then
                m_holdPhraseListLastIndex = prvGetNextPhraseIndexFromPhraseList(m_holdPhraseListLastIndex)
                m_holdPhraseLastPlayLengthSeconds = 0
            ElseIf (m_queueParams.HoldPhraseListPlayMode And TeamQMusicListPlayModes.RestartResumePlay) <> TeamQMusicListPlayModes.RestartResumePlay Then
                ' Restart
                m_holdPhraseListLastIndex = prvGetNextPhraseIndexFromPhraseList(m_holdPhraseListLastIndex)
                m_holdPhraseLastPlayLengthSeconds = 0
            ElseIf m_holdPhraseLastPlayLengthSeconds >= m_holdPhraseLastPhraseLengthSeconds Then
                ' Resume
                m_holdPhraseListLastIndex = prvGetNextPhraseIndexFromPhraseList(m_holdPhraseListLastIndex)
                m_holdPhraseLastPlayLengthSeconds = 0
            End If

            ' The length is recomputed each time because a resumed phrase keeps its index while a
            ' fresh pick may change it.
            m_holdPhraseLastPhraseLengthSeconds = prvAudioFileLengthSeconds(m_queueParams.HoldPhraseList(m_holdPhraseListLastIndex))
            prvWriteTraceMessage(MODULE_NAME & ".QueueForAgent() " & "HoldPhraseSeconds=" & CStr(m_holdPhraseLastPhraseLengthSeconds.ToString))
            If m_holdPhraseLastPhraseLengthSeconds = 0 Then
                prvWriteWarningMessage(String.Format("{0} Hold phrase '{1}' does not exist", MODULE_NAME & ".QueueForAgent()", m_queueParams.HoldPhraseList(m_holdPhraseListLastIndex)))
                m_holdPhraseLastPlayStartTime = Nothing
            Else
                addPhraseToSentenceMethod.Invoke(m_queueParams.HoldPhraseList(m_holdPhraseListLastIndex))
                ' A resumed phrase backdates its start time by the seconds already heard, so the
                ' end-of-phrase check below sees its true position.
                If m_holdPhraseLastPlayLengthSeconds = 0 Then
                    m_holdPhraseLastPlayStartTime = Now
                Else
                    'm_holdPhraseLastPlayStartTime already in the past
                    m_holdPhraseLastPlayStartTime = DateAdd(DateInterval.Second, 0 - m_holdPhraseLastPlayLengthSeconds, Now)
                End If
                ' The third argument resumes playback at the seconds already heard, which is 0 for
                ' a fresh phrase.
                playMethod.Invoke(False, (Not m_queueParams.IgnoreDTMF), m_holdPhraseLastPlayLengthSeconds)
            End If
        End If

        ' A timeout of 0 ties the wait to the hold audio. Without playable audio it falls back to
        ' 120 seconds.
        If m_queueParams.TimeoutSeconds = 0 Then
            'Use audio length as queue timeout
            prvWriteTraceMessage(MODULE_NAME & ".QueueForAgent() " & "Using audio length as queue timeout")
            If m_holdPhraseLastPlayStartTime = Nothing Then
                prvWriteWarningMessage(String.Format("{0} Hold audio not specified or not valid", MODULE_NAME & ".QueueForAgent()"))
                dblTimeoutSeconds = 120
            Else
                ' The whole phrase length is used even when resuming part-way. A 45-second phrase
                ' resumed at 30 seconds still gives a 45-second wait, counted from the start of
                ' this queue call.
                dblTimeoutSeconds = m_holdPhraseLastPhraseLengthSeconds
            End If
        End If

        Dim enuQueuedCallStatus As TeamQCallStatus = TeamQCallStatus.None

        Dim intAgentId As String = ""
        Dim enuTransferType As TeamQTransferTypes
        Dim enuRecordingMode As TeamQCallRecordingModes

        Dim intQueueStartSeconds As Date
        Dim strTransferExtension As String = ""

        ' Cleared so that an earlier queue attempt's end status cannot leak into this result.
        m_callEndStatus = TeamQCallEndStatus.None
        ' Queue start time, against which the local timeout is measured on each poll.
        intQueueStartSeconds = Now
        Dim booCallStatusReturnedFalse = False
        ' A half-second pause before the first poll.
        Threading.Thread.Sleep(500)
        Do
            ' Each poll replaces m_status. The second argument carries a separate queued status,
            ' which the OnHold check below compares with Waiting.
            m_status = m_parent.ScriptData.GetQueuedCallStatus(m_callGuid, enuQueuedCallStatus, enuTransferType, strTransferExtension, intAgentId, enuRecordingMode)

            Select Case m_status
                Case TeamQCallStatus.AgentReady
                    ' The seconds heard are saved before stopping playback so the next
                    ' QueueForAgent can resume the list phrase at that point.
                    m_holdPhraseLastPlayLengthSeconds = prvCalculatePlaySeconds(m_holdPhraseLastPlayStartTime)
                    stopPlayMethod.Invoke(False)
                    clearInputMethod.Invoke()
                    prvWriteTraceMessage(MODULE_NAME & ".QueueForAgent() " & m_status.ToString & ": " & "Agent=" & intAgentId & ", " & "Ext=" & strTransferExtension & ", " & "Xfr=" & enuTransferType.ToString)
                    With m_queueReturnValues
                        .m_agentId = intAgentId
                        .m_transferExtension = strTransferExtension
                        .m_transferType = enuTransferType
                        .m_callRecMode = enuRecordingMode
                    End With
                    Exit Do
                ' A message outcome also sets the MessageTaken end status, which MessageAbort
                ' later clears.
                Case TeamQCallStatus.Message
                    m_holdPhraseLastPlayLengthSeconds = prvCalculatePlaySeconds(m_holdPhraseLastPlayStartTime)
                    stopPlayMethod.Invoke(False)
                    clearInputMethod.Invoke()
                    prvWriteTraceMessage(MODULE_NAME & ".QueueForAgent() " & m_status.ToString & ": " & "Agent=" & intAgentId & ", " & "Ext=" & strTransferExtension & ", " & "Xfr=" & enuTransferType.ToString)
                    With m_queueReturnValues
                        .m_agentId = intAgentId
                        .m_transferExtension = strTransferExtension
                        .m_transferType = enuTransferType
                        .m_callRecMode = enuRecordingMode
                    End With
                    m_callEndStatus = TeamQCallEndStatus.MessageTaken
                    Exit Do
                ' A route outcome sets the Redirected end status, which RouteAbort later clears.
                Case TeamQCallStatus.Route
                    m_holdPhraseLastPlayLengthSeconds = prvCalculatePlaySeconds(m_holdPhraseLastPlayStartTime)
                    stopPlayMethod.Invoke(False)
                    clearInputMethod.Invoke()
                    prvWriteTraceMessage(MODULE_NAME & ".QueueForAgent() " & m_status.ToString & ": " & "Agent=" & intAgentId & ", " & "Ext=" & strTransferExtension & ", " & "Xfr=" & enuTransferType.ToString)
                    With m_queueReturnValues
                        .m_agentId = intAgentId
                        .m_transferExtension = strTransferExtension
                        .m_transferType = enuTransferType
                        .m_callRecMode = enuRecordingMode
                    End With
                    m_callEndStatus = TeamQCallEndStatus.Redirected
                    Exit Do
                ' No play time is recorded here, so the next queue call resumes from the position
                ' saved at the previous exit.
                Case TeamQCallStatus.NoAgents
                    stopPlayMethod.Invoke(False)
                    clearInputMethod.Invoke()
                    m_callEndStatus = TeamQCallEndStatus.NoAgents
                    m_status = TeamQCallStatus.NoAgents
                    Exit Do
                Case TeamQCallStatus.Timeout
                    ' Play time is updated only if the phrase was not already marked as heard in
                    ' full. This keeps the finished marker, so the next list play moves on to
                    ' another phrase.
                    If m_holdPhraseLastPlayLengthSeconds < m_holdPhraseLastPhraseLengthSeconds Then m_holdPhraseLastPlayLengthSeconds = prvCalculatePlaySeconds(m_holdPhraseLastPlayStartTime)
                    stopPlayMethod.Invoke(False)
                    clearInputMethod.Invoke()
                    Exit Do
                Case TeamQCallStatus.Waiting, TeamQCallStatus.OnHold
                    ' A call placed on hold whose queued status is Waiting ends the loop early
                    ' when PromptOnHold is set, provided the script accepts the timeout signal.
                    ' The loop then returns OnHold with only the agent id stored.
                    If (m_status = TeamQCallStatus.OnHold AndAlso enuQueuedCallStatus = TeamQCallStatus.Waiting AndAlso m_queueParams.PromptOnHold) Then
                        prvWriteTraceMessage(String.Format("{0} {1}: ScriptSignalTimeout({2})", MODULE_NAME & ".QueueForAgent()", m_status, m_callId))
                        If m_parent.ScriptData.ScriptSignalTimeout(m_callGuid) Then
                            m_holdPhraseLastPlayLengthSeconds = prvCalculatePlaySeconds(m_holdPhraseLastPlayStartTime)
                            stopPlayMethod.Invoke(False)
                            clearInputMethod.Invoke()
                            m_queueReturnValues.m_agentId = intAgentId
                            m_status = TeamQCallStatus.OnHold
                            Exit Do
                        Else
                            prvWriteTraceMessage("TeamQCall.QueueForAgent() " & "ScriptSignalTimeout(" & m_callId & ") returned False")
                            ' The flag skips the next sleep, so the status is polled again
                            ' immediately after a rejected timeout signal.
                            booCallStatusReturnedFalse = True
                            'Carry on
                        End If
                    Else
                        ' The check is skipped when the parent supplies no disconnect delegate. A
                        ' disconnected caller ends the loop through the parent's hangup delegate
                        ' or, without one, through an error with the message "Caller
                        ' disconnected", which QueueForAgent traces and rethrows.
                        If (Not hasCallerDisconnectedMethod Is Nothing) AndAlso hasCallerDisconnectedMethod.Invoke Then
                            prvWriteTraceMessage("TeamQCall.QueueForAgent() " & "Caller disconnected while in queue")
                            If Not hangupExceptionMethod Is Nothing Then
                                hangupExceptionMethod.Invoke()
                            Else
                                Err.Raise(16963, , "Caller disconnected")
                            End If
                        End If
                        ' With a 45-second timeout, polls keep waiting until 45 seconds have
                        ' passed since the queue started, then fall through to signal a timeout.
                        If (Now.Subtract(intQueueStartSeconds).TotalSeconds < dblTimeoutSeconds) Then
                            prvDebugWriteTraceMessage(MODULE_NAME & ".QueueForAgent() " & m_status.ToString & ": " & "HoldTime=" & CStr(Now.Subtract(intQueueStartSeconds).TotalSeconds.ToString))
                            ' End-of-phrase handling runs only while hold audio is playing; with
                            ' no start time set, the caller simply waits in silence.
                            If m_holdPhraseLastPlayStartTime <> Nothing Then
                                intPhrasePlayTime = prvCalculatePlaySeconds(m_holdPhraseLastPlayStartTime)
                                prvDebugWriteTraceMessage(MODULE_NAME & ".QueueForAgent() " & m_status.ToString & ": " & "PhrasePlayTime=" & CStr(intPhrasePlayTime.ToString))
                                prvDebugWriteTraceMessage(MODULE_NAME & ".QueueForAgent() " & m_status.ToString & ": " & "m_holdPhraseLastPlayLengthSeconds=" & CStr(m_holdPhraseLastPlayLengthSeconds.ToString))
                                prvDebugWriteTraceMessage(MODULE_NAME & ".QueueForAgent() " & m_status.ToString & ": " & "m_holdPhraseLastPhraseLengthSeconds=" & CStr(m_holdPhraseLastPhraseLengthSeconds.ToString))
                                prvDebugWriteTraceMessage(MODULE_NAME & ".QueueForAgent() " & m_status.ToString & ": " & "dtmHoldPhrasePlayStartTime=" & CStr(m_holdPhraseLastPlayStartTime.ToLongTimeString))
                                ' The comparison is strict and runs only at poll time. A 30-second
                                ' phrase is treated as finished at the first poll after 30 full
                                ' seconds, for example at 31 seconds.
                                If intPhrasePlayTime > m_holdPhraseLastPhraseLengthSeconds Then
                                    '=> Using audio length as timeout
                                    m_holdPhraseLastPlayLengthSeconds = m_holdPhraseLastPhraseLengthSeconds
                                    ' The current phrase is marked as heard in full. A single hold
                                    ' phrase restarts only when RepeatHold is set, and silence
                                    ' follows otherwise.
                                    If m_queueParams.HoldPhrase.Length > 0 Then
                                        If m_queueParams.RepeatHold Then
                                            prvWriteTraceMessage("Repeat hold phrase")
                                            addPhraseToSentenceMethod.Invoke(m_queueParams.HoldPhrase)
                                            m_holdPhraseLastPhraseLengthSeconds = prvAudioFileLengthSeconds(m_queueParams.HoldPhrase)
                                            m_holdPhraseLastPlayLengthSeconds = 0
                                            m_holdPhraseLastPlayStartTime = Now
                                            playMethod.Invoke(False, (Not m_queueParams.IgnoreDTMF), 0)
                                        End If
                                    ElseIf m_queueParams.HoldPhraseList.Count > 0 Then
                                        prvDebugWriteTraceMessage(MODULE_NAME & ".QueueForAgent() " & m_status.ToString & ": " & "HoldPhraseListFillMode=" & CStr(m_queueParams.HoldPhraseListFillMode.ToString))
                                        ' Once a list phrase ends, None leaves silence, PlayNext
                                        ' moves to the following index, and Repeat plays the same
                                        ' phrase again from the start.
                                        Select Case m_queueParams.HoldPhraseListFillMode
                                            Case TeamQMusicListFillModes.None
                                                prvWriteTraceMessage("Silence")
                                            Case TeamQMusicListFillModes.PlayNext
                                                prvWriteTraceMessage("Play next phrase in list")
                                                ' The index wraps: with three phrases, index 2 is
                                                ' followed by index 0.
                                                If (m_holdPhraseListLastIndex + 1 > m_queueParams.HoldPhraseList.Count - 1) Then
                                                    m_holdPhraseListLastIndex = 0
                                                Else
                                                    m_holdPhraseListLastIndex += 1
                                                End If
                                                m_holdPhraseLastPhraseLengthSeconds = prvAudioFileLengthSeconds(m_queueParams.HoldPhraseList(m_holdPhraseListLastIndex))
                                                If m_holdPhraseLastPhraseLengthSeconds = 0 Then
                                                    prvWriteWarningMessage(String.Format("{0} Hold phrase '{1}' does not exist", MODULE_NAME & ".QueueForAgent()", m_queueParams.HoldPhraseList(m_holdPhraseListLastIndex)))
                                                    m_holdPhraseLastPlayStartTime = Nothing
                                                Else
                                                    addPhraseToSentenceMethod.Invoke(m_queueParams.HoldPhraseList(m_holdPhraseListLastIndex))
                                                    ' Only the exact RotateResumePlay mode resets the
                                                    ' heard seconds for the new phrase. Other modes keep
                                                    ' the full length of the previous phrase as the
                                                    ' heard value until the next exit recalculates it.
                                                    If m_queueParams.HoldPhraseListPlayMode = TeamQMusicListPlayModes.RotateResumePlay Then m_holdPhraseLastPlayLengthSeconds = 0
                                                    m_holdPhraseLastPlayStartTime = Now
                                                    playMethod.Invoke(False, (Not m_queueParams.IgnoreDTMF), 0)
                                                End If
                                            ' The start time is reset so the end-of-phrase check
                                            ' restarts for the repeat; the phrase length stays the
                                            ' same.
                                            Case TeamQMusicListFillModes.Repeat
                                                prvWriteTraceMessage("Repeat same phrase")
                                                addPhraseToSentenceMethod.Invoke(m_queueParams.HoldPhraseList(m_holdPhraseListLastIndex))
                                                m_holdPhraseLastPlayStartTime = Now
                                                playMethod.Invoke(False, (Not m_queueParams.IgnoreDTMF), 0)
                                        End Select
                                    End If
                                End If
                            End If
                        Else
                            ' An on-hold call keeps its OnHold status while it signals a timeout;
                            ' any other waiting call reports Timeout.
                            If m_status <> TeamQCallStatus.OnHold Then
                                m_status = TeamQCallStatus.Timeout
                            End If
                            prvWriteTraceMessage(String.Format("{0} {1}: ScriptSignalTimeout({2})", MODULE_NAME & ".QueueForAgent()", m_status, m_callId))
                            ' The loop ends only if the script accepts the timeout. Otherwise the
                            ' next poll, made without sleeping, overwrites the Timeout status set
                            ' above.
                            If m_parent.ScriptData.ScriptSignalTimeout(m_callGuid) Then
                                If m_holdPhraseLastPlayLengthSeconds < m_holdPhraseLastPhraseLengthSeconds Then m_holdPhraseLastPlayLengthSeconds = prvCalculatePlaySeconds(m_holdPhraseLastPlayStartTime)
                                stopPlayMethod.Invoke(False)
                                clearInputMethod.Invoke()
                                Exit Do
                            Else
                                prvWriteTraceMessage(String.Format("{0} ScriptSignalTimeout({1}) returned False", MODULE_NAME & ".QueueForAgent()", m_callId))
                                booCallStatusReturnedFalse = True
                                'Carry on
                            End If
                        End If
                    End If
                ' Any other status stops the hold audio and aborts the queue with an
                ' ApplicationException naming the status and CallID.
                Case Else
                    stopPlayMethod.Invoke(False)
                    clearInputMethod.Invoke()
                    Dim strMessage As String = String.Format("{0} Invalid call status encountered. Status={1}, CallID={2}", MODULE_NAME & ".QueueForAgent()", m_status, m_callId)
                    Throw New ApplicationException(strMessage)
            End Select

            ' StatusPollingInterval is passed to Thread.Sleep and is therefore in milliseconds.
            ' The sleep is skipped once after a rejected timeout signal.
            If Not booCallStatusReturnedFalse Then
                Threading.Thread.Sleep(m_parent.StatusPollingInterval)
            Else
                booCallStatusReturnedFalse = False
            End If
        Loop

        Return m_status
    End Function

    ''' <summary>
    ''' Returns 0 when no start time is set. Otherwise it returns whole seconds since the start,
    ''' with CInt rounding halves to even, so 12.5 seconds gives 12 and 13.5 gives 14.
    ''' </summary>
    Private Function prvCalculatePlaySeconds(ByVal startTime As Date) As Integer
        If startTime.Equals(Nothing) Then Return 0
        Return CInt(Now.Subtract(startTime).TotalSeconds)
    End Function

    ''' <summary>
    ''' Picks the next list index from the play-mode bits, with Random taking precedence over
    ''' Rotate. Rotate advances and wraps past the end, and a mode with neither bit always restarts
    ''' at index 0.
    ''' </summary>
    Private Function prvGetNextPhraseIndexFromPhraseList(ByVal lastIndex As Integer) As Integer
        If (m_queueParams.HoldPhraseListPlayMode And TeamQMusicListPlayModes.Random) = TeamQMusicListPlayModes.Random Then
            ' Rnd returns a value from 0 up to but not including 1, so with three phrases a draw
            ' of 0.9 gives Int(2.7) = 2 and every result lies between 0 and Count - 1.
            Return CInt(Int(m_queueParams.HoldPhraseList.Count * Rnd()))
        ElseIf (m_queueParams.HoldPhraseListPlayMode And TeamQMusicListPlayModes.Rotate) = TeamQMusicListPlayModes.Rotate Then
            ' Index -1 on the first pick becomes 0, and the last index wraps back to 0.
            If lastIndex + 1 > m_queueParams.HoldPhraseList.Count - 1 Then
                Return 0
            Else
                Return lastIndex + 1
            End If
        End If
        Return 0
    End Function

    ''' <summary>
    ''' Returns a phrase length in whole seconds. A comma-separated name sums all its parts, and 0
    ''' means nothing was found. When the parent supplies a length delegate, that delegate is the
    ''' only source; otherwise the lengths of the wav files on disk are used.
    ''' </summary>
    Private Function prvAudioFileLengthSeconds(ByVal PhraseName As String) As Long
        Dim getPhraseLengthMethod As TeamQScriptClient.GetPhraseLengthDelegate = m_parent.GetPhraseLengthMethod

        ' A name such as "a,b" is measured as the sum of "a" and "b".
        Dim singlePhraseList As String() = PhraseName.Split(","c)
        Dim lngByteCount As Long
        Dim strSinglePhrase As String

        If Not getPhraseLengthMethod Is Nothing Then
            lngByteCount = 0
            For Each strSinglePhrase In singlePhraseList
                lngByteCount += getPhraseLengthMethod.Invoke(strSinglePhrase)
            Next
            If lngByteCount > 0 Then
                ' The delegate results are summed, divided by 1000 and rounded up, so a total of
                ' 2500 gives 3 and any positive total gives at least 1.
                Return CLng(Math.Ceiling(lngByteCount / 1000))
            Else
                Return 0
            End If
        End If

        Dim strScriptPhraseFullname As String
        Dim strSystemPhraseFullname As String
        lngByteCount = 0
        For Each strSinglePhrase In singlePhraseList
            ' The paths are relative, so they resolve against the process's current directory.
            strScriptPhraseFullname = IO.Path.Combine("..\Speech\" & CStr(m_parent.ScriptSpeechDirectory), strSinglePhrase & ".wav")
            strSystemPhraseFullname = IO.Path.Combine("..\Speech\System", strSinglePhrase & ".wav")
            ' The script's own speech directory is checked before the system directory. A part
            ' found in neither adds nothing to the total.
            If My.Computer.FileSystem.FileExists(strScriptPhraseFullname) Then 'Phrase in Script\Audio directory
                lngByteCount += My.Computer.FileSystem.GetFileInfo(strScriptPhraseFullname).Length
            ElseIf My.Computer.FileSystem.FileExists(strSystemPhraseFullname) Then 'Phrase in System\Audio directory
                lngByteCount += My.Computer.FileSystem.GetFileInfo(strSystemPhraseFullname).Length
            End If
        Next

        If lngByteCount > 0 Then
            ' The byte total is multiplied by 8 and divided by 65536, then rounded by CLng. For
            ' example, 81920 bytes give 10, while a file under 4096 bytes gives 0, which counts as
            ' missing.
            Return CLng((lngByteCount * 8) / 65536)
        Else
            Return 0
        End If

    End Function

    ''' <summary>
    ''' Records the start time, then inserts the call with all current caller data and returns the
    ''' new CallID. m_callGuid is passed along with the data, and later calls use it as the key for
    ''' the call.
    ''' </summary>
    Private Function prvInsertCallRecord() As Integer
        m_callStartTime = Now
        Return m_parent.ScriptData.InsertCallRecord(m_queue.QueueID, m_team.TeamID, m_callType, m_priority, m_lineNumber, m_ani, m_dnis, m_callbackNumber, m_identification, m_selection, m_userDefinedFields, m_callGuid)
    End Function

    Private Sub prvDebugWriteTraceMessage(ByVal strTraceMessage As String)
    End Sub

    ''' <summary>
    ''' Every trace goes through the parent. A missing parent turns the trace itself into an
    ''' InvalidOperationException, which replaces whatever error was being reported.
    ''' </summary>
    Private Sub prvWriteTraceMessage(ByVal strTraceMessage As String)
        If m_parent Is Nothing Then
            Throw New InvalidOperationException("WriteTraceMessage() Parent object not set. " & "TraceMessage='" & strTraceMessage & "'")
        End If
        m_parent._writeTraceMessage(strTraceMessage)
    End Sub

    ''' <summary>
    ''' Warnings, such as a missing hold phrase, go through the parent in the same way as traces and
    ''' need the parent to be set.
    ''' </summary>
    Private Sub prvWriteWarningMessage(ByVal strWarningMessage As String)
        If m_parent Is Nothing Then
            Throw New InvalidOperationException("WriteWarningMessage() Parent object not set. " & "WarningMessage='" & strWarningMessage & "'")
        End If
        m_parent._writeWarningMessage(strWarningMessage)
    End Sub

#Region "IDisposable Support"
    ''' <summary>
    ''' Makes Dispose run its cleanup at most once per object.
    ''' </summary>
    Private disposedValue As Boolean = False        ' To detect redundant calls

    ' IDisposable
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        ' The flag is set even when disposing is False, so any later call does nothing. Cleanup
        ' happens only on an explicit Dispose.
        If Not Me.disposedValue Then
            If disposing Then
                ' Disconnect closes the call record only if one exists. Any exception it throws
                ' escapes Dispose, and in that case the disposed flag is not set.
                Disconnect()
            End If
        End If
        Me.disposedValue = True
    End Sub

    ' This code added by Visual Basic to correctly implement the disposable pattern.
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Do not change this code.  Put cleanup code in Dispose(disposing As Boolean) above.
        Dispose(True)
        ' Suppressing finalization leaves nothing for a finalizer to do once Dispose has run.
        GC.SuppressFinalize(Me)
    End Sub
#End Region

End Class
