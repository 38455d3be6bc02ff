' Shows a logon dialog that checks a CX mailbox ID and security code against the CX web service
' before the caller goes on. The OK handler saves the mailbox to user settings, logs on and reads
' the mailbox's TeamQ role. It then logs off and sets DialogResult: OK for a role above zero,
' Retry for a rejected logon, a missing role or a SOAP fault, and Cancel for any other exception.
' FormClosing turns Retry into a cancelled close so the user can try again with a cleared
' password. The caller then reads the role through MailboxTeamQRole.
Imports System.ComponentModel
Imports Microsoft.VisualBasic.CallType
Imports Microsoft.Win32
Imports System.Diagnostics

Friend Class LogonForm
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' Help file and topic passed to Help.ShowHelp by the Help button handler.
    ''' </summary>
    Private Const HELP_NAMESPACE As String = ""
    Private Const IDH_DLG_REPORT_LOGON As String = ""

    Private m_FormToolTips As ToolTip
    ''' <summary>
    ''' Reset to None on every Load and replaced only after a successful mailbox logon, so a
    ''' cancelled or failed logon leaves None.
    ''' </summary>
    Private m_teamQRole As CXWebServices.CXTeamQRoles

#Region "Properties"

    Friend ReadOnly Property MailboxTeamQRole() As CXWebServices.CXTeamQRoles
        Get
            Return m_teamQRole
        End Get
    End Property

#End Region '"Properties"

#Region "Windows Form Handlers"

    ''' <summary>
    ''' Setting DialogResult on a modal form closes it; cancelling the close here for Retry keeps
    ''' the dialog open and re-enables the controls that the OK handler disabled.
    ''' </summary>
    Private Sub LogonForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        TeamQClientTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name)
        If (Me.DialogResult = Windows.Forms.DialogResult.Retry) Then
            'Keep the form open.
            prvEnableControls(True)
            TextBoxPassword.Focus()
            e.Cancel = True
        End If
    End Sub

    Private Sub LogonForm_HelpButtonClicked(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.HelpButtonClicked
        ' Cancelling stops the form from entering its default context-help mode, so only the help
        ' topic is shown.
        e.Cancel = True
        System.Windows.Forms.Help.ShowHelp(Me, HELP_NAMESPACE, System.Windows.Forms.HelpNavigator.TopicId, IDH_DLG_REPORT_LOGON)
    End Sub

    Private Sub LogonForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        'Set up a ToolTip
        m_FormToolTips = New System.Windows.Forms.ToolTip
        With m_FormToolTips
            .SetToolTip(LabelMailbox, "Agent ID corresponding to CX-E subscriber mailbox")
            .SetToolTip(LabelPassword, "Security code for specified CX-E subscriber mailbox")
        End With
        m_teamQRole = CXWebServices.CXTeamQRoles.None
    End Sub

    Private Sub LogonForm_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        TeamQClientTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name)
        ' Reload drops unsaved setting changes, so the box shows the last saved mailbox; focus
        ' then goes to whichever field the user still has to fill in.
        With My.Settings()
            .Reload()
            TextBoxMailbox.Text = .CXUserMailbox
            TextBoxPassword.PasswordChar = "*"c
        End With
        prvEnableControls(True)
        If TextBoxMailbox.Text.Length = 0 Then
            TextBoxMailbox.Focus()
        Else
            TextBoxPassword.Focus()
        End If
    End Sub

#End Region 'Windows Form Handlers

#Region "Methods"

    Private Sub ButtonOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonOK.Click
        TeamQClientTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name)
        Try
            ReportFormUtils.ShowWaitCursor()
            prvEnableControls(False)
            'Mailbox ID and security code must be the same user.
            With My.Settings()
                ' The mailbox is saved before the logon is tried, so it is remembered even when
                ' the logon fails.
                .CXUserMailbox = TextBoxMailbox.Text
                .Save()
            End With
            ' Using disposes the client on every path, including the exceptions caught by either
            ' Catch.
            Using cxApi As New CXWebServices.CCXAPI(My.Settings.CXServerAddress)
                cxApi.TraceMethod = AddressOf TeamQClientTrace.TraceDebug
                Try
                    If cxApi.LogonMaibox(My.Settings.CXUserMailbox, Me.TextBoxPassword.Text, My.Settings.CXTenantName) Then
                        'Verify ReportsManager role
                        m_teamQRole = cxApi.GetTeamQRole(My.Settings.CXUserMailbox)
                        ' The session is only needed to read the role, so it is closed right away.
                        cxApi.Logoff()
                        ' Only a role value greater than zero closes the dialog with OK; any other
                        ' value clears the password and asks for a retry.
                        If m_teamQRole > 0 Then
                            Me.DialogResult = System.Windows.Forms.DialogResult.OK
                        Else
                            ReportFormUtils.MessageDialog(ReportsMainForm._productName & " is not enabled for mailbox " & My.Settings.CXUserMailbox & ".", "Logon Error", MessageBoxForm.MessageButtonConstants.OkOnly, MessageBoxForm.MessageIconConstants.Exception, System.Windows.Forms.FormStartPosition.CenterParent)
                            TextBoxPassword.Text = ""
                            Me.DialogResult = System.Windows.Forms.DialogResult.Retry
                        End If
                    Else
                        ReportFormUtils.MessageDialog("Unable to logon to CX mailbox.", "Logon Error", MessageBoxForm.MessageButtonConstants.OkOnly, MessageBoxForm.MessageIconConstants.Exception, System.Windows.Forms.FormStartPosition.CenterParent)
                        TextBoxPassword.Text = ""
                        Me.DialogResult = System.Windows.Forms.DialogResult.Retry
                    End If
                Catch soapEx As System.Web.Services.Protocols.SoapException
                    ReportFormUtils.MessageDialog("Unable to logon to CX mailbox." & vbCrLf & soapEx.Message, "Logon Error", MessageBoxForm.MessageButtonConstants.OkOnly, MessageBoxForm.MessageIconConstants.Exception, System.Windows.Forms.FormStartPosition.CenterParent)
                    TextBoxPassword.Text = ""
                    Me.DialogResult = System.Windows.Forms.DialogResult.Retry
                End Try
            End Using
            ' Each path through the inner block restores the normal cursor here; the outer Catch
            ' restores it separately.
            ReportFormUtils.ShowDefaultCursor()
        Catch ex As Exception
            ReportFormUtils.ShowDefaultCursor()
            TeamQClientTrace.TraceError(ex.Message, -1)
            TeamQClientTrace.LogEvent(ex.Message, EventLogEntryType.Error)
            Windows.Forms.MessageBox.Show(ex.Message, "CX Logon Error", Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Exclamation)
            ' Unlike the logon failures above, an unexpected error closes the dialog instead of
            ' offering a retry.
            Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        End Try
    End Sub

    Private Sub ButtonCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonCancel.Click
        TeamQClientTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name)
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        ' Reload discards unsaved setting changes; a mailbox already saved by an earlier OK click
        ' stays saved.
        My.Settings.Reload()
    End Sub

    ''' <summary>
    ''' Period and minus keys on either the main keyboard or the keypad are swallowed, so the agent
    ''' ID cannot hold a decimal point or sign; all other keys go to the shared numeric handler.
    ''' </summary>
    Private Sub NumericTextBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBoxMailbox.KeyDown

        Select Case e.KeyCode
            Case System.Windows.Forms.Keys.OemPeriod, System.Windows.Forms.Keys.OemMinus, Keys.Subtract, Keys.Decimal
                e.SuppressKeyPress = True
                e.Handled = True
            Case Else
                ReportFormUtils.NumericTextBoxKeyDownHandler(sender, e)
        End Select
    End Sub

    Private Sub prvEnableControls(ByVal Enable As Boolean)
        Me.LabelMailbox.Enabled = Enable
        Me.LabelPassword.Enabled = Enable
        Me.TextBoxMailbox.Enabled = Enable
        Me.TextBoxPassword.Enabled = Enable
        Me.ButtonCancel.Enabled = Enable
        Me.ButtonOK.Enabled = Enable
        ' DoEvents lets the new enabled state repaint before the blocking web service calls in the
        ' OK handler.
        My.Application.DoEvents()
    End Sub

    Private Sub TextboxMailbox_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TextBoxMailbox.Validating

        TeamQClientTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name)
        ' Cancelling keeps focus in the mailbox box while it is empty, which also blocks moving on
        ' to OK.
        If Me.TextBoxMailbox.Text.Length = 0 Then
            Windows.Forms.MessageBox.Show("You must enter an Agent ID.", "Logon", Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Exclamation)
            e.Cancel = True
        End If
    End Sub

#End Region 'Methods

#Region "Keyboard Handlers"

    ''' <summary>
    ''' Handle pressing <Esc> key within dialog. Override base class to disable AutoValidate
    ''' </summary>
    ''' <param name="keyData"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Protected Overrides Function ProcessDialogKey(ByVal keyData As System.Windows.Forms.Keys) As Boolean
        Dim btn As System.Windows.Forms.Button = CancelButton
        If keyData = Keys.Escape Then
            'Bypass field validation when cancelling
            Me.AutoValidate = Windows.Forms.AutoValidate.Disable
            btn.PerformClick()
            Me.AutoValidate = Windows.Forms.AutoValidate.Inherit
            Return True
        Else
            Return MyBase.ProcessDialogKey(keyData)
        End If
    End Function


#End Region 'Keyboard Handlers

End Class
