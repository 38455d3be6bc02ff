' Stand-in of the TeamQ SQL Server for this machine: the table-valued functions the reports read
' (FROM GetAgentStatusActivity(@FromDate, @ToDate, @FromId, @ToId, @IsAdmin, @SupervisorGuid) and the
' three others), computed from AgentLog. @FromDate is the first day, @ToDate the day after the last;
' an empty @ToId means from @FromId on, both empty all; a supervisor sees the agents of his teams.
Partial Public Class Procedures

    Private Const LogCols As String = "l.GUID, l.AgentGuid, l.AgentID, l.AgentName, l.TeamGuid, l.TeamID, l.TeamName, l.QueueGuid, " &
        "l.QueueID, l.QueueName, l.CallGuid, l.AgentStatus, l.BusyCode, l.BusyCodeDescr, l.StatusStartTime, l.StatusEndTime, l.CallType, l.CallID"

    Private Shared Function ArgDate(c As ProcCall, name As String, def As DateTime) As DateTime
        Dim o = V(c, name)
        If o Is Nothing OrElse o.ToString().Trim() = "" Then Return def
        Return If(TypeOf o Is DateTime, CDate(o), DateTime.Parse(o.ToString(), Globalization.CultureInfo.InvariantCulture))
    End Function

    ' Rows of AgentLog in the period for the agents (idCol "l.AgentID") or teams ("t.TeamID") in range.
    Private Shared Function StatusLog(c As ProcCall, byTeam As Boolean) As DataTable
        Dim fromId = If(Str(c, "@3"), ""), toId = If(Str(c, "@4"), "")
        Dim idCol = If(byTeam, "t.TeamID", "l.AgentID")
        Dim sql = If(byTeam, "SELECT t.GUID AS ReportTeamGuid, t.TeamID AS ReportTeamID, t.TeamName AS ReportTeamName, " & LogCols &
                     " FROM Teams t JOIN Memberships m ON m.TeamGUID = t.GUID JOIN AgentLog l ON l.AgentGuid = m.AgentGUID",
                     "SELECT " & LogCols & " FROM AgentLog l") &
            " WHERE l.StatusStartTime >= ?1 AND l.StatusStartTime < ?2 AND (?3 = '' OR " & idCol & " >= ?3) AND (?4 = '' OR " & idCol & " <= ?4)" &
            " AND (?5 = 1 OR l.AgentGuid IN (SELECT m1.AgentGUID FROM Memberships m1 JOIN Memberships s ON s.TeamGUID = m1.TeamGUID" &
            " WHERE s.Supervisor = 1 AND s.AgentGUID = ?6))" &
            If(byTeam, " ORDER BY t.TeamID, l.AgentID, l.StatusStartTime", " ORDER BY l.AgentID, l.StatusStartTime")
        Return c.Query(sql, ArgDate(c, "@1", DateTime.MinValue), ArgDate(c, "@2", DateTime.MaxValue), fromId, toId, Num(c, "@5"), Gd(c, "@6"))
    End Function

    Public Shared Function GetAgentStatusActivity(c As ProcCall) As DataTable
        Return StatusLog(c, False)
    End Function

    Public Shared Function GetTeamStatusActivity(c As ProcCall) As DataTable
        Return StatusLog(c, True)
    End Function

    ' Seconds of a status row; an open one counts until now (or the end of the period).
    Private Shared Function Duration(r As DataRow, periodEnd As DateTime) As Integer
        Dim ending = If(F(r, "StatusEndTime"), If(periodEnd < NowT(), periodEnd, NowT()))
        Return CInt(Secs(r("StatusStartTime"), ending))
    End Function

    ' Count, total, average and longest duration of each agent's statuses (by status and call type),
    ' with the agent's signed-in time and that of all agents in the result.
    Private Shared Function StatusStatistics(c As ProcCall, byTeam As Boolean) As DataTable
        Dim log = StatusLog(c, byTeam), periodEnd = ArgDate(c, "@2", DateTime.MaxValue)
        Dim result As New DataTable()
        If byTeam Then result.Columns.Add("ReportTeamID", GetType(String))
        result.Columns.Add("TeamID", GetType(String))
        result.Columns.Add("AgentID", GetType(String))
        For Each col In {"AgentStatus", "CallType", "StatusCount", "TotalDuration", "AvgDuration", "MaxDuration", "AgentSignedInDuration"}
            result.Columns.Add(col, GetType(Integer))
        Next
        If byTeam Then result.Columns.Add("TeamSignedInDuration", GetType(Integer))
        result.Columns.Add("TotalSignedInDuration", GetType(Integer))
        If byTeam Then result.Columns.Add("IsFirstTeam", GetType(Integer))

        Dim teamOf = Function(r As DataRow) If(byTeam, CStr(r("ReportTeamID")), "")
        Dim agentTime As New Dictionary(Of String, Integer), teamTime As New Dictionary(Of String, Integer), firstTeam As New Dictionary(Of String, String)
        For Each r As DataRow In log.Rows
            Dim a = CStr(r("AgentID")), d = Duration(r, periodEnd), key = teamOf(r) & "|" & a
            If Not firstTeam.ContainsKey(a) Then firstTeam(a) = teamOf(r)
            If firstTeam(a) = teamOf(r) Then agentTime(a) = If(agentTime.ContainsKey(a), agentTime(a), 0) + d
            teamTime(teamOf(r)) = If(teamTime.ContainsKey(teamOf(r)), teamTime(teamOf(r)), 0) + d
        Next
        Dim total = agentTime.Values.Sum()
        Dim agentTeam = Function(a As String) c.Scalar("SELECT MIN(t.TeamID) FROM Teams t JOIN Memberships m ON m.TeamGUID = t.GUID " &
                                                       "JOIN Agents a ON a.GUID = m.AgentGUID WHERE a.AgentID = ?1", a)
        For Each grp In log.Rows.Cast(Of DataRow)().GroupBy(Function(r) teamOf(r) & "|" & CStr(r("AgentID")) & "|" & r("AgentStatus").ToString() & "|" & r("CallType").ToString())
            Dim r0 = grp.First(), a = CStr(r0("AgentID")), durations = grp.Select(Function(r) Duration(r, periodEnd)).ToList()
            Dim row = result.NewRow()
            If byTeam Then
                row("ReportTeamID") = r0("ReportTeamID")
                row("TeamID") = r0("ReportTeamID")
                row("TeamSignedInDuration") = teamTime(teamOf(r0))
                row("IsFirstTeam") = If(firstTeam(a) = teamOf(r0), 1, 0)
            Else
                row("TeamID") = If(agentTeam(a), DBNull.Value)
            End If
            row("AgentID") = a
            row("AgentStatus") = r0("AgentStatus")
            row("CallType") = r0("CallType")
            row("StatusCount") = durations.Count
            row("TotalDuration") = durations.Sum()
            row("AvgDuration") = CInt(durations.Average())
            row("MaxDuration") = durations.Max()
            row("AgentSignedInDuration") = agentTime(a)
            row("TotalSignedInDuration") = total
            result.Rows.Add(row)
        Next
        Return result
    End Function

    Public Shared Function GetAgentStatusStatistics(c As ProcCall) As DataTable
        Return StatusStatistics(c, False)
    End Function

    Public Shared Function GetTeamStatusStatistics(c As ProcCall) As DataTable
        Return StatusStatistics(c, True)
    End Function
End Class
