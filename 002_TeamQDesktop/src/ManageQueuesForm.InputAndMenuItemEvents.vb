' Handlers for ADO.NET events on the form's input, menu, menu-selection and selection-item tables
' and their adapters. Most of them write trace lines, and they read the Original row version
' wherever the Current one may be missing. Deleting an input row also deletes its prompt speech
' rows and menu rows. Each menu-row delete then removes its linked selection row, so one delete
' spreads across several tables. Before the menu-selection adapter writes a row, its RowUpdating
' handler fills the command parameters by hand. The phrase GUID and display-tag XML come from
' prvGetPhraseGuid and prvBuildDisplayTag.
Option Explicit On
Option Infer Off
Imports System.Reflection
Imports System.ComponentModel
Imports BELNETIA.TeamQClient
Imports System.Security.Cryptography
Imports System.Net.Http
Imports System.Net.Http.Headers
Imports AxWMPLib
Imports System.Xml.Serialization

Partial Public Class ManageQueuesForm
  Inherits Form
#Region "Constants"
#End Region
#Region "Private Members"
#End Region
#Region "Event Handlers"
  ''' <summary>
  ''' Traces each input row as the adapter is about to write it. An added row has no Original
  ''' version, so its GUID and ItemID are read from the current values. Rows in any other state are
  ''' read from the Original version, because a deleted row no longer has current values.
  ''' </summary>
  Private Sub m_InputItemsDataAdapter_RowUpdating(sender As Object, e As SqlClient.SqlRowUpdatingEventArgs) Handles m_InputItemsDataAdapter.RowUpdating
    If e.Row.RowState = DataRowState.Added Then
      TeamQTrace.TraceVerbose($"{MethodInfo.GetCurrentMethod.Name} ItemGuid='{e.Row("GUID").ToString}' ItemID={e.Row("ItemID").ToString}' State={e.Row.RowState.ToString} HasErrors={e.Row.HasErrors.ToString}")
    Else
      TeamQTrace.TraceVerbose($"{MethodInfo.GetCurrentMethod.Name} ItemGuid='{e.Row("GUID", DataRowVersion.Original).ToString}' ItemID={e.Row("ItemID", DataRowVersion.Original).ToString}' State={e.Row.RowState.ToString} HasErrors={e.Row.HasErrors.ToString}")
    End If
  End Sub
  Private Sub m_InputItemsDataTable_ColumnChanged(sender As Object, e As System.Data.DataColumnChangeEventArgs) Handles m_InputItemsDataTable.ColumnChanged
    ' Only rows that carry an Original version are logged as a change from Current to Proposed. A
    ' new row has no Original version and is logged with its single value.
    If e.Row.HasVersion(DataRowVersion.Original) Then
      TeamQTrace.TraceDebug($"{MethodInfo.GetCurrentMethod.Name} {e.Column.ColumnName} changed from {e.Row(e.Column.Ordinal, DataRowVersion.Current).ToString} to {e.Row(e.Column.Ordinal, DataRowVersion.Proposed).ToString}")
    Else
      TeamQTrace.TraceDebug($"{MethodInfo.GetCurrentMethod.Name} {e.Column.ColumnName} set to {e.Row(e.Column.Ordinal).ToString}")
    End If
  End Sub
  Private Sub m_InputItemsDataTable_RowChanged(sender As Object, e As System.Data.DataRowChangeEventArgs) Handles m_InputItemsDataTable.RowChanged
    ' For a Delete action the row is already in the Deleted state, so its GUID can only be read
    ' from the Original version. Add and Change read the current GUID. Any other action (commit,
    ' rollback and so on) is logged without a GUID.
    Select Case e.Action
      Case DataRowAction.Delete
        TeamQTrace.TraceDebug($"{MethodInfo.GetCurrentMethod.Name} ItemGuid='{e.Row("GUID", DataRowVersion.Original).ToString}' Action={e.Action.ToString} State={e.Row.RowState.ToString}")
      Case DataRowAction.Add
        TeamQTrace.TraceDebug($"{MethodInfo.GetCurrentMethod.Name} ItemGuid='{e.Row("GUID").ToString}' Action={e.Action.ToString} State={e.Row.RowState.ToString}")
      Case DataRowAction.Change
        TeamQTrace.TraceDebug($"{MethodInfo.GetCurrentMethod.Name} ItemGuid='{e.Row("GUID").ToString}' Action={e.Action.ToString} State={e.Row.RowState.ToString}")
      Case Else
        TeamQTrace.TraceDebug($"{MethodInfo.GetCurrentMethod.Name} Action={e.Action.ToString} State={e.Row.RowState.ToString}")
    End Select
  End Sub
  ''' <summary>
  ''' After the delete, a row that was loaded or accepted still has its Original version, so its
  ''' GUID can be logged. Otherwise only the handler name is traced.
  ''' </summary>
  Private Sub m_InputItemsDataTable_RowDeleted(sender As Object, e As System.Data.DataRowChangeEventArgs) Handles m_InputItemsDataTable.RowDeleted
    If e.Row.HasVersion(DataRowVersion.Original) Then
      TeamQTrace.TraceDebug($"{MethodInfo.GetCurrentMethod.Name} Guid='{e.Row("GUID", DataRowVersion.Original).ToString}'")
    Else
      TeamQTrace.TraceDebug($"{MethodInfo.GetCurrentMethod.Name}")
    End If
  End Sub
  ''' <summary>
  ''' Runs before an input row is deleted, so its current values are still readable and can be used
  ''' to find and delete the rows that belong to it. Each child deleted is recorded in
  ''' deletedChildren so the catch block can restore it if a later step fails.
  ''' </summary>
  Private Sub m_InputItemsDataTable_RowDeleting(sender As Object, e As System.Data.DataRowChangeEventArgs) Handles m_InputItemsDataTable.RowDeleting
    TeamQTrace.TraceVerbose($"{MethodInfo.GetCurrentMethod.Name} Guid='{e.Row("GUID").ToString}")
    Dim deletedChildren As New List(Of DataRow)
    Try
      Dim l_DataRows() As DataRow = Nothing
      ' Looks up the speech row whose GUID equals the input's Prompt value, limited to rows with a
      ' null Tag. Only the first match is deleted.
      l_DataRows = m_SpeechItemsDataTable.Select($"GUID = '{e.Row("Prompt").ToString}' AND Tag IS NULL")
      If l_DataRows.Count > 0 Then
        l_DataRows(0).Delete()
        deletedChildren.Add(l_DataRows(0))
      End If
      ' Deletes the confirm prompt the same way, keyed by the input's ConfirmPrompt value.
      l_DataRows = m_SpeechItemsDataTable.Select($"GUID = '{e.Row("ConfirmPrompt").ToString}' AND Tag IS NULL")
      If l_DataRows.Count > 0 Then
        l_DataRows(0).Delete()
        deletedChildren.Add(l_DataRows(0))
      End If
      ' Every menu row that points back to this input is deleted. Each of these deletes raises
      ' m_MenuItemsDataTable_RowDeleting, which can in turn delete a selection row, so the cascade
      ' goes one level deeper.
      l_DataRows = m_MenuItemsDataTable.Select($"InputGuid = '{e.Row("GUID").ToString}'")
      For Each l_DataRow As DataRow In l_DataRows
        l_DataRow.Delete()
        deletedChildren.Add(l_DataRow)
      Next
    Catch ex As Exception
      ' If any cascaded delete throws, the child rows already deleted are restored, the input row
      ' is marked with an error and its pending changes are rolled back. The error is passed on
      ' so the input row is not deleted.
      prvRestoreDeletedRows(deletedChildren)
      e.Row.RowError = " Unable to delete child data row"
      e.Row.RejectChanges()
      Throw
    End Try
  End Sub
  ''' <summary>
  ''' This handler has no Handles clause, so it runs only if it is attached to a binding source at
  ''' run time. Any change to the list refreshes the button states.
  ''' </summary>
  Private Sub m_MenuItemsBindingSource_ListChanged(sender As Object, e As ListChangedEventArgs)
    TeamQTrace.TraceVerbose($"{MethodInfo.GetCurrentMethod.Name} ListChangedType={e.ListChangedType.ToString}")
    prvSetButtonStates()
  End Sub
  Private Sub m_MenuItemsDataTable_RowChanged(sender As Object, e As System.Data.DataRowChangeEventArgs) Handles m_MenuItemsDataTable.RowChanged
    Select Case e.Action
      Case DataRowAction.Delete
        TeamQTrace.TraceDebug($"{MethodInfo.GetCurrentMethod.Name} ItemGuid='{e.Row("GUID", DataRowVersion.Original).ToString}' Action={e.Action.ToString} State={e.Row.RowState.ToString}")
      Case DataRowAction.Add
        TeamQTrace.TraceDebug($"{MethodInfo.GetCurrentMethod.Name} ItemGuid='{e.Row("GUID").ToString}' Action={e.Action.ToString} State={e.Row.RowState.ToString}")
      Case DataRowAction.Change
        TeamQTrace.TraceDebug($"{MethodInfo.GetCurrentMethod.Name} ItemGuid='{e.Row("GUID").ToString}' Action={e.Action.ToString} State={e.Row.RowState.ToString}")
      Case Else
        TeamQTrace.TraceDebug($"{MethodInfo.GetCurrentMethod.Name} Action={e.Action.ToString} State={e.Row.RowState.ToString}")
    End Select
  End Sub
  ''' <summary>
  ''' Runs before a menu row is deleted, while its current values can still be read.
  ''' </summary>
  Private Sub m_MenuItemsDataTable_RowDeleting(sender As Object, e As System.Data.DataRowChangeEventArgs) Handles m_MenuItemsDataTable.RowDeleting
    TeamQTrace.TraceVerbose($"{MethodInfo.GetCurrentMethod.Name} Guid='{e.Row("GUID").ToString}")
    'Delete the menu item
    If (e.Row("ActionType") = TeamQActionTypes.menu) OrElse _
       (e.Row("ActionType") = TeamQActionTypes.unknown) Then
      ' Only menu and unknown action types lead to this lookup. The selection row is found by
      ' primary key using ActionGuid. If no row matches, nothing else is deleted.
      Dim l_Action As DataRow = m_SelectionItemsDataTable.Rows.Find(e.Row("ActionGuid"))
      If l_Action IsNot Nothing Then
        l_Action.Delete()
      End If
    End If
  End Sub
  ''' <summary>
  ''' Has no Handles clause, like the other ListChanged handlers here. Any list change refreshes the
  ''' button states.
  ''' </summary>
  Private Sub m_MenuSelectionItemsBindingSource_ListChanged(sender As Object, e As ListChangedEventArgs)
    TeamQTrace.TraceVerbose($"{MethodInfo.GetCurrentMethod.Name} ListChangedType={e.ListChangedType.ToString}")
    prvSetButtonStates()
  End Sub
  ''' <summary>
  ''' Uses the same logging rule as the input table: a change from Current to Proposed when an
  ''' Original version exists, otherwise only the value.
  ''' </summary>
  Private Sub m_MenuSelectionItemsDataTable_ColumnChanged(sender As Object, e As System.Data.DataColumnChangeEventArgs) Handles m_MenuSelectionItemsDataTable.ColumnChanged
    If e.Row.HasVersion(DataRowVersion.Original) Then
      TeamQTrace.TraceDebug($"{MethodInfo.GetCurrentMethod.Name} {e.Column.ColumnName} changed from {e.Row(e.Column.Ordinal, DataRowVersion.Current).ToString} to {e.Row(e.Column.Ordinal, DataRowVersion.Proposed).ToString}")
    Else
      TeamQTrace.TraceDebug($"{MethodInfo.GetCurrentMethod.Name} {e.Column.ColumnName} set to {e.Row(e.Column.Ordinal).ToString}")
    End If
  End Sub
  ''' <summary>
  ''' Traces the row, then fills the adapter command that matches the row state before the adapter
  ''' runs it. Added rows trace their current values. Other rows trace Original values, since a
  ''' deleted row has no current ones.
  ''' </summary>
  Private Sub m_MenuSelectionItemsDataAdapter_RowUpdating(sender As Object, e As SqlClient.SqlRowUpdatingEventArgs) Handles m_MenuSelectionItemsDataAdapter.RowUpdating
    If e.Row.RowState = DataRowState.Added Then
      TeamQTrace.TraceVerbose($"{MethodInfo.GetCurrentMethod.Name} ItemGuid='{e.Row("GUID").ToString}' InputGuid='{e.Row("InputGuid").ToString}' KeyItem={e.Row("KeyItem").ToString} KeyName='{e.Row("KeyName").ToString}' ActionType={e.Row("ActionType").ToString} ActionGuid='{e.Row("ActionGuid").ToString}' ActionParameter='{e.Row("ActionParameter").ToString}' Phrase='{e.Row("Phrase").ToString}' DisplayValue='{e.Row("DisplayValue").ToString}' LinkFileName='{e.Row("LinkFileName").ToString}' Priority={e.Row("Priority").ToString} State={e.Row.RowState.ToString} HasErrors={e.Row.HasErrors.ToString}")
    Else
      TeamQTrace.TraceVerbose($"{MethodInfo.GetCurrentMethod.Name} ItemGuid='{e.Row("GUID", DataRowVersion.Original).ToString}' ActionType={e.Row("ActionType", DataRowVersion.Original).ToString} ActionGuid='{e.Row("ActionGuid", DataRowVersion.Original).ToString}' ActionParameter='{e.Row("ActionParameter", DataRowVersion.Original).ToString}' Phrase='{e.Row("Phrase", DataRowVersion.Original).ToString}' DisplayValue='{e.Row("DisplayValue", DataRowVersion.Original).ToString}' LinkFileName='{e.Row("LinkFileName", DataRowVersion.Original).ToString}' Priority={e.Row("Priority", DataRowVersion.Original).ToString} State={e.Row.RowState.ToString} HasErrors={e.Row.HasErrors.ToString}")
    End If
    ' Each state fills only the command the adapter will use for it. Detached and Unchanged rows
    ' are not written, so they fall through with nothing set.
    Select Case e.Row.RowState
      Case DataRowState.Deleted
        With m_MenuSelectionItemsDataAdapter.DeleteCommand
          ' A deleted row has only its Original version, so the key is read from there.
          .Parameters("@ItemGuid").Value = CType(e.Row("GUID", DataRowVersion.Original), Guid)
        End With
      Case DataRowState.Modified
        ' Null columns are mapped to database defaults here: ActionType and Priority become 0,
        ' ActionGuid becomes DBNull and ActionParameter becomes an empty string. The phrase and
        ' the display tag are computed first so the parameters below can use them.
        Dim l_DisplayTag As TeamQGridValue = prvBuildDisplayTag(e.Row)
        Dim l_Phrase As Guid = prvGetPhraseGuid(e.Row)
        With m_MenuSelectionItemsDataAdapter.UpdateCommand
          .Parameters("@ItemGuid").Value = CType(e.Row("GUID"), Guid)
          If IsDBNull(e.Row("ActionType")) Then
            .Parameters("@ActionType").Value = 0
          Else
            .Parameters("@ActionType").Value = e.Row("ActionType")
          End If
          If IsDBNull(e.Row("ActionGuid")) Then
            .Parameters("@ActionGuid").Value = DBNull.Value
          Else
            .Parameters("@ActionGuid").Value = CType(e.Row("ActionGuid"), Guid)
          End If
          If IsDBNull(e.Row("ActionParameter")) Then
            .Parameters("@ActionParameter").Value = String.Empty
          Else
            .Parameters("@ActionParameter").Value = e.Row("ActionParameter")
          End If
          ' Comparing a Guid with Nothing tests for its default value. prvGetPhraseGuid returns
          ' that default when no phrase is found, and it is then written as DBNull.
          If l_Phrase = Nothing Then
            .Parameters("@Phrase").Value = DBNull.Value
          Else
            .Parameters("@Phrase").Value = l_Phrase
          End If
          If l_DisplayTag Is Nothing Then
            .Parameters("@DisplayTag").Value = String.Empty
          Else
            ' The display value and link are stored together as one XML string.
            .Parameters("@DisplayTag").Value = l_DisplayTag.ToXml(False)
          End If
          If IsDBNull(e.Row("Priority")) Then
            .Parameters("@Priority").Value = 0
          Else
            .Parameters("@Priority").Value = e.Row("Priority")
          End If
        End With
      ' The insert also supplies InputGuid, KeyItem and KeyName, which the update does not set.
      ' These three are copied as they are, with no null mapping. The remaining parameters follow
      ' the same null rules as the update.
      Case DataRowState.Added
        Dim l_DisplayTag As TeamQGridValue = prvBuildDisplayTag(e.Row)
        Dim l_Phrase As Guid = prvGetPhraseGuid(e.Row)
        With m_MenuSelectionItemsDataAdapter.InsertCommand
          .Parameters("@ItemGuid").Value = CType(e.Row("GUID"), Guid)
          .Parameters("@InputGuid").Value = CType(e.Row("InputGuid"), Guid)
          .Parameters("@KeyItem").Value = e.Row("KeyItem")
          .Parameters("@KeyName").Value = e.Row("KeyName")
          If IsDBNull(e.Row("ActionType")) Then
            .Parameters("@ActionType").Value = 0
          Else
            .Parameters("@ActionType").Value = e.Row("ActionType")
          End If
          If IsDBNull(e.Row("ActionGuid")) Then
            .Parameters("@ActionGuid").Value = DBNull.Value
          Else
            .Parameters("@ActionGuid").Value = CType(e.Row("ActionGuid"), Guid)
          End If
          If IsDBNull(e.Row("ActionParameter")) Then
            .Parameters("@ActionParameter").Value = String.Empty
          Else
            .Parameters("@ActionParameter").Value = e.Row("ActionParameter")
          End If
          If l_Phrase = Nothing Then
            .Parameters("@Phrase").Value = DBNull.Value
          Else
            .Parameters("@Phrase").Value = l_Phrase
          End If
          If l_DisplayTag Is Nothing Then
            .Parameters("@DisplayTag").Value = String.Empty
          Else
            .Parameters("@DisplayTag").Value = l_DisplayTag.ToXml(False)
          End If
          If IsDBNull(e.Row("Priority")) Then
            .Parameters("@Priority").Value = 0
          Else
            .Parameters("@Priority").Value = e.Row("Priority")
          End If
        End With
    End Select
  End Sub
  ''' <summary>
  ''' Finds the phrase GUID for a row. If PhraseName is unchanged since the row was loaded and the
  ''' Original Phrase is not null, that stored GUID is reused. Otherwise the phrase catalog is
  ''' searched by name and the first match is used. If neither finds one, the default Guid is
  ''' returned. For example, a row whose PhraseName changed from Greeting to Farewell fails the
  ''' first test, so the catalog row named Farewell supplies the GUID. An added row has no Original
  ''' version and goes straight to the catalog search.
  ''' </summary>
  Private Function prvGetPhraseGuid(ByVal dataRow As DataRow) As Guid
    Dim l_Phrase As New Guid
    If dataRow.HasVersion(DataRowVersion.Original) AndAlso
    dataRow("PhraseName", DataRowVersion.Original).Equals(dataRow("PhraseName", DataRowVersion.Current)) AndAlso
    Not IsDBNull(dataRow("Phrase", DataRowVersion.Original)) Then
      l_Phrase = CType(dataRow("Phrase", DataRowVersion.Original), Guid)
    End If
    'if we still don't have a phrase, try the lookup table
    If l_Phrase = New Guid AndAlso
       Not IsDBNull(dataRow("PhraseName")) AndAlso
       Not String.IsNullOrEmpty(CType(dataRow("PhraseName"), String)) Then
      ' Single quotes are doubled so the name fits inside the quoted filter literal. For example,
      ' O'Neil becomes PhraseName = 'O''Neil'.
      Dim l_DataRows() As DataRow = m_PhraseCatalogDataTable.Select("PhraseName = '" & CType(dataRow("PhraseName"), String).Replace("'", "''") & "'")
      If l_DataRows.Count > 0 Then
        l_Phrase = CType(l_DataRows(0)("GUID"), Guid)
      End If
    End If
    If l_Phrase = New Guid AndAlso
       Not IsDBNull(dataRow("PhraseName")) AndAlso
       Not String.IsNullOrEmpty(CType(dataRow("PhraseName"), String)) Then
      Dim l_DataRows() As DataRow = m_PhraseCatalogDataTable.Select("PhraseName = '" & CType(dataRow("PhraseName"), String).Replace("'", "''") & "'")
      If l_DataRows.Count > 0 Then
        l_Phrase = CType(l_DataRows(0)("GUID"), Guid)
      End If
    End If
    Return l_Phrase
  End Function
  ''' <summary>
  ''' Always returns a new TeamQGridValue. DisplayValue is set only when that column is not null.
  ''' One link object is shared by LinkFileName, LinkName and LinkArguments, and it is created by
  ''' whichever of them is non-null first. For example, a row with only LinkName set gets a single
  ''' link that has just a Name, styled as below.
  ''' </summary>
  Private Function prvBuildDisplayTag(ByVal dataRow As DataRow) As TeamQGridValue
    Dim l_DisplayTag As New TeamQGridValue
    If Not IsDBNull(dataRow("DisplayValue")) Then
      l_DisplayTag.DisplayValue = CType(dataRow("DisplayValue"), String)
    End If
    Dim l_Link As TeamQGridValueLink = Nothing
    If Not IsDBNull(dataRow("LinkFileName")) Then
      l_Link = New TeamQGridValueLink
      l_Link.FileName = CType(dataRow("LinkFileName"), String)
    End If
    If Not IsDBNull(dataRow("LinkName")) Then
      If l_Link Is Nothing Then l_Link = New TeamQGridValueLink
      l_Link.Name = CType(dataRow("LinkName"), String)
    End If
    If Not IsDBNull(dataRow("LinkArguments")) Then
      If l_Link Is Nothing Then l_Link = New TeamQGridValueLink
      l_Link.Arguments = CType(dataRow("LinkArguments"), String)
    End If
    ' A link is added only if at least one link column had a value. It is then always shown
    ' underlined and in blue.
    If l_Link IsNot Nothing Then
      l_Link.Underline = True
      l_Link.ColorName = Color.Blue.Name
      l_DisplayTag.Links.Add(l_Link)
    End If
    Return l_DisplayTag
  End Function
  ''' <summary>
  ''' Follows the same action-based GUID rule as the other RowChanged handlers: Original version for
  ''' Delete, current values for Add and Change.
  ''' </summary>
  Private Sub m_MenuSelectionItemsDataTable_RowChanged(sender As Object, e As System.Data.DataRowChangeEventArgs) Handles m_MenuSelectionItemsDataTable.RowChanged
    Select Case e.Action
      Case DataRowAction.Delete
        TeamQTrace.TraceDebug($"{MethodInfo.GetCurrentMethod.Name} ItemGuid='{e.Row("GUID", DataRowVersion.Original).ToString}' Action={e.Action.ToString} State={e.Row.RowState.ToString}")
      Case DataRowAction.Add
        TeamQTrace.TraceDebug($"{MethodInfo.GetCurrentMethod.Name} ItemGuid='{e.Row("GUID").ToString}' Action={e.Action.ToString} State={e.Row.RowState.ToString}")
      Case DataRowAction.Change
        TeamQTrace.TraceDebug($"{MethodInfo.GetCurrentMethod.Name} ItemGuid='{e.Row("GUID").ToString}' Action={e.Action.ToString} State={e.Row.RowState.ToString}")
      Case Else
        TeamQTrace.TraceDebug($"{MethodInfo.GetCurrentMethod.Name} Action={e.Action.ToString} State={e.Row.RowState.ToString}")
    End Select
  End Sub
  ''' <summary>
  ''' Unlike the menu-row handler, this deletes the selection row found by ActionGuid whatever the
  ''' ActionType is. A missing match is simply skipped.
  ''' </summary>
  Private Sub m_MenuSelectionItemsDataTable_RowDeleting(sender As Object, e As System.Data.DataRowChangeEventArgs) Handles m_MenuSelectionItemsDataTable.RowDeleting
    TeamQTrace.TraceVerbose($"{MethodInfo.GetCurrentMethod.Name} Guid='{e.Row("GUID").ToString}")
    Dim l_Action As DataRow = m_SelectionItemsDataTable.Rows.Find(e.Row("ActionGuid"))
    If l_Action IsNot Nothing Then
      l_Action.Delete()
    End If
  End Sub
  ''' <summary>
  ''' Has no Handles clause, so it runs only if attached at run time. Any list change refreshes the
  ''' button states.
  ''' </summary>
  Private Sub m_SelectionItemsBindingSource_ListChanged(sender As Object, e As ListChangedEventArgs)
    TeamQTrace.TraceVerbose($"{MethodInfo.GetCurrentMethod.Name} ListChangedType={e.ListChangedType.ToString}")
    prvSetButtonStates()
  End Sub
  ''' <summary>
  ''' Logs selection-row changes with the same rule: the Original GUID for deletes, the current GUID
  ''' for adds and changes, and no GUID for other actions.
  ''' </summary>
  Private Sub m_SelectionItemsDataTable_RowChanged(sender As Object, e As System.Data.DataRowChangeEventArgs) Handles m_SelectionItemsDataTable.RowChanged
    Select Case e.Action
      Case DataRowAction.Delete
        TeamQTrace.TraceDebug($"{MethodInfo.GetCurrentMethod.Name} ItemGuid='{e.Row("GUID", DataRowVersion.Original).ToString}' Action={e.Action.ToString} State={e.Row.RowState.ToString}")
      Case DataRowAction.Add
        TeamQTrace.TraceDebug($"{MethodInfo.GetCurrentMethod.Name} ItemGuid='{e.Row("GUID").ToString}' Action={e.Action.ToString} State={e.Row.RowState.ToString}")
      Case DataRowAction.Change
        TeamQTrace.TraceDebug($"{MethodInfo.GetCurrentMethod.Name} ItemGuid='{e.Row("GUID").ToString}' Action={e.Action.ToString} State={e.Row.RowState.ToString}")
      Case Else
        TeamQTrace.TraceDebug($"{MethodInfo.GetCurrentMethod.Name} Action={e.Action.ToString} State={e.Row.RowState.ToString}")
    End Select
  End Sub
#End Region
End Class
