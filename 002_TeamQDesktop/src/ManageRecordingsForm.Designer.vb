Partial Class ManageRecordingsForm
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.TableLayoutPanelMain = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanelDataButtons = New System.Windows.Forms.TableLayoutPanel()
        Me.ButtonAccept = New System.Windows.Forms.Button()
        Me.ButtonReject = New System.Windows.Forms.Button()
        Me.PanelCallRecordingToolStrip = New System.Windows.Forms.Panel()
        Me.ToolStripCallRecordings = New System.Windows.Forms.ToolStrip()
        Me.TableLayoutPanelFormButtons = New System.Windows.Forms.TableLayoutPanel()
        Me.ButtonHelp = New System.Windows.Forms.Button()
        Me.ButtonRefresh = New System.Windows.Forms.Button()
        Me.ButtonClose = New System.Windows.Forms.Button()
        Me.LabelRecordCount = New System.Windows.Forms.Label()
        Me.LabelDateRangeSummary = New System.Windows.Forms.Label()
        Me.DataGridViewCallRecordings = New System.Windows.Forms.DataGridView()
        Me.TableLayoutPanelPlayer = New System.Windows.Forms.TableLayoutPanel()
        Me.PercentUpDownPlayRate = New TeamQDesktop.PercentUpDown()
        Me.LabelMediaLength = New System.Windows.Forms.Label()
        Me.LabelMediaPosition = New System.Windows.Forms.Label()
        Me.LabelMediaRate = New System.Windows.Forms.Label()
        Me.TableLayoutPanelDateRange = New System.Windows.Forms.TableLayoutPanel()
        Me.LabelDateRange = New System.Windows.Forms.Label()
        Me.ComboBoxCallRecDateRange = New System.Windows.Forms.ComboBox()
        Me.TableLayoutPanelCallType = New System.Windows.Forms.TableLayoutPanel()
        Me.ComboBoxCallType = New System.Windows.Forms.ComboBox()
        Me.LabelCallType = New System.Windows.Forms.Label()
        Me.TableLayoutPanelAgentID = New System.Windows.Forms.TableLayoutPanel()
        Me.ComboBoxAgentID = New System.Windows.Forms.ComboBox()
        Me.LabelAgentID = New System.Windows.Forms.Label()
        Me.TableLayoutPanelTeamID = New System.Windows.Forms.TableLayoutPanel()
        Me.ComboBoxTeamID = New System.Windows.Forms.ComboBox()
        Me.LabelTeamID = New System.Windows.Forms.Label()
        Me.TableLayoutPanelQueueID = New System.Windows.Forms.TableLayoutPanel()
        Me.ComboBoxQueueID = New System.Windows.Forms.ComboBox()
        Me.LabelQueueID = New System.Windows.Forms.Label()
        Me.TableLayoutPanelResetCallRecFilter = New System.Windows.Forms.TableLayoutPanel()
        Me.ButtonResetCallRecFilter = New System.Windows.Forms.Button()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FileSaveAsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FileOptionsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OptionShowUnsavedToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OptionCleanUpOnExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.FileExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TimerMediaPlaying = New System.Windows.Forms.Timer(Me.components)
        Me.StatusStrip1.SuspendLayout()
        Me.TableLayoutPanelMain.SuspendLayout()
        Me.TableLayoutPanelDataButtons.SuspendLayout()
        Me.PanelCallRecordingToolStrip.SuspendLayout()
        Me.TableLayoutPanelFormButtons.SuspendLayout()
        CType(Me.DataGridViewCallRecordings, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanelPlayer.SuspendLayout()
        CType(Me.PercentUpDownPlayRate, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanelDateRange.SuspendLayout()
        Me.TableLayoutPanelCallType.SuspendLayout()
        Me.TableLayoutPanelAgentID.SuspendLayout()
        Me.TableLayoutPanelTeamID.SuspendLayout()
        Me.TableLayoutPanelQueueID.SuspendLayout()
        Me.TableLayoutPanelResetCallRecFilter.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 610)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(1100, 22)
        Me.StatusStrip1.TabIndex = 19
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel
        '
        Me.ToolStripStatusLabel.Name = "ToolStripStatusLabel"
        Me.ToolStripStatusLabel.Size = New System.Drawing.Size(1085, 17)
        Me.ToolStripStatusLabel.Spring = True
        Me.ToolStripStatusLabel.Text = "ToolStripStatusLabel"
        Me.ToolStripStatusLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TableLayoutPanelMain
        '
        Me.TableLayoutPanelMain.ColumnCount = 3
        Me.TableLayoutPanelMain.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33332!))
        Me.TableLayoutPanelMain.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33334!))
        Me.TableLayoutPanelMain.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33334!))
        Me.TableLayoutPanelMain.Controls.Add(Me.TableLayoutPanelDataButtons, 0, 3)
        Me.TableLayoutPanelMain.Controls.Add(Me.PanelCallRecordingToolStrip, 0, 0)
        Me.TableLayoutPanelMain.Controls.Add(Me.TableLayoutPanelFormButtons, 2, 3)
        Me.TableLayoutPanelMain.Controls.Add(Me.LabelRecordCount, 2, 2)
        Me.TableLayoutPanelMain.Controls.Add(Me.LabelDateRangeSummary, 0, 2)
        Me.TableLayoutPanelMain.Controls.Add(Me.DataGridViewCallRecordings, 0, 1)
        Me.TableLayoutPanelMain.Controls.Add(Me.TableLayoutPanelPlayer, 1, 2)
        Me.TableLayoutPanelMain.Location = New System.Drawing.Point(0, 24)
        Me.TableLayoutPanelMain.Name = "TableLayoutPanelMain"
        Me.TableLayoutPanelMain.RowCount = 4
        Me.TableLayoutPanelMain.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 60.0!))
        Me.TableLayoutPanelMain.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelMain.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelMain.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelMain.Size = New System.Drawing.Size(1076, 547)
        Me.TableLayoutPanelMain.TabIndex = 0
        '
        'TableLayoutPanelDataButtons
        '
        Me.TableLayoutPanelDataButtons.AutoSize = True
        Me.TableLayoutPanelDataButtons.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanelDataButtons.ColumnCount = 3
        Me.TableLayoutPanelDataButtons.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanelDataButtons.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanelDataButtons.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelDataButtons.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanelDataButtons.Controls.Add(Me.ButtonAccept, 0, 0)
        Me.TableLayoutPanelDataButtons.Controls.Add(Me.ButtonReject, 1, 0)
        Me.TableLayoutPanelDataButtons.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelDataButtons.Location = New System.Drawing.Point(3, 496)
        Me.TableLayoutPanelDataButtons.Name = "TableLayoutPanelDataButtons"
        Me.TableLayoutPanelDataButtons.RowCount = 1
        Me.TableLayoutPanelDataButtons.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelDataButtons.Size = New System.Drawing.Size(352, 48)
        Me.TableLayoutPanelDataButtons.TabIndex = 19
        '
        'ButtonAccept
        '
        Me.ButtonAccept.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.ButtonAccept.Location = New System.Drawing.Point(3, 12)
        Me.ButtonAccept.Name = "ButtonAccept"
        Me.ButtonAccept.Size = New System.Drawing.Size(75, 23)
        Me.ButtonAccept.TabIndex = 4
        Me.ButtonAccept.Text = "Accept"
        Me.ButtonAccept.UseVisualStyleBackColor = True
        '
        'ButtonReject
        '
        Me.ButtonReject.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.ButtonReject.Location = New System.Drawing.Point(84, 12)
        Me.ButtonReject.Name = "ButtonReject"
        Me.ButtonReject.Size = New System.Drawing.Size(75, 23)
        Me.ButtonReject.TabIndex = 5
        Me.ButtonReject.Text = "Reject"
        Me.ButtonReject.UseVisualStyleBackColor = True
        '
        'PanelCallRecordingToolStrip
        '
        Me.PanelCallRecordingToolStrip.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TableLayoutPanelMain.SetColumnSpan(Me.PanelCallRecordingToolStrip, 3)
        Me.PanelCallRecordingToolStrip.Controls.Add(Me.ToolStripCallRecordings)
        Me.PanelCallRecordingToolStrip.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelCallRecordingToolStrip.Location = New System.Drawing.Point(10, 10)
        Me.PanelCallRecordingToolStrip.Margin = New System.Windows.Forms.Padding(10, 10, 10, 5)
        Me.PanelCallRecordingToolStrip.Name = "PanelCallRecordingToolStrip"
        Me.PanelCallRecordingToolStrip.Size = New System.Drawing.Size(1056, 45)
        Me.PanelCallRecordingToolStrip.TabIndex = 19
        '
        'ToolStripCallRecordings
        '
        Me.ToolStripCallRecordings.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripCallRecordings.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ToolStripCallRecordings.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStripCallRecordings.Location = New System.Drawing.Point(0, 0)
        Me.ToolStripCallRecordings.Margin = New System.Windows.Forms.Padding(10)
        Me.ToolStripCallRecordings.Name = "ToolStripCallRecordings"
        Me.ToolStripCallRecordings.Size = New System.Drawing.Size(1054, 43)
        Me.ToolStripCallRecordings.TabIndex = 0
        Me.ToolStripCallRecordings.Text = "ToolStrip1"
        '
        'TableLayoutPanelFormButtons
        '
        Me.TableLayoutPanelFormButtons.AutoSize = True
        Me.TableLayoutPanelFormButtons.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanelFormButtons.ColumnCount = 3
        Me.TableLayoutPanelFormButtons.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelFormButtons.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanelFormButtons.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 39.0!))
        Me.TableLayoutPanelFormButtons.Controls.Add(Me.ButtonHelp, 2, 0)
        Me.TableLayoutPanelFormButtons.Controls.Add(Me.ButtonRefresh, 0, 0)
        Me.TableLayoutPanelFormButtons.Controls.Add(Me.ButtonClose, 1, 0)
        Me.TableLayoutPanelFormButtons.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelFormButtons.Location = New System.Drawing.Point(716, 493)
        Me.TableLayoutPanelFormButtons.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanelFormButtons.Name = "TableLayoutPanelFormButtons"
        Me.TableLayoutPanelFormButtons.RowCount = 1
        Me.TableLayoutPanelFormButtons.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelFormButtons.Size = New System.Drawing.Size(360, 54)
        Me.TableLayoutPanelFormButtons.TabIndex = 12
        '
        'ButtonHelp
        '
        Me.ButtonHelp.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ButtonHelp.Image = My.Resources.Resources.Help_16
        Me.ButtonHelp.Location = New System.Drawing.Point(324, 15)
        Me.ButtonHelp.Name = "ButtonHelp"
        Me.ButtonHelp.Size = New System.Drawing.Size(27, 23)
        Me.ButtonHelp.TabIndex = 2
        Me.ButtonHelp.UseVisualStyleBackColor = True
        '
        'ButtonRefresh
        '
        Me.ButtonRefresh.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.ButtonRefresh.Location = New System.Drawing.Point(162, 15)
        Me.ButtonRefresh.Name = "ButtonRefresh"
        Me.ButtonRefresh.Size = New System.Drawing.Size(75, 23)
        Me.ButtonRefresh.TabIndex = 6
        Me.ButtonRefresh.Text = "Refresh"
        Me.ButtonRefresh.UseVisualStyleBackColor = True
        '
        'ButtonClose
        '
        Me.ButtonClose.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.ButtonClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonClose.Location = New System.Drawing.Point(243, 15)
        Me.ButtonClose.Name = "ButtonClose"
        Me.ButtonClose.Size = New System.Drawing.Size(75, 23)
        Me.ButtonClose.TabIndex = 1
        Me.ButtonClose.Text = "Close"
        Me.ButtonClose.UseVisualStyleBackColor = True
        '
        'LabelRecordCount
        '
        Me.LabelRecordCount.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.LabelRecordCount.AutoSize = True
        Me.LabelRecordCount.Location = New System.Drawing.Point(1007, 480)
        Me.LabelRecordCount.Margin = New System.Windows.Forms.Padding(3, 0, 10, 0)
        Me.LabelRecordCount.Name = "LabelRecordCount"
        Me.LabelRecordCount.Size = New System.Drawing.Size(59, 13)
        Me.LabelRecordCount.TabIndex = 20
        Me.LabelRecordCount.Text = "Records: 0"
        Me.LabelRecordCount.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LabelDateRangeSummary
        '
        Me.LabelDateRangeSummary.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LabelDateRangeSummary.AutoSize = True
        Me.LabelDateRangeSummary.Location = New System.Drawing.Point(10, 480)
        Me.LabelDateRangeSummary.Margin = New System.Windows.Forms.Padding(10, 0, 3, 0)
        Me.LabelDateRangeSummary.Name = "LabelDateRangeSummary"
        Me.LabelDateRangeSummary.Size = New System.Drawing.Size(58, 13)
        Me.LabelDateRangeSummary.TabIndex = 20
        Me.LabelDateRangeSummary.Text = "Displaying:"
        '
        'DataGridViewCallRecordings
        '
        Me.DataGridViewCallRecordings.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.TableLayoutPanelMain.SetColumnSpan(Me.DataGridViewCallRecordings, 3)
        Me.DataGridViewCallRecordings.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridViewCallRecordings.Location = New System.Drawing.Point(10, 65)
        Me.DataGridViewCallRecordings.Margin = New System.Windows.Forms.Padding(10, 5, 10, 5)
        Me.DataGridViewCallRecordings.Name = "DataGridViewCallRecordings"
        Me.DataGridViewCallRecordings.Size = New System.Drawing.Size(1056, 410)
        Me.DataGridViewCallRecordings.TabIndex = 1
        '
        'TableLayoutPanelPlayer
        '
        Me.TableLayoutPanelPlayer.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.TableLayoutPanelPlayer.ColumnCount = 3
        Me.TableLayoutPanelPlayer.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanelPlayer.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanelPlayer.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 58.0!))
        Me.TableLayoutPanelPlayer.Controls.Add(Me.PercentUpDownPlayRate, 2, 1)
        Me.TableLayoutPanelPlayer.Controls.Add(Me.LabelMediaLength, 0, 0)
        Me.TableLayoutPanelPlayer.Controls.Add(Me.LabelMediaPosition, 1, 0)
        Me.TableLayoutPanelPlayer.Controls.Add(Me.LabelMediaRate, 2, 0)
        Me.TableLayoutPanelPlayer.Location = New System.Drawing.Point(376, 480)
        Me.TableLayoutPanelPlayer.Margin = New System.Windows.Forms.Padding(3, 0, 3, 3)
        Me.TableLayoutPanelPlayer.Name = "TableLayoutPanelPlayer"
        Me.TableLayoutPanelPlayer.RowCount = 2
        Me.TableLayoutPanelMain.SetRowSpan(Me.TableLayoutPanelPlayer, 2)
        Me.TableLayoutPanelPlayer.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelPlayer.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelPlayer.Size = New System.Drawing.Size(322, 64)
        Me.TableLayoutPanelPlayer.TabIndex = 20
        '
        'PercentUpDownPlayRate
        '
        Me.PercentUpDownPlayRate.Increment = New Decimal(New Integer() {5, 0, 0, 65536})
        Me.PercentUpDownPlayRate.Location = New System.Drawing.Point(267, 16)
        Me.PercentUpDownPlayRate.Maximum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.PercentUpDownPlayRate.Minimum = New Decimal(New Integer() {5, 0, 0, 65536})
        Me.PercentUpDownPlayRate.Name = "PercentUpDownPlayRate"
        Me.PercentUpDownPlayRate.Size = New System.Drawing.Size(51, 20)
        Me.PercentUpDownPlayRate.TabIndex = 20
        Me.PercentUpDownPlayRate.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'LabelMediaLength
        '
        Me.LabelMediaLength.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LabelMediaLength.AutoSize = True
        Me.LabelMediaLength.Location = New System.Drawing.Point(3, 0)
        Me.LabelMediaLength.Name = "LabelMediaLength"
        Me.LabelMediaLength.Size = New System.Drawing.Size(73, 13)
        Me.LabelMediaLength.TabIndex = 1
        Me.LabelMediaLength.Text = "Length: 00:00"
        '
        'LabelMediaPosition
        '
        Me.LabelMediaPosition.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LabelMediaPosition.AutoSize = True
        Me.LabelMediaPosition.Location = New System.Drawing.Point(135, 0)
        Me.LabelMediaPosition.Name = "LabelMediaPosition"
        Me.LabelMediaPosition.Size = New System.Drawing.Size(77, 13)
        Me.LabelMediaPosition.TabIndex = 2
        Me.LabelMediaPosition.Text = "Position: 00:00"
        '
        'LabelMediaRate
        '
        Me.LabelMediaRate.AutoSize = True
        Me.LabelMediaRate.Location = New System.Drawing.Point(264, 0)
        Me.LabelMediaRate.Margin = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.LabelMediaRate.Name = "LabelMediaRate"
        Me.LabelMediaRate.Size = New System.Drawing.Size(33, 13)
        Me.LabelMediaRate.TabIndex = 21
        Me.LabelMediaRate.Text = "Rate:"
        '
        'TableLayoutPanelDateRange
        '
        Me.TableLayoutPanelDateRange.AutoSize = True
        Me.TableLayoutPanelDateRange.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanelDateRange.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanelDateRange.ColumnCount = 2
        Me.TableLayoutPanelDateRange.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanelDateRange.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanelDateRange.Controls.Add(Me.LabelDateRange, 0, 0)
        Me.TableLayoutPanelDateRange.Controls.Add(Me.ComboBoxCallRecDateRange, 1, 0)
        Me.TableLayoutPanelDateRange.Location = New System.Drawing.Point(7, 577)
        Me.TableLayoutPanelDateRange.Name = "TableLayoutPanelDateRange"
        Me.TableLayoutPanelDateRange.RowCount = 1
        Me.TableLayoutPanelDateRange.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelDateRange.Size = New System.Drawing.Size(197, 27)
        Me.TableLayoutPanelDateRange.TabIndex = 8
        '
        'LabelDateRange
        '
        Me.LabelDateRange.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LabelDateRange.AutoSize = True
        Me.LabelDateRange.Location = New System.Drawing.Point(3, 7)
        Me.LabelDateRange.Name = "LabelDateRange"
        Me.LabelDateRange.Size = New System.Drawing.Size(68, 13)
        Me.LabelDateRange.TabIndex = 0
        Me.LabelDateRange.Text = "Date Range:"
        '
        'ComboBoxCallRecDateRange
        '
        Me.ComboBoxCallRecDateRange.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ComboBoxCallRecDateRange.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxCallRecDateRange.FormattingEnabled = True
        Me.ComboBoxCallRecDateRange.Location = New System.Drawing.Point(77, 3)
        Me.ComboBoxCallRecDateRange.Name = "ComboBoxCallRecDateRange"
        Me.ComboBoxCallRecDateRange.Size = New System.Drawing.Size(117, 21)
        Me.ComboBoxCallRecDateRange.TabIndex = 1
        '
        'TableLayoutPanelCallType
        '
        Me.TableLayoutPanelCallType.AutoSize = True
        Me.TableLayoutPanelCallType.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanelCallType.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanelCallType.ColumnCount = 2
        Me.TableLayoutPanelCallType.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanelCallType.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanelCallType.Controls.Add(Me.ComboBoxCallType, 0, 0)
        Me.TableLayoutPanelCallType.Controls.Add(Me.LabelCallType, 0, 0)
        Me.TableLayoutPanelCallType.Location = New System.Drawing.Point(660, 577)
        Me.TableLayoutPanelCallType.Name = "TableLayoutPanelCallType"
        Me.TableLayoutPanelCallType.RowCount = 1
        Me.TableLayoutPanelCallType.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelCallType.Size = New System.Drawing.Size(156, 27)
        Me.TableLayoutPanelCallType.TabIndex = 13
        '
        'ComboBoxCallType
        '
        Me.ComboBoxCallType.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ComboBoxCallType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxCallType.FormattingEnabled = True
        Me.ComboBoxCallType.Location = New System.Drawing.Point(60, 3)
        Me.ComboBoxCallType.Name = "ComboBoxCallType"
        Me.ComboBoxCallType.Size = New System.Drawing.Size(93, 21)
        Me.ComboBoxCallType.TabIndex = 1
        '
        'LabelCallType
        '
        Me.LabelCallType.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LabelCallType.AutoSize = True
        Me.LabelCallType.Location = New System.Drawing.Point(3, 7)
        Me.LabelCallType.Name = "LabelCallType"
        Me.LabelCallType.Size = New System.Drawing.Size(51, 13)
        Me.LabelCallType.TabIndex = 0
        Me.LabelCallType.Text = "CallType:"
        '
        'TableLayoutPanelAgentID
        '
        Me.TableLayoutPanelAgentID.AutoSize = True
        Me.TableLayoutPanelAgentID.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanelAgentID.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanelAgentID.ColumnCount = 2
        Me.TableLayoutPanelAgentID.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanelAgentID.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanelAgentID.Controls.Add(Me.ComboBoxAgentID, 0, 0)
        Me.TableLayoutPanelAgentID.Controls.Add(Me.LabelAgentID, 0, 0)
        Me.TableLayoutPanelAgentID.Location = New System.Drawing.Point(511, 577)
        Me.TableLayoutPanelAgentID.Name = "TableLayoutPanelAgentID"
        Me.TableLayoutPanelAgentID.RowCount = 1
        Me.TableLayoutPanelAgentID.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelAgentID.Size = New System.Drawing.Size(143, 27)
        Me.TableLayoutPanelAgentID.TabIndex = 14
        '
        'ComboBoxAgentID
        '
        Me.ComboBoxAgentID.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ComboBoxAgentID.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxAgentID.FormattingEnabled = True
        Me.ComboBoxAgentID.Location = New System.Drawing.Point(47, 3)
        Me.ComboBoxAgentID.Name = "ComboBoxAgentID"
        Me.ComboBoxAgentID.Size = New System.Drawing.Size(93, 21)
        Me.ComboBoxAgentID.TabIndex = 1
        '
        'LabelAgentID
        '
        Me.LabelAgentID.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LabelAgentID.AutoSize = True
        Me.LabelAgentID.Location = New System.Drawing.Point(3, 7)
        Me.LabelAgentID.Name = "LabelAgentID"
        Me.LabelAgentID.Size = New System.Drawing.Size(38, 13)
        Me.LabelAgentID.TabIndex = 0
        Me.LabelAgentID.Text = "Agent:"
        '
        'TableLayoutPanelTeamID
        '
        Me.TableLayoutPanelTeamID.AutoSize = True
        Me.TableLayoutPanelTeamID.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanelTeamID.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanelTeamID.ColumnCount = 2
        Me.TableLayoutPanelTeamID.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanelTeamID.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanelTeamID.Controls.Add(Me.ComboBoxTeamID, 0, 0)
        Me.TableLayoutPanelTeamID.Controls.Add(Me.LabelTeamID, 0, 0)
        Me.TableLayoutPanelTeamID.Location = New System.Drawing.Point(363, 577)
        Me.TableLayoutPanelTeamID.Name = "TableLayoutPanelTeamID"
        Me.TableLayoutPanelTeamID.RowCount = 1
        Me.TableLayoutPanelTeamID.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelTeamID.Size = New System.Drawing.Size(142, 27)
        Me.TableLayoutPanelTeamID.TabIndex = 15
        '
        'ComboBoxTeamID
        '
        Me.ComboBoxTeamID.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ComboBoxTeamID.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxTeamID.FormattingEnabled = True
        Me.ComboBoxTeamID.Location = New System.Drawing.Point(46, 3)
        Me.ComboBoxTeamID.Name = "ComboBoxTeamID"
        Me.ComboBoxTeamID.Size = New System.Drawing.Size(93, 21)
        Me.ComboBoxTeamID.TabIndex = 2
        '
        'LabelTeamID
        '
        Me.LabelTeamID.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LabelTeamID.AutoSize = True
        Me.LabelTeamID.Location = New System.Drawing.Point(3, 7)
        Me.LabelTeamID.Name = "LabelTeamID"
        Me.LabelTeamID.Size = New System.Drawing.Size(37, 13)
        Me.LabelTeamID.TabIndex = 1
        Me.LabelTeamID.Text = "Team:"
        '
        'TableLayoutPanelQueueID
        '
        Me.TableLayoutPanelQueueID.AutoSize = True
        Me.TableLayoutPanelQueueID.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanelQueueID.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanelQueueID.ColumnCount = 2
        Me.TableLayoutPanelQueueID.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanelQueueID.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanelQueueID.Controls.Add(Me.ComboBoxQueueID, 0, 0)
        Me.TableLayoutPanelQueueID.Controls.Add(Me.LabelQueueID, 0, 0)
        Me.TableLayoutPanelQueueID.Location = New System.Drawing.Point(210, 577)
        Me.TableLayoutPanelQueueID.Name = "TableLayoutPanelQueueID"
        Me.TableLayoutPanelQueueID.RowCount = 1
        Me.TableLayoutPanelQueueID.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelQueueID.Size = New System.Drawing.Size(147, 27)
        Me.TableLayoutPanelQueueID.TabIndex = 16
        '
        'ComboBoxQueueID
        '
        Me.ComboBoxQueueID.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ComboBoxQueueID.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxQueueID.FormattingEnabled = True
        Me.ComboBoxQueueID.Location = New System.Drawing.Point(51, 3)
        Me.ComboBoxQueueID.Name = "ComboBoxQueueID"
        Me.ComboBoxQueueID.Size = New System.Drawing.Size(93, 21)
        Me.ComboBoxQueueID.TabIndex = 1
        '
        'LabelQueueID
        '
        Me.LabelQueueID.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LabelQueueID.AutoSize = True
        Me.LabelQueueID.Location = New System.Drawing.Point(3, 7)
        Me.LabelQueueID.Name = "LabelQueueID"
        Me.LabelQueueID.Size = New System.Drawing.Size(42, 13)
        Me.LabelQueueID.TabIndex = 0
        Me.LabelQueueID.Text = "Queue:"
        '
        'TableLayoutPanelResetCallRecFilter
        '
        Me.TableLayoutPanelResetCallRecFilter.AutoSize = True
        Me.TableLayoutPanelResetCallRecFilter.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanelResetCallRecFilter.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanelResetCallRecFilter.ColumnCount = 1
        Me.TableLayoutPanelResetCallRecFilter.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanelResetCallRecFilter.Controls.Add(Me.ButtonResetCallRecFilter, 0, 0)
        Me.TableLayoutPanelResetCallRecFilter.Location = New System.Drawing.Point(822, 577)
        Me.TableLayoutPanelResetCallRecFilter.Name = "TableLayoutPanelResetCallRecFilter"
        Me.TableLayoutPanelResetCallRecFilter.RowCount = 1
        Me.TableLayoutPanelResetCallRecFilter.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelResetCallRecFilter.Size = New System.Drawing.Size(70, 29)
        Me.TableLayoutPanelResetCallRecFilter.TabIndex = 17
        '
        'ButtonResetCallRecFilter
        '
        Me.ButtonResetCallRecFilter.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ButtonResetCallRecFilter.AutoSize = True
        Me.ButtonResetCallRecFilter.Location = New System.Drawing.Point(3, 3)
        Me.ButtonResetCallRecFilter.Name = "ButtonResetCallRecFilter"
        Me.ButtonResetCallRecFilter.Size = New System.Drawing.Size(64, 23)
        Me.ButtonResetCallRecFilter.TabIndex = 0
        Me.ButtonResetCallRecFilter.Text = "Reset"
        Me.ButtonResetCallRecFilter.UseVisualStyleBackColor = True
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(1100, 24)
        Me.MenuStrip1.TabIndex = 18
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileSaveAsToolStripMenuItem, Me.FileOptionsToolStripMenuItem, Me.ToolStripSeparator1, Me.FileExitToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(37, 20)
        Me.FileToolStripMenuItem.Text = "&File"
        '
        'FileSaveAsToolStripMenuItem
        '
        Me.FileSaveAsToolStripMenuItem.Name = "FileSaveAsToolStripMenuItem"
        Me.FileSaveAsToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.FileSaveAsToolStripMenuItem.Text = "Save Recording &As..."
        '
        'FileOptionsToolStripMenuItem
        '
        Me.FileOptionsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OptionShowUnsavedToolStripMenuItem, Me.OptionCleanUpOnExitToolStripMenuItem})
        Me.FileOptionsToolStripMenuItem.Name = "FileOptionsToolStripMenuItem"
        Me.FileOptionsToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.FileOptionsToolStripMenuItem.Text = "&Options"
        '
        'OptionShowUnsavedToolStripMenuItem
        '
        Me.OptionShowUnsavedToolStripMenuItem.CheckOnClick = True
        Me.OptionShowUnsavedToolStripMenuItem.Name = "OptionShowUnsavedToolStripMenuItem"
        Me.OptionShowUnsavedToolStripMenuItem.Size = New System.Drawing.Size(160, 22)
        Me.OptionShowUnsavedToolStripMenuItem.Text = "Show &Unsaved"
        '
        'OptionCleanUpOnExitToolStripMenuItem
        '
        Me.OptionCleanUpOnExitToolStripMenuItem.CheckOnClick = True
        Me.OptionCleanUpOnExitToolStripMenuItem.Name = "OptionCleanUpOnExitToolStripMenuItem"
        Me.OptionCleanUpOnExitToolStripMenuItem.Size = New System.Drawing.Size(160, 22)
        Me.OptionCleanUpOnExitToolStripMenuItem.Text = "&Clean Up on Exit"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(177, 6)
        '
        'FileExitToolStripMenuItem
        '
        Me.FileExitToolStripMenuItem.Name = "FileExitToolStripMenuItem"
        Me.FileExitToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.FileExitToolStripMenuItem.Text = "E&xit"
        '
        'TimerMediaPlaying
        '
        Me.TimerMediaPlaying.Interval = 1000
        '
        'ManageRecordingsForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1100, 632)
        Me.Controls.Add(Me.TableLayoutPanelMain)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.TableLayoutPanelResetCallRecFilter)
        Me.Controls.Add(Me.TableLayoutPanelQueueID)
        Me.Controls.Add(Me.TableLayoutPanelTeamID)
        Me.Controls.Add(Me.TableLayoutPanelAgentID)
        Me.Controls.Add(Me.TableLayoutPanelCallType)
        Me.Controls.Add(Me.TableLayoutPanelDateRange)
        Me.Controls.Add(Me.MenuStrip1)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "ManageRecordingsForm"
        Me.Text = "ManageRecordingsForm"
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.TableLayoutPanelMain.ResumeLayout(False)
        Me.TableLayoutPanelMain.PerformLayout()
        Me.TableLayoutPanelDataButtons.ResumeLayout(False)
        Me.PanelCallRecordingToolStrip.ResumeLayout(False)
        Me.PanelCallRecordingToolStrip.PerformLayout()
        Me.TableLayoutPanelFormButtons.ResumeLayout(False)
        CType(Me.DataGridViewCallRecordings, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanelPlayer.ResumeLayout(False)
        Me.TableLayoutPanelPlayer.PerformLayout()
        CType(Me.PercentUpDownPlayRate, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanelDateRange.ResumeLayout(False)
        Me.TableLayoutPanelDateRange.PerformLayout()
        Me.TableLayoutPanelCallType.ResumeLayout(False)
        Me.TableLayoutPanelCallType.PerformLayout()
        Me.TableLayoutPanelAgentID.ResumeLayout(False)
        Me.TableLayoutPanelAgentID.PerformLayout()
        Me.TableLayoutPanelTeamID.ResumeLayout(False)
        Me.TableLayoutPanelTeamID.PerformLayout()
        Me.TableLayoutPanelQueueID.ResumeLayout(False)
        Me.TableLayoutPanelQueueID.PerformLayout()
        Me.TableLayoutPanelResetCallRecFilter.ResumeLayout(False)
        Me.TableLayoutPanelResetCallRecFilter.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
