' Prepares the main form's calls grid, menus and toolstrips. The grid part turns off automatic
' column creation and builds a fixed, ordered set of bound columns, most of them hidden. The menu
' and tab routines enable or disable controls from the form's shared state: the database handle
' m_objDB, the agent object m_Agent and the supervisor and administrator flags. The toolstrip
' routines apply appearance settings and then set the recording buttons from the connected call's
' recording mode and status. prvInitializeCallRecordingToolStripButtons ends by calling
' prvAdjustCallRecordingToolStripButtons, so a settings change also refreshes the button states.
Imports System.Reflection
Imports System.Threading
Imports BELNETIA.TeamQClient
Imports BELNETIA.TeamQClient.ClientCallbackManager
Imports System.Runtime.InteropServices.Marshal

Partial Public Class MainForm
    Inherits Form

#Region " PRIVATE METHODS "

#Region " INITIALIZE "


    ''' <summary>
    ''' Sets the grid's behaviour, then builds 39 columns and binds each to a data-source field
    ''' through DataPropertyName. Code that finds a column by Name must use the Name, which can
    ''' differ from the bound field: CallStartTime binds StartTime, StatusDuration binds
    ''' StatusStartTime, AssignedAgentID binds AgentID, AssignedAgentName binds AgentName, and
    ''' UserF0 to UserF9 bind F0 to F9. Only seven columns start visible: TeamID, CallbackNumber,
    ''' Identification, Selection, Status, Duration and AssignedAgentID.
    ''' </summary>
    Private Sub prvConfigureCallsGridSettings(ByRef targetDataGridView As DataGridView,
                                              ByVal targetDataGridViewName As String)
        ' This routine will configure and create the appearance
        ' of the calls grid in the main screen
        '
        Dim colTeamID As DataGridViewTextBoxColumn
        Dim colCBNumber As DataGridViewTextBoxColumn
        Dim colIdentification As DataGridViewTextBoxColumn
        Dim colSelection As DataGridViewTextBoxColumn
        Dim colANI As DataGridViewTextBoxColumn
        Dim colDNIS As DataGridViewTextBoxColumn
        Dim colStatus As DataGridViewTextBoxColumn
        Dim colCallBegin As DataGridViewTextBoxColumn
        Dim colStatusBegin As DataGridViewTextBoxColumn
        Dim colDuration As DataGridViewTextBoxColumn
        Dim colAgentID As DataGridViewTextBoxColumn
        Dim colTeamPath As DataGridViewTextBoxColumn
        Dim colDestination As DataGridViewTextBoxColumn
        Dim colTeamName As DataGridViewTextBoxColumn
        Dim colTeamMailbox As DataGridViewTextBoxColumn
        Dim colQueueID As DataGridViewTextBoxColumn
        Dim colQueueName As DataGridViewTextBoxColumn
        Dim colUser0 As DataGridViewTextBoxColumn
        Dim colUser1 As DataGridViewTextBoxColumn
        Dim colUser2 As DataGridViewTextBoxColumn
        Dim colUser3 As DataGridViewTextBoxColumn
        Dim colUser4 As DataGridViewTextBoxColumn
        Dim colUser5 As DataGridViewTextBoxColumn
        Dim colUser6 As DataGridViewTextBoxColumn
        Dim colUser7 As DataGridViewTextBoxColumn
        Dim colUser8 As DataGridViewTextBoxColumn
        Dim colUser9 As DataGridViewTextBoxColumn
        Dim colCallID As DataGridViewTextBoxColumn
        Dim colGUID As DataGridViewTextBoxColumn
        Dim colNotifyThreshold As DataGridViewTextBoxColumn
        Dim colAllowMessage As DataGridViewTextBoxColumn
        Dim colAllowHold As DataGridViewTextBoxColumn
        Dim colAllowRedirect As DataGridViewTextBoxColumn
        Dim colPriority As DataGridViewTextBoxColumn
        Dim colCallNotes As DataGridViewTextBoxColumn
        Dim colCallType As DataGridViewTextBoxColumn
        Dim colCallRecMode As DataGridViewTextBoxColumn
        Dim colCallRecStatus As DataGridViewImageColumn
        Dim colCallDefCBDelay As DataGridViewTextBoxColumn

        ' The trace records the grid's current Name before the rename further down, so the log
        ' shows both the old and the new name.
        TeamQTrace.TraceVerbose(MethodInfo.GetCurrentMethod.Name & " [" & targetDataGridView.Name & ", " & targetDataGridViewName & "]")

        With targetDataGridView
            'the following will enable double buffering on the grid forms
            'to greatly reduce the flicker that results when the display
            'is refreshed
            '
            ClientFormGlobals.DoubleBuffered(targetDataGridView, True)

            ' The next several selections mostly control look and feel
            .AllowDrop = False
            ' Together with ReadOnly and EditProgrammatically below, these settings leave the grid
            ' display-only. Users can reorder and resize columns, but they cannot add, delete or
            ' edit rows.
            .AllowUserToAddRows = False
            .AllowUserToDeleteRows = False
            .AllowUserToOrderColumns = True
            .AllowUserToResizeColumns = True
            .AllowUserToResizeRows = False

            ' You should not auto generate columns on these grids
            ' to guarentee consistent behaviour across other versions
            ' of .NET framework that may alter the base grid as to
            ' what gets created.  Much safer to explicitly define the
            ' columns that should be bound to the grid datasource
            '
            .AutoGenerateColumns = False
            .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.None
            ' Row heights follow cell content. This is why the comment below notes that error
            ' icons would change the height of each row.
            .AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.AllCellsExceptHeaders
            .BorderStyle = BorderStyle.Fixed3D
            .CellBorderStyle = DataGridViewCellBorderStyle.Sunken
            ' Copying a selection to the clipboard gives the cell values without the column header
            ' line.
            .ClipboardCopyMode = DataGridViewClipboardCopyMode.EnableWithoutHeaderText
            .ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize
            .DefaultCellStyle.SelectionBackColor = Color.FromKnownColor(KnownColor.GradientInactiveCaption)
            .DefaultCellStyle.SelectionForeColor = Color.FromKnownColor(KnownColor.ControlText)
            .EditMode = DataGridViewEditMode.EditProgrammatically
            .MultiSelect = False
            .Name = targetDataGridViewName
            .ReadOnly = True
            .RowHeadersVisible = True
            .ScrollBars = ScrollBars.Both
            ' With the EnableCellSelect setting on, users can select single cells, and a click on
            ' a row header still selects the whole row. With it off, any click selects the entire
            ' row.
            If My.Settings.EnableCellSelect Then
                .SelectionMode = DataGridViewSelectionMode.RowHeaderSelect
            Else
                .SelectionMode = DataGridViewSelectionMode.FullRowSelect
            End If

            ' Don't display cell error icons.
            ' They should never occur and would have to be either expanded
            ' each row or they would change the height of each row
            '
            .ShowCellErrors = False
            .ShowCellToolTips = True
            .ShowEditingIcon = False
            .ShowRowErrors = False
            ' StandardTab makes the Tab key move focus to the next control instead of the next
            ' cell.
            .StandardTab = True

        End With

        ' Define the columns that will serve as the holding places for the data prescribed by the TeamQLib
        ' organize them so they are grouped together in a logical fashion
        '
        'TeamID
        '
        colTeamID = New DataGridViewTextBoxColumn
        With colTeamID
            .Name = "TeamID"
            .DataPropertyName = "TeamID"
            .HeaderText = "TeamID"
            .Visible = True
        End With

        'CallBackNumber
        '
        colCBNumber = New DataGridViewTextBoxColumn
        With colCBNumber
            .Name = "CallbackNumber"
            .DataPropertyName = "CallbackNumber"
            .HeaderText = "CallbackNumber"
            .Visible = True
        End With

        'Identification
        '
        colIdentification = New DataGridViewTextBoxColumn
        With colIdentification
            .Name = "Identification"
            .DataPropertyName = "Identification"
            .HeaderText = "Identification"
            .Visible = True
        End With

        'Selection
        '
        colSelection = New DataGridViewTextBoxColumn
        With colSelection
            .Name = "Selection"
            .DataPropertyName = "Selection"
            .HeaderText = "Selection"
            .Visible = True
        End With

        'ANI
        '
        colANI = New DataGridViewTextBoxColumn
        With colANI
            .Name = "ANI"
            .DataPropertyName = "ANI"
            .HeaderText = "ANI"
            .Visible = False
        End With

        'DNIS
        '
        colDNIS = New DataGridViewTextBoxColumn
        With colDNIS
            .Name = "DNIS"
            .DataPropertyName = "DNIS"
            .HeaderText = "DNIS"
            .Visible = False
        End With

        'Status
        '
        colStatus = New DataGridViewTextBoxColumn
        With colStatus
            .Name = "Status"
            .DataPropertyName = "Status"
            .HeaderText = "Status"
            ' Setting ValueType to String tells the grid to format and parse the Status cells as
            ' text, whatever type the bound field holds.
            .ValueType = GetType(String)
            .Visible = True
        End With

        'Call Begin
        '
        colCallBegin = New DataGridViewTextBoxColumn
        ' The column is named CallStartTime but bound to the StartTime field. Format "T" is the
        ' long time pattern, so only the time of day is shown and the date part of the Date value
        ' is dropped.
        With colCallBegin
            .Name = "CallStartTime"
            .DataPropertyName = "StartTime"
            .HeaderText = "StartTime"
            .DefaultCellStyle.Format = "T"
            .ValueType = GetType(Date)
            .Visible = False
        End With

        'StatusDuration
        '
        colStatusBegin = New DataGridViewTextBoxColumn
        ' The name and header say StatusDuration, but the cells take their value straight from the
        ' StatusStartTime field.
        With colStatusBegin
            .Name = "StatusDuration"
            .DataPropertyName = "StatusStartTime"
            .HeaderText = "StatusDuration"
            .Visible = False
        End With

        'Duration
        '
        colDuration = New DataGridViewTextBoxColumn
        With colDuration
            .Name = "Duration"
            .DataPropertyName = "Duration"
            .HeaderText = "Duration"
            .Visible = True
        End With

        'AssignedAgentID
        '
        colAgentID = New DataGridViewTextBoxColumn
        With colAgentID
            .Name = "AssignedAgentID"
            .DataPropertyName = "AgentID"
            .HeaderText = "AgentID"
            .Visible = True
        End With

        'Assigned Agent Name
        '
        colTeamPath = New DataGridViewTextBoxColumn
        ' Despite the variable name colTeamPath, this is the AssignedAgentName column bound to
        ' AgentName. The variable is also the one added to the grid after the AgentID column.
        With colTeamPath
            .Name = "AssignedAgentName"
            .DataPropertyName = "AgentName"
            .HeaderText = "AgentName"
            .Visible = False
        End With

        'Destination
        '
        colDestination = New DataGridViewTextBoxColumn
        With colDestination
            .Name = "Destination"
            .DataPropertyName = "Destination"
            .HeaderText = "Destination"
            .Visible = False
        End With

        'TeamName
        '
        colTeamName = New DataGridViewTextBoxColumn
        With colTeamName
            .Name = "TeamName"
            .DataPropertyName = "TeamName"
            .HeaderText = "TeamName"
            .Visible = False
        End With

        'TeamMailbox
        '
        colTeamMailbox = New DataGridViewTextBoxColumn
        With colTeamMailbox
            .Name = "TeamMailbox"
            .DataPropertyName = "TeamMailbox"
            .HeaderText = "TeamMailbox"
            .Visible = False
        End With

        'QueueID
        '
        colQueueID = New DataGridViewTextBoxColumn
        With colQueueID
            .Name = "QueueID"
            .DataPropertyName = "QueueID"
            .HeaderText = "QueueID"
            .Visible = False
        End With

        'QueueName
        '
        colQueueName = New DataGridViewTextBoxColumn
        With colQueueName
            .Name = "QueueName"
            .DataPropertyName = "QueueName"
            .HeaderText = "QueueName"
            .Visible = False
        End With

        'User0
        '
        colUser0 = New DataGridViewTextBoxColumn
        ' The ten user columns F0 to F9 follow the same pattern: the name is prefixed with User,
        ' while the header and bound field are the bare F0 to F9 names.
        With colUser0
            .Name = "UserF0"
            .DataPropertyName = "F0"
            .HeaderText = "F0"
            .Visible = False
        End With

        'User1
        '
        colUser1 = New DataGridViewTextBoxColumn
        With colUser1
            .Name = "UserF1"
            .DataPropertyName = "F1"
            .HeaderText = "F1"
            .Visible = False
        End With

        'User2
        '
        colUser2 = New DataGridViewTextBoxColumn
        With colUser2
            .Name = "UserF2"
            .DataPropertyName = "F2"
            .HeaderText = "F2"
            .Visible = False
        End With

        'User3
        '
        colUser3 = New DataGridViewTextBoxColumn
        With colUser3
            .Name = "UserF3"
            .DataPropertyName = "F3"
            .HeaderText = "F3"
            .Visible = False
        End With

        'User4
        '
        colUser4 = New DataGridViewTextBoxColumn
        With colUser4
            .Name = "UserF4"
            .DataPropertyName = "F4"
            .HeaderText = "F4"
            .Visible = False
        End With

        'User5
        '
        colUser5 = New DataGridViewTextBoxColumn
        With colUser5
            .Name = "UserF5"
            .DataPropertyName = "F5"
            .HeaderText = "F5"
            .Visible = False
        End With

        'User6
        '
        colUser6 = New DataGridViewTextBoxColumn
        With colUser6
            .Name = "UserF6"
            .DataPropertyName = "F6"
            .HeaderText = "F6"
            .Visible = False
        End With

        'User7
        '
        colUser7 = New DataGridViewTextBoxColumn
        With colUser7
            .Name = "UserF7"
            .DataPropertyName = "F7"
            .HeaderText = "F7"
            .Visible = False
        End With

        'User8
        '
        colUser8 = New DataGridViewTextBoxColumn
        With colUser8
            .Name = "UserF8"
            .DataPropertyName = "F8"
            .HeaderText = "F8"
            .Visible = False
        End With

        'User9
        '
        colUser9 = New DataGridViewTextBoxColumn
        With colUser9
            .Name = "UserF9"
            .DataPropertyName = "F9"
            .HeaderText = "F9"
            .Visible = False
        End With

        'CallID
        '
        colCallID = New DataGridViewTextBoxColumn
        With colCallID
            .Name = "CallID"
            .DataPropertyName = "CallID"
            ' For this column and the ones from Priority onward, the header and bound field are
            ' copied from .Name. Renaming one of these columns therefore also changes the field it
            ' binds to.
            .HeaderText = .Name
            .Visible = False
        End With

        'GUID
        '
        colGUID = New DataGridViewTextBoxColumn
        With colGUID
            .Name = "GUID"
            .DataPropertyName = "GUID"
            .HeaderText = "GUID"
            ' ValueType Guid means the cell formats its value as a Guid rather than as plain text.
            .ValueType = GetType(Guid)
            .Visible = False
        End With

        'Notify Threshold
        '
        colNotifyThreshold = New DataGridViewTextBoxColumn
        With colNotifyThreshold
            .Name = "NotifyThreshold"
            .DataPropertyName = "NotifyThreshold"
            .HeaderText = "NotifyThreshold"
            .Visible = False
        End With

        'Allow Message
        '
        colAllowMessage = New DataGridViewTextBoxColumn
        With colAllowMessage
            .Name = "AllowMessage"
            .DataPropertyName = "AllowMessage"
            .HeaderText = "AllowMessage"
            .Visible = False
        End With

        'Allow Hold
        '
        colAllowHold = New DataGridViewTextBoxColumn
        With colAllowHold
            .Name = "AllowHold"
            .DataPropertyName = "AllowHold"
            .HeaderText = "AllowHold"
            .Visible = False
        End With

        'Allow Redirect
        '
        colAllowRedirect = New DataGridViewTextBoxColumn
        With colAllowRedirect
            .Name = "AllowRedirect"
            .DataPropertyName = "AllowRedirect"
            .HeaderText = "AllowRedirect"
            .Visible = False
        End With

        'Priority
        '
        colPriority = New DataGridViewTextBoxColumn
        With colPriority
            .Name = "Priority"
            .DataPropertyName = .Name
            .HeaderText = .Name
            .Visible = False
        End With

        'CallNotes
        '
        colCallNotes = New DataGridViewTextBoxColumn
        With colCallNotes
            .Name = "CallNotes"
            .DataPropertyName = .Name
            .HeaderText = .Name
            .Visible = False
        End With

        'CallType
        '
        colCallType = New DataGridViewTextBoxColumn
        With colCallType
            .Name = "CallType"
            .DataPropertyName = .Name
            .HeaderText = .Name
            .Visible = False
        End With

        'CallRecMode
        '
        colCallRecMode = New DataGridViewTextBoxColumn
        With colCallRecMode
            .Name = "CallRecMode"
            .DataPropertyName = .Name
            .HeaderText = .Name
            .Visible = False
        End With

        'CallRecStatus
        '
        colCallRecStatus = New DataGridViewImageColumn
        ' An image column shows the call's recording status as a picture instead of text. RecNone
        ' is the column's image for cells that have no value. The custom cell template must derive
        ' from DataGridViewImageCell, because the column's CellTemplate setter rejects any other
        ' cell type.
        With colCallRecStatus
            .Name = "CallRecStatus"
            .DataPropertyName = .Name
            .HeaderText = .Name
            .Visible = False
            .ValuesAreIcons = False
            .ImageLayout = DataGridViewImageCellLayout.Normal
            .Image = My.Resources.RecNone
            .CellTemplate = New CallRecordingStatusImageCell
        End With

        'DefaultCallbackDelay
        '
        colCallDefCBDelay = New DataGridViewTextBoxColumn()
        With colCallDefCBDelay
            .Name = "DefaultCallbackDelay"
            .DataPropertyName = .Name
            .HeaderText = .Name
            ' ValueType Integer means the DefaultCallbackDelay cells are formatted as whole
            ' numbers.
            .ValueType = GetType(Integer)
            .Visible = False
        End With

        ' Clearing first means a repeat call rebuilds the column set instead of appending a second
        ' copy. The order of the Add calls, not the order of declaration, sets the initial
        ' left-to-right layout. For example, StatusDuration comes before CallStartTime, and
        ' CallType sits right after Duration. Users may still reorder columns, since
        ' AllowUserToOrderColumns is on.
        With targetDataGridView.Columns
            .Clear()
            .Add(colTeamID)
            .Add(colCBNumber)
            .Add(colIdentification)
            .Add(colSelection)
            .Add(colANI)
            .Add(colDNIS)
            .Add(colStatus)
            .Add(colStatusBegin)
            .Add(colCallBegin)
            .Add(colDuration)
            .Add(colCallType)
            .Add(colAgentID)
            .Add(colTeamPath)
            .Add(colDestination)
            .Add(colTeamName)
            .Add(colTeamMailbox)
            .Add(colPriority)
            .Add(colQueueID)
            .Add(colQueueName)
            .Add(colCallNotes)
            .Add(colUser0)
            .Add(colUser1)
            .Add(colUser2)
            .Add(colUser3)
            .Add(colUser4)
            .Add(colUser5)
            .Add(colUser6)
            .Add(colUser7)
            .Add(colUser8)
            .Add(colUser9)
            .Add(colCallID)
            .Add(colGUID)
            .Add(colCallRecMode)
            .Add(colCallRecStatus)
            .Add(colNotifyThreshold)
            .Add(colAllowMessage)
            .Add(colAllowHold)
            .Add(colAllowRedirect)
            .Add(colCallDefCBDelay)
        End With

    End Sub

    ''' <summary>
    ''' Set which of the menu items should be visible to the user.
    ''' </summary>
    ''' <remarks>
    ''' There are three cases.  (1) the user has not connnected to the database, (2) the user is either an Agent or Supervisor,
    ''' (3) the user is a Administrator.
    ''' </remarks>
    Private Sub prvInitializeMenuItems(ByVal AgentSignedIn As Boolean)

        ' The result depends on shared form state as well as the argument. m_objDB being Nothing
        ' counts as not connected, and the supervisor and administrator flags choose which Manage
        ' items appear.
        TeamQTrace.TraceVerbose(MethodInfo.GetCurrentMethod.Name)

        ' Connect and Disconnect share one menu item: its text, image and enabled state flip with
        ' the connection. While connected, Disconnect is disabled as long as an agent is signed
        ' in, so the user must log off first.
        If m_objDB Is Nothing Then
            FileConnectToolStripMenuItem.Enabled = True
            FileConnectToolStripMenuItem.Text = "C&onnect"
            FileConnectToolStripMenuItem.Image = My.Resources.DB_Connect
        Else
            FileConnectToolStripMenuItem.Enabled = Not AgentSignedIn
            FileConnectToolStripMenuItem.Text = "Disc&onnect"
            FileConnectToolStripMenuItem.Image = My.Resources.DB_Disconnect
        End If

        ToolStripStatusLabel.ForeColor = Color.FromKnownColor(KnownColor.ControlText)

        FileToolStripMenuItem.Enabled = True
        FileSettingsToolStripMenuItem.Enabled = True
        FileExitToolStripMenuItem.Enabled = True
        ' Logon and Logoff are exact opposites, so exactly one of them is enabled at any time.
        FileLogoffToolStripMenuItem.Enabled = AgentSignedIn
        FileLogonToolStripMenuItem.Enabled = Not AgentSignedIn

        ViewToolStripMenuItem.Enabled = True
        ViewAgentStatusToolStripMenuItem.Enabled = AgentSignedIn
        ViewCallbackQueueToolStripMenuItem.Enabled = AgentSignedIn
        ViewCallQueueToolStripMenuItem.Enabled = AgentSignedIn
        ViewSignedOutAgentsToolStripMenuItem.Enabled = AgentSignedIn
        ViewPendingCallsToolStripMenuItem.Enabled = AgentSignedIn
        ' All Teams is both hidden and disabled for non-administrators, not just greyed out.
        ViewAllTeamsToolStripMenuItem.Visible = m_AgentIsAdministrator
        ViewAllTeamsToolStripMenuItem.Enabled = m_AgentIsAdministrator
        ViewMembershipsToolStripMenuItem.Enabled = AgentSignedIn
        ViewColumnsToolStripMenuItem.Enabled = True
        ViewToolStripsMenuItem.Enabled = True
        ViewToolStripsStandardMenuItem.Enabled = True
        ViewToolStripsCallRecordingMenuItem.Enabled = True
        ViewRefreshToolStripMenuItem.Enabled = AgentSignedIn

        StatusToolStripMenuItem.Enabled = True

        ' Every Status and Call action is reset here to disabled with default text: Pause reads
        ' "Pause (Idle)", Busy is unchecked and TakeCall shows the IMAGE_KEY_TAKE_CALL text.
        ' Enabling them for a live call is left to other code.
        StatusNextCallToolStripMenuItem.Enabled = False
        StatusPauseToolStripMenuItem.Enabled = False : StatusPauseToolStripMenuItem.Text = "Pause (Idle)"
        StatusBusyToolStripMenuItem.Enabled = False : StatusBusyToolStripMenuItem.Checked = False
        CallToolStripMenuItem.Enabled = True
        CallHangUpToolStripMenuItem.Enabled = False
        CallHoldToolStripMenuItem.Enabled = False
        CallMessageToolStripMenuItem.Enabled = False
        CallNotesToolStripMenuItem.Enabled = False
        CallRedirectToolStripMenuItem.Enabled = False
        CallTakeCallToolStripMenuItem.Enabled = False : CallTakeCallToolStripMenuItem.Text = IMAGE_KEY_TAKE_CALL

        ' The supervisor flag is tested first, so a user with both flags set gets the supervisor
        ' menu, with Users and Queues hidden. Example: connected supervisor whose agent status is
        ' Reconnecting. The Manage menu is hidden and disabled and Recordings is disabled, yet
        ' Agents, Teams, BusyCodes and LogFiles stay enabled underneath.
        If m_AgentIsSupervisor Then
            ' AndAlso short-circuits, so m_Agent.Status is read only while m_objDB is set.
            ManageToolStripMenuItem.Visible = (Not m_objDB Is Nothing AndAlso m_Agent.Status <> TeamQAgentStatus.Reconnecting)
            ManageToolStripMenuItem.Enabled = (Not m_objDB Is Nothing AndAlso m_Agent.Status <> TeamQAgentStatus.Reconnecting)
            ManageAgentsToolStripMenuItem.Enabled = (Not m_objDB Is Nothing)
            ManageTeamsToolStripMenuItem.Enabled = (Not m_objDB Is Nothing)
            ManageBusyCodesToolStripMenuItem.Enabled = (Not m_objDB Is Nothing)
            ManageLogFilesToolStripMenuItem.Enabled = (Not m_objDB Is Nothing)
            ManageRecordingsToolStripMenuItem.Enabled = (Not m_objDB Is Nothing AndAlso m_Agent.Status <> TeamQAgentStatus.Reconnecting)
            ManageUsersToolStripMenuItem.Visible = False
            ManageUsersToolStripMenuItem.Enabled = False
            ManageQueuesToolStripMenuItem.Visible = False
            ManageQueuesToolStripMenuItem.Enabled = False
        ElseIf m_AgentIsAdministrator Then
            ManageToolStripMenuItem.Visible = (Not m_objDB Is Nothing)
            ManageToolStripMenuItem.Enabled = (Not m_objDB Is Nothing)
            ManageAgentsToolStripMenuItem.Enabled = (Not m_objDB Is Nothing)
            ManageTeamsToolStripMenuItem.Enabled = (Not m_objDB Is Nothing)
            ManageBusyCodesToolStripMenuItem.Enabled = (Not m_objDB Is Nothing)
            ManageLogFilesToolStripMenuItem.Enabled = (Not m_objDB Is Nothing)
            ManageRecordingsToolStripMenuItem.Enabled = (Not m_objDB Is Nothing AndAlso m_Agent.Status <> TeamQAgentStatus.Reconnecting)
            ManageUsersToolStripMenuItem.Visible = (Not m_objDB Is Nothing)
            ManageUsersToolStripMenuItem.Enabled = (Not m_objDB Is Nothing)
            ManageQueuesToolStripMenuItem.Visible = (Not m_objDB Is Nothing)
            ManageQueuesToolStripMenuItem.Enabled = (Not m_objDB Is Nothing)
        Else
            ManageToolStripMenuItem.Visible = False
            ManageToolStripMenuItem.Enabled = False
            ManageAgentsToolStripMenuItem.Enabled = False
            ManageTeamsToolStripMenuItem.Enabled = False
            ManageBusyCodesToolStripMenuItem.Enabled = False
            ManageLogFilesToolStripMenuItem.Enabled = False
            ManageRecordingsToolStripMenuItem.Enabled = False
            ManageUsersToolStripMenuItem.Enabled = False
            ManageQueuesToolStripMenuItem.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Locks or unlocks the three grids and the tab control together. Both paths also rebuild the
    ''' tab font at the GridFontSize setting, so this call applies a changed font size as well.
    ''' </summary>
    Private Sub prvEnableTabControlItems(ByVal SetEnabled As Boolean)

        TeamQTrace.TraceVerbose(MethodInfo.GetCurrentMethod.Name & " " & SetEnabled.ToString)

        If SetEnabled Then
            DataGridViewAgents.Enabled = True
            DataGridViewCalls.Enabled = True
            DataGridViewCallbacks.Enabled = True
            TabControl.Enabled = True

            ' Use font to hide tab text when control is disabled
            '
            TabControl.Font = New Font(TabControl.Font.FontFamily, Convert.ToSingle(My.Settings.GridFontSize), FontStyle.Regular, GraphicsUnit.Point)
        Else
            ' The Calls tab is selected before the controls are disabled, so the disabled form
            ' always shows the Calls page.
            TabControl.SelectTab(TabPageCalls)
            DataGridViewAgents.Enabled = False
            DataGridViewCalls.Enabled = False
            DataGridViewCallbacks.Enabled = False
            TabControl.Enabled = False

            ' Use font to hide tab text when control is disabled
            '
            TabControl.Font = New Font(TabControl.Font.FontFamily, Convert.ToSingle(My.Settings.GridFontSize), FontStyle.Strikeout, GraphicsUnit.Point)
        End If

    End Sub

    ''' <summary>
    ''' Applies the call recording toolstrip's size, overflow direction and button display settings,
    ''' then refreshes button states. All of it runs inside SuspendLayout and ResumeLayout, so the
    ''' strip lays out once at the end instead of after each change.
    ''' </summary>
    Private Sub prvInitializeCallRecordingToolStripButtons()
        ' After settings are applied or when coming out of background thread initializations,
        ' need to initialize the call recording toolstrip items according to the settigns
        '
        TeamQTrace.TraceVerbose(MethodInfo.GetCurrentMethod.Name)

        Dim obj As System.Object

        ToolStripCallRecording.SuspendLayout()

        With ToolStripCallRecording
            .ImageScalingSize = My.Settings.CallRecToolStripImageSize
            .OverflowButton.DropDownDirection = ToolStripDropDownDirection.BelowRight
        End With

        ' Only ToolStripButton items are restyled, so the status label on this strip keeps its own
        ' display style. obj is a plain Object, and its properties are set through late binding.
        For Each obj In ToolStripCallRecording.Items
            If TypeOf obj Is ToolStripButton Then
                With obj
                    .DisplayStyle = My.Settings.CallRecToolStripItemDisplayStyle
                    .TextImageRelation = My.Settings.CallRecToolStripItemTextImageRelation
                End With
            End If
        Next

        ' Run while layout is still suspended, so the enabled state, text and image changes land
        ' in the same single layout pass.
        prvAdjustCallRecordingToolStripButtons()

        ToolStripCallRecording.ResumeLayout()

    End Sub

    ''' <summary>
    ''' Applies the standard toolstrip settings: the image set of the style (0 = CM, else Classic)
    ''' under the IMAGE_KEY_* names the buttons switch between, the image size, overflow direction
    ''' and button display style.
    ''' </summary>
    Private Sub prvInitializeStandardToolStripButtons()
        TeamQTrace.TraceVerbose(MethodInfo.GetCurrentMethod.Name)

        ' keys and images are parallel arrays of 14 entries, paired by index. A new key needs its
        ' image at the same position in both image sets. In the Classic set, MAKE_BUSY and
        ' AGENT_BUSY both map to Classic_MakeBusy, so that style shows no visual change between
        ' the two states.
        Dim keys() As String = {IMAGE_KEY_EXIT, IMAGE_KEY_HANGUP, IMAGE_KEY_HOLD, IMAGE_KEY_LOGOFF, IMAGE_KEY_LOGON, IMAGE_KEY_MESSAGE, IMAGE_KEY_NEXT_CALL,
                                IMAGE_KEY_PAUSE, IMAGE_KEY_RESUME, IMAGE_KEY_REDIRECT, IMAGE_KEY_RELEASE, IMAGE_KEY_TAKE_CALL, IMAGE_KEY_MAKE_BUSY, IMAGE_KEY_AGENT_BUSY}
        Dim images() As Image
        If My.Settings.ToolStripStyle = 0 Then
            images = {My.Resources.UCCM_Exit, My.Resources.UCCM_Hangup, My.Resources.UCCM_Hold, My.Resources.UCCM_Logoff, My.Resources.UCCM_Logon, My.Resources.UCCM_Message, My.Resources.UCCM_NextCall,
                      My.Resources.UCCM_Pause, My.Resources.UCCM_Resume, My.Resources.UCCM_Redirect, My.Resources.UCCM_Release, My.Resources.UCCM_TakeCall, My.Resources.UCCM_MakeBusy, My.Resources.UCCM_MakeBusyBusy}
        Else
            images = {My.Resources.Classic_Exit, My.Resources.Classic_Hangup, My.Resources.Classic_Hold, My.Resources.Classic_Logoff, My.Resources.Classic_Logon, My.Resources.Classic_Message, My.Resources.Classic_NextCall,
                      My.Resources.Classic_Pause, My.Resources.Classic_Resume, My.Resources.Classic_Redirect, My.Resources.Classic_Release, My.Resources.Classic_TakeCall, My.Resources.Classic_MakeBusy, My.Resources.Classic_MakeBusy}
        End If
        ' A fresh 32-bit ImageList is built on each call. The ImageList scales every image to the
        ' ToolStripImageSize setting. Assigning it replaces the strip's previous list, so items
        ' that refer to these keys pick up the new style.
        Dim imageList As New ImageList With {.ColorDepth = ColorDepth.Depth32Bit, .ImageSize = My.Settings.ToolStripImageSize}
        For i As Integer = 0 To keys.Length - 1
            imageList.Images.Add(keys(i), images(i))
        Next

        ToolStripStandard.SuspendLayout()

        With ToolStripStandard
            .ImageList = imageList
            .ImageScalingSize = My.Settings.ToolStripImageSize
            .OverflowButton.DropDownDirection = ToolStripDropDownDirection.BelowRight
        End With

        For Each item As ToolStripItem In ToolStripStandard.Items
            ' Unlike the recording strip, drop-down buttons here get the display settings too.
            If TypeOf item Is ToolStripButton OrElse TypeOf item Is ToolStripDropDownButton Then
                item.DisplayStyle = My.Settings.ToolStripItemDisplayStyle
                item.TextImageRelation = My.Settings.ToolStripItemTextImageRelation
            End If
        Next

        ToolStripStandard.ResumeLayout()

    End Sub

    ''' <summary>
    ''' Sets the recording buttons from the connected call: an Envision call follows the local
    ''' recorder, any other recorded call the recording status the server keeps for it. With no
    ''' connected call (in wrap-up too), or a call not recorded, every button is off.
    ''' </summary>
    Private Sub prvAdjustCallRecordingToolStripButtons()
        ' Both values start at None, so they stay None if the lookup in the chain below is never
        ' reached.
        Dim recMode As TeamQCallRecordingModes = TeamQCallRecordingModes.None
        Dim recStatus As TeamQCallRecordingStatus = TeamQCallRecordingStatus.None
        ' AndAlso evaluates left to right and stops at the first failure.
        ' prvTrySelectCallRecSettings therefore runs only for a connected or making agent with a
        ' positive connected call ID and a loaded call table, and the mode tests read recMode only
        ' after that lookup has succeeded. A mode of None or Disabled makes canRecord false.
        Dim canRecord As Boolean = m_Agent IsNot Nothing AndAlso m_Agent.ConnectedCallID > 0 AndAlso m_CallQueueDataTable IsNot Nothing AndAlso
            (m_Agent.Status = TeamQAgentStatus.Connected OrElse m_Agent.Status = TeamQAgentStatus.Making) AndAlso
            prvTrySelectCallRecSettings(m_Agent.ConnectedCallID, recMode, recStatus) AndAlso
            recMode <> TeamQCallRecordingModes.None AndAlso recMode <> TeamQCallRecordingModes.Disabled

        ' For Envision calls the buttons follow the local client's state. Not recording: "Start",
        ' Stop disabled, label RecNone. Recording: "Pause" with the RecPause image, Stop enabled,
        ' label RecStarted. Paused: "Resume", Stop still enabled, label RecStopped. Start is
        ' enabled whenever a client exists, and Erase and Save are always disabled here.
        If canRecord AndAlso recMode = TeamQCallRecordingModes.Envision Then
            Dim recording As Boolean = m_EnvisionClient IsNot Nothing AndAlso m_EnvisionClient.IsRecording
            Dim paused As Boolean = recording AndAlso m_EnvisionClient.IsPaused
            ToolStripButtonStartRec.Enabled = m_EnvisionClient IsNot Nothing
            ToolStripButtonStartRec.Text = If(paused, "Resume", If(recording, "Pause", "Start"))
            ToolStripButtonStartRec.Image = If(recording AndAlso Not paused, My.Resources.RecPause, My.Resources.RecStart)
            ToolStripButtonStopRec.Enabled = recording
            ToolStripButtonEraseRec.Enabled = False
            ToolStripButtonSaveRec.Enabled = False
            ToolStripCallRecordingLabel.Image = If(paused, My.Resources.RecStopped, If(recording, My.Resources.RecStarted, My.Resources.RecNone))
        Else
            ' Forcing the status to None when recording is not possible makes the Select below
            ' fall to Case Else and show RecNone.
            If Not canRecord Then recStatus = TeamQCallRecordingStatus.None
            ' The saved flag is read from the call record only when canRecord holds, because
            ' AndAlso skips the lookup otherwise.
            Dim saved As Boolean = canRecord AndAlso prvSelectCallRecordBooleanValue(m_Agent.ConnectedCallID, "RecSaveRecording")
            ' Example, status Paused: Start is enabled as "Resume", Stop is disabled (it needs
            ' Started), Erase and Save are enabled, and the label shows RecStopped. Example,
            ' StartPending: Start, Stop and Erase are disabled, Save stays enabled, and the label
            ' shows RecStartPending.
            ToolStripButtonStartRec.Enabled = canRecord AndAlso (recStatus = TeamQCallRecordingStatus.None OrElse recStatus = TeamQCallRecordingStatus.Stopped OrElse recStatus = TeamQCallRecordingStatus.Paused)
            ToolStripButtonStartRec.Text = If(recStatus = TeamQCallRecordingStatus.Paused, "Resume", "Start")
            ToolStripButtonStartRec.Image = My.Resources.RecStart
            ToolStripButtonStopRec.Enabled = canRecord AndAlso recStatus = TeamQCallRecordingStatus.Started
            ToolStripButtonEraseRec.Enabled = canRecord AndAlso (recStatus = TeamQCallRecordingStatus.Started OrElse recStatus = TeamQCallRecordingStatus.Stopped OrElse recStatus = TeamQCallRecordingStatus.Paused)
            ' Save is offered for any actual status except ErasePending. Its checked state, text
            ' and image show the stored flag even when the button is disabled.
            ToolStripButtonSaveRec.Enabled = canRecord AndAlso recStatus <> TeamQCallRecordingStatus.None AndAlso recStatus <> TeamQCallRecordingStatus.ErasePending
            ToolStripButtonSaveRec.Checked = saved
            ToolStripButtonSaveRec.Text = If(saved, "Saved", "Save")
            ToolStripButtonSaveRec.Image = If(saved, My.Resources.RecSave, My.Resources.RecUnsave)
            ' None has no Case of its own, so it reaches Case Else and RecNone along with any
            ' status not listed.
            Select Case recStatus
                Case TeamQCallRecordingStatus.Started
                    ToolStripCallRecordingLabel.Image = My.Resources.RecStarted
                Case TeamQCallRecordingStatus.StartPending, TeamQCallRecordingStatus.ResumePending
                    ToolStripCallRecordingLabel.Image = My.Resources.RecStartPending
                Case TeamQCallRecordingStatus.Stopped, TeamQCallRecordingStatus.Paused
                    ToolStripCallRecordingLabel.Image = My.Resources.RecStopped
                Case TeamQCallRecordingStatus.StopPending, TeamQCallRecordingStatus.PausePending, TeamQCallRecordingStatus.ErasePending
                    ToolStripCallRecordingLabel.Image = My.Resources.RecStopPending
                Case Else
                    ToolStripCallRecordingLabel.Image = My.Resources.RecNone
            End Select
        End If
    End Sub

#End Region

#End Region

End Class
