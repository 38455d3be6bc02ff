''' <summary>
''' Dialog that adds a database user or edits an existing one, depending on whether a grid row was
''' supplied through UserDataRow before the form loads. Load fills the controls from that row, or
''' from defaults for a new user, and then disables OK. The change handlers enable OK again as the
''' user edits. The OK click reads the name, password, role and account type and passes them to
''' MainForm.m_objDB, either creating the user (after a confirmation if the login already exists) or
''' updating it. Errors are traced, logged and shown, and the form closes in either case.
''' </summary>
Public Class EditUserForm

#Region "Components"

    ''' <summary>
    ''' Row of the user being edited. Nothing selects add mode in both Load and the OK click, so it
    ''' must be assigned before the form is shown.
    ''' </summary>
    Private m_DataRow As DataGridViewRow = Nothing
    ''' <summary>
    ''' Created in Load and kept in a field so the password label's tooltip can be replaced for each
    ''' mode after the common setup.
    ''' </summary>
    Private m_FormToolTips As ToolTip

    Private m_FormHelpProvider As HelpProvider = Nothing

#End Region

#Region "Public Properties"

    Public Property UserDataRow() As DataGridViewRow
        Get
            Return m_DataRow
        End Get
        Set(value As DataGridViewRow)
            m_DataRow = value
        End Set
    End Property

#End Region


#Region "Form Events"

    Private Sub EditUserForm_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        TeamQTrace.TraceVerbose(System.Reflection.MethodInfo.GetCurrentMethod().Name)
    End Sub

    Private Sub EditUserForm_HelpButtonClicked(sender As System.Object, e As System.ComponentModel.CancelEventArgs) Handles Me.HelpButtonClicked
        ' Cancelling stops the caption help button from switching to the help pointer. The help
        ' file then opens directly at the same topic the HelpProvider uses for F1.
        e.Cancel = True
        Help.ShowHelp(Me, "TeamQDesktop.chm", HelpNavigator.TopicId, "2010")
    End Sub

    Private Sub EditUserForm_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load
        TeamQTrace.TraceVerbose(System.Reflection.MethodInfo.GetCurrentMethod().Name)

        TextBoxPassword.PasswordChar = "*"c

        'Setup tooltip descriptions
        m_FormToolTips = New ToolTip
        With m_FormToolTips
            .SetToolTip(LabelUserName, "Database account user name. Must be in 'DOMAIN\UserName' format for Windows authentication.")
            .SetToolTip(LabelPassword, "Account password. Only applicable to Database account types.")
            .SetToolTip(RadioButtonAdministrator, "Account has administrator permissions.")
            .SetToolTip(RadioButtonAgent, "Account has agent permissions.")
            .SetToolTip(RadioButtonDatabaseAccount, "Account is a TeamQ database user account.")
            .SetToolTip(RadioButtonSupervisor, "Account has supervisor permissions.")
            .SetToolTip(RadioButtonWindowsAccount, "Account is a Windows user account.")
        End With

        'Setup the context-sensitive help provider
        m_FormHelpProvider = New HelpProvider()
        With m_FormHelpProvider
            .HelpNamespace = "TeamQDesktop.chm"
            .SetHelpNavigator(Me, HelpNavigator.TopicId)
            .SetHelpKeyword(Me, "2010")
            .SetShowHelp(Me, True)
        End With

        ' Add mode. Checking the radio buttons here fires their CheckedChanged handlers, which
        ' leaves the password box enabled.
        If (m_DataRow Is Nothing = True) Then

            Me.Text = "Add User"
            TeamQTrace.TraceVerbose(System.Reflection.MethodInfo.GetCurrentMethod().Name & " " & Me.Text)

            LabelPassword.Text = "Password"
            ' Replaces the generic password tooltip set above with the add-mode wording.
            m_FormToolTips.SetToolTip(LabelPassword, "Password for database user account")

            TextBoxUserName.Text = ""
            RadioButtonAgent.Checked = True
            RadioButtonDatabaseAccount.Checked = True

            TextBoxUserName.Enabled = True
            GroupBoxAccountType.Enabled = True

        Else

            Me.Text = "Edit User"
            LabelPassword.Text = "New Password"
            m_FormToolTips.SetToolTip(LabelPassword, "New password for database user account")
            ' ToString on a DBNull cell gives an empty name, while a cell value of Nothing would
            ' throw.
            TextBoxUserName.Text = m_DataRow.Cells("name").Value.ToString()
            TeamQTrace.TraceVerbose(System.Reflection.MethodInfo.GetCurrentMethod().Name & " " & Me.Text & " " & TextBoxUserName.Text)

            ' The first flag equal to 1 wins. If none is set, no role button is checked, and the
            ' OK click then falls back to Agent.
            ' The Users window reads the flags as Boolean; CBool takes True and 1 alike.
            If (CBool(m_DataRow.Cells("is_sysadmin").Value)) Then
                RadioButtonAdministrator.Checked = True
            ElseIf (CBool(m_DataRow.Cells("is_supervisor").Value)) Then
                RadioButtonSupervisor.Checked = True
            ElseIf (CBool(m_DataRow.Cells("is_agent").Value)) Then
                RadioButtonAgent.Checked = True
            End If

            ' Checking Windows runs its handler, which clears and disables the password box.
            ' Database re-enables it.
            If (CBool(m_DataRow.Cells("is_windows").Value)) Then
                RadioButtonWindowsAccount.Checked = True
            Else
                RadioButtonDatabaseAccount.Checked = True
            End If

            ' In edit mode only the role and the password can change. UpdateDatabaseUser also
            ' takes no account-type argument.
            TextBoxUserName.Enabled = False
            LabelUserName.Enabled = False
            GroupBoxAccountType.Enabled = False

        End If ' If (m_DataRow Is Nothing = True)


        ' This must stay last. The Checked and Text assignments above fire handlers that enable
        ' OK, so OK is reset here and stays off until the user changes something.
        ButtonOK.Enabled = False

    End Sub

