' Handles user input on the queue management form: the phrase catalog grid, the form buttons, the
' settings tabs, the hold-audio phrase list and the queue setting check boxes. Edits go straight
' into the form's bound data tables, and EndEdit on the matching binding source commits each one
' to its row. Saving, discarding and reloading are handed to prvAcceptDataChanges,
' prvRejectDataChanges and prvDoRefreshDataSet. The hold-audio phrase list treats each item's
' position in the list box as its ListItem number, so add, remove and move all rewrite those
' numbers. Check box work happens on MouseUp, the KeyUp handlers lead to those same MouseUp
' handlers, and the prvAdjust helpers then refresh dependent controls.
Imports BELNETIA.TeamQClient
Imports System.Reflection.MethodBase
Imports System.ComponentModel

Partial Public Class ManageQueuesForm
    Inherits System.Windows.Forms.Form

#Region "Event Handlers"

    ''' <summary>
    ''' Insert jumps to the grid's new-row placeholder and opens it for editing. A letter or digit
    ''' key, from the main keys or the numeric pad, moves to the first row whose PhraseName begins
    ''' with that character. Letters compare against the upper-cased name, so M finds "mute" as well
    ''' as "Music", while digits compare as typed. Any other key leaves searchRow Nothing and
    ''' nothing moves.
    ''' </summary>
    Private Sub DataGridViewPhraseCatalog_KeyUp(sender As Object, e As KeyEventArgs) Handles DataGridViewPhraseCatalog.KeyUp
        TeamQTrace.TraceVerbose(GetCurrentMethod.Name & " KeyCode=" & e.KeyCode.ToString)
        If e.KeyCode = Keys.Insert Then
            ' Add a new record.
            With DataGridViewPhraseCatalog
                ' NewRowIndex is the blank placeholder row; BeginEdit(True) also selects the
                ' cell's text.
                .CurrentCell = .Rows(.NewRowIndex).Cells(0)
                .BeginEdit(True)
            End With
        Else
            ' Search for leading key, move cursor to that row.
            Try
                ' When no row matches, First throws and the empty Catch leaves the current cell
                ' unchanged. A row whose PhraseName is Nothing, such as the placeholder row,
                ' throws as well if the search reaches it before a match.
                Dim searchRow As DataGridViewRow = Nothing
                Select Case e.KeyCode
                    Case Keys.A To Keys.Z
                        ' Keys.A through Keys.Z turn into a single capital letter with ToString,
                        ' e.g. Keys.K gives "K", which is why the name is upper-cased before
                        ' StartsWith.
                        searchRow = DataGridViewPhraseCatalog.Rows.Cast(Of DataGridViewRow).Where(Function(r) r.Cells("PhraseName").Value.ToString.ToUpper.StartsWith(e.KeyCode.ToString)).First
                    Case Keys.D0, Keys.NumPad0
                        searchRow = DataGridViewPhraseCatalog.Rows.Cast(Of DataGridViewRow).Where(Function(r) r.Cells("PhraseName").Value.ToString.StartsWith("0")).First
                    Case Keys.D1, Keys.NumPad1
                        searchRow = DataGridViewPhraseCatalog.Rows.Cast(Of DataGridViewRow).Where(Function(r) r.Cells("PhraseName").Value.ToString.StartsWith("1")).First
                    Case Keys.D2, Keys.NumPad2
                        searchRow = DataGridViewPhraseCatalog.Rows.Cast(Of DataGridViewRow).Where(Function(r) r.Cells("PhraseName").Value.ToString.StartsWith("2")).First
                    Case Keys.D3, Keys.NumPad3
                        searchRow = DataGridViewPhraseCatalog.Rows.Cast(Of DataGridViewRow).Where(Function(r) r.Cells("PhraseName").Value.ToString.StartsWith("3")).First
                    Case Keys.D4, Keys.NumPad4
                        searchRow = DataGridViewPhraseCatalog.Rows.Cast(Of DataGridViewRow).Where(Function(r) r.Cells("PhraseName").Value.ToString.StartsWith("4")).First
                    Case Keys.D5, Keys.NumPad5
                        searchRow = DataGridViewPhraseCatalog.Rows.Cast(Of DataGridViewRow).Where(Function(r) r.Cells("PhraseName").Value.ToString.StartsWith("5")).First
                    Case Keys.D6, Keys.NumPad6
                        searchRow = DataGridViewPhraseCatalog.Rows.Cast(Of DataGridViewRow).Where(Function(r) r.Cells("PhraseName").Value.ToString.StartsWith("6")).First
                    Case Keys.D7, Keys.NumPad7
                        searchRow = DataGridViewPhraseCatalog.Rows.Cast(Of DataGridViewRow).Where(Function(r) r.Cells("PhraseName").Value.ToString.StartsWith("7")).First
                    Case Keys.D8, Keys.NumPad8
                        searchRow = DataGridViewPhraseCatalog.Rows.Cast(Of DataGridViewRow).Where(Function(r) r.Cells("PhraseName").Value.ToString.StartsWith("8")).First
                    Case Keys.D9, Keys.NumPad9
                        searchRow = DataGridViewPhraseCatalog.Rows.Cast(Of DataGridViewRow).Where(Function(r) r.Cells("PhraseName").Value.ToString.StartsWith("9")).First
                End Select
                If searchRow IsNot Nothing Then
                    With DataGridViewPhraseCatalog
                        ' Setting CurrentCell brings the match into view, and marking the row
                        ' Selected highlights the whole row.
                        .CurrentCell = .Rows(searchRow.Index).Cells("PhraseName")
                        .Rows(searchRow.Index).Selected = True
                    End With
                End If
            Catch ex As Exception

            End Try
        End If
    End Sub

    ''' <summary>
    ''' This handler has no Handles clause. When it is wired, it only traces the entered row's
    ''' PhraseName, or NewRow for the placeholder, which has no value to read.
    ''' </summary>
    Private Sub DataGridViewPhraseCatalog_RowEnter(sender As Object, e As DataGridViewCellEventArgs)
        TeamQTrace.TraceVerbose(GetCurrentMethod.Name & " Index=" & e.RowIndex.ToString)
        Dim phraseName As String
        If Not DataGridViewPhraseCatalog.Rows(e.RowIndex).IsNewRow Then
            phraseName = DataGridViewPhraseCatalog.Rows(e.RowIndex).Cells("PhraseName").Value.ToString
            TeamQTrace.TraceVerbose(GetCurrentMethod.Name & " PhraseName=" & phraseName)
        Else
            TeamQTrace.TraceVerbose(GetCurrentMethod.Name & " NewRow")
        End If
    End Sub


    Private Sub ButtonAccept_Click(sender As Object, e As EventArgs) Handles ButtonAccept.Click
        TeamQTrace.TraceVerbose(GetCurrentMethod.Name)
        ' The False argument is passed through as is; the Yes choice in Refresh makes the
        ' identical call.
        prvAcceptDataChanges(False)
    End Sub

    Private Sub ButtonReject_Click(sender As Object, e As EventArgs) Handles ButtonReject.Click
        TeamQTrace.TraceVerbose(GetCurrentMethod.Name)
        prvRejectDataChanges()
    End Sub

    Private Sub ButtonRefresh_Click(sender As Object, e As EventArgs) Handles ButtonRefresh.Click
        TeamQTrace.TraceVerbose(GetCurrentMethod.Name)
        ' With pending changes the user chooses: Yes saves through prvAcceptDataChanges, No
        ' discards through prvRejectDataChanges, and Cancel leaves everything as it was. This
        ' handler calls prvDoRefreshDataSet itself only when nothing is pending.
        If ClientFormGlobals.HasChangesMade(m_QueuesFormDataSet) Then
            Dim dr As DialogResult = MessageDialog("Data changes are pending. Save data changes?", "Refresh Data", MessageBoxForm.MessageButtonConstants.YesNoCancel, MessageBoxForm.MessageIconConstants.Question, FormStartPosition.CenterParent, False)
            Select Case dr
                Case Windows.Forms.DialogResult.Yes
                    prvAcceptDataChanges(False)
                Case Windows.Forms.DialogResult.No
                    prvRejectDataChanges()
                Case Else
                    Exit Sub
            End Select
        Else
            prvDoRefreshDataSet()
        End If
    End Sub

    Private Sub ButtonClose_Click(sender As Object, e As EventArgs) Handles ButtonClose.Click
        TeamQTrace.TraceVerbose(GetCurrentMethod.Name)
        Me.Close()
    End Sub

    Private Sub ButtonHelp_Click(sender As Object, e As EventArgs) Handles ButtonHelp.Click
        ' Opens the compiled help file at a fixed topic ID for this form.
        Help.ShowHelp(Me, "TeamQDesktop.chm", HelpNavigator.TopicId, "1560")
    End Sub

    Private Sub TabControlQueues_MouseUp(sender As Object, e As MouseEventArgs) Handles TabControlQueues.MouseUp
        TeamQTrace.TraceVerbose(GetCurrentMethod.Name)
        ' Clicking the Queues tab returns focus to the queues grid. It limits editing to a
        ' keystroke or F2, so a click only selects, commits any open cell edit and highlights the
        ' current row.
        If TabControlQueues.SelectedTab.Equals(TabPageQueues) Then
            With DataGridViewQueues
                .Focus()
                .EditMode = DataGridViewEditMode.EditOnKeystrokeOrF2
                .EndEdit()
                .CurrentRow.Selected = True
            End With
        End If
    End Sub

    Private Sub TabControlQueueSettings_MouseUp(sender As Object, e As MouseEventArgs) Handles TabControlQueueSettings.MouseUp
        TeamQTrace.TraceVerbose(GetCurrentMethod.Name)
        ' The phrase catalog tab gets the same grid handling; the two input tabs only move focus
        ' to their layout panel.
        If TabControlQueueSettings.SelectedTab.Equals(TabPagePhraseCatalog) Then
            With DataGridViewPhraseCatalog
                .Focus()
                .EditMode = DataGridViewEditMode.EditOnKeystrokeOrF2
                .EndEdit()
                .CurrentRow.Selected = True
            End With
        ElseIf TabControlQueueSettings.SelectedTab.Equals(TabPageCustomInput) Then
            TableLayoutPanelCustomInput.Focus()
        ElseIf TabControlQueueSettings.SelectedTab.Equals(TabPageStandardInput) Then
            TableLayoutPanelStandardInput.Focus()
        End If
    End Sub

    Private Sub TabControlQueueSettings_Selected(sender As Object, e As TabControlEventArgs) Handles TabControlQueueSettings.Selected
        TeamQTrace.TraceVerbose(GetCurrentMethod.Name & " TabName=" & e.TabPage.Name)
    End Sub

    Private Sub ButtonHoldAudioPhraseAdd_Click(sender As Object, e As EventArgs) Handles ButtonHoldAudioPhraseAdd.Click
        TeamQTrace.TraceVerbose(GetCurrentMethod.Name)

        ' Starts as an empty phrase item. When a hold-audio entry is selected, its PhraseName is
        ' filled in and the item is given to SelectPhraseForm as its starting SelectedPhrase.
        Dim selectedPhrase As New TeamQPhraseItem
        If ListBoxHoldAudioPhraseList.SelectedItem IsNot Nothing Then
            Dim selItem As DataRowView = CType(ListBoxHoldAudioPhraseList.SelectedItem, DataRowView)
            selectedPhrase.PhraseName = CType(selItem.Item("PhraseName"), String)
        End If

        Using selPhraseForm As New SelectPhraseForm
            With selPhraseForm
                .PhraseCatalogDataTable = m_PhraseCatalogDataTable
                .SelectedPhrase = selectedPhrase
                ' Only OK yields a phrase. Any other result sets selectedPhrase to Nothing, which
                ' skips the insert below and only refreshes the button states.
                If .ShowDialog(Me) = DialogResult.OK Then
                    selectedPhrase = .SelectedPhrase
                Else
                    selectedPhrase = Nothing
                End If
            End With
        End Using

        If selectedPhrase IsNot Nothing Then
            ' Have a selected phrase name. Retrieve the music list guid from the current row of MusicListsBindingSource.
            Dim musicListGuid As Guid = New Guid(CType(m_MusicListsBindingSource.Current, DataRowView).Item("GUID").ToString)

            Dim lastPosition As Integer
            If ListBoxHoldAudioPhraseList.SelectedValue IsNot Nothing Then
                ' Changing an existing selection. If a phrase is selected, update the other phrase items and add the new item just after the selected item.
                Dim selectedPhraseGuid As String
                Dim selectedPosition As Integer
                Dim selectedDataRow As DataRow
                Dim selectedNumber As Integer

                selectedPhraseGuid = ListBoxHoldAudioPhraseList.SelectedValue.ToString
                selectedPosition = ListBoxHoldAudioPhraseList.SelectedIndex
                selectedDataRow = m_MusicListItemsDataTable.Select("GUID='" & selectedPhraseGuid & "'")(0)
                selectedNumber = CInt(selectedDataRow.Item("ListItem"))

                ' The new item takes the slot just after the selection, and each later item moves
                ' down one. Example: four items numbered 0 to 3 with index 1 selected give
                ' lastPosition 2, the items at indexes 2 and 3 become 3 and 4, and the new row
                ' fills 2.
                lastPosition = selectedPosition + 1
                ' Renumber the phrase list entries from the last position.
                For i = selectedPosition + 1 To ListBoxHoldAudioPhraseList.Items.Count - 1
                    Dim guidString As String = CType(ListBoxHoldAudioPhraseList.Items(i), DataRowView).Item("GUID").ToString
                    ' Each list item is found in the table by GUID, and list index i stands for
                    ' ListItem i, so the renumbering relies on the list showing items in ListItem
                    ' order. Select(...)(0) throws if no row has that GUID.
                    Dim dataRow As DataRow = m_MusicListItemsDataTable.Select("GUID='" & guidString & "'")(0)
                    dataRow.Item("ListItem") = i + 1
                Next
            Else
                ' No current selection. We will add the new item and the LastPosition will be 0. (The position used to set the new ListItem.)
                lastPosition = 0
                ' Mono's list box drops its selection after each add, where Windows' keeps the new
                ' phrase selected: there the new phrase follows the list's last one.
                If Type.GetType("Mono.Runtime") IsNot Nothing Then lastPosition = ListBoxHoldAudioPhraseList.Items.Count
            End If

            Dim musicListItemGuid As Guid
            Dim dataRowNewMusicListItem As DataRow
            musicListItemGuid = Guid.NewGuid()

            dataRowNewMusicListItem = m_MusicListItemsDataTable.NewRow()
            With dataRowNewMusicListItem
                .Item("GUID") = musicListItemGuid
                .Item("MusicListGuid") = musicListGuid
                ' New items always start with NoDialOver 1 and UseTTS 0; the phrase GUID, name and
                ' description come from the dialog's choice.
                .Item("ListItem") = lastPosition
                .Item("NoDialOver") = 1
                .Item("UseTTS") = 0
                .Item("PhraseGuid") = selectedPhrase.GUID
                .Item("PhraseName") = selectedPhrase.PhraseName
                .Item("Description") = selectedPhrase.Description
            End With
            m_MusicListItemsDataTable.Rows.Add(dataRowNewMusicListItem)
            ' The binding source's pending edit is committed before the list box is asked to
            ' select the new row by its GUID string.
            m_MusicListItemsBindingSource.EndEdit()
            ' Select the item just added.
            ListBoxHoldAudioPhraseList.SelectedValue = musicListItemGuid.ToString
        Else
            prvSetButtonStates()
        End If
        ' Runs after both the insert and the cancelled dialog, so the music list controls match
        ' the list either way.
        prvAdjustMusicListControls()

    End Sub

    ''' <summary>
    ''' Deletes the selected item's row, then renumbers what is left from 0 by list position.
    ''' Example: items 0 to 3 with index 1 removed leave three items numbered 0, 1 and 2. A DataView
    ''' shows only current rows by default, so the deleted row is no longer among the items the loop
    ''' walks. A selection is required, since SelectedValue.ToString fails on Nothing.
    ''' </summary>
    Private Sub ButtonHoldAudioPhraseRemove_Click(sender As Object, e As EventArgs) Handles ButtonHoldAudioPhraseRemove.Click
        TeamQTrace.TraceVerbose(GetCurrentMethod.Name)
        Dim removeDataRow As DataRow = m_MusicListItemsDataTable.Select("GUID='" & ListBoxHoldAudioPhraseList.SelectedValue.ToString & "'")(0)
        If removeDataRow IsNot Nothing Then
            removeDataRow.Delete()
        End If
        ' Renumber the remaining phrases.
        For i = 0 To ListBoxHoldAudioPhraseList.Items.Count - 1
            Dim guidString As String = CType(ListBoxHoldAudioPhraseList.Items(i), DataRowView).Item("GUID").ToString
            Dim dataRow As DataRow = m_MusicListItemsDataTable.Select("GUID='" & guidString & "'")(0)
            dataRow.Item("ListItem") = i
        Next
        m_MusicListItemsBindingSource.EndEdit()
        prvAdjustMusicListControls()
    End Sub

    ''' <summary>
    ''' Swaps the ListItem numbers of the selected item and the one above it. Example: selected
    ''' index 2 gets 1, and the item at index 1 gets 2. The selection must be below the first item,
    ''' since at index 0 Items(-1) throws. Reselecting by GUID after EndEdit keeps the moved item
    ''' selected.
    ''' </summary>
    Private Sub ButtonHoldAudioPhraseMoveUp_Click(sender As Object, e As EventArgs) Handles ButtonHoldAudioPhraseMoveUp.Click
        TeamQTrace.TraceVerbose(GetCurrentMethod.Name)

        Dim selectedPhraseGuid As String
        Dim selectedPosition As Integer
        Dim selectedDataRow As DataRow

        Dim previousPhraseGuid As String
        Dim previousPosition As Integer
        Dim previousDataRow As DataRow

        selectedPhraseGuid = ListBoxHoldAudioPhraseList.SelectedValue.ToString
        selectedPosition = ListBoxHoldAudioPhraseList.SelectedIndex

        previousPosition = selectedPosition - 1
        previousPhraseGuid = CType(ListBoxHoldAudioPhraseList.Items(previousPosition), DataRowView).Item("GUID").ToString
        selectedDataRow = m_MusicListItemsDataTable.Select("GUID='" & selectedPhraseGuid & "'")(0)
        previousDataRow = m_MusicListItemsDataTable.Select("GUID='" & previousPhraseGuid & "'")(0)

        selectedDataRow.Item("ListItem") = previousPosition
        previousDataRow.Item("ListItem") = selectedPosition

        m_MusicListItemsBindingSource.EndEdit()
        ListBoxHoldAudioPhraseList.SelectedValue = selectedPhraseGuid
    End Sub

    ''' <summary>
    ''' Mirror of move up: the selected item and the one below it trade ListItem numbers, so index 1
    ''' becomes 2 and the item at 2 becomes 1. The selection must be above the last item, because
    ''' Items(Count) is out of range.
    ''' </summary>
    Private Sub ButtonHoldAudioPhraseMoveDown_Click(sender As Object, e As EventArgs) Handles ButtonHoldAudioPhraseMoveDown.Click
        TeamQTrace.TraceVerbose(GetCurrentMethod.Name)

        Dim selectedPhraseGuid As String
        Dim selectedPosition As Integer
        Dim selectedDataRow As DataRow

        Dim nextPhraseGuid As String
        Dim nextPosition As Integer
        Dim nextDataRow As DataRow

        selectedPhraseGuid = ListBoxHoldAudioPhraseList.SelectedValue.ToString
        selectedPosition = ListBoxHoldAudioPhraseList.SelectedIndex

        nextPosition = selectedPosition + 1
        nextPhraseGuid = CType(ListBoxHoldAudioPhraseList.Items(nextPosition), DataRowView).Item("GUID").ToString
        selectedDataRow = m_MusicListItemsDataTable.Select("GUID='" & selectedPhraseGuid & "'")(0)
        nextDataRow = m_MusicListItemsDataTable.Select("GUID='" & nextPhraseGuid & "'")(0)

        selectedDataRow.Item("ListItem") = nextPosition
        nextDataRow.Item("ListItem") = selectedPosition

        m_MusicListItemsBindingSource.EndEdit()
        ListBoxHoldAudioPhraseList.SelectedValue = selectedPhraseGuid
    End Sub

    ''' <summary>
    ''' CheckedChanged fires for programmatic and binding changes as well as clicks. This handler
    ''' writes nothing and leaves the row update to MouseUp.
    ''' </summary>
    Private Sub CheckBoxAudioLengthTimeout_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBoxAudioLengthTimeout.CheckedChanged
        TeamQTrace.TraceVerbose(GetCurrentMethod.Name & " Checked=" & CheckBoxAudioLengthTimeout.Checked.ToString)
    End Sub

    Private Sub CheckBoxAudioLengthTimeout_KeyUp(sender As Object, e As KeyEventArgs) Handles CheckBoxAudioLengthTimeout.KeyUp
        TeamQTrace.TraceVerbose(GetCurrentMethod.Name & " Key=" & e.KeyCode.ToString)
        ' The shared helper receives this box's paired label and its MouseUp handler as a
        ' delegate.
        prvCheckBoxWithSeparateLabel_KeyUp(sender, e, LabelAudioLengthTimeout, AddressOf CheckBoxAudioLengthTimeout_MouseUp)
    End Sub

    Private Sub CheckBoxAudioLengthTimeout_LostFocus(sender As Object, e As EventArgs) Handles CheckBoxAudioLengthTimeout.LostFocus
        TeamQTrace.TraceVerbose(GetCurrentMethod.Name)
        prvCheckBoxWithSeparateLabel_LostFocus(sender, e, LabelAudioLengthTimeout)
    End Sub

    ''' <summary>
    ''' Checked sets PromptInterval to 0. Unchecked restores the interval the row was loaded with.
    ''' It falls back to 120 when that original was 0, or when the row is new and has no Original
    ''' version. Example: loaded with 45, checked then unchecked, gives 45 again; loaded with 0
    ''' gives 120.
    ''' </summary>
    Private Sub CheckBoxAudioLengthTimeout_MouseUp(sender As Object, e As MouseEventArgs) Handles CheckBoxAudioLengthTimeout.MouseUp
        TeamQTrace.TraceVerbose(GetCurrentMethod.Name)
        If CheckBoxAudioLengthTimeout.Checked Then
            CType(m_QueuesBindingSource.Current, DataRowView).Item("PromptInterval") = 0
        Else
            If CType(m_QueuesBindingSource.Current, DataRowView).Row.HasVersion(DataRowVersion.Original) Then
                Dim OriginalValue As Object =
                    CType(m_QueuesBindingSource.Current, DataRowView).Row.Item("PromptInterval", DataRowVersion.Original)
                If OriginalValue = 0 Then
                    CType(m_QueuesBindingSource.Current, DataRowView).Item("PromptInterval") = 120
                Else
                    CType(m_QueuesBindingSource.Current, DataRowView).Item("PromptInterval") = CInt(OriginalValue)
                End If
            Else
                CType(m_QueuesBindingSource.Current, DataRowView).Item("PromptInterval") = 120
            End If
        End If
        ' Dependent controls are adjusted first, then EndEdit commits the new PromptInterval to
        ' the queue row.
        prvAdjustPromptIntervalControls()
        m_QueuesBindingSource.EndEdit()
    End Sub


    Private Sub CheckBoxHoldAudioResumePlay_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBoxHoldAudioResumePlay.CheckedChanged
        TeamQTrace.TraceVerbose(GetCurrentMethod.Name & " Checked=" & CheckBoxHoldAudioResumePlay.Checked.ToString)
    End Sub

    Private Sub CheckBoxHoldAudioResumePlay_KeyUp(sender As Object, e As KeyEventArgs) Handles CheckBoxHoldAudioResumePlay.KeyUp
        TeamQTrace.TraceVerbose(GetCurrentMethod.Name)
        If e.KeyCode = Keys.Space Then
            ' MouseUp never reads its MouseEventArgs, so passing Nothing lets Space run the same
            ' update as a click without the label helper the other boxes use.
            CheckBoxHoldAudioResumePlay_MouseUp(sender, Nothing)
        End If
    End Sub

    ''' <summary>
    ''' The commit goes to m_MusicListsBindingSource, the music list binding, not the queue binding
    ''' used by the other check boxes.
    ''' </summary>
    Private Sub CheckBoxHoldAudioResumePlay_MouseUp(sender As Object, e As MouseEventArgs) Handles CheckBoxHoldAudioResumePlay.MouseUp
        TeamQTrace.TraceVerbose(GetCurrentMethod.Name & " Checked=" & CheckBoxHoldAudioResumePlay.Checked.ToString)
        prvSetHoldAudioPlayMode()
        prvAdjustMusicListControls()
        m_MusicListsBindingSource.EndEdit()
        TeamQTrace.TraceVerbose(GetCurrentMethod.Name & " Exit")
    End Sub

    Private Sub CheckBoxTTSEnabled_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBoxTTSEnabled.CheckedChanged
        TeamQTrace.TraceVerbose(GetCurrentMethod.Name & " Checked=" & CheckBoxTTSEnabled.Checked.ToString)
    End Sub

    Private Sub CheckBoxTTSEnabled_KeyUp(sender As Object, e As KeyEventArgs) Handles CheckBoxTTSEnabled.KeyUp
        TeamQTrace.TraceVerbose(GetCurrentMethod.Name)
        prvCheckBoxWithSeparateLabel_KeyUp(sender, e, LabelTTSEnabled, AddressOf CheckBoxTTSEnabled_MouseUp)
    End Sub

    Private Sub CheckBoxTTSEnabled_LostFocus(sender As Object, e As EventArgs) Handles CheckBoxTTSEnabled.LostFocus
        TeamQTrace.TraceVerbose(GetCurrentMethod.Name)
        prvCheckBoxWithSeparateLabel_LostFocus(sender, e, LabelTTSEnabled)
    End Sub

    ''' <summary>
    ''' Refreshes the dependent controls through prvAdjustTTSControls, then commits the queue row
    ''' edit.
    ''' </summary>
    Private Sub CheckBoxTTSEnabled_MouseUp(sender As Object, e As MouseEventArgs) Handles CheckBoxTTSEnabled.MouseUp
        TeamQTrace.TraceVerbose(GetCurrentMethod.Name)
        prvAdjustTTSControls()
        m_QueuesBindingSource.EndEdit()
        TeamQTrace.TraceVerbose(GetCurrentMethod.Name & " Exit")
    End Sub

    ''' <summary>
    ''' The overflow boxes send key presses to the single shared CheckBoxOverflow_MouseUp handler,
    ''' each with its own label.
    ''' </summary>
    Private Sub CheckBoxOverflowCallsWaiting_KeyUp(sender As Object, e As KeyEventArgs) Handles CheckBoxOverflowCallsWaiting.KeyUp
        TeamQTrace.TraceVerbose(GetCurrentMethod.Name)
        prvCheckBoxWithSeparateLabel_KeyUp(sender, e, LabelOverflowCallsWaiting, AddressOf CheckBoxOverflow_MouseUp)
    End Sub

    Private Sub CheckBoxOverflowCallsWaiting_LostFocus(sender As Object, e As EventArgs) Handles CheckBoxOverflowCallsWaiting.LostFocus
        TeamQTrace.TraceVerbose(GetCurrentMethod.Name)
        prvCheckBoxWithSeparateLabel_LostFocus(sender, e, LabelOverflowCallsWaiting)
    End Sub

    Private Sub CheckBoxOverflowCallsWaiting_Validating(sender As Object, e As CancelEventArgs) Handles CheckBoxOverflowCallsWaiting.Validating
    End Sub

    Private Sub CheckBoxOverflowNoAgents_KeyUp(sender As Object, e As KeyEventArgs) Handles CheckBoxOverflowNoAgents.KeyUp
        TeamQTrace.TraceVerbose(GetCurrentMethod.Name)
        prvCheckBoxWithSeparateLabel_KeyUp(sender, e, LabelOverflowNoAgents, AddressOf CheckBoxOverflow_MouseUp)
    End Sub

    Private Sub CheckBoxOverflowNoAgents_LostFocus(sender As Object, e As EventArgs) Handles CheckBoxOverflowNoAgents.LostFocus
        TeamQTrace.TraceVerbose(GetCurrentMethod.Name)
        prvCheckBoxWithSeparateLabel_LostFocus(sender, e, LabelOverflowNoAgents)
    End Sub

    Private Sub CheckBoxOverflowWaitTime_KeyUp(sender As Object, e As KeyEventArgs) Handles CheckBoxOverflowWaitTime.KeyUp
        TeamQTrace.TraceVerbose(GetCurrentMethod.Name)
        prvCheckBoxWithSeparateLabel_KeyUp(sender, e, LabelOverflowWaitTime, AddressOf CheckBoxOverflow_MouseUp)
    End Sub

    Private Sub CheckBoxOverflowWaitTime_LostFocus(sender As Object, e As EventArgs) Handles CheckBoxOverflowWaitTime.LostFocus
        TeamQTrace.TraceVerbose(GetCurrentMethod.Name)
        prvCheckBoxWithSeparateLabel_LostFocus(sender, e, LabelOverflowWaitTime)
    End Sub


    ''' <summary>
    ''' One handler traces the three overflow boxes and names the sender, since it cannot tell them
    ''' apart otherwise.
    ''' </summary>
    Private Sub CheckBoxOverflow_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBoxOverflowNoAgents.CheckedChanged, CheckBoxOverflowCallsWaiting.CheckedChanged, CheckBoxOverflowWaitTime.CheckedChanged
        TeamQTrace.TraceVerbose(GetCurrentMethod.Name & " " & CType(sender, CheckBox).Name & " Checked=" & CType(sender, CheckBox).Checked.ToString)
    End Sub

    ''' <summary>
    ''' Shared by the three overflow boxes, with sender naming which one. prvSetOverflowMode runs
    ''' first and the queue row edit is committed before the overflow controls are adjusted. That is
    ''' the reverse of the prompt interval handler, where adjustment precedes EndEdit.
    ''' </summary>
    Private Sub CheckBoxOverflow_MouseUp(sender As Object, e As MouseEventArgs) Handles CheckBoxOverflowNoAgents.MouseUp, CheckBoxOverflowCallsWaiting.MouseUp, CheckBoxOverflowWaitTime.MouseUp
        TeamQTrace.TraceVerbose(GetCurrentMethod.Name & " " & CType(sender, CheckBox).Name)
        prvSetOverflowMode()
        m_QueuesBindingSource.EndEdit()
        prvAdjustOverflowControls()
        TeamQTrace.TraceVerbose(GetCurrentMethod.Name & " Exit")
    End Sub

    Private Sub CheckBoxOverflowPriority_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBoxOverflowPriority.CheckedChanged
        TeamQTrace.TraceVerbose(GetCurrentMethod.Name & " Checked=" & CheckBoxOverflowPriority.Checked.ToString)
    End Sub

    Private Sub CheckBoxOverflowPriority_KeyUp(sender As Object, e As KeyEventArgs) Handles CheckBoxOverflowPriority.KeyUp
        TeamQTrace.TraceVerbose(GetCurrentMethod.Name)
        ' Routes to the priority box's own MouseUp handler rather than the shared overflow one.
        prvCheckBoxWithSeparateLabel_KeyUp(sender, e, LabelOverflowPriority, AddressOf CheckBoxOverflowPriority_MouseUp)
    End Sub

    Private Sub CheckBoxOverflowPriority_LostFocus(sender As Object, e As EventArgs) Handles CheckBoxOverflowPriority.LostFocus
        TeamQTrace.TraceVerbose(GetCurrentMethod.Name)
        prvCheckBoxWithSeparateLabel_LostFocus(sender, e, LabelOverflowPriority)
    End Sub


#End Region

End Class
