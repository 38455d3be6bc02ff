' Stand-in of the TeamQ SQL Server for this machine: the small T-SQL -> SQLite translation that the
' statements of the TeamQ programs need ([brackets], dbo., N'..', TOP n, DATEDIFF/DATEADD/DATEPART units,
' CONVERT/CAST, xml .value(), table-valued functions), batch splitting and the tables a query reads.

Public Module SqlTranslator
    Public Enum TokKind
        WS
        Ident
        QIdent
        Str
        Num
        Op
    End Enum

    Public Class Tok
        Public Kind As TokKind
        Public Text As String
        Public Sub New(k As TokKind, t As String)
            Kind = k : Text = t
        End Sub
        Public Function Is_(word As String) As Boolean
            Return Kind = TokKind.Ident AndAlso Text.Equals(word, StringComparison.OrdinalIgnoreCase)
        End Function
        Public ReadOnly Property Name As String
            Get
                Return If(Kind = TokKind.QIdent, Text.Substring(1, Text.Length - 2).Replace("""""", """"), Text)
            End Get
        End Property
    End Class

    Public Function Tokenize(sql As String) As List(Of Tok)
        Dim r As New List(Of Tok)
        Dim i = 0
        While i < sql.Length
            Dim ch = sql(i)
            Dim nx = If(i + 1 < sql.Length, sql(i + 1), ChrW(0))
            If Char.IsWhiteSpace(ch) Then
                While i < sql.Length AndAlso Char.IsWhiteSpace(sql(i)) : i += 1 : End While
                r.Add(New Tok(TokKind.WS, " "))
            ElseIf ch = "-"c AndAlso nx = "-"c Then
                While i < sql.Length AndAlso sql(i) <> vbLf : i += 1 : End While
                r.Add(New Tok(TokKind.WS, " "))
            ElseIf ch = "/"c AndAlso nx = "*"c Then
                Dim e = sql.IndexOf("*/", i + 2)
                i = If(e < 0, sql.Length, e + 2)
                r.Add(New Tok(TokKind.WS, " "))
            ElseIf ch = "'"c OrElse ((ch = "N"c OrElse ch = "n"c) AndAlso nx = "'"c) Then
                If ch <> "'"c Then i += 1
                Dim sb As New StringBuilder("'")
                i += 1
                While i < sql.Length
                    If sql(i) = "'"c Then
                        If i + 1 < sql.Length AndAlso sql(i + 1) = "'"c Then sb.Append("''") : i += 2 : Continue While
                        Exit While
                    End If
                    sb.Append(sql(i)) : i += 1
                End While
                i += 1
                Dim s = sb.Append("'").ToString()
                ' A GUID-shaped literal is rewritten here, with its braces dropped and its letters
                ' upper-cased; SQL Server keeps a string literal as written.
                If Regex.IsMatch(s, "^'\{?[0-9A-Fa-f]{8}-[0-9A-Fa-f]{4}-[0-9A-Fa-f]{4}-[0-9A-Fa-f]{4}-[0-9A-Fa-f]{12}\}?'$") Then s = s.Replace("{", "").Replace("}", "").ToUpperInvariant()
                r.Add(New Tok(TokKind.Str, s))
            ElseIf ch = "["c Then
                ' The name ends at the first ], so the ]] escape that SQL Server accepts inside
                ' brackets is not understood.
                Dim e = sql.IndexOf("]"c, i)
                If e < 0 Then e = sql.Length
                r.Add(New Tok(TokKind.QIdent, """" & sql.Substring(i + 1, e - i - 1).Replace("""", """""") & """"))
                i = e + 1
            ElseIf ch = """"c Then
                Dim e = sql.IndexOf(""""c, i + 1)
                If e < 0 Then e = sql.Length - 1
                r.Add(New Tok(TokKind.QIdent, sql.Substring(i, e - i + 1)))
                i = e + 1
            ElseIf Char.IsLetter(ch) OrElse ch = "_"c OrElse ch = "@"c OrElse ch = "#"c Then
                Dim st = i
                While i < sql.Length AndAlso (Char.IsLetterOrDigit(sql(i)) OrElse "_@#$".IndexOf(sql(i)) >= 0) : i += 1 : End While
                r.Add(New Tok(TokKind.Ident, sql.Substring(st, i - st)))
            ElseIf Char.IsDigit(ch) OrElse (ch = "."c AndAlso Char.IsDigit(nx)) Then
                Dim st = i
                While i < sql.Length AndAlso (Char.IsDigit(sql(i)) OrElse sql(i) = "."c) : i += 1 : End While
                r.Add(New Tok(TokKind.Num, sql.Substring(st, i - st)))
            Else
                Dim two = sql.Substring(i, Math.Min(2, sql.Length - i))
                If two = "<=" OrElse two = ">=" OrElse two = "<>" OrElse two = "!=" Then
                    r.Add(New Tok(TokKind.Op, two)) : i += 2
                Else
                    r.Add(New Tok(TokKind.Op, ch.ToString())) : i += 1
                End If
            End If
        End While
        Return r
    End Function

    Private Function Join(toks As IEnumerable(Of Tok)) As String
        Return String.Concat(toks.Select(Function(t) t.Text)).Trim()
    End Function

    ' The statements of a batch, split at top-level semicolons (CREATE PROCEDURE takes the whole batch).
    Public Function SplitBatch(sql As String) As List(Of String)
        Dim toks = Tokenize(sql)
        Dim res As New List(Of String)
        Dim firstTwo = toks.Where(Function(t) t.Kind <> TokKind.WS).Take(2).Select(Function(t) t.Text.ToUpperInvariant()).ToArray()
        If firstTwo.Length = 2 AndAlso firstTwo(0) = "CREATE" AndAlso (firstTwo(1) = "PROCEDURE" OrElse firstTwo(1) = "PROC") Then
            res.Add(sql.Trim()) : Return res
        End If
        Dim cur As New List(Of Tok), depth = 0
        For Each t In toks
            If t.Kind = TokKind.Op AndAlso t.Text = "(" Then depth += 1
            If t.Kind = TokKind.Op AndAlso t.Text = ")" Then depth -= 1
            If t.Kind = TokKind.Op AndAlso t.Text = ";" AndAlso depth <= 0 Then
                If Join(cur) <> "" Then res.Add(Join(cur))
                cur.Clear()
            ElseIf t.Is_("SET") AndAlso depth <= 0 AndAlso Join(cur) <> "" AndAlso Not cur.First(Function(x) x.Kind <> TokKind.WS).Is_("UPDATE") Then
                ' a SET statement that follows another statement without a semicolon
                res.Add(Join(cur))
                cur.Clear() : cur.Add(t)
            Else
                cur.Add(t)
            End If
        Next
        If Join(cur) <> "" Then res.Add(Join(cur))
        Return res
    End Function

    Public Function FirstWords(stmt As String, n As Integer) As String
        Return String.Join(" ", Tokenize(stmt).Where(Function(t) t.Kind <> TokKind.WS).Take(n).Select(Function(t) t.Text.ToUpperInvariant()))
    End Function

    ' Index of the next non-blank token at or after i (or toks.Count).
    Private Function NextTok(toks As List(Of Tok), i As Integer) As Integer
        While i < toks.Count AndAlso toks(i).Kind = TokKind.WS : i += 1 : End While
        Return i
    End Function

    ' Index of the ")" that closes the "(" at open.
    Private Function Closing(toks As List(Of Tok), open As Integer) As Integer
        Dim depth = 0
        For i = open To toks.Count - 1
            If toks(i).Kind = TokKind.Op AndAlso toks(i).Text = "(" Then depth += 1
            If toks(i).Kind = TokKind.Op AndAlso toks(i).Text = ")" Then
                depth -= 1
                If depth = 0 Then Return i
            End If
        Next
        Return toks.Count - 1
    End Function

    ' The arguments (as token lists) between the parentheses open..close.
    Private Function Args(toks As List(Of Tok), open As Integer, close As Integer) As List(Of List(Of Tok))
        Dim res As New List(Of List(Of Tok)) From {New List(Of Tok)}
        Dim depth = 0
        For i = open + 1 To close - 1
            Dim t = toks(i)
            If t.Kind = TokKind.Op AndAlso t.Text = "(" Then depth += 1
            If t.Kind = TokKind.Op AndAlso t.Text = ")" Then depth -= 1
            If depth = 0 AndAlso t.Kind = TokKind.Op AndAlso t.Text = "," Then
                res.Add(New List(Of Tok))
            Else
                res(res.Count - 1).Add(t)
            End If
        Next
        Return res
    End Function

    Private Function Quote(s As String) As Tok
        Return New Tok(TokKind.Str, "'" & s.Replace("'", "''") & "'")
    End Function

    ' T-SQL statement -> SQLite statement. tvf(name, argument SQL texts) returns the TEMP table that holds a
    ' table-valued function's rows, or Nothing when name is no such function.
    Public Function Translate(stmt As String, tvf As Func(Of String, List(Of String), String)) As String
        Dim toks = Tokenize(stmt)
        ' dbo. prefixes
        For i = toks.Count - 1 To 0 Step -1
            If toks(i).Is_("dbo") AndAlso i + 1 < toks.Count AndAlso toks(i + 1).Text = "." Then toks.RemoveRange(i, 2)
        Next
        Dim i2 = 0
        While i2 < toks.Count
            Dim t = toks(i2)
            Dim nxt = NextTok(toks, i2 + 1)
            Dim isCall = t.Kind = TokKind.Ident AndAlso nxt < toks.Count AndAlso toks(nxt).Text = "("
            If isCall AndAlso t.Is_("ISNULL") Then
                toks(i2) = New Tok(TokKind.Ident, "ifnull")
            ElseIf t.Is_("@@ROWCOUNT") Then
                ' SQLite's changes() counts only rows changed by INSERT, UPDATE or DELETE, whereas
                ' @@ROWCOUNT in SQL Server also counts the rows a SELECT returned.
                toks(i2) = New Tok(TokKind.Ident, "changes()")
            ElseIf isCall AndAlso t.Is_("SCOPE_IDENTITY") Then
                toks(i2) = New Tok(TokKind.Ident, "last_insert_rowid")
            ElseIf isCall AndAlso (t.Is_("DATEDIFF") OrElse t.Is_("DATEADD") OrElse t.Is_("DATEPART") OrElse t.Is_("DATENAME")) Then
                Dim u = NextTok(toks, nxt + 1)
                If u < toks.Count AndAlso toks(u).Kind = TokKind.Ident Then toks(u) = Quote(toks(u).Text.ToLowerInvariant())
            ElseIf isCall AndAlso (t.Is_("CONVERT") OrElse t.Is_("CAST")) Then
                Dim close = Closing(toks, nxt)
                Dim a = Args(toks, nxt, close)
                Dim typeToks As List(Of Tok), valToks As List(Of Tok), rest As New List(Of Tok)
                If t.Is_("CONVERT") Then
                    typeToks = a(0) : valToks = a(1)
                    If a.Count > 2 Then rest.Add(New Tok(TokKind.Op, ",")) : rest.AddRange(a(2))
                Else
                    Dim asAt = a(0).FindLastIndex(Function(x) x.Is_("AS"))
                    valToks = a(0).Take(asAt).ToList() : typeToks = a(0).Skip(asAt + 1).ToList()
                End If
                Dim repl As New List(Of Tok) From {New Tok(TokKind.Ident, "tsql_convert"), New Tok(TokKind.Op, "("), Quote(Join(typeToks).ToLowerInvariant()), New Tok(TokKind.Op, ",")}
                repl.AddRange(valToks) : repl.AddRange(rest) : repl.Add(New Tok(TokKind.Op, ")"))
                toks.RemoveRange(i2, close - i2 + 1)
                toks.InsertRange(i2, repl)
                i2 += 1 : Continue While
            ElseIf t.Is_("value") AndAlso isCall AndAlso i2 > 0 AndAlso toks(i2 - 1).Text = "." Then
                ' column.value('xpath', 'type') -> xml_value(column, 'xpath', 'type')
                Dim st = i2 - 1
                While st > 0 AndAlso (toks(st - 1).Kind = TokKind.Ident OrElse toks(st - 1).Kind = TokKind.QIdent OrElse toks(st - 1).Text = ".")
                    st -= 1
                End While
                Dim col = toks.GetRange(st, i2 - 1 - st)
                Dim repl As New List(Of Tok) From {New Tok(TokKind.Ident, "xml_value"), New Tok(TokKind.Op, "(")}
                repl.AddRange(col) : repl.Add(New Tok(TokKind.Op, ","))
                toks.RemoveRange(st, nxt - st + 1)
                toks.InsertRange(st, repl)
                i2 = st + repl.Count : Continue While
            ElseIf (t.Is_("FROM") OrElse t.Is_("JOIN")) AndAlso nxt < toks.Count AndAlso (toks(nxt).Kind = TokKind.Ident OrElse toks(nxt).Kind = TokKind.QIdent) AndAlso tvf IsNot Nothing Then
                Dim p = NextTok(toks, nxt + 1)
                If p < toks.Count AndAlso toks(p).Text = "(" Then
                    Dim close = Closing(toks, p)
                    Dim argTexts = Args(toks, p, close).Select(Function(x) Join(x)).Where(Function(x) x <> "").ToList()
                    Dim tmp = tvf(toks(nxt).Name, argTexts)
                    If tmp IsNot Nothing Then
                        toks.RemoveRange(nxt, close - nxt + 1)
                        toks.Insert(nxt, New Tok(TokKind.QIdent, """" & tmp & """"))
                    End If
                End If
            End If
            i2 += 1
        End While
        ' TOP n of the statement's own SELECT -> LIMIT n
        Dim f = NextTok(toks, 0)
        If f < toks.Count AndAlso toks(f).Is_("WITH") Then
            Dim r = NextTok(toks, f + 1)
            If r < toks.Count AndAlso Not toks(r).Is_("RECURSIVE") Then toks.Insert(f + 1, New Tok(TokKind.Ident, " RECURSIVE"))
        End If
        If f < toks.Count AndAlso toks(f).Is_("SELECT") Then
            Dim k = NextTok(toks, f + 1)
            If k < toks.Count AndAlso toks(k).Is_("DISTINCT") Then k = NextTok(toks, k + 1)
            ' Only a TOP right after the statement's first SELECT becomes LIMIT; PERCENT and WITH
            ' TIES are left in place, and a TOP in a sub-query or after WITH stays as written.
            If k < toks.Count AndAlso toks(k).Is_("TOP") Then
                Dim n = NextTok(toks, k + 1), limit As String, upto As Integer
                If toks(n).Text = "(" Then
                    upto = Closing(toks, n) : limit = Join(toks.GetRange(n + 1, upto - n - 1))
                Else
                    upto = n : limit = toks(n).Text
                End If
                toks.RemoveRange(k, upto - k + 1)
                toks.Add(New Tok(TokKind.Ident, " LIMIT " & limit))
            End If
        End If
        Return Join(toks)
    End Function

    ' The names of a SELECT's items that are (sub-queries): SQL Server sends them as expressions, with no base table.
    Public Function SubqueryColumns(sql As String) As HashSet(Of String)
        Dim res As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)
        Dim toks = Tokenize(sql).Where(Function(t) t.Kind <> TokKind.WS).ToList()
        Dim depth = 0, start = -1
        For i = 0 To toks.Count - 1
            Dim t = toks(i)
            If t.Text = "(" Then depth += 1
            If t.Text = ")" Then depth -= 1
            If depth <> 0 Then Continue For
            If start < 0 Then
                If t.Is_("SELECT") Then start = i + 1
            ElseIf t.Text = "," OrElse t.Is_("FROM") OrElse i = toks.Count - 1 Then
                Dim last = If(t.Text = "," OrElse t.Is_("FROM"), i - 1, i)
                If last > start AndAlso toks(start).Text = "(" AndAlso toks(last).Kind <> TokKind.Op AndAlso toks(last).Kind <> TokKind.Num Then
                    res.Add(toks(last).Name.Trim("'"c))
                End If
                start = i + 1
                If t.Is_("FROM") Then Exit For
            End If
        Next
        Return res
    End Function

    ' The tables named after FROM / JOIN / UPDATE / INTO in a (translated) statement.
    Public Function TablesNamed(sql As String) As HashSet(Of String)
        Dim res As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)
        Dim toks = Tokenize(sql)
        For i = 0 To toks.Count - 1
            If toks(i).Is_("FROM") OrElse toks(i).Is_("JOIN") OrElse toks(i).Is_("UPDATE") OrElse toks(i).Is_("INTO") Then
                Dim n = NextTok(toks, i + 1)
                If n < toks.Count AndAlso (toks(n).Kind = TokKind.Ident OrElse toks(n).Kind = TokKind.QIdent) Then
                    Dim nm = toks(n).Name
                    If n + 2 < toks.Count AndAlso toks(n + 1).Text = "." Then nm = toks(n + 2).Name
                    res.Add(nm)
                End If
            End If
        Next
        Return res
    End Function
End Module
