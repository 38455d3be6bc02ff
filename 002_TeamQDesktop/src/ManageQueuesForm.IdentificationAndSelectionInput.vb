' Resolves and edits, for the queue currently selected in m_QueuesBindingSource, two parallel
' chains of bound objects, one for identification input and one for selection input. Each chain
' walks from the queue's action-list item in a fixed slot (3 for identification, 4 for selection)
' to the action list it points to, that list's items, the list's slot-0 input action item, the
' input item it names and finally the prompt speech item. Each prvSet...Filter method derives one
' GUID from the object set by the step before, falling back to Guid.Empty, so they must run in
' chain order after the prvInitialize... methods have created the objects. The selection half also
' wires the enable and confirm check boxes, the prompt text box and the menu-choices grid, passing
' most real work to shared helpers on the form. prvCreateSelectionInputActionList adds the
' data-table rows that give a queue a selection chain in the first place.
Imports System.ComponentModel
Imports Microsoft.VisualBasic.CallType
Imports BELNETIA.TeamQClient

Partial Public Class ManageQueuesForm
    Inherits System.Windows.Forms.Form

#Region " Selection Input items "
#End Region

#Region " Identification Input variables "
#End Region

#Region " Identification Input Subs "

    ''' <summary>
    ''' Creates the identification action-list object with the form as owner;
    ''' prvSetIdentificationActionListFilter assigns its GUID without a Nothing check, so this must
    ''' run before any of the filter methods.
    ''' </summary>
    Private Sub prvInitializeIdentificationActionList()
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name)

        _identificationActionList = New BoundActionList(Me)

        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name + " Exit")

    End Sub

    ''' <summary>
    ''' Creates the identification action-list items object;
    ''' prvSetIdentificationActionListItemsFilter writes its ActionListGuid unguarded, so it must
    ''' exist before that runs.
    ''' </summary>
    Private Sub prvInitializeIdentificationActionListItems()
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name)

        _identificationActionListItems = New BoundActionListItems(Me)

        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name + " Exit")

    End Sub

    ''' <summary>
    ''' Creates the object for the queue's slot-3 action-list item, the first link of the
    ''' identification chain.
    ''' </summary>
    Private Sub prvInitializeIdentificationQueueActionItem()
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name)

        _identificationQueueActionItem = New BoundActionListItem(Me)

        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name + " Exit")

    End Sub

    ''' <summary>
    ''' Creates the object for the slot-0 item of the identification action list, which names the
    ''' input item.
    ''' </summary>
    Private Sub prvInitializeIdentificationInputActionItem()
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name)

        _identificationInputActionItem = New BoundActionListItem(Me)

        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name + " Exit")

    End Sub

    ''' <summary>
    ''' Creates the identification input item object, whose Prompt GUID feeds the prompt speech
    ''' item.
    ''' </summary>
    Private Sub prvInitializeIdentificationInputItem()
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name)

        _identificationInputItem = New BoundInputItem(Me)

        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name + " Exit")

    End Sub

    ''' <summary>
    ''' Creates the object for the identification prompt phrase, the last link of the chain.
    ''' </summary>
    Private Sub prvInitializeIdentificationPromptSpeechItem()
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name)

        _identificationPromptSpeechItem = New BoundSpeechItem(Me)

        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name + " Exit")

    End Sub

    ''' <summary>
    ''' Finds the current queue's action-list item in slot 3 (identification) and takes its GUID.
    ''' With no queues, or no such row, the GUID is Guid.Empty, which every later step treats as
    ''' unset.
    ''' </summary>
    Private Sub prvSetIdentificationQueueActionItemFilter()
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name)

        Dim listItemsFound As DataRow()
        If m_QueuesBindingSource.Count = 0 Then
            _identificationQueueActionItem.GUID = Guid.Empty
        Else
            ' Builds a DataTable.Select filter from the current queue row's QueueActionList, e.g.
            ' "ListItem = 3 AND ActionListGuid = 'g'" for list g; if several rows match, only the
            ' first is used.
            listItemsFound = m_ActionListItemsDataTable.Select("ListItem = 3 AND ActionListGuid = '" + CType(m_QueuesBindingSource.Current, DataRowView)("QueueActionList").ToString + "'")
            If listItemsFound.Count > 0 Then
                _identificationQueueActionItem.GUID = CType(listItemsFound(0)("GUID"), Guid)
            Else
                _identificationQueueActionItem.GUID = Guid.Empty
            End If
        End If

        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name + " " _
                                + _identificationQueueActionItem.GUID.ToString)

    End Sub

    ''' <summary>
    ''' Second link: the action list to show is whatever the slot-3 item points at through its
    ''' ActionGuid. OrElse stops the ActionGuid read when the item is Nothing, and an unset
    ''' ActionGuid gives Guid.Empty.
    ''' </summary>
    Private Sub prvSetIdentificationActionListFilter()
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name)

        If _identificationQueueActionItem Is Nothing _
                        OrElse _identificationQueueActionItem.ActionGuid = Nothing Then
            _identificationActionList.GUID = Guid.Empty
        Else
            _identificationActionList.GUID = _identificationQueueActionItem.ActionGuid
        End If

        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name + " " _
                                + _identificationActionList.GUID.ToString)

    End Sub

    ''' <summary>
    ''' Third link: the items collection follows the resolved action list's GUID, or Guid.Empty when
    ''' no list was resolved.
    ''' </summary>
    Private Sub prvSetIdentificationActionListItemsFilter()
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name)

        If _identificationActionList Is Nothing _
                        OrElse _identificationActionList.GUID = Nothing Then
            _identificationActionListItems.ActionListGuid = Guid.Empty
        Else
            _identificationActionListItems.ActionListGuid = _identificationActionList.GUID
        End If

        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name + " " _
                                + _identificationActionListItems.ActionListGuid.ToString)

    End Sub

    ''' <summary>
    ''' Fourth link: looks in the resolved identification action list for its slot-0 row (ListItem =
    ''' 0) and takes that row's GUID; with no list or no such row the result is Guid.Empty.
    ''' </summary>
    Private Sub prvSetIdentificationInputActionItemFilter()
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name)

        Dim listItemsFound As DataRow()
        If _identificationActionList Is Nothing _
                        OrElse _identificationActionList.GUID = Nothing Then
            _identificationInputActionItem.GUID = Guid.Empty
        Else
            listItemsFound = m_ActionListItemsDataTable.Select("ListItem = 0 AND ActionListGuid = '" _
                    + _identificationActionList.GUID.ToString + "'")
            If listItemsFound.Count > 0 Then
                _identificationInputActionItem.GUID = CType(listItemsFound(0)("GUID"), Guid)
            Else
                _identificationInputActionItem.GUID = Guid.Empty
            End If
        End If

        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name + " " _
                + _identificationInputActionItem.GUID.ToString)

    End Sub

    ''' <summary>
    ''' Fifth link: the input item is the one named by the slot-0 item's ActionGuid.
    ''' </summary>
    Private Sub prvSetIdentificationInputItemFilter()
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name)

        If _identificationInputActionItem Is Nothing _
                        OrElse _identificationInputActionItem.ActionGuid = Nothing Then
            _identificationInputItem.GUID = Guid.Empty
        Else
            _identificationInputItem.GUID = _identificationInputActionItem.ActionGuid
        End If

        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name + " " _
                                + _identificationInputItem.GUID.ToString)

    End Sub

    ''' <summary>
    ''' Last link: the prompt speech item is the phrase whose GUID is stored in the input item's
    ''' Prompt.
    ''' </summary>
    Private Sub prvSetIdentificationPromptSpeechItemFilter()
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name)

        If _identificationInputItem Is Nothing _
                        OrElse _identificationInputItem.Prompt = Nothing Then
            _identificationPromptSpeechItem.GUID = Guid.Empty
        Else
            _identificationPromptSpeechItem.GUID = _identificationInputItem.Prompt
        End If

        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name + " " _
                                + _identificationPromptSpeechItem.GUID.ToString)

    End Sub

    ''' <summary>
    ''' Opens the phrase picker seeded with the current selection prompt text; when a phrase comes
    ''' back, its name goes through the same prvHandleInputItemPromptChange call that
    ''' TextBoxSelectionPrompt_Validating uses, against the selection prompt and input item, and
    ''' focus goes back to the text box. Cancelling the picker (Nothing) changes nothing.
    ''' </summary>
    Private Sub ButtonSelectSelectionPrompt_Click(sender As System.Object, e As System.EventArgs) Handles ButtonSelectSelectionPrompt.Click
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name)

        Dim speechItem As TeamQPhraseItem = prvSelectPhrase(TextBoxSelectionPrompt.Text)
        If speechItem IsNot Nothing Then
            prvHandleInputItemPromptChange(speechItem.PhraseName, _selectionPromptSpeechItem, _
                                           _selectionInputItem, False)
            TextBoxSelectionPrompt.Focus()
        End If

    End Sub

