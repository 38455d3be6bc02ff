' Event handlers for a form that lists call recordings, filters them, plays or exports the
' selected recording, and saves edits to the SaveRecording flag. On Shown, the database objects
' and date values are set up first. The date-range combo then loads the rows, and the grid is
' bound to m_CallRecBindingSource. The filter combo boxes and the "show unsaved" option narrow the
' bound rows through prvAddCallRecFilterValue, while only a date-range change reloads data through
' prvRefreshCallRecData. Edits are tracked in m_CallRecFormDataSet, and Accept, Reject and Refresh
' act on its pending changes. Moving to another row stops the player and loads that row's XML
' playlist.
Option Explicit On
Option Infer Off
Option Strict On

Imports System.Data.SqlClient
Imports System.Reflection
Imports BELNETIA.TeamQClient

Partial Public Class ManageRecordingsForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The order matters. Database objects must exist before any data is loaded, and date values
    ''' before a range is chosen. Setting SelectedIndex from code does not raise
    ''' SelectionChangeCommitted, so the handler is called directly to load the third date range.
    ''' The data table is placed in a new DataSet with constraints off so that HasChanges can report
    ''' pending edits. The unsaved-option handler is also called directly, so the stored setting
    ''' sets column visibility and the filter.
    ''' </summary>
    Private Sub ManageRecordingsForm_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        TeamQTrace.TraceVerbose(MethodBase.GetCurrentMethod().Name)
        Try
            Cursor.Current = Cursors.WaitCursor
            Cursor.Show()
            TableLayoutPanelMain.Dock = DockStyle.Fill
            prvInitializeDatabaseObjects()
            prvInitializeDateValues()
            ComboBoxCallRecDateRange.SelectedIndex = 2
            ComboBoxCallRecDateRange_SelectionChangeCommitted(ComboBoxCallRecDateRange, New EventArgs)
            DataGridViewCallRecordings.DataSource = m_CallRecBindingSource
            prvResetCallRecFilters()
            prvAdjustGridColumnWidths(DataGridViewCallRecordings)
            m_CallRecFormDataSet = New DataSet
            m_CallRecFormDataSet.EnforceConstraints = False
            m_CallRecFormDataSet.Tables.Add(m_CallRecDataTable)
            OptionCleanUpOnExitToolStripMenuItem.Checked = My.Settings.CallRecsPurgeTemp
            OptionShowUnsavedToolStripMenuItem.Checked = My.Settings.CallRecsShowUnsaved
            OptionShowUnsavedToolStripMenuItem_Click(OptionShowUnsavedToolStripMenuItem, Nothing)
            prvSetButtonStates()
            ' With CausesValidation off, moving focus to the data buttons or Reject does not run
            ' validation on the control being left, so a pending edit can still be discarded.
            TableLayoutPanelDataButtons.CausesValidation = False
            ButtonReject.CausesValidation = False
            Cursor.Current = Cursors.Default
            Cursor.Show()
        Catch ex As Exception
            Cursor.Current = Cursors.Default
            Cursor.Show()
            TeamQTrace.TraceError(ex.Message, -1)
            TeamQTrace.LogEvent(ex.Message, EventLogEntryType.Error)
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

