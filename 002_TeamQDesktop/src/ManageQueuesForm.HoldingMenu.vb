' Keeps the holding menu part of the queue dialog in step with the queue's action data. A chain of
' prvSet...Filter methods walks from the current queue row to its holding menu action item, then
' to the linked action list and its items, the input item, its prompt phrase, its timeout actions
' and its menu items. Each step reads the GUID the previous step resolved, so they must run in
' that order. The prvAdjust methods then derive enable and check states from those bound objects.
' User clicks, key presses and prompt edits write back through explicit handlers, because the
' control bindings never push values to their sources.
Imports System.Threading
Imports BELNETIA.TeamQClient

Partial Public Class ManageQueuesForm
    Inherits Form

    ''' <summary>
    ''' Only Space toggles a focused check box from the keyboard, so other keys do nothing. The new
    ''' Checked state goes to prvEnableQueueMenuOption together with menu item index 2 and the
    ''' SpeakMessage action type.
    ''' </summary>
    Private Sub CheckBoxHoldingMenuOptionMessage_KeyUp(sender As Object, e As KeyEventArgs) Handles CheckBoxHoldingMenuOptionMessage.KeyUp
        TeamQTrace.TraceVerbose(System.Reflection.MethodInfo.GetCurrentMethod().Name)
        If e.KeyCode = Keys.Space Then
            prvEnableQueueMenuOption(_holdingMenuMenuItems,
                                         2,
                                         TeamQActionTypes.SpeakMessage,
                                         CheckBoxHoldingMenuOptionMessage.Checked)
        End If
    End Sub

    ''' <summary>
    ''' Runs for a release of any mouse button and makes the same call as the Space branch of the
    ''' KeyUp handler, for menu item 2.
    ''' </summary>
    Private Sub CheckBoxHoldingMenuOptionMessage_MouseUp(sender As Object, e As MouseEventArgs) Handles CheckBoxHoldingMenuOptionMessage.MouseUp
        TeamQTrace.TraceVerbose(System.Reflection.MethodInfo.GetCurrentMethod().Name)
        prvEnableQueueMenuOption(_holdingMenuMenuItems,
                                         2,
                                         TeamQActionTypes.SpeakMessage,
                                         CheckBoxHoldingMenuOptionMessage.Checked)
    End Sub

    ''' <summary>
    ''' Only traces. The item update lives in the KeyUp and MouseUp handlers, so setting Checked
    ''' from code, as prvAdjustHoldingMenuMenuItemsControls does, leaves the menu items untouched.
    ''' </summary>
    Private Sub CheckBoxHoldingMenuOptionQueue_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBoxHoldingMenuOptionQueue.CheckedChanged
        TeamQTrace.TraceVerbose(System.Reflection.MethodInfo.GetCurrentMethod().Name & " Checked=" & Me.CheckBoxHoldingMenuOptionQueue.Checked.ToString)

    End Sub

    ''' <summary>
    ''' Keyboard counterpart of the MouseUp handler for menu item 1 with QueueInput. Unlike the
    ''' mouse path, it does not update the queue-on-timeout controls afterwards.
    ''' </summary>
    Private Sub CheckBoxHoldingMenuOptionQueue_KeyUp(sender As Object, e As KeyEventArgs) Handles CheckBoxHoldingMenuOptionQueue.KeyUp
        TeamQTrace.TraceVerbose(System.Reflection.MethodInfo.GetCurrentMethod().Name)
        If e.KeyCode = Keys.Space Then
            prvEnableQueueMenuOption(_holdingMenuMenuItems,
                                     1,
                                     TeamQActionTypes.QueueInput,
                                     CheckBoxHoldingMenuOptionQueue.Checked)
        End If
    End Sub

    Private Sub CheckBoxHoldingMenuOptionQueue_MouseUp(sender As Object, e As MouseEventArgs) Handles CheckBoxHoldingMenuOptionQueue.MouseUp
        TeamQTrace.TraceVerbose(System.Reflection.MethodInfo.GetCurrentMethod().Name)

        ' After this call, the ActionType of menu item 1 shows whether the queue option ended up
        ' on or off, and the lines below key off that.
        prvEnableQueueMenuOption(_holdingMenuMenuItems, 1, TeamQActionTypes.QueueInput, CheckBoxHoldingMenuOptionQueue.Checked)
        'call a routine to disable the holding menu timeout option
        If _holdingMenuMenuItems.Items(1).ActionType = TeamQActionTypes.None Then
            CheckBoxHoldingMenuQueueOnTimeout.Checked = False
            ' Calling the MouseUp handler directly with a made-up left click runs its unchecked
            ' branch. That sets an existing timeout action item to None and ends both edits, so
            ' the timeout item no longer holds QueueInput once the queue option is off.
            CheckBoxHoldingMenuQueueOnTimeout_MouseUp(CheckBoxHoldingMenuQueueOnTimeout, New MouseEventArgs(MouseButtons.Left, 1, 1, 1, 0))
            ' The panel stays disabled until the queue option has an action again, which is the
            ' same rule TextChanged and prvAdjustHoldingMenuControls apply.
            TableLayoutPanelHoldingMenuQueueOnTimeout.Enabled = False
        Else
            TableLayoutPanelHoldingMenuQueueOnTimeout.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Only traces. The bound timeout action item changes in the MouseUp handler, not here.
    ''' </summary>
    Private Sub CheckBoxHoldingMenuQueueOnTimeout_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBoxHoldingMenuQueueOnTimeout.CheckedChanged
        TeamQTrace.TraceVerbose(System.Reflection.MethodInfo.GetCurrentMethod().Name & " Checked=" & Me.CheckBoxHoldingMenuQueueOnTimeout.Checked.ToString)
    End Sub

    Private Sub CheckBoxHoldingMenuQueueOnTimeout_KeyUp(sender As Object, e As KeyEventArgs) Handles CheckBoxHoldingMenuQueueOnTimeout.KeyUp
        TeamQTrace.TraceVerbose(System.Reflection.MethodInfo.GetCurrentMethod().Name)

        ' Delegates to the shared helper for check boxes that have a separate label, passing this
        ' box's label and its MouseUp handler as the callback.
        prvCheckBoxWithSeparateLabel_KeyUp(
                                            sender,
                                            e,
                                            LabelHoldingMenuQueueOnTimeout,
                                            AddressOf Me.CheckBoxHoldingMenuQueueOnTimeout_MouseUp)
    End Sub

    Private Sub CheckBoxHoldingMenuQueueOnTimeout_LostFocus(sender As Object, e As EventArgs) Handles CheckBoxHoldingMenuQueueOnTimeout.LostFocus
        TeamQTrace.TraceVerbose(System.Reflection.MethodInfo.GetCurrentMethod().Name)
        ' The shared helper receives the separate label that belongs to this check box.
        prvCheckBoxWithSeparateLabel_LostFocus(sender, e, LabelHoldingMenuQueueOnTimeout)
    End Sub

    Private Sub CheckBoxHoldingMenuQueueOnTimeout_MouseUp(sender As Object, e As MouseEventArgs) Handles CheckBoxHoldingMenuQueueOnTimeout.MouseUp
        TeamQTrace.TraceVerbose(System.Reflection.MethodInfo.GetCurrentMethod().Name)
        ' Checked is treated as the wanted state. That holds both after a real click and when the
        ' queue option handler clears it and calls in directly.
        If CheckBoxHoldingMenuQueueOnTimeout.Checked Then
            ' Assure that the input item has entries in the actionlist 
            ' The sub is largely reusable and therefore contains many references to the input action list etc.
            ' reuse the sub anyway for the input item by transferring the focus to the input timeout actionlist and actionlist items
            ' Add an action list item if there are none
            If _holdingMenuInputItemTimeoutActionItem Is Nothing OrElse
                            _holdingMenuInputItemTimeoutActionItem.GUID.Equals(Guid.Empty) Then
                ' When no timeout action item exists yet, prvCreateMenuInputItemTimeoutActions
                ' receives the enable check box, the input item and the three timeout wrappers.
                ' The next line relies on the item field being usable afterwards.
                prvCreateMenuInputItemTimeoutActions(CheckBoxHoldingMenuEnabled,
                                                     _holdingMenuInputItem,
                                                     _holdingMenuInputItemTimeoutActionList,
                                                     _holdingMenuInputItemTimeoutActionListItems,
                                                     _holdingMenuInputItemTimeoutActionItem)
            End If
            ' A checked box means the timeout action of the holding menu input is QueueInput.
            _holdingMenuInputItemTimeoutActionItem.ActionType = TeamQActionTypes.QueueInput
        Else
            ' reuse the routine also here to set the action list item action to None
            If _holdingMenuInputItemTimeoutActionItem Is Nothing Then
                ' do nothing
            Else
                ' A wrapper with an empty GUID has no row behind it, so it is left as is. Only an
                ' existing item is switched to None, and unchecking never creates one.
                If Not _holdingMenuInputItemTimeoutActionItem.GUID.Equals(Guid.Empty) Then
                    _holdingMenuInputItemTimeoutActionItem.ActionType = TeamQActionTypes.None
                End If
            End If
        End If

        ' Commits the changes made above on the input item and the timeout action item; both
        ' EndEdit calls run on either branch.
        _holdingMenuInputItem.EndEdit()
        _holdingMenuInputItemTimeoutActionItem.EndEdit()

    End Sub

    ''' <summary>
    ''' Modified is cleared on entry, so the first user edit after focusing flips it to True and
    ''' raises ModifiedChanged. Subscribing only while focused keeps text set by binding away from
    ''' the accept and reject buttons.
    ''' </summary>
    Private Sub TextBoxHoldingMenuPrompt_GotFocus(sender As Object, e As EventArgs) Handles TextBoxHoldingMenuPrompt.GotFocus
        Me.TextBoxHoldingMenuPrompt.Modified = False
        AddHandler Me.TextBoxHoldingMenuPrompt.ModifiedChanged,
                                    AddressOf TextBoxHoldingMenuPrompt_ModifiedChanged
    End Sub

    ''' <summary>
    ''' Paired with the subscription in GotFocus: each focus adds one handler and each leave removes
    ''' it again.
    ''' </summary>
    Private Sub TextBoxHoldingMenuPrompt_LostFocus(sender As Object, e As EventArgs) Handles TextBoxHoldingMenuPrompt.LostFocus
        RemoveHandler Me.TextBoxHoldingMenuPrompt.ModifiedChanged,
                                    AddressOf TextBoxHoldingMenuPrompt_ModifiedChanged
    End Sub

    ''' <summary>
    ''' Attached only while the prompt box has focus, so only typing there refreshes the accept and
    ''' reject buttons.
    ''' </summary>
    Private Sub TextBoxHoldingMenuPrompt_ModifiedChanged(sender As Object, e As EventArgs)
        prvEnableAcceptRejectButtons()
    End Sub

    Private Sub TextBoxHoldingMenuPrompt_TextChanged(sender As Object, e As EventArgs) Handles TextBoxHoldingMenuPrompt.TextChanged
        ' The tooltip follows the text on every change, whether typed or set by binding.
        prvSetTextBoxToolTip(sender)

        ' The options open only for a whole, exactly matching entry of the phrase-name list. For
        ' example, typing "Welc" for a phrase named "Welcome" keeps the options group and timeout
        ' panel disabled until the full name is there.
        If TableLayoutPanelHoldingMenuPrompt.Enabled AndAlso
            m_phraseNamesAutoCompleteSource.Contains(Me.TextBoxHoldingMenuPrompt.Text) Then
            ' The timeout panel additionally needs menu item 1 to carry an action, the same rule
            ' used by prvAdjustHoldingMenuControls.
            TableLayoutPanelHoldingMenuQueueOnTimeout.Enabled = (Not _holdingMenuMenuItems.Items(1).ActionType = TeamQActionTypes.None)
            GroupBoxHoldingMenuOptions.Enabled = True
        Else
            TableLayoutPanelHoldingMenuQueueOnTimeout.Enabled = False
            GroupBoxHoldingMenuOptions.Enabled = False
        End If

    End Sub

    Private Sub TextBoxHoldingMenuPrompt_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles TextBoxHoldingMenuPrompt.Validating
        TeamQTrace.TraceVerbose(System.Reflection.MethodInfo.GetCurrentMethod().Name & " Modified=" & Me.TextBoxHoldingMenuPrompt.Modified.ToString)

        ' Because GotFocus clears Modified, only a user edit made during this focus triggers the
        ' prompt change. Tabbing through the box unchanged leaves the bound items alone.
        If Me.TextBoxHoldingMenuPrompt.Modified Then
            ' A rejected prompt cancels validation, so focus stays in the box. The controls are re-evaluated either
            ' way, because the prompt decides whether the options are available.
            If Not prvHandleInputItemPromptChange(
                Me.TextBoxHoldingMenuPrompt.Text,
                _holdingMenuPromptSpeechItem,
                _holdingMenuInputItem,
                False) Then
                e.Cancel = True
            End If
            prvAdjustHoldingMenuControls()
        End If
    End Sub

    Private Sub prvInitializeHoldingMenuControls()
        TeamQTrace.TraceVerbose(System.Reflection.MethodInfo.GetCurrentMethod().Name)

        ' Same construction guard as the prvAdjust methods: without the dialog layout panel there
        ' is nothing to bind yet.
        If TableLayoutPanelQueueDialog Is Nothing Then
            Exit Sub
        End If

        With CheckBoxHoldingMenuEnabled
            .Tag = "HoldingMenu"
            ' Every binding here uses DataSourceUpdateMode.Never, so the controls only display
            ' values. Changes reach the items through the event handlers and EndEdit calls in this
            ' class, and a null ActionType shows as unchecked.
            .DataBindings.Add("Checked", _holdingMenuQueueActionItem, "ActionType", False, DataSourceUpdateMode.Never, False)
        End With

        With CheckBoxHoldingMenuPlayASA
            .Tag = "HoldingMenuPlayASA"
            .DataBindings.Add("Checked", _holdingMenuSpeakWaitTimeActionItem, "ActionType", False, DataSourceUpdateMode.Never, False)
        End With

        With CheckBoxHoldingMenuPlayPosition
            .Tag = "HoldingMenuPlayPosition"
            .DataBindings.Add("Checked", _holdingMenuSpeakPositionActionItem, "ActionType", False, DataSourceUpdateMode.Never, False)
        End With

        With CheckBoxHoldingMenuQueueOnTimeout
            .Tag = "HoldingMenuQueueOnTimeout"
            .DataBindings.Add("Checked", _holdingMenuInputItemTimeoutActionItem, "ActionType", False, DataSourceUpdateMode.Never, False)
        End With

        With TextBoxHoldingMenuPrompt
            .Tag = "HoldingMenuPrompt"
            ' Shows the speech item's PhraseName, or an empty string for null. The name is applied
            ' back only through the Validating handler.
            .DataBindings.Add("Text", _holdingMenuPromptSpeechItem, "PhraseName", False, DataSourceUpdateMode.Never, String.Empty)
            .AutoCompleteMode = AutoCompleteMode.Suggest
            .AutoCompleteSource = AutoCompleteSource.CustomSource
            ' The suggestion list is the same collection that TextChanged checks, so only names
            ' offered here make the options available.
            .AutoCompleteCustomSource = m_phraseNamesAutoCompleteSource
        End With

    End Sub

    Private Sub prvAdjustHoldingMenuControls()
        TeamQTrace.TraceVerbose(System.Reflection.MethodInfo.GetCurrentMethod().Name)
        ' If the form is still in the process of constructing ignore this call
        If TableLayoutPanelQueueDialog Is Nothing Then
            Exit Sub
        End If

        'The holding menu is enabled if the action-type is queue-menu
        Dim _holdingMenuIsEnabled As Boolean = False

        ' An empty GUID means no holding menu action item was found for the queue, so the holding
        ' menu cannot be switched on. Unchecking here only changes the display, because the
        ' binding never writes back.
        If _holdingMenuQueueActionItem.GUID = Guid.Empty Then
            CheckBoxHoldingMenuEnabled.Checked = False
            TableLayoutPanelHoldingMenuEnabled.Enabled = False
        Else
            TableLayoutPanelHoldingMenuEnabled.Enabled = True
            ' Only QueueMenu counts as enabled. None or any other action type disables every
            ' dependent panel below.
            If _holdingMenuQueueActionItem.ActionType = TeamQActionTypes.QueueMenu Then
                _holdingMenuIsEnabled = True
            End If
        End If

        If _holdingMenuIsEnabled Then
            TableLayoutPanelHoldingMenuPlayASA.Enabled = True
            TableLayoutPanelHoldingMenuPlayPosition.Enabled = True
            TableLayoutPanelHoldingMenuPrompt.Enabled = True
            TableLayoutPanelPromptCount.Enabled = True

            ' The options need both a speech item and a phrase. For example, with the menu enabled
            ' and a speech item found but its Phrase empty, the prompt panel is enabled while the
            ' options group stays disabled.
            If _holdingMenuPromptSpeechItem.GUID = Guid.Empty OrElse _holdingMenuPromptSpeechItem.Phrase = Guid.Empty Then
                TableLayoutPanelHoldingMenuQueueOnTimeout.Enabled = False
                GroupBoxHoldingMenuOptions.Enabled = False
            Else
                ' The timeout panel also needs menu item 1 to carry an action, matching the
                ' TextChanged handler.
                TableLayoutPanelHoldingMenuQueueOnTimeout.Enabled = (Not _holdingMenuMenuItems.Items(1).ActionType = TeamQActionTypes.None)
                GroupBoxHoldingMenuOptions.Enabled = True
            End If
        Else
            TableLayoutPanelHoldingMenuPlayASA.Enabled = False
            TableLayoutPanelHoldingMenuPlayPosition.Enabled = False
            TableLayoutPanelHoldingMenuPrompt.Enabled = False
            TableLayoutPanelPromptCount.Enabled = False
            TableLayoutPanelHoldingMenuQueueOnTimeout.Enabled = False
            GroupBoxHoldingMenuOptions.Enabled = False
        End If
    End Sub

    Private Sub prvAdjustHoldingMenuMenuItemsControls()
        TeamQTrace.TraceVerbose(System.Reflection.MethodInfo.GetCurrentMethod().Name)
        ' If the form is still in the process of constructing ignore this call
        If TableLayoutPanelQueueDialog Is Nothing Then
            Exit Sub
        End If

        ' With no input item or no menu items, all four options show unchecked. Otherwise they
        ' mirror the items at positions 1, 2, 3 and 10, so a non-empty Items collection is
        ' expected to reach position 10. These assignments change no data because the
        ' CheckedChanged handlers only trace.
        If _holdingMenuMenuItems.InputGuid = Guid.Empty OrElse _holdingMenuMenuItems.Items.Count = 0 Then
            CheckBoxHoldingMenuOptionCallback.Checked = False
            CheckBoxHoldingMenuOptionExit.Checked = False
            CheckBoxHoldingMenuOptionMessage.Checked = False
            CheckBoxHoldingMenuOptionQueue.Checked = False
        Else
            CheckBoxHoldingMenuOptionQueue.Checked = (Not _holdingMenuMenuItems.Items(1).ActionType = TeamQActionTypes.None)
            CheckBoxHoldingMenuOptionMessage.Checked = (Not _holdingMenuMenuItems.Items(2).ActionType = TeamQActionTypes.None)
            CheckBoxHoldingMenuOptionCallback.Checked = (Not _holdingMenuMenuItems.Items(3).ActionType = TeamQActionTypes.None)
            CheckBoxHoldingMenuOptionExit.Checked = (Not _holdingMenuMenuItems.Items(10).ActionType = TeamQActionTypes.None)
        End If
    End Sub

    Private Sub prvAdjustHoldingMenuPromptCount(ByVal Enabled As Boolean)
        TeamQTrace.TraceVerbose(System.Reflection.MethodInfo.GetCurrentMethod().Name & " Enabled=" & Enabled.ToString)
        ' If Enabled and the datarowview contains original row with a nonzero value and if Prompt Count is zero then, set prompt count to original row prompt count
        If Enabled Then
            Dim _promptCountOriginal As Object
            If CType(m_QueuesBindingSource.Current, DataRowView).Row.HasVersion(DataRowVersion.Original) Then
                _promptCountOriginal = CType(m_QueuesBindingSource.Current, DataRowView).Row.Item("PromptCount", DataRowVersion.Original)
                ' An original value of null or 0 becomes 1, so enabling never leaves the count at
                ' 0.
                If IsDBNull(_promptCountOriginal) OrElse (_promptCountOriginal = 0) Then
                    CType(m_QueuesBindingSource.Current, DataRowView).Item("PromptCount") = 1
                    m_QueuesBindingSource.EndEdit()
                Else
                    ' For example, a saved count of 3 that disabling set to 0 is restored to 3 on
                    ' re-enabling. EndEdit runs only when the value actually changed.
                    If CType(m_QueuesBindingSource.Current, DataRowView).Item("PromptCount") <> _promptCountOriginal Then
                        CType(m_QueuesBindingSource.Current, DataRowView).Item("PromptCount") = _promptCountOriginal
                        m_QueuesBindingSource.EndEdit()
                    End If
                End If
            Else
                ' A row with no original version has not been saved yet, so its count simply
                ' starts at 1.
                CType(m_QueuesBindingSource.Current, DataRowView).Item("PromptCount") = 1
                m_QueuesBindingSource.EndEdit()
            End If

        Else
            ' Disabling forces the count to 0 and commits only when it was not 0 already.
            If CType(m_QueuesBindingSource.Current, DataRowView).Item("PromptCount") <> 0 Then
                CType(m_QueuesBindingSource.Current, DataRowView).Item("PromptCount") = 0
                m_QueuesBindingSource.EndEdit()
            End If
        End If
        ' The maximum wait time is recalculated on every call, whether or not the count changed.
        prvUpdateMaxWaitTime()
    End Sub

    Private Sub prvCreateHoldingMenuActionList(ByVal queueID As String, ByVal queueActionListGuid As Guid)
        TeamQTrace.TraceVerbose(System.Reflection.MethodInfo.GetCurrentMethod().Name)
        Dim listGuid As Guid
        Dim table As DataTable

        ' A new GUID identifies the holding menu action list created for this queue.
        listGuid = Guid.NewGuid

        table = m_ActionListsDataTable
        table.Rows.Add(listGuid, queueID & " HoldingMenu", "Auto-generated")

        table = m_ActionListItemsDataTable
        ' The new item goes into the queue's own action list, is typed as the queue holding menu
        ' item and carries the new list's GUID. Its ActionType of None makes
        ' prvAdjustHoldingMenuControls show the holding menu as present but switched off.
        table.Rows.Add(
                    Guid.NewGuid,
                    queueActionListGuid,
                    CInt(TeamQActionListItemTypes.QueueHoldingMenuActionListItem),
                    TeamQActionTypes.None,
                    listGuid,
                    Nothing)

    End Sub

    Private Sub prvInitializeHoldingMenuActionList()
        TeamQTrace.TraceVerbose(System.Reflection.MethodInfo.GetCurrentMethod().Name)
        ' Each prvInitialize method replaces its field with a new wrapper built on this form. They
        ' must run before the filters, bindings or handlers touch those fields.
        _holdingMenuActionList = New BoundActionList(Me)
        TeamQTrace.TraceVerbose(System.Reflection.MethodInfo.GetCurrentMethod().Name & " Exit")

    End Sub

    Private Sub prvInitializeHoldingMenuActionListItems()
        TeamQTrace.TraceVerbose(System.Reflection.MethodInfo.GetCurrentMethod().Name)
        ' Besides the list items wrapper, this also creates the input, position and wait-time
        ' action items. prvInitializeHoldingMenuInputActionItem assigns the input action item as
        ' well, so whichever runs later leaves its instance in the field.
        _holdingMenuActionListItems = New BoundActionListItems(Me)
        _holdingMenuInputActionItem = New BoundActionListItem(Me)
        _holdingMenuSpeakPositionActionItem = New BoundActionListItem(Me)
        _holdingMenuSpeakWaitTimeActionItem = New BoundActionListItem(Me)
        TeamQTrace.TraceVerbose(System.Reflection.MethodInfo.GetCurrentMethod().Name & " Exit")
    End Sub

    Private Sub prvInitializeHoldingMenuQueueActionItem()
        TeamQTrace.TraceVerbose(System.Reflection.MethodInfo.GetCurrentMethod().Name)
        ' Root of the filter chain; prvSetHoldingMenuQueueActionItemFilter sets its GUID from the
        ' current queue row.
        _holdingMenuQueueActionItem = New BoundActionListItem(Me)
        TeamQTrace.TraceVerbose(System.Reflection.MethodInfo.GetCurrentMethod().Name & " Exit")
    End Sub

    Private Sub prvInitializeHoldingMenuInputActionItem()
        TeamQTrace.TraceVerbose(System.Reflection.MethodInfo.GetCurrentMethod().Name)

        _holdingMenuInputActionItem = New BoundActionListItem(Me)

        TeamQTrace.TraceVerbose(System.Reflection.MethodInfo.GetCurrentMethod().Name & " Exit")

    End Sub

    Private Sub prvInitializeHoldingMenuInputItem()
        TeamQTrace.TraceVerbose(System.Reflection.MethodInfo.GetCurrentMethod().Name)

        ' The input item is read by the prompt, timeout list and menu item filters, and is edited
        ' by the queue-on-timeout handler.
        _holdingMenuInputItem = New BoundInputItem(Me)

        TeamQTrace.TraceVerbose(System.Reflection.MethodInfo.GetCurrentMethod().Name & " Exit")

    End Sub

    Private Sub prvInitializeHoldingMenuPromptSpeechItem()
        TeamQTrace.TraceVerbose(System.Reflection.MethodInfo.GetCurrentMethod().Name)

        ' The speech item's GUID comes from the input item's Prompt, and its PhraseName feeds the
        ' prompt text box.
        _holdingMenuPromptSpeechItem = New BoundSpeechItem(Me)

        TeamQTrace.TraceVerbose(System.Reflection.MethodInfo.GetCurrentMethod().Name & " Exit")

    End Sub

    Private Sub prvInitializeHoldingMenuTimeoutActionList()
        TeamQTrace.TraceVerbose(System.Reflection.MethodInfo.GetCurrentMethod().Name)

        ' Its GUID comes from the input item's TimeoutActions.
        _holdingMenuInputItemTimeoutActionList = New BoundActionList(Me)

        TeamQTrace.TraceVerbose(System.Reflection.MethodInfo.GetCurrentMethod().Name & " Exit")
    End Sub

    Private Sub prvInitializeHoldingMenuTimeoutActionListItems()
        TeamQTrace.TraceVerbose(System.Reflection.MethodInfo.GetCurrentMethod().Name)
        ' Filtered by the timeout action list's GUID; only its first item is used.
        _holdingMenuInputItemTimeoutActionListItems = New BoundActionListItems(Me)

        TeamQTrace.TraceVerbose(System.Reflection.MethodInfo.GetCurrentMethod().Name & " Exit")
    End Sub


    Private Sub prvInitializeHoldingMenuTimeoutActionItem()
        TeamQTrace.TraceVerbose(System.Reflection.MethodInfo.GetCurrentMethod().Name)

        ' Bound to the queue-on-timeout check box and edited by that box's MouseUp handler.
        _holdingMenuInputItemTimeoutActionItem = New BoundActionListItem(Me)

        TeamQTrace.TraceVerbose(System.Reflection.MethodInfo.GetCurrentMethod().Name & " Exit")
    End Sub

    Private Sub prvInitializeHoldingMenuMenuItems()
        TeamQTrace.TraceVerbose(System.Reflection.MethodInfo.GetCurrentMethod().Name)
        ' The menu items are keyed by the input item's GUID and indexed by position in the option
        ' handlers.
        _holdingMenuMenuItems = New BoundMenuItems(Me)
        TeamQTrace.TraceVerbose(System.Reflection.MethodInfo.GetCurrentMethod().Name & " Exit")
    End Sub

    Private Sub prvSetHoldingMenuQueueActionItemFilter()
        TeamQTrace.TraceVerbose(System.Reflection.MethodInfo.GetCurrentMethod().Name)
        Dim actionListItem() As DataRow
        ' With no queue rows there is no current row to read, so the item is cleared.
        If m_QueuesBindingSource.Count = 0 Then
            _holdingMenuQueueActionItem.GUID = Guid.Empty
        Else
            ' The first row with ListItem 18 inside the current queue's action list is taken as
            ' the queue's holding menu item. The filter text is built by joining the GUID text
            ' into the expression.
            actionListItem = m_ActionListItemsDataTable.Select("ListItem = 18 AND ActionListGuid = '" &
                                                                CType(m_QueuesBindingSource.Current,
                                                                      DataRowView)("QueueActionList").ToString & "'")

            If actionListItem.Count > 0 Then
                ' If several rows match, only the first is used. No match leaves an empty GUID,
                ' which disables the holding menu in prvAdjustHoldingMenuControls.
                _holdingMenuQueueActionItem.GUID = actionListItem(0)("GUID")
            Else
                _holdingMenuQueueActionItem.GUID = Guid.Empty
            End If
        End If

        TeamQTrace.TraceVerbose(System.Reflection.MethodInfo.GetCurrentMethod().Name & " " &
                                _holdingMenuQueueActionItem.GUID.ToString)
    End Sub

    Private Sub prvSetHoldingMenuActionListFilter()
        TeamQTrace.TraceVerbose(System.Reflection.MethodInfo.GetCurrentMethod().Name)

        ' The ActionGuid of the queue's holding menu item names the holding menu action list. A
        ' missing item or empty ActionGuid clears the list, and every later filter clears in turn.
        If _holdingMenuQueueActionItem Is Nothing OrElse _holdingMenuQueueActionItem.ActionGuid = Guid.Empty Then
            _holdingMenuActionList.GUID = Guid.Empty
        Else
            _holdingMenuActionList.GUID = _holdingMenuQueueActionItem.ActionGuid
        End If

        TeamQTrace.TraceVerbose(System.Reflection.MethodInfo.GetCurrentMethod().Name & " " & _holdingMenuActionList.GUID.ToString)
    End Sub

    Private Sub prvSetHoldingMenuActionItemFilters()
        ' Each of the three reads only the action list items, so their order among themselves does
        ' not matter. All must run after prvSetHoldingMenuActionListItemsFilter.
        TeamQTrace.TraceVerbose(System.Reflection.MethodInfo.GetCurrentMethod().Name)
        prvSetHoldingMenuInputActionItemFilter()
        prvSetHoldingMenuSpeakPositionActionItemFilter()
        prvSetHoldingMenuSpeakWaitTimeActionItemFilter()
    End Sub

    Private Sub prvSetHoldingMenuActionListItemsFilter()
        TeamQTrace.TraceVerbose(System.Reflection.MethodInfo.GetCurrentMethod().Name)
        ' The list items follow the action list's GUID, and an empty list GUID empties them.
        If _holdingMenuActionList Is Nothing OrElse _holdingMenuActionList.GUID = Guid.Empty Then
            _holdingMenuActionListItems.ActionListGuid = Guid.Empty
        Else
            _holdingMenuActionListItems.ActionListGuid = _holdingMenuActionList.GUID
        End If
        TeamQTrace.TraceVerbose(System.Reflection.MethodInfo.GetCurrentMethod().Name & " " & _holdingMenuActionListItems.ActionListGuid.ToString)
    End Sub

    Private Sub prvSetHoldingMenuInputActionItemFilter()
        TeamQTrace.TraceVerbose(System.Reflection.MethodInfo.GetCurrentMethod().Name)
        If _holdingMenuActionListItems Is Nothing OrElse _holdingMenuActionListItems.ActionListGuid = Guid.Empty Then
            _holdingMenuInputActionItem.GUID = Guid.Empty
        Else
            ' GetListItemGuid picks the item of the HoldingMenuInputItem type from the filtered
            ' list items.
            _holdingMenuInputActionItem.GUID = _holdingMenuActionListItems.GetListItemGuid(
                TeamQActionListItemTypes.HoldingMenuInputItem)
        End If
        TeamQTrace.TraceVerbose(System.Reflection.MethodInfo.GetCurrentMethod().Name & " " & _holdingMenuInputActionItem.GUID.ToString)

    End Sub

    Private Sub prvSetHoldingMenuSpeakPositionActionItemFilter()
        TeamQTrace.TraceVerbose(System.Reflection.MethodInfo.GetCurrentMethod().Name)
        If _holdingMenuActionListItems Is Nothing OrElse _holdingMenuActionListItems.ActionListGuid = Guid.Empty Then
            _holdingMenuSpeakPositionActionItem.GUID = Guid.Empty
        Else
            ' Same lookup as the input action item, for the SpeakPositionActionListItem type.
            _holdingMenuSpeakPositionActionItem.GUID = _holdingMenuActionListItems.GetListItemGuid(
                TeamQActionListItemTypes.SpeakPositionActionListItem)
        End If
        TeamQTrace.TraceVerbose(System.Reflection.MethodInfo.GetCurrentMethod().Name & " " & _holdingMenuSpeakPositionActionItem.GUID.ToString)
    End Sub

    Private Sub prvSetHoldingMenuSpeakWaitTimeActionItemFilter()
        TeamQTrace.TraceVerbose(System.Reflection.MethodInfo.GetCurrentMethod().Name)
        If _holdingMenuActionListItems Is Nothing OrElse _holdingMenuActionListItems.ActionListGuid = Guid.Empty Then
            _holdingMenuSpeakWaitTimeActionItem.GUID = Guid.Empty
        Else
            ' Same lookup again, for the SpeakWaitTimeActionListItem type.
            _holdingMenuSpeakWaitTimeActionItem.GUID = _holdingMenuActionListItems.GetListItemGuid(
                TeamQActionListItemTypes.SpeakWaitTimeActionListItem)
        End If
        TeamQTrace.TraceVerbose(System.Reflection.MethodInfo.GetCurrentMethod().Name & " " & _holdingMenuSpeakWaitTimeActionItem.GUID.ToString)

    End Sub

    Private Sub prvSetHoldingMenuInputItemFilter()
        TeamQTrace.TraceVerbose(System.Reflection.MethodInfo.GetCurrentMethod().Name)

        ' The input action item's ActionGuid names the input item that holds the prompt, the
        ' timeout actions and the menu items.
        If _holdingMenuInputActionItem Is Nothing OrElse _holdingMenuInputActionItem.ActionGuid = Guid.Empty Then
            _holdingMenuInputItem.GUID = Guid.Empty
        Else
            _holdingMenuInputItem.GUID = _holdingMenuInputActionItem.ActionGuid
        End If

        TeamQTrace.TraceVerbose(System.Reflection.MethodInfo.GetCurrentMethod().Name & " " & _holdingMenuInputItem.GUID.ToString)

    End Sub

    Private Sub prvSetHoldingMenuPromptSpeechItemFilter()
        TeamQTrace.TraceVerbose(System.Reflection.MethodInfo.GetCurrentMethod().Name)

        ' The input item's Prompt names the speech item. An empty Prompt clears it, which keeps
        ' the options group disabled.
        If _holdingMenuInputItem Is Nothing OrElse _holdingMenuInputItem.Prompt = Guid.Empty Then
            _holdingMenuPromptSpeechItem.GUID = Guid.Empty
        Else
            _holdingMenuPromptSpeechItem.GUID = _holdingMenuInputItem.Prompt
        End If

        TeamQTrace.TraceVerbose(System.Reflection.MethodInfo.GetCurrentMethod().Name & " " & _holdingMenuPromptSpeechItem.GUID.ToString)

    End Sub

    Private Sub prvSetHoldingMenuTimeoutActionListFilter()
        TeamQTrace.TraceVerbose(System.Reflection.MethodInfo.GetCurrentMethod().Name)

        ' The input item's TimeoutActions names its timeout action list. Without it the list is
        ' cleared, and the timeout items clear after it.
        If _holdingMenuInputItem Is Nothing OrElse _holdingMenuInputItem.TimeoutActions = Nothing Then
            _holdingMenuInputItemTimeoutActionList.GUID = Guid.Empty
        Else
            _holdingMenuInputItemTimeoutActionList.GUID = _holdingMenuInputItem.TimeoutActions
        End If
        TeamQTrace.TraceVerbose(System.Reflection.MethodInfo.GetCurrentMethod().Name & " " & _holdingMenuInputItemTimeoutActionList.GUID.ToString)

    End Sub

    Private Sub prvSetHoldingMenuTimeoutActionListItemsFilter()
        TeamQTrace.TraceVerbose(System.Reflection.MethodInfo.GetCurrentMethod().Name)

        If _holdingMenuInputItemTimeoutActionList Is Nothing OrElse _holdingMenuInputItemTimeoutActionList.GUID = Guid.Empty Then
            _holdingMenuInputItemTimeoutActionListItems.ActionListGuid = Guid.Empty
        Else
            _holdingMenuInputItemTimeoutActionListItems.ActionListGuid = _holdingMenuInputItemTimeoutActionList.GUID
        End If
        TeamQTrace.TraceVerbose(System.Reflection.MethodInfo.GetCurrentMethod().Name & " " & _holdingMenuInputItemTimeoutActionListItems.ActionListGuid.ToString)

    End Sub

    Private Sub prvSetHoldingMenuTimeoutActionItemFilter()
        TeamQTrace.TraceVerbose(System.Reflection.MethodInfo.GetCurrentMethod().Name)

        ' Only the first timeout list item is used. An empty list leaves an empty GUID, which the
        ' queue-on-timeout MouseUp handler treats as the cue to create the timeout actions.
        If _holdingMenuInputItemTimeoutActionListItems Is Nothing OrElse
            _holdingMenuInputItemTimeoutActionListItems.ActionListGuid = Guid.Empty OrElse
            _holdingMenuInputItemTimeoutActionListItems.Items.Count = 0 Then
            _holdingMenuInputItemTimeoutActionItem.GUID = Guid.Empty
        Else
            _holdingMenuInputItemTimeoutActionItem.GUID = _holdingMenuInputItemTimeoutActionListItems.Items(0).GUID
        End If
        TeamQTrace.TraceVerbose(System.Reflection.MethodInfo.GetCurrentMethod().Name & " " & _holdingMenuInputItemTimeoutActionItem.GUID.ToString)

    End Sub

    Private Sub prvSetHoldingMenuMenuItemsFilter()
        TeamQTrace.TraceVerbose(System.Reflection.MethodInfo.GetCurrentMethod().Name)

        ' Unlike the other filters this has no Nothing check, so the input item must already be
        ' initialized. The menu items are selected by the input item's GUID.
        If _holdingMenuInputItem.GUID = Guid.Empty Then
            _holdingMenuMenuItems.InputGuid = Guid.Empty
        Else
            _holdingMenuMenuItems.InputGuid = _holdingMenuInputItem.GUID
        End If
        TeamQTrace.TraceVerbose(System.Reflection.MethodInfo.GetCurrentMethod().Name & " " & _holdingMenuMenuItems.InputGuid.ToString)
    End Sub

    Private Sub ButtonSelectCallbackNumberPrompt_Click(sender As Object, e As EventArgs) Handles ButtonSelectCallbackNumberPrompt.Click
        TeamQTrace.TraceVerbose(System.Reflection.MethodInfo.GetCurrentMethod().Name)
        Dim phrase As TeamQPhraseItem
        ' prvSelectPhrase starts from the current prompt text, and Nothing means no phrase was
        ' chosen, so nothing changes.
        phrase = prvSelectPhrase(Me.TextBoxCallbackNumberPrompt.Text)
        If Not phrase Is Nothing Then
            ' The Boolean result is not checked here, unlike in the Validating handler. Focus then
            ' returns to the text box.
            prvHandleInputItemPromptChange(phrase.PhraseName, _callbackNumberPromptSpeechItem, _callbackNumberInputItem, False)
            TextBoxCallbackNumberPrompt.Focus()
        End If
    End Sub

    Private Sub ButtonSelectOfferCallingPartyPreface_Click(sender As Object, e As EventArgs) Handles ButtonSelectOfferCallingPartyPreface.Click
        TeamQTrace.TraceVerbose(System.Reflection.MethodInfo.GetCurrentMethod().Name)
        Dim phrase As TeamQPhraseItem
        ' Same flow as the callback number prompt, applied to the calling-party preface speech and
        ' input items.
        phrase = prvSelectPhrase(Me.TextBoxOfferCallingPartyPreface.Text)
        If Not phrase Is Nothing Then
            prvHandleInputItemPromptChange(phrase.PhraseName, _callbackNumberOfferAniPrefaceSpeechItem, _callbackNumberOfferAniInputItem, False)
            TextBoxOfferCallingPartyPreface.Focus()
        End If
    End Sub


End Class
