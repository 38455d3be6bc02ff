Option Explicit On
Option Infer Off

Imports System.Reflection
Imports System.Threading
Imports BELNETIA.TeamQClient

Partial Public Class MainForm
    Inherits System.Windows.Forms.Form


#Region "Settings"
    Private Sub MainForm_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim result As DialogResult = DialogResult.Yes
        Dim msg As String
        Dim msgIcon As MessageBoxForm.MessageIconConstants
        Dim allowLogoff As Boolean

        TeamQTrace.TraceEvent(MethodBase.GetCurrentMethod.Name) 'This is the beginning of the trace session
        ' The prompt appears only when the user closes the window while logged on with an open
        ' connection. Any other close reason keeps the default Yes and goes straight to cleanup.
        If (e.CloseReason = CloseReason.UserClosing) AndAlso m_Agent IsNot Nothing AndAlso m_Agent.Status <> TeamQAgentStatus.SignedOut AndAlso m_objDB IsNot Nothing AndAlso m_objDB.Connection.State <> ConnectionState.Closed Then
            msg = "Are you sure you would like to logoff and exit the application?"
            msgIcon = MessageBoxForm.MessageIconConstants.Question
            allowLogoff = True
            If prvAgentHasAvailableCalls(m_Agent.AgentID) Then
                msg = "You have available calls waiting." & vbNewLine & vbNewLine & msg
                msgIcon = MessageBoxForm.MessageIconConstants.Warning
                ' allowLogoff is passed as the last argument to MessageDialog. It is False
                ' whenever work is still pending.
                allowLogoff = False
            ElseIf prvAgentHasAvailableCallbacks(m_Agent.AgentID) Then
                msg = "You have available callbacks waiting." & vbNewLine & vbNewLine & msg
                msgIcon = MessageBoxForm.MessageIconConstants.Warning
                allowLogoff = False
            End If
            ' This is checked apart from the waiting-call checks. Its text is put in front, so an
            ' agent with an active call and waiting calls sees both warnings, active call first.
            If prvAgentHasConnectedCall(m_Agent.AgentID) Then
                msg = "You have an active call." & vbNewLine & vbNewLine & msg
                msgIcon = MessageBoxForm.MessageIconConstants.Warning
                allowLogoff = False
            End If
            result = ClientFormGlobals.MessageDialog(msg, IMAGE_KEY_EXIT, MessageBoxForm.MessageButtonConstants.YesNo, msgIcon, prvGetFormStartPosition(), allowLogoff)
        End If
        If result = DialogResult.Yes Then 'Perform Cleanup
            Try
                Try
                    ' A failure saving toolstrip layout is ignored, so it cannot stop the logoff
                    ' and disconnect below.
                    ToolStripManager.SaveSettings(Me)
                Catch ex As Exception
                End Try

                prvSaveGridSettings()

                If m_objDB IsNot Nothing Then
                    prvDisableAndClearGrids()

                    If m_Agent IsNot Nothing AndAlso m_Agent.Status <> TeamQAgentStatus.SignedOut Then
                        ' The logoff status is written before the connection is stopped, because
                        ' the update needs the connection.
                        prvUpdateAgentStatus(TeamQAgentStatus.SignedOut)
                    End If

                    prvStopDatabaseConnection()
                End If

                m_DataRefreshSem.Dispose()

                prvStopQueryNotification()
                prvShutdownNotificationIcon()
            Catch exShutdown As Exception
                TeamQTrace.TraceError(MethodBase.GetCurrentMethod.Name & " " & exShutdown.Message, -1)
                MessageBox.Show(vbCrLf & vbCrLf & exShutdown.Message, "Shutdown", MessageBoxButtons.OK, MessageBoxIcon.Warning) 'Don't use WordDialog because InitialzeComponents may not yet have been called
            End Try
        Else
            TeamQTrace.TraceDebug(MethodBase.GetCurrentMethod.Name & " Canceled")
            ' Cancelling keeps the form open and the agent logged on.
            e.Cancel = True 'Don't exit
        End If
    End Sub
    Private Sub MainForm_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        TeamQTrace.TraceEvent(MethodBase.GetCurrentMethod.Name)
        TeamQTrace.TraceStop()
    End Sub
    Private Sub MainForm_ResizeEnd(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ResizeEnd
        TeamQTrace.TraceVerbose(MethodBase.GetCurrentMethod.Name & " WindowState=" & WindowState.ToString)
        ' Size and location are saved only when a user resize or move ends.
        My.Settings.FormSize = Me.Size
        My.Settings.StartupLocation = Me.DesktopLocation
        prvSaveAppSettings()
    End Sub
    Private Sub MainForm_SizeChanged(sender As Object, e As System.EventArgs) Handles Me.SizeChanged
        TeamQTrace.TraceVerbose(MethodBase.GetCurrentMethod.Name & " WindowState=" & WindowState.ToString)
        If Me.WindowState <> FormWindowState.Minimized Then
            ' The last non-minimized state is kept so the window can be restored to it.
            m_WindowStateToRestore = Me.WindowState
        End If
    End Sub
#End Region


#Region "Notifications"


    ''' <summary>
    ''' Call queue dependency change event receiver. This method gets called by the sql server.
    ''' </summary>
    Private Sub CallQueueDependency_OnChange(ByVal sender As Object, ByVal e As System.Data.SqlClient.SqlNotificationEventArgs)
        Dim arg(1) As Object
        Dim arg0 As Object = sender
        Dim arg1 As Object = e

        ' Notifications arrive on a worker thread. BeginInvoke reruns this same handler on the UI
        ' thread with the same sender and arguments, without blocking the notification thread.
        If Me.InvokeRequired Then ' Sql server makes this call from outside this thread, so we have to invoke.
            TeamQTrace.TraceVerbose(MethodBase.GetCurrentMethod.Name & " InvokeRequired")
            Dim d As New System.Data.SqlClient.OnChangeEventHandler(AddressOf CallQueueDependency_OnChange)
            arg(0) = arg0
            arg(1) = arg1
            Me.BeginInvoke(d, arg)
        Else ' ok to run on this thread.
            Try
                ' When a Dependency event fires, the SqlDependency object that is subscribed to the event
                ' with the OnChange method (such as in the OnChange event handler) is no longer active and does not relay
                ' additional notifications. If you want to keep receiving notifications, you must implement some code
                ' (canonical model) that detects a notification, removes the token, re-creates the SqlCommand,
                ' again subscribes to the OnChange notification, and re-executes the command.
                TeamQTrace.TraceDebug(MethodBase.GetCurrentMethod.Name & " Info=" & e.Info.ToString & ", Source=" & e.Source.ToString & ", Type=" & e.Type.ToString)
                If m_CallQueueDependency IsNot Nothing Then
                    ' The dependency fires only once, so its handler is detached here. Each branch
                    ' below either refreshes, which resubscribes, or creates a new dependency.
                    ' Without one of these, no further queue changes arrive.
                    RemoveHandler m_CallQueueDependency.OnChange, AddressOf CallQueueDependency_OnChange
                    Select Case e.Info
                        Case System.Data.SqlClient.SqlNotificationInfo.Insert, System.Data.SqlClient.SqlNotificationInfo.Update, System.Data.SqlClient.SqlNotificationInfo.Delete, System.Data.SqlClient.SqlNotificationInfo.Restart
                            prvRefreshCallQueueGridData(True)
                        ' AlreadyChanged and PreviousFire mean the subscription did not take. The
                        ' dependency is rebuilt and the command re-executed to register a new one.
                        Case System.Data.SqlClient.SqlNotificationInfo.AlreadyChanged, System.Data.SqlClient.SqlNotificationInfo.PreviousFire
                            prvCreateCallQueueSqlDependency()
                            prvProtectedExecuteCommand(m_cmdGetCallQueueNotification)
                        Case System.Data.SqlClient.SqlNotificationInfo.Error
                            ' A timed-out subscription only needs renewing. Any other error is
                            ' treated as a lost connection.
                            If e.Source = System.Data.SqlClient.SqlNotificationSource.Timeout Then
                                prvCreateCallQueueSqlDependency()
                                prvProtectedExecuteCommand(m_cmdGetCallQueueNotification)
                            Else
                                prvInitiateDatabaseReconnect()
                            End If
                        Case System.Data.SqlClient.SqlNotificationInfo.Unknown
                            If e.Source = System.Data.SqlClient.SqlNotificationSource.Timeout Then
                                prvCreateCallQueueSqlDependency()
                                prvProtectedExecuteCommand(m_cmdGetCallQueueNotification)
                            Else
                                ' This exception is caught below and shown to the agent as a
                                ' refresh error. It is not rethrown.
                                Throw New ApplicationException(MethodBase.GetCurrentMethod.Name & " Info=" & e.Info.ToString & ", Source=" & e.Source.ToString & ", Type=" & e.Type.ToString)
                            End If
                        Case Else
                            ' A subscription the server refused fires again at once, so only a change resubscribes.
                            If e.Type = System.Data.SqlClient.SqlNotificationType.Change Then
                                prvCreateCallQueueSqlDependency()
                                prvProtectedExecuteCommand(m_cmdGetCallQueueNotification)
                            End If
                            Throw New ApplicationException(MethodBase.GetCurrentMethod.Name & " Info=" & e.Info.ToString & ", Source=" & e.Source.ToString & ", Type=" & e.Type.ToString)
                    End Select
                End If
            Catch exSql As SqlClient.SqlException
                TeamQTrace.TraceError(MethodBase.GetCurrentMethod.Name & " " & exSql.Source & " " & exSql.Message, -1)
                ' A reconnect is started only when the connection has actually closed. Other SQL
                ' errors are just traced.
                If m_objDB.Connection.State = ConnectionState.Closed Then
                    prvInitiateDatabaseReconnect()
                End If
            Catch ex As Exception
                TeamQTrace.TraceError(MethodBase.GetCurrentMethod.Name & " " & ex.Source & " " & ex.Message, -1)
                ClientFormGlobals.MessageDialog(ex.Message, "Data Refresh Error", MessageBoxForm.MessageButtonConstants.OkOnly, MessageBoxForm.MessageIconConstants.Exception, FormStartPosition.CenterParent, False) 'Don't use WordDialog because InitialzeComponents may not yet have been called
            End Try
            TeamQTrace.TraceDebug(MethodBase.GetCurrentMethod.Name & " Done")
        End If
    End Sub

    ''' <summary>
    ''' Called when a CallQueue change of interest includes an insert.
    ''' </summary>
    Private Sub CallQueueDataTable_RowChanged(ByVal sender As Object, ByVal e As System.Data.DataRowChangeEventArgs)
        ' This handler may only be attached to a DataTable's RowChanged event, or the cast fails.
        Dim dt As System.Data.DataTable = CType(sender, System.Data.DataTable)

        TeamQTrace.TraceVerbose(MethodBase.GetCurrentMethod.Name & " Action=" & e.Action.ToString & " State=" & e.Row.RowState.ToString & " Index=" & dt.Rows.IndexOf(e.Row).ToString)

        ' Only rows added to the table are examined. Changes made in place to existing rows are
        ' ignored here.
        If e.Action = DataRowAction.Add Then
            Dim callID As Integer = CType(e.Row("CallID"), Integer)
            Dim status As TeamQCallStatus = CType(e.Row("Status"), TeamQCallStatus)
            Dim callType As TeamQCallType = CType(e.Row("CallType"), TeamQCallType)
            Dim priorStatus As TeamQCallStatus = CType(e.Row("PriorStatus"), TeamQCallStatus)
            Dim startTime As DateTime = CType(e.Row("StartTime"), DateTime)
            Dim notificationThreshold As Integer = CType(e.Row("NotifyThreshold"), Integer)
            Dim teamID As String = CType(e.Row("TeamID"), String)
            Dim agentID As String = ""
            ' AgentID may be NULL for a call not yet assigned. An empty string is used then.
            If IsDBNull(e.Row("AgentID")) = False Then
                agentID = CType(e.Row("AgentID"), String)
            End If

            TeamQTrace.TraceDebug(String.Format("{0} CallID={1} CallType={2} CallStatus={3} PriorStatus={4} TeamID={5} AgentID={6} StartTime={7:u}", MethodBase.GetCurrentMethod.Name, callID, callType, status, priorStatus, teamID, agentID, startTime))

            If priorStatus = 0 Then 'New call
                Select Case status
                    Case 0, 1 'Call is available, or Ready (reserved for an agent)
                        'If notifications are not disabled for this call then add to the list.
                        If m_NotifyList.Exists(callID) = False Then 'Add to list
                            m_NotifyList.Add(callID)
                            TeamQTrace.TraceDebug(MethodBase.GetCurrentMethod.Name & " CallID=" & callID.ToString & " added to notification list")
                        End If

                        ' At most one new-call notification is given per call, until its entry is
                        ' removed and added again.
                        If m_NotifyList.WasNotifiedNew(callID) = False Then ' No notification yet
                            Dim duration As Long
                            duration = prvServerTimeDurationSeconds(startTime)
                            ' A call that has already waited past its threshold skips the new-call
                            ' toast. A threshold of zero or less always toasts.
                            If notificationThreshold > 0 AndAlso duration > notificationThreshold Then
                                Dim newDuration As Long
                                ' DivRem splits the elapsed seconds into whole threshold periods.
                                ' With duration 95 and threshold 30, the quotient is 3 and the
                                ' remainder 5, so the list entry is set to 2 instead of showing a
                                ' new-call toast.
                                Dim quotient As Long = Math.DivRem(duration, CLng(notificationThreshold), newDuration)
                                m_NotifyList.Item(callID) = quotient - 1
                            Else
                                If status = 0 Then
                                    prvNewCallNotification(callID, callType, teamID)
                                ElseIf status = 1 AndAlso startTime < prvConvertToServerTime(Now) Then 'Ready (call assigned) and the assign time has passed. Toast the available agent.
                                    prvNewCallNotification(callID, callType, teamID)
                                End If
                            End If
                            ' The call is marked as notified even when the toast was skipped for
                            ' the threshold, so it never gets a second new-call toast from a later
                            ' row add.
                            m_NotifyList.SetNotifiedNew(callID)
                        End If

                        'Signal the wait event to unblock a thread in a Task.Factory

                        If status = 1 Then 'Ready
                            If m_waitEventObject IsNot Nothing Then
                                TeamQTrace.TraceVerbose($"{MethodBase.GetCurrentMethod().Name} (WAIT_TASK) Signalling AgentReady wait event")
                                Try
                                    m_waitEventObject.Set()
                                Catch ex2 As Exception
                                    TeamQTrace.TraceVerbose($"{MethodBase.GetCurrentMethod().Name} (WAIT_TASK) ERROR signalling AgentReady wait event. {ex2.Message}")
                                End Try
                            End If
                        End If
                    Case 1 'Call is reserved for the agent (handled above)
                        ' ignore
                    Case Else
                End Select
            ElseIf priorStatus = 1 AndAlso status = 0 Then 'call is Ready (assigned to an agent) and status is Available. This happens when the call is either released or reasisgned
                TeamQTrace.TraceDebug(MethodBase.GetCurrentMethod.Name & " CallID=" & callID.ToString & " notifications reset")
                With m_NotifyList
                    .Remove(callID)
                    .Add(callID)
                End With
            End If
        End If
        TeamQTrace.TraceVerbose(MethodBase.GetCurrentMethod().Name & " Exit")
    End Sub

    ''' <summary>
    ''' Runs as a task: waits, up to ten seconds, until the call the agent is connected to is in
    ''' the call queue table, then selects it in the grids on the form's thread.
    ''' </summary>
    Private Sub prvTaskInitiateDisposeCall()
        Dim callID As Integer = m_Agent.ConnectedCallID
        For attempt As Integer = 1 To 20
            m_waitEventObject.Wait(500)
            m_waitEventObject.Reset()
            If CBool(Me.Invoke(Function() m_CallQueueDataTable IsNot Nothing AndAlso m_CallQueueDataTable.Select("CallID = " & callID).Length > 0)) Then
                Me.BeginInvoke(Sub() prvSelectCallInCallGrids(callID))
                Exit For
            End If
        Next
    End Sub

    Private Function prvServerTimeDurationSeconds(ServerDateTimeValue As DateTime) As Long
        ' Seconds since a server-clock time, measured on the client clock and shifted by the
        ' offset. With a start of 10:00:00 server time, a client clock of 10:01:00 and an offset
        ' of 5, the result is 65.
        prvServerTimeDurationSeconds = DateDiff(DateInterval.Second, ServerDateTimeValue, Now) + CLng(m_ServerTimeOffset)
    End Function
    Private Function prvConvertToServerTime(ClientDateTimeValue As DateTime) As DateTime
        ' The offset is the number of seconds to add to the client clock to reach server time. A
        ' negative offset means the server is behind.
        prvConvertToServerTime = DateAdd(DateInterval.Second, CDbl(m_ServerTimeOffset), ClientDateTimeValue)
    End Function

    ''' <summary>
    ''' Agent dependency change event receiver. This method gets called by the sql server. Agent status only changes
    ''' if the current client user makes a status change.
    ''' </summary>
    Private Sub AgentsDependency_OnChange(ByVal sender As Object, ByVal e As System.Data.SqlClient.SqlNotificationEventArgs)
        Dim arg(1) As Object
        Dim arg0 As Object = sender
        Dim arg1 As Object = e

        If Me.InvokeRequired Then ' Sql server makes this call from outside this thread, so we have to invoke.
            TeamQTrace.TraceVerbose(MethodBase.GetCurrentMethod.Name & " InvokeRequired")
            Dim d As New System.Data.SqlClient.OnChangeEventHandler(AddressOf AgentsDependency_OnChange)
            arg(0) = arg0
            arg(1) = arg1
            Me.BeginInvoke(d, arg)
        Else ' ok to run on this thread.
            Try
                ' When a Dependency event fires, the SqlDependency object that is subscribed to the event
                ' with the OnChange method (such as in the OnChange event handler) is no longer active and does not relay
                ' additional notifications. If you want to keep receiving notifications, you must implement some code
                ' (canonical model) that detects a notification, removes the token, re-creates the SqlCommand,
                ' again subscribes to the OnChange notification, and re-executes the command.
                TeamQTrace.TraceDebug(MethodBase.GetCurrentMethod.Name & " Info=" & e.Info.ToString & ", Source=" & e.Source.ToString & ", Type=" & e.Type.ToString)
                If m_AgentsDependency IsNot Nothing Then
                    ' The same one-shot rule applies as for the call queue. Every branch must lead
                    ' to a new subscription or a reconnect.
                    RemoveHandler m_AgentsDependency.OnChange, AddressOf AgentsDependency_OnChange
                    Select Case e.Info
                        Case System.Data.SqlClient.SqlNotificationInfo.Insert, System.Data.SqlClient.SqlNotificationInfo.Update, System.Data.SqlClient.SqlNotificationInfo.Delete, System.Data.SqlClient.SqlNotificationInfo.Restart
                            prvRefreshAgentGridData(True)
                        Case System.Data.SqlClient.SqlNotificationInfo.AlreadyChanged, System.Data.SqlClient.SqlNotificationInfo.PreviousFire
                            prvCreateAgentsSqlDependency()
                            prvProtectedExecuteCommand(m_cmdGetAgentNotification)
                        Case System.Data.SqlClient.SqlNotificationInfo.Error
                            If e.Source = System.Data.SqlClient.SqlNotificationSource.Timeout Then
                                prvCreateAgentsSqlDependency()
                                prvProtectedExecuteCommand(m_cmdGetAgentNotification)
                            Else
                                prvInitiateDatabaseReconnect()
                            End If
                        Case System.Data.SqlClient.SqlNotificationInfo.Unknown
                            If e.Source = System.Data.SqlClient.SqlNotificationSource.Timeout Then
                                prvCreateAgentsSqlDependency()
                                prvProtectedExecuteCommand(m_cmdGetAgentNotification)
                            Else
                                Throw New ApplicationException(MethodBase.GetCurrentMethod.Name & " Info=" & e.Info.ToString & ", Source=" & e.Source.ToString & ", Type=" & e.Type.ToString)
                            End If
                        Case Else
                            ' A subscription the server refused fires again at once, so only a change resubscribes.
                            If e.Type = System.Data.SqlClient.SqlNotificationType.Change Then
                                prvCreateAgentsSqlDependency()
                                prvProtectedExecuteCommand(m_cmdGetAgentNotification)
                            End If
                            Throw New ApplicationException(MethodBase.GetCurrentMethod.Name & " Info=" & e.Info.ToString & ", Source=" & e.Source.ToString & ", Type=" & e.Type.ToString)
                    End Select
                End If
            Catch exSql As SqlClient.SqlException
                TeamQTrace.TraceError(MethodBase.GetCurrentMethod.Name & " " & exSql.Source & " " & exSql.Message, -1)
                If m_objDB.Connection.State = ConnectionState.Closed Then
                    prvInitiateDatabaseReconnect()
                End If
            Catch ex As Exception
                TeamQTrace.TraceError(MethodBase.GetCurrentMethod.Name & " " & ex.Source & " " & ex.Message, -1)
                ClientFormGlobals.MessageDialog(ex.Message, "Data Refresh Error", MessageBoxForm.MessageButtonConstants.OkOnly, MessageBoxForm.MessageIconConstants.Exception, FormStartPosition.CenterParent, False) 'Don't use WordDialog because InitialzeComponents may not yet have been called
            End Try
            TeamQTrace.TraceDebug(MethodBase.GetCurrentMethod.Name & " Done")
        End If

    End Sub

    Private Sub AgentsDataTable_RowChanged(ByVal sender As Object, ByVal e As System.Data.DataRowChangeEventArgs)
        Dim dt As System.Data.DataTable = CType(sender, System.Data.DataTable)

        TeamQTrace.TraceVerbose(MethodBase.GetCurrentMethod.Name & " Action=" & e.Action.ToString & " State=" & e.Row.RowState.ToString & " Index=" & dt.Rows.IndexOf(e.Row).ToString)

        If e.Action = DataRowAction.Add Then
            Dim agentID As String = e.Row("AgentID").ToString
            Dim status As TeamQAgentStatus = CType(Convert.ToInt32(e.Row("Status")), TeamQAgentStatus)
            Dim connectedCallID As Integer = 0
            ' A NULL ConnectedCallID is treated as 0, meaning no connected call.
            If Not IsDBNull(e.Row("ConnectedCallID")) Then
                connectedCallID = CType(e.Row("ConnectedCallID"), Integer)
            End If

            If connectedCallID = 0 Then
                TeamQTrace.TraceDebug(MethodBase.GetCurrentMethod.Name & " AgentID=" & agentID & " Status=" & status.ToString)
            Else
                TeamQTrace.TraceDebug(MethodBase.GetCurrentMethod.Name & " AgentID=" & agentID & " Status=" & status.ToString & " CallID=" & connectedCallID.ToString)
            End If

            ' Only this agent's row is used, and only when the status differs. A row with the same
            ' status leaves the name and connected call unchanged.
            If agentID.Equals(m_Agent.AgentID) AndAlso status <> m_Agent.Status Then

                With m_Agent
                    .AgentName = e.Row("AgentName").ToString
                    .Status = status
                    .StatusStartTime = Convert.ToDateTime(e.Row("StatusStartTime"))
                    .ConnectedCallID = connectedCallID
                End With

                ' The title reads "product - name - status". The name part is left out when the
                ' name is empty.
                Me.Text = m_productName & IIf(m_Agent.AgentName.Length > 0, " - " & m_Agent.AgentName, "") & " - " & m_Agent.Status.ToString

                ' New agent status was detected.

                If m_Agent.Status = TeamQAgentStatus.SignedOut Then
                    prvDisableAgentStatusTimer()
                    _envisionStopRecordingAsync()
                    ' The forced signout is queued rather than called, so it runs after this
                    ' RowChanged handler has returned.
                    Dim invoker As New ForcedSignoutDelegate(AddressOf prvProcessForcedSignout)
                    Me.BeginInvoke(invoker)
                ElseIf m_Agent.Status = TeamQAgentStatus.Connected OrElse m_Agent.Status = TeamQAgentStatus.Making Then   'Agent is connected to a call (New status is InCall)
                    prvDisableAgentStatusTimer()
                    If m_Agent.ConnectedCallID > 0 Then   'New call connected
                        m_LastConnectedCallID = m_Agent.ConnectedCallID

                        ' If the call is not in the queue table, or its WrapupThreshold is NULL,
                        ' the previous threshold is kept.
                        Dim drWrapup() As DataRow = m_CallQueueDataTable.Select("CallID = " & m_LastConnectedCallID)
                        Dim drWrapupRow As DataRow = drWrapup.FirstOrDefault
                        If drWrapupRow IsNot Nothing AndAlso IsDBNull(drWrapupRow("WrapupThreshold")) = False Then
                            m_LastConnectedCallWrapupThreshold = CType(drWrapupRow("WrapupThreshold"), Integer)
                        End If

                        'Get the new call status and calltype
                        Dim newCallStatus As TeamQCallStatus = CType(-1, TeamQCallStatus)
                        Dim newCallType As TeamQCallType = CType(-1, TeamQCallType)
                        Dim drConnected() As DataRow = m_CallQueueDataTable.Select("CallID = " & m_Agent.ConnectedCallID)
                        Dim drRowConnected As DataRow = drConnected.FirstOrDefault
                        If drRowConnected IsNot Nothing Then
                            newCallStatus = CType(drRowConnected("Status"), TeamQCallStatus)
                            newCallType = CType(drRowConnected("CallType"), TeamQCallType)
                        End If

                        Dim setCallSelectionTask As Task
                        Dim setCallSelectionDelegate As InitiateCallbackDelegate
                        If m_Agent.Status = TeamQAgentStatus.Making Then
                            ' In DoNotDisturb, a call not yet in the queue is handled by a
                            ' background task instead of being selected now.
                            If newCallStatus = -1 Then ' not found in the call queue yet, so put the dispose call in a task that will wait until it shows up.
                                setCallSelectionTask = Task.Factory.StartNew(Sub() prvTaskInitiateDisposeCall())
                            Else
                                prvSelectCallInCallGrids(m_Agent.ConnectedCallID)
                            End If
                            If newCallType = TeamQCallType.Callback Then
                                setCallSelectionDelegate = AddressOf prvProcessInitiateCallback
                                TeamQTrace.TraceVerbose(MethodBase.GetCurrentMethod.Name & " BeginInvoke() InitiateCallbackDelegate(AddressOf prvProcessInitiateCallback)")
                                ' The callback is queued to run after this handler, routing the
                                ' agent into the selected callback.
                                Me.BeginInvoke(setCallSelectionDelegate, m_Agent.ConnectedCallID) 'Causes agent to be routed into call waiting for a selected callback (Callback Wrapup)
                            End If
                        Else
                            prvSelectCallInCallGrids(m_Agent.ConnectedCallID)
                            If m_EnvisionClient IsNot Nothing Then
                                ' If the mode lookup fails, the mode stays 0. Recording starts
                                ' only for Envision-mode calls when the client records
                                ' automatically.
                                Dim envisionCallRecordMode As TeamQCallRecordingModes = 0
                                prvTrySelectCallRecMode(m_Agent.ConnectedCallID, envisionCallRecordMode)
                                If envisionCallRecordMode = TeamQCallRecordingModes.Envision AndAlso m_EnvisionClient.RecordingMode = CEnvisionClient.EnvisionRecordingMode.Automatic Then
                                    _envisionStartRecordingAsync(newCallType)
                                End If
                            End If
                        End If
                    End If
                    prvSetClientState()
                ElseIf m_Agent.Status = TeamQAgentStatus.Wrapup Then
                    ' Entering Wrapup starts the status timer for that state and stops any
                    ' recording.
                    prvEnableAgentStatusTimer(TeamQAgentStatus.Wrapup)
                    _envisionStopRecordingAsync()
                    prvSetClientState()
                ElseIf m_Agent.Status = TeamQAgentStatus.Forced Then
                    prvEnableAgentStatusTimer(TeamQAgentStatus.Forced)
                    ' In CallReserved, recording is stopped only when wrapup is not recorded. With
                    ' no recording client, nothing is stopped.
                    If Me.m_EnvisionClient IsNot Nothing AndAlso Me.m_EnvisionClient.RecordWrapup = False Then
                        _envisionStopRecordingAsync()
                    End If
                    prvSetClientState()
                Else
                    ' Every other status turns the status timer off and stops recording.
                    prvDisableAgentStatusTimer()
                    _envisionStopRecordingAsync()
                    prvSetClientState()
                End If
            End If  'If agentID.Equals(m_Agent.AgentID) Then
        End If  'If e.Action = DataRowAction.Add Then

        TeamQTrace.TraceVerbose(MethodBase.GetCurrentMethod.Name & " Exit")
    End Sub

#End Region

End Class
