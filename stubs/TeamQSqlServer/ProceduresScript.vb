' Stand-in of the TeamQ SQL Server for this machine: the procedures of the IVR script API (library
' TeamQScriptClient, TeamQScriptData, TeamQCall). A call the script creates is a CallQueue row (status
' None); ScriptQueueCall puts it in its team's queue (Waiting) where the desktop's agents see it; an agent
' who takes it makes it AgentReady, and the script's status poll then gets the agent's phone as transfer
' extension; ScriptTransferComplete connects it. It leaves CallQueue for CallLog when it ends.
Partial Public Class Procedures

    Private Shared Function TeamAgents(c As ProcCall, teamID As String, statusClause As String) As Integer
        Return CInt(c.Scalar("SELECT COUNT(DISTINCT a.GUID) FROM Agents a JOIN Memberships m ON m.AgentGUID = a.GUID JOIN Teams t " &
                             "ON t.GUID = m.TeamGUID WHERE t.TeamID = ?1 AND m.ReceiveCalls <> 0 AND " & statusClause, teamID))
    End Function

    Public Shared Function AgentsSignedIn(c As ProcCall) As Integer
        c.Params("@OutAgentsSignedIn") = TeamAgents(c, Str(c, "@TeamID"), "a.Status > 0")
        Return 0
    End Function

    Public Shared Function AgentsAvailable(c As ProcCall) As Integer
        c.Params("@OutAgentsAvailable") = TeamAgents(c, Str(c, "@TeamID"), "a.Status = " & AgentWaiting)
        Return 0
    End Function

    Public Shared Function TeamCallsWaiting(c As ProcCall) As Integer
        c.Params("@OutTeamCallsWaiting") = CInt(c.Scalar("SELECT COUNT(*) FROM CallQueue q JOIN Teams t ON t.GUID = q.TeamGUID " &
                                                         "WHERE t.TeamID = ?1 AND q.Status IN (?2, ?3)", Str(c, "@TeamID"), CallWaiting, CallOnHold))
        Return 0
    End Function

    Public Shared Function GetLongestWaitSeconds(c As ProcCall) As Integer
        Dim first = c.Scalar("SELECT MIN(q.QueuedTime) FROM CallQueue q JOIN Teams t ON t.GUID = q.TeamGUID WHERE t.TeamID = ?1 AND q.Status IN (?2, ?3)",
                             Str(c, "@TeamID"), CallWaiting, CallOnHold)
        c.Params("@OutLongestWaitSeconds") = If(first Is Nothing, 0, Secs(DateTime.Parse(first.ToString(), Globalization.CultureInfo.InvariantCulture), NowT()))
        Return 0
    End Function

    ' 1 for the next call to be answered: higher priority first, then the longest waiting.
    Private Shared Function QueuePosition(c As ProcCall, cq As DataRow) As Integer
        If cq Is Nothing OrElse (CInt(cq("Status")) <> CallWaiting AndAlso CInt(cq("Status")) <> CallOnHold) Then Return 0
        Return 1 + CInt(c.Scalar("SELECT COUNT(*) FROM CallQueue WHERE TeamGUID = ?1 AND Status IN (?2, ?3) AND GUID <> ?4 AND " &
                                 "(Priority > ?5 OR (Priority = ?5 AND QueuedTime < ?6))", cq("TeamGUID"), CallWaiting, CallOnHold, cq("GUID"),
                                 cq("Priority"), F(cq, "QueuedTime")))
    End Function

    Public Shared Function GetQueuePosition(c As ProcCall) As Integer
        c.Params("@OutQueuePosition") = QueuePosition(c, CallByGuid(c, Gd(c, "@CallGuid")))
        Return 0
    End Function

    ' Average seconds the team's answered calls of the period waited (NULL below @MinimumCallCount calls).
    Private Shared Function AverageHold(c As ProcCall) As Object
        Dim holds = c.Query("SELECT HoldSeconds FROM CallLog WHERE TeamID = ?1 AND CallHandledTime IS NOT NULL AND HoldSeconds IS NOT NULL " &
                            "AND StartTime >= ?2 AND StartTime <= ?3 AND (?4 < 0 OR Priority = ?4)", Str(c, "@TeamID"),
                            If(V(c, "@FromDateTime"), DateTime.MinValue), If(V(c, "@ToDateTime"), DateTime.MaxValue), Num(c, "@CallPriority", -1)).
                        Rows.Cast(Of DataRow)().Select(Function(r) CInt(r(0))).ToList()
        If holds.Count = 0 OrElse holds.Count < Num(c, "@MinimumCallCount") Then Return Nothing
        Return CInt(Math.Round(holds.Average()))
    End Function

    Public Shared Function GetAverageHoldSeconds(c As ProcCall) As Integer
        c.Params("@OutAverageHoldSeconds") = AverageHold(c)
        Return 0
    End Function

    ' The average hold times the call's place in the queue (or that of a new call), shared by the
    ' team's signed-in agents.
    Public Shared Function GetEstimatedTimeToAnswerSeconds(c As ProcCall) As Integer
        Dim avg = AverageHold(c)
        If avg Is Nothing Then
            c.Params("@OutEstimatedTimeToAnswerSeconds") = Nothing
            Return 0
        End If
        Dim cq = CallByGuid(c, Gd(c, "@CallGuid")), team = TeamByID(c, Str(c, "@TeamID"))
        Dim pos = QueuePosition(c, cq)
        If pos = 0 Then pos = 1 + CInt(c.Scalar("SELECT COUNT(*) FROM CallQueue WHERE TeamGUID = ?1 AND Status IN (?2, ?3)", F(team, "GUID"), CallWaiting, CallOnHold))
        Dim agents = Math.Max(1, TeamAgents(c, Str(c, "@TeamID"), "a.Status > 0"))
        c.Params("@OutEstimatedTimeToAnswerSeconds") = CInt(CInt(avg) * pos / agents)
        Return 0
    End Function

    Public Shared Function IsAgent(c As ProcCall) As Integer
        c.Params("@OutIsAgent") = If(AgentByID(c, Str(c, "@AgentID")) Is Nothing, 0, 1)
        Return 0
    End Function

    Public Shared Function IsTeam(c As ProcCall) As Integer
        c.Params("@OutIsTeam") = If(TeamByID(c, Str(c, "@TeamID")) Is Nothing, 0, 1)
        Return 0
    End Function

    Public Shared Function IsQueue(c As ProcCall) As Integer
        c.Params("@OutIsQueue") = CInt(c.Scalar("SELECT COUNT(*) FROM Queues WHERE QueueID = ?1", Str(c, "@QueueID")))
        Return 0
    End Function

    Public Shared Function GetAgentSettings(c As ProcCall) As Integer
        c.Results.Add(c.Query("SELECT GUID, AgentID, AgentName, AgentPhone FROM Agents WHERE AgentID = ?1", Str(c, "@AgentID")))
        Return 0
    End Function

    ' -- the call record --
    Private Shared ReadOnly TagParams As String() = {"@ANI", "@DNIS", "@CallbackNumber", "@Identification", "@Selection",
        "@F0", "@F1", "@F2", "@F3", "@F4", "@F5", "@F6", "@F7", "@F8", "@F9"}
    Private Const TagCols As String = "ANITag, DNISTag, CallbackNumberTag, IdentificationTag, SelectionTag, UserF0Tag, UserF1Tag, " &
        "UserF2Tag, UserF3Tag, UserF4Tag, UserF5Tag, UserF6Tag, UserF7Tag, UserF8Tag, UserF9Tag"

    ' The call's queue: the one named, else the first whose primary team is the call's team.
    Private Shared Function QueueFor(c As ProcCall, team As DataRow) As Object
        If Str(c, "@QueueID") IsNot Nothing Then Return c.Scalar("SELECT GUID FROM Queues WHERE QueueID = ?1", Str(c, "@QueueID"))
        Return c.Scalar("SELECT GUID FROM Queues WHERE PrimaryTeam = ?1 ORDER BY QueueID LIMIT 1", team("GUID"))
    End Function

    Public Shared Function InsertCallRecord(c As ProcCall) As Integer
        Dim team = TeamByID(c, Str(c, "@TeamID"))
        If team Is Nothing Then Return 1
        Dim g = Guid.NewGuid(), id = NextCallID(c), now = NowT()
        Dim args As New List(Of Object) From {g, id, now, Num(c, "@CallType"), Num(c, "@Priority"), now, Num(c, "@LineNumber"),
            F(team, "DefaultTransferType"), team("GUID"), QueueFor(c, team), F(team, "DefaultCallRecMode")}
        args.AddRange(TagParams.Select(Function(p) Str(c, p)))
        c.Exec("INSERT INTO CallQueue (GUID, CallID, Status, StatusStartTime, PriorStatus, CallType, Priority, StartTime, LineNumber, " &
               "TransferType, TeamGUID, QueueGUID, CallRecMode, " & TagCols & ") VALUES (?1, ?2, -1, ?3, 0, ?4, ?5, ?6, ?7, ?8, ?9, ?10, ?11, " &
               Marks(15, 12) & ")", args.ToArray())
        c.Params("@OutCallID") = id
        c.Params("@OutCallGUID") = g
        Return 0
    End Function

    Public Shared Function UpdateCallRecord(c As ProcCall) As Integer
        Dim cq = CallByGuid(c, Gd(c, "@CallGuid")), team = TeamByID(c, Str(c, "@TeamID"))
        If cq Is Nothing OrElse team Is Nothing Then Return 1
        Dim args As New List(Of Object) From {cq("GUID"), Num(c, "@CallType"), Num(c, "@Priority"), team("GUID"), QueueFor(c, team)}
        args.AddRange(TagParams.Select(Function(p) Str(c, p)))
        Dim sets = String.Join(", ", TagCols.Split(","c).Select(Function(col, i) col.Trim() & " = ?" & (i + 6)))
        c.Exec("UPDATE CallQueue SET CallType = ?2, Priority = ?3, TeamGUID = ?4, QueueGUID = ?5, " & sets & " WHERE GUID = ?1", args.ToArray())
        Return 0
    End Function

    Public Shared Function UpdateCallStatus(c As ProcCall) As Integer
        Dim cq = CallByGuid(c, Gd(c, "@CallGuid"))
        If cq Is Nothing Then Return 1
        SetCallStatus(c, cq("GUID"), Num(c, "@NewCallStatus"))
        Return 0
    End Function

    ' -- queueing and the hold loop's poll --
    Public Shared Function ScriptQueueCall(c As ProcCall) As Integer
        Dim cq = CallByGuid(c, Gd(c, "@CallGuid"))
        If cq Is Nothing Then Return 1
        ' A call the script has back (new, timed out, no agents) waits again; one an agent already has
        ' (held, taken, sent to route or message) stays as it is.
        Dim st = CInt(cq("Status"))
        If st = CallNone OrElse st = CallTimeout OrElse st = CallNoAgents Then
            c.Exec("UPDATE CallQueue SET PriorStatus = 0, Status = 0, StatusStartTime = ?2, AgentGUID = NULL, TransferExtension = NULL " &
                   "WHERE GUID = ?1", cq("GUID"), NowT())
        End If
        c.Exec("UPDATE CallQueue SET QueuedTime = IFNULL(QueuedTime, ?2) WHERE GUID = ?1", cq("GUID"), NowT())
        Return 0
    End Function

    ' A waiting call whose team has no agent signed in any more reads NoAgents; an ended call too.
    Public Shared Function GetQueuedCallStatus(c As ProcCall) As Integer
        Dim cq = CallByGuid(c, Gd(c, "@CallGuid"))
        If cq Is Nothing Then
            c.Params("@OutStatus") = CallNoAgents
            c.Params("@OutPriorStatus") = CallNoAgents
            Return 1
        End If
        Dim st = CInt(cq("Status"))
        If st = CallWaiting AndAlso CInt(c.Scalar("SELECT COUNT(DISTINCT a.GUID) FROM Agents a JOIN Memberships m ON m.AgentGUID = a.GUID " &
                                                  "WHERE m.TeamGUID = ?1 AND m.ReceiveCalls <> 0 AND a.Status > 0", cq("TeamGUID"))) = 0 Then st = CallNoAgents
        c.Params("@OutStatus") = st
        c.Params("@OutPriorStatus") = CInt(cq("PriorStatus"))
        Return 0
    End Function

    ' Transfer type, extension (agent's phone, redirect destination or mailbox), agent and recording mode.
    Public Shared Function GetCallActionDetails(c As ProcCall) As Integer
        Dim t = c.Query("SELECT q.TransferType, q.TransferExtension, a.AgentID, q.CallRecMode AS CallRecordingMode, m.CallRecMode AS AgentMode " &
                        "FROM CallQueue q LEFT JOIN Agents a ON a.GUID = q.AgentGUID " &
                        "LEFT JOIN Memberships m ON m.AgentGUID = q.AgentGUID AND m.TeamGUID = q.TeamGUID WHERE q.GUID = ?1", Gd(c, "@CallGuid"))
        ' The agent's membership mode, when set, before the team's default that the call carries.
        IntColumn(t, "CallRecordingMode", Function(r) If(CInt(If(F(r, "AgentMode"), 0)) > 0, r("AgentMode"), F(r, "CallRecordingMode")))
        t.Columns.Remove("AgentMode")
        c.Results.Add(t)
        Return 0
    End Function

    ' The script's hold loop gives the call back to the script (to prompt the caller, then queue it again).
    ' Accepted (0) while the call waits, keeping its place, or is held (a held call is not signalled again);
    ' refused (1) when an agent has it by now, which the next poll shows.
    Public Shared Function ScriptSignalTimeout(c As ProcCall) As Integer
        Dim cq = CallByGuid(c, Gd(c, "@CallGuid"))
        If cq Is Nothing Then Return 1
        Select Case CInt(cq("Status"))
            Case CallWaiting
            Case CallOnHold
                c.Exec("UPDATE CallQueue SET PriorStatus = ?2 WHERE GUID = ?1", cq("GUID"), CallOnHold)
            Case Else
                Return 1
        End Select
        Return 0
    End Function

    ' -- after the agent or the destination is known --
    Public Shared Function ScriptTransferComplete(c As ProcCall) As Integer
        Dim cq = CallByGuid(c, Gd(c, "@CallGuid"))
        If cq Is Nothing OrElse CInt(cq("Status")) <> CallAgentReady Then Return 1
        SetCallStatus(c, cq("GUID"), CallConnected)
        c.Exec("UPDATE CallQueue SET ConnectTime = ?2 WHERE GUID = ?1", cq("GUID"), NowT())
        If F(cq, "AgentGUID") IsNot Nothing Then SetAgentStatus(c, cq("AgentGUID"), AgentConnected, Nothing, cq("GUID"))
        Return 0
    End Function

    ' The transfer failed: the call waits again; the agent becomes TransferAborted with @ForceAgent.
    Public Shared Function ScriptTransferAbort(c As ProcCall) As Integer
        Dim cq = CallByGuid(c, Gd(c, "@CallGuid"))
        If cq Is Nothing OrElse CInt(cq("Status")) <> CallAgentReady Then Return 1
        Dim agent = AgentByGuid(c, F(cq, "AgentGUID"))
        SetCallStatus(c, cq("GUID"), CallWaiting)
        c.Exec("UPDATE CallQueue SET AgentGUID = NULL, TransferExtension = NULL WHERE GUID = ?1", cq("GUID"))
        If agent IsNot Nothing Then
            SetAgentStatus(c, agent("GUID"), If(Num(c, "@ForceAgent") <> 0, AgentTransferAborted, SigninStatusOf(agent)), Nothing, Nothing)
        End If
        Return 0
    End Function

    Private Shared Function BackToQueue(c As ProcCall, fromStatus As Integer) As Integer
        Dim cq = CallByGuid(c, Gd(c, "@CallGuid"))
        If cq Is Nothing OrElse CInt(cq("Status")) <> fromStatus Then Return 1
        SetCallStatus(c, cq("GUID"), CallWaiting)
        c.Exec("UPDATE CallQueue SET AgentGUID = NULL, TransferExtension = NULL WHERE GUID = ?1", cq("GUID"))
        Return 0
    End Function

    Public Shared Function ScriptMessageAbort(c As ProcCall) As Integer
        Return BackToQueue(c, CallMessage)
    End Function

    Public Shared Function ScriptRedirectAbort(c As ProcCall) As Integer
        Return BackToQueue(c, CallRoute)
    End Function

    ' The script is done with the call: it ends now unless an agent is connected to it or wrapping it
    ' up (then the agent ends it); the end status is kept for the CallLog row.
    Public Shared Function ScriptDisconnect(c As ProcCall) As Integer
        Dim cq = CallByGuid(c, Gd(c, "@CallGuid"))
        If cq Is Nothing Then Return 1
        c.Exec("UPDATE CallQueue SET EndStatus = ?2, CustomStatus = ?3 WHERE GUID = ?1", cq("GUID"), Num(c, "@EndStatus"), Num(c, "@CustomStatus", -1))
        Dim st = CInt(cq("Status"))
        If (st = CallConnected OrElse st = CallWrapUp) AndAlso F(cq, "AgentGUID") IsNot Nothing Then Return 0
        EndCall(c, cq, Num(c, "@EndStatus"))
        Return 0
    End Function

    ' The caller hung up: a connected call goes on as if the agent had hung up, any other call ends.
    Public Shared Function ScriptHangup(c As ProcCall) As Integer
        Dim cq = CallByGuid(c, Gd(c, "@CallGuid"))
        If cq Is Nothing Then Return 1
        If CInt(cq("Status")) = CallWrapUp Then Return 0
        If CInt(cq("Status")) = CallConnected Then
            c.Params("@CallID") = cq("CallID")
            Return AgentHangup(c)
        End If
        EndCall(c, cq, EndDisconnected)
        Return 0
    End Function

    ' -- moving the call to another team: the old record ends, a new one (returned) carries on --
    Private Shared Function MoveCall(c As ProcCall, team As DataRow, priority As Object, endStatus As Integer) As Integer
        Dim cq = CallByGuid(c, Gd(c, "@CallGuid"))
        c.Params("@OutNewCallID") = F(cq, "CallID")
        c.Params("@OutNewCallGuid") = F(cq, "GUID")
        If cq Is Nothing OrElse team Is Nothing Then Return 1
        Dim waiting = CInt(cq("Status")) = CallWaiting AndAlso CInt(cq("CallType")) = TypeCallback
        Dim moved = CopyCall(c, cq, team("GUID"), If(waiting, CallWaiting, CallNone), CInt(cq("CallType")),
                             CInt(If(priority, cq("Priority"))), CDate(If(waiting, cq("StartTime"), NowT())))
        EndCall(c, cq, endStatus)
        c.Params("@OutNewCallID") = moved("CallID")
        c.Params("@OutNewCallGuid") = moved("GUID")
        Return If(TeamAgents(c, CStr(team("TeamID")), "a.Status > 0") > 0, 0, 1)
    End Function

    Public Shared Function ScriptOverflow(c As ProcCall) As Integer
        Return MoveCall(c, TeamByID(c, Str(c, "@TeamID")), V(c, "@CallPriority"), EndOverflowed)
    End Function

    Public Shared Function ScriptRedirectToTeam(c As ProcCall) As Integer
        Return MoveCall(c, Row(c, "SELECT * FROM Teams WHERE GUID = ?1", Gd(c, "@TeamGuid")), Nothing, EndRedirected)
    End Function

    ' A callback call for the same team waits in the queue from @CallbackDateTime (or now).
    Public Shared Function ScriptRequestCallback(c As ProcCall) As Integer
        Dim cq = CallByGuid(c, Gd(c, "@CallGuid"))
        If cq Is Nothing Then Return 1
        Dim cb = CopyCall(c, cq, cq("TeamGUID"), CallWaiting, TypeCallback, CInt(cq("Priority")), CDate(If(V(c, "@CallbackDateTime"), NowT())))
        c.Params("@OutCallbackID") = cb("CallID")
        c.Params("@OutCallbackGUID") = cb("GUID")
        Return 0
    End Function

    ' -- queue event log --
    Public Shared Function LogQueueEvent(c As ProcCall) As Integer
        Dim g = Guid.NewGuid()
        c.Params("@OutRowGuid") = g
        If Setting(c, "QueueLogEnabled") <> 1 Then Return 0
        Dim n = c.Exec("INSERT INTO QueueEventLog (GUID, EventDateTime, CallStartTime, CallGuid, QueueGuid, QueueID, QueueName, TeamGuid, TeamID, " &
                       "TeamName, ActionType, InputType, CallStatus, CallEndStatus, CallID, AgentGuid, AgentID, AgentName, ActionData, ActionItemGuid) " &
                       "SELECT ?1, ?2, q.StartTime, q.GUID, q.QueueGUID, u.QueueID, u.QueueName, q.TeamGUID, t.TeamID, t.TeamName, ?3, ?4, ?5, ?6, " &
                       "q.CallID, q.AgentGUID, a.AgentID, a.AgentName, ?7, ?8 FROM CallQueue q LEFT JOIN Teams t ON t.GUID = q.TeamGUID " &
                       "LEFT JOIN Queues u ON u.GUID = q.QueueGUID LEFT JOIN Agents a ON a.GUID = q.AgentGUID WHERE q.GUID = ?9",
                       g, NowT(), Num(c, "@ActionType"), Num(c, "@InputType"), Num(c, "@CallStatus"), Num(c, "@CallEndStatus"),
                       Str(c, "@ActionData"), Gd(c, "@ActionItemGuid"), Gd(c, "@CallGuid"))
        If n = 0 Then
            ' The call has ended already: its CallLog row tells the rest.
            n = c.Exec("INSERT INTO QueueEventLog (GUID, EventDateTime, CallStartTime, CallGuid, QueueGuid, QueueID, QueueName, TeamGuid, " &
                       "TeamID, TeamName, ActionType, InputType, CallStatus, CallEndStatus, CallID, AgentGuid, AgentID, AgentName, ActionData, " &
                       "ActionItemGuid) SELECT ?1, ?2, StartTime, CallGuid, QueueGuid, QueueID, QueueName, TeamGuid, TeamID, TeamName, ?3, ?4, " &
                       "?5, ?6, CallID, AgentGuid, AgentID, AgentName, ?7, ?8 FROM CallLog WHERE CallGuid = ?9",
                       g, NowT(), Num(c, "@ActionType"), Num(c, "@InputType"), Num(c, "@CallStatus"), Num(c, "@CallEndStatus"),
                       Str(c, "@ActionData"), Gd(c, "@ActionItemGuid"), Gd(c, "@CallGuid"))
        End If
        Return If(n > 0, 0, 1)
    End Function

    Public Shared Function UpdateQueueEvent(c As ProcCall) As Integer
        Return If(c.Exec("UPDATE QueueEventLog SET ActionData = ?3 WHERE GUID = ?2 AND CallGuid = ?1", Gd(c, "@CallGuid"), Gd(c, "@RowGuid"),
                         Str(c, "@ActionData")) > 0, 0, 1)
    End Function
End Class
