Imports System.Data.SqlClient

''' <summary>
''' Edits the BusyCodes table on the left and, for the selected code, its TeamBusyCodes rows on the
''' right. Changes stay in memory until Accept, Refresh with Yes, or closing with Yes writes them.
''' </summary>
Public Class ManageBusyCodesForm

    ''' <summary>
    ''' Holds both tables only so HasChanges and HasErrors cover them together. It stays Nothing
    ''' until Load succeeds, and prvSetButtonStates and the closing handler do nothing while it is.
    ''' </summary>
    Private m_BusyCodesFormDataSet As DataSet

    Private WithEvents m_CodesBindingSource As BindingSource
    ''' <summary>
    ''' WithEvents is needed for the Handles clauses on the adapters and tables. CurrentChanged and
    ''' ColumnChanging are attached with AddHandler instead, so they can be detached while rows are
    ''' refilled or initialised.
    ''' </summary>
    Private WithEvents m_CodesDataAdapter As SqlDataAdapter
    Private WithEvents m_CodesDataTable As DataTable

    Private m_TeamAssignmentsBindingSource As BindingSource
    Private WithEvents m_TeamAssignmentsDataAdapter As SqlDataAdapter
    Private WithEvents m_TeamAssignmentsDataTable As DataTable

    Private m_TeamsDataAdapter As SqlDataAdapter
    Private m_TeamsDataTable As DataTable

    Private m_FormHelpProvider As HelpProvider = Nothing

    Private m_ConnectionString As String = ""
    ''' <summary>
    ''' Guid.Empty, the value of Nothing, selects admin mode: all teams and assignments, with the
    ''' busy code Enabled column editable. Any other value limits both to the teams this agent
    ''' supervises and makes that column read-only. The value is read when the form loads, so it
    ''' must be set before then.
    ''' </summary>
    Private m_SupervisorGUID As Guid = Nothing

#Region "Control Properties"

    ''' <summary>
    ''' Must be set before the form loads, because the adapters are created from it then.
    ''' </summary>
    Friend Property DatabaseConnectionString() As String
        Get
            Return m_ConnectionString
        End Get
        Set(value As String)
            m_ConnectionString = value
        End Set
    End Property

    Public Property SupervisorAgentGUID() As Guid
        Get
            Return m_SupervisorGUID
        End Get
        Set(value As Guid)
            m_SupervisorGUID = value
        End Set
    End Property

#End Region

