<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TakeMessageForm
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
        Me.GroupBoxMessage = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanelMessage = New System.Windows.Forms.TableLayoutPanel()
        Me.PanelMessageOptions = New System.Windows.Forms.Panel()
        Me.RadioButtonPersonalMailbox = New System.Windows.Forms.RadioButton()
        Me.RadioButtonTeamMailbox = New System.Windows.Forms.RadioButton()
        Me.RadioButtonOtherMailbox = New System.Windows.Forms.RadioButton()
        Me.PanelMessageData = New System.Windows.Forms.Panel()
        Me.ComboBoxOtherMailbox = New System.Windows.Forms.ComboBox()
        Me.LabelTeamMailbox = New System.Windows.Forms.Label()
        Me.LabelPersonalMailbox = New System.Windows.Forms.Label()
        Me.GroupBoxMessage.SuspendLayout()
        Me.TableLayoutPanelMessage.SuspendLayout()
        Me.PanelMessageOptions.SuspendLayout()
        Me.PanelMessageData.SuspendLayout()
        Me.SuspendLayout()
        '
        'ButtonCancel
        '
        Me.ButtonCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonCancel.Location = New System.Drawing.Point(207, 138)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Size = New System.Drawing.Size(75, 23)
        Me.ButtonCancel.TabIndex = 1
        Me.ButtonCancel.Text = "&Cancel"
        Me.ButtonCancel.UseVisualStyleBackColor = True
        '
        'ButtonOK
        '
        Me.ButtonOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.ButtonOK.Location = New System.Drawing.Point(126, 138)
        Me.ButtonOK.Name = "ButtonOK"
        Me.ButtonOK.Size = New System.Drawing.Size(75, 23)
        Me.ButtonOK.TabIndex = 0
        Me.ButtonOK.Text = "&OK"
        Me.ButtonOK.UseVisualStyleBackColor = True
        '
        'GroupBoxMessage
        '
        Me.GroupBoxMessage.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBoxMessage.AutoSize = True
        Me.GroupBoxMessage.Controls.Add(Me.TableLayoutPanelMessage)
        Me.GroupBoxMessage.Location = New System.Drawing.Point(12, 12)
        Me.GroupBoxMessage.Name = "GroupBoxMessage"
        Me.GroupBoxMessage.Size = New System.Drawing.Size(267, 120)
        Me.GroupBoxMessage.TabIndex = 2
        Me.GroupBoxMessage.TabStop = False
        Me.GroupBoxMessage.Text = "Message Destination"
        '
        'TableLayoutPanelMessage
        '
        Me.TableLayoutPanelMessage.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanelMessage.AutoSize = True
        Me.TableLayoutPanelMessage.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanelMessage.ColumnCount = 2
        Me.TableLayoutPanelMessage.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanelMessage.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanelMessage.Controls.Add(Me.PanelMessageOptions, 0, 0)
        Me.TableLayoutPanelMessage.Controls.Add(Me.PanelMessageData, 1, 0)
        Me.TableLayoutPanelMessage.Location = New System.Drawing.Point(17, 19)
        Me.TableLayoutPanelMessage.Name = "TableLayoutPanelMessage"
        Me.TableLayoutPanelMessage.RowCount = 1
        Me.TableLayoutPanelMessage.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelMessage.Size = New System.Drawing.Size(232, 82)
        Me.TableLayoutPanelMessage.TabIndex = 3
        '
        'PanelMessageOptions
        '
        Me.PanelMessageOptions.AutoSize = True
        Me.PanelMessageOptions.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.PanelMessageOptions.Controls.Add(Me.RadioButtonPersonalMailbox)
        Me.PanelMessageOptions.Controls.Add(Me.RadioButtonTeamMailbox)
        Me.PanelMessageOptions.Controls.Add(Me.RadioButtonOtherMailbox)
        Me.PanelMessageOptions.Location = New System.Drawing.Point(3, 3)
        Me.PanelMessageOptions.Name = "PanelMessageOptions"
        Me.PanelMessageOptions.Size = New System.Drawing.Size(111, 73)
        Me.PanelMessageOptions.TabIndex = 0
        '
        'RadioButtonPersonalMailbox
        '
        Me.RadioButtonPersonalMailbox.AutoSize = True
        Me.RadioButtonPersonalMailbox.Location = New System.Drawing.Point(3, 30)
        Me.RadioButtonPersonalMailbox.Name = "RadioButtonPersonalMailbox"
        Me.RadioButtonPersonalMailbox.Size = New System.Drawing.Size(105, 17)
        Me.RadioButtonPersonalMailbox.TabIndex = 2
        Me.RadioButtonPersonalMailbox.TabStop = True
        Me.RadioButtonPersonalMailbox.Text = "Personal Mailbox"
        Me.RadioButtonPersonalMailbox.UseVisualStyleBackColor = True
        '
        'RadioButtonTeamMailbox
        '
        Me.RadioButtonTeamMailbox.AutoSize = True
        Me.RadioButtonTeamMailbox.Location = New System.Drawing.Point(3, 7)
        Me.RadioButtonTeamMailbox.Name = "RadioButtonTeamMailbox"
        Me.RadioButtonTeamMailbox.Size = New System.Drawing.Size(91, 17)
        Me.RadioButtonTeamMailbox.TabIndex = 0
        Me.RadioButtonTeamMailbox.TabStop = True
        Me.RadioButtonTeamMailbox.Text = "Team Mailbox"
        Me.RadioButtonTeamMailbox.UseVisualStyleBackColor = True
        '
        'RadioButtonOtherMailbox
        '
        Me.RadioButtonOtherMailbox.AutoSize = True
        Me.RadioButtonOtherMailbox.Location = New System.Drawing.Point(3, 53)
        Me.RadioButtonOtherMailbox.Name = "RadioButtonOtherMailbox"
        Me.RadioButtonOtherMailbox.Size = New System.Drawing.Size(90, 17)
        Me.RadioButtonOtherMailbox.TabIndex = 4
        Me.RadioButtonOtherMailbox.TabStop = True
        Me.RadioButtonOtherMailbox.Text = "Other Mailbox"
        Me.RadioButtonOtherMailbox.UseVisualStyleBackColor = True
        '
        'PanelMessageData
        '
        Me.PanelMessageData.AutoSize = True
        Me.PanelMessageData.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.PanelMessageData.Controls.Add(Me.ComboBoxOtherMailbox)
        Me.PanelMessageData.Controls.Add(Me.LabelTeamMailbox)
        Me.PanelMessageData.Controls.Add(Me.LabelPersonalMailbox)
        Me.PanelMessageData.Location = New System.Drawing.Point(120, 3)
        Me.PanelMessageData.Name = "PanelMessageData"
        Me.PanelMessageData.Size = New System.Drawing.Size(109, 76)
        Me.PanelMessageData.TabIndex = 1
        '
        'ComboBoxOtherMailbox
        '
        Me.ComboBoxOtherMailbox.FormattingEnabled = True
        Me.ComboBoxOtherMailbox.Location = New System.Drawing.Point(3, 52)
        Me.ComboBoxOtherMailbox.Name = "ComboBoxOtherMailbox"
        Me.ComboBoxOtherMailbox.Size = New System.Drawing.Size(103, 21)
        Me.ComboBoxOtherMailbox.TabIndex = 5
        '
        'LabelTeamMailbox
        '
        Me.LabelTeamMailbox.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelTeamMailbox.Location = New System.Drawing.Point(3, 5)
        Me.LabelTeamMailbox.Name = "LabelTeamMailbox"
        Me.LabelTeamMailbox.Size = New System.Drawing.Size(103, 20)
        Me.LabelTeamMailbox.TabIndex = 1
        Me.LabelTeamMailbox.Text = "Label1"
        Me.LabelTeamMailbox.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelPersonalMailbox
        '
        Me.LabelPersonalMailbox.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelPersonalMailbox.Location = New System.Drawing.Point(3, 28)
        Me.LabelPersonalMailbox.Name = "LabelPersonalMailbox"
        Me.LabelPersonalMailbox.Size = New System.Drawing.Size(103, 20)
        Me.LabelPersonalMailbox.TabIndex = 3
        Me.LabelPersonalMailbox.Text = "Label2"
        Me.LabelPersonalMailbox.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TakeMessageForm
        '
        Me.AcceptButton = Me.ButtonOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.CancelButton = Me.ButtonCancel
        Me.ClientSize = New System.Drawing.Size(295, 173)
        Me.Controls.Add(Me.GroupBoxMessage)
        Me.Controls.Add(Me.ButtonCancel)
        Me.Controls.Add(Me.ButtonOK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.HelpButton = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "TakeMessageForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Take Message"
        Me.GroupBoxMessage.ResumeLayout(False)
        Me.GroupBoxMessage.PerformLayout()
        Me.TableLayoutPanelMessage.ResumeLayout(False)
        Me.TableLayoutPanelMessage.PerformLayout()
        Me.PanelMessageOptions.ResumeLayout(False)
        Me.PanelMessageOptions.PerformLayout()
        Me.PanelMessageData.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ButtonCancel As Button
    Friend WithEvents ButtonOK As Button
    Friend WithEvents GroupBoxMessage As GroupBox
    Friend WithEvents LabelTeamMailbox As Label
    Friend WithEvents LabelPersonalMailbox As Label
    Friend WithEvents ComboBoxOtherMailbox As ComboBox
    Friend WithEvents TableLayoutPanelMessage As TableLayoutPanel
    Friend WithEvents PanelMessageOptions As Panel
    Friend WithEvents RadioButtonPersonalMailbox As RadioButton
    Friend WithEvents RadioButtonTeamMailbox As RadioButton
    Friend WithEvents RadioButtonOtherMailbox As RadioButton
    Friend WithEvents PanelMessageData As Panel
End Class
