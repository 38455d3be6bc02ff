''' <summary>
''' Does an IVR server's part for the library's script API (TeamQScriptClient): its callbacks print what
''' the IVR would play or do; it puts one call into a team's queue, holds while an agent at the desktop
''' takes it, completes the transfer (or reports the timeout, overflow or callback) and hangs up.
''' IvrHost.exe [--db "connection string"] [--team 10] [--ani 5551234] [--dnis 8005550100] [--input 42]
'''             [--timeout 120] [--overflow 10]      (Ctrl+C while on hold: the caller hangs up)
''' </summary>
Module IvrHost
    Private m_callerHungUp As Boolean

    Function Main(args As String()) As Integer
        Dim opt As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase) From {
            {"db", "Data Source=127.0.0.1,1433;Initial Catalog=TeamQ;User ID=teamqadmin;Password=TeamQ-Admin1"},
            {"team", "10"}, {"ani", "5551234"}, {"dnis", "8005550100"}, {"input", ""}, {"timeout", "120"}, {"overflow", ""}}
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
            Dim team As TeamQTeam = tq.GetTeam(opt("team"))
            If team Is Nothing Then Throw New ArgumentException("Unknown team " & opt("team"))
            Dim caller As New TeamQGridValue(opt("ani"))
            Dim input As TeamQGridValue = If(opt("input") = "", Nothing, New TeamQGridValue(opt("input")))
            qcall = tq.CreateCall(team.TeamID, caller, New TeamQGridValue(opt("dnis")), caller, input, Nothing)
            qcall.LineNumber = 1
            qcall.Initialize()
            Say("call " & qcall.CallID & " for team " & team.TeamID & " (" & team.TeamName & "): " & tq.TeamAgentsAvailable(team.TeamID) & " agent(s) available, " & tq.TeamCallsWaiting(team.TeamID) & " call(s) waiting")

            Dim status As TeamQCallStatus = qcall.QueueForAgent("HoldMusic", CInt(opt("timeout")))
            If status <> TeamQCallStatus.AgentReady AndAlso status <> TeamQCallStatus.Message AndAlso status <> TeamQCallStatus.Route AndAlso opt("overflow") <> "" Then
                Say("no agent took the call: overflow to team " & opt("overflow"))
                If qcall.Overflow(opt("overflow"), -1) Then status = qcall.QueueForAgent("HoldMusic", CInt(opt("timeout")))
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
                        Say(If(status = TeamQCallStatus.NoAgents, "no agent is signed in", If(status = TeamQCallStatus.OnHold, "the agent holds the call", "the hold time ran out")) & "; a callback to " & caller.DisplayValue & " is requested")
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
