''' <summary>
''' Starts the two stand-ins (stubs/TeamQSqlServer on 127.0.0.1:1433, stubs/CXServer on 127.0.0.1:18276)
''' from their build output when nothing listens on their port yet, the database on a fresh file. They keep
''' running after the tests, for the next run; each one started here adds its process id to
''' stubs/&lt;name&gt;/bin/&lt;name&gt;.pid, by which .ci/run stops it. Two test assemblies that start the same
''' one at once are harmless: the second cannot take the port and ends, and both use the first.
''' </summary>
Public Module StandIns
    Public Const DatabaseConnectionString As String = "Data Source=127.0.0.1,1433;Initial Catalog=TeamQ;User ID=teamqadmin;Password=TeamQ-Admin1;Pooling=false"
    Private ReadOnly m_lock As New Object

    Public Sub EnsureDatabase()
        Start("TeamQSqlServer", 1433, "--port 1433 --db " & IO.Path.Combine(IO.Path.GetTempPath(), "teamq-tests-" & Guid.NewGuid().ToString("N") & ".db"))
    End Sub

    Public Sub EnsureCXServer()
        Start("CXServer", 18276, "--port 18276")
    End Sub

    Private Sub Start(name As String, port As Integer, arguments As String)
        SyncLock m_lock
            If IsListening(port) Then Return
            Dim dll As String = IO.Path.Combine(RepositoryRoot(), "stubs", name, "bin", "Debug", "net10.0", name & ".dll")
            If Not IO.File.Exists(dll) Then Throw New IO.FileNotFoundException("Build the stand-in first: " & dll)
            ' Detached, its output in a log file, so that it holds no pipe of the test run open. The shell that
            ' setsid forks notes its own id, which the stand-in keeps when exec replaces the shell.
            Dim log As String = IO.Path.Combine(IO.Path.GetTempPath(), name & ".log")
            Dim pidFile As String = IO.Path.Combine(RepositoryRoot(), "stubs", name, "bin", name & ".pid")
            Dim command As String = String.Format("echo $$ >>'{3}'; exec dotnet '{0}' {1} >'{2}' 2>&1 </dev/null", dll, arguments, log, pidFile)
            Dim info As New ProcessStartInfo("setsid", "-f sh -c """ & command & """") With {.UseShellExecute = False, .WorkingDirectory = IO.Path.GetDirectoryName(dll)}
            Process.Start(info).WaitForExit()
            Dim deadline As DateTime = DateTime.Now.AddSeconds(30)
            Do Until IsListening(port)
                If DateTime.Now > deadline Then Throw New TimeoutException(name & " did not start on port " & port & ", see " & log)
                Threading.Thread.Sleep(200)
            Loop
        End SyncLock
    End Sub

    Private Function IsListening(port As Integer) As Boolean
        Try
            Using client As New TcpClient()
                client.Connect("127.0.0.1", port)
                Return True
            End Using
        Catch ex As SocketException
            Return False
        End Try
    End Function

    Public Function RepositoryRoot() As String
        Dim dir As String = AppDomain.CurrentDomain.BaseDirectory
        Do Until IO.File.Exists(IO.Path.Combine(dir, "TeamQ.sln"))
            dir = IO.Path.GetDirectoryName(dir.TrimEnd(IO.Path.DirectorySeparatorChar))
        Loop
        Return dir
    End Function
End Module
