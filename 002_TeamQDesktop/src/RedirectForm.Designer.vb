<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RedirectForm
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
        Me.ButtonOK = New System.Windows.Forms.Button()
        Me.ButtonCancel = New System.Windows.Forms.Button()
        Me.GroupBoxRedirect = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanelRedirect = New System.Windows.Forms.TableLayoutPanel()
        Me.PanelRedirectOptions = New System.Windows.Forms.Panel()
        Me.RadioButtonExtension = New System.Windows.Forms.RadioButton()
        Me.RadioButtonTeam = New System.Windows.Forms.RadioButton()
        Me.PanelRedirectData = New System.Windows.Forms.Panel()
        Me.ComboBoxExtension = New System.Windows.Forms.ComboBox()
        Me.ComboBoxTeam = New System.Windows.Forms.ComboBox()
        Me.GroupBoxRedirect.SuspendLayout()
        Me.TableLayoutPanelRedirect.SuspendLayout()
        Me.PanelRedirectOptions.SuspendLayout()
        Me.PanelRedirectData.SuspendLayout()
        Me.SuspendLayout()
        '
        'ButtonOK
        '
        Me.ButtonOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.ButtonOK.Location = New System.Drawing.Point(177, 117)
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
        Me.ButtonCancel.Location = New System.Drawing.Point(258, 117)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Size = New System.Drawing.Size(75, 23)
        Me.ButtonCancel.TabIndex = 1
        Me.ButtonCancel.Text = "&Cancel"
        Me.ButtonCancel.UseVisualStyleBackColor = True
        '
        'GroupBoxRedirect
        '
        Me.GroupBoxRedirect.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBoxRedirect.AutoSize = True
        Me.GroupBoxRedirect.Controls.Add(Me.TableLayoutPanelRedirect)
        Me.GroupBoxRedirect.Location = New System.Drawing.Point(12, 12)
        Me.GroupBoxRedirect.Name = "GroupBoxRedirect"
        Me.GroupBoxRedirect.Size = New System.Drawing.Size(321, 97)
        Me.GroupBoxRedirect.TabIndex = 2
        Me.GroupBoxRedirect.TabStop = False
        Me.GroupBoxRedirect.Text = "Redirect Destination"
        '
        'TableLayoutPanelRedirect
        '
        Me.TableLayoutPanelRedirect.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanelRedirect.AutoSize = True
        Me.TableLayoutPanelRedirect.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanelRedirect.ColumnCount = 2
        Me.TableLayoutPanelRedirect.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanelRedirect.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanelRedirect.Controls.Add(Me.PanelRedirectOptions, 0, 0)
        Me.TableLayoutPanelRedirect.Controls.Add(Me.PanelRedirectData, 1, 0)
        Me.TableLayoutPanelRedirect.Location = New System.Drawing.Point(17, 19)
        Me.TableLayoutPanelRedirect.Name = "TableLayoutPanelRedirect"
        Me.TableLayoutPanelRedirect.RowCount = 1
        Me.TableLayoutPanelRedirect.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelRedirect.Size = New System.Drawing.Size(290, 59)
        Me.TableLayoutPanelRedirect.TabIndex = 3
        '
        'PanelRedirectOptions
        '
        Me.PanelRedirectOptions.AutoSize = True
        Me.PanelRedirectOptions.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.PanelRedirectOptions.Controls.Add(Me.RadioButtonExtension)
        Me.PanelRedirectOptions.Controls.Add(Me.RadioButtonTeam)
        Me.PanelRedirectOptions.Location = New System.Drawing.Point(3, 3)
        Me.PanelRedirectOptions.Name = "PanelRedirectOptions"
        Me.PanelRedirectOptions.Size = New System.Drawing.Size(122, 50)
        Me.PanelRedirectOptions.TabIndex = 0
        '
        'RadioButtonExtension
        '
        Me.RadioButtonExtension.AutoSize = True
        Me.RadioButtonExtension.Location = New System.Drawing.Point(3, 4)
        Me.RadioButtonExtension.Name = "RadioButtonExtension"
        Me.RadioButtonExtension.Size = New System.Drawing.Size(116, 17)
        Me.RadioButtonExtension.TabIndex = 0
        Me.RadioButtonExtension.TabStop = True
        Me.RadioButtonExtension.Text = "Telephone Number"
        Me.RadioButtonExtension.UseVisualStyleBackColor = True
        '
        'RadioButtonTeam
        '
        Me.RadioButtonTeam.AutoSize = True
        Me.RadioButtonTeam.Location = New System.Drawing.Point(3, 30)
        Me.RadioButtonTeam.Name = "RadioButtonTeam"
        Me.RadioButtonTeam.Size = New System.Drawing.Size(90, 17)
        Me.RadioButtonTeam.TabIndex = 2
        Me.RadioButtonTeam.TabStop = True
        Me.RadioButtonTeam.Text = "TeamQ Team"
        Me.RadioButtonTeam.UseVisualStyleBackColor = True
        '
        'PanelRedirectData
        '
        Me.PanelRedirectData.AutoSize = True
        Me.PanelRedirectData.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.PanelRedirectData.Controls.Add(Me.ComboBoxExtension)
        Me.PanelRedirectData.Controls.Add(Me.ComboBoxTeam)
        Me.PanelRedirectData.Location = New System.Drawing.Point(131, 3)
        Me.PanelRedirectData.Name = "PanelRedirectData"
        Me.PanelRedirectData.Size = New System.Drawing.Size(156, 53)
        Me.PanelRedirectData.TabIndex = 1
        '
        'ComboBoxExtension
        '
        Me.ComboBoxExtension.FormattingEnabled = True
        Me.ComboBoxExtension.Location = New System.Drawing.Point(3, 3)
        Me.ComboBoxExtension.Name = "ComboBoxExtension"
        Me.ComboBoxExtension.Size = New System.Drawing.Size(150, 21)
        Me.ComboBoxExtension.TabIndex = 1
        '
        'ComboBoxTeam
        '
        Me.ComboBoxTeam.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxTeam.FormattingEnabled = True
        Me.ComboBoxTeam.Location = New System.Drawing.Point(3, 29)
        Me.ComboBoxTeam.Name = "ComboBoxTeam"
        Me.ComboBoxTeam.Size = New System.Drawing.Size(150, 21)
        Me.ComboBoxTeam.TabIndex = 3
        '
        'RedirectForm
        '
        Me.AcceptButton = Me.ButtonOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.CancelButton = Me.ButtonCancel
        Me.ClientSize = New System.Drawing.Size(347, 153)
        Me.Controls.Add(Me.GroupBoxRedirect)
        Me.Controls.Add(Me.ButtonCancel)
        Me.Controls.Add(Me.ButtonOK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.HelpButton = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "RedirectForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Redirect"
        Me.GroupBoxRedirect.ResumeLayout(False)
        Me.GroupBoxRedirect.PerformLayout()
        Me.TableLayoutPanelRedirect.ResumeLayout(False)
        Me.TableLayoutPanelRedirect.PerformLayout()
        Me.PanelRedirectOptions.ResumeLayout(False)
        Me.PanelRedirectOptions.PerformLayout()
        Me.PanelRedirectData.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ButtonOK As Button
    Friend WithEvents ButtonCancel As Button
    Friend WithEvents GroupBoxRedirect As GroupBox
    Friend WithEvents ComboBoxTeam As ComboBox
    Friend WithEvents RadioButtonTeam As RadioButton
    Friend WithEvents RadioButtonExtension As RadioButton
    Friend WithEvents ComboBoxExtension As ComboBox
    Friend WithEvents TableLayoutPanelRedirect As TableLayoutPanel
    Friend WithEvents PanelRedirectOptions As Panel
    Friend WithEvents PanelRedirectData As Panel
End Class