#End Region

#Region " Selection Input variables "
#End Region

#Region " Selection Input Subs "

    ''' <summary>
    ''' Only traces; the confirm state is applied in CheckBoxSelectionConfirm_MouseUp, so a Checked
    ''' change made from code, as in prvAdjustSelectionInputControls, writes nothing back.
    ''' </summary>
    Private Sub CheckBoxSelectionConfirm_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CheckBoxSelectionConfirm.CheckedChanged

        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name _
                                & " Checked=" + CheckBoxSelectionConfirm.Checked.ToString)

    End Sub

    ''' <summary>
    ''' Hands the shared check-box helper the separate label and the MouseUp handler as a delegate,
    ''' so key input on the box reaches the same handler that a mouse click does.
    ''' </summary>
    Private Sub CheckBoxSelectionConfirm_KeyUp(sender As Object, e As KeyEventArgs) Handles CheckBoxSelectionConfirm.KeyUp
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name)

        prvCheckBoxWithSeparateLabel_KeyUp(sender, e, LabelSelectionConfirm, AddressOf Me.CheckBoxSelectionConfirm_MouseUp)

    End Sub

    ''' <summary>
    ''' Passes the separate label to the shared lost-focus helper, which pairs with the key-up
    ''' helper above.
    ''' </summary>
    Private Sub CheckBoxSelectionConfirm_LostFocus(sender As Object, e As System.EventArgs) Handles CheckBoxSelectionConfirm.LostFocus
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name)

        prvCheckBoxWithSeparateLabel_LostFocus(sender, e, LabelSelectionConfirm)

    End Sub

    ''' <summary>
    ''' Applies the check box's new state to the selection input item through the shared confirm
    ''' handler.
    ''' </summary>
    Private Sub CheckBoxSelectionConfirm_MouseUp(sender As Object, e As MouseEventArgs) Handles CheckBoxSelectionConfirm.MouseUp

        prvHandleConfirmSelectionStateChange(CheckBoxSelectionConfirm, _selectionInputItem)

    End Sub

    ''' <summary>
    ''' Only traces; the enabled state is applied in CheckBoxSelectionEnabled_MouseUp.
    ''' </summary>
    Private Sub CheckBoxSelectionEnabled_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CheckBoxSelectionEnabled.CheckedChanged

        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name + " Checked=" + CheckBoxSelectionEnabled.Checked.ToString)

    End Sub

    ''' <summary>
    ''' Routes keys on the enable box to the same shared helper, with
    ''' CheckBoxSelectionEnabled_MouseUp as the delegate.
    ''' </summary>
    Private Sub CheckBoxSelectionEnabled_KeyUp(sender As Object, e As KeyEventArgs) Handles CheckBoxSelectionEnabled.KeyUp
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name)

        prvCheckBoxWithSeparateLabel_KeyUp(sender, e, LabelSelectionEnabled, AddressOf Me.CheckBoxSelectionEnabled_MouseUp)

    End Sub

    Private Sub CheckBoxSelectionEnabled_LostFocus(sender As Object, e As System.EventArgs) Handles CheckBoxSelectionEnabled.LostFocus
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name)

        prvCheckBoxWithSeparateLabel_LostFocus(sender, e, LabelSelectionEnabled)

    End Sub

    ''' <summary>
    ''' Enables or disables menu-selection input for the current queue through the shared helper,
    ''' passing the whole selection chain, the MenuSelection input type and 0. When the helper
    ''' returns True, the menu items are filtered again and the grid loses its current cell. Either
    ''' way the controls are adjusted afterwards, so panels and colours match the new state.
    ''' </summary>
    Private Sub CheckBoxSelectionEnabled_MouseUp(sender As Object, e As MouseEventArgs) Handles CheckBoxSelectionEnabled.MouseUp

        If prvHandleEnableMenuSelectionsInputStateChange(CheckBoxSelectionEnabled, TeamQInputTypes.MenuSelection, _
                                                         _selectionActionListItems, _
                                                         _selectionQueueActionItem, _
                                                         _selectionInputActionItem, _
                                                         _selectionInputItem, _
                                                         _selectionMenuItems, _
                                                         0) Then
            prvSetSelectionMenuItemsFilter()
            ' Leaves no cell current after the rebind; CurrentCellChanged then takes its Nothing
            ' branch and only traces.
            DataGridViewInputSelectionChoices.CurrentCell = Nothing
        End If

        prvAdjustSelectionInputControls()

    End Sub

    ''' <summary>
    ''' A click on the row header (ColumnIndex -1) switches the grid to edit on keystroke or F2 and
    ''' commits any edit in progress. A click on a data cell switches to EditOnEnter and starts
    ''' editing at once with the cell text selected; BeginEdit is called only on the switch, so
    ''' later clicks in EditOnEnter mode are left to the grid.
    ''' </summary>
    Private Sub DataGridViewInputSelectionChoices_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridViewInputSelectionChoices.CellClick
        With DataGridViewInputSelectionChoices

            If e.ColumnIndex = -1 Then

                .EditMode = DataGridViewEditMode.EditOnKeystrokeOrF2
                .EndEdit()

            Else

                If Not .EditMode = DataGridViewEditMode.EditOnEnter Then
                    .EditMode = DataGridViewEditMode.EditOnEnter
                    .BeginEdit(True)
                End If

            End If

        End With
    End Sub

    ''' <summary>
    ''' Forwards content clicks, such as clicks on button or check-box cells, to the shared
    ''' menu-grid handler.
    ''' </summary>
    Private Sub DataGridViewInputSelectionChoices_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridViewInputSelectionChoices.CellContentClick

        prvMenuSelectionsGridCellContentClick(sender, e)

    End Sub

    ''' <summary>
    ''' Lets the shared helper set the row header text from the selection menu items as each cell is
    ''' painted.
    ''' </summary>
    Private Sub DataGridViewInputSelectionChoices_CellPainting(sender As Object, e As DataGridViewCellPaintingEventArgs) Handles DataGridViewInputSelectionChoices.CellPainting

        prvSetMenuItemsGridRowHeaderText(_selectionMenuItems, e)

    End Sub

    ''' <summary>
    ''' The cell value is joined with &amp; rather than +, so a cell holding Nothing traces as empty
    ''' text instead of failing the concatenation.
    ''' </summary>
    Private Sub DataGridViewInputSelectionChoices_CellValidating(sender As Object, e As DataGridViewCellValidatingEventArgs) Handles DataGridViewInputSelectionChoices.CellValidating

        TeamQTrace.TraceDebug(System.Reflection.MethodBase.GetCurrentMethod().Name _
                              + " Row=" + e.RowIndex.ToString _
                              + ", Col=" + e.ColumnIndex.ToString _
                              + ", Value=" & DataGridViewInputSelectionChoices.Rows(e.RowIndex).Cells(e.ColumnIndex).Value)

        prvMenuSelectionsGridCellValidating(sender, e)

    End Sub

    ''' <summary>
    ''' Only traces the new value; committing and button states are handled by the dirty-state and
    ''' validating handlers.
    ''' </summary>
    Private Sub DataGridViewInputSelectionChoices_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridViewInputSelectionChoices.CellValueChanged

        TeamQTrace.TraceDebug(System.Reflection.MethodBase.GetCurrentMethod().Name _
                              + " Row=" + e.RowIndex.ToString _
                              + ", Col=" + e.ColumnIndex.ToString _
                              + ", Value=" & DataGridViewInputSelectionChoices.Rows(e.RowIndex).Cells(e.ColumnIndex).Value)

    End Sub

    ''' <summary>
    ''' When the current cell moves outside the selected cells, the old selection is cleared so no
    ''' stale highlighted cells stay next to the new current cell.
    ''' </summary>
    Private Sub DataGridViewInputSelectionChoices_CurrentCellChanged(sender As Object, e As EventArgs) Handles DataGridViewInputSelectionChoices.CurrentCellChanged

        If DataGridViewInputSelectionChoices.CurrentCell Is Nothing Then
            TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name _
                                    + " Nothing")
        Else
            TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name _
                                    + " Row=" + DataGridViewInputSelectionChoices.CurrentCell.RowIndex.ToString _
                                    + " Col=" + DataGridViewInputSelectionChoices.CurrentCell.ColumnIndex.ToString)

            With DataGridViewInputSelectionChoices

                If Not .SelectedCells.Contains(.CurrentCell) Then
                    .ClearSelection()
                End If

            End With

        End If

    End Sub

    ''' <summary>
    ''' While the current cell holds an uncommitted edit, Accept/Reject are enabled; once it is
    ''' clean again, every button state is worked out afresh by prvSetButtonStates instead of being
    ''' left enabled.
    ''' </summary>
    Private Sub DataGridViewInputSelectionChoices_CurrentCellDirtyStateChanged(sender As Object, e As EventArgs) Handles DataGridViewInputSelectionChoices.CurrentCellDirtyStateChanged

        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name _
                                + " Dirty=" + DataGridViewInputSelectionChoices.IsCurrentCellDirty.ToString)

        If DataGridViewInputSelectionChoices.IsCurrentCellDirty Then

            prvEnableAcceptRejectButtons()

        Else

            prvSetButtonStates()

        End If

    End Sub

    ''' <summary>
    ''' Reports a failed value conversion or commit to the user with its column and row, then
    ''' cancels the edit, if one is active, so the cell returns to its last good value.
    ''' </summary>
    Private Sub DataGridViewInputSelectionChoices_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles DataGridViewInputSelectionChoices.DataError

        TeamQTrace.TraceEvent(System.Reflection.MethodBase.GetCurrentMethod().Name + " Error=" _
                              + e.Exception.Message)

        Windows.Forms.MessageBox.Show(e.Exception.Message + ControlChars.NewLine _
                                      + " (Col " + e.ColumnIndex.ToString + ", Row " + e.RowIndex.ToString + ")" _
                                      , "Data Error", Windows.Forms.MessageBoxButtons.OK, _
                                      Windows.Forms.MessageBoxIcon.Warning)

        If DataGridViewInputSelectionChoices.IsCurrentCellInEditMode Then
            DataGridViewInputSelectionChoices.CancelEdit()
        End If

    End Sub

    ''' <summary>
    ''' Traces the editor's starting text, then lets the shared helper set up the editing control.
    ''' </summary>
    Private Sub DataGridViewInputSelectionChoices_EditingControlShowing(sender As Object, e As DataGridViewEditingControlShowingEventArgs) Handles DataGridViewInputSelectionChoices.EditingControlShowing

        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name _
                              + " Text=" + e.Control.Text)

        prvMenuSelectionsGridEditingControlShowing(sender, e)

    End Sub

    ''' <summary>
    ''' Row pre-painting is left to the shared menu-grid helper.
    ''' </summary>
    Private Sub DataGridViewInputSelectionChoices_RowPrePaint(sender As Object, e As DataGridViewRowPrePaintEventArgs) Handles DataGridViewInputSelectionChoices.RowPrePaint

        prvMenuSelectionsGridRowPrePaint(sender, e)

    End Sub

    ''' <summary>
    ''' Modified is reset before the handler is attached, so the reset itself doesn't enable
    ''' Accept/Reject. The handler is attached only while the box has focus, so only user typing
    ''' enables those buttons, not text written by data binding.
    ''' </summary>
    Private Sub TextBoxSelectionPrompt_GotFocus(sender As Object, e As EventArgs) Handles TextBoxSelectionPrompt.GotFocus

        TextBoxSelectionPrompt.Modified = False
        AddHandler TextBoxSelectionPrompt.ModifiedChanged, AddressOf TextBoxSelectionPrompt_ModifiedChanged

    End Sub

    ''' <summary>
    ''' Detaches the handler attached in GotFocus; the two must stay paired or ModifiedChanged would
    ''' fire once for each extra attachment.
    ''' </summary>
    Private Sub TextBoxSelectionPrompt_LostFocus(sender As Object, e As EventArgs) Handles TextBoxSelectionPrompt.LostFocus

        RemoveHandler TextBoxSelectionPrompt.ModifiedChanged, AddressOf TextBoxSelectionPrompt_ModifiedChanged
    End Sub

    ''' <summary>
    ''' Attached only while TextBoxSelectionPrompt has focus; the first user edit enables
    ''' Accept/Reject.
    ''' </summary>
    Private Sub TextBoxSelectionPrompt_ModifiedChanged(sender As Object, e As EventArgs)

        prvEnableAcceptRejectButtons()

    End Sub

    ''' <summary>
    ''' Keeps the tool tip in step with the text, so long phrase names can be read in full.
    ''' </summary>
    Private Sub TextBoxSelectionPrompt_TextChanged(sender As Object, e As System.EventArgs) Handles TextBoxSelectionPrompt.TextChanged

        prvSetTextBoxToolTip(CType(sender, TextBox))

    End Sub

    ''' <summary>
    ''' Acts only on user edits (Modified), so leaving the box unchanged never re-resolves the
    ''' prompt phrase.
    ''' </summary>
    Private Sub TextBoxSelectionPrompt_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles TextBoxSelectionPrompt.Validating

        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name _
                                & " Modified=" & TextBoxSelectionPrompt.Modified.ToString)
        If TextBoxSelectionPrompt.Modified Then

            ' If the phrase is rejected, validation is cancelled, so focus stays in the box and the
            ' name can be corrected.
            If Not prvHandleInputItemPromptChange(TextBoxSelectionPrompt.Text, _
                   _selectionPromptSpeechItem, _selectionInputItem, False) Then
                e.Cancel = True
            End If

        End If

    End Sub

    ''' <summary>
    ''' Sets up the selection controls once; the selection bound objects must already exist, since
    ''' the bindings below are made against them.
    ''' </summary>
    Private Sub prvInitializeSelectionInputControls()
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name)

        ' A missing check box means the controls don't exist, as under the designer, so nothing is
        ' set up.
        If Me.CheckBoxSelectionEnabled Is Nothing Then
            'Must be in the designer
            Exit Sub
        End If

        With m_FormToolTips
            .SetToolTip(LabelSelectionConfirm, "Whether to confirm selection input with callers.")
            .SetToolTip(LabelSelectionEnabled, "Whether to prompt callers to select from a multiple-choice menu of options.")
            .SetToolTip(LabelSelectionPrompt, "Selection menu prompt phrase.")
            .SetToolTip(GroupBoxInputSelectionChoices, "Configuration options for each menu choice.")
        End With

        With Me.CheckBoxSelectionEnabled
            .Tag = "Selection"
            ' Checked is bound one way from ActionType (DataSourceUpdateMode.Never, False as the
            ' null value), so clicking the box never writes the item; changes go through
            ' CheckBoxSelectionEnabled_MouseUp and the shared helper instead.
            .DataBindings.Add("Checked", _selectionQueueActionItem, "ActionType", False, DataSourceUpdateMode.Never, _
                              False)
        End With

        With Me.TextBoxSelectionPrompt
            ' The prompt text shows the bound phrase's PhraseName, or an empty string when it is
            ' null, and is never written back by the binding; edits are applied in Validating.
            .DataBindings.Add("Text", _selectionPromptSpeechItem, "PhraseName", False, DataSourceUpdateMode.Never, String.Empty)
            .AutoCompleteMode = AutoCompleteMode.Suggest
            .AutoCompleteSource = AutoCompleteSource.CustomSource
            ' Suggests matching names from the form's phrase-name list as the user types.
            .AutoCompleteCustomSource = m_phraseNamesAutoCompleteSource
        End With

        prvInitializeSelectionChoicesGrid()

    End Sub

    ''' <summary>
    ''' Same designer guard as the other set-up methods, then hands the grid to the shared menu-grid
    ''' set-up.
    ''' </summary>
    Private Sub prvInitializeSelectionChoicesGrid()
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name)

        If DataGridViewInputSelectionChoices Is Nothing Then
            'Must be in the designer
            Exit Sub
        End If

        prvMenuSelectionsGridInitialize(DataGridViewInputSelectionChoices)

    End Sub

    ''' <summary>
    ''' Derives the enabled look of the selection controls from the bound items, not from the check
    ''' boxes, since the bindings never write the boxes back.
    ''' </summary>
    Private Sub prvAdjustSelectionInputControls()
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name)

        If Me.CheckBoxSelectionEnabled Is Nothing Then
            'Must be in the designer
            Exit Sub
        End If

        Dim selectionIsEnabled As Boolean = False
        ' No slot-4 queue item means the queue has no selection chain at all, so the whole enable
        ' row is disabled and the box cleared; this write doesn't reach the bound item because its
        ' binding never updates the source.
        If _selectionQueueActionItem.GUID = Nothing Then
            CheckBoxSelectionEnabled.Checked = False
            TableLayoutPanelSelectionEnabled.Enabled = False
        Else
            TableLayoutPanelSelectionEnabled.Enabled = True
            ' Only an ActionList action (1, what enabling the input writes) counts as enabled.
            If _selectionQueueActionItem.ActionType = TeamQActionTypes.ActionList Then
                selectionIsEnabled = True
            End If
        End If

        ' The options panel is enabled only for an enabled selection input; otherwise the grid is
        ' greyed (grey text on WhiteSmoke) as well as disabled.
        If selectionIsEnabled Then
            TableLayoutPanelSelectionOptions.Enabled = True
            DataGridViewInputSelectionChoices.DefaultCellStyle.ForeColor = Color.Black
            DataGridViewInputSelectionChoices.DefaultCellStyle.BackColor = Color.White
        Else
            TableLayoutPanelSelectionOptions.Enabled = False
            DataGridViewInputSelectionChoices.DefaultCellStyle.ForeColor = Color.Gray
            DataGridViewInputSelectionChoices.DefaultCellStyle.BackColor = Color.WhiteSmoke
        End If

        ' The confirm box is shown checked exactly when the selection input item has a
        ' ConfirmPrompt. Setting it here raises only CheckedChanged, which traces, not MouseUp, so
        ' the item isn't changed.
        If _selectionInputItem.ConfirmPrompt = Nothing Then
            CheckBoxSelectionConfirm.Checked = False
        Else
            CheckBoxSelectionConfirm.Checked = True
        End If

    End Sub

    Private Sub prvCreateSelectionInputActionList(ByVal queueID As String, ByVal queueActionListGuid As Guid)
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name)

        Dim inputActionListGuid As Guid = Guid.NewGuid

        'Add a corresponding action list to the queue
        m_ActionListsDataTable.Rows.Add(New Object() {inputActionListGuid, queueID + " Selection" _
                                                      , "Auto-generated"})

        'Point the queue's selection action list item to the action list
        m_ActionListItemsDataTable.Rows.Add(New Object() {Guid.NewGuid, queueActionListGuid, _
                                                          4, _
                                                          TeamQActionTypes.ActionList, _
                                                          inputActionListGuid, _
                                                          Nothing})
    End Sub

    ''' <summary>
    ''' Creates the selection action-list object; prvSetSelectionActionListFilter assigns its GUID
    ''' unguarded, so this must run first.
    ''' </summary>
    Private Sub prvInitializeSelectionActionList()
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name)

        _selectionActionList = New BoundActionList(Me)

        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name + " Exit")

    End Sub

    ''' <summary>
    ''' Creates the selection action-list items object; it is also passed to the enable helper in
    ''' CheckBoxSelectionEnabled_MouseUp.
    ''' </summary>
    Private Sub prvInitializeSelectionActionListItems()
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name)

        _selectionActionListItems = New BoundActionListItems(Me)

        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name + " Exit")

    End Sub

    ''' <summary>
    ''' Creates the slot-4 queue item object; the enable check box binds to its ActionType, so it
    ''' must exist before prvInitializeSelectionInputControls.
    ''' </summary>
    Private Sub prvInitializeSelectionQueueActionItem()
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name)

        _selectionQueueActionItem = New BoundActionListItem(Me)

        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name + " Exit")

    End Sub

    ''' <summary>
    ''' Creates the object for the slot-0 item of the selection action list.
    ''' </summary>
    Private Sub prvInitializeSelectionInputActionItem()
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name)

        _selectionInputActionItem = New BoundActionListItem(Me)

        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name + " Exit")

    End Sub

    ''' <summary>
    ''' Creates the selection input item; prvAdjustSelectionInputControls reads its ConfirmPrompt
    ''' and prompt changes are applied to it.
    ''' </summary>
    Private Sub prvInitializeSelectionInputItem()
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name)

        _selectionInputItem = New BoundInputItem(Me)

        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name + " Exit")

    End Sub

    ''' <summary>
    ''' Creates the selection prompt phrase object that the prompt text box binds to.
    ''' </summary>
    Private Sub prvInitializeSelectionPromptSpeechItem()
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name)

        _selectionPromptSpeechItem = New BoundSpeechItem(Me)

        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name + " Exit")

    End Sub

    ''' <summary>
    ''' Creates the menu-choices collection shown in the grid and turns DigitsOnly on; the
    ''' identification chain has no such collection.
    ''' </summary>
    Private Sub prvInitializeSelectionMenuItems()
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name)

        _selectionMenuItems = New BoundMenuSelectionItems(Me)
        _selectionMenuItems.DigitsOnly = True

        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name + " Exit")

    End Sub

    ''' <summary>
    ''' Same lookup as the identification version but in slot 4, the slot
    ''' prvCreateSelectionInputActionList writes, e.g. "ListItem = 4 AND ActionListGuid = 'g'" for
    ''' queue list g.
    ''' </summary>
    Private Sub prvSetSelectionQueueActionItemFilter()
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name)

        Dim listItemsFound As DataRow()
        If m_QueuesBindingSource.Count = 0 Then
            _selectionQueueActionItem.GUID = Guid.Empty
        Else
            listItemsFound = m_ActionListItemsDataTable.Select("ListItem = 4 AND ActionListGuid = '" + CType(m_QueuesBindingSource.Current, DataRowView)("QueueActionList").ToString + "'")
            If listItemsFound.Count > 0 Then
                _selectionQueueActionItem.GUID = CType(listItemsFound(0)("GUID"), Guid)
            Else
                _selectionQueueActionItem.GUID = Guid.Empty
            End If
        End If

        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name + " " _
                                + _selectionQueueActionItem.GUID.ToString)

    End Sub

    ''' <summary>
    ''' The selection action list is the one named by the slot-4 item's ActionGuid, or Guid.Empty
    ''' when the item is missing or unset.
    ''' </summary>
    Private Sub prvSetSelectionActionListFilter()
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name)

        If _selectionQueueActionItem Is Nothing _
                        OrElse _selectionQueueActionItem.ActionGuid = Nothing Then
            _selectionActionList.GUID = Guid.Empty
        Else
            _selectionActionList.GUID = _selectionQueueActionItem.ActionGuid
        End If

        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name + " " _
                                + _selectionActionList.GUID.ToString)

    End Sub

    ''' <summary>
    ''' The items collection follows the resolved selection list, or Guid.Empty when none was
    ''' resolved.
    ''' </summary>
    Private Sub prvSetSelectionActionListItemsFilter()
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name)

        If _selectionActionList Is Nothing _
                        OrElse _selectionActionList.GUID = Nothing Then
            _selectionActionListItems.ActionListGuid = Guid.Empty
        Else
            _selectionActionListItems.ActionListGuid = _selectionActionList.GUID
        End If

        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name + " " _
                                + _selectionActionListItems.ActionListGuid.ToString)

    End Sub

    ''' <summary>
    ''' Picks the slot-0 row of the resolved selection action list as the input action item, first
    ''' match only, or Guid.Empty when there is no list or no such row.
    ''' </summary>
    Private Sub prvSetSelectionInputActionItemFilter()
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name)

        Dim listItemsFound As DataRow()
        If _selectionActionList Is Nothing _
                        OrElse _selectionActionList.GUID = Nothing Then
            _selectionInputActionItem.GUID = Guid.Empty
        Else
            listItemsFound = m_ActionListItemsDataTable.Select("ListItem = 0 AND ActionListGuid = '" _
                    + _selectionActionList.GUID.ToString + "'")
            If listItemsFound.Count > 0 Then
                _selectionInputActionItem.GUID = CType(listItemsFound(0)("GUID"), Guid)
            Else
                _selectionInputActionItem.GUID = Guid.Empty
            End If
        End If

        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name + " " _
                + _selectionInputActionItem.GUID.ToString)

    End Sub

    ''' <summary>
    ''' The selection input item is the one named by the slot-0 item's ActionGuid.
    ''' </summary>
    Private Sub prvSetSelectionInputItemFilter()
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name)

        If _selectionInputActionItem Is Nothing _
                        OrElse _selectionInputActionItem.ActionGuid = Nothing Then
            _selectionInputItem.GUID = Guid.Empty
        Else
            _selectionInputItem.GUID = _selectionInputActionItem.ActionGuid
        End If

        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name + " " _
                                + _selectionInputItem.GUID.ToString)

    End Sub

    ''' <summary>
    ''' Ends the selection chain: the prompt phrase is the one whose GUID is held in the input
    ''' item's Prompt, or Guid.Empty when Prompt is unset.
    ''' </summary>
    Private Sub prvSetSelectionPromptSpeechItemFilter()
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name)

        If _selectionInputItem Is Nothing _
                        OrElse _selectionInputItem.Prompt = Nothing Then
            _selectionPromptSpeechItem.GUID = Guid.Empty
        Else
            _selectionPromptSpeechItem.GUID = _selectionInputItem.Prompt
        End If

        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name + " " _
                                + _selectionPromptSpeechItem.GUID.ToString)

    End Sub

#End Region


End Class
