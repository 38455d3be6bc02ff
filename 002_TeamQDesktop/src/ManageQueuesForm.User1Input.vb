' Drives the User 1 multiple-choice input section of the queue management form, from the prompt
' text box and the choices grid down to the rows they edit. The Set…Filter methods resolve a chain
' of GUIDs. The current queue's action list item in slot 6 points to an action list, and that
' list's slot 0 item points to an input item. The input item's Prompt points to a speech item, and
' the input item's GUID selects the menu rows shown in the grid. Each filter reads the result of
' the one before, so they must run in that order after the queue changes. Grid events are passed
' to shared prvMenuSelectionsGrid helpers, and user edits enable the accept/reject buttons.
Imports System.ComponentModel
Imports System.Data
Imports System.Linq
Imports System.Reflection
Imports System.Windows.Forms
Imports BELNETIA.TeamQClient

Partial Public Class ManageQueuesForm
    Inherits System.Windows.Forms.Form

#Region "Members - User 1 Input"

#End Region

#Region "Event Handlers - User 1 Input"

    Private Sub DataGridViewInputUser1Choices_CellValidating(ByVal sender As Object, ByVal e As DataGridViewCellValidatingEventArgs) Handles DataGridViewInputUser1Choices.CellValidating
        ' The trace shows the cell's stored Value, not the proposed e.FormattedValue being
        ' validated.
        TeamQTrace.TraceDebug(MethodInfo.GetCurrentMethod().Name & " Row=" & e.RowIndex.ToString() & ", Col=" & e.ColumnIndex.ToString() & ", Value=" & Me.DataGridViewInputUser1Choices.Rows(e.RowIndex).Cells(e.ColumnIndex).Value)

        ' Validation rules live in the shared menu-selections helper, so every choices grid on the
        ' form validates the same way.
        prvMenuSelectionsGridCellValidating(CType(sender, DataGridView), e)
    End Sub

    Private Sub DataGridViewInputUser1Choices_CellValueChanged(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles DataGridViewInputUser1Choices.CellValueChanged
        ' Only traces; committing a value has no other side effect here.
        TeamQTrace.TraceDebug(MethodInfo.GetCurrentMethod().Name & " Row=" & e.RowIndex.ToString() & ", Col=" & e.ColumnIndex.ToString() & ", Value=" & Me.DataGridViewInputUser1Choices.Rows(e.RowIndex).Cells(e.ColumnIndex).Value)
    End Sub

    Private Sub DataGridViewInputUser1Choices_CurrentCellChanged(ByVal sender As Object, ByVal e As EventArgs) Handles DataGridViewInputUser1Choices.CurrentCellChanged
        ' CurrentCell is Nothing when the grid has no rows or has just lost its data source.
        If (Me.DataGridViewInputUser1Choices.CurrentCell Is Nothing) Then
            TeamQTrace.TraceVerbose(MethodInfo.GetCurrentMethod().Name & " Nothing")
        Else
            TeamQTrace.TraceVerbose(MethodInfo.GetCurrentMethod().Name & " Row=" & Me.DataGridViewInputUser1Choices.CurrentCell.RowIndex.ToString() & " Col=" & Me.DataGridViewInputUser1Choices.CurrentCell.ColumnIndex.ToString())

            With Me.DataGridViewInputUser1Choices
                ' If the current cell moves outside the highlighted cells, the selection is
                ' cleared so the highlight never sits apart from the cell being edited.
                If Not .SelectedCells.Contains(.CurrentCell) Then
                    .ClearSelection()
                End If
            End With
        End If
    End Sub

    Private Sub DataGridViewInputUser1Choices_CurrentCellDirtyStateChanged(ByVal sender As Object, ByVal e As EventArgs) Handles DataGridViewInputUser1Choices.CurrentCellDirtyStateChanged
        TeamQTrace.TraceVerbose(MethodInfo.GetCurrentMethod().Name & " Dirty=" & Me.DataGridViewInputUser1Choices.IsCurrentCellDirty.ToString())

        ' A dirty cell means an uncommitted user edit, so accept/reject become available at once.
        ' When the dirty flag clears after a commit or cancel, button states are recalculated from
        ' the form's overall state instead.
        If (Me.DataGridViewInputUser1Choices.IsCurrentCellDirty) Then
            prvEnableAcceptRejectButtons()
        Else
            prvSetButtonStates()
        End If
    End Sub

    Private Sub DataGridViewInputUser1Choices_DataError(ByVal sender As Object, ByVal e As DataGridViewDataErrorEventArgs) Handles DataGridViewInputUser1Choices.DataError
        TeamQTrace.TraceEvent(MethodInfo.GetCurrentMethod().Name & " Error=" & e.Exception.Message)

        ' The column and row indexes are shown so the user can find which cell's value could not
        ' be converted or stored.
        MessageBox.Show(e.Exception.Message & vbCrLf & " (Col " & e.ColumnIndex.ToString() & ", Row " & e.RowIndex.ToString() & ")", "Data Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

        ' Discarding the pending edit returns the cell to its stored value, so the bad input is
        ' not left in the editor.
        If (Me.DataGridViewInputUser1Choices.IsCurrentCellInEditMode) Then
            Me.DataGridViewInputUser1Choices.CancelEdit()
        End If
    End Sub

    Private Sub DataGridViewInputUser1Choices_EditingControlShowing(ByVal sender As Object, ByVal e As DataGridViewEditingControlShowingEventArgs) Handles DataGridViewInputUser1Choices.EditingControlShowing
        TeamQTrace.TraceVerbose(MethodInfo.GetCurrentMethod().Name & " Text=" & e.Control.Text)

        ' Editing-control setup is shared with the form's other choices grids.
        prvMenuSelectionsGridEditingControlShowing(CType(sender, DataGridView), e)
    End Sub

    Private Sub DataGridViewInputUser1Choices_RowPrePaint(ByVal sender As Object, ByVal e As DataGridViewRowPrePaintEventArgs) Handles DataGridViewInputUser1Choices.RowPrePaint
        ' Row styling is shared with the form's other choices grids.
        prvMenuSelectionsGridRowPrePaint(CType(sender, DataGridView), e)
    End Sub

    Private Sub TextBoxUser1Prompt_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles TextBoxUser1Prompt.GotFocus
        ' Resetting Modified on entry means the next user keystroke flips it to True and raises
        ' ModifiedChanged exactly when editing begins.
        Me.TextBoxUser1Prompt.Modified = False
        ' The handler is attached only while the box has focus, so ModifiedChanged raised outside
        ' a user session, such as when binding refreshes the text, does not enable the buttons.
        AddHandler Me.TextBoxUser1Prompt.ModifiedChanged, AddressOf TextBoxUser1Prompt_ModifiedChanged
    End Sub

    Private Sub TextBoxUser1Prompt_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles TextBoxUser1Prompt.LostFocus
        ' Detaching here pairs each attach in GotFocus with one detach.
        RemoveHandler Me.TextBoxUser1Prompt.ModifiedChanged, AddressOf TextBoxUser1Prompt_ModifiedChanged
    End Sub

    Private Sub TextBoxUser1Prompt_ModifiedChanged(ByVal sender As Object, ByVal e As EventArgs)
        ' Runs on the first user change after focus, once Modified has gone from False to True.
        prvEnableAcceptRejectButtons()
    End Sub

    Private Sub TextBoxUser1Prompt_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles TextBoxUser1Prompt.TextChanged
        ' The tooltip is refreshed on every text change, including changes pushed in by the
        ' binding.
        Me.prvSetTextBoxToolTip(sender)
    End Sub

    Private Sub TextBoxUser1Prompt_Validating(ByVal sender As Object, ByVal e As CancelEventArgs) Handles TextBoxUser1Prompt.Validating
        TeamQTrace.TraceVerbose(MethodInfo.GetCurrentMethod().Name & " Modified=" & Me.TextBoxUser1Prompt.Modified.ToString())

        ' The prompt change is handled only if the user edited the text. If the helper rejects it,
        ' focus is pulled back to the box; e.Cancel is left unset.
        If Me.TextBoxUser1Prompt.Modified AndAlso Not prvHandleInputItemPromptChange(Me.TextBoxUser1Prompt.Text, Me._user1PromptSpeechItem, Me._user1InputItem, False) Then
            Me.TextBoxUser1Prompt.Focus()
        End If
    End Sub

#End Region

#Region "Private Methods - User 1 Input"

    Private Sub prvInitializeUser1InputControls()
        TeamQTrace.TraceVerbose(MethodInfo.GetCurrentMethod().Name)

        ' If the designer controls have not been created, the whole section is skipped;
        ' prvAdjustUser1InputControls uses the same guard.
        If (Me.CheckBoxUser1Enabled Is Nothing) Then Return

        With Me.m_FormToolTips
            .SetToolTip(Me.LabelUser1Confirm,
                            "Whether to confirm input with callers.")
            .SetToolTip(Me.LabelUser1Enabled,
                            "Whether to prompt callers to select from a multiple-choice menu of options to be displayed in the User 1 field in the TeamQ desktop application.")
            .SetToolTip(Me.LabelUser1Prompt, "Menu prompt phrase.")
            .SetToolTip(Me.GroupBoxInputUser1Choices, "Configuration options for each menu choice.")
        End With

        With Me.CheckBoxUser1Enabled
            .Tag = "User1"
            ' The binding is one-way (DataSourceUpdateMode.Never), so ticking the box never writes
            ' ActionType back. prvAdjustUser1InputControls still sets Checked directly.
            .DataBindings.Add("Checked", Me._user1QueueActionItem, "ActionType", False, DataSourceUpdateMode.Never, False)
        End With

        With Me.TextBoxUser1Prompt
            ' The box shows the prompt speech item's phrase name, or an empty string when that
            ' value is null. The binding is one-way: changes reach the data only through the
            ' Validating handler.
            .DataBindings.Add("Text", Me._user1PromptSpeechItem, "PhraseName", False, DataSourceUpdateMode.Never, String.Empty)
            .AutoCompleteMode = AutoCompleteMode.Suggest
            .AutoCompleteSource = AutoCompleteSource.CustomSource
            ' Suggestions come from the form's shared list of phrase names.
            .AutoCompleteCustomSource = Me.m_phraseNamesAutoCompleteSource
        End With

        prvInitializeUser1ChoicesGrid()
    End Sub

    Private Sub prvInitializeUser1ChoicesGrid()
        TeamQTrace.TraceVerbose(MethodInfo.GetCurrentMethod().Name)

        prvMenuSelectionsGridInitialize(Me.DataGridViewInputUser1Choices)
    End Sub

    Private Sub prvAdjustUser1InputControls()
        TeamQTrace.TraceVerbose(MethodInfo.GetCurrentMethod().Name)

        If (Me.CheckBoxUser1Enabled Is Nothing) Then Return

        ' The options stay disabled unless a queue action item exists and its type is
        ' CollectInput.
        Dim enableCheckState = False

        ' With no slot-6 item for the queue, the enable checkbox is forced off and its panel is
        ' locked. Example: an empty GUID leaves the checkbox unchecked, both panels disabled and
        ' the grid gray.
        If (Me._user1QueueActionItem.GUID = Guid.Empty) Then
            Me.CheckBoxUser1Enabled.Checked = False
            Me.TableLayoutPanelUser1Enabled.Enabled = False
        Else
            Me.TableLayoutPanelUser1Enabled.Enabled = True

            ' An existing item of another type, such as the PlayInstructions item made by
            ' prvCreateUser1InputActionList, enables the checkbox panel but keeps the options
            ' disabled.
            If (Me._user1QueueActionItem.ActionType = TeamQActionTypes.CollectInput) Then
                enableCheckState = True
            End If

        End If

        If (enableCheckState) Then
            Me.TableLayoutPanelUser1Options.Enabled = True
            ' Grid colors follow the options panel state, so the grid looks disabled even though
            ' its own Enabled is not changed.
            Me.DataGridViewInputUser1Choices.DefaultCellStyle.ForeColor = Color.Black
            Me.DataGridViewInputUser1Choices.DefaultCellStyle.BackColor = Color.White
        Else
            Me.TableLayoutPanelUser1Options.Enabled = False
            Me.DataGridViewInputUser1Choices.DefaultCellStyle.ForeColor = Color.Gray
            Me.DataGridViewInputUser1Choices.DefaultCellStyle.BackColor = Color.WhiteSmoke
        End If

        ' The confirm checkbox is not bound; it is ticked only when the input item has a
        ' ConfirmPrompt GUID.
        If Me._user1InputItem.ConfirmPrompt = Guid.Empty Then
            Me.CheckBoxUser1Confirm.Checked = False
        Else
            Me.CheckBoxUser1Confirm.Checked = True
        End If

    End Sub

    Private Sub prvCreateUser1InputActionList(ByVal queueID As String, ByVal queueActionListGuid As Guid)
        TeamQTrace.TraceVerbose(MethodInfo.GetCurrentMethod().Name)

        ' The new list's GUID is used both as the new row's key and as the ActionGuid of the item
        ' that links it to the queue.
        Dim inputActionListGuid As Guid = Guid.NewGuid()

        ' The list name is the queue ID plus " User1"; for queue "Q1" the row is named "Q1 User1".
        Me.m_ActionListsDataTable.Rows.Add(inputActionListGuid, queueID & " User1", "Auto-generated")

        ' Slot 6 of the queue's action list is the slot that prvSetUser1QueueActionItemFilter
        ' searches for. The item is created as PlayInstructions, not CollectInput.
        Me.m_ActionListItemsDataTable.Rows.Add(Guid.NewGuid(), queueActionListGuid, 6, TeamQActionTypes.PlayInstructions, inputActionListGuid, Nothing)

    End Sub

    Private Sub prvInitializeUser1ActionList()
        TeamQTrace.TraceVerbose(MethodInfo.GetCurrentMethod().Name)

        ' Each Initialize method creates one bound object tied to this form, and the Set…Filter
        ' methods later point it at a row by GUID. These objects must exist before the filters or
        ' prvInitializeUser1InputControls run, because those dereference them.
        Me._user1ActionList = New BoundActionList(Me)

        TeamQTrace.TraceVerbose(MethodInfo.GetCurrentMethod().Name & " Exit")
    End Sub

    Private Sub prvInitializeUser1ActionListItems()
        TeamQTrace.TraceVerbose(MethodInfo.GetCurrentMethod().Name)

        Me._user1ActionListItems = New BoundActionListItems(Me)

        TeamQTrace.TraceVerbose(MethodInfo.GetCurrentMethod().Name & " Exit")
    End Sub

    Private Sub prvInitializeUser1QueueActionItem()
        TeamQTrace.TraceVerbose(MethodInfo.GetCurrentMethod().Name)

        Me._user1QueueActionItem = New BoundActionListItem(Me)

        TeamQTrace.TraceVerbose(MethodInfo.GetCurrentMethod().Name & " Exit")
    End Sub

    Private Sub prvInitializeUser1InputActionItem()
        TeamQTrace.TraceVerbose(MethodInfo.GetCurrentMethod().Name)

        Me._user1InputActionItem = New BoundActionListItem(Me)

        TeamQTrace.TraceVerbose(MethodInfo.GetCurrentMethod().Name & " Exit")
    End Sub

    Private Sub prvInitializeUser1InputItem()
        TeamQTrace.TraceVerbose(MethodInfo.GetCurrentMethod().Name)

        Me._user1InputItem = New BoundInputItem(Me)

        TeamQTrace.TraceVerbose(MethodInfo.GetCurrentMethod().Name & " Exit")
    End Sub

    Private Sub prvInitializeUser1PromptSpeechItem()
        TeamQTrace.TraceVerbose(MethodInfo.GetCurrentMethod().Name)

        Me._user1PromptSpeechItem = New BoundSpeechItem(Me)

        TeamQTrace.TraceVerbose(MethodInfo.GetCurrentMethod().Name & " Exit")
    End Sub

    Private Sub prvInitializeUser1MenuItems()
        TeamQTrace.TraceVerbose(MethodInfo.GetCurrentMethod().Name)

        Me._user1MenuItems = New BoundMenuSelectionItems(Me)
        ' DigitsOnly is set once here; it applies to every later input GUID the menu items are
        ' pointed at.
        Me._user1MenuItems.DigitsOnly = True

        TeamQTrace.TraceVerbose(MethodInfo.GetCurrentMethod().Name & " Exit")
    End Sub

    Private Sub prvSetUser1QueueActionItemFilter()
        TeamQTrace.TraceVerbose(MethodInfo.GetCurrentMethod().Name)

        ' With no queues loaded there is no current row to read, so the chain is started with an
        ' empty GUID.
        If Me.m_QueuesBindingSource.Count = 0 Then
            Me._user1QueueActionItem.GUID = Guid.Empty
        Else
            ' The current queue's QueueActionList GUID is quoted into the Select expression so it
            ' can be compared with the ActionListGuid column.
            Dim actionListRows =
                Me.m_ActionListItemsDataTable.Select(
                    "ListItem = 6 AND " &
                    "ActionListGuid = '" & CType(Me.m_QueuesBindingSource.Current, DataRowView)("QueueActionList").ToString() & "'")

            If (actionListRows.Count() > 0) Then
                ' If several rows match, only the first is used.
                Me._user1QueueActionItem.GUID = CType(actionListRows(0)("GUID"), Guid)
            Else
                Me._user1QueueActionItem.GUID = Guid.Empty
            End If
        End If

        TeamQTrace.TraceVerbose(MethodInfo.GetCurrentMethod().Name & " " & Me._user1QueueActionItem.GUID.ToString())
    End Sub

    Private Sub prvSetUser1ActionListFilter()
        TeamQTrace.TraceVerbose(MethodInfo.GetCurrentMethod().Name)

        ' An empty GUID at any link propagates down, leaving every later object in the chain
        ' empty.
        If (Me._user1QueueActionItem Is Nothing) OrElse (Me._user1QueueActionItem.ActionGuid = Guid.Empty) Then
            Me._user1ActionList.GUID = Guid.Empty
        Else
            Me._user1ActionList.GUID = Me._user1QueueActionItem.ActionGuid
        End If

        TeamQTrace.TraceVerbose(MethodInfo.GetCurrentMethod().Name & " " & Me._user1ActionList.GUID.ToString())
    End Sub

    Private Sub prvSetUser1ActionListItemsFilter()
        TeamQTrace.TraceVerbose(MethodInfo.GetCurrentMethod().Name)

        If (Me._user1ActionList Is Nothing) OrElse (Me._user1ActionList.GUID = Guid.Empty) Then
            Me._user1ActionListItems.ActionListGuid = Guid.Empty
        Else
            Me._user1ActionListItems.ActionListGuid = Me._user1ActionList.GUID
        End If

        TeamQTrace.TraceVerbose(MethodInfo.GetCurrentMethod().Name & " " & Me._user1ActionListItems.ActionListGuid.ToString())
    End Sub

    Private Sub prvSetUser1InputActionItemFilter()
        TeamQTrace.TraceVerbose(MethodInfo.GetCurrentMethod().Name)

        If (Me._user1ActionList Is Nothing) OrElse (Me._user1ActionList.GUID = Guid.Empty) Then
            Me._user1InputActionItem.GUID = Guid.Empty

        Else
            ' Slot 0 of the User 1 action list holds the item that points to the input item.
            Dim actionListRows =
                Me.m_ActionListItemsDataTable.Select(
                    "ListItem = 0 AND " &
                    "ActionListGuid = '" & Me._user1ActionList.GUID.ToString() & "'")
            If (actionListRows.Count() > 0) Then
                Me._user1InputActionItem.GUID = CType(actionListRows(0)("GUID"), Guid)
            Else
                Me._user1InputActionItem.GUID = Guid.Empty
            End If
        End If

        TeamQTrace.TraceVerbose(MethodInfo.GetCurrentMethod().Name & " " & Me._user1InputActionItem.GUID.ToString())
    End Sub

    Private Sub prvSetUser1InputItemFilter()
        TeamQTrace.TraceVerbose(MethodInfo.GetCurrentMethod().Name)

        ' The input action item's ActionGuid is the input item's GUID.
        If (Me._user1InputActionItem Is Nothing) OrElse (Me._user1InputActionItem.ActionGuid = Guid.Empty) Then
            Me._user1InputItem.GUID = Guid.Empty
        Else
            Me._user1InputItem.GUID = Me._user1InputActionItem.ActionGuid
        End If

        TeamQTrace.TraceVerbose(MethodInfo.GetCurrentMethod().Name & " " & Me._user1InputItem.GUID.ToString())
    End Sub

    Private Sub prvSetUser1PromptSpeechItemFilter()
        TeamQTrace.TraceVerbose(MethodInfo.GetCurrentMethod().Name)

        ' The input item's Prompt GUID selects the speech item shown in the prompt box.
        If (Me._user1InputItem Is Nothing) OrElse (Me._user1InputItem.Prompt = Guid.Empty) Then
            Me._user1PromptSpeechItem.GUID = Guid.Empty
        Else
            Me._user1PromptSpeechItem.GUID = Me._user1InputItem.Prompt
        End If

        TeamQTrace.TraceVerbose(MethodInfo.GetCurrentMethod().Name & " " & Me._user1PromptSpeechItem.GUID.ToString())
    End Sub

    Private Sub prvSetUser1MenuItemsFilter()
        TeamQTrace.TraceVerbose(MethodInfo.GetCurrentMethod().Name)

        ' Clearing DataSource leaves the grid empty, so no stale choices from the previous queue
        ' remain.
        If (Me._user1InputItem.GUID = Guid.Empty) Then
            ' No menu items for this input action item.
            Me._user1MenuItems.InputGuid = Guid.Empty
            If (Me.DataGridViewInputUser1Choices IsNot Nothing) Then
                Me.DataGridViewInputUser1Choices.DataSource = Nothing
            End If
        Else
            Me._user1MenuItems.InputGuid = Me._user1InputItem.GUID
            If (Me.DataGridViewInputUser1Choices IsNot Nothing) Then
                ' The grid is rebound to the items for the new input GUID and then redrawn so its
                ' rows reflect the new filter.
                Me.DataGridViewInputUser1Choices.DataSource = Me._user1MenuItems.Items
            End If
            If (Me.DataGridViewInputUser1Choices IsNot Nothing) Then
                Me.DataGridViewInputUser1Choices.Refresh()
            End If
        End If

        TeamQTrace.TraceVerbose(MethodInfo.GetCurrentMethod().Name & " " & Me._user1MenuItems.InputGuid.ToString())
    End Sub

    Private Function prvIsValidTeam(ByVal teamID As String) As Boolean

        ' A null, empty or whitespace ID is rejected before the table is queried.
        If String.IsNullOrWhiteSpace(teamID) Then Return False

        ' Single quotes are doubled for the Select expression, so ID A'B becomes TeamID='A''B'.
        Dim teams As DataRow() = Me.m_TeamsDataTable.Select(String.Format("{0}='{1}'", "TeamID", teamID.Replace("'", "''")))

        ' The team is valid when at least one row matches; duplicate IDs still count as valid.
        Return teams.Count > 0

    End Function

#End Region

End Class
