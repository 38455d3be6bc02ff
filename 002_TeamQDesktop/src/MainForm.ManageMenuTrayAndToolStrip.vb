' Handles the main form's File and Help menus, the tray icon and its context menu, the tab pages
' and the tool strips, and holds helpers that check an agent's calls and callbacks. Management
' windows are kept in fields and reused until disposed. They get the decrypted connection string
' and the agent's role flags, and exceptions go to prvCommonExceptionHandler. Several tool strip
' buttons use their current ImageKey as state, so one button runs different actions. The tray menu
' copies the enabled state of the main menu items each time it opens. The toolbar configuration
' dialogs save to My.Settings, then rebuild the buttons, refresh notifications and reapply client
' state, in that order.
Imports System.Data.SqlClient
Imports System.Net.Http
Imports BELNETIA.TeamQClient
Imports BELNETIA.TeamQClient.TeamQDesktopData
Imports BELNETIA.TeamQClient.TeamQDesktopData.TeamQDesktopAgent

Partial Public Class MainForm
	Inherits System.Windows.Forms.Form

#Region "MainForm Menu Events"

#Region "File Menu Events"
	''' <summary>
	''' Opens the user management window, for administrators only. The cached form is created or
	''' recreated before the permission check, so a non-administrator still gets an instance, but
	''' the exception stops it from being shown and the common handler reports it.
	''' </summary>
	Private Sub ManageUsersToolStripMenuItem_Click(sender As Object, e As EventArgs) _
	Handles ManageUsersToolStripMenuItem.Click
		Dim strMethodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
		TeamQTrace.TraceVerbose(strMethodName)
		Try
			' A closed modeless form is disposed, and Show on a disposed form throws, so
			' IsDisposed is checked as well as Nothing.
			If m_ManageUsersForm Is Nothing OrElse m_ManageUsersForm.IsDisposed Then
				m_ManageUsersForm = New ManageUsersForm()
			End If

			If m_AgentIsAdministrator = False Then Throw New ApplicationException("Administrator permissions required.")
			' Show, then restore from minimized, then BringToFront: a repeated click brings the
			' existing window forward instead of opening a second one.
			m_ManageUsersForm.Show()
			If m_ManageUsersForm.WindowState = FormWindowState.Minimized Then
				m_ManageUsersForm.WindowState = FormWindowState.Normal
			End If
			m_ManageUsersForm.BringToFront()

		Catch ex As Exception
			prvCommonExceptionHandler(ex)
		End Try
	End Sub

	''' <summary>
	''' Administrators see every log file. Supervisors get SupervisorAgentGUID set to their own
	''' agent GUID. Any other agent gets an exception, and the form is never shown.
	''' </summary>
	Private Sub ManageLogFilesToolStripMenuItem_Click(sender As Object, e As EventArgs) _
	Handles ManageLogFilesToolStripMenuItem.Click
		Dim strMethodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
		TeamQTrace.TraceVerbose(strMethodName)
		Try
			If m_ManageLogsForm Is Nothing OrElse m_ManageLogsForm.IsDisposed Then
				m_ManageLogsForm = New ManageLogsForm()
			End If

			' These properties are assigned on every click, so a reused form always carries the
			' current field values, not the ones from when it was first created.
			m_ManageLogsForm.DatabaseConnectionString = m_decryptedConnectionString
			m_ManageLogsForm.UserIsAdministrator = m_AgentIsAdministrator

			'Allow Supervisors to see their agents' log files.
			If m_AgentIsAdministrator = False Then
				If m_AgentIsSupervisor = True Then
					m_ManageLogsForm.SupervisorAgentGUID = m_Agent.AgentGUID
				Else
					Throw New ApplicationException("Supervisor or Administrator permissions required.")
				End If
			End If
			m_ManageLogsForm.Show()
			If m_ManageLogsForm.WindowState = FormWindowState.Minimized Then
				m_ManageLogsForm.WindowState = FormWindowState.Normal
			End If
			m_ManageLogsForm.BringToFront()

		Catch ex As Exception
			prvCommonExceptionHandler(ex)
		End Try
	End Sub

	''' <summary>
	''' Uses the same administrator/supervisor rule as the log files window, and also passes the
	''' user's security code to the recordings form.
	''' </summary>
	Private Sub ManageRecordingsToolStripMenuItem_Click(sender As Object, e As EventArgs) _
	Handles ManageRecordingsToolStripMenuItem.Click
		Dim strMethodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
		TeamQTrace.TraceVerbose(strMethodName)
		Try
			If m_ManageRecordingsForm Is Nothing OrElse m_ManageRecordingsForm.IsDisposed Then
				m_ManageRecordingsForm = New ManageRecordingsForm()
			End If

			m_ManageRecordingsForm.DatabaseConnectionString = m_decryptedConnectionString
			m_ManageRecordingsForm.UserIsAdministrator = m_AgentIsAdministrator
			m_ManageRecordingsForm.UserSecurityCode = m_userSecurityCode

			'Allow Supervisors to see their agents recordings.
			If m_AgentIsAdministrator = False Then
				If m_AgentIsSupervisor = True Then
					m_ManageRecordingsForm.SupervisorAgentGUID = m_Agent.AgentGUID
				Else
					Throw New ApplicationException("Supervisor or Administrator permissions required.")
				End If
			End If

			m_ManageRecordingsForm.Show()
			If m_ManageRecordingsForm.WindowState = FormWindowState.Minimized Then
				m_ManageRecordingsForm.WindowState = FormWindowState.Normal
			End If
			m_ManageRecordingsForm.BringToFront()

		Catch ex As Exception
			prvCommonExceptionHandler(ex)
		End Try
	End Sub

	''' <summary>
	''' Same supervisor scoping as logs and recordings, but no administrator flag is passed. An
	''' administrator is recognised only because no SupervisorAgentGUID is set.
	''' </summary>
	Private Sub ManageBusyCodesToolStripMenuItem_Click(sender As Object, e As EventArgs) _
	Handles ManageBusyCodesToolStripMenuItem.Click
		Dim strMethodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
		TeamQTrace.TraceVerbose(strMethodName)
		Try
			If m_ManageBusyCodesForm Is Nothing OrElse m_ManageBusyCodesForm.IsDisposed Then
				m_ManageBusyCodesForm = New ManageBusyCodesForm()
			End If

			m_ManageBusyCodesForm.DatabaseConnectionString = m_decryptedConnectionString
			If m_AgentIsAdministrator = False Then
				If m_AgentIsSupervisor = True Then
					m_ManageBusyCodesForm.SupervisorAgentGUID = m_Agent.AgentGUID
				Else
					Throw New ApplicationException("Supervisor or Administrator permissions required.")
				End If
			End If
			m_ManageBusyCodesForm.Show()
			If m_ManageBusyCodesForm.WindowState = FormWindowState.Minimized Then
				m_ManageBusyCodesForm.WindowState = FormWindowState.Normal
			End If
			m_ManageBusyCodesForm.BringToFront()

		Catch ex As Exception
			prvCommonExceptionHandler(ex)
		End Try
	End Sub

	''' <summary>
	''' Unlike the users handler, the administrator check comes first here, so no form is created
	''' for a non-administrator.
	''' </summary>
	Private Sub ManageQueuesToolStripMenuItem_Click(sender As Object, e As EventArgs) _
	Handles ManageQueuesToolStripMenuItem.Click
		Dim strMethodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
		TeamQTrace.TraceVerbose(strMethodName)
		Try
			' A non-administrator ends in the catch block below, which reports the exception
			' through the common handler.
			If m_AgentIsAdministrator = False Then Throw New ApplicationException("Administrator permissions required.")

			If m_ManageQueuesForm Is Nothing OrElse m_ManageQueuesForm.IsDisposed Then
				m_ManageQueuesForm = New ManageQueuesForm()
			End If

			m_ManageQueuesForm.DatabaseConnectionString = m_decryptedConnectionString
			m_ManageQueuesForm.Show()
			If m_ManageQueuesForm.WindowState = FormWindowState.Minimized Then
				m_ManageQueuesForm.WindowState = FormWindowState.Normal
			End If
			m_ManageQueuesForm.BringToFront()

		Catch ex As Exception
			prvCommonExceptionHandler(ex)
		End Try
	End Sub

#End Region


#Region "Help Menu Events"
	Private Sub HelpTopicsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles HelpTopicsToolStripMenuItem.Click
		Try
			' Opens the compiled help file at topic ID "1000". The ID is passed as a string
			' because that is what the HelpNavigator.TopicId overload takes.
			System.Windows.Forms.Help.ShowHelp(Me, "TeamQDesktop.chm", HelpNavigator.TopicId, "1000")

		Catch ex As Exception
			prvCommonExceptionHandler(ex)
		End Try
	End Sub

	''' <summary>
	''' A form shown with ShowDialog is not disposed when it closes, so the Using block releases the
	''' About dialog after it returns.
	''' </summary>
	Private Sub HelpAboutToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles HelpAboutToolStripMenuItem.Click
		Try
			Using dlg As New AboutForm()
				With dlg
					.PlatformName = m_platformFullName
					.ApplicationName = m_productFullName
					.ApplicationVersion = m_productVersion
				End With
				dlg.ShowDialog()
			End Using

		Catch ex As Exception
			prvCommonExceptionHandler(ex)
		End Try
	End Sub

#End Region

#End Region


#Region "Notification Icon Events"

	''' <summary>
	''' The tray balloon's Tag holds the row ID of the call it announced. With no Tag, -1 is passed
	''' to the selection helper. After the selection, the grid that owns the selected row decides
	''' which tab is activated. If no row ends up selected, the form is not brought forward.
	''' </summary>
	Private Sub NotificationIcon_BalloonTipClicked(sender As Object, e As EventArgs) _
	Handles NotificationIcon.BalloonTipClicked
		Dim strMethodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
		TeamQTrace.TraceVerbose(strMethodName)
		Dim rowId As Integer = -1
		If NotificationIcon.Tag IsNot Nothing Then rowId = CInt(NotificationIcon.Tag)
		prvSelectCallInCallGrids(rowId)

		Dim dr As DataGridViewRow = prvGetSelectedCallGridRow()
		If dr IsNot Nothing Then
			If dr.DataGridView Is Me.DataGridViewCallbacks Then
				prvActivateMainForm(Me.TabPageCallbacks)
			Else
				prvActivateMainForm(Me.TabPageCalls)
			End If
		End If
	End Sub

	''' <summary>
	''' A left click toggles the window. It is restored when it is minimized or when
	''' prvGetWindowZOrder reports a value above 2; otherwise it is minimized. Other mouse buttons
	''' are ignored here.
	''' </summary>
	Private Sub NotificationIcon_MouseClick(sender As Object, e As MouseEventArgs) _
	Handles NotificationIcon.MouseClick
		Dim strMethodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
		TeamQTrace.TraceVerbose(strMethodName)
		If e.Button = MouseButtons.Left Then
			' Toggle between the main form in foreground and minimized (regardless of screen resolution)
			If (Me.WindowState = FormWindowState.Minimized OrElse prvGetWindowZOrder(Me.Handle) > 2) Then
				prvActivateMainForm(Nothing)
			Else
				Me.WindowState = FormWindowState.Minimized
			End If
		End If
	End Sub

#Region "Notification Icon Menu Events"

	''' <summary>
	''' Sets the Logon/Logoff label each time the tray menu opens, based on whether the File menu's
	''' logon item is enabled. The image key constants double as the label text. The text change
	''' sits between SuspendLayout and ResumeLayout. Opening is cancelled when the menu has no
	''' items, so an empty menu never appears.
	''' </summary>
	Private Sub NotificationIconMenu_Opening(sender As Object, e As System.ComponentModel.CancelEventArgs) _
	Handles NotificationIconMenu.Opening
		Dim strMethodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
		TeamQTrace.TraceVerbose(strMethodName)
		Me.NotificationIconMenu.SuspendLayout()
		If Me.FileLogonToolStripMenuItem.Enabled = True Then
			Me.NotificationIconMenuItemLogonLogoff.Text = IMAGE_KEY_LOGON
		Else
			Me.NotificationIconMenuItemLogonLogoff.Text = IMAGE_KEY_LOGOFF
		End If

		Me.NotificationIconMenu.ResumeLayout()
		If Me.NotificationIconMenu.Items.Count = 0 Then
			e.Cancel = True
		Else
			e.Cancel = False
		End If
	End Sub

	''' <summary>
	''' Closing the main form from the tray runs the form's normal closing path, as any other close
	''' does.
	''' </summary>
	Private Sub NotificationIconMenuItemExit_Click(sender As Object, e As EventArgs) Handles NotificationIconMenuItemExit.Click
		Dim strMethodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
		TeamQTrace.TraceVerbose(strMethodName)
		Me.Close()
	End Sub

	''' <summary>
	''' Tests the same File logon item state as the Opening handler, so the action always matches
	''' the label the user saw.
	''' </summary>
	Private Sub NotificationIconMenuItemLogonLogoff_Click(sender As Object, e As EventArgs) Handles NotificationIconMenuItemLogonLogoff.Click
		Dim strMethodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
		TeamQTrace.TraceVerbose(strMethodName)
		If Me.FileLogonToolStripMenuItem.Enabled = True Then
			Call prvAgentLogon()
		Else
			Call prvAgentLogoff()
		End If
	End Sub

	Private Sub NotificationIconMenuItemRestore_Click(sender As Object, e As EventArgs) Handles NotificationIconMenuItemRestore.Click
		Dim strMethodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
		TeamQTrace.TraceVerbose(strMethodName)
		prvActivateMainForm(Nothing)
	End Sub

	''' <summary>
	''' Each time the Status submenu opens, it copies the Enabled and Checked states of the main
	''' Status menu items. It then rebuilds the busy code sub-items through the same builder the
	''' toolbar uses, wired to the tray's click handler.
	''' </summary>
	Private Sub NotificationIconMenuItemStatus_DropDownOpening(sender As Object, e As EventArgs) _
	Handles NotificationIconMenuItemStatus.DropDownOpening
		Dim strMethodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
		TeamQTrace.TraceVerbose(strMethodName)
		NotificationIconMenuItemStatusNextCall.Enabled = StatusNextCallToolStripMenuItem.Enabled
		NotificationIconMenuItemStatusPause.Enabled = StatusPauseToolStripMenuItem.Enabled
		NotificationIconMenuItemStatusBusy.Enabled = StatusBusyToolStripMenuItem.Enabled
		NotificationIconMenuItemStatusBusy.Checked = StatusBusyToolStripMenuItem.Checked
		Call prvBuildBusyToolStripMenuItem(Me.NotificationIconMenuItemStatusBusy, AddressOf Me.NotificationIconMenuItemStatusBusy_Click)
	End Sub

	Private Sub NotificationIconMenuItemStatusNextCall_Click(sender As Object, e As EventArgs) Handles NotificationIconMenuItemStatusNextCall.Click
		Dim strMethodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
		TeamQTrace.TraceVerbose(strMethodName)
		prvNextCall()
	End Sub

	Private Sub NotificationIconMenuItemStatusPause_Click(sender As Object, e As EventArgs) Handles NotificationIconMenuItemStatusPause.Click
		Dim strMethodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
		TeamQTrace.TraceVerbose(strMethodName)
		prvPause()
	End Sub

	''' <summary>
	''' Has no Handles clause. It is attached with AddressOf when the busy submenu is built, and it
	''' passes sender on unchanged to the shared busy handler.
	''' </summary>
	Private Sub NotificationIconMenuItemStatusBusy_Click(sender As Object, e As EventArgs)
		Dim strMethodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
		TeamQTrace.TraceVerbose(strMethodName)
		prvBusyToolStripMenuItem_Click(sender, e)
	End Sub

