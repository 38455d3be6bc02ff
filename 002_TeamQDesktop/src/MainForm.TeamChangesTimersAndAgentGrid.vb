Option Explicit On
Option Strict On

Imports System.Threading

Imports System.Data.Common
Imports System.Data.SqlClient

Imports System.Reflection

Imports BELNETIA.TeamQClient

Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

#Region "Memberships Dependency"

    Private Sub MembershipsDependency_OnChange(ByVal sender As Object, ByVal e As System.Data.SqlClient.SqlNotificationEventArgs)

        ' Determine if we need to marshal back to the GUI thread
        If Me.InvokeRequired Then
            Dim EventHandler As New System.Data.SqlClient.OnChangeEventHandler(AddressOf MembershipsDependency_OnChange)
            Dim Args() As Object = {sender, e}
            Me.BeginInvoke(EventHandler, Args)
            Exit Sub
        End If

        Try

            ' SqlDependency raises OnChange at most once, so each notification ends this
            ' subscription and it must be set up again to keep hearing about changes. The "Done"
            ' trace below runs even when the Try fails.
            TeamQTrace.TraceDebug(System.Reflection.MethodBase.GetCurrentMethod().Name & " Info=" & e.Info.ToString & ", Source=" & e.Source.ToString & ", Type=" & e.Type.ToString)

            If (Not m_MembershipsDependency Is Nothing) Then

                ' This dependency object will not fire again. Detaching the handler keeps a later
                ' refresh that attaches to a new dependency from leaving this form referenced by
                ' the spent one.
                RemoveHandler m_MembershipsDependency.OnChange, AddressOf MembershipsDependency_OnChange

                Select Case e.Info
                    ' Restart is handled like a data change because rows may have changed while
                    ' the server was restarting.
                    Case SqlNotificationInfo.Insert, SqlNotificationInfo.Update, SqlNotificationInfo.Delete, SqlNotificationInfo.Restart
                        ' Something may have changed - refresh the data

                        ' The current qActiveMemberships view joins against tblAgents which we are not monitoring, so a change to tblAgents
                        ' may not trigger a change even on the tblMemberships table.  To handle this, we always refresh from here and 
                        ' have tblAgents monitoring set up to manually trigger a TeamsDependency change so that we refresh from there

                        prvRefreshMembershipsData(True)

                        ' The current qActiveMemberships view joins against tblAgents which we are not monitoring, so a change to tblAgents
                        ' may not trigger a change even on the tblMemberships table.  To handle this, we check from here to see if we need
                        ' to refresh the agent grid w/o restting the agent membership register and have tblAgents monitoring set up to 
                        ' manually trigger a TeamsDependency change so that we force the current memberships to set up appropriate monitoring

                        If (Not TabControl.SelectedTab.Equals(TabPageAgents)) Then

                            ' We set it up to monitor for changes on the AgentsDependeny, but if the user is on the agent grid tab, this 
                            ' causes an infinite loop because the OnChages events reset themselves in every case.

                            ' We do NOT want to reset AgentsDependency if the user is currently showing the agent grid tab because it causes
                            ' an infinite loop as the Agent Grid is constantly updated with the Agent Grid's SQLDependency setting

                            RemoveHandler m_AgentsDependency.OnChange, AddressOf AgentsDependency_OnChange

                            ' and refresh the data
                            prvRefreshAgentGridData(True)

                        End If


                    Case SqlNotificationInfo.Error
                        ' A timeout source means the subscription expired without any change. The
                        ' dependency must be created before the command runs, because the
                        ' notification is bound when the command executes.
                        If e.Source = SqlNotificationSource.Timeout Then
                            prvCreateMembershipsSqlDependency()
                            prvProtectedExecuteCommand(m_cmdGetMembershipsNotification)
                        Else
                            ' Any other error source is treated as a lost or broken link to the
                            ' server, and the whole connection is rebuilt.
                            prvInitiateDatabaseReconnect()
                        End If
                    Case SqlNotificationInfo.Unknown
                        If e.Source = SqlNotificationSource.Timeout Then
                            prvCreateMembershipsSqlDependency()
                            prvProtectedExecuteCommand(m_cmdGetMembershipsNotification)
                        Else
                            ' Thrown exceptions land in the generic Catch below, so an unexpected
                            ' notification is traced and shown in the "Data Refresh Error" dialog
                            ' rather than ignored. Invalid (a query that cannot be watched) also
                            ' arrives this way through Case Else.
                            Throw New ApplicationException(System.Reflection.MethodBase.GetCurrentMethod().Name & " Info=" & e.Info.ToString & ", Source=" & e.Source.ToString & ", Type=" & e.Type.ToString)
                        End If
                    Case Else
                        ' A subscription the server refused fires again at once, so only a change resubscribes.
                        If e.Type = System.Data.SqlClient.SqlNotificationType.Change Then
                            prvCreateMembershipsSqlDependency()
                            prvProtectedExecuteCommand(m_cmdGetMembershipsNotification)
                        End If
                        Throw New ApplicationException(System.Reflection.MethodBase.GetCurrentMethod().Name & " Info=" & e.Info.ToString & ", Source=" & e.Source.ToString & ", Type=" & e.Type.ToString)
                End Select
            End If


        Catch exSQL As System.Data.SqlClient.SqlException
            TeamQTrace.TraceError(System.Reflection.MethodBase.GetCurrentMethod().Name & " " & exSQL.Source & " " & exSQL.Message, -1)

            ' We should try to catch Connection refreshed, connection reset, etc errors here and immediately try to reconnect

            If m_objDB.Connection.State = ConnectionState.Closed Then
                prvInitiateDatabaseReconnect()
            End If

        Catch ex As System.Exception
            TeamQTrace.TraceError(System.Reflection.MethodBase.GetCurrentMethod().Name & " " & ex.Source & " " & ex.Message, -1)
            TeamQDesktop.ClientFormGlobals.MessageDialog(ex.Message, "Data Refresh Error", TeamQDesktop.MessageBoxForm.MessageButtonConstants.OkOnly, TeamQDesktop.MessageBoxForm.MessageIconConstants.Exception, System.Windows.Forms.FormStartPosition.CenterParent, False)
        End Try

        TeamQTrace.TraceDebug(System.Reflection.MethodBase.GetCurrentMethod().Name & " Done")

    End Sub

