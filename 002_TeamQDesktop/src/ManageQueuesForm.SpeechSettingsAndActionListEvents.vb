' Keeps the form's in-memory speech settings, action lists, action list items and music lists in
' step as the user edits them, by handling ADO.NET DataTable, BindingSource and SqlDataAdapter
' events. Most handlers only write trace lines showing which row or column changed and how. The
' speech settings adapter's RowUpdating handler copies each modified row's values into the update
' command's parameters just before that command runs. The RowDeleting handlers cascade a parent
' delete to child rows in other tables, so deleting an action list item can delete an action list,
' whose own handler then deletes that list's items in turn. ListChanged handlers refresh button
' states after any change to the bound lists.
Imports TeamQDesktop.DataStoreHelper
Imports BELNETIA.TeamQClient
Imports System.ComponentModel
Imports System.Data.SqlClient


Partial Public Class ManageQueuesForm
    Inherits Form

#Region "Speech Settings DataTable event handlers"

    ''' <summary>
    ''' Runs once per changed row during m_SpeechSettingsDataAdapter.Update, before that row's
    ''' command is sent, so the parameter values set here are the ones the command executes with.
    ''' </summary>
    Private Sub m_SpeechSettingsDataAdapter_RowUpdating(sender As Object, e As SqlRowUpdatingEventArgs) _
        Handles m_SpeechSettingsDataAdapter.RowUpdating

        ' This functions runs during a call to the Update method of the DataAdapter
        '   and before the Update sql command has been executed against the database.
        ' This function is called for each row which needs to be updated
        '   i.e. there is a call to this method for each row in the e.command.Connection.table.row collection
        '       with a row state of Added, Modified, or Deleted.
        ' However, the update command which is in progress is for a parent row. 
        '   The command object is a parameterised sql statement and it's parameters are 
        '       arguments to a stored procedure for update or insert.
        '   The stored procedure will handle parent and child updates. i.e. 
        '       Child rows will be saved by calling a save method to save the child row
        '       Child rows which are deleted will be checked at the server to find and delete orphan child rows.
        ' The AfterUpdate event is used to set the state of all datarows to Unchanged
        ' thereby avoiding saving the data twice. (children are not saved via DataAdapter).

        Dim _Cmd As SqlCommand

        ' An Added row has no Original version and a Deleted row has no Current version, so new
        ' rows are traced from their current values and all others from their original values;
        ' reading a version the row lacks would throw instead of tracing.
        If e.Row.RowState = DataRowState.Added Then
            TeamQTrace.TraceVerbose(String.Concat(Reflection.MethodBase.GetCurrentMethod.Name,
                                         " ItemGuid='", e.Row("GUID").ToString,
                                         "' QueueGuid='", e.Row("QueueGuid").ToString,
                                         "' State=", e.Row.RowState.ToString,
                                         " HasErrors=", e.Row.HasErrors.ToString))
        Else
            TeamQTrace.TraceVerbose(String.Concat(Reflection.MethodBase.GetCurrentMethod.Name,
                                         " ItemGuid='", e.Row("GUID", DataRowVersion.Original).ToString,
                                         "' QueueGuid='", e.Row("QueueGuid", DataRowVersion.Original).ToString,
                                         "' State=", e.Row.RowState.ToString,
                                         " HasErrors=", e.Row.HasErrors.ToString))
        End If


        ' Only Modified rows match a Case; Added and Deleted rows get no parameter values set in
        ' this handler.
        Select Case e.Row.RowState
            Case DataRowState.Modified
                ' Set the Command parameters
                '   Parameters correspond to fields to be updated by the stored proc
                _Cmd = m_SpeechSettingsDataAdapter.UpdateCommand
                ' The @QueueGuid parameter is filled from the row's GUID column rather than from
                ' its QueueGuid column.
                _Cmd.Parameters("@QueueGuid").Value = CType(e.Row("GUID"), Guid)

                ' Each setting column below maps to the parameter of the same name: DBNull passes
                ' through as DBNull, and any other value is cast to Guid, so a value that is not a
                ' Guid raises InvalidCastException out of the adapter's Update call. Example:
                ' CallbackConfirmed holding a Guid sets @CallbackConfirmed to that Guid, while
                ' holding DBNull sets it to DBNull.
                If IsDBNull(e.Row("CallbackConfirmed")) Then
                    _Cmd.Parameters("@CallbackConfirmed").Value = DBNull.Value
                Else
                    _Cmd.Parameters("@CallbackConfirmed").Value = CType(e.Row("CallbackConfirmed"), Guid)
                End If

                If IsDBNull(e.Row("ConfirmPrompt")) Then
                    _Cmd.Parameters("@ConfirmPrompt").Value = DBNull.Value
                Else
                    _Cmd.Parameters("@ConfirmPrompt").Value = CType(e.Row("ConfirmPrompt"), Guid)
                End If

                If IsDBNull(e.Row("EstimatedWaitTime")) Then
                    _Cmd.Parameters("@EstimatedWaitTime").Value = DBNull.Value
                Else
                    _Cmd.Parameters("@EstimatedWaitTime").Value = CType(e.Row("EstimatedWaitTime"), Guid)
                End If

                If IsDBNull(e.Row("HoldForAgent")) Then
                    _Cmd.Parameters("@HoldForAgent").Value = DBNull.Value
                Else
                    _Cmd.Parameters("@HoldForAgent").Value = CType(e.Row("HoldForAgent"), Guid)
                End If

                If IsDBNull(e.Row("EntryTimeout")) Then
                    _Cmd.Parameters("@EntryTimeout").Value = DBNull.Value
                Else
                    _Cmd.Parameters("@EntryTimeout").Value = CType(e.Row("EntryTimeout"), Guid)
                End If

                If IsDBNull(e.Row("InvalidEntry")) Then
                    _Cmd.Parameters("@InvalidEntry").Value = DBNull.Value
                Else
                    _Cmd.Parameters("@InvalidEntry").Value = CType(e.Row("InvalidEntry"), Guid)
                End If

                If IsDBNull(e.Row("PositionInQueue")) Then
                    _Cmd.Parameters("@PositionInQueue").Value = DBNull.Value
                Else
                    _Cmd.Parameters("@PositionInQueue").Value = CType(e.Row("PositionInQueue"), Guid)
                End If

                If IsDBNull(e.Row("TransferIntro")) Then
                    _Cmd.Parameters("@TransferIntro").Value = DBNull.Value
                Else
                    _Cmd.Parameters("@TransferIntro").Value = CType(e.Row("TransferIntro"), Guid)
                End If

                If IsDBNull(e.Row("YouEntered")) Then
                    _Cmd.Parameters("@YouEntered").Value = DBNull.Value
                Else
                    _Cmd.Parameters("@YouEntered").Value = CType(e.Row("YouEntered"), Guid)
                End If

                If IsDBNull(e.Row("YouSelected")) Then
                    _Cmd.Parameters("@YouSelected").Value = DBNull.Value
                Else
                    _Cmd.Parameters("@YouSelected").Value = CType(e.Row("YouSelected"), Guid)
                End If

                If IsDBNull(e.Row("ChoiceTimeout")) Then
                    _Cmd.Parameters("@ChoiceTimeout").Value = DBNull.Value
                Else
                    _Cmd.Parameters("@ChoiceTimeout").Value = CType(e.Row("ChoiceTimeout"), Guid)
                End If

                If IsDBNull(e.Row("InvalidChoice")) Then
                    _Cmd.Parameters("@InvalidChoice").Value = DBNull.Value
                Else
                    _Cmd.Parameters("@InvalidChoice").Value = CType(e.Row("InvalidChoice"), Guid)
                End If

                If IsDBNull(e.Row("NoAgents")) Then
                    _Cmd.Parameters("@NoAgents").Value = DBNull.Value
                Else
                    _Cmd.Parameters("@NoAgents").Value = CType(e.Row("NoAgents"), Guid)
                End If

                ' Clearing the local variable only drops this reference; the command object stays
                ' with the adapter, which runs it after this handler returns.
                _Cmd = Nothing
        End Select

    End Sub

    ''' <summary>
    ''' Traces each column change in the speech settings table; it changes no data.
    ''' </summary>
    Private Sub m_SpeechSettingsDataTable_ColumnChanged(sender As System.Object,
                           ByVal e As System.Data.DataColumnChangeEventArgs) _
                           Handles m_SpeechSettingsDataTable.ColumnChanged
        ' Only rows that have been loaded or accepted carry an Original version; newly added rows
        ' take the shorter message because there is no earlier value to report.
        If e.Row.HasVersion(DataRowVersion.Original) Then
            TeamQTrace.TraceDebug(String.Concat(Reflection.MethodBase.GetCurrentMethod.Name,
                         " ",
                         e.Column.ColumnName,
                         " changed from ",
                         e.Row(e.Column.Ordinal, DataRowVersion.Current).ToString,
                         " to ",
                         e.Row(e.Column.Ordinal, DataRowVersion.Proposed).ToString))
        Else
            TeamQTrace.TraceDebug(String.Concat(Reflection.MethodBase.GetCurrentMethod.Name,
                         " ",
                         e.Column.ColumnName,
                         " set to ",
                         e.Row(e.Column.Ordinal).ToString))
        End If
    End Sub

    ''' <summary>
    ''' Traces each row change in the speech settings table, keyed by the row's GUID where it can be
    ''' read.
    ''' </summary>
    Private Sub m_SpeechSettingsDataTable_RowChanged(ByVal sender As Object, ByVal e As System.Data.DataRowChangeEventArgs) _
        Handles m_SpeechSettingsDataTable.RowChanged
        Select Case e.Action
            ' A deleted row's current values can no longer be read, so its GUID comes from the
            ' Original version.
            Case DataRowAction.Delete
                TeamQTrace.TraceDebug(String.Concat(Reflection.MethodBase.GetCurrentMethod.Name,
                                             " ItemGuid='", e.Row("GUID", DataRowVersion.Original).ToString,
                                             "' Action=", e.Action.ToString,
                                             " State=", e.Row.RowState.ToString))
            ' Added and changed rows still have a Current version, so the GUID is read directly.
            Case DataRowAction.Add
                TeamQTrace.TraceDebug(String.Concat(Reflection.MethodBase.GetCurrentMethod.Name,
                                                 " ItemGuid='", e.Row("GUID").ToString,
                                                 "' Action=", e.Action.ToString,
                                                 " State=", e.Row.RowState.ToString))
            Case DataRowAction.Change
                TeamQTrace.TraceDebug(String.Concat(Reflection.MethodBase.GetCurrentMethod.Name,
                                             " ItemGuid='", e.Row("GUID").ToString,
                                             "' Action=", e.Action.ToString,
                                             " State=", e.Row.RowState.ToString))
            ' Other actions, such as Commit or Rollback, are logged without a GUID.
            Case Else
                TeamQTrace.TraceDebug(String.Concat(Reflection.MethodBase.GetCurrentMethod.Name,
                                             " Action=", e.Action.ToString,
                                             " State=", e.Row.RowState.ToString))
        End Select

    End Sub

    ''' <summary>
    ''' Traces after a speech settings row has been deleted.
    ''' </summary>
    Private Sub m_SpeechSettingsDataTable_RowDeleted(ByVal sender As Object, ByVal e As System.Data.DataRowChangeEventArgs) _
        Handles m_SpeechSettingsDataTable.RowDeleted
        ' A row that was added and then deleted before being saved has no Original version, so
        ' only the method name is written; otherwise the QueueGuid the row was loaded with is
        ' logged.
        If e.Row.HasVersion(DataRowVersion.Original) Then
            TeamQTrace.TraceDebug(String.Concat(Reflection.MethodBase.GetCurrentMethod.Name,
                                             " QueueGuid='", e.Row("QueueGuid", DataRowVersion.Original).ToString,
                                             "' Action=", e.Action.ToString,
                                             " State=", e.Row.RowState.ToString))
        Else
            TeamQTrace.TraceDebug(Reflection.MethodBase.GetCurrentMethod.Name)
        End If
    End Sub

    Private Sub m_SpeechSettingsDataTable_RowDeleting(ByVal sender As Object, ByVal e As System.Data.DataRowChangeEventArgs) _
        Handles m_SpeechSettingsDataTable.RowDeleting
        '   Cascade the delete of the parent row in this dataset to the SpeechItem rows
        ' The parent row (ActionList Item) is not being deleted to cascade in the database, I am deleting  
        '   the child data rows to synchronise this datatable with the database.

        TeamQTrace.TraceDebug(Reflection.MethodBase.GetCurrentMethod.Name)

        ' Rows are collected as they are deleted so the Catch block can hand exactly these rows to
        ' prvRestoreDeletedRows if a later step fails.
        Dim deletedChildren As New List(Of DataRow)
        Try
            Dim WaveRow As DataRow
            Dim intColIndex As Integer

            ' Columns are scanned from ordinal 2 through LAST_SPEECH_SETTING_COLUMN_INDEX
            ' inclusive, each expected to hold the GUID of a speech item or DBNull. Example: with
            ' ordinals 2 and 5 holding GUIDs and the rest DBNull, at most two speech item rows are
            ' deleted.
            intColIndex = 2
            ' cascade delete to Wav Item sounds
            Do While (intColIndex <= LAST_SPEECH_SETTING_COLUMN_INDEX)
                If Not IsDBNull(e.Row(intColIndex)) Then
                    ' Rows.Find looks up by the table's primary key; a GUID with no matching row
                    ' returns Nothing and is skipped, and a table without a primary key makes Find
                    ' throw, which lands in the Catch block.
                    WaveRow = m_SpeechItemsDataTable.Rows.Find(e.Row(intColIndex)) 'The primary key is the GUID
                    If WaveRow IsNot Nothing Then
                        ' Delete marks a loaded row as Deleted and removes an unsaved Added row at
                        ' once; either way the change stays in memory until the data is saved or
                        ' rejected.
                        WaveRow.Delete()
                        deletedChildren.Add(WaveRow)
                    End If
                End If
                intColIndex = intColIndex + 1
            Loop

        Catch ex As Exception
            ' On failure the child rows already deleted are restored, the row is flagged with an
            ' error text and its pending changes are rolled back. The error is passed on so the
            ' row is not deleted.
            prvRestoreDeletedRows(deletedChildren)
            ' The RowError text stays on the row, so HasErrors reports True until the error is
            ' cleared.
            e.Row.RowError = " Unable to delete child data row"
            ' RejectChanges returns the parent row to its last accepted values before the
            ' exception leaves the handler.
            e.Row.RejectChanges()
            ' Throw with no argument passes the original exception and stack trace on to the
            ' caller of Delete.
            Throw
        End Try

    End Sub

