' Builds the phrase settings grid on the queue phrases tab: a TableLayoutPanel placed on
' TabPageQueuePhrases with thirteen rows, each holding a caption label, a text box and a button
' showing an ellipsis image. prvCreateQueuePhrasesControls creates every control, assigns each one
' to a fixed cell, and sets its size, anchor and tab order, then returns True. A second call finds
' the panel field already set and returns False without touching anything. Layout is suspended on
' the panel, the tab page and the form while the controls are added, and resumed at the end, so
' the grid is measured once instead of after each addition. The method only builds the controls;
' it neither fills the text boxes nor connects the buttons to any handler.
Partial Class ManageQueuesForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns True when it builds the grid and False when TableLayoutPanelPhrases is already set,
    ''' so a caller can invoke it whenever the tab is needed and tell whether a build happened. It
    ''' uses TabPageQueuePhrases without creating it, so that field must already hold the tab page.
    ''' If it is Nothing, the SuspendLayout call on it throws NullReferenceException after the panel
    ''' field has been assigned, and every later call then returns False.
    ''' </summary>
    Private Function prvCreateQueuePhrasesControls() As Boolean

        ' The panel field also works as the "already built" flag. It is assigned first below and
        ' never cleared in this method, so only the first call constructs controls. If the field
        ' were set back to Nothing, a later call would add a second panel with a duplicate set of
        ' controls to the tab page.
        If TableLayoutPanelPhrases IsNot Nothing Then
            Return False
        End If

        ' Every field gets a new control before any property is set, so the property blocks below
        ' can refer to any of them in any order. Because the panel is assigned first, the guard
        ' above already sees it as set even if a later line throws.
        Me.TableLayoutPanelPhrases = New System.Windows.Forms.TableLayoutPanel()
        Me.LabelPhraseCallbackConfirmed = New System.Windows.Forms.Label()
        Me.LabelPhraseConfirmInput = New System.Windows.Forms.Label()
        Me.LabelPhraseHoldForAgent = New System.Windows.Forms.Label()
        Me.LabelPhraseEntryTimeout = New System.Windows.Forms.Label()
        Me.LabelPhraseInvalidEntry = New System.Windows.Forms.Label()
        Me.LabelPhraseChoiceTimeout = New System.Windows.Forms.Label()
        Me.LabelPhraseWaitTimeIntro = New System.Windows.Forms.Label()
        Me.LabelPhraseYouEntered = New System.Windows.Forms.Label()
        Me.LabelPhraseYouSelected = New System.Windows.Forms.Label()
        Me.TextBoxPhraseTransferIntro = New System.Windows.Forms.TextBox()
        Me.ButtonSelectPhraseTransferIntro = New System.Windows.Forms.Button()
        Me.TextBoxPhraseWaitTimeIntro = New System.Windows.Forms.TextBox()
        Me.TextBoxPhraseYouEntered = New System.Windows.Forms.TextBox()
        Me.TextBoxPhraseYouSelected = New System.Windows.Forms.TextBox()
        Me.TextBoxPhraseQueuePositionIntro = New System.Windows.Forms.TextBox()
        Me.TextBoxPhraseChoiceTimeout = New System.Windows.Forms.TextBox()
        Me.TextBoxPhraseInvalidEntry = New System.Windows.Forms.TextBox()
        Me.TextBoxPhraseEntryTimeout = New System.Windows.Forms.TextBox()
        Me.TextBoxPhraseHoldForAgent = New System.Windows.Forms.TextBox()
        Me.TextBoxPhraseConfirmInput = New System.Windows.Forms.TextBox()
        Me.TextBoxPhraseCallbackConfirmed = New System.Windows.Forms.TextBox()
        Me.ButtonSelectPhraseWaitTimeIntro = New System.Windows.Forms.Button()
        Me.ButtonSelectPhraseYouEntered = New System.Windows.Forms.Button()
        Me.ButtonSelectPhraseYouSelected = New System.Windows.Forms.Button()
        Me.ButtonSelectPhraseQueuePositionIntro = New System.Windows.Forms.Button()
        Me.ButtonSelectPhraseChoiceTimeout = New System.Windows.Forms.Button()
        Me.ButtonSelectPhraseInvalidEntry = New System.Windows.Forms.Button()
        Me.ButtonSelectPhraseEntryTimeout = New System.Windows.Forms.Button()
        Me.ButtonSelectPhraseHoldForAgent = New System.Windows.Forms.Button()
        Me.ButtonSelectPhraseConfirmInput = New System.Windows.Forms.Button()
        Me.ButtonSelectPhraseCallbackConfirmed = New System.Windows.Forms.Button()
        Me.LabelPhraseQueuePositionIntro = New System.Windows.Forms.Label()
        Me.LabelPhraseTransferIntro = New System.Windows.Forms.Label()
        Me.LabelPhraseInvalidChoice = New System.Windows.Forms.Label()
        Me.TextBoxPhraseInvalidChoice = New System.Windows.Forms.TextBox()
        Me.ButtonPhraseInvalidChoice = New System.Windows.Forms.Button()
        Me.LabelPhraseNoAgents = New System.Windows.Forms.Label()
        Me.TextBoxPhraseNoAgents = New System.Windows.Forms.TextBox()
        Me.ButtonSelectPhraseNoAgents = New System.Windows.Forms.Button()
        ' Suspending layout stops each Controls.Add and property change below from causing its own
        ' layout pass. The matching ResumeLayout calls at the end must stay paired with these;
        ' otherwise layout on these containers stays suspended.
        Me.TableLayoutPanelPhrases.SuspendLayout()
        ' The tab page is suspended as well because the panel is added to its Controls collection
        ' just below, and the form is suspended because the tab page sits inside it.
        Me.TabPageQueuePhrases.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabPageQueuePhrases
        '
        Me.TabPageQueuePhrases.Controls.Add(Me.TableLayoutPanelPhrases)
        '
        'TableLayoutPanelPhrases
        '
        Me.TableLayoutPanelPhrases.AutoScroll = True
        ' There are four columns: caption, text box, button, and a 20 px fourth column. No control
        ' is placed in the fourth column, so it only adds fixed space to the right of the buttons.
        Me.TableLayoutPanelPhrases.ColumnCount = 4
        ' A ColumnStyle built without arguments uses SizeType.AutoSize, so column 0 grows to the
        ' widest caption plus its margins. "Callback Confirmed" is 98 px wide and has margins of 9
        ' + 3, which gives 110 px; that is why the text boxes sit at X = 110 + 3 = 113.
        Me.TableLayoutPanelPhrases.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        ' This is the fixed 150 px text box column. Each text box is 144 px wide, which is 150
        ' minus its default 3 px left and right margins, and its Left|Right anchor keeps it
        ' stretched across the column.
        Me.TableLayoutPanelPhrases.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 150.0!))
        ' This is the fixed 29 px button column. A 20 px button plus 3 px margins on each side
        ' needs 26 px, which leaves 3 px to spare.
        Me.TableLayoutPanelPhrases.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 29.0!))
        Me.TableLayoutPanelPhrases.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        ' Each control is added with an explicit (column, row) cell, so its placement comes from
        ' these coordinates and not from the order of the Add calls, which jumps between rows. Row
        ' map: 0 Callback Confirmed, 1 Confirm Input, 2 Hold for Agent, 3 Entry Timeout, 4 Invalid
        ' Entry, 5 Choice Timeout, 6 Invalid Choice, 7 Queue Position, 8 No Agents, 9 Transfer, 10
        ' Wait Time, 11 You Entered, 12 You Selected.
        Me.TableLayoutPanelPhrases.Controls.Add(Me.LabelPhraseCallbackConfirmed, 0, 0)
        Me.TableLayoutPanelPhrases.Controls.Add(Me.LabelPhraseConfirmInput, 0, 1)
        Me.TableLayoutPanelPhrases.Controls.Add(Me.LabelPhraseHoldForAgent, 0, 2)
        Me.TableLayoutPanelPhrases.Controls.Add(Me.LabelPhraseEntryTimeout, 0, 3)
        Me.TableLayoutPanelPhrases.Controls.Add(Me.LabelPhraseInvalidEntry, 0, 4)
        Me.TableLayoutPanelPhrases.Controls.Add(Me.LabelPhraseChoiceTimeout, 0, 5)
        ' Captions for rows 6 through 9 are added further down, after the column 1 and 2 controls.
        ' To insert a row, shift every later row index in this block and in the later Add calls
        ' together; otherwise two controls end up assigned to the same cell.
        Me.TableLayoutPanelPhrases.Controls.Add(Me.LabelPhraseWaitTimeIntro, 0, 10)
        Me.TableLayoutPanelPhrases.Controls.Add(Me.LabelPhraseYouEntered, 0, 11)
        Me.TableLayoutPanelPhrases.Controls.Add(Me.LabelPhraseYouSelected, 0, 12)
        ' Column 1 holds the editable phrase text and column 2 holds the matching button, both on
        ' the same row as their caption in column 0.
        Me.TableLayoutPanelPhrases.Controls.Add(Me.TextBoxPhraseTransferIntro, 1, 9)
        Me.TableLayoutPanelPhrases.Controls.Add(Me.ButtonSelectPhraseTransferIntro, 2, 9)
        Me.TableLayoutPanelPhrases.Controls.Add(Me.TextBoxPhraseWaitTimeIntro, 1, 10)
        Me.TableLayoutPanelPhrases.Controls.Add(Me.TextBoxPhraseYouEntered, 1, 11)
        Me.TableLayoutPanelPhrases.Controls.Add(Me.TextBoxPhraseYouSelected, 1, 12)
        Me.TableLayoutPanelPhrases.Controls.Add(Me.TextBoxPhraseQueuePositionIntro, 1, 7)
        Me.TableLayoutPanelPhrases.Controls.Add(Me.TextBoxPhraseChoiceTimeout, 1, 5)
        Me.TableLayoutPanelPhrases.Controls.Add(Me.TextBoxPhraseInvalidEntry, 1, 4)
        Me.TableLayoutPanelPhrases.Controls.Add(Me.TextBoxPhraseEntryTimeout, 1, 3)
        Me.TableLayoutPanelPhrases.Controls.Add(Me.TextBoxPhraseHoldForAgent, 1, 2)
        Me.TableLayoutPanelPhrases.Controls.Add(Me.TextBoxPhraseConfirmInput, 1, 1)
        Me.TableLayoutPanelPhrases.Controls.Add(Me.TextBoxPhraseCallbackConfirmed, 1, 0)
        Me.TableLayoutPanelPhrases.Controls.Add(Me.ButtonSelectPhraseWaitTimeIntro, 2, 10)
        Me.TableLayoutPanelPhrases.Controls.Add(Me.ButtonSelectPhraseYouEntered, 2, 11)
        Me.TableLayoutPanelPhrases.Controls.Add(Me.ButtonSelectPhraseYouSelected, 2, 12)
        Me.TableLayoutPanelPhrases.Controls.Add(Me.ButtonSelectPhraseQueuePositionIntro, 2, 7)
        Me.TableLayoutPanelPhrases.Controls.Add(Me.ButtonSelectPhraseChoiceTimeout, 2, 5)
        Me.TableLayoutPanelPhrases.Controls.Add(Me.ButtonSelectPhraseInvalidEntry, 2, 4)
        Me.TableLayoutPanelPhrases.Controls.Add(Me.ButtonSelectPhraseEntryTimeout, 2, 3)
        Me.TableLayoutPanelPhrases.Controls.Add(Me.ButtonSelectPhraseHoldForAgent, 2, 2)
        Me.TableLayoutPanelPhrases.Controls.Add(Me.ButtonSelectPhraseConfirmInput, 2, 1)
        Me.TableLayoutPanelPhrases.Controls.Add(Me.ButtonSelectPhraseCallbackConfirmed, 2, 0)
        ' These Add calls fill in the rows 6 to 9 that the earlier calls skipped. Rows 6 and 8 are
        ' added here as complete label, text box and button triples.
        Me.TableLayoutPanelPhrases.Controls.Add(Me.LabelPhraseQueuePositionIntro, 0, 7)
        Me.TableLayoutPanelPhrases.Controls.Add(Me.LabelPhraseTransferIntro, 0, 9)
        Me.TableLayoutPanelPhrases.Controls.Add(Me.LabelPhraseInvalidChoice, 0, 6)
        Me.TableLayoutPanelPhrases.Controls.Add(Me.TextBoxPhraseInvalidChoice, 1, 6)
        Me.TableLayoutPanelPhrases.Controls.Add(Me.ButtonPhraseInvalidChoice, 2, 6)
        Me.TableLayoutPanelPhrases.Controls.Add(Me.LabelPhraseNoAgents, 0, 8)
        Me.TableLayoutPanelPhrases.Controls.Add(Me.TextBoxPhraseNoAgents, 1, 8)
        Me.TableLayoutPanelPhrases.Controls.Add(Me.ButtonSelectPhraseNoAgents, 2, 8)
        ' Dock Fill makes the panel take up the whole client area of the tab page, so once layout
        ' runs, the docked bounds replace the Location and Size set next.
        Me.TableLayoutPanelPhrases.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelPhrases.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanelPhrases.Name = "TableLayoutPanelPhrases"
        ' Padding(0, 3, 30, 0) starts the first row 3 px below the top and keeps a 30 px strip
        ' clear at the right edge. The content is 3 + 13 × 32 + 20 = 439 px tall, so with
        ' AutoScroll the panel shows a vertical scrollbar only when the tab page is shorter than
        ' that.
        Me.TableLayoutPanelPhrases.Padding = New System.Windows.Forms.Padding(0, 3, 30, 0)
        ' The row count comes from the class constant LAST_SPEECH_SETTING_COLUMN_INDEX rather than
        ' a literal. The fourteen RowStyles below and the row indices 0 to 12 used above are
        ' written separately from it, so changing the constant does not add or remove row styles
        ' or move controls.
        Me.TableLayoutPanelPhrases.RowCount = LAST_SPEECH_SETTING_COLUMN_INDEX
        ' Rows 0 to 12 are each fixed at 32 px. A 13 px caption centred in a row sits about (32 −
        ' 13) / 2 ≈ 9 px down, and a 20 px text box sits 6 px down. Adding the 3 px top padding
        ' gives the Y values 12 and 9 used in row 0, with each later row 32 px lower (row 10
        ' caption: 12 + 10 × 32 = 332).
        Me.TableLayoutPanelPhrases.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 32.0!))
        Me.TableLayoutPanelPhrases.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 32.0!))
        Me.TableLayoutPanelPhrases.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 32.0!))
        Me.TableLayoutPanelPhrases.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 32.0!))
        Me.TableLayoutPanelPhrases.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 32.0!))
        Me.TableLayoutPanelPhrases.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 32.0!))
        Me.TableLayoutPanelPhrases.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 32.0!))
        Me.TableLayoutPanelPhrases.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 32.0!))
        Me.TableLayoutPanelPhrases.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 32.0!))
        Me.TableLayoutPanelPhrases.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 32.0!))
        Me.TableLayoutPanelPhrases.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 32.0!))
        Me.TableLayoutPanelPhrases.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 32.0!))
        Me.TableLayoutPanelPhrases.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 32.0!))
        ' The fourteenth style, 20 px, applies to the row after "You Selected". No control is
        ' placed in it, so it only adds space below the last phrase row.
        Me.TableLayoutPanelPhrases.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        ' This is the initial size only; with Dock Fill the real size follows the tab page, which
        ' is what decides whether the 439 px of rows need scrolling.
        Me.TableLayoutPanelPhrases.Size = New System.Drawing.Size(551, 556)
        ' Index 0 puts the panel first in the tab order among the tab page's children.
        Me.TableLayoutPanelPhrases.TabIndex = 0
        '
        'LabelPhraseCallbackConfirmed
        '
        Me.LabelPhraseCallbackConfirmed.Anchor = System.Windows.Forms.AnchorStyles.Left
        ' Every caption follows the same pattern. AutoSize makes its width follow the text. Anchor
        ' Left alone pins it to the left of column 0 and lets the table centre it vertically in
        ' its 32 px row. The 9 px left margin produces the X of 9.
        Me.LabelPhraseCallbackConfirmed.AutoSize = True
        ' Location matches the position the table computes for row 0. The panel reassigns
        ' positions from cell, anchor and margin during layout, so editing these numbers alone
        ' does not move a control.
        Me.LabelPhraseCallbackConfirmed.Location = New System.Drawing.Point(9, 12)
        Me.LabelPhraseCallbackConfirmed.Margin = New System.Windows.Forms.Padding(9, 0, 3, 0)
        Me.LabelPhraseCallbackConfirmed.Name = "LabelPhraseCallbackConfirmed"
        ' At 98 × 13 this is the widest caption (the next widest is "Choice Timeout" at 81), so
        ' this text sets the width of the auto-sized column 0 and therefore where columns 1 and 2
        ' begin.
        Me.LabelPhraseCallbackConfirmed.Size = New System.Drawing.Size(98, 13)
        ' TabIndex values follow the row: caption 3 × row, text box 3 × row + 1, button 3 × row +
        ' 2. Tab therefore walks the grid from top to bottom, text box then button. Labels cannot
        ' take focus, so Tab visits only the text boxes and buttons.
        Me.LabelPhraseCallbackConfirmed.TabIndex = 0
        Me.LabelPhraseCallbackConfirmed.Text = "Callback Confirmed"
        '
        'LabelPhraseConfirmInput
        '
        Me.LabelPhraseConfirmInput.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LabelPhraseConfirmInput.AutoSize = True
        Me.LabelPhraseConfirmInput.Location = New System.Drawing.Point(9, 44)
        Me.LabelPhraseConfirmInput.Margin = New System.Windows.Forms.Padding(9, 0, 3, 0)
        Me.LabelPhraseConfirmInput.Name = "LabelPhraseConfirmInput"
        Me.LabelPhraseConfirmInput.Size = New System.Drawing.Size(69, 13)
        Me.LabelPhraseConfirmInput.TabIndex = 3
        Me.LabelPhraseConfirmInput.Text = "Confirm Input"
        '
        'LabelPhraseHoldForAgent
        '
        Me.LabelPhraseHoldForAgent.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LabelPhraseHoldForAgent.AutoSize = True
        Me.LabelPhraseHoldForAgent.Location = New System.Drawing.Point(9, 76)
        Me.LabelPhraseHoldForAgent.Margin = New System.Windows.Forms.Padding(9, 0, 3, 0)
        Me.LabelPhraseHoldForAgent.Name = "LabelPhraseHoldForAgent"
        Me.LabelPhraseHoldForAgent.Size = New System.Drawing.Size(75, 13)
        Me.LabelPhraseHoldForAgent.TabIndex = 6
        Me.LabelPhraseHoldForAgent.Text = "Hold for Agent"
        '
        'LabelPhraseEntryTimeout
        '
        Me.LabelPhraseEntryTimeout.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LabelPhraseEntryTimeout.AutoSize = True
        Me.LabelPhraseEntryTimeout.Location = New System.Drawing.Point(9, 108)
        Me.LabelPhraseEntryTimeout.Margin = New System.Windows.Forms.Padding(9, 0, 3, 0)
        Me.LabelPhraseEntryTimeout.Name = "LabelPhraseEntryTimeout"
        Me.LabelPhraseEntryTimeout.Size = New System.Drawing.Size(72, 13)
        Me.LabelPhraseEntryTimeout.TabIndex = 9
        Me.LabelPhraseEntryTimeout.Text = "Entry Timeout"
        '
        'LabelPhraseInvalidEntry
        '
        Me.LabelPhraseInvalidEntry.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LabelPhraseInvalidEntry.AutoSize = True
        Me.LabelPhraseInvalidEntry.Location = New System.Drawing.Point(9, 140)
        Me.LabelPhraseInvalidEntry.Margin = New System.Windows.Forms.Padding(9, 0, 3, 0)
        Me.LabelPhraseInvalidEntry.Name = "LabelPhraseInvalidEntry"
        Me.LabelPhraseInvalidEntry.Size = New System.Drawing.Size(65, 13)
        Me.LabelPhraseInvalidEntry.TabIndex = 12
        Me.LabelPhraseInvalidEntry.Text = "Invalid Entry"
        '
        'LabelPhraseChoiceTimeout
        '
        Me.LabelPhraseChoiceTimeout.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LabelPhraseChoiceTimeout.AutoSize = True
        Me.LabelPhraseChoiceTimeout.Location = New System.Drawing.Point(9, 172)
        Me.LabelPhraseChoiceTimeout.Margin = New System.Windows.Forms.Padding(9, 0, 3, 0)
        Me.LabelPhraseChoiceTimeout.Name = "LabelPhraseChoiceTimeout"
        Me.LabelPhraseChoiceTimeout.Size = New System.Drawing.Size(81, 13)
        Me.LabelPhraseChoiceTimeout.TabIndex = 15
        Me.LabelPhraseChoiceTimeout.Text = "Choice Timeout"
        '
        'LabelPhraseWaitTimeIntro
        '
        Me.LabelPhraseWaitTimeIntro.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LabelPhraseWaitTimeIntro.AutoSize = True
        Me.LabelPhraseWaitTimeIntro.Location = New System.Drawing.Point(9, 332)
        Me.LabelPhraseWaitTimeIntro.Margin = New System.Windows.Forms.Padding(9, 0, 3, 0)
        Me.LabelPhraseWaitTimeIntro.Name = "LabelPhraseWaitTimeIntro"
        Me.LabelPhraseWaitTimeIntro.Size = New System.Drawing.Size(55, 13)
        Me.LabelPhraseWaitTimeIntro.TabIndex = 30
        ' Some captions drop the "Intro" ending of their field names; this label,
        ' LabelPhraseWaitTimeIntro, shows "Wait Time", and the TransferIntro and
        ' QueuePositionIntro captions read "Transfer" and "Queue Position".
        Me.LabelPhraseWaitTimeIntro.Text = "Wait Time"
        '
        'LabelPhraseYouEntered
        '
        Me.LabelPhraseYouEntered.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LabelPhraseYouEntered.AutoSize = True
        Me.LabelPhraseYouEntered.Location = New System.Drawing.Point(9, 364)
        Me.LabelPhraseYouEntered.Margin = New System.Windows.Forms.Padding(9, 0, 3, 0)
        Me.LabelPhraseYouEntered.Name = "LabelPhraseYouEntered"
        Me.LabelPhraseYouEntered.Size = New System.Drawing.Size(66, 13)
        Me.LabelPhraseYouEntered.TabIndex = 33
        Me.LabelPhraseYouEntered.Text = "You Entered"
        '
        'LabelPhraseYouSelected
        '
        Me.LabelPhraseYouSelected.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LabelPhraseYouSelected.AutoSize = True
        Me.LabelPhraseYouSelected.Location = New System.Drawing.Point(9, 396)
        Me.LabelPhraseYouSelected.Margin = New System.Windows.Forms.Padding(9, 0, 3, 0)
        Me.LabelPhraseYouSelected.Name = "LabelPhraseYouSelected"
        Me.LabelPhraseYouSelected.Size = New System.Drawing.Size(71, 13)
        Me.LabelPhraseYouSelected.TabIndex = 36
        Me.LabelPhraseYouSelected.Text = "You Selected"
        '
        'TextBoxPhraseTransferIntro
        '
        Me.TextBoxPhraseTransferIntro.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxPhraseTransferIntro.Location = New System.Drawing.Point(113, 297)
        Me.TextBoxPhraseTransferIntro.Name = "TextBoxPhraseTransferIntro"
        ' Like every phrase text box, this one is 144 px wide with default 3 px margins and a
        ' Left|Right anchor, so it spans its 150 px column. No Text is set, so it starts empty and
        ' nothing here limits what can be typed.
        Me.TextBoxPhraseTransferIntro.Size = New System.Drawing.Size(144, 20)
        ' Row 9 follows the tab order rule: 3 × 9 + 1 = 28 for the text box and 29 for its button.
        Me.TextBoxPhraseTransferIntro.TabIndex = 28
        '
        'ButtonSelectPhraseTransferIntro
        '
        Me.ButtonSelectPhraseTransferIntro.Anchor = System.Windows.Forms.AnchorStyles.Left
        ' Each button shows only the shared Ellipsis_16x16 image from the project resources and
        ' has no Text, so the 16 px image on the 20 × 20 face is all the user sees.
        Me.ButtonSelectPhraseTransferIntro.Image = My.Resources.Resources.Ellipsis_16x16
        Me.ButtonSelectPhraseTransferIntro.Location = New System.Drawing.Point(227, 297)
        Me.ButtonSelectPhraseTransferIntro.Name = "ButtonSelectPhraseTransferIntro"
        ' Anchored Left only, each 20 × 20 button stays at the left edge of its 29 px cell and is
        ' centred vertically in the 32 px row.
        Me.ButtonSelectPhraseTransferIntro.Size = New System.Drawing.Size(20, 20)
        Me.ButtonSelectPhraseTransferIntro.TabIndex = 29
        Me.ButtonSelectPhraseTransferIntro.UseVisualStyleBackColor = True
        '
        'TextBoxPhraseWaitTimeIntro
        '
        Me.TextBoxPhraseWaitTimeIntro.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxPhraseWaitTimeIntro.Location = New System.Drawing.Point(113, 329)
        Me.TextBoxPhraseWaitTimeIntro.Name = "TextBoxPhraseWaitTimeIntro"
        Me.TextBoxPhraseWaitTimeIntro.Size = New System.Drawing.Size(144, 20)
        Me.TextBoxPhraseWaitTimeIntro.TabIndex = 31
        '
        'TextBoxPhraseYouEntered
        '
        Me.TextBoxPhraseYouEntered.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxPhraseYouEntered.Location = New System.Drawing.Point(113, 361)
        Me.TextBoxPhraseYouEntered.Name = "TextBoxPhraseYouEntered"
        Me.TextBoxPhraseYouEntered.Size = New System.Drawing.Size(144, 20)
        Me.TextBoxPhraseYouEntered.TabIndex = 34
        '
        'TextBoxPhraseYouSelected
        '
        Me.TextBoxPhraseYouSelected.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxPhraseYouSelected.Location = New System.Drawing.Point(113, 393)
        Me.TextBoxPhraseYouSelected.Name = "TextBoxPhraseYouSelected"
        Me.TextBoxPhraseYouSelected.Size = New System.Drawing.Size(144, 20)
        Me.TextBoxPhraseYouSelected.TabIndex = 37
        '
        'TextBoxPhraseQueuePositionIntro
        '
        Me.TextBoxPhraseQueuePositionIntro.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxPhraseQueuePositionIntro.Location = New System.Drawing.Point(113, 233)
        Me.TextBoxPhraseQueuePositionIntro.Name = "TextBoxPhraseQueuePositionIntro"
        Me.TextBoxPhraseQueuePositionIntro.Size = New System.Drawing.Size(144, 20)
        Me.TextBoxPhraseQueuePositionIntro.TabIndex = 22
        '
        'TextBoxPhraseChoiceTimeout
        '
        Me.TextBoxPhraseChoiceTimeout.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxPhraseChoiceTimeout.Location = New System.Drawing.Point(113, 169)
        Me.TextBoxPhraseChoiceTimeout.Name = "TextBoxPhraseChoiceTimeout"
        Me.TextBoxPhraseChoiceTimeout.Size = New System.Drawing.Size(144, 20)
        Me.TextBoxPhraseChoiceTimeout.TabIndex = 16
        '
        'TextBoxPhraseInvalidEntry
        '
        Me.TextBoxPhraseInvalidEntry.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxPhraseInvalidEntry.Location = New System.Drawing.Point(113, 137)
        Me.TextBoxPhraseInvalidEntry.Name = "TextBoxPhraseInvalidEntry"
        Me.TextBoxPhraseInvalidEntry.Size = New System.Drawing.Size(144, 20)
        Me.TextBoxPhraseInvalidEntry.TabIndex = 13
        '
        'TextBoxPhraseEntryTimeout
        '
        Me.TextBoxPhraseEntryTimeout.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxPhraseEntryTimeout.Location = New System.Drawing.Point(113, 105)
        Me.TextBoxPhraseEntryTimeout.Name = "TextBoxPhraseEntryTimeout"
        Me.TextBoxPhraseEntryTimeout.Size = New System.Drawing.Size(144, 20)
        Me.TextBoxPhraseEntryTimeout.TabIndex = 10
        '
        'TextBoxPhraseHoldForAgent
        '
        Me.TextBoxPhraseHoldForAgent.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxPhraseHoldForAgent.Location = New System.Drawing.Point(113, 73)
        Me.TextBoxPhraseHoldForAgent.Name = "TextBoxPhraseHoldForAgent"
        Me.TextBoxPhraseHoldForAgent.Size = New System.Drawing.Size(144, 20)
        Me.TextBoxPhraseHoldForAgent.TabIndex = 7
        '
        'TextBoxPhraseConfirmInput
        '
        Me.TextBoxPhraseConfirmInput.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxPhraseConfirmInput.Location = New System.Drawing.Point(113, 41)
        Me.TextBoxPhraseConfirmInput.Name = "TextBoxPhraseConfirmInput"
        Me.TextBoxPhraseConfirmInput.Size = New System.Drawing.Size(144, 20)
        Me.TextBoxPhraseConfirmInput.TabIndex = 4
        '
        'TextBoxPhraseCallbackConfirmed
        '
        Me.TextBoxPhraseCallbackConfirmed.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxPhraseCallbackConfirmed.Location = New System.Drawing.Point(113, 9)
        Me.TextBoxPhraseCallbackConfirmed.Name = "TextBoxPhraseCallbackConfirmed"
        Me.TextBoxPhraseCallbackConfirmed.Size = New System.Drawing.Size(144, 20)
        Me.TextBoxPhraseCallbackConfirmed.TabIndex = 1
        '
        'ButtonSelectPhraseWaitTimeIntro
        '
        Me.ButtonSelectPhraseWaitTimeIntro.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ButtonSelectPhraseWaitTimeIntro.Image = My.Resources.Resources.Ellipsis_16x16
        Me.ButtonSelectPhraseWaitTimeIntro.Location = New System.Drawing.Point(227, 329)
        Me.ButtonSelectPhraseWaitTimeIntro.Name = "ButtonSelectPhraseWaitTimeIntro"
        Me.ButtonSelectPhraseWaitTimeIntro.Size = New System.Drawing.Size(20, 20)
        Me.ButtonSelectPhraseWaitTimeIntro.TabIndex = 32
        Me.ButtonSelectPhraseWaitTimeIntro.UseVisualStyleBackColor = True
        '
        'ButtonSelectPhraseYouEntered
        '
        Me.ButtonSelectPhraseYouEntered.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ButtonSelectPhraseYouEntered.Image = My.Resources.Resources.Ellipsis_16x16
        Me.ButtonSelectPhraseYouEntered.Location = New System.Drawing.Point(227, 361)
        Me.ButtonSelectPhraseYouEntered.Name = "ButtonSelectPhraseYouEntered"
        Me.ButtonSelectPhraseYouEntered.Size = New System.Drawing.Size(20, 20)
        Me.ButtonSelectPhraseYouEntered.TabIndex = 35
        Me.ButtonSelectPhraseYouEntered.UseVisualStyleBackColor = True
        '
        'ButtonSelectPhraseYouSelected
        '
        Me.ButtonSelectPhraseYouSelected.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ButtonSelectPhraseYouSelected.Image = My.Resources.Resources.Ellipsis_16x16
        Me.ButtonSelectPhraseYouSelected.Location = New System.Drawing.Point(227, 393)
        Me.ButtonSelectPhraseYouSelected.Name = "ButtonSelectPhraseYouSelected"
        Me.ButtonSelectPhraseYouSelected.Size = New System.Drawing.Size(20, 20)
        Me.ButtonSelectPhraseYouSelected.TabIndex = 38
        Me.ButtonSelectPhraseYouSelected.UseVisualStyleBackColor = True
        '
        'ButtonSelectPhraseQueuePositionIntro
        '
        Me.ButtonSelectPhraseQueuePositionIntro.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ButtonSelectPhraseQueuePositionIntro.Image = My.Resources.Resources.Ellipsis_16x16
        Me.ButtonSelectPhraseQueuePositionIntro.Location = New System.Drawing.Point(227, 233)
        Me.ButtonSelectPhraseQueuePositionIntro.Name = "ButtonSelectPhraseQueuePositionIntro"
        Me.ButtonSelectPhraseQueuePositionIntro.Size = New System.Drawing.Size(20, 20)
        Me.ButtonSelectPhraseQueuePositionIntro.TabIndex = 23
        Me.ButtonSelectPhraseQueuePositionIntro.UseVisualStyleBackColor = True
        '
        'ButtonSelectPhraseChoiceTimeout
        '
        Me.ButtonSelectPhraseChoiceTimeout.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ButtonSelectPhraseChoiceTimeout.Image = My.Resources.Resources.Ellipsis_16x16
        Me.ButtonSelectPhraseChoiceTimeout.Location = New System.Drawing.Point(227, 169)
        Me.ButtonSelectPhraseChoiceTimeout.Name = "ButtonSelectPhraseChoiceTimeout"
        Me.ButtonSelectPhraseChoiceTimeout.Size = New System.Drawing.Size(20, 20)
        Me.ButtonSelectPhraseChoiceTimeout.TabIndex = 17
        Me.ButtonSelectPhraseChoiceTimeout.UseVisualStyleBackColor = True
        '
        'ButtonSelectPhraseInvalidEntry
        '
        Me.ButtonSelectPhraseInvalidEntry.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ButtonSelectPhraseInvalidEntry.Image = My.Resources.Resources.Ellipsis_16x16
        Me.ButtonSelectPhraseInvalidEntry.Location = New System.Drawing.Point(227, 137)
        Me.ButtonSelectPhraseInvalidEntry.Name = "ButtonSelectPhraseInvalidEntry"
        Me.ButtonSelectPhraseInvalidEntry.Size = New System.Drawing.Size(20, 20)
        ' This button's TabIndex is the LAST_SPEECH_SETTING_COLUMN_INDEX constant instead of the
        ' 14 that the 3 × row + 2 rule gives for row 4. Its place in the Tab order therefore
        ' depends on that constant's value and can tie with another control's index.
        Me.ButtonSelectPhraseInvalidEntry.TabIndex = LAST_SPEECH_SETTING_COLUMN_INDEX
        Me.ButtonSelectPhraseInvalidEntry.UseVisualStyleBackColor = True
        '
        'ButtonSelectPhraseEntryTimeout
        '
        Me.ButtonSelectPhraseEntryTimeout.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ButtonSelectPhraseEntryTimeout.Image = My.Resources.Resources.Ellipsis_16x16
        Me.ButtonSelectPhraseEntryTimeout.Location = New System.Drawing.Point(227, 105)
        Me.ButtonSelectPhraseEntryTimeout.Name = "ButtonSelectPhraseEntryTimeout"
        Me.ButtonSelectPhraseEntryTimeout.Size = New System.Drawing.Size(20, 20)
        Me.ButtonSelectPhraseEntryTimeout.TabIndex = 11
        Me.ButtonSelectPhraseEntryTimeout.UseVisualStyleBackColor = True
        '
        'ButtonSelectPhraseHoldForAgent
        '
        Me.ButtonSelectPhraseHoldForAgent.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ButtonSelectPhraseHoldForAgent.Image = My.Resources.Resources.Ellipsis_16x16
        Me.ButtonSelectPhraseHoldForAgent.Location = New System.Drawing.Point(227, 73)
        Me.ButtonSelectPhraseHoldForAgent.Name = "ButtonSelectPhraseHoldForAgent"
        Me.ButtonSelectPhraseHoldForAgent.Size = New System.Drawing.Size(20, 20)
        Me.ButtonSelectPhraseHoldForAgent.TabIndex = 8
        Me.ButtonSelectPhraseHoldForAgent.UseVisualStyleBackColor = True
        '
        'ButtonSelectPhraseConfirmInput
        '
        Me.ButtonSelectPhraseConfirmInput.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ButtonSelectPhraseConfirmInput.Image = My.Resources.Resources.Ellipsis_16x16
        Me.ButtonSelectPhraseConfirmInput.Location = New System.Drawing.Point(227, 41)
        Me.ButtonSelectPhraseConfirmInput.Name = "ButtonSelectPhraseConfirmInput"
        Me.ButtonSelectPhraseConfirmInput.Size = New System.Drawing.Size(20, 20)
        Me.ButtonSelectPhraseConfirmInput.TabIndex = 5
        Me.ButtonSelectPhraseConfirmInput.UseVisualStyleBackColor = True
        '
        'ButtonSelectPhraseCallbackConfirmed
        '
        Me.ButtonSelectPhraseCallbackConfirmed.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ButtonSelectPhraseCallbackConfirmed.Image = My.Resources.Resources.Ellipsis_16x16
        Me.ButtonSelectPhraseCallbackConfirmed.Location = New System.Drawing.Point(227, 9)
        Me.ButtonSelectPhraseCallbackConfirmed.Name = "ButtonSelectPhraseCallbackConfirmed"
        Me.ButtonSelectPhraseCallbackConfirmed.Size = New System.Drawing.Size(20, 20)
        Me.ButtonSelectPhraseCallbackConfirmed.TabIndex = 2
        Me.ButtonSelectPhraseCallbackConfirmed.UseVisualStyleBackColor = True
        '
        'LabelPhraseQueuePositionIntro
        '
        Me.LabelPhraseQueuePositionIntro.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LabelPhraseQueuePositionIntro.AutoSize = True
        Me.LabelPhraseQueuePositionIntro.Location = New System.Drawing.Point(9, 236)
        Me.LabelPhraseQueuePositionIntro.Margin = New System.Windows.Forms.Padding(9, 0, 3, 0)
        Me.LabelPhraseQueuePositionIntro.Name = "LabelPhraseQueuePositionIntro"
        Me.LabelPhraseQueuePositionIntro.Size = New System.Drawing.Size(79, 13)
        Me.LabelPhraseQueuePositionIntro.TabIndex = 21
        Me.LabelPhraseQueuePositionIntro.Text = "Queue Position"
        '
        'LabelPhraseTransferIntro
        '
        Me.LabelPhraseTransferIntro.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LabelPhraseTransferIntro.AutoSize = True
        Me.LabelPhraseTransferIntro.Location = New System.Drawing.Point(9, 300)
        Me.LabelPhraseTransferIntro.Margin = New System.Windows.Forms.Padding(9, 0, 3, 0)
        Me.LabelPhraseTransferIntro.Name = "LabelPhraseTransferIntro"
        Me.LabelPhraseTransferIntro.Size = New System.Drawing.Size(46, 13)
        Me.LabelPhraseTransferIntro.TabIndex = 27
        Me.LabelPhraseTransferIntro.Text = "Transfer"
        '
        'LabelPhraseInvalidChoice
        '
        Me.LabelPhraseInvalidChoice.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LabelPhraseInvalidChoice.AutoSize = True
        Me.LabelPhraseInvalidChoice.Location = New System.Drawing.Point(9, 204)
        Me.LabelPhraseInvalidChoice.Margin = New System.Windows.Forms.Padding(9, 0, 3, 0)
        Me.LabelPhraseInvalidChoice.Name = "LabelPhraseInvalidChoice"
        Me.LabelPhraseInvalidChoice.Size = New System.Drawing.Size(74, 13)
        Me.LabelPhraseInvalidChoice.TabIndex = 18
        Me.LabelPhraseInvalidChoice.Text = "Invalid Choice"
        '
        'TextBoxPhraseInvalidChoice
        '
        Me.TextBoxPhraseInvalidChoice.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxPhraseInvalidChoice.Location = New System.Drawing.Point(113, 201)
        Me.TextBoxPhraseInvalidChoice.Name = "TextBoxPhraseInvalidChoice"
        Me.TextBoxPhraseInvalidChoice.Size = New System.Drawing.Size(144, 20)
        Me.TextBoxPhraseInvalidChoice.TabIndex = 19
        '
        'ButtonPhraseInvalidChoice
        '
        Me.ButtonPhraseInvalidChoice.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ButtonPhraseInvalidChoice.Image = My.Resources.Resources.Ellipsis_16x16
        Me.ButtonPhraseInvalidChoice.Location = New System.Drawing.Point(227, 201)
        ' Both the field and the Name string read ButtonPhraseInvalidChoice, without the "Select"
        ' that the other twelve phrase buttons carry. Code that matches these buttons by a
        ' "ButtonSelectPhrase" name prefix would not find it.
        Me.ButtonPhraseInvalidChoice.Name = "ButtonPhraseInvalidChoice"
        Me.ButtonPhraseInvalidChoice.Size = New System.Drawing.Size(20, 20)
        Me.ButtonPhraseInvalidChoice.TabIndex = 20
        Me.ButtonPhraseInvalidChoice.UseVisualStyleBackColor = True
        '
        'LabelPhraseNoAgents
        '
        Me.LabelPhraseNoAgents.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LabelPhraseNoAgents.AutoSize = True
        Me.LabelPhraseNoAgents.Location = New System.Drawing.Point(9, 268)
        Me.LabelPhraseNoAgents.Margin = New System.Windows.Forms.Padding(9, 0, 3, 0)
        Me.LabelPhraseNoAgents.Name = "LabelPhraseNoAgents"
        Me.LabelPhraseNoAgents.Size = New System.Drawing.Size(57, 13)
        Me.LabelPhraseNoAgents.TabIndex = 24
        Me.LabelPhraseNoAgents.Text = "No Agents"
        '
        'TextBoxPhraseNoAgents
        '
        Me.TextBoxPhraseNoAgents.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxPhraseNoAgents.Location = New System.Drawing.Point(113, 265)
        Me.TextBoxPhraseNoAgents.Name = "TextBoxPhraseNoAgents"
        Me.TextBoxPhraseNoAgents.Size = New System.Drawing.Size(144, 20)
        Me.TextBoxPhraseNoAgents.TabIndex = 25
        '
        'ButtonSelectPhraseNoAgents
        '
        Me.ButtonSelectPhraseNoAgents.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ButtonSelectPhraseNoAgents.Image = My.Resources.Resources.Ellipsis_16x16
        Me.ButtonSelectPhraseNoAgents.Location = New System.Drawing.Point(227, 265)
        Me.ButtonSelectPhraseNoAgents.Name = "ButtonSelectPhraseNoAgents"
        Me.ButtonSelectPhraseNoAgents.Size = New System.Drawing.Size(20, 20)
        ' This is the row 8 button, so its index is 3 × 8 + 2 = 26. The highest index in the grid
        ' is 38, on the You Selected button in row 12.
        Me.ButtonSelectPhraseNoAgents.TabIndex = 26
        Me.ButtonSelectPhraseNoAgents.UseVisualStyleBackColor = True
        '
        'ManageQueuesForm
        '
        Me.TabPageQueuePhrases.ResumeLayout(False)
        Me.TableLayoutPanelPhrases.ResumeLayout(False)
        ' This pass is where the panel sizes the auto-sized caption column and moves every child
        ' into its cell, replacing the Location values given above.
        Me.TableLayoutPanelPhrases.PerformLayout()
        Me.ResumeLayout(False)
        ' The form is laid out last, so its pass sees the finished, docked panel inside the tab
        ' page.
        Me.PerformLayout()

        ' Control reaches this line only after every control has been created, placed and laid
        ' out. If any line above throws, the method exits without returning True.
        Return True

    End Function

End Class
