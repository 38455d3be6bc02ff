' Drives the callback-number part of queue editing: it creates the bound input, speech and
' action-list objects, binds the form's controls to them one way, writes user edits back to them
' and decides which panels are enabled. The prvInitialize… methods that create the bound objects
' must run before prvInitializeCallbackNumberInputControls, because its bindings hold the
' instances that exist at that moment. Every binding uses DataSourceUpdateMode.Never, so control
' changes reach the items only through the handlers here, which set a property and call EndEdit.
' When the queue changes, prvSetCallbackNumberQueueActionItemFilter runs before
' prvSetCallbackNumberActionListFilter, which reads the queue item's ActionGuid, and
' prvAdjustCallbackNumberInputControls then turns those items into combo, check box and panel
' states. Each editable text box follows one cycle: GotFocus starts tracking, ModifiedChanged
' enables the accept/reject buttons, LostFocus stops tracking and Validating commits.
Imports System.ComponentModel
Imports System.Reflection
Imports BELNETIA.TeamQClient

Partial Public Class ManageQueuesForm
   Inherits Form

#Region "Callback number"

#Region "Event handlers"

#Region "Choice of action"

   ''' <summary>
   ''' Opens the phrase picker, seeded with the current offer prompt text, and applies the chosen
   ''' phrase to the offer-calling-party speech and input items. It passes True as the last
   ''' argument, like this box's Validating handler, while the preface box passes False.
   ''' </summary>
   Private Sub ButtonSelectOfferCallingPartyPrompt_Click(
         sender As Object,
         e As EventArgs
   ) Handles ButtonSelectOfferCallingPartyPrompt.Click

      TeamQTrace.TraceVerbose(MethodBase.GetCurrentMethod.Name)

      Dim prompt As TeamQPhraseItem

      ' A Nothing result means no phrase was picked, and then nothing is changed and focus stays
      ' where it is.
      prompt = prvSelectPhrase(TextBoxOfferCallingPartyPrompt.Text)

      If prompt IsNot Nothing Then

         prvHandleInputItemPromptChange(
            prompt.PhraseName, _callbackNumberOfferAniPromptSpeechItem, _callbackNumberOfferAniInputItem, True)

         TextBoxOfferCallingPartyPrompt.Focus()

      End If

   End Sub

#End Region

#Region "Radio buttons"

#Region "Confirm"

   ''' <summary>
   ''' This handler only traces. The confirm state is applied on MouseUp, so setting Checked in
   ''' code, as prvAdjustCallbackNumberInputControls does, never writes to the input item.
   ''' </summary>
   Private Sub CheckBoxCallbackNumberConfirm_CheckedChanged(
         sender As Object,
         e As EventArgs
   ) Handles CheckBoxCallbackNumberConfirm.CheckedChanged

      TeamQTrace.TraceVerbose(MethodBase.GetCurrentMethod.Name & " Checked=" & CheckBoxCallbackNumberConfirm.Checked.ToString)

   End Sub

   ''' <summary>
   ''' The MouseUp handler is passed as a delegate, so a keyboard toggle can reach the same update
   ''' path as a mouse click. The separate label is passed so the helper can act on it as well.
   ''' </summary>
   Private Sub CheckBoxCallbackNumberConfirm_KeyUp(
         sender As Object,
         e As KeyEventArgs
   ) Handles CheckBoxCallbackNumberConfirm.KeyUp

      TeamQTrace.TraceVerbose(MethodBase.GetCurrentMethod.Name)

      prvCheckBoxWithSeparateLabel_KeyUp(sender, e, LabelCallbackNumberConfirm, AddressOf CheckBoxCallbackNumberConfirm_MouseUp)

   End Sub

   Private Sub CheckBoxCallbackNumberConfirm_LostFocus(
         sender As Object,
         e As EventArgs
   ) Handles CheckBoxCallbackNumberConfirm.LostFocus

      TeamQTrace.TraceVerbose(MethodBase.GetCurrentMethod.Name)

      prvCheckBoxWithSeparateLabel_LostFocus(sender, e, LabelCallbackNumberConfirm)

   End Sub

   ''' <summary>
   ''' Sends the check box's current state to the shared confirm helper, which updates
   ''' _callbackNumberInputItem.
   ''' </summary>
   Private Sub CheckBoxCallbackNumberConfirm_MouseUp(
         sender As Object,
         e As MouseEventArgs
   ) Handles CheckBoxCallbackNumberConfirm.MouseUp

      prvHandleConfirmInputStateChange(CheckBoxCallbackNumberConfirm, _callbackNumberInputItem)

   End Sub

#End Region

#Region "Digits method"

   ''' <summary>
   ''' SelectionChangeCommitted is raised only by a user's choice, not by setting SelectedValue in
   ''' code, so the binding refresh and prvAdjustCallbackNumberInputControls do not re-enter this
   ''' handler.
   ''' </summary>
   Private Sub ComboBoxCallbackNumberDigitsMethod_SelectionChangeCommitted(
         sender As Object,
         e As EventArgs
   ) Handles ComboBoxCallbackNumberDigitsMethod.SelectionChangeCommitted

      TeamQTrace.TraceVerbose(MethodBase.GetCurrentMethod.Name)

      ' SelectedValue is the Integer Id of the chosen list item, and it is compared with the enum
      ' value. The item is edited and EndEdit is called only when they differ, so reselecting the
      ' current method leaves the row untouched.
      If _callbackNumberInputItem.InputMode <> ComboBoxCallbackNumberDigitsMethod.SelectedValue Then

         _callbackNumberInputItem.InputMode = CType(ComboBoxCallbackNumberDigitsMethod.SelectedValue, TeamQInputModes)
         _callbackNumberInputItem.EndEdit()

      End If

      ' Refreshes the digit-count controls for the new method. For example, choosing Variable (Id
      ' 0) disables the count and sets it to 0, while choosing Fixed (Id 1) enables it and loads
      ' the stored count, or 10 if that count is 0.
      prvAdjustCallbackNumberInputControls()

   End Sub

