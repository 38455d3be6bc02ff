' The small dialogs' answers to their callers, and the bound queue items the Manage Queues window edits.
Public Class DialogsTests
    Implements IDisposable

    Private ReadOnly Settings As TeamQDesktop.My.MySettings = TeamQDesktop.My.MySettings.Default
    Private ReadOnly m_disabledMessages As String = Settings.DisabledMessages
    Private ReadOnly m_answers As New List(Of String)
    Private ReadOnly m_answerer As New Timer With {.Interval = 50}

    Public Sub New()
        WindowErrors.FailTheTest()
        ' Answers No to each modal box the dialogs open, and keeps its caption.
        AddHandler m_answerer.Tick, Sub()
                                        For Each f As Form In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.Modal AndAlso x.Visible).ToList()
                                            m_answers.Add(f.Text)
                                            f.DialogResult = DialogResult.No
                                        Next
                                    End Sub
        m_answerer.Start()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        m_answerer.Dispose()
        Settings.DisabledMessages = m_disabledMessages
    End Sub

    ' A dialog is suppressed only when its own caption was disabled, not one that is part of a longer one.
    <Fact>
    Public Sub DialogWhoseCaptionIsPartOfADisabledOneIsShown()
        Settings.DisabledMessages = "Confirm Exit;"
        Dim result = ClientFormGlobals.MessageDialog("Exit the program?", "Exit", MessageBoxForm.MessageButtonConstants.YesNo, MessageBoxForm.MessageIconConstants.Question, FormStartPosition.CenterScreen, True)
        Assert.Equal(DialogResult.No, result)
        Assert.Equal(DialogResult.Yes, ClientFormGlobals.MessageDialog("Exit the program?", "Confirm Exit", MessageBoxForm.MessageButtonConstants.YesNo, MessageBoxForm.MessageIconConstants.Question, FormStartPosition.CenterScreen, True))
    End Sub

    ' A user that can't be saved leaves the dialog without OK, so the users window does not take it as saved.
    <Fact>
    Public Sub FailedUserSaveIsNoOK()
        Dim field = GetType(MainForm).GetField("m_objDB", BindingFlags.Instance Or BindingFlags.NonPublic)
        Dim data = field.GetValue(TeamQDesktop.My.MyProject.Forms.MainForm)
        field.SetValue(TeamQDesktop.My.MyProject.Forms.MainForm, Nothing)
        Try
            Using edit = ManageWindowsTests.Shown(New EditUserForm With {.UserDataRow = Nothing})
                edit.TextBoxUserName.Text = "tq_nobody"
                edit.TextBoxPassword.Text = "Nobody-1"
                GetType(Button).GetMethod("OnClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(edit.ButtonOK, {EventArgs.Empty})
                Assert.NotEqual(DialogResult.OK, edit.DialogResult)
            End Using
        Finally
            field.SetValue(TeamQDesktop.My.MyProject.Forms.MainForm, data)
        End Try
        Assert.NotEmpty(m_answers)
    End Sub

    ' With no current cell, OK is off, and a double-click in the grid selects nothing and keeps the dialog open.
    <Fact>
    Public Sub DoubleClickWithNoCurrentCellSelectsNoPhrase()
        Dim catalog As New DataTable()
        catalog.Columns.Add("GUID", GetType(Guid))
        catalog.Columns.Add("PhraseName", GetType(String))
        catalog.Columns.Add("Description", GetType(String))
        catalog.Rows.Add(Guid.NewGuid(), "Welcome", "Greeting")
        Using form = ManageWindowsTests.Shown(New SelectPhraseForm With {.PhraseCatalogDataTable = catalog})
            form.DataGridViewSelectPhrase.CurrentCell = Nothing
            Assert.False(form.ButtonOK.Enabled)
            GetType(DataGridView).GetMethod("OnMouseDoubleClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(form.DataGridViewSelectPhrase, {New MouseEventArgs(MouseButtons.Left, 2, 20, 30, 0)})
            Assert.Equal(DialogResult.None, form.DialogResult)
            Assert.Null(form.SelectedPhrase)
        End Using
    End Sub
    ' The menu selection items of the queue inputs: the table that ManageQueuesForm holds.
    Public Class MenuSelectionItemsHolder
        Public Property MenuSelectionItemsDataTable As New DataTable()
    End Class

    ' After a switch to an input with fewer rows than items, an item added there is the one found by its GUID.
    <Fact>
    Public Sub MenuSelectionAddedAfterSwitchIsFoundByGuid()
        Dim holder As New MenuSelectionItemsHolder()
        With holder.MenuSelectionItemsDataTable.Columns
            .Add("GUID", GetType(Guid))
            .Add("InputGuid", GetType(Guid))
            .Add("KeyItem", GetType(Integer))
            For Each name In {"KeyName", "ActionParameter", "PhraseName", "Description", "DisplayTag", "DisplayValue", "LinkArguments", "LinkFileName", "LinkName"}
                .Add(name, GetType(String))
            Next
            .Add("ActionType", GetType(Integer))
            .Add("ActionGuid", GetType(Guid))
            .Add("Phrase", GetType(Guid))
            .Add("Priority", GetType(Integer))
        End With
        Dim first = Guid.NewGuid(), second = Guid.NewGuid()
        For key = 0 To 2
            holder.MenuSelectionItemsDataTable.Rows.Add(Guid.NewGuid(), first, key)
        Next
        holder.MenuSelectionItemsDataTable.Rows.Add(Guid.NewGuid(), second, 0)
        Dim items As New BoundMenuSelectionItems(holder, first)
        items.InputGuid = second
        Dim added = items.AddListItem(Guid.NewGuid(), 5, "Sales", TeamQActionTypes.None, Guid.Empty, Nothing, Guid.Empty, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, 0)
        Assert.Equal(added, items.FindListItem(added).GUID)
        Assert.Equal(5, items.FindListItem(added).KeyItem)
    End Sub
End Class
