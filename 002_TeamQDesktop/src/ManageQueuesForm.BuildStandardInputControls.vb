' Builds, at most once per form instance, the control tree of the standard-input tab. It is a
' scrolling single-column table that stacks three group boxes: Callback Number, Identification and
' Selection. Each box holds an Enabled row above a four-column options grid of prompt, confirm,
' digit, link and validation fields. prvCreateStandardInputControls first creates every control,
' then suspends layout on each container, sets sizes and positions and nests children, and finally
' resumes layout in the same order. Hidden one-pixel labels reading "Digits Method" sit in
' zero-height rows so that matching columns in the three sections get equal widths.
Partial Class ManageQueuesForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns True after building the whole tree and attaching it to TabPageStandardInput, or
    ''' False without changing anything when the tree already exists, so a caller can invoke it on
    ''' demand and tell whether this call did the work. TabPageStandardInput must already be
    ''' constructed, or the first Controls.Add on it throws.
    ''' </summary>
    Private Function prvCreateStandardInputControls() As Boolean
        ' TableLayoutPanelStandardInput doubles as the built flag: it stays Nothing until the
        ' first call assigns it, so a second call returns False instead of adding a duplicate set
        ' of controls to the tab page. It is assigned before any property is set, so a call that
        ' throws partway also leaves it set, and later calls return False.
        If Not IsNothing(TableLayoutPanelStandardInput) Then Return False

        ' These three styles are filled in further down and handed to the grid as its
        ' column-header, default-cell and row-header styles; only the grid uses them, so they are
        ' locals rather than form fields.
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        ' Assigning the outer panel first sets the guard checked above. Every control is created
        ' before any property is set, so the configuration sections below can reference each other
        ' in any order.
        Me.TableLayoutPanelStandardInput = New System.Windows.Forms.TableLayoutPanel()
        Me.GroupBoxInputSelection = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanelSelection = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanelSelectionOptions = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanelInputSelectionOptionsSizing = New System.Windows.Forms.TableLayoutPanel()
        Me.TextBoxInputSelectionOptionsSizing = New System.Windows.Forms.TextBox()
        Me.GroupBoxInputSelectionChoices = New System.Windows.Forms.GroupBox()
        Me.PanelInputSelectionChoices = New System.Windows.Forms.Panel()
        Me.DataGridViewInputSelectionChoices = New System.Windows.Forms.DataGridView()
        ' Controls whose names end in Sizing never show content: each sits in a zero-height row
        ' and only serves to give its column a minimum width, as traced where each one is
        ' configured.
        Me.LabelInputSelectionOptionsCol1Sizing = New System.Windows.Forms.Label()
        Me.CheckBoxSelectionConfirm = New System.Windows.Forms.CheckBox()
        Me.LabelSelectionConfirm = New System.Windows.Forms.Label()
        Me.LabelSelectionPrompt = New System.Windows.Forms.Label()
        Me.TableLayoutPanelSelectionPrompt = New System.Windows.Forms.TableLayoutPanel()
        Me.ButtonSelectSelectionPrompt = New System.Windows.Forms.Button()
        Me.TextBoxSelectionPrompt = New System.Windows.Forms.TextBox()
        Me.LabelInputSelectionOptionsCol3Sizing = New System.Windows.Forms.Label()
        Me.TableLayoutPanelSelectionEnabled = New System.Windows.Forms.TableLayoutPanel()
        Me.LabelSelectionEnabled = New System.Windows.Forms.Label()
        Me.CheckBoxSelectionEnabled = New System.Windows.Forms.CheckBox()
        Me.LabelInputSelectionSizing = New System.Windows.Forms.Label()
        Me.GroupBoxInputCallbackNumber = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanelCallbackNumber = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanelCallbackOptions = New System.Windows.Forms.TableLayoutPanel()
        Me.GroupBoxOfferCallingParty = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanelOfferCallingParty = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanelOfferCallingPartyEnabled = New System.Windows.Forms.TableLayoutPanel()
        Me.LabelOfferCallingPartyEnabled = New System.Windows.Forms.Label()
        Me.CheckBoxOfferCallingPartyEnabled = New System.Windows.Forms.CheckBox()
        Me.LabelOfferCallingPartyEnabledSizing = New System.Windows.Forms.Label()
        Me.TableLayoutPanelOfferCallingPartyPreface = New System.Windows.Forms.TableLayoutPanel()
        Me.ButtonSelectOfferCallingPartyPreface = New System.Windows.Forms.Button()
        Me.TextBoxOfferCallingPartyPreface = New System.Windows.Forms.TextBox()
        Me.LabelOfferCallingPartyPreface = New System.Windows.Forms.Label()
        Me.TableLayoutPanelOfferCallingPartyPrompt = New System.Windows.Forms.TableLayoutPanel()
        Me.ButtonSelectOfferCallingPartyPrompt = New System.Windows.Forms.Button()
        Me.TextBoxOfferCallingPartyPrompt = New System.Windows.Forms.TextBox()
        Me.LabelOfferCallingPartyPrompt = New System.Windows.Forms.Label()
        Me.TableLayoutPanelCallbackNumberValidation = New System.Windows.Forms.TableLayoutPanel()
        Me.TextBoxCallbackNumberValidation = New System.Windows.Forms.TextBox()
        Me.TableLayoutPanelCallbackLink = New System.Windows.Forms.TableLayoutPanel()
        Me.TextBoxCallbackNumberLink = New System.Windows.Forms.TextBox()
        Me.ButtonBuildCallbackNumberLink = New System.Windows.Forms.Button()
        Me.LabelInputCallbackNumberOptionsSizing = New System.Windows.Forms.Label()
        Me.LabelCallbackNumberValidation = New System.Windows.Forms.Label()
        Me.LabelCallbackNumberLink = New System.Windows.Forms.Label()
        Me.TableLayoutPanelCallbackNumberPrompt = New System.Windows.Forms.TableLayoutPanel()
        Me.TextBoxCallbackNumberPrompt = New System.Windows.Forms.TextBox()
        Me.ButtonSelectCallbackNumberPrompt = New System.Windows.Forms.Button()
        Me.CheckBoxCallbackNumberConfirm = New System.Windows.Forms.CheckBox()
        Me.LabelCallbackNumberConfirm = New System.Windows.Forms.Label()
        Me.LabelCallbackNumberPrompt = New System.Windows.Forms.Label()
        Me.ComboBoxCallbackNumberDigitsMethod = New System.Windows.Forms.ComboBox()
        Me.LabelCallbackNumberDigitsMethod = New System.Windows.Forms.Label()
        Me.NumericUpDownCallbackNumberDigitCount = New System.Windows.Forms.NumericUpDown()
        Me.LabelCallbackNumberDigitCount = New System.Windows.Forms.Label()
        Me.TableLayoutPanelCallbackEnabled = New System.Windows.Forms.TableLayoutPanel()
        Me.LabelInputCallbackNumberSizing = New System.Windows.Forms.Label()
        Me.LabelCallbackNumberEnabled = New System.Windows.Forms.Label()
        Me.ComboBoxCallbackNumberEnabled = New System.Windows.Forms.ComboBox()
        Me.GroupBoxInputIdentification = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanelIdentification = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanelIdentificationOptions = New System.Windows.Forms.TableLayoutPanel()
        Me.LabelIdentificationPrompt = New System.Windows.Forms.Label()
        Me.TableLayoutPanelIdentificationPrompt = New System.Windows.Forms.TableLayoutPanel()
        Me.ButtonSelectIdentificationPrompt = New System.Windows.Forms.Button()
        Me.TextBoxIdentificationPrompt = New System.Windows.Forms.TextBox()
        Me.LabelIdentificationConfirm = New System.Windows.Forms.Label()
        Me.TableLayoutPanelIdentificationValidation = New System.Windows.Forms.TableLayoutPanel()
        Me.TextBoxIdentificationValidation = New System.Windows.Forms.TextBox()
        Me.TableLayoutPanelIdentificationLink = New System.Windows.Forms.TableLayoutPanel()
        Me.ButtonBuildIdentificationLink = New System.Windows.Forms.Button()
        Me.TextBoxIdentificationLink = New System.Windows.Forms.TextBox()
        Me.LabelIdentificationDigitCount = New System.Windows.Forms.Label()
        Me.NumericUpDownIdentificationDigitCount = New System.Windows.Forms.NumericUpDown()
        Me.CheckBoxIdentificationConfirm = New System.Windows.Forms.CheckBox()
        Me.LabelInputIdentificationOptionsSizing = New System.Windows.Forms.Label()
        Me.LabelIdentificationValidation = New System.Windows.Forms.Label()
        Me.LabelIdentificationLink = New System.Windows.Forms.Label()
        Me.ComboBoxIdentificationDigitsMethod = New System.Windows.Forms.ComboBox()
        Me.LabelIdentificationDigitsMethod = New System.Windows.Forms.Label()
        Me.TableLayoutPanelIdentificationEnabled = New System.Windows.Forms.TableLayoutPanel()
        Me.LabelIdentificationEnabled = New System.Windows.Forms.Label()
        Me.CheckBoxIdentificationEnabled = New System.Windows.Forms.CheckBox()
        Me.LabelInputIdentificationSizing = New System.Windows.Forms.Label()
        ' Layout is suspended on every container before any child is added or sized, so the many
        ' property changes below do not each trigger a layout pass; each SuspendLayout here is
        ' paired with a ResumeLayout and PerformLayout at the end of the method.
        Me.TableLayoutPanelStandardInput.SuspendLayout()
        Me.GroupBoxInputSelection.SuspendLayout()
        Me.TableLayoutPanelSelection.SuspendLayout()
        Me.TableLayoutPanelSelectionOptions.SuspendLayout()
        Me.TableLayoutPanelInputSelectionOptionsSizing.SuspendLayout()
        Me.GroupBoxInputSelectionChoices.SuspendLayout()
        Me.PanelInputSelectionChoices.SuspendLayout()
        ' DataGridView and NumericUpDown implement ISupportInitialize; BeginInit defers their
        ' internal consistency checks until the matching EndInit near the end, so their properties
        ' can be set in any order.
        CType(Me.DataGridViewInputSelectionChoices, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanelSelectionPrompt.SuspendLayout()
        Me.TableLayoutPanelSelectionEnabled.SuspendLayout()
        Me.GroupBoxInputCallbackNumber.SuspendLayout()
        Me.TableLayoutPanelCallbackNumber.SuspendLayout()
        Me.TableLayoutPanelCallbackOptions.SuspendLayout()
        Me.GroupBoxOfferCallingParty.SuspendLayout()
        Me.TableLayoutPanelOfferCallingParty.SuspendLayout()
        Me.TableLayoutPanelOfferCallingPartyEnabled.SuspendLayout()
        Me.TableLayoutPanelOfferCallingPartyPreface.SuspendLayout()
        Me.TableLayoutPanelOfferCallingPartyPrompt.SuspendLayout()
        Me.TableLayoutPanelCallbackNumberValidation.SuspendLayout()
        Me.TableLayoutPanelCallbackLink.SuspendLayout()
        Me.TableLayoutPanelCallbackNumberPrompt.SuspendLayout()
        CType(Me.NumericUpDownCallbackNumberDigitCount, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanelCallbackEnabled.SuspendLayout()
        Me.GroupBoxInputIdentification.SuspendLayout()
        Me.TableLayoutPanelIdentification.SuspendLayout()
        Me.TableLayoutPanelIdentificationOptions.SuspendLayout()
        Me.TableLayoutPanelIdentificationPrompt.SuspendLayout()
        Me.TableLayoutPanelIdentificationValidation.SuspendLayout()
        Me.TableLayoutPanelIdentificationLink.SuspendLayout()
        CType(Me.NumericUpDownIdentificationDigitCount, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanelIdentificationEnabled.SuspendLayout()
        ' 
        ' TabPageStandardInput
        ' 
        Me.TabPageStandardInput.Controls.Add(Me.TableLayoutPanelStandardInput)
        ' 
        ' TableLayoutPanelStandardInput
        ' 
        Me.TableLayoutPanelStandardInput.AutoScroll = True
        ' The panel has just been added to TabPageStandardInput. A ColumnStyle built with no
        ' arguments is AutoSize, so the single column takes the width of the widest group box.
        Me.TableLayoutPanelStandardInput.ColumnCount = 1
        Me.TableLayoutPanelStandardInput.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        ' Controls.Add with a column and row puts each group box in a fixed cell whatever the call
        ' order: Callback Number lands in row 0, Identification in row 1 and Selection in row 2,
        ' even though Selection is added first. Their TabIndex values 0, 1 and 2 follow the same
        ' top-to-bottom order.
        Me.TableLayoutPanelStandardInput.Controls.Add(Me.GroupBoxInputSelection, 0, 2)
        Me.TableLayoutPanelStandardInput.Controls.Add(Me.GroupBoxInputCallbackNumber, 0, 0)
        Me.TableLayoutPanelStandardInput.Controls.Add(Me.GroupBoxInputIdentification, 0, 1)
        ' Dock Fill keeps the scrolling panel as large as the tab page's client area, so
        ' AutoScroll compares the stacked group boxes against the visible page height.
        Me.TableLayoutPanelStandardInput.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelStandardInput.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanelStandardInput.Name = "TableLayoutPanelStandardInput"
        ' A right padding of 30 keeps the group boxes that far from the panel's right edge; the
        ' top padding of 3 plus the first group box's default top margin of 3 gives its Y of 6.
        Me.TableLayoutPanelStandardInput.Padding = New System.Windows.Forms.Padding(0, 3, 30, 0)
        ' Four AutoSize rows are declared but only rows 0 to 2 receive a control; row 3 stays
        ' empty and so adds no height.
        Me.TableLayoutPanelStandardInput.RowCount = 4
        Me.TableLayoutPanelStandardInput.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelStandardInput.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelStandardInput.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelStandardInput.RowStyles.Add(New System.Windows.Forms.RowStyle())
        ' AutoScroll matters at this starting size: the Selection box begins at Y 430 and is 349
        ' high, so content reaches 779 pixels against a 556-pixel panel, and a vertical scroll bar
        ' appears.
        Me.TableLayoutPanelStandardInput.Size = New System.Drawing.Size(551, 556)
        Me.TableLayoutPanelStandardInput.TabIndex = 0
        ' 
        ' GroupBoxInputSelection
        ' 
        Me.GroupBoxInputSelection.AutoSize = True
        ' AutoSize with GrowAndShrink lets the box grow and shrink to fit its inner table, so the
        ' Size below is only a starting value; Dock Fill stretches it across its cell.
        Me.GroupBoxInputSelection.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.GroupBoxInputSelection.Controls.Add(Me.TableLayoutPanelSelection)
        Me.GroupBoxInputSelection.Dock = System.Windows.Forms.DockStyle.Fill
        ' Y 430 follows from the box above: Identification starts at 263 and is 155 high, ending
        ' at 418, and its bottom margin of 3 plus this box's top margin of 9 gives 418 + 3 + 9 =
        ' 430.
        Me.GroupBoxInputSelection.Location = New System.Drawing.Point(3, 430)
        ' A top margin of 9 instead of the default 3 adds 6 pixels between this section and the
        ' one above; the Identification box uses the same margin.
        Me.GroupBoxInputSelection.Margin = New System.Windows.Forms.Padding(3, 9, 3, 3)
        Me.GroupBoxInputSelection.Name = "GroupBoxInputSelection"
        ' Height 349 is the inner table's Y of 16, its 330-pixel height and the group box's bottom
        ' padding of 3: 16 + 330 + 3.
        Me.GroupBoxInputSelection.Size = New System.Drawing.Size(452, 349)
        Me.GroupBoxInputSelection.TabIndex = 2
        Me.GroupBoxInputSelection.TabStop = False
        Me.GroupBoxInputSelection.Text = "Selection"
        ' 
        ' TableLayoutPanelSelection
        ' 
        Me.TableLayoutPanelSelection.AutoSize = True
        Me.TableLayoutPanelSelection.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanelSelection.ColumnCount = 1
        ' One 100 percent column gives the Enabled panel and the options table the whole inner
        ' width of the group box.
        Me.TableLayoutPanelSelection.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100F))
        Me.TableLayoutPanelSelection.Controls.Add(Me.TableLayoutPanelSelectionOptions, 0, 1)
        Me.TableLayoutPanelSelection.Controls.Add(Me.TableLayoutPanelSelectionEnabled, 0, 0)
        Me.TableLayoutPanelSelection.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelSelection.Location = New System.Drawing.Point(3, 16)
        Me.TableLayoutPanelSelection.Name = "TableLayoutPanelSelection"
        Me.TableLayoutPanelSelection.RowCount = 2
        ' Row 0 is fixed at 26 pixels for the Enabled panel, so the options table in row 1 starts
        ' at 26 plus its top margin of 3, the Y of 29 set below; the 100 percent row takes the
        ' rest.
        Me.TableLayoutPanelSelection.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26F))
        Me.TableLayoutPanelSelection.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100F))
        ' 330 = 29 + 298 + 3: the options table's Y, its height and its bottom margin.
        Me.TableLayoutPanelSelection.Size = New System.Drawing.Size(446, 330)
        Me.TableLayoutPanelSelection.TabIndex = 0
        ' 
        ' TableLayoutPanelSelectionOptions
        ' 
        Me.TableLayoutPanelSelectionOptions.AutoSize = True
        Me.TableLayoutPanelSelectionOptions.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        ' These four columns repeat the Callback Number and Identification options tables: an
        ' AutoSize caption column, a 158-pixel input column, an AutoSize caption column and a
        ' 109-pixel column for check boxes and combo boxes, so captions and inputs line up
        ' vertically across all three sections.
        Me.TableLayoutPanelSelectionOptions.ColumnCount = 4
        Me.TableLayoutPanelSelectionOptions.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanelSelectionOptions.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 158F))
        Me.TableLayoutPanelSelectionOptions.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanelSelectionOptions.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 109F))
        ' The sizing panel takes row 2 from column 1 and spans three columns, the same cells the
        ' Link and Validation panels use in the other sections, with the same inner column layout.
        Me.TableLayoutPanelSelectionOptions.Controls.Add(Me.TableLayoutPanelInputSelectionOptionsSizing, 1, 2)
        Me.TableLayoutPanelSelectionOptions.Controls.Add(Me.GroupBoxInputSelectionChoices, 0, 1)
        Me.TableLayoutPanelSelectionOptions.Controls.Add(Me.LabelInputSelectionOptionsCol1Sizing, 0, 2)
        Me.TableLayoutPanelSelectionOptions.Controls.Add(Me.CheckBoxSelectionConfirm, 3, 0)
        Me.TableLayoutPanelSelectionOptions.Controls.Add(Me.LabelSelectionConfirm, 2, 0)
        Me.TableLayoutPanelSelectionOptions.Controls.Add(Me.LabelSelectionPrompt, 0, 0)
        Me.TableLayoutPanelSelectionOptions.Controls.Add(Me.TableLayoutPanelSelectionPrompt, 1, 0)
        Me.TableLayoutPanelSelectionOptions.Controls.Add(Me.LabelInputSelectionOptionsCol3Sizing, 2, 3)
        Me.TableLayoutPanelSelectionOptions.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelSelectionOptions.Location = New System.Drawing.Point(3, 29)
        Me.TableLayoutPanelSelectionOptions.Name = "TableLayoutPanelSelectionOptions"
        Me.TableLayoutPanelSelectionOptions.RowCount = 4
        ' Row heights: 26 for the prompt row, AutoSize for the Choices box, and two zero-height
        ' rows that hold only sizing controls. 26 + 272 (the Choices box's 266 plus margins of 3
        ' above and below) + 0 + 0 gives the 298-pixel height set below.
        Me.TableLayoutPanelSelectionOptions.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26F))
        Me.TableLayoutPanelSelectionOptions.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelSelectionOptions.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 0F))
        Me.TableLayoutPanelSelectionOptions.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 0F))
        ' Width 440 splits as 78 + 158 + 95 + 109, putting the four columns at X 0, 78, 236 and
        ' 331; with 3-pixel margins that matches the Confirm label at 239 and its check box at
        ' 334.
        Me.TableLayoutPanelSelectionOptions.Size = New System.Drawing.Size(440, 298)
        Me.TableLayoutPanelSelectionOptions.TabIndex = 1
        ' 
        ' TableLayoutPanelInputSelectionOptionsSizing
        ' 
        Me.TableLayoutPanelInputSelectionOptionsSizing.AutoSize = True
        Me.TableLayoutPanelInputSelectionOptionsSizing.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanelInputSelectionOptionsSizing.ColumnCount = 2
        ' Spanning three columns from column 1 covers 158 + 95 + 109 = 362 pixels, the width set
        ' on this panel and on every Link and Validation panel.
        Me.TableLayoutPanelSelectionOptions.SetColumnSpan(Me.TableLayoutPanelInputSelectionOptionsSizing, 3)
        Me.TableLayoutPanelInputSelectionOptionsSizing.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100F))
        ' The 100 percent column takes what the fixed 29-pixel column leaves: 362 − 29 = 333, less
        ' the text box's 3-pixel margins on each side, gives the text box's 327-pixel width.
        Me.TableLayoutPanelInputSelectionOptionsSizing.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 29F))
        Me.TableLayoutPanelInputSelectionOptionsSizing.Controls.Add(Me.TextBoxInputSelectionOptionsSizing, 0, 0)
        Me.TableLayoutPanelInputSelectionOptionsSizing.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelInputSelectionOptionsSizing.Location = New System.Drawing.Point(78, 298)
        ' Zero margin puts the panel exactly at column 1's left edge, X 78, and lets it fill its
        ' span without gaps.
        Me.TableLayoutPanelInputSelectionOptionsSizing.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanelInputSelectionOptionsSizing.Name = "TableLayoutPanelInputSelectionOptionsSizing"
        Me.TableLayoutPanelInputSelectionOptionsSizing.RowCount = 1
        Me.TableLayoutPanelInputSelectionOptionsSizing.RowStyles.Add(New System.Windows.Forms.RowStyle())
        ' Height 1 inside a row of absolute height 0 means the text box inside is clipped and
        ' never seen.
        Me.TableLayoutPanelInputSelectionOptionsSizing.Size = New System.Drawing.Size(362, 1)
        Me.TableLayoutPanelInputSelectionOptionsSizing.TabIndex = 19
        ' 
        ' TextBoxInputSelectionOptionsSizing
        ' 
        Me.TextBoxInputSelectionOptionsSizing.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBoxInputSelectionOptionsSizing.Location = New System.Drawing.Point(3, 3)
        Me.TextBoxInputSelectionOptionsSizing.Name = "TextBoxInputSelectionOptionsSizing"
        ' 327 = 362 − 29 − 3 − 3, the same arithmetic as the Link and Validation text boxes.
        Me.TextBoxInputSelectionOptionsSizing.Size = New System.Drawing.Size(327, 20)
        Me.TextBoxInputSelectionOptionsSizing.TabIndex = 26
        ' 
        ' GroupBoxInputSelectionChoices
        ' 
        Me.GroupBoxInputSelectionChoices.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        ' Spanning all four columns gives the Choices box the full 440-pixel table width less its
        ' 3-pixel side margins, 434.
        Me.TableLayoutPanelSelectionOptions.SetColumnSpan(Me.GroupBoxInputSelectionChoices, 4)
        Me.GroupBoxInputSelectionChoices.Controls.Add(Me.PanelInputSelectionChoices)
        Me.GroupBoxInputSelectionChoices.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBoxInputSelectionChoices.Location = New System.Drawing.Point(3, 29)
        Me.GroupBoxInputSelectionChoices.Name = "GroupBoxInputSelectionChoices"
        ' Height 266 = the inner panel's Y of 16 + its 247 height + the group box's bottom padding
        ' of 3.
        Me.GroupBoxInputSelectionChoices.Size = New System.Drawing.Size(434, 266)
        Me.GroupBoxInputSelectionChoices.TabIndex = 4
        Me.GroupBoxInputSelectionChoices.TabStop = False
        Me.GroupBoxInputSelectionChoices.Text = "Choices"
        ' 
        ' PanelInputSelectionChoices
        ' 
        Me.PanelInputSelectionChoices.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        ' The Fixed3D border takes 2 pixels on each side around the borderless grid, which is why
        ' the grid is 424 x 243 inside a 428 x 247 panel.
        Me.PanelInputSelectionChoices.Controls.Add(Me.DataGridViewInputSelectionChoices)
        Me.PanelInputSelectionChoices.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelInputSelectionChoices.Location = New System.Drawing.Point(3, 16)
        ' MinimumSize stops the panel, and the grid docked in it, from shrinking below 320 x 146
        ' when the surrounding tables shrink.
        Me.PanelInputSelectionChoices.MinimumSize = New System.Drawing.Size(320, 146)
        Me.PanelInputSelectionChoices.Name = "PanelInputSelectionChoices"
        Me.PanelInputSelectionChoices.Size = New System.Drawing.Size(428, 247)
        Me.PanelInputSelectionChoices.TabIndex = 0
        ' 
        ' DataGridViewInputSelectionChoices
        ' 
        Me.DataGridViewInputSelectionChoices.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        ' AllCells sizes each column to the widest of its header and all its cell contents, so the
        ' widths follow the data in the grid.
        Me.DataGridViewInputSelectionChoices.BorderStyle = System.Windows.Forms.BorderStyle.None
        ' Column headers use the Control background and wrap long text; with AutoSize header
        ' height, a long header grows to several lines instead of being cut off.
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        ' All three styles set the same 8.25-point Microsoft Sans Serif font, so headers and cells
        ' render at one size whatever font the form itself uses.
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CByte(0))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        ' Selection colours come from SystemColors, so highlighted cells follow the user's Windows
        ' colour scheme.
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewInputSelectionChoices.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridViewInputSelectionChoices.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        ' Data cells use the Window background and do not wrap, so each value stays on one line
        ' and AllCells sizing widens its column to fit.
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CByte(0))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewInputSelectionChoices.DefaultCellStyle = DataGridViewCellStyle2
        Me.DataGridViewInputSelectionChoices.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridViewInputSelectionChoices.Location = New System.Drawing.Point(0, 0)
        ' MultiSelect False together with CellSelect below means the selection never holds more
        ' than one cell.
        Me.DataGridViewInputSelectionChoices.MultiSelect = False
        Me.DataGridViewInputSelectionChoices.Name = "DataGridViewInputSelectionChoices"
        ' Row headers get the same look as the column headers: Control background, wrapping text
        ' and system highlight colours.
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CByte(0))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewInputSelectionChoices.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        ' CellSelect selects single cells; clicking a row or column header does not select the
        ' whole row or column.
        Me.DataGridViewInputSelectionChoices.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DataGridViewInputSelectionChoices.Size = New System.Drawing.Size(424, 243)
        Me.DataGridViewInputSelectionChoices.TabIndex = 0
        ' 
        ' LabelInputSelectionOptionsCol1Sizing
        ' 
        Me.LabelInputSelectionOptionsCol1Sizing.Anchor = System.Windows.Forms.AnchorStyles.Left
        ' This label sits in the zero-height row 2 of column 0 and carries the 72-pixel text
        ' "Digits Method", so Selection's column 0 grows to 72 + 3 + 3 = 78 pixels even though its
        ' only visible caption, Prompt, is 40 wide.
        Me.LabelInputSelectionOptionsCol1Sizing.AutoSize = True
        Me.LabelInputSelectionOptionsCol1Sizing.Location = New System.Drawing.Point(3, 298)
        Me.LabelInputSelectionOptionsCol1Sizing.Name = "LabelInputSelectionOptionsCol1Sizing"
        ' AutoSize sizes the label from its text, so 72 x 1 is only a starting value; the 0-high
        ' row hides it, and only its width affects the layout.
        Me.LabelInputSelectionOptionsCol1Sizing.Size = New System.Drawing.Size(72, 1)
        Me.LabelInputSelectionOptionsCol1Sizing.TabIndex = 25
        Me.LabelInputSelectionOptionsCol1Sizing.Text = "Digits Method"
        Me.LabelInputSelectionOptionsCol1Sizing.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        ' 
        ' CheckBoxSelectionConfirm
        ' 
        Me.CheckBoxSelectionConfirm.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.CheckBoxSelectionConfirm.AutoSize = True
        ' With no text, right alignment leaves only the check glyph; the Confirm caption is the
        ' separate label in column 2.
        Me.CheckBoxSelectionConfirm.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CheckBoxSelectionConfirm.Location = New System.Drawing.Point(334, 6)
        Me.CheckBoxSelectionConfirm.Name = "CheckBoxSelectionConfirm"
        ' The height argument is the constant LAST_SPEECH_SETTING_COLUMN_INDEX; with AutoSize set,
        ' the check box recomputes its size from its content, so this Size is only a starting
        ' value.
        Me.CheckBoxSelectionConfirm.Size = New System.Drawing.Size(15, LAST_SPEECH_SETTING_COLUMN_INDEX)
        Me.CheckBoxSelectionConfirm.TabIndex = 3
        Me.CheckBoxSelectionConfirm.UseVisualStyleBackColor = True
        ' 
        ' LabelSelectionConfirm
        ' 
        Me.LabelSelectionConfirm.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LabelSelectionConfirm.AutoSize = True
        ' X 239 is column 2's left edge 236 plus the default 3-pixel margin; Y 6 is (26 − 13) / 2
        ' rounded down, because a control anchored only Left is centred vertically in its cell.
        Me.LabelSelectionConfirm.Location = New System.Drawing.Point(239, 6)
        Me.LabelSelectionConfirm.Name = "LabelSelectionConfirm"
        Me.LabelSelectionConfirm.Size = New System.Drawing.Size(42, 13)
        Me.LabelSelectionConfirm.TabIndex = 2
        Me.LabelSelectionConfirm.Text = "Confirm"
        Me.LabelSelectionConfirm.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        ' 
        ' LabelSelectionPrompt
        ' 
        Me.LabelSelectionPrompt.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LabelSelectionPrompt.AutoSize = True
        Me.LabelSelectionPrompt.Location = New System.Drawing.Point(3, 6)
        Me.LabelSelectionPrompt.Name = "LabelSelectionPrompt"
        Me.LabelSelectionPrompt.Size = New System.Drawing.Size(40, 13)
        Me.LabelSelectionPrompt.TabIndex = 0
        Me.LabelSelectionPrompt.Text = "Prompt"
        Me.LabelSelectionPrompt.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        ' 
        ' TableLayoutPanelSelectionPrompt
        ' 
        Me.TableLayoutPanelSelectionPrompt.AutoSize = True
        ' The panel has two columns: an AutoSize one for the text box and a fixed 29-pixel one for
        ' the ellipsis button, the same pattern as the other prompt panels in this method.
        Me.TableLayoutPanelSelectionPrompt.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanelSelectionPrompt.ColumnCount = 2
        Me.TableLayoutPanelSelectionPrompt.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanelSelectionPrompt.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 29F))
        Me.TableLayoutPanelSelectionPrompt.Controls.Add(Me.ButtonSelectSelectionPrompt, 1, 0)
        Me.TableLayoutPanelSelectionPrompt.Controls.Add(Me.TextBoxSelectionPrompt, 0, 0)
        Me.TableLayoutPanelSelectionPrompt.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelSelectionPrompt.Location = New System.Drawing.Point(78, 0)
        ' Zero left margin puts the panel at column 1's edge, X 78; the 149-pixel width plus the
        ' 9-pixel right margin fills the 158-pixel column exactly.
        Me.TableLayoutPanelSelectionPrompt.Margin = New System.Windows.Forms.Padding(0, 0, 9, 0)
        Me.TableLayoutPanelSelectionPrompt.Name = "TableLayoutPanelSelectionPrompt"
        Me.TableLayoutPanelSelectionPrompt.RowCount = 1
        Me.TableLayoutPanelSelectionPrompt.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100F))
        Me.TableLayoutPanelSelectionPrompt.Size = New System.Drawing.Size(149, 26)
        Me.TableLayoutPanelSelectionPrompt.TabIndex = 1
        ' 
        ' ButtonSelectSelectionPrompt
        ' 
        Me.ButtonSelectSelectionPrompt.Anchor = System.Windows.Forms.AnchorStyles.Left
        ' Every select and build button in this method shows the same ellipsis image from the
        ' project resources and has no caption text.
        Me.ButtonSelectSelectionPrompt.Image = My.Resources.Resources.Ellipsis_16x16
        Me.ButtonSelectSelectionPrompt.Location = New System.Drawing.Point(126, 3)
        Me.ButtonSelectSelectionPrompt.Name = "ButtonSelectSelectionPrompt"
        ' A 20 x 20 button with 3-pixel margins uses 26 of the 29-pixel column; X 126 is 3 past
        ' the text box column, which ends at 3 + 117 + 3 = 123.
        Me.ButtonSelectSelectionPrompt.Size = New System.Drawing.Size(20, 20)
        Me.ButtonSelectSelectionPrompt.TabIndex = 1
        Me.ButtonSelectSelectionPrompt.UseVisualStyleBackColor = True
        ' 
        ' TextBoxSelectionPrompt
        ' 
        Me.TextBoxSelectionPrompt.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.TextBoxSelectionPrompt.Location = New System.Drawing.Point(3, 3)
        Me.TextBoxSelectionPrompt.Name = "TextBoxSelectionPrompt"
        ' The text box is anchored Left only, so it keeps its 117-pixel width instead of
        ' stretching, unlike the Link and Validation text boxes, which are docked to fill their
        ' columns.
        Me.TextBoxSelectionPrompt.Size = New System.Drawing.Size(117, 20)
        Me.TextBoxSelectionPrompt.TabIndex = 0
        ' 
        ' LabelInputSelectionOptionsCol3Sizing
        ' 
        Me.LabelInputSelectionOptionsCol3Sizing.Anchor = System.Windows.Forms.AnchorStyles.Left
        ' The second sizing label, in column 2 of the zero-height row 3, makes column 2 at least
        ' 78 pixels wide, as the Digits Method captions do in the other sections, although this
        ' section's only visible column-2 caption, Confirm, is 42 wide.
        Me.LabelInputSelectionOptionsCol3Sizing.AutoSize = True
        Me.LabelInputSelectionOptionsCol3Sizing.Location = New System.Drawing.Point(239, 298)
        Me.LabelInputSelectionOptionsCol3Sizing.Name = "LabelInputSelectionOptionsCol3Sizing"
        Me.LabelInputSelectionOptionsCol3Sizing.Size = New System.Drawing.Size(72, 1)
        Me.LabelInputSelectionOptionsCol3Sizing.TabIndex = 25
        Me.LabelInputSelectionOptionsCol3Sizing.Text = "Digits Method"
        Me.LabelInputSelectionOptionsCol3Sizing.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        ' 
        ' TableLayoutPanelSelectionEnabled
        ' 
        Me.TableLayoutPanelSelectionEnabled.Anchor = System.Windows.Forms.AnchorStyles.Left
        ' AutoSize with GrowAndShrink and a Left-only anchor keep this panel just as large as its
        ' caption and check box, instead of stretching across row 0.
        Me.TableLayoutPanelSelectionEnabled.AutoSize = True
        Me.TableLayoutPanelSelectionEnabled.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanelSelectionEnabled.ColumnCount = 2
        Me.TableLayoutPanelSelectionEnabled.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanelSelectionEnabled.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanelSelectionEnabled.Controls.Add(Me.LabelSelectionEnabled, 0, 0)
        Me.TableLayoutPanelSelectionEnabled.Controls.Add(Me.CheckBoxSelectionEnabled, 1, 0)
        Me.TableLayoutPanelSelectionEnabled.Controls.Add(Me.LabelInputSelectionSizing, 0, 1)
        Me.TableLayoutPanelSelectionEnabled.Location = New System.Drawing.Point(3, 3)
        ' With no top margin and a Left-only anchor, the 20-pixel panel is centred in the 26-pixel
        ' row 0, which gives the Y of 3 in its location.
        Me.TableLayoutPanelSelectionEnabled.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.TableLayoutPanelSelectionEnabled.Name = "TableLayoutPanelSelectionEnabled"
        Me.TableLayoutPanelSelectionEnabled.RowCount = 2
        Me.TableLayoutPanelSelectionEnabled.RowStyles.Add(New System.Windows.Forms.RowStyle())
        ' Row 1 is 0 high, so the sizing label placed there stays hidden but still widens column
        ' 0.
        Me.TableLayoutPanelSelectionEnabled.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 0F))
        ' Width 99 = 78 for the caption column, fixed by the 72-pixel sizing label plus margins,
        ' and 21 for the check box column, 15 plus margins. The 78-pixel first column puts the
        ' check box at X 81, the same X as the digit-count spinners in the options tables.
        Me.TableLayoutPanelSelectionEnabled.Size = New System.Drawing.Size(99, 20)
        Me.TableLayoutPanelSelectionEnabled.TabIndex = 0
        ' 
        ' LabelSelectionEnabled
        ' 
        Me.LabelSelectionEnabled.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LabelSelectionEnabled.AutoSize = True
        Me.LabelSelectionEnabled.Location = New System.Drawing.Point(3, 3)
        Me.LabelSelectionEnabled.Name = "LabelSelectionEnabled"
        Me.LabelSelectionEnabled.Size = New System.Drawing.Size(46, 13)
        Me.LabelSelectionEnabled.TabIndex = 0
        Me.LabelSelectionEnabled.Text = "Enabled"
        Me.LabelSelectionEnabled.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        ' 
        ' CheckBoxSelectionEnabled
        ' 
        Me.CheckBoxSelectionEnabled.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.CheckBoxSelectionEnabled.AutoSize = True
        Me.CheckBoxSelectionEnabled.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CheckBoxSelectionEnabled.Location = New System.Drawing.Point(81, 3)
        Me.CheckBoxSelectionEnabled.Name = "CheckBoxSelectionEnabled"
        ' Starts at the same size as the Confirm check box; AutoSize decides the final size.
        Me.CheckBoxSelectionEnabled.Size = New System.Drawing.Size(15, LAST_SPEECH_SETTING_COLUMN_INDEX)
        Me.CheckBoxSelectionEnabled.TabIndex = 1
        Me.CheckBoxSelectionEnabled.UseVisualStyleBackColor = True
        ' 
        ' LabelInputSelectionSizing
        ' 
        Me.LabelInputSelectionSizing.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LabelInputSelectionSizing.AutoSize = True
        ' Y 20 is where the zero-height row 1 begins, directly below the 20-pixel row 0.
        Me.LabelInputSelectionSizing.Location = New System.Drawing.Point(3, 20)
        Me.LabelInputSelectionSizing.Name = "LabelInputSelectionSizing"
        Me.LabelInputSelectionSizing.Size = New System.Drawing.Size(72, 1)
        Me.LabelInputSelectionSizing.TabIndex = 2
        Me.LabelInputSelectionSizing.Text = "Digits Method"
        Me.LabelInputSelectionSizing.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        ' 
        ' GroupBoxInputCallbackNumber
        ' 
        Me.GroupBoxInputCallbackNumber.AutoSize = True
        Me.GroupBoxInputCallbackNumber.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.GroupBoxInputCallbackNumber.Controls.Add(Me.TableLayoutPanelCallbackNumber)
        Me.GroupBoxInputCallbackNumber.Dock = System.Windows.Forms.DockStyle.Fill
        ' Y 6 is the outer table's top padding of 3 plus this box's default top margin of 3.
        Me.GroupBoxInputCallbackNumber.Location = New System.Drawing.Point(3, 6)
        Me.GroupBoxInputCallbackNumber.Name = "GroupBoxInputCallbackNumber"
        ' 245 = 16 + 226 + 3, the inner table's Y, its height and the bottom padding. With the
        ' default bottom margin of 3 and the next box's top margin of 9, Identification starts at
        ' 6 + 245 + 3 + 9 = 263.
        Me.GroupBoxInputCallbackNumber.Size = New System.Drawing.Size(452, 245)
        Me.GroupBoxInputCallbackNumber.TabIndex = 0
        Me.GroupBoxInputCallbackNumber.TabStop = False
        Me.GroupBoxInputCallbackNumber.Text = "Callback Number"
        ' 
        ' TableLayoutPanelCallbackNumber
        ' 
        Me.TableLayoutPanelCallbackNumber.AutoSize = True
        Me.TableLayoutPanelCallbackNumber.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanelCallbackNumber.ColumnCount = 1
        Me.TableLayoutPanelCallbackNumber.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100F))
        ' Both rows here are AutoSize, whereas Identification and Selection fix row 0 at 26. The
        ' Enabled panel is 27 high with default margins of 3 above and below, so the options table
        ' starts at 3 + 27 + 3 + 3 = 36.
        Me.TableLayoutPanelCallbackNumber.Controls.Add(Me.TableLayoutPanelCallbackOptions, 0, 1)
        Me.TableLayoutPanelCallbackNumber.Controls.Add(Me.TableLayoutPanelCallbackEnabled, 0, 0)
        Me.TableLayoutPanelCallbackNumber.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelCallbackNumber.Location = New System.Drawing.Point(3, 16)
        Me.TableLayoutPanelCallbackNumber.Name = "TableLayoutPanelCallbackNumber"
        Me.TableLayoutPanelCallbackNumber.RowCount = 2
        Me.TableLayoutPanelCallbackNumber.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelCallbackNumber.RowStyles.Add(New System.Windows.Forms.RowStyle())
        ' 226 = 36 + 187 + 3, the options table's Y, its height and its bottom margin.
        Me.TableLayoutPanelCallbackNumber.Size = New System.Drawing.Size(446, 226)
        Me.TableLayoutPanelCallbackNumber.TabIndex = 0
        ' 
        ' TableLayoutPanelCallbackOptions
        ' 
        Me.TableLayoutPanelCallbackOptions.AutoSize = True
        Me.TableLayoutPanelCallbackOptions.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        ' This is the same four-column grid as the Identification and Selection options tables:
        ' caption, 158-pixel input, caption, 109-pixel input.
        Me.TableLayoutPanelCallbackOptions.ColumnCount = 4
        Me.TableLayoutPanelCallbackOptions.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanelCallbackOptions.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 158F))
        Me.TableLayoutPanelCallbackOptions.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanelCallbackOptions.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 109F))
        ' Rows used: 0 prompt and confirm, 1 digit count and digits method, 2 link, 3 validation,
        ' 4 the Offer Calling Party box, 5 a zero-height sizing row.
        Me.TableLayoutPanelCallbackOptions.Controls.Add(Me.GroupBoxOfferCallingParty, 0, 4)
        Me.TableLayoutPanelCallbackOptions.Controls.Add(Me.TableLayoutPanelCallbackNumberValidation, 1, 3)
        Me.TableLayoutPanelCallbackOptions.Controls.Add(Me.TableLayoutPanelCallbackLink, 1, 2)
        Me.TableLayoutPanelCallbackOptions.Controls.Add(Me.LabelInputCallbackNumberOptionsSizing, 0, 5)
        Me.TableLayoutPanelCallbackOptions.Controls.Add(Me.LabelCallbackNumberValidation, 0, 3)
        Me.TableLayoutPanelCallbackOptions.Controls.Add(Me.LabelCallbackNumberLink, 0, 2)
        Me.TableLayoutPanelCallbackOptions.Controls.Add(Me.TableLayoutPanelCallbackNumberPrompt, 1, 0)
        Me.TableLayoutPanelCallbackOptions.Controls.Add(Me.CheckBoxCallbackNumberConfirm, 3, 0)
        Me.TableLayoutPanelCallbackOptions.Controls.Add(Me.LabelCallbackNumberConfirm, 2, 0)
        Me.TableLayoutPanelCallbackOptions.Controls.Add(Me.LabelCallbackNumberPrompt, 0, 0)
        Me.TableLayoutPanelCallbackOptions.Controls.Add(Me.ComboBoxCallbackNumberDigitsMethod, 3, 1)
        Me.TableLayoutPanelCallbackOptions.Controls.Add(Me.LabelCallbackNumberDigitsMethod, 2, 1)
        Me.TableLayoutPanelCallbackOptions.Controls.Add(Me.NumericUpDownCallbackNumberDigitCount, 1, 1)
        Me.TableLayoutPanelCallbackOptions.Controls.Add(Me.LabelCallbackNumberDigitCount, 0, 1)
        Me.TableLayoutPanelCallbackOptions.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelCallbackOptions.Location = New System.Drawing.Point(3, 36)
        Me.TableLayoutPanelCallbackOptions.Name = "TableLayoutPanelCallbackOptions"
        ' Rows 0 to 3 are fixed at 26, row 4 sizes to the Offer Calling Party box and row 5 is 0
        ' high. 4 x 26 = 104, plus 3 + 77 + 3 for the box and its margins, gives the 187-pixel
        ' height set below.
        Me.TableLayoutPanelCallbackOptions.RowCount = 6
        Me.TableLayoutPanelCallbackOptions.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26F))
        Me.TableLayoutPanelCallbackOptions.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26F))
        Me.TableLayoutPanelCallbackOptions.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26F))
        Me.TableLayoutPanelCallbackOptions.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26F))
        Me.TableLayoutPanelCallbackOptions.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelCallbackOptions.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 0F))
        Me.TableLayoutPanelCallbackOptions.Size = New System.Drawing.Size(440, 187)
        Me.TableLayoutPanelCallbackOptions.TabIndex = 1
        ' 
        ' GroupBoxOfferCallingParty
        ' 
        Me.GroupBoxOfferCallingParty.AutoSize = True
        Me.GroupBoxOfferCallingParty.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        ' The box spans columns 0 to 2 only, which leaves column 3 of row 4 empty beside it.
        Me.TableLayoutPanelCallbackOptions.SetColumnSpan(Me.GroupBoxOfferCallingParty, 3)
        Me.GroupBoxOfferCallingParty.Controls.Add(Me.TableLayoutPanelOfferCallingParty)
        Me.GroupBoxOfferCallingParty.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBoxOfferCallingParty.Location = New System.Drawing.Point(3, 107)
        Me.GroupBoxOfferCallingParty.Name = "GroupBoxOfferCallingParty"
        ' A bottom padding of 9 instead of 3 leaves extra room under the Prompt row; the box's
        ' height 77 = 16 + 52 + 9.
        Me.GroupBoxOfferCallingParty.Padding = New System.Windows.Forms.Padding(3, 3, 3, 9)
        Me.GroupBoxOfferCallingParty.Size = New System.Drawing.Size(371, 77)
        Me.GroupBoxOfferCallingParty.TabIndex = 11
        Me.GroupBoxOfferCallingParty.TabStop = False
        Me.GroupBoxOfferCallingParty.Text = "Offer Calling Party"
        ' 
        ' TableLayoutPanelOfferCallingParty
        ' 
        Me.TableLayoutPanelOfferCallingParty.AutoSize = True
        Me.TableLayoutPanelOfferCallingParty.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        ' Column 0 holds the Enabled panel and column 1 stacks the Preface and Prompt panels in
        ' rows 0 and 1; row 2 is declared but holds nothing.
        Me.TableLayoutPanelOfferCallingParty.ColumnCount = 2
        Me.TableLayoutPanelOfferCallingParty.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanelOfferCallingParty.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanelOfferCallingParty.Controls.Add(Me.TableLayoutPanelOfferCallingPartyEnabled, 0, 0)
        Me.TableLayoutPanelOfferCallingParty.Controls.Add(Me.TableLayoutPanelOfferCallingPartyPreface, 1, 0)
        Me.TableLayoutPanelOfferCallingParty.Controls.Add(Me.TableLayoutPanelOfferCallingPartyPrompt, 1, 1)
        Me.TableLayoutPanelOfferCallingParty.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelOfferCallingParty.Location = New System.Drawing.Point(3, 16)
        Me.TableLayoutPanelOfferCallingParty.Name = "TableLayoutPanelOfferCallingParty"
        Me.TableLayoutPanelOfferCallingParty.RowCount = 3
        Me.TableLayoutPanelOfferCallingParty.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelOfferCallingParty.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelOfferCallingParty.RowStyles.Add(New System.Windows.Forms.RowStyle())
        ' Height 52 is two 26-pixel rows for the Preface and Prompt panels, which have zero
        ' margins.
        Me.TableLayoutPanelOfferCallingParty.Size = New System.Drawing.Size(428, 52)
        Me.TableLayoutPanelOfferCallingParty.TabIndex = 0
        ' 
        ' TableLayoutPanelOfferCallingPartyEnabled
        ' 
        Me.TableLayoutPanelOfferCallingPartyEnabled.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.TableLayoutPanelOfferCallingPartyEnabled.AutoSize = True
        Me.TableLayoutPanelOfferCallingPartyEnabled.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanelOfferCallingPartyEnabled.ColumnCount = 2
        Me.TableLayoutPanelOfferCallingPartyEnabled.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanelOfferCallingPartyEnabled.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanelOfferCallingPartyEnabled.Controls.Add(Me.LabelOfferCallingPartyEnabled, 0, 0)
        Me.TableLayoutPanelOfferCallingPartyEnabled.Controls.Add(Me.CheckBoxOfferCallingPartyEnabled, 1, 0)
        Me.TableLayoutPanelOfferCallingPartyEnabled.Controls.Add(Me.LabelOfferCallingPartyEnabledSizing, 0, 1)
        Me.TableLayoutPanelOfferCallingPartyEnabled.Location = New System.Drawing.Point(3, 3)
        ' As in the other Enabled panels, only a left margin of 3 is kept, so the 99-pixel panel
        ' ends at 102, the X where the Preface and Prompt panels start.
        Me.TableLayoutPanelOfferCallingPartyEnabled.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.TableLayoutPanelOfferCallingPartyEnabled.Name = "TableLayoutPanelOfferCallingPartyEnabled"
        Me.TableLayoutPanelOfferCallingPartyEnabled.RowCount = 2
        ' Row 0 takes all the height and row 1 is 0 high, which hides the sizing label while it
        ' widens column 0 to 78.
        Me.TableLayoutPanelOfferCallingPartyEnabled.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100F))
        Me.TableLayoutPanelOfferCallingPartyEnabled.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 0F))
        Me.TableLayoutPanelOfferCallingPartyEnabled.Size = New System.Drawing.Size(99, 20)
        Me.TableLayoutPanelOfferCallingPartyEnabled.TabIndex = 0
        ' 
        ' LabelOfferCallingPartyEnabled
        ' 
        Me.LabelOfferCallingPartyEnabled.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LabelOfferCallingPartyEnabled.AutoSize = True
        Me.LabelOfferCallingPartyEnabled.Location = New System.Drawing.Point(3, 3)
        Me.LabelOfferCallingPartyEnabled.Name = "LabelOfferCallingPartyEnabled"
        Me.LabelOfferCallingPartyEnabled.Size = New System.Drawing.Size(46, 13)
        Me.LabelOfferCallingPartyEnabled.TabIndex = 0
        Me.LabelOfferCallingPartyEnabled.Text = "Enabled"
        Me.LabelOfferCallingPartyEnabled.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        ' 
        ' CheckBoxOfferCallingPartyEnabled
        ' 
        Me.CheckBoxOfferCallingPartyEnabled.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.CheckBoxOfferCallingPartyEnabled.AutoSize = True
        Me.CheckBoxOfferCallingPartyEnabled.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CheckBoxOfferCallingPartyEnabled.Location = New System.Drawing.Point(81, 3)
        Me.CheckBoxOfferCallingPartyEnabled.Name = "CheckBoxOfferCallingPartyEnabled"
        Me.CheckBoxOfferCallingPartyEnabled.Size = New System.Drawing.Size(15, LAST_SPEECH_SETTING_COLUMN_INDEX)
        Me.CheckBoxOfferCallingPartyEnabled.TabIndex = 1
        Me.CheckBoxOfferCallingPartyEnabled.UseVisualStyleBackColor = True
        ' 
        ' LabelOfferCallingPartyEnabledSizing
        ' 
        Me.LabelOfferCallingPartyEnabledSizing.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LabelOfferCallingPartyEnabledSizing.AutoSize = True
        ' This is the same hidden sizing label as in the other Enabled panels, so this check box
        ' also sits at X 81.
        Me.LabelOfferCallingPartyEnabledSizing.Location = New System.Drawing.Point(3, 20)
        Me.LabelOfferCallingPartyEnabledSizing.Name = "LabelOfferCallingPartyEnabledSizing"
        Me.LabelOfferCallingPartyEnabledSizing.Size = New System.Drawing.Size(72, 1)
        Me.LabelOfferCallingPartyEnabledSizing.TabIndex = 2
        Me.LabelOfferCallingPartyEnabledSizing.Text = "Digits Method"
        Me.LabelOfferCallingPartyEnabledSizing.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        ' 
        ' TableLayoutPanelOfferCallingPartyPreface
        ' 
        Me.TableLayoutPanelOfferCallingPartyPreface.AutoSize = True
        Me.TableLayoutPanelOfferCallingPartyPreface.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanelOfferCallingPartyPreface.ColumnCount = 3
        ' Three columns: a fixed 94-pixel caption column, an AutoSize text box column and the
        ' 29-pixel button column, the same widths as the Prompt panel below, so the two rows line
        ' up.
        Me.TableLayoutPanelOfferCallingPartyPreface.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 94F))
        Me.TableLayoutPanelOfferCallingPartyPreface.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanelOfferCallingPartyPreface.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 29F))
        Me.TableLayoutPanelOfferCallingPartyPreface.Controls.Add(Me.ButtonSelectOfferCallingPartyPreface, 2, 0)
        Me.TableLayoutPanelOfferCallingPartyPreface.Controls.Add(Me.TextBoxOfferCallingPartyPreface, 1, 0)
        Me.TableLayoutPanelOfferCallingPartyPreface.Controls.Add(Me.LabelOfferCallingPartyPreface, 0, 0)
        Me.TableLayoutPanelOfferCallingPartyPreface.Dock = System.Windows.Forms.DockStyle.Fill
        ' Zero margin and X 102 put the panel flush against the end of the Enabled panel in column
        ' 0.
        Me.TableLayoutPanelOfferCallingPartyPreface.Location = New System.Drawing.Point(102, 0)
        Me.TableLayoutPanelOfferCallingPartyPreface.Margin = New System.Windows.Forms.Padding(0)
        ' MinimumSize keeps the panel at least 129 pixels wide; after the fixed 94 and 29 columns,
        ' that leaves 129 − 94 − 29 = 6 pixels for the text box column.
        Me.TableLayoutPanelOfferCallingPartyPreface.MinimumSize = New System.Drawing.Size(129, 0)
        Me.TableLayoutPanelOfferCallingPartyPreface.Name = "TableLayoutPanelOfferCallingPartyPreface"
        Me.TableLayoutPanelOfferCallingPartyPreface.RowCount = 1
        Me.TableLayoutPanelOfferCallingPartyPreface.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100F))
        Me.TableLayoutPanelOfferCallingPartyPreface.Size = New System.Drawing.Size(326, 26)
        Me.TableLayoutPanelOfferCallingPartyPreface.TabIndex = 1
        ' 
        ' ButtonSelectOfferCallingPartyPreface
        ' 
        Me.ButtonSelectOfferCallingPartyPreface.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ButtonSelectOfferCallingPartyPreface.Image = My.Resources.Resources.Ellipsis_16x16
        Me.ButtonSelectOfferCallingPartyPreface.Location = New System.Drawing.Point(300, 3)
        Me.ButtonSelectOfferCallingPartyPreface.Name = "ButtonSelectOfferCallingPartyPreface"
        Me.ButtonSelectOfferCallingPartyPreface.Size = New System.Drawing.Size(20, 20)
        Me.ButtonSelectOfferCallingPartyPreface.TabIndex = 2
        Me.ButtonSelectOfferCallingPartyPreface.UseVisualStyleBackColor = True
        ' 
        ' TextBoxOfferCallingPartyPreface
        ' 
        Me.TextBoxOfferCallingPartyPreface.Location = New System.Drawing.Point(177, 3)
        Me.TextBoxOfferCallingPartyPreface.Name = "TextBoxOfferCallingPartyPreface"
        Me.TextBoxOfferCallingPartyPreface.Size = New System.Drawing.Size(117, 20)
        Me.TextBoxOfferCallingPartyPreface.TabIndex = 1
        ' 
        ' LabelOfferCallingPartyPreface
        ' 
        Me.LabelOfferCallingPartyPreface.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.LabelOfferCallingPartyPreface.AutoSize = True
        Me.LabelOfferCallingPartyPreface.Location = New System.Drawing.Point(127, 6)
        Me.LabelOfferCallingPartyPreface.Name = "LabelOfferCallingPartyPreface"
        Me.LabelOfferCallingPartyPreface.Size = New System.Drawing.Size(44, 13)
        Me.LabelOfferCallingPartyPreface.TabIndex = 0
        Me.LabelOfferCallingPartyPreface.Text = "Preface"
        Me.LabelOfferCallingPartyPreface.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        ' 
        ' TableLayoutPanelOfferCallingPartyPrompt
        ' 
        Me.TableLayoutPanelOfferCallingPartyPrompt.AutoSize = True
        Me.TableLayoutPanelOfferCallingPartyPrompt.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanelOfferCallingPartyPrompt.ColumnCount = 3
        Me.TableLayoutPanelOfferCallingPartyPrompt.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 94F))
        Me.TableLayoutPanelOfferCallingPartyPrompt.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanelOfferCallingPartyPrompt.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 29F))
        Me.TableLayoutPanelOfferCallingPartyPrompt.Controls.Add(Me.ButtonSelectOfferCallingPartyPrompt, 2, 0)
        Me.TableLayoutPanelOfferCallingPartyPrompt.Controls.Add(Me.TextBoxOfferCallingPartyPrompt, 1, 0)
        Me.TableLayoutPanelOfferCallingPartyPrompt.Controls.Add(Me.LabelOfferCallingPartyPrompt, 0, 0)
        Me.TableLayoutPanelOfferCallingPartyPrompt.Dock = System.Windows.Forms.DockStyle.Fill
        ' Y 26 is the bottom of the 26-pixel Preface panel in row 0; both panels have zero
        ' margins.
        Me.TableLayoutPanelOfferCallingPartyPrompt.Location = New System.Drawing.Point(102, 26)
        Me.TableLayoutPanelOfferCallingPartyPrompt.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanelOfferCallingPartyPrompt.MinimumSize = New System.Drawing.Size(129, 0)
        Me.TableLayoutPanelOfferCallingPartyPrompt.Name = "TableLayoutPanelOfferCallingPartyPrompt"
        Me.TableLayoutPanelOfferCallingPartyPrompt.RowCount = 1
        Me.TableLayoutPanelOfferCallingPartyPrompt.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100F))
        Me.TableLayoutPanelOfferCallingPartyPrompt.Size = New System.Drawing.Size(326, 26)
        Me.TableLayoutPanelOfferCallingPartyPrompt.TabIndex = 2
        ' 
        ' ButtonSelectOfferCallingPartyPrompt
        ' 
        Me.ButtonSelectOfferCallingPartyPrompt.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ButtonSelectOfferCallingPartyPrompt.Image = My.Resources.Resources.Ellipsis_16x16
        Me.ButtonSelectOfferCallingPartyPrompt.Location = New System.Drawing.Point(300, 3)
        Me.ButtonSelectOfferCallingPartyPrompt.Name = "ButtonSelectOfferCallingPartyPrompt"
        Me.ButtonSelectOfferCallingPartyPrompt.Size = New System.Drawing.Size(20, 20)
        Me.ButtonSelectOfferCallingPartyPrompt.TabIndex = 2
        Me.ButtonSelectOfferCallingPartyPrompt.UseVisualStyleBackColor = True
        ' 
        ' TextBoxOfferCallingPartyPrompt
        ' 
        Me.TextBoxOfferCallingPartyPrompt.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.TextBoxOfferCallingPartyPrompt.Location = New System.Drawing.Point(177, 3)
        Me.TextBoxOfferCallingPartyPrompt.Name = "TextBoxOfferCallingPartyPrompt"
        Me.TextBoxOfferCallingPartyPrompt.Size = New System.Drawing.Size(117, 20)
        Me.TextBoxOfferCallingPartyPrompt.TabIndex = 1
        ' 
        ' LabelOfferCallingPartyPrompt
        ' 
        Me.LabelOfferCallingPartyPrompt.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.LabelOfferCallingPartyPrompt.AutoSize = True
        ' 131 + 40 = 171, the same right edge as the Preface caption, so both captions end where
        ' their text boxes begin.
        Me.LabelOfferCallingPartyPrompt.Location = New System.Drawing.Point(131, 6)
        Me.LabelOfferCallingPartyPrompt.Name = "LabelOfferCallingPartyPrompt"
        Me.LabelOfferCallingPartyPrompt.Size = New System.Drawing.Size(40, 13)
        Me.LabelOfferCallingPartyPrompt.TabIndex = 0
        Me.LabelOfferCallingPartyPrompt.Text = "Prompt"
        Me.LabelOfferCallingPartyPrompt.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        ' 
        ' TableLayoutPanelCallbackNumberValidation
        ' 
        Me.TableLayoutPanelCallbackNumberValidation.AutoSize = True
        Me.TableLayoutPanelCallbackNumberValidation.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanelCallbackNumberValidation.ColumnCount = 2
        ' Spanning columns 1 to 3 gives the validation field the full 362-pixel width, as for the
        ' Link panel above.
        Me.TableLayoutPanelCallbackOptions.SetColumnSpan(Me.TableLayoutPanelCallbackNumberValidation, 3)
        Me.TableLayoutPanelCallbackNumberValidation.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100F))
        Me.TableLayoutPanelCallbackNumberValidation.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 29F))
        Me.TableLayoutPanelCallbackNumberValidation.Controls.Add(Me.TextBoxCallbackNumberValidation, 0, 0)
        Me.TableLayoutPanelCallbackNumberValidation.Dock = System.Windows.Forms.DockStyle.Fill
        ' X 78 is column 1's left edge, and Y 78 is three 26-pixel rows: 3 x 26 = 78.
        Me.TableLayoutPanelCallbackNumberValidation.Location = New System.Drawing.Point(78, 78)
        Me.TableLayoutPanelCallbackNumberValidation.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanelCallbackNumberValidation.Name = "TableLayoutPanelCallbackNumberValidation"
        Me.TableLayoutPanelCallbackNumberValidation.RowCount = 1
        Me.TableLayoutPanelCallbackNumberValidation.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100F))
        Me.TableLayoutPanelCallbackNumberValidation.Size = New System.Drawing.Size(362, 26)
        Me.TableLayoutPanelCallbackNumberValidation.TabIndex = 10
        ' 
        ' TextBoxCallbackNumberValidation
        ' 
        Me.TextBoxCallbackNumberValidation.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBoxCallbackNumberValidation.Location = New System.Drawing.Point(3, 3)
        Me.TextBoxCallbackNumberValidation.Name = "TextBoxCallbackNumberValidation"
        Me.TextBoxCallbackNumberValidation.Size = New System.Drawing.Size(327, 20)
        Me.TextBoxCallbackNumberValidation.TabIndex = 0
        ' 
        ' TableLayoutPanelCallbackLink
        ' 
        Me.TableLayoutPanelCallbackLink.AutoSize = True
        Me.TableLayoutPanelCallbackLink.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanelCallbackLink.ColumnCount = 2
        Me.TableLayoutPanelCallbackOptions.SetColumnSpan(Me.TableLayoutPanelCallbackLink, 3)
        Me.TableLayoutPanelCallbackLink.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100F))
        Me.TableLayoutPanelCallbackLink.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 29F))
        ' The text box fills the 100 percent column and the build button takes the fixed 29-pixel
        ' column.
        Me.TableLayoutPanelCallbackLink.Controls.Add(Me.TextBoxCallbackNumberLink, 0, 0)
        Me.TableLayoutPanelCallbackLink.Controls.Add(Me.ButtonBuildCallbackNumberLink, 1, 0)
        Me.TableLayoutPanelCallbackLink.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelCallbackLink.Location = New System.Drawing.Point(78, 52)
        Me.TableLayoutPanelCallbackLink.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanelCallbackLink.Name = "TableLayoutPanelCallbackLink"
        Me.TableLayoutPanelCallbackLink.RowCount = 1
        Me.TableLayoutPanelCallbackLink.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100F))
        Me.TableLayoutPanelCallbackLink.Size = New System.Drawing.Size(362, 26)
        Me.TableLayoutPanelCallbackLink.TabIndex = 9
        ' 
        ' TextBoxCallbackNumberLink
        ' 
        Me.TextBoxCallbackNumberLink.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBoxCallbackNumberLink.Location = New System.Drawing.Point(3, 3)
        Me.TextBoxCallbackNumberLink.Name = "TextBoxCallbackNumberLink"
        Me.TextBoxCallbackNumberLink.Size = New System.Drawing.Size(327, 20)
        Me.TextBoxCallbackNumberLink.TabIndex = 0
        ' 
        ' ButtonBuildCallbackNumberLink
        ' 
        Me.ButtonBuildCallbackNumberLink.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ButtonBuildCallbackNumberLink.Image = My.Resources.Resources.Ellipsis_16x16
        Me.ButtonBuildCallbackNumberLink.Location = New System.Drawing.Point(336, 3)
        Me.ButtonBuildCallbackNumberLink.Name = "ButtonBuildCallbackNumberLink"
        Me.ButtonBuildCallbackNumberLink.Size = New System.Drawing.Size(20, 20)
        Me.ButtonBuildCallbackNumberLink.TabIndex = 1
        Me.ButtonBuildCallbackNumberLink.UseVisualStyleBackColor = True
        ' The build button starts hidden. Its column is absolute, so the column keeps its 29
        ' pixels and the text box does not widen while the button is hidden.
        Me.ButtonBuildCallbackNumberLink.Visible = False
        ' 
        ' LabelInputCallbackNumberOptionsSizing
        ' 
        Me.LabelInputCallbackNumberOptionsSizing.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LabelInputCallbackNumberOptionsSizing.AutoSize = True
        ' This sizing label sits in the zero-height row 5 at Y 187, the bottom of the table, and
        ' widens column 0 to 78 like the others.
        Me.LabelInputCallbackNumberOptionsSizing.Location = New System.Drawing.Point(3, 187)
        Me.LabelInputCallbackNumberOptionsSizing.Name = "LabelInputCallbackNumberOptionsSizing"
        Me.LabelInputCallbackNumberOptionsSizing.Size = New System.Drawing.Size(72, 1)
        Me.LabelInputCallbackNumberOptionsSizing.TabIndex = 12
        Me.LabelInputCallbackNumberOptionsSizing.Text = "Digits Method"
        Me.LabelInputCallbackNumberOptionsSizing.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        ' 
        ' LabelCallbackNumberValidation
        ' 
        Me.LabelCallbackNumberValidation.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LabelCallbackNumberValidation.AutoSize = True
        ' Y 84 = row 3's start of 78 + 6, centring the 13-pixel caption in its 26-pixel row.
        Me.LabelCallbackNumberValidation.Location = New System.Drawing.Point(3, 84)
        Me.LabelCallbackNumberValidation.Name = "LabelCallbackNumberValidation"
        Me.LabelCallbackNumberValidation.Size = New System.Drawing.Size(53, 13)
        Me.LabelCallbackNumberValidation.TabIndex = 9
        Me.LabelCallbackNumberValidation.Text = "Validation"
        Me.LabelCallbackNumberValidation.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        ' 
        ' LabelCallbackNumberLink
        ' 
        Me.LabelCallbackNumberLink.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LabelCallbackNumberLink.AutoSize = True
        ' Y 58 = row 2's start of 52 + 6, the same vertical centring.
        Me.LabelCallbackNumberLink.Location = New System.Drawing.Point(3, 58)
        Me.LabelCallbackNumberLink.Name = "LabelCallbackNumberLink"
        Me.LabelCallbackNumberLink.Size = New System.Drawing.Size(27, 13)
        Me.LabelCallbackNumberLink.TabIndex = 8
        Me.LabelCallbackNumberLink.Text = "Link"
        Me.LabelCallbackNumberLink.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        ' 
        ' TableLayoutPanelCallbackNumberPrompt
        ' 
        Me.TableLayoutPanelCallbackNumberPrompt.AutoSize = True
        Me.TableLayoutPanelCallbackNumberPrompt.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanelCallbackNumberPrompt.ColumnCount = 2
        Me.TableLayoutPanelCallbackNumberPrompt.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanelCallbackNumberPrompt.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 29F))
        Me.TableLayoutPanelCallbackNumberPrompt.Controls.Add(Me.TextBoxCallbackNumberPrompt, 0, 0)
        Me.TableLayoutPanelCallbackNumberPrompt.Controls.Add(Me.ButtonSelectCallbackNumberPrompt, 1, 0)
        Me.TableLayoutPanelCallbackNumberPrompt.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelCallbackNumberPrompt.Location = New System.Drawing.Point(78, 0)
        Me.TableLayoutPanelCallbackNumberPrompt.Margin = New System.Windows.Forms.Padding(0, 0, 9, 0)
        Me.TableLayoutPanelCallbackNumberPrompt.Name = "TableLayoutPanelCallbackNumberPrompt"
        Me.TableLayoutPanelCallbackNumberPrompt.RowCount = 1
        ' Unlike the other prompt panels, this one's single row is AutoSize instead of 100
        ' percent; the 20-pixel text box and button with 3-pixel margins still make the panel 26
        ' high.
        Me.TableLayoutPanelCallbackNumberPrompt.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelCallbackNumberPrompt.Size = New System.Drawing.Size(149, 26)
        Me.TableLayoutPanelCallbackNumberPrompt.TabIndex = 1
        ' 
        ' TextBoxCallbackNumberPrompt
        ' 
        Me.TextBoxCallbackNumberPrompt.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.TextBoxCallbackNumberPrompt.Location = New System.Drawing.Point(3, 3)
        Me.TextBoxCallbackNumberPrompt.Name = "TextBoxCallbackNumberPrompt"
        Me.TextBoxCallbackNumberPrompt.Size = New System.Drawing.Size(117, 20)
        Me.TextBoxCallbackNumberPrompt.TabIndex = 0
        ' 
        ' ButtonSelectCallbackNumberPrompt
        ' 
        Me.ButtonSelectCallbackNumberPrompt.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ButtonSelectCallbackNumberPrompt.Image = My.Resources.Resources.Ellipsis_16x16
        Me.ButtonSelectCallbackNumberPrompt.Location = New System.Drawing.Point(126, 3)
        Me.ButtonSelectCallbackNumberPrompt.Name = "ButtonSelectCallbackNumberPrompt"
        Me.ButtonSelectCallbackNumberPrompt.Size = New System.Drawing.Size(20, 20)
        Me.ButtonSelectCallbackNumberPrompt.TabIndex = 1
        Me.ButtonSelectCallbackNumberPrompt.UseVisualStyleBackColor = True
        ' 
        ' CheckBoxCallbackNumberConfirm
        ' 
        Me.CheckBoxCallbackNumberConfirm.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.CheckBoxCallbackNumberConfirm.AutoSize = True
        Me.CheckBoxCallbackNumberConfirm.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CheckBoxCallbackNumberConfirm.Location = New System.Drawing.Point(334, 6)
        Me.CheckBoxCallbackNumberConfirm.Name = "CheckBoxCallbackNumberConfirm"
        Me.CheckBoxCallbackNumberConfirm.Size = New System.Drawing.Size(15, LAST_SPEECH_SETTING_COLUMN_INDEX)
        Me.CheckBoxCallbackNumberConfirm.TabIndex = 3
        Me.CheckBoxCallbackNumberConfirm.UseVisualStyleBackColor = True
        ' 
        ' LabelCallbackNumberConfirm
        ' 
        Me.LabelCallbackNumberConfirm.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LabelCallbackNumberConfirm.AutoSize = True
        Me.LabelCallbackNumberConfirm.Location = New System.Drawing.Point(239, 6)
        Me.LabelCallbackNumberConfirm.Name = "LabelCallbackNumberConfirm"
        Me.LabelCallbackNumberConfirm.Size = New System.Drawing.Size(42, 13)
        Me.LabelCallbackNumberConfirm.TabIndex = 2
        Me.LabelCallbackNumberConfirm.Text = "Confirm"
        Me.LabelCallbackNumberConfirm.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        ' 
        ' LabelCallbackNumberPrompt
        ' 
        Me.LabelCallbackNumberPrompt.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LabelCallbackNumberPrompt.AutoSize = True
        Me.LabelCallbackNumberPrompt.Location = New System.Drawing.Point(3, 6)
        Me.LabelCallbackNumberPrompt.Name = "LabelCallbackNumberPrompt"
        Me.LabelCallbackNumberPrompt.Size = New System.Drawing.Size(40, 13)
        Me.LabelCallbackNumberPrompt.TabIndex = 0
        Me.LabelCallbackNumberPrompt.Text = "Prompt"
        Me.LabelCallbackNumberPrompt.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        ' 
        ' ComboBoxCallbackNumberDigitsMethod
        ' 
        Me.ComboBoxCallbackNumberDigitsMethod.Anchor = System.Windows.Forms.AnchorStyles.Left
        ' DropDownList limits the value to entries in the list, and no items are added here, so
        ' the list is empty until items are supplied.
        Me.ComboBoxCallbackNumberDigitsMethod.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxCallbackNumberDigitsMethod.FormattingEnabled = True
        ' X 334 is column 3's left edge 331 plus the 3-pixel margin; the 74-pixel width fits
        ' inside the 109-pixel column.
        Me.ComboBoxCallbackNumberDigitsMethod.Location = New System.Drawing.Point(334, 29)
        Me.ComboBoxCallbackNumberDigitsMethod.Name = "ComboBoxCallbackNumberDigitsMethod"
        Me.ComboBoxCallbackNumberDigitsMethod.Size = New System.Drawing.Size(74, 21)
        Me.ComboBoxCallbackNumberDigitsMethod.TabIndex = 7
        ' 
        ' LabelCallbackNumberDigitsMethod
        ' 
        Me.LabelCallbackNumberDigitsMethod.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LabelCallbackNumberDigitsMethod.AutoSize = True
        Me.LabelCallbackNumberDigitsMethod.Location = New System.Drawing.Point(239, 32)
        Me.LabelCallbackNumberDigitsMethod.Name = "LabelCallbackNumberDigitsMethod"
        Me.LabelCallbackNumberDigitsMethod.Size = New System.Drawing.Size(72, 13)
        Me.LabelCallbackNumberDigitsMethod.TabIndex = 6
        Me.LabelCallbackNumberDigitsMethod.Text = "Digits Method"
        Me.LabelCallbackNumberDigitsMethod.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        ' 
        ' NumericUpDownCallbackNumberDigitCount
        ' 
        Me.NumericUpDownCallbackNumberDigitCount.Anchor = System.Windows.Forms.AnchorStyles.Left
        ' No Minimum, Maximum or Value is set, so NumericUpDown's defaults apply: range 0 to 100,
        ' value 0. X 81 is column 1's left edge 78 plus the 3-pixel margin.
        Me.NumericUpDownCallbackNumberDigitCount.Location = New System.Drawing.Point(81, 29)
        Me.NumericUpDownCallbackNumberDigitCount.Name = "NumericUpDownCallbackNumberDigitCount"
        Me.NumericUpDownCallbackNumberDigitCount.Size = New System.Drawing.Size(74, 20)
        Me.NumericUpDownCallbackNumberDigitCount.TabIndex = 5
        ' 
        ' LabelCallbackNumberDigitCount
        ' 
        Me.LabelCallbackNumberDigitCount.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LabelCallbackNumberDigitCount.AutoSize = True
        ' Y 32 = row 1's start of 26 + 6.
        Me.LabelCallbackNumberDigitCount.Location = New System.Drawing.Point(3, 32)
        Me.LabelCallbackNumberDigitCount.Name = "LabelCallbackNumberDigitCount"
        Me.LabelCallbackNumberDigitCount.Size = New System.Drawing.Size(59, 13)
        Me.LabelCallbackNumberDigitCount.TabIndex = 4
        Me.LabelCallbackNumberDigitCount.Text = "Digit Count"
        Me.LabelCallbackNumberDigitCount.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        ' 
        ' TableLayoutPanelCallbackEnabled
        ' 
        Me.TableLayoutPanelCallbackEnabled.AutoSize = True
        Me.TableLayoutPanelCallbackEnabled.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanelCallbackEnabled.ColumnCount = 2
        Me.TableLayoutPanelCallbackEnabled.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanelCallbackEnabled.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        ' The sizing label is added first but still goes to row 1, the zero-height row, below the
        ' caption and combo box in row 0.
        Me.TableLayoutPanelCallbackEnabled.Controls.Add(Me.LabelInputCallbackNumberSizing, 0, 1)
        Me.TableLayoutPanelCallbackEnabled.Controls.Add(Me.LabelCallbackNumberEnabled, 0, 0)
        ' In this section Enabled is a drop-down list rather than a check box, so it holds one of
        ' several entries instead of on or off; its width of 74 plus margins makes the second
        ' column 80 pixels.
        Me.TableLayoutPanelCallbackEnabled.Controls.Add(Me.ComboBoxCallbackNumberEnabled, 1, 0)
        ' No Margin is set, so the default 3 applies on all sides, unlike the Enabled panels of
        ' the other sections, whose top margin is 0.
        Me.TableLayoutPanelCallbackEnabled.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanelCallbackEnabled.Name = "TableLayoutPanelCallbackEnabled"
        Me.TableLayoutPanelCallbackEnabled.RowCount = 2
        Me.TableLayoutPanelCallbackEnabled.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelCallbackEnabled.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 0F))
        ' 158 = 78 + 80 for the two columns; 27 = the combo box's 21 plus margins of 3 above and
        ' below, with the hidden row adding 0.
        Me.TableLayoutPanelCallbackEnabled.Size = New System.Drawing.Size(158, 27)
        Me.TableLayoutPanelCallbackEnabled.TabIndex = 0
        ' 
        ' LabelInputCallbackNumberSizing
        ' 
        Me.LabelInputCallbackNumberSizing.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LabelInputCallbackNumberSizing.AutoSize = True
        Me.LabelInputCallbackNumberSizing.Location = New System.Drawing.Point(3, 27)
        Me.LabelInputCallbackNumberSizing.Name = "LabelInputCallbackNumberSizing"
        Me.LabelInputCallbackNumberSizing.Size = New System.Drawing.Size(72, 1)
        Me.LabelInputCallbackNumberSizing.TabIndex = 2
        Me.LabelInputCallbackNumberSizing.Text = "Digits Method"
        Me.LabelInputCallbackNumberSizing.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        ' 
        ' LabelCallbackNumberEnabled
        ' 
        Me.LabelCallbackNumberEnabled.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LabelCallbackNumberEnabled.AutoSize = True
        ' Y 7 centres the 13-pixel caption in the 27-pixel row: (27 − 13) / 2 = 7.
        Me.LabelCallbackNumberEnabled.Location = New System.Drawing.Point(3, 7)
        Me.LabelCallbackNumberEnabled.Name = "LabelCallbackNumberEnabled"
        Me.LabelCallbackNumberEnabled.Size = New System.Drawing.Size(46, 13)
        Me.LabelCallbackNumberEnabled.TabIndex = 1
        Me.LabelCallbackNumberEnabled.Text = "Enabled"
        Me.LabelCallbackNumberEnabled.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        ' 
        ' ComboBoxCallbackNumberEnabled
        ' 
        Me.ComboBoxCallbackNumberEnabled.Anchor = System.Windows.Forms.AnchorStyles.Left
        ' The same DropDownList rule applies: the user can only pick listed entries, and the list
        ' starts empty.
        Me.ComboBoxCallbackNumberEnabled.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxCallbackNumberEnabled.FormattingEnabled = True
        Me.ComboBoxCallbackNumberEnabled.Location = New System.Drawing.Point(81, 3)
        Me.ComboBoxCallbackNumberEnabled.Name = "ComboBoxCallbackNumberEnabled"
        Me.ComboBoxCallbackNumberEnabled.Size = New System.Drawing.Size(74, 21)
        Me.ComboBoxCallbackNumberEnabled.TabIndex = 0
        ' 
        ' GroupBoxInputIdentification
        ' 
        Me.GroupBoxInputIdentification.AutoSize = True
        Me.GroupBoxInputIdentification.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.GroupBoxInputIdentification.Controls.Add(Me.TableLayoutPanelIdentification)
        Me.GroupBoxInputIdentification.Dock = System.Windows.Forms.DockStyle.Fill
        ' 263 = 6 + 245 + 3 + 9: the Callback box's Y and height, its bottom margin and this box's
        ' top margin.
        Me.GroupBoxInputIdentification.Location = New System.Drawing.Point(3, 263)
        Me.GroupBoxInputIdentification.Margin = New System.Windows.Forms.Padding(3, 9, 3, 3)
        Me.GroupBoxInputIdentification.Name = "GroupBoxInputIdentification"
        ' 155 = 16 + 136 + 3, the inner table's Y, its height and the bottom padding.
        Me.GroupBoxInputIdentification.Size = New System.Drawing.Size(452, 155)
        Me.GroupBoxInputIdentification.TabIndex = 1
        Me.GroupBoxInputIdentification.TabStop = False
        Me.GroupBoxInputIdentification.Text = "Identification"
        ' 
        ' TableLayoutPanelIdentification
        ' 
        Me.TableLayoutPanelIdentification.AutoSize = True
        Me.TableLayoutPanelIdentification.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanelIdentification.ColumnCount = 1
        Me.TableLayoutPanelIdentification.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100F))
        Me.TableLayoutPanelIdentification.Controls.Add(Me.TableLayoutPanelIdentificationOptions, 0, 1)
        Me.TableLayoutPanelIdentification.Controls.Add(Me.TableLayoutPanelIdentificationEnabled, 0, 0)
        Me.TableLayoutPanelIdentification.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelIdentification.Location = New System.Drawing.Point(3, 16)
        Me.TableLayoutPanelIdentification.Margin = New System.Windows.Forms.Padding(0, 0, 6, 0)
        ' MinimumSize keeps the inner table at least 200 pixels wide if the group box narrows.
        Me.TableLayoutPanelIdentification.MinimumSize = New System.Drawing.Size(200, 0)
        Me.TableLayoutPanelIdentification.Name = "TableLayoutPanelIdentification"
        Me.TableLayoutPanelIdentification.RowCount = 2
        ' Row 0 is fixed at 26 for the Enabled panel, so the options table starts at 26 + 3 = 29.
        Me.TableLayoutPanelIdentification.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26F))
        Me.TableLayoutPanelIdentification.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelIdentification.Size = New System.Drawing.Size(446, 136)
        Me.TableLayoutPanelIdentification.TabIndex = 0
        ' 
        ' TableLayoutPanelIdentificationOptions
        ' 
        Me.TableLayoutPanelIdentificationOptions.AutoSize = True
        Me.TableLayoutPanelIdentificationOptions.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        ' These are the same four columns as the other options tables, so Identification's
        ' captions and inputs align with Callback Number above and Selection below.
        Me.TableLayoutPanelIdentificationOptions.ColumnCount = 4
        Me.TableLayoutPanelIdentificationOptions.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanelIdentificationOptions.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 158F))
        Me.TableLayoutPanelIdentificationOptions.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanelIdentificationOptions.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 109F))
        Me.TableLayoutPanelIdentificationOptions.Controls.Add(Me.LabelIdentificationPrompt, 0, 0)
        Me.TableLayoutPanelIdentificationOptions.Controls.Add(Me.TableLayoutPanelIdentificationPrompt, 1, 0)
        Me.TableLayoutPanelIdentificationOptions.Controls.Add(Me.LabelIdentificationConfirm, 2, 0)
        Me.TableLayoutPanelIdentificationOptions.Controls.Add(Me.TableLayoutPanelIdentificationValidation, 1, 3)
        Me.TableLayoutPanelIdentificationOptions.Controls.Add(Me.TableLayoutPanelIdentificationLink, 1, 2)
        Me.TableLayoutPanelIdentificationOptions.Controls.Add(Me.LabelIdentificationDigitCount, 0, 1)
        Me.TableLayoutPanelIdentificationOptions.Controls.Add(Me.NumericUpDownIdentificationDigitCount, 1, 1)
        Me.TableLayoutPanelIdentificationOptions.Controls.Add(Me.CheckBoxIdentificationConfirm, 3, 0)
        Me.TableLayoutPanelIdentificationOptions.Controls.Add(Me.LabelInputIdentificationOptionsSizing, 0, 4)
        Me.TableLayoutPanelIdentificationOptions.Controls.Add(Me.LabelIdentificationValidation, 0, 3)
        Me.TableLayoutPanelIdentificationOptions.Controls.Add(Me.LabelIdentificationLink, 0, 2)
        Me.TableLayoutPanelIdentificationOptions.Controls.Add(Me.ComboBoxIdentificationDigitsMethod, 3, 1)
        Me.TableLayoutPanelIdentificationOptions.Controls.Add(Me.LabelIdentificationDigitsMethod, 2, 1)
        Me.TableLayoutPanelIdentificationOptions.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelIdentificationOptions.Location = New System.Drawing.Point(3, 29)
        Me.TableLayoutPanelIdentificationOptions.Name = "TableLayoutPanelIdentificationOptions"
        ' Five rows: four fixed at 26 for prompt, digits, link and validation, and a zero-height
        ' sizing row, totalling the 104 pixels set below.
        Me.TableLayoutPanelIdentificationOptions.RowCount = 5
        Me.TableLayoutPanelIdentificationOptions.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26F))
        Me.TableLayoutPanelIdentificationOptions.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26F))
        Me.TableLayoutPanelIdentificationOptions.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26F))
        Me.TableLayoutPanelIdentificationOptions.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26F))
        Me.TableLayoutPanelIdentificationOptions.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 0F))
        Me.TableLayoutPanelIdentificationOptions.Size = New System.Drawing.Size(440, 104)
        Me.TableLayoutPanelIdentificationOptions.TabIndex = 1
        ' 
        ' LabelIdentificationPrompt
        ' 
        Me.LabelIdentificationPrompt.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LabelIdentificationPrompt.AutoSize = True
        Me.LabelIdentificationPrompt.Location = New System.Drawing.Point(3, 6)
        Me.LabelIdentificationPrompt.Name = "LabelIdentificationPrompt"
        Me.LabelIdentificationPrompt.Size = New System.Drawing.Size(40, 13)
        Me.LabelIdentificationPrompt.TabIndex = 0
        Me.LabelIdentificationPrompt.Text = "Prompt"
        Me.LabelIdentificationPrompt.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        ' 
        ' TableLayoutPanelIdentificationPrompt
        ' 
        Me.TableLayoutPanelIdentificationPrompt.AutoSize = True
        Me.TableLayoutPanelIdentificationPrompt.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanelIdentificationPrompt.ColumnCount = 2
        Me.TableLayoutPanelIdentificationPrompt.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanelIdentificationPrompt.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 29F))
        Me.TableLayoutPanelIdentificationPrompt.Controls.Add(Me.ButtonSelectIdentificationPrompt, 1, 0)
        Me.TableLayoutPanelIdentificationPrompt.Controls.Add(Me.TextBoxIdentificationPrompt, 0, 0)
        Me.TableLayoutPanelIdentificationPrompt.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelIdentificationPrompt.Location = New System.Drawing.Point(78, 0)
        Me.TableLayoutPanelIdentificationPrompt.Margin = New System.Windows.Forms.Padding(0, 0, 9, 0)
        ' MinimumSize 129 keeps this prompt panel from narrowing below that width; the Selection
        ' and Callback Number prompt panels set no minimum.
        Me.TableLayoutPanelIdentificationPrompt.MinimumSize = New System.Drawing.Size(129, 0)
        Me.TableLayoutPanelIdentificationPrompt.Name = "TableLayoutPanelIdentificationPrompt"
        Me.TableLayoutPanelIdentificationPrompt.RowCount = 1
        Me.TableLayoutPanelIdentificationPrompt.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100F))
        Me.TableLayoutPanelIdentificationPrompt.Size = New System.Drawing.Size(149, 26)
        Me.TableLayoutPanelIdentificationPrompt.TabIndex = 1
        ' 
        ' ButtonSelectIdentificationPrompt
        ' 
        Me.ButtonSelectIdentificationPrompt.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ButtonSelectIdentificationPrompt.Image = My.Resources.Resources.Ellipsis_16x16
        Me.ButtonSelectIdentificationPrompt.Location = New System.Drawing.Point(126, 3)
        Me.ButtonSelectIdentificationPrompt.Name = "ButtonSelectIdentificationPrompt"
        Me.ButtonSelectIdentificationPrompt.Size = New System.Drawing.Size(20, 20)
        Me.ButtonSelectIdentificationPrompt.TabIndex = 1
        Me.ButtonSelectIdentificationPrompt.UseVisualStyleBackColor = True
        ' 
        ' TextBoxIdentificationPrompt
        ' 
        Me.TextBoxIdentificationPrompt.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.TextBoxIdentificationPrompt.Location = New System.Drawing.Point(3, 3)
        Me.TextBoxIdentificationPrompt.Name = "TextBoxIdentificationPrompt"
        Me.TextBoxIdentificationPrompt.Size = New System.Drawing.Size(117, 20)
        Me.TextBoxIdentificationPrompt.TabIndex = 0
        ' 
        ' LabelIdentificationConfirm
        ' 
        Me.LabelIdentificationConfirm.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LabelIdentificationConfirm.AutoSize = True
        Me.LabelIdentificationConfirm.Location = New System.Drawing.Point(239, 6)
        Me.LabelIdentificationConfirm.Name = "LabelIdentificationConfirm"
        Me.LabelIdentificationConfirm.Size = New System.Drawing.Size(42, 13)
        Me.LabelIdentificationConfirm.TabIndex = 2
        Me.LabelIdentificationConfirm.Text = "Confirm"
        Me.LabelIdentificationConfirm.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        ' 
        ' TableLayoutPanelIdentificationValidation
        ' 
        Me.TableLayoutPanelIdentificationValidation.AutoSize = True
        Me.TableLayoutPanelIdentificationValidation.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanelIdentificationValidation.ColumnCount = 2
        ' Spans columns 1 to 3, 362 pixels, like the Callback Number validation panel.
        Me.TableLayoutPanelIdentificationOptions.SetColumnSpan(Me.TableLayoutPanelIdentificationValidation, 3)
        Me.TableLayoutPanelIdentificationValidation.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100F))
        Me.TableLayoutPanelIdentificationValidation.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 29F))
        Me.TableLayoutPanelIdentificationValidation.Controls.Add(Me.TextBoxIdentificationValidation, 0, 0)
        Me.TableLayoutPanelIdentificationValidation.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelIdentificationValidation.Location = New System.Drawing.Point(78, 78)
        Me.TableLayoutPanelIdentificationValidation.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanelIdentificationValidation.Name = "TableLayoutPanelIdentificationValidation"
        Me.TableLayoutPanelIdentificationValidation.RowCount = 1
        Me.TableLayoutPanelIdentificationValidation.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100F))
        Me.TableLayoutPanelIdentificationValidation.Size = New System.Drawing.Size(362, 26)
        Me.TableLayoutPanelIdentificationValidation.TabIndex = 11
        ' 
        ' TextBoxIdentificationValidation
        ' 
        Me.TextBoxIdentificationValidation.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBoxIdentificationValidation.Location = New System.Drawing.Point(3, 3)
        Me.TextBoxIdentificationValidation.Name = "TextBoxIdentificationValidation"
        Me.TextBoxIdentificationValidation.Size = New System.Drawing.Size(327, 20)
        Me.TextBoxIdentificationValidation.TabIndex = 0
        ' 
        ' TableLayoutPanelIdentificationLink
        ' 
        Me.TableLayoutPanelIdentificationLink.AutoSize = True
        Me.TableLayoutPanelIdentificationLink.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanelIdentificationLink.ColumnCount = 2
        Me.TableLayoutPanelIdentificationOptions.SetColumnSpan(Me.TableLayoutPanelIdentificationLink, 3)
        Me.TableLayoutPanelIdentificationLink.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100F))
        Me.TableLayoutPanelIdentificationLink.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 29F))
        ' The button is added before the text box here, but the cell arguments still put the text
        ' box in column 0 and the button in column 1, as in the Callback Number link panel.
        Me.TableLayoutPanelIdentificationLink.Controls.Add(Me.ButtonBuildIdentificationLink, 1, 0)
        Me.TableLayoutPanelIdentificationLink.Controls.Add(Me.TextBoxIdentificationLink, 0, 0)
        Me.TableLayoutPanelIdentificationLink.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelIdentificationLink.Location = New System.Drawing.Point(78, 52)
        Me.TableLayoutPanelIdentificationLink.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanelIdentificationLink.Name = "TableLayoutPanelIdentificationLink"
        Me.TableLayoutPanelIdentificationLink.RowCount = 1
        Me.TableLayoutPanelIdentificationLink.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100F))
        Me.TableLayoutPanelIdentificationLink.Size = New System.Drawing.Size(362, 26)
        Me.TableLayoutPanelIdentificationLink.TabIndex = 9
        ' 
        ' ButtonBuildIdentificationLink
        ' 
        Me.ButtonBuildIdentificationLink.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ButtonBuildIdentificationLink.Image = My.Resources.Resources.Ellipsis_16x16
        Me.ButtonBuildIdentificationLink.Location = New System.Drawing.Point(336, 3)
        Me.ButtonBuildIdentificationLink.Name = "ButtonBuildIdentificationLink"
        Me.ButtonBuildIdentificationLink.Size = New System.Drawing.Size(20, 20)
        Me.ButtonBuildIdentificationLink.TabIndex = 1
        Me.ButtonBuildIdentificationLink.UseVisualStyleBackColor = True
        ' Hidden at start like the Callback Number build button; the 29-pixel column stays
        ' reserved.
        Me.ButtonBuildIdentificationLink.Visible = False
        ' 
        ' TextBoxIdentificationLink
        ' 
        Me.TextBoxIdentificationLink.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBoxIdentificationLink.Location = New System.Drawing.Point(3, 3)
        Me.TextBoxIdentificationLink.Name = "TextBoxIdentificationLink"
        Me.TextBoxIdentificationLink.Size = New System.Drawing.Size(327, 20)
        Me.TextBoxIdentificationLink.TabIndex = 0
        ' 
        ' LabelIdentificationDigitCount
        ' 
        Me.LabelIdentificationDigitCount.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LabelIdentificationDigitCount.AutoSize = True
        Me.LabelIdentificationDigitCount.Location = New System.Drawing.Point(3, 32)
        Me.LabelIdentificationDigitCount.Name = "LabelIdentificationDigitCount"
        Me.LabelIdentificationDigitCount.Size = New System.Drawing.Size(59, 13)
        Me.LabelIdentificationDigitCount.TabIndex = 4
        Me.LabelIdentificationDigitCount.Text = "Digit Count"
        Me.LabelIdentificationDigitCount.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        ' 
        ' NumericUpDownIdentificationDigitCount
        ' 
        Me.NumericUpDownIdentificationDigitCount.Anchor = System.Windows.Forms.AnchorStyles.Left
        ' With no range set, the default 0 to 100 applies here too; X 81 aligns it with the
        ' Enabled check box above.
        Me.NumericUpDownIdentificationDigitCount.Location = New System.Drawing.Point(81, 29)
        Me.NumericUpDownIdentificationDigitCount.Name = "NumericUpDownIdentificationDigitCount"
        Me.NumericUpDownIdentificationDigitCount.Size = New System.Drawing.Size(74, 20)
        Me.NumericUpDownIdentificationDigitCount.TabIndex = 5
        ' 
        ' CheckBoxIdentificationConfirm
        ' 
        Me.CheckBoxIdentificationConfirm.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.CheckBoxIdentificationConfirm.AutoSize = True
        Me.CheckBoxIdentificationConfirm.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CheckBoxIdentificationConfirm.Location = New System.Drawing.Point(334, 6)
        Me.CheckBoxIdentificationConfirm.Name = "CheckBoxIdentificationConfirm"
        ' AutoSize decides the final size; the height argument is the same constant used for every
        ' check box in this method.
        Me.CheckBoxIdentificationConfirm.Size = New System.Drawing.Size(15, LAST_SPEECH_SETTING_COLUMN_INDEX)
        Me.CheckBoxIdentificationConfirm.TabIndex = 3
        Me.CheckBoxIdentificationConfirm.UseVisualStyleBackColor = True
        ' 
        ' LabelInputIdentificationOptionsSizing
        ' 
        Me.LabelInputIdentificationOptionsSizing.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LabelInputIdentificationOptionsSizing.AutoSize = True
        ' Y 104 = 4 x 26, the top of the zero-height row 4, where this label widens column 0 to
        ' 78.
        Me.LabelInputIdentificationOptionsSizing.Location = New System.Drawing.Point(3, 104)
        Me.LabelInputIdentificationOptionsSizing.Name = "LabelInputIdentificationOptionsSizing"
        Me.LabelInputIdentificationOptionsSizing.Size = New System.Drawing.Size(72, 1)
        Me.LabelInputIdentificationOptionsSizing.TabIndex = 12
        Me.LabelInputIdentificationOptionsSizing.Text = "Digits Method"
        Me.LabelInputIdentificationOptionsSizing.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        ' 
        ' LabelIdentificationValidation
        ' 
        Me.LabelIdentificationValidation.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LabelIdentificationValidation.AutoSize = True
        Me.LabelIdentificationValidation.Location = New System.Drawing.Point(3, 84)
        Me.LabelIdentificationValidation.Name = "LabelIdentificationValidation"
        Me.LabelIdentificationValidation.Size = New System.Drawing.Size(53, 13)
        Me.LabelIdentificationValidation.TabIndex = 10
        Me.LabelIdentificationValidation.Text = "Validation"
        Me.LabelIdentificationValidation.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        ' 
        ' LabelIdentificationLink
        ' 
        Me.LabelIdentificationLink.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LabelIdentificationLink.AutoSize = True
        Me.LabelIdentificationLink.Location = New System.Drawing.Point(3, 58)
        Me.LabelIdentificationLink.Name = "LabelIdentificationLink"
        Me.LabelIdentificationLink.Size = New System.Drawing.Size(27, 13)
        Me.LabelIdentificationLink.TabIndex = 8
        Me.LabelIdentificationLink.Text = "Link"
        Me.LabelIdentificationLink.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        ' 
        ' ComboBoxIdentificationDigitsMethod
        ' 
        Me.ComboBoxIdentificationDigitsMethod.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ComboBoxIdentificationDigitsMethod.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxIdentificationDigitsMethod.FormattingEnabled = True
        ' X 334 and the 74-pixel width match the Callback Number Digits Method list, so both lists
        ' line up in column 3.
        Me.ComboBoxIdentificationDigitsMethod.Location = New System.Drawing.Point(334, 29)
        Me.ComboBoxIdentificationDigitsMethod.Name = "ComboBoxIdentificationDigitsMethod"
        Me.ComboBoxIdentificationDigitsMethod.Size = New System.Drawing.Size(74, 21)
        Me.ComboBoxIdentificationDigitsMethod.TabIndex = 7
        ' 
        ' LabelIdentificationDigitsMethod
        ' 
        Me.LabelIdentificationDigitsMethod.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LabelIdentificationDigitsMethod.AutoSize = True
        Me.LabelIdentificationDigitsMethod.Location = New System.Drawing.Point(239, 32)
        Me.LabelIdentificationDigitsMethod.Name = "LabelIdentificationDigitsMethod"
        Me.LabelIdentificationDigitsMethod.Size = New System.Drawing.Size(72, 13)
        Me.LabelIdentificationDigitsMethod.TabIndex = 6
        Me.LabelIdentificationDigitsMethod.Text = "Digits Method"
        Me.LabelIdentificationDigitsMethod.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        ' 
        ' TableLayoutPanelIdentificationEnabled
        ' 
        Me.TableLayoutPanelIdentificationEnabled.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.TableLayoutPanelIdentificationEnabled.AutoSize = True
        Me.TableLayoutPanelIdentificationEnabled.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanelIdentificationEnabled.ColumnCount = 2
        Me.TableLayoutPanelIdentificationEnabled.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanelIdentificationEnabled.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanelIdentificationEnabled.Controls.Add(Me.LabelIdentificationEnabled, 0, 0)
        Me.TableLayoutPanelIdentificationEnabled.Controls.Add(Me.CheckBoxIdentificationEnabled, 1, 0)
        Me.TableLayoutPanelIdentificationEnabled.Controls.Add(Me.LabelInputIdentificationSizing, 0, 1)
        Me.TableLayoutPanelIdentificationEnabled.Location = New System.Drawing.Point(3, 3)
        ' A left margin of 3 and no top margin, as in the Selection Enabled panel; the 20-pixel
        ' panel is centred in row 0's 26 pixels at Y 3.
        Me.TableLayoutPanelIdentificationEnabled.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.TableLayoutPanelIdentificationEnabled.Name = "TableLayoutPanelIdentificationEnabled"
        Me.TableLayoutPanelIdentificationEnabled.RowCount = 2
        Me.TableLayoutPanelIdentificationEnabled.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelIdentificationEnabled.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 0F))
        Me.TableLayoutPanelIdentificationEnabled.Size = New System.Drawing.Size(99, 20)
        Me.TableLayoutPanelIdentificationEnabled.TabIndex = 0
        ' 
        ' LabelIdentificationEnabled
        ' 
        Me.LabelIdentificationEnabled.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LabelIdentificationEnabled.AutoSize = True
        Me.LabelIdentificationEnabled.Location = New System.Drawing.Point(3, 3)
        Me.LabelIdentificationEnabled.Name = "LabelIdentificationEnabled"
        Me.LabelIdentificationEnabled.Size = New System.Drawing.Size(46, 13)
        Me.LabelIdentificationEnabled.TabIndex = 0
        Me.LabelIdentificationEnabled.Text = "Enabled"
        Me.LabelIdentificationEnabled.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        ' 
        ' CheckBoxIdentificationEnabled
        ' 
        Me.CheckBoxIdentificationEnabled.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.CheckBoxIdentificationEnabled.AutoSize = True
        Me.CheckBoxIdentificationEnabled.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CheckBoxIdentificationEnabled.Location = New System.Drawing.Point(81, 3)
        Me.CheckBoxIdentificationEnabled.Name = "CheckBoxIdentificationEnabled"
        ' AutoSize sets the final size, as for the other check boxes.
        Me.CheckBoxIdentificationEnabled.Size = New System.Drawing.Size(15, LAST_SPEECH_SETTING_COLUMN_INDEX)
        Me.CheckBoxIdentificationEnabled.TabIndex = 1
        Me.CheckBoxIdentificationEnabled.UseVisualStyleBackColor = True
        ' 
        ' LabelInputIdentificationSizing
        ' 
        Me.LabelInputIdentificationSizing.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LabelInputIdentificationSizing.AutoSize = True
        ' Y 20 is the start of the zero-height row 1; the label widens column 0 to 78, so the
        ' check box lands at X 81.
        Me.LabelInputIdentificationSizing.Location = New System.Drawing.Point(3, 20)
        Me.LabelInputIdentificationSizing.Name = "LabelInputIdentificationSizing"
        Me.LabelInputIdentificationSizing.Size = New System.Drawing.Size(72, 1)
        Me.LabelInputIdentificationSizing.TabIndex = 2
        Me.LabelInputIdentificationSizing.Text = "Digits Method"
        Me.LabelInputIdentificationSizing.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        ' Layout resumes in the same order the containers were suspended, outermost first.
        ' ResumeLayout(False) releases the suspension without laying out at once, and the
        ' PerformLayout call after each one does the layout.
        Me.TableLayoutPanelStandardInput.ResumeLayout(False)
        Me.TableLayoutPanelStandardInput.PerformLayout()
        Me.GroupBoxInputSelection.ResumeLayout(False)
        Me.GroupBoxInputSelection.PerformLayout()
        Me.TableLayoutPanelSelection.ResumeLayout(False)
        Me.TableLayoutPanelSelection.PerformLayout()
        Me.TableLayoutPanelSelectionOptions.ResumeLayout(False)
        Me.TableLayoutPanelSelectionOptions.PerformLayout()
        Me.TableLayoutPanelInputSelectionOptionsSizing.ResumeLayout(False)
        Me.TableLayoutPanelInputSelectionOptionsSizing.PerformLayout()
        Me.GroupBoxInputSelectionChoices.ResumeLayout(False)
        Me.GroupBoxInputSelectionChoices.PerformLayout()
        Me.PanelInputSelectionChoices.ResumeLayout(False)
        Me.PanelInputSelectionChoices.PerformLayout()
        ' EndInit completes the grid initialisation deferred by BeginInit, after its panel has
        ' resumed layout.
        CType(Me.DataGridViewInputSelectionChoices, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanelSelectionPrompt.ResumeLayout(False)
        Me.TableLayoutPanelSelectionPrompt.PerformLayout()
        Me.TableLayoutPanelSelectionEnabled.ResumeLayout(False)
        Me.TableLayoutPanelSelectionEnabled.PerformLayout()
        Me.GroupBoxInputCallbackNumber.ResumeLayout(False)
        Me.GroupBoxInputCallbackNumber.PerformLayout()
        Me.TableLayoutPanelCallbackNumber.ResumeLayout(False)
        Me.TableLayoutPanelCallbackNumber.PerformLayout()
        Me.TableLayoutPanelCallbackOptions.ResumeLayout(False)
        Me.TableLayoutPanelCallbackOptions.PerformLayout()
        Me.GroupBoxOfferCallingParty.ResumeLayout(False)
        Me.GroupBoxOfferCallingParty.PerformLayout()
        Me.TableLayoutPanelOfferCallingParty.ResumeLayout(False)
        Me.TableLayoutPanelOfferCallingParty.PerformLayout()
        Me.TableLayoutPanelOfferCallingPartyEnabled.ResumeLayout(False)
        Me.TableLayoutPanelOfferCallingPartyEnabled.PerformLayout()
        Me.TableLayoutPanelOfferCallingPartyPreface.ResumeLayout(False)
        Me.TableLayoutPanelOfferCallingPartyPreface.PerformLayout()
        Me.TableLayoutPanelOfferCallingPartyPrompt.ResumeLayout(False)
        Me.TableLayoutPanelOfferCallingPartyPrompt.PerformLayout()
        Me.TableLayoutPanelCallbackNumberValidation.ResumeLayout(False)
        Me.TableLayoutPanelCallbackNumberValidation.PerformLayout()
        Me.TableLayoutPanelCallbackLink.ResumeLayout(False)
        Me.TableLayoutPanelCallbackLink.PerformLayout()
        Me.TableLayoutPanelCallbackNumberPrompt.ResumeLayout(False)
        Me.TableLayoutPanelCallbackNumberPrompt.PerformLayout()
        ' EndInit lets the spinner run the checks deferred by BeginInit now that all its
        ' properties are set.
        CType(Me.NumericUpDownCallbackNumberDigitCount, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanelCallbackEnabled.ResumeLayout(False)
        Me.TableLayoutPanelCallbackEnabled.PerformLayout()
        Me.GroupBoxInputIdentification.ResumeLayout(False)
        Me.GroupBoxInputIdentification.PerformLayout()
        Me.TableLayoutPanelIdentification.ResumeLayout(False)
        Me.TableLayoutPanelIdentification.PerformLayout()
        Me.TableLayoutPanelIdentificationOptions.ResumeLayout(False)
        Me.TableLayoutPanelIdentificationOptions.PerformLayout()
        Me.TableLayoutPanelIdentificationPrompt.ResumeLayout(False)
        Me.TableLayoutPanelIdentificationPrompt.PerformLayout()
        Me.TableLayoutPanelIdentificationValidation.ResumeLayout(False)
        Me.TableLayoutPanelIdentificationValidation.PerformLayout()
        Me.TableLayoutPanelIdentificationLink.ResumeLayout(False)
        Me.TableLayoutPanelIdentificationLink.PerformLayout()
        CType(Me.NumericUpDownIdentificationDigitCount, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanelIdentificationEnabled.ResumeLayout(False)
        Me.TableLayoutPanelIdentificationEnabled.PerformLayout()
        ' True tells the caller that this call built the controls and attached them to the tab
        ' page.
        Return True
    End Function

End Class