#End Region

#End Region

#Region "Check boxes"

   ''' <summary>
   ''' Sends the newly chosen enabled mode, cast from the list Id (0 No, 1 Yes, 2 If No ANI),
   ''' together with the offer check box state to the handler shared with the check box's MouseUp.
   ''' </summary>
   Private Sub ComboBoxCallbackNumberEnabled_SelectionChangeCommitted(
         sender As Object,
         e As EventArgs
   ) Handles ComboBoxCallbackNumberEnabled.SelectionChangeCommitted

      TeamQTrace.TraceVerbose(MethodBase.GetCurrentMethod.Name)

      prvHandleCallbackNumberEnabledStateChange(
         CType(ComboBoxCallbackNumberEnabled.SelectedValue, TeamQCallbackNumberEnabledModes), CheckBoxOfferCallingPartyEnabled.Checked)

   End Sub

   ''' <summary>
   ''' Only traces. Applying the change is left to MouseUp and KeyUp, so setting Checked in code has
   ''' no side effect.
   ''' </summary>
   Private Sub CheckBoxOfferCallingPartyEnabled_CheckedChanged(
         sender As Object,
         e As EventArgs
   ) Handles CheckBoxOfferCallingPartyEnabled.CheckedChanged

      TeamQTrace.TraceVerbose(MethodBase.GetCurrentMethod.Name & " Checked=" & CheckBoxOfferCallingPartyEnabled.Checked.ToString)

   End Sub

   Private Sub CheckBoxOfferCallingPartyEnabled_KeyUp(
         sender As Object,
         e As KeyEventArgs
   ) Handles CheckBoxOfferCallingPartyEnabled.KeyUp

      TeamQTrace.TraceVerbose(MethodBase.GetCurrentMethod.Name)

      prvCheckBoxWithSeparateLabel_KeyUp(sender, e, LabelOfferCallingPartyEnabled, AddressOf CheckBoxOfferCallingPartyEnabled_MouseUp)

   End Sub

   Private Sub CheckBoxOfferCallingPartyEnabled_LostFocus(
         sender As Object,
         e As EventArgs
   ) Handles CheckBoxOfferCallingPartyEnabled.LostFocus

      TeamQTrace.TraceVerbose(MethodBase.GetCurrentMethod.Name)

      prvCheckBoxWithSeparateLabel_LostFocus(sender, e, LabelOfferCallingPartyEnabled)

   End Sub

   ''' <summary>
   ''' Sends the combo's current mode with the new check box state, so both controls go through the
   ''' same handler with the full pair of values.
   ''' </summary>
   Private Sub CheckBoxOfferCallingPartyEnabled_MouseUp(
         sender As Object,
         e As MouseEventArgs
   ) Handles CheckBoxOfferCallingPartyEnabled.MouseUp

      TeamQTrace.TraceVerbose(MethodBase.GetCurrentMethod.Name)

      prvHandleCallbackNumberEnabledStateChange(CType(ComboBoxCallbackNumberEnabled.SelectedValue,
                       TeamQCallbackNumberEnabledModes), CheckBoxOfferCallingPartyEnabled.Checked)

   End Sub

#End Region

