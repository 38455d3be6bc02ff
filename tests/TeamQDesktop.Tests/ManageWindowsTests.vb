' The manage windows' jobs through their own code: each window is opened as MainForm opens it, edited
' through its bound grids and buttons, and the database stand-in is read back.
Public Class ManageWindowsTests
    Implements IDisposable

    Private Const Cs As String = StandIns.DatabaseConnectionString
    Private ReadOnly m_client As New TeamQDesktopClient()
    Private ReadOnly Settings As TeamQDesktop.My.MySettings = TeamQDesktop.My.MySettings.Default
    Private m_systemSettings As TeamQSystemSettings
    Private ReadOnly m_messages As New List(Of String)
    Private ReadOnly m_answerer As New Timer With {.Interval = 50}

    Public Sub New()
        WindowErrors.FailTheTest()
        StandIns.EnsureDatabase()
        RemoveTestRows()
        m_client.Startup(Cs)
        ' The windows reach the database helper through the main form, as the program joins them.
        Dim data = GetType(TeamQDesktopClient).GetProperty("DesktopData", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(m_client)
        m_systemSettings = DirectCast(GetType(TeamQDesktopClient).GetProperty("SystemSettings", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(m_client), TeamQSystemSettings)
        GetType(MainForm).GetField("m_objDB", BindingFlags.Instance Or BindingFlags.NonPublic).SetValue(TeamQDesktop.My.MyProject.Forms.MainForm, data)
        ' Answers each modal dialog the windows open and keeps the text of their own message boxes,
        ' and the caption of any other box (a grid's Data Error).
        AddHandler m_answerer.Tick, Sub()
                                        For Each f As Form In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.Modal AndAlso x.Visible).ToList()
                                            m_messages.Add(If(TypeOf f Is MessageBoxForm, DirectCast(f, MessageBoxForm).LabelMessageText.Text, f.Text))
                                            f.DialogResult = If(TypeOf f Is MessageBoxForm, DialogResult.Yes, DialogResult.OK)
                                        Next
                                    End Sub
        m_answerer.Start()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        m_answerer.Dispose()
        m_client.Shutdown()
        RemoveTestRows()
    End Sub

    ' The rows these tests add, so that a reused database starts and ends without them.
    Private Shared Sub RemoveTestRows()
        For Each statement In {"DELETE FROM CallQueue WHERE CallID = 7001", "DELETE FROM CallLog WHERE CallID IN (9001, 9002)", "DELETE FROM QueueEventLog WHERE CallID = 9003",
                         "DELETE FROM CallRecordings WHERE CallID = 9101",
                         "DELETE FROM Memberships WHERE TeamGUID IN (SELECT GUID FROM Teams WHERE TeamID IN ('71', '72'))",
                         "DELETE FROM TeamBusyCodes WHERE TeamGUID IN (SELECT GUID FROM Teams WHERE TeamID IN ('71', '72'))",
                         "DELETE FROM Teams WHERE TeamID IN ('71', '72')",
                         "DELETE FROM Memberships WHERE AgentGUID IN (SELECT GUID FROM Agents WHERE AgentID IN ('4711', '4712'))",
                         "DELETE FROM Agents WHERE AgentID IN ('4711', '4712')",
                         "DELETE FROM TeamBusyCodes WHERE BusyCodeGUID IN (SELECT GUID FROM BusyCodes WHERE Code IN (77, 78))",
                         "DELETE FROM BusyCodes WHERE Code IN (77, 78)"}
            Scalar(statement)
        Next
    End Sub

    Private Shared Function Scalar(sql As String, ParamArray values As Object()) As Object
        Using cn As New SqlConnection(Cs), cmd As New SqlCommand(sql, cn)
            For i = 0 To values.Length - 1
                cmd.Parameters.AddWithValue("@p" & i, values(i))
            Next
            cn.Open()
            Return cmd.ExecuteScalar()
        End Using
    End Function

    Friend Shared Function Shown(Of T As Form)(form As T) As T
        form.Show()
        For i = 1 To 10
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Next
        Return form
    End Function

    ' Raises the button's Click as a user's click does; the windows enable their data buttons from grid edits.
    Private Shared Sub Click(button As Button)
        GetType(Button).GetMethod("OnClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(button, {EventArgs.Empty})
        Application.DoEvents()
    End Sub

    ' Raises the grid's CellClick on its current cell, as a user's click in the cell does.
    Private Shared Sub ClickCurrentCell(grid As DataGridView)
        GetType(DataGridView).GetMethod("OnCellClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(grid, {New DataGridViewCellEventArgs(grid.CurrentCell.ColumnIndex, grid.CurrentCell.RowIndex)})
    End Sub

    ' Sends the control the left button's down and up messages at x, y, as a click sends them.
    Private Shared Sub ClickAt(control As Control, x As Integer, y As Integer)
        For Each msg In {&H201, &H202}
            Dim args As Object() = {Message.Create(control.Handle, msg, New IntPtr(If(msg = &H201, 1, 0)), New IntPtr(y << 16 Or x))}
            GetType(Control).GetMethod("WndProc", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(control, args)
        Next
    End Sub

    ' Presses Delete in the grid, on the rows selected as they are.
    Private Shared Sub PressDeleteKey(grid As DataGridView)
        GetType(DataGridView).GetMethod("OnKeyDown", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(grid, {New KeyEventArgs(Keys.Delete)})
    End Sub

    ' The binding sources behind the window's grids, with the grids taken off them: Mono's DataGridView
    ' fails on list changes it did not start itself, while the windows' own handlers hang on the sources.
    Private Shared Function Sources(ParamArray grids As DataGridView()) As BindingSource()
        Return grids.Select(Function(g)
                                Dim source = DirectCast(g.DataSource, BindingSource)
                                g.DataSource = Nothing
                                Return source
                            End Function).ToArray()
    End Function

    ' Adds a row as the grid's new row does: the window's TableNewRow and ColumnChanging handlers run.
    Private Shared Function AddRow(source As BindingSource, ParamArray values As Object()) As DataRow
        Dim row = DirectCast(source.AddNew(), DataRowView)
        For i = 0 To values.Length - 1 Step 2
            row(CStr(values(i))) = values(i + 1)
        Next
        row.EndEdit()
        Return row.Row
    End Function

    ' Selects the row whose column holds the value and presses Delete in the grid, as the user does.
    Friend Shared Sub PressDelete(grid As DataGridView, column As String, value As String)
        Dim row = grid.Rows.Cast(Of DataGridViewRow)().First(Function(r) CStr(r.Cells(column).Value) = value)
        grid.CurrentCell = row.Cells(column)
        grid.ClearSelection()
        row.Selected = True
        PressDeleteKey(grid)
    End Sub

    ' Teams: a team is created, renamed and deleted; a duplicate TeamID is marked on its row.
    <Fact>
    Public Sub TeamIsCreatedRenamedAndDeleted()
        Using form = Shown(New ManageTeamsForm With {.DatabaseConnectionString = Cs, .SystemSettings = m_systemSettings})
            Dim teams = Sources(form.DataGridViewTeams, form.DataGridViewMembers, form.DataGridViewBusyCodes)(0)
            AddRow(teams, "TeamID", "71", "TeamName", "Test Team")
            Click(form.ButtonAccept)
            Assert.Equal("Test Team", Scalar("SELECT TeamName FROM Teams WHERE TeamID = '71'"))
            Assert.Equal("TeamID 71 already exists", AddRow(teams, "TeamID", "71").RowError)
            Click(form.ButtonReject)
            DirectCast(teams(teams.Find("TeamID", "71")), DataRowView)("TeamName") = "Renamed Team"
            teams.EndEdit()
            Click(form.ButtonAccept)
            Assert.Equal("Renamed Team", Scalar("SELECT TeamName FROM Teams WHERE TeamID = '71'"))
            teams.RemoveAt(teams.Find("TeamID", "71"))
            Click(form.ButtonAccept)
            Assert.Equal(0, CInt(Scalar("SELECT COUNT(*) FROM Teams WHERE TeamID = '71'")))
        End Using
    End Sub

    ' Teams: a team renamed in the grid turns Accept on by itself (Mono's binding source raises no
    ' CurrentItemChanged for an edit made in the grid).
    <Fact>
    Public Sub TeamRenamedInTheGridTurnsAcceptOn()
        Using form = Shown(New ManageTeamsForm With {.DatabaseConnectionString = Cs, .SystemSettings = m_systemSettings})
            form.DataGridViewTeams.Rows(0).Cells("TeamName").Value = "Support Desk"
            Assert.True(form.ButtonAccept.Enabled)
            Click(form.ButtonReject)
        End Using
    End Sub

    ' Teams: Refresh with the grids shown reloads them and keeps the current team.
    <Fact>
    Public Sub TeamsGridsReloadWhileShown()
        Using form = Shown(New ManageTeamsForm With {.DatabaseConnectionString = Cs, .SystemSettings = m_systemSettings})
            Click(form.ButtonRefresh)
            Assert.Equal("10", CStr(form.DataGridViewTeams.CurrentRow.Cells("TeamID").Value))
        End Using
    End Sub

    ' Teams: a supervisor's window lists only the teams he supervises (agent 1001 supervises team 10).
    <Fact>
    Public Sub SupervisorSeesOnlyHisTeams()
        Scalar("INSERT INTO Teams (GUID, TeamID, TeamName) VALUES (@p0, '72', 'Other Team')", Guid.NewGuid())
        Dim supervisor = CType(Scalar("SELECT GUID FROM Agents WHERE AgentID = '1001'"), Guid)
        Using form = Shown(New ManageTeamsForm With {.DatabaseConnectionString = Cs, .SystemSettings = m_systemSettings, .SupervisorAgentGUID = supervisor})
            Dim teams = DirectCast(form.DataGridViewTeams.DataSource, BindingSource)
            Assert.Equal({"10"}, teams.Cast(Of DataRowView)().Select(Function(r) CStr(r("TeamID"))).ToArray())
        End Using
    End Sub

    ' Teams: deleting a team that has a call in its queue is refused (the grid's UserDeletingRow check).
    <Fact>
    Public Sub TeamWithQueuedCallsIsNotDeleted()
        Dim team10 = CType(Scalar("SELECT GUID FROM Teams WHERE TeamID = '10'"), Guid)
        Scalar("INSERT INTO CallQueue (GUID, CallID, Status, StartTime, TeamGUID) VALUES (@p0, 7001, 0, @p1, @p2)", Guid.NewGuid(), DateTime.Now, team10)
        Using form = Shown(New ManageTeamsForm With {.DatabaseConnectionString = Cs, .SystemSettings = m_systemSettings})
            Dim deleting As New DataGridViewRowCancelEventArgs(form.DataGridViewTeams.Rows.Cast(Of DataGridViewRow)().First(Function(r) CStr(r.Cells("TeamID").Value) = "10"))
            GetType(DataGridView).GetMethod("OnUserDeletingRow", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(form.DataGridViewTeams, {deleting})
            Assert.True(deleting.Cancel)
        End Using
    End Sub

    ' Teams: a team deleted with the Delete key in the window's grid is gone from the database, with
    ' its membership.
    <Fact>
    Public Sub TeamDeletedInTheGridIsGoneFromTheDatabase()
        Dim team As Guid = Guid.NewGuid()
        Scalar("INSERT INTO Teams (GUID, TeamID, TeamName) VALUES (@p0, '71', 'Test Team')", team)
        Scalar("INSERT INTO Memberships (GUID, TeamGUID, AgentGUID) VALUES (@p0, @p1, (SELECT GUID FROM Agents WHERE AgentID = '1001'))", Guid.NewGuid(), team)
        Using form = Shown(New ManageTeamsForm With {.DatabaseConnectionString = Cs, .SystemSettings = m_systemSettings})
            PressDelete(form.DataGridViewTeams, "TeamID", "71")
            Pump()
            Click(form.ButtonAccept)
        End Using
        Assert.Empty(m_messages)
        Assert.Equal(0, CInt(Scalar("SELECT COUNT(*) FROM Teams WHERE TeamID = '71' OR TeamID IS NULL")))
        Assert.Equal(0, CInt(Scalar("SELECT COUNT(*) FROM Memberships WHERE TeamGUID = @p0", team)))
    End Sub

    ' Busy codes: a description edited in the current row's cell (Tab to the next cell) enables
    ' Accept and is saved.
    <Fact>
    Public Sub BusyCodeRenamedInTheGridIsSaved()
        Using form = Shown(New ManageBusyCodesForm With {.DatabaseConnectionString = Cs})
            Dim grid = form.DataGridViewBusyCodes
            grid.CurrentCell = grid.CurrentRow.Cells("Description")
            ClickCurrentCell(grid)
            grid.EditingControl.Text = "Coaching"
            GetType(DataGridView).GetMethod("ProcessTabKey", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(grid, {Keys.Tab})
            Pump()
            Assert.True(form.ButtonAccept.Enabled)
            Click(form.ButtonAccept)
        End Using
        Assert.Equal("Coaching", Scalar("SELECT Description FROM BusyCodes WHERE Code = 1"))
        Scalar("UPDATE BusyCodes SET Description = 'Break' WHERE Code = 1")
    End Sub

    ' Busy codes: a code deleted with the Delete key in the window's grid enables Accept and is gone
    ' from the database.
    <Fact>
    Public Sub BusyCodeDeletedInTheGridIsGoneFromTheDatabase()
        Scalar("INSERT INTO BusyCodes (GUID, Code, Description, Enabled) VALUES (@p0, 77, 'Training', 1)", Guid.NewGuid())
        Using form = Shown(New ManageBusyCodesForm With {.DatabaseConnectionString = Cs})
            PressDelete(form.DataGridViewBusyCodes, "Code", "77")
            Pump()
            Assert.True(form.ButtonAccept.Enabled)
            Click(form.ButtonAccept)
        End Using
        Assert.Empty(m_messages)
        Assert.Equal(0, CInt(Scalar("SELECT COUNT(*) FROM BusyCodes WHERE Code = 77 OR Code IS NULL")))
    End Sub

    ' Busy codes: Refresh reloads the codes grid with the stored codes.
    <Fact>
    Public Sub BusyCodesGridReloadsOnRefresh()
        Using form = Shown(New ManageBusyCodesForm With {.DatabaseConnectionString = Cs})
            Click(form.ButtonRefresh)
            Pump()
            Assert.Contains("1", form.DataGridViewBusyCodes.Rows.Cast(Of DataGridViewRow)().Select(Function(r) Convert.ToString(r.Cells("Code").Value)))
        End Using
    End Sub

    ' Agents: a new agent is created and made a member of team 10.
    <Fact>
    Public Sub AgentIsCreatedWithAMembership()
        Using form = Shown(New ManageAgentsForm With {.DatabaseConnectionString = Cs, .SystemSettings = m_systemSettings})
            Dim s = Sources(form.DataGridViewAgents, form.DataGridViewMemberships)
            AddRow(s(0), "AgentID", "4711", "AgentName", "Test Agent")
            s(0).Position = s(0).Find("AgentID", "4711")
            AddRow(s(1), "TeamID", "10")
            Click(form.ButtonAccept)
            Assert.Equal(1, CInt(Scalar("SELECT COUNT(*) FROM Memberships INNER JOIN Agents ON Agents.GUID = Memberships.AgentGUID " &
                                        "INNER JOIN Teams ON Teams.GUID = Memberships.TeamGUID WHERE AgentID = '4711' AND TeamID = '10'")))
        End Using
    End Sub

    ' Agents: two agents typed one after the other into the grid's new row are both saved, and no
    ' blank agent with them (Mono's grid adds a second, blank row as its new row is entered).
    <Fact>
    Public Sub TwoAgentsTypedIntoTheNewRowAreSaved()
        Using form = Shown(New ManageAgentsForm With {.DatabaseConnectionString = Cs, .SystemSettings = m_systemSettings})
            Dim grid = form.DataGridViewAgents
            For Each id In {"4711", "4712"}
                grid.CurrentCell = grid.Rows(grid.NewRowIndex).Cells("AgentID")
                Pump()
                grid.CurrentRow.Cells("AgentID").Value = id
                grid.CurrentRow.Cells("AgentName").Value = "Test Agent"
            Next
            Click(form.ButtonAccept)
        End Using
        Assert.Empty(m_messages)
        Assert.Equal(2, CInt(Scalar("SELECT COUNT(*) FROM Agents WHERE AgentID IN ('4711', '4712') AND AgentName = 'Test Agent'")))
        Assert.Equal(0, CInt(Scalar("SELECT COUNT(*) FROM Agents WHERE AgentID IS NULL OR AgentID = ''")))
    End Sub

    ' Agents: a row entered through the grid's new row and left untouched for another row is gone,
    ' so Accept saves nothing and asks nothing.
    <Fact>
    Public Sub AgentRowLeftUntouchedIsDropped()
        Using form = Shown(New ManageAgentsForm With {.DatabaseConnectionString = Cs, .SystemSettings = m_systemSettings})
            Dim grid = form.DataGridViewAgents
            Dim count = grid.Rows.Count
            grid.CurrentCell = grid.Rows(grid.NewRowIndex).Cells("AgentID")
            Pump()
            grid.CurrentCell = grid.Rows(0).Cells("AgentID")
            Pump()
            Assert.Equal(count, grid.Rows.Count)
            Click(form.ButtonAccept)
        End Using
        Assert.Empty(m_messages)
        Assert.Equal(0, CInt(Scalar("SELECT COUNT(*) FROM Agents WHERE AgentID IS NULL OR AgentID = ''")))
    End Sub

    ' Busy codes: a new code is created and assigned to team 10.
    <Fact>
    Public Sub BusyCodeIsCreatedAndAssigned()
        Using form = Shown(New ManageBusyCodesForm With {.DatabaseConnectionString = Cs})
            Dim s = Sources(form.DataGridViewBusyCodes, form.DataGridViewAssignments)
            AddRow(s(0), "Code", 77, "Description", "Training")
            s(0).Position = s(0).Find("Code", 77)
            AddRow(s(1), "TeamID", "10")
            Click(form.ButtonAccept)
            Assert.Equal(1, CInt(Scalar("SELECT COUNT(*) FROM TeamBusyCodes INNER JOIN BusyCodes ON BusyCodes.GUID = TeamBusyCodes.BusyCodeGUID WHERE Code = 77")))
        End Using
    End Sub

    ' Users: a database user added through EditUserForm can log on, and once deleted cannot.
    <Fact>
    Public Sub DatabaseUserIsAddedAndDeleted()
        Dim login As String = Cs.Replace("User ID=teamqadmin;Password=TeamQ-Admin1", "User ID=tq_tester;Password=Tester-1")
        Using edit = Shown(New EditUserForm With {.UserDataRow = Nothing})
            edit.TextBoxUserName.Text = "tq_tester"
            edit.TextBoxPassword.Text = "Tester-1"
            edit.RadioButtonSupervisor.Checked = True
            Click(edit.ButtonOK)
        End Using
        Using cn As New SqlConnection(login)
            cn.Open()
        End Using
        Using form = Shown(New ManageUsersForm())
            form.DataGridViewUsers.CurrentCell = form.DataGridViewUsers.Rows.Cast(Of DataGridViewRow)().First(Function(r) CStr(r.Cells("name").Value) = "tq_tester").Cells(0)
            Click(form.ButtonDeleteUser)
        End Using
        Assert.Contains("Permanently delete user 'tq_tester'?", m_messages)
        Assert.Throws(Of SqlException)(Sub() Call New SqlConnection(login).Open())
    End Sub

    ' Logs: the call log lists a call of today; the purge deletes what is older than its date.
    <Fact>
    Public Sub CallLogListsAndPurges()
        Const insert As String = "INSERT INTO CallLog (GUID, CallGuid, CallID, CallType, StartTime, EndStatus, TeamID, AgentID) VALUES (@p0, @p1, @p2, 0, @p3, 1, '10', '1001')"
        Scalar(insert, Guid.NewGuid(), Guid.NewGuid(), 9001, DateTime.Now)
        Scalar(insert, Guid.NewGuid(), Guid.NewGuid(), 9002, DateTime.Now.AddDays(-40))
        Using form = Shown(New ManageLogsForm With {.DatabaseConnectionString = Cs, .UserIsAdministrator = True})
            Assert.Contains(form.DataGridViewCallLog.Rows.Cast(Of DataGridViewRow)(), Function(r) CStr(r.Cells("CallID").FormattedValue) = "9001")
        End Using
        Using purge = Shown(New PurgeCallLogForm())
            Click(purge.ButtonOK)
        End Using
        Assert.Equal(0, CInt(Scalar("SELECT COUNT(*) FROM CallLog WHERE CallID = 9002")))
        Assert.Equal(1, CInt(Scalar("SELECT COUNT(*) FROM CallLog WHERE CallID = 9001")))
    End Sub

    ' Logs: the Queue Log tab lists an event of today, with its agent.
    <Fact>
    Public Sub QueueLogListsAnEvent()
        Scalar("INSERT INTO QueueEventLog (GUID, EventDateTime, CallID, ActionType, InputType, CallEndStatus, AgentID) VALUES (@p0, @p1, 9003, 0, 0, -1, '1001')", Guid.NewGuid(), DateTime.Now)
        Using form = Shown(New ManageLogsForm With {.DatabaseConnectionString = Cs, .UserIsAdministrator = True})
            form.TabControlLogs.SelectedTab = form.TabPageQueueLog
            Dim listed = form.DataGridViewQueueLog.Rows.Cast(Of DataGridViewRow)().Where(Function(r) CStr(r.Cells("CallID").FormattedValue) = "9003")
            Assert.Equal({"1001"}, listed.Select(Function(r) CStr(r.Cells("AgentID").FormattedValue)).ToArray())
        End Using
    End Sub

    ' Logs: a team ID holding " And " is picked as the call log's filter and cleared again with (All).
    <Fact>
    Public Sub CallLogTeamFilterHoldingAndIsCleared()
        Const insert As String = "INSERT INTO CallLog (GUID, CallGuid, CallID, CallType, StartTime, EndStatus, TeamID, TeamName, AgentID) VALUES (@p0, @p1, @p2, 0, @p3, 1, @p4, @p4, '1001')"
        Scalar(insert, Guid.NewGuid(), Guid.NewGuid(), 9004, DateTime.Now, "R And D")
        Scalar(insert, Guid.NewGuid(), Guid.NewGuid(), 9005, DateTime.Now, "10")
        Using form = Shown(New ManageLogsForm With {.DatabaseConnectionString = Cs, .UserIsAdministrator = True})
            Dim combo = form.ComboBoxTeamID
            Dim listed = Function() form.DataGridViewCallLog.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells("CallID").FormattedValue)).ToList()
            For Each id In {"R And D", "(All)"}
                combo.SelectedItem = combo.Items.Cast(Of ClientFormGlobals.ComboBoxListItem2(Of String, String))().First(Function(i) i.Id = id)
                GetType(ComboBox).GetMethod("OnSelectionChangeCommitted", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(combo, {EventArgs.Empty})
                Assert.Contains("9004", listed())
                Assert.Equal(id = "(All)", listed().Contains("9005"))
            Next
        End Using
    End Sub

    ' Recordings: Save As of a call put straight into a team (no queue) proposes a .wav name, and each segment is saved as a .wav file.
    <Fact>
    Public Sub RecordingIsSavedAsWav()
        StandIns.EnsureCXServer()
        Settings.CXUserMailbox = "1001"
        Const segment As String = "<Segment><SpeechFolder>MIT_1\Content\Contacts\Voice</SpeechFolder><MixedObjectID>100000001</MixedObjectID></Segment>"
        Scalar("INSERT INTO CallRecordings (CallGuid, CallID, CallStartTime, CallType, AgentID, AgentName, TeamID, TeamName, QueueID, QueueName, SessionStatus, Recording, SaveRecording) " &
               "VALUES (@p0, 9101, @p1, 0, '1001', 'Admin Agent', '10', 'Support', NULL, NULL, 3, @p2, 1)", Guid.NewGuid(), DateTime.Now, "<Recording>" & segment & segment & "</Recording>")
        Using form = Shown(New ManageRecordingsForm With {.DatabaseConnectionString = Cs, .UserIsAdministrator = True, .UserSecurityCode = "1234"})
            Dim recordings = DirectCast(form.DataGridViewCallRecordings.DataSource, BindingSource)
            recordings.Position = recordings.Find("CallID", 9101)
            ' The user takes the proposed name with the dialog's own Save button.
            m_answerer.Stop()
            Dim saver As New Timer With {.Interval = 50}
            AddHandler saver.Tick, Sub()
                                       For Each f As Form In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.Modal AndAlso x.Visible).ToList()
                                           Dim all As New List(Of Control) From {f}
                                           Dim i = 0
                                           Do While i < all.Count
                                               all.AddRange(all(i).Controls.Cast(Of Control)())
                                               i += 1
                                           Loop
                                           If TypeOf f Is MessageBoxForm Then f.DialogResult = DialogResult.OK Else all.OfType(Of Button)().First(Function(b) b.Text = "Save").PerformClick()
                                       Next
                                   End Sub
            saver.Start()
            form.FileSaveAsToolStripMenuItem.PerformClick()
            saver.Dispose()
        End Using
        Dim saved = IO.Directory.GetFiles(My.Computer.FileSystem.SpecialDirectories.MyDocuments, "CallID-9101_*")
        Array.ForEach(saved, AddressOf IO.File.Delete)
        Assert.Equal(2, saved.Length)
        Assert.All(saved, Sub(f) Assert.EndsWith(".wav", f))
        Assert.Contains(saved, Function(f) f.EndsWith("+1.wav"))
    End Sub

    ' Recordings: a recording on the CX stand-in is downloaded and opened by the player, and marked to keep.
    <Fact>
    Public Sub RecordingIsPlayedAndKept()
        StandIns.EnsureCXServer()
        Dim callGuid As Guid = Guid.NewGuid()
        Scalar("INSERT INTO CallRecordings (CallGuid, CallID, CallStartTime, CallType, AgentID, AgentName, TeamID, TeamName, QueueID, QueueName, SessionStatus, Recording, SaveRecording) " &
               "VALUES (@p0, 9101, @p1, 0, '1001', 'Admin Agent', '10', 'Support', '500', 'Support Queue', 3, @p2, 0)", callGuid, DateTime.Now,
               "<Recording><Segment><SpeechFolder>MIT_1\Content\Contacts\Voice</SpeechFolder><MixedObjectID>100000001</MixedObjectID></Segment></Recording>")
        Settings.CallRecsShowUnsaved = True
        ' The window downloads as the mailbox the main window logged on with, and is handed its security code.
        Settings.CXUserMailbox = "1001"
        Using form = Shown(New ManageRecordingsForm With {.DatabaseConnectionString = Cs, .UserIsAdministrator = True, .UserSecurityCode = "1234"})
            Dim recordings = DirectCast(form.DataGridViewCallRecordings.DataSource, BindingSource)
            recordings.Position = recordings.Find("CallID", 9101)
            Assert.True(form.FileSaveAsToolStripMenuItem.Enabled)
            Assert.DoesNotContain("*", form.LabelMediaLength.Text)
            GetType(DataGridView).GetMethod("OnCellDoubleClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(form.DataGridViewCallRecordings, {New DataGridViewCellEventArgs(0, recordings.Position)})
            Assert.Equal(WMPLib.WMPPlayState.wmppsPlaying, form.TableLayoutPanelPlayer.Controls.OfType(Of AxWMPLib.AxWindowsMediaPlayer)().Single().playState)
            DirectCast(recordings.Current, DataRowView)("SaveRecording") = True
            recordings.EndEdit()
            Click(form.ButtonAccept)
        End Using
        Assert.True(CBool(Scalar("SELECT SaveRecording FROM CallRecordings WHERE CallGuid = @p0", callGuid)))
    End Sub

    ' Columns: unticking a column of the calls grid hides it in the saved column settings.
    <Fact>
    Public Sub ColumnsFormHidesACallsColumn()
        Settings.CallsGridColumnSettings = "<ColumnSettings><Column><Name>ANI</Name><HeaderText>ANI</HeaderText><Visible>True</Visible></Column></ColumnSettings>"
        Settings.AgentGridColumnSettings = "<ColumnSettings><Column><Name>AgentID</Name><HeaderText>AgentID</HeaderText><Visible>True</Visible></Column></ColumnSettings>"
        Using form = Shown(New ColumnsForm())
            form.CheckBoxColumnANI.Checked = False
            Click(form.ButtonOK)
        End Using
        Assert.Equal("False", XElement.Parse(Settings.CallsGridColumnSettings).Element("Column").Element("Visible").Value)
    End Sub

    ' Teams 71 and 72, beside the seed's team 10.
    Private Shared Sub AddTestTeams()
        For Each id In {"71", "72"}
            Scalar("INSERT INTO Teams (GUID, TeamID, TeamName) VALUES (@p0, @p1, 'Test Team')", Guid.NewGuid(), id)
        Next
    End Sub

    ' Pumps the window's events, as its message loop does between a user's keys.
    Private Shared Sub Pump()
        For i = 1 To 5
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Next
    End Sub

    ' Busy codes: a new row committed blank (as Accept commits the grid's pending new row) gets "Code
    ' cannot be blank" and is not saved, while the code entered beside it is.
    <Fact>
    Public Sub UntouchedNewRowIsRefusedAndNotSaved()
        Using form = Shown(New ManageBusyCodesForm With {.DatabaseConnectionString = Cs})
            Dim codes = Sources(form.DataGridViewBusyCodes, form.DataGridViewAssignments)(0)
            AddRow(codes, "Code", 77, "Description", "Training")
            Dim blank = AddRow(codes)
            Click(form.ButtonAccept)
            Assert.Equal("Code cannot be blank", blank.RowError)
            Assert.Equal(0, CInt(Scalar("SELECT COUNT(*) FROM BusyCodes WHERE Code IS NULL")))
            Assert.Equal(1, CInt(Scalar("SELECT COUNT(*) FROM BusyCodes WHERE Code = 77")))
        End Using
    End Sub

    ' Agents: an agent deleted with the Delete key in the window's grid is gone from the database,
    ' with its membership, and nothing else is saved with it.
    <Fact>
    Public Sub AgentDeletedInTheGridIsGoneFromTheDatabase()
        Dim agent As Guid = Guid.NewGuid()
        Scalar("INSERT INTO Agents (GUID, AgentID, AgentName, Status) VALUES (@p0, '4711', 'Test Agent', 0)", agent)
        Scalar("INSERT INTO Memberships (GUID, TeamGUID, AgentGUID) VALUES (@p0, '70000000-0000-0000-0000-000000000010', @p1)", Guid.NewGuid(), agent)
        Using form = Shown(New ManageAgentsForm With {.DatabaseConnectionString = Cs, .SystemSettings = m_systemSettings})
            PressDelete(form.DataGridViewAgents, "AgentID", "4711")
            Pump()
            Click(form.ButtonAccept)
        End Using
        Assert.Empty(m_messages)
        Assert.Equal(0, CInt(Scalar("SELECT COUNT(*) FROM Agents WHERE AgentID = '4711' OR AgentID IS NULL")))
        Assert.Equal(0, CInt(Scalar("SELECT COUNT(*) FROM Memberships WHERE AgentGUID = @p0", agent)))
    End Sub

    ' Agents: a transfer type chosen in the grid's combo box cell is stored as its Id.
    <Fact>
    Public Sub TransferTypeChosenInTheComboCellIsSaved()
        Using form = Shown(New ManageAgentsForm With {.DatabaseConnectionString = Cs, .SystemSettings = m_systemSettings})
            Dim grid = form.DataGridViewAgents
            grid.CurrentCell = grid.Rows.Cast(Of DataGridViewRow)().First(Function(r) CStr(r.Cells("AgentID").Value) = "1001").Cells("TransferType")
            grid.BeginEdit(True)
            DirectCast(grid.EditingControl, ComboBox).SelectedValue = CInt(TeamQTransferTypes.Monitored)
            grid.EndEdit()
            Pump()
            Click(form.ButtonAccept)
        End Using
        Assert.Equal(CInt(TeamQTransferTypes.Monitored), CInt(Scalar("SELECT TransferType FROM Agents WHERE AgentID = '1001'")))
        Scalar("UPDATE Agents SET TransferType = 0 WHERE AgentID = '1001'")
    End Sub

    ' Agents: the hand-drawn Transfer cell paints its text over the cell's back colour, so what the
    ' cell showed before (here black) is gone.
    <Fact>
    Public Sub TransferCellIsPaintedOverItsBackColour()
        Using form = Shown(New ManageAgentsForm With {.DatabaseConnectionString = Cs, .SystemSettings = m_systemSettings})
            Dim cell = form.DataGridViewAgents.Rows.Cast(Of DataGridViewRow)().First(Function(r) CStr(r.Cells("AgentID").Value) = "1001").Cells("TransferType")
            Using picture As New Drawing.Bitmap(120, 22), g = Drawing.Graphics.FromImage(picture)
                g.Clear(Drawing.Color.Black)
                Dim bounds As New Drawing.Rectangle(0, 0, 120, 22)
                GetType(DataGridView).GetMethod("OnCellPainting", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(form.DataGridViewAgents,
                    {New DataGridViewCellPaintingEventArgs(form.DataGridViewAgents, g, bounds, bounds, cell.RowIndex, cell.ColumnIndex, cell.State, cell.Value, cell.FormattedValue,
                                                           "", cell.InheritedStyle, New DataGridViewAdvancedBorderStyle(), DataGridViewPaintParts.All)})
                Assert.Equal(cell.InheritedStyle.BackColor.ToArgb(), picture.GetPixel(98, 3).ToArgb())
            End Using
        End Using
    End Sub

    ' Busy codes: moving from a code without assignments to one with assignments adds no blank
    ' assignment, so a team assigned to the first code is saved without an error.
    <Fact>
    Public Sub TeamIsAssignedAfterMovingBetweenCodes()
        Dim code As Guid = Guid.NewGuid()
        Scalar("INSERT INTO BusyCodes (GUID, Code, Description, Enabled) VALUES (@p0, 77, 'Training', 1)", code)
        Using form = Shown(New ManageBusyCodesForm With {.DatabaseConnectionString = Cs})
            Dim codes = DirectCast(form.DataGridViewBusyCodes.DataSource, BindingSource)
            codes.Position = codes.Find("Code", 77)
            Pump()
            codes.Position = codes.Find("Code", 1)
            Pump()
            codes.Position = codes.Find("Code", 77)
            Pump()
            AddRow(Sources(form.DataGridViewAssignments)(0), "TeamID", "10")
            Click(form.ButtonAccept)
        End Using
        Assert.Empty(m_messages)
        Assert.Equal(1, CInt(Scalar("SELECT COUNT(*) FROM TeamBusyCodes WHERE BusyCodeGUID = @p0", code)))
        Assert.Equal(0, CInt(Scalar("SELECT COUNT(*) FROM TeamBusyCodes WHERE TeamGUID IS NULL")))
    End Sub

    ' Busy codes: the Enabled check box of code 1 (stored 1) shows checked, and passing through it
    ' and saving keeps 1.
    <Fact>
    Public Sub CheckBoxFlagKeepsItsStoredValue()
        Using form = Shown(New ManageBusyCodesForm With {.DatabaseConnectionString = Cs})
            Dim grid = form.DataGridViewBusyCodes
            Dim enabled = grid.Rows(DirectCast(grid.DataSource, BindingSource).Find("Code", 1)).Cells("Enabled")
            grid.CurrentCell = enabled
            grid.BeginEdit(False)
            Assert.Equal(True, enabled.EditedFormattedValue)
            grid.EndEdit()
            DirectCast(grid.DataSource, BindingSource).EndEdit()
            Click(form.ButtonAccept)
        End Using
        Assert.Equal(1, CInt(Scalar("SELECT Enabled FROM BusyCodes WHERE Code = 1")))
    End Sub

    ' Agents: a membership's ReceiveCalls check box ticked with one click turns Accept on, and
    ' Accept saves it (Mono's grid raised no CurrentCellDirtyStateChanged, so Accept stayed off).
    <Fact>
    Public Sub MembershipCheckBoxTickedWithOneClickIsSaved()
        Dim agent As Guid = Guid.NewGuid()
        Scalar("INSERT INTO Agents (GUID, AgentID, AgentName, Status) VALUES (@p0, '4711', 'Test Agent', 0)", agent)
        Scalar("INSERT INTO Memberships (GUID, TeamGUID, AgentGUID, ReceiveCalls) VALUES (@p0, (SELECT GUID FROM Teams WHERE TeamID = '10'), @p1, 0)", Guid.NewGuid(), agent)
        Using form = Shown(New ManageAgentsForm With {.DatabaseConnectionString = Cs, .SystemSettings = m_systemSettings})
            Dim agents = DirectCast(form.DataGridViewAgents.DataSource, BindingSource)
            agents.Position = agents.Find("AgentID", "4711")
            Pump()
            Dim grid = form.DataGridViewMemberships
            Dim box = grid.GetCellDisplayRectangle(grid.Columns("ReceiveCalls").Index, 0, False)
            ' In the middle of the cell, on its check box.
            ClickAt(grid, box.X + box.Width \ 2, box.Y + box.Height \ 2)
            ClickWithItsFocus(form.ButtonAccept)
        End Using
        Assert.Equal(1, CInt(Scalar("SELECT ReceiveCalls FROM Memberships WHERE AgentGUID = @p0", agent)))
    End Sub

    ' Teams: a team typed into the grid's new row and then rejected is gone, with no blank row
    ' (Mono's grid started one as Reject removed the row its current cell was on).
    <Fact>
    Public Sub TeamTypedIntoTheNewRowIsRejected()
        Using form = Shown(New ManageTeamsForm With {.DatabaseConnectionString = Cs, .SystemSettings = m_systemSettings})
            Dim grid = form.DataGridViewTeams
            Dim teamIDs = Function() DirectCast(grid.DataSource, BindingSource).Cast(Of DataRowView)().Select(Function(r) CStr(r("TeamID"))).ToArray()
            Dim saved = teamIDs()
            grid.CurrentCell = grid.Rows(grid.NewRowIndex).Cells("TeamID")
            Pump()
            grid.BeginEdit(True)
            grid.EditingControl.Text = "71"
            grid.EndEdit()
            Click(form.ButtonReject)
            Pump()
            Assert.Equal(saved, teamIDs())
        End Using
    End Sub

    ' Teams, in a window opened with three teams: each click into the new row adds one row, and two
    ' teams typed there are rejected with no error (Mono's grid added a blank row besides the typed
    ' one, and Reject moved its cell onto the next added row as it removed the first).
    <Fact>
    Public Sub TwoTeamsTypedIntoTheNewRowAreRejected()
        AddTestTeams()
        Using form = Shown(New ManageTeamsForm With {.DatabaseConnectionString = Cs, .SystemSettings = m_systemSettings})
            Dim grid = form.DataGridViewTeams
            Dim teams = DirectCast(grid.DataSource, BindingSource)
            Dim saved = teams.Cast(Of DataRowView)().Select(Function(r) CStr(r("TeamID"))).ToArray()
            For Each id In {"73", "74"}
                grid.CurrentCell = grid.Rows(grid.NewRowIndex).Cells("TeamID")
                ClickCurrentCell(grid)
                Pump()
                grid.CurrentRow.Cells("TeamID").Value = id
            Next
            Assert.Equal(saved.Length + 2, teams.Count)
            Click(form.ButtonReject)
            Pump()
            Assert.Equal(saved, teams.Cast(Of DataRowView)().Select(Function(r) CStr(r("TeamID"))).ToArray())
        End Using
    End Sub

    ' Teams: two members typed one after the other into a team's Members grid are both saved by one
    ' Accept (Mono's grid writes the first one's AgentID back as the next new row is entered, which
    ' the duplicate check took for a second member).
    <Fact>
    Public Sub TwoMembersTypedIntoTheGridAreSaved()
        Dim team As Guid = Guid.NewGuid()
        Scalar("INSERT INTO Teams (GUID, TeamID, TeamName) VALUES (@p0, '71', 'Test Team')", team)
        For Each id In {"4711", "4712"}
            Scalar("INSERT INTO Agents (GUID, AgentID, AgentName, Status) VALUES (@p0, @p1, 'Test Agent', 0)", Guid.NewGuid(), id)
        Next
        Using form = Shown(New ManageTeamsForm With {.DatabaseConnectionString = Cs, .SystemSettings = m_systemSettings})
            Dim teams = DirectCast(form.DataGridViewTeams.DataSource, BindingSource)
            teams.Position = teams.Find("TeamID", "71")
            Pump()
            Dim grid = form.DataGridViewMembers
            For Each id In {"4711", "4712"}
                grid.CurrentCell = grid.Rows(grid.NewRowIndex).Cells("AgentID")
                ClickCurrentCell(grid)
                Pump()
                grid.BeginEdit(True)
                grid.EditingControl.Text = id
                GetType(DataGridView).GetMethod("ProcessTabKey", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(grid, {Keys.Tab})
                Pump()
            Next
            Assert.True(form.ButtonAccept.Enabled)
            Click(form.ButtonAccept)
        End Using
        Assert.Equal(2, CInt(Scalar("SELECT COUNT(*) FROM Memberships WHERE TeamGUID = @p0", team)))
    End Sub

    ' Busy codes: a code selected and deleted with the Delete key after a cell of the row below it
    ' was clicked leaves no editor open and is deleted by one Accept (Mono's grid opened an empty
    ' editor on the row it moved to as the code went, which the Accept committed with a Data Error).
    <Fact>
    Public Sub BusyCodeDeletedAboveAClickedCellIsSaved()
        For Each code In {77, 78}
            Scalar("INSERT INTO BusyCodes (GUID, Code, Description, Enabled) VALUES (@p0, @p1, 'Training', 1)", Guid.NewGuid(), code)
        Next
        Using form = Shown(New ManageBusyCodesForm With {.DatabaseConnectionString = Cs})
            Dim grid = form.DataGridViewBusyCodes
            Dim row = Function(code As String) grid.Rows.Cast(Of DataGridViewRow)().First(Function(r) Convert.ToString(r.Cells("Code").Value) = code)
            grid.CurrentCell = row("78").Cells("Description")
            ClickCurrentCell(grid)
            grid.ClearSelection()
            row("77").Selected = True
            PressDeleteKey(grid)
            Pump()
            Assert.False(grid.IsCurrentCellInEditMode)
            Click(form.ButtonAccept)
        End Using
        Assert.Equal(0, CInt(Scalar("SELECT COUNT(*) FROM BusyCodes WHERE Code = 77")))
    End Sub

    ' Teams: a cell's editor left without an edit changes nothing, so Accept stays off (Mono's grid
    ' writes the value back).
    <Fact>
    Public Sub TeamCellLeftWithoutAnEditLeavesNothingPending()
        Using form = Shown(New ManageTeamsForm With {.DatabaseConnectionString = Cs, .SystemSettings = m_systemSettings})
            Dim grid = form.DataGridViewTeams
            grid.CurrentCell = grid.Rows(0).Cells("TeamName")
            grid.BeginEdit(True)
            grid.EndEdit()
            Pump()
            Assert.False(form.ButtonAccept.Enabled)
        End Using
    End Sub

    ' Teams: the AllowMessage combo box cell opens on the team's value, and another item chosen in
    ' it is saved without a Data Error.
    <Fact>
    Public Sub TeamAllowMessageChosenInTheComboCellIsSaved()
        Using form = Shown(New ManageTeamsForm With {.DatabaseConnectionString = Cs, .SystemSettings = m_systemSettings})
            Dim grid = form.DataGridViewTeams
            grid.CurrentCell = grid.Rows.Cast(Of DataGridViewRow)().First(Function(r) CStr(r.Cells("TeamID").Value) = "10").Cells("AllowMessage")
            grid.BeginEdit(True)
            Pump()
            Dim combo = DirectCast(grid.EditingControl, ComboBox)
            Assert.Equal(1, combo.SelectedValue)
            combo.SelectedValue = 0
            grid.EndEdit()
            Pump()
            Click(form.ButtonAccept)
        End Using
        Assert.Equal(0, CInt(Scalar("SELECT AllowMessage FROM Teams WHERE TeamID = '10'")))
        Scalar("UPDATE Teams SET AllowMessage = 1 WHERE TeamID = '10'")
    End Sub

    ' Agents: an AgentID typed into the new row that another agent holds is refused by the window:
    ' Accept goes off.
    <Fact>
    Public Sub DuplicateAgentIDTypedInTheGridTurnsAcceptOff()
        Using form = Shown(New ManageAgentsForm With {.DatabaseConnectionString = Cs, .SystemSettings = m_systemSettings})
            Dim grid = form.DataGridViewAgents
            grid.CurrentCell = grid.Rows(grid.NewRowIndex).Cells("AgentID")
            Pump()
            grid.CurrentRow.Cells("AgentID").Value = "1001"
            Assert.False(form.ButtonAccept.Enabled)
            Assert.Equal("Data error encountered", form.ToolStripStatusLabel.Text)
            Click(form.ButtonReject)
        End Using
    End Sub

    ' Users: the administrator's flags, stored as 1, are cell values that the check box cells show
    ' ticked.
    <Fact>
    Public Sub UsersWindowShowsTheAdministratorsFlagsTicked()
        Using form = Shown(New ManageUsersForm())
            Dim admin = form.DataGridViewUsers.Rows.Cast(Of DataGridViewRow)().First(Function(r) CStr(r.Cells("name").Value) = "teamqadmin")
            Assert.Equal(True, admin.Cells("is_sysadmin").Value)
        End Using
    End Sub

    ' Busy codes: a code typed into the new row, then Enter (Mono's grid starts a blank row), then
    ' its row header selected and Delete pressed, leaves no row and nothing to save.
    <Fact>
    Public Sub BusyCodeAddedAndDeletedBeforeSavingLeavesNothing()
        Using form = Shown(New ManageBusyCodesForm With {.DatabaseConnectionString = Cs})
            Dim grid = form.DataGridViewBusyCodes
            grid.CurrentCell = grid.Rows(grid.NewRowIndex).Cells("Code")
            Pump()
            grid.CurrentRow.Cells("Code").Value = 77
            grid.CurrentCell = grid.Rows(grid.NewRowIndex).Cells("Code")
            Pump()
            grid.ClearSelection()
            grid.Rows.Cast(Of DataGridViewRow)().First(Function(r) Convert.ToString(r.Cells("Code").Value) = "77").Selected = True
            Pump()
            PressDeleteKey(grid)
            Pump()
            Assert.Equal({"1"}, DirectCast(grid.DataSource, BindingSource).Cast(Of DataRowView)().Select(Function(r) Convert.ToString(r("Code"))).ToArray())
            Assert.False(form.ButtonAccept.Enabled)
        End Using
    End Sub

    ' Clicks the key cell of the grid's second row (of three), then the first row's header, and
    ' presses Delete, as the user deletes a saved child row.
    Private Shared Sub DeleteFirstRowBesideAKeyCell(grid As DataGridView, key As String)
        grid.CurrentCell = grid.Rows(1).Cells(key)
        ClickCurrentCell(grid)
        Dim header = grid.GetCellDisplayRectangle(-1, 0, False)
        For Each raise In {"OnMouseDown", "OnMouseUp"}
            GetType(DataGridView).GetMethod(raise, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(grid, {New MouseEventArgs(MouseButtons.Left, 1, header.X + 5, header.Y + 5, 0)})
        Next
        PressDeleteKey(grid)
        Pump()
    End Sub

    ' Clicks an enabled button as the user does: it takes the focus first, which ends a grid's edit.
    Private Shared Sub ClickWithItsFocus(button As Button)
        button.Focus()
        Assert.True(button.Enabled)
        Click(button)
    End Sub

    ' Teams: a member and a team's busy code, each deleted by row header and Delete while another
    ' row's key cell is clicked, are gone after one Accept (Mono's grid opened an editor on the row
    ' that took the deleted row's place, with the next row's key, which it committed as Accept took
    ' the focus: a duplicate, and Accept went off).
    <Fact>
    Public Sub MemberAndTeamBusyCodeDeletedBesideAKeyCellAreSaved()
        Dim team As Guid = Guid.NewGuid()
        Scalar("INSERT INTO Teams (GUID, TeamID, TeamName) VALUES (@p0, '71', 'Test Team')", team)
        For Each id In {"4711", "4712"}
            Scalar("INSERT INTO Agents (GUID, AgentID, AgentName, Status) VALUES (@p0, @p1, 'Test Agent', 0)", Guid.NewGuid(), id)
        Next
        For Each code In {77, 78}
            Scalar("INSERT INTO BusyCodes (GUID, Code, Description, Enabled) VALUES (@p0, @p1, 'Training', 1)", Guid.NewGuid(), code)
        Next
        For Each id In {"1001", "4711", "4712"}
            Scalar("INSERT INTO Memberships (GUID, TeamGUID, AgentGUID) VALUES (@p0, @p1, (SELECT GUID FROM Agents WHERE AgentID = @p2))", Guid.NewGuid(), team, id)
        Next
        For Each code In {1, 77, 78}
            Scalar("INSERT INTO TeamBusyCodes (GUID, TeamGUID, BusyCodeGUID, Enabled) VALUES (@p0, @p1, (SELECT GUID FROM BusyCodes WHERE Code = @p2), 1)", Guid.NewGuid(), team, code)
        Next
        Using form = Shown(New ManageTeamsForm With {.DatabaseConnectionString = Cs, .SystemSettings = m_systemSettings})
            Dim teams = DirectCast(form.DataGridViewTeams.DataSource, BindingSource)
            teams.Position = teams.Find("TeamID", "71")
            Pump()
            DeleteFirstRowBesideAKeyCell(form.DataGridViewMembers, "AgentID")
            form.TabControlTeamMembers.SelectedTab = form.TabPageBusyCodes
            Pump()
            DeleteFirstRowBesideAKeyCell(form.DataGridViewBusyCodes, "Code")
            ClickWithItsFocus(form.ButtonAccept)
        End Using
        Assert.Empty(m_messages)
        Assert.Equal(2, CInt(Scalar("SELECT COUNT(*) FROM Memberships WHERE TeamGUID = @p0", team)))
        Assert.Equal(2, CInt(Scalar("SELECT COUNT(*) FROM TeamBusyCodes WHERE TeamGUID = @p0", team)))
    End Sub

    ' Agents: a membership deleted by row header and Delete while another membership's TeamID cell
    ' is clicked is gone after one Accept.
    <Fact>
    Public Sub MembershipDeletedBesideAKeyCellIsSaved()
        Dim agent As Guid = Guid.NewGuid()
        Scalar("INSERT INTO Agents (GUID, AgentID, AgentName, Status) VALUES (@p0, '4711', 'Test Agent', 0)", agent)
        AddTestTeams()
        For Each id In {"10", "71", "72"}
            Scalar("INSERT INTO Memberships (GUID, TeamGUID, AgentGUID) VALUES (@p0, (SELECT GUID FROM Teams WHERE TeamID = @p1), @p2)", Guid.NewGuid(), id, agent)
        Next
        Using form = Shown(New ManageAgentsForm With {.DatabaseConnectionString = Cs, .SystemSettings = m_systemSettings})
            Dim agents = DirectCast(form.DataGridViewAgents.DataSource, BindingSource)
            agents.Position = agents.Find("AgentID", "4711")
            Pump()
            DeleteFirstRowBesideAKeyCell(form.DataGridViewMemberships, "TeamID")
            ClickWithItsFocus(form.ButtonAccept)
        End Using
        Assert.Empty(m_messages)
        Assert.Equal(2, CInt(Scalar("SELECT COUNT(*) FROM Memberships WHERE AgentGUID = @p0", agent)))
    End Sub

    ' Busy codes: an assignment deleted by row header and Delete while another assignment's TeamID
    ' cell is clicked is gone after one Accept.
    <Fact>
    Public Sub AssignmentDeletedBesideAKeyCellIsSaved()
        Dim code As Guid = Guid.NewGuid()
        Scalar("INSERT INTO BusyCodes (GUID, Code, Description, Enabled) VALUES (@p0, 77, 'Training', 1)", code)
        AddTestTeams()
        For Each id In {"10", "71", "72"}
            Scalar("INSERT INTO TeamBusyCodes (GUID, TeamGUID, BusyCodeGUID, Enabled) VALUES (@p0, (SELECT GUID FROM Teams WHERE TeamID = @p1), @p2, 1)", Guid.NewGuid(), id, code)
        Next
        Using form = Shown(New ManageBusyCodesForm With {.DatabaseConnectionString = Cs})
            Dim codes = DirectCast(form.DataGridViewBusyCodes.DataSource, BindingSource)
            codes.Position = codes.Find("Code", 77)
            Pump()
            DeleteFirstRowBesideAKeyCell(form.DataGridViewAssignments, "TeamID")
            ClickWithItsFocus(form.ButtonAccept)
        End Using
        Assert.Empty(m_messages)
        Assert.Equal(2, CInt(Scalar("SELECT COUNT(*) FROM TeamBusyCodes WHERE BusyCodeGUID = @p0", code)))
    End Sub

    ' Busy codes: with a TeamID cell of the assignments clicked, a code typed into the codes grid's
    ' new row is saved (the assignments filter changed under the cell's open editor, which Mono's
    ' grid then committed into a row that had left the list: a Data Error).
    <Fact>
    Public Sub CodeTypedAfterAnAssignmentCellIsClickedIsSaved()
        Using form = Shown(New ManageBusyCodesForm With {.DatabaseConnectionString = Cs})
            Dim assignments = form.DataGridViewAssignments
            assignments.CurrentCell = assignments.Rows(0).Cells("TeamID")
            ClickCurrentCell(assignments)
            Dim grid = form.DataGridViewBusyCodes
            grid.CurrentCell = grid.Rows(grid.NewRowIndex).Cells("Code")
            ClickCurrentCell(grid)
            Pump()
            grid.CurrentRow.Cells("Code").Value = 77
            Click(form.ButtonAccept)
        End Using
        Assert.Empty(m_messages)
        Assert.Equal(1, CInt(Scalar("SELECT COUNT(*) FROM BusyCodes WHERE Code = 77")))
    End Sub

    ' Teams: with a code cell of a team clicked, a click onto a team whose first busy-code row is the
    ' leftover of a code deleted in the busy codes window shows that team's codes, then the next
    ' team's (Mono's grid kept its cell and opened an editor on the leftover row: a Data Error, the
    ' wrong rows, then an index out of range). A code added to the new row of that next team, which
    ' holds the leftover alone, is saved (Mono's grid, still in the mode the click set, opened an
    ' editor on the leftover row as the new row was entered: two Data Errors, and the code was lost).
    <Fact>
    Public Sub TeamWithADeletedCodesAssignmentIsShownAfterACodeCellIsClicked()
        AddTestTeams()
        For Each code In {77, 78}
            Scalar("INSERT INTO BusyCodes (GUID, Code, Description, Enabled) VALUES (@p0, @p1, 'Training', 1)", Guid.NewGuid(), code)
        Next
        For Each assignment In {"71 77", "71 1", "71 78", "72 77"}
            Scalar("INSERT INTO TeamBusyCodes (GUID, TeamGUID, BusyCodeGUID, Enabled) VALUES (@p0, (SELECT GUID FROM Teams WHERE TeamID = @p1), (SELECT GUID FROM BusyCodes WHERE Code = @p2), 1)", Guid.NewGuid(), assignment.Split(" "c)(0), CInt(assignment.Split(" "c)(1)))
        Next
        ' The busy codes window deletes the code alone; its assignments stay.
        Scalar("DELETE FROM BusyCodes WHERE Code = 77")
        Using form = Shown(New ManageTeamsForm With {.DatabaseConnectionString = Cs, .SystemSettings = m_systemSettings})
            Dim teams = form.DataGridViewTeams
            Dim codes = form.DataGridViewBusyCodes
            Dim shownCodes = Function() codes.Rows.Cast(Of DataGridViewRow)().Where(Function(r) Not r.IsNewRow).Select(Function(r) Convert.ToString(r.Cells("Code").Value)).ToArray()
            form.TabControlTeamMembers.SelectedTab = form.TabPageBusyCodes
            Pump()
            codes.CurrentCell = codes.Rows(0).Cells("Code")
            ClickCurrentCell(codes)
            For Each team In {"71", "72"}
                teams.CurrentCell = teams.Rows.Cast(Of DataGridViewRow)().First(Function(r) CStr(r.Cells("TeamID").Value) = team).Cells("TeamID")
                Pump()
                Assert.Equal(If(team = "71", {"", "1", "78"}, {""}), shownCodes())
            Next
            codes.CurrentCell = codes.Rows(codes.NewRowIndex).Cells("Code")
            ClickCurrentCell(codes)
            Pump()
            codes.CurrentRow.Cells("Code").Value = 78
            Click(form.ButtonAccept)
        End Using
        Assert.Empty(m_messages)
        Assert.Equal(1, CInt(Scalar("SELECT COUNT(*) FROM TeamBusyCodes INNER JOIN BusyCodes ON BusyCodes.GUID = TeamBusyCodes.BusyCodeGUID " &
                                    "INNER JOIN Teams ON Teams.GUID = TeamBusyCodes.TeamGUID WHERE TeamID = '72' AND Code = 78")))
    End Sub

    ' Teams: a team setting's check box ticked off with one click turns Accept on and is saved
    ' (Mono's binding source ended the edit without reading the check box, and said nothing).
    <Fact>
    Public Sub TeamSettingClickedOnceIsSaved()
        Using form = Shown(New ManageTeamsForm With {.DatabaseConnectionString = Cs, .SystemSettings = m_systemSettings})
            Dim teams = DirectCast(form.DataGridViewTeams.DataSource, BindingSource)
            teams.Position = teams.Find("TeamID", "10")
            Pump()
            ClickAt(form.CheckBoxAllowWrapup, 5, 5)
            Assert.True(form.ButtonAccept.Enabled)
            Click(form.ButtonAccept)
        End Using
        Assert.Equal(0, CInt(Scalar("SELECT AllowWrapup FROM Teams WHERE TeamID = '10'")))
        Scalar("UPDATE Teams SET AllowWrapup = 1 WHERE TeamID = '10'")
    End Sub

End Class
