<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ManageUsersForm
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.DataGridViewUsers = New System.Windows.Forms.DataGridView()
        Me.ButtonAddUser = New System.Windows.Forms.Button()
        Me.ButtonEditUser = New System.Windows.Forms.Button()
        Me.ButtonDeleteUser = New System.Windows.Forms.Button()
        Me.ButtonClose = New System.Windows.Forms.Button()
        Me.ButtonHelp = New System.Windows.Forms.Button()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPageUsers = New System.Windows.Forms.TabPage()
        CType(Me.DataGridViewUsers, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl1.SuspendLayout()
        Me.TabPageUsers.SuspendLayout()
        Me.SuspendLayout()
        '
        'DataGridViewUsers
        '
        Me.DataGridViewUsers.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewUsers.Location = New System.Drawing.Point(18, 17)
        Me.DataGridViewUsers.Name = "DataGridViewUsers"
        Me.DataGridViewUsers.Size = New System.Drawing.Size(490, 251)
        Me.DataGridViewUsers.TabIndex = 0
        '
        'ButtonAddUser
        '
        Me.ButtonAddUser.Location = New System.Drawing.Point(537, 17)
        Me.ButtonAddUser.Name = "ButtonAddUser"
        Me.ButtonAddUser.Size = New System.Drawing.Size(75, 23)
        Me.ButtonAddUser.TabIndex = 1
        Me.ButtonAddUser.Text = "&Add"
        Me.ButtonAddUser.UseVisualStyleBackColor = True
        '
        'ButtonEditUser
        '
        Me.ButtonEditUser.Location = New System.Drawing.Point(537, 46)
        Me.ButtonEditUser.Name = "ButtonEditUser"
        Me.ButtonEditUser.Size = New System.Drawing.Size(75, 23)
        Me.ButtonEditUser.TabIndex = 2
        Me.ButtonEditUser.Text = "&Edit"
        Me.ButtonEditUser.UseVisualStyleBackColor = True
        '
        'ButtonDeleteUser
        '
        Me.ButtonDeleteUser.Location = New System.Drawing.Point(537, 75)
        Me.ButtonDeleteUser.Name = "ButtonDeleteUser"
        Me.ButtonDeleteUser.Size = New System.Drawing.Size(75, 23)
        Me.ButtonDeleteUser.TabIndex = 3
        Me.ButtonDeleteUser.Text = "&Delete"
        Me.ButtonDeleteUser.UseVisualStyleBackColor = True
        '
        'ButtonClose
        '
        Me.ButtonClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonClose.Location = New System.Drawing.Point(553, 331)
        Me.ButtonClose.Name = "ButtonClose"
        Me.ButtonClose.Size = New System.Drawing.Size(75, 23)
        Me.ButtonClose.TabIndex = 1
        Me.ButtonClose.Text = "&Close"
        Me.ButtonClose.UseVisualStyleBackColor = True
        '
        'ButtonHelp
        '
        Me.ButtonHelp.Image = My.Resources.Resources.Help_16
        Me.ButtonHelp.Location = New System.Drawing.Point(633, 331)
        Me.ButtonHelp.Name = "ButtonHelp"
        Me.ButtonHelp.Size = New System.Drawing.Size(27, 23)
        Me.ButtonHelp.TabIndex = 2
        Me.ButtonHelp.UseVisualStyleBackColor = True
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPageUsers)
        Me.TabControl1.Location = New System.Drawing.Point(12, 11)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(648, 312)
        Me.TabControl1.TabIndex = 0
        Me.TabControl1.TabStop = False
        '
        'TabPageUsers
        '
        Me.TabPageUsers.Controls.Add(Me.DataGridViewUsers)
        Me.TabPageUsers.Controls.Add(Me.ButtonAddUser)
        Me.TabPageUsers.Controls.Add(Me.ButtonEditUser)
        Me.TabPageUsers.Controls.Add(Me.ButtonDeleteUser)
        Me.TabPageUsers.Location = New System.Drawing.Point(4, 22)
        Me.TabPageUsers.Name = "TabPageUsers"
        Me.TabPageUsers.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageUsers.Size = New System.Drawing.Size(640, 286)
        Me.TabPageUsers.TabIndex = 0
        Me.TabPageUsers.Text = "Database User Accounts"
        Me.TabPageUsers.UseVisualStyleBackColor = True
        '
        'ManageUsersForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.ButtonClose
        Me.ClientSize = New System.Drawing.Size(672, 363)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.ButtonHelp)
        Me.Controls.Add(Me.ButtonClose)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.Name = "ManageUsersForm"
        Me.Text = "Manage Database Users"
        CType(Me.DataGridViewUsers, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPageUsers.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents DataGridViewUsers As System.Windows.Forms.DataGridView
    Friend WithEvents ButtonAddUser As System.Windows.Forms.Button
    Friend WithEvents ButtonEditUser As System.Windows.Forms.Button
    Friend WithEvents ButtonDeleteUser As System.Windows.Forms.Button
    Friend WithEvents ButtonClose As System.Windows.Forms.Button
    Friend WithEvents ButtonHelp As System.Windows.Forms.Button
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPageUsers As System.Windows.Forms.TabPage
End Class