#End Region

#End Region


#Region "Tab Page Events"
	''' <summary>
	''' The tab page Enter, Leave and TextChanged handlers only write trace output. TextChanged also
	''' logs the new tab caption.
	''' </summary>
	Private Sub TabPageCallbacks_Enter(sender As Object, e As EventArgs) Handles TabPageCallbacks.Enter
		Dim strMethodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
		TeamQTrace.TraceVerbose(strMethodName)
	End Sub

	Private Sub TabPageCallbacks_Leave(sender As Object, e As EventArgs) Handles TabPageCallbacks.Leave
		Dim strMethodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
		TeamQTrace.TraceVerbose(strMethodName)
	End Sub

	Private Sub TabPageCallbacks_TextChanged(sender As Object, e As EventArgs) Handles TabPageCallbacks.TextChanged
		Dim strMethodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
		TeamQTrace.TraceVerbose(strMethodName & " Text=" & Me.TabPageCallbacks.Text)
	End Sub

	Private Sub TabPageCalls_Enter(sender As Object, e As EventArgs) Handles TabPageCalls.Enter
		Dim strMethodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
		TeamQTrace.TraceVerbose(strMethodName)
	End Sub

	Private Sub TabPageCalls_Leave(sender As Object, e As EventArgs) Handles TabPageCalls.Leave
		Dim strMethodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
		TeamQTrace.TraceVerbose(strMethodName)
	End Sub

	Private Sub TabPageAgents_Enter(sender As Object, e As EventArgs) Handles TabPageAgents.Enter
		Dim strMethodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
		TeamQTrace.TraceVerbose(strMethodName)
	End Sub

	Private Sub TabPageAgents_Leave(sender As Object, e As EventArgs) Handles TabPageAgents.Leave
		Dim strMethodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
		TeamQTrace.TraceVerbose(strMethodName)
	End Sub

	Private Sub TabPageCalls_TextChanged(sender As Object, e As EventArgs) Handles TabPageCalls.TextChanged
		Dim strMethodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
		TeamQTrace.TraceVerbose(strMethodName & " Text=" & Me.TabPageCalls.Text)
	End Sub
	Private Sub TabPageAgents_TextChanged(sender As Object, e As EventArgs) Handles TabPageAgents.TextChanged
		Dim strMethodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
		TeamQTrace.TraceVerbose(strMethodName & " Text=" & Me.TabPageAgents.Text)
	End Sub