#Region "Control Event Handlers"

    ''' <summary>
    ''' Prompts only when the dataset holds unsaved changes. With row errors, the only choices are
    ''' to discard or to stay. Otherwise Yes saves both tables and keeps the form open if any row
    ''' failed, No closes without writing, and Cancel stays.
    ''' </summary>
    Private Sub ManageBusyCodesForm_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        TeamQTrace.TraceEvent(System.Reflection.MethodInfo.GetCurrentMethod().Name & " Reason=" & e.CloseReason.ToString)
        ' The dataset is Nothing when Load failed before building it, so that close asks nothing.
        If m_BusyCodesFormDataSet IsNot Nothing Then
            If m_BusyCodesFormDataSet.HasChanges Then
                Me.BringToFront()
                If m_BusyCodesFormDataSet.HasErrors Then
                    Select Case ClientFormGlobals.MessageDialog("Data contains errors. Reject changes and close?",
                                                                Me.Text,
                                                                MessageBoxForm.MessageButtonConstants.YesNo,
                                                                MessageBoxForm.MessageIconConstants.Question,
                                                                FormStartPosition.CenterParent,
                                                                False)
                        Case DialogResult.Yes
                            prvRejectDataChanges()
                        Case DialogResult.No
                            e.Cancel = True
                    End Select
                Else
                    Select Case ClientFormGlobals.MessageDialog("Save changes to database?",
                                                                Me.Text,
                                                                MessageBoxForm.MessageButtonConstants.YesNoCancel,
                                                                MessageBoxForm.MessageIconConstants.Question,
                                                                FormStartPosition.CenterParent,
                                                                False)
                        Case DialogResult.Yes
                            ' As in prvAcceptDataChanges, codes go first so new codes exist before
                            ' assignments that refer to them.
                            prvSaveCodesData()
                            prvSaveAssignmentsData()
                            ' Failed rows keep their RowError, so the close is cancelled to leave
                            ' them on screen.
                            If m_BusyCodesFormDataSet.HasErrors Then
                                e.Cancel = True
                            End If
                        Case DialogResult.Cancel
                            e.Cancel = True
                    End Select
                End If
            End If
        End If
    End Sub

    Private Sub ManageBusyCodesForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' For a Guid, Nothing is Guid.Empty, so this picks admin mode when no supervisor was set.
        TeamQTrace.TraceEvent(System.Reflection.MethodInfo.GetCurrentMethod().Name &
                              IIf(m_SupervisorGUID = Nothing, " Admin mode", " Supervisor mode"))

        Me.Text = "Manage Busy Codes"
        Me.Icon = My.Resources.CM_AgentBusy
        ToolStripStatusLabel.Text = ""

        MinimumSize = New Drawing.Size(499, 202)

        m_FormHelpProvider = New HelpProvider
        With m_FormHelpProvider
            ' The F1 help set here and ButtonHelp_Click use the same file and topic, so they
            ' should change together.
            .HelpNamespace = "TeamQDesktop.chm"
            .SetHelpNavigator(Me, HelpNavigator.TopicId)
            .SetHelpKeyword(Me, "1540")
            .SetShowHelp(Me, True)
        End With

        ' The order matters. Assignment validation and autocomplete read the teams table, and the
        ' assignments filter and new rows read the current busy code. The dataset is built last,
        ' so prvSetButtonStates does nothing until both tables are loaded. If any step throws, the
        ' data buttons are disabled and the form closes.
        Try
            'Get all of the teams for this supervisor
            'or the whole team list for the admin
            prvInitializeTeamsDataTable()

            'Initialize the busy codes grid
            prvInitializeCodesGrid()

            'Initialize the assignments grid
            prvInitializeAssignmentsGrid()

            'Set the filter on the Team Assignments grid based on the currently selected Busy Codes grid row
            prvSetAssignmentsFilter()
            ClientFormGlobals.RaiseDirtyOnCheckBoxClick(DataGridViewBusyCodes, DataGridViewAssignments)

            'Put both data sources in a dataset so we can track pending changes
            m_BusyCodesFormDataSet = New DataSet
            With m_BusyCodesFormDataSet.Tables
                .Add(m_CodesDataTable)
                .Add(m_TeamAssignmentsDataTable)
            End With
            prvSetButtonStates()

        Catch ex As Exception

            TeamQTrace.TraceError(System.Reflection.MethodInfo.GetCurrentMethod().Name & " " & ex.Message, -1)

            With Me
                .ButtonAccept.Enabled = False
                .ButtonRefresh.Enabled = False
                .ButtonReject.Enabled = False
            End With
            ClientFormGlobals.MessageDialog(ex.Message,
                                            Me.Text,
                                            MessageBoxForm.MessageButtonConstants.OkOnly,
                                            MessageBoxForm.MessageIconConstants.Exception,
                                            FormStartPosition.CenterParent,
                                            False)
            Me.Close()

        End Try

    End Sub

    Private Sub ManageBusyCodesForm_ResizeEnd(sender As Object, e As EventArgs) Handles Me.ResizeEnd
        TeamQTrace.TraceVerbose(System.Reflection.MethodInfo.GetCurrentMethod().Name & " Height=" & Height.ToString & " Width=" & Width.ToString)
    End Sub

    Private Sub ManageBusyCodesForm_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        'We want to be able to close the form without validating all entries.
        'Turning off CausesValidation on the Reject button isn't enough on it's own.
        'We have to do it on the DataButtons panel as well.
        TableLayoutPanelDataButtons.CausesValidation = False
        ButtonReject.CausesValidation = False
    End Sub

    Private Sub ButtonAccept_Click(sender As Object, e As EventArgs) Handles ButtonAccept.Click
        TeamQTrace.TraceVerbose(System.Reflection.MethodInfo.GetCurrentMethod().Name)
        prvAcceptDataChanges()
    End Sub

    Private Sub ButtonClose_Click(sender As Object, e As EventArgs) Handles ButtonClose.Click
        TeamQTrace.TraceVerbose(System.Reflection.MethodInfo.GetCurrentMethod().Name)
        Close()
    End Sub

    Private Sub ButtonHelp_Click(sender As Object, e As EventArgs) Handles ButtonHelp.Click
        Help.ShowHelp(Me, "TeamQDesktop.chm", HelpNavigator.TopicId, "1540")
    End Sub

    Private Sub ButtonRefresh_Click(sender As Object, e As EventArgs) Handles ButtonRefresh.Click
        TeamQTrace.TraceVerbose(System.Reflection.MethodInfo.GetCurrentMethod().Name)

        ' Yes saves and then reloads only when every row was written. No discards and reloads.
        ' Cancel and any other result leave everything as it is.
        If m_BusyCodesFormDataSet.HasChanges Then
            Select Case ClientFormGlobals.MessageDialog("Data changes are pending. Save data changes?",
                                                        "Refresh Data",
                                                        MessageBoxForm.MessageButtonConstants.YesNoCancel,
                                                        MessageBoxForm.MessageIconConstants.Question,
                                                        FormStartPosition.CenterParent,
                                                        False)
                Case DialogResult.Yes
                    prvAcceptDataChanges()
                Case DialogResult.No
                    prvRejectDataChanges()
                Case DialogResult.Cancel, DialogResult.Abort, DialogResult.Retry, DialogResult.Ignore
            End Select
        Else
            prvRefreshGrids()
            prvSetButtonStates()
        End If

    End Sub

    Private Sub ButtonReject_Click(sender As Object, e As EventArgs) Handles ButtonReject.Click
        TeamQTrace.TraceVerbose(System.Reflection.MethodInfo.GetCurrentMethod().Name)
        prvRejectDataChanges()
    End Sub

#End Region

#Region "Assignments Data Entry Screen Data Events"

    ''' <summary>
    ''' Only traces and updates the buttons. It is added with AddHandler rather than Handles so
    ''' prvRefreshGrids can detach it while refilling.
    ''' </summary>
    Private Sub m_TeamAssignmentsBindingSource_CurrentChanged(sender As Object, e As EventArgs)
        If m_TeamAssignmentsBindingSource.Current Is Nothing Then
            TeamQTrace.TraceVerbose(System.Reflection.MethodInfo.GetCurrentMethod().Name & " Current=Nothing")
        ElseIf DirectCast(m_TeamAssignmentsBindingSource.Current, DataRowView).IsNew Then
            TeamQTrace.TraceVerbose(System.Reflection.MethodInfo.GetCurrentMethod().Name & " Current=NewRow")
        Else
            TeamQTrace.TraceVerbose(System.Reflection.MethodInfo.GetCurrentMethod().Name & " TeamID=" & DirectCast(m_TeamAssignmentsBindingSource.Current, DataRowView)("TeamID").ToString)
        End If
        prvSetButtonStates()
    End Sub

#Region "Team Assignments Adapter Events"

    ''' <summary>
    ''' RowUpdated fires before the row is accepted, so a deleted row still exposes only its
    ''' Original version here. Reading its current values would throw.
    ''' </summary>
    Private Sub m_TeamAssignmentsDataAdapter_RowUpdated(sender As Object, e As SqlRowUpdatedEventArgs) Handles m_TeamAssignmentsDataAdapter.RowUpdated
        If e.Row.RowState = DataRowState.Deleted Then
            TeamQTrace.TraceEvent(System.Reflection.MethodInfo.GetCurrentMethod().Name &
                              " TeamID=" & e.Row("TeamID", DataRowVersion.Original).ToString &
                              " Enabled=" & e.Row("Enabled", DataRowVersion.Original).ToString &
                              " State=" & e.Row.RowState.ToString &
                              " HasErrors=" & e.Row.HasErrors.ToString)
        Else
            TeamQTrace.TraceEvent(System.Reflection.MethodInfo.GetCurrentMethod().Name &
                              " TeamID=" & e.Row("TeamID").ToString &
                              " Enabled=" & e.Row("Enabled").ToString &
                              " State=" & e.Row.RowState.ToString &
                              " HasErrors=" & e.Row.HasErrors.ToString)
        End If

    End Sub

    ''' <summary>
    ''' The commands built in prvInitializeAssignmentsGrid have parameters with no SourceColumn, so
    ''' the adapter cannot fill them from the row. Every value is copied here just before each row
    ''' is sent. A parameter added to one of those commands must also be set in the matching case
    ''' below.
    ''' </summary>
    Private Sub m_TeamAssignmentsDataAdapter_RowUpdating(sender As Object, e As SqlRowUpdatingEventArgs) Handles m_TeamAssignmentsDataAdapter.RowUpdating

        ' An added row has no Original version, so its current values are traced.
        If e.Row.RowState = DataRowState.Added Then
            TeamQTrace.TraceVerbose(System.Reflection.MethodInfo.GetCurrentMethod().Name &
                            " TeamID=" & e.Row("TeamID").ToString &
                            " Enabled=" & e.Row("Enabled").ToString &
                            " State=" & e.Row.RowState.ToString &
                            " HasErrors=" & e.Row.HasErrors.ToString)
        Else
            TeamQTrace.TraceVerbose(System.Reflection.MethodInfo.GetCurrentMethod().Name &
                                  " TeamID=" & e.Row("TeamID", DataRowVersion.Original).ToString &
                                  " Enabled=" & e.Row("Enabled", DataRowVersion.Original).ToString &
                                  " State=" & e.Row.RowState.ToString &
                                  " HasErrors=" & e.Row.HasErrors.ToString)
        End If
        If ClientFormGlobals.SkipBlankNewRow(e, "TeamID") Then Exit Sub

        Select Case e.Row.RowState
            Case DataRowState.Deleted
                With m_TeamAssignmentsDataAdapter.DeleteCommand
                    ' A deleted row has only its Original version; reading the current GUID would
                    ' throw.
                    .Parameters("@GUID").Value = CType(e.Row("GUID", DataRowVersion.Original), Guid)
                End With
            Case DataRowState.Modified
                With m_TeamAssignmentsDataAdapter.UpdateCommand
                    ' No code here changes GUID after TableNewRow assigns it, so the current value
                    ' still matches the database key.
                    .Parameters("@GUID").Value = CType(e.Row("GUID"), Guid)
                    .Parameters("@TeamGUID").Value = CType(e.Row("TeamGUID"), Guid)
                    .Parameters("@Enabled").Value = e.Row("Enabled")
                End With
            Case DataRowState.Added
                With m_TeamAssignmentsDataAdapter.InsertCommand
                    .Parameters("@GUID").Value = CType(e.Row("GUID"), Guid)
                    .Parameters("@TeamGUID").Value = CType(e.Row("TeamGUID"), Guid)
                    .Parameters("@BusyCodeGUID").Value = CType(e.Row("BusyCodeGUID"), Guid)
                    .Parameters("@Enabled").Value = e.Row("Enabled")
                End With
        End Select

    End Sub

#End Region

#Region "Team Assignments Table Events"

    Private Sub m_TeamAssignmentsDataTable_ColumnChanging(sender As Object, e As DataColumnChangeEventArgs)

        Const TeamIDColumn As String = "TeamID"

        Dim ProposedValue As String = ""
        If e.ProposedValue IsNot Nothing Then
            ProposedValue = e.ProposedValue.ToString
        End If

        Dim CurrentValue As String = ""
        If e.Row.HasVersion(DataRowVersion.Original) Then
            CurrentValue = e.Row(e.Column.Ordinal, DataRowVersion.Original).ToString
            TeamQTrace.TraceDebug(System.Reflection.MethodInfo.GetCurrentMethod().Name & " " & e.Column.ColumnName &
                                  " changing from " & CurrentValue & " to " & ProposedValue)
        Else
            TeamQTrace.TraceDebug(System.Reflection.MethodInfo.GetCurrentMethod().Name & " Setting " &
                              e.Column.ColumnName & " to " & ProposedValue)
        End If

        'When the TeamID column changes, we propagate values from the Teams table
        If e.Column.ColumnName = TeamIDColumn Then
            ' Setting RowError does not cancel the change. The value is still stored, and the
            ' error shows in the grid and blocks Accept and Refresh through HasErrors.
            If String.IsNullOrEmpty(ProposedValue) Then
                e.Row.RowError = "TeamID cannot be blank"
            Else
                ' The binding source is filtered to the current busy code, so this duplicate check
                ' covers only that code's assignments. The same team may still be assigned to
                ' other codes.
                ' Find also hits this row itself when the typed TeamID equals its loaded value,
                ' which is why a match is accepted when the value goes back to the Original
                ' version. A new row has no Original version, so CurrentValue stays "" and any
                ' match is an error.
                ' OtherRowHolds counts no match on this row itself: Mono's grid writes its TeamID
                ' back as the next new row is entered.
                If ClientFormGlobals.OtherRowHolds(m_TeamAssignmentsBindingSource, TeamIDColumn, ProposedValue, e.Row) Then
                    'This means there is already a row in the assignments table for this team.
                    'That's OK as long as we're going back to the original assignment value.
                    If ProposedValue <> CurrentValue Then
                        e.Row.RowError = "Assignment for Team " & ProposedValue & " already exists"
                    End If
                Else
                    ' Only teams loaded by prvInitializeTeamsDataTable are known, so in supervisor
                    ' mode a team this agent does not supervise is reported as not existing. The
                    ' expression is built from the typed text, which the TeamID editor limits to
                    ' numeric keys.
                    Dim DataRows() As DataRow = m_TeamsDataTable.Select("TeamID=" & ProposedValue)
                    If DataRows.Count = 0 Then
                        e.Row.RowError = "Team " & ProposedValue & " does not exist"
                    Else
                        ' Assigning TeamGuid and TeamName raises ColumnChanging again for those
                        ' columns. That pass lands in the ElseIf below while TeamID still holds
                        ' its old value, so for a new row it marks the row "TeamID cannot be
                        ' blank". The ClearErrors further down removes that error, so it has to
                        ' stay after these assignments.
                        e.Row("TeamGuid") = DataRows(0)("GUID") 'Bind the assignment to the team
                        TeamQTrace.TraceVerbose(System.Reflection.MethodInfo.GetCurrentMethod().Name & " TeamGUID set to '" & e.Row("TeamGuid").ToString & "'")

                        e.Row("TeamName") = DataRows(0)("TeamName")
                        TeamQTrace.TraceVerbose(System.Reflection.MethodInfo.GetCurrentMethod().Name & " TeamName set to '" & e.Row("TeamName").ToString & "'")

                        'Reset the current item to get the errortext icon displayed in the grid
                        m_TeamAssignmentsBindingSource.ResetCurrentItem()

                        'Clear the error status since everything is kosher
                        e.Row.ClearErrors()
                    End If
                End If
            End If
        ElseIf IsDBNull(e.Row("TeamID")) OrElse String.IsNullOrEmpty(e.Row("TeamID").ToString) Then
            ' Editing any other column, such as Enabled, on a row whose TeamID is still blank
            ' marks that row too.
            e.Row.RowError = "TeamID cannot be blank"
        End If


    End Sub

    Private Sub m_TeamAssignmentsDataTable_RowChanged(sender As Object, e As DataRowChangeEventArgs) Handles m_TeamAssignmentsDataTable.RowChanged


        Select Case e.Action
            ' Deleted rows are read through their Original version; their current values would
            ' throw.
            Case DataRowAction.Delete
                TeamQTrace.TraceDebug(System.Reflection.MethodInfo.GetCurrentMethod().Name &
                                  " TeamID=" & e.Row("TeamID", DataRowVersion.Original).ToString &
                                  " Enabled=" & e.Row("Enabled", DataRowVersion.Original).ToString &
                                  " Action=" & e.Action.ToString &
                                  " State=" & e.Row.RowState.ToString)
            Case DataRowAction.Add
                TeamQTrace.TraceDebug(System.Reflection.MethodInfo.GetCurrentMethod().Name &
                                  " TeamID=" & e.Row("TeamID").ToString &
                                  " Enabled=" & e.Row("Enabled").ToString &
                                  " Action=" & e.Action.ToString &
                                  " State=" & e.Row.RowState.ToString)
            Case DataRowAction.Change
                TeamQTrace.TraceDebug(System.Reflection.MethodInfo.GetCurrentMethod().Name &
                                  " TeamID=" & e.Row("TeamID").ToString &
                                  " Enabled=" & e.Row("Enabled").ToString &
                                  " Action=" & e.Action.ToString &
                                  " State=" & e.Row.RowState.ToString)
            Case Else
                TeamQTrace.TraceDebug(System.Reflection.MethodInfo.GetCurrentMethod().Name &
                                  " Action=" & e.Action.ToString &
                                  " State=" & e.Row.RowState.ToString)
        End Select

    End Sub

    Private Sub m_TeamAssignmentsDataTable_TableNewRow(sender As Object, e As DataTableNewRowEventArgs) Handles m_TeamAssignmentsDataTable.TableNewRow
        'note that the newly added row doesn't get added to the DGV until it's either
        'committed or rejected.
        TeamQTrace.TraceDebug(System.Reflection.MethodInfo.GetCurrentMethod().Name)

        'Disable automatic TeamID validation while we're initializing the data row
        RemoveHandler m_TeamAssignmentsDataTable.ColumnChanging, AddressOf m_TeamAssignmentsDataTable_ColumnChanging

        ' ColumnChanging is detached above because these defaults, including the blank TeamID,
        ' would otherwise flag the row before the user has typed anything.
        e.Row("GUID") = Guid.NewGuid()
        e.Row("TeamGUID") = DBNull.Value
        ' The current busy code must not be Nothing here; prvSetAssignmentsFilter turns
        ' AllowUserToAddRows off when it is. When the current code is itself an unsaved new row,
        ' its GUID comes from m_CodesDataTable_TableNewRow.
        e.Row("BusyCodeGUID") = DirectCast(m_CodesBindingSource.Current, DataRowView).Row.Item("GUID")
        ' 1 matches the check box column's TrueValue.
        e.Row("Enabled") = 1 'add the new row as enabled by default 
        e.Row("TeamID") = ""

        AddHandler m_TeamAssignmentsDataTable.ColumnChanging, AddressOf m_TeamAssignmentsDataTable_ColumnChanging

        prvSetAssignmentsFilter()
    End Sub


#End Region

#End Region

#Region "Busy Codes Data Entry Screen Data Events"

    ''' <summary>
    ''' Also runs for an unsaved new code, whose GUID is set in TableNewRow, so assignments can be
    ''' added to a code before it is saved.
    ''' </summary>
    Private Sub m_CodesBindingSource_CurrentChanged(sender As Object, e As EventArgs)
        If m_CodesBindingSource.Current Is Nothing Then
            TeamQTrace.TraceVerbose(System.Reflection.MethodInfo.GetCurrentMethod().Name & " Current=Nothing")
        ElseIf CType(m_CodesBindingSource.Current, DataRowView).IsNew Then
            TeamQTrace.TraceVerbose(System.Reflection.MethodInfo.GetCurrentMethod().Name & " Current=NewRow")
        Else
            'We watch for movement of the current member of the BusyCodes BindingSource because 
            'we have to insure that we have a corresponding filter to only show the assigned teams 
            'and re-reference the current member of the TeamAssignments BindingSource
            TeamQTrace.TraceVerbose(System.Reflection.MethodInfo.GetCurrentMethod().Name & " Code=" & DirectCast(m_CodesBindingSource.Current, DataRowView)("Code").ToString)
        End If

        ' Mono's grid puts the filtered list's position on its new-row placeholder and starts a
        ' blank assignment there; the placeholder is off until prvSetAssignmentsFilter is done.
        DataGridViewAssignments.AllowUserToAddRows = False
        ' Nor may its editor stay open, which Mono's grid would commit into a row the filter took.
        ClientFormGlobals.LeaveRowsBeforeReject(DataGridViewAssignments)
        'Set the filter on the TeamAssignments binding source
        prvSetAssignmentsFilter()

        prvSetButtonStates()
    End Sub

#Region "Codes Adapter Events"

    ''' <summary>
    ''' The command builder makes the commands; a new row with a blank Code is held back.
    ''' </summary>
    Private Sub m_CodesDataAdapter_RowUpdating(sender As Object, e As SqlRowUpdatingEventArgs) Handles m_CodesDataAdapter.RowUpdating
        ClientFormGlobals.SkipBlankNewRow(e, "Code")
    End Sub

    ''' <summary>
    ''' As in the assignments handler, deleted rows are read through their Original version.
    ''' </summary>
    Private Sub m_CodesDataAdapter_RowUpdated(sender As Object, e As SqlRowUpdatedEventArgs) Handles m_CodesDataAdapter.RowUpdated
        If e.Row.RowState = DataRowState.Deleted Then
            TeamQTrace.TraceEvent(System.Reflection.MethodInfo.GetCurrentMethod().Name &
                              " Code=" & e.Row("Code", DataRowVersion.Original).ToString &
                              " Description=" & e.Row("Description", DataRowVersion.Original).ToString &
                              " Enabled=" & e.Row("Enabled", DataRowVersion.Original).ToString &
                              " State=" & e.Row.RowState.ToString &
                              " HasErrors=" & e.Row.HasErrors.ToString)
        Else
            TeamQTrace.TraceEvent(System.Reflection.MethodInfo.GetCurrentMethod().Name &
                              " Code=" & e.Row("Code").ToString &
                              " Description=" & e.Row("Description").ToString &
                              " Enabled=" & e.Row("Enabled").ToString &
                              " State=" & e.Row.RowState.ToString &
                              " HasErrors=" & e.Row.HasErrors.ToString)
        End If
    End Sub

#End Region

#Region "Codes Table Events"

    Private Sub m_CodesDataTable_ColumnChanging(sender As Object, e As DataColumnChangeEventArgs)

        Dim ProposedValue As String = ""
        If e.ProposedValue IsNot Nothing Then
            ProposedValue = e.ProposedValue.ToString
        End If

        If e.Row.HasVersion(DataRowVersion.Original) Then
            TeamQTrace.TraceDebug(System.Reflection.MethodInfo.GetCurrentMethod().Name & " " & e.Column.ColumnName &
                                  " changing from " & e.Row(e.Column.Ordinal, DataRowVersion.Current).ToString & " to " & ProposedValue)
        Else
            TeamQTrace.TraceDebug(System.Reflection.MethodInfo.GetCurrentMethod().Name & " Setting " &
                                  e.Column.ColumnName & " to " & ProposedValue)
        End If

        Const CodeColumn As String = "Code"

        'When the Code column changes we don't want it to already exist
        If e.Column.ColumnName = CodeColumn Then
            If String.IsNullOrEmpty(ProposedValue) Then
                e.Row.RowError = "Code cannot be blank"
            ElseIf ClientFormGlobals.OtherRowHolds(m_CodesBindingSource, CodeColumn, ProposedValue, e.Row) Then
                e.Row.RowError = "Code " & ProposedValue & " already exists"
            Else
                ' ClearErrors clears the whole row, including an error set earlier for another
                ' column.
                e.Row.ClearErrors()
            End If
        ElseIf IsDBNull(e.Row("Code")) OrElse String.IsNullOrEmpty(e.Row("Code").ToString) Then
            ' Editing Description or Enabled on a new row whose Code is still blank marks the row.
            e.Row.RowError = "Code cannot be blank"
        End If

    End Sub

    Private Sub m_CodesDataTable_ColumnChanged(sender As Object, e As DataColumnChangeEventArgs) Handles m_CodesDataTable.ColumnChanged
        If e.Row.HasVersion(DataRowVersion.Original) Then
            TeamQTrace.TraceDebug(System.Reflection.MethodInfo.GetCurrentMethod().Name & " " & e.Column.ColumnName & " changed from " & e.Row(e.Column.Ordinal, DataRowVersion.Current).ToString & " to " & e.Row(e.Column.Ordinal, DataRowVersion.Proposed).ToString)
        Else
            TeamQTrace.TraceDebug(System.Reflection.MethodInfo.GetCurrentMethod().Name & " " & e.Column.ColumnName & " set to " & e.Row(e.Column.Ordinal).ToString)
        End If
    End Sub

    Private Sub m_CodesDataTable_RowChanged(sender As Object, e As DataRowChangeEventArgs) Handles m_CodesDataTable.RowChanged

        Select Case e.Action
            Case DataRowAction.Delete
                TeamQTrace.TraceDebug(System.Reflection.MethodInfo.GetCurrentMethod().Name &
                                  " Code=" & e.Row("Code", DataRowVersion.Original).ToString &
                                  " Action=" & e.Action.ToString &
                                  " State=" & e.Row.RowState.ToString)
            Case DataRowAction.Add
                TeamQTrace.TraceDebug(System.Reflection.MethodInfo.GetCurrentMethod().Name &
                                  " Code=" & e.Row("Code").ToString &
                                  " Action=" & e.Action.ToString &
                                  " State=" & e.Row.RowState.ToString)
            Case DataRowAction.Change
                TeamQTrace.TraceDebug(System.Reflection.MethodInfo.GetCurrentMethod().Name &
                                  " Code=" & e.Row("Code").ToString &
                                  " Action=" & e.Action.ToString &
                                  " State=" & e.Row.RowState.ToString)
            Case Else
                TeamQTrace.TraceDebug(System.Reflection.MethodInfo.GetCurrentMethod().Name &
                                  " Action=" & e.Action.ToString &
                                  " State=" & e.Row.RowState.ToString)
        End Select
    End Sub

    Private Sub m_CodesDataTable_TableNewRow(sender As Object, e As DataTableNewRowEventArgs) Handles m_CodesDataTable.TableNewRow
        'note that the newly added row doesn't get added to the busy code list grid 
        TeamQTrace.TraceDebug(System.Reflection.MethodInfo.GetCurrentMethod().Name)

        'Disable automatic validation while we're initializing the data row
        RemoveHandler m_CodesDataTable.ColumnChanging, AddressOf m_CodesDataTable_ColumnChanging
        ' Code is left unset so the user has to type one. The handler is detached so that unset
        ' Code does not flag the row while these defaults are written.
        e.Row("GUID") = Guid.NewGuid()
        e.Row("Description") = "New Busy Code"
        ' 1 matches the check box column's TrueValue.
        e.Row("Enabled") = 1 'add the new row as enabled by default 
        AddHandler m_CodesDataTable.ColumnChanging, AddressOf m_CodesDataTable_ColumnChanging

    End Sub


#End Region

#Region "BusyCodes DataGridView Events"

    Private Sub DataGridViewBusyCodes_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridViewBusyCodes.CellClick
        With DataGridViewBusyCodes
            ' A row-header click only selects the row, for example to delete it, without opening
            ' an editor. A cell click opens the editor at once, and BeginEdit(True) selects its
            ' text.
            If e.ColumnIndex = -1 Then
                'Disable direct editing if we clicked on a row header
                .EditMode = DataGridViewEditMode.EditOnKeystrokeOrF2
                .EndEdit()
            Else
                'Enable direct editing if we clicked on a cell
                If .EditMode <> DataGridViewEditMode.EditOnEnter Then
                    .EditMode = DataGridViewEditMode.EditOnEnter
                    .BeginEdit(True)
                End If
            End If
        End With
    End Sub

    Private Sub DataGridViewBusyCodes_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridViewBusyCodes.CellEndEdit
        TeamQTrace.TraceVerbose(System.Reflection.MethodInfo.GetCurrentMethod().Name)
    End Sub

    Private Sub DataGridViewBusyCodes_CellLeave(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridViewBusyCodes.CellLeave
        TeamQTrace.TraceVerbose(System.Reflection.MethodInfo.GetCurrentMethod().Name & " Row=" & e.RowIndex.ToString & ", Col=" & e.ColumnIndex.ToString)

        'if the cell leaving is the Code cell, then make sure the CurrentCell value is committed
        If DataGridViewBusyCodes.CurrentCell IsNot Nothing AndAlso DataGridViewBusyCodes.CurrentCell.ColumnIndex = DataGridViewBusyCodes.Columns("Code").Index AndAlso DataGridViewBusyCodes.IsCurrentCellDirty Then
            ' Pairs with CurrentCellDirtyStateChanged, which skips this column. Without this
            ' commit, a typed code would reach the table only at the next row change or save.
            DataGridViewBusyCodes.CommitEdit(DataGridViewDataErrorContexts.Commit)
        End If
    End Sub

    ''' <summary>
    ''' The grid row's ErrorText shows the bound row's RowError, so an error set in ColumnChanging
    ''' disables Accept and Refresh straight away.
    ''' </summary>
    Private Sub DataGridViewBusyCodes_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridViewBusyCodes.CellValueChanged
        Dim RowPending As Boolean
        TeamQTrace.TraceDebug(System.Reflection.MethodInfo.GetCurrentMethod().Name & " Row=" & e.RowIndex.ToString & ", Col=" & e.ColumnIndex.ToString & ", Value=" & Convert.ToString(DataGridViewBusyCodes.Rows(e.RowIndex).Cells(e.ColumnIndex).Value))
        ' Committing here writes each cell change to the code's DataRow at once, as the Teams window
        ' does, so HasChanges sees it: Mono's IsCurrentRowDirty is only the current cell's flag.
        m_CodesBindingSource.EndEdit()
        'Make sure the row validates OK
        RowPending = DataGridViewBusyCodes.Rows(e.RowIndex).ErrorText.Length > 0

        'Fix the button states for the errors
        prvSetButtonStates(RowPending)
    End Sub

    Private Sub DataGridViewBusyCodes_CurrentCellDirtyStateChanged(sender As Object, e As EventArgs) Handles DataGridViewBusyCodes.CurrentCellDirtyStateChanged
        TeamQTrace.TraceVerbose(System.Reflection.MethodInfo.GetCurrentMethod().Name & " Dirty=" & DataGridViewBusyCodes.IsCurrentCellDirty.ToString)

        'This event gets called when the current cell in the DGV changes to dirty or clean.
        'Commit any changes immediately so we can catch the error in the DataError event.
        'Catch changes in any other column besides the Code column
        If DataGridViewBusyCodes.CurrentCell IsNot Nothing AndAlso DataGridViewBusyCodes.CurrentCell.ColumnIndex <> DataGridViewBusyCodes.Columns("Code").Index AndAlso DataGridViewBusyCodes.IsCurrentCellDirty Then
            ' A check box cell is dirty as soon as it is clicked, but its value reaches the row
            ' only when the cell is committed, so committing here makes Enabled changes count as
            ' pending at once. Code is left out because the first keystroke already makes a text
            ' cell dirty. Committing then would check a partial number against the existing codes,
            ' for example the 1 of 12. Code is committed in CellLeave instead.
            DataGridViewBusyCodes.CommitEdit(DataGridViewDataErrorContexts.Commit)
        End If
    End Sub

    Private Sub DataGridViewBusyCodes_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles DataGridViewBusyCodes.DataError
        TeamQTrace.TraceEvent(System.Reflection.MethodInfo.GetCurrentMethod().Name & " Error=" & e.Exception.Message)
        MessageBox.Show(e.Exception.Message & vbCrLf & " (Col " & e.ColumnIndex.ToString & ", Row " & e.RowIndex.ToString & ")", "Data Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        ' Handling this event stops the grid's own error dialog. CancelEdit puts back the cell's
        ' previous value so the rejected value does not stay in the editor.
        If DataGridViewBusyCodes.IsCurrentCellInEditMode Then
            DataGridViewBusyCodes.CancelEdit()
        End If
    End Sub

    Private Sub DataGridViewBusyCodes_EditingControlShowing(sender As Object, e As DataGridViewEditingControlShowingEventArgs) Handles DataGridViewBusyCodes.EditingControlShowing
        'Restrict keyboard input in the Code column
        TeamQTrace.TraceVerbose(System.Reflection.MethodInfo.GetCurrentMethod().Name & " Text=" & e.Control.Text)

        If TypeOf e.Control Is TextBox Then
            With CType(e.Control, TextBox)
                'get rid of any old handlers that may be assigned, just to be safe.
                RemoveHandler .KeyDown, AddressOf prvNumericTextBoxKeyDownHandler
                Select Case DataGridViewBusyCodes.CurrentCell.OwningColumn.Name
                    Case "Code"
                        'Restrict entry to numbers
                        AddHandler .KeyDown, AddressOf prvNumericTextBoxKeyDownHandler
                    Case Else
                        'No text entry restriction
                End Select
            End With
        End If

    End Sub

    Private Sub DataGridViewBusyCodes_KeyUp(sender As Object, e As KeyEventArgs) Handles DataGridViewBusyCodes.KeyUp
        TeamQTrace.TraceVerbose(System.Reflection.MethodInfo.GetCurrentMethod().Name & " " & e.KeyCode.ToString)

        ' Escape can cancel a cell edit or a new row without raising any data event, so the
        ' buttons are worked out again here.
        If e.KeyCode = Keys.Escape Then
            prvSetButtonStates()
        End If
    End Sub

    ''' <summary>
    ''' Mono's grid raises no UserDeletingRow on Delete; the key runs its checks first.
    ''' </summary>
    Private Sub DataGridViewBusyCodes_KeyDown(sender As Object, e As KeyEventArgs) Handles DataGridViewBusyCodes.KeyDown
        ' The buttons are worked out again once the grid has removed the rows.
        If ClientFormGlobals.CheckRowsDeletedByKey(DataGridViewBusyCodes, e, AddressOf DataGridViewBusyCodes_UserDeletingRow) Then BeginInvoke(New MethodInvoker(AddressOf prvSetButtonStates))
    End Sub

    ''' <summary>
    ''' Delete in the assignments grid, as in the codes grid; it has no checks of its own.
    ''' </summary>
    Private Sub DataGridViewAssignments_KeyDown(sender As Object, e As KeyEventArgs) Handles DataGridViewAssignments.KeyDown
        If ClientFormGlobals.CheckRowsDeletedByKey(DataGridViewAssignments, e, Nothing) Then BeginInvoke(New MethodInvoker(AddressOf prvSetButtonStates))
    End Sub

    ''' <summary>
    ''' The deletion is not cancelled; it becomes a pending change saved with the next Accept.
    ''' </summary>
    Private Sub DataGridViewBusyCodes_UserDeletingRow(sender As Object, e As DataGridViewRowCancelEventArgs) Handles DataGridViewBusyCodes.UserDeletingRow
        TeamQTrace.TraceDebug(System.Reflection.MethodInfo.GetCurrentMethod().Name & " Index=" & e.Row.Index.ToString & ", Code=" & e.Row.Cells("Code").Value.ToString)
    End Sub

