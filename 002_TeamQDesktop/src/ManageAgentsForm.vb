' Lets a user edit agents and their team memberships in two linked grids, each bound through a
' BindingSource to a DataTable that a SqlDataAdapter fills from SQL Server and saves through
' stored procedures. Load builds the memberships side before the agents side, loads a teams lookup
' table, then puts both tables into one DataSet whose HasChanges and HasErrors drive the buttons,
' the status text and the close prompt. Choosing an agent filters the memberships list to that
' agent's GUID. ColumnChanging handlers mark bad values as row errors instead of throwing. A
' non-empty SupervisorAgentGUID limits every query to that supervisor's teams and blocks adding or
' deleting agents.
Imports System.Data.SqlClient
Imports BELNETIA.TeamQClient

Public Class ManageAgentsForm
    ''' <summary>
    ''' Holds the agents and memberships tables together once Load succeeds; it stays Nothing until
    ''' then, which prvSetButtonStates and FormClosing both test for, so an early failure in Load
    ''' leaves the form in its initial button state and closes without a save prompt.
    ''' </summary>
    Private m_AgentsFormDataSet As DataSet
    Private m_AgentsBindingSource As BindingSource
    ''' <summary>
    ''' Declared WithEvents so the RowUpdating and RowUpdated Handles clauses attach to whatever
    ''' adapter prvInitializeAgentsGrid assigns; in VB, assigning a new object to a WithEvents field
    ''' moves those handlers to it.
    ''' </summary>
    Private WithEvents m_AgentsDataAdapter As SqlDataAdapter
    ''' <summary>
    ''' The Handles clauses cover ColumnChanged, RowChanged and TableNewRow, while ColumnChanging is
    ''' attached by AddHandler so TableNewRow can detach it while it writes default values.
    ''' </summary>
    Private WithEvents m_AgentsDataTable As DataTable
    Private m_MembershipsBindingSource As BindingSource
    Private WithEvents m_MembershipsDataAdapter As SqlDataAdapter
    Private WithEvents m_MembershipsDataTable As DataTable
    ''' <summary>
    ''' Teams lookup, filled with GUID, TeamID and TeamName; it has no save commands and serves only
    ''' the TeamID check in the memberships ColumnChanging handler and the TeamID suggestion list.
    ''' </summary>
    Private m_TeamsDataAdapter As SqlDataAdapter
    Private m_TeamsDataTable As DataTable
    ''' <summary>
    ''' Created in Load so that F1 opens the same help topic as the Help button.
    ''' </summary>
    Private m_FormHelpProvider As HelpProvider = Nothing
    Private m_ConnectionString As String
    ''' <summary>
    ''' Nothing here means Guid.Empty, and every "= Nothing" test on it compares against Guid.Empty:
    ''' empty means the full admin view, any other value switches all three queries to the teams
    ''' this agent supervises.
    ''' </summary>
    Private m_SupervisorGUID As Guid = Nothing
    Private m_sqlAssemblyVersion11011 As New Version(1, 1, 0, 11)
    ''' <summary>
    ''' Set in Load from prvGetSqlAssemblyVersion; it is Nothing whenever that call failed, because
    ''' the function traces the exception and returns Nothing instead of throwing.
    ''' </summary>
    Private m_sqlAssemblyInstalledVersion As Version
    Private m_systemSettings As TeamQSystemSettings = Nothing

    ''' <summary>
    ''' Must be assigned before the form loads: the version query and all three adapters build their
    ''' connections from it.
    ''' </summary>
    Friend Property DatabaseConnectionString() As String
        Get
            Return m_ConnectionString
        End Get
        Set(ByVal value As String)
            m_ConnectionString = value
        End Set
    End Property
    ''' <summary>
    ''' Must be assigned before the form loads, since the grid and teams queries read it only during
    ''' Load; changing it later does not reload anything.
    ''' </summary>
    Friend Property SupervisorAgentGUID As Guid
        Get
            Return m_SupervisorGUID
        End Get
        Set(ByVal value As Guid)
            m_SupervisorGUID = value
        End Set
    End Property
    ''' <summary>
    ''' Must be assigned before the form loads: grid setup reads CallJoinEnabled, ClickToCallEnabled
    ''' and CallRecordingEnabled, and the agents grid reads CallJoinEnabled again each time a
    ''' transfer cell is painted.
    ''' </summary>
    Friend Property SystemSettings As TeamQSystemSettings
        Get
            Return m_systemSettings
        End Get
        Set(ByVal value As TeamQSystemSettings)
            m_systemSettings = value
        End Set
    End Property

    ''' <summary>
    ''' Only prompts when the DataSet exists and holds changes; closing with nothing pending, or
    ''' after a failed Load, goes straight through.
    ''' </summary>
    Private Sub ManageAgentsForm_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        TeamQTrace.TraceEvent(System.Reflection.MethodBase.GetCurrentMethod().Name & " Reason=" & e.CloseReason.ToString)
        'If form has changes not yet saved, query user about saving changes
        If (m_AgentsFormDataSet IsNot Nothing AndAlso m_AgentsFormDataSet.HasChanges = True) Then
            Me.BringToFront()
            ' With row errors present a save cannot succeed, so the choice is only between
            ' throwing the changes away (Yes, then the close goes ahead) and staying on the form
            ' (No); there is no Cancel button in this case.
            If (m_AgentsFormDataSet.HasErrors = True) Then
                Select Case ClientFormGlobals.MessageDialog("Data contains errors. Reject changes and close?", Me.Text, MessageBoxForm.MessageButtonConstants.YesNo, MessageBoxForm.MessageIconConstants.Question, FormStartPosition.CenterParent, False)
                    Case System.Windows.Forms.DialogResult.Yes
                        prvRejectDataChanges()
                    Case System.Windows.Forms.DialogResult.No
                        e.Cancel = True
                End Select
            Else
                ' Yes saves agents then memberships, the same order as the Accept button; No
                ' closes and drops the unsaved edits with the form; Cancel keeps the form open.
                Select Case ClientFormGlobals.MessageDialog("Save changes to database?", Me.Text, MessageBoxForm.MessageButtonConstants.YesNoCancel, MessageBoxForm.MessageIconConstants.Question, FormStartPosition.CenterParent, False)
                    Case System.Windows.Forms.DialogResult.Yes
                        prvSaveAgentsData()
                        prvSaveMembershipsData()
                        ' Both save methods set ContinueUpdateOnError, so rows the database
                        ' refused come back as row errors instead of exceptions; any such error
                        ' keeps the form open so the user can see which rows failed.
                        If m_AgentsFormDataSet.HasErrors Then
                            e.Cancel = True
                        End If
                    Case System.Windows.Forms.DialogResult.Cancel
                        e.Cancel = True
                End Select
            End If
        End If
    End Sub
    ''' <summary>
    ''' The order of setup matters: the memberships binding source must exist before the agents grid
    ''' is bound, because binding the agents grid can raise CurrentChanged, whose handler sets the
    ''' memberships filter, and a new membership row reads the current agent from
    ''' m_AgentsBindingSource.
    ''' </summary>
    Private Sub ManageAgentsForm_Load(sender As Object, e As EventArgs) Handles Me.Load
        TeamQTrace.TraceEvent(System.Reflection.MethodBase.GetCurrentMethod().Name)

        'Set form text and icon
        Me.Text = "Manage Agents"
        Me.Icon = My.Resources.CM_Agent
        Me.ToolStripStatusLabel.Text = ""

        'Set help provider for the form
        m_FormHelpProvider = New System.Windows.Forms.HelpProvider
        With m_FormHelpProvider
            .HelpNamespace = "TeamQDesktop.chm"
            .SetHelpNavigator(Me, HelpNavigator.TopicId)
            .SetHelpKeyword(Me, "1500")
            .SetShowHelp(Me, True)
        End With

        Try
            'Get the assembly version corresponding to the database schema
            m_sqlAssemblyInstalledVersion = prvGetSqlAssemblyVersion()

            'Initialize form components
            prvInitializeMembershipsGrid()
            prvInitializeAgentsGrid()
            ' Called once both binding sources exist so the memberships grid opens showing only
            ' the rows of the first agent, or nothing addable if there are no agents.
            prvSetMembershipsFilter()
            ClientFormGlobals.RaiseDirtyOnCheckBoxClick(DataGridViewMemberships)

            ' Filled last because the team lookup is first needed when a TeamID cell is edited.
            prvInitializeTeamsDataTable()

            m_AgentsFormDataSet = New DataSet
            ' Nothing is enforced at the DataSet level; bad values are reported by the two
            ' ColumnChanging handlers as row errors, which HasErrors then picks up.
            m_AgentsFormDataSet.EnforceConstraints = False
            With m_AgentsFormDataSet.Tables
                ' A DataTable can belong to only one DataSet, so the tables are added once here;
                ' prvRefreshGrids later clears and refills these same table objects rather than
                ' creating new ones.
                .Add(m_AgentsDataTable)
                .Add(m_MembershipsDataTable)
            End With

            ' Now that the DataSet exists this goes past the initial-state branch and evaluates
            ' pending changes and errors.
            prvSetButtonStates()

        Catch ex As Exception
            ' Any failure in setup, such as a connection or query error during Fill, lands here:
            ' the data buttons are disabled, the message is shown and the form closes itself.
            TeamQTrace.TraceError(System.Reflection.MethodBase.GetCurrentMethod().Name & " " & ex.Message, -1)
            With Me
                .ButtonAccept.Enabled = False
                .ButtonRefresh.Enabled = False
                .ButtonReject.Enabled = False
            End With
            ClientFormGlobals.MessageDialog(ex.Message, Me.Text, MessageBoxForm.MessageButtonConstants.OkOnly, MessageBoxForm.MessageIconConstants.Exception, FormStartPosition.CenterParent, False)
            Me.Close()
        End Try
    End Sub
    ''' <summary>
    ''' With CausesValidation off on Reject and its panel, moving focus to them does not run
    ''' validation on the grid first, so Reject can still be clicked while a cell holds a value that
    ''' will not validate.
    ''' </summary>
    Private Sub ManageAgentsForm_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        TableLayoutPanelDataButtons.CausesValidation = False
        ButtonReject.CausesValidation = False
    End Sub


    Private Sub ButtonAccept_Click(sender As System.Object, e As System.EventArgs) Handles ButtonAccept.Click
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name)
        prvAcceptDataChanges()
    End Sub
    Private Sub ButtonClose_Click(sender As System.Object, e As System.EventArgs) Handles ButtonClose.Click
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name)
        Me.Close()
    End Sub
    Private Sub ButtonHelp_Click(sender As Object, e As EventArgs) Handles ButtonHelp.Click
        Help.ShowHelp(Me, "TeamQDesktop.chm", HelpNavigator.TopicId, "1500")
    End Sub
    ''' <summary>
    ''' With pending changes, Yes saves and then reloads only if the save had no errors, No discards
    ''' (which itself reloads), and any other answer leaves data and grids untouched; without
    ''' pending changes it simply reloads from the database.
    ''' </summary>
    Private Sub ButtonRefresh_Click(sender As System.Object, e As System.EventArgs) Handles ButtonRefresh.Click
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name)
        If m_AgentsFormDataSet.HasChanges Then
            Select Case ClientFormGlobals.MessageDialog("Data changes are pending. Save data changes?", "Refresh Data", MessageBoxForm.MessageButtonConstants.YesNoCancel, MessageBoxForm.MessageIconConstants.Question, System.Windows.Forms.FormStartPosition.CenterParent, False)
                Case System.Windows.Forms.DialogResult.Yes
                    prvAcceptDataChanges()
                Case System.Windows.Forms.DialogResult.No
                    prvRejectDataChanges()
                Case Else
                    'Do nothing
            End Select
        Else
            prvRefreshGrids()
            prvSetButtonStates()
        End If
    End Sub
    Private Sub ButtonReject_Click(sender As System.Object, e As System.EventArgs) Handles ButtonReject.Click
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name)
        prvRejectDataChanges()
    End Sub


    ''' <summary>
    ''' A click in the row header (column index -1) returns the grid to keystroke/F2 editing and
    ''' commits the open edit; a click on a data cell switches to EditOnEnter and opens the editor
    ''' at once with its text selected, so one click is enough to start typing.
    ''' </summary>
    Private Sub DataGridViewAgents_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridViewAgents.CellClick
        With DataGridViewAgents()
            If e.ColumnIndex = -1 Then
                'Column header clicked
                .EditMode = DataGridViewEditMode.EditOnKeystrokeOrF2
                .EndEdit()
            ElseIf .EditMode <> DataGridViewEditMode.EditOnEnter Then
                'Otherwise, set to edit mode for allowing editing data in one-click
                .EditMode = DataGridViewEditMode.EditOnEnter
                .BeginEdit(True)
            End If
        End With
    End Sub
    Private Sub DataGridViewAgents_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridViewAgents.CellEnter
        TeamQTrace.TraceVerbose(String.Format("{0} RC={1},{2}", System.Reflection.MethodBase.GetCurrentMethod().Name, e.RowIndex, e.ColumnIndex, DataGridViewAgents.IsCurrentCellDirty))
    End Sub
    Private Sub DataGridViewAgents_CellLeave(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridViewAgents.CellLeave
        TeamQTrace.TraceVerbose(String.Format("{0} RC={1},{2}", System.Reflection.MethodBase.GetCurrentMethod().Name, e.RowIndex, e.ColumnIndex))
    End Sub
    ''' <summary>
    ''' Takes over painting for the two transfer combo columns so a Join value is drawn in red with
    ''' a warning tooltip when joined transfers are disabled in the system settings; every other
    ''' column keeps the grid's default painting.
    ''' </summary>
    Private Sub DataGridViewAgents_CellPainting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellPaintingEventArgs) Handles DataGridViewAgents.CellPainting
        Dim cell As System.Windows.Forms.DataGridViewComboBoxCell
        Dim nForeColor As Color
        Dim nCellRect As Rectangle
        ' Header cells have a negative row or column index and are left to default painting.
        If e.RowIndex < 0 OrElse e.ColumnIndex < 0 Then Exit Sub

        ' Paint ComboBox cell to highlight Join transfers when not enabled
        Select Case DataGridViewAgents.Rows(e.RowIndex).Cells(e.ColumnIndex).OwningColumn.Name
            Case "TransferType", "DialTransferType"
                cell = CType(DataGridViewAgents.Rows(e.RowIndex).Cells(e.ColumnIndex), System.Windows.Forms.DataGridViewComboBoxCell)
                nForeColor = DataGridViewAgents.DefaultCellStyle.ForeColor
                cell.ToolTipText = ""
                ' The cell value is the Id of the chosen list item; the red text and tooltip
                ' appear only for Join while CallJoinEnabled is off, the same condition that
                ' labels the list item "Join*" in prvInitializeAgentsGrid.
                If cell.Value = TeamQTransferTypes.Join AndAlso Not m_systemSettings.CallJoinEnabled Then
                    cell.ToolTipText = "Warning: Joined call transfers are not enabled. Supervised will be used."
                    nForeColor = Color.Red
                End If

                ' Border and content background are painted by the grid; the content foreground is
                ' deliberately left out so the default text does not appear under the custom text.
                e.Paint(e.ClipBounds, DataGridViewPaintParts.Border)
                e.Paint(e.ClipBounds, DataGridViewPaintParts.ContentBackground)
                Using nForeBrush As New SolidBrush(nForeColor)
                    Using nBackBrush As New SolidBrush(e.CellStyle.BackColor)
                        Using nStringFormat As New StringFormat
                            With e.CellBounds
                                ' The text area keeps a 1-pixel inset and leaves 19 pixels on the
                                ' right for the drop-down button: a cell at (0,0) sized 100 by 22
                                ' gives a text rectangle at (1,1) sized 81 by 19.
                                nCellRect = New Rectangle(.X + 1, e.CellBounds.Y + 1, e.CellBounds.Width - 19, e.CellBounds.Height - 3)
                            End With
                            nStringFormat.LineAlignment = StringAlignment.Center
                            e.Graphics.FillRectangle(nBackBrush, nCellRect)
                            ' FormattedValue is the display name of the selected list item, so the
                            ' red text reads "Join*" when joined transfers are off.
                            e.Graphics.DrawString(cell.FormattedValue.ToString, e.CellStyle.Font, nForeBrush, nCellRect, nStringFormat)
                        End Using
                    End Using
                End Using

                e.Paint(e.ClipBounds, DataGridViewPaintParts.ErrorIcon)
                e.Paint(e.ClipBounds, DataGridViewPaintParts.Focus)
                ' Marks the cell as painted so the grid does not draw its own text on top of the
                ' custom one.
                e.Handled = True
        End Select
    End Sub
    ''' <summary>
    ''' Convert.ToString turns a Nothing cell value into an empty string for the trace.
    ''' </summary>
    Private Sub DataGridViewAgents_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridViewAgents.CellValueChanged
        TeamQTrace.TraceDebug(System.Reflection.MethodBase.GetCurrentMethod().Name & " Row=" & e.RowIndex.ToString & ", Col=" & e.ColumnIndex.ToString & ", Value=" & Convert.ToString(DataGridViewAgents.Rows(e.RowIndex).Cells(e.ColumnIndex).Value))
        ' Ending the binding source edit pushes the grid's change into the DataTable row, so
        ' HasChanges and HasErrors already reflect it when the button states are worked out below.
        m_AgentsBindingSource.EndEdit()
        ' Mono's binding source raises no CurrentItemChanged for an edit made in the grid, so the
        ' buttons are worked out here too, as the Teams window does (a duplicate AgentID turns
        ' Accept off).
        prvSetButtonStates()
    End Sub
    Private Sub DataGridViewAgents_CurrentCellDirtyStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridViewAgents.CurrentCellDirtyStateChanged
        'This event is fired for all cells within the row that is currently being edited
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name & " Dirty=" & DataGridViewAgents.IsCurrentCellDirty.ToString)
        ' A dirty cell turns Accept and Reject on straight away without looking at errors; once
        ' the cell is clean again the full evaluation runs, which also notices row errors.
        If DataGridViewAgents.IsCurrentCellDirty() Then
            prvEnableAcceptRejectButtons()
        Else
            prvSetButtonStates()
        End If
    End Sub
    Private Sub DataGridViewAgents_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles DataGridViewAgents.DataError
        TeamQTrace.TraceEvent(System.Reflection.MethodBase.GetCurrentMethod().Name & " Error=" & e.Exception.Message)
        ' Only when ClientFormGlobals.StoreComboCellChoice returns False is the error shown to the
        ' user, with the column and row index appended.
        If Not ClientFormGlobals.StoreComboCellChoice(DataGridViewAgents, e) Then
            MessageBox.Show(e.Exception.Message & vbCrLf & " (Col " & e.ColumnIndex.ToString & ", Row " & e.RowIndex.ToString & ")", "Data Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
        ' Cancelling the edit puts back the cell's previous value.
        ' A choice just stored stays: its Id is in the cell.
        If DataGridViewAgents.IsCurrentCellInEditMode Then
            'Cancel edit to avoid triggering cell leave event with possible infinite loop
            DataGridViewAgents.CancelEdit()
        End If
    End Sub
    ''' <summary>
    ''' The grid reuses its text box editing control from cell to cell, so the numeric key filter is
    ''' removed first and added back only for AgentID and AgentPhone; otherwise a filter added for
    ''' an ID cell would stay on the name column.
    ''' </summary>
    Private Sub DataGridViewAgents_EditingControlShowing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles DataGridViewAgents.EditingControlShowing
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name & " Text=" & e.Control.Text)
        If TypeOf e.Control Is DataGridViewTextBoxEditingControl Then
            Dim nTextBox As DataGridViewTextBoxEditingControl = TryCast(e.Control, DataGridViewTextBoxEditingControl)
            'Ensure the KeyDown event handler isn't added more than once
            RemoveHandler CType(nTextBox, DataGridViewTextBoxEditingControl).KeyDown, AddressOf prvNumericTextBoxKeyDownHandler

            Select Case DataGridViewAgents.CurrentCell.OwningColumn.Name
                Case "AgentID", "AgentPhone"
                    AddHandler CType(nTextBox, DataGridViewTextBoxEditingControl).KeyDown, AddressOf prvNumericTextBoxKeyDownHandler
            End Select
        End If
    End Sub
    Private Sub DataGridViewAgents_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DataGridViewAgents.KeyUp
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name & " " & e.KeyCode.ToString)
        ' Escape cancels the cell edit and clears the dirty flag without any data event, so the
        ' buttons are worked out again here.
        If e.KeyCode = Keys.Escape Then
            prvSetButtonStates()
        End If
    End Sub
    ''' <summary>
    ''' Mono's grid raises no UserDeletingRow on Delete; the key runs its checks first.
    ''' </summary>
    Private Sub DataGridViewAgents_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DataGridViewAgents.KeyDown
        ' The buttons are worked out again once the grid has removed the rows.
        If ClientFormGlobals.CheckRowsDeletedByKey(DataGridViewAgents, e, AddressOf DataGridViewAgents_UserDeletingRow) Then BeginInvoke(New MethodInvoker(AddressOf prvSetButtonStates))
    End Sub
    ''' <summary>
    ''' Delete in the memberships grid, as in the agents grid; it has no checks of its own.
    ''' </summary>
    Private Sub DataGridViewMemberships_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DataGridViewMemberships.KeyDown
        ' BeginInvoke posts the button update to run after this key event is done, by which time
        ' the grid has removed the rows and HasChanges sees the deletions.
        If ClientFormGlobals.CheckRowsDeletedByKey(DataGridViewMemberships, e, Nothing) Then BeginInvoke(New MethodInvoker(AddressOf prvSetButtonStates))
    End Sub
    ''' <summary>
    ''' Deletes only signed-out agents; for those, every membership row of the agent is deleted in
    ''' the memberships table as well, so both deletions are saved together, agents first.
    ''' </summary>
    Private Sub DataGridViewAgents_UserDeletingRow(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowCancelEventArgs) Handles DataGridViewAgents.UserDeletingRow
        TeamQTrace.TraceDebug(System.Reflection.MethodBase.GetCurrentMethod().Name & " Index=" & e.Row.Index.ToString & ", AgentID=" & e.Row.Cells("AgentID").Value.ToString)
        'Delete agent only if not signed in
        If CType(e.Row.Cells("Status").Value, TeamQAgentStatus) = TeamQAgentStatus.SignedOut Then
            'Delete memberships for agent
            Dim agentDataRows As DataRow()
            ' Detached so each membership Delete does not rework the button states; the Finally
            ' block attaches it again even if Select throws.
            RemoveHandler m_MembershipsBindingSource.CurrentItemChanged, AddressOf m_MembershipsBindingSource_CurrentItemChanged
            Try
                ' Select runs on the whole table, not the filtered binding source, so all
                ' memberships of the agent are found; the GUID is written in "D" form to match the
                ' filter text used in prvSetMembershipsFilter.
                agentDataRows = m_MembershipsDataTable.Select("AgentGUID='" & CType(e.Row.Cells("GUID").Value, System.Guid).ToString("D") & "'")
                For Each agentDataRow As DataRow In agentDataRows
                    agentDataRow.Delete()
                Next

            Finally
                AddHandler m_MembershipsBindingSource.CurrentItemChanged, AddressOf m_MembershipsBindingSource_CurrentItemChanged
            End Try
        Else
            Dim agentId As String = e.Row.Cells("AgentID").Value.ToString
            MessageBox.Show("Agent " & agentId & " is not signed out. Unable to delete.", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ' Cancelling keeps the agent row and its memberships as they were.
            e.Cancel = True
        End If
    End Sub


    ''' <summary>
    ''' Same one-click editing scheme as the agents grid: row header clicks go back to keystroke/F2
    ''' mode, data cell clicks open the editor immediately.
    ''' </summary>
    Private Sub DataGridViewMemberships_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridViewMemberships.CellClick
        With DataGridViewMemberships()
            If e.ColumnIndex = -1 Then
                'Column header clicked
                .EditMode = DataGridViewEditMode.EditOnKeystrokeOrF2
                .EndEdit()
            ElseIf .EditMode <> DataGridViewEditMode.EditOnEnter Then
                'Otherwise, set to edit mode for allowing editing data in one-click
                .EditMode = DataGridViewEditMode.EditOnEnter
                .BeginEdit(True)
            End If
        End With
    End Sub
    Private Sub DataGridViewMemberships_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridViewMemberships.CellEnter
        TeamQTrace.TraceVerbose(String.Format("{0} RC={1},{2}. IsDirty={3}", System.Reflection.MethodBase.GetCurrentMethod().Name, e.RowIndex, e.ColumnIndex, DataGridViewMemberships.IsCurrentCellDirty))
    End Sub
    Private Sub DataGridViewMemberships_CellLeave(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridViewMemberships.CellLeave
        TeamQTrace.TraceVerbose(String.Format("{0} RC={1},{2}", System.Reflection.MethodBase.GetCurrentMethod().Name, e.RowIndex, e.ColumnIndex))
    End Sub
    Private Sub DataGridViewMemberships_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridViewMemberships.CellValueChanged
        TeamQTrace.TraceDebug(System.Reflection.MethodBase.GetCurrentMethod().Name & " Row=" & e.RowIndex.ToString & ", Col=" & e.ColumnIndex.ToString & ", Value=" & DataGridViewMemberships.Rows(e.RowIndex).Cells(e.ColumnIndex).Value.ToString)
        ' Commits the grid edit into the DataTable before the buttons are worked out, as in the
        ' agents grid.
        m_MembershipsBindingSource.EndEdit()
        prvSetButtonStates()
    End Sub
    Private Sub DataGridViewMemberships_CurrentCellDirtyStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridViewMemberships.CurrentCellDirtyStateChanged
        'This event is fired for all cells within the row that is currently being edited
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name & " Dirty=" & DataGridViewMemberships.IsCurrentCellDirty.ToString)
        ' Same split as the agents grid: a dirty cell just enables Accept and Reject, a clean one
        ' triggers the full evaluation.
        If DataGridViewMemberships.IsCurrentCellDirty() Then
            prvEnableAcceptRejectButtons()
        Else
            prvSetButtonStates()
        End If
    End Sub
    Private Sub DataGridViewMemberships_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles DataGridViewMemberships.DataError
        TeamQTrace.TraceEvent(System.Reflection.MethodBase.GetCurrentMethod().Name & " Error=" & e.Exception.Message)
        ' Same handling as in the agents grid: the message appears only when
        ' ClientFormGlobals.StoreComboCellChoice returns False, and an open edit is cancelled
        ' afterwards.
        If Not ClientFormGlobals.StoreComboCellChoice(DataGridViewMemberships, e) Then
            MessageBox.Show(e.Exception.Message & vbCrLf & " (Col " & e.ColumnIndex.ToString & ", Row " & e.RowIndex.ToString & ")", "Data Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
        If DataGridViewMemberships.IsCurrentCellInEditMode Then
            'Cancel edit to avoid triggering cell leave event with possible infinite loop
            DataGridViewMemberships.CancelEdit()
        End If
    End Sub
    ''' <summary>
    ''' Only the TeamID column gets the numeric key filter and a suggestion list; the editor is
    ''' tested as a plain TextBox, so the AutoCompleteTextBoxColumn editor used for TeamID
    ''' qualifies.
    ''' </summary>
    Private Sub DataGridViewMemberships_EditingControlShowing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles DataGridViewMemberships.EditingControlShowing
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name & " Text=" & e.Control.Text)
        If TypeOf e.Control Is TextBox Then
            Dim nTextBox As TextBox = TryCast(e.Control, TextBox)
            'Ensure the KeyDown event handler isn't added more than once
            RemoveHandler CType(nTextBox, TextBox).KeyDown, AddressOf prvNumericTextBoxKeyDownHandler

            Select Case DataGridViewMemberships.CurrentCell.OwningColumn.Name
                Case "TeamID"
                    'Enable capture of keystroke data and populate combobox lookup values
                    AddHandler CType(nTextBox, TextBox).KeyDown, AddressOf prvNumericTextBoxKeyDownHandler
                    Dim nAutoCompleteSource As AutoCompleteStringCollection
                    Dim nDataRow As DataRow
                    Dim nString As String
                    nAutoCompleteSource = New AutoCompleteStringCollection
                    ' Item(1) is TeamID because of the column order in the teams SELECT (GUID,
                    ' TeamID, TeamName).
                    For Each nDataRow In m_TeamsDataTable.Rows
                        nString = nDataRow.Item(1).ToString
                        ' Find searches the binding source, which is filtered to the current
                        ' agent, so the suggestions are only the teams this agent is not yet a
                        ' member of; with three teams 10, 20, 30 and an existing membership in 20,
                        ' the list offers 10 and 30.
                        If m_MembershipsBindingSource.Find("TeamID", nString) = -1 Then
                            'Add team ID to list of values only if one doesn't already exist for the agent
                            nAutoCompleteSource.Add(nString)
                        End If
                    Next
                    With CType(e.Control, TextBox)
                        ' Suggest shows matches in a drop-down without completing the typed text
                        ' in place.
                        .AutoCompleteMode = AutoCompleteMode.Suggest
                        .AutoCompleteSource = AutoCompleteSource.CustomSource
                        .AutoCompleteCustomSource = nAutoCompleteSource
                    End With
            End Select
        End If
    End Sub
    Private Sub DataGridViewMemberships_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DataGridViewMemberships.KeyUp
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name & " " & e.KeyCode.ToString)
        If e.KeyCode = Keys.Escape Then
            prvSetButtonStates()
        End If
    End Sub


    Private Sub m_AgentsBindingSource_CurrentChanged(sender As Object, e As System.EventArgs)
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name)
        ' Mono's grid puts the filtered list's position on its new-row placeholder and starts a
        ' blank membership there; the placeholder is off until prvSetMembershipsFilter is done.
        DataGridViewMemberships.AllowUserToAddRows = False
        ' The filter call turns the new-row placeholder back on, but only when there is a current
        ' agent to attach a new membership to.
        prvSetMembershipsFilter()
        prvSetButtonStates()
    End Sub
    ''' <summary>
    ''' Raised when the current agent row's values change, so the buttons follow edits in that row.
    ''' </summary>
    Private Sub m_AgentsBindingSource_CurrentItemChanged(sender As Object, e As System.EventArgs)
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name)
        prvSetButtonStates()
    End Sub
    ''' <summary>
    ''' Trace only; a deleted row has no current version to read, so its values come from the
    ''' original version.
    ''' </summary>
    Private Sub m_AgentsDataAdapter_RowUpdated(sender As Object, e As SqlClient.SqlRowUpdatedEventArgs) Handles m_AgentsDataAdapter.RowUpdated
        If e.Row.RowState = DataRowState.Deleted Then
            TeamQTrace.TraceEvent(System.Reflection.MethodBase.GetCurrentMethod().Name & " AgentID=" & e.Row.Item("AgentID", DataRowVersion.Original).ToString & " AgentName=" & e.Row.Item("AgentName", DataRowVersion.Original).ToString & " AgentPhone=" & e.Row.Item("AgentPhone", DataRowVersion.Original).ToString & " TransferType=" & e.Row.Item("TransferType", DataRowVersion.Original).ToString & " DialTransferType=" & e.Row.Item("DialTransferType", DataRowVersion.Original).ToString & " State=" & e.Row.RowState.ToString & " HasErrors=" & e.Row.HasErrors.ToString)
        Else
            TeamQTrace.TraceEvent(System.Reflection.MethodBase.GetCurrentMethod().Name & " AgentID=" & e.Row.Item("AgentID").ToString & " AgentName=" & e.Row.Item("AgentName").ToString & " AgentPhone=" & e.Row.Item("AgentPhone").ToString & " TransferType=" & e.Row.Item("TransferType").ToString & " DialTransferType=" & e.Row.Item("DialTransferType").ToString & " State=" & e.Row.RowState.ToString & " HasErrors=" & e.Row.HasErrors.ToString)
        End If
    End Sub
    ''' <summary>
    ''' Copies the row's values into the matching stored procedure's parameters just before the
    ''' adapter runs it; an added row has no original version, hence the different trace for that
    ''' case.
    ''' </summary>
    Private Sub m_AgentsDataAdapter_RowUpdating(sender As Object, e As SqlClient.SqlRowUpdatingEventArgs) Handles m_AgentsDataAdapter.RowUpdating
        'Create the commands necessary for updating the database rows
        '--------------------------------------------------------------------------------
        If e.Row.RowState = DataRowState.Added Then
            TeamQTrace.TraceEvent(System.Reflection.MethodBase.GetCurrentMethod().Name & " AgentID=" & e.Row.Item("AgentID").ToString & " AgentName=" & e.Row.Item("AgentName").ToString & " AgentPhone=" & e.Row.Item("AgentPhone").ToString & " TransferType=" & e.Row.Item("TransferType").ToString & " DialTransferType=" & e.Row.Item("DialTransferType").ToString & " State=" & e.Row.RowState.ToString & " HasErrors=" & e.Row.HasErrors.ToString)
        Else
            TeamQTrace.TraceEvent(System.Reflection.MethodBase.GetCurrentMethod().Name & " AgentID=" & e.Row.Item("AgentID", DataRowVersion.Original).ToString & " AgentName=" & e.Row.Item("AgentName", DataRowVersion.Original).ToString & " AgentPhone=" & e.Row.Item("AgentPhone", DataRowVersion.Original).ToString & " TransferType=" & e.Row.Item("TransferType", DataRowVersion.Original).ToString & " DialTransferType=" & e.Row.Item("DialTransferType", DataRowVersion.Original).ToString & " State=" & e.Row.RowState.ToString & " HasErrors=" & e.Row.HasErrors.ToString)
        End If
        ' When ClientFormGlobals.SkipBlankNewRow returns True for this row, keyed on AgentID, the
        ' method stops before any parameter is set.
        If ClientFormGlobals.SkipBlankNewRow(e, "AgentID") Then Exit Sub
        Select Case e.Row.RowState
            Case DataRowState.Deleted
                With m_AgentsDataAdapter.DeleteCommand
                    ' A deleted row can only be read through its original version, and DeleteAgent
                    ' needs only the GUID.
                    .Parameters("@AgentGuid").Value = e.Row.Item("GUID", DataRowVersion.Original)
                End With
            Case DataRowState.Modified
                With m_AgentsDataAdapter.UpdateCommand
                    ' Rows are matched by GUID rather than AgentID, which is what lets an AgentID
                    ' itself be changed (the sign-out rule for that is kept in ColumnChanging).
                    .Parameters("@AgentGuid").Value = e.Row.Item("GUID")
                    .Parameters("@AgentID").Value = e.Row.Item("AgentID")
                    .Parameters("@AgentName").Value = e.Row.Item("AgentName")
                    .Parameters("@AgentPhone").Value = e.Row.Item("AgentPhone")
                    .Parameters("@TransferType").Value = e.Row.Item("TransferType")
                    .Parameters("@DialTransferType").Value = e.Row.Item("DialTransferType")
                End With
            Case DataRowState.Added
                With m_AgentsDataAdapter.InsertCommand
                    ' The GUID of a new agent is the one generated in TableNewRow, so the database
                    ' row gets the same key the client already uses for its memberships.
                    .Parameters("@AgentGuid").Value = e.Row.Item("GUID")
                    .Parameters("@AgentID").Value = e.Row.Item("AgentID")
                    .Parameters("@AgentName").Value = e.Row.Item("AgentName")
                    .Parameters("@AgentPhone").Value = e.Row.Item("AgentPhone")
                    .Parameters("@TransferType").Value = e.Row.Item("TransferType")
                    .Parameters("@DialTransferType").Value = e.Row.Item("DialTransferType")
                End With
        End Select
    End Sub
    Private Sub m_AgentsDataTable_ColumnChanged(sender As Object, e As DataColumnChangeEventArgs) Handles m_AgentsDataTable.ColumnChanged
        ' A row without an original version is one added since the last load or save.
        If Not e.Row.HasVersion(DataRowVersion.Original) Then
            'New row - show value only
            TeamQTrace.TraceDebug(System.Reflection.MethodBase.GetCurrentMethod().Name & " " & e.Column.ColumnName & " set to " & e.Row(e.Column.Ordinal).ToString)
        Else
            'Existing row - show previous and new value
            TeamQTrace.TraceDebug(System.Reflection.MethodBase.GetCurrentMethod().Name & " " & e.Column.ColumnName & " changed from " & e.Row(e.Column.Ordinal, DataRowVersion.Original).ToString & " to " & e.Row(e.Column.Ordinal).ToString)
        End If
    End Sub
    ''' <summary>
    ''' Validates agent values as they are set, marking the row with RowError instead of throwing,
    ''' so the value is taken and HasErrors then disables Accept and Refresh. Not attached by
    ''' Handles, so TableNewRow can switch it off while filling defaults.
    ''' </summary>
    Private Sub m_AgentsDataTable_ColumnChanging(sender As Object, e As DataColumnChangeEventArgs)
        Dim v_Original As String = String.Empty
        Dim v_Proposed As String = String.Empty
        ' A DBNull proposed value gives an empty string from ToString, so clearing a cell is
        ' caught by the blank check below.
        If e.ProposedValue IsNot Nothing Then v_Proposed = e.ProposedValue.ToString
        If (e.Row.HasVersion(DataRowVersion.Original)) Then
            v_Original = e.Row(e.Column.Ordinal, DataRowVersion.Original).ToString
            TeamQTrace.TraceDebug(System.Reflection.MethodBase.GetCurrentMethod().Name & " " & e.Column.ColumnName & " changing from " & v_Original & " to " & v_Proposed)
        Else
            'New record - value will be defined
            TeamQTrace.TraceDebug(System.Reflection.MethodBase.GetCurrentMethod().Name & " Setting " & e.Column.ColumnName & " to " & v_Proposed)
        End If

        'Make sure AgentID isn't changed to an existing value, 
        'and that it isn't changed to null or blank once it is defined
        If e.Column.ColumnName = "AgentID" Then
            ' Cases are tried in order and the first true one wins. Example: an existing signed-in
            ' agent with AgentID "101" edited to "102" has v_Original "101", v_Proposed "102" and
            ' Status not SignedOut, so it gets the sign-in error; a new row has an empty
            ' v_Original and skips that case.
            Select Case True
                Case String.IsNullOrEmpty(v_Proposed)
                    'An empty value isn't allowed
                    e.Row.RowError = "AgentID cannot be blank"
                Case Not String.IsNullOrEmpty(v_Original) AndAlso Not v_Original.Equals(v_Proposed) AndAlso CType(e.Row.Item("Status"), TeamQAgentStatus) <> TeamQAgentStatus.SignedOut
                    'If changing an AgentID, agent must be signed out
                    e.Row.RowError = String.Format("Cannot change {0} for agent {1} while agent is signed in", "AgentID", v_Original)
                ' The duplicate check passes this row to ClientFormGlobals.OtherRowHolds together
                ' with the agents binding source and the proposed ID.
                Case ClientFormGlobals.OtherRowHolds(m_AgentsBindingSource, "AgentID", v_Proposed, e.Row)
                    'This AgentID already exists
                    e.Row.RowError = "AgentID " & v_Proposed & " already exists"
                Case Else
                    ' ClearErrors removes every error on the row, including one set by an earlier
                    ' edit, so a valid AgentID leaves the row error-free.
                    e.Row.ClearErrors()
            End Select
        ElseIf IsDBNull(e.Row.Item("AgentID")) OrElse String.IsNullOrEmpty(e.Row.Item("AgentID").ToString) Then
            'Reject blank (null) value for AgentID (possible at new record creation)
            e.Row.RowError = "AgentID cannot be blank"
        End If
    End Sub
    ''' <summary>
    ''' Trace only; as in the adapter events, a deleted row is read through its original version.
    ''' </summary>
    Private Sub m_AgentsDataTable_RowChanged(sender As Object, e As DataRowChangeEventArgs) Handles m_AgentsDataTable.RowChanged
        Select Case e.Action
            Case DataRowAction.Delete
                TeamQTrace.TraceDebug(System.Reflection.MethodBase.GetCurrentMethod().Name & " AgentID=" & e.Row.Item("AgentID", DataRowVersion.Original).ToString & " Action=" & e.Action.ToString & " State=" & e.Row.RowState.ToString)
            Case DataRowAction.Add
                TeamQTrace.TraceDebug(System.Reflection.MethodBase.GetCurrentMethod().Name & " AgentID=" & e.Row.Item("AgentID").ToString & " Action=" & e.Action.ToString & " State=" & e.Row.RowState.ToString)
            Case DataRowAction.Change
                TeamQTrace.TraceDebug(System.Reflection.MethodBase.GetCurrentMethod().Name & " AgentID=" & e.Row.Item("AgentID").ToString & " Action=" & e.Action.ToString & " State=" & e.Row.RowState.ToString)
            Case Else 'DataRowAction.Rollback, DataRowAction.Commit, others?
                TeamQTrace.TraceDebug(System.Reflection.MethodBase.GetCurrentMethod().Name & " Action=" & e.Action.ToString & " State=" & e.Row.RowState.ToString)
        End Select
    End Sub
    ''' <summary>
    ''' Fills defaults on a new agent row with validation detached; with it attached, each default
    ''' written while AgentID is still empty would mark the row "AgentID cannot be blank". AgentID
    ''' is left empty for the user to type.
    ''' </summary>
    Private Sub m_AgentsDataTable_TableNewRow(sender As Object, e As DataTableNewRowEventArgs) Handles m_AgentsDataTable.TableNewRow
        TeamQTrace.TraceDebug(System.Reflection.MethodBase.GetCurrentMethod().Name)
        'Initialize any new row values
        RemoveHandler m_AgentsDataTable.ColumnChanging, AddressOf m_AgentsDataTable_ColumnChanging
        ' The GUID is generated on the client; new memberships of this agent copy it from the
        ' current row, and CreateAgent receives it.
        e.Row.Item("GUID") = Guid.NewGuid
        e.Row.Item("AgentName") = "New Agent"
        e.Row.Item("AgentPhone") = ""
        e.Row.Item("TransferType") = TeamQTransferTypes.Supervised
        e.Row.Item("DialTransferType") = TeamQTransferTypes.Supervised
        e.Row.Item("Status") = TeamQAgentStatus.SignedOut
        ' The status start time of a new agent is the local clock at the moment the row is
        ' created.
        e.Row.Item("StatusStartTime") = Convert.ToDateTime(Now)
        AddHandler m_AgentsDataTable.ColumnChanging, AddressOf m_AgentsDataTable_ColumnChanging
    End Sub

    ''' <summary>
    ''' Raised when the current membership row's values change, so the buttons follow edits there.
    ''' </summary>
    Private Sub m_MembershipsBindingSource_CurrentItemChanged(sender As Object, e As System.EventArgs)
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name)
        prvSetButtonStates()
    End Sub
    ''' <summary>
    ''' Trace only; deleted rows are read through their original version.
    ''' </summary>
    Private Sub m_MembershipsDataAdapter_RowUpdated(sender As Object, e As System.Data.SqlClient.SqlRowUpdatedEventArgs) Handles m_MembershipsDataAdapter.RowUpdated
        If e.Row.RowState = DataRowState.Deleted Then
            TeamQTrace.TraceEvent(System.Reflection.MethodBase.GetCurrentMethod().Name & " TeamGUID=" & e.Row.Item("TeamGUID", DataRowVersion.Original).ToString & " AgentGUID=" & e.Row.Item("AgentGUID", DataRowVersion.Original).ToString & " Supervisor=" & e.Row.Item("Supervisor", DataRowVersion.Original).ToString & " ReceiveCalls=" & e.Row.Item("ReceiveCalls", DataRowVersion.Original).ToString & " AllowBusy=" & e.Row.Item("AllowBusy", DataRowVersion.Original).ToString & " AllowPending=" & e.Row.Item("AllowPending", DataRowVersion.Original).ToString & " MakeCalls=" & e.Row.Item("MakeCalls", DataRowVersion.Original).ToString & " CallRecMode=" & e.Row.Item("CallRecMode", DataRowVersion.Original).ToString & " State=" & e.Row.RowState.ToString & " HasErrors=" & e.Row.HasErrors.ToString)
        Else
            TeamQTrace.TraceEvent(System.Reflection.MethodBase.GetCurrentMethod().Name & " TeamGUID=" & e.Row.Item("TeamGUID").ToString & " AgentGUID=" & e.Row.Item("AgentGUID").ToString & " Supervisor=" & e.Row.Item("Supervisor").ToString & " ReceiveCalls=" & e.Row.Item("ReceiveCalls").ToString & " AllowBusy=" & e.Row.Item("AllowBusy").ToString & " AllowPending=" & e.Row.Item("AllowPending").ToString & " MakeCalls=" & e.Row.Item("MakeCalls").ToString & " CallRecMode=" & e.Row.Item("CallRecMode").ToString & " State=" & e.Row.RowState.ToString & " HasErrors=" & e.Row.HasErrors.ToString)
        End If
    End Sub
    ''' <summary>
    ''' Copies membership values into the stored procedure parameters before each row is sent; the
    ''' insert sends no membership GUID, so a new row carries one only after the table is refilled
    ''' from the database.
    ''' </summary>
    Private Sub m_MembershipsDataAdapter_RowUpdating(sender As Object, e As System.Data.SqlClient.SqlRowUpdatingEventArgs) Handles m_MembershipsDataAdapter.RowUpdating
        'Create the commands necessary for updating the database rows
        '--------------------------------------------------------------------------------
        If e.Row.RowState = DataRowState.Added Then
            TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name & " TeamGUID=" & e.Row.Item("TeamGUID").ToString & " AgentGUID=" & e.Row.Item("AgentGUID").ToString & " Supervisor=" & e.Row.Item("Supervisor").ToString & " ReceiveCalls=" & e.Row.Item("ReceiveCalls").ToString & " AllowBusy=" & e.Row.Item("AllowBusy").ToString & " AllowPending=" & e.Row.Item("AllowPending").ToString & " MakeCalls=" & e.Row.Item("MakeCalls").ToString & " CallRecMode=" & e.Row.Item("CallRecMode").ToString & " State=" & e.Row.RowState.ToString & " HasErrors=" & e.Row.HasErrors.ToString)
        Else
            TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name & " TeamGUID=" & e.Row.Item("TeamGUID", DataRowVersion.Original).ToString & " AgentGUID=" & e.Row.Item("AgentGUID", DataRowVersion.Original).ToString & " Supervisor=" & e.Row.Item("Supervisor", DataRowVersion.Original).ToString & " ReceiveCalls=" & e.Row.Item("ReceiveCalls", DataRowVersion.Original).ToString & " AllowBusy=" & e.Row.Item("AllowBusy", DataRowVersion.Original).ToString & " AllowPending=" & e.Row.Item("AllowPending", DataRowVersion.Original).ToString & " MakeCalls=" & e.Row.Item("MakeCalls", DataRowVersion.Original).ToString & " CallRecMode=" & e.Row.Item("CallRecMode", DataRowVersion.Original).ToString & " State=" & e.Row.RowState.ToString & " HasErrors=" & e.Row.HasErrors.ToString)
        End If
        ' When ClientFormGlobals.SkipBlankNewRow returns True for this row, keyed on TeamID, no
        ' parameter is set.
        If ClientFormGlobals.SkipBlankNewRow(e, "TeamID") Then Exit Sub
        Select Case e.Row.RowState
            Case DataRowState.Deleted
                With m_MembershipsDataAdapter.DeleteCommand
                    ' The names here differ in case from the SELECT columns; DataRow lookup by
                    ' name falls back to a case-insensitive match, so "Guid" and "TeamGuid" find
                    ' the loaded columns.
                    .Parameters("@MembershipGuid").Value = e.Row.Item("Guid", DataRowVersion.Original)
                End With
            Case DataRowState.Modified
                With m_MembershipsDataAdapter.UpdateCommand
                    .Parameters("@MembershipGuid").Value = e.Row.Item("Guid")
                    ' TeamGuid is the value ColumnChanging copied from the teams table when the
                    ' TeamID was entered; the TeamID and TeamName columns are never sent.
                    .Parameters("@TeamGuid").Value = e.Row.Item("TeamGuid")
                    .Parameters("@AgentGuid").Value = e.Row.Item("AgentGuid")
                    .Parameters("@Supervisor").Value = e.Row.Item("Supervisor")
                    .Parameters("@ReceiveCalls").Value = e.Row.Item("ReceiveCalls")
                    .Parameters("@AllowBusy").Value = e.Row.Item("AllowBusy")
                    .Parameters("@AllowPending").Value = e.Row.Item("AllowPending")
                    .Parameters("@MakeCalls").Value = e.Row.Item("MakeCalls")
                    .Parameters("@CallRecMode").Value = e.Row.Item("CallRecMode")
                End With
            Case DataRowState.Added
                With m_MembershipsDataAdapter.InsertCommand
                    .Parameters("@TeamGuid").Value = e.Row.Item("TeamGuid")
                    .Parameters("@AgentGuid").Value = e.Row.Item("AgentGuid")
                    ' The flag columns are Boolean in the table and go to Int parameters, so False
                    ' and True reach the procedure as 0 and 1.
                    .Parameters("@Supervisor").Value = e.Row.Item("Supervisor")
                    .Parameters("@ReceiveCalls").Value = e.Row.Item("ReceiveCalls")
                    .Parameters("@AllowBusy").Value = e.Row.Item("AllowBusy")
                    .Parameters("@AllowPending").Value = e.Row.Item("AllowPending")
                    .Parameters("@MakeCalls").Value = e.Row.Item("MakeCalls")
                    .Parameters("@CallRecMode").Value = e.Row.Item("CallRecMode")
                End With
        End Select
    End Sub
    ''' <summary>
    ''' Validates the TeamID of a membership and, when it is valid, fills TeamName and TeamGUID from
    ''' the teams table; other columns are only checked for a blank TeamID on the row.
    ''' </summary>
    Private Sub m_MembershipsDataTable_ColumnChanging(sender As Object, e As DataColumnChangeEventArgs)
        Dim v_Original As String = ""
        Dim v_Proposed As String = ""
        If e.ProposedValue IsNot Nothing Then v_Proposed = e.ProposedValue.ToString

        If (e.Row.HasVersion(DataRowVersion.Original)) Then
            v_Original = e.Row(e.Column.Ordinal, DataRowVersion.Original).ToString
            TeamQTrace.TraceDebug(System.Reflection.MethodBase.GetCurrentMethod().Name & " " & e.Column.ColumnName & " changing from " & v_Original & " to " & v_Proposed)
        Else
            'New record - value will be defined
            TeamQTrace.TraceDebug(System.Reflection.MethodBase.GetCurrentMethod().Name & " Setting " & e.Column.ColumnName & " to " & v_Proposed)
        End If

        If e.Column.ColumnName = "TeamID" Then
            Dim teamDataRows As DataRow()
            ' Example: the agent is already in team "20" and "20" is typed on a new row: it is not
            ' blank, another row holds it, and v_Original is empty, so the duplicate error is set;
            ' typing "20" again on the row that already holds it sets no error.
            If String.IsNullOrEmpty(v_Proposed) Then
                'An empty value isn't allowed
                e.Row.RowError = "TeamID cannot be blank"
            ElseIf ClientFormGlobals.OtherRowHolds(m_MembershipsBindingSource, "TeamID", v_Proposed, e.Row) Then
                'This TeamID already exists for the agent
                If Not v_Proposed = v_Original Then
                    e.Row.RowError = "TeamID " & v_Proposed & " already exists"
                End If
            Else
                'Throw error if the proposed TeamID can't be found in the table of defined teams
                teamDataRows = m_TeamsDataTable.Select(String.Format("{0}='{1}'", "TeamID", v_Proposed.Replace("'", "''")))
                If teamDataRows.Count = 0 Then
                    e.Row.RowError = "TeamID " & v_Proposed & " does not exist"
                Else
                    'Set the related TeamName column
                    e.Row.Item("TeamName") = teamDataRows(0).Item("TeamName")
                    TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name & " TeamName set to '" & e.Row.Item("TeamName").ToString & "'")
                    'Set the related TeamGUID column (used instead of TeamID for the backend database connection)
                    e.Row.Item("TeamGUID") = teamDataRows(0).Item("GUID")
                    TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name & " TeamGUID set to '" & e.Row.Item("TeamGUID").ToString & "'")
                    'Force update of the linked controls to update connected value 
                    'Otherwise the data grid will display a value error when row focus changes from the edited cell
                    m_MembershipsBindingSource.ResetCurrentItem()
                    ' Clears every row error, including the one left by the nested calls above,
                    ' once the TeamID has been accepted.
                    e.Row.ClearErrors()
                End If
            End If
        ElseIf IsDBNull(e.Row.Item("TeamID")) OrElse String.IsNullOrEmpty(e.Row.Item("TeamID").ToString) Then
            ' On a row whose TeamID is still empty, changing any other cell, such as a check box,
            ' marks the row in error.
            e.Row.RowError = "TeamID cannot be blank"
        End If
    End Sub
    ''' <summary>
    ''' Trace only; deleted rows are read through their original version.
    ''' </summary>
    Private Sub m_MembershipsDataTable_RowChanged(sender As Object, e As DataRowChangeEventArgs) Handles m_MembershipsDataTable.RowChanged
        Select Case e.Action
            Case DataRowAction.Delete
                TeamQTrace.TraceDebug(System.Reflection.MethodBase.GetCurrentMethod().Name & " TeamGUID=" & e.Row.Item("TeamGUID", DataRowVersion.Original).ToString & " AgentGUID=" & e.Row.Item("AgentGUID", DataRowVersion.Original).ToString & " Action=" & e.Action.ToString & " State=" & e.Row.RowState.ToString)
            Case DataRowAction.Add
                TeamQTrace.TraceDebug(System.Reflection.MethodBase.GetCurrentMethod().Name & " TeamGUID=" & e.Row.Item("TeamGUID").ToString & " AgentGUID=" & e.Row.Item("AgentGUID").ToString & " Action=" & e.Action.ToString & " State=" & e.Row.RowState.ToString)
            Case DataRowAction.Change
                TeamQTrace.TraceDebug(System.Reflection.MethodBase.GetCurrentMethod().Name & " TeamGUID=" & e.Row.Item("TeamGUID").ToString & " AgentGUID=" & e.Row.Item("AgentGUID").ToString & " Action=" & e.Action.ToString & " State=" & e.Row.RowState.ToString)
            Case Else 'DataRowAction.Rollback, DataRowAction.Commit, others?
                TeamQTrace.TraceDebug(System.Reflection.MethodBase.GetCurrentMethod().Name & " Action=" & e.Action.ToString & " State=" & e.Row.RowState.ToString)
        End Select
    End Sub
    ''' <summary>
    ''' Fills defaults on a new membership with validation detached, so the writes below do not mark
    ''' the still-empty TeamID row in error.
    ''' </summary>
    Private Sub m_MembershipsDataTable_TableNewRow(sender As Object, e As DataTableNewRowEventArgs) Handles m_MembershipsDataTable.TableNewRow
        TeamQTrace.TraceDebug(System.Reflection.MethodBase.GetCurrentMethod().Name)
        'Initialize any new row values
        RemoveHandler m_MembershipsDataTable.ColumnChanging, AddressOf m_MembershipsDataTable_ColumnChanging
        ' Ties the new membership to the agent selected in the agents grid;
        ' prvSetMembershipsFilter only offers the new-row placeholder when an agent is current.
        e.Row.Item("AgentGUID") = CType(m_AgentsBindingSource.Current, DataRowView).Row.Item("GUID")
        ' Flags are stored as 0/1 integers, matching the check box TrueValue/FalseValue and the
        ' Int parameters of CreateMembership.
        ' The Boolean columns take them as False and True.
        e.Row.Item("Supervisor") = 0
        e.Row.Item("ReceiveCalls") = 0
        e.Row.Item("AllowBusy") = 1
        e.Row.Item("AllowPending") = 1
        e.Row.Item("MakeCalls") = 0
        ' New memberships start in the Team call recording mode, the first entry in the recording
        ' mode list.
        e.Row.Item("CallRecMode") = TeamQCallRecordingModes.Team
        AddHandler m_MembershipsDataTable.ColumnChanging, AddressOf m_MembershipsDataTable_ColumnChanging
        ' Reapplies the filter for the current agent, whose GUID the new row has just been given.
        prvSetMembershipsFilter()
    End Sub


    ''' <summary>
    ''' Agents are saved before memberships, so a membership of a newly added agent is sent after
    ''' that agent's CreateAgent call.
    ''' </summary>
    Private Sub prvAcceptDataChanges()
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name)
        'Save any Agents and associated Memberships data changes back to database
        prvSaveAgentsData()
        prvSaveMembershipsData()
        'Only refresh data if it is saved successfully
        If Not m_AgentsFormDataSet.HasErrors Then prvRefreshGrids()
        prvSetButtonStates()
        ' prvSetButtonStates leaves the label empty only when nothing is pending, so "Database
        ' changes saved" appears after a clean save, while a failed save keeps "Data error
        ' encountered".
        If Me.ToolStripStatusLabel.Text.Length = 0 Then
            'Indicate to user what happened (unless a useful message is already set)
            Me.ToolStripStatusLabel.Text = "Database changes saved"
        End If
    End Sub
    ''' <summary>
    ''' Used while a cell is dirty; errors are not considered until the full evaluation runs.
    ''' </summary>
    Private Sub prvEnableAcceptRejectButtons()
        ButtonAccept.Enabled = True
        ButtonReject.Enabled = True
    End Sub
    ''' <summary>
    ''' Reads a four-part version from the GetAssemblyVersion stored procedure through four Int
    ''' output parameters. Any failure, such as a refused connection, a missing procedure or a
    ''' DBNull output, is traced and the function returns Nothing.
    ''' </summary>
    Private Function prvGetSqlAssemblyVersion() As Version
        Dim v_Version As Version = Nothing

        Try
            TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name)
            Using v_Connection As SqlClient.SqlConnection = New SqlClient.SqlConnection(m_ConnectionString)
                v_Connection.Open()
                Try
                    Dim v_Major As Integer
                    Dim v_Minor As Integer
                    Dim v_Build As Integer
                    Dim v_Revision As Integer
                    Dim v_SqlCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand
                    'Define the stored procedure command and parameters
                    With v_SqlCommand
                        .CommandType = CommandType.StoredProcedure
                        .CommandText = "GetAssemblyVersion"
                        .Parameters.Add(New SqlClient.SqlParameter("@OutMajor", SqlDbType.Int)).Direction = ParameterDirection.Output
                        .Parameters.Add(New SqlClient.SqlParameter("@OutMinor", SqlDbType.Int)).Direction = ParameterDirection.Output
                        .Parameters.Add(New SqlClient.SqlParameter("@OutBuild", SqlDbType.Int)).Direction = ParameterDirection.Output
                        .Parameters.Add(New SqlClient.SqlParameter("@OutRevision", SqlDbType.Int)).Direction = ParameterDirection.Output
                        .Connection = v_Connection
                    End With
                    'Execute the stored procedure and get the returned values
                    With v_SqlCommand
                        .ExecuteNonQuery()
                        v_Major = CType(.Parameters("@OutMajor").Value, Integer)
                        v_Minor = CType(.Parameters("@OutMinor").Value, Integer)
                        v_Build = CType(.Parameters("@OutBuild").Value, Integer)
                        v_Revision = CType(.Parameters("@OutRevision").Value, Integer)
                        ' Outputs 2, 0, 3 and 4 give Version 2.0.3.4.
                        v_Version = New Version(v_Major, v_Minor, v_Build, v_Revision)
                        TeamQTrace.TraceDebug(String.Format("{0} Version={1}", System.Reflection.MethodBase.GetCurrentMethod().Name, v_Version))
                    End With
                Finally
                    If (v_Connection.State <> ConnectionState.Closed) Then
                        v_Connection.Close()
                    End If
                End Try
            End Using
        Catch ex As Exception
            TeamQTrace.TraceError(String.Format("{0} {1}", System.Reflection.MethodBase.GetCurrentMethod().Name, ex.Message), -1)
        End Try
        Return v_Version
    End Function
    ''' <summary>
    ''' Builds the agents adapter with stored procedure commands, loads the agents table, binds it
    ''' through m_AgentsBindingSource, and defines the grid columns; the column names set here are
    ''' the names other handlers use to find cells.
    ''' </summary>
    Private Sub prvInitializeAgentsGrid()
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name)

        Dim v_IdColumn As DataGridViewTextBoxColumn
        Dim v_NameColumn As DataGridViewTextBoxColumn
        Dim v_PhoneColumn As DataGridViewTextBoxColumn
        Dim v_TransferColumn As DataGridViewComboBoxColumn
        Dim v_DialTransferColumn As DataGridViewComboBoxColumn
        Dim v_StatusColumn As DataGridViewTextBoxColumn
        Dim v_GuidColumn As DataGridViewTextBoxColumn
        Dim v_DialTransferTypes As ArrayList
        Dim v_TransferTypes As ArrayList
        Dim v_SqlCommandBuilder As SqlCommandBuilder
        Dim v_SqlCommand As String

        ' Guid.Empty selects every agent; otherwise only agents sharing at least one team in which
        ' the supervisor has Supervisor = 1.
        If m_SupervisorGUID = Nothing Then
            'Define the SQL command used to retrieve the data for the agents grid
            'This data set does not include the db-generated columns
            v_SqlCommand = "SELECT GUID, AgentID, AgentName, AgentPhone, TransferType, ISNULL(DialTransferType,2) AS DialTransferType, Status, StatusStartTime, ConnectedCallGUID FROM Agents ORDER BY AgentID;"
        Else
            ' The second Memberships join finds the supervisor's teams and the first finds all
            ' agents in them; GROUP BY keeps one row per agent, so an agent in two of those teams
            ' is listed once instead of twice.
            v_SqlCommand = "SELECT Agents.GUID, Agents.AgentID, Agents.AgentName, Agents.AgentPhone, Agents.TransferType, ISNULL(Agents.DialTransferType,2) AS DialTransferType, Agents.Status, Agents.StatusStartTime, Agents.ConnectedCallGUID " & _
                "FROM Agents INNER JOIN Memberships AS Memberships_1 ON Agents.GUID = Memberships_1.AgentGUID INNER JOIN Memberships ON Memberships_1.TeamGUID = Memberships.TeamGUID " & _
                "WHERE (Memberships.Supervisor = 1) AND (Memberships.AgentGUID = '" & m_SupervisorGUID.ToString("D") & "') " & _
                "GROUP BY Agents.GUID, Agents.AgentID, Agents.AgentName, Agents.AgentPhone, Agents.TransferType, Agents.DialTransferType, Agents.Status, Agents.StatusStartTime, Agents.ConnectedCallGUID " & _
                "ORDER BY Agents.AgentID;"
        End If

        'Initialize a SQL data adapter for the agents table
        '-----------------------------------------------------
        m_AgentsDataAdapter = New SqlDataAdapter(v_SqlCommand, m_ConnectionString)
        'Create a SQL command builder object for the data adapter 
        'This automatically defines well-structured select, insert, update, and delete commands
        v_SqlCommandBuilder = New SqlCommandBuilder(m_AgentsDataAdapter)
        'Define customized delete command 
        '   - Uses selected row values (only the GUID is used)
        With m_AgentsDataAdapter
            ' The builder's generated commands are replaced by stored procedure calls, each on the
            ' select command's connection, which the adapter opens and closes around Fill and
            ' Update.
            .DeleteCommand = New SqlCommand
            .DeleteCommand.Connection = .SelectCommand.Connection
            With .DeleteCommand
                .CommandText = "DeleteAgent"
                .CommandType = CommandType.StoredProcedure
                ' Each procedure's return code is received in @RETURN_VALUE.
                .Parameters.Add(New SqlParameter("@RETURN_VALUE", SqlDbType.Int)).Direction = ParameterDirection.ReturnValue
                .Parameters.Add(New SqlParameter("@AgentGuid", SqlDbType.UniqueIdentifier)).Direction = ParameterDirection.Input
            End With
            'Define customized insert command
            '   - Passes new row values to the CreateAgent stored procedure
            .InsertCommand = New SqlCommand
            .InsertCommand.Connection = .SelectCommand.Connection
            With .InsertCommand
                ' The values for these parameters are copied from the row in
                ' m_AgentsDataAdapter_RowUpdating, by the same parameter names.
                .CommandText = "CreateAgent"
                .CommandType = CommandType.StoredProcedure
                .Parameters.Add(New SqlParameter("@RETURN_VALUE", SqlDbType.Int)).Direction = ParameterDirection.ReturnValue
                .Parameters.Add(New SqlParameter("@AgentGuid", SqlDbType.UniqueIdentifier)).Direction = ParameterDirection.Input
                .Parameters.Add(New SqlParameter("@AgentID", SqlDbType.NVarChar)).Direction = ParameterDirection.Input
                .Parameters.Add(New SqlParameter("@AgentName", SqlDbType.NVarChar)).Direction = ParameterDirection.Input
                .Parameters.Add(New SqlParameter("@AgentPhone", SqlDbType.NVarChar)).Direction = ParameterDirection.Input
                .Parameters.Add(New SqlParameter("@TransferType", SqlDbType.Int)).Direction = ParameterDirection.Input
                .Parameters.Add(New SqlParameter("@DialTransferType", SqlDbType.Int)).Direction = ParameterDirection.Input
            End With
            'Define customized update command
            '   - Uses values from the edited row
            .UpdateCommand = New SqlCommand
            .UpdateCommand.Connection = .SelectCommand.Connection
            With .UpdateCommand
                .CommandText = "UpdateAgent"
                .CommandType = CommandType.StoredProcedure
                .Parameters.Add(New SqlParameter("@RETURN_VALUE", SqlDbType.Int)).Direction = ParameterDirection.ReturnValue
                .Parameters.Add(New SqlParameter("@AgentGuid", SqlDbType.UniqueIdentifier)).Direction = ParameterDirection.Input
                .Parameters.Add(New SqlParameter("@AgentID", SqlDbType.NVarChar)).Direction = ParameterDirection.Input
                .Parameters.Add(New SqlParameter("@AgentName", SqlDbType.NVarChar)).Direction = ParameterDirection.Input
                .Parameters.Add(New SqlParameter("@AgentPhone", SqlDbType.NVarChar)).Direction = ParameterDirection.Input
                .Parameters.Add(New SqlParameter("@TransferType", SqlDbType.Int)).Direction = ParameterDirection.Input
                .Parameters.Add(New SqlParameter("@DialTransferType", SqlDbType.Int)).Direction = ParameterDirection.Input
            End With
        End With

        'Initialize agents table
        '-----------------------------------------------------
        'Fill the data adapter with a new data table
        m_AgentsDataTable = New DataTable
        ClientFormGlobals.IgnoreUnchangedEdits(m_AgentsDataTable)
        ' The table is empty, so Fill creates its columns from the SELECT.
        m_AgentsDataAdapter.Fill(m_AgentsDataTable)

        'Initialize agents binding source
        '-----------------------------------------------------
        'Define the binding source and it's properties
        m_AgentsBindingSource = New BindingSource
        m_AgentsBindingSource.DataSource = m_AgentsDataTable
        'Refresh memberships based on agent
        AddHandler m_AgentsBindingSource.CurrentChanged, AddressOf m_AgentsBindingSource_CurrentChanged
        ' Attached by AddHandler rather than Handles so the save, reject and refresh code can
        ' detach both handlers while it changes many rows at once.
        AddHandler m_AgentsBindingSource.CurrentItemChanged, AddressOf m_AgentsBindingSource_CurrentItemChanged
        'Enforce correct values (or generate suitable error) before a column is changed
        AddHandler m_AgentsDataTable.ColumnChanging, AddressOf m_AgentsDataTable_ColumnChanging


        'Initialize agents grid
        '-----------------------------------------------------
        'Define the columns for the data grid
        v_IdColumn = New DataGridViewTextBoxColumn
        ' The Name set on each column is what the handlers use to look cells up ("AgentID",
        ' "Status", "GUID", the two transfer names), so renaming a column means changing those
        ' lookups too.
        With v_IdColumn
            .Name = "AgentID"
            .HeaderText = .Name
            .DataPropertyName = .Name
            .AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
            .FillWeight = 40.0
            .MinimumWidth = 50
            .ValueType = GetType(String)
            .ToolTipText = "Agent ID number"
        End With
        v_NameColumn = New DataGridViewTextBoxColumn
        With v_NameColumn
            .Name = "AgentName"
            .HeaderText = "Name"
            .DataPropertyName = .Name
            .AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
            .FillWeight = 60.0
            .MinimumWidth = 50
            .ToolTipText = "Agent name"
        End With
        'Phone number column (read-only)
        v_PhoneColumn = New DataGridViewTextBoxColumn
        With v_PhoneColumn
            .Name = "AgentPhone"
            .HeaderText = "Phone"
            .DataPropertyName = .Name
            ' The phone number is shown but cannot be edited in this grid.
            .ReadOnly = True
            .DefaultCellStyle.BackColor = Color.WhiteSmoke
            .DefaultCellStyle.SelectionBackColor = Color.FromKnownColor(KnownColor.InactiveCaption)
            .DefaultCellStyle.SelectionForeColor = Color.FromKnownColor(KnownColor.InactiveCaptionText)
            .ToolTipText = "Agent telephone number (read-only)"
        End With
        'The transfer method determines how calls are are transferred to an agent
        v_TransferTypes = New ArrayList
        ' Join is listed as "Join*" when joined transfers are disabled, matching the red warning
        ' drawn by CellPainting; each combo column gets its own list object.
        With v_TransferTypes
            .Add(New ClientFormGlobals.ComboBoxListItem("Blind", TeamQTransferTypes.Blind))
            .Add(New ClientFormGlobals.ComboBoxListItem("Monitored", TeamQTransferTypes.Monitored))
            .Add(New ClientFormGlobals.ComboBoxListItem("Supervised", TeamQTransferTypes.Supervised))
            If m_systemSettings.CallJoinEnabled Then
                .Add(New ClientFormGlobals.ComboBoxListItem("Join", TeamQTransferTypes.Join))
            Else
                .Add(New ClientFormGlobals.ComboBoxListItem("Join*", TeamQTransferTypes.Join))
            End If
        End With
        ' DisplayMember shows the item name while ValueMember stores the item Id in the table
        ' column.
        v_TransferColumn = New DataGridViewComboBoxColumn
        With v_TransferColumn
            .Name = "TransferType"
            .HeaderText = "Transfer"
            .DataPropertyName = .Name
            .DataSource = v_TransferTypes
            .DisplayMember = "Name"
            .ValueMember = "Id"
            .ToolTipText = "Type of transfer used for transferring calls to the agent."
        End With
        'The DialTransfer setting is used when an agent initiates a callback using the Dial button (within the Make Call Dialog)
        v_DialTransferTypes = New ArrayList
        With v_DialTransferTypes
            .Add(New ClientFormGlobals.ComboBoxListItem("Blind", TeamQTransferTypes.Blind))
            .Add(New ClientFormGlobals.ComboBoxListItem("Monitored", TeamQTransferTypes.Monitored))
            .Add(New ClientFormGlobals.ComboBoxListItem("Supervised", TeamQTransferTypes.Supervised))
            If m_systemSettings.CallJoinEnabled Then
                .Add(New ClientFormGlobals.ComboBoxListItem("Join", TeamQTransferTypes.Join))
            Else
                .Add(New ClientFormGlobals.ComboBoxListItem("Join*", TeamQTransferTypes.Join))
            End If
        End With
        v_DialTransferColumn = New DataGridViewComboBoxColumn
        With v_DialTransferColumn
            .Name = "DialTransferType"
            .HeaderText = "DialTransfer"
            .DataPropertyName = .Name
            .DataSource = v_DialTransferTypes
            .DisplayMember = "Name"
            .ValueMember = "Id"
            ' The dial transfer column is shown only when click-to-call is enabled in the system
            ' settings.
            .Visible = m_systemSettings.ClickToCallEnabled
            .ToolTipText = "Type of transfer used when agents initiate a callback using the Dial button within the Make Call Dialog."
        End With
        'Status column (hidden)
        v_StatusColumn = New DataGridViewTextBoxColumn
        ' Hidden but required: UserDeletingRow and ColumnChanging read the status to refuse
        ' deletes and AgentID changes for agents who are not signed out.
        With v_StatusColumn
            .Name = "Status"
            .DataPropertyName = .Name
            .HeaderText = .Name
            .Visible = False
        End With
        'GUID column (hidden)
        v_GuidColumn = New DataGridViewTextBoxColumn
        ' Hidden but required: prvRefreshGrids finds the previously selected agent by matching
        ' this cell's text.
        With v_GuidColumn
            .Name = "GUID"
            .HeaderText = .Name
            .DataPropertyName = .Name
            .ValueType = GetType(Guid)
            .Visible = False
        End With

        'Define the data grid properties
        With Me.DataGridViewAgents()
            .AllowUserToResizeRows = False
            .AutoGenerateColumns = False
            .BorderStyle = BorderStyle.Fixed3D
            .EditMode = DataGridViewEditMode.EditOnKeystrokeOrF2
            ' A supervisor cannot add or delete agents in this grid, only edit the agents listed.
            If m_SupervisorGUID <> Nothing Then
                'Supervisor was passed in
                .AllowUserToAddRows = False
                .AllowUserToDeleteRows = False
            End If
            ' The order of these Add calls is the display order of the columns.
            .Columns.Add(v_IdColumn)
            .Columns.Add(v_NameColumn)
            .Columns.Add(v_PhoneColumn)
            .Columns.Add(v_TransferColumn)
            .Columns.Add(v_DialTransferColumn)
            .Columns.Add(v_StatusColumn)
            .Columns.Add(v_GuidColumn)
            .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells
        End With

        'Set grid data source to binding source
        DataGridViewAgents.DataSource = m_AgentsBindingSource
        ClientFormGlobals.KeepOneNewRow(DataGridViewAgents, AddressOf prvSetButtonStates)
        ClientFormGlobals.KeepComboCellValues(DataGridViewAgents)

    End Sub
    ''' <summary>
    ''' Loads the teams lookup; supervisor mode keeps only teams where that agent is a supervisor,
    ''' so TeamIDs outside them fail validation and are not suggested.
    ''' </summary>
    Private Sub prvInitializeTeamsDataTable()
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name)

        Dim v_SqlCommand As String

        If m_SupervisorGUID = Nothing Then
            'Define the SQL command used to retrieve the data for the team names lookup
            v_SqlCommand = "SELECT GUID, TeamID, TeamName FROM Teams;"
        Else
            v_SqlCommand = "SELECT Teams.GUID, Teams.TeamID, Teams.TeamName " & _
                "FROM Teams INNER JOIN Memberships ON Teams.GUID = Memberships.TeamGUID " & _
                "WHERE (Memberships.Supervisor = 1) AND (Memberships.AgentGUID = '" & m_SupervisorGUID.ToString("D") & "') " & _
                "ORDER BY Teams.TeamID;"
        End If

        'Initialize a SQL data adapter for the teams table
        m_TeamsDataAdapter = New SqlDataAdapter(v_SqlCommand, m_ConnectionString)
        m_TeamsDataTable = New DataTable
        m_TeamsDataAdapter.Fill(m_TeamsDataTable)
    End Sub
    ''' <summary>
    ''' Builds the memberships adapter, table, binding source and grid; admin mode loads every
    ''' membership, supervisor mode loads all memberships, of any agent, in the supervised teams.
    ''' TeamID and TeamName come from the joined Teams table and are shown only.
    ''' </summary>
    Private Sub prvInitializeMembershipsGrid()
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name)

        Dim v_TeamIDColumn As AutoCompleteTextBoxColumn
        Dim v_TeamNameColumn As DataGridViewTextBoxColumn
        Dim v_SupervisorColumn As DataGridViewCheckBoxColumn
        Dim v_ReceiveCallsColumn As DataGridViewCheckBoxColumn
        Dim v_AllowBusyColumn As DataGridViewCheckBoxColumn
        Dim v_AllowPendingColumn As DataGridViewCheckBoxColumn
        Dim v_MakeCallsColumn As DataGridViewCheckBoxColumn
        Dim v_CallRecModeColumn As DataGridViewComboBoxColumn
        Dim v_GuidColumn As DataGridViewTextBoxColumn
        Dim v_CallRecModes As ArrayList
        Dim v_SqlCommandBuilder As SqlCommandBuilder
        Dim v_SqlCommand As String

        If m_SupervisorGUID = Nothing Then
            'Define the SQL command used to retrieve the data for the admin mode grid
            'This data set does not include the db-generated columns
            v_SqlCommand = "SELECT Memberships.GUID, Memberships.TeamGUID, Memberships.AgentGUID, Teams.TeamID, Teams.TeamName, Memberships.Supervisor, Memberships.ReceiveCalls, Memberships.AllowBusy, Memberships.AllowPending, Memberships.MakeCalls, ISNULL(Memberships.CallRecMode, 0) AS CallRecMode " & _
                "FROM Memberships INNER JOIN Teams ON Memberships.TeamGUID = Teams.GUID " & _
                "ORDER BY Teams.TeamID;"
        Else
            v_SqlCommand = "SELECT Memberships.GUID, Memberships.TeamGUID, Memberships.AgentGUID, Teams.TeamID, Teams.TeamName, Memberships.Supervisor, Memberships.ReceiveCalls, Memberships.AllowBusy, Memberships.AllowPending, Memberships.MakeCalls, ISNULL(Memberships.CallRecMode, 0) AS CallRecMode " & _
                "FROM Memberships INNER JOIN Teams ON Memberships.TeamGUID = Teams.GUID " & _
                "WHERE (Memberships.TeamGUID IN (SELECT TeamGUID FROM Memberships WHERE (Supervisor = 1) AND (AgentGUID = '" & m_SupervisorGUID.ToString("D") & "'))) " & _
                "ORDER BY Teams.TeamID;"
        End If

        'Initialize a SQL data adapter, and table for the team memberships table
        '-----------------------------------------------------------------------
        m_MembershipsDataAdapter = New SqlDataAdapter(v_SqlCommand, m_ConnectionString)
        'Create a SQL command builder object for the data adapter 
        'This automatically defines well-structured select, insert, update, and delete commands
        v_SqlCommandBuilder = New SqlCommandBuilder(m_MembershipsDataAdapter)
        'Define customized delete command (using selected row values and stored procedure)
        With m_MembershipsDataAdapter
            ' As for agents, the builder's commands are replaced by stored procedures on the
            ' select command's connection.
            .DeleteCommand = New SqlCommand
            .DeleteCommand.Connection = .SelectCommand.Connection
            With .DeleteCommand
                .CommandText = "DeleteMembership"
                .CommandType = CommandType.StoredProcedure
                .Parameters.Add(New SqlParameter("@RETURN_VALUE", SqlDbType.Int)).Direction = ParameterDirection.ReturnValue
                .Parameters.Add(New SqlParameter("@MembershipGuid", SqlDbType.UniqueIdentifier)).Direction = ParameterDirection.Input
            End With
            'Define customized insert command (using current row values and stored procedure)
            .InsertCommand = New SqlCommand
            .InsertCommand.Connection = .SelectCommand.Connection
            With .InsertCommand
                .CommandText = "CreateMembership"
                .CommandType = CommandType.StoredProcedure
                .Parameters.Add(New SqlParameter("@RETURN_VALUE", SqlDbType.Int)).Direction = ParameterDirection.ReturnValue
                .Parameters.Add(New SqlParameter("@TeamGuid", SqlDbType.UniqueIdentifier)).Direction = ParameterDirection.Input
                .Parameters.Add(New SqlParameter("@AgentGuid", SqlDbType.UniqueIdentifier)).Direction = ParameterDirection.Input
                .Parameters.Add(New SqlParameter("@Supervisor", SqlDbType.Int)).Direction = ParameterDirection.Input
                .Parameters.Add(New SqlParameter("@ReceiveCalls", SqlDbType.Int)).Direction = ParameterDirection.Input
                .Parameters.Add(New SqlParameter("@AllowBusy", SqlDbType.Int)).Direction = ParameterDirection.Input
                .Parameters.Add(New SqlParameter("@AllowPending", SqlDbType.Int)).Direction = ParameterDirection.Input
                .Parameters.Add(New SqlParameter("@MakeCalls", SqlDbType.Int)).Direction = ParameterDirection.Input
                .Parameters.Add(New SqlParameter("@CallRecMode", SqlDbType.Int)).Direction = ParameterDirection.Input
            End With
            'Define customized update command
            '   - Uses values from the edited row
            .UpdateCommand = New SqlCommand
            .UpdateCommand.Connection = .SelectCommand.Connection
            With .UpdateCommand
                .CommandText = "UpdateMembership"
                .CommandType = CommandType.StoredProcedure
                .Parameters.Add(New SqlParameter("@RETURN_VALUE", SqlDbType.Int)).Direction = ParameterDirection.ReturnValue
                .Parameters.Add(New SqlParameter("@MembershipGuid", SqlDbType.UniqueIdentifier)).Direction = ParameterDirection.Input
                .Parameters.Add(New SqlParameter("@TeamGuid", SqlDbType.UniqueIdentifier)).Direction = ParameterDirection.Input
                .Parameters.Add(New SqlParameter("@AgentGuid", SqlDbType.UniqueIdentifier)).Direction = ParameterDirection.Input
                .Parameters.Add(New SqlParameter("@Supervisor", SqlDbType.Int)).Direction = ParameterDirection.Input
                .Parameters.Add(New SqlParameter("@ReceiveCalls", SqlDbType.Int)).Direction = ParameterDirection.Input
                .Parameters.Add(New SqlParameter("@AllowBusy", SqlDbType.Int)).Direction = ParameterDirection.Input
                .Parameters.Add(New SqlParameter("@AllowPending", SqlDbType.Int)).Direction = ParameterDirection.Input
                .Parameters.Add(New SqlParameter("@MakeCalls", SqlDbType.Int)).Direction = ParameterDirection.Input
                .Parameters.Add(New SqlParameter("@CallRecMode", SqlDbType.Int)).Direction = ParameterDirection.Input
            End With
        End With

        'Initialize memberships table
        '-----------------------------------------------------
        'Fill the data adapter with a new data table
        m_MembershipsDataTable = New DataTable
        ClientFormGlobals.IgnoreUnchangedEdits(m_MembershipsDataTable)
        ' The 0/1 flags are read into Boolean columns, the value Mono's check box cell shows and
        ' keeps (it reads 1 as unchecked and writes 0 back); the Int parameters send them as 0/1.
        For Each v_Flag As String In {"Supervisor", "ReceiveCalls", "AllowBusy", "AllowPending", "MakeCalls"}
            ' Fill reuses columns that already exist by name, so these five keep the Boolean type
            ' while the other columns are created from the query.
            m_MembershipsDataTable.Columns.Add(v_Flag, GetType(Boolean))
        Next
        m_MembershipsDataAdapter.Fill(m_MembershipsDataTable)

        'Initialize memberships binding source
        '-----------------------------------------------------
        'Define the binding source and it's properties
        m_MembershipsBindingSource = New BindingSource
        m_MembershipsBindingSource.DataSource = m_MembershipsDataTable
        ' Only CurrentItemChanged is handled; moving between membership rows drives nothing else
        ' on the form.
        AddHandler m_MembershipsBindingSource.CurrentItemChanged, AddressOf m_MembershipsBindingSource_CurrentItemChanged
        'Enforce correct values (or generate suitable error) before a column is changed
        AddHandler m_MembershipsDataTable.ColumnChanging, AddressOf m_MembershipsDataTable_ColumnChanging

        'Initialize memberships grid
        '-----------------------------------------------------
        'Define the columns for the data grid
        'Team ID column
        v_TeamIDColumn = New AutoCompleteTextBoxColumn
        ' An AutoCompleteTextBoxColumn, so its editor is a TextBox that EditingControlShowing can
        ' give the team suggestion list.
        With v_TeamIDColumn
            .Name = "TeamID"
            .HeaderText = .Name
            .DataPropertyName = .Name
            .AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
            .FillWeight = 40.0
            .MinimumWidth = 50
            .ValueType = GetType(String)
            .ToolTipText = "Team ID number"
        End With
        'Team name column (read-only, and provides team name values that correspond to selected team ID's)
        v_TeamNameColumn = New DataGridViewTextBoxColumn
        With v_TeamNameColumn
            .Name = "TeamName"
            .HeaderText = .Name
            .DataPropertyName = .Name
            .AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
            .FillWeight = 60.0
            .MinimumWidth = 50
            .DefaultCellStyle.BackColor = Color.WhiteSmoke
            .DefaultCellStyle.SelectionBackColor = Color.FromKnownColor(KnownColor.InactiveCaption)
            .DefaultCellStyle.SelectionForeColor = Color.FromKnownColor(KnownColor.InactiveCaptionText)
            ' Filled from the teams table when a valid TeamID is entered, so it is not editable.
            .ReadOnly = True
            .ToolTipText = "Team name (read-only)"
        End With
        'Edit supervisor status column (aka checkbox)
        'If a supervisor, the agent may see and alter membership rows for teams linked to the supervisor
        v_SupervisorColumn = New DataGridViewCheckBoxColumn
        With v_SupervisorColumn
            .Name = "Supervisor"
            .HeaderText = .Name
            .DataPropertyName = .Name
            ' The check boxes map to 0 and 1 because the columns hold integers and the save
            ' parameters are Int.
            ' The columns are Boolean here; the database holds the integers.
            .FalseValue = 0
            .TrueValue = 1
            ' In supervisor mode the supervisor flag is shown but cannot be changed.
            If m_SupervisorGUID <> Nothing Then
                'Supervisor was passed in
                .ReadOnly = True
                .DefaultCellStyle.BackColor = Color.WhiteSmoke
                .DefaultCellStyle.SelectionBackColor = Color.FromKnownColor(KnownColor.InactiveCaption)
                .DefaultCellStyle.SelectionForeColor = Color.FromKnownColor(KnownColor.InactiveCaptionText)
            End If
            .ToolTipText = "Whether the agent is a supervisor for the team."
        End With
        'Edit ReceiveCalls column (aka checkbox)
        v_ReceiveCallsColumn = New DataGridViewCheckBoxColumn
        With v_ReceiveCallsColumn
            .Name = "ReceiveCalls"
            .HeaderText = .Name
            .DataPropertyName = .Name
            .FalseValue = 0
            .TrueValue = 1
            .ToolTipText = "Whether the agent is allowed to receive calls for the team."
        End With
        'Edit MakeCalls column (aka checkbox)
        v_MakeCallsColumn = New DataGridViewCheckBoxColumn
        With v_MakeCallsColumn
            .Name = "MakeCalls"
            .HeaderText = .Name
            .DataPropertyName = .Name
            .FalseValue = 0
            .TrueValue = 1
            .ToolTipText = "Whether the agent is allowed to make callbacks for the team."
        End With
        'Edit AllowBusy column (aka checkbox)
        v_AllowBusyColumn = New DataGridViewCheckBoxColumn
        With v_AllowBusyColumn
            .Name = "AllowBusy"
            .HeaderText = .Name
            .DataPropertyName = .Name
            .FalseValue = 0
            .TrueValue = 1
            .ToolTipText = "Whether the agent is allowed to enter Busy status."
        End With
        'Edit AllowPending column (aka checkbox)
        v_AllowPendingColumn = New DataGridViewCheckBoxColumn
        With v_AllowPendingColumn
            .Name = "AllowPending"
            .HeaderText = .Name
            .DataPropertyName = .Name
            .FalseValue = 0
            .TrueValue = 1
            .ToolTipText = "Whether an agent in a push-mode team will enter Pending status after signing in, as opposed to immediately entering Waiting status."
        End With
        'Edit CallRec mode column (aka drop-down combobox)
        v_CallRecModes = New ArrayList
        With v_CallRecModes
            .Add(New ClientFormGlobals.ComboBoxListItem("Team", TeamQCallRecordingModes.Team))
            .Add(New ClientFormGlobals.ComboBoxListItem("Disabled", TeamQCallRecordingModes.Disabled))
            .Add(New ClientFormGlobals.ComboBoxListItem("OnDemand", TeamQCallRecordingModes.OnDemand))
            .Add(New ClientFormGlobals.ComboBoxListItem("Provisional", TeamQCallRecordingModes.Provisional))
            .Add(New ClientFormGlobals.ComboBoxListItem("Active", TeamQCallRecordingModes.Active))
            .Add(New ClientFormGlobals.ComboBoxListItem("External", TeamQCallRecordingModes.External))
        End With
        v_CallRecModeColumn = New DataGridViewComboBoxColumn
        With v_CallRecModeColumn
            .Name = "CallRecMode"
            .HeaderText = .Name
            .DataPropertyName = .Name
            .DataSource = v_CallRecModes
            .DisplayMember = "Name"
            .ValueMember = "Id"
            ' Shown only when call recording is enabled in the system settings.
            .Visible = m_systemSettings.CallRecordingEnabled
            .ToolTipText = "Call recording mode for the agent when handling calls for the team."
        End With
        'GUID column (hidden)
        v_GuidColumn = New DataGridViewTextBoxColumn
        With v_GuidColumn
            .Name = "GUID"
            .HeaderText = .Name
            .DataPropertyName = .Name
            .ValueType = GetType(Guid)
            .Visible = False
        End With

        'Define the data grid properties
        With Me.DataGridViewMemberships()
            .AllowUserToResizeRows = False
            .AutoGenerateColumns = False
            .BorderStyle = BorderStyle.Fixed3D
            .EditMode = DataGridViewEditMode.EditOnKeystrokeOrF2
            ' Display order follows these Add calls, so MakeCalls appears before AllowBusy and
            ' AllowPending.
            .Columns.Add(v_TeamIDColumn)
            .Columns.Add(v_TeamNameColumn)
            .Columns.Add(v_SupervisorColumn)
            .Columns.Add(v_ReceiveCallsColumn)
            .Columns.Add(v_MakeCallsColumn)
            .Columns.Add(v_AllowBusyColumn)
            .Columns.Add(v_AllowPendingColumn)
            .Columns.Add(v_CallRecModeColumn)
            .Columns.Add(v_GuidColumn)
            .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells
        End With

        'Set grid data sources to the binding source(s)
        Me.DataGridViewMemberships.DataSource = Me.m_MembershipsBindingSource
        ' ClientFormGlobals.KeepOneNewRow receives prvSetButtonStates as its callback, as for the
        ' agents grid.
        ClientFormGlobals.KeepOneNewRow(DataGridViewMemberships, AddressOf prvSetButtonStates)
        ClientFormGlobals.KeepComboCellValues(DataGridViewMemberships)

    End Sub
    ''' <summary>
    ''' Used on the AgentID, AgentPhone and TeamID editors: minus and period keys, on both the main
    ''' keyboard and the keypad, are swallowed, and every other key goes to
    ''' ClientFormGlobals.NumericTextBoxKeyDownHandler.
    ''' </summary>
    Private Sub prvNumericTextBoxKeyDownHandler(sender As Object, e As KeyEventArgs)
        Select Case e.KeyCode
            Case Keys.OemMinus, Keys.Subtract, Keys.OemPeriod, Keys.Decimal
                ' SuppressKeyPress stops the KeyPress that would otherwise insert the character.
                e.SuppressKeyPress = True
                e.Handled = True
            Case Else
                'Handle remaining text box keydown events
                ClientFormGlobals.NumericTextBoxKeyDownHandler(sender, e)
        End Select
    End Sub
    ''' <summary>
    ''' Reloads teams, memberships and agents from the database and puts the selection back on the
    ''' same agent and membership by GUID. Clear drops any unsaved change, so callers run it only
    ''' after a clean save, after rejecting, or with nothing pending.
    ''' </summary>
    Private Sub prvRefreshGrids()
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name)

        Dim v_CurrentAgentGuid As String = ""
        Dim v_CurrentMembershipGuid As String = ""

        'Save the current key for the agents and memberships grids
        If m_AgentsBindingSource.Current IsNot Nothing Then
            ' The GUID is kept as text and compared to the hidden GUID cell's text; both use the
            ' default "D" form of Guid.ToString.
            v_CurrentAgentGuid = CType(m_AgentsBindingSource.Current, DataRowView).Row.Item("GUID").ToString
        End If
        If m_MembershipsBindingSource.Current IsNot Nothing Then
            v_CurrentMembershipGuid = CType(m_MembershipsBindingSource.Current, DataRowView).Row.Item("GUID").ToString
        End If

        'Refresh all tables with current db data
        m_TeamsDataTable.Clear()
        ' Teams are reloaded first so TeamID checks after the reload see the current teams.
        m_TeamsDataAdapter.Fill(m_TeamsDataTable)
        Try
            RemoveHandler m_MembershipsBindingSource.CurrentItemChanged, AddressOf m_MembershipsBindingSource_CurrentItemChanged
            ' As for the agents below, the grid hears of the reload only once it is done.
            m_MembershipsBindingSource.RaiseListChangedEvents = False
            ' Memberships are reloaded before agents, so the filter applied once the agent
            ' selection is restored runs over fresh membership rows.
            m_MembershipsDataTable.Clear()
            m_MembershipsDataAdapter.Fill(m_MembershipsDataTable)
            m_MembershipsBindingSource.RaiseListChangedEvents = True
            ' ResetBindings(False) tells the grid the list has changed while keeping its columns,
            ' since the schema is unchanged.
            m_MembershipsBindingSource.ResetBindings(False)
        Finally
            AddHandler m_MembershipsBindingSource.CurrentItemChanged, AddressOf m_MembershipsBindingSource_CurrentItemChanged
        End Try
        Try
            RemoveHandler m_AgentsBindingSource.CurrentChanged, AddressOf m_AgentsBindingSource_CurrentChanged
            RemoveHandler m_AgentsBindingSource.CurrentItemChanged, AddressOf m_AgentsBindingSource_CurrentItemChanged
            ' The grid hears of the reload only once it is done: Mono's grid adds a blank row when
            ' the first row comes back into an emptied list.
            m_AgentsBindingSource.RaiseListChangedEvents = False
            m_AgentsDataTable.Clear()
            m_AgentsDataAdapter.Fill(m_AgentsDataTable)
            m_AgentsBindingSource.RaiseListChangedEvents = True
            m_AgentsBindingSource.ResetBindings(False)
            'Set the agents grid selection to the current one
            With DataGridViewAgents()
                If Not String.IsNullOrEmpty(v_CurrentAgentGuid) Then
                    Dim v_DataGridViewRow As DataGridViewRow
                    For Each v_DataGridViewRow In .Rows
                        If v_DataGridViewRow.Cells("GUID").Value IsNot Nothing AndAlso v_DataGridViewRow.Cells("GUID").Value.ToString = v_CurrentAgentGuid Then
                            Dim v_RowIndex As Integer = v_DataGridViewRow.Index
                            'Set the current cell to the appropriate row. Set the column index to the first visible column
                            .CurrentCell = .Rows(v_RowIndex).Cells(.Columns.Cast(Of DataGridViewColumn)().First(Function(c) c.Visible).Index)
                            Exit For
                        End If
                    Next
                End If
            End With
            'Update membership filter after agent selection is set (to rebind membership list)
            m_AgentsBindingSource_CurrentChanged(m_AgentsBindingSource, New System.EventArgs)
        Finally
            AddHandler m_AgentsBindingSource.CurrentChanged, AddressOf m_AgentsBindingSource_CurrentChanged
            AddHandler m_AgentsBindingSource.CurrentItemChanged, AddressOf m_AgentsBindingSource_CurrentItemChanged
        End Try
        'Set the memberships grid selection to the current one
        With DataGridViewMemberships()
            ' Runs after the filter is set, so the old membership is found only if it belongs to
            ' the restored agent.
            If Not String.IsNullOrEmpty(v_CurrentMembershipGuid) Then
                Dim v_DataGridViewRow As DataGridViewRow
                For Each v_DataGridViewRow In .Rows
                    If v_DataGridViewRow.Cells("GUID").Value IsNot Nothing AndAlso v_DataGridViewRow.Cells("GUID").Value.ToString = v_CurrentMembershipGuid Then
                        Dim v_RowIndex As Integer = v_DataGridViewRow.Index
                        'Set the current cell to the appropriate row. Set the column index to the first visible column
                        .CurrentCell = .Rows(v_RowIndex).Cells(.Columns.Cast(Of DataGridViewColumn)().First(Function(c) c.Visible).Index)
                        Exit For
                    End If
                Next
            End If
        End With
    End Sub
    ''' <summary>
    ''' Throws away pending edits and reloads from the database. Grid edits are cancelled and
    ''' binding source edits ended first, so any half-committed row change sits in the table where
    ''' RejectChanges can undo it; the handlers are detached so those steps do not refilter or
    ''' rework buttons halfway.
    ''' </summary>
    Private Sub prvRejectDataChanges()
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name)
        Try
            RemoveHandler m_AgentsBindingSource.CurrentChanged, AddressOf m_AgentsBindingSource_CurrentChanged
            RemoveHandler m_AgentsBindingSource.CurrentItemChanged, AddressOf m_AgentsBindingSource_CurrentItemChanged
            RemoveHandler m_MembershipsBindingSource.CurrentItemChanged, AddressOf m_MembershipsBindingSource_CurrentItemChanged
            'Reject any edits and reset the form to current data table values
            DataGridViewAgents.CancelEdit()
            DataGridViewMemberships.CancelEdit()
            m_AgentsBindingSource.EndEdit()
            m_MembershipsBindingSource.EndEdit()
            ' Called between ending the edits and rejecting the table changes, with both grids.
            ClientFormGlobals.LeaveRowsBeforeReject(DataGridViewAgents, DataGridViewMemberships)
            'Reset agents and memberships data table values
            m_AgentsDataTable.RejectChanges()
            m_MembershipsDataTable.RejectChanges()
            'Update membership filter after agent selection is set (to rebind membership list)
            m_AgentsBindingSource_CurrentChanged(m_AgentsBindingSource, New System.EventArgs)

        Finally
            AddHandler m_AgentsBindingSource.CurrentChanged, AddressOf m_AgentsBindingSource_CurrentChanged
            AddHandler m_AgentsBindingSource.CurrentItemChanged, AddressOf m_AgentsBindingSource_CurrentItemChanged
            AddHandler m_MembershipsBindingSource.CurrentItemChanged, AddressOf m_MembershipsBindingSource_CurrentItemChanged
        End Try

        'Re-initialize the grids
        prvRefreshGrids()
        'Set the (accept and reject) button states
        prvSetButtonStates()
        ' prvSetButtonStates clears the label when nothing is pending, so after a reject the user
        ' sees "Database changes discarded".
        If Me.ToolStripStatusLabel.Text.Length = 0 Then
            'Indicate to user what happened (unless a useful message is already set)
            Me.ToolStripStatusLabel.Text = "Database changes discarded"
        End If
    End Sub
    ''' <summary>
    ''' Commits any open edit, sends all agent changes through the adapter, and lists the row errors
    ''' in one dialog. Handlers are detached during Update because each row's state change would
    ''' otherwise refilter memberships and rework buttons mid-save.
    ''' </summary>
    Private Sub prvSaveAgentsData()
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name)

        'Enforces actions on pending events
        With DataGridViewAgents
            ' The grid edit is ended before the binding source edit so the last typed value
            ' reaches the table and is included in the update.
            .EndEdit()
        End With
        m_AgentsBindingSource.EndEdit()

        'Set the adapter to continue updating after an error is encountered
        'The failed updates will be reflected in the data table
        m_AgentsDataAdapter.ContinueUpdateOnError = True

        Try
            'Update the database with the changes 
            RemoveHandler m_AgentsBindingSource.CurrentChanged, AddressOf m_AgentsBindingSource_CurrentChanged
            RemoveHandler m_AgentsBindingSource.CurrentItemChanged, AddressOf m_AgentsBindingSource_CurrentItemChanged
            ' With ContinueUpdateOnError, a failing row does not stop the others: each failure is
            ' recorded as that row's RowError and the remaining rows are still sent.
            m_AgentsDataAdapter.Update(m_AgentsDataTable)
            ' Redraws the grid so rows marked in error show their error icons.
            DataGridViewAgents.Refresh()

            'Handle errors if encountered
            If (m_AgentsDataTable.HasErrors = True) Then

                'Get the relevant error message
                Dim v_ErrorRow As DataRow
                Dim v_RowError As String = ""
                For Each v_ErrorRow In m_AgentsDataTable.Rows
                    If v_ErrorRow.HasErrors Then
                        ' Errors are joined with a space after each: rows failing with "A" and "B"
                        ' give "A B ".
                        v_RowError = v_RowError & v_ErrorRow.RowError & " "
                    End If
                Next
                Dim v_Message = "Errors were encountered while attempting to save the Agents data. The operation has been aborted."
                If Not String.IsNullOrEmpty(v_RowError) Then v_Message = v_Message & vbNewLine & vbNewLine & v_RowError

                'Send message to user
                ClientFormGlobals.MessageDialog(v_Message, Me.Text, MessageBoxForm.MessageButtonConstants.OkOnly, MessageBoxForm.MessageIconConstants.Warning, FormStartPosition.CenterParent, False)
            End If

        Finally
            AddHandler m_AgentsBindingSource.CurrentChanged, AddressOf m_AgentsBindingSource_CurrentChanged
            AddHandler m_AgentsBindingSource.CurrentItemChanged, AddressOf m_AgentsBindingSource_CurrentItemChanged
        End Try
    End Sub
    ''' <summary>
    ''' Same flow as prvSaveAgentsData for memberships; only CurrentItemChanged is detached, as
    ''' memberships have no CurrentChanged handler.
    ''' </summary>
    Private Sub prvSaveMembershipsData()
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name)

        'Forces handling of pending events
        With DataGridViewMemberships
            .EndEdit()
        End With
        m_MembershipsBindingSource.EndEdit()

        'Set the adapter to continue updating after an error is encountered
        'The failed updates will be reflected in the data table
        m_MembershipsDataAdapter.ContinueUpdateOnError = True

        Try
            'Update the database with the changes 
            RemoveHandler m_MembershipsBindingSource.CurrentItemChanged, AddressOf m_MembershipsBindingSource_CurrentItemChanged
            ' Failures are stored as row errors here too, so the DataSet's HasErrors reports them
            ' after both saves.
            m_MembershipsDataAdapter.Update(m_MembershipsDataTable)
            DataGridViewMemberships.Refresh()

            'Handle errors if encountered
            If (m_MembershipsDataTable.HasErrors = True) Then
                'Get the relevant error message
                Dim v_ErrorRow As DataRow
                Dim v_RowError As String = ""
                For Each v_ErrorRow In m_MembershipsDataTable.Rows
                    If v_ErrorRow.HasErrors Then
                        ' Each row's error text is followed by a space, as in the agents save.
                        v_RowError = v_RowError & v_ErrorRow.RowError & " "
                    End If
                Next
                Dim v_Message = "Errors were encountered while attempting to save the Team Memberships data. The operation has been aborted."
                If Not String.IsNullOrEmpty(v_RowError) Then v_Message = v_Message & vbNewLine & vbNewLine & v_RowError

                'Send message to user
                ClientFormGlobals.MessageDialog(v_Message, Me.Text, MessageBoxForm.MessageButtonConstants.OkOnly, MessageBoxForm.MessageIconConstants.Warning, FormStartPosition.CenterParent, False)
            End If

        Finally
            AddHandler m_MembershipsBindingSource.CurrentItemChanged, AddressOf m_MembershipsBindingSource_CurrentItemChanged
        End Try
    End Sub
    ''' <summary>
    ''' Three states: before Load finishes, only Refresh is on; with changes or an uncommitted row
    ''' edit, Reject is on and Accept and Refresh depend on row errors; otherwise only Refresh is
    ''' on. The status label is set in every branch, which prvAcceptDataChanges and
    ''' prvRejectDataChanges rely on.
    ''' </summary>
    Private Sub prvSetButtonStates()
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name)
        If m_AgentsFormDataSet Is Nothing Then
            'Initial state
            ButtonReject.Enabled = False
            ButtonAccept.Enabled = False
            ButtonRefresh.Enabled = True
            ToolStripStatusLabel.Text = ""
        ElseIf m_AgentsFormDataSet.HasChanges OrElse DataGridViewAgents.IsCurrentRowDirty OrElse DataGridViewMemberships.IsCurrentRowDirty Then
            'NOTE: The RowDirty flag is set after an item is edited, but before it is committed (on leave or enter-key) 
            'so it should dirty the data grids and allow the user to undo/redo or commit the last edit, 
            'ESC can be used cancel the edit and clear the dirty flag
            ButtonReject.Enabled = True
            ' With row errors, Accept and Refresh are both off, leaving Reject as the way out;
            ' Refresh would otherwise reload over the pending changes.
            If m_AgentsFormDataSet.HasErrors Then
                ButtonAccept.Enabled = False
                ButtonRefresh.Enabled = False
                ToolStripStatusLabel.Text = "Data error encountered"
            Else
                ButtonAccept.Enabled = True
                ButtonRefresh.Enabled = True
                ToolStripStatusLabel.Text = "Database changes pending"
            End If
        Else
            'Agents and Memberships data do not have changes
            ButtonReject.Enabled = False
            ButtonAccept.Enabled = False
            ButtonRefresh.Enabled = True
            ToolStripStatusLabel.Text = ""
        End If
    End Sub
    ''' <summary>
    ''' Shows only the memberships of the current agent and offers a new-row placeholder for it;
    ''' with no current agent, the filter is cleared, which lists every loaded membership, and
    ''' adding is turned off.
    ''' </summary>
    Private Sub prvSetMembershipsFilter()
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name)
        Dim nAgentGUID As Guid = Nothing

        If Me.m_AgentsBindingSource.Current IsNot Nothing Then
            nAgentGUID = CType(Me.m_AgentsBindingSource.Current, DataRowView).Row.Item("GUID")
            ' Example: an agent whose GUID in "D" form is g gives the filter AgentGUID = 'g', the
            ' same form used when deleting an agent's memberships.
            Me.m_MembershipsBindingSource.Filter = "AgentGUID = '" & nAgentGUID.ToString("D") & "'"
            DataGridViewMemberships.AllowUserToAddRows = True
        Else
            Me.m_MembershipsBindingSource.Filter = ""
            DataGridViewMemberships.AllowUserToAddRows = False
        End If
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name & " " & m_MembershipsBindingSource.Filter)
    End Sub
End Class