#Region "Command buttons"

    Private Sub ButtonAccept_Click(sender As Object, e As EventArgs) Handles ButtonAccept.Click
        TeamQTrace.TraceVerbose(MethodBase.GetCurrentMethod().Name)
        prvAcceptDataChanges()
    End Sub

    Private Sub ButtonReject_Click(sender As Object, e As EventArgs) Handles ButtonReject.Click
        TeamQTrace.TraceVerbose(MethodBase.GetCurrentMethod().Name)
        prvRejectDataChanges()
    End Sub

    Private Sub ButtonRefresh_Click(sender As Object, e As EventArgs) Handles ButtonRefresh.Click
        TeamQTrace.TraceVerbose(MethodBase.GetCurrentMethod().Name)
        ' In the Yes and No branches this handler itself does not call prvRefreshCallRecData. Only
        ' the branch with no pending changes reloads the data and updates the buttons here.
        If m_CallRecFormDataSet.HasChanges Then
            Select Case ClientFormGlobals.MessageDialog("Data changes are pending. Save data changes?", _
                "Refresh Data", MessageBoxForm.MessageButtonConstants.YesNoCancel, MessageBoxForm.MessageIconConstants.Question, _
                FormStartPosition.CenterParent, False)
                Case Windows.Forms.DialogResult.Yes
                    prvAcceptDataChanges()
                Case Windows.Forms.DialogResult.No
                    prvRejectDataChanges()
                Case Windows.Forms.DialogResult.Cancel
                    Exit Sub
                Case Else
                    Exit Sub
            End Select
        Else
            prvRefreshCallRecData()
            prvSetButtonStates()
        End If
    End Sub

    Private Sub ButtonClose_Click(sender As Object, e As EventArgs) Handles ButtonClose.Click
        TeamQTrace.TraceVerbose(MethodBase.GetCurrentMethod().Name)
        Me.Close()
    End Sub

    Private Sub ButtonHelp_Click(sender As Object, e As EventArgs) Handles ButtonHelp.Click
        Help.ShowHelp(Me, "TeamQDesktop.chm", HelpNavigator.TopicId, "1570")
    End Sub


