<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ManageAgentsForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.ButtonClose = New System.Windows.Forms.Button()
        Me.ButtonReject = New System.Windows.Forms.Button()
        Me.ButtonAccept = New System.Windows.Forms.Button()
        Me.DataGridViewMemberships = New System.Windows.Forms.DataGridView()
        Me.DataGridViewAgents = New System.Windows.Forms.DataGridView()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ButtonRefresh = New System.Windows.Forms.Button()
        Me.ButtonHelp = New System.Windows.Forms.Button()
        Me.TableLayoutPanelMain = New System.Windows.Forms.TableLayoutPanel()
        Me.SplitContainerMain = New System.Windows.Forms.SplitContainer()
        Me.TabControlAgents = New System.Windows.Forms.TabControl()
        Me.TabPageAgents = New System.Windows.Forms.TabPage()
        Me.TabControlMemberships = New System.Windows.Forms.TabControl()
        Me.TabPageMemberships = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanelDataButtons = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanelFormButtons = New System.Windows.Forms.TableLayoutPanel()
        CType(Me.DataGridViewMemberships, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridViewAgents, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StatusStrip1.SuspendLayout()
        Me.TableLayoutPanelMain.SuspendLayout()
        CType(Me.SplitContainerMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerMain.Panel1.SuspendLayout()
        Me.SplitContainerMain.Panel2.SuspendLayout()
        Me.SplitContainerMain.SuspendLayout()
        Me.TabControlAgents.SuspendLayout()
        Me.TabPageAgents.SuspendLayout()
        Me.TabControlMemberships.SuspendLayout()
        Me.TabPageMemberships.SuspendLayout()
        Me.TableLayoutPanelDataButtons.SuspendLayout()
        Me.TableLayoutPanelFormButtons.SuspendLayout()
        Me.SuspendLayout()
        '
        'ButtonClose
        '
        Me.ButtonClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonClose.Location = New System.Drawing.Point(300, 8)
        Me.ButtonClose.Name = "ButtonClose"
        Me.ButtonClose.Size = New System.Drawing.Size(75, 23)
        Me.ButtonClose.TabIndex = 1
        Me.ButtonClose.Text = "Close"
        Me.ButtonClose.UseVisualStyleBackColor = True
        '
        'ButtonReject
        '
        Me.ButtonReject.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.ButtonReject.Location = New System.Drawing.Point(419, 8)
        Me.ButtonReject.Name = "ButtonReject"
        Me.ButtonReject.Size = New System.Drawing.Size(75, 23)
        Me.ButtonReject.TabIndex = 5
        Me.ButtonReject.Text = "Reject"
        Me.ButtonReject.UseVisualStyleBackColor = True
        '
        'ButtonAccept
        '
        Me.ButtonAccept.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonAccept.Location = New System.Drawing.Point(338, 8)
        Me.ButtonAccept.Name = "ButtonAccept"
        Me.ButtonAccept.Size = New System.Drawing.Size(75, 23)
        Me.ButtonAccept.TabIndex = 4
        Me.ButtonAccept.Text = "Accept"
        Me.ButtonAccept.UseVisualStyleBackColor = True
        '
        'DataGridViewMemberships
        '
        Me.DataGridViewMemberships.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewMemberships.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridViewMemberships.Location = New System.Drawing.Point(3, 3)
        Me.DataGridViewMemberships.Name = "DataGridViewMemberships"
        Me.DataGridViewMemberships.Size = New System.Drawing.Size(534, 309)
        Me.DataGridViewMemberships.TabIndex = 3
        '
        'DataGridViewAgents
        '
        Me.DataGridViewAgents.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewAgents.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridViewAgents.Location = New System.Drawing.Point(3, 3)
        Me.DataGridViewAgents.Name = "DataGridViewAgents"
        Me.DataGridViewAgents.Size = New System.Drawing.Size(340, 309)
        Me.DataGridViewAgents.TabIndex = 1
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 391)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(920, 22)
        Me.StatusStrip1.TabIndex = 3
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel
        '
        Me.ToolStripStatusLabel.Name = "ToolStripStatusLabel"
        Me.ToolStripStatusLabel.Size = New System.Drawing.Size(905, 17)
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
        Me.ButtonRefresh.TabIndex = 6
        Me.ButtonRefresh.Text = "Refresh"
        Me.ButtonRefresh.UseVisualStyleBackColor = True
        '
        'ButtonHelp
        '
        Me.ButtonHelp.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButtonHelp.Image = My.Resources.Resources.Help_16
        Me.ButtonHelp.Location = New System.Drawing.Point(381, 8)
        Me.ButtonHelp.Name = "ButtonHelp"
        Me.ButtonHelp.Size = New System.Drawing.Size(27, 23)
        Me.ButtonHelp.TabIndex = 2
        Me.ButtonHelp.UseVisualStyleBackColor = True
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
        Me.TableLayoutPanelMain.Size = New System.Drawing.Size(920, 391)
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
        Me.SplitContainerMain.Panel1.Controls.Add(Me.TabControlAgents)
        '
        'SplitContainerMain.Panel2
        '
        Me.SplitContainerMain.Panel2.Controls.Add(Me.TabControlMemberships)
        Me.SplitContainerMain.Size = New System.Drawing.Size(914, 345)
        Me.SplitContainerMain.SplitterDistance = 358
        Me.SplitContainerMain.TabIndex = 5
        '
        'TabControlAgents
        '
        Me.TabControlAgents.Controls.Add(Me.TabPageAgents)
        Me.TabControlAgents.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControlAgents.Location = New System.Drawing.Point(0, 0)
        Me.TabControlAgents.Name = "TabControlAgents"
        Me.TabControlAgents.SelectedIndex = 0
        Me.TabControlAgents.Size = New System.Drawing.Size(354, 341)
        Me.TabControlAgents.TabIndex = 0
        '
        'TabPageAgents
        '
        Me.TabPageAgents.Controls.Add(Me.DataGridViewAgents)
        Me.TabPageAgents.Location = New System.Drawing.Point(4, 22)
        Me.TabPageAgents.Name = "TabPageAgents"
        Me.TabPageAgents.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageAgents.Size = New System.Drawing.Size(346, 315)
        Me.TabPageAgents.TabIndex = 0
        Me.TabPageAgents.Text = "Agents"
        Me.TabPageAgents.UseVisualStyleBackColor = True
        '
        'TabControlMemberships
        '
        Me.TabControlMemberships.Controls.Add(Me.TabPageMemberships)
        Me.TabControlMemberships.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControlMemberships.Location = New System.Drawing.Point(0, 0)
        Me.TabControlMemberships.Name = "TabControlMemberships"
        Me.TabControlMemberships.SelectedIndex = 0
        Me.TabControlMemberships.Size = New System.Drawing.Size(548, 341)
        Me.TabControlMemberships.TabIndex = 1
        '
        'TabPageMemberships
        '
        Me.TabPageMemberships.Controls.Add(Me.DataGridViewMemberships)
        Me.TabPageMemberships.Location = New System.Drawing.Point(4, 22)
        Me.TabPageMemberships.Name = "TabPageMemberships"
        Me.TabPageMemberships.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageMemberships.Size = New System.Drawing.Size(540, 315)
        Me.TabPageMemberships.TabIndex = 0
        Me.TabPageMemberships.Text = "Memberships"
        Me.TabPageMemberships.UseVisualStyleBackColor = True
        '
        'TableLayoutPanelDataButtons
        '
        Me.TableLayoutPanelDataButtons.ColumnCount = 3
        Me.TableLayoutPanelMain.SetColumnSpan(Me.TableLayoutPanelDataButtons, 2)
        Me.TableLayoutPanelDataButtons.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 49.99999!))
        Me.TableLayoutPanelDataButtons.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanelDataButtons.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.00002!))
        Me.TableLayoutPanelDataButtons.Controls.Add(Me.TableLayoutPanelFormButtons, 2, 0)
        Me.TableLayoutPanelDataButtons.Controls.Add(Me.ButtonAccept, 0, 0)
        Me.TableLayoutPanelDataButtons.Controls.Add(Me.ButtonReject, 1, 0)
        Me.TableLayoutPanelDataButtons.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelDataButtons.Location = New System.Drawing.Point(3, 354)
        Me.TableLayoutPanelDataButtons.Name = "TableLayoutPanelDataButtons"
        Me.TableLayoutPanelDataButtons.RowCount = 1
        Me.TableLayoutPanelDataButtons.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelDataButtons.Size = New System.Drawing.Size(914, 34)
        Me.TableLayoutPanelDataButtons.TabIndex = 14
        '
        'TableLayoutPanelFormButtons
        '
        Me.TableLayoutPanelFormButtons.ColumnCount = 3
        Me.TableLayoutPanelFormButtons.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelFormButtons.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanelFormButtons.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 39.0!))
        Me.TableLayoutPanelFormButtons.Controls.Add(Me.ButtonHelp, 2, 0)
        Me.TableLayoutPanelFormButtons.Controls.Add(Me.ButtonRefresh, 0, 0)
        Me.TableLayoutPanelFormButtons.Controls.Add(Me.ButtonClose, 1, 0)
        Me.TableLayoutPanelFormButtons.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelFormButtons.Location = New System.Drawing.Point(497, 0)
        Me.TableLayoutPanelFormButtons.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanelFormButtons.Name = "TableLayoutPanelFormButtons"
        Me.TableLayoutPanelFormButtons.RowCount = 1
        Me.TableLayoutPanelFormButtons.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelFormButtons.Size = New System.Drawing.Size(417, 34)
        Me.TableLayoutPanelFormButtons.TabIndex = 12
        '
        'ManageAgentsForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(920, 413)
        Me.Controls.Add(Me.TableLayoutPanelMain)
        Me.Controls.Add(Me.StatusStrip1)
        Me.MinimumSize = New System.Drawing.Size(725, 230)
        Me.Name = "ManageAgentsForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.WindowsDefaultBounds
        Me.Text = "ManageAgentsForm"
        CType(Me.DataGridViewMemberships, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridViewAgents, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.TableLayoutPanelMain.ResumeLayout(False)
        Me.SplitContainerMain.Panel1.ResumeLayout(False)
        Me.SplitContainerMain.Panel2.ResumeLayout(False)
        CType(Me.SplitContainerMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerMain.ResumeLayout(False)
        Me.TabControlAgents.ResumeLayout(False)
        Me.TabPageAgents.ResumeLayout(False)
        Me.TabControlMemberships.ResumeLayout(False)
        Me.TabPageMemberships.ResumeLayout(False)
        Me.TableLayoutPanelDataButtons.ResumeLayout(False)
        Me.TableLayoutPanelFormButtons.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ButtonClose As System.Windows.Forms.Button
    Friend WithEvents ButtonReject As System.Windows.Forms.Button
    Friend WithEvents ButtonAccept As System.Windows.Forms.Button
    Friend WithEvents DataGridViewMemberships As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewAgents As System.Windows.Forms.DataGridView
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ButtonRefresh As System.Windows.Forms.Button
    Friend WithEvents ButtonHelp As System.Windows.Forms.Button
    Friend WithEvents TableLayoutPanelMain As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TabControlAgents As System.Windows.Forms.TabControl
    Friend WithEvents TabPageAgents As System.Windows.Forms.TabPage
    Friend WithEvents TabControlMemberships As System.Windows.Forms.TabControl
    Friend WithEvents TabPageMemberships As System.Windows.Forms.TabPage
    Friend WithEvents TableLayoutPanelDataButtons As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanelFormButtons As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents SplitContainerMain As System.Windows.Forms.SplitContainer
End Class