#End Region


#Region "Tool Strip Events"
    ''' <summary>
    ''' The button's ImageKey is its state: the hold key places the call on hold and the release key
    ''' releases it. Any other key does nothing. Unlike the menu handlers, no Try block is used.
    ''' </summary>
    Private Sub ToolStripButtonHold_Click(sender As Object, e As EventArgs) _
    Handles ToolStripButtonHold.Click
		Dim strMethodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
		TeamQTrace.TraceDebug(strMethodName & " " & ToolStripButtonHold.ImageKey)
		Select Case ToolStripButtonHold.ImageKey
			Case IMAGE_KEY_HOLD
				Call prvHoldCall()
			Case IMAGE_KEY_RELEASE
				Call prvReleaseCallHold()
		End Select
	End Sub

	''' <summary>
	''' Logs on or off according to the key currently shown. The key must be updated elsewhere after
	''' each state change, or the button repeats the old action.
	''' </summary>
	Private Sub ToolStripButtonLogon_Click(sender As Object, e As EventArgs) _
	Handles ToolStripButtonLogon.Click
		Dim strMethodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
		TeamQTrace.TraceDebug(strMethodName & " " & ToolStripButtonLogon.ImageKey)
		Select Case ToolStripButtonLogon.ImageKey
			Case IMAGE_KEY_LOGOFF
				Call prvAgentLogoff()
			Case IMAGE_KEY_LOGON
				Call prvAgentLogon()
		End Select
	End Sub

	Private Sub ToolStripButtonMessage_Click(sender As Object, e As EventArgs) _
	Handles ToolStripButtonMessage.Click
		Dim strMethodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
		TeamQTrace.TraceDebug(strMethodName)
		Call prvTakeMessage()
	End Sub

	''' <summary>
	''' One button covers five actions, chosen by its current image: next call, pause and resume
	''' (both go to prvPause), hang up, or closing the form. Errors from any of them go to the
	''' common handler.
	''' </summary>
	Private Sub ToolStripButtonNextCall_Click(sender As Object, e As EventArgs) _
	Handles ToolStripButtonNextCall.Click
		Dim strMethodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
		TeamQTrace.TraceDebug(strMethodName & " " & ToolStripButtonNextCall.ImageKey)
		Try
			Select Case ToolStripButtonNextCall.ImageKey
				Case IMAGE_KEY_NEXT_CALL
					prvNextCall()
				Case IMAGE_KEY_PAUSE, IMAGE_KEY_RESUME
					prvPause()
				Case IMAGE_KEY_HANGUP
					prvHangup()
				Case IMAGE_KEY_EXIT
					Close()
			End Select

		Catch ex As Exception
			prvCommonExceptionHandler(ex)
		End Try
	End Sub

	Private Sub ToolStripButtonRedirect_Click(sender As Object, e As EventArgs) _
	Handles ToolStripButtonRedirect.Click
		Dim strMethodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
		TeamQTrace.TraceDebug(strMethodName)
		Call prvRedirect()
	End Sub

	Private Sub ToolStripButtonTakeCall_Click(sender As Object, e As EventArgs) _
	Handles ToolStripButtonTakeCall.Click
		Dim strMethodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
		TeamQTrace.TraceDebug(strMethodName)
		Call prvTakeCall()
	End Sub

	''' <summary>
	''' Edits the call recording toolbar's appearance. The size and style combo boxes are disabled,
	''' so only display style and text/image relation can be changed, but all four values are read
	''' back and saved. A Cancel leaves My.Settings untouched. After saving, the buttons are rebuilt
	''' before notifications and client state are reapplied.
	''' </summary>
	Private Sub ToolStripButtonConfigureCallRecording_Click(sender As Object, e As EventArgs) _
	Handles ToolStripButtonConfigureCallRecording.Click
		Dim strMethodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
		TeamQTrace.TraceDebug(strMethodName)
		With My.Settings
			Dim settings As New ToolStripSettingsForm.ToolStripSettings With {
					.Style = My.Settings.CallRecToolStripStyle,
					.ImageSize = My.Settings.CallRecToolStripImageSize,
					.DisplayStyle = My.Settings.CallRecToolStripItemDisplayStyle,
					.TextImageRelation = My.Settings.CallRecToolStripItemTextImageRelation
				}
			Using childForm As New ToolStripSettingsForm(settings, "Call Recording")
				childForm.ComboBoxSize.Enabled = False
				childForm.ComboBoxStyle.Enabled = False

				If childForm.ShowDialog = DialogResult.OK Then
					Dim tss As ToolStripSettingsForm.ToolStripSettings = childForm.Settings
					.CallRecToolStripStyle = tss.Style
					.CallRecToolStripImageSize = tss.ImageSize
					.CallRecToolStripItemDisplayStyle = tss.DisplayStyle
					.CallRecToolStripItemTextImageRelation = tss.TextImageRelation
					.Save()
					Call prvInitializeCallRecordingToolStripButtons()
					Call prvUpdateNotifications()
					Call prvSetClientState()
				End If
			End Using
		End With
	End Sub

	''' <summary>
	''' Same flow as the call recording configuration, for the standard toolbar, with all four
	''' settings editable.
	''' </summary>
	Private Sub ToolStripButtonConfigureStandard_Click(sender As Object, e As EventArgs) _
	Handles ToolStripButtonConfigureStandard.Click
		Dim strMethodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
		TeamQTrace.TraceDebug(strMethodName)
		With My.Settings
			Dim settings As New ToolStripSettingsForm.ToolStripSettings With {
					.Style = My.Settings.ToolStripStyle,
					.ImageSize = My.Settings.ToolStripImageSize,
					.DisplayStyle = My.Settings.ToolStripItemDisplayStyle,
					.TextImageRelation = My.Settings.ToolStripItemTextImageRelation
				}

			Using childForm As New ToolStripSettingsForm(settings, "Standard")
				If childForm.ShowDialog = DialogResult.OK Then
					Dim tss As ToolStripSettingsForm.ToolStripSettings = childForm.Settings
					.ToolStripStyle = tss.Style
					.ToolStripImageSize = tss.ImageSize
					.ToolStripItemDisplayStyle = tss.DisplayStyle
					.ToolStripItemTextImageRelation = tss.TextImageRelation
					.Save()
					Call prvInitializeStandardToolStripButtons()
					Call prvUpdateNotifications()
					Call prvSetClientState()
				End If
			End Using
		End With
	End Sub
	Private Sub ToolStripStatusLabelItemCount_TextChanged(sender As Object, e As EventArgs) _
	Handles ToolStripStatusLabelItemCount.TextChanged
		TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name & " Text=" & Me.ToolStripStatusLabelItemCount.Text)
	End Sub

	''' <summary>
	''' Disables the button at once to block repeated clicks while the request runs. The results of
	''' the prvTry lookups are not checked: when a lookup finds nothing, its output keeps the value
	''' it was given here. In Envision mode, one button cycles through start, pause and resume
	''' according to the client's IsRecording and IsPaused flags. In other modes, a PausedE status
	''' sends a resume request and any other status sends a start request.
	''' </summary>
	Private Sub ToolStripButtonStartRec_Click(sender As Object, e As EventArgs) _
	Handles ToolStripButtonStartRec.Click
		Dim strMethodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
		TeamQTrace.TraceDebug(strMethodName)
		ToolStripButtonStartRec.Enabled = False
		Dim CallRecordingMode As TeamQCallRecordingModes = Nothing
		Dim callRecordingStatus As TeamQCallRecordingStatus = Nothing
		prvTrySelectCallRecSettings(m_Agent.ConnectedCallID, CallRecordingMode, callRecordingStatus)

		Dim tct As TeamQCallType = Nothing
		prvTrySelectCallType(m_Agent.ConnectedCallID, tct)

		If CallRecordingMode = TeamQCallRecordingModes.Envision Then
			prvChangeCursor(Cursors.WaitCursor)
			' Without an Envision client, no recording command is sent, but the buttons are still
			' readjusted and the cursor restored.
			If m_EnvisionClient IsNot Nothing Then
				If m_EnvisionClient.IsRecording = True Then
					If m_EnvisionClient.IsPaused = True Then
						Call _envisionResumeRecording()
					Else
						Call _envisionPauseRecording()
					End If
				Else
					Call _envisionStartRecording(tct)
				End If
			End If
			Call prvAdjustCallRecordingToolStripButtons()
			prvChangeCursor(Cursors.Default)
		ElseIf callRecordingStatus = TeamQCallRecordingStatus.PausedE Then
			Call prvRequestResumeRecording()
		Else
			Call prvRequestStartRecording()
		End If
	End Sub

	''' <summary>
	''' Only Envision mode truly stops a recording. Every other mode sends a pause request, so a
	''' later start click resumes the recording through the PausedE branch above.
	''' </summary>
	Private Sub ToolStripButtonStopRec_Click(sender As Object, e As EventArgs) _
	Handles ToolStripButtonStopRec.Click
		Dim strMethodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
		TeamQTrace.TraceDebug(strMethodName)
		ToolStripButtonStopRec.Enabled = False
		Dim CallRecordingMode As TeamQCallRecordingModes = Nothing
		prvTrySelectCallRecMode(m_Agent.ConnectedCallID, CallRecordingMode)

		If CallRecordingMode = TeamQCallRecordingModes.Envision Then
			prvChangeCursor(Cursors.WaitCursor)
			Call _envisionStopRecording()
			Call prvAdjustCallRecordingToolStripButtons()
			prvChangeCursor(Cursors.Default)
		Else
			Call prvRequestPauseRecording()
		End If
	End Sub

	Private Sub ToolStripButtonEraseRec_Click(sender As Object, e As EventArgs) _
	Handles ToolStripButtonEraseRec.Click
		Dim strMethodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
		TeamQTrace.TraceDebug(strMethodName)
		ToolStripButtonEraseRec.Enabled = False
		Call prvRequestEraseRecording()
	End Sub

	''' <summary>
	''' The button's Checked state decides whether the recording is marked as saved or unsaved. The
	''' Finally block readjusts the recording buttons, which the click had disabled, even when the
	''' indicate call throws. The exception itself still propagates.
	''' </summary>
	Private Sub ToolStripButtonSaveRec_Click(sender As Object, e As EventArgs) _
	Handles ToolStripButtonSaveRec.Click
		Dim strMethodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
		TeamQTrace.TraceDebug(strMethodName)
		ToolStripButtonSaveRec.Enabled = False
		Try
			If ToolStripButtonSaveRec.Checked = True Then
				Call prvIndicateSaveRecording()
			Else
				Call prvIndicateUnsaveRecording()
			End If

		Finally
			Call prvAdjustCallRecordingToolStripButtons()
		End Try
	End Sub

	''' <summary>
	''' Has no Handles clause. It is attached with AddressOf when the busy drop-down is built on
	''' opening.
	''' </summary>
	Private Sub ToolStripDropDownButtonMakeBusy_Click(sender As Object, e As EventArgs)
		Dim strMethodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
		TeamQTrace.TraceDebug(strMethodName)
		Call prvBusyToolStripDropDownButton_Click(sender, e)
	End Sub
	''' <summary>
	''' Shows the drop-down arrow if any team membership has busy code assignments, and tightens the
	''' separator's left margin from 10 to 4. Example: memberships A with 0 codes and B with 2
	''' codes: A hides the arrow, then B shows it and ends the loop, so the arrow is shown. With no
	''' memberships, neither branch runs and the previous layout stays.
	''' </summary>
	Private Sub prvAdjustToolStripDropDownButtonMakeBusy()
		Dim strMethodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
		TeamQTrace.TraceDebug(strMethodName)
		For Each tm As TeamMembership In m_Agent.Memberships.Values
			If tm.BusyCodeAssignments.Count > 0 Then
				ToolStripDropDownButtonMakeBusy.ShowDropDownArrow = True
				ToolStripSeparator2.Margin = New Padding(4, 0, 10, 0)
				Exit For
			Else
				ToolStripDropDownButtonMakeBusy.ShowDropDownArrow = False
				ToolStripSeparator2.Margin = New Padding(10, 0, 10, 0)
			End If
		Next
	End Sub

	''' <summary>
	''' Both branches clear the current busy code. With the make-busy image, prvMakeBusy gets
	''' Guid.Empty, meaning busy with no specific code. Otherwise the agent returns to its sign-in
	''' status.
	''' </summary>
	Private Sub prvBusyToolStripDropDownButton_Click(sender As Object, e As EventArgs)
		Dim tsb As ToolStripDropDownButton = CType(sender, ToolStripDropDownButton)
		If tsb.ImageKey = IMAGE_KEY_MAKE_BUSY Then
			m_Agent.CurrentBusyCode = Nothing
			Call prvMakeBusy(Guid.Empty)
		Else
			m_Agent.CurrentBusyCode = Nothing
			Call prvUpdateAgentStatus(m_Agent.SigninStatus)
		End If
	End Sub

	''' <summary>
	''' Rebuilt on every open, so the list matches the agent's current busy code assignments.
	''' </summary>
	Private Sub ToolStripDropDownButtonMakeBusy_DropDownOpening(sender As Object, e As EventArgs) _
	Handles ToolStripDropDownButtonMakeBusy.DropDownOpening
		Dim strMethodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
		TeamQTrace.TraceDebug(strMethodName)
		Call prvBuildBusyToolStripMenuItem(Me.ToolStripDropDownButtonMakeBusy, AddressOf Me.ToolStripDropDownButtonMakeBusy_Click)
	End Sub

#End Region


#Region "Supporting menu functions"
	''' <summary>
	''' True when the calls grid has at least one row assigned to AgentID (case-insensitive) other
	''' than the agent's connected call. False when the sign-in status is Unknown. Example:
	''' connected call 42 with rows 42 and 57 both assigned gives True because of 57, while only row
	''' 42 gives False. A ConnectedCallID of 0 excludes no row.
	''' </summary>
	Private Function prvAgentHasAvailableCalls(ByVal AgentID As String) As Boolean
		TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name & " " & AgentID)
		prvAgentHasAvailableCalls = False

		If m_Agent.SigninStatus <> TeamQAgentStatus.Unknown Then
			' The query is deferred. Count runs it once over the current grid rows.
			Dim drList As IEnumerable(Of DataGridViewRow) =
				From row As DataGridViewRow In DataGridViewCalls.Rows
				Where row IsNot Nothing AndAlso
						Not CType(row.Cells("CallID").Value, Integer) = m_Agent.ConnectedCallID AndAlso
						String.Compare(row.Cells("AssignedAgentID").Value.ToString, AgentID, True) = 0
				Select row

			If drList.Count > 0 Then prvAgentHasAvailableCalls = True
		End If

		TeamQTrace.TraceDebug(System.Reflection.MethodBase.GetCurrentMethod().Name & " " & AgentID & " " & prvAgentHasAvailableCalls.ToString)
	End Function

	''' <summary>
	''' A callback counts only if its row is assigned to AgentID and its TeamID maps to one of the
	''' agent's memberships with MakeCalls set. Example: two assigned callbacks, one for a team the
	''' agent does not belong to and one for a team with MakeCalls False, give False.
	''' </summary>
	Private Function prvAgentHasAvailableCallbacks(ByVal AgentID As String) As Boolean
		TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name & " " & AgentID)
		prvAgentHasAvailableCallbacks = False

		If m_Agent.SigninStatus <> TeamQAgentStatus.Unknown Then
			Dim drList As IEnumerable(Of DataGridViewRow) =
				From row As DataGridViewRow In DataGridViewCallbacks.Rows
				Where row IsNot Nothing AndAlso
						String.Compare(row.Cells("AssignedAgentID").Value.ToString, AgentID, True) = 0
				Select row

			If drList.Count > 0 Then
				Dim tm As TeamMembership = Nothing

				For Each dr As DataGridViewRow In drList
					' Rows whose team is not in m_Agent.Memberships are skipped rather than
					' treated as an error.
					If m_Agent.Memberships.TryGetValue(dr.Cells("TeamID").Value.ToString, tm) Then
						If tm.MakeCalls = True Then
							prvAgentHasAvailableCallbacks = True
							Exit For
						End If
					End If
				Next
			End If
		End If

		TeamQTrace.TraceDebug(System.Reflection.MethodBase.GetCurrentMethod().Name & " " & AgentID & " " & prvAgentHasAvailableCallbacks.ToString)
	End Function

	Private Function prvAgentHasConnectedCall(ByVal AgentID As String) As Boolean
		TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name & " " & AgentID)

		' The result depends only on the agent's ConnectedCallID, not on the AgentID argument.
		Return m_Agent.ConnectedCallID <> 0 ' 0 means Not connected.

	End Function

#End Region

End Class
