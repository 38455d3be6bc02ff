' The IVR script API's queue jobs, through TeamQScriptClient against the database stand-in, with agent 1001
' acting at the desktop through the library's TeamQDesktopData.
<Collection("TeamQ script client")>
Public Class ScriptClientQueueTests

    ' The library's part of a queue's hold audio: the script data reads a queue's hold phrase list (its phrases by
    ' list item) and play mode as the queue's rows hold them, and a call given that list in Rotate plays the next
    ' phrase each time it queues. The queue, its list and items are this test's own rows, removed again.
    <Fact>
    Public Sub AQueuesHoldAudioListPlaysInItsPlayModeWhileTheCallWaits()
        Using db As New SqlClient.SqlConnection(StandIns.DatabaseConnectionString), line As New IvrLine(), desk As New DesktopAgent()
            db.Open()
            Dim sql = Sub(text As String, values As Object())
                          Using cmd As New SqlClient.SqlCommand(text, db)
                              For i = 0 To values.Length - 1
                                  cmd.Parameters.AddWithValue("@p" & i, values(i))
                              Next
                              cmd.ExecuteNonQuery()
                          End Using
                      End Sub
            Dim queueGuid = Guid.NewGuid()
            Dim queueID = "H" & queueGuid.ToString("N").Substring(0, 8)
            Dim list = Guid.NewGuid()
            Dim items = {Guid.NewGuid(), Guid.NewGuid()}
            Try
                sql("INSERT INTO Queues (GUID, QueueID, QueueName, PrimaryTeam, HoldMusicList) VALUES (@p0, @p1, @p1, @p2, @p3)",
                    {queueGuid, queueID, New Guid("70000000-0000-0000-0000-000000000010"), list})
                sql("INSERT INTO QueueMusicLists (GUID, MusicListID, PlayMode) VALUES (@p0, @p1, @p2)", {list, queueID, CInt(TeamQMusicListPlayModes.Rotate)})
                ' List item 1 stored first: the order is the list items', not the rows'.
                Dim phrases = {"F0000000-0000-0000-0000-000000000001", "F0000000-0000-0000-0000-000000000002"}
                For listItem = 1 To 0 Step -1
                    sql("INSERT INTO QueueSpeechItems (GUID, PhraseGuid) VALUES (@p0, @p1)", {items(listItem), New Guid(phrases(listItem))})
                    sql("INSERT INTO QueueMusicListItems (GUID, MusicListGuid, ListItem, SpeechItem) VALUES (@p0, @p1, @p2, @p3)", {Guid.NewGuid(), list, listItem, items(listItem)})
                Next

                Dim held = line.Client.ScriptData.GetQueueInfo(queueID).HoldMusicList.MusicList
                Dim holdPhrases = held.Items.OrderBy(Function(i) i.ListItem).Select(Function(i) i.SpeechItem.Phrase.PhraseName).ToList()
                Assert.Equal({"Welcome", "PleaseHold"}, holdPhrases)
                Assert.Equal(TeamQMusicListPlayModes.Rotate, held.PlayMode)

                Dim c = line.Client.CreateCall("10", New TeamQGridValue("5550100"), Nothing, Nothing, Nothing, Nothing)
                c.Initialize()
                c.QueueParameters.HoldPhraseList = holdPhrases
                c.QueueParameters.HoldPhraseListPlayMode = held.PlayMode
                Assert.Equal(TeamQCallStatus.Timeout, c.QueueForAgent(1))
                Assert.Equal(TeamQCallStatus.Timeout, c.QueueForAgent(1))
                Assert.Equal({"add Welcome", "add PleaseHold"}, line.Done.Where(Function(d) d.StartsWith("add")))
            Finally
                sql("DELETE FROM QueueMusicListItems WHERE MusicListGuid = @p0", {list})
                sql("DELETE FROM QueueSpeechItems WHERE GUID IN (@p0, @p1)", {items(0), items(1)})
                sql("DELETE FROM QueueMusicLists WHERE GUID = @p0", {list})
                sql("DELETE FROM Queues WHERE GUID = @p0", {queueGuid})
            End Try
        End Using
    End Sub

    ' A queue or an action list the database does not know is not found: Nothing, not an exception.
    <Fact>
    Public Sub AnUnknownQueueOrActionListGivesNothing()
        Using line As New IvrLine()
            Assert.Null(line.Client.ScriptData.GetQueueInfo("NoSuchQueue"))
            Assert.Null(line.Client.ScriptData.GetActionList(Guid.NewGuid()))
        End Using
    End Sub

    <Fact>
    Public Sub TheAgentTakesTheCallWhileTheCallerHearsHoldAudio()
        Using line As New IvrLine(), desk As New DesktopAgent()
            Dim c = line.NewCall()
            Dim taken = desk.WhenWaiting(line, c.CallID, Function() desk.Data.TakeQueuedCall(c.CallID, desk.Agent))

            Assert.Equal(TeamQCallStatus.AgentReady, c.QueueForAgent("HoldMusic", 20))

            Assert.True(taken.Result)
            Assert.Equal({"add HoldMusic", "play", "stop", "clear"}, line.Done)
            Assert.Equal("1001", c.QueueReturnValues.AgentID)
            Assert.Equal("201", c.QueueReturnValues.TransferExtension)
            c.TransferComplete()
            Assert.Equal(TeamQCallStatus.Connected, c.GetCallStatus())
            Assert.Equal(TeamQAgentStatus.Connected, line.Client.GetAgentStatus("1001"))
            Dim callID = c.CallID
            c.Disconnect()
            Assert.True(desk.Data.AgentHangup(callID))
        End Using
    End Sub

    <Fact>
    Public Sub AnAbortedTransferPutsTheCallBackInTheQueue()
        Using line As New IvrLine(), desk As New DesktopAgent()
            Dim c = line.NewCall()
            Dim taken = desk.WhenWaiting(line, c.CallID, Function() desk.Data.TakeQueuedCall(c.CallID, desk.Agent))
            Assert.Equal(TeamQCallStatus.AgentReady, c.QueueForAgent("HoldMusic", 20))
            Assert.True(taken.Result)

            c.TransferAbort(True)

            Assert.Equal(TeamQCallStatus.Waiting, c.GetCallStatus())
            Assert.Equal(TeamQAgentStatus.TransferAborted, line.Client.GetAgentStatus("1001"))
        End Using
    End Sub

    <Fact>
    Public Sub MessageAndRouteAbortsReturnTheCallToTheQueue()
        Using line As New IvrLine(), desk As New DesktopAgent()
            Dim c = line.NewCall()
            Dim sent = desk.WhenWaiting(line, c.CallID, Function() desk.Data.SendQueuedCallToVM(c.CallID, desk.Agent, "1001"))
            Assert.Equal(TeamQCallStatus.Message, c.QueueForAgent("HoldMusic", 20))
            Assert.True(sent.Result)
            Assert.Equal("1001", c.QueueReturnValues.TransferExtension)
            c.MessageAbort()

            Dim redirected = desk.WhenWaiting(line, c.CallID, Function() desk.Data.RedirectQueuedCall(c.CallID, desk.Agent, "301"))
            Assert.Equal(TeamQCallStatus.Route, c.QueueForAgent("HoldMusic", 20))
            Assert.True(redirected.Result)
            Assert.Equal("301", c.QueueReturnValues.TransferExtension)
            c.RouteAbort()

            Assert.Equal(TeamQCallStatus.Waiting, c.GetCallStatus())
        End Using
    End Sub

    <Fact>
    Public Sub OverflowQueuesANewCallWithTheNewPriority()
        Using line As New IvrLine(), desk As New DesktopAgent()
            Dim c = line.NewCall()
            Dim oldCallID = c.CallID

            Assert.True(c.Overflow("10", 7))

            Assert.NotEqual(oldCallID, c.CallID)
            Assert.Null(desk.QueueRow(oldCallID))
            Assert.Equal(7, CInt(desk.QueueRow(c.CallID)("Priority")))
        End Using
    End Sub

    <Fact>
    Public Sub RouteToTeamMovesTheCallOnlyToAKnownTeam()
        Using line As New IvrLine(), desk As New DesktopAgent(signIn:=False)
            Dim c = line.NewCall()
            Dim oldCallID = c.CallID
            Assert.False(c.RouteToTeam("999"))
            Assert.Equal(oldCallID, c.CallID)

            Assert.False(c.RouteToTeam("10"))

            Assert.Equal(TeamQCallStatus.NoAgents, c.Status)
            Assert.NotEqual(oldCallID, c.CallID)
            Assert.NotNull(desk.QueueRow(c.CallID))
        End Using
    End Sub

    <Fact>
    Public Sub ARequestedCallbackIsRedirectedToTheChosenTeam()
        Using line As New IvrLine(), desk As New DesktopAgent(signIn:=False)
            Dim c = line.Client.CreateCall("10", New TeamQGridValue("5550102"), Nothing, New TeamQGridValue("5550102"), Nothing, Nothing)
            c.Initialize()
            c.RequestCallback(New TeamQGridValue("5550199"), Now.AddHours(1))
            Assert.False(c.RedirectCallback("999"))
            Assert.True(c.RedirectCallback("10"))

            c.Disconnect()

            Dim callbacks = desk.QueueRows().Where(Function(r) r("CallbackNumber").ToString().Contains("5550199")).ToList()
            Assert.Equal(1, callbacks.Count)
            Assert.Equal(TeamQCallType.Callback, CType(callbacks(0)("CallType"), TeamQCallType))
            Assert.True(desk.Data.TerminateCall(CInt(callbacks(0)("CallID")), "1001"))
        End Using
    End Sub

    <Fact>
    Public Sub QueueStatisticsCountTheCallAndTheAgent()
        Using line As New IvrLine(), desk As New DesktopAgent()
            Dim tq = line.Client
            ' Priority 5 and the time from here on are this test's alone, so the averages below read only its own
            ' handled call, on a fresh database or on one an earlier run left.
            Dim since As DateTime = DateTime.Now.AddSeconds(-1)
            Dim c = tq.CreateCall("10", 5)
            c.Initialize()
            Assert.Equal(TeamQCallStatus.Timeout, c.QueueForAgent("HoldMusic", 2))

            Assert.Equal(1, tq.TeamAgentsSignedIn("10"))
            Assert.Equal(1, tq.TeamAgentsAvailable("10"))
            Assert.Equal(1, tq.TeamCallsWaiting("10"))
            Assert.Equal(1, c.GetQueuePosition())
            Assert.InRange(tq.GetLongestWaitTime("10"), 2, 60)

            Dim callID = c.CallID
            Assert.True(desk.Data.TakeQueuedCall(callID, desk.Agent))
            Assert.True(desk.Data.AgentHangup(callID))
            Dim hold As Integer
            Using cmd As New SqlCommand("SELECT HoldSeconds FROM CallLog WHERE CallID = @CallID", desk.Data.Connection)
                cmd.Parameters.AddWithValue("@CallID", callID)
                hold = CInt(cmd.ExecuteScalar())
            End Using
            Assert.Equal(hold, tq.GetAverageHoldTime("10", since, DateTime.Now, 5))

            ' The next call is first in the queue, with one agent signed in: the average hold is its estimate.
            Dim nextCall = tq.CreateCall("10", 5)
            nextCall.Initialize()
            Assert.Equal(hold, nextCall.GetEstimatedTimeToAnswer(since, DateTime.Now))
        End Using
    End Sub
End Class

''' <summary>
''' The IVR side of a test: a script client on the database stand-in whose host callbacks write down what the IVR
''' was told to do. Dispose shuts it down, which disconnects its call.
''' </summary>
Friend Class IvrLine
    Implements IDisposable
    Friend ReadOnly Client As New TeamQScriptClient
    Friend ReadOnly Done As New List(Of String)
    Friend ReadOnly HoldAudioStarted As New Threading.AutoResetEvent(False)

    Friend Sub New()
        StandIns.EnsureDatabase()
        With Client
            .AddPhraseToSentenceMethod = Sub(phrase) Done.Add("add " & phrase)
            .PlayMethod = Sub(sync, dialOver, startPos)
                              Done.Add("play")
                              HoldAudioStarted.Set()
                          End Sub
            .StopPlayMethod = Sub(waitForFinish) Done.Add("stop")
            .ClearInputMethod = Sub() Done.Add("clear")
            .GetPhraseLengthMethod = Function(phrase) 30000L
            .StatusPollingInterval = 200
            .Startup(StandIns.DatabaseConnectionString)
        End With
    End Sub

    Friend Function NewCall() As TeamQCall
        Dim c = Client.CreateCall("10", New TeamQGridValue("5550100"), New TeamQGridValue("8005550100"), Nothing, Nothing, Nothing)
        c.Initialize()
        Return c
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        Client.Shutdown()
    End Sub
End Class

''' <summary>
''' The desktop side of a test: the desktop's data service, with agent 1001 signed in unless told otherwise,
''' signed out again on Dispose.
''' </summary>
Friend Class DesktopAgent
    Implements IDisposable
    Private ReadOnly m_client As New TeamQDesktopClient
    Friend ReadOnly Agent As TeamQDesktopData.TeamQDesktopAgent

    Friend Sub New(Optional signIn As Boolean = True)
        StandIns.EnsureDatabase()
        m_client.Startup(StandIns.DatabaseConnectionString)
        If signIn Then
            Agent = Data.AgentSignIn("1001", "201", 0)
            Data.UpdateAgentStatus(Agent, Agent.SigninStatus)
        End If
    End Sub

    Friend ReadOnly Property Data As TeamQDesktopData
        Get
            Return m_client.DesktopData
        End Get
    End Property

    ' The rows of the desktop's call grid.
    Friend Function QueueRows() As IEnumerable(Of DataRow)
        Dim grid As New DataTable
        Using cmd = Data.GetCallQueueNotificationCommand(""), reader = cmd.ExecuteReader()
            grid.Load(reader)
        End Using
        Return grid.Rows.Cast(Of DataRow)()
    End Function

    Friend Function QueueRow(callID As Integer) As DataRow
        Return QueueRows().FirstOrDefault(Function(r) CInt(r("CallID")) = callID)
    End Function

    ' What the agent does, on a thread of his own, once the caller hears hold audio and the call shows as
    ' waiting in his grid.
    Friend Function WhenWaiting(line As IvrLine, callID As Integer, job As Func(Of Boolean)) As Task(Of Boolean)
        Return Task.Run(Function()
                            If Not line.HoldAudioStarted.WaitOne(20000) Then Return False
                            For i = 1 To 100
                                Dim row = QueueRow(callID)
                                If row IsNot Nothing AndAlso CInt(row("Status")) = TeamQCallStatus.Waiting Then Return job()
                                Threading.Thread.Sleep(100)
                            Next
                            Return False
                        End Function)
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        If Agent IsNot Nothing Then Data.UpdateAgentStatus(Agent, TeamQAgentStatus.SignedOut)
        m_client.Shutdown()
    End Sub
End Class
