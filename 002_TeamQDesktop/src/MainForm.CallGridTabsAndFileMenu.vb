' Event handlers for the form's agents grid, its calls and callbacks grids, the tab control and
' the File and View menus. The two call grids share most handlers, which tell them apart through
' the sender. CellFormatting turns raw stored values (XML-wrapped fields, server timestamps, enum
' codes) into display text without changing the cell values, so other handlers can still cast
' those values back to enums. RowsAdded picks a row style from the call status and highlights rows
' whose elapsed time is past their threshold. Tab changes and File > Connect reload data or switch
' the database connection, and most paths end in prvSetClientState so the rest of the UI can be
' brought up to date.
Imports System.Net.Mail
Imports System.Security.Cryptography.X509Certificates
Imports System.Windows.Forms.ListViewItem
Imports BELNETIA.TeamQClient
Imports BELNETIA.TeamQClient.TeamQDesktopData

Imports System.Data.SqlClient

Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

#Region "Controls"
#End Region

    ''' <summary>
    ''' After a sort, the current cell moves to the top-left visible cell, so the selection follows
    ''' what is on screen instead of a row that may have moved. FirstDisplayedCell is Nothing when
    ''' no cell is displayed, and the guard leaves the current cell alone in that case.
    ''' </summary>
    Private Sub DataGridViewAgents_Sorted(sender As Object, e As EventArgs) Handles DataGridViewAgents.Sorted
        TeamQTrace.TraceVerbose(String.Concat(System.Reflection.MethodBase.GetCurrentMethod().Name) _
            & " Column=" & DataGridViewAgents.SortedColumn.Index.ToString _
            & " Order=" & DataGridViewAgents.SortOrder.ToString)
        With DataGridViewAgents
            If .FirstDisplayedCell IsNot Nothing Then
                .CurrentCell = .FirstDisplayedCell
            End If
        End With
    End Sub


    Private Sub DataGridViewAgents_VisibleChanged(sender As Object, e As EventArgs) Handles DataGridViewAgents.VisibleChanged
        TeamQTrace.TraceVerbose(String.Concat(System.Reflection.MethodBase.GetCurrentMethod().Name) _
            & " Visible=" & DataGridViewAgents.Visible.ToString)
    End Sub

    ''' <summary>
    ''' Shared by both call grids. A double-click on the column header row gives RowIndex -1 and is
    ''' ignored. The CallNotes column opens the notes regardless of settings. Any other cell takes
    ''' the call only when the TakeCallOnDoubleClick setting is on and the Take Call button is
    ''' enabled. That button's enabled state is the gate, and when it is disabled the code only logs
    ''' the agent status.
    ''' </summary>
    Private Sub DataGridViewCalls_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridViewCalls.CellDoubleClick, DataGridViewCallbacks.CellDoubleClick
        Dim dgv As DataGridView
        Dim status As TeamQCallStatus

        dgv = CType(sender, DataGridView)

        TeamQTrace.TraceVerbose(String.Format("{0}() Row={1} [{2}]",
                                             System.Reflection.MethodBase.GetCurrentMethod().Name,
                                             e.RowIndex, dgv.Name))
        If e.RowIndex <= -1 Then
            Exit Sub
        End If

        ' The ColumnIndex check comes first because a double-click on the row header gives column
        ' -1, and Columns(-1) would throw.
        If e.ColumnIndex > -1 AndAlso dgv.Columns(e.ColumnIndex).Name = "CallNotes" Then
            prvDisplayCallNotes()
        ElseIf My.Settings.TakeCallOnDoubleClick = True Then
            If Not ToolStripButtonTakeCall.Enabled Then
                TeamQTrace.TraceVerbose(String.Concat(System.Reflection.MethodBase.GetCurrentMethod().Name) _
                & "Cannot take call. Agent status is " & m_Agent.Status.ToString)
            Else
                ' The Status cell still holds the raw enum value, because CellFormatting only
                ' replaces the displayed e.Value, so the cast works.
                status = CType(dgv.Rows(e.RowIndex).Cells("Status").Value, TeamQCallStatus)
                Select Case status
                    Case TeamQCallStatus.Waiting
                        prvTakeCall()
                    Case TeamQCallStatus.OnHold
                        ' Only take back if it's on hold and this agent put it on hold
                        If dgv.Rows(e.RowIndex).Cells("AssignedAgentID").Value.ToString.Equals(m_Agent.AgentID) Then
                            prvTakeCall()
                        End If
                    Case Else
                        TeamQTrace.TraceVerbose(String.Concat(System.Reflection.MethodBase.GetCurrentMethod().Name) _
                          & "Cannot take call. Call status is " & status.ToString)
                End Select
            End If
        End If
    End Sub

    ''' <summary>
    ''' Changes only e.Value, the text shown, and leaves cell.Value raw. Parsed objects are kept in
    ''' cell.Tag for other code to use. The outer Try means an exception from any column's
    ''' conversion is logged and does not leave the handler.
    ''' </summary>
    Private Sub DataGridViewCalls_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs)
        Dim dgv As DataGridView
        Dim cell As DataGridViewCell
        Dim columnName As String

        ' Format numbers as phone numbers
        ' Format ONHOLD call status to either CALL_STATUS_AGENTREADY or CALL_STATUS_ROUTE
        ' Format CallStartTime as local time

        Dim xann As System.Xml.Linq.XNamespace = "" 'default namespace
        ' DisplayValue is an XName in the empty namespace, so it matches only unqualified
        ' DisplayValue child elements.
        Dim DisplayValue As XName = xann.GetName("DisplayValue")

        dgv = CType(sender, DataGridView)
        ' Nothing values are left untouched. DBNull is not Nothing, so it goes on to the
        ' per-column checks below.
        If e.Value Is Nothing Then
            Exit Sub
        End If
        Try
            cell = dgv.Item(e.ColumnIndex, e.RowIndex)
            columnName = dgv.Columns(e.ColumnIndex).Name
            ' These columns store an XML element, and the grid shows the text of its DisplayValue
            ' child. For example, "<v><DisplayValue>555</DisplayValue></v>" displays 555, and Tag
            ' holds the whole element. If there is no DisplayValue child, the displayed value
            ' becomes Nothing.
            If columnName = "ANI" OrElse columnName = "DNIS" _
                    OrElse columnName = "CallbackNumber" _
                    OrElse columnName = "Identification" _
                    OrElse columnName = "Selection" _
                    OrElse columnName = "UserF0" _
                    OrElse columnName = "UserF1" _
                    OrElse columnName = "UserF2" _
                    OrElse columnName = "UserF3" _
                    OrElse columnName = "UserF4" _
                    OrElse columnName = "UserF5" _
                    OrElse columnName = "UserF6" _
                    OrElse columnName = "UserF7" _
                    OrElse columnName = "UserF8" _
                    OrElse columnName = "UserF9" Then
                If Not String.IsNullOrEmpty(e.Value.ToString) Then
                    Try
                        ' Cell value is xml string, preserve original
                        cell.Tag = System.Xml.Linq.XElement.Parse(e.Value.ToString)
                        e.Value = CType(cell.Tag, System.Xml.Linq.XElement).Elements(DisplayValue).Value
                    Catch ex As Exception
                        TeamQTrace.TraceVerbose(String.Concat(System.Reflection.MethodBase.GetCurrentMethod().Name) _
                            & " Data value '" & e.Value.ToString & "' is not XML." _
                            & " Column=" & dgv.Columns(e.ColumnIndex).Name _
                            & " {" & e.ColumnIndex.ToString & "}")
                    End Try
                End If
            ElseIf columnName = "CallStartTime" Then
                ' Subtracts m_ServerTimeOffset seconds from the stored start time. With an offset
                ' of 3600, a stored 10:00:00 shows as 09:00:00. The raw cell.Value is read, not
                ' e.Value.
                e.Value = DateAdd(DateInterval.Second, 0 - m_ServerTimeOffset, CType(cell.Value, Date))
            ElseIf columnName = "CallType" Then
                ' Only CallbackTicket and OutgoingCall get their own labels. Every other value,
                ' including values not defined in the enum, shows as Incoming.
                Select Case CType(e.Value, TeamQCallType)
                    Case TeamQCallType.CallbackTicket
                        e.Value = "Callback"
                    Case TeamQCallType.OutgoingCall
                        e.Value = "Outgoing"
                    Case Else
                        e.Value = "Incoming"
                End Select
            ElseIf columnName = "Status" Then
                ' A status that matches none of the cases keeps its original e.Value.
                Select Case CType(e.Value, TeamQCallStatus)
                    Case TeamQCallStatus.AgentReady
                        e.Value = CALL_STATUS_AGENTREADY
                    Case TeamQCallStatus.Message
                        e.Value = "Message"
                    Case TeamQCallStatus.Route
                        e.Value = CALL_STATUS_ROUTE
                    Case TeamQCallStatus.Message,
                        TeamQCallStatus.Message
                        e.Value = CALL_STATUS_PROMPTING
                    Case TeamQCallStatus.Waiting
                        e.Value = "Waiting"
                    Case TeamQCallStatus.Connected
                        e.Value = "Connected"
                    Case TeamQCallStatus.OnHold
                        e.Value = CALL_STATUS_ONHOLD
                    Case TeamQCallStatus.None
                        e.Value = "Pending"
                    Case TeamQCallStatus.AgentWrapUp
                        e.Value = "WrapUp"
                End Select
            ElseIf columnName = "Duration" Then
                Dim seconds As Long
                ' The cell holds a timestamp. prvServerTimeDurationSeconds turns it into a second
                ' count, and TimeSpan formats that count. For example, 3725 shows as 01:02:05 and
                ' 90000 shows as 1.01:00:00.
                seconds = prvServerTimeDurationSeconds(CDate(e.Value))
                e.Value = New TimeSpan(0, 0, seconds).ToString
            ElseIf columnName = "StatusDuration" Then
                ' StatusDuration uses the same conversion and format as Duration.
                Dim seconds As Long
                seconds = prvServerTimeDurationSeconds(CDate(e.Value))
                e.Value = New TimeSpan(0, 0, seconds).ToString
            ElseIf columnName = "CallNotes" Then
                ' TP-2314            -------------------------------------------
                If Not String.IsNullOrEmpty(e.Value.ToString) Then
                    Try
                        ' Cell value (e.Value) is xml string
                        Dim rawXML As String = System.Xml.Linq.XElement.Parse(e.Value.ToString).ToString(Xml.Linq.SaveOptions.DisableFormatting)
                        cell.Tag = New TeamQCallNotes(rawXML)
                        If Not cell.Tag.LastNote Is Nothing Then
                            e.Value = cell.Tag.LastNote.NoteText
                            ' The tooltip time converts Created to local time and then shifts it
                            ' by whole hours of m_ServerTimeOffset. Integer division drops the
                            ' remainder, so an offset of 5400 shifts by -1 hour and an offset of
                            ' -3600 shifts by +1 hour. The "hh:mm tt - " format gives a 12-hour
                            ' clock, such as "02:30 PM - ", followed by the note text.
                            cell.ToolTipText = DateAdd(DateInterval.Hour,
                                                       -(m_ServerTimeOffset \ 3600),
                                                       cell.Tag.LastNote.Created.ToLocalTime()).ToString("hh:mm tt - ")
                            cell.ToolTipText &= cell.Tag.LastNote.NoteText
                        Else
                            ' With no last note, both the text and the tooltip are cleared, so
                            ' text from an earlier formatting pass does not stay behind.
                            e.Value = String.Empty
                            cell.ToolTipText = String.Empty
                        End If
                    Catch ex As Exception
                        TeamQTrace.TraceVerbose(String.Concat(System.Reflection.MethodBase.GetCurrentMethod().Name) _
                            & " Data value '" & e.Value.ToString & "' is not XML." _
                            & " Column=" & dgv.Columns(e.ColumnIndex).Name _
                            & " {" & e.ColumnIndex.ToString & "}")
                    End Try
                End If
            End If
        Catch ex As Exception
            TeamQTrace.TraceError(String.Concat(System.Reflection.MethodBase.GetCurrentMethod().Name) _
                  & " " & ex.Source _
                  & " " & ex.Message, -1)
        End Try
    End Sub

    ''' <summary>
    ''' Only the right button is handled. A click on the column header row clears the current cell
    ''' and shows no menu. A click on a row header selects the whole row and builds row-level menu
    ''' links. A click on a cell builds links for that cell. In both of the last two cases the
    ''' context menu opens at the click point.
    ''' </summary>
    Private Sub DataGridViewCalls_CellMouseDown(sender As Object, e As DataGridViewCellMouseEventArgs) Handles DataGridViewCalls.CellMouseDown, DataGridViewCallbacks.CellMouseDown
        Dim dgv As DataGridView
        Dim pt As System.Drawing.Point

        dgv = CType(sender, DataGridView)

        TeamQTrace.TraceVerbose(String.Format("{0}() Button={1} Row={2} Col={3} [{4}]",
                                             System.Reflection.MethodBase.GetCurrentMethod().Name,
                                             e.Button.ToString, e.RowIndex, e.ColumnIndex, dgv.Name))
        If e.Button <> Windows.Forms.MouseButtons.Right Then
            Exit Sub
        End If

        With dgv
            If e.RowIndex = -1 Then
                ' Setting CurrentCell to Nothing also raises CurrentCellChanged, which calls
                ' prvSetClientState.
                .CurrentCell = Nothing
            ElseIf e.ColumnIndex = -1 Then
                ' Row header cell mouse down
                .CurrentCell = .Rows(e.RowIndex).Cells(If(.FirstDisplayedCell Is Nothing, 0, .FirstDisplayedCell.ColumnIndex)) ' Mono leaves FirstDisplayedCell unset
                ' After CurrentCell is set, CurrentRow is the clicked row, so this selects the row
                ' that was right-clicked.
                .CurrentRow.Selected = True
                prvCallsContextMenuBuildRowLinks(.Rows(e.RowIndex))

                ' e.X and e.Y are relative to the clicked cell. Adding the top-left corner of the
                ' row header rectangle turns them into grid client coordinates for Show.
                pt = dgv.GetCellDisplayRectangle(-1, .CurrentCell.RowIndex, False).Location

                ' Context menu coordinates are client coordinates, not screen coordinates
                CallsContextMenuStrip.Show(dgv, pt.X + e.X, pt.Y + e.Y)
            Else
                ' Cell mouse down
                .CurrentCell = .Rows(e.RowIndex).Cells(e.ColumnIndex)
                prvCallsContextMenuBuildCellLinks(.CurrentCell)

                ' The same offset is applied using the clicked cell's own rectangle.
                pt = dgv.GetCellDisplayRectangle(.CurrentCell.ColumnIndex, .CurrentCell.RowIndex, False).Location

                ' Context menu coordinates are client coordinates, not screen coordinates
                CallsContextMenuStrip.Show(dgv, pt.X + e.X, pt.Y + e.Y)
            End If
        End With   ' dgv
    End Sub

    ''' <summary>
    ''' Logs the new position and calls prvSetClientState on every change, including when the
    ''' current cell becomes Nothing, so controls that depend on the selection can follow.
    ''' </summary>
    Private Sub DataGridViewCalls_CurrentCellChanged(sender As Object, e As EventArgs)
        Dim dgv As DataGridView

        dgv = CType(sender, DataGridView)
        If dgv.CurrentCell Is Nothing Then
            TeamQTrace.TraceDebug(String.Format("{0}() - No selected cell [{1}]",
                                             System.Reflection.MethodBase.GetCurrentMethod().Name, dgv.Name))
        Else
            TeamQTrace.TraceDebug(String.Format("{0}() - Current cell = R{1},C{2} [{3}]",
                                             System.Reflection.MethodBase.GetCurrentMethod().Name,
                                             dgv.CurrentCell.RowIndex, dgv.CurrentCell.ColumnIndex, dgv.Name))
        End If
        prvSetClientState()
    End Sub

    Private Sub DataGridViewCalls_ColumnDisplayIndexChanged(sender As Object, e As DataGridViewColumnEventArgs)
        Dim dgv As DataGridView

        dgv = CType(sender, DataGridView)
        TeamQTrace.TraceVerbose(String.Format("{0}() Column={1} [{2}]",
                             System.Reflection.MethodBase.GetCurrentMethod().Name,
                             e.Column.Index, dgv.Name))
        ' Each reorder saves the grid layout and then reapplies it. Save comes before restore, so
        ' the layout that is reapplied includes this change.
        prvSaveGridSettings()
        prvRestoreGridSettings()
    End Sub
    Private Sub DataGridViewCalls_ColumnWidthChanged(sender As Object, e As DataGridViewColumnEventArgs)
        Dim dgv As DataGridView

        dgv = CType(sender, DataGridView)
        TeamQTrace.TraceVerbose(String.Format("{0}() Column={1}, Width={2} [{3}]",
                             System.Reflection.MethodBase.GetCurrentMethod().Name,
                             e.Column.Index, e.Column.Width, dgv.Name))
        ' Runs on every width change, using the same save-then-restore order as column reordering.
        prvSaveGridSettings()
        prvRestoreGridSettings()
    End Sub
    ''' <summary>
    ''' Shared by both call grids; it only traces.
    ''' </summary>
    Private Sub DataGridViewCalls_DataBindingComplete(sender As Object, e As DataGridViewBindingCompleteEventArgs) Handles DataGridViewCalls.DataBindingComplete, DataGridViewCallbacks.DataBindingComplete
        Dim dgv As DataGridView

        dgv = CType(sender, DataGridView)
        TeamQTrace.TraceVerbose(String.Format("{0}() [{1}]",
                             System.Reflection.MethodBase.GetCurrentMethod().Name, dgv.Name))
    End Sub

    ''' <summary>
    ''' Logs the row, column, context and message of the grid's data error. Setting ThrowException
    ''' to False keeps the grid from raising it or showing its default error dialog. Setting Cancel
    ''' to True cancels the operation that failed.
    ''' </summary>
    Private Sub DataGridViewCalls_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles DataGridViewCalls.DataError, DataGridViewCallbacks.DataError
        Dim dgv As DataGridView

        dgv = CType(sender, DataGridView)
        TeamQTrace.TraceError(String.Format("{0}() Row={1} Col={2} Context={3} [{4}]",
                             System.Reflection.MethodBase.GetCurrentMethod().Name,
                             e.RowIndex, e.ColumnIndex, e.Context.ToString, dgv.Name), -1)
        TeamQTrace.TraceError(String.Format("{0}() {1} [{2}]",
                             System.Reflection.MethodBase.GetCurrentMethod().Name,
                             e.Exception.Message, dgv.Name), -1)
        e.ThrowException = False
        e.Cancel = True

    End Sub

    ''' <summary>
    ''' Keeps an open notes form pointed at the row just entered. RowIndex -1 passes Nothing
    ''' instead. The IsDisposed checks keep the code from touching a notes form that has already
    ''' been closed.
    ''' </summary>
    Private Sub DataGridViewCalls_RowEnter(sender As Object, e As DataGridViewCellEventArgs)
        Dim dgv As DataGridView
        Dim row As DataGridViewRow

        dgv = CType(sender, DataGridView)
        TeamQTrace.TraceVerbose(String.Format("{0}() RowIndex={1} [{2}]",
                             System.Reflection.MethodBase.GetCurrentMethod().Name, e.RowIndex, dgv.Name))
        If e.RowIndex = -1 Then
            ' No call select as in header cell click
            If m_CallNotesForm IsNot Nothing AndAlso Not m_CallNotesForm.IsDisposed Then
                m_CallNotesForm.CallDataGridViewRow = Nothing
            End If
        Else
            row = dgv.Rows(e.RowIndex)
            If m_CallNotesForm IsNot Nothing AndAlso Not m_CallNotesForm.IsDisposed Then
                m_CallNotesForm.CallDataGridViewRow = row
            End If
        End If
    End Sub

    ''' <summary>
    ''' Styles each newly added row from its raw Status, CallType, Duration and NotifyThreshold
    ''' values. The new rows run from e.RowIndex for e.RowCount rows, so RowIndex 5 with RowCount 3
    ''' covers rows 5, 6 and 7.
    ''' </summary>
    Private Sub DataGridViewCalls_RowsAdded(sender As Object, e As DataGridViewRowsAddedEventArgs) Handles DataGridViewCalls.RowsAdded, DataGridViewCallbacks.RowsAdded
        Dim dgv As DataGridView
        Dim seconds As Long
        Dim rowIndex As Integer
        Dim status As TeamQCallStatus
        Dim callType As TeamQCallType
        Dim notifyThreshold As Integer

        ' We need to set the custom row cell style -- color rows red when call is long waiting

        dgv = CType(sender, DataGridView)
        TeamQTrace.TraceVerbose(String.Format("{0}() RowCount={1} FirstRowIndex={2} [{3}]",
                             System.Reflection.MethodBase.GetCurrentMethod().Name,
                             e.RowCount, e.RowIndex, dgv.Name))
        For row As Integer = 0 To e.RowCount - 1
            rowIndex = e.RowIndex + row
            With dgv.Rows(rowIndex)
                status = CType(.Cells("Status").Value, TeamQCallStatus)
                callType = CType(.Cells("CallType").Value, TeamQCallType)
                seconds = prvServerTimeDurationSeconds(CDate(.Cells("Duration").Value))
                ' Convert.ToInt32 turns a Nothing threshold into 0, and the check below needs a
                ' threshold above 0, so such rows are not highlighted.
                notifyThreshold = Convert.ToInt32(.Cells("NotifyThreshold").Value)
            End With

            ' Picks the base style. Waiting gets the waiting style, Connected and AgentWrapUp
            ' share the connected style, and None is pending. OnHold, AgentReady, Route, Message
            ' and any other value get the unavailable style.
            Select Case status
                Case TeamQCallStatus.AgentReady
                    prvSetGridRowCellStyleUnavailable(dgv, rowIndex)
                Case TeamQCallStatus.Message
                    prvSetGridRowCellStyleUnavailable(dgv, rowIndex)
                Case TeamQCallStatus.Route
                    prvSetGridRowCellStyleUnavailable(dgv, rowIndex)
                Case TeamQCallStatus.Message, TeamQCallStatus.Message
                    prvSetGridRowCellStyleUnavailable(dgv, rowIndex)
                Case TeamQCallStatus.Waiting
                    prvSetGridRowCellStyleWaiting(dgv, rowIndex)
                Case TeamQCallStatus.Connected, TeamQCallStatus.AgentWrapUp
                    prvSetGridRowCellStyleConnected(dgv, rowIndex)
                Case TeamQCallStatus.OnHold
                    prvSetGridRowCellStyleUnavailable(dgv, rowIndex)
                Case TeamQCallStatus.None, TeamQCallStatus.None
                    prvSetGridRowCellStylePending(dgv, rowIndex)
                Case Else
                    prvSetGridRowCellStyleUnavailable(dgv, rowIndex)
            End Select

            ' Highlights a row only when prvCallStatusConnected reports it is not connected, its
            ' status is neither AgentReady nor None, its threshold is positive, and its elapsed
            ' seconds are strictly above the threshold. With a threshold of 60, 61 seconds is
            ' highlighted and 60 is not.
            If prvCallStatusConnected(status) = False AndAlso
               status <> TeamQCallStatus.AgentReady AndAlso
               status <> TeamQCallStatus.None AndAlso
               status <> TeamQCallStatus.None AndAlso
               notifyThreshold > 0 AndAlso
               seconds > notifyThreshold Then

                ' Waiting time > threshold -- we need to highlight this call.
                If callType = TeamQCallType.IncomingCall Then
                    prvSetGridRowCellStyleHighlight(dgv, rowIndex, True)
                ElseIf dgv Is DataGridViewCalls Then
                    prvSetGridRowCellStyleHighlightCallback(dgv, rowIndex, True)
                Else
                    prvSetGridRowCellStyleHighlightCallback(dgv, rowIndex, False)
                End If
            Else
                ' Rows that do not qualify get the highlight of their call kind explicitly
                ' cleared.
                If callType = TeamQCallType.IncomingCall Then
                    prvSetGridRowCellStyleHighlight(dgv, rowIndex, False)
                Else
                    prvSetGridRowCellStyleHighlightCallback(dgv, rowIndex, False)
                End If
            End If
        Next
        TeamQTrace.TraceVerbose(String.Concat(System.Reflection.MethodBase.GetCurrentMethod().Name) _
                                & " Exit")

    End Sub

    ''' <summary>
    ''' Shared by both call grids; it only traces the sort column and order.
    ''' </summary>
    Private Sub DataGridViewCalls_Sorted(sender As Object, e As EventArgs) Handles DataGridViewCalls.Sorted, DataGridViewCallbacks.Sorted
        Dim dgv As DataGridView

        dgv = CType(sender, DataGridView)
        TeamQTrace.TraceVerbose(String.Format("{0}() Column='{1}', Order='{2}' [{3}]",
                             System.Reflection.MethodBase.GetCurrentMethod().Name,
                             dgv.SortedColumn.Name, dgv.SortOrder.ToString, dgv.Name))
    End Sub

    Private Sub DataGridViewCalls_VisibleChanged(sender As Object, e As EventArgs) Handles DataGridViewCalls.VisibleChanged, DataGridViewCallbacks.VisibleChanged
        Dim dgv As DataGridView

        dgv = CType(sender, DataGridView)
        TeamQTrace.TraceVerbose(String.Format("{0}() Visible={1} [{2}]",
                             System.Reflection.MethodBase.GetCurrentMethod().Name,
                             dgv.Visible, dgv.Name))
    End Sub

    Private Sub m_CallbacksBindingSource_CurrentChanged(sender As Object, e As EventArgs)
    End Sub
    Private Sub m_CallQueueTableBindingSource_CurrentChanged(sender As Object, e As EventArgs)
    End Sub
