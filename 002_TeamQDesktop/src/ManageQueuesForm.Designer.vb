Partial Class ManageQueuesForm
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.TableLayoutPanelMain = New System.Windows.Forms.TableLayoutPanel()
        Me.SplitContainerMain = New System.Windows.Forms.SplitContainer()
        Me.TabControlQueues = New System.Windows.Forms.TabControl()
        Me.TabPageQueues = New System.Windows.Forms.TabPage()
        Me.DataGridViewQueues = New System.Windows.Forms.DataGridView()
        Me.TabControlQueueSettings = New System.Windows.Forms.TabControl()
        Me.TabPageSettings = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanelSettings = New System.Windows.Forms.TableLayoutPanel()
        Me.PanelHoldAudio = New System.Windows.Forms.Panel()
        Me.GroupBoxHoldAudio = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanelHoldAudio = New System.Windows.Forms.TableLayoutPanel()
        Me.LabelHoldAudioFillMode = New System.Windows.Forms.Label()
        Me.ComboBoxHoldAudioFillMode = New System.Windows.Forms.ComboBox()
        Me.LabelHoldAudioPlayMode = New System.Windows.Forms.Label()
        Me.ComboBoxHoldAudioPlayMode = New System.Windows.Forms.ComboBox()
        Me.ButtonHoldAudioPhraseMoveDown = New System.Windows.Forms.Button()
        Me.ButtonHoldAudioPhraseMoveUp = New System.Windows.Forms.Button()
        Me.ButtonHoldAudioPhraseRemove = New System.Windows.Forms.Button()
        Me.ButtonHoldAudioPhraseAdd = New System.Windows.Forms.Button()
        Me.ListBoxHoldAudioPhraseList = New System.Windows.Forms.ListBox()
        Me.LabelHoldAudioPhraseList = New System.Windows.Forms.Label()
        Me.CheckBoxHoldAudioResumePlay = New System.Windows.Forms.CheckBox()
        Me.PanelOverflowSettings = New System.Windows.Forms.Panel()
        Me.GroupBoxOverflowSettings = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanelOverflowSettings = New System.Windows.Forms.TableLayoutPanel()
        Me.CheckBoxOverflowPriority = New System.Windows.Forms.CheckBox()
        Me.LabelOverflowNoAgents = New System.Windows.Forms.Label()
        Me.CheckBoxOverflowNoAgents = New System.Windows.Forms.CheckBox()
        Me.CheckBoxOverflowCallsWaiting = New System.Windows.Forms.CheckBox()
        Me.LabelOverflowWaitTime = New System.Windows.Forms.Label()
        Me.NumericUpDownOverflowWaitTime = New System.Windows.Forms.NumericUpDown()
        Me.NumericUpDownOverflowCallsWaiting = New System.Windows.Forms.NumericUpDown()
        Me.NumericUpDownOverflowPriority = New System.Windows.Forms.NumericUpDown()
        Me.CheckBoxOverflowWaitTime = New System.Windows.Forms.CheckBox()
        Me.LabelOverflowCallsWaiting = New System.Windows.Forms.Label()
        Me.LabelOverflowPriority = New System.Windows.Forms.Label()
        Me.PanelTTSSettings = New System.Windows.Forms.Panel()
        Me.GroupBoxTTSSettings = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanelTTSSettings = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanelTTSChannelWait = New System.Windows.Forms.TableLayoutPanel()
        Me.LabelTTSChannelWait = New System.Windows.Forms.Label()
        Me.NumericUpDownTTSChannelWait = New System.Windows.Forms.NumericUpDown()
        Me.TableLayoutPanelTTSEnabled = New System.Windows.Forms.TableLayoutPanel()
        Me.LabelTTSEnabled = New System.Windows.Forms.Label()
        Me.CheckBoxTTSEnabled = New System.Windows.Forms.CheckBox()
        Me.TableLayoutPanelTTSLanguageID = New System.Windows.Forms.TableLayoutPanel()
        Me.LabelTTSLanguageID = New System.Windows.Forms.Label()
        Me.ComboBoxTTSLanguageID = New System.Windows.Forms.ComboBox()
        Me.TableLayoutPanelPrimaryTeamName = New System.Windows.Forms.TableLayoutPanel()
        Me.LabelPrimaryTeamNameValue = New System.Windows.Forms.Label()
        Me.LabelPrimaryTeamName = New System.Windows.Forms.Label()
        Me.TableLayoutPanelOverflowTeamName = New System.Windows.Forms.TableLayoutPanel()
        Me.LabelOverflowTeamNameValue = New System.Windows.Forms.Label()
        Me.LabelOverflowTeamName = New System.Windows.Forms.Label()
        Me.PanelRestrictions = New System.Windows.Forms.Panel()
        Me.GroupBoxRestrictions = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanelRestrictions = New System.Windows.Forms.TableLayoutPanel()
        Me.NumericUpDownMaxCallsWaiting = New System.Windows.Forms.NumericUpDown()
        Me.LabelMaxCallsWaiting = New System.Windows.Forms.Label()
        Me.CheckBoxMaxCallsWaiting = New System.Windows.Forms.CheckBox()
        Me.LabelRestrictionsSettingLableSizing = New System.Windows.Forms.Label()
        Me.LabelMaxWaitTime = New System.Windows.Forms.Label()
        Me.LabelMaxWaitTimeValue = New System.Windows.Forms.Label()
        Me.TabPageQueueDialog = New System.Windows.Forms.TabPage()
        Me.TabPageStandardInput = New System.Windows.Forms.TabPage()
        Me.TabPageCustomInput = New System.Windows.Forms.TabPage()
        Me.TabPageQueuePhrases = New System.Windows.Forms.TabPage()
        Me.TabPagePhraseCatalog = New System.Windows.Forms.TabPage()
        Me.PanelPhraseCatalog = New System.Windows.Forms.Panel()
        Me.DataGridViewPhraseCatalog = New System.Windows.Forms.DataGridView()
        Me.TableLayoutPanelDataButtons = New System.Windows.Forms.TableLayoutPanel()
        Me.ButtonReject = New System.Windows.Forms.Button()
        Me.TableLayoutPanelFormButtons = New System.Windows.Forms.TableLayoutPanel()
        Me.ButtonRefresh = New System.Windows.Forms.Button()
        Me.ButtonClose = New System.Windows.Forms.Button()
        Me.ButtonHelp = New System.Windows.Forms.Button()
        Me.ButtonAccept = New System.Windows.Forms.Button()
        Me.StatusStrip1.SuspendLayout()
        Me.TableLayoutPanelMain.SuspendLayout()
        CType(Me.SplitContainerMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerMain.Panel1.SuspendLayout()
        Me.SplitContainerMain.Panel2.SuspendLayout()
        Me.SplitContainerMain.SuspendLayout()
        Me.TabControlQueues.SuspendLayout()
        Me.TabPageQueues.SuspendLayout()
        CType(Me.DataGridViewQueues, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControlQueueSettings.SuspendLayout()
        Me.TabPageSettings.SuspendLayout()
        Me.TableLayoutPanelSettings.SuspendLayout()
        Me.PanelHoldAudio.SuspendLayout()
        Me.GroupBoxHoldAudio.SuspendLayout()
        Me.TableLayoutPanelHoldAudio.SuspendLayout()
        Me.PanelOverflowSettings.SuspendLayout()
        Me.GroupBoxOverflowSettings.SuspendLayout()
        Me.TableLayoutPanelOverflowSettings.SuspendLayout()
        CType(Me.NumericUpDownOverflowWaitTime, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDownOverflowCallsWaiting, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDownOverflowPriority, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelTTSSettings.SuspendLayout()
        Me.GroupBoxTTSSettings.SuspendLayout()
        Me.TableLayoutPanelTTSSettings.SuspendLayout()
        Me.TableLayoutPanelTTSChannelWait.SuspendLayout()
        CType(Me.NumericUpDownTTSChannelWait, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanelTTSEnabled.SuspendLayout()
        Me.TableLayoutPanelTTSLanguageID.SuspendLayout()
        Me.TableLayoutPanelPrimaryTeamName.SuspendLayout()
        Me.TableLayoutPanelOverflowTeamName.SuspendLayout()
        Me.PanelRestrictions.SuspendLayout()
        Me.GroupBoxRestrictions.SuspendLayout()
        Me.TableLayoutPanelRestrictions.SuspendLayout()
        CType(Me.NumericUpDownMaxCallsWaiting, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPagePhraseCatalog.SuspendLayout()
        Me.PanelPhraseCatalog.SuspendLayout()
        CType(Me.DataGridViewPhraseCatalog, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanelDataButtons.SuspendLayout()
        Me.TableLayoutPanelFormButtons.SuspendLayout()
        Me.SuspendLayout()
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 638)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(1153, 22)
        Me.StatusStrip1.TabIndex = 1
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel
        '
        Me.ToolStripStatusLabel.Name = "ToolStripStatusLabel"
        Me.ToolStripStatusLabel.Size = New System.Drawing.Size(1138, 17)
        Me.ToolStripStatusLabel.Spring = True
        Me.ToolStripStatusLabel.Text = "ToolStripStatusLabel"
        Me.ToolStripStatusLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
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
        Me.TableLayoutPanelMain.Size = New System.Drawing.Size(1153, 638)
        Me.TableLayoutPanelMain.TabIndex = 0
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
        Me.SplitContainerMain.Panel1.Controls.Add(Me.TabControlQueues)
        '
        'SplitContainerMain.Panel2
        '
        Me.SplitContainerMain.Panel2.Controls.Add(Me.TabControlQueueSettings)
        Me.SplitContainerMain.Size = New System.Drawing.Size(1147, 592)
        Me.SplitContainerMain.SplitterDistance = 574
        Me.SplitContainerMain.TabIndex = 0
        '
        'TabControlQueues
        '
        Me.TabControlQueues.Controls.Add(Me.TabPageQueues)
        Me.TabControlQueues.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControlQueues.Location = New System.Drawing.Point(0, 0)
        Me.TabControlQueues.Name = "TabControlQueues"
        Me.TabControlQueues.SelectedIndex = 0
        Me.TabControlQueues.Size = New System.Drawing.Size(570, 588)
        Me.TabControlQueues.TabIndex = 0
        '
        'TabPageQueues
        '
        Me.TabPageQueues.Controls.Add(Me.DataGridViewQueues)
        Me.TabPageQueues.Location = New System.Drawing.Point(4, 22)
        Me.TabPageQueues.Name = "TabPageQueues"
        Me.TabPageQueues.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageQueues.Size = New System.Drawing.Size(562, 562)
        Me.TabPageQueues.TabIndex = 0
        Me.TabPageQueues.Text = "Queues"
        Me.TabPageQueues.UseVisualStyleBackColor = True
        '
        'DataGridViewQueues
        '
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle11.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle11.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle11.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle11.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle11.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewQueues.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle11
        Me.DataGridViewQueues.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle12.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle12.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle12.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle12.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle12.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewQueues.DefaultCellStyle = DataGridViewCellStyle12
        Me.DataGridViewQueues.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridViewQueues.Location = New System.Drawing.Point(3, 3)
        Me.DataGridViewQueues.Name = "DataGridViewQueues"
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle13.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle13.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle13.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle13.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle13.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewQueues.RowHeadersDefaultCellStyle = DataGridViewCellStyle13
        Me.DataGridViewQueues.Size = New System.Drawing.Size(556, 556)
        Me.DataGridViewQueues.TabIndex = 0
        '
        'TabControlQueueSettings
        '
        Me.TabControlQueueSettings.Controls.Add(Me.TabPageSettings)
        Me.TabControlQueueSettings.Controls.Add(Me.TabPageQueueDialog)
        Me.TabControlQueueSettings.Controls.Add(Me.TabPageStandardInput)
        Me.TabControlQueueSettings.Controls.Add(Me.TabPageCustomInput)
        Me.TabControlQueueSettings.Controls.Add(Me.TabPageQueuePhrases)
        Me.TabControlQueueSettings.Controls.Add(Me.TabPagePhraseCatalog)
        Me.TabControlQueueSettings.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControlQueueSettings.Location = New System.Drawing.Point(0, 0)
        Me.TabControlQueueSettings.Name = "TabControlQueueSettings"
        Me.TabControlQueueSettings.SelectedIndex = 0
        Me.TabControlQueueSettings.Size = New System.Drawing.Size(565, 588)
        Me.TabControlQueueSettings.TabIndex = 0
        '
        'TabPageSettings
        '
        Me.TabPageSettings.Controls.Add(Me.TableLayoutPanelSettings)
        Me.TabPageSettings.Location = New System.Drawing.Point(4, 22)
        Me.TabPageSettings.Name = "TabPageSettings"
        Me.TabPageSettings.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageSettings.Size = New System.Drawing.Size(557, 562)
        Me.TabPageSettings.TabIndex = 0
        Me.TabPageSettings.Text = "Settings"
        Me.TabPageSettings.UseVisualStyleBackColor = True
        '
        'TableLayoutPanelSettings
        '
        Me.TableLayoutPanelSettings.AutoScroll = True
        Me.TableLayoutPanelSettings.AutoSize = True
        Me.TableLayoutPanelSettings.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanelSettings.ColumnCount = 3
        Me.TableLayoutPanelSettings.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanelSettings.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanelSettings.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanelSettings.Controls.Add(Me.PanelHoldAudio, 1, 1)
        Me.TableLayoutPanelSettings.Controls.Add(Me.PanelOverflowSettings, 0, 1)
        Me.TableLayoutPanelSettings.Controls.Add(Me.PanelTTSSettings, 0, 2)
        Me.TableLayoutPanelSettings.Controls.Add(Me.TableLayoutPanelPrimaryTeamName, 0, 0)
        Me.TableLayoutPanelSettings.Controls.Add(Me.TableLayoutPanelOverflowTeamName, 1, 0)
        Me.TableLayoutPanelSettings.Controls.Add(Me.PanelRestrictions, 0, 3)
        Me.TableLayoutPanelSettings.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelSettings.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanelSettings.Name = "TableLayoutPanelSettings"
        Me.TableLayoutPanelSettings.Padding = New System.Windows.Forms.Padding(0, 3, 30, 0)
        Me.TableLayoutPanelSettings.RowCount = 5
        Me.TableLayoutPanelSettings.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 32.0!))
        Me.TableLayoutPanelSettings.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelSettings.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelSettings.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelSettings.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelSettings.Size = New System.Drawing.Size(551, 556)
        Me.TableLayoutPanelSettings.TabIndex = 0
        '
        'PanelHoldAudio
        '
        Me.PanelHoldAudio.AutoSize = True
        Me.PanelHoldAudio.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.PanelHoldAudio.Controls.Add(Me.GroupBoxHoldAudio)
        Me.PanelHoldAudio.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelHoldAudio.Location = New System.Drawing.Point(276, 44)
        Me.PanelHoldAudio.Margin = New System.Windows.Forms.Padding(3, 9, 3, 3)
        Me.PanelHoldAudio.Name = "PanelHoldAudio"
        Me.TableLayoutPanelSettings.SetRowSpan(Me.PanelHoldAudio, 2)
        Me.PanelHoldAudio.Size = New System.Drawing.Size(264, 232)
        Me.PanelHoldAudio.TabIndex = 5
        '
        'GroupBoxHoldAudio
        '
        Me.GroupBoxHoldAudio.AutoSize = True
        Me.GroupBoxHoldAudio.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.GroupBoxHoldAudio.Controls.Add(Me.TableLayoutPanelHoldAudio)
        Me.GroupBoxHoldAudio.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBoxHoldAudio.Location = New System.Drawing.Point(0, 0)
        Me.GroupBoxHoldAudio.Name = "GroupBoxHoldAudio"
        Me.GroupBoxHoldAudio.Size = New System.Drawing.Size(264, 232)
        Me.GroupBoxHoldAudio.TabIndex = 0
        Me.GroupBoxHoldAudio.TabStop = False
        Me.GroupBoxHoldAudio.Text = "Hold Audio"
        '
        'TableLayoutPanelHoldAudio
        '
        Me.TableLayoutPanelHoldAudio.AutoSize = True
        Me.TableLayoutPanelHoldAudio.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanelHoldAudio.ColumnCount = 3
        Me.TableLayoutPanelHoldAudio.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanelHoldAudio.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanelHoldAudio.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanelHoldAudio.Controls.Add(Me.LabelHoldAudioFillMode, 0, 1)
        Me.TableLayoutPanelHoldAudio.Controls.Add(Me.ComboBoxHoldAudioFillMode, 1, 1)
        Me.TableLayoutPanelHoldAudio.Controls.Add(Me.LabelHoldAudioPlayMode, 0, 0)
        Me.TableLayoutPanelHoldAudio.Controls.Add(Me.ComboBoxHoldAudioPlayMode, 1, 0)
        Me.TableLayoutPanelHoldAudio.Controls.Add(Me.ButtonHoldAudioPhraseMoveDown, 2, 6)
        Me.TableLayoutPanelHoldAudio.Controls.Add(Me.ButtonHoldAudioPhraseMoveUp, 2, 5)
        Me.TableLayoutPanelHoldAudio.Controls.Add(Me.ButtonHoldAudioPhraseRemove, 2, 4)
        Me.TableLayoutPanelHoldAudio.Controls.Add(Me.ButtonHoldAudioPhraseAdd, 2, 3)
        Me.TableLayoutPanelHoldAudio.Controls.Add(Me.ListBoxHoldAudioPhraseList, 1, 3)
        Me.TableLayoutPanelHoldAudio.Controls.Add(Me.LabelHoldAudioPhraseList, 0, 3)
        Me.TableLayoutPanelHoldAudio.Controls.Add(Me.CheckBoxHoldAudioResumePlay, 1, 2)
        Me.TableLayoutPanelHoldAudio.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelHoldAudio.Location = New System.Drawing.Point(3, 16)
        Me.TableLayoutPanelHoldAudio.Name = "TableLayoutPanelHoldAudio"
        Me.TableLayoutPanelHoldAudio.RowCount = 7
        Me.TableLayoutPanelHoldAudio.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.TableLayoutPanelHoldAudio.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.TableLayoutPanelHoldAudio.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.TableLayoutPanelHoldAudio.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.TableLayoutPanelHoldAudio.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.TableLayoutPanelHoldAudio.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.TableLayoutPanelHoldAudio.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 50.0!))
        Me.TableLayoutPanelHoldAudio.Size = New System.Drawing.Size(258, 213)
        Me.TableLayoutPanelHoldAudio.TabIndex = 0
        '
        'LabelHoldAudioFillMode
        '
        Me.LabelHoldAudioFillMode.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LabelHoldAudioFillMode.AutoSize = True
        Me.LabelHoldAudioFillMode.Location = New System.Drawing.Point(15, 32)
        Me.LabelHoldAudioFillMode.Margin = New System.Windows.Forms.Padding(15, 0, 3, 0)
        Me.LabelHoldAudioFillMode.Name = "LabelHoldAudioFillMode"
        Me.LabelHoldAudioFillMode.Size = New System.Drawing.Size(49, 13)
        Me.LabelHoldAudioFillMode.TabIndex = 2
        Me.LabelHoldAudioFillMode.Text = "Fill Mode"
        Me.LabelHoldAudioFillMode.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ComboBoxHoldAudioFillMode
        '
        Me.ComboBoxHoldAudioFillMode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxHoldAudioFillMode.FormattingEnabled = True
        Me.ComboBoxHoldAudioFillMode.Location = New System.Drawing.Point(90, 29)
        Me.ComboBoxHoldAudioFillMode.Name = "ComboBoxHoldAudioFillMode"
        Me.ComboBoxHoldAudioFillMode.Size = New System.Drawing.Size(83, 21)
        Me.ComboBoxHoldAudioFillMode.TabIndex = 3
        '
        'LabelHoldAudioPlayMode
        '
        Me.LabelHoldAudioPlayMode.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LabelHoldAudioPlayMode.AutoSize = True
        Me.LabelHoldAudioPlayMode.Location = New System.Drawing.Point(15, 6)
        Me.LabelHoldAudioPlayMode.Margin = New System.Windows.Forms.Padding(15, 0, 15, 0)
        Me.LabelHoldAudioPlayMode.Name = "LabelHoldAudioPlayMode"
        Me.LabelHoldAudioPlayMode.Size = New System.Drawing.Size(57, 13)
        Me.LabelHoldAudioPlayMode.TabIndex = 0
        Me.LabelHoldAudioPlayMode.Text = "Play Mode"
        Me.LabelHoldAudioPlayMode.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ComboBoxHoldAudioPlayMode
        '
        Me.ComboBoxHoldAudioPlayMode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxHoldAudioPlayMode.FormattingEnabled = True
        Me.ComboBoxHoldAudioPlayMode.Location = New System.Drawing.Point(90, 3)
        Me.ComboBoxHoldAudioPlayMode.Name = "ComboBoxHoldAudioPlayMode"
        Me.ComboBoxHoldAudioPlayMode.Size = New System.Drawing.Size(83, 21)
        Me.ComboBoxHoldAudioPlayMode.TabIndex = 1
        '
        'ButtonHoldAudioPhraseMoveDown
        '
        Me.ButtonHoldAudioPhraseMoveDown.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonHoldAudioPhraseMoveDown.Image = My.Resources.Resources.arrow_Down_16xSM
        Me.ButtonHoldAudioPhraseMoveDown.Location = New System.Drawing.Point(229, 159)
        Me.ButtonHoldAudioPhraseMoveDown.Margin = New System.Windows.Forms.Padding(0, 3, 6, 0)
        Me.ButtonHoldAudioPhraseMoveDown.Name = "ButtonHoldAudioPhraseMoveDown"
        Me.ButtonHoldAudioPhraseMoveDown.Size = New System.Drawing.Size(23, 23)
        Me.ButtonHoldAudioPhraseMoveDown.TabIndex = 10
        Me.ButtonHoldAudioPhraseMoveDown.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ButtonHoldAudioPhraseMoveDown.UseVisualStyleBackColor = True
        '
        'ButtonHoldAudioPhraseMoveUp
        '
        Me.ButtonHoldAudioPhraseMoveUp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonHoldAudioPhraseMoveUp.Image = My.Resources.Resources.arrow_Up_16xSM
        Me.ButtonHoldAudioPhraseMoveUp.Location = New System.Drawing.Point(229, 133)
        Me.ButtonHoldAudioPhraseMoveUp.Margin = New System.Windows.Forms.Padding(0, 3, 6, 0)
        Me.ButtonHoldAudioPhraseMoveUp.Name = "ButtonHoldAudioPhraseMoveUp"
        Me.ButtonHoldAudioPhraseMoveUp.Size = New System.Drawing.Size(23, 23)
        Me.ButtonHoldAudioPhraseMoveUp.TabIndex = 9
        Me.ButtonHoldAudioPhraseMoveUp.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ButtonHoldAudioPhraseMoveUp.UseVisualStyleBackColor = True
        '
        'ButtonHoldAudioPhraseRemove
        '
        Me.ButtonHoldAudioPhraseRemove.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonHoldAudioPhraseRemove.Image = My.Resources.Resources.Symbols_Blocked_16xSM
        Me.ButtonHoldAudioPhraseRemove.Location = New System.Drawing.Point(229, 107)
        Me.ButtonHoldAudioPhraseRemove.Margin = New System.Windows.Forms.Padding(0, 3, 6, 0)
        Me.ButtonHoldAudioPhraseRemove.Name = "ButtonHoldAudioPhraseRemove"
        Me.ButtonHoldAudioPhraseRemove.Size = New System.Drawing.Size(23, 23)
        Me.ButtonHoldAudioPhraseRemove.TabIndex = 8
        Me.ButtonHoldAudioPhraseRemove.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ButtonHoldAudioPhraseRemove.UseVisualStyleBackColor = True
        '
        'ButtonHoldAudioPhraseAdd
        '
        Me.ButtonHoldAudioPhraseAdd.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonHoldAudioPhraseAdd.Image = My.Resources.Resources.action_add_16xSM
        Me.ButtonHoldAudioPhraseAdd.Location = New System.Drawing.Point(229, 81)
        Me.ButtonHoldAudioPhraseAdd.Margin = New System.Windows.Forms.Padding(0, 3, 6, 0)
        Me.ButtonHoldAudioPhraseAdd.Name = "ButtonHoldAudioPhraseAdd"
        Me.ButtonHoldAudioPhraseAdd.Size = New System.Drawing.Size(23, 23)
        Me.ButtonHoldAudioPhraseAdd.TabIndex = 7
        Me.ButtonHoldAudioPhraseAdd.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ButtonHoldAudioPhraseAdd.UseVisualStyleBackColor = True
        '
        'ListBoxHoldAudioPhraseList
        '
        Me.ListBoxHoldAudioPhraseList.BackColor = System.Drawing.SystemColors.AppWorkspace
        Me.ListBoxHoldAudioPhraseList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListBoxHoldAudioPhraseList.FormattingEnabled = True
        Me.ListBoxHoldAudioPhraseList.Location = New System.Drawing.Point(90, 81)
        Me.ListBoxHoldAudioPhraseList.Name = "ListBoxHoldAudioPhraseList"
        Me.TableLayoutPanelHoldAudio.SetRowSpan(Me.ListBoxHoldAudioPhraseList, 4)
        Me.ListBoxHoldAudioPhraseList.ScrollAlwaysVisible = True
        Me.ListBoxHoldAudioPhraseList.Size = New System.Drawing.Size(136, 129)
        Me.ListBoxHoldAudioPhraseList.TabIndex = 6
        '
        'LabelHoldAudioPhraseList
        '
        Me.LabelHoldAudioPhraseList.AutoSize = True
        Me.LabelHoldAudioPhraseList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelHoldAudioPhraseList.Location = New System.Drawing.Point(15, 81)
        Me.LabelHoldAudioPhraseList.Margin = New System.Windows.Forms.Padding(15, 3, 3, 0)
        Me.LabelHoldAudioPhraseList.Name = "LabelHoldAudioPhraseList"
        Me.LabelHoldAudioPhraseList.Size = New System.Drawing.Size(69, 23)
        Me.LabelHoldAudioPhraseList.TabIndex = 5
        Me.LabelHoldAudioPhraseList.Text = "Phrases"
        '
        'CheckBoxHoldAudioResumePlay
        '
        Me.CheckBoxHoldAudioResumePlay.AutoSize = True
        Me.CheckBoxHoldAudioResumePlay.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CheckBoxHoldAudioResumePlay.Location = New System.Drawing.Point(90, 55)
        Me.CheckBoxHoldAudioResumePlay.Name = "CheckBoxHoldAudioResumePlay"
        Me.CheckBoxHoldAudioResumePlay.Size = New System.Drawing.Size(136, 20)
        Me.CheckBoxHoldAudioResumePlay.TabIndex = 4
        Me.CheckBoxHoldAudioResumePlay.Text = "Resume Play"
        Me.CheckBoxHoldAudioResumePlay.UseVisualStyleBackColor = True
        '
        'PanelOverflowSettings
        '
        Me.PanelOverflowSettings.AutoSize = True
        Me.PanelOverflowSettings.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.PanelOverflowSettings.Controls.Add(Me.GroupBoxOverflowSettings)
        Me.PanelOverflowSettings.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelOverflowSettings.Location = New System.Drawing.Point(3, 44)
        Me.PanelOverflowSettings.Margin = New System.Windows.Forms.Padding(3, 9, 3, 3)
        Me.PanelOverflowSettings.Name = "PanelOverflowSettings"
        Me.PanelOverflowSettings.Size = New System.Drawing.Size(267, 123)
        Me.PanelOverflowSettings.TabIndex = 2
        '
        'GroupBoxOverflowSettings
        '
        Me.GroupBoxOverflowSettings.AutoSize = True
        Me.GroupBoxOverflowSettings.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.GroupBoxOverflowSettings.Controls.Add(Me.TableLayoutPanelOverflowSettings)
        Me.GroupBoxOverflowSettings.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBoxOverflowSettings.Location = New System.Drawing.Point(0, 0)
        Me.GroupBoxOverflowSettings.Name = "GroupBoxOverflowSettings"
        Me.GroupBoxOverflowSettings.Size = New System.Drawing.Size(267, 123)
        Me.GroupBoxOverflowSettings.TabIndex = 0
        Me.GroupBoxOverflowSettings.TabStop = False
        Me.GroupBoxOverflowSettings.Text = "Overflow"
        '
        'TableLayoutPanelOverflowSettings
        '
        Me.TableLayoutPanelOverflowSettings.AutoSize = True
        Me.TableLayoutPanelOverflowSettings.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanelOverflowSettings.ColumnCount = 3
        Me.TableLayoutPanelOverflowSettings.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanelOverflowSettings.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanelOverflowSettings.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 115.0!))
        Me.TableLayoutPanelOverflowSettings.Controls.Add(Me.CheckBoxOverflowPriority, 0, 3)
        Me.TableLayoutPanelOverflowSettings.Controls.Add(Me.LabelOverflowNoAgents, 1, 0)
        Me.TableLayoutPanelOverflowSettings.Controls.Add(Me.CheckBoxOverflowNoAgents, 0, 0)
        Me.TableLayoutPanelOverflowSettings.Controls.Add(Me.CheckBoxOverflowCallsWaiting, 0, 2)
        Me.TableLayoutPanelOverflowSettings.Controls.Add(Me.LabelOverflowWaitTime, 1, 1)
        Me.TableLayoutPanelOverflowSettings.Controls.Add(Me.NumericUpDownOverflowWaitTime, 2, 1)
        Me.TableLayoutPanelOverflowSettings.Controls.Add(Me.NumericUpDownOverflowCallsWaiting, 2, 2)
        Me.TableLayoutPanelOverflowSettings.Controls.Add(Me.NumericUpDownOverflowPriority, 2, 3)
        Me.TableLayoutPanelOverflowSettings.Controls.Add(Me.CheckBoxOverflowWaitTime, 0, 1)
        Me.TableLayoutPanelOverflowSettings.Controls.Add(Me.LabelOverflowCallsWaiting, 1, 2)
        Me.TableLayoutPanelOverflowSettings.Controls.Add(Me.LabelOverflowPriority, 1, 3)
        Me.TableLayoutPanelOverflowSettings.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelOverflowSettings.Location = New System.Drawing.Point(3, 16)
        Me.TableLayoutPanelOverflowSettings.Name = "TableLayoutPanelOverflowSettings"
        Me.TableLayoutPanelOverflowSettings.RowCount = 4
        Me.TableLayoutPanelOverflowSettings.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.TableLayoutPanelOverflowSettings.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.TableLayoutPanelOverflowSettings.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.TableLayoutPanelOverflowSettings.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.TableLayoutPanelOverflowSettings.Size = New System.Drawing.Size(261, 104)
        Me.TableLayoutPanelOverflowSettings.TabIndex = 0
        '
        'CheckBoxOverflowPriority
        '
        Me.CheckBoxOverflowPriority.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.CheckBoxOverflowPriority.AutoSize = True
        Me.CheckBoxOverflowPriority.Location = New System.Drawing.Point(15, 84)
        Me.CheckBoxOverflowPriority.Margin = New System.Windows.Forms.Padding(15, 3, 0, 3)
        Me.CheckBoxOverflowPriority.Name = "CheckBoxOverflowPriority"
        Me.CheckBoxOverflowPriority.Size = New System.Drawing.Size(15, LAST_SPEECH_SETTING_COLUMN_INDEX)
        Me.CheckBoxOverflowPriority.TabIndex = 8
        Me.CheckBoxOverflowPriority.UseVisualStyleBackColor = True
        '
        'LabelOverflowNoAgents
        '
        Me.LabelOverflowNoAgents.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LabelOverflowNoAgents.AutoSize = True
        Me.LabelOverflowNoAgents.Location = New System.Drawing.Point(31, 6)
        Me.LabelOverflowNoAgents.Margin = New System.Windows.Forms.Padding(1, 3, 3, 3)
        Me.LabelOverflowNoAgents.Name = "LabelOverflowNoAgents"
        Me.LabelOverflowNoAgents.Size = New System.Drawing.Size(103, 13)
        Me.LabelOverflowNoAgents.TabIndex = 1
        Me.LabelOverflowNoAgents.Text = "No Agents Available"
        Me.LabelOverflowNoAgents.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CheckBoxOverflowNoAgents
        '
        Me.CheckBoxOverflowNoAgents.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.CheckBoxOverflowNoAgents.AutoSize = True
        Me.CheckBoxOverflowNoAgents.Location = New System.Drawing.Point(15, 6)
        Me.CheckBoxOverflowNoAgents.Margin = New System.Windows.Forms.Padding(15, 3, 0, 3)
        Me.CheckBoxOverflowNoAgents.Name = "CheckBoxOverflowNoAgents"
        Me.CheckBoxOverflowNoAgents.Size = New System.Drawing.Size(15, LAST_SPEECH_SETTING_COLUMN_INDEX)
        Me.CheckBoxOverflowNoAgents.TabIndex = 0
        Me.CheckBoxOverflowNoAgents.UseVisualStyleBackColor = True
        '
        'CheckBoxOverflowCallsWaiting
        '
        Me.CheckBoxOverflowCallsWaiting.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.CheckBoxOverflowCallsWaiting.AutoSize = True
        Me.CheckBoxOverflowCallsWaiting.Location = New System.Drawing.Point(15, 58)
        Me.CheckBoxOverflowCallsWaiting.Margin = New System.Windows.Forms.Padding(15, 3, 0, 3)
        Me.CheckBoxOverflowCallsWaiting.Name = "CheckBoxOverflowCallsWaiting"
        Me.CheckBoxOverflowCallsWaiting.Size = New System.Drawing.Size(15, LAST_SPEECH_SETTING_COLUMN_INDEX)
        Me.CheckBoxOverflowCallsWaiting.TabIndex = 5
        Me.CheckBoxOverflowCallsWaiting.UseVisualStyleBackColor = True
        '
        'LabelOverflowWaitTime
        '
        Me.LabelOverflowWaitTime.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LabelOverflowWaitTime.AutoSize = True
        Me.LabelOverflowWaitTime.Location = New System.Drawing.Point(31, 32)
        Me.LabelOverflowWaitTime.Margin = New System.Windows.Forms.Padding(1, 3, 3, 3)
        Me.LabelOverflowWaitTime.Name = "LabelOverflowWaitTime"
        Me.LabelOverflowWaitTime.Size = New System.Drawing.Size(99, 13)
        Me.LabelOverflowWaitTime.TabIndex = 3
        Me.LabelOverflowWaitTime.Text = "Wait Time Exceeds"
        Me.LabelOverflowWaitTime.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'NumericUpDownOverflowWaitTime
        '
        Me.NumericUpDownOverflowWaitTime.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.NumericUpDownOverflowWaitTime.Location = New System.Drawing.Point(149, 29)
        Me.NumericUpDownOverflowWaitTime.Name = "NumericUpDownOverflowWaitTime"
        Me.NumericUpDownOverflowWaitTime.Size = New System.Drawing.Size(66, 20)
        Me.NumericUpDownOverflowWaitTime.TabIndex = 4
        '
        'NumericUpDownOverflowCallsWaiting
        '
        Me.NumericUpDownOverflowCallsWaiting.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.NumericUpDownOverflowCallsWaiting.Location = New System.Drawing.Point(149, 55)
        Me.NumericUpDownOverflowCallsWaiting.Name = "NumericUpDownOverflowCallsWaiting"
        Me.NumericUpDownOverflowCallsWaiting.Size = New System.Drawing.Size(66, 20)
        Me.NumericUpDownOverflowCallsWaiting.TabIndex = 7
        '
        'NumericUpDownOverflowPriority
        '
        Me.NumericUpDownOverflowPriority.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.NumericUpDownOverflowPriority.Location = New System.Drawing.Point(149, 81)
        Me.NumericUpDownOverflowPriority.Name = "NumericUpDownOverflowPriority"
        Me.NumericUpDownOverflowPriority.Size = New System.Drawing.Size(66, 20)
        Me.NumericUpDownOverflowPriority.TabIndex = 10
        '
        'CheckBoxOverflowWaitTime
        '
        Me.CheckBoxOverflowWaitTime.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.CheckBoxOverflowWaitTime.AutoSize = True
        Me.CheckBoxOverflowWaitTime.Location = New System.Drawing.Point(15, 32)
        Me.CheckBoxOverflowWaitTime.Margin = New System.Windows.Forms.Padding(15, 3, 0, 3)
        Me.CheckBoxOverflowWaitTime.Name = "CheckBoxOverflowWaitTime"
        Me.CheckBoxOverflowWaitTime.Size = New System.Drawing.Size(15, LAST_SPEECH_SETTING_COLUMN_INDEX)
        Me.CheckBoxOverflowWaitTime.TabIndex = 2
        Me.CheckBoxOverflowWaitTime.UseVisualStyleBackColor = True
        '
        'LabelOverflowCallsWaiting
        '
        Me.LabelOverflowCallsWaiting.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LabelOverflowCallsWaiting.AutoSize = True
        Me.LabelOverflowCallsWaiting.Location = New System.Drawing.Point(31, 58)
        Me.LabelOverflowCallsWaiting.Margin = New System.Windows.Forms.Padding(1, 3, 3, 3)
        Me.LabelOverflowCallsWaiting.Name = "LabelOverflowCallsWaiting"
        Me.LabelOverflowCallsWaiting.Size = New System.Drawing.Size(112, 13)
        Me.LabelOverflowCallsWaiting.TabIndex = 6
        Me.LabelOverflowCallsWaiting.Text = "Calls Waiting Exceeds"
        Me.LabelOverflowCallsWaiting.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelOverflowPriority
        '
        Me.LabelOverflowPriority.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LabelOverflowPriority.AutoSize = True
        Me.LabelOverflowPriority.Location = New System.Drawing.Point(31, 84)
        Me.LabelOverflowPriority.Margin = New System.Windows.Forms.Padding(1, 3, 3, 3)
        Me.LabelOverflowPriority.Name = "LabelOverflowPriority"
        Me.LabelOverflowPriority.Size = New System.Drawing.Size(57, 13)
        Me.LabelOverflowPriority.TabIndex = 9
        Me.LabelOverflowPriority.Text = "Set Priority"
        Me.LabelOverflowPriority.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PanelTTSSettings
        '
        Me.PanelTTSSettings.AutoSize = True
        Me.PanelTTSSettings.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.PanelTTSSettings.Controls.Add(Me.GroupBoxTTSSettings)
        Me.PanelTTSSettings.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelTTSSettings.Location = New System.Drawing.Point(3, 179)
        Me.PanelTTSSettings.Margin = New System.Windows.Forms.Padding(3, 9, 3, 3)
        Me.PanelTTSSettings.Name = "PanelTTSSettings"
        Me.PanelTTSSettings.Size = New System.Drawing.Size(267, 97)
        Me.PanelTTSSettings.TabIndex = 3
        '
        'GroupBoxTTSSettings
        '
        Me.GroupBoxTTSSettings.AutoSize = True
        Me.GroupBoxTTSSettings.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.GroupBoxTTSSettings.Controls.Add(Me.TableLayoutPanelTTSSettings)
        Me.GroupBoxTTSSettings.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBoxTTSSettings.Location = New System.Drawing.Point(0, 0)
        Me.GroupBoxTTSSettings.Name = "GroupBoxTTSSettings"
        Me.GroupBoxTTSSettings.Size = New System.Drawing.Size(267, 97)
        Me.GroupBoxTTSSettings.TabIndex = 0
        Me.GroupBoxTTSSettings.TabStop = False
        Me.GroupBoxTTSSettings.Text = "Text-To-Speech"
        '
        'TableLayoutPanelTTSSettings
        '
        Me.TableLayoutPanelTTSSettings.AutoSize = True
        Me.TableLayoutPanelTTSSettings.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanelTTSSettings.ColumnCount = 1
        Me.TableLayoutPanelTTSSettings.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanelTTSSettings.Controls.Add(Me.TableLayoutPanelTTSChannelWait, 0, 2)
        Me.TableLayoutPanelTTSSettings.Controls.Add(Me.TableLayoutPanelTTSEnabled, 0, 0)
        Me.TableLayoutPanelTTSSettings.Controls.Add(Me.TableLayoutPanelTTSLanguageID, 0, 1)
        Me.TableLayoutPanelTTSSettings.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelTTSSettings.Location = New System.Drawing.Point(3, 16)
        Me.TableLayoutPanelTTSSettings.Name = "TableLayoutPanelTTSSettings"
        Me.TableLayoutPanelTTSSettings.RowCount = 4
        Me.TableLayoutPanelTTSSettings.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.TableLayoutPanelTTSSettings.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.TableLayoutPanelTTSSettings.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.TableLayoutPanelTTSSettings.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelTTSSettings.Size = New System.Drawing.Size(261, 78)
        Me.TableLayoutPanelTTSSettings.TabIndex = 0
        '
        'TableLayoutPanelTTSChannelWait
        '
        Me.TableLayoutPanelTTSChannelWait.AutoSize = True
        Me.TableLayoutPanelTTSChannelWait.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanelTTSChannelWait.ColumnCount = 2
        Me.TableLayoutPanelTTSChannelWait.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelTTSChannelWait.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 120.0!))
        Me.TableLayoutPanelTTSChannelWait.Controls.Add(Me.LabelTTSChannelWait, 0, 0)
        Me.TableLayoutPanelTTSChannelWait.Controls.Add(Me.NumericUpDownTTSChannelWait, 1, 0)
        Me.TableLayoutPanelTTSChannelWait.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelTTSChannelWait.Location = New System.Drawing.Point(9, 52)
        Me.TableLayoutPanelTTSChannelWait.Margin = New System.Windows.Forms.Padding(9, 0, 0, 0)
        Me.TableLayoutPanelTTSChannelWait.MinimumSize = New System.Drawing.Size(200, 0)
        Me.TableLayoutPanelTTSChannelWait.Name = "TableLayoutPanelTTSChannelWait"
        Me.TableLayoutPanelTTSChannelWait.RowCount = 1
        Me.TableLayoutPanelTTSChannelWait.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelTTSChannelWait.Size = New System.Drawing.Size(252, 26)
        Me.TableLayoutPanelTTSChannelWait.TabIndex = 2
        '
        'LabelTTSChannelWait
        '
        Me.LabelTTSChannelWait.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LabelTTSChannelWait.AutoSize = True
        Me.LabelTTSChannelWait.Location = New System.Drawing.Point(3, 6)
        Me.LabelTTSChannelWait.Name = "LabelTTSChannelWait"
        Me.LabelTTSChannelWait.Size = New System.Drawing.Size(45, 13)
        Me.LabelTTSChannelWait.TabIndex = 0
        Me.LabelTTSChannelWait.Text = "Timeout"
        Me.LabelTTSChannelWait.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'NumericUpDownTTSChannelWait
        '
        Me.NumericUpDownTTSChannelWait.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.NumericUpDownTTSChannelWait.Location = New System.Drawing.Point(135, 3)
        Me.NumericUpDownTTSChannelWait.Name = "NumericUpDownTTSChannelWait"
        Me.NumericUpDownTTSChannelWait.Size = New System.Drawing.Size(66, 20)
        Me.NumericUpDownTTSChannelWait.TabIndex = 1
        '
        'TableLayoutPanelTTSEnabled
        '
        Me.TableLayoutPanelTTSEnabled.AutoSize = True
        Me.TableLayoutPanelTTSEnabled.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanelTTSEnabled.ColumnCount = 2
        Me.TableLayoutPanelTTSEnabled.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelTTSEnabled.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 120.0!))
        Me.TableLayoutPanelTTSEnabled.Controls.Add(Me.LabelTTSEnabled, 0, 0)
        Me.TableLayoutPanelTTSEnabled.Controls.Add(Me.CheckBoxTTSEnabled, 1, 0)
        Me.TableLayoutPanelTTSEnabled.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelTTSEnabled.Location = New System.Drawing.Point(9, 0)
        Me.TableLayoutPanelTTSEnabled.Margin = New System.Windows.Forms.Padding(9, 0, 0, 0)
        Me.TableLayoutPanelTTSEnabled.MinimumSize = New System.Drawing.Size(200, 0)
        Me.TableLayoutPanelTTSEnabled.Name = "TableLayoutPanelTTSEnabled"
        Me.TableLayoutPanelTTSEnabled.RowCount = 1
        Me.TableLayoutPanelTTSEnabled.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelTTSEnabled.Size = New System.Drawing.Size(252, 26)
        Me.TableLayoutPanelTTSEnabled.TabIndex = 0
        '
        'LabelTTSEnabled
        '
        Me.LabelTTSEnabled.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LabelTTSEnabled.AutoSize = True
        Me.LabelTTSEnabled.Location = New System.Drawing.Point(3, 6)
        Me.LabelTTSEnabled.Name = "LabelTTSEnabled"
        Me.LabelTTSEnabled.Size = New System.Drawing.Size(46, 13)
        Me.LabelTTSEnabled.TabIndex = 0
        Me.LabelTTSEnabled.Text = "Enabled"
        Me.LabelTTSEnabled.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CheckBoxTTSEnabled
        '
        Me.CheckBoxTTSEnabled.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.CheckBoxTTSEnabled.AutoSize = True
        Me.CheckBoxTTSEnabled.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CheckBoxTTSEnabled.Location = New System.Drawing.Point(135, 6)
        Me.CheckBoxTTSEnabled.Name = "CheckBoxTTSEnabled"
        Me.CheckBoxTTSEnabled.Size = New System.Drawing.Size(15, LAST_SPEECH_SETTING_COLUMN_INDEX)
        Me.CheckBoxTTSEnabled.TabIndex = 1
        Me.CheckBoxTTSEnabled.UseVisualStyleBackColor = True
        '
        'TableLayoutPanelTTSLanguageID
        '
        Me.TableLayoutPanelTTSLanguageID.AutoSize = True
        Me.TableLayoutPanelTTSLanguageID.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanelTTSLanguageID.ColumnCount = 2
        Me.TableLayoutPanelTTSLanguageID.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelTTSLanguageID.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 120.0!))
        Me.TableLayoutPanelTTSLanguageID.Controls.Add(Me.LabelTTSLanguageID, 0, 0)
        Me.TableLayoutPanelTTSLanguageID.Controls.Add(Me.ComboBoxTTSLanguageID, 1, 0)
        Me.TableLayoutPanelTTSLanguageID.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelTTSLanguageID.Location = New System.Drawing.Point(9, 26)
        Me.TableLayoutPanelTTSLanguageID.Margin = New System.Windows.Forms.Padding(9, 0, 0, 0)
        Me.TableLayoutPanelTTSLanguageID.MinimumSize = New System.Drawing.Size(200, 0)
        Me.TableLayoutPanelTTSLanguageID.Name = "TableLayoutPanelTTSLanguageID"
        Me.TableLayoutPanelTTSLanguageID.RowCount = 1
        Me.TableLayoutPanelTTSLanguageID.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelTTSLanguageID.Size = New System.Drawing.Size(252, 26)
        Me.TableLayoutPanelTTSLanguageID.TabIndex = 1
        '
        'LabelTTSLanguageID
        '
        Me.LabelTTSLanguageID.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LabelTTSLanguageID.AutoSize = True
        Me.LabelTTSLanguageID.Location = New System.Drawing.Point(3, 6)
        Me.LabelTTSLanguageID.Name = "LabelTTSLanguageID"
        Me.LabelTTSLanguageID.Size = New System.Drawing.Size(55, 13)
        Me.LabelTTSLanguageID.TabIndex = 0
        Me.LabelTTSLanguageID.Text = "Language"
        Me.LabelTTSLanguageID.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ComboBoxTTSLanguageID
        '
        Me.ComboBoxTTSLanguageID.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ComboBoxTTSLanguageID.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxTTSLanguageID.FormattingEnabled = True
        Me.ComboBoxTTSLanguageID.Location = New System.Drawing.Point(135, 3)
        Me.ComboBoxTTSLanguageID.Name = "ComboBoxTTSLanguageID"
        Me.ComboBoxTTSLanguageID.Size = New System.Drawing.Size(108, 21)
        Me.ComboBoxTTSLanguageID.TabIndex = 1
        '
        'TableLayoutPanelPrimaryTeamName
        '
        Me.TableLayoutPanelPrimaryTeamName.ColumnCount = 2
        Me.TableLayoutPanelPrimaryTeamName.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanelPrimaryTeamName.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanelPrimaryTeamName.Controls.Add(Me.LabelPrimaryTeamNameValue, 0, 0)
        Me.TableLayoutPanelPrimaryTeamName.Controls.Add(Me.LabelPrimaryTeamName, 0, 0)
        Me.TableLayoutPanelPrimaryTeamName.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelPrimaryTeamName.Location = New System.Drawing.Point(6, 3)
        Me.TableLayoutPanelPrimaryTeamName.Margin = New System.Windows.Forms.Padding(6, 0, 0, 0)
        Me.TableLayoutPanelPrimaryTeamName.Name = "TableLayoutPanelPrimaryTeamName"
        Me.TableLayoutPanelPrimaryTeamName.RowCount = 1
        Me.TableLayoutPanelPrimaryTeamName.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelPrimaryTeamName.Size = New System.Drawing.Size(267, 32)
        Me.TableLayoutPanelPrimaryTeamName.TabIndex = 0
        '
        'LabelPrimaryTeamNameValue
        '
        Me.LabelPrimaryTeamNameValue.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelPrimaryTeamNameValue.BackColor = System.Drawing.SystemColors.Control
        Me.LabelPrimaryTeamNameValue.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelPrimaryTeamNameValue.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelPrimaryTeamNameValue.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.LabelPrimaryTeamNameValue.Location = New System.Drawing.Point(83, 6)
        Me.LabelPrimaryTeamNameValue.Name = "LabelPrimaryTeamNameValue"
        Me.LabelPrimaryTeamNameValue.Size = New System.Drawing.Size(181, 20)
        Me.LabelPrimaryTeamNameValue.TabIndex = 1
        Me.LabelPrimaryTeamNameValue.Text = "Primary Team Name"
        Me.LabelPrimaryTeamNameValue.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelPrimaryTeamName
        '
        Me.LabelPrimaryTeamName.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LabelPrimaryTeamName.AutoSize = True
        Me.LabelPrimaryTeamName.Location = New System.Drawing.Point(3, 9)
        Me.LabelPrimaryTeamName.Name = "LabelPrimaryTeamName"
        Me.LabelPrimaryTeamName.Size = New System.Drawing.Size(74, 13)
        Me.LabelPrimaryTeamName.TabIndex = 0
        Me.LabelPrimaryTeamName.Text = "Primary Team:"
        Me.LabelPrimaryTeamName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TableLayoutPanelOverflowTeamName
        '
        Me.TableLayoutPanelOverflowTeamName.ColumnCount = 2
        Me.TableLayoutPanelOverflowTeamName.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanelOverflowTeamName.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanelOverflowTeamName.Controls.Add(Me.LabelOverflowTeamNameValue, 0, 0)
        Me.TableLayoutPanelOverflowTeamName.Controls.Add(Me.LabelOverflowTeamName, 0, 0)
        Me.TableLayoutPanelOverflowTeamName.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelOverflowTeamName.Location = New System.Drawing.Point(279, 3)
        Me.TableLayoutPanelOverflowTeamName.Margin = New System.Windows.Forms.Padding(6, 0, 0, 0)
        Me.TableLayoutPanelOverflowTeamName.Name = "TableLayoutPanelOverflowTeamName"
        Me.TableLayoutPanelOverflowTeamName.RowCount = 1
        Me.TableLayoutPanelOverflowTeamName.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelOverflowTeamName.Size = New System.Drawing.Size(264, 32)
        Me.TableLayoutPanelOverflowTeamName.TabIndex = 1
        '
        'LabelOverflowTeamNameValue
        '
        Me.LabelOverflowTeamNameValue.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelOverflowTeamNameValue.BackColor = System.Drawing.SystemColors.Control
        Me.LabelOverflowTeamNameValue.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelOverflowTeamNameValue.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelOverflowTeamNameValue.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.LabelOverflowTeamNameValue.Location = New System.Drawing.Point(91, 6)
        Me.LabelOverflowTeamNameValue.Name = "LabelOverflowTeamNameValue"
        Me.LabelOverflowTeamNameValue.Size = New System.Drawing.Size(170, 20)
        Me.LabelOverflowTeamNameValue.TabIndex = 1
        Me.LabelOverflowTeamNameValue.Text = "Overflow Team Name"
        Me.LabelOverflowTeamNameValue.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelOverflowTeamName
        '
        Me.LabelOverflowTeamName.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LabelOverflowTeamName.AutoSize = True
        Me.LabelOverflowTeamName.Location = New System.Drawing.Point(3, 9)
        Me.LabelOverflowTeamName.Name = "LabelOverflowTeamName"
        Me.LabelOverflowTeamName.Size = New System.Drawing.Size(82, 13)
        Me.LabelOverflowTeamName.TabIndex = 0
        Me.LabelOverflowTeamName.Text = "Overflow Team:"
        Me.LabelOverflowTeamName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PanelRestrictions
        '
        Me.PanelRestrictions.AutoSize = True
        Me.PanelRestrictions.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.PanelRestrictions.Controls.Add(Me.GroupBoxRestrictions)
        Me.PanelRestrictions.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelRestrictions.Location = New System.Drawing.Point(3, 288)
        Me.PanelRestrictions.Margin = New System.Windows.Forms.Padding(3, 9, 3, 3)
        Me.PanelRestrictions.Name = "PanelRestrictions"
        Me.PanelRestrictions.Size = New System.Drawing.Size(267, 74)
        Me.PanelRestrictions.TabIndex = 4
        '
        'GroupBoxRestrictions
        '
        Me.GroupBoxRestrictions.AutoSize = True
        Me.GroupBoxRestrictions.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.GroupBoxRestrictions.Controls.Add(Me.TableLayoutPanelRestrictions)
        Me.GroupBoxRestrictions.Location = New System.Drawing.Point(0, 0)
        Me.GroupBoxRestrictions.Name = "GroupBoxRestrictions"
        Me.GroupBoxRestrictions.Size = New System.Drawing.Size(264, 71)
        Me.GroupBoxRestrictions.TabIndex = 0
        Me.GroupBoxRestrictions.TabStop = False
        Me.GroupBoxRestrictions.Text = "Restrictions"
        '
        'TableLayoutPanelRestrictions
        '
        Me.TableLayoutPanelRestrictions.AutoSize = True
        Me.TableLayoutPanelRestrictions.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanelRestrictions.ColumnCount = 3
        Me.TableLayoutPanelRestrictions.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanelRestrictions.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanelRestrictions.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 112.0!))
        Me.TableLayoutPanelRestrictions.Controls.Add(Me.NumericUpDownMaxCallsWaiting, 2, 0)
        Me.TableLayoutPanelRestrictions.Controls.Add(Me.LabelMaxCallsWaiting, 1, 0)
        Me.TableLayoutPanelRestrictions.Controls.Add(Me.CheckBoxMaxCallsWaiting, 0, 0)
        Me.TableLayoutPanelRestrictions.Controls.Add(Me.LabelRestrictionsSettingLableSizing, 1, 2)
        Me.TableLayoutPanelRestrictions.Controls.Add(Me.LabelMaxWaitTime, 1, 1)
        Me.TableLayoutPanelRestrictions.Controls.Add(Me.LabelMaxWaitTimeValue, 2, 1)
        Me.TableLayoutPanelRestrictions.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelRestrictions.Location = New System.Drawing.Point(3, 16)
        Me.TableLayoutPanelRestrictions.Name = "TableLayoutPanelRestrictions"
        Me.TableLayoutPanelRestrictions.RowCount = 3
        Me.TableLayoutPanelRestrictions.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.TableLayoutPanelRestrictions.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.TableLayoutPanelRestrictions.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 0.0!))
        Me.TableLayoutPanelRestrictions.Size = New System.Drawing.Size(258, 52)
        Me.TableLayoutPanelRestrictions.TabIndex = 0
        '
        'NumericUpDownMaxCallsWaiting
        '
        Me.NumericUpDownMaxCallsWaiting.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.NumericUpDownMaxCallsWaiting.Location = New System.Drawing.Point(149, 3)
        Me.NumericUpDownMaxCallsWaiting.Name = "NumericUpDownMaxCallsWaiting"
        Me.NumericUpDownMaxCallsWaiting.Size = New System.Drawing.Size(66, 20)
        Me.NumericUpDownMaxCallsWaiting.TabIndex = 2
        '
        'LabelMaxCallsWaiting
        '
        Me.LabelMaxCallsWaiting.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LabelMaxCallsWaiting.AutoSize = True
        Me.LabelMaxCallsWaiting.Location = New System.Drawing.Point(31, 6)
        Me.LabelMaxCallsWaiting.Margin = New System.Windows.Forms.Padding(1, 3, 3, 3)
        Me.LabelMaxCallsWaiting.Name = "LabelMaxCallsWaiting"
        Me.LabelMaxCallsWaiting.Size = New System.Drawing.Size(91, 13)
        Me.LabelMaxCallsWaiting.TabIndex = 1
        Me.LabelMaxCallsWaiting.Text = "Max Calls Waiting"
        Me.LabelMaxCallsWaiting.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CheckBoxMaxCallsWaiting
        '
        Me.CheckBoxMaxCallsWaiting.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.CheckBoxMaxCallsWaiting.AutoSize = True
        Me.CheckBoxMaxCallsWaiting.Location = New System.Drawing.Point(15, 6)
        Me.CheckBoxMaxCallsWaiting.Margin = New System.Windows.Forms.Padding(15, 3, 0, 3)
        Me.CheckBoxMaxCallsWaiting.Name = "CheckBoxMaxCallsWaiting"
        Me.CheckBoxMaxCallsWaiting.Size = New System.Drawing.Size(15, LAST_SPEECH_SETTING_COLUMN_INDEX)
        Me.CheckBoxMaxCallsWaiting.TabIndex = 0
        Me.CheckBoxMaxCallsWaiting.UseVisualStyleBackColor = True
        '
        'LabelRestrictionsSettingLableSizing
        '
        Me.LabelRestrictionsSettingLableSizing.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LabelRestrictionsSettingLableSizing.AutoSize = True
        Me.LabelRestrictionsSettingLableSizing.Location = New System.Drawing.Point(31, 55)
        Me.LabelRestrictionsSettingLableSizing.Margin = New System.Windows.Forms.Padding(1, 3, 3, 3)
        Me.LabelRestrictionsSettingLableSizing.Name = "LabelRestrictionsSettingLableSizing"
        Me.LabelRestrictionsSettingLableSizing.Size = New System.Drawing.Size(112, 1)
        Me.LabelRestrictionsSettingLableSizing.TabIndex = 6
        Me.LabelRestrictionsSettingLableSizing.Text = "Calls Waiting Exceeds"
        Me.LabelRestrictionsSettingLableSizing.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelMaxWaitTime
        '
        Me.LabelMaxWaitTime.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LabelMaxWaitTime.AutoSize = True
        Me.LabelMaxWaitTime.Location = New System.Drawing.Point(31, 32)
        Me.LabelMaxWaitTime.Margin = New System.Windows.Forms.Padding(1, 3, 3, 3)
        Me.LabelMaxWaitTime.Name = "LabelMaxWaitTime"
        Me.LabelMaxWaitTime.Size = New System.Drawing.Size(78, 13)
        Me.LabelMaxWaitTime.TabIndex = 3
        Me.LabelMaxWaitTime.Text = "Max Wait Time"
        Me.LabelMaxWaitTime.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelMaxWaitTimeValue
        '
        Me.LabelMaxWaitTimeValue.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LabelMaxWaitTimeValue.AutoSize = True
        Me.LabelMaxWaitTimeValue.Location = New System.Drawing.Point(149, 32)
        Me.LabelMaxWaitTimeValue.MaximumSize = New System.Drawing.Size(108, 0)
        Me.LabelMaxWaitTimeValue.Name = "LabelMaxWaitTimeValue"
        Me.LabelMaxWaitTimeValue.Size = New System.Drawing.Size(49, 13)
        Me.LabelMaxWaitTimeValue.TabIndex = 4
        Me.LabelMaxWaitTimeValue.Text = "00:00:00"
        Me.LabelMaxWaitTimeValue.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TabPageQueueDialog
        '
        Me.TabPageQueueDialog.Location = New System.Drawing.Point(4, 22)
        Me.TabPageQueueDialog.Name = "TabPageQueueDialog"
        Me.TabPageQueueDialog.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageQueueDialog.Size = New System.Drawing.Size(557, 562)
        Me.TabPageQueueDialog.TabIndex = 1
        Me.TabPageQueueDialog.Text = "Queue Dialog"
        Me.TabPageQueueDialog.UseVisualStyleBackColor = True
        '
        'TabPageStandardInput
        '
        Me.TabPageStandardInput.Location = New System.Drawing.Point(4, 22)
        Me.TabPageStandardInput.Name = "TabPageStandardInput"
        Me.TabPageStandardInput.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageStandardInput.Size = New System.Drawing.Size(557, 562)
        Me.TabPageStandardInput.TabIndex = 2
        Me.TabPageStandardInput.Text = "Standard Input"
        Me.TabPageStandardInput.UseVisualStyleBackColor = True
        '
        'TabPageCustomInput
        '
        Me.TabPageCustomInput.Location = New System.Drawing.Point(4, 22)
        Me.TabPageCustomInput.Name = "TabPageCustomInput"
        Me.TabPageCustomInput.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageCustomInput.Size = New System.Drawing.Size(557, 562)
        Me.TabPageCustomInput.TabIndex = 3
        Me.TabPageCustomInput.Text = "Custom Input"
        Me.TabPageCustomInput.UseVisualStyleBackColor = True
        '
        'TabPageQueuePhrases
        '
        Me.TabPageQueuePhrases.Location = New System.Drawing.Point(4, 22)
        Me.TabPageQueuePhrases.Name = "TabPageQueuePhrases"
        Me.TabPageQueuePhrases.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageQueuePhrases.Size = New System.Drawing.Size(557, 562)
        Me.TabPageQueuePhrases.TabIndex = 4
        Me.TabPageQueuePhrases.Text = "Dialog Phrases"
        Me.TabPageQueuePhrases.UseVisualStyleBackColor = True
        '
        'TabPagePhraseCatalog
        '
        Me.TabPagePhraseCatalog.Controls.Add(Me.PanelPhraseCatalog)
        Me.TabPagePhraseCatalog.Location = New System.Drawing.Point(4, 22)
        Me.TabPagePhraseCatalog.Name = "TabPagePhraseCatalog"
        Me.TabPagePhraseCatalog.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPagePhraseCatalog.Size = New System.Drawing.Size(557, 562)
        Me.TabPagePhraseCatalog.TabIndex = 5
        Me.TabPagePhraseCatalog.Text = "Phrase Catalog"
        Me.TabPagePhraseCatalog.UseVisualStyleBackColor = True
        '
        'PanelPhraseCatalog
        '
        Me.PanelPhraseCatalog.Controls.Add(Me.DataGridViewPhraseCatalog)
        Me.PanelPhraseCatalog.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelPhraseCatalog.Location = New System.Drawing.Point(3, 3)
        Me.PanelPhraseCatalog.Name = "PanelPhraseCatalog"
        Me.PanelPhraseCatalog.Padding = New System.Windows.Forms.Padding(6)
        Me.PanelPhraseCatalog.Size = New System.Drawing.Size(551, 556)
        Me.PanelPhraseCatalog.TabIndex = 0
        '
        'DataGridViewPhraseCatalog
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewPhraseCatalog.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle5
        Me.DataGridViewPhraseCatalog.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewPhraseCatalog.DefaultCellStyle = DataGridViewCellStyle6
        Me.DataGridViewPhraseCatalog.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridViewPhraseCatalog.Location = New System.Drawing.Point(6, 6)
        Me.DataGridViewPhraseCatalog.Name = "DataGridViewPhraseCatalog"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle7.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle7.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewPhraseCatalog.RowHeadersDefaultCellStyle = DataGridViewCellStyle7
        Me.DataGridViewPhraseCatalog.Size = New System.Drawing.Size(539, 544)
        Me.DataGridViewPhraseCatalog.TabIndex = 0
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
        Me.TableLayoutPanelDataButtons.Location = New System.Drawing.Point(3, 601)
        Me.TableLayoutPanelDataButtons.Name = "TableLayoutPanelDataButtons"
        Me.TableLayoutPanelDataButtons.RowCount = 1
        Me.TableLayoutPanelDataButtons.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelDataButtons.Size = New System.Drawing.Size(1147, 34)
        Me.TableLayoutPanelDataButtons.TabIndex = 1
        '
        'ButtonReject
        '
        Me.ButtonReject.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.ButtonReject.Location = New System.Drawing.Point(535, 8)
        Me.ButtonReject.Name = "ButtonReject"
        Me.ButtonReject.Size = New System.Drawing.Size(75, 23)
        Me.ButtonReject.TabIndex = 1
        Me.ButtonReject.Text = "Reject"
        Me.ButtonReject.UseVisualStyleBackColor = True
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
        Me.TableLayoutPanelFormButtons.Location = New System.Drawing.Point(613, 0)
        Me.TableLayoutPanelFormButtons.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanelFormButtons.Name = "TableLayoutPanelFormButtons"
        Me.TableLayoutPanelFormButtons.RowCount = 1
        Me.TableLayoutPanelFormButtons.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelFormButtons.Size = New System.Drawing.Size(534, 34)
        Me.TableLayoutPanelFormButtons.TabIndex = 2
        '
        'ButtonRefresh
        '
        Me.ButtonRefresh.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButtonRefresh.Location = New System.Drawing.Point(3, 8)
        Me.ButtonRefresh.Name = "ButtonRefresh"
        Me.ButtonRefresh.Size = New System.Drawing.Size(75, 23)
        Me.ButtonRefresh.TabIndex = 0
        Me.ButtonRefresh.Text = "Refresh"
        Me.ButtonRefresh.UseVisualStyleBackColor = True
        '
        'ButtonClose
        '
        Me.ButtonClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonClose.Location = New System.Drawing.Point(417, 8)
        Me.ButtonClose.Name = "ButtonClose"
        Me.ButtonClose.Size = New System.Drawing.Size(75, 23)
        Me.ButtonClose.TabIndex = 1
        Me.ButtonClose.Text = "Close"
        Me.ButtonClose.UseVisualStyleBackColor = True
        '
        'ButtonHelp
        '
        Me.ButtonHelp.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButtonHelp.Image = My.Resources.Resources.Help_16
        Me.ButtonHelp.Location = New System.Drawing.Point(498, 8)
        Me.ButtonHelp.Name = "ButtonHelp"
        Me.ButtonHelp.Size = New System.Drawing.Size(27, 23)
        Me.ButtonHelp.TabIndex = 2
        Me.ButtonHelp.UseVisualStyleBackColor = True
        '
        'ButtonAccept
        '
        Me.ButtonAccept.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonAccept.Location = New System.Drawing.Point(454, 8)
        Me.ButtonAccept.Name = "ButtonAccept"
        Me.ButtonAccept.Size = New System.Drawing.Size(75, 23)
        Me.ButtonAccept.TabIndex = 0
        Me.ButtonAccept.Text = "Accept"
        Me.ButtonAccept.UseVisualStyleBackColor = True
        '
        'ManageQueuesForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.ClientSize = New System.Drawing.Size(1153, 660)
        Me.Controls.Add(Me.TableLayoutPanelMain)
        Me.Controls.Add(Me.StatusStrip1)
        Me.DoubleBuffered = True
        Me.Name = "ManageQueuesForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.WindowsDefaultBounds
        Me.Text = "ManageQueuesForm"
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.TableLayoutPanelMain.ResumeLayout(False)
        Me.SplitContainerMain.Panel1.ResumeLayout(False)
        Me.SplitContainerMain.Panel2.ResumeLayout(False)
        CType(Me.SplitContainerMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerMain.ResumeLayout(False)
        Me.TabControlQueues.ResumeLayout(False)
        Me.TabPageQueues.ResumeLayout(False)
        CType(Me.DataGridViewQueues, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControlQueueSettings.ResumeLayout(False)
        Me.TabPageSettings.ResumeLayout(False)
        Me.TabPageSettings.PerformLayout()
        Me.TableLayoutPanelSettings.ResumeLayout(False)
        Me.TableLayoutPanelSettings.PerformLayout()
        Me.PanelHoldAudio.ResumeLayout(False)
        Me.PanelHoldAudio.PerformLayout()
        Me.GroupBoxHoldAudio.ResumeLayout(False)
        Me.GroupBoxHoldAudio.PerformLayout()
        Me.TableLayoutPanelHoldAudio.ResumeLayout(False)
        Me.TableLayoutPanelHoldAudio.PerformLayout()
        Me.PanelOverflowSettings.ResumeLayout(False)
        Me.PanelOverflowSettings.PerformLayout()
        Me.GroupBoxOverflowSettings.ResumeLayout(False)
        Me.GroupBoxOverflowSettings.PerformLayout()
        Me.TableLayoutPanelOverflowSettings.ResumeLayout(False)
        Me.TableLayoutPanelOverflowSettings.PerformLayout()
        CType(Me.NumericUpDownOverflowWaitTime, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDownOverflowCallsWaiting, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDownOverflowPriority, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelTTSSettings.ResumeLayout(False)
        Me.PanelTTSSettings.PerformLayout()
        Me.GroupBoxTTSSettings.ResumeLayout(False)
        Me.GroupBoxTTSSettings.PerformLayout()
        Me.TableLayoutPanelTTSSettings.ResumeLayout(False)
        Me.TableLayoutPanelTTSSettings.PerformLayout()
        Me.TableLayoutPanelTTSChannelWait.ResumeLayout(False)
        Me.TableLayoutPanelTTSChannelWait.PerformLayout()
        CType(Me.NumericUpDownTTSChannelWait, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanelTTSEnabled.ResumeLayout(False)
        Me.TableLayoutPanelTTSEnabled.PerformLayout()
        Me.TableLayoutPanelTTSLanguageID.ResumeLayout(False)
        Me.TableLayoutPanelTTSLanguageID.PerformLayout()
        Me.TableLayoutPanelPrimaryTeamName.ResumeLayout(False)
        Me.TableLayoutPanelPrimaryTeamName.PerformLayout()
        Me.TableLayoutPanelOverflowTeamName.ResumeLayout(False)
        Me.TableLayoutPanelOverflowTeamName.PerformLayout()
        Me.PanelRestrictions.ResumeLayout(False)
        Me.PanelRestrictions.PerformLayout()
        Me.GroupBoxRestrictions.ResumeLayout(False)
        Me.GroupBoxRestrictions.PerformLayout()
        Me.TableLayoutPanelRestrictions.ResumeLayout(False)
        Me.TableLayoutPanelRestrictions.PerformLayout()
        CType(Me.NumericUpDownMaxCallsWaiting, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPagePhraseCatalog.ResumeLayout(False)
        Me.PanelPhraseCatalog.ResumeLayout(False)
        CType(Me.DataGridViewPhraseCatalog, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanelDataButtons.ResumeLayout(False)
        Me.TableLayoutPanelFormButtons.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
