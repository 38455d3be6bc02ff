<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ReportsSettingsForm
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
        Me.ButtonCancel = New System.Windows.Forms.Button()
        Me.ButtonOK = New System.Windows.Forms.Button()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPageConnections = New System.Windows.Forms.TabPage()
        Me.GroupBoxTelephonyServer = New System.Windows.Forms.GroupBox()
        Me.TextBoxCXServerAddress = New System.Windows.Forms.TextBox()
        Me.LabelCXServerAddress = New System.Windows.Forms.Label()
        Me.GroupBoxDatabase = New System.Windows.Forms.GroupBox()
        Me.CheckBoxDBUseWindowsAuthentication = New System.Windows.Forms.CheckBox()
        Me.TextBoxDBServerAddress = New System.Windows.Forms.TextBox()
        Me.TextBoxDBUserName = New System.Windows.Forms.TextBox()
        Me.TextBoxDBUserPassword = New System.Windows.Forms.TextBox()
        Me.LabelDBServerAddress = New System.Windows.Forms.Label()
        Me.LabelDBUserName = New System.Windows.Forms.Label()
        Me.LabelDBUserPassword = New System.Windows.Forms.Label()
        Me.TabPagePresentation = New System.Windows.Forms.TabPage()
        Me.GroupBoxInputItemLabels = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.LabelUser0 = New System.Windows.Forms.Label()
        Me.LabelUser5 = New System.Windows.Forms.Label()
        Me.TextBoxUser0 = New System.Windows.Forms.TextBox()
        Me.TextBoxUser5 = New System.Windows.Forms.TextBox()
        Me.LabelUser1 = New System.Windows.Forms.Label()
        Me.LabelUser2 = New System.Windows.Forms.Label()
        Me.LabelUser3 = New System.Windows.Forms.Label()
        Me.LabelUser4 = New System.Windows.Forms.Label()
        Me.TextBoxUser1 = New System.Windows.Forms.TextBox()
        Me.TextBoxUser2 = New System.Windows.Forms.TextBox()
        Me.TextBoxUser3 = New System.Windows.Forms.TextBox()
        Me.TextBoxUser4 = New System.Windows.Forms.TextBox()
        Me.LabelUser6 = New System.Windows.Forms.Label()
        Me.LabelUser7 = New System.Windows.Forms.Label()
        Me.LabelUser8 = New System.Windows.Forms.Label()
        Me.LabelUser9 = New System.Windows.Forms.Label()
        Me.TextBoxUser6 = New System.Windows.Forms.TextBox()
        Me.TextBoxUser7 = New System.Windows.Forms.TextBox()
        Me.TextBoxUser8 = New System.Windows.Forms.TextBox()
        Me.TextBoxUser9 = New System.Windows.Forms.TextBox()
        Me.TextBoxCXTenantName = New System.Windows.Forms.TextBox()
        Me.LabelCXTenantName = New System.Windows.Forms.Label()
        Me.TabControl1.SuspendLayout()
        Me.TabPageConnections.SuspendLayout()
        Me.GroupBoxTelephonyServer.SuspendLayout()
        Me.GroupBoxDatabase.SuspendLayout()
        Me.TabPagePresentation.SuspendLayout()
        Me.GroupBoxInputItemLabels.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ButtonCancel
        '
        Me.ButtonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonCancel.Location = New System.Drawing.Point(380, 337)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Size = New System.Drawing.Size(75, 23)
        Me.ButtonCancel.TabIndex = 1
        Me.ButtonCancel.Text = "&Cancel"
        Me.ButtonCancel.UseVisualStyleBackColor = True
        '
        'ButtonOK
        '
        Me.ButtonOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.ButtonOK.Location = New System.Drawing.Point(299, 337)
        Me.ButtonOK.Name = "ButtonOK"
        Me.ButtonOK.Size = New System.Drawing.Size(75, 23)
        Me.ButtonOK.TabIndex = 0
        Me.ButtonOK.Text = "&OK"
        Me.ButtonOK.UseVisualStyleBackColor = True
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPageConnections)
        Me.TabControl1.Controls.Add(Me.TabPagePresentation)
        Me.TabControl1.Location = New System.Drawing.Point(12, 12)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(443, 319)
        Me.TabControl1.TabIndex = 2
        '
        'TabPageConnections
        '
        Me.TabPageConnections.Controls.Add(Me.GroupBoxTelephonyServer)
        Me.TabPageConnections.Controls.Add(Me.GroupBoxDatabase)
        Me.TabPageConnections.Location = New System.Drawing.Point(4, 22)
        Me.TabPageConnections.Name = "TabPageConnections"
        Me.TabPageConnections.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageConnections.Size = New System.Drawing.Size(435, 293)
        Me.TabPageConnections.TabIndex = 0
        Me.TabPageConnections.Text = "Connections"
        Me.TabPageConnections.UseVisualStyleBackColor = True
        '
        'GroupBoxTelephonyServer
        '
        Me.GroupBoxTelephonyServer.Controls.Add(Me.TextBoxCXTenantName)
        Me.GroupBoxTelephonyServer.Controls.Add(Me.LabelCXTenantName)
        Me.GroupBoxTelephonyServer.Controls.Add(Me.TextBoxCXServerAddress)
        Me.GroupBoxTelephonyServer.Controls.Add(Me.LabelCXServerAddress)
        Me.GroupBoxTelephonyServer.Location = New System.Drawing.Point(17, 14)
        Me.GroupBoxTelephonyServer.Name = "GroupBoxTelephonyServer"
        Me.GroupBoxTelephonyServer.Size = New System.Drawing.Size(397, 82)
        Me.GroupBoxTelephonyServer.TabIndex = 0
        Me.GroupBoxTelephonyServer.TabStop = False
        Me.GroupBoxTelephonyServer.Text = "Telephony Server Connection"
        '
        'TextBoxCXServerAddress
        '
        Me.TextBoxCXServerAddress.Location = New System.Drawing.Point(98, 20)
        Me.TextBoxCXServerAddress.Name = "TextBoxCXServerAddress"
        Me.TextBoxCXServerAddress.Size = New System.Drawing.Size(285, 20)
        Me.TextBoxCXServerAddress.TabIndex = 1
        '
        'LabelCXServerAddress
        '
        Me.LabelCXServerAddress.AutoSize = True
        Me.LabelCXServerAddress.Location = New System.Drawing.Point(14, 23)
        Me.LabelCXServerAddress.Name = "LabelCXServerAddress"
        Me.LabelCXServerAddress.Size = New System.Drawing.Size(69, 13)
        Me.LabelCXServerAddress.TabIndex = 0
        Me.LabelCXServerAddress.Text = "Server Name"
        '
        'GroupBoxDatabase
        '
        Me.GroupBoxDatabase.Controls.Add(Me.CheckBoxDBUseWindowsAuthentication)
        Me.GroupBoxDatabase.Controls.Add(Me.TextBoxDBServerAddress)
        Me.GroupBoxDatabase.Controls.Add(Me.TextBoxDBUserName)
        Me.GroupBoxDatabase.Controls.Add(Me.TextBoxDBUserPassword)
        Me.GroupBoxDatabase.Controls.Add(Me.LabelDBServerAddress)
        Me.GroupBoxDatabase.Controls.Add(Me.LabelDBUserName)
        Me.GroupBoxDatabase.Controls.Add(Me.LabelDBUserPassword)
        Me.GroupBoxDatabase.Location = New System.Drawing.Point(17, 102)
        Me.GroupBoxDatabase.Name = "GroupBoxDatabase"
        Me.GroupBoxDatabase.Size = New System.Drawing.Size(397, 110)
        Me.GroupBoxDatabase.TabIndex = 1
        Me.GroupBoxDatabase.TabStop = False
        Me.GroupBoxDatabase.Text = "TeamQ Database Connection"
        '
        'CheckBoxDBUseWindowsAuthentication
        '
        Me.CheckBoxDBUseWindowsAuthentication.AutoSize = True
        Me.CheckBoxDBUseWindowsAuthentication.Location = New System.Drawing.Point(18, 76)
        Me.CheckBoxDBUseWindowsAuthentication.Name = "CheckBoxDBUseWindowsAuthentication"
        Me.CheckBoxDBUseWindowsAuthentication.Size = New System.Drawing.Size(163, 17)
        Me.CheckBoxDBUseWindowsAuthentication.TabIndex = 6
        Me.CheckBoxDBUseWindowsAuthentication.Text = "Use Windows Authentication"
        Me.CheckBoxDBUseWindowsAuthentication.UseVisualStyleBackColor = True
        '
        'TextBoxDBServerAddress
        '
        Me.TextBoxDBServerAddress.Location = New System.Drawing.Point(100, 20)
        Me.TextBoxDBServerAddress.Name = "TextBoxDBServerAddress"
        Me.TextBoxDBServerAddress.Size = New System.Drawing.Size(285, 20)
        Me.TextBoxDBServerAddress.TabIndex = 1
        '
        'TextBoxDBUserName
        '
        Me.TextBoxDBUserName.Location = New System.Drawing.Point(100, 46)
        Me.TextBoxDBUserName.Name = "TextBoxDBUserName"
        Me.TextBoxDBUserName.Size = New System.Drawing.Size(101, 20)
        Me.TextBoxDBUserName.TabIndex = 3
        '
        'TextBoxDBUserPassword
        '
        Me.TextBoxDBUserPassword.Location = New System.Drawing.Point(284, 47)
        Me.TextBoxDBUserPassword.Name = "TextBoxDBUserPassword"
        Me.TextBoxDBUserPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.TextBoxDBUserPassword.Size = New System.Drawing.Size(101, 20)
        Me.TextBoxDBUserPassword.TabIndex = 5
        '
        'LabelDBServerAddress
        '
        Me.LabelDBServerAddress.AutoSize = True
        Me.LabelDBServerAddress.Location = New System.Drawing.Point(14, 23)
        Me.LabelDBServerAddress.Name = "LabelDBServerAddress"
        Me.LabelDBServerAddress.Size = New System.Drawing.Size(69, 13)
        Me.LabelDBServerAddress.TabIndex = 0
        Me.LabelDBServerAddress.Text = "Server Name"
        '
        'LabelDBUserName
        '
        Me.LabelDBUserName.AutoSize = True
        Me.LabelDBUserName.Location = New System.Drawing.Point(14, 49)
        Me.LabelDBUserName.Name = "LabelDBUserName"
        Me.LabelDBUserName.Size = New System.Drawing.Size(60, 13)
        Me.LabelDBUserName.TabIndex = 2
        Me.LabelDBUserName.Text = "User Name"
        '
        'LabelDBUserPassword
        '
        Me.LabelDBUserPassword.AutoSize = True
        Me.LabelDBUserPassword.Location = New System.Drawing.Point(221, 50)
        Me.LabelDBUserPassword.Name = "LabelDBUserPassword"
        Me.LabelDBUserPassword.Size = New System.Drawing.Size(53, 13)
        Me.LabelDBUserPassword.TabIndex = 4
        Me.LabelDBUserPassword.Text = "Password"
        '
        'TabPagePresentation
        '
        Me.TabPagePresentation.Controls.Add(Me.GroupBoxInputItemLabels)
        Me.TabPagePresentation.Location = New System.Drawing.Point(4, 22)
        Me.TabPagePresentation.Name = "TabPagePresentation"
        Me.TabPagePresentation.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPagePresentation.Size = New System.Drawing.Size(435, 293)
        Me.TabPagePresentation.TabIndex = 1
        Me.TabPagePresentation.Text = "Presentation"
        Me.TabPagePresentation.UseVisualStyleBackColor = True
        '
        'GroupBoxInputItemLabels
        '
        Me.GroupBoxInputItemLabels.Controls.Add(Me.TableLayoutPanel1)
        Me.GroupBoxInputItemLabels.Location = New System.Drawing.Point(17, 14)
        Me.GroupBoxInputItemLabels.Name = "GroupBoxInputItemLabels"
        Me.GroupBoxInputItemLabels.Size = New System.Drawing.Size(397, 157)
        Me.GroupBoxInputItemLabels.TabIndex = 0
        Me.GroupBoxInputItemLabels.TabStop = False
        Me.GroupBoxInputItemLabels.Text = "User Field Labels"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 4
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.LabelUser0, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.LabelUser5, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.TextBoxUser0, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.TextBoxUser5, 3, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.LabelUser1, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.LabelUser2, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.LabelUser3, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.LabelUser4, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.TextBoxUser1, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.TextBoxUser2, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.TextBoxUser3, 1, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.TextBoxUser4, 1, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.LabelUser6, 2, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.LabelUser7, 2, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.LabelUser8, 2, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.LabelUser9, 2, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.TextBoxUser6, 3, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.TextBoxUser7, 3, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.TextBoxUser8, 3, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.TextBoxUser9, 3, 4)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(3, 16)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 6
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(391, 138)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'LabelUser0
        '
        Me.LabelUser0.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LabelUser0.AutoSize = True
        Me.LabelUser0.Location = New System.Drawing.Point(3, 6)
        Me.LabelUser0.Name = "LabelUser0"
        Me.LabelUser0.Size = New System.Drawing.Size(66, 13)
        Me.LabelUser0.TabIndex = 0
        Me.LabelUser0.Text = "User Field 0:"
        '
        'LabelUser5
        '
        Me.LabelUser5.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LabelUser5.AutoSize = True
        Me.LabelUser5.Location = New System.Drawing.Point(198, 6)
        Me.LabelUser5.Name = "LabelUser5"
        Me.LabelUser5.Size = New System.Drawing.Size(66, 13)
        Me.LabelUser5.TabIndex = 10
        Me.LabelUser5.Text = "User Field 5:"
        '
        'TextBoxUser0
        '
        Me.TextBoxUser0.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.TextBoxUser0.Location = New System.Drawing.Point(75, 3)
        Me.TextBoxUser0.Name = "TextBoxUser0"
        Me.TextBoxUser0.Size = New System.Drawing.Size(106, 20)
        Me.TextBoxUser0.TabIndex = 1
        '
        'TextBoxUser5
        '
        Me.TextBoxUser5.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.TextBoxUser5.Location = New System.Drawing.Point(270, 3)
        Me.TextBoxUser5.Name = "TextBoxUser5"
        Me.TextBoxUser5.Size = New System.Drawing.Size(106, 20)
        Me.TextBoxUser5.TabIndex = 11
        '
        'LabelUser1
        '
        Me.LabelUser1.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LabelUser1.AutoSize = True
        Me.LabelUser1.Location = New System.Drawing.Point(3, 32)
        Me.LabelUser1.Name = "LabelUser1"
        Me.LabelUser1.Size = New System.Drawing.Size(66, 13)
        Me.LabelUser1.TabIndex = 2
        Me.LabelUser1.Text = "User Field 1:"
        '
        'LabelUser2
        '
        Me.LabelUser2.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LabelUser2.AutoSize = True
        Me.LabelUser2.Location = New System.Drawing.Point(3, 58)
        Me.LabelUser2.Name = "LabelUser2"
        Me.LabelUser2.Size = New System.Drawing.Size(66, 13)
        Me.LabelUser2.TabIndex = 4
        Me.LabelUser2.Text = "User Field 2:"
        '
        'LabelUser3
        '
        Me.LabelUser3.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LabelUser3.AutoSize = True
        Me.LabelUser3.Location = New System.Drawing.Point(3, 84)
        Me.LabelUser3.Name = "LabelUser3"
        Me.LabelUser3.Size = New System.Drawing.Size(66, 13)
        Me.LabelUser3.TabIndex = 6
        Me.LabelUser3.Text = "User Field 3:"
        '
        'LabelUser4
        '
        Me.LabelUser4.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LabelUser4.AutoSize = True
        Me.LabelUser4.Location = New System.Drawing.Point(3, 110)
        Me.LabelUser4.Name = "LabelUser4"
        Me.LabelUser4.Size = New System.Drawing.Size(66, 13)
        Me.LabelUser4.TabIndex = 8
        Me.LabelUser4.Text = "User Field 4:"
        '
        'TextBoxUser1
        '
        Me.TextBoxUser1.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.TextBoxUser1.Location = New System.Drawing.Point(75, 29)
        Me.TextBoxUser1.Name = "TextBoxUser1"
        Me.TextBoxUser1.Size = New System.Drawing.Size(106, 20)
        Me.TextBoxUser1.TabIndex = 3
        '
        'TextBoxUser2
        '
        Me.TextBoxUser2.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.TextBoxUser2.Location = New System.Drawing.Point(75, 55)
        Me.TextBoxUser2.Name = "TextBoxUser2"
        Me.TextBoxUser2.Size = New System.Drawing.Size(106, 20)
        Me.TextBoxUser2.TabIndex = 5
        '
        'TextBoxUser3
        '
        Me.TextBoxUser3.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.TextBoxUser3.Location = New System.Drawing.Point(75, 81)
        Me.TextBoxUser3.Name = "TextBoxUser3"
        Me.TextBoxUser3.Size = New System.Drawing.Size(106, 20)
        Me.TextBoxUser3.TabIndex = 7
        '
        'TextBoxUser4
        '
        Me.TextBoxUser4.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.TextBoxUser4.Location = New System.Drawing.Point(75, 107)
        Me.TextBoxUser4.Name = "TextBoxUser4"
        Me.TextBoxUser4.Size = New System.Drawing.Size(106, 20)
        Me.TextBoxUser4.TabIndex = 9
        '
        'LabelUser6
        '
        Me.LabelUser6.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LabelUser6.AutoSize = True
        Me.LabelUser6.Location = New System.Drawing.Point(198, 32)
        Me.LabelUser6.Name = "LabelUser6"
        Me.LabelUser6.Size = New System.Drawing.Size(66, 13)
        Me.LabelUser6.TabIndex = 12
        Me.LabelUser6.Text = "User Field 6:"
        '
        'LabelUser7
        '
        Me.LabelUser7.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LabelUser7.AutoSize = True
        Me.LabelUser7.Location = New System.Drawing.Point(198, 58)
        Me.LabelUser7.Name = "LabelUser7"
        Me.LabelUser7.Size = New System.Drawing.Size(66, 13)
        Me.LabelUser7.TabIndex = 14
        Me.LabelUser7.Text = "User Field 7:"
        '
        'LabelUser8
        '
        Me.LabelUser8.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LabelUser8.AutoSize = True
        Me.LabelUser8.Location = New System.Drawing.Point(198, 84)
        Me.LabelUser8.Name = "LabelUser8"
        Me.LabelUser8.Size = New System.Drawing.Size(66, 13)
        Me.LabelUser8.TabIndex = 16
        Me.LabelUser8.Text = "User Field 8:"
        '
        'LabelUser9
        '
        Me.LabelUser9.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LabelUser9.AutoSize = True
        Me.LabelUser9.Location = New System.Drawing.Point(198, 110)
        Me.LabelUser9.Name = "LabelUser9"
        Me.LabelUser9.Size = New System.Drawing.Size(66, 13)
        Me.LabelUser9.TabIndex = 18
        Me.LabelUser9.Text = "User Field 9:"
        '
        'TextBoxUser6
        '
        Me.TextBoxUser6.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.TextBoxUser6.Location = New System.Drawing.Point(270, 29)
        Me.TextBoxUser6.Name = "TextBoxUser6"
        Me.TextBoxUser6.Size = New System.Drawing.Size(106, 20)
        Me.TextBoxUser6.TabIndex = 13
        '
        'TextBoxUser7
        '
        Me.TextBoxUser7.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.TextBoxUser7.Location = New System.Drawing.Point(270, 55)
        Me.TextBoxUser7.Name = "TextBoxUser7"
        Me.TextBoxUser7.Size = New System.Drawing.Size(106, 20)
        Me.TextBoxUser7.TabIndex = 15
        '
        'TextBoxUser8
        '
        Me.TextBoxUser8.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.TextBoxUser8.Location = New System.Drawing.Point(270, 81)
        Me.TextBoxUser8.Name = "TextBoxUser8"
        Me.TextBoxUser8.Size = New System.Drawing.Size(106, 20)
        Me.TextBoxUser8.TabIndex = 17
        '
        'TextBoxUser9
        '
        Me.TextBoxUser9.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.TextBoxUser9.Location = New System.Drawing.Point(270, 107)
        Me.TextBoxUser9.Name = "TextBoxUser9"
        Me.TextBoxUser9.Size = New System.Drawing.Size(106, 20)
        Me.TextBoxUser9.TabIndex = 19
        '
        'TextBoxCXTenantName
        '
        Me.TextBoxCXTenantName.Location = New System.Drawing.Point(98, 47)
        Me.TextBoxCXTenantName.Name = "TextBoxCXTenantName"
        Me.TextBoxCXTenantName.Size = New System.Drawing.Size(285, 20)
        Me.TextBoxCXTenantName.TabIndex = 3
        '
        'LabelCXTenantName
        '
        Me.LabelCXTenantName.AutoSize = True
        Me.LabelCXTenantName.Location = New System.Drawing.Point(14, 50)
        Me.LabelCXTenantName.Name = "LabelCXTenantName"
        Me.LabelCXTenantName.Size = New System.Drawing.Size(74, 13)
        Me.LabelCXTenantName.TabIndex = 2
        Me.LabelCXTenantName.Text = "Logon Tenant"
        '
        'ReportsSettingsForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.ButtonCancel
        Me.ClientSize = New System.Drawing.Size(468, 373)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.ButtonCancel)
        Me.Controls.Add(Me.ButtonOK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.HelpButton = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ReportsSettingsForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Settings"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPageConnections.ResumeLayout(False)
        Me.GroupBoxTelephonyServer.ResumeLayout(False)
        Me.GroupBoxTelephonyServer.PerformLayout()
        Me.GroupBoxDatabase.ResumeLayout(False)
        Me.GroupBoxDatabase.PerformLayout()
        Me.TabPagePresentation.ResumeLayout(False)
        Me.GroupBoxInputItemLabels.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ButtonCancel As System.Windows.Forms.Button
    Friend WithEvents ButtonOK As System.Windows.Forms.Button
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPageConnections As System.Windows.Forms.TabPage
    Friend WithEvents GroupBoxTelephonyServer As System.Windows.Forms.GroupBox
    Friend WithEvents TextBoxCXServerAddress As System.Windows.Forms.TextBox
    Friend WithEvents LabelCXServerAddress As System.Windows.Forms.Label
    Public WithEvents GroupBoxDatabase As System.Windows.Forms.GroupBox
    Friend WithEvents CheckBoxDBUseWindowsAuthentication As System.Windows.Forms.CheckBox
    Public WithEvents TextBoxDBServerAddress As System.Windows.Forms.TextBox
    Public WithEvents TextBoxDBUserName As System.Windows.Forms.TextBox
    Public WithEvents TextBoxDBUserPassword As System.Windows.Forms.TextBox
    Public WithEvents LabelDBServerAddress As System.Windows.Forms.Label
    Public WithEvents LabelDBUserName As System.Windows.Forms.Label
    Public WithEvents LabelDBUserPassword As System.Windows.Forms.Label
    Friend WithEvents TabPagePresentation As System.Windows.Forms.TabPage
    Friend WithEvents GroupBoxInputItemLabels As System.Windows.Forms.GroupBox
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents LabelUser0 As System.Windows.Forms.Label
    Friend WithEvents LabelUser5 As System.Windows.Forms.Label
    Friend WithEvents TextBoxUser0 As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxUser5 As System.Windows.Forms.TextBox
    Friend WithEvents LabelUser1 As System.Windows.Forms.Label
    Friend WithEvents LabelUser2 As System.Windows.Forms.Label
    Friend WithEvents LabelUser3 As System.Windows.Forms.Label
    Friend WithEvents LabelUser4 As System.Windows.Forms.Label
    Friend WithEvents TextBoxUser1 As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxUser2 As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxUser3 As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxUser4 As System.Windows.Forms.TextBox
    Friend WithEvents LabelUser6 As System.Windows.Forms.Label
    Friend WithEvents LabelUser7 As System.Windows.Forms.Label
    Friend WithEvents LabelUser8 As System.Windows.Forms.Label
    Friend WithEvents LabelUser9 As System.Windows.Forms.Label
    Friend WithEvents TextBoxUser6 As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxUser7 As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxUser8 As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxUser9 As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxCXTenantName As System.Windows.Forms.TextBox
    Friend WithEvents LabelCXTenantName As System.Windows.Forms.Label
End Class
