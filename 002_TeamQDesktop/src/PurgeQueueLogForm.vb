' Lets the user pick a cutoff date and, after a Yes/No confirmation, delete the queue log records
' dated on or before it. Load sets up context help and defaults the picker to 30 days ago. OK asks
' for confirmation, runs the delete through the shared database object on MainForm, and reports
' either the deleted-row count or the error message. Both buttons close the form, and each
' lifecycle event is traced.
Imports System.Reflection

Public Class PurgeQueueLogForm
    Private m_FormHelpProvider As HelpProvider = Nothing

    Private Sub PurgeQueueLogForm_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        TeamQTrace.TraceVerbose(MethodBase.GetCurrentMethod.Name & " " & e.CloseReason.ToString())
    End Sub

    Private Sub PurgeQueueLogForm_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        TeamQTrace.TraceVerbose(MethodBase.GetCurrentMethod.Name & " " & e.CloseReason.ToString())
    End Sub

    Private Sub PurgeQueueLogForm_HelpButtonClicked(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.HelpButtonClicked
        ' Cancelling stops the default "what's this" help mode, so the title-bar help button opens
        ' topic 2100 directly.
        e.Cancel = True
        Help.ShowHelp(Me, "TeamQDesktop.chm", HelpNavigator.TopicId, "2100")
    End Sub

    Private Sub PurgeQueueLogForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        TeamQTrace.TraceVerbose(MethodBase.GetCurrentMethod.Name)

        ' F1 on the form opens topic 2080, a different topic from the title-bar button.
        m_FormHelpProvider = New HelpProvider
        With m_FormHelpProvider
            .HelpNamespace = "TeamQDesktop.chm"
            .SetHelpNavigator(Me, HelpNavigator.TopicId)
            .SetHelpKeyword(Me, "2080")
            .SetShowHelp(Me, True)
        End With

        With DateTimePickerFromDate
            .CustomFormat = "MM/dd/yyyy"

            .Format = DateTimePickerFormat.Custom
            ' The value keeps the current time of day, but the custom format shows only the date.
            .Value = DateAdd(DateInterval.Day, -30, Now())
        End With

    End Sub

    Private Sub PurgeQueueLogForm_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        TeamQTrace.TraceVerbose(MethodBase.GetCurrentMethod.Name)

    End Sub

    Private Sub ButtonOK_Click(sender As Object, e As EventArgs) Handles ButtonOK.Click
        TeamQTrace.TraceVerbose(MethodBase.GetCurrentMethod.Name)

        Dim intDeletedRows As Integer

        Dim dlgRes As DialogResult = DialogResult.No
        Using dlg As New MessageBoxForm()
            With dlg
                .MessageCaption = "Confirm Log Delete"
                .MessageIcon = TeamQDesktop.MessageBoxForm.MessageIconConstants.Question
                .MessageButtons = TeamQDesktop.MessageBoxForm.MessageButtonConstants.YesNo
                .MessageText = "Delete all queue log records dated on or before " & DateTimePickerFromDate.Value.ToLongDateString() & "?"
                dlgRes = .ShowDialog(Me)
            End With
        End Using
        ' Any answer other than Yes, including closing the message box, skips the delete.
        If dlgRes <> Windows.Forms.DialogResult.Yes Then

        Else
            Try
                Cursor.Current = Cursors.WaitCursor
                Cursor.Show()
                ' The returned row count feeds the summary message below. The cursor is reset on
                ' both the success and error paths.
                intDeletedRows = MainForm.m_objDB.DeleteQueueLogRecords(CDate(DateTimePickerFromDate.Value))
                Cursor.Current = Cursors.Default
                Cursor.Show()
                MessageBox.Show("Deleted " & intDeletedRows.ToString & " queue log records.", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Catch ex As Exception
                Cursor.Current = Cursors.Default
                Cursor.Show()
                MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If

        ' The form returns OK even if the user declined or the delete failed, so callers cannot
        ' tell from this result whether records were removed.
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()

    End Sub

    Private Sub ButtonCancel_Click(sender As Object, e As EventArgs) Handles ButtonCancel.Click
        TeamQTrace.TraceVerbose(MethodBase.GetCurrentMethod.Name)

        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()

    End Sub

End Class
