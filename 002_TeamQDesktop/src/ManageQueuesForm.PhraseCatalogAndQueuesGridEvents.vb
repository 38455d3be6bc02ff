' Validates and cascades edits to the phrase catalog table, and drives the queue and phrase
' catalog grids on the queue management form. As a PhraseName column changes, the code rejects a
' blank or duplicate value by setting a row error. A new phrase row gets a fresh GUID and empty
' text. Deleting a phrase detaches the speech items that refer to it and resets the action list
' items that use those speech items, then reconciles the music list phrase items. Both grids
' switch between click-to-edit and keystroke editing and commit each changed cell to their binding
' source at once. They also keep the accept, reject and other buttons in step with the dirty and
' list-changed state, and most handlers write a trace line naming the method.
Option Explicit On
Option Infer Off

Imports System.ComponentModel
Imports System.Data
Imports BELNETIA.TeamQClient

Partial Public Class ManageQueuesForm
   Inherits Form

#Region " Fields "

#End Region

#Region " PhraseCatalog Event Handlers "

   ''' <summary>
   ''' Traces the move only; the binding source's position change is otherwise ignored here.
   ''' </summary>
   Private Sub m_PhraseCatalogBindingSource_CurrentChanged(sender As Object, e As EventArgs)
      TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name)
   End Sub
   Private Sub m_PhraseCatalogBindingSource_CurrentItemChanged(sender As Object, e As EventArgs)
      TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name)
   End Sub

   ''' <summary>
   ''' Any list change (add, delete, reset, item change) recomputes which buttons are enabled, so
   ''' the buttons follow rows committed from the grid.
   ''' </summary>
   Private Sub m_PhraseCatalogBindingSource_ListChanged(sender As Object, e As ListChangedEventArgs)
      TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name & " ListChangedType=" & e.ListChangedType.ToString)

      Me.prvSetButtonStates()
   End Sub

   ''' <summary>
   ''' Runs before the value is stored, so it judges e.ProposedValue rather than the row. Nothing
   ''' becomes "", and DBNull.ToString also gives "", so both count as blank.
   ''' </summary>
   Private Sub m_PhraseCatalogDataTable_ColumnChanging(sender As Object, e As System.Data.DataColumnChangeEventArgs)
      Dim l_NewValue As String = ""
      If e.ProposedValue IsNot Nothing Then
         l_NewValue = e.ProposedValue.ToString
      End If

      ' A row that has an Original version has been loaded or accepted, so the trace can show its
      ' current value. A row still being added has no Original version and only the new value is
      ' logged.
      If e.Row.HasVersion(DataRowVersion.Original) Then
         TeamQTrace.TraceDebug(System.Reflection.MethodBase.GetCurrentMethod.Name & " " & _
                               e.Column.ColumnName & " changing from " & _
                               e.Row.Item(e.Column.Ordinal, DataRowVersion.Current).ToString & " to " & _
                               l_NewValue)
      Else
         TeamQTrace.TraceDebug(System.Reflection.MethodBase.GetCurrentMethod.Name & " Setting " & _
                               e.Column.ColumnName & " to " & l_NewValue)
      End If

      ' Editing PhraseName itself sets or clears the row error. For example, proposing "Welcome"
      ' when another row already holds "Welcome" sets the "already exists" error. The edited row
      ' is passed to OtherRowHolds so it is not compared with itself.
      If e.Column.ColumnName = "PhraseName" Then
         If String.IsNullOrEmpty(l_NewValue) Then
            e.Row.RowError = "PhraseName cannot be blank"
         ElseIf ClientFormGlobals.OtherRowHolds(m_PhraseCatalogBindingSource, "PhraseName", l_NewValue, e.Row) Then
            e.Row.RowError = "PhraseName '" & l_NewValue & "' already exists"
         Else                                 ' Valid phrase name entered
            ' ClearErrors removes the row error and every column error on the row, not just the
            ' PhraseName message.
            e.Row.ClearErrors()
         End If
      Else
         ' Editing any other column re-checks the stored PhraseName. This branch only sets the
         ' blank error and never clears it, so a new row stays flagged until a valid PhraseName is
         ' entered.
         If IsDBNull(e.Row.Item("PhraseName")) OrElse
               String.IsNullOrEmpty(e.Row.Item("PhraseName").ToString) Then
            e.Row.RowError = "PhraseName cannot be blank"
         End If
      End If
   End Sub

   Private Sub m_PhraseCatalogDataTable_ColumnChanged(sender As Object, e As System.Data.DataColumnChangeEventArgs) _
         Handles m_PhraseCatalogDataTable.ColumnChanged
      If e.Row.HasVersion(DataRowVersion.Original) Then
         TeamQTrace.TraceDebug(System.Reflection.MethodBase.GetCurrentMethod.Name & " " & _
                               e.Column.ColumnName & " changed from " & _
                               e.Row.Item(e.Column.Ordinal, DataRowVersion.Current).ToString & " to " & _
                               e.Row.Item(e.Column.Ordinal, DataRowVersion.Proposed).ToString)
      Else
         TeamQTrace.TraceDebug(System.Reflection.MethodBase.GetCurrentMethod.Name & " " & _
                               e.Column.ColumnName & " set to " & e.Row.Item(e.Column.Ordinal).ToString)
      End If
   End Sub
   ''' <summary>
   ''' Traces each committed row change. For a deleted row, only the Original version can be read,
   ''' which is why the Delete case reads PhraseName with DataRowVersion.Original.
   ''' </summary>
   Private Sub m_PhraseCatalogDataTable_RowChanged(sender As Object, e As DataRowChangeEventArgs) _
         Handles m_PhraseCatalogDataTable.RowChanged
      Select Case e.Action
         Case DataRowAction.Delete
            TeamQTrace.TraceDebug(System.Reflection.MethodBase.GetCurrentMethod.Name & " PhraseName='" & _
                                  e.Row.Item("PhraseName", DataRowVersion.Original).ToString & "' Action=" & _
                                  e.Action.ToString & " State=" & e.Row.RowState.ToString)

         Case DataRowAction.Add, DataRowAction.Change
            TeamQTrace.TraceDebug(System.Reflection.MethodBase.GetCurrentMethod.Name & " PhraseName='" & _
                                  e.Row.Item("PhraseName").ToString & "' Action=" & e.Action.ToString & _
                                  " State=" & e.Row.RowState.ToString)

         Case Else
            TeamQTrace.TraceDebug(System.Reflection.MethodBase.GetCurrentMethod.Name & " Action=" & _
                                  e.Action.ToString & " State=" & e.Row.RowState.ToString)

      End Select
   End Sub
   Private Sub m_PhraseCatalogDataTable_RowDeleted(sender As Object, e As DataRowChangeEventArgs) _
         Handles m_PhraseCatalogDataTable.RowDeleted
      ' A deleted row that was never accepted has no Original version, so only the method name is
      ' traced for it.
      If e.Row.HasVersion(DataRowVersion.Original) Then
         TeamQTrace.TraceDebug(System.Reflection.MethodBase.GetCurrentMethod.Name & " PhraseName='" & _
                               e.Row.Item("PhraseName", DataRowVersion.Original).ToString & "' Action=" & _
                               e.Action.ToString & " State=" & e.Row.RowState.ToString)
      Else
         TeamQTrace.TraceDebug(System.Reflection.MethodBase.GetCurrentMethod.Name)
      End If

      ' Once the phrase row is gone, music list phrase items are brought back in line with the
      ' remaining catalog.
      Call prvReconcileMusicListPhraseItems()
   End Sub
   ''' <summary>
   ''' Cascades the deletion before the phrase row is removed. For example, if phrase G1 is used by
   ''' speech items S1 and S2, and S1 is the ActionGuid of action rows A1 and A2, then S1 and S2 get
   ''' a null PhraseGuid and A1 and A2 get ActionType ActionNotSet.
   ''' </summary>
   Private Sub m_PhraseCatalogDataTable_RowDeleting(sender As Object, e As DataRowChangeEventArgs) _
         Handles m_PhraseCatalogDataTable.RowDeleting
      TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name & " Guid='" & _
                              e.Row.Item("GUID").ToString)

      Try
         Dim l_SpeechItemRows() As DataRow = Nothing
         Dim l_ActionListItemRows() As DataRow = Nothing
         ' Select returns an array snapshot, so changing PhraseGuid inside the loop does not
         ' disturb the rows being iterated.
         l_SpeechItemRows = m_SpeechItemsDataTable.Select("PhraseGuid = '" & e.Row.Item("GUID").ToString & "'")
         For Each l_SpeechRow As DataRow In l_SpeechItemRows
            TeamQTrace.TraceVerbose(
               String.Format("{0} Adjusting SpeechItem '{1}'", System.Reflection.MethodBase.GetCurrentMethod.Name, l_SpeechRow.Item("GUID")))
            l_SpeechRow.Item("PhraseGuid") = DBNull.Value
            l_ActionListItemRows = m_ActionListItemsDataTable.Select("ActionGuid = '" & l_SpeechRow.Item("GUID").ToString & "'")
            For Each l_ActionRow As DataRow In l_ActionListItemRows
               TeamQTrace.TraceVerbose(
                  String.Format("{0} Adjusting ActionListItem '{1}'", System.Reflection.MethodBase.GetCurrentMethod.Name, l_ActionRow.Item("GUID")))
               l_ActionRow.Item("ActionType") = TeamQActionTypes.ActionNotSet
            Next
         Next
      Catch Ex As Exception
         TeamQTrace.TraceWarning(String.Format("{0} {1}", System.Reflection.MethodBase.GetCurrentMethod.Name, Ex.Message))
      End Try
   End Sub

   Private Sub m_PhraseCatalogDataTable_TableNewRow(sender As Object, e As DataTableNewRowEventArgs) _
         Handles m_PhraseCatalogDataTable.TableNewRow
      ' On new row creation error occuring since we have no PhraseName
      TeamQTrace.TraceDebug(System.Reflection.MethodBase.GetCurrentMethod.Name)

      Try
         ' The ColumnChanging validator is detached while defaults are written, so setting
         ' PhraseName to "" does not immediately raise the blank error.
         RemoveHandler m_PhraseCatalogDataTable.ColumnChanging, AddressOf Me.m_PhraseCatalogDataTable_ColumnChanging
         ' Default a new row to the empty string for PhraseName.
         e.Row.Item("GUID") = Guid.NewGuid
         e.Row.Item("PhraseName") = ""
         e.Row.Item("Description") = ""

      Finally
         ' Finally reattaches the validator even if a default assignment throws. After this runs
         ' the validator is attached even if it was not attached before.
         AddHandler m_PhraseCatalogDataTable.ColumnChanging, AddressOf Me.m_PhraseCatalogDataTable_ColumnChanging
      End Try
   End Sub

