' The desktop's jobs on the database stand-in, through the library's TeamQDesktopClient and TeamQDesktopData,
' with the IVR side (TeamQScriptClient) queueing the calls.
<Collection("TeamQ script client")>
Public Class DatabaseStandInTests

    <Fact>
    Public Sub StartupReadsTheSettingsAndRunsParameterisedQueries()
        StandIns.EnsureDatabase()
        Dim client As New TeamQDesktopClient()
        client.Startup(StandIns.DatabaseConnectionString)
        Try
            Assert.True(client.SystemSettings.AgentLogEnabled)
            Dim teams As New DataTable()
            Using cmd = client.DesktopData.GetTeamsDataCommand("1001"), reader = cmd.ExecuteReader()
                teams.Load(reader)
            End Using
            Assert.Contains(teams.Rows.Cast(Of DataRow)(), Function(r) r("TeamID").ToString() = "10" AndAlso r("TeamName").ToString() = "Support")
        Finally
            client.Shutdown()
        End Try
    End Sub

    <Fact>
    Public Sub AWrongPasswordIsRefused()
        StandIns.EnsureDatabase()
        Dim wrong As New SqlConnectionStringBuilder(StandIns.DatabaseConnectionString) With {.Password = "wrong"}
        ' The library raises the SqlException again as an error of its own (Err.Raise) with the server's message.
        Dim ex = Assert.ThrowsAny(Of Exception)(Sub() Call New TeamQDesktopClient().Startup(wrong.ConnectionString))
        Assert.Contains("Login failed for user 'teamqadmin'", ex.Message)
    End Sub

    <Fact>
    Public Sub QueueingACallNotifiesTheDesktopsCallGrid()
        Using desk As New DesktopAgent(signIn:=False), line As New IvrLine()
            SqlDependency.Start(StandIns.DatabaseConnectionString)
            Try
                Dim changed As New Threading.ManualResetEventSlim()
                Using cmd = desk.Data.GetCallQueueNotificationCommand("")
                    Dim dependency As New SqlDependency(cmd, Nothing, 1800)
                    AddHandler dependency.OnChange, Sub(sender, e) If e.Type = SqlNotificationType.Change Then changed.Set()
                    cmd.ExecuteReader().Close()
                End Using

                line.NewCall()

                Assert.True(changed.Wait(20000))
            Finally
                SqlDependency.Stop(StandIns.DatabaseConnectionString)
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub AQueuedCallIsTakenHeldReleasedAndHungUpWithItsLogRows()
        Using line As New IvrLine(), desk As New DesktopAgent()
            Dim c = line.NewCall()
            Assert.Equal(TeamQCallStatus.Timeout, c.QueueForAgent("HoldMusic", 2))
            Dim callID = c.CallID

            Assert.True(desk.Data.TakeQueuedCall(callID, desk.Agent))
            Assert.True(desk.Data.HoldQueuedCall(callID, desk.Agent))
            Assert.Equal(TeamQCallStatus.OnHold, CType(desk.QueueRow(callID)("Status"), TeamQCallStatus))
            Assert.True(desk.Data.ReleaseCallHold(callID))
            Assert.Equal(TeamQCallStatus.Waiting, CType(desk.QueueRow(callID)("Status"), TeamQCallStatus))
            Assert.True(desk.Data.TakeQueuedCall(callID, desk.Agent))
            Assert.True(desk.Data.AgentHangup(callID))

            Assert.Null(desk.QueueRow(callID))
            Assert.Equal("1001", LogValue(desk, "SELECT AgentID FROM CallLog WHERE CallID = @CallID", callID))
            Assert.Equal(2, CInt(LogValue(desk, "SELECT COUNT(*) FROM AgentLog WHERE CallID = @CallID AND AgentStatus = 5", callID)))
        End Using
    End Sub

    Private Shared Function LogValue(desk As DesktopAgent, sql As String, callID As Integer) As Object
        Using cmd As New SqlCommand(sql, desk.Data.Connection)
            cmd.Parameters.AddWithValue("@CallID", callID)
            Return cmd.ExecuteScalar()
        End Using
    End Function
End Class
