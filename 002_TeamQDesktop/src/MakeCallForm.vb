' Runs a modal dialog in which the user dials a queued telephone number and records the result:
' connected, or disconnected with a reason and an optional reschedule time. The caller sets the
' input properties (number, delay, transfer type, recording mode, dial-button visibility, link
' items) before showing the form. Load builds the fixed lists, and Shown copies those inputs into
' the controls and only then attaches the reschedule and result handlers. The Dial button either
' holds a line join in _lineJoinSupport, which the disconnect submit ends, or runs a one-off
' transfer session. prvEnableControls keeps control states and the output fields in step, and the
' caller reads DialogResult and the read-only outputs after close.
Imports System.ComponentModel


''' <summary>
''' Output fields are refreshed by event handlers as the user edits, not computed when the result is
''' submitted.
''' </summary>
Public Class MakeCallForm

    Private _formToolTips As ToolTip
    Private _telephoneNumber As String
    ''' <summary>
    ''' Together with _rescheduleDateTime this is True with a computed time only while the
    ''' disconnect result with Reschedule checked is selected; otherwise False and the default Date
    ''' value.
    ''' </summary>
    Private _reschedule As Boolean
    Private _rescheduleDateTime As Date
    ''' <summary>
    ''' Input delay that Shown turns into the initial combo text, combo Tag and picker values.
    ''' </summary>
    Private _rescheduleDelay As TimeSpan
    ''' <summary>
    ''' Empty while the connect result is selected or after Cancel.
    ''' </summary>
    Private _disconnectReason As String
    Private _linkItems As ToolStripItem()
    Private _dialButtonVisible As Boolean
    Private _callNote As String
    Private _userSecurityCode As String
    Private _teamqTransferType As BELNETIA.TeamQClient.TeamQTransferTypes
    ''' <summary>
    ''' Created on the first monitored-call Dial unless the caller supplied one, kept across Dial
    ''' presses, and cleared by prvTerminateCallJoin.
    ''' </summary>
    Private _lineJoinSupport As CXLineJoinSupport
    ''' <summary>
    ''' Passed unchanged to LineJoinStart.
    ''' </summary>
    Private _lineJoinRingTimeout As Integer
    Private _callRecMode As BELNETIA.TeamQClient.TeamQCallRecordingModes

    ''' <summary>
    ''' Setting this re-lays the table: with the button the number box spans one column and the
    ''' button sits at column 2, row 1; without it the box spans both columns. Shown and
    ''' prvEnableControls also read the flag, so set it before the form is shown.
    ''' </summary>
    Friend Property DialButtonVisible As Boolean
        Get
            Return _dialButtonVisible
        End Get
        Set(value As Boolean)
            _dialButtonVisible = value
            ButtonDial.Visible = _dialButtonVisible

            'Adjust the Make Call table layout according to whether or not there is a dial button
            If _dialButtonVisible Then
                TableLayoutPanelMain.SetColumnSpan(TextBoxTelephoneNumber, 1)
                TableLayoutPanelMain.Controls.Add(ButtonDial, 2, 1)

            Else
                'Dial button is not visible
                TableLayoutPanelMain.Controls.Remove(ButtonDial)
                TableLayoutPanelMain.SetColumnSpan(TextBoxTelephoneNumber, 2)
            End If
        End Set
    End Property

    ''' <summary>
    ''' Lets the caller supply or read back the join helper; after a disconnect submit on a
    ''' monitored call it reads Nothing.
    ''' </summary>
    Friend Property LineJoinSupport As CXLineJoinSupport
        Get
            Return _lineJoinSupport
        End Get
        Set(value As CXLineJoinSupport)
            _lineJoinSupport = value
        End Set
    End Property

    Friend Property JoinRingTimeout As Integer
        Get
            Return _lineJoinRingTimeout
        End Get
        Set(value As Integer)
            _lineJoinRingTimeout = value
        End Set
    End Property

    ''' <summary>
    ''' Added to the Links menu during Load, so set before the form loads; Nothing or an empty array
    ''' hides the menu.
    ''' </summary>
    Friend Property LinkItems As ToolStripItem()
        Get
            Return _linkItems
        End Get
        Set(ByVal value As ToolStripItem())
            _linkItems = value
        End Set
    End Property

    ''' <summary>
    ''' Passed to the mailbox logon in both dial paths.
    ''' </summary>
    Friend Property UserSecurityCode As String
        Get
            Return _userSecurityCode
        End Get
        Set(ByVal value As String)
            _userSecurityCode = value
        End Set
    End Property

    ''' <summary>
    ''' Read in Shown to fill the number box; after that TextChanged keeps it equal to the box text,
    ''' so after close it holds what the user left there.
    ''' </summary>
    Friend Property TelephoneNumber As String
        Get
            Return _telephoneNumber
        End Get
        Set(ByVal value As String)
            _telephoneNumber = value
        End Set
    End Property


    ''' <summary>
    ''' Picks the Dial path: MonitoredCall uses the line join, any other value a one-off transfer.
    ''' </summary>
    Friend Property TransferType As BELNETIA.TeamQClient.TeamQTransferTypes
        Get
            Return _teamqTransferType
        End Get
        Set(value As BELNETIA.TeamQClient.TeamQTransferTypes)
            _teamqTransferType = value
        End Set
    End Property

    ''' <summary>
    ''' Only matters for MonitoredCall with the dial button shown: it changes the instruction label
    ''' and, for DialOnlyRecordLine, holds Submit disabled until joined.
    ''' </summary>
    Friend Property CallRecordingMode As BELNETIA.TeamQClient.TeamQCallRecordingModes
        Get
            Return _callRecMode
        End Get
        Set(value As BELNETIA.TeamQClient.TeamQCallRecordingModes)
            _callRecMode = value
        End Set
    End Property

    ''' <summary>
    ''' Read only in Shown; changing it afterwards does not update the controls.
    ''' </summary>
    Friend Property RescheduleDelay As TimeSpan
        Get
            Return _rescheduleDelay
        End Get
        Set(ByVal value As TimeSpan)
            _rescheduleDelay = value
        End Set
    End Property

    ''' <summary>
    ''' Mirrors the note box on each text change, so it stays Nothing if the note is never edited.
    ''' </summary>
    Friend ReadOnly Property CallNote As String
        Get
            Return _callNote
        End Get
    End Property

    Friend ReadOnly Property DisconnectReason As String
        Get
            Return _disconnectReason
        End Get
    End Property

    Friend ReadOnly Property RescheduleCall As Boolean
        Get
            Return _reschedule
        End Get
    End Property

    ''' <summary>
    ''' The time is captured when prvEnableControls or a Validating handler last ran, so a relative
    ''' delay counts from that moment, not from when the form closes.
    ''' </summary>
    Friend ReadOnly Property RescheduleDateTime As Date
        Get
            Return _rescheduleDateTime
        End Get
    End Property

    Private Sub MakeCallForm_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        TeamQTrace.TraceVerbose(Reflection.MethodInfo.GetCurrentMethod.Name)
    End Sub

    ''' <summary>
    ''' Cancelling suppresses the default context-help mode so the help topic opens directly.
    ''' </summary>
    Private Sub MakeCallForm_HelpButtonClicked(sender As Object, e As CancelEventArgs) Handles MyBase.HelpButtonClicked
        'Don't seem to be able set this w/ designer.
        e.Cancel = True
        Help.ShowHelp(Me, "TeamQDesktop.chm", HelpNavigator.TopicId, "2090")
    End Sub

    ''' <summary>
    ''' Builds the fixed lists and the links menu; the other caller inputs are applied later in
    ''' Shown.
    ''' </summary>
    Private Sub MakeCallForm_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        TeamQTrace.TraceVerbose(Reflection.MethodInfo.GetCurrentMethod.Name)

        'Set up some tooltips
        _formToolTips = New ToolTip()
        With _formToolTips
            .SetToolTip(CheckBoxReschedule, "Whether to leave call in queue. If unchecked, call will be considered complete and removed from queue.")
        End With

        'Set up the combo box items: disconnect
        With ComboBoxDisconnectReason
            ' The reason saved is whatever text the combo shows, so a picked entry is stored in
            ' its localized form.
            .Items.Add(My.Resources.GlobalStrings.NoAnswer)
            .Items.Add(My.Resources.GlobalStrings.BusySignal)
            .Items.Add(My.Resources.GlobalStrings.WrongNumber)
            .Items.Add(My.Resources.GlobalStrings.InvalidNumber)
            .Text = My.Resources.GlobalStrings.NoAnswer
            .AutoCompleteSource = AutoCompleteSource.ListItems
            .AutoCompleteMode = AutoCompleteMode.SuggestAppend
        End With

        'Set up the combo box items: reschedule delay
        With ComboBoxReschuleDelay
            ' Each entry has the form "<number> <localized unit>", the same shape
            ' ComboBoxReschuleDelay_Validating parses back, e.g. "2 Hours" becomes 120 minutes.
            .Items.Add(String.Format("{0} {1}", 0, My.Resources.GlobalStrings.Minutes))
            .Items.Add(String.Format("{0} {1}", 5, My.Resources.GlobalStrings.Minutes))
            .Items.Add(String.Format("{0} {1}", 10, My.Resources.GlobalStrings.Minutes))
            .Items.Add(String.Format("{0} {1}", 15, My.Resources.GlobalStrings.Minutes))
            .Items.Add(String.Format("{0} {1}", 30, My.Resources.GlobalStrings.Minutes))
            .Items.Add(String.Format("{0} {1}", 45, My.Resources.GlobalStrings.Minutes))
            .Items.Add(String.Format("{0} {1}", 1, My.Resources.GlobalStrings.Hour))
            .Items.Add(String.Format("{0} {1}", 2, My.Resources.GlobalStrings.Hours))
            .Items.Add(String.Format("{0} {1}", 3, My.Resources.GlobalStrings.Hours))
            .Items.Add(String.Format("{0} {1}", 4, My.Resources.GlobalStrings.Hours))
            .Items.Add(String.Format("{0} {1}", 5, My.Resources.GlobalStrings.Hours))
            .Items.Add(String.Format("{0} {1}", 6, My.Resources.GlobalStrings.Hours))
            .Items.Add(String.Format("{0} {1}", 7, My.Resources.GlobalStrings.Hours))
            .Items.Add(String.Format("{0} {1}", 8, My.Resources.GlobalStrings.Hours))
            .Items.Add(String.Format("{0} {1}", 9, My.Resources.GlobalStrings.Hours))
            .Items.Add(String.Format("{0} {1}", 10, My.Resources.GlobalStrings.Hours))
            .Items.Add(String.Format("{0} {1}", 11, My.Resources.GlobalStrings.Hours))
            .Items.Add(String.Format("{0} {1}", 12, My.Resources.GlobalStrings.Hours))
            .Items.Add(String.Format("{0} {1}", 18, My.Resources.GlobalStrings.Hours))
            .Items.Add(String.Format("{0} {1}", 1, My.Resources.GlobalStrings.Day))
            .Items.Add(String.Format("{0} {1}", 2, My.Resources.GlobalStrings.Days))
            .Items.Add(String.Format("{0} {1}", 3, My.Resources.GlobalStrings.Days))
            .Items.Add(String.Format("{0} {1}", 4, My.Resources.GlobalStrings.Days))
            .Items.Add(String.Format("{0} {1}", 1, My.Resources.GlobalStrings.Week))
            .Items.Add(String.Format("{0} {1}", 2, My.Resources.GlobalStrings.Weeks))

            .Text = String.Format("{0} {1}", 0, My.Resources.GlobalStrings.Minutes)
            ' Tag holds the delay in whole minutes; prvCalculateRescheduleDateTime reads it with
            ' CInt, and Shown replaces this value.
            .Tag = 0
        End With

        'Display link items menu if not empty
        If _linkItems Is Nothing OrElse (_linkItems.Count = 0) Then
            ' Nothing or an empty array hides the menu bar entirely.
            MenuStrip1.Visible = False

        Else
            'Add link items to the form
            MenuStrip1.Visible = True
            LinksToolStripMenuItem.DropDownItems.AddRange(_linkItems)
        End If
    End Sub

    Private Sub MakeCallForm_Shown(sender As Object, e As System.EventArgs) Handles MyBase.Shown
        TeamQTrace.TraceVerbose(Reflection.MethodInfo.GetCurrentMethod.Name)

        'Set the initial values, prior to clearing flag that prevents user entry
        TextBoxTelephoneNumber.Text = _telephoneNumber

        'Set the initial reschedule delay
        Dim initRescheduleDelay As String = String.Format("{0} {1}", 0, My.Resources.GlobalStrings.Minutes)
        ' Each later nonzero component overwrites the text with the total in its own unit, so the
        ' smallest nonzero unit wins: 1 day gives "1 Day", 1 day 2 hours gives "26 Hours", and 90
        ' minutes first gives "1.5 Hours" and then "90 Minutes".
        If _rescheduleDelay.Days > 0 Then
            ' The singular is used only for exactly one whole day; 2 days gives "2 Days".
            If _rescheduleDelay.Days = 1 AndAlso _rescheduleDelay.TotalDays = Math.Round(_rescheduleDelay.TotalDays) Then
                initRescheduleDelay = String.Format("{0} {1}", 1, My.Resources.GlobalStrings.Day)
            Else
                initRescheduleDelay = String.Format("{0} {1}", _rescheduleDelay.TotalDays.ToString("0.#"), My.Resources.GlobalStrings.Days)
            End If
        End If
        If _rescheduleDelay.Hours > 0 Then
            initRescheduleDelay = String.Format("{0} {1}", _rescheduleDelay.TotalHours.ToString("0.#"), My.Resources.GlobalStrings.Hours)
        End If
        If _rescheduleDelay.Minutes > 0 Then
            initRescheduleDelay = String.Format("{0} {1}", _rescheduleDelay.TotalMinutes, My.Resources.GlobalStrings.Minutes)
        End If
        ComboBoxReschuleDelay.Text = initRescheduleDelay
        ' Tag rounds to whole minutes, so 40 seconds gives 1 while the text, which ignores
        ' seconds, stays "0 Minutes".
        ComboBoxReschuleDelay.Tag = CInt(Math.Round(_rescheduleDelay.TotalMinutes))

        'Set the initial reschedule date and time
        DateTimePickerRescheduleDate.Value = Now.AddMinutes(_rescheduleDelay.TotalMinutes)
        ' Both pickers start at now plus the delay, so switching to the fixed date and time option
        ' starts from the same moment.
        DateTimePickerRescheduleTime.Value = Now.AddMinutes(_rescheduleDelay.TotalMinutes)

        'Set initial values forthe default controls
        CheckBoxReschedule.Checked = True
        ' Setting these checked states before the handlers are attached below fires no
        ' prvEnableControls; it is called once explicitly afterwards.
        RadioButtonRescheduleIn.Checked = True
        RadioButtonResultConnect.Checked = True

        'If there is a call transfer and a call recording mode of "dial" or "dial and you record call" (monitoring), 
        'change the instruction accordingly. If the call recording mode is "dial and client records line" then there
        'is no need for the dial button because all the client plug-in client needs to do is make the call in the
        'normal way using their CX line. The call recording mode of "dial and you record call" is 'half way between 
        'these two modes
        If _dialButtonVisible AndAlso _teamqTransferType = BELNETIA.TeamQClient.TeamQTransferTypes.MonitoredCall Then
            Select Case _callRecMode
                Case BELNETIA.TeamQClient.TeamQCallRecordingModes.DialOnlyRecordLine
                    LabelMakeCall.Text = "Attempt the call using the Dial button and submit a result."

                Case BELNETIA.TeamQClient.TeamQCallRecordingModes.DialOnlyRecordCall, BELNETIA.TeamQClient.TeamQCallRecordingModes.DialAndChoose
                    LabelMakeCall.Text = String.Format("Attempt the call and submit a result.{0}Use the Dial button to enable call recording.", vbCrLf)


                ' Any other recording mode leaves the label text unchanged.
                Case Else
            End Select
        End If

        'Set the enabled/disabled state of the form and its controls
        prvEnableControls()

        'Set focus on the telephone number text box control
        With TextBoxTelephoneNumber
            .Focus()
            ' Puts the caret after any prefilled number so typing appends to it.
            .SelectionStart = .Text.Length
        End With

        'Validate the phone number field, in case the text box contained pre-defined text
        TextBoxTelephoneNumber_TextChanged(TextBoxTelephoneNumber, New System.EventArgs)

        'Add additional control handlers - done here to prevent multiple invocations of user-entry controls during form initialization
        AddHandler CheckBoxReschedule.CheckedChanged, AddressOf CheckBoxReschedule_CheckedChanged
        ' This handler also runs when the partner reschedule option is chosen, because
        ' CheckedChanged fires on uncheck as well as check.
        AddHandler RadioButtonRescheduleIn.CheckedChanged, AddressOf RadioButtonReschedule_CheckedChanged
        AddHandler RadioButtonResultConnect.CheckedChanged, AddressOf RadioButtonResult_CheckedChanged
    End Sub

    ''' <summary>
    ''' Clears the reason and reschedule outputs before closing with Cancel; the call note, the
    ''' number and any line join are left as they are.
    ''' </summary>
    Private Sub ButtonCancel_Click(sender As Object, e As System.EventArgs) Handles ButtonCancel.Click
        TeamQTrace.TraceVerbose(Reflection.MethodInfo.GetCurrentMethod.Name)
        _disconnectReason = String.Empty
        _reschedule = False
        _rescheduleDateTime = Nothing
        DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' MonitoredCall keeps the join open until a result is submitted; other types run a complete
    ''' logon, transfer and logoff in one step.
    ''' </summary>
    Private Sub ButtonDial_Click(sender As Object, e As EventArgs) Handles ButtonDial.Click
        TeamQTrace.TraceVerbose(Reflection.MethodInfo.GetCurrentMethod.Name)

        If _teamqTransferType = BELNETIA.TeamQClient.TeamQTransferTypes.MonitoredCall Then
            prvInitiateCallJoin()
        Else
            prvInitiateCall()
        End If
    End Sub

    ''' <summary>
    ''' Only the disconnect result ends a monitored-call join; a connect result closes with the join
    ''' still held in _lineJoinSupport, which the caller can read through LineJoinSupport.
    ''' </summary>
    Private Sub ButtonSubmitResult_Click(sender As Object, e As EventArgs) Handles ButtonSubmitResult.Click
        TeamQTrace.TraceVerbose(Reflection.MethodInfo.GetCurrentMethod.Name)
        If RadioButtonResultConnect.Checked Then
            'Return yes result 
            Me.DialogResult = Windows.Forms.DialogResult.Yes

        Else
            'Return no result 
            Me.DialogResult = Windows.Forms.DialogResult.No

            'Submitted disconnect results --- terminate the call as appropriate
            If _teamqTransferType = BELNETIA.TeamQClient.TeamQTransferTypes.MonitoredCall Then
                prvTerminateCallJoin()
            End If
        End If

        Me.Close()
    End Sub

    Private Sub CheckBoxReschedule_CheckedChanged(sender As Object, e As EventArgs)
        TeamQTrace.TraceVerbose(Reflection.MethodInfo.GetCurrentMethod.Name)
        prvEnableControls()
    End Sub

    ''' <summary>
    ''' Opening the list or pressing a key in it checks the disconnect result option.
    ''' </summary>
    Private Sub ComboBoxDisconnectReason_DropDown(sender As Object, e As EventArgs) Handles ComboBoxDisconnectReason.DropDown
        Me.RadioButtonResultDisconnect.Checked = True
    End Sub

    Private Sub ComboBoxDisconnectReason_KeyDown(sender As Object, e As KeyEventArgs) Handles ComboBoxDisconnectReason.KeyDown
        Me.RadioButtonResultDisconnect.Checked = True
    End Sub

    ''' <summary>
    ''' The back colour set by prvEnableControls doubles as the mode flag: Window means the
    ''' disconnect result is active, and only then is the shown reason kept.
    ''' </summary>
    Private Sub ComboBoxDisconnectReason_Validated(sender As Object, e As EventArgs) Handles ComboBoxDisconnectReason.Validated
        If ComboBoxDisconnectReason.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Window) Then
            _disconnectReason = ComboBoxDisconnectReason.Text
        Else
            _disconnectReason = String.Empty
        End If
    End Sub

    ''' <summary>
    ''' Normalises typed delay text to "&lt;number&gt; &lt;unit&gt;" and stores the minutes in Tag.
    ''' E.g. "90m" splits into "90" and "m", falls to minutes and gives 90; "1.5 h" gives 1.5 × 60 =
    ''' 90; blank text gives 0 minutes.
    ''' </summary>
    Private Sub ComboBoxReschuleDelay_Validating(sender As Object, e As CancelEventArgs) Handles ComboBoxReschuleDelay.Validating
        TeamQTrace.TraceVerbose(Reflection.MethodInfo.GetCurrentMethod.Name)

        Dim resDuration As String = ComboBoxReschuleDelay.Text
        Dim resNumber As String
        Dim resUnit As String
        Dim resMinutes As Integer
        ' Empty entries are dropped, so any second word is non-empty and resUnit(0) below always
        ' has a character.
        Dim resWords() As String = resDuration.Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
        Dim durHours As Char
        Dim durDays As Char
        Dim durWeeks As Char

        resNumber = ""
        resUnit = "m"

        'Handle response to removal of value list in combo box.
        If resWords.Count > 1 Then
            ' With two or more words only the first two are used, so "3 days later" gives 3 days.
            resNumber = resWords(0)
            resUnit = resWords(1)

        ElseIf resWords.Count > 0 Then
            'Incase duration text not separated by spaces. Single word text means user entry.
            Dim digitChars As String = "1234567890" & My.Application.Culture.NumberFormat.NumberDecimalSeparator
            Dim i As Integer

            'Extract numeric value from text
            For i = 0 To resWords(0).Length - 1
                If digitChars.Contains(resWords(0)(i)) Then
                    resNumber = resNumber & resWords(0)(i)
                Else
                    Exit For
                End If
            Next

            'Extract units from remain text
            If i < resWords(0).Length Then
                ' Runs only if a non-numeric character stopped the scan; an all-numeric word keeps
                ' the default unit "m", which falls to minutes.
                resUnit = resWords(0).Substring(i)
            End If
        End If

        If String.IsNullOrWhiteSpace(resNumber) Then resNumber = "0"

        resMinutes = 0
        Dim resValue As Decimal
        ' A number that does not parse, such as "1.2.3", becomes 0.
        If Not Decimal.TryParse(resNumber, resValue) Then resValue = 0
        ' Formatting with "0.#" rounds to one decimal before conversion, so "1.26 h" becomes "1.3
        ' Hours" and 78 minutes.
        resNumber = resValue.ToString("0.#")
        ' Substring(0, 1) needs the Hour, Day and Week resource strings to be non-empty.
        durHours = Char.ToUpper(Convert.ToChar(My.Resources.GlobalStrings.Hour.Substring(0, 1)))
        durDays = Char.ToUpper(Convert.ToChar(My.Resources.GlobalStrings.Day.Substring(0, 1)))
        durWeeks = Char.ToUpper(Convert.ToChar(My.Resources.GlobalStrings.Week.Substring(0, 1)))

        ' Units are matched by the first character of the localised Hour, Day and Week words,
        ' compared without regard to case. Anything else is taken as minutes.
        Select Case Char.ToUpper(resUnit(0))
            ' Cases are tried in order, so if two localized words share a first letter the earlier
            ' unit wins.
            Case durHours
                ComboBoxReschuleDelay.Text = String.Format("{0} {1}", resNumber, My.Resources.GlobalStrings.Hours)
                resMinutes = Decimal.Parse(resNumber) * 60
            Case durDays
                ComboBoxReschuleDelay.Text = String.Format("{0} {1}", resNumber, My.Resources.GlobalStrings.Days)
                resMinutes = Decimal.Parse(resNumber) * 1440
            Case durWeeks
                ComboBoxReschuleDelay.Text = String.Format("{0} {1}", resNumber, My.Resources.GlobalStrings.Weeks)
                resMinutes = Decimal.Parse(resNumber) * 10080
            Case Else
                'Assumes minutes
                ComboBoxReschuleDelay.Text = String.Format("{0} {1}", resNumber, My.Resources.GlobalStrings.Minutes)
                resMinutes = Decimal.Parse(resNumber)
        End Select
        ' Tag now holds whole minutes, and the output time is recomputed at once so it matches the
        ' new text.
        ComboBoxReschuleDelay.Tag = resMinutes
        _rescheduleDateTime = prvCalculateRescheduleDateTime()
    End Sub

    ''' <summary>
    ''' Picker edits recompute the output time immediately; with the delay option selected the
    ''' result still comes from the delay.
    ''' </summary>
    Private Sub DateTimePickerRescheduleDate_Validating(sender As Object, e As CancelEventArgs) Handles DateTimePickerRescheduleDate.Validating
        TeamQTrace.TraceVerbose(Reflection.MethodInfo.GetCurrentMethod.Name)
        _rescheduleDateTime = prvCalculateRescheduleDateTime()
    End Sub

    Private Sub DateTimePickerRescheduleTime_Validating(sender As Object, e As CancelEventArgs) Handles DateTimePickerRescheduleTime.Validating
        TeamQTrace.TraceVerbose(Reflection.MethodInfo.GetCurrentMethod.Name)
        _rescheduleDateTime = prvCalculateRescheduleDateTime()
    End Sub

    Private Sub RadioButtonResult_CheckedChanged(sender As Object, e As EventArgs)
        TeamQTrace.TraceVerbose(Reflection.MethodInfo.GetCurrentMethod.Name)
        prvEnableControls()
    End Sub

    Private Sub RadioButtonReschedule_CheckedChanged(sender As Object, e As EventArgs)
        TeamQTrace.TraceVerbose(Reflection.MethodInfo.GetCurrentMethod.Name)
        prvEnableControls()
    End Sub

    Private Sub TextBoxCallNote_TextChanged(sender As Object, e As EventArgs) Handles TextBoxCallNote.TextChanged
        _callNote = TextBoxCallNote.Text
    End Sub

    ''' <summary>
    ''' Period and minus keys are swallowed here before the shared numeric-key handler sees them.
    ''' </summary>
    Private Sub TextBoxTelephoneNumber_KeyDown(sender As Object, e As KeyEventArgs) Handles TextBoxTelephoneNumber.KeyDown
        Select Case e.KeyCode
            Case Keys.OemPeriod, Keys.OemMinus, Keys.Subtract, Keys.Decimal
                e.SuppressKeyPress = True
                e.Handled = True
            Case Else
                ClientFormGlobals.NumericTextBoxKeyDownHandler(sender, e)
        End Select
    End Sub

    ''' <summary>
    ''' Enables Dial only when the number is non-blank and the button is meant to be shown, and
    ''' keeps _telephoneNumber, which both dial paths read, in step with the box.
    ''' </summary>
    Private Sub TextBoxTelephoneNumber_TextChanged(sender As Object, e As EventArgs) Handles TextBoxTelephoneNumber.TextChanged
        If String.IsNullOrWhiteSpace(TextBoxTelephoneNumber.Text) Then
            ButtonDial.Enabled = False
        Else
            If _dialButtonVisible Then ButtonDial.Enabled = True
        End If

        _telephoneNumber = TextBoxTelephoneNumber.Text
    End Sub

    ''' <summary>
    ''' Replaces the text with its ToDigits form when the box loses focus; if that changes the text,
    ''' TextChanged updates _telephoneNumber.
    ''' </summary>
    Private Sub TextBoxTelephoneNumber_Validating(sender As Object, e As CancelEventArgs) Handles TextBoxTelephoneNumber.Validating
        TextBoxTelephoneNumber.Text = ClientFormGlobals.ToDigits(TextBoxTelephoneNumber.Text)
    End Sub

    ''' <summary>
    ''' Delay option: now plus Tag minutes, e.g. Tag 120 at 09:00 gives 11:00. Otherwise the date
    ''' part of the date picker is joined to the time of day of the time picker, since each picker
    ''' holds a full DateTime.
    ''' </summary>
    Private Function prvCalculateRescheduleDateTime() As Date
        If RadioButtonRescheduleIn.Checked Then
            Return DateAdd(DateInterval.Minute, CInt(ComboBoxReschuleDelay.Tag), Now())
        Else
            Dim rescheduleDate As Date = DateTimePickerRescheduleDate.Value
            Return rescheduleDate.Date + DateTimePickerRescheduleTime.Value.TimeOfDay
        End If

    End Function

    ''' <summary>
    ''' Attaches the user's extension through the join helper, checks that transfer is supported and
    ''' starts the join with the ring timeout; on Joined it enables Submit, which prvEnableControls
    ''' may have held disabled. Failures are shown to the user and the line is detached, but the
    ''' helper object is kept, so a later Dial reuses it.
    ''' </summary>
    Private Sub prvInitiateCallJoin()
        Dim targetTelNum As CTelephoneNumber
        Try
            Cursor.Hide()
            Cursor.Current = Cursors.WaitCursor
            Cursor.Show()
            TableLayoutPanelMain.Enabled = False

            Try
                If _lineJoinSupport Is Nothing Then
                    ' Created from settings; the last argument is True only when the client trace
                    ' level is 4.
                    _lineJoinSupport = New CXLineJoinSupport(My.Settings.CXServerAddress,
                                                             My.Settings.CXUserMailbox,
                                                             _userSecurityCode,
                                                             My.Settings.CXTenantName,
                                                             My.Settings.ClientTraceLevel = 4)
                End If

                ' Unknown is treated as a failed mailbox logon, Connected proceeds, and any other
                ' progress as a failed connection to the extension.
                Select Case _lineJoinSupport.LineJoinAttach(My.Settings.UserExtension)
                    Case CXWebServices.LineManagerTypes.CallProgress.Unknown
                        Throw New ApplicationException("Unable to logon to subscriber mailbox")

                    Case CXWebServices.LineManagerTypes.CallProgress.Connected
                        With _lineJoinSupport.UserInstance.LineAttachProperties
                            TeamQTrace.TraceEvent(String.Format("Connected to {0} on line {1} (SwitchSection={2}, Node={3})", My.Settings.UserExtension, .LineID, .SwitchSectionID, .CXNodeID))
                        End With

                        targetTelNum = New CTelephoneNumber(_telephoneNumber)
                        If Not _lineJoinSupport.LineTransferSupported(targetTelNum.TelephoneNumber, My.Settings.CXUserMailbox) Then
                            Throw New ApplicationException(String.Format("Transfer to {0} is not supported for mailbox {1}", targetTelNum.TelephoneNumber, My.Settings.CXUserMailbox))
                        Else
                            Try
                                Dim joinStatus As CXWebServices.LineManagerTypes.JoinStatus = CXWebServices.LineManagerTypes.JoinStatus.NotJoined
                                TeamQTrace.TraceEvent("Calling " & targetTelNum.TelephoneNumber & " (" & _teamqTransferType.ToString & ")")
                                joinStatus = _lineJoinSupport.LineJoinStart(targetTelNum.TelephoneNumber, _lineJoinRingTimeout)
                                If joinStatus = CXWebServices.LineManagerTypes.JoinStatus.Joined Then
                                    With _lineJoinSupport.JoinedInstance.LineAttachProperties
                                        TeamQTrace.TraceEvent(String.Format("Joined to {0} on line {1} (SwitchSection={2}, Node={3})", targetTelNum.DisplayFormat, .LineID, .SwitchSectionID, .CXNodeID))
                                    End With

                                    ButtonSubmitResult.Enabled = True

                                Else
                                    Throw New ApplicationException("Call transfer failed")
                                End If

                            Catch ex As Exception
                                ' Every failure in this block, including the ApplicationExceptions
                                ' thrown just above, is rewrapped with the "Unable to complete
                                ' call transfer." prefix, so "Call transfer failed" reaches the
                                ' user as "Unable to complete call transfer. Call transfer
                                ' failed"; for SOAP faults the helper's error description replaces
                                ' the exception message.
                                If TypeOf ex Is Web.Services.Protocols.SoapException Then
                                    Throw New ApplicationException(String.Format("Unable to complete call transfer. {0}", _lineJoinSupport.ErrorDetails.Description))

                                Else
                                    Throw New ApplicationException(String.Format("Unable to complete call transfer. {0}", ex.Message))
                                End If
                            End Try
                        End If


                    Case Else
                        Throw New ApplicationException(String.Format("Connection to {0} failed", My.Settings.UserExtension))
                End Select

                Cursor.Hide()
                Cursor.Current = Cursors.Default
                Cursor.Show()

            Catch ex1 As ApplicationException
                ' ApplicationExceptions already carry the text to show, so they are displayed as
                ' they are after the line is detached.
                TeamQTrace.TraceError(ex1.Message)
                If Not _lineJoinSupport Is Nothing Then _lineJoinSupport.LineJoinDetach()
                Cursor.Hide()
                Cursor.Current = Cursors.Default
                Cursor.Show()
                ClientFormGlobals.MessageDialog(ex1.Message, "Initiate Call", MessageBoxForm.MessageButtonConstants.OkOnly, MessageBoxForm.MessageIconConstants.Warning)
                Exit Sub

            Catch ex As Exception
                ' Other exceptions, such as from the helper constructor or LineJoinAttach, get the
                ' transfer prefix added here.
                TeamQTrace.TraceError("Unable to complete call transfer. " & ex.Message)
                If Not _lineJoinSupport Is Nothing Then _lineJoinSupport.LineJoinDetach()
                Cursor.Hide()
                Cursor.Current = Cursors.Default
                Cursor.Show()
                ClientFormGlobals.MessageDialog("Unable to complete call transfer. " & ex.Message, "Initiate Call", MessageBoxForm.MessageButtonConstants.OkOnly, MessageBoxForm.MessageIconConstants.Warning)

            End Try

        Catch ex As Exception
            ' Reached only if a handler above throws, for example from LineJoinDetach or the
            ' message dialog; this level also writes to the event log.
            Cursor.Hide()
            Cursor.Current = Cursors.Default
            Cursor.Show()
            TeamQTrace.TraceError(ex.Message)
            TeamQTrace.LogEvent(ex.Message, EventLogEntryType.Error)
            MessageBox.Show(ex.Message, "Initiate Call Error", MessageBoxButtons.OK, MessageBoxIcon.Warning)

        Finally
            ' Runs on every exit, including the Exit Sub above, so the panel is re-enabled
            ' whatever happened.
            TableLayoutPanelMain.Enabled = True
        End Try
    End Sub

    ''' <summary>
    ''' One-shot session: log on, attach the user's extension, transfer to the target by the chosen
    ''' type, then detach and log off through nested Finally blocks, so each step taken is undone in
    ''' reverse order even on failure. SOAP faults inside are turned into ApplicationExceptions
    ''' carrying the API's error description.
    ''' </summary>
    Private Sub prvInitiateCall()
        Try
            Cursor.Hide()
            Cursor.Current = Cursors.WaitCursor
            Cursor.Show()
            TableLayoutPanelMain.Enabled = False
            ' Using disposes the API object on every exit, including the Exit Sub paths below.
            Using cxAPI As New CXWebServices.CCXAPI(My.Settings.CXServerAddress)
                Dim tracemethod As New CXWebServices.CCXAPI.TraceDelegate(AddressOf TeamQTrace.TraceDebug)
                Dim targetTelNum As CTelephoneNumber

                cxAPI.TraceMethod = tracemethod
                ' Transaction tracing is on only at trace level 4, as in the join path.
                cxAPI.TraceTransactions = (My.Settings.ClientTraceLevel = 4)

                Try
                    If cxAPI.LogonMailbox(My.Settings.CXUserMailbox, _userSecurityCode, My.Settings.CXTenantName) Then
                        Try
                            If cxAPI.CXLMLineAttach(My.Settings.UserExtension, My.Settings.CXUserMailbox, Nothing, Nothing) = CXWebServices.LineManagerTypes.CallProgress.Connected Then
                                With cxAPI.LineAttachProperties
                                    TeamQTrace.TraceEvent(String.Format("Connected to {0} on line {1} (SwitchSection={2}, Node={3})", My.Settings.UserExtension, .LineID, .SwitchSectionID, .CXNodeID))
                                End With

                                Try
                                    targetTelNum = New CTelephoneNumber(_telephoneNumber)

                                    If Not cxAPI.CXLMLineTransferSupportedGet(targetTelNum.TelephoneNumber, My.Settings.CXUserMailbox) Then
                                        Throw New ApplicationException(String.Format("Transfer to {0} is not supported for mailbox {1}", targetTelNum.TelephoneNumber, My.Settings.CXUserMailbox))
                                    Else
                                        Dim transferProgress As CXWebServices.LineManagerTypes.CallProgress = CXWebServices.LineManagerTypes.CallProgress.Unknown

                                        TeamQTrace.TraceEvent("Calling " & targetTelNum.TelephoneNumber & " (" & _teamqTransferType.ToString & ")")

                                        Select Case _teamqTransferType
                                            Case BELNETIA.TeamQClient.TeamQTransferTypes.MonitoredTransfer
                                                transferProgress = cxAPI.LineTransferNormal(targetTelNum.TelephoneNumber, CXWebServices.CXTransferTypes.Monitored)
                                            Case BELNETIA.TeamQClient.TeamQTransferTypes.SupervisedTransfer
                                                transferProgress = cxAPI.LineTransferNormal(targetTelNum.TelephoneNumber, CXWebServices.CXTransferTypes.Supervised)
                                                ' A supervised transfer is finished here: completed
                                                ' when Connected, otherwise aborted.
                                                If transferProgress = CXWebServices.LineManagerTypes.CallProgress.Connected Then
                                                    cxAPI.LineTransferEnd(CXWebServices.CXEndTransferActions.Complete)
                                                Else
                                                    cxAPI.LineTransferEnd(CXWebServices.CXEndTransferActions.Abort)
                                                End If
                                            Case Else
                                                transferProgress = cxAPI.LineTransferNormal(targetTelNum.TelephoneNumber, CXWebServices.CXTransferTypes.Blind)
                                        End Select

                                        ' Ringing counts as success, just as Connected does, except
                                        ' for a supervised transfer, which was aborted above.
                                        Select Case transferProgress
                                            Case CXWebServices.LineManagerTypes.CallProgress.Connected
                                                TeamQTrace.TraceEvent("Connected to " & targetTelNum.DisplayFormat)
                                            Case CXWebServices.LineManagerTypes.CallProgress.Ring
                                                If _teamqTransferType = BELNETIA.TeamQClient.TeamQTransferTypes.SupervisedTransfer Then
                                                    Throw New ApplicationException(String.Format("Unable to complete call transfer ({0}).", transferProgress.ToString))
                                                End If
                                                TeamQTrace.TraceEvent("Connected to " & targetTelNum.DisplayFormat & " (Ringing)")
                                            Case Else
                                                Throw New ApplicationException(String.Format("Unable to complete call transfer ({0}).", transferProgress.ToString))
                                        End Select
                                    End If

                                Catch ex As Web.Services.Protocols.SoapException
                                    ' Only SOAP faults are translated here; ApplicationExceptions
                                    ' from above pass through after the Finally detaches the line.
                                    Throw New ApplicationException(String.Format("Unable to complete call transfer. {0}.", cxAPI.ErrorDetails.Description))

                                Finally
                                    cxAPI.CXLMLineDetach(False)

                                End Try


                            Else
                                ' Attach did not connect, so the line is detached before
                                ' reporting; the Finally below still logs off.
                                cxAPI.CXLMLineDetach(False)
                                Throw New ApplicationException(String.Format("Connection to {0} failed", My.Settings.UserExtension))
                            End If


                        Catch ex As Web.Services.Protocols.SoapException
                            Throw New ApplicationException(String.Format("Unable to initiate call. {0}.", cxAPI.ErrorDetails.Description))

                        Finally
                            ' Logoff runs after every attach attempt, successful or not, once
                            ' logon has succeeded.
                            cxAPI.Logoff()

                        End Try
                    Else
                        Throw New ApplicationException("Unable to logon to subscriber mailbox")
                    End If

                    Cursor.Hide()
                    Cursor.Current = Cursors.Default
                    Cursor.Show()

                Catch ex As ApplicationException
                    TeamQTrace.TraceError(ex.Message)
                    Cursor.Hide()
                    Cursor.Current = Cursors.Default
                    Cursor.Show()
                    ClientFormGlobals.MessageDialog(ex.Message, "Initiate Call", MessageBoxForm.MessageButtonConstants.OkOnly, MessageBoxForm.MessageIconConstants.Warning)
                    Exit Sub

                Catch ex As Web.Services.Protocols.SoapException
                    ' SOAP faults reach this level mainly from LogonMailbox or Logoff, since those
                    ' inside are converted above; both the fault message and the API description
                    ' are shown.
                    TeamQTrace.TraceError(String.Format("Unable to logon to subscriber mailbox. {0}", ex.Message))
                    Cursor.Hide()
                    Cursor.Current = Cursors.Default
                    Cursor.Show()
                    ClientFormGlobals.MessageDialog("Unable to logon to subscriber mailbox." & vbNewLine &
                                                    ex.Message & vbNewLine &
                                                    cxAPI.ErrorDetails.Description, "Logon Error", MessageBoxForm.MessageButtonConstants.OkOnly, MessageBoxForm.MessageIconConstants.Exception)
                    Exit Sub

                End Try
            End Using

        Catch ex As Exception
            ' Catches failures outside the inner handlers, such as constructing the API object.
            TeamQTrace.TraceError(ex.Message)
            Cursor.Hide()
            Cursor.Current = Cursors.Default
            Cursor.Show()
            TeamQTrace.LogEvent(ex.Message, EventLogEntryType.Error)
            MessageBox.Show(ex.Message, "Initiate Call Error", MessageBoxButtons.OK, MessageBoxIcon.Warning)

        Finally
            TableLayoutPanelMain.Enabled = True
        End Try
    End Sub

    ''' <summary>
    ''' Ends and then detaches the join; the Finally clears the field even if either call throws, so
    ''' the next Dial builds a new helper while the exception still reaches the caller.
    ''' </summary>
    Private Sub prvTerminateCallJoin()
        If Not _lineJoinSupport Is Nothing Then
            Try
                _lineJoinSupport.LineJoinEnd()
                _lineJoinSupport.LineJoinDetach()

            Finally
                _lineJoinSupport = Nothing
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Run from Shown and on every result or reschedule change: it sets which controls are active
    ''' and recomputes the reason and reschedule outputs from the current control values.
    ''' </summary>
    Private Sub prvEnableControls()
        TeamQTrace.TraceVerbose(Reflection.MethodInfo.GetCurrentMethod.Name)
        ButtonSubmitResult.Enabled = True

        If RadioButtonResultConnect.Checked Then
            _disconnectReason = String.Empty
            _reschedule = False
            _rescheduleDateTime = Nothing

            ' These colours also tell ComboBoxDisconnectReason_Validated which mode is active; it
            ' keeps the reason only when the back colour is Window.
            ComboBoxDisconnectReason.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
            ComboBoxDisconnectReason.ForeColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.ControlDarkDark)

            CheckBoxReschedule.Enabled = False
            TableLayoutPanelRescheduleOptions.Enabled = False

            'If there is a call transfer and a call recording mode of "dial" only, the submit results button can only 
            'be enabled once the call has been successfully dialled
            If _dialButtonVisible AndAlso _teamqTransferType = BELNETIA.TeamQClient.TeamQTransferTypes.MonitoredCall AndAlso _callRecMode = BELNETIA.TeamQClient.TeamQCallRecordingModes.DialOnlyRecordLine Then
                ' Submit stays disabled until a join exists and reports a status other than
                ' NotJoined; prvInitiateCallJoin enables it on success.
                If _lineJoinSupport Is Nothing OrElse _lineJoinSupport.LineJoinStatus = CXWebServices.LineManagerTypes.JoinStatus.NotJoined Then
                    ButtonSubmitResult.Enabled = False
                End If
            End If

        Else
            _disconnectReason = ComboBoxDisconnectReason.Text
            ComboBoxDisconnectReason.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Window)
            ComboBoxDisconnectReason.ForeColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.WindowText)
            CheckBoxReschedule.Enabled = True

            If CheckBoxReschedule.Checked Then
                _reschedule = True
                ' The reschedule time is taken now, so with the delay option it counts from this
                ' moment; later edits refresh it through the Validating handlers.
                _rescheduleDateTime = prvCalculateRescheduleDateTime()
                TableLayoutPanelRescheduleOptions.Enabled = True

                ' Only the input that matches the chosen reschedule option is enabled.
                If RadioButtonRescheduleIn.Checked Then
                    ComboBoxReschuleDelay.Enabled = True
                    DateTimePickerRescheduleDate.Enabled = False
                    DateTimePickerRescheduleTime.Enabled = False
                Else
                    ComboBoxReschuleDelay.Enabled = False
                    DateTimePickerRescheduleDate.Enabled = True
                    DateTimePickerRescheduleTime.Enabled = True
                End If
            Else
                _reschedule = False
                _rescheduleDateTime = Nothing
                TableLayoutPanelRescheduleOptions.Enabled = False
            End If
        End If
    End Sub
End Class
