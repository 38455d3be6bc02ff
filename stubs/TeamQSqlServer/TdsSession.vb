' Stand-in of the TeamQ SQL Server for this machine: one client connection. PRELOGIN, LOGIN7 against
' the Logins table (with the password change of SqlConnection.ChangePassword), SQL batches, RPC calls
' (stored procedures of class Procedures, sp_executesql), transactions, attention, query notifications.

Public Class TdsSession
    Private ReadOnly client As TcpClient
    Private ReadOnly net As NetworkStream
    Private db As SqliteConnection
    Private tx As SqliteTransaction
    Private txId As Long
    Private login As String
    Private database As String = "TeamQ"
    Private packetSize As Integer = 4096
    Private browse As Boolean, fmtOnly As Boolean
    Private ReadOnly pending As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
    Private readTables As HashSet(Of String)
    Private Shared txCounter As Long
    Private Shared ReadOnly TableCache As New Dictionary(Of String, List(Of ColInfo))(StringComparer.OrdinalIgnoreCase)

    Public Sub New(c As TcpClient)
        client = c : net = c.GetStream()
    End Sub

    Public Sub Run()
        Try
            Do
                Dim status As Integer
                Dim type As Integer
                Dim data = ReadMessage(type, status)
                If data Is Nothing Then Exit Do
                If (status And &H8) <> 0 Then browse = False : fmtOnly = False
                Try
                    Select Case type
                        Case &H12 : Prelogin()
                        Case &H10 : If Not Login7(data) Then Exit Do
                        Case 1 : Batch(data)
                        Case 3 : Rpc(data)
                        Case &HE : TransactionRequest(data)
                        Case 6
                            Dim w As New TdsWriter() : w.Done(TdsWriter.DoneAttn, 0) : Send(w)
                    End Select
                Catch ex As Exception When Not (TypeOf ex Is IOException OrElse TypeOf ex Is SocketException OrElse TypeOf ex Is ObjectDisposedException)
                    Console.WriteLine("request failed: " & ex.ToString())
                    Dim w As New TdsWriter()
                    WriteError(w, ex) : w.Done(TdsWriter.DoneError, 0)
                    Send(w)
                    If login Is Nothing OrElse db Is Nothing Then Exit Do
                End Try
            Loop
        Catch ex As IOException
        Catch ex As SocketException
        Catch ex As ObjectDisposedException
        Finally
            Try
                If tx IsNot Nothing Then tx.Rollback()
                If db IsNot Nothing Then db.Dispose()
            Catch
            End Try
            client.Close()
        End Try
    End Sub

    ' -- packets --

    Private Sub ReadFully(buf As Byte(), n As Integer)
        Dim got = 0
        While got < n
            Dim k = net.Read(buf, got, n - got)
            If k = 0 Then Throw New IOException("closed")
            got += k
        End While
    End Sub

    Private Function ReadMessage(ByRef type As Integer, ByRef status As Integer) As Byte()
        Dim ms As New MemoryStream()
        Dim hdr(7) As Byte
        Dim first = True
        Do
            Try
                ReadFully(hdr, 8)
            Catch ex As IOException
                Return Nothing
            End Try
            If first Then type = hdr(0) : status = hdr(1) : first = False
            Dim len = (CInt(hdr(2)) << 8) Or hdr(3)
            Dim body(len - 9) As Byte
            If len > 8 Then ReadFully(body, len - 8) : ms.Write(body, 0, len - 8)
            If (hdr(1) And 1) <> 0 Then Exit Do
        Loop
        Return ms.ToArray()
    End Function

    Private Sub Send(w As TdsWriter, Optional type As Integer = 4)
        Dim data = w.Buf.ToArray()
        Dim max = packetSize - 8, pos = 0, id = 1
        Do
            Dim n = Math.Min(max, data.Length - pos)
            Dim last = pos + n >= data.Length
            Dim pkt(n + 7) As Byte
            pkt(0) = CByte(type) : pkt(1) = If(last, CByte(1), CByte(0))
            pkt(2) = CByte((n + 8) >> 8) : pkt(3) = CByte((n + 8) And &HFF)
            ' The SPID in every packet header is fixed at 51 for every session, where SQL Server
            ' puts each session's own SPID; the deadlock message in WriteError uses the same
            ' number.
            pkt(4) = 0 : pkt(5) = 51 : pkt(6) = CByte(id And &HFF)
            Array.Copy(data, pos, pkt, 8, n)
            net.Write(pkt, 0, pkt.Length)
            pos += n : id += 1
            If last Then Exit Do
        Loop
    End Sub

    ' True when the client has closed the connection or sent an attention (cancel) while we wait.
    Private Function Cancelled() As Boolean
        Try
            If Not client.Client.Poll(0, SelectMode.SelectRead) Then Return False
            If client.Client.Available = 0 Then Return True
            Dim type, status As Integer
            Dim data = ReadMessage(type, status)
            Return data Is Nothing OrElse type = 6
        Catch
            Return True
        End Try
    End Function

    ' -- login --

    Private Sub Prelogin()
        Dim w As New TdsWriter()
        Dim opts = {(0, 6), (1, 1), (2, 1), (3, 0), (4, 1)}
        Dim offset = opts.Length * 5 + 1
        For Each o In opts
            w.B(o.Item1) : w.B(offset >> 8) : w.B(offset) : w.B(o.Item2 >> 8) : w.B(o.Item2)
            offset += o.Item2
        Next
        w.B(&HFF)
        w.Bytes({12, 0, 7, &HD0, 0, 0}) ' version 12.0.2000
        w.B(2)                          ' encryption not supported
        w.B(0)                          ' instance
        w.B(0)                          ' MARS off
        Send(w)
    End Sub

    Private Shared Function Unscramble(b As Byte()) As String
        For i = 0 To b.Length - 1
            Dim x = b(i) Xor &HA5
            b(i) = CByte(((x And &HF) << 4) Or (x >> 4))
        Next
        Return Encoding.Unicode.GetString(b)
    End Function

    Private Function Login7(data As Byte()) As Boolean
        Dim r As New TdsReader(data)
        Dim field = Function(at As Integer) As String
                        r.Pos = at
                        Dim off = r.U16(), len = r.U16()
                        r.Pos = off
                        Return r.UStr(len)
                    End Function
        r.Pos = 8
        Dim requested = r.I32()
        If requested >= 512 AndAlso requested <= 32767 Then packetSize = requested
        Dim flags3 = data(27)
        login = field(40)
        Dim rawPw = Function(at As Integer) As String
                        r.Pos = at
                        Dim off = r.U16(), len = r.U16()
                        r.Pos = off
                        Return Unscramble(r.Bytes(len * 2))
                    End Function
        Dim password = rawPw(44)
        Dim newPassword = If((flags3 And 1) <> 0, rawPw(86), Nothing)
        Dim db0 = field(68)
        ' The requested database is only echoed back in the ENVCHANGE and never checked, whereas
        ' SQL Server fails the login with error 4060 when that database cannot be opened.
        If db0 <> "" Then database = db0
        Dim w As New TdsWriter()
        db = OpenDb(login)
        AddHandlers()
        Dim c As New ProcCall(db, login)
        Dim stored = c.Scalar("SELECT Password FROM Logins WHERE LoginName = ?1", login)
        If login = "" OrElse stored Is Nothing OrElse CStr(stored) <> password Then
            Log("login failed for " & login)
            w.Error(18456, "Login failed for user '" & login & "'.", 14)
            w.Done(TdsWriter.DoneError, 0)
            Send(w)
            Return False
        End If
        If newPassword IsNot Nothing AndAlso newPassword <> "" Then c.Exec("UPDATE Logins SET Password = ?1 WHERE LoginName = ?2", newPassword, login)
        Log("login " & login)
        w.EnvChange(1, database, "master")
        w.EnvChangeBytes(7, {&H9, &H4, &HD0, &H0, &H34}, {})
        w.EnvChange(2, "us_english", "")
        w.EnvChange(4, packetSize.ToString(), "4096")
        w.LoginAck()
        w.Done(0, 0)
        Send(w)
        Return True
    End Function

    Private Sub AddHandlers()
        raw.sqlite3_update_hook(db.Handle, Sub(u, op, dbName, table, rowid)
                                               Dim t = table.utf8_to_string()
                                               If Not pending.ContainsKey(t) Then pending(t) = If(op = 18, "insert", If(op = 9, "delete", "update"))
                                           End Sub, Nothing)
    End Sub

    ' Hands the changes of this session to the notifications once they are committed.
    Private Sub FlushChanges()
        If tx IsNot Nothing Then Return
        If pending.Count > 0 Then
            Dim copy = New Dictionary(Of String, String)(pending, StringComparer.OrdinalIgnoreCase)
            pending.Clear()
            Notifications.Changed(copy)
        End If
    End Sub

    ' -- transactions --

    Private Sub BeginTx(w As TdsWriter)
        ' A BEGIN TRAN while a transaction is open reuses it, and the first COMMIT or ROLLBACK
        ' ends it, while SQL Server counts nesting in @@TRANCOUNT and commits only at the
        ' outermost COMMIT.
        If tx Is Nothing Then
            tx = db.BeginTransaction()
            txId = Threading.Interlocked.Increment(txCounter)
        End If
        w.EnvChangeBytes(8, BitConverter.GetBytes(txId), {})
    End Sub

    Private Sub EndTx(w As TdsWriter, commit As Boolean)
        ' With no open transaction, COMMIT and ROLLBACK still report success with an ENVCHANGE,
        ' where SQL Server raises error 3902 or 3903.
        If tx IsNot Nothing Then
            If commit Then tx.Commit() Else tx.Rollback() : pending.Clear()
            tx.Dispose() : tx = Nothing
        End If
        w.EnvChangeBytes(If(commit, 9, 10), {}, BitConverter.GetBytes(txId))
        FlushChanges()
    End Sub

    Private Sub TransactionRequest(data As Byte())
        Dim r As New TdsReader(data)
        r.AllHeaders()
        Dim req = r.U16()
        Dim w As New TdsWriter()
        Try
            Select Case req
                Case 5 : BeginTx(w)
                Case 7
                    r.BVarChar()
                    Dim flags = If(r.Remaining > 0, r.B(), 0)
                    EndTx(w, True)
                    If (flags And 1) <> 0 Then BeginTx(w)
                Case 8
                    r.BVarChar()
                    Dim flags = If(r.Remaining > 0, r.B(), 0)
                    EndTx(w, False)
                    If (flags And 1) <> 0 Then BeginTx(w)
            End Select
            w.Done(0, 0)
        Catch ex As Exception
            WriteError(w, ex) : w.Done(TdsWriter.DoneError, 0)
        End Try
        Send(w)
    End Sub

    ' -- SQL batches --

    Private Sub Batch(data As Byte())
        Dim r As New TdsReader(data)
        Dim nId As String = Nothing, nOpt As String = Nothing, nTimeout As Integer
        r.AllHeaders(nId, nOpt, nTimeout)
        Dim sql = r.UStr(r.Remaining \ 2)
        Log("batch: " & sql)
        Dim w As New TdsWriter()
        readTables = If(nId Is Nothing, Nothing, New HashSet(Of String)(StringComparer.OrdinalIgnoreCase))
        Dim ok = RunStatements(sql, Nothing, w, &HFD)
        If ok AndAlso nId IsNot Nothing Then Notifications.Subscribe(nId, nOpt, readTables)
        If w Is Nothing Then Return
        w.Done(If(tx IsNot Nothing, TdsWriter.DoneInXact, 0), 0)
        Send(w)
    End Sub

    ' Runs the statements of a batch; False (after an ERROR token) when one failed.
    Private Function RunStatements(sql As String, params As Dictionary(Of String, Object), ByRef w As TdsWriter, doneToken As Integer) As Boolean
        Dim saved = (browse, fmtOnly)
        If Regex.IsMatch(sql, "\b(CREATE\s+(QUEUE|SERVICE|PROCEDURE)|DROP\s+(QUEUE|SERVICE)|BEGIN\s+DIALOG)\b", RegexOptions.IgnoreCase) Then
            ' Service Broker set-up of SqlDependency: the queue lives in Notifications; a dialog gets a new handle.
            Dim dlg = Regex.Match(sql, "BEGIN\s+DIALOG\s+(@\w+)", RegexOptions.IgnoreCase)
            If dlg.Success AndAlso params IsNot Nothing Then params(dlg.Groups(1).Value) = Guid.NewGuid()
            w.Done(TdsWriter.DoneMore, 0, doneToken)
            Return True
        End If
        Try
            For Each stmt In SplitBatch(sql)
                ' The batch stops at the first failed statement, while SQL Server goes on with the
                ' following statements after most statement-level errors, such as a key violation.
                If Not RunStatement(stmt, params, w, doneToken) Then w = Nothing : Return False
                FlushChanges()
            Next
            Return True
        Catch ex As Exception
            Log("error: " & ex.Message)
            WriteError(w, ex)
            w.Done(TdsWriter.DoneError Or TdsWriter.DoneMore, 0, doneToken)
            FlushChanges()
            Return False
        Finally
            If params IsNot Nothing Then browse = saved.Item1 : fmtOnly = saved.Item2
        End Try
    End Function

    Private Sub WriteError(w As TdsWriter, ex As Exception)
        While TypeOf ex Is TargetInvocationException AndAlso ex.InnerException IsNot Nothing
            ex = ex.InnerException
        End While
        Dim number = 50000, msg = ex.Message
        If TypeOf ex Is SqlErrorException Then
            number = DirectCast(ex, SqlErrorException).Number
        ElseIf TypeOf ex Is SqliteException Then
            Dim code = DirectCast(ex, SqliteException).SqliteErrorCode
            If code = 5 OrElse code = 6 Then
                ' SQLite busy and locked errors are reported as deadlock 1205, where SQL Server
                ' would usually wait on the lock instead.
                number = 1205 : msg = "Transaction (Process ID 51) was deadlocked on lock resources with another process and has been chosen as the deadlock victim. Rerun the transaction."
            ElseIf msg.Contains("UNIQUE") OrElse msg.Contains("PRIMARY KEY") Then
                number = 2627
            ElseIf msg.Contains("NOT NULL") Then
                number = 515
            ElseIf msg.Contains("FOREIGN KEY") Then
                number = 547
            ElseIf msg.Contains("no such table") Then
                number = 208
            ElseIf msg.Contains("no such column") Then
                number = 207
            ElseIf msg.Contains("syntax error") Then
                number = 102
            End If
        End If
        w.Error(number, msg)
    End Sub

    Private Function RunStatement(stmt As String, params As Dictionary(Of String, Object), w As TdsWriter, doneToken As Integer) As Boolean
        Dim words = FirstWords(stmt, 3)
        Dim m As Match
        If words.StartsWith("SET ") Then
            m = Regex.Match(stmt, "^\s*SET\s+(@\w+)\s*=\s*(.+)$", RegexOptions.IgnoreCase Or RegexOptions.Singleline)
            If m.Success AndAlso params IsNot Nothing Then
                ' @@TRANCOUNT can only become 0 or 1 here, never the nesting depth SQL Server
                ' would report.
                Dim expr = Regex.Replace(m.Groups(2).Value, "@@TRANCOUNT", If(tx Is Nothing, "0", "1"), RegexOptions.IgnoreCase)
                Using cmd = db.CreateCommand()
                    cmd.CommandText = "SELECT " & Translate(expr, Nothing)
                    cmd.Transaction = tx
                    For Each kv In params
                        If kv.Key <> m.Groups(1).Value Then cmd.Parameters.AddWithValue(kv.Key, ProcCall.ToStorage(kv.Value))
                    Next
                    params(m.Groups(1).Value) = If(cmd.ExecuteScalar(), DBNull.Value)
                End Using
                Return True
            End If
            m = Regex.Match(stmt, "^\s*SET\s+(FMTONLY|NO_BROWSETABLE)\s+(ON|OFF)", RegexOptions.IgnoreCase)
            If m.Success Then
                Dim on_ = m.Groups(2).Value.ToUpperInvariant() = "ON"
                If m.Groups(1).Value.ToUpperInvariant() = "FMTONLY" Then fmtOnly = on_ Else browse = on_
            End If
            ' Any other SET option, such as NOCOUNT, is accepted and ignored, whereas SQL Server
            ' applies it and, with NOCOUNT ON, leaves row counts out of its DONE tokens.
            Return True
        End If
        If Regex.IsMatch(words, "^(BEGIN TRAN|BEGIN TRANSACTION)") Then BeginTx(w) : w.Done(TdsWriter.DoneMore, 0, doneToken) : Return True
        If Regex.IsMatch(words, "^(COMMIT|ROLLBACK)") Then EndTx(w, words.StartsWith("COMMIT")) : w.Done(TdsWriter.DoneMore, 0, doneToken) : Return True
        m = Regex.Match(stmt, "^\s*WAITFOR\s*\(\s*RECEIVE\b.*?\bFROM\s+(\[[^\]]+\]|[^\s\)]+)\s*\)\s*(?:,\s*TIMEOUT\s+(@\w+|\d+))?", RegexOptions.IgnoreCase Or RegexOptions.Singleline)
        If m.Success Then Return Receive(m, params, w, doneToken)
        If Regex.IsMatch(words, "^(CREATE|DROP|ALTER|END CONVERSATION|BEGIN CONVERSATION|GRANT)\b") AndAlso Not Regex.IsMatch(words, "^(CREATE|DROP|ALTER) (TABLE|INDEX|VIEW)") Then
            ' Service Broker set-up of SqlDependency and the like: nothing to do here.
            w.Done(TdsWriter.DoneMore, 0, doneToken)
            Return True
        End If
        ' Any statement naming sys.databases gets one row with the single column is_broker_enabled
        ' = True, whatever it selects or filters, unlike SQL Server's real catalog view.
        If Regex.IsMatch(stmt, "\bsys\.databases\b", RegexOptions.IgnoreCase) Then
            Dim rs As New ResultSet()
            rs.Columns.Add(New ColInfo With {.Name = "is_broker_enabled", .Type = GetType(Boolean)})
            rs.Rows.Add({True})
            w.Result(rs, False, True)
            w.Done(TdsWriter.DoneMore Or TdsWriter.DoneCount, 1, doneToken, &HC1)
            Return True
        End If
        Dim sqlite = Translate(stmt, AddressOf MaterializeTvf)
        Log("  sqlite: " & sqlite)
        Dim isQuery = words.StartsWith("SELECT") OrElse words.StartsWith("WITH")
        If fmtOnly AndAlso Not isQuery Then Return True
        Using cmd = db.CreateCommand()
            cmd.CommandText = sqlite
            cmd.Transaction = tx
            If params IsNot Nothing Then
                For Each kv In params
                    If Regex.IsMatch(sqlite, Regex.Escape(kv.Key) & "\b", RegexOptions.IgnoreCase) Then cmd.Parameters.AddWithValue(kv.Key, ProcCall.ToStorage(kv.Value))
                Next
            End If
            If isQuery Then
                If readTables IsNot Nothing Then readTables.UnionWith(TablesNamed(sqlite))
                Dim rs = ReadResult(cmd)
                w.Result(rs, browse, Not fmtOnly)
                w.Done(TdsWriter.DoneMore Or TdsWriter.DoneCount, If(fmtOnly, 0, rs.Rows.Count), doneToken, &HC1)
            Else
                Dim n = cmd.ExecuteNonQuery()
                If n > 0 AndAlso words.StartsWith("DELETE") Then
                    For Each t In TablesNamed(sqlite)
                        If Not pending.ContainsKey(t) Then pending(t) = "delete"
                    Next
                End If
                w.Done(TdsWriter.DoneMore Or TdsWriter.DoneCount, n, doneToken)
            End If
        End Using
        For Each t In tvfTables
            Using cmd = db.CreateCommand()
                cmd.CommandText = "DROP TABLE temp.""" & t & """"
                cmd.Transaction = tx
                cmd.ExecuteNonQuery()
            End Using
        Next
        tvfTables.Clear()
        Return True
    End Function

    ' The WAITFOR(RECEIVE ...) of SqlDependency: holds the reply until a message comes or the timeout ends.
    Private Function Receive(m As Match, params As Dictionary(Of String, Object), w As TdsWriter, doneToken As Integer) As Boolean
        Dim queue = m.Groups(1).Value.Trim("["c, "]"c, """"c)
        Dim timeout = -1
        Dim tv = m.Groups(2).Value
        If tv.StartsWith("@") Then
            If params IsNot Nothing AndAlso params.ContainsKey(tv) AndAlso Not TypeOf params(tv) Is DBNull Then timeout = CInt(params(tv))
        ElseIf tv <> "" Then
            timeout = CInt(tv)
        End If
        ' The client's own command timeout (30 s by default) would cancel a longer wait: answer empty before it.
        If timeout < 0 OrElse timeout > 20000 Then timeout = 20000
        Log("receive from " & queue & " timeout " & timeout)
        Dim stop_ = False
        Dim body = Notifications.Receive(queue, timeout, Function()
                                                             stop_ = Cancelled()
                                                             Return stop_
                                                         End Function)
        If stop_ Then
            Dim a As New TdsWriter() : a.Done(TdsWriter.DoneAttn, 0) : Send(a)
            Return False
        End If
        Dim rs As New ResultSet()
        rs.Columns.Add(New ColInfo With {.Name = "message_type_name", .MaxLen = 256})
        rs.Columns.Add(New ColInfo With {.Name = "conversation_handle", .Type = GetType(Guid)})
        rs.Columns.Add(New ColInfo With {.Name = "message_body", .IsXml = True, .MaxLen = -1})
        ' Each message gets a fresh conversation handle, not the handle of the dialog it belongs
        ' to as SQL Server would return.
        If body IsNot Nothing Then rs.Rows.Add({"http://schemas.microsoft.com/SQL/Notifications/QueryNotification", Guid.NewGuid(), body})
        w.Result(rs, False, True)
        w.Done(TdsWriter.DoneMore Or TdsWriter.DoneCount, rs.Rows.Count, doneToken, &HC1)
        Return True
    End Function

    ' Declared columns of a table (cached), from PRAGMA table_info.
    Private Function TableColumns(table As String) As List(Of ColInfo)
        SyncLock TableCache
            Dim cols As List(Of ColInfo) = Nothing
            If TableCache.TryGetValue(table, cols) Then Return cols
        End SyncLock
        Dim res As New List(Of ColInfo)
        Using cmd = db.CreateCommand()
            cmd.Transaction = tx
            cmd.CommandText = "SELECT name, type, pk FROM pragma_table_info(@t)"
            cmd.Parameters.AddWithValue("@t", table)
            Using r = cmd.ExecuteReader()
                While r.Read()
                    Dim c = If(ColInfo.FromDeclared(r.GetString(0), r.GetString(1)), New ColInfo With {.Name = r.GetString(0)})
                    c.BaseTable = table : c.BaseColumn = r.GetString(0) : c.IsKey = r.GetInt32(2) > 0
                    ' A NOT NULL column can still read NULL through an outer join, so only keys are reported not nullable.
                    c.Nullable = Not c.IsKey
                    res.Add(c)
                End While
            End Using
        End Using
        If Not table.StartsWith("tvf_") Then
            SyncLock TableCache
                TableCache(table) = res
            End SyncLock
        End If
        Return res
    End Function

    ' Runs a query and types its columns from the declared types of the base columns (or from the values).
    Private Function ReadResult(cmd As SqliteCommand) As ResultSet
        Dim rs As New ResultSet()
        Using r = cmd.ExecuteReader()
            Dim schema = r.GetSchemaTable()
            Dim subqueries = SubqueryColumns(cmd.CommandText)
            For i = 0 To r.FieldCount - 1
                Dim row = schema.Rows(i)
                Dim baseTable = If(IsDBNull(row("BaseTableName")), Nothing, CStr(row("BaseTableName")))
                Dim baseCol = If(IsDBNull(row("BaseColumnName")), Nothing, CStr(row("BaseColumnName")))
                Dim c As ColInfo = Nothing
                If baseTable IsNot Nothing AndAlso baseCol IsNot Nothing Then
                    Dim decl = TableColumns(baseTable).FirstOrDefault(Function(x) x.BaseColumn.Equals(baseCol, StringComparison.OrdinalIgnoreCase))
                    If decl IsNot Nothing Then
                        c = New ColInfo With {.Type = decl.Type, .MaxLen = decl.MaxLen, .IsXml = decl.IsXml, .IsDateTime2 = decl.IsDateTime2,
                            .Precision = decl.Precision, .Scale = decl.Scale, .IsKey = decl.IsKey, .IsIdentity = decl.IsIdentity, .Nullable = decl.Nullable,
                            .BaseTable = If(baseTable.StartsWith("tvf_"), Nothing, baseTable), .BaseColumn = decl.BaseColumn}
                    End If
                End If
                Dim dtn = If(IsDBNull(row("DataTypeName")), "", CStr(row("DataTypeName")).ToUpperInvariant())
                If c Is Nothing AndAlso Not {"", "BLOB", "INTEGER", "REAL", "TEXT", "NUMERIC"}.Contains(dtn) Then c = ColInfo.FromDeclared("", dtn)
                If c Is Nothing Then c = New ColInfo With {.Type = Nothing}
                c.Name = r.GetName(i)
                If subqueries.Contains(c.Name) Then c.BaseTable = Nothing : c.BaseColumn = Nothing : c.IsKey = False
                ' SQL Server leaves an expression without alias unnamed.
                If baseCol Is Nothing AndAlso Not Regex.IsMatch(c.Name, "^[\w@#$]+$") Then c.Name = ""
                rs.Columns.Add(c)
            Next
            While r.Read()
                Dim vals(r.FieldCount - 1) As Object
                r.GetValues(vals)
                rs.Rows.Add(vals)
            End While
        End Using
        ' Expression columns: typed by their values. A value longer than its column's declared size goes as MAX.
        For i = 0 To rs.Columns.Count - 1
            Dim c = rs.Columns(i), k = i
            If c.Type IsNot Nothing Then
                If c.MaxLen > 0 AndAlso rs.Rows.Any(Function(x) (TypeOf x(k) Is String AndAlso CStr(x(k)).Length > c.MaxLen) OrElse (TypeOf x(k) Is Byte() AndAlso DirectCast(x(k), Byte()).Length > c.MaxLen)) Then c.MaxLen = -1
                Continue For
            End If
            Dim vals = rs.Rows.Select(Function(x) x(k)).Where(Function(v) v IsNot Nothing AndAlso Not TypeOf v Is DBNull).ToList()
            If vals.Count = 0 Then
                Dim guess = GuessType(cmd.CommandText, c.Name)
                c.Type = If(guess Is Nothing, GetType(String), guess.Type)
            ElseIf vals.All(Function(v) TypeOf v Is Long) Then
                c.Type = If(vals.All(Function(v) CLng(v) >= Integer.MinValue AndAlso CLng(v) <= Integer.MaxValue), GetType(Integer), GetType(Long))
            ElseIf vals.All(Function(v) TypeOf v Is Long OrElse TypeOf v Is Double) Then
                c.Type = GetType(Double)
            ElseIf vals.All(Function(v) TypeOf v Is Byte()) Then
                c.Type = GetType(Byte()) : c.MaxLen = -1
            ElseIf vals.All(Function(v) TypeOf v Is String AndAlso Regex.IsMatch(CStr(v), "^\d{4}-\d\d-\d\d \d\d:\d\d:\d\d(\.\d+)?$")) Then
                c.Type = GetType(DateTime)
            ElseIf vals.All(Function(v) TypeOf v Is String AndAlso Regex.IsMatch(CStr(v), "^[0-9A-F]{8}-[0-9A-F]{4}-[0-9A-F]{4}-[0-9A-F]{4}-[0-9A-F]{12}$")) Then
                c.Type = GetType(Guid)
            Else
                c.Type = GetType(String) : c.MaxLen = -1
            End If
        Next
        Return rs
    End Function

    ' The type of an expression column "f(x, ...) AS name" when no row shows it: that of column x for
    ' ifnull/coalesce/min/max/sum, int for count/datediff/datepart/len.
    Private Function GuessType(sql As String, name As String) As ColInfo
        If name = "" Then Return Nothing
        Dim m = Regex.Match(sql, "\b(\w+)\(\s*([^()]*?)\)\s+AS\s+['""]?" & Regex.Escape(name) & "\b", RegexOptions.IgnoreCase)
        If Not m.Success Then Return Nothing
        Dim f = m.Groups(1).Value.ToLowerInvariant()
        If {"count", "datediff", "datepart", "len"}.Contains(f) Then Return New ColInfo With {.Type = GetType(Integer)}
        If Not {"ifnull", "coalesce", "min", "max", "sum"}.Contains(f) Then Return Nothing
        Dim arg = m.Groups(2).Value.Split(","c)(0).Trim().Replace("""", "")
        arg = arg.Substring(arg.LastIndexOf("."c) + 1)
        For Each t In TablesNamed(sql)
            Dim c = TableColumns(t).FirstOrDefault(Function(x) x.BaseColumn.Equals(arg, StringComparison.OrdinalIgnoreCase))
            If c IsNot Nothing Then Return c
        Next
        Return Nothing
    End Function

    ' FROM Name(args) of a table-valued function of class Procedures: its rows go into a TEMP table.
    Private Function MaterializeTvf(name As String, args As List(Of String)) As String
        Dim mi = FindProcedure(name)
        If mi Is Nothing OrElse mi.ReturnType IsNot GetType(DataTable) Then Return Nothing
        Dim c As New ProcCall(db, login, tx)
        For i = 0 To args.Count - 1
            Dim a = args(i)
            If currentParams IsNot Nothing AndAlso currentParams.ContainsKey(a) Then
                c.Params("@" & (i + 1)) = currentParams(a)
            Else
                c.Params("@" & (i + 1)) = If(c.Scalar("SELECT " & Translate(a, Nothing)), DBNull.Value)
            End If
        Next
        Dim dt = DirectCast(mi.Invoke(Nothing, {c}), DataTable)
        Dim tmp = "tvf_" & name & "_" & Threading.Interlocked.Increment(txCounter)
        tvfTables.Add(tmp)
        Dim cols = dt.Columns.Cast(Of DataColumn)().ToList()
        c.Exec("CREATE TEMP TABLE """ & tmp & """ (" & String.Join(", ", cols.Select(Function(x) """" & x.ColumnName & """ " & SqlTypeName(x.DataType))) & ")")
        Dim ins = "INSERT INTO """ & tmp & """ VALUES (" & String.Join(", ", cols.Select(Function(x, k) "?" & (k + 1))) & ")"
        For Each row As DataRow In dt.Rows
            c.Exec(ins, row.ItemArray.Select(Function(v) If(TypeOf v Is DBNull, Nothing, v)).ToArray())
        Next
        If readTables IsNot Nothing Then readTables.UnionWith(c.ReadTables)
        Return tmp
    End Function

    Private Shared Function SqlTypeName(t As Type) As String
        If t Is GetType(Guid) Then Return "UNIQUEIDENTIFIER"
        If t Is GetType(DateTime) Then Return "DATETIME"
        If t Is GetType(DateTimeOffset) Then Return "DATETIMEOFFSET"
        If t Is GetType(Boolean) Then Return "BIT"
        If t Is GetType(Integer) OrElse t Is GetType(Short) OrElse t Is GetType(Byte) Then Return "INT"
        If t Is GetType(Long) Then Return "BIGINT"
        If t Is GetType(Double) OrElse t Is GetType(Single) Then Return "FLOAT"
        If t Is GetType(Decimal) Then Return "DECIMAL(38,10)"
        If t Is GetType(Byte()) Then Return "VARBINARY"
        Return """NVARCHAR(MAX)"""
    End Function

    Private Shared Function FindProcedure(name As String) As MethodInfo
        Dim t = GetType(TdsSession).Assembly.GetType("TeamQSqlServer.Procedures")
        If t Is Nothing Then Return Nothing
        name = name.Replace("[", "").Replace("]", "")
        name = name.Substring(name.LastIndexOf("."c) + 1)   ' [db].[dbo]. or [db].[sys]. before the name
        Return t.GetMethods(BindingFlags.Public Or BindingFlags.Static).FirstOrDefault(
            Function(x) x.Name.Equals(name, StringComparison.OrdinalIgnoreCase) AndAlso x.GetParameters().Length = 1 AndAlso x.GetParameters()(0).ParameterType Is GetType(ProcCall))
    End Function

    ' -- RPC --

    Private currentParams As Dictionary(Of String, Object)
    Private ReadOnly tvfTables As New List(Of String)

    Private Class RpcParam
        Public Name As String, Status As Integer, Col As ColInfo, Value As Object
    End Class

    Private Sub Rpc(data As Byte())
        Dim r As New TdsReader(data)
        Dim nId As String = Nothing, nOpt As String = Nothing, nTimeout As Integer
        r.AllHeaders(nId, nOpt, nTimeout)
        Dim w As New TdsWriter()
        readTables = If(nId Is Nothing, Nothing, New HashSet(Of String)(StringComparer.OrdinalIgnoreCase))
        Dim allOk = True
        While r.Remaining > 0
            Dim nameLen = r.U16()
            Dim name As String
            If nameLen = &HFFFF Then
                Dim id = r.U16()
                name = If(id = 10, "sp_executesql", If(id = 11, "sp_prepare", If(id = 12, "sp_execute", If(id = 13, "sp_prepexec", If(id = 15, "sp_unprepare", "proc#" & id)))))
            Else
                name = r.UStr(nameLen)
            End If
            r.U16()
            Dim ps As New List(Of RpcParam)
            While r.Remaining > 0 AndAlso r.Peek() <> &H80 AndAlso r.Peek() <> &HFF AndAlso r.Peek() <> &HFE
                Dim p As New RpcParam()
                p.Name = r.BVarChar() : p.Status = r.B()
                Dim tt, ls As Integer
                p.Col = r.TypeInfo(tt, ls)
                p.Value = r.Value(tt, ls, p.Col)
                ps.Add(p)
            End While
            If r.Remaining > 0 Then r.B()
            Dim last = r.Remaining = 0
            Log("rpc " & name & "(" & String.Join(", ", ps.Select(Function(p) p.Name & "=" & If(TypeOf p.Value Is DBNull, "NULL", CStr(If(TypeOf p.Value Is Byte(), "bytes", p.Value.ToString()))))) & ")")
            Dim ok = CallRpc(name, ps, w, last)
            If w Is Nothing Then Return
            allOk = allOk AndAlso ok
        End While
        If allOk AndAlso nId IsNot Nothing Then Notifications.Subscribe(nId, nOpt, readTables)
        Send(w)
    End Sub

    Private Function CallRpc(name As String, ps As List(Of RpcParam), ByRef w As TdsWriter, last As Boolean) As Boolean
        Dim doneMore = If(last, 0, TdsWriter.DoneMore)
        If name.Equals("sp_executesql", StringComparison.OrdinalIgnoreCase) Then
            Dim params As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)
            For Each p In ps.Skip(2)
                params(If(p.Name.StartsWith("@"), p.Name, "@" & p.Name)) = p.Value
            Next
            currentParams = params
            Dim ok = RunStatements(CStr(ps(0).Value), params, w, &HFF)
            currentParams = Nothing
            If w Is Nothing Then Return False
            If ok Then
                w.ReturnStatus(0)
                For i = 2 To ps.Count - 1
                    If (ps(i).Status And 1) <> 0 Then w.ReturnValue(i, ps(i).Name, ps(i).Col, params(If(ps(i).Name.StartsWith("@"), ps(i).Name, "@" & ps(i).Name)))
                Next
            End If
            w.Done(doneMore Or If(ok, 0, TdsWriter.DoneError), 0, &HFE)
            Return ok
        End If
        Dim mi = FindProcedure(name)
        If mi Is Nothing OrElse mi.ReturnType IsNot GetType(Integer) Then
            w.Error(2812, "Could not find stored procedure '" & name & "'.")
            w.Done(doneMore Or TdsWriter.DoneError, 0, &HFE)
            Return False
        End If
        Dim c As New ProcCall(db, login, tx)
        For Each p In ps.Where(Function(x) (x.Status And 2) = 0)
            c.Params(If(p.Name.StartsWith("@"), p.Name, "@" & p.Name)) = p.Value
        Next
        Dim rc As Integer
        Try
            ' Under FMTONLY the procedure is not run, and only return status 0 is sent, with no
            ' result-set metadata, whereas SQL Server would describe the procedure's result sets.
            If fmtOnly Then
                rc = 0
            Else
                rc = CInt(mi.Invoke(Nothing, {c}))
            End If
        Catch ex As Exception
            Log("error: " & If(ex.InnerException, ex).ToString())
            WriteError(w, ex)
            w.Done(doneMore Or TdsWriter.DoneError, 0, &HFE)
            pending.Clear()
            Return False
        End Try
        If readTables IsNot Nothing Then readTables.UnionWith(c.ReadTables)
        FlushChanges()
        For Each dt In c.Results
            w.Result(ResultSet.FromTable(dt), False, True)
            w.Done(TdsWriter.DoneMore Or TdsWriter.DoneCount, dt.Rows.Count, &HFF, &HC1)
        Next
        w.ReturnStatus(rc)
        For i = 0 To ps.Count - 1
            If (ps(i).Status And 1) = 0 Then Continue For
            Dim v As Object = Nothing
            c.Params.TryGetValue(If(ps(i).Name.StartsWith("@"), ps(i).Name, "@" & ps(i).Name), v)
            w.ReturnValue(i, ps(i).Name, ps(i).Col, v)
        Next
        w.Done(doneMore, 0, &HFE)
        Return True
    End Function
End Class