#End Region

#Region "Action List (Staff List) DataTable Event Handlers"

    ''' <summary>
    ''' Only writes a trace line when the current action list changes.
    ''' </summary>
    Private Sub m_ActionListsBindingSource_CurrentChanged(sender As Object, e As EventArgs)
        TeamQTrace.TraceVerbose(Reflection.MethodBase.GetCurrentMethod.Name)

    End Sub

    ''' <summary>
    ''' Trace only; no state is changed.
    ''' </summary>
    Private Sub m_ActionListsBindingSource_CurrentItemChanged(sender As Object, e As EventArgs)
        TeamQTrace.TraceVerbose(Reflection.MethodBase.GetCurrentMethod.Name)
    End Sub

    ''' <summary>
    ''' Any change to the action list rows, such as an add, delete or edit, re-evaluates which
    ''' buttons are enabled.
    ''' </summary>
    Private Sub m_ActionListsBindingSource_ListChanged(sender As Object, e As ListChangedEventArgs)
        TeamQTrace.TraceVerbose(Reflection.MethodBase.GetCurrentMethod.Name _
                                & " ListChangedType=" & e.ListChangedType.ToString)

        prvSetButtonStates()
    End Sub

    ''' <summary>
    ''' Traces action list column changes with the same version check as the speech settings
    ''' handler: Current to Proposed when an Original version exists, otherwise the single present
    ''' value.
    ''' </summary>
    Private Sub m_ActionListsDataTable_ColumnChanged(sender As System.Object,
                           ByVal e As System.Data.DataColumnChangeEventArgs) Handles m_ActionListsDataTable.ColumnChanged

        If e.Row.HasVersion(DataRowVersion.Original) Then
            TeamQTrace.TraceDebug(String.Concat(Reflection.MethodBase.GetCurrentMethod.Name,
                                         " ",
                                         e.Column.ColumnName,
                                         " changed from ",
                                         e.Row(e.Column.Ordinal, DataRowVersion.Current).ToString,
                                         " to ",
                                         e.Row(e.Column.Ordinal, DataRowVersion.Proposed).ToString))
        Else
            TeamQTrace.TraceDebug(String.Concat(Reflection.MethodBase.GetCurrentMethod.Name,
                                         " ",
                                         e.Column.ColumnName,
                                         " set to ",
                                         e.Row(e.Column.Ordinal).ToString))
        End If

    End Sub

    ''' <summary>
    ''' Deleted rows read their GUID from the Original version because their current values are
    ''' inaccessible; Commit, Rollback and other actions are logged without a GUID.
    ''' </summary>
    Private Sub m_ActionListsDataTable_RowChanged(ByVal sender As Object, ByVal e As System.Data.DataRowChangeEventArgs) _
                                                        Handles m_ActionListsDataTable.RowChanged

        Select Case e.Action
            Case DataRowAction.Delete
                TeamQTrace.TraceDebug(String.Concat(Reflection.MethodBase.GetCurrentMethod.Name,
                                                 " Guid='", e.Row("GUID", DataRowVersion.Original).ToString,
                                                 "' Action=", e.Action.ToString,
                                                 " State=", e.Row.RowState.ToString))
            Case DataRowAction.Add
                TeamQTrace.TraceDebug(String.Concat(Reflection.MethodBase.GetCurrentMethod.Name,
                                                 " Guid='", e.Row("GUID").ToString,
                                                 "' Action=", e.Action.ToString,
                                                 " State=", e.Row.RowState.ToString))
            Case DataRowAction.Change
                TeamQTrace.TraceDebug(String.Concat(Reflection.MethodBase.GetCurrentMethod.Name,
                                                 " Guid='", e.Row("GUID").ToString,
                                                 "' Action=", e.Action.ToString,
                                                 " State=", e.Row.RowState.ToString))
            Case Else
                TeamQTrace.TraceDebug(String.Concat(Reflection.MethodBase.GetCurrentMethod.Name,
                                                 " Action=", e.Action.ToString,
                                                 " State=", e.Row.RowState.ToString))
        End Select

    End Sub

    ''' <summary>
    ''' An action list that was added and deleted before being saved has no Original version, so
    ''' only the method name is logged.
    ''' </summary>
    Private Sub m_ActionListsDataTable_RowDeleted(ByVal sender As Object, ByVal e As System.Data.DataRowChangeEventArgs) _
        Handles m_ActionListsDataTable.RowDeleted
        If e.Row.HasVersion(DataRowVersion.Original) Then
            TeamQTrace.TraceDebug(Reflection.MethodBase.GetCurrentMethod.Name _
                     & " Guid='" & e.Row("GUID", DataRowVersion.Original).ToString & "'")
        Else
            TeamQTrace.TraceDebug(Reflection.MethodBase.GetCurrentMethod.Name)
        End If
    End Sub

    Private Sub m_ActionListsDataTable_RowDeleting(ByVal sender As Object, ByVal e As System.Data.DataRowChangeEventArgs) _
        Handles m_ActionListsDataTable.RowDeleting
        '   Cascade the delete of the parent row in this dataset to the child rows
        ' The parent row (ActionList Item) is not being deleted to cascade in the database, I am deleting  
        '   the child data rows to synchronise this datatable with the database.

        TeamQTrace.TraceVerbose(Reflection.MethodBase.GetCurrentMethod.Name _
                                & " Guid='" & e.Row("GUID").ToString)

        ' Holds the item rows deleted so far, for restoring in the Catch block.
        Dim deletedChildren As New List(Of DataRow)
        Try
            Dim ChildRows As DataRow()
            Dim ChildRow As DataRow
            ' Items belong to the list whose GUID matches their ActionListGuid column; the filter
            ' quotes the GUID text, and a list with no items gives an empty array so the loop does
            ' nothing.
            ChildRows = m_ActionListItemsDataTable.Select("ActionListGuid = '" & e.Row("GUID").ToString & "'")
            For Each ChildRow In ChildRows
                ' Each item delete raises m_ActionListItemsDataTable_RowDeleting, which may in
                ' turn delete a nested action list, input item or speech item the item refers to,
                ' so the cascade can run several levels deep.
                ChildRow.Delete()
                deletedChildren.Add(ChildRow)
            Next

        Catch ex As Exception
            ' On failure the child rows already deleted are restored, the row is flagged with an
            ' error text and its pending changes are rolled back. The error is passed on so the
            ' row is not deleted.
            prvRestoreDeletedRows(deletedChildren)
            ' As in the speech settings handler, the error text stays on the row and RejectChanges
            ' rolls it back before the exception is rethrown.
            e.Row.RowError = " Unable to delete child data row"
            e.Row.RejectChanges()
            Throw
        End Try

        ' The exit trace is written only when the cascade succeeded.
        TeamQTrace.TraceVerbose(Reflection.MethodBase.GetCurrentMethod.Name & " Exit")
    End Sub

    ''' <summary>
    ''' Only writes a trace line when the current action list item changes.
    ''' </summary>
    Private Sub m_ActionListItemsBindingSource_CurrentChanged(sender As Object, e As EventArgs)
        TeamQTrace.TraceVerbose(Reflection.MethodBase.GetCurrentMethod.Name)

    End Sub

    ''' <summary>
    ''' Trace only; no state is changed.
    ''' </summary>
    Private Sub m_ActionListItemsBindingSource_CurrentItemChanged(sender As Object, e As EventArgs)
        TeamQTrace.TraceVerbose(Reflection.MethodBase.GetCurrentMethod.Name)
    End Sub

    ''' <summary>
    ''' Changes to the item list also re-evaluate button states.
    ''' </summary>
    Private Sub m_ActionListItemsBindingSource_ListChanged(sender As Object, e As ListChangedEventArgs)
        TeamQTrace.TraceVerbose(Reflection.MethodBase.GetCurrentMethod.Name _
                                & " ListChangedType=" & e.ListChangedType.ToString)
        prvSetButtonStates()
    End Sub

    ''' <summary>
    ''' Same column trace pattern as the other tables, keyed on whether the row has an Original
    ''' version.
    ''' </summary>
    Private Sub m_ActionListItemsDataTable_ColumnChanged(sender As System.Object,
                           ByVal e As System.Data.DataColumnChangeEventArgs) _
                           Handles m_ActionListItemsDataTable.ColumnChanged
        If e.Row.HasVersion(DataRowVersion.Original) Then
            TeamQTrace.TraceDebug(String.Concat(Reflection.MethodBase.GetCurrentMethod.Name,
                                         " ",
                                         e.Column.ColumnName,
                                         " changed from ",
                                         e.Row(e.Column.Ordinal, DataRowVersion.Current).ToString,
                                         " to ",
                                         e.Row(e.Column.Ordinal, DataRowVersion.Proposed).ToString))
        Else
            TeamQTrace.TraceDebug(String.Concat(Reflection.MethodBase.GetCurrentMethod.Name,
                                         " ",
                                         e.Column.ColumnName,
                                         " set to ",
                                         e.Row(e.Column.Ordinal).ToString))
        End If

    End Sub

    ''' <summary>
    ''' Besides tracing the proposed value, this handler replaces an empty ActionParameter with
    ''' DBNull before the value is stored.
    ''' </summary>
    Private Sub m_ActionListItemsDataTable_ColumnChanging(sender As System.Object,
                           ByVal e As System.Data.DataColumnChangeEventArgs)
        Dim sValue As String = ""
        ' A Nothing proposed value traces as an empty string, and DBNull.Value.ToString also gives
        ' an empty string.
        If e.ProposedValue IsNot Nothing Then sValue = e.ProposedValue.ToString
        If e.Row.HasVersion(DataRowVersion.Original) Then
            TeamQTrace.TraceDebug(String.Concat(Reflection.MethodBase.GetCurrentMethod.Name,
                                         " ",
                                         e.Column.ColumnName,
                                         " changing from ",
                                         e.Row(e.Column.Ordinal, DataRowVersion.Current).ToString,
                                         " to ",
                                         sValue))
        Else
            TeamQTrace.TraceDebug(String.Concat(Reflection.MethodBase.GetCurrentMethod.Name,
                                         " Setting ",
                                         e.Column.ColumnName,
                                         " to ",
                                         sValue))
        End If
        ' Example: a user clears the ActionParameter cell, the proposed "" becomes DBNull, so
        ' cleared and never-set parameters hold the same value; a single space is not empty and is
        ' kept as it is.
        If e.Column.ColumnName = "ActionParameter" AndAlso String.IsNullOrEmpty(sValue) Then
            e.ProposedValue = DBNull.Value
        End If
    End Sub

    ''' <summary>
    ''' Row change trace for items, with the same version rules as the other RowChanged handlers.
    ''' </summary>
    Private Sub m_ActionListItemsDataTable_RowChanged(ByVal sender As Object, ByVal e As System.Data.DataRowChangeEventArgs) _
                                                        Handles m_ActionListItemsDataTable.RowChanged

        Select Case e.Action
            Case DataRowAction.Delete
                TeamQTrace.TraceDebug(String.Concat(Reflection.MethodBase.GetCurrentMethod.Name,
                                                 " Guid='", e.Row("GUID", DataRowVersion.Original).ToString,
                                                 "' Action=", e.Action.ToString,
                                                 " State=", e.Row.RowState.ToString))
            Case DataRowAction.Add
                TeamQTrace.TraceDebug(String.Concat(Reflection.MethodBase.GetCurrentMethod.Name,
                                                 " Guid='", e.Row("GUID").ToString,
                                                 "' Action=", e.Action.ToString,
                                                 " State=", e.Row.RowState.ToString))
            Case DataRowAction.Change
                TeamQTrace.TraceDebug(String.Concat(Reflection.MethodBase.GetCurrentMethod.Name,
                                                 " Guid='", e.Row("GUID").ToString,
                                                 "' Action=", e.Action.ToString,
                                                 " State=", e.Row.RowState.ToString))
            Case Else
                TeamQTrace.TraceDebug(String.Concat(Reflection.MethodBase.GetCurrentMethod.Name,
                                                 " Action=", e.Action.ToString,
                                                 " State=", e.Row.RowState.ToString))
        End Select

    End Sub

    ''' <summary>
    ''' For a deleted item that had an Original version, both its own GUID and the GUID of its
    ''' owning action list are logged.
    ''' </summary>
    Private Sub m_ActionListItemsDataTable_RowDeleted(ByVal sender As Object, ByVal e As System.Data.DataRowChangeEventArgs) _
        Handles m_ActionListItemsDataTable.RowDeleted
        If e.Row.HasVersion(DataRowVersion.Original) Then
            TeamQTrace.TraceDebug(String.Concat(Reflection.MethodBase.GetCurrentMethod.Name _
                     & " Guid='", e.Row("GUID", DataRowVersion.Original).ToString,
                     " ActionListGuid='", e.Row("ActionListGuid", DataRowVersion.Original).ToString,
                     "'"))
        Else
            TeamQTrace.TraceDebug(Reflection.MethodBase.GetCurrentMethod.Name)
        End If
    End Sub

    Private Sub m_ActionListItemsDataTable_RowDeleting(ByVal sender As Object, ByVal e As System.Data.DataRowChangeEventArgs) _
        Handles m_ActionListItemsDataTable.RowDeleting
        '   Cascade the delete of the parent row in this dataset to the child rows
        ' The parent row (ActionList Item) is not being deleted to cascade in the database, I am deleting  
        '   the child data rows to synchronise this datatable with the database.

        TeamQTrace.TraceVerbose(Reflection.MethodBase.GetCurrentMethod.Name _
                                & " ActionListGuid='" & e.Row("ActionListGuid").ToString)

        ' There is no Try in this handler. A null or non-numeric ActionType has no child rows to
        ' cascade to, so the handler returns without deleting anything else.
        Dim iActionType As Integer
        ' The column's text is parsed, so either an integer column value or a numeric string gives
        ' a usable action type.
        If Not Integer.TryParse(e.Row("ActionType").ToString, iActionType) Then Exit Sub
        ' CType to the enum does not check that the number is a defined member; a value outside
        ' TeamQActionTypes matches no Case below and nothing is deleted.
        Dim eActionType As TeamQActionTypes = CType(iActionType, TeamQActionTypes)
        ' ActionGuid holds the key of the row this item points at, looked up in whichever table
        ' the action type selects.
        Dim sActionGuid As String = e.Row("ActionGuid").ToString

        Dim ChildRows As DataRow() = Nothing
        Dim ChildRow As DataRow
        ' Only five action types have child data here: StaffList and MusicList point into the
        ' action lists table, Input and InputConfirmation into the input items table, and
        ' SpeechList into the speech items table.
        Select Case eActionType
            Case TeamQActionTypes.StaffList, TeamQActionTypes.MusicList
                ' Deleting a staff or music list row here raises
                ' m_ActionListsDataTable_RowDeleting, which deletes that list's own items, so
                ' nested lists are removed level by level.
                ChildRows = m_ActionListsDataTable.Select("GUID = '" & sActionGuid & "'")
            Case TeamQActionTypes.Input, TeamQActionTypes.InputConfirmation
                ChildRows = m_InputItemsDataTable.Select("GUID = '" & sActionGuid & "'")
            Case TeamQActionTypes.SpeechList
                ChildRows = m_SpeechItemsDataTable.Select("GUID = '" & sActionGuid & "'")
        End Select
        ' ChildRows stays Nothing for action types without a Case, and is an empty array when no
        ' row matches the GUID.
        If ChildRows IsNot Nothing Then
            For Each ChildRow In ChildRows
                ' Deleted rows are not tracked here; an exception from Delete propagates to
                ' whoever deleted this item, and when that is m_ActionListsDataTable_RowDeleting
                ' its Catch block restores the items it had already deleted.
                ChildRow.Delete()
            Next
        End If

    End Sub

#End Region

#Region "Music List DataTable events"

    ''' <summary>
    ''' When the selected music list changes, the item filters are reapplied to match it before
    ''' controls are enabled or disabled.
    ''' </summary>
    Private Sub m_MusicListsBindingSource_CurrentChanged(sender As Object, e As EventArgs)
        TeamQTrace.TraceVerbose(Reflection.MethodBase.GetCurrentMethod.Name)
        prvSetMusicListItemsFilters()

        'Disable controls if the user has just added a new list.
        If m_MusicListsBindingSource.Current IsNot Nothing Then
            ' Controls are enabled only while the binding source has a current row; an empty list
            ' leaves Current as Nothing and disables them.
            prvEnableMusicListControls(True)
        Else
            prvEnableMusicListControls(False)
        End If

    End Sub

    ''' <summary>
    ''' Trace only; no state is changed.
    ''' </summary>
    Private Sub m_MusicListsBindingSource_CurrentItemChanged(sender As Object, e As EventArgs)
        TeamQTrace.TraceVerbose(Reflection.MethodBase.GetCurrentMethod.Name)
    End Sub

    ''' <summary>
    ''' Any change to the music list rows re-evaluates which buttons are enabled.
    ''' </summary>
    Private Sub m_MusicListsBindingSource_ListChanged(sender As Object, e As ListChangedEventArgs)
        TeamQTrace.TraceVerbose(Reflection.MethodBase.GetCurrentMethod.Name _
                                & " ListChangedType=" & e.ListChangedType.ToString)

        prvSetButtonStates()
    End Sub

    ''' <summary>
    ''' Same column trace pattern as the other tables, keyed on whether the row has an Original
    ''' version.
    ''' </summary>
    Private Sub m_MusicListsDataTable_ColumnChanged(sender As System.Object,
                           ByVal e As System.Data.DataColumnChangeEventArgs) _
                           Handles m_MusicListsDataTable.ColumnChanged
        If e.Row.HasVersion(DataRowVersion.Original) Then
            TeamQTrace.TraceDebug(String.Concat(Reflection.MethodBase.GetCurrentMethod.Name,
                                         " ",
                                         e.Column.ColumnName,
                                         " changed from ",
                                         e.Row(e.Column.Ordinal, DataRowVersion.Current).ToString,
                                         " to ",
                                         e.Row(e.Column.Ordinal, DataRowVersion.Proposed).ToString))
        Else
            TeamQTrace.TraceDebug(String.Concat(Reflection.MethodBase.GetCurrentMethod.Name,
                                         " ",
                                         e.Column.ColumnName,
                                         " set to ",
                                         e.Row(e.Column.Ordinal).ToString))
        End If

    End Sub
#End Region

End Class