#End Region

#Region "Members DataGridView Events"

    Private Sub DataGridViewAssignments_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridViewAssignments.CellClick
        With DataGridViewAssignments
            ' Same editing switch as in the busy codes grid.
            If e.ColumnIndex = -1 Then
                'Disable direct editing if we clicked on a row header
                .EditMode = DataGridViewEditMode.EditOnKeystrokeOrF2
                .EndEdit()
            Else
                'Enable direct editing if we clicked on a cell
                If .EditMode <> DataGridViewEditMode.EditOnEnter Then
                    .EditMode = DataGridViewEditMode.EditOnEnter
                    .BeginEdit(True)
                End If
            End If
        End With
    End Sub

    Private Sub DataGridViewAssignments_CellLeave(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridViewAssignments.CellLeave
        TeamQTrace.TraceVerbose(System.Reflection.MethodInfo.GetCurrentMethod().Name & " Row=" & e.RowIndex.ToString & ", Col=" & e.ColumnIndex.ToString)
        'if the cell leaving is the TeamID cell, then make sure the CurrentCell value is committed
        If DataGridViewAssignments.CurrentCell IsNot Nothing AndAlso DataGridViewAssignments.CurrentCell.ColumnIndex = DataGridViewAssignments.Columns("TeamID").Index AndAlso DataGridViewAssignments.IsCurrentCellDirty Then
            ' Pairs with CurrentCellDirtyStateChanged, which skips TeamID, so the full number is
            ' validated once when the cell is left.
            DataGridViewAssignments.CommitEdit(DataGridViewDataErrorContexts.Commit)
        End If
    End Sub

    Private Sub DataGridViewAssignments_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridViewAssignments.CellValueChanged
        Dim RowPending As Boolean
        TeamQTrace.TraceDebug(System.Reflection.MethodInfo.GetCurrentMethod().Name & " Row=" & e.RowIndex.ToString & ", Col=" & e.ColumnIndex.ToString & ", Value=" & DataGridViewAssignments.Rows(e.RowIndex).Cells(e.ColumnIndex).Value.ToString)
        'Make sure the row validates OK
        RowPending = DataGridViewAssignments.Rows(e.RowIndex).ErrorText.Length > 0

        'Fix the button states for the errors
        prvSetButtonStates(RowPending)
    End Sub

    Private Sub DataGridViewAssignments_CurrentCellDirtyStateChanged(sender As Object, e As EventArgs) Handles DataGridViewAssignments.CurrentCellDirtyStateChanged
        TeamQTrace.TraceVerbose(System.Reflection.MethodInfo.GetCurrentMethod().Name & " Dirty=" & DataGridViewAssignments.IsCurrentCellDirty.ToString)

        'This event gets called when the current cell in the DGV changes to dirty or clean.
        'Commit any changes immediately so we can catch the error in the DataError event.
        'Catch changes in any other column besides the Team column
        If DataGridViewAssignments.CurrentCell IsNot Nothing AndAlso
                DataGridViewAssignments.CurrentCell.ColumnIndex <> DataGridViewAssignments.Columns("TeamID").Index AndAlso
                DataGridViewAssignments.IsCurrentCellDirty Then
            ' TeamID is left out for the same reason as Code in the busy codes grid, so
            ' ColumnChanging sees the whole number rather than its first digit.
            DataGridViewAssignments.CommitEdit(DataGridViewDataErrorContexts.Commit)
        End If

    End Sub

    Private Sub DataGridViewAssignments_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles DataGridViewAssignments.DataError
        TeamQTrace.TraceEvent(System.Reflection.MethodInfo.GetCurrentMethod().Name & " Error=" & e.Exception.Message)
        MessageBox.Show(e.Exception.Message & vbCrLf & " (Col " & e.ColumnIndex.ToString & ", Row " & e.RowIndex.ToString & ")",
                        "Data Error",
                        MessageBoxButtons.OK,
                        MessageBoxIcon.Exclamation)
        If DataGridViewAssignments.IsCurrentCellInEditMode Then
            DataGridViewAssignments.CancelEdit()
        End If
    End Sub

    Private Sub DataGridViewAssignments_EditingControlShowing(sender As Object, e As DataGridViewEditingControlShowingEventArgs) Handles DataGridViewAssignments.EditingControlShowing

        Dim AutoCompleteCollection As AutoCompleteStringCollection
        Dim DataRow As DataRow
        Dim TeamID As String

        'Restrict keyboard input in the TeamID column
        TeamQTrace.TraceVerbose(System.Reflection.MethodInfo.GetCurrentMethod().Name & " Text=" & e.Control.Text)

        If TypeOf e.Control Is TextBox Then
            With CType(e.Control, TextBox)
                'get rid of any old handlers that may be assigned, just to be safe.
                RemoveHandler .KeyDown, AddressOf prvNumericTextBoxKeyDownHandler
                Select Case DataGridViewAssignments.CurrentCell.OwningColumn.Name
                    Case "TeamID"
                        'Restrict entry to numbers
                        AddHandler .KeyDown, AddressOf prvNumericTextBoxKeyDownHandler

                        'Get a collection with TeamIDs that don't already have assignments
                        AutoCompleteCollection = New AutoCompleteStringCollection
                        ' The list is rebuilt every time the editor opens. Find searches only the
                        ' current code's filtered assignments, so the list offers the teams not
                        ' yet assigned to this code.
                        For Each DataRow In m_TeamsDataTable.Rows
                            ' Column 1 is TeamID only because prvInitializeTeamsDataTable selects
                            ' GUID, TeamID, TeamName in that order.
                            TeamID = DataRow(1).ToString
                            'If no row with this TeamID is found, then add it to the list.
                            If -1 = m_TeamAssignmentsBindingSource.Find("TeamID", TeamID) Then
                                AutoCompleteCollection.Add(TeamID)
                            End If
                        Next

                        'Enable AutoComplete based on only teams that don't already have assignments
                        .AutoCompleteMode = AutoCompleteMode.Suggest
                        .AutoCompleteSource = AutoCompleteSource.CustomSource
                        .AutoCompleteCustomSource = AutoCompleteCollection

                    Case Else
                        'No text entry restriction
                End Select
            End With
        End If

    End Sub

    Private Sub DataGridViewAssignments_KeyUp(sender As Object, e As KeyEventArgs) Handles DataGridViewAssignments.KeyUp
        TeamQTrace.TraceVerbose(System.Reflection.MethodInfo.GetCurrentMethod().Name & " " & e.KeyCode.ToString)

        If e.KeyCode = Keys.Escape Then
            prvSetButtonStates()
        End If

    End Sub

    ''' <summary>
    ''' Shading is applied only when grid rows are created, such as when the filter changes or the
    ''' tables are refilled. Toggling a code's Enabled value does not recolour assignment rows
    ''' already shown. The code's Enabled value is read from m_CodesDataTable, so an unsaved change
    ''' to it counts.
    ''' </summary>
    Private Sub DataGridViewAssignments_RowsAdded(sender As Object, e As DataGridViewRowsAddedEventArgs)

        Dim DataRows() As DataRow
        Dim EnabledFlag As Boolean
        Dim Counter As Integer
        TeamQTrace.TraceEvent(System.Reflection.MethodInfo.GetCurrentMethod().Name & " Rows=" & e.RowCount)
        ' Color AddedRows accordingly.
        For Counter = e.RowIndex To e.RowIndex + e.RowCount - 1
            With DataGridViewAssignments
                'Cell.Value returns Nothing if it hasn't been set yet
                'Cell.Value returns DBNull value if value has been set to DBNull.

                'If the busycode has been set and is not DBNull then
                If .Rows(Counter).Cells("BusyCodeGUID").Value IsNot Nothing AndAlso Not IsDBNull(.Rows(Counter).Cells("BusyCodeGUID").Value) Then
                    'Get the associated busycode data row
                    DataRows = m_CodesDataTable.Select("GUID='" & CType(.Rows(Counter).Cells("BusyCodeGUID").Value, Guid).ToString("D") & "'")
                    If DataRows.Count > 0 Then
                        'Mark the Enabled cell in any rows where the associated busycode is disabled
                        EnabledFlag = CType(DataRows(0)("Enabled"), Boolean)
                        If EnabledFlag Then
                            .Rows(Counter).Cells("Enabled").Style.BackColor = .DefaultCellStyle.BackColor
                            .Rows(Counter).Cells("Enabled").Style.SelectionBackColor = .DefaultCellStyle.SelectionBackColor
                            .Rows(Counter).Cells("Enabled").ToolTipText = ""
                        Else
                            .Rows(Counter).Cells("Enabled").Style.BackColor = Drawing.Color.FromKnownColor(Drawing.KnownColor.Info)
                            .Rows(Counter).Cells("Enabled").Style.SelectionBackColor = Drawing.Color.Yellow
                            .Rows(Counter).Cells("Enabled").ToolTipText = "Busy Code is Disabled"
                        End If
                    End If
                End If
            End With
        Next

    End Sub

#End Region

#End Region

#Region "Private functions and subroutines"

    ''' <summary>
    ''' Loads every busy code ordered by Code and builds the grid columns. Columns are added here,
    ''' so a second call would add them again.
    ''' </summary>
    Private Sub prvInitializeCodesGrid()
        TeamQTrace.TraceVerbose(System.Reflection.MethodInfo.GetCurrentMethod().Name)

        Const SelectCommand As String =
            "SELECT GUID, Code, Description, Enabled " &
            "FROM BusyCodes ORDER BY Code"

        'Initialize the Busy Codes table data adapter to support the BusyCodes DataGridView
        m_CodesDataAdapter = New SqlDataAdapter(SelectCommand, m_ConnectionString)

        'Initialize the Busy Codes table command builder to enable automated updates
        Dim CodesDataCommandBuilder As New SqlCommandBuilder(m_CodesDataAdapter)

        'Initialize the Busy Codes table data table for the binding source
        m_CodesDataTable = New DataTable
        ClientFormGlobals.IgnoreUnchangedEdits(m_CodesDataTable)
        ' The validation and CurrentChanged handlers are attached only after the Fill below, so
        ' loading rows triggers neither.
        m_CodesBindingSource = New BindingSource

        ' Enabled is read into a Boolean column, the value Mono's check box cell shows and keeps
        ' (it reads 1 as unchecked and writes 0 back); the builder's Int parameter sends it as 0/1.
        m_CodesDataTable.Columns.Add("Enabled", GetType(Boolean))
        'Initialize the Busy Codes table data adapter for the grid
        m_CodesDataAdapter.Fill(m_CodesDataTable)

        'Initialize the binding source for the grid
        m_CodesBindingSource.DataSource = m_CodesDataTable

        'Add the row change handlers
        AddHandler m_CodesBindingSource.CurrentChanged, AddressOf m_CodesBindingSource_CurrentChanged

        'Add the table column change handlers
        AddHandler m_CodesDataTable.ColumnChanging, AddressOf m_CodesDataTable_ColumnChanging

        With Me

            'Initialize the Busy Codes Code column
            Dim CodesCode As New DataGridViewTextBoxColumn
            With CodesCode
                .Name = "Code"
                .HeaderText = .Name
                .DataPropertyName = .Name
                .AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
                .FillWeight = 40
                .MinimumWidth = 50
                .ToolTipText = "Busy code number"
            End With

            'Initialize the Busy Codes  Description column
            Dim BusyCodeDescription As New DataGridViewTextBoxColumn
            With BusyCodeDescription
                .Name = "Description"
                .HeaderText = .Name
                .DataPropertyName = .Name
                .AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
                .FillWeight = 60
                .MinimumWidth = 50
                .ToolTipText = "Busy code description"
            End With

            'Initialize the Busy Codes Enabled column
            Dim CodesEnabled As New DataGridViewCheckBoxColumn
            With CodesEnabled
                .Name = "Enabled"
                .HeaderText = .Name
                .DataPropertyName = .Name

                ' Enabled is stored as the integers 0 and 1, so the check box maps to those rather
                ' than to Boolean.
                ' The Boolean table column takes them as False and True.
                .ValueType = GetType(Integer)
                .FalseValue = 0
                .TrueValue = 1
                If m_SupervisorGUID <> Nothing Then
                    'Enabled changes are only for global administrator
                    .ReadOnly = True
                    .DefaultCellStyle.BackColor = Drawing.Color.WhiteSmoke
                    .DefaultCellStyle.SelectionBackColor = Drawing.Color.FromKnownColor(Drawing.KnownColor.InactiveCaption)
                    .DefaultCellStyle.SelectionForeColor = Drawing.Color.FromKnownColor(Drawing.KnownColor.InactiveCaptionText)
                End If
                .ToolTipText = "Whether the busy code is enabled system-wide."
            End With

            'Initialize the Busy Codes GUID column
            Dim CodesGUID As New DataGridViewTextBoxColumn
            With CodesGUID
                .Name = "GUID"
                .HeaderText = .Name
                .DataPropertyName = .Name
                .ValueType = GetType(Guid)
                .Visible = False
            End With

            'Initialize the Busy Codes grid view
            With Me.DataGridViewBusyCodes
                .AllowUserToResizeRows = False
                .AutoGenerateColumns = False
                .BorderStyle = BorderStyle.Fixed3D
                .EditMode = DataGridViewEditMode.EditOnKeystrokeOrF2

                'Columns need to be added only once
                .Columns.Add(CodesCode)
                .Columns.Add(BusyCodeDescription)
                .Columns.Add(CodesEnabled)
                .Columns.Add(CodesGUID)
                .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells
            End With

            'Bind the grid to the binding source
            DataGridViewBusyCodes.DataSource = m_CodesBindingSource
            ClientFormGlobals.KeepOneNewRow(DataGridViewBusyCodes, AddressOf prvSetButtonStates)

        End With

    End Sub

    ''' <summary>
    ''' Loads either every assignment or only those of the supervisor's teams, and builds the
    ''' commands used to save them.
    ''' </summary>
    Private Sub prvInitializeAssignmentsGrid()
        TeamQTrace.TraceVerbose(System.Reflection.MethodInfo.GetCurrentMethod().Name)

        Dim EmptyGuid As Guid = Nothing
        Dim SelectCommand As String
        If m_SupervisorGUID = EmptyGuid Then
            ' LEFT OUTER JOIN keeps assignments whose team row is missing; they load with blank
            ' TeamID and TeamName.
            SelectCommand =
                "SELECT TeamBusyCodes.GUID, TeamBusyCodes.TeamGUID, TeamBusyCodes.BusyCodeGUID, TeamBusyCodes.Enabled, Teams.TeamID, Teams.TeamName " &
                "FROM TeamBusyCodes " &
                "LEFT OUTER JOIN Teams ON TeamBusyCodes.TeamGUID = Teams.GUID " &
                "ORDER BY Teams.TeamID;"
        Else
            ' Only teams on which this agent holds a membership with Supervisor = 1 are loaded,
            ' matching the team list from prvInitializeTeamsDataTable.
            SelectCommand =
                "SELECT TeamBusyCodes.GUID, TeamBusyCodes.TeamGUID, TeamBusyCodes.BusyCodeGUID, TeamBusyCodes.Enabled, Teams.TeamID, Teams.TeamName " &
                "FROM Memberships " &
                "INNER JOIN TeamBusyCodes ON Memberships.TeamGUID = TeamBusyCodes.TeamGUID " &
                "INNER JOIN Teams ON Memberships.TeamGUID = Teams.GUID " &
                "WHERE (Memberships.Supervisor = 1) AND (Memberships.AgentGUID = @AgentGUID) " &
                "ORDER BY Teams.TeamID;"
        End If

        'Initialize the Team Assignments table data adapter to support the TeamBusyCodes DataGridView
        m_TeamAssignmentsDataAdapter = New SqlDataAdapter(SelectCommand, m_ConnectionString)
        If m_SupervisorGUID <> EmptyGuid Then
            m_TeamAssignmentsDataAdapter.SelectCommand.Parameters.Add("@AgentGUID", SqlDbType.UniqueIdentifier).Value = m_SupervisorGUID
        End If

        'Initialize the Team Assignments adapter command builder to enable automated updates
        Dim TeamAssignmentDataCommandBuilder As New SqlCommandBuilder(m_TeamAssignmentsDataAdapter)
        With m_TeamAssignmentsDataAdapter
            'Add the DeleteCommand handler
            .DeleteCommand = New SqlCommand
            ' All three commands share the select command's connection. Update opens it if it is
            ' closed and closes it again afterwards.
            .DeleteCommand.Connection = .SelectCommand.Connection
            With .DeleteCommand
                .CommandText =
                    "DELETE FROM TeamBusyCodes " &
                    "WHERE GUID = @GUID;"
                .CommandType = CommandType.Text
                .Parameters.Add(New SqlParameter("@GUID", SqlDbType.UniqueIdentifier))
            End With

            'Add the InsertCommand handler
            .InsertCommand = New SqlCommand
            .InsertCommand.Connection = .SelectCommand.Connection
            With .InsertCommand
                .CommandText =
                    "INSERT INTO TeamBusyCodes (GUID,TeamGUID,BusyCodeGUID,Enabled) " &
                    "VALUES (@GUID,@TeamGUID,@BusyCodeGUID,@Enabled);"
                .CommandType = CommandType.Text
                .Parameters.Add(New SqlParameter("@GUID", SqlDbType.UniqueIdentifier))
                .Parameters.Add(New SqlParameter("@TeamGUID", SqlDbType.UniqueIdentifier))
                .Parameters.Add(New SqlParameter("@BusyCodeGUID", SqlDbType.UniqueIdentifier))
                .Parameters.Add(New SqlParameter("@Enabled", SqlDbType.Int))
            End With

            'Add the UpdateCommand handler
            .UpdateCommand = New SqlCommand
            .UpdateCommand.Connection = .SelectCommand.Connection
            With .UpdateCommand
                ' The row is matched on GUID alone and BusyCodeGUID is not written. An assignment
                ' therefore cannot be moved to another code, and the saved values replace whatever
                ' the database holds.
                .CommandText =
                    "UPDATE TeamBusyCodes " &
                    "SET TeamGUID=@TeamGUID, Enabled=@Enabled " &
                    "WHERE GUID=@GUID;"
                .CommandType = CommandType.Text
                .Parameters.Add(New SqlParameter("@GUID", SqlDbType.UniqueIdentifier))
                .Parameters.Add(New SqlParameter("@TeamGUID", SqlDbType.UniqueIdentifier))
                .Parameters.Add(New SqlParameter("@Enabled", SqlDbType.Int))
            End With

        End With

        'Initialize the Team Assignments table data table and binding source
        m_TeamAssignmentsDataTable = New DataTable
        ClientFormGlobals.IgnoreUnchangedEdits(m_TeamAssignmentsDataTable)
        m_TeamAssignmentsBindingSource = New BindingSource

        ' Boolean for the check box cell, as for the codes' Enabled.
        m_TeamAssignmentsDataTable.Columns.Add("Enabled", GetType(Boolean))
        'Fill the Team Assignments data table
        m_TeamAssignmentsDataAdapter.Fill(m_TeamAssignmentsDataTable)

        'Bind the Team Assignments data table to the binding source
        m_TeamAssignmentsBindingSource.DataSource = m_TeamAssignmentsDataTable

        'Add the row-specific event handlers
        AddHandler m_TeamAssignmentsBindingSource.CurrentChanged, AddressOf m_TeamAssignmentsBindingSource_CurrentChanged

        'Add the table column change handlers
        AddHandler m_TeamAssignmentsDataTable.ColumnChanging, AddressOf m_TeamAssignmentsDataTable_ColumnChanging

        With Me

            'Initialize the Team ID column
            Dim TeamID As New DataGridViewTextBoxColumn
            With TeamID
                .Name = "TeamID"
                .HeaderText = .Name
                .DataPropertyName = .Name
                .AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
                .FillWeight = 40
                .MinimumWidth = 50
                .ToolTipText = "Team ID number"
            End With

            'Initialize the Assignments Team Name column
            Dim AssignmentsTeamName As New DataGridViewTextBoxColumn
            With AssignmentsTeamName
                .Name = "TeamName"
                .HeaderText = .Name
                .DataPropertyName = .Name
                .AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
                .FillWeight = 60
                .MinimumWidth = 50
                .ReadOnly = True
                .DefaultCellStyle.BackColor = Drawing.Color.WhiteSmoke
                .DefaultCellStyle.SelectionBackColor = Drawing.Color.FromKnownColor(Drawing.KnownColor.InactiveCaption)
                .DefaultCellStyle.SelectionForeColor = Drawing.Color.FromKnownColor(Drawing.KnownColor.InactiveCaptionText)
                .ToolTipText = "Team name (read-only)"
            End With

            'Initialize the Assignments Enabled column
            Dim AssignmentsEnabled As New DataGridViewCheckBoxColumn
            With AssignmentsEnabled
                .Name = "Enabled"
                .HeaderText = .Name
                .DataPropertyName = .Name

                .FalseValue = 0
                .TrueValue = 1
                .ToolTipText = "Whether the code is enabled for use by members of the specified team."
            End With

            'Initialize the TeamGUID column
            Dim TeamGUID As New DataGridViewTextBoxColumn
            With TeamGUID
                .Name = "TeamGUID"
                .HeaderText = .Name
                .DataPropertyName = .Name
                .ValueType = GetType(Guid)
                .Visible = False
            End With

            'Initialize the BusyCodeGUID column
            Dim BusyCodeGUID As New DataGridViewTextBoxColumn
            With BusyCodeGUID
                .Name = "BusyCodeGUID"
                .HeaderText = .Name
                .DataPropertyName = .Name
                .ValueType = GetType(Guid)
                .Visible = False
            End With


            'Initialize the Assignments grid view
            With Me.DataGridViewAssignments
                .AllowUserToResizeRows = False
                .AutoGenerateColumns = False
                .BorderStyle = BorderStyle.Fixed3D
                .EditMode = DataGridViewEditMode.EditOnKeystrokeOrF2

                'Set the columns once only
                .Columns.Add(TeamID)
                .Columns.Add(AssignmentsTeamName)
                .Columns.Add(AssignmentsEnabled)
                ' BusyCodeGUID must stay a hidden grid column because RowsAdded reads it from the
                ' row's cells.
                .Columns.Add(BusyCodeGUID)
                .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells
            End With

            'Register a data grid formatting routine
            AddHandler DataGridViewAssignments.RowsAdded, AddressOf DataGridViewAssignments_RowsAdded
            DataGridViewAssignments.DataSource = m_TeamAssignmentsBindingSource
            ClientFormGlobals.KeepOneNewRow(DataGridViewAssignments, AddressOf prvSetButtonStates)
        End With

    End Sub

    ''' <summary>
    ''' This table is not in the dataset, so it is never saved and never counts as a pending change.
    ''' Its column order is relied on by the TeamID autocomplete.
    ''' </summary>
    Private Sub prvInitializeTeamsDataTable()
        TeamQTrace.TraceVerbose(System.Reflection.MethodInfo.GetCurrentMethod().Name)

        'Get all the teams for this supervisor
        Dim SelectCommand As String
        Dim EmptyGuid As Guid = Nothing
        If m_SupervisorGUID = EmptyGuid Then
            SelectCommand = "SELECT GUID, TeamID, TeamName FROM Teams;"
        Else
            SelectCommand = "SELECT Teams.GUID, Teams.TeamID, Teams.TeamName " &
                            "FROM Teams " &
                            "INNER JOIN Memberships ON Teams.GUID = Memberships.TeamGUID " &
                            "WHERE (Memberships.Supervisor = 1) " &
                            "AND (Memberships.AgentGUID = @AgentGUID) " &
                            "ORDER BY Teams.TeamID;"
        End If
        'Add the data adapters
        m_TeamsDataAdapter = New SqlDataAdapter(SelectCommand, m_ConnectionString)
        If m_SupervisorGUID <> EmptyGuid Then
            m_TeamsDataAdapter.SelectCommand.Parameters.Add("@AgentGUID", SqlDbType.UniqueIdentifier).Value = m_SupervisorGUID
        End If
        m_TeamsDataTable = New DataTable
        'Initialize the table data table to support the Default DataGridView Cell listing
        m_TeamsDataAdapter.Fill(m_TeamsDataTable)
    End Sub

    Private Sub prvAcceptDataChanges()
        TeamQTrace.TraceVerbose(System.Reflection.MethodInfo.GetCurrentMethod().Name)

        ' Codes are saved before assignments, so an assignment made for a newly added code is
        ' inserted after the code it refers to.
        prvSaveCodesData()
        prvSaveAssignmentsData()
        ' The refill is skipped when any row failed, because Clear would drop the failed rows and
        ' their error text before the user can correct them.
        If Not m_BusyCodesFormDataSet.HasErrors Then
            'Refresh everything
            prvRefreshGrids()
        End If
        prvSetButtonStates()

        ' After a failed row, prvSetButtonStates has set the label to "Data error encountered", so
        ' the saved message is not shown.
        If ToolStripStatusLabel.Text.Length = 0 Then
            ToolStripStatusLabel.Text = "Database changes saved"
        End If
    End Sub

    Private Sub prvRejectDataChanges()
        TeamQTrace.TraceVerbose(System.Reflection.MethodInfo.GetCurrentMethod().Name)

        'We have to manually cancel any edits or new row additions before the RejectChanges
        'will allow us to roll back pending changes.
        ClientFormGlobals.LeaveRowsBeforeReject(DataGridViewBusyCodes, DataGridViewAssignments)
        DataGridViewBusyCodes.CancelEdit()
        m_CodesBindingSource.EndEdit()
        m_CodesDataTable.RejectChanges()

        DataGridViewAssignments.CancelEdit()
        m_TeamAssignmentsBindingSource.EndEdit()
        m_TeamAssignmentsDataTable.RejectChanges()

        ' RejectChanges restores only what was loaded; the refill then brings in anything changed
        ' in the database since.
        prvRefreshGrids()

        prvSetButtonStates()

        If ToolStripStatusLabel.Text.Length = 0 Then
            ToolStripStatusLabel.Text = "Database changes discarded"
        End If
    End Sub

    Private Sub prvNumericTextBoxKeyDownHandler(sender As Object, e As KeyEventArgs)
        'Intercept unwanted characters.
        Select Case e.KeyCode
            ' These keys are swallowed so codes and team IDs can be typed without those
            ' characters. SuppressKeyPress keeps the character from reaching the text box. All
            ' other keys go to the shared handler.
            Case Keys.OemPeriod, Keys.OemMinus, Keys.Subtract, Keys.Decimal
                'Disallow un-necessary punctuation
                e.SuppressKeyPress = True
                e.Handled = True
            Case Else
                ClientFormGlobals.NumericTextBoxKeyDownHandler(sender, e)
        End Select
    End Sub

    ''' <summary>
    ''' Clear and Fill throw away every local change and row error. Callers reach this only after a
    ''' full save, after rejecting, or with nothing pending. Teams are refilled first because
    ''' assignment validation reads them.
    ''' </summary>
    Private Sub prvRefreshGrids()
        TeamQTrace.TraceVerbose(System.Reflection.MethodInfo.GetCurrentMethod().Name)
        'Re-initialize the teams data table
        m_TeamsDataTable.Clear()
        m_TeamsDataAdapter.Fill(m_TeamsDataTable)

        'Re-initialize the assignments data table
        RemoveHandler m_TeamAssignmentsBindingSource.CurrentChanged, AddressOf m_TeamAssignmentsBindingSource_CurrentChanged
        ' CurrentChanged is detached while the table is cleared and refilled, since Clear and Fill
        ' each move Current. The codes handler is also off, so the assignments filter is applied
        ' once at the end instead.
        ' As in the Teams window, the grids hear of the reload once, through ResetBindings: Mono's
        ' grid loses the rows that Clear and Fill report one by one.
        m_TeamAssignmentsBindingSource.RaiseListChangedEvents = False
        m_TeamAssignmentsDataTable.Clear()
        m_TeamAssignmentsDataAdapter.Fill(m_TeamAssignmentsDataTable)
        m_TeamAssignmentsBindingSource.RaiseListChangedEvents = True
        m_TeamAssignmentsBindingSource.ResetBindings(False)
        AddHandler m_TeamAssignmentsBindingSource.CurrentChanged, AddressOf m_TeamAssignmentsBindingSource_CurrentChanged

        'Re-initialize the busy codes data table
        RemoveHandler m_CodesBindingSource.CurrentChanged, AddressOf m_CodesBindingSource_CurrentChanged
        m_CodesBindingSource.RaiseListChangedEvents = False
        m_CodesDataTable.Clear()
        m_CodesDataAdapter.Fill(m_CodesDataTable)
        m_CodesBindingSource.RaiseListChangedEvents = True
        m_CodesBindingSource.ResetBindings(False)
        AddHandler m_CodesBindingSource.CurrentChanged, AddressOf m_CodesBindingSource_CurrentChanged

        'Set the filter on the team assignments
        ' The placeholder is off meanwhile, as in CurrentChanged.
        DataGridViewAssignments.AllowUserToAddRows = False
        prvSetAssignmentsFilter()

        'Set the button states for the re-filled tables
        prvSetButtonStates()

    End Sub

    Private Sub prvSaveAssignmentsData()
        Dim ErrorMessage As String
        Dim ErrorString As String
        Dim DataRow As DataRow
        TeamQTrace.TraceVerbose(System.Reflection.MethodInfo.GetCurrentMethod().Name)

        'Finalize any data changes
        DataGridViewAssignments.EndEdit()
        ' EndEdit on the grid and then on the binding source pushes an open cell edit and a
        ' pending new row into the table. Update sends only rows the table already holds.
        m_TeamAssignmentsBindingSource.EndEdit()

        'Update allows us to continue with other row changes even with a pending error. So we do that here.
        m_TeamAssignmentsDataAdapter.ContinueUpdateOnError = True
        ' With ContinueUpdateOnError, each failing row gets a RowError and keeps its pending
        ' state, while the other rows are written and accepted. For example, with three changed
        ' rows of which one fails, two are saved and one stays pending with its error.
        m_TeamAssignmentsDataAdapter.Update(m_TeamAssignmentsDataTable)
        ' Redraws the grid so the new error icons appear.
        DataGridViewAssignments.Refresh()

        'We'll inform the user if there's an error (that we didn't catch in the DataError handler)
        If m_TeamAssignmentsDataTable.HasErrors Then

            'Concatenate all the row errors together....
            ErrorString = ""
            For Each DataRow In m_TeamAssignmentsDataTable.Rows
                If DataRow.HasErrors Then
                    ErrorString = ErrorString & DataRow.RowError & " "
                End If
            Next

            'Show the dataset exceptions to the user
            ErrorMessage = "Errors were encountered while attempting to save the Team Assignments data. The operation has been aborted."
            If Not String.IsNullOrEmpty(ErrorString) Then
                ErrorMessage = ErrorMessage & ControlChars.NewLine & ControlChars.NewLine & ErrorString
            End If

            ClientFormGlobals.MessageDialog(ErrorMessage,
                                            Me.Text,
                                            MessageBoxForm.MessageButtonConstants.OkOnly,
                                            MessageBoxForm.MessageIconConstants.Warning,
                                            FormStartPosition.CenterParent,
                                            False)
        End If

    End Sub

    Private Sub prvSaveCodesData()
        Dim ErrorMessage As String
        Dim ErrorString As String
        Dim DataRow As DataRow
        TeamQTrace.TraceVerbose(System.Reflection.MethodInfo.GetCurrentMethod().Name)

        'Finalize any data changes
        DataGridViewBusyCodes.EndEdit()
        m_CodesBindingSource.EndEdit()

        'Update allows us to continue with other row changes even with a pending error. So we do that here.
        m_CodesDataAdapter.ContinueUpdateOnError = True
        ' Same partial-save rule as in prvSaveAssignmentsData.
        m_CodesDataAdapter.Update(m_CodesDataTable)
        DataGridViewBusyCodes.Refresh()

        'We'll inform the user if there's an error (that we didn't catch in the DataError handler)
        If m_CodesDataTable.HasErrors Then

            'Concatenate all the row errors together....
            ErrorString = ""
            For Each DataRow In m_CodesDataTable.Rows
                If DataRow.HasErrors Then
                    ErrorString = ErrorString & DataRow.RowError & " "
                End If
            Next

            'Show the dataset exceptions to the user
            ErrorMessage = "Errors were encountered while attempting to save the Busy Codes data. The operation has been aborted."
            If Not String.IsNullOrEmpty(ErrorString) Then
                ErrorMessage = ErrorMessage & ControlChars.NewLine & ControlChars.NewLine & ErrorString
            End If

            ClientFormGlobals.MessageDialog(ErrorMessage,
                                            Me.Text,
                                            MessageBoxForm.MessageButtonConstants.OkOnly,
                                            MessageBoxForm.MessageIconConstants.Warning,
                                            FormStartPosition.CenterParent,
                                            False)
        End If

    End Sub

    Private Sub prvSetAssignmentsFilter()
        Dim BusyCodeGUID As Guid
        TeamQTrace.TraceVerbose(System.Reflection.MethodInfo.GetCurrentMethod().Name)


        'Filter the assignments Datatable/BindingSource when the current busy code changes
        If m_CodesBindingSource.Current IsNot Nothing Then
            BusyCodeGUID = CType(DirectCast(m_CodesBindingSource.Current, DataRowView).Row.Item("GUID"), Guid)
            ' Format "D" gives the GUID as hyphenated hex groups, which the filter compares with
            ' the BusyCodeGUID column.
            m_TeamAssignmentsBindingSource.Filter = "BusyCodeGUID = '" & BusyCodeGUID.ToString("D") & "'"
            DataGridViewAssignments.AllowUserToAddRows = True
        Else
            ' With no current code, the grid shows every loaded assignment. Adding is switched off
            ' because TableNewRow needs a current code's GUID.
            m_TeamAssignmentsBindingSource.Filter = ""
            DataGridViewAssignments.AllowUserToAddRows = False
        End If

        TeamQTrace.TraceVerbose(System.Reflection.MethodInfo.GetCurrentMethod().Name & " " & m_TeamAssignmentsBindingSource.Filter)

    End Sub

    Private Sub prvSetButtonStates()
        prvSetButtonStates(False)
    End Sub

    ''' <summary>
    ''' Nothing happens until Load has built the dataset. IsCurrentRowDirty covers edits still in a
    ''' grid that HasChanges cannot see yet. With an error, Accept and Refresh are off and only
    ''' Reject stays on. The label is left empty only when nothing is pending, and
    ''' prvAcceptDataChanges and prvRejectDataChanges rely on that to post their own message.
    ''' </summary>
    Private Sub prvSetButtonStates(RowErrorPending As Boolean)
        TeamQTrace.TraceVerbose(System.Reflection.MethodInfo.GetCurrentMethod().Name)
        If m_BusyCodesFormDataSet IsNot Nothing Then
            If m_BusyCodesFormDataSet.HasChanges OrElse DataGridViewBusyCodes.IsCurrentRowDirty OrElse DataGridViewAssignments.IsCurrentRowDirty Then
                ButtonReject.Enabled = True
                If m_BusyCodesFormDataSet.HasErrors OrElse RowErrorPending Then
                    ButtonAccept.Enabled = False
                    ButtonRefresh.Enabled = False
                    ToolStripStatusLabel.Text = "Data error encountered"
                Else
                    ButtonAccept.Enabled = True
                    ButtonRefresh.Enabled = True
                    ToolStripStatusLabel.Text = "Database changes pending"
                End If
            Else
                ButtonReject.Enabled = False
                ButtonAccept.Enabled = False
                ButtonRefresh.Enabled = True
                ToolStripStatusLabel.Text = ""
            End If
        End If
    End Sub

#End Region

End Class
