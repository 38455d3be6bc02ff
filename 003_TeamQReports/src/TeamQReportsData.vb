' Wraps one SQL Server connection and a set of prepared commands that look up an agent's Guid, the
' database user name, administrator and supervisor rights, and clock offsets. OpenDataConnection
' must run first: it opens the connection, proves it with a committed empty transaction, and
' builds the commands bound to that connection. Each lookup method then fills input parameters,
' executes, and reads output parameters or a result row. Each method catches any exception and
' re-raises it through Err.Raise, naming this module and the method as the source. Trace messages
' are handed to the parent client, and tracing throws if no parent was given.
Imports System.Data.SqlClient

Friend Class TeamQReportsData
    Const MODULE_NAME As String = "TeamQReportsData"
    ''' <summary>
    ''' Receives all trace output through prvWriteTraceMessage and is set only by the constructor;
    ''' if it is Nothing, the first trace call throws InvalidOperationException.
    ''' </summary>
    Private _Parent As TeamQReportsClient

    Private _Connection As SqlConnection

    ''' <summary>
    ''' These commands are created only in OpenDataConnection and reused on every call, so any
    ''' lookup made before the connection is opened works on Nothing and ends in a raised error.
    ''' </summary>
    Private _cmdGetAgentGuid As SqlCommand
    Private _cmdGetDatabaseUserName As SqlCommand
    Private _cmdHasSupervisorRole As SqlCommand
    Private _cmdIsAdministrator As SqlCommand
    Private _cmdGetTimeOffset As SqlCommand
    Private _cmdGetServerUtcOffset As SqlCommand

    Friend Sub New(parent As TeamQReportsClient)
        MyBase.New
        _Parent = parent
    End Sub

    Friend ReadOnly Property Connection As SqlConnection
        Get
            Return _Connection
        End Get
    End Property

    Friend Sub OpenDataConnection(ConnectionString As String)
        prvTraceDebug("TeamQReportsData.OpenDataConnection()")
        Try
            ' Reopening closes and disposes the previous connection first; the commands below are
            ' then rebuilt so they point at the new connection rather than the disposed one.
            If _Connection IsNot Nothing Then CloseDataConnection()
            _Connection = New SqlConnection
            With _Connection
                .ConnectionString = ConnectionString

                ' Force the connection to open so it will fail immediately if there are any problems
                .Open()

                ' Run a test transaction to discover authorization problems so it will fail immediately if there are any problems
                .BeginTransaction(IsolationLevel.ReadCommitted).Commit()
            End With

            ' Each stored procedure command declares @ReturnCode as the return value, then its
            ' inputs, then one output parameter that the lookup methods read back. @Login is
            ' NVarChar with no size, so the size is taken from the value at each call.
            _cmdIsAdministrator = New SqlCommand
            With _cmdIsAdministrator
                .CommandType = CommandType.StoredProcedure
                .CommandText = "IsAdministrator"
                .Parameters.Add(New SqlParameter("@ReturnCode", SqlDbType.Int)).Direction = ParameterDirection.ReturnValue
                .Parameters.Add(New SqlParameter("@Login", SqlDbType.NVarChar))
                .Parameters.Add(New SqlParameter("@OutIsAdministrator", SqlDbType.Int)).Direction = ParameterDirection.Output
                .Connection = _Connection
            End With

            _cmdHasSupervisorRole = New SqlCommand
            With _cmdHasSupervisorRole
                .CommandType = CommandType.StoredProcedure
                .CommandText = "HasSupervisorRole"
                .Parameters.Add(New SqlParameter("@ReturnCode", SqlDbType.Int)).Direction = ParameterDirection.ReturnValue
                .Parameters.Add(New SqlParameter("@Login", SqlDbType.NVarChar))
                .Parameters.Add(New SqlParameter("@OutHasSupervisorRole", SqlDbType.Int)).Direction = ParameterDirection.Output
                .Connection = _Connection
            End With

            _cmdGetDatabaseUserName = New SqlCommand
            With _cmdGetDatabaseUserName
                .CommandType = CommandType.StoredProcedure
                .CommandText = "GetCurrentUserName"
                .Parameters.Add(New SqlParameter("@ReturnCode", SqlDbType.Int)).Direction = ParameterDirection.ReturnValue
                ' An NVarChar output needs an explicit size, so the returned user name is capped
                ' at 255 characters.
                .Parameters.Add(New SqlParameter("@OutUserName", SqlDbType.NVarChar, 255)).Direction = ParameterDirection.Output
                .Connection = _Connection
            End With

            _cmdGetAgentGuid = New SqlCommand
            With _cmdGetAgentGuid
                .CommandType = CommandType.StoredProcedure
                .CommandText = "GetAgentGuid"
                .Parameters.Add(New SqlParameter("@ReturnCode", SqlDbType.Int)).Direction = ParameterDirection.ReturnValue
                .Parameters.Add(New SqlParameter("@AgentID", SqlDbType.NVarChar))
                .Parameters.Add(New SqlParameter("@OutAgentGuid", SqlDbType.UniqueIdentifier)).Direction = ParameterDirection.Output
                .Connection = _Connection
            End With

            _cmdGetTimeOffset = New SqlCommand
            With _cmdGetTimeOffset
                .CommandType = CommandType.StoredProcedure
                .CommandText = "GetTimeOffset"
                .Parameters.Add(New SqlParameter("@ReturnCode", SqlDbType.Int)).Direction = ParameterDirection.ReturnValue
                .Parameters.Add(New SqlParameter("@ClientDateTime", SqlDbType.DateTime))
                .Parameters.Add(New SqlParameter("@OutOffsetSeconds", SqlDbType.Int)).Direction = ParameterDirection.Output
                .Connection = _Connection
            End With

            _cmdGetServerUtcOffset = New SqlCommand
            With _cmdGetServerUtcOffset
                .CommandType = CommandType.Text
                ' Returns the server's current offset from UTC in minutes as one int row, e.g. 60
                ' for a server at UTC+1 or -300 for UTC-5.
                .CommandText = "SELECT DATEPART(TZOFFSET , SYSDATETIMEOFFSET());"
                .Connection = _Connection
            End With

        Catch ex As Exception
            ' Keeps the original error number, replaces the source with module and method, and
            ' prefixes the description with the old source, so callers see where the failure
            ' passed through.
            Err.Raise(Err.Number, MODULE_NAME & ".OpenDataConnection()", Err.Source & " " & Err.Description)
        End Try
    End Sub

    Friend Sub CloseDataConnection()
        prvTraceDebug("TeamQReportsData.CloseDataConnection()")
        Try
            If _Connection IsNot Nothing Then
                ' Close is called only while the connection is open, but Dispose runs regardless;
                ' clearing the field tells the next OpenDataConnection there is nothing left to
                ' close.
                If _Connection.State = ConnectionState.Open Then _Connection.Close()
                _Connection.Dispose()
                _Connection = Nothing
            End If

        Catch ex As Exception
            Err.Raise(Err.Number, MODULE_NAME & ".CloseDataConnection()", Err.Source & " " & Err.Description)
        End Try
    End Sub

    Friend Function GetAgentGuid(AgentID As String) As Guid
        Dim guidDefault As Guid = Nothing
        Dim guidReturn As Guid = guidDefault

        Try
            prvTraceDebug("TeamQReportsData.GetAgentGuid() Agent=" & AgentID)
            With _cmdGetAgentGuid
                .Parameters("@AgentID").Value = AgentID
                ' The direction is set to Output again on every call before execution, so the
                ' parameter is always read back from the procedure.
                .Parameters("@OutAgentGuid").Direction = ParameterDirection.Output
                .ExecuteNonQuery()
                ' A DBNull output cannot be cast to Guid, so when the procedure returns no Guid
                ' the cast throws and the error is re-raised instead of an empty Guid being
                ' returned.
                guidReturn = CType(.Parameters("@OutAgentGuid").Value, Guid)
                prvTraceDebug("TeamQReportsData.GetAgentGuid() Guid=" & guidReturn.ToString("B"))
            End With

        Catch ex As Exception
            Err.Raise(Err.Number, MODULE_NAME & ".GetAgentGuid()", Err.Source & " " & Err.Description)
        End Try

        Return guidReturn
    End Function

    Friend Function GetDatabaseUserName() As String
        Dim strUserNameDefault As String = ""
        Dim strUserNameReturn As String = strUserNameDefault

        Try
            prvTraceDebug("TeamQReportsData.GetDatabaseUserName()")
            With _cmdGetDatabaseUserName
                .Parameters("@OutUserName").Direction = ParameterDirection.Output
                .ExecuteNonQuery()
                ' DBNull.ToString yields an empty string, so a null user name comes back as ""
                ' rather than failing.
                strUserNameReturn = CStr(.Parameters("@OutUserName").Value.ToString())
                prvTraceDebug("TeamQReportsData.GetDatabaseUserName() UserName=" & strUserNameReturn)
            End With

        Catch ex As Exception
            Err.Raise(Err.Number, MODULE_NAME & ".GetDatabaseUserName()", Err.Source & " " & Err.Description)
        End Try

        Return (strUserNameReturn)
    End Function

    ''' <summary>
    ''' The login is passed to the procedure exactly as given, including the empty default.
    ''' </summary>
    Friend Function IsAdministrator(Optional ByVal LoginName As String = "") As Boolean
        Dim blnReturn As Boolean = False
        Try
            prvTraceDebug("TeamQReportsData.IsAdministrator() Login=" & LoginName)
            With _cmdIsAdministrator
                .Parameters("@Login").Value = LoginName
                .Parameters("@OutIsAdministrator").Direction = ParameterDirection.Output
                .ExecuteNonQuery()

                ' Any positive output counts as administrator; zero or a negative value leaves the
                ' result False.
                If .Parameters("@OutIsAdministrator").Value > 0 Then
                    blnReturn = True
                End If
            End With
        Catch ex As Exception
            Err.Raise(Err.Number, MODULE_NAME & ".IsAdministrator()", Err.Source & " " & Err.Description)
        End Try

        Return blnReturn
    End Function

    Friend Function HasSupervisorRole(Optional ByVal LoginName As String = "") As Boolean
        Dim blnReturn As Boolean = False
        Try
            prvTraceDebug("TeamQReportsData.HasSupervisorRole() Login=" & LoginName)
            With _cmdHasSupervisorRole
                .Parameters("@Login").Value = LoginName
                .Parameters("@OutHasSupervisorRole").Direction = ParameterDirection.Output
                .ExecuteNonQuery()

                ' Same rule as IsAdministrator: any positive output means the login has the
                ' supervisor role.
                If .Parameters("@OutHasSupervisorRole").Value > 0 Then
                    blnReturn = True
                End If
            End With
        Catch ex As Exception
            Err.Raise(Err.Number, MODULE_NAME & ".HasSupervisorRole()", Err.Source & " " & Err.Description)
        End Try

        Return blnReturn
    End Function

    ''' <summary>
    ''' Sends the client's local time as a SQL DateTime and returns the difference reported by the
    ''' procedure, in seconds.
    ''' </summary>
    Friend Function GetTimeOffset(ClientDateTime As Date) As Integer
        Dim intDefault As Integer = 0
        Dim intOffsetReturn As Integer = intDefault

        Try
            prvTraceDebug("TeamQReportsData.GetTimeOffset() ClientTime=" & ClientDateTime.ToString("HH:mm:ss.fff"))
            With _cmdGetTimeOffset
                .Parameters("@ClientDateTime").Value = ClientDateTime
                .Parameters("@OutOffsetSeconds").Direction = ParameterDirection.Output
                .ExecuteNonQuery()

                ' A null output leaves the result at 0, so a missing offset is treated as clocks
                ' in step.
                If Not IsDBNull(.Parameters("@OutOffsetSeconds").Value) Then
                    intOffsetReturn = CInt(.Parameters("@OutOffsetSeconds").Value)
                End If
                prvTraceDebug("TeamQReportsData.GetTimeOffset() OffsetSeconds = " & intOffsetReturn.ToString())
            End With

        Catch ex As Exception
            Err.Raise(Err.Number, MODULE_NAME & ".GetTimeOffset()", Err.Source & " " & Err.Description)
        End Try

        Return intOffsetReturn
    End Function

    Friend Function GetServerUtcOffset() As Integer
        Dim intDefault As Integer = 0
        Dim intOffsetReturn As Integer = intDefault

        Try
            prvTraceDebug("TeamQReportsData.GetServerUtcOffset()")
            With _cmdGetServerUtcOffset
                ' Using disposes the reader even when reading fails; the explicit Close inside is
                ' then a harmless second close.
                Using myReader As SqlDataReader = .ExecuteReader()
                    With myReader
                        ' Call Read before accessing data.
                        If .Read() Then
                            ' DATEPART returns int, so GetInt32 matches the column type; if no row
                            ' comes back, 0 minutes is returned.
                            intOffsetReturn = CInt(.GetInt32(0))
                        End If
                        ' Call Close when done reading.
                        .Close()
                    End With
                End Using

                prvTraceDebug("TeamQReportsData.GetServerUtcOffset() OffsetMinutes = " & intOffsetReturn.ToString())
            End With

        Catch ex As Exception
            Err.Raise(Err.Number, MODULE_NAME & ".GetServerUtcOffset()", Err.Source & " " & Err.Description)
        End Try

        Return intOffsetReturn
    End Function

    ''' <summary>
    ''' The debug, event and warning helpers all route to the same writer, so the level makes no
    ''' difference to the output.
    ''' </summary>
    Private Sub prvTraceDebug(strTraceMessage As String)
        prvWriteTraceMessage(strTraceMessage)
    End Sub

    Private Sub prvTraceEvent(strTraceMessage As String)
        prvWriteTraceMessage(strTraceMessage)
    End Sub

    Private Sub prvTraceWarning(strTraceMessage As String)
        prvWriteTraceMessage(strTraceMessage)
    End Sub

    ''' <summary>
    ''' Fails loudly when no parent was supplied, including the message text so the lost trace line
    ''' is still visible in the exception.
    ''' </summary>
    Private Sub prvWriteTraceMessage(strTraceMessage As String)
        If _Parent Is Nothing Then
            Throw New InvalidOperationException("WriteTraceMessage() Parent object not set. TraceMessage='" & strTraceMessage & "'")
        Else
            _Parent._writeTraceMessage(strTraceMessage)
        End If
    End Sub
End Class
