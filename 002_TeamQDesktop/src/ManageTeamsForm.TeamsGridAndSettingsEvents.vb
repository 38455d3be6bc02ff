Imports System.Data.SqlClient
Imports System.Reflection

Imports BELNETIA.TeamQClient

Partial Public Class ManageTeamsForm
    Inherits System.Windows.Forms.Form

    '##############################################################################################################
    '#   Form Support Routines
    '##############################################################################################################

    '============================================================================================================
    '-   Data Grid View Teams
    '============================================================================================================
    '------------------------------------------------------------------------------------------------------------
    '   Name: DataGridViewTeams_EditingControlShowing
    ' Inputs: (sender as Object) - object that raised the event
    '         (e as DataGridViewEditingControlShowingEventArgs) - data associated with the event
    ' Output: NONE
    '    Use: Handled events to process when the the user selects text box to edit
    '------------------------------------------------------------------------------------------------------------
    Private Sub DataGridViewTeams_EditingControlShowing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles DataGridViewTeams.EditingControlShowing
        TeamQTrace.TraceVerbose(MethodBase.GetCurrentMethod().Name & " Text=" & e.Control.Text)

        ' Check box and combo box editing controls are left alone; only text boxes get the numeric
        ' key filter.
        If TypeOf e.Control Is TextBox Then
            'required to remove and add this handler each time editing starts ... after it is invoked once the same instance of a textbox is used for all editing (might get numbers and not numbers)
            Dim knownbox As TextBox = CType(e.Control, TextBox)
            ' RemoveHandler does nothing when the handler is not attached. Removing it first every
            ' time means the reused text box never carries the handler twice, and loses it when it
            ' next edits a non-numeric column.
            RemoveHandler knownbox.KeyDown, AddressOf prvNumericTextBoxKeyDownHandler

            ' this handler is only required for TextBoxes with NUMERIC data
            Dim columnname As String = Me.DataGridViewTeams.CurrentCell.OwningColumn.Name
            ' These names must match the grid's column Name values. A new numeric column has to be
            ' added here or it gets no key filter.
            Select Case columnname
                Case "TeamID", "TeamMailbox", "NotifyThreshold", "ForcedThreshold", "WrapupThreshold"
                    ' leave the handler added
                Case Else
                    Exit Sub
            End Select

            AddHandler knownbox.KeyDown, AddressOf prvNumericTextBoxKeyDownHandler
        End If

    End Sub
    '------------------------------------------------------------------------------------------------------------
    '   Name: DataGridViewTeams_KeyUp
    ' Inputs: (sender as Object) - object that raised the event
    '         (e as KeyEventArgs) - data associated with the event
    ' Output: NONE
    '    Use: Handled events to process the KEY UP for ESCAPE
    '------------------------------------------------------------------------------------------------------------
    Private Sub DataGridViewTeams_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DataGridViewTeams.KeyUp
        TeamQTrace.TraceVerbose(MethodBase.GetCurrentMethod().Name & " " & e.KeyCode.ToString)

        Select Case e.KeyCode
            ' Escape cancels the cell or row edit, after which the row may no longer count as
            ' edited.
            Case Keys.Escape
                ' an ESCAPE means we are done editting this or a previous row, so update the buttons accordingly
                prvSetButtonStates()
        End Select
    End Sub
    '------------------------------------------------------------------------------------------------------------
    '   Name: DataGridViewTeams_RowPrePaint
    ' Inputs: (sender as Object) - object that raised the event
    '         (e as DataGridViewRowPrePaintEventArgs) - data associated with the event
    ' Output: NONE
    '    Use: Shows or hides the members AllowPending column according to the current team's AllowIdle setting
    '------------------------------------------------------------------------------------------------------------
    Private Sub DataGridViewTeams_RowPrePaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles DataGridViewTeams.RowPrePaint
        Dim teamid As String
        Dim AllowIdle As Boolean

        ' RowPrePaint fires for every visible row on each repaint. Only the current row changes
        ' the members grid, so the AllowPending column follows whichever team is selected.
        If DataGridViewTeams.CurrentRow IsNot Nothing Then
            If DataGridViewTeams.CurrentRow.Index = e.RowIndex Then
                ' The grid's new-row placeholder is skipped because its cells hold no team values,
                ' and CBool on DBNull throws.
                If Not DataGridViewTeams.Rows(e.RowIndex).IsNewRow Then
                    ' row is a current row and a valid row

                    teamid = Convert.ToString(DataGridViewTeams.Rows(e.RowIndex).Cells("TeamID").Value)
                    AllowIdle = CBool(DataGridViewTeams.Rows(e.RowIndex).Cells("AllowIdle").Value)

                    ' AllowPending is shown only for teams that do not allow idle.
                    If AllowIdle = True Then
                        DataGridViewMembers.Columns("AllowPending").Visible = False
                    Else
                        DataGridViewMembers.Columns("AllowPending").Visible = True
                    End If

                End If
            End If
        End If

    End Sub
    '------------------------------------------------------------------------------------------------------------
    '   Name: DataGridViewTeams_KeyDown
    ' Inputs: (sender as Object) - object that raised the event
    '         (e as KeyEventArgs) - data associated with the event
    ' Output: NONE
    '    Use: Mono's grid raises no UserDeletingRow on Delete; the key runs its checks first
    '------------------------------------------------------------------------------------------------------------
    Private Sub DataGridViewTeams_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DataGridViewTeams.KeyDown
        ' The buttons are worked out again once the grid has removed the rows.
        If ClientFormGlobals.CheckRowsDeletedByKey(DataGridViewTeams, e, AddressOf DataGridViewTeams_UserDeletingRow) Then BeginInvoke(New MethodInvoker(AddressOf prvSetButtonStates))
    End Sub
    '------------------------------------------------------------------------------------------------------------
    '   Name: DataGridViewMembers_KeyDown
    ' Inputs: (sender as Object) - object that raised the event
    '         (e as KeyEventArgs) - data associated with the event
    ' Output: NONE
    '    Use: Delete in the Members and Busy Codes grids, as in the teams grid; they have no checks of their own
    '------------------------------------------------------------------------------------------------------------
    Private Sub DataGridViewMembers_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DataGridViewMembers.KeyDown, DataGridViewBusyCodes.KeyDown
        If ClientFormGlobals.CheckRowsDeletedByKey(DirectCast(sender, DataGridView), e, Nothing) Then BeginInvoke(New MethodInvoker(AddressOf prvSetButtonStates))
    End Sub
    '------------------------------------------------------------------------------------------------------------
    '   Name: DataGridViewTeams_UserDeletingRow
    ' Inputs: (sender as Object) - object that raised the event
    '         (e as DataGridViewRowCancelEventArgs) - data associated with the event
    ' Output: NONE
    '    Use: Handled the UserDeletingRow event to remove members and assignments in the row being deleted
    '         The deletion is canceled if there are calls in queue for the team
    '------------------------------------------------------------------------------------------------------------
    Private Sub DataGridViewTeams_UserDeletingRow(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowCancelEventArgs) Handles DataGridViewTeams.UserDeletingRow
        Dim drar As DataRow()
        Dim drow As DataRow
        Dim drasgn() As DataRow
        Dim dr As DataRow
        Dim teamid As String

        TeamQTrace.TraceDebug(MethodBase.GetCurrentMethod().Name & " Index=" & e.Row.Index.ToString & ", TeamID=" & e.Row.Cells("TeamID").Value.ToString)

        ' The team is removed only when the database reports no calls in queue for its GUID,
        ' checked at the moment of deletion.
        If MainForm.m_objDB.CountCallsInQueue(CType(e.Row.Cells("GUID").Value, Guid)) = 0 Then
            ' Each member delete would otherwise raise CurrentItemChanged and recompute the
            ' buttons once per row. The handler is detached for the loop and reattached in
            ' Finally, so it comes back even if a delete throws.
            RemoveHandler m_MembersBindingSource.CurrentItemChanged, AddressOf m_MembersBindingSource_CurrentItemChanged
            Try

                ' cascade down, delete related Members before allowing Team to be deleted --- saves having to put NO ACTION on each Member relation to Teams.
                drar = m_MembersDataTable.Select("TeamGUID='" & CType(e.Row.Cells("GUID").Value, Guid).ToString("D") & "'")
                ' Delete marks previously saved rows as Deleted; rows still in the Added state are
                ' removed from the table outright.
                For Each drow In drar
                    drow.Delete()
                Next
            Finally
                AddHandler m_MembersBindingSource.CurrentItemChanged, AddressOf m_MembersBindingSource_CurrentItemChanged
            End Try

            ' Same detach and reattach as for members, here for the assignments binding source.
            RemoveHandler m_CodeAssignmentsBindingSource.CurrentItemChanged, AddressOf m_CodeAssignmentsBindingSource_CurrentItemChanged
            Try
                ' delete related Assignments before allowing Team to be deleted --- saves having to put NO ACTION on each Assignment relation to Teams.
                drasgn = m_CodeAssignmentsDataTable.Select("TeamGUID='" & CType(e.Row.Cells("GUID").Value, Guid).ToString("D") & "'")
                For Each dr In drasgn
                    dr.Delete()
                Next
            Finally
                AddHandler m_CodeAssignmentsBindingSource.CurrentItemChanged, AddressOf m_CodeAssignmentsBindingSource_CurrentItemChanged
            End Try
        Else
            teamid = e.Row.Cells("TeamID").Value.ToString
            MessageBox.Show("Team " & teamid & " has calls in queue. Unable to delete.", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ' Cancelling keeps the team row, and its members and assignments are untouched since
            ' nothing was deleted on this branch.
            e.Cancel = True
        End If
    End Sub
    '------------------------------------------------------------------------------------------------------------
    '   Name: NumericTextBox_KeyDown
    ' Inputs: (sender as Object) - object that raised the event
    '         (e as KeyEventArgs) - data associated with the event
    ' Output: NONE
    '    Use: Hook up to textboxes that supply data for the Database, restrict keys to numbers
    '------------------------------------------------------------------------------------------------------------
    Private Sub NumericTextBox_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles TextBoxNotifyThreshold.KeyDown, TextBoxWrapupLimit.KeyDown, TextBoxForcedThreshold.KeyDown
        ' Same key filter the teams grid adds to its numeric edit boxes.
        prvNumericTextBoxKeyDownHandler(sender, e)
    End Sub
    '============================================================================================================
    '-   Team Settings HERE
    '============================================================================================================
    '------------------------------------------------------------------------------------------------------------
    '   Name: TeamSettingCheckBox_MouseUp
    ' Inputs: (sender as Object) - object that raised the event
    '         (e as MouseEventArgs) - data associated with the event
    ' Output: NONE
    '    Use: Handled the MouseUp event to end the edit and update the database
    '------------------------------------------------------------------------------------------------------------
    Private Sub TeamSettingCheckBox_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs) Handles CheckBoxAllowWrapup.MouseUp, CheckBoxAllowIdle.MouseUp, CheckBoxAllowRedirect.MouseUp, CheckBoxAllowHold.MouseUp, CheckBoxBlendCallbacks.MouseUp
        TeamQTrace.TraceVerbose(MethodBase.GetCurrentMethod().Name)

        ' The bound value reaches the team row only when the edit ends. A check box toggled from
        ' the keyboard raises no MouseUp, so that change is not committed by this handler.
        ' Mono's binding source neither reads the bound controls as the edit ends nor raises
        ' CurrentItemChanged for it: there the check box's value is written first, as the combo
        ' boxes below write theirs, and the buttons are worked out after.
        Dim onMono As Boolean = Type.GetType("Mono.Runtime") IsNot Nothing
        If onMono Then CType(sender, CheckBox).DataBindings.Item(0).WriteValue()
        m_TeamsBindingSource.EndEdit()
        If onMono Then prvSetButtonStates()
    End Sub

    '------------------------------------------------------------------------------------------------------------
    '   Name: TeamSettingComboBox_SelectionChangeCommitted
    ' Inputs: (sender as Object) - object that raised the event
    '         (e as EventArgs) - data associated with the event
    ' Output: NONE
    '    Use: Handle the Selection Change Committed event for combo box, end data binding and rise table save 
    '------------------------------------------------------------------------------------------------------------
    Private Sub TeamSettingComboBox_SelectionChangeCommitted(ByVal sender As Object, ByVal e As EventArgs) Handles ComboBoxAllowMessage.SelectionChangeCommitted, ComboBoxTransferType.SelectionChangeCommitted, ComboBoxRecordingMode.SelectionChangeCommitted
        TeamQTrace.TraceVerbose(MethodBase.GetCurrentMethod().Name & " " & CType(sender, ComboBox).Name)

        ' ---------------------------------
        ' solve problem of Save button :
        ' bindingsource.endEdit wasn't working, may need to call writevalue from binding here because when the combo is clicked an little down arrow image appears on the right edge
        ' buttons column should enable/disable when the record become or is deemed to have been edited -- not when the value in the editted cell changes from the original data
        ' : because when the binding fails to effect a change the buttons enable the SAVE button which returns without updating or refreshing, and ALL visible row enable
        ' so ... to deal with the bug where the combobox click set the value (which also can be the same as the original data value) ... you must force the bindingsource to update

        CType(sender, ComboBox).DataBindings.Item(0).WriteValue()

        ' EndEdit after WriteValue commits the row, which raises CurrentItemChanged and so updates
        ' the Save button. WriteValue uses binding 0, so each of these combos must have the
        ' setting as its first binding.
        m_TeamsBindingSource.EndEdit()

    End Sub
    '------------------------------------------------------------------------------------------------------------
    '   Name: TeamSettingTextBox_Validated
    ' Inputs: (sender as Object) - object that raised the event
    '         (e as EventArgs) - data associated with the event
    ' Output: NONE
    '    Use: TextBox handled the Validated event to end the Team data change
    '------------------------------------------------------------------------------------------------------------
    Private Sub TeamSettingTextBox_Validated(ByVal sender As Object, ByVal e As EventArgs) Handles TextBoxNotifyThreshold.Validated, TextBoxWrapupLimit.Validated, TextBoxForcedThreshold.Validated, TextBoxCallbackDelay.Validated
        TeamQTrace.TraceVerbose(MethodBase.GetCurrentMethod().Name)

        ' Validated follows only a successful Validating, so a value refused there never reaches
        ' EndEdit.
        m_TeamsBindingSource.EndEdit()
    End Sub

    '============================================================================================================
    '-   Teams Data and Binding Source
    '============================================================================================================
    '------------------------------------------------------------------------------------------------------------
    '   Name: m_TeamsBindingSource_CurrentChanged
    ' Inputs: (sender as Object) - object that raised the event
    '         (e as EventArgs) - data associated with the event
    ' Output: NONE
    '    Use: Handled the CurrentChanged event to update other data with keyed rows (TeamID)
    '------------------------------------------------------------------------------------------------------------
    Private Sub m_TeamsBindingSource_CurrentChanged(ByVal sender As Object, ByVal e As EventArgs)
        ' The members and assignments filters are reset on every change of current team, including
        ' a change to no row or to the new row.
        If m_TeamsBindingSource.Current Is Nothing Then
            TeamQTrace.TraceVerbose(MethodBase.GetCurrentMethod().Name & " Current=Nothing")
        ElseIf CType(m_TeamsBindingSource.Current, DataRowView).IsNew Then
            TeamQTrace.TraceVerbose(MethodBase.GetCurrentMethod().Name & " Current=NewRow")
        Else
            TeamQTrace.TraceVerbose(MethodBase.GetCurrentMethod().Name & " TeamID=" & CType(m_TeamsBindingSource.Current, DataRowView).Item("TeamID").ToString)
        End If

        ' Mono's grids put a filtered list's position on their new-row placeholder and start a
        ' blank row there; the placeholders are off until the filters are set. Under Mono an edit
        ' still open in either grid is ended first, while its row is still listed: Mono's grid
        ' would commit it into the newly filtered list. Nor may either keep its current cell, on
        ' which Mono's grid would open an editor in the newly filtered first row. Nor may the codes
        ' grid stay in the edit-on-enter mode a code cell click set: as its new row is entered,
        ' Mono's grid opens an editor on that first row and writes it back, a blank Code into a
        ' deleted code's leftover assignment (a Data Error, and the new row's code is lost).
        If Type.GetType("Mono.Runtime") IsNot Nothing Then
            DataGridViewMembers.EndEdit()
            DataGridViewBusyCodes.EndEdit()
            DataGridViewBusyCodes.EditMode = DataGridViewEditMode.EditOnKeystrokeOrF2
        End If
        ClientFormGlobals.LeaveRowsBeforeReject(DataGridViewMembers, DataGridViewBusyCodes)
        DataGridViewMembers.AllowUserToAddRows = False
        DataGridViewBusyCodes.AllowUserToAddRows = False
        prvSetMembersFilter()
        prvSetAssignmentsFilter()
    End Sub
    '------------------------------------------------------------------------------------------------------------
    '   Name: m_TeamsBindingSource_CurrentItemChanged
    ' Inputs: (sender as Object) - object that raised the event
    '         (e as EventArgs) - data associated with the event
    ' Output: NONE
    '    Use: Handled the CurrentItemChanged event to update the button states
    '------------------------------------------------------------------------------------------------------------
    Private Sub m_TeamsBindingSource_CurrentItemChanged(ByVal sender As Object, ByVal e As EventArgs)
        TeamQTrace.TraceVerbose(MethodBase.GetCurrentMethod().Name)

        prvSetButtonStates()
    End Sub
    '------------------------------------------------------------------------------------------------------------
    '   Name: m_TeamsDataAdapter_RowUpdated
    ' Inputs: (sender as Object) - object that raised the event
    '         (e as SqlRowUpdatedEventArgs) - data associated with the event
    ' Output: NONE
    '    Use: Handles the RowUpdated event so that information can be placed into log
    '------------------------------------------------------------------------------------------------------------
    Private Sub m_TeamsDataAdapter_RowUpdated(ByVal sender As Object, ByVal e As System.Data.SqlClient.SqlRowUpdatedEventArgs) Handles m_TeamsDataAdapter.RowUpdated
        ' A deleted row can be read only through its Original version; reading the default version
        ' throws DeletedRowInaccessibleException. RowState still shows Deleted here because the
        ' adapter accepts the row's changes only after this event.
        If e.Row.RowState = DataRowState.Deleted Then
            TeamQTrace.TraceEvent(MethodBase.GetCurrentMethod().Name & " GUID=" & e.Row.Item("GUID", DataRowVersion.Original).ToString & _
                                  " TeamID=" & e.Row.Item("TeamID", DataRowVersion.Original).ToString & _
                                  " TeamName=" & e.Row.Item("TeamName", DataRowVersion.Original).ToString & _
                                  " TeamMailbox=" & e.Row.Item("TeamMailbox", DataRowVersion.Original).ToString & _
                                  " DefaultTransferType=" & e.Row.Item("DefaultTransferType", DataRowVersion.Original).ToString & _
                                  " AllowIdle=" & e.Row.Item("AllowIdle", DataRowVersion.Original).ToString & _
                                  " AllowWrapup=" & e.Row.Item("AllowWrapup", DataRowVersion.Original).ToString & _
                                  " AllowMessage=" & e.Row.Item("AllowMessage", DataRowVersion.Original).ToString & _
                                  " AllowHold=" & e.Row.Item("AllowHold", DataRowVersion.Original).ToString & _
                                  " AllowRedirect=" & e.Row.Item("AllowRedirect", DataRowVersion.Original).ToString & _
                                  " NotifyThreshold=" & e.Row.Item("NotifyThreshold", DataRowVersion.Original).ToString & _
                                  " ForcedThreshold=" & e.Row.Item("ForcedThreshold", DataRowVersion.Original).ToString & _
                                  " WrapupThreshold=" & e.Row.Item("WrapupThreshold", DataRowVersion.Original).ToString & _
                                  " BlendCallbacks=" & e.Row.Item("BlendCallbacks", DataRowVersion.Original).ToString & _
                                  " DefaultCallbackDelay=" & e.Row.Item("DefaultCallbackDelay", DataRowVersion.Original).ToString & _
                                  " DefaultCallRecMode=" & e.Row.Item("DefaultCallRecMode", DataRowVersion.Original).ToString & _
                                  " State=" & e.Row.RowState.ToString & _
                                  " HasErrors=" & e.Row.HasErrors.ToString)
        Else
            ' Added and modified rows are logged with their current values.
            TeamQTrace.TraceEvent(MethodBase.GetCurrentMethod().Name & " GUID=" & e.Row.Item("GUID").ToString & _
                                  " TeamID=" & e.Row.Item("TeamID").ToString & _
                                  " TeamName=" & e.Row.Item("TeamName").ToString & _
                                  " TeamMailbox=" & e.Row.Item("TeamMailbox").ToString & _
                                  " DefaultTransferType=" & e.Row.Item("DefaultTransferType").ToString & _
                                  " AllowIdle=" & e.Row.Item("AllowIdle").ToString & _
                                  " AllowWrapup=" & e.Row.Item("AllowWrapup").ToString & _
                                  " AllowMessage=" & e.Row.Item("AllowMessage").ToString & _
                                  " AllowHold=" & e.Row.Item("AllowHold").ToString & _
                                  " AllowRedirect=" & e.Row.Item("AllowRedirect").ToString & _
                                  " NotifyThreshold=" & e.Row.Item("NotifyThreshold").ToString & _
                                  " ForcedThreshold=" & e.Row.Item("ForcedThreshold").ToString & _
                                  " WrapupThreshold=" & e.Row.Item("WrapupThreshold").ToString & _
                                  " BlendCallbacks=" & e.Row.Item("BlendCallbacks").ToString & _
                                  " DefaultCallbackDelay=" & e.Row.Item("DefaultCallbackDelay").ToString & _
                                  " DefaultCallRecMode=" & e.Row.Item("DefaultCallRecMode").ToString & _
                                  " State=" & e.Row.RowState.ToString & _
                                  " HasErrors=" & e.Row.HasErrors.ToString)
        End If

    End Sub
    '------------------------------------------------------------------------------------------------------------
    '   Name: m_TeamsDataAdapter_RowUpdating
    ' Inputs: (sender as Object) - object that raised the event
    '         (e as SqlRowUpdatingEventArgs) - data associated with the event
    ' Output: NONE
    '    Use: Handle the RowUpdating event to place useful information in the trace log 
    '         and to pass any information required in the Update Stored procedure
    '------------------------------------------------------------------------------------------------------------
    Private Sub m_TeamsDataAdapter_RowUpdating(ByVal sender As Object, ByVal e As System.Data.SqlClient.SqlRowUpdatingEventArgs) Handles m_TeamsDataAdapter.RowUpdating

        ' An added row has no Original version, so its current values are logged. Modified and
        ' deleted rows log their Original values, which for a modified row are the values before
        ' the edit, not the ones being sent.
        If e.Row.RowState = DataRowState.Added Then
            TeamQTrace.TraceEvent(MethodBase.GetCurrentMethod().Name & " GUID=" & e.Row.Item("GUID").ToString & _
                                  " TeamID=" & e.Row.Item("TeamID").ToString & _
                                  " TeamName=" & e.Row.Item("TeamName").ToString & _
                                  " TeamMailbox=" & e.Row.Item("TeamMailbox").ToString & _
                                  " DefaultTransferType=" & e.Row.Item("DefaultTransferType").ToString & _
                                  " AllowIdle=" & e.Row.Item("AllowIdle").ToString & _
                                  " AllowWrapup=" & e.Row.Item("AllowWrapup").ToString & _
                                  " AllowMessage=" & e.Row.Item("AllowMessage").ToString & _
                                  " AllowHold=" & e.Row.Item("AllowHold").ToString & _
                                  " AllowRedirect=" & e.Row.Item("AllowRedirect").ToString & _
                                  " NotifyThreshold=" & e.Row.Item("NotifyThreshold").ToString & _
                                  " ForcedThreshold=" & e.Row.Item("ForcedThreshold").ToString & _
                                  " WrapupThreshold=" & e.Row.Item("WrapupThreshold").ToString & _
                                  " BlendCallbacks=" & e.Row.Item("BlendCallbacks").ToString & _
                                  " DefaultCallbackDelay=" & e.Row.Item("DefaultCallbackDelay").ToString & _
                                  " DefaultCallRecMode=" & e.Row.Item("DefaultCallRecMode").ToString & _
                                  " State=" & e.Row.RowState.ToString & _
                                  " HasErrors=" & e.Row.HasErrors.ToString)

        Else
            TeamQTrace.TraceEvent(MethodBase.GetCurrentMethod().Name & " GUID=" & e.Row.Item("GUID", DataRowVersion.Original).ToString & _
                                  " TeamID=" & e.Row.Item("TeamID", DataRowVersion.Original).ToString & _
                                  " TeamName=" & e.Row.Item("TeamName", DataRowVersion.Original).ToString & _
                                  " TeamMailbox=" & e.Row.Item("TeamMailbox", DataRowVersion.Original).ToString & _
                                  " DefaultTransferType=" & e.Row.Item("DefaultTransferType", DataRowVersion.Original).ToString & _
                                  " AllowIdle=" & e.Row.Item("AllowIdle", DataRowVersion.Original).ToString & _
                                  " AllowWrapup=" & e.Row.Item("AllowWrapup", DataRowVersion.Original).ToString & _
                                  " AllowMessage=" & e.Row.Item("AllowMessage", DataRowVersion.Original).ToString & _
                                  " AllowHold=" & e.Row.Item("AllowHold", DataRowVersion.Original).ToString & _
                                  " AllowRedirect=" & e.Row.Item("AllowRedirect", DataRowVersion.Original).ToString & _
                                  " NotifyThreshold=" & e.Row.Item("NotifyThreshold", DataRowVersion.Original).ToString & _
                                  " ForcedThreshold=" & e.Row.Item("ForcedThreshold", DataRowVersion.Original).ToString & _
                                  " WrapupThreshold=" & e.Row.Item("WrapupThreshold", DataRowVersion.Original).ToString & _
                                  " BlendCallbacks=" & e.Row.Item("BlendCallbacks", DataRowVersion.Original).ToString & _
                                  " DefaultCallbackDelay=" & e.Row.Item("DefaultCallbackDelay", DataRowVersion.Original).ToString & _
                                  " DefaultCallRecMode=" & e.Row.Item("DefaultCallRecMode", DataRowVersion.Original).ToString & _
                                  " State=" & e.Row.RowState.ToString & _
                                  " HasErrors=" & e.Row.HasErrors.ToString)
        End If


        If ClientFormGlobals.SkipBlankNewRow(e, "TeamID") Then Exit Sub

        ' The command parameters are filled by hand from the row, so a column added to the table
        ' must be added to both the Modified and Added branches, and to the trace lines, or it is
        ' not sent.
        Select Case e.Row.RowState
            Case DataRowState.Deleted
                With m_TeamsDataAdapter.DeleteCommand
                    ' A deleted row has no Current version, so the GUID can only be read from
                    ' Original. It is the only value the delete is given.
                    .Parameters("@TeamGuid").Value = e.Row.Item("GUID", DataRowVersion.Original)
                End With

            Case DataRowState.Modified

                With m_TeamsDataAdapter.UpdateCommand
                    .Parameters("@TeamGuid").Value = e.Row.Item("GUID")
                    .Parameters("@TeamID").Value = e.Row.Item("TeamID")
                    .Parameters("@TeamName").Value = e.Row.Item("TeamName")
                    .Parameters("@TeamMailbox").Value = e.Row.Item("TeamMailbox")
                    .Parameters("@DefaultTransferType").Value = e.Row.Item("DefaultTransferType")
                    .Parameters("@AllowIdle").Value = e.Row.Item("AllowIdle")
                    .Parameters("@AllowWrapup").Value = e.Row.Item("AllowWrapup")
                    .Parameters("@NotifyThreshold").Value = e.Row.Item("NotifyThreshold")
                    .Parameters("@AllowMessage").Value = e.Row.Item("AllowMessage")
                    .Parameters("@AllowHold").Value = e.Row.Item("AllowHold")
                    '** likely default value not taking
                    .Parameters("@AllowRedirect").Value = If((IsDBNull(e.Row.Item("AllowRedirect"))), 1, e.Row.Item("AllowRedirect"))
                    .Parameters("@ForcedThreshold").Value = e.Row.Item("ForcedThreshold")
                    .Parameters("@WrapupThreshold").Value = e.Row.Item("WrapupThreshold")
                    .Parameters("@BlendCallbacks").Value = e.Row.Item("BlendCallbacks")
                    .Parameters("@DefaultCallbackDelay").Value = e.Row.Item("DefaultCallbackDelay")
                    .Parameters("@DefaultCallRecMode").Value = e.Row.Item("DefaultCallRecMode")
                End With
            Case DataRowState.Added

                With m_TeamsDataAdapter.InsertCommand
                    .Parameters("@TeamGuid").Value = e.Row.Item("GUID")
                    .Parameters("@TeamID").Value = e.Row.Item("TeamID")
                    .Parameters("@TeamName").Value = e.Row.Item("TeamName")
                    .Parameters("@TeamMailbox").Value = e.Row.Item("TeamMailbox")
                    .Parameters("@DefaultTransferType").Value = e.Row.Item("DefaultTransferType")
                    .Parameters("@AllowIdle").Value = e.Row.Item("AllowIdle")
                    .Parameters("@AllowWrapup").Value = e.Row.Item("AllowWrapup")
                    .Parameters("@NotifyThreshold").Value = e.Row.Item("NotifyThreshold")
                    .Parameters("@AllowMessage").Value = e.Row.Item("AllowMessage")
                    .Parameters("@AllowHold").Value = e.Row.Item("AllowHold")
                    ' Unlike the update path, no DBNull substitute is applied here. New rows start
                    ' with AllowRedirect = 1 from TableNewRow.
                    .Parameters("@AllowRedirect").Value = e.Row.Item("AllowRedirect")
                    .Parameters("@ForcedThreshold").Value = e.Row.Item("ForcedThreshold")
                    .Parameters("@WrapupThreshold").Value = e.Row.Item("WrapupThreshold")
                    .Parameters("@BlendCallbacks").Value = e.Row.Item("BlendCallbacks")
                    .Parameters("@DefaultCallbackDelay").Value = e.Row.Item("DefaultCallbackDelay")
                    .Parameters("@DefaultCallRecMode").Value = e.Row.Item("DefaultCallRecMode")
                End With
        End Select

    End Sub
    '------------------------------------------------------------------------------------------------------------
    '   Name: m_TeamsDataTable_ColumnChanged
    ' Inputs: (sender as Object) - object that raised the event
    '         (e as DataColumnChangeEventArgs) - data associated with the event
    ' Output: NONE
    '    Use: Handled the ColumnChanged event so that information can be placed into log, and configured
    '------------------------------------------------------------------------------------------------------------
    Private Sub m_TeamsDataTable_ColumnChanged(ByVal sender As Object, ByVal e As DataColumnChangeEventArgs) Handles m_TeamsDataTable.ColumnChanged
        If e.Row.HasVersion(DataRowVersion.Original) Then
            TeamQTrace.TraceDebug(MethodBase.GetCurrentMethod().Name & " " & e.Column.ColumnName & " changed from " & e.Row.Item(e.Column.Ordinal, DataRowVersion.Current).ToString & " to " & e.Row.Item(e.Column.Ordinal, DataRowVersion.Proposed).ToString)
        Else
            TeamQTrace.TraceDebug(MethodBase.GetCurrentMethod().Name & " " & e.Column.ColumnName & " set to " & e.Row.Item(e.Column.Ordinal).ToString)
            ' This runs only for rows with no Original version, that is rows added since the last
            ' accept. When TeamID is set and TeamMailbox is empty, the mailbox takes the TeamID
            ' value; e.g. a new team given TeamID 4100 gets mailbox 4100. A DBNull mailbox also
            ' counts as empty, since its ToString is empty. Loaded teams never have their mailbox
            ' changed here.
            If e.Column.ColumnName = "TeamID" Then
                If e.Row.Item("TeamMailbox").ToString.Length = 0 Then
                    ' This assignment raises ColumnChanging and ColumnChanged again for
                    ' TeamMailbox. It does not recurse, because that column is not TeamID.
                    e.Row.Item("TeamMailbox") = e.Row.Item("TeamID")
                    ' The grid is refreshed so the mailbox cell shows the value written straight
                    ' into the row.
                    DataGridViewTeams.Refresh()
                End If
            End If
        End If

    End Sub

    '------------------------------------------------------------------------------------------------------------
    '   Name: m_TeamsDataTable_ColumnChanging
    ' Inputs: (sender as Object) - object that raised the event
    '         (e as DataColumnChangeEventArgs) - data associated with the event
    ' Output: NONE
    '    Use: Handled the ColumnChanging event so that information can be placed into log
    '         and to ensure the value entered by the user is valid
    '------------------------------------------------------------------------------------------------------------
    Private Sub m_TeamsDataTable_ColumnChanging(ByVal sender As Object, ByVal e As DataColumnChangeEventArgs)
        Dim proposedvalue As String

        ' A Nothing proposed value is logged and checked as an empty string; DBNull also becomes
        ' empty through ToString.
        proposedvalue = "" : If e.ProposedValue IsNot Nothing Then proposedvalue = e.ProposedValue.ToString()

        ' For a row read from the database the "from" value is its Original one. After several
        ' edits the log therefore shows the loaded value, not the previous edit.
        If e.Row.HasVersion(DataRowVersion.Original) Then
            TeamQTrace.TraceDebug(MethodBase.GetCurrentMethod().Name & " " & e.Column.ColumnName & " changing from " & e.Row.Item(e.Column.Ordinal, DataRowVersion.Original).ToString & " to " & proposedvalue)
        Else
            TeamQTrace.TraceDebug(MethodBase.GetCurrentMethod().Name & " Setting " & e.Column.ColumnName & " to " & proposedvalue)
        End If

        ' Setting RowError does not reject the value. The change still goes in and the row is only
        ' marked, which the grid shows as an error.
        If e.Column.ColumnName = "TeamID" Then
            If String.IsNullOrEmpty(proposedvalue) Then
                e.Row.RowError = "TeamID cannot be blank"
            Else
                ' Any row in the teams binding source whose TeamID already equals the proposed
                ' value makes it a duplicate.
                ' OtherRowHolds counts no match on this row itself.
                If ClientFormGlobals.OtherRowHolds(m_TeamsBindingSource, "TeamID", proposedvalue, e.Row) Then
                    e.Row.RowError = "TeamID " & proposedvalue & " already exists"
                Else
                    ' ClearErrors removes every error on the row, not only the TeamID one.
                    e.Row.ClearErrors()
                End If
            End If
        Else
            ' A change to any other column on a row whose TeamID is DBNull or empty marks the row.
            ' This branch never clears the error.
            If IsDBNull(e.Row.Item("TeamID")) OrElse String.IsNullOrEmpty(e.Row.Item("TeamID").ToString) Then
                e.Row.RowError = "TeamID cannot be blank"
            End If
        End If

    End Sub
    '------------------------------------------------------------------------------------------------------------
    '   Name: m_TeamsDataTable_RowChanged
    ' Inputs: (sender as Object) - object that raised the event
    '         (e as DataRowChangeEventArgs) - data associated with the event
    ' Output: NONE
    '    Use: Handled the m_TeamsDataTable_RowChanged event to log the row change
    '------------------------------------------------------------------------------------------------------------
    Private Sub m_TeamsDataTable_RowChanged(ByVal sender As Object, ByVal e As DataRowChangeEventArgs) Handles m_TeamsDataTable.RowChanged
        Select Case e.Action
            Case DataRowAction.Delete
                ' The row is already Deleted when this fires, so TeamID is read from its Original
                ' version.
                TeamQTrace.TraceDebug(MethodBase.GetCurrentMethod().Name & " TeamID=" & e.Row.Item("TeamID", DataRowVersion.Original).ToString() & " Action=" & e.Action.ToString & " State=" & e.Row.RowState.ToString)
            Case DataRowAction.Add
                TeamQTrace.TraceDebug(MethodBase.GetCurrentMethod().Name & " TeamID=" & e.Row.Item("TeamID").ToString & " Action=" & e.Action.ToString & " State=" & e.Row.RowState.ToString)
            Case DataRowAction.Change
                TeamQTrace.TraceDebug(MethodBase.GetCurrentMethod().Name & " TeamID=" & e.Row.Item("TeamID").ToString & " Action=" & e.Action.ToString & " State=" & e.Row.RowState.ToString)
            Case Else
                ' Other actions, such as Commit or Rollback, are logged without TeamID.
                TeamQTrace.TraceDebug(MethodBase.GetCurrentMethod().Name & " Action=" & e.Action.ToString & " State=" & e.Row.RowState.ToString)
        End Select
    End Sub
    '------------------------------------------------------------------------------------------------------------
    '   Name: m_TeamsDataTable_TableNewRow
    ' Inputs: (sender as Object) - object that raised the event
    '         (e as DataTableNewRowEventArgs) - data associated with the event
    ' Output: NONE
    '    Use: TeamsDataTable handled the NewRow event so the new row could be configured
    '------------------------------------------------------------------------------------------------------------
    Private Sub m_TeamsDataTable_TableNewRow(ByVal sender As Object, ByVal e As DataTableNewRowEventArgs) Handles m_TeamsDataTable.TableNewRow
        TeamQTrace.TraceDebug(MethodBase.GetCurrentMethod().Name)

        ' The TeamID column is still blank while the defaults are filled in. With this check
        ' attached, each assignment below would mark the row "TeamID cannot be blank". It is
        ' detached for the defaults only and reattached at the end of this method.
        RemoveHandler m_TeamsDataTable.ColumnChanging, AddressOf m_TeamsDataTable_ColumnChanging

        ' The GUID is made here on the client, not by the database. The insert sends it as
        ' @TeamGuid, and member and assignment rows use it as TeamGUID to point at this team.
        e.Row.Item("GUID") = System.Guid.NewGuid
        ' TeamID is left unset so the user must type one. Once it is set, ColumnChanged copies it
        ' into an empty TeamMailbox.
        e.Row.Item("TeamName") = "New Team"
        e.Row.Item("DefaultTransferType") = 1
        e.Row.Item("AllowIdle") = 0
        e.Row.Item("AllowWrapup") = 0
        e.Row.Item("AllowMessage") = 1
        e.Row.Item("AllowHold") = 1
        e.Row.Item("AllowRedirect") = 1
        e.Row.Item("NotifyThreshold") = 180
        e.Row.Item("ForcedThreshold") = 0
        e.Row.Item("WrapupThreshold") = 0
        e.Row.Item("BlendCallbacks") = 0
        e.Row.Item("DefaultCallbackDelay") = 0
        e.Row.Item("DefaultCallRecMode") = TeamQCallRecordingModes.Phone

        AddHandler m_TeamsDataTable.ColumnChanging, AddressOf m_TeamsDataTable_ColumnChanging
    End Sub

    '============================================================================================================
    '-   Members Handlers
    '============================================================================================================

    '------------------------------------------------------------------------------------------------------------
    '   Name: m_MembersBindingSource_CurrentItemChanged
    ' Inputs: (sender as Object) - object that raised the event
    '         (e as EventArgs) - data associated with the event
    ' Output: NONE
    '    Use: Handled the CurrentItemChanged event to fix button states
    '------------------------------------------------------------------------------------------------------------
    Private Sub m_MembersBindingSource_CurrentItemChanged(ByVal sender As Object, ByVal e As EventArgs)
        TeamQTrace.TraceVerbose(MethodBase.GetCurrentMethod().Name)
        ' This handler is also detached while a deleted team's members are removed, so it does not
        ' run once per removed row.
        prvSetButtonStates()
    End Sub
End Class
