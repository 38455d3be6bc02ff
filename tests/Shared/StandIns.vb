Imports System.Net.Sockets

''' <summary>
''' Starts the two stand-ins (stubs/TeamQSqlServer on 127.0.0.1:1433, stubs/CXServer on 127.0.0.1:18276)
''' from their build output when nothing listens on their port yet, with a fresh database file, and stops
''' them when the test run ends.
''' </summary>
Public Module StandIns
    Public Const DatabaseConnectionString As String = "Data Source=127.0.0.1,1433;Initial Catalog=TeamQ;User ID=teamqadmin;Password=TeamQ-Admin1;Pooling=false"
    Private ReadOnly m_lock As New Object
    Private ReadOnly m_started As New List(Of Process)

    Public Sub EnsureDatabase()
        Start("TeamQSqlServer", 1433, "--port 1433 --db """ & IO.Path.Combine(IO.Path.GetTempPath(), "teamq-tests-" & Guid.NewGuid().ToString("N") & ".db") & """")
    End Sub

    Public Sub EnsureCXServer()
        Start("CXServer", 18276, "--port 18276")
    End Sub

    Private Sub Start(name As String, port As Integer, arguments As String)
        SyncLock m_lock
            If IsListening(port) Then Return
            Dim dll As String = IO.Path.Combine(RepositoryRoot(), "stubs", name, "bin", "Debug", "net10.0", name & ".dll")
            If Not IO.File.Exists(dll) Then Throw New IO.FileNotFoundException("Build the stand-in first: " & dll)
            Dim info As New ProcessStartInfo("dotnet", """" & dll & """ " & arguments) With {.UseShellExecute = False, .WorkingDirectory = IO.Path.GetDirectoryName(dll)}
            m_started.Add(Process.Start(info))
            If m_started.Count = 1 Then AddHandler AppDomain.CurrentDomain.ProcessExit, AddressOf StopAll
            Dim deadline As DateTime = DateTime.Now.AddSeconds(30)
            Do Until IsListening(port)
                If DateTime.Now > deadline Then Throw New TimeoutException(name & " did not start on port " & port)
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

    Private Sub StopAll(sender As Object, e As EventArgs)
        For Each p As Process In m_started
            Try
                p.Kill()
            Catch ex As Exception
            End Try
        Next
    End Sub
End Module