#Region "Tabs"
    ''' <summary>
    ''' The Agents tab reloads agent data. Any other tab, calls or callbacks, reloads the call
    ''' queue. The matching dependency's OnChange handler is removed before the refresh, so that
    ''' dependency object no longer calls it. When the dependency is Nothing, no refresh happens,
    ''' but client state is still updated.
    ''' </summary>
    Private Sub TabControl_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TabControl.SelectedIndexChanged
        TeamQTrace.TraceDebug(String.Concat(System.Reflection.MethodBase.GetCurrentMethod().Name) _
                & " Index=" & TabControl.SelectedIndex.ToString _
                & ", Tab=" & TabControl.SelectedTab.Name)
        Try
            If TabControl.SelectedTab.Equals(TabPageAgents) Then
                If m_AgentsDependency IsNot Nothing Then
                    RemoveHandler m_AgentsDependency.OnChange, AddressOf AgentsDependency_OnChange
                    prvRefreshAgentGridData(True)
                End If
            Else
                If m_CallQueueDependency IsNot Nothing Then
                    RemoveHandler m_CallQueueDependency.OnChange, AddressOf CallQueueDependency_OnChange
                    prvRefreshCallQueueGridData(True)
                End If
            End If
            prvSetClientState()
        Catch ex As Exception
            ' Load errors are shown as a warning. If the connection is found closed afterwards, a
            ' reconnect is started.
            ClientFormGlobals.MessageDialog(ex.Message, "Data Refresh Error", MessageBoxForm.MessageButtonConstants.OkOnly, MessageBoxForm.MessageIconConstants.Warning, FormStartPosition.CenterParent, False)
            If (m_objDB.Connection.State = ConnectionState.Closed) Then
                prvInitiateDatabaseReconnect()
            End If
        End Try
    End Sub