#Region "Numbers"

   ''' <summary>
   ''' Selects the whole value on focus, so a typed digit replaces the number instead of adding to
   ''' it.
   ''' </summary>
   Private Sub NumericUpDownCallbackNumberDigitCount_GotFocus(
         sender As Object,
         e As EventArgs
   ) Handles NumericUpDownCallbackNumberDigitCount.GotFocus

      NumericUpDownCallbackNumberDigitCount.Select(0, NumericUpDownCallbackNumberDigitCount.Text.Length)

   End Sub

   ''' <summary>
   ''' Lets through only the top-row digits, the keypad digits and Escape. Every other key, such as
   ''' Backspace, Delete or a minus sign, is marked handled and its key press is suppressed, so the
   ''' control receives only digit input from the keyboard.
   ''' </summary>
   Private Sub NumericUpDownCallbackNumberDigitCount_KeyDown(
         sender As Object,
         e As KeyEventArgs
   ) Handles NumericUpDownCallbackNumberDigitCount.KeyDown

      TeamQTrace.TraceVerbose(MethodBase.GetCurrentMethod.Name & " KeyCode=" & e.KeyCode.ToString)

      Select Case e.KeyCode

         Case _
               Keys.D0, Keys.D1, Keys.D2, Keys.D3, Keys.D4, Keys.D5, Keys.D6, Keys.D7, Keys.D8, Keys.D9,
               Keys.NumPad1, Keys.NumPad2, Keys.NumPad3, Keys.NumPad4, Keys.NumPad5, Keys.NumPad6, Keys.NumPad7,
               Keys.NumPad8, Keys.NumPad9, Keys.NumPad0, Keys.Escape

            ' Both flags are reset to False explicitly, so an allowed key always reaches the
            ' control.
            e.SuppressKeyPress = False
            e.Handled = False

         Case Else

            e.SuppressKeyPress = True
            e.Handled = True

      End Select

   End Sub

   ''' <summary>
   ''' Also runs when code sets Value, as in prvAdjustCallbackNumberInputControls, so those
   ''' assignments are written back to the input item too.
   ''' </summary>
   Private Sub NumericUpDownCallbackNumberDigitCount_ValueChanged(
         sender As Object,
         e As EventArgs
   ) Handles NumericUpDownCallbackNumberDigitCount.ValueChanged

      TeamQTrace.TraceVerbose(MethodBase.GetCurrentMethod.Name)

      ' The Minimum of 0 and Maximum of 32 set in prvInitializeCallbackNumberInputControls keep
      ' the Decimal in Int32 range for the cast below. The item is written only when the value
      ' actually differs.
      If _callbackNumberInputItem.InputDigitCount <> NumericUpDownCallbackNumberDigitCount.Value Then

         _callbackNumberInputItem.InputDigitCount = CType(NumericUpDownCallbackNumberDigitCount.Value, Int32)
         _callbackNumberInputItem.EndEdit()

      End If

   End Sub

#End Region

#Region "Text boxes"

   ''' <summary>
   ''' Modified is cleared and the ModifiedChanged handler is attached only while the box has focus.
   ''' The user's first edit then flips Modified to True, and that single event enables the
   ''' accept/reject buttons.
   ''' </summary>
   Private Sub TextBoxCallbackNumberLink_GotFocus(
         sender As Object,
         e As EventArgs
   ) Handles TextBoxCallbackNumberLink.GotFocus

      TextBoxCallbackNumberLink.Modified = False
      AddHandler TextBoxCallbackNumberLink.ModifiedChanged, AddressOf TextBoxCallbackNumberLink_ModifiedChanged

   End Sub

   ''' <summary>
   ''' Detaches the handler that GotFocus attached, so ModifiedChanged is handled only during a
   ''' focused editing session.
   ''' </summary>
   Private Sub TextBoxCallbackNumberLink_LostFocus(
         sender As Object,
         e As EventArgs
   ) Handles TextBoxCallbackNumberLink.LostFocus

      RemoveHandler TextBoxCallbackNumberLink.ModifiedChanged, AddressOf TextBoxCallbackNumberLink_ModifiedChanged

   End Sub

   Private Sub TextBoxCallbackNumberLink_ModifiedChanged(
         sender As Object,
         e As EventArgs
   )

      prvEnableAcceptRejectButtons()

   End Sub

   ''' <summary>
   ''' Runs on every text change, including binding refreshes, so the tool tip always follows the
   ''' shown text.
   ''' </summary>
   Private Sub TextBoxCallbackNumberLink_TextChanged(
         sender As Object,
         e As EventArgs
   ) Handles TextBoxCallbackNumberLink.TextChanged

      prvSetTextBoxToolTip(sender)

   End Sub

   ''' <summary>
   ''' Commits the link only if the user changed it. The "^CallbackNumber" pattern and the text go
   ''' to prvHandleInputItemLinkChange, which reports success as a Boolean.
   ''' </summary>
   Private Sub TextBoxCallbackNumberLink_Validating(
         sender As Object,
         e As CancelEventArgs
   ) Handles TextBoxCallbackNumberLink.Validating

      TeamQTrace.TraceVerbose(MethodBase.GetCurrentMethod.Name & " Modified=" & TextBoxCallbackNumberLink.Modified.ToString)

      If TextBoxCallbackNumberLink.Modified Then

         ' When the change fails, this handler moves focus back to the box instead of setting
         ' e.Cancel, as the prompt handlers do. Button states are refreshed in either case.
         If Not prvHandleInputItemLinkChange(_callbackNumberInputItem, "^CallbackNumber", TextBoxCallbackNumberLink.Text) Then

            TextBoxCallbackNumberLink.Focus()

         End If

         prvSetButtonStates()

      End If

   End Sub

   Private Sub TextBoxCallbackNumberPrompt_GotFocus(
         sender As Object,
         e As EventArgs
   ) Handles TextBoxCallbackNumberPrompt.GotFocus

      TextBoxCallbackNumberPrompt.Modified = False
      AddHandler TextBoxCallbackNumberPrompt.ModifiedChanged, AddressOf TextBoxCallbackNumberPrompt_ModifiedChanged

   End Sub

   Private Sub TextBoxCallbackNumberPrompt_LostFocus(
         sender As Object,
         e As EventArgs
   ) Handles TextBoxCallbackNumberPrompt.LostFocus

      RemoveHandler TextBoxCallbackNumberPrompt.ModifiedChanged, AddressOf TextBoxCallbackNumberPrompt_ModifiedChanged

   End Sub

   Private Sub TextBoxCallbackNumberPrompt_ModifiedChanged(
         sender As Object,
         e As EventArgs
   )

      prvEnableAcceptRejectButtons()

   End Sub

   Private Sub TextBoxCallbackNumberPrompt_TextChanged(
         sender As Object,
         e As EventArgs
   ) Handles TextBoxCallbackNumberPrompt.TextChanged

      prvSetTextBoxToolTip(sender)

   End Sub

   ''' <summary>
   ''' Commits a changed prompt name through the shared prompt helper. Setting e.Cancel when it
   ''' fails keeps focus in the box until the name is accepted or edited.
   ''' </summary>
   Private Sub TextBoxCallbackNumberPrompt_Validating(
         sender As Object,
         e As CancelEventArgs
   ) Handles TextBoxCallbackNumberPrompt.Validating

      TeamQTrace.TraceVerbose(MethodBase.GetCurrentMethod.Name & " Modified=" & TextBoxCallbackNumberPrompt.Modified.ToString)

      If TextBoxCallbackNumberPrompt.Modified Then

         If Not prvHandleInputItemPromptChange(
               TextBoxCallbackNumberPrompt.Text, _callbackNumberPromptSpeechItem, _callbackNumberInputItem, False
         ) Then

            e.Cancel = True

         End If

      End If

   End Sub

   Private Sub TextBoxCallbackNumberValidation_GotFocus(
         sender As Object,
         e As EventArgs
   ) Handles TextBoxCallbackNumberValidation.GotFocus

      TextBoxCallbackNumberValidation.Modified = False
      AddHandler TextBoxCallbackNumberValidation.ModifiedChanged, AddressOf TextBoxCallbackNumberValidation_ModifiedChanged

   End Sub

   Private Sub TextBoxCallbackNumberValidation_LostFocus(
         sender As Object,
         e As EventArgs
   ) Handles TextBoxCallbackNumberValidation.LostFocus

      RemoveHandler TextBoxCallbackNumberValidation.ModifiedChanged, AddressOf TextBoxCallbackNumberValidation_ModifiedChanged

   End Sub

   Private Sub TextBoxCallbackNumberValidation_ModifiedChanged(
         sender As Object,
         e As EventArgs
   )

      prvEnableAcceptRejectButtons()

   End Sub

   Private Sub TextBoxCallbackNumberValidation_TextChanged(
         sender As Object,
         e As EventArgs
   ) Handles TextBoxCallbackNumberValidation.TextChanged

      prvSetTextBoxToolTip(sender)

   End Sub

   ''' <summary>
   ''' The validation template is stored exactly as typed, with no check, and EndEdit commits it
   ''' before the buttons are refreshed.
   ''' </summary>
   Private Sub TextBoxCallbackNumberValidation_Validating(
         sender As Object,
         e As CancelEventArgs
   ) Handles TextBoxCallbackNumberValidation.Validating

      TeamQTrace.TraceVerbose(
         MethodBase.GetCurrentMethod.Name & " Modified=" & TextBoxCallbackNumberValidation.Modified.ToString)

      If TextBoxCallbackNumberValidation.Modified Then

         With _callbackNumberInputItem

            .ValidationTemplate = TextBoxCallbackNumberValidation.Text
            .EndEdit()

         End With

         prvSetButtonStates()

      End If

   End Sub

   Private Sub TextBoxOfferCallingPartyPreface_GotFocus(
         sender As Object,
         e As EventArgs
   ) Handles TextBoxOfferCallingPartyPreface.GotFocus

      TextBoxOfferCallingPartyPreface.Modified = False
      AddHandler TextBoxOfferCallingPartyPreface.ModifiedChanged, AddressOf TextBoxOfferCallingPartyPreface_ModifiedChanged

   End Sub

   Private Sub TextBoxOfferCallingPartyPreface_LostFocus(
         sender As Object,
         e As EventArgs
   ) Handles TextBoxOfferCallingPartyPreface.LostFocus

      RemoveHandler TextBoxOfferCallingPartyPreface.ModifiedChanged, AddressOf TextBoxOfferCallingPartyPreface_ModifiedChanged

   End Sub

   Private Sub TextBoxOfferCallingPartyPreface_ModifiedChanged(
         sender As Object,
         e As EventArgs
   )

      prvEnableAcceptRejectButtons()

   End Sub

   Private Sub TextBoxOfferCallingPartyPreface_TextChanged(
         sender As Object,
         e As EventArgs
   ) Handles TextBoxOfferCallingPartyPreface.TextChanged

      prvSetTextBoxToolTip(sender)

   End Sub

   ''' <summary>
   ''' The preface uses the offer input item, like the offer prompt, but its own speech item and the
   ''' False flag.
   ''' </summary>
   Private Sub TextBoxOfferCallingPartyPreface_Validating(
         sender As Object,
         e As CancelEventArgs
   ) Handles TextBoxOfferCallingPartyPreface.Validating

      TeamQTrace.TraceVerbose(MethodBase.GetCurrentMethod.Name & " Modified=" & TextBoxOfferCallingPartyPreface.Modified.ToString)

      If TextBoxOfferCallingPartyPreface.Modified Then

         If Not prvHandleInputItemPromptChange(
               TextBoxOfferCallingPartyPreface.Text, _callbackNumberOfferAniPrefaceSpeechItem,
               _callbackNumberOfferAniInputItem, False
         ) Then

            e.Cancel = True

         End If

      End If

   End Sub

   Private Sub TextBoxOfferCallingPartyPrompt_GotFocus(
         sender As Object,
         e As EventArgs
   ) Handles TextBoxOfferCallingPartyPrompt.GotFocus

      TextBoxOfferCallingPartyPrompt.Modified = False
      AddHandler TextBoxOfferCallingPartyPrompt.ModifiedChanged, AddressOf TextBoxOfferCallingPartyPrompt_ModifiedChanged

   End Sub

   Private Sub TextBoxOfferCallingPartyPrompt_LostFocus(
         sender As Object,
         e As EventArgs
   ) Handles TextBoxOfferCallingPartyPrompt.LostFocus

      RemoveHandler TextBoxOfferCallingPartyPrompt.ModifiedChanged, AddressOf TextBoxOfferCallingPartyPrompt_ModifiedChanged

   End Sub

   Private Sub TextBoxOfferCallingPartyPrompt_ModifiedChanged(
         sender As Object,
         e As EventArgs
   )

      prvEnableAcceptRejectButtons()

   End Sub

   Private Sub TextBoxOfferCallingPartyPrompt_TextChanged(
         sender As Object,
         e As EventArgs
   ) Handles TextBoxOfferCallingPartyPrompt.TextChanged

      prvSetTextBoxToolTip(sender)

   End Sub

   ''' <summary>
   ''' Uses the same speech item, input item and True flag as the offer prompt picker button, so
   ''' typing a name and picking one update the same items.
   ''' </summary>
   Private Sub TextBoxOfferCallingPartyPrompt_Validating(
         sender As Object,
         e As CancelEventArgs
   ) Handles TextBoxOfferCallingPartyPrompt.Validating

      TeamQTrace.TraceVerbose(MethodBase.GetCurrentMethod.Name & " Modified=" & TextBoxOfferCallingPartyPrompt.Modified.ToString)

      If TextBoxOfferCallingPartyPrompt.Modified Then

         If Not prvHandleInputItemPromptChange(
               TextBoxOfferCallingPartyPrompt.Text, _callbackNumberOfferAniPromptSpeechItem,
               _callbackNumberOfferAniInputItem, True
         ) Then

            e.Cancel = True

         End If

      End If

   End Sub

