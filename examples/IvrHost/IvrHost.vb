''' <summary>
''' Does an IVR server's part for the library's script API (TeamQScriptClient): its callbacks print what
''' the IVR would play or do; it puts one call into a team's queue, holds while an agent at the desktop
''' takes it, completes the transfer (or reports the timeout, overflow or callback) and hangs up.
''' IvrHost.exe [--db "connection string"] [--team 10] [--ani 5551234] [--dnis 8005550100] [--input 42]
'''             [--timeout 120] [--overflow 10]      (Ctrl+C while on hold: the caller hangs up)
''' IvrHost.exe --queue 500 [--db ...] [--ani ...] [--dnis ...] [--input ...]   (the queue's settings instead of
'''             --team, --timeout and --overflow; the queue's menus and inputs are the IVR's own script)
''' </summary>
Module IvrHost
    Private m_callerHungUp As Boolean

    Function Main(args As String()) As Integer
        Dim opt As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase) From {
            {"db", "Data Source=127.0.0.1,1433;Initial Catalog=TeamQ;User ID=teamqadmin;Password=TeamQ-Admin1"},
            {"team", "10"}, {"ani", "5551234"}, {"dnis", "8005550100"}, {"input", ""}, {"timeout", "120"}, {"overflow", ""}, {"queue", ""}}
        For i = 0 To args.Length - 2 Step 2
            opt(args(i).TrimStart("-"c)) = args(i + 1)
        Next
        AddHandler Console.CancelKeyPress, Sub(sender, e)
                                               e.Cancel = True
                                               m_callerHungUp = True
                                           End Sub

        Dim tq As New TeamQScriptClient With {
            .AddPhraseToSentenceMethod = Sub(phrase) Say("add phrase '" & phrase & "' to the sentence"),
            .PlayMethod = Sub(sync, dialOver, startPos) Say("play the sentence from " & startPos & " s" & If(dialOver, " (keys stop it)", "")),
            .StopPlayMethod = Sub(waitForFinish) Say("stop playing"),
            .ClearInputMethod = Sub() Say("clear the caller's key presses"),
            .GetPhraseLengthMethod = Function(phrase) 30000L,
            .HasCallerDisconnectedMethod = Function() m_callerHungUp,
            .HangupExceptionMethod = Sub() Throw New OperationCanceledException("The caller hung up."),
            .TraceMessageMethod = Sub(message) Console.WriteLine("  trace: " & message),
            .TraceWarningMethod = Sub(message) Console.WriteLine("  warning: " & message)}

        Dim qcall As TeamQCall = Nothing
        Try
            tq.Startup(opt("db"))
            ' A queue gives the team, the call's priority and hold audio list, the overflow team, wait and
            ' priority, and the maximum wait (a prompt interval for each prompt and one more), which the call
            ' waits in its team, or, with an overflow team, in the overflow team after the overflow wait.
            Dim queue As TeamQQueue = Nothing
            If opt("queue") <> "" Then
                If Not tq.ScriptData.IsQueue(opt("queue")) Then Throw New ArgumentException("Unknown queue " & opt("queue"))
                queue = tq.ScriptData.GetQueueInfo(opt("queue"))
                opt("team") = queue.PrimaryTeam.Team.TeamID
                opt("timeout") = ((queue.PromptCount + 1) * queue.PromptInterval).ToString()
                opt("overflow") = If(queue.OverflowTeam?.Team?.TeamID, "")
            End If
            Dim team As TeamQTeam = tq.GetTeam(opt("team"))
            If team Is Nothing Then Throw New ArgumentException("Unknown team " & opt("team"))
            Dim caller As New TeamQGridValue(opt("ani"))
            Dim input As TeamQGridValue = If(opt("input") = "", Nothing, New TeamQGridValue(opt("input")))
            qcall = tq.CreateCall(queue?.QueueID, team.TeamID, If(queue?.CallPriority, 0), caller, New TeamQGridValue(opt("dnis")), caller, input, Nothing, Nothing)
            Dim holdPhrase = "HoldMusic"
            Dim firstWait = CInt(opt("timeout"))
            If queue IsNot Nothing Then
                With queue.HoldMusicList.MusicList
                    holdPhrase = ""
                    qcall.QueueParameters.HoldPhraseList = .Items.OrderBy(Function(i) i.ListItem).Select(Function(i) i.SpeechItem.Phrase.PhraseName).ToList()
                    qcall.QueueParameters.HoldPhraseListPlayMode = .PlayMode
                    qcall.QueueParameters.HoldPhraseListFillMode = .FillMode
                End With
                If opt("overflow") <> "" AndAlso (queue.OverflowMode And TeamQOverflowModes.WaitTime) <> 0 Then firstWait = queue.OverflowWaitSeconds
            End If
            qcall.LineNumber = 1
            qcall.Initialize()
            Say("call " & qcall.CallID & " for team " & team.TeamID & " (" & team.TeamName & "): " & tq.TeamAgentsAvailable(team.TeamID) & " agent(s) available, " & tq.TeamCallsWaiting(team.TeamID) & " call(s) waiting")

            ' A queue overflows only on what its overflow mode names: no agent of its team signed in, more
            ' calls waiting in its team than it allows, or its overflow wait run out, also with no agent
            ' signed in all that time. Without a queue, the --overflow team takes any unanswered call.
            Dim mode = If(queue Is Nothing, TeamQOverflowModes.None, queue.OverflowMode)
            Dim callsQueued = (mode And TeamQOverflowModes.CallsQueued) <> 0 AndAlso tq.TeamCallsWaiting(team.TeamID) > queue.OverflowCallsWaiting
            Dim status As TeamQCallStatus = If(callsQueued AndAlso opt("overflow") <> "", TeamQCallStatus.Waiting, qcall.QueueForAgent(holdPhrase, firstWait))
            If status = TeamQCallStatus.NoAgents AndAlso (mode And (TeamQOverflowModes.NoAgentsAvailable Or TeamQOverflowModes.WaitTime)) = TeamQOverflowModes.WaitTime AndAlso opt("overflow") <> "" Then
                Say("no agent of team " & team.TeamID & " is signed in: hold the caller for the overflow wait of " & firstWait & " s")
                For i = 1 To firstWait
                    If m_callerHungUp Then Throw New OperationCanceledException("The caller hung up.")
                    Threading.Thread.Sleep(1000)
                Next
                status = TeamQCallStatus.Timeout
            End If
            Dim overflows = If(queue Is Nothing, status <> TeamQCallStatus.AgentReady AndAlso status <> TeamQCallStatus.Message AndAlso status <> TeamQCallStatus.Route,
                callsQueued OrElse (status = TeamQCallStatus.NoAgents AndAlso (mode And TeamQOverflowModes.NoAgentsAvailable) <> 0) OrElse
                (status = TeamQCallStatus.Timeout AndAlso (mode And TeamQOverflowModes.WaitTime) <> 0))
            If overflows AndAlso opt("overflow") <> "" Then
                Dim priority = If(queue Is Nothing, -1, queue.OverflowPriority)
                Say("no agent took the call: overflow to team " & opt("overflow") & If(priority = -1, "", " at priority " & priority))
                ' Overflow answers False when no agent of the overflow team is signed in.
                If qcall.Overflow(opt("overflow"), priority) Then status = qcall.QueueForAgent(holdPhrase, CInt(opt("timeout"))) Else status = qcall.Status
            End If

            With qcall.QueueReturnValues
                Select Case status
                    Case TeamQCallStatus.AgentReady
                        Say("transfer the caller (" & .TransferType.ToString & ") to extension " & .TransferExtension & " of agent " & .AgentID)
                        qcall.TransferComplete()
                        Say("transfer complete")
                    Case TeamQCallStatus.Message
                        Say("transfer the caller to voice mailbox " & .TransferExtension)
                    Case TeamQCallStatus.Route
                        Say("redirect the caller to " & .TransferExtension)
                    Case Else
                        Say(If(status = TeamQCallStatus.NoAgents, "no agent of team " & qcall.TeamID & " is signed in", If(status = TeamQCallStatus.OnHold, "the agent holds the call", "the hold time ran out")) & "; a callback to " & caller.DisplayValue & " is requested")
                        qcall.RequestCallback()
                End Select
            End With
            Say("hang up")
            qcall.Disconnect()
            Return 0
        Catch ex As OperationCanceledException
            Say(ex.Message)
            qcall.Hangup()
            Return 0
        Catch ex As Exception
            Console.WriteLine("ERROR: " & ex.Message)
            Return 1
        Finally
            tq.Shutdown()
        End Try
    End Function

    Private Sub Say(text As String)
        Console.WriteLine("[IVR] " & text)
    End Sub
End Module
