' Keeps the main form's agents grid, call-grid filters and the in-memory agent's team, membership
' and busy-code data in step with the database. Each refresh follows the same order. First it
' rebuilds a SqlDependency query-notification subscription and rehooks its OnChange handler. Then
' it executes the command through prvProtectedExecuteCommand, retrying once after a SqlException.
' Last, it copies fresh data into m_Agent and redraws the UI. The protected helpers share
' m_DataRefreshSem around database work, and a wait that times out skips that work with only a
' trace warning. prvSetClientState then derives the window title, status label, tabs and menu
' states from m_Agent.Status.
Imports System.Threading
Imports BELNETIA.TeamQClient

Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' With ReadNewData True the grid is reloaded from the database; with False only the filter,
    ''' the selection restore and the notifications run. Any exception is traced and rethrown. The
    ''' Finally block always reattaches the formatting handler and resumes updates, so a failed
    ''' refresh leaves the grid in its normal state.
    ''' </summary>
    Private Sub prvRefreshAgentGridData(Optional ByVal ReadNewData As Boolean = True)
        TeamQTrace.TraceDebug(Reflection.MethodBase.GetCurrentMethod.Name &
                                " ReadNewData=" & ReadNewData.ToString)
        Try
            ' Cell formatting is kept off while the binding source is refilled. The Finally below
            ' always adds the handler back, and removing it first keeps exactly one subscription.
            RemoveHandler DataGridViewAgents.CellFormatting, AddressOf DataGridViewAgents_CellFormatting
            ClientFormGlobals.SuspendUpdates(Me)

            If ReadNewData Then
                ' The dependency is rebuilt before the notification command runs, because
                ' executing a command is what registers a SqlDependency subscription with the
                ' server.
                prvCreateAgentsSqlDependency()
                prvProtectedExecuteCommand(Me.m_cmdGetAgentNotification)
            End If

            Dim IsRowIsSelected As Boolean = False
            ' The agent is captured by ID before reloading, because row indexes can change.
            ' IsRowIsSelected stays False when the grid has no current cell.
            Dim CurrentAgentID As String = prvGetSelectedAgentID(IsRowIsSelected)

            If ReadNewData Then
                Dim RetryRefresh As Boolean = False

                ' Retry trace: the first SqlException is handled, followed by a random delay, and
                ' RetryRefresh becomes True so the loop runs again. A second consecutive failure
                ' finds RetryRefresh already True and rethrows. Success sets it False, so there
                ' are at most two attempts.
                Do 'Retry loop
                    Try
                        prvProtectedRefreshDataGrid(Me.DataGridViewAgents, Me.m_cmdGetAgentData, Me.m_AgentsTableBindingSource)
                        RetryRefresh = False
                    Catch EX As SqlClient.SqlException
                        prvHandleSqlEx(Reflection.MethodBase.GetCurrentMethod().Name, EX)
                        If RetryRefresh Then
                            Throw 'out of retries, rethrow
                        Else
                            TeamQTrace.TraceEvent(Reflection.MethodBase.GetCurrentMethod.Name & " Retrying")
                            prvRandomDelay(XACT_MAX_RETRY_DELAY)
                            RetryRefresh = True
                        End If
                    End Try
                Loop While RetryRefresh
            End If

            ' The client-side filter is applied only when the server's SQL assembly version is
            ' known and lower than m_sqlAssemblyVersion11011. It must run before the restore,
            ' because the restore scans the grid's rows and the filter decides which rows exist.
            If Me.m_objDB.SqlAssemblyVersion IsNot Nothing AndAlso Me.m_objDB.SqlAssemblyVersion < Me.m_sqlAssemblyVersion11011 Then
                'Set filter before restoring selected agent ID
                prvSetAgentsGridDataFilter()
            End If

            ' The selection is restored by agent ID, not by row index. If the agent has been
            ' filtered out or removed, the current cell is cleared instead.
            prvRestoreSelectedAgentID(CurrentAgentID, IsRowIsSelected)

            prvUpdateNotifications()
        Catch EX As Exception
            TeamQTrace.TraceError(Reflection.MethodBase.GetCurrentMethod.Name &
                                    " " & EX.Source & " " & EX.Message)
            Throw
        Finally
            AddHandler DataGridViewAgents.CellFormatting, AddressOf DataGridViewAgents_CellFormatting
            ClientFormGlobals.ResumeUpdates(Me)
        End Try

        ' This second suspended block repaints the grid only after the CellFormatting handler is
        ' attached again, so the repaint goes through it.
        Try
            ClientFormGlobals.SuspendUpdates(Me)
            DataGridViewAgents.Refresh()
        Catch EX As Exception
            TeamQTrace.TraceError(Reflection.MethodBase.GetCurrentMethod.Name &
                                    " " & EX.Source & " " & EX.Message)
            Throw
        Finally
            ClientFormGlobals.ResumeUpdates(Me)
        End Try

        TeamQTrace.TraceDebug(Reflection.MethodBase.GetCurrentMethod.Name &
                                " Done")
    End Sub
    Private Sub prvSetAgentsGridDataFilter()
        TeamQTrace.TraceVerbose(Reflection.MethodBase.GetCurrentMethod.Name)

        ' When signed-out agents are not viewed, rows whose Status is zero or below are hidden. An
        ' empty filter shows every row.
        If ViewSignedOutAgentsToolStripMenuItem.Checked Then
            Me.m_AgentsTableBindingSource.Filter = ""
        Else
            Me.m_AgentsTableBindingSource.Filter = "Status > 0"
        End If

        TeamQTrace.TraceVerbose(Reflection.MethodBase.GetCurrentMethod.Name &
                                " Filter='" & Me.m_AgentsTableBindingSource.Filter & "'")
    End Sub
    ''' <summary>
    ''' Two switches pick the DataView filters for the call queue and callbacks grids: whether the
    ''' BlendCallbacks column exists and whether pending calls are viewed. {n:D} writes the enum
    ''' member as its integer, so the filters compare numeric columns. Example: if IncomingCall
    ''' formats as k, the pending view with BlendCallbacks gives "CallType = k OR (CallType &gt; k
    ''' AND BlendCallbacks &gt; 0)" for the queue and "CallType &gt; k" for callbacks.
    ''' </summary>
    Private Sub prvSetCallQueueGridDataFilter()
        TeamQTrace.TraceVerbose(Reflection.MethodBase.GetCurrentMethod.Name)

        ' With the BlendCallbacks column, call types above IncomingCall show in the queue only
        ' where BlendCallbacks > 0, and the callbacks grid takes every type above IncomingCall.
        ' Without the column, the queue shows only IncomingCall and callbacks show only
        ' OutgoingCall.
        If Me.m_CallQueueDataTable.Columns.Contains("BlendCallbacks") Then
            If ViewPendingCallsToolStripMenuItem.Checked Then
                Me.m_CallQueueTableBindingSource.Filter =
                    String.Format("{0} = {1:D} OR ({0} > {1:D} AND {2} > 0)", "CallType", TeamQCallType.IncomingCall, "BlendCallbacks")

                Me.m_CallbacksBindingSource.Filter =
                    String.Format("{0} > {1:D}", "CallType", TeamQCallType.IncomingCall)
            Else
                ' The non-pending view also requires Status to be above TeamQCallStatus.None on
                ' top of the same call-type rule.
                Me.m_CallQueueTableBindingSource.Filter =
                    String.Format("{0} > {1:D} AND {0} <> {2:D} AND ({3} = {4:D} OR ({3} > {4:D} AND {5} > 0))",
                                  "Status", TeamQCallStatus.None, TeamQCallStatus.None, "CallType", TeamQCallType.IncomingCall, "BlendCallbacks")

                Me.m_CallbacksBindingSource.Filter =
                    String.Format("{0} > {1:D} AND {2} > {3:D}",
                                  "Status", TeamQCallStatus.None, "CallType", TeamQCallType.IncomingCall)
            End If
        Else
            If ViewPendingCallsToolStripMenuItem.Checked Then
                Me.m_CallQueueTableBindingSource.Filter =
                    String.Format("{0} = {1:D}", "CallType", TeamQCallType.IncomingCall)

                Me.m_CallbacksBindingSource.Filter =
                    String.Format("{0} = {1:D}", "CallType", TeamQCallType.OutgoingCall)
            Else
                Me.m_CallQueueTableBindingSource.Filter =
                    String.Format("{0} > {1:D} AND {0} <> {2:D} AND {3} = {4:D}",
                                  "Status", TeamQCallStatus.None, TeamQCallStatus.None, "CallType", TeamQCallType.IncomingCall)

                ' This branch has no BlendCallbacks column, so callbacks are selected by the exact
                ' OutgoingCall type rather than by "above IncomingCall".
                Me.m_CallbacksBindingSource.Filter =
                    String.Format("{0} > {1:D} AND {2} = {3:D}",
                                  "Status", TeamQCallStatus.None, "CallType", TeamQCallType.OutgoingCall)
            End If
        End If

        TeamQTrace.TraceVerbose(Reflection.MethodBase.GetCurrentMethod.Name &
                                " Filter='" & Me.m_CallQueueTableBindingSource.Filter & "'")
    End Sub
    Private Sub prvCreateMembershipsSqlDependency()
        Try
            TeamQTrace.TraceVerbose(Reflection.MethodBase.GetCurrentMethod.Name)
            ' The old command's notification request is cleared before the field is replaced by a
            ' new command.
            If Me.m_cmdGetMembershipsNotification IsNot Nothing Then
                Me.m_cmdGetMembershipsNotification.Notification = Nothing
            End If
            ' Both commands are rebuilt on every call. m_Agent must already be set, because its
            ' AgentID is read here.
            Me.m_cmdGetMembershipsData = Me.m_objDB.GetMembershipsDataCommand(Me.m_Agent.AgentID)

            ' Notification scope: an empty string when view-all-teams is checked, a single quoted
            ' Guid.Empty element when the agent has no memberships, and otherwise the agent's
            ' TeamGuidList.
            If ViewAllTeamsToolStripMenuItem.Checked Then
                Me.m_cmdGetMembershipsNotification = Me.m_objDB.GetMembershipsNotificationCommand("")
            ElseIf Me.m_Agent.Memberships.Count = 0 Then
                Me.m_cmdGetMembershipsNotification = Me.m_objDB.GetMembershipsNotificationCommand("'" & Guid.Empty.ToString("D") & "'")
            Else
                Me.m_cmdGetMembershipsNotification = Me.m_objDB.GetMembershipsNotificationCommand(Me.m_Agent.TeamGuidList)
            End If

            ' 1800 is the SqlDependency timeout in seconds (30 minutes), and Nothing leaves the
            ' options at their default. The dependency is bound to the command, so it registers
            ' when prvRefreshMembershipsData executes that command.
            Me.m_MembershipsDependency = New SqlClient.SqlDependency(Me.m_cmdGetMembershipsNotification, Nothing, 1800)
            ' Removing the handler before adding it keeps a single OnChange subscription on this
            ' dependency object.
            RemoveHandler Me.m_MembershipsDependency.OnChange, AddressOf MembershipsDependency_OnChange
            AddHandler Me.m_MembershipsDependency.OnChange, AddressOf MembershipsDependency_OnChange
        Catch EX As Exception
            TeamQTrace.TraceError(Reflection.MethodBase.GetCurrentMethod.Name &
                                  " " & EX.Message)
            Throw
        End Try
    End Sub
    ''' <summary>
    ''' ReadNewData gates only the in-memory membership update. The dependency is rebuilt and the
    ''' notification command executed on every call.
    ''' </summary>
    Private Sub prvRefreshMembershipsData(Optional ByVal ReadNewData As Boolean = True)
        TeamQTrace.TraceDebug(Reflection.MethodBase.GetCurrentMethod.Name &
                                " ReadNewData=" & ReadNewData.ToString)

        Try
            prvCreateMembershipsSqlDependency()

            Dim RetryRefresh As Boolean = False

            Do 'Retry loop
                Try
                    ' This is the same at-most-two-attempts loop as the agents refresh. Inside it,
                    ' prvProtectedExecuteCommand also retries deadlocks on its own.
                    prvProtectedExecuteCommand(Me.m_cmdGetMembershipsNotification)
                    RetryRefresh = False
                Catch EX As SqlClient.SqlException
                    prvHandleSqlEx(Reflection.MethodBase.GetCurrentMethod().Name, EX)
                    If RetryRefresh Then
                        Throw EX 'out of retries, rethrow
                    Else
                        TeamQTrace.TraceEvent(Reflection.MethodBase.GetCurrentMethod.Name & " Retrying")
                        prvRandomDelay(XACT_MAX_RETRY_DELAY)
                        RetryRefresh = True
                    End If
                End Try
            Loop While RetryRefresh

            If Me.m_Agent IsNot Nothing Then
                'Update membership info
                If ReadNewData Then
                    prvProtectedUpdateMembershipData()
                    prvAdjustToolStripDropDownButtonMakeBusy()
                    ' The tab-change handler is called directly so the current tab reloads with
                    ' the new memberships.
                    TabControl_SelectedIndexChanged(TabControl, New EventArgs)
                End If
            End If

            ' The title, menus and tabs are recomputed, since the membership update may have
            ' changed the agent's status.
            prvSetClientState()

        Catch EX As Exception
            TeamQTrace.TraceError(Reflection.MethodBase.GetCurrentMethod.Name &
                                  " " & EX.Source & " " & EX.Message)
            Throw
        End Try
    End Sub
    ''' <summary>
    ''' The command is executed under m_DataRefreshSem and ExecuteScalar's result is discarded. On a
    ''' semaphore timeout the loop exits without executing or raising. Deadlock 1205 is retried
    ''' after a random delay, while other SqlExceptions propagate. Example with
    ''' XACT_DEADLOCK_RETRIES = 2: DeadlockRetries goes 0→1 and then 1→2, and a third deadlock fails
    ''' 2 &lt; 2 and is rethrown, so there are three executions at most.
    ''' </summary>
    Private Sub prvProtectedExecuteCommand(ByRef CommandObject As SqlClient.SqlCommand)
        TeamQTrace.TraceDebug(Reflection.MethodBase.GetCurrentMethod.Name)
        Dim DeadlockRetries As Integer = 0
        Do
            Try
                If Me.m_DataRefreshSem.Wait(DATA_SEM_WAIT) Then
                    Try
                        CommandObject.ExecuteScalar()
                        Exit Do 'Exit Do While loop
                    Finally
                        ' The release sits in Finally only after a successful Wait, so the
                        ' semaphore count stays balanced even when ExecuteScalar throws.
                        Me.m_DataRefreshSem.Release()
                    End Try 'm_DataRefreshSem
                Else
                    TeamQTrace.TraceWarning("Timeout waiting for permission to execute command")
                    Exit Do
                End If
            Catch ex As SqlClient.SqlException
                TeamQTrace.TraceWarning(String.Format("{0} {1} [{2}]", Reflection.MethodBase.GetCurrentMethod.Name, ex.Message, ex.Number))
                If ex.Number = 1205 Then 'Deadlock
                    If DeadlockRetries < XACT_DEADLOCK_RETRIES Then
                        DeadlockRetries += 1
                        prvRandomDelay(XACT_MAX_RETRY_DELAY)
                    Else
                        Throw 'out of retries, rethrow
                    End If
                Else
                    Throw 'other errors, rethrow
                End If
            End Try
        Loop
        TeamQTrace.TraceDebug(Reflection.MethodBase.GetCurrentMethod.Name &
                                " Done")
    End Sub
    ''' <summary>
    ''' Under the semaphore, related agents, memberships and busy-code assignments are loaded into
    ''' m_Agent in that order, followed by the sign-in check. A timeout skips all of this and leaves
    ''' only a warning.
    ''' </summary>
    Private Sub prvProtectedUpdateMembershipData()
        TeamQTrace.TraceDebug(Reflection.MethodBase.GetCurrentMethod.Name)
        If Me.m_DataRefreshSem.Wait(DATA_SEM_WAIT) Then
            Try
                Me.m_objDB.UpdateRelatedAgents(Me.m_Agent)
                Me.m_objDB.UpdateAgentMemberships(Me.m_Agent)
                Me.m_objDB.UpdateBusyCodeAssignments(Me.m_Agent)
                ' For an agent who is not a supervisor, the Supervisor flag is cleared on every
                ' membership, whatever the database loaded.
                If Not Me.m_AgentIsSupervisor Then
                    For Each Membership In Me.m_Agent.Memberships
                        Membership.Value.Supervisor = False
                    Next
                End If

                'Update the agent's real state
                Me.m_Agent.SigninStatus = Me.m_objDB.GetAgentSigninStatus(Me.m_Agent)
                ' The sign-in status read from the database wins. A signed-out agent still marked
                ' Waiting, Connected or Making is written back as SignedOut, and other statuses
                ' are left alone.
                If Me.m_Agent.SigninStatus = TeamQAgentStatus.SignedOut Then
                    'Since agent is signed out, make sure the teamQ state is not 'available'
                    If Me.m_Agent.Status = TeamQAgentStatus.Waiting OrElse
                       Me.m_Agent.Status = TeamQAgentStatus.Connected OrElse
                       Me.m_Agent.Status = TeamQAgentStatus.Making Then
                        Me.m_objDB.UpdateAgentStatus(Me.m_Agent, Me.m_Agent.SigninStatus)
                    End If
                End If
            Finally
                Me.m_DataRefreshSem.Release()
            End Try 'm_DataRefreshSem
        Else
            TeamQTrace.TraceWarning("Timeout waiting for permission to update membership data")
        End If

        TeamQTrace.TraceDebug(Reflection.MethodBase.GetCurrentMethod.Name &
                                " Done")
    End Sub
    Private Sub prvCreateBusyCodeAssignmentsSqlDependency()
        Try
            TeamQTrace.TraceVerbose(Reflection.MethodBase.GetCurrentMethod.Name)
            If Me.m_cmdGetCodeAssignmentsNotification IsNot Nothing Then
                Me.m_cmdGetCodeAssignmentsNotification.Notification = Nothing
            End If

            ' Unlike memberships, this command is always scoped to TeamGuidList, with no view-all
            ' or empty-membership case.
            Me.m_cmdGetCodeAssignmentsNotification = Me.m_objDB.GetBusyCodeAssignmentsNotificationCommand(Me.m_Agent.TeamGuidList)

            Me.m_CodeAssignmentsDependency = New SqlClient.SqlDependency(Me.m_cmdGetCodeAssignmentsNotification, Nothing, 1800)
            RemoveHandler Me.m_CodeAssignmentsDependency.OnChange, AddressOf CodeAssignmentsDependency_OnChange
            AddHandler Me.m_CodeAssignmentsDependency.OnChange, AddressOf CodeAssignmentsDependency_OnChange
        Catch EX As Exception
            TeamQTrace.TraceError(Reflection.MethodBase.GetCurrentMethod.Name &
                                  " " & EX.Message)
            Throw
        End Try
    End Sub
    ''' <summary>
    ''' This refresh has no ReadNewData switch. The busy-code data and the make-busy button are
    ''' updated whenever m_Agent is set.
    ''' </summary>
    Private Sub prvRefreshBusyCodeAssignmentsData()
        TeamQTrace.TraceDebug(Reflection.MethodBase.GetCurrentMethod.Name)

        Try
            prvCreateBusyCodeAssignmentsSqlDependency()

            Dim RetryRefresh As Boolean = False

            Do 'Retry loop
                Try
                    prvProtectedExecuteCommand(Me.m_cmdGetCodeAssignmentsNotification)
                    RetryRefresh = False
                Catch EX As SqlClient.SqlException
                    prvHandleSqlEx(Reflection.MethodBase.GetCurrentMethod().Name, EX)
                    If RetryRefresh Then
                        Throw EX 'out of retries, rethrow
                    Else
                        TeamQTrace.TraceEvent(Reflection.MethodBase.GetCurrentMethod.Name & " Retrying")
                        prvRandomDelay(XACT_MAX_RETRY_DELAY)
                        RetryRefresh = True
                    End If
                End Try
            Loop While RetryRefresh

            If Me.m_Agent IsNot Nothing Then
                ' The busy-code data is reloaded first, so the make-busy drop-down is rebuilt from
                ' the new assignments.
                prvProtectedUpdateBusyCodeAssignmentsData()
                prvAdjustToolStripDropDownButtonMakeBusy()
            End If

            prvSetClientState()

        Catch EX As Exception
            TeamQTrace.TraceError(Reflection.MethodBase.GetCurrentMethod.Name &
                                  " " & EX.Source & " " & EX.Message)
            Throw
        End Try
    End Sub
    Private Sub prvProtectedUpdateBusyCodeAssignmentsData()
        TeamQTrace.TraceDebug(Reflection.MethodBase.GetCurrentMethod.Name)

        If Me.m_DataRefreshSem.Wait(DATA_SEM_WAIT) Then
            Try
                Me.m_objDB.UpdateBusyCodeAssignments(Me.m_Agent)
            Finally
                Me.m_DataRefreshSem.Release()
            End Try 'm_DataRefreshSem
        Else
            TeamQTrace.TraceWarning("Timeout waiting for permission to update busy code data")
        End If

        TeamQTrace.TraceDebug(Reflection.MethodBase.GetCurrentMethod.Name &
                                " Done")
    End Sub
    Private Sub prvCreateTeamsSqlDependency()
        Try
            TeamQTrace.TraceVerbose(Reflection.MethodBase.GetCurrentMethod.Name)
            ' For teams, the data command itself carries the dependency and is the command that
            ' gets executed.
            If Me.m_cmdGetTeamsData IsNot Nothing Then
                Me.m_cmdGetTeamsData.Notification = Nothing
            End If

            Me.m_cmdGetTeamsData = Me.m_objDB.GetTeamsDataCommand(Me.m_Agent.AgentID)

            Me.m_TeamsDependency = New SqlClient.SqlDependency(Me.m_cmdGetTeamsData, Nothing, 1800)
            RemoveHandler Me.m_TeamsDependency.OnChange, AddressOf TeamsDependency_OnChange
            AddHandler Me.m_TeamsDependency.OnChange, AddressOf TeamsDependency_OnChange
        Catch EX As Exception
            TeamQTrace.TraceError(Reflection.MethodBase.GetCurrentMethod.Name &
                                  " " & EX.Message)
            Throw
        End Try
    End Sub
    ''' <summary>
    ''' The membership data and the agent status are refreshed through two separate semaphore
    ''' acquisitions, so other protected work can run between them.
    ''' </summary>
    Private Sub prvRefreshTeamsData()
        TeamQTrace.TraceDebug(Reflection.MethodBase.GetCurrentMethod.Name)

        Try
            prvCreateTeamsSqlDependency()

            Dim RetryRefresh As Boolean = False

            Do 'Retry loop
                Try
                    prvProtectedExecuteCommand(Me.m_cmdGetTeamsData)
                    RetryRefresh = False
                Catch EX As SqlClient.SqlException
                    prvHandleSqlEx(Reflection.MethodBase.GetCurrentMethod().Name, EX)
                    If RetryRefresh Then
                        Throw EX 'out of retries, rethrow
                    Else
                        TeamQTrace.TraceEvent(Reflection.MethodBase.GetCurrentMethod.Name & " Retrying")
                        prvRandomDelay(XACT_MAX_RETRY_DELAY)
                        RetryRefresh = True
                    End If
                End Try
            Loop While RetryRefresh

            If Me.m_Agent IsNot Nothing Then
                'Update team membership data
                prvProtectedUpdateMembershipData()

                'Update agent state
                prvProtectedUpdateAgentStatus()

                ' The active tab is reloaded after both updates so it shows the new team and
                ' status data.
                TabControl_SelectedIndexChanged(TabControl, New EventArgs)
            End If

            prvSetClientState()
        Catch EX As Exception
            TeamQTrace.TraceError(Reflection.MethodBase.GetCurrentMethod.Name &
                                  " " & EX.Source & " " & EX.Message)
            Throw
        End Try
    End Sub
    ''' <summary>
    ''' This is the same sign-in correction as in prvProtectedUpdateMembershipData, without
    ''' reloading memberships.
    ''' </summary>
    Private Sub prvProtectedUpdateAgentStatus()
        TeamQTrace.TraceDebug(Reflection.MethodBase.GetCurrentMethod.Name)

        If Me.m_DataRefreshSem.Wait(DATA_SEM_WAIT) Then
            Try
                'Update the agent's real state
                Me.m_Agent.SigninStatus = Me.m_objDB.GetAgentSigninStatus(Me.m_Agent)
                If Me.m_Agent.SigninStatus = TeamQAgentStatus.SignedOut Then
                    'Since agent is signed out, make sure the teamQ state is not 'available'
                    If Me.m_Agent.Status = TeamQAgentStatus.Waiting OrElse
                       Me.m_Agent.Status = TeamQAgentStatus.Connected OrElse
                       Me.m_Agent.Status = TeamQAgentStatus.Making Then
                        Me.m_objDB.UpdateAgentStatus(Me.m_Agent, Me.m_Agent.SigninStatus)
                    End If
                End If
            Finally
                Me.m_DataRefreshSem.Release()
            End Try 'm_DataRefreshSem
        Else
            TeamQTrace.TraceWarning("Timeout waiting for permission to update agent status")
        End If

        TeamQTrace.TraceDebug(Reflection.MethodBase.GetCurrentMethod.Name &
                                " Done")
    End Sub
    ''' <summary>
    ''' When there is no current cell it returns "" and leaves OutIsRowSelected unchanged. Otherwise
    ''' it returns the AgentID text of the current row and whether that row is selected, since a
    ''' current cell can exist while its row is not selected.
    ''' </summary>
    Private Function prvGetSelectedAgentID(ByRef OutIsRowSelected As Boolean) As String
        Dim CurrentAgentID As String = ""
        'Look for the row with the selected agent ID
        If Me.DataGridViewAgents.CurrentCell IsNot Nothing Then
            With Me.DataGridViewAgents
                CurrentAgentID = .Rows(.CurrentCell.RowIndex).Cells("AgentID").Value.ToString
                OutIsRowSelected = .Rows(.CurrentCell.RowIndex).Selected
            End With
        End If
        Return CurrentAgentID
    End Function
    Private Sub prvRestoreSelectedAgentID(ByVal SelectedAgentID As String,
                                          ByVal SelectEntireRow As Boolean)
        TeamQTrace.TraceVerbose(Reflection.MethodBase.GetCurrentMethod.Name)
        ' An empty ID or a grid with no displayed rows clears the current cell without scanning.
        If SelectedAgentID.Length = 0 OrElse
           Me.DataGridViewAgents.DisplayedRowCount(False) = 0 Then
            Me.DataGridViewAgents.CurrentCell = Nothing
        Else
            Dim RowWasFound As Boolean = False
            For Each Row As DataGridViewRow In Me.DataGridViewAgents.Rows
                If Row.Cells("AgentID").Value = SelectedAgentID Then
                    ' The current cell goes in the first displayed column, or column 0 when
                    ' FirstDisplayedCell is Nothing.
                    Me.DataGridViewAgents.CurrentCell =
                        Me.DataGridViewAgents.Rows(Row.Index).Cells(If(Me.DataGridViewAgents.FirstDisplayedCell Is Nothing, 0, Me.DataGridViewAgents.FirstDisplayedCell.ColumnIndex)) ' Mono leaves FirstDisplayedCell unset
                    ' The whole row is selected only if it was selected before the refresh.
                    If SelectEntireRow Then
                        Me.DataGridViewAgents.Rows(Row.Index).Selected = True
                    End If
                    RowWasFound = True
                    Exit For 'exit For each Row
                End If
            Next 'For each Row

            If Not RowWasFound Then
                'Row no longer displayed - clear current cell
                Me.DataGridViewAgents.CurrentCell = Nothing
            End If
        End If
        TeamQTrace.TraceVerbose(Reflection.MethodBase.GetCurrentMethod.Name & " Exit")
    End Sub
    ''' <summary>
    ''' This overload passes Guid.Empty as the busy code.
    ''' </summary>
    Private Sub prvUpdateAgentStatus(ByVal AgentStatus As TeamQAgentStatus)
        prvUpdateAgentStatus(AgentStatus, Guid.Empty)
    End Sub
    Private Sub prvUpdateAgentStatus(ByVal AgentStatus As TeamQAgentStatus,
                                     ByVal BusyCodeGUID As Guid)
        TeamQTrace.TraceVerbose(Reflection.MethodBase.GetCurrentMethod.Name & " " & AgentStatus.ToString)

        Try
            ' The status is written only when a database object exists with an open connection;
            ' otherwise the call does nothing. Failures are shown to the user rather than
            ' propagated.
            If Me.m_objDB IsNot Nothing AndAlso
               Me.m_objDB.Connection.State = ConnectionState.Open Then

                Me.m_objDB.UpdateAgentStatus(Me.m_Agent, AgentStatus, BusyCodeGUID)

            End If
        Catch ex As Exception
            prvCommonExceptionHandler(ex)
        End Try

    End Sub
    Private Sub prvCommonExceptionHandler(ByVal ex As Exception)
        ' On Error Resume Next lets each of the trace, event-log and message-box steps run even if
        ' an earlier one fails, and nothing escapes to the caller.
        On Error Resume Next
        TeamQTrace.TraceError(ex.Message)
        TeamQTrace.LogEvent(ex.Message, EventLogEntryType.Error)
        MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
    End Sub
    Private Sub prvSetClientState()
        TeamQTrace.TraceVerbose(Reflection.MethodBase.GetCurrentMethod.Name)

        If Me.m_objDB IsNot Nothing Then
            TeamQTrace.TraceVerbose(Reflection.MethodBase.GetCurrentMethod.Name & " ConnectionState=" & Me.m_objDB.Connection.State.ToString)
        End If

        ' A placeholder agent with Unknown status means the lines below never dereference Nothing,
        ' and it takes the signed-out branch.
        If Me.m_Agent Is Nothing Then
            Me.m_Agent = New TeamQDesktopData.TeamQDesktopAgent
            With Me.m_Agent
                .AgentName = ""
                .Status = TeamQAgentStatus.Unknown
            End With
        End If

        ' With Unknown status, the title depends on the database object: with one it shows the
        ' database user and "Managing", without one it shows "Status: Unknown".
        If Me.m_Agent.Status = TeamQAgentStatus.Unknown Then
            '-----Signed Out-----
            prvResetNotifications()
            If Me.m_objDB Is Nothing Then
                Me.Text = Me.m_productName & " - " & m_Agent.Status.ToString
                Me.ToolStripStatusLabel.Text = "Status: " & m_Agent.Status.ToString
            Else
                Me.Text = Me.m_productName & " - " & Me.m_DatabaseUserName & " - Managing"
                Me.ToolStripStatusLabel.Text = "Status: Managing"
            End If
        Else
            ' Example: an agent named A1 with status Waiting gives "<product> - A1 - Waiting". An
            ' empty agent name drops the middle part.
            Me.Text = Me.m_productName & IIf(m_Agent.AgentName.Length > 0, " - " & m_Agent.AgentName, "") & " - " & Me.m_Agent.Status.ToString
            Me.ToolStripStatusLabel.Text = "Status: " & Me.m_Agent.Status.ToString
        End If

        ' Tab items are enabled only when the status is not Unknown.
        prvEnableTabControlItems(Not (Me.m_Agent.Status = TeamQAgentStatus.Unknown))

        prvSetMenuItemStates(Me.m_Agent.Status)

        prvSetToolStripButtonsFromMenuItems()

        prvAdjustCallRecordingToolStripButtons()
    End Sub
    ''' <summary>
    ''' Returns Nothing when neither the calls tab nor the callbacks tab is selected.
    ''' </summary>
    Private Function prvGetActiveCallsGrid() As DataGridView
        Dim ActiveDataGrid As DataGridView = Nothing
        If TabControl.SelectedTab Is Me.TabPageCallbacks Then
            ActiveDataGrid = Me.DataGridViewCallbacks
        ElseIf TabControl.SelectedTab Is Me.TabPageCalls Then
            ActiveDataGrid = Me.DataGridViewCalls
        End If
        Return ActiveDataGrid
    End Function
    ''' <summary>
    ''' Both grids are checked regardless of the selected tab. The calls grid is checked last, so
    ''' its row wins when both grids have a current cell.
    ''' </summary>
    Private Function prvGetSelectedCallGridRow() As DataGridViewRow
        TeamQTrace.TraceVerbose(Reflection.MethodBase.GetCurrentMethod.Name)
        Dim SelectedRow As DataGridViewRow = Nothing

        If Me.DataGridViewCallbacks.CurrentCell IsNot Nothing Then
            With Me.DataGridViewCallbacks
                TeamQTrace.TraceVerbose(
                    Reflection.MethodBase.GetCurrentMethod.Name &
                    " DataGridViewCallbacks.CurrentCell.RowIndex=" & .CurrentCell.RowIndex.ToString)
                SelectedRow = .Rows(.CurrentCell.RowIndex)
            End With
        End If

        If Me.DataGridViewCalls.CurrentCell IsNot Nothing Then
            With Me.DataGridViewCalls
                TeamQTrace.TraceVerbose(
                    Reflection.MethodBase.GetCurrentMethod.Name &
                    " DataGridViewCalls.CurrentCell.RowIndex=" & .CurrentCell.RowIndex.ToString)
                SelectedRow = .Rows(.CurrentCell.RowIndex)
            End With
        End If
        Return SelectedRow
    End Function
    ''' <summary>
    ''' Unlike prvGetSelectedCallGridRow, only the grid on the selected tab is considered, and other
    ''' tabs give Nothing.
    ''' </summary>
    Private Function prvGetSelectedVisibleCallGridRow() As DataGridViewRow
        TeamQTrace.TraceVerbose(Reflection.MethodBase.GetCurrentMethod.Name)
        Dim SelectedRow As DataGridViewRow = Nothing

        If TabControl.SelectedTab Is Me.TabPageCalls Then
            If Me.DataGridViewCalls.CurrentCell IsNot Nothing Then
                With Me.DataGridViewCalls
                    TeamQTrace.TraceVerbose(
                        Reflection.MethodBase.GetCurrentMethod.Name &
                        " DataGridViewCalls.CurrentCell.RowIndex=" & .CurrentCell.RowIndex.ToString)
                    SelectedRow = .Rows(.CurrentCell.RowIndex)
                End With
            End If
        ElseIf TabControl.SelectedTab Is Me.TabPageCallbacks Then
            If Me.DataGridViewCallbacks.CurrentCell IsNot Nothing Then
                With Me.DataGridViewCallbacks
                    TeamQTrace.TraceVerbose(
                        Reflection.MethodBase.GetCurrentMethod.Name &
                        " DataGridViewCallbacks.CurrentCell.RowIndex=" & .CurrentCell.RowIndex.ToString)
                    SelectedRow = .Rows(.CurrentCell.RowIndex)
                End With
            End If
        End If

        Return SelectedRow
    End Function
    ''' <summary>
    ''' This overload discards the IsRecording output of the main overload.
    ''' </summary>
    Private Function prvGetSelectedCallID() As Integer
        Dim IsRecording As Boolean
        Return prvGetSelectedCallID(IsRecording)
    End Function
End Class
