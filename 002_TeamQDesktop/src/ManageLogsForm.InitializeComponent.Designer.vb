Partial Class ManageLogsForm
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.DataGridViewCallLog = New System.Windows.Forms.DataGridView()
        Me.ButtonExport = New System.Windows.Forms.Button()
        Me.ButtonClose = New System.Windows.Forms.Button()
        Me.ButtonRefresh = New System.Windows.Forms.Button()
        Me.ButtonResetCallLogFilter = New System.Windows.Forms.Button()
        Me.ProgressBarExport = New System.Windows.Forms.ProgressBar()
        Me.ButtonPurge = New System.Windows.Forms.Button()
        Me.LabelCallLogRecordCount = New System.Windows.Forms.Label()
        Me.ButtonHelp = New System.Windows.Forms.Button()
        Me.TabControlLogs = New System.Windows.Forms.TabControl()
        Me.TabPageCallLog = New System.Windows.Forms.TabPage()
        Me.PanelCallLogToolStrip = New System.Windows.Forms.Panel()
        Me.ToolStripCallLog = New System.Windows.Forms.ToolStrip()
        Me.LabelCallLogDateRangeSummary = New System.Windows.Forms.Label()
        Me.TabPageAgentLog = New System.Windows.Forms.TabPage()
        Me.PanelAgentLogToolStrip = New System.Windows.Forms.Panel()
        Me.ToolStripAgentLog = New System.Windows.Forms.ToolStrip()
        Me.LabelAgentLogDateRangeSummary = New System.Windows.Forms.Label()
        Me.LabelAgentLogRecordCount = New System.Windows.Forms.Label()
        Me.DataGridViewAgentLog = New System.Windows.Forms.DataGridView()
        Me.TabPageQueueLog = New System.Windows.Forms.TabPage()
        Me.PanelQueueLogToolStrip = New System.Windows.Forms.Panel()
        Me.ToolStripQueueLog = New System.Windows.Forms.ToolStrip()
        Me.LabelQueueLogDateRangeSummary = New System.Windows.Forms.Label()
        Me.DataGridViewQueueLog = New System.Windows.Forms.DataGridView()
        Me.LabelQueueLogRecordCount = New System.Windows.Forms.Label()
        Me.ButtonResetAgentLogFilter = New System.Windows.Forms.Button()
        Me.TableLayoutPanelCallStatus = New System.Windows.Forms.TableLayoutPanel()
        Me.ComboBoxCallStatus = New System.Windows.Forms.ComboBox()
        Me.LabelCallStatus = New System.Windows.Forms.Label()
        Me.TableLayoutPanelAgentID = New System.Windows.Forms.TableLayoutPanel()
        Me.ComboBoxAgentID = New System.Windows.Forms.ComboBox()
        Me.LabelAgentID = New System.Windows.Forms.Label()
        Me.TableLayoutPanelTeamID = New System.Windows.Forms.TableLayoutPanel()
        Me.ComboBoxTeamID = New System.Windows.Forms.ComboBox()
        Me.LabelTeamID = New System.Windows.Forms.Label()
        Me.TableLayoutPanelDateRange = New System.Windows.Forms.TableLayoutPanel()
        Me.LabelDateRange = New System.Windows.Forms.Label()
        Me.ComboBoxCallLogDateRange = New System.Windows.Forms.ComboBox()
        Me.TableLayoutPanelResetCallLogFilter = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanelAgentLogDateRange = New System.Windows.Forms.TableLayoutPanel()
        Me.LabelAgentLogDateRange = New System.Windows.Forms.Label()
        Me.ComboBoxAgentLogDateRange = New System.Windows.Forms.ComboBox()
        Me.TableLayoutPanelAgentLogTeamID = New System.Windows.Forms.TableLayoutPanel()
        Me.ComboBoxAgentLogTeamID = New System.Windows.Forms.ComboBox()
        Me.LabelAgentLogTeamID = New System.Windows.Forms.Label()
        Me.TableLayoutPanelAgentLogAgentID = New System.Windows.Forms.TableLayoutPanel()
        Me.ComboBoxAgentLogAgentID = New System.Windows.Forms.ComboBox()
        Me.LabelAgentLogAgentID = New System.Windows.Forms.Label()
        Me.TableLayoutPanelAgentStatus = New System.Windows.Forms.TableLayoutPanel()
        Me.ComboBoxAgentStatus = New System.Windows.Forms.ComboBox()
        Me.LabelAgentStatus = New System.Windows.Forms.Label()
        Me.TableLayoutPanelResetAgentLogFilter = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanelQueueID = New System.Windows.Forms.TableLayoutPanel()
        Me.ComboBoxQueueID = New System.Windows.Forms.ComboBox()
        Me.LabelQueueID = New System.Windows.Forms.Label()
        Me.TableLayoutPanelAgentLogQueueID = New System.Windows.Forms.TableLayoutPanel()
        Me.ComboBoxAgentLogQueueID = New System.Windows.Forms.ComboBox()
        Me.LabelAgentLogQueueID = New System.Windows.Forms.Label()
        Me.TableLayoutPanelCallType = New System.Windows.Forms.TableLayoutPanel()
        Me.ComboBoxCallType = New System.Windows.Forms.ComboBox()
        Me.LabelCallType = New System.Windows.Forms.Label()
        Me.TableLayoutPanelAgentCallType = New System.Windows.Forms.TableLayoutPanel()
        Me.ComboBoxAgentCallType = New System.Windows.Forms.ComboBox()
        Me.LabelAgentCallType = New System.Windows.Forms.Label()
        Me.TableLayoutPanelQueueLogCallEndStatus = New System.Windows.Forms.TableLayoutPanel()
        Me.ComboBoxQueueLogCallEndStatus = New System.Windows.Forms.ComboBox()
        Me.LabelQueueLogCallEndStatus = New System.Windows.Forms.Label()
        Me.TableLayoutPanelQueueLogAgentID = New System.Windows.Forms.TableLayoutPanel()
        Me.ComboBoxQueueLogAgentID = New System.Windows.Forms.ComboBox()
        Me.LabelQueueLogAgentID = New System.Windows.Forms.Label()
        Me.TableLayoutPanelQueueLogTeamID = New System.Windows.Forms.TableLayoutPanel()
        Me.LabelQueueLogTeamID = New System.Windows.Forms.Label()
        Me.ComboBoxQueueLogTeamID = New System.Windows.Forms.ComboBox()
        Me.TableLayoutPanelQueueLogDateRange = New System.Windows.Forms.TableLayoutPanel()
        Me.LabelQueueLogDateRange = New System.Windows.Forms.Label()
        Me.ComboBoxQueueLogDateRange = New System.Windows.Forms.ComboBox()
        Me.TableLayoutPanelQueueLogQueueID = New System.Windows.Forms.TableLayoutPanel()
        Me.ComboBoxQueueLogQueueID = New System.Windows.Forms.ComboBox()
        Me.LabelQueueLogQueueID = New System.Windows.Forms.Label()
        Me.TableLayoutPanelResetQueueLogFilter = New System.Windows.Forms.TableLayoutPanel()
        Me.ButtonResetQueueLogFilter = New System.Windows.Forms.Button()
        CType(Me.DataGridViewCallLog, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControlLogs.SuspendLayout()
        Me.TabPageCallLog.SuspendLayout()
        Me.PanelCallLogToolStrip.SuspendLayout()
        Me.TabPageAgentLog.SuspendLayout()
        Me.PanelAgentLogToolStrip.SuspendLayout()
        CType(Me.DataGridViewAgentLog, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPageQueueLog.SuspendLayout()
        Me.PanelQueueLogToolStrip.SuspendLayout()
        CType(Me.DataGridViewQueueLog, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanelCallStatus.SuspendLayout()
        Me.TableLayoutPanelAgentID.SuspendLayout()
        Me.TableLayoutPanelTeamID.SuspendLayout()
        Me.TableLayoutPanelDateRange.SuspendLayout()
        Me.TableLayoutPanelResetCallLogFilter.SuspendLayout()
        Me.TableLayoutPanelAgentLogDateRange.SuspendLayout()
        Me.TableLayoutPanelAgentLogTeamID.SuspendLayout()
        Me.TableLayoutPanelAgentLogAgentID.SuspendLayout()
        Me.TableLayoutPanelAgentStatus.SuspendLayout()
        Me.TableLayoutPanelResetAgentLogFilter.SuspendLayout()
        Me.TableLayoutPanelQueueID.SuspendLayout()
        Me.TableLayoutPanelAgentLogQueueID.SuspendLayout()
        Me.TableLayoutPanelCallType.SuspendLayout()
        Me.TableLayoutPanelAgentCallType.SuspendLayout()
        Me.TableLayoutPanelQueueLogCallEndStatus.SuspendLayout()
        Me.TableLayoutPanelQueueLogAgentID.SuspendLayout()
        Me.TableLayoutPanelQueueLogTeamID.SuspendLayout()
        Me.TableLayoutPanelQueueLogDateRange.SuspendLayout()
        Me.TableLayoutPanelQueueLogQueueID.SuspendLayout()
        Me.TableLayoutPanelResetQueueLogFilter.SuspendLayout()
        Me.SuspendLayout()
        '
        'DataGridViewCallLog
        '
        Me.DataGridViewCallLog.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.DataGridViewCallLog.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewCallLog.Location = New System.Drawing.Point(6, 68)
        Me.DataGridViewCallLog.Name = "DataGridViewCallLog"
        Me.DataGridViewCallLog.Size = New System.Drawing.Size(995, 458)
        Me.DataGridViewCallLog.TabIndex = 1
        '
        'ButtonExport
        '
        Me.ButtonExport.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonExport.Location = New System.Drawing.Point(676, 589)
        Me.ButtonExport.Name = "ButtonExport"
        Me.ButtonExport.Size = New System.Drawing.Size(75, 23)
        Me.ButtonExport.TabIndex = 1
        Me.ButtonExport.Text = "E&xport"
        Me.ButtonExport.UseVisualStyleBackColor = True
        '
        'ButtonClose
        '
        Me.ButtonClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonClose.Location = New System.Drawing.Point(919, 589)
        Me.ButtonClose.Name = "ButtonClose"
        Me.ButtonClose.Size = New System.Drawing.Size(75, 23)
        Me.ButtonClose.TabIndex = 4
        Me.ButtonClose.Text = "&Close"
        Me.ButtonClose.UseVisualStyleBackColor = True
        '
        'ButtonRefresh
        '
        Me.ButtonRefresh.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonRefresh.Location = New System.Drawing.Point(838, 589)
        Me.ButtonRefresh.Name = "ButtonRefresh"
        Me.ButtonRefresh.Size = New System.Drawing.Size(75, 23)
        Me.ButtonRefresh.TabIndex = 3
        Me.ButtonRefresh.Text = "&Refresh"
        Me.ButtonRefresh.UseVisualStyleBackColor = True
        '
        'ButtonResetCallLogFilter
        '
        Me.ButtonResetCallLogFilter.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ButtonResetCallLogFilter.AutoSize = True
        Me.ButtonResetCallLogFilter.Location = New System.Drawing.Point(3, 3)
        Me.ButtonResetCallLogFilter.Name = "ButtonResetCallLogFilter"
        Me.ButtonResetCallLogFilter.Size = New System.Drawing.Size(64, 23)
        Me.ButtonResetCallLogFilter.TabIndex = 0
        Me.ButtonResetCallLogFilter.Text = "Reset"
        Me.ButtonResetCallLogFilter.UseVisualStyleBackColor = True
        '
        'ProgressBarExport
        '
        Me.ProgressBarExport.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ProgressBarExport.Location = New System.Drawing.Point(12, 595)
        Me.ProgressBarExport.Name = "ProgressBarExport"
        Me.ProgressBarExport.Size = New System.Drawing.Size(648, 10)
        Me.ProgressBarExport.TabIndex = 6
        '
        'ButtonPurge
        '
        Me.ButtonPurge.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonPurge.Location = New System.Drawing.Point(757, 589)
        Me.ButtonPurge.Name = "ButtonPurge"
        Me.ButtonPurge.Size = New System.Drawing.Size(75, 23)
        Me.ButtonPurge.TabIndex = 2
        Me.ButtonPurge.Text = "&Purge"
        Me.ButtonPurge.UseVisualStyleBackColor = True
        '
        'LabelCallLogRecordCount
        '
        Me.LabelCallLogRecordCount.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelCallLogRecordCount.Location = New System.Drawing.Point(825, 529)
        Me.LabelCallLogRecordCount.Name = "LabelCallLogRecordCount"
        Me.LabelCallLogRecordCount.Size = New System.Drawing.Size(176, 13)
        Me.LabelCallLogRecordCount.TabIndex = 3
        Me.LabelCallLogRecordCount.Text = "Records: 0"
        Me.LabelCallLogRecordCount.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'ButtonHelp
        '
        Me.ButtonHelp.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonHelp.Image = My.Resources.Resources.Help_16
        Me.ButtonHelp.Location = New System.Drawing.Point(1000, 589)
        Me.ButtonHelp.Name = "ButtonHelp"
        Me.ButtonHelp.Size = New System.Drawing.Size(27, 23)
        Me.ButtonHelp.TabIndex = 5
        Me.ButtonHelp.UseVisualStyleBackColor = True
        '
        'TabControlLogs
        '
        Me.TabControlLogs.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControlLogs.Controls.Add(Me.TabPageCallLog)
        Me.TabControlLogs.Controls.Add(Me.TabPageAgentLog)
        Me.TabControlLogs.Controls.Add(Me.TabPageQueueLog)
        Me.TabControlLogs.Location = New System.Drawing.Point(12, 12)
        Me.TabControlLogs.Name = "TabControlLogs"
        Me.TabControlLogs.SelectedIndex = 0
        Me.TabControlLogs.Size = New System.Drawing.Size(1015, 571)
        Me.TabControlLogs.TabIndex = 0
        '
        'TabPageCallLog
        '
        Me.TabPageCallLog.Controls.Add(Me.PanelCallLogToolStrip)
        Me.TabPageCallLog.Controls.Add(Me.LabelCallLogDateRangeSummary)
        Me.TabPageCallLog.Controls.Add(Me.DataGridViewCallLog)
        Me.TabPageCallLog.Controls.Add(Me.LabelCallLogRecordCount)
        Me.TabPageCallLog.Location = New System.Drawing.Point(4, 22)
        Me.TabPageCallLog.Name = "TabPageCallLog"
        Me.TabPageCallLog.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageCallLog.Size = New System.Drawing.Size(1007, 545)
        Me.TabPageCallLog.TabIndex = 0
        Me.TabPageCallLog.Text = "Call Log"
        Me.TabPageCallLog.UseVisualStyleBackColor = True
        '
        'PanelCallLogToolStrip
        '
        Me.PanelCallLogToolStrip.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanelCallLogToolStrip.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelCallLogToolStrip.Controls.Add(Me.ToolStripCallLog)
        Me.PanelCallLogToolStrip.Location = New System.Drawing.Point(6, 11)
        Me.PanelCallLogToolStrip.Name = "PanelCallLogToolStrip"
        Me.PanelCallLogToolStrip.Size = New System.Drawing.Size(995, 46)
        Me.PanelCallLogToolStrip.TabIndex = 0
        '
        'ToolStripCallLog
        '
        Me.ToolStripCallLog.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ToolStripCallLog.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStripCallLog.Location = New System.Drawing.Point(0, 0)
        Me.ToolStripCallLog.Name = "ToolStripCallLog"
        Me.ToolStripCallLog.Size = New System.Drawing.Size(993, 44)
        Me.ToolStripCallLog.TabIndex = 0
        Me.ToolStripCallLog.TabStop = True
        Me.ToolStripCallLog.Text = "ToolStripCallLog"
        '
        'LabelCallLogDateRangeSummary
        '
        Me.LabelCallLogDateRangeSummary.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LabelCallLogDateRangeSummary.AutoSize = True
        Me.LabelCallLogDateRangeSummary.Location = New System.Drawing.Point(3, 529)
        Me.LabelCallLogDateRangeSummary.Name = "LabelCallLogDateRangeSummary"
        Me.LabelCallLogDateRangeSummary.Size = New System.Drawing.Size(58, 13)
        Me.LabelCallLogDateRangeSummary.TabIndex = 2
        Me.LabelCallLogDateRangeSummary.Text = "Displaying:"
        '
        'TabPageAgentLog
        '
        Me.TabPageAgentLog.Controls.Add(Me.PanelAgentLogToolStrip)
        Me.TabPageAgentLog.Controls.Add(Me.LabelAgentLogDateRangeSummary)
        Me.TabPageAgentLog.Controls.Add(Me.LabelAgentLogRecordCount)
        Me.TabPageAgentLog.Controls.Add(Me.DataGridViewAgentLog)
        Me.TabPageAgentLog.Location = New System.Drawing.Point(4, 22)
        Me.TabPageAgentLog.Name = "TabPageAgentLog"
        Me.TabPageAgentLog.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageAgentLog.Size = New System.Drawing.Size(1007, 545)
        Me.TabPageAgentLog.TabIndex = 1
        Me.TabPageAgentLog.Text = "Agent Log"
        Me.TabPageAgentLog.UseVisualStyleBackColor = True
        '
        'PanelAgentLogToolStrip
        '
        Me.PanelAgentLogToolStrip.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanelAgentLogToolStrip.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelAgentLogToolStrip.Controls.Add(Me.ToolStripAgentLog)
        Me.PanelAgentLogToolStrip.Location = New System.Drawing.Point(6, 11)
        Me.PanelAgentLogToolStrip.Name = "PanelAgentLogToolStrip"
        Me.PanelAgentLogToolStrip.Size = New System.Drawing.Size(995, 46)
        Me.PanelAgentLogToolStrip.TabIndex = 0
        '
        'ToolStripAgentLog
        '
        Me.ToolStripAgentLog.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ToolStripAgentLog.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStripAgentLog.Location = New System.Drawing.Point(0, 0)
        Me.ToolStripAgentLog.Name = "ToolStripAgentLog"
        Me.ToolStripAgentLog.Size = New System.Drawing.Size(993, 44)
        Me.ToolStripAgentLog.TabIndex = 0
        Me.ToolStripAgentLog.TabStop = True
        Me.ToolStripAgentLog.Text = "ToolStripAgentLog"
        '
        'LabelAgentLogDateRangeSummary
        '
        Me.LabelAgentLogDateRangeSummary.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LabelAgentLogDateRangeSummary.AutoSize = True
        Me.LabelAgentLogDateRangeSummary.Location = New System.Drawing.Point(3, 529)
        Me.LabelAgentLogDateRangeSummary.Name = "LabelAgentLogDateRangeSummary"
        Me.LabelAgentLogDateRangeSummary.Size = New System.Drawing.Size(58, 13)
        Me.LabelAgentLogDateRangeSummary.TabIndex = 2
        Me.LabelAgentLogDateRangeSummary.Text = "Displaying:"
        '
        'LabelAgentLogRecordCount
        '
        Me.LabelAgentLogRecordCount.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelAgentLogRecordCount.Location = New System.Drawing.Point(825, 529)
        Me.LabelAgentLogRecordCount.Name = "LabelAgentLogRecordCount"
        Me.LabelAgentLogRecordCount.Size = New System.Drawing.Size(176, 13)
        Me.LabelAgentLogRecordCount.TabIndex = 3
        Me.LabelAgentLogRecordCount.Text = "Records: 0"
        Me.LabelAgentLogRecordCount.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'DataGridViewAgentLog
        '
        Me.DataGridViewAgentLog.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataGridViewAgentLog.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewAgentLog.Location = New System.Drawing.Point(6, 68)
        Me.DataGridViewAgentLog.Name = "DataGridViewAgentLog"
        Me.DataGridViewAgentLog.Size = New System.Drawing.Size(995, 458)
        Me.DataGridViewAgentLog.TabIndex = 1
        '
        'TabPageQueueLog
        '
        Me.TabPageQueueLog.Controls.Add(Me.PanelQueueLogToolStrip)
        Me.TabPageQueueLog.Controls.Add(Me.LabelQueueLogDateRangeSummary)
        Me.TabPageQueueLog.Controls.Add(Me.DataGridViewQueueLog)
        Me.TabPageQueueLog.Controls.Add(Me.LabelQueueLogRecordCount)
        Me.TabPageQueueLog.Location = New System.Drawing.Point(4, 22)
        Me.TabPageQueueLog.Name = "TabPageQueueLog"
        Me.TabPageQueueLog.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageQueueLog.Size = New System.Drawing.Size(1007, 545)
        Me.TabPageQueueLog.TabIndex = 2
        Me.TabPageQueueLog.Text = "Queue Log"
        Me.TabPageQueueLog.UseVisualStyleBackColor = True
        '
        'PanelQueueLogToolStrip
        '
        Me.PanelQueueLogToolStrip.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanelQueueLogToolStrip.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelQueueLogToolStrip.Controls.Add(Me.ToolStripQueueLog)
        Me.PanelQueueLogToolStrip.Location = New System.Drawing.Point(6, 11)
        Me.PanelQueueLogToolStrip.Name = "PanelQueueLogToolStrip"
        Me.PanelQueueLogToolStrip.Size = New System.Drawing.Size(995, 46)
        Me.PanelQueueLogToolStrip.TabIndex = 4
        '
        'ToolStripQueueLog
        '
        Me.ToolStripQueueLog.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ToolStripQueueLog.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStripQueueLog.Location = New System.Drawing.Point(0, 0)
        Me.ToolStripQueueLog.Name = "ToolStripQueueLog"
        Me.ToolStripQueueLog.Size = New System.Drawing.Size(993, 44)
        Me.ToolStripQueueLog.TabIndex = 0
        Me.ToolStripQueueLog.TabStop = True
        Me.ToolStripQueueLog.Text = "ToolStripQueueLog"
        '
        'LabelQueueLogDateRangeSummary
        '
        Me.LabelQueueLogDateRangeSummary.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LabelQueueLogDateRangeSummary.AutoSize = True
        Me.LabelQueueLogDateRangeSummary.Location = New System.Drawing.Point(3, 529)
        Me.LabelQueueLogDateRangeSummary.Name = "LabelQueueLogDateRangeSummary"
        Me.LabelQueueLogDateRangeSummary.Size = New System.Drawing.Size(58, 13)
        Me.LabelQueueLogDateRangeSummary.TabIndex = 6
        Me.LabelQueueLogDateRangeSummary.Text = "Displaying:"
        '
        'DataGridViewQueueLog
        '
        Me.DataGridViewQueueLog.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataGridViewQueueLog.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewQueueLog.Location = New System.Drawing.Point(6, 68)
        Me.DataGridViewQueueLog.Name = "DataGridViewQueueLog"
        Me.DataGridViewQueueLog.Size = New System.Drawing.Size(995, 458)
        Me.DataGridViewQueueLog.TabIndex = 5
        '
        'LabelQueueLogRecordCount
        '
        Me.LabelQueueLogRecordCount.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelQueueLogRecordCount.Location = New System.Drawing.Point(825, 529)
        Me.LabelQueueLogRecordCount.Name = "LabelQueueLogRecordCount"
        Me.LabelQueueLogRecordCount.Size = New System.Drawing.Size(176, 13)
        Me.LabelQueueLogRecordCount.TabIndex = 7
        Me.LabelQueueLogRecordCount.Text = "Records: 0"
        Me.LabelQueueLogRecordCount.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'ButtonResetAgentLogFilter
        '
        Me.ButtonResetAgentLogFilter.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ButtonResetAgentLogFilter.AutoSize = True
        Me.ButtonResetAgentLogFilter.Location = New System.Drawing.Point(3, 3)
        Me.ButtonResetAgentLogFilter.Name = "ButtonResetAgentLogFilter"
        Me.ButtonResetAgentLogFilter.Size = New System.Drawing.Size(64, 23)
        Me.ButtonResetAgentLogFilter.TabIndex = 0
        Me.ButtonResetAgentLogFilter.Text = "Reset"
        Me.ButtonResetAgentLogFilter.UseVisualStyleBackColor = True
        '
        'TableLayoutPanelCallStatus
        '
        Me.TableLayoutPanelCallStatus.AutoSize = True
        Me.TableLayoutPanelCallStatus.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanelCallStatus.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanelCallStatus.ColumnCount = 2
        Me.TableLayoutPanelCallStatus.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanelCallStatus.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanelCallStatus.Controls.Add(Me.ComboBoxCallStatus, 0, 0)
        Me.TableLayoutPanelCallStatus.Controls.Add(Me.LabelCallStatus, 0, 0)
        Me.TableLayoutPanelCallStatus.Location = New System.Drawing.Point(653, 618)
        Me.TableLayoutPanelCallStatus.Name = "TableLayoutPanelCallStatus"
        Me.TableLayoutPanelCallStatus.RowCount = 1
        Me.TableLayoutPanelCallStatus.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelCallStatus.Size = New System.Drawing.Size(145, 27)
        Me.TableLayoutPanelCallStatus.TabIndex = 11
        '
        'ComboBoxCallStatus
        '
        Me.ComboBoxCallStatus.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ComboBoxCallStatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxCallStatus.FormattingEnabled = True
        Me.ComboBoxCallStatus.Location = New System.Drawing.Point(49, 3)
        Me.ComboBoxCallStatus.Name = "ComboBoxCallStatus"
        Me.ComboBoxCallStatus.Size = New System.Drawing.Size(93, 21)
        Me.ComboBoxCallStatus.TabIndex = 1
        '
        'LabelCallStatus
        '
        Me.LabelCallStatus.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LabelCallStatus.AutoSize = True
        Me.LabelCallStatus.Location = New System.Drawing.Point(3, 7)
        Me.LabelCallStatus.Name = "LabelCallStatus"
        Me.LabelCallStatus.Size = New System.Drawing.Size(40, 13)
        Me.LabelCallStatus.TabIndex = 0
        Me.LabelCallStatus.Text = "Status:"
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
        Me.TableLayoutPanelAgentID.Location = New System.Drawing.Point(357, 618)
        Me.TableLayoutPanelAgentID.Name = "TableLayoutPanelAgentID"
        Me.TableLayoutPanelAgentID.RowCount = 1
        Me.TableLayoutPanelAgentID.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelAgentID.Size = New System.Drawing.Size(143, 27)
        Me.TableLayoutPanelAgentID.TabIndex = 10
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
        Me.TableLayoutPanelTeamID.Location = New System.Drawing.Point(212, 618)
        Me.TableLayoutPanelTeamID.Name = "TableLayoutPanelTeamID"
        Me.TableLayoutPanelTeamID.RowCount = 1
        Me.TableLayoutPanelTeamID.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelTeamID.Size = New System.Drawing.Size(142, 27)
        Me.TableLayoutPanelTeamID.TabIndex = 9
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
        'TableLayoutPanelDateRange
        '
        Me.TableLayoutPanelDateRange.AutoSize = True
        Me.TableLayoutPanelDateRange.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanelDateRange.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanelDateRange.ColumnCount = 2
        Me.TableLayoutPanelDateRange.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanelDateRange.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanelDateRange.Controls.Add(Me.LabelDateRange, 0, 0)
        Me.TableLayoutPanelDateRange.Controls.Add(Me.ComboBoxCallLogDateRange, 1, 0)
        Me.TableLayoutPanelDateRange.Location = New System.Drawing.Point(12, 618)
        Me.TableLayoutPanelDateRange.Name = "TableLayoutPanelDateRange"
        Me.TableLayoutPanelDateRange.RowCount = 1
        Me.TableLayoutPanelDateRange.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelDateRange.Size = New System.Drawing.Size(197, 27)
        Me.TableLayoutPanelDateRange.TabIndex = 7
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
        'ComboBoxCallLogDateRange
        '
        Me.ComboBoxCallLogDateRange.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ComboBoxCallLogDateRange.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxCallLogDateRange.FormattingEnabled = True
        Me.ComboBoxCallLogDateRange.Location = New System.Drawing.Point(77, 3)
        Me.ComboBoxCallLogDateRange.Name = "ComboBoxCallLogDateRange"
        Me.ComboBoxCallLogDateRange.Size = New System.Drawing.Size(117, 21)
        Me.ComboBoxCallLogDateRange.TabIndex = 1
        '
        'TableLayoutPanelResetCallLogFilter
        '
        Me.TableLayoutPanelResetCallLogFilter.AutoSize = True
        Me.TableLayoutPanelResetCallLogFilter.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanelResetCallLogFilter.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanelResetCallLogFilter.ColumnCount = 1
        Me.TableLayoutPanelResetCallLogFilter.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanelResetCallLogFilter.Controls.Add(Me.ButtonResetCallLogFilter, 0, 0)
        Me.TableLayoutPanelResetCallLogFilter.Location = New System.Drawing.Point(962, 617)
        Me.TableLayoutPanelResetCallLogFilter.Name = "TableLayoutPanelResetCallLogFilter"
        Me.TableLayoutPanelResetCallLogFilter.RowCount = 1
        Me.TableLayoutPanelResetCallLogFilter.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelResetCallLogFilter.Size = New System.Drawing.Size(70, 29)
        Me.TableLayoutPanelResetCallLogFilter.TabIndex = 13
        '
        'TableLayoutPanelAgentLogDateRange
        '
        Me.TableLayoutPanelAgentLogDateRange.AutoSize = True
        Me.TableLayoutPanelAgentLogDateRange.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanelAgentLogDateRange.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanelAgentLogDateRange.ColumnCount = 2
        Me.TableLayoutPanelAgentLogDateRange.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanelAgentLogDateRange.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanelAgentLogDateRange.Controls.Add(Me.LabelAgentLogDateRange, 0, 0)
        Me.TableLayoutPanelAgentLogDateRange.Controls.Add(Me.ComboBoxAgentLogDateRange, 1, 0)
        Me.TableLayoutPanelAgentLogDateRange.Location = New System.Drawing.Point(12, 649)
        Me.TableLayoutPanelAgentLogDateRange.Name = "TableLayoutPanelAgentLogDateRange"
        Me.TableLayoutPanelAgentLogDateRange.RowCount = 1
        Me.TableLayoutPanelAgentLogDateRange.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelAgentLogDateRange.Size = New System.Drawing.Size(197, 27)
        Me.TableLayoutPanelAgentLogDateRange.TabIndex = 14
        '
        'LabelAgentLogDateRange
        '
        Me.LabelAgentLogDateRange.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LabelAgentLogDateRange.AutoSize = True
        Me.LabelAgentLogDateRange.Location = New System.Drawing.Point(3, 7)
        Me.LabelAgentLogDateRange.Name = "LabelAgentLogDateRange"
        Me.LabelAgentLogDateRange.Size = New System.Drawing.Size(68, 13)
        Me.LabelAgentLogDateRange.TabIndex = 0
        Me.LabelAgentLogDateRange.Text = "Date Range:"
        '
        'ComboBoxAgentLogDateRange
        '
        Me.ComboBoxAgentLogDateRange.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ComboBoxAgentLogDateRange.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxAgentLogDateRange.FormattingEnabled = True
        Me.ComboBoxAgentLogDateRange.Location = New System.Drawing.Point(77, 3)
        Me.ComboBoxAgentLogDateRange.Name = "ComboBoxAgentLogDateRange"
        Me.ComboBoxAgentLogDateRange.Size = New System.Drawing.Size(117, 21)
        Me.ComboBoxAgentLogDateRange.TabIndex = 1
        '
        'TableLayoutPanelAgentLogTeamID
        '
        Me.TableLayoutPanelAgentLogTeamID.AutoSize = True
        Me.TableLayoutPanelAgentLogTeamID.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanelAgentLogTeamID.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanelAgentLogTeamID.ColumnCount = 2
        Me.TableLayoutPanelAgentLogTeamID.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanelAgentLogTeamID.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanelAgentLogTeamID.Controls.Add(Me.ComboBoxAgentLogTeamID, 0, 0)
        Me.TableLayoutPanelAgentLogTeamID.Controls.Add(Me.LabelAgentLogTeamID, 0, 0)
        Me.TableLayoutPanelAgentLogTeamID.Location = New System.Drawing.Point(212, 649)
        Me.TableLayoutPanelAgentLogTeamID.Name = "TableLayoutPanelAgentLogTeamID"
        Me.TableLayoutPanelAgentLogTeamID.RowCount = 1
        Me.TableLayoutPanelAgentLogTeamID.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelAgentLogTeamID.Size = New System.Drawing.Size(142, 27)
        Me.TableLayoutPanelAgentLogTeamID.TabIndex = 16
        '
        'ComboBoxAgentLogTeamID
        '
        Me.ComboBoxAgentLogTeamID.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ComboBoxAgentLogTeamID.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxAgentLogTeamID.FormattingEnabled = True
        Me.ComboBoxAgentLogTeamID.Location = New System.Drawing.Point(46, 3)
        Me.ComboBoxAgentLogTeamID.Name = "ComboBoxAgentLogTeamID"
        Me.ComboBoxAgentLogTeamID.Size = New System.Drawing.Size(93, 21)
        Me.ComboBoxAgentLogTeamID.TabIndex = 2
        '
        'LabelAgentLogTeamID
        '
        Me.LabelAgentLogTeamID.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LabelAgentLogTeamID.AutoSize = True
        Me.LabelAgentLogTeamID.Location = New System.Drawing.Point(3, 7)
        Me.LabelAgentLogTeamID.Name = "LabelAgentLogTeamID"
        Me.LabelAgentLogTeamID.Size = New System.Drawing.Size(37, 13)
        Me.LabelAgentLogTeamID.TabIndex = 1
        Me.LabelAgentLogTeamID.Text = "Team:"
        '
        'TableLayoutPanelAgentLogAgentID
        '
        Me.TableLayoutPanelAgentLogAgentID.AutoSize = True
        Me.TableLayoutPanelAgentLogAgentID.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanelAgentLogAgentID.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanelAgentLogAgentID.ColumnCount = 2
        Me.TableLayoutPanelAgentLogAgentID.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanelAgentLogAgentID.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanelAgentLogAgentID.Controls.Add(Me.ComboBoxAgentLogAgentID, 0, 0)
        Me.TableLayoutPanelAgentLogAgentID.Controls.Add(Me.LabelAgentLogAgentID, 0, 0)
        Me.TableLayoutPanelAgentLogAgentID.Location = New System.Drawing.Point(357, 649)
        Me.TableLayoutPanelAgentLogAgentID.Name = "TableLayoutPanelAgentLogAgentID"
        Me.TableLayoutPanelAgentLogAgentID.RowCount = 1
        Me.TableLayoutPanelAgentLogAgentID.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelAgentLogAgentID.Size = New System.Drawing.Size(143, 27)
        Me.TableLayoutPanelAgentLogAgentID.TabIndex = 17
        '
        'ComboBoxAgentLogAgentID
        '
        Me.ComboBoxAgentLogAgentID.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ComboBoxAgentLogAgentID.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxAgentLogAgentID.FormattingEnabled = True
        Me.ComboBoxAgentLogAgentID.Location = New System.Drawing.Point(47, 3)
        Me.ComboBoxAgentLogAgentID.Name = "ComboBoxAgentLogAgentID"
        Me.ComboBoxAgentLogAgentID.Size = New System.Drawing.Size(93, 21)
        Me.ComboBoxAgentLogAgentID.TabIndex = 1
        '
        'LabelAgentLogAgentID
        '
        Me.LabelAgentLogAgentID.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LabelAgentLogAgentID.AutoSize = True
        Me.LabelAgentLogAgentID.Location = New System.Drawing.Point(3, 7)
        Me.LabelAgentLogAgentID.Name = "LabelAgentLogAgentID"
        Me.LabelAgentLogAgentID.Size = New System.Drawing.Size(38, 13)
        Me.LabelAgentLogAgentID.TabIndex = 0
        Me.LabelAgentLogAgentID.Text = "Agent:"
        '
        'TableLayoutPanelAgentStatus
        '
        Me.TableLayoutPanelAgentStatus.AutoSize = True
        Me.TableLayoutPanelAgentStatus.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanelAgentStatus.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanelAgentStatus.ColumnCount = 2
        Me.TableLayoutPanelAgentStatus.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanelAgentStatus.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanelAgentStatus.Controls.Add(Me.ComboBoxAgentStatus, 0, 0)
        Me.TableLayoutPanelAgentStatus.Controls.Add(Me.LabelAgentStatus, 0, 0)
        Me.TableLayoutPanelAgentStatus.Location = New System.Drawing.Point(653, 649)
        Me.TableLayoutPanelAgentStatus.Name = "TableLayoutPanelAgentStatus"
        Me.TableLayoutPanelAgentStatus.RowCount = 1
        Me.TableLayoutPanelAgentStatus.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelAgentStatus.Size = New System.Drawing.Size(145, 27)
        Me.TableLayoutPanelAgentStatus.TabIndex = 18
        '
        'ComboBoxAgentStatus
        '
        Me.ComboBoxAgentStatus.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ComboBoxAgentStatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxAgentStatus.FormattingEnabled = True
        Me.ComboBoxAgentStatus.Location = New System.Drawing.Point(49, 3)
        Me.ComboBoxAgentStatus.Name = "ComboBoxAgentStatus"
        Me.ComboBoxAgentStatus.Size = New System.Drawing.Size(93, 21)
        Me.ComboBoxAgentStatus.TabIndex = 1
        '
        'LabelAgentStatus
        '
        Me.LabelAgentStatus.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LabelAgentStatus.AutoSize = True
        Me.LabelAgentStatus.Location = New System.Drawing.Point(3, 7)
        Me.LabelAgentStatus.Name = "LabelAgentStatus"
        Me.LabelAgentStatus.Size = New System.Drawing.Size(40, 13)
        Me.LabelAgentStatus.TabIndex = 0
        Me.LabelAgentStatus.Text = "Status:"
        '
        'TableLayoutPanelResetAgentLogFilter
        '
        Me.TableLayoutPanelResetAgentLogFilter.AutoSize = True
        Me.TableLayoutPanelResetAgentLogFilter.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanelResetAgentLogFilter.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanelResetAgentLogFilter.ColumnCount = 1
        Me.TableLayoutPanelResetAgentLogFilter.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanelResetAgentLogFilter.Controls.Add(Me.ButtonResetAgentLogFilter, 0, 0)
        Me.TableLayoutPanelResetAgentLogFilter.Location = New System.Drawing.Point(962, 648)
        Me.TableLayoutPanelResetAgentLogFilter.Name = "TableLayoutPanelResetAgentLogFilter"
        Me.TableLayoutPanelResetAgentLogFilter.RowCount = 1
        Me.TableLayoutPanelResetAgentLogFilter.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelResetAgentLogFilter.Size = New System.Drawing.Size(70, 29)
        Me.TableLayoutPanelResetAgentLogFilter.TabIndex = 20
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
        Me.TableLayoutPanelQueueID.Location = New System.Drawing.Point(503, 618)
        Me.TableLayoutPanelQueueID.Name = "TableLayoutPanelQueueID"
        Me.TableLayoutPanelQueueID.RowCount = 1
        Me.TableLayoutPanelQueueID.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelQueueID.Size = New System.Drawing.Size(147, 27)
        Me.TableLayoutPanelQueueID.TabIndex = 8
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
        'TableLayoutPanelAgentLogQueueID
        '
        Me.TableLayoutPanelAgentLogQueueID.AutoSize = True
        Me.TableLayoutPanelAgentLogQueueID.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanelAgentLogQueueID.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanelAgentLogQueueID.ColumnCount = 2
        Me.TableLayoutPanelAgentLogQueueID.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanelAgentLogQueueID.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanelAgentLogQueueID.Controls.Add(Me.ComboBoxAgentLogQueueID, 0, 0)
        Me.TableLayoutPanelAgentLogQueueID.Controls.Add(Me.LabelAgentLogQueueID, 0, 0)
        Me.TableLayoutPanelAgentLogQueueID.Location = New System.Drawing.Point(503, 649)
        Me.TableLayoutPanelAgentLogQueueID.Name = "TableLayoutPanelAgentLogQueueID"
        Me.TableLayoutPanelAgentLogQueueID.RowCount = 1
        Me.TableLayoutPanelAgentLogQueueID.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelAgentLogQueueID.Size = New System.Drawing.Size(147, 27)
        Me.TableLayoutPanelAgentLogQueueID.TabIndex = 15
        '
        'ComboBoxAgentLogQueueID
        '
        Me.ComboBoxAgentLogQueueID.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ComboBoxAgentLogQueueID.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxAgentLogQueueID.FormattingEnabled = True
        Me.ComboBoxAgentLogQueueID.Location = New System.Drawing.Point(51, 3)
        Me.ComboBoxAgentLogQueueID.Name = "ComboBoxAgentLogQueueID"
        Me.ComboBoxAgentLogQueueID.Size = New System.Drawing.Size(93, 21)
        Me.ComboBoxAgentLogQueueID.TabIndex = 1
        '
        'LabelAgentLogQueueID
        '
        Me.LabelAgentLogQueueID.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LabelAgentLogQueueID.AutoSize = True
        Me.LabelAgentLogQueueID.Location = New System.Drawing.Point(3, 7)
        Me.LabelAgentLogQueueID.Name = "LabelAgentLogQueueID"
        Me.LabelAgentLogQueueID.Size = New System.Drawing.Size(42, 13)
        Me.LabelAgentLogQueueID.TabIndex = 0
        Me.LabelAgentLogQueueID.Text = "Queue:"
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
        Me.TableLayoutPanelCallType.Location = New System.Drawing.Point(801, 618)
        Me.TableLayoutPanelCallType.Name = "TableLayoutPanelCallType"
        Me.TableLayoutPanelCallType.RowCount = 1
        Me.TableLayoutPanelCallType.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelCallType.Size = New System.Drawing.Size(156, 27)
        Me.TableLayoutPanelCallType.TabIndex = 12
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
        'TableLayoutPanelAgentCallType
        '
        Me.TableLayoutPanelAgentCallType.AutoSize = True
        Me.TableLayoutPanelAgentCallType.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanelAgentCallType.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanelAgentCallType.ColumnCount = 2
        Me.TableLayoutPanelAgentCallType.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanelAgentCallType.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanelAgentCallType.Controls.Add(Me.ComboBoxAgentCallType, 0, 0)
        Me.TableLayoutPanelAgentCallType.Controls.Add(Me.LabelAgentCallType, 0, 0)
        Me.TableLayoutPanelAgentCallType.Location = New System.Drawing.Point(801, 649)
        Me.TableLayoutPanelAgentCallType.Name = "TableLayoutPanelAgentCallType"
        Me.TableLayoutPanelAgentCallType.RowCount = 1
        Me.TableLayoutPanelAgentCallType.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelAgentCallType.Size = New System.Drawing.Size(156, 27)
        Me.TableLayoutPanelAgentCallType.TabIndex = 19
        '
        'ComboBoxAgentCallType
        '
        Me.ComboBoxAgentCallType.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ComboBoxAgentCallType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxAgentCallType.FormattingEnabled = True
        Me.ComboBoxAgentCallType.Location = New System.Drawing.Point(60, 3)
        Me.ComboBoxAgentCallType.Name = "ComboBoxAgentCallType"
        Me.ComboBoxAgentCallType.Size = New System.Drawing.Size(93, 21)
        Me.ComboBoxAgentCallType.TabIndex = 1
        '
        'LabelAgentCallType
        '
        Me.LabelAgentCallType.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LabelAgentCallType.AutoSize = True
        Me.LabelAgentCallType.Location = New System.Drawing.Point(3, 7)
        Me.LabelAgentCallType.Name = "LabelAgentCallType"
        Me.LabelAgentCallType.Size = New System.Drawing.Size(51, 13)
        Me.LabelAgentCallType.TabIndex = 0
        Me.LabelAgentCallType.Text = "CallType:"
        '
        'TableLayoutPanelQueueLogCallEndStatus
        '
        Me.TableLayoutPanelQueueLogCallEndStatus.AutoSize = True
        Me.TableLayoutPanelQueueLogCallEndStatus.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanelQueueLogCallEndStatus.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanelQueueLogCallEndStatus.ColumnCount = 2
        Me.TableLayoutPanelQueueLogCallEndStatus.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanelQueueLogCallEndStatus.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanelQueueLogCallEndStatus.Controls.Add(Me.ComboBoxQueueLogCallEndStatus, 0, 0)
        Me.TableLayoutPanelQueueLogCallEndStatus.Controls.Add(Me.LabelQueueLogCallEndStatus, 0, 0)
        Me.TableLayoutPanelQueueLogCallEndStatus.Location = New System.Drawing.Point(653, 680)
        Me.TableLayoutPanelQueueLogCallEndStatus.Name = "TableLayoutPanelQueueLogCallEndStatus"
        Me.TableLayoutPanelQueueLogCallEndStatus.RowCount = 1
        Me.TableLayoutPanelQueueLogCallEndStatus.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelQueueLogCallEndStatus.Size = New System.Drawing.Size(145, 27)
        Me.TableLayoutPanelQueueLogCallEndStatus.TabIndex = 25
        '
        'ComboBoxQueueLogCallEndStatus
        '
        Me.ComboBoxQueueLogCallEndStatus.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ComboBoxQueueLogCallEndStatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxQueueLogCallEndStatus.FormattingEnabled = True
        Me.ComboBoxQueueLogCallEndStatus.Location = New System.Drawing.Point(49, 3)
        Me.ComboBoxQueueLogCallEndStatus.Name = "ComboBoxQueueLogCallEndStatus"
        Me.ComboBoxQueueLogCallEndStatus.Size = New System.Drawing.Size(93, 21)
        Me.ComboBoxQueueLogCallEndStatus.TabIndex = 1
        '
        'LabelQueueLogCallEndStatus
        '
        Me.LabelQueueLogCallEndStatus.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LabelQueueLogCallEndStatus.AutoSize = True
        Me.LabelQueueLogCallEndStatus.Location = New System.Drawing.Point(3, 7)
        Me.LabelQueueLogCallEndStatus.Name = "LabelQueueLogCallEndStatus"
        Me.LabelQueueLogCallEndStatus.Size = New System.Drawing.Size(40, 13)
        Me.LabelQueueLogCallEndStatus.TabIndex = 0
        Me.LabelQueueLogCallEndStatus.Text = "Status:"
        '
        'TableLayoutPanelQueueLogAgentID
        '
        Me.TableLayoutPanelQueueLogAgentID.AutoSize = True
        Me.TableLayoutPanelQueueLogAgentID.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanelQueueLogAgentID.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanelQueueLogAgentID.ColumnCount = 2
        Me.TableLayoutPanelQueueLogAgentID.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanelQueueLogAgentID.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanelQueueLogAgentID.Controls.Add(Me.ComboBoxQueueLogAgentID, 0, 0)
        Me.TableLayoutPanelQueueLogAgentID.Controls.Add(Me.LabelQueueLogAgentID, 0, 0)
        Me.TableLayoutPanelQueueLogAgentID.Location = New System.Drawing.Point(357, 680)
        Me.TableLayoutPanelQueueLogAgentID.Name = "TableLayoutPanelQueueLogAgentID"
        Me.TableLayoutPanelQueueLogAgentID.RowCount = 1
        Me.TableLayoutPanelQueueLogAgentID.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelQueueLogAgentID.Size = New System.Drawing.Size(143, 27)
        Me.TableLayoutPanelQueueLogAgentID.TabIndex = 24
        '
        'ComboBoxQueueLogAgentID
        '
        Me.ComboBoxQueueLogAgentID.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ComboBoxQueueLogAgentID.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxQueueLogAgentID.FormattingEnabled = True
        Me.ComboBoxQueueLogAgentID.Location = New System.Drawing.Point(47, 3)
        Me.ComboBoxQueueLogAgentID.Name = "ComboBoxQueueLogAgentID"
        Me.ComboBoxQueueLogAgentID.Size = New System.Drawing.Size(93, 21)
        Me.ComboBoxQueueLogAgentID.TabIndex = 1
        '
        'LabelQueueLogAgentID
        '
        Me.LabelQueueLogAgentID.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LabelQueueLogAgentID.AutoSize = True
        Me.LabelQueueLogAgentID.Location = New System.Drawing.Point(3, 7)
        Me.LabelQueueLogAgentID.Name = "LabelQueueLogAgentID"
        Me.LabelQueueLogAgentID.Size = New System.Drawing.Size(38, 13)
        Me.LabelQueueLogAgentID.TabIndex = 0
        Me.LabelQueueLogAgentID.Text = "Agent:"
        '
        'TableLayoutPanelQueueLogTeamID
        '
        Me.TableLayoutPanelQueueLogTeamID.AutoSize = True
        Me.TableLayoutPanelQueueLogTeamID.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanelQueueLogTeamID.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanelQueueLogTeamID.ColumnCount = 2
        Me.TableLayoutPanelQueueLogTeamID.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanelQueueLogTeamID.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanelQueueLogTeamID.Controls.Add(Me.LabelQueueLogTeamID, 0, 0)
        Me.TableLayoutPanelQueueLogTeamID.Controls.Add(Me.ComboBoxQueueLogTeamID, 1, 0)
        Me.TableLayoutPanelQueueLogTeamID.Location = New System.Drawing.Point(212, 680)
        Me.TableLayoutPanelQueueLogTeamID.Name = "TableLayoutPanelQueueLogTeamID"
        Me.TableLayoutPanelQueueLogTeamID.RowCount = 1
        Me.TableLayoutPanelQueueLogTeamID.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelQueueLogTeamID.Size = New System.Drawing.Size(142, 27)
        Me.TableLayoutPanelQueueLogTeamID.TabIndex = 23
        '
        'LabelQueueLogTeamID
        '
        Me.LabelQueueLogTeamID.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LabelQueueLogTeamID.AutoSize = True
        Me.LabelQueueLogTeamID.Location = New System.Drawing.Point(3, 7)
        Me.LabelQueueLogTeamID.Name = "LabelQueueLogTeamID"
        Me.LabelQueueLogTeamID.Size = New System.Drawing.Size(37, 13)
        Me.LabelQueueLogTeamID.TabIndex = 1
        Me.LabelQueueLogTeamID.Text = "Team:"
        '
        'ComboBoxQueueLogTeamID
        '
        Me.ComboBoxQueueLogTeamID.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ComboBoxQueueLogTeamID.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxQueueLogTeamID.FormattingEnabled = True
        Me.ComboBoxQueueLogTeamID.Location = New System.Drawing.Point(46, 3)
        Me.ComboBoxQueueLogTeamID.Name = "ComboBoxQueueLogTeamID"
        Me.ComboBoxQueueLogTeamID.Size = New System.Drawing.Size(93, 21)
        Me.ComboBoxQueueLogTeamID.TabIndex = 2
        '
        'TableLayoutPanelQueueLogDateRange
        '
        Me.TableLayoutPanelQueueLogDateRange.AutoSize = True
        Me.TableLayoutPanelQueueLogDateRange.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanelQueueLogDateRange.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanelQueueLogDateRange.ColumnCount = 2
        Me.TableLayoutPanelQueueLogDateRange.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanelQueueLogDateRange.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanelQueueLogDateRange.Controls.Add(Me.LabelQueueLogDateRange, 0, 0)
        Me.TableLayoutPanelQueueLogDateRange.Controls.Add(Me.ComboBoxQueueLogDateRange, 1, 0)
        Me.TableLayoutPanelQueueLogDateRange.Location = New System.Drawing.Point(12, 680)
        Me.TableLayoutPanelQueueLogDateRange.Name = "TableLayoutPanelQueueLogDateRange"
        Me.TableLayoutPanelQueueLogDateRange.RowCount = 1
        Me.TableLayoutPanelQueueLogDateRange.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelQueueLogDateRange.Size = New System.Drawing.Size(197, 27)
        Me.TableLayoutPanelQueueLogDateRange.TabIndex = 21
        '
        'LabelQueueLogDateRange
        '
        Me.LabelQueueLogDateRange.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LabelQueueLogDateRange.AutoSize = True
        Me.LabelQueueLogDateRange.Location = New System.Drawing.Point(3, 7)
        Me.LabelQueueLogDateRange.Name = "LabelQueueLogDateRange"
        Me.LabelQueueLogDateRange.Size = New System.Drawing.Size(68, 13)
        Me.LabelQueueLogDateRange.TabIndex = 0
        Me.LabelQueueLogDateRange.Text = "Date Range:"
        '
        'ComboBoxQueueLogDateRange
        '
        Me.ComboBoxQueueLogDateRange.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ComboBoxQueueLogDateRange.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxQueueLogDateRange.FormattingEnabled = True
        Me.ComboBoxQueueLogDateRange.Location = New System.Drawing.Point(77, 3)
        Me.ComboBoxQueueLogDateRange.Name = "ComboBoxQueueLogDateRange"
        Me.ComboBoxQueueLogDateRange.Size = New System.Drawing.Size(117, 21)
        Me.ComboBoxQueueLogDateRange.TabIndex = 1
        '
        'TableLayoutPanelQueueLogQueueID
        '
        Me.TableLayoutPanelQueueLogQueueID.AutoSize = True
        Me.TableLayoutPanelQueueLogQueueID.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanelQueueLogQueueID.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanelQueueLogQueueID.ColumnCount = 2
        Me.TableLayoutPanelQueueLogQueueID.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanelQueueLogQueueID.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanelQueueLogQueueID.Controls.Add(Me.ComboBoxQueueLogQueueID, 0, 0)
        Me.TableLayoutPanelQueueLogQueueID.Controls.Add(Me.LabelQueueLogQueueID, 0, 0)
        Me.TableLayoutPanelQueueLogQueueID.Location = New System.Drawing.Point(503, 680)
        Me.TableLayoutPanelQueueLogQueueID.Name = "TableLayoutPanelQueueLogQueueID"
        Me.TableLayoutPanelQueueLogQueueID.RowCount = 1
        Me.TableLayoutPanelQueueLogQueueID.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelQueueLogQueueID.Size = New System.Drawing.Size(147, 27)
        Me.TableLayoutPanelQueueLogQueueID.TabIndex = 22
        '
        'ComboBoxQueueLogQueueID
        '
        Me.ComboBoxQueueLogQueueID.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ComboBoxQueueLogQueueID.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxQueueLogQueueID.FormattingEnabled = True
        Me.ComboBoxQueueLogQueueID.Location = New System.Drawing.Point(51, 3)
        Me.ComboBoxQueueLogQueueID.Name = "ComboBoxQueueLogQueueID"
        Me.ComboBoxQueueLogQueueID.Size = New System.Drawing.Size(93, 21)
        Me.ComboBoxQueueLogQueueID.TabIndex = 1
        '
        'LabelQueueLogQueueID
        '
        Me.LabelQueueLogQueueID.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LabelQueueLogQueueID.AutoSize = True
        Me.LabelQueueLogQueueID.Location = New System.Drawing.Point(3, 7)
        Me.LabelQueueLogQueueID.Name = "LabelQueueLogQueueID"
        Me.LabelQueueLogQueueID.Size = New System.Drawing.Size(42, 13)
        Me.LabelQueueLogQueueID.TabIndex = 0
        Me.LabelQueueLogQueueID.Text = "Queue:"
        '
        'TableLayoutPanelResetQueueLogFilter
        '
        Me.TableLayoutPanelResetQueueLogFilter.AutoSize = True
        Me.TableLayoutPanelResetQueueLogFilter.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanelResetQueueLogFilter.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanelResetQueueLogFilter.ColumnCount = 1
        Me.TableLayoutPanelResetQueueLogFilter.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanelResetQueueLogFilter.Controls.Add(Me.ButtonResetQueueLogFilter, 0, 0)
        Me.TableLayoutPanelResetQueueLogFilter.Location = New System.Drawing.Point(962, 680)
        Me.TableLayoutPanelResetQueueLogFilter.Name = "TableLayoutPanelResetQueueLogFilter"
        Me.TableLayoutPanelResetQueueLogFilter.RowCount = 1
        Me.TableLayoutPanelResetQueueLogFilter.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanelResetQueueLogFilter.Size = New System.Drawing.Size(70, 29)
        Me.TableLayoutPanelResetQueueLogFilter.TabIndex = 26
        '
        'ButtonResetQueueLogFilter
        '
        Me.ButtonResetQueueLogFilter.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ButtonResetQueueLogFilter.AutoSize = True
        Me.ButtonResetQueueLogFilter.BackColor = System.Drawing.Color.Transparent
        Me.ButtonResetQueueLogFilter.Location = New System.Drawing.Point(3, 3)
        Me.ButtonResetQueueLogFilter.Name = "ButtonResetQueueLogFilter"
        Me.ButtonResetQueueLogFilter.Size = New System.Drawing.Size(64, 23)
        Me.ButtonResetQueueLogFilter.TabIndex = 0
        Me.ButtonResetQueueLogFilter.Text = "Reset"
        Me.ButtonResetQueueLogFilter.UseVisualStyleBackColor = False
        '
        'ManageLogsForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.ButtonClose
        Me.ClientSize = New System.Drawing.Size(1039, 624)
        Me.Controls.Add(Me.TabControlLogs)
        Me.Controls.Add(Me.ButtonHelp)
        Me.Controls.Add(Me.ButtonPurge)
        Me.Controls.Add(Me.ProgressBarExport)
        Me.Controls.Add(Me.ButtonRefresh)
        Me.Controls.Add(Me.ButtonClose)
        Me.Controls.Add(Me.ButtonExport)
        Me.Controls.Add(Me.TableLayoutPanelResetAgentLogFilter)
        Me.Controls.Add(Me.TableLayoutPanelAgentCallType)
        Me.Controls.Add(Me.TableLayoutPanelAgentStatus)
        Me.Controls.Add(Me.TableLayoutPanelAgentLogAgentID)
        Me.Controls.Add(Me.TableLayoutPanelAgentLogTeamID)
        Me.Controls.Add(Me.TableLayoutPanelAgentLogDateRange)
        Me.Controls.Add(Me.TableLayoutPanelResetCallLogFilter)
        Me.Controls.Add(Me.TableLayoutPanelDateRange)
        Me.Controls.Add(Me.TableLayoutPanelTeamID)
        Me.Controls.Add(Me.TableLayoutPanelAgentID)
        Me.Controls.Add(Me.TableLayoutPanelCallType)
        Me.Controls.Add(Me.TableLayoutPanelCallStatus)
        Me.Controls.Add(Me.TableLayoutPanelQueueID)
        Me.Controls.Add(Me.TableLayoutPanelAgentLogQueueID)
        Me.Controls.Add(Me.TableLayoutPanelQueueLogCallEndStatus)
        Me.Controls.Add(Me.TableLayoutPanelQueueLogQueueID)
        Me.Controls.Add(Me.TableLayoutPanelQueueLogAgentID)
        Me.Controls.Add(Me.TableLayoutPanelQueueLogTeamID)
        Me.Controls.Add(Me.TableLayoutPanelQueueLogDateRange)
        Me.Controls.Add(Me.TableLayoutPanelResetQueueLogFilter)
        Me.Name = "ManageLogsForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.WindowsDefaultBounds
        Me.Text = "ManageLogsForm"
        CType(Me.DataGridViewCallLog, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControlLogs.ResumeLayout(False)
        Me.TabPageCallLog.ResumeLayout(False)
        Me.TabPageCallLog.PerformLayout()
        Me.PanelCallLogToolStrip.ResumeLayout(False)
        Me.PanelCallLogToolStrip.PerformLayout()
        Me.TabPageAgentLog.ResumeLayout(False)
        Me.TabPageAgentLog.PerformLayout()
        Me.PanelAgentLogToolStrip.ResumeLayout(False)
        Me.PanelAgentLogToolStrip.PerformLayout()
        CType(Me.DataGridViewAgentLog, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPageQueueLog.ResumeLayout(False)
        Me.TabPageQueueLog.PerformLayout()
        Me.PanelQueueLogToolStrip.ResumeLayout(False)
        Me.PanelQueueLogToolStrip.PerformLayout()
        CType(Me.DataGridViewQueueLog, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanelCallStatus.ResumeLayout(False)
        Me.TableLayoutPanelCallStatus.PerformLayout()
        Me.TableLayoutPanelAgentID.ResumeLayout(False)
        Me.TableLayoutPanelAgentID.PerformLayout()
        Me.TableLayoutPanelTeamID.ResumeLayout(False)
        Me.TableLayoutPanelTeamID.PerformLayout()
        Me.TableLayoutPanelDateRange.ResumeLayout(False)
        Me.TableLayoutPanelDateRange.PerformLayout()
        Me.TableLayoutPanelResetCallLogFilter.ResumeLayout(False)
        Me.TableLayoutPanelResetCallLogFilter.PerformLayout()
        Me.TableLayoutPanelAgentLogDateRange.ResumeLayout(False)
        Me.TableLayoutPanelAgentLogDateRange.PerformLayout()
        Me.TableLayoutPanelAgentLogTeamID.ResumeLayout(False)
        Me.TableLayoutPanelAgentLogTeamID.PerformLayout()
        Me.TableLayoutPanelAgentLogAgentID.ResumeLayout(False)
        Me.TableLayoutPanelAgentLogAgentID.PerformLayout()
        Me.TableLayoutPanelAgentStatus.ResumeLayout(False)
        Me.TableLayoutPanelAgentStatus.PerformLayout()
        Me.TableLayoutPanelResetAgentLogFilter.ResumeLayout(False)
        Me.TableLayoutPanelResetAgentLogFilter.PerformLayout()
        Me.TableLayoutPanelQueueID.ResumeLayout(False)
        Me.TableLayoutPanelQueueID.PerformLayout()
        Me.TableLayoutPanelAgentLogQueueID.ResumeLayout(False)
        Me.TableLayoutPanelAgentLogQueueID.PerformLayout()
        Me.TableLayoutPanelCallType.ResumeLayout(False)
        Me.TableLayoutPanelCallType.PerformLayout()
        Me.TableLayoutPanelAgentCallType.ResumeLayout(False)
        Me.TableLayoutPanelAgentCallType.PerformLayout()
        Me.TableLayoutPanelQueueLogCallEndStatus.ResumeLayout(False)
        Me.TableLayoutPanelQueueLogCallEndStatus.PerformLayout()
        Me.TableLayoutPanelQueueLogAgentID.ResumeLayout(False)
        Me.TableLayoutPanelQueueLogAgentID.PerformLayout()
        Me.TableLayoutPanelQueueLogTeamID.ResumeLayout(False)
        Me.TableLayoutPanelQueueLogTeamID.PerformLayout()
        Me.TableLayoutPanelQueueLogDateRange.ResumeLayout(False)
        Me.TableLayoutPanelQueueLogDateRange.PerformLayout()
        Me.TableLayoutPanelQueueLogQueueID.ResumeLayout(False)
        Me.TableLayoutPanelQueueLogQueueID.PerformLayout()
        Me.TableLayoutPanelResetQueueLogFilter.ResumeLayout(False)
        Me.TableLayoutPanelResetQueueLogFilter.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
