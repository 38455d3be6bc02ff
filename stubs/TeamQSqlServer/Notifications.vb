' Stand-in of the TeamQ SQL Server for this machine: query notifications as SqlDependency uses them.
' A command that carries a notification request subscribes to the tables its statements read; the first
' change of one of those tables puts a QueryNotification message in the subscriber's queue, where a
' waiting WAITFOR(RECEIVE ...) picks it up.

Public Module Notifications
    Private ReadOnly Gate As New Object()
    Private ReadOnly Subs As New List(Of Subscription)
    Private ReadOnly Queues As New Dictionary(Of String, Queue(Of String))(StringComparer.OrdinalIgnoreCase)
    Private NextId As Integer

    Private Class Subscription
        Public Id As Integer, MsgText As String, Service As String, Tables As HashSet(Of String)
    End Class

    Public Sub Subscribe(msgText As String, options As String, tables As IEnumerable(Of String))
        Dim service = ""
        For Each part In If(options, "").Split(";"c)
            Dim kv = part.Split({"="c}, 2)
            If kv.Length = 2 AndAlso kv(0).Trim().Equals("service", StringComparison.OrdinalIgnoreCase) Then service = kv(1).Trim().Trim(""""c, "["c, "]"c)
        Next
        SyncLock Gate
            NextId += 1
            Subs.Add(New Subscription With {.Id = NextId, .MsgText = msgText, .Service = service,
                     .Tables = New HashSet(Of String)(tables, StringComparer.OrdinalIgnoreCase)})
        End SyncLock
        Log("subscribe " & service & " tables " & String.Join(",", tables))
    End Sub

    ' Tables changed (table -> insert/update/delete): each subscription that read one of them is sent once.
    Public Sub Changed(changes As Dictionary(Of String, String))
        If changes.Count = 0 Then Return
        SyncLock Gate
            For Each s In Subs.ToList()
                Dim hit = changes.Keys.FirstOrDefault(Function(t) s.Tables.Contains(t))
                If hit Is Nothing Then Continue For
                Subs.Remove(s)
                Dim body = "<qn:QueryNotification xmlns:qn=""http://schemas.microsoft.com/SQL/Notifications/QueryNotification"" id=""" & s.Id &
                    """ type=""change"" source=""data"" info=""" & changes(hit) & """ database_id=""5"" sid=""0x01""><qn:Message>" &
                    Security.SecurityElement.Escape(s.MsgText) & "</qn:Message></qn:QueryNotification>"
                If Not Queues.ContainsKey(s.Service) Then Queues(s.Service) = New Queue(Of String)
                Queues(s.Service).Enqueue(body)
                Log("notify " & s.Service & " " & hit & " " & changes(hit))
            Next
            Monitor.PulseAll(Gate)
        End SyncLock
    End Sub

    ' Waits up to timeoutMs (<0 = no limit) for a message in the queue; Nothing on timeout or when cancelled.
    Public Function Receive(queue As String, timeoutMs As Integer, cancelled As Func(Of Boolean)) As String
        Dim deadline = If(timeoutMs < 0, DateTime.MaxValue, DateTime.UtcNow.AddMilliseconds(timeoutMs))
        Do
            SyncLock Gate
                Dim q As Queue(Of String) = Nothing
                If Queues.TryGetValue(queue, q) AndAlso q.Count > 0 Then Return q.Dequeue()
                If DateTime.UtcNow >= deadline Then Return Nothing
                Monitor.Wait(Gate, 250)
            End SyncLock
            If cancelled() Then Return Nothing
        Loop
    End Function
End Module
