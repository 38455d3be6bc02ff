' Keeps the User0 and User1 caller-input controls in step with bound data items, and lets the user
' edit them. A chain of filter methods sets each bound item's GUID from the one before it. The
' order is: the current queue's ListItem=5 action item, its action list, that list's items, the
' ListItem=0 input action item, the input item, and finally the prompt speech item. The controls
' are bound with DataSourceUpdateMode.Never, so they only display the items. Edits are copied back
' by hand in Validating, ValueChanged or MouseUp handlers, each followed by EndEdit. Text boxes
' listen to ModifiedChanged only while focused, so that the first edit enables the accept and
' reject buttons.
Option Explicit On
Imports System.Windows.Forms
Imports System.Net.WebUtility

Imports BELNETIA.TeamQClient


Partial Public Class ManageQueuesForm
	Inherits Form


#Region " Set/Adjust Grids Filters "

	''' <summary>
	''' With no selection input GUID, the menu items lose their input and the grid is unbound.
	''' Otherwise the menu items are filtered to that input, and the grid is bound to them and
	''' repainted. Each grid step checks for Nothing, so the method can run before the grid exists.
	''' </summary>
	Private Sub prvSetSelectionMenuItemsFilter()
		TeamQTrace.TraceVerbose(Reflection.MethodBase.GetCurrentMethod.Name)

		If _selectionInputItem.GUID = Nothing Then
			_selectionMenuItems.InputGuid = Nothing
			If DataGridViewInputSelectionChoices IsNot Nothing Then
				DataGridViewInputSelectionChoices.DataSource = Nothing
			End If
		Else
			_selectionMenuItems.InputGuid = _selectionInputItem.GUID
			If DataGridViewInputSelectionChoices IsNot Nothing Then
				DataGridViewInputSelectionChoices.DataSource = _selectionMenuItems.Items
			End If
			If DataGridViewInputSelectionChoices IsNot Nothing Then
				DataGridViewInputSelectionChoices.Refresh()
			End If
		End If

		TeamQTrace.TraceVerbose(Reflection.MethodBase.GetCurrentMethod.Name & " " & _selectionMenuItems.InputGuid.ToString)

	End Sub

#End Region

#Region " Handle User ComboBox Events "

#End Region

#Region " Handle User0 Object Events "

	''' <summary>
	''' Runs for both the prompt-select button and the link-build button. The chosen phrase name
	''' goes through the same prompt routine as typed text. Nothing is changed when prvSelectPhrase
	''' returns Nothing.
	''' </summary>
	Private Sub ButtonSelectUser0Prompt_Click(sender As Object, e As EventArgs) Handles ButtonSelectUser0Prompt.Click, ButtonBuildUser0Link.Click
		TeamQTrace.TraceVerbose(Reflection.MethodBase.GetCurrentMethod.Name)

		Dim playAudioItem As TeamQPhraseItem = prvSelectPhrase(TextBoxUser0Prompt.Text)
		If playAudioItem IsNot Nothing Then
			prvHandleInputItemPromptChange(playAudioItem.PhraseName, _user0PromptSpeechItem, _user0InputItem, False)
			TextBoxUser0Prompt.Focus()
		End If
	End Sub

	''' <summary>
	''' Only traces; the confirm state is written to the input item in the MouseUp handler.
	''' </summary>
	Private Sub CheckBoxUser0Confirm_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBoxUser0Confirm.CheckedChanged
		TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name & " Checked=" & CheckBoxUser0Confirm.Checked.ToString)
	End Sub

	''' <summary>
	''' Passes the MouseUp handler to the shared helper, so that a keyboard toggle can reach the
	''' same state update as a mouse click.
	''' </summary>
	Private Sub CheckBoxUser0Confirm_KeyUp(sender As Object, e As KeyEventArgs) Handles CheckBoxUser0Confirm.KeyUp
		TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name)
		prvCheckBoxWithSeparateLabel_KeyUp(sender, e, LabelUser0Confirm, AddressOf CheckBoxUser0Confirm_MouseUp)
	End Sub

	''' <summary>
	''' The helper is given the separate label that belongs to this checkbox.
	''' </summary>
	Private Sub CheckBoxUser0Confirm_LostFocus(sender As Object, e As EventArgs) Handles CheckBoxUser0Confirm.LostFocus
		TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name)
		prvCheckBoxWithSeparateLabel_LostFocus(sender, e, LabelUser0Confirm)
	End Sub

	''' <summary>
	''' This is where the confirm choice reaches _user0InputItem. CheckedChanged writes nothing.
	''' </summary>
	Private Sub CheckBoxUser0Confirm_MouseUp(sender As Object, e As MouseEventArgs) Handles CheckBoxUser0Confirm.MouseUp
		prvHandleConfirmInputStateChange(CheckBoxUser0Confirm, _user0InputItem)
	End Sub

	Private Sub CheckBoxUser0Enabled_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBoxUser0Enabled.CheckedChanged
		TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name & " Checked=" & CheckBoxUser0Enabled.Checked.ToString)
	End Sub

	Private Sub CheckBoxUser0Enabled_KeyUp(sender As Object, e As KeyEventArgs) Handles CheckBoxUser0Enabled.KeyUp
		TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name)
		prvCheckBoxWithSeparateLabel_KeyUp(sender, e, LabelUser0Enabled, AddressOf CheckBoxUser0Enabled_MouseUp)
	End Sub

	Private Sub CheckBoxUser0Enabled_LostFocus(sender As Object, e As EventArgs) Handles CheckBoxUser0Enabled.LostFocus
		TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name)
		prvCheckBoxWithSeparateLabel_LostFocus(sender, e, LabelUser0Enabled)
	End Sub

	''' <summary>
	''' After the enable state is applied, the controls are adjusted again, so that the options
	''' panel follows the new ActionType.
	''' </summary>
	Private Sub CheckBoxUser0Enabled_MouseUp(sender As Object, e As MouseEventArgs) Handles CheckBoxUser0Enabled.MouseUp
		prvHandleEnableInputStateChange(CheckBoxUser0Enabled, TeamQInputTypes.User0, _user0ActionListItems, _user0QueueActionItem, _user0InputActionItem, _user0InputItem, 0)
		prvAdjustUser0InputControls()
	End Sub

	''' <summary>
	''' SelectionChangeCommitted is raised only by a user choice, not when the binding sets
	''' SelectedValue. For example, picking "Fixed" (Id 1) stores 1 in InputMode, and the adjust
	''' call then enables the digit count.
	''' </summary>
	Private Sub ComboBoxUser0DigitsMethod_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles ComboBoxUser0DigitsMethod.SelectionChangeCommitted
		TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name)

		' The write and EndEdit are skipped when the value is unchanged.
		If _user0InputItem.InputMode <> ComboBoxUser0DigitsMethod.SelectedValue Then
			_user0InputItem.InputMode = CInt(ComboBoxUser0DigitsMethod.SelectedValue)
			_user0InputItem.EndEdit()
		End If

		prvAdjustUser0InputControls()
	End Sub

	Private Sub NumericUpDownUser0DigitCount_GotFocus(sender As Object, e As EventArgs) Handles NumericUpDownUser0DigitCount.GotFocus
		' Selects all the text on entry, so typed digits replace the current count instead of
		' adding to it.
		NumericUpDownUser0DigitCount.Select(0, NumericUpDownUser0DigitCount.Text.Length)
	End Sub

	Private Sub NumericUpDownUser0DigitCount_KeyDown(sender As Object, e As KeyEventArgs) Handles NumericUpDownUser0DigitCount.KeyDown
		' Only Escape and the main-row and keypad digits get through. Every other key, Backspace
		' and the arrows included, is suppressed, so the count changes by typing digits within the
		' control's 0–32 range.
		TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name & " KeyCode=" & e.KeyCode.ToString)

		Select Case e.KeyCode
			Case Keys.Escape,
						   Keys.D0, Keys.D1, Keys.D2, Keys.D3, Keys.D4,
						   Keys.D5, Keys.D6, Keys.D7, Keys.D8, Keys.D9,
						   Keys.NumPad0, Keys.NumPad1, Keys.NumPad2, Keys.NumPad3, Keys.NumPad4,
						   Keys.NumPad5, Keys.NumPad6, Keys.NumPad7, Keys.NumPad8, Keys.NumPad9

				e.SuppressKeyPress = False
				e.Handled = False

			Case Else
				e.SuppressKeyPress = True
				e.Handled = True

		End Select
	End Sub

	''' <summary>
	''' Also fires when prvAdjustUser0InputControls forces the value to 0 or 1. That forced value is
	''' then written to InputDigitCount and committed like a user edit.
	''' </summary>
	Private Sub NumericUpDownUser0DigitCount_ValueChanged(sender As Object, e As EventArgs) Handles NumericUpDownUser0DigitCount.ValueChanged
		TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name)
		If _user0InputItem.InputDigitCount <> NumericUpDownUser0DigitCount.Value Then
			_user0InputItem.InputDigitCount = CInt(NumericUpDownUser0DigitCount.Value)
			_user0InputItem.EndEdit()
		End If
	End Sub

	''' <summary>
	''' Clearing Modified means only edits made during this focus count. The handler is attached on
	''' each GotFocus and removed on each LostFocus, so it is never attached twice.
	''' </summary>
	Private Sub TextBoxUser0Link_GotFocus(sender As Object, e As EventArgs) Handles TextBoxUser0Link.GotFocus
		TextBoxUser0Link.Modified = False ' To Reset ModifiedChanged event
		AddHandler TextBoxUser0Link.ModifiedChanged, AddressOf TextBoxUser0Link_ModifiedChanged
	End Sub

	Private Sub TextBoxUser0Link_LostFocus(sender As Object, e As EventArgs) Handles TextBoxUser0Link.LostFocus
		RemoveHandler TextBoxUser0Link.ModifiedChanged, AddressOf TextBoxUser0Link_ModifiedChanged
	End Sub

	''' <summary>
	''' Modified changes from False to True on the first edit after focus, which raises this event
	''' once and enables the accept and reject buttons.
	''' </summary>
	Private Sub TextBoxUser0Link_ModifiedChanged(sender As Object, e As EventArgs)
		prvEnableAcceptRejectButtons()
	End Sub

	''' <summary>
	''' The tooltip is refreshed on every text change, including changes made by the binding.
	''' </summary>
	Private Sub TextBoxUser0Link_TextChanged(sender As Object, e As EventArgs) Handles TextBoxUser0Link.TextChanged
		prvSetTextBoxToolTip(sender)
	End Sub

	''' <summary>
	''' Only text typed since focus is applied. When the link change is refused, focus is put back
	''' in the box but validation is not cancelled. The button states are refreshed either way.
	''' </summary>
	Private Sub TextBoxUser0Link_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles TextBoxUser0Link.Validating
		Dim rowValue As New TeamQGridValue

		If TextBoxUser0Link.Modified Then
			If prvHandleInputItemLinkChange(_user0InputItem, "^User0", TextBoxUser0Link.Text) = False Then
				TextBoxUser0Link.Focus()
			End If
			prvSetButtonStates()
		End If
	End Sub

	Private Sub TextBoxUser0Prompt_GotFocus(sender As Object, e As EventArgs) Handles TextBoxUser0Prompt.GotFocus
		TextBoxUser0Prompt.Modified = False ' To Reset ModifiedChanged event
		AddHandler TextBoxUser0Prompt.ModifiedChanged, AddressOf TextBoxUser0Prompt_ModifiedChanged
	End Sub

	Private Sub TextBoxUser0Prompt_LostFocus(sender As Object, e As EventArgs) Handles TextBoxUser0Prompt.LostFocus
		RemoveHandler TextBoxUser0Prompt.ModifiedChanged, AddressOf TextBoxUser0Prompt_ModifiedChanged
	End Sub

	Private Sub TextBoxUser0Prompt_ModifiedChanged(sender As Object, e As EventArgs)
		prvEnableAcceptRejectButtons()
	End Sub

	Private Sub TextBoxUser0Prompt_TextChanged(sender As Object, e As EventArgs) Handles TextBoxUser0Prompt.TextChanged
		prvSetTextBoxToolTip(sender)
	End Sub

	Private Sub TextBoxUser0Prompt_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles TextBoxUser0Prompt.Validating
		TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name & " Modified=" & TextBoxUser0Prompt.Modified.ToString)
		' Same rule as the link box: only text typed since focus is applied. If the change is
		' rejected, validation is cancelled and focus stays in the box.
		If TextBoxUser0Prompt.Modified Then
			If prvHandleInputItemPromptChange(TextBoxUser0Prompt.Text, _user0PromptSpeechItem, _user0InputItem, False) = False Then
				e.Cancel = True
			End If
		End If
	End Sub

	''' <summary>
	''' Attaches the ModifiedChanged handler only for the time this box has focus, the same pairing
	''' as the link and prompt boxes.
	''' </summary>
	Private Sub TextBoxUser0Validation_GotFocus(sender As Object, e As EventArgs) Handles TextBoxUser0Validation.GotFocus
		TextBoxUser0Validation.Modified = False ' To Reset ModifiedChanged event
		AddHandler TextBoxUser0Validation.ModifiedChanged, AddressOf TextBoxUser0Validation_ModifiedChanged
	End Sub

	Private Sub TextBoxUser0Validation_LostFocus(sender As Object, e As EventArgs) Handles TextBoxUser0Validation.LostFocus
		RemoveHandler TextBoxUser0Validation.ModifiedChanged, AddressOf TextBoxUser0Validation_ModifiedChanged
	End Sub

	Private Sub TextBoxUser0Validation_ModifiedChanged(sender As Object, e As EventArgs)
		prvEnableAcceptRejectButtons()
	End Sub

	Private Sub TextBoxUser0Validation_TextChanged(sender As Object, e As EventArgs) Handles TextBoxUser0Validation.TextChanged
		prvSetTextBoxToolTip(sender)
	End Sub

	''' <summary>
	''' The template text is stored as typed, with no check here; empty text is stored too. It is
	''' then committed and the button states are refreshed.
	''' </summary>
	Private Sub TextBoxUser0Validation_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles TextBoxUser0Validation.Validating
		TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name)
		If TextBoxUser0Validation.Modified Then
			With _user0InputItem
				.ValidationTemplate = TextBoxUser0Validation.Text
				.EndEdit()
			End With
			prvSetButtonStates()
		End If
	End Sub

#Region " Prepare User Objects "

	''' <summary>
	''' Each call makes fresh GUIDs, so calling it twice for one queue adds two lists. For example,
	''' queue "Sales" gets a list named "Sales User0". An item is added under the queue's own action
	''' list that points to the new list, with input type User0 and action None. Rows.Add is
	''' positional, so the values must follow the tables' column order.
	''' </summary>
	Private Sub prvCreateUser0InputActionList(queueID As String, queueActionListGuid As Guid)
		' Creates ActionList row, ActionlistItem row, and populates the row values to store on server
		TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name)

		Dim actionListGuid As Guid = Guid.NewGuid

		m_ActionListsDataTable.Rows.Add(actionListGuid, queueID & " User0", "Auto-generated")
		' Add new ActionListItem as per above ActionList
		m_ActionListItemsDataTable.Rows.Add(Guid.NewGuid, queueActionListGuid, CInt(TeamQInputTypes.User0), TeamQActionTypes.None, actionListGuid, Nothing)

	End Sub

	''' <summary>
	''' The bound items must already exist, because each DataBindings.Add holds the object it is
	''' given. Every binding uses DataSourceUpdateMode.Never, so these controls only show item
	''' values, and the handlers above write the changes.
	''' </summary>
	Private Sub prvInitializeUser0InputControls()
		TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name)

		If CheckBoxUser0Enabled Is Nothing Then Return

		With m_FormToolTips

			.SetToolTip(LabelUser0Confirm, "Whether to confirm input with callers.")
			.SetToolTip(LabelUser0DigitCount, "Number of digits to use for Fixed and Maximum digit methods.")
			.SetToolTip(LabelUser0DigitsMethod, "Method used for restricting the number of digits input by callers.")
			.SetToolTip(LabelUser0Enabled, "Whether to prompt callers for input to be displayed in the User 0 field in the TeamQ desktop application.")
			.SetToolTip(LabelUser0Link, "Hyperlink to attach to the input for agent usage.")
			.SetToolTip(LabelUser0Prompt, "Input prompt phrase.")
			.SetToolTip(LabelUser0Validation, "Pattern matching input validation template.")

		End With

		With CheckBoxUser0Enabled
			.Tag = "User0"
			' The enable checkbox shows the queue action item's ActionType as its Checked state.
			.DataBindings.Add("Checked", _user0QueueActionItem, "ActionType", False, DataSourceUpdateMode.Never, False)
		End With

		' The Id of each entry is the value written to InputMode. The display order is Variable,
		' Fixed, Maximum, Selection.
		Dim comboBoxSource As New ArrayList
		With comboBoxSource
			.Add(New structComboBoxItem("Variable", 0))
			.Add(New structComboBoxItem("Fixed", 1))
			.Add(New structComboBoxItem("Maximum", 2))
			.Add(New structComboBoxItem("Selection", 3))
		End With

		With ComboBoxUser0DigitsMethod
			.DisplayMember = "Name"
			.ValueMember = "Id"
			.DataSource = comboBoxSource
			' Formatting is turned on here so that prvFormatEnumToInt can convert InputMode for
			' SelectedValue. Index 0 is this binding, the first one added to the combo.
			.DataBindings.Add("SelectedValue", _user0InputItem, "InputMode", True, DataSourceUpdateMode.Never, 0)
			AddHandler .DataBindings(0).Format, AddressOf prvFormatEnumToInt
		End With

		With NumericUpDownUser0DigitCount
			.Minimum = 0
			' These limits also cap any count that is typed in.
			.Maximum = 32
			.DataBindings.Add("Value", _user0InputItem, "InputDigitCount", False, DataSourceUpdateMode.Never, 0)
		End With

		With TextBoxUser0Link
			' DisplayTag is shown through prvFormatDisplayTagLink; a null value shows as an empty
			' string.
			.DataBindings.Add("Text", _user0InputItem, "DisplayTag", True, DataSourceUpdateMode.Never, String.Empty)
			AddHandler .DataBindings(0).Format, AddressOf prvFormatDisplayTagLink
		End With

		With TextBoxUser0Prompt
			' The prompt box shows the speech item's PhraseName, not a field of the input item.
			' Suggestions come from the shared phrase-name list.
			.DataBindings.Add("Text", _user0PromptSpeechItem, "PhraseName", False, DataSourceUpdateMode.Never, String.Empty)
			.AutoCompleteMode = AutoCompleteMode.Suggest
			.AutoCompleteSource = AutoCompleteSource.CustomSource
			.AutoCompleteCustomSource = m_phraseNamesAutoCompleteSource
		End With

		With TextBoxUser0Validation
			.DataBindings.Add("Text", _user0InputItem, "ValidationTemplate", False, DataSourceUpdateMode.Never, String.Empty)
		End With

	End Sub

	''' <summary>
	''' Without a queue action item, the checkbox is forced off and the enable panel is disabled.
	''' The options panel is enabled only when ActionType is Submit. The confirm box shows whether
	''' ConfirmPrompt is set.
	''' </summary>
	Private Sub prvAdjustUser0InputControls()
		TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name)

		If CheckBoxUser0Enabled Is Nothing Then Return

		Dim enable As Boolean = False

		If _user0QueueActionItem.GUID = Nothing Then
			' Setting Checked here raises CheckedChanged, which only traces.
			CheckBoxUser0Enabled.Checked = False
			TableLayoutPanelUser0Enabled.Enabled = False
		Else
			TableLayoutPanelUser0Enabled.Enabled = True
			If _user0QueueActionItem.ActionType = TeamQActionTypes.Submit Then
				enable = True
			End If
		End If

		If enable Then
			' Enable confirm, digits method, digit count and validation template
			TableLayoutPanelUser0Options.Enabled = True
		Else
			' Disable confirm, digits method, digit count and validation template
			TableLayoutPanelUser0Options.Enabled = False
		End If

		If _user0InputItem.ConfirmPrompt = Nothing Then
			CheckBoxUser0Confirm.Checked = False
		Else
			CheckBoxUser0Confirm.Checked = True
		End If

		' Selection forces the count to 1 and Variable forces it to 0. Either value reaches
		' InputDigitCount through ValueChanged.
		If _user0InputItem.InputMode = TeamQInputModes.Selection Then
			LabelUser0DigitCount.Enabled = False
			NumericUpDownUser0DigitCount.Enabled = False
			NumericUpDownUser0DigitCount.Value = 1
		ElseIf _user0InputItem.InputMode = TeamQInputModes.[Variable] Then
			LabelUser0DigitCount.Enabled = False
			NumericUpDownUser0DigitCount.Enabled = False
			NumericUpDownUser0DigitCount.Value = 0
		Else
			LabelUser0DigitCount.Enabled = True
			NumericUpDownUser0DigitCount.Enabled = True

			' Attempt to get count value before it possibly got set to 0 from above.

			Try
				Dim testRow As DataRow = m_InputItemsDataTable.Select("GUID='" & _user0InputItem.GUID.ToString & "'")(0)
				If testRow.HasVersion(DataRowVersion.Original) Then
					NumericUpDownUser0DigitCount.Value = CDec(m_InputItemsDataTable.Select("GUID='" & _user0InputItem.GUID.ToString & "'")(0)("InputDigitCount", DataRowVersion.Original))
				End If
			Catch ex As Exception

			End Try
		End If

	End Sub

#End Region
#Region " Prepare Actions "

	''' <summary>
	''' Each of these initializers replaces its bound object with a new one owned by this form. They
	''' must run before prvInitializeUser0InputControls, because bindings made earlier stay on the
	''' old objects.
	''' </summary>
	Private Sub prvInitializeUser0ActionList()
		TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name)

		_user0ActionList = New BoundActionList(Me)

		TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name & " Exit")
	End Sub

	Private Sub prvInitializeUser0ActionListItems()
		TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name)

		_user0ActionListItems = New BoundActionListItems(Me)

		TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name & " Exit")
	End Sub

	Private Sub prvInitializeUser0QueueActionItem()
		TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name)

		' This object is the data source for the binding on CheckBoxUser0Enabled.
		_user0QueueActionItem = New BoundActionListItem(Me)

		TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name & " Exit")
	End Sub

	Private Sub prvInitializeUser0InputActionItem()
		TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name)

		_user0InputActionItem = New BoundActionListItem(Me)

		TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name & " Exit")
	End Sub

	Private Sub prvInitializeUser0InputItem()
		TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name)

		' The digits method, digit count, link and validation boxes all bind to this object.
		_user0InputItem = New BoundInputItem(Me)

		TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name & " Exit")
	End Sub

	Private Sub prvInitializeUser0PromptSpeechItem()
		TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name)

		' The prompt box binds to this object's PhraseName.
		_user0PromptSpeechItem = New BoundSpeechItem(Me)

		TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name & " Exit")
	End Sub

	''' <summary>
	''' Only the first matching row is used. With no queue, or no matching row, the GUID becomes
	''' Nothing, which later empties every item further down the chain.
	''' </summary>
	Private Sub prvSetUser0QueueActionItemFilter()
		TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name)

		' Get ActionListGuid of the queue that's been selected from the ActionListItems.
		' Then, get the ActionListItem with ListItem=5 for that ActionList
		' Then, set the ActionListItemItem Guid with the GUID in this row
		If m_QueuesBindingSource.Count = 0 Then
			_user0QueueActionItem.GUID = Nothing
		Else
			' Get the ActionList that was created by the User for this specific queue
			Dim actionListItemRows As DataRow() = m_ActionListItemsDataTable.Select("ListItem = 5 AND ActionListGuid = '" & DirectCast(m_QueuesBindingSource.Current, DataRowView)("QueueActionList").ToString & "'")
			If actionListItemRows.Count > 0 Then
				' Get the GUID of the ActionListItem for ListItem=5
				_user0QueueActionItem.GUID = CType(actionListItemRows(0)("GUID"), Guid)
			Else
				_user0QueueActionItem.GUID = Nothing
			End If
		End If
		TeamQTrace.TraceVerbose(Reflection.MethodBase.GetCurrentMethod.Name & " " & _user0QueueActionItem.GUID.ToString)

	End Sub

	Private Sub prvSetUser0ActionListFilter()
		TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name)

		' Both a missing item and an empty ActionGuid clear the action list, so the items and the
		' input action item further down clear as well.
		If _user0QueueActionItem Is Nothing OrElse _user0QueueActionItem.ActionGuid = Nothing Then
			_user0ActionList.GUID = Nothing
		Else
			_user0ActionList.GUID = _user0QueueActionItem.ActionGuid
		End If

		TeamQTrace.TraceVerbose(Reflection.MethodBase.GetCurrentMethod.Name & " " & _user0ActionList.GUID.ToString)
	End Sub

	Private Sub prvSetUser0ActionListItemsFilter()
		TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name)

		' The list items follow _user0ActionList, so prvSetUser0ActionListFilter must run first.
		If _user0ActionList Is Nothing OrElse _user0ActionList.GUID = Nothing Then
			_user0ActionListItems.ActionListGuid = Nothing
		Else
			_user0ActionListItems.ActionListGuid = _user0ActionList.GUID
		End If
		TeamQTrace.TraceVerbose(Reflection.MethodBase.GetCurrentMethod.Name & " " & _user0ActionListItems.ActionListGuid.ToString)
	End Sub

	Private Sub prvSetUser0InputActionItemFilter()
		TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name)

		' Get ActionListGuid of the queue that's been selected from the ActionListItems.
		' Then, get the ActionListItem with ListItem=0 (User0) for that ActionList
		' Then, set the ActionListItemItem Guid with the GUID in this row
		If _user0ActionList Is Nothing OrElse _user0ActionList.GUID = Nothing Then
			_user0InputActionItem.GUID = Nothing
		Else
			' Now, get the User0 ActionListItem row for the specified ActionList
			Dim actionListItemRows As DataRow() = m_ActionListItemsDataTable.Select("ListItem = 0 AND ActionListGuid = '" & _user0ActionList.GUID.ToString & "'")
			If actionListItemRows.Count > 0 Then
				_user0InputActionItem.GUID = CType(actionListItemRows(0)("GUID"), Guid)
			Else
				_user0InputActionItem.GUID = Nothing
			End If
		End If
		TeamQTrace.TraceVerbose(Reflection.MethodBase.GetCurrentMethod.Name & " " & _user0InputActionItem.GUID.ToString)
	End Sub

	Private Sub prvSetUser0InputItemFilter()
		TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name)

		' The input item's GUID is the ActionGuid of the ListItem=0 action item; without it the
		' item is cleared.
		If _user0InputActionItem Is Nothing OrElse _user0InputActionItem.ActionGuid = Nothing Then
			_user0InputItem.GUID = Nothing
		Else
			_user0InputItem.GUID = _user0InputActionItem.ActionGuid
		End If
		TeamQTrace.TraceVerbose(Reflection.MethodBase.GetCurrentMethod.Name & " " & _user0InputItem.GUID.ToString)
	End Sub

	Private Sub prvSetUser0PromptSpeechItemFilter()
		TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name)

		' The speech item follows the input item's Prompt. A missing input item or an empty Prompt
		' clears it, which also empties the bound prompt box.
		If _user0InputItem Is Nothing OrElse _user0InputItem.Prompt = Nothing Then
			_user0PromptSpeechItem.GUID = Nothing
		Else
			_user0PromptSpeechItem.GUID = _user0InputItem.Prompt
		End If

		TeamQTrace.TraceVerbose(Reflection.MethodBase.GetCurrentMethod.Name & " " & _user0PromptSpeechItem.GUID.ToString)
	End Sub

