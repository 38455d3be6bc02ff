Partial Class ColumnsForm
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.CheckBoxColumnTeamID = New System.Windows.Forms.CheckBox()
        Me.TextBoxColumnTeamID = New System.Windows.Forms.TextBox()
        Me.TabControlColumns = New System.Windows.Forms.TabControl()
        Me.TabPageColumnsCallQueue = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanelCallQueueColumns = New System.Windows.Forms.TableLayoutPanel()
        Me.CheckBoxColumnCallType = New System.Windows.Forms.CheckBox()
        Me.CheckBoxColumnUser9 = New System.Windows.Forms.CheckBox()
        Me.TextBoxColumnUser9 = New System.Windows.Forms.TextBox()
        Me.CheckBoxColumnUser8 = New System.Windows.Forms.CheckBox()
        Me.TextBoxColumnUser0 = New System.Windows.Forms.TextBox()
        Me.CheckBoxColumnUser7 = New System.Windows.Forms.CheckBox()
        Me.CheckBoxColumnUser6 = New System.Windows.Forms.CheckBox()
        Me.TextBoxColumnUser8 = New System.Windows.Forms.TextBox()
        Me.CheckBoxColumnUser5 = New System.Windows.Forms.CheckBox()
        Me.CheckBoxColumnUser0 = New System.Windows.Forms.CheckBox()
        Me.CheckBoxColumnUser4 = New System.Windows.Forms.CheckBox()
        Me.CheckBoxColumnUser3 = New System.Windows.Forms.CheckBox()
        Me.TextBoxColumnUser7 = New System.Windows.Forms.TextBox()
        Me.CheckBoxColumnUser2 = New System.Windows.Forms.CheckBox()
        Me.TextBoxColumnNotes = New System.Windows.Forms.TextBox()
        Me.TextBoxColumnUser6 = New System.Windows.Forms.TextBox()
        Me.TextBoxColumnUser5 = New System.Windows.Forms.TextBox()
        Me.chkColumnStartTime = New System.Windows.Forms.CheckBox()
        Me.CheckBoxColumnNotes = New System.Windows.Forms.CheckBox()
        Me.TextBoxColumnUser4 = New System.Windows.Forms.TextBox()
        Me.TextBoxColumnUser3 = New System.Windows.Forms.TextBox()
        Me.TextBoxColumnUser2 = New System.Windows.Forms.TextBox()
        Me.TextBoxColumnStartTime = New System.Windows.Forms.TextBox()
        Me.TextBoxColumnUser1 = New System.Windows.Forms.TextBox()
        Me.CheckBoxColumnUser1 = New System.Windows.Forms.CheckBox()
        Me.CheckBoxColumnQueueID = New System.Windows.Forms.CheckBox()
        Me.TextBoxColumnQueueID = New System.Windows.Forms.TextBox()
        Me.TextBoxColumnDestination = New System.Windows.Forms.TextBox()
        Me.CheckBoxColumnDestination = New System.Windows.Forms.CheckBox()
        Me.CheckBoxColumnQueueName = New System.Windows.Forms.CheckBox()
        Me.TextBoxColumnQueueName = New System.Windows.Forms.TextBox()
        Me.CheckBoxColumnTeamName = New System.Windows.Forms.CheckBox()
        Me.CheckBoxColumnAgentName = New System.Windows.Forms.CheckBox()
        Me.CheckBoxColumnAgentID = New System.Windows.Forms.CheckBox()
        Me.CheckBoxColumnSelection = New System.Windows.Forms.CheckBox()
        Me.CheckBoxColumnIdentification = New System.Windows.Forms.CheckBox()
        Me.CheckBoxColumnCallbackNumber = New System.Windows.Forms.CheckBox()
        Me.CheckBoxColumnDNIS = New System.Windows.Forms.CheckBox()
        Me.CheckBoxColumnANI = New System.Windows.Forms.CheckBox()
        Me.CheckBoxColumnStatusDuration = New System.Windows.Forms.CheckBox()
        Me.CheckBoxColumnDuration = New System.Windows.Forms.CheckBox()
        Me.CheckBoxColumnPriority = New System.Windows.Forms.CheckBox()
        Me.CheckBoxColumnStatus = New System.Windows.Forms.CheckBox()
        Me.TextBoxColumnTeamName = New System.Windows.Forms.TextBox()
        Me.TextBoxColumnAgentName = New System.Windows.Forms.TextBox()
        Me.TextBoxColumnAgentID = New System.Windows.Forms.TextBox()
        Me.TextBoxColumnSelection = New System.Windows.Forms.TextBox()
        Me.TextBoxColumnIdentification = New System.Windows.Forms.TextBox()
        Me.TextBoxColumnCallbackNumber = New System.Windows.Forms.TextBox()
        Me.TextBoxColumnDNIS = New System.Windows.Forms.TextBox()
        Me.TextBoxColumnANI = New System.Windows.Forms.TextBox()
        Me.TextBoxColumnStatusDuration = New System.Windows.Forms.TextBox()
        Me.TextBoxColumnDuration = New System.Windows.Forms.TextBox()
        Me.TextBoxColumnPriority = New System.Windows.Forms.TextBox()
        Me.TextBoxColumnStatus = New System.Windows.Forms.TextBox()
        Me.TextBoxColumnCallType = New System.Windows.Forms.TextBox()
        Me.TabPageColumnsAgentStatus = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.CheckBoxColumnAgentStartTime = New System.Windows.Forms.CheckBox()
        Me.TextBoxColumnAgentBusyReason = New System.Windows.Forms.TextBox()
        Me.CheckBoxColumnAgentStatus = New System.Windows.Forms.CheckBox()
        Me.TextBoxColumnAgentBusyCode = New System.Windows.Forms.TextBox()
        Me.CheckBoxColumnAgentBusyReason = New System.Windows.Forms.CheckBox()
        Me.TextBoxColumnAgentAgentPhone = New System.Windows.Forms.TextBox()
        Me.TextBoxColumnAgentAgentName = New System.Windows.Forms.TextBox()
        Me.TextBoxColumnAgentStartTime = New System.Windows.Forms.TextBox()
        Me.CheckBoxColumnAgentDuration = New System.Windows.Forms.CheckBox()
        Me.TextBoxColumnAgentAgentID = New System.Windows.Forms.TextBox()
        Me.CheckBoxColumnAgentAgentID = New System.Windows.Forms.CheckBox()
        Me.TextBoxColumnAgentDuration = New System.Windows.Forms.TextBox()
        Me.CheckBoxColumnAgentBusyCode = New System.Windows.Forms.CheckBox()
        Me.TextBoxColumnAgentStatus = New System.Windows.Forms.TextBox()
        Me.CheckBoxColumnAgentAgentName = New System.Windows.Forms.CheckBox()
        Me.CheckBoxColumnAgentAgentPhone = New System.Windows.Forms.CheckBox()
        Me.ButtonOK = New System.Windows.Forms.Button()
        Me.ButtonCancel = New System.Windows.Forms.Button()
        Me.ButtonHelp = New System.Windows.Forms.Button()
        Me.CheckBoxColumnCallRecStatus = New System.Windows.Forms.CheckBox()
        Me.TextBoxColumnCallRecStatus = New System.Windows.Forms.TextBox()
        Me.TabControlColumns.SuspendLayout()
        Me.TabPageColumnsCallQueue.SuspendLayout()
        Me.TableLayoutPanelCallQueueColumns.SuspendLayout()
        Me.TabPageColumnsAgentStatus.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'CheckBoxColumnTeamID
        '
        Me.CheckBoxColumnTeamID.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.CheckBoxColumnTeamID.AutoSize = True
        Me.CheckBoxColumnTeamID.Location = New System.Drawing.Point(18, 352)
        Me.CheckBoxColumnTeamID.Name = "CheckBoxColumnTeamID"
        Me.CheckBoxColumnTeamID.Size = New System.Drawing.Size(67, 17)
        Me.CheckBoxColumnTeamID.TabIndex = 26
        Me.CheckBoxColumnTeamID.Text = "Team ID"
        Me.CheckBoxColumnTeamID.UseVisualStyleBackColor = True
        '
        'TextBoxColumnTeamID
        '
        Me.TextBoxColumnTeamID.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxColumnTeamID.Location = New System.Drawing.Point(131, 351)
        Me.TextBoxColumnTeamID.MinimumSize = New System.Drawing.Size(112, 20)
        Me.TextBoxColumnTeamID.Name = "TextBoxColumnTeamID"
        Me.TextBoxColumnTeamID.Size = New System.Drawing.Size(112, 20)
        Me.TextBoxColumnTeamID.TabIndex = 27
        '
        'TabControlColumns
        '
        Me.TabControlColumns.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControlColumns.Controls.Add(Me.TabPageColumnsCallQueue)
        Me.TabControlColumns.Controls.Add(Me.TabPageColumnsAgentStatus)
        Me.TabControlColumns.Location = New System.Drawing.Point(12, 12)
        Me.TabControlColumns.Name = "TabControlColumns"
        Me.TabControlColumns.SelectedIndex = 0
        Me.TabControlColumns.Size = New System.Drawing.Size(518, 455)
        Me.TabControlColumns.TabIndex = 3
        '
        'TabPageColumnsCallQueue
        '
        Me.TabPageColumnsCallQueue.BackColor = System.Drawing.Color.Transparent
        Me.TabPageColumnsCallQueue.Controls.Add(Me.TableLayoutPanelCallQueueColumns)
        Me.TabPageColumnsCallQueue.Location = New System.Drawing.Point(4, 22)
        Me.TabPageColumnsCallQueue.Name = "TabPageColumnsCallQueue"
        Me.TabPageColumnsCallQueue.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageColumnsCallQueue.Size = New System.Drawing.Size(510, 429)
        Me.TabPageColumnsCallQueue.TabIndex = 0
        Me.TabPageColumnsCallQueue.Text = "Call Queue"
        Me.TabPageColumnsCallQueue.UseVisualStyleBackColor = True
        '
        'TableLayoutPanelCallQueueColumns
        '
        Me.TableLayoutPanelCallQueueColumns.AutoSize = True
        Me.TableLayoutPanelCallQueueColumns.ColumnCount = 5
        Me.TableLayoutPanelCallQueueColumns.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanelCallQueueColumns.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanelCallQueueColumns.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanelCallQueueColumns.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanelCallQueueColumns.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanelCallQueueColumns.Controls.Add(Me.CheckBoxColumnCallType, 0, 1)
        Me.TableLayoutPanelCallQueueColumns.Controls.Add(Me.TextBoxColumnNotes, 4, 3)
        Me.TableLayoutPanelCallQueueColumns.Controls.Add(Me.chkColumnStartTime, 0, 0)
        Me.TableLayoutPanelCallQueueColumns.Controls.Add(Me.CheckBoxColumnNotes, 3, 3)
        Me.TableLayoutPanelCallQueueColumns.Controls.Add(Me.TextBoxColumnStartTime, 1, 0)
        Me.TableLayoutPanelCallQueueColumns.Controls.Add(Me.CheckBoxColumnQueueID, 3, 0)
        Me.TableLayoutPanelCallQueueColumns.Controls.Add(Me.TextBoxColumnQueueID, 4, 0)
        Me.TableLayoutPanelCallQueueColumns.Controls.Add(Me.TextBoxColumnDestination, 4, 2)
        Me.TableLayoutPanelCallQueueColumns.Controls.Add(Me.CheckBoxColumnDestination, 3, 2)
        Me.TableLayoutPanelCallQueueColumns.Controls.Add(Me.CheckBoxColumnQueueName, 3, 1)
        Me.TableLayoutPanelCallQueueColumns.Controls.Add(Me.TextBoxColumnQueueName, 4, 1)
        Me.TableLayoutPanelCallQueueColumns.Controls.Add(Me.CheckBoxColumnTeamName, 0, 14)
        Me.TableLayoutPanelCallQueueColumns.Controls.Add(Me.CheckBoxColumnTeamID, 0, 13)
        Me.TableLayoutPanelCallQueueColumns.Controls.Add(Me.CheckBoxColumnAgentName, 0, 12)
        Me.TableLayoutPanelCallQueueColumns.Controls.Add(Me.CheckBoxColumnAgentID, 0, 11)
        Me.TableLayoutPanelCallQueueColumns.Controls.Add(Me.CheckBoxColumnSelection, 0, 10)
        Me.TableLayoutPanelCallQueueColumns.Controls.Add(Me.CheckBoxColumnIdentification, 0, 9)
        Me.TableLayoutPanelCallQueueColumns.Controls.Add(Me.CheckBoxColumnCallbackNumber, 0, 8)
        Me.TableLayoutPanelCallQueueColumns.Controls.Add(Me.CheckBoxColumnDNIS, 0, 7)
        Me.TableLayoutPanelCallQueueColumns.Controls.Add(Me.CheckBoxColumnANI, 0, 6)
        Me.TableLayoutPanelCallQueueColumns.Controls.Add(Me.CheckBoxColumnStatusDuration, 0, 5)
        Me.TableLayoutPanelCallQueueColumns.Controls.Add(Me.CheckBoxColumnDuration, 0, 4)
        Me.TableLayoutPanelCallQueueColumns.Controls.Add(Me.CheckBoxColumnPriority, 0, 3)
        Me.TableLayoutPanelCallQueueColumns.Controls.Add(Me.CheckBoxColumnStatus, 0, 2)
        Me.TableLayoutPanelCallQueueColumns.Controls.Add(Me.TextBoxColumnTeamName, 1, 14)
        Me.TableLayoutPanelCallQueueColumns.Controls.Add(Me.TextBoxColumnTeamID, 1, 13)
        Me.TableLayoutPanelCallQueueColumns.Controls.Add(Me.TextBoxColumnAgentName, 1, 12)
        Me.TableLayoutPanelCallQueueColumns.Controls.Add(Me.TextBoxColumnAgentID, 1, 11)
        Me.TableLayoutPanelCallQueueColumns.Controls.Add(Me.TextBoxColumnSelection, 1, 10)
        Me.TableLayoutPanelCallQueueColumns.Controls.Add(Me.TextBoxColumnIdentification, 1, 9)
        Me.TableLayoutPanelCallQueueColumns.Controls.Add(Me.TextBoxColumnCallbackNumber, 1, 8)
        Me.TableLayoutPanelCallQueueColumns.Controls.Add(Me.TextBoxColumnDNIS, 1, 7)
        Me.TableLayoutPanelCallQueueColumns.Controls.Add(Me.TextBoxColumnANI, 1, 6)
        Me.TableLayoutPanelCallQueueColumns.Controls.Add(Me.TextBoxColumnStatusDuration, 1, 5)
        Me.TableLayoutPanelCallQueueColumns.Controls.Add(Me.TextBoxColumnDuration, 1, 4)
        Me.TableLayoutPanelCallQueueColumns.Controls.Add(Me.TextBoxColumnPriority, 1, 3)
        Me.TableLayoutPanelCallQueueColumns.Controls.Add(Me.TextBoxColumnStatus, 1, 2)
        Me.TableLayoutPanelCallQueueColumns.Controls.Add(Me.TextBoxColumnCallType, 1, 1)
        Me.TableLayoutPanelCallQueueColumns.Controls.Add(Me.CheckBoxColumnUser9, 3, 14)
        Me.TableLayoutPanelCallQueueColumns.Controls.Add(Me.CheckBoxColumnUser8, 3, 13)
        Me.TableLayoutPanelCallQueueColumns.Controls.Add(Me.CheckBoxColumnUser7, 3, 12)
        Me.TableLayoutPanelCallQueueColumns.Controls.Add(Me.CheckBoxColumnUser6, 3, 11)
        Me.TableLayoutPanelCallQueueColumns.Controls.Add(Me.CheckBoxColumnUser5, 3, 10)
        Me.TableLayoutPanelCallQueueColumns.Controls.Add(Me.CheckBoxColumnUser4, 3, 9)
        Me.TableLayoutPanelCallQueueColumns.Controls.Add(Me.CheckBoxColumnUser3, 3, 8)
        Me.TableLayoutPanelCallQueueColumns.Controls.Add(Me.CheckBoxColumnUser2, 3, 7)
        Me.TableLayoutPanelCallQueueColumns.Controls.Add(Me.CheckBoxColumnUser1, 3, 6)
        Me.TableLayoutPanelCallQueueColumns.Controls.Add(Me.CheckBoxColumnUser0, 3, 5)
        Me.TableLayoutPanelCallQueueColumns.Controls.Add(Me.TextBoxColumnUser9, 4, 14)
        Me.TableLayoutPanelCallQueueColumns.Controls.Add(Me.TextBoxColumnUser8, 4, 13)
        Me.TableLayoutPanelCallQueueColumns.Controls.Add(Me.TextBoxColumnUser7, 4, 12)
        Me.TableLayoutPanelCallQueueColumns.Controls.Add(Me.TextBoxColumnUser6, 4, 11)
        Me.TableLayoutPanelCallQueueColumns.Controls.Add(Me.TextBoxColumnUser5, 4, 10)
        Me.TableLayoutPanelCallQueueColumns.Controls.Add(Me.TextBoxColumnUser4, 4, 9)
        Me.TableLayoutPanelCallQueueColumns.Controls.Add(Me.TextBoxColumnUser3, 4, 8)
        Me.TableLayoutPanelCallQueueColumns.Controls.Add(Me.TextBoxColumnUser2, 4, 7)
        Me.TableLayoutPanelCallQueueColumns.Controls.Add(Me.TextBoxColumnUser1, 4, 6)
        Me.TableLayoutPanelCallQueueColumns.Controls.Add(Me.TextBoxColumnUser0, 4, 5)
        Me.TableLayoutPanelCallQueueColumns.Controls.Add(Me.CheckBoxColumnCallRecStatus, 3, 4)
        Me.TableLayoutPanelCallQueueColumns.Controls.Add(Me.TextBoxColumnCallRecStatus, 4, 4)
        Me.TableLayoutPanelCallQueueColumns.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelCallQueueColumns.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanelCallQueueColumns.Name = "TableLayoutPanelCallQueueColumns"
        Me.TableLayoutPanelCallQueueColumns.Padding = New System.Windows.Forms.Padding(15, 10, 15, 10)
        Me.TableLayoutPanelCallQueueColumns.RowCount = 16
        Me.TableLayoutPanelCallQueueColumns.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelCallQueueColumns.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelCallQueueColumns.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelCallQueueColumns.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelCallQueueColumns.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelCallQueueColumns.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelCallQueueColumns.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelCallQueueColumns.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelCallQueueColumns.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelCallQueueColumns.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelCallQueueColumns.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelCallQueueColumns.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelCallQueueColumns.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelCallQueueColumns.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelCallQueueColumns.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelCallQueueColumns.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelCallQueueColumns.Size = New System.Drawing.Size(504, 423)
        Me.TableLayoutPanelCallQueueColumns.TabIndex = 0
        '
        'CheckBoxColumnCallType
        '
        Me.CheckBoxColumnCallType.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.CheckBoxColumnCallType.AutoSize = True
        Me.CheckBoxColumnCallType.Location = New System.Drawing.Point(18, 40)
        Me.CheckBoxColumnCallType.Name = "CheckBoxColumnCallType"
        Me.CheckBoxColumnCallType.Size = New System.Drawing.Size(70, 17)
        Me.CheckBoxColumnCallType.TabIndex = 2
        Me.CheckBoxColumnCallType.Text = "Call Type"
        Me.CheckBoxColumnCallType.UseVisualStyleBackColor = True
        '
        'CheckBoxColumnUser9
        '
        Me.CheckBoxColumnUser9.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.CheckBoxColumnUser9.AutoSize = True
        Me.CheckBoxColumnUser9.Location = New System.Drawing.Point(279, 378)
        Me.CheckBoxColumnUser9.Name = "CheckBoxColumnUser9"
        Me.CheckBoxColumnUser9.Size = New System.Drawing.Size(82, 17)
        Me.CheckBoxColumnUser9.TabIndex = 58
        Me.CheckBoxColumnUser9.Text = "User Field 9"
        Me.CheckBoxColumnUser9.UseVisualStyleBackColor = True
        '
        'TextBoxColumnUser9
        '
        Me.TextBoxColumnUser9.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxColumnUser9.Location = New System.Drawing.Point(374, 377)
        Me.TextBoxColumnUser9.MinimumSize = New System.Drawing.Size(112, 20)
        Me.TextBoxColumnUser9.Name = "TextBoxColumnUser9"
        Me.TextBoxColumnUser9.Size = New System.Drawing.Size(112, 20)
        Me.TextBoxColumnUser9.TabIndex = 59
        '
        'CheckBoxColumnUser8
        '
        Me.CheckBoxColumnUser8.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.CheckBoxColumnUser8.AutoSize = True
        Me.CheckBoxColumnUser8.Location = New System.Drawing.Point(279, 352)
        Me.CheckBoxColumnUser8.Name = "CheckBoxColumnUser8"
        Me.CheckBoxColumnUser8.Size = New System.Drawing.Size(82, 17)
        Me.CheckBoxColumnUser8.TabIndex = 56
        Me.CheckBoxColumnUser8.Text = "User Field 8"
        Me.CheckBoxColumnUser8.UseVisualStyleBackColor = True
        '
        'TextBoxColumnUser0
        '
        Me.TextBoxColumnUser0.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxColumnUser0.Location = New System.Drawing.Point(374, 143)
        Me.TextBoxColumnUser0.MinimumSize = New System.Drawing.Size(112, 20)
        Me.TextBoxColumnUser0.Name = "TextBoxColumnUser0"
        Me.TextBoxColumnUser0.Size = New System.Drawing.Size(112, 20)
        Me.TextBoxColumnUser0.TabIndex = 41
        '
        'CheckBoxColumnUser7
        '
        Me.CheckBoxColumnUser7.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.CheckBoxColumnUser7.AutoSize = True
        Me.CheckBoxColumnUser7.Location = New System.Drawing.Point(279, 326)
        Me.CheckBoxColumnUser7.Name = "CheckBoxColumnUser7"
        Me.CheckBoxColumnUser7.Size = New System.Drawing.Size(82, 17)
        Me.CheckBoxColumnUser7.TabIndex = 54
        Me.CheckBoxColumnUser7.Text = "User Field 7"
        Me.CheckBoxColumnUser7.UseVisualStyleBackColor = True
        '
        'CheckBoxColumnUser6
        '
        Me.CheckBoxColumnUser6.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.CheckBoxColumnUser6.AutoSize = True
        Me.CheckBoxColumnUser6.Location = New System.Drawing.Point(279, 300)
        Me.CheckBoxColumnUser6.Name = "CheckBoxColumnUser6"
        Me.CheckBoxColumnUser6.Size = New System.Drawing.Size(82, 17)
        Me.CheckBoxColumnUser6.TabIndex = 52
        Me.CheckBoxColumnUser6.Text = "User Field 6"
        Me.CheckBoxColumnUser6.UseVisualStyleBackColor = True
        '
        'TextBoxColumnUser8
        '
        Me.TextBoxColumnUser8.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxColumnUser8.Location = New System.Drawing.Point(374, 351)
        Me.TextBoxColumnUser8.MinimumSize = New System.Drawing.Size(112, 20)
        Me.TextBoxColumnUser8.Name = "TextBoxColumnUser8"
        Me.TextBoxColumnUser8.Size = New System.Drawing.Size(112, 20)
        Me.TextBoxColumnUser8.TabIndex = 57
        '
        'CheckBoxColumnUser5
        '
        Me.CheckBoxColumnUser5.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.CheckBoxColumnUser5.AutoSize = True
        Me.CheckBoxColumnUser5.Location = New System.Drawing.Point(279, 274)
        Me.CheckBoxColumnUser5.Name = "CheckBoxColumnUser5"
        Me.CheckBoxColumnUser5.Size = New System.Drawing.Size(82, 17)
        Me.CheckBoxColumnUser5.TabIndex = 50
        Me.CheckBoxColumnUser5.Text = "User Field 5"
        Me.CheckBoxColumnUser5.UseVisualStyleBackColor = True
        '
        'CheckBoxColumnUser0
        '
        Me.CheckBoxColumnUser0.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.CheckBoxColumnUser0.AutoSize = True
        Me.CheckBoxColumnUser0.Location = New System.Drawing.Point(279, 144)
        Me.CheckBoxColumnUser0.Name = "CheckBoxColumnUser0"
        Me.CheckBoxColumnUser0.Size = New System.Drawing.Size(82, 17)
        Me.CheckBoxColumnUser0.TabIndex = 40
        Me.CheckBoxColumnUser0.Text = "User Field 0"
        Me.CheckBoxColumnUser0.UseVisualStyleBackColor = True
        '
        'CheckBoxColumnUser4
        '
        Me.CheckBoxColumnUser4.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.CheckBoxColumnUser4.AutoSize = True
        Me.CheckBoxColumnUser4.Location = New System.Drawing.Point(279, 248)
        Me.CheckBoxColumnUser4.Name = "CheckBoxColumnUser4"
        Me.CheckBoxColumnUser4.Size = New System.Drawing.Size(82, 17)
        Me.CheckBoxColumnUser4.TabIndex = 48
        Me.CheckBoxColumnUser4.Text = "User Field 4"
        Me.CheckBoxColumnUser4.UseVisualStyleBackColor = True
        '
        'CheckBoxColumnUser3
        '
        Me.CheckBoxColumnUser3.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.CheckBoxColumnUser3.AutoSize = True
        Me.CheckBoxColumnUser3.Location = New System.Drawing.Point(279, 222)
        Me.CheckBoxColumnUser3.Name = "CheckBoxColumnUser3"
        Me.CheckBoxColumnUser3.Size = New System.Drawing.Size(82, 17)
        Me.CheckBoxColumnUser3.TabIndex = 46
        Me.CheckBoxColumnUser3.Text = "User Field 3"
        Me.CheckBoxColumnUser3.UseVisualStyleBackColor = True
        '
        'TextBoxColumnUser7
        '
        Me.TextBoxColumnUser7.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxColumnUser7.Location = New System.Drawing.Point(374, 325)
        Me.TextBoxColumnUser7.MinimumSize = New System.Drawing.Size(112, 20)
        Me.TextBoxColumnUser7.Name = "TextBoxColumnUser7"
        Me.TextBoxColumnUser7.Size = New System.Drawing.Size(112, 20)
        Me.TextBoxColumnUser7.TabIndex = 55
        '
        'CheckBoxColumnUser2
        '
        Me.CheckBoxColumnUser2.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.CheckBoxColumnUser2.AutoSize = True
        Me.CheckBoxColumnUser2.Location = New System.Drawing.Point(279, 196)
        Me.CheckBoxColumnUser2.Name = "CheckBoxColumnUser2"
        Me.CheckBoxColumnUser2.Size = New System.Drawing.Size(82, 17)
        Me.CheckBoxColumnUser2.TabIndex = 44
        Me.CheckBoxColumnUser2.Text = "User Field 2"
        Me.CheckBoxColumnUser2.UseVisualStyleBackColor = True
        '
        'TextBoxColumnNotes
        '
        Me.TextBoxColumnNotes.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxColumnNotes.Location = New System.Drawing.Point(374, 91)
        Me.TextBoxColumnNotes.MinimumSize = New System.Drawing.Size(112, 20)
        Me.TextBoxColumnNotes.Name = "TextBoxColumnNotes"
        Me.TextBoxColumnNotes.Size = New System.Drawing.Size(112, 20)
        Me.TextBoxColumnNotes.TabIndex = 37
        '
        'TextBoxColumnUser6
        '
        Me.TextBoxColumnUser6.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxColumnUser6.Location = New System.Drawing.Point(374, 299)
        Me.TextBoxColumnUser6.MinimumSize = New System.Drawing.Size(112, 20)
        Me.TextBoxColumnUser6.Name = "TextBoxColumnUser6"
        Me.TextBoxColumnUser6.Size = New System.Drawing.Size(112, 20)
        Me.TextBoxColumnUser6.TabIndex = 53
        '
        'TextBoxColumnUser5
        '
        Me.TextBoxColumnUser5.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxColumnUser5.Location = New System.Drawing.Point(374, 273)
        Me.TextBoxColumnUser5.MinimumSize = New System.Drawing.Size(112, 20)
        Me.TextBoxColumnUser5.Name = "TextBoxColumnUser5"
        Me.TextBoxColumnUser5.Size = New System.Drawing.Size(112, 20)
        Me.TextBoxColumnUser5.TabIndex = 51
        '
        'chkColumnStartTime
        '
        Me.chkColumnStartTime.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.chkColumnStartTime.AutoSize = True
        Me.chkColumnStartTime.Location = New System.Drawing.Point(18, 14)
        Me.chkColumnStartTime.Name = "chkColumnStartTime"
        Me.chkColumnStartTime.Size = New System.Drawing.Size(74, 17)
        Me.chkColumnStartTime.TabIndex = 0
        Me.chkColumnStartTime.Text = "Start Time"
        Me.chkColumnStartTime.UseVisualStyleBackColor = True
        '
        'CheckBoxColumnNotes
        '
        Me.CheckBoxColumnNotes.AutoSize = True
        Me.CheckBoxColumnNotes.Location = New System.Drawing.Point(279, 91)
        Me.CheckBoxColumnNotes.Name = "CheckBoxColumnNotes"
        Me.CheckBoxColumnNotes.Size = New System.Drawing.Size(54, 17)
        Me.CheckBoxColumnNotes.TabIndex = 36
        Me.CheckBoxColumnNotes.Text = "Notes"
        Me.CheckBoxColumnNotes.UseVisualStyleBackColor = True
        '
        'TextBoxColumnUser4
        '
        Me.TextBoxColumnUser4.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxColumnUser4.Location = New System.Drawing.Point(374, 247)
        Me.TextBoxColumnUser4.MinimumSize = New System.Drawing.Size(112, 20)
        Me.TextBoxColumnUser4.Name = "TextBoxColumnUser4"
        Me.TextBoxColumnUser4.Size = New System.Drawing.Size(112, 20)
        Me.TextBoxColumnUser4.TabIndex = 49
        '
        'TextBoxColumnUser3
        '
        Me.TextBoxColumnUser3.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxColumnUser3.Location = New System.Drawing.Point(374, 221)
        Me.TextBoxColumnUser3.MinimumSize = New System.Drawing.Size(112, 20)
        Me.TextBoxColumnUser3.Name = "TextBoxColumnUser3"
        Me.TextBoxColumnUser3.Size = New System.Drawing.Size(112, 20)
        Me.TextBoxColumnUser3.TabIndex = 47
        '
        'TextBoxColumnUser2
        '
        Me.TextBoxColumnUser2.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxColumnUser2.Location = New System.Drawing.Point(374, 195)
        Me.TextBoxColumnUser2.MinimumSize = New System.Drawing.Size(112, 20)
        Me.TextBoxColumnUser2.Name = "TextBoxColumnUser2"
        Me.TextBoxColumnUser2.Size = New System.Drawing.Size(112, 20)
        Me.TextBoxColumnUser2.TabIndex = 45
        '
        'TextBoxColumnStartTime
        '
        Me.TextBoxColumnStartTime.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxColumnStartTime.Location = New System.Drawing.Point(131, 13)
        Me.TextBoxColumnStartTime.MinimumSize = New System.Drawing.Size(112, 20)
        Me.TextBoxColumnStartTime.Name = "TextBoxColumnStartTime"
        Me.TextBoxColumnStartTime.Size = New System.Drawing.Size(112, 20)
        Me.TextBoxColumnStartTime.TabIndex = 1
        '
        'TextBoxColumnUser1
        '
        Me.TextBoxColumnUser1.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxColumnUser1.Location = New System.Drawing.Point(374, 169)
        Me.TextBoxColumnUser1.MinimumSize = New System.Drawing.Size(112, 20)
        Me.TextBoxColumnUser1.Name = "TextBoxColumnUser1"
        Me.TextBoxColumnUser1.Size = New System.Drawing.Size(112, 20)
        Me.TextBoxColumnUser1.TabIndex = 43
        '
        'CheckBoxColumnUser1
        '
        Me.CheckBoxColumnUser1.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.CheckBoxColumnUser1.AutoSize = True
        Me.CheckBoxColumnUser1.Location = New System.Drawing.Point(279, 170)
        Me.CheckBoxColumnUser1.Name = "CheckBoxColumnUser1"
        Me.CheckBoxColumnUser1.Size = New System.Drawing.Size(82, 17)
        Me.CheckBoxColumnUser1.TabIndex = 42
        Me.CheckBoxColumnUser1.Text = "User Field 1"
        Me.CheckBoxColumnUser1.UseVisualStyleBackColor = True
        '
        'CheckBoxColumnQueueID
        '
        Me.CheckBoxColumnQueueID.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.CheckBoxColumnQueueID.AutoSize = True
        Me.CheckBoxColumnQueueID.Location = New System.Drawing.Point(279, 14)
        Me.CheckBoxColumnQueueID.Name = "CheckBoxColumnQueueID"
        Me.CheckBoxColumnQueueID.Size = New System.Drawing.Size(72, 17)
        Me.CheckBoxColumnQueueID.TabIndex = 30
        Me.CheckBoxColumnQueueID.Text = "Queue ID"
        Me.CheckBoxColumnQueueID.UseVisualStyleBackColor = True
        '
        'TextBoxColumnQueueID
        '
        Me.TextBoxColumnQueueID.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxColumnQueueID.Location = New System.Drawing.Point(374, 13)
        Me.TextBoxColumnQueueID.MinimumSize = New System.Drawing.Size(112, 20)
        Me.TextBoxColumnQueueID.Name = "TextBoxColumnQueueID"
        Me.TextBoxColumnQueueID.Size = New System.Drawing.Size(112, 20)
        Me.TextBoxColumnQueueID.TabIndex = 31
        '
        'TextBoxColumnDestination
        '
        Me.TextBoxColumnDestination.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxColumnDestination.Location = New System.Drawing.Point(374, 65)
        Me.TextBoxColumnDestination.MinimumSize = New System.Drawing.Size(112, 20)
        Me.TextBoxColumnDestination.Name = "TextBoxColumnDestination"
        Me.TextBoxColumnDestination.Size = New System.Drawing.Size(112, 20)
        Me.TextBoxColumnDestination.TabIndex = 35
        '
        'CheckBoxColumnDestination
        '
        Me.CheckBoxColumnDestination.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.CheckBoxColumnDestination.AutoSize = True
        Me.CheckBoxColumnDestination.Location = New System.Drawing.Point(279, 66)
        Me.CheckBoxColumnDestination.Name = "CheckBoxColumnDestination"
        Me.CheckBoxColumnDestination.Size = New System.Drawing.Size(79, 17)
        Me.CheckBoxColumnDestination.TabIndex = 34
        Me.CheckBoxColumnDestination.Text = "Destination"
        Me.CheckBoxColumnDestination.UseVisualStyleBackColor = True
        '
        'CheckBoxColumnQueueName
        '
        Me.CheckBoxColumnQueueName.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.CheckBoxColumnQueueName.AutoSize = True
        Me.CheckBoxColumnQueueName.Location = New System.Drawing.Point(279, 40)
        Me.CheckBoxColumnQueueName.Name = "CheckBoxColumnQueueName"
        Me.CheckBoxColumnQueueName.Size = New System.Drawing.Size(89, 17)
        Me.CheckBoxColumnQueueName.TabIndex = 32
        Me.CheckBoxColumnQueueName.Text = "Queue Name"
        Me.CheckBoxColumnQueueName.UseVisualStyleBackColor = True
        '
        'TextBoxColumnQueueName
        '
        Me.TextBoxColumnQueueName.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxColumnQueueName.Location = New System.Drawing.Point(374, 39)
        Me.TextBoxColumnQueueName.MinimumSize = New System.Drawing.Size(112, 20)
        Me.TextBoxColumnQueueName.Name = "TextBoxColumnQueueName"
        Me.TextBoxColumnQueueName.Size = New System.Drawing.Size(112, 20)
        Me.TextBoxColumnQueueName.TabIndex = 33
        '
        'CheckBoxColumnTeamName
        '
        Me.CheckBoxColumnTeamName.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.CheckBoxColumnTeamName.AutoSize = True
        Me.CheckBoxColumnTeamName.Location = New System.Drawing.Point(18, 378)
        Me.CheckBoxColumnTeamName.Name = "CheckBoxColumnTeamName"
        Me.CheckBoxColumnTeamName.Size = New System.Drawing.Size(84, 17)
        Me.CheckBoxColumnTeamName.TabIndex = 28
        Me.CheckBoxColumnTeamName.Text = "Team Name"
        Me.CheckBoxColumnTeamName.UseVisualStyleBackColor = True
        '
        'CheckBoxColumnAgentName
        '
        Me.CheckBoxColumnAgentName.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.CheckBoxColumnAgentName.AutoSize = True
        Me.CheckBoxColumnAgentName.Location = New System.Drawing.Point(18, 326)
        Me.CheckBoxColumnAgentName.Name = "CheckBoxColumnAgentName"
        Me.CheckBoxColumnAgentName.Size = New System.Drawing.Size(85, 17)
        Me.CheckBoxColumnAgentName.TabIndex = 24
        Me.CheckBoxColumnAgentName.Text = "Agent Name"
        Me.CheckBoxColumnAgentName.UseVisualStyleBackColor = True
        '
        'CheckBoxColumnAgentID
        '
        Me.CheckBoxColumnAgentID.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.CheckBoxColumnAgentID.AutoSize = True
        Me.CheckBoxColumnAgentID.Location = New System.Drawing.Point(18, 300)
        Me.CheckBoxColumnAgentID.Name = "CheckBoxColumnAgentID"
        Me.CheckBoxColumnAgentID.Size = New System.Drawing.Size(68, 17)
        Me.CheckBoxColumnAgentID.TabIndex = 22
        Me.CheckBoxColumnAgentID.Text = "Agent ID"
        Me.CheckBoxColumnAgentID.UseVisualStyleBackColor = True
        '
        'CheckBoxColumnSelection
        '
        Me.CheckBoxColumnSelection.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.CheckBoxColumnSelection.AutoSize = True
        Me.CheckBoxColumnSelection.Location = New System.Drawing.Point(18, 274)
        Me.CheckBoxColumnSelection.Name = "CheckBoxColumnSelection"
        Me.CheckBoxColumnSelection.Size = New System.Drawing.Size(70, 17)
        Me.CheckBoxColumnSelection.TabIndex = 20
        Me.CheckBoxColumnSelection.Text = "Selection"
        Me.CheckBoxColumnSelection.UseVisualStyleBackColor = True
        '
        'CheckBoxColumnIdentification
        '
        Me.CheckBoxColumnIdentification.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.CheckBoxColumnIdentification.AutoSize = True
        Me.CheckBoxColumnIdentification.Location = New System.Drawing.Point(18, 248)
        Me.CheckBoxColumnIdentification.Name = "CheckBoxColumnIdentification"
        Me.CheckBoxColumnIdentification.Size = New System.Drawing.Size(86, 17)
        Me.CheckBoxColumnIdentification.TabIndex = 18
        Me.CheckBoxColumnIdentification.Text = "Identification"
        Me.CheckBoxColumnIdentification.UseVisualStyleBackColor = True
        '
        'CheckBoxColumnCallbackNumber
        '
        Me.CheckBoxColumnCallbackNumber.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.CheckBoxColumnCallbackNumber.AutoSize = True
        Me.CheckBoxColumnCallbackNumber.Location = New System.Drawing.Point(18, 222)
        Me.CheckBoxColumnCallbackNumber.Name = "CheckBoxColumnCallbackNumber"
        Me.CheckBoxColumnCallbackNumber.Size = New System.Drawing.Size(107, 17)
        Me.CheckBoxColumnCallbackNumber.TabIndex = 16
        Me.CheckBoxColumnCallbackNumber.Text = "Callback Number"
        Me.CheckBoxColumnCallbackNumber.UseVisualStyleBackColor = True
        '
        'CheckBoxColumnDNIS
        '
        Me.CheckBoxColumnDNIS.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.CheckBoxColumnDNIS.AutoSize = True
        Me.CheckBoxColumnDNIS.Location = New System.Drawing.Point(18, 196)
        Me.CheckBoxColumnDNIS.Name = "CheckBoxColumnDNIS"
        Me.CheckBoxColumnDNIS.Size = New System.Drawing.Size(81, 17)
        Me.CheckBoxColumnDNIS.TabIndex = 14
        Me.CheckBoxColumnDNIS.Text = "Caller DNIS"
        Me.CheckBoxColumnDNIS.UseVisualStyleBackColor = True
        '
        'CheckBoxColumnANI
        '
        Me.CheckBoxColumnANI.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.CheckBoxColumnANI.AutoSize = True
        Me.CheckBoxColumnANI.Location = New System.Drawing.Point(18, 170)
        Me.CheckBoxColumnANI.Name = "CheckBoxColumnANI"
        Me.CheckBoxColumnANI.Size = New System.Drawing.Size(73, 17)
        Me.CheckBoxColumnANI.TabIndex = 12
        Me.CheckBoxColumnANI.Text = "Caller ANI"
        Me.CheckBoxColumnANI.UseVisualStyleBackColor = True
        '
        'CheckBoxColumnStatusDuration
        '
        Me.CheckBoxColumnStatusDuration.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.CheckBoxColumnStatusDuration.AutoSize = True
        Me.CheckBoxColumnStatusDuration.Location = New System.Drawing.Point(18, 144)
        Me.CheckBoxColumnStatusDuration.Name = "CheckBoxColumnStatusDuration"
        Me.CheckBoxColumnStatusDuration.Size = New System.Drawing.Size(99, 17)
        Me.CheckBoxColumnStatusDuration.TabIndex = 10
        Me.CheckBoxColumnStatusDuration.Text = "Status Duration"
        Me.CheckBoxColumnStatusDuration.UseVisualStyleBackColor = True
        '
        'CheckBoxColumnDuration
        '
        Me.CheckBoxColumnDuration.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.CheckBoxColumnDuration.AutoSize = True
        Me.CheckBoxColumnDuration.Location = New System.Drawing.Point(18, 118)
        Me.CheckBoxColumnDuration.Name = "CheckBoxColumnDuration"
        Me.CheckBoxColumnDuration.Size = New System.Drawing.Size(93, 17)
        Me.CheckBoxColumnDuration.TabIndex = 8
        Me.CheckBoxColumnDuration.Text = "Total Duration"
        Me.CheckBoxColumnDuration.UseVisualStyleBackColor = True
        '
        'CheckBoxColumnPriority
        '
        Me.CheckBoxColumnPriority.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.CheckBoxColumnPriority.AutoSize = True
        Me.CheckBoxColumnPriority.Location = New System.Drawing.Point(18, 92)
        Me.CheckBoxColumnPriority.Name = "CheckBoxColumnPriority"
        Me.CheckBoxColumnPriority.Size = New System.Drawing.Size(57, 17)
        Me.CheckBoxColumnPriority.TabIndex = 6
        Me.CheckBoxColumnPriority.Text = "Priority"
        Me.CheckBoxColumnPriority.UseVisualStyleBackColor = True
        '
        'CheckBoxColumnStatus
        '
        Me.CheckBoxColumnStatus.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.CheckBoxColumnStatus.AutoSize = True
        Me.CheckBoxColumnStatus.Location = New System.Drawing.Point(18, 66)
        Me.CheckBoxColumnStatus.Name = "CheckBoxColumnStatus"
        Me.CheckBoxColumnStatus.Size = New System.Drawing.Size(56, 17)
        Me.CheckBoxColumnStatus.TabIndex = 4
        Me.CheckBoxColumnStatus.Text = "Status"
        Me.CheckBoxColumnStatus.UseVisualStyleBackColor = True
        '
        'TextBoxColumnTeamName
        '
        Me.TextBoxColumnTeamName.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxColumnTeamName.Location = New System.Drawing.Point(131, 377)
        Me.TextBoxColumnTeamName.MinimumSize = New System.Drawing.Size(112, 20)
        Me.TextBoxColumnTeamName.Name = "TextBoxColumnTeamName"
        Me.TextBoxColumnTeamName.Size = New System.Drawing.Size(112, 20)
        Me.TextBoxColumnTeamName.TabIndex = 29
        '
        'TextBoxColumnAgentName
        '
        Me.TextBoxColumnAgentName.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxColumnAgentName.Location = New System.Drawing.Point(131, 325)
        Me.TextBoxColumnAgentName.MinimumSize = New System.Drawing.Size(112, 20)
        Me.TextBoxColumnAgentName.Name = "TextBoxColumnAgentName"
        Me.TextBoxColumnAgentName.Size = New System.Drawing.Size(112, 20)
        Me.TextBoxColumnAgentName.TabIndex = 25
        '
        'TextBoxColumnAgentID
        '
        Me.TextBoxColumnAgentID.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxColumnAgentID.Location = New System.Drawing.Point(131, 299)
        Me.TextBoxColumnAgentID.MinimumSize = New System.Drawing.Size(112, 20)
        Me.TextBoxColumnAgentID.Name = "TextBoxColumnAgentID"
        Me.TextBoxColumnAgentID.Size = New System.Drawing.Size(112, 20)
        Me.TextBoxColumnAgentID.TabIndex = 23
        '
        'TextBoxColumnSelection
        '
        Me.TextBoxColumnSelection.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxColumnSelection.Location = New System.Drawing.Point(131, 273)
        Me.TextBoxColumnSelection.MinimumSize = New System.Drawing.Size(112, 20)
        Me.TextBoxColumnSelection.Name = "TextBoxColumnSelection"
        Me.TextBoxColumnSelection.Size = New System.Drawing.Size(112, 20)
        Me.TextBoxColumnSelection.TabIndex = 21
        '
        'TextBoxColumnIdentification
        '
        Me.TextBoxColumnIdentification.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxColumnIdentification.Location = New System.Drawing.Point(131, 247)
        Me.TextBoxColumnIdentification.MinimumSize = New System.Drawing.Size(112, 20)
        Me.TextBoxColumnIdentification.Name = "TextBoxColumnIdentification"
        Me.TextBoxColumnIdentification.Size = New System.Drawing.Size(112, 20)
        Me.TextBoxColumnIdentification.TabIndex = 19
        '
        'TextBoxColumnCallbackNumber
        '
        Me.TextBoxColumnCallbackNumber.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxColumnCallbackNumber.Location = New System.Drawing.Point(131, 221)
        Me.TextBoxColumnCallbackNumber.MinimumSize = New System.Drawing.Size(112, 20)
        Me.TextBoxColumnCallbackNumber.Name = "TextBoxColumnCallbackNumber"
        Me.TextBoxColumnCallbackNumber.Size = New System.Drawing.Size(112, 20)
        Me.TextBoxColumnCallbackNumber.TabIndex = 17
        '
        'TextBoxColumnDNIS
        '
        Me.TextBoxColumnDNIS.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxColumnDNIS.Location = New System.Drawing.Point(131, 195)
        Me.TextBoxColumnDNIS.MinimumSize = New System.Drawing.Size(112, 20)
        Me.TextBoxColumnDNIS.Name = "TextBoxColumnDNIS"
        Me.TextBoxColumnDNIS.Size = New System.Drawing.Size(112, 20)
        Me.TextBoxColumnDNIS.TabIndex = 15
        '
        'TextBoxColumnANI
        '
        Me.TextBoxColumnANI.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxColumnANI.Location = New System.Drawing.Point(131, 169)
        Me.TextBoxColumnANI.MinimumSize = New System.Drawing.Size(112, 20)
        Me.TextBoxColumnANI.Name = "TextBoxColumnANI"
        Me.TextBoxColumnANI.Size = New System.Drawing.Size(112, 20)
        Me.TextBoxColumnANI.TabIndex = 13
        '
        'TextBoxColumnStatusDuration
        '
        Me.TextBoxColumnStatusDuration.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxColumnStatusDuration.Location = New System.Drawing.Point(131, 143)
        Me.TextBoxColumnStatusDuration.MinimumSize = New System.Drawing.Size(112, 20)
        Me.TextBoxColumnStatusDuration.Name = "TextBoxColumnStatusDuration"
        Me.TextBoxColumnStatusDuration.Size = New System.Drawing.Size(112, 20)
        Me.TextBoxColumnStatusDuration.TabIndex = 11
        '
        'TextBoxColumnDuration
        '
        Me.TextBoxColumnDuration.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxColumnDuration.Location = New System.Drawing.Point(131, 117)
        Me.TextBoxColumnDuration.MinimumSize = New System.Drawing.Size(112, 20)
        Me.TextBoxColumnDuration.Name = "TextBoxColumnDuration"
        Me.TextBoxColumnDuration.Size = New System.Drawing.Size(112, 20)
        Me.TextBoxColumnDuration.TabIndex = 9
        '
        'TextBoxColumnPriority
        '
        Me.TextBoxColumnPriority.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxColumnPriority.Location = New System.Drawing.Point(131, 91)
        Me.TextBoxColumnPriority.MinimumSize = New System.Drawing.Size(112, 20)
        Me.TextBoxColumnPriority.Name = "TextBoxColumnPriority"
        Me.TextBoxColumnPriority.Size = New System.Drawing.Size(112, 20)
        Me.TextBoxColumnPriority.TabIndex = 7
        '
        'TextBoxColumnStatus
        '
        Me.TextBoxColumnStatus.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxColumnStatus.Location = New System.Drawing.Point(131, 65)
        Me.TextBoxColumnStatus.MinimumSize = New System.Drawing.Size(112, 20)
        Me.TextBoxColumnStatus.Name = "TextBoxColumnStatus"
        Me.TextBoxColumnStatus.Size = New System.Drawing.Size(112, 20)
        Me.TextBoxColumnStatus.TabIndex = 5
        '
        'TextBoxColumnCallType
        '
        Me.TextBoxColumnCallType.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxColumnCallType.Location = New System.Drawing.Point(131, 39)
        Me.TextBoxColumnCallType.MinimumSize = New System.Drawing.Size(112, 20)
        Me.TextBoxColumnCallType.Name = "TextBoxColumnCallType"
        Me.TextBoxColumnCallType.Size = New System.Drawing.Size(112, 20)
        Me.TextBoxColumnCallType.TabIndex = 3
        '
        'TabPageColumnsAgentStatus
        '
        Me.TabPageColumnsAgentStatus.BackColor = System.Drawing.Color.Transparent
        Me.TabPageColumnsAgentStatus.Controls.Add(Me.TableLayoutPanel1)
        Me.TabPageColumnsAgentStatus.Location = New System.Drawing.Point(4, 22)
        Me.TabPageColumnsAgentStatus.Name = "TabPageColumnsAgentStatus"
        Me.TabPageColumnsAgentStatus.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageColumnsAgentStatus.Size = New System.Drawing.Size(510, 429)
        Me.TabPageColumnsAgentStatus.TabIndex = 1
        Me.TabPageColumnsAgentStatus.Text = "Agent Status"
        Me.TabPageColumnsAgentStatus.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.AutoSize = True
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.Controls.Add(Me.CheckBoxColumnAgentStartTime, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.TextBoxColumnAgentBusyReason, 1, 7)
        Me.TableLayoutPanel1.Controls.Add(Me.CheckBoxColumnAgentStatus, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.TextBoxColumnAgentBusyCode, 1, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.CheckBoxColumnAgentBusyReason, 0, 7)
        Me.TableLayoutPanel1.Controls.Add(Me.TextBoxColumnAgentAgentPhone, 1, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.TextBoxColumnAgentAgentName, 1, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.TextBoxColumnAgentStartTime, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.CheckBoxColumnAgentDuration, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.TextBoxColumnAgentAgentID, 1, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.CheckBoxColumnAgentAgentID, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.TextBoxColumnAgentDuration, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.CheckBoxColumnAgentBusyCode, 0, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.TextBoxColumnAgentStatus, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.CheckBoxColumnAgentAgentName, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.CheckBoxColumnAgentAgentPhone, 0, 5)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.Padding = New System.Windows.Forms.Padding(15, 10, 15, 10)
        Me.TableLayoutPanel1.RowCount = 8
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(243, 228)
        Me.TableLayoutPanel1.TabIndex = 16
        '
        'CheckBoxColumnAgentStartTime
        '
        Me.CheckBoxColumnAgentStartTime.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.CheckBoxColumnAgentStartTime.AutoSize = True
        Me.CheckBoxColumnAgentStartTime.Location = New System.Drawing.Point(18, 14)
        Me.CheckBoxColumnAgentStartTime.Name = "CheckBoxColumnAgentStartTime"
        Me.CheckBoxColumnAgentStartTime.Size = New System.Drawing.Size(74, 17)
        Me.CheckBoxColumnAgentStartTime.TabIndex = 0
        Me.CheckBoxColumnAgentStartTime.Text = "Start Time"
        Me.CheckBoxColumnAgentStartTime.UseVisualStyleBackColor = True
        '
        'TextBoxColumnAgentBusyReason
        '
        Me.TextBoxColumnAgentBusyReason.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxColumnAgentBusyReason.Location = New System.Drawing.Point(113, 195)
        Me.TextBoxColumnAgentBusyReason.MinimumSize = New System.Drawing.Size(112, 20)
        Me.TextBoxColumnAgentBusyReason.Name = "TextBoxColumnAgentBusyReason"
        Me.TextBoxColumnAgentBusyReason.Size = New System.Drawing.Size(112, 20)
        Me.TextBoxColumnAgentBusyReason.TabIndex = 15
        '
        'CheckBoxColumnAgentStatus
        '
        Me.CheckBoxColumnAgentStatus.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.CheckBoxColumnAgentStatus.AutoSize = True
        Me.CheckBoxColumnAgentStatus.Location = New System.Drawing.Point(18, 40)
        Me.CheckBoxColumnAgentStatus.Name = "CheckBoxColumnAgentStatus"
        Me.CheckBoxColumnAgentStatus.Size = New System.Drawing.Size(56, 17)
        Me.CheckBoxColumnAgentStatus.TabIndex = 2
        Me.CheckBoxColumnAgentStatus.Text = "Status"
        Me.CheckBoxColumnAgentStatus.UseVisualStyleBackColor = True
        '
        'TextBoxColumnAgentBusyCode
        '
        Me.TextBoxColumnAgentBusyCode.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxColumnAgentBusyCode.Location = New System.Drawing.Point(113, 169)
        Me.TextBoxColumnAgentBusyCode.MinimumSize = New System.Drawing.Size(112, 20)
        Me.TextBoxColumnAgentBusyCode.Name = "TextBoxColumnAgentBusyCode"
        Me.TextBoxColumnAgentBusyCode.Size = New System.Drawing.Size(112, 20)
        Me.TextBoxColumnAgentBusyCode.TabIndex = 13
        '
        'CheckBoxColumnAgentBusyReason
        '
        Me.CheckBoxColumnAgentBusyReason.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.CheckBoxColumnAgentBusyReason.AutoSize = True
        Me.CheckBoxColumnAgentBusyReason.Location = New System.Drawing.Point(18, 196)
        Me.CheckBoxColumnAgentBusyReason.Name = "CheckBoxColumnAgentBusyReason"
        Me.CheckBoxColumnAgentBusyReason.Size = New System.Drawing.Size(89, 17)
        Me.CheckBoxColumnAgentBusyReason.TabIndex = 14
        Me.CheckBoxColumnAgentBusyReason.Text = "Busy Reason"
        Me.CheckBoxColumnAgentBusyReason.UseVisualStyleBackColor = True
        '
        'TextBoxColumnAgentAgentPhone
        '
        Me.TextBoxColumnAgentAgentPhone.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxColumnAgentAgentPhone.Location = New System.Drawing.Point(113, 143)
        Me.TextBoxColumnAgentAgentPhone.MinimumSize = New System.Drawing.Size(112, 20)
        Me.TextBoxColumnAgentAgentPhone.Name = "TextBoxColumnAgentAgentPhone"
        Me.TextBoxColumnAgentAgentPhone.Size = New System.Drawing.Size(112, 20)
        Me.TextBoxColumnAgentAgentPhone.TabIndex = 11
        '
        'TextBoxColumnAgentAgentName
        '
        Me.TextBoxColumnAgentAgentName.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxColumnAgentAgentName.Location = New System.Drawing.Point(113, 117)
        Me.TextBoxColumnAgentAgentName.MinimumSize = New System.Drawing.Size(112, 20)
        Me.TextBoxColumnAgentAgentName.Name = "TextBoxColumnAgentAgentName"
        Me.TextBoxColumnAgentAgentName.Size = New System.Drawing.Size(112, 20)
        Me.TextBoxColumnAgentAgentName.TabIndex = 9
        '
        'TextBoxColumnAgentStartTime
        '
        Me.TextBoxColumnAgentStartTime.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxColumnAgentStartTime.Location = New System.Drawing.Point(113, 13)
        Me.TextBoxColumnAgentStartTime.MinimumSize = New System.Drawing.Size(112, 20)
        Me.TextBoxColumnAgentStartTime.Name = "TextBoxColumnAgentStartTime"
        Me.TextBoxColumnAgentStartTime.Size = New System.Drawing.Size(112, 20)
        Me.TextBoxColumnAgentStartTime.TabIndex = 1
        '
        'CheckBoxColumnAgentDuration
        '
        Me.CheckBoxColumnAgentDuration.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.CheckBoxColumnAgentDuration.AutoSize = True
        Me.CheckBoxColumnAgentDuration.Location = New System.Drawing.Point(18, 66)
        Me.CheckBoxColumnAgentDuration.Name = "CheckBoxColumnAgentDuration"
        Me.CheckBoxColumnAgentDuration.Size = New System.Drawing.Size(66, 17)
        Me.CheckBoxColumnAgentDuration.TabIndex = 4
        Me.CheckBoxColumnAgentDuration.Text = "Duration"
        Me.CheckBoxColumnAgentDuration.UseVisualStyleBackColor = True
        '
        'TextBoxColumnAgentAgentID
        '
        Me.TextBoxColumnAgentAgentID.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxColumnAgentAgentID.Location = New System.Drawing.Point(113, 91)
        Me.TextBoxColumnAgentAgentID.MinimumSize = New System.Drawing.Size(112, 20)
        Me.TextBoxColumnAgentAgentID.Name = "TextBoxColumnAgentAgentID"
        Me.TextBoxColumnAgentAgentID.Size = New System.Drawing.Size(112, 20)
        Me.TextBoxColumnAgentAgentID.TabIndex = 7
        '
        'CheckBoxColumnAgentAgentID
        '
        Me.CheckBoxColumnAgentAgentID.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.CheckBoxColumnAgentAgentID.AutoSize = True
        Me.CheckBoxColumnAgentAgentID.Location = New System.Drawing.Point(18, 92)
        Me.CheckBoxColumnAgentAgentID.Name = "CheckBoxColumnAgentAgentID"
        Me.CheckBoxColumnAgentAgentID.Size = New System.Drawing.Size(68, 17)
        Me.CheckBoxColumnAgentAgentID.TabIndex = 6
        Me.CheckBoxColumnAgentAgentID.Text = "Agent ID"
        Me.CheckBoxColumnAgentAgentID.UseVisualStyleBackColor = True
        '
        'TextBoxColumnAgentDuration
        '
        Me.TextBoxColumnAgentDuration.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxColumnAgentDuration.Location = New System.Drawing.Point(113, 65)
        Me.TextBoxColumnAgentDuration.MinimumSize = New System.Drawing.Size(112, 20)
        Me.TextBoxColumnAgentDuration.Name = "TextBoxColumnAgentDuration"
        Me.TextBoxColumnAgentDuration.Size = New System.Drawing.Size(112, 20)
        Me.TextBoxColumnAgentDuration.TabIndex = 5
        '
        'CheckBoxColumnAgentBusyCode
        '
        Me.CheckBoxColumnAgentBusyCode.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.CheckBoxColumnAgentBusyCode.AutoSize = True
        Me.CheckBoxColumnAgentBusyCode.Location = New System.Drawing.Point(18, 170)
        Me.CheckBoxColumnAgentBusyCode.Name = "CheckBoxColumnAgentBusyCode"
        Me.CheckBoxColumnAgentBusyCode.Size = New System.Drawing.Size(77, 17)
        Me.CheckBoxColumnAgentBusyCode.TabIndex = 12
        Me.CheckBoxColumnAgentBusyCode.Text = "Busy Code"
        Me.CheckBoxColumnAgentBusyCode.UseVisualStyleBackColor = True
        '
        'TextBoxColumnAgentStatus
        '
        Me.TextBoxColumnAgentStatus.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxColumnAgentStatus.Location = New System.Drawing.Point(113, 39)
        Me.TextBoxColumnAgentStatus.MinimumSize = New System.Drawing.Size(112, 20)
        Me.TextBoxColumnAgentStatus.Name = "TextBoxColumnAgentStatus"
        Me.TextBoxColumnAgentStatus.Size = New System.Drawing.Size(112, 20)
        Me.TextBoxColumnAgentStatus.TabIndex = 3
        '
        'CheckBoxColumnAgentAgentName
        '
        Me.CheckBoxColumnAgentAgentName.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.CheckBoxColumnAgentAgentName.AutoSize = True
        Me.CheckBoxColumnAgentAgentName.Location = New System.Drawing.Point(18, 118)
        Me.CheckBoxColumnAgentAgentName.Name = "CheckBoxColumnAgentAgentName"
        Me.CheckBoxColumnAgentAgentName.Size = New System.Drawing.Size(85, 17)
        Me.CheckBoxColumnAgentAgentName.TabIndex = 8
        Me.CheckBoxColumnAgentAgentName.Text = "Agent Name"
        Me.CheckBoxColumnAgentAgentName.UseVisualStyleBackColor = True
        '
        'CheckBoxColumnAgentAgentPhone
        '
        Me.CheckBoxColumnAgentAgentPhone.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.CheckBoxColumnAgentAgentPhone.AutoSize = True
        Me.CheckBoxColumnAgentAgentPhone.Location = New System.Drawing.Point(18, 144)
        Me.CheckBoxColumnAgentAgentPhone.Name = "CheckBoxColumnAgentAgentPhone"
        Me.CheckBoxColumnAgentAgentPhone.Size = New System.Drawing.Size(88, 17)
        Me.CheckBoxColumnAgentAgentPhone.TabIndex = 10
        Me.CheckBoxColumnAgentAgentPhone.Text = "Agent Phone"
        Me.CheckBoxColumnAgentAgentPhone.UseVisualStyleBackColor = True
        '
        'ButtonOK
        '
        Me.ButtonOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.ButtonOK.Location = New System.Drawing.Point(341, 473)
        Me.ButtonOK.Name = "ButtonOK"
        Me.ButtonOK.Size = New System.Drawing.Size(75, 23)
        Me.ButtonOK.TabIndex = 0
        Me.ButtonOK.Text = "&OK"
        Me.ButtonOK.UseVisualStyleBackColor = True
        '
        'ButtonCancel
        '
        Me.ButtonCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonCancel.Location = New System.Drawing.Point(422, 473)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Size = New System.Drawing.Size(75, 23)
        Me.ButtonCancel.TabIndex = 1
        Me.ButtonCancel.Text = "&Cancel"
        Me.ButtonCancel.UseVisualStyleBackColor = True
        '
        'ButtonHelp
        '
        Me.ButtonHelp.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonHelp.Image = My.Resources.Resources.Help_16
        Me.ButtonHelp.Location = New System.Drawing.Point(503, 473)
        Me.ButtonHelp.Name = "ButtonHelp"
        Me.ButtonHelp.Size = New System.Drawing.Size(27, 23)
        Me.ButtonHelp.TabIndex = 2
        Me.ButtonHelp.UseVisualStyleBackColor = True
        '
        'CheckBoxColumnCallRecStatus
        '
        Me.CheckBoxColumnCallRecStatus.AutoSize = True
        Me.CheckBoxColumnCallRecStatus.Location = New System.Drawing.Point(279, 117)
        Me.CheckBoxColumnCallRecStatus.Name = "CheckBoxColumnCallRecStatus"
        Me.CheckBoxColumnCallRecStatus.Size = New System.Drawing.Size(79, 17)
        Me.CheckBoxColumnCallRecStatus.TabIndex = 38
        Me.CheckBoxColumnCallRecStatus.Text = "Rec Status"
        Me.CheckBoxColumnCallRecStatus.UseVisualStyleBackColor = True
        '
        'TextBoxColumnCallRecStatus
        '
        Me.TextBoxColumnCallRecStatus.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxColumnCallRecStatus.Location = New System.Drawing.Point(374, 117)
        Me.TextBoxColumnCallRecStatus.MinimumSize = New System.Drawing.Size(112, 20)
        Me.TextBoxColumnCallRecStatus.Name = "TextBoxColumnCallRecStatus"
        Me.TextBoxColumnCallRecStatus.Size = New System.Drawing.Size(112, 20)
        Me.TextBoxColumnCallRecStatus.TabIndex = 39
        '
        'ColumnsForm
        '
        Me.AcceptButton = Me.ButtonOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.ButtonCancel
        Me.ClientSize = New System.Drawing.Size(546, 509)
        Me.Controls.Add(Me.ButtonHelp)
        Me.Controls.Add(Me.ButtonCancel)
        Me.Controls.Add(Me.ButtonOK)
        Me.Controls.Add(Me.TabControlColumns)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ColumnsForm"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Configure Columns"
        Me.TabControlColumns.ResumeLayout(False)
        Me.TabPageColumnsCallQueue.ResumeLayout(False)
        Me.TabPageColumnsCallQueue.PerformLayout()
        Me.TableLayoutPanelCallQueueColumns.ResumeLayout(False)
        Me.TableLayoutPanelCallQueueColumns.PerformLayout()
        Me.TabPageColumnsAgentStatus.ResumeLayout(False)
        Me.TabPageColumnsAgentStatus.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
