' Runs the tray icon and the user notifications for queued calls and callbacks.
' prvInitializeNotificationIcon creates the NotifyIcon and its context menu, and the balloon,
' reset, update and icon-setting methods all use that icon afterwards, so it must run first. When
' a call arrives or passes its threshold, the two notification methods apply the user's settings
' for sound, balloon tip and window activation or taskbar flashing, and skip some of these steps
' while the agent's own status is Busy. prvUpdateNotifications recounts the call, callback and
' agent grids and picks the tray and form icon by severity. It also writes the tab captions, the
' status label and the tray tooltip, and a separate helper turns link XML kept in grid cell tags
' into menu items.
Imports System.Data.SqlClient
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Windows.Forms.ToolStripItem

Imports BELNETIA.TeamQClient

Imports System.Xml

Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds one menu item per link found in the row's cells, in cell order and then link order
    ''' within each cell. A row with no tagged cells, or with no links, returns an empty array
    ''' rather than Nothing.
    ''' </summary>
    Private Function prvCreateLinkMenuItemsForDataGridViewRow(ByVal gridRow As DataGridViewRow) As ToolStripItem()
        '
        ' Get the link objects for the cells in the specified data grid view row.
        '
        Dim resultItems As List(Of ToolStripItem) = New List(Of ToolStripItem)
        For Each c As DataGridViewCell In gridRow.Cells
            ' Only cells whose Tag holds an XElement are read. Any other Tag, or none at all, is
            ' skipped without error.
            If ((c.Tag IsNot Nothing) AndAlso (TypeOf (c.Tag) Is XElement)) Then
                Dim q As TeamQGridValue = New TeamQGridValue
                Try
                    ' The element is turned back into unformatted XML text so that
                    ' TeamQGridValue.LoadXml can parse it. If this or any later step throws, the
                    ' catch below drops the rest of this cell's links but keeps the items already
                    ' added, and the loop carries on with the next cell.
                    q.LoadXml(CType(c.Tag, XElement).ToString(SaveOptions.DisableFormatting))
                    With q
                        If .Links.Count > 0 Then
                            Dim qLink As TeamQGridValueLink
                            For Each qLink In .Links
                                ' The caption is the link's Name, or its FileName when Name is
                                ' empty.
                                Dim useName As String = qLink.Name
                                If (String.IsNullOrEmpty(useName)) Then
                                    useName = qLink.FileName
                                End If
                                Dim newItem As New ToolStripMenuItem(useName)
                                With newItem
                                    If (qLink.Underline) Then
                                        .Font = New Font(.Font, FontStyle.Underline)
                                    End If
                                    If (Not String.IsNullOrEmpty(qLink.ColorName)) Then
                                        .ForeColor = Color.FromName(qLink.ColorName)
                                    End If
                                    ' An explicit tooltip wins. Otherwise the tooltip shows the
                                    ' file name plus its arguments, for example "notepad.exe
                                    ' log.txt".
                                    If (Not String.IsNullOrEmpty(qLink.ToolTip)) Then
                                        .ToolTipText = qLink.ToolTip
                                    Else
                                        .ToolTipText = qLink.FileName
                                        If (Not String.IsNullOrEmpty(qLink.Arguments)) Then
                                            .ToolTipText &= " " & qLink.Arguments
                                        End If
                                    End If
                                    ' Add event handler that handles opening the selected link.
                                    .Tag = qLink
                                    ' The link object travels on the item's Tag, so the shared
                                    ' click handler can tell which link was chosen from the sender
                                    ' alone.
                                    AddHandler .Click, AddressOf ClientFormGlobals.LinkToolStripMenuItem_Click
                                End With
                                resultItems.Add(newItem)
                            Next
                        End If
                    End With
                Catch ex As Exception

                End Try
            End If
        Next

        ' Returned as an array so callers can hand it straight to an AddRange call on a menu.
        Return resultItems.ToArray
    End Function

    ''' <summary>
    ''' Creates the tray context menu and the NotifyIcon and makes the icon visible. No click
    ''' handlers are attached here, and the fields set here are dereferenced without null checks by
    ''' the balloon, reset, update and icon methods.
    ''' </summary>
    Private Sub prvInitializeNotificationIcon()
        '
        ' Initialize the notification icon system tray object.
        '
        TeamQTrace.TraceVerbose(System.Reflection.MethodInfo.GetCurrentMethod.Name)

        NotificationIconMenuItemStatusNextCall = New ToolStripMenuItem("Waiting")
        NotificationIconMenuItemStatusPause = New ToolStripMenuItem(AGENT_STATUS_IDLE)
        NotificationIconMenuItemStatusBusy = New ToolStripMenuItem(AGENT_STATUS_BUSY)
        ' Only the Busy item toggles its own check mark when clicked. The Waiting and idle items
        ' keep their check state unchanged.
        NotificationIconMenuItemStatusBusy.CheckOnClick = True

        ' The three status items become a submenu under "My Status", in the order Waiting, idle,
        ' Busy.
        NotificationIconMenuItemStatus = New ToolStripMenuItem("My Status", Nothing,
                                                                {NotificationIconMenuItemStatusNextCall,
                                                                 NotificationIconMenuItemStatusPause,
                                                                 NotificationIconMenuItemStatusBusy})

        NotificationIconMenuItemLogonLogoff = New ToolStripMenuItem(IMAGE_KEY_LOGON)
        NotificationIconMenuItemRestore = New ToolStripMenuItem("Open")
        NotificationIconMenuItemExit = New ToolStripMenuItem(IMAGE_KEY_EXIT)

        NotificationIconMenu = New ContextMenuStrip
        ' A separator splits the status submenu from the logon, open and exit commands.
        NotificationIconMenu.Items.AddRange({NotificationIconMenuItemStatus,
                                             New ToolStripSeparator,
                                             NotificationIconMenuItemLogonLogoff,
                                             NotificationIconMenuItemRestore,
                                             NotificationIconMenuItemExit})

        NotificationIcon = New NotifyIcon
        With NotificationIcon
            .Text = m_productName
            ' The starting icon is the modern "none" icon whatever the agent status or style
            ' setting is. The first call to a prvSetIcon method replaces it.
            .Icon = My.Resources.CM_Notify_None
            .ContextMenuStrip = NotificationIconMenu
            .Visible = True
        End With
    End Sub

    ''' <summary>
    ''' Hiding the icon takes it out of the notification area. The NotifyIcon object and its menu
    ''' stay allocated.
    ''' </summary>
    Private Sub prvShutdownNotificationIcon()
        TeamQTrace.TraceVerbose(System.Reflection.MethodInfo.GetCurrentMethod.Name)
        NotificationIcon.Visible = False
    End Sub

    ''' <summary>
    ''' Reacts to a newly arrived call or callback by applying three independent settings in turn:
    ''' sound, balloon tip, then window action. If one step throws, the later ones are skipped, and
    ''' the error goes to both the trace and the event log. Unlike the overdue path, this method
    ''' does not refresh the counts afterwards.
    ''' </summary>
    Private Sub prvNewCallNotification(ByVal CallID As Integer, ByVal CallType As TeamQCallType, ByVal TeamID As String)
        '
        ' Send a new call notification.
        '
        TeamQTrace.TraceVerbose(System.Reflection.MethodInfo.GetCurrentMethod.Name)
        TeamQTrace.TraceEvent(String.Format("Triggering new call notification for CallID={0}, Type={1}, AgentStatus={2}",
                                                CallID.ToString,
                                                CallType.ToString,
                                                m_Agent.Status))

        Dim messageText As String
        ' Only Callback gets the callback wording. Every other call type uses the plain "New call"
        ' text.
        If (CallType = TeamQCallType.Callback) Then
            messageText = "New callback has arrived for team " & TeamID
        Else
            messageText = "New call has arrived for team " & TeamID
        End If

        Try
            TeamQTrace.TraceDebug(
                System.Reflection.MethodInfo.GetCurrentMethod.Name &
                " Settings.NotifyPlaySound=" &
                My.Settings.NotifyPlaySound.ToString)

            ' EverytTime always plays the sound, and WhenAvailable plays it unless the agent is
            ' Busy. Any other setting value plays nothing.
            Select Case My.Settings.NotifyPlaySound

                Case ClientFormGlobals.NotifyPlaySoundSettings.EverytTime
                    prvPlayNotifyNewSound(TeamID)

                Case ClientFormGlobals.NotifyPlaySoundSettings.WhenAvailable
                    If (m_Agent.Status <> TeamQAgentStatus.Busy) Then
                        prvPlayNotifyNewSound(TeamID)
                    End If

            End Select

            TeamQTrace.TraceDebug(
                System.Reflection.MethodInfo.GetCurrentMethod.Name &
                " Settings.NotifyShowMessages=" &
                CType(My.Settings.NotifyShowMessages, ClientFormGlobals.NotifyShowMessageSettings).ToString &
                ", WindowState=" & Me.WindowState.ToString)
            ' WhenMinimized shows the balloon only while the form is minimized, and Always shows
            ' it in any window state. The balloon is also gated by the user's system notification
            ' state.
            Select Case My.Settings.NotifyShowMessages

                Case ClientFormGlobals.NotifyShowMessageSettings.WhenMinimized
                    If (Me.WindowState = FormWindowState.Minimized) Then
                        prvShowBalloonTip(messageText, ToolTipIcon.Info, CallID)
                    End If

                Case ClientFormGlobals.NotifyShowMessageSettings.Always
                    prvShowBalloonTip(messageText, ToolTipIcon.Info, CallID)

            End Select

            TeamQTrace.TraceDebug(System.Reflection.MethodInfo.GetCurrentMethod.Name &
                    " Settings.NotifyNewCallAction=" &
                    CType(My.Settings.NotifyNewCallAction, ClientFormGlobals.NotifyWindowActionSettings).ToString)
            ' The window action is chosen from the setting. Always activates the form, and
            ' WhenAvailable and WhenPaused act the same way, activating unless the agent is Busy.
            ' FlashTaskbar flashes every time, and FlashWhenAvailable and FlashWhenPaused flash
            ' only when the agent is not Busy.
            Select Case My.Settings.NotifyNewCallAction

                Case ClientFormGlobals.NotifyWindowActionSettings.Always
                    prvActivateMainForm()

                Case ClientFormGlobals.NotifyWindowActionSettings.WhenAvailable,
                    ClientFormGlobals.NotifyWindowActionSettings.WhenPaused
                    If (m_Agent.Status <> TeamQAgentStatus.Busy) Then
                        prvActivateMainForm()
                    End If

                Case ClientFormGlobals.NotifyWindowActionSettings.FlashTaskbar
                    TeamQTrace.TraceVerbose(System.Reflection.MethodInfo.GetCurrentMethod.Name & " FlashWindowIcon()")
                    ' Flashing both caption and taskbar button with TimerNoForeground keeps it
                    ' going until the window comes to the foreground. prvUpdateNotifications stops
                    ' it once the queues are empty.
                    ClientFormGlobals.FlashWindowIcon(Me.Handle,
                                                ClientFormGlobals.FlashWindowFlags.All Or ClientFormGlobals.FlashWindowFlags.TimerNoForeground,
                                                10,       ' Flash ten times,
                                                0)        ' Then resume default cursor blink rate.

                Case ClientFormGlobals.NotifyWindowActionSettings.FlashWhenAvailable,
                    ClientFormGlobals.NotifyWindowActionSettings.FlashWhenPaused
                    If (m_Agent.Status <> TeamQAgentStatus.Busy) Then
                        TeamQTrace.TraceVerbose(System.Reflection.MethodInfo.GetCurrentMethod.Name & " FlashWindowIcon()")
                        ClientFormGlobals.FlashWindowIcon(Me.Handle,
                                                ClientFormGlobals.FlashWindowFlags.All Or ClientFormGlobals.FlashWindowFlags.TimerNoForeground,
                                                10,       ' Flash ten times,
                                                0)        ' Then resume default cursor blink rate.
                    End If

            End Select
        Catch ex As Exception
            TeamQTrace.TraceError(System.Reflection.MethodInfo.GetCurrentMethod.Name & " " & ex.Message, -1)
            TeamQTrace.LogEvent(System.Reflection.MethodInfo.GetCurrentMethod.Name & " " & ex.Message, EventLogEntryType.Error)
        End Try

    End Sub
    ''' <summary>
    ''' Plays the new-call sound for the team, as resolved from the NotifyNewCallSound setting. When
    ''' the resolved value is empty or names no existing file, it falls back to the Windows Asterisk
    ''' sound.
    ''' </summary>
    Private Sub prvPlayNotifyNewSound(ByVal TeamID As String)
        '
        ' Play notification sound wave file when
        ' a new call or callback notification arrives.
        '
        Dim soundFileName As String = prvGetNotifySoundFileValue(TeamID, My.Settings.NotifyNewCallSound)

        If (Not String.IsNullOrEmpty(soundFileName)) AndAlso
           (My.Computer.FileSystem.FileExists(soundFileName)) Then
            TeamQTrace.TraceDebug(System.Reflection.MethodInfo.GetCurrentMethod.Name & " SoundPlayer.Play(" & soundFileName & ")")
            ' This shared player is reused for every notification, and setting SoundLocation
            ' before Play points it at this team's file.
            With Me.m_SoundPlayerNewCall
                .SoundLocation = soundFileName
                .Play()
            End With
        Else
            TeamQTrace.TraceDebug(System.Reflection.MethodInfo.GetCurrentMethod.Name & " Audio.PlaySystemSound(Asterisk)")
            My.Computer.Audio.PlaySystemSound(System.Media.SystemSounds.Asterisk)
        End If

    End Sub
    ''' <summary>
    ''' Same steps as the new-call sound, but it resolves the file from NotifyOverdueCallSound.
    ''' </summary>
    Private Sub prvPlayNotifyOverdueSound(ByVal TeamID As String)
        '
        ' Play the notification sound when an overdue call notification arrives.
        '
        Dim soundFileName As String = prvGetNotifySoundFileValue(TeamID, My.Settings.NotifyOverdueCallSound)

        If (Not String.IsNullOrEmpty(soundFileName)) AndAlso
           (My.Computer.FileSystem.FileExists(soundFileName)) Then
            TeamQTrace.TraceDebug(System.Reflection.MethodInfo.GetCurrentMethod.Name & " SoundPlayer.Play(" & soundFileName & ")")
            ' Overdue sounds go through the same player object as new-call sounds.
            With Me.m_SoundPlayerNewCall
                .SoundLocation = soundFileName
                .Play()
            End With
        Else
            TeamQTrace.TraceDebug(System.Reflection.MethodInfo.GetCurrentMethod.Name & " Audio.PlaySystemSound(Asterisk)")
            My.Computer.Audio.PlaySystemSound(System.Media.SystemSounds.Asterisk)
        End If

    End Sub
    ''' <summary>
    ''' Resolves which sound file to use for a team. A setting that does not start with "&lt;" is
    ''' returned trimmed, as a plain file name. XML such as "&lt;Sounds&gt;&lt;Sound
    ''' team=\"A\"&gt;a.wav&lt;/Sound&gt;&lt;Sound team=\"B\"&gt;b.wav&lt;/Sound&gt;&lt;/Sounds&gt;"
    ''' returns "b.wav" for team B, and "a.wav" for an unknown team because the first Sound element
    ''' is the fallback.
    ''' </summary>
    Private Function prvGetNotifySoundFileValue(ByVal TeamID As String, ByVal SettingString As String) As String
        '
        ' Parse the specified notify sound setting string
        ' and get the file name to use for the specified team.
        '
        Dim rootNamespace As XNamespace = XNamespace.None
        Dim elementSound As XName = rootNamespace.GetName("Sound")
        ' Trimmed so that a plain file name with stray spaces still matches, and so that leading
        ' spaces do not hide the "<" test below.
        Dim result As String = SettingString.Trim

        ' An empty or whitespace-only setting skips parsing and returns an empty string, which
        ' makes the callers play the system sound.
        If ((result.Length > 0) AndAlso (result.StartsWith("<"))) Then

            ' The team is matched on the first attribute of each Sound element, whatever that
            ' attribute is named. The file name is taken from the element's last child node. A
            ' parse error, or an element with no child, lands in the catch, and the trimmed
            ' setting text is returned unchanged.
            Try
                ' Parse a string that starts with a less-than character
                ' as XML.
                Dim document As XElement = XElement.Parse(SettingString)

                ' Find all Sound elements with the specified team ID.
                Dim fileNameQuery As IEnumerable(Of String) =
                    From el In document.Descendants(elementSound)
                    Where (el.FirstAttribute IsNot Nothing) AndAlso
                            (el.FirstAttribute.Value = TeamID)
                    Select fileName = el.LastNode.ToString()

                ' Was a specific match found?
                If fileNameQuery.Count > 0 Then

                    ' Yes, use that setting value.
                    result = fileNameQuery(0)

                Else

                    ' Otherwise, use the first Sound element.
                    fileNameQuery =
                    From el In document.Descendants(elementSound)
                    Select fileName = el.LastNode.ToString()

                    ' XML that parses but holds no Sound elements also leaves the trimmed setting
                    ' text as the result.
                    If (fileNameQuery.Count > 0) Then
                        result = fileNameQuery(0)
                    End If

                End If

            Catch ex As Exception

            End Try

        End If

        ' The value may not be an existing file, so callers check FileExists before playing it.
        Return result
    End Function
    ''' <summary>
    ''' Applies the same sound, balloon and window-action settings as the new-call path, for a call
    ''' that has waited past its threshold. It uses the warning balloon icon and the overdue sound
    ''' and action settings. It then refreshes the counts and icon, on success and on error alike.
    ''' </summary>
    Private Sub prvCallThresholdNotification(ByVal CallID As Integer, ByVal CallType As TeamQCallType, ByVal TeamID As String)
        '
        ' Send an overdue call notification.
        '
        TeamQTrace.TraceVerbose(System.Reflection.MethodInfo.GetCurrentMethod.Name)
        TeamQTrace.TraceEvent(String.Format("Triggering overdue notification for CallID={0}, Type={1}, AgentStatus={2}",
                                                CallID.ToString,
                                                CallType.ToString,
                                                m_Agent.Status))

        Dim messageText As String
        ' Only Callback gets the callback wording. Every other call type is reported as a queued
        ' call.
        If (CallType = TeamQCallType.Callback) Then
            messageText = "Callback queued for team " + TeamID + " is overdue"
        Else
            messageText = "Call queued for team " + TeamID + " is overdue"
        End If

        Try
            TeamQTrace.TraceDebug(System.Reflection.MethodInfo.GetCurrentMethod.Name &
                                  " Settings.NotifyPlaySound=" &
                                  My.Settings.NotifyPlaySound.ToString)

            Select Case My.Settings.NotifyPlaySound

                Case ClientFormGlobals.NotifyPlaySoundSettings.EverytTime
                    prvPlayNotifyOverdueSound(TeamID)

                Case ClientFormGlobals.NotifyPlaySoundSettings.WhenAvailable
                    If (m_Agent.Status <> TeamQAgentStatus.Busy) Then
                        prvPlayNotifyOverdueSound(TeamID)
                    End If

            End Select

            TeamQTrace.TraceDebug(System.Reflection.MethodInfo.GetCurrentMethod.Name &
                    " Settings.NotifyShowMessages=" &
                    CType(My.Settings.NotifyShowMessages, ClientFormGlobals.NotifyShowMessageSettings).ToString &
                    ", WindowState=" & Me.WindowState.ToString)
            Select Case My.Settings.NotifyShowMessages

                Case ClientFormGlobals.NotifyShowMessageSettings.WhenMinimized
                    If (Me.WindowState = FormWindowState.Minimized) Then
                        prvShowBalloonTip(messageText, ToolTipIcon.Warning, CallID)
                    End If

                Case ClientFormGlobals.NotifyShowMessageSettings.Always
                    prvShowBalloonTip(messageText, ToolTipIcon.Warning, CallID)

            End Select

            TeamQTrace.TraceDebug(System.Reflection.MethodInfo.GetCurrentMethod.Name &
                    " Settings.NotifyOverdueCallAction=" &
                    CType(My.Settings.NotifyOverdueCallAction, ClientFormGlobals.NotifyWindowActionSettings).ToString)

            ' The window action comes from NotifyOverdueCallAction, so overdue calls can be set to
            ' behave differently from new arrivals.
            Select Case My.Settings.NotifyOverdueCallAction

                Case ClientFormGlobals.NotifyWindowActionSettings.Always
                    prvActivateMainForm()

                Case ClientFormGlobals.NotifyWindowActionSettings.WhenAvailable,
                    ClientFormGlobals.NotifyWindowActionSettings.WhenPaused
                    If (m_Agent.Status <> TeamQAgentStatus.Busy) Then
                        prvActivateMainForm()
                    End If

                Case ClientFormGlobals.NotifyWindowActionSettings.FlashTaskbar
                    TeamQTrace.TraceVerbose(System.Reflection.MethodInfo.GetCurrentMethod.Name & " FlashWindowIcon()")
                    ClientFormGlobals.FlashWindowIcon(Me.Handle,
                                                ClientFormGlobals.FlashWindowFlags.All Or ClientFormGlobals.FlashWindowFlags.TimerNoForeground,
                                                10,       ' Flash ten times,
                                                0)        ' Then resume default cursor blink rate.

                Case ClientFormGlobals.NotifyWindowActionSettings.FlashWhenAvailable,
                    ClientFormGlobals.NotifyWindowActionSettings.FlashWhenPaused
                    If (m_Agent.Status <> TeamQAgentStatus.Busy) Then
                        TeamQTrace.TraceVerbose(System.Reflection.MethodInfo.GetCurrentMethod.Name & " FlashWindowIcon()")
                        ClientFormGlobals.FlashWindowIcon(Me.Handle,
                                                ClientFormGlobals.FlashWindowFlags.All Or ClientFormGlobals.FlashWindowFlags.TimerNoForeground,
                                                10,       ' Flash ten times,
                                                0)        ' Then resume default cursor blink rate.
                    End If

            End Select

            ' Recounting here moves the tray icon into its warning state now that a row has passed
            ' its threshold.
            prvUpdateNotifications()

        Catch ex As Exception
            TeamQTrace.TraceError(System.Reflection.MethodInfo.GetCurrentMethod.Name & " " & ex.Message, -1)
            TeamQTrace.LogEvent(System.Reflection.MethodInfo.GetCurrentMethod.Name & " " & ex.Message, EventLogEntryType.Error)
            ' The counts are refreshed even after a failure, so the icon and captions still match
            ' the grids.
            prvUpdateNotifications()
        End Try

    End Sub

    ''' <summary>
    ''' Brings the form back from minimized to its previous window state and activates it. It can
    ''' also switch to a given tab. Errors are only logged, so a caller never sees an exception from
    ''' here.
    ''' </summary>
    Private Sub prvActivateMainForm(Optional ByVal ShowCallsTabPage As TabPage = Nothing)
        '
        ' Restore and bring the main form to the top.
        '
        TeamQTrace.TraceVerbose(System.Reflection.MethodInfo.GetCurrentMethod.Name & " WindowState=" & Me.WindowState.ToString)
        Try
            ' Restore the window to its previous state.
            If (Me.WindowState = FormWindowState.Minimized) Then
                ' m_WindowStateToRestore is used rather than Normal, so a form that was maximized
                ' before it was minimized comes back maximized.
                Me.WindowState = m_WindowStateToRestore
            End If

            ' Bring the main form to the top.
            m_UIPermissionAllWindows.Assert()
            ' The UI permission assert is made just before Activate, as the call that needs it.
            Me.Activate()

            If (ShowCallsTabPage IsNot Nothing) Then
                ' The tab is selected by its position in TabPages, so the page passed in must
                ' belong to this TabControl.
                Me.TabControl.SelectedIndex = Me.TabControl.TabPages.IndexOf(ShowCallsTabPage)
            End If

        Catch ex As Exception
            TeamQTrace.TraceError(System.Reflection.MethodInfo.GetCurrentMethod.Name & " " & ex.Message, -1)
            TeamQTrace.LogEvent(System.Reflection.MethodInfo.GetCurrentMethod.Name & " " & ex.Message, EventLogEntryType.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Shows a balloon on the tray icon, titled with the product name. The call id, or -1 when the
    ''' caller gives none, is kept on the icon's Tag for whatever reads the icon later.
    ''' </summary>
    Private Sub prvShowBalloonTip(ByVal TipMessageText As String, ByVal TipMessageIcon As ToolTipIcon, Optional ByVal TipCallID As Integer = -1)
        '
        ' Display a notification to the user via a balloon tip on the system 
        ' notification icon.
        '
        TeamQTrace.TraceVerbose(String.Format("{0} '{1}' ({2})", System.Reflection.MethodInfo.GetCurrentMethod.Name, TipMessageText, TipMessageIcon))
        Dim useState As ClientFormGlobals.UserNotificationStates
        ' On Windows versions with major number 6 or above, the shell is asked whether the user
        ' can take notifications now. On older systems notifications are treated as always
        ' accepted.
        If Environment.OSVersion.Version.Major >= 6 Then
            ' Vista or higher
            ClientFormGlobals.SHQueryUserNotificationState(useState)
        Else
            ' This code is executing on XP or lower.
            useState = ClientFormGlobals.UserNotificationStates.UserAcceptsNotifications
        End If
        TeamQTrace.TraceVerbose(System.Reflection.MethodInfo.GetCurrentMethod.Name & " UserNotificationState=" & useState.ToString)

        ' Any state other than UserAcceptsNotifications shows nothing at all, and the Tag is not
        ' updated either.
        If useState = ClientFormGlobals.UserNotificationStates.UserAcceptsNotifications Then
            With NotificationIcon
                .Tag = TipCallID
                .BalloonTipIcon = TipMessageIcon
                .BalloonTipText = TipMessageText
                .BalloonTipTitle = m_productName
                ' The timeout passed to ShowBalloonTip is in milliseconds and comes from
                ' NotifyMessageDuration.
                .ShowBalloonTip(My.Settings.NotifyMessageDuration)
            End With
        End If
    End Sub

    ''' <summary>
    ''' Drops the counts from the tab captions, the status label and the tray tooltip, and returns
    ''' the icon to its normal state for the agent's current status.
    ''' </summary>
    Private Sub prvResetNotifications()
        '
        ' Clear any notifications because an error has occured.
        '
        Me.TabPageCalls.Text = "Call Queue"
        Me.TabPageCallbacks.Text = "Callback Queue"
        Me.TabPageAgents.Text = "Agent Status"

        Me.ToolStripStatusLabelItemCount.Text = ""

        NotificationIcon.Text = m_productName

        prvSetIconNormal()
    End Sub
    ''' <summary>
    ''' Recounts the three grids on each call. It then sets the icon severity, tab captions, status
    ''' label and tray tooltip from those counts, and reads only the grid cells it needs.
    ''' </summary>
    Private Sub prvUpdateNotifications()
        '
        ' Update call and agent notifications.
        '
        TeamQTrace.TraceVerbose(System.Reflection.MethodInfo.GetCurrentMethod.Name)

        ' The total counts every row but Route and None rows. Waiting is derived as total minus
        ' closed minus overdue, so every other row in neither group counts as waiting. For example,
        ' 10 rows with 3 Active or NoAnswer and 2 overdue gives 5 waiting.
        Dim useCallQueueItemCount As Integer = Me.DataGridViewCalls.Rows.Count
        Dim useCallQueueWaitingCount As Integer = 0
        Dim useCallQueueClosedCount As Integer = 0
        Dim useCallQueueOverdueCount As Integer = 0

        Dim qRow As DataGridViewRow
        ' The status cell value is cast to TeamQCallStatus, so each row is expected to hold a
        ' status code in that column.
        For Each qRow In Me.DataGridViewCalls.Rows

            Dim currentStatus As TeamQCallStatus =
                CType(qRow.Cells(ClientFormGlobals.COL_NAME_CALL_STATUS).Value, TeamQCallStatus)

            Select Case currentStatus

                ' Connected and Timeout rows count as closed. Rows in any status not listed here
                ' are checked against their threshold.
                Case TeamQCallStatus.Connected,
                     TeamQCallStatus.Timeout
                    useCallQueueClosedCount += 1

                Case TeamQCallStatus.Route
                    ' Do not include in any count.
                    useCallQueueItemCount -= 1

                Case TeamQCallStatus.None
                    useCallQueueItemCount -= 1

                Case Else
                    Dim callWaitSeconds As Long = prvServerTimeDurationSeconds(qRow.Cells(ClientFormGlobals.COL_NAME_CALL_DURATION).Value)
                    Dim callNotifyThreshold As Integer = CType(qRow.Cells(ClientFormGlobals.COL_NAME_CALL_NOTIFY_THRESHOLD).Value, Integer)
                    ' A threshold of 0 or less means the row can never be overdue. With a
                    ' threshold of 60, a wait of 61 seconds counts as overdue and a wait of 60
                    ' does not.
                    If (callNotifyThreshold > 0) AndAlso
                       (callWaitSeconds > callNotifyThreshold) Then
                        ' Overdue call.
                        useCallQueueOverdueCount += 1
                    End If

            End Select
        Next

        ' Count the items not in a closed status.
        useCallQueueWaitingCount = useCallQueueItemCount - useCallQueueClosedCount - useCallQueueOverdueCount

        ' Callbacks are counted by the same rules as calls: Route and None rows leave the total,
        ' and closed and overdue rows are taken away to give the waiting count.
        Dim useCallbackQueueCount As Integer = Me.DataGridViewCallbacks.Rows.Count
        Dim useCallbackQueueWaitingCount As Integer = 0
        Dim useCallbackQueueClosedCount As Integer = 0
        Dim useCallbackQueueOverdueCount As Integer = 0

        For Each qRow In Me.DataGridViewCallbacks.Rows

            Dim currentStatus As TeamQCallStatus =
                CType(qRow.Cells(ClientFormGlobals.COL_NAME_CALL_STATUS).Value, TeamQCallStatus)

            Select Case currentStatus

                Case TeamQCallStatus.Connected,
                     TeamQCallStatus.Timeout
                    useCallbackQueueClosedCount += 1

                Case TeamQCallStatus.Route
                    useCallbackQueueCount -= 1
                Case TeamQCallStatus.None
                    useCallbackQueueCount -= 1

                Case Else
                    Dim callWaitSeconds As Long = prvServerTimeDurationSeconds(qRow.Cells(ClientFormGlobals.COL_NAME_CALL_DURATION).Value)
                    Dim callNotifyThreshold As Integer = CType(qRow.Cells(ClientFormGlobals.COL_NAME_CALL_NOTIFY_THRESHOLD).Value, Integer)
                    If (callNotifyThreshold > 0) AndAlso
                        (callWaitSeconds > callNotifyThreshold) Then
                        ' Overdue call.
                        useCallbackQueueOverdueCount += 1
                    End If

            End Select
        Next

        ' Count the items not in a closed status.
        useCallbackQueueWaitingCount = useCallbackQueueCount - useCallbackQueueClosedCount - useCallbackQueueOverdueCount

        ' Every agent row counts toward the total. Only rows whose status code is Idle or Waiting
        ' count as available.
        Dim useAgentCount As Integer = Me.DataGridViewAgents.Rows.Count
        Dim useAgentAvailableCount As Integer = 0
        For Each qRow In Me.DataGridViewAgents.Rows
            Dim currentAgentStatus As TeamQAgentStatus =
                CType(qRow.Cells(ClientFormGlobals.COL_NAME_AGENT_STATUS_CODE).Value, TeamQAgentStatus)
            Select Case currentAgentStatus
                Case TeamQAgentStatus.Idle,
                    TeamQAgentStatus.Waiting
                    useAgentAvailableCount += 1
            End Select
        Next

        ' The icon shows the most severe state first: a closed database connection, then any
        ' overdue row, then any waiting row, then normal. When m_objDB is Nothing, the database
        ' check is skipped.
        If (m_objDB IsNot Nothing) AndAlso
           (m_objDB.Connection.State = ConnectionState.Closed) Then
            ' Database is closed - set the chared icon error state.
            prvSetIconError()
        ElseIf (useCallbackQueueOverdueCount > 0) OrElse
               (useCallQueueOverdueCount > 0) Then
            ' One or more queues have overdue calls.
            prvSetIconWarning()
        ElseIf (useCallQueueWaitingCount > 0) OrElse
               (useCallbackQueueWaitingCount > 0) Then
            ' One or more queues have unanswered calls.
            prvSetIconInfo()
        Else
            ' No active calls or callbacks.
            prvSetIconNormal()

            ' Flashing stops only in the normal branch, when no call or callback is waiting or
            ' overdue.
            TeamQTrace.TraceVerbose(System.Reflection.MethodInfo.GetCurrentMethod.Name & " FlashWindowIcon(Stop)")
            ClientFormGlobals.FlashWindowIcon(Me.Handle, ClientFormGlobals.FlashWindowFlags.Stop, 0, 0)
        End If

        ' Each tab caption shows its waiting or available count, for example "Call Queue (5)".
        Me.TabPageCalls.Text = "Call Queue (" & useCallQueueWaitingCount.ToString & ")"
        Me.TabPageCallbacks.Text = "Callback Queue (" & useCallbackQueueWaitingCount.ToString & ")"
        Me.TabPageAgents.Text = "Agent Status (" & useAgentAvailableCount.ToString & ")"

        ' The status label describes the selected tab. Any tab other than agents or callbacks
        ' shows the call counts.
        If TabControl.SelectedTab.Equals(TabPageAgents) Then

            If (useAgentCount > 0) Then
                Me.ToolStripStatusLabelItemCount.Text =
                    "Agents " & useAgentCount.ToString &
                    " - Available " & useAgentAvailableCount.ToString
            Else
                Me.ToolStripStatusLabelItemCount.Text = "Agents 0"
            End If

        ElseIf TabControl.SelectedTab.Equals(TabPageCallbacks) Then

            If (useCallbackQueueCount > 0) Then

                Me.ToolStripStatusLabelItemCount.Text =
                    "Callbacks " & useCallbackQueueCount.ToString &
                    " - Waiting " & useCallbackQueueWaitingCount.ToString &
                    " - Overdue " & useCallbackQueueOverdueCount.ToString

            Else
                Me.ToolStripStatusLabelItemCount.Text = "Callbacks 0"
            End If

        Else

            If (useCallQueueItemCount > 0) Then

                Me.ToolStripStatusLabelItemCount.Text =
                    "Calls " & useCallQueueItemCount.ToString &
                    " - Waiting " & useCallQueueWaitingCount.ToString &
                    " - Overdue " & useCallQueueOverdueCount.ToString

            Else
                Me.ToolStripStatusLabelItemCount.Text = "Calls 0"
            End If

        End If

        ' The tooltip packs total:waiting:overdue for calls and total:available for agents, for
        ' example "Calls 10:5:2 - Agents 4:1". Callback counts are not part of it.
        NotificationIcon.Text =
            "Calls " & useCallQueueItemCount.ToString & ":" & useCallQueueWaitingCount.ToString & ":" & useCallQueueOverdueCount.ToString &
            " - Agents " & useAgentCount.ToString & ":" & useAgentAvailableCount.ToString

    End Sub

    ''' <summary>
    ''' Sets the no-activity icon on both the tray and the form. An agent status of Pending,
    ''' SignedOut, Idle or Busy picks the "Unavailable" variant.
    ''' </summary>
    Private Sub prvSetIconNormal()
        '
        ' Set the normal icon.
        '
        TeamQTrace.TraceVerbose(System.Reflection.MethodInfo.GetCurrentMethod.Name)

        ' A ToolStripStyle of 0 uses the CM icon set. Any other value uses the Classic set.
        If My.Settings.ToolStripStyle = 0 Then
            Select Case m_Agent.Status
                Case TeamQAgentStatus.Pending,
                     TeamQAgentStatus.SignedOut,
                     TeamQAgentStatus.Idle,
                     TeamQAgentStatus.Busy
                    NotificationIcon.Icon = My.Resources.CM_Notify_None_Unavailable
                    Me.Icon = My.Resources.CM_Notify_None_Unavailable
                Case Else
                    NotificationIcon.Icon = My.Resources.CM_Notify_None
                    Me.Icon = My.Resources.CM_Notify_None
            End Select
        Else
            Select Case m_Agent.Status
                Case TeamQAgentStatus.Pending,
                     TeamQAgentStatus.SignedOut,
                     TeamQAgentStatus.Idle,
                     TeamQAgentStatus.Busy
                    NotificationIcon.Icon = My.Resources.Classic_Notify_None_Unavailable
                    Me.Icon = My.Resources.Classic_Notify_None_Unavailable
                Case Else
                    NotificationIcon.Icon = My.Resources.Classic_Notify_None
                    Me.Icon = My.Resources.Classic_Notify_None
            End Select
        End If
    End Sub
    ''' <summary>
    ''' Sets the waiting-calls icon on both the tray and the form. It chooses the icon set and the
    ''' Unavailable variant by the same rules as prvSetIconNormal.
    ''' </summary>
    Private Sub prvSetIconInfo()
        '
        ' Set the information icon.
        '
        TeamQTrace.TraceVerbose(System.Reflection.MethodInfo.GetCurrentMethod.Name)
        If My.Settings.ToolStripStyle = 0 Then
            Select Case m_Agent.Status
                Case TeamQAgentStatus.Pending,
                     TeamQAgentStatus.SignedOut,
                     TeamQAgentStatus.Idle,
                     TeamQAgentStatus.Busy
                    NotificationIcon.Icon = My.Resources.CM_Notify_Info_Unavailable
                    Me.Icon = My.Resources.CM_Notify_Info_Unavailable
                Case Else
                    NotificationIcon.Icon = My.Resources.CM_Notify_Info
                    Me.Icon = My.Resources.CM_Notify_Info
            End Select
        Else
            Select Case m_Agent.Status
                Case TeamQAgentStatus.Pending,
                     TeamQAgentStatus.SignedOut,
                     TeamQAgentStatus.Idle,
                     TeamQAgentStatus.Busy
                    NotificationIcon.Icon = My.Resources.Classic_Notify_Info_Unavailable
                    Me.Icon = My.Resources.Classic_Notify_Info_Unavailable
                Case Else
                    NotificationIcon.Icon = My.Resources.Classic_Notify_Info
                    Me.Icon = My.Resources.Classic_Notify_Info
            End Select
        End If
    End Sub

End Class