#End Region
#Region "Menus"
    ''' <summary>
    ''' Toggles the connection. With no data object, it connects and loads the administrator and
    ''' supervisor roles. Otherwise it closes every open management form and the notes form, stops
    ''' the connection and clears both role flags. The wait cursor is reset on both the success and
    ''' error paths. prvSetClientState runs only on success.
    ''' </summary>
    Private Sub FileConnectToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FileConnectToolStripMenuItem.Click
        TeamQTrace.TraceDebug(String.Concat(System.Reflection.MethodBase.GetCurrentMethod().Name))
        Try
            Cursor.Hide()
            Cursor.Current = Cursors.WaitCursor
            Cursor.Show()
            If m_objDB Is Nothing Then
                prvStartDatabaseConnection()
                ' If m_objDB is still Nothing after prvStartDatabaseConnection, the resulting
                ' exception goes to the Catch below and is shown in the message box. The
                ' administrator flag is copied to m_Agent as well, while the supervisor flag stays
                ' on the form only.
                m_AgentIsAdministrator = m_objDB.IsAdministrator("")
                m_Agent.IsAdministrator = m_AgentIsAdministrator
                m_AgentIsSupervisor = m_objDB.HasSupervisorRole("")
            Else
                ' Close any manage forms before disconnecting from database
                If m_ManageAgentsForm IsNot Nothing AndAlso Not m_ManageAgentsForm.IsDisposed Then
                    m_ManageAgentsForm.Close()
                End If
                If m_ManageBusyCodesForm IsNot Nothing AndAlso Not m_ManageBusyCodesForm.IsDisposed Then
                    m_ManageBusyCodesForm.Close()
                End If
                If m_ManageLogsForm IsNot Nothing AndAlso Not m_ManageLogsForm.IsDisposed Then
                    m_ManageLogsForm.Close()
                End If
                If m_ManageRecordingsForm IsNot Nothing AndAlso Not m_ManageRecordingsForm.IsDisposed Then
                    m_ManageRecordingsForm.Close()
                End If
                If m_ManageTeamsForm IsNot Nothing AndAlso Not m_ManageTeamsForm.IsDisposed Then
                    m_ManageTeamsForm.Close()
                End If
                If m_ManageUsersForm IsNot Nothing AndAlso Not m_ManageUsersForm.IsDisposed Then
                    m_ManageUsersForm.Close()
                End If
                If m_CallNotesForm IsNot Nothing AndAlso Not m_CallNotesForm.IsDisposed Then
                    m_CallNotesForm.Close()
                End If
                prvStopDatabaseConnection()
                m_AgentIsAdministrator = False
                m_Agent.IsAdministrator = m_AgentIsAdministrator
                m_AgentIsSupervisor = False
            End If
            Cursor.Hide()
            Cursor.Current = Cursors.Default
            Cursor.Show()
            prvSetClientState()
        Catch ex As Exception
            Cursor.Hide()
            Cursor.Current = Cursors.Default
            Cursor.Show()
            MessageBox.Show(ex.Message, My.Application.Info.AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    Private Sub FileExitToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FileExitToolStripMenuItem.Click
        TeamQTrace.TraceDebug(String.Concat(System.Reflection.MethodBase.GetCurrentMethod().Name))
        Me.Close()
    End Sub
    Private Sub FileLogonToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FileLogonToolStripMenuItem.Click
        TeamQTrace.TraceDebug(String.Concat(System.Reflection.MethodBase.GetCurrentMethod().Name))
        prvAgentLogon()
    End Sub
    Private Sub FileLogoffToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FileLogoffToolStripMenuItem.Click
        TeamQTrace.TraceDebug(String.Concat(System.Reflection.MethodBase.GetCurrentMethod().Name))
        prvAgentLogoff()
    End Sub
    ''' <summary>
    ''' Shows the settings dialog modally with the product name, platform name and data object. The
    ''' code after ShowDialog runs however the dialog was closed, and Using disposes the dialog
    ''' afterwards.
    ''' </summary>
    Private Sub FileSettingsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FileSettingsToolStripMenuItem.Click
        Try
            Using sf As New SettingsForm
                With sf
                    .ApplicationName = m_productName
                    .PlatformName = m_platformName
                    .DesktopData = m_objDB
                End With
                sf.ShowDialog(Me)
                ' Tracing is stopped and restarted so that changed trace settings take effect.
                TeamQTrace.TraceStop()
                prvStartTracing()
                ' With EnableCellSelect on, all three grids use RowHeaderSelect, so single cells
                ' can be selected. Otherwise they use FullRowSelect, where a click selects the
                ' whole row.
                If My.Settings.EnableCellSelect = True Then
                    DataGridViewAgents.SelectionMode = DataGridViewSelectionMode.RowHeaderSelect
                    DataGridViewCalls.SelectionMode = DataGridViewSelectionMode.RowHeaderSelect
                    DataGridViewCallbacks.SelectionMode = DataGridViewSelectionMode.RowHeaderSelect
                Else
                    DataGridViewAgents.SelectionMode = DataGridViewSelectionMode.FullRowSelect
                    DataGridViewCalls.SelectionMode = DataGridViewSelectionMode.FullRowSelect
                    DataGridViewCallbacks.SelectionMode = DataGridViewSelectionMode.FullRowSelect
                End If
                prvSetClientState()
            End Using
        Catch ex As Exception
            prvCommonExceptionHandler(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Switches tabs only. The data refresh comes from SelectedIndexChanged, which is not raised
    ''' when the tab is already selected.
    ''' </summary>
    Private Sub ViewCallQueueToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ViewCallQueueToolStripMenuItem.Click
        TabControl.SelectTab(TabPageCalls)
    End Sub
    Private Sub ViewAgentStatusToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ViewAgentStatusToolStripMenuItem.Click
        TabControl.SelectTab(TabPageAgents)
    End Sub
    Private Sub ViewCallbackQueueToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ViewCallbackQueueToolStripMenuItem.Click
        TabControl.SelectTab(TabPageCallbacks)
    End Sub
#End Region
End Class
