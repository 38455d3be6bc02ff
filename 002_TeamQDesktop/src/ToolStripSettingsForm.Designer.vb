<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ToolStripSettingsForm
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
        Me.ComboBoxStyle = New System.Windows.Forms.ComboBox()
        Me.LabelStyle = New System.Windows.Forms.Label()
        Me.LabelSize = New System.Windows.Forms.Label()
        Me.ComboBoxSize = New System.Windows.Forms.ComboBox()
        Me.LabelDisplayStyle = New System.Windows.Forms.Label()
        Me.ComboBoxDisplayStyle = New System.Windows.Forms.ComboBox()
        Me.LabelImageTextRelation = New System.Windows.Forms.Label()
        Me.ComboBoxImageTextRelation = New System.Windows.Forms.ComboBox()
        Me.SuspendLayout()
        '
        'ButtonCancel
        '
        Me.ButtonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonCancel.Location = New System.Drawing.Point(315, 48)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Size = New System.Drawing.Size(75, 23)
        Me.ButtonCancel.TabIndex = 9
        Me.ButtonCancel.Text = "&Cancel"
        Me.ButtonCancel.UseVisualStyleBackColor = True
        '
        'ButtonOK
        '
        Me.ButtonOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.ButtonOK.Location = New System.Drawing.Point(315, 19)
        Me.ButtonOK.Name = "ButtonOK"
        Me.ButtonOK.Size = New System.Drawing.Size(75, 23)
        Me.ButtonOK.TabIndex = 8
        Me.ButtonOK.Text = "&OK"
        Me.ButtonOK.UseVisualStyleBackColor = True
        '
        'ComboBoxStyle
        '
        Me.ComboBoxStyle.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxStyle.FormattingEnabled = True
        Me.ComboBoxStyle.Location = New System.Drawing.Point(124, 16)
        Me.ComboBoxStyle.Name = "ComboBoxStyle"
        Me.ComboBoxStyle.Size = New System.Drawing.Size(121, 21)
        Me.ComboBoxStyle.TabIndex = 1
        '
        'LabelStyle
        '
        Me.LabelStyle.AutoSize = True
        Me.LabelStyle.Location = New System.Drawing.Point(14, 19)
        Me.LabelStyle.Name = "LabelStyle"
        Me.LabelStyle.Size = New System.Drawing.Size(54, 13)
        Me.LabelStyle.TabIndex = 0
        Me.LabelStyle.Text = "Icon Style"
        '
        'LabelSize
        '
        Me.LabelSize.AutoSize = True
        Me.LabelSize.Location = New System.Drawing.Point(14, 46)
        Me.LabelSize.Name = "LabelSize"
        Me.LabelSize.Size = New System.Drawing.Size(51, 13)
        Me.LabelSize.TabIndex = 2
        Me.LabelSize.Text = "Icon Size"
        '
        'ComboBoxSize
        '
        Me.ComboBoxSize.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxSize.FormattingEnabled = True
        Me.ComboBoxSize.Location = New System.Drawing.Point(124, 43)
        Me.ComboBoxSize.Name = "ComboBoxSize"
        Me.ComboBoxSize.Size = New System.Drawing.Size(121, 21)
        Me.ComboBoxSize.TabIndex = 3
        '
        'LabelDisplayStyle
        '
        Me.LabelDisplayStyle.AutoSize = True
        Me.LabelDisplayStyle.Location = New System.Drawing.Point(14, 73)
        Me.LabelDisplayStyle.Name = "LabelDisplayStyle"
        Me.LabelDisplayStyle.Size = New System.Drawing.Size(67, 13)
        Me.LabelDisplayStyle.TabIndex = 4
        Me.LabelDisplayStyle.Text = "Display Style"
        '
        'ComboBoxDisplayStyle
        '
        Me.ComboBoxDisplayStyle.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxDisplayStyle.FormattingEnabled = True
        Me.ComboBoxDisplayStyle.Location = New System.Drawing.Point(124, 70)
        Me.ComboBoxDisplayStyle.Name = "ComboBoxDisplayStyle"
        Me.ComboBoxDisplayStyle.Size = New System.Drawing.Size(121, 21)
        Me.ComboBoxDisplayStyle.TabIndex = 5
        '
        'LabelImageTextRelation
        '
        Me.LabelImageTextRelation.AutoSize = True
        Me.LabelImageTextRelation.Location = New System.Drawing.Point(14, 100)
        Me.LabelImageTextRelation.Name = "LabelImageTextRelation"
        Me.LabelImageTextRelation.Size = New System.Drawing.Size(68, 13)
        Me.LabelImageTextRelation.TabIndex = 6
        Me.LabelImageTextRelation.Text = "Text Position"
        '
        'ComboBoxImageTextRelation
        '
        Me.ComboBoxImageTextRelation.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxImageTextRelation.FormattingEnabled = True
        Me.ComboBoxImageTextRelation.Location = New System.Drawing.Point(124, 97)
        Me.ComboBoxImageTextRelation.Name = "ComboBoxImageTextRelation"
        Me.ComboBoxImageTextRelation.Size = New System.Drawing.Size(121, 21)
        Me.ComboBoxImageTextRelation.TabIndex = 7
        '
        'ToolStripSettingsForm
        '
        Me.AcceptButton = Me.ButtonOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.ButtonCancel
        Me.ClientSize = New System.Drawing.Size(407, 142)
        Me.Controls.Add(Me.LabelImageTextRelation)
        Me.Controls.Add(Me.ComboBoxImageTextRelation)
        Me.Controls.Add(Me.LabelDisplayStyle)
        Me.Controls.Add(Me.ComboBoxDisplayStyle)
        Me.Controls.Add(Me.LabelSize)
        Me.Controls.Add(Me.ComboBoxSize)
        Me.Controls.Add(Me.LabelStyle)
        Me.Controls.Add(Me.ComboBoxStyle)
        Me.Controls.Add(Me.ButtonCancel)
        Me.Controls.Add(Me.ButtonOK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.HelpButton = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ToolStripSettingsForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Tool Strip Settings"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ButtonCancel As System.Windows.Forms.Button
    Friend WithEvents ButtonOK As System.Windows.Forms.Button
    Friend WithEvents ComboBoxStyle As System.Windows.Forms.ComboBox
    Friend WithEvents LabelStyle As System.Windows.Forms.Label
    Friend WithEvents LabelSize As System.Windows.Forms.Label
    Friend WithEvents ComboBoxSize As System.Windows.Forms.ComboBox
    Friend WithEvents LabelDisplayStyle As System.Windows.Forms.Label
    Friend WithEvents ComboBoxDisplayStyle As System.Windows.Forms.ComboBox
    Friend WithEvents LabelImageTextRelation As System.Windows.Forms.Label
    Friend WithEvents ComboBoxImageTextRelation As System.Windows.Forms.ComboBox
End Class
