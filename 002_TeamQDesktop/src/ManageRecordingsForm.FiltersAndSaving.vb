' Builds the filter drop-downs, the row filter and the save and discard flow for the call
' recordings grid. Combo boxes are filled from the recordings table or from a set of filtered
' rows, and each item carries an ID as its value. A chosen value is turned into a clause by
' prvModifyDataFilter or prvModifyDataFilterEnumField and written to
' m_CallRecBindingSource.Filter. Filter changes detach the grid's DataBindingComplete handler and
' call it once at the end, and reloads do the same with the binding source's CurrentChanged and
' ListChanged handlers. Saving pushes m_CallRecDataTable through m_CallRecDataAdapter and reloads
' only when the data set has no errors; prvSetButtonStates then sets the Accept, Reject and
' Refresh buttons and the status text from pending changes and errors.
Imports System.ComponentModel
Imports System.Data.SqlClient
Imports BELNETIA.TeamQClient
Imports WMPLib

Partial Public Class ManageRecordingsForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Refills the queue, team and agent filter boxes from the whole recordings table, and sums the
    ''' three return values into idx.
    ''' </summary>
    Private Sub prvRefreshCallRecComboBoxItems()
        Dim idx As Integer
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name())

        ' Call RefreshComboBox for each combo
        idx = prvRefreshComboBoxListItems(ComboBoxQueueID, m_CallRecDataTable, "QueueID", "QueueName")
        idx += prvRefreshComboBoxListItems(ComboBoxTeamID, m_CallRecDataTable, "TeamID", "TeamName")
        idx += prvRefreshComboBoxListItems(ComboBoxAgentID, m_CallRecDataTable, "AgentID", "AgentName")

    End Sub

    ''' <summary>
    ''' Lists the ID and name pairs found in the table, sorted by name then ID. They follow a
    ''' leading "(All)" entry and, when any row has no ID, an "(Empty)" entry. Item text is the ID
    ''' followed by the name, cut to 12 characters plus "..." when longer, so ID 5 named "Customer
    ''' Service Desk" shows as "5 (Customer Ser...)" with value "5". The box's earlier selection is
    ''' kept, and it is re-added at the end if the new list does not contain it.
    ''' </summary>
    Private Function prvRefreshComboBoxListItems(ByRef targetComboBox As ComboBox,
                                                 ByRef targetDataTable As DataTable,
                                                 idColumnName As String,
                                                 nameColumnName As String) As Integer
        TeamQTrace.TraceVerbose(String.Concat(System.Reflection.MethodBase.GetCurrentMethod().Name, " ", targetComboBox.Name))
        Dim selectedItem As Object = targetComboBox.SelectedItem
        ' AndAlso binds tighter than OrElse, so a row qualifies when its ID is not DBNull and its
        ' text is non-empty.
        Dim previouslySelectedRows = From dr As DataRow In targetDataTable.Rows
                                     Where dr(idColumnName) Is Nothing OrElse
                                     dr(idColumnName) IsNot DBNull.Value AndAlso
                                     dr(idColumnName).ToString.Length > 0
                                     Select itemID = dr(idColumnName), itemName = dr(nameColumnName)
                                     Distinct
                                     Order By itemName, itemID
        ' Rows with a DBNull or empty-text ID are only counted, not listed. They are reached
        ' through the "(Empty)" entry, which prvModifyDataFilter turns into an "Is Null" clause.
        Dim emptyRows = Aggregate dr As DataRow In targetDataTable.Rows
                            Where dr(idColumnName) Is Nothing OrElse dr(idColumnName) Is DBNull.Value OrElse dr(idColumnName) = ""
                            Into Count() ' Count >0 means there are empty entries in the data source
        Dim displayName As String

        ' Clearing the items also clears the selection, which is why the selection was saved
        ' first.
        targetComboBox.Items.Clear()
        targetComboBox.Items.Add(New ClientFormGlobals.ComboBoxListItem2(Of String, String)("(All)", "(All)"))
        If emptyRows > 0 Then
            targetComboBox.Items.Add(New ClientFormGlobals.ComboBoxListItem2(Of String, String)("(Empty)", "(Empty)"))
        End If

        For Each prvRow In previouslySelectedRows
            If prvRow.itemName.ToString.Length > 12 Then
                displayName = String.Concat(prvRow.itemName.ToString.Substring(0, 12), "...")
            Else
                displayName = prvRow.itemName.ToString()
            End If
            targetComboBox.Items.Add(New ClientFormGlobals.ComboBoxListItem2(Of String, String)(String.Concat(prvRow.itemID.ToString(), " (", displayName, ")"), prvRow.itemID.ToString()))
        Next
        ' Re-adding a previous selection that is no longer listed keeps the user's filter visible
        ' even when the refreshed data no longer has that ID.
        If selectedItem IsNot Nothing Then
            If Not targetComboBox.Items.Contains(selectedItem) Then
                targetComboBox.Items.Add(selectedItem)
            End If
            targetComboBox.SelectedItem = selectedItem
        End If

        ' Returns whatever ClientFormGlobals.AdjustComboBoxWidth gives back for the refilled box.
        Return ClientFormGlobals.AdjustComboBoxWidth(targetComboBox)
    End Function

    ''' <summary>
    ''' Builds the list the same way as the DataTable overload, but over an array of rows already
    ''' filtered, so the choices offered reflect only rows that pass the other filters.
    ''' </summary>
    Private Function prvRefreshComboBoxListItems(ByRef targetComboBox As ComboBox,
                                                 ByRef filteredDataRows() As DataRow,
                                                 idColumnName As String,
                                                 nameColumnName As String) As Integer
        TeamQTrace.TraceVerbose(String.Concat(System.Reflection.MethodBase.GetCurrentMethod().Name, " ", targetComboBox.Name))
        Dim selectedItem As Object = targetComboBox.SelectedItem
        ' A DBNull ID turns into empty text through ToString, so the length test alone keeps
        ' DBNull rows out of the list here.
        Dim previouslySelectedRows = From dr In filteredDataRows
                                     Where dr(idColumnName) IsNot Nothing AndAlso dr(idColumnName).ToString.Length > 0
                                     Select itemID = dr(idColumnName), itemName = dr(nameColumnName)
                                     Distinct
                                     Order By itemName, itemID
        Dim emptyRows = Aggregate dr In filteredDataRows
                            Where dr(idColumnName) Is Nothing OrElse dr(idColumnName) Is DBNull.Value OrElse dr(idColumnName) = "" Or dr(idColumnName).ToString.Length = 0
                            Into Count() ' Count >0 means there are empty entries in the data source
        Dim displayName As String

        targetComboBox.Items.Clear()
        targetComboBox.Items.Add(New ClientFormGlobals.ComboBoxListItem2(Of String, String)("(All)", "(All)"))
        If emptyRows > 0 Then
            targetComboBox.Items.Add(New ClientFormGlobals.ComboBoxListItem2(Of String, String)("(Empty)", "(Empty)"))
        End If

        For Each prvRow In previouslySelectedRows
            If prvRow.itemName.ToString.Length > 12 Then
                displayName = String.Concat(prvRow.itemName.ToString.Substring(0, 12), "...")
            Else
                displayName = prvRow.itemName.ToString()
            End If
            targetComboBox.Items.Add(New ClientFormGlobals.ComboBoxListItem2(Of String, String)(String.Concat(prvRow.itemID, " (", displayName, ")"), prvRow.itemID.ToString()))
        Next
        If selectedItem IsNot Nothing Then
            If Not targetComboBox.Items.Contains(selectedItem) Then
                targetComboBox.Items.Add(selectedItem)
            End If
            targetComboBox.SelectedItem = selectedItem
        End If

        Return ClientFormGlobals.AdjustComboBoxWidth(targetComboBox)
    End Function

    ''' <summary>
    ''' Fits each non-Fill column to the content of all its cells, header included. Fill columns are
    ''' skipped because their width comes from sharing the grid's remaining space.
    ''' </summary>
    Private Sub prvAdjustGridColumnWidths(ByRef TargetDataGridView As DataGridView)
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name() & " " & TargetDataGridView.Name)
        Dim LoopColumn As DataGridViewColumn
        ' Adjust column widths but not for 'fill' columns
        For Each LoopColumn In TargetDataGridView.Columns
            If LoopColumn.AutoSizeMode <> DataGridViewAutoSizeColumnMode.Fill Then
                LoopColumn.DataGridView.AutoResizeColumn(LoopColumn.Index, DataGridViewAutoSizeColumnMode.AllCells)
            End If
        Next

    End Sub

    ''' <summary>
    ''' Sets every filter box back to its first item, which for the ID boxes is "(All)", and
    ''' rebuilds the binding filter from scratch.
    ''' </summary>
    Private Sub prvResetCallRecFilters()
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name())
        Try
            ' The DataBindingComplete handler is detached while the boxes and filter change, so it
            ' does not run once per change. The Finally block reattaches it and calls it once by
            ' hand, even when a step throws.
            DataGridViewCallRecordings.SuspendLayout()
            RemoveHandler DataGridViewCallRecordings.DataBindingComplete, AddressOf Me.DataGridViewCallRecordings_DataBindingComplete
            With ComboBoxQueueID
                If .Items.Count > 0 Then .SelectedIndex = 0
            End With
            With ComboBoxTeamID
                If .Items.Count > 0 Then .SelectedIndex = 0
            End With
            With ComboBoxAgentID
                If .Items.Count > 0 Then .SelectedIndex = 0
            End With
            With ComboBoxCallType
                If .Items.Count > 0 Then .SelectedIndex = 0
            End With
            m_CallRecBindingSource.Filter = ""
            If Not OptionShowUnsavedToolStripMenuItem.Checked Then
                ' Unless unsaved recordings are shown, a reset keeps the list limited to [SaveRecording]=1.
                m_CallRecBindingSource.Filter = prvModifyDataFilter(m_CallRecBindingSource.Filter, "[SaveRecording]", 1)
            End If
            ' Moves to the first row of the newly filtered list.
            m_CallRecBindingSource.MoveFirst()
        Finally
            AddHandler DataGridViewCallRecordings.DataBindingComplete, AddressOf Me.DataGridViewCallRecordings_DataBindingComplete
            DataGridViewCallRecordings_DataBindingComplete(DataGridViewCallRecordings, Nothing)
            DataGridViewCallRecordings.ResumeLayout(True)
        End Try
    End Sub

    ''' <summary>
    ''' Turns a date-range choice index into StartDate and EndDate, both passed ByRef, and returns
    ''' False only when the custom-dates dialog is cancelled. Index 0 spans MinDate to MaxDate,
    ''' indexes 1 to 13 are ranges ending today or at the end of a past period, and index 14 opens
    ''' the dialog. Any other index matches no case, leaves both dates as they were and returns
    ''' True.
    ''' </summary>
    Private Function prvSetStartEndDates(ByVal SelectedIndex As Integer, ByRef StartDate As DateTime, ByRef EndDate As DateTime, ByVal MinDate As DateTime, ByVal MaxDate As DateTime) As Boolean
        Dim WeekDayZeroAdjust As Integer
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name())
        prvSetStartEndDates = True
        Select Case SelectedIndex
            Case 0
                EndDate = MaxDate
                StartDate = MinDate
            Case 1
                EndDate = Today()
                StartDate = EndDate
            Case 2
                EndDate = Today()
                ' Sunday is mapped to 7 so the week runs from Monday (1) to Sunday (7). On a
                ' Thursday the value is 4 and StartDate falls 3 days back; on a Sunday it falls 6
                ' days back; both land on a Monday.
                WeekDayZeroAdjust = CInt(If(Today.DayOfWeek = DayOfWeek.Sunday, 7, Today.DayOfWeek))
                StartDate = DateAdd(DateInterval.Day, -(WeekDayZeroAdjust - 1), EndDate) ' get last Monday
            Case 3
                EndDate = Today()
                StartDate = DateSerial(EndDate.Year, EndDate.Month, 1)   ' Get First day in the month
            Case 4
                EndDate = Today()
                StartDate = DateSerial(EndDate.Year, 1, 1)   ' Get First day of this year
            Case 5
                EndDate = DateAdd(DateInterval.Day, -1, Today())   ' Get Yesterday
                StartDate = EndDate
            Case 6
                ' On a Wednesday this ends on the Sunday three days back and starts on the Monday
                ' before it. On a Sunday it ends on the Sunday a week back.
                EndDate = DateAdd(DateInterval.Day, -If(Today.DayOfWeek = DayOfWeek.Sunday, 7, CInt(Today.DayOfWeek)), Today())   ' Subtract DayOfWeek, so we get Last Sunday
                StartDate = DateAdd(DateInterval.Day, -6, EndDate)
            Case 7
                ' Subtracting the day of the month always lands on the previous month's last day.
                ' On the 15th, going back 15 days reaches that day, and StartDate becomes the 1st
                ' of the same month.
                EndDate = DateAdd(DateInterval.Day, -Today.Day, Today())   ' Subtract Day of month, so we get last day of previous month
                StartDate = DateSerial(EndDate.Year, EndDate.Month, 1)
            Case 8
                EndDate = DateSerial(Today.Year - 1, 12, 31)   ' Get Dec 31 of previous year
                StartDate = DateSerial(EndDate.Year, 1, 1)   ' Get Jan 1 of previous year
            Case 9
                EndDate = Today()
                StartDate = DateAdd(DateInterval.Day, -30, EndDate)
            Case 10
                EndDate = Today()
                StartDate = DateAdd(DateInterval.Day, -60, EndDate)
            Case 11
                EndDate = Today()
                ' DateAdd by months keeps the day of the month, clamped to the last day when the
                ' target month is shorter.
                StartDate = DateAdd(DateInterval.Month, -3, EndDate)
            Case 12
                EndDate = Today()
                StartDate = DateAdd(DateInterval.Month, -6, EndDate)
            Case 13
                EndDate = Today()
                StartDate = DateAdd(DateInterval.Month, -12, EndDate)
            Case 14
                ' The dialog starts from the dates passed in, and both pickers are capped at the
                ' current time; on cancel the incoming dates are left unchanged.
                Using CustomDatesForm As New CustomDatesForm
                    With CustomDatesForm
                        .DateTimePickerStartDate.Value = StartDate
                        .DateTimePickerStartDate.MaxDate = Now()
                        .DateTimePickerEndDate.Value = EndDate
                        .DateTimePickerEndDate.MaxDate = Now()
                        If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                            ' Unlike the other cases, these values come straight from the pickers
                            ' and may carry a time of day.
                            StartDate = .DateTimePickerStartDate.Value
                            EndDate = .DateTimePickerEndDate.Value
                        Else
                            prvSetStartEndDates = False
                        End If
                    End With
                End Using
        End Select
    End Function

    ''' <summary>
    ''' Applies one filter box's value to the binding source filter, using the same handler detach
    ''' and single DataBindingComplete call as prvResetCallRecFilters. Enum fields pass the selected
    ''' index and go through prvModifyDataFilterEnumField.
    ''' </summary>
    Private Sub prvAddCallRecFilterValue(ByVal FieldName As String, ByVal FieldValue As Object, Optional IsEnumField As Boolean = False)
        Try
            DataGridViewCallRecordings.SuspendLayout()
            RemoveHandler DataGridViewCallRecordings.DataBindingComplete, AddressOf Me.DataGridViewCallRecordings_DataBindingComplete
            If IsEnumField Then
                m_CallRecBindingSource.Filter = prvModifyDataFilterEnumField(m_CallRecBindingSource.Filter, FieldName, CStr(FieldValue))
            Else
                m_CallRecBindingSource.Filter = prvModifyDataFilter(m_CallRecBindingSource.Filter, FieldName, FieldValue)
            End If
            m_CallRecBindingSource.MoveFirst()
        Finally
            AddHandler DataGridViewCallRecordings.DataBindingComplete, AddressOf Me.DataGridViewCallRecordings_DataBindingComplete
            DataGridViewCallRecordings_DataBindingComplete(DataGridViewCallRecordings, Nothing)
            DataGridViewCallRecordings.ResumeLayout(True)
        End Try
    End Sub

    ''' <summary>
    ''' Adds, replaces or removes the clause for FieldName in CurrentFilter and returns the new
    ''' filter text. "(All)" or Nothing removes the clause, and "(Empty)" gives "FieldName Is Null".
    ''' A String value is wrapped in single quotes, and any other value is appended as its text,
    ''' unquoted. For example, "[QueueID]='5' And [SaveRecording]=1" with "[QueueID]" and "7"
    ''' becomes "[QueueID]='7' And [SaveRecording]=1".
    ''' </summary>
    Private Function prvModifyDataFilter(ByVal CurrentFilter As String, ByVal FieldName As String, ByVal FieldValue As Object) As String
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name() & " Old='" & CurrentFilter & "'")
        prvModifyDataFilter = ""
        If Not String.IsNullOrEmpty(CurrentFilter) Then
            ' The filter is a list of clauses joined by " And " (not counting one inside a quoted
            ' value), and a field's clause is found by
            ' its leading text. FieldName must therefore be spelled as it was when added, and it
            ' must not be the start of another filtered field's name.
            Dim aFilterList = ClientFormGlobals.SplitFilterClauses(CurrentFilter)
            Dim FieldIdx = aFilterList.FindIndex(Function(s) s.StartsWith(FieldName))
            ' Equals here is Object.Equals, so a String value is compared by its characters
            ' against "(All)".
            If Not Equals(FieldValue, "(All)") AndAlso FieldValue IsNot Nothing Then
                ' FieldValue is a real value
                If FieldIdx = -1 Then
                    ' field is not yet present in filters
                    If Equals(FieldValue, "(Empty)") Then
                        aFilterList.Add(FieldName & " Is Null")
                    ElseIf TypeOf FieldValue Is String Then
                        aFilterList.Add(FieldName & "='" & FieldValue & "'")
                    Else
                        aFilterList.Add(FieldName & "=" & FieldValue)
                    End If
                Else
                    ' field IS already present in filters - update it
                    If Equals(FieldValue, "(Empty)") Then
                        aFilterList(FieldIdx) = FieldName & " Is Null"
                    ElseIf TypeOf FieldValue Is String Then
                        aFilterList(FieldIdx) = FieldName & "='" & FieldValue & "'"
                    Else
                        aFilterList(FieldIdx) = FieldName & "=" & FieldValue
                    End If
                End If
            ElseIf FieldIdx = 0 Then
                aFilterList.RemoveAt(FieldIdx)
            ElseIf FieldIdx > 0 Then
                aFilterList.RemoveAt(FieldIdx)
            End If
            ' Joining with " And " rebuilds the text from the remaining clauses; removing the only
            ' clause gives an empty filter.
            prvModifyDataFilter = String.Join(" And ", aFilterList.ToArray)
        ElseIf Not Equals(FieldValue, "(All)") AndAlso FieldValue IsNot Nothing Then
            If Equals(FieldValue, "(Empty)") Then
                prvModifyDataFilter = FieldName & " Is Null"
            ElseIf TypeOf FieldValue Is String Then
                prvModifyDataFilter = FieldName & "='" & FieldValue & "'"
            Else
                prvModifyDataFilter = FieldName & "=" & FieldValue
            End If
        End If
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name() & " New='" & prvModifyDataFilter & "'")
    End Function

    ''' <summary>
    ''' Uses the same add, replace or remove logic as prvModifyDataFilter, keyed on a selected index
    ''' in text form. "0", the first list item, removes the clause; any other index is lowered by
    ''' one, so index "3" gives FieldName &amp; "=2".
    ''' </summary>
    Private Function prvModifyDataFilterEnumField(ByVal CurrentFilter As String, ByVal FieldName As String, ByVal FieldValue As String) As String
        ' For enum fields, subtract 1 from every value since we created the lists with "-" as item#0
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name() & " Old='" & CurrentFilter & "'")
        prvModifyDataFilterEnumField = ""
        If Not String.IsNullOrEmpty(CurrentFilter) Then
            Dim aFilterList = ClientFormGlobals.SplitFilterClauses(CurrentFilter)
            Dim FieldIdx = aFilterList.FindIndex(Function(s) s.StartsWith(FieldName))
            If Not String.Equals(FieldValue, "0") Then
                ' FieldValue is a real value
                If FieldIdx = -1 Then
                    ' field is not yet present in filters
                    aFilterList.Add(FieldName & "=" & Convert.ToInt32(FieldValue - 1).ToString)
                Else
                    ' field IS already present in filters - update it
                    aFilterList(FieldIdx) = FieldName & "=" & Convert.ToInt32(FieldValue - 1).ToString
                End If
            ElseIf FieldIdx = 0 Then
                aFilterList.RemoveAt(FieldIdx)
            ElseIf FieldIdx > 0 Then
                aFilterList.RemoveAt(FieldIdx)
            End If
            prvModifyDataFilterEnumField = String.Join(" And ", aFilterList.ToArray)
        ElseIf Not String.Equals(FieldValue, "0") Then
            prvModifyDataFilterEnumField = FieldName & "=" & Convert.ToInt32(FieldValue - 1).ToString
        End If
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name() & " New='" & prvModifyDataFilterEnumField & "'")
    End Function

    ''' <summary>
    ''' Saves, then reloads from the database only when the data set has no errors, so failed rows
    ''' keep their error marks for the user; then resets the buttons. The status text is written
    ''' only when prvSetButtonStates left it empty, meaning nothing is pending. After a failed save,
    ''' "Data error encountered" stays instead.
    ''' </summary>
    Private Sub prvAcceptDataChanges()
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name())
        prvSaveRecordingsData()
        If Not m_CallRecFormDataSet.HasErrors Then
            prvRefreshGrid()
        End If
        prvSetButtonStates()
        If ToolStripStatusLabel.Text.Length = 0 Then
            ToolStripStatusLabel.Text = "Database changes saved"
        End If
    End Sub

    ''' <summary>
    ''' Reloads the recordings table from the database and tries to return to the row that was
    ''' current, matched by its CallGuid.
    ''' </summary>
    Private Sub prvRefreshGrid()
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name())
        Try
            ' The CurrentChanged and ListChanged handlers are detached so Clear and Fill do not
            ' fire them row by row. After the reload each is called once by hand, ListChanged with
            ' a Reset change, and both are reattached in Finally.
            RemoveHandler m_CallRecBindingSource.CurrentChanged, AddressOf Me.m_CallRecBindingSource_CurrentChanged
            RemoveHandler m_CallRecBindingSource.ListChanged, AddressOf Me.m_CallRecBindingSource_ListChanged
            ' Save current position to return to
            Dim CurrentRowGuid As String = ""
            With m_CallRecBindingSource
                If .Current IsNot Nothing Then
                    CurrentRowGuid = CType(.Current, DataRowView).Row.Item("CallGuid").ToString
                End If
            End With
            ' Clearing first makes Fill load a fresh copy; without it, Fill would add to or merge
            ' with the rows already held.
            m_CallRecDataTable.Clear()
            m_CallRecDataAdapter.Fill(m_CallRecDataTable)
            With DataGridViewCallRecordings
                ' Return to previous position, try to go to row with the saved CallGuid
                If Not String.IsNullOrEmpty(CurrentRowGuid) Then
                    ' If no grid row carries the saved CallGuid, for instance because the current
                    ' filter hides it, the position is left where the reload put it.
                    For Each dr As DataGridViewRow In .Rows
                        If dr.Cells("CallGuid").Value IsNot Nothing AndAlso dr.Cells("CallGuid").Value.ToString = CurrentRowGuid Then
                            Dim iRow = dr.Index
                            ' The current cell is set in the first visible column because the grid
                            ' does not accept a cell in a hidden column as current.
                            .CurrentCell = .Rows(iRow).Cells(.Columns.Cast(Of DataGridViewColumn)().First(Function(c) c.Visible).Index)
                            Exit For
                        End If
                    Next
                End If
            End With
            m_CallRecBindingSource_ListChanged(m_CallRecBindingSource, New ListChangedEventArgs(ListChangedType.Reset, 0))
            m_CallRecBindingSource_CurrentChanged(m_CallRecBindingSource, Nothing)
        Finally
            AddHandler m_CallRecBindingSource.CurrentChanged, AddressOf Me.m_CallRecBindingSource_CurrentChanged
            AddHandler m_CallRecBindingSource.ListChanged, AddressOf Me.m_CallRecBindingSource_ListChanged
            prvSetButtonStates()
        End Try
    End Sub

    ''' <summary>
    ''' Discards all edits. CancelEdit drops an uncommitted cell edit, and EndEdit commits the
    ''' binding source's row edit into the table so RejectChanges can revert it with the rest. The
    ''' reload then reads the database again, and the status text follows the same rule as in
    ''' prvAcceptDataChanges.
    ''' </summary>
    Private Sub prvRejectDataChanges()
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name())
        DataGridViewCallRecordings.CancelEdit()
        m_CallRecBindingSource.EndEdit()
        m_CallRecDataTable.RejectChanges()
        prvRefreshGrid()
        prvSetButtonStates()
        If ToolStripStatusLabel.Text.Length = 0 Then
            ToolStripStatusLabel.Text = "Database changes discarded"
        End If
    End Sub

    ''' <summary>
    ''' Ending the grid and binding source edits first moves any value still being typed into
    ''' m_CallRecDataTable, which Update would otherwise not send.
    ''' </summary>
    Private Sub prvSaveRecordingsData()
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name())
        DataGridViewCallRecordings.EndEdit()
        m_CallRecBindingSource.EndEdit()
        ' With ContinueUpdateOnError set, a row that fails to update gets its RowError set, and
        ' the adapter goes on with the remaining rows instead of throwing.
        m_CallRecDataAdapter.ContinueUpdateOnError = True
        m_CallRecDataAdapter.Update(m_CallRecDataTable)
        DataGridViewCallRecordings.Refresh()
        If m_CallRecDataTable.HasErrors Then
            ' Save failed
            Dim ErrorRowsString = ""
            ' Each failed row's RowError is appended with a trailing space, and the combined text
            ' is added under the message title.
            For Each dr As DataRow In m_CallRecDataTable.Rows
                If dr.HasErrors Then ErrorRowsString &= dr.RowError & " "
            Next
            Dim ErrorTitle As String = "Errors were encountered while attempting to save the Recordings data. The operation has been aborted."
            If Not String.IsNullOrEmpty(ErrorRowsString) Then ErrorTitle &= ControlChars.NewLine & ControlChars.NewLine & ErrorRowsString
            ClientFormGlobals.MessageDialog(ErrorTitle, Me.Text, MessageBoxForm.MessageButtonConstants.OkOnly, MessageBoxForm.MessageIconConstants.Warning, FormStartPosition.CenterParent, False)
        End If
    End Sub

    ''' <summary>
    ''' The Accept, Reject and Refresh buttons and the status text follow three states. With nothing
    ''' pending, only Refresh is on and the text is cleared. With changes pending and no errors, all
    ''' three are on. With changes that have errors, only Reject is on, so the user can discard
    ''' them.
    ''' </summary>
    Private Sub prvSetButtonStates()
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name())
        ' The data buttons panel is shown and enabled only while unsaved recordings are shown.
        TableLayoutPanelDataButtons.Enabled = OptionShowUnsavedToolStripMenuItem.Checked
        TableLayoutPanelDataButtons.Visible = OptionShowUnsavedToolStripMenuItem.Checked
        ' IsCurrentRowDirty also counts an edit that has not yet reached the data set.
        If m_CallRecFormDataSet IsNot Nothing AndAlso (m_CallRecFormDataSet.HasChanges OrElse DataGridViewCallRecordings.IsCurrentRowDirty) Then
            ButtonReject.Enabled = True
            If m_CallRecFormDataSet.HasErrors Then
                ButtonAccept.Enabled = False
                ButtonRefresh.Enabled = False
                ToolStripStatusLabel.Text = "Data error encountered"
            Else
                ButtonAccept.Enabled = True
                ButtonRefresh.Enabled = True
                ToolStripStatusLabel.Text = "Database changes pending"
            End If
        Else
            ButtonReject.Enabled = False
            ButtonAccept.Enabled = False
            ButtonRefresh.Enabled = True
            ToolStripStatusLabel.Text = ""
        End If
    End Sub

    Private Sub MediaPlayer_CurrentItemChange(sender As Object, e As AxWMPLib._WMPOCXEvents_CurrentItemChangeEvent) Handles MediaPlayer.CurrentItemChange
        TeamQTrace.TraceVerbose($"{System.Reflection.MethodBase.GetCurrentMethod.Name}() {If((MediaPlayer.currentMedia Is Nothing), "Nothing", MediaPlayer.currentMedia.name)}")
        ' The position display is updated here only when the player is not in the playing state.
        If MediaPlayer.playState <> WMPLib.WMPPlayState.wmppsPlaying Then
            _setMediaPositionDisplay()
        End If
    End Sub
End Class
