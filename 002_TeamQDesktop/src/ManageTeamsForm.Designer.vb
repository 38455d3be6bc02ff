Partial Class ManageTeamsForm
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.DataGridViewTeams = New System.Windows.Forms.DataGridView()
        Me.DataGridViewMembers = New System.Windows.Forms.DataGridView()
        Me.ButtonAccept = New System.Windows.Forms.Button()
        Me.ButtonReject = New System.Windows.Forms.Button()
        Me.ButtonClose = New System.Windows.Forms.Button()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ButtonRefresh = New System.Windows.Forms.Button()
        Me.ButtonHelp = New System.Windows.Forms.Button()
        Me.TextBoxForcedThreshold = New System.Windows.Forms.TextBox()
        Me.LabelForcedThreshold = New System.Windows.Forms.Label()
        Me.TextBoxWrapupLimit = New System.Windows.Forms.TextBox()
        Me.LabelWrapupLimit = New System.Windows.Forms.Label()
        Me.LabelTransferType = New System.Windows.Forms.Label()
        Me.ComboBoxTransferType = New System.Windows.Forms.ComboBox()
        Me.LabelAllowMessage = New System.Windows.Forms.Label()
        Me.ComboBoxAllowMessage = New System.Windows.Forms.ComboBox()
        Me.CheckBoxAllowRedirect = New System.Windows.Forms.CheckBox()
        Me.CheckBoxAllowHold = New System.Windows.Forms.CheckBox()
        Me.CheckBoxAllowWrapup = New System.Windows.Forms.CheckBox()
        Me.CheckBoxAllowIdle = New System.Windows.Forms.CheckBox()
        Me.TextBoxNotifyThreshold = New System.Windows.Forms.TextBox()
        Me.LabelNotifyThreshold = New System.Windows.Forms.Label()
        Me.TableLayoutPanelMain = New System.Windows.Forms.TableLayoutPanel()
        Me.SplitContainerMain = New System.Windows.Forms.SplitContainer()
        Me.SplitContainerTeams = New System.Windows.Forms.SplitContainer()
        Me.TabControlTeams = New System.Windows.Forms.TabControl()
        Me.TabPageTeams = New System.Windows.Forms.TabPage()
        Me.FlowLayoutPanelTeamSettings = New System.Windows.Forms.FlowLayoutPanel()
        Me.TableLayoutPanelAllowIdle = New System.Windows.Forms.TableLayoutPanel()
        Me.LabelAllowIdle = New System.Windows.Forms.Label()
        Me.TableLayoutPanelAllowMessage = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanelTransferType = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanelAllowWrapup = New System.Windows.Forms.TableLayoutPanel()
        Me.LabelAllowWrapup = New System.Windows.Forms.Label()
        Me.TableLayoutPanelAllowHold = New System.Windows.Forms.TableLayoutPanel()
        Me.LabelAllowHold = New System.Windows.Forms.Label()
        Me.TableLayoutPanelNotifyThreshold = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanelWrapupLimit = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanelAllowRedirect = New System.Windows.Forms.TableLayoutPanel()
        Me.LabelAllowRedirect = New System.Windows.Forms.Label()
        Me.TableLayoutPanelForcedThreshold = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanelBlendCallbacks = New System.Windows.Forms.TableLayoutPanel()
        Me.CheckBoxBlendCallbacks = New System.Windows.Forms.CheckBox()
        Me.LabelBlendCallbacks = New System.Windows.Forms.Label()
        Me.TableLayoutPanelCallbackDelay = New System.Windows.Forms.TableLayoutPanel()
        Me.TextBoxCallbackDelay = New System.Windows.Forms.TextBox()
        Me.LabelCallbackDelay = New System.Windows.Forms.Label()
        Me.TableLayoutPanelRecordingMode = New System.Windows.Forms.TableLayoutPanel()
        Me.LabelRecordingMode = New System.Windows.Forms.Label()
        Me.ComboBoxRecordingMode = New System.Windows.Forms.ComboBox()
        Me.TabControlTeamMembers = New System.Windows.Forms.TabControl()
        Me.TabPageMembers = New System.Windows.Forms.TabPage()
        Me.TabPageBusyCodes = New System.Windows.Forms.TabPage()
        Me.DataGridViewBusyCodes = New System.Windows.Forms.DataGridView()
        Me.TableLayoutPanelDataButtons = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanelFormButtons = New System.Windows.Forms.TableLayoutPanel()
        CType(Me.DataGridViewTeams, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridViewMembers, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StatusStrip1.SuspendLayout()
        Me.TableLayoutPanelMain.SuspendLayout()
        CType(Me.SplitContainerMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerMain.Panel1.SuspendLayout()
        Me.SplitContainerMain.Panel2.SuspendLayout()
        Me.SplitContainerMain.SuspendLayout()
        CType(Me.SplitContainerTeams, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerTeams.Panel1.SuspendLayout()
        Me.SplitContainerTeams.Panel2.SuspendLayout()
        Me.SplitContainerTeams.SuspendLayout()
        Me.TabControlTeams.SuspendLayout()
        Me.TabPageTeams.SuspendLayout()
        Me.FlowLayoutPanelTeamSettings.SuspendLayout()
        Me.TableLayoutPanelAllowIdle.SuspendLayout()
        Me.TableLayoutPanelAllowMessage.SuspendLayout()
        Me.TableLayoutPanelTransferType.SuspendLayout()
        Me.TableLayoutPanelAllowWrapup.SuspendLayout()
        Me.TableLayoutPanelAllowHold.SuspendLayout()
        Me.TableLayoutPanelNotifyThreshold.SuspendLayout()
        Me.TableLayoutPanelWrapupLimit.SuspendLayout()
        Me.TableLayoutPanelAllowRedirect.SuspendLayout()
        Me.TableLayoutPanelForcedThreshold.SuspendLayout()
        Me.TableLayoutPanelBlendCallbacks.SuspendLayout()
        Me.TableLayoutPanelCallbackDelay.SuspendLayout()
        Me.TableLayoutPanelRecordingMode.SuspendLayout()
        Me.TabControlTeamMembers.SuspendLayout()
        Me.TabPageMembers.SuspendLayout()
        Me.TabPageBusyCodes.SuspendLayout()
        CType(Me.DataGridViewBusyCodes, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanelDataButtons.SuspendLayout()
        Me.TableLayoutPanelFormButtons.SuspendLayout()
        Me.SuspendLayout()
        '
        'DataGridViewTeams
        '
        Me.DataGridViewTeams.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewTeams.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridViewTeams.Location = New System.Drawing.Point(3, 3)
        Me.DataGridViewTeams.Name = "DataGridViewTeams"
        Me.DataGridViewTeams.Size = New System.Drawing.Size(615, 295)
        Me.DataGridViewTeams.TabIndex = 1
        '
        'DataGridViewMembers
        '
        Me.DataGridViewMembers.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewMembers.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridViewMembers.Location = New System.Drawing.Point(3, 3)
        Me.DataGridViewMembers.Name = "DataGridViewMembers"
        Me.DataGridViewMembers.Size = New System.Drawing.Size(490, 431)
        Me.DataGridViewMembers.TabIndex = 4
        '
        'ButtonAccept
        '
        Me.ButtonAccept.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonAccept.Location = New System.Drawing.Point(453, 8)
        Me.ButtonAccept.Name = "ButtonAccept"
        Me.ButtonAccept.Size = New System.Drawing.Size(75, 23)
        Me.ButtonAccept.TabIndex = 5
        Me.ButtonAccept.Text = "Accept"
        Me.ButtonAccept.UseVisualStyleBackColor = True
        '
        'ButtonReject
        '
        Me.ButtonReject.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.ButtonReject.Location = New System.Drawing.Point(534, 8)
        Me.ButtonReject.Name = "ButtonReject"
        Me.ButtonReject.Size = New System.Drawing.Size(75, 23)
        Me.ButtonReject.TabIndex = 6
        Me.ButtonReject.Text = "Reject"
        Me.ButtonReject.UseVisualStyleBackColor = True
        '
        'ButtonClose
        '
        Me.ButtonClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonClose.Location = New System.Drawing.Point(416, 8)
        Me.ButtonClose.Name = "ButtonClose"
        Me.ButtonClose.Size = New System.Drawing.Size(75, 23)
        Me.ButtonClose.TabIndex = 1
        Me.ButtonClose.Text = "Close"
        Me.ButtonClose.UseVisualStyleBackColor = True
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 513)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(1151, 22)
        Me.StatusStrip1.TabIndex = 3
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel
        '
        Me.ToolStripStatusLabel.Name = "ToolStripStatusLabel"
        Me.ToolStripStatusLabel.Size = New System.Drawing.Size(1136, 17)
        Me.ToolStripStatusLabel.Spring = True
        Me.ToolStripStatusLabel.Text = "ToolStripStatusLabel"
        Me.ToolStripStatusLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ButtonRefresh
        '
        Me.ButtonRefresh.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButtonRefresh.Location = New System.Drawing.Point(3, 8)
        Me.ButtonRefresh.Name = "ButtonRefresh"
        Me.ButtonRefresh.Size = New System.Drawing.Size(75, 23)
        Me.ButtonRefresh.TabIndex = 7
        Me.ButtonRefresh.Text = "Refresh"
        Me.ButtonRefresh.UseVisualStyleBackColor = True
        '
        'ButtonHelp
        '
        Me.ButtonHelp.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButtonHelp.Image = My.Resources.Resources.Help_16
        Me.ButtonHelp.Location = New System.Drawing.Point(497, 8)
        Me.ButtonHelp.Name = "ButtonHelp"
        Me.ButtonHelp.Size = New System.Drawing.Size(27, 23)
        Me.ButtonHelp.TabIndex = 2
        Me.ButtonHelp.UseVisualStyleBackColor = True
        '
        'TextBoxForcedThreshold
        '
        Me.TextBoxForcedThreshold.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.TextBoxForcedThreshold.Location = New System.Drawing.Point(106, 4)
        Me.TextBoxForcedThreshold.Name = "TextBoxForcedThreshold"
        Me.TextBoxForcedThreshold.Size = New System.Drawing.Size(74, 20)
        Me.TextBoxForcedThreshold.TabIndex = 1
        '
        'LabelForcedThreshold
        '
        Me.LabelForcedThreshold.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LabelForcedThreshold.AutoSize = True
        Me.LabelForcedThreshold.Location = New System.Drawing.Point(3, 7)
        Me.LabelForcedThreshold.Name = "LabelForcedThreshold"
        Me.LabelForcedThreshold.Size = New System.Drawing.Size(90, 13)
        Me.LabelForcedThreshold.TabIndex = 0
        Me.LabelForcedThreshold.Text = "Forced Threshold"
        Me.LabelForcedThreshold.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBoxWrapupLimit
        '
        Me.TextBoxWrapupLimit.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.TextBoxWrapupLimit.Location = New System.Drawing.Point(106, 4)
        Me.TextBoxWrapupLimit.Name = "TextBoxWrapupLimit"
        Me.TextBoxWrapupLimit.Size = New System.Drawing.Size(74, 20)
        Me.TextBoxWrapupLimit.TabIndex = 1
        '
        'LabelWrapupLimit
        '
        Me.LabelWrapupLimit.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LabelWrapupLimit.AutoSize = True
        Me.LabelWrapupLimit.Location = New System.Drawing.Point(3, 7)
        Me.LabelWrapupLimit.Name = "LabelWrapupLimit"
        Me.LabelWrapupLimit.Size = New System.Drawing.Size(69, 13)
        Me.LabelWrapupLimit.TabIndex = 0
        Me.LabelWrapupLimit.Text = "Wrapup Limit"
        Me.LabelWrapupLimit.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelTransferType
        '
        Me.LabelTransferType.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LabelTransferType.AutoSize = True
        Me.LabelTransferType.Location = New System.Drawing.Point(3, 7)
        Me.LabelTransferType.Name = "LabelTransferType"
        Me.LabelTransferType.Size = New System.Drawing.Size(73, 13)
        Me.LabelTransferType.TabIndex = 0
        Me.LabelTransferType.Text = "Transfer Type"
        Me.LabelTransferType.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ComboBoxTransferType
        '
        Me.ComboBoxTransferType.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ComboBoxTransferType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxTransferType.FormattingEnabled = True
        Me.ComboBoxTransferType.Location = New System.Drawing.Point(106, 3)
        Me.ComboBoxTransferType.Name = "ComboBoxTransferType"
        Me.ComboBoxTransferType.Size = New System.Drawing.Size(74, 21)
        Me.ComboBoxTransferType.TabIndex = 1
        '
        'LabelAllowMessage
        '
        Me.LabelAllowMessage.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LabelAllowMessage.AutoSize = True
        Me.LabelAllowMessage.Location = New System.Drawing.Point(3, 7)
        Me.LabelAllowMessage.Name = "LabelAllowMessage"
        Me.LabelAllowMessage.Size = New System.Drawing.Size(78, 13)
        Me.LabelAllowMessage.TabIndex = 0
        Me.LabelAllowMessage.Text = "Allow Message"
        Me.LabelAllowMessage.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ComboBoxAllowMessage
        '
        Me.ComboBoxAllowMessage.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ComboBoxAllowMessage.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxAllowMessage.FormattingEnabled = True
        Me.ComboBoxAllowMessage.Location = New System.Drawing.Point(106, 3)
        Me.ComboBoxAllowMessage.Name = "ComboBoxAllowMessage"
        Me.ComboBoxAllowMessage.Size = New System.Drawing.Size(74, 21)
        Me.ComboBoxAllowMessage.TabIndex = 1
        '
        'CheckBoxAllowRedirect
        '
        Me.CheckBoxAllowRedirect.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.CheckBoxAllowRedirect.AutoSize = True
        Me.CheckBoxAllowRedirect.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CheckBoxAllowRedirect.Location = New System.Drawing.Point(106, 7)
        Me.CheckBoxAllowRedirect.Name = "CheckBoxAllowRedirect"
        Me.CheckBoxAllowRedirect.Size = New System.Drawing.Size(15, 14)
        Me.CheckBoxAllowRedirect.TabIndex = 1
        Me.CheckBoxAllowRedirect.UseVisualStyleBackColor = True
        '
        'CheckBoxAllowHold
        '
        Me.CheckBoxAllowHold.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.CheckBoxAllowHold.AutoSize = True
        Me.CheckBoxAllowHold.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CheckBoxAllowHold.Location = New System.Drawing.Point(106, 7)
        Me.CheckBoxAllowHold.Name = "CheckBoxAllowHold"
        Me.CheckBoxAllowHold.Size = New System.Drawing.Size(15, 14)
        Me.CheckBoxAllowHold.TabIndex = 1
        Me.CheckBoxAllowHold.UseVisualStyleBackColor = True
        '
        'CheckBoxAllowWrapup
        '
        Me.CheckBoxAllowWrapup.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.CheckBoxAllowWrapup.AutoSize = True
        Me.CheckBoxAllowWrapup.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CheckBoxAllowWrapup.Location = New System.Drawing.Point(106, 7)
        Me.CheckBoxAllowWrapup.Name = "CheckBoxAllowWrapup"
        Me.CheckBoxAllowWrapup.Size = New System.Drawing.Size(15, 14)
        Me.CheckBoxAllowWrapup.TabIndex = 1
        Me.CheckBoxAllowWrapup.UseVisualStyleBackColor = True
        '
        'CheckBoxAllowIdle
        '
        Me.CheckBoxAllowIdle.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.CheckBoxAllowIdle.AutoSize = True
        Me.CheckBoxAllowIdle.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CheckBoxAllowIdle.Location = New System.Drawing.Point(106, 7)
        Me.CheckBoxAllowIdle.Name = "CheckBoxAllowIdle"
        Me.CheckBoxAllowIdle.Size = New System.Drawing.Size(15, 14)
        Me.CheckBoxAllowIdle.TabIndex = 1
        Me.CheckBoxAllowIdle.UseVisualStyleBackColor = True
        '
        'TextBoxNotifyThreshold
        '
        Me.TextBoxNotifyThreshold.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.TextBoxNotifyThreshold.Location = New System.Drawing.Point(106, 4)
        Me.TextBoxNotifyThreshold.Name = "TextBoxNotifyThreshold"
        Me.TextBoxNotifyThreshold.Size = New System.Drawing.Size(74, 20)
        Me.TextBoxNotifyThreshold.TabIndex = 1
        '
        'LabelNotifyThreshold
        '
        Me.LabelNotifyThreshold.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LabelNotifyThreshold.AutoSize = True
        Me.LabelNotifyThreshold.Location = New System.Drawing.Point(3, 7)
        Me.LabelNotifyThreshold.Name = "LabelNotifyThreshold"
        Me.LabelNotifyThreshold.Size = New System.Drawing.Size(84, 13)
        Me.LabelNotifyThreshold.TabIndex = 0
        Me.LabelNotifyThreshold.Text = "Notify Threshold"
        Me.LabelNotifyThreshold.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TableLayoutPanelMain
        '
        Me.TableLayoutPanelMain.ColumnCount = 2
        Me.TableLayoutPanelMain.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanelMain.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanelMain.Controls.Add(Me.SplitContainerMain, 0, 0)
        Me.TableLayoutPanelMain.Controls.Add(Me.TableLayoutPanelDataButtons, 0, 1)
        Me.TableLayoutPanelMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelMain.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanelMain.Name = "TableLayoutPanelMain"
        Me.TableLayoutPanelMain.RowCount = 2
        Me.TableLayoutPanelMain.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelMain.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 40.0!))
        Me.TableLayoutPanelMain.Size = New System.Drawing.Size(1151, 513)
        Me.TableLayoutPanelMain.TabIndex = 4
        '
        'SplitContainerMain
        '
        Me.SplitContainerMain.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.TableLayoutPanelMain.SetColumnSpan(Me.SplitContainerMain, 2)
        Me.SplitContainerMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainerMain.Location = New System.Drawing.Point(3, 3)
        Me.SplitContainerMain.Name = "SplitContainerMain"
        '
        'SplitContainerMain.Panel1
        '
        Me.SplitContainerMain.Panel1.Controls.Add(Me.SplitContainerTeams)
        '
        'SplitContainerMain.Panel2
        '
        Me.SplitContainerMain.Panel2.Controls.Add(Me.TabControlTeamMembers)
        Me.SplitContainerMain.Size = New System.Drawing.Size(1145, 467)
        Me.SplitContainerMain.SplitterDistance = 633
        Me.SplitContainerMain.TabIndex = 5
        '
        'SplitContainerTeams
        '
        Me.SplitContainerTeams.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.SplitContainerTeams.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainerTeams.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainerTeams.Name = "SplitContainerTeams"
        Me.SplitContainerTeams.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainerTeams.Panel1
        '
        Me.SplitContainerTeams.Panel1.Controls.Add(Me.TabControlTeams)
        '
        'SplitContainerTeams.Panel2
        '
        Me.SplitContainerTeams.Panel2.Controls.Add(Me.FlowLayoutPanelTeamSettings)
        Me.SplitContainerTeams.Size = New System.Drawing.Size(633, 467)
        Me.SplitContainerTeams.SplitterDistance = 331
        Me.SplitContainerTeams.TabIndex = 0
        '
        'TabControlTeams
        '
        Me.TabControlTeams.Controls.Add(Me.TabPageTeams)
        Me.TabControlTeams.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControlTeams.Location = New System.Drawing.Point(0, 0)
        Me.TabControlTeams.Name = "TabControlTeams"
        Me.TabControlTeams.SelectedIndex = 0
        Me.TabControlTeams.Size = New System.Drawing.Size(629, 327)
        Me.TabControlTeams.TabIndex = 14
        '
        'TabPageTeams
        '
        Me.TabPageTeams.Controls.Add(Me.DataGridViewTeams)
        Me.TabPageTeams.Location = New System.Drawing.Point(4, 22)
        Me.TabPageTeams.Name = "TabPageTeams"
        Me.TabPageTeams.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageTeams.Size = New System.Drawing.Size(621, 301)
        Me.TabPageTeams.TabIndex = 0
        Me.TabPageTeams.Text = "Teams"
        Me.TabPageTeams.UseVisualStyleBackColor = True
        '
        'FlowLayoutPanelTeamSettings
        '
        Me.FlowLayoutPanelTeamSettings.AutoScroll = True
        Me.FlowLayoutPanelTeamSettings.AutoSize = True
        Me.FlowLayoutPanelTeamSettings.Controls.Add(Me.TableLayoutPanelAllowIdle)
        Me.FlowLayoutPanelTeamSettings.Controls.Add(Me.TableLayoutPanelAllowMessage)
        Me.FlowLayoutPanelTeamSettings.Controls.Add(Me.TableLayoutPanelTransferType)
        Me.FlowLayoutPanelTeamSettings.Controls.Add(Me.TableLayoutPanelAllowWrapup)
        Me.FlowLayoutPanelTeamSettings.Controls.Add(Me.TableLayoutPanelAllowHold)
        Me.FlowLayoutPanelTeamSettings.Controls.Add(Me.TableLayoutPanelNotifyThreshold)
        Me.FlowLayoutPanelTeamSettings.Controls.Add(Me.TableLayoutPanelWrapupLimit)
        Me.FlowLayoutPanelTeamSettings.Controls.Add(Me.TableLayoutPanelAllowRedirect)
        Me.FlowLayoutPanelTeamSettings.Controls.Add(Me.TableLayoutPanelForcedThreshold)
        Me.FlowLayoutPanelTeamSettings.Controls.Add(Me.TableLayoutPanelBlendCallbacks)
        Me.FlowLayoutPanelTeamSettings.Controls.Add(Me.TableLayoutPanelCallbackDelay)
        Me.FlowLayoutPanelTeamSettings.Controls.Add(Me.TableLayoutPanelRecordingMode)
        Me.FlowLayoutPanelTeamSettings.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlowLayoutPanelTeamSettings.Location = New System.Drawing.Point(0, 0)
        Me.FlowLayoutPanelTeamSettings.Name = "FlowLayoutPanelTeamSettings"
        Me.FlowLayoutPanelTeamSettings.Size = New System.Drawing.Size(629, 128)
        Me.FlowLayoutPanelTeamSettings.TabIndex = 1
        '
        'TableLayoutPanelAllowIdle
        '
        Me.TableLayoutPanelAllowIdle.ColumnCount = 2
        Me.TableLayoutPanelAllowIdle.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelAllowIdle.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 100.0!))
        Me.TableLayoutPanelAllowIdle.Controls.Add(Me.LabelAllowIdle, 0, 0)
        Me.TableLayoutPanelAllowIdle.Controls.Add(Me.CheckBoxAllowIdle, 1, 0)
        Me.TableLayoutPanelAllowIdle.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanelAllowIdle.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.TableLayoutPanelAllowIdle.Name = "TableLayoutPanelAllowIdle"
        Me.TableLayoutPanelAllowIdle.RowCount = 1
        Me.TableLayoutPanelAllowIdle.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelAllowIdle.Size = New System.Drawing.Size(203, 28)
        Me.TableLayoutPanelAllowIdle.TabIndex = 8
        '
        'LabelAllowIdle
        '
        Me.LabelAllowIdle.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LabelAllowIdle.AutoSize = True
        Me.LabelAllowIdle.Location = New System.Drawing.Point(3, 7)
        Me.LabelAllowIdle.Name = "LabelAllowIdle"
        Me.LabelAllowIdle.Size = New System.Drawing.Size(52, 13)
        Me.LabelAllowIdle.TabIndex = 0
        Me.LabelAllowIdle.Text = "Allow Idle"
        Me.LabelAllowIdle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TableLayoutPanelAllowMessage
        '
        Me.TableLayoutPanelAllowMessage.ColumnCount = 2
        Me.TableLayoutPanelAllowMessage.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelAllowMessage.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 100.0!))
        Me.TableLayoutPanelAllowMessage.Controls.Add(Me.LabelAllowMessage, 0, 0)
        Me.TableLayoutPanelAllowMessage.Controls.Add(Me.ComboBoxAllowMessage, 1, 0)
        Me.TableLayoutPanelAllowMessage.Location = New System.Drawing.Point(212, 3)
        Me.TableLayoutPanelAllowMessage.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.TableLayoutPanelAllowMessage.Name = "TableLayoutPanelAllowMessage"
        Me.TableLayoutPanelAllowMessage.RowCount = 1
        Me.TableLayoutPanelAllowMessage.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelAllowMessage.Size = New System.Drawing.Size(203, 28)
        Me.TableLayoutPanelAllowMessage.TabIndex = 9
        '
        'TableLayoutPanelTransferType
        '
        Me.TableLayoutPanelTransferType.ColumnCount = 2
        Me.TableLayoutPanelTransferType.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelTransferType.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 100.0!))
        Me.TableLayoutPanelTransferType.Controls.Add(Me.LabelTransferType, 0, 0)
        Me.TableLayoutPanelTransferType.Controls.Add(Me.ComboBoxTransferType, 1, 0)
        Me.TableLayoutPanelTransferType.Location = New System.Drawing.Point(421, 3)
        Me.TableLayoutPanelTransferType.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.TableLayoutPanelTransferType.Name = "TableLayoutPanelTransferType"
        Me.TableLayoutPanelTransferType.RowCount = 1
        Me.TableLayoutPanelTransferType.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelTransferType.Size = New System.Drawing.Size(203, 28)
        Me.TableLayoutPanelTransferType.TabIndex = 10
        '
        'TableLayoutPanelAllowWrapup
        '
        Me.TableLayoutPanelAllowWrapup.ColumnCount = 2
        Me.TableLayoutPanelAllowWrapup.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelAllowWrapup.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 100.0!))
        Me.TableLayoutPanelAllowWrapup.Controls.Add(Me.LabelAllowWrapup, 0, 0)
        Me.TableLayoutPanelAllowWrapup.Controls.Add(Me.CheckBoxAllowWrapup, 1, 0)
        Me.TableLayoutPanelAllowWrapup.Location = New System.Drawing.Point(3, 34)
        Me.TableLayoutPanelAllowWrapup.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.TableLayoutPanelAllowWrapup.Name = "TableLayoutPanelAllowWrapup"
        Me.TableLayoutPanelAllowWrapup.RowCount = 1
        Me.TableLayoutPanelAllowWrapup.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelAllowWrapup.Size = New System.Drawing.Size(203, 28)
        Me.TableLayoutPanelAllowWrapup.TabIndex = 11
        '
        'LabelAllowWrapup
        '
        Me.LabelAllowWrapup.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LabelAllowWrapup.AutoSize = True
        Me.LabelAllowWrapup.Location = New System.Drawing.Point(3, 7)
        Me.LabelAllowWrapup.Name = "LabelAllowWrapup"
        Me.LabelAllowWrapup.Size = New System.Drawing.Size(73, 13)
        Me.LabelAllowWrapup.TabIndex = 0
        Me.LabelAllowWrapup.Text = "Allow Wrapup"
        Me.LabelAllowWrapup.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TableLayoutPanelAllowHold
        '
        Me.TableLayoutPanelAllowHold.ColumnCount = 2
        Me.TableLayoutPanelAllowHold.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelAllowHold.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 100.0!))
        Me.TableLayoutPanelAllowHold.Controls.Add(Me.LabelAllowHold, 0, 0)
        Me.TableLayoutPanelAllowHold.Controls.Add(Me.CheckBoxAllowHold, 1, 0)
        Me.TableLayoutPanelAllowHold.Location = New System.Drawing.Point(212, 34)
        Me.TableLayoutPanelAllowHold.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.TableLayoutPanelAllowHold.Name = "TableLayoutPanelAllowHold"
        Me.TableLayoutPanelAllowHold.RowCount = 1
        Me.TableLayoutPanelAllowHold.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelAllowHold.Size = New System.Drawing.Size(203, 28)
        Me.TableLayoutPanelAllowHold.TabIndex = 12
        '
        'LabelAllowHold
        '
        Me.LabelAllowHold.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LabelAllowHold.AutoSize = True
        Me.LabelAllowHold.Location = New System.Drawing.Point(3, 7)
        Me.LabelAllowHold.Name = "LabelAllowHold"
        Me.LabelAllowHold.Size = New System.Drawing.Size(57, 13)
        Me.LabelAllowHold.TabIndex = 0
        Me.LabelAllowHold.Text = "Allow Hold"
        Me.LabelAllowHold.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TableLayoutPanelNotifyThreshold
        '
        Me.TableLayoutPanelNotifyThreshold.ColumnCount = 2
        Me.TableLayoutPanelNotifyThreshold.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelNotifyThreshold.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 100.0!))
        Me.TableLayoutPanelNotifyThreshold.Controls.Add(Me.LabelNotifyThreshold, 0, 0)
        Me.TableLayoutPanelNotifyThreshold.Controls.Add(Me.TextBoxNotifyThreshold, 1, 0)
        Me.TableLayoutPanelNotifyThreshold.Location = New System.Drawing.Point(421, 34)
        Me.TableLayoutPanelNotifyThreshold.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.TableLayoutPanelNotifyThreshold.Name = "TableLayoutPanelNotifyThreshold"
        Me.TableLayoutPanelNotifyThreshold.RowCount = 1
        Me.TableLayoutPanelNotifyThreshold.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelNotifyThreshold.Size = New System.Drawing.Size(203, 28)
        Me.TableLayoutPanelNotifyThreshold.TabIndex = 13
        '
        'TableLayoutPanelWrapupLimit
        '
        Me.TableLayoutPanelWrapupLimit.ColumnCount = 2
        Me.TableLayoutPanelWrapupLimit.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelWrapupLimit.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 100.0!))
        Me.TableLayoutPanelWrapupLimit.Controls.Add(Me.LabelWrapupLimit, 0, 0)
        Me.TableLayoutPanelWrapupLimit.Controls.Add(Me.TextBoxWrapupLimit, 1, 0)
        Me.TableLayoutPanelWrapupLimit.Location = New System.Drawing.Point(3, 65)
        Me.TableLayoutPanelWrapupLimit.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.TableLayoutPanelWrapupLimit.Name = "TableLayoutPanelWrapupLimit"
        Me.TableLayoutPanelWrapupLimit.RowCount = 1
        Me.TableLayoutPanelWrapupLimit.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelWrapupLimit.Size = New System.Drawing.Size(203, 28)
        Me.TableLayoutPanelWrapupLimit.TabIndex = 14
        '
        'TableLayoutPanelAllowRedirect
        '
        Me.TableLayoutPanelAllowRedirect.ColumnCount = 2
        Me.TableLayoutPanelAllowRedirect.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelAllowRedirect.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 100.0!))
        Me.TableLayoutPanelAllowRedirect.Controls.Add(Me.CheckBoxAllowRedirect, 1, 0)
        Me.TableLayoutPanelAllowRedirect.Controls.Add(Me.LabelAllowRedirect, 0, 0)
        Me.TableLayoutPanelAllowRedirect.Location = New System.Drawing.Point(212, 65)
        Me.TableLayoutPanelAllowRedirect.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.TableLayoutPanelAllowRedirect.Name = "TableLayoutPanelAllowRedirect"
        Me.TableLayoutPanelAllowRedirect.RowCount = 1
        Me.TableLayoutPanelAllowRedirect.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelAllowRedirect.Size = New System.Drawing.Size(203, 28)
        Me.TableLayoutPanelAllowRedirect.TabIndex = 15
        '
        'LabelAllowRedirect
        '
        Me.LabelAllowRedirect.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LabelAllowRedirect.AutoSize = True
        Me.LabelAllowRedirect.Location = New System.Drawing.Point(3, 7)
        Me.LabelAllowRedirect.Name = "LabelAllowRedirect"
        Me.LabelAllowRedirect.Size = New System.Drawing.Size(75, 13)
        Me.LabelAllowRedirect.TabIndex = 0
        Me.LabelAllowRedirect.Text = "Allow Redirect"
        Me.LabelAllowRedirect.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TableLayoutPanelForcedThreshold
        '
        Me.TableLayoutPanelForcedThreshold.ColumnCount = 2
        Me.TableLayoutPanelForcedThreshold.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelForcedThreshold.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 100.0!))
        Me.TableLayoutPanelForcedThreshold.Controls.Add(Me.TextBoxForcedThreshold, 1, 0)
        Me.TableLayoutPanelForcedThreshold.Controls.Add(Me.LabelForcedThreshold, 0, 0)
        Me.TableLayoutPanelForcedThreshold.Location = New System.Drawing.Point(421, 65)
        Me.TableLayoutPanelForcedThreshold.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.TableLayoutPanelForcedThreshold.Name = "TableLayoutPanelForcedThreshold"
        Me.TableLayoutPanelForcedThreshold.RowCount = 1
        Me.TableLayoutPanelForcedThreshold.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelForcedThreshold.Size = New System.Drawing.Size(203, 28)
        Me.TableLayoutPanelForcedThreshold.TabIndex = 16
        '
        'TableLayoutPanelBlendCallbacks
        '
        Me.TableLayoutPanelBlendCallbacks.ColumnCount = 2
        Me.TableLayoutPanelBlendCallbacks.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelBlendCallbacks.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 100.0!))
        Me.TableLayoutPanelBlendCallbacks.Controls.Add(Me.CheckBoxBlendCallbacks, 1, 0)
        Me.TableLayoutPanelBlendCallbacks.Controls.Add(Me.LabelBlendCallbacks, 0, 0)
        Me.TableLayoutPanelBlendCallbacks.Location = New System.Drawing.Point(3, 96)
        Me.TableLayoutPanelBlendCallbacks.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.TableLayoutPanelBlendCallbacks.Name = "TableLayoutPanelBlendCallbacks"
        Me.TableLayoutPanelBlendCallbacks.RowCount = 1
        Me.TableLayoutPanelBlendCallbacks.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelBlendCallbacks.Size = New System.Drawing.Size(203, 28)
        Me.TableLayoutPanelBlendCallbacks.TabIndex = 17
        '
        'CheckBoxBlendCallbacks
        '
        Me.CheckBoxBlendCallbacks.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.CheckBoxBlendCallbacks.AutoSize = True
        Me.CheckBoxBlendCallbacks.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CheckBoxBlendCallbacks.Location = New System.Drawing.Point(106, 7)
        Me.CheckBoxBlendCallbacks.Name = "CheckBoxBlendCallbacks"
        Me.CheckBoxBlendCallbacks.Size = New System.Drawing.Size(15, 14)
        Me.CheckBoxBlendCallbacks.TabIndex = 1
        Me.CheckBoxBlendCallbacks.UseVisualStyleBackColor = True
        '
        'LabelBlendCallbacks
        '
        Me.LabelBlendCallbacks.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LabelBlendCallbacks.AutoSize = True
        Me.LabelBlendCallbacks.Location = New System.Drawing.Point(3, 7)
        Me.LabelBlendCallbacks.Name = "LabelBlendCallbacks"
        Me.LabelBlendCallbacks.Size = New System.Drawing.Size(83, 13)
        Me.LabelBlendCallbacks.TabIndex = 0
        Me.LabelBlendCallbacks.Text = "Blend Callbacks"
        Me.LabelBlendCallbacks.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TableLayoutPanelCallbackDelay
        '
        Me.TableLayoutPanelCallbackDelay.ColumnCount = 2
        Me.TableLayoutPanelCallbackDelay.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelCallbackDelay.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 100.0!))
        Me.TableLayoutPanelCallbackDelay.Controls.Add(Me.TextBoxCallbackDelay, 1, 0)
        Me.TableLayoutPanelCallbackDelay.Controls.Add(Me.LabelCallbackDelay, 0, 0)
        Me.TableLayoutPanelCallbackDelay.Location = New System.Drawing.Point(212, 96)
        Me.TableLayoutPanelCallbackDelay.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.TableLayoutPanelCallbackDelay.Name = "TableLayoutPanelCallbackDelay"
        Me.TableLayoutPanelCallbackDelay.RowCount = 1
        Me.TableLayoutPanelCallbackDelay.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelCallbackDelay.Size = New System.Drawing.Size(203, 28)
        Me.TableLayoutPanelCallbackDelay.TabIndex = 18
        '
        'TextBoxCallbackDelay
        '
        Me.TextBoxCallbackDelay.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.TextBoxCallbackDelay.Location = New System.Drawing.Point(106, 4)
        Me.TextBoxCallbackDelay.Name = "TextBoxCallbackDelay"
        Me.TextBoxCallbackDelay.Size = New System.Drawing.Size(74, 20)
        Me.TextBoxCallbackDelay.TabIndex = 1
        '
        'LabelCallbackDelay
        '
        Me.LabelCallbackDelay.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LabelCallbackDelay.AutoSize = True
        Me.LabelCallbackDelay.Location = New System.Drawing.Point(3, 7)
        Me.LabelCallbackDelay.Name = "LabelCallbackDelay"
        Me.LabelCallbackDelay.Size = New System.Drawing.Size(78, 13)
        Me.LabelCallbackDelay.TabIndex = 0
        Me.LabelCallbackDelay.Text = "Callback Delay"
        Me.LabelCallbackDelay.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TableLayoutPanelRecordingMode
        '
        Me.TableLayoutPanelRecordingMode.ColumnCount = 2
        Me.TableLayoutPanelRecordingMode.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelRecordingMode.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 100.0!))
        Me.TableLayoutPanelRecordingMode.Controls.Add(Me.LabelRecordingMode, 0, 0)
        Me.TableLayoutPanelRecordingMode.Controls.Add(Me.ComboBoxRecordingMode, 1, 0)
        Me.TableLayoutPanelRecordingMode.Location = New System.Drawing.Point(421, 96)
        Me.TableLayoutPanelRecordingMode.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.TableLayoutPanelRecordingMode.Name = "TableLayoutPanelRecordingMode"
        Me.TableLayoutPanelRecordingMode.RowCount = 1
        Me.TableLayoutPanelRecordingMode.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelRecordingMode.Size = New System.Drawing.Size(203, 28)
        Me.TableLayoutPanelRecordingMode.TabIndex = 19
        '
        'LabelRecordingMode
        '
        Me.LabelRecordingMode.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LabelRecordingMode.AutoSize = True
        Me.LabelRecordingMode.Location = New System.Drawing.Point(3, 7)
        Me.LabelRecordingMode.Name = "LabelRecordingMode"
        Me.LabelRecordingMode.Size = New System.Drawing.Size(86, 13)
        Me.LabelRecordingMode.TabIndex = 0
        Me.LabelRecordingMode.Text = "Recording Mode"
        Me.LabelRecordingMode.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ComboBoxRecordingMode
        '
        Me.ComboBoxRecordingMode.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ComboBoxRecordingMode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxRecordingMode.FormattingEnabled = True
        Me.ComboBoxRecordingMode.Location = New System.Drawing.Point(106, 3)
        Me.ComboBoxRecordingMode.Name = "ComboBoxRecordingMode"
        Me.ComboBoxRecordingMode.Size = New System.Drawing.Size(74, 21)
        Me.ComboBoxRecordingMode.TabIndex = 1
        '
        'TabControlTeamMembers
        '
        Me.TabControlTeamMembers.Controls.Add(Me.TabPageMembers)
        Me.TabControlTeamMembers.Controls.Add(Me.TabPageBusyCodes)
        Me.TabControlTeamMembers.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControlTeamMembers.Location = New System.Drawing.Point(0, 0)
        Me.TabControlTeamMembers.Name = "TabControlTeamMembers"
        Me.TabControlTeamMembers.SelectedIndex = 0
        Me.TabControlTeamMembers.Size = New System.Drawing.Size(504, 463)
        Me.TabControlTeamMembers.TabIndex = 3
        '
        'TabPageMembers
        '
        Me.TabPageMembers.Controls.Add(Me.DataGridViewMembers)
        Me.TabPageMembers.Location = New System.Drawing.Point(4, 22)
        Me.TabPageMembers.Name = "TabPageMembers"
        Me.TabPageMembers.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageMembers.Size = New System.Drawing.Size(496, 437)
        Me.TabPageMembers.TabIndex = 0
        Me.TabPageMembers.Text = "Members"
        Me.TabPageMembers.UseVisualStyleBackColor = True
        '
        'TabPageBusyCodes
        '
        Me.TabPageBusyCodes.Controls.Add(Me.DataGridViewBusyCodes)
        Me.TabPageBusyCodes.Location = New System.Drawing.Point(4, 22)
        Me.TabPageBusyCodes.Name = "TabPageBusyCodes"
        Me.TabPageBusyCodes.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageBusyCodes.Size = New System.Drawing.Size(496, 437)
        Me.TabPageBusyCodes.TabIndex = 1
        Me.TabPageBusyCodes.Text = "Busy Codes"
        Me.TabPageBusyCodes.UseVisualStyleBackColor = True
        '
        'DataGridViewBusyCodes
        '
        Me.DataGridViewBusyCodes.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewBusyCodes.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridViewBusyCodes.Location = New System.Drawing.Point(3, 3)
        Me.DataGridViewBusyCodes.Name = "DataGridViewBusyCodes"
        Me.DataGridViewBusyCodes.Size = New System.Drawing.Size(490, 431)
        Me.DataGridViewBusyCodes.TabIndex = 0
        '
        'TableLayoutPanelDataButtons
        '
        Me.TableLayoutPanelDataButtons.ColumnCount = 3
        Me.TableLayoutPanelMain.SetColumnSpan(Me.TableLayoutPanelDataButtons, 2)
        Me.TableLayoutPanelDataButtons.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 49.99999!))
        Me.TableLayoutPanelDataButtons.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanelDataButtons.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.00001!))
        Me.TableLayoutPanelDataButtons.Controls.Add(Me.ButtonReject, 1, 0)
        Me.TableLayoutPanelDataButtons.Controls.Add(Me.TableLayoutPanelFormButtons, 2, 0)
        Me.TableLayoutPanelDataButtons.Controls.Add(Me.ButtonAccept, 0, 0)
        Me.TableLayoutPanelDataButtons.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelDataButtons.Location = New System.Drawing.Point(3, 476)
        Me.TableLayoutPanelDataButtons.Name = "TableLayoutPanelDataButtons"
        Me.TableLayoutPanelDataButtons.RowCount = 1
        Me.TableLayoutPanelDataButtons.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelDataButtons.Size = New System.Drawing.Size(1145, 34)
        Me.TableLayoutPanelDataButtons.TabIndex = 13
        '
        'TableLayoutPanelFormButtons
        '
        Me.TableLayoutPanelFormButtons.ColumnCount = 3
        Me.TableLayoutPanelFormButtons.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelFormButtons.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanelFormButtons.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 39.0!))
        Me.TableLayoutPanelFormButtons.Controls.Add(Me.ButtonRefresh, 0, 0)
        Me.TableLayoutPanelFormButtons.Controls.Add(Me.ButtonClose, 1, 0)
        Me.TableLayoutPanelFormButtons.Controls.Add(Me.ButtonHelp, 2, 0)
        Me.TableLayoutPanelFormButtons.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelFormButtons.Location = New System.Drawing.Point(612, 0)
        Me.TableLayoutPanelFormButtons.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanelFormButtons.Name = "TableLayoutPanelFormButtons"
        Me.TableLayoutPanelFormButtons.RowCount = 1
        Me.TableLayoutPanelFormButtons.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelFormButtons.Size = New System.Drawing.Size(533, 34)
        Me.TableLayoutPanelFormButtons.TabIndex = 12
        '
        'ManageTeamsForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.ClientSize = New System.Drawing.Size(1151, 535)
        Me.Controls.Add(Me.TableLayoutPanelMain)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Name = "ManageTeamsForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.WindowsDefaultBounds
        Me.Text = "TeamsForm"
        CType(Me.DataGridViewTeams, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridViewMembers, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.TableLayoutPanelMain.ResumeLayout(False)
        Me.SplitContainerMain.Panel1.ResumeLayout(False)
        Me.SplitContainerMain.Panel2.ResumeLayout(False)
        CType(Me.SplitContainerMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerMain.ResumeLayout(False)
        Me.SplitContainerTeams.Panel1.ResumeLayout(False)
        Me.SplitContainerTeams.Panel2.ResumeLayout(False)
        Me.SplitContainerTeams.Panel2.PerformLayout()
        CType(Me.SplitContainerTeams, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerTeams.ResumeLayout(False)
        Me.TabControlTeams.ResumeLayout(False)
        Me.TabPageTeams.ResumeLayout(False)
        Me.FlowLayoutPanelTeamSettings.ResumeLayout(False)
        Me.TableLayoutPanelAllowIdle.ResumeLayout(False)
        Me.TableLayoutPanelAllowIdle.PerformLayout()
        Me.TableLayoutPanelAllowMessage.ResumeLayout(False)
        Me.TableLayoutPanelAllowMessage.PerformLayout()
        Me.TableLayoutPanelTransferType.ResumeLayout(False)
        Me.TableLayoutPanelTransferType.PerformLayout()
        Me.TableLayoutPanelAllowWrapup.ResumeLayout(False)
        Me.TableLayoutPanelAllowWrapup.PerformLayout()
        Me.TableLayoutPanelAllowHold.ResumeLayout(False)
        Me.TableLayoutPanelAllowHold.PerformLayout()
        Me.TableLayoutPanelNotifyThreshold.ResumeLayout(False)
        Me.TableLayoutPanelNotifyThreshold.PerformLayout()
        Me.TableLayoutPanelWrapupLimit.ResumeLayout(False)
        Me.TableLayoutPanelWrapupLimit.PerformLayout()
        Me.TableLayoutPanelAllowRedirect.ResumeLayout(False)
        Me.TableLayoutPanelAllowRedirect.PerformLayout()
        Me.TableLayoutPanelForcedThreshold.ResumeLayout(False)
        Me.TableLayoutPanelForcedThreshold.PerformLayout()
        Me.TableLayoutPanelBlendCallbacks.ResumeLayout(False)
        Me.TableLayoutPanelBlendCallbacks.PerformLayout()
        Me.TableLayoutPanelCallbackDelay.ResumeLayout(False)
        Me.TableLayoutPanelCallbackDelay.PerformLayout()
        Me.TableLayoutPanelRecordingMode.ResumeLayout(False)
        Me.TableLayoutPanelRecordingMode.PerformLayout()
        Me.TabControlTeamMembers.ResumeLayout(False)
        Me.TabPageMembers.ResumeLayout(False)
        Me.TabPageBusyCodes.ResumeLayout(False)
        CType(Me.DataGridViewBusyCodes, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanelDataButtons.ResumeLayout(False)
        Me.TableLayoutPanelFormButtons.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
