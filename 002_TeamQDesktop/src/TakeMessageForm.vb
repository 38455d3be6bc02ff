' Lets the user choose where a message is taken: the team mailbox, a personal mailbox, or another
' mailbox typed or picked in a combo box. The combo box is bound to a recent-entries collection
' kept in the user settings. On OK, a typed other-mailbox entry is moved or added to the front of
' that list and the settings are saved. Clicking the combo box or a label checks the matching
' radio button.
Imports System.ComponentModel

Public Class TakeMessageForm

    Private Const MRU_ITEMS_MAX As Integer = 10
    Private m_FormHelpProvider As System.Windows.Forms.HelpProvider = Nothing
    Private Sub TakeMessageForm_HelpButtonClicked(sender As Object,
                                                  e As CancelEventArgs) Handles Me.HelpButtonClicked
        ' Cancelling stops the default help-cursor mode and opens the help file at the same topic
        ' that the F1 provider set up in Load uses.
        e.Cancel = True
        Help.ShowHelp(Me, "TeamQDesktop.chm", HelpNavigator.TopicId, "2060")
    End Sub

    Private Sub TakeMessageForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        m_FormHelpProvider = New HelpProvider With {
            .HelpNamespace = "TeamQDesktop.chm"
        }
        With m_FormHelpProvider
            .SetHelpNavigator(Me, HelpNavigator.TopicId)
            .SetHelpKeyword(Me, "2060")
            .SetShowHelp(Me, True)
        End With
        With My.MySettings.Default
            'Create a list in the settings file if it hasn't already been done for the user
            If .RecentTakeMessage Is Nothing Then
                .RecentTakeMessage = New Specialized.StringCollection
            End If
        End With
        With Me.ComboBoxOtherMailbox
            ' The drop-down shows the saved entries newest first, and its visible height matches
            ' the size limit used when adding entries.
            .DataSource = My.MySettings.Default.RecentTakeMessage
            .MaxDropDownItems = MRU_ITEMS_MAX
            .AutoCompleteMode = AutoCompleteMode.Suggest
            .AutoCompleteSource = AutoCompleteSource.ListItems
        End With
    End Sub

    Private Sub TakeMessageForm_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name)

        ' Team mailbox is the default choice each time the form is shown.
        Me.RadioButtonTeamMailbox.Checked = True
    End Sub

    Private Sub RadioButton_CheckedChanged(sender As Object, e As EventArgs) Handles _
        RadioButtonTeamMailbox.CheckedChanged,
        RadioButtonPersonalMailbox.CheckedChanged,
        RadioButtonOtherMailbox.CheckedChanged

        ' The Focused test skips a redundant Focus call when the change came from clicking the
        ' combo box itself.
        If (RadioButtonOtherMailbox.Checked AndAlso
            Not ComboBoxOtherMailbox.Focused) Then

            ComboBoxOtherMailbox.Focus()

        End If
    End Sub

    Private Sub ButtonOK_Click(sender As Object, e As EventArgs) Handles ButtonOK.Click
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name)

        ' Only the other-mailbox choice records its text, so the team and personal choices leave
        ' the list unchanged.
        If (RadioButtonOtherMailbox.Checked) Then
            Call prvAddToRecentNumbers(ComboBoxOtherMailbox.Text
                         )
        End If

        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub ButtonCancel_Click(sender As System.Object, e As System.EventArgs) Handles ButtonCancel.Click
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name)

        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub ComboBoxOtherMailbox_Click(sender As Object, e As EventArgs) Handles ComboBoxOtherMailbox.Click
        RadioButtonOtherMailbox.Checked = True
    End Sub

    Private Sub ComboBoxOtherMailbox_KeyDown(sender As Object, e As KeyEventArgs) Handles ComboBoxOtherMailbox.KeyDown
        ' Ignore these keystrokes
        Select Case e.KeyCode
            ' Period, minus and their keypad forms are dropped here, and every other key goes to
            ' the shared handler.
            Case System.Windows.Forms.Keys.OemPeriod, System.Windows.Forms.Keys.OemMinus,
                System.Windows.Forms.Keys.Subtract,
                System.Windows.Forms.Keys.Decimal
                e.SuppressKeyPress = True
                e.Handled = True
            Case Else
                ClientFormGlobals.NumericTextBoxKeyDownHandler(sender, e)
        End Select
    End Sub

    Private Sub LabelTeamMailbox_Click(sender As Object, e As EventArgs) Handles LabelTeamMailbox.Click
        RadioButtonTeamMailbox.Checked = True
    End Sub

    Private Sub LabelPersonalMailbox_Click(sender As Object, e As EventArgs) Handles LabelPersonalMailbox.Click
        RadioButtonPersonalMailbox.Checked = True
    End Sub

    Private Sub prvAddToRecentNumbers(ByVal NumberText As String)
        ' Empty text is not recorded.
        If (NumberText.Length = 0) Then Exit Sub

        With My.MySettings.Default
            ' Removing any existing copy first keeps duplicates out, so a repeated entry moves to
            ' the top. For example, {"200","100"} plus "100" gives {"100","200"}.
            If (.RecentTakeMessage.Contains(NumberText)) Then
                .RecentTakeMessage.Remove(NumberText)
            End If
            .RecentTakeMessage.Insert(0, NumberText)

            If (.RecentTakeMessage.Count > MRU_ITEMS_MAX) Then
                For I As Integer = MRU_ITEMS_MAX To .RecentTakeMessage.Count - 1
                    .RecentTakeMessage.RemoveAt(I)
                Next
            End If

            ' Save writes the user settings, and Reload then re-reads them from storage.
            .Save()
            .Reload()
        End With
    End Sub
End Class
