' Manages two optional caller inputs on the queue form: a callback number input and an
' identification input. For the callback number, the prvSet...Filter methods find rows in
' m_ActionListItemsDataTable by their ListItem slot within the queue's callback action list and
' copy the matching GUIDs into the shared item objects. prvHandleCallbackNumberEnabledStateChange
' builds whatever of that structure is still missing, then switches the queue action to match the
' chosen mode. The identification controls are bound one-way (DataSourceUpdateMode.Never) in
' prvInitializeIdentificationInputControls, so user edits reach the items only through the event
' handlers here, each ending in EndEdit. prvAdjustIdentificationInputControls then recomputes
' which controls are enabled and what they show.
Imports System.ComponentModel
Imports System.Reflection
Imports BELNETIA.TeamQClient

Partial Public Class ManageQueuesForm
    Inherits Form

#Region "Event handlers"

    Private Sub prvSetCallbackNumberActionItemFilter()

        TeamQTrace.TraceVerbose(MethodBase.GetCurrentMethod.Name)

        ' A missing list and a list whose GUID is empty are treated the same: the action item is
        ' cleared instead of being looked up.
        If _callbackNumberActionList Is Nothing OrElse _callbackNumberActionList.GUID = Nothing Then
            _callbackNumberActionItem.GUID = Nothing
        Else
            ' Slot 0 of the callback action list holds the row that starts the callback flow. Only
            ' the first match is used if several rows share the slot. Unlike the two input lookups
            ' below, this one takes the row's own GUID column rather than its ActionGuid.
            Dim categoryItems() As DataRow = m_ActionListItemsDataTable.Select("ListItem = 0 AND ActionListGuid = '" & _callbackNumberActionList.GUID.ToString & "'")
            If categoryItems.Count > 0 Then
                _callbackNumberActionItem.GUID = CType(categoryItems(0)("GUID"), Guid)
            Else
                _callbackNumberActionItem.GUID = Nothing
            End If
        End If

        TeamQTrace.TraceVerbose(MethodBase.GetCurrentMethod.Name & " " & _callbackNumberActionItem.GUID.ToString)

    End Sub

    Private Sub prvSetCallbackNumberInputItemFilter()

        TeamQTrace.TraceVerbose(MethodBase.GetCurrentMethod.Name)

        If _callbackNumberActionList Is Nothing OrElse _callbackNumberActionList.GUID = Nothing Then
            _callbackNumberInputItem.GUID = Nothing
        Else
            ' Slot 2 is the row that prvHandleCallbackNumberEnabledStateChange adds for the
            ' callback number input, so ActionGuid here is that input item's GUID.
            Dim categoryItems() As DataRow = m_ActionListItemsDataTable.Select("ListItem = 2 AND ActionListGuid = '" & _callbackNumberActionList.GUID.ToString & "'")
            If categoryItems.Count > 0 Then
                _callbackNumberInputItem.GUID = CType(categoryItems(0)("ActionGuid"), Guid)
            Else
                _callbackNumberInputItem.GUID = Nothing
            End If
        End If

        TeamQTrace.TraceVerbose(MethodBase.GetCurrentMethod.Name & " " & _callbackNumberInputItem.GUID.ToString)

    End Sub

    Private Sub prvSetCallbackNumberOfferAniInputItemFilter()

        TeamQTrace.TraceVerbose(MethodBase.GetCurrentMethod.Name)

        If _callbackNumberActionList Is Nothing OrElse _callbackNumberActionList.GUID = Nothing Then
            _callbackNumberOfferAniInputItem.GUID = Nothing
        Else
            ' Slot 3 is the row added for the offer-calling-party selection input, again read
            ' through its ActionGuid.
            Dim categoryItems() As DataRow = m_ActionListItemsDataTable.Select("ListItem = 3 AND ActionListGuid = '" & _callbackNumberActionList.GUID.ToString & "'")
            If categoryItems.Count > 0 Then
                _callbackNumberOfferAniInputItem.GUID = CType(categoryItems(0)("ActionGuid"), Guid)
            Else
                _callbackNumberOfferAniInputItem.GUID = Nothing
            End If
        End If

        TeamQTrace.TraceVerbose(MethodBase.GetCurrentMethod.Name & " " & _callbackNumberOfferAniInputItem.GUID.ToString)

    End Sub

    Private Sub prvSetCallbackNumberPromptSpeechItemFilter()

        TeamQTrace.TraceVerbose(MethodBase.GetCurrentMethod.Name)

        ' The speech item gets no lookup of its own. Its GUID is copied from the input item's
        ' Prompt, so the result depends on the state the input item is in when this runs.
        If _callbackNumberInputItem Is Nothing OrElse _callbackNumberInputItem.Prompt = Nothing Then
            _callbackNumberPromptSpeechItem.GUID = Nothing
        Else
            _callbackNumberPromptSpeechItem.GUID = _callbackNumberInputItem.Prompt
        End If

        TeamQTrace.TraceVerbose(MethodBase.GetCurrentMethod.Name & " " & _callbackNumberPromptSpeechItem.GUID.ToString)

    End Sub

    Private Sub prvSetCallbackNumberOfferAniPrefaceSpeechItemFilter()

        TeamQTrace.TraceVerbose(MethodBase.GetCurrentMethod.Name)

        ' The preface speech item follows the offer input's Prompt, while the prompt speech item
        ' below follows its ConfirmPrompt.
        If _callbackNumberOfferAniInputItem Is Nothing OrElse _callbackNumberOfferAniInputItem.Prompt = Nothing Then
            _callbackNumberOfferAniPrefaceSpeechItem.GUID = Nothing
        Else
            _callbackNumberOfferAniPrefaceSpeechItem.GUID = _callbackNumberOfferAniInputItem.Prompt
        End If

        TeamQTrace.TraceVerbose(MethodBase.GetCurrentMethod.Name & " " & _callbackNumberOfferAniPrefaceSpeechItem.GUID.ToString)

    End Sub

    Private Sub prvSetCallbackNumberOfferAniPromptSpeechItemFilter()

        TeamQTrace.TraceVerbose(MethodBase.GetCurrentMethod.Name)

        If _callbackNumberOfferAniInputItem Is Nothing OrElse _callbackNumberOfferAniInputItem.ConfirmPrompt = Nothing Then
            _callbackNumberOfferAniPromptSpeechItem.GUID = Nothing
        Else
            _callbackNumberOfferAniPromptSpeechItem.GUID = _callbackNumberOfferAniInputItem.ConfirmPrompt
        End If

        TeamQTrace.TraceVerbose(MethodBase.GetCurrentMethod.Name & " " & _callbackNumberOfferAniPromptSpeechItem.GUID.ToString)

    End Sub

    ''' <summary>
    ''' Each supporting item is created only when its GUID is still empty. Repeated calls therefore
    ''' reuse the existing inputs, rows and menu entries, and only the mode-dependent part at the
    ''' end is rewritten.
    ''' </summary>
    Private Sub prvHandleCallbackNumberEnabledStateChange(enabledMode As TeamQCallbackNumberEnabledModes, offerANI As Boolean)

        TeamQTrace.TraceVerbose(MethodBase.GetCurrentMethod.Name & " Mode=" & enabledMode.ToString & " OfferANI=" & offerANI.ToString)

        ' Create supporting actions and inputs
        If _callbackNumberInputItem.GUID = Nothing Then
            With _callbackNumberInputItem
                .GUID = Guid.NewGuid
                ' A queue row must be current in m_QueuesBindingSource. For a QueueID of 100, the
                ' ItemID becomes "100 CallbackNumber".
                .ItemID = CType(m_QueuesBindingSource.Current, DataRowView)("QueueID").ToString & " CallbackNumber"
                .ItemDescription = "Auto-generated"
                .InputType = TeamQInputTypes.User2
                .InputMode = TeamQInputModes.Variable
                .Prompt = prvInitializeSpeechItemWithPhrase(_callbackNumberPromptSpeechItem, DEFAULT_CALLBACKNUMBER_PROMPT)
                .EndEdit()
            End With

            ' Links the new input into slot 2 of the queue's callback action list, which is the
            ' slot prvSetCallbackNumberInputItemFilter reads back.
            m_ActionListItemsDataTable.Rows.Add(
                Guid.NewGuid,
                _callbackNumberQueueActionItem.ActionGuid,
                2,
                TeamQActionTypes.Input,
                _callbackNumberInputItem.GUID,
                DBNull.Value)
        End If

        If _callbackNumberOfferAniInputItem.GUID = Nothing Then
            With _callbackNumberOfferAniInputItem
                .GUID = Guid.NewGuid
                .ItemID = CType(m_QueuesBindingSource.Current, DataRowView)("QueueID").ToString & " OfferCallingParty"
                .ItemDescription = "Auto-generated"
                .InputType = TeamQInputTypes.User2
                ' A Selection input with one digit, whose Prompt and ConfirmPrompt are both seeded
                ' from default phrases.
                .InputMode = TeamQInputModes.Selection
                .InputDigitCount = 1
                .Prompt = prvInitializeSpeechItemWithPhrase(_callbackNumberOfferAniPrefaceSpeechItem, DEFAULT_OFFERANI_PREFACE)
                .ConfirmPrompt = prvInitializeSpeechItemWithPhrase(_callbackNumberOfferAniPromptSpeechItem, DEFAULT_OFFERANI_PROMPT)
                .EndEdit()
            End With

            ' Slot 3 with type Input2, matching what prvSetCallbackNumberOfferAniInputItemFilter
            ' reads back.
            m_ActionListItemsDataTable.Rows.Add(
                Guid.NewGuid,
                _callbackNumberQueueActionItem.ActionGuid,
                3,
                TeamQActionTypes.Input2,
                _callbackNumberOfferAniInputItem.GUID,
                DBNull.Value)

            ' Menu entries are added only when none reference this input yet. Both entries lead to
            ' the callback number input: entry 1 passes "^CallingParty" as its parameter and entry
            ' 9 passes an empty string.
            If m_MenuItemsDataTable.Select(
                "InputGuid = '" & _callbackNumberOfferAniInputItem.GUID.ToString & "'").Count = 0 Then
                m_MenuItemsDataTable.Rows.Add(
                    Guid.NewGuid,
                    _callbackNumberOfferAniInputItem.GUID,
                    1,
                    "1",
                    TeamQActionTypes.Input,
                    _callbackNumberInputItem.GUID,
                    "^CallingParty")
                m_MenuItemsDataTable.Rows.Add(
                    Guid.NewGuid,
                    _callbackNumberOfferAniInputItem.GUID,
                    9,
                    "9",
                    TeamQActionTypes.Input,
                    _callbackNumberInputItem.GUID,
                    "")
            End If
        End If

        ' Besides filling the slot 0 action item, this adds a NewCall row in slot 1 of the same
        ' action list.
        If _callbackNumberActionItem.GUID = Nothing Then
            With _callbackNumberActionItem
                .GUID = Guid.NewGuid
                .ActionListGuid = _callbackNumberQueueActionItem.ActionGuid
                .ListItem = 0
                .EndEdit()
            End With

            m_ActionListItemsDataTable.Rows.Add(
                Guid.NewGuid,
                _callbackNumberQueueActionItem.ActionGuid,
                1,
                TeamQActionTypes.NewCall,
                DBNull.Value,
                DBNull.Value)
        End If

        ' Set up action based on mode
        Select Case enabledMode
            ' In both enabled modes the queue action type is set to 1, the value
            ' prvAdjustIdentificationInputControls also treats as enabled. Any other mode sets 0
            ' and leaves the action item as it was.
            Case TeamQCallbackNumberEnabledModes.AlwaysEnabled
                _callbackNumberQueueActionItem.ActionType = 1
                ' When offering the calling party, the flow first enters the Input2 selection
                ' input, whose menu then routes to the callback number input. Otherwise the flow
                ' goes straight to the callback number input.
                If offerANI Then
                    With _callbackNumberActionItem
                        .ActionType = TeamQActionTypes.Input2
                        .ActionGuid = _callbackNumberOfferAniInputItem.GUID
                        .ActionParameter = ""
                        .EndEdit()
                    End With
                Else
                    With _callbackNumberActionItem
                        .ActionType = TeamQActionTypes.Input
                        .ActionGuid = _callbackNumberInputItem.GUID
                        .ActionParameter = ""
                        .EndEdit()
                    End With
                End If
            Case TeamQCallbackNumberEnabledModes.UserEnabled
                _callbackNumberQueueActionItem.ActionType = 1
                With _callbackNumberActionItem
                    .ActionType = TeamQActionTypes.Input
                    .ActionGuid = _callbackNumberInputItem.GUID
                    ' This mode goes directly to the input and passes "^CallingParty", the same
                    ' parameter menu entry 1 uses.
                    .ActionParameter = "^CallingParty"
                    .EndEdit()
                End With
            Case Else
                _callbackNumberQueueActionItem.ActionType = 0
        End Select

        _callbackNumberQueueActionItem.EndEdit()

        ' Called last so the controls reflect the items as just committed.
        prvAdjustCallbackNumberInputControls()

    End Sub

    Private Sub ButtonSelectIdentificationPrompt_Click(sender As Object, e As EventArgs) Handles ButtonSelectIdentificationPrompt.Click

        TeamQTrace.TraceVerbose(MethodBase.GetCurrentMethod.Name)

        ' When no phrase comes back from the selection, nothing changes.
        Dim selectedPhrase As TeamQPhraseItem = prvSelectPhrase(TextBoxIdentificationPrompt.Text)

        If selectedPhrase IsNot Nothing Then

            prvHandleInputItemPromptChange(selectedPhrase.PhraseName, _identificationPromptSpeechItem, _identificationInputItem, False)

            TextBoxIdentificationPrompt.Focus()

        End If

    End Sub

    ''' <summary>
    ''' Only traces. The state change is handled in MouseUp, which the KeyUp handler also reaches
    ''' through the delegate it passes.
    ''' </summary>
    Private Sub CheckBoxIdentificationConfirm_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBoxIdentificationConfirm.CheckedChanged

        TeamQTrace.TraceVerbose(MethodBase.GetCurrentMethod.Name & " Checked=" & CheckBoxIdentificationConfirm.Checked.ToString)

    End Sub

    Private Sub CheckBoxIdentificationConfirm_KeyUp(sender As Object, e As KeyEventArgs) Handles CheckBoxIdentificationConfirm.KeyUp

        TeamQTrace.TraceVerbose(MethodBase.GetCurrentMethod.Name)

        ' Passing the MouseUp handler lets keyboard toggling run the same update path as a mouse
        ' click.
        prvCheckBoxWithSeparateLabel_KeyUp(sender, e, LabelIdentificationConfirm, AddressOf CheckBoxIdentificationConfirm_MouseUp)

    End Sub

    Private Sub CheckBoxIdentificationConfirm_LostFocus(sender As Object, e As EventArgs) Handles CheckBoxIdentificationConfirm.LostFocus

        TeamQTrace.TraceVerbose(MethodBase.GetCurrentMethod.Name)

        prvCheckBoxWithSeparateLabel_LostFocus(sender, e, LabelIdentificationConfirm)

    End Sub

    Private Sub CheckBoxIdentificationConfirm_MouseUp(sender As Object, e As MouseEventArgs) Handles CheckBoxIdentificationConfirm.MouseUp

        prvHandleConfirmInputStateChange(CheckBoxIdentificationConfirm, _identificationInputItem)

    End Sub

    Private Sub CheckBoxIdentificationEnabled_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBoxIdentificationEnabled.CheckedChanged

        TeamQTrace.TraceVerbose(MethodBase.GetCurrentMethod.Name & " Checked=" & CheckBoxIdentificationEnabled.Checked.ToString)

    End Sub

    Private Sub CheckBoxIdentificationEnabled_KeyUp(sender As Object, e As KeyEventArgs) Handles CheckBoxIdentificationEnabled.KeyUp

        TeamQTrace.TraceVerbose(MethodBase.GetCurrentMethod.Name)

        prvCheckBoxWithSeparateLabel_KeyUp(sender, e, LabelIdentificationEnabled, AddressOf CheckBoxIdentificationEnabled_MouseUp)

    End Sub

    Private Sub CheckBoxIdentificationEnabled_LostFocus(sender As Object, e As EventArgs) Handles CheckBoxIdentificationEnabled.LostFocus

        TeamQTrace.TraceVerbose(MethodBase.GetCurrentMethod.Name)

        prvCheckBoxWithSeparateLabel_LostFocus(sender, e, LabelIdentificationEnabled)

    End Sub

    Private Sub CheckBoxIdentificationEnabled_MouseUp(sender As Object, e As MouseEventArgs) Handles CheckBoxIdentificationEnabled.MouseUp

        ' The helper returns whether a default prompt should be seeded. When it does, the
        ' identification input gets its default phrase right after being enabled.
        Dim setDefaultPrompt As Boolean = prvHandleEnableInputStateChange(
            CheckBoxIdentificationEnabled,
            TeamQInputTypes.User3,
            _identificationActionListItems,
            _identificationQueueActionItem,
            _identificationInputActionItem,
            _identificationInputItem,
            0)

        If setDefaultPrompt Then
            With _identificationInputItem
                .Prompt = prvInitializeSpeechItemWithPhrase(_identificationPromptSpeechItem, DEFAULT_IDENTIFICATION_PROMPT)
                .EndEdit()
            End With
        End If

        ' Refreshed after every toggle, so the options panel follows the queue action's
        ' ActionType.
        prvAdjustIdentificationInputControls()

    End Sub

    Private Sub ComboBoxIdentificationDigitsMethod_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles ComboBoxIdentificationDigitsMethod.SelectionChangeCommitted

        TeamQTrace.TraceVerbose(MethodBase.GetCurrentMethod.Name)

        ' SelectedValue is an Object, so the comparison is late-bound. The item is written and
        ' EndEdit called only on a real change, avoiding a needless edit.
        If _identificationInputItem.InputMode <> ComboBoxIdentificationDigitsMethod.SelectedValue Then
            _identificationInputItem.InputMode = CType(ComboBoxIdentificationDigitsMethod.SelectedValue, TeamQInputModes)
            _identificationInputItem.EndEdit()
        End If

        prvAdjustIdentificationInputControls()

    End Sub

    Private Sub NumericUpDownIdentificationDigitCount_GotFocus(sender As Object, e As EventArgs) Handles NumericUpDownIdentificationDigitCount.GotFocus

        ' Selects the whole displayed number so the next typed digit replaces it instead of being
        ' appended.
        NumericUpDownIdentificationDigitCount.Select(0, NumericUpDownIdentificationDigitCount.Text.Length)

    End Sub

    Private Sub NumericUpDownIdentificationDigitCount_KeyDown(sender As Object, e As KeyEventArgs) Handles NumericUpDownIdentificationDigitCount.KeyDown

        TeamQTrace.TraceVerbose(MethodBase.GetCurrentMethod.Name & " KeyCode=" & CType(e.KeyCode, Keys).ToString)

        Select Case CType(e.KeyCode, Keys)
            ' Only Escape and the top-row and keypad digits pass through. Every other key,
            ' Backspace and the arrow keys included, is suppressed. Values stay within the 0 to 32
            ' range set at initialization.
            Case Keys.Escape, Keys.D0 To Keys.D9, Keys.NumPad0 To Keys.NumPad9
                e.SuppressKeyPress = False
                e.Handled = False
            Case Else
                e.SuppressKeyPress = True
                e.Handled = True
        End Select

    End Sub

    Private Sub NumericUpDownIdentificationDigitCount_ValueChanged(sender As Object, e As EventArgs) Handles NumericUpDownIdentificationDigitCount.ValueChanged

        TeamQTrace.TraceVerbose(MethodBase.GetCurrentMethod.Name)

        ' This also fires when prvAdjustIdentificationInputControls sets Value programmatically.
        ' For example, switching to Selection forces 1, which is written to InputDigitCount here.
        If _identificationInputItem.InputDigitCount <> NumericUpDownIdentificationDigitCount.Value Then
            _identificationInputItem.InputDigitCount = Convert.ToInt32(NumericUpDownIdentificationDigitCount.Value)
            _identificationInputItem.EndEdit()
        End If

    End Sub

    ''' <summary>
    ''' Modified is reset on focus, so Validating sees only edits made during this focus. The
    ''' ModifiedChanged handler exists only while focused, so binding updates made while unfocused
    ''' do not enable the accept and reject buttons. Each AddHandler here must be paired with the
    ''' RemoveHandler in LostFocus, or the handler would be attached more than once.
    ''' </summary>
    Private Sub TextBoxIdentificationLink_GotFocus(sender As Object, e As EventArgs) Handles TextBoxIdentificationLink.GotFocus

        TextBoxIdentificationLink.Modified = False
        AddHandler TextBoxIdentificationLink.ModifiedChanged, AddressOf TextBoxIdentificationLink_ModifiedChanged

    End Sub

    Private Sub TextBoxIdentificationLink_LostFocus(sender As Object, e As EventArgs) Handles TextBoxIdentificationLink.LostFocus

        RemoveHandler TextBoxIdentificationLink.ModifiedChanged, AddressOf TextBoxIdentificationLink_ModifiedChanged

    End Sub

    Private Sub TextBoxIdentificationLink_ModifiedChanged(sender As Object, e As EventArgs)

        prvEnableAcceptRejectButtons()

    End Sub

    Private Sub TextBoxIdentificationLink_TextChanged(sender As Object, e As EventArgs) Handles TextBoxIdentificationLink.TextChanged

        prvSetTextBoxToolTip(sender)

    End Sub

    Private Sub TextBoxIdentificationLink_Validating(sender As Object, e As CancelEventArgs) Handles TextBoxIdentificationLink.Validating

        TeamQTrace.TraceVerbose(MethodBase.GetCurrentMethod.Name & " Modified=" & TextBoxIdentificationLink.Modified.ToString)

        If TextBoxIdentificationLink.Modified Then

            ' A rejected link keeps the user in the box by refocusing rather than cancelling
            ' validation. The button states are refreshed either way.
            If Not prvHandleInputItemLinkChange(_identificationInputItem, "^Identification", TextBoxIdentificationLink.Text) Then
                TextBoxIdentificationLink.Focus()
            End If

            prvSetButtonStates()

        End If

    End Sub

    Private Sub TextBoxIdentificationPrompt_GotFocus(sender As Object, e As EventArgs) Handles TextBoxIdentificationPrompt.GotFocus

        TextBoxIdentificationPrompt.Modified = False
        AddHandler TextBoxIdentificationPrompt.ModifiedChanged, AddressOf TextBoxIdentificationPrompt_ModifiedChanged

    End Sub

    Private Sub TextBoxIdentificationPrompt_LostFocus(sender As Object, e As EventArgs) Handles TextBoxIdentificationPrompt.LostFocus

        RemoveHandler TextBoxIdentificationPrompt.ModifiedChanged, AddressOf TextBoxIdentificationPrompt_ModifiedChanged

    End Sub

    Private Sub TextBoxIdentificationPrompt_ModifiedChanged(sender As Object, e As EventArgs)

        prvEnableAcceptRejectButtons()

    End Sub

    Private Sub TextBoxIdentificationPrompt_TextChanged(sender As Object, e As EventArgs) Handles TextBoxIdentificationPrompt.TextChanged

        prvSetTextBoxToolTip(sender)

    End Sub

    Private Sub TextBoxIdentificationPrompt_Validating(sender As Object, e As CancelEventArgs) Handles TextBoxIdentificationPrompt.Validating

        TeamQTrace.TraceVerbose(MethodBase.GetCurrentMethod.Name & " Modified=" & TextBoxIdentificationPrompt.Modified.ToString)

        If TextBoxIdentificationPrompt.Modified Then

            ' A rejected prompt cancels validation instead, so focus cannot leave the box until
            ' the name is accepted or changed.
            If Not prvHandleInputItemPromptChange(TextBoxIdentificationPrompt.Text, _identificationPromptSpeechItem, _identificationInputItem, False) Then

                e.Cancel = True

            End If

        End If

    End Sub

    Private Sub TextBoxIdentificationValidation_GotFocus(sender As Object, e As EventArgs) Handles TextBoxIdentificationValidation.GotFocus

        ' Same focus-scoped Modified tracking as the link and prompt boxes.
        TextBoxIdentificationValidation.Modified = False
        AddHandler TextBoxIdentificationValidation.ModifiedChanged, AddressOf TextBoxIdentificationValidation_ModifiedChanged

    End Sub

    Private Sub TextBoxIdentificationValidation_LostFocus(sender As Object, e As EventArgs) Handles TextBoxIdentificationValidation.LostFocus

        RemoveHandler TextBoxIdentificationValidation.ModifiedChanged, AddressOf TextBoxIdentificationValidation_ModifiedChanged

    End Sub

    Private Sub TextBoxIdentificationValidation_ModifiedChanged(sender As Object, e As EventArgs)

        prvEnableAcceptRejectButtons()

    End Sub

    Private Sub TextBoxIdentificationValidation_TextChanged(sender As Object, e As EventArgs) Handles TextBoxIdentificationValidation.TextChanged

        prvSetTextBoxToolTip(sender)

    End Sub

    Private Sub TextBoxIdentificationValidation_Validating(sender As Object, e As CancelEventArgs) Handles TextBoxIdentificationValidation.Validating

        TeamQTrace.TraceVerbose(MethodBase.GetCurrentMethod.Name & " Modified=" & TextBoxIdentificationValidation.Modified.ToString)

        ' The template text is stored as typed, with no checking at this point.
        If TextBoxIdentificationValidation.Modified Then

            With _identificationInputItem
                .ValidationTemplate = TextBoxIdentificationValidation.Text
                .EndEdit()
            End With

            prvSetButtonStates()
        End If

    End Sub

#End Region

#Region "Utility functions"

    Private Sub prvInitializeIdentificationInputControls()

        TeamQTrace.TraceVerbose(MethodBase.GetCurrentMethod.Name)

        ' Check for partially initialized state
        If CheckBoxIdentificationEnabled Is Nothing Then
            Return
        End If

        ' The tooltips go on the labels, not the input controls, matching the separate-label
        ' checkbox handling above.
        With m_FormToolTips
            .SetToolTip(LabelIdentificationConfirm, "Whether to confirm identification input with callers.")
            .SetToolTip(LabelIdentificationDigitCount, "Number of digits to use for Fixed and Maximum digit methods.")
            .SetToolTip(LabelIdentificationDigitsMethod, "Method used for restricting the number of digits input by callers.")
            .SetToolTip(LabelIdentificationEnabled, "Whether to prompt callers for an identification number.")
            .SetToolTip(LabelIdentificationLink, "Hyperlink to attach to the identification number for agent usage")
            .SetToolTip(LabelIdentificationPrompt, "Identification number prompt phrase.")
            .SetToolTip(LabelIdentificationValidation, "Pattern matching input validation template")
        End With

        With CheckBoxIdentificationEnabled
            .Tag = "Identification"
            ' One-way binding: Checked follows the queue action's ActionType, but clicks are
            ' written back only through the MouseUp handler.
            .DataBindings.Add("Checked", _identificationQueueActionItem, "ActionType", False, DataSourceUpdateMode.Never, False)
        End With

        ' The Id values 0 to 3 are what SelectedValue is compared against. The adjust method
        ' treats Variable and Selection specially, leaving Fixed and Maximum to use the digit
        ' count.
        Dim comboBoxDigitsMethodItems As New ArrayList From {
            New structComboBoxItem("Variable", 0),
            New structComboBoxItem("Fixed", 1),
            New structComboBoxItem("Maximum", 2),
            New structComboBoxItem("Selection", 3)
            }

        With ComboBoxIdentificationDigitsMethod
            .DisplayMember = "Name"
            .ValueMember = "Id"
            .DataSource = comboBoxDigitsMethodItems
            ' Formatting is enabled here, with 0 as the null value. The Format handler is attached
            ' to DataBindings(0), which assumes the binding just added is the control's first.
            .DataBindings.Add("SelectedValue", _identificationInputItem, "InputMode", True, DataSourceUpdateMode.Never, 0)
            AddHandler .DataBindings(0).Format, AddressOf prvFormatEnumToInt
        End With

        With NumericUpDownIdentificationDigitCount
            .Minimum = 0
            .Maximum = 32
            ' Like the other bindings here, the value flows only from the item to the control.
            ' ValueChanged performs the write-back.
            .DataBindings.Add("Value", _identificationInputItem, "InputDigitCount", False, DataSourceUpdateMode.Never, 0)
        End With

        With TextBoxIdentificationLink
            .DataBindings.Add("Text", _identificationInputItem, "DisplayTag", True, DataSourceUpdateMode.Never, String.Empty)
            ' The link box shows DisplayTag through a custom Format handler, so its displayed text
            ' may differ from the stored value.
            AddHandler .DataBindings(0).Format, AddressOf prvFormatDisplayTagLink
        End With

        With TextBoxIdentificationPrompt
            .DataBindings.Add("Text", _identificationPromptSpeechItem, "PhraseName", False, DataSourceUpdateMode.Never, String.Empty)
            .AutoCompleteMode = AutoCompleteMode.Suggest
            .AutoCompleteSource = AutoCompleteSource.CustomSource
            ' Suggestions come from the shared phrase-name list, and the box still accepts any
            ' text; the prompt change helper decides whether it is accepted.
            .AutoCompleteCustomSource = m_phraseNamesAutoCompleteSource
        End With

        With TextBoxIdentificationValidation
            .DataBindings.Add("Text", _identificationInputItem, "ValidationTemplate", False, DataSourceUpdateMode.Never, String.Empty)
        End With

    End Sub

    Private Sub prvAdjustIdentificationInputControls()

        TeamQTrace.TraceVerbose(MethodBase.GetCurrentMethod.Name)

        ' Check for partially initialized state
        If CheckBoxIdentificationEnabled Is Nothing Then
            Return
        End If

        Dim enableInputControls As Boolean = False

        ' Without a queue action item, the whole enable row is disabled and the checkbox cleared,
        ' which also keeps the options panel disabled below.
        If _identificationQueueActionItem.GUID = Nothing Then
            CheckBoxIdentificationEnabled.Checked = False
            TableLayoutPanelIdentificationEnabled.Enabled = False
        Else
            TableLayoutPanelIdentificationEnabled.Enabled = True
            If _identificationQueueActionItem.ActionType = 1 Then
                enableInputControls = True
            End If
        End If

        If enableInputControls Then
            TableLayoutPanelIdentificationOptions.Enabled = True
        Else
            TableLayoutPanelIdentificationOptions.Enabled = False
        End If

        ' There is no separate confirm flag: the checkbox is derived from whether the input has a
        ' ConfirmPrompt.
        If _identificationInputItem.ConfirmPrompt = Nothing Then
            CheckBoxIdentificationConfirm.Checked = False
        Else
            CheckBoxIdentificationConfirm.Checked = True
        End If

        ' The count only matters for Fixed and Maximum. Selection forces 1 and Variable forces 0,
        ' and these values propagate to the item through ValueChanged.
        If _identificationInputItem.InputMode = TeamQInputModes.Selection Then

            LabelIdentificationDigitCount.Enabled = False
            NumericUpDownIdentificationDigitCount.Enabled = False
            NumericUpDownIdentificationDigitCount.Value = 1

        ElseIf _identificationInputItem.InputMode = TeamQInputModes.Variable Then

            LabelIdentificationDigitCount.Enabled = False
            NumericUpDownIdentificationDigitCount.Enabled = False
            NumericUpDownIdentificationDigitCount.Value = 0

        Else

            LabelIdentificationDigitCount.Enabled = True
            NumericUpDownIdentificationDigitCount.Enabled = True

            Try
                ' For Fixed and Maximum, the count loaded with the row is restored if the row has
                ' an Original version; a newly added row has none and keeps the current value.
                ' Failures such as no matching row, a DBNull count, or a value outside 0 to 32 are
                ' swallowed by the Catch.
                If m_InputItemsDataTable.Select("GUID='" & _identificationInputItem.GUID.ToString & "'")(0).HasVersion(DataRowVersion.Original) Then
                    NumericUpDownIdentificationDigitCount.Value = CDec(m_InputItemsDataTable.Select("GUID='" & _identificationInputItem.GUID.ToString & "'")(0)("InputDigitCount", DataRowVersion.Original))
                End If
            Catch ex As Exception
                ' do nothing if an error occurs, just leave item(s) default
            End Try

        End If

    End Sub

    Private Sub prvCreateIdentificationInputActionList(
        ByVal queueID As String,
        ByVal queueActionListGuid As Guid)

        TeamQTrace.TraceVerbose(MethodBase.GetCurrentMethod.Name)

        ' The new list's GUID is used both for its own row and as the target of the queue's slot 3
        ' entry.
        Dim actionListGuid As Guid = Guid.NewGuid

        ' For a queue ID of Sales, the list is named "Sales Identification".
        m_ActionListsDataTable.Rows.Add(
            actionListGuid,
            queueID & " Identification",
            "Auto-generated")

        ' Hooks the new list into slot 3 of the queue's own action list as an ActionList step.
        m_ActionListItemsDataTable.Rows.Add(
            Guid.NewGuid,
            queueActionListGuid,
            3,
            TeamQActionTypes.ActionList,
            actionListGuid,
            Nothing)

    End Sub

#End Region

End Class
