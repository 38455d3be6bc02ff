' Builds and handles the queue form's speech-phrase fields and its initial-menu controls, turning
' checkbox and text-box actions into edits on the bound initial-menu items kept in the
' _initialMenu* fields. Each phrase text box carries a settings key in its Tag and a two-way
' binding to the speech settings source, and all of them share one phrase-name autocomplete list.
' The checkbox handlers do their work in MouseUp, while KeyUp and LostFocus hand off to the shared
' separate-label helpers, and CheckedChanged only traces, so code that sets Checked must call the
' matching MouseUp itself. Menu options live in fixed slots of _initialMenuMenuItems: queue 1,
' message 2, callback 3, exit 10. Queue-on-timeout depends on slot 1 and creates its timeout
' action list and item when they do not exist yet.
Option Explicit On
Option Strict On

Imports BELNETIA.TeamQClient

Imports TeamQCommonMethods
Imports TeamQDesktop.Extensions
Partial Public Class ManageQueuesForm
    Inherits Form

#Region " Initial Menu / Speech Settings Form Control Methods "
    ''' <summary>
    ''' Refreshes the phrase-name autocomplete list before the panel check, so the list is rebuilt
    ''' even when the phrases panel is absent. It then adds tooltips to the 13 phrase labels and
    ''' sets up the 13 matching text boxes. Because it adds Text bindings, it must run only once per
    ''' form: a second DataBindings.Add on the same Text property throws an ArgumentException.
    ''' </summary>
    Private Sub prvInitializePhrasesControls()
        TeamQTrace.TraceVerbose(Reflection.MethodBase.GetCurrentMethod.Name)
        prvUpdatePhraseNamesAutoCompleteSource()
        ' When the phrases panel does not exist, no tooltips, Tags or bindings are set, and
        ' prvSelectSpeechSettingPhrase would then read a Nothing Tag.
        If TableLayoutPanelPhrases Is Nothing Then Return
        With m_FormToolTips
            .SetToolTip(LabelPhraseCallbackConfirmed, "Phrase played after caller has submitted a callback request.")
            .SetToolTip(LabelPhraseChoiceTimeout, "Phrase played when caller does not respond to a menu selection prompt.")
            .SetToolTip(LabelPhraseConfirmInput, "Prompt phrase asking caller to confirm whether input is correct.")
            .SetToolTip(LabelPhraseEntryTimeout, "Phrase played when caller does not respond to a prompt for input.")
            .SetToolTip(LabelPhraseHoldForAgent, "Phrase played immediately prior to placing caller into queue.")
            .SetToolTip(LabelPhraseInvalidChoice, "Phrase played when a caller menu selection choice is invalid.")
            .SetToolTip(LabelPhraseInvalidEntry, "Phrase informing caller an entry is invalid.")
            .SetToolTip(LabelPhraseNoAgents, "Phrase played when no agents are signed into the target queue.")
            .SetToolTip(LabelPhraseQueuePositionIntro, "Phrase played prior to speaking the caller’s position in queue.")
            .SetToolTip(LabelPhraseTransferIntro, "Phrase played prior to initiating a call transfer.")
            .SetToolTip(LabelPhraseWaitTimeIntro, "Phrase played prior to speaking the caller’s estimated wait time.")
            .SetToolTip(LabelPhraseYouEntered, "Phrase played prior to repeating a caller entry for confirmation.")
            .SetToolTip(LabelPhraseYouSelected, "Phrase played prior to repeating a caller menu selection for confirmation.")
        End With
        ' Each Tag is the key later passed to prvUpdateSpeechSettingsPhrase, and the bound member
        ' is always that Tag followed by "PhraseName". For example, Tag "CallbackConfirmed" binds
        ' to CallbackConfirmedPhraseName. Keep the two in step when adding a phrase, even where
        ' the Tag differs from the control name, as with ConfirmInput and "ConfirmPrompt".
        With TextBoxPhraseCallbackConfirmed
            .Tag = "CallbackConfirmed"
            .DataBindings.Add("Text", m_SpeechSettingsBindingSource, "CallbackConfirmedPhraseName")
            .AutoCompleteMode = AutoCompleteMode.Suggest
            .AutoCompleteSource = AutoCompleteSource.CustomSource
            ' Every phrase box is given the same m_phraseNamesAutoCompleteSource field, so
            ' suggestions come from one shared list of phrase names.
            .AutoCompleteCustomSource = m_phraseNamesAutoCompleteSource
        End With
        With TextBoxPhraseConfirmInput
            .Tag = "ConfirmPrompt"
            .DataBindings.Add("Text", m_SpeechSettingsBindingSource, "ConfirmPromptPhraseName")
            .AutoCompleteMode = AutoCompleteMode.Suggest
            .AutoCompleteSource = AutoCompleteSource.CustomSource
            .AutoCompleteCustomSource = m_phraseNamesAutoCompleteSource
        End With
        With TextBoxPhraseWaitTimeIntro
            .Tag = "EstimatedWaitTime"
            .DataBindings.Add("Text", m_SpeechSettingsBindingSource, "EstimatedWaitTimePhraseName")
            .AutoCompleteMode = AutoCompleteMode.Suggest
            .AutoCompleteSource = AutoCompleteSource.CustomSource
            .AutoCompleteCustomSource = m_phraseNamesAutoCompleteSource
        End With
        With TextBoxPhraseHoldForAgent
            .Tag = "HoldForAgent"
            .DataBindings.Add("Text", m_SpeechSettingsBindingSource, "HoldForAgentPhraseName")
            .AutoCompleteMode = AutoCompleteMode.Suggest
            .AutoCompleteSource = AutoCompleteSource.CustomSource
            .AutoCompleteCustomSource = m_phraseNamesAutoCompleteSource
        End With
        With TextBoxPhraseEntryTimeout
            .Tag = "EntryTimeout"
            .DataBindings.Add("Text", m_SpeechSettingsBindingSource, "EntryTimeoutPhraseName")
            .AutoCompleteMode = AutoCompleteMode.Suggest
            .AutoCompleteSource = AutoCompleteSource.CustomSource
            .AutoCompleteCustomSource = m_phraseNamesAutoCompleteSource
        End With
        With TextBoxPhraseInvalidEntry
            .Tag = "InvalidEntry"
            .DataBindings.Add("Text", m_SpeechSettingsBindingSource, "InvalidEntryPhraseName")
            .AutoCompleteMode = AutoCompleteMode.Suggest
            .AutoCompleteSource = AutoCompleteSource.CustomSource
            .AutoCompleteCustomSource = m_phraseNamesAutoCompleteSource
        End With
        With TextBoxPhraseQueuePositionIntro
            .Tag = "PositionInQueue"
            .DataBindings.Add("Text", m_SpeechSettingsBindingSource, "PositionInQueuePhraseName")
            .AutoCompleteMode = AutoCompleteMode.Suggest
            .AutoCompleteSource = AutoCompleteSource.CustomSource
            .AutoCompleteCustomSource = m_phraseNamesAutoCompleteSource
        End With
        With TextBoxPhraseNoAgents
            .Tag = "NoAgents"
            .DataBindings.Add("Text", m_SpeechSettingsBindingSource, "NoAgentsPhraseName")
            .AutoCompleteMode = AutoCompleteMode.Suggest
            .AutoCompleteSource = AutoCompleteSource.CustomSource
            .AutoCompleteCustomSource = m_phraseNamesAutoCompleteSource
        End With
        With TextBoxPhraseTransferIntro
            .Tag = "TransferIntro"
            .DataBindings.Add("Text", m_SpeechSettingsBindingSource, "TransferIntroPhraseName")
            .AutoCompleteMode = AutoCompleteMode.Suggest
            .AutoCompleteSource = AutoCompleteSource.CustomSource
            .AutoCompleteCustomSource = m_phraseNamesAutoCompleteSource
        End With
        With TextBoxPhraseYouEntered
            .Tag = "YouEntered"
            .DataBindings.Add("Text", m_SpeechSettingsBindingSource, "YouEnteredPhraseName")
            .AutoCompleteMode = AutoCompleteMode.Suggest
            .AutoCompleteSource = AutoCompleteSource.CustomSource
            .AutoCompleteCustomSource = m_phraseNamesAutoCompleteSource
        End With
        With TextBoxPhraseYouSelected
            .Tag = "YouSelected"
            .DataBindings.Add("Text", m_SpeechSettingsBindingSource, "YouSelectedPhraseName")
            .AutoCompleteMode = AutoCompleteMode.Suggest
            .AutoCompleteSource = AutoCompleteSource.CustomSource
            .AutoCompleteCustomSource = m_phraseNamesAutoCompleteSource
        End With
        With TextBoxPhraseChoiceTimeout
            .Tag = "ChoiceTimeout"
            .DataBindings.Add("Text", m_SpeechSettingsBindingSource, "ChoiceTimeoutPhraseName")
            .AutoCompleteMode = AutoCompleteMode.Suggest
            .AutoCompleteSource = AutoCompleteSource.CustomSource
            .AutoCompleteCustomSource = m_phraseNamesAutoCompleteSource
        End With
        With TextBoxPhraseInvalidChoice
            .Tag = "InvalidChoice"
            .DataBindings.Add("Text", m_SpeechSettingsBindingSource, "InvalidChoicePhraseName")
            .AutoCompleteMode = AutoCompleteMode.Suggest
            .AutoCompleteSource = AutoCompleteSource.CustomSource
            .AutoCompleteCustomSource = m_phraseNamesAutoCompleteSource
        End With
    End Sub
    ''' <summary>
    ''' Enables or disables only the phrases container. The child text boxes and labels follow their
    ''' parent's Enabled state in WinForms, so they need no separate handling. The method does
    ''' nothing if the panel was never created.
    ''' </summary>
    Private Sub prvEnableSpeechSettingsControls(Enable As Boolean)
        TeamQTrace.TraceVerbose(Reflection.MethodBase.GetCurrentMethod.Name & " Enable=" & Enable.ToString)
        If TableLayoutPanelPhrases Is Nothing Then Return
        TableLayoutPanelPhrases.Enabled = Enable
    End Sub
    ''' <summary>
    ''' Shared by the phrase text boxes: it opens the phrase picker seeded with the box's current
    ''' text, and a Nothing result means the user cancelled, so nothing changes. The chosen name is
    ''' stored under the key held in the box's Tag, which prvInitializePhrasesControls must have set
    ''' beforehand.
    ''' </summary>
    Private Sub prvSelectSpeechSettingPhrase(senderTextBox As TextBox)
        TeamQTrace.TraceVerbose(Reflection.MethodBase.GetCurrentMethod.Name)
        Dim selectedTeamQPhraseItem As TeamQPhraseItem = prvSelectPhrase(senderTextBox.Text)
        If selectedTeamQPhraseItem Is Nothing Then Return
        prvUpdateSpeechSettingsPhrase(selectedTeamQPhraseItem.PhraseName,
                                      CType(senderTextBox.Tag, String))
        ' Focus goes back to the edited box so the user continues from the field they changed.
        senderTextBox.Focus()
    End Sub
#End Region

#Region " Initial Menu - Prompt Control Methods "
    ''' <summary>
    ''' Uses the same pick-then-apply flow as the phrase boxes, but applies the chosen name to the
    ''' initial-menu prompt speech item and input item. It ignores the Boolean that
    ''' prvHandleInputItemPromptChange returns, unlike the prompt box's Validating handler, and it
    ''' always readjusts the initial-menu controls afterwards.
    ''' </summary>
    Private Sub ButtonSelectInitialMenuPrompt_Click(sender As Object, e As EventArgs) Handles ButtonSelectInitialMenuPrompt.Click
        TeamQTrace.TraceVerbose(Reflection.MethodBase.GetCurrentMethod.Name)
        Dim selectedTeamQPhraseItem As TeamQPhraseItem = prvSelectPhrase(TextBoxInitialMenuPrompt.Text)
        If selectedTeamQPhraseItem Is Nothing Then Return
        prvHandleInputItemPromptChange(selectedTeamQPhraseItem.PhraseName,
                                       _initialMenuPromptSpeechItem,
                                       _initialMenuInputItem,
                                       False)
        TextBoxInitialMenuPrompt.Focus()
        prvAdjustInitialMenuControls()
    End Sub
#End Region

#Region " Initial Menu - Enabled Control Methods "
    ''' <summary>
    ''' Only traces. All state changes happen in MouseUp, so setting Checked from code changes
    ''' nothing unless the MouseUp handler is also called.
    ''' </summary>
    Private Sub CheckBoxInitialMenuEnabled_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBoxInitialMenuEnabled.CheckedChanged
        TeamQTrace.TraceVerbose(Reflection.MethodBase.GetCurrentMethod.Name & " Checked=" & CheckBoxInitialMenuEnabled.Checked.ToString)
    End Sub
    ''' <summary>
    ''' Gives the shared helper the paired label and this checkbox's MouseUp handler, the same
    ''' handler a mouse click runs.
    ''' </summary>
    Private Sub CheckBoxInitialMenuEnabled_KeyUp(sender As Object, e As KeyEventArgs) Handles CheckBoxInitialMenuEnabled.KeyUp
        TeamQTrace.TraceVerbose(Reflection.MethodBase.GetCurrentMethod.Name)
        prvCheckBoxWithSeparateLabel_KeyUp(sender, e, LabelInitialMenuEnabled, AddressOf CheckBoxInitialMenuEnabled_MouseUp)
    End Sub
    Private Sub CheckBoxInitialMenuEnabled_LostFocus(sender As Object, e As EventArgs) Handles CheckBoxInitialMenuEnabled.LostFocus
        TeamQTrace.TraceVerbose(Reflection.MethodBase.GetCurrentMethod.Name)
        prvCheckBoxWithSeparateLabel_LostFocus(sender, e, LabelInitialMenuEnabled)
    End Sub
    Private Sub CheckBoxInitialMenuEnabled_MouseUp(sender As Object, e As MouseEventArgs) Handles CheckBoxInitialMenuEnabled.MouseUp
        TeamQTrace.TraceVerbose(Reflection.MethodBase.GetCurrentMethod.Name)

        ' The shared helper switches the initial menu's input state using all the bound
        ' initial-menu items and the default prompt. When it returns True, the menu filter is
        ' refreshed and three defaults are switched on. The queue option is enabled first because
        ' its MouseUp unchecks queue-on-timeout whenever slot 1 holds Null. Passing e as Nothing
        ' works only because none of these three MouseUp handlers reads e.
        If prvHandleEnableMenuInputStateChange(CheckBoxInitialMenuEnabled,
                    TeamQInputTypes.Menu,
                    _initialMenuActionListItems,
                    _initialMenuQueueActionItem,
                    _initialMenuInputActionItem,
                    _initialMenuInputItem,
                    _initialMenuMenuItems,
                    _initialMenuInputItemTimeoutActionList,
                    _initialMenuInputItemTimeoutActionListItems,
                    _initialMenuInputItemTimeoutActionItem,
                    _initialMenuPromptSpeechItem,
                    DEFAULT_INITIALMENU_PROMPT,
                    TeamQListItems.QueueInitialMenuInput) Then
            prvSetInitialMenuMenuItemsFilter()
            With CheckBoxInitialMenuOptionQueue
                .Checked = True
                CheckBoxInitialMenuOptionQueue_MouseUp(sender:=CheckBoxInitialMenuOptionQueue, e:=Nothing)
            End With
            With CheckBoxInitialMenuQueueOnTimeout
                .Checked = True
                CheckBoxInitialMenuQueueOnTimeout_MouseUp(sender:=CheckBoxInitialMenuQueueOnTimeout, e:=Nothing)
            End With
            With CheckBoxInitialMenuOptionExit
                .Checked = True
                CheckBoxInitialMenuOptionExit_MouseUp(sender:=CheckBoxInitialMenuOptionExit, e:=Nothing)
            End With
        End If
        ' Runs whatever the helper returned, so the control states are refreshed after both
        ' enabling and disabling.
        prvAdjustInitialMenuControls()
    End Sub
#End Region

#Region " Initial Menu - Play ASA Control Methods "
    Private Sub CheckBoxInitialMenuPlayASA_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBoxInitialMenuPlayASA.CheckedChanged
        TeamQTrace.TraceVerbose(Reflection.MethodBase.GetCurrentMethod.Name & " Checked=" & CheckBoxInitialMenuPlayASA.Checked.ToString)
    End Sub
    Private Sub CheckBoxInitialMenuPlayASA_KeyUp(sender As Object, e As KeyEventArgs) Handles CheckBoxInitialMenuPlayASA.KeyUp
        TeamQTrace.TraceVerbose(Reflection.MethodBase.GetCurrentMethod.Name)
        prvCheckBoxWithSeparateLabel_KeyUp(sender, e, LabelInitialMenuPlayASA, AddressOf CheckBoxInitialMenuPlayASA_MouseUp)
    End Sub
    Private Sub CheckBoxInitialMenuPlayASA_LostFocus(sender As Object, e As EventArgs) Handles CheckBoxInitialMenuPlayASA.LostFocus
        TeamQTrace.TraceVerbose(Reflection.MethodBase.GetCurrentMethod.Name)
        prvCheckBoxWithSeparateLabel_LostFocus(sender, e, LabelInitialMenuPlayASA)
    End Sub
    ''' <summary>
    ''' When checked, it adds a PlayWaitTime item to the initial-menu action list, passing 1 in the
    ''' second argument where the position action passes 0. When unchecked, it deletes the wait-time
    ''' item only if that item's GUID is not empty, that is, only if it refers to an existing row.
    ''' The two filters are rerun after either branch so the action list and the wait-time item
    ''' reflect the change.
    ''' </summary>
    Private Sub CheckBoxInitialMenuPlayASA_MouseUp(sender As Object, e As MouseEventArgs) Handles CheckBoxInitialMenuPlayASA.MouseUp
        TeamQTrace.TraceVerbose(Reflection.MethodBase.GetCurrentMethod.Name)
        If CheckBoxInitialMenuPlayASA.Checked Then
            'add the wait time action
            _initialMenuActionListItems.AddListItem(Guid.NewGuid(),
                                          1,
                                          TeamQActionTypes.PlayWaitTime,
                                          Guid.Empty,
                                          Nothing)
        Else
            'remove the Wait Time action
            If Not _initialMenuSpeakWaitTimeActionItem.GUID.Equals(Guid.Empty) Then
                ' Delete marks the bound row for removal, and EndEdit commits it before the
                ' filters are reapplied.
                _initialMenuSpeakWaitTimeActionItem.Delete()
                _initialMenuSpeakWaitTimeActionItem.EndEdit()
            End If
        End If
        prvSetInitialMenuActionListItemsFilter()
        prvSetInitialMenuSpeakWaitTimeActionItemFilter()
        TeamQTrace.TraceVerbose(Reflection.MethodBase.GetCurrentMethod.Name & " Exit")
    End Sub
