' The main window's jobs as the program joins them: MainForm logs the seeded agent on through its own
' LogonForm (CX stand-in) and database connection, and a call the IVR script API queues (database
' stand-in) reaches the calls grid through the query notification, with no refresh by the user.
Public Class MainFormTests

    Private Shared Sub Pump(until As Func(Of Boolean), seconds As Integer)
        Dim deadline As DateTime = DateTime.Now.AddSeconds(seconds)
        Do Until until() OrElse DateTime.Now > deadline
            Application.DoEvents()
            Threading.Thread.Sleep(50)
        Loop
    End Sub

    ' Shows a main window, logs the seeded agent on through its LogonForm and runs a job in it; a modal box
    ' other than the logon and message boxes goes to answer, which tells whether it answered it.
    Private Shared Sub WithLoggedOnAgent(job As Action(Of MainForm, List(Of String)), Optional answer As Func(Of Form, Boolean) = Nothing)
        WindowErrors.FailTheTest()
        StandIns.EnsureDatabase()
        StandIns.EnsureCXServer()
        Dim connection As New System.Data.SqlClient.SqlConnectionStringBuilder(StandIns.DatabaseConnectionString)
        connection.Password = New Crypto3Des("").EncryptData(connection.Password)
        With TeamQDesktop.My.MySettings.Default
            .DBConnectionString = connection.ConnectionString
            .CXUserMailbox = "1001"
            .UserExtension = "201"
            .ShowLogonOnStartup = False
        End With
        ' Answers the logon dialog with the security code, every message box with Yes and closes any other box.
        Dim answerer As New Timer With {.Interval = 100}
        Dim boxes As New List(Of String)
        AddHandler answerer.Tick, Sub()
                                      For Each f As Form In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.Modal AndAlso x.Visible).ToList()
                                          If TypeOf f Is LogonForm Then
                                              DirectCast(f, LogonForm).txtPassword.Text = "1234"
                                              DirectCast(f, LogonForm).btnOK.PerformClick()
                                          ElseIf TypeOf f Is MessageBoxForm Then
                                              boxes.Add(DirectCast(f, MessageBoxForm).LabelMessageText.Text)
                                              f.DialogResult = DialogResult.Yes
                                          ElseIf answer Is Nothing OrElse Not answer(f) Then
                                              Console.WriteLine("Closed the box " & f.Text)
                                              f.DialogResult = DialogResult.Cancel
                                          End If
                                      Next
                                  End Sub
        answerer.Start()
        Dim form As New MainForm()
        Try
            form.Show()
            Application.DoEvents()
            Dim logon As MethodInfo = GetType(MainForm).GetMethod("prvAgentLogon", BindingFlags.Instance Or BindingFlags.NonPublic)
            logon.Invoke(form, Nothing)
            ' An agent left signed in by an earlier run is signed out by the first logon (answered Yes).
            If Not form.FileLogoffToolStripMenuItem.Enabled Then logon.Invoke(form, Nothing)
            Assert.True(form.FileLogoffToolStripMenuItem.Enabled, "the agent is logged on")
            job(form, boxes)
        Finally
            ' Also when an assert fails: closing the window (its logoff box answered Yes) logs the agent off and
            ' stops the query notifications, so none reaches a disposed window.
            form.Close()
            form.Dispose()
            answerer.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub LoggedOnAgentSeesAQueuedCallArriveByItself()
        Dim callerHungUp As Boolean = False
        Dim script As New TeamQScriptClient With {.StatusPollingInterval = 200, .GetPhraseLengthMethod = Function(phrase) 30000L,
            .AddPhraseToSentenceMethod = Sub(phrase) Console.WriteLine("IVR: add " & phrase), .PlayMethod = Sub(sync, dialOver, startPos) Console.WriteLine("IVR: play"),
            .StopPlayMethod = Sub(waitForFinish) Console.WriteLine("IVR: stop"), .ClearInputMethod = Sub() Console.WriteLine("IVR: clear input"),
            .HasCallerDisconnectedMethod = Function() callerHungUp, .HangupExceptionMethod = Sub() Throw New OperationCanceledException()}
        Try
            WithLoggedOnAgent(Sub(form, boxes)
                                  ' The Agent Status tab lists the agent and reselects him without an error box.
                                  form.TabControl.SelectedTab = form.TabPageAgents
                                  Assert.Contains(form.DataGridViewAgents.Rows.Cast(Of DataGridViewRow)(), Function(r) CStr(r.Cells("AgentID").Value) = "1001")
                                  Assert.DoesNotContain(boxes, Function(b) b.Contains("Object reference"))

                                  script.Startup(StandIns.DatabaseConnectionString)
                                  Dim queued As TeamQCall = script.CreateCall("10", New TeamQGridValue("5550161"), New TeamQGridValue("8005550100"), Nothing, Nothing, Nothing)
                                  queued.Initialize()
                                  Dim holding = Threading.Tasks.Task.Run(Function() queued.QueueForAgent("HoldMusic", 60))
                                  Dim inGrid = Function() form.DataGridViewCalls.Rows.Cast(Of DataGridViewRow)().Any(Function(r) CInt(r.Cells("CallID").Value) = queued.CallID)
                                  Pump(inGrid, 15)
                                  Assert.True(inGrid(), "call " & queued.CallID & " arrived in the calls grid")

                                  callerHungUp = True
                                  Assert.ThrowsAny(Of Exception)(Sub() holding.Wait(10000))
                              End Sub)
        Finally
            ' Also when an assert fails the caller hangs up, so that the script ends.
            callerHungUp = True
            script.Shutdown()
        End Try
    End Sub

    ' A call in Route, as the agent's Redirect leaves it, waits no more: the Call Queue tab counts only the call that waits.
    <Fact>
    Public Sub RoutedCallIsNotCountedAsWaiting()
        ' A script (an IVR line) for each call.
        Dim scripts = {New TeamQScriptClient(), New TeamQScriptClient()}
        Dim calls As New List(Of TeamQCall)
        Try
            WithLoggedOnAgent(Sub(form, boxes)
                                  For Each status As TeamQCallStatus In {TeamQCallStatus.Waiting, TeamQCallStatus.Route}
                                      Dim script = scripts(calls.Count)
                                      script.Startup(StandIns.DatabaseConnectionString)
                                      calls.Add(script.CreateCall("10", New TeamQGridValue("5550191"), New TeamQGridValue("8005550100"), Nothing, Nothing, Nothing))
                                      calls.Last().Initialize()
                                      Using cn As New SqlConnection(StandIns.DatabaseConnectionString), cmd As New SqlCommand("UPDATE CallQueue SET Status = @p0 WHERE CallID = @p1", cn)
                                          cmd.Parameters.AddWithValue("@p0", CInt(status))
                                          cmd.Parameters.AddWithValue("@p1", calls.Last().CallID)
                                          cn.Open()
                                          cmd.ExecuteNonQuery()
                                      End Using
                                  Next
                                  Dim statuses = Function() form.DataGridViewCalls.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CType(r.Cells("Status").Value, TeamQCallStatus))
                                  Pump(Function() statuses().Contains(TeamQCallStatus.Waiting) AndAlso statuses().Contains(TeamQCallStatus.Route) AndAlso form.TabPageCalls.Text <> "Call Queue (0)", 15)
                                  Assert.Contains(TeamQCallStatus.Route, statuses())
                                  Assert.Equal("Call Queue (" & statuses().Count(Function(x) x = TeamQCallStatus.Waiting) & ")", form.TabPageCalls.Text)
                              End Sub)
        Finally
            calls.ForEach(Sub(c) c.Disconnect())
            For Each script In scripts
                script.Shutdown()
            Next
        End Try
    End Sub

    ' A callback taken with Dial (click to call, join) on a team without wrap-up is joined and its recording
    ' starts and runs; Stop asks for a pause, which the join's monitor carries out, so the toolbar offers
    ' Resume. Hang up ends the join, and the call's own recording keeps its segment and is Completed.
    <Fact>
    Public Sub JoinedCallbackRecordingPausesOnStop()
        Dim exec = Function(sql As String, value As Integer)
                       Using cn As New SqlConnection(StandIns.DatabaseConnectionString), cmd As New SqlCommand(sql, cn)
                           cmd.Parameters.AddWithValue("@p0", value)
                           cn.Open()
                           Return cmd.ExecuteScalar()
                       End Using
                   End Function
        StandIns.EnsureDatabase()
        exec("UPDATE SystemSettings SET ClickToCallEnabled = @p0, CallJoinEnabled = @p0", 1)
        exec("UPDATE Agents SET DialTransferType = @p0 WHERE AgentID = '1001'", TeamQTransferTypes.Join)
        exec("UPDATE Teams SET DefaultCallRecMode = @p0 WHERE TeamID = '10'", TeamQCallRecordingModes.OnDemand)
        exec("UPDATE Teams SET AllowWrapup = @p0 WHERE TeamID = '10'", 0)
        Dim script As New TeamQScriptClient()
        Dim presses As Integer = 0, declined As Boolean = False
        Try
            WithLoggedOnAgent(Sub(form, boxes)
                                  script.Startup(StandIns.DatabaseConnectionString)
                                  Dim callback As TeamQCall = script.CreateCall("10", New TeamQGridValue("5550283"), New TeamQGridValue("8005550100"), Nothing, Nothing, Nothing)
                                  callback.Initialize()
                                  callback.RequestCallback(New TeamQGridValue("5550283"))
                                  ' The callback is a call of its own, made from this one.
                                  Dim own As Integer = CInt(exec("SELECT CallID FROM CallQueue WHERE ParentCallGUID = (SELECT GUID FROM CallQueue WHERE CallID = @p0)", callback.CallID))
                                  callback.Disconnect()
                                  Dim row = Function() form.DataGridViewCalls.Rows.Cast(Of DataGridViewRow)().FirstOrDefault(Function(r) CInt(r.Cells("CallID").Value) = own)
                                  Pump(Function() row() IsNot Nothing, 15)
                                  form.DataGridViewCalls.CurrentCell = row().Cells("CallbackNumber")
                                  form.ToolStripButtonTakeCall.PerformClick()
                                  ' Under Mono a CX request the monitor makes from a pool thread waited 12 s in the desktop's
                                  ' trace when earlier tests had left this test host's pool busy.
                                  Pump(Function() form.ToolStripButtonStopRec.Enabled OrElse declined, 60)
                                  Assert.False(declined, "Dial joined the callback")
                                  Dim join = Function() DirectCast(GetType(MainForm).GetField("m_LineJoinSupport", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(form), CXLineJoinSupport)
                                  ' The monitor's passes before Stop leave the recording running.
                                  Pump(Function() False, 3)
                                  Dim ranBeforeStop As Boolean = form.ToolStripButtonStopRec.Enabled AndAlso join() IsNot Nothing AndAlso Not join().LineJoinIsRecordingPaused
                                  ' A Start pressed before the toolbar showed the recording asks for the one that runs.
                                  exec("UPDATE CallRecordings SET RecStatus = 3 WHERE CallID = @p0", own)
                                  Dim recording = Function() CInt(exec("SELECT RecStatus FROM CallRecordings WHERE CallID = @p0", own)) = TeamQCallRecordingStatus.Recording
                                  Pump(recording, 30)
                                  Dim metAsItRuns As Boolean = recording()
                                  form.ToolStripButtonStopRec.PerformClick()
                                  Pump(Function() form.ToolStripButtonStartRec.Text = "Resume", 30)
                                  Dim offered As String = form.ToolStripButtonStartRec.Text
                                  Dim pausedOnStop As Boolean = join() IsNot Nothing AndAlso join().LineJoinIsRecordingPaused
                                  form.ToolStripButtonNextCall.PerformClick()
                                  Pump(Function() join() Is Nothing, 30)
                                  Assert.True(ranBeforeStop, "the recording ran until Stop")
                                  Assert.True(metAsItRuns, "the Start request was met by the recording that runs")
                                  Assert.Equal("Resume", offered)
                                  Assert.True(pausedOnStop, "Stop paused the join's recording")
                                  Assert.True(join() Is Nothing, "the hang-up ended the join")
                                  Assert.Contains("<Segment>", exec("SELECT Recording FROM CallRecordings WHERE CallID = @p0", own).ToString())
                                  Assert.Equal(TeamQCallRecordingSessionStatus.Completed, CType(exec("SELECT SessionStatus FROM CallRecordings WHERE CallID = @p0", own), TeamQCallRecordingSessionStatus))
                              End Sub,
                              Function(f)
                                  Dim dialog = TryCast(f, MakeCallForm)
                                  If dialog Is Nothing Then Return False
                                  ' Dial once, after this tick, so that a box it shows is answered; Submit once joined. A dialog
                                  ' Dial did not join is closed, and the test fails.
                                  presses += 1
                                  If presses = 1 Then
                                      dialog.BeginInvoke(New Action(AddressOf dialog.ButtonDial.PerformClick))
                                  ElseIf presses = 2 AndAlso dialog.LineJoinSupport?.LineJoinStatus = JoinStatus.Joined Then
                                      dialog.ButtonSubmitResult.PerformClick()
                                  Else
                                      declined = True
                                      Return False
                                  End If
                                  Return True
                              End Function)
        Finally
            script.Shutdown()
            exec("UPDATE SystemSettings SET ClickToCallEnabled = @p0, CallJoinEnabled = @p0", 0)
            exec("UPDATE Agents SET DialTransferType = @p0 WHERE AgentID = '1001'", TeamQTransferTypes.Supervised)
            exec("UPDATE Teams SET DefaultCallRecMode = @p0 WHERE TeamID = '10'", TeamQCallRecordingModes.Disabled)
            exec("UPDATE Teams SET AllowWrapup = @p0 WHERE TeamID = '10'", 1)
        End Try
    End Sub

    ' Shows a main window, answering its boxes, and runs a job in it before it is disposed.
    Private Shared Sub WithMainForm(job As Action(Of MainForm), Optional answer As Action(Of Form) = Nothing)
        WindowErrors.FailTheTest()
        TeamQDesktop.My.MySettings.Default.ShowLogonOnStartup = False
        Using form As New MainForm(), answerer As New Timer With {.Interval = 100}
            AddHandler answerer.Tick, Sub()
                                          For Each f As Form In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.Modal AndAlso x.Visible).ToList()
                                              answer?.Invoke(f)
                                              f.DialogResult = If(TypeOf f Is MessageBoxForm, DialogResult.Yes, DialogResult.OK)
                                          Next
                                      End Sub
            answerer.Start()
            form.Show()
            Application.DoEvents()
            job(form)
        End Using
    End Sub

    ' A saved calls-grid column order comes back at the next start: DisplayIndex 10 follows 2, and each
    ' column takes its own place.
    <Fact>
    Public Sub SavedColumnOrderIsRestored()
        With TeamQDesktop.My.MySettings.Default
            .CallsGridColumnSettings = ""
            ' An empty setting is filled with the grid's own layout at the start.
            WithMainForm(Sub(form) Return)
            Dim saved = XElement.Parse(.CallsGridColumnSettings)
            Dim placed = saved.Elements("Column").Where(Function(c) c.Element("DisplayIndex").Value <> "-1").ToList()
            ' The user has turned the order round.
            For i = 0 To placed.Count - 1
                placed(i).Element("DisplayIndex").Value = (placed.Count - 1 - i).ToString()
            Next
            .CallsGridColumnSettings = saved.ToString()
            WithMainForm(Sub(form) Assert.Equal(placed.Select(Function(c) c.Element("Name").Value).Reverse(),
                                                form.DataGridViewCalls.Columns.Cast(Of DataGridViewColumn)().OrderBy(Function(c) c.DisplayIndex).Select(Function(c) c.Name)))
        End With
    End Sub

    ' Help > About names the program in its title.
    <Fact>
    Public Sub AboutNamesTheProgram()
        Dim title As String = Nothing
        WithMainForm(Sub(form)
                         form.HelpAboutToolStripMenuItem.PerformClick()
                     End Sub, Sub(f) If TypeOf f Is AboutForm Then title = f.Text)
        Assert.Equal("About TeamQ Desktop Client", title)
    End Sub

    ' The callback's reschedule delay as the agent types it: a lower-case unit letter counts as that unit,
    ' and two words that are no number count as no delay instead of failing the dialog.
    <Fact>
    Public Sub RescheduleDelayTakesTypedUnitsAndWords()
        Using dialog As New MakeCallForm()
            Dim validate As MethodInfo = GetType(MakeCallForm).GetMethod("ComboBoxReschuleDelay_Validating", BindingFlags.Instance Or BindingFlags.NonPublic)
            dialog.ComboBoxReschuleDelay.Text = "2 h"
            validate.Invoke(dialog, {dialog.ComboBoxReschuleDelay, New System.ComponentModel.CancelEventArgs()})
            Assert.Equal(120, CInt(dialog.ComboBoxReschuleDelay.Tag))
            dialog.ComboBoxReschuleDelay.Text = "soon please"
            validate.Invoke(dialog, {dialog.ComboBoxReschuleDelay, New System.ComponentModel.CancelEventArgs()})
            Assert.Equal(0, CInt(dialog.ComboBoxReschuleDelay.Tag))
        End Using
    End Sub

    ' A number typed with country code 1, a space and a domestic number is dialled as a domestic number.
    <Fact>
    Public Sub CountryCodeOneDialsDomestic()
        Assert.Equal("5551234567", New CTelephoneNumber("+1 5551234567").TelephoneNumber)
    End Sub

    ' Take message sends the call the agent chose to the mailbox, also when the current row moves to another
    ' call while the dialog is open.
    <Fact>
    Public Sub TakeMessageSendsTheChosenCall()
        Dim callerHungUp As Boolean = False
        ' A script (an IVR line) for each caller.
        Dim scripts = Enumerable.Range(0, 2).Select(Function(i) New TeamQScriptClient With {.StatusPollingInterval = 200, .GetPhraseLengthMethod = Function(phrase) 30000L,
            .AddPhraseToSentenceMethod = Sub(phrase) Return, .PlayMethod = Sub(sync, dialOver, startPos) Return, .StopPlayMethod = Sub(waitForFinish) Return,
            .ClearInputMethod = Sub() Return, .HasCallerDisconnectedMethod = Function() callerHungUp, .HangupExceptionMethod = Sub() Throw New OperationCanceledException()}).ToList()
        Dim holds As New List(Of Threading.Tasks.Task)
        Dim status = Function(id As Integer)
                         Using cn As New SqlConnection(StandIns.DatabaseConnectionString), cmd As New SqlCommand("SELECT Status FROM CallQueue WHERE CallID = @p0", cn)
                             cmd.Parameters.AddWithValue("@p0", id)
                             cn.Open()
                             Return CType(CInt(cmd.ExecuteScalar()), TeamQCallStatus)
                         End Using
                     End Function
        Dim main As MainForm = Nothing, chosen As TeamQCall = Nothing, other As TeamQCall = Nothing
        Dim rowOf = Function(c As TeamQCall) main.DataGridViewCalls.Rows.Cast(Of DataGridViewRow)().FirstOrDefault(Function(r) CInt(r.Cells("CallID").Value) = c.CallID)
        Dim firstCell = Function(c As TeamQCall) rowOf(c).Cells.Cast(Of DataGridViewCell)().First(Function(x) x.Visible)
        Try
            WithLoggedOnAgent(Sub(form, boxes)
                                  main = form
                                  scripts.ForEach(Sub(x) x.Startup(StandIns.DatabaseConnectionString))
                                  chosen = scripts(0).CreateCall("10", New TeamQGridValue("5550171"), New TeamQGridValue("8005550100"), Nothing, Nothing, Nothing)
                                  other = scripts(1).CreateCall("10", New TeamQGridValue("5550172"), New TeamQGridValue("8005550100"), Nothing, Nothing, Nothing)
                                  For Each c As TeamQCall In {chosen, other}
                                      c.Initialize()
                                      holds.Add(Threading.Tasks.Task.Run(Function() c.QueueForAgent("HoldMusic", 60)))
                                  Next
                                  Pump(Function() rowOf(chosen) IsNot Nothing AndAlso rowOf(other) IsNot Nothing, 15)
                                  form.DataGridViewCalls.CurrentCell = firstCell(chosen)
                                  GetType(MainForm).GetMethod("prvTakeMessage", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(form, Nothing)
                                  Assert.Equal(TeamQCallStatus.Message, status(chosen.CallID))
                                  Assert.Equal(TeamQCallStatus.Waiting, status(other.CallID))
                              End Sub,
                              Function(f)
                                  Dim dialog = TryCast(f, TakeMessageForm)
                                  If dialog Is Nothing Then Return False
                                  main.DataGridViewCalls.CurrentCell = firstCell(other)
                                  dialog.RadioButtonPersonalMailbox.Checked = True
                                  dialog.ButtonOK.PerformClick()
                                  Return True
                              End Function)
        Finally
            ' Also when an assert fails the callers hang up, so that the scripts end.
            callerHungUp = True
            Try
                Threading.Tasks.Task.WaitAll(holds.ToArray(), 10000)
            Catch ex As AggregateException
            End Try
            scripts.ForEach(Sub(x) x.Shutdown())
        End Try
    End Sub

End Class