#End Region

#Region "Teams Dependency"

    Private Sub TeamsDependency_OnChange(ByVal sender As Object, ByVal e As System.Data.SqlClient.SqlNotificationEventArgs)

        ' Determine if we need to marshal back to the GUI thread
        If Me.InvokeRequired Then
            Dim EventHandler As New System.Data.SqlClient.OnChangeEventHandler(AddressOf TeamsDependency_OnChange)
            Dim Args() As Object = {sender, e}
            Me.BeginInvoke(EventHandler, Args)
            Exit Sub
        End If


        Try
            TeamQTrace.TraceDebug(System.Reflection.MethodBase.GetCurrentMethod().Name & " Info=" & e.Info.ToString & ", Source=" & e.Source.ToString & ", Type=" & e.Type.ToString)

            If (Not m_TeamsDependency Is Nothing) Then

                RemoveHandler m_TeamsDependency.OnChange, AddressOf TeamsDependency_OnChange

                ' Teams are refreshed before memberships because the memberships view joins
                ' against teams.
                Select Case e.Info
                    Case SqlNotificationInfo.Insert, SqlNotificationInfo.Update, SqlNotificationInfo.Delete, SqlNotificationInfo.Restart
                        ' Something may have changed - refresh the data
                        prvRefreshTeamsData()

                        ' Whenever the teams data changes, we reset the current MemberShip which causes the agent grid to be refreshed which
                        ' is required because the current memberships view joins against teams but we don't reset monitoring (below) because
                        ' we are going to do it right now.
                        RemoveHandler m_MembershipsDependency.OnChange, AddressOf MembershipsDependency_OnChange
                        ' False is used because the memberships handler was detached just above,
                        ' and this handler re-arms it.
                        prvRefreshMembershipsData(False)

                        ' The current qActiveMemberships view joins against tblAgents which we are not monitoring, so a change to tblAgents
                        ' may not trigger a change even on the tblMemberships table.  To handle this, we check from here to see if we need
                        ' to refresh the agent grid w/o restting the agent membership register and have tblAgents monitoring set up to 
                        ' manually trigger a TeamsDependency change so that we force the current memberships to set up appropriate monitoring

                        If (Not TabControl.SelectedTab.Equals(TabPageAgents)) Then

                            ' We set it up to monitor for changes on the AgentsDependeny, but if the user is on the agent grid tab, this 
                            ' causes an infinite loop because the OnChages events reset themselves in every case.

                            ' We do NOT want to reset AgentsDependency if the user is currently showing the agent grid tab because it causes
                            ' an infinite loop as the Agent Grid is constantly updated with the Agent Grid's SQLDependency setting

                            RemoveHandler m_AgentsDependency.OnChange, AddressOf AgentsDependency_OnChange

                            ' and refresh the data
                            prvRefreshAgentGridData(True)

                        End If

                        ' Teams have anchor points.  Therefore, the notification thresholds need to be updated when the teams change
                        m_NotifyList.PrePopulate(m_CallQueueDataTable, "CallID", "StartTime", "NotifyThreshold", m_ServerTimeOffset)

                    Case SqlNotificationInfo.Error
                        If e.Source = SqlNotificationSource.Timeout Then
                            ' The command is executed again only to register a fresh notification
                            ' on the new dependency.
                            prvCreateTeamsSqlDependency()
                            prvProtectedExecuteCommand(m_cmdGetTeamsData)
                        Else
                            prvInitiateDatabaseReconnect()
                        End If
                    Case SqlNotificationInfo.Unknown
                        If e.Source = SqlNotificationSource.Timeout Then
                            prvCreateTeamsSqlDependency()
                            prvProtectedExecuteCommand(m_cmdGetTeamsData)
                        Else
                            Throw New ApplicationException(System.Reflection.MethodBase.GetCurrentMethod().Name & " Info=" & e.Info.ToString & ", Source=" & e.Source.ToString & ", Type=" & e.Type.ToString)
                        End If
                    Case Else
                        ' A subscription the server refused fires again at once, so only a change resubscribes.
                        If e.Type = System.Data.SqlClient.SqlNotificationType.Change Then
                            prvCreateTeamsSqlDependency()
                            prvProtectedExecuteCommand(m_cmdGetTeamsData)
                        End If
                        Throw New ApplicationException(System.Reflection.MethodBase.GetCurrentMethod().Name & " Info=" & e.Info.ToString & ", Source=" & e.Source.ToString & ", Type=" & e.Type.ToString)
                End Select
            End If


        Catch exSQL As System.Data.SqlClient.SqlException
            TeamQTrace.TraceError(System.Reflection.MethodBase.GetCurrentMethod().Name & " " & exSQL.Source & " " & exSQL.Message, -1)

            ' We should try to catch Connection refreshed, connection reset, etc errors here and immediately try to reconnect

            If m_objDB.Connection.State = ConnectionState.Closed Then
                prvInitiateDatabaseReconnect()
            End If

        Catch ex As System.Exception
            TeamQTrace.TraceError(System.Reflection.MethodBase.GetCurrentMethod().Name & " " & ex.Source & " " & ex.Message, -1)
            TeamQDesktop.ClientFormGlobals.MessageDialog(ex.Message, "Data Refresh Error", TeamQDesktop.MessageBoxForm.MessageButtonConstants.OkOnly, TeamQDesktop.MessageBoxForm.MessageIconConstants.Exception, System.Windows.Forms.FormStartPosition.CenterParent, False)
        End Try

        TeamQTrace.TraceDebug(System.Reflection.MethodBase.GetCurrentMethod().Name & " Done")

    End Sub

