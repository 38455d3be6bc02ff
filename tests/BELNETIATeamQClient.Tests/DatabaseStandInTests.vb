' The desktop's jobs on the database stand-in, through the library's TeamQDesktopClient and TeamQDesktopData,
' with the IVR side (TeamQScriptClient) queueing the calls.
<Collection("TeamQ script client")>
Public Class DatabaseStandInTests

    <Fact>
    Public Sub AQueuedCallIsTakenHeldReleasedAndHungUpWithItsLogRows()
        Using line As New IvrLine(), desk As New DesktopAgent()
            Dim c = line.NewCall()
            ' No agent takes the call within the short wait, so QueueForAgent ends with Timeout
            ' and the call stays queued for the desktop steps below.
            Assert.Equal(TeamQCallStatus.Timeout, c.QueueForAgent("HoldMusic", 2))
            ' The ID is kept so the queue and log rows can still be looked up after the hang-up.
            Dim callID = c.CallID

            Assert.True(desk.Data.TakeQueuedCall(callID, desk.Agent))
            Assert.True(desk.Data.HoldQueuedCall(callID, desk.Agent))
            ' Holding sets the queue row's Status to OnHold, and releasing the hold sets it back
            ' to Waiting, so the same agent can take the call a second time.
            Assert.Equal(TeamQCallStatus.OnHold, CType(desk.QueueRow(callID)("Status"), TeamQCallStatus))
            Assert.True(desk.Data.ReleaseCallHold(callID))
            Assert.Equal(TeamQCallStatus.Waiting, CType(desk.QueueRow(callID)("Status"), TeamQCallStatus))
            Assert.True(desk.Data.TakeQueuedCall(callID, desk.Agent))
            Assert.True(desk.Data.AgentHangup(callID))

            ' After the hang-up the call is gone from the queue grid. The CallLog row names agent
            ' 1001, and AgentLog holds two rows with AgentStatus 5 for this call, which was taken
            ' twice.
            Assert.Null(desk.QueueRow(callID))
            Assert.Equal("1001", LogValue(desk, "SELECT AgentID FROM CallLog WHERE CallID = @CallID", callID))
            Assert.Equal(2, CInt(LogValue(desk, "SELECT COUNT(*) FROM AgentLog WHERE CallID = @CallID AND AgentStatus = 5", callID)))
        End Using
    End Sub

    ' Each agent of the signed-in agent's teams is in his related agents list, also one whose ID ends the ID of one
    ' listed before it.
    <Fact>
    Public Sub ARelatedAgentWhoseIDEndsAnEarlierOneIsListed()
        Using desk As New DesktopAgent()
            ' The random tag keeps these agent IDs apart from those of earlier runs, and the
            ' second ID is the tail of the first ("AX…" ends in "X…").
            Dim tag = "X" & Guid.NewGuid().ToString("N").Substring(0, 6)
            Dim ids = {"A" & tag, tag}
            Dim agents = {Guid.NewGuid(), Guid.NewGuid()}
            Try
                For i = 0 To 1
                    ' Both agents join the seeded team with the fixed GUID, so the signed-in agent
                    ' 1001 shares a team with them.
                    Exec(desk, "INSERT INTO Agents (GUID, AgentID, AgentName) VALUES (@p0, @p1, @p1)", agents(i), ids(i))
                    Exec(desk, "INSERT INTO Memberships (GUID, TeamGUID, AgentGUID) VALUES (@p0, @p1, @p2)",
                         Guid.NewGuid(), New Guid("70000000-0000-0000-0000-000000000010"), agents(i))
                Next
                desk.Data.UpdateRelatedAgents(desk.Agent)
                ' The list is quoted and comma-separated: agent 1001 first, then the two new
                ' agents in the order they were added.
                Assert.Equal(String.Format("'1001','{0}','{1}'", ids(0), ids(1)), desk.Agent.RelatedAgentsList)
            Finally
                ' Memberships are removed before the agents they name, so the database is left as
                ' it was even when an assertion fails.
                Exec(desk, "DELETE FROM Memberships WHERE AgentGUID IN (@p0, @p1)", agents(0), agents(1))
                Exec(desk, "DELETE FROM Agents WHERE GUID IN (@p0, @p1)", agents(0), agents(1))
            End Try
        End Using
    End Sub

    Private Shared Sub Exec(desk As DesktopAgent, sql As String, ParamArray values() As Object)
        Using cmd As New SqlCommand(sql, desk.Data.Connection)
            For i = 0 To values.Length - 1
                cmd.Parameters.AddWithValue("@p" & i, values(i))
            Next
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    Private Shared Function LogValue(desk As DesktopAgent, sql As String, callID As Integer) As Object
        Using cmd As New SqlCommand(sql, desk.Data.Connection)
            cmd.Parameters.AddWithValue("@CallID", callID)
            Return cmd.ExecuteScalar()
        End Using
    End Function
End Class