#End Region

#Region " Initial Menu - Play Position Control Methods "
    Private Sub CheckBoxInitialMenuPlayPosition_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBoxInitialMenuPlayPosition.CheckedChanged
        TeamQTrace.TraceVerbose(Reflection.MethodBase.GetCurrentMethod.Name & " Checked=" & CheckBoxInitialMenuPlayPosition.Checked.ToString)
    End Sub
    Private Sub CheckBoxInitialMenuPlayPosition_KeyUp(sender As Object, e As KeyEventArgs) Handles CheckBoxInitialMenuPlayPosition.KeyUp
        TeamQTrace.TraceVerbose(Reflection.MethodBase.GetCurrentMethod.Name)
        prvCheckBoxWithSeparateLabel_KeyUp(sender, e, LabelInitialMenuPlayPosition, AddressOf CheckBoxInitialMenuPlayPosition_MouseUp)
    End Sub
    Private Sub CheckBoxInitialMenuPlayPosition_LostFocus(sender As Object, e As EventArgs) Handles CheckBoxInitialMenuPlayPosition.LostFocus
        TeamQTrace.TraceVerbose(Reflection.MethodBase.GetCurrentMethod.Name)
        prvCheckBoxWithSeparateLabel_LostFocus(sender, e, LabelInitialMenuPlayPosition)
    End Sub
    ''' <summary>
    ''' Mirrors the wait-time handler for the PlayPosition action, passing 0 in the second argument
    ''' instead of 1. An unchecked box with an empty-GUID position item deletes nothing, and both
    ''' filters are rerun afterwards.
    ''' </summary>
    Private Sub CheckBoxInitialMenuPlayPosition_MouseUp(sender As Object, e As MouseEventArgs) Handles CheckBoxInitialMenuPlayPosition.MouseUp
        TeamQTrace.TraceVerbose(Reflection.MethodBase.GetCurrentMethod.Name)
        If CheckBoxInitialMenuPlayPosition.Checked Then
            'add the speak position action
            _initialMenuActionListItems.AddListItem(Guid.NewGuid(),
                                          0,
                                          TeamQActionTypes.PlayPosition,
                                          Guid.Empty,
                                          Nothing)
        Else
            'remove the Speak Position action
            If Not _initialMenuSpeakPositionActionItem.GUID.Equals(Guid.Empty) Then
                ' Deletes and commits the position row so the refilter below no longer finds it.
                _initialMenuSpeakPositionActionItem.Delete()
                _initialMenuSpeakPositionActionItem.EndEdit()
            End If
        End If
        prvSetInitialMenuActionListItemsFilter()
        prvSetInitialMenuSpeakPositionActionItemFilter()
        TeamQTrace.TraceVerbose(Reflection.MethodBase.GetCurrentMethod.Name & " Exit")

    End Sub
#End Region

#Region " Initial Menu - Option -Callback Control Methods "
    Private Sub CheckBoxInitialMenuOptionCallback_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBoxInitialMenuOptionCallback.CheckedChanged
        TeamQTrace.TraceVerbose(Reflection.MethodBase.GetCurrentMethod.Name & " Checked=" & CheckBoxInitialMenuOptionCallback.Checked.ToString)
    End Sub
    ''' <summary>
    ''' Only the Space key toggles a checkbox from the keyboard, so other keys are ignored. The
    ''' callback option is always menu slot 3 with action type Callback.
    ''' </summary>
    Private Sub CheckBoxInitialMenuOptionCallback_KeyUp(sender As Object, e As KeyEventArgs) Handles CheckBoxInitialMenuOptionCallback.KeyUp
        TeamQTrace.TraceVerbose(Reflection.MethodBase.GetCurrentMethod.Name)
        If e.KeyCode = Keys.Space Then
            prvEnableQueueMenuOption(_initialMenuMenuItems,
                                     3,
                                     TeamQActionTypes.Callback,
                                     CheckBoxInitialMenuOptionCallback.Checked)
        End If
    End Sub
    ''' <summary>
    ''' Applies the callback option to slot 3, matching the current Checked state.
    ''' </summary>
    Private Sub CheckBoxInitialMenuOptionCallback_MouseUp(sender As Object, e As MouseEventArgs) Handles CheckBoxInitialMenuOptionCallback.MouseUp
        TeamQTrace.TraceVerbose(Reflection.MethodBase.GetCurrentMethod.Name)
        prvEnableQueueMenuOption(_initialMenuMenuItems,
                                 3,
                                 TeamQActionTypes.Callback,
                                 CheckBoxInitialMenuOptionCallback.Checked)
    End Sub
    ''' <summary>
    ''' Blocks leaving the checkbox while Callback is checked and the callback-number action still
    ''' has type Null. In that case it clears slot 3, explains the problem, unchecks the box, marks
    ''' it pink and keeps focus here by cancelling validation. Any other state resets the
    ''' background, which removes a pink mark left by an earlier failed check.
    ''' </summary>
    Private Sub CheckBoxInitialMenuOptionCallback_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles CheckBoxInitialMenuOptionCallback.Validating
        TeamQTrace.TraceVerbose(Reflection.MethodBase.GetCurrentMethod.Name)
        If CheckBoxInitialMenuOptionCallback.Checked AndAlso _callbackNumberQueueActionItem.ActionType = TeamQActionTypes.Null Then
            prvEnableQueueMenuOption(_initialMenuMenuItems,
                                     3,
                                     TeamQActionTypes.Callback,
                                     False)
            MessageBox.Show("Callback number input must be activated in order to enable the '" & CheckBoxInitialMenuOptionCallback.Text & "' menu option.",
                                    Text,
                                    MessageBoxButtons.OK,
                                    MessageBoxIcon.Exclamation)
            With CheckBoxInitialMenuOptionCallback
                .Checked = False
                .BackColor = Color.LightPink
                .Focus()
            End With
            ' Cancelling validation keeps focus on the checkbox, so the user cannot move on with
            ' an invalid combination.
            e.Cancel = True
        Else
            CheckBoxInitialMenuOptionCallback.BackColor = Color.Transparent
        End If
    End Sub
