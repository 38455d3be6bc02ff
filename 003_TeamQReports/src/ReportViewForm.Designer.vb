<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ReportViewForm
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
        Me.ReportViewerMain = New Microsoft.Reporting.WinForms.ReportViewer()
        Me.ToolStripReportParameters = New System.Windows.Forms.ToolStrip()
        Me.PanelMain = New System.Windows.Forms.Panel()
        Me.DateTimePickerFromDate = New System.Windows.Forms.DateTimePicker()
        Me.LabelFromDate = New System.Windows.Forms.Label()
        Me.DateTimePickerToDate = New System.Windows.Forms.DateTimePicker()
        Me.LabelToDate = New System.Windows.Forms.Label()
        Me.TableLayoutPanelViewReport = New System.Windows.Forms.TableLayoutPanel()
        Me.ButtonViewReport = New System.Windows.Forms.Button()
        Me.LabelFromID = New System.Windows.Forms.Label()
        Me.TextBoxFromID = New System.Windows.Forms.TextBox()
        Me.LabelToID = New System.Windows.Forms.Label()
        Me.TextBoxToID = New System.Windows.Forms.TextBox()
        Me.TableLayoutPanelDateRange = New System.Windows.Forms.TableLayoutPanel()
        Me.LabelDateRange = New System.Windows.Forms.Label()
        Me.ComboBoxDateRange = New System.Windows.Forms.ComboBox()
        Me.TableLayoutPanelCustomDates = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanelIDRange = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanelShowDetail = New System.Windows.Forms.TableLayoutPanel()
        Me.CheckBoxShowDetail = New System.Windows.Forms.CheckBox()
        Me.TableLayoutPanelReportHelp = New System.Windows.Forms.TableLayoutPanel()
        Me.ButtonReportHelp = New System.Windows.Forms.Button()
        Me.TableLayoutPanelIDMatch = New System.Windows.Forms.TableLayoutPanel()
        Me.TextBoxLikeID = New System.Windows.Forms.TextBox()
        Me.LabelLikeID = New System.Windows.Forms.Label()
        Me.PanelMain.SuspendLayout()
        Me.TableLayoutPanelViewReport.SuspendLayout()
        Me.TableLayoutPanelDateRange.SuspendLayout()
        Me.TableLayoutPanelCustomDates.SuspendLayout()
        Me.TableLayoutPanelIDRange.SuspendLayout()
        Me.TableLayoutPanelShowDetail.SuspendLayout()
        Me.TableLayoutPanelReportHelp.SuspendLayout()
        Me.TableLayoutPanelIDMatch.SuspendLayout()
        Me.SuspendLayout()
        '
        'ReportViewerMain
        '
        Me.ReportViewerMain.Location = New System.Drawing.Point(28, 15)
        Me.ReportViewerMain.Name = "ReportViewerMain"
        Me.ReportViewerMain.Size = New System.Drawing.Size(465, 393)
        Me.ReportViewerMain.TabIndex = 0
        '
        'ToolStripReportParameters
        '
        Me.ToolStripReportParameters.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStripReportParameters.Location = New System.Drawing.Point(0, 0)
        Me.ToolStripReportParameters.Name = "ToolStripReportParameters"
        Me.ToolStripReportParameters.Size = New System.Drawing.Size(845, 25)
        Me.ToolStripReportParameters.TabIndex = 0
        Me.ToolStripReportParameters.TabStop = True
        Me.ToolStripReportParameters.Text = "ToolStrip1"
        '
        'PanelMain
        '
        Me.PanelMain.Controls.Add(Me.ReportViewerMain)
        Me.PanelMain.Location = New System.Drawing.Point(302, 110)
        Me.PanelMain.Name = "PanelMain"
        Me.PanelMain.Size = New System.Drawing.Size(520, 425)
        Me.PanelMain.TabIndex = 1
        '
        'DateTimePickerFromDate
        '
        Me.DateTimePickerFromDate.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.DateTimePickerFromDate.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DateTimePickerFromDate.Location = New System.Drawing.Point(68, 6)
        Me.DateTimePickerFromDate.Name = "DateTimePickerFromDate"
        Me.DateTimePickerFromDate.Size = New System.Drawing.Size(110, 20)
        Me.DateTimePickerFromDate.TabIndex = 1
        '
        'LabelFromDate
        '
        Me.LabelFromDate.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.LabelFromDate.AutoSize = True
        Me.LabelFromDate.Location = New System.Drawing.Point(3, 9)
        Me.LabelFromDate.Name = "LabelFromDate"
        Me.LabelFromDate.Size = New System.Drawing.Size(59, 13)
        Me.LabelFromDate.TabIndex = 0
        Me.LabelFromDate.Text = "From Date:"
        '
        'DateTimePickerToDate
        '
        Me.DateTimePickerToDate.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.DateTimePickerToDate.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DateTimePickerToDate.Location = New System.Drawing.Point(68, 32)
        Me.DateTimePickerToDate.Name = "DateTimePickerToDate"
        Me.DateTimePickerToDate.Size = New System.Drawing.Size(110, 20)
        Me.DateTimePickerToDate.TabIndex = 3
        '
        'LabelToDate
        '
        Me.LabelToDate.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.LabelToDate.AutoSize = True
        Me.LabelToDate.Location = New System.Drawing.Point(13, 35)
        Me.LabelToDate.Name = "LabelToDate"
        Me.LabelToDate.Size = New System.Drawing.Size(49, 13)
        Me.LabelToDate.TabIndex = 2
        Me.LabelToDate.Text = "To Date:"
        '
        'TableLayoutPanelViewReport
        '
        Me.TableLayoutPanelViewReport.AutoSize = True
        Me.TableLayoutPanelViewReport.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanelViewReport.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanelViewReport.ColumnCount = 1
        Me.TableLayoutPanelViewReport.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanelViewReport.Controls.Add(Me.ButtonViewReport, 0, 0)
        Me.TableLayoutPanelViewReport.Location = New System.Drawing.Point(12, 275)
        Me.TableLayoutPanelViewReport.Name = "TableLayoutPanelViewReport"
        Me.TableLayoutPanelViewReport.RowCount = 1
        Me.TableLayoutPanelViewReport.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanelViewReport.Size = New System.Drawing.Size(96, 31)
        Me.TableLayoutPanelViewReport.TabIndex = 6
        '
        'ButtonViewReport
        '
        Me.ButtonViewReport.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.ButtonViewReport.AutoSize = True
        Me.ButtonViewReport.Location = New System.Drawing.Point(3, 3)
        Me.ButtonViewReport.Name = "ButtonViewReport"
        Me.ButtonViewReport.Size = New System.Drawing.Size(90, 25)
        Me.ButtonViewReport.TabIndex = 0
        Me.ButtonViewReport.Text = "View Report"
        Me.ButtonViewReport.UseVisualStyleBackColor = True
        '
        'LabelFromID
        '
        Me.LabelFromID.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.LabelFromID.AutoSize = True
        Me.LabelFromID.Location = New System.Drawing.Point(3, 9)
        Me.LabelFromID.Name = "LabelFromID"
        Me.LabelFromID.Size = New System.Drawing.Size(47, 13)
        Me.LabelFromID.TabIndex = 0
        Me.LabelFromID.Text = "From ID:"
        '
        'TextBoxFromID
        '
        Me.TextBoxFromID.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.TextBoxFromID.Location = New System.Drawing.Point(56, 6)
        Me.TextBoxFromID.Name = "TextBoxFromID"
        Me.TextBoxFromID.Size = New System.Drawing.Size(80, 20)
        Me.TextBoxFromID.TabIndex = 1
        '
        'LabelToID
        '
        Me.LabelToID.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.LabelToID.AutoSize = True
        Me.LabelToID.Location = New System.Drawing.Point(13, 35)
        Me.LabelToID.Name = "LabelToID"
        Me.LabelToID.Size = New System.Drawing.Size(37, 13)
        Me.LabelToID.TabIndex = 2
        Me.LabelToID.Text = "To ID:"
        '
        'TextBoxToID
        '
        Me.TextBoxToID.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.TextBoxToID.Location = New System.Drawing.Point(56, 32)
        Me.TextBoxToID.Name = "TextBoxToID"
        Me.TextBoxToID.Size = New System.Drawing.Size(80, 20)
        Me.TextBoxToID.TabIndex = 3
        '
        'TableLayoutPanelDateRange
        '
        Me.TableLayoutPanelDateRange.AutoSize = True
        Me.TableLayoutPanelDateRange.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanelDateRange.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanelDateRange.ColumnCount = 2
        Me.TableLayoutPanelDateRange.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanelDateRange.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanelDateRange.Controls.Add(Me.LabelDateRange, 0, 0)
        Me.TableLayoutPanelDateRange.Controls.Add(Me.ComboBoxDateRange, 1, 0)
        Me.TableLayoutPanelDateRange.Location = New System.Drawing.Point(12, 37)
        Me.TableLayoutPanelDateRange.Name = "TableLayoutPanelDateRange"
        Me.TableLayoutPanelDateRange.Padding = New System.Windows.Forms.Padding(0, 3, 0, 3)
        Me.TableLayoutPanelDateRange.RowCount = 1
        Me.TableLayoutPanelDateRange.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelDateRange.Size = New System.Drawing.Size(156, 33)
        Me.TableLayoutPanelDateRange.TabIndex = 2
        '
        'LabelDateRange
        '
        Me.LabelDateRange.AutoSize = True
        Me.LabelDateRange.Location = New System.Drawing.Point(3, 3)
        Me.LabelDateRange.Name = "LabelDateRange"
        Me.LabelDateRange.Padding = New System.Windows.Forms.Padding(0, 6, 0, 0)
        Me.LabelDateRange.Size = New System.Drawing.Size(68, 19)
        Me.LabelDateRange.TabIndex = 0
        Me.LabelDateRange.Text = "Date Range:"
        '
        'ComboBoxDateRange
        '
        Me.ComboBoxDateRange.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxDateRange.FormattingEnabled = True
        Me.ComboBoxDateRange.Location = New System.Drawing.Point(77, 6)
        Me.ComboBoxDateRange.Name = "ComboBoxDateRange"
        Me.ComboBoxDateRange.Size = New System.Drawing.Size(76, 21)
        Me.ComboBoxDateRange.TabIndex = 1
        '
        'TableLayoutPanelCustomDates
        '
        Me.TableLayoutPanelCustomDates.AutoSize = True
        Me.TableLayoutPanelCustomDates.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanelCustomDates.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanelCustomDates.ColumnCount = 2
        Me.TableLayoutPanelCustomDates.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanelCustomDates.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanelCustomDates.Controls.Add(Me.DateTimePickerToDate, 1, 1)
        Me.TableLayoutPanelCustomDates.Controls.Add(Me.DateTimePickerFromDate, 1, 0)
        Me.TableLayoutPanelCustomDates.Controls.Add(Me.LabelFromDate, 0, 0)
        Me.TableLayoutPanelCustomDates.Controls.Add(Me.LabelToDate, 0, 1)
        Me.TableLayoutPanelCustomDates.Location = New System.Drawing.Point(12, 74)
        Me.TableLayoutPanelCustomDates.Name = "TableLayoutPanelCustomDates"
        Me.TableLayoutPanelCustomDates.Padding = New System.Windows.Forms.Padding(0, 3, 0, 3)
        Me.TableLayoutPanelCustomDates.RowCount = 2
        Me.TableLayoutPanelCustomDates.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanelCustomDates.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanelCustomDates.Size = New System.Drawing.Size(181, 58)
        Me.TableLayoutPanelCustomDates.TabIndex = 3
        '
        'TableLayoutPanelIDRange
        '
        Me.TableLayoutPanelIDRange.AutoSize = True
        Me.TableLayoutPanelIDRange.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanelIDRange.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanelIDRange.ColumnCount = 2
        Me.TableLayoutPanelIDRange.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanelIDRange.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanelIDRange.Controls.Add(Me.TextBoxToID, 1, 1)
        Me.TableLayoutPanelIDRange.Controls.Add(Me.TextBoxFromID, 1, 0)
        Me.TableLayoutPanelIDRange.Controls.Add(Me.LabelFromID, 0, 0)
        Me.TableLayoutPanelIDRange.Controls.Add(Me.LabelToID, 0, 1)
        Me.TableLayoutPanelIDRange.Location = New System.Drawing.Point(12, 138)
        Me.TableLayoutPanelIDRange.Name = "TableLayoutPanelIDRange"
        Me.TableLayoutPanelIDRange.Padding = New System.Windows.Forms.Padding(0, 3, 0, 3)
        Me.TableLayoutPanelIDRange.RowCount = 2
        Me.TableLayoutPanelIDRange.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanelIDRange.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanelIDRange.Size = New System.Drawing.Size(139, 58)
        Me.TableLayoutPanelIDRange.TabIndex = 4
        '
        'TableLayoutPanelShowDetail
        '
        Me.TableLayoutPanelShowDetail.AutoSize = True
        Me.TableLayoutPanelShowDetail.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanelShowDetail.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanelShowDetail.ColumnCount = 1
        Me.TableLayoutPanelShowDetail.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanelShowDetail.Controls.Add(Me.CheckBoxShowDetail, 0, 0)
        Me.TableLayoutPanelShowDetail.Location = New System.Drawing.Point(12, 240)
        Me.TableLayoutPanelShowDetail.Name = "TableLayoutPanelShowDetail"
        Me.TableLayoutPanelShowDetail.RowCount = 1
        Me.TableLayoutPanelShowDetail.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanelShowDetail.Size = New System.Drawing.Size(103, 29)
        Me.TableLayoutPanelShowDetail.TabIndex = 5
        '
        'CheckBoxShowDetail
        '
        Me.CheckBoxShowDetail.AutoSize = True
        Me.CheckBoxShowDetail.Location = New System.Drawing.Point(3, 3)
        Me.CheckBoxShowDetail.Name = "CheckBoxShowDetail"
        Me.CheckBoxShowDetail.Padding = New System.Windows.Forms.Padding(0, 6, 0, 0)
        Me.CheckBoxShowDetail.Size = New System.Drawing.Size(97, 23)
        Me.CheckBoxShowDetail.TabIndex = 0
        Me.CheckBoxShowDetail.Text = "Expand Details"
        Me.CheckBoxShowDetail.UseVisualStyleBackColor = True
        '
        'TableLayoutPanelReportHelp
        '
        Me.TableLayoutPanelReportHelp.AutoSize = True
        Me.TableLayoutPanelReportHelp.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanelReportHelp.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanelReportHelp.ColumnCount = 1
        Me.TableLayoutPanelReportHelp.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanelReportHelp.Controls.Add(Me.ButtonReportHelp, 0, 0)
        Me.TableLayoutPanelReportHelp.Location = New System.Drawing.Point(12, 312)
        Me.TableLayoutPanelReportHelp.Name = "TableLayoutPanelReportHelp"
        Me.TableLayoutPanelReportHelp.RowCount = 1
        Me.TableLayoutPanelReportHelp.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanelReportHelp.Size = New System.Drawing.Size(33, 31)
        Me.TableLayoutPanelReportHelp.TabIndex = 7
        '
        'ButtonReportHelp
        '
        Me.ButtonReportHelp.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.ButtonReportHelp.Image = My.Resources.Resources.Help_16
        Me.ButtonReportHelp.Location = New System.Drawing.Point(3, 3)
        Me.ButtonReportHelp.Name = "ButtonReportHelp"
        Me.ButtonReportHelp.Size = New System.Drawing.Size(27, 25)
        Me.ButtonReportHelp.TabIndex = 0
        Me.ButtonReportHelp.UseVisualStyleBackColor = True
        '
        'TableLayoutPanelIDMatch
        '
        Me.TableLayoutPanelIDMatch.AutoSize = True
        Me.TableLayoutPanelIDMatch.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanelIDMatch.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanelIDMatch.ColumnCount = 2
        Me.TableLayoutPanelIDMatch.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanelIDMatch.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanelIDMatch.Controls.Add(Me.TextBoxLikeID, 1, 0)
        Me.TableLayoutPanelIDMatch.Controls.Add(Me.LabelLikeID, 0, 0)
        Me.TableLayoutPanelIDMatch.Location = New System.Drawing.Point(12, 202)
        Me.TableLayoutPanelIDMatch.Name = "TableLayoutPanelIDMatch"
        Me.TableLayoutPanelIDMatch.Padding = New System.Windows.Forms.Padding(0, 3, 0, 3)
        Me.TableLayoutPanelIDMatch.RowCount = 1
        Me.TableLayoutPanelIDMatch.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanelIDMatch.Size = New System.Drawing.Size(136, 32)
        Me.TableLayoutPanelIDMatch.TabIndex = 4
        '
        'TextBoxLikeID
        '
        Me.TextBoxLikeID.Location = New System.Drawing.Point(53, 6)
        Me.TextBoxLikeID.Name = "TextBoxLikeID"
        Me.TextBoxLikeID.Size = New System.Drawing.Size(80, 20)
        Me.TextBoxLikeID.TabIndex = 1
        '
        'LabelLikeID
        '
        Me.LabelLikeID.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelLikeID.AutoSize = True
        Me.LabelLikeID.Location = New System.Drawing.Point(3, 3)
        Me.LabelLikeID.Name = "LabelLikeID"
        Me.LabelLikeID.Padding = New System.Windows.Forms.Padding(0, 6, 0, 0)
        Me.LabelLikeID.Size = New System.Drawing.Size(44, 19)
        Me.LabelLikeID.TabIndex = 0
        Me.LabelLikeID.Text = "Like ID:"
        '
        'ReportViewForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(845, 547)
        Me.Controls.Add(Me.TableLayoutPanelIDMatch)
        Me.Controls.Add(Me.TableLayoutPanelReportHelp)
        Me.Controls.Add(Me.TableLayoutPanelIDRange)
        Me.Controls.Add(Me.TableLayoutPanelDateRange)
        Me.Controls.Add(Me.PanelMain)
        Me.Controls.Add(Me.ToolStripReportParameters)
        Me.Controls.Add(Me.TableLayoutPanelViewReport)
        Me.Controls.Add(Me.TableLayoutPanelCustomDates)
        Me.Controls.Add(Me.TableLayoutPanelShowDetail)
        Me.Name = MODULE_NAME
        Me.ShowInTaskbar = False
        Me.Text = "ReportForm"
        Me.PanelMain.ResumeLayout(False)
        Me.TableLayoutPanelViewReport.ResumeLayout(False)
        Me.TableLayoutPanelViewReport.PerformLayout()
        Me.TableLayoutPanelDateRange.ResumeLayout(False)
        Me.TableLayoutPanelDateRange.PerformLayout()
        Me.TableLayoutPanelCustomDates.ResumeLayout(False)
        Me.TableLayoutPanelCustomDates.PerformLayout()
        Me.TableLayoutPanelIDRange.ResumeLayout(False)
        Me.TableLayoutPanelIDRange.PerformLayout()
        Me.TableLayoutPanelShowDetail.ResumeLayout(False)
        Me.TableLayoutPanelShowDetail.PerformLayout()
        Me.TableLayoutPanelReportHelp.ResumeLayout(False)
        Me.TableLayoutPanelIDMatch.ResumeLayout(False)
        Me.TableLayoutPanelIDMatch.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ReportViewerMain As Microsoft.Reporting.WinForms.ReportViewer
    Friend WithEvents ToolStripReportParameters As ToolStrip
    Friend WithEvents PanelMain As Panel
    Friend WithEvents DateTimePickerFromDate As DateTimePicker
    Friend WithEvents LabelFromDate As Label
    Friend WithEvents DateTimePickerToDate As DateTimePicker
    Friend WithEvents LabelToDate As Label
    Friend WithEvents TableLayoutPanelViewReport As TableLayoutPanel
    Friend WithEvents ButtonViewReport As Button
    Friend WithEvents LabelFromID As Label
    Friend WithEvents TextBoxFromID As TextBox
    Friend WithEvents LabelToID As Label
    Friend WithEvents TextBoxToID As TextBox
    Friend WithEvents TableLayoutPanelDateRange As TableLayoutPanel
    Friend WithEvents LabelDateRange As Label
    Friend WithEvents ComboBoxDateRange As ComboBox
    Friend WithEvents TableLayoutPanelCustomDates As TableLayoutPanel
    Friend WithEvents TableLayoutPanelIDRange As TableLayoutPanel
    Friend WithEvents TableLayoutPanelShowDetail As TableLayoutPanel
    Friend WithEvents CheckBoxShowDetail As CheckBox
    Friend WithEvents TableLayoutPanelReportHelp As TableLayoutPanel
    Friend WithEvents ButtonReportHelp As Button
    Friend WithEvents TableLayoutPanelIDMatch As TableLayoutPanel
    Friend WithEvents TextBoxLikeID As TextBox
    Friend WithEvents LabelLikeID As Label
End Class
