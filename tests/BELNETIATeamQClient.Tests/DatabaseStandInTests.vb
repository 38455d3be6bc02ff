' The desktop's jobs on the database stand-in, through the library's TeamQDesktopClient and TeamQDesktopData,
' with the IVR side (TeamQScriptClient) queueing the calls.
<Collection("TeamQ script client")>
Public Class DatabaseStandInTests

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