#End Region

#Region "CodeAssignments Dependency"

    Private Sub CodeAssignmentsDependency_OnChange(ByVal sender As Object, ByVal e As System.Data.SqlClient.SqlNotificationEventArgs)

        ' Determine if we need to marshal back to the GUI thread
        If Me.InvokeRequired Then
            Dim EventHandler As New System.Data.SqlClient.OnChangeEventHandler(AddressOf CodeAssignmentsDependency_OnChange)
            Dim Args() As Object = {sender, e}
            Me.BeginInvoke(EventHandler, Args)
            Exit Sub
        End If


        Try
            TeamQTrace.TraceDebug(System.Reflection.MethodBase.GetCurrentMethod().Name & " Info=" & e.Info.ToString & ", Source=" & e.Source.ToString & ", Type=" & e.Type.ToString)

            If (Not m_CodeAssignmentsDependency Is Nothing) Then

                RemoveHandler m_CodeAssignmentsDependency.OnChange, AddressOf CodeAssignmentsDependency_OnChange

                ' Busy-code assignments have no dependent grids, so only their own data is
                ' refreshed.
                Select Case e.Info
                    Case SqlNotificationInfo.Insert, SqlNotificationInfo.Update, SqlNotificationInfo.Delete, SqlNotificationInfo.Restart
                        ' Something may have changed - refresh the data
                        prvRefreshBusyCodeAssignmentsData()

                    Case SqlNotificationInfo.Error
                        If e.Source = SqlNotificationSource.Timeout Then
                            prvCreateBusyCodeAssignmentsSqlDependency()
                            prvProtectedExecuteCommand(m_cmdGetCodeAssignmentsNotification)
                        Else
                            prvInitiateDatabaseReconnect()
                        End If
                    Case SqlNotificationInfo.Unknown
                        If e.Source = SqlNotificationSource.Timeout Then
                            prvCreateBusyCodeAssignmentsSqlDependency()
                            prvProtectedExecuteCommand(m_cmdGetCodeAssignmentsNotification)
                        Else
                            Throw New ApplicationException(System.Reflection.MethodBase.GetCurrentMethod().Name & " Info=" & e.Info.ToString & ", Source=" & e.Source.ToString & ", Type=" & e.Type.ToString)
                        End If
                    Case Else
                        ' A subscription the server refused fires again at once, so only a change resubscribes.
                        If e.Type = System.Data.SqlClient.SqlNotificationType.Change Then
                            prvCreateBusyCodeAssignmentsSqlDependency()
                            prvProtectedExecuteCommand(m_cmdGetCodeAssignmentsNotification)
                        End If
                        Throw New ApplicationException(System.Reflection.MethodBase.GetCurrentMethod().Name & " Info=" & e.Info.ToString & ", Source=" & e.Source.ToString & ", Type=" & e.Type.ToString)
                End Select
            End If


        Catch exSQL As System.Data.SqlClient.SqlException
            TeamQTrace.TraceError(System.Reflection.MethodBase.GetCurrentMethod().Name & " " & exSQL.Source & " " & exSQL.Message, -1)

            ' We should try to catch Connection refreshed, connection reset, etc errors here and immediately try to reconnect

            If m_objDB.Connection.State = ConnectionState.Closed Then
                prvInitiateDatabaseReconnect()
            End If

        Catch ex As System.Exception
            TeamQTrace.TraceError(System.Reflection.MethodBase.GetCurrentMethod().Name & " " & ex.Source & " " & ex.Message, -1)
            TeamQDesktop.ClientFormGlobals.MessageDialog(ex.Message, "Data Refresh Error", TeamQDesktop.MessageBoxForm.MessageButtonConstants.OkOnly, TeamQDesktop.MessageBoxForm.MessageIconConstants.Exception, System.Windows.Forms.FormStartPosition.CenterParent, False)
        End Try

        TeamQTrace.TraceDebug(System.Reflection.MethodBase.GetCurrentMethod().Name & " Done")

    End Sub

