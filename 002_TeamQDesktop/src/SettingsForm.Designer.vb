<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class SettingsForm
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
        Me.TextBoxCXServerAddress = New System.Windows.Forms.TextBox()
        Me.LabelCXServerAddress = New System.Windows.Forms.Label()
        Me.ButtonCancel = New System.Windows.Forms.Button()
        Me.ButtonOK = New System.Windows.Forms.Button()
        Me.GroupBoxDatabase = New System.Windows.Forms.GroupBox()
        Me.ButtonChangePassword = New System.Windows.Forms.Button()
        Me.CheckBoxDBUseWindowsAuthentication = New System.Windows.Forms.CheckBox()
        Me.TextBoxDBServerAddress = New System.Windows.Forms.TextBox()
        Me.TextBoxDBUserName = New System.Windows.Forms.TextBox()
        Me.TextBoxDBUserPassword = New System.Windows.Forms.TextBox()
        Me.LabelDBServerAddress = New System.Windows.Forms.Label()
        Me.LabelDBUserName = New System.Windows.Forms.Label()
        Me.LabelDBUserPassword = New System.Windows.Forms.Label()
        Me.GroupBoxTelephonyServer = New System.Windows.Forms.GroupBox()
        Me.TextBoxCXTenantName = New System.Windows.Forms.TextBox()
        Me.LabelCXTenantName = New System.Windows.Forms.Label()
        Me.GroupBoxTracing = New System.Windows.Forms.GroupBox()
        Me.LabelTraceLevel = New System.Windows.Forms.Label()
        Me.ComboBoxTraceLevel = New System.Windows.Forms.ComboBox()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPageNotifications = New System.Windows.Forms.TabPage()
        Me.GroupBoxWindows = New System.Windows.Forms.GroupBox()
        Me.LabelOverdueCallAction = New System.Windows.Forms.Label()
        Me.ComboBoxOverdueCallAction = New System.Windows.Forms.ComboBox()
        Me.LabelNewCallAction = New System.Windows.Forms.Label()
        Me.ComboBoxNewCallAction = New System.Windows.Forms.ComboBox()
        Me.GroupBoxSounds = New System.Windows.Forms.GroupBox()
        Me.LabelPlaySounds = New System.Windows.Forms.Label()
        Me.ComboBoxPlaySounds = New System.Windows.Forms.ComboBox()
        Me.ButtonNotifyOverdueCallSound = New System.Windows.Forms.Button()
        Me.TextBoxNotifyNewCallSound = New System.Windows.Forms.TextBox()
        Me.ButtonNotifyNewCallSound = New System.Windows.Forms.Button()
        Me.LabelNotifyOverdueCallSound = New System.Windows.Forms.Label()
        Me.TextBoxNotifyOverdueCallSound = New System.Windows.Forms.TextBox()
        Me.LabelNotifyNewCallSound = New System.Windows.Forms.Label()
        Me.GroupBoxGeneral = New System.Windows.Forms.GroupBox()
        Me.CheckBoxRepeatOverdue = New System.Windows.Forms.CheckBox()
        Me.LabelDisplayMessages = New System.Windows.Forms.Label()
        Me.ComboBoxDisplayMessages = New System.Windows.Forms.ComboBox()
        Me.TabPagePreferences = New System.Windows.Forms.TabPage()
        Me.GroupBoxInteraction = New System.Windows.Forms.GroupBox()
        Me.CheckBoxClearDisabledMessages = New System.Windows.Forms.CheckBox()
        Me.CheckBoxTakeCallOnDoubleClick = New System.Windows.Forms.CheckBox()
        Me.GroupBoxDisplay = New System.Windows.Forms.GroupBox()
        Me.ComboBoxGridDateTimeFormat = New System.Windows.Forms.ComboBox()
        Me.LabelGridDateTimeFormat = New System.Windows.Forms.Label()
        Me.CheckBoxEnableCellSelect = New System.Windows.Forms.CheckBox()
        Me.LabelRestartRequired = New System.Windows.Forms.Label()
        Me.NumericUpDownFontSize = New System.Windows.Forms.NumericUpDown()
        Me.LabelFontSize = New System.Windows.Forms.Label()
        Me.LabelDisplayStyle = New System.Windows.Forms.Label()
        Me.ComboBoxDisplayStyle = New System.Windows.Forms.ComboBox()
        Me.TabPageConnections = New System.Windows.Forms.TabPage()
        Me.GroupBoxDatabase.SuspendLayout
        Me.GroupBoxTelephonyServer.SuspendLayout
        Me.GroupBoxTracing.SuspendLayout
        Me.TabControl1.SuspendLayout
        Me.TabPageNotifications.SuspendLayout
        Me.GroupBoxWindows.SuspendLayout
        Me.GroupBoxSounds.SuspendLayout
        Me.GroupBoxGeneral.SuspendLayout
        Me.TabPagePreferences.SuspendLayout
        Me.GroupBoxInteraction.SuspendLayout
        Me.GroupBoxDisplay.SuspendLayout
        CType(Me.NumericUpDownFontSize,System.ComponentModel.ISupportInitialize).BeginInit
        Me.TabPageConnections.SuspendLayout
        Me.SuspendLayout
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
        Me.LabelCXServerAddress.AutoSize = true
        Me.LabelCXServerAddress.Location = New System.Drawing.Point(14, 23)
        Me.LabelCXServerAddress.Name = "LabelCXServerAddress"
        Me.LabelCXServerAddress.Size = New System.Drawing.Size(69, 13)
        Me.LabelCXServerAddress.TabIndex = 0
        Me.LabelCXServerAddress.Text = "Server Name"
        '
        'ButtonCancel
        '
        Me.ButtonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonCancel.Location = New System.Drawing.Point(380, 337)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Size = New System.Drawing.Size(75, 23)
        Me.ButtonCancel.TabIndex = 1
        Me.ButtonCancel.Text = "&Cancel"
        Me.ButtonCancel.UseVisualStyleBackColor = true
        '
        'ButtonOK
        '
        Me.ButtonOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.ButtonOK.Location = New System.Drawing.Point(299, 337)
        Me.ButtonOK.Name = "ButtonOK"
        Me.ButtonOK.Size = New System.Drawing.Size(75, 23)
        Me.ButtonOK.TabIndex = 0
        Me.ButtonOK.Text = "&OK"
        Me.ButtonOK.UseVisualStyleBackColor = true
        '
        'GroupBoxDatabase
        '
        Me.GroupBoxDatabase.Controls.Add(Me.ButtonChangePassword)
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
        Me.GroupBoxDatabase.TabStop = false
        Me.GroupBoxDatabase.Text = "TeamQ Database Connection"
        '
        'ButtonChangePassword
        '
        Me.ButtonChangePassword.Location = New System.Drawing.Point(224, 73)
        Me.ButtonChangePassword.Name = "ButtonChangePassword"
        Me.ButtonChangePassword.Size = New System.Drawing.Size(161, 23)
        Me.ButtonChangePassword.TabIndex = 7
        Me.ButtonChangePassword.Text = "Change Password"
        Me.ButtonChangePassword.UseVisualStyleBackColor = true
        '
        'CheckBoxDBUseWindowsAuthentication
        '
        Me.CheckBoxDBUseWindowsAuthentication.AutoSize = true
        Me.CheckBoxDBUseWindowsAuthentication.Location = New System.Drawing.Point(18, 76)
        Me.CheckBoxDBUseWindowsAuthentication.Name = "CheckBoxDBUseWindowsAuthentication"
        Me.CheckBoxDBUseWindowsAuthentication.Size = New System.Drawing.Size(163, 17)
        Me.CheckBoxDBUseWindowsAuthentication.TabIndex = 6
        Me.CheckBoxDBUseWindowsAuthentication.Text = "Use Windows Authentication"
        Me.CheckBoxDBUseWindowsAuthentication.UseVisualStyleBackColor = true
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
        Me.LabelDBServerAddress.AutoSize = true
        Me.LabelDBServerAddress.Location = New System.Drawing.Point(14, 23)
        Me.LabelDBServerAddress.Name = "LabelDBServerAddress"
        Me.LabelDBServerAddress.Size = New System.Drawing.Size(69, 13)
        Me.LabelDBServerAddress.TabIndex = 0
        Me.LabelDBServerAddress.Text = "Server Name"
        '
        'LabelDBUserName
        '
        Me.LabelDBUserName.AutoSize = true
        Me.LabelDBUserName.Location = New System.Drawing.Point(14, 49)
        Me.LabelDBUserName.Name = "LabelDBUserName"
        Me.LabelDBUserName.Size = New System.Drawing.Size(60, 13)
        Me.LabelDBUserName.TabIndex = 2
        Me.LabelDBUserName.Text = "User Name"
        '
        'LabelDBUserPassword
        '
        Me.LabelDBUserPassword.AutoSize = true
        Me.LabelDBUserPassword.Location = New System.Drawing.Point(221, 50)
        Me.LabelDBUserPassword.Name = "LabelDBUserPassword"
        Me.LabelDBUserPassword.Size = New System.Drawing.Size(53, 13)
        Me.LabelDBUserPassword.TabIndex = 4
        Me.LabelDBUserPassword.Text = "Password"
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
        Me.GroupBoxTelephonyServer.TabStop = false
        Me.GroupBoxTelephonyServer.Text = "Telephony Server Connection"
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
        Me.LabelCXTenantName.AutoSize = true
        Me.LabelCXTenantName.Location = New System.Drawing.Point(14, 50)
        Me.LabelCXTenantName.Name = "LabelCXTenantName"
        Me.LabelCXTenantName.Size = New System.Drawing.Size(74, 13)
        Me.LabelCXTenantName.TabIndex = 2
        Me.LabelCXTenantName.Text = "Logon Tenant"
        '
        'GroupBoxTracing
        '
        Me.GroupBoxTracing.Controls.Add(Me.LabelTraceLevel)
        Me.GroupBoxTracing.Controls.Add(Me.ComboBoxTraceLevel)
        Me.GroupBoxTracing.Location = New System.Drawing.Point(18, 188)
        Me.GroupBoxTracing.Name = "GroupBoxTracing"
        Me.GroupBoxTracing.Size = New System.Drawing.Size(397, 56)
        Me.GroupBoxTracing.TabIndex = 2
        Me.GroupBoxTracing.TabStop = false
        Me.GroupBoxTracing.Text = "Diagnostics"
        '
        'LabelTraceLevel
        '
        Me.LabelTraceLevel.AutoSize = true
        Me.LabelTraceLevel.Location = New System.Drawing.Point(14, 22)
        Me.LabelTraceLevel.Name = "LabelTraceLevel"
        Me.LabelTraceLevel.Size = New System.Drawing.Size(64, 13)
        Me.LabelTraceLevel.TabIndex = 0
        Me.LabelTraceLevel.Text = "Trace Level"
        '
        'ComboBoxTraceLevel
        '
        Me.ComboBoxTraceLevel.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxTraceLevel.Location = New System.Drawing.Point(134, 19)
        Me.ComboBoxTraceLevel.Name = "ComboBoxTraceLevel"
        Me.ComboBoxTraceLevel.Size = New System.Drawing.Size(103, 21)
        Me.ComboBoxTraceLevel.TabIndex = 1
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPageNotifications)
        Me.TabControl1.Controls.Add(Me.TabPagePreferences)
        Me.TabControl1.Controls.Add(Me.TabPageConnections)
        Me.TabControl1.Location = New System.Drawing.Point(12, 12)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(443, 319)
        Me.TabControl1.TabIndex = 2
        '
        'TabPageNotifications
        '
        Me.TabPageNotifications.Controls.Add(Me.GroupBoxWindows)
        Me.TabPageNotifications.Controls.Add(Me.GroupBoxSounds)
        Me.TabPageNotifications.Controls.Add(Me.GroupBoxGeneral)
        Me.TabPageNotifications.Location = New System.Drawing.Point(4, 22)
        Me.TabPageNotifications.Name = "TabPageNotifications"
        Me.TabPageNotifications.Size = New System.Drawing.Size(435, 293)
        Me.TabPageNotifications.TabIndex = 0
        Me.TabPageNotifications.Text = "Notifications"
        Me.TabPageNotifications.UseVisualStyleBackColor = true
        '
        'GroupBoxWindows
        '
        Me.GroupBoxWindows.Controls.Add(Me.LabelOverdueCallAction)
        Me.GroupBoxWindows.Controls.Add(Me.ComboBoxOverdueCallAction)
        Me.GroupBoxWindows.Controls.Add(Me.LabelNewCallAction)
        Me.GroupBoxWindows.Controls.Add(Me.ComboBoxNewCallAction)
        Me.GroupBoxWindows.Location = New System.Drawing.Point(17, 76)
        Me.GroupBoxWindows.Name = "GroupBoxWindows"
        Me.GroupBoxWindows.Size = New System.Drawing.Size(397, 82)
        Me.GroupBoxWindows.TabIndex = 1
        Me.GroupBoxWindows.TabStop = false
        Me.GroupBoxWindows.Text = "Window Behavior"
        '
        'LabelOverdueCallAction
        '
        Me.LabelOverdueCallAction.AutoSize = true
        Me.LabelOverdueCallAction.Location = New System.Drawing.Point(14, 49)
        Me.LabelOverdueCallAction.Name = "LabelOverdueCallAction"
        Me.LabelOverdueCallAction.Size = New System.Drawing.Size(101, 13)
        Me.LabelOverdueCallAction.TabIndex = 2
        Me.LabelOverdueCallAction.Text = "Overdue Call Action"
        '
        'ComboBoxOverdueCallAction
        '
        Me.ComboBoxOverdueCallAction.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxOverdueCallAction.Location = New System.Drawing.Point(134, 46)
        Me.ComboBoxOverdueCallAction.Name = "ComboBoxOverdueCallAction"
        Me.ComboBoxOverdueCallAction.Size = New System.Drawing.Size(145, 21)
        Me.ComboBoxOverdueCallAction.TabIndex = 3
        '
        'LabelNewCallAction
        '
        Me.LabelNewCallAction.AutoSize = true
        Me.LabelNewCallAction.Location = New System.Drawing.Point(14, 22)
        Me.LabelNewCallAction.Name = "LabelNewCallAction"
        Me.LabelNewCallAction.Size = New System.Drawing.Size(82, 13)
        Me.LabelNewCallAction.TabIndex = 0
        Me.LabelNewCallAction.Text = "New Call Action"
        '
        'ComboBoxNewCallAction
        '
        Me.ComboBoxNewCallAction.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxNewCallAction.Location = New System.Drawing.Point(134, 19)
        Me.ComboBoxNewCallAction.Name = "ComboBoxNewCallAction"
        Me.ComboBoxNewCallAction.Size = New System.Drawing.Size(145, 21)
        Me.ComboBoxNewCallAction.TabIndex = 1
        '
        'GroupBoxSounds
        '
        Me.GroupBoxSounds.Controls.Add(Me.LabelPlaySounds)
        Me.GroupBoxSounds.Controls.Add(Me.ComboBoxPlaySounds)
        Me.GroupBoxSounds.Controls.Add(Me.ButtonNotifyOverdueCallSound)
        Me.GroupBoxSounds.Controls.Add(Me.TextBoxNotifyNewCallSound)
        Me.GroupBoxSounds.Controls.Add(Me.ButtonNotifyNewCallSound)
        Me.GroupBoxSounds.Controls.Add(Me.LabelNotifyOverdueCallSound)
        Me.GroupBoxSounds.Controls.Add(Me.TextBoxNotifyOverdueCallSound)
        Me.GroupBoxSounds.Controls.Add(Me.LabelNotifyNewCallSound)
        Me.GroupBoxSounds.Location = New System.Drawing.Point(17, 164)
        Me.GroupBoxSounds.Name = "GroupBoxSounds"
        Me.GroupBoxSounds.Size = New System.Drawing.Size(397, 110)
        Me.GroupBoxSounds.TabIndex = 2
        Me.GroupBoxSounds.TabStop = false
        Me.GroupBoxSounds.Text = "Sounds"
        '
        'LabelPlaySounds
        '
        Me.LabelPlaySounds.AutoSize = true
        Me.LabelPlaySounds.Location = New System.Drawing.Point(14, 22)
        Me.LabelPlaySounds.Name = "LabelPlaySounds"
        Me.LabelPlaySounds.Size = New System.Drawing.Size(66, 13)
        Me.LabelPlaySounds.TabIndex = 0
        Me.LabelPlaySounds.Text = "Play Sounds"
        '
        'ComboBoxPlaySounds
        '
        Me.ComboBoxPlaySounds.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxPlaySounds.Location = New System.Drawing.Point(134, 19)
        Me.ComboBoxPlaySounds.Name = "ComboBoxPlaySounds"
        Me.ComboBoxPlaySounds.Size = New System.Drawing.Size(145, 21)
        Me.ComboBoxPlaySounds.TabIndex = 1
        '
        'ButtonNotifyOverdueCallSound
        '
        Me.ButtonNotifyOverdueCallSound.Location = New System.Drawing.Point(358, 74)
        Me.ButtonNotifyOverdueCallSound.Name = "ButtonNotifyOverdueCallSound"
        Me.ButtonNotifyOverdueCallSound.Size = New System.Drawing.Size(24, 21)
        Me.ButtonNotifyOverdueCallSound.TabIndex = 7
        Me.ButtonNotifyOverdueCallSound.Text = "..."
        Me.ButtonNotifyOverdueCallSound.UseVisualStyleBackColor = true
        '
        'TextBoxNotifyNewCallSound
        '
        Me.TextBoxNotifyNewCallSound.Location = New System.Drawing.Point(134, 47)
        Me.TextBoxNotifyNewCallSound.Name = "TextBoxNotifyNewCallSound"
        Me.TextBoxNotifyNewCallSound.Size = New System.Drawing.Size(218, 20)
        Me.TextBoxNotifyNewCallSound.TabIndex = 3
        '
        'ButtonNotifyNewCallSound
        '
        Me.ButtonNotifyNewCallSound.Location = New System.Drawing.Point(358, 46)
        Me.ButtonNotifyNewCallSound.Name = "ButtonNotifyNewCallSound"
        Me.ButtonNotifyNewCallSound.Size = New System.Drawing.Size(24, 21)
        Me.ButtonNotifyNewCallSound.TabIndex = 4
        Me.ButtonNotifyNewCallSound.Text = "..."
        Me.ButtonNotifyNewCallSound.UseVisualStyleBackColor = true
        '
        'LabelNotifyOverdueCallSound
        '
        Me.LabelNotifyOverdueCallSound.AutoSize = true
        Me.LabelNotifyOverdueCallSound.Location = New System.Drawing.Point(14, 78)
        Me.LabelNotifyOverdueCallSound.Name = "LabelNotifyOverdueCallSound"
        Me.LabelNotifyOverdueCallSound.Size = New System.Drawing.Size(102, 13)
        Me.LabelNotifyOverdueCallSound.TabIndex = 5
        Me.LabelNotifyOverdueCallSound.Text = "Overdue Call Sound"
        '
        'TextBoxNotifyOverdueCallSound
        '
        Me.TextBoxNotifyOverdueCallSound.Location = New System.Drawing.Point(134, 75)
        Me.TextBoxNotifyOverdueCallSound.Name = "TextBoxNotifyOverdueCallSound"
        Me.TextBoxNotifyOverdueCallSound.Size = New System.Drawing.Size(218, 20)
        Me.TextBoxNotifyOverdueCallSound.TabIndex = 6
        '
        'LabelNotifyNewCallSound
        '
        Me.LabelNotifyNewCallSound.AutoSize = true
        Me.LabelNotifyNewCallSound.Location = New System.Drawing.Point(14, 50)
        Me.LabelNotifyNewCallSound.Name = "LabelNotifyNewCallSound"
        Me.LabelNotifyNewCallSound.Size = New System.Drawing.Size(83, 13)
        Me.LabelNotifyNewCallSound.TabIndex = 2
        Me.LabelNotifyNewCallSound.Text = "New Call Sound"
        '
        'GroupBoxGeneral
        '
        Me.GroupBoxGeneral.Controls.Add(Me.CheckBoxRepeatOverdue)
        Me.GroupBoxGeneral.Controls.Add(Me.LabelDisplayMessages)
        Me.GroupBoxGeneral.Controls.Add(Me.ComboBoxDisplayMessages)
        Me.GroupBoxGeneral.Location = New System.Drawing.Point(17, 14)
        Me.GroupBoxGeneral.Name = "GroupBoxGeneral"
        Me.GroupBoxGeneral.Size = New System.Drawing.Size(397, 56)
        Me.GroupBoxGeneral.TabIndex = 0
        Me.GroupBoxGeneral.TabStop = false
        Me.GroupBoxGeneral.Text = "General"
        '
        'CheckBoxRepeatOverdue
        '
        Me.CheckBoxRepeatOverdue.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CheckBoxRepeatOverdue.Location = New System.Drawing.Point(277, 21)
        Me.CheckBoxRepeatOverdue.Name = "CheckBoxRepeatOverdue"
        Me.CheckBoxRepeatOverdue.Size = New System.Drawing.Size(105, 17)
        Me.CheckBoxRepeatOverdue.TabIndex = 2
        Me.CheckBoxRepeatOverdue.Text = "Repeat Overdue"
        Me.CheckBoxRepeatOverdue.UseVisualStyleBackColor = true
        '
        'LabelDisplayMessages
        '
        Me.LabelDisplayMessages.AutoSize = true
        Me.LabelDisplayMessages.Location = New System.Drawing.Point(14, 22)
        Me.LabelDisplayMessages.Name = "LabelDisplayMessages"
        Me.LabelDisplayMessages.Size = New System.Drawing.Size(92, 13)
        Me.LabelDisplayMessages.TabIndex = 0
        Me.LabelDisplayMessages.Text = "Display Messages"
        '
        'ComboBoxDisplayMessages
        '
        Me.ComboBoxDisplayMessages.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxDisplayMessages.Location = New System.Drawing.Point(134, 19)
        Me.ComboBoxDisplayMessages.Name = "ComboBoxDisplayMessages"
        Me.ComboBoxDisplayMessages.Size = New System.Drawing.Size(103, 21)
        Me.ComboBoxDisplayMessages.TabIndex = 1
        '
        'TabPagePreferences
        '
        Me.TabPagePreferences.Controls.Add(Me.GroupBoxInteraction)
        Me.TabPagePreferences.Controls.Add(Me.GroupBoxDisplay)
        Me.TabPagePreferences.Controls.Add(Me.GroupBoxTracing)
        Me.TabPagePreferences.Location = New System.Drawing.Point(4, 22)
        Me.TabPagePreferences.Name = "TabPagePreferences"
        Me.TabPagePreferences.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPagePreferences.Size = New System.Drawing.Size(435, 293)
        Me.TabPagePreferences.TabIndex = 1
        Me.TabPagePreferences.Text = "Preferences"
        Me.TabPagePreferences.UseVisualStyleBackColor = true
        '
        'GroupBoxInteraction
        '
        Me.GroupBoxInteraction.Controls.Add(Me.CheckBoxClearDisabledMessages)
        Me.GroupBoxInteraction.Controls.Add(Me.CheckBoxTakeCallOnDoubleClick)
        Me.GroupBoxInteraction.Location = New System.Drawing.Point(18, 130)
        Me.GroupBoxInteraction.Name = "GroupBoxInteraction"
        Me.GroupBoxInteraction.Size = New System.Drawing.Size(396, 52)
        Me.GroupBoxInteraction.TabIndex = 1
        Me.GroupBoxInteraction.TabStop = false
        Me.GroupBoxInteraction.Text = "Interaction"
        '
        'CheckBoxClearDisabledMessages
        '
        Me.CheckBoxClearDisabledMessages.AutoSize = true
        Me.CheckBoxClearDisabledMessages.Location = New System.Drawing.Point(215, 20)
        Me.CheckBoxClearDisabledMessages.Name = "CheckBoxClearDisabledMessages"
        Me.CheckBoxClearDisabledMessages.Size = New System.Drawing.Size(166, 17)
        Me.CheckBoxClearDisabledMessages.TabIndex = 1
        Me.CheckBoxClearDisabledMessages.Text = "Reset Confirmation Messages"
        Me.CheckBoxClearDisabledMessages.UseVisualStyleBackColor = true
        '
        'CheckBoxTakeCallOnDoubleClick
        '
        Me.CheckBoxTakeCallOnDoubleClick.AutoSize = true
        Me.CheckBoxTakeCallOnDoubleClick.Location = New System.Drawing.Point(17, 20)
        Me.CheckBoxTakeCallOnDoubleClick.Name = "CheckBoxTakeCallOnDoubleClick"
        Me.CheckBoxTakeCallOnDoubleClick.Size = New System.Drawing.Size(149, 17)
        Me.CheckBoxTakeCallOnDoubleClick.TabIndex = 0
        Me.CheckBoxTakeCallOnDoubleClick.Text = "Take Call on Double-Click"
        Me.CheckBoxTakeCallOnDoubleClick.UseVisualStyleBackColor = true
        '
        'GroupBoxDisplay
        '
        Me.GroupBoxDisplay.Controls.Add(Me.ComboBoxGridDateTimeFormat)
        Me.GroupBoxDisplay.Controls.Add(Me.LabelGridDateTimeFormat)
        Me.GroupBoxDisplay.Controls.Add(Me.CheckBoxEnableCellSelect)
        Me.GroupBoxDisplay.Controls.Add(Me.LabelRestartRequired)
        Me.GroupBoxDisplay.Controls.Add(Me.NumericUpDownFontSize)
        Me.GroupBoxDisplay.Controls.Add(Me.LabelFontSize)
        Me.GroupBoxDisplay.Controls.Add(Me.LabelDisplayStyle)
        Me.GroupBoxDisplay.Controls.Add(Me.ComboBoxDisplayStyle)
        Me.GroupBoxDisplay.Location = New System.Drawing.Point(17, 14)
        Me.GroupBoxDisplay.Name = "GroupBoxDisplay"
        Me.GroupBoxDisplay.Size = New System.Drawing.Size(397, 110)
        Me.GroupBoxDisplay.TabIndex = 0
        Me.GroupBoxDisplay.TabStop = false
        Me.GroupBoxDisplay.Text = "Display"
        '
        'ComboBoxGridDateTimeFormat
        '
        Me.ComboBoxGridDateTimeFormat.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxGridDateTimeFormat.Location = New System.Drawing.Point(134, 73)
        Me.ComboBoxGridDateTimeFormat.Name = "ComboBoxGridDateTimeFormat"
        Me.ComboBoxGridDateTimeFormat.Size = New System.Drawing.Size(103, 21)
        Me.ComboBoxGridDateTimeFormat.TabIndex = 7
        '
        'LabelGridDateTimeFormat
        '
        Me.LabelGridDateTimeFormat.AutoSize = true
        Me.LabelGridDateTimeFormat.Location = New System.Drawing.Point(14, 76)
        Me.LabelGridDateTimeFormat.Name = "LabelGridDateTimeFormat"
        Me.LabelGridDateTimeFormat.Size = New System.Drawing.Size(88, 13)
        Me.LabelGridDateTimeFormat.TabIndex = 6
        Me.LabelGridDateTimeFormat.Text = "DateTime Format"
        '
        'CheckBoxEnableCellSelect
        '
        Me.CheckBoxEnableCellSelect.AutoSize = true
        Me.CheckBoxEnableCellSelect.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CheckBoxEnableCellSelect.Location = New System.Drawing.Point(270, 48)
        Me.CheckBoxEnableCellSelect.Name = "CheckBoxEnableCellSelect"
        Me.CheckBoxEnableCellSelect.Size = New System.Drawing.Size(112, 17)
        Me.CheckBoxEnableCellSelect.TabIndex = 5
        Me.CheckBoxEnableCellSelect.Text = "Enable Cell Select"
        Me.CheckBoxEnableCellSelect.UseVisualStyleBackColor = true
        '
        'LabelRestartRequired
        '
        Me.LabelRestartRequired.AutoSize = true
        Me.LabelRestartRequired.ForeColor = System.Drawing.Color.Red
        Me.LabelRestartRequired.Location = New System.Drawing.Point(248, 22)
        Me.LabelRestartRequired.Name = "LabelRestartRequired"
        Me.LabelRestartRequired.Size = New System.Drawing.Size(122, 13)
        Me.LabelRestartRequired.TabIndex = 2
        Me.LabelRestartRequired.Text = "(Change requires restart)"
        '
        'NumericUpDownFontSize
        '
        Me.NumericUpDownFontSize.Location = New System.Drawing.Point(134, 46)
        Me.NumericUpDownFontSize.Name = "NumericUpDownFontSize"
        Me.NumericUpDownFontSize.Size = New System.Drawing.Size(103, 20)
        Me.NumericUpDownFontSize.TabIndex = 4
        '
        'LabelFontSize
        '
        Me.LabelFontSize.AutoSize = true
        Me.LabelFontSize.Location = New System.Drawing.Point(14, 49)
        Me.LabelFontSize.Name = "LabelFontSize"
        Me.LabelFontSize.Size = New System.Drawing.Size(73, 13)
        Me.LabelFontSize.TabIndex = 3
        Me.LabelFontSize.Text = "Grid Font Size"
        '
        'LabelDisplayStyle
        '
        Me.LabelDisplayStyle.AutoSize = true
        Me.LabelDisplayStyle.Location = New System.Drawing.Point(14, 22)
        Me.LabelDisplayStyle.Name = "LabelDisplayStyle"
        Me.LabelDisplayStyle.Size = New System.Drawing.Size(67, 13)
        Me.LabelDisplayStyle.TabIndex = 0
        Me.LabelDisplayStyle.Text = "Display Style"
        '
        'ComboBoxDisplayStyle
        '
        Me.ComboBoxDisplayStyle.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxDisplayStyle.Location = New System.Drawing.Point(134, 19)
        Me.ComboBoxDisplayStyle.Name = "ComboBoxDisplayStyle"
        Me.ComboBoxDisplayStyle.Size = New System.Drawing.Size(103, 21)
        Me.ComboBoxDisplayStyle.TabIndex = 1
        '
        'TabPageConnections
        '
        Me.TabPageConnections.Controls.Add(Me.GroupBoxTelephonyServer)
        Me.TabPageConnections.Controls.Add(Me.GroupBoxDatabase)
        Me.TabPageConnections.Location = New System.Drawing.Point(4, 22)
        Me.TabPageConnections.Name = "TabPageConnections"
        Me.TabPageConnections.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageConnections.Size = New System.Drawing.Size(435, 293)
        Me.TabPageConnections.TabIndex = 2
        Me.TabPageConnections.Text = "Connections"
        Me.TabPageConnections.UseVisualStyleBackColor = true
        '
        'SettingsForm
        '
        Me.AcceptButton = Me.ButtonOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6!, 13!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.ButtonCancel
        Me.ClientSize = New System.Drawing.Size(468, 373)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.ButtonCancel)
        Me.Controls.Add(Me.ButtonOK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.HelpButton = true
        Me.MaximizeBox = false
        Me.MinimizeBox = false
        Me.Name = "SettingsForm"
        Me.ShowInTaskbar = false
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Settings"
        Me.GroupBoxDatabase.ResumeLayout(false)
        Me.GroupBoxDatabase.PerformLayout
        Me.GroupBoxTelephonyServer.ResumeLayout(false)
        Me.GroupBoxTelephonyServer.PerformLayout
        Me.GroupBoxTracing.ResumeLayout(false)
        Me.GroupBoxTracing.PerformLayout
        Me.TabControl1.ResumeLayout(false)
        Me.TabPageNotifications.ResumeLayout(false)
        Me.GroupBoxWindows.ResumeLayout(false)
        Me.GroupBoxWindows.PerformLayout
        Me.GroupBoxSounds.ResumeLayout(false)
        Me.GroupBoxSounds.PerformLayout
        Me.GroupBoxGeneral.ResumeLayout(false)
        Me.GroupBoxGeneral.PerformLayout
        Me.TabPagePreferences.ResumeLayout(false)
        Me.GroupBoxInteraction.ResumeLayout(false)
        Me.GroupBoxInteraction.PerformLayout
        Me.GroupBoxDisplay.ResumeLayout(false)
        Me.GroupBoxDisplay.PerformLayout
        CType(Me.NumericUpDownFontSize,System.ComponentModel.ISupportInitialize).EndInit
        Me.TabPageConnections.ResumeLayout(false)
        Me.ResumeLayout(false)

End Sub

    Friend WithEvents TextBoxCXServerAddress As TextBox
    Friend WithEvents LabelCXServerAddress As Label
    Friend WithEvents ButtonCancel As Button
    Friend WithEvents ButtonOK As Button
    Public WithEvents GroupBoxDatabase As GroupBox
    Friend WithEvents CheckBoxDBUseWindowsAuthentication As CheckBox
    Public WithEvents TextBoxDBServerAddress As TextBox
    Public WithEvents TextBoxDBUserName As TextBox
    Public WithEvents TextBoxDBUserPassword As TextBox
    Public WithEvents LabelDBServerAddress As Label
    Public WithEvents LabelDBUserName As Label
    Public WithEvents LabelDBUserPassword As Label
    Friend WithEvents GroupBoxTelephonyServer As GroupBox
    Friend WithEvents ButtonChangePassword As Button
    Friend WithEvents GroupBoxTracing As GroupBox
    Friend WithEvents LabelTraceLevel As Label
    Friend WithEvents ComboBoxTraceLevel As ComboBox
    Friend WithEvents TabControl1 As TabControl
    Friend WithEvents TabPagePreferences As TabPage
    Friend WithEvents GroupBoxDisplay As GroupBox
    Friend WithEvents LabelDisplayStyle As Label
    Friend WithEvents ComboBoxDisplayStyle As ComboBox
    Friend WithEvents TabPageConnections As TabPage
    Friend WithEvents LabelFontSize As Label
    Friend WithEvents NumericUpDownFontSize As NumericUpDown
    Friend WithEvents LabelRestartRequired As Label
    Friend WithEvents CheckBoxEnableCellSelect As CheckBox
    Friend WithEvents TabPageNotifications As TabPage
    Friend WithEvents GroupBoxSounds As GroupBox
    Friend WithEvents GroupBoxGeneral As GroupBox
    Friend WithEvents ButtonNotifyOverdueCallSound As Button
    Friend WithEvents ButtonNotifyNewCallSound As Button
    Friend WithEvents LabelNotifyOverdueCallSound As Label
    Friend WithEvents LabelNotifyNewCallSound As Label
    Friend WithEvents TextBoxNotifyOverdueCallSound As TextBox
    Friend WithEvents TextBoxNotifyNewCallSound As TextBox
    Friend WithEvents LabelDisplayMessages As Label
    Friend WithEvents ComboBoxDisplayMessages As ComboBox
    Friend WithEvents GroupBoxWindows As GroupBox
    Friend WithEvents LabelOverdueCallAction As Label
    Friend WithEvents ComboBoxOverdueCallAction As ComboBox
    Friend WithEvents LabelNewCallAction As Label
    Friend WithEvents ComboBoxNewCallAction As ComboBox
    Friend WithEvents CheckBoxRepeatOverdue As CheckBox
    Friend WithEvents LabelGridDateTimeFormat As Label
    Friend WithEvents ComboBoxGridDateTimeFormat As ComboBox
    Friend WithEvents GroupBoxInteraction As GroupBox
    Friend WithEvents CheckBoxTakeCallOnDoubleClick As CheckBox
    Friend WithEvents CheckBoxClearDisabledMessages As CheckBox
    Friend WithEvents LabelPlaySounds As Label
    Friend WithEvents ComboBoxPlaySounds As ComboBox
    Friend WithEvents TextBoxCXTenantName As TextBox
    Friend WithEvents LabelCXTenantName As Label
End Class
