' Maps agent and call state onto the form's look, and reads single values for a call out of the
' in-memory call-queue table. The icon setters and the reconnect routine both depend on
' m_Agent.Status. They are meant to run after the status is set, so that a Reconnecting agent gets
' the "Unavailable" icon variant. The row-style helpers each copy a row's current style and change
' only one concern, either fore color and font or back color, so the two kinds can be layered on
' one row. The lookup functions all filter m_CallQueueDataTable by CallID and swallow errors,
' falling back to a default value or a False result.
Imports BELNETIA.TeamQClient
Imports System.Configuration
Imports System.Data.SqlClient
Imports System.Reflection

Partial Public Class MainForm
    Inherits Form


#Region "Private Properties"

    ''' <summary>
    ''' Picks the warning icon set from the ToolStripStyle setting (0 selects the CM images, any
    ''' other value the Classic images). The listed agent statuses select the "Unavailable" variant.
    ''' The same icon is put on both the tray NotificationIcon and the form.
    ''' </summary>
    Private Sub prvSetIconWarning()
        TeamQTrace.TraceVerbose(MethodInfo.GetCurrentMethod.Name)
        If My.Settings.ToolStripStyle = 0 Then
            Select Case m_Agent.Status
                Case TeamQAgentStatus.WrapUp,
                    TeamQAgentStatus.Reconnecting,
                    TeamQAgentStatus.Forced,
                    TeamQAgentStatus.Reconnecting
                    Me.NotificationIcon.Icon = My.Resources.CM_Notify_Warning_Unavailable
                    Me.Icon = My.Resources.CM_Notify_Warning_Unavailable
                Case Else
                    Me.NotificationIcon.Icon = My.Resources.CM_Notify_Warning
                    Me.Icon = My.Resources.CM_Notify_Warning
            End Select
        Else
            Select Case m_Agent.Status
                Case TeamQAgentStatus.WrapUp,
                    TeamQAgentStatus.Reconnecting,
                    TeamQAgentStatus.Forced,
                    TeamQAgentStatus.Reconnecting
                    Me.NotificationIcon.Icon = My.Resources.Classic_Notify_Warning_Unavailable
                    Me.Icon = My.Resources.Classic_Notify_Warning_Unavailable
                Case Else
                    Me.NotificationIcon.Icon = My.Resources.Classic_Notify_Warning
                    Me.Icon = My.Resources.Classic_Notify_Warning
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Mirrors prvSetIconWarning with the error images. prvInitiateDatabaseReconnect calls it after
    ''' setting the status to Reconnecting, which is one of the listed cases, so a lost connection
    ''' shows the error-unavailable icon.
    ''' </summary>
    Private Sub prvSetIconError()
        TeamQTrace.TraceVerbose(MethodInfo.GetCurrentMethod.Name)
        If My.Settings.ToolStripStyle = 0 Then
            Select Case m_Agent.Status
                Case TeamQAgentStatus.WrapUp,
                    TeamQAgentStatus.Reconnecting,
                    TeamQAgentStatus.Forced,
                    TeamQAgentStatus.Reconnecting
                    Me.NotificationIcon.Icon = My.Resources.CM_Notify_Error_Unavailable
                    Me.Icon = My.Resources.CM_Notify_Error_Unavailable
                Case Else
                    Me.NotificationIcon.Icon = My.Resources.CM_Notify_Error
                    Me.Icon = My.Resources.CM_Notify_Error
            End Select
        Else
            Select Case m_Agent.Status
                Case TeamQAgentStatus.WrapUp,
                    TeamQAgentStatus.Reconnecting,
                    TeamQAgentStatus.Forced,
                    TeamQAgentStatus.Reconnecting
                    Me.NotificationIcon.Icon = My.Resources.Classic_Notify_Error_Unavailable
                    Me.Icon = My.Resources.Classic_Notify_Error_Unavailable
                Case Else
                    Me.NotificationIcon.Icon = My.Resources.Classic_Notify_Error
                    Me.Icon = My.Resources.Classic_Notify_Error
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Dialogs are centered on this form, except when it is minimized: then they are centered on
    ''' the screen, since a minimized form has no on-screen area to center over.
    ''' </summary>
    Private Function prvGetFormStartPosition() As FormStartPosition
        Dim _StartPosition As FormStartPosition = FormStartPosition.CenterParent

        If Me.WindowState = FormWindowState.Minimized Then
            _StartPosition = FormStartPosition.CenterScreen
        End If

        Return _StartPosition
    End Function

    ''' <summary>
    ''' Only the grid on the selected tab is reloaded; any tab other than TabPageAgents counts as
    ''' the call queue. Each refresh runs only when its dependency object exists. Its OnChange
    ''' handler is detached first, and the refresh routine is then called with True.
    ''' </summary>
    Private Sub prvRefreshVisibleGrid()
        Try
            If Me.TabControl.SelectedTab Is Me.TabPageAgents Then
                If Not (m_AgentsDependency Is Nothing) Then
                    RemoveHandler m_AgentsDependency.OnChange, AddressOf AgentsDependency_OnChange
                    prvRefreshAgentGridData(True)
                End If
            Else
                If Not (m_CallQueueDependency Is Nothing) Then
                    RemoveHandler m_CallQueueDependency.OnChange, AddressOf CallQueueDependency_OnChange
                    prvRefreshCallQueueGridData(True)
                End If
            End If
        Catch ex As Exception
            ' On any refresh failure the user sees the message. A reconnect starts only if the
            ' connection is now Closed, so an error on an open connection just leaves the grid as
            ' it was.
            ClientFormGlobals.MessageDialog(ex.Message, "Data Refresh Error", MessageBoxForm.MessageButtonConstants.OkOnly, MessageBoxForm.MessageIconConstants.Warning, FormStartPosition.CenterParent, False)
            If m_objDB.Connection.State = ConnectionState.Closed Then
                prvInitiateDatabaseReconnect()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Each row style helper builds a new style from the row's current DefaultCellStyle, so
    ''' properties it does not touch (such as a highlight BackColor) carry over. Resetting Font to
    ''' the grid default undoes any italic left by the signed-out or pending styles.
    ''' </summary>
    Private Sub prvSetGridRowCellStyleAgentConnected(RowIndex As Integer)
        Dim _Style As New DataGridViewCellStyle(Me.DataGridViewAgents.Rows(RowIndex).DefaultCellStyle)
        With _Style
            .ForeColor = Color.Green
            .SelectionForeColor = Color.Green
            .Font = Me.DataGridViewAgents.DefaultCellStyle.Font
        End With
        Me.DataGridViewAgents.Rows(RowIndex).DefaultCellStyle = _Style
    End Sub

    Private Sub prvSetGridRowCellStyleAgentUnavailable(RowIndex As Integer)
        Dim _Style As New DataGridViewCellStyle(Me.DataGridViewAgents.Rows(RowIndex).DefaultCellStyle)
        With _Style
            .ForeColor = Color.Red
            .SelectionForeColor = Color.Red
            .Font = Me.DataGridViewAgents.DefaultCellStyle.Font
        End With
        Me.DataGridViewAgents.Rows(RowIndex).DefaultCellStyle = _Style
    End Sub

    ''' <summary>
    ''' Restores the grid's default fore colors and font while keeping the row's back colors, so a
    ''' row leaving the connected, unavailable or signed-out state keeps any highlight.
    ''' </summary>
    Private Sub prvSetGridRowCellStyleAgentDefault(RowIndex As Integer)
        Dim _Style As New DataGridViewCellStyle(Me.DataGridViewAgents.Rows(RowIndex).DefaultCellStyle)
        With _Style
            .ForeColor = Me.DataGridViewAgents.DefaultCellStyle.ForeColor
            .SelectionForeColor = Me.DataGridViewAgents.DefaultCellStyle.SelectionForeColor
            .Font = Me.DataGridViewAgents.DefaultCellStyle.Font
        End With
        Me.DataGridViewAgents.Rows(RowIndex).DefaultCellStyle = _Style
    End Sub

    ''' <summary>
    ''' Cache for the italic font shared by signed-out and pending rows. The base field records
    ''' which font the italic one was derived from.
    ''' </summary>
    Private m_ItalicRowFont As Font
    Private m_ItalicRowFontBase As Font

    ''' <summary>
    ''' A new italic Font is built only when none is cached or the base font is a different object
    ''' (a reference comparison, not an equality check). Repeated row styling with the same grid
    ''' font therefore reuses one instance.
    ''' </summary>
    Private Function prvGetItalicRowFont(BaseFont As Font) As Font
        If m_ItalicRowFont Is Nothing OrElse Not (m_ItalicRowFontBase Is BaseFont) Then
            m_ItalicRowFont = New Font(BaseFont, FontStyle.Italic)
            m_ItalicRowFontBase = BaseFont
        End If
        Return m_ItalicRowFont
    End Function

    ''' <summary>
    ''' Signed-out agents are shown greyed (ControlDark) and italic, including when the row is
    ''' selected.
    ''' </summary>
    Private Sub prvSetGridRowCellStyleAgentSignedOut(RowIndex As Integer)
        Dim _Style As New DataGridViewCellStyle(Me.DataGridViewAgents.Rows(RowIndex).DefaultCellStyle)
        With _Style
            .ForeColor = Color.FromKnownColor(KnownColor.ControlDark)
            .SelectionForeColor = Color.FromKnownColor(KnownColor.ControlDark)
            .Font = prvGetItalicRowFont(Me.DataGridViewAgents.DefaultCellStyle.Font)
        End With
        Me.DataGridViewAgents.Rows(RowIndex).DefaultCellStyle = _Style
    End Sub

    ''' <summary>
    ''' The TargetGrid overloads do the same work as the agent-only helpers, for any grid.
    ''' Unavailable maps to red, Connected to green, Pending to grey italic and Waiting to the grid
    ''' defaults.
    ''' </summary>
    Private Sub prvSetGridRowCellStyleUnavailable(ByRef TargetGrid As DataGridView, RowIndex As Integer)
        Dim _Style As New DataGridViewCellStyle(TargetGrid.Rows(RowIndex).DefaultCellStyle)
        With _Style
            .ForeColor = Color.Red
            .SelectionForeColor = Color.Red
            .Font = TargetGrid.DefaultCellStyle.Font
        End With
        TargetGrid.Rows(RowIndex).DefaultCellStyle = _Style
    End Sub

    Private Sub prvSetGridRowCellStyleConnected(ByRef TargetGrid As DataGridView, RowIndex As Integer)
        Dim _Style As New DataGridViewCellStyle(TargetGrid.Rows(RowIndex).DefaultCellStyle)
        With _Style
            .ForeColor = Color.Green
            .SelectionForeColor = Color.Green
            .Font = TargetGrid.DefaultCellStyle.Font
        End With
        TargetGrid.Rows(RowIndex).DefaultCellStyle = _Style
    End Sub

    Private Sub prvSetGridRowCellStylePending(ByRef TargetGrid As DataGridView, RowIndex As Integer)
        Dim _Style As New DataGridViewCellStyle(TargetGrid.Rows(RowIndex).DefaultCellStyle)
        With _Style
            .ForeColor = Color.FromKnownColor(KnownColor.ControlDark)
            .SelectionForeColor = Color.FromKnownColor(KnownColor.ControlDark)
            .Font = prvGetItalicRowFont(TargetGrid.DefaultCellStyle.Font)
        End With
        TargetGrid.Rows(RowIndex).DefaultCellStyle = _Style
    End Sub

    Private Sub prvSetGridRowCellStyleWaiting(ByRef TargetGrid As DataGridView, RowIndex As Integer)
        Dim _Style As New DataGridViewCellStyle(TargetGrid.Rows(RowIndex).DefaultCellStyle)
        With _Style
            .ForeColor = TargetGrid.DefaultCellStyle.ForeColor
            .SelectionForeColor = TargetGrid.DefaultCellStyle.SelectionForeColor
            .Font = TargetGrid.DefaultCellStyle.Font
        End With
        TargetGrid.Rows(RowIndex).DefaultCellStyle = _Style
    End Sub

    ''' <summary>
    ''' Back color only: fore color and font come along unchanged from the row's current style. The
    ''' style is replaced only when the back color actually differs, so calling this on every
    ''' refresh for an already highlighted row does nothing.
    ''' </summary>
    Private Sub prvSetGridRowCellStyleHighlight(ByRef TargetGrid As DataGridView, RowIndex As Integer, EnableHighlight As Boolean)
        'Highlight Waiting, PBX Connected, and Talking Rows
        If EnableHighlight Then
            If Not TargetGrid.Rows(RowIndex).DefaultCellStyle.BackColor = Color.LightYellow Then
                'Select New database row... highlight color
                Dim _Style As New DataGridViewCellStyle(TargetGrid.Rows(RowIndex).DefaultCellStyle)
                With _Style
                    .BackColor = Color.LightYellow
                    .SelectionBackColor = Color.PeachPuff
                End With
                TargetGrid.Rows(RowIndex).DefaultCellStyle = _Style
            End If
        Else
            ' Turning the highlight off restores both back colors from the grid default style.
            ' Rows already at the default back color are left alone.
            If Not (TargetGrid.Rows(RowIndex).DefaultCellStyle.BackColor = TargetGrid.DefaultCellStyle.BackColor) Then
                'Return to known backcolor
                Dim _Style As New DataGridViewCellStyle(TargetGrid.Rows(RowIndex).DefaultCellStyle)
                With _Style
                    .BackColor = TargetGrid.DefaultCellStyle.BackColor
                    .SelectionBackColor = TargetGrid.DefaultCellStyle.SelectionBackColor
                End With
                TargetGrid.Rows(RowIndex).DefaultCellStyle = _Style
            End If
        End If
    End Sub

    ''' <summary>
    ''' Works like prvSetGridRowCellStyleHighlight, but the "off" state is a fixed Honeydew with
    ''' PaleTurquoise selection rather than the grid default. A row cleared here therefore stays
    ''' tinted.
    ''' </summary>
    Private Sub prvSetGridRowCellStyleHighlightCallback(ByRef TargetGrid As DataGridView, RowIndex As Integer, Optional EnableHighlight As Boolean = True)
        'Highlight PBX Callback Rows
        If EnableHighlight Then
            If Not (TargetGrid.Rows(RowIndex).DefaultCellStyle.BackColor = Color.MistyRose) Then
                'Select PBX Callback highlight color
                Dim _Style As New DataGridViewCellStyle(TargetGrid.Rows(RowIndex).DefaultCellStyle)
                With _Style
                    .BackColor = Color.MistyRose
                    .SelectionBackColor = Color.DarkSalmon
                End With
                TargetGrid.Rows(RowIndex).DefaultCellStyle = _Style
            End If
        Else
            If Not (TargetGrid.Rows(RowIndex).DefaultCellStyle.BackColor = Color.Honeydew) Then
                'Return to known color
                Dim _Style As New DataGridViewCellStyle(TargetGrid.Rows(RowIndex).DefaultCellStyle)
                With _Style
                    .BackColor = Color.Honeydew
                    .SelectionBackColor = Color.PaleTurquoise
                End With
                TargetGrid.Rows(RowIndex).DefaultCellStyle = _Style
            End If
        End If
    End Sub

    ''' <summary>
    ''' The trace level comes from the ClientTraceLevel setting cast to the enum. Writing starts,
    ''' under the per-user local app-data folder, only when that level is above NoTrace.
    ''' </summary>
    Private Sub prvStartTracing()
        TeamQTrace.TraceLevel = CType(My.Settings.ClientTraceLevel, TeamQTrace.TraceLevelConstants)
        If TeamQTrace.TraceLevel > TeamQTrace.TraceLevelConstants.NoTrace Then
            TeamQTrace.TraceStart(Application.LocalUserAppDataPath)
        End If
    End Sub

    ''' <summary>
    ''' Runs the upgrade once per settings store, gated on SettingsUpgraded being False.
    ''' </summary>
    Private Sub prvUpgradeSettingsCheck()
        'MS Solution: The property SettingsUpgraded in the Settings file was introduced. It defaults to false for all
        'versions of the code, except the latest one in which we wish to upgrade. The only code in this version of the
        'application is:
        Try

            If Not My.Settings.SettingsUpgraded Then
                Dim _PreviousUpgradeState As Boolean
                Dim _PreviousSettingsVersion As Integer
                Try
                    ' Previous values are read before Upgrade() copies the old settings in. A
                    ' property absent from the old version throws
                    ' SettingsPropertyNotFoundException, which falls back to False or 0.
                    _PreviousUpgradeState = CType(My.Settings.GetPreviousVersion("SettingsUpgraded"), Boolean)
                Catch ex0 As SettingsPropertyNotFoundException
                    _PreviousUpgradeState = False  'property setting will be null/nothing so create it with a default value
                End Try
                Try
                    _PreviousSettingsVersion = CType(My.Settings.GetPreviousVersion("SettingsVersion"), Integer)
                Catch ex1 As SettingsPropertyNotFoundException
                    _PreviousSettingsVersion = 0  'property setting will be null/nothing so create it with a default value
                End Try

                My.Settings.Upgrade()
                Dim _AppVersion = My.Application.Info.Version
                Dim _SoftwareVersion As Integer = Integer.Parse(String.Format("{0}{1}{2}{3}", _AppVersion.Major, _AppVersion.Minor, _AppVersion.Build, _AppVersion.Revision))

                ' TakeCallOnDoubleClick is forced on only for an install that had been upgraded
                ' before and whose stored settings version is below 1102. A first-time install
                ' keeps the setting's default.
                If _PreviousUpgradeState AndAlso _PreviousSettingsVersion < 1102 Then
                    'setup a default value for 1102 and on for new setting
                    My.Settings.TakeCallOnDoubleClick = True
                End If
                My.Settings.SettingsVersion = _SoftwareVersion
                ' The grid layout is configured, restored from the upgraded settings, then saved
                ' back, in that order, so the saved layout reflects the carried-over values.
                prvConfigureGridSettings()
                prvRestoreGridSettings()
                prvSaveGridSettings()
            End If
        Catch ex As Exception
            TeamQTrace.LogEvent("Settings.Upgrade(): " & ex.Message, EventLogEntryType.Error)
        Finally
            ' Runs even after an exception, so a failed upgrade is still marked done and not
            ' retried on the next start. The settings are then saved and reloaded from storage.
            My.Settings.SettingsUpgraded = True
            prvSaveAppSettings()
            My.Settings.Reload()
        End Try
    End Sub

    ''' <summary>
    ''' The guard on Reconnecting makes repeated failures during one outage start the sequence only
    ''' once.
    ''' </summary>
    Private Sub prvInitiateDatabaseReconnect()
        TeamQTrace.TraceVerbose(MethodInfo.GetCurrentMethod.Name & " State=" & m_objDB.Connection.State.ToString)
        If m_Agent.Status <> TeamQAgentStatus.Reconnecting Then
            ' The status is set before anything else, so the notification, client-state and icon
            ' routines that follow all see Reconnecting. The connection is closed and the grids
            ' are cleared before ServerReconnectTimer is enabled.
            m_Agent.Status = TeamQAgentStatus.Reconnecting
            m_objDB.Connection.Close()
            prvDisableAndClearGrids()
            prvUpdateNotifications()
            prvSetClientState()
            Me.ServerReconnectTimer.Enabled = True
            prvSetIconError()
            prvShowBalloonTip("Database connection lost", ToolTipIcon.Error, -1)
        End If
    End Sub
#End Region

    ''' <summary>
    ''' Walks top-level windows from the topmost one (GetTopWindow with a zero handle) down through
    ''' GW_HWNDNEXT. It counts only visible windows whose title text is non-empty, and returns the
    ''' 1-based position of hwnd among them. For example, two such windows above hwnd give 3. It
    ''' returns 0 if the chain ends (handle 0) before hwnd is found.
    ''' </summary>
    Private Function prvGetWindowZOrder(hwnd As IntPtr) As Integer
        'https://stackoverflow.com/questions/17836964/find-out-order-of-top-level-windows
        Dim _WindowHandle As Integer = CInt(Win32Functions.GetTopWindow(CType(0, IntPtr)))
        Const GW_HWNDNEXT = 2
        Dim wText As String
        Dim _ZOrder As Integer = 1
        Do
            ' The match is tested before counting, so hwnd itself is never added to the count.
            If CType(_WindowHandle, IntPtr) = hwnd Then
                'Found the window
                Exit Do
            End If
            If _WindowHandle = 0 Then
                'Window Is Not assigned to a layer
                Return 0
            End If
            'Count only visible windows
            If Win32Functions.IsWindowVisible(CType(_WindowHandle, IntPtr)) Then
                ' GetWindowText fills a 256-character buffer with at most 255 characters. A zero
                ' return means no title, and such windows are skipped.
                wText = Space(256)
                If Win32Functions.GetWindowText(CType(_WindowHandle, IntPtr), wText, 255) <> 0 Then
                    _ZOrder += 1
                End If
            End If
            _WindowHandle = CInt(Win32Functions.GetWindow(CType(_WindowHandle, IntPtr), GW_HWNDNEXT))
        Loop
        TeamQTrace.TraceVerbose(MethodInfo.GetCurrentMethod.Name & " = " & _ZOrder.ToString)
        Return _ZOrder
    End Function

    ''' <summary>
    ''' Clearing the last call to -1 and the wrap-up threshold to 0 means a later
    ''' prvEnableAgentStatusTimer finds no wait and leaves the timer off until these values are set
    ''' again.
    ''' </summary>
    Private Sub prvDisableAgentStatusTimer()
        TeamQTrace.TraceVerbose(MethodInfo.GetCurrentMethod.Name)
        Me.m_LastConnectedCallID = -1
        Me.m_LastConnectedCallWrapupThreshold = 0
        Me.AgentStatusTimer.Enabled = False
    End Sub

    ''' <summary>
    ''' The wait comes from the last connected call. For Forced it is that call's ForcedThreshold
    ''' column. For WrapUp it is the stored wrap-up threshold. Every other status, and any wait of 0
    ''' or less, leaves the timer untouched.
    ''' </summary>
    Private Sub prvEnableAgentStatusTimer(AgentStatus As TeamQAgentStatus)
        TeamQTrace.TraceVerbose(MethodInfo.GetCurrentMethod.Name)
        Dim _WaitSeconds As Integer = 0
        Select Case AgentStatus
            Case TeamQAgentStatus.Forced
                _WaitSeconds = prvSelectCallRecordIntegerValue(Me.m_LastConnectedCallID, "ForcedThreshold")
            Case TeamQAgentStatus.WrapUp
                _WaitSeconds = Me.m_LastConnectedCallWrapupThreshold
        End Select
        If _WaitSeconds > 0 Then
            With Me.AgentStatusTimer
                ' The interval is the wait in seconds times XACT_MAX_RETRY_DELAY.
                .Interval = _WaitSeconds * MainForm.XACT_MAX_RETRY_DELAY
                .Enabled = True
            End With
        End If
    End Sub

    ''' <summary>
    ''' The lookup helpers filter m_CallQueueDataTable with "CallID=" plus the id and read only the
    ''' first matching row. A missing row, a DBNull or a failed conversion returns the default:
    ''' False, 0 or String.Empty.
    ''' </summary>
    Private Function prvSelectCallRecordBooleanValue(CallID As Integer, ColumnName As String) As Boolean
        prvSelectCallRecordBooleanValue = False
        Try
            Dim _rows As DataRow()
            _rows = Me.m_CallQueueDataTable.Select("CallID=" & CallID)
            If _rows.Count > 0 Then
                prvSelectCallRecordBooleanValue = CBool(_rows(0).Item(ColumnName))
            End If
        Catch ex As Exception
        End Try
    End Function

    Private Function prvSelectCallRecordIntegerValue(CallID As Integer, ColumnName As String) As Integer
        prvSelectCallRecordIntegerValue = 0
        Try
            Dim _rows As DataRow()
            _rows = Me.m_CallQueueDataTable.Select("CallID=" & CallID)
            If _rows.Count > 0 Then
                ' Going through ToString and Integer.Parse turns a DBNull (empty text) into a
                ' FormatException, which the catch maps to 0.
                prvSelectCallRecordIntegerValue = Integer.Parse(_rows(0).Item(ColumnName).ToString)
            End If
        Catch ex As Exception
            'leaving blank cell causes error on sorting, so set it to 0
            prvSelectCallRecordIntegerValue = 0
        End Try
    End Function

    Private Function prvSelectCallRecordStringValue(CallID As Integer, ColumnName As String) As String
        prvSelectCallRecordStringValue = String.Empty
        Try
            Dim _rows As DataRow()
            _rows = Me.m_CallQueueDataTable.Select("CallID=" & CallID)
            If _rows.Count > 0 Then
                prvSelectCallRecordStringValue = CStr(_rows(0).Item(ColumnName))
            End If
        Catch ex As Exception
        End Try
    End Function

    ''' <summary>
    ''' The column holds an XML fragment. The result is the text of the first DisplayValue child of
    ''' the root element, so a value of
    ''' &lt;_DATA&gt;&lt;DisplayValue&gt;abc&lt;/DisplayValue&gt;&lt;/_DATA&gt; gives "abc". DBNull
    ''' and unparseable XML give String.Empty.
    ''' </summary>
    Private Function prvSelectCallRecordDisplayValue(CallID As Integer, ColumnName As String) As String
        Dim ns As XNamespace = XNamespace.Get("")
        Dim xn As XName = ns.GetName("DisplayValue")
        prvSelectCallRecordDisplayValue = String.Empty
        Try
            Dim _rows As DataRow()
            Dim _xe As XElement
            _rows = Me.m_CallQueueDataTable.Select("CallID=" & CallID)
            If _rows.Count > 0 AndAlso Not IsDBNull(_rows(0).Item(ColumnName)) Then
                'Assume schema is _DATA.["DisplayValue"]
                Try
                    _xe = XElement.Parse(_rows(0).Item(ColumnName).ToString)
                    prvSelectCallRecordDisplayValue = _xe.Elements(xn).Value
                Catch ex As Exception
                    'force empty string on xml parsing error
                End Try
            End If
        Catch ex As Exception
        End Try
    End Function

    ''' <summary>
    ''' Reads the numeric Status column and casts it to TeamQCallStatus. It returns None when no row
    ''' matches or the value does not parse.
    ''' </summary>
    Private Function prvSelectCallStatus(CallID As Integer) As TeamQCallStatus
        prvSelectCallStatus = TeamQCallStatus.None
        Try
            Dim _rows As DataRow()
            _rows = Me.m_CallQueueDataTable.Select("CallID=" & CallID)
            If _rows.Count > 0 Then
                prvSelectCallStatus = CType(Integer.Parse(_rows(0).Item("Status").ToString), TeamQCallStatus)
            End If
        Catch ex As Exception
        End Try
    End Function

    ''' <summary>
    ''' The Try helpers return True whenever the lookup finishes without an exception, including
    ''' when no row matches. In that case the ByRef output keeps whatever value the caller passed
    ''' in. False means a parse or column error.
    ''' </summary>
    Private Function prvTrySelectCallGuid(CallID As Integer, ByRef OutCallGuid As Guid) As Boolean
        prvTrySelectCallGuid = False
        Try
            Dim _rows As DataRow()
            _rows = Me.m_CallQueueDataTable.Select("CallID=" & CallID)
            If _rows.Count > 0 Then
                OutCallGuid = Guid.Parse(_rows(0).Item("GUID").ToString)
            End If
            prvTrySelectCallGuid = True
        Catch ex As Exception
        End Try
    End Function

    Private Function prvTrySelectCallRecMode(CallID As Integer, ByRef OutCallRecMode As TeamQCallRecordingModes) As Boolean
        prvTrySelectCallRecMode = False
        Try
            Dim _rows As DataRow()
            _rows = Me.m_CallQueueDataTable.Select("CallID=" & CallID)
            If _rows.Count > 0 Then
                OutCallRecMode = CType(Integer.Parse(_rows(0).Item("CallRecMode").ToString), TeamQCallRecordingModes)
            End If
            prvTrySelectCallRecMode = True
        Catch ex As Exception
        End Try
    End Function

    ''' <summary>
    ''' Mode is assigned before status. If the status parse fails, OutCallRecMode has already been
    ''' written even though the function returns False.
    ''' </summary>
    Private Function prvTrySelectCallRecSettings(CallID As Integer, ByRef OutCallRecMode As TeamQCallRecordingModes, ByRef OutCallRecStatus As TeamQCallRecordingStatus) As Boolean
        prvTrySelectCallRecSettings = False
        Try
            Dim _rows As DataRow()
            _rows = Me.m_CallQueueDataTable.Select("CallID=" & CallID)
            If _rows.Count > 0 Then
                OutCallRecMode = CType(Integer.Parse(_rows(0).Item("CallRecMode").ToString), TeamQCallRecordingModes)
                OutCallRecStatus = CType(Integer.Parse(_rows(0).Item("CallRecStatus").ToString), TeamQCallRecordingStatus)
            End If
            prvTrySelectCallRecSettings = True
        Catch ex As Exception
        End Try
    End Function

    Private Function prvTrySelectCallRecStatus(CallID As Integer, ByRef OutCallRecStatus As TeamQCallRecordingStatus) As Boolean
        prvTrySelectCallRecStatus = False
        Try
            Dim _rows As DataRow()
            _rows = Me.m_CallQueueDataTable.Select("CallID=" & CallID)
            If _rows.Count > 0 Then
                OutCallRecStatus = CType(Integer.Parse(_rows(0).Item("CallRecStatus").ToString), TeamQCallRecordingStatus)
            End If
            prvTrySelectCallRecStatus = True
        Catch ex As Exception
        End Try
    End Function

    ''' <summary>
    ''' Reads the numeric CallType column into OutCallType, following the same True/False rules as
    ''' the other Try helpers.
    ''' </summary>
    Private Function prvTrySelectCallType(CallID As Integer, ByRef OutCallType As TeamQCallType) As Boolean
        prvTrySelectCallType = False
        Try
            Dim _rows As DataRow()
            _rows = Me.m_CallQueueDataTable.Select("CallID=" & CallID)
            If _rows.Count > 0 Then
                OutCallType = CType(Integer.Parse(_rows(0).Item("CallType").ToString), TeamQCallType)
            End If
            prvTrySelectCallType = True
        Catch ex As Exception
        End Try
    End Function

    ''' <summary>
    ''' Reads RecSessionStatus into OutCallRecSessionStatus. A row with an unparseable value returns
    ''' False and leaves the output as passed in.
    ''' </summary>
    Private Function prvTrySelectCallRecSessionStatus(CallID As Integer, ByRef OutCallRecSessionStatus As TeamQCallRecordingSessionStatus) As Boolean
        prvTrySelectCallRecSessionStatus = False
        Try
            Dim _rows As DataRow()
            _rows = Me.m_CallQueueDataTable.Select("CallID=" & CallID)
            If _rows.Count > 0 Then
                OutCallRecSessionStatus = CType(Integer.Parse(_rows(0).Item("RecSessionStatus").ToString), TeamQCallRecordingSessionStatus)
            End If
            prvTrySelectCallRecSessionStatus = True
        Catch ex As Exception
        End Try
    End Function

End Class