#End Region

#Region "CallsContextMenuStrip Handlers"

    ''' <summary>
    ''' Only traces the open. Any items are prepared elsewhere.
    ''' </summary>
    Private Sub CallsContextMenuStrip_Opened(ByVal sender As Object, ByVal e As System.EventArgs) Handles CallsContextMenuStrip.Opened
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name)

    End Sub

#End Region

#Region "AgentStatusTimer Control Events"

    Private Sub AgentStatusTimer_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles AgentStatusTimer.Tick

        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name)

        ' The timer is disabled and never re-enabled here, so each Enable gives exactly one status
        ' update.
        AgentStatusTimer.Enabled = False

        Try
            ' A failure is traced only. No retry is scheduled.
            prvUpdateAgentStatus(m_Agent.SigninStatus)

        Catch ex As System.Exception
            TeamQTrace.TraceError(System.Reflection.MethodBase.GetCurrentMethod().Name & " " & ex.Message, -1)
        End Try

    End Sub

#End Region

#Region "GridRefreshTimer"

    Private Sub GridRefreshTimer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles GridRefreshTimer.Tick

        ' Disabled while working so ticks cannot overlap, for example if the refresh pumps
        ' messages while a dialog is shown.
        GridRefreshTimer.Enabled = False

        Try

            prvProtectedTimerGridRefresh()

        Catch ex As System.Exception
            TeamQTrace.TraceError(System.Reflection.MethodBase.GetCurrentMethod().Name & " " & ex.Message, -1)
        Finally
            ' Re-enabled even after a failure, so one bad refresh does not stop periodic
            ' refreshing.
            GridRefreshTimer.Enabled = True
        End Try

    End Sub

#End Region

#Region "ServerReconnectTimer Control Events"

    ' Initial connection to server has failed, attempt to reconnect periodically
    Private Sub ServerReconnectTimer_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ServerReconnectTimer.Tick

        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name)
        ' Stopped first, and only the failure path starts it again. After a success, or if the
        ' connection is not Closed, the timer stays off.
        ServerReconnectTimer.Enabled = False

        ' If there is no database object, there is nothing to reconnect
        If m_objDB Is Nothing Then
            Exit Sub
        End If

        ' If the DB connection is still closed, then the connect failed.  Just wait for another timer event and try again.

        If (m_objDB.Connection.State = ConnectionState.Closed) Then
            Try

                ' Open alone can succeed, for example from the connection pool, without proving
                ' the server answers. The scalar query below forces a real round trip before the
                ' agent is reported as reconnected.
                m_objDB.Connection.Open()

                ' Test the connection
                Using m_CommandObject As SqlCommand = m_objDB.Connection.CreateCommand()
                    m_CommandObject.CommandText = "SELECT 0"
                    m_CommandObject.ExecuteScalar()
                End Using

                ' The agent is re-registered before the grids are filled, so the grids show the
                ' agent's restored state.
                m_objDB.AgentReconnected(m_Agent)

                prvEnableAndFillGrids()

                ' Show a Toast to user that we are connected
                prvShowBalloonTip("Database connection reestablished", System.Windows.Forms.ToolTipIcon.Info, -1)

            Catch ex As System.Exception
                TeamQTrace.TraceError(System.Reflection.MethodBase.GetCurrentMethod().Name & " " & ex.Message, -1)
                ' The connection may have opened before the failure. It is closed so the next
                ' tick sees it as Closed and tries again.
                m_objDB.Connection.Close()

                ' Client state and notifications are refreshed so the user sees that the
                ' connection is still down.
                prvSetClientState()
                prvUpdateNotifications()

                ' Reset the timer to try to reconnect
                ServerReconnectTimer.Interval = My.Settings.ServerReconnectInterval * XACT_MAX_RETRY_DELAY
                ServerReconnectTimer.Enabled = True
            End Try
        End If

    End Sub

    Private Sub ServerTimeRefreshTimer_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ServerTimeRefreshTimer.Tick
        ' Disabled during the refresh and re-enabled in Finally. It keeps ticking even while the
        ' connection is down or m_objDB is Nothing; each tick simply skips the work.
        ServerTimeRefreshTimer.Enabled = False

        Try
            If (Not m_objDB Is Nothing) Then
                If (m_objDB.Connection.State = ConnectionState.Open) Then
                    prvProtectedServerTimeRefresh()
                End If
            End If

        Catch ex As System.Exception
            TeamQTrace.TraceError(String.Format("{0} {1}", System.Reflection.MethodBase.GetCurrentMethod().Name, ex.Message), -1)
        Finally
            ServerTimeRefreshTimer.Enabled = True
        End Try

    End Sub

#End Region

#Region "DataGridViewAgents Control Events"

    ' Change the text format for the column values from the underlying value to what we want to display value to be
    Private Sub DataGridViewAgents_CellFormatting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs)

        ' If the value is nothing, don't bother with it
        If (e.Value Is Nothing) Then
            ' DBNull is not Nothing, so it passes this check. The casts below then throw, the
            ' exception is traced, and the cell shows its raw value.
            Exit Sub
        End If

        Try
            Select Case Me.DataGridViewAgents.Columns(e.ColumnIndex).Name
                Case "AgentStatus"
                    ' DirectCast unboxes, so the cell must hold the enum itself or its underlying
                    ' integer type. Any other boxed type throws InvalidCastException, which is
                    ' caught below.
                    Select Case DirectCast(e.Value, TeamQAgentStatus)
                        Case TeamQAgentStatus.Connected
                            e.Value = "Connected"
                            e.FormattingApplied = True

                        Case TeamQAgentStatus.Idle
                            e.Value = AGENT_STATUS_IDLE
                            e.FormattingApplied = True

                        Case TeamQAgentStatus.Monitoring
                            e.Value = AGENT_STATUS_MONITORING
                            e.FormattingApplied = True

                        Case TeamQAgentStatus.SignedOut
                            e.Value = AGENT_STATUS_SIGNEDOUT
                            e.FormattingApplied = True

                        Case TeamQAgentStatus.Taking
                            e.Value = AGENT_STATUS_TAKING
                            e.FormattingApplied = True

                        Case TeamQAgentStatus.TransferAborted
                            e.Value = AGENT_STATUS_XFRABORT
                            e.FormattingApplied = True

                        Case TeamQAgentStatus.Waiting
                            e.Value = "Waiting"
                            e.FormattingApplied = True

                        Case TeamQAgentStatus.WrapUp
                            e.Value = "WrapUp"
                            e.FormattingApplied = True

                        Case TeamQAgentStatus.Reconnecting
                            e.Value = AGENT_STATUS_RECONNECTING
                            e.FormattingApplied = True

                        Case TeamQAgentStatus.Busy
                            e.Value = AGENT_STATUS_BUSY
                            e.FormattingApplied = True

                        Case TeamQAgentStatus.Forced
                            e.Value = AGENT_STATUS_FORCED
                            e.FormattingApplied = True

                        Case TeamQAgentStatus.Pending
                            e.Value = "Pending"
                            e.FormattingApplied = True

                        Case TeamQAgentStatus.Making
                            e.Value = AGENT_STATUS_MAKING
                            e.FormattingApplied = True

                        Case Else
                            ' Status is not recognized, leave as is.
                    End Select

                Case "AgentStatusDuration"
                    ' The value is the status start time. The duration is measured against server
                    ' time, not local time, so a wrong local clock does not skew it.
                    Dim intSeconds As Long = prvServerTimeDurationSeconds(CType(e.Value, DateTime))
                    ' For example, 3725 seconds shows as "01:02:05", and a full day or more gains
                    ' a day prefix, such as "1.00:00:05". A start time after server time gives a
                    ' negative result such as "-00:00:05". A value beyond the Integer range throws
                    ' OverflowException in CInt, which is traced.
                    e.Value = New System.TimeSpan(0, 0, CInt(intSeconds)).ToString
                    e.FormattingApplied = True

            End Select
        Catch ex As Exception
            TeamQTrace.TraceError(System.Reflection.MethodBase.GetCurrentMethod().Name & " " & ex.Source & " " & ex.Message, -1)
        End Try

    End Sub

    ' Select the agent's call in the call grids and show its tab page when the user double-clicks an agent row
    Private Sub DataGridViewAgents_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridViewAgents.CellDoubleClick

        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name)

        ' RowIndex -1 is the column header row, which holds no agent.
        If (e.RowIndex > -1) Then
            ' Get the current row's AgentStatus
            Dim intAgentStatus As TeamQAgentStatus = CType(Convert.ToInt32(Me.DataGridViewAgents.Rows(e.RowIndex).Cells("AgentStatus").Value), TeamQAgentStatus)

            ' If the agent is on a call, select the tab page and also select the call in the call grid
            If ((intAgentStatus = TeamQAgentStatus.Connected) OrElse (intAgentStatus = TeamQAgentStatus.Taking)) Then
                Dim intCallID As Integer = CInt(Me.DataGridViewAgents.Rows(e.RowIndex).Cells("AgentConnectedCallID").Value)
                prvSelectCallInCallGrids(intCallID)
                Dim objGridRow As DataGridViewRow = prvGetSelectedCallGridRow()

                ' The call may be in either call grid, so the tab is chosen from the grid that
                ' actually holds the selected row.
                If (objGridRow.DataGridView Is DataGridViewCallbacks) Then
                    TabControl.SelectedIndex = TabControl.TabPages.IndexOf(TabPageCallbacks)
                Else
                    TabControl.SelectedIndex = TabControl.TabPages.IndexOf(TabPageCalls)
                End If

            End If
        End If

    End Sub

    ' Select the current Cell when right clicked for an agent grid
    Private Sub DataGridViewAgents_CellMouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DataGridViewAgents.CellMouseDown

        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name & " Button=" & e.Button.ToString & " Row=" & e.RowIndex.ToString & " Col=" & e.ColumnIndex.ToString)

        ' Right-click normally does not move the current cell. Setting it here makes the context
        ' menu act on the row under the mouse.
        If (e.Button = Windows.Forms.MouseButtons.Right) Then
            With Me.DataGridViewAgents
                If e.RowIndex = -1 Then
                    ' Clicking the header clears the current cell, so no agent row is targeted.
                    .CurrentCell = Nothing
                ElseIf e.ColumnIndex = -1 Then
                    ' A row-header click has no column, so the first displayed column is used and
                    ' the whole row is selected.
                    .CurrentCell = .Rows(e.RowIndex).Cells(If(.FirstDisplayedCell Is Nothing, 0, .FirstDisplayedCell.ColumnIndex)) ' Mono leaves FirstDisplayedCell unset
                    .CurrentRow.Selected = True
                Else
                    .CurrentCell = .Rows(e.RowIndex).Cells(e.ColumnIndex)
                End If
            End With
        End If

    End Sub

    ' Save the new display position when a column is moved
    Private Sub DataGridViewAgents_ColumnDisplayIndexChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewColumnEventArgs)
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name & " Column=" & e.Column.Index.ToString)

        ' Save the new onfiguration
        prvSaveGridSettings()

    End Sub

    ' Save the new width when the a column width is changed
    Private Sub DataGridViewAgents_ColumnWidthChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewColumnEventArgs)
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name & " Column=" & e.Column.Index.ToString & ", Width=" & e.Column.Width.ToString)

        ' Save the new configuration
        prvSaveGridSettings()

    End Sub

    ' Fires when the binding is complete.  See http://msdn.microsoft.com/en-us/library/system.windows.forms.datagridview.databindingcomplete.aspx
    Private Sub DataGridViewAgents_DataBindingComplete(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewBindingCompleteEventArgs) Handles DataGridViewAgents.DataBindingComplete
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name)
    End Sub

    ' Fires when the agents datagridview has an error  See http://msdn.microsoft.com/en-us/library/system.windows.forms.datagridview.dataerror.aspx
    Private Sub DataGridViewAgents_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles DataGridViewAgents.DataError
        TeamQTrace.TraceError(System.Reflection.MethodBase.GetCurrentMethod().Name & " Row=" & e.RowIndex.ToString & " Col=" & e.ColumnIndex.ToString & " Context=" & e.Context.ToString, -1)
        TeamQTrace.TraceError(System.Reflection.MethodBase.GetCurrentMethod().Name & " " & e.Exception.Message, -1)

        ' Suppresses the grid's default error dialog. The bad value is dropped after it is traced.
        e.ThrowException = False
        e.Cancel = True

    End Sub

    ' Set the style of each added agent row from the agent's status
    Private Sub DataGridViewAgents_RowsAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsAddedEventArgs) Handles DataGridViewAgents.RowsAdded
        Dim intRow, intRowIndex As Integer
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name & " Rows=" & e.RowCount.ToString & " FirstRow=" & e.RowIndex.ToString)

        ' RowsAdded reports RowCount contiguous rows starting at RowIndex, so each new row is
        ' styled in turn.
        For intRow = 0 To e.RowCount - 1
            intRowIndex = e.RowIndex + intRow

            ' CType converts, rather than unboxes, so any integer type works here. A DBNull status
            ' throws and stops styling the remaining rows of this batch.
            Select Case CType((DataGridViewAgents.Rows(intRowIndex).Cells("AgentStatus").Value), TeamQAgentStatus)
                Case TeamQAgentStatus.Busy
                    Me.prvSetGridRowCellStyleAgentUnavailable(intRowIndex)

                Case TeamQAgentStatus.Connected
                    Me.prvSetGridRowCellStyleAgentConnected(intRowIndex)

                Case TeamQAgentStatus.Forced
                    Me.prvSetGridRowCellStyleAgentUnavailable(intRowIndex)

                Case TeamQAgentStatus.Idle
                    Me.prvSetGridRowCellStyleAgentDefault(intRowIndex)

                Case TeamQAgentStatus.Pending
                    Me.prvSetGridRowCellStyleAgentUnavailable(intRowIndex)

                Case TeamQAgentStatus.Monitoring
                    Me.prvSetGridRowCellStyleAgentDefault(intRowIndex)

                Case TeamQAgentStatus.Reconnecting
                    Me.prvSetGridRowCellStyleAgentUnavailable(intRowIndex)

                Case TeamQAgentStatus.SignedOut
                    Me.prvSetGridRowCellStyleAgentSignedOut(intRowIndex)

                Case TeamQAgentStatus.Taking
                    Me.prvSetGridRowCellStyleAgentUnavailable(intRowIndex)

                Case TeamQAgentStatus.TransferAborted
                    Me.prvSetGridRowCellStyleAgentDefault(intRowIndex)

                Case TeamQAgentStatus.Waiting
                    Me.prvSetGridRowCellStyleAgentDefault(intRowIndex)

                Case TeamQAgentStatus.WrapUp
                    Me.prvSetGridRowCellStyleAgentUnavailable(intRowIndex)

                ' Unlisted statuses, including Making, get the unavailable style.
                Case Else
                    Me.prvSetGridRowCellStyleAgentUnavailable(intRowIndex)
            End Select
        Next intRow

    End Sub

#End Region

End Class