#End Region

#Region " Initial Menu - Option -Exit Control Methods "
    Private Sub CheckBoxInitialMenuOptionExit_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBoxInitialMenuOptionExit.CheckedChanged
        TeamQTrace.TraceVerbose(Reflection.MethodBase.GetCurrentMethod.Name & " Checked=" & CheckBoxInitialMenuOptionExit.Checked.ToString)
    End Sub
    ''' <summary>
    ''' The exit option lives in menu slot 10, apart from the low slots 1 to 3 used by queue,
    ''' message and callback.
    ''' </summary>
    Private Sub CheckBoxInitialMenuOptionExit_KeyUp(sender As Object, e As KeyEventArgs) Handles CheckBoxInitialMenuOptionExit.KeyUp
        TeamQTrace.TraceVerbose(Reflection.MethodBase.GetCurrentMethod.Name)
        If e.KeyCode = Keys.Space Then
            prvEnableQueueMenuOption(_initialMenuMenuItems,
                                     10,
                                     TeamQActionTypes.Exit,
                                     CheckBoxInitialMenuOptionExit.Checked)
        End If
    End Sub
    ''' <summary>
    ''' Applies the Exit action to slot 10. Enabling the initial menu also calls this with Checked
    ''' set to True.
    ''' </summary>
    Private Sub CheckBoxInitialMenuOptionExit_MouseUp(sender As Object, e As MouseEventArgs) Handles CheckBoxInitialMenuOptionExit.MouseUp
        TeamQTrace.TraceVerbose(Reflection.MethodBase.GetCurrentMethod.Name)
        prvEnableQueueMenuOption(_initialMenuMenuItems,
                                 10,
                                 TeamQActionTypes.Exit,
                                 CheckBoxInitialMenuOptionExit.Checked)
    End Sub
