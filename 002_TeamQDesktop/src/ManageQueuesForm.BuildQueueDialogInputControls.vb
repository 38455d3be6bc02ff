Partial Public Class ManageQueuesForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds every control of the queue dialog settings page and places it on TabPageQueueDialog.
    ''' It returns True when the controls were built and False when TableLayoutPanelQueueDialog
    ''' already exists, so repeated calls never add a second set. TabPageQueueDialog is not created
    ''' in this method and must already exist, or the first Controls.Add on it throws
    ''' NullReferenceException.
    ''' </summary>
    Private Function prvCreateQueueDialogInputControls() As Boolean

        ' This is the only guard against building twice. Any new control added below is covered by
        ' it only if it is created after this check.
        If TableLayoutPanelQueueDialog IsNot Nothing Then Return False
        ' The outer panel is assigned before any other control. From this line on, a later call
        ' returns False even if an exception stops this call partway through.
        Me.TableLayoutPanelQueueDialog = New System.Windows.Forms.TableLayoutPanel()
        ' Each New here only builds a control object and stores it in a form field. None of them
        ' is shown until it is added to a parent further down. Until this method has run, each of
        ' these fields is Nothing, so any code that reads them has to run after it. The order of
        ' these lines has no effect on layout; only the Controls.Add calls and their cell
        ' arguments decide placement.
        Me.TableLayoutPanelMaxWaitAction = New System.Windows.Forms.TableLayoutPanel()
        Me.LabelMaxWaitAction = New System.Windows.Forms.Label()
        Me.ComboBoxMaxWaitAction = New System.Windows.Forms.ComboBox()
        Me.TableLayoutPanelAudioLengthTimeout = New System.Windows.Forms.TableLayoutPanel()
        Me.LabelAudioLengthTimeout = New System.Windows.Forms.Label()
        Me.CheckBoxAudioLengthTimeout = New System.Windows.Forms.CheckBox()
        ' The Timeout Menu group and the Initial Menu group created further down are built the
        ' same way. Each is a group box holding one table with a zero-height sizing row, labelled
        ' rows for Enabled, Prompt, Play Position, Play Wait Time and Queue on Timeout, and an
        ' options panel with four check boxes. A layout change made to one menu usually has to be
        ' repeated in the other, or their columns stop lining up.
        Me.GroupBoxHoldingMenu = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanelHoldingMenu = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanelHoldingMenuSizing = New System.Windows.Forms.TableLayoutPanel()
        Me.LabelHoldingMenuSizing = New System.Windows.Forms.Label()
        Me.TableLayoutPanelHoldingMenuPlayASA = New System.Windows.Forms.TableLayoutPanel()
        Me.LabelHoldingMenuPlayASA = New System.Windows.Forms.Label()
        Me.CheckBoxHoldingMenuPlayASA = New System.Windows.Forms.CheckBox()
        Me.TableLayoutPanelHoldingMenuPrompt = New System.Windows.Forms.TableLayoutPanel()
        Me.LabelHoldingMenuPrompt = New System.Windows.Forms.Label()
        Me.ButtonSelectHoldingMenuPrompt = New System.Windows.Forms.Button()
        Me.TextBoxHoldingMenuPrompt = New System.Windows.Forms.TextBox()
        Me.TableLayoutPanelHoldingMenuEnabled = New System.Windows.Forms.TableLayoutPanel()
        Me.LabelHoldingMenuEnabled = New System.Windows.Forms.Label()
        Me.CheckBoxHoldingMenuEnabled = New System.Windows.Forms.CheckBox()
        Me.TableLayoutPanelHoldingMenuPlayPosition = New System.Windows.Forms.TableLayoutPanel()
        Me.LabelHoldingMenuPlayPosition = New System.Windows.Forms.Label()
        Me.CheckBoxHoldingMenuPlayPosition = New System.Windows.Forms.CheckBox()
        ' The options group box does not go straight into a table cell. It sits inside this Panel,
        ' and the Panel takes the cell, so the row span set later applies to the Panel while the
        ' group box docks inside it.
        Me.PanelHoldingMenuOptions = New System.Windows.Forms.Panel()
        Me.GroupBoxHoldingMenuOptions = New System.Windows.Forms.GroupBox()
        Me.CheckBoxHoldingMenuOptionExit = New System.Windows.Forms.CheckBox()
        Me.CheckBoxHoldingMenuOptionCallback = New System.Windows.Forms.CheckBox()
        Me.CheckBoxHoldingMenuOptionMessage = New System.Windows.Forms.CheckBox()
        Me.CheckBoxHoldingMenuOptionQueue = New System.Windows.Forms.CheckBox()
        Me.TableLayoutPanelHoldingMenuQueueOnTimeout = New System.Windows.Forms.TableLayoutPanel()
        Me.LabelHoldingMenuQueueOnTimeout = New System.Windows.Forms.Label()
        Me.CheckBoxHoldingMenuQueueOnTimeout = New System.Windows.Forms.CheckBox()
        ' The row panel, label and NumericUpDown created here are placed only in the timeout menu
        ' table.
        Me.TableLayoutPanelPromptCount = New System.Windows.Forms.TableLayoutPanel()
        Me.LabelPromptCount = New System.Windows.Forms.Label()
        Me.NumericUpDownPromptCount = New System.Windows.Forms.NumericUpDown()
        Me.TableLayoutPanelGreetingPhrase = New System.Windows.Forms.TableLayoutPanel()
        Me.LabelGreetingPhrase = New System.Windows.Forms.Label()
        Me.ButtonSelectGreetingPhrase = New System.Windows.Forms.Button()
        Me.TextBoxGreetingPhrase = New System.Windows.Forms.TextBox()
        ' From here to the Queue on Timeout controls, the initial menu repeats the timeout menu's
        ' controls one for one, with InitialMenu in each name where the other has HoldingMenu.
        Me.GroupBoxInitialMenu = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanelInitialMenu = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanelInitialMenuSizing = New System.Windows.Forms.TableLayoutPanel()
        Me.LabelInitialMenuSizing = New System.Windows.Forms.Label()
        Me.TableLayoutPanelInitialMenuPlayASA = New System.Windows.Forms.TableLayoutPanel()
        Me.LabelInitialMenuPlayASA = New System.Windows.Forms.Label()
        Me.CheckBoxInitialMenuPlayASA = New System.Windows.Forms.CheckBox()
        Me.TableLayoutPanelInitialMenuPrompt = New System.Windows.Forms.TableLayoutPanel()
        Me.LabelInitialMenuPrompt = New System.Windows.Forms.Label()
        Me.ButtonSelectInitialMenuPrompt = New System.Windows.Forms.Button()
        Me.TextBoxInitialMenuPrompt = New System.Windows.Forms.TextBox()
        Me.TableLayoutPanelInitialMenuEnabled = New System.Windows.Forms.TableLayoutPanel()
        Me.LabelInitialMenuEnabled = New System.Windows.Forms.Label()
        Me.CheckBoxInitialMenuEnabled = New System.Windows.Forms.CheckBox()
        Me.TableLayoutPanelInitialMenuPlayPosition = New System.Windows.Forms.TableLayoutPanel()
        Me.LabelInitialMenuPlayPosition = New System.Windows.Forms.Label()
        Me.CheckBoxInitialMenuPlayPosition = New System.Windows.Forms.CheckBox()
        Me.PanelInitialMenuOptions = New System.Windows.Forms.Panel()
        Me.GroupBoxInitialMenuOptions = New System.Windows.Forms.GroupBox()
        Me.CheckBoxInitialMenuOptionExit = New System.Windows.Forms.CheckBox()
        Me.CheckBoxInitialMenuOptionCallback = New System.Windows.Forms.CheckBox()
        Me.CheckBoxInitialMenuOptionMessage = New System.Windows.Forms.CheckBox()
        Me.CheckBoxInitialMenuOptionQueue = New System.Windows.Forms.CheckBox()
        Me.TableLayoutPanelInitialMenuQueueOnTimeout = New System.Windows.Forms.TableLayoutPanel()
        Me.LabelInitialMenuQueueOnTimeout = New System.Windows.Forms.Label()
        Me.CheckBoxInitialMenuQueueOnTimeout = New System.Windows.Forms.CheckBox()
        ' The notice row uses the same label, text box and browse button layout as the greeting
        ' row and the two menu Prompt rows.
        Me.TableLayoutPanelNoticePhrase = New System.Windows.Forms.TableLayoutPanel()
        Me.LabelNoticePhrase = New System.Windows.Forms.Label()
        Me.ButtonSelectNoticePhrase = New System.Windows.Forms.Button()
        Me.TextBoxNoticePhrase = New System.Windows.Forms.TextBox()
        ' The two Prevent Interrupt check boxes and the three parameter text boxes are not wrapped
        ' in row panels. They go straight into column 1 of the outer table, so each one is aligned
        ' only by its own Anchor within a 32 px row.
        Me.CheckBoxGreetingPhraseNoDialOver = New System.Windows.Forms.CheckBox()
        Me.CheckBoxNoticePhraseNoDialOver = New System.Windows.Forms.CheckBox()
        Me.TableLayoutPanelPromptInterval = New System.Windows.Forms.TableLayoutPanel()
        Me.LabelPromptInterval = New System.Windows.Forms.Label()
        Me.NumericUpDownPromptInterval = New System.Windows.Forms.NumericUpDown()
        Me.TableLayoutPanelNoAgentsAction = New System.Windows.Forms.TableLayoutPanel()
        Me.LabelNoAgentsAction = New System.Windows.Forms.Label()
        Me.ComboBoxNoAgentsAction = New System.Windows.Forms.ComboBox()
        Me.TextBoxNoAgentsActionParameter = New System.Windows.Forms.TextBox()
        Me.TextBoxMaxWaitActionParameter = New System.Windows.Forms.TextBox()
        ' This sizing panel and its label only give column 0 of the outer table a width. They sit
        ' in the zero-height row 8 and show nothing.
        Me.TableLayoutPanelQueueDialogSizing = New System.Windows.Forms.TableLayoutPanel()
        Me.LabelQueueDialogSizing = New System.Windows.Forms.Label()
        Me.TextBoxMaxCallsActionParameter = New System.Windows.Forms.TextBox()
        Me.TableLayoutPanelMaxCallsAction = New System.Windows.Forms.TableLayoutPanel()
        Me.LabelMaxCallsAction = New System.Windows.Forms.Label()
        Me.ComboBoxMaxCallsAction = New System.Windows.Forms.ComboBox()
        ' Every container is suspended before children and properties are set, so the tables do
        ' not lay out again on each Add and each change. Each SuspendLayout here has a matching
        ' ResumeLayout at the end of the method. A new container added to this page needs both
        ' calls, or it stays suspended and never arranges its children.
        Me.TableLayoutPanelQueueDialog.SuspendLayout()
        ' SuspendLayout acts only on the control it is called on. Suspending the outer table does
        ' not stop the nested row panels from laying themselves out, so each nested container gets
        ' its own call here.
        Me.TableLayoutPanelMaxWaitAction.SuspendLayout()
        Me.TableLayoutPanelMaxCallsAction.SuspendLayout()
        Me.TableLayoutPanelAudioLengthTimeout.SuspendLayout()
        ' Group boxes and the plain options panels are suspended as well, because each of them
        ' docks a child that would otherwise be laid out again on every property set.
        Me.GroupBoxHoldingMenu.SuspendLayout()
        Me.TableLayoutPanelHoldingMenu.SuspendLayout()
        Me.TableLayoutPanelHoldingMenuSizing.SuspendLayout()
        Me.TableLayoutPanelHoldingMenuPlayASA.SuspendLayout()
        Me.TableLayoutPanelHoldingMenuPrompt.SuspendLayout()
        Me.TableLayoutPanelHoldingMenuEnabled.SuspendLayout()
        Me.TableLayoutPanelHoldingMenuPlayPosition.SuspendLayout()
        Me.TableLayoutPanelHoldingMenuQueueOnTimeout.SuspendLayout()
        Me.PanelHoldingMenuOptions.SuspendLayout()
        Me.GroupBoxHoldingMenuOptions.SuspendLayout()
        Me.TableLayoutPanelPromptCount.SuspendLayout()
        ' BeginInit holds back the NumericUpDown's checks of Value against Minimum and Maximum
        ' until EndInit, so those properties can be set in any order without Value being clamped
        ' early.
        CType(Me.NumericUpDownPromptCount, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanelGreetingPhrase.SuspendLayout()
        Me.GroupBoxInitialMenu.SuspendLayout()
        Me.TableLayoutPanelInitialMenu.SuspendLayout()
        Me.TableLayoutPanelInitialMenuSizing.SuspendLayout()
        Me.TableLayoutPanelInitialMenuPlayASA.SuspendLayout()
        Me.TableLayoutPanelInitialMenuPrompt.SuspendLayout()
        Me.TableLayoutPanelInitialMenuEnabled.SuspendLayout()
        Me.TableLayoutPanelInitialMenuPlayPosition.SuspendLayout()
        Me.TableLayoutPanelInitialMenuQueueOnTimeout.SuspendLayout()
        Me.PanelInitialMenuOptions.SuspendLayout()
        Me.GroupBoxInitialMenuOptions.SuspendLayout()
        Me.TableLayoutPanelNoticePhrase.SuspendLayout()
        Me.TableLayoutPanelPromptInterval.SuspendLayout()
        ' The interval spinner gets the same BeginInit treatment as the Menu Iterations spinner.
        ' Its matching EndInit comes near the end of the method, after its row panel resumes.
        CType(Me.NumericUpDownPromptInterval, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanelNoAgentsAction.SuspendLayout()
        ' Only containers and the two NumericUpDown controls are prepared in this list. Labels,
        ' text boxes, buttons, combo boxes and check boxes hold no children to arrange, so they
        ' have no matching resume calls.
        Me.TableLayoutPanelQueueDialogSizing.SuspendLayout()
        '
        'TabPageQueueDialog
        '
        Me.TabPageQueueDialog.Controls.Add(Me.TableLayoutPanelQueueDialog)
        '
        'TableLayoutPanelQueueDialog
        '
        Me.TableLayoutPanelQueueDialog.AutoScroll = True
        ' With Dock Fill the panel takes the tab page's size. AutoScroll adds scroll bars when the
        ' rows below need more height than the tab page gives.
        Me.TableLayoutPanelQueueDialog.AutoSize = True
        ' GrowAndShrink lets the panel's preferred size fall as well as rise when a row's content
        ' changes, instead of only ever growing.
        Me.TableLayoutPanelQueueDialog.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        ' The three column styles are all auto-size, so each column is as wide as its widest
        ' control. Column 0 holds the labelled rows and column 1 holds the parameter boxes and
        ' extra check boxes.
        Me.TableLayoutPanelQueueDialog.ColumnCount = 3
        ' A ColumnStyle made with no arguments has SizeType AutoSize, so these three columns are
        ' measured from their contents.
        Me.TableLayoutPanelQueueDialog.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanelQueueDialog.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        ' No control is added to column 2, and the two group boxes span only columns 0 and 1. This
        ' auto-size column therefore measures to zero width, and the 30 px of right padding lies
        ' directly after column 1.
        Me.TableLayoutPanelQueueDialog.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        ' Cell map as (column, row): row 0 greeting, row 1 notice, row 2 no agents action, row 3
        ' max wait action, row 4 max calls action, row 5 timeout interval, row 6 initial menu, row
        ' 7 timeout menu, row 8 sizing panel. Moving a control to another row also moves it under
        ' a different row style.
        Me.TableLayoutPanelQueueDialog.Controls.Add(Me.TableLayoutPanelMaxWaitAction, 0, 3)
        ' The Use Audio Length pair shares row 5 with the Timeout Interval row and sits in the
        ' column to its right.
        Me.TableLayoutPanelQueueDialog.Controls.Add(Me.TableLayoutPanelAudioLengthTimeout, 1, 5)
        ' The timeout menu goes in row 7 and the initial menu in row 6. On screen the Initial Menu
        ' group therefore appears above the Timeout Menu group, whatever the order of these Add
        ' calls.
        Me.TableLayoutPanelQueueDialog.Controls.Add(Me.GroupBoxHoldingMenu, 0, 7)
        ' The greeting row is row 0, so it is the first thing on the page and starts right under
        ' the 3 px top padding.
        Me.TableLayoutPanelQueueDialog.Controls.Add(Me.TableLayoutPanelGreetingPhrase, 0, 0)
        Me.TableLayoutPanelQueueDialog.Controls.Add(Me.GroupBoxInitialMenu, 0, 6)
        Me.TableLayoutPanelQueueDialog.Controls.Add(Me.TableLayoutPanelNoticePhrase, 0, 1)
        ' Column 1 holds controls that belong to the row on their left: the Prevent Interrupt
        ' boxes in rows 0 and 1, the action parameter boxes in rows 2 to 4, and the Use Audio
        ' Length box in row 5.
        Me.TableLayoutPanelQueueDialog.Controls.Add(Me.CheckBoxGreetingPhraseNoDialOver, 1, 0)
        ' This check box has no row panel of its own. Its Left anchor centres it vertically in the
        ' 32 px row, as the labels are centred inside their row panels.
        Me.TableLayoutPanelQueueDialog.Controls.Add(Me.CheckBoxNoticePhraseNoDialOver, 1, 1)
        ' Row 5 is the last of the fixed 32 px rows before the auto-size menu rows.
        Me.TableLayoutPanelQueueDialog.Controls.Add(Me.TableLayoutPanelPromptInterval, 0, 5)
        Me.TableLayoutPanelQueueDialog.Controls.Add(Me.TableLayoutPanelNoAgentsAction, 0, 2)
        ' Column 1's left edge follows from column 0's width. A 230 px row panel plus its 6 px
        ' left and right margins makes column 0 230 + 6 + 6 = 242 px wide. The text box's default
        ' 3 px left margin then puts it at X 245, the value in its Location below.
        Me.TableLayoutPanelQueueDialog.Controls.Add(Me.TextBoxNoAgentsActionParameter, 1, 2)
        Me.TableLayoutPanelQueueDialog.Controls.Add(Me.TextBoxMaxWaitActionParameter, 1, 3)
        ' The sizing panel's cell is in row 8, which the style below gives no height.
        Me.TableLayoutPanelQueueDialog.Controls.Add(Me.TableLayoutPanelQueueDialogSizing, 0, 8)
        Me.TableLayoutPanelQueueDialog.Controls.Add(Me.TextBoxMaxCallsActionParameter, 1, 4)
        ' These Add calls are not in row order. Only the column and row arguments decide the cell,
        ' so the max calls row still lands in row 4, below max wait in row 3.
        Me.TableLayoutPanelQueueDialog.Controls.Add(Me.TableLayoutPanelMaxCallsAction, 0, 4)
        Me.TableLayoutPanelQueueDialog.Dock = System.Windows.Forms.DockStyle.Fill
        ' A TableLayoutPanel sets the Location of its children during layout. The Point values in
        ' this method are overwritten when layout runs, and only the cell passed to Controls.Add
        ' decides where a child sits.
        Me.TableLayoutPanelQueueDialog.Location = New System.Drawing.Point(3, 3)
        ' Name has no effect on layout. It is the key that Controls.Find matches on, so renaming a
        ' control here changes what such lookups find.
        Me.TableLayoutPanelQueueDialog.Name = "TableLayoutPanelQueueDialog"
        ' The padding keeps 3 px above the first row and 30 px clear to the right of the last
        ' column.
        Me.TableLayoutPanelQueueDialog.Padding = New System.Windows.Forms.Padding(0, 3, 30, 0)
        ' RowCount must agree with the ten RowStyles added below. Every row index used in
        ' Controls.Add above is less than 10.
        Me.TableLayoutPanelQueueDialog.RowCount = 10
        ' Rows 0 to 5 are fixed at 32 px each, so the single-line settings take 6 × 32 = 192 px
        ' before the menu group boxes begin. Making a row control taller than 32 px clips it
        ' instead of growing the row.
        Me.TableLayoutPanelQueueDialog.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 32.0!))
        ' Worked tops for the six fixed rows, counted from the 3 px top padding: 3, 35, 67, 99,
        ' 131 and 163. Row 6 therefore starts at Y 3 + 6 × 32 = 195.
        Me.TableLayoutPanelQueueDialog.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 32.0!))
        Me.TableLayoutPanelQueueDialog.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 32.0!))
        Me.TableLayoutPanelQueueDialog.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 32.0!))
        Me.TableLayoutPanelQueueDialog.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 32.0!))
        Me.TableLayoutPanelQueueDialog.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 32.0!))
        ' Rows 6 and 7 are auto-size so each menu group box can grow to the height of its own
        ' table.
        Me.TableLayoutPanelQueueDialog.RowStyles.Add(New System.Windows.Forms.RowStyle())
        ' Row 7 sizes itself to the timeout menu group. That group has one more 26 px row than the
        ' initial menu, so this row ends up taller than row 6.
        Me.TableLayoutPanelQueueDialog.RowStyles.Add(New System.Windows.Forms.RowStyle())
        ' Row 8 has zero height. Its control still counts toward the width of column 0 but uses no
        ' vertical space.
        Me.TableLayoutPanelQueueDialog.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 0.0!))
        ' This tenth style covers row 9. No control is placed in row 9, and an auto-size row with
        ' nothing in it takes no height, so this style only satisfies RowCount.
        Me.TableLayoutPanelQueueDialog.RowStyles.Add(New System.Windows.Forms.RowStyle())
        ' The stored 551 × 556 is never what the user sees, because docking overwrites it on the
        ' first layout pass.
        Me.TableLayoutPanelQueueDialog.Size = New System.Drawing.Size(551, 556)
        ' The TabIndex values on this page run 0 to 13 across each row from left to right and then
        ' down, so Tab follows the visual order. A control inserted between rows needs the numbers
        ' after it shifted.
        Me.TableLayoutPanelQueueDialog.TabIndex = 0
        '
        'TableLayoutPanelMaxWaitAction
        '
        Me.TableLayoutPanelMaxWaitAction.AutoSize = True
        ' With AutoSize on, the row panel reports a preferred width equal to its label's width
        ' plus the 129 px input column. The auto-size column 0 of the outer table is measured from
        ' that preferred width.
        Me.TableLayoutPanelMaxWaitAction.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        ' Each labelled row uses the same two columns: a 100 percent column for the label and a
        ' fixed 129 px column for the input. Because the input column has the same width in every
        ' row, all inputs line up vertically.
        Me.TableLayoutPanelMaxWaitAction.ColumnCount = 2
        ' This is the label column. Because the input column is fixed, any difference in label
        ' length shows up in this column alone.
        Me.TableLayoutPanelMaxWaitAction.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        ' 129 px is the input column width used by every labelled row on the page. The
        ' three-column prompt rows split it as 100 + 29.
        Me.TableLayoutPanelMaxWaitAction.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 129.0!))
        ' The label goes in column 0 and the combo box in column 1 of the single row.
        Me.TableLayoutPanelMaxWaitAction.Controls.Add(Me.LabelMaxWaitAction, 0, 0)
        Me.TableLayoutPanelMaxWaitAction.Controls.Add(Me.ComboBoxMaxWaitAction, 1, 0)
        ' Dock Fill stretches the row panel to the width of its cell. The percent column takes up
        ' the extra width, which pushes the fixed input column to the same right edge as the other
        ' rows.
        Me.TableLayoutPanelMaxWaitAction.Dock = System.Windows.Forms.DockStyle.Fill
        ' X 6 is the panel's 6 px left margin measured from the table's left edge, because the
        ' outer table has no left padding.
        Me.TableLayoutPanelMaxWaitAction.Location = New System.Drawing.Point(6, 99)
        ' A 6 px margin on the left and right and none on the top or bottom, so the panel fills
        ' the full 32 px row height.
        Me.TableLayoutPanelMaxWaitAction.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        ' A width floor of 200 px keeps the label column from collapsing when column 0 is measured
        ' narrow.
        Me.TableLayoutPanelMaxWaitAction.MinimumSize = New System.Drawing.Size(200, 0)
        Me.TableLayoutPanelMaxWaitAction.Name = "TableLayoutPanelMaxWaitAction"
        ' A single row holds the label and the combo box side by side.
        Me.TableLayoutPanelMaxWaitAction.RowCount = 1
        ' One 100 percent row fills the panel's height. With zero top and bottom margins and Dock
        ' Fill in a 32 px row, that row is 32 px tall, and the label and combo box are centred
        ' against that height.
        Me.TableLayoutPanelMaxWaitAction.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        ' At this stored width of 225, the label column is 225 − 129 = 96 px, so the combo box's X
        ' of 99 below is 96 plus its 3 px left margin. The other rows store 230, which gives 101 +
        ' 3 = 104.
        Me.TableLayoutPanelMaxWaitAction.Size = New System.Drawing.Size(225, 32)
        ' TabIndex 6 comes after the No Agents parameter box at 5 and before the Max Wait
        ' parameter box at 7, so Tab goes across this row and then on to its parameter.
        Me.TableLayoutPanelMaxWaitAction.TabIndex = 6
        '
        'LabelMaxWaitAction
        '
        Me.LabelMaxWaitAction.Anchor = System.Windows.Forms.AnchorStyles.Left
        ' Anchored only to the left, a control in a table cell is centred vertically. This puts
        ' the 13 px label in the middle of the 32 px row with no margin arithmetic.
        Me.LabelMaxWaitAction.AutoSize = True
        ' Worked centring: a 13 px label in a 32 px row leaves (32 − 13) / 2 = 9.5 px above it,
        ' stored as 9. X 3 is the label's default 3 px left margin.
        Me.LabelMaxWaitAction.Location = New System.Drawing.Point(3, 9)
        Me.LabelMaxWaitAction.Name = "LabelMaxWaitAction"
        ' With AutoSize on, this 85 × 13 is recomputed from the text and font, so changing the
        ' Text changes the width without editing this line.
        Me.LabelMaxWaitAction.Size = New System.Drawing.Size(85, 13)
        Me.LabelMaxWaitAction.TabIndex = 0
        ' Column 0 is as wide as its widest row, and the sizing panel in row 8 already asks for a
        ' 95 px label. This 85 px label is narrower, so it does not widen the column. A label text
        ' measuring more than 95 px would widen column 0 and move every input on the top rows to
        ' the right.
        Me.LabelMaxWaitAction.Text = "Max Wait Action"
        ' With AutoSize on, the label is exactly as large as its text, so TextAlign has no visible
        ' effect. Vertical centring comes from the Anchor.
        Me.LabelMaxWaitAction.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ComboBoxMaxWaitAction
        '
        Me.ComboBoxMaxWaitAction.Anchor = System.Windows.Forms.AnchorStyles.Left
        ' DropDownList only accepts an entry from the Items list and does not let the user type
        ' text. With no items, SelectedIndex stays -1.
        Me.ComboBoxMaxWaitAction.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        ' FormattingEnabled makes the combo box apply its Format event and FormatString when it
        ' turns each item into display text. No items are added in this method, so the list stays
        ' empty until other code fills it.
        Me.ComboBoxMaxWaitAction.FormattingEnabled = True
        ' Worked centring: a 21 px combo box in a 32 px row gives (32 − 21) / 2 = 5.5, stored as
        ' 5.
        Me.ComboBoxMaxWaitAction.Location = New System.Drawing.Point(99, 5)
        Me.ComboBoxMaxWaitAction.Name = "ComboBoxMaxWaitAction"
        ' The 94 px width plus the default 3 px margins on each side makes 100 px. That leaves 29
        ' px of the 129 px input column empty on the right, the same space the browse buttons use
        ' in the prompt rows.
        Me.ComboBoxMaxWaitAction.Size = New System.Drawing.Size(94, 21)
        ' TabIndex values are counted within each container. This 1 only orders the combo box
        ' after the label inside its row panel, while the row panel's own TabIndex places the row
        ' on the page.
        Me.ComboBoxMaxWaitAction.TabIndex = 1
        '
        'TextBoxMaxCallsActionParameter
        '
        Me.TextBoxMaxCallsActionParameter.Anchor = System.Windows.Forms.AnchorStyles.Left
        ' The parameter box sits in column 1, row 4, beside the Max Calls Action row. Its Location
        ' is replaced by the table's layout.
        Me.TextBoxMaxCallsActionParameter.Location = New System.Drawing.Point(245, 137)
        Me.TextBoxMaxCallsActionParameter.Name = "TextBoxMaxCallsActionParameter"
        ' The 74 px width matches the other two parameter boxes. Worked centring: (32 − 20) / 2 =
        ' 6, and row 4 starts at 131, which gives the Y of 137 in the Location above.
        Me.TextBoxMaxCallsActionParameter.Size = New System.Drawing.Size(74, 20)
        ' TabIndex 9 follows the Max Calls row at 8 and comes before Timeout Interval at 10.
        Me.TextBoxMaxCallsActionParameter.TabIndex = 9
        '
        'TableLayoutPanelMaxCallsAction
        '
        Me.TableLayoutPanelMaxCallsAction.AutoSize = True
        Me.TableLayoutPanelMaxCallsAction.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        ' This row uses the same two-column split as the Max Wait Action row. A width change to
        ' the 129 px column has to be made in every row panel, or the inputs stop lining up.
        Me.TableLayoutPanelMaxCallsAction.ColumnCount = 2
        Me.TableLayoutPanelMaxCallsAction.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelMaxCallsAction.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 129.0!))
        Me.TableLayoutPanelMaxCallsAction.Controls.Add(Me.LabelMaxCallsAction, 0, 0)
        Me.TableLayoutPanelMaxCallsAction.Controls.Add(Me.ComboBoxMaxCallsAction, 1, 0)
        Me.TableLayoutPanelMaxCallsAction.Dock = System.Windows.Forms.DockStyle.Fill
        ' Row 4 top: 3 + 4 × 32 = 131.
        Me.TableLayoutPanelMaxCallsAction.Location = New System.Drawing.Point(6, 131)
        Me.TableLayoutPanelMaxCallsAction.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.TableLayoutPanelMaxCallsAction.MinimumSize = New System.Drawing.Size(200, 0)
        Me.TableLayoutPanelMaxCallsAction.Name = "TableLayoutPanelMaxCallsAction"
        Me.TableLayoutPanelMaxCallsAction.RowCount = 1
        Me.TableLayoutPanelMaxCallsAction.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        ' At 230 px the label column is 230 − 129 = 101 px, so the combo box below sits at X 101 +
        ' 3 = 104.
        Me.TableLayoutPanelMaxCallsAction.Size = New System.Drawing.Size(230, 32)
        ' TabIndex 8 puts this row after the Max Wait parameter box at 7.
        Me.TableLayoutPanelMaxCallsAction.TabIndex = 8
        '
        'LabelMaxCallsAction
        '
        Me.LabelMaxCallsAction.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LabelMaxCallsAction.AutoSize = True
        ' The same centring as the other 32 px rows: (32 − 13) / 2 rounds down to 9.
        Me.LabelMaxCallsAction.Location = New System.Drawing.Point(3, 9)
        Me.LabelMaxCallsAction.Name = "LabelMaxCallsAction"
        Me.LabelMaxCallsAction.Size = New System.Drawing.Size(85, 13)
        Me.LabelMaxCallsAction.TabIndex = 0
        Me.LabelMaxCallsAction.Text = "Max Calls Action"
        Me.LabelMaxCallsAction.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ComboBoxMaxCallsAction
        '
        Me.ComboBoxMaxCallsAction.Anchor = System.Windows.Forms.AnchorStyles.Left
        ' With DropDownList, a value can only be set by picking an item, or by setting
        ' SelectedIndex or SelectedItem in code.
        Me.ComboBoxMaxCallsAction.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxMaxCallsAction.FormattingEnabled = True
        ' X 104 is the 101 px label column plus the combo box's 3 px left margin.
        Me.ComboBoxMaxCallsAction.Location = New System.Drawing.Point(104, 5)
        Me.ComboBoxMaxCallsAction.Name = "ComboBoxMaxCallsAction"
        Me.ComboBoxMaxCallsAction.Size = New System.Drawing.Size(94, 21)
        Me.ComboBoxMaxCallsAction.TabIndex = 1
        '
        'TableLayoutPanelAudioLengthTimeout
        '
        Me.TableLayoutPanelAudioLengthTimeout.AutoSize = True
        ' GrowAndShrink lets this small panel take exactly the width of the check box plus its
        ' label.
        Me.TableLayoutPanelAudioLengthTimeout.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        ' This row reverses the usual order: the check box sits in column 0 and its label in
        ' column 1. The margins below close the gap between them so the pair reads as a single
        ' check box with text.
        Me.TableLayoutPanelAudioLengthTimeout.ColumnCount = 2
        ' Both columns are auto-size. Column 0 is as wide as the check box with its margins, and
        ' column 1 is as wide as the label with its margins.
        Me.TableLayoutPanelAudioLengthTimeout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanelAudioLengthTimeout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        ' The label is added to column 1 before the check box is added to column 0. The cell
        ' arguments, not the call order, put the check box on the left.
        Me.TableLayoutPanelAudioLengthTimeout.Controls.Add(Me.LabelAudioLengthTimeout, 1, 0)
        Me.TableLayoutPanelAudioLengthTimeout.Controls.Add(Me.CheckBoxAudioLengthTimeout, 0, 0)
        Me.TableLayoutPanelAudioLengthTimeout.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelAudioLengthTimeout.Location = New System.Drawing.Point(237, 131)
        ' A zero margin lets the inner panel fill its cell in row 5, column 1 of the outer table.
        Me.TableLayoutPanelAudioLengthTimeout.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanelAudioLengthTimeout.Name = "TableLayoutPanelAudioLengthTimeout"
        Me.TableLayoutPanelAudioLengthTimeout.RowCount = 1
        ' The single row fills the 32 px cell, so the check box and the label are each centred in
        ' it by their Left anchors.
        Me.TableLayoutPanelAudioLengthTimeout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelAudioLengthTimeout.Size = New System.Drawing.Size(144, 32)
        ' TabIndex 11 follows Timeout Interval at 10, the only other control in row 5.
        Me.TableLayoutPanelAudioLengthTimeout.TabIndex = 11
        '
        'LabelAudioLengthTimeout
        '
        Me.LabelAudioLengthTimeout.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LabelAudioLengthTimeout.AutoSize = True
        ' Worked X: the check box's 3 px left margin, its 15 px width and its 0 px right margin
        ' end at 18. This label's 1 px left margin then puts it at 19.
        Me.LabelAudioLengthTimeout.Location = New System.Drawing.Point(19, 9)
        ' A 1 px left margin against the check box's 0 px right margin leaves a 1 px gap between
        ' the glyph and the text.
        Me.LabelAudioLengthTimeout.Margin = New System.Windows.Forms.Padding(1, 3, 3, 3)
        Me.LabelAudioLengthTimeout.Name = "LabelAudioLengthTimeout"
        Me.LabelAudioLengthTimeout.Size = New System.Drawing.Size(92, 13)
        ' The label has TabIndex 1, after the check box at 0. A label takes no focus, so Tab
        ' within this panel lands only on the check box.
        Me.LabelAudioLengthTimeout.TabIndex = 1
        Me.LabelAudioLengthTimeout.Text = "Use Audio Length"
        Me.LabelAudioLengthTimeout.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CheckBoxAudioLengthTimeout
        '
        Me.CheckBoxAudioLengthTimeout.Anchor = System.Windows.Forms.AnchorStyles.Left
        ' No Text is set on this check box, so it shows only the glyph, and the label beside it
        ' carries the caption.
        Me.CheckBoxAudioLengthTimeout.AutoSize = True
        ' The check box has no text and is 15 px wide, so CheckAlign only affects where the glyph
        ' sits inside it.
        Me.CheckBoxAudioLengthTimeout.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CheckBoxAudioLengthTimeout.Location = New System.Drawing.Point(3, 9)
        ' The 0 px right margin is the check box's side of the tight pairing with the label.
        ' Restoring the default 3 px would open a 3 + 1 = 4 px gap.
        Me.CheckBoxAudioLengthTimeout.Margin = New System.Windows.Forms.Padding(3, 3, 0, 3)
        Me.CheckBoxAudioLengthTimeout.Name = "CheckBoxAudioLengthTimeout"
        Me.CheckBoxAudioLengthTimeout.Size = New System.Drawing.Size(15, LAST_SPEECH_SETTING_COLUMN_INDEX)
        Me.CheckBoxAudioLengthTimeout.TabIndex = 0
        ' UseVisualStyleBackColor makes the check box draw its background with the current visual
        ' style instead of a flat BackColor.
        Me.CheckBoxAudioLengthTimeout.UseVisualStyleBackColor = True
        '
        'GroupBoxHoldingMenu
        '
        Me.GroupBoxHoldingMenu.AutoSize = True
        ' GrowAndShrink lets the group box follow its inner table's size in both directions. When
        ' the table gains or loses a row, the box resizes with it.
        Me.GroupBoxHoldingMenu.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        ' Spanning columns 0 and 1 lets the menu group use both the label column and the parameter
        ' column width.
        Me.TableLayoutPanelQueueDialog.SetColumnSpan(Me.GroupBoxHoldingMenu, 2)
        ' The group box holds one child, the menu table, which docks to fill the group's display
        ' area below the caption.
        Me.GroupBoxHoldingMenu.Controls.Add(Me.TableLayoutPanelHoldingMenu)
        Me.GroupBoxHoldingMenu.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBoxHoldingMenu.Location = New System.Drawing.Point(3, 307)
        ' The 9 px top margin separates each menu group from the row above. It adds to the group's
        ' height in the auto-size row.
        Me.GroupBoxHoldingMenu.Margin = New System.Windows.Forms.Padding(3, 9, 3, 3)
        Me.GroupBoxHoldingMenu.Name = "GroupBoxHoldingMenu"
        Me.GroupBoxHoldingMenu.Size = New System.Drawing.Size(375, 149)
        ' TabIndex 13 is the last of the page's top-level controls, so Tab reaches the timeout
        ' menu after the initial menu at 12.
        Me.GroupBoxHoldingMenu.TabIndex = 13
        ' TabStop is off because a GroupBox cannot take focus. Tab moves on to the controls inside
        ' it.
        Me.GroupBoxHoldingMenu.TabStop = False
        ' The caption shown to the user is Timeout Menu. The controls in this group are the ones
        ' with HoldingMenu in their names.
        Me.GroupBoxHoldingMenu.Text = "Timeout Menu"
        '
        'TableLayoutPanelHoldingMenu
        '
        Me.TableLayoutPanelHoldingMenu.AutoSize = True
        ' AutoSize with GrowAndShrink lets the menu table's height follow its row styles, and the
        ' group box in turn follows the table.
        Me.TableLayoutPanelHoldingMenu.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        ' The menu table has two columns: the labelled settings in column 0 and the menu options
        ' group in column 1.
        Me.TableLayoutPanelHoldingMenu.ColumnCount = 2
        ' Column 0 is measured from the widest row panel, including the sizing panel, and column 1
        ' is measured from the options panel.
        Me.TableLayoutPanelHoldingMenu.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanelHoldingMenu.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        ' Timeout menu rows: 0 Enabled, 1 Prompt, 2 Play Position, 3 Play Wait Time, 4 Queue on
        ' Timeout, 5 Menu Iterations, 6 sizing panel. The initial menu has no Menu Iterations row,
        ' so its sizing panel is at row 5 instead of 6.
        Me.TableLayoutPanelHoldingMenu.Controls.Add(Me.TableLayoutPanelHoldingMenuSizing, 0, 6)
        Me.TableLayoutPanelHoldingMenu.Controls.Add(Me.TableLayoutPanelHoldingMenuPlayASA, 0, 3)
        Me.TableLayoutPanelHoldingMenu.Controls.Add(Me.TableLayoutPanelHoldingMenuPrompt, 0, 1)
        Me.TableLayoutPanelHoldingMenu.Controls.Add(Me.TableLayoutPanelHoldingMenuEnabled, 0, 0)
        Me.TableLayoutPanelHoldingMenu.Controls.Add(Me.TableLayoutPanelHoldingMenuPlayPosition, 0, 2)
        ' The options group starts at row 0 of column 1 and spans rows downward through the
        ' SetRowSpan call further on.
        Me.TableLayoutPanelHoldingMenu.Controls.Add(Me.PanelHoldingMenuOptions, 1, 0)
        ' Queue on Timeout in row 4 sits below the options panel's four-row span, so column 1 is
        ' free beside it.
        Me.TableLayoutPanelHoldingMenu.Controls.Add(Me.TableLayoutPanelHoldingMenuQueueOnTimeout, 0, 4)
        ' Row 5 holds Menu Iterations, the last visible row of the timeout menu.
        Me.TableLayoutPanelHoldingMenu.Controls.Add(Me.TableLayoutPanelPromptCount, 0, 5)
        ' Dock Fill keeps the table filling the group box's display area, which leaves out the
        ' caption strip at the top.
        Me.TableLayoutPanelHoldingMenu.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelHoldingMenu.Location = New System.Drawing.Point(3, 16)
        Me.TableLayoutPanelHoldingMenu.Name = "TableLayoutPanelHoldingMenu"
        ' RowCount 7 covers rows 0 to 6 and matches the seven RowStyles that follow.
        Me.TableLayoutPanelHoldingMenu.RowCount = 7
        ' Six fixed rows of 26 px give 6 × 26 = 156 px, plus a final row of zero height. This
        ' matches the table height of 156 set below.
        Me.TableLayoutPanelHoldingMenu.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.TableLayoutPanelHoldingMenu.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.TableLayoutPanelHoldingMenu.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.TableLayoutPanelHoldingMenu.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.TableLayoutPanelHoldingMenu.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.TableLayoutPanelHoldingMenu.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        ' Row 6 has zero height and holds only the sizing panel, which affects width and not
        ' height.
        Me.TableLayoutPanelHoldingMenu.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 0.0!))
        ' Worked width: column 0 is the 230 px row panels plus their 6 px right margin, which is
        ' 236 px. Column 1 is the 132 px options panel plus its default 3 px margins on both
        ' sides, which is 138 px. Together that is 236 + 138 = 374.
        Me.TableLayoutPanelHoldingMenu.Size = New System.Drawing.Size(374, 156)
        Me.TableLayoutPanelHoldingMenu.TabIndex = 0
        '
        'TableLayoutPanelHoldingMenuSizing
        '
        Me.TableLayoutPanelHoldingMenuSizing.AutoSize = True
        Me.TableLayoutPanelHoldingMenuSizing.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanelHoldingMenuSizing.ColumnCount = 2
        ' The percent column here is the label column, and the sizing label inside it sets its
        ' measured width.
        Me.TableLayoutPanelHoldingMenuSizing.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        ' The sizing panel uses the same 100 percent plus 129 px columns as the visible rows, so
        ' the width it requests equals that of a real row.
        Me.TableLayoutPanelHoldingMenuSizing.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 129.0!))
        ' Only the label is added. Column 1 stays empty but still counts 129 px because its width
        ' is absolute, and that is what makes this panel as wide as a real row.
        Me.TableLayoutPanelHoldingMenuSizing.Controls.Add(Me.LabelHoldingMenuSizing, 0, 0)
        Me.TableLayoutPanelHoldingMenuSizing.Dock = System.Windows.Forms.DockStyle.Fill
        ' Y 156 is 6 × 26, the top of row 6, just below the Menu Iterations row.
        Me.TableLayoutPanelHoldingMenuSizing.Location = New System.Drawing.Point(0, 156)
        ' Inside a menu the row panels have no left margin, because the group box already insets
        ' its content.
        Me.TableLayoutPanelHoldingMenuSizing.Margin = New System.Windows.Forms.Padding(0, 0, 6, 0)
        Me.TableLayoutPanelHoldingMenuSizing.Name = "TableLayoutPanelHoldingMenuSizing"
        Me.TableLayoutPanelHoldingMenuSizing.RowCount = 1
        Me.TableLayoutPanelHoldingMenuSizing.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        ' A height of 1 px, in a zero-height row, means this panel only helps decide the width of
        ' column 0.
        Me.TableLayoutPanelHoldingMenuSizing.Size = New System.Drawing.Size(230, 1)
        ' Nothing inside this panel can take focus, so its TabIndex of 26 has no effect on where
        ' Tab goes.
        Me.TableLayoutPanelHoldingMenuSizing.TabIndex = 26
        '
        'LabelHoldingMenuSizing
        '
        Me.LabelHoldingMenuSizing.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LabelHoldingMenuSizing.AutoSize = True
        Me.LabelHoldingMenuSizing.Location = New System.Drawing.Point(3, 0)
        Me.LabelHoldingMenuSizing.Name = "LabelHoldingMenuSizing"
        ' Worked width: 95 px of text plus the label's 3 px margins on each side gives 101, and
        ' 101 + 129 = 230, the width of every row panel in this menu.
        Me.LabelHoldingMenuSizing.Size = New System.Drawing.Size(95, 13)
        Me.LabelHoldingMenuSizing.TabIndex = 0
        ' This text is as wide as the widest visible label in the menu rows (95 px). The label
        ' plus the 129 px column gives column 0 its minimum width. Changing the text changes that
        ' width.
        Me.LabelHoldingMenuSizing.Text = "Queue on Timeout"
        Me.LabelHoldingMenuSizing.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TableLayoutPanelHoldingMenuPlayASA
        '
        Me.TableLayoutPanelHoldingMenuPlayASA.AutoSize = True
        Me.TableLayoutPanelHoldingMenuPlayASA.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanelHoldingMenuPlayASA.ColumnCount = 2
        Me.TableLayoutPanelHoldingMenuPlayASA.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelHoldingMenuPlayASA.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 129.0!))
        Me.TableLayoutPanelHoldingMenuPlayASA.Controls.Add(Me.LabelHoldingMenuPlayASA, 0, 0)
        Me.TableLayoutPanelHoldingMenuPlayASA.Controls.Add(Me.CheckBoxHoldingMenuPlayASA, 1, 0)
        Me.TableLayoutPanelHoldingMenuPlayASA.Dock = System.Windows.Forms.DockStyle.Fill
        ' Y 78 is 3 × 26, the top of row 3.
        Me.TableLayoutPanelHoldingMenuPlayASA.Location = New System.Drawing.Point(0, 78)
        Me.TableLayoutPanelHoldingMenuPlayASA.Margin = New System.Windows.Forms.Padding(0, 0, 6, 0)
        Me.TableLayoutPanelHoldingMenuPlayASA.Name = "TableLayoutPanelHoldingMenuPlayASA"
        Me.TableLayoutPanelHoldingMenuPlayASA.RowCount = 1
        Me.TableLayoutPanelHoldingMenuPlayASA.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        ' The size is 230 × 26: the common row-panel width and one 26 px menu row.
        Me.TableLayoutPanelHoldingMenuPlayASA.Size = New System.Drawing.Size(230, 26)
        ' TabIndex 3 in the menu table follows Play Position at 2.
        Me.TableLayoutPanelHoldingMenuPlayASA.TabIndex = 3
        '
        'LabelHoldingMenuPlayASA
        '
        Me.LabelHoldingMenuPlayASA.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LabelHoldingMenuPlayASA.AutoSize = True
        ' Centring in a 26 px row: (26 − 13) / 2 = 6.5, stored as 6.
        Me.LabelHoldingMenuPlayASA.Location = New System.Drawing.Point(3, 6)
        Me.LabelHoldingMenuPlayASA.Name = "LabelHoldingMenuPlayASA"
        ' The 78 px text is narrower than the 95 px sizing label, so this row does not widen the
        ' menu's column 0.
        Me.LabelHoldingMenuPlayASA.Size = New System.Drawing.Size(78, 13)
        Me.LabelHoldingMenuPlayASA.TabIndex = 1
        Me.LabelHoldingMenuPlayASA.Text = "Play Wait Time"
        Me.LabelHoldingMenuPlayASA.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CheckBoxHoldingMenuPlayASA
        '
        Me.CheckBoxHoldingMenuPlayASA.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.CheckBoxHoldingMenuPlayASA.AutoSize = True
        Me.CheckBoxHoldingMenuPlayASA.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        ' X 104 is the 101 px label column plus the check box's 3 px left margin. Every other
        ' input in the menu rows uses the same X.
        Me.CheckBoxHoldingMenuPlayASA.Location = New System.Drawing.Point(104, 6)
        Me.CheckBoxHoldingMenuPlayASA.Name = "CheckBoxHoldingMenuPlayASA"
        Me.CheckBoxHoldingMenuPlayASA.Size = New System.Drawing.Size(15, LAST_SPEECH_SETTING_COLUMN_INDEX)
        ' In this row the check box has TabIndex 0 and the label has 1, the reverse of most rows.
        ' A label takes no focus, so Tab still lands only on the check box.
        Me.CheckBoxHoldingMenuPlayASA.TabIndex = 0
        Me.CheckBoxHoldingMenuPlayASA.UseVisualStyleBackColor = True
        '
        'TableLayoutPanelHoldingMenuPrompt
        '
        Me.TableLayoutPanelHoldingMenuPrompt.AutoSize = True
        Me.TableLayoutPanelHoldingMenuPrompt.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        ' This row has three columns instead of two: label, text box and browse button.
        Me.TableLayoutPanelHoldingMenuPrompt.ColumnCount = 3
        Me.TableLayoutPanelHoldingMenuPrompt.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        ' The middle column is fixed at 100 px to hold the text box.
        Me.TableLayoutPanelHoldingMenuPrompt.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 100.0!))
        ' The three columns are label (100 percent), text box (100 px) and browse button (29 px).
        ' Since 100 + 29 = 129, the text box and button together fill the same width as the single
        ' input column of the other rows.
        Me.TableLayoutPanelHoldingMenuPrompt.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 29.0!))
        Me.TableLayoutPanelHoldingMenuPrompt.Controls.Add(Me.LabelHoldingMenuPrompt, 0, 0)
        ' The button goes in column 2 and the text box in column 1. The order of the Add calls
        ' does not matter, only the cell arguments do.
        Me.TableLayoutPanelHoldingMenuPrompt.Controls.Add(Me.ButtonSelectHoldingMenuPrompt, 2, 0)
        Me.TableLayoutPanelHoldingMenuPrompt.Controls.Add(Me.TextBoxHoldingMenuPrompt, 1, 0)
        Me.TableLayoutPanelHoldingMenuPrompt.Dock = System.Windows.Forms.DockStyle.Fill
        ' Y 26 is the top of row 1.
        Me.TableLayoutPanelHoldingMenuPrompt.Location = New System.Drawing.Point(0, 26)
        Me.TableLayoutPanelHoldingMenuPrompt.Margin = New System.Windows.Forms.Padding(0, 0, 6, 0)
        Me.TableLayoutPanelHoldingMenuPrompt.Name = "TableLayoutPanelHoldingMenuPrompt"
        Me.TableLayoutPanelHoldingMenuPrompt.RowCount = 1
        Me.TableLayoutPanelHoldingMenuPrompt.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        ' At 230 px the label column is 230 − 100 − 29 = 101 px, the same as in the two-column
        ' rows. The text box therefore starts at the same X as the check boxes above and below.
        Me.TableLayoutPanelHoldingMenuPrompt.Size = New System.Drawing.Size(230, 26)
        ' TabIndex 1 places the prompt row between Enabled at 0 and Play Position at 2.
        Me.TableLayoutPanelHoldingMenuPrompt.TabIndex = 1
        '
        'LabelHoldingMenuPrompt
        '
        Me.LabelHoldingMenuPrompt.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LabelHoldingMenuPrompt.AutoSize = True
        ' The label is centred in the 26 px row at Y 6, like the other menu labels.
        Me.LabelHoldingMenuPrompt.Location = New System.Drawing.Point(3, 6)
        Me.LabelHoldingMenuPrompt.Name = "LabelHoldingMenuPrompt"
        Me.LabelHoldingMenuPrompt.Size = New System.Drawing.Size(40, 13)
        Me.LabelHoldingMenuPrompt.TabIndex = 0
        Me.LabelHoldingMenuPrompt.Text = "Prompt"
        Me.LabelHoldingMenuPrompt.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ButtonSelectHoldingMenuPrompt
        '
        Me.ButtonSelectHoldingMenuPrompt.Anchor = System.Windows.Forms.AnchorStyles.Left
        ' The font is set explicitly on the button, so it does not follow later changes to the
        ' form's font.
        Me.ButtonSelectHoldingMenuPrompt.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ' The button sets no Text and shows the image from My.Resources.Resources.Ellipsis_16x16
        ' instead.
        Me.ButtonSelectHoldingMenuPrompt.Image = My.Resources.Resources.Ellipsis_16x16
        ' Worked position: the 101 px label column plus the 100 px text box column gives 201, and
        ' the button's 3 px left margin puts it at X 204. Vertically, (26 − 20) / 2 = 3.
        Me.ButtonSelectHoldingMenuPrompt.Location = New System.Drawing.Point(204, 3)
        Me.ButtonSelectHoldingMenuPrompt.Name = "ButtonSelectHoldingMenuPrompt"
        ' The 20 px button plus its default 3 px margins on each side needs 26 px, which fits
        ' inside the 29 px column.
        Me.ButtonSelectHoldingMenuPrompt.Size = New System.Drawing.Size(20, 20)
        ' TabIndex 2 puts the button after the text box at 1, so Tab moves from typing the prompt
        ' to its browse button.
        Me.ButtonSelectHoldingMenuPrompt.TabIndex = 2
        Me.ButtonSelectHoldingMenuPrompt.UseVisualStyleBackColor = True
        '
        'TextBoxHoldingMenuPrompt
        '
        Me.TextBoxHoldingMenuPrompt.Anchor = System.Windows.Forms.AnchorStyles.Left
        ' X 104 is 101 + 3, and Y 3 is (26 − 20) / 2, the same vertical offset as the button
        ' beside it.
        Me.TextBoxHoldingMenuPrompt.Location = New System.Drawing.Point(104, 3)
        Me.TextBoxHoldingMenuPrompt.Name = "TextBoxHoldingMenuPrompt"
        ' A 94 px text box plus 3 + 3 px margins gives 100 px, exactly the text box column.
        Me.TextBoxHoldingMenuPrompt.Size = New System.Drawing.Size(94, 20)
        Me.TextBoxHoldingMenuPrompt.TabIndex = 1
        '
        'TableLayoutPanelHoldingMenuEnabled
        '
        Me.TableLayoutPanelHoldingMenuEnabled.AutoSize = True
        Me.TableLayoutPanelHoldingMenuEnabled.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanelHoldingMenuEnabled.ColumnCount = 2
        Me.TableLayoutPanelHoldingMenuEnabled.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelHoldingMenuEnabled.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 129.0!))
        Me.TableLayoutPanelHoldingMenuEnabled.Controls.Add(Me.LabelHoldingMenuEnabled, 0, 0)
        Me.TableLayoutPanelHoldingMenuEnabled.Controls.Add(Me.CheckBoxHoldingMenuEnabled, 1, 0)
        Me.TableLayoutPanelHoldingMenuEnabled.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelHoldingMenuEnabled.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanelHoldingMenuEnabled.Margin = New System.Windows.Forms.Padding(0, 0, 6, 0)
        ' Among the menu rows, only the Enabled rows set this 200 px floor. Because all rows share
        ' column 0, the floor can only widen that column. The sizing panel already asks for 230
        ' px, so the floor matters only if that panel becomes narrower than 200 px.
        Me.TableLayoutPanelHoldingMenuEnabled.MinimumSize = New System.Drawing.Size(200, 0)
        Me.TableLayoutPanelHoldingMenuEnabled.Name = "TableLayoutPanelHoldingMenuEnabled"
        Me.TableLayoutPanelHoldingMenuEnabled.RowCount = 1
        Me.TableLayoutPanelHoldingMenuEnabled.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelHoldingMenuEnabled.Size = New System.Drawing.Size(230, 26)
        ' TabIndex 0 makes Enabled the first stop inside the timeout menu.
        Me.TableLayoutPanelHoldingMenuEnabled.TabIndex = 0
        '
        'LabelHoldingMenuEnabled
        '
        Me.LabelHoldingMenuEnabled.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LabelHoldingMenuEnabled.AutoSize = True
        Me.LabelHoldingMenuEnabled.Location = New System.Drawing.Point(3, 6)
        Me.LabelHoldingMenuEnabled.Name = "LabelHoldingMenuEnabled"
        ' The 46 px text is well under the 95 px sizing width.
        Me.LabelHoldingMenuEnabled.Size = New System.Drawing.Size(46, 13)
        Me.LabelHoldingMenuEnabled.TabIndex = 0
        Me.LabelHoldingMenuEnabled.Text = "Enabled"
        Me.LabelHoldingMenuEnabled.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CheckBoxHoldingMenuEnabled
        '
        Me.CheckBoxHoldingMenuEnabled.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.CheckBoxHoldingMenuEnabled.AutoSize = True
        Me.CheckBoxHoldingMenuEnabled.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CheckBoxHoldingMenuEnabled.Location = New System.Drawing.Point(104, 6)
        Me.CheckBoxHoldingMenuEnabled.Name = "CheckBoxHoldingMenuEnabled"
        Me.CheckBoxHoldingMenuEnabled.Size = New System.Drawing.Size(15, LAST_SPEECH_SETTING_COLUMN_INDEX)
        Me.CheckBoxHoldingMenuEnabled.TabIndex = 1
        Me.CheckBoxHoldingMenuEnabled.UseVisualStyleBackColor = True
        '
        'TableLayoutPanelHoldingMenuPlayPosition
        '
        Me.TableLayoutPanelHoldingMenuPlayPosition.AutoSize = True
        Me.TableLayoutPanelHoldingMenuPlayPosition.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanelHoldingMenuPlayPosition.ColumnCount = 2
        Me.TableLayoutPanelHoldingMenuPlayPosition.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelHoldingMenuPlayPosition.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 129.0!))
        Me.TableLayoutPanelHoldingMenuPlayPosition.Controls.Add(Me.LabelHoldingMenuPlayPosition, 0, 0)
        Me.TableLayoutPanelHoldingMenuPlayPosition.Controls.Add(Me.CheckBoxHoldingMenuPlayPosition, 1, 0)
        Me.TableLayoutPanelHoldingMenuPlayPosition.Dock = System.Windows.Forms.DockStyle.Fill
        ' Y 52 is 2 × 26, the top of row 2.
        Me.TableLayoutPanelHoldingMenuPlayPosition.Location = New System.Drawing.Point(0, 52)
        Me.TableLayoutPanelHoldingMenuPlayPosition.Margin = New System.Windows.Forms.Padding(0, 0, 6, 0)
        Me.TableLayoutPanelHoldingMenuPlayPosition.Name = "TableLayoutPanelHoldingMenuPlayPosition"
        Me.TableLayoutPanelHoldingMenuPlayPosition.RowCount = 1
        Me.TableLayoutPanelHoldingMenuPlayPosition.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelHoldingMenuPlayPosition.Size = New System.Drawing.Size(230, 26)
        ' TabIndex 2 places this row between the prompt row at 1 and Play Wait Time at 3.
        Me.TableLayoutPanelHoldingMenuPlayPosition.TabIndex = 2
        '
        'LabelHoldingMenuPlayPosition
        '
        Me.LabelHoldingMenuPlayPosition.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LabelHoldingMenuPlayPosition.AutoSize = True
        Me.LabelHoldingMenuPlayPosition.Location = New System.Drawing.Point(3, 6)
        Me.LabelHoldingMenuPlayPosition.Name = "LabelHoldingMenuPlayPosition"
        Me.LabelHoldingMenuPlayPosition.Size = New System.Drawing.Size(67, 13)
        Me.LabelHoldingMenuPlayPosition.TabIndex = 0
        Me.LabelHoldingMenuPlayPosition.Text = "Play Position"
        Me.LabelHoldingMenuPlayPosition.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CheckBoxHoldingMenuPlayPosition
        '
        Me.CheckBoxHoldingMenuPlayPosition.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.CheckBoxHoldingMenuPlayPosition.AutoSize = True
        Me.CheckBoxHoldingMenuPlayPosition.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CheckBoxHoldingMenuPlayPosition.Location = New System.Drawing.Point(104, 6)
        Me.CheckBoxHoldingMenuPlayPosition.Name = "CheckBoxHoldingMenuPlayPosition"
        Me.CheckBoxHoldingMenuPlayPosition.Size = New System.Drawing.Size(15, LAST_SPEECH_SETTING_COLUMN_INDEX)
        Me.CheckBoxHoldingMenuPlayPosition.TabIndex = 1
        Me.CheckBoxHoldingMenuPlayPosition.UseVisualStyleBackColor = True
        '
        'PanelHoldingMenuOptions
        '
        Me.PanelHoldingMenuOptions.AutoSize = True
        ' The Panel's only child is the options group box.
        Me.PanelHoldingMenuOptions.Controls.Add(Me.GroupBoxHoldingMenuOptions)
        ' Dock Fill makes the Panel take the whole spanned cell, four rows tall in column 1.
        Me.PanelHoldingMenuOptions.Dock = System.Windows.Forms.DockStyle.Fill
        ' Worked X: column 0 is 236 px wide, and the Panel's default 3 px left margin puts it at
        ' 239.
        Me.PanelHoldingMenuOptions.Location = New System.Drawing.Point(239, 3)
        Me.PanelHoldingMenuOptions.Name = "PanelHoldingMenuOptions"
        ' A row span of 4 keeps the options group beside rows 0 to 3 (Enabled through Play Wait
        ' Time). The rows below it have column 1 free.
        Me.TableLayoutPanelHoldingMenu.SetRowSpan(Me.PanelHoldingMenuOptions, 4)
        ' 98 px of height fits within four 26 px rows: 4 × 26 = 104.
        Me.PanelHoldingMenuOptions.Size = New System.Drawing.Size(132, 98)
        ' TabIndex 6 is higher than each labelled row in this table, whose indexes run from 0 to
        ' 4, so Tab visits the option check boxes after the left column.
        Me.PanelHoldingMenuOptions.TabIndex = 6
        '
        'GroupBoxHoldingMenuOptions
        '
        Me.GroupBoxHoldingMenuOptions.AutoSize = True
        ' A GroupBox does not arrange its children. The four option check boxes keep the absolute
        ' Locations set below.
        Me.GroupBoxHoldingMenuOptions.Controls.Add(Me.CheckBoxHoldingMenuOptionExit)
        ' Exit is added first and Queue last. The GroupBox does not arrange them, so the order
        ' only sets their z-order and does not change where they appear.
        Me.GroupBoxHoldingMenuOptions.Controls.Add(Me.CheckBoxHoldingMenuOptionCallback)
        Me.GroupBoxHoldingMenuOptions.Controls.Add(Me.CheckBoxHoldingMenuOptionMessage)
        Me.GroupBoxHoldingMenuOptions.Controls.Add(Me.CheckBoxHoldingMenuOptionQueue)
        ' Dock Fill makes the group box fill the Panel, so the two keep the same size, 132 × 98.
        Me.GroupBoxHoldingMenuOptions.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBoxHoldingMenuOptions.Location = New System.Drawing.Point(0, 0)
        Me.GroupBoxHoldingMenuOptions.Name = "GroupBoxHoldingMenuOptions"
        ' With AutoSize on and the default AutoSizeMode of GrowOnly, the group box can grow to fit
        ' its check boxes but does not shrink below this stored 132 × 98.
        Me.GroupBoxHoldingMenuOptions.Size = New System.Drawing.Size(132, 98)
        Me.GroupBoxHoldingMenuOptions.TabIndex = 0
        Me.GroupBoxHoldingMenuOptions.TabStop = False
        ' The caption is drawn across the top border, and the first check box at Y 19 sits below
        ' it.
        Me.GroupBoxHoldingMenuOptions.Text = "Menu Options"
        '
        'CheckBoxHoldingMenuOptionExit
        '
        Me.CheckBoxHoldingMenuOptionExit.AutoSize = True
        ' The option boxes are placed every 19 px: Queue at 19, Leave Message at 38, Request
        ' Callback at 57, Exit at 76. The last one ends at 76 + 17 = 93, inside the group's 98 px
        ' height.
        Me.CheckBoxHoldingMenuOptionExit.Location = New System.Drawing.Point(16, 76)
        Me.CheckBoxHoldingMenuOptionExit.Name = "CheckBoxHoldingMenuOptionExit"
        ' The size is 43 × 17. The 17 px height is shared by all four option boxes, so the 19 px
        ' spacing leaves 2 px between them.
        Me.CheckBoxHoldingMenuOptionExit.Size = New System.Drawing.Size(43, 17)
        ' The tab indexes run Queue 0, Message 1, Callback 2, Exit 3, so Tab moves from top to
        ' bottom even though Exit is added to the group first.
        Me.CheckBoxHoldingMenuOptionExit.TabIndex = 3
        Me.CheckBoxHoldingMenuOptionExit.Text = "Exit"
        Me.CheckBoxHoldingMenuOptionExit.UseVisualStyleBackColor = True
        '
        'CheckBoxHoldingMenuOptionCallback
        '
        Me.CheckBoxHoldingMenuOptionCallback.AutoSize = True
        ' Y 57 is the third slot: 19 + 2 × 19.
        Me.CheckBoxHoldingMenuOptionCallback.Location = New System.Drawing.Point(16, 57)
        Me.CheckBoxHoldingMenuOptionCallback.Name = "CheckBoxHoldingMenuOptionCallback"
        ' Request Callback is the widest option at 110 px. Starting at X 16, it ends at 126,
        ' inside the group's 132 px width.
        Me.CheckBoxHoldingMenuOptionCallback.Size = New System.Drawing.Size(110, 17)
        Me.CheckBoxHoldingMenuOptionCallback.TabIndex = 2
        Me.CheckBoxHoldingMenuOptionCallback.Text = "Request Callback"
        Me.CheckBoxHoldingMenuOptionCallback.UseVisualStyleBackColor = True
        '
        'CheckBoxHoldingMenuOptionMessage
        '
        Me.CheckBoxHoldingMenuOptionMessage.AutoSize = True
        ' Y 38 is the second slot: 19 + 19.
        Me.CheckBoxHoldingMenuOptionMessage.Location = New System.Drawing.Point(16, 38)
        Me.CheckBoxHoldingMenuOptionMessage.Name = "CheckBoxHoldingMenuOptionMessage"
        ' At 102 px wide and starting at X 16, this box ends at 118.
        Me.CheckBoxHoldingMenuOptionMessage.Size = New System.Drawing.Size(102, 17)
        Me.CheckBoxHoldingMenuOptionMessage.TabIndex = 1
        Me.CheckBoxHoldingMenuOptionMessage.Text = "Leave Message"
        Me.CheckBoxHoldingMenuOptionMessage.UseVisualStyleBackColor = True
        '
        'CheckBoxHoldingMenuOptionQueue
        '
        Me.CheckBoxHoldingMenuOptionQueue.AutoSize = True
        ' Queue takes the first slot at Y 19, below the caption. X 16 is the shared left edge of
        ' all four options.
        Me.CheckBoxHoldingMenuOptionQueue.Location = New System.Drawing.Point(16, 19)
        Me.CheckBoxHoldingMenuOptionQueue.Name = "CheckBoxHoldingMenuOptionQueue"
        Me.CheckBoxHoldingMenuOptionQueue.Size = New System.Drawing.Size(58, 17)
        Me.CheckBoxHoldingMenuOptionQueue.TabIndex = 0
        Me.CheckBoxHoldingMenuOptionQueue.Text = "Queue"
        Me.CheckBoxHoldingMenuOptionQueue.UseVisualStyleBackColor = True
        '
        'TableLayoutPanelPromptCount
        '
        Me.TableLayoutPanelPromptCount.AutoSize = True
        Me.TableLayoutPanelPromptCount.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanelPromptCount.ColumnCount = 2
        Me.TableLayoutPanelPromptCount.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelPromptCount.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 129.0!))
        Me.TableLayoutPanelPromptCount.Controls.Add(Me.LabelPromptCount, 0, 0)
        ' The NumericUpDown takes the input column, as the check boxes do in the rows above.
        Me.TableLayoutPanelPromptCount.Controls.Add(Me.NumericUpDownPromptCount, 1, 0)
        Me.TableLayoutPanelPromptCount.Dock = System.Windows.Forms.DockStyle.Fill
        ' Y 130 is 5 × 26, the top of row 5.
        Me.TableLayoutPanelPromptCount.Location = New System.Drawing.Point(0, 130)
        Me.TableLayoutPanelPromptCount.Margin = New System.Windows.Forms.Padding(0, 0, 6, 0)
        Me.TableLayoutPanelPromptCount.Name = "TableLayoutPanelPromptCount"
        Me.TableLayoutPanelPromptCount.RowCount = 1
        Me.TableLayoutPanelPromptCount.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelPromptCount.Size = New System.Drawing.Size(230, 26)
        ' Menu Iterations is the last labelled row in the timeout menu.
        Me.TableLayoutPanelPromptCount.TabIndex = 4
        '
        'LabelPromptCount
        '
        Me.LabelPromptCount.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LabelPromptCount.AutoSize = True
        Me.LabelPromptCount.Location = New System.Drawing.Point(3, 6)
        Me.LabelPromptCount.Name = "LabelPromptCount"
        ' The 80 px text is under the 95 px width the sizing label provides.
        Me.LabelPromptCount.Size = New System.Drawing.Size(80, 13)
        Me.LabelPromptCount.TabIndex = 0
        Me.LabelPromptCount.Text = "Menu Iterations"
        Me.LabelPromptCount.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'NumericUpDownPromptCount
        '
        Me.NumericUpDownPromptCount.Anchor = System.Windows.Forms.AnchorStyles.Left
        ' Minimum, Maximum, Increment and DecimalPlaces are not set, so the NumericUpDown defaults
        ' apply: whole numbers from 0 to 100, with values outside that range clamped.
        Me.NumericUpDownPromptCount.Location = New System.Drawing.Point(104, 3)
        Me.NumericUpDownPromptCount.Name = "NumericUpDownPromptCount"
        ' The width is 74 px, the same as the parameter boxes on the top rows rather than the 94
        ' px of the prompt text boxes. With 3 px margins it takes 80 px, leaving 129 − 80 = 49 px
        ' of the input column empty.
        Me.NumericUpDownPromptCount.Size = New System.Drawing.Size(74, 20)
        Me.NumericUpDownPromptCount.TabIndex = 1
        '
        'TableLayoutPanelGreetingPhrase
        '
        Me.TableLayoutPanelGreetingPhrase.AutoSize = True
        Me.TableLayoutPanelGreetingPhrase.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        ' The greeting row uses the three-column split of label, text box and button.
        Me.TableLayoutPanelGreetingPhrase.ColumnCount = 3
        Me.TableLayoutPanelGreetingPhrase.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelGreetingPhrase.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 100.0!))
        Me.TableLayoutPanelGreetingPhrase.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 29.0!))
        Me.TableLayoutPanelGreetingPhrase.Controls.Add(Me.LabelGreetingPhrase, 0, 0)
        Me.TableLayoutPanelGreetingPhrase.Controls.Add(Me.ButtonSelectGreetingPhrase, 2, 0)
        Me.TableLayoutPanelGreetingPhrase.Controls.Add(Me.TextBoxGreetingPhrase, 1, 0)
        Me.TableLayoutPanelGreetingPhrase.Dock = System.Windows.Forms.DockStyle.Fill
        ' Worked: X 6 is the 6 px left margin, and Y 3 is the table's top padding, so row 0 starts
        ' just below it.
        Me.TableLayoutPanelGreetingPhrase.Location = New System.Drawing.Point(6, 3)
        Me.TableLayoutPanelGreetingPhrase.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.TableLayoutPanelGreetingPhrase.MinimumSize = New System.Drawing.Size(200, 0)
        Me.TableLayoutPanelGreetingPhrase.Name = "TableLayoutPanelGreetingPhrase"
        Me.TableLayoutPanelGreetingPhrase.RowCount = 1
        Me.TableLayoutPanelGreetingPhrase.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        ' The size is 230 × 32: the common row-panel width and one 32 px top-level row.
        Me.TableLayoutPanelGreetingPhrase.Size = New System.Drawing.Size(230, 32)
        ' TabIndex 0 makes the greeting row the first Tab stop on the page.
        Me.TableLayoutPanelGreetingPhrase.TabIndex = 0
        '
        'LabelGreetingPhrase
        '
        Me.LabelGreetingPhrase.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LabelGreetingPhrase.AutoSize = True
        Me.LabelGreetingPhrase.Location = New System.Drawing.Point(3, 9)
        Me.LabelGreetingPhrase.Name = "LabelGreetingPhrase"
        Me.LabelGreetingPhrase.Size = New System.Drawing.Size(83, 13)
        Me.LabelGreetingPhrase.TabIndex = 0
        Me.LabelGreetingPhrase.Text = "Greeting Phrase"
        Me.LabelGreetingPhrase.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ButtonSelectGreetingPhrase
        '
        Me.ButtonSelectGreetingPhrase.Anchor = System.Windows.Forms.AnchorStyles.Left
        ' This is the same explicit font as the notice button and the two menu Prompt buttons, so
        ' all four browse buttons render alike.
        Me.ButtonSelectGreetingPhrase.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonSelectGreetingPhrase.Image = My.Resources.Resources.Ellipsis_16x16
        ' Worked: X 101 + 100 + 3 = 204, as in the prompt rows. Y is (32 − 20) / 2 = 6 for the
        ' taller 32 px row.
        Me.ButtonSelectGreetingPhrase.Location = New System.Drawing.Point(204, 6)
        Me.ButtonSelectGreetingPhrase.Name = "ButtonSelectGreetingPhrase"
        Me.ButtonSelectGreetingPhrase.Size = New System.Drawing.Size(20, 20)
        Me.ButtonSelectGreetingPhrase.TabIndex = 2
        ' Only this browse button sets TextAlign. The image is placed by ImageAlign, which is left
        ' at its default on all four browse buttons, so they show their image in the same place.
        Me.ButtonSelectGreetingPhrase.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ButtonSelectGreetingPhrase.UseVisualStyleBackColor = True
        '
        'TextBoxGreetingPhrase
        '
        Me.TextBoxGreetingPhrase.Anchor = System.Windows.Forms.AnchorStyles.Left
        ' Worked Y: (32 − 20) / 2 = 6 in the 32 px row.
        Me.TextBoxGreetingPhrase.Location = New System.Drawing.Point(104, 6)
        Me.TextBoxGreetingPhrase.Name = "TextBoxGreetingPhrase"
        Me.TextBoxGreetingPhrase.Size = New System.Drawing.Size(94, 20)
        ' TabIndex 1 sits between the label at 0 and the browse button at 2 in this row panel.
        Me.TextBoxGreetingPhrase.TabIndex = 1
        '
        'GroupBoxInitialMenu
        '
        Me.GroupBoxInitialMenu.AutoSize = True
        Me.GroupBoxInitialMenu.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        ' The initial menu group also spans columns 0 and 1, so both menu groups share the same
        ' width limits.
        Me.TableLayoutPanelQueueDialog.SetColumnSpan(Me.GroupBoxInitialMenu, 2)
        Me.GroupBoxInitialMenu.Controls.Add(Me.TableLayoutPanelInitialMenu)
        Me.GroupBoxInitialMenu.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBoxInitialMenu.Location = New System.Drawing.Point(3, 172)
        ' The same 9 px top margin as the timeout menu separates this group from the Timeout
        ' Interval and Use Audio Length row above.
        Me.GroupBoxInitialMenu.Margin = New System.Windows.Forms.Padding(3, 9, 3, 3)
        Me.GroupBoxInitialMenu.Name = "GroupBoxInitialMenu"
        Me.GroupBoxInitialMenu.Size = New System.Drawing.Size(380, 123)
        ' TabIndex 12 puts the initial menu after Use Audio Length at 11 and before the timeout
        ' menu at 13.
        Me.GroupBoxInitialMenu.TabIndex = 12
        Me.GroupBoxInitialMenu.TabStop = False
        Me.GroupBoxInitialMenu.Text = "Initial Menu"
        '
        'TableLayoutPanelInitialMenu
        '
        Me.TableLayoutPanelInitialMenu.AutoSize = True
        Me.TableLayoutPanelInitialMenu.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanelInitialMenu.ColumnCount = 2
        Me.TableLayoutPanelInitialMenu.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanelInitialMenu.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        ' Initial menu rows: 0 Enabled, 1 Prompt, 2 Play Position, 3 Play Wait Time, 4 Queue on
        ' Timeout, 5 sizing panel. These indexes must match the six RowStyles below.
        Me.TableLayoutPanelInitialMenu.Controls.Add(Me.TableLayoutPanelInitialMenuSizing, 0, 5)
        Me.TableLayoutPanelInitialMenu.Controls.Add(Me.TableLayoutPanelInitialMenuPlayASA, 0, 3)
        Me.TableLayoutPanelInitialMenu.Controls.Add(Me.TableLayoutPanelInitialMenuPrompt, 0, 1)
        Me.TableLayoutPanelInitialMenu.Controls.Add(Me.TableLayoutPanelInitialMenuEnabled, 0, 0)
        Me.TableLayoutPanelInitialMenu.Controls.Add(Me.TableLayoutPanelInitialMenuPlayPosition, 0, 2)
        ' The options panel is again in column 1 from row 0, and the SetRowSpan call further down
        ' makes it span four rows.
        Me.TableLayoutPanelInitialMenu.Controls.Add(Me.PanelInitialMenuOptions, 1, 0)
        Me.TableLayoutPanelInitialMenu.Controls.Add(Me.TableLayoutPanelInitialMenuQueueOnTimeout, 0, 4)
        Me.TableLayoutPanelInitialMenu.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelInitialMenu.Location = New System.Drawing.Point(3, 16)
        Me.TableLayoutPanelInitialMenu.Name = "TableLayoutPanelInitialMenu"
        ' RowCount 6 covers rows 0 to 5 and matches the six RowStyles that follow.
        Me.TableLayoutPanelInitialMenu.RowCount = 6
        ' Five fixed rows of 26 px give 5 × 26 = 130 px, followed by the zero-height sizing row.
        Me.TableLayoutPanelInitialMenu.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.TableLayoutPanelInitialMenu.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.TableLayoutPanelInitialMenu.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.TableLayoutPanelInitialMenu.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.TableLayoutPanelInitialMenu.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        ' This is the zero-height row for the sizing panel.
        Me.TableLayoutPanelInitialMenu.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 0.0!))
        ' The width matches the timeout menu's 374 px, because both tables are built from a 236 px
        ' column 0 and a 138 px options column.
        Me.TableLayoutPanelInitialMenu.Size = New System.Drawing.Size(374, 104)
        Me.TableLayoutPanelInitialMenu.TabIndex = 0
        '
        'TableLayoutPanelInitialMenuSizing
        '
        Me.TableLayoutPanelInitialMenuSizing.AutoSize = True
        Me.TableLayoutPanelInitialMenuSizing.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanelInitialMenuSizing.ColumnCount = 2
        Me.TableLayoutPanelInitialMenuSizing.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelInitialMenuSizing.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 129.0!))
        Me.TableLayoutPanelInitialMenuSizing.Controls.Add(Me.LabelInitialMenuSizing, 0, 0)
        Me.TableLayoutPanelInitialMenuSizing.Dock = System.Windows.Forms.DockStyle.Fill
        ' Y 130 is 5 × 26, the top of row 5.
        Me.TableLayoutPanelInitialMenuSizing.Location = New System.Drawing.Point(0, 130)
        Me.TableLayoutPanelInitialMenuSizing.Margin = New System.Windows.Forms.Padding(0, 0, 6, 0)
        Me.TableLayoutPanelInitialMenuSizing.Name = "TableLayoutPanelInitialMenuSizing"
        Me.TableLayoutPanelInitialMenuSizing.RowCount = 1
        Me.TableLayoutPanelInitialMenuSizing.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelInitialMenuSizing.Size = New System.Drawing.Size(230, 1)
        ' No control in this panel takes focus, so TabIndex 27 leaves the Tab order unchanged.
        Me.TableLayoutPanelInitialMenuSizing.TabIndex = 27
        '
        'LabelInitialMenuSizing
        '
        Me.LabelInitialMenuSizing.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LabelInitialMenuSizing.AutoSize = True
        Me.LabelInitialMenuSizing.Location = New System.Drawing.Point(3, 0)
        Me.LabelInitialMenuSizing.Name = "LabelInitialMenuSizing"
        ' The width of 95 is the same measured width as the timeout menu's sizing label, so both
        ' menus work out column 0 as 95 + 3 + 3 + 129 = 230 px.
        Me.LabelInitialMenuSizing.Size = New System.Drawing.Size(95, 1)
        Me.LabelInitialMenuSizing.TabIndex = 0
        ' The text matches the longest visible label in this menu, Queue on Timeout, which is how
        ' the sizing width stays equal to that label's width.
        Me.LabelInitialMenuSizing.Text = "Queue on Timeout"
        Me.LabelInitialMenuSizing.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TableLayoutPanelInitialMenuPlayASA
        '
        Me.TableLayoutPanelInitialMenuPlayASA.AutoSize = True
        Me.TableLayoutPanelInitialMenuPlayASA.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanelInitialMenuPlayASA.ColumnCount = 2
        Me.TableLayoutPanelInitialMenuPlayASA.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelInitialMenuPlayASA.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 129.0!))
        Me.TableLayoutPanelInitialMenuPlayASA.Controls.Add(Me.LabelInitialMenuPlayASA, 0, 0)
        Me.TableLayoutPanelInitialMenuPlayASA.Controls.Add(Me.CheckBoxInitialMenuPlayASA, 1, 0)
        Me.TableLayoutPanelInitialMenuPlayASA.Dock = System.Windows.Forms.DockStyle.Fill
        ' Y 78 is 3 × 26, the top of row 3.
        Me.TableLayoutPanelInitialMenuPlayASA.Location = New System.Drawing.Point(0, 78)
        Me.TableLayoutPanelInitialMenuPlayASA.Margin = New System.Windows.Forms.Padding(0, 0, 6, 0)
        Me.TableLayoutPanelInitialMenuPlayASA.Name = "TableLayoutPanelInitialMenuPlayASA"
        Me.TableLayoutPanelInitialMenuPlayASA.RowCount = 1
        Me.TableLayoutPanelInitialMenuPlayASA.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelInitialMenuPlayASA.Size = New System.Drawing.Size(230, 26)
        Me.TableLayoutPanelInitialMenuPlayASA.TabIndex = 3
        '
        'LabelInitialMenuPlayASA
        '
        Me.LabelInitialMenuPlayASA.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LabelInitialMenuPlayASA.AutoSize = True
        Me.LabelInitialMenuPlayASA.Location = New System.Drawing.Point(3, 6)
        Me.LabelInitialMenuPlayASA.Name = "LabelInitialMenuPlayASA"
        Me.LabelInitialMenuPlayASA.Size = New System.Drawing.Size(78, 13)
        Me.LabelInitialMenuPlayASA.TabIndex = 0
        Me.LabelInitialMenuPlayASA.Text = "Play Wait Time"
        Me.LabelInitialMenuPlayASA.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CheckBoxInitialMenuPlayASA
        '
        Me.CheckBoxInitialMenuPlayASA.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.CheckBoxInitialMenuPlayASA.AutoSize = True
        Me.CheckBoxInitialMenuPlayASA.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        ' X 104 is the 101 px label column plus 3, the input X shared by both menus.
        Me.CheckBoxInitialMenuPlayASA.Location = New System.Drawing.Point(104, 6)
        Me.CheckBoxInitialMenuPlayASA.Name = "CheckBoxInitialMenuPlayASA"
        Me.CheckBoxInitialMenuPlayASA.Size = New System.Drawing.Size(15, LAST_SPEECH_SETTING_COLUMN_INDEX)
        Me.CheckBoxInitialMenuPlayASA.TabIndex = 1
        Me.CheckBoxInitialMenuPlayASA.UseVisualStyleBackColor = True
        '
        'TableLayoutPanelInitialMenuPrompt
        '
        Me.TableLayoutPanelInitialMenuPrompt.AutoSize = True
        Me.TableLayoutPanelInitialMenuPrompt.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanelInitialMenuPrompt.ColumnCount = 3
        Me.TableLayoutPanelInitialMenuPrompt.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelInitialMenuPrompt.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 100.0!))
        ' These are the same 100 px and 29 px columns as in the timeout prompt row.
        Me.TableLayoutPanelInitialMenuPrompt.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 29.0!))
        Me.TableLayoutPanelInitialMenuPrompt.Controls.Add(Me.LabelInitialMenuPrompt, 0, 0)
        Me.TableLayoutPanelInitialMenuPrompt.Controls.Add(Me.ButtonSelectInitialMenuPrompt, 2, 0)
        Me.TableLayoutPanelInitialMenuPrompt.Controls.Add(Me.TextBoxInitialMenuPrompt, 1, 0)
        Me.TableLayoutPanelInitialMenuPrompt.Dock = System.Windows.Forms.DockStyle.Fill
        ' Y 26 is the top of row 1.
        Me.TableLayoutPanelInitialMenuPrompt.Location = New System.Drawing.Point(0, 26)
        Me.TableLayoutPanelInitialMenuPrompt.Margin = New System.Windows.Forms.Padding(0, 0, 6, 0)
        Me.TableLayoutPanelInitialMenuPrompt.Name = "TableLayoutPanelInitialMenuPrompt"
        Me.TableLayoutPanelInitialMenuPrompt.RowCount = 1
        Me.TableLayoutPanelInitialMenuPrompt.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelInitialMenuPrompt.Size = New System.Drawing.Size(230, 26)
        Me.TableLayoutPanelInitialMenuPrompt.TabIndex = 1
        '
        'LabelInitialMenuPrompt
        '
        Me.LabelInitialMenuPrompt.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LabelInitialMenuPrompt.AutoSize = True
        Me.LabelInitialMenuPrompt.Location = New System.Drawing.Point(3, 6)
        Me.LabelInitialMenuPrompt.Name = "LabelInitialMenuPrompt"
        Me.LabelInitialMenuPrompt.Size = New System.Drawing.Size(40, 13)
        Me.LabelInitialMenuPrompt.TabIndex = 0
        Me.LabelInitialMenuPrompt.Text = "Prompt"
        Me.LabelInitialMenuPrompt.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ButtonSelectInitialMenuPrompt
        '
        Me.ButtonSelectInitialMenuPrompt.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ButtonSelectInitialMenuPrompt.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonSelectInitialMenuPrompt.Image = My.Resources.Resources.Ellipsis_16x16
        ' Worked: 101 + 100 + 3 = 204 across and (26 − 20) / 2 = 3 down.
        Me.ButtonSelectInitialMenuPrompt.Location = New System.Drawing.Point(204, 3)
        Me.ButtonSelectInitialMenuPrompt.Name = "ButtonSelectInitialMenuPrompt"
        Me.ButtonSelectInitialMenuPrompt.Size = New System.Drawing.Size(20, 20)
        Me.ButtonSelectInitialMenuPrompt.TabIndex = 2
        Me.ButtonSelectInitialMenuPrompt.UseVisualStyleBackColor = True
        '
        'TextBoxInitialMenuPrompt
        '
        Me.TextBoxInitialMenuPrompt.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.TextBoxInitialMenuPrompt.Location = New System.Drawing.Point(104, 3)
        Me.TextBoxInitialMenuPrompt.Name = "TextBoxInitialMenuPrompt"
        Me.TextBoxInitialMenuPrompt.Size = New System.Drawing.Size(94, 20)
        Me.TextBoxInitialMenuPrompt.TabIndex = 1
        '
        'TableLayoutPanelInitialMenuEnabled
        '
        Me.TableLayoutPanelInitialMenuEnabled.AutoSize = True
        Me.TableLayoutPanelInitialMenuEnabled.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanelInitialMenuEnabled.ColumnCount = 2
        Me.TableLayoutPanelInitialMenuEnabled.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelInitialMenuEnabled.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 129.0!))
        Me.TableLayoutPanelInitialMenuEnabled.Controls.Add(Me.LabelInitialMenuEnabled, 0, 0)
        Me.TableLayoutPanelInitialMenuEnabled.Controls.Add(Me.CheckBoxInitialMenuEnabled, 1, 0)
        Me.TableLayoutPanelInitialMenuEnabled.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelInitialMenuEnabled.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanelInitialMenuEnabled.Margin = New System.Windows.Forms.Padding(0, 0, 6, 0)
        ' This is the same 200 px floor as the timeout menu's Enabled row.
        Me.TableLayoutPanelInitialMenuEnabled.MinimumSize = New System.Drawing.Size(200, 0)
        Me.TableLayoutPanelInitialMenuEnabled.Name = "TableLayoutPanelInitialMenuEnabled"
        Me.TableLayoutPanelInitialMenuEnabled.RowCount = 1
        Me.TableLayoutPanelInitialMenuEnabled.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelInitialMenuEnabled.Size = New System.Drawing.Size(230, 26)
        ' TabIndex 0 makes Enabled the first stop inside the initial menu.
        Me.TableLayoutPanelInitialMenuEnabled.TabIndex = 0
        '
        'LabelInitialMenuEnabled
        '
        Me.LabelInitialMenuEnabled.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LabelInitialMenuEnabled.AutoSize = True
        Me.LabelInitialMenuEnabled.Location = New System.Drawing.Point(3, 6)
        Me.LabelInitialMenuEnabled.Name = "LabelInitialMenuEnabled"
        Me.LabelInitialMenuEnabled.Size = New System.Drawing.Size(46, 13)
        Me.LabelInitialMenuEnabled.TabIndex = 0
        Me.LabelInitialMenuEnabled.Text = "Enabled"
        Me.LabelInitialMenuEnabled.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CheckBoxInitialMenuEnabled
        '
        Me.CheckBoxInitialMenuEnabled.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.CheckBoxInitialMenuEnabled.AutoSize = True
        Me.CheckBoxInitialMenuEnabled.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CheckBoxInitialMenuEnabled.Location = New System.Drawing.Point(104, 6)
        Me.CheckBoxInitialMenuEnabled.Name = "CheckBoxInitialMenuEnabled"
        Me.CheckBoxInitialMenuEnabled.Size = New System.Drawing.Size(15, LAST_SPEECH_SETTING_COLUMN_INDEX)
        Me.CheckBoxInitialMenuEnabled.TabIndex = 1
        Me.CheckBoxInitialMenuEnabled.UseVisualStyleBackColor = True
        '
        'TableLayoutPanelInitialMenuPlayPosition
        '
        Me.TableLayoutPanelInitialMenuPlayPosition.AutoSize = True
        Me.TableLayoutPanelInitialMenuPlayPosition.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanelInitialMenuPlayPosition.ColumnCount = 2
        Me.TableLayoutPanelInitialMenuPlayPosition.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelInitialMenuPlayPosition.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 129.0!))
        Me.TableLayoutPanelInitialMenuPlayPosition.Controls.Add(Me.LabelInitialMenuPlayPosition, 0, 0)
        Me.TableLayoutPanelInitialMenuPlayPosition.Controls.Add(Me.CheckBoxInitialMenuPlayPosition, 1, 0)
        Me.TableLayoutPanelInitialMenuPlayPosition.Dock = System.Windows.Forms.DockStyle.Fill
        ' Y 52 is 2 × 26, the top of row 2.
        Me.TableLayoutPanelInitialMenuPlayPosition.Location = New System.Drawing.Point(0, 52)
        Me.TableLayoutPanelInitialMenuPlayPosition.Margin = New System.Windows.Forms.Padding(0, 0, 6, 0)
        Me.TableLayoutPanelInitialMenuPlayPosition.Name = "TableLayoutPanelInitialMenuPlayPosition"
        Me.TableLayoutPanelInitialMenuPlayPosition.RowCount = 1
        Me.TableLayoutPanelInitialMenuPlayPosition.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelInitialMenuPlayPosition.Size = New System.Drawing.Size(230, 26)
        Me.TableLayoutPanelInitialMenuPlayPosition.TabIndex = 2
        '
        'LabelInitialMenuPlayPosition
        '
        Me.LabelInitialMenuPlayPosition.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LabelInitialMenuPlayPosition.AutoSize = True
        Me.LabelInitialMenuPlayPosition.Location = New System.Drawing.Point(3, 6)
        Me.LabelInitialMenuPlayPosition.Name = "LabelInitialMenuPlayPosition"
        Me.LabelInitialMenuPlayPosition.Size = New System.Drawing.Size(67, 13)
        Me.LabelInitialMenuPlayPosition.TabIndex = 0
        Me.LabelInitialMenuPlayPosition.Text = "Play Position"
        Me.LabelInitialMenuPlayPosition.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CheckBoxInitialMenuPlayPosition
        '
        Me.CheckBoxInitialMenuPlayPosition.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.CheckBoxInitialMenuPlayPosition.AutoSize = True
        Me.CheckBoxInitialMenuPlayPosition.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CheckBoxInitialMenuPlayPosition.Location = New System.Drawing.Point(104, 6)
        Me.CheckBoxInitialMenuPlayPosition.Name = "CheckBoxInitialMenuPlayPosition"
        Me.CheckBoxInitialMenuPlayPosition.Size = New System.Drawing.Size(15, LAST_SPEECH_SETTING_COLUMN_INDEX)
        Me.CheckBoxInitialMenuPlayPosition.TabIndex = 1
        Me.CheckBoxInitialMenuPlayPosition.UseVisualStyleBackColor = True
        '
        'PanelInitialMenuOptions
        '
        Me.PanelInitialMenuOptions.AutoSize = True
        Me.PanelInitialMenuOptions.Controls.Add(Me.GroupBoxInitialMenuOptions)
        Me.PanelInitialMenuOptions.Dock = System.Windows.Forms.DockStyle.Fill
        ' X 239 again comes from a 236 px column 0 plus a 3 px margin.
        Me.PanelInitialMenuOptions.Location = New System.Drawing.Point(239, 3)
        Me.PanelInitialMenuOptions.Name = "PanelInitialMenuOptions"
        ' As in the timeout menu, the options group spans rows 0 to 3, beside Enabled through Play
        ' Wait Time.
        Me.TableLayoutPanelInitialMenu.SetRowSpan(Me.PanelInitialMenuOptions, 4)
        ' The size matches the timeout menu's options panel, 132 × 98, so both option groups take
        ' the same space.
        Me.PanelInitialMenuOptions.Size = New System.Drawing.Size(132, 98)
        Me.PanelInitialMenuOptions.TabIndex = 6
        '
        'GroupBoxInitialMenuOptions
        '
        Me.GroupBoxInitialMenuOptions.AutoSize = True
        ' The initial menu's option check boxes are added in the same order as the timeout menu's,
        ' and they use the same Locations below.
        Me.GroupBoxInitialMenuOptions.Controls.Add(Me.CheckBoxInitialMenuOptionExit)
        Me.GroupBoxInitialMenuOptions.Controls.Add(Me.CheckBoxInitialMenuOptionCallback)
        Me.GroupBoxInitialMenuOptions.Controls.Add(Me.CheckBoxInitialMenuOptionMessage)
        Me.GroupBoxInitialMenuOptions.Controls.Add(Me.CheckBoxInitialMenuOptionQueue)
        Me.GroupBoxInitialMenuOptions.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBoxInitialMenuOptions.Location = New System.Drawing.Point(0, 0)
        Me.GroupBoxInitialMenuOptions.Name = "GroupBoxInitialMenuOptions"
        Me.GroupBoxInitialMenuOptions.Size = New System.Drawing.Size(132, 98)
        Me.GroupBoxInitialMenuOptions.TabIndex = 0
        Me.GroupBoxInitialMenuOptions.TabStop = False
        Me.GroupBoxInitialMenuOptions.Text = "Menu Options"
        '
        'CheckBoxInitialMenuOptionExit
        '
        Me.CheckBoxInitialMenuOptionExit.AutoSize = True
        ' Y 76 is the fourth slot: 19 + 3 × 19.
        Me.CheckBoxInitialMenuOptionExit.Location = New System.Drawing.Point(16, 76)
        Me.CheckBoxInitialMenuOptionExit.Name = "CheckBoxInitialMenuOptionExit"
        Me.CheckBoxInitialMenuOptionExit.Size = New System.Drawing.Size(43, 17)
        Me.CheckBoxInitialMenuOptionExit.TabIndex = 3
        Me.CheckBoxInitialMenuOptionExit.Text = "Exit"
        Me.CheckBoxInitialMenuOptionExit.UseVisualStyleBackColor = True
        '
        'CheckBoxInitialMenuOptionCallback
        '
        Me.CheckBoxInitialMenuOptionCallback.AutoSize = True
        Me.CheckBoxInitialMenuOptionCallback.Location = New System.Drawing.Point(16, 57)
        Me.CheckBoxInitialMenuOptionCallback.Name = "CheckBoxInitialMenuOptionCallback"
        Me.CheckBoxInitialMenuOptionCallback.Size = New System.Drawing.Size(110, 17)
        Me.CheckBoxInitialMenuOptionCallback.TabIndex = 2
        Me.CheckBoxInitialMenuOptionCallback.Text = "Request Callback"
        Me.CheckBoxInitialMenuOptionCallback.UseVisualStyleBackColor = True
        '
        'CheckBoxInitialMenuOptionMessage
        '
        Me.CheckBoxInitialMenuOptionMessage.AutoSize = True
        Me.CheckBoxInitialMenuOptionMessage.Location = New System.Drawing.Point(16, 38)
        Me.CheckBoxInitialMenuOptionMessage.Name = "CheckBoxInitialMenuOptionMessage"
        Me.CheckBoxInitialMenuOptionMessage.Size = New System.Drawing.Size(102, 17)
        Me.CheckBoxInitialMenuOptionMessage.TabIndex = 1
        Me.CheckBoxInitialMenuOptionMessage.Text = "Leave Message"
        Me.CheckBoxInitialMenuOptionMessage.UseVisualStyleBackColor = True
        '
        'CheckBoxInitialMenuOptionQueue
        '
        Me.CheckBoxInitialMenuOptionQueue.AutoSize = True
        ' Y 19 is the first slot, below the group's caption.
        Me.CheckBoxInitialMenuOptionQueue.Location = New System.Drawing.Point(16, 19)
        Me.CheckBoxInitialMenuOptionQueue.Name = "CheckBoxInitialMenuOptionQueue"
        Me.CheckBoxInitialMenuOptionQueue.Size = New System.Drawing.Size(58, 17)
        Me.CheckBoxInitialMenuOptionQueue.TabIndex = 0
        Me.CheckBoxInitialMenuOptionQueue.Text = "Queue"
        Me.CheckBoxInitialMenuOptionQueue.UseVisualStyleBackColor = True
        '
        'TableLayoutPanelNoticePhrase
        '
        Me.TableLayoutPanelNoticePhrase.AutoSize = True
        Me.TableLayoutPanelNoticePhrase.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanelNoticePhrase.ColumnCount = 3
        Me.TableLayoutPanelNoticePhrase.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelNoticePhrase.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 100.0!))
        Me.TableLayoutPanelNoticePhrase.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 29.0!))
        Me.TableLayoutPanelNoticePhrase.Controls.Add(Me.LabelNoticePhrase, 0, 0)
        Me.TableLayoutPanelNoticePhrase.Controls.Add(Me.ButtonSelectNoticePhrase, 2, 0)
        Me.TableLayoutPanelNoticePhrase.Controls.Add(Me.TextBoxNoticePhrase, 1, 0)
        Me.TableLayoutPanelNoticePhrase.Dock = System.Windows.Forms.DockStyle.Fill
        ' Worked: Y 35 is 3 + 32, the top of row 1.
        Me.TableLayoutPanelNoticePhrase.Location = New System.Drawing.Point(6, 35)
        Me.TableLayoutPanelNoticePhrase.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.TableLayoutPanelNoticePhrase.MinimumSize = New System.Drawing.Size(200, 0)
        Me.TableLayoutPanelNoticePhrase.Name = "TableLayoutPanelNoticePhrase"
        Me.TableLayoutPanelNoticePhrase.RowCount = 1
        Me.TableLayoutPanelNoticePhrase.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelNoticePhrase.Size = New System.Drawing.Size(230, 32)
        ' TabIndex 2 comes after the greeting row at 0 and its Prevent Interrupt box at 1.
        Me.TableLayoutPanelNoticePhrase.TabIndex = 2
        '
        'LabelNoticePhrase
        '
        Me.LabelNoticePhrase.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LabelNoticePhrase.AutoSize = True
        Me.LabelNoticePhrase.Location = New System.Drawing.Point(3, 9)
        Me.LabelNoticePhrase.Name = "LabelNoticePhrase"
        Me.LabelNoticePhrase.Size = New System.Drawing.Size(74, 13)
        Me.LabelNoticePhrase.TabIndex = 0
        Me.LabelNoticePhrase.Text = "Notice Phrase"
        Me.LabelNoticePhrase.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ButtonSelectNoticePhrase
        '
        Me.ButtonSelectNoticePhrase.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ButtonSelectNoticePhrase.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonSelectNoticePhrase.Image = My.Resources.Resources.Ellipsis_16x16
        ' X 204 and Y 6 are the same as in the greeting row.
        Me.ButtonSelectNoticePhrase.Location = New System.Drawing.Point(204, 6)
        Me.ButtonSelectNoticePhrase.Name = "ButtonSelectNoticePhrase"
        Me.ButtonSelectNoticePhrase.Size = New System.Drawing.Size(20, 20)
        Me.ButtonSelectNoticePhrase.TabIndex = 2
        Me.ButtonSelectNoticePhrase.UseVisualStyleBackColor = True
        '
        'TextBoxNoticePhrase
        '
        Me.TextBoxNoticePhrase.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.TextBoxNoticePhrase.Location = New System.Drawing.Point(104, 6)
        Me.TextBoxNoticePhrase.Name = "TextBoxNoticePhrase"
        Me.TextBoxNoticePhrase.Size = New System.Drawing.Size(94, 20)
        Me.TextBoxNoticePhrase.TabIndex = 1
        '
        'CheckBoxGreetingPhraseNoDialOver
        '
        Me.CheckBoxGreetingPhraseNoDialOver.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.CheckBoxGreetingPhraseNoDialOver.AutoSize = True
        ' Worked: X 245 is column 1's start at 242 plus the 3 px default margin. Vertically, (32 −
        ' 19) / 2 = 6.5 rounds to 6, and row 0 starts at 3, which gives Y 9.
        Me.CheckBoxGreetingPhraseNoDialOver.Location = New System.Drawing.Point(245, 9)
        Me.CheckBoxGreetingPhraseNoDialOver.Name = "CheckBoxGreetingPhraseNoDialOver"
        ' The 2 px top padding lowers the check box's text to line up with the text box in the
        ' cell to its left.
        Me.CheckBoxGreetingPhraseNoDialOver.Padding = New System.Windows.Forms.Padding(0, 2, 0, 0)
        ' The auto-sized height is the 17 px check box plus the 2 px of padding, which gives 19.
        Me.CheckBoxGreetingPhraseNoDialOver.Size = New System.Drawing.Size(105, 19)
        ' TabIndex 1 puts this box between the greeting row at 0 and the notice row at 2, so Tab
        ' goes across row 0 before moving down.
        Me.CheckBoxGreetingPhraseNoDialOver.TabIndex = 1
        Me.CheckBoxGreetingPhraseNoDialOver.Text = "Prevent Interrupt"
        Me.CheckBoxGreetingPhraseNoDialOver.UseVisualStyleBackColor = True
        '
        'CheckBoxNoticePhraseNoDialOver
        '
        Me.CheckBoxNoticePhraseNoDialOver.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.CheckBoxNoticePhraseNoDialOver.AutoSize = True
        ' Worked Y: row 1 starts at 35, and the 19 px box is centred 6 px below that, which gives
        ' 41.
        Me.CheckBoxNoticePhraseNoDialOver.Location = New System.Drawing.Point(245, 41)
        Me.CheckBoxNoticePhraseNoDialOver.Name = "CheckBoxNoticePhraseNoDialOver"
        Me.CheckBoxNoticePhraseNoDialOver.Padding = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.CheckBoxNoticePhraseNoDialOver.Size = New System.Drawing.Size(105, 19)
        ' TabIndex 3 follows the notice row at 2.
        Me.CheckBoxNoticePhraseNoDialOver.TabIndex = 3
        Me.CheckBoxNoticePhraseNoDialOver.Text = "Prevent Interrupt"
        Me.CheckBoxNoticePhraseNoDialOver.UseVisualStyleBackColor = True
        '
        'TableLayoutPanelPromptInterval
        '
        Me.TableLayoutPanelPromptInterval.AutoSize = True
        Me.TableLayoutPanelPromptInterval.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanelPromptInterval.ColumnCount = 2
        Me.TableLayoutPanelPromptInterval.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelPromptInterval.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 129.0!))
        Me.TableLayoutPanelPromptInterval.Controls.Add(Me.LabelPromptInterval, 0, 0)
        Me.TableLayoutPanelPromptInterval.Controls.Add(Me.NumericUpDownPromptInterval, 1, 0)
        Me.TableLayoutPanelPromptInterval.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelPromptInterval.Location = New System.Drawing.Point(6, 131)
        Me.TableLayoutPanelPromptInterval.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.TableLayoutPanelPromptInterval.Name = "TableLayoutPanelPromptInterval"
        Me.TableLayoutPanelPromptInterval.RowCount = 1
        Me.TableLayoutPanelPromptInterval.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelPromptInterval.Size = New System.Drawing.Size(230, 32)
        ' TabIndex 10 follows the Max Calls parameter at 9.
        Me.TableLayoutPanelPromptInterval.TabIndex = 10
        '
        'LabelPromptInterval
        '
        Me.LabelPromptInterval.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LabelPromptInterval.AutoSize = True
        Me.LabelPromptInterval.Location = New System.Drawing.Point(3, 9)
        Me.LabelPromptInterval.Name = "LabelPromptInterval"
        Me.LabelPromptInterval.Size = New System.Drawing.Size(83, 13)
        Me.LabelPromptInterval.TabIndex = 0
        Me.LabelPromptInterval.Text = "Timeout Interval"
        Me.LabelPromptInterval.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'NumericUpDownPromptInterval
        '
        Me.NumericUpDownPromptInterval.Anchor = System.Windows.Forms.AnchorStyles.Left
        ' No range is set, so the interval is limited to whole numbers from 0 to 100 by the
        ' NumericUpDown defaults.
        Me.NumericUpDownPromptInterval.Location = New System.Drawing.Point(104, 6)
        Me.NumericUpDownPromptInterval.Name = "NumericUpDownPromptInterval"
        ' This is the same 74 × 20 size as the Menu Iterations spinner, so both numeric inputs
        ' have the same width.
        Me.NumericUpDownPromptInterval.Size = New System.Drawing.Size(74, 20)
        Me.NumericUpDownPromptInterval.TabIndex = 1
        '
        'TableLayoutPanelNoAgentsAction
        '
        Me.TableLayoutPanelNoAgentsAction.AutoSize = True
        Me.TableLayoutPanelNoAgentsAction.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanelNoAgentsAction.ColumnCount = 2
        Me.TableLayoutPanelNoAgentsAction.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelNoAgentsAction.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 129.0!))
        Me.TableLayoutPanelNoAgentsAction.Controls.Add(Me.LabelNoAgentsAction, 0, 0)
        Me.TableLayoutPanelNoAgentsAction.Controls.Add(Me.ComboBoxNoAgentsAction, 1, 0)
        Me.TableLayoutPanelNoAgentsAction.Dock = System.Windows.Forms.DockStyle.Fill
        ' Worked Y: 3 + 2 × 32 = 67, the top of row 2.
        Me.TableLayoutPanelNoAgentsAction.Location = New System.Drawing.Point(6, 67)
        Me.TableLayoutPanelNoAgentsAction.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.TableLayoutPanelNoAgentsAction.MinimumSize = New System.Drawing.Size(200, 0)
        Me.TableLayoutPanelNoAgentsAction.Name = "TableLayoutPanelNoAgentsAction"
        Me.TableLayoutPanelNoAgentsAction.RowCount = 1
        Me.TableLayoutPanelNoAgentsAction.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelNoAgentsAction.Size = New System.Drawing.Size(230, 32)
        ' TabIndex 4 follows the notice Prevent Interrupt box at 3.
        Me.TableLayoutPanelNoAgentsAction.TabIndex = 4
        '
        'LabelNoAgentsAction
        '
        Me.LabelNoAgentsAction.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LabelNoAgentsAction.AutoSize = True
        Me.LabelNoAgentsAction.Location = New System.Drawing.Point(3, 9)
        Me.LabelNoAgentsAction.Name = "LabelNoAgentsAction"
        ' At 90 px this is the widest visible label among the top rows, and it is still under the
        ' 95 px sizing width.
        Me.LabelNoAgentsAction.Size = New System.Drawing.Size(90, 13)
        Me.LabelNoAgentsAction.TabIndex = 0
        Me.LabelNoAgentsAction.Text = "No Agents Action"
        Me.LabelNoAgentsAction.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ComboBoxNoAgentsAction
        '
        Me.ComboBoxNoAgentsAction.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ComboBoxNoAgentsAction.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxNoAgentsAction.FormattingEnabled = True
        Me.ComboBoxNoAgentsAction.Location = New System.Drawing.Point(104, 5)
        Me.ComboBoxNoAgentsAction.Name = "ComboBoxNoAgentsAction"
        Me.ComboBoxNoAgentsAction.Size = New System.Drawing.Size(94, 21)
        Me.ComboBoxNoAgentsAction.TabIndex = 1
        '
        'TextBoxNoAgentsActionParameter
        '
        Me.TextBoxNoAgentsActionParameter.Anchor = System.Windows.Forms.AnchorStyles.Left
        ' Parameter boxes are 74 px wide. They are anchored left in an auto-size column, so they
        ' do not stretch when the page gets wider.
        Me.TextBoxNoAgentsActionParameter.Location = New System.Drawing.Point(245, 73)
        ' Worked Y: 67 + 6 = 73, which centres a 20 px box in row 2.
        Me.TextBoxNoAgentsActionParameter.Name = "TextBoxNoAgentsActionParameter"
        Me.TextBoxNoAgentsActionParameter.Size = New System.Drawing.Size(74, 20)
        ' TabIndex 5 follows the No Agents row at 4, so Tab reaches the parameter right after the
        ' action is chosen.
        Me.TextBoxNoAgentsActionParameter.TabIndex = 5
        '
        'TextBoxMaxWaitActionParameter
        '
        Me.TextBoxMaxWaitActionParameter.Anchor = System.Windows.Forms.AnchorStyles.Left
        ' Worked Y: row 3 starts at 99, and the 20 px box is centred (32 − 20) / 2 = 6 below that,
        ' which gives 105.
        Me.TextBoxMaxWaitActionParameter.Location = New System.Drawing.Point(245, 105)
        Me.TextBoxMaxWaitActionParameter.Name = "TextBoxMaxWaitActionParameter"
        Me.TextBoxMaxWaitActionParameter.Size = New System.Drawing.Size(74, 20)
        ' TabIndex 7 follows the Max Wait row at 6.
        Me.TextBoxMaxWaitActionParameter.TabIndex = 7
        '
        'TableLayoutPanelQueueDialogSizing
        '
        Me.TableLayoutPanelQueueDialogSizing.ColumnCount = 2
        ' The first column here is auto-size and is measured from the sizing label. The second
        ' column is the same fixed 129 px input column as in the visible rows.
        Me.TableLayoutPanelQueueDialogSizing.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanelQueueDialogSizing.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 129.0!))
        ' Only the label is added, and the 129 px column stays empty, so the panel asks for the
        ' label's width plus 129.
        Me.TableLayoutPanelQueueDialogSizing.Controls.Add(Me.LabelQueueDialogSizing, 0, 0)
        Me.TableLayoutPanelQueueDialogSizing.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelQueueDialogSizing.Location = New System.Drawing.Point(6, 571)
        ' These are the same 6 px side margins as the visible top-level rows, so this panel makes
        ' column 0 of the outer table 230 + 6 + 6 = 242 px.
        Me.TableLayoutPanelQueueDialogSizing.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.TableLayoutPanelQueueDialogSizing.Name = "TableLayoutPanelQueueDialogSizing"
        Me.TableLayoutPanelQueueDialogSizing.RowCount = 1
        Me.TableLayoutPanelQueueDialogSizing.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelQueueDialogSizing.Size = New System.Drawing.Size(230, 1)
        ' TabIndex 42 is outside the 0 to 13 range of the visible rows. Nothing here takes focus,
        ' so it does not change the Tab order.
        Me.TableLayoutPanelQueueDialogSizing.TabIndex = 42
        '
        'LabelQueueDialogSizing
        '
        Me.LabelQueueDialogSizing.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LabelQueueDialogSizing.AutoSize = True
        Me.LabelQueueDialogSizing.Location = New System.Drawing.Point(3, 0)
        Me.LabelQueueDialogSizing.Name = "LabelQueueDialogSizing"
        Me.LabelQueueDialogSizing.Size = New System.Drawing.Size(95, 13)
        Me.LabelQueueDialogSizing.TabIndex = 0
        ' The top-level rows use the same reference text as the two menus, so their label columns
        ' are all sized from the same 95 px measured width.
        Me.LabelQueueDialogSizing.Text = "Queue on Timeout"
        Me.LabelQueueDialogSizing.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TableLayoutPanelInitialMenuQueueOnTimeout
        '
        Me.TableLayoutPanelInitialMenuQueueOnTimeout.AutoSize = True
        Me.TableLayoutPanelInitialMenuQueueOnTimeout.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanelInitialMenuQueueOnTimeout.ColumnCount = 2
        Me.TableLayoutPanelInitialMenuQueueOnTimeout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelInitialMenuQueueOnTimeout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 129.0!))
        Me.TableLayoutPanelInitialMenuQueueOnTimeout.Controls.Add(Me.LabelInitialMenuQueueOnTimeout, 0, 0)
        Me.TableLayoutPanelInitialMenuQueueOnTimeout.Controls.Add(Me.CheckBoxInitialMenuQueueOnTimeout, 1, 0)
        Me.TableLayoutPanelInitialMenuQueueOnTimeout.Dock = System.Windows.Forms.DockStyle.Fill
        ' Row 4 of the initial menu, directly below the Play Wait Time row.
        Me.TableLayoutPanelInitialMenuQueueOnTimeout.Location = New System.Drawing.Point(0, 104)
        Me.TableLayoutPanelInitialMenuQueueOnTimeout.Margin = New System.Windows.Forms.Padding(0, 0, 6, 0)
        Me.TableLayoutPanelInitialMenuQueueOnTimeout.Name = "TableLayoutPanelInitialMenuQueueOnTimeout"
        Me.TableLayoutPanelInitialMenuQueueOnTimeout.RowCount = 1
        Me.TableLayoutPanelInitialMenuQueueOnTimeout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelInitialMenuQueueOnTimeout.Size = New System.Drawing.Size(230, 26)
        ' TabIndex 4 puts Queue on Timeout after Play Wait Time at 3 in the initial menu.
        Me.TableLayoutPanelInitialMenuQueueOnTimeout.TabIndex = 4
        '
        'LabelInitialMenuQueueOnTimeout
        '
        Me.LabelInitialMenuQueueOnTimeout.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LabelInitialMenuQueueOnTimeout.AutoSize = True
        Me.LabelInitialMenuQueueOnTimeout.Location = New System.Drawing.Point(3, 6)
        Me.LabelInitialMenuQueueOnTimeout.Name = "LabelInitialMenuQueueOnTimeout"
        ' This label measures 95 px, the width both menu sizing labels reproduce by using the same
        ' text.
        Me.LabelInitialMenuQueueOnTimeout.Size = New System.Drawing.Size(95, 13)
        Me.LabelInitialMenuQueueOnTimeout.TabIndex = 0
        Me.LabelInitialMenuQueueOnTimeout.Text = "Queue on Timeout"
        Me.LabelInitialMenuQueueOnTimeout.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CheckBoxInitialMenuQueueOnTimeout
        '
        Me.CheckBoxInitialMenuQueueOnTimeout.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.CheckBoxInitialMenuQueueOnTimeout.AutoSize = True
        Me.CheckBoxInitialMenuQueueOnTimeout.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        ' X 104 and Y 6 are the shared input X and the centring offset for a 26 px row.
        Me.CheckBoxInitialMenuQueueOnTimeout.Location = New System.Drawing.Point(104, 6)
        Me.CheckBoxInitialMenuQueueOnTimeout.Name = "CheckBoxInitialMenuQueueOnTimeout"
        Me.CheckBoxInitialMenuQueueOnTimeout.Size = New System.Drawing.Size(15, LAST_SPEECH_SETTING_COLUMN_INDEX)
        Me.CheckBoxInitialMenuQueueOnTimeout.TabIndex = 1
        Me.CheckBoxInitialMenuQueueOnTimeout.UseVisualStyleBackColor = True
        '
        'TableLayoutPanelHoldingMenuQueueOnTimeout
        '
        Me.TableLayoutPanelHoldingMenuQueueOnTimeout.AutoSize = True
        Me.TableLayoutPanelHoldingMenuQueueOnTimeout.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanelHoldingMenuQueueOnTimeout.ColumnCount = 2
        Me.TableLayoutPanelHoldingMenuQueueOnTimeout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelHoldingMenuQueueOnTimeout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 129.0!))
        Me.TableLayoutPanelHoldingMenuQueueOnTimeout.Controls.Add(Me.LabelHoldingMenuQueueOnTimeout, 0, 0)
        Me.TableLayoutPanelHoldingMenuQueueOnTimeout.Controls.Add(Me.CheckBoxHoldingMenuQueueOnTimeout, 1, 0)
        Me.TableLayoutPanelHoldingMenuQueueOnTimeout.Dock = System.Windows.Forms.DockStyle.Fill
        ' Row 4 of the timeout menu, between Play Wait Time and Menu Iterations.
        Me.TableLayoutPanelHoldingMenuQueueOnTimeout.Location = New System.Drawing.Point(0, 104)
        Me.TableLayoutPanelHoldingMenuQueueOnTimeout.Margin = New System.Windows.Forms.Padding(0, 0, 6, 0)
        Me.TableLayoutPanelHoldingMenuQueueOnTimeout.Name = "TableLayoutPanelHoldingMenuQueueOnTimeout"
        Me.TableLayoutPanelHoldingMenuQueueOnTimeout.RowCount = 1
        Me.TableLayoutPanelHoldingMenuQueueOnTimeout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelHoldingMenuQueueOnTimeout.Size = New System.Drawing.Size(230, 26)
        ' TabIndex 4 follows Play Wait Time at 3 in the timeout menu.
        Me.TableLayoutPanelHoldingMenuQueueOnTimeout.TabIndex = 4
        '
        'LabelHoldingMenuQueueOnTimeout
        '
        Me.LabelHoldingMenuQueueOnTimeout.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LabelHoldingMenuQueueOnTimeout.AutoSize = True
        Me.LabelHoldingMenuQueueOnTimeout.Location = New System.Drawing.Point(3, 6)
        Me.LabelHoldingMenuQueueOnTimeout.Name = "LabelHoldingMenuQueueOnTimeout"
        Me.LabelHoldingMenuQueueOnTimeout.Size = New System.Drawing.Size(95, 13)
        Me.LabelHoldingMenuQueueOnTimeout.TabIndex = 0
        Me.LabelHoldingMenuQueueOnTimeout.Text = "Queue on Timeout"
        Me.LabelHoldingMenuQueueOnTimeout.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CheckBoxHoldingMenuQueueOnTimeout
        '
        Me.CheckBoxHoldingMenuQueueOnTimeout.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.CheckBoxHoldingMenuQueueOnTimeout.AutoSize = True
        Me.CheckBoxHoldingMenuQueueOnTimeout.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CheckBoxHoldingMenuQueueOnTimeout.Location = New System.Drawing.Point(104, 6)
        Me.CheckBoxHoldingMenuQueueOnTimeout.Name = "CheckBoxHoldingMenuQueueOnTimeout"
        Me.CheckBoxHoldingMenuQueueOnTimeout.Size = New System.Drawing.Size(15, LAST_SPEECH_SETTING_COLUMN_INDEX)
        Me.CheckBoxHoldingMenuQueueOnTimeout.TabIndex = 1
        Me.CheckBoxHoldingMenuQueueOnTimeout.UseVisualStyleBackColor = True
        '
        'ManageQueuesForm
        '
        Me.TableLayoutPanelQueueDialog.ResumeLayout(False)
        ' ResumeLayout(False) turns layout back on without running the layout that was held back,
        ' and the PerformLayout right after it runs that layout now. This pairing is repeated for
        ' every suspended container, in the same order they were suspended.
        Me.TableLayoutPanelQueueDialog.PerformLayout()
        Me.TableLayoutPanelMaxWaitAction.ResumeLayout(False)
        ' Each row panel gets its own layout pass, which places its label and input within the
        ' cell the outer table gave it.
        Me.TableLayoutPanelMaxWaitAction.PerformLayout()
        Me.TableLayoutPanelMaxCallsAction.ResumeLayout(False)
        Me.TableLayoutPanelMaxCallsAction.PerformLayout()
        Me.TableLayoutPanelAudioLengthTimeout.ResumeLayout(False)
        Me.TableLayoutPanelAudioLengthTimeout.PerformLayout()
        Me.GroupBoxHoldingMenu.ResumeLayout(False)
        Me.GroupBoxHoldingMenu.PerformLayout()
        Me.TableLayoutPanelHoldingMenu.ResumeLayout(False)
        ' The menu table's pass places its rows at 26 px steps and the options panel across rows 0
        ' to 3.
        Me.TableLayoutPanelHoldingMenu.PerformLayout()
        Me.TableLayoutPanelHoldingMenuSizing.ResumeLayout(False)
        Me.TableLayoutPanelHoldingMenuSizing.PerformLayout()
        Me.TableLayoutPanelHoldingMenuPlayASA.ResumeLayout(False)
        Me.TableLayoutPanelHoldingMenuPlayASA.PerformLayout()
        Me.TableLayoutPanelHoldingMenuPrompt.ResumeLayout(False)
        Me.TableLayoutPanelHoldingMenuPrompt.PerformLayout()
        Me.TableLayoutPanelHoldingMenuEnabled.ResumeLayout(False)
        Me.TableLayoutPanelHoldingMenuEnabled.PerformLayout()
        Me.TableLayoutPanelHoldingMenuPlayPosition.ResumeLayout(False)
        Me.TableLayoutPanelHoldingMenuPlayPosition.PerformLayout()
        Me.TableLayoutPanelHoldingMenuQueueOnTimeout.ResumeLayout(False)
        Me.TableLayoutPanelHoldingMenuQueueOnTimeout.PerformLayout()
        Me.PanelHoldingMenuOptions.ResumeLayout(False)
        ' The options Panel and its group box resume after the menu table. Their check boxes keep
        ' the fixed Locations set above, so this pass only settles docking.
        Me.PanelHoldingMenuOptions.PerformLayout()
        Me.GroupBoxHoldingMenuOptions.ResumeLayout(False)
        Me.GroupBoxHoldingMenuOptions.PerformLayout()
        Me.TableLayoutPanelPromptCount.ResumeLayout(False)
        Me.TableLayoutPanelPromptCount.PerformLayout()
        ' EndInit checks the value against the default 0 to 100 range now that all properties are
        ' set.
        CType(Me.NumericUpDownPromptCount, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanelGreetingPhrase.ResumeLayout(False)
        Me.TableLayoutPanelGreetingPhrase.PerformLayout()
        Me.GroupBoxInitialMenu.ResumeLayout(False)
        Me.GroupBoxInitialMenu.PerformLayout()
        Me.TableLayoutPanelInitialMenu.ResumeLayout(False)
        ' The initial menu resumes in the same order as the timeout menu: its table first, then
        ' each row panel.
        Me.TableLayoutPanelInitialMenu.PerformLayout()
        Me.TableLayoutPanelInitialMenuSizing.ResumeLayout(False)
        Me.TableLayoutPanelInitialMenuSizing.PerformLayout()
        Me.TableLayoutPanelInitialMenuPlayASA.ResumeLayout(False)
        Me.TableLayoutPanelInitialMenuPlayASA.PerformLayout()
        Me.TableLayoutPanelInitialMenuPrompt.ResumeLayout(False)
        Me.TableLayoutPanelInitialMenuPrompt.PerformLayout()
        Me.TableLayoutPanelInitialMenuEnabled.ResumeLayout(False)
        Me.TableLayoutPanelInitialMenuEnabled.PerformLayout()
        Me.TableLayoutPanelInitialMenuPlayPosition.ResumeLayout(False)
        Me.TableLayoutPanelInitialMenuPlayPosition.PerformLayout()
        Me.TableLayoutPanelInitialMenuQueueOnTimeout.ResumeLayout(False)
        Me.TableLayoutPanelInitialMenuQueueOnTimeout.PerformLayout()
        Me.PanelInitialMenuOptions.ResumeLayout(False)
        Me.PanelInitialMenuOptions.PerformLayout()
        Me.GroupBoxInitialMenuOptions.ResumeLayout(False)
        Me.GroupBoxInitialMenuOptions.PerformLayout()
        Me.TableLayoutPanelNoticePhrase.ResumeLayout(False)
        Me.TableLayoutPanelNoticePhrase.PerformLayout()
        Me.TableLayoutPanelPromptInterval.ResumeLayout(False)
        Me.TableLayoutPanelPromptInterval.PerformLayout()
        ' This EndInit matches the interval spinner's BeginInit near the top. Only now is its
        ' Value checked against the default 0 to 100 range.
        CType(Me.NumericUpDownPromptInterval, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanelNoAgentsAction.ResumeLayout(False)
        Me.TableLayoutPanelNoAgentsAction.PerformLayout()
        Me.TableLayoutPanelQueueDialogSizing.ResumeLayout(False)
        ' This last resume pair, for the outer table's sizing panel, matches the last
        ' SuspendLayout in the list near the top.
        Me.TableLayoutPanelQueueDialogSizing.PerformLayout()
        ' Every SuspendLayout and BeginInit above has been matched, so the page lays out normally
        ' from here on.
        Return True

    End Function

End Class
