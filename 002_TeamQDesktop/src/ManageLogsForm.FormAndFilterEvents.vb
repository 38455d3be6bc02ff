Option Explicit On
Option Strict On

''' --------------------------------------------------------------------------------------
''' <summary>
''' Partial TeamQDesktop.ManageLogsForm class provides Manage Logs form functionality.
''' </summary>
''' --------------------------------------------------------------------------------------
Partial Public Class ManageLogsForm
    Inherits System.Windows.Forms.Form

    ' Queue Log tab controls

    ''' ----------------------------------------------
    ''' <summary>
    ''' Gets or sets the database connection string.
    ''' </summary>
    ''' ----------------------------------------------
    Friend Property DatabaseConnectionString() As String
        Get
            Return m_ConnectionString
        End Get
        Set(ByVal value As String)
            m_ConnectionString = value
        End Set
    End Property

    ''' ----------------------------------------------
    ''' <summary>
    ''' Gets or sets whether the current user is an administrator.
    ''' </summary>
    ''' ----------------------------------------------
    Friend Property UserIsAdministrator() As Boolean
        Get
            Return m_UserIsAdministrator
        End Get
        Set(ByVal value As Boolean)
            ' This is read only in ManageLogsForm_Shown, which disables ButtonPurge when it is
            ' False. It has to be set before the form is shown, because changing it later does not
            ' touch the button, and no shown code re-enables the button.
            m_UserIsAdministrator = value
        End Set
    End Property

    ''' ----------------------------------------------
    ''' <summary>
    ''' Gets or sets the supervisor agent GUID.
    ''' </summary>
    ''' ----------------------------------------------
    Public Property SupervisorAgentGUID() As Guid
        Get
            Return m_SupervisorGuid
        End Get
        Set(ByVal value As Guid)
            m_SupervisorGuid = value
        End Set
    End Property

    ''' ----------------------------------------------
    ''' <summary>
    ''' Handle the Form Load event.
    ''' </summary>
    ''' ----------------------------------------------
    Private Sub ManageLogsForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Load only configures controls and resets the prior index fields. No data is read until
        ' Shown.
        TeamQTrace.TraceVerbose(System.Reflection.MethodInfo.GetCurrentMethod().Name)

        ' Set form properties
        Me.Text = "Manage Log Files"
        Me.Icon = My.Resources.CM_Logs
        Me.MinimumSize = New Size(389, 265)

        ' Create ToolTip object to use for form controls
        Me.m_FormToolTips = New ToolTip()

        ' Create help provider and set its help namespace to the help file name
        Me.m_FormHelpProvider = New HelpProvider()
        With Me.m_FormHelpProvider
            ' This is the same help file and topic as ButtonHelp_Click. F1 on the form and the
            ' Help button open the same topic only while both places use matching values.
            .HelpNamespace = "TeamQDesktop.chm"
            .SetHelpNavigator(Me, HelpNavigator.TopicId)
            ' With HelpNavigator.TopicId the topic number is given as a string keyword.
            .SetHelpKeyword(Me, "1530")
            .SetShowHelp(Me, True)
        End With

        ' Configure the Call Log context menu
        prvConfigureCallLogToolStrip()

        ' Configure the Agent Log context menu
        prvConfigureAgentLogToolStrip()

        ' Configure the Queue Log context menu
        prvConfigureQueueLogToolStrip()

        ' Configure the Call Log DataGridView object
        prvConfigureCallLogGrid()

        ' Configure the Agent Log DataGridView object
        prvConfigureAgentLogGrid()

        ' Configure the Queue Log DataGridView object
        prvConfigureQueueLogGrid()

        ' set the prior date range combo box index value to zero
        m_PriorAgentLogDateRangeIndex = 0
        ' Zero is the index a rejected date range choice falls back to until a range has been
        ' accepted on that tab.
        m_PriorCallLogDateRangeIndex = 0
        m_PriorQueueLogDateRangeIndex = 0

        ' set the prior row selected values to (-1)
        m_PriorCallLogSelectedRowIndex = (-1)
        ' -1 marks that no row has been selected yet, since valid row indexes start at 0.
        m_PriorQueueLogSelectedRowIndex = (-1)

    End Sub

    ''' ----------------------------------------------
    ''' <summary>
    ''' Handle the Form Shown event.
    ''' </summary>
    ''' ----------------------------------------------
    Private Sub ManageLogsForm_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown

        ' Data loading runs in Shown rather than Load. Shown runs after Load has configured the
        ' tool strips and grids and after the form is first displayed, so the wait cursor appears
        ' over a visible form.
        TeamQTrace.TraceVerbose(System.Reflection.MethodInfo.GetCurrentMethod().Name)

        ' Initialze the text, visibility, and enabled properties of the progress bar
        ProgressBarExport.Visible = False

        ' Use try block to catch any unhandled exceptions
        Try

            ' Change cursor to show the application is working
            Cursor.Current = Cursors.WaitCursor
            ' Cursor.Current keeps the wait cursor only while this handler keeps the UI thread
            ' busy, and it reverts once messages are processed again.
            Cursor.Show()

            ' See if the current user is not an administrator
            If Not m_UserIsAdministrator Then

                ' Disable the Purge Logs button
                ButtonPurge.Enabled = False

            End If

            ' Initialize database objects used to populate the grids
            prvInitializeDatabaseObjects()

            ' Fill the internal variables used to process date/time range values
            prvInitializeDateValues()


            ' Fetch the call log data values in the selected date range and
            ' populate the call log data table
            ComboBoxCallLogDateRange.SelectedIndex = 2
            ' SelectionChangeCommitted is raised only by user action, not by setting SelectedIndex
            ' in code, so the handler is called directly. It sets the dates and fills the call log
            ' table for the entry at index 2, and the fill runs before the grid is bound on the
            ' next line.
            ComboBoxCallLogDateRange_SelectionChangeCommitted(ComboBoxCallLogDateRange, New System.EventArgs)

            ' Bind the Call Log data source to the datagrid
            DataGridViewCallLog.DataSource = m_CallLogBindingSource

            ' See if a cell is selected in the datagrid
            If DataGridViewCallLog.CurrentCell IsNot Nothing Then

                With DataGridViewCallLog.CurrentCell

                    ' RowEnter is called by hand with the current cell's column and row, so the
                    ' row-entry handling runs for the row the binding selected, as if the user had
                    ' entered it. When the table has no rows CurrentCell is Nothing and this is
                    ' skipped.
                    DataGridViewCallLog_RowEnter(DataGridViewCallLog,
                                                 New DataGridViewCellEventArgs(.ColumnIndex, .RowIndex))

                End With

            End If

            ' Reset filters to show all data values
            prvResetCallLogFilters()

            ' Adjust the column widths in the datagrid to show the maximum cell value plus a buffer
            prvAdjustGridColumnWidths(DataGridViewCallLog)

            ' Change cursor to show the form is ready
            Cursor.Current = Cursors.Default
            Cursor.Show()

        Catch ex As Exception

            ' Reset the cursor to the default
            Cursor.Current = Cursors.Default
            ' The cursor is reset in both the normal and the error path because there is no
            ' Finally block.
            Cursor.Show()

            ' Any failure while loading is traced, written to the event log and shown. The form
            ' stays open with whatever was loaded before the exception.
            TeamQTrace.TraceError(ex.Message, -1)
            TeamQTrace.LogEvent(ex.Message, EventLogEntryType.Error)
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try

    End Sub

    ''' ----------------------------------------------
    ''' <summary>
    ''' Handles the ResizeEnd event for TeamQDesktop.ManageLogsForm.
    ''' </summary>
    ''' ----------------------------------------------
    Private Sub ManageLogsForm_ResizeEnd(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ResizeEnd
        ' This only traces the final size after a resize. The lower size limit is the MinimumSize
        ' set in Load.
        TeamQTrace.TraceVerbose(System.Reflection.MethodInfo.GetCurrentMethod().Name &
                                " Width=" & Me.Width.ToString() &
                                ", Height=" & Me.Height.ToString())
    End Sub

    ''' ----------------------------------------------------------------
    ''' <summary>
    ''' Handle the "Export To File" button Click event.
    ''' </summary>
    ''' ----------------------------------------------------------------
    Private Sub ButtonExport_Click(sender As Object, e As EventArgs) Handles ButtonExport.Click

        TeamQTrace.TraceVerbose(System.Reflection.MethodInfo.GetCurrentMethod().Name)

        ' Export, Refresh and Purge all use this tab dispatch. The Call Log and Agent Log pages
        ' are matched explicitly and every other page falls to the Queue Log branch.
        If TabControlLogs.SelectedTab Is TabPageCallLog Then

            prvExportCallLogData()

        ElseIf TabControlLogs.SelectedTab Is TabPageAgentLog Then

            prvExportAgentLogData()

        Else

            ' This is reached for every page that is neither the call log nor the agent log page.
            prvExportQueueLogData()

        End If

    End Sub

    ''' ---------------------------------------------------------------------
    ''' <summary>
    ''' Handle the Refresh Data button Click event.
    ''' </summary>
    ''' ---------------------------------------------------------------------
    Private Sub ButtonRefresh_Click(sender As Object,
                                    e As EventArgs) Handles ButtonRefresh.Click

        TeamQTrace.TraceVerbose(System.Reflection.MethodInfo.GetCurrentMethod().Name)

        ' Refresh uses the same dispatch as Export and Purge, so any page other than Call Log or
        ' Agent Log refreshes the queue log.
        If TabControlLogs.SelectedTab Is TabPageCallLog Then

            prvRefreshCallLogData()

        ElseIf TabControlLogs.SelectedTab Is TabPageAgentLog Then

            prvRefreshAgentLogData()

        Else

            prvRefreshQueueLogData()

        End If
    End Sub

    ''' ---------------------------------------------------------------------
    ''' <summary>
    ''' Handle the Purge Logs button Click event.
    ''' </summary>
    ''' ---------------------------------------------------------------------
    Private Sub ButtonPurge_Click(sender As Object, e As EventArgs) Handles ButtonPurge.Click

        ' Whether purging is reachable depends on ButtonPurge.Enabled, which Shown clears for
        ' non-administrators. This handler only dispatches by tab.
        TeamQTrace.TraceVerbose(System.Reflection.MethodInfo.GetCurrentMethod().Name)

        ' Delete log file records based on current date range and filter selection
        If TabControlLogs.SelectedTab Is TabPageCallLog Then

            prvPurgeCallLogData()

        ElseIf TabControlLogs.SelectedTab Is TabPageAgentLog Then

            prvPurgeAgentLogData()

        Else

            ' This branch is reached for any tab that is neither the call log nor the agent log
            ' page, so another tab page would purge queue log data unless it gets its own branch.
            prvPurgeQueueLogData()

        End If

    End Sub

    ''' ----------------------------------------------------------------
    ''' <summary>
    ''' Handle the Close button Click event.
    ''' </summary>
    ''' ----------------------------------------------------------------
    Private Sub ButtonClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonClose.Click

        TeamQTrace.TraceVerbose(System.Reflection.MethodInfo.GetCurrentMethod().Name)

        ' Call the Form Close method
        Me.Close()

    End Sub

    ''' ----------------------------------------------------------------
    ''' <summary>
    ''' Handle the Help button Click event.
    ''' </summary>
    ''' ----------------------------------------------------------------
    Private Sub ButtonHelp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonHelp.Click

        ' The file name and topic here have to match the HelpNamespace and SetHelpKeyword values
        ' set in ManageLogsForm_Load.
        Help.ShowHelp(Me,
                      "TeamQDesktop.chm",
                      HelpNavigator.TopicId,
                      "1530")

    End Sub

    ''' ----------------------------------------------------------------------
    ''' <summary>
    ''' Handle the Reset Filters button Click event.
    ''' </summary>
    ''' ----------------------------------------------------------------------
    Private Sub ButtonResetAgentLogFilter_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonResetAgentLogFilter.Click

        ' Each Reset Filters button resets only the filters of its own tab.
        TeamQTrace.TraceVerbose(System.Reflection.MethodInfo.GetCurrentMethod().Name)

        ' Enable all combobox controls and reset filters on data bound to
        ' to data bound to the datagridviews
        prvResetAgentLogFilters()

    End Sub

    ''' ----------------------------------------------------------------------
    ''' <summary>
    ''' Handle the Reset Filters button Click event.
    ''' </summary>
    ''' ----------------------------------------------------------------------
    Private Sub ButtonResetCallLogFilter_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonResetCallLogFilter.Click

        TeamQTrace.TraceVerbose(System.Reflection.MethodInfo.GetCurrentMethod().Name)

        ' Enable all combobox controls and reset filters on data bound to
        ' to data bound to the datagridviews
        prvResetCallLogFilters()

    End Sub

    ''' ----------------------------------------------------------------------
    ''' <summary>
    ''' Handle the Reset Filters button Click event.
    ''' </summary>
    ''' ----------------------------------------------------------------------
    Private Sub ButtonResetQueueLogFilter_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonResetQueueLogFilter.Click

        TeamQTrace.TraceVerbose(System.Reflection.MethodInfo.GetCurrentMethod().Name)

        ' Enable all combobox controls and reset filters on data bound to
        ' to data bound to the datagridviews
        prvResetQueueLogFilters()

    End Sub

    ''' ------------------------------------------------------------------------
    ''' <summary>
    ''' Handle the Agent Call Type ComboBox change committed event.
    ''' </summary>
    ''' ------------------------------------------------------------------------
    Private Sub ComboBoxAgentCallType_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles ComboBoxAgentCallType.SelectionChangeCommitted

        ' Type and status filters pass the combo box SelectedValue with True, while the ID filters
        ' pass the Id of a ComboBoxListItem2 with False. New filters should follow the same split.
        TeamQTrace.TraceVerbose(System.Reflection.MethodInfo.GetCurrentMethod().Name)

        ' See if the comboboxitem is not nothing
        If ComboBoxAgentCallType.SelectedItem IsNot Nothing Then

            ' Add the call type filter to the Agent Log binding source
            prvAddAgentLogFilterValue("[CallType]", ComboBoxAgentCallType.SelectedValue.ToString(), True)

        End If

    End Sub

    ''' ------------------------------------------------------------------------
    ''' <summary>
    ''' Handle the Call Log Agent ID ComboBox change committed event.
    ''' </summary>
    ''' ------------------------------------------------------------------------
    Private Sub ComboBoxAgentID_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles ComboBoxAgentID.SelectionChangeCommitted

        ' Despite its name, ComboBoxAgentID belongs to the Call Log tab and filters the call log
        ' binding source. The agent log uses ComboBoxAgentLogAgentID.
        TeamQTrace.TraceVerbose(System.Reflection.MethodInfo.GetCurrentMethod().Name)

        ' See if the comboboxitem is not nothing
        If ComboBoxAgentID.SelectedItem IsNot Nothing Then

            ' Add the agent ID filter to the Call Log binding source
            prvAddCallLogFilterValue("[AgentID]", DirectCast(ComboBoxAgentID.SelectedItem, ClientFormGlobals.ComboBoxListItem2(Of String, String)).Id, False)

        End If

    End Sub

    ''' ------------------------------------------------------------------------
    ''' <summary>
    ''' Handle the Agent Log ComboBox DropDown Closed event.
    ''' </summary>
    ''' ------------------------------------------------------------------------
    Private Sub ComboBoxAgentLog_DropDownClosed(sender As Object, e As EventArgs) Handles ComboBoxAgentLogDateRange.DropDownClosed, ComboBoxAgentLogTeamID.DropDownClosed, ComboBoxAgentLogAgentID.DropDownClosed, ComboBoxAgentStatus.DropDownClosed, ComboBoxAgentLogQueueID.DropDownClosed, ComboBoxAgentCallType.DropDownClosed

        ' Return focus to the Agent Log grid
        Me.DataGridViewAgentLog.Focus()

    End Sub

    ''' ------------------------------------------------------------------------
    ''' <summary>
    ''' Handle the Agent Call Log ComboxBox date range selection change event.
    ''' </summary>
    ''' ------------------------------------------------------------------------
    Private Sub ComboBoxAgentLogDateRange_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles ComboBoxAgentLogDateRange.SelectionChangeCommitted

        ' This flow is shared with the call and queue log handlers. When prvSetStartEndDates
        ' returns True, the index becomes the new prior index and the table is refilled. When it
        ' returns False, which the existing comment ties to the date range dialog, nothing is
        ' refilled and the combo box goes back to the last accepted index. Setting SelectedIndex
        ' in code does not raise SelectionChangeCommitted, so that restore does not re-enter this
        ' handler.
        TeamQTrace.TraceVerbose(System.Reflection.MethodInfo.GetCurrentMethod().Name &
                                " Index=" & Me.ComboBoxAgentLogDateRange.SelectedIndex.ToString())

        ' Get the selected range and update date variables
        If prvSetStartEndDates(Me.ComboBoxAgentLogDateRange.SelectedIndex,
                               m_AgentLogStartDate,
                               m_AgentLogEndDate,
                               m_AgentLogMinDate,
                               m_AgentLogMaxDate) Then

            ' Since the date range selection did not open the date range dialog,
            ' update the PriorDateRangeIndex property with the new index value
            m_PriorAgentLogDateRangeIndex = Me.ComboBoxAgentLogDateRange.SelectedIndex

            ' Fill the agent log data table
            prvFillAgentLogTable()

        Else

            ' Restore the prior date range ComboBox selected index
            Me.ComboBoxAgentLogDateRange.SelectedIndex = m_PriorAgentLogDateRangeIndex

        End If

    End Sub

    ''' ------------------------------------------------------------------------
    ''' <summary>
    ''' Handle the Agent Log Agent ID ComboBox change committed event.
    ''' </summary>
    ''' ------------------------------------------------------------------------
    Private Sub ComboBoxAgentLogAgentID_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles ComboBoxAgentLogAgentID.SelectionChangeCommitted

        ' The selected item has to be a ComboBoxListItem2(Of String, String), because any other
        ' item type makes the DirectCast throw.
        TeamQTrace.TraceVerbose(System.Reflection.MethodInfo.GetCurrentMethod().Name)

        ' See if the comboboxitem is not nothing
        If ComboBoxAgentLogAgentID.SelectedItem IsNot Nothing Then

            ' Add the agent ID filter to the Agent Log binding source
            prvAddAgentLogFilterValue("[AgentID]", DirectCast(ComboBoxAgentLogAgentID.SelectedItem, ClientFormGlobals.ComboBoxListItem2(Of String, String)).Id, False)

        End If

    End Sub

    ''' ------------------------------------------------------------------------
    ''' <summary>
    ''' Handle the Agent Log Team ID ComboBox change committed event.
    ''' </summary>
    ''' ------------------------------------------------------------------------
    Private Sub ComboBoxAgentLogTeamID_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles ComboBoxAgentLogTeamID.SelectionChangeCommitted

        TeamQTrace.TraceVerbose(System.Reflection.MethodInfo.GetCurrentMethod().Name)

        ' See if the comboboxitem is not nothing
        If ComboBoxAgentLogTeamID.SelectedItem IsNot Nothing Then

            ' Add the team ID filter to the Agent Log binding source
            prvAddAgentLogFilterValue("[TeamID]", DirectCast(ComboBoxAgentLogTeamID.SelectedItem,
                                                             ClientFormGlobals.ComboBoxListItem2(Of String, String)).Id, False)

        End If
    End Sub

    ''' ------------------------------------------------------------------------
    ''' <summary>
    ''' Handle the Agent Log Queue ID ComboBox change committed event.
    ''' </summary>
    ''' ------------------------------------------------------------------------
    Private Sub ComboBoxAgentLogQueueID_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles ComboBoxAgentLogQueueID.SelectionChangeCommitted

        TeamQTrace.TraceVerbose(System.Reflection.MethodInfo.GetCurrentMethod().Name)

        ' See if the comboboxitem is not nothing
        If ComboBoxAgentLogQueueID.SelectedItem IsNot Nothing Then

            ' Add the queue ID filter to the Agent Log binding source
            prvAddAgentLogFilterValue("[QueueID]", DirectCast(ComboBoxAgentLogQueueID.SelectedItem,
                                                             ClientFormGlobals.ComboBoxListItem2(Of String,
                                                                                                 String)).Id, False)

        End If
    End Sub


    ''' ------------------------------------------------------------------------
    ''' <summary>
    ''' Handle the Agent Status ComboBox change committed event.
    ''' </summary>
    ''' ------------------------------------------------------------------------
    Private Sub ComboBoxAgentStatus_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles ComboBoxAgentStatus.SelectionChangeCommitted
        ' The agent status filter uses SelectedValue rather than an item Id, like the call type
        ' filters.
        TeamQTrace.TraceVerbose(System.Reflection.MethodInfo.GetCurrentMethod().Name)
        ' See if the comboboxitem is not nothing
        If ComboBoxAgentStatus.SelectedItem IsNot Nothing Then
            ' Add the agent status filter to the Agent Log binding source
            prvAddAgentLogFilterValue("[AgentStatus]",
                                 ComboBoxAgentStatus.SelectedValue.ToString(),
                                 True)
        End If
    End Sub

    ''' ------------------------------------------------------------------------
    ''' <summary>
    ''' Handle the Queue Log ComboxBox date range selection change event.
    ''' </summary>
    ''' ------------------------------------------------------------------------
    Private Sub ComboBoxQueueLogDateRange_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles ComboBoxQueueLogDateRange.SelectionChangeCommitted

        ' Same rule as the agent log handler: only an accepted range updates
        ' m_PriorQueueLogDateRangeIndex and refills the table, and a rejected one restores the
        ' prior index without refilling.
        TeamQTrace.TraceVerbose(System.Reflection.MethodInfo.GetCurrentMethod().Name &
                                " Index=" & Me.ComboBoxQueueLogDateRange.SelectedIndex.ToString())

        ' Get the selected range and update date variables
        If prvSetStartEndDates(Me.ComboBoxQueueLogDateRange.SelectedIndex,
                               m_QueueLogStartDate,
                               m_QueueLogEndDate,
                               m_QueueLogMinDate,
                               m_QueueLogMaxDate) Then

            ' Since the date range selection did not open the date range dialog,
            ' update the PriorDateRangeIndex property with the new index value
            m_PriorQueueLogDateRangeIndex = Me.ComboBoxQueueLogDateRange.SelectedIndex

            ' Fill the queue log data table
            prvFillQueueLogTable()

        Else

            ' Restore the prior date range ComboBox selected index
            Me.ComboBoxQueueLogDateRange.SelectedIndex = m_PriorQueueLogDateRangeIndex

        End If

    End Sub


    ''' ------------------------------------------------------------------------
    ''' <summary>
    ''' Handle the Queue Log ComboBox DropDown Closed event.
    ''' </summary>
    ''' ------------------------------------------------------------------------
    Private Sub ComboBoxQueueLog_DropDownClosed(sender As Object, e As EventArgs) Handles ComboBoxQueueLogCallEndStatus.DropDownClosed, ComboBoxQueueLogAgentID.DropDownClosed, ComboBoxQueueLogTeamID.DropDownClosed, ComboBoxQueueLogDateRange.DropDownClosed, ComboBoxQueueLogQueueID.DropDownClosed

        ' Return focus to the Queue Log grid
        Me.DataGridViewQueueLog.Focus()

    End Sub

    ''' ------------------------------------------------------------------------
    ''' <summary>
    ''' Handle the Queue Log Agent ID ComboBox change committed event.
    ''' </summary>
    ''' ------------------------------------------------------------------------
    Private Sub ComboBoxQueueLogAgentID_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles ComboBoxQueueLogAgentID.SelectionChangeCommitted

        TeamQTrace.TraceVerbose(System.Reflection.MethodInfo.GetCurrentMethod().Name)

        ' See if the combobox item is not nothing
        If ComboBoxQueueLogAgentID.SelectedItem IsNot Nothing Then

            ' Add the agent ID filter to the Queue Log binding source
            prvAddQueueLogFilterValue("[AgentID]", DirectCast(ComboBoxQueueLogAgentID.SelectedItem, ClientFormGlobals.ComboBoxListItem2(Of String, String)).Id, False)

        End If

    End Sub

    ''' ------------------------------------------------------------------------
    ''' <summary>
    ''' Handle the Queue Log Team ID ComboBox change committed event.
    ''' </summary>
    ''' ------------------------------------------------------------------------
    Private Sub ComboBoxQueueLogTeamID_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles ComboBoxQueueLogTeamID.SelectionChangeCommitted

        TeamQTrace.TraceVerbose(System.Reflection.MethodInfo.GetCurrentMethod().Name)

        ' See if the combobox item is not nothing
        If ComboBoxQueueLogTeamID.SelectedItem IsNot Nothing Then

            ' Add the Team ID filter to the Queue Log binding source
            prvAddQueueLogFilterValue("[TeamID]", DirectCast(ComboBoxQueueLogTeamID.SelectedItem, ClientFormGlobals.ComboBoxListItem2(Of String, String)).Id, False)

        End If

    End Sub

    ''' ------------------------------------------------------------------------
    ''' <summary>
    ''' Handle the Queue Log Queue ID ComboBox change committed event.
    ''' </summary>
    ''' ------------------------------------------------------------------------
    Private Sub ComboBoxQueueLogQueueID_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles ComboBoxQueueLogQueueID.SelectionChangeCommitted

        TeamQTrace.TraceVerbose(System.Reflection.MethodInfo.GetCurrentMethod().Name)

        ' See if the combobox item is not nothing
        If ComboBoxQueueLogQueueID.SelectedItem IsNot Nothing Then

            ' Add the Queue ID filter to the Queue Log binding source
            prvAddQueueLogFilterValue("[QueueID]", DirectCast(ComboBoxQueueLogQueueID.SelectedItem, ClientFormGlobals.ComboBoxListItem2(Of String, String)).Id, False)

        End If

    End Sub

    ''' ------------------------------------------------------------------------
    ''' <summary>
    ''' Handle the Queue Log Call End Status ComboBox change committed event.
    ''' </summary>
    ''' ------------------------------------------------------------------------
    Private Sub ComboBoxQueueLogCallEndStatus_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles ComboBoxQueueLogCallEndStatus.SelectionChangeCommitted

        ' The column here is [CallEndStatus], not the [EndStatus] used by the call log status
        ' filter.
        TeamQTrace.TraceVerbose(System.Reflection.MethodInfo.GetCurrentMethod().Name)

        ' See if the combobox item is not nothing
        If ComboBoxQueueLogCallEndStatus.SelectedItem IsNot Nothing Then

            ' Add the call end status filter to the Queue Log binding source
            prvAddQueueLogFilterValue("[CallEndStatus]", ComboBoxQueueLogCallEndStatus.SelectedValue.ToString(), True)

        End If

    End Sub

    ''' ------------------------------------------------------------------------
    ''' <summary>
    ''' Handle the Call Log ComboBox DropDown Closed event.
    ''' </summary>
    ''' ------------------------------------------------------------------------
    Private Sub ComboBoxCallLog_DropDownClosed(sender As Object, e As EventArgs) Handles ComboBoxCallStatus.DropDownClosed, ComboBoxAgentID.DropDownClosed, ComboBoxTeamID.DropDownClosed, ComboBoxCallLogDateRange.DropDownClosed, ComboBoxQueueID.DropDownClosed, ComboBoxCallType.DropDownClosed

        ' Return focus to the Call Log grid
        Me.DataGridViewCallLog.Focus()

    End Sub

    ''' ------------------------------------------------------------------------
    ''' <summary>
    ''' Handle the Call Log ComboxBox date range selection change event.
    ''' </summary>
    ''' ------------------------------------------------------------------------
    Private Sub ComboBoxCallLogDateRange_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles ComboBoxCallLogDateRange.SelectionChangeCommitted

        ' This is also called directly from ManageLogsForm_Shown to load the first range. Only an
        ' accepted range updates m_PriorCallLogDateRangeIndex and refills the table.
        TeamQTrace.TraceVerbose(System.Reflection.MethodInfo.GetCurrentMethod().Name &
                                " Index=" & Me.ComboBoxCallLogDateRange.SelectedIndex.ToString())

        ' Get the selected range and update date variables
        If prvSetStartEndDates(Me.ComboBoxCallLogDateRange.SelectedIndex,
                               m_CallLogStartDate,
                               m_CallLogEndDate,
                               m_CallLogMinDate,
                               m_CallLogMaxDate) Then

            ' Since the date range selection did not open the date range dialog,
            ' update the PriorDateRangeIndex property with the new index value
            m_PriorCallLogDateRangeIndex = Me.ComboBoxCallLogDateRange.SelectedIndex

            ' Fill the call log data table
            prvFillCallLogTable()

        Else

            ' Restore the prior date range ComboBox selected index
            Me.ComboBoxCallLogDateRange.SelectedIndex = m_PriorCallLogDateRangeIndex

        End If

    End Sub

    ''' ------------------------------------------------------------------------
    ''' <summary>
    ''' Handle the Call Status ComboBox change committed event.
    ''' </summary>
    ''' ------------------------------------------------------------------------
    Private Sub ComboBoxCallStatus_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles ComboBoxCallStatus.SelectionChangeCommitted
        ' The call log status filter uses the [EndStatus] column, while the queue log equivalent
        ' uses [CallEndStatus].
        TeamQTrace.TraceVerbose(System.Reflection.MethodInfo.GetCurrentMethod().Name)
        ' See if the comboboxitem is not nothing
        If ComboBoxCallStatus.SelectedItem IsNot Nothing Then
            ' Add the call status filter to the Call Log binding source
            prvAddCallLogFilterValue("[EndStatus]",
                                 ComboBoxCallStatus.SelectedValue.ToString(),
                                 True)
        End If
    End Sub

    ''' ------------------------------------------------------------------------
    ''' <summary>
    ''' Handle the Call Log Call Type ComboBox change committed event.
    ''' </summary>
    ''' ------------------------------------------------------------------------
    Private Sub ComboBoxCallType_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles ComboBoxCallType.SelectionChangeCommitted

        TeamQTrace.TraceVerbose(System.Reflection.MethodInfo.GetCurrentMethod().Name)

        ' See if the combobox item is not nothing
        If ComboBoxCallType.SelectedItem IsNot Nothing Then

            ' Add the call type filter to the Call Log binding source
            prvAddCallLogFilterValue("[CallType]", ComboBoxCallType.SelectedValue.ToString(), True)

        End If

    End Sub

    ''' ------------------------------------------------------------------------
    ''' <summary>
    ''' Handle the Call Log Queue ID ComboBox change committed event.
    ''' </summary>
    ''' ------------------------------------------------------------------------
    Private Sub ComboBoxQueueID_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles ComboBoxQueueID.SelectionChangeCommitted

        TeamQTrace.TraceVerbose(System.Reflection.MethodInfo.GetCurrentMethod().Name)

        ' See if the combobox item is not nothing
        If ComboBoxQueueID.SelectedItem IsNot Nothing Then

            ' Add the queue ID filter to the Call Log binding source
            prvAddCallLogFilterValue("[QueueID]", DirectCast(ComboBoxQueueID.SelectedItem, ClientFormGlobals.ComboBoxListItem2(Of String, String)).Id, False)

        End If

    End Sub

    ''' ------------------------------------------------------------------------
    ''' <summary>
    ''' Handle the Call Log Team ID ComboBox change committed event.
    ''' </summary>
    ''' ------------------------------------------------------------------------
    Private Sub ComboBoxTeamID_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles ComboBoxTeamID.SelectionChangeCommitted

        TeamQTrace.TraceVerbose(System.Reflection.MethodInfo.GetCurrentMethod().Name)

        ' See if the combobox item is not nothing
        If ComboBoxTeamID.SelectedItem IsNot Nothing Then

            ' Add the Team ID filter to the Call Log binding source
            prvAddCallLogFilterValue("[TeamID]", DirectCast(ComboBoxTeamID.SelectedItem, ClientFormGlobals.ComboBoxListItem2(Of String, String)).Id, False)

        End If

    End Sub

    ''' ------------------------------------------------------------------------
    ''' <summary>
    ''' Handle the Agent Log binding source ListChanged event.
    ''' </summary>
    ''' ------------------------------------------------------------------------
    Private Sub m_AgentLogBindingSource_ListChanged(sender As Object, e As System.ComponentModel.ListChangedEventArgs)

        ' There is no Handles clause, so this runs only once it is attached to
        ' m_AgentLogBindingSource with AddHandler. BindingSource raises Reset when its list is
        ' replaced or its Filter or Sort changes, so the drop-down lists are rebuilt after every
        ' fill and filter change. Single-row changes leave them as they are.
        TeamQTrace.TraceVerbose(System.Reflection.MethodInfo.GetCurrentMethod().Name &
                                " " & e.ListChangedType.ToString())

        ' See if the new binding source was reset
        If e.ListChangedType = System.ComponentModel.ListChangedType.Reset Then

            ' Refresh the drop-down lists
            prvRefreshAgentLogComboBoxItems()

        End If

    End Sub

    ''' ------------------------------------------------------------------------
    ''' <summary>
    ''' Handle the Call Log binding source ListChanged event.
    ''' </summary>
    ''' ------------------------------------------------------------------------
    Private Sub m_CallLogBindingSource_ListChanged(sender As Object, e As System.ComponentModel.ListChangedEventArgs)

        ' This runs only when attached with AddHandler, and only a Reset (a new list, or a Filter
        ' or Sort change) rebuilds the Call Log drop-down lists.
        TeamQTrace.TraceVerbose(System.Reflection.MethodInfo.GetCurrentMethod().Name &
                                " " & e.ListChangedType.ToString())

        ' See if the new binding source was reset
        If e.ListChangedType = System.ComponentModel.ListChangedType.Reset Then

            ' Refresh the drop-down lists
            prvRefreshCallLogComboBoxItems()

        End If

    End Sub

    ''' ------------------------------------------------------------------------
    ''' <summary>
    ''' Handle the Queue Log binding source ListChanged event.
    ''' </summary>
    ''' ------------------------------------------------------------------------
    Private Sub m_QueueLogBindingSource_ListChanged(sender As Object, e As System.ComponentModel.ListChangedEventArgs)

        ' This runs only when attached with AddHandler, and only a Reset rebuilds the Queue Log
        ' drop-down lists.
        TeamQTrace.TraceVerbose(System.Reflection.MethodInfo.GetCurrentMethod().Name &
                                " " & e.ListChangedType.ToString())

        ' See if the new binding source was reset
        If e.ListChangedType = System.ComponentModel.ListChangedType.Reset Then

            ' Refresh the drop-down lists
            prvRefreshQueueLogComboBoxItems()

        End If

    End Sub

End Class