#End Region

#Region " DataGridViewQueues Event Handlers "

   ''' <summary>
   ''' A row-header click (column -1) switches to keystroke/F2 editing and ends any open edit, so
   ''' the row can be selected without opening an editor. A data-cell click switches to EditOnEnter.
   ''' </summary>
   Private Sub DataGridViewQueues_CellClick(sender As Object, e As DataGridViewCellEventArgs) _
         Handles DataGridViewQueues.CellClick
      With Me.DataGridViewQueues
         If e.ColumnIndex = -1 Then
            .EditMode = DataGridViewEditMode.EditOnKeystrokeOrF2
            .EndEdit()
         Else
            ' Under Mono, an editor opened in the row the grid is still adding makes the grid add
            ' another row as that row is committed (ClientFormGlobals.KeepOneNewRow): the typing
            ' opens the editor there.
            If Type.GetType("Mono.Runtime") IsNot Nothing AndAlso DirectCast(.Rows(e.RowIndex).DataBoundItem, DataRowView).IsNew Then Exit Sub
            ' Only the first data-cell click after header mode calls BeginEdit; after that,
            ' EditOnEnter opens the editor as the current cell moves. BeginEdit(True) selects the
            ' cell's text.
            If .EditMode <> DataGridViewEditMode.EditOnEnter Then
               .EditMode = DataGridViewEditMode.EditOnEnter
               .BeginEdit(True)
            End If
         End If
      End With
   End Sub
   Private Sub DataGridViewQueues_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) _
         Handles DataGridViewQueues.CellValueChanged
      TeamQTrace.TraceDebug(System.Reflection.MethodBase.GetCurrentMethod.Name & " Row=" & e.RowIndex.ToString & _
                            ", Col=" & e.ColumnIndex.ToString & _
                            ", Value=" & Me.DataGridViewQueues.Rows.Item(e.RowIndex).Cells(e.ColumnIndex).Value)

      ' Ending the binding source edit commits each changed cell to the queue row at once, rather
      ' than waiting for the user to leave the row.
      Me.m_QueuesBindingSource.EndEdit()
   End Sub

   Private Sub DataGridViewQueues_CurrentCellChanged(sender As Object, e As EventArgs) _
         Handles DataGridViewQueues.CurrentCellChanged
      With Me.DataGridViewQueues
         If .CurrentCell Is Nothing Then
            TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name & " Nothing")
         Else
            TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name & " Row=" & _
                                    .CurrentCell.RowIndex.ToString & " Col=" & .CurrentCell.ColumnIndex.ToString)

            ' When the current cell moves outside the selected range, the old selection is dropped
            ' so that a stale highlight is not left behind.
            If Not .SelectedCells.Contains(.CurrentCell) Then
               .ClearSelection()
            End If
         End If
      End With
   End Sub

   Private Sub DataGridViewQueues_CurrentCellDirtyStateChanged(sender As Object, e As EventArgs) _
         Handles DataGridViewQueues.CurrentCellDirtyStateChanged
      TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name & " Dirty=" & Me.DataGridViewQueues.IsCurrentCellDirty.ToString)

      ' While an editor holds uncommitted text, only the accept and reject buttons are enabled.
      ' Once the cell is clean, the full button state is recomputed.
      If Me.DataGridViewQueues.IsCurrentCellDirty Then
         Me.prvEnableAcceptRejectButtons()
      Else
         Me.prvSetButtonStates()
      End If
   End Sub

   Private Sub DataGridViewQueues_DataBindingComplete(sender As Object, e As DataGridViewBindingCompleteEventArgs) _
         Handles DataGridViewQueues.DataBindingComplete
      TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name)
   End Sub

   Private Sub DataGridViewQueues_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) _
         Handles DataGridViewQueues.DataError
      TeamQTrace.TraceEvent(System.Reflection.MethodBase.GetCurrentMethod.Name & " Error=" & e.Exception.Message)

      ' The message gives the column and row indexes so the user can find the bad cell.
      MessageBox.Show(e.Exception.Message & vbCrLf & " (Col " & e.ColumnIndex.ToString & ", Row " & e.RowIndex.ToString & ")", _
                      "Data Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

      ' Cancelling the edit returns the cell to its stored value instead of keeping the rejected
      ' text in the editor.
      If Me.DataGridViewQueues.IsCurrentCellInEditMode Then
         Me.DataGridViewQueues.CancelEdit()
      End If
   End Sub

   Private Sub DataGridViewQueues_DefaultValuesNeeded(sender As Object, e As DataGridViewRowEventArgs) _
         Handles DataGridViewQueues.DefaultValuesNeeded
      TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name)
   End Sub

   Private Sub DataGridViewQueues_EditingControlShowing(sender As Object, e As DataGridViewEditingControlShowingEventArgs) _
         Handles DataGridViewQueues.EditingControlShowing
      TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name & " Text=" & e.Control.Text)

      ' The grid reuses one TextBox editor across cells, so the numeric key filter is removed
      ' first and re-added only for numeric columns. Without the removal, a text column could
      ' inherit the filter or the handler could be attached twice.
      If TypeOf e.Control Is TextBox Then
         RemoveHandler CType(e.Control, TextBox).KeyDown, AddressOf prvNumericTextBoxKeyDownHandler

         Select Case Me.DataGridViewQueues.CurrentCell.OwningColumn.Name
            Case "QueueID", "CallPriority"
               ' Enable the control to accept only numbers through...
               AddHandler CType(e.Control, TextBox).KeyDown, AddressOf prvNumericTextBoxKeyDownHandler

            Case "PrimaryTeamID"
               ' Enable the control to accept only numbers through...
               AddHandler CType(e.Control, TextBox).KeyDown, AddressOf prvNumericTextBoxKeyDownHandler
               Call prvAddAutoCompleteTeamsList(CType(e.Control, TextBox), "", AutoCompleteMode.Suggest)

            ' The overflow team list is given the current row's PrimaryTeamID when one is set. For
            ' example, a primary team of 12 passes "12", while DBNull passes "", as the
            ' PrimaryTeamID case does.
            Case "OverflowTeamID"
               ' Enable the control to accept only numbers through...
               AddHandler CType(e.Control, TextBox).KeyDown, AddressOf prvNumericTextBoxKeyDownHandler
               Dim TeamID As String

               If IsDBNull(CType(Me.m_QueuesBindingSource.Current, DataRowView).Item("PrimaryTeamID")) Then
                  Call prvAddAutoCompleteTeamsList(CType(e.Control, TextBox), "", AutoCompleteMode.Suggest)
               Else
                  TeamID = CStr(CType(Me.m_QueuesBindingSource.Current, DataRowView).Item("PrimaryTeamID"))
                  Call prvAddAutoCompleteTeamsList(CType(e.Control, TextBox), TeamID, AutoCompleteMode.Suggest)
               End If

         End Select
      End If
   End Sub

   Private Sub DataGridViewQueues_KeyDown(sender As Object, e As KeyEventArgs) _
         Handles DataGridViewQueues.KeyDown
      TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name & " " & e.KeyCode.ToString)
      ' Mono's grid raises no UserDeletingRow on Delete; the key runs its checks first.
      If ClientFormGlobals.CheckRowsDeletedByKey(Me.DataGridViewQueues, e, AddressOf Me.DataGridViewQueues_UserDeletingRow) Then
         BeginInvoke(New MethodInvoker(AddressOf Me.prvSetButtonStates))
      End If

      ' Escape on an uncommitted new row is only traced; the grid itself discards the row.
      If e.KeyCode = Keys.Escape AndAlso Me.m_QueuesBindingSource.Current IsNot Nothing AndAlso CType(Me.m_QueuesBindingSource.Current, DataRowView).IsNew Then
         TeamQTrace.TraceVerbose("User canceling a new row edit")
      End If
   End Sub
   Private Sub DataGridViewQueues_KeyUp(sender As Object, e As KeyEventArgs) _
         Handles DataGridViewQueues.KeyUp
      TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name & " KeyCode=" & e.KeyCode.ToString)

      ' Insert jumps to the first cell of the grid's new-row placeholder and opens its editor with
      ' the text selected.
      If e.KeyCode = Keys.Insert Then
         With Me.DataGridViewQueues
            .CurrentCell = .Rows.Item(.NewRowIndex).Cells(0)
            .BeginEdit(True)
         End With
      End If
   End Sub

   Private Sub DataGridViewQueues_RowEnter(sender As Object, e As DataGridViewCellEventArgs)
      TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name & " Index=" & e.RowIndex.ToString)

      ' Entering an existing row traces its QueueID; entering the new-row placeholder does not.
      If Not Me.DataGridViewQueues.Rows(e.RowIndex).IsNewRow Then
         Dim QueueID As String = Convert.ToString(Me.DataGridViewQueues.Rows(e.RowIndex).Cells("QueueID").Value)

         TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name & " QueueID=" & QueueID)
      Else
         TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name & " NewRow")
         ' Removing and then adding the queue table's ColumnChanging validator leaves it attached
         ' once, even if a prior detach left it unattached.
         RemoveHandler m_QueuesDataTable.ColumnChanging, AddressOf Me.m_QueuesDataTable_ColumnChanging
         AddHandler m_QueuesDataTable.ColumnChanging, AddressOf Me.m_QueuesDataTable_ColumnChanging
      End If
   End Sub

   Private Sub DataGridViewQueues_RowLeave(sender As Object, e As DataGridViewCellEventArgs) _
         Handles DataGridViewQueues.RowLeave
      TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name & " Index=" & e.RowIndex.ToString)
   End Sub

   Private Sub DataGridViewQueues_SelectionChanged(sender As Object, e As EventArgs) _
         Handles DataGridViewQueues.SelectionChanged
      TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name)
   End Sub

   ''' <summary>
   ''' Once the user starts a new queue row, every settings group (music list, queue, speech,
   ''' dialog, standard and custom input) is enabled so the new queue can be filled in.
   ''' </summary>
   Private Sub DataGridViewQueues_UserAddedRow(sender As Object, e As DataGridViewRowEventArgs) _
         Handles DataGridViewQueues.UserAddedRow
      TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name & " Index=" & e.Row.Index.ToString & _
                              ", IsNewRow=" & e.Row.IsNewRow.ToString)

      Me.prvEnableMusicListControls(True)
      Me.prvEnableQueueSettingsControls(True)
      Me.prvEnableSpeechSettingsControls(True)
      Me.prvEnableQueueDialogControls(True)
      Me.prvEnableStandardInputControls(True)
      Me.prvEnableCustomInputControls(True)

      Me.prvSetButtonStates()
   End Sub

   Private Sub DataGridViewQueues_UserDeletingRow(sender As Object, e As DataGridViewRowCancelEventArgs) _
         Handles DataGridViewQueues.UserDeletingRow
      TeamQTrace.TraceDebug(System.Reflection.MethodBase.GetCurrentMethod.Name & " Index=" & e.Row.Index.ToString & _
                            ", QueueID=" & e.Row.Cells("QueueID").Value.ToString)

      ' A NewRowIndex of 1 means the grid holds a single data row plus the placeholder. For
      ' example, with rows [Q1, new], deleting Q1 first clears the current cell.
      If Me.DataGridViewQueues.NewRowIndex = 1 Then
         Me.DataGridViewQueues.CurrentCell = Nothing
      End If
   End Sub

