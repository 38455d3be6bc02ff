' The IVR script API's jobs around one call, through TeamQScriptClient against the database stand-in.
<Collection("TeamQ script client")>
Public Class ScriptClientCallTests

    <Fact>
    Public Sub ACallStaysInTheDesktopsQueueUntilTheScriptDisconnectsIt()
        ' With no agent signed in, Initialize returns False and the status is NoAgents, yet the
        ' call still shows in the desktop's queue grid with the priority, ANI and identification
        ' given to CreateCall.
        Using line As New IvrLine(), desk As New DesktopAgent(signIn:=False)
            Dim c = line.Client.CreateCall("10", 3, New TeamQGridValue("5550101"), New TeamQGridValue("8005550100"), Nothing, New TeamQGridValue("42"), Nothing)
            Assert.False(c.Initialize())
            Assert.Equal(TeamQCallStatus.NoAgents, c.Status)
            ' The ID is kept here because Disconnect sets the call's CallID to -1.
            Dim callID = c.CallID
            Dim row = desk.QueueRow(callID)
            Assert.Equal(3, CInt(row("Priority")))
            Assert.Contains("5550101", row("ANI").ToString())
            Assert.Contains("42", row("Identification").ToString())

            c.Disconnect()

            ' Disconnect clears the call's ID and removes its row from the queue grid.
            Assert.Equal(-1, c.CallID)
            Assert.Null(desk.QueueRow(callID))
        End Using
    End Sub

    <Fact>
    Public Sub DirectoryLookUpsFindTheSeededAgentAndTeam()
        ' An unknown agent or team ID gives False or Nothing rather than an exception. Agent 1001
        ' reads as Waiting because DesktopAgent signed it in.
        Using line As New IvrLine(), desk As New DesktopAgent()
            Dim tq = line.Client
            Assert.True(tq.IsAgent("1001"))
            Assert.False(tq.IsAgent("9999"))
            Assert.True(tq.IsTeam("10"))
            Assert.False(tq.IsTeam("999"))
            Assert.Equal("Support", tq.GetTeam("10").TeamName)
            Assert.Null(tq.GetTeam("999"))
            Assert.Equal("Admin Agent", tq.GetAgent("1001").AgentName)
            Assert.Null(tq.GetAgent("9999"))
            Assert.Equal(TeamQAgentStatus.Waiting, tq.GetAgentStatus("1001"))
        End Using
    End Sub

    <Fact>
    Public Sub QueueEventsAreLoggedAndNotesReachTheDesktop()
        Using line As New IvrLine(), desk As New DesktopAgent(signIn:=False)
            Dim c = line.NewCall()
            ' LogQueueEvent returns the GUID of the new event row, and UpdateQueueEvent later
            ' fills in that row's value ("42").
            Dim eventRow = c.LogQueueEvent(TeamQQueueLogActionTypes.GetInput, TeamQInputTypes.Identification, c.Status, c.EndStatus, "4", Guid.Empty)
            Assert.NotEqual(Guid.Empty, eventRow)
            c.UpdateQueueEvent(eventRow, "42")

            ' The IVR's note is appended to the queue row's CallNotes XML, which the desktop
            ' parses with TeamQCallNotes. LastNote is the newest note.
            c.AddCallNote("Account 42 checked by the IVR")

            Dim notes As New TeamQCallNotes(desk.QueueRow(c.CallID)("CallNotes").ToString())
            Assert.Equal("Account 42 checked by the IVR", notes.LastNote.NoteText)
        End Using
    End Sub

    <Fact>
    Public Sub RecordingStateFollowsTheScript()
        Using line As New IvrLine()
            Dim c = line.NewCall()
            Dim segment As New Xml.XmlDocument()
            segment.LoadXml("<RecordingList><Segment>1</Segment></RecordingList>")
            ' The recording state goes from None to Started to Paused to Stopped, and deleting the
            ' recording brings it back to None.
            Assert.Equal(TeamQCallRecordingStatus.None, c.GetRecordingStatus())

            c.SetRecordingStarted()
            Assert.Equal(TeamQCallRecordingStatus.Started, c.GetRecordingStatus())
            Assert.Equal(TeamQCallRecordingSessionStatus.InProcess, c.GetRecordingSessionStatus())
            c.SetRecordingPaused()
            Assert.Equal(TeamQCallRecordingStatus.Paused, c.GetRecordingStatus())
            c.AppendRecordingSegment(segment.DocumentElement)
            c.SetRecordingStopped(segment.DocumentElement)
            Assert.Equal(TeamQCallRecordingStatus.Stopped, c.GetRecordingStatus())
            c.SetRecordingDeleted()
            Assert.Equal(TeamQCallRecordingStatus.None, c.GetRecordingStatus())
        End Using
    End Sub

    <Fact>
    Public Sub AnUnknownTeamHasNoEstimatedTimeToAnswer()
        Using line As New IvrLine()
            ' An unknown team throws ArgumentException here, unlike GetTeam, which gives Nothing.
            Assert.Throws(Of ArgumentException)(Function() line.Client.GetEstimatedTimeToAnswer("999"))
        End Using
    End Sub
End Class