#End Region

#Region " Initial Menu - Option -Message Control Methods "
    Private Sub CheckBoxInitialMenuOptionMessage_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBoxInitialMenuOptionMessage.CheckedChanged
        TeamQTrace.TraceVerbose(Reflection.MethodBase.GetCurrentMethod.Name & " Checked=" & CheckBoxInitialMenuOptionMessage.Checked.ToString)
    End Sub
    ''' <summary>
    ''' The message option is menu slot 2 with action type Message, and only Space toggles it from
    ''' the keyboard.
    ''' </summary>
    Private Sub CheckBoxInitialMenuOptionMessage_KeyUp(sender As Object, e As KeyEventArgs) Handles CheckBoxInitialMenuOptionMessage.KeyUp
        TeamQTrace.TraceVerbose(Reflection.MethodBase.GetCurrentMethod.Name)
        If e.KeyCode = Keys.Space Then
            prvEnableQueueMenuOption(_initialMenuMenuItems,
                                     2,
                                     TeamQActionTypes.Message,
                                     CheckBoxInitialMenuOptionMessage.Checked)
        End If
    End Sub
    ''' <summary>
    ''' Applies the Message action to slot 2 according to the current Checked state.
    ''' </summary>
    Private Sub CheckBoxInitialMenuOptionMessage_MouseUp(sender As Object, e As MouseEventArgs) Handles CheckBoxInitialMenuOptionMessage.MouseUp
        TeamQTrace.TraceVerbose(Reflection.MethodBase.GetCurrentMethod.Name)
        prvEnableQueueMenuOption(_initialMenuMenuItems,
                                 2,
                                 TeamQActionTypes.Message,
                                 CheckBoxInitialMenuOptionMessage.Checked)
    End Sub
#End Region

#Region " Initial Menu - Option -Queue Control Methods "
    Private Sub CheckBoxInitialMenuOptionQueue_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBoxInitialMenuOptionQueue.CheckedChanged
        TeamQTrace.TraceVerbose(Reflection.MethodBase.GetCurrentMethod.Name & " Checked=" & CheckBoxInitialMenuOptionQueue.Checked.ToString)
    End Sub
    ''' <summary>
    ''' The queue option is menu slot 1. Unlike the mouse path, the keyboard path does not re-sync
    ''' queue-on-timeout.
    ''' </summary>
    Private Sub CheckBoxInitialMenuOptionQueue_KeyUp(sender As Object, e As KeyEventArgs) Handles CheckBoxInitialMenuOptionQueue.KeyUp
        TeamQTrace.TraceVerbose(Reflection.MethodBase.GetCurrentMethod.Name)
        If e.KeyCode = Keys.Space Then
            prvEnableQueueMenuOption(_initialMenuMenuItems,
                                     1,
                                     TeamQActionTypes.QueueCall,
                                     CheckBoxInitialMenuOptionQueue.Checked)
        End If
    End Sub
    ''' <summary>
    ''' After setting slot 1, it reads the slot back to decide whether queue-on-timeout may stay
    ''' available. A Null slot 1 means callers cannot choose to queue. In that case queue-on-timeout
    ''' is unchecked, its MouseUp runs with a synthetic left click so its timeout action is set to
    ''' Null, and its panel is disabled.
    ''' </summary>
    Private Sub CheckBoxInitialMenuOptionQueue_MouseUp(sender As Object, e As MouseEventArgs) Handles CheckBoxInitialMenuOptionQueue.MouseUp
        TeamQTrace.TraceVerbose(Reflection.MethodBase.GetCurrentMethod.Name)
        prvEnableQueueMenuOption(_initialMenuMenuItems,
                                 1,
                                 TeamQActionTypes.QueueCall,
                                 CheckBoxInitialMenuOptionQueue.Checked)
        ' The slot is read back from _initialMenuMenuItems rather than from Checked, so the panel
        ' follows what prvEnableQueueMenuOption actually stored.
        If _initialMenuMenuItems.Items(1).ActionType = TeamQActionTypes.Null Then
            ' no queue option has been enabled
            With CheckBoxInitialMenuQueueOnTimeout
                .Checked = False
                CheckBoxInitialMenuQueueOnTimeout_MouseUp(sender:=CheckBoxInitialMenuQueueOnTimeout, e:=New MouseEventArgs(Windows.Forms.MouseButtons.Left, 1, 1, 1, 0))
            End With
            TableLayoutPanelInitialMenuQueueOnTimeout.Enabled = False
        Else
            TableLayoutPanelInitialMenuQueueOnTimeout.Enabled = True
        End If
    End Sub
#End Region

#Region " Initial Menu - Prompt TextBox Control Methods "
    ''' <summary>
    ''' Clearing Modified on entry means Validating reacts only to edits made during this visit. The
    ''' ModifiedChanged handler is attached only while the box has focus, so text set by bindings or
    ''' by code while unfocused does not enable the accept and reject buttons.
    ''' </summary>
    Private Sub TextBoxInitialMenuPrompt_GotFocus(sender As Object, e As EventArgs) Handles TextBoxInitialMenuPrompt.GotFocus
        TextBoxInitialMenuPrompt.Modified = False
        AddHandler TextBoxInitialMenuPrompt.ModifiedChanged, AddressOf TextBoxInitialMenuPrompt_ModifiedChanged
    End Sub
    ''' <summary>
    ''' Detaches the handler added in GotFocus so it is attached only while the box is focused.
    ''' </summary>
    Private Sub TextBoxInitialMenuPrompt_LostFocus(sender As Object, e As EventArgs) Handles TextBoxInitialMenuPrompt.LostFocus
        RemoveHandler TextBoxInitialMenuPrompt.ModifiedChanged, AddressOf TextBoxInitialMenuPrompt_ModifiedChanged
    End Sub
    Private Sub TextBoxInitialMenuPrompt_ModifiedChanged(sender As Object, e As EventArgs)
        prvEnableAcceptRejectButtons()
    End Sub
    ''' <summary>
    ''' Runs on every text change, including changes from bindings. The menu options group is
    ''' enabled only while the prompt panel is enabled and the text is one of the known phrase
    ''' names. For example, a partly typed name such as "Welc" disables both the options group and
    ''' the timeout panel. Even with a valid name, the timeout panel also requires slot 1 to hold
    ''' something other than Null.
    ''' </summary>
    Private Sub TextBoxInitialMenuPrompt_TextChanged(sender As Object, e As EventArgs) Handles TextBoxInitialMenuPrompt.TextChanged
        prvSetTextBoxToolTip(CType(sender, TextBox))
        If TableLayoutPanelInitialMenuPrompt.Enabled AndAlso
            m_phraseNamesAutoCompleteSource.Contains(TextBoxInitialMenuPrompt.Text) Then
            TableLayoutPanelInitialMenuQueueOnTimeout.Enabled = Not _initialMenuMenuItems.Items(1).ActionType = TeamQActionTypes.Null
            GroupBoxInitialMenuOptions.Enabled = True
        Else
            TableLayoutPanelInitialMenuQueueOnTimeout.Enabled = False
            GroupBoxInitialMenuOptions.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Does nothing unless the text was edited since the box gained focus, so simply tabbing
    ''' through the box leaves the prompt untouched.
    ''' </summary>
    Private Sub TextBoxInitialMenuPrompt_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles TextBoxInitialMenuPrompt.Validating
        TeamQTrace.TraceVerbose(Reflection.MethodBase.GetCurrentMethod.Name & " Modified=" & TextBoxInitialMenuPrompt.Modified.ToString)
        If TextBoxInitialMenuPrompt.Modified Then
            ' A rejected prompt cancels validation, so focus stays in the box. The controls are
            ' still adjusted.
            If Not prvHandleInputItemPromptChange(TextBoxInitialMenuPrompt.Text,
                                                  _initialMenuPromptSpeechItem,
                                                  _initialMenuInputItem,
                                                  False) Then e.Cancel = True
            prvAdjustInitialMenuControls()
        End If
    End Sub
