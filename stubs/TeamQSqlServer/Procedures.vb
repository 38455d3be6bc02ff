' Stand-in of the TeamQ SQL Server for this machine: what the stored procedures share - parameter
' access, the status numbers of the library's enums (definitions.vb), and the steps that change a call
' or an agent and write the CallLog and AgentLog rows.

Partial Public Class Procedures
    ' TeamQCallStatus
    Friend Const CallNone As Integer = -1, CallWaiting As Integer = 0, CallAgentReady As Integer = 1,
        CallTimeout As Integer = 2, CallRoute As Integer = 3, CallMessage As Integer = 4, CallConnected As Integer = 5,
        CallOnHold As Integer = 6, CallNoAgents As Integer = 7, CallWrapUp As Integer = 8
    ' TeamQAgentStatus
    Friend Const AgentSignedOut As Integer = 0, AgentIdle As Integer = 1, AgentWaiting As Integer = 2,
        AgentConnected As Integer = 3, AgentWrapUp As Integer = 4, AgentTaking As Integer = 5,
        AgentTransferAborted As Integer = 6, AgentMaking As Integer = 12
    ' TeamQCallEndStatus
    Friend Const EndDisconnected As Integer = 0, EndAgentTransfer As Integer = 1, EndRedirected As Integer = 3,
        EndTerminated As Integer = 6, EndOverflowed As Integer = 7
    ' TeamQCallType
    Friend Const TypeCallback As Integer = 2

    ' -- parameters (missing or NULL = Nothing) --
    Friend Shared Function V(c As ProcCall, name As String) As Object
        Dim o As Object = Nothing
        If c.Params.TryGetValue(name, o) AndAlso o IsNot Nothing AndAlso Not TypeOf o Is DBNull Then Return o
        Return Nothing
    End Function

    Friend Shared Function Str(c As ProcCall, name As String) As String
        Dim o = V(c, name)
        Return If(o Is Nothing, Nothing, o.ToString())
    End Function

    Friend Shared Function Num(c As ProcCall, name As String, Optional def As Integer = 0) As Integer
        Dim o = V(c, name)
        If o Is Nothing Then Return def
        If TypeOf o Is Boolean Then Return If(CBool(o), 1, 0)
        Dim s = o.ToString().Trim()
        If s.Equals("True", StringComparison.OrdinalIgnoreCase) Then Return 1
        If s.Equals("False", StringComparison.OrdinalIgnoreCase) Then Return 0
        Return CInt(o)
    End Function

    ' A GUID parameter; Guid.Empty counts as none.
    Friend Shared Function Gd(c As ProcCall, name As String) As Object
        Dim o = V(c, name)
        If o Is Nothing Then Return Nothing
        Dim g = If(TypeOf o Is Guid, DirectCast(o, Guid), Guid.Parse(o.ToString()))
        Return If(g = Guid.Empty, Nothing, CObj(g))
    End Function

    ' -- rows --
    Friend Shared Function Row(c As ProcCall, sql As String, ParamArray args As Object()) As DataRow
        Dim t = c.Query(sql, args)
        Return If(t.Rows.Count > 0, t.Rows(0), Nothing)
    End Function

    Friend Shared Function F(r As DataRow, col As String) As Object
        If r Is Nothing OrElse IsDBNull(r(col)) Then Return Nothing
        Return r(col)
    End Function

    Friend Shared Function CallByGuid(c As ProcCall, g As Object) As DataRow
        Return Row(c, "SELECT * FROM CallQueue WHERE GUID = ?1", g)
    End Function

    Friend Shared Function CallByID(c As ProcCall, id As Integer) As DataRow
        Return Row(c, "SELECT * FROM CallQueue WHERE CallID = ?1", id)
    End Function

    Friend Shared Function AgentByGuid(c As ProcCall, g As Object) As DataRow
        Return Row(c, "SELECT * FROM Agents WHERE GUID = ?1", g)
    End Function

    Friend Shared Function AgentByID(c As ProcCall, id As String) As DataRow
        Return Row(c, "SELECT * FROM Agents WHERE AgentID = ?1", id)
    End Function

    Friend Shared Function TeamByID(c As ProcCall, id As String) As DataRow
        Return Row(c, "SELECT * FROM Teams WHERE TeamID = ?1", id)
    End Function

    ' Placeholders ?first.. for the values of a list such as "'A1','B2'" (quotes and blanks dropped).
    Friend Shared Function ListItems(list As String) As List(Of Object)
        Dim items As New List(Of Object)
        For Each s In If(list, "").Split(","c)
            Dim v = s.Trim().Trim("'"c).Trim()
            If v.Length > 0 Then items.Add(v)
        Next
        Return items
    End Function

    Friend Shared Function Marks(count As Integer, first As Integer) As String
        Return String.Join(", ", Enumerable.Range(first, Math.Max(count, 1)).Select(Function(i) "?" & i))
    End Function

    Friend Shared Function NowT() As DateTime
        Return DateTime.Now
    End Function

    Friend Shared Function Secs(fromT As Object, toT As Object) As Object
        If fromT Is Nothing OrElse toT Is Nothing Then Return Nothing
        Return CInt(Math.Max(0, (CDate(toT) - CDate(fromT)).TotalSeconds))
    End Function

    Friend Shared Function Setting(c As ProcCall, col As String) As Integer
        Dim o = c.Scalar("SELECT " & col & " FROM SystemSettings LIMIT 1")
        Return If(o Is Nothing, 0, CInt(o))
    End Function

    ' Sets (or adds) a result column of Int32 values computed from each row, in the old column's place.
    Friend Shared Sub IntColumn(t As DataTable, name As String, value As Func(Of DataRow, Object))
        Dim tmp = t.Columns.Add(name & "_", GetType(Integer))
        For Each r As DataRow In t.Rows
            r(tmp) = If(value(r), DBNull.Value)
        Next
        Dim ord = If(t.Columns.Contains(name), t.Columns(name).Ordinal, tmp.Ordinal)
        If t.Columns.Contains(name) Then t.Columns.Remove(name)
        tmp.ColumnName = name
        tmp.SetOrdinal(ord)
    End Sub

    ' -- grid values: the script sends TeamQGridValue XML, the logs keep its display value --
    Friend Shared Function Display(xml As Object) As String
        If xml Is Nothing OrElse IsDBNull(xml) Then Return Nothing
        Dim s = xml.ToString()
        If Not s.TrimStart().StartsWith("<") Then Return s
        Try
            Dim d = XElement.Parse(s).Element("DisplayValue")
            Return If(d Is Nothing, "", d.Value)
        Catch ex As Exception
            Return s
        End Try
    End Function

    Friend Shared Function GridXml(s As String) As String
        If s Is Nothing OrElse s.TrimStart().StartsWith("<") Then Return s
        Return New XElement("TeamQGridValue", New XElement("DisplayValue", s), New XElement("Links")).ToString(SaveOptions.DisableFormatting)
    End Function

    ' -- calls --
    Friend Shared Function NextCallID(c As ProcCall) As Integer
        c.Exec("UPDATE Sequences SET Value = Value + 1 WHERE Name = 'CallID'")
        Return CInt(c.Scalar("SELECT Value FROM Sequences WHERE Name = 'CallID'"))
    End Function

    Friend Shared Sub SetCallStatus(c As ProcCall, callGuid As Object, status As Integer)
        c.Exec("UPDATE CallQueue SET PriorStatus = Status, Status = ?2, StatusStartTime = ?3 WHERE GUID = ?1", callGuid, status, NowT())
    End Sub

    ' A copy of a call record for another team (overflow, redirect, callback), linked to its parent.
    Friend Shared Function CopyCall(c As ProcCall, src As DataRow, teamGuid As Object, status As Integer,
                                    callType As Integer, priority As Integer, startTime As DateTime) As DataRow
        Dim g = Guid.NewGuid(), id = NextCallID(c), now = NowT()
        Dim team = Row(c, "SELECT * FROM Teams WHERE GUID = ?1", teamGuid)
        c.Exec("INSERT INTO CallQueue (GUID, CallID, Status, StatusStartTime, PriorStatus, CallType, Priority, StartTime, LineNumber, " &
               "TransferType, TeamGUID, QueueGUID, ANITag, DNISTag, CallbackNumberTag, IdentificationTag, SelectionTag, UserF0Tag, " &
               "UserF1Tag, UserF2Tag, UserF3Tag, UserF4Tag, UserF5Tag, UserF6Tag, UserF7Tag, UserF8Tag, UserF9Tag, CallNotes, " &
               "CallRecMode, QueuedTime, ParentCallGUID) " &
               "SELECT ?2, ?3, ?4, ?5, 0, ?6, ?7, ?8, LineNumber, ?9, ?10, QueueGUID, ANITag, DNISTag, CallbackNumberTag, " &
               "IdentificationTag, SelectionTag, UserF0Tag, UserF1Tag, UserF2Tag, UserF3Tag, UserF4Tag, UserF5Tag, UserF6Tag, " &
               "UserF7Tag, UserF8Tag, UserF9Tag, CallNotes, ?11, ?12, GUID FROM CallQueue WHERE GUID = ?1",
               src("GUID"), g, id, status, now, callType, priority, startTime, F(team, "DefaultTransferType"), teamGuid,
               F(team, "DefaultCallRecMode"), If(status = CallWaiting, CObj(now), Nothing))
        c.Exec("UPDATE CallQueue SET ChildCallGUID = ?2 WHERE GUID = ?1", src("GUID"), g)
        Return CallByGuid(c, g)
    End Function

    Private Shared Function CallIDOf(c As ProcCall, g As Object) As Object
        If g Is Nothing Then Return Nothing
        Return If(c.Scalar("SELECT CallID FROM CallQueue WHERE GUID = ?1", g), c.Scalar("SELECT CallID FROM CallLog WHERE CallGuid = ?1", g))
    End Function

    ' Ends a call: its CallLog row is written and it leaves CallQueue. With releaseAgent, an agent still
    ' taking, connected to or wrapping up the call returns to the status he signed in with.
    Friend Shared Sub EndCall(c As ProcCall, cq As DataRow, endStatus As Object, Optional releaseAgent As Boolean = True)
        Dim now = NowT(), g = cq("GUID")
        cq = CallByGuid(c, g)
        If cq Is Nothing Then Exit Sub
        Dim agent = AgentByGuid(c, F(cq, "AgentGUID"))
        Dim team = Row(c, "SELECT * FROM Teams WHERE GUID = ?1", F(cq, "TeamGUID"))
        Dim queue = Row(c, "SELECT * FROM Queues WHERE GUID = ?1", F(cq, "QueueGUID"))
        Dim handled = F(cq, "HandledTime")
        If endStatus Is Nothing Then endStatus = F(cq, "EndStatus")
        If endStatus Is Nothing Then endStatus = If(handled Is Nothing, EndDisconnected, EndAgentTransfer)
        Dim hold = If(F(cq, "QueuedTime") Is Nothing, 0, Secs(F(cq, "QueuedTime"), If(handled, now)))
        Dim connect = If(F(cq, "ConnectTime") Is Nothing, 0, Secs(F(cq, "ConnectTime"), If(F(cq, "HangupTime"), now)))
        Dim wrap = If(F(cq, "HangupTime") Is Nothing, 0, Secs(F(cq, "HangupTime"), now))
        Dim args As New List(Of Object) From {
            Guid.NewGuid(), g, cq("CallID"), cq("CallType"), cq("Priority"), F(cq, "StartTime"), now, F(cq, "LineNumber"),
            hold, connect, wrap, Secs(F(cq, "StartTime"), handled), F(agent, "GUID"), F(agent, "AgentID"), F(agent, "AgentName"),
            F(cq, "TransferType"), F(cq, "TransferExtension"), endStatus, F(team, "GUID"), F(team, "TeamID"), F(team, "TeamName"),
            Display(F(cq, "ANITag")), Display(F(cq, "DNISTag")), Display(F(cq, "CallbackNumberTag")),
            Display(F(cq, "IdentificationTag")), Display(F(cq, "SelectionTag"))}
        For i = 0 To 9
            args.Add(Display(F(cq, "UserF" & i & "Tag")))
        Next
        args.AddRange({F(cq, "CustomStatus"), F(cq, "CallNotes"), F(cq, "CallRecMode"), F(queue, "GUID"), F(queue, "QueueID"),
                       F(queue, "QueueName"), F(cq, "ParentCallGUID"), CallIDOf(c, F(cq, "ParentCallGUID")),
                       F(cq, "ChildCallGUID"), CallIDOf(c, F(cq, "ChildCallGUID")), handled})
        c.Exec("INSERT INTO CallLog (GUID, CallGuid, CallID, CallType, Priority, StartTime, EndTime, LineNumber, HoldSeconds, " &
               "ConnectSeconds, WrapSeconds, SecondsBeforeHandled, AgentGuid, AgentID, AgentName, TransferType, Destination, " &
               "EndStatus, TeamGuid, TeamID, TeamName, ANI, DNIS, CallbackNumber, Identification, Selection, F0, F1, F2, F3, F4, " &
               "F5, F6, F7, F8, F9, CustomStatus, CallNotes, CallRecMode, QueueGuid, QueueID, QueueName, ParentCallGuid, " &
               "ParentCallID, ChildCallGuid, ChildCallID, CallHandledTime) VALUES (" & Marks(args.Count, 1) & ")", args.ToArray())
        c.Exec("DELETE FROM CallQueue WHERE GUID = ?1", g)
        If agent IsNot Nothing AndAlso g.Equals(F(agent, "ConnectedCallGUID")) Then
            Dim st = CInt(agent("Status"))
            If releaseAgent AndAlso OnCall(st) Then
                SetAgentStatus(c, agent("GUID"), SigninStatusOf(agent), Nothing, Nothing)
            Else
                c.Exec("UPDATE Agents SET ConnectedCallGUID = NULL, ConnectedCallID = NULL WHERE GUID = ?1", agent("GUID"))
            End If
        End If
    End Sub

    ' -- agents --
    ' The statuses of an agent who has a call: taken, callback being made, connected, wrap-up.
    Friend Shared Function OnCall(status As Integer) As Boolean
        Return status = AgentTaking OrElse status = AgentMaking OrElse status = AgentConnected OrElse status = AgentWrapUp
    End Function

    Friend Shared Function SigninStatusOf(agent As DataRow) As Integer
        Dim s = F(agent, "SigninStatus")
        Return If(s Is Nothing OrElse CInt(s) <= 0, AgentWaiting, CInt(s))
    End Function

    ' Sets an agent's status (and the call he is on, if any); the AgentLog row of the old status is
    ' closed and one for the new status opened. Leaving wrap-up ends the call wrapped up.
    Friend Shared Function SetAgentStatus(c As ProcCall, agentGuid As Object, status As Integer, busyCode As Object, callGuid As Object) As Boolean
        Dim agent = AgentByGuid(c, agentGuid)
        If agent Is Nothing Then Return False
        Dim now = NowT()
        Dim oldCall = F(agent, "ConnectedCallGUID")
        If CInt(agent("Status")) = AgentWrapUp AndAlso status <> AgentWrapUp AndAlso oldCall IsNot Nothing Then
            Dim wrapped = CallByGuid(c, oldCall)
            If wrapped IsNot Nothing AndAlso CInt(wrapped("Status")) = CallWrapUp Then EndCall(c, wrapped, Nothing, False)
        End If
        Dim cq = If(callGuid Is Nothing, Nothing, CallByGuid(c, callGuid))
        c.Exec("UPDATE Agents SET Status = ?2, StatusStartTime = ?3, BusyCodeGUID = ?4, ConnectedCallGUID = ?5, ConnectedCallID = ?6, " &
               "SigninStatus = CASE WHEN ?2 IN (0, 1, 2) THEN ?2 ELSE SigninStatus END WHERE GUID = ?1",
               agent("GUID"), status, now, busyCode, F(cq, "GUID"), F(cq, "CallID"))
        If Setting(c, "AgentLogEnabled") <> 1 Then Return True
        c.Exec("UPDATE AgentLog SET StatusEndTime = ?2 WHERE AgentGuid = ?1 AND StatusEndTime IS NULL", agent("GUID"), now)
        If status = AgentSignedOut Then Return True
        Dim busy = Row(c, "SELECT * FROM BusyCodes WHERE GUID = ?1", busyCode)
        Dim team = Row(c, "SELECT * FROM Teams WHERE GUID = ?1", F(cq, "TeamGUID"))
        Dim queue = Row(c, "SELECT * FROM Queues WHERE GUID = ?1", F(cq, "QueueGUID"))
        c.Exec("INSERT INTO AgentLog (GUID, AgentGuid, AgentID, AgentName, TeamGuid, TeamID, TeamName, QueueGuid, QueueID, QueueName, " &
               "CallGuid, AgentStatus, BusyCode, BusyCodeDescr, StatusStartTime, CallType, CallID) " &
               "VALUES (?1, ?2, ?3, ?4, ?5, ?6, ?7, ?8, ?9, ?10, ?11, ?12, ?13, ?14, ?15, ?16, ?17)",
               Guid.NewGuid(), agent("GUID"), agent("AgentID"), F(agent, "AgentName"), F(team, "GUID"), F(team, "TeamID"),
               F(team, "TeamName"), F(queue, "GUID"), F(queue, "QueueID"), F(queue, "QueueName"), F(cq, "GUID"), status,
               F(busy, "Code"), F(busy, "Description"), now, F(cq, "CallType"), F(cq, "CallID"))
        Return True
    End Function

    ' Calls an agent has taken (and, with held, those he holds) go back to the queue.
    Friend Shared Sub ReleaseAgentCalls(c As ProcCall, agentGuid As Object, Optional held As Boolean = True)
        For Each r As DataRow In c.Query("SELECT GUID FROM CallQueue WHERE AgentGUID = ?1 AND Status IN (?2, ?3)", agentGuid, CallAgentReady,
                                         If(held, CallOnHold, CallAgentReady)).Rows
            SetCallStatus(c, r("GUID"), CallWaiting)
            c.Exec("UPDATE CallQueue SET AgentGUID = NULL, TransferExtension = NULL WHERE GUID = ?1", r("GUID"))
        Next
    End Sub

    ' -- logins --
    Friend Shared Function LoginType(c As ProcCall, login As String) As Integer
        If String.IsNullOrEmpty(login) Then login = c.Login
        Dim o = c.Scalar("SELECT UserType FROM Logins WHERE LoginName = ?1", login)
        Return If(o Is Nothing, -1, CInt(o))
    End Function

    ' -- sys.sp_procedure_params_100_managed, which SqlCommandBuilder.DeriveParameters calls: the parameters
    ' of the procedures whose callers derive them, as those callers send them --
    Private Shared ReadOnly DerivedParameters As New Dictionary(Of String, (Name As String, Type As SqlDbType)())(StringComparer.OrdinalIgnoreCase) From {
        {"GetCallLogRecords", {("@FromDateTime", SqlDbType.DateTime), ("@ToDateTime", SqlDbType.DateTime), ("@SupervisorGuid", SqlDbType.UniqueIdentifier)}}}

    Public Shared Function sp_procedure_params_100_managed(c As ProcCall) As Integer
        Dim t As New DataTable()
        t.Columns.Add("PARAMETER_NAME", GetType(String))
        t.Columns.Add("PARAMETER_TYPE", GetType(Short))       ' 1 input, 4 return value
        t.Columns.Add("MANAGED_DATA_TYPE", GetType(Short))    ' SqlDbType
        t.Columns.Add("CHARACTER_MAXIMUM_LENGTH", GetType(Integer))
        Dim ps As (Name As String, Type As SqlDbType)() = Nothing
        ' Only names listed in DerivedParameters get rows in this stub, and the table has just
        ' these four columns. Any other procedure name gives an empty result set. SQL Server's own
        ' sys.sp_procedure_params_100_managed lists the parameters of any procedure the database
        ' holds, so SqlCommandBuilder.DeriveParameters would find them for any procedure there.
        If DerivedParameters.TryGetValue(If(Str(c, "@procedure_name"), ""), ps) Then
            t.Rows.Add("@RETURN_VALUE", 4S, CShort(SqlDbType.Int), DBNull.Value)
            For Each p In ps
                t.Rows.Add(p.Name, 1S, CShort(p.Type), DBNull.Value)
            Next
        End If
        c.Results.Add(t)
        Return 0
    End Function
End Class
