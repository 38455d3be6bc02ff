' Event handlers for one partial form class that trace row and column changes on the music list,
' music list item, speech item and input item tables. The handlers also keep related data
' consistent and feed values to the SQL data adapters. Deleting a music list row first deletes its
' child item rows, and it is rolled back and rethrown if that fails. Each adapter's RowUpdating
' handler copies row values into the Insert, Update or Delete command parameters, chosen by row
' state. Deleted rows are always read through their Original version, because their current values
' can no longer be read. Any ListChanged on a binding source recomputes the button states through
' prvSetButtonStates.
Imports BELNETIA.TeamQClient
Imports System.ComponentModel
Imports System.Runtime.InteropServices

Partial Public Class ManageQueuesForm
    Inherits System.Windows.Forms.Form

#Region "MusicList events"
    ''' <summary>
    ''' Traces every committed change to a music list row, with the row's GUID when one can be read.
    ''' </summary>
    Private Sub m_MusicListsDataTable_RowChanged(sender As Object, e As DataRowChangeEventArgs) Handles m_MusicListsDataTable.RowChanged
        Select Case e.Action
            Case DataRowAction.Delete
                ' A deleted row has no Current version, so reading GUID without
                ' DataRowVersion.Original would throw DeletedRowInaccessibleException.
                TeamQTrace.TraceDebug(System.Reflection.MethodBase.GetCurrentMethod().Name + " Guid='" + e.Row("GUID", DataRowVersion.Original).ToString() + "' Action=" + e.Action.ToString() + " State=" + e.Row.RowState.ToString())
            Case DataRowAction.Add
                TeamQTrace.TraceDebug(System.Reflection.MethodBase.GetCurrentMethod().Name + " Guid='" + e.Row("GUID").ToString() + "' Action=" + e.Action.ToString() + " State=" + e.Row.RowState.ToString())
            Case DataRowAction.Change
                TeamQTrace.TraceDebug(System.Reflection.MethodBase.GetCurrentMethod().Name + " Guid='" + e.Row("GUID").ToString() + "' Action=" + e.Action.ToString() + " State=" + e.Row.RowState.ToString())
            Case Else
                ' Other actions such as Commit or Rollback are logged without a GUID, because the
                ' row's available versions are not known here.
                TeamQTrace.TraceDebug(System.Reflection.MethodBase.GetCurrentMethod().Name + " Action=" + e.Action.ToString() + " State=" + e.Row.RowState.ToString())
        End Select
    End Sub
    ''' <summary>
    ''' RowDeleting fires before the row is marked Deleted, so its current GUID can still be read
    ''' and used to find the child item rows to delete with it.
    ''' </summary>
    Private Sub m_MusicListsDataTable_RowDeleting(ByVal sender As System.Object, ByVal e As System.Data.DataRowChangeEventArgs) Handles m_MusicListsDataTable.RowDeleting
        ' Reads the GUID without DataRowVersion.Original, which works only because the row is not
        ' yet marked Deleted when this event fires.
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name + " Guid='" + e.Row("GUID").ToString())
        Dim deletedChildren As New System.Collections.Generic.List(Of DataRow)
        Try
            ' The filter is built as text, so a list whose GUID is 1234… yields "MusicListGuid =
            ' '1234…'". Select returns an array snapshot, so deleting rows inside the loop does
            ' not disturb the iteration. A list with no items yields an empty array, and nothing
            ' is deleted.
            For Each childRow As DataRow In m_MusicListItemsDataTable.Select("MusicListGuid = '" + e.Row("GUID").ToString() + "'")
                childRow.Delete()
                ' Each child row is recorded only after its Delete succeeds, so the list passed on
                ' failure holds just the rows that really changed.
                deletedChildren.Add(childRow)
            Next
        Catch ex As Exception
            ' The list row is flagged and rolled back here, and child rows already deleted by the
            ' loop are restored. Rethrowing cancels the deletion of the list row.
            prvRestoreDeletedRows(deletedChildren)
            ' RowError marks the row for any bound grid that shows row errors before the exception
            ' propagates to the caller of Delete.
            e.Row.RowError = " Unable to delete child data row"
            e.Row.RejectChanges()
            Throw
        End Try
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name + " Exit")
    End Sub
    ''' <summary>
    ''' Only traces. Button state is recalculated in ListChanged, not here.
    ''' </summary>
    Private Sub m_MusicListItemsBindingSource_CurrentChanged(sender As Object, e As EventArgs)
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name)
    End Sub
    Private Sub m_MusicListItemsBindingSource_CurrentItemChanged(sender As Object, e As EventArgs)
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name)
    End Sub
    ''' <summary>
    ''' Any add, delete, move or reset in the bound item list can change which buttons apply, so the
    ''' states are recalculated on every notification.
    ''' </summary>
    Private Sub m_MusicListItemsBindingSource_ListChanged(ByVal sender As System.Object, ByVal e As System.ComponentModel.ListChangedEventArgs)
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name & " ListChangedType=" & e.ListChangedType.ToString)
        prvSetButtonStates()
    End Sub