#End Region

#Region " Initial Menu - Queue On Timeout Control Methods "
    Private Sub CheckBoxInitialMenuQueueOnTimeout_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBoxInitialMenuQueueOnTimeout.CheckedChanged
        TeamQTrace.TraceVerbose(Reflection.MethodBase.GetCurrentMethod.Name & " Checked=" & CheckBoxInitialMenuQueueOnTimeout.Checked.ToString)
    End Sub
    Private Sub CheckBoxInitialMenuQueueOnTimeout_KeyUp(sender As Object, e As KeyEventArgs) Handles CheckBoxInitialMenuQueueOnTimeout.KeyUp
        TeamQTrace.TraceVerbose(Reflection.MethodBase.GetCurrentMethod.Name)
        prvCheckBoxWithSeparateLabel_KeyUp(sender, e, LabelInitialMenuQueueOnTimeout, AddressOf CheckBoxInitialMenuQueueOnTimeout_MouseUp)
    End Sub
    Private Sub CheckBoxInitialMenuQueueOnTimeout_LostFocus(sender As Object, e As EventArgs) Handles CheckBoxInitialMenuQueueOnTimeout.LostFocus
        TeamQTrace.TraceVerbose(Reflection.MethodBase.GetCurrentMethod.Name)
        prvCheckBoxWithSeparateLabel_LostFocus(sender, e, LabelInitialMenuQueueOnTimeout)
    End Sub
    ''' <summary>
    ''' Checking it makes sure a timeout action exists, creating it when the field is Nothing or has
    ''' an empty GUID, and then sets its type to QueueCall. Unchecking keeps the existing timeout
    ''' row but sets its type to Null. Both the input item and the timeout item are then committed.
    ''' </summary>
    Private Sub CheckBoxInitialMenuQueueOnTimeout_MouseUp(sender As Object, e As MouseEventArgs) Handles CheckBoxInitialMenuQueueOnTimeout.MouseUp
        TeamQTrace.TraceVerbose(Reflection.MethodBase.GetCurrentMethod.Name)
        If CheckBoxInitialMenuQueueOnTimeout.Checked Then
            ' A timeout item with an empty GUID has no row yet, so the list and item are created
            ' before ActionType is assigned below.
            If _initialMenuInputItemTimeoutActionItem Is Nothing OrElse
                _initialMenuInputItemTimeoutActionItem.GUID.Equals(Guid.Empty) Then
                ' create the timeout action
                prvCreateMenuInputItemTimeoutActions(CheckBoxInitialMenuEnabled,
                                                     _initialMenuInputItem,
                                                     _initialMenuInputItemTimeoutActionList,
                                                     _initialMenuInputItemTimeoutActionListItems,
                                                     _initialMenuInputItemTimeoutActionItem)
            End If
            _initialMenuInputItemTimeoutActionItem.ActionType = TeamQActionTypes.QueueCall
        Else ' Unchecked
            ' An existing timeout item is reset to Null instead of deleted, so its list and row
            ' stay in place for a later re-check.
            If Not _initialMenuInputItemTimeoutActionItem Is Nothing Then
                If Not _initialMenuInputItemTimeoutActionItem.GUID.Equals(Guid.Empty) Then
                    _initialMenuInputItemTimeoutActionItem.ActionType = TeamQActionTypes.Null
                End If
            End If
        End If
        ' EndEdit commits the TimeoutActions GUID that may have been set on the input item,
        ' together with the timeout item's new type.
        _initialMenuInputItem.EndEdit()
        _initialMenuInputItemTimeoutActionItem.EndEdit()
    End Sub
    ''' <summary>
    ''' Creates the timeout action list for an input item and one Null item in it, then records both
    ''' GUIDs. The current row of m_QueuesBindingSource must be a DataRowView with a QueueID column,
    ''' and the checkbox's Tag must be set, because both are read to build the list name.
    ''' </summary>
    Private Sub prvCreateMenuInputItemTimeoutActions(enableInputCheckBox As CheckBox,
                                                     targetBoundInputItem As BoundInputItem,
                                                     targetBoundInputTimeoutActionList As BoundActionList,
                                                     targetBoundInputTimeoutActionListItems As BoundActionListItems,
                                                     targetBoundTimeoutActionItem As BoundActionListItem)
        ' timeout actions need to be created
        With targetBoundInputItem
            ' A fresh GUID links the input item to its new timeout list, and the same value
            ' becomes the list's key in AddNew.
            .TimeoutActions = Guid.NewGuid()
            ' The list name is the QueueID, a space, the checkbox Tag and "Timeout". For example,
            ' QueueID 7 with Tag "Menu" gives "7 MenuTimeout".
            targetBoundInputTimeoutActionList.AddNew(.TimeoutActions,
                                         CType(m_QueuesBindingSource.Current(), DataRowView)("QueueID").ToString & " " & enableInputCheckBox.Tag.ToString & "Timeout",
                                         "Auto-generated")
            ' The list is committed before its GUID is read for the items collection below.
            targetBoundInputTimeoutActionList.EndEdit()
            With targetBoundInputTimeoutActionListItems
                .ActionListGuid = targetBoundInputTimeoutActionList.GUID
                ' The single item starts with type Null at position 0. The caller then sets the
                ' real type, for example QueueCall in the queue-on-timeout handler. The GUID
                ' returned by AddListItem is stored as the item's identity.
                targetBoundTimeoutActionItem.GUID = .AddListItem(Guid.NewGuid(), 0, TeamQActionTypes.Null, Guid.Empty, Nothing)
                .EndEdit()
            End With
            targetBoundTimeoutActionItem.EndEdit()
        End With
    End Sub
#End Region

End Class
