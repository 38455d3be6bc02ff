<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EditUserForm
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
        Me.TextBoxUserName = New System.Windows.Forms.TextBox()
        Me.GroupBoxUserType = New System.Windows.Forms.GroupBox()
        Me.RadioButtonAdministrator = New System.Windows.Forms.RadioButton()
        Me.RadioButtonSupervisor = New System.Windows.Forms.RadioButton()
        Me.RadioButtonAgent = New System.Windows.Forms.RadioButton()
        Me.LabelUserName = New System.Windows.Forms.Label()
        Me.LabelPassword = New System.Windows.Forms.Label()
        Me.TextBoxPassword = New System.Windows.Forms.TextBox()
        Me.ButtonOK = New System.Windows.Forms.Button()
        Me.ButtonCancel = New System.Windows.Forms.Button()
        Me.GroupBoxAccountType = New System.Windows.Forms.GroupBox()
        Me.RadioButtonDatabaseAccount = New System.Windows.Forms.RadioButton()
        Me.RadioButtonWindowsAccount = New System.Windows.Forms.RadioButton()
        Me.GroupBoxUserType.SuspendLayout()
        Me.GroupBoxAccountType.SuspendLayout()
        Me.SuspendLayout()
        '
        'TextBoxUserName
        '
        Me.TextBoxUserName.Location = New System.Drawing.Point(105, 19)
        Me.TextBoxUserName.Name = "TextBoxUserName"
        Me.TextBoxUserName.Size = New System.Drawing.Size(201, 20)
        Me.TextBoxUserName.TabIndex = 1
        '
        'GroupBoxUserType
        '
        Me.GroupBoxUserType.Controls.Add(Me.RadioButtonAdministrator)
        Me.GroupBoxUserType.Controls.Add(Me.RadioButtonSupervisor)
        Me.GroupBoxUserType.Controls.Add(Me.RadioButtonAgent)
        Me.GroupBoxUserType.Location = New System.Drawing.Point(164, 73)
        Me.GroupBoxUserType.Name = "GroupBoxUserType"
        Me.GroupBoxUserType.Size = New System.Drawing.Size(142, 96)
        Me.GroupBoxUserType.TabIndex = 5
        Me.GroupBoxUserType.TabStop = False
        Me.GroupBoxUserType.Text = "User Type"
        '
        'RadioButtonAdministrator
        '
        Me.RadioButtonAdministrator.AutoSize = True
        Me.RadioButtonAdministrator.Location = New System.Drawing.Point(18, 65)
        Me.RadioButtonAdministrator.Name = "RadioButtonAdministrator"
        Me.RadioButtonAdministrator.Size = New System.Drawing.Size(85, 17)
        Me.RadioButtonAdministrator.TabIndex = 2
        Me.RadioButtonAdministrator.TabStop = True
        Me.RadioButtonAdministrator.Text = "Administrator"
        Me.RadioButtonAdministrator.UseVisualStyleBackColor = True
        '
        'RadioButtonSupervisor
        '
        Me.RadioButtonSupervisor.AutoSize = True
        Me.RadioButtonSupervisor.Location = New System.Drawing.Point(18, 42)
        Me.RadioButtonSupervisor.Name = "RadioButtonSupervisor"
        Me.RadioButtonSupervisor.Size = New System.Drawing.Size(75, 17)
        Me.RadioButtonSupervisor.TabIndex = 1
        Me.RadioButtonSupervisor.TabStop = True
        Me.RadioButtonSupervisor.Text = "Supervisor"
        Me.RadioButtonSupervisor.UseVisualStyleBackColor = True
        '
        'RadioButtonAgent
        '
        Me.RadioButtonAgent.AutoSize = True
        Me.RadioButtonAgent.Location = New System.Drawing.Point(18, 19)
        Me.RadioButtonAgent.Name = "RadioButtonAgent"
        Me.RadioButtonAgent.Size = New System.Drawing.Size(53, 17)
        Me.RadioButtonAgent.TabIndex = 0
        Me.RadioButtonAgent.TabStop = True
        Me.RadioButtonAgent.Text = "Agent"
        Me.RadioButtonAgent.UseVisualStyleBackColor = True
        '
        'LabelUserName
        '
        Me.LabelUserName.AutoSize = True
        Me.LabelUserName.Location = New System.Drawing.Point(21, 22)
        Me.LabelUserName.Name = "LabelUserName"
        Me.LabelUserName.Size = New System.Drawing.Size(60, 13)
        Me.LabelUserName.TabIndex = 0
        Me.LabelUserName.Text = "User Name"
        '
        'LabelPassword
        '
        Me.LabelPassword.AutoSize = True
        Me.LabelPassword.Location = New System.Drawing.Point(21, 48)
        Me.LabelPassword.Name = "LabelPassword"
        Me.LabelPassword.Size = New System.Drawing.Size(78, 13)
        Me.LabelPassword.TabIndex = 2
        Me.LabelPassword.Text = "New Password"
        '
        'TextBoxPassword
        '
        Me.TextBoxPassword.Location = New System.Drawing.Point(105, 45)
        Me.TextBoxPassword.Name = "TextBoxPassword"
        Me.TextBoxPassword.Size = New System.Drawing.Size(201, 20)
        Me.TextBoxPassword.TabIndex = 3
        '
        'ButtonOK
        '
        Me.ButtonOK.Location = New System.Drawing.Point(87, 183)
        Me.ButtonOK.Name = "ButtonOK"
        Me.ButtonOK.Size = New System.Drawing.Size(75, 23)
        Me.ButtonOK.TabIndex = 6
        Me.ButtonOK.Text = "&OK"
        Me.ButtonOK.UseVisualStyleBackColor = True
        '
        'ButtonCancel
        '
        Me.ButtonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonCancel.Location = New System.Drawing.Point(168, 183)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Size = New System.Drawing.Size(75, 23)
        Me.ButtonCancel.TabIndex = 7
        Me.ButtonCancel.Text = "&Cancel"
        Me.ButtonCancel.UseVisualStyleBackColor = True
        '
        'GroupBoxAccountType
        '
        Me.GroupBoxAccountType.Controls.Add(Me.RadioButtonDatabaseAccount)
        Me.GroupBoxAccountType.Controls.Add(Me.RadioButtonWindowsAccount)
        Me.GroupBoxAccountType.Location = New System.Drawing.Point(25, 73)
        Me.GroupBoxAccountType.Name = "GroupBoxAccountType"
        Me.GroupBoxAccountType.Size = New System.Drawing.Size(133, 96)
        Me.GroupBoxAccountType.TabIndex = 4
        Me.GroupBoxAccountType.TabStop = False
        Me.GroupBoxAccountType.Text = "Account Type"
        '
        'RadioButtonDatabaseAccount
        '
        Me.RadioButtonDatabaseAccount.AutoSize = True
        Me.RadioButtonDatabaseAccount.Location = New System.Drawing.Point(18, 19)
        Me.RadioButtonDatabaseAccount.Name = "RadioButtonDatabaseAccount"
        Me.RadioButtonDatabaseAccount.Size = New System.Drawing.Size(71, 17)
        Me.RadioButtonDatabaseAccount.TabIndex = 0
        Me.RadioButtonDatabaseAccount.TabStop = True
        Me.RadioButtonDatabaseAccount.Text = "Database"
        Me.RadioButtonDatabaseAccount.UseVisualStyleBackColor = True
        '
        'RadioButtonWindowsAccount
        '
        Me.RadioButtonWindowsAccount.AutoSize = True
        Me.RadioButtonWindowsAccount.Location = New System.Drawing.Point(18, 42)
        Me.RadioButtonWindowsAccount.Name = "RadioButtonWindowsAccount"
        Me.RadioButtonWindowsAccount.Size = New System.Drawing.Size(69, 17)
        Me.RadioButtonWindowsAccount.TabIndex = 1
        Me.RadioButtonWindowsAccount.TabStop = True
        Me.RadioButtonWindowsAccount.Text = "Windows"
        Me.RadioButtonWindowsAccount.UseVisualStyleBackColor = True
        '
        'EditUserForm
        '
        Me.AcceptButton = Me.ButtonOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.ButtonCancel
        Me.ClientSize = New System.Drawing.Size(331, 224)
        Me.Controls.Add(Me.GroupBoxAccountType)
        Me.Controls.Add(Me.ButtonCancel)
        Me.Controls.Add(Me.ButtonOK)
        Me.Controls.Add(Me.LabelPassword)
        Me.Controls.Add(Me.TextBoxPassword)
        Me.Controls.Add(Me.LabelUserName)
        Me.Controls.Add(Me.GroupBoxUserType)
        Me.Controls.Add(Me.TextBoxUserName)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.HelpButton = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "EditUserForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "AddEditUserForm"
        Me.GroupBoxUserType.ResumeLayout(False)
        Me.GroupBoxUserType.PerformLayout()
        Me.GroupBoxAccountType.ResumeLayout(False)
        Me.GroupBoxAccountType.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TextBoxUserName As System.Windows.Forms.TextBox
    Friend WithEvents GroupBoxUserType As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButtonAdministrator As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonSupervisor As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonAgent As System.Windows.Forms.RadioButton
    Friend WithEvents LabelUserName As System.Windows.Forms.Label
    Friend WithEvents LabelPassword As System.Windows.Forms.Label
    Friend WithEvents TextBoxPassword As System.Windows.Forms.TextBox
    Friend WithEvents ButtonOK As System.Windows.Forms.Button
    Friend WithEvents ButtonCancel As System.Windows.Forms.Button
    Friend WithEvents GroupBoxAccountType As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButtonDatabaseAccount As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonWindowsAccount As System.Windows.Forms.RadioButton
End Class