#End Region

#Region "MusicList item events"
    ''' <summary>
    ''' RowUpdated fires after the command has run but before the adapter accepts changes, so a
    ''' successfully deleted row is still in the Deleted state here. That is why the Deleted branch
    ''' must read Original values.
    ''' </summary>
    Private Sub m_MusicListItemsDataAdapter_RowUpdated(ByVal sender As Object, ByVal e As System.Data.SqlClient.SqlRowUpdatedEventArgs) Handles m_MusicListItemsDataAdapter.RowUpdated
        If (e.Row.RowState = DataRowState.Deleted) Then
            TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name + " ItemGuid='" + e.Row("GUID", DataRowVersion.Original).ToString() + "' MusicListGuid='" + e.Row("MusicListGuid", DataRowVersion.Original).ToString() + "' ListItem=" + e.Row("ListItem", DataRowVersion.Original).ToString() + " NoDialOver=" + e.Row("NoDialOver", DataRowVersion.Original).ToString() + " UseTTS=" + e.Row("UseTTS", DataRowVersion.Original).ToString() + " PhraseGuid='" + e.Row("PhraseGuid", DataRowVersion.Original).ToString() + "' State=" + e.Row.RowState.ToString() + " HasErrors=" + e.Row.HasErrors.ToString())
        Else
            TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name + " ItemGuid='" + e.Row("GUID").ToString() + "' MusicListGuid='" + e.Row("MusicListGuid").ToString() + "' ListItem=" + e.Row("ListItem").ToString() + " NoDialOver=" + e.Row("NoDialOver").ToString() + " UseTTS=" + e.Row("UseTTS").ToString() + " PhraseGuid='" + e.Row("PhraseGuid").ToString() + "' State=" + e.Row.RowState.ToString() + " HasErrors=" + e.Row.HasErrors.ToString())
        End If
    End Sub

    ''' <summary>
    ''' An Added row has no Original version, so it is logged from current values. Modified and
    ''' Deleted rows are logged from Original values, which for a Modified row shows the values from
    ''' before the edit.
    ''' </summary>
    Private Sub m_MusicListItemsDataAdapter_RowUpdating(ByVal sender As Object, ByVal e As System.Data.SqlClient.SqlRowUpdatingEventArgs) Handles m_MusicListItemsDataAdapter.RowUpdating
        If (e.Row.RowState = DataRowState.Added) Then
            TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name + " ItemGuid='" + e.Row("GUID").ToString() + "' MusicListGuid='" + e.Row("MusicListGuid").ToString() + "' ListItem=" + e.Row("ListItem").ToString() + " NoDialOver=" + e.Row("NoDialOver").ToString() + " UseTTS=" + e.Row("UseTTS").ToString() + " PhraseGuid='" + e.Row("PhraseGuid").ToString() + "' State=" + e.Row.RowState.ToString() + " HasErrors=" + e.Row.HasErrors.ToString())
        Else
            TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name + " ItemGuid='" + e.Row("GUID", DataRowVersion.Original).ToString() + "' MusicListGuid='" + e.Row("MusicListGuid", DataRowVersion.Original).ToString() + "' ListItem=" + e.Row("ListItem", DataRowVersion.Original).ToString() + " NoDialOver=" + e.Row("NoDialOver", DataRowVersion.Original).ToString() + " UseTTS=" + e.Row("UseTTS", DataRowVersion.Original).ToString() + " PhraseGuid='" + e.Row("PhraseGuid", DataRowVersion.Original).ToString() + "' State=" + e.Row.RowState.ToString() + " HasErrors=" + e.Row.HasErrors.ToString())
        End If

        ' Parameters are filled by hand from the row rather than through source-column mapping.
        ' Rows in any state other than these three get no parameter values set here.
        Select Case (e.Row.RowState)
            Case DataRowState.Deleted
                With Me.m_MusicListItemsDataAdapter.DeleteCommand
                    ' A delete needs only the key, and the Original version is the only one a
                    ' Deleted row still has.
                    .Parameters("@ItemGuid").Value = CType(e.Row("GUID", DataRowVersion.Original), Guid)
                End With

            ' An update sends the row's current values keyed by its GUID. CType to Guid throws
            ' InvalidCastException if MusicListGuid or PhraseGuid holds DBNull, so this path
            ' requires both to be set.
            Case DataRowState.Modified
                With Me.m_MusicListItemsDataAdapter.UpdateCommand
                    .Parameters("@ItemGuid").Value = CType(e.Row("GUID"), Guid)
                    .Parameters("@MusicListGuid").Value = CType(e.Row("MusicListGuid"), Guid)
                    .Parameters("@ListItem").Value = e.Row("ListItem")
                    .Parameters("@NoDialOver").Value = e.Row("NoDialOver")
                    .Parameters("@UseTTS").Value = e.Row("UseTTS")
                    .Parameters("@PhraseGuid").Value = CType(e.Row("PhraseGuid"), Guid)
                End With
            ' An insert uses the same parameter set and the same non-null Guid requirement as the
            ' update.
            Case DataRowState.Added
                With Me.m_MusicListItemsDataAdapter.InsertCommand
                    .Parameters("@ItemGuid").Value = CType(e.Row("GUID"), Guid)
                    .Parameters("@MusicListGuid").Value = CType(e.Row("MusicListGuid"), Guid)
                    .Parameters("@ListItem").Value = e.Row("ListItem")
                    .Parameters("@NoDialOver").Value = e.Row("NoDialOver")
                    .Parameters("@UseTTS").Value = e.Row("UseTTS")
                    .Parameters("@PhraseGuid").Value = CType(e.Row("PhraseGuid"), Guid)
                End With
        End Select
    End Sub

    ''' <summary>
    ''' While this event runs, the new value is held as the Proposed version and the old one is
    ''' still Current, so the trace can show both.
    ''' </summary>
    Private Sub m_MusicListItemsDataTable_ColumnChanged(sender As Object, e As DataColumnChangeEventArgs) Handles m_MusicListItemsDataTable.ColumnChanged
        If e.Row.HasVersion(DataRowVersion.Original) Then
            TeamQTrace.TraceDebug(System.Reflection.MethodBase.GetCurrentMethod().Name + " " + e.Column.ColumnName + " changed from " + e.Row(e.Column.Ordinal, DataRowVersion.Current).ToString() + " to " + e.Row(e.Column.Ordinal, DataRowVersion.Proposed).ToString())
        Else
            ' An Added row has no Original version, and the default version read here returns the
            ' value just assigned.
            TeamQTrace.TraceDebug(System.Reflection.MethodBase.GetCurrentMethod().Name + " " + e.Column.ColumnName + " set to " + e.Row(e.Column.Ordinal).ToString())
        End If
    End Sub

    ''' <summary>
    ''' Same tracing pattern as the music list RowChanged handler, applied to item rows.
    ''' </summary>
    Private Sub m_MusicListItemsDataTable_RowChanged(sender As Object, e As DataRowChangeEventArgs) Handles m_MusicListItemsDataTable.RowChanged
        Select Case e.Action
            Case DataRowAction.Delete
                TeamQTrace.TraceDebug(System.Reflection.MethodBase.GetCurrentMethod().Name + " ItemGuid='" + e.Row("GUID", DataRowVersion.Original).ToString() + "' Action=" + e.Action.ToString() + " State=" + e.Row.RowState.ToString())
            Case DataRowAction.Add
                TeamQTrace.TraceDebug(System.Reflection.MethodBase.GetCurrentMethod().Name + " ItemGuid='" + e.Row("GUID").ToString() + "' Action=" + e.Action.ToString() + " State=" + e.Row.RowState.ToString())
            Case DataRowAction.Change
                TeamQTrace.TraceDebug(System.Reflection.MethodBase.GetCurrentMethod().Name + " ItemGuid='" + e.Row("GUID").ToString() + "' Action=" + e.Action.ToString() + " State=" + e.Row.RowState.ToString())
            Case Else
                TeamQTrace.TraceDebug(System.Reflection.MethodBase.GetCurrentMethod().Name + " Action=" + e.Action.ToString() + " State=" + e.Row.RowState.ToString())
        End Select
    End Sub
#End Region

#Region "SpeechEntries events"
    ''' <summary>
    ''' Only traces the speech item binding source's position changes.
    ''' </summary>
    Private Sub m_SpeechItemsBindingSource_CurrentChanged(sender As Object, e As EventArgs)
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name)
    End Sub
    Private Sub m_SpeechItemsBindingSource_CurrentItemChanged(sender As Object, e As EventArgs)
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name)
    End Sub
    ''' <summary>
    ''' The button states are recomputed for speech item list changes, as they are for the other two
    ''' lists.
    ''' </summary>
    Private Sub m_SpeechItemsBindingSource_ListChanged(ByVal sender As System.Object, ByVal e As System.ComponentModel.ListChangedEventArgs)
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name & " ListChangedType=" & e.ListChangedType.ToString)
        prvSetButtonStates()
    End Sub
