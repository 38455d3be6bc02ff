<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ManageBusyCodesForm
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
        Me.PanelMain = New System.Windows.Forms.Panel()
        Me.TableLayoutPanelMain = New System.Windows.Forms.TableLayoutPanel()
        Me.SplitContainerMain = New System.Windows.Forms.SplitContainer()
        Me.DataGridViewBusyCodes = New System.Windows.Forms.DataGridView()
        Me.DataGridViewAssignments = New System.Windows.Forms.DataGridView()
        Me.TableLayoutPanelDataButtons = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanelFormButtons = New System.Windows.Forms.TableLayoutPanel()
        Me.ButtonHelp = New System.Windows.Forms.Button()
        Me.ButtonRefresh = New System.Windows.Forms.Button()
        Me.ButtonClose = New System.Windows.Forms.Button()
        Me.ButtonAccept = New System.Windows.Forms.Button()
        Me.ButtonReject = New System.Windows.Forms.Button()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.TabControlBusyCodes = New System.Windows.Forms.TabControl()
        Me.TabPageBusyCodes = New System.Windows.Forms.TabPage()
        Me.TabControlAssignments = New System.Windows.Forms.TabControl()
        Me.TabPageAssignments = New System.Windows.Forms.TabPage()
        Me.PanelMain.SuspendLayout()
        Me.TableLayoutPanelMain.SuspendLayout()
        Me.SplitContainerMain.Panel1.SuspendLayout()
        Me.SplitContainerMain.Panel2.SuspendLayout()
        Me.SplitContainerMain.SuspendLayout()
        CType(Me.DataGridViewBusyCodes, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridViewAssignments, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanelDataButtons.SuspendLayout()
        Me.TableLayoutPanelFormButtons.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.TabControlBusyCodes.SuspendLayout()
        Me.TabPageBusyCodes.SuspendLayout()
        Me.TabControlAssignments.SuspendLayout()
        Me.TabPageAssignments.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelMain
        '
        Me.PanelMain.Controls.Add(Me.TableLayoutPanelMain)
        Me.PanelMain.Controls.Add(Me.StatusStrip1)
        Me.PanelMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelMain.Location = New System.Drawing.Point(0, 0)
        Me.PanelMain.Name = "PanelMain"
        Me.PanelMain.Size = New System.Drawing.Size(636, 378)
        Me.PanelMain.TabIndex = 0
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
        Me.TableLayoutPanelMain.Size = New System.Drawing.Size(636, 356)
        Me.TableLayoutPanelMain.TabIndex = 1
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
        Me.SplitContainerMain.Panel1.Controls.Add(Me.TabControlBusyCodes)
        '
        'SplitContainerMain.Panel2
        '
        Me.SplitContainerMain.Panel2.Controls.Add(Me.TabControlAssignments)
        Me.SplitContainerMain.Size = New System.Drawing.Size(630, 310)
        Me.SplitContainerMain.SplitterDistance = 315
        Me.SplitContainerMain.TabIndex = 2
        '
        'DataGridViewBusyCodes
        '
        Me.DataGridViewBusyCodes.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewBusyCodes.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridViewBusyCodes.Location = New System.Drawing.Point(3, 3)
        Me.DataGridViewBusyCodes.Margin = New System.Windows.Forms.Padding(12, 3, 6, 6)
        Me.DataGridViewBusyCodes.Name = "DataGridViewBusyCodes"
        Me.DataGridViewBusyCodes.Size = New System.Drawing.Size(297, 274)
        Me.DataGridViewBusyCodes.TabIndex = 8
        '
        'DataGridViewAssignments
        '
        Me.DataGridViewAssignments.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewAssignments.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridViewAssignments.Location = New System.Drawing.Point(3, 3)
        Me.DataGridViewAssignments.Margin = New System.Windows.Forms.Padding(6, 3, 12, 6)
        Me.DataGridViewAssignments.Name = "DataGridViewAssignments"
        Me.DataGridViewAssignments.Size = New System.Drawing.Size(293, 274)
        Me.DataGridViewAssignments.TabIndex = 9
        '
        'TableLayoutPanelDataButtons
        '
        Me.TableLayoutPanelDataButtons.ColumnCount = 3
        Me.TableLayoutPanelMain.SetColumnSpan(Me.TableLayoutPanelDataButtons, 2)
        Me.TableLayoutPanelDataButtons.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanelDataButtons.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanelDataButtons.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.00001!))
        Me.TableLayoutPanelDataButtons.Controls.Add(Me.TableLayoutPanelFormButtons, 2, 0)
        Me.TableLayoutPanelDataButtons.Controls.Add(Me.ButtonAccept, 0, 0)
        Me.TableLayoutPanelDataButtons.Controls.Add(Me.ButtonReject, 1, 0)
        Me.TableLayoutPanelDataButtons.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelDataButtons.Location = New System.Drawing.Point(3, 319)
        Me.TableLayoutPanelDataButtons.Name = "TableLayoutPanelDataButtons"
        Me.TableLayoutPanelDataButtons.RowCount = 1
        Me.TableLayoutPanelDataButtons.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelDataButtons.Size = New System.Drawing.Size(630, 34)
        Me.TableLayoutPanelDataButtons.TabIndex = 10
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
        Me.TableLayoutPanelFormButtons.Location = New System.Drawing.Point(355, 0)
        Me.TableLayoutPanelFormButtons.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanelFormButtons.Name = "TableLayoutPanelFormButtons"
        Me.TableLayoutPanelFormButtons.RowCount = 1
        Me.TableLayoutPanelFormButtons.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelFormButtons.Size = New System.Drawing.Size(275, 34)
        Me.TableLayoutPanelFormButtons.TabIndex = 13
        '
        'ButtonHelp
        '
        Me.ButtonHelp.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButtonHelp.Image = My.Resources.Resources.Help_16
        Me.ButtonHelp.Location = New System.Drawing.Point(239, 8)
        Me.ButtonHelp.Name = "ButtonHelp"
        Me.ButtonHelp.Size = New System.Drawing.Size(27, 23)
        Me.ButtonHelp.TabIndex = 4
        Me.ButtonHelp.UseVisualStyleBackColor = True
        '
        'ButtonRefresh
        '
        Me.ButtonRefresh.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButtonRefresh.AutoSize = True
        Me.ButtonRefresh.Location = New System.Drawing.Point(3, 8)
        Me.ButtonRefresh.MinimumSize = New System.Drawing.Size(75, 23)
        Me.ButtonRefresh.Name = "ButtonRefresh"
        Me.ButtonRefresh.Size = New System.Drawing.Size(75, 23)
        Me.ButtonRefresh.TabIndex = 10
        Me.ButtonRefresh.Text = "Refresh"
        Me.ButtonRefresh.UseVisualStyleBackColor = True
        '
        'ButtonClose
        '
        Me.ButtonClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonClose.AutoSize = True
        Me.ButtonClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonClose.Location = New System.Drawing.Point(158, 8)
        Me.ButtonClose.Name = "ButtonClose"
        Me.ButtonClose.Size = New System.Drawing.Size(75, 23)
        Me.ButtonClose.TabIndex = 3
        Me.ButtonClose.Text = "Close"
        Me.ButtonClose.UseVisualStyleBackColor = True
        '
        'ButtonAccept
        '
        Me.ButtonAccept.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonAccept.AutoSize = True
        Me.ButtonAccept.Location = New System.Drawing.Point(196, 8)
        Me.ButtonAccept.MinimumSize = New System.Drawing.Size(75, 23)
        Me.ButtonAccept.Name = "ButtonAccept"
        Me.ButtonAccept.Size = New System.Drawing.Size(75, 23)
        Me.ButtonAccept.TabIndex = 8
        Me.ButtonAccept.Text = "Accept"
        Me.ButtonAccept.UseVisualStyleBackColor = True
        '
        'ButtonReject
        '
        Me.ButtonReject.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.ButtonReject.AutoSize = True
        Me.ButtonReject.Location = New System.Drawing.Point(277, 8)
        Me.ButtonReject.MinimumSize = New System.Drawing.Size(75, 23)
        Me.ButtonReject.Name = "ButtonReject"
        Me.ButtonReject.Size = New System.Drawing.Size(75, 23)
        Me.ButtonReject.TabIndex = 9
        Me.ButtonReject.Text = "Reject"
        Me.ButtonReject.UseVisualStyleBackColor = True
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 356)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(636, 22)
        Me.StatusStrip1.TabIndex = 0
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel
        '
        Me.ToolStripStatusLabel.Name = "ToolStripStatusLabel"
        Me.ToolStripStatusLabel.Size = New System.Drawing.Size(621, 17)
        Me.ToolStripStatusLabel.Spring = True
        Me.ToolStripStatusLabel.Text = "ToolStripStatusLabel"
        Me.ToolStripStatusLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TabControlBusyCodes
        '
        Me.TabControlBusyCodes.Controls.Add(Me.TabPageBusyCodes)
        Me.TabControlBusyCodes.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControlBusyCodes.Location = New System.Drawing.Point(0, 0)
        Me.TabControlBusyCodes.Name = "TabControlBusyCodes"
        Me.TabControlBusyCodes.SelectedIndex = 0
        Me.TabControlBusyCodes.Size = New System.Drawing.Size(311, 306)
        Me.TabControlBusyCodes.TabIndex = 2
        '
        'TabPageBusyCodes
        '
        Me.TabPageBusyCodes.Controls.Add(Me.DataGridViewBusyCodes)
        Me.TabPageBusyCodes.Location = New System.Drawing.Point(4, 22)
        Me.TabPageBusyCodes.Name = "TabPageBusyCodes"
        Me.TabPageBusyCodes.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageBusyCodes.Size = New System.Drawing.Size(303, 280)
        Me.TabPageBusyCodes.TabIndex = 0
        Me.TabPageBusyCodes.Text = "Busy Codes"
        Me.TabPageBusyCodes.UseVisualStyleBackColor = True
        '
        'TabControlAssignments
        '
        Me.TabControlAssignments.Controls.Add(Me.TabPageAssignments)
        Me.TabControlAssignments.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControlAssignments.Location = New System.Drawing.Point(0, 0)
        Me.TabControlAssignments.Name = "TabControlAssignments"
        Me.TabControlAssignments.SelectedIndex = 0
        Me.TabControlAssignments.Size = New System.Drawing.Size(307, 306)
        Me.TabControlAssignments.TabIndex = 3
        '
        'TabPageAssignments
        '
        Me.TabPageAssignments.Controls.Add(Me.DataGridViewAssignments)
        Me.TabPageAssignments.Location = New System.Drawing.Point(4, 22)
        Me.TabPageAssignments.Name = "TabPageAssignments"
        Me.TabPageAssignments.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageAssignments.Size = New System.Drawing.Size(299, 280)
        Me.TabPageAssignments.TabIndex = 0
        Me.TabPageAssignments.Text = "Assignments"
        Me.TabPageAssignments.UseVisualStyleBackColor = True
        '
        'ManageBusyCodesForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(636, 378)
        Me.Controls.Add(Me.PanelMain)
        Me.Name = "ManageBusyCodesForm"
        Me.Text = "ManageBusyCodesForm"
        Me.PanelMain.ResumeLayout(False)
        Me.PanelMain.PerformLayout()
        Me.TableLayoutPanelMain.ResumeLayout(False)
        Me.SplitContainerMain.Panel1.ResumeLayout(False)
        Me.SplitContainerMain.Panel2.ResumeLayout(False)
        Me.SplitContainerMain.ResumeLayout(False)
        CType(Me.DataGridViewBusyCodes, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridViewAssignments, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanelDataButtons.ResumeLayout(False)
        Me.TableLayoutPanelDataButtons.PerformLayout()
        Me.TableLayoutPanelFormButtons.ResumeLayout(False)
        Me.TableLayoutPanelFormButtons.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.TabControlBusyCodes.ResumeLayout(False)
        Me.TabPageBusyCodes.ResumeLayout(False)
        Me.TabControlAssignments.ResumeLayout(False)
        Me.TabPageAssignments.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PanelMain As Windows.Forms.Panel
    Friend WithEvents TableLayoutPanelMain As Windows.Forms.TableLayoutPanel
    Friend WithEvents StatusStrip1 As Windows.Forms.StatusStrip
    Friend WithEvents ButtonRefresh As Windows.Forms.Button
    Friend WithEvents ButtonReject As Windows.Forms.Button
    Friend WithEvents ButtonAccept As Windows.Forms.Button
    Friend WithEvents ButtonClose As Windows.Forms.Button
    Friend WithEvents ButtonHelp As Windows.Forms.Button
    Friend WithEvents DataGridViewBusyCodes As Windows.Forms.DataGridView
    Friend WithEvents DataGridViewAssignments As Windows.Forms.DataGridView
    Friend WithEvents TableLayoutPanelDataButtons As Windows.Forms.TableLayoutPanel
    Friend WithEvents ToolStripStatusLabel As Windows.Forms.ToolStripStatusLabel
    Friend WithEvents TableLayoutPanelFormButtons As Windows.Forms.TableLayoutPanel
    Friend WithEvents SplitContainerMain As Windows.Forms.SplitContainer
    Friend WithEvents TabControlAssignments As Windows.Forms.TabControl
    Friend WithEvents TabPageAssignments As Windows.Forms.TabPage
    Friend WithEvents TabControlBusyCodes As Windows.Forms.TabControl
    Friend WithEvents TabPageBusyCodes As Windows.Forms.TabPage
End Class