#End Region ' Form Events

#Region "Private Methods"

    Private Sub ButtonOK_Click(sender As Object, e As EventArgs) Handles ButtonOK.Click
        TeamQTrace.TraceVerbose(System.Reflection.MethodInfo.GetCurrentMethod().Name)

        Try

            System.Windows.Forms.Cursor.Current = Windows.Forms.Cursors.WaitCursor
            System.Windows.Forms.Cursor.Show()
            ' Disabled before the blocking database calls so that nothing on the dialog can be
            ' clicked again while they run.
            prvDisableAllControls()

            'Perform login or password changes
            Dim strName As String = TextBoxUserName.Text
            Dim strPassword As String = TextBoxPassword.Text
            Dim bolWindowsLogin As Boolean = RadioButtonWindowsAccount.Checked
            Dim type As BELNETIA.TeamQClient.TeamQDatabaseUserType

            ' Only Administrator and Supervisor are tested. Any other state, including no role
            ' checked at all, gives Agent.
            If (RadioButtonAdministrator.Checked = True) Then
                type = BELNETIA.TeamQClient.TeamQDatabaseUserType.Administrator
            ElseIf (RadioButtonSupervisor.Checked = True) Then
                type = BELNETIA.TeamQClient.TeamQDatabaseUserType.Supervisor
            Else
                type = BELNETIA.TeamQClient.TeamQDatabaseUserType.Agent
            End If

            If (m_DataRow Is Nothing) Then

                Dim bolCreateNewUser As Boolean = True

                ' If the login already exists, the user must confirm. Answering No leaves
                ' bolCreateNewUser False so nothing is created, though DialogResult is still set
                ' to OK below.
                If (MainForm.m_objDB.DatabaseLoginExists(strName) = True) Then

                    Dim dlgr As DialogResult = TeamQDesktop.ClientFormGlobals.MessageDialog("Server login '" & _
                                                                                  strName & _
                                                                                 "' already exists." & _
                                                                                 vbNewLine & _
                                                                                 vbNewLine & _
                                                                                 "Proceed to create new user?", _
                                                                                 Me.Text, _
                                                                                 MessageBoxForm.MessageButtonConstants.YesNo, _
                                                                                 MessageBoxForm.MessageIconConstants.Warning, _
                                                                                 FormStartPosition.CenterParent, _
                                                                                 False)

                    If (dlgr = DialogResult.No) Then

                        bolCreateNewUser = False

                    End If

                End If

                If (bolCreateNewUser = True) Then

                    MainForm.m_objDB.CreateDatabaseUser(strName, _
                                                        strPassword, _
                                                        type, _
                                                        bolWindowsLogin)

                End If

            Else

                ' The password is passed even when empty, for example after a Windows account
                ' cleared the box. What an empty value means is decided inside UpdateDatabaseUser.
                MainForm.m_objDB.UpdateDatabaseUser(strName, _
                                                    strPassword, _
                                                    type)

            End If ' If (m_DataRow Is Nothing)

            ' Reached only if the create or update call did not throw.
            DialogResult = Windows.Forms.DialogResult.OK

        Catch ex As System.Exception

            ' The cursor is restored here only on failure. DialogResult stays unset, so the Close
            ' below ends a modal dialog with Cancel.
            System.Windows.Forms.Cursor.Current = Windows.Forms.Cursors.Default
            System.Windows.Forms.Cursor.Show()

            TeamQTrace.TraceError(ex.Message, -1)
            TeamQTrace.LogEvent(ex.Message, EventLogEntryType.Error)
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)

        End Try

        ' Runs on both success and failure, so the dialog never stays open after OK.
        Me.Close()

    End Sub ' ButtonOK_Click

    Private Sub ButtonCancel_Click(sender As Object, e As EventArgs) Handles ButtonCancel.Click
        TeamQTrace.TraceVerbose(System.Reflection.MethodInfo.GetCurrentMethod().Name)

        DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()

    End Sub ' ButtonCancel_Click

    Private Sub RadioButtonDatabaseAccount_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButtonDatabaseAccount.CheckedChanged
        TeamQTrace.TraceVerbose(System.Reflection.MethodInfo.GetCurrentMethod().Name)

        ' Selecting a database account re-enables the password box that a Windows selection
        ' disabled.
        TextBoxPassword.Enabled = True
        ButtonOK.Enabled = True

    End Sub ' RadioButtonDatabaseAccount_CheckedChanged

    Private Sub RadioButtonWindowsAccount_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButtonWindowsAccount.CheckedChanged
        TeamQTrace.TraceVerbose(System.Reflection.MethodInfo.GetCurrentMethod().Name)

        ' Clearing the text also fires TextBoxPassword_TextChanged, which enables OK as well.
        TextBoxPassword.Text = ""
        TextBoxPassword.Enabled = False
        ButtonOK.Enabled = True

    End Sub ' RadioButtonWindowsAccount_CheckedChanged

    ''' <summary>
    ''' One handler serves all three role buttons. Any role change counts as an edit.
    ''' </summary>
    Private Sub RadioButtonUserType_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButtonAdministrator.CheckedChanged, RadioButtonSupervisor.CheckedChanged, RadioButtonAgent.CheckedChanged
        TeamQTrace.TraceVerbose(System.Reflection.MethodInfo.GetCurrentMethod().Name)

        ButtonOK.Enabled = True

    End Sub ' RadioButtonUserType_CheckedChanged

    Private Sub TextBoxPassword_TextChanged(sender As Object, e As EventArgs) Handles TextBoxPassword.TextChanged
        TeamQTrace.TraceVerbose(System.Reflection.MethodInfo.GetCurrentMethod().Name)

        ButtonOK.Enabled = True

    End Sub ' TextBoxPassword_TextChanged

    Private Sub TextBoxUserName_TextChanged(sender As Object, e As EventArgs) Handles TextBoxUserName.TextChanged
        TeamQTrace.TraceVerbose(System.Reflection.MethodInfo.GetCurrentMethod().Name)

        ButtonOK.Enabled = True

    End Sub ' TextBoxUserName_TextChanged

    ''' <summary>
    ''' Runs when focus leaves the name box. An empty name turns OK off, but the event is not
    ''' cancelled, so focus can still move, and the next text change turns OK on again.
    ''' </summary>
    Private Sub TextBoxUserName_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles TextBoxUserName.Validating

        If TextBoxUserName.Text.Length > 0 Then
            ButtonOK.Enabled = True
        Else
            ButtonOK.Enabled = False
        End If

    End Sub ' TextBoxUserName_Validating

    Private Sub prvDisableAllControls()
        ' Only direct children of the form are visited. Disabling a container such as
        ' GroupBoxAccountType also disables the controls inside it.
        For Each objControl As Control In Me.Controls

            objControl.Enabled = False

        Next
        ' Processes pending messages so the disabled controls and the wait cursor repaint before
        ' the long database call starts.
        My.Application.DoEvents()
    End Sub ' prvDisableAllControls
#End Region ' Private Methods

End Class
