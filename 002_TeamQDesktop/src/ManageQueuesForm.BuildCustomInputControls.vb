' Builds the custom-input tab of the queue management form on demand: two group boxes, "User Field
' 0" and "User Field 1", stacked in one scrolling table that is placed on TabPageCustomInput. The
' single method first creates every control it owns, then suspends layout on all containers, sets
' positions, sizes, spans and styles, and finally resumes layout and ends initialization.
' TableLayoutPanelCustomInput doubles as the built flag, so the work happens only on a call made
' while that field is Nothing, and the Boolean result reports whether it happened. User Field 0
' offers prompt, confirm, digit count, digits method, link and validation inputs, while User Field
' 1 offers prompt, confirm and a grid of choices. Labels and a panel placed in zero-height rows
' set column widths so that the inputs of both fields and their Enabled strips line up at the same
' x positions. The same pass also fills and captions the Dialog Phrases tab page.
Partial Public Class ManageQueuesForm
    Inherits System.Windows.Forms.Form

#Region "Private Methods"

#Region "create input controls"

    ''' <summary>
    ''' Returns True after building and laying out every control, or False without changing anything
    ''' when the controls already exist, so repeated calls return False and have no effect. The
    ''' order of steps matters: every control is created and every container suspended before any
    ''' child is added, and EndInit and ResumeLayout run only after all properties are set, so
    ''' layout and control initialization each complete at the end rather than after every
    ''' assignment.
    ''' </summary>
    Private Function prvCreateCustomInputControls() As Boolean

        ' The outer panel field is the built flag: Nothing means the controls have not been built.
        ' It is assigned before any other control is created, so if a later step throws, the field
        ' stays set and every further call returns False without finishing the build.
        If TableLayoutPanelCustomInput IsNot Nothing Then Return False

        ' Three cell styles for the choices grid: the one named 3 becomes the column-header style,
        ' 1 the default cell style and 2 the row-header style. Each object is assigned to exactly
        ' one grid property, so changing one style does not affect the others.
        Dim dataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim dataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim dataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()

        ' All controls owned by this method are created here, before any property is set or any
        ' child added. Because of that, the Controls.Add calls below never meet a Nothing
        ' reference, whatever order the configuration sections appear in.
        Me.TableLayoutPanelCustomInput = New System.Windows.Forms.TableLayoutPanel()
        Me.GroupBoxInputUser0 = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanelUser0 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanelUser0Options = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanelUser0Validation = New System.Windows.Forms.TableLayoutPanel()
        Me.TextBoxUser0Validation = New System.Windows.Forms.TextBox()
        Me.LabelUser0Validation = New System.Windows.Forms.Label()
        Me.LabelUser0DigitsMethod = New System.Windows.Forms.Label()
        Me.TableLayoutPanelUser0Link = New System.Windows.Forms.TableLayoutPanel()
        Me.TextBoxUser0Link = New System.Windows.Forms.TextBox()
        Me.ButtonBuildUser0Link = New System.Windows.Forms.Button()
        Me.ComboBoxUser0DigitsMethod = New System.Windows.Forms.ComboBox()
        Me.TableLayoutPanelUser0Prompt = New System.Windows.Forms.TableLayoutPanel()
        Me.TextBoxUser0Prompt = New System.Windows.Forms.TextBox()
        Me.ButtonSelectUser0Prompt = New System.Windows.Forms.Button()
        Me.LabelUser0Link = New System.Windows.Forms.Label()
        Me.CheckBoxUser0Confirm = New System.Windows.Forms.CheckBox()
        Me.LabelUser0Confirm = New System.Windows.Forms.Label()
        Me.LabelUser0Prompt = New System.Windows.Forms.Label()
        Me.NumericUpDownUser0DigitCount = New System.Windows.Forms.NumericUpDown()
        Me.LabelUser0DigitCount = New System.Windows.Forms.Label()
        Me.LabelInputUser0OptionsSizing = New System.Windows.Forms.Label()
        Me.TableLayoutPanelUser0Enabled = New System.Windows.Forms.TableLayoutPanel()
        Me.LabelUser0Enabled = New System.Windows.Forms.Label()
        Me.CheckBoxUser0Enabled = New System.Windows.Forms.CheckBox()
        Me.LabelInputUser0Sizing = New System.Windows.Forms.Label()
        ' User Field 1 has no digit count, digits method, link or validation inputs; in their
        ' place it has a choices grid inside a group box and a bordered panel, plus its own set of
        ' sizing controls.
        Me.GroupBoxInputUser1 = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanelUser1 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanelUser1Options = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanelUser1OptionsSizing = New System.Windows.Forms.TableLayoutPanel()
        Me.TextBoxInputUser1OptionsSizing = New System.Windows.Forms.TextBox()
        Me.TableLayoutPanelUser1Prompt = New System.Windows.Forms.TableLayoutPanel()
        Me.ButtonSelectUser1Prompt = New System.Windows.Forms.Button()
        Me.TextBoxUser1Prompt = New System.Windows.Forms.TextBox()
        Me.GroupBoxInputUser1Choices = New System.Windows.Forms.GroupBox()
        Me.PanelInputUser1Choices = New System.Windows.Forms.Panel()
        ' The grid and the NumericUpDown are the only controls here that go through BeginInit and
        ' EndInit.
        Me.DataGridViewInputUser1Choices = New System.Windows.Forms.DataGridView()
        Me.LabelInputUser1OptionsCol1Sizing = New System.Windows.Forms.Label()
        Me.CheckBoxUser1Confirm = New System.Windows.Forms.CheckBox()
        Me.LabelUser1Confirm = New System.Windows.Forms.Label()
        Me.LabelUser1Prompt = New System.Windows.Forms.Label()
        Me.LabelInputUser1OptionsCol3Sizing = New System.Windows.Forms.Label()
        Me.TableLayoutPanelUser1Enabled = New System.Windows.Forms.TableLayoutPanel()
        Me.CheckBoxUser1Enabled = New System.Windows.Forms.CheckBox()
        Me.LabelUser1Enabled = New System.Windows.Forms.Label()
        Me.LabelInputUser1Sizing = New System.Windows.Forms.Label()
        ' SuspendLayout on each container that receives children stops it from re-running layout
        ' on every Add and property change. The matching ResumeLayout(False) and PerformLayout
        ' pairs at the end run layout once the whole tree is configured.
        Me.TableLayoutPanelCustomInput.SuspendLayout()
        Me.GroupBoxInputUser1.SuspendLayout()
        Me.TableLayoutPanelUser1.SuspendLayout()
        Me.TableLayoutPanelUser1Options.SuspendLayout()
        Me.TableLayoutPanelUser1OptionsSizing.SuspendLayout()
        Me.TableLayoutPanelUser1Prompt.SuspendLayout()
        Me.GroupBoxInputUser1Choices.SuspendLayout()
        Me.PanelInputUser1Choices.SuspendLayout()
        ' The grid and, below, the NumericUpDown implement ISupportInitialize; BeginInit defers
        ' their internal updates until EndInit, which is called only after all their properties
        ' are set.
        CType(Me.DataGridViewInputUser1Choices, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanelUser1Enabled.SuspendLayout()
        Me.GroupBoxInputUser0.SuspendLayout()
        Me.TableLayoutPanelUser0.SuspendLayout()
        Me.TableLayoutPanelUser0Options.SuspendLayout()
        Me.TableLayoutPanelUser0Validation.SuspendLayout()
        Me.TableLayoutPanelUser0Link.SuspendLayout()
        Me.TableLayoutPanelUser0Prompt.SuspendLayout()
        CType(Me.NumericUpDownUser0DigitCount, System.ComponentModel.ISupportInitialize).BeginInit()
        ' The outer table is then added to TabPageCustomInput before being configured. That Add is
        ' the only link between the controls built here and the form, so without it none of them
        ' would be shown.
        Me.TableLayoutPanelUser0Enabled.SuspendLayout()
        '
        'TabPageCustomInput
        '
        Me.TabPageCustomInput.Controls.Add(Me.TableLayoutPanelCustomInput)
        '
        'TableLayoutPanelCustomInput
        '
        Me.TableLayoutPanelCustomInput.AutoScroll = True
        ' A single auto-size column holds group box 0 in row 0 and group box 1 in row 1, so the
        ' two fields stack vertically at their natural widths.
        Me.TableLayoutPanelCustomInput.ColumnCount = 1
        Me.TableLayoutPanelCustomInput.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanelCustomInput.Controls.Add(Me.GroupBoxInputUser0, 0, 0)
        Me.TableLayoutPanelCustomInput.Controls.Add(Me.GroupBoxInputUser1, 0, 1)
        Me.TableLayoutPanelCustomInput.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelCustomInput.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanelCustomInput.Name = "TableLayoutPanelCustomInput"
        ' The padding leaves 3 pixels above the first group box and 30 pixels on the right. With
        ' AutoScroll on, scrollbars appear only when the stacked boxes outgrow the table. At
        ' design sizes they end at 173 + 349 + 3 = 525 pixels, below the 556-pixel height, so no
        ' vertical scrollbar shows until a box grows.
        Me.TableLayoutPanelCustomInput.Padding = New System.Windows.Forms.Padding(0, 3, 30, 0)
        ' Three auto rows are declared for the two group boxes; the third row holds no control.
        Me.TableLayoutPanelCustomInput.RowCount = 3
        Me.TableLayoutPanelCustomInput.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelCustomInput.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelCustomInput.RowStyles.Add(New System.Windows.Forms.RowStyle())
        ' Design-time size only; docking to Fill gives the table the tab page's client area once
        ' layout runs.
        Me.TableLayoutPanelCustomInput.Size = New System.Drawing.Size(551, 556)
        Me.TableLayoutPanelCustomInput.TabIndex = 0
        '
        'GroupBoxInputUser0
        '
        Me.GroupBoxInputUser0.AutoSize = True
        ' AutoSize with GrowAndShrink makes the group box follow the size of its inner table in
        ' both directions, so changes inside it change the box's height. Its top of 6 is the outer
        ' table's 3-pixel top padding plus the box's default 3-pixel margin.
        Me.GroupBoxInputUser0.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.GroupBoxInputUser0.Controls.Add(Me.TableLayoutPanelUser0)
        Me.GroupBoxInputUser0.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBoxInputUser0.Location = New System.Drawing.Point(3, 6)
        Me.GroupBoxInputUser0.Name = "GroupBoxInputUser0"
        ' Height 155 = inner table starting at y = 16 below the caption, plus its 136 pixels, plus
        ' 3 below it.
        Me.GroupBoxInputUser0.Size = New System.Drawing.Size(452, 155)
        Me.GroupBoxInputUser0.TabIndex = 0
        Me.GroupBoxInputUser0.TabStop = False
        ' The caption text is the only thing that tells the two field boxes apart on screen.
        Me.GroupBoxInputUser0.Text = "User Field 0"
        '
        'TableLayoutPanelUser0
        '
        Me.TableLayoutPanelUser0.AutoSize = True
        ' The field table grows and shrinks with its two rows: the Enabled strip and the options
        ' table.
        Me.TableLayoutPanelUser0.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanelUser0.ColumnCount = 1
        Me.TableLayoutPanelUser0.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanelUser0.Controls.Add(Me.TableLayoutPanelUser0Options, 0, 1)
        Me.TableLayoutPanelUser0.Controls.Add(Me.TableLayoutPanelUser0Enabled, 0, 0)
        Me.TableLayoutPanelUser0.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelUser0.Location = New System.Drawing.Point(3, 16)
        Me.TableLayoutPanelUser0.Name = "TableLayoutPanelUser0"
        ' Row 0 is fixed at 26 pixels for the Enabled strip, and row 1 auto-sizes to the options
        ' table. That gives a height of 136 = 26 + 3 + 104 + 3, the options table plus its 3-pixel
        ' top and bottom margins.
        Me.TableLayoutPanelUser0.RowCount = 2
        ' The 26-pixel height matches the options rows, so the Enabled check box is centred the
        ' same way as the other inputs.
        Me.TableLayoutPanelUser0.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.TableLayoutPanelUser0.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelUser0.Size = New System.Drawing.Size(446, 136)
        Me.TableLayoutPanelUser0.TabIndex = 0
        '
        'TableLayoutPanelUser0Options
        '
        Me.TableLayoutPanelUser0Options.AutoSize = True
        Me.TableLayoutPanelUser0Options.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        ' Four columns hold label, input, label, input. Columns 0 and 2 auto-size to their widest
        ' content, while columns 1 and 3 are fixed at 158 and 109 pixels. Worked example: column 0
        ' is 72 + 3 + 3 = 78 pixels wide, column 2 takes the rest, 440 − 78 − 158 − 109 = 95, so
        ' column 2 starts at 78 + 158 = 236 and column 3 at 331.
        Me.TableLayoutPanelUser0Options.ColumnCount = 4
        Me.TableLayoutPanelUser0Options.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        ' The fixed widths keep the inputs in place when label text changes; only the auto columns
        ' move.
        Me.TableLayoutPanelUser0Options.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 158.0!))
        Me.TableLayoutPanelUser0Options.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanelUser0Options.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 109.0!))
        ' Cell positions come from the column and row arguments, not from the order of these Add
        ' calls, which only sets the z-order. Link and Validation each span columns 1 to 3, giving
        ' them 440 − 78 = 362 pixels.
        Me.TableLayoutPanelUser0Options.Controls.Add(Me.TableLayoutPanelUser0Validation, 1, 3)
        Me.TableLayoutPanelUser0Options.Controls.Add(Me.LabelUser0Validation, 0, 3)
        Me.TableLayoutPanelUser0Options.Controls.Add(Me.LabelUser0DigitsMethod, 2, 1)
        Me.TableLayoutPanelUser0Options.Controls.Add(Me.TableLayoutPanelUser0Link, 1, 2)
        Me.TableLayoutPanelUser0Options.Controls.Add(Me.ComboBoxUser0DigitsMethod, 3, 1)
        Me.TableLayoutPanelUser0Options.Controls.Add(Me.TableLayoutPanelUser0Prompt, 1, 0)
        Me.TableLayoutPanelUser0Options.Controls.Add(Me.LabelUser0Link, 0, 2)
        Me.TableLayoutPanelUser0Options.Controls.Add(Me.CheckBoxUser0Confirm, 3, 0)
        Me.TableLayoutPanelUser0Options.Controls.Add(Me.LabelUser0Confirm, 2, 0)
        Me.TableLayoutPanelUser0Options.Controls.Add(Me.LabelUser0Prompt, 0, 0)
        Me.TableLayoutPanelUser0Options.Controls.Add(Me.NumericUpDownUser0DigitCount, 1, 1)
        Me.TableLayoutPanelUser0Options.Controls.Add(Me.LabelUser0DigitCount, 0, 1)
        Me.TableLayoutPanelUser0Options.Controls.Add(Me.LabelInputUser0OptionsSizing, 0, 4)
        Me.TableLayoutPanelUser0Options.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelUser0Options.Location = New System.Drawing.Point(3, 29)
        Me.TableLayoutPanelUser0Options.Name = "TableLayoutPanelUser0Options"
        ' Five rows are declared: four fixed 26-pixel rows of inputs (4 × 26 = 104, the table's
        ' height) and a fifth row that only carries the sizing label.
        Me.TableLayoutPanelUser0Options.RowCount = 5
        Me.TableLayoutPanelUser0Options.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.TableLayoutPanelUser0Options.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.TableLayoutPanelUser0Options.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.TableLayoutPanelUser0Options.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        ' The zero height lets the sizing label widen column 0 without adding any height to the
        ' table.
        Me.TableLayoutPanelUser0Options.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 0.0!))
        Me.TableLayoutPanelUser0Options.Size = New System.Drawing.Size(440, 104)
        Me.TableLayoutPanelUser0Options.TabIndex = 1
        '
        'TableLayoutPanelUser0Validation
        '
        Me.TableLayoutPanelUser0Validation.AutoSize = True
        Me.TableLayoutPanelUser0Validation.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanelUser0Validation.ColumnCount = 2
        ' Spanning from column 1 to the right edge gives the validation box the full width beside
        ' its label, across the columns used by Digits Method and its combo box in the row above.
        Me.TableLayoutPanelUser0Options.SetColumnSpan(Me.TableLayoutPanelUser0Validation, 3)
        ' The percent column takes whatever width is left, and the fixed 29-pixel column to its
        ' right stays empty here. In the Link table the same column holds the build button, so the
        ' two text boxes have equal widths.
        Me.TableLayoutPanelUser0Validation.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelUser0Validation.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 29.0!))
        Me.TableLayoutPanelUser0Validation.Controls.Add(Me.TextBoxUser0Validation, 0, 0)
        Me.TableLayoutPanelUser0Validation.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelUser0Validation.Location = New System.Drawing.Point(78, 78)
        ' Zero margin makes the inner table sit flush at x = 78 in its cell, so the text box's own
        ' 3-pixel margin puts it at x = 81, the same x as the other inputs.
        Me.TableLayoutPanelUser0Validation.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanelUser0Validation.Name = "TableLayoutPanelUser0Validation"
        Me.TableLayoutPanelUser0Validation.RowCount = 1
        Me.TableLayoutPanelUser0Validation.RowStyles.Add(New System.Windows.Forms.RowStyle())
        ' 362 pixels is the spanned width of columns 1 to 3; 26 is the row height.
        Me.TableLayoutPanelUser0Validation.Size = New System.Drawing.Size(362, 26)
        Me.TableLayoutPanelUser0Validation.TabIndex = 11
        '
        'TextBoxUser0Validation
        '
        Me.TextBoxUser0Validation.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBoxUser0Validation.Location = New System.Drawing.Point(3, 3)
        Me.TextBoxUser0Validation.Name = "TextBoxUser0Validation"
        ' 327 = 362 − 29 for the button column − 6 for the text box's left and right margins.
        Me.TextBoxUser0Validation.Size = New System.Drawing.Size(327, 20)
        Me.TextBoxUser0Validation.TabIndex = 0
        '
        'LabelUser0Validation
        '
        Me.LabelUser0Validation.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LabelUser0Validation.AutoSize = True
        ' Left-anchored labels are centred vertically in their 26-pixel row: (26 − 13) / 2 rounds
        ' down to 6, so this label in row 3 sits at 3 × 26 + 6 = 84.
        Me.LabelUser0Validation.Location = New System.Drawing.Point(3, 84)
        Me.LabelUser0Validation.Name = "LabelUser0Validation"
        Me.LabelUser0Validation.Size = New System.Drawing.Size(53, 13)
        Me.LabelUser0Validation.TabIndex = 10
        Me.LabelUser0Validation.Text = "Validation"
        Me.LabelUser0Validation.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelUser0DigitsMethod
        '
        Me.LabelUser0DigitsMethod.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LabelUser0DigitsMethod.AutoSize = True
        ' This label sits in column 2 of row 1: x = 236 + 3 = 239, y = 26 + 6 = 32.
        Me.LabelUser0DigitsMethod.Location = New System.Drawing.Point(239, 32)
        Me.LabelUser0DigitsMethod.Name = "LabelUser0DigitsMethod"
        Me.LabelUser0DigitsMethod.Size = New System.Drawing.Size(72, 13)
        Me.LabelUser0DigitsMethod.TabIndex = 6
        Me.LabelUser0DigitsMethod.Text = "Digits Method"
        Me.LabelUser0DigitsMethod.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TableLayoutPanelUser0Link
        '
        Me.TableLayoutPanelUser0Link.AutoSize = True
        Me.TableLayoutPanelUser0Link.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanelUser0Link.ColumnCount = 2
        Me.TableLayoutPanelUser0Options.SetColumnSpan(Me.TableLayoutPanelUser0Link, 3)
        Me.TableLayoutPanelUser0Link.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelUser0Link.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 29.0!))
        Me.TableLayoutPanelUser0Link.Controls.Add(Me.TextBoxUser0Link, 0, 0)
        ' The ellipsis button goes in the fixed 29-pixel column: x = 333 + 3 = 336.
        Me.TableLayoutPanelUser0Link.Controls.Add(Me.ButtonBuildUser0Link, 1, 0)
        Me.TableLayoutPanelUser0Link.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelUser0Link.Location = New System.Drawing.Point(78, 52)
        Me.TableLayoutPanelUser0Link.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanelUser0Link.Name = "TableLayoutPanelUser0Link"
        Me.TableLayoutPanelUser0Link.RowCount = 1
        Me.TableLayoutPanelUser0Link.RowStyles.Add(New System.Windows.Forms.RowStyle())
        ' Same 362 × 26 size as the validation table, so the link and validation boxes line up
        ' exactly.
        Me.TableLayoutPanelUser0Link.Size = New System.Drawing.Size(362, 26)
        Me.TableLayoutPanelUser0Link.TabIndex = 9
        '
        'TextBoxUser0Link
        '
        Me.TextBoxUser0Link.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBoxUser0Link.Location = New System.Drawing.Point(3, 3)
        Me.TextBoxUser0Link.Name = "TextBoxUser0Link"
        Me.TextBoxUser0Link.Size = New System.Drawing.Size(327, 20)
        Me.TextBoxUser0Link.TabIndex = 0
        '
        'ButtonBuildUser0Link
        '
        Me.ButtonBuildUser0Link.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ButtonBuildUser0Link.Image = My.Resources.Resources.Ellipsis_16x16
        Me.ButtonBuildUser0Link.Location = New System.Drawing.Point(336, 3)
        Me.ButtonBuildUser0Link.Name = "ButtonBuildUser0Link"
        Me.ButtonBuildUser0Link.Size = New System.Drawing.Size(20, 20)
        Me.ButtonBuildUser0Link.TabIndex = 1
        Me.ButtonBuildUser0Link.UseVisualStyleBackColor = True
        ' The button is created hidden. Its fixed 29-pixel column keeps that width whether or not
        ' the button shows, so the link text box stays 327 pixels wide either way.
        Me.ButtonBuildUser0Link.Visible = False
        '
        'ComboBoxUser0DigitsMethod
        '
        Me.ComboBoxUser0DigitsMethod.Anchor = System.Windows.Forms.AnchorStyles.Left
        ' DropDownList limits the box to choosing from its item list, with no free typing. No
        ' items are added in this method, so the list starts empty.
        Me.ComboBoxUser0DigitsMethod.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxUser0DigitsMethod.FormattingEnabled = True
        ' x = 334 is column 3's start at 331 plus the 3-pixel margin; y = 29 centres the 21-pixel
        ' box in row 1: 26 + (26 − 21) / 2 rounded down.
        Me.ComboBoxUser0DigitsMethod.Location = New System.Drawing.Point(334, 29)
        Me.ComboBoxUser0DigitsMethod.Name = "ComboBoxUser0DigitsMethod"
        Me.ComboBoxUser0DigitsMethod.Size = New System.Drawing.Size(74, 21)
        Me.ComboBoxUser0DigitsMethod.TabIndex = 7
        '
        'TableLayoutPanelUser0Prompt
        '
        Me.TableLayoutPanelUser0Prompt.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanelUser0Prompt.ColumnCount = 2
        Me.TableLayoutPanelUser0Prompt.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        ' Column 0 auto-sizes to the 117-pixel text box plus its margins, 123 pixels. Column 1 is
        ' the fixed 29-pixel slot for the ellipsis button, which therefore starts at 123 + 3 =
        ' 126.
        Me.TableLayoutPanelUser0Prompt.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 29.0!))
        Me.TableLayoutPanelUser0Prompt.Controls.Add(Me.TextBoxUser0Prompt, 0, 0)
        Me.TableLayoutPanelUser0Prompt.Controls.Add(Me.ButtonSelectUser0Prompt, 1, 0)
        Me.TableLayoutPanelUser0Prompt.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelUser0Prompt.Location = New System.Drawing.Point(78, 0)
        Me.TableLayoutPanelUser0Prompt.Margin = New System.Windows.Forms.Padding(0, 0, 9, 0)
        Me.TableLayoutPanelUser0Prompt.MinimumSize = New System.Drawing.Size(129, 0)
        Me.TableLayoutPanelUser0Prompt.Name = "TableLayoutPanelUser0Prompt"
        Me.TableLayoutPanelUser0Prompt.RowCount = 1
        Me.TableLayoutPanelUser0Prompt.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelUser0Prompt.Size = New System.Drawing.Size(149, 26)
        Me.TableLayoutPanelUser0Prompt.TabIndex = 1
        '
        'TextBoxUser0Prompt
        '
        Me.TextBoxUser0Prompt.Anchor = System.Windows.Forms.AnchorStyles.Left
        ' The prompt text box is anchored rather than docked, so it keeps its 117-pixel width
        ' instead of filling its cell.
        Me.TextBoxUser0Prompt.Location = New System.Drawing.Point(3, 3)
        Me.TextBoxUser0Prompt.Name = "TextBoxUser0Prompt"
        Me.TextBoxUser0Prompt.Size = New System.Drawing.Size(117, 20)
        Me.TextBoxUser0Prompt.TabIndex = 0
        '
        'ButtonSelectUser0Prompt
        '
        Me.ButtonSelectUser0Prompt.Anchor = System.Windows.Forms.AnchorStyles.Left
        ' This button shares the Ellipsis image resource with the link button. This method
        ' attaches no event handler to it; only its image, position and size are set here.
        Me.ButtonSelectUser0Prompt.Image = My.Resources.Resources.Ellipsis_16x16
        Me.ButtonSelectUser0Prompt.Location = New System.Drawing.Point(126, 3)
        Me.ButtonSelectUser0Prompt.Name = "ButtonSelectUser0Prompt"
        Me.ButtonSelectUser0Prompt.Size = New System.Drawing.Size(20, 20)
        Me.ButtonSelectUser0Prompt.TabIndex = 1
        Me.ButtonSelectUser0Prompt.UseVisualStyleBackColor = True
        '
        'LabelUser0Link
        '
        Me.LabelUser0Link.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LabelUser0Link.AutoSize = True
        Me.LabelUser0Link.Location = New System.Drawing.Point(3, 58)
        Me.LabelUser0Link.Name = "LabelUser0Link"
        Me.LabelUser0Link.Size = New System.Drawing.Size(27, 13)
        Me.LabelUser0Link.TabIndex = 8
        Me.LabelUser0Link.Text = "Link"
        Me.LabelUser0Link.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CheckBoxUser0Confirm
        '
        Me.CheckBoxUser0Confirm.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.CheckBoxUser0Confirm.AutoSize = True
        ' With no Text set, only the box itself is drawn, and AutoSize gives it 15 × 14 pixels.
        ' Vertical centring in row 0 gives (26 − 14) / 2 = 6.
        Me.CheckBoxUser0Confirm.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        ' x = 334 matches the combo box below it, since both sit in column 3.
        Me.CheckBoxUser0Confirm.Location = New System.Drawing.Point(334, 6)
        Me.CheckBoxUser0Confirm.Name = "CheckBoxUser0Confirm"
        Me.CheckBoxUser0Confirm.Size = New System.Drawing.Size(15, 14)
        Me.CheckBoxUser0Confirm.TabIndex = 3
        Me.CheckBoxUser0Confirm.UseVisualStyleBackColor = True
        '
        'LabelUser0Confirm
        '
        Me.LabelUser0Confirm.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LabelUser0Confirm.AutoSize = True
        Me.LabelUser0Confirm.Location = New System.Drawing.Point(239, 6)
        Me.LabelUser0Confirm.Name = "LabelUser0Confirm"
        Me.LabelUser0Confirm.Size = New System.Drawing.Size(42, 13)
        Me.LabelUser0Confirm.TabIndex = 2
        Me.LabelUser0Confirm.Text = "Confirm"
        Me.LabelUser0Confirm.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelUser0Prompt
        '
        Me.LabelUser0Prompt.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LabelUser0Prompt.AutoSize = True
        Me.LabelUser0Prompt.Location = New System.Drawing.Point(3, 6)
        Me.LabelUser0Prompt.Name = "LabelUser0Prompt"
        Me.LabelUser0Prompt.Size = New System.Drawing.Size(40, 13)
        ' Tab indexes in the options table run from 0 to 12 across each row and then down: Prompt,
        ' Confirm, Digit Count, Digits Method, Link, Validation, then the sizing label. Tab
        ' therefore moves through the inputs in reading order.
        Me.LabelUser0Prompt.TabIndex = 0
        Me.LabelUser0Prompt.Text = "Prompt"
        Me.LabelUser0Prompt.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'NumericUpDownUser0DigitCount
        '
        Me.NumericUpDownUser0DigitCount.Anchor = System.Windows.Forms.AnchorStyles.Left
        ' No Minimum, Maximum, Increment or DecimalPlaces are set in this method, so the control
        ' keeps the framework defaults: 0 to 100, step 1, whole numbers. y = 29 centres its
        ' 20-pixel height in row 1: 26 + 3.
        Me.NumericUpDownUser0DigitCount.Location = New System.Drawing.Point(81, 29)
        Me.NumericUpDownUser0DigitCount.Name = "NumericUpDownUser0DigitCount"
        Me.NumericUpDownUser0DigitCount.Size = New System.Drawing.Size(74, 20)
        ' The 74-pixel width matches the combo box, so the two inputs of row 1 look alike.
        Me.NumericUpDownUser0DigitCount.TabIndex = 5
        '
        'LabelUser0DigitCount
        '
        Me.LabelUser0DigitCount.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LabelUser0DigitCount.AutoSize = True
        Me.LabelUser0DigitCount.Location = New System.Drawing.Point(3, 32)
        Me.LabelUser0DigitCount.Name = "LabelUser0DigitCount"
        Me.LabelUser0DigitCount.Size = New System.Drawing.Size(59, 13)
        Me.LabelUser0DigitCount.TabIndex = 4
        Me.LabelUser0DigitCount.Text = "Digit Count"
        Me.LabelUser0DigitCount.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelInputUser0OptionsSizing
        '
        Me.LabelInputUser0OptionsSizing.Anchor = System.Windows.Forms.AnchorStyles.Left
        ' This sizing label is never seen, because it sits in zero-height row 4. AutoSize measures
        ' its text at 72 pixels, which widens column 0 to 78 pixels even though the widest visible
        ' label there, "Digit Count", is only 59 pixels wide.
        Me.LabelInputUser0OptionsSizing.AutoSize = True
        Me.LabelInputUser0OptionsSizing.Location = New System.Drawing.Point(3, 104)
        Me.LabelInputUser0OptionsSizing.Name = "LabelInputUser0OptionsSizing"
        ' The height of 1 reflects the zero-height row; only the 72-pixel width affects layout.
        Me.LabelInputUser0OptionsSizing.Size = New System.Drawing.Size(72, 1)
        Me.LabelInputUser0OptionsSizing.TabIndex = 12
        ' The text is used only for its measured width. Changing it changes column 0 and shifts
        ' every input in column 1 along with it.
        Me.LabelInputUser0OptionsSizing.Text = "Digits Method"
        Me.LabelInputUser0OptionsSizing.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TableLayoutPanelUser0Enabled
        '
        Me.TableLayoutPanelUser0Enabled.Anchor = System.Windows.Forms.AnchorStyles.Left
        ' The Enabled strip uses the same trick: LabelInputUser0Sizing widens its column 0 to 78
        ' pixels, so the check box lands at x = 81 inside a strip placed at x = 3. That is 84 in
        ' the field table, the same x as the options inputs (3 + 81).
        Me.TableLayoutPanelUser0Enabled.AutoSize = True
        Me.TableLayoutPanelUser0Enabled.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanelUser0Enabled.ColumnCount = 2
        Me.TableLayoutPanelUser0Enabled.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanelUser0Enabled.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanelUser0Enabled.Controls.Add(Me.LabelUser0Enabled, 0, 0)
        Me.TableLayoutPanelUser0Enabled.Controls.Add(Me.CheckBoxUser0Enabled, 1, 0)
        Me.TableLayoutPanelUser0Enabled.Controls.Add(Me.LabelInputUser0Sizing, 0, 1)
        Me.TableLayoutPanelUser0Enabled.Location = New System.Drawing.Point(3, 3)
        ' The margin has no top or bottom, so the strip's 20-pixel height is centred in the
        ' 26-pixel row at y = 3.
        Me.TableLayoutPanelUser0Enabled.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.TableLayoutPanelUser0Enabled.Name = "TableLayoutPanelUser0Enabled"
        Me.TableLayoutPanelUser0Enabled.RowCount = 2
        Me.TableLayoutPanelUser0Enabled.RowStyles.Add(New System.Windows.Forms.RowStyle())
        ' Row 1 has zero height; it exists only to hold the sizing label.
        Me.TableLayoutPanelUser0Enabled.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 0.0!))
        ' 99 = column 0 (72 + 6) + column 1 (the 15-pixel check box + 6); 20 = the check box's 14
        ' pixels + 6 of margins, plus the zero-height row.
        Me.TableLayoutPanelUser0Enabled.Size = New System.Drawing.Size(99, 20)
        Me.TableLayoutPanelUser0Enabled.TabIndex = 0
        '
        'LabelUser0Enabled
        '
        Me.LabelUser0Enabled.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LabelUser0Enabled.AutoSize = True
        Me.LabelUser0Enabled.Location = New System.Drawing.Point(3, 3)
        Me.LabelUser0Enabled.Name = "LabelUser0Enabled"
        Me.LabelUser0Enabled.Size = New System.Drawing.Size(46, 13)
        Me.LabelUser0Enabled.TabIndex = 0
        Me.LabelUser0Enabled.Text = "Enabled"
        Me.LabelUser0Enabled.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CheckBoxUser0Enabled
        '
        Me.CheckBoxUser0Enabled.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.CheckBoxUser0Enabled.AutoSize = True
        ' With no text, only the box shows. The preceding "Enabled" label serves as its caption,
        ' and the box sits at x = 81 to line up with the inputs below it.
        Me.CheckBoxUser0Enabled.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CheckBoxUser0Enabled.Location = New System.Drawing.Point(81, 3)
        Me.CheckBoxUser0Enabled.Name = "CheckBoxUser0Enabled"
        Me.CheckBoxUser0Enabled.Size = New System.Drawing.Size(15, 14)
        Me.CheckBoxUser0Enabled.TabIndex = 1
        Me.CheckBoxUser0Enabled.UseVisualStyleBackColor = True
        '
        'LabelInputUser0Sizing
        '
        Me.LabelInputUser0Sizing.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LabelInputUser0Sizing.AutoSize = True
        Me.LabelInputUser0Sizing.Location = New System.Drawing.Point(3, 20)
        Me.LabelInputUser0Sizing.Name = "LabelInputUser0Sizing"
        Me.LabelInputUser0Sizing.Size = New System.Drawing.Size(72, 1)
        Me.LabelInputUser0Sizing.TabIndex = 2
        ' Same text as the other sizing labels, so every column it widens gets the same 78-pixel
        ' width.
        Me.LabelInputUser0Sizing.Text = "Digits Method"
        '
        'GroupBoxInputUser1
        '
        Me.GroupBoxInputUser1.AutoSize = True
        Me.GroupBoxInputUser1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.GroupBoxInputUser1.Controls.Add(Me.TableLayoutPanelUser1)
        Me.GroupBoxInputUser1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBoxInputUser1.Location = New System.Drawing.Point(3, 173)
        ' The 9-pixel top margin separates the two group boxes: this box's top is 6 + 155 + 3 + 9
        ' = 173, the first box's top and height plus its bottom margin and this top margin.
        Me.GroupBoxInputUser1.Margin = New System.Windows.Forms.Padding(3, 9, 3, 3)
        Me.GroupBoxInputUser1.Name = "GroupBoxInputUser1"
        Me.GroupBoxInputUser1.Size = New System.Drawing.Size(452, 349)
        Me.GroupBoxInputUser1.TabIndex = 1
        Me.GroupBoxInputUser1.TabStop = False
        Me.GroupBoxInputUser1.Text = "User Field 1"
        '
        'TableLayoutPanelUser1
        '
        Me.TableLayoutPanelUser1.AutoSize = True
        Me.TableLayoutPanelUser1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanelUser1.ColumnCount = 1
        ' Unlike User Field 0, both the single column and row 1 are set to 100 percent, so the
        ' options table fills all the space below the 26-pixel Enabled row. That gives 330 = 26 +
        ' 3 + 298 + 3, and a box height of 16 + 330 + 3 = 349.
        Me.TableLayoutPanelUser1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelUser1.Controls.Add(Me.TableLayoutPanelUser1Options, 0, 1)
        Me.TableLayoutPanelUser1.Controls.Add(Me.TableLayoutPanelUser1Enabled, 0, 0)
        Me.TableLayoutPanelUser1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelUser1.Location = New System.Drawing.Point(3, 16)
        Me.TableLayoutPanelUser1.Name = "TableLayoutPanelUser1"
        Me.TableLayoutPanelUser1.RowCount = 2
        Me.TableLayoutPanelUser1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.TableLayoutPanelUser1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelUser1.Size = New System.Drawing.Size(446, 330)
        Me.TableLayoutPanelUser1.TabIndex = 0
        '
        'TableLayoutPanelUser1Options
        '
        Me.TableLayoutPanelUser1Options.AutoSize = True
        Me.TableLayoutPanelUser1Options.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        ' The column widths are the same as User Field 0's (auto, 158, auto, 109), so the Prompt
        ' and Confirm controls here sit at the same x positions as those above: labels at 239,
        ' check box at 334.
        Me.TableLayoutPanelUser1Options.ColumnCount = 4
        Me.TableLayoutPanelUser1Options.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanelUser1Options.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 158.0!))
        Me.TableLayoutPanelUser1Options.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanelUser1Options.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 109.0!))
        ' Row 2 holds two sizing items and row 3 holds one, all in zero-height rows.
        ' LabelInputUser1OptionsCol1Sizing widens column 0 to 78 as in User Field 0, and
        ' TableLayoutPanelUser1OptionsSizing repeats the span and column layout of User Field 0's
        ' Link and Validation tables.
        Me.TableLayoutPanelUser1Options.Controls.Add(Me.TableLayoutPanelUser1OptionsSizing, 1, 2)
        Me.TableLayoutPanelUser1Options.Controls.Add(Me.GroupBoxInputUser1Choices, 0, 1)
        Me.TableLayoutPanelUser1Options.Controls.Add(Me.LabelInputUser1OptionsCol1Sizing, 0, 2)
        Me.TableLayoutPanelUser1Options.Controls.Add(Me.CheckBoxUser1Confirm, 3, 0)
        Me.TableLayoutPanelUser1Options.Controls.Add(Me.LabelUser1Confirm, 2, 0)
        Me.TableLayoutPanelUser1Options.Controls.Add(Me.LabelUser1Prompt, 0, 0)
        Me.TableLayoutPanelUser1Options.Controls.Add(Me.TableLayoutPanelUser1Prompt, 1, 0)
        Me.TableLayoutPanelUser1Options.Controls.Add(Me.LabelInputUser1OptionsCol3Sizing, 2, 3)
        Me.TableLayoutPanelUser1Options.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelUser1Options.Location = New System.Drawing.Point(3, 29)
        Me.TableLayoutPanelUser1Options.Name = "TableLayoutPanelUser1Options"
        ' The rows are a 26-pixel prompt row, an auto row for the choices box, and two zero-height
        ' sizing rows. Height 298 = 26 + 266 + 3 + 3.
        Me.TableLayoutPanelUser1Options.RowCount = 4
        Me.TableLayoutPanelUser1Options.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.TableLayoutPanelUser1Options.RowStyles.Add(New System.Windows.Forms.RowStyle())
        ' Both sizing rows take no height, so the choices box is the last visible item in the
        ' field.
        Me.TableLayoutPanelUser1Options.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 0.0!))
        Me.TableLayoutPanelUser1Options.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 0.0!))
        Me.TableLayoutPanelUser1Options.Size = New System.Drawing.Size(440, 298)
        Me.TableLayoutPanelUser1Options.TabIndex = 1
        '
        'TableLayoutPanelUser1OptionsSizing
        '
        Me.TableLayoutPanelUser1OptionsSizing.AutoSize = True
        Me.TableLayoutPanelUser1OptionsSizing.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanelUser1OptionsSizing.ColumnCount = 2
        ' The three-column span mirrors the Link and Validation tables, giving the same 362-pixel
        ' width.
        Me.TableLayoutPanelUser1Options.SetColumnSpan(Me.TableLayoutPanelUser1OptionsSizing, 3)
        Me.TableLayoutPanelUser1OptionsSizing.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelUser1OptionsSizing.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 29.0!))
        Me.TableLayoutPanelUser1OptionsSizing.Controls.Add(Me.TextBoxInputUser1OptionsSizing, 0, 0)
        Me.TableLayoutPanelUser1OptionsSizing.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelUser1OptionsSizing.Location = New System.Drawing.Point(78, 298)
        Me.TableLayoutPanelUser1OptionsSizing.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanelUser1OptionsSizing.Name = "TableLayoutPanelUser1OptionsSizing"
        Me.TableLayoutPanelUser1OptionsSizing.RowCount = 1
        Me.TableLayoutPanelUser1OptionsSizing.RowStyles.Add(New System.Windows.Forms.RowStyle())
        ' The panel is 1 pixel high in a zero-height row, so it and its text box add nothing to
        ' the table's height.
        Me.TableLayoutPanelUser1OptionsSizing.Size = New System.Drawing.Size(362, 1)
        Me.TableLayoutPanelUser1OptionsSizing.TabIndex = 6
        '
        'TextBoxInputUser1OptionsSizing
        '
        Me.TextBoxInputUser1OptionsSizing.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBoxInputUser1OptionsSizing.Location = New System.Drawing.Point(3, 3)
        Me.TextBoxInputUser1OptionsSizing.Name = "TextBoxInputUser1OptionsSizing"
        ' 327 = 362 − 29 − 6, the same arithmetic as User Field 0's text boxes.
        Me.TextBoxInputUser1OptionsSizing.Size = New System.Drawing.Size(327, 20)
        Me.TextBoxInputUser1OptionsSizing.TabIndex = 0
        '
        'GroupBoxInputUser1Choices
        '
        Me.GroupBoxInputUser1Choices.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        ' Spanning all four columns gives the choices box the full 440 − 6 = 434-pixel width,
        ' independent of the label and input columns above it.
        Me.TableLayoutPanelUser1Options.SetColumnSpan(Me.GroupBoxInputUser1Choices, 4)
        Me.GroupBoxInputUser1Choices.Controls.Add(Me.PanelInputUser1Choices)
        Me.GroupBoxInputUser1Choices.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBoxInputUser1Choices.Location = New System.Drawing.Point(3, 29)
        Me.GroupBoxInputUser1Choices.Name = "GroupBoxInputUser1Choices"
        Me.GroupBoxInputUser1Choices.Size = New System.Drawing.Size(434, 266)
        Me.GroupBoxInputUser1Choices.TabIndex = 4
        Me.GroupBoxInputUser1Choices.TabStop = False
        Me.GroupBoxInputUser1Choices.Text = "Choices"
        '
        'PanelInputUser1Choices
        '
        Me.PanelInputUser1Choices.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PanelInputUser1Choices.Controls.Add(Me.DataGridViewInputUser1Choices)
        Me.PanelInputUser1Choices.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelInputUser1Choices.Location = New System.Drawing.Point(3, 16)
        ' The minimum size of 320 × 146 stops the grid's bordered container from shrinking below
        ' that, even when the surrounding layout offers less space.
        Me.PanelInputUser1Choices.MinimumSize = New System.Drawing.Size(320, 146)
        Me.PanelInputUser1Choices.Name = "PanelInputUser1Choices"
        ' The Fixed3D border takes 2 pixels on each side, which is why the borderless grid is 424
        ' × 243 inside this 428 × 247 panel.
        Me.PanelInputUser1Choices.Size = New System.Drawing.Size(428, 247)
        Me.PanelInputUser1Choices.TabIndex = 0
        '
        'DataGridViewInputUser1Choices
        '
        Me.DataGridViewInputUser1Choices.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.DataGridViewInputUser1Choices.BorderStyle = System.Windows.Forms.BorderStyle.None
        dataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        dataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        ' All three styles use the same 8.25-point regular font, so headers and cells render at
        ' the same size.
        dataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        dataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        dataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        dataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        dataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        ' The header styles wrap text while the default cell style does not. Long headers
        ' therefore break onto several lines, made visible by auto-sized header height, while cell
        ' text stays on one line.
        Me.DataGridViewInputUser1Choices.ColumnHeadersDefaultCellStyle = dataGridViewCellStyle3
        ' AutoSize lets the header row grow in height to show wrapped header text.
        Me.DataGridViewInputUser1Choices.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        dataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        dataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Window
        dataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        dataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.ControlText
        dataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        dataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        dataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewInputUser1Choices.DefaultCellStyle = dataGridViewCellStyle1
        Me.DataGridViewInputUser1Choices.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridViewInputUser1Choices.Location = New System.Drawing.Point(0, 0)
        ' MultiSelect is off and the mode is CellSelect, so at most one cell is selected at a time
        ' and clicking a header does not select a whole row.
        Me.DataGridViewInputUser1Choices.MultiSelect = False
        Me.DataGridViewInputUser1Choices.Name = "DataGridViewInputUser1Choices"
        dataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        dataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        dataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        dataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        dataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        dataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        dataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewInputUser1Choices.RowHeadersDefaultCellStyle = dataGridViewCellStyle2
        ' The row-header style (named 2) uses the same control colours as the column headers,
        ' setting the header strip apart from the white cells.
        Me.DataGridViewInputUser1Choices.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DataGridViewInputUser1Choices.Size = New System.Drawing.Size(424, 243)
        Me.DataGridViewInputUser1Choices.TabIndex = 0
        '
        'LabelInputUser1OptionsCol1Sizing
        '
        Me.LabelInputUser1OptionsCol1Sizing.Anchor = System.Windows.Forms.AnchorStyles.Left
        ' Like User Field 0's sizing label, this one widens column 0 to 78 pixels from its
        ' 72-pixel text, so the prompt box here starts at x = 81 too.
        Me.LabelInputUser1OptionsCol1Sizing.AutoSize = True
        Me.LabelInputUser1OptionsCol1Sizing.Location = New System.Drawing.Point(3, 298)
        Me.LabelInputUser1OptionsCol1Sizing.Name = "LabelInputUser1OptionsCol1Sizing"
        Me.LabelInputUser1OptionsCol1Sizing.Size = New System.Drawing.Size(72, 1)
        Me.LabelInputUser1OptionsCol1Sizing.TabIndex = 5
        Me.LabelInputUser1OptionsCol1Sizing.Text = "Digits Method"
        Me.LabelInputUser1OptionsCol1Sizing.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CheckBoxUser1Confirm
        '
        Me.CheckBoxUser1Confirm.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.CheckBoxUser1Confirm.AutoSize = True
        Me.CheckBoxUser1Confirm.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        ' x = 334 equals User Field 0's Confirm check box, because column 3 starts at 331 in both
        ' 440-pixel tables.
        Me.CheckBoxUser1Confirm.Location = New System.Drawing.Point(334, 6)
        Me.CheckBoxUser1Confirm.Name = "CheckBoxUser1Confirm"
        Me.CheckBoxUser1Confirm.Size = New System.Drawing.Size(15, 14)
        Me.CheckBoxUser1Confirm.TabIndex = 3
        Me.CheckBoxUser1Confirm.UseVisualStyleBackColor = True
        '
        'LabelUser1Confirm
        '
        Me.LabelUser1Confirm.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LabelUser1Confirm.AutoSize = True
        ' x = 239 is column 2's start at 236 plus the 3-pixel margin, the same as in User Field 0.
        Me.LabelUser1Confirm.Location = New System.Drawing.Point(239, 6)
        Me.LabelUser1Confirm.Name = "LabelUser1Confirm"
        Me.LabelUser1Confirm.Size = New System.Drawing.Size(42, 13)
        Me.LabelUser1Confirm.TabIndex = 2
        Me.LabelUser1Confirm.Text = "Confirm"
        Me.LabelUser1Confirm.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelUser1Prompt
        '
        Me.LabelUser1Prompt.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LabelUser1Prompt.AutoSize = True
        Me.LabelUser1Prompt.Location = New System.Drawing.Point(3, 6)
        Me.LabelUser1Prompt.Name = "LabelUser1Prompt"
        Me.LabelUser1Prompt.Size = New System.Drawing.Size(40, 13)
        Me.LabelUser1Prompt.TabIndex = 0
        Me.LabelUser1Prompt.Text = "Prompt"
        Me.LabelUser1Prompt.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TableLayoutPanelUser1Prompt
        '
        Me.TableLayoutPanelUser1Prompt.AutoSize = True
        Me.TableLayoutPanelUser1Prompt.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanelUser1Prompt.ColumnCount = 2
        Me.TableLayoutPanelUser1Prompt.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanelUser1Prompt.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 29.0!))
        ' Here the button is added before the text box, the reverse of User Field 0. Cells come
        ' from the column and row arguments, so the layout is the same; only the z-order differs.
        Me.TableLayoutPanelUser1Prompt.Controls.Add(Me.ButtonSelectUser1Prompt, 1, 0)
        Me.TableLayoutPanelUser1Prompt.Controls.Add(Me.TextBoxUser1Prompt, 0, 0)
        Me.TableLayoutPanelUser1Prompt.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelUser1Prompt.Location = New System.Drawing.Point(78, 0)
        ' The 9-pixel right margin matches User Field 0's: 158 − 9 = 149.
        Me.TableLayoutPanelUser1Prompt.Margin = New System.Windows.Forms.Padding(0, 0, 9, 0)
        Me.TableLayoutPanelUser1Prompt.Name = "TableLayoutPanelUser1Prompt"
        Me.TableLayoutPanelUser1Prompt.RowCount = 1
        Me.TableLayoutPanelUser1Prompt.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelUser1Prompt.Size = New System.Drawing.Size(149, 26)
        Me.TableLayoutPanelUser1Prompt.TabIndex = 1
        '
        'ButtonSelectUser1Prompt
        '
        Me.ButtonSelectUser1Prompt.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ButtonSelectUser1Prompt.Image = My.Resources.Resources.Ellipsis_16x16
        Me.ButtonSelectUser1Prompt.Location = New System.Drawing.Point(126, 3)
        Me.ButtonSelectUser1Prompt.Name = "ButtonSelectUser1Prompt"
        Me.ButtonSelectUser1Prompt.Size = New System.Drawing.Size(20, 20)
        Me.ButtonSelectUser1Prompt.TabIndex = 1
        Me.ButtonSelectUser1Prompt.UseVisualStyleBackColor = True
        '
        'TextBoxUser1Prompt
        '
        Me.TextBoxUser1Prompt.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.TextBoxUser1Prompt.Location = New System.Drawing.Point(3, 3)
        Me.TextBoxUser1Prompt.Name = "TextBoxUser1Prompt"
        Me.TextBoxUser1Prompt.Size = New System.Drawing.Size(117, 20)
        Me.TextBoxUser1Prompt.TabIndex = 0
        '
        'LabelInputUser1OptionsCol3Sizing
        '
        Me.LabelInputUser1OptionsCol3Sizing.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LabelInputUser1OptionsCol3Sizing.AutoSize = True
        ' This label sits in column 2, so its 72-pixel text width is the least width column 2 can
        ' take in this table. It is in zero-height row 3, so it is not seen.
        Me.LabelInputUser1OptionsCol3Sizing.Location = New System.Drawing.Point(239, 298)
        Me.LabelInputUser1OptionsCol3Sizing.Name = "LabelInputUser1OptionsCol3Sizing"
        Me.LabelInputUser1OptionsCol3Sizing.Size = New System.Drawing.Size(72, 1)
        Me.LabelInputUser1OptionsCol3Sizing.TabIndex = 7
        ' Same measured text as every other sizing label; changing it changes the column-2 width
        ' of User Field 1 only.
        Me.LabelInputUser1OptionsCol3Sizing.Text = "Digits Method"
        Me.LabelInputUser1OptionsCol3Sizing.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TableLayoutPanelUser1Enabled
        '
        Me.TableLayoutPanelUser1Enabled.Anchor = System.Windows.Forms.AnchorStyles.Left
        ' The Enabled strip is the same as User Field 0's and is sized 99 × 20 by its sizing
        ' label, so the Enabled check box sits at x = 81 in both fields.
        Me.TableLayoutPanelUser1Enabled.AutoSize = True
        Me.TableLayoutPanelUser1Enabled.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanelUser1Enabled.ColumnCount = 2
        Me.TableLayoutPanelUser1Enabled.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanelUser1Enabled.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanelUser1Enabled.Controls.Add(Me.LabelUser1Enabled, 0, 0)
        ' Anchored left in column 1 of the 78-pixel-plus strip, the check box lands at x = 81.
        Me.TableLayoutPanelUser1Enabled.Controls.Add(Me.CheckBoxUser1Enabled, 1, 0)
        Me.TableLayoutPanelUser1Enabled.Controls.Add(Me.LabelInputUser1Sizing, 0, 1)
        Me.TableLayoutPanelUser1Enabled.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanelUser1Enabled.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.TableLayoutPanelUser1Enabled.Name = "TableLayoutPanelUser1Enabled"
        Me.TableLayoutPanelUser1Enabled.RowCount = 2
        Me.TableLayoutPanelUser1Enabled.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelUser1Enabled.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 0.0!))
        ' 99 × 20 follows from the same arithmetic as User Field 0's strip: 78 + 21 wide, 14 + 6
        ' high.
        Me.TableLayoutPanelUser1Enabled.Size = New System.Drawing.Size(99, 20)
        Me.TableLayoutPanelUser1Enabled.TabIndex = 0
        '
        'LabelUser1Enabled
        '
        Me.LabelUser1Enabled.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LabelUser1Enabled.AutoSize = True
        Me.LabelUser1Enabled.Location = New System.Drawing.Point(3, 3)
        Me.LabelUser1Enabled.Name = "LabelUser1Enabled"
        Me.LabelUser1Enabled.Size = New System.Drawing.Size(46, 13)
        Me.LabelUser1Enabled.TabIndex = 0
        Me.LabelUser1Enabled.Text = "Enabled"
        Me.LabelUser1Enabled.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CheckBoxUser1Enabled
        '
        Me.CheckBoxUser1Enabled.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.CheckBoxUser1Enabled.AutoSize = True
        Me.CheckBoxUser1Enabled.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CheckBoxUser1Enabled.Location = New System.Drawing.Point(81, 3)
        Me.CheckBoxUser1Enabled.Name = "CheckBoxUser1Enabled"
        Me.CheckBoxUser1Enabled.Size = New System.Drawing.Size(15, 14)
        Me.CheckBoxUser1Enabled.TabIndex = 1
        Me.CheckBoxUser1Enabled.UseVisualStyleBackColor = True
        '
        'LabelInputUser1Sizing
        '
        Me.LabelInputUser1Sizing.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LabelInputUser1Sizing.AutoSize = True
        ' y = 20 is just below the strip's 20-pixel first row, inside the zero-height second row.
        Me.LabelInputUser1Sizing.Location = New System.Drawing.Point(3, 20)
        Me.LabelInputUser1Sizing.Name = "LabelInputUser1Sizing"
        Me.LabelInputUser1Sizing.Size = New System.Drawing.Size(72, 1)
        Me.LabelInputUser1Sizing.TabIndex = 2
        Me.LabelInputUser1Sizing.Text = "Digits Method"
        Me.LabelInputUser1Sizing.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TabPageQueuePhrases
        '
        Me.TabPageQueuePhrases.Controls.Add(Me.TableLayoutPanelPhrases)
        ' The Dialog Phrases tab page is set up in the same pass: it receives
        ' TableLayoutPanelPhrases, which this method does not create, and gets its position, size,
        ' padding, caption and tab index. Because of the guard at the top, this also happens only
        ' on the first call.
        Me.TabPageQueuePhrases.Location = New System.Drawing.Point(4, 22)
        Me.TabPageQueuePhrases.Name = "TabPageQueuePhrases"
        Me.TabPageQueuePhrases.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageQueuePhrases.Size = New System.Drawing.Size(557, 562)
        Me.TabPageQueuePhrases.TabIndex = 4
        Me.TabPageQueuePhrases.Text = "Dialog Phrases"
        Me.TabPageQueuePhrases.UseVisualStyleBackColor = True
        ' Each container resumes with ResumeLayout(False) followed by PerformLayout. The False
        ' argument skips an immediate layout on resume, and the explicit PerformLayout then runs
        ' one pass now that all children and properties are final.
        Me.TableLayoutPanelCustomInput.ResumeLayout(False)
        Me.TableLayoutPanelCustomInput.PerformLayout()
        Me.GroupBoxInputUser1.ResumeLayout(False)
        Me.GroupBoxInputUser1.PerformLayout()
        Me.TableLayoutPanelUser1.ResumeLayout(False)
        Me.TableLayoutPanelUser1.PerformLayout()
        Me.TableLayoutPanelUser1Options.ResumeLayout(False)
        Me.TableLayoutPanelUser1Options.PerformLayout()
        Me.TableLayoutPanelUser1OptionsSizing.ResumeLayout(False)
        Me.TableLayoutPanelUser1OptionsSizing.PerformLayout()
        Me.GroupBoxInputUser1Choices.ResumeLayout(False)
        Me.GroupBoxInputUser1Choices.PerformLayout()
        Me.PanelInputUser1Choices.ResumeLayout(False)
        Me.PanelInputUser1Choices.PerformLayout()
        ' EndInit finishes the grid's deferred initialization now that its styles, modes, docking
        ' and size are all set.
        CType(Me.DataGridViewInputUser1Choices, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanelUser1Prompt.ResumeLayout(False)
        Me.TableLayoutPanelUser1Prompt.PerformLayout()
        Me.TableLayoutPanelUser1Enabled.ResumeLayout(False)
        Me.TableLayoutPanelUser1Enabled.PerformLayout()
        Me.GroupBoxInputUser0.ResumeLayout(False)
        Me.GroupBoxInputUser0.PerformLayout()
        Me.TableLayoutPanelUser0.ResumeLayout(False)
        Me.TableLayoutPanelUser0.PerformLayout()
        Me.TableLayoutPanelUser0Options.ResumeLayout(False)
        Me.TableLayoutPanelUser0Options.PerformLayout()
        Me.TableLayoutPanelUser0Prompt.ResumeLayout(False)
        Me.TableLayoutPanelUser0Prompt.PerformLayout()
        Me.TableLayoutPanelUser0Validation.ResumeLayout(False)
        Me.TableLayoutPanelUser0Validation.PerformLayout()
        Me.TableLayoutPanelUser0Link.ResumeLayout(False)
        Me.TableLayoutPanelUser0Link.PerformLayout()
        ' EndInit on the NumericUpDown ends its deferred initialization, which started before any
        ' of its properties were set.
        CType(Me.NumericUpDownUser0DigitCount, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanelUser0Enabled.ResumeLayout(False)
        Me.TableLayoutPanelUser0Enabled.PerformLayout()

        ' Reached only when this call built the controls; the early exit at the top returns False
        ' instead.
        Return True

    End Function

#End Region

#End Region

End Class
