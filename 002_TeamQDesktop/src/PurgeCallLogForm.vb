Option Explicit On
Option Strict On

Imports System.ComponentModel


'-----------------------------------------------------------------------
' Namespace: TeamQDesktop
'
''' <summary>
''' Purge Call Log form class.
''' </summary>
'-----------------------------------------------------------------------
''' <summary>
''' Dialog that deletes call log records dated on or before a chosen date, after a Yes/No
''' confirmation, and reports how many were removed.
''' </summary>
Public Class PurgeCallLogForm

#Region "Private Declarations"

    ''' <summary>
    ''' Held in a field so the F1 help wiring set up in Load stays attached for the life of the
    ''' form.
    ''' </summary>
    Private m_FormHelpProvider As HelpProvider = Nothing

#End Region

#Region "Form Event Handlers"
    '''-------------------------------------------------------------------------------------------------
    ''' <summary>   Event handler. Called by PurgeCallLogForm for help button clicked events. </summary>
    '''
    ''' <remarks>   2/22/2022. </remamrks>
    '''
    ''' <param name="sender">   Source of the event. </param>
    ''' <param name="e">        Cancel event information. </param>
    '''-------------------------------------------------------------------------------------------------
    Private Sub PurgeCallLogForm_HelpButtonClicked(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.HelpButtonClicked
        ' Cancelling stops the form from entering the question-mark help cursor mode, so the
        ' caption help button opens the topic directly.
        e.Cancel = True
        Help.ShowHelp(Me, "TeamQDesktop.chm", HelpNavigator.TopicId, "2030")
    End Sub
    '''-------------------------------------------------------------------------------------------------
    ''' <summary>   Event handler. Called by PurgeCallLogForm for load events. </summary>
    '''
    ''' <remarks>   2/22/2022. </remamrks>
    '''
    ''' <param name="sender">   Sender for the LOad event. </param>
    ''' <param name="e">        Event information. </param>
    '''-------------------------------------------------------------------------------------------------
    Private Sub PurgeCallLogForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        With Me
            TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name)
            'Set up for context sensitive help.
            m_FormHelpProvider = New HelpProvider() With {
                .HelpNamespace = "TeamQDesktop.chm"
            }
            m_FormHelpProvider.SetHelpNavigator(Me, HelpNavigator.TopicId)
            m_FormHelpProvider.SetHelpKeyword(Me, "2030")
            m_FormHelpProvider.SetShowHelp(Me, True)

            With .DateTimePickerFromDate
                .CustomFormat = "MM/dd/yyyy"
                .Format = DateTimePickerFormat.Custom
                ' The value keeps the current time of day, so at 10:15 it becomes 10:15 thirty
                ' days earlier. The custom format hides that time.
                .Value = DateAdd(DateInterval.Day, -30, Now)
                ' The value is already thirty days below this limit, so the limit never clamps it.
                ' The limit stops a cutoff later than the moment the form loaded.
                .MaxDate = Now
            End With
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
            Using objMessageBoxForm As MessageBoxForm = New MessageBoxForm()
                With objMessageBoxForm
                    .MessageCaption = "Confirm Log Delete"
                    .MessageIcon = MessageBoxForm.MessageIconConstants.Question
                    .MessageButtons = MessageBoxForm.MessageButtonConstants.YesNo
                    .MessageText = "Delete all call log records dated on or before " &
                        DateTimePickerFromDate.Value.ToLongDateString & "?"
                    ResultConfirm = .ShowDialog(Me)
                End With
            End Using
            If ResultConfirm = DialogResult.Yes Then
                Try
                    Dim RecordCount As Integer
                    ' Both the success and the error path restore the default cursor.
                    Cursor.Current = Cursors.WaitCursor
                    Cursor.Show()
                    RecordCount = MainForm.m_objDB.DeleteCallLogRecords(DateTimePickerFromDate.Value)
                    Cursor.Current = Cursors.Default
                    Cursor.Show()
                    Call MessageBox.Show("Deleted " & RecordCount.ToString & " call log records.", .Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Catch Ex As Exception
                    Cursor.Current = Cursors.Default
                    Cursor.Show()
                    ' An error is shown to the user and not rethrown, so the dialog still closes
                    ' normally below.
                    Call MessageBox.Show(Ex.Message, .Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            End If

            ' OK is returned whatever the outcome, including No or a failed delete.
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
            .DialogResult = DialogResult.Cancel
            .Close()
        End With
    End Sub
#End Region

End Class
