<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MakeCallForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MakeCallForm))
        Me.ButtonCancel = New System.Windows.Forms.Button()
        Me.LabelMakeCall = New System.Windows.Forms.Label()
        Me.LabelTelephoneNumber = New System.Windows.Forms.Label()
        Me.TextBoxTelephoneNumber = New System.Windows.Forms.TextBox()
        Me.ButtonDial = New System.Windows.Forms.Button()
        Me.TableLayoutPanelMain = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanelMakeCall = New System.Windows.Forms.TableLayoutPanel()
        Me.PictureBoxMakeCall = New System.Windows.Forms.PictureBox()
        Me.GroupBoxCallResult = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanelCallResult = New System.Windows.Forms.TableLayoutPanel()
        Me.RadioButtonResultConnect = New System.Windows.Forms.RadioButton()
        Me.TableLayoutPanelRescheduleOptions = New System.Windows.Forms.TableLayoutPanel()
        Me.DateTimePickerRescheduleTime = New System.Windows.Forms.DateTimePicker()
        Me.RadioButtonRescheduleIn = New System.Windows.Forms.RadioButton()
        Me.DateTimePickerRescheduleDate = New System.Windows.Forms.DateTimePicker()
        Me.RadioButtonRescheduleAt = New System.Windows.Forms.RadioButton()
        Me.LabelRescheduleOn = New System.Windows.Forms.Label()
        Me.ComboBoxReschuleDelay = New System.Windows.Forms.ComboBox()
        Me.ButtonSubmitResult = New System.Windows.Forms.Button()
        Me.RadioButtonResultDisconnect = New System.Windows.Forms.RadioButton()
        Me.ComboBoxDisconnectReason = New System.Windows.Forms.ComboBox()
        Me.CheckBoxReschedule = New System.Windows.Forms.CheckBox()
        Me.TextBoxCallNote = New System.Windows.Forms.TextBox()
        Me.LabelCallNote = New System.Windows.Forms.Label()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.LinksToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PanelMain = New System.Windows.Forms.Panel()
        Me.TableLayoutPanelMain.SuspendLayout()
        Me.TableLayoutPanelMakeCall.SuspendLayout()
        CType(Me.PictureBoxMakeCall, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBoxCallResult.SuspendLayout()
        Me.TableLayoutPanelCallResult.SuspendLayout()
        Me.TableLayoutPanelRescheduleOptions.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.PanelMain.SuspendLayout()
        Me.SuspendLayout()
        '
        'ButtonCancel
        '
        resources.ApplyResources(Me.ButtonCancel, "ButtonCancel")
        Me.ButtonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.UseVisualStyleBackColor = True
        '
        'LabelMakeCall
        '
        resources.ApplyResources(Me.LabelMakeCall, "LabelMakeCall")
        Me.LabelMakeCall.Name = "LabelMakeCall"
        '
        'LabelTelephoneNumber
        '
        resources.ApplyResources(Me.LabelTelephoneNumber, "LabelTelephoneNumber")
        Me.LabelTelephoneNumber.Name = "LabelTelephoneNumber"
        '
        'TextBoxTelephoneNumber
        '
        resources.ApplyResources(Me.TextBoxTelephoneNumber, "TextBoxTelephoneNumber")
        Me.TextBoxTelephoneNumber.Name = "TextBoxTelephoneNumber"
        '
        'ButtonDial
        '
        resources.ApplyResources(Me.ButtonDial, "ButtonDial")
        Me.ButtonDial.Name = "ButtonDial"
        Me.ButtonDial.UseVisualStyleBackColor = True
        '
        'TableLayoutPanelMain
        '
        resources.ApplyResources(Me.TableLayoutPanelMain, "TableLayoutPanelMain")
        Me.TableLayoutPanelMain.Controls.Add(Me.TableLayoutPanelMakeCall, 0, 0)
        Me.TableLayoutPanelMain.Controls.Add(Me.LabelTelephoneNumber, 0, 1)
        Me.TableLayoutPanelMain.Controls.Add(Me.TextBoxTelephoneNumber, 1, 1)
        Me.TableLayoutPanelMain.Controls.Add(Me.ButtonCancel, 3, 1)
        Me.TableLayoutPanelMain.Controls.Add(Me.GroupBoxCallResult, 0, 2)
        Me.TableLayoutPanelMain.Name = "TableLayoutPanelMain"
        '
        'TableLayoutPanelMakeCall
        '
        resources.ApplyResources(Me.TableLayoutPanelMakeCall, "TableLayoutPanelMakeCall")
        Me.TableLayoutPanelMain.SetColumnSpan(Me.TableLayoutPanelMakeCall, 4)
        Me.TableLayoutPanelMakeCall.Controls.Add(Me.PictureBoxMakeCall, 0, 0)
        Me.TableLayoutPanelMakeCall.Controls.Add(Me.LabelMakeCall, 1, 0)
        Me.TableLayoutPanelMakeCall.Name = "TableLayoutPanelMakeCall"
        '
        'PictureBoxMakeCall
        '
        Me.PictureBoxMakeCall.Image = My.Resources.Resources.UCCM_TakeCall
        resources.ApplyResources(Me.PictureBoxMakeCall, "PictureBoxMakeCall")
        Me.PictureBoxMakeCall.Name = "PictureBoxMakeCall"
        Me.PictureBoxMakeCall.TabStop = False
        '
        'GroupBoxCallResult
        '
        resources.ApplyResources(Me.GroupBoxCallResult, "GroupBoxCallResult")
        Me.TableLayoutPanelMain.SetColumnSpan(Me.GroupBoxCallResult, 4)
        Me.GroupBoxCallResult.Controls.Add(Me.TableLayoutPanelCallResult)
        Me.GroupBoxCallResult.Name = "GroupBoxCallResult"
        Me.GroupBoxCallResult.TabStop = False
        '
        'TableLayoutPanelCallResult
        '
        resources.ApplyResources(Me.TableLayoutPanelCallResult, "TableLayoutPanelCallResult")
        Me.TableLayoutPanelCallResult.Controls.Add(Me.RadioButtonResultConnect, 0, 0)
        Me.TableLayoutPanelCallResult.Controls.Add(Me.TableLayoutPanelRescheduleOptions, 2, 1)
        Me.TableLayoutPanelCallResult.Controls.Add(Me.ButtonSubmitResult, 3, 0)
        Me.TableLayoutPanelCallResult.Controls.Add(Me.RadioButtonResultDisconnect, 1, 0)
        Me.TableLayoutPanelCallResult.Controls.Add(Me.ComboBoxDisconnectReason, 2, 0)
        Me.TableLayoutPanelCallResult.Controls.Add(Me.CheckBoxReschedule, 1, 1)
        Me.TableLayoutPanelCallResult.Controls.Add(Me.TextBoxCallNote, 1, 2)
        Me.TableLayoutPanelCallResult.Controls.Add(Me.LabelCallNote, 0, 2)
        Me.TableLayoutPanelCallResult.Name = "TableLayoutPanelCallResult"
        '
        'RadioButtonResultConnect
        '
        resources.ApplyResources(Me.RadioButtonResultConnect, "RadioButtonResultConnect")
        Me.RadioButtonResultConnect.Name = "RadioButtonResultConnect"
        Me.RadioButtonResultConnect.TabStop = True
        Me.RadioButtonResultConnect.UseVisualStyleBackColor = True
        '
        'TableLayoutPanelRescheduleOptions
        '
        resources.ApplyResources(Me.TableLayoutPanelRescheduleOptions, "TableLayoutPanelRescheduleOptions")
        Me.TableLayoutPanelCallResult.SetColumnSpan(Me.TableLayoutPanelRescheduleOptions, 2)
        Me.TableLayoutPanelRescheduleOptions.Controls.Add(Me.DateTimePickerRescheduleTime, 1, 1)
        Me.TableLayoutPanelRescheduleOptions.Controls.Add(Me.RadioButtonRescheduleIn, 0, 0)
        Me.TableLayoutPanelRescheduleOptions.Controls.Add(Me.DateTimePickerRescheduleDate, 3, 1)
        Me.TableLayoutPanelRescheduleOptions.Controls.Add(Me.RadioButtonRescheduleAt, 0, 1)
        Me.TableLayoutPanelRescheduleOptions.Controls.Add(Me.LabelRescheduleOn, 2, 1)
        Me.TableLayoutPanelRescheduleOptions.Controls.Add(Me.ComboBoxReschuleDelay, 1, 0)
        Me.TableLayoutPanelRescheduleOptions.Name = "TableLayoutPanelRescheduleOptions"
        '
        'DateTimePickerRescheduleTime
        '
        resources.ApplyResources(Me.DateTimePickerRescheduleTime, "DateTimePickerRescheduleTime")
        Me.DateTimePickerRescheduleTime.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePickerRescheduleTime.Name = "DateTimePickerRescheduleTime"
        Me.DateTimePickerRescheduleTime.ShowUpDown = True
        Me.DateTimePickerRescheduleTime.Value = New Date(2015, 1, 15, 12, 7, 0, 0)
        '
        'RadioButtonRescheduleIn
        '
        resources.ApplyResources(Me.RadioButtonRescheduleIn, "RadioButtonRescheduleIn")
        Me.RadioButtonRescheduleIn.Name = "RadioButtonRescheduleIn"
        Me.RadioButtonRescheduleIn.TabStop = True
        Me.RadioButtonRescheduleIn.UseVisualStyleBackColor = True
        '
        'DateTimePickerRescheduleDate
        '
        resources.ApplyResources(Me.DateTimePickerRescheduleDate, "DateTimePickerRescheduleDate")
        Me.DateTimePickerRescheduleDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePickerRescheduleDate.Name = "DateTimePickerRescheduleDate"
        Me.DateTimePickerRescheduleDate.Value = New Date(2015, 1, 15, 15, 5, 0, 0)
        '
        'RadioButtonRescheduleAt
        '
        resources.ApplyResources(Me.RadioButtonRescheduleAt, "RadioButtonRescheduleAt")
        Me.RadioButtonRescheduleAt.Name = "RadioButtonRescheduleAt"
        Me.RadioButtonRescheduleAt.TabStop = True
        Me.RadioButtonRescheduleAt.UseVisualStyleBackColor = True
        '
        'LabelRescheduleOn
        '
        resources.ApplyResources(Me.LabelRescheduleOn, "LabelRescheduleOn")
        Me.LabelRescheduleOn.Name = "LabelRescheduleOn"
        '
        'ComboBoxReschuleDelay
        '
        resources.ApplyResources(Me.ComboBoxReschuleDelay, "ComboBoxReschuleDelay")
        Me.ComboBoxReschuleDelay.FormattingEnabled = True
        Me.ComboBoxReschuleDelay.Name = "ComboBoxReschuleDelay"
        '
        'ButtonSubmitResult
        '
        resources.ApplyResources(Me.ButtonSubmitResult, "ButtonSubmitResult")
        Me.ButtonSubmitResult.Name = "ButtonSubmitResult"
        Me.ButtonSubmitResult.UseVisualStyleBackColor = True
        '
        'RadioButtonResultDisconnect
        '
        resources.ApplyResources(Me.RadioButtonResultDisconnect, "RadioButtonResultDisconnect")
        Me.RadioButtonResultDisconnect.Name = "RadioButtonResultDisconnect"
        Me.RadioButtonResultDisconnect.TabStop = True
        Me.RadioButtonResultDisconnect.UseVisualStyleBackColor = True
        '
        'ComboBoxDisconnectReason
        '
        resources.ApplyResources(Me.ComboBoxDisconnectReason, "ComboBoxDisconnectReason")
        Me.ComboBoxDisconnectReason.FormattingEnabled = True
        Me.ComboBoxDisconnectReason.Name = "ComboBoxDisconnectReason"
        '
        'CheckBoxReschedule
        '
        resources.ApplyResources(Me.CheckBoxReschedule, "CheckBoxReschedule")
        Me.CheckBoxReschedule.Name = "CheckBoxReschedule"
        Me.CheckBoxReschedule.UseVisualStyleBackColor = True
        '
        'TextBoxCallNote
        '
        Me.TableLayoutPanelCallResult.SetColumnSpan(Me.TextBoxCallNote, 3)
        resources.ApplyResources(Me.TextBoxCallNote, "TextBoxCallNote")
        Me.TextBoxCallNote.Name = "TextBoxCallNote"
        '
        'LabelCallNote
        '
        resources.ApplyResources(Me.LabelCallNote, "LabelCallNote")
        Me.LabelCallNote.Name = "LabelCallNote"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.LinksToolStripMenuItem})
        resources.ApplyResources(Me.MenuStrip1, "MenuStrip1")
        Me.MenuStrip1.Name = "MenuStrip1"
        '
        'LinksToolStripMenuItem
        '
        Me.LinksToolStripMenuItem.Name = "LinksToolStripMenuItem"
        resources.ApplyResources(Me.LinksToolStripMenuItem, "LinksToolStripMenuItem")
        '
        'PanelMain
        '
        resources.ApplyResources(Me.PanelMain, "PanelMain")
        Me.PanelMain.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PanelMain.Controls.Add(Me.TableLayoutPanelMain)
        Me.PanelMain.Name = "PanelMain"
        '
        'MakeCallForm
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.ButtonCancel
        Me.Controls.Add(Me.PanelMain)
        Me.Controls.Add(Me.MenuStrip1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.HelpButton = True
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "MakeCallForm"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.TableLayoutPanelMain.ResumeLayout(False)
        Me.TableLayoutPanelMain.PerformLayout()
        Me.TableLayoutPanelMakeCall.ResumeLayout(False)
        Me.TableLayoutPanelMakeCall.PerformLayout()
        CType(Me.PictureBoxMakeCall, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBoxCallResult.ResumeLayout(False)
        Me.GroupBoxCallResult.PerformLayout()
        Me.TableLayoutPanelCallResult.ResumeLayout(False)
        Me.TableLayoutPanelCallResult.PerformLayout()
        Me.TableLayoutPanelRescheduleOptions.ResumeLayout(False)
        Me.TableLayoutPanelRescheduleOptions.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.PanelMain.ResumeLayout(False)
        Me.PanelMain.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents ButtonCancel As System.Windows.Forms.Button
    Friend WithEvents LabelMakeCall As System.Windows.Forms.Label
    Friend WithEvents LabelTelephoneNumber As System.Windows.Forms.Label
    Friend WithEvents TextBoxTelephoneNumber As System.Windows.Forms.TextBox
    Friend WithEvents ButtonDial As System.Windows.Forms.Button
    Friend WithEvents TableLayoutPanelMain As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanelMakeCall As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents PictureBoxMakeCall As System.Windows.Forms.PictureBox
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents LinksToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PanelMain As System.Windows.Forms.Panel
    Friend WithEvents GroupBoxCallResult As System.Windows.Forms.GroupBox
    Friend WithEvents TableLayoutPanelCallResult As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents RadioButtonResultConnect As System.Windows.Forms.RadioButton
    Friend WithEvents TableLayoutPanelRescheduleOptions As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents DateTimePickerRescheduleTime As System.Windows.Forms.DateTimePicker
    Friend WithEvents RadioButtonRescheduleIn As System.Windows.Forms.RadioButton
    Friend WithEvents DateTimePickerRescheduleDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents RadioButtonRescheduleAt As System.Windows.Forms.RadioButton
    Friend WithEvents LabelRescheduleOn As System.Windows.Forms.Label
    Friend WithEvents ComboBoxReschuleDelay As System.Windows.Forms.ComboBox
    Friend WithEvents ButtonSubmitResult As System.Windows.Forms.Button
    Friend WithEvents RadioButtonResultDisconnect As System.Windows.Forms.RadioButton
    Friend WithEvents ComboBoxDisconnectReason As System.Windows.Forms.ComboBox
    Friend WithEvents CheckBoxReschedule As System.Windows.Forms.CheckBox
    Friend WithEvents LabelCallNote As System.Windows.Forms.Label
    Friend WithEvents TextBoxCallNote As System.Windows.Forms.TextBox
End Class
