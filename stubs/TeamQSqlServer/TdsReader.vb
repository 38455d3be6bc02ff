' Stand-in of the TeamQ SQL Server for this machine: reads a TDS request message (LOGIN7, the
' ALL_HEADERS of a batch or RPC, RPC parameters with their TYPE_INFO and values).

Public Class TdsReader
    Private ReadOnly d As Byte()
    Public Pos As Integer

    Public Sub New(data As Byte(), Optional start As Integer = 0)
        d = data : Pos = start
    End Sub

    Public ReadOnly Property Remaining As Integer
        Get
            Return d.Length - Pos
        End Get
    End Property
    Public Function Peek() As Integer
        Return d(Pos)
    End Function
    Public Function B() As Integer
        Pos += 1 : Return d(Pos - 1)
    End Function
    Public Function U16() As Integer
        Pos += 2 : Return d(Pos - 2) Or (CInt(d(Pos - 1)) << 8)
    End Function
    Public Function I32() As Integer
        Pos += 4 : Return BitConverter.ToInt32(d, Pos - 4)
    End Function
    Public Function I64() As Long
        Pos += 8 : Return BitConverter.ToInt64(d, Pos - 8)
    End Function
    Public Function Bytes(n As Integer) As Byte()
        Dim r(n - 1) As Byte
        Array.Copy(d, Pos, r, 0, n) : Pos += n : Return r
    End Function
    Public Function UStr(chars As Integer) As String
        Dim s = Encoding.Unicode.GetString(d, Pos, chars * 2) : Pos += chars * 2 : Return s
    End Function
    Public Function BVarChar() As String
        Return UStr(B())
    End Function
    Public Function UsVarChar() As String
        Return UStr(U16())
    End Function

    ' ALL_HEADERS: the transaction descriptor and the query notification request (if any).
    Public Function AllHeaders(Optional ByRef notifyId As String = Nothing, Optional ByRef notifyOptions As String = Nothing,
                               Optional ByRef notifyTimeout As Integer = 0) As Long
        Dim tx As Long = 0
        Dim start = Pos, total = I32()
        If total < 4 OrElse total > Remaining + 4 Then Pos = start : Return 0
        While Pos < start + total
            Dim hStart = Pos, hLen = I32(), hType = U16()
            If hType = 2 Then
                tx = I64()
            ElseIf hType = 1 Then
                notifyId = UStr(U16() \ 2)
                notifyOptions = UStr(U16() \ 2)
                If Pos < hStart + hLen Then notifyTimeout = I32()
            End If
            Pos = hStart + hLen
        End While
        Return tx
    End Function

    ' TYPE_INFO of an RPC parameter, as a ColInfo (so a returned value goes back with the same type).
    Public Function TypeInfo(ByRef tdsType As Integer, ByRef lenSize As Integer) As ColInfo
        tdsType = B()
        Dim c As New ColInfo()
        lenSize = 1
        Select Case tdsType
            Case &H30 : c.Type = GetType(Byte) : lenSize = 0
            Case &H32 : c.Type = GetType(Boolean) : lenSize = 0
            Case &H34 : c.Type = GetType(Short) : lenSize = 0
            Case &H38 : c.Type = GetType(Integer) : lenSize = 0
            Case &H7F : c.Type = GetType(Long) : lenSize = 0
            Case &H3B, &H3E : c.Type = GetType(Double) : lenSize = 0
            Case &H3D, &H3A : c.Type = GetType(DateTime) : lenSize = 0
            Case &H3C, &H7A : c.Type = GetType(Decimal) : lenSize = 0 : c.Scale = 4
            Case &H26
                Select Case B()
                    Case 1 : c.Type = GetType(Byte)
                    Case 2 : c.Type = GetType(Short)
                    Case 4 : c.Type = GetType(Integer)
                    Case Else : c.Type = GetType(Long)
                End Select
            Case &H68 : B() : c.Type = GetType(Boolean)
            Case &H24 : B() : c.Type = GetType(Guid)
            Case &H6D : B() : c.Type = GetType(Double)
            Case &H6E : B() : c.Type = GetType(Decimal) : c.Scale = 4
            Case &H6F : B() : c.Type = GetType(DateTime)
            Case &H6A, &H6C, &H37, &H3F : B() : c.Precision = CByte(B()) : c.Scale = CByte(B()) : c.Type = GetType(Decimal)
            Case &H28 : c.Type = GetType(DateTime) : c.IsDateTime2 = True
            Case &H29 : B() : c.Type = GetType(TimeSpan)
            Case &H2A : c.Scale = CByte(B()) : c.Type = GetType(DateTime) : c.IsDateTime2 = True
            Case &H2B : c.Scale = CByte(B()) : c.Type = GetType(DateTimeOffset)
            Case &HA5, &HAD, &H25, &H2D
                lenSize = 2
                If tdsType = &H25 OrElse tdsType = &H2D Then lenSize = 1 : B() Else c.MaxLen = U16()
                If c.MaxLen = &HFFFF Then c.MaxLen = -1 : lenSize = 8
                c.Type = GetType(Byte())
            Case &HA7, &HAF, &HE7, &HEF
                ' The five collation bytes are skipped here, so the collation sent with a
                ' parameter has no effect on how Value decodes it.
                lenSize = 2 : c.MaxLen = U16() : Bytes(5)
                If c.MaxLen = &HFFFF Then c.MaxLen = -1 : lenSize = 8 Else If tdsType = &HE7 OrElse tdsType = &HEF Then c.MaxLen \= 2
            Case &H23, &H63, &H22
                lenSize = 4 : I32() : c.MaxLen = -1
                If tdsType <> &H22 Then Bytes(5) Else c.Type = GetType(Byte())
            Case &HF1
                ' An XML schema collection named in the TYPE_INFO is read and dropped, so the
                ' value is never validated against it, unlike SQL Server.
                If B() = 1 Then BVarChar() : BVarChar() : UsVarChar()
                c.IsXml = True : c.MaxLen = -1 : lenSize = 8
            Case Else
                Throw New SqlErrorException(8016, "The incoming TDS RPC protocol stream is incorrect: type 0x" & tdsType.ToString("X2") & " is not supported by this server.")
        End Select
        Return c
    End Function

    Private Function Plp() As Byte()
        Dim total = I64()
        If total = -1 Then Return Nothing
        Dim ms As New IO.MemoryStream()
        Do
            Dim n = I32()
            If n = 0 Then Exit Do
            ms.Write(d, Pos, n) : Pos += n
        Loop
        Return ms.ToArray()
    End Function

    ' The value of a parameter of the given TYPE_INFO, as a .NET value or DBNull.Value.
    Public Function Value(tdsType As Integer, lenSize As Integer, c As ColInfo) As Object
        Dim data As Byte()
        Select Case lenSize
            Case 0
                data = Bytes(If(tdsType = &H30 OrElse tdsType = &H32, 1, If(tdsType = &H34, 2, If(tdsType = &H38 OrElse tdsType = &H3A OrElse tdsType = &H3B OrElse tdsType = &H7A, 4, 8))))
            Case 1
                Dim n = B() : data = If(n = 0 AndAlso c.Type IsNot GetType(Byte()), Nothing, Bytes(n))
            Case 2
                Dim n = U16() : data = If(n = &HFFFF, Nothing, Bytes(n))
            Case 4
                Dim n = I32() : data = If(n = -1, Nothing, Bytes(n))
            Case Else
                data = Plp()
        End Select
        If data Is Nothing Then Return DBNull.Value
        Dim t = c.Type
        If t Is GetType(String) Then
            ' Varchar and text values are always decoded as Latin-1, whatever collation the client
            ' sent, whereas SQL Server decodes them with the code page of that collation.
            If tdsType = &HA7 OrElse tdsType = &HAF OrElse tdsType = &H23 Then Return Encoding.Latin1.GetString(data)
            Dim s = Encoding.Unicode.GetString(data)
            Return If(s.Length > 0 AndAlso s(0) = ChrW(&HFEFF), s.Substring(1), s)
        End If
        If t Is GetType(Byte()) Then Return data
        If t Is GetType(Guid) Then Return New Guid(data)
        If t Is GetType(Boolean) Then Return data(0) <> 0
        If t Is GetType(Byte) Then Return data(0)
        If t Is GetType(Short) Then Return BitConverter.ToInt16(data, 0)
        If t Is GetType(Integer) Then Return BitConverter.ToInt32(data, 0)
        If t Is GetType(Long) Then
            Select Case data.Length
                Case 1 : Return CLng(data(0))
                Case 2 : Return CLng(BitConverter.ToInt16(data, 0))
                Case 4 : Return CLng(BitConverter.ToInt32(data, 0))
            End Select
            Return BitConverter.ToInt64(data, 0)
        End If
        If t Is GetType(Double) Then Return If(data.Length = 4, CDbl(BitConverter.ToSingle(data, 0)), BitConverter.ToDouble(data, 0))
        If t Is GetType(Decimal) Then
            If tdsType = &H3C OrElse tdsType = &H7A OrElse tdsType = &H6E Then
                Dim raw = If(data.Length = 4, CLng(BitConverter.ToInt32(data, 0)), (CLng(BitConverter.ToInt32(data, 0)) << 32) Or BitConverter.ToUInt32(data, 4))
                Return raw / 10000D
            End If
            Dim mag = New BigInteger(data.Skip(1).Concat({CByte(0)}).ToArray())
            Dim v = CType(mag, Decimal) / CDec(Math.Pow(10, c.Scale))
            Return If(data(0) = 0, -v, v)
        End If
        If t Is GetType(DateTime) Then
            If tdsType = &H3A OrElse (tdsType = &H6F AndAlso data.Length = 4) Then
                Return New DateTime(1900, 1, 1).AddDays(BitConverter.ToUInt16(data, 0)).AddMinutes(BitConverter.ToUInt16(data, 2))
            End If
            If tdsType = &H3D OrElse tdsType = &H6F Then
                Return New DateTime(1900, 1, 1).AddDays(BitConverter.ToInt32(data, 0)).AddTicks(CLng(Math.Round(BitConverter.ToUInt32(data, 4) * (TimeSpan.TicksPerSecond / 300.0))))
            End If
            If tdsType = &H28 Then Return DateTime.MinValue.AddDays(Days(data, 0))
            Return DateTime.MinValue.AddDays(Days(data, data.Length - 3)).AddTicks(Time(data, data.Length - 3, c.Scale))
        End If
        If t Is GetType(DateTimeOffset) Then
            Dim tl = data.Length - 5
            Dim utc = DateTime.MinValue.AddDays(Days(data, tl)).AddTicks(Time(data, tl, c.Scale))
            Dim off = TimeSpan.FromMinutes(BitConverter.ToInt16(data, data.Length - 2))
            Return New DateTimeOffset(DateTime.SpecifyKind(utc.Add(off), DateTimeKind.Unspecified), off)
        End If
        If t Is GetType(TimeSpan) Then Return New TimeSpan(Time(data, data.Length, c.Scale))
        Return DBNull.Value
    End Function

    Private Shared Function Days(data As Byte(), at As Integer) As Integer
        Return data(at) Or (CInt(data(at + 1)) << 8) Or (CInt(data(at + 2)) << 16)
    End Function

    Private Shared Function Time(data As Byte(), len As Integer, scale As Integer) As Long
        Dim v As Long = 0
        For i = len - 1 To 0 Step -1
            v = (v << 8) Or data(i)
        Next
        For i = scale To 6
            v *= 10
        Next
        Return v
    End Function
End Class
