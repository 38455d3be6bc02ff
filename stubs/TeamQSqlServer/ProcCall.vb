' Stand-in of the TeamQ SQL Server for this machine: what a stored procedure or table-valued function
' of the stand-in (Partial Class Procedures) gets from the server, and how it talks to the SQLite store.

Public Class SqlErrorException
    Inherits Exception
    Public ReadOnly Property Number As Integer
    Public ReadOnly Property Severity As Byte
    Public Sub New(number As Integer, message As String, Optional severity As Byte = 16)
        MyBase.New(message)
        Me.Number = number
        Me.Severity = severity
    End Sub
End Class

Public Class ProcCall
    Public ReadOnly Property Db As SqliteConnection
    Public ReadOnly Property Login As String
    Public ReadOnly Property Params As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)
    Public ReadOnly Property Results As New List(Of DataTable)
    Friend Property Transaction As SqliteTransaction
    Friend ReadOnly ReadTables As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)   ' for query notifications

    Public Sub New(db As SqliteConnection, login As String, Optional tx As SqliteTransaction = Nothing)
        Me.Db = db
        Me.Login = login
        Me.Transaction = tx
    End Sub

    Private Function MakeCommand(sql As String, args As Object()) As SqliteCommand
        Dim cmd = Db.CreateCommand()
        cmd.CommandText = sql
        ReadTables.UnionWith(SqlTranslator.TablesNamed(sql))
        cmd.Transaction = Transaction
        If args IsNot Nothing Then
            For i = 0 To args.Length - 1
                cmd.Parameters.AddWithValue("?" & (i + 1), ToStorage(args(i)))
            Next
        End If
        Return cmd
    End Function

    Public Function Query(sql As String, ParamArray args As Object()) As DataTable
        Using cmd = MakeCommand(sql, args), r = cmd.ExecuteReader()
            Return ReadTable(r)
        End Using
    End Function

    Public Function Exec(sql As String, ParamArray args As Object()) As Integer
        Using cmd = MakeCommand(sql, args)
            Return cmd.ExecuteNonQuery()
        End Using
    End Function

    Public Function Scalar(sql As String, ParamArray args As Object()) As Object
        Using cmd = MakeCommand(sql, args)
            Dim v = cmd.ExecuteScalar()
            If v Is Nothing OrElse TypeOf v Is DBNull Then Return Nothing
            Return v
        End Using
    End Function

    Public Function Fail(number As Integer, message As String) As Exception
        Return New SqlErrorException(number, message)
    End Function

    ' -- storage conventions shared with the TDS side --

    Public Shared Function ToStorage(v As Object) As Object
        If v Is Nothing Then Return DBNull.Value
        Select Case True
            Case TypeOf v Is Guid : Return DirectCast(v, Guid).ToString("D").ToUpperInvariant()
            Case TypeOf v Is DateTime : Return DirectCast(v, DateTime).ToString("yyyy-MM-dd HH:mm:ss.fff", CultureInfo.InvariantCulture)
            Case TypeOf v Is DateTimeOffset : Return DirectCast(v, DateTimeOffset).ToString("yyyy-MM-dd HH:mm:ss.fffffff zzz", CultureInfo.InvariantCulture)
            Case TypeOf v Is Boolean : Return If(DirectCast(v, Boolean), 1, 0)
            ' Decimal values are stored as Double in this stub, so digits beyond a double's
            ' precision are lost, unlike a SQL Server decimal column, which keeps the exact value.
            Case TypeOf v Is Decimal : Return CDbl(v)
        End Select
        Return v
    End Function

    ' The .NET type a column of a declared SQL Server type comes back as (Nothing = by value).
    Public Shared Function TypeOfDeclared(declared As String) As Type
        Dim d = If(declared, "").Replace("""", "").Replace("[", "").Replace("]", "").ToUpperInvariant()
        Dim p = d.IndexOf("("c)
        If p >= 0 Then d = d.Substring(0, p)
        Select Case d.Trim()
            Case "UNIQUEIDENTIFIER" : Return GetType(Guid)
            Case "DATETIME", "DATETIME2", "SMALLDATETIME", "DATE" : Return GetType(DateTime)
            Case "DATETIMEOFFSET" : Return GetType(DateTimeOffset)
            Case "BIT" : Return GetType(Boolean)
            ' SMALLINT and TINYINT come back as Int32, and REAL as Double, in this stub, whereas
            ' SqlClient reads these SQL Server types as Int16, Byte and Single.
            Case "INT", "INTEGER", "SMALLINT", "TINYINT" : Return GetType(Integer)
            Case "BIGINT" : Return GetType(Long)
            Case "FLOAT", "REAL" : Return GetType(Double)
            Case "DECIMAL", "NUMERIC", "MONEY" : Return GetType(Decimal)
            Case "NVARCHAR", "VARCHAR", "NCHAR", "CHAR", "NTEXT", "TEXT", "XML", "SYSNAME" : Return GetType(String)
            Case "VARBINARY", "BINARY", "IMAGE", "BLOB" : Return GetType(Byte())
        End Select
        Return Nothing
    End Function

    Public Shared Function FromStorage(v As Object, t As Type) As Object
        If v Is Nothing OrElse TypeOf v Is DBNull Then Return DBNull.Value
        If t Is Nothing OrElse v.GetType() Is t Then Return v
        Try
            If t Is GetType(Guid) Then Return If(TypeOf v Is Byte(), New Guid(DirectCast(v, Byte())), Guid.Parse(v.ToString()))
            If t Is GetType(DateTime) Then Return If(TypeOf v Is String, DateTime.Parse(v, CultureInfo.InvariantCulture), Convert.ToDateTime(v))
            If t Is GetType(DateTimeOffset) Then Return DateTimeOffset.Parse(v.ToString(), CultureInfo.InvariantCulture)
            If t Is GetType(Boolean) Then Return If(TypeOf v Is String, v.ToString() = "1" OrElse v.ToString().ToLower() = "true", Convert.ToInt64(v) <> 0)
            If t Is GetType(String) Then Return Convert.ToString(v, CultureInfo.InvariantCulture)
            If t Is GetType(Byte()) Then Return If(TypeOf v Is String, Encoding.UTF8.GetBytes(CStr(v)), v)
            Return Convert.ChangeType(v, t, CultureInfo.InvariantCulture)
        Catch ex As FormatException
            Return v
        End Try
    End Function

    ' Reads a SQLite result into a DataTable typed from the declared column types.
    Public Shared Function ReadTable(r As SqliteDataReader) As DataTable
        Dim dt As New DataTable()
        Dim types(r.FieldCount - 1) As Type
        Dim rows As New List(Of Object())
        While r.Read()
            Dim vals(r.FieldCount - 1) As Object
            r.GetValues(vals)
            rows.Add(vals)
        End While
        For i = 0 To r.FieldCount - 1
            Dim decl As String = Nothing
            Try : decl = r.GetDataTypeName(i) : Catch : End Try
            ' SQLite's own names (a computed column) say nothing: its values give the type.
            If {"BLOB", "INTEGER", "REAL", "TEXT"}.Contains(If(decl, "").ToUpperInvariant()) Then decl = Nothing
            Dim t = TypeOfDeclared(decl)
            If t Is Nothing Then
                For Each row In rows
                    If row(i) IsNot Nothing AndAlso Not TypeOf row(i) Is DBNull Then t = row(i).GetType() : Exit For
                Next
            End If
            If t Is Nothing Then t = GetType(String)
            types(i) = t
            Dim name = r.GetName(i), n = name, k = 1
            While dt.Columns.Contains(n) : n = name & k : k += 1 : End While
            dt.Columns.Add(n, t)
        Next
        For Each row In rows
            For i = 0 To row.Length - 1
                row(i) = FromStorage(row(i), types(i))
            Next
            dt.Rows.Add(row)
        Next
        Return dt
    End Function
End Class
