Option Explicit On
Option Strict On
Option Infer Off

#Region " Imports "

Imports BELNETIA.TeamQClient

#End Region

Partial Public Class ManageQueuesForm
    Inherits System.Windows.Forms.Form

#Region " Initial Menu Queue Action Methods "

    ''' <summary>
    ''' Binds each initial menu control to its bound item. DataBindings.Add throws when the same
    ''' property is bound twice, so this runs once per control set, and only after the bound items
    ''' exist, since each binding keeps the instance it was given.
    ''' </summary>
    Private Sub prvInitializeInitialMenuControls()

        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name)

        '
        'Make sure the form's controls are initialized
        '
        If (TableLayoutPanelQueueDialog Is Nothing) Then
            Exit Sub
        End If

        With Me.CheckBoxInitialMenuEnabled
            .Tag = "InitialMenu"
            ' DataSourceUpdateMode.Never means ticking the box never writes back to the bound
            ' item; data changes only through the event handlers. The last argument is the value
            ' shown when the source holds DBNull, so a missing ActionType shows as unchecked.
            .DataBindings.Add("Checked", Me._initialMenuQueueActionItem, "ActionType", False, DataSourceUpdateMode.Never, False)
        End With

        With Me.CheckBoxInitialMenuPlayASA
            .Tag = "InitialMenuPlayASA"
            .DataBindings.Add("Checked", Me._initialMenuSpeakWaitTimeActionItem, "ActionType", False, DataSourceUpdateMode.Never, False)
        End With

        With Me.CheckBoxInitialMenuPlayPosition
            .Tag = "InitialMenuPlayPosition"
            .DataBindings.Add("Checked", Me._initialMenuSpeakPositionActionItem, "ActionType", False, DataSourceUpdateMode.Never, False)
        End With

        With Me.CheckBoxInitialMenuQueueOnTimeout
            .Tag = "InitialMenuQueueOnTimeout"
            .DataBindings.Add("Checked", Me._initialMenuInputItemTimeoutActionItem, "ActionType", False, DataSourceUpdateMode.Never, False)
        End With

        With Me.TextBoxInitialMenuPrompt
            .Tag = "InitialMenuPrompt"
            ' String.Empty is shown when PhraseName is DBNull, and Never keeps typed text from
            ' being written back through the binding.
            .DataBindings.Add("Text", Me._initialMenuPromptSpeechItem, "PhraseName", False, DataSourceUpdateMode.Never, String.Empty)
            .AutoCompleteMode = AutoCompleteMode.Suggest
            .AutoCompleteSource = AutoCompleteSource.CustomSource
            .AutoCompleteCustomSource = Me.m_phraseNamesAutoCompleteSource
        End With

    End Sub

    ''' <summary>
    ''' Enable rules: the InitialMenuEnabled panel needs the queue action row; the Play ASA, Play
    ''' Position and Prompt panels also need its ActionType to be Menu; QueueOnTimeout and Options
    ''' also need a prompt. Any ActionType other than Menu, not only Disabled, leaves the lower
    ''' panels disabled.
    ''' </summary>
    Private Sub prvAdjustInitialMenuControls()

        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name)

        '
        'Make sure the form is initialized
        '
        If (TableLayoutPanelQueueDialog Is Nothing) Then
            Exit Sub            'the form is not initilized yet
        End If

        Dim _PanelsEnabled As Boolean = False

        '
        'Check if the queue action exists
        '
        If (Me._initialMenuQueueActionItem.GUID = Guid.Empty) Then
            '
            'Queue action doesn't exist, reset and disable the controls
            '
            Me.CheckBoxInitialMenuEnabled.Checked = False
            ' With no queue action row the user cannot tick InitialMenuEnabled at all; the lower
            ' panels are disabled further down because _PanelsEnabled is still False.
            Me.TableLayoutPanelInitialMenuEnabled.Enabled = False

        Else
            '
            'Queue action does exist, enable the option panel
            '
            Me.TableLayoutPanelInitialMenuEnabled.Enabled = True

            '
            'If the Queue action is defined as "Menu" then enable the subsequent panels on the form
            '
            If (Me._initialMenuQueueActionItem.ActionType = CType(TeamQActionTypes.Menu, Int32)) Then
                _PanelsEnabled = True
            End If
        End If

        '
        'Enable or disable all the panels except the "InitialMenuEnabled" 
        '
        If (_PanelsEnabled = True) Then
            '
            'Enable all the panels (except "InitialMenuEnabled")
            '
            Me.TableLayoutPanelInitialMenuPlayASA.Enabled = True
            Me.TableLayoutPanelInitialMenuPlayPosition.Enabled = True
            Me.TableLayoutPanelInitialMenuPrompt.Enabled = True

            '
            'Check if the Prompt needs to be set before we can enable QueueOnTimeout and Options
            '
            If (Me._initialMenuPromptSpeechItem.GUID = Guid.Empty OrElse Me._initialMenuPromptSpeechItem.Phrase = Guid.Empty) Then
                '
                'The Prompt IS NOT set, disable QueueOnTimeout and Options items
                '
                Me.TableLayoutPanelInitialMenuQueueOnTimeout.Enabled = False
                ' A prompt counts as set only when both the speech item and its phrase are
                ' non-empty GUIDs; either one empty disables QueueOnTimeout and Options.
                Me.GroupBoxInitialMenuOptions.Enabled = False

            Else
                '
                'The Prompt IS set, Enable QueueOnTimeout and Options items
                '
                Me.TableLayoutPanelInitialMenuQueueOnTimeout.Enabled = _
                    (Me._initialMenuMenuItems.Items.Item(1).ActionType <> TeamQActionTypes.Disabled)
                ' The Options group needs only the prompt, while QueueOnTimeout above also needs
                ' menu item 1, the Queue option, to be other than Disabled. Reading Items.Item(1)
                ' without a count check relies on the menu items being loaded whenever a prompt is
                ' set.
                Me.GroupBoxInitialMenuOptions.Enabled = True
            End If
        Else
            '
            'Disable all the panels (except "InitialMenuEnabled")
            '
            Me.TableLayoutPanelInitialMenuPlayASA.Enabled = False
            Me.TableLayoutPanelInitialMenuPlayPosition.Enabled = False
            Me.TableLayoutPanelInitialMenuPrompt.Enabled = False
            Me.TableLayoutPanelInitialMenuQueueOnTimeout.Enabled = False
            Me.GroupBoxInitialMenuOptions.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Shows the four initial menu options from the menu items of the current input; with no input
    ''' or no items all four are cleared.
    ''' </summary>
    Private Sub prvAdjustInitialMenuMenuItemsControls()

        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name)

        '
        'Make sure the form is initialized
        '
        If (TableLayoutPanelQueueDialog Is Nothing) Then
            Exit Sub            'the form is not initilized yet
        End If

        '
        'Check if the queue menu items bound list exists or if the param is set
        '
        If (Me._initialMenuMenuItems.InputGuid = Guid.Empty) OrElse _
            (Me._initialMenuMenuItems.Items.Count = 0) Then
            '
            'No menu items, reset all the menu item check boxes
            '
            Me.CheckBoxInitialMenuOptionCallback.Checked = False
            Me.CheckBoxInitialMenuOptionExit.Checked = False
            Me.CheckBoxInitialMenuOptionMessage.Checked = False
            Me.CheckBoxInitialMenuOptionQueue.Checked = False
        Else
            '
            'Queue menu items exist, set the menu items check boxes accordingly to their input list items options
            '
            Me.CheckBoxInitialMenuOptionQueue.Checked = _
                (Me._initialMenuMenuItems.Items.Item(1).ActionType <> TeamQActionTypes.Disabled)
            ' Menu items are looked up by fixed keys: 1 drives Queue, 2 Message, 3 Callback and 10
            ' Exit. The Count check above only rules out an empty list, so all four keys must be
            ' present once any item exists.
            Me.CheckBoxInitialMenuOptionMessage.Checked = _
                (Me._initialMenuMenuItems.Items.Item(2).ActionType <> TeamQActionTypes.Disabled)
            Me.CheckBoxInitialMenuOptionCallback.Checked = _
                (Me._initialMenuMenuItems.Items.Item(3).ActionType <> TeamQActionTypes.Disabled)
            Me.CheckBoxInitialMenuOptionExit.Checked = _
                (Me._initialMenuMenuItems.Items.Item(10).ActionType <> TeamQActionTypes.Disabled)
        End If

    End Sub

    ''' <summary>
    ''' Creates the initial menu rows for a queue. The new action list is named from the queue ID,
    ''' so "Q1" gives "Q1 InitialMenu", and the linking row starts as Disabled so the menu stays off
    ''' until enabled.
    ''' </summary>
    Private Sub prvCreateInitialMenuActionList(ByVal queueID As String, ByVal queueActionListGuid As Guid)

        '
        'Create and Initialize the Initial Menu Queue Actions
        '

        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name)

        ' The new action list gets its own GUID; the queue's action list gets a QueueInitialMenu
        ' row whose ActionGuid points to it, which is the link prvSetInitialMenuActionListFilter
        ' follows.
        Dim initialMenuActionListGuid As Guid = Guid.NewGuid()
        '
        'Add the queue Initial Menu action list
        '
        With Me.m_ActionListsDataTable.Rows
            .Add(initialMenuActionListGuid, queueID & " InitialMenu", "Auto-generated")
        End With
        '
        'Add the queue Initial Menu action 
        '
        With Me.m_ActionListItemsDataTable.Rows
            ' Values follow the table's column order: row GUID, the queue's action list, the list
            ' item and action type, then the new list as target.
            .Add(Guid.NewGuid(), queueActionListGuid, TeamQListItems.QueueInitialMenu, _
                 TeamQActionTypes.Disabled, initialMenuActionListGuid, Nothing)
        End With

    End Sub

    Private Sub prvInitializeInitialMenuQueueActionItem()
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name)
        '
        'cleanup any existing classes
        '
        Me._initialMenuQueueActionItem = New BoundActionListItem(Me)
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name & " Exit")
    End Sub

    Private Sub prvInitializeInitialMenuActionList()
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name)
        '
        'cleanup any existing classes
        '
        Me._initialMenuActionList = New BoundActionList(Me)
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name & " Exit")
    End Sub

    Private Sub prvInitializeInitialMenuActionListItems()
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name)
        '
        'cleanup any existing classes
        '
        Me._initialMenuActionListItems = New BoundActionListItems(Me)

        '
        ' Initialize the Initial Menu supportive (Input, SpeakPosition, etc) Action Items
        '
        Me._initialMenuInputActionItem = New BoundActionListItem(Me)
        ' These are recreated together with the list items they are looked up from.
        Me._initialMenuSpeakPositionActionItem = New BoundActionListItem(Me)
        Me._initialMenuSpeakWaitTimeActionItem = New BoundActionListItem(Me)

        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name & " Exit")
    End Sub

    Private Sub prvInitializeInitialMenuInputItem()
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name)
        '
        'cleanup any existing classes
        '
        Me._initialMenuInputItem = New BoundInputItem(Me)
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name & " Exit")
    End Sub

    Private Sub prvInitializeInitialMenuPromptSpeechItem()
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name)
        '
        'cleanup any existing classes
        '
        Me._initialMenuPromptSpeechItem = New BoundSpeechItem(Me)
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name & " Exit")
    End Sub

    Private Sub prvInitializeInitialMenuTimeoutActionList()
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name)
        '
        'cleanup any existing classes
        '
        Me._initialMenuInputItemTimeoutActionList = New BoundActionList(Me)
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name & " Exit")
    End Sub

    Private Sub prvInitializeInitialMenuTimeoutActionListItems()
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name)
        '
        'cleanup any existing classes
        '
        Me._initialMenuInputItemTimeoutActionListItems = New BoundActionListItems(Me)
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name & " Exit")
    End Sub

    Private Sub prvInitializeInitialMenuTimeoutActionItem()
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name)
        '
        'cleanup any existing classes
        '
        Me._initialMenuInputItemTimeoutActionItem = New BoundActionListItem(Me)
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name & " Exit")
    End Sub

    Private Sub prvInitializeInitialMenuMenuItems()
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name)
        '
        'cleanup any existing classes
        '
        Me._initialMenuMenuItems = New BoundMenuItems(Me)
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name & " Exit")
    End Sub

    ''' <summary>
    ''' The initial menu is found through a chain of filters, each reading the GUID the previous one
    ''' set: queue action item, action list, action list items, then the Input, SpeakPosition and
    ''' SpeakWaitTime items, input item, and from it the prompt, timeout list, timeout items,
    ''' timeout item and menu items. They must run in that order, and a Guid.Empty at any step
    ''' carries down so every later item also ends empty.
    ''' </summary>
    Private Sub prvSetInitialMenuQueueActionItemFilter()
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name)
        '
        'If there's no Queues exist (e.g. "New Queue" mode) then reset the Action List GUID
        '
        If (Me.m_QueuesBindingSource.Count = 0) Then
            '
            'The queue action doesn't exist
            '
            Me._initialMenuQueueActionItem.GUID = Guid.Empty
            GoTo SetInitialMenuQueueActionEnd

        Else
            '
            'Get the queue action
            '
            Dim rowArray() As DataRow = Me.m_ActionListItemsDataTable.Select( _
                "ListItem = " & CType(TeamQListItems.QueueInitialMenu, Int32).ToString & _
                " AND ActionListGuid = '" & DirectCast(Me.m_QueuesBindingSource.Current, DataRowView)("QueueActionList").ToString & "'")
            '
            'Check if the filtered GUID is the same as the corresponding Item already
            '
            If ((rowArray.Count) > 0) Then
                ' For a current queue whose QueueActionList is G, the select reads "ListItem =
                ' <QueueInitialMenu as Int32> AND ActionListGuid = 'G'". If several rows match,
                ' only the first is used. The GUID column must hold a Guid, since DirectCast fails
                ' on DBNull.
                Me._initialMenuQueueActionItem.GUID = DirectCast(rowArray(0)("GUID"), Guid)
            Else
                Me._initialMenuQueueActionItem.GUID = Guid.Empty
            End If
        End If

SetInitialMenuQueueActionEnd:
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name & " " & Me._initialMenuQueueActionItem.GUID.ToString)
        Exit Sub
    End Sub

    ''' <summary>
    ''' All three lookups read _initialMenuActionListItems, so
    ''' prvSetInitialMenuActionListItemsFilter must run first; among themselves their order does not
    ''' matter.
    ''' </summary>
    Private Sub prvSetInitialMenuActionItemFilters()
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name)
        '
        'Set filter for the GUIDs of Input, SpeakPosition and SpeakWiatTime Action Items
        '
        prvSetInitialMenuInputActionItemFilter()
        prvSetInitialMenuSpeakPositionActionItemFilter()
        prvSetInitialMenuSpeakWaitTimeActionItemFilter()

    End Sub

    ''' <summary>
    ''' The action list is the one the queue action points at through ActionGuid.
    ''' </summary>
    Private Sub prvSetInitialMenuActionListFilter()
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name)
        '
        'If there's no Queue action GUID (e.g. "New Queue" mode) then reset the Action List GUID
        '
        If (Me._initialMenuQueueActionItem Is Nothing) OrElse (Me._initialMenuQueueActionItem.ActionGuid = Guid.Empty) Then
            '
            'Reset the Action List
            '
            Me._initialMenuActionList.GUID = Guid.Empty
        Else
            '
            'Set the Action List GUID
            '
            Me._initialMenuActionList.GUID = Me._initialMenuQueueActionItem.ActionGuid
        End If
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name & " " & Me._initialMenuActionList.GUID.ToString)

    End Sub

    Private Sub prvSetInitialMenuActionListItemsFilter()
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name)
        '
        'If there's no action list GUID (e.g. "New Queue" mode) then reset the Action List Items Action List GUID
        '
        If (Me._initialMenuActionList Is Nothing) OrElse (Me._initialMenuActionList.GUID = Guid.Empty) Then
            '
            'Reset the filter for the list items
            '
            Me._initialMenuActionListItems.ActionListGuid = Guid.Empty
        Else
            '
            'Set the filter for the list items
            '
            Me._initialMenuActionListItems.ActionListGuid = Me._initialMenuActionList.GUID
        End If
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name & " " & Me._initialMenuActionListItems.ActionListGuid.ToString)
    End Sub

    Private Sub prvSetInitialMenuInputActionItemFilter()
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name)
        '
        'Set the Input action item GUID
        '
        If (Me._initialMenuActionListItems Is Nothing) _
            OrElse (Me._initialMenuActionListItems.ActionListGuid = Guid.Empty) Then
            '
            'No Input action item available
            '
            Me._initialMenuInputActionItem.GUID = Guid.Empty
        Else
            '
            'Set the Input action GUID
            '
            Me._initialMenuInputActionItem.GUID = Me._initialMenuActionListItems.GetListItemGuid(TeamQListItems.QueueInitialMenuInput)

        End If
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name & " " & Me._initialMenuInputActionItem.GUID.ToString)
    End Sub

    Private Sub prvSetInitialMenuSpeakPositionActionItemFilter()
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name)
        '
        'Set the SpeakPosition action item GUID
        '
        If (Me._initialMenuActionListItems Is Nothing) _
            OrElse (Me._initialMenuActionListItems.ActionListGuid = Guid.Empty) Then
            '
            'No SpeakPosition action is points the List exist
            '
            Me._initialMenuSpeakPositionActionItem.GUID = Guid.Empty
            GoTo SetInitialMenuSpeakPositionActionItemFilterEnd
        Else
            '
            'Set the SpeakPosition action GUID
            '
            Me._initialMenuSpeakPositionActionItem.GUID = _
                Me._initialMenuActionListItems.GetListItemGuid(TeamQListItems.QueueInitialMenuSpeakPosition)
        End If

SetInitialMenuSpeakPositionActionItemFilterEnd:
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name & " " & Me._initialMenuSpeakPositionActionItem.GUID.ToString)
    End Sub

    Private Sub prvSetInitialMenuSpeakWaitTimeActionItemFilter()
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name)
        '
        'Set the SpeakWaitTime action item GUID
        '
        If (Me._initialMenuActionListItems Is Nothing) _
            OrElse (Me._initialMenuActionListItems.ActionListGuid = Guid.Empty) Then
            '
            'No SpeakWaitTime action is points the List exist
            '
            Me._initialMenuSpeakWaitTimeActionItem.GUID = Guid.Empty
            GoTo SetInitialMenuSpeakPositionActionItemFilterEnd
        Else
            '
            'Set the SpeakWaitTime action GUID
            '
            Me._initialMenuSpeakWaitTimeActionItem.GUID = _
                Me._initialMenuActionListItems.GetListItemGuid(TeamQListItems.QueueInitialMenuSpeakWaitTime)
        End If

' Labels are local to their procedure, so reusing the name from
' prvSetInitialMenuSpeakPositionActionItemFilter causes no clash.
SetInitialMenuSpeakPositionActionItemFilterEnd:
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name & " " & Me._initialMenuSpeakWaitTimeActionItem.GUID.ToString)
    End Sub

    ''' <summary>
    ''' The input item is the record the Input action item points at through ActionGuid.
    ''' </summary>
    Private Sub prvSetInitialMenuInputItemFilter()
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name)
        '
        'Set the Input item GUID
        '
        If (Me._initialMenuInputActionItem Is Nothing) OrElse (Me._initialMenuInputActionItem.ActionGuid = Guid.Empty) Then
            '
            'Input item doesn't exist
            '
            Me._initialMenuInputItem.GUID = Guid.Empty
        Else
            '
            'Input action exist, set the Input action GUID
            '
            Me._initialMenuInputItem.GUID = Me._initialMenuInputActionItem.ActionGuid
        End If
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name & " " & Me._initialMenuInputItem.GUID.ToString)
    End Sub

    ''' <summary>
    ''' The prompt speech item comes from the input item's Prompt GUID; Guid.Empty here disables
    ''' QueueOnTimeout and Options in prvAdjustInitialMenuControls.
    ''' </summary>
    Private Sub prvSetInitialMenuPromptSpeechItemFilter()
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name)
        '
        'Set the Input item Prompt item GUID
        '
        If (Me._initialMenuInputItem Is Nothing) OrElse (Me._initialMenuInputItem.Prompt = Guid.Empty) Then
            '
            'Input item Prompt doesn't exist
            '
            Me._initialMenuPromptSpeechItem.GUID = Guid.Empty
        Else
            '
            'Input item Prompt exist, set the Input Prompt item GUID
            '
            Me._initialMenuPromptSpeechItem.GUID = Me._initialMenuInputItem.Prompt
        End If
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name & " " & Me._initialMenuPromptSpeechItem.GUID.ToString)
    End Sub

    ''' <summary>
    ''' The timeout action list comes from the input item's TimeoutActions GUID.
    ''' </summary>
    Private Sub prvSetInitialMenuTimeoutActionListFilter()
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name)
        '
        'Set the Input item Timeout Action List GUID
        '
        If (Me._initialMenuInputItem Is Nothing) OrElse (Me._initialMenuInputItem.TimeoutActions = Guid.Empty) Then
            '
            'Input item Timeout Action List ID doesn't exist
            '
            Me._initialMenuInputItemTimeoutActionList.GUID = Guid.Empty
        Else
            '
            'Input item Timeout Action List ID exists, set the the action list GUID
            '
            Me._initialMenuInputItemTimeoutActionList.GUID = Me._initialMenuInputItem.TimeoutActions
        End If
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name & " " & Me._initialMenuInputItemTimeoutActionList.GUID.ToString)
    End Sub

    Private Sub prvSetInitialMenuTimeoutActionListItemsFilter()
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name)
        '
        'Set the Input item Timeout Action Items List GUID
        '
        If (Me._initialMenuInputItemTimeoutActionList Is Nothing) OrElse (Me._initialMenuInputItemTimeoutActionList.GUID = Guid.Empty) Then
            '
            'Input item Timout Action Items List doesn't exist
            '
            Me._initialMenuInputItemTimeoutActionListItems.ActionListGuid = Guid.Empty
        Else
            '
            'Input item Timeout Action List ID exists, set the the action list items GUID
            '
            Me._initialMenuInputItemTimeoutActionListItems.ActionListGuid = Me._initialMenuInputItemTimeoutActionList.GUID
        End If
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name & " " & Me._initialMenuInputItemTimeoutActionListItems.ActionListGuid.ToString)
    End Sub

    ''' <summary>
    ''' Only the first timeout action is tracked; the Count check keeps Items(0) from running on an
    ''' empty list.
    ''' </summary>
    Private Sub prvSetInitialMenuTimeoutActionItemFilter()
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name)
        '
        'Set the Input item Timeout Action Items List first Item GUID
        '
        If (Me._initialMenuInputItemTimeoutActionListItems Is Nothing) _
            OrElse (Me._initialMenuInputItemTimeoutActionListItems.ActionListGuid = Guid.Empty) _
            OrElse (Me._initialMenuInputItemTimeoutActionListItems.Items.Count = 0) Then
            '
            'Input item Timout Action Items List first Item doesn't exist
            '
            Me._initialMenuInputItemTimeoutActionItem.GUID = Guid.Empty
            GoTo prvSetInitialMenuTimeoutActionItemFilterEnd
        Else
            '
            'Input item Timeout Action List ID exists, set the the action list items GUID
            '
            Me._initialMenuInputItemTimeoutActionItem.GUID = Me._initialMenuInputItemTimeoutActionListItems.Items(0).GUID
        End If

prvSetInitialMenuTimeoutActionItemFilterEnd:
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name & " " & Me._initialMenuInputItemTimeoutActionItem.GUID.ToString)
    End Sub

    ''' <summary>
    ''' Menu items are keyed by the input item's own GUID, not by an action GUID. Unlike the other
    ''' filters this does not test _initialMenuInputItem for Nothing, so
    ''' prvInitializeInitialMenuInputItem must have run first.
    ''' </summary>
    Private Sub prvSetInitialMenuMenuItemsFilter()
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name)
        '
        'Set the Input item GUID
        '
        If (Me._initialMenuInputItem.GUID = Guid.Empty) Then
            '
            'Input item GUID doesn't exist
            '
            Me._initialMenuMenuItems.InputGuid = Guid.Empty
        Else
            '
            'Input GUID exists, set the input item GUID
            '
            Me._initialMenuMenuItems.InputGuid = Me._initialMenuInputItem.GUID
        End If
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name & " " & Me._initialMenuMenuItems.InputGuid.ToString)
    End Sub

    ''' <summary>
    ''' A Nothing result from the picker leaves the prompt as it was. After a change the holding
    ''' menu controls are adjusted again so they reflect the new prompt.
    ''' </summary>
    Private Sub ButtonSelectHoldingMenuPrompt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles ButtonSelectHoldingMenuPrompt.Click
        '
        'User wants to change the Speech Item assigned to the Prompt field.
        '  Display the Phrase Picker, and update the Prompt to match what they selected.
        '
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name)

        Dim PhraseUserPicked As TeamQPhraseItem = prvSelectPhrase(Me.TextBoxHoldingMenuPrompt.Text)

        If (PhraseUserPicked IsNot Nothing) Then
            prvHandleInputItemPromptChange(PhraseUserPicked.PhraseName, Me._holdingMenuPromptSpeechItem, _
                                           Me._holdingMenuInputItem, False)
            Me.TextBoxHoldingMenuPrompt.Focus()
            prvAdjustHoldingMenuControls()
        End If
    End Sub

    ''' <summary>
    ''' Only traces. Data is written by the MouseUp and KeyUp handlers, so setting Checked in code
    ''' changes the display without touching the data.
    ''' </summary>
    Private Sub CheckBoxHoldingMenuEnabled_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxHoldingMenuEnabled.CheckedChanged
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name & " Checked=" & Me.CheckBoxHoldingMenuEnabled.Checked.ToString)
    End Sub

    Private Sub CheckBoxHoldingMenuEnabled_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CheckBoxHoldingMenuEnabled.KeyUp
        '
        'Process Checked/Unchecked keyboard events. 
        '
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name)

        ' Keyboard toggles go through the shared helper, which is given the separate label and the
        ' MouseUp handler to run.
        prvCheckBoxWithSeparateLabel_KeyUp(sender, e, Me.LabelHoldingMenuEnabled, AddressOf Me.CheckBoxHoldingMenuEnabled_MouseUp)

    End Sub

    Private Sub CheckBoxHoldingMenuEnabled_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBoxHoldingMenuEnabled.LostFocus
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name)
        prvCheckBoxWithSeparateLabel_LostFocus(sender, e, Me.LabelHoldingMenuEnabled)
    End Sub

    Private Sub CheckBoxHoldingMenuEnabled_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles CheckBoxHoldingMenuEnabled.MouseUp
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name)

        '
        ' When Enable menu is changed we need to enable/disable the numbers, message, callback menu items.
        '
        If (prvHandleEnableMenuInputStateChange(Me.CheckBoxHoldingMenuEnabled, TeamQInputTypes.Normal, Me._holdingMenuActionListItems, _
                                                Me._holdingMenuQueueActionItem, Me._holdingMenuInputActionItem, _
                                                Me._holdingMenuInputItem, Me._holdingMenuMenuItems, _
                                                Me._holdingMenuInputItemTimeoutActionList, _
                                                Me._holdingMenuInputItemTimeoutActionListItems, _
                                                Me._holdingMenuInputItemTimeoutActionItem, _
                                                Me._holdingMenuPromptSpeechItem, DEFAULT_TIMEOUTMENU_PROMPT, _
                                                CType(TeamQListItems.QueueHoldingMenu, Int32))) Then
            '
            'Input Menu was enabled by use, update the Menu options
            '
            prvSetHoldingMenuMenuItemsFilter()

            '
            'Enable the Queue menu option
            '
            Me.CheckBoxHoldingMenuOptionQueue.Checked = True
            ' Checked is set first because the handler reads it, and the handler is called
            ' directly because setting Checked in code does not raise MouseUp. The MouseEventArgs
            ' is passed as Nothing, so these handlers must not read it. They run after
            ' prvSetHoldingMenuMenuItemsFilter so they act on the menu items of the input that was
            ' just enabled.
            CheckBoxHoldingMenuOptionQueue_MouseUp(Me.CheckBoxHoldingMenuOptionQueue, Nothing)
            '
            'Enable the Queue On Timeout menu option
            '
            Me.CheckBoxHoldingMenuQueueOnTimeout.Checked = True
            CheckBoxHoldingMenuQueueOnTimeout_MouseUp(Me.CheckBoxHoldingMenuQueueOnTimeout, Nothing)
            '
            'Enable the Exit menu option
            '
            Me.CheckBoxHoldingMenuOptionExit.Checked = True
            CheckBoxHoldingMenuOptionExit_MouseUp(Me.CheckBoxHoldingMenuOptionExit, Nothing)
        End If
        ' These run whether or not the enable change went through, so the prompt count and the
        ' panels always follow the box's final state.
        prvAdjustHoldingMenuPromptCount(Me.CheckBoxHoldingMenuEnabled.Checked)
        prvAdjustHoldingMenuControls()
    End Sub

    Private Sub CheckBoxHoldingMenuPlayASA_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxHoldingMenuPlayASA.CheckedChanged
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name & " Checked=" & Me.CheckBoxHoldingMenuPlayASA.Checked.ToString)
    End Sub

    Private Sub CheckBoxHoldingMenuPlayASA_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CheckBoxHoldingMenuPlayASA.KeyUp
        '
        'Process Checked/Unchecked keyboard events. 
        '
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name)

        prvCheckBoxWithSeparateLabel_KeyUp(sender, e, Me.LabelHoldingMenuPlayASA, AddressOf Me.CheckBoxHoldingMenuPlayASA_MouseUp)

    End Sub

    Private Sub CheckBoxHoldingMenuPlayASA_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBoxHoldingMenuPlayASA.LostFocus
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name)
        prvCheckBoxWithSeparateLabel_LostFocus(sender, e, Me.LabelHoldingMenuPlayASA)
    End Sub

    ''' <summary>
    ''' Checking adds a new SpeakWaitTime item with a new GUID; unchecking deletes the current one
    ''' only if it was found. Both filters are then re-run, list items first, so the tracked item
    ''' follows the added or deleted row.
    ''' </summary>
    Private Sub CheckBoxHoldingMenuPlayASA_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles CheckBoxHoldingMenuPlayASA.MouseUp
        '
        ' Update the Play Average Speak Wait Time (speak item) in the queue actionlistitems
        '
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name)

        If (Me.CheckBoxHoldingMenuPlayASA.Checked) Then
            Me._holdingMenuActionListItems.AddListItem(Guid.NewGuid, TeamQListItems.QueueHoldingSpeakWaitTime, _
                                                   TeamQActionTypes.Speak, Guid.Empty, Nothing)
        Else
            If Me._holdingMenuSpeakWaitTimeActionItem.GUID <> Guid.Empty Then
                Me._holdingMenuSpeakWaitTimeActionItem.Delete()
                Me._holdingMenuSpeakWaitTimeActionItem.EndEdit()
            End If
        End If
        prvSetHoldingMenuActionListItemsFilter()
        prvSetHoldingMenuSpeakWaitTimeActionItemFilter()
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name & " Exit")
    End Sub

    Private Sub CheckBoxHoldingMenuPlayPosition_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxHoldingMenuPlayPosition.CheckedChanged
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name & " Checked=" & Me.CheckBoxHoldingMenuPlayPosition.Checked.ToString)
    End Sub

    Private Sub CheckBoxHoldingMenuPlayPosition_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CheckBoxHoldingMenuPlayPosition.KeyUp
        '
        'Process Checked/Unchecked keyboard events. 
        '
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name)

        prvCheckBoxWithSeparateLabel_KeyUp(sender, e, Me.LabelHoldingMenuPlayPosition, AddressOf Me.CheckBoxHoldingMenuPlayPosition_MouseUp)

    End Sub

    Private Sub CheckBoxHoldingMenuPlayPosition_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBoxHoldingMenuPlayPosition.LostFocus
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name)
        prvCheckBoxWithSeparateLabel_LostFocus(sender, e, Me.LabelHoldingMenuPlayPosition)
    End Sub

    ''' <summary>
    ''' Same pattern as Play ASA, using the SpeakPosition list item and the Position action type.
    ''' </summary>
    Private Sub CheckBoxHoldingMenuPlayPosition_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles CheckBoxHoldingMenuPlayPosition.MouseUp
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name)

        If (Me.CheckBoxHoldingMenuPlayPosition.Checked) Then
            Me._holdingMenuActionListItems.AddListItem(Guid.NewGuid, TeamQListItems.QueueHoldingSpeakPosition, _
                                                       TeamQActionTypes.Position, Guid.Empty, Nothing)
        Else
            If Me._holdingMenuSpeakPositionActionItem.GUID <> Guid.Empty Then
                Me._holdingMenuSpeakPositionActionItem.Delete()
                Me._holdingMenuSpeakPositionActionItem.EndEdit()
            End If
        End If
        prvSetHoldingMenuActionListItemsFilter()
        prvSetHoldingMenuSpeakPositionActionItemFilter()
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name & " Exit")
    End Sub

    Private Sub CheckBoxHoldingMenuOptionCallback_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxHoldingMenuOptionCallback.CheckedChanged
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name & " Checked=" & Me.CheckBoxHoldingMenuOptionCallback.Checked.ToString)
    End Sub

    Private Sub CheckBoxHoldingMenuOptionCallback_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CheckBoxHoldingMenuOptionCallback.KeyUp
        '
        'Process Checked/Unchecked keyboard events. 
        '
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name)

        ' Space is the key that toggles a CheckBox; other keys leave Checked as it was and write
        ' nothing.
        If (e.KeyCode = System.Windows.Forms.Keys.Space) Then

            prvEnableQueueMenuOption(Me._holdingMenuMenuItems, TeamQListItems.QueueHoldingOptionCallback, _
                                     TeamQActionTypes.Callback, Me.CheckBoxHoldingMenuOptionCallback.Checked)

        End If

    End Sub

    ''' <summary>
    ''' This does not check the callback number input; CheckBoxHoldingMenuOptionCallback_Validating
    ''' reverts the option when that input is not active.
    ''' </summary>
    Private Sub CheckBoxHoldingMenuOptionCallback_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles CheckBoxHoldingMenuOptionCallback.MouseUp
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name)

        prvEnableQueueMenuOption(Me._holdingMenuMenuItems, TeamQListItems.QueueHoldingOptionCallback, _
                                 TeamQActionTypes.Callback, Me.CheckBoxHoldingMenuOptionCallback.Checked)

    End Sub

    Private Sub CheckBoxHoldingMenuOptionCallback_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles CheckBoxHoldingMenuOptionCallback.Validating
        '
        'Check if Callback Action exists if he-she is trying to activate the option
        '
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name)

        ' The holding menu Callback option needs the callback number input, whose queue action
        ' must not be Disabled. The check runs only when focus leaves the box, so MouseUp or KeyUp
        ' may already have enabled the option, and this undoes it.
        If (Me.CheckBoxHoldingMenuOptionCallback.Checked = True) AndAlso _
            (Me._callbackNumberQueueActionItem.ActionType = TeamQActionTypes.Disabled) Then
            '
            'Callback menu option cannot be used as the callback number input is not activated - Block and display a message
            '
            prvEnableQueueMenuOption(Me._holdingMenuMenuItems, TeamQListItems.QueueHoldingOptionCallback, _
                                 TeamQActionTypes.Callback, False)
            System.Windows.Forms.MessageBox.Show("Callback number input must be activated " & _
                        "in order to enable the '" & Me.CheckBoxHoldingMenuOptionCallback.Text & "' menu option.", Me.Text, _
                        System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Warning)
            With Me.CheckBoxHoldingMenuOptionCallback
                .Checked = False
                .BackColor = System.Drawing.Color.LightPink
                .Focus()
            End With

            ' Cancel keeps focus on the box. The menu option is disabled above before the box is
            ' unchecked, because CheckedChanged only traces and unchecking in code writes nothing.
            ' The pink background is reset to Transparent the next time validation passes.
            e.Cancel = True
        Else
            '
            'Callback number input is activated, callback menu option validated
            '
            Me.CheckBoxHoldingMenuOptionCallback.BackColor = System.Drawing.Color.Transparent
        End If
    End Sub

    Private Sub CheckBoxHoldingMenuOptionExit_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxHoldingMenuOptionExit.CheckedChanged
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name & " Checked=" & Me.CheckBoxHoldingMenuOptionExit.Checked.ToString)
    End Sub

    Private Sub CheckBoxHoldingMenuOptionExit_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CheckBoxHoldingMenuOptionExit.KeyUp
        '
        'Process Checked/Unchecked keyboard events. 
        '
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name)

        If (e.KeyCode = System.Windows.Forms.Keys.Space) Then

            prvEnableQueueMenuOption(Me._holdingMenuMenuItems, TeamQListItems.QueueHoldingOptionExit, _
                                     TeamQActionTypes.Exit, Me.CheckBoxHoldingMenuOptionExit.Checked)

        End If

    End Sub

    Private Sub CheckBoxHoldingMenuOptionExit_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles CheckBoxHoldingMenuOptionExit.MouseUp
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name)

        prvEnableQueueMenuOption(Me._holdingMenuMenuItems, TeamQListItems.QueueHoldingOptionExit, _
                                 TeamQActionTypes.Exit, Me.CheckBoxHoldingMenuOptionExit.Checked)

    End Sub

    Private Sub CheckBoxHoldingMenuOptionMessage_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxHoldingMenuOptionMessage.CheckedChanged
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name & " Checked=" & Me.CheckBoxHoldingMenuOptionMessage.Checked.ToString)
    End Sub

#End Region

End Class
