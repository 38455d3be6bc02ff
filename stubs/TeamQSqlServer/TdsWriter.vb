' Stand-in of the TeamQ SQL Server for this machine: the TDS tokens the stand-in sends (result sets,
' DONE, ERROR, ENVCHANGE, LOGINACK, RETURNSTATUS, RETURNVALUE) and the column types they carry.

' One column of a result set (or the type of a returned parameter).
Public Class ColInfo
    Public Name As String = ""
    Public Type As Type = GetType(String)
    Public MaxLen As Integer = 4000          ' chars / bytes; -1 = MAX (PLP)
    Public IsXml As Boolean
    Public IsDateTime2 As Boolean
    ''' <summary>
    ''' A DECIMAL declared without precision keeps these defaults of 38 and 10 in this stub, whereas
    ''' SQL Server treats a bare decimal as decimal(18,0).
    ''' </summary>
    Public Precision As Byte = 38, Scale As Byte = 10
    Public BaseTable As String, BaseColumn As String
    Public IsKey As Boolean, IsIdentity As Boolean, Nullable As Boolean = True

    ' Column type from a declared SQL Server type name (as in Schema.sql), or Nothing if unknown.
    Public Shared Function FromDeclared(name As String, declared As String) As ColInfo
        Dim t = ProcCall.TypeOfDeclared(declared)
        If t Is Nothing Then Return Nothing
        Dim c As New ColInfo With {.Name = name, .Type = t}
        Dim d = declared.Replace("""", "").ToUpperInvariant()
        c.IsXml = d.StartsWith("XML")
        c.IsDateTime2 = d.StartsWith("DATETIME2")
        c.IsIdentity = d.Contains("IDENTITY")
        Dim m = Text.RegularExpressions.Regex.Match(d, "\(\s*(\w+)\s*(?:,\s*(\d+))?\s*\)")
        If m.Success Then
            If m.Groups(1).Value = "MAX" Then
                c.MaxLen = -1
            ElseIf t Is GetType(Decimal) Then
                c.Precision = CByte(m.Groups(1).Value) : c.Scale = If(m.Groups(2).Success, CByte(m.Groups(2).Value), CByte(0))
            ElseIf IsNumeric(m.Groups(1).Value) Then
                ' Lengths above 4000 are cut to 4000 here, even for varchar or varbinary columns,
                ' which SQL Server allows up to 8000.
                c.MaxLen = Math.Min(CInt(m.Groups(1).Value), 4000)
            End If
        ElseIf d.StartsWith("NTEXT") OrElse d.StartsWith("TEXT") OrElse c.IsXml OrElse d.StartsWith("IMAGE") Then
            c.MaxLen = -1
        ElseIf t Is GetType(Byte()) Then
            c.MaxLen = 8000
        End If
        Return c
    End Function
End Class

Public Class ResultSet
    Public Columns As New List(Of ColInfo)
    Public Rows As New List(Of Object())

    Public Shared Function FromTable(dt As DataTable) As ResultSet
        Dim rs As New ResultSet()
        For Each c As DataColumn In dt.Columns
            Dim t = c.DataType
            If t Is GetType(Object) Then
                Dim v = dt.Rows.Cast(Of DataRow)().Select(Function(r) r(c)).FirstOrDefault(Function(x) x IsNot Nothing AndAlso Not TypeOf x Is DBNull)
                t = If(v Is Nothing, GetType(String), v.GetType())
            End If
            ' A column of XElement values goes out as XML.
            Dim isXml = t Is GetType(Xml.Linq.XElement)
            If isXml Then t = GetType(String)
            rs.Columns.Add(New ColInfo With {.Name = If(String.IsNullOrEmpty(c.Caption), c.ColumnName, c.Caption), .Type = t, .IsXml = isXml,
                                            .MaxLen = If(t Is GetType(String) OrElse t Is GetType(Byte()), -1, 0)})
        Next
        For Each r As DataRow In dt.Rows
            rs.Rows.Add(r.ItemArray)
        Next
        Return rs
    End Function
End Class

Public Class TdsWriter
    Public ReadOnly Buf As New MemoryStream()
    Public Const DoneMore As Integer = 1, DoneError As Integer = 2, DoneInXact As Integer = 4, DoneCount As Integer = &H10, DoneAttn As Integer = &H20

    Public Sub B(v As Integer)
        Buf.WriteByte(CByte(v And &HFF))
    End Sub
    Public Sub U16(v As Integer)
        B(v) : B(v >> 8)
    End Sub
    Public Sub I32(v As Integer)
        Buf.Write(BitConverter.GetBytes(v), 0, 4)
    End Sub
    Public Sub I64(v As Long)
        Buf.Write(BitConverter.GetBytes(v), 0, 8)
    End Sub
    Public Sub Bytes(b As Byte())
        Buf.Write(b, 0, b.Length)
    End Sub
    Public Sub UStr(s As String)
        Bytes(Encoding.Unicode.GetBytes(s))
    End Sub
    Public Sub BVarChar(s As String)
        s = If(s, "") : B(s.Length) : UStr(s)
    End Sub
    Public Sub UsVarChar(s As String)
        s = If(s, "") : U16(s.Length) : UStr(s)
    End Sub

    ' A token with a USHORT length before its body.
    Private Sub Sized(token As Integer, body As Action(Of TdsWriter))
        Dim w As New TdsWriter()
        body(w)
        B(token) : U16(CInt(w.Buf.Length)) : Bytes(w.Buf.ToArray())
    End Sub

    Public Sub EnvChange(type As Integer, newValue As String, oldValue As String)
        Sized(&HE3, Sub(w)
                        w.B(type) : w.BVarChar(newValue) : w.BVarChar(oldValue)
                    End Sub)
    End Sub
    Public Sub EnvChangeBytes(type As Integer, newValue As Byte(), oldValue As Byte())
        Sized(&HE3, Sub(w)
                        w.B(type) : w.B(newValue.Length) : w.Bytes(newValue) : w.B(oldValue.Length) : w.Bytes(oldValue)
                    End Sub)
    End Sub

    Public Sub LoginAck()
        Sized(&HAD, Sub(w)
                        ' The TDS and program versions are fixed bytes sent to every client,
                        ' whereas a real server reports the version it negotiated and its own
                        ' build.
                        w.B(1) : w.Bytes({&H74, 0, 0, 4}) : w.BVarChar("Microsoft SQL Server") : w.Bytes({12, 0, 0, 0})
                    End Sub)
    End Sub

    Public Sub [Error](number As Integer, message As String, Optional severity As Integer = 16, Optional token As Integer = &HAA)
        Sized(token, Sub(w)
                         ' The state is always 1, the server name is fixed, the procedure name is
                         ' empty and the line is always 1, whereas a real server fills these in
                         ' from where the error arose.
                         w.I32(number) : w.B(1) : w.B(severity) : w.UsVarChar(message) : w.BVarChar("TEAMQ") : w.BVarChar("") : w.I32(1)
                     End Sub)
    End Sub

    Public Sub Done(status As Integer, count As Long, Optional token As Integer = &HFD, Optional curCmd As Integer = 0)
        B(token) : U16(status) : U16(curCmd) : I64(count)
    End Sub

    Public Sub ReturnStatus(v As Integer)
        B(&H79) : I32(v)
    End Sub

    Public Sub ReturnValue(ordinal As Integer, name As String, col As ColInfo, v As Object)
        If TypeOf v Is String AndAlso col.MaxLen > 0 AndAlso CStr(v).Length > col.MaxLen Then col.MaxLen = -1
        B(&HAC) : U16(ordinal) : BVarChar(name) : B(1) : I32(0) : U16(1)
        TypeInfo(col)
        Me.Value(col, v)
    End Sub

    ' Result set: COLMETADATA, [TABNAME + COLINFO in browse mode], ROWs.
    Public Sub Result(rs As ResultSet, browse As Boolean, withRows As Boolean)
        B(&H81) : U16(rs.Columns.Count)
        For Each c In rs.Columns
            Dim flags = If(c.Nullable, 1, 0) Or &H8 Or If(c.IsIdentity, &H10, 0)
            I32(0) : U16(flags)
            TypeInfo(c)
            BVarChar(c.Name)
        Next
        If browse Then
            Dim tables = rs.Columns.Where(Function(c) c.BaseTable IsNot Nothing).Select(Function(c) c.BaseTable).Distinct(StringComparer.OrdinalIgnoreCase).ToList()
            Sized(&HA4, Sub(w)
                            For Each t In tables
                                w.B(1) : w.UsVarChar(t)
                            Next
                        End Sub)
            Sized(&HA5, Sub(w)
                            For i = 0 To rs.Columns.Count - 1
                                Dim c = rs.Columns(i)
                                Dim tn = If(c.BaseTable Is Nothing, 0, tables.FindIndex(Function(t) t.Equals(c.BaseTable, StringComparison.OrdinalIgnoreCase)) + 1)
                                Dim diff = tn > 0 AndAlso c.BaseColumn IsNot Nothing AndAlso c.BaseColumn <> c.Name
                                w.B(i + 1) : w.B(tn)
                                w.B(If(tn = 0, 4, 0) Or If(c.IsKey, 8, 0) Or If(diff, &H20, 0))
                                If diff Then w.BVarChar(c.BaseColumn)
                            Next
                        End Sub)
        End If
        If withRows Then
            For Each r In rs.Rows
                B(&HD1)
                For i = 0 To rs.Columns.Count - 1
                    Value(rs.Columns(i), r(i))
                Next
            Next
        End If
    End Sub

    Private Shared ReadOnly Collation As Byte() = {&H9, &H4, &HD0, &H0, &H34}

    Public Sub TypeInfo(c As ColInfo)
        Dim t = c.Type
        If t Is GetType(Integer) Then
            B(&H26) : B(4)
        ElseIf t Is GetType(Long) Then
            B(&H26) : B(8)
        ElseIf t Is GetType(Short) Then
            B(&H26) : B(2)
        ElseIf t Is GetType(Byte) Then
            B(&H26) : B(1)
        ElseIf t Is GetType(Boolean) Then
            B(&H68) : B(1)
        ElseIf t Is GetType(Guid) Then
            B(&H24) : B(16)
        ElseIf t Is GetType(DateTime) Then
            ' datetime2 always goes out with scale 7 because ColInfo keeps no declared scale,
            ' while SQL Server sends the column's declared scale.
            If c.IsDateTime2 Then B(&H2A) : B(7) Else B(&H6F) : B(8)
        ElseIf t Is GetType(DateTimeOffset) Then
            B(&H2B) : B(7)
        ElseIf t Is GetType(Double) OrElse t Is GetType(Single) Then
            ' Single values go out as 8-byte floats, while SQL Server sends a real column as a
            ' 4-byte float.
            B(&H6D) : B(8)
        ElseIf t Is GetType(Decimal) Then
            B(&H6A) : B(17) : B(c.Precision) : B(c.Scale)
        ElseIf t Is GetType(Byte()) Then
            B(&HA5) : U16(If(c.MaxLen < 0 OrElse c.MaxLen > 8000, &HFFFF, Math.Max(c.MaxLen, 1)))
        ElseIf c.IsXml Then
            B(&HF1) : B(0)
        Else
            ' Every string column carries the same fixed collation, where SQL Server sends the
            ' collation of the column or database.
            B(&HE7) : U16(If(c.MaxLen < 0 OrElse c.MaxLen > 4000, &HFFFF, Math.Max(c.MaxLen, 1) * 2)) : Bytes(Collation)
        End If
    End Sub

    Private Sub Plp(data As Byte())
        If data Is Nothing Then I64(-1) : Return
        I64(data.Length)
        If data.Length > 0 Then I32(data.Length) : Bytes(data)
        I32(0)
    End Sub

    Public Sub Value(c As ColInfo, v As Object)
        Dim t = c.Type
        Dim isNull = v Is Nothing OrElse TypeOf v Is DBNull
        If Not isNull AndAlso v.GetType() IsNot t Then
            Try
                v = ProcCall.FromStorage(ProcCall.ToStorage(v), t)
                If v.GetType() IsNot t Then v = Convert.ChangeType(v, t, Globalization.CultureInfo.InvariantCulture)
            Catch
                ' A value that cannot be converted to the column type is sent as NULL, where SQL
                ' Server would stop with a conversion error.
                isNull = True
            End Try
        End If
        If t Is GetType(Integer) Then
            If isNull Then B(0) Else B(4) : I32(CInt(v))
        ElseIf t Is GetType(Long) Then
            If isNull Then B(0) Else B(8) : I64(CLng(v))
        ElseIf t Is GetType(Short) Then
            If isNull Then B(0) Else B(2) : U16(CShort(v))
        ElseIf t Is GetType(Byte) Then
            If isNull Then B(0) Else B(1) : B(CByte(v))
        ElseIf t Is GetType(Boolean) Then
            If isNull Then B(0) Else B(1) : B(If(CBool(v), 1, 0))
        ElseIf t Is GetType(Guid) Then
            If isNull Then B(0) Else B(16) : Bytes(DirectCast(v, Guid).ToByteArray())
        ElseIf t Is GetType(DateTime) Then
            If isNull Then B(0) : Return
            Dim d = DirectCast(v, DateTime)
            If c.IsDateTime2 Then
                B(8) : DateTime2Bytes(d)
            Else
                Dim days = (d.Date - New DateTime(1900, 1, 1)).Days
                Dim ticks = CLng(Math.Round(d.TimeOfDay.Ticks * 300.0 / TimeSpan.TicksPerSecond))
                If ticks >= 25920000 Then days += 1 : ticks = 0
                B(8) : I32(days) : I32(CInt(ticks))
            End If
        ElseIf t Is GetType(DateTimeOffset) Then
            If isNull Then B(0) : Return
            Dim d = DirectCast(v, DateTimeOffset)
            B(10) : DateTime2Bytes(d.UtcDateTime) : U16(CInt(d.Offset.TotalMinutes))
        ElseIf t Is GetType(Double) OrElse t Is GetType(Single) Then
            If isNull Then B(0) Else B(8) : Bytes(BitConverter.GetBytes(CDbl(v)))
        ElseIf t Is GetType(Decimal) Then
            If isNull Then B(0) : Return
            Dim d = Math.Round(CDec(v), c.Scale)
            Dim n = BigInteger.Abs(New BigInteger(d * CDec(Math.Pow(10, c.Scale))))
            Dim mag = n.ToByteArray()
            Dim m(15) As Byte
            Array.Copy(mag, m, Math.Min(16, mag.Length))
            B(17) : B(If(d >= 0, 1, 0)) : Bytes(m)
        ElseIf t Is GetType(Byte()) Then
            Dim data = If(isNull, Nothing, DirectCast(v, Byte()))
            If c.MaxLen < 0 OrElse c.MaxLen > 8000 Then
                Plp(data)
            ElseIf data Is Nothing Then
                U16(&HFFFF)
            Else
                U16(data.Length) : Bytes(data)
            End If
        Else
            Dim data = If(isNull, Nothing, Encoding.Unicode.GetBytes(CStr(v)))
            If c.IsXml OrElse c.MaxLen < 0 OrElse c.MaxLen > 4000 Then
                Plp(data)
            ElseIf data Is Nothing Then
                U16(&HFFFF)
            Else
                U16(data.Length) : Bytes(data)
            End If
        End If
    End Sub

    Private Sub DateTime2Bytes(d As DateTime)
        Dim time = d.TimeOfDay.Ticks
        For i = 0 To 4
            B(CInt((time >> (8 * i)) And &HFF))
        Next
        Dim days = (d.Date - DateTime.MinValue).Days
        B(days) : B(days >> 8) : B(days >> 16)
    End Sub
End Class
