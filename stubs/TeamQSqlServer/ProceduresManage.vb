' Stand-in of the TeamQ SQL Server for this machine: the management procedures of the desktop's Manage
' windows - agents, teams, memberships, database users (the Logins the server checks) and the logs.
Partial Public Class Procedures

    ' -- agents --
    Public Shared Function CreateAgent(c As ProcCall) As Integer
        If AgentByID(c, Str(c, "@AgentID")) IsNot Nothing Then Throw c.Fail(50000, "Agent " & Str(c, "@AgentID") & " already exists.")
        c.Exec("INSERT INTO Agents (GUID, AgentID, AgentName, AgentPhone, TransferType, DialTransferType, Status, StatusStartTime) " &
               "VALUES (?1, ?2, ?3, ?4, ?5, ?6, 0, ?7)", If(Gd(c, "@AgentGuid"), Guid.NewGuid()), Str(c, "@AgentID"), Str(c, "@AgentName"),
               Str(c, "@AgentPhone"), Num(c, "@TransferType"), Num(c, "@DialTransferType", 2), NowT())
        Return 0
    End Function

    Public Shared Function UpdateAgent(c As ProcCall) As Integer
        Return If(c.Exec("UPDATE Agents SET AgentID = ?2, AgentName = ?3, AgentPhone = ?4, TransferType = ?5, DialTransferType = ?6 WHERE GUID = ?1",
                         Gd(c, "@AgentGuid"), Str(c, "@AgentID"), Str(c, "@AgentName"), Str(c, "@AgentPhone"), Num(c, "@TransferType"),
                         Num(c, "@DialTransferType", 2)) > 0, 0, 1)
    End Function

    Public Shared Function DeleteAgent(c As ProcCall) As Integer
        Dim g = Gd(c, "@AgentGuid")
        ReleaseAgentCalls(c, g)
        c.Exec("DELETE FROM Memberships WHERE AgentGUID = ?1", g)
        Return If(c.Exec("DELETE FROM Agents WHERE GUID = ?1", g) > 0, 0, 1)
    End Function

    ' -- teams --
    Private Shared Function TeamArgs(c As ProcCall, g As Object) As Object()
        Return {g, Str(c, "@TeamID"), Str(c, "@TeamName"), Str(c, "@TeamMailbox"), Num(c, "@DefaultTransferType"), Num(c, "@AllowIdle"),
                Num(c, "@AllowWrapup"), Num(c, "@NotifyThreshold"), Num(c, "@AllowMessage"), Num(c, "@AllowHold"), Num(c, "@AllowRedirect"),
                Num(c, "@ForcedThreshold"), Num(c, "@WrapupThreshold"), Num(c, "@BlendCallbacks"), Num(c, "@DefaultCallbackDelay"),
                Num(c, "@DefaultCallRecMode", 1)}
    End Function

    Public Shared Function CreateTeam(c As ProcCall) As Integer
        If TeamByID(c, Str(c, "@TeamID")) IsNot Nothing Then Throw c.Fail(50000, "Team " & Str(c, "@TeamID") & " already exists.")
        c.Exec("INSERT INTO Teams (GUID, TeamID, TeamName, TeamMailbox, DefaultTransferType, AllowIdle, AllowWrapup, NotifyThreshold, " &
               "AllowMessage, AllowHold, AllowRedirect, ForcedThreshold, WrapupThreshold, BlendCallbacks, DefaultCallbackDelay, DefaultCallRecMode) " &
               "VALUES (" & Marks(16, 1) & ")", TeamArgs(c, If(Gd(c, "@TeamGuid"), Guid.NewGuid())))
        Return 0
    End Function

    Public Shared Function UpdateTeam(c As ProcCall) As Integer
        Return If(c.Exec("UPDATE Teams SET TeamID = ?2, TeamName = ?3, TeamMailbox = ?4, DefaultTransferType = ?5, AllowIdle = ?6, " &
                         "AllowWrapup = ?7, NotifyThreshold = ?8, AllowMessage = ?9, AllowHold = ?10, AllowRedirect = ?11, ForcedThreshold = ?12, " &
                         "WrapupThreshold = ?13, BlendCallbacks = ?14, DefaultCallbackDelay = ?15, DefaultCallRecMode = ?16 WHERE GUID = ?1",
                         TeamArgs(c, Gd(c, "@TeamGuid"))) > 0, 0, 1)
    End Function

    Public Shared Function DeleteTeam(c As ProcCall) As Integer
        Dim g = Gd(c, "@TeamGuid")
        If CInt(c.Scalar("SELECT COUNT(*) FROM CallQueue WHERE TeamGUID = ?1", g)) > 0 Then Throw c.Fail(50000, "The team has calls in the queue.")
        c.Exec("DELETE FROM Memberships WHERE TeamGUID = ?1", g)
        c.Exec("DELETE FROM TeamBusyCodes WHERE TeamGUID = ?1", g)
        Return If(c.Exec("DELETE FROM Teams WHERE GUID = ?1", g) > 0, 0, 1)
    End Function

    ' -- memberships --
    Private Shared Function MembershipArgs(c As ProcCall, g As Object) As Object()
        Return {g, Gd(c, "@TeamGuid"), Gd(c, "@AgentGuid"), Num(c, "@Supervisor"), Num(c, "@ReceiveCalls"), Num(c, "@AllowBusy"),
                Num(c, "@AllowPending"), Num(c, "@MakeCalls"), Num(c, "@CallRecMode")}
    End Function

    Public Shared Function CreateMembership(c As ProcCall) As Integer
        If CInt(c.Scalar("SELECT COUNT(*) FROM Memberships WHERE TeamGUID = ?1 AND AgentGUID = ?2", Gd(c, "@TeamGuid"), Gd(c, "@AgentGuid"))) > 0 Then
            Throw c.Fail(50000, "The agent is already a member of the team.")
        End If
        c.Exec("INSERT INTO Memberships (GUID, TeamGUID, AgentGUID, Supervisor, ReceiveCalls, AllowBusy, AllowPending, MakeCalls, CallRecMode) " &
               "VALUES (" & Marks(9, 1) & ")", MembershipArgs(c, If(Gd(c, "@MembershipGuid"), Guid.NewGuid())))
        Return 0
    End Function

    Public Shared Function UpdateMembership(c As ProcCall) As Integer
        Return If(c.Exec("UPDATE Memberships SET TeamGUID = IFNULL(?2, TeamGUID), AgentGUID = IFNULL(?3, AgentGUID), Supervisor = ?4, " &
                         "ReceiveCalls = ?5, AllowBusy = ?6, AllowPending = ?7, MakeCalls = ?8, CallRecMode = ?9 WHERE GUID = ?1",
                         MembershipArgs(c, Gd(c, "@MembershipGuid"))) > 0, 0, 1)
    End Function

    Public Shared Function DeleteMembership(c As ProcCall) As Integer
        Return If(c.Exec("DELETE FROM Memberships WHERE GUID = ?1", Gd(c, "@MembershipGuid")) > 0, 0, 1)
    End Function

    ' -- database users: the Logins the server checks at log-on --
    Public Shared Function GetDatabaseUserListing(c As ProcCall) As Integer
        Dim t = c.Query("SELECT LoginName AS name, IsWindows, UserType FROM Logins ORDER BY LoginName")
        IntColumn(t, "is_windows", Function(r) If(CBool(If(F(r, "IsWindows"), False)), 1, 0))
        IntColumn(t, "is_sysadmin", Function(r) If(CInt(If(F(r, "UserType"), 0)) = 2, 1, 0))
        IntColumn(t, "is_agent", Function(r) 1)
        IntColumn(t, "is_supervisor", Function(r) If(CInt(If(F(r, "UserType"), 0)) >= 1, 1, 0))
        t.Columns.Remove("IsWindows")
        t.Columns.Remove("UserType")
        c.Results.Add(t)
        Return 0
    End Function

    Public Shared Function DatabaseLoginExists(c As ProcCall) As Integer
        c.Params("@OutLoginExists") = If(LoginType(c, If(Str(c, "@LoginName"), "")) >= 0 AndAlso Str(c, "@LoginName") <> "", 1, 0)
        Return 0
    End Function

    Public Shared Function IsSQLLogin(c As ProcCall) As Integer
        Dim login = If(String.IsNullOrEmpty(Str(c, "@Login")), c.Login, Str(c, "@Login"))
        c.Params("@OutIsSQLLogin") = CInt(c.Scalar("SELECT COUNT(*) FROM Logins WHERE LoginName = ?1 AND IsWindows = 0", login))
        Return 0
    End Function

    ' An existing login keeps its password unless a new one is given and takes the new type.
    Public Shared Function CreateDatabaseUser(c As ProcCall) As Integer
        Dim name = Str(c, "@UserName")
        If String.IsNullOrWhiteSpace(name) Then Return 1
        If LoginType(c, name) >= 0 Then Return UpdateDatabaseUser(c)
        c.Exec("INSERT INTO Logins (LoginName, Password, UserType, IsWindows) VALUES (?1, ?2, ?3, ?4)",
               name, If(Str(c, "@Password"), ""), Num(c, "@UserType"), Num(c, "@IsDomainAccount") <> 0)
        Return 0
    End Function

    Public Shared Function UpdateDatabaseUser(c As ProcCall) As Integer
        Return If(c.Exec("UPDATE Logins SET UserType = ?2, Password = CASE WHEN IFNULL(?3, '') = '' THEN Password ELSE ?3 END WHERE LoginName = ?1",
                         Str(c, "@UserName"), Num(c, "@UserType"), Str(c, "@Password")) > 0, 0, 1)
    End Function

    Public Shared Function DeleteDatabaseUser(c As ProcCall) As Integer
        Return If(c.Exec("DELETE FROM Logins WHERE LoginName = ?1", Str(c, "@UserName")) > 0, 0, 1)
    End Function

    ' -- logs --
    ' The Manage Logs window: CallLog rows started in the date range (whole days), all for an administrator
    ' (NULL @SupervisorGuid), else those of the teams the supervisor leads. @TeamList, when given, is a
    ' list of team GUIDs.
    Public Shared Function GetCallLogRecords(c As ProcCall) As Integer
        Dim fromDay = CDate(If(V(c, "@FromDateTime"), DateTime.MinValue)).Date
        Dim toDay = If(V(c, "@ToDateTime") Is Nothing, DateTime.MaxValue, CDate(V(c, "@ToDateTime")).Date.AddDays(1))
        Dim teams = ListItems(Str(c, "@TeamList"))
        Dim sql = "SELECT * FROM CallLog WHERE StartTime >= ?1 AND StartTime < ?2 AND (?3 IS NULL OR TeamGuid IN " &
                  "(SELECT TeamGUID FROM Memberships WHERE Supervisor = 1 AND AgentGUID = ?3))"
        If teams.Count > 0 Then sql &= " AND TeamGuid IN (" & Marks(teams.Count, 4) & ")"
        Dim args As New List(Of Object) From {fromDay, toDay, Gd(c, "@SupervisorGuid")}
        args.AddRange(teams)
        c.Results.Add(c.Query(sql & " ORDER BY StartTime", args.ToArray()))
        Return 0
    End Function

    ' Deletes the rows dated on or before @DeleteFromDate.
    Private Shared Function DeleteLog(c As ProcCall, table As String, timeCol As String) As Integer
        If V(c, "@DeleteFromDate") Is Nothing Then Return 1
        c.Params("@OutRecordsDeleted") = c.Exec("DELETE FROM " & table & " WHERE " & timeCol & " < ?1", CDate(V(c, "@DeleteFromDate")).Date.AddDays(1))
        Return 0
    End Function

    Public Shared Function DeleteCallLogRecords(c As ProcCall) As Integer
        Return DeleteLog(c, "CallLog", "StartTime")
    End Function

    Public Shared Function DeleteAgentLogRecords(c As ProcCall) As Integer
        Return DeleteLog(c, "AgentLog", "StatusStartTime")
    End Function

    Public Shared Function DeleteQueueLogRecords(c As ProcCall) As Integer
        Return DeleteLog(c, "QueueEventLog", "EventDateTime")
    End Function
End Class
