' Stand-in of the TeamQ SQL Server for this machine: the call recording procedures. A call's recording
' state lives in CallRecordings (made from the call on its first recording step) and is mirrored in the
' call's CallQueue row for the desktop's grid.
Partial Public Class Procedures

    Private Shared Function Recording(c As ProcCall, g As Object, create As Boolean) As DataRow
        Dim r = Row(c, "SELECT * FROM CallRecordings WHERE CallGuid = ?1", g)
        If r IsNot Nothing OrElse Not create Then Return r
        Dim n = c.Exec("INSERT INTO CallRecordings (CallGuid, CallID, CallStartTime, CallType, AgentGuid, AgentID, AgentName, TeamGUID, " &
                       "TeamID, TeamName, QueueGuid, QueueID, QueueName, CallRecMode) " &
                       "SELECT q.GUID, q.CallID, q.StartTime, q.CallType, q.AgentGUID, a.AgentID, a.AgentName, q.TeamGUID, t.TeamID, " &
                       "t.TeamName, q.QueueGUID, u.QueueID, u.QueueName, q.CallRecMode FROM CallQueue q LEFT JOIN Agents a ON a.GUID = q.AgentGUID " &
                       "LEFT JOIN Teams t ON t.GUID = q.TeamGUID LEFT JOIN Queues u ON u.GUID = q.QueueGUID WHERE q.GUID = ?1", g)
        If n = 0 Then
            n = c.Exec("INSERT INTO CallRecordings (CallGuid, CallID, CallStartTime, CallType, AgentGuid, AgentID, AgentName, TeamGUID, " &
                       "TeamID, TeamName, QueueGuid, QueueID, QueueName, CallRecMode) SELECT CallGuid, CallID, StartTime, CallType, " &
                       "AgentGuid, AgentID, AgentName, TeamGuid, TeamID, TeamName, QueueGuid, QueueID, QueueName, CallRecMode " &
                       "FROM CallLog WHERE CallGuid = ?1", g)
        End If
        Return If(n = 0, Nothing, Row(c, "SELECT * FROM CallRecordings WHERE CallGuid = ?1", g))
    End Function

    Private Shared Sub SetRecording(c As ProcCall, g As Object, col As String, queueCol As String, value As Object)
        c.Exec("UPDATE CallRecordings SET " & col & " = ?2 WHERE CallGuid = ?1", g, value)
        If queueCol IsNot Nothing Then c.Exec("UPDATE CallQueue SET " & queueCol & " = ?2 WHERE GUID = ?1", g, value)
    End Sub

    ' Adds the segments of a recording list (its root's children) to the stored list.
    Private Shared Sub AddSegments(c As ProcCall, rec As DataRow, list As String)
        If String.IsNullOrWhiteSpace(list) Then Exit Sub
        Dim stored = CStr(If(F(rec, "Recording"), ""))
        If stored.Trim() = "" Then
            stored = list
        Else
            Dim root = XElement.Parse(stored), added = XElement.Parse(list)
            root.Add(If(added.HasElements, CType(added.Elements().ToArray(), Object), added))
            stored = root.ToString(SaveOptions.DisableFormatting)
        End If
        SetRecording(c, rec("CallGuid"), "Recording", Nothing, stored)
    End Sub

    Public Shared Function GetCallRecordingStatus(c As ProcCall) As Integer
        Dim rec = Recording(c, Gd(c, "@CallGuid"), False)
        c.Params("@OutRecStatus") = CInt(If(F(rec, "RecStatus"), 0))
        Return 0
    End Function

    Public Shared Function GetCallRecordingSessionStatus(c As ProcCall) As Integer
        Dim rec = Recording(c, Gd(c, "@CallGuid"), False)
        c.Params("@OutSessionStatus") = CInt(If(F(rec, "SessionStatus"), 0))
        Return 0
    End Function

    Public Shared Function UpdateCallRecordingStatus(c As ProcCall) As Integer
        Dim rec = Recording(c, Gd(c, "@CallGuid"), True)
        If rec Is Nothing Then Return 1
        SetRecording(c, rec("CallGuid"), "RecStatus", "CallRecStatus", Num(c, "@NewRecStatus"))
        If CInt(rec("SessionStatus")) = 0 Then SetRecording(c, rec("CallGuid"), "SessionStatus", "RecSessionStatus", 1)
        AddSegments(c, rec, Str(c, "@ObjectRecordingList"))
        Return 0
    End Function

    Public Shared Function AppendCallRecordingSegment(c As ProcCall) As Integer
        Dim rec = Recording(c, Gd(c, "@CallGuid"), True)
        If rec Is Nothing Then Return 1
        AddSegments(c, rec, Str(c, "@ObjectRecordingList"))
        Return 0
    End Function

    ' Only a call that has a recording has a session to update (every script Disconnect sends MixPending).
    Public Shared Function UpdateCallRecordingSessionStatus(c As ProcCall) As Integer
        Dim rec = Recording(c, Gd(c, "@CallGuid"), False)
        If rec Is Nothing Then Return 1
        Dim status = Num(c, "@NewSessionStatus")
        SetRecording(c, rec("CallGuid"), "SessionStatus", "RecSessionStatus", status)
        If status = 3 Then
            SetRecording(c, rec("CallGuid"), "RecMixTime", Nothing, NowT())
            ' The mixing at Complete: the temporary objects a desktop's joined call stored (TempObjectID) become
            ' the segments Manage Recordings fetches, from the CX stand-in's Temp folder.
            Dim temps = Regex.Matches(CStr(If(F(rec, "Recording"), "")), "<TempObjectID>([^<]+)").Cast(Of Match)().Select(Function(m) m.Groups(1).Value).ToList()
            If temps.Any() Then SetRecording(c, rec("CallGuid"), "Recording", Nothing, "<Recording>" & String.Concat(
                temps.Select(Function(id) "<Segment><SpeechFolder>Temp</SpeechFolder><MixedObjectID>" & id & "</MixedObjectID></Segment>")) & "</Recording>")
        End If
        Return 0
    End Function

    Public Shared Function UpdateCallRecordingSaveValue(c As ProcCall) As Integer
        Dim rec = Recording(c, Gd(c, "@CallGuid"), True)
        If rec Is Nothing Then Return 1
        SetRecording(c, rec("CallGuid"), "SaveRecording", "RecSaveRecording", Num(c, "@SaveRecording") <> 0)
        Return 0
    End Function

    Public Shared Function MarkCallRecordingForDeletion(c As ProcCall) As Integer
        Dim rec = Recording(c, Gd(c, "@CallGuid"), True)
        If rec Is Nothing Then Return 1
        SetRecording(c, rec("CallGuid"), "MarkedForDeletion", Nothing, True)
        SetRecording(c, rec("CallGuid"), "SaveRecording", "RecSaveRecording", False)
        Return 0
    End Function

    Public Shared Function DeleteCallRecording(c As ProcCall) As Integer
        Return If(c.Exec("DELETE FROM CallRecordings WHERE CallGuid = ?1", Gd(c, "@CallGuid")) > 0, 0, 1)
    End Function

    ' The Manage Recordings window: recordings of calls started in the date range (whole days), all for an
    ' administrator (NULL @SupervisorGuid), else those of the teams the supervisor leads.
    Public Shared Function GetCallRecordingRecords(c As ProcCall) As Integer
        Dim toDay = If(V(c, "@ToDateTime") Is Nothing, DateTime.MaxValue.Date, CDate(V(c, "@ToDateTime")).Date.AddDays(1))
        c.Results.Add(c.Query("SELECT CallGuid, CallID, CallStartTime, CallType, AgentID, AgentName, TeamID, TeamName, QueueID, QueueName, " &
                              "CallRecMode, SessionStatus, Recording, SaveRecording, RecMixTime FROM CallRecordings " &
                              "WHERE CallStartTime >= ?1 AND CallStartTime < ?2 AND MarkedForDeletion = 0 AND (?3 IS NULL OR TeamGUID IN " &
                              "(SELECT TeamGUID FROM Memberships WHERE Supervisor = 1 AND AgentGUID = ?3)) ORDER BY CallStartTime",
                              CDate(If(V(c, "@FromDateTime"), DateTime.MinValue)).Date, toDay, Gd(c, "@SupervisorGuid")))
        Return 0
    End Function
End Class
