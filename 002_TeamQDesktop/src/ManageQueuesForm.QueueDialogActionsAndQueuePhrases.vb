' Manages the speech prompts and action lists of the queue currently selected in
' m_QueuesBindingSource by editing the form's DataTables. The greeting and notice phrases are
' handled in two steps. First, the queue's action list items at ListItem 0 and 1 are looked up.
' Then their ActionGuid is copied into the bound speech items, so the queue-action filters must
' run before the speech-item filters. Phrase text boxes follow a fixed event cycle: GotFocus, then
' ModifiedChanged, then Validating, then LostFocus. They write through
' prvUpdateSpeechSettingsPhrase, which makes sure the speech settings column points to a speech
' item and links that item to a catalog phrase. The remaining helpers build a MaxCalls action
' list, keep an action item's parameter consistent with its type, and fill team ID auto-complete
' lists.
Imports BELNETIA.TeamQClient
Imports System.ComponentModel

Partial Public Class ManageQueuesForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Points the greeting bound action item at the first row of the current queue's action list
    ''' whose ListItem is 0. The GUID becomes Guid.Empty when there are no queues or no such row
    ''' exists. For example, if action list A holds rows with ListItem 0 (GUID x) and ListItem 1
    ''' (GUID y), the greeting item gets x.
    ''' </summary>
    Private Sub prvSetGreetingPhraseQueueActionItemFilter()

        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name)

        ' With an empty binding source there is no Current row to cast, so this branch never reads
        ' it.
        If Me.m_QueuesBindingSource.Count = 0 Then
            _greetingPhraseQueueActionItem.GUID = Guid.Empty
        Else
            ' The queue's QueueActionList value is matched as text against ActionListGuid. Only
            ' RowsFound(0) is used if several rows match.
            Dim RowsFound = m_ActionListItemsDataTable.Select("ListItem = 0 AND ActionListGuid = '" & CType(Me.m_QueuesBindingSource.Current, DataRowView)("QueueActionList").ToString & "'")
            If RowsFound.Count > 0 Then
                _greetingPhraseQueueActionItem.GUID = RowsFound(0)("GUID")
            Else
                _greetingPhraseQueueActionItem.GUID = Guid.Empty
            End If
        End If

        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name & " " & _greetingPhraseQueueActionItem.GUID.ToString)

    End Sub

    ''' <summary>
    ''' Mirrors the greeting version, but selects the row with ListItem 1 for the notice phrase,
    ''' falling back to Guid.Empty in the same cases.
    ''' </summary>
    Private Sub prvSetNoticePhraseQueueActionItemFilter()

        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name)

        If Me.m_QueuesBindingSource.Count = 0 Then
            _noticePhraseQueueActionItem.GUID = Guid.Empty
        Else
            Dim RowsFound = m_ActionListItemsDataTable.Select("ListItem = 1 AND ActionListGuid = '" & CType(Me.m_QueuesBindingSource.Current, DataRowView)("QueueActionList").ToString & "'")
            If RowsFound.Count > 0 Then
                _noticePhraseQueueActionItem.GUID = RowsFound(0)("GUID")
            Else
                _noticePhraseQueueActionItem.GUID = Guid.Empty
            End If
        End If

        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name & " " & _noticePhraseQueueActionItem.GUID.ToString)

    End Sub

    ''' <summary>
    ''' Copies the greeting action item's ActionGuid into the greeting speech item, or Guid.Empty
    ''' when the item is missing or its ActionGuid is unset or empty. It reads whatever
    ''' prvSetGreetingPhraseQueueActionItemFilter last selected, so it must be called after that
    ''' method for the current queue.
    ''' </summary>
    Private Sub prvSetGreetingPhraseSpeechItemFilter()

        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name)

        If _greetingPhraseQueueActionItem Is Nothing OrElse
                _greetingPhraseQueueActionItem.ActionGuid = Nothing OrElse
                _greetingPhraseQueueActionItem.ActionGuid = Guid.Empty Then
            _greetingPhraseSpeechItem.GUID = Guid.Empty
        Else
            _greetingPhraseSpeechItem.GUID = _greetingPhraseQueueActionItem.ActionGuid
        End If

        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name & " " & _greetingPhraseSpeechItem.GUID.ToString)

    End Sub

    ''' <summary>
    ''' Notice counterpart of the greeting speech item filter. It depends on
    ''' prvSetNoticePhraseQueueActionItemFilter having run first for the current queue.
    ''' </summary>
    Private Sub prvSetNoticePhraseSpeechItemFilter()

        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name)

        If _noticePhraseQueueActionItem Is Nothing OrElse
                _noticePhraseQueueActionItem.ActionGuid = Nothing OrElse
                _noticePhraseQueueActionItem.ActionGuid = Guid.Empty Then
            _noticePhraseSpeechItem.GUID = Guid.Empty
        Else
            _noticePhraseSpeechItem.GUID = _noticePhraseQueueActionItem.ActionGuid
        End If

        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name & " " & _noticePhraseSpeechItem.GUID.ToString)

    End Sub

    ''' <summary>
    ''' Opens phrase selection seeded with the box's current text, then routes the result by the
    ''' box's Tag. "GreetingPhrase" maps to list item 0 and the greeting bound items, "NoticePhrase"
    ''' to list item 1 and the notice items. Any other tag throws ArgumentException, but only after
    ''' the selection step has already run.
    ''' </summary>
    Private Sub prvSelectQueueActionListSpeechItemPhrase(SpeechItemPhraseTextBox As TextBox)

        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name)

        Dim SelectedPhrase As TeamQPhraseItem

        SelectedPhrase = prvSelectPhrase(SpeechItemPhraseTextBox.Text)

        Dim BoundQueueActionListItem As BoundActionListItem
        Dim QueueActionListItem As Integer
        Dim BoundQueueSpeechItem As BoundSpeechItem

        If SpeechItemPhraseTextBox.Tag.Equals("GreetingPhrase") Then
            QueueActionListItem = 0
            BoundQueueActionListItem = _greetingPhraseQueueActionItem
            BoundQueueSpeechItem = _greetingPhraseSpeechItem
        ElseIf SpeechItemPhraseTextBox.Tag.Equals("NoticePhrase") Then
            QueueActionListItem = 1
            BoundQueueActionListItem = _noticePhraseQueueActionItem
            BoundQueueSpeechItem = _noticePhraseSpeechItem
        Else
            Throw New ArgumentException("Invalid text box tag", "TextBox.Tag")
        End If

        ' A Nothing result leaves the data and focus untouched. The greeting or notice controls
        ' are adjusted only when prvHandleQueueActionItemPhraseChange reports True.
        If Not SelectedPhrase Is Nothing Then
            If prvHandleQueueActionItemPhraseChange(SelectedPhrase.PhraseName, QueueActionListItem, BoundQueueActionListItem, BoundQueueSpeechItem) Then
                If QueueActionListItem = 0 Then
                    Call prvAdjustGreetingPhraseControls()
                Else
                    Call prvAdjustNoticePhraseControls()
                End If
            End If

            SpeechItemPhraseTextBox.Focus()
        End If

    End Sub

    ''' <summary>
    ''' Builds a new MaxCalls action list for the current queue. Item 0 plays the queue's NoAgents
    ''' speech item and item 1 has type None. The list is named after the QueueID and its GUID is
    ''' stored in the queue row's MaxCallsActionList column. _maxCallsActionListItem ends up bound
    ''' to item 1.
    ''' </summary>
    Private Sub prvCreateMaxCallsActionList()

        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name)

        Try
            ' The ListChanged handlers are detached while rows are added so they do not react to
            ' the half-built list. The Finally block reattaches them whether the method succeeds
            ' or throws.
            RemoveHandler m_ActionListItemsBindingSource.ListChanged, AddressOf m_ActionListItemsBindingSource_ListChanged
            RemoveHandler m_ActionListsBindingSource.ListChanged, AddressOf m_ActionListsBindingSource_ListChanged

            Dim QueueID = CType(Me.m_QueuesBindingSource.Current, DataRowView)("QueueID").ToString
            Dim QueueGuid As Guid = CType(Me.m_QueuesBindingSource.Current, DataRowView)("GUID")
            ' First throws when the queue has no speech settings row; the Catch block then logs
            ' the error and rethrows it.
            Dim SpeechSettingsRow As DataRow = m_SpeechSettingsDataTable.Select(String.Format("QueueGuid = '{0}'", QueueGuid.ToString)).First
            Dim NoAgentsGuid As Guid
            If Not SpeechSettingsRow Is Nothing Then
                ' An empty phrase name makes prvUpdateSpeechSettingsPhrase reuse or create the
                ' speech item tagged "<queue GUID>_NoAgents" and write its GUID into this same
                ' row's NoAgents column. That guarantees the cast to Guid below finds a value.
                If IsDBNull(SpeechSettingsRow("NoAgents")) Then
                    Call prvUpdateSpeechSettingsPhrase("", "NoAgents")
                End If
                NoAgentsGuid = CType(SpeechSettingsRow("NoAgents"), Guid)
            End If

            ' One new GUID ties together the list items, the action list row and the queue's
            ' MaxCallsActionList column.
            Dim MaxCallsActionListGuid As Guid = Guid.NewGuid

            With _maxCallsActionListItems
                .ActionListGuid = MaxCallsActionListGuid
                ' For QueueID "Q1" this yields the list "Q1 MaxCalls", with item 0 as
                ' PlaySpeechItem pointing at NoAgentsGuid and item 1 as None with Guid.Empty.
                .AddListItem(Guid.NewGuid, 0, TeamQActionTypes.PlaySpeechItem, NoAgentsGuid, Nothing)
                .AddListItem(Guid.NewGuid, 1, TeamQActionTypes.None, Guid.Empty, Nothing)
                .EndEdit()
            End With

            With _maxCallsActionList
                .AddNew(MaxCallsActionListGuid, String.Format("{0} MaxCalls", QueueID), "Auto-generated")
                .EndEdit()
            End With

            With _maxCallsActionListItem
                ' Items(1) is the None item because it was added second; changing the add order
                ' above changes which item this binds.
                .GUID = _maxCallsActionListItems.Items(1).GUID
                .EndEdit()
            End With

            ' EndEdit commits the new list GUID to the queue row so bound controls see it.
            CType(Me.m_QueuesBindingSource.Current, DataRowView)("MaxCallsActionList") = MaxCallsActionListGuid
            Me.m_QueuesBindingSource.EndEdit()

        Catch ex As Exception
            ' The failure is traced with code -1 and rethrown, so callers still see it after the
            ' handlers are restored.
            TeamQTrace.TraceError(String.Format("{0}() {1}", System.Reflection.MethodBase.GetCurrentMethod.Name, ex.Message), -1)
            Throw
        Finally
            AddHandler m_ActionListItemsBindingSource.ListChanged, AddressOf m_ActionListItemsBindingSource_ListChanged
            AddHandler m_ActionListsBindingSource.ListChanged, AddressOf m_ActionListsBindingSource_ListChanged
        End Try

    End Sub

    ''' <summary>
    ''' Applies a new action type to an action list item and reconciles its parameter with that
    ''' type. Setting the same type again does nothing. Each branch edits the bound item rather than
    ''' the control, so ReadValue is needed to refresh the text box from the data. The final EndEdit
    ''' commits both the type and the parameter change.
    ''' </summary>
    Private Sub prvHandleActionListItemActionTypeChange(boundActionListItem As BoundActionListItem, parameterTextBox As TextBox, actionType As TeamQActionTypes)

        ' Only manage the change of type

        If boundActionListItem.ActionType = actionType Then
            Exit Sub
        End If

        ' Set type

        boundActionListItem.ActionType = actionType

        Select Case boundActionListItem.ActionType

            Case TeamQActionTypes.None

                ' Clear parameter value if punching out (this action list item parameter is read only!)

                boundActionListItem.ActionParameter = ""
                ' ReadValue on the box's first binding makes the control show the cleared
                ' parameter.
                parameterTextBox.DataBindings(0).ReadValue()

            Case TeamQActionTypes.SendCallbackMessage

                ' If the parameter value has been cleared, try to reset it to the original value, if it was valid

                If String.IsNullOrEmpty(boundActionListItem.ActionParameter) AndAlso boundActionListItem.HasVersion(DataRowVersion.Original) Then
                    ' Example: an item whose original parameter was "T1" has been cleared. It gets
                    ' "T1" back if prvIsValidTeam accepts "T1" and stays empty otherwise. Nothing
                    ' is restored when HasVersion reports no Original version.
                    Dim OriginalValue = CStr(boundActionListItem.ActionParameter(DataRowVersion.Original))
                    boundActionListItem.ActionParameter = OriginalValue
                    If prvIsValidTeam(OriginalValue) Then
                        boundActionListItem.ActionParameter = OriginalValue
                    Else
                        boundActionListItem.ActionParameter = ""
                    End If
                    parameterTextBox.DataBindings(0).ReadValue()
                End If

            Case Else

                ' If the parameter value has been cleared, try to reset it to the original value, if it exists

                If String.IsNullOrEmpty(boundActionListItem.ActionParameter) AndAlso boundActionListItem.HasVersion(DataRowVersion.Original) Then
                    ' For the remaining types the original parameter is restored without any team
                    ' check, provided an Original version exists.
                    boundActionListItem.ActionParameter = CStr(boundActionListItem.ActionParameter(DataRowVersion.Original))
                    parameterTextBox.DataBindings(0).ReadValue()
                End If


        End Select

        ' Runs for every type change, committing the new type even when the parameter was left as
        ' is.
        boundActionListItem.EndEdit()

    End Sub

    ''' <summary>
    ''' Writes the validated text only when it differs, so an unchanged value causes no edit or
    ''' EndEdit.
    ''' </summary>
    Private Sub prvHandleActionListItemParameterValidated(boundActionListItem As BoundActionListItem, parameterValue As String)

        If Not boundActionListItem.ActionParameter = parameterValue Then
            boundActionListItem.ActionParameter = parameterValue
            boundActionListItem.EndEdit()
        End If

    End Sub

    ''' <summary>
    ''' Returns True when the value must be rejected and False otherwise. The text is trimmed and
    ''' written back first, so surrounding spaces never reach the check or the item. Only a changed,
    ''' non-empty parameter on a SendCallbackMessage item is tested. For example, " T9 " becomes
    ''' "T9", and if T9 is not a valid team a warning is shown, focus returns to the box, and True
    ''' is returned.
    ''' </summary>
    Private Function prvHandleActionListItemParameterValidating(boundActionListItem As BoundActionListItem, parameterTextBox As TextBox) As Boolean

        Dim ParameterValue As String = parameterTextBox.Text.Trim
        parameterTextBox.Text = ParameterValue

        ' Callback number validation

        If Not boundActionListItem.ActionParameter = ParameterValue Then
            If boundActionListItem.ActionType = TeamQActionTypes.SendCallbackMessage AndAlso Not String.IsNullOrEmpty(ParameterValue) Then
                If Not prvIsValidTeam(ParameterValue) Then
                    Call ClientFormGlobals.MessageDialog("Callback action parameter value, if specified, must be a valid Team ID.", Me.Text, MessageBoxForm.MessageButtonConstants.OkOnly, MessageBoxForm.MessageIconConstants.Warning, FormStartPosition.CenterParent, False)
                    parameterTextBox.Focus()
                    Return True
                End If
            End If
        End If

        Return False

    End Function

    ''' <summary>
    ''' Fills the box's auto-complete list with every TeamID from m_TeamsDataTable, leaving out rows
    ''' equal to excludeTeamID. A blank or whitespace-only excludeTeamID excludes nothing. Each
    ''' TeamID is converted with CStr, and the list replaces any previous custom source.
    ''' </summary>
    Private Sub prvAddAutoCompleteTeamsList(targetTextBox As TextBox,
                                            Optional excludeTeamID As String = "",
                                            Optional autoCompleteMode As AutoCompleteMode = AutoCompleteMode.Suggest)

        ' Create the auto-complete source list, optionally excluding the specified Team

        Dim AutoCompleteList As New AutoCompleteStringCollection()
        Dim DataRows As IEnumerable(Of Object)

        If String.IsNullOrWhiteSpace(excludeTeamID) Then

            DataRows = From dataRow As DataRow In m_TeamsDataTable.Rows
                       Select dataRow("TeamID")

        Else

            DataRows = From dataRow As DataRow In m_TeamsDataTable.Rows
                       Where Not dataRow("TeamID").Equals(excludeTeamID)
                       Select dataRow("TeamID")
        End If
        AutoCompleteList.AddRange(DataRows.Select(Function(teamID) CStr(teamID)).ToArray)

        With targetTextBox
            .AutoCompleteMode = autoCompleteMode
            .AutoCompleteSource = AutoCompleteSource.CustomSource
            .AutoCompleteCustomSource = AutoCompleteList
        End With
    End Sub

    ''' <summary>
    ''' Undoes prvAddAutoCompleteTeamsList by switching the mode and source off and dropping the
    ''' custom list.
    ''' </summary>
    Private Sub prvRemoveAutoCompleteSource(targetTextBox As TextBox)

        With targetTextBox
            .AutoCompleteMode = AutoCompleteMode.None
            .AutoCompleteSource = AutoCompleteSource.None
            .AutoCompleteCustomSource = Nothing
        End With
    End Sub

    ''' <summary>
    ''' Each Select Phrase button passes its own phrase text box to prvSelectSpeechSettingPhrase;
    ''' the pairing of button and box is what decides which prompt gets edited.
    ''' </summary>
    Private Sub ButtonSelectPhraseCallbackConfirmed_Click(sender As System.Object, e As System.EventArgs) Handles ButtonSelectPhraseCallbackConfirmed.Click

        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name)

        prvSelectSpeechSettingPhrase(TextBoxPhraseCallbackConfirmed)

    End Sub

    Private Sub ButtonSelectPhraseConfirmInput_Click(sender As System.Object, e As System.EventArgs) Handles ButtonSelectPhraseConfirmInput.Click

        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name)

        prvSelectSpeechSettingPhrase(TextBoxPhraseConfirmInput)

    End Sub

    Private Sub ButtonSelectPhraseHoldForAgent_Click(sender As System.Object, e As System.EventArgs) Handles ButtonSelectPhraseHoldForAgent.Click

        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name)

        prvSelectSpeechSettingPhrase(TextBoxPhraseHoldForAgent)

    End Sub

    Private Sub ButtonSelectPhraseEntryTimeout_Click(sender As System.Object, e As System.EventArgs) Handles ButtonSelectPhraseEntryTimeout.Click

        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name)

        prvSelectSpeechSettingPhrase(TextBoxPhraseEntryTimeout)

    End Sub

    Private Sub ButtonSelectPhraseInvalidEntry_Click(sender As System.Object, e As System.EventArgs) Handles ButtonSelectPhraseInvalidEntry.Click

        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name)

        prvSelectSpeechSettingPhrase(TextBoxPhraseInvalidEntry)

    End Sub

    Private Sub ButtonSelectPhraseChoiceTimeout_Click(sender As System.Object, e As System.EventArgs) Handles ButtonSelectPhraseChoiceTimeout.Click

        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name)

        prvSelectSpeechSettingPhrase(TextBoxPhraseChoiceTimeout)

    End Sub

    Private Sub ButtonPhraseInvalidChoice_Click(sender As System.Object, e As System.EventArgs) Handles ButtonPhraseInvalidChoice.Click

        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name)

        prvSelectSpeechSettingPhrase(TextBoxPhraseInvalidChoice)

    End Sub

    Private Sub ButtonSelectPhraseQueuePositionIntro_Click(sender As System.Object, e As System.EventArgs) Handles ButtonSelectPhraseQueuePositionIntro.Click

        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name)

        prvSelectSpeechSettingPhrase(TextBoxPhraseQueuePositionIntro)

    End Sub

    Private Sub ButtonSelectPhraseNoAgents_Click(sender As System.Object, e As System.EventArgs) Handles ButtonSelectPhraseNoAgents.Click

        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name)

        prvSelectSpeechSettingPhrase(TextBoxPhraseNoAgents)

    End Sub

    Private Sub ButtonSelectPhraseTransferIntro_Click(sender As System.Object, e As System.EventArgs) Handles ButtonSelectPhraseTransferIntro.Click

        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name)

        prvSelectSpeechSettingPhrase(TextBoxPhraseTransferIntro)

    End Sub

    Private Sub ButtonSelectPhraseWaitTimeIntro_Click(sender As System.Object, e As System.EventArgs) Handles ButtonSelectPhraseWaitTimeIntro.Click

        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name)

        prvSelectSpeechSettingPhrase(TextBoxPhraseWaitTimeIntro)

    End Sub

    Private Sub ButtonSelectPhraseYouEntered_Click(sender As System.Object, e As System.EventArgs) Handles ButtonSelectPhraseYouEntered.Click

        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name)

        prvSelectSpeechSettingPhrase(TextBoxPhraseYouEntered)

    End Sub

    Private Sub ButtonSelectPhraseYouSelected_Click(sender As System.Object, e As System.EventArgs) Handles ButtonSelectPhraseYouSelected.Click

        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name)

        prvSelectSpeechSettingPhrase(TextBoxPhraseYouSelected)

    End Sub

    ''' <summary>
    ''' Clears Modified and subscribes ModifiedChanged, so only edits made while the box has focus
    ''' reach prvEnableAcceptRejectButtons. Each subscription added here is removed by the matching
    ''' LostFocus.
    ''' </summary>
    Private Sub TextBoxQueuePhraseName_GotFocus(sender As Object, e As System.EventArgs) Handles TextBoxPhraseCallbackConfirmed.GotFocus, _
                                                                                                 TextBoxPhraseChoiceTimeout.GotFocus, _
                                                                                                 TextBoxPhraseConfirmInput.GotFocus, _
                                                                                                 TextBoxPhraseEntryTimeout.GotFocus, _
                                                                                                 TextBoxPhraseHoldForAgent.GotFocus, _
                                                                                                 TextBoxPhraseInvalidChoice.GotFocus, _
                                                                                                 TextBoxPhraseInvalidEntry.GotFocus, _
                                                                                                 TextBoxPhraseNoAgents.GotFocus, _
                                                                                                 TextBoxPhraseQueuePositionIntro.GotFocus, _
                                                                                                 TextBoxPhraseTransferIntro.GotFocus, _
                                                                                                 TextBoxPhraseWaitTimeIntro.GotFocus, _
                                                                                                 TextBoxPhraseYouEntered.GotFocus, _
                                                                                                 TextBoxPhraseYouSelected.GotFocus

        Dim MyTextBox As TextBox

        MyTextBox = DirectCast(sender, TextBox)
        ' Resetting Modified means the first keystroke raises ModifiedChanged. It also makes
        ' Validating save only text typed during this focus.
        MyTextBox.Modified = False

        AddHandler MyTextBox.ModifiedChanged, AddressOf TextBoxQueuePhraseName_ModifiedChanged

    End Sub

    Private Sub TextBoxQueuePhraseName_LostFocus(sender As Object, e As System.EventArgs) Handles TextBoxPhraseCallbackConfirmed.LostFocus, _
                                                                                                  TextBoxPhraseChoiceTimeout.LostFocus, _
                                                                                                  TextBoxPhraseConfirmInput.LostFocus, _
                                                                                                  TextBoxPhraseEntryTimeout.LostFocus, _
                                                                                                  TextBoxPhraseHoldForAgent.LostFocus, _
                                                                                                  TextBoxPhraseInvalidChoice.LostFocus, _
                                                                                                  TextBoxPhraseInvalidEntry.LostFocus, _
                                                                                                  TextBoxPhraseNoAgents.LostFocus, _
                                                                                                  TextBoxPhraseQueuePositionIntro.LostFocus, _
                                                                                                  TextBoxPhraseTransferIntro.LostFocus, _
                                                                                                  TextBoxPhraseWaitTimeIntro.LostFocus, _
                                                                                                  TextBoxPhraseYouEntered.LostFocus, _
                                                                                                  TextBoxPhraseYouSelected.LostFocus

        Dim MyTextBox As TextBox

        MyTextBox = DirectCast(sender, TextBox)

        ' Dropping the handler stops later programmatic changes to the box from toggling the
        ' accept/reject buttons.
        RemoveHandler MyTextBox.ModifiedChanged, AddressOf TextBoxQueuePhraseName_ModifiedChanged


    End Sub

    ''' <summary>
    ''' Only runs between a box's GotFocus and LostFocus, because that is when it is subscribed.
    ''' </summary>
    Private Sub TextBoxQueuePhraseName_ModifiedChanged(sender As Object, e As EventArgs)

        prvEnableAcceptRejectButtons()

    End Sub

    ''' <summary>
    ''' Refreshes the tooltip on every text change, including values pushed in by data binding or by
    ''' ResetCurrentItem.
    ''' </summary>
    Private Sub TextBoxQueuePhraseName_TextChanged(sender As Object, e As EventArgs) Handles TextBoxPhraseCallbackConfirmed.TextChanged, _
                                                                                            TextBoxPhraseChoiceTimeout.TextChanged, _
                                                                                            TextBoxPhraseConfirmInput.TextChanged, _
                                                                                            TextBoxPhraseEntryTimeout.TextChanged, _
                                                                                            TextBoxPhraseHoldForAgent.TextChanged, _
                                                                                            TextBoxPhraseInvalidChoice.TextChanged, _
                                                                                            TextBoxPhraseInvalidEntry.TextChanged, _
                                                                                            TextBoxPhraseNoAgents.TextChanged, _
                                                                                            TextBoxPhraseQueuePositionIntro.TextChanged, _
                                                                                            TextBoxPhraseTransferIntro.TextChanged, _
                                                                                            TextBoxPhraseWaitTimeIntro.TextChanged, _
                                                                                            TextBoxPhraseYouEntered.TextChanged, _
                                                                                            TextBoxPhraseYouSelected.TextChanged


        Dim MyTextBox As TextBox

        MyTextBox = DirectCast(sender, TextBox)

        prvSetTextBoxToolTip(MyTextBox)

    End Sub

    ''' <summary>
    ''' Saves only boxes the user modified, using each box's Tag as the speech settings column name.
    ''' When prvUpdateSpeechSettingsPhrase rejects the name, setting e.Cancel keeps focus in the
    ''' box.
    ''' </summary>
    Private Sub TextBoxQueuePhraseName_Validating(sender As Object, e As CancelEventArgs) Handles TextBoxPhraseCallbackConfirmed.Validating, _
                                                                                                  TextBoxPhraseChoiceTimeout.Validating, _
                                                                                                  TextBoxPhraseConfirmInput.Validating, _
                                                                                                  TextBoxPhraseEntryTimeout.Validating, _
                                                                                                  TextBoxPhraseHoldForAgent.Validating, _
                                                                                                  TextBoxPhraseInvalidChoice.Validating, _
                                                                                                  TextBoxPhraseInvalidEntry.Validating, _
                                                                                                  TextBoxPhraseNoAgents.Validating, _
                                                                                                  TextBoxPhraseQueuePositionIntro.Validating, _
                                                                                                  TextBoxPhraseTransferIntro.Validating, _
                                                                                                  TextBoxPhraseWaitTimeIntro.Validating, _
                                                                                                  TextBoxPhraseYouEntered.Validating, _
                                                                                                  TextBoxPhraseYouSelected.Validating

        Dim MyTextBox As TextBox

        MyTextBox = DirectCast(sender, TextBox)

        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name & " " & MyTextBox.Name & " Modified=" & MyTextBox.Modified.ToString)

        If MyTextBox.Modified Then
            If Not prvUpdateSpeechSettingsPhrase(MyTextBox.Text, CStr(MyTextBox.Tag)) Then
                e.Cancel = True
            End If
        End If

    End Sub

    ''' <summary>
    ''' Makes sure ColumnName of the current queue's speech settings row refers to a speech item,
    ''' then sets or clears that item's phrase. The name is also mirrored into the
    ''' "&lt;ColumnName&gt;PhraseName" column. It returns False only for a non-empty name missing
    ''' from the phrase catalog. Example: for queue g, column "NoAgents" and catalog phrase
    ''' "Welcome" with GUID p, the speech item tagged "g_NoAgents" gets PhraseGuid p and
    ''' NoAgentsPhraseName becomes "Welcome".
    ''' </summary>
    Private Function prvUpdateSpeechSettingsPhrase(PhraseName As String, ColumnName As String) As Boolean

        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name)

        Dim SpeechItemGUID As Guid
        Dim SpeechItemDataRow As DataRow
        ' Index (0) throws when the current queue has no speech settings row.
        Dim SpeechSettingsDataRow = m_SpeechSettingsDataTable.Select("QueueGuid='" & CType(m_QueuesBindingSource.Current, DataRowView)("GUID").ToString & "'")(0)

        If IsDBNull(SpeechSettingsDataRow(ColumnName)) Then

            ' No Speech Item has been created for this custom prompt yet; either hook up to an existing one or create a new one

            Dim SpeechItemTag As String = CType(m_QueuesBindingSource.Current, DataRowView)("GUID").ToString & "_" & ColumnName

            ' Looking the speech item up by its tag reattaches an existing item for this queue and
            ' column instead of adding a second one.
            Dim RowsFound = m_SpeechItemsDataTable.Select("Tag = '" & SpeechItemTag & "'")

            If RowsFound.Count <> 0 Then

                ' Use existing speech item 

                SpeechItemGUID = CType(RowsFound(0)("GUID"), Guid)

            Else

                ' Create new speech item

                SpeechItemGUID = Guid.NewGuid

                ' Values are positional and must follow the speech items table's column order: the
                ' new GUID first, a null second, and the tag last.
                m_SpeechItemsDataTable.Rows.Add(SpeechItemGUID, DBNull.Value, 0, 1, SpeechItemTag)

            End If

            ' Assign the (existing or new) speech item GUID to the appropriate field

            SpeechSettingsDataRow(ColumnName) = SpeechItemGUID

        Else

            ' The custom phrase already has a corresponding Speech Item; get its GUID

            SpeechItemGUID = CType(SpeechSettingsDataRow(ColumnName), Guid)

        End If

        ' Both branches above leave SpeechItemGUID naming a row that is now in
        ' m_SpeechItemsDataTable.
        SpeechItemDataRow = m_SpeechItemsDataTable.Select("GUID = '" & SpeechItemGUID.ToString & "'")(0)

        If String.IsNullOrEmpty(PhraseName) Then

            ' Phrase has been set to nothing; clear it from the owning control

            If Not IsDBNull(SpeechItemDataRow("PhraseGuid")) Then

                ' Clears the phrase only when one is set, so an already-empty item is not touched.
                ' The speech item stays linked to the settings column.
                SpeechItemDataRow("PhraseGuid") = DBNull.Value
                SpeechSettingsDataRow(ColumnName & "PhraseName") = DBNull.Value

            End If

        Else

            ' Verify the target Phrase exists somewhere in the Tenant phrase catalog

            Dim RowsFound = m_PhraseCatalogDataTable.Select("PhraseName = '" & PhraseName.Replace("'", "''") & "'")

            ' The name was filtered with single quotes doubled, so a name containing a quote still
            ' matches. Only the first catalog row found is used.
            If RowsFound.Count = 0 Then

                ' Reject the change: notify user and reset the control

                MessageBox.Show("Phrase " & PhraseName & " does not exist.", ColumnName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                ' ResetCurrentItem makes the bound controls reread the stored settings, replacing
                ' the unknown name the user typed. The False return then cancels validation.
                m_SpeechSettingsBindingSource.ResetCurrentItem()

                Return False

            Else

                ' Update the Speech Item row to contain the selected phrase GUID 

                If Not SpeechItemDataRow("PhraseGuid").Equals(RowsFound(0)("GUID")) Then

                    ' Writes only on a difference, so choosing the same phrase raises no column
                    ' change. A null PhraseGuid never equals a GUID, so it is always replaced.
                    SpeechItemDataRow("PhraseGuid") = RowsFound(0)("GUID")

                End If

                ' The stored name is copied from the catalog row rather than from the typed text.
                If Not SpeechSettingsDataRow(ColumnName & "PhraseName").Equals(RowsFound(0)("PhraseName")) Then
                    SpeechSettingsDataRow(ColumnName & "PhraseName") = RowsFound(0)("PhraseName")
                End If

            End If

        End If

        ' True also covers a cleared phrase and an unchanged selection.
        Return True

    End Function

End Class