#End Region

#End Region

#Region " Handle User1 Object Events "

	''' <summary>
	''' Same flow as the User0 prompt button, but only the select button is wired to it.
	''' </summary>
	Private Sub ButtonSelectUser1Prompt_Click(sender As Object, e As EventArgs) Handles ButtonSelectUser1Prompt.Click
		TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name)

		Dim playAudioItem As TeamQPhraseItem = prvSelectPhrase(TextBoxUser1Prompt.Text)
		If playAudioItem IsNot Nothing Then
			prvHandleInputItemPromptChange(playAudioItem.PhraseName, _user1PromptSpeechItem, _user1InputItem, False)
			TextBoxUser1Prompt.Focus()
		End If
	End Sub

	Private Sub CheckBoxUser1Confirm_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBoxUser1Confirm.CheckedChanged
		TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name & " Checked=" & CheckBoxUser1Confirm.Checked.ToString)
	End Sub

	Private Sub CheckBoxUser1Confirm_KeyUp(sender As Object, e As KeyEventArgs) Handles CheckBoxUser1Confirm.KeyUp
		TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name)
		prvCheckBoxWithSeparateLabel_KeyUp(sender, e, LabelUser1Confirm, AddressOf CheckBoxUser1Confirm_MouseUp)
	End Sub

	Private Sub CheckBoxUser1Confirm_LostFocus(sender As Object, e As EventArgs) Handles CheckBoxUser1Confirm.LostFocus
		TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name)
		prvCheckBoxWithSeparateLabel_LostFocus(sender, e, LabelUser1Confirm)
	End Sub

	''' <summary>
	''' User1 uses prvHandleConfirmSelectionStateChange, not the input-state helper used for User0.
	''' </summary>
	Private Sub CheckBoxUser1Confirm_MouseUp(sender As Object, e As MouseEventArgs) Handles CheckBoxUser1Confirm.MouseUp
		prvHandleConfirmSelectionStateChange(CheckBoxUser1Confirm, _user1InputItem)
	End Sub

	Private Sub CheckBoxUser1Enabled_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBoxUser1Enabled.CheckedChanged
		TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name & " Checked=" & CheckBoxUser1Enabled.Checked.ToString)
	End Sub

	Private Sub CheckBoxUser1Enabled_KeyUp(sender As Object, e As KeyEventArgs) Handles CheckBoxUser1Enabled.KeyUp
		TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name)
		prvCheckBoxWithSeparateLabel_KeyUp(sender, e, LabelUser1Enabled, AddressOf CheckBoxUser1Enabled_MouseUp)
	End Sub

	Private Sub CheckBoxUser1Enabled_LostFocus(sender As Object, e As EventArgs) Handles CheckBoxUser1Enabled.LostFocus
		TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name)
		prvCheckBoxWithSeparateLabel_LostFocus(sender, e, LabelUser1Enabled)
	End Sub

	Private Sub CheckBoxUser1Enabled_MouseUp(sender As Object, e As MouseEventArgs) Handles CheckBoxUser1Enabled.MouseUp
		' Only when the helper returns True are the menu items filtered again and the current cell
		' cleared. This means no cell is left active on the grid's new rows. The controls are
		' adjusted in every case.
		If prvHandleEnableMenuSelectionsInputStateChange(CheckBoxUser1Enabled, TeamQInputTypes.User1, _user1ActionListItems, _user1QueueActionItem, _user1InputActionItem, _user1InputItem, _user1MenuItems, 0) Then
			prvSetUser1MenuItemsFilter()
			DataGridViewInputUser1Choices.CurrentCell = Nothing
		End If
		prvAdjustUser1InputControls()
	End Sub

	''' <summary>
	''' A header click has index -1, so cellValue stays Nothing and adds nothing to the trace text.
	''' </summary>
	Private Sub DataGridViewInputUser1Choices_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridViewInputUser1Choices.CellClick
		Dim cellValue As Object = Nothing
		If e.RowIndex >= 0 AndAlso e.ColumnIndex >= 0 Then
			cellValue = DataGridViewInputUser1Choices.Rows(e.RowIndex).Cells(e.ColumnIndex).Value
		End If
		TeamQTrace.TraceDebug(System.Reflection.MethodBase.GetCurrentMethod.Name & " Row=" & e.RowIndex.ToString & ", Col=" & e.ColumnIndex.ToString & ", Value=" & cellValue)

		With DataGridViewInputUser1Choices
			' A row-header click changes to EditOnKeystrokeOrF2 and ends the edit, so a row can be
			' selected without opening a cell. The next cell click switches back to EditOnEnter
			' and begins editing with the text selected.
			If e.ColumnIndex = -1 Then
				' clicked on row header, set editmode
				.EditMode = DataGridViewEditMode.EditOnKeystrokeOrF2
				.EndEdit()
			ElseIf .EditMode <> DataGridViewEditMode.EditOnEnter Then
				' clicked on another cell but editmode was on a particular cell, reset editmode
				.EditMode = DataGridViewEditMode.EditOnEnter
				.BeginEdit(True)
			End If
		End With
	End Sub

	''' <summary>
	''' Clicks on cell content, such as buttons or checkboxes, are handled by the shared
	''' menu-selection helper.
	''' </summary>
	Private Sub DataGridViewInputUser1Choices_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridViewInputUser1Choices.CellContentClick
		prvMenuSelectionsGridCellContentClick(sender, e)
	End Sub

	''' <summary>
	''' Runs for every painted cell, and takes the row header text from _user1MenuItems.
	''' </summary>
	Private Sub DataGridViewInputUser1Choices_CellPainting(sender As Object, e As DataGridViewCellPaintingEventArgs) Handles DataGridViewInputUser1Choices.CellPainting
		prvSetMenuItemsGridRowHeaderText(_user1MenuItems, e)
	End Sub

#End Region

End Class
