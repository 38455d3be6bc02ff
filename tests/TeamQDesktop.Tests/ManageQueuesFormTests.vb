' The queue editor's jobs through ManageQueuesForm's own handlers, against the database stand-in: each test opens
' the window as MainForm does, edits as the grid and the controls do, saves with the Accept code and reads back.
Public Class ManageQueuesFormTests
    Implements IDisposable

    Private Const TTSLanguages As String = "<TTSLanguages xmlns=""http://www.avstgroup.com/CXIf""><Language><Index>0</Index><Number>1</Number><Name>English</Name></Language><Default>0</Default></TTSLanguages>"
    Private Shared ReadOnly Cs As String = StandIns.DatabaseConnectionString
    Private ReadOnly m_forms As New List(Of ManageQueuesForm)
    Private ReadOnly m_messages As New List(Of String)
    Private ReadOnly m_answerer As New Timer With {.Interval = 50}

    Public Sub New()
        WindowErrors.FailTheTest()
        StandIns.EnsureDatabase()
        TeamQDesktop.My.MySettings.Default.CXTTSLanguages = TTSLanguages
        ' Keeps the text of each message the editor shows and closes it, as a user reading it would.
        AddHandler m_answerer.Tick, Sub()
                                        For Each m In Application.OpenForms.OfType(Of MessageBoxForm)().Where(Function(x) x.Modal).ToList()
                                            m_messages.Add(m.LabelMessageText.Text)
                                            m.DialogResult = DialogResult.OK
                                        Next
                                        ' The phrase picker: the user clicks the phrase, then OK.
                                        For Each p In Application.OpenForms.OfType(Of SelectPhraseForm)().Where(Function(x) x.Modal AndAlso x.Visible).ToList()
                                            Dim grid = p.DataGridViewSelectPhrase
                                            grid.CurrentCell = grid.Rows.Cast(Of DataGridViewRow)().First(Function(r) "PleaseHold".Equals(r.Cells("PhraseName").Value)).Cells("PhraseName")
                                            p.ButtonOK.PerformClick()
                                        Next
                                        ' Any other box (the editor's plain MessageBox.Show ones) is kept by its caption and closed.
                                        For Each b In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.Modal AndAlso x.Visible AndAlso Not TypeOf x Is MessageBoxForm AndAlso Not TypeOf x Is SelectPhraseForm).ToList()
                                            m_messages.Add(b.Text)
                                            b.DialogResult = DialogResult.OK
                                        Next
                                    End Sub
        m_answerer.Start()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        m_answerer.Dispose()
        For Each f In m_forms
            f.Dispose()
        Next
    End Sub

    Private Function Open(Optional supervisor As Guid = Nothing) As ManageQueuesForm
        Dim f As New ManageQueuesForm With {.DatabaseConnectionString = Cs, .SupervisorAgentGUID = supervisor}
        m_forms.Add(f)
        f.Show()
        For i = 1 To 10
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Next
        Return f
    End Function

    Private Shared Function Member(f As Object, name As String) As Object
        Dim flags = BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public
        Dim p = f.GetType().GetProperty(name, flags)
        Return If(p IsNot Nothing, p.GetValue(f), f.GetType().GetField(name, flags).GetValue(f))
    End Function

    Private Shared Sub Run(f As ManageQueuesForm, name As String, ParamArray args As Object())
        GetType(ManageQueuesForm).GetMethod(name, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(f, args)
    End Sub

    ' Accept without the reload (as closing the window saves): the tests reopen the window to read back.
    Private Sub Save(f As ManageQueuesForm)
        Run(f, "prvAcceptDataChanges", True)
        Assert.Empty(m_messages)
    End Sub

    ' What the grid's new row does when it is committed: a new row (TableNewRow gives its defaults), the typed
    ' cells, then the add (RowChanged builds the queue's lists). Mono's grid cannot take BindingSource.AddNew.
    Private Shared Function AddQueue(f As ManageQueuesForm, queueID As String) As DataRow
        Dim table = DirectCast(Member(f, "m_QueuesDataTable"), DataTable)
        Dim row = table.NewRow()
        row("QueueName") = "Queue " & queueID
        table.Rows.Add(row)
        ' The ID is set with the new row current, as the user types it there: the window renames the
        ' current queue's lists and input items with it.
        Dim source = DirectCast(Member(f, "m_QueuesBindingSource"), BindingSource)
        source.Position = Enumerable.Range(0, source.Count).First(Function(i) DirectCast(source(i), DataRowView).Row Is row)
        row("QueueID") = queueID
        SelectQueue(f, queueID)
        Return row
    End Function

    ' A user's click on a tab: the page shows and its Enter handler builds the page's controls.
    Private Shared Sub OpenTab(f As ManageQueuesForm, page As String)
        DirectCast(Member(f, "TabControlQueueSettings"), TabControl).SelectedTab = DirectCast(Member(f, page), TabPage)
        Run(f, page & "_Enter", f, EventArgs.Empty)
        Application.DoEvents()
    End Sub

    ' A user's click that ticks a check box: the box takes the tick, its MouseUp handler acts on it.
    Private Shared Sub Tick(f As ManageQueuesForm, checkBox As String)
        Dim box = DirectCast(Member(f, checkBox), CheckBox)
        box.Checked = True
        Run(f, checkBox & "_MouseUp", box, Nothing)
    End Sub

    ' A user's choice in a combo box: the box takes the value, its SelectionChangeCommitted handler acts on it.
    Private Shared Sub Choose(f As ManageQueuesForm, comboBox As String, value As Integer)
        Dim box = DirectCast(Member(f, comboBox), ComboBox)
        box.SelectedValue = value
        Run(f, comboBox & "_SelectionChangeCommitted", box, EventArgs.Empty)
    End Sub

    Private Shared Function SelectQueue(f As ManageQueuesForm, queueID As String) As DataRowView
        Dim source = DirectCast(Member(f, "m_QueuesBindingSource"), BindingSource)
        source.Position = source.Find("QueueID", queueID)
        Return DirectCast(source.Current, DataRowView)
    End Function

    Private Shared Function Rows(f As ManageQueuesForm, table As String, filter As String) As DataRow()
        Return DirectCast(Member(f, table), DataTable).Select(filter)
    End Function

    Private Shared Function NewQueueID() As String
        Return New Random().Next(1000, 999998).ToString()
    End Function

    <Fact>
    Public Sub ANewQueueIsSavedWithItsListsAndComesBackWhenReopened()
        Dim id = NewQueueID()
        Dim f = Open()
        AddQueue(f, id)
        Save(f)

        Dim q = SelectQueue(Open(), id)
        Assert.Equal("Queue " & id, q("QueueName"))
        Dim f2 = m_forms(1)
        Assert.Equal(id & " Queue", Rows(f2, "m_ActionListsDataTable", "GUID = '" & q("QueueActionList").ToString & "'")(0)("Name"))
        Assert.Equal(2, Rows(f2, "m_ActionListItemsDataTable", "ActionListGuid = '" & q("NoAgentsActionList").ToString & "'").Length)
        Assert.Single(Rows(f2, "m_SpeechSettingsDataTable", "QueueGuid = '" & q("GUID").ToString & "'"))
        Assert.Single(Rows(f2, "m_MusicListsDataTable", "GUID = '" & q("HoldMusicList").ToString & "'"))
    End Sub

    <Fact>
    Public Sub QueueSettingsAreSavedAndReopened()
        Dim id = NewQueueID()
        Dim f = Open()
        AddQueue(f, id)
        Tick(f, "CheckBoxTTSEnabled")
        OpenTab(f, "TabPageQueueDialog")
        Dim interval = DirectCast(Member(f, "NumericUpDownPromptInterval"), NumericUpDown)
        interval.Value = 90
        Run(f, "NumericUpDownPromptInterval_Validated", interval, EventArgs.Empty)
        Tick(f, "CheckBoxMaxCallsWaiting")
        Save(f)

        Dim q = SelectQueue(Open(), id)
        Assert.Equal({True, 90, 1}, {CBool(q("TTSEnabled")), CInt(q("PromptInterval")), CInt(q("MaxCallsWaiting"))})
    End Sub

    <Fact>
    Public Sub ABlankOrDuplicateQueueIDGetsTheEditorsMessage()
        Dim f = Open()
        Dim row = AddQueue(f, "500")
        Assert.Equal("QueueID 500 already exists", row.RowError)
        row("QueueID") = ""
        Assert.Equal("QueueID cannot be blank", row.RowError)
        ' A queue's own ID or a phrase's own name written back, as Mono's grids do when the user leaves the cell,
        ' is no duplicate.
        Dim seeded = SelectQueue(f, "500").Row
        seeded("QueueID") = "500"
        Assert.Equal("", seeded.RowError)
        Dim phrase = Rows(f, "m_PhraseCatalogDataTable", "PhraseName = 'PleaseHold'")(0)
        phrase("PhraseName") = "PleaseHold"
        Assert.Equal("", phrase.RowError)
    End Sub

    <Fact>
    Public Sub DialogPhrasesActionsAndMenusAreSavedAndTheScriptApiReadsThem()
        Dim id = NewQueueID()
        Dim f = Open()
        AddQueue(f, id)
        OpenTab(f, "TabPageQueueDialog")
        Dim greeting = DirectCast(Member(f, "TextBoxGreetingPhrase"), TextBox)
        greeting.Text = "Welcome"
        greeting.Modified = True
        Run(f, "TextBoxGreetingPhrase_Validating", greeting, New CancelEventArgs())
        Choose(f, "ComboBoxNoAgentsAction", CInt(TeamQActionTypes.RequestCallback))
        Tick(f, "CheckBoxInitialMenuEnabled")
        Save(f)

        Dim q = SelectQueue(Open(), id)
        Dim f2 = m_forms(1)
        Dim greetingItem = Rows(f2, "m_ActionListItemsDataTable", "ListItem = 0 AND ActionListGuid = '" & q("QueueActionList").ToString & "'")(0)
        Assert.Equal("Welcome", Rows(f2, "m_SpeechItemsDataTable", "GUID = '" & greetingItem("ActionGuid").ToString & "'")(0)("PhraseName"))
        Assert.Equal(CInt(TeamQActionTypes.RequestCallback), CInt(Rows(f2, "m_ActionListItemsDataTable", "ListItem = 1 AND ActionListGuid = '" & q("NoAgentsActionList").ToString & "'")(0)("ActionType")))

        ' The IVR side: the library's script data reads the saved queue and its action lists back as XML.
        Dim client As New TeamQScriptClient()
        client.Startup(Cs)
        Try
            Dim queue = client.ScriptData.GetQueueInfo(id)
            Assert.Equal("Queue " & id, queue.QueueName)
            Assert.Equal("Welcome", queue.QueueActionList.ActionList.Items.First(Function(i) i.ListItem = 0).SpeechItem.Phrase.PhraseName)
            Assert.Contains(queue.QueueActionList.ActionList.Items, Function(i) i.ListItem = 17 AndAlso i.ActionType = TeamQActionTypes.ActionList AndAlso i.ActionListItem IsNot Nothing)
            Dim list = client.ScriptData.GetActionList(DirectCast(q("NoAgentsActionList"), Guid))
            Assert.Equal(TeamQActionTypes.RequestCallback, list.Items.First(Function(i) i.ListItem = 1).ActionType)
        Finally
            client.Shutdown()
        End Try
    End Sub

    <Fact>
    Public Sub AHoldAudioPhrasePickedFromTheCatalogIsSavedInTheQueuesMusicList()
        Dim id = NewQueueID()
        Dim f = Open()
        AddQueue(f, id)
        Run(f, "ButtonHoldAudioPhraseAdd_Click", f, EventArgs.Empty)
        Save(f)

        Dim q = SelectQueue(Open(), id)
        Dim item = Rows(m_forms(1), "m_MusicListItemsDataTable", "MusicListGuid = '" & q("HoldMusicList").ToString & "'")
        Assert.Single(item)
        Assert.Equal("PleaseHold", item(0)("PhraseName"))
    End Sub

    <Fact>
    Public Sub ANewCatalogPhraseServesAsTheQueuesNoAgentsDialogPhrase()
        Dim id = NewQueueID()
        Dim f = Open()
        Dim catalog = DirectCast(Member(f, "m_PhraseCatalogDataTable"), DataTable)
        Dim phrase = catalog.NewRow()
        phrase("PhraseName") = "Closed" & id
        phrase("Description") = "We are closed"
        catalog.Rows.Add(phrase)
        AddQueue(f, id)
        OpenTab(f, "TabPageQueuePhrases")
        Dim box = DirectCast(Member(f, "TextBoxPhraseNoAgents"), TextBox)
        box.Text = "Closed" & id
        box.Modified = True
        Run(f, "TextBoxQueuePhraseName_Validating", box, New CancelEventArgs())
        Save(f)

        Dim q = SelectQueue(Open(), id)
        Dim settings = Rows(m_forms(1), "m_SpeechSettingsDataTable", "QueueGuid = '" & q("GUID").ToString & "'")(0)
        Assert.Equal("Closed" & id, settings("NoAgentsPhraseName"))
        Dim client As New TeamQScriptClient()
        client.Startup(Cs)
        Try
            Assert.Equal("We are closed", client.ScriptData.GetQueueInfo(id).SpeechSettings.NoAgents.SpeechItem.Phrase.Description)
        Finally
            client.Shutdown()
        End Try
    End Sub

    ' A queue stored without a max-calls list and a NoAgents prompt, as the seed's queue 500 has none: the first
    ' max-calls action builds the list on a new NoAgents speech item.
    <Fact>
    Public Sub AMaxCallsActionIsSavedForAQueueWithoutANoAgentsPrompt()
        Dim id = NewQueueID()
        Dim first = Open()
        AddQueue(first, id)
        Save(first)
        Using cn As New SqlConnection(Cs), cmd As New SqlCommand("UPDATE Queues SET MaxCallsActionList = NULL WHERE QueueID = @id; " &
                "UPDATE QueueSpeechSettings SET NoAgents = NULL WHERE QueueGuid = (SELECT GUID FROM Queues WHERE QueueID = @id);", cn)
            cmd.Parameters.AddWithValue("@id", id)
            cn.Open()
            cmd.ExecuteNonQuery()
        End Using
        Dim f = Open()
        SelectQueue(f, id)
        OpenTab(f, "TabPageQueueDialog")
        Choose(f, "ComboBoxMaxCallsAction", CInt(TeamQActionTypes.ExitQueue))
        Save(f)

        Dim q = SelectQueue(Open(), id)
        Dim f2 = m_forms(2)
        Dim settings = Rows(f2, "m_SpeechSettingsDataTable", "QueueGuid = '" & q("GUID").ToString & "'")(0)
        Dim items = Rows(f2, "m_ActionListItemsDataTable", "ActionListGuid = '" & q("MaxCallsActionList").ToString & "'")
        Assert.Equal(settings("NoAgents"), items.Single(Function(r) CInt(r("ListItem")) = 0)("ActionGuid"))
        Assert.Equal(CInt(TeamQActionTypes.ExitQueue), CInt(items.Single(Function(r) CInt(r("ListItem")) = 1)("ActionType")))
    End Sub

    <Fact>
    Public Sub ACallbackNumberInputIsSavedAndReopened()
        Dim id = NewQueueID()
        Dim f = Open()
        AddQueue(f, id)
        OpenTab(f, "TabPageStandardInput")
        Choose(f, "ComboBoxCallbackNumberEnabled", CInt(TeamQCallbackNumberEnabledModes.Yes))
        Save(f)

        SelectQueue(Open(), id)
        Dim input = Rows(m_forms(1), "m_InputItemsDataTable", "ItemID = '" & id & " CallbackNumber'")
        Assert.Single(input)
        Assert.Equal(CInt(TeamQInputModes.VariableLength), CInt(input(0)("InputMode")))
    End Sub

    <Fact>
    Public Sub ARenamedQueueRenamesItsLists()
        Dim id = NewQueueID()
        Dim newID = (CInt(id) + 1).ToString()
        Dim f = Open()
        Dim row = AddQueue(f, id)
        OpenTab(f, "TabPageStandardInput")
        Choose(f, "ComboBoxCallbackNumberEnabled", CInt(TeamQCallbackNumberEnabledModes.Yes))
        Save(f)

        Dim f2 = Open()
        Dim grid = DirectCast(Member(f2, "DataGridViewQueues"), DataGridView)
        grid.CurrentCell = grid.Rows(DirectCast(Member(f2, "m_QueuesBindingSource"), BindingSource).Find("QueueID", id)).Cells("QueueID")
        grid.CurrentCell.Value = newID
        ' Another queue is current at Accept; the renamed queue's lists and input item still take its new ID.
        SelectQueue(f2, "500")
        Save(f2)
        Dim f3 = Open()
        Assert.Equal(11, Rows(f3, "m_ActionListsDataTable", "Name LIKE '" & newID & " %'").Length)
        Assert.Single(Rows(f3, "m_InputItemsDataTable", "ItemID = '" & newID & " CallbackNumber'"))
    End Sub

    ' Deleted as the user does, with the Delete key on its selected row, the last one, under the grid's current
    ' cell, where Mono's grid would start a blank row that the save refuses.
    <Fact>
    Public Sub AQueueDeletedWithTheDeleteKeyIsGone()
        Dim id = NewQueueID()
        Dim f = Open()
        AddQueue(f, id)
        Save(f)
        ManageWindowsTests.PressDelete(DirectCast(Member(f, "DataGridViewQueues"), DataGridView), "QueueID", id)
        Application.DoEvents()
        Save(f)
        Assert.Empty(Rows(Open(), "m_QueuesDataTable", "QueueID = '" & id & "' OR QueueID = ''"))
    End Sub

    <Fact>
    Public Sub CloseClosesAQueueWithoutAnOverflowPriority()
        Dim f = Open()
        ' The user comes to 500 from another queue, saved (Mono writes the dialog phrases' blank boxes over
        ' their DBNull names as the window closes).
        AddQueue(f, NewQueueID())
        Save(f)
        SelectQueue(f, "500")
        ' Mono validates every child on close, the dialog tab's prompt count too.
        OpenTab(f, "TabPageQueueDialog")
        OpenTab(f, "TabPageQueuePhrases")
        f.Close()
        Assert.True(f.IsDisposed)
        Assert.Empty(m_messages)
    End Sub

    <Fact>
    Public Sub AcceptKeepsTheRowsOfTheQueueGridAndThePhraseCatalog()
        Dim f = Open()
        AddQueue(f, NewQueueID())
        Run(f, "ButtonAccept_Click", f, EventArgs.Empty)
        For Each pair In {({"DataGridViewQueues", "m_QueuesDataTable"}), ({"DataGridViewPhraseCatalog", "m_PhraseCatalogDataTable"})}
            Dim shown = DirectCast(Member(f, pair(0)), DataGridView).Rows.Cast(Of DataGridViewRow)().Count(Function(r) Not r.IsNewRow)
            Assert.Equal(DirectCast(Member(f, pair(1)), DataTable).Rows.Count, shown)
        Next
    End Sub

    <Fact>
    Public Sub ATickedChoiceIsSavedAndDrawnTickedAndAClickUnticksIt()
        Dim id = NewQueueID()
        Dim f = Open()
        AddQueue(f, id)
        OpenTab(f, "TabPageStandardInput")
        Tick(f, "CheckBoxSelectionEnabled")
        ' The user's click on the first choice's check box: the cell takes the tick, the grid's handler commits it.
        Dim grid = DirectCast(Member(f, "DataGridViewInputSelectionChoices"), DataGridView)
        grid.CurrentCell = grid.Rows(0).Cells("ActionType")
        grid.BeginEdit(False)
        DirectCast(grid.CurrentCell, IDataGridViewEditingCell).EditingCellFormattedValue = True
        Run(f, "DataGridViewInputSelectionChoices_CellContentClick", grid, New DataGridViewCellEventArgs(0, 0))
        Dim choice = Member(f, "_selectionMenuItems").Items(0).GUID.ToString()
        Save(f)

        Dim f2 = Open()
        SelectQueue(f2, id)
        Assert.Equal(11, CInt(Rows(f2, "m_MenuItemsDataTable", "GUID = '" & choice & "'")(0)("ActionType")))
        ' Reopened, the box is drawn from the cell's value, ticked; the user's click toggles it, the handler commits it.
        OpenTab(f2, "TabPageStandardInput")
        grid = DirectCast(Member(f2, "DataGridViewInputSelectionChoices"), DataGridView)
        Dim cell = grid.Rows(0).Cells("ActionType")
        Assert.Equal(True, cell.Value)
        grid.CurrentCell = cell
        GetType(DataGridViewCell).GetMethod("OnContentClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(cell, {New DataGridViewCellEventArgs(cell.ColumnIndex, 0)})
        Run(f2, "DataGridViewInputSelectionChoices_CellContentClick", grid, New DataGridViewCellEventArgs(cell.ColumnIndex, 0))
        Save(f2)
        SelectQueue(Open(), id)
        Assert.Equal(0, CInt(Rows(m_forms(2), "m_MenuItemsDataTable", "GUID = '" & choice & "'")(0)("ActionType")))
    End Sub

    ' A user's click into the grid's new row: the cell becomes current, the grid's click handler runs.
    Private Shared Sub ClickNewRow(f As ManageQueuesForm)
        Dim grid = DirectCast(Member(f, "DataGridViewQueues"), DataGridView)
        grid.CurrentCell = grid.Rows(grid.NewRowIndex).Cells("QueueID")
        Run(f, "DataGridViewQueues_CellClick", grid, New DataGridViewCellEventArgs(grid.CurrentCell.ColumnIndex, grid.CurrentCell.RowIndex))
        For i = 1 To 5
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Next
    End Sub

    ' A user's click into the phrase catalog's new row, as ClickNewRow's, with no events pumped after it.
    Private Shared Sub ClickCatalogNewRow(f As ManageQueuesForm, catalog As DataGridView)
        catalog.CurrentCell = catalog.Rows(catalog.NewRowIndex).Cells("PhraseName")
        Run(f, "DataGridViewPhraseCatalog_CellClick", catalog, New DataGridViewCellEventArgs(0, catalog.CurrentCell.RowIndex))
    End Sub

    ' A queue typed into the new row while queue 500 with a hold phrase is current: Mono's binding source raised no
    ' CurrentChanged as the music lists' filter moved onto the new queue's list, and the box kept 500's phrase.
    <Fact>
    Public Sub ANewQueuesHoldPhrasesBoxShowsNoneOfTheLastQueues()
        Dim f = Open()
        SelectQueue(f, "500")
        Run(f, "ButtonHoldAudioPhraseAdd_Click", f, EventArgs.Empty)
        ClickNewRow(f)
        DirectCast(Member(f, "DataGridViewQueues"), DataGridView).CurrentRow.Cells("QueueID").Value = NewQueueID()
        Assert.Empty(DirectCast(Member(f, "ListBoxHoldAudioPhraseList"), ListBox).Items)
    End Sub

    <Fact>
    Public Sub TwoQueuesTypedIntoTheNewRowAreSavedAndNoBlankOne()
        Dim ids = {NewQueueID(), NewQueueID()}
        Dim f = Open()
        Dim grid = DirectCast(Member(f, "DataGridViewQueues"), DataGridView)
        For Each id In ids
            ClickNewRow(f)
            grid.CurrentRow.Cells("QueueID").Value = id
        Next
        ' Another queue is current at Accept; each new queue's eleven lists still carry its ID.
        SelectQueue(f, "500")
        Save(f)
        Dim queues = Rows(Open(), "m_QueuesDataTable", "QueueID IN ('" & String.Join("', '", ids) & "') OR QueueID = '' OR QueueID IS NULL")
        Assert.Equal(ids.OrderBy(Function(i) i), queues.Select(Function(q) CStr(q("QueueID"))).OrderBy(Function(i) i))
        Assert.Equal({11, 11}, ids.Select(Function(i) Rows(m_forms(1), "m_ActionListsDataTable", "Name LIKE '" & i & " %'").Length))
    End Sub

    ' Reject with a typed queue's cell current, then a phrase's: Mono's grid moved the cell off the row as
    ' RejectChanges removed it, the reload failed ("list position"), or an editor it opened blanked another
    ' phrase. Nothing is kept, and the next typed queue is saved.
    <Fact>
    Public Sub ATypedQueueOrPhraseIsRejectedAndTheNextQueueIsSaved()
        Dim ids = {NewQueueID(), NewQueueID()}
        Dim f = Open()
        Dim grid = DirectCast(Member(f, "DataGridViewQueues"), DataGridView)
        ClickNewRow(f)
        grid.CurrentRow.Cells("QueueID").Value = ids(0)
        Run(f, "ButtonReject_Click", f, EventArgs.Empty)
        Application.DoEvents()
        Dim phrases = Function(form As ManageQueuesForm) Rows(form, "m_PhraseCatalogDataTable", "").Select(Function(p) p("PhraseName") & "=" & p("Description").ToString).OrderBy(Function(p) p).ToList()
        Dim saved = phrases(f)
        OpenTab(f, "TabPagePhraseCatalog")
        Dim catalog = DirectCast(Member(f, "DataGridViewPhraseCatalog"), DataGridView)
        ClickCatalogNewRow(f, catalog)
        catalog.EditingControl.Text = "Typed" & ids(0)
        catalog.CurrentCell = catalog.CurrentRow.Cells("Description")
        Run(f, "ButtonReject_Click", f, EventArgs.Empty)
        Application.DoEvents()
        ClickNewRow(f)
        grid.CurrentRow.Cells("QueueID").Value = ids(1)
        Save(f)
        Dim f2 = Open()
        Dim queues = Rows(f2, "m_QueuesDataTable", "QueueID IN ('" & String.Join("', '", ids) & "') OR QueueID = '' OR QueueID IS NULL")
        Assert.Equal({ids(1)}, queues.Select(Function(q) CStr(q("QueueID"))))
        Assert.Equal(saved, phrases(f2))
    End Sub

    ' A phrase typed into the catalog's new row and rejected, then another typed there: Mono's grid kept the second in
    ' the placeholder's editor, Accept stayed off and leaving the cell threw. The second is saved, and no blank phrase.
    <Fact>
    Public Sub APhraseTypedIntoTheCatalogAfterARejectIsSaved()
        Dim names = {"Typed" & NewQueueID(), "Typed" & NewQueueID()}
        Dim f = Open()
        OpenTab(f, "TabPagePhraseCatalog")
        Dim catalog = DirectCast(Member(f, "DataGridViewPhraseCatalog"), DataGridView)
        For Each name In names
            ClickCatalogNewRow(f, catalog)
            Application.DoEvents()
            ' The typing opens the editor where the click left none.
            catalog.BeginEdit(True)
            catalog.EditingControl.Text = name
            ' Tab to the Description.
            catalog.CurrentCell = catalog.CurrentRow.Cells("Description")
            Application.DoEvents()
            If name Is names(0) Then Run(f, "ButtonReject_Click", f, EventArgs.Empty)
        Next
        Assert.True(DirectCast(Member(f, "ButtonAccept"), Button).Enabled)
        Run(f, "ButtonAccept_Click", f, EventArgs.Empty)
        Assert.Empty(m_messages)
        Dim saved = Rows(Open(), "m_PhraseCatalogDataTable", "PhraseName IN ('" & String.Join("', '", names) & "') OR PhraseName = '' OR PhraseName IS NULL")
        Assert.Equal({names(1)}, saved.Select(Function(p) CStr(p("PhraseName"))))
    End Sub

    ' Two phrases typed into the catalog's new row by keys alone, Tab between the cells: Mono's grid took Tab off
    ' the Description onto the hidden GUID column and kept no current cell, so the next letter ran the type-to-search
    ' and the second phrase went over the first. Both are saved.
    <Fact>
    Public Sub TwoPhrasesTypedWithTabIntoTheCatalogAreBothSaved()
        Dim names = {"Key" & NewQueueID(), "Key" & NewQueueID()}
        Dim f = Open()
        OpenTab(f, "TabPagePhraseCatalog")
        Dim catalog = DirectCast(Member(f, "DataGridViewPhraseCatalog"), DataGridView)
        ClickCatalogNewRow(f, catalog)
        Dim typed = {names(0), "Alpha desc", names(1), "Beta desc"}
        For Each typing In typed
            ' Tab to the next cell, which stays current; the typing opens its editor.
            If typing IsNot typed(0) Then GetType(DataGridView).GetMethod("ProcessTabKey", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(catalog, {Keys.Tab})
            Application.DoEvents()
            Assert.NotNull(catalog.CurrentCell)
            catalog.BeginEdit(True)
            catalog.EditingControl.Text = typing
        Next
        Run(f, "ButtonAccept_Click", f, EventArgs.Empty)
        Assert.Empty(m_messages)
        Dim saved = Rows(Open(), "m_PhraseCatalogDataTable", "PhraseName IN ('" & String.Join("', '", names) & "') OR PhraseName = '' OR PhraseName IS NULL")
        Assert.Equal({names(0) & "=Alpha desc", names(1) & "=Beta desc"}.OrderBy(Function(p) p), saved.Select(Function(p) CStr(p("PhraseName")) & "=" & p("Description").ToString).OrderBy(Function(p) p))
    End Sub

    ' A row the grid committed blank gets the editor's message and is not saved.
    <Fact>
    Public Sub ABlankQueueIsNotSaved()
        Dim f = Open()
        Dim row = AddQueue(f, "")
        Run(f, "prvAcceptDataChanges", True)
        Assert.Equal("QueueID cannot be blank", row.RowError)
        Assert.Empty(Rows(Open(), "m_QueuesDataTable", "QueueID = '' OR QueueID IS NULL"))
    End Sub

    ' Return in the new row writes its blank QueueID back and moves on; the row left untouched is dropped, with
    ' every list and item it was given.
    <Fact>
    Public Sub ReturnInTheNewRowLeavesNoQueueBehind()
        Dim f = Open()
        Dim grid = DirectCast(Member(f, "DataGridViewQueues"), DataGridView)
        Dim tables = {"m_QueuesDataTable", "m_ActionListsDataTable", "m_ActionListItemsDataTable"}
        Dim counts = tables.Select(Function(t) DirectCast(Member(f, t), DataTable).Rows.Count).ToList()
        ClickNewRow(f)
        grid.CurrentRow.Cells("QueueID").Value = ""
        grid.CurrentCell = grid.Rows(0).Cells("QueueID")
        Application.DoEvents()
        Assert.Equal(counts, tables.Select(Function(t) DirectCast(Member(f, t), DataTable).Rows.Count))
    End Sub

    ' Mono's grid writes a cell back as it is left, its bound combo boxes write 0 over 0: no change to save.
    <Fact>
    Public Sub ValuesWrittenBackUnchangedAreNoChange()
        Dim f = Open()
        Dim q = SelectQueue(f, "500")
        q("QueueName") = q("QueueName")
        q("TTSLanguageID") = q("TTSLanguageID")
        q.EndEdit()
        Run(f, "prvSetButtonStates")
        Assert.False(DirectCast(Member(f, "ButtonAccept"), Button).Enabled)
        f.Close()
        Assert.True(f.IsDisposed)
        Assert.Empty(m_messages)
    End Sub

    <Fact>
    Public Sub TwoHoldPhrasesAddedInTurnKeepTheirOrder()
        Dim id = NewQueueID()
        Dim f = Open()
        Dim list = AddQueue(f, id)("HoldMusicList").ToString
        Run(f, "ButtonHoldAudioPhraseAdd_Click", f, EventArgs.Empty)
        Dim firstItem = Rows(f, "m_MusicListItemsDataTable", "MusicListGuid = '" & list & "'").Single()("GUID")
        Run(f, "ButtonHoldAudioPhraseAdd_Click", f, EventArgs.Empty)
        Save(f)

        SelectQueue(Open(), id)
        Dim saved = Rows(m_forms(1), "m_MusicListItemsDataTable", "MusicListGuid = '" & list & "'")
        Assert.Equal({0, 1}, saved.Select(Function(r) CInt(r("ListItem"))).OrderBy(Function(i) i))
        Assert.Equal(0, CInt(saved.Single(Function(r) r("GUID").Equals(firstItem))("ListItem")))
    End Sub

    ' Mono's layout grew the Settings tab's panels at every pass, as each queue became current, until drawing failed.
    <Fact>
    Public Sub TheSettingsPanelsKeepTheirSizeAsQueuesChange()
        Dim f = Open()
        AddQueue(f, NewQueueID())
        Dim panel = DirectCast(Member(f, "PanelHoldAudio"), Panel)
        Dim height = panel.Height
        For i = 1 To 3
            SelectQueue(f, "500")
            Application.DoEvents()
            SelectQueue(f, CStr(DirectCast(Member(f, "m_QueuesDataTable"), DataTable).Rows.Cast(Of DataRow)().Last()("QueueID")))
            Application.DoEvents()
        Next
        Assert.Equal(height, panel.Height)
    End Sub

    ' Opened for a supervisor (agent 1001 supervises team 10), the window lists the queues of his teams, 500 among
    ' them; a supervisor of no team gets an empty list, where Escape in the grid changes nothing.
    <Fact>
    Public Sub ASupervisorSeesTheQueuesOfHisTeams()
        Dim f = Open(New Guid("A0000000-0000-0000-0000-000000001001"))
        Dim queues = DirectCast(Member(f, "m_QueuesDataTable"), DataTable).Rows.Cast(Of DataRow)()
        Assert.Empty(m_messages)
        Assert.Contains("500", queues.Select(Function(r) CStr(r("QueueID"))))
        Assert.All(queues, Sub(r) Assert.Equal("10", CStr(r("PrimaryTeamID"))))
    End Sub

    <Fact>
    Public Sub EscapeInAnEmptyQueueListIsNoError()
        Dim f = Open(Guid.NewGuid())
        Assert.Empty(DirectCast(Member(f, "m_QueuesDataTable"), DataTable).Rows)
        Dim grid = DirectCast(Member(f, "DataGridViewQueues"), DataGridView)
        GetType(DataGridView).GetMethod("OnKeyDown", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(grid, {New KeyEventArgs(Keys.Escape)})
        f.Close()
        Assert.True(f.IsDisposed)
        Assert.Empty(m_messages)
    End Sub

    ' A queue's initial menu and choices enabled after another queue's were shown: the lists reused the items the
    ' last queue left empty only for key 0 and added the other keys after them, and the choices grid showed the
    ' empty ones as blank rows. A key added again to a list got a second row in the table.
    <Fact>
    Public Sub AMenuAndChoicesEnabledAfterAnotherQueuesHoldOnlyTheirOwnKeys()
        Dim f = Open()
        For Each id In {NewQueueID(), NewQueueID()}
            AddQueue(f, id)
            OpenTab(f, "TabPageQueueDialog")
            Tick(f, "CheckBoxInitialMenuEnabled")
            OpenTab(f, "TabPageStandardInput")
            Tick(f, "CheckBoxSelectionEnabled")
        Next
        Dim grid = DirectCast(Member(f, "DataGridViewInputSelectionChoices"), DataGridView)
        Assert.Equal(Enumerable.Range(0, 10).Select(Function(k) k.ToString()), grid.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.DataBoundItem.KeyName)))
        Dim items = DirectCast(Member(f, "_initialMenuMenuItems"), BoundMenuItems)
        Assert.Equal(Enumerable.Range(0, 12), items.Items.Select(Function(x) x.KeyItem))
        items.AddListItem(Guid.NewGuid(), 1, "1", TeamQActionTypes.None, Guid.Empty, Nothing)
        Assert.Equal(12, Rows(f, "m_MenuItemsDataTable", "InputGuid = '" & items.InputGuid.ToString() & "'").Length)
        Dim selection = DirectCast(Member(f, "_selectionMenuItems"), BoundMenuSelectionItems)
        selection.AddListItem(Guid.NewGuid(), 1, "1", TeamQActionTypes.None, Guid.Empty, Nothing, Guid.Empty, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, 0)
        Assert.Equal(10, Rows(f, "m_MenuSelectionItemsDataTable", "InputGuid = '" & selection.InputGuid.ToString() & "'").Length)
    End Sub

    ' The menu items set from an input with 2 rows (the offer-calling-party keys) to one with 12 (an initial menu)
    ' ran past the end of the list, and set back left the last 10 items on the menu's rows.
    <Fact>
    Public Sub MenuItemsFollowAnInputWithMoreRowsAndThenFewer()
        Dim f = Open()
        AddQueue(f, NewQueueID())
        OpenTab(f, "TabPageQueueDialog")
        Tick(f, "CheckBoxInitialMenuEnabled")
        OpenTab(f, "TabPageStandardInput")
        Choose(f, "ComboBoxCallbackNumberEnabled", CInt(TeamQCallbackNumberEnabledModes.Yes))
        Dim offer = Member(f, "_callbackNumberOfferAniInputItem").GUID
        Dim items As New BoundMenuItems(f, offer)
        For Each inputGuid In {Member(f, "_initialMenuInputItem").GUID, offer}
            items.InputGuid = inputGuid
            Dim guids = Rows(f, "m_MenuItemsDataTable", "InputGuid = '" & inputGuid.ToString() & "'").Select(Function(r) r("GUID"))
            Assert.Equal(guids.Concat(Enumerable.Repeat(CObj(Guid.Empty), 12 - guids.Count())), items.Items.Select(Function(x) CObj(x.GUID)))
        Next
    End Sub
End Class
