' Stand-in of the TeamQ SQL Server for this machine: the stored procedures of the desktop's session and
' call handling (library TeamQDesktopData), and the settings and identity procedures the parts share.
Partial Public Class Procedures

    ' -- session --
    Public Shared Function AgentSignIn(c As ProcCall) As Integer
        Dim agent = AgentByID(c, Str(c, "@AgentID"))
        If agent IsNot Nothing Then
            c.Exec("UPDATE Agents SET AgentPhone = CASE WHEN IFNULL(?2, '') = '' THEN AgentPhone ELSE ?2 END, TransferType = ?3 WHERE GUID = ?1",
                   agent("GUID"), Str(c, "@AgentPhone"), Num(c, "@TransferType"))
            If CInt(agent("Status")) <= AgentSignedOut Then SetAgentStatus(c, agent("GUID"), AgentWaiting, Nothing, Nothing)
        End If
        c.Results.Add(c.Query("SELECT GUID AS AgentGUID, AgentID, AgentName, Status, StatusStartTime, DialTransferType " &
                              "FROM Agents WHERE AgentID = ?1", Str(c, "@AgentID")))
        Return 0
    End Function

    Public Shared Function AgentSetInfo(c As ProcCall) As Integer
        Return If(c.Exec("UPDATE Agents SET ClientVersion = ?2 WHERE GUID = ?1", Gd(c, "@AgentGUID"), Str(c, "@Version")) > 0, 0, 1)
    End Function

    Public Shared Function AgentUpdateStatus(c As ProcCall) As Integer
        Dim agent = AgentByGuid(c, Gd(c, "@AgentGUID"))
        If agent Is Nothing Then Return 1
        Dim status = Num(c, "@Status")
        ' Signing out gives back taken and held calls; leaving Taking otherwise (e.g. the forced-answer
        ' timer) gives back the taken call.
        If status = AgentSignedOut OrElse (CInt(agent("Status")) = AgentTaking AndAlso Not OnCall(status)) Then
            ReleaseAgentCalls(c, agent("GUID"), status = AgentSignedOut)
        End If
        SetAgentStatus(c, agent("GUID"), status, Gd(c, "@BusyCodeGUID"), If(OnCall(status), F(agent, "ConnectedCallGUID"), Nothing))
        Return 0
    End Function

    ' The old session of the agent is gone: calls it had reserved go back to the queue.
    Public Shared Function AgentReconnected(c As ProcCall) As Integer
        ReleaseAgentCalls(c, Gd(c, "@AgentGUID"))
        Return 0
    End Function

    Public Shared Function ForceAgentSignout(c As ProcCall) As Integer
        Dim target = AgentByID(c, Str(c, "@TargetAgentID"))
        If target Is Nothing Then Return 1
        If LoginType(c, "") <> 2 AndAlso IsSupervisorForAgent(c) <> 0 Then Return 1
        ReleaseAgentCalls(c, target("GUID"))
        SetAgentStatus(c, target("GUID"), AgentSignedOut, Nothing, Nothing)
        Return 0
    End Function

    ' -- calls --
    Public Shared Function AgentTakeCall(c As ProcCall) As Integer
        Dim cq = CallByID(c, Num(c, "@CallID")), agent = AgentByGuid(c, Gd(c, "@AgentGUID"))
        If cq Is Nothing OrElse agent Is Nothing OrElse CInt(agent("Status")) <= AgentSignedOut Then Return 1
        ' An agent takes one call at a time (from wrap-up he may take the next).
        If OnCall(CInt(agent("Status"))) AndAlso CInt(agent("Status")) <> AgentWrapUp Then Return 1
        Dim st = CInt(cq("Status")), holder = F(cq, "AgentGUID")
        If Not (st = CallWaiting OrElse (st = CallOnHold AndAlso (holder Is Nothing OrElse holder.Equals(agent("GUID"))))) Then Return 1
        ' An incoming call is being taken (the script transfers it); a callback the agent makes himself.
        Dim callback = CInt(If(F(cq, "CallType"), 0)) = TypeCallback
        Dim xfer = If(callback, F(agent, "DialTransferType"), F(agent, "TransferType"))
        SetCallStatus(c, cq("GUID"), CallAgentReady)
        c.Exec("UPDATE CallQueue SET AgentGUID = ?2, TransferExtension = ?3, TransferType = IFNULL(?4, TransferType), " &
               "HandledTime = IFNULL(HandledTime, ?5) WHERE GUID = ?1", cq("GUID"), agent("GUID"), F(agent, "AgentPhone"), xfer, NowT())
        SetAgentStatus(c, agent("GUID"), If(callback, AgentMaking, AgentTaking), Nothing, cq("GUID"))
        Return 0
    End Function

    ' The agent ends his call: it goes to wrap-up when his team allows it, else it ends now.
    Public Shared Function AgentHangup(c As ProcCall) As Integer
        Dim cq = CallByID(c, Num(c, "@CallID"))
        If cq Is Nothing Then Return 1
        Dim wrapup = CInt(If(c.Scalar("SELECT AllowWrapup FROM Teams WHERE GUID = ?1", F(cq, "TeamGUID")), 0))
        If CInt(cq("Status")) = CallConnected AndAlso F(cq, "AgentGUID") IsNot Nothing AndAlso wrapup <> 0 Then
            SetCallStatus(c, cq("GUID"), CallWrapUp)
            c.Exec("UPDATE CallQueue SET HangupTime = ?2 WHERE GUID = ?1", cq("GUID"), NowT())
            SetAgentStatus(c, cq("AgentGUID"), AgentWrapUp, Nothing, cq("GUID"))
        Else
            If CInt(cq("Status")) = CallConnected Then c.Exec("UPDATE CallQueue SET HangupTime = ?2 WHERE GUID = ?1", cq("GUID"), NowT())
            EndCall(c, cq, Nothing)
        End If
        Return 0
    End Function

    ' Hold keeps a queued (or just taken) call in the queue, reserved for the agent.
    Public Shared Function AgentHoldCall(c As ProcCall) As Integer
        Dim cq = CallByID(c, Num(c, "@CallID")), agent = AgentByGuid(c, Gd(c, "@AgentGUID"))
        If cq Is Nothing OrElse agent Is Nothing Then Return 1
        Dim st = CInt(cq("Status"))
        If Not (st = CallWaiting OrElse (st = CallAgentReady AndAlso agent("GUID").Equals(F(cq, "AgentGUID")))) Then Return 1
        SetCallStatus(c, cq("GUID"), CallOnHold)
        c.Exec("UPDATE CallQueue SET AgentGUID = ?2, TransferExtension = NULL WHERE GUID = ?1", cq("GUID"), agent("GUID"))
        If cq("GUID").Equals(F(agent, "ConnectedCallGUID")) Then SetAgentStatus(c, agent("GUID"), SigninStatusOf(agent), Nothing, Nothing)
        Return 0
    End Function

    Public Shared Function AgentReleaseHold(c As ProcCall) As Integer
        Dim cq = CallByID(c, Num(c, "@CallID"))
        If cq Is Nothing OrElse CInt(cq("Status")) <> CallOnHold Then Return 1
        SetCallStatus(c, cq("GUID"), CallWaiting)
        c.Exec("UPDATE CallQueue SET AgentGUID = NULL WHERE GUID = ?1", cq("GUID"))
        Return 0
    End Function

    ' Redirect and message hand a queued call back to the script with a destination (Route / Message).
    Private Shared Function HandToScript(c As ProcCall, status As Integer, destination As String) As Integer
        Dim cq = CallByID(c, Num(c, "@CallID")), agent = AgentByGuid(c, Gd(c, "@AgentGUID"))
        If cq Is Nothing OrElse agent Is Nothing OrElse String.IsNullOrEmpty(destination) Then Return 1
        Dim st = CInt(cq("Status"))
        If st <> CallWaiting AndAlso st <> CallOnHold AndAlso st <> CallAgentReady Then Return 1
        SetCallStatus(c, cq("GUID"), status)
        c.Exec("UPDATE CallQueue SET AgentGUID = ?2, TransferExtension = ?3 WHERE GUID = ?1", cq("GUID"), agent("GUID"), destination)
        If cq("GUID").Equals(F(agent, "ConnectedCallGUID")) Then SetAgentStatus(c, agent("GUID"), SigninStatusOf(agent), Nothing, Nothing)
        Return 0
    End Function

    Public Shared Function AgentRedirectCall(c As ProcCall) As Integer
        Return HandToScript(c, CallRoute, Str(c, "@Destination"))
    End Function

    Public Shared Function AgentRequestMessage(c As ProcCall) As Integer
        Return HandToScript(c, CallMessage, Str(c, "@MailboxID"))
    End Function

    Public Shared Function AdminTerminateCall(c As ProcCall) As Integer
        Dim cq = CallByID(c, Num(c, "@CallID"))
        If cq Is Nothing Then Return 1
        EndCall(c, cq, EndTerminated)
        Return 0
    End Function

    ' -- callbacks (a Callback call the agent has taken) --
    Public Shared Function AgentCallbackConnect(c As ProcCall) As Integer
        Dim cq = CallByGuid(c, Gd(c, "@CallGuid")), agent = AgentByGuid(c, Gd(c, "@AgentGuid"))
        If cq Is Nothing OrElse agent Is Nothing Then Return 1
        Dim number = Str(c, "@CallbackNumber")
        SetCallStatus(c, cq("GUID"), CallConnected)
        c.Exec("UPDATE CallQueue SET AgentGUID = ?2, HandledTime = IFNULL(HandledTime, ?3), ConnectTime = ?3, " &
               "TransferExtension = CASE WHEN ?4 = '' THEN TransferExtension ELSE ?4 END WHERE GUID = ?1",
               cq("GUID"), agent("GUID"), NowT(), If(number, ""))
        SetAgentStatus(c, agent("GUID"), AgentConnected, Nothing, cq("GUID"))
        Return 0
    End Function

    ' The callback's party was not reached: the callback ends, or with @Reschedule waits in the queue again.
    Public Shared Function AgentCallbackDisconnect(c As ProcCall) As Integer
        Dim cq = CallByGuid(c, Gd(c, "@CallGuid")), agent = AgentByGuid(c, Gd(c, "@AgentGuid"))
        If cq Is Nothing Then Return 1
        If Num(c, "@Reschedule") <> 0 Then
            SetCallStatus(c, cq("GUID"), CallWaiting)
            c.Exec("UPDATE CallQueue SET AgentGUID = NULL, StartTime = IFNULL(?2, ?3), QueuedTime = ?3 WHERE GUID = ?1",
                   cq("GUID"), V(c, "@RescheduleDateTime"), NowT())
            If agent IsNot Nothing Then SetAgentStatus(c, agent("GUID"), SigninStatusOf(agent), Nothing, Nothing)
        Else
            EndCall(c, cq, EndDisconnected)
        End If
        Return 0
    End Function

    Public Shared Function AgentCallbackAbort(c As ProcCall) As Integer
        Dim cq = CallByGuid(c, Gd(c, "@CallGuid")), agent = AgentByGuid(c, Gd(c, "@AgentGuid"))
        If cq Is Nothing Then Return 1
        SetCallStatus(c, cq("GUID"), CallWaiting)
        c.Exec("UPDATE CallQueue SET AgentGUID = NULL WHERE GUID = ?1", cq("GUID"))
        If agent IsNot Nothing Then SetAgentStatus(c, agent("GUID"), SigninStatusOf(agent), Nothing, Nothing)
        Return 0
    End Function

    ' -- call data --
    Public Shared Function UpdateCallbackNumber(c As ProcCall) As Integer
        Return If(c.Exec("UPDATE CallQueue SET CallbackNumberTag = ?2 WHERE GUID = ?1", Gd(c, "@CallGuid"), GridXml(Str(c, "@NewCallbackNumber"))) > 0, 0, 1)
    End Function

    Public Shared Function UpdateCallNotes(c As ProcCall) As Integer
        Dim g = Gd(c, "@CallGuid"), notes = Str(c, "@CallNotes")
        Dim n = c.Exec("UPDATE CallQueue SET CallNotes = ?2 WHERE GUID = ?1", g, notes)
        n += c.Exec("UPDATE CallLog SET CallNotes = ?2 WHERE CallGuid = ?1", g, notes)
        Return If(n > 0, 0, 1)
    End Function

    ' Appends one CallNote to the call's CallNotes XML (the callers double the quotes of the texts).
    Public Shared Function AddCallNote(c As ProcCall) As Integer
        Dim g = Gd(c, "@CallGuid")
        Dim old = If(c.Scalar("SELECT CallNotes FROM CallQueue WHERE GUID = ?1", g), c.Scalar("SELECT CallNotes FROM CallLog WHERE CallGuid = ?1", g))
        Dim root = If(old Is Nothing OrElse old.ToString().Trim() = "", New XElement("CallNotes"), XElement.Parse(old.ToString()))
        Dim note As New XElement("CallNote", "")
        note.SetAttributeValue("Guid", If(Gd(c, "@NoteGuid"), Guid.NewGuid()).ToString())
        If Gd(c, "@OwnerGuid") IsNot Nothing Then note.SetAttributeValue("Owner", Gd(c, "@OwnerGuid").ToString())
        note.Add(New XElement("OwnerName", If(Str(c, "@OwnerName"), "").Replace("''", "'")))
        note.Add(New XElement("Created", CDate(If(V(c, "@Created"), DateTime.UtcNow)).ToString("u")))
        note.Add(New XElement("NoteText", If(Str(c, "@NoteText"), "").Replace("''", "'")))
        root.Add(note)
        Dim xml = root.ToString(SaveOptions.DisableFormatting)
        Dim n = c.Exec("UPDATE CallQueue SET CallNotes = ?2 WHERE GUID = ?1", g, xml)
        n += c.Exec("UPDATE CallLog SET CallNotes = ?2 WHERE CallGuid = ?1", g, xml)
        Return If(n > 0, 0, 1)
    End Function

    ' -- grids --
    ' The desktop's call grid: the calls of the listed teams ("" = all) with their team, queue and agent.
    Public Shared Function GetCallQueueData(c As ProcCall) As Integer
        Dim teams = ListItems(Str(c, "@TeamGuidList"))
        Dim sql = "SELECT q.CallID, q.GUID, q.Status, q.PriorStatus, q.StartTime, q.StatusStartTime, q.StartTime AS Duration, q.CallType, " &
            "q.Priority, a.AgentID, a.AgentName, q.AgentGUID, t.TeamID, t.TeamName, t.TeamMailbox, q.TeamGUID, u.QueueID, u.QueueName, " &
            "q.QueueGUID, t.NotifyThreshold, t.ForcedThreshold, t.WrapupThreshold, t.AllowMessage, t.AllowHold, t.AllowRedirect, " &
            "t.DefaultCallbackDelay, t.AllowIdle, t.BlendCallbacks, q.TransferType, " &
            "q.TransferExtension AS Destination, q.ANITag AS ANI, q.DNISTag AS DNIS, q.CallbackNumberTag AS CallbackNumber, " &
            "q.IdentificationTag AS Identification, q.SelectionTag AS Selection, q.UserF0Tag AS F0, q.UserF1Tag AS F1, " &
            "q.UserF2Tag AS F2, q.UserF3Tag AS F3, q.UserF4Tag AS F4, q.UserF5Tag AS F5, q.UserF6Tag AS F6, q.UserF7Tag AS F7, " &
            "q.UserF8Tag AS F8, q.UserF9Tag AS F9, q.CustomStatus, q.CallNotes, q.CallRecMode, q.CallRecStatus, " &
            "q.RecSessionStatus, q.RecSaveRecording FROM CallQueue q LEFT JOIN Agents a ON a.GUID = q.AgentGUID " &
            "LEFT JOIN Teams t ON t.GUID = q.TeamGUID LEFT JOIN Queues u ON u.GUID = q.QueueGUID"
        If teams.Count > 0 Then sql &= " WHERE q.TeamGUID IN (" & Marks(teams.Count, 1) & ")"
        Dim t = c.Query(sql & " ORDER BY q.Priority DESC, q.StartTime", teams.ToArray())
        ' An integer, as the grid's filter compares it with 0.
        IntColumn(t, "BlendCallbacks", Function(r) If(IsDBNull(r("BlendCallbacks")), Nothing, If(CBool(r("BlendCallbacks")), 1, 0)))
        c.Results.Add(t)
        Return 0
    End Function

    ' The desktop's agent grid: the listed agents, or (newer form) the agents who share a team with
    ' @AgentGuid or all teams' agents, signed-out ones only with @GetAllAgents.
    Public Shared Function GetAgentData(c As ProcCall) As Integer
        Dim sql = "SELECT a.AgentID, a.AgentName, a.AgentPhone, a.Status, a.StatusStartTime AS Duration, a.StatusStartTime, " &
            "b.Code AS BusyCode, b.Description, a.ConnectedCallID, a.GUID FROM Agents a LEFT JOIN BusyCodes b ON b.GUID = a.BusyCodeGUID"
        Dim me_ = Gd(c, "@AgentGuid")
        If me_ Is Nothing Then
            Dim ids = ListItems(Str(c, "@RelatedAgentsList"))
            If ids.Count > 0 Then sql &= " WHERE a.AgentID IN (" & Marks(ids.Count, 1) & ")"
            c.Results.Add(c.Query(sql & " ORDER BY a.AgentID", ids.ToArray()))
        Else
            sql &= " WHERE (?2 = 1 OR a.GUID = ?1 OR a.GUID IN (SELECT m.AgentGUID FROM Memberships m JOIN Memberships mine " &
                "ON mine.TeamGUID = m.TeamGUID WHERE mine.AgentGUID = ?1)) AND (?3 = 1 OR a.Status > 0 OR a.GUID = ?1) ORDER BY a.AgentID"
            c.Results.Add(c.Query(sql, me_, Num(c, "@GetAllTeams"), Num(c, "@GetAllAgents")))
        End If
        Return 0
    End Function

    ' -- agent and team data --
    Public Shared Function GetAgentGuid(c As ProcCall) As Integer
        Dim agent = AgentByID(c, Str(c, "@AgentID"))
        c.Params("@OutAgentGuid") = If(agent Is Nothing, Guid.Empty, agent("GUID"))
        Return If(agent Is Nothing, 1, 0)
    End Function

    Public Shared Function GetAgentStatus(c As ProcCall) As Integer
        Dim agent = AgentByID(c, Str(c, "@AgentID"))
        c.Params("@OutAgentStatus") = If(agent Is Nothing, AgentSignedOut, CInt(agent("Status")))
        Return If(agent Is Nothing, 1, 0)
    End Function

    Public Shared Function GetAgentSigninStatus(c As ProcCall) As Integer
        Dim agent = AgentByGuid(c, Gd(c, "@AgentGUID"))
        c.Params("@OutSigninStatus") = If(agent Is Nothing OrElse CInt(agent("Status")) <= AgentSignedOut, AgentSignedOut, SigninStatusOf(agent))
        Return If(agent Is Nothing, 1, 0)
    End Function

    Public Shared Function GetAgentMemberships(c As ProcCall) As Integer
        c.Results.Add(c.Query("SELECT t.GUID AS TeamGuid, t.TeamID, m.Supervisor, m.ReceiveCalls, t.TeamName, m.AllowBusy, m.AllowPending, " &
                              "m.MakeCalls FROM Memberships m JOIN Teams t ON t.GUID = m.TeamGUID JOIN Agents a ON a.GUID = m.AgentGUID " &
                              "WHERE a.AgentID = ?1 ORDER BY t.TeamID", Str(c, "@AgentID")))
        Return 0
    End Function

    Public Shared Function GetRelatedAgents(c As ProcCall) As Integer
        c.Results.Add(c.Query("SELECT DISTINCT o.AgentID FROM Agents a JOIN Memberships mine ON mine.AgentGUID = a.GUID " &
                              "JOIN Memberships m ON m.TeamGUID = mine.TeamGUID JOIN Agents o ON o.GUID = m.AgentGUID " &
                              "WHERE a.AgentID = ?1 ORDER BY o.AgentID", Str(c, "@AgentID")))
        Return 0
    End Function

    Public Shared Function GetBusyCodeAssignments(c As ProcCall) As Integer
        c.Results.Add(c.Query("SELECT b.GUID AS BusyCodeGUID, b.Code, b.Description FROM TeamBusyCodes tb JOIN BusyCodes b ON b.GUID = tb.BusyCodeGUID " &
                              "WHERE tb.TeamGUID = ?1 AND tb.Enabled = 1 AND b.Enabled = 1 ORDER BY b.Code", Gd(c, "@TeamGUID")))
        Return 0
    End Function

    Public Shared Function GetTeamListing(c As ProcCall) As Integer
        c.Results.Add(c.Query("SELECT GUID, TeamID, TeamName FROM Teams ORDER BY TeamID"))
        Return 0
    End Function

    ' Same columns as the desktop's team SELECT; the script and the desktop read them by position.
    Public Shared Function GetTeamSettings(c As ProcCall) As Integer
        c.Results.Add(c.Query("SELECT GUID, TeamID, TeamName, TeamMailbox, DefaultTransferType, AllowIdle, AllowWrapup, NotifyThreshold, " &
                              "AllowMessage, AllowHold, AllowRedirect, ForcedThreshold, WrapupThreshold, BlendCallbacks, DefaultCallbackDelay " &
                              "FROM Teams WHERE TeamID = ?1", Str(c, "@TeamID")))
        Return 0
    End Function

    Public Shared Function CountCallsInQueue(c As ProcCall) As Integer
        c.Params("@OutCallsInQueue") = CInt(c.Scalar("SELECT COUNT(*) FROM CallQueue WHERE TeamGUID = ?1", Gd(c, "@TeamGUID")))
        Return 0
    End Function

    ' -- roles: the login's UserType (0 agent, 1 supervisor, 2 administrator) --
    Public Shared Function IsAdministrator(c As ProcCall) As Integer
        c.Params("@OutIsAdministrator") = If(LoginType(c, Str(c, "@Login")) = 2, 1, 0)
        Return 0
    End Function

    Public Shared Function HasSupervisorRole(c As ProcCall) As Integer
        c.Params("@OutHasSupervisorRole") = If(LoginType(c, Str(c, "@Login")) >= 1, 1, 0)
        Return 0
    End Function

    ' Return 0 when the requesting agent supervises a team the target agent belongs to.
    Public Shared Function IsSupervisorForAgent(c As ProcCall) As Integer
        Dim n = CInt(c.Scalar("SELECT COUNT(*) FROM Memberships s JOIN Agents sa ON sa.GUID = s.AgentGUID JOIN Memberships m " &
                              "ON m.TeamGUID = s.TeamGUID JOIN Agents ta ON ta.GUID = m.AgentGUID " &
                              "WHERE s.Supervisor = 1 AND sa.AgentID = ?1 AND ta.AgentID = ?2", Str(c, "@RequestingAgentID"), Str(c, "@TargetAgentID")))
        Return If(n > 0, 0, 1)
    End Function

    Public Shared Function GetCurrentUserName(c As ProcCall) As Integer
        c.Params("@OutUserName") = c.Login
        Return 0
    End Function

    ' -- server --
    Public Shared Function GetServerDateTimeOffset(c As ProcCall) As Integer
        c.Params("@OutDateTimeOffset") = DateTimeOffset.Now
        Return 0
    End Function

    Public Shared Function GetTimeOffset(c As ProcCall) As Integer
        Dim client = V(c, "@ClientDateTime")
        c.Params("@OutOffsetSeconds") = If(client Is Nothing, 0, CInt((NowT() - CDate(client)).TotalSeconds))
        Return 0
    End Function

    ' The version of the server-side assembly the library checks (1.1.0.11 and 1.1.0.15 forms), as the
    ' AssemblyVersion table holds it.
    Public Shared Function GetAssemblyVersion(c As ProcCall) As Integer
        Dim v = Row(c, "SELECT Major, Minor, Build, Revision FROM AssemblyVersion WHERE ID = ?1", 1)
        c.Params("@OutMajor") = v("Major")
        c.Params("@OutMinor") = v("Minor")
        c.Params("@OutBuild") = v("Build")
        c.Params("@OutRevision") = v("Revision")
        Return 0
    End Function

    Public Shared Function GetSystemSettings(c As ProcCall) As Integer
        c.Results.Add(c.Query("SELECT TraceEnabled, AgentLogEnabled, QueueLogEnabled, CallbackMonitorInterval, ClickToCallEnabled, " &
                              "CallJoinEnabled, CallRecordingEnabled, MaxCallRecSegmentLength FROM SystemSettings LIMIT 1"))
        Return 0
    End Function
End Class
