<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class ChangePasswordForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.LabelOldPassword = New System.Windows.Forms.Label()
        Me.LabelNewPassword = New System.Windows.Forms.Label()
        Me.LabelConfirmNew = New System.Windows.Forms.Label()
        Me.TextBoxOldPassword = New System.Windows.Forms.TextBox()
        Me.TextBoxNewPassword = New System.Windows.Forms.TextBox()
        Me.TextBoxNewConfirm = New System.Windows.Forms.TextBox()
        Me.ButtonOK = New System.Windows.Forms.Button()
        Me.ButtonCancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'LabelOldPassword
        '
        Me.LabelOldPassword.AutoSize = True
        Me.LabelOldPassword.Location = New System.Drawing.Point(25, 22)
        Me.LabelOldPassword.Name = "LabelOldPassword"
        Me.LabelOldPassword.Size = New System.Drawing.Size(72, 13)
        Me.LabelOldPassword.TabIndex = 0
        Me.LabelOldPassword.Text = "Old Password"
        '
        'LabelNewPassword
        '
        Me.LabelNewPassword.AutoSize = True
        Me.LabelNewPassword.Location = New System.Drawing.Point(25, 51)
        Me.LabelNewPassword.Name = "LabelNewPassword"
        Me.LabelNewPassword.Size = New System.Drawing.Size(78, 13)
        Me.LabelNewPassword.TabIndex = 2
        Me.LabelNewPassword.Text = "New Password"
        '
        'LabelConfirmNew
        '
        Me.LabelConfirmNew.AutoSize = True
        Me.LabelConfirmNew.Location = New System.Drawing.Point(25, 80)
        Me.LabelConfirmNew.Name = "LabelConfirmNew"
        Me.LabelConfirmNew.Size = New System.Drawing.Size(67, 13)
        Me.LabelConfirmNew.TabIndex = 4
        Me.LabelConfirmNew.Text = "Confirm New"
        '
        'TextBoxOldPassword
        '
        Me.TextBoxOldPassword.Location = New System.Drawing.Point(147, 19)
        Me.TextBoxOldPassword.Name = "TextBoxOldPassword"
        Me.TextBoxOldPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.TextBoxOldPassword.Size = New System.Drawing.Size(100, 20)
        Me.TextBoxOldPassword.TabIndex = 1
        '
        'TextBoxNewPassword
        '
        Me.TextBoxNewPassword.Location = New System.Drawing.Point(147, 48)
        Me.TextBoxNewPassword.Name = "TextBoxNewPassword"
        Me.TextBoxNewPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.TextBoxNewPassword.Size = New System.Drawing.Size(100, 20)
        Me.TextBoxNewPassword.TabIndex = 3
        '
        'TextBoxNewConfirm
        '
        Me.TextBoxNewConfirm.Location = New System.Drawing.Point(147, 77)
        Me.TextBoxNewConfirm.Name = "TextBoxNewConfirm"
        Me.TextBoxNewConfirm.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.TextBoxNewConfirm.Size = New System.Drawing.Size(100, 20)
        Me.TextBoxNewConfirm.TabIndex = 5
        '
        'ButtonOK
        '
        Me.ButtonOK.Location = New System.Drawing.Point(61, 115)
        Me.ButtonOK.Name = "ButtonOK"
        Me.ButtonOK.Size = New System.Drawing.Size(75, 23)
        Me.ButtonOK.TabIndex = 6
        Me.ButtonOK.Text = "&OK"
        Me.ButtonOK.UseVisualStyleBackColor = True
        '
        'ButtonCancel
        '
        Me.ButtonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonCancel.Location = New System.Drawing.Point(142, 115)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Size = New System.Drawing.Size(75, 23)
        Me.ButtonCancel.TabIndex = 7
        Me.ButtonCancel.Text = "&Cancel"
        Me.ButtonCancel.UseVisualStyleBackColor = True
        '
        'ChangePasswordForm
        '
        Me.AcceptButton = Me.ButtonOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.ButtonCancel
        Me.ClientSize = New System.Drawing.Size(279, 161)
        Me.Controls.Add(Me.ButtonCancel)
        Me.Controls.Add(Me.ButtonOK)
        Me.Controls.Add(Me.TextBoxNewConfirm)
        Me.Controls.Add(Me.TextBoxNewPassword)
        Me.Controls.Add(Me.TextBoxOldPassword)
        Me.Controls.Add(Me.LabelConfirmNew)
        Me.Controls.Add(Me.LabelNewPassword)
        Me.Controls.Add(Me.LabelOldPassword)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.HelpButton = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ChangePasswordForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Change Password"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents LabelOldPassword As Label
    Friend WithEvents LabelNewPassword As Label
    Friend WithEvents LabelConfirmNew As Label
    Friend WithEvents TextBoxOldPassword As TextBox
    Friend WithEvents TextBoxNewPassword As TextBox
    Friend WithEvents TextBoxNewConfirm As TextBox
    Friend WithEvents ButtonOK As Button
    Friend WithEvents ButtonCancel As Button
End Class