#End Region

#Region " DataGridViewPhraseCatalogs Event Handlers "

   ''' <summary>
   ''' Follows the same edit-mode switching as the queue grid: a header click ends the edit and sets
   ''' keystroke/F2 mode, and a cell click sets EditOnEnter. Unlike the queue grid, there is no
   ''' new-row exception.
   ''' </summary>
   Private Sub DataGridViewPhraseCatalog_CellClick(sender As Object, e As DataGridViewCellEventArgs) _
         Handles DataGridViewPhraseCatalog.CellClick
      With Me.DataGridViewPhraseCatalog
         If e.ColumnIndex = -1 Then
            .EditMode = DataGridViewEditMode.EditOnKeystrokeOrF2
            .EndEdit()
         Else
            If .EditMode <> DataGridViewEditMode.EditOnEnter Then
               .EditMode = DataGridViewEditMode.EditOnEnter
               .BeginEdit(True)
            End If
         End If
      End With
   End Sub
   Private Sub DataGridViewPhraseCatalog_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) _
         Handles DataGridViewPhraseCatalog.CellValueChanged
      TeamQTrace.TraceDebug(System.Reflection.MethodBase.GetCurrentMethod.Name & " Row=" & e.RowIndex.ToString & _
                            ", Col=" & e.ColumnIndex.ToString & _
                            ", Value=" & Me.DataGridViewPhraseCatalog.Rows.Item(e.RowIndex).Cells(e.ColumnIndex).Value.ToString)

      ' Committing each cell at once makes the ColumnChanging validation and the ListChanged
      ' button refresh run for every phrase cell edit.
      Me.m_PhraseCatalogBindingSource.EndEdit()
   End Sub

   Private Sub DataGridViewPhraseCatalog_CurrentCellChanged(sender As Object, e As EventArgs) _
         Handles DataGridViewPhraseCatalog.CurrentCellChanged
      With Me.DataGridViewPhraseCatalog
         If .CurrentCell Is Nothing Then
            TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name & " Nothing")
         Else
            TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name & " Row=" & _
                                    .CurrentCell.RowIndex.ToString & " Col=" & .CurrentCell.ColumnIndex.ToString)

            ' As in the queue grid, a selection that no longer contains the current cell is
            ' cleared.
            If Not .SelectedCells.Contains(.CurrentCell) Then
               .ClearSelection()
            End If
         End If
      End With
   End Sub

   Private Sub DataGridViewPhraseCatalog_CurrentCellDirtyStateChanged(sender As Object, e As EventArgs) _
         Handles DataGridViewPhraseCatalog.CurrentCellDirtyStateChanged
      TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name & " Dirty=" & Me.DataGridViewPhraseCatalog.IsCurrentCellDirty.ToString)

      ' A dirty cell enables only accept and reject; a clean cell recomputes all button states.
      If Me.DataGridViewPhraseCatalog.IsCurrentCellDirty Then
         Me.prvEnableAcceptRejectButtons()
      Else
         Me.prvSetButtonStates()
      End If
   End Sub

#End Region

End Class
