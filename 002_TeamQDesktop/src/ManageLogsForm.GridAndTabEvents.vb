' Event handlers for the log form's call, agent and queue grids, plus its tab control and tool
' strips. Cell formatting handlers change only the displayed text. Call notes XML shows as its
' latest note, agent durations show as TimeSpan text, and placeholder enum names show as blanks.
' Data-binding handlers refresh the record-count and date-range labels. For the call and agent
' grids they also append sum/avg/max/min statistics to column tooltips, using DataTable.Compute
' with the binding source filter. Row-enter handlers keep the previously entered row index in a
' form field, so the next entry can reset those colors before coloring rows linked to the new row.
Imports System.Data.SqlClient
Imports System.Windows.Forms
Imports System.Xml.Linq
Imports System.Drawing
Imports System.Reflection
Imports BELNETIA.TeamQClient

Partial Public Class ManageLogsForm
    Inherits System.Windows.Forms.Form


#Region " CallLog DataGridView Methods "


    ''' <summary>
    ''' Handles a cell's format being requested; merely handles the XML document in CallNotes
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub DataGridViewCallLog_CellFormatting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles DataGridViewCallLog.CellFormatting

        ' Cells with no value at all are left to the grid's default formatting. A DBNull value
        ' gets past this check, but its ToString is empty, so the empty-string check below skips
        ' it.
        If (e.Value Is Nothing) Then
            Return
        End If

        Dim columnName As String = DataGridViewCallLog.Columns(e.ColumnIndex).Name
        ' Only the CallNotes column is handled; every other column keeps default formatting.
        If (columnName = "CallNotes") Then

            Dim theCell As DataGridViewCell = DataGridViewCallLog.Rows(e.RowIndex).Cells(e.ColumnIndex)

            If (Not String.IsNullOrEmpty(e.Value.ToString())) Then
                Try

                    ' The parsed notes are cached on the cell's Tag, so each cell's XML is parsed
                    ' once rather than on every repaint. Tag is assigned only after a successful
                    ' parse, so a value that fails to parse is tried again on each formatting
                    ' pass.
                    If (theCell.Tag Is Nothing) Then
                        TeamQTrace.TraceVerbose(MethodBase.GetCurrentMethod().Name & " Building CallNotes Tag object ")
                        Dim xml As XElement = XElement.Parse(e.Value.ToString())
                        ' The XML is reserialized without indentation before it is handed to
                        ' TeamQCallNotes, so the notes object always receives a single-line
                        ' string, whatever whitespace the stored value had.
                        Dim notes As New TeamQCallNotes(xml.ToString(SaveOptions.DisableFormatting))
                        theCell.Tag = notes
                    End If

                    ' The tooltip carries the full note history, while the cell shows only the
                    ' text of the most recent note. A notes document with no last note displays as
                    ' an empty cell.
                    If (Not ((DirectCast(theCell.Tag, TeamQCallNotes).LastNote) Is Nothing)) Then
                        '--- Set tooltip
                        theCell.ToolTipText = DirectCast(theCell.Tag, TeamQCallNotes).ToLongString(0, "")
                        '--- Handle text processing 
                        e.Value = DirectCast(theCell.Tag, TeamQCallNotes).LastNote.NoteText
                    Else
                        '--- No notes were entered for this grid row.
                        e.Value = String.Empty
                    End If

                    ' Setting FormattingApplied tells the grid to use e.Value as it stands. When
                    ' parsing or casting throws, this line is never reached and the grid formats
                    ' the raw value itself.
                    e.FormattingApplied = True

                Catch ex As Exception
                    '--- Kind of a hack, but it works.  We manually format the cell, and when the error 
                    '--- condition occurs, we fall through and use the default processing rather than 
                    '--- what we just did that failed.
                    TeamQTrace.TraceVerbose(MethodBase.GetCurrentMethod().Name & " Data value '" & e.Value.ToString() & "' is not XML. Column=" & DataGridViewCallLog.Columns(e.ColumnIndex).Name & " {" & e.ColumnIndex.ToString() & "}")
                End Try
            End If

        End If

    End Sub
    '--- DataGridViewCallLog_CellFormatting


    ''' <summary>
    ''' Handles a row being entered in the DataGridView; highlight the associated child call, if present.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub DataGridViewCallLog_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)

        TeamQTrace.TraceVerbose(String.Format("{0}() RowIndex={1}, PriorRowIndex={2}", MethodBase.GetCurrentMethod().Name, e.RowIndex, m_PriorCallLogSelectedRowIndex))

        Try
            ' Layout is suspended while up to four rows change color. The Finally resumes it even
            ' if a lookup throws part way through.
            DataGridViewCallLog.SuspendLayout()

            ' A value of -1 means no row has been highlighted yet, so there is nothing to reset.
            ' Otherwise the prior row's parent goes back to the grid's default fore color, and its
            ' child to the rows' default fore color.
            If (m_PriorCallLogSelectedRowIndex > -1) Then
                Me.prvSetParentCallRowForeColor(m_PriorCallLogSelectedRowIndex, DataGridViewCallLog.DefaultCellStyle.ForeColor)
                Me.prvSetChildCallRowForeColor(m_PriorCallLogSelectedRowIndex, DataGridViewCallLog.RowsDefaultCellStyle.ForeColor)
            End If

            ' The index is recorded before highlighting so the next row entry knows which
            ' relatives to reset. When -1 is stored here, that next call skips the reset.
            m_PriorCallLogSelectedRowIndex = e.RowIndex

            If (e.RowIndex > -1) Then
                ' The entered row's parent call turns green and its child call indian red. The
                ' entered row itself keeps its color.
                Me.prvSetParentCallRowForeColor(e.RowIndex, Color.Green)
                Me.prvSetChildCallRowForeColor(e.RowIndex, Color.IndianRed)
            End If

        Finally
            DataGridViewCallLog.ResumeLayout(True)
        End Try

    End Sub
    '--- DataGridViewCallLog_RowEnter

    Private Sub DataGridViewCallLog_RowLeave(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridViewCallLog.RowLeave
        ' Only traces. The colors of the row being left are reset on the next row entry, through
        ' the stored prior index.
        TeamQTrace.TraceVerbose(String.Format("{0}() RowIndex={1}", MethodBase.GetCurrentMethod().Name, e.RowIndex))
    End Sub
    '--- DataGridViewCallLog_RowLeave


    Private Sub DataGridViewCallLog_DataBindingComplete(sender As Object, e As DataGridViewBindingCompleteEventArgs)

        TeamQTrace.TraceVerbose(MethodBase.GetCurrentMethod().Name)

        ' The label counts the grid's rows after the binding source filter has been applied, not
        ' the full table.
        Me.LabelCallLogRecordCount.Text = ("Records: " & DataGridViewCallLog.Rows.Count.ToString())
        LabelCallLogDateRangeSummary.Text = ("Displaying: " & m_CallLogStartDate.ToShortDateString() & "  -  " & m_CallLogEndDate.ToShortDateString())

        ' The base tooltip texts are reassigned on every binding completion before statistics are
        ' appended below. Rebinding therefore replaces the Sum/Avg line rather than stacking
        ' another one.
        DataGridViewCallLog.Columns("HoldSeconds").ToolTipText = "Number of seconds the call was in queue before being acted upon."


        DataGridViewCallLog.Columns("ConnectSeconds").ToolTipText = "Number of seconds the call was connected to an agent."


        DataGridViewCallLog.Columns("WrapSeconds").ToolTipText = "Number of seconds the agent was in WrapUp status after the conclusion of the call."

        DataGridViewCallLog.Columns("WaitSeconds").ToolTipText = "Number of seconds from the time the call arrived to the time the call, or call sequence, was handled."


        Dim sum As Object
        Dim avg As Object
        Dim max As Object
        Dim min As Object

        Try

            ' Compute uses the same filter string as the binding source, so the statistics cover
            ' the rows the grid shows. An empty or null filter covers every row in the table.
            sum = m_CallLogDataTable.Compute("SUM(HoldSeconds)", m_CallLogBindingSource.Filter)
            avg = m_CallLogDataTable.Compute("AVG(HoldSeconds)", m_CallLogBindingSource.Filter)
            max = m_CallLogDataTable.Compute("MAX(HoldSeconds)", m_CallLogBindingSource.Filter)
            min = m_CallLogDataTable.Compute("MIN(HoldSeconds)", m_CallLogBindingSource.Filter)

            ' SUM yields DBNull when no row matches the filter, and the tooltip then keeps only
            ' its base text. Each value is read as seconds: a sum of 3725 becomes a TimeSpan shown
            ' as 01:02:05.
            If (Not IsDBNull(sum)) Then

                With DataGridViewCallLog.Columns("HoldSeconds")

                    ' The four Object results are converted implicitly to Integer for the TimeSpan
                    ' constructor. A failing Compute or conversion jumps to the empty Catch, which
                    ' leaves this column and every later one without statistics.
                    .ToolTipText = String.Format( _
                                    "{0}{1}Sum={2}, Avg={3}, Max={4}, Min={5}", _
                                    .ToolTipText, _
                                    vbCrLf, _
                                    (New TimeSpan(0, 0, sum)).ToString(), _
                                    (New TimeSpan(0, 0, avg)).ToString(), _
                                    (New TimeSpan(0, 0, max)).ToString(), _
                                    (New TimeSpan(0, 0, min)).ToString())

                End With

            End If

            ' Same sequence for ConnectSeconds: base text is already set, statistics are appended
            ' only when rows match.
            sum = m_CallLogDataTable.Compute("SUM(ConnectSeconds)", m_CallLogBindingSource.Filter)
            avg = m_CallLogDataTable.Compute("AVG(ConnectSeconds)", m_CallLogBindingSource.Filter)
            max = m_CallLogDataTable.Compute("MAX(ConnectSeconds)", m_CallLogBindingSource.Filter)
            min = m_CallLogDataTable.Compute("MIN(ConnectSeconds)", m_CallLogBindingSource.Filter)

            If (Not IsDBNull(sum)) Then

                With DataGridViewCallLog.Columns("ConnectSeconds")

                    .ToolTipText = String.Format( _
                                    "{0}{1}Sum={2}, Avg={3}, Max={4}, Min={5}", _
                                    .ToolTipText, _
                                    vbCrLf, _
                                    (New TimeSpan(0, 0, sum)).ToString(), _
                                    (New TimeSpan(0, 0, avg)).ToString(), _
                                    (New TimeSpan(0, 0, max)).ToString(), _
                                    (New TimeSpan(0, 0, min)).ToString())

                End With

            End If

            ' Same sequence for WrapSeconds.
            sum = m_CallLogDataTable.Compute("SUM(WrapSeconds)", m_CallLogBindingSource.Filter)
            avg = m_CallLogDataTable.Compute("AVG(WrapSeconds)", m_CallLogBindingSource.Filter)
            max = m_CallLogDataTable.Compute("MAX(WrapSeconds)", m_CallLogBindingSource.Filter)
            min = m_CallLogDataTable.Compute("MIN(WrapSeconds)", m_CallLogBindingSource.Filter)

            If (Not IsDBNull(sum)) Then

                With DataGridViewCallLog.Columns("WrapSeconds")

                    .ToolTipText = String.Format( _
                                    "{0}{1}Sum={2}, Avg={3}, Max={4}, Min={5}", _
                                    .ToolTipText, _
                                    vbCrLf, _
                                    (New TimeSpan(0, 0, sum)).ToString(), _
                                    (New TimeSpan(0, 0, avg)).ToString(), _
                                    (New TimeSpan(0, 0, max)).ToString(), _
                                    (New TimeSpan(0, 0, min)).ToString())

                End With

            End If

            ' The grid's WaitSeconds column takes its statistics from the table's
            ' SecondsBeforeHandled column, not from a column of the same name.
            sum = m_CallLogDataTable.Compute("SUM(SecondsBeforeHandled)", m_CallLogBindingSource.Filter)
            avg = m_CallLogDataTable.Compute("AVG(SecondsBeforeHandled)", m_CallLogBindingSource.Filter)
            max = m_CallLogDataTable.Compute("MAX(SecondsBeforeHandled)", m_CallLogBindingSource.Filter)
            min = m_CallLogDataTable.Compute("MIN(SecondsBeforeHandled)", m_CallLogBindingSource.Filter)

            If (Not IsDBNull(sum)) Then

                With DataGridViewCallLog.Columns("WaitSeconds")

                    .ToolTipText = String.Format( _
                                    "{0}{1}Sum={2}, Avg={3}, Max={4}, Min={5}", _
                                    .ToolTipText, _
                                    vbCrLf, _
                                    (New TimeSpan(0, 0, sum)).ToString(), _
                                    (New TimeSpan(0, 0, avg)).ToString(), _
                                    (New TimeSpan(0, 0, max)).ToString(), _
                                    (New TimeSpan(0, 0, min)).ToString())

                End With

            End If

        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Handles errors that occur in the CallLog DataGridView control.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub DataGridViewCallLog_DataError(ByVal sender As Object, ByVal e As DataGridViewDataErrorEventArgs) Handles DataGridViewCallLog.DataError

        Dim val As Object = Nothing
        Try
            ' If reading the cell throws, val stays Nothing and the reported error is still
            ' traced.
            val = DataGridViewCallLog.Rows(e.RowIndex).Cells(e.ColumnIndex).Value
        Catch ex As Exception

        End Try
        ' The error is only traced, naming the column rather than its index and including the cell
        ' value when it could be read.
        TeamQTrace.TraceError(String.Format("{0} (Row={1}, Col={2}, Value={3})", e.Exception.Message, e.RowIndex, DataGridViewCallLog.Columns(e.ColumnIndex).Name, val), -1)
    End Sub

#End Region

#Region " AgentLog DataGridView Methods "

    ''' <summary>
    ''' Handles cell formatting events so that we establish the grid duration cells as TimeSpans.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub DataGridViewAgentLog_CellFormatting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles DataGridViewAgentLog.CellFormatting

        ' Only the Duration column is reformatted; other columns fall through to default
        ' formatting.
        If (e.ColumnIndex = DataGridViewAgentLog.Columns("Duration").Index) Then

            If (IsDBNull(e.Value)) Then '-- Property is actually null in database
                ' A null duration is treated as a status still in progress, shown as the seconds
                ' elapsed from StatusStartTime to the current time. A start of 10:00:00 viewed at
                ' 10:01:30 gives DateDiff 90 and displays 00:01:30, and the value grows on later
                ' repaints.
                e.Value = (New TimeSpan(0, 0, DateDiff(DateInterval.Second, CDate(DataGridViewAgentLog.Rows(e.RowIndex).Cells("StatusStartTime").Value), Now()))).ToString()
            Else
                ' Stored durations are seconds. A value of 3725 displays as 01:02:05, and 90000 as
                ' 1.01:00:00, because TimeSpan text includes a day part beyond 24 hours.
                e.Value = (New TimeSpan(0, 0, e.Value)).ToString()
            End If

            ' FormattingApplied is set for both branches, so the grid shows the TimeSpan string
            ' instead of the raw number.
            e.FormattingApplied = True

        End If

    End Sub


    Private Sub DataGridViewAgentLog_DataBindingComplete(sender As Object, e As DataGridViewBindingCompleteEventArgs)

        TeamQTrace.TraceVerbose(MethodBase.GetCurrentMethod().Name)

        Me.LabelAgentLogRecordCount.Text = ("Records: " & DataGridViewAgentLog.Rows.Count.ToString())
        LabelAgentLogDateRangeSummary.Text = ("Displaying: " & m_AgentLogStartDate.ToShortDateString() & "  -  " & m_AgentLogEndDate.ToShortDateString())

        ' The base text is reset before statistics are appended, as for the call log grid, so
        ' rebinding does not stack them.
        DataGridViewAgentLog.Columns("Duration").ToolTipText = "Number of seconds the agent was in the status."

        Dim sum As Object
        Dim avg As Object
        Dim max As Object
        Dim min As Object

        Try

            ' DataTable aggregates skip null values, so statuses still in progress do not count
            ' here. The tooltip statistics can therefore differ from the live durations the cells
            ' display.
            sum = m_AgentLogDataTable.Compute("SUM(Duration)", m_AgentLogBindingSource.Filter)
            avg = m_AgentLogDataTable.Compute("AVG(Duration)", m_AgentLogBindingSource.Filter)
            max = m_AgentLogDataTable.Compute("MAX(Duration)", m_AgentLogBindingSource.Filter)
            min = m_AgentLogDataTable.Compute("MIN(Duration)", m_AgentLogBindingSource.Filter)

            ' When no row matches, or every matching Duration is null, the tooltip keeps only its
            ' base text.
            If (Not IsDBNull(sum)) Then

                With DataGridViewAgentLog.Columns("Duration")

                    .ToolTipText = String.Format( _
                                    "{0}{1}Sum={2}, Avg={3}, Max={4}, Min={5}", _
                                    .ToolTipText, _
                                    vbCrLf, _
                                    (New TimeSpan(0, 0, sum)).ToString(), _
                                    (New TimeSpan(0, 0, avg)).ToString(), _
                                    (New TimeSpan(0, 0, max)).ToString(), _
                                    (New TimeSpan(0, 0, min)).ToString())

                End With

            End If

        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Handles errors that occur in the AgentLog DataGridView control.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub DataGridViewAgentLog_DataError(ByVal sender As Object, ByVal e As DataGridViewDataErrorEventArgs) Handles DataGridViewAgentLog.DataError

        Dim val As Object = Nothing
        Try
            ' Guarded read, as in the call log error handler: a failure leaves val as Nothing.
            val = DataGridViewAgentLog.Rows(e.RowIndex).Cells(e.ColumnIndex).Value
        Catch ex As Exception

        End Try
        ' Traced only, with the column name and whatever value could be read.
        TeamQTrace.TraceError(String.Format("{0} (Row={1}, Col={2}, Value={3})", e.Exception.Message, e.RowIndex, DataGridViewAgentLog.Columns(e.ColumnIndex).Name, val), -1)
    End Sub


#End Region

#Region " QueueLog DataGridView Methods "


    ''' <summary>
    ''' Handles cell formatting events so that we establish the grid duration cells as TimeSpans.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub DataGridViewQueueLog_CellFormatting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles DataGridViewQueueLog.CellFormatting

        ' Null values leave formatting entirely to the grid.
        If (e.Value Is Nothing) Then
            Return
        End If

        ' Only the InputType and CallEndStatus columns are touched. Each hides one placeholder
        ' value and lets every other value format normally.
        If (e.ColumnIndex = DataGridViewQueueLog.Columns("InputType").Index) Then

            ' Only the displayed text changes; the stored number stays for filters and sorting.
            ' Its text is compared: Windows hands in the item's name here, Mono the number.
            If (e.Value.ToString = "Unknown") Then

                ' The placeholder input type shows as an empty cell.
                e.Value = ""
                e.FormattingApplied = True

            End If

        ElseIf (e.ColumnIndex = DataGridViewQueueLog.Columns("CallEndStatus").Index) Then

            ' A CallEndStatus of None shows as blank. FormattingApplied is set only when the text
            ' was replaced, so other statuses get default formatting.
            If (e.Value.ToString = "None") Then

                e.Value = ""
                e.FormattingApplied = True

            End If

        End If

    End Sub
    '--- DataGridViewQueueLog_CellFormatting


    Private Sub DataGridViewQueueLog_DataBindingComplete(sender As Object, e As DataGridViewBindingCompleteEventArgs)

        TeamQTrace.TraceVerbose(MethodBase.GetCurrentMethod().Name)

        ' The count reflects the filtered grid rows, and the range label shows the dates held by
        ' the form fields for this tab.
        Me.LabelQueueLogRecordCount.Text = ("Records: " & DataGridViewQueueLog.Rows.Count.ToString())
        LabelQueueLogDateRangeSummary.Text = ("Displaying: " & m_QueueLogStartDate.ToShortDateString() & "  -  " & m_QueueLogEndDate.ToShortDateString())

        If (Not (DataGridViewQueueLog.CurrentRow Is Nothing)) Then
            ' A row entry is replayed for the current row so the same-call highlighting matches
            ' the newly bound rows. The row-enter handler reads only RowIndex, so the column index
            ' passed here has no effect.
            DataGridViewQueueLog_RowEnter(DataGridViewQueueLog, New DataGridViewCellEventArgs(1, DataGridViewQueueLog.CurrentRow.Index))
        End If

    End Sub
    '--- DataGridViewQueueLog_DataBindingComplete


    ''' <summary>
    ''' Handles errors that occur in the QueueLog DataGridView control.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub DataGridViewQueueLog_DataError(ByVal sender As Object, ByVal e As DataGridViewDataErrorEventArgs) Handles DataGridViewQueueLog.DataError

        Dim val As Object = Nothing
        Try
            ' Guarded read as in the other error handlers; val stays Nothing if it throws.
            val = DataGridViewQueueLog.Rows(e.RowIndex).Cells(e.ColumnIndex).Value
        Catch ex As Exception

        End Try
        ' Traced only, naming the column and including the value when available.
        TeamQTrace.TraceError(String.Format("{0} (Row={1}, Col={2}, Value={3})", e.Exception.Message, e.RowIndex, DataGridViewQueueLog.Columns(e.ColumnIndex).Name, val), -1)
    End Sub
    '--- DataGridViewQueueLog_DataError


    ''' <summary>
    ''' Handles a row being entered in the DataGridView; highlight the rows of the same call.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub DataGridViewQueueLog_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)

        TeamQTrace.TraceVerbose(String.Format("{0}() RowIndex={1}, PriorRowIndex={2}", MethodBase.GetCurrentMethod().Name, e.RowIndex, m_PriorQueueLogSelectedRowIndex))

        Try
            ' Layout is suspended while two groups of rows change color. The Finally resumes it
            ' even if coloring throws.
            DataGridViewQueueLog.SuspendLayout()

            '--- Reset record colors: reset prior row(s), and highlight same-call rows
            If (m_PriorQueueLogSelectedRowIndex > -1) Then
                ' The prior row's same-call rows return to the rows' default fore color before the
                ' new group is colored. Rows shared by both groups therefore end up green.
                prvSetSameCallRowsForeColor(m_PriorQueueLogSelectedRowIndex, DataGridViewQueueLog.RowsDefaultCellStyle.ForeColor)
            End If
            ' Stored before highlighting, as in the call log handler; a stored -1 makes the next
            ' call skip the reset.
            m_PriorQueueLogSelectedRowIndex = e.RowIndex
            If (e.RowIndex > -1) Then
                prvSetSameCallRowsForeColor(e.RowIndex, Color.Green)
            End If

        Finally
            DataGridViewQueueLog.ResumeLayout(True)
        End Try

    End Sub
    '--- DataGridViewQueueLog_RowEnter


    Private Sub DataGridViewQueueLog_RowLeave(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridViewQueueLog.RowLeave
        ' Trace only; colors are reset on the next row entry.
        TeamQTrace.TraceVerbose(String.Format("{0}() RowIndex={1}", MethodBase.GetCurrentMethod().Name, e.RowIndex))
    End Sub
    '--- DataGridViewQueueLog_RowLeave


#End Region

#Region " TabControlLogs events "


    Private Sub TabControlLogs_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControlLogs.SelectedIndexChanged

        TeamQTrace.TraceVerbose(MethodBase.GetCurrentMethod().Name & " Index=" & TabControlLogs.SelectedIndex.ToString())

        ' The agent and queue tabs are loaded lazily. An empty column set on a tab's DataTable
        ' marks that tab as never loaded, so the setup block runs only while that table still has
        ' no columns. Other tabs are not handled here.
        If (TabControlLogs.SelectedTab Is TabPageAgentLog) Then
            '--- The AgentLog grouping was selected.

            If (m_AgentLogDataTable.Columns.Count = 0) Then
                '--- Initialize the TabPage for the first time

                '--- Set Interval restriction 1 month
                Me.ComboBoxAgentLogDateRange.SelectedIndex = 1
                ' Setting SelectedIndex in code does not raise SelectionChangeCommitted, so the
                ' handler is called directly to apply the chosen range. This happens before
                ' filters are reset and the grid is bound, and widths are fitted last because they
                ' follow column contents.
                Me.ComboBoxAgentLogDateRange_SelectionChangeCommitted(Me.ComboBoxAgentLogDateRange, New System.EventArgs())
                '--- Reset filters
                prvResetAgentLogFilters()
                '--- DataSource
                Me.DataGridViewAgentLog.DataSource = m_AgentLogBindingSource
                '--- Adjust column widths per column contents
                Me.prvAdjustGridColumnWidths(Me.DataGridViewAgentLog)

            End If

        ElseIf (TabControlLogs.SelectedTab Is TabPageQueueLog) Then
            '--- The QueueLog grouping was selected.

            If (m_QueueLogDataTable.Columns.Count = 0) Then
                '--- Initialize the TabPage for the first time

                '--- Set Interval restriction 1 month
                Me.ComboBoxQueueLogDateRange.SelectedIndex = 1
                ' Same order as the agent tab: the range is applied through the commit handler,
                ' filters are reset, the grid is bound, and widths are fitted.
                Me.ComboBoxQueueLogDateRange_SelectionChangeCommitted(Me.ComboBoxQueueLogDateRange, New System.EventArgs())
                '--- Reset filters
                prvResetQueueLogFilters()
                '--- DataSource
                Me.DataGridViewQueueLog.DataSource = m_QueueLogBindingSource
                '--- Adjust column widths per column contents
                Me.prvAdjustGridColumnWidths(Me.DataGridViewQueueLog)

                '--- Set selected cell forecolor to green
                If (Not (DataGridViewQueueLog.CurrentCell Is Nothing)) Then
                    With DataGridViewQueueLog.CurrentCell
                        ' The current cell's row gets its same-call highlighting right away,
                        ' instead of waiting for the user to move to another row.
                        DataGridViewQueueLog_RowEnter(DataGridViewQueueLog, New DataGridViewCellEventArgs(.ColumnIndex, .RowIndex))
                    End With
                End If

            End If

        End If

    End Sub


#End Region

#Region " Logs ToolStrips GotFocus methods "

    ''' <summary>
    ''' Each log tab's tool strip passes keyboard focus on to that tab's date range combo box.
    ''' </summary>
    Private Sub ToolStripCallLog_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripCallLog.GotFocus

        TeamQTrace.TraceVerbose(MethodBase.GetCurrentMethod().Name)
        Me.ComboBoxCallLogDateRange.Focus()

    End Sub

    Private Sub ToolStripAgentLog_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripAgentLog.GotFocus

        TeamQTrace.TraceVerbose(MethodBase.GetCurrentMethod().Name)
        Me.ComboBoxAgentLogDateRange.Focus()

    End Sub
    '--- ToolStripAgentLog_GotFocus

    Private Sub ToolStripQueueLog_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripQueueLog.GotFocus

        TeamQTrace.TraceVerbose(MethodBase.GetCurrentMethod().Name)
        Me.ComboBoxQueueLogDateRange.Focus()

    End Sub
    '--- ToolStripQueueLog_GotFocus

#End Region

#Region " CallLog related-call highlighting "

    ''' <summary>
    ''' Sets the fore color of the parent call row of the given child call row, if present.
    ''' </summary>
    ''' <param name="childRowIndex"></param>
    ''' <param name="newForeColor"></param>
    ''' <remarks></remarks>
    Private Sub prvSetParentCallRowForeColor(ByVal childRowIndex As Integer, ByVal newForeColor As Color)

        ' Works on grid rows, so only calls currently bound to the grid can be found and colored.
        With DataGridViewCallLog

            Dim childRow As DataGridViewRow = .Rows(childRowIndex)

            ' A row whose ParentCallGuid is DBNull has no parent to color, and the lookup is
            ' skipped.
            If (Not IsDBNull(childRow.Cells("ParentCallGuid").Value)) Then
                Try
                    ' Scans every grid row for the one whose CallGuid equals this row's
                    ' ParentCallGuid. First throws when no row matches, such as when the parent
                    ' call is outside the rows bound to the grid, and the empty Catch turns that
                    ' into no change.
                    Dim parentRow As DataGridViewRow = .Rows.Cast(Of DataGridViewRow)().Where(Function(row) row.Cells("CallGuid").Value.Equals(childRow.Cells("ParentCallGuid").Value)).First()
                    If (parentRow IsNot Nothing) Then
                        ' The color goes on that row's own DefaultCellStyle, which overrides the
                        ' grid-level defaults for that row only.
                        .Rows(parentRow.Index).DefaultCellStyle.ForeColor = newForeColor
                    End If
                Catch ex As Exception

                End Try
            End If

        End With

    End Sub
    '--- prvSetParentCallRowForeColor

    ''' <summary>
    ''' Sets the fore color of the child call row of the given parent call row, if present.
    ''' </summary>
    ''' <param name="parentRowIndex"></param>
    ''' <param name="newForeColor"></param>
    ''' <remarks></remarks>
    Private Sub prvSetChildCallRowForeColor(ByVal parentRowIndex As Integer, ByVal newForeColor As Color)

        ' Mirror of the parent lookup, searching the same grid rows in the other direction.
        With DataGridViewCallLog

            Dim parentRow As DataGridViewRow = .Rows(parentRowIndex)

            ' A row whose ChildCallGuid is DBNull has no child to color.
            If (Not IsDBNull(parentRow.Cells("ChildCallGuid").Value)) Then
                Try
                    ' Finds the row whose CallGuid equals this row's ChildCallGuid. Only the first
                    ' match is colored, and no match leaves colors unchanged through the empty
                    ' Catch.
                    Dim childRow As DataGridViewRow = .Rows.Cast(Of DataGridViewRow)().Where(Function(row) row.Cells("CallGuid").Value.Equals(parentRow.Cells("ChildCallGuid").Value)).First()
                    If (childRow IsNot Nothing) Then
                        .Rows(childRow.Index).DefaultCellStyle.ForeColor = newForeColor
                    End If
                Catch ex As Exception

                End Try
            End If

        End With

    End Sub
    '--- prvSetChildCallRowForeColor

#End Region

End Class
