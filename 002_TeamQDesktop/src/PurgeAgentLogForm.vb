Option Explicit On
Option Strict On

Imports System.ComponentModel


'-----------------------------------------------------------------------
' Namespace: TeamQDesktop
'
''' <summary>
''' Purge Agent Log form class.
''' </summary>
'-----------------------------------------------------------------------
''' <summary>
''' Dialog that deletes agent log records dated on or before a chosen date, after a Yes/No
''' confirmation, and reports how many were removed.
''' </summary>
Public Class PurgeAgentLogForm

#Region "Private Declarations"

    ''' <summary>
    ''' Held in a field so the F1 help wiring set up in Load stays attached for the life of the
    ''' form.
    ''' </summary>
    Private m_FormHelpProvider As HelpProvider = Nothing

#End Region

#Region "Form Event Handlers"
    '''-------------------------------------------------------------------------------------------------
    ''' <summary>   Event handler. Called by PurgeAgentLogForm for form closed events. </summary>
    '''
    ''' <remarks>   2/22/2022. </remamrks>
    '''
    ''' <param name="sender">   Sender for the event. </param>
    ''' <param name="e">        Form closed event information. </param>
    '''-------------------------------------------------------------------------------------------------
    Private Sub PurgeAgentLogForm_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' Logs the close reason, so a trace shows whether the dialog was closed by a button, the
        ' Escape key or Windows.
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name & " " & e.CloseReason.ToString)
    End Sub
    '''-------------------------------------------------------------------------------------------------
    ''' <summary>   Event handler. Called by PurgeAgentLogForm for form closing events. </summary>
    '''
    ''' <remarks>   2/22/2022. </remamrks>
    '''
    ''' <param name="sender">   Sender for the event. </param>
    ''' <param name="e">        Form closing event information. </param>
    '''-------------------------------------------------------------------------------------------------
    Private Sub PurgeAgentLogForm_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name & " " & e.CloseReason.ToString)
    End Sub
    '''-------------------------------------------------------------------------------------------------
    ''' <summary>   Event handler. Called by PurgeAgentLogForm for help button clicked events. </summary>
    '''
    ''' <remarks>   2/22/2022. </remamrks>
    '''
    ''' <param name="sender">   Sender for the event. </param>
    ''' <param name="e">        Cancel event information. </param>
    '''-------------------------------------------------------------------------------------------------
    Private Sub PurgeAgentLogForm_HelpButtonClicked(sender As Object, e As CancelEventArgs) Handles Me.HelpButtonClicked
        ' Cancelling stops the form from entering the question-mark help cursor mode, so the
        ' caption help button opens the topic directly.
        e.Cancel = True
        Help.ShowHelp(Me, "TeamQDesktop.chm", HelpNavigator.TopicId, "2080")
    End Sub
    '''-------------------------------------------------------------------------------------------------
    ''' <summary>   Event handler. Called by PurgeAgentLogForm for load events. </summary>
    '''
    ''' <remarks>   2/22/2022. </remamrks>
    '''
    ''' <param name="sender">   Sender for the event. </param>
    ''' <param name="e">        Event information. </param>
    '''-------------------------------------------------------------------------------------------------
    Private Sub PurgeAgentLogForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        With Me
            TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name)
            'Set up for context sensitive help.
            m_FormHelpProvider = New HelpProvider() With {
                .HelpNamespace = "TeamQDesktop.chm"
            }
            ' With ShowHelp on the form itself, F1 anywhere in the dialog opens this topic in the
            ' help file.
            m_FormHelpProvider.SetHelpNavigator(Me, HelpNavigator.TopicId)
            m_FormHelpProvider.SetHelpKeyword(Me, "2080")
            m_FormHelpProvider.SetShowHelp(Me, True)

            With .DateTimePickerFromDate
                ' The display format is fixed regardless of regional settings, but the
                ' confirmation text below uses the long date of the current culture.
                .CustomFormat = "MM/dd/yyyy"
                .Format = DateTimePickerFormat.Custom
                ' The value keeps the current time of day, so at 10:15 it becomes 10:15 thirty
                ' days earlier. The custom format shows only the date part.
                .Value = DateAdd(DateInterval.Day, -30, Now)
            End With
        End With
    End Sub
    '''-------------------------------------------------------------------------------------------------
    ''' <summary>   Event handler. Called by PurgeAgentLogForm for shown events. </summary>
    '''
    ''' <remarks>   2/22/2022. </remamrks>
    '''
    ''' <param name="sender">   Sender for the event. </param>
    ''' <param name="e">        Event information. </param>
    '''-------------------------------------------------------------------------------------------------
    Private Sub PurgeAgentLogForm_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        With Me
            TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name)
        End With
    End Sub
    '''-------------------------------------------------------------------------------------------------
    ''' <summary>   Handles the Click event of the ButtonOK control. </summary>
    '''
    ''' <remarks>   2/22/2022. </remamrks>
    '''
    ''' <param name="sender">   The source of the event. </param>
    ''' <param name="e">        The <see cref="EventArgs" /> instance containing the event data. </param>
    '''-------------------------------------------------------------------------------------------------
    Private Sub ButtonOK_Click(sender As Object, e As EventArgs) Handles ButtonOK.Click
        With Me
            TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name)
            ' Defaults to No, so closing the confirmation any way other than Yes deletes nothing.
            Dim ResultConfirm As DialogResult = DialogResult.No
            ' The confirmation form is disposed before the delete runs.
            Using objMessageBoxForm As MessageBoxForm = New MessageBoxForm()
                With objMessageBoxForm
                    .MessageCaption = "Confirm Log Delete"
                    .MessageIcon = MessageBoxForm.MessageIconConstants.Question
                    .MessageButtons = MessageBoxForm.MessageButtonConstants.YesNo
                    .MessageText = "Delete all agent log records dated on or before " &
                        DateTimePickerFromDate.Value.ToLongDateString & "?"
                    ResultConfirm = .ShowDialog(Me)
                End With
            End Using
            If ResultConfirm = DialogResult.Yes Then
                Try
                    Dim RecordCount As Integer
                    ' Setting Current shows the wait cursor while the delete call blocks the UI
                    ' thread. Both the success and the error path restore it.
                    Cursor.Current = Cursors.WaitCursor
                    Cursor.Show()
                    ' The full picker value, including its time of day, is passed as the cutoff.
                    RecordCount = MainForm.m_objDB.DeleteAgentLogRecords(DateTimePickerFromDate.Value)
                    Cursor.Current = Cursors.Default
                    Cursor.Show()
                    ' The form's own title is used as the caption of the result message.
                    Call MessageBox.Show("Deleted " & RecordCount.ToString & " agent log records.", .Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Catch Ex As Exception
                    Cursor.Current = Cursors.Default
                    Cursor.Show()
                    ' An error is shown to the user and not rethrown, so the dialog still closes
                    ' normally below.
                    Call MessageBox.Show(Ex.Message, .Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            End If

            ' OK is returned whether the user chose No, the delete succeeded or it failed, so the
            ' caller cannot learn the outcome from DialogResult.
            .DialogResult = DialogResult.OK
            .Close()
        End With
    End Sub
    '''-------------------------------------------------------------------------------------------------
    ''' <summary>   Handles the Click event of the ButtonCancel control. </summary>
    '''
    ''' <remarks>   2/22/2022. </remamrks>
    '''
    ''' <param name="sender">   The source of the event. </param>
    ''' <param name="e">        The <see cref="EventArgs" /> instance containing the event data. </param>
    '''-------------------------------------------------------------------------------------------------
    Private Sub ButtonCancel_Click(sender As Object, e As EventArgs) Handles ButtonCancel.Click
        With Me
            TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name)
            ' The designer also makes this the CancelButton, so the Escape key runs this handler
            ' too.
            .DialogResult = DialogResult.Cancel
            .Close()
        End With
    End Sub
#End Region

End Class
