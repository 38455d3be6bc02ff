' Keeps the call grid, its right-click menu and call recording in step with the server. Grid rows
' are patched in place by CallID, and the server clock offset is measured once, then reused in a
' time-zone-aware form. The context menu is rebuilt for each row or cell from the main Call menu's
' enabled states, then extended with links parsed from XML kept in cell tags. Every recording
' change reaches the server through wrappers that share m_DataRefreshSem. For a joined line, a
' monitor loop reads the server's recording request each second and drives m_LineJoinSupport until
' the join ends, when _joinProcessJoinedCallEnded tears it down. An optional external recorder is
' set up from a local XML file.
Imports System.Threading
Imports System.Xml
Imports BELNETIA.TeamQClient
Imports System.Web.Services.Protocols
Imports AxWMPLib
Imports BELNETIA.TeamQDesktop.DataGridViewFilterTextBoxColumn
Imports BELNETIA.TeamQDesktop
Imports System.Security
Imports System.IdentityModel.Tokens

Partial Public Class MainForm
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Writes one integer into the local call queue table only, with no server call. The row is
    ''' found with a DataTable filter expression built from CallID.
    ''' </summary>
    Private Sub prvUpdateCallRecordIntegerValue(CallID As Integer, ColumnName As String, NewValue As Integer)
        Try
            Dim targetDataRow As DataRow()
            ' Only the first matching row is changed. With no match nothing happens.
            targetDataRow = Me.m_CallQueueDataTable.Select("CallID=" & CallID)
            If targetDataRow.Count > 0 Then
                ' Any exception is discarded, so an unknown ColumnName or a value the column
                ' rejects leaves the row as it was and the caller is not told.
                targetDataRow(0).Item(ColumnName) = NewValue
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Boolean twin of prvUpdateCallRecordIntegerValue. It uses the same lookup, first-match and
    ''' swallowed-error rules.
    ''' </summary>
    Private Sub prvUpdateCallRecordBooleanValue(CallID As Integer, ColumnName As String, NewValue As Boolean)
        Try
            Dim targetDataRow As DataRow()
            targetDataRow = Me.m_CallQueueDataTable.Select("CallID=" & CallID)
            If targetDataRow.Count > 0 Then
                targetDataRow(0).Item(ColumnName) = NewValue
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' The order matters. m_ServerDateTimeOffset must be fetched before
    ''' prvComputeAbsoluteOffsetSeconds reads it, and m_ServerTimeOffset must be set before
    ''' prvComputeTimeZoneAgnosticOffsetSeconds can use it.
    ''' </summary>
    Private Sub prvSetServerTimeOffsetVariables()
        m_ServerDateTimeOffset = m_objDB.GetServerDateTimeOffset()
        m_ServerTimeOffset = prvComputeAbsoluteOffsetSeconds()
        TeamQTrace.TraceEvent(String.Format("Client offset seconds: {0}", m_ServerTimeOffset))
    End Sub

    ''' <summary>
    ''' Compares only the wall-clock parts of the local and server times and ignores both UTC
    ''' offsets. Example: local 10:00:00 and server reporting 11:00:05 gives 3605. The value is
    ''' positive when the server's clock reads ahead.
    ''' </summary>
    Private Function prvComputeAbsoluteOffsetSeconds() As Integer
        Dim st As Integer = 0
        Dim localizedNow As New DateTimeOffset(Now())
        st = DateDiff(DateInterval.Second, localizedNow.DateTime, m_ServerDateTimeOffset.DateTime)
        Return st
    End Function

    ''' <summary>
    ''' Turns the wall-clock offset into a true instant difference. It estimates server "now" as
    ''' local wall time plus m_ServerTimeOffset and tags that with the server's UTC offset. Then it
    ''' compares both times in UTC.
    ''' </summary>
    Private Function prvComputeTimeZoneAgnosticOffsetSeconds() As Integer
        Dim st As Integer = 0
        Dim localizedNow As New DateTimeOffset(Now())
        ' Example: local zone UTC+1 at 10:00:00, m_ServerTimeOffset 3605 and server offset +2 give
        ' 11:00:05+02:00, which is 09:00:05 UTC. Local is 09:00:00 UTC, so the result is 5
        ' seconds.
        Dim st2 As New DateTimeOffset(DateAdd(DateInterval.Second, m_ServerTimeOffset, localizedNow.DateTime), m_ServerDateTimeOffset.Offset)
        st = DateDiff(DateInterval.Second, localizedNow.UtcDateTime, st2.UtcDateTime)
        Return st
    End Function

    ''' <summary>
    ''' Rebuilds the fixed part of the calls context menu for one grid row. Most item visibility
    ''' copies the Enabled state of the matching main Call menu item; the row's own Status and
    ''' TeamID matter only for Hold and Hang Up. The link builders call this first and then append
    ''' to the same collection.
    ''' </summary>
    Private Sub prvCallsContextMenuBuildItems(targetRow As DataGridViewRow)
        TeamQTrace.TraceVerbose(String.Format("{0} Row={1}", System.Reflection.MethodBase.GetCurrentMethod.Name, targetRow.Index))
        With Me.CallsContextMenuStrip.Items
            ' The collection is cleared and refilled on every build, so link items added by an
            ' earlier right-click do not pile up.
            .Clear()
            .Add(Me.CallsContextMenuTakeCallToolStripMenuItem)
            .Add(Me.CallsContextMenuHoldToolStripMenuItem)
            .Add(Me.CallsContextMenuMessageToolStripMenuItem)
            .Add(Me.CallsContextMenuRedirectToolStripMenuItem)
            .Add(Me.CallsContextMenuHangupToolStripMenuItem)
            .Add(Me.CallsContextMenuTerminateToolStripMenuItem)
            .Add(Me.CallsContextMenuCallNotesToolStripMenuItem)
            .Add(Me.CallsContextMenuToolStripSeparator1)
            .Add(Me.CallsContextMenuCopyToolStripMenuItem)
        End With
        ' TakeEnabled ends True when at least one action item is shown, despite its name. It
        ' decides whether the separator appears.
        Dim TakeEnabled As Boolean = False
        Dim rowStatus As TeamQCallStatus
        Dim rowTeamID As String

        rowStatus = CType(targetRow.Cells.Item("Status").Value, TeamQCallStatus)
        rowTeamID = CStr(targetRow.Cells.Item("TeamID").Value)

        ' The caption comes from the main menu item, so any text that item shows for the current
        ' call state is reused here.
        Me.CallsContextMenuTakeCallToolStripMenuItem.Text = Me.CallTakeCallToolStripMenuItem.Text
        If Me.CallTakeCallToolStripMenuItem.Enabled Then
            Me.CallsContextMenuTakeCallToolStripMenuItem.Visible = True
            TakeEnabled = True
        Else
            Me.CallsContextMenuTakeCallToolStripMenuItem.Visible = False
        End If

        If Me.CallMessageToolStripMenuItem.Enabled Then
            Me.CallsContextMenuMessageToolStripMenuItem.Visible = True
            TakeEnabled = True
        Else
            Me.CallsContextMenuMessageToolStripMenuItem.Visible = False
        End If

        If Me.CallRedirectToolStripMenuItem.Enabled Then
            Me.CallsContextMenuRedirectToolStripMenuItem.Visible = True
            TakeEnabled = True
        Else
            Me.CallsContextMenuRedirectToolStripMenuItem.Visible = False
        End If

        ' When the main Hold item is usable, the context item mirrors its checked state.
        If Me.CallHoldToolStripMenuItem.Enabled Then
            Me.CallsContextMenuHoldToolStripMenuItem.Checked = Me.CallHoldToolStripMenuItem.Checked
            Me.CallsContextMenuHoldToolStripMenuItem.Visible = True
            Me.CallsContextMenuHoldToolStripMenuItem.Text = IMAGE_KEY_HOLD
            TakeEnabled = True
        Else
            ' When it is not usable, a call already on hold can still be released, but only by a
            ' supervisor of the row's team or an administrator. The item is then relabelled
            ' "Release Hold".
            If rowStatus = TeamQCallStatus.OnHold Then
                If (prvIsAgentSupervisorForTeam(rowTeamID) OrElse Me.m_AgentIsAdministrator) Then
                    Me.CallsContextMenuHoldToolStripMenuItem.Checked = Me.CallHoldToolStripMenuItem.Checked
                    Me.CallsContextMenuHoldToolStripMenuItem.Visible = True
                    Me.CallsContextMenuHoldToolStripMenuItem.Text = "Release Hold"
                    TakeEnabled = True
                Else
                    ' The label is put back to IMAGE_KEY_HOLD whenever the item is hidden, so a
                    ' later build for a different row does not inherit "Release Hold".
                    Me.CallsContextMenuHoldToolStripMenuItem.Text = IMAGE_KEY_HOLD
                    Me.CallsContextMenuHoldToolStripMenuItem.Visible = False
                End If
            Else
                Me.CallsContextMenuHoldToolStripMenuItem.Text = IMAGE_KEY_HOLD
                Me.CallsContextMenuHoldToolStripMenuItem.Visible = False
            End If
        End If

        ' Hang Up needs both the main item enabled and the row in a connected state (AgentReady or
        ' Connected, see prvCallStatusConnected).
        If CallHangUpToolStripMenuItem.Enabled AndAlso prvCallStatusConnected(rowStatus) Then
            Me.CallsContextMenuHangupToolStripMenuItem.Visible = True
            TakeEnabled = True
        Else
            Me.CallsContextMenuHangupToolStripMenuItem.Visible = False
        End If

        ' Terminate depends only on the administrator flag and ignores the main menu and the row's
        ' status.
        If (Me.m_AgentIsAdministrator) Then
            Me.CallsContextMenuTerminateToolStripMenuItem.Visible = True
            TakeEnabled = True
        Else
            Me.CallsContextMenuTerminateToolStripMenuItem.Visible = False
        End If

        If Me.CallNotesToolStripMenuItem.Enabled Then
            Me.CallsContextMenuCallNotesToolStripMenuItem.Visible = True
            TakeEnabled = True
        Else
            Me.CallsContextMenuCallNotesToolStripMenuItem.Visible = False
        End If

        ' Copy is shown in both branches. Only the separator depends on whether any action item
        ' above it is visible.
        If (TakeEnabled) Then
            Me.CallsContextMenuToolStripSeparator1.Visible = True
            Me.CallsContextMenuCopyToolStripMenuItem.Visible = True
        Else
            Me.CallsContextMenuToolStripSeparator1.Visible = False
            Me.CallsContextMenuCopyToolStripMenuItem.Visible = True
        End If

    End Sub

    ''' <summary>
    ''' Builds the menu for a right-click on a single cell. It adds the cell's own links after the
    ''' standard items. A cell whose Tag is not an XElement gets only the standard items.
    ''' </summary>
    Private Sub prvCallsContextMenuBuildCellLinks(targetCell As DataGridViewCell)
        Dim targetRow As DataGridViewRow = targetCell.OwningRow
        If (targetRow Is Nothing) Then
            Exit Sub
        End If
        TeamQTrace.TraceVerbose(String.Format("{0} Row={1}", System.Reflection.MethodBase.GetCurrentMethod.Name, targetRow.Index))
        ' This call clears the menu, so it must run before any link is added.
        Me.prvCallsContextMenuBuildItems(targetRow)
        If (targetCell.Tag IsNot Nothing) _
           AndAlso (TypeOf targetCell.Tag Is XElement) Then
            Dim gridValue As New TeamQGridValue()
            Try
                ' The tag XML is re-serialised without formatting and parsed into TeamQGridValue.
                ' Any failure in parsing or item creation is swallowed, so links added before the
                ' failure stay in the menu.
                gridValue.LoadXml(CType(targetCell.Tag, XElement).ToString(SaveOptions.DisableFormatting))
                With gridValue
                    Dim ctxItems As ToolStripItemCollection = Me.CallsContextMenuStrip.Items
                    ' One or two links sit inline after a separator. Three or more move into a
                    ' "Links" submenu, so further items go to its DropDownItems. Example: four
                    ' links give a separator, then "Links" holding four items.
                    If (.Links.Count > 0) Then
                        ctxItems.Add("-")
                        Dim targetStrip As ToolStripMenuItem = Nothing
                        If (.Links.Count > 2) Then
                            targetStrip = New ToolStripMenuItem("Links")
                            ctxItems.Add(targetStrip)
                            ctxItems = targetStrip.DropDownItems
                        End If
                        For Each linkItem As TeamQGridValueLink In gridValue.Links
                            Dim linkText As String = linkItem.Name
                            ' A link with no Name is shown by its FileName.
                            If (String.IsNullOrEmpty(linkText)) Then
                                linkText = linkItem.FileName
                            End If
                            With ctxItems.Add(linkText)
                                If (linkItem.Underline) Then
                                    .Font = New Font(.Font, FontStyle.Underline)
                                End If
                                If (Not String.IsNullOrEmpty(linkItem.ColorName)) Then
                                    .ForeColor = Color.FromName(linkItem.ColorName)
                                End If
                                ' The tooltip falls back to FileName followed by any Arguments.
                                ' For example, FileName "app.exe" with Arguments "/x" shows
                                ' "app.exe /x".
                                If (Not String.IsNullOrEmpty(linkItem.ToolTip)) Then
                                    .ToolTipText = linkItem.ToolTip
                                Else
                                    .ToolTipText = linkItem.FileName
                                    If (Not String.IsNullOrEmpty(linkItem.Arguments)) Then
                                        .ToolTipText &= " " & linkItem.Arguments
                                    End If
                                End If
                                ' The link object rides in Tag so the shared click handler can
                                ' tell which link was chosen.
                                .Tag = linkItem
                                AddHandler .Click, AddressOf Me.CallsContextMenuLinkToolStripMenuItem_Click
                            End With
                        Next linkItem
                    End If
                End With
            Catch ex As Exception

            End Try
        End If
    End Sub

    ''' <summary>
    ''' Row-level variant of prvCallsContextMenuBuildCellLinks. It walks every cell of the row and
    ''' appends each tagged cell's links in column order.
    ''' </summary>
    Private Sub prvCallsContextMenuBuildRowLinks(targetRow As DataGridViewRow)
        If (targetRow Is Nothing) Then
            Exit Sub
        End If
        TeamQTrace.TraceVerbose(String.Format("{0} Row={1}", System.Reflection.MethodBase.GetCurrentMethod.Name, targetRow.Index))
        Me.prvCallsContextMenuBuildItems(targetRow)
        ' Each tagged cell with links gets its own separator, and with more than two links its own
        ' "Links..." submenu. Example: two cells holding three links each give two separators and
        ' two "Links..." submenus.
        For Each targetCell As DataGridViewCell In targetRow.Cells
            If (targetCell.Tag IsNot Nothing) _
               AndAlso (TypeOf targetCell.Tag Is XElement) Then
                Dim gridValue As New TeamQGridValue()
                ' A parse or build error in one cell is swallowed inside the loop, so the
                ' remaining cells are still processed.
                Try
                    gridValue.LoadXml(CType(targetCell.Tag, XElement).ToString(SaveOptions.DisableFormatting))
                    With gridValue
                        Dim ctxItems As ToolStripItemCollection = Me.CallsContextMenuStrip.Items
                        If (.Links.Count > 0) Then
                            ctxItems.Add("-")
                            Dim targetStrip As ToolStripMenuItem = Nothing
                            If (.Links.Count > 2) Then
                                targetStrip = New ToolStripMenuItem("Links...")
                                ctxItems.Add(targetStrip)
                                ctxItems = targetStrip.DropDownItems
                            End If
                            For Each linkItem As TeamQGridValueLink In gridValue.Links
                                Dim linkText As String = linkItem.Name
                                If (String.IsNullOrEmpty(linkText)) Then
                                    linkText = linkItem.FileName
                                End If
                                With ctxItems.Add(linkText)
                                    If (linkItem.Underline) Then
                                        .Font = New Font(.Font, FontStyle.Underline)
                                    End If
                                    If (Not String.IsNullOrEmpty(linkItem.ColorName)) Then
                                        .ForeColor = Color.FromName(linkItem.ColorName)
                                    End If
                                    If (Not String.IsNullOrEmpty(linkItem.ToolTip)) Then
                                        .ToolTipText = linkItem.ToolTip
                                    Else
                                        .ToolTipText = linkItem.FileName
                                        If (Not String.IsNullOrEmpty(linkItem.Arguments)) Then
                                            .ToolTipText &= " " & linkItem.Arguments
                                        End If
                                    End If
                                    .Tag = linkItem
                                    AddHandler .Click, AddressOf Me.CallsContextMenuLinkToolStripMenuItem_Click
                                End With
                            Next linkItem
                        End If
                    End With
                Catch ex As Exception

                End Try
            End If
        Next targetCell
    End Sub

    ''' <summary>
    ''' AgentReady counts as connected here, so Hang Up is offered for it as well as for Connected.
    ''' </summary>
    Private Function prvCallStatusConnected(targetCallStatus As TeamQCallStatus) As Boolean
        Select Case targetCallStatus
            Case TeamQCallStatus.AgentReady, TeamQCallStatus.Connected
                Return True
        End Select
        Return False
    End Function

    ''' <summary>
    ''' Both conditions are needed. The agent must carry the global supervisor flag and must hold a
    ''' membership in that team marked Supervisor. A team the agent does not belong to gives False.
    ''' </summary>
    Private Function prvIsAgentSupervisorForTeam(teamID As String) As Boolean
        If (Not Me.m_AgentIsSupervisor) Then
            Return False
        End If
        Dim targetMembership As TeamQDesktopData.TeamQDesktopAgent.TeamMembership = Nothing
        If (Me.m_Agent.Memberships.TryGetValue(teamID, targetMembership)) Then
            Return targetMembership.Supervisor
        End If
        Return False
    End Function

    ''' <summary>
    ''' All the recording writes below share one pattern. The server update runs only while holding
    ''' m_DataRefreshSem, waiting at most DATA_SEM_WAIT. On timeout the update is dropped with a
    ''' warning and nothing is thrown. A CallID with no matching Guid is skipped silently. Release
    ''' sits in Finally and is reached only after a successful Wait, so the count stays balanced.
    ''' A joined call's monitor gives its call's Guid as CallGuid, which stands once the call left
    ''' the grid (a team without wrap-up).
    ''' </summary>
    Private Sub prvProtectedSetCallRecordingDeleted(CallID As Integer)
        ' Deletion makes two server calls under one semaphore hold. The first marks the recording
        ' deleted and the second resets its status to None with no object list.
        TeamQTrace.TraceDebug(System.Reflection.MethodBase.GetCurrentMethod.Name)
        If (m_DataRefreshSem.Wait(DATA_SEM_WAIT)) Then
            Try
                Dim GuidCallID As Guid = Guid.Empty
                If (prvTrySelectCallGuid(CallID, GuidCallID)) Then
                    m_objDB.SetCallRecordingDeleted(GuidCallID)
                    m_objDB.UpdateCallRecordingStatus(GuidCallID, TeamQCallRecordingStatus.None, Nothing)
                End If
            Finally
                m_DataRefreshSem.Release()
            End Try
        Else
            TeamQTrace.TraceWarning("Timeout waiting for permission to update call recording status")
        End If
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name & " Done")
    End Sub

    Private Sub prvProtectedUpdateCallRecordingStatus(CallID As Integer, NewRecordingStatus As TeamQCallRecordingStatus, ObjectRecordingList As XmlElement, Optional CallGuid As Guid = Nothing)
        TeamQTrace.TraceDebug(String.Format("{0} Status={1}", System.Reflection.MethodBase.GetCurrentMethod.Name, NewRecordingStatus))
        If (m_DataRefreshSem.Wait(DATA_SEM_WAIT)) Then
            Try
                ' The Guid starts from CallGuid, which is Guid.Empty when the caller passes
                ' nothing, since Nothing on a Guid parameter is its default value.
                Dim GuidCallID As Guid = CallGuid
                If (prvTrySelectCallGuid(CallID, GuidCallID)) Then
                    m_objDB.UpdateCallRecordingStatus(GuidCallID, NewRecordingStatus, ObjectRecordingList)
                End If
            Finally
                m_DataRefreshSem.Release()
            End Try
        Else
            TeamQTrace.TraceWarning("Timeout waiting for permission to update call recording status")
        End If
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name & " Done")
    End Sub

    ''' <summary>
    ''' Adds a finished segment's object list to the call's recording without changing the status.
    ''' The restart path uses it before starting the next segment.
    ''' </summary>
    Private Sub prvProtectedAppendCallRecordingSegment(CallID As Integer, ObjectRecordingList As XmlElement)
        TeamQTrace.TraceDebug(System.Reflection.MethodBase.GetCurrentMethod.Name)
        If (m_DataRefreshSem.Wait(DATA_SEM_WAIT)) Then
            Try
                Dim GuidCallID As Guid = Guid.Empty
                If (prvTrySelectCallGuid(CallID, GuidCallID)) Then
                    m_objDB.AppendCallRecordingSegment(GuidCallID, ObjectRecordingList)
                End If
            Finally
                m_DataRefreshSem.Release()
            End Try
        Else
            TeamQTrace.TraceWarning("Timeout waiting for permission to update call recording status")
        End If
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name & " Done")
    End Sub

    ''' <summary>
    ''' Records on the server whether the call's recording is to be kept. The value is passed
    ''' through unchanged.
    ''' </summary>
    Private Sub prvProtectedUpdateCallRecordingSaveStatus(CallID As Integer, SaveRecording As Boolean)
        TeamQTrace.TraceDebug(String.Format("{0} Save={1}", System.Reflection.MethodBase.GetCurrentMethod.Name, SaveRecording))
        If (m_DataRefreshSem.Wait(DATA_SEM_WAIT)) Then
            Try
                Dim GuidCallID As Guid = Guid.Empty
                If (prvTrySelectCallGuid(CallID, GuidCallID)) Then
                    m_objDB.UpdateCallRecordingSaveStatus(GuidCallID, SaveRecording)
                End If
            Finally
                m_DataRefreshSem.Release()
            End Try
        Else
            TeamQTrace.TraceWarning("Timeout waiting for permission to update call recording status")
        End If
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name & " Done")
    End Sub

    ''' <summary>
    ''' Like prvProtectedUpdateCallRecordingStatus, this accepts an explicit CallGuid, so a session
    ''' can be completed after the call's row is gone.
    ''' </summary>
    Private Sub prvProtectedUpdateCallRecordingSessionStatus(CallID As Integer, NewSessionStatus As TeamQCallRecordingSessionStatus, Optional CallGuid As Guid = Nothing)
        TeamQTrace.TraceDebug(String.Format("{0} Status={1}", System.Reflection.MethodBase.GetCurrentMethod.Name, NewSessionStatus))
        If (m_DataRefreshSem.Wait(DATA_SEM_WAIT)) Then
            Try
                Dim GuidCallID As Guid = CallGuid
                If (prvTrySelectCallGuid(CallID, GuidCallID)) Then
                    m_objDB.UpdateCallRecordingSessionStatus(GuidCallID, NewSessionStatus)
                End If
            Finally
                m_DataRefreshSem.Release()
            End Try
        Else
            TeamQTrace.TraceWarning("Timeout waiting for permission to update call recording status")
        End If
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name & " Done")
    End Sub

    ''' <summary>
    ''' Async Sub run for a joined line. callID and callGuid are captured once at the start, so
    ''' later changes to ConnectedCallID do not redirect this loop. Recording starts on a worker
    ''' thread before the first poll.
    ''' </summary>
    Private Async Sub _joinedCallbackMonitor()
        ' It starts at -1 so the first pass is traced as pass 0.
        Dim ctr As Integer = -1
        Dim callID As Integer = m_Agent.ConnectedCallID
        Dim callGuid As Guid = Guid.Empty
        ' The lookup result is ignored. If the row is missing, callGuid stays Guid.Empty.
        prvTrySelectCallGuid(callID, callGuid)

        Dim retCallRecordingState = Await Task.Run(Function()
                                                       _joinProcessStartRecording(callID)
                                                       Return TeamQCallRecordingStatus.Recording
                                                   End Function)
        ' Each second while the join lasts: the agent's hang-up, or the line leaving the join, ends
        ' it. Else the recording request the toolbar wrote for the call is carried out here, as the
        ' IVR does for a call it holds, and a recording that reached the system's maximum segment
        ' length (minutes) goes on in a new segment.
        Do While m_LineJoinSupport IsNot Nothing
            ' The loop ends only when m_LineJoinSupport becomes Nothing, which
            ' _joinProcessJoinedCallEnded does. Both end branches therefore stop the loop on the
            ' next check.
            ctr += 1
            Await Task.Delay(1000)
            ' The agent's own status is checked before the line. Passing Joined here makes the
            ' teardown keep the join on detach and skip AgentHangup.
            If m_Agent.Status <> TeamQAgentStatus.Connected AndAlso m_Agent.Status <> TeamQAgentStatus.Making Then
                _joinProcessJoinedCallEnded(callID, callGuid, JoinStatus.Joined)
            ElseIf (Await Task.Run(Function() m_LineJoinSupport.LineJoinWait())) = JoinStatus.NotJoined Then
                _joinProcessJoinedCallEnded(callID, callGuid, JoinStatus.NotJoined)
            Else
                ' The server status is the request channel: the toolbar writes a *_Requested
                ' value, and each handler below writes back the resulting state. That stops the
                ' same request from being acted on again next second.
                retCallRecordingState = m_objDB.GetCallRecordingStatus(callGuid)
                TeamQTrace.TraceVerbose(String.Format("_joinedCallbackMonitor() Pass {0} Status={1}", ctr, retCallRecordingState))
                Select Case retCallRecordingState
                    Case TeamQCallRecordingStatus.Recording_Pause_Requested
                        _joinProcessPauseRecording(callID)
                    Case TeamQCallRecordingStatus.Recording_Resume_Requested
                        _joinProcessResumeRecording(callID)
                    Case TeamQCallRecordingStatus.Recording_Remove_Requested
                        _joinProcessEraseRecording(callID)
                    Case TeamQCallRecordingStatus.StopPending
                        _joinProcessStopRecording(callID)
                    Case TeamQCallRecordingStatus.Recording_Requested
                        ' A Start the toolbar offered before it showed the join's recording
                        ' asks for one that runs.
                        If Not m_LineJoinSupport.LineJoinIsRecording Then
                            _joinProcessStartRecording(callID)
                        ElseIf m_LineJoinSupport.LineJoinIsRecordingPaused Then
                            _joinProcessResumeRecording(callID)
                        Else
                            ' Already recording and not paused, so only the status is written
                            ' back, to acknowledge the request.
                            prvProtectedUpdateCallRecordingStatus(callID, TeamQCallRecordingStatus.Recording, Nothing)
                        End If
                    Case TeamQCallRecordingStatus.Recording
                        ' The limit is in minutes and is compared after converting to
                        ' milliseconds. Example: 30 restarts once the length reaches 1,800,000. A
                        ' value of 0 or less turns segmenting off.
                        Dim maxLength As Integer = m_objTQClient.SystemSettings.MaxCallRecSegmentLength
                        If maxLength > 0 AndAlso m_LineJoinSupport.LineJoinRecordingLength >= maxLength * 60000 Then _joinProcessRestartRecording(callID)
                End Select
            End If
        Loop
    End Sub

    ''' <summary>
    ''' Tears down a joined call. The steps run in this order: stop any running recording, mark the
    ''' session Completed on the server and in the grid, detach the line, hang up if the line was
    ''' lost, and refresh the toolbar.
    ''' </summary>
    Private Sub _joinProcessJoinedCallEnded(ByVal callID As Integer, ByVal callGuid As Guid, ByVal joinStatus As CXWebServices.LineManagerTypes.JoinStatus, <System.Runtime.CompilerServices.CallerMemberNameAttribute()> Optional ByVal callerName As String = "")
        TeamQTrace.TraceDebug(String.Format("{0}() Ending joined call", callerName))

        If (Me.m_LineJoinSupport IsNot Nothing) Then
            ' callGuid is passed so the Stopped status and object ID still reach the server when
            ' the call's row is no longer in the grid.
            If (Me.m_LineJoinSupport.LineJoinIsRecording) Then
                _joinProcessStopRecording(CInt(callID),
                           callGuid, "_joinProcessJoinedCallEnded")
            End If
            prvProtectedUpdateCallRecordingSessionStatus(CInt(callID), TeamQCallRecordingSessionStatus.Completed, callGuid)
            ' The grid row is updated directly so the UI reflects Completed without waiting for a
            ' data refresh. If the row is gone, nothing changes.
            prvUpdateCallRecordIntegerValue(callID, "RecSessionStatus", TeamQCallRecordingSessionStatus.Completed)
            ' This must be set before LineJoinEnd and LineJoinDetach. It keeps the join alive only
            ' when the agent ended it while the line was still joined.
            Me.m_LineJoinSupport.PreserveJoinOnDetach = (joinStatus = CXWebServices.LineManagerTypes.JoinStatus.Joined)
            Me.m_LineJoinSupport.LineJoinEnd()
            Me.m_LineJoinSupport.LineJoinDetach()
            ' Clearing the field is what ends the _joinedCallbackMonitor loop, and it also makes a
            ' repeat call to this method skip the line teardown.
            Me.m_LineJoinSupport = Nothing
        End If

        If (joinStatus = CXWebServices.LineManagerTypes.JoinStatus.NotJoined) Then
            ' The server hangup is sent only when the line had already dropped out of the join.
            Me.m_objDB.AgentHangup(callID)
        End If

        ' Runs after the field is cleared, so the buttons see that no join is active.
        prvAdjustCallRecordingToolStripButtons()
    End Sub

    ''' <summary>
    ''' m_LineJoinSupport is used without a check and must be set. The server status is written as
    ''' Recording only after the line has started recording.
    ''' </summary>
    Private Sub _joinProcessStartRecording(ByVal callID As Integer, <System.Runtime.CompilerServices.CallerMemberNameAttribute()> Optional ByVal callerName As String = "")
        TeamQTrace.TraceDebug(String.Format("{0}() Starting call recording", callerName))
        Me.m_LineJoinSupport.LineJoinRecordingStart()
        TeamQTrace.TraceVerbose(String.Format("{0}() Started Recording ObjectID='{1}'", callerName, Me.m_LineJoinSupport.LineJoinRecordingObjectID))
        prvProtectedUpdateCallRecordingStatus(CInt(callID), TeamQCallRecordingStatus.Recording, Nothing)
    End Sub

    ''' <summary>
    ''' Pauses on the line first, then reports Paused so the monitor's next pass does not act on the
    ''' pause request again.
    ''' </summary>
    Private Sub _joinProcessPauseRecording(ByVal callID As Integer, <System.Runtime.CompilerServices.CallerMemberNameAttribute()> Optional ByVal callerName As String = "")
        TeamQTrace.TraceDebug(String.Format("{0}() Pausing call recording", callerName))
        Me.m_LineJoinSupport.LineJoinRecordingPause()
        TeamQTrace.TraceVerbose(String.Format("{0}() Paused Recording ObjectID='{1}', Length={2}", callerName, Me.m_LineJoinSupport.LineJoinRecordingObjectID, Me.m_LineJoinSupport.LineJoinRecordingLength))
        prvProtectedUpdateCallRecordingStatus(CInt(callID), TeamQCallRecordingStatus.Paused, Nothing)
    End Sub

    ''' <summary>
    ''' Resumes on the line and reports Recording. That same status is also how the monitor learns
    ''' to check segment length.
    ''' </summary>
    Private Sub _joinProcessResumeRecording(ByVal callID As Integer, <System.Runtime.CompilerServices.CallerMemberNameAttribute()> Optional ByVal callerName As String = "")
        TeamQTrace.TraceDebug(String.Format("{0}() Resuming call recording", callerName))
        Me.m_LineJoinSupport.LineJoinRecordingResume()
        TeamQTrace.TraceVerbose(String.Format("{0}() Resumed Recording ObjectID='{1}'", callerName, Me.m_LineJoinSupport.LineJoinRecordingObjectID))
        prvProtectedUpdateCallRecordingStatus(CInt(callID), TeamQCallRecordingStatus.Recording, Nothing)
    End Sub

    ''' <summary>
    ''' Stop(True) discards the audio. The server is then told the recording is deleted and its
    ''' status reset to None.
    ''' </summary>
    Private Sub _joinProcessEraseRecording(ByVal callID As Integer, <System.Runtime.CompilerServices.CallerMemberNameAttribute()> Optional ByVal callerName As String = "")
        TeamQTrace.TraceDebug(String.Format("{0}() Erasing call recording", callerName))
        Me.m_LineJoinSupport.LineJoinRecordingStop(True)
        TeamQTrace.TraceVerbose(String.Format("{0}() Stopped and Discarded Recording ObjectID='{1}'", callerName, Me.m_LineJoinSupport.LineJoinRecordingObjectID))
        prvProtectedSetCallRecordingDeleted(CInt(callID))

    End Sub

    ''' <summary>
    ''' Stop(False) keeps the audio. Its object ID is sent as a TempObjectID element along with the
    ''' Stopped status, so the server can find the stored recording.
    ''' </summary>
    Private Sub _joinProcessStopRecording(ByVal callID As Integer, Optional ByVal callGuid As Guid = Nothing, <System.Runtime.CompilerServices.CallerMemberNameAttribute()> Optional ByVal callerName As String = "")
        TeamQTrace.TraceDebug(String.Format("{0}() Stopping call recording", callerName))
        Me.m_LineJoinSupport.LineJoinRecordingStop(False)
        TeamQTrace.TraceVerbose(String.Format("{0}() Stopped Recording ObjectID='{1}', Length={2}", callerName, Me.m_LineJoinSupport.LineJoinRecordingObjectID, Me.m_LineJoinSupport.LineJoinRecordingLength))
        prvProtectedUpdateCallRecordingStatus(CInt(callID), TeamQCallRecordingStatus.Stopped, _createXmlElement("TempObjectID", Me.m_LineJoinSupport.LineJoinRecordingObjectID), callGuid)
    End Sub

    ''' <summary>
    ''' Starts a new segment. It stops and keeps the current one, appends its object ID to the call,
    ''' and then starts recording again on the same line.
    ''' </summary>
    Private Sub _joinProcessRestartRecording(ByVal callID As Integer, <System.Runtime.CompilerServices.CallerMemberNameAttribute()> Optional ByVal callerName As String = "")
        TeamQTrace.TraceDebug(String.Format("{0}() Starting new recording segment", callerName))
        Me.m_LineJoinSupport.LineJoinRecordingStop(False)
        TeamQTrace.TraceVerbose(String.Format("{0}() Stopped Recording ObjectID='{1}', Length={2}", callerName, Me.m_LineJoinSupport.LineJoinRecordingObjectID, Me.m_LineJoinSupport.LineJoinRecordingLength))
        Dim objectList As XmlElement = _createXmlElement("TempObjectID", Me.m_LineJoinSupport.LineJoinRecordingObjectID)
        Try
            prvProtectedAppendCallRecordingSegment(CInt(callID), objectList)
            'Start JoinSupport StandaloneRecording 
            Me.m_LineJoinSupport.LineJoinRecordingStart()
            TeamQTrace.TraceDebug(String.Format("{0}() Started Recording ObjectID='{1}'", callerName, Me.m_LineJoinSupport.LineJoinRecordingObjectID))
        Catch ex As Exception
            prvProtectedUpdateCallRecordingStatus(CInt(callID), TeamQCallRecordingStatus.Stopped, objectList)
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' The element belongs to a throwaway XmlDocument and is never attached to it. InnerText
    ''' escapes the value, so any object ID string is carried verbatim.
    ''' </summary>
    Private Function _createXmlElement(ByVal name As String, ByVal value As String) As Xml.XmlElement
        Dim xmlDoc As New Xml.XmlDocument
        Dim xmlElement As Xml.XmlElement = xmlDoc.CreateElement(name)
        xmlElement.InnerText = value

        Return xmlElement
    End Function

    ''' <summary>
    ''' Creates m_EnvisionClient only when the config file enables call recording and names a
    ''' provider "envision" that has a matching Provider element. In every other case the field
    ''' stays Nothing and the external recorder is off.
    ''' </summary>
    Private Sub _envisionInitialize()
        Dim xDoc As System.Xml.Linq.XDocument

        Dim xns As XNamespace = XNamespace.Get("")
        Dim xnTeamQDesktopProviderConfiguration As XName = xns.GetName("TeamQDesktopProviderConfiguration")
        Dim xnCallRecording As XName = xns.GetName("CallRecording")
        Dim xnProvider As XName = xns.GetName("Provider")
        Dim xnSettings As XName = xns.GetName("Settings")

        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name)

        Try
            ' The relative name resolves against the process's current directory. When the file is
            ' absent, nothing is logged at all.
            If My.Computer.FileSystem.FileExists("TeamQDesktopProviderConfig.xml") Then
                xDoc = System.Xml.Linq.XDocument.Load("TeamQDesktopProviderConfig.xml")

                ' if intergration section exists and true 
                Dim selectXTeamQDesktop = From el In xDoc.Elements(xnTeamQDesktopProviderConfiguration)
                                          Select el

                If selectXTeamQDesktop IsNot Nothing AndAlso selectXTeamQDesktop.Count > 0 Then
                    Dim xTeamQDesktop = selectXTeamQDesktop(0)


                    Dim selectCallRecording = From el In xTeamQDesktop.Elements(xnCallRecording)
                                              Select el

                    If selectCallRecording IsNot Nothing AndAlso selectCallRecording.Count > 0 Then
                        ' A missing enabled attribute, or a value that will not convert to
                        ' Boolean, throws into the outer handler.
                        Dim bEnabled As Boolean = CType(selectCallRecording(0).Attribute("enabled").Value, Boolean)
                        Dim provider As String = ""

                        If bEnabled = True Then
                            provider = selectCallRecording(0).Attribute("provider").Value.ToLower

                            ' Both names are lowercased, so the match ignores case.
                            ' Descendants matches Provider
                            ' elements at any depth. A Provider without a name attribute throws
                            ' here and ends setup through the outer handler.
                            Dim selectProvider = From el In xTeamQDesktop.Descendants(xnProvider)
                                                 Where el.Attribute("name").Value.ToLower = provider
                                                 Select el

                            If selectProvider IsNot Nothing AndAlso selectProvider.Count > 0 Then
                                Dim xProvider = selectProvider(0)
                                ' Only "envision" is acted on. Any other provider name that
                                ' matches is ignored silently.
                                Dim providerName As String = xProvider.Attribute("name").Value.ToLower
                                Select Case providerName
                                    Case "envision"
                                        TeamQTrace.TraceEvent(String.Format("Configuring {0} external call recording", xProvider.Attribute("name").Value))
                                        Me.m_EnvisionClient = New CEnvisionClient()
                                        Try
                                            ' First() throws when there is no Settings element.
                                            ' The inner handler swallows that, so the client stays
                                            ' created with whatever settings it has by default.
                                            Me.m_EnvisionClient.Settings = xProvider.Elements(xnSettings).First()
                                            TeamQTrace.TraceVerbose(String.Format("{0}() Settings:{1}{2}", System.Reflection.MethodBase.GetCurrentMethod.Name, vbCrLf, Me.m_EnvisionClient.Settings.ToString))
                                        Catch ex As Exception

                                        End Try
                                        TeamQTrace.TraceEvent(String.Format("Configuration complete. RecordingMode={0}", Me.m_EnvisionClient.RecordingMode))
                                End Select
                            End If
                        End If

                    End If
                End If
                ' The debug line is written only when the file exists but does not lead to a
                ' configured client.
                If (Me.m_EnvisionClient Is Nothing) Then
                    TeamQTrace.TraceDebug(String.Format("{0}() External call recording is not enabled", System.Reflection.MethodBase.GetCurrentMethod.Name))
                End If

            End If
        Catch ex As Exception
            _envisionIntegrationExceptionHandler(ex, "_envisionInitialize")
        End Try
    End Sub

    ''' <summary>
    ''' Pauses the external recorder, then reports Paused for whichever call is connected when this
    ''' runs. Any failure, from the recorder or the server write, goes to the integration handler.
    ''' </summary>
    Private Sub _envisionPauseRecording()
        Try
            TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name)
            Me.m_EnvisionClient.PauseRecording()
            prvProtectedUpdateCallRecordingStatus(Me.m_Agent.ConnectedCallID, TeamQCallRecordingStatus.Paused, Nothing)
        Catch ex As Exception
            _envisionIntegrationExceptionHandler(ex, "_envisionPauseRecording")
        End Try
    End Sub

End Class
