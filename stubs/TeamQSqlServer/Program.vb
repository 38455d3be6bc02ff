' Stand-in of the TeamQ SQL Server for this machine: a small TDS server (what System.Data.SqlClient
' speaks) that keeps the TeamQ database in SQLite. Start: TeamQSqlServer [--port 1433] [--db teamq.db]
' The database file is made from Schema.sql (beside the program) when it does not exist.

Public Module Program
    Public DbPath As String = "teamq.db"
    Public Verbose As Boolean
    Private Const DateFmt As String = "yyyy-MM-dd HH:mm:ss.fff"

    Public Function Main(args As String()) As Integer
        Dim port = 1433
        For i = 0 To args.Length - 1
            Select Case args(i).ToLowerInvariant()
                Case "--port" : port = CInt(args(i + 1))
                Case "--db" : DbPath = args(i + 1)
                Case "--verbose" : Verbose = True
            End Select
        Next
        SQLitePCL.Batteries_V2.Init()
        If Not IO.File.Exists(DbPath) Then CreateDatabase()
        Dim listener As New TcpListener(IPAddress.Loopback, port)
        listener.Start()
        Console.WriteLine("TeamQ SQL Server stand-in listening on 127.0.0.1:" & port & ", database " & IO.Path.GetFullPath(DbPath))
        Do
            Dim client = listener.AcceptTcpClient()
            Dim t As New Thread(Sub() Call New TdsSession(client).Run()) With {.IsBackground = True}
            t.Start()
        Loop
    End Function

    Public Sub Log(s As String)
        If Verbose Then Console.WriteLine(Date.Now.ToString("HH:mm:ss.fff") & " " & s)
    End Sub

    Private Sub CreateDatabase()
        Dim schema = IO.Path.Combine(AppContext.BaseDirectory, "Schema.sql")
        If Not IO.File.Exists(schema) Then schema = "Schema.sql"
        Using c = OpenDb(Nothing)
            Using cmd = c.CreateCommand()
                cmd.CommandText = "PRAGMA journal_mode=WAL;"
                cmd.ExecuteNonQuery()
                cmd.CommandText = IO.File.ReadAllText(schema)
                cmd.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    ' A connection to the store with the T-SQL functions that translated statements call.
    Public Function OpenDb(login As String) As SqliteConnection
        Dim c As New SqliteConnection("Data Source=" & DbPath & ";Default Timeout=15")
        c.Open()
        Using cmd = c.CreateCommand()
            cmd.CommandText = "PRAGMA busy_timeout=15000;"
            cmd.ExecuteNonQuery()
        End Using
        c.CreateFunction("getdate", Function() Date.Now.ToString(DateFmt, CultureInfo.InvariantCulture))
        c.CreateFunction("getutcdate", Function() Date.UtcNow.ToString(DateFmt, CultureInfo.InvariantCulture))
        c.CreateFunction("sysdatetimeoffset", Function() ProcCall.ToStorage(DateTimeOffset.Now))
        c.CreateFunction("newid", Function() Guid.NewGuid().ToString("D").ToUpperInvariant())
        c.CreateFunction("suser_sname", Function() login)
        c.CreateFunction("len", Function(a As Object) If(a Is Nothing OrElse TypeOf a Is DBNull, Nothing, CObj(CLng(a.ToString().TrimEnd().Length))))
        c.CreateFunction("datediff", Function(u As String, a As Object, b As Object) DateDiff(u, a, b))
        c.CreateFunction("dateadd", Function(u As String, n As Object, d As Object) DateAdd(u, n, d))
        c.CreateFunction("datepart", Function(u As String, d As Object) DatePart(u, d))
        c.CreateFunction("tsql_convert", Function(t As String, v As Object) TsqlConvert(t, v))
        ' The style argument is ignored here, so CONVERT with a style gives the same text as
        ' without one, unlike SQL Server, where the style chooses the date or number format.
        c.CreateFunction("tsql_convert", Function(t As String, v As Object, style As Object) TsqlConvert(t, v))
        c.CreateFunction("xml_value", Function(x As Object, path As String, t As String) XmlValue(x, path))
        Return c
    End Function

    Private Function IsNull(v As Object) As Boolean
        Return v Is Nothing OrElse TypeOf v Is DBNull
    End Function

    Public Function ToDate(v As Object) As DateTime
        If TypeOf v Is DateTime Then Return DirectCast(v, DateTime)
        Dim s = v.ToString()
        Dim dto As DateTimeOffset
        If s.Length > 24 AndAlso DateTimeOffset.TryParse(s, CultureInfo.InvariantCulture, DateTimeStyles.None, dto) Then Return dto.DateTime
        Return DateTime.Parse(s, CultureInfo.InvariantCulture)
    End Function

    Private Function DateDiff(u As String, a As Object, b As Object) As Object
        If IsNull(a) OrElse IsNull(b) Then Return Nothing
        Dim x = ToDate(a), y = ToDate(b)
        Select Case u
            Case "year", "yy", "yyyy" : Return CLng(y.Year - x.Year)
            Case "quarter", "qq", "q" : Return CLng((y.Year - x.Year) * 4 + (y.Month - 1) \ 3 - (x.Month - 1) \ 3)
            Case "month", "mm", "m" : Return CLng((y.Year - x.Year) * 12 + y.Month - x.Month)
            Case "day", "dd", "d", "dayofyear", "dy", "y" : Return CLng((y.Date - x.Date).TotalDays)
            Case "week", "wk", "ww" : Return CLng(Math.Floor((y.Date.AddDays(-CInt(y.DayOfWeek)) - x.Date.AddDays(-CInt(x.DayOfWeek))).TotalDays / 7))
            Case "hour", "hh" : Return CLng(Math.Floor((Trunc(y, TimeSpan.TicksPerHour) - Trunc(x, TimeSpan.TicksPerHour)).TotalHours))
            Case "minute", "mi", "n" : Return CLng((Trunc(y, TimeSpan.TicksPerMinute) - Trunc(x, TimeSpan.TicksPerMinute)).TotalMinutes)
            Case "millisecond", "ms" : Return CLng((y - x).TotalMilliseconds)
            ' Any unit not listed, including microsecond and nanosecond, is counted in seconds
            ' here; SQL Server counts those in their own unit and rejects a name it does not know.
            Case Else : Return CLng((Trunc(y, TimeSpan.TicksPerSecond) - Trunc(x, TimeSpan.TicksPerSecond)).TotalSeconds)
        End Select
    End Function

    Private Function Trunc(d As DateTime, unit As Long) As DateTime
        Return New DateTime(d.Ticks - d.Ticks Mod unit)
    End Function

    Private Function DateAdd(u As String, n As Object, d As Object) As Object
        If IsNull(n) OrElse IsNull(d) Then Return Nothing
        ' k keeps its fraction, so DATEADD(day, 1.5, d) adds 36 hours here, whereas SQL Server
        ' truncates the number to 1 first; year, quarter and month round it with CInt instead.
        Dim x = ToDate(d), k = CDbl(n)
        Select Case u
            Case "year", "yy", "yyyy" : x = x.AddYears(CInt(k))
            Case "quarter", "qq", "q" : x = x.AddMonths(3 * CInt(k))
            Case "month", "mm", "m" : x = x.AddMonths(CInt(k))
            Case "week", "wk", "ww" : x = x.AddDays(7 * k)
            Case "hour", "hh" : x = x.AddHours(k)
            Case "minute", "mi", "n" : x = x.AddMinutes(k)
            Case "second", "ss", "s" : x = x.AddSeconds(k)
            Case "millisecond", "ms" : x = x.AddMilliseconds(k)
            Case Else : x = x.AddDays(k)
        End Select
        Return x.ToString(DateFmt, CultureInfo.InvariantCulture)
    End Function

    Private Function DatePart(u As String, d As Object) As Object
        If IsNull(d) Then Return Nothing
        If u = "tzoffset" OrElse u = "tz" Then
            Dim dto As DateTimeOffset
            If DateTimeOffset.TryParse(d.ToString(), CultureInfo.InvariantCulture, DateTimeStyles.None, dto) Then Return CLng(dto.Offset.TotalMinutes)
            Return 0L
        End If
        Dim x = ToDate(d)
        Select Case u
            Case "year", "yy", "yyyy" : Return CLng(x.Year)
            Case "quarter", "qq", "q" : Return CLng((x.Month - 1) \ 3 + 1)
            Case "month", "mm", "m" : Return CLng(x.Month)
            Case "dayofyear", "dy", "y" : Return CLng(x.DayOfYear)
            Case "weekday", "dw" : Return CLng(x.DayOfWeek) + 1
            Case "hour", "hh" : Return CLng(x.Hour)
            Case "minute", "mi", "n" : Return CLng(x.Minute)
            Case "second", "ss", "s" : Return CLng(x.Second)
            Case "millisecond", "ms" : Return CLng(x.Millisecond)
            ' week and iso_week are not among the cases, so they give the day of the month here,
            ' unlike SQL Server, which returns the week number.
            Case Else : Return CLng(x.Day)
        End Select
    End Function

    Private Function TsqlConvert(t As String, v As Object) As Object
        If IsNull(v) Then Return Nothing
        Dim typ = ProcCall.TypeOfDeclared(t)
        Try
            If typ Is GetType(Guid) Then Return Guid.Parse(v.ToString()).ToString("D").ToUpperInvariant()
            If typ Is GetType(DateTime) Then
                Dim d = ToDate(v)
                Return If(t.StartsWith("date") AndAlso Not t.StartsWith("datetime"), d.Date, d).ToString(DateFmt, CultureInfo.InvariantCulture)
            End If
            ' Any text other than "0" or "false" gives 1 here, where SQL Server fails to convert a
            ' string such as 'abc' to bit.
            If typ Is GetType(Boolean) Then Return If(v.ToString() = "0" OrElse v.ToString().Equals("false", StringComparison.OrdinalIgnoreCase), 0L, 1L)
            If typ Is GetType(Integer) OrElse typ Is GetType(Long) Then Return CLng(Math.Truncate(CDbl(v)))
            If typ Is GetType(Double) OrElse typ Is GetType(Decimal) Then Return CDbl(v)
            If typ Is GetType(String) Then
                Dim s = If(TypeOf v Is Double, CDbl(v).ToString(CultureInfo.InvariantCulture), v.ToString())
                Dim m = Text.RegularExpressions.Regex.Match(t, "\((\d+)\)")
                If m.Success AndAlso s.Length > CInt(m.Groups(1).Value) Then s = s.Substring(0, CInt(m.Groups(1).Value))
                Return s
            End If
        Catch ex As Exception When TypeOf ex Is FormatException OrElse TypeOf ex Is InvalidCastException
            Throw New SqlErrorException(245, "Conversion failed when converting the value '" & v.ToString() & "' to data type " & t & ".")
        End Try
        Return v
    End Function

    Private Function XmlValue(x As Object, path As String) As Object
        If IsNull(x) OrElse x.ToString().Trim() = "" Then Return Nothing
        Try
            Dim nav = New XPathDocument(New IO.StringReader(x.ToString())).CreateNavigator()
            Dim node = nav.SelectSingleNode(path)
            Return If(node Is Nothing, Nothing, node.Value)
        Catch ex As Exception
            Return Nothing
        End Try
    End Function
End Module
