' Dialog that changes the database login password. It checks that both new-password entries match,
' then asks SQL Server to change the password, logging in with the main form's connection string
' and the old password typed here. On success it writes the new password into the owning settings
' form. Help topic 2070 is reached from both the title-bar help button and a HelpProvider set up
' on load.
Imports System.Data.SqlClient
Imports System.ComponentModel
Imports BELNETIA.TeamQClient
Imports BELNETIA.TeamQClient.TrackingInterface

Public Class ChangePasswordForm
    Private Sub ChangePasswordForm_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        TeamQTrace.TraceVerbose(System.Reflection.MethodInfo.GetCurrentMethod.Name)
    End Sub

    Private Sub ChangePasswordForm_HelpButtonClicked(sender As Object, e As CancelEventArgs) Handles Me.HelpButtonClicked
        ' Avoid the popup of the window
        e.Cancel = True
        Help.ShowHelp(Me, "TeamQDesktop.chm", HelpNavigator.TopicId, "2070")

    End Sub

    Private m_FormHelpProvider As HelpProvider = Nothing
    Private Sub ChangePasswordForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        TeamQTrace.TraceVerbose(System.Reflection.MethodInfo.GetCurrentMethod.Name)

        ' Setup help
        m_FormHelpProvider = New HelpProvider
        With m_FormHelpProvider
            .HelpNamespace = "TeamQDesktop.chm"
            .SetHelpNavigator(Me, HelpNavigator.TopicId)
            .SetHelpKeyword(Me, "2070")
            .SetShowHelp(Me, True)
        End With

        TextBoxOldPassword.Focus()
    End Sub
    Private Sub ButtonOK_Click(sender As Object, e As EventArgs) Handles ButtonOK.Click
        TeamQTrace.TraceVerbose(System.Reflection.MethodInfo.GetCurrentMethod.Name)

        Try
            ' String.Compare with default options is case-sensitive, and 0 means the two entries
            ' are equal; two empty entries also count as a match.
            If String.Compare(TextBoxNewPassword.Text, TextBoxNewConfirm.Text) = 0 Then
                ' Only the password of the main database connection string is replaced, so server
                ' and user stay the same and ChangePassword logs in as that user with the old
                ' password.
                Dim oSqlConnectionStringBuilder = New SqlConnectionStringBuilder(MainForm.m_objDB.Connection.ConnectionString)
                oSqlConnectionStringBuilder.Password = TextBoxOldPassword.Text
                SqlConnection.ChangePassword(oSqlConnectionStringBuilder.ConnectionString, TextBoxNewPassword.Text)
                ' The dialog must be shown with a SettingsForm as its owner; any other owner makes
                ' this cast throw into the Catch below.
                Dim settingsForm = CType(Me.Owner, SettingsForm)
                settingsForm.TextBoxDBUserPassword.Text = TextBoxNewPassword.Text

                Me.DialogResult = DialogResult.OK
                MessageBox.Show("Password changed.", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Me.Close()
            Else
                MessageBox.Show("New password entries do not match.", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                With TextBoxNewPassword
                    .Focus()
                    .SelectAll()
                End With
            End If
        Catch ex As Exception
            ' Any failure, including the server refusing the change, is logged and shown, and the
            ' dialog then closes without an OK result.
            TeamQTrace.LogEvent(ex.Message, EventLogEntryType.Error)
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Me.DialogResult = DialogResult.None
            Me.Close()
        End Try

    End Sub

    Private Sub ButtonCancel_Click(sender As Object, e As EventArgs) Handles ButtonCancel.Click
        TeamQTrace.TraceVerbose(System.Reflection.MethodInfo.GetCurrentMethod.Name)

        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' Selecting all on focus lets the user type over a previous entry, such as after a mismatch.
    ''' </summary>
    Private Sub TextBox_GotFocus(sender As Object, e As EventArgs) Handles TextBoxOldPassword.GotFocus, TextBoxNewConfirm.GotFocus, TextBoxNewPassword.GotFocus
        CType(sender, TextBox).SelectAll()

    End Sub

End Class