#End Region

#End Region

#Region "Private methods"

#Region "Initialization methods"

   ''' <summary>
   ''' Sets tool tips, the two combo lists and the one-way bindings. It returns at once when
   ''' ComboBoxCallbackNumberEnabled has not been created yet, so it can be called before the
   ''' designer's controls exist without failing.
   ''' </summary>
   Private Sub prvInitializeCallbackNumberInputControls()

      Dim methodsDataSource As ArrayList,
         enabledDataSource As ArrayList

      TeamQTrace.TraceVerbose(MethodBase.GetCurrentMethod.Name)

      If ComboBoxCallbackNumberEnabled Is Nothing Then Exit Sub

      With m_FormToolTips

         .SetToolTip(LabelCallbackNumberConfirm, "Whether to confirm callback number input with callers.")
         .SetToolTip(LabelCallbackNumberDigitCount, "Number of digits to use for Fixed and Maximum digit methods.")
         .SetToolTip(LabelCallbackNumberDigitsMethod, "Method used for restricting the number of digits input by callers.")
         .SetToolTip(LabelCallbackNumberEnabled, "Whether to prompt callers for a callback number.")
         .SetToolTip(LabelCallbackNumberLink, "Hyperlink to attach to the callback number for agent usage.")
         .SetToolTip(LabelCallbackNumberPrompt, "Callback number prompt phrase.")
         .SetToolTip(LabelCallbackNumberValidation, "Pattern matching input validation template.")
         .SetToolTip(LabelOfferCallingPartyEnabled, "Whether to offer the received calling party telephone number to callers for use as the callback number.")
         .SetToolTip(LabelOfferCallingPartyPreface, "Phrase to speak prior to the calling party telephone number.")
         .SetToolTip(LabelOfferCallingPartyPrompt, "Offer calling party prompt phrase.")

      End With

      ' Hostage to the ordinal values of these ComboBox item lists

      enabledDataSource = New ArrayList

      With enabledDataSource

         ' prvAdjustCallbackNumberInputControls sets SelectedValue to these Ids directly: 0 when
         ' disabled, 1 for Yes and 2 for If No ANI.
         .Add(New structComboBoxItem("No", 0))
         .Add(New structComboBoxItem("Yes", 1))
         .Add(New structComboBoxItem("If No ANI", 2))

      End With

      With ComboBoxCallbackNumberEnabled

         .DisplayMember = "Name"
         .ValueMember = "Id"
         .DataSource = enabledDataSource

      End With

      methodsDataSource = New ArrayList

      With methodsDataSource

         ' InputMode is compared with TeamQInputModes.Variable to disable the digit count, so
         ' Variable must keep Id 0 here.
         .Add(New structComboBoxItem("Variable", 0))
         .Add(New structComboBoxItem("Fixed", 1))
         .Add(New structComboBoxItem("Maximum", 2))

      End With

      With ComboBoxCallbackNumberDigitsMethod

         .DisplayMember = "Name"
         .ValueMember = "Id"
         .DataSource = methodsDataSource
         ' Formatting is on and the null value is 0, so a missing InputMode shows the Variable
         ' entry. Item(0) on the next line is the binding just added, as long as no other binding
         ' is added to this combo before it.
         .DataBindings.Add("SelectedValue", _callbackNumberInputItem, "InputMode", True, DataSourceUpdateMode.Never, 0)
         AddHandler .DataBindings.Item(0).Format, AddressOf prvFormatEnumToInt

      End With

      With NumericUpDownCallbackNumberDigitCount

         ' A count of 0 is allowed because the Variable method sets the count to 0. Up to 32
         ' digits can be requested.
         .Minimum = 0
         .Maximum = 32
         ' Formatting is off here and a missing InputDigitCount shows 0.
         .DataBindings.Add("Value", _callbackNumberInputItem, "InputDigitCount", False, DataSourceUpdateMode.Never, 0)

      End With

      With TextBoxCallbackNumberLink

         ' The DisplayTag text is shown through prvFormatDisplayTagLink, and a missing value shows
         ' an empty string.
         .DataBindings.Add("Text", _callbackNumberInputItem, "DisplayTag", True, DataSourceUpdateMode.Never, String.Empty)
         AddHandler .DataBindings.Item(0).Format, AddressOf prvFormatDisplayTagLink

      End With

      With TextBoxCallbackNumberPrompt

         .DataBindings.Add("Text", _callbackNumberPromptSpeechItem, "PhraseName", False, DataSourceUpdateMode.Never, String.Empty)
         ' All three phrase boxes share m_phraseNamesAutoCompleteSource and only suggest names.
         ' Typed text is still checked when the box is validated.
         .AutoCompleteMode = AutoCompleteMode.Suggest
         .AutoCompleteSource = AutoCompleteSource.CustomSource
         .AutoCompleteCustomSource = m_phraseNamesAutoCompleteSource

      End With

      With TextBoxCallbackNumberValidation

         .DataBindings.Add("Text", _callbackNumberInputItem, "ValidationTemplate", False, DataSourceUpdateMode.Never, String.Empty)

      End With

      With TextBoxOfferCallingPartyPreface

         .DataBindings.Add("Text", _callbackNumberOfferAniPrefaceSpeechItem, "PhraseName", False, DataSourceUpdateMode.Never, String.Empty)
         .AutoCompleteMode = AutoCompleteMode.Suggest
         .AutoCompleteSource = AutoCompleteSource.CustomSource
         .AutoCompleteCustomSource = m_phraseNamesAutoCompleteSource

      End With

      With TextBoxOfferCallingPartyPrompt

         .DataBindings.Add("Text", _callbackNumberOfferAniPromptSpeechItem, "PhraseName", False, DataSourceUpdateMode.Never, String.Empty)
         .AutoCompleteMode = AutoCompleteMode.Suggest
         .AutoCompleteSource = AutoCompleteSource.CustomSource
         .AutoCompleteCustomSource = m_phraseNamesAutoCompleteSource

      End With

   End Sub

   ''' <summary>
   ''' Turns the bound items into control states. The enabled panel requires a queue item at list
   ''' position 2, and the options panel also requires that item to be an ActionList. The enabled
   ''' combo first falls back to No (0) and moves to Yes or If No ANI only when the options panel is
   ''' on.
   ''' </summary>
   Private Sub prvAdjustCallbackNumberInputControls()

      Dim addActionListItemPending As Boolean = False,
         ex As Exception

      TeamQTrace.TraceVerbose(MethodBase.GetCurrentMethod.Name)

      If ComboBoxCallbackNumberEnabled Is Nothing Then Exit Sub

      ComboBoxCallbackNumberEnabled.SelectedValue = 0

      ' An unset Guid equals Nothing, so this is True for Guid.Empty, which the filter method
      ' assigns when the current queue has no item at position 2.
      If _callbackNumberQueueActionItem.GUID = Nothing Then

         TableLayoutPanelCallbackEnabled.Enabled = False

      Else

         TableLayoutPanelCallbackEnabled.Enabled = True

         If _callbackNumberQueueActionItem.ActionType = TeamQActionTypes.ActionList Then

            addActionListItemPending = True

         End If

      End If

      If Not addActionListItemPending Then

         TableLayoutPanelCallbackOptions.Enabled = False

      Else

         TableLayoutPanelCallbackOptions.Enabled = True

      End If

      ' A VB String compared with Nothing is also equal when it is empty, so an empty
      ' ConfirmPrompt leaves confirm unchecked.
      If _callbackNumberInputItem.ConfirmPrompt = Nothing Then

         CheckBoxCallbackNumberConfirm.Checked = False

      Else

         CheckBoxCallbackNumberConfirm.Checked = True

      End If

      ' For example, InputCallbackNumberIfNone with a parameter gives If No ANI (2) and disables
      ' the offer group. Without a parameter it gives Yes (1) with the offer left unchecked.
      ' InputCallbackNumber gives Yes (1) with the offer checked.
      Select Case _callbackNumberActionItem.ActionType

         Case TeamQActionTypes.InputCallbackNumberIfNone

            If String.IsNullOrEmpty(_callbackNumberActionItem.ActionParameter) Then

               If addActionListItemPending Then ComboBoxCallbackNumberEnabled.SelectedValue = 1
               GroupBoxOfferCallingParty.Enabled = True
               CheckBoxOfferCallingPartyEnabled.Checked = False

            Else

               If addActionListItemPending Then ComboBoxCallbackNumberEnabled.SelectedValue = 2
               GroupBoxOfferCallingParty.Enabled = False
               CheckBoxOfferCallingPartyEnabled.Checked = False

            End If

         Case TeamQActionTypes.InputCallbackNumber

            If addActionListItemPending Then ComboBoxCallbackNumberEnabled.SelectedValue = 1
            GroupBoxOfferCallingParty.Enabled = True
            CheckBoxOfferCallingPartyEnabled.Checked = True

         Case Else

            ComboBoxCallbackNumberEnabled.SelectedValue = 0
            GroupBoxOfferCallingParty.Enabled = True
            CheckBoxOfferCallingPartyEnabled.Checked = False

      End Select

      ' The preface and prompt panels follow the offer check box as it was just set, so they are
      ' enabled only for InputCallbackNumber.
      If CheckBoxOfferCallingPartyEnabled.Checked Then

         TableLayoutPanelOfferCallingPartyPreface.Enabled = True
         TableLayoutPanelOfferCallingPartyPrompt.Enabled = True

      Else

         TableLayoutPanelOfferCallingPartyPreface.Enabled = False
         TableLayoutPanelOfferCallingPartyPrompt.Enabled = False

      End If

      ' These Value assignments raise ValueChanged, which writes the count back to the input item.
      If _callbackNumberInputItem.InputMode = TeamQInputModes.Variable Then

         LabelCallbackNumberDigitCount.Enabled = False
         NumericUpDownCallbackNumberDigitCount.Enabled = False
         NumericUpDownCallbackNumberDigitCount.Value = 0

      Else

         LabelCallbackNumberDigitCount.Enabled = True
         NumericUpDownCallbackNumberDigitCount.Enabled = True

         Try

            ' Reads the DataRowVersion.Original count from the input item's row, not the pending
            ' edit. If no row matches, or the row has no original version, the exception is
            ' swallowed and the current value stays.
            NumericUpDownCallbackNumberDigitCount.Value = CDec(
               m_InputItemsDataTable.Select(
                  "GUID='" & _callbackNumberInputItem.GUID.ToString & "'"
               )(0).Item("InputDigitCount", DataRowVersion.Original)
            )

         Catch ex

         End Try

         ' A count of 0 becomes 10. For example, moving from Variable to Fixed on a row stored
         ' with count 0 shows 10 and stores it through ValueChanged.
         If NumericUpDownCallbackNumberDigitCount.Value = 0 Then NumericUpDownCallbackNumberDigitCount.Value = 10

      End If

   End Sub

   ''' <summary>
   ''' Adds a new action list named after the queue, for example "Sales CallbackNumber" for queue ID
   ''' "Sales", and links it from the queue's action list at position 2. That is the position
   ''' prvSetCallbackNumberQueueActionItemFilter searches for. The Rows.Add values are positional
   ''' and must match each table's column order.
   ''' </summary>
   Private Sub prvCreateCallbackNumberInputActionList(queueID As String, queueActionListGuid As Guid)

      Dim callbackNumberActionListGUID As Guid

      TeamQTrace.TraceVerbose(MethodBase.GetCurrentMethod.Name)

      callbackNumberActionListGUID = Guid.NewGuid
      m_ActionListsDataTable.Rows.Add(callbackNumberActionListGUID, queueID & " CallbackNumber", "Auto-generated")
      ' The action type is 0 cast to TeamQActionTypes, and the new list's GUID becomes this item's
      ' action target.
      m_ActionListItemsDataTable.Rows.Add(Guid.NewGuid, queueActionListGuid, 2, CType(0, TeamQActionTypes), callbackNumberActionListGUID, Nothing)

   End Sub

   ''' <summary>
   ''' Each of these initializers replaces its field with a new bound object owned by this form. Any
   ''' existing control binding still holds the earlier instance, so they must run before the
   ''' bindings are created.
   ''' </summary>
   Private Sub prvInitializeCallbackNumberActionList()

      TeamQTrace.TraceVerbose(MethodBase.GetCurrentMethod.Name)
      _callbackNumberActionList = New BoundActionList(Me)
      TeamQTrace.TraceVerbose(MethodBase.GetCurrentMethod.Name & " Exit")

   End Sub

   Private Sub prvInitializeCallbackNumberQueueActionItem()

      TeamQTrace.TraceVerbose(MethodBase.GetCurrentMethod.Name)
      _callbackNumberQueueActionItem = New BoundActionListItem(Me)
      TeamQTrace.TraceVerbose(MethodBase.GetCurrentMethod.Name & " Exit")

   End Sub

   Private Sub prvInitializeCallbackNumberInputActionItem()

      TeamQTrace.TraceVerbose(MethodBase.GetCurrentMethod.Name)
      _callbackNumberActionItem = New BoundActionListItem(Me)
      TeamQTrace.TraceVerbose(MethodBase.GetCurrentMethod.Name & " Exit")

   End Sub


   ''' <summary>
   ''' prvInitializeCallbackNumberInputControls binds the combo, digit count, link and validation
   ''' controls to this object.
   ''' </summary>
   Private Sub prvInitializeCallbackNumberInputItem()

      TeamQTrace.TraceVerbose(MethodBase.GetCurrentMethod.Name)
      _callbackNumberInputItem = New BoundInputItem(Me)
      TeamQTrace.TraceVerbose(MethodBase.GetCurrentMethod.Name & " Exit")

   End Sub

   Private Sub prvInitializeCallbackNumberOfferAniInputItem()

      TeamQTrace.TraceVerbose(MethodBase.GetCurrentMethod.Name)
      _callbackNumberOfferAniInputItem = New BoundInputItem(Me)
      TeamQTrace.TraceVerbose(MethodBase.GetCurrentMethod.Name & " Exit")

   End Sub

   ''' <summary>
   ''' The callback prompt text box binds its PhraseName to this object.
   ''' </summary>
   Private Sub prvInitializeCallbackNumberPromptSpeechItem()

      TeamQTrace.TraceVerbose(MethodBase.GetCurrentMethod.Name)
      _callbackNumberPromptSpeechItem = New BoundSpeechItem(Me)
      TeamQTrace.TraceVerbose(MethodBase.GetCurrentMethod.Name & " Exit")

   End Sub

   Private Sub prvInitializeCallbackNumberOfferAniPrefaceSpeechItem()

      TeamQTrace.TraceVerbose(MethodBase.GetCurrentMethod.Name)
      _callbackNumberOfferAniPrefaceSpeechItem = New BoundSpeechItem(Me)
      TeamQTrace.TraceVerbose(MethodBase.GetCurrentMethod.Name & " Exit")

   End Sub

   Private Sub prvInitializeCallbackNumberOfferAniPromptSpeechItem()

      TeamQTrace.TraceVerbose(MethodBase.GetCurrentMethod.Name)
      _callbackNumberOfferAniPromptSpeechItem = New BoundSpeechItem(Me)
      TeamQTrace.TraceVerbose(MethodBase.GetCurrentMethod.Name & " Exit")

   End Sub

#End Region

#Region "Property setters"

   ''' <summary>
   ''' Points the queue action item at the row in the current queue's action list whose ListItem is
   ''' 2, or Guid.Empty when there are no queues or no such row.
   ''' prvAdjustCallbackNumberInputControls tests that GUID to enable the panel.
   ''' </summary>
   Private Sub prvSetCallbackNumberQueueActionItemFilter()

      Dim matches As DataRow()

      TeamQTrace.TraceVerbose(MethodBase.GetCurrentMethod.Name)

      If m_QueuesBindingSource.Count = 0 Then

         _callbackNumberQueueActionItem.GUID = Guid.Empty

      Else

         ' The current queue's QueueActionList value is quoted into a DataTable filter expression,
         ' and only the first match is used.
         matches = m_ActionListItemsDataTable.Select(
            "ListItem = 2 AND ActionListGuid = '" & CType(m_QueuesBindingSource.Current, DataRowView)("QueueActionList").ToString & "'")

         If matches.Count > 0 Then

            _callbackNumberQueueActionItem.GUID = CType(matches(0)("GUID"), Guid)

         Else

            _callbackNumberQueueActionItem.GUID = Guid.Empty

         End If

      End If

      TeamQTrace.TraceVerbose(MethodBase.GetCurrentMethod.Name & " " & _callbackNumberQueueActionItem.GUID.ToString)

   End Sub

   ''' <summary>
   ''' Must run after prvSetCallbackNumberQueueActionItemFilter, because it follows that item's
   ''' ActionGuid. It falls back to Guid.Empty when the item is missing or its ActionGuid is unset.
   ''' </summary>
   Private Sub prvSetCallbackNumberActionListFilter()

      TeamQTrace.TraceVerbose(MethodBase.GetCurrentMethod.Name)

      If _callbackNumberQueueActionItem Is Nothing OrElse _callbackNumberQueueActionItem.ActionGuid = Nothing Then

         _callbackNumberActionList.GUID = Guid.Empty

      Else

         _callbackNumberActionList.GUID = _callbackNumberQueueActionItem.ActionGuid

      End If

      TeamQTrace.TraceVerbose(MethodBase.GetCurrentMethod.Name & " " & _callbackNumberActionList.GUID.ToString)

   End Sub

#End Region

#End Region

#End Region

End Class
