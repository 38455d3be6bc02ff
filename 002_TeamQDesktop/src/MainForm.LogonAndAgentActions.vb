' Implements the main form's agent actions: signing in and out, acting on queued calls (hang up,
' hold, release hold, send to voice mail) and switching the agent's status (next call, pause,
' busy). Each action writes a trace entry, shows a wait cursor around calls on the shared data
' object m_objDB, restores the cursor and hands any exception to prvCommonExceptionHandler. The
' current session lives in m_Agent together with the role flags m_AgentIsAdministrator and
' m_AgentIsSupervisor, which sign-in fills and sign-out clears. Sign-in needs complete settings
' before the logon dialog is shown and starts the database connection if none exists. Sign-out
' stops that connection only when no management form is still open.
Imports System.Runtime.InteropServices
Imports System.Net.Http
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Schema
Imports System.Xml.Serialization
Imports BELNETIA.TeamQClient

Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

#Region "Form Declarations"

#Region "User Interface Declarations"

#End Region

#Region "Tray Icon Declarations"

    'System tray icon
    Private WithEvents NotificationIcon As NotifyIcon

    ''' <summary>
    ''' Declared WithEvents so that handler methods can be bound to the tray menu items with Handles
    ''' clauses.
    ''' </summary>
    Private WithEvents NotificationIconMenu As ContextMenuStrip
    Private WithEvents NotificationIconMenuItemRestore As ToolStripMenuItem
    Private WithEvents NotificationIconMenuItemLogonLogoff As ToolStripMenuItem
    Private WithEvents NotificationIconMenuItemStatus As ToolStripMenuItem
    Private WithEvents NotificationIconMenuItemStatusNextCall As ToolStripMenuItem
    Private WithEvents NotificationIconMenuItemStatusPause As ToolStripMenuItem
    Private WithEvents NotificationIconMenuItemStatusBusy As ToolStripMenuItem
    Private WithEvents NotificationIconMenuItemExit As ToolStripMenuItem

#End Region

#End Region

#Region "Logon and Logoff"

    ' ''' <summary>
    ' ''' Agent identified by the configured mailbox and password attempts to logon to an agent picking queue
    ' ''' </summary>
    ' ''' <remarks></remarks>
    Private Sub prvAgentLogon()
        ' The method name is read by reflection, so this same trace line works unchanged in every
        ' action below.
        TeamQTrace.TraceDebug(System.Reflection.MethodBase.GetCurrentMethod().Name)

        ' These controls stay disabled while logon runs, which prevents a second logon or an exit
        ' partway through. Only the settings-cancel path re-enables them here; every other path
        ' ends in prvSetClientState.
        FileLogonToolStripMenuItem.Enabled = False
        ToolStripButtonLogon.Enabled = False
        FileExitToolStripMenuItem.Enabled = False
        ToolStripButtonNextCall.Enabled = False
        Try
            'Configure TeamQ settings before logon
            Do While prvSettingsNeeded() = True
                Using frmSettingsForm As New SettingsForm
                    With frmSettingsForm
                        .ApplicationName = m_productName
                        .PlatformName = m_platformName
                        .DesktopData = m_objDB
                        .StartPosition = prvGetFormStartPosition()
                    End With
                    ' Cancelling settings gives up the logon: the four controls are restored and
                    ' the method leaves without showing the logon dialog.
                    If frmSettingsForm.ShowDialog(Me) = Windows.Forms.DialogResult.Cancel Then
                        FileLogonToolStripMenuItem.Enabled = True
                        ToolStripButtonLogon.Enabled = True
                        FileExitToolStripMenuItem.Enabled = True
                        ToolStripButtonNextCall.Enabled = True
                        Exit Sub
                    End If
                End Using
            Loop

            'Get mailbox and password to validate agent at the local site
            Dim DialogResult As DialogResult = Windows.Forms.DialogResult.Cancel
            ' The role and password are read inside the Using block because the form is disposed
            ' at End Using.
            Using LogonForm As New LogonForm
                LogonForm.StartPosition = prvGetFormStartPosition()
                DialogResult = LogonForm.ShowDialog(Me)
                m_AgentTeamQRole = LogonForm.MailboxTeamQRole
                m_userSecurityCode = LogonForm.txtPassword.Text
            End Using

            ' Only OK goes on to sign-in. Any other result goes straight to prvSetClientState.
            If DialogResult = Windows.Forms.DialogResult.OK Then

                'Show hourglass as cursor when logging on
                prvChangeCursor(Cursors.WaitCursor)

                ' The connection is started only when none exists, because every call below needs
                ' m_objDB.
                If m_objDB Is Nothing Then prvStartDatabaseConnection()

                'If agent is already logged on
                If m_objDB.GetAgentStatus(My.Settings.CXUserMailbox) <> TeamQAgentStatus.SignedOut Then

                    'Determine if the agent is a Team Q administrator
                    m_AgentIsAdministrator = m_objDB.IsAdministrator("")
                    ' m_Agent may be Nothing at this point, so the flag is copied only when an
                    ' agent object already exists.
                    If Not m_Agent Is Nothing Then m_Agent.IsAdministrator = m_AgentIsAdministrator
                    ' The supervisor role is asked from the server only when Supervisor was chosen
                    ' in the logon dialog; otherwise the flag is False.
                    If m_AgentTeamQRole = CXWebServices.CXTeamQRoles.Supervisor Then
                        m_AgentIsSupervisor = m_objDB.HasSupervisorRole("")
                    Else
                        m_AgentIsSupervisor = False
                    End If

                    prvChangeCursor(Cursors.Default)

                    ' Answering Yes only ends the old session; it does not sign in. Answering No
                    ' leaves that session alone. In both cases the user must log on again to start
                    ' work.
                    If ClientFormGlobals.MessageDialog("Agent " & My.Settings.CXUserMailbox & " is already signed in." & vbCrLf & vbCrLf & "Sign agent out?", IMAGE_KEY_LOGON, MessageBoxForm.MessageButtonConstants.YesNo, MessageBoxForm.MessageIconConstants.Warning, prvGetFormStartPosition(), False) = DialogResult.Yes Then

                        ' m_Agent holds this temporary SignedOut agent only while the old session
                        ' is ended, and it is cleared afterwards so the form has no signed-in
                        ' agent.
                        m_Agent = New TeamQDesktopData.TeamQDesktopAgent(My.Settings.CXUserMailbox, "", TeamQAgentStatus.SignedOut)

                        ' The GUID is filled in before AgentReconnected and the status update,
                        ' which both receive or rely on this agent.
                        m_Agent.AgentGUID = m_objDB.GetAgentGuid(My.Settings.CXUserMailbox)

                        m_objDB.AgentReconnected(m_Agent)

                        prvUpdateAgentStatus(TeamQAgentStatus.SignedOut)
                        m_Agent = Nothing

                    End If
                Else

                    'Set cursor to a wait cursor since some of the initialization takes a few seconds
                    If Cursor.Current = Cursors.Default Then prvChangeCursor(Cursors.WaitCursor)

                    'Start a session for the agent
                    m_Agent = m_objDB.AgentSignIn(My.Settings.CXUserMailbox, My.Settings.UserExtension, My.Settings.TransferType)

                    'Determine if the agent is a Team Q administrator
                    m_AgentIsAdministrator = m_objDB.IsAdministrator("")
                    If m_AgentTeamQRole = CXWebServices.CXTeamQRoles.Supervisor Then
                        m_AgentIsSupervisor = m_objDB.HasSupervisorRole("")
                    Else
                        m_AgentIsSupervisor = False
                    End If

                    prvSetServerTimeOffsetVariables()

                    If Not m_Agent Is Nothing Then
                        Try
                            m_Agent.IsAdministrator = m_AgentIsAdministrator

                            'Set agent session ID and other information used for limiting sessions
                            m_objDB.AgentSetInfo(m_Agent, String.Format("{0} ({1})", m_productVersion, My.Application.Info.Version.ToString))

                            'Enable all grid tables so that we can populate them
                            prvEnableAndFillGrids()
                        Catch ex As Exception
                            ' If storing session info or filling the grids fails, the agent is
                            ' marked SignedOut, the grids are cleared and the status is pushed.
                            ' The exception is then rethrown so the outer Catch can restore the
                            ' cursor, refresh the client state and report the error.
                            m_Agent.Status = TeamQAgentStatus.SignedOut
                            'Clear all records from the calls, supervisor assisting, callbacks, and my calls grid
                            prvDisableAndClearGrids()
                            prvUpdateAgentStatus(m_Agent.Status)
                            Throw
                        End Try

                        prvChangeCursor(Cursors.Default)
                    Else
                        prvChangeCursor(Cursors.Default)
                        ClientFormGlobals.MessageDialog("Agent " & My.Settings.CXUserMailbox & " is not configured", IMAGE_KEY_LOGON, MessageBoxForm.MessageButtonConstants.OkOnly, MessageBoxForm.MessageIconConstants.Warning, prvGetFormStartPosition(), False)
                    End If
                End If

            End If

            ' Reached after a successful sign-in, after ending an existing session, after a
            ' Nothing sign-in result and after a non-OK logon dialog.
            prvSetClientState()

        Catch ex As Exception
            ' The cursor is reset only if the wait cursor is still showing, because some paths
            ' have already restored it.
            If Cursor.Current = Cursors.WaitCursor Then prvChangeCursor(Cursors.Default)
            prvSetClientState()
            prvCommonExceptionHandler(ex)
        End Try
    End Sub

    ' ''' <summary>
    ' ''' Log off the agent's signin session
    ' ''' </summary>
    ' ''' <remarks></remarks>
    Private Sub prvAgentLogoff()

        TeamQTrace.TraceDebug(System.Reflection.MethodBase.GetCurrentMethod().Name)

        Try
            ' m_Agent must be set here, since its AgentID is read below; if it is Nothing, the
            ' resulting exception goes to the handler. The question defaults to No only when
            ' nothing is pending.
            Dim msg As String = "Are you sure you would like to logoff?"
            Dim icon As MessageBoxForm.MessageIconConstants = MessageBoxForm.MessageIconConstants.Question
            Dim defaultNoButton As Boolean = True

            ' Because of ElseIf, waiting callbacks are mentioned only when there are no waiting
            ' calls.
            If prvAgentHasAvailableCalls(m_Agent.AgentID) Then
                msg = "You have available calls waiting." & vbCrLf & vbCrLf & msg
                icon = MessageBoxForm.MessageIconConstants.Warning
                defaultNoButton = False
            ElseIf prvAgentHasAvailableCallbacks(m_Agent.AgentID) Then
                msg = "You have available callbacks waiting." & vbCrLf & vbCrLf & msg
                icon = MessageBoxForm.MessageIconConstants.Warning
                defaultNoButton = False
            End If

            ' The active-call line goes in front of everything else. With both an active call and
            ' waiting calls, the text reads "You have an active call.", then "You have available
            ' calls waiting.", then the question.
            If prvAgentHasConnectedCall(m_Agent.AgentID) Then
                msg = "You have an active call." & vbCrLf & vbCrLf & msg
                icon = MessageBoxForm.MessageIconConstants.Warning
                defaultNoButton = False
            End If

            If ClientFormGlobals.MessageDialog(msg, IMAGE_KEY_LOGOFF, MessageBoxForm.MessageButtonConstants.YesNo, icon, prvGetFormStartPosition(), defaultNoButton) = DialogResult.Yes Then

                'Set mouse cursor to hour glass
                prvChangeCursor(Cursors.WaitCursor)

                ' An open call notes form is closed before the session ends.
                If Not m_CallNotesForm Is Nothing AndAlso Not m_CallNotesForm.IsDisposed Then m_CallNotesForm.Close()

                'Disable and clear the grids
                prvDisableAgentStatusTimer()

                ' The status timer is stopped before the grids are cleared and the SignedOut
                ' status is sent.
                prvDisableAndClearGrids()
                prvUpdateAgentStatus(TeamQAgentStatus.SignedOut)

                ' The database connection stays open while any of the six management forms is
                ' still open. Each one must be either never created or already disposed before the
                ' connection is stopped.
                If (m_ManageAgentsForm Is Nothing OrElse m_ManageAgentsForm.IsDisposed) AndAlso
                   (m_ManageBusyCodesForm Is Nothing OrElse m_ManageBusyCodesForm.IsDisposed) AndAlso
                   (m_ManageLogsForm Is Nothing OrElse m_ManageLogsForm.IsDisposed) AndAlso
                   (m_ManageRecordingsForm Is Nothing OrElse m_ManageRecordingsForm.IsDisposed) AndAlso
                   (m_ManageTeamsForm Is Nothing OrElse m_ManageTeamsForm.IsDisposed) AndAlso
                   (m_ManageUsersForm Is Nothing OrElse m_ManageUsersForm.IsDisposed) Then
                    prvStopDatabaseConnection()
                End If
                ' The agent is cleared whether or not the connection was stopped, so
                ' prvSetClientState sees no session.
                m_Agent = Nothing
                prvSetClientState()

                'Set mouse cursor to default
                prvChangeCursor(Cursors.Default)

            End If

        Catch ex As Exception
            ' A failure here leaves m_Agent and the connection as they were when the exception
            ' occurred.
            prvChangeCursor(Cursors.Default)
            prvCommonExceptionHandler(ex)
        End Try
    End Sub

#End Region

#Region "Call Handling"

    ' ''' <summary>
    ' ''' Agent disconnects from the connected call
    ' ''' </summary>
    ' ''' <remarks></remarks>
    Private Sub prvHangup()

        TeamQTrace.TraceDebug(System.Reflection.MethodBase.GetCurrentMethod().Name)

        Try
            prvChangeCursor(Cursors.WaitCursor)
            ' Hangs up the call recorded on the agent as connected, not the call selected in the
            ' grid.
            m_objDB.AgentHangup(m_Agent.ConnectedCallID)
            prvChangeCursor(Cursors.Default)

        Catch ex As Exception
            prvChangeCursor(Cursors.Default)
            prvCommonExceptionHandler(ex)
        End Try
    End Sub

    ' ''' <summary>
    ' ''' Hold an available call for the agent
    ' ''' </summary>
    ' ''' <remarks></remarks>
    Private Sub prvHoldCall()

        TeamQTrace.TraceDebug(System.Reflection.MethodBase.GetCurrentMethod().Name)

        Try
            ' The call ID is taken from the selected grid row before the wait cursor appears.
            Dim CallID As Integer = prvGetSelectedCallID()

            prvChangeCursor(Cursors.WaitCursor)

            ' A False result shows the warning while the wait cursor is still on; the cursor
            ' returns to normal only after the dialog closes.
            If Not m_objDB.HoldQueuedCall(CallID, m_Agent) Then
                ClientFormGlobals.MessageDialog("Unable to hold call", "Hold Call", MessageBoxForm.MessageButtonConstants.OkOnly, MessageBoxForm.MessageIconConstants.Warning, FormStartPosition.CenterParent, False)
            End If

            prvChangeCursor(Cursors.Default)
        Catch ex As Exception
            prvChangeCursor(Cursors.Default)
            prvCommonExceptionHandler(ex)
        End Try
    End Sub

    ' ''' <summary>
    ' ''' Release agent's hold on an available call.  An available call must be on agent's hold list.
    ' ''' </summary>
    ' ''' <remarks></remarks>
    Private Sub prvReleaseCallHold()

        TeamQTrace.TraceDebug(System.Reflection.MethodBase.GetCurrentMethod().Name)

        Try
            Dim CallID As Integer = prvGetSelectedCallID()
            prvChangeCursor(Cursors.WaitCursor)
            ' Works like hold: a False result gives a warning, and an exception goes to the common
            ' handler.
            If Not m_objDB.ReleaseCallHold(CallID) Then
                ClientFormGlobals.MessageDialog("Unable to release call hold", "Release Call", MessageBoxForm.MessageButtonConstants.OkOnly, MessageBoxForm.MessageIconConstants.Warning, FormStartPosition.CenterParent, False)
            End If
            prvChangeCursor(Cursors.Default)
        Catch ex As Exception
            prvChangeCursor(Cursors.Default)
            prvCommonExceptionHandler(ex)
        End Try
    End Sub

    ' ''' <summary>
    ' ''' Prompt the user for Mailbox to take message.  Route queued call to Team Q mailbox, personal mailbox, or other mailbox answering system
    ' ''' </summary>
    ' ''' <remarks></remarks>
    Private Sub prvTakeMessage()

        TeamQTrace.TraceDebug(System.Reflection.MethodBase.GetCurrentMethod().Name)

        Try

            ' All three values come from the current row of the calls grid. With no current row,
            ' the exception goes to the common handler.
            Dim TeamMailbox As String = DataGridViewCalls.CurrentRow.Cells("TeamMailbox").Value.ToString()
            ' The stored number is converted to Int32 and then cast to the enum, so the Select
            ' below acts on its value.
            Dim MailboxAllowed As TeamQAllowMessageValues = CType(Convert.ToInt32(DataGridViewCalls.CurrentRow.Cells("AllowMessage").Value), TeamQAllowMessageValues)
            Dim CallID As Integer = Convert.ToInt32(DataGridViewCalls.CurrentRow.Cells("CallID").Value)
            Dim VoiceMailbox As String = ""

            ' AllowWithPrompt lets the agent pick a mailbox, and TeamMailboxOnly sends the call
            ' straight to the team mailbox. Any other value leaves VoiceMailbox empty, so nothing
            ' is sent.
            Select Case MailboxAllowed
                Case TeamQAllowMessageValues.AllowWithPrompt
                    Using frmTakeMessage As New TakeMessageForm
                        frmTakeMessage.LabelTeamMailbox.Text = TeamMailbox
                        frmTakeMessage.LabelPersonalMailbox.Text = m_Agent.AgentID
                        ' Unlike the logon dialogs, this one is shown without an owner form.
                        If frmTakeMessage.ShowDialog() = DialogResult.OK Then
                            ' The team option is checked first, then the personal option, which
                            ' uses the agent ID as the mailbox. Otherwise the combo box text is
                            ' used, and if it is empty no call is sent.
                            If frmTakeMessage.RadioButtonTeamMailbox.Checked Then
                                VoiceMailbox = TeamMailbox
                            ElseIf frmTakeMessage.RadioButtonPersonalMailbox.Checked Then
                                VoiceMailbox = m_Agent.AgentID
                            Else
                                VoiceMailbox = frmTakeMessage.ComboBoxOtherMailbox.Text
                            End If
                        Else
                            VoiceMailbox = ""  'OK was not selected; user clicked cancel
                        End If
                    End Using
                Case TeamQAllowMessageValues.TeamMailboxOnly
                    VoiceMailbox = TeamMailbox
                Case Else
                    VoiceMailbox = ""  'Should never get here;
            End Select

            'Route the telephone call to the selected mailbox

            If VoiceMailbox.Length > 0 Then
                ' The call ID was read before the dialog opened, from the row current at that
                ' moment.
                prvChangeCursor(Cursors.WaitCursor)
                ' The result is saved so the cursor can be restored before any warning is shown.
                Dim result As Boolean = m_objDB.SendQueuedCallToVM(CallID, m_Agent, VoiceMailbox)
                prvChangeCursor(Cursors.Default)
                If Not result Then
                    ClientFormGlobals.MessageDialog("Unable to take message", "Take Message", MessageBoxForm.MessageButtonConstants.OkOnly, MessageBoxForm.MessageIconConstants.Warning, FormStartPosition.CenterParent, False)
                End If
            End If

        Catch ex As Exception
            prvChangeCursor(Cursors.Default)
            prvCommonExceptionHandler(ex)
        End Try
    End Sub

#End Region

#Region "ClientState Changes"

    ' ''' <summary>
    ' ''' Agent is ready to answer the next call
    ' ''' </summary>
    ' ''' <remarks></remarks>
    Private Sub prvNextCall()

        TeamQTrace.TraceDebug(System.Reflection.MethodBase.GetCurrentMethod().Name)

        Try

            prvChangeCursor(Cursors.WaitCursor)

            ' A monitoring agent stays in Monitoring; any other agent is set to Waiting.
            If m_Agent.SigninStatus = TeamQAgentStatus.Monitoring Then
                prvUpdateAgentStatus(TeamQAgentStatus.Monitoring)
            Else
                prvUpdateAgentStatus(TeamQAgentStatus.Waiting)
            End If

            prvChangeCursor(Cursors.Default)

        Catch ex As Exception
            prvChangeCursor(Cursors.Default)
            prvCommonExceptionHandler(ex)
        End Try
    End Sub

    ' ''' <summary>
    ' ''' Agent is "temporarily away" from taking the next call.
    ' ''' </summary>
    ' ''' <remarks></remarks>
    Private Sub prvPause()

        TeamQTrace.TraceDebug(System.Reflection.MethodBase.GetCurrentMethod().Name)

        Try
            prvChangeCursor(Cursors.WaitCursor)

            ' In both branches the value passed is the agent's SigninStatus.
            If m_Agent.SigninStatus = TeamQAgentStatus.Monitoring Then
                prvUpdateAgentStatus(TeamQAgentStatus.Monitoring)
            Else
                prvUpdateAgentStatus(m_Agent.SigninStatus)
            End If

            prvChangeCursor(Cursors.Default)

        Catch ex As Exception
            prvChangeCursor(Cursors.Default)
            prvCommonExceptionHandler(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Sets the agent Busy with the chosen busy code, but only when m_Agent.AllowBusyStatus is
    ''' True; otherwise it does nothing and shows no message. The trace writes the GUID in "D"
    ''' format, which is 32 hex digits in hyphenated groups of 8-4-4-4-12.
    ''' </summary>
    Private Sub prvMakeBusy(BusyCodeGUID As Guid)

        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name & " Guid = " & BusyCodeGUID.ToString("D"))

        Try

            If m_Agent.AllowBusyStatus Then
                'set to busy
                prvChangeCursor(Cursors.WaitCursor)
                prvUpdateAgentStatus(TeamQAgentStatus.Busy, BusyCodeGUID)
                'reset buttons
                prvChangeCursor(Cursors.Default)
            End If


        Catch ex As Exception
            prvChangeCursor(Cursors.Default)
            prvCommonExceptionHandler(ex)
        End Try

    End Sub

#End Region

End Class
