Imports BELNETIA.TeamQClient
Imports System.Threading
Imports System.Windows.Forms.VisualStyles
Imports System.ComponentModel
Imports System.Reflection


Partial Public Class MainForm
  Inherits System.Windows.Forms.Form

#Region "Declarations"

#Region "SQL Dependency Objects Section"

#End Region

#End Region


  ''' <summary>
  ''' Cleanup and dispose of all sub-grid objects, data tables, dependencies, commands and all other objects that we'll need to recreate when the user makes any team selection changes, etc.
  ''' </summary>
  ''' 
  Private Sub prvDisableAndClearGrids()
    TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name)
    ' Timers stop first so no timed refresh runs against grids that are being torn down.
    Me.GridRefreshTimer.Enabled = False
    Me.ServerTimeRefreshTimer.Enabled = False

    ' Clear up all sub-grid data source objects and related objects
    Try
      With Me.DataGridViewCalls
        ' Detached so that unbinding doesn't raise a selection change. The Finally block
        ' reattaches it even if unbinding fails.
        RemoveHandler Me.DataGridViewCalls.CurrentCellChanged, AddressOf Me.DataGridViewCalls_CurrentCellChanged
        .DataSource = Nothing
        .Refresh()
      End With
    Finally
      AddHandler Me.DataGridViewCalls.CurrentCellChanged, AddressOf Me.DataGridViewCalls_CurrentCellChanged
    End Try

    Try
      With Me.DataGridViewCallbacks
        ' The callbacks grid shares the calls grid's CurrentCellChanged handler.
        RemoveHandler Me.DataGridViewCallbacks.CurrentCellChanged, AddressOf Me.DataGridViewCalls_CurrentCellChanged
        .DataSource = Nothing
        .Refresh()
      End With
    Finally
      AddHandler Me.DataGridViewCallbacks.CurrentCellChanged, AddressOf Me.DataGridViewCalls_CurrentCellChanged
    End Try

    With Me.DataGridViewAgents
      .DataSource = Nothing
      .Refresh()
    End With
    ' Processes queued window messages before subscriptions are torn down; other event handlers
    ' can run here.
    System.Windows.Forms.Application.DoEvents()

    ' Subscriptions are deactivated before the dependency references are dropped.
    prvDeactivateSqlDependencySubscriptions()

    If Me.m_CallQueueDependency IsNot Nothing Then
      RemoveHandler Me.m_CallQueueDependency.OnChange, AddressOf CallQueueDependency_OnChange
      m_CallQueueDependency = Nothing
    End If
    If Me.m_AgentsDependency IsNot Nothing Then
      RemoveHandler Me.m_AgentsDependency.OnChange, AddressOf AgentsDependency_OnChange
      m_AgentsDependency = Nothing
    End If
    If Me.m_MembershipsDependency IsNot Nothing Then
      RemoveHandler Me.m_MembershipsDependency.OnChange, AddressOf MembershipsDependency_OnChange
      m_MembershipsDependency = Nothing
    End If
    If Me.m_TeamsDependency IsNot Nothing Then
      RemoveHandler Me.m_TeamsDependency.OnChange, AddressOf TeamsDependency_OnChange
      m_TeamsDependency = Nothing
    End If
    If Me.m_CodeAssignmentsDependency IsNot Nothing Then
      RemoveHandler Me.m_CodeAssignmentsDependency.OnChange, AddressOf CodeAssignmentsDependency_OnChange
      m_CodeAssignmentsDependency = Nothing
    End If
    ' RowChanged is detached before Clear so that clearing raises no per-row events.
    If Me.m_AgentsDataTable IsNot Nothing Then
      RemoveHandler Me.m_AgentsDataTable.RowChanged, AddressOf Me.AgentsDataTable_RowChanged
      m_AgentsDataTable.Clear()
      m_AgentsDataTable.Dispose()
      m_AgentsDataTable = Nothing
    End If
    If Me.m_CallQueueDataTable IsNot Nothing Then
      RemoveHandler Me.m_CallQueueDataTable.RowChanged, AddressOf Me.CallQueueDataTable_RowChanged
      m_CallQueueDataTable.Clear()
      m_CallQueueDataTable.Dispose()
      m_CallQueueDataTable = Nothing
    End If
    ' Binding sources are disposed only after the grids were unbound above.
    If Me.m_CallQueueTableBindingSource IsNot Nothing Then
      Me.m_CallQueueTableBindingSource.Dispose()
      Me.m_CallQueueTableBindingSource = Nothing
    End If
    If Me.m_CallbacksBindingSource IsNot Nothing Then
      Me.m_CallbacksBindingSource.Dispose()
      Me.m_CallbacksBindingSource = Nothing
    End If
    If Me.m_AgentsTableBindingSource IsNot Nothing Then
      Me.m_AgentsTableBindingSource.Dispose()
      Me.m_AgentsTableBindingSource = Nothing
    End If
    If Me.m_cmdGetAgentData IsNot Nothing Then
      ' The notification request is detached before each command is disposed.
      m_cmdGetAgentData.Notification = Nothing
      m_cmdGetAgentData.Dispose()
      m_cmdGetAgentData = Nothing
    End If
    If Me.m_cmdGetAgentNotification IsNot Nothing Then
      m_cmdGetAgentNotification.Notification = Nothing
      m_cmdGetAgentNotification.Dispose()
      m_cmdGetAgentNotification = Nothing
    End If
    If Me.m_cmdGetCallQueueData IsNot Nothing Then
      m_cmdGetCallQueueData.Notification = Nothing
      m_cmdGetCallQueueData.Dispose()
      m_cmdGetCallQueueData = Nothing
    End If
    If Me.m_cmdGetCallQueueNotification IsNot Nothing Then
      m_cmdGetCallQueueNotification.Notification = Nothing
      m_cmdGetCallQueueNotification.Dispose()
      m_cmdGetCallQueueNotification = Nothing
    End If
    If Me.m_cmdGetTeamsData IsNot Nothing Then
      m_cmdGetTeamsData.Notification = Nothing
      m_cmdGetTeamsData.Dispose()
      m_cmdGetTeamsData = Nothing
    End If
    If Me.m_cmdGetMembershipsData IsNot Nothing Then
      m_cmdGetMembershipsData.Notification = Nothing
      m_cmdGetMembershipsData.Dispose()
      m_cmdGetMembershipsData = Nothing
    End If
    If Me.m_cmdGetMembershipsNotification IsNot Nothing Then
      m_cmdGetMembershipsNotification.Notification = Nothing
      m_cmdGetMembershipsNotification.Dispose()
      m_cmdGetMembershipsNotification = Nothing
    End If
    If Me.m_cmdGetCodeAssignmentsNotification IsNot Nothing Then
      m_cmdGetCodeAssignmentsNotification.Notification = Nothing
      m_cmdGetCodeAssignmentsNotification.Dispose()
      m_cmdGetCodeAssignmentsNotification = Nothing
    End If
    TeamQTrace.TraceVerbose(MethodBase.GetCurrentMethod.Name + " Done")
  End Sub

  ''' <summary>
  ''' Opens the database with the stored connection string, its password decrypted, and starts the
  ''' query notification listener on the same string; prvStopDatabaseConnection stops both.
  ''' </summary>
  Private Sub prvStartDatabaseConnection()
    TeamQTrace.TraceDebug(MethodBase.GetCurrentMethod.Name)
    m_decryptedConnectionString = prvGetDecryptedConnectionString()
    Dim client As New TeamQDesktopClient With {.TraceMessageMethod = AddressOf TeamQTrace.TraceDebug}
    client.Startup(m_decryptedConnectionString)
    m_objTQClient = client
    m_objDB = client.DesktopData
    Dim connectionInfo As New System.Data.SqlClient.SqlConnectionStringBuilder(m_decryptedConnectionString)
    m_DatabaseUserName = If(connectionInfo.IntegratedSecurity, Environment.UserName, connectionInfo.UserID)
    System.Data.SqlClient.SqlDependency.Start(m_decryptedConnectionString)
    m_DependencyStarted = True
    m_DependencyConnectionString = m_decryptedConnectionString
  End Sub

  Private Sub prvStopDatabaseConnection()
    TeamQTrace.TraceDebug(MethodBase.GetCurrentMethod.Name)
    prvStopQueryNotification()
    If m_objTQClient IsNot Nothing Then m_objTQClient.Shutdown()
    m_objTQClient = Nothing
    m_objDB = Nothing
  End Sub

  ''' <summary>
  ''' Stops the query notification listener with the string it was started with.
  ''' </summary>
  Private Sub prvStopQueryNotification()
    If m_DependencyStarted Then
      TeamQTrace.TraceDebug(MethodBase.GetCurrentMethod.Name)
      Try
        System.Data.SqlClient.SqlDependency.Stop(m_DependencyConnectionString)
      Catch ex As Exception
        TeamQTrace.TraceWarning(MethodBase.GetCurrentMethod.Name & " " & ex.Message)
      End Try
      m_DependencyStarted = False
      m_DependencyConnectionString = ""
    End If
  End Sub

  ''' <summary>
  ''' Detaches the change handlers, so a notification still arriving for a dependency being torn
  ''' down starts no refresh.
  ''' </summary>
  Private Sub prvDeactivateSqlDependencySubscriptions()
    If m_CallQueueDependency IsNot Nothing Then RemoveHandler m_CallQueueDependency.OnChange, AddressOf CallQueueDependency_OnChange
    If m_AgentsDependency IsNot Nothing Then RemoveHandler m_AgentsDependency.OnChange, AddressOf AgentsDependency_OnChange
    If m_MembershipsDependency IsNot Nothing Then RemoveHandler m_MembershipsDependency.OnChange, AddressOf MembershipsDependency_OnChange
    If m_TeamsDependency IsNot Nothing Then RemoveHandler m_TeamsDependency.OnChange, AddressOf TeamsDependency_OnChange
    If m_CodeAssignmentsDependency IsNot Nothing Then RemoveHandler m_CodeAssignmentsDependency.OnChange, AddressOf CodeAssignmentsDependency_OnChange
  End Sub

  ''' <summary>
  ''' Builds the agents and call queue tables with their binding sources (the callbacks grid has its
  ''' own view of the call queue), subscribes to the teams, memberships and busy code changes, fills
  ''' the grids and starts the refresh timers. Calls already queued at this point raise no new-call
  ''' notification.
  ''' </summary>
  Private Sub prvEnableAndFillGrids()
    TeamQTrace.TraceDebug(MethodBase.GetCurrentMethod.Name)
    m_AgentsDataTable = New DataTable("Agents")
    m_CallQueueDataTable = New DataTable("CallQueue")
    m_AgentsTableBindingSource = New BindingSource(New DataView(m_AgentsDataTable), Nothing)
    m_CallQueueTableBindingSource = New BindingSource(New DataView(m_CallQueueDataTable), Nothing)
    m_CallbacksBindingSource = New BindingSource(New DataView(m_CallQueueDataTable), Nothing)
    m_waitEventObject = New ManualResetEventSlim(False)
    AddHandler m_AgentsDataTable.RowChanged, AddressOf AgentsDataTable_RowChanged

    prvRefreshTeamsData()
    prvRefreshMembershipsData(False)
    prvRefreshBusyCodeAssignmentsData()
    prvRefreshCallQueueGridData(True)
    m_NotifyList.PrePopulate(m_CallQueueDataTable, "CallID", "StartTime", "NotifyThreshold", m_ServerTimeOffset)
    AddHandler m_CallQueueDataTable.RowChanged, AddressOf CallQueueDataTable_RowChanged
    prvRefreshAgentGridData(True)

    GridRefreshTimer.Enabled = True
    ServerTimeRefreshTimer.Enabled = True
  End Sub

  Private Sub prvProtectedTimerGridRefresh()
    '
    ' Refreshes the call grids on the periodic screen timer so that Elapsed Time and appropriate row styles are properly maintained. By isolating the grid refresh
    ' here we reduce the screen "jumpiness" we would otherwise see if we refreshed the grids for all data events, e.g. mouse scroll, etc.
    '
    ' Parameters: none
    '
    ' Returns: nothing
    '
    If Me.m_DataRefreshSem.Wait(DATA_SEM_WAIT) Then
      Try
        ' Disable cell formatting during mass updates to prevent unnecessary repeated calls to the formatting routines
        RemoveHandler Me.DataGridViewCalls.CellFormatting, AddressOf Me.DataGridViewCalls_CellFormatting
        RemoveHandler Me.DataGridViewCallbacks.CellFormatting, AddressOf Me.DataGridViewCalls_CellFormatting
        Try
          ' Change the row style for the current call
          Dim lngCallSeconds As Long
          Dim iNotifThreshold As Integer
          Dim eCallStatus As TeamQCallStatus
          Dim eCallType As TeamQCallType
          For Each dgrCall As DataGridViewRow In Me.DataGridViewCalls.Rows
            ' Elapsed seconds are measured against server time, not local time.
            lngCallSeconds = prvServerTimeDurationSeconds(CDate(dgrCall.Cells("Duration").Value))
            iNotifThreshold = CInt(dgrCall.Cells("NotifyThreshold").Value)
            eCallStatus = CInt(dgrCall.Cells("Status").Value)
            eCallType = CInt(dgrCall.Cells("CallType").Value)
            ' Only Voice and email rows are restyled; rows of other types keep their current
            ' style.
            If (eCallType = TeamQCallType.Voice) OrElse (eCallType = TeamQCallType.email) Then
              If Not prvCallStatusConnected(eCallStatus) AndAlso eCallStatus <> TeamQCallStatus.Waiting AndAlso eCallStatus <> TeamQCallStatus.none AndAlso eCallStatus <> TeamQCallStatus.None AndAlso iNotifThreshold > 0 AndAlso lngCallSeconds > iNotifThreshold Then
                ' This call has been queued too long and is not connected and is not on hold and is not in the Bot. Change the row color and notify the agent if he's not already been notified
                If eCallType = TeamQCallType.Voice Then
                  prvSetGridRowCellStyleHighlight(Me.DataGridViewCalls, dgrCall.Index, True)
                Else
                  prvSetGridRowCellStyleHighlightCallback(Me.DataGridViewCalls, dgrCall.Index, True)
                End If
                Dim intCallID As Integer = CInt(dgrCall.Cells("CallID").Value)
                ' Integer division counts only whole intervals: 90 s against a 60 s threshold
                ' gives 1, and 150 s gives 2. The iNotifThreshold > 0 test above keeps this
                ' division from running with a zero threshold.
                Dim lngOverdue As Long = lngCallSeconds \ iNotifThreshold
                ' Only calls already in the notify list can raise a threshold notification here; a
                ' CallID missing from the list is highlighted but never notified.
                If Me.m_NotifyList.Exists(intCallID) Then
                  ' Notifies the first time a call is overdue, and again only when repeat is
                  ' enabled and the value held for the call is below the current interval count.
                  If Not Me.m_NotifyList.WasNotifiedOverdue(intCallID) OrElse (My.Settings.NotifyOverdueRepeat AndAlso Me.m_NotifyList.Item(intCallID) < lngOverdue) Then
                    '
                    ' only notify once for each overdue interval
                    Me.m_NotifyList.SetNotifiedOverdue(intCallID)
                    prvCallThresholdNotification(intCallID, eCallType, CStr(dgrCall.Cells("TeamID").Value))
                  End If
                End If
              Else
                ' remove any row highlighting
                If eCallType = TeamQCallType.Voice Then
                  prvSetGridRowCellStyleHighlight(Me.DataGridViewCalls, dgrCall.Index, False)
                Else
                  prvSetGridRowCellStyleHighlightCallback(Me.DataGridViewCalls, dgrCall.Index, False)
                End If
              End If
            End If
          Next dgrCall
        Finally
          ' Restoring in Finally keeps formatting active even if a cell conversion above throws.
          AddHandler Me.DataGridViewCalls.CellFormatting, AddressOf Me.DataGridViewCalls_CellFormatting
          AddHandler Me.DataGridViewCallbacks.CellFormatting, AddressOf Me.DataGridViewCalls_CellFormatting
          Me.DataGridViewCalls.Refresh()
          Me.DataGridViewCallbacks.Refresh()
          Me.DataGridViewAgents.Refresh()
        End Try
      Finally
        ' Release runs only after a successful Wait.
        m_DataRefreshSem.Release()
      End Try
    Else
      TeamQTrace.TraceWarning("Timeout waiting for permission to perform timed grid refresh")
    End If
  End Sub

  Private Sub prvProtectedServerTimeRefresh()
    '
    ' Update Server Time variables when server time refresh
    '
    TeamQTrace.TraceDebug(MethodBase.GetCurrentMethod.Name)
    ' The offset is updated under the same semaphore, so the timed restyle never computes
    ' durations from a half-updated offset. Errors are traced and swallowed.
    If Me.m_DataRefreshSem.Wait(DATA_SEM_WAIT) Then
      Try
        prvSetServerTimeOffsetVariables()
      Catch ex As Exception
        TeamQTrace.TraceError(String.Format("{0} {1}", MethodBase.GetCurrentMethod.Name, ex.Message), -1)
      Finally
        m_DataRefreshSem.Release()
      End Try
      TeamQTrace.TraceVerbose(String.Format("{0} Done", MethodBase.GetCurrentMethod.Name))
    Else
      TeamQTrace.TraceWarning("Timeout waiting for permission to update server time offset variables")
    End If
  End Sub

#Region "CallQueue"
  Private Sub prvCreateCallQueueSqlDependency()
    Try
      TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name)
      ' The previous command's notification request is detached before the command references are
      ' replaced.
      If Me.m_cmdGetCallQueueNotification IsNot Nothing Then m_cmdGetCallQueueNotification.Notification = Nothing
      ' An empty team list is passed when all teams are viewed.
      If Me.ViewAllTeamsToolStripMenuItem.Checked Then
        Me.m_cmdGetCallQueueData = Me.m_objDB.GetCallQueueDataCommand("")
        Me.m_cmdGetCallQueueNotification = Me.m_objDB.GetCallQueueNotificationCommand("")
      Else
        ' With no memberships, a single quoted Guid.Empty in "D" format is passed in place of
        ' TeamGuidList.
        If m_Agent.Memberships.Count = 0 Then
          Me.m_cmdGetCallQueueData = Me.m_objDB.GetCallQueueDataCommand("'" & Guid.Empty.ToString("D") & "'")
          Me.m_cmdGetCallQueueNotification = Me.m_objDB.GetCallQueueNotificationCommand("'" & Guid.Empty.ToString("D") & "'")
        Else
          Me.m_cmdGetCallQueueData = Me.m_objDB.GetCallQueueDataCommand(m_Agent.TeamGuidList)
          Me.m_cmdGetCallQueueNotification = Me.m_objDB.GetCallQueueNotificationCommand(m_Agent.TeamGuidList)
        End If
      End If
      ' The dependency binds to the notification command, which must not have run yet. The third
      ' argument is the subscription timeout taken from ConnectionKeepAliveInterval.
      Me.m_CallQueueDependency = New System.Data.SqlClient.SqlDependency(m_cmdGetCallQueueNotification, Nothing, My.Settings.ConnectionKeepAliveInterval)
      ' Removing before adding keeps exactly one OnChange subscription.
      RemoveHandler Me.m_CallQueueDependency.OnChange, AddressOf CallQueueDependency_OnChange
      AddHandler Me.m_CallQueueDependency.OnChange, AddressOf CallQueueDependency_OnChange
    Catch ex As Exception
      TeamQTrace.TraceError(MethodBase.GetCurrentMethod.Name & " " & ex.Message, -1)
      Throw
    End Try
  End Sub

  ''' <summary>
  ''' With ReadNewData False, no database call is made; only the filter and selection are reapplied
  ''' to the loaded rows.
  ''' </summary>
  Private Sub prvRefreshCallQueueGridData(Optional ByVal ReadNewData As Boolean = True)
    ' Refresh the call queue grid. Optionally we can skip reading data, which we'll do during filter changes for example.
    ' This allows us to just reapply the filter based on currently loaded data in the datatable.
    TeamQTrace.TraceDebug(MethodBase.GetCurrentMethod.Name)
    Try
      ' Selection, formatting and RowEnter handlers are detached so the reload and position
      ' changes don't fire them per row. The Finally block always reattaches them.
      ClientFormGlobals.SuspendUpdates(Me)
      RemoveHandler Me.DataGridViewCalls.CurrentCellChanged, AddressOf Me.DataGridViewCalls_CurrentCellChanged
      RemoveHandler Me.DataGridViewCalls.CellFormatting, AddressOf Me.DataGridViewCalls_CellFormatting
      RemoveHandler Me.DataGridViewCalls.RowEnter, AddressOf Me.DataGridViewCalls_RowEnter
      RemoveHandler Me.DataGridViewCallbacks.CurrentCellChanged, AddressOf Me.DataGridViewCalls_CurrentCellChanged
      RemoveHandler Me.DataGridViewCallbacks.CellFormatting, AddressOf Me.DataGridViewCalls_CellFormatting
      RemoveHandler Me.DataGridViewCallbacks.RowEnter, AddressOf Me.DataGridViewCalls_RowEnter
      RemoveHandler Me.m_CallbacksBindingSource.CurrentChanged, AddressOf m_CallbacksBindingSource_CurrentChanged
      RemoveHandler Me.m_CallQueueTableBindingSource.CurrentChanged, AddressOf m_CallQueueTableBindingSource_CurrentChanged

      ' The dependency must exist before the notification command runs, so that running it
      ' registers the change subscription. Grid rows come from the separate data command.
      If ReadNewData Then
        ' Read new data and create the new SQL dependency
        prvCreateCallQueueSqlDependency()
        '
        ' Execute the command and initiate loading of the data table
        prvProtectedExecuteCommand(m_cmdGetCallQueueNotification)
      End If

      ' Selected CallIDs are captured before the table is cleared and refilled, since that resets
      ' binding positions. -1 means nothing was selected.
      Dim intCallQueueCallID As Integer = -1
      Dim intCallbackCallID As Integer = -1
      Dim bCallQueueCallIDDefined As Boolean = False
      Dim bCallbackCallIDDefined As Boolean = False
      ' A Position of -1 means the binding source has no current item.
      If Me.m_CallQueueTableBindingSource.Position > -1 Then
        bCallQueueCallIDDefined = True
        intCallQueueCallID = CInt(CType(Me.m_CallQueueTableBindingSource.Current, System.Data.DataRowView).Item("CallID"))
      End If
      If Me.m_CallbacksBindingSource.Position > -1 Then
        bCallbackCallIDDefined = True
        intCallbackCallID = CInt(CType(Me.m_CallbacksBindingSource.Current, System.Data.DataRowView).Item("CallID"))
      End If

      If ReadNewData Then
        ' The table is cleared under the semaphore in prvProtectedRefreshDataGrid, so it holds only the new result set.
        ' The flag marks that the single retry has been used. The first deadlock sets it and loops
        ' again, a second SqlException is rethrown, and success clears it to end the loop.
        Dim deadlock As Boolean = False
        Do
          Try
            ' This is False only when the semaphore wait times out. Reconcile and the callbacks
            ' binding are then skipped, but the loop still ends with no retry.
            If prvProtectedRefreshDataGrid(Me.DataGridViewCalls, Me.m_cmdGetCallQueueData, Me.m_CallQueueTableBindingSource) Then
              ' Reconcile notifications with call queue contents
              Me.m_NotifyList.Reconcile(Me.m_CallQueueDataTable, "CallID")

              ' Set data source for Callbacks grid and suppress selection change while we do it (we don't expect a selected callback when we set the data source)
              Me.DataGridViewCallbacks.DataSource = Me.m_CallbacksBindingSource
            End If
            deadlock = False
          Catch sqlEx As System.Data.SqlClient.SqlException
            ' This returns only for deadlock error 1205 and rethrows every other SqlException, so
            ' only deadlocks ever reach the retry branch.
            prvHandleSqlEx(MethodBase.GetCurrentMethod.Name, sqlEx)
            If deadlock Then
              ' Only one retry, throw exception
              Throw sqlEx
            Else
              TeamQTrace.TraceEvent(MethodBase.GetCurrentMethod.Name & " Retrying")
              ' A random pause lets clients that deadlocked together retry at different moments.
              prvRandomDelay(XACT_MAX_RETRY_DELAY)
              deadlock = True
            End If
          End Try
        Loop Until deadlock = False
      End If

      ' The filter is reapplied before the selection is restored, because filtering changes which
      ' rows the binding source exposes.
      prvSetCallQueueGridDataFilter()
      If intCallbackCallID <> -1 Then
        ' Set the grid selected item as it was before. We need to do this because the above sort and data refresh steps make this a complicated process
        Dim dtTable As System.Data.DataTable = CType(Me.m_CallbacksBindingSource.DataSource, DataView).Table
        Dim intNewIndex As Integer
        Try
          ' If the call is no longer in the table, First throws and the index falls back to -1.
          intNewIndex = dtTable.Rows.IndexOf(dtTable.Select("CallID = " & intCallbackCallID).First)
        Catch ex As Exception
          intNewIndex = -1
        End Try
        dtTable = Nothing
        Me.m_CallbacksBindingSource.Position = intNewIndex
        If bCallbackCallIDDefined AndAlso Me.DataGridViewCallbacks.CurrentRow IsNot Nothing Then Me.DataGridViewCallbacks.CurrentRow.Selected = True
      End If
      If intCallQueueCallID <> -1 Then
        ' Set the grid selected item as it was before. We need to do this because the above sort and data refresh steps make this a complicated process
        Dim dtTable As System.Data.DataTable = CType(Me.m_CallQueueTableBindingSource.DataSource, DataView).Table
        Dim intNewIndex As Integer
        Try
          intNewIndex = dtTable.Rows.IndexOf(dtTable.Select("CallID = " & intCallQueueCallID).First)
        Catch ex As Exception
          intNewIndex = -1
        End Try
        dtTable = Nothing
        Me.m_CallQueueTableBindingSource.Position = intNewIndex
        If bCallQueueCallIDDefined AndAlso Me.DataGridViewCalls.CurrentRow IsNot Nothing Then Me.DataGridViewCalls.CurrentRow.Selected = True
      End If

      ' Notifications are updated after the selection is restored.
      prvUpdateNotifications()

      ' Update client screen state based on the call queue contents
      prvSetClientState()
    Catch ex As Exception
      TeamQTrace.TraceError(System.Reflection.MethodBase.GetCurrentMethod.Name & " " & ex.Source & " " & ex.Message, -1)
      Throw
    Finally
      AddHandler Me.DataGridViewCalls.CurrentCellChanged, AddressOf Me.DataGridViewCalls_CurrentCellChanged
      AddHandler Me.DataGridViewCalls.CellFormatting, AddressOf Me.DataGridViewCalls_CellFormatting
      AddHandler Me.DataGridViewCalls.RowEnter, AddressOf Me.DataGridViewCalls_RowEnter
      AddHandler Me.DataGridViewCallbacks.CurrentCellChanged, AddressOf Me.DataGridViewCalls_CurrentCellChanged
      AddHandler Me.DataGridViewCallbacks.CellFormatting, AddressOf Me.DataGridViewCalls_CellFormatting
      AddHandler Me.DataGridViewCallbacks.RowEnter, AddressOf Me.DataGridViewCalls_RowEnter
      AddHandler Me.m_CallbacksBindingSource.CurrentChanged, AddressOf m_CallbacksBindingSource_CurrentChanged
      AddHandler Me.m_CallQueueTableBindingSource.CurrentChanged, AddressOf m_CallQueueTableBindingSource_CurrentChanged
      ClientFormGlobals.ResumeUpdates(Me)
    End Try

    ' RowEnter was detached during the reload, so it is raised once by hand for the active grid's
    ' current cell. With no current cell it gets (-1, -1).
    Try
      ClientFormGlobals.SuspendUpdates(Me)
      Me.DataGridViewCalls.Refresh()
      Me.DataGridViewCallbacks.Refresh()
      Dim dav As DataGridView = prvGetActiveCallsGrid()
      If dav IsNot Nothing Then
        If dav.CurrentCell IsNot Nothing Then
          Me.DataGridViewCalls_RowEnter(dav, New System.Windows.Forms.DataGridViewCellEventArgs(dav.CurrentCell.ColumnIndex, dav.CurrentCell.RowIndex))
        Else
          Me.DataGridViewCalls_RowEnter(dav, New System.Windows.Forms.DataGridViewCellEventArgs(-1, -1))
        End If
      End If
    Catch ex As Exception
      TeamQTrace.TraceError(System.Reflection.MethodBase.GetCurrentMethod.Name & " " & ex.Source & " " & ex.Message, -1)
      Throw
    Finally
      ClientFormGlobals.ResumeUpdates(Me)
    End Try
    TeamQTrace.TraceDebug(MethodBase.GetCurrentMethod.Name & " Done")
  End Sub
#End Region

#Region "Utilities"
  Private Sub prvRandomDelay(ByVal MaxMilliseconds As Integer)
    ' Apply a random delay of up to MaxMilliseconds milliseconds
    Dim rnd As Random
    ' A new Random seeded from the same numeric AgentID yields the same first value, so one agent
    ' always waits the same delay. Clients with different IDs get different delays.
    If IsNumeric(m_Agent.AgentID) Then
      rnd = New Random(Convert.ToInt32(m_Agent.AgentID))
    Else
      rnd = New Random
    End If
    ' Next(Max) returns 0 to Max - 1, so XACT_MAX_RETRY_DELAY gives a 0-999 ms sleep on the
    ' calling thread.
    System.Threading.Thread.Sleep(rnd.Next(MaxMilliseconds))
  End Sub

  ''' <summary>
  ''' Returns False only on a semaphore timeout. Fill exceptions propagate after the semaphore is
  ''' released, and the ByRef arguments are never reassigned.
  ''' </summary>
  Private Function prvProtectedRefreshDataGrid(ByRef GridToRefresh As DataGridView, ByRef LoadDataCommand As System.Data.SqlClient.SqlCommand, ByRef GridDataBindingSource As BindingSource) As Boolean
    TeamQTrace.TraceDebug(MethodBase.GetCurrentMethod.Name)
    Dim ReturnValue As Boolean = False
    If Me.m_DataRefreshSem.Wait(DATA_SEM_WAIT) Then
      Try
        TeamQTrace.TraceVerbose(MethodBase.GetCurrentMethod.Name & " DataAdapter.Fill() " & CType(GridDataBindingSource.DataSource, DataView).Table.TableName)

        ' Load result set into data table and measure time taken
        Dim tsFillElapsed As TimeSpan
        Dim dtFillStart As DateTime, dtFillEnd As DateTime
        ' Cleared here, under the semaphore, so that a timed-out wait leaves the rows as they were.
        CType(GridDataBindingSource.DataSource, DataView).Table.Clear()
        Using daTableAdapter As New System.Data.SqlClient.SqlDataAdapter(LoadDataCommand)
          dtFillStart = Now()
          ' The binding source's DataSource must be a DataView; its underlying table is filled.
          daTableAdapter.Fill(CType(GridDataBindingSource.DataSource, DataView).Table)
          dtFillEnd = Now()
        End Using
        tsFillElapsed = dtFillEnd - dtFillStart
        TeamQTrace.TraceVerbose(String.Format("{0} DataAdapter.Fill() {1} Elapsed={2}", MethodBase.GetCurrentMethod.Name, CType(GridDataBindingSource.DataSource, DataView).Table.TableName, tsFillElapsed.TotalMilliseconds))

        TeamQTrace.TraceVerbose(MethodBase.GetCurrentMethod.Name & " Set grid binding source")
        With GridToRefresh
          .DataSource = GridDataBindingSource
          ReturnValue = True
        End With
      Finally
        m_DataRefreshSem.Release()
      End Try
    Else
      TeamQTrace.TraceWarning("Timeout waiting for permission to fill data table " & CType(GridDataBindingSource.DataSource, DataView).Table.TableName)
    End If
    TeamQTrace.TraceDebug(MethodBase.GetCurrentMethod.Name & " Done")
    Return ReturnValue
  End Function

  Private Sub prvHandleSqlEx(ByVal strProcedureName As String, ByVal sqlEx As System.Data.SqlClient.SqlException)
    TeamQTrace.TraceEvent(strProcedureName & " SqlException: Number=" & sqlEx.Number.ToString & " Class=" & sqlEx.Class.ToString & " State=" & sqlEx.State.ToString & " Line=" & sqlEx.LineNumber.ToString)
    ' 1205 (deadlock) is only logged so the caller may retry; -2 (client timeout) and every other
    ' number are rethrown.
    Select Case sqlEx.Number
      ' Deadlock?
      Case 1205
        TeamQTrace.TraceWarning(strProcedureName & " " & sqlEx.Message)
        ' Timeout?
      Case -2
        TeamQTrace.TraceWarning(strProcedureName & " " & sqlEx.Message)
        Throw sqlEx
      Case Else
        TeamQTrace.TraceError(strProcedureName & " " & sqlEx.Message, -1)
        Throw sqlEx
    End Select
  End Sub

  Private Sub prvSelectCallInCallGrids(ByVal CallID As Integer)
    ' Set the current call in the call or callback grid if present
    ' Parameters: CallID to select
    TeamQTrace.TraceDebug(MethodBase.GetCurrentMethod.Name & " CallID=" & CallID.ToString)
    ' CallID -1 clears the current cell in both grids.
    If CallID = -1 Then
      Me.DataGridViewCalls.CurrentCell = Nothing
      Me.DataGridViewCallbacks.CurrentCell = Nothing
    Else
      Dim intNewIndex As Integer
      Dim descriptorCollection As PropertyDescriptorCollection
      descriptorCollection = Me.m_CallQueueTableBindingSource.CurrencyManager.GetItemProperties()
      intNewIndex = Me.m_CallQueueTableBindingSource.Find(descriptorCollection("CallID"), CallID)
      If intNewIndex > -1 Then
        ' Set current row and then selected in the call queue grid
        Dim bSelected As Boolean = False
        ' Moving Position changes the current row, so Selected is reapplied only if the previous
        ' current row was selected.
        If Me.DataGridViewCalls.CurrentRow IsNot Nothing Then bSelected = Me.DataGridViewCalls.CurrentRow.Selected
        Me.m_CallQueueTableBindingSource.Position = intNewIndex
        If bSelected Then Me.DataGridViewCalls.CurrentRow.Selected = True
      Else
        ' Could not find the desired call queue call id, unselect all calls in the call queue grid
        Me.DataGridViewCalls.CurrentCell = Nothing
      End If

      descriptorCollection = Me.m_CallbacksBindingSource.CurrencyManager.GetItemProperties()
      intNewIndex = Me.m_CallbacksBindingSource.Find(descriptorCollection("CallID"), CallID)
      If intNewIndex > -1 Then
        ' Set current row and then selected in the callback grid
        Dim bSelected As Boolean = False
        If Me.DataGridViewCallbacks.CurrentRow IsNot Nothing Then bSelected = Me.DataGridViewCallbacks.CurrentRow.Selected
        Me.m_CallbacksBindingSource.Position = intNewIndex
        If bSelected Then Me.DataGridViewCallbacks.CurrentRow.Selected = True
      Else
        ' Could not find the desired call id, unselect current call in the grid
        Me.DataGridViewCallbacks.CurrentCell = Nothing
      End If
    End If
    TeamQTrace.TraceDebug(MethodBase.GetCurrentMethod.Name & " Exit")
  End Sub

#End Region

#Region "Agents"
  Private Sub prvCreateAgentsSqlDependency()
    Try
      TeamQTrace.TraceVerbose(MethodBase.GetCurrentMethod.Name)
      If Me.m_cmdGetAgentNotification IsNot Nothing Then m_cmdGetAgentNotification.Notification = Nothing
      ' The two booleans passed to GetAgentDataCommand follow the two menu checks: all teams
      ' first, signed-out agents second.
      If Me.ViewAllTeamsToolStripMenuItem.Checked AndAlso Me.ViewSignedOutAgentsToolStripMenuItem.Checked Then
        Me.m_cmdGetAgentData = Me.m_objDB.GetAgentDataCommand("", Me.m_Agent.AgentGUID, True, True)
        Me.m_cmdGetAgentNotification = Me.m_objDB.GetAgentNotificationCommand("")
      ElseIf Me.ViewAllTeamsToolStripMenuItem.Checked Then
        Me.m_cmdGetAgentData = Me.m_objDB.GetAgentDataCommand("", Me.m_Agent.AgentGUID, True, False)
        Me.m_cmdGetAgentNotification = Me.m_objDB.GetAgentNotificationCommand("")
      ElseIf Me.ViewSignedOutAgentsToolStripMenuItem.Checked Then
        Me.m_cmdGetAgentData = Me.m_objDB.GetAgentDataCommand(m_Agent.RelatedAgentsList, Me.m_Agent.AgentGUID, False, True)
        Me.m_cmdGetAgentNotification = Me.m_objDB.GetAgentNotificationCommand(m_Agent.RelatedAgentsList)
      Else
        ' An agent with no memberships sees only their own row.
        If m_Agent.Memberships.Count = 0 Then
          ' Specific agent only
          Me.m_cmdGetAgentData = Me.m_objDB.GetAgentDataCommand(Me.m_Agent.AgentID, Me.m_Agent.AgentGUID, False, False)
          Me.m_cmdGetAgentNotification = Me.m_objDB.GetAgentNotificationCommand(Me.m_Agent.AgentID)
        Else
          ' All agents in my team(s)
          Me.m_cmdGetAgentData = Me.m_objDB.GetAgentDataCommand(Me.m_Agent.RelatedAgentsList, Me.m_Agent.AgentGUID, False, False)
          Me.m_cmdGetAgentNotification = Me.m_objDB.GetAgentNotificationCommand(Me.m_Agent.RelatedAgentsList)
        End If
      End If
      Me.m_AgentsDependency = New System.Data.SqlClient.SqlDependency(m_cmdGetAgentNotification, Nothing, My.Settings.ConnectionKeepAliveInterval)
      RemoveHandler Me.m_AgentsDependency.OnChange, AddressOf AgentsDependency_OnChange
      AddHandler Me.m_AgentsDependency.OnChange, AddressOf AgentsDependency_OnChange
    Catch ex As Exception
      TeamQTrace.TraceError(MethodBase.GetCurrentMethod.Name & " " & ex.Message, -1)
      Throw
    End Try
  End Sub

#End Region

End Class