#End Region

    Private Sub ButtonResetCallRecFilter_Click(sender As Object, e As EventArgs) Handles ButtonResetCallRecFilter.Click
        TeamQTrace.TraceVerbose(MethodBase.GetCurrentMethod().Name)
        prvResetCallRecFilters()
    End Sub

    Private Sub ComboBoxAgentID_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles ComboBoxAgentID.SelectionChangeCommitted
        TeamQTrace.TraceVerbose(MethodBase.GetCurrentMethod().Name)
        If ComboBoxAgentID.SelectedItem IsNot Nothing Then
            ' The filter value is the Id of the selected ComboBoxListItem2, not its display text.
            ' The queue and team handlers use the same pattern.
            prvAddCallRecFilterValue("[AgentID]", DirectCast(ComboBoxAgentID.SelectedItem, ClientFormGlobals.ComboBoxListItem2(Of String, String)).Id, False)
        End If
    End Sub

    ''' <summary>
    ''' After any filter drop-down closes, focus returns to the grid so keyboard navigation
    ''' continues there.
    ''' </summary>
    Private Sub ComboBoxCallRec_DropDownClosed(sender As Object, e As EventArgs) Handles ComboBoxCallRecDateRange.DropDownClosed, ComboBoxCallType.DropDownClosed, _
        ComboBoxAgentID.DropDownClosed, ComboBoxTeamID.DropDownClosed, ComboBoxQueueID.DropDownClosed
        DataGridViewCallRecordings.Focus()
    End Sub

    Private Sub ComboBoxCallRecDateRange_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles ComboBoxCallRecDateRange.SelectionChangeCommitted
        TeamQTrace.TraceVerbose(MethodBase.GetCurrentMethod().Name + " Index=" + ComboBoxCallRecDateRange.SelectedIndex.ToString)
        ' m_PriorCallRecDateRangeIndex changes only when a selection is accepted, so a vetoed
        ' choice falls back to the range that was last loaded. For example, after the Shown call
        ' with index 2 is accepted, a later vetoed pick returns the combo to index 2.
        If prvSetStartEndDates(ComboBoxCallRecDateRange.SelectedIndex, m_CallRecStartDate, m_CallRecEndDate, _
            m_CallRecMinDate, m_CallRecMaxDate) Then
            m_PriorCallRecDateRangeIndex = ComboBoxCallRecDateRange.SelectedIndex
            prvRefreshCallRecData()
        Else
            ' If date range selection is vetoed (cancel query), revert to prior date range.
            ComboBoxCallRecDateRange.SelectedIndex = m_PriorCallRecDateRangeIndex
        End If
    End Sub

    Private Sub ComboBoxCallType_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles ComboBoxCallType.SelectionChangeCommitted
        TeamQTrace.TraceVerbose(MethodBase.GetCurrentMethod().Name)
        If ComboBoxCallType.SelectedItem IsNot Nothing Then
            ' Unlike the ID combos, call type filters on SelectedValue and passes True as the
            ' third argument.
            prvAddCallRecFilterValue("[CallType]", ComboBoxCallType.SelectedValue.ToString, True)
        End If
    End Sub

    Private Sub ComboBoxQueueID_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles ComboBoxQueueID.SelectionChangeCommitted
        TeamQTrace.TraceVerbose(MethodBase.GetCurrentMethod().Name)
        If ComboBoxQueueID.SelectedItem IsNot Nothing Then
            prvAddCallRecFilterValue("[QueueID]", DirectCast(ComboBoxQueueID.SelectedItem, ClientFormGlobals.ComboBoxListItem2(Of String, String)).Id, False)
        End If
    End Sub

    Private Sub ComboBoxTeamID_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles ComboBoxTeamID.SelectionChangeCommitted
        TeamQTrace.TraceVerbose(MethodBase.GetCurrentMethod().Name)
        If ComboBoxTeamID.SelectedItem IsNot Nothing Then
            prvAddCallRecFilterValue("[TeamID]", DirectCast(ComboBoxTeamID.SelectedItem, ClientFormGlobals.ComboBoxListItem2(Of String, String)).Id, False)
        End If
    End Sub

    Private Sub FileSaveAsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FileSaveAsToolStripMenuItem.Click
        TeamQTrace.TraceVerbose(MethodBase.GetCurrentMethod().Name)
        ' The first playlist entry becomes the chosen file, and any further entries are exported
        ' as extra segment files. An empty playlist ends with a notice before any dialog is shown.
        Dim Playlist As List(Of IO.FileInfo) = _mediaPlayerGetPlaylistFileList()
        If Playlist.Count = 0 Then
            ClientFormGlobals.MessageDialog("No audio files were found.", "Save As", MessageBoxForm.MessageButtonConstants.OkOnly, MessageBoxForm.MessageIconConstants.Information, _
                FormStartPosition.CenterParent, False)
            Exit Sub
        End If
        Dim strSuggestedFilename As String = _getProposedFileNameForCurrentRecord()
        Dim strTargetFilename As String = ""
        Using dlgSaveFile As New SaveFileDialog
            With dlgSaveFile
                .AddExtension = True
                .CheckFileExists = False
                .CheckPathExists = True
                .CreatePrompt = False
                .DefaultExt = "wav"
                .FileName = strSuggestedFilename
                .Filter = "WAV files (*.wav)|*.wav|All files|*.*"
                .InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
                .OverwritePrompt = True
                .Title = "Save Call Recording"
                .ValidateNames = True
                If .ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                    strTargetFilename = .FileName
                End If
            End With
        End Using
        ' A cancelled dialog leaves the name empty, so nothing is downloaded or copied.
        If String.IsNullOrEmpty(strTargetFilename) Then Exit Sub
        Try
            ' If necessary download the file to the local folder
            With Playlist(0)
                ' A segment not yet present locally is first fetched with _downloadMediaFile,
                ' passing its full local path, so the CopyTo below has a source.
                If Not .Exists Then
                    _downloadMediaFile(.FullName)
                End If
                ' Copy file to target folder
                .CopyTo(strTargetFilename, True)
            End With
            If Playlist.Count > 1 Then
                ' Playlist contained more than one entry (audio clips)
                Dim strTargetFile As String = "", idx As Integer
                For idx = 1 To Playlist.Count - 1
                    With Playlist(idx)
                        If Not .Exists Then
                            _downloadMediaFile(.FullName)
                        End If
                        ' Extra segments are named after the target file, with "+index" placed
                        ' before the extension. For example, choosing C:\Rec\call.wav with three
                        ' segments writes call.wav, call+1.wav and call+2.wav, and the notice then
                        ' reports 3 files.
                        strTargetFile = IO.Path.Combine(
                            IO.Path.GetDirectoryName(strTargetFilename),
                            String.Format("{0}+{1}{2}",
                                IO.Path.GetFileNameWithoutExtension(strTargetFilename), idx,
                                IO.Path.GetExtension(strTargetFilename)))
                        ' The overwrite prompt only covered the first name, and here existing
                        ' segment files are replaced because overwrite is True.
                        .CopyTo(strTargetFile, True)
                    End With
                Next
                ' Let user know
                ClientFormGlobals.MessageDialog(
                    String.Format("Note: Multi-segment recording was exported to {0} separate files.", Playlist.Count),
                    "Save As", MessageBoxForm.MessageButtonConstants.OkOnly, MessageBoxForm.MessageIconConstants.Information,
                    FormStartPosition.CenterParent, False)
            End If
        Catch ex As Exception
            ClientFormGlobals.MessageDialog(String.Format("Error saving file.{0}{0}{1}", vbCrLf, ex.Message),
                "Save As", MessageBoxForm.MessageButtonConstants.OkOnly, MessageBoxForm.MessageIconConstants.Exception,
                FormStartPosition.CenterParent, False)
        End Try
    End Sub

    Private Sub FileExitToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FileExitToolStripMenuItem.Click
        TeamQTrace.TraceVerbose(MethodBase.GetCurrentMethod().Name)
        Me.Close()
    End Sub

    Private Sub OptionShowUnsavedToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles OptionShowUnsavedToolStripMenuItem.Click
        TeamQTrace.TraceVerbose(MethodBase.GetCurrentMethod().Name)
        ' Show column and filter 
        My.Settings.CallRecsShowUnsaved = OptionShowUnsavedToolStripMenuItem.Checked
        DataGridViewCallRecordings.Columns("SaveRecording").Visible = OptionShowUnsavedToolStripMenuItem.Checked
        If OptionShowUnsavedToolStripMenuItem.Checked Then
            prvAddCallRecFilterValue("[SaveRecording]", Nothing, False)
        Else
            prvAddCallRecFilterValue("[SaveRecording]", 1, False)
        End If
        prvSetButtonStates()
    End Sub

    Private Sub OptionCleanUpOnExitToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles OptionCleanUpOnExitToolStripMenuItem.Click
        TeamQTrace.TraceVerbose(MethodBase.GetCurrentMethod().Name)
        ' Save this setting every time it's used.
        My.Settings.CallRecsPurgeTemp = OptionCleanUpOnExitToolStripMenuItem.Checked
    End Sub

    ''' <summary>
    ''' The adapter raises this just before each row's command runs. Only modified rows get their
    ''' UpdateCommand parameters filled from the row: the key CallGuid and the current SaveRecording
    ''' value. Added or deleted rows pass through unchanged.
    ''' </summary>
    Private Sub m_CallRecDataAdapter_RowUpdating(sender As Object, e As SqlRowUpdatingEventArgs) Handles m_CallRecDataAdapter.RowUpdating
        TeamQTrace.TraceVerbose(String.Format("{0}() StatementType={1} RowState={2}", _
            MethodBase.GetCurrentMethod().Name, e.StatementType, e.Row.RowState))
        If e.Row.RowState = DataRowState.Modified Then
            With m_CallRecDataAdapter.UpdateCommand
                .Parameters("@CallGuid").Value = e.Row("CallGuid")
                .Parameters("@SaveRecording").Value = e.Row("SaveRecording") ' Current value 
            End With
        End If
    End Sub


    Private Sub m_CallRecBindingSource_ListChanged(sender As Object, e As System.ComponentModel.ListChangedEventArgs)
        TeamQTrace.TraceVerbose(MethodBase.GetCurrentMethod().Name + " " + e.ListChangedType.ToString)
        ' A Reset means the whole list was replaced, so the agent, queue and call-type choices are
        ' rebuilt from the new rows.
        If e.ListChangedType = System.ComponentModel.ListChangedType.Reset Then
            ' Call recording data was probably reloaded, refresh list of Agent IDs, 
            ' Queue IDs, and Call Types.
            prvRefreshCallRecComboBoxItems()
        End If
    End Sub

    Private Sub m_CallRecBindingSource_CurrentChanged(sender As Object, e As EventArgs)
        TeamQTrace.TraceVerbose(MethodBase.GetCurrentMethod().Name)
        ' Stopping and clearing first ensures the previous row's recording never keeps playing
        ' after the selection moves.
        _mediaPlayerStopPlayAndClear()
        ' Only rows whose SessionStatus is 3 get a playlist loaded. Any other row, or no current
        ' row, leaves the player empty.
        If m_CallRecBindingSource.Current IsNot Nothing AndAlso _
            CInt(DirectCast(m_CallRecBindingSource.Current, DataRowView).Item("SessionStatus")) = 3 Then
            ' Load the player
            Dim strRecording As String = CStr(DirectCast(m_CallRecBindingSource.Current, DataRowView).Item("Recording"))
            If Not String.IsNullOrEmpty(strRecording) Then
                Try
                    Dim xePlaylist As XElement = XElement.Parse(strRecording)
                    _mediaPlayerLoadPlaylist(xePlaylist)
                Catch ex As Exception
                    TeamQTrace.TraceVerbose(MethodBase.GetCurrentMethod().Name _
                        + " Recording value '" + strRecording + "' is not XML.")
                End Try
            End If
        End If
        ' Button states are recomputed for every row change, whether or not a recording was
        ' loaded.
        prvSetButtonStates()
    End Sub

#Region "DataGridView events"

    Private Sub DataGridViewCallRecordings_DataBindingComplete(sender As Object, e As DataGridViewBindingCompleteEventArgs)
        TeamQTrace.TraceVerbose(MethodBase.GetCurrentMethod().Name)
        LabelRecordCount.Text = "Records: " + DataGridViewCallRecordings.Rows.Count.ToString
        ' The summary shows m_CallRecStartDate and m_CallRecEndDate, the dates last passed to
        ' prvSetStartEndDates by the date-range handler.
        LabelDateRangeSummary.Text = "Displaying: " + m_CallRecStartDate.ToShortDateString + "  -  " + m_CallRecEndDate.ToShortDateString
    End Sub

    Private Sub DataGridViewCallRecordings_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridViewCallRecordings.CellDoubleClick
        TeamQTrace.TraceVerbose(String.Format("{0}() Row={1}", MethodBase.GetCurrentMethod().Name, e.RowIndex))
        ' A RowIndex of -1 is the column header row, so double-clicking a header does not start
        ' playback.
        If e.RowIndex > -1 Then
            ' Start playing if a doubleclick is on a data row (not a header row).
            _mediaPlayerStartPlay()
        End If
    End Sub

    ''' <summary>
    ''' Handling this event keeps the grid from showing its default error dialog. The problem is
    ''' only written to the trace.
    ''' </summary>
    Private Sub DataGridViewCallRecordings_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles DataGridViewCallRecordings.DataError
        Dim aCellValue As Object = Nothing
        ' Reading the cell is wrapped in Try because the reported indices may not address a valid
        ' cell. In that case the trace shows an empty value.
        Try
            aCellValue = DataGridViewCallRecordings.Rows(e.RowIndex).Cells(e.ColumnIndex).Value
        Catch ex As Exception
        End Try
        TeamQTrace.TraceError(String.Format("{0} (Row={1}, Col={2}, Value={3})", _
            e.Exception.Message, e.RowIndex, e.ColumnIndex, aCellValue), -1)
    End Sub

    Private Sub DataGridViewCallRecordings_CurrentCellDirtyStateChanged(sender As Object, e As EventArgs) _
        Handles DataGridViewCallRecordings.CurrentCellDirtyStateChanged
        TeamQTrace.TraceVerbose(MethodBase.GetCurrentMethod().Name + " Dirty=" + DataGridViewCallRecordings.IsCurrentCellDirty.ToString)
        ' While the current cell holds an uncommitted edit, Accept and Reject are enabled right
        ' away, before the value reaches the data table. Once the cell is clean again, the normal
        ' button rules apply.
        If DataGridViewCallRecordings.IsCurrentCellDirty Then
            prvEnableAcceptRejectButtons()
        Else
            prvSetButtonStates()
        End If
    End Sub

#End Region

    ''' <summary>
    ''' Focus given to the toolbar is passed on to the date-range combo, so keyboard input lands on
    ''' an editable control.
    ''' </summary>
    Private Sub ToolStripCallRecordings_GotFocus(sender As Object, e As EventArgs) Handles ToolStripCallRecordings.GotFocus
        TeamQTrace.TraceVerbose(MethodBase.GetCurrentMethod().Name)
        ComboBoxCallRecDateRange.Focus()
    End Sub

End Class
