Imports System.Data.SqlClient
Imports System.Security.Cryptography
Imports System.Security.Permissions
Imports System.Windows.Forms.VisualStyles
Imports System.Xml.Serialization
Imports BELNETIA.TeamQClient

Partial Public Class MainForm

    Inherits System.Windows.Forms.Form

#Region " Private Constants "

#End Region

#Region " Windows Form Designer generated code "

#End Region

#Region " Friend Vars "

#End Region

#Region " Private Forms "

#End Region

#Region " Private Vars "

#End Region

#Region " Private Methods "

#Region " Client UI "

    ''' <summary>
    ''' Sends the selected queued call to another team or to an extension. It does nothing when the
    ''' dialog is cancelled or no target is given.
    ''' </summary>
    Private Sub prvRedirect()
        '//
        '//This routine redirects the selected call to another call center or extension.
        '//
        TeamQTrace.TraceDebug(System.Reflection.MethodBase.GetCurrentMethod.Name)

        Try

            Dim currentCallRow As DataGridViewRow
            currentCallRow = prvGetSelectedVisibleCallGridRow()
            ' Read before the dialog opens: a refresh while it is open rebuilds the grid rows.
            Dim callid As Integer = CInt(currentCallRow.Cells("CallID").Value)
            Dim targetID As String = ""
            ' The dialog is disposed at End Using, so every value needed from it is copied into
            ' targetID inside this block.
            Using RedirectForm As New RedirectForm
                '//
                '//Do not allow EXTENSION redirect for DMA calls.
                '//
                If currentCallRow.Cells("CallType").Value = TeamQCallType.CallType_Dma Then
                    RedirectForm.AllowExtension = False
                End If

                RedirectForm.FromTeamID = CStr(currentCallRow.Cells("TeamID").Value)
                If RedirectForm.ShowDialog() = DialogResult.OK Then
                    If RedirectForm.RadioButtonExtension.Checked Then
                        '//
                        '//Extension is entered in ComboBoxExtension.
                        '//
                        targetID = RedirectForm.ComboBoxExtension.Text
                    Else
                        '//
                        '//TeamID is selected in ComboBoxTeam.
                        '//
                        targetID = CStr(RedirectForm.ComboBoxTeam.SelectedItem.TeamID)
                    End If
                Else
                    targetID = ""
                End If
            End Using

            ' An empty target means the dialog was cancelled or the extension box was left blank.
            ' In both cases no request is sent and no message is shown.
            If targetID.Length > 0 Then
                Dim result As Boolean

                '//
                '//Begin call redirect.
                '//
                prvChangeCursor(Cursors.WaitCursor)
                ' A False result is reported to the user. An exception skips the cursor reset
                ' here, so the Catch block restores the cursor before the common handler shows
                ' anything.
                result = m_objDB.RedirectQueuedCall(callid, m_Agent, targetID)
                prvChangeCursor(Cursors.Default)
                If result = False Then
                    ClientFormGlobals.MessageDialog("Unable to redirect call", "Redirect Call", MessageBoxForm.MessageButtonConstants.OkOnly, MessageBoxForm.MessageIconConstants.Warning)
                End If
            End If

        Catch ex As Exception

            prvChangeCursor(Cursors.Default)
            prvCommonExceptionHandler(ex)

        End Try

    End Sub

    Private Sub prvTakeCall()
        '//
        '//This routine takes the selected call from the queue.
        '//
        TeamQTrace.TraceDebug(System.Reflection.MethodBase.GetCurrentMethod.Name)

        Try

            '//Can only take calls that have a CallState of CallState_Offered.
            Dim result As Boolean
            Dim currentCallRow As DataGridViewRow
            Dim CallID As Integer

            currentCallRow = prvGetSelectedVisibleCallGridRow()
            CallID = CInt(currentCallRow.Cells("CallID").Value)

            '//If the call was taken by anyone, regardless if by this agent or another,
            '//set it as notified so we don't play the WAV again later.
            '//In the SetNotifiedNew() routine, only already queued calls are notified,
            '//not newly arriving calls.
            If Not m_NotifyList.WasNotifiedNew(CallID) Then
                ' This runs before the take request and whatever its result, so a failed take also
                ' stops the new-call sound for this call.
                m_NotifyList.SetNotifiedNew(CallID)
            End If

            '//
            '//Begin take call.
            '//
            prvChangeCursor(Cursors.WaitCursor)
            result = m_objDB.TakeQueuedCall(CallID, m_Agent)
            prvChangeCursor(Cursors.Default)
            If result = False Then
                ' The image key constant doubles as the dialog caption here.
                ClientFormGlobals.MessageDialog("Unable to take call", IMAGE_KEY_TAKE_CALL, MessageBoxForm.MessageButtonConstants.OkOnly, MessageBoxForm.MessageIconConstants.Warning)
            End If

        Catch ex As Exception

            prvChangeCursor(Cursors.Default)
            prvCommonExceptionHandler(ex)

        End Try

    End Sub

    Private Sub prvForceAgentSignout()
        '//
        '//This routine force signs out the selected agent.
        '//

        TeamQTrace.TraceDebug(System.Reflection.MethodBase.GetCurrentMethod.Name)

        Try

            Dim result As Boolean
            Dim agentid As String

            ' If no agent row is current, this throws and the common handler reports it. No
            ' signout request is sent.
            agentid = CStr(DataGridViewAgents.CurrentRow.Cells("AgentID").Value)

            prvChangeCursor(Cursors.WaitCursor)
            ' The signed-on agent's ID goes along as the one performing the signout. A False
            ' result is always shown as a permission refusal.
            result = m_objDB.ForceAgentSignout(agentid, m_Agent.AgentID)
            prvChangeCursor(Cursors.Default)
            If result = False Then
                ClientFormGlobals.MessageDialog("You do not have permission to signout agent " & agentid, "Force Signout", MessageBoxForm.MessageButtonConstants.OkOnly, MessageBoxForm.MessageIconConstants.Warning)
            End If

        Catch ex As Exception

            prvChangeCursor(Cursors.Default)
            prvCommonExceptionHandler(ex)

        End Try

    End Sub

    Private Sub prvTerminateCall()
        '//
        '//This routine terminates the selected call.
        '//
        TeamQTrace.TraceDebug(System.Reflection.MethodBase.GetCurrentMethod.Name)

        Try

            ' The call ID is read before the user confirms, so a refresh meanwhile cannot change it.
            Dim callid As Integer = prvGetSelectedCallID()
            If ClientFormGlobals.MessageDialog("Are you sure that you want to forcibly terminate the call?", "Terminate Call", MessageBoxForm.MessageButtonConstants.YesNo, MessageBoxForm.MessageIconConstants.Question) = DialogResult.Yes Then
                Dim result As Boolean

                prvChangeCursor(Cursors.WaitCursor)
                result = m_objDB.TerminateCall(callid, m_Agent.AgentID)
                prvChangeCursor(Cursors.Default)
                If result = False Then
                    ClientFormGlobals.MessageDialog("Unable to terminate call", "Terminate Call", MessageBoxForm.MessageButtonConstants.OkOnly, MessageBoxForm.MessageIconConstants.Warning)
                End If

            End If

        Catch ex As Exception

            prvChangeCursor(Cursors.Default)
            prvCommonExceptionHandler(ex)

        End Try

    End Sub

    Private Sub prvForceAgentHangup()
    End Sub

    Private Sub prvDisplayCallNotes()
        '//
        '//This routine displays the call note entry form.
        '//
        TeamQTrace.TraceDebug(System.Reflection.MethodBase.GetCurrentMethod.Name)

        Try

            Dim currentCallRow As DataGridViewRow

            currentCallRow = prvGetSelectedVisibleCallGridRow()

            ' Placement and the user and time-offset setup happen only when a new instance is
            ' created. An existing window keeps its position and gets only the new call row below.
            If m_CallNotesForm Is Nothing OrElse m_CallNotesForm.IsDisposed Then
                '//
                '//Call form has not yet been created or has been closed.  Create a new instance
                '//of form and show it.
                '//
                m_CallNotesForm = New CallNotesForm
                m_CallNotesForm.User = m_Agent
                m_CallNotesForm.ServerTimeOffsetSeconds = prvComputeTimeZoneAgnosticOffsetSeconds()

                '//Compute if the call notes form will fit in one of the screens to the right of 
                '//the main form.  If it won't, move it to the closest screen and shrink it to fit.
                Dim pt As Point = New Point(Me.Location.X + Me.Width, Me.Location.Y)
                ' The target point is the main form's top-right corner. Only that point decides
                ' which screen is used; if no screen contains it, Windows picks the location.
                Dim foundScreen As Boolean = False
                Dim screenContainingPoint As Screen = Nothing
                '//Search for a screen that contains pt.
                For Each scr As Screen In Screen.AllScreens
                    If scr.Bounds.Contains(pt.X, pt.Y) Then
                        screenContainingPoint = scr
                        foundScreen = True
                        Exit For
                    End If
                Next
                If foundScreen = True Then
                    '//If the call notes form won't fit entirely on screen, we may need to
                    '//shift it to the left a SMALL amount.
                    Dim tryRight As Integer = pt.X + m_CallNotesForm.Width
                    ' Only the right edge is tested, at the same Y. The form's height is not
                    ' checked against the screen.
                    If screenContainingPoint.Bounds.Contains(tryRight, pt.Y) = False Then
                        '//Try moving call notes form to the left in order for it to fit
                        '//on screen.
                        Dim adjustmentNeeded As Integer = tryRight - screenContainingPoint.Bounds.Right
                        ' Worked example: the point is at X=900, the notes form is 1200 wide and
                        ' the screen's right edge is 1920. That gives tryRight=2100 and
                        ' adjustmentNeeded=180. With a minimum width of 900, there is 300 of width
                        ' to give up, so the form shrinks to 1020.
                        Dim maxRightGivingUpWidth As Integer = m_CallNotesForm.Width - m_CallNotesForm.MinimumSize.Width
                        ' Shrinking is preferred while the width stays at or above
                        ' MinimumSize.Width. Otherwise the width is kept and the form moves left
                        ' by the whole overflow, which can place it over the main form.
                        If ((maxRightGivingUpWidth - adjustmentNeeded) >= 0) Then
                            '//Size of call notes form can shrink adjustmentNeeded and it will still
                            '//be above the minimum width.
                            m_CallNotesForm.Width = m_CallNotesForm.Width - adjustmentNeeded
                        Else
                            '//Must move call notes form to the left to allow it to fit horizontally
                            '//on screen.
                            pt.X = pt.X - adjustmentNeeded
                        End If
                    End If
                    '//
                    '//Finally, show the call notes form at the found location.
                    '//
                    m_CallNotesForm.StartPosition = FormStartPosition.Manual
                    ' DesktopLocation only takes effect because StartPosition is Manual. It must
                    ' be set before Show.
                    m_CallNotesForm.DesktopLocation = pt
                Else
                    '//
                    '//Finally, show the call notes form at the default Windows location.
                    '//
                    m_CallNotesForm.StartPosition = FormStartPosition.WindowsDefaultLocation
                End If
                ' Showing with Me as owner keeps the notes window above the main form and
                ' minimizes it along with it.
                m_CallNotesForm.Show(Me)
            End If

            ' Set on every call, for new and reused windows alike, so the notes always follow the
            ' currently selected call row.
            m_CallNotesForm.CallDataGridViewRow = currentCallRow

            ' A minimized window would not come forward with BringToFront alone, so it is restored
            ' first.
            If m_CallNotesForm.WindowState = FormWindowState.Minimized Then
                m_CallNotesForm.WindowState = FormWindowState.Normal
            End If
            m_CallNotesForm.BringToFront()

        Catch ex As Exception

            prvCommonExceptionHandler(ex)

        End Try

    End Sub

    Private Sub prvRingAgent()
        '//
        '//This routine shows the extension at which an agent can be called.
        '//
        TeamQTrace.TraceDebug(System.Reflection.MethodBase.GetCurrentMethod.Name)

        Try

            Dim agentid As String
            Dim agentPhone As String

            agentid = CStr(DataGridViewAgents.CurrentRow.Cells("AgentID").Value)
            agentPhone = CStr(DataGridViewAgents.CurrentRow.Cells("AgentPhone").Value)
            MessageBox.Show("Call agent " & agentid & " at " & agentPhone)

        Catch ex As Exception

            prvCommonExceptionHandler(ex)

        End Try

    End Sub

    ''' <summary>
    ''' Cursor.Current holds only until the UI thread next processes messages. The wait cursor
    ''' therefore covers the synchronous server call between the two calls to this routine. Hide and
    ''' Show are paired so the cursor display count stays balanced.
    ''' </summary>
    Private Sub prvChangeCursor(ByVal newCursor As Cursor)

        Cursor.Hide()
        Cursor.Current = newCursor
        Cursor.Show()

    End Sub

    Private Sub prvRequestStartRecording()
        '//
        '//This routine sends a request to the server to setup recording on the call.
        '//
        TeamQTrace.TraceDebug(System.Reflection.MethodBase.GetCurrentMethod.Name)

        Try

            prvChangeCursor(Cursors.WaitCursor)
            ' Every recording request targets the agent's connected call, not the row selected in
            ' the grid.
            prvProtectedUpdateCallRecordingStatus(m_Agent.ConnectedCallID, TeamQCallRecordingStatus.Recording_Requested, Nothing)
            prvChangeCursor(Cursors.Default)

        Catch ex As Exception

            prvChangeCursor(Cursors.Default)
            prvCommonExceptionHandler(ex)

        End Try
    End Sub

    Private Sub prvRequestResumeRecording()
        '//
        '//This routine sends a request to the server to resume recording on the call.
        '//
        TeamQTrace.TraceDebug(System.Reflection.MethodBase.GetCurrentMethod.Name)

        Try

            prvChangeCursor(Cursors.WaitCursor)
            prvProtectedUpdateCallRecordingStatus(m_Agent.ConnectedCallID, TeamQCallRecordingStatus.Recording_Resume_Requested, Nothing)
            prvChangeCursor(Cursors.Default)

        Catch ex As Exception

            prvChangeCursor(Cursors.Default)
            prvCommonExceptionHandler(ex)

        End Try
    End Sub

    Private Sub prvRequestPauseRecording()
        '//
        '//This routine sends a request to the server to pause recording on the call.
        '//
        TeamQTrace.TraceDebug(System.Reflection.MethodBase.GetCurrentMethod.Name)

        Try

            prvChangeCursor(Cursors.WaitCursor)
            prvProtectedUpdateCallRecordingStatus(m_Agent.ConnectedCallID, TeamQCallRecordingStatus.Recording_Pause_Requested, Nothing)
            prvChangeCursor(Cursors.Default)

        Catch ex As Exception

            prvChangeCursor(Cursors.Default)
            prvCommonExceptionHandler(ex)

        End Try
    End Sub

    Private Sub prvRequestEraseRecording()
        '//
        '//This routine sends a request to the server to erase any recording on the call.
        '//
        TeamQTrace.TraceDebug(System.Reflection.MethodBase.GetCurrentMethod.Name)

        ' With no GUID found for the connected call, the user is not asked and no erase request is
        ' sent.
        Dim CallGuid As Guid = Guid.Empty
        If prvTrySelectCallGuid(m_Agent.ConnectedCallID, CallGuid) Then
            If ClientFormGlobals.MessageDialog("Erase call recording?", "Erase Recording", MessageBoxForm.MessageButtonConstants.YesNo, MessageBoxForm.MessageIconConstants.Question, , True) = System.Windows.Forms.DialogResult.Yes Then
                '//
                '//Cursor agent selects Yes to erase call recording.
                '//
                Try

                    prvChangeCursor(Cursors.WaitCursor)
                    prvProtectedUpdateCallRecordingStatus(m_Agent.ConnectedCallID, TeamQCallRecordingStatus.Recording_Remove_Requested, Nothing)
                    prvChangeCursor(Cursors.Default)

                Catch ex As Exception

                    prvChangeCursor(Cursors.Default)
                    prvCommonExceptionHandler(ex)

                End Try

            End If
        End If

    End Sub

    Private Sub prvIndicateSaveRecording()
        '//
        '//This routine indicates that the recording should be saved.
        '//
        TeamQTrace.TraceDebug(System.Reflection.MethodBase.GetCurrentMethod.Name)

        Try

            prvChangeCursor(Cursors.WaitCursor)

            ' The server status is updated before the local grid value. If the server update
            ' throws, RecSaveRecording is left unchanged.
            Call prvProtectedUpdateCallRecordingSaveStatus(m_Agent.ConnectedCallID, True)
            Call prvUpdateCallRecordBooleanValue(m_Agent.ConnectedCallID, "RecSaveRecording", True)

            prvChangeCursor(Cursors.Default)

        Catch ex As Exception

            prvChangeCursor(Cursors.Default)
            prvCommonExceptionHandler(ex)

        End Try
    End Sub

    Private Sub prvIndicateUnsaveRecording()
        '//
        '//This routine indicates that the recording should not be saved.
        '//
        TeamQTrace.TraceDebug(System.Reflection.MethodBase.GetCurrentMethod.Name)

        Try

            prvChangeCursor(Cursors.WaitCursor)

            ' This uses the same order as saving: server first, then the local RecSaveRecording
            ' value.
            Call prvProtectedUpdateCallRecordingSaveStatus(m_Agent.ConnectedCallID, False)
            Call prvUpdateCallRecordBooleanValue(m_Agent.ConnectedCallID, "RecSaveRecording", False)

            prvChangeCursor(Cursors.Default)

        Catch ex As Exception

            prvChangeCursor(Cursors.Default)
            prvCommonExceptionHandler(ex)

        End Try
    End Sub


#End Region


    ''' <summary>
    ''' Clicking the bare form clears the current cell in all three grids, so none of them keeps a
    ''' selection.
    ''' </summary>
    Private Sub MainForm_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Click

        DataGridViewCalls.CurrentCell = Nothing
        DataGridViewAgents.CurrentCell = Nothing
        DataGridViewCallbacks.CurrentCell = Nothing

    End Sub


    Private Sub MainForm_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name & " Key=" & e.KeyCode.ToString())

        ' This key reaches the form even when a grid has focus because KeyPreview is set to True
        ' in Load.
        If e.KeyCode = Keys.F5 Then
            prvRefreshVisibleGrid()
        End If

    End Sub

#End Region

    ''' <summary>
    ''' The settings upgrade runs first so that every My.Settings value read below is already
    ''' upgraded. Tracing starts before the first trace call.
    ''' </summary>
    Private Sub MainForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        '//Upgrade the settings. This is only done once.
        prvUpgradeSettingsCheck()

        '//Start tracing for application.
        prvStartTracing()

        TeamQTrace.TraceEvent(System.Reflection.MethodBase.GetCurrentMethod.Name)
        TeamQTrace.TraceEvent("OS Version: " & Environment.OSVersion.ToString)
        TeamQTrace.TraceEvent("Culture: " & Globalization.CultureInfo.CurrentCulture.EnglishName)
        TeamQTrace.TraceEvent("Timezone: " & TimeZone.CurrentTimeZone.StandardName)
        TeamQTrace.TraceEvent("Assembly Version: " & My.Application.Info.Version.ToString())

        m_companyName = ClientFormGlobals.GetCompanyName()
        m_platformName = ClientFormGlobals.GetPlatformName()
        m_platformFullName = ClientFormGlobals.GetPlatformFullName()
        m_productName = ClientFormGlobals.GetProductName()
        m_productFullName = ClientFormGlobals.GetProductFullName()
        m_productVersion = ClientFormGlobals.GetProductVersion()

        TeamQTrace.TraceEvent("Product Version: " & m_productVersion)

        m_NotifyList = New CCallNotifications
        m_SoundPlayerNewCall = New System.Media.SoundPlayer
        m_SoundPlayerThreshold = New System.Media.SoundPlayer
        m_UIPermissionAllWindows = New UIPermission(UIPermissionWindow.AllWindows)

#Region " Set form configuration from UserSettings "

        '//Make sure we'll get KeyDown and KeyPress events.
        KeyPreview = True

        '//Restore the size of the form.
        Size = My.Settings.FormSize

        '//Set the form title.
        Text = m_productName

        '//Restore form location.
        Dim tmpPoint As Point = CType(My.Settings.StartupLocation, Point)
        ' (0,0) counts as "no saved location". A window really saved at the screen origin
        ' therefore also opens at the Windows default location.
        If tmpPoint.Equals(New Point(0, 0)) Then
            '//Permit Windows to set default location.
            StartPosition = FormStartPosition.WindowsDefaultLocation
        Else
            tmpPoint = My.Settings.StartupLocation
            '//
            '//Determine if the point is within a screen boundary.
            Dim showAtMovedMousePosition As Boolean = False
            For Each s As Screen In Screen.AllScreens
                ' Only the saved top-left corner is tested against the screens. A window whose
                ' corner is on screen can still extend past the screen edge.
                If s.Bounds.Contains(tmpPoint.X, tmpPoint.Y) Then
                    showAtMovedMousePosition = True
                    Exit For
                End If
            Next
            If showAtMovedMousePosition = True Then
                '//
                '//Set the startup location to the desktop location desired.
                '//
                StartPosition = FormStartPosition.Manual
                DesktopLocation = tmpPoint
            Else
                '//Permit Windows to set default location.
                StartPosition = FormStartPosition.WindowsDefaultLocation
            End If
        End If

        ' Every strip and toolstrip panel gets the same render mode, so classic and XP styling are
        ' never mixed.
        If My.Settings.EnableXPVisualStyles = False Then
            '//
            '//Set the menu and toolstrip style to Classic (System).
            '//
            MenuStrip.RenderMode = ToolStripRenderMode.System
            With ToolStripContainer1
                .BottomToolStripPanel.RenderMode = ToolStripRenderMode.System
                .ContentPanel.RenderMode = ToolStripRenderMode.System
                .LeftToolStripPanel.RenderMode = ToolStripRenderMode.System
                .RightToolStripPanel.RenderMode = ToolStripRenderMode.System
                .TopToolStripPanel.RenderMode = ToolStripRenderMode.System
            End With
            ToolStripStandard.RenderMode = ToolStripRenderMode.System
            ToolStripCallRecording.RenderMode = ToolStripRenderMode.System
            StatusStrip.RenderMode = ToolStripRenderMode.System
        Else
            '//
            '//Set the menu and toolstrip style to XP.
            MenuStrip.RenderMode = ToolStripRenderMode.ManagerRenderMode
            With ToolStripContainer1
                .BottomToolStripPanel.RenderMode = ToolStripRenderMode.ManagerRenderMode
                .ContentPanel.RenderMode = ToolStripRenderMode.ManagerRenderMode
                .LeftToolStripPanel.RenderMode = ToolStripRenderMode.ManagerRenderMode
                .RightToolStripPanel.RenderMode = ToolStripRenderMode.ManagerRenderMode
                .TopToolStripPanel.RenderMode = ToolStripRenderMode.ManagerRenderMode
            End With
            ToolStripStandard.RenderMode = ToolStripRenderMode.ManagerRenderMode
            ToolStripCallRecording.RenderMode = ToolStripRenderMode.ManagerRenderMode
            StatusStrip.RenderMode = ToolStripRenderMode.ManagerRenderMode
        End If
        ' Under Mono an auto-sized top panel is one row high once both tool strips would fit side
        ' by side, so the Recording strip went under the tabs; unsized, it takes its rows' height.
        If Type.GetType("Mono.Runtime") IsNot Nothing Then ToolStripContainer1.TopToolStripPanel.AutoSize = False

        '//Set up Help.
        m_FormHelpProvider = New HelpProvider
        With m_FormHelpProvider
            ' The help file name is relative, so it resolves against the current working
            ' directory. The same applies to the existence check below.
            .HelpNamespace = "TeamQDesktop.chm"
            .SetHelpNavigator(Me, HelpNavigator.TopicId)
            .SetHelpKeyword(Me, "1000")
            .SetShowHelp(Me, True)
            .SetHelpNavigator(DataGridViewAgents, HelpNavigator.TopicId)
            .SetHelpKeyword(DataGridViewAgents, "1210")
            .SetShowHelp(DataGridViewAgents, True)
            .SetHelpNavigator(DataGridViewCalls, HelpNavigator.TopicId)
            .SetHelpKeyword(DataGridViewCalls, "1200")
            .SetShowHelp(DataGridViewCalls, True)
        End With

        '//Setup application icon.
        If My.Settings.ToolStripStyle = 0 Then
            Me.Icon = My.Resources.CM_Notify_None
        Else
            Me.Icon = My.Resources.Classic_Notify_None
        End If

        '//Check the Help menu.
        If Not My.Computer.FileSystem.FileExists("TeamQDesktop.chm") Then
            HelpTopicsToolStripMenuItem.Enabled = False
        End If

        '//Setup timer refresh intervals.
        With GridRefreshTimer
            .Enabled = False
            ' Timer intervals are in milliseconds and must be greater than zero, so a zero or
            ' negative setting throws here.
            .Interval = My.Settings.GridRefreshInterval
        End With
        With ServerReconnectTimer
            .Enabled = False
            ' Timers are created disabled. 100 ms gives a reconnect attempt almost immediately
            ' once this timer is enabled.
            .Interval = 100
        End With
        With AgentStatusTimer
            .Enabled = False
            ' 90000 ms is 90 seconds between agent status checks.
            .Interval = 90000
        End With
        With ServerTimeRefreshTimer
            .Enabled = False
            .Interval = My.Settings.ServerTimeRefreshInterval
        End With

        '//Load toolstrip manager settings (not the toolstrips themselves). This code
        '//must follow the toolstrip setup code and it must follow setting the form
        '//size and location code.
        ToolStripManager.LoadSettings(Me)

        '//Set up the data refresh semaphore.
        m_DataRefreshSem = New System.Threading.SemaphoreSlim(1)
#End Region

#Region " Initialize Main Client Form Behavior "

        prvInitializeNotificationIcon()
        prvInitializeStandardToolStripButtons()
        prvInitializeCallRecordingToolStripButtons()
        prvConfigureGridSettings()
        ' Restoring the grid columns happens before the width and order handlers are attached
        ' below, so the restore itself does not trigger a save of the settings.
        prvRestoreGridSettings()

        '//
        '//It is possible that the grid column settings are zero length.
        '//This condition is fixed by writing the current column settings to user.config.
        '//
        If (My.Settings.CallsGridColumnSettings.Length = 0) Then
            '//Unconditionally save the column settings.
            Call prvSaveGridSettings()
        End If

        '//
        '//Initialize Envision
        '//
        _envisionInitialize()

        '//
        '//Add column width and change handlers.
        '//These handlers are used to store the desired user grid settings to the
        '//application user settings file.
        '//
        RemoveHandler DataGridViewAgents.ColumnDisplayIndexChanged, AddressOf DataGridViewAgents_ColumnDisplayIndexChanged
        ' Each handler is removed before it is added, so it stays attached exactly once. Removing
        ' a handler that is not attached has no effect.
        RemoveHandler DataGridViewAgents.ColumnWidthChanged, AddressOf DataGridViewAgents_ColumnWidthChanged
        RemoveHandler DataGridViewCalls.ColumnDisplayIndexChanged, AddressOf DataGridViewCalls_ColumnDisplayIndexChanged
        RemoveHandler DataGridViewCalls.ColumnWidthChanged, AddressOf DataGridViewCalls_ColumnWidthChanged
        RemoveHandler DataGridViewCallbacks.ColumnDisplayIndexChanged, AddressOf DataGridViewCalls_ColumnDisplayIndexChanged
        RemoveHandler DataGridViewCallbacks.ColumnWidthChanged, AddressOf DataGridViewCalls_ColumnWidthChanged
        AddHandler DataGridViewAgents.ColumnDisplayIndexChanged, AddressOf DataGridViewAgents_ColumnDisplayIndexChanged
        AddHandler DataGridViewAgents.ColumnWidthChanged, AddressOf DataGridViewAgents_ColumnWidthChanged
        AddHandler DataGridViewCalls.ColumnDisplayIndexChanged, AddressOf DataGridViewCalls_ColumnDisplayIndexChanged
        AddHandler DataGridViewCalls.ColumnWidthChanged, AddressOf DataGridViewCalls_ColumnWidthChanged
        AddHandler DataGridViewCallbacks.ColumnDisplayIndexChanged, AddressOf DataGridViewCalls_ColumnDisplayIndexChanged
        AddHandler DataGridViewCallbacks.ColumnWidthChanged, AddressOf DataGridViewCalls_ColumnWidthChanged

        '//Set the visibility of the standard toolstrip buttons.
        ToolStripStandard.Visible = My.Settings.ViewToolStrip
        ViewToolStripsStandardMenuItem.Checked = My.Settings.ViewToolStrip
        ToolStripCallRecording.Visible = My.Settings.ViewCallRecordingToolStrip
        ViewToolStripsCallRecordingMenuItem.Checked = My.Settings.ViewCallRecordingToolStrip

        ' Client state and notifications are set last, after the grids, toolstrips and timers
        ' exist.
        prvSetClientState()
        prvResetNotifications()

#End Region

    End Sub

    ''' <summary>
    ''' Returns the stored connection string with its Password value decrypted. The saved setting
    ''' itself stays encrypted.
    ''' </summary>
    Private Function prvGetDecryptedConnectionString() As String

        '//
        '//Get encrypted connection string from applicaiton settings.
        '//

        Dim objEncrypter As New Crypto3Des("")
        Dim objConnBuilder As New SqlConnectionStringBuilder()

        ' The builder parses the stored string, so a malformed setting throws here.
        objConnBuilder.ConnectionString = My.Settings.DBConnectionString

        '//
        '//Decrypt the password, if it exists, so that we can use it.
        '//
        With objConnBuilder
            Dim dbPassword As String
            If .ContainsKey("Password") Then
                dbPassword = .Item("Password").ToString
                If dbPassword.Length > 0 Then
                    ' An empty or missing password is left as is. Only a non-empty value is passed
                    ' to DecryptData.
                    .Item("Password") = objEncrypter.DecryptData(dbPassword)
                End If
            End If
        End With

        ' The rebuilt string contains the password in plain text.
        Return objConnBuilder.ConnectionString

    End Function

    ''' <summary>
    ''' Logon runs here rather than in Load so the main window is already visible behind the logon
    ''' prompt.
    ''' </summary>
    Private Sub MainForm_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Shown

        TeamQTrace.TraceEvent(System.Reflection.MethodBase.GetCurrentMethod.Name)

        '//Auto sign-on if enabled.
        If My.Settings.ShowLogonOnStartup AndAlso My.Settings.CXUserMailbox.Length > 0 Then
            ' Auto logon happens only when it is enabled and a mailbox is saved. An empty mailbox
            ' skips it.
            prvAgentLogon()
        End If

    End Sub

End Class