#End Region

#Region "SpeechEntry Items dataset events"
    ''' <summary>
    ''' As with the music list items, a deleted row is still in the Deleted state here, so its
    ''' logged values come from the Original version.
    ''' </summary>
    Private Sub m_SpeechItemsDataAdapter_RowUpdated(ByVal sender As Object, ByVal e As System.Data.SqlClient.SqlRowUpdatedEventArgs) Handles m_SpeechItemsDataAdapter.RowUpdated
        If (e.Row.RowState = DataRowState.Deleted) Then
            TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name + " ItemGuid='" + e.Row("GUID", DataRowVersion.Original).ToString() + "' PhraseGuid='" + e.Row("PhraseGuid", DataRowVersion.Original).ToString() + "' NoDialOver=" + e.Row("NoDialOver", DataRowVersion.Original).ToString() + " UseTTS=" + e.Row("UseTTS", DataRowVersion.Original).ToString() + " Tag=" + e.Row("Tag", DataRowVersion.Original).ToString() + " State=" + e.Row.RowState.ToString() + " HasErrors=" + e.Row.HasErrors.ToString())
        Else
            TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name + " ItemGuid='" + e.Row("GUID").ToString() + "' PhraseGuid='" + e.Row("PhraseGuid").ToString() + "' NoDialOver=" + e.Row("NoDialOver").ToString() + " UseTTS=" + e.Row("UseTTS").ToString() + " Tag=" + e.Row("Tag").ToString() + " State=" + e.Row.RowState.ToString() + " HasErrors=" + e.Row.HasErrors.ToString())
        End If
    End Sub

    ''' <summary>
    ''' Added rows are logged from current values because they have no Original version. Other
    ''' states are logged from Original values.
    ''' </summary>
    Private Sub m_SpeechItemsDataAdapter_RowUpdating(ByVal sender As Object, ByVal e As System.Data.SqlClient.SqlRowUpdatingEventArgs) Handles m_SpeechItemsDataAdapter.RowUpdating
        If (e.Row.RowState = DataRowState.Added) Then
            TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name + " ItemGuid='" + e.Row("GUID").ToString() + "' PhraseGuid='" + e.Row("PhraseGuid").ToString() + "' NoDialOver=" + e.Row("NoDialOver").ToString() + " UseTTS=" + e.Row("UseTTS").ToString() + " Tag=" + e.Row("Tag").ToString() + " State=" + e.Row.RowState.ToString() + " HasErrors=" + e.Row.HasErrors.ToString())
        Else
            TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name + " ItemGuid='" + e.Row("GUID", DataRowVersion.Original).ToString() + "' PhraseGuid='" + e.Row("PhraseGuid", DataRowVersion.Original).ToString() + "' NoDialOver=" + e.Row("NoDialOver", DataRowVersion.Original).ToString() + " UseTTS=" + e.Row("UseTTS", DataRowVersion.Original).ToString() + " Tag=" + e.Row("Tag", DataRowVersion.Original).ToString() + " State=" + e.Row.RowState.ToString() + " HasErrors=" + e.Row.HasErrors.ToString())
        End If

        Select Case (e.Row.RowState)
            Case DataRowState.Deleted
                With Me.m_SpeechItemsDataAdapter.DeleteCommand
                    ' Only the key is needed to delete, read from Original because the row is
                    ' already Deleted.
                    .Parameters("@ItemGuid").Value = CType(e.Row("GUID", DataRowVersion.Original), Guid)
                End With

            Case DataRowState.Modified
                With Me.m_SpeechItemsDataAdapter.UpdateCommand
                    .Parameters("@ItemGuid").Value = CType(e.Row("GUID"), Guid)
                    ' PhraseGuid may be null for a speech item. Casting DBNull to Guid would
                    ' throw, so DBNull.Value is passed through unchanged instead.
                    If IsDBNull(e.Row("PhraseGuid")) Then
                        .Parameters("@PhraseGuid").Value = DBNull.Value
                    Else
                        .Parameters("@PhraseGuid").Value = CType(e.Row("PhraseGuid"), Guid)
                    End If
                    .Parameters("@NoDialOver").Value = e.Row("NoDialOver")
                    .Parameters("@UseTTS").Value = e.Row("UseTTS")
                    ' Tag, NoDialOver and UseTTS are assigned without conversion, so a DBNull in
                    ' them reaches the command as a database null.
                    .Parameters("@Tag").Value = e.Row("Tag")
                End With
            ' An insert applies the same null handling for PhraseGuid as the update branch.
            Case DataRowState.Added
                With Me.m_SpeechItemsDataAdapter.InsertCommand
                    .Parameters("@ItemGuid").Value = CType(e.Row("GUID"), Guid)
                    If IsDBNull(e.Row("PhraseGuid")) Then
                        .Parameters("@PhraseGuid").Value = DBNull.Value
                    Else
                        .Parameters("@PhraseGuid").Value = CType(e.Row("PhraseGuid"), Guid)
                    End If
                    .Parameters("@NoDialOver").Value = e.Row("NoDialOver")
                    .Parameters("@UseTTS").Value = e.Row("UseTTS")
                    .Parameters("@Tag").Value = e.Row("Tag")
                End With
        End Select
    End Sub
    ''' <summary>
    ''' Same old-to-new value tracing as the music list item ColumnChanged handler.
    ''' </summary>
    Private Sub m_SpeechItemsDataTable_ColumnChanged(sender As Object, e As DataColumnChangeEventArgs) Handles m_SpeechItemsDataTable.ColumnChanged
        If e.Row.HasVersion(DataRowVersion.Original) Then
            TeamQTrace.TraceDebug(System.Reflection.MethodBase.GetCurrentMethod().Name + " " + e.Column.ColumnName + " changed from " + e.Row(e.Column.Ordinal, DataRowVersion.Current).ToString() + " to " + e.Row(e.Column.Ordinal, DataRowVersion.Proposed).ToString())
        Else
            TeamQTrace.TraceDebug(System.Reflection.MethodBase.GetCurrentMethod().Name + " " + e.Column.ColumnName + " set to " + e.Row(e.Column.Ordinal).ToString())
        End If
    End Sub

    Private Sub m_SpeechItemsDataTable_RowChanged(sender As Object, e As DataRowChangeEventArgs) Handles m_SpeechItemsDataTable.RowChanged
        Select Case e.Action
            Case DataRowAction.Delete
                TeamQTrace.TraceDebug(System.Reflection.MethodBase.GetCurrentMethod().Name + " ItemGuid='" + e.Row("GUID", DataRowVersion.Original).ToString() + "' Action=" + e.Action.ToString() + " State=" + e.Row.RowState.ToString())
            Case DataRowAction.Add
                TeamQTrace.TraceDebug(System.Reflection.MethodBase.GetCurrentMethod().Name + " ItemGuid='" + e.Row("GUID").ToString() + "' Action=" + e.Action.ToString() + " State=" + e.Row.RowState.ToString())
            Case DataRowAction.Change
                TeamQTrace.TraceDebug(System.Reflection.MethodBase.GetCurrentMethod().Name + " ItemGuid='" + e.Row("GUID").ToString() + "' Action=" + e.Action.ToString() + " State=" + e.Row.RowState.ToString())
            Case Else
                TeamQTrace.TraceDebug(System.Reflection.MethodBase.GetCurrentMethod().Name + " Action=" + e.Action.ToString() + " State=" + e.Row.RowState.ToString())
        End Select
    End Sub

    ''' <summary>
    ''' Deleting an Added row detaches it and leaves no Original version, so HasVersion prevents a
    ''' DeletedRowInaccessibleException in that case.
    ''' </summary>
    Private Sub m_SpeechItemsDataTable_RowDeleted(sender As Object, e As DataRowChangeEventArgs) Handles m_SpeechItemsDataTable.RowDeleted
        If e.Row.HasVersion(DataRowVersion.Original) Then
            TeamQTrace.TraceDebug(System.Reflection.MethodBase.GetCurrentMethod().Name + " Guid='" + e.Row("GUID", DataRowVersion.Original).ToString() + "'")
        Else
            TeamQTrace.TraceDebug(System.Reflection.MethodBase.GetCurrentMethod().Name)
        End If
    End Sub

    ''' <summary>
    ''' Unlike the music list RowDeleting handler, this only traces and deletes no related rows. The
    ''' row is not yet Deleted, so its current GUID can be read.
    ''' </summary>
    Private Sub m_SpeechItemsDataTable_RowDeleting(sender As Object, e As DataRowChangeEventArgs) Handles m_SpeechItemsDataTable.RowDeleting
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name + " Guid='" + e.Row("GUID").ToString())
    End Sub
#End Region

#Region "Input Items dataset events"
    Private Sub m_InputItemsBindingSource_CurrentChanged(sender As Object, e As EventArgs)
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name)
    End Sub
    Private Sub m_InputItemsBindingSource_CurrentItemChanged(sender As Object, e As EventArgs)
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name)
    End Sub
    ''' <summary>
    ''' Input item list changes also recompute the button states.
    ''' </summary>
    Private Sub m_InputItemsBindingSource_ListChanged(ByVal sender As System.Object, ByVal e As System.ComponentModel.ListChangedEventArgs)
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name & " ListChangedType=" & e.ListChangedType.ToString)
        prvSetButtonStates()
    End Sub
    ''' <summary>
    ''' Traces each input item after the adapter sends it. Deleted rows are read from Original,
    ''' because the changes have not been accepted yet at this point.
    ''' </summary>
    Private Sub m_InputItemsDataAdapter_RowUpdated(ByVal sender As Object, ByVal e As System.Data.SqlClient.SqlRowUpdatedEventArgs) Handles m_InputItemsDataAdapter.RowUpdated
        If (e.Row.RowState = DataRowState.Deleted) Then
            TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name + " ItemGuid='" + e.Row("GUID", DataRowVersion.Original).ToString() + "' ItemID=" + e.Row("ItemID", DataRowVersion.Original).ToString() + "' State=" + e.Row.RowState.ToString() + " HasErrors=" + e.Row.HasErrors.ToString())
        Else
            TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name + " ItemGuid='" + e.Row("GUID").ToString() + "' ItemID=" + e.Row("ItemID").ToString() + "' State=" + e.Row.RowState.ToString() + " HasErrors=" + e.Row.HasErrors.ToString())
        End If
    End Sub
#End Region

End Class
