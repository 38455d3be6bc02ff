Imports System.Data.SqlClient

Imports TeamQClient


Partial Public Class ManageLogsForm
    Inherits Form


#Region "Methods - Call Log data refresh"


    ''' <summary>
    ''' Shows the purge dialog and, only when it returns OK, reloads the queue log and clears its
    ''' filters so the grid no longer shows purged rows. Cancel leaves the grid and filters
    ''' untouched.
    ''' </summary>
    Private Sub prvPurgeQueueLogData()

        ' Write to trace log
        TeamQTrace.TraceVerbose(Reflection.MethodBase.GetCurrentMethod().Name)

        ' prvRefreshQueueLogData handles its own errors, but prvResetQueueLogFilters has no Catch.
        ' Its exceptions, and any from the dialog, are reported here.
        Try

            'Display the purge Call Log dialog for deleting selected rows
            Using msgForm As New PurgeQueueLogForm

                'If user selected OK, refresh the Call Log data and reset filters
                If msgForm.ShowDialog(Me) = DialogResult.OK Then

                    ' Refresh runs before the filter reset so that MoveFirst in the reset lands on
                    ' the first row of the reloaded data.
                    prvRefreshQueueLogData()
                    prvResetQueueLogFilters()

                End If

            End Using


        Catch ex As Exception

            ' Write to trace log
            TeamQTrace.TraceError(ex.Message, -1)

            ' Log to application error log
            TeamQTrace.LogEvent(ex.Message, EventLogEntryType.Error)

            ' Show error to operator
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try

    End Sub


    ''' <summary>
    ''' Reloads the call log table from m_CallLogDataCommand. The filter combo lists are not rebuilt
    ''' here; prvRefreshCallLogComboBoxItems does that separately.
    ''' </summary>
    Private Sub prvRefreshCallLogData()

        ' Write to trace log
        TeamQTrace.TraceVerbose(Reflection.MethodBase.GetCurrentMethod().Name)

        Try

            ' Display hourglass
            Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
            ' The wait cursor only lasts while this method blocks the UI thread, so it covers the
            ' synchronous Fill below.
            Windows.Forms.Cursor.Show()

            ' Don't display changes until all layout and filter changes are complete and columns are adjusted
            DataGridViewCallLog.SuspendLayout()

            ' Suppress data formatting events while data table is being updated
            RemoveHandler DataGridViewCallLog.DataBindingComplete, AddressOf DataGridViewCallLog_DataBindingComplete
            ' Each RemoveHandler here is paired with an AddHandler in Finally. Removing or adding
            ' one without the other leaves a handler detached or attached twice.
            RemoveHandler DataGridViewCallLog.RowEnter, AddressOf DataGridViewCallLog_RowEnter

            ' Suppress events while binding source filter is being changed
            RemoveHandler m_CallLogBindingSource.ListChanged, AddressOf m_CallLogBindingSource_ListChanged

            ' Delete all data from prior refresh
            m_CallLogDataTable.Clear()

            ' Fill Call Log data table with updated data
            Using m_SqlDataAdapter As New SqlDataAdapter(m_CallLogDataCommand)

                ' The table was cleared before this call. If Fill throws, the grid stays empty or
                ' partly filled until the next refresh.
                m_SqlDataAdapter.Fill(m_CallLogDataTable)

            End Using

            ' Adjust grid column widths to new data
            prvAdjustGridColumnWidths(DataGridViewCallLog)

            ' Return to normal cursor
            Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
            ' The default cursor is restored on both the success and the error path. Finally does
            ' not restore it.
            Windows.Forms.Cursor.Show()


        Catch ex As Exception

            ' Return to normal cursor
            Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
            Windows.Forms.Cursor.Show()

            ' Write to trace log
            TeamQTrace.TraceError(ex.Message, -1)

            ' Log to application error log
            TeamQTrace.LogEvent(ex.Message, EventLogEntryType.Error)

            ' Show error to operator
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)

        Finally

            ' Restore events 
            AddHandler DataGridViewCallLog.DataBindingComplete, AddressOf DataGridViewCallLog_DataBindingComplete
            ' Handlers are reattached in Finally, so a failed Fill still leaves the grid
            ' responding to events.
            AddHandler DataGridViewCallLog.RowEnter, AddressOf DataGridViewCallLog_RowEnter
            ' After reattaching, ListChanged and DataBindingComplete are invoked once directly,
            ' because the changes made while they were detached never reached them.
            ' DataBindingComplete receives Nothing as e, so that handler must not read e.
            AddHandler m_CallLogBindingSource.ListChanged, AddressOf m_CallLogBindingSource_ListChanged

            ' Cause event handler to correct button states
            Me.m_CallLogBindingSource_ListChanged(m_CallLogBindingSource, New System.ComponentModel.ListChangedEventArgs(System.ComponentModel.ListChangedType.Reset, 0))

            ' Force changes to cell format after each refresh
            Me.DataGridViewCallLog_DataBindingComplete(DataGridViewCallLog, Nothing)

            ' Reset prior selected Call Log grid row index
            m_PriorCallLogSelectedRowIndex = -1

            ' Move back to current selected grid row
            If DataGridViewCallLog.CurrentCell IsNot Nothing Then
                With DataGridViewCallLog.CurrentCell
                    ' RowEnter was detached while rows were replaced. This replays it for the
                    ' current cell, after the prior index was set to -1, which matches no row.
                    Me.DataGridViewCallLog_RowEnter(Me.DataGridViewCallLog, New DataGridViewCellEventArgs(.ColumnIndex, .RowIndex))
                End With
            End If

            ' Display changes after data table filter is complete
            DataGridViewCallLog.ResumeLayout(True)

        End Try

    End Sub

    ''' <summary>
    ''' Rebuilds the queue, team and agent filter lists from every row in the call log table, not
    ''' only the rows passing the current filter.
    ''' </summary>
    Private Sub prvRefreshCallLogComboBoxItems()

        ' Write to trace log
        TeamQTrace.TraceVerbose(Reflection.MethodBase.GetCurrentMethod().Name)

        Dim comboBoxTotalWidth As Integer

        ' Set Queue ID combobox entries
        comboBoxTotalWidth = prvRefreshComboBoxListItems(ComboBoxQueueID, m_CallLogDataTable, "QueueID", "QueueName")

        ' Set Team ID combobox entries
        comboBoxTotalWidth += prvRefreshComboBoxListItems(ComboBoxTeamID, m_CallLogDataTable, "TeamID", "TeamName")

        ' Set Agent ID combobox entries
        comboBoxTotalWidth += prvRefreshComboBoxListItems(ComboBoxAgentID, m_CallLogDataTable, "AgentID", "AgentName")


    End Sub

    ''' <summary>
    ''' Same steps as prvRefreshCallLogData, except no RowEnter handler is suspended or replayed and
    ''' there is no prior row index to reset.
    ''' </summary>
    Private Sub prvRefreshAgentLogData()

        ' Write to trace log
        TeamQTrace.TraceVerbose(Reflection.MethodBase.GetCurrentMethod().Name)

        Try

            ' Display hourglass
            Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
            Windows.Forms.Cursor.Show()

            ' Don't display changes until all layout and filter changes are complete and columns are adjusted
            DataGridViewAgentLog.SuspendLayout()

            ' Suppress data formatting events while data table is being updated
            RemoveHandler DataGridViewAgentLog.DataBindingComplete, AddressOf DataGridViewAgentLog_DataBindingComplete

            ' Suppress events while binding source filter is being changed
            RemoveHandler m_AgentLogBindingSource.ListChanged, AddressOf m_AgentLogBindingSource_ListChanged

            ' Delete all data from prior refresh
            m_AgentLogDataTable.Clear()

            ' Fill Agent Log data table with updated data
            Using m_SqlDataAdapter As New SqlDataAdapter(m_AgentLogDataCommand)

                ' The agent log table was cleared before this call. A failed Fill leaves it empty
                ' or partial.
                m_SqlDataAdapter.Fill(m_AgentLogDataTable)

            End Using

            ' Adjust grid column widths to new data
            prvAdjustGridColumnWidths(DataGridViewAgentLog)

            ' Return to normal cursor
            Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
            Windows.Forms.Cursor.Show()


        Catch ex As Exception

            ' Return to normal cursor
            Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
            Windows.Forms.Cursor.Show()

            ' Write to trace log
            TeamQTrace.TraceError(ex.Message, -1)

            ' Log to application error log
            TeamQTrace.LogEvent(ex.Message, EventLogEntryType.Error)

            ' Show error to operator
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)

        Finally

            ' Restore events 
            AddHandler DataGridViewAgentLog.DataBindingComplete, AddressOf DataGridViewAgentLog_DataBindingComplete
            ' Handlers are restored in Finally even when Fill fails. DataBindingComplete is then
            ' called directly with Nothing as e.
            AddHandler m_AgentLogBindingSource.ListChanged, AddressOf m_AgentLogBindingSource_ListChanged

            ' Cause event handler to correct button states
            Me.m_AgentLogBindingSource_ListChanged(m_AgentLogBindingSource, New System.ComponentModel.ListChangedEventArgs(System.ComponentModel.ListChangedType.Reset, 0))

            ' Force changes to cell format after each refresh
            Me.DataGridViewAgentLog_DataBindingComplete(DataGridViewAgentLog, Nothing)

            ' Display changes after data table filter is complete
            DataGridViewAgentLog.ResumeLayout(True)

        End Try

    End Sub

    ''' <summary>
    ''' Rebuilds the agent log filter lists from every row in the agent log table.
    ''' </summary>
    Private Sub prvRefreshAgentLogComboBoxItems()

        ' Write to trace log
        TeamQTrace.TraceVerbose(Reflection.MethodBase.GetCurrentMethod().Name)

        Dim comboBoxTotalWidth As Integer

        ' Set Queue ID combobox entries
        comboBoxTotalWidth = prvRefreshComboBoxListItems(ComboBoxAgentLogQueueID, m_AgentLogDataTable, "QueueID", "QueueName")

        ' Set Team ID combobox entries
        comboBoxTotalWidth += prvRefreshComboBoxListItems(ComboBoxAgentLogTeamID, m_AgentLogDataTable, "TeamID", "TeamName")

        ' Set Agent ID combobox entries
        comboBoxTotalWidth += prvRefreshComboBoxListItems(ComboBoxAgentLogAgentID, m_AgentLogDataTable, "AgentID", "AgentName")


    End Sub

    ''' <summary>
    ''' Same steps as prvRefreshCallLogData, but for the queue log. prvPurgeQueueLogData calls it
    ''' after a purge.
    ''' </summary>
    Private Sub prvRefreshQueueLogData()

        ' Write to trace log
        TeamQTrace.TraceVerbose(Reflection.MethodBase.GetCurrentMethod().Name)

        Try

            ' Display hourglass
            Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
            Windows.Forms.Cursor.Show()

            ' Don't display changes until all layout and filter changes are complete and columns are adjusted
            DataGridViewQueueLog.SuspendLayout()

            ' Suppress data formatting events while data table is being updated
            RemoveHandler DataGridViewQueueLog.DataBindingComplete, AddressOf DataGridViewQueueLog_DataBindingComplete
            RemoveHandler DataGridViewQueueLog.RowEnter, AddressOf DataGridViewQueueLog_RowEnter

            ' Suppress events while binding source filter is being changed
            RemoveHandler m_QueueLogBindingSource.ListChanged, AddressOf m_QueueLogBindingSource_ListChanged

            ' Delete all data from prior refresh
            m_QueueLogDataTable.Clear()

            ' Fill Queue Log data table with updated data
            Using m_SqlDataAdapter As New SqlDataAdapter(m_QueueLogDataCommand)

                ' The queue log table was cleared before this call. A failed Fill leaves it empty
                ' or partial.
                m_SqlDataAdapter.Fill(m_QueueLogDataTable)

            End Using

            ' Adjust grid column widths to new data
            prvAdjustGridColumnWidths(DataGridViewQueueLog)

            ' Return to normal cursor
            Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
            Windows.Forms.Cursor.Show()


        Catch ex As Exception

            ' Return to normal cursor
            Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
            Windows.Forms.Cursor.Show()

            ' Write to trace log
            TeamQTrace.TraceError(ex.Message, -1)

            ' Log to application error log
            TeamQTrace.LogEvent(ex.Message, EventLogEntryType.Error)

            ' Show error to operator
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)

        Finally

            ' Restore events 
            AddHandler DataGridViewQueueLog.DataBindingComplete, AddressOf DataGridViewQueueLog_DataBindingComplete
            AddHandler DataGridViewQueueLog.RowEnter, AddressOf DataGridViewQueueLog_RowEnter
            ' Restored in Finally, so a failed Fill still leaves the queue grid handlers attached.
            AddHandler m_QueueLogBindingSource.ListChanged, AddressOf m_QueueLogBindingSource_ListChanged

            ' Cause event handler to correct button states
            Me.m_QueueLogBindingSource_ListChanged(m_QueueLogBindingSource, New System.ComponentModel.ListChangedEventArgs(System.ComponentModel.ListChangedType.Reset, 0))

            ' Force changes to cell format after each refresh
            Me.DataGridViewQueueLog_DataBindingComplete(DataGridViewQueueLog, Nothing)

            ' Reset prior selected Queue Log grid row index
            m_PriorQueueLogSelectedRowIndex = -1

            ' Move back to current selected grid row
            If DataGridViewQueueLog.CurrentCell IsNot Nothing Then
                With DataGridViewQueueLog.CurrentCell
                    ' Replays RowEnter for the current cell, after the prior index was reset to
                    ' -1.
                    Me.DataGridViewQueueLog_RowEnter(Me.DataGridViewQueueLog, New DataGridViewCellEventArgs(.ColumnIndex, .RowIndex))
                End With
            End If

            ' Display changes after data table filter is complete
            DataGridViewQueueLog.ResumeLayout(True)

        End Try

    End Sub

    ''' <summary>
    ''' Rebuilds the queue log filter lists from every row in the queue log table.
    ''' </summary>
    Private Sub prvRefreshQueueLogComboBoxItems()

        ' Write to trace log
        TeamQTrace.TraceVerbose(Reflection.MethodBase.GetCurrentMethod().Name)

        Dim comboBoxTotalWidth As Integer

        ' Set Queue ID combobox entries
        comboBoxTotalWidth = prvRefreshComboBoxListItems(ComboBoxQueueLogQueueID, m_QueueLogDataTable, "QueueID", "QueueName")

        ' Set Team ID combobox entries
        comboBoxTotalWidth += prvRefreshComboBoxListItems(ComboBoxQueueLogTeamID, m_QueueLogDataTable, "TeamID", "TeamName")

        ' Set Agent ID combobox entries
        comboBoxTotalWidth += prvRefreshComboBoxListItems(ComboBoxQueueLogAgentID, m_QueueLogDataTable, "AgentID", "AgentName")


    End Sub

    ''' <summary>
    ''' Fills a filter combo box with "(All)" at index 0, then "(Empty)" when any row has a null or
    ''' zero-length ID, then one entry per distinct ID and name pair. Entries are sorted by name,
    ''' then ID. Returns the width set by AdjustComboBoxWidth.
    ''' </summary>
    Private Function prvRefreshComboBoxListItems(ByRef targetComboBox As ComboBox, _
                                                 ByRef targetDataTable As DataTable, _
                                                 idColumnName As String, nameColumnName As String) As Integer


        ' Define return variable
        Dim comboBoxAdjustedWidth As Integer

        ' Write to trace log
        TeamQTrace.TraceVerbose(Reflection.MethodBase.GetCurrentMethod().Name & " " & targetComboBox.Name)

        ' Captured before Items.Clear, which discards the current selection.
        Dim selectedComboBoxItem As Object = targetComboBox.SelectedItem

        ' Get sorted ID list for filter controls 
        Dim listOfItems = (From row In targetDataTable.Rows.Cast(Of DataRow)() _
                           Where Not (row.IsNull(idColumnName) OrElse row.IsNull(nameColumnName)) _
                           Select New With {Key .itemID = row(idColumnName), Key .itemName = row(nameColumnName)}).Distinct() _
                           .OrderBy(Function(orderBy) orderBy.itemName) _
                           .ThenBy(Function(orderBy) orderBy.itemID)

        ' Determine if any row has null or blank ID 
        Dim itemsWithEmptyID = (From row In targetDataTable.Rows.Cast(Of DataRow)() _
                                Where (row.IsNull(idColumnName) OrElse row(idColumnName).ToString.Length = 0)).Count()

        Dim textItemName As String


        ' Set combobox items for filter
        targetComboBox.Items.Clear()
        ' "(All)" is always index 0, and the reset methods rely on SelectedIndex = 0 meaning no
        ' filter.
        targetComboBox.Items.Add(New ClientFormGlobals.ComboBoxListItem2(Of String, String)("(All)", "(All)"))
        ' "(Empty)" is offered only when at least one row has a null or zero-length ID.
        If itemsWithEmptyID > 0 Then
            targetComboBox.Items.Add(New ClientFormGlobals.ComboBoxListItem2(Of String, String)("(Empty)", "(Empty)"))

        End If
        ' The anonymous type uses Key properties, so Distinct compares ID and name by value. An ID
        ' that appears with two different names gives two entries. Rows whose ID or name is null
        ' are left out.
        For Each item In listOfItems

            ' Names longer than 12 characters are cut to 12 and followed by "...". For example,
            ' "Customer Service" becomes "Customer Ser...".
            If item.itemName.ToString.Length > 12 Then
                textItemName = item.itemName.ToString.Substring(0, 12) & "..."
            Else
                textItemName = item.itemName
            End If

            ' The shown text is "ID (name)" and the stored value is the ID alone.
            targetComboBox.Items.Add(New ClientFormGlobals.ComboBoxListItem2(Of String, String)(item.itemID & " (" & textItemName & ")", item.itemID))

        Next

        If selectedComboBoxItem IsNot Nothing Then
            ' A previously selected entry not found in the new list is appended at the end. This
            ' keeps the current filter selected even when no row still matches it.
            If targetComboBox.Items.Contains(selectedComboBoxItem) = False Then
                targetComboBox.Items.Add(selectedComboBoxItem)
            End If
            targetComboBox.SelectedItem = selectedComboBoxItem
        End If

        ' Set combobox width
        comboBoxAdjustedWidth = ClientFormGlobals.AdjustComboBoxWidth(targetComboBox)

        Return comboBoxAdjustedWidth

    End Function

    ''' <summary>
    ''' Same as the DataTable overload, but it reads only the given array of rows, so the lists can
    ''' reflect a subset of the table.
    ''' </summary>
    Private Function prvRefreshComboBoxListItems(ByRef targetComboBox As ComboBox, _
                                                 ByRef filteredDataRows As DataRow(), _
                                                 idColumnName As String, nameColumnName As String) As Integer


        ' Define return variable
        Dim comboBoxAdjustedWidth As Integer

        ' Write to trace log
        TeamQTrace.TraceVerbose(Reflection.MethodBase.GetCurrentMethod().Name & " " & targetComboBox.Name)

        Dim selectedComboBoxItem As Object = targetComboBox.SelectedItem

        ' Get sorted ID list for filter controls 
        Dim listOfItems = (From row As DataRow In filteredDataRows _
                           Where Not (row.IsNull(idColumnName) OrElse row.IsNull(nameColumnName)) _
                           Select New With {Key .itemID = row(idColumnName), Key .itemName = row(nameColumnName)}).Distinct() _
                           .OrderBy(Function(orderBy) orderBy.itemName) _
                           .ThenBy(Function(orderBy) orderBy.itemID)

        ' Determine if any row has null or blank ID 
        Dim itemsWithEmptyID = (From row As DataRow In filteredDataRows _
                                Where (row.IsNull(idColumnName) OrElse row(idColumnName).ToString.Length = 0)).Count()

        Dim textItemName As String

        ' Set combobox items for filter
        targetComboBox.Items.Clear()
        ' "(All)" stays at index 0, as in the DataTable overload.
        targetComboBox.Items.Add(New ClientFormGlobals.ComboBoxListItem2(Of String, String)("(All)", "(All)"))
        If itemsWithEmptyID > 0 Then
            targetComboBox.Items.Add(New ClientFormGlobals.ComboBoxListItem2(Of String, String)("(Empty)", "(Empty)"))

        End If
        For Each item In listOfItems

            If item.itemName.ToString.Length > 12 Then
                textItemName = item.itemName.ToString.Substring(0, 12) & "..."
            Else
                textItemName = item.itemName
            End If

            ' The shown text is "ID (name)" and the stored value is the ID alone.
            targetComboBox.Items.Add(New ClientFormGlobals.ComboBoxListItem2(Of String, String)(item.itemID & " (" & textItemName & ")", item.itemID))

        Next

        If selectedComboBoxItem IsNot Nothing Then
            ' The old selection is appended when missing, so it survives the rebuild.
            If targetComboBox.Items.Contains(selectedComboBoxItem) = False Then
                targetComboBox.Items.Add(selectedComboBoxItem)
            End If
            targetComboBox.SelectedItem = selectedComboBoxItem
        End If

        ' Set combobox width
        comboBoxAdjustedWidth = ClientFormGlobals.AdjustComboBoxWidth(targetComboBox)

        Return comboBoxAdjustedWidth

    End Function

    ''' <summary>
    ''' Sizes each column once to fit its current cells, header included. Later rows do not resize
    ''' columns until the next call. A grid other than the three log grids is left unchanged.
    ''' </summary>
    Private Sub prvAdjustGridColumnWidths(ByRef TargetDataGridView As DataGridView)

        ' Write to trace log
        TeamQTrace.TraceVerbose(Reflection.MethodBase.GetCurrentMethod().Name & " " & TargetDataGridView.Name)

        If TargetDataGridView Is Me.DataGridViewCallLog Then



            ' CallNotes keeps its own width so its wrapped text does not widen the grid.
            For Each column As DataGridViewColumn In TargetDataGridView.Columns
                With column
                    ' Do not change column with text wrapping
                    If Not .Name.Equals("CallNotes") Then

                        ' Set column width
                        .DataGridView.AutoResizeColumn(.Index, DataGridViewAutoSizeColumnMode.AllCells)

                    End If

                End With
            Next

        ElseIf TargetDataGridView Is Me.DataGridViewAgentLog Then


            For Each column As DataGridViewColumn In TargetDataGridView.Columns
                With column
                    ' Set column width
                    .DataGridView.AutoResizeColumn(.Index, DataGridViewAutoSizeColumnMode.AllCells)

                End With
            Next

        ElseIf TargetDataGridView Is Me.DataGridViewQueueLog Then

            For Each column As DataGridViewColumn In TargetDataGridView.Columns
                With column
                    ' Set column width
                    .DataGridView.AutoResizeColumn(.Index, DataGridViewAutoSizeColumnMode.AllCells)

                End With
            Next

        End If

    End Sub

    ''' <summary>
    ''' Returns every call log filter combo to index 0, which is "(All)" for the queue, team and
    ''' agent lists. It then clears the binding source filter and moves to the first row. There is
    ''' no Catch: errors reach the caller after Finally restores the handlers.
    ''' </summary>
    Private Sub prvResetCallLogFilters()

        ' Write to trace log
        TeamQTrace.TraceVerbose(Reflection.MethodBase.GetCurrentMethod().Name)

        Try

            ' Don't display changes until all filter changes are complete and columns are adjusted
            DataGridViewCallLog.SuspendLayout()

            ' Suppress data formatting events while binding source filter is being changed
            RemoveHandler DataGridViewCallLog.DataBindingComplete, AddressOf DataGridViewCallLog_DataBindingComplete
            RemoveHandler DataGridViewCallLog.RowEnter, AddressOf DataGridViewCallLog_RowEnter

            ' Set all filters back to defaults
            With ComboBoxQueueID
                ' The Count check skips combos not yet populated. Setting SelectedIndex to 0 on an
                ' empty list throws.
                If .Items.Count > 0 Then .SelectedIndex = 0
            End With
            With ComboBoxTeamID
                If .Items.Count > 0 Then .SelectedIndex = 0
            End With
            With ComboBoxAgentID
                If .Items.Count > 0 Then .SelectedIndex = 0
            End With
            With ComboBoxCallStatus
                If .Items.Count > 0 Then .SelectedIndex = 0
            End With
            With ComboBoxCallType
                If .Items.Count > 0 Then .SelectedIndex = 0
            End With

            ' Reset data table filter and go to first row
            m_CallLogBindingSource.Filter = ""
            ' The filter is cleared after the combos are reset, so it ends empty even if changing
            ' a selection sets a filter.
            m_CallLogBindingSource.MoveFirst()

            ' Reset prior selected Call Log grid row index
            m_PriorCallLogSelectedRowIndex = -1

        Finally

            ' Restore events 
            AddHandler DataGridViewCallLog.DataBindingComplete, AddressOf DataGridViewCallLog_DataBindingComplete
            ' RowEnter is restored before it is replayed below.
            AddHandler DataGridViewCallLog.RowEnter, AddressOf DataGridViewCallLog_RowEnter

            ' Force changes to cell format after each refresh
            Me.DataGridViewCallLog_DataBindingComplete(DataGridViewCallLog, Nothing)

            ' Move back to current selected grid row
            If DataGridViewCallLog.CurrentCell IsNot Nothing Then
                With DataGridViewCallLog.CurrentCell
                    ' Replays RowEnter for the current cell, after the prior index was set to -1.
                    Me.DataGridViewCallLog_RowEnter(Me.DataGridViewCallLog, New DataGridViewCellEventArgs(.ColumnIndex, .RowIndex))
                End With
            End If

            ' Display changes after data table filter is complete
            DataGridViewCallLog.ResumeLayout(True)

        End Try

    End Sub

    ''' <summary>
    ''' Same as prvResetCallLogFilters, except there is no RowEnter handling or prior row index for
    ''' the agent log.
    ''' </summary>
    Private Sub prvResetAgentLogFilters()

        ' Write to trace log
        TeamQTrace.TraceVerbose(Reflection.MethodBase.GetCurrentMethod().Name)

        Try
            ' Don't display changes until all filter changes are complete and columns are adjusted
            DataGridViewAgentLog.SuspendLayout()

            ' Suppress data formatting events while binding source filter is being changed
            RemoveHandler DataGridViewAgentLog.DataBindingComplete, AddressOf DataGridViewAgentLog_DataBindingComplete

            ' Set all filters back to defaults
            With ComboBoxAgentCallType
                ' The Count check avoids setting index 0 on an empty list, which throws.
                If .Items.Count > 0 Then .SelectedIndex = 0
            End With
            With ComboBoxAgentLogQueueID
                If .Items.Count > 0 Then .SelectedIndex = 0
            End With
            With ComboBoxAgentLogTeamID
                If .Items.Count > 0 Then .SelectedIndex = 0
            End With
            With ComboBoxAgentLogAgentID
                If .Items.Count > 0 Then .SelectedIndex = 0
            End With
            With ComboBoxAgentStatus
                If .Items.Count > 0 Then .SelectedIndex = 0
            End With

            ' Reset data table filter and go to first row
            m_AgentLogBindingSource.Filter = ""
            ' The filter is cleared after the combos are reset, so the final filter is empty.
            m_AgentLogBindingSource.MoveFirst()

        Finally
            ' Restore events 
            AddHandler DataGridViewAgentLog.DataBindingComplete, AddressOf DataGridViewAgentLog_DataBindingComplete

            ' Force changes to cell format after each refresh
            Me.DataGridViewAgentLog_DataBindingComplete(DataGridViewAgentLog, Nothing)

            ' Display changes after data table filter is complete
            DataGridViewAgentLog.ResumeLayout(True)

        End Try

    End Sub

    ''' <summary>
    ''' Same as prvResetCallLogFilters, but for the queue log filters and grid.
    ''' </summary>
    Private Sub prvResetQueueLogFilters()

        ' Write to trace log
        TeamQTrace.TraceVerbose(Reflection.MethodBase.GetCurrentMethod().Name)

        Try

            ' Don't display changes until all filter changes are complete and columns are adjusted
            DataGridViewQueueLog.SuspendLayout()

            ' Suppress data formatting events while binding source filter is being changed
            RemoveHandler DataGridViewQueueLog.DataBindingComplete, AddressOf DataGridViewQueueLog_DataBindingComplete
            RemoveHandler DataGridViewQueueLog.RowEnter, AddressOf DataGridViewQueueLog_RowEnter

            ' Set all filters back to defaults
            With ComboBoxQueueLogQueueID
                ' The Count check avoids setting index 0 on an empty list, which throws.
                If .Items.Count > 0 Then .SelectedIndex = 0
            End With
            With ComboBoxQueueLogTeamID
                If .Items.Count > 0 Then .SelectedIndex = 0
            End With
            With ComboBoxQueueLogAgentID
                If .Items.Count > 0 Then .SelectedIndex = 0
            End With
            With ComboBoxQueueLogCallEndStatus
                If .Items.Count > 0 Then .SelectedIndex = 0
            End With

            ' Reset data table filter and go to first row
            m_QueueLogBindingSource.Filter = ""
            ' The filter is cleared after the combos are reset, so the final filter is empty.
            m_QueueLogBindingSource.MoveFirst()

            ' Reset prior selected Queue Log grid row index
            m_PriorQueueLogSelectedRowIndex = -1

        Finally
            ' Restore events 
            AddHandler DataGridViewQueueLog.DataBindingComplete, AddressOf DataGridViewQueueLog_DataBindingComplete
            AddHandler DataGridViewQueueLog.RowEnter, AddressOf DataGridViewQueueLog_RowEnter

            ' Force changes to cell format after each refresh
            Me.DataGridViewQueueLog_DataBindingComplete(DataGridViewQueueLog, Nothing)

            ' Move back to current selected grid row
            If DataGridViewQueueLog.CurrentCell IsNot Nothing Then
                With DataGridViewQueueLog.CurrentCell
                    ' Replays RowEnter for the current cell, after the prior index was set to -1.
                    Me.DataGridViewQueueLog_RowEnter(Me.DataGridViewQueueLog, New DataGridViewCellEventArgs(.ColumnIndex, .RowIndex))
                End With
            End If

            ' Display changes after data table filter is complete
            DataGridViewQueueLog.ResumeLayout(True)

        End Try

    End Sub


#End Region


End Class
