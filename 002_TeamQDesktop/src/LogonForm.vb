' Collects an agent ID, a security code and a telephone number, checks them against a CX-E server,
' and records the mailbox's TeamQ role for the caller to read after the dialog closes. Shown fills
' the fields from saved settings. OK disables the controls, saves the mailbox and extension, logs
' on through CCXAPI, reads the role and the TTS language list, then logs off. The outcome travels
' through DialogResult: OK for an enabled role, Cancel for an unexpected error, and Retry for a
' refused logon or a role of None. FormClosing turns Retry back into an open, re-enabled form with
' focus on the password.
Imports CXWebServices
Imports System.Windows.Forms
Friend Class LogonForm
    Private m_FormToolTips As ToolTip
    Private m_FormHelpProvider As HelpProvider = Nothing
    ''' <summary>
    ''' Set to None on Load and overwritten only after a successful logon, so a caller reading
    ''' MailboxTeamQRole after a refused logon sees None.
    ''' </summary>
    Private m_teamQRole As CXTeamQRoles


    Friend ReadOnly Property MailboxTeamQRole() As CXTeamQRoles
        Get
            Return m_teamQRole
        End Get
    End Property


    ''' <summary>
    ''' Immutable pair of a display name and an integer ID, both fixed by the constructor.
    ''' </summary>
    Private Structure structTransferType
        Private m_Name As String
        Private m_ID As Integer
        Public Sub New(ByVal name As String, ByVal id As Integer)
            m_Name = name
            m_ID = id
        End Sub
        Public ReadOnly Property Name() As String
            Get
                Return m_Name
            End Get
        End Property
        Public ReadOnly Property Id() As Integer
            Get
                Return m_ID
            End Get
        End Property
    End Structure


    Private Sub LogonForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        TeamQTrace.TraceVerbose(System.Reflection.MethodInfo.GetCurrentMethod.Name)

        ' Assigning DialogResult in btnOK_Click closes the modal form, and Retry marks a failed
        ' attempt. The close is therefore cancelled, and the controls disabled during the attempt
        ' are switched back on for another try.
        If Me.DialogResult = System.Windows.Forms.DialogResult.Retry Then
            prvEnableControls(True)
            Me.txtPassword.Focus()
            e.Cancel = True
        End If
    End Sub

    Private Sub LogonForm_HelpButtonClicked(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.HelpButtonClicked
        ' Cancelling stops the form from entering its default question-mark help mode, so the
        ' click opens the help file at the form's topic straight away.
        e.Cancel = True
        Help.ShowHelp(Me, "TeamQDesktop.chm", HelpNavigator.TopicId, "2020")
    End Sub

    Private Sub LogonForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load


        m_FormToolTips = New ToolTip
        With m_FormToolTips
            .SetToolTip(Me.lblMailbox, "Agent ID corresponding to CX-E subscriber mailbox")
            .SetToolTip(Me.lblPassword, "Security code for specified CX-E subscriber mailbox")
            .SetToolTip(Me.lblTelephoneNumber, "Telephone number at which agent will receive calls")
        End With

        ' Pressing F1 on the form opens the same help file and topic as the title-bar help button.
        m_FormHelpProvider = New HelpProvider
        With m_FormHelpProvider
            .HelpNamespace = "TeamQDesktop.chm"
            .SetHelpNavigator(Me, HelpNavigator.TopicId)
            .SetHelpKeyword(Me, "2020")
            .SetShowHelp(Me, True)
        End With

        m_teamQRole = CXTeamQRoles.None
    End Sub

    Private Sub LogonForm_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        TeamQTrace.TraceVerbose(System.Reflection.MethodInfo.GetCurrentMethod.Name)

        With My.Settings
            ' Reload re-reads the stored settings so the fields show the last saved mailbox and
            ' extension rather than values held in memory.
            .Reload()
            Me.txtMailbox.Text = .CXUserMailbox
            Me.txtPassword.PasswordChar = "*"c
            Me.txtTelephoneNumber.Text = .UserExtension
        End With

        prvEnableControls(True)

        ' When a mailbox is remembered, only the security code is usually missing, so focus goes
        ' straight to the password box.
        If Me.txtMailbox.Text.Length = 0 Then
            Me.txtMailbox.Focus()
        Else
            Me.txtPassword.Focus()
        End If
    End Sub

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOK.Click
        TeamQTrace.TraceVerbose(System.Reflection.MethodInfo.GetCurrentMethod.Name)

        Try
            Cursor.Hide()

            'Hourglass
            Cursor.Current = Cursors.WaitCursor
            Cursor.Show()

            ' The controls stay disabled during the web calls; each Retry path re-enables them
            ' through FormClosing.
            prvEnableControls(False)

            ' The mailbox and extension are saved before the logon attempt, so they persist even
            ' when the logon is refused; the password is not written to settings.
            With My.Settings
                .CXUserMailbox = CStr(Me.txtMailbox.Text)
                .UserExtension = CStr(Me.txtTelephoneNumber.Text)
                .Save()
            End With

            Using CXwebService As New CCXAPI(My.Settings.CXServerAddress)

                ' Routes CCXAPI's trace output into TeamQTrace at debug level.
                Dim traceDelegate As New CCXAPI.TraceDelegate(AddressOf TeamQTrace.TraceDebug)
                CXwebService.TraceMethod = traceDelegate

                Try
                    If CXwebService.LogonMailbox(My.Settings.CXUserMailbox, Me.txtPassword.Text, My.Settings.CXTenantName) Then

                        m_teamQRole = CXwebService.GetTeamQRole(My.Settings.CXUserMailbox)

                        ' The TTS language XML is cached in settings; Save then Reload makes later
                        ' reads of My.Settings see the persisted value.
                        Dim TTSlanguages As String = CXwebService.GetTTSLanguagesXml()
                        With My.Settings
                            .CXTTSLanguages = TTSlanguages
                            .Save()
                            .Reload()
                        End With

                        ' Logoff comes before the role is judged, so the session is closed whether
                        ' or not the role enables the product.
                        CXwebService.Logoff()

                        ' Relies on the enumeration's order: any role value greater than None
                        ' counts as enabled, and anything else takes the Retry path.
                        If m_teamQRole > CXTeamQRoles.None Then
                            Me.DialogResult = System.Windows.Forms.DialogResult.OK
                            ' Exit Try leaves only the inner Try, so control continues past End
                            ' Using, which disposes the CCXAPI, to the cursor reset below.
                            Exit Try
                        Else
                            ClientFormGlobals.MessageDialog(MainForm.m_productName & " is not enabled for mailbox " & My.Settings.CXUserMailbox & ".", _
                                                            "Logon Error", _
                                                            MessageBoxForm.MessageButtonConstants.OkOnly, _
                                                            MessageBoxForm.MessageIconConstants.Exception, _
                                                            FormStartPosition.CenterParent)

                            Me.txtPassword.Text = ""
                            Me.DialogResult = System.Windows.Forms.DialogResult.Retry
                            Exit Try

                        End If
                    Else
                        ClientFormGlobals.MessageDialog("Unable to logon to CX mailbox.", _
                                                "Logon Error", _
                                                MessageBoxForm.MessageButtonConstants.OkOnly, _
                                                MessageBoxForm.MessageIconConstants.Exception, _
                                                FormStartPosition.CenterParent)

                        Me.txtPassword.Text = ""
                        Me.DialogResult = System.Windows.Forms.DialogResult.Retry
                        Exit Try
                    End If

                Catch ex As Web.Services.Protocols.SoapException

                    ' Only SOAP faults are treated as a retryable logon failure; any other
                    ' exception reaches the outer handler, which ends the dialog with Cancel.
                    ClientFormGlobals.MessageDialog("Unable to logon to CX mailbox." & vbCrLf & ex.Message, _
                                                    "Logon Error", _
                                                    MessageBoxForm.MessageButtonConstants.OkOnly, _
                                                    MessageBoxForm.MessageIconConstants.Exception, _
                                                    FormStartPosition.CenterParent)

                    Me.txtPassword.Text = ""
                    Me.DialogResult = System.Windows.Forms.DialogResult.Retry
                    Exit Try

                End Try
            End Using

            ' Reached after every inner path, since each one either ends with Exit Try or falls
            ' out of the Using block.
            Cursor.Hide()
            Cursor.Current = Cursors.Default
            Cursor.Show()

        Catch EX As Exception
            ' Unexpected errors restore the cursor, go to both the trace and the event log, and
            ' close the dialog with Cancel instead of offering a retry.
            Cursor.Hide()
            Cursor.Current = Cursors.Default
            Cursor.Show()

            TeamQTrace.TraceError(EX.Message)
            TeamQTrace.LogEvent(EX.Message, EventLogEntryType.Error)
            MessageBox.Show(EX.Message, "CX Logon Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        End Try
    End Sub

    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancel.Click
       TeamQTrace.TraceVerbose(System.Reflection.MethodInfo.GetCurrentMethod.Name)

        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel

        ' Reload discards settings changes held only in memory; values already saved by an earlier
        ' OK attempt remain.
        My.Settings.Reload()
    End Sub

    Private Sub NumericTextBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtMailbox.KeyDown, txtTelephoneNumber.KeyDown
        'Only numbers, backspace, and delete allowed in text controls
        Select Case e.KeyCode
            ' Period and minus keys, on both the main keyboard and the keypad, are blocked here.
            ' SuppressKeyPress keeps the character out of the box, and every other key is left to
            ' the shared numeric handler.
            Case Keys.OemPeriod, Keys.OemMinus, Keys.Subtract, Keys.Decimal
                e.SuppressKeyPress = True
                e.Handled = True
            Case Else
                ClientFormGlobals.NumericTextBoxKeyDownHandler(sender, e)
        End Select
    End Sub

    Private Sub prvEnableControls(ByVal Enable As Boolean)
        With Me
            .lblMailbox.Enabled = Enable
            .lblPassword.Enabled = Enable
            .lblTelephoneNumber.Enabled = Enable

            .txtMailbox.Enabled = Enable
            .txtPassword.Enabled = Enable
            .txtTelephoneNumber.Enabled = Enable

            .btnCancel.Enabled = Enable
            .btnOK.Enabled = Enable
        End With
        ' DoEvents lets the new enabled state repaint before btnOK_Click blocks on the synchronous
        ' web calls.
        My.Application.DoEvents()
    End Sub

    Private Sub txtTelephoneNumber_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtTelephoneNumber.Validating
        TeamQTrace.TraceDebug(System.Reflection.MethodInfo.GetCurrentMethod.Name)

        ' Cancelling Validating keeps focus in the empty extension box until something is typed.
        If Me.txtTelephoneNumber.Text.Length = 0 Then
            MessageBox.Show("You must enter an Extension.", _
                            "Logon", _
                            MessageBoxButtons.OK, _
                            MessageBoxIcon.Exclamation)

            e.Cancel = True
        End If

    End Sub

    Private Sub txtMailbox_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtMailbox.Validating
        TeamQTrace.TraceDebug(System.Reflection.MethodInfo.GetCurrentMethod.Name)

        ' Same rule as the extension: an empty agent ID holds focus in the mailbox box.
        If Me.txtMailbox.Text.Length = 0 Then


            MessageBox.Show("You must enter an Agent ID.", _
                            "Logon", _
                            MessageBoxButtons.OK, _
                            MessageBoxIcon.Exclamation)
            e.Cancel = True
        End If
    End Sub

End Class
