Partial Class MainForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents MenuStrip As System.Windows.Forms.MenuStrip
    Friend WithEvents StatusStrip As System.Windows.Forms.StatusStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TabControl As System.Windows.Forms.TabControl
    Friend WithEvents TabPageCalls As System.Windows.Forms.TabPage
    Friend WithEvents TabPageAgents As System.Windows.Forms.TabPage
    Friend WithEvents TabPageCallbacks As System.Windows.Forms.TabPage
    Friend WithEvents FileExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DataGridViewCalls As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewAgents As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewCallbacks As System.Windows.Forms.DataGridView
    Friend WithEvents FileLogonToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FileLogoffToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FileToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ViewToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CallToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FileSettingsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GridRefreshTimer As System.Windows.Forms.Timer
    Friend WithEvents ToolStripStatusLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ViewCallQueueToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ViewAgentStatusToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ViewCallbackQueueToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ViewSignedOutAgentsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CallTakeCallToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CallMessageToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CallHoldToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CallRedirectToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents CallHangUpToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents StatusToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents StatusNextCallToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents StatusPauseToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents CallsContextMenuStrip As ContextMenuStrip
    Friend WithEvents AgentsContextMenuStrip As ContextMenuStrip
    Friend WithEvents AgentsContextMenuForceSignoutToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripStatusLabelItemCount As ToolStripStatusLabel
    Friend WithEvents FileToolStripSeparator2 As ToolStripSeparator
    Friend WithEvents ViewToolStripSeparator1 As ToolStripSeparator
    Friend WithEvents ViewColumnsToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents CallsContextMenuTakeCallToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents CallsContextMenuHoldToolStripMenuItem As ToolStripMenuItem
    'Required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.MenuStrip = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem("&File")
        Me.FileConnectToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem("C&onnect")
        Me.FileLogonToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem("&Logon")
        Me.FileLogoffToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem("Log&off")
        Me.FileToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.FileSettingsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem("&Settings...")
        Me.FileToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.FileExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem("E&xit")
        Me.ViewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem("&View")
        Me.ViewCallQueueToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem("&Call Queue")
        Me.ViewAgentStatusToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem("&Agent Status")
        Me.ViewCallbackQueueToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem("Call&back Queue")
        Me.ViewToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ViewSignedOutAgentsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem("Signed &Out Agents") With {.CheckOnClick = True}
        Me.ViewPendingCallsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem("&Pending Calls") With {.CheckOnClick = True}
        Me.ViewAllTeamsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem("All &Teams") With {.CheckOnClick = True}
        Me.ViewMembershipsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem("&Memberships...")
        Me.ViewColumnsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem("Co&lumns...")
        Me.ViewToolStripsMenuItem = New System.Windows.Forms.ToolStripMenuItem("Tool&bars")
        Me.ViewToolStripsStandardMenuItem = New System.Windows.Forms.ToolStripMenuItem("&Standard") With {.CheckOnClick = True}
        Me.ViewToolStripsCallRecordingMenuItem = New System.Windows.Forms.ToolStripMenuItem("Call &Recording") With {.CheckOnClick = True}
        Me.ViewRefreshToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem("&Refresh") With {.ShortcutKeyDisplayString = "F5"}
        Me.StatusToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem("&Status")
        Me.StatusNextCallToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem("&Next Call")
        Me.StatusPauseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem("&Pause (Idle)")
        Me.StatusBusyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem("&Busy")
        Me.CallToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem("&Call")
        Me.CallTakeCallToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem("&Take Call")
        Me.CallMessageToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem("&Message...")
        Me.CallHoldToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem("&Hold")
        Me.CallRedirectToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem("&Redirect...")
        Me.CallHangUpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem("Hang &Up")
        Me.CallMenuSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.CallNotesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem("&Notes...")
        Me.ManageToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem("&Manage")
        Me.ManageAgentsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem("&Agents...")
        Me.ManageTeamsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem("&Teams...")
        Me.ManageQueuesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem("&Queues...")
        Me.ManageBusyCodesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem("&Busy Codes...")
        Me.ManageUsersToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem("&Users...")
        Me.ManageLogFilesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem("&Logs...")
        Me.ManageRecordingsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem("&Recordings...")
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem("&Help")
        Me.HelpTopicsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem("&Help Topics") With {.ShortcutKeys = System.Windows.Forms.Keys.F1}
        Me.HelpAboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem("&About...")
        Me.CallsContextMenuStrip = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CallsContextMenuTakeCallToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem("Take Call")
        Me.CallsContextMenuHoldToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem("Hold")
        Me.CallsContextMenuMessageToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem("Message...")
        Me.CallsContextMenuRedirectToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem("Redirect...")
        Me.CallsContextMenuHangupToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem("Hang Up")
        Me.CallsContextMenuTerminateToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem("Terminate Call")
        Me.CallsContextMenuCallNotesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem("Notes...")
        Me.CallsContextMenuToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.CallsContextMenuCopyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem("Copy")
        Me.AgentsContextMenuStrip = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.AgentsContextMenuForceSignoutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem("Force Signout")
        Me.AgentsContextMenuLogoffToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem("Logoff")
        Me.AgentsContextMenuNextCallToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem("Next Call")
        Me.AgentsContextMenuPauseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem("Pause (Idle)")
        Me.AgentsContextMenuBusyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem("Busy")
        Me.AgentsContextMenuRingAgentToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem("Ring Agent")
        Me.AgentsContextMenuToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.AgentsContextMenuCopyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem("Copy")
        Me.ToolStripContainer1 = New System.Windows.Forms.ToolStripContainer()
        Me.ToolStripStandard = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButtonTakeCall = New System.Windows.Forms.ToolStripButton("Take Call") With {.ImageKey = "Take Call"}
        Me.ToolStripButtonMessage = New System.Windows.Forms.ToolStripButton("Message") With {.ImageKey = "Message"}
        Me.ToolStripButtonHold = New System.Windows.Forms.ToolStripButton("Hold") With {.ImageKey = "Hold"}
        Me.ToolStripButtonRedirect = New System.Windows.Forms.ToolStripButton("Redirect") With {.ImageKey = "Redirect"}
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripDropDownButtonMakeBusy = New System.Windows.Forms.ToolStripDropDownButton("Busy") With {.ImageKey = "Make Busy"}
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButtonNextCall = New System.Windows.Forms.ToolStripButton("Next Call") With {.ImageKey = "Next Call"}
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButtonLogon = New System.Windows.Forms.ToolStripButton("Logon") With {.ImageKey = "Logon"}
        Me.ToolStripButtonConfigureStandard = New System.Windows.Forms.ToolStripButton("Configure") With {.Image = My.Resources.Settings_16, .DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image, .Alignment = System.Windows.Forms.ToolStripItemAlignment.Right}
        Me.ToolStripCallRecording = New System.Windows.Forms.ToolStrip()
        Me.ToolStripCallRecordingLabel = New System.Windows.Forms.ToolStripLabel("Recording") With {.Image = My.Resources.RecNone}
        Me.ToolStripButtonStartRec = New System.Windows.Forms.ToolStripButton("Start") With {.Image = My.Resources.RecStart}
        Me.ToolStripButtonStopRec = New System.Windows.Forms.ToolStripButton("Stop") With {.Image = My.Resources.RecStop}
        Me.ToolStripButtonEraseRec = New System.Windows.Forms.ToolStripButton("Erase") With {.Image = My.Resources.RecErase}
        Me.ToolStripButtonSaveRec = New System.Windows.Forms.ToolStripButton("Save") With {.Image = My.Resources.RecSave, .CheckOnClick = True}
        Me.ToolStripButtonConfigureCallRecording = New System.Windows.Forms.ToolStripButton("Configure") With {.Image = My.Resources.Settings_16, .DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image, .Alignment = System.Windows.Forms.ToolStripItemAlignment.Right}
        Me.TabControl = New System.Windows.Forms.TabControl()
        Me.TabPageCalls = New System.Windows.Forms.TabPage("Call Queue")
        Me.TabPageAgents = New System.Windows.Forms.TabPage("Agent Status")
        Me.TabPageCallbacks = New System.Windows.Forms.TabPage("Callback Queue")
        Me.DataGridViewCalls = New System.Windows.Forms.DataGridView()
        Me.DataGridViewAgents = New System.Windows.Forms.DataGridView()
        Me.DataGridViewCallbacks = New System.Windows.Forms.DataGridView()
        Me.StatusStrip = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel = New System.Windows.Forms.ToolStripStatusLabel("Status:")
        Me.ToolStripStatusLabelItemCount = New System.Windows.Forms.ToolStripStatusLabel() With {.Spring = True, .TextAlign = System.Drawing.ContentAlignment.MiddleRight}
        Me.GridRefreshTimer = New System.Windows.Forms.Timer(Me.components)
        Me.ServerReconnectTimer = New System.Windows.Forms.Timer(Me.components)
        Me.AgentStatusTimer = New System.Windows.Forms.Timer(Me.components)
        Me.ServerTimeRefreshTimer = New System.Windows.Forms.Timer(Me.components)
        Me.MenuStrip.SuspendLayout()
        Me.ToolStripContainer1.SuspendLayout()
        Me.TabControl.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileConnectToolStripMenuItem, Me.FileLogonToolStripMenuItem, Me.FileLogoffToolStripMenuItem, Me.FileToolStripSeparator1, Me.FileSettingsToolStripMenuItem, Me.FileToolStripSeparator2, Me.FileExitToolStripMenuItem})
        Me.ViewToolStripsMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ViewToolStripsStandardMenuItem, Me.ViewToolStripsCallRecordingMenuItem})
        Me.ViewToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ViewCallQueueToolStripMenuItem, Me.ViewAgentStatusToolStripMenuItem, Me.ViewCallbackQueueToolStripMenuItem, Me.ViewToolStripSeparator1, Me.ViewSignedOutAgentsToolStripMenuItem, Me.ViewPendingCallsToolStripMenuItem, Me.ViewAllTeamsToolStripMenuItem, Me.ViewMembershipsToolStripMenuItem, Me.ViewColumnsToolStripMenuItem, Me.ViewToolStripsMenuItem, Me.ViewRefreshToolStripMenuItem})
        Me.StatusToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StatusNextCallToolStripMenuItem, Me.StatusPauseToolStripMenuItem, Me.StatusBusyToolStripMenuItem})
        Me.CallToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CallTakeCallToolStripMenuItem, Me.CallMessageToolStripMenuItem, Me.CallHoldToolStripMenuItem, Me.CallRedirectToolStripMenuItem, Me.CallHangUpToolStripMenuItem, Me.CallMenuSeparator, Me.CallNotesToolStripMenuItem})
        Me.ManageToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ManageAgentsToolStripMenuItem, Me.ManageTeamsToolStripMenuItem, Me.ManageQueuesToolStripMenuItem, Me.ManageBusyCodesToolStripMenuItem, Me.ManageUsersToolStripMenuItem, Me.ManageLogFilesToolStripMenuItem, Me.ManageRecordingsToolStripMenuItem})
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.HelpTopicsToolStripMenuItem, Me.HelpAboutToolStripMenuItem})
        Me.MenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.ViewToolStripMenuItem, Me.StatusToolStripMenuItem, Me.CallToolStripMenuItem, Me.ManageToolStripMenuItem, Me.HelpToolStripMenuItem})
        Me.MenuStrip.Name = "MenuStrip"
        Me.MenuStrip.Dock = System.Windows.Forms.DockStyle.Top
        '
        'Context menus
        '
        Me.CallsContextMenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CallsContextMenuTakeCallToolStripMenuItem, Me.CallsContextMenuHoldToolStripMenuItem, Me.CallsContextMenuMessageToolStripMenuItem, Me.CallsContextMenuRedirectToolStripMenuItem, Me.CallsContextMenuHangupToolStripMenuItem, Me.CallsContextMenuTerminateToolStripMenuItem, Me.CallsContextMenuCallNotesToolStripMenuItem, Me.CallsContextMenuToolStripSeparator1, Me.CallsContextMenuCopyToolStripMenuItem})
        Me.CallsContextMenuStrip.Name = "CallsContextMenuStrip"
        Me.AgentsContextMenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AgentsContextMenuForceSignoutToolStripMenuItem, Me.AgentsContextMenuLogoffToolStripMenuItem, Me.AgentsContextMenuNextCallToolStripMenuItem, Me.AgentsContextMenuPauseToolStripMenuItem, Me.AgentsContextMenuBusyToolStripMenuItem, Me.AgentsContextMenuRingAgentToolStripMenuItem, Me.AgentsContextMenuToolStripSeparator1, Me.AgentsContextMenuCopyToolStripMenuItem})
        Me.AgentsContextMenuStrip.Name = "AgentsContextMenuStrip"
        '
        'ToolStripStandard / ToolStripCallRecording
        '
        Me.ToolStripStandard.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButtonTakeCall, Me.ToolStripButtonMessage, Me.ToolStripButtonHold, Me.ToolStripButtonRedirect, Me.ToolStripSeparator1, Me.ToolStripDropDownButtonMakeBusy, Me.ToolStripSeparator2, Me.ToolStripButtonNextCall, Me.ToolStripSeparator3, Me.ToolStripButtonLogon, Me.ToolStripButtonConfigureStandard})
        Me.ToolStripStandard.Name = "ToolStripStandard"
        Me.ToolStripStandard.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStripStandard.Location = New System.Drawing.Point(3, 0)
        Me.ToolStripStandard.Stretch = True
        Me.ToolStripCallRecording.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripCallRecordingLabel, Me.ToolStripButtonStartRec, Me.ToolStripButtonStopRec, Me.ToolStripButtonEraseRec, Me.ToolStripButtonSaveRec, Me.ToolStripButtonConfigureCallRecording})
        Me.ToolStripCallRecording.Name = "ToolStripCallRecording"
        Me.ToolStripCallRecording.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStripCallRecording.Location = New System.Drawing.Point(3, 25)
        Me.ToolStripCallRecording.Stretch = True
        '
        'Grids and TabControl
        '
        For Each grid As System.Windows.Forms.DataGridView In New System.Windows.Forms.DataGridView() {Me.DataGridViewCalls, Me.DataGridViewAgents, Me.DataGridViewCallbacks}
            grid.Dock = System.Windows.Forms.DockStyle.Fill
            grid.AllowUserToAddRows = False
            grid.AllowUserToDeleteRows = False
            grid.ReadOnly = True
        Next
        Me.DataGridViewCalls.Name = "DataGridViewCalls"
        Me.DataGridViewAgents.Name = "DataGridViewAgents"
        Me.DataGridViewAgents.ContextMenuStrip = Me.AgentsContextMenuStrip
        Me.DataGridViewCallbacks.Name = "DataGridViewCallbacks"
        Me.TabPageCalls.Name = "TabPageCalls"
        Me.TabPageCalls.Controls.Add(Me.DataGridViewCalls)
        Me.TabPageAgents.Name = "TabPageAgents"
        Me.TabPageAgents.Controls.Add(Me.DataGridViewAgents)
        Me.TabPageCallbacks.Name = "TabPageCallbacks"
        Me.TabPageCallbacks.Controls.Add(Me.DataGridViewCallbacks)
        Me.TabControl.Controls.Add(Me.TabPageCalls)
        Me.TabControl.Controls.Add(Me.TabPageAgents)
        Me.TabControl.Controls.Add(Me.TabPageCallbacks)
        Me.TabControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl.Name = "TabControl"
        '
        'ToolStripContainer1
        '
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.TabControl)
        Me.ToolStripContainer1.TopToolStripPanel.Controls.Add(Me.ToolStripStandard)
        Me.ToolStripContainer1.TopToolStripPanel.Controls.Add(Me.ToolStripCallRecording)
        Me.ToolStripContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ToolStripContainer1.Name = "ToolStripContainer1"
        '
        'StatusStrip
        '
        Me.StatusStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel, Me.ToolStripStatusLabelItemCount})
        Me.StatusStrip.Name = "StatusStrip"
        '
        'MainForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(800, 600)
        Me.Controls.Add(Me.ToolStripContainer1)
        Me.Controls.Add(Me.StatusStrip)
        Me.Controls.Add(Me.MenuStrip)
        Me.MainMenuStrip = Me.MenuStrip
        Me.Name = "MainForm"
        Me.MenuStrip.ResumeLayout(False)
        Me.MenuStrip.PerformLayout()
        Me.TabControl.ResumeLayout(False)
        Me.ToolStripContainer1.ResumeLayout(False)
        Me.ToolStripContainer1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
End Class
