Imports System.Data.SqlClient

Partial Public Class ManageTeamsForm
    Inherits System.Windows.Forms.Form

#Region "Private Data Members"

    ' The collection of tables (actually we only use one table)

    ' Bindings to make the data flow from the tables to the grid and textboxes.

    ' TeamMembers are persisted via an SqlDataAdapter and DataTable objects.
    ' When the form is opened, the table is filled with the team member data

    ' Other tables to hold Avaya reference data, used to validate new team members

    ' Code Assignments are persisted via an SqlDataAdapter and DataTable objects.
    ' When the form is created, the table is filled with the code assignment data

    ' Other tables to hold Avaya reference data, used to validate code assignments

#End Region

#Region "DataTable.RowUpdated Event Handlers"

    ' ======================================================================
    ' Event fired after a row has been updated by the DataAdapter
    ' ======================================================================
    Private Sub m_MembersDataAdapter_RowUpdated(ByVal sender As Object, _
                    ByVal e As SqlRowUpdatedEventArgs) _
                    Handles m_MembersDataAdapter.RowUpdated

        ' Handle Errors
        If e.Row.RowState = DataRowState.Deleted Then
            ' The row is still Deleted here because accepting changes happens after this event, so
            ' only Original can be read.
            TeamQTrace.TraceEvent(System.Reflection.MethodBase.GetCurrentMethod.Name & _
                        " TeamGUID=" & e.Row("TeamGUID", DataRowVersion.Original).ToString & _
                        " AgentGUID=" & e.Row("AgentGUID", DataRowVersion.Original).ToString & _
                        " Supervisor=" & e.Row("Supervisor", DataRowVersion.Original).ToString & _
                        " ReceiveCalls=" & e.Row("ReceiveCalls", DataRowVersion.Original).ToString & _
                        " AllowBusy=" & e.Row("AllowBusy", DataRowVersion.Original).ToString & _
                        " AllowPending=" & e.Row("AllowPending", DataRowVersion.Original).ToString & _
                        " MakeCalls=" & e.Row("MakeCalls", DataRowVersion.Original).ToString & _
                        " CallRecMode=" & e.Row("CallRecMode", DataRowVersion.Original).ToString & _
                        " State=" & e.Row.RowState.ToString & _
                        " HasErrors=" & e.Row.HasErrors.ToString)
        Else
            TeamQTrace.TraceEvent(System.Reflection.MethodBase.GetCurrentMethod.Name & _
                        " TeamGUID=" & e.Row("TeamGUID").ToString & _
                        " AgentGUID=" & e.Row("AgentGUID").ToString & _
                        " Supervisor=" & e.Row("Supervisor").ToString & _
                        " ReceiveCalls=" & e.Row("ReceiveCalls").ToString & _
                        " AllowBusy=" & e.Row("AllowBusy").ToString & _
                        " AllowPending=" & e.Row("AllowPending").ToString & _
                        " MakeCalls=" & e.Row("MakeCalls").ToString & _
                        " CallRecMode=" & e.Row("CallRecMode").ToString & _
                        " State=" & e.Row.RowState.ToString & _
                        " HasErrors=" & e.Row.HasErrors.ToString)
        End If

    End Sub

    ' ======================================================================
    ' Event fired before a row is updated by the DataAdapter
    ' ======================================================================
    Private Sub m_MembersDataAdapter_RowUpdating(ByVal sender As Object, _
                ByVal e As SqlRowUpdatingEventArgs) _
                Handles m_MembersDataAdapter.RowUpdating

        If e.Row.RowState = DataRowState.Added Then
            ' An added row has no Original version, so its current values are logged. The Else
            ' branch logs Original, which for a modified row means the values before the edit.
            TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name & _
                        " TeamGUID=" & e.Row("TeamGUID").ToString & _
                        " AgentGUID=" & e.Row("AgentGUID").ToString & _
                        " Supervisor=" & e.Row("Supervisor").ToString & _
                        " ReceiveCalls=" & e.Row("ReceiveCalls").ToString & _
                        " AllowBusy=" & e.Row("AllowBusy").ToString & _
                        " AllowPending=" & e.Row("AllowPending").ToString & _
                        " MakeCalls=" & e.Row("MakeCalls").ToString & _
                        " CallRecMode=" & e.Row("CallRecMode").ToString & _
                        " State=" & e.Row.RowState.ToString & _
                        " HasErrors=" & e.Row.HasErrors.ToString)
        Else
            TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name & _
                        " TeamGUID=" & e.Row("TeamGUID", DataRowVersion.Original).ToString & _
                        " AgentGUID=" & e.Row("AgentGUID", DataRowVersion.Original).ToString & _
                        " Supervisor=" & e.Row("Supervisor", DataRowVersion.Original).ToString & _
                        " ReceiveCalls=" & e.Row("ReceiveCalls", DataRowVersion.Original).ToString & _
                        " AllowBusy=" & e.Row("AllowBusy", DataRowVersion.Original).ToString & _
                        " AllowPending=" & e.Row("AllowPending", DataRowVersion.Original).ToString & _
                        " MakeCalls=" & e.Row("MakeCalls", DataRowVersion.Original).ToString & _
                        " CallRecMode=" & e.Row("CallRecMode", DataRowVersion.Original).ToString & _
                        " State=" & e.Row.RowState.ToString & _
                        " HasErrors=" & e.Row.HasErrors.ToString)
        End If
        If ClientFormGlobals.SkipBlankNewRow(e, "AgentID") Then Exit Sub

        Select Case e.Row.RowState

            Case DataRowState.Deleted
                With Me.m_MembersDataAdapter.DeleteCommand
                    ' A deleted row has only its Original version and reading the current value
                    ' throws, so the key comes from Original.
                    .Parameters("@MembershipGuid").Value = e.Row("Guid", DataRowVersion.Original)
                End With

            Case DataRowState.Modified
                With Me.m_MembersDataAdapter.UpdateCommand
                    ' Column names here ("Guid", "TeamGuid") differ in case from those used
                    ' elsewhere ("GUID", "TeamGUID"). DataRow falls back to a case-insensitive
                    ' name match, so both reach the same column. The parameter names must exist on
                    ' the adapter's command, or the indexer throws.
                    .Parameters("@MembershipGuid").Value = e.Row("Guid")
                    .Parameters("@TeamGuid").Value = e.Row("TeamGuid")
                    .Parameters("@AgentGuid").Value = e.Row("AgentGuid")
                    .Parameters("@Supervisor").Value = e.Row("Supervisor")
                    .Parameters("@ReceiveCalls").Value = e.Row("ReceiveCalls")
                    .Parameters("@AllowBusy").Value = e.Row("AllowBusy")
                    .Parameters("@AllowPending").Value = e.Row("AllowPending")
                    .Parameters("@MakeCalls").Value = e.Row("MakeCalls")
                    .Parameters("@CallRecMode").Value = e.Row("CallRecMode")
                End With

            Case DataRowState.Added
                With Me.m_MembersDataAdapter.InsertCommand
                    ' The insert sends no membership Guid, unlike update and delete. Neither this
                    ' handler nor TableNewRow sets the row's Guid column.
                    .Parameters("@TeamGuid").Value = e.Row("TeamGuid")
                    .Parameters("@AgentGuid").Value = e.Row("AgentGuid")
                    .Parameters("@Supervisor").Value = e.Row("Supervisor")
                    .Parameters("@ReceiveCalls").Value = e.Row("ReceiveCalls")
                    .Parameters("@AllowBusy").Value = e.Row("AllowBusy")
                    .Parameters("@AllowPending").Value = e.Row("AllowPending")
                    .Parameters("@MakeCalls").Value = e.Row("MakeCalls")
                    .Parameters("@CallRecMode").Value = e.Row("CallRecMode")
                End With

        End Select
    End Sub

#End Region

#Region "DataTable Cell Event Handlers"

    ' ======================================================================
    ' Member DataTable
    ' ======================================================================

    ' Handles cell-level data entry. This is the best place to
    ' perform data integrity checks because it allows you to check individual cells
    ' rather than waiting until the entire row is updated.
    Private Sub m_MembersDataTable_ColumnChanging(ByVal sender As Object, _
                ByVal e As DataColumnChangeEventArgs)


        Dim filter As String
        Dim FoundRows() As Data.DataRow
        Dim iLastPosition As Integer

        ' Get the value proposed by the user
        Dim sProposedValue As String = ""
        ' DBNull.ToString gives "", so a cleared cell fails the blank check below just like an
        ' empty string.
        If Not (e.ProposedValue Is Nothing) Then
            sProposedValue = e.ProposedValue.ToString

        End If
        Dim sOriginalValue As String = ""

        ' Get the original value
        If e.Row.HasVersion(DataRowVersion.Original) Then
            ' Only loaded or accepted rows have an Original version. For a new row sOriginalValue
            ' stays "", so any match in the duplicate check counts as a duplicate.
            sOriginalValue = e.Row.Item(e.Column.Ordinal, DataRowVersion.Original).ToString


            TeamQTrace.TraceDebug(System.Reflection.MethodBase.GetCurrentMethod.Name & " " & _
                    e.Column.ColumnName() & " changing from " & _
                    sOriginalValue & " to " & _
                    sProposedValue)
        Else


            TeamQTrace.TraceDebug(System.Reflection.MethodBase.GetCurrentMethod.Name & " Setting " & _
                    e.Column.ColumnName() & " to " & _
                    sProposedValue)
        End If

        Select Case e.Column.ColumnName

            Case "AgentID"

                ' Validate the Agent ID.
                If String.IsNullOrEmpty(sProposedValue) Then
                    ' Setting RowError does not cancel the edit: the blank value is still stored.
                    ' The row is only marked, which prvDataGridViewHasErrorText later detects.
                    e.Row.RowError = "AgentID cannot be blank"
                    Exit Sub
                End If

                ' Check for uniqueness in this table
                ' Find returns -1 when there is no match. It searches only rows visible through
                ' the binding source, so any filter on it narrows the uniqueness check. A match
                ' equal to this row's original value counts as re-entering the same agent. It
                ' passes without an error, but it also leaves AgentName unrefreshed and earlier
                ' errors uncleared.
                ' OtherRowHolds counts no match on this row itself: Mono's grid writes its AgentID
                ' back as the next new row is entered.
                If ClientFormGlobals.OtherRowHolds(Me.m_MembersBindingSource, "AgentID", sProposedValue, e.Row) Then
                    If Not sProposedValue = sOriginalValue Then
                        e.Row.RowError = "AgentID " & sProposedValue & " already exists"
                    End If
                    Exit Sub
                End If

                ' Validate the Agent ID against the Avaya select.Agent table
                filter = "AgentID=" & sProposedValue
                ' The first matching agent supplies both name and GUID. A miss returns before
                ' these are set, leaving AgentName and AgentGUID at their previous values.
                FoundRows = m_AgentsDataTable.Select(filter)
                If FoundRows.Count = 0 Then
                    e.Row.RowError = "AgentID " & sProposedValue & " does not exist"
                    Exit Sub
                End If

                ' Set up the dependent agent name column
                e.Row.Item("AgentName") = FoundRows(0).Item("AgentName")
                ' Writing AgentName and AgentGUID re-enters this handler through Case Else.
                ' AgentID still holds its old value at that point, so a new row briefly gets
                ' "AgentID cannot be blank". The ClearErrors below removes that error, so it has
                ' to stay after these assignments.
                TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name & " " & _
                    "AgentName set to '" & e.Row.Item("AgentName").ToString & "'")

                ' Set up the hidden Agent GUID column, required by the database
                e.Row.Item("AgentGUID") = FoundRows(0).Item("GUID")
                TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name & " " & _
                    "AgentGUID set to '" & e.Row.Item("AgentGUID").ToString & "'")

                ' Redisplay the agent name
                Me.m_MembersBindingSource.ResetCurrentItem()


                ' Indicate no problems
                e.Row.ClearErrors()

                ' Now validate the other columns

            Case Else
                ' Any other column edit is flagged while AgentID is null or blank. That is why
                ' TableNewRow detaches this handler while it writes defaults.
                If (IsDBNull(e.Row.Item("AgentID"))) OrElse (String.IsNullOrEmpty(e.Row.Item("AgentID").ToString)) Then
                    e.Row.RowError = "AgentID cannot be blank"
                    Exit Sub
                End If

        End Select

    End Sub

    ' This event is fired after a change is MADE IN THE DATASET
    ' If this change originated in the database update process, I would expect
    ' to receive 2 events in quick succession. Immediately after the 
    ' datareader has been executed there will be 2 or 3 changes, the third
    ' being the rowversion when that is applicable.
    ' Then the final update will be fired immediately after the update command
    Private Sub m_MembersDataTable_RowChanged(ByVal sender As Object, _
     ByVal e As DataRowChangeEventArgs) Handles m_MembersDataTable.RowChanged


        Select Case e.Action

            ' A deleted row can be read only through its Original version.
            Case DataRowAction.Delete
                TeamQTrace.TraceDebug(System.Reflection.MethodBase.GetCurrentMethod.Name & _
                    " TeamGUID=" & e.Row("TeamGUID", DataRowVersion.Original).ToString & _
                    " AgentGUID=" & e.Row("AgentGUID", DataRowVersion.Original).ToString & _
                    " Action=" & e.Action.ToString & _
                    " State=" & e.Row.RowState.ToString)

            Case DataRowAction.Add
                TeamQTrace.TraceDebug(System.Reflection.MethodBase.GetCurrentMethod.Name & _
                    " TeamGUID=" & e.Row("TeamGUID").ToString & _
                    " AgentGUID=" & e.Row("AgentGUID").ToString & _
                    " Action=" & e.Action.ToString & _
                    " State=" & e.Row.RowState.ToString)


            Case DataRowAction.Change
                TeamQTrace.TraceDebug(System.Reflection.MethodBase.GetCurrentMethod.Name & _
                    " TeamGUID=" & e.Row("TeamGUID").ToString & _
                    " AgentGUID=" & e.Row("AgentGUID").ToString & _
                    " Action=" & e.Action.ToString & _
                    " State=" & e.Row.RowState.ToString)

            ' Commit, Rollback and other actions log no column values. A rolled-back added row is
            ' detached and has no version left to read.
            Case Else
                TeamQTrace.TraceDebug(System.Reflection.MethodBase.GetCurrentMethod.Name & _
                    " Action=" & e.Action.ToString & _
                    " State=" & e.Row.RowState.ToString)
        End Select


    End Sub

    Private Sub m_MembersDataTable_TableNewRow(ByVal sender As Object, _
                ByVal e As DataTableNewRowEventArgs) Handles m_MembersDataTable.TableNewRow

        TeamQTrace.TraceDebug(System.Reflection.MethodBase.GetCurrentMethod.Name)

        ' Need to switch off data validation because resetting values will generate change events
        RemoveHandler m_MembersDataTable.ColumnChanging, AddressOf Me.m_MembersDataTable_ColumnChanging
        ' Validation is detached while the defaults are written. If it stayed attached, each
        ' assignment would reach the Case Else branch, find AgentID still empty, and mark the new
        ' row "AgentID cannot be blank". This RemoveHandler/AddHandler pair must stay balanced,
        ' because ColumnChanging is wired only through AddHandler. A team must be current: if
        ' Current is Nothing, the cast yields Nothing and reading Row throws.
        e.Row.Item("TeamGUID") = CType(m_TeamsBindingSource.Current, DataRowView).Row.Item("GUID")
        e.Row.Item("Supervisor") = 0
        e.Row.Item("ReceiveCalls") = 0
        e.Row.Item("AllowBusy") = 1
        e.Row.Item("AllowPending") = 1
        e.Row.Item("MakeCalls") = 0
        e.Row.Item("CallRecMode") = 0
        AddHandler m_MembersDataTable.ColumnChanging, AddressOf Me.m_MembersDataTable_ColumnChanging

        ' Force the filter to update
        prvSetMembersFilter()

    End Sub

    ' ======================================================================
    ' Code Assignment DataTable
    ' ======================================================================
    Private Sub m_CodeAssignmentsBindingSource_CurrentItemChanged(ByVal sender As Object, ByVal e As System.EventArgs)

        ' This handler has no Handles clause, so it runs only when attached with AddHandler.
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name)

        ' Code Assignments are optional (maybe new ones were added). Just
        ' need to make sure that the button states are updated if the record count goes
        ' from 0 to 1
        prvSetButtonStates()


    End Sub


    ' ======================================================================
    ' Event fired after a row has been updated by the DataAdapter
    ' ======================================================================
    Private Sub m_CodeAssignmentsDataAdapter_RowUpdated(ByVal sender As Object, _
                    ByVal e As SqlRowUpdatedEventArgs) _
                    Handles m_CodeAssignmentsDataAdapter.RowUpdated

        ' Handle Errors
        If e.Row.RowState = DataRowState.Deleted Then
            TeamQTrace.TraceEvent(System.Reflection.MethodBase.GetCurrentMethod.Name & _
                        " Code=" & e.Row("Code", DataRowVersion.Original).ToString & _
                        " Enabled=" & e.Row("Enabled", DataRowVersion.Original).ToString & _
                        " State=" & e.Row.RowState.ToString & _
                        " HasErrors=" & e.Row.HasErrors.ToString)
        Else
            TeamQTrace.TraceEvent(System.Reflection.MethodBase.GetCurrentMethod.Name & _
                        " Code=" & e.Row("Code").ToString & _
                        " Enabled=" & e.Row("Enabled").ToString & _
                        " State=" & e.Row.RowState.ToString & _
                        " HasErrors=" & e.Row.HasErrors.ToString)
        End If

    End Sub

    ' ======================================================================
    ' Event fired before a row is updated by the DataAdapter
    ' ======================================================================
    Private Sub m_CodeAssignmentsDataAdapter_RowUpdating(ByVal sender As Object, _
                ByVal e As SqlRowUpdatingEventArgs) _
                Handles m_CodeAssignmentsDataAdapter.RowUpdating

        If e.Row.RowState = DataRowState.Added Then
            TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name & _
                        " Code=" & e.Row("Code").ToString & _
                        " Enabled=" & e.Row("Enabled").ToString & _
                        " State=" & e.Row.RowState.ToString & _
                        " HasErrors=" & e.Row.HasErrors.ToString)
        Else
            TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name & _
                        " Code=" & e.Row("Code", DataRowVersion.Original).ToString & _
                        " Enabled=" & e.Row("Enabled", DataRowVersion.Original).ToString & _
                        " State=" & e.Row.RowState.ToString & _
                        " HasErrors=" & e.Row.HasErrors.ToString)
        End If
        If ClientFormGlobals.SkipBlankNewRow(e, "Code") Then Exit Sub

        Select Case e.Row.RowState

            Case DataRowState.Deleted
                With Me.m_CodeAssignmentsDataAdapter.DeleteCommand
                    .Parameters("@GUID").Value = CType(e.Row("GUID", DataRowVersion.Original), Guid)
                End With

            Case DataRowState.Modified
                With Me.m_CodeAssignmentsDataAdapter.UpdateCommand
                    .Parameters("@GUID").Value = CType(e.Row("GUID"), Guid)
                    ' The cast throws on DBNull. BusyCodeGUID is only filled by a successful Code
                    ' lookup in ColumnChanging.
                    .Parameters("@BusyCodeGUID").Value = CType(e.Row("BusyCodeGUID"), Guid)
                    .Parameters("@Enabled").Value = e.Row("Enabled")
                End With

            Case DataRowState.Added
                With Me.m_CodeAssignmentsDataAdapter.InsertCommand
                    .Parameters("@GUID").Value = CType(e.Row("GUID"), Guid)
                    .Parameters("@TeamGUID").Value = CType(e.Row("TeamGUID"), Guid)
                    .Parameters("@BusyCodeGUID").Value = CType(e.Row("BusyCodeGUID"), Guid)
                    .Parameters("@Enabled").Value = e.Row("Enabled")
                End With

        End Select
    End Sub


    ' Handles cell-level data entry. This is the best place to
    ' perform data integrity checks because it allows you to check individual cells
    ' rather than waiting until the entire row is updated.
    Private Sub m_CodeAssignmentsDataTable_ColumnChanging(ByVal sender As Object, _
                ByVal e As DataColumnChangeEventArgs)


        Dim filter As String
        Dim FoundRows() As Data.DataRow
        Dim iLastPosition As Integer

        ' Get the value proposed by the user
        Dim sProposedValue As String = ""
        If Not (e.ProposedValue Is Nothing) Then
            sProposedValue = e.ProposedValue.ToString

        End If
        Dim sOriginalValue As String = ""

        ' Get the original value
        If e.Row.HasVersion(DataRowVersion.Original) Then
            sOriginalValue = e.Row.Item(e.Column.Ordinal, DataRowVersion.Original).ToString


            TeamQTrace.TraceDebug(System.Reflection.MethodBase.GetCurrentMethod.Name & " " & _
                    e.Column.ColumnName() & " changing from " & _
                    sOriginalValue & " to " & _
                    sProposedValue)
        Else


            TeamQTrace.TraceDebug(System.Reflection.MethodBase.GetCurrentMethod.Name & " Setting " & _
                    e.Column.ColumnName() & " to " & _
                    sProposedValue)
        End If

        Select Case e.Column.ColumnName

            Case "Code"

                ' Validate the Code
                If String.IsNullOrEmpty(sProposedValue) Then
                    e.Row.RowError = "Code cannot be blank"
                    Exit Sub
                End If

                ' Check for uniqueness in this table
                ' Same rule as AgentID: a match counts as a duplicate unless it equals this row's
                ' original value. For a new row the original is "", so any match is a duplicate.
                ' As there, OtherRowHolds counts no match on this row itself.
                If ClientFormGlobals.OtherRowHolds(Me.m_CodeAssignmentsBindingSource, "Code", sProposedValue, e.Row) Then
                    If Not sProposedValue = sOriginalValue Then
                        e.Row.RowError = "Assignment for Code " & sProposedValue & " already exists"
                    End If
                    Exit Sub
                End If

                ' Validate the Code against the code reference table
                filter = "Code=" & sProposedValue
                ' The first matching code supplies both the busy code GUID and the description. A
                ' miss returns before these are set, leaving them at their previous values.
                FoundRows = m_CodesDataTable.Select(filter)
                If FoundRows.Count = 0 Then
                    e.Row.RowError = "Code " & sProposedValue & " does not exist"
                    Exit Sub
                End If

                ' Set up the hidden busy code GUID column, required by the database
                e.Row.Item("BusyCodeGuid") = FoundRows(0).Item("GUID")
                TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name & _
                        "BusyCodeGuid set to '" & e.Row.Item("BusyCodeGuid").ToString & "'")

                ' Set up the dependent code Description column
                e.Row.Item("Description") = FoundRows(0).Item("Description")
                TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name & _
                        " Description set to '" & e.Row.Item("Description").ToString & "'")

                ' Redisplay the code description
                Me.m_CodeAssignmentsBindingSource.ResetCurrentItem()

                ' Assigning BusyCodeGuid and Description re-enters Case Else while Code still
                ' holds its old value, which can set "Code cannot be blank". This call must
                ' therefore come after them. It clears every error on the row, not only the one
                ' from this column.
                e.Row.ClearErrors()

                ' Now validate the other columns

            Case Else
                ' Editing Enabled or any other column is flagged while Code is null or blank.
                If (IsDBNull(e.Row.Item("Code"))) OrElse (String.IsNullOrEmpty(e.Row.Item("Code").ToString)) Then
                    e.Row.RowError = "Code cannot be blank"
                    Exit Sub
                End If

        End Select

    End Sub

    ' This event is fired after a change is MADE IN THE DATASET
    ' If this change originated in the database update process, I would expect
    ' to receive 2 events in quick succession. Immediately after the 
    ' datareader has been executed there will be 2 or 3 changes, the third
    ' being the rowversion when that is applicable.
    ' Then the final update will be fired immediately after the update command
    Private Sub m_CodeAssignmentsDataTable_RowChanged(ByVal sender As Object, _
     ByVal e As DataRowChangeEventArgs) Handles m_CodeAssignmentsDataTable.RowChanged


        Select Case e.Action
            Case DataRowAction.Delete
                TeamQTrace.TraceDebug(System.Reflection.MethodBase.GetCurrentMethod.Name & _
                    " Code=" & e.Row("Code", DataRowVersion.Original).ToString & _
                    " Enabled=" & e.Row("Enabled", DataRowVersion.Original).ToString & _
                    " Action=" & e.Action.ToString & _
                    " State=" & e.Row.RowState.ToString)

            Case DataRowAction.Add
                TeamQTrace.TraceDebug(System.Reflection.MethodBase.GetCurrentMethod.Name & _
                     " Code=" & e.Row("Code").ToString & _
                     " Enabled=" & e.Row("Enabled").ToString & _
                     " Action=" & e.Action.ToString & _
                     " State=" & e.Row.RowState.ToString)

            Case DataRowAction.Change
                TeamQTrace.TraceDebug(System.Reflection.MethodBase.GetCurrentMethod.Name & _
                    " Code=" & e.Row("Code").ToString & _
                    " Enabled=" & e.Row("Enabled").ToString & _
                    " Action=" & e.Action.ToString & _
                    " State=" & e.Row.RowState.ToString)

            Case Else
                TeamQTrace.TraceDebug(System.Reflection.MethodBase.GetCurrentMethod.Name & _
                    " Action=" & e.Action.ToString & _
                    " State=" & e.Row.RowState.ToString)
        End Select

    End Sub

    ' PROVIDES A DEFAULT VALUE FOR THE NEXT ROW ADDITION
    Private Sub m_CodeAssignmentsDataTable_TableNewRow(ByVal sender As Object, _
                ByVal e As DataTableNewRowEventArgs) Handles m_CodeAssignmentsDataTable.TableNewRow

        ' Create a GUID that we'll use as the primary key for this row in the table.
        TeamQTrace.TraceDebug(System.Reflection.MethodBase.GetCurrentMethod.Name)

        ' Need to switch off data validation because resetting values will generate change events
        RemoveHandler m_CodeAssignmentsDataTable.ColumnChanging, AddressOf Me.m_CodeAssignmentsDataTable_ColumnChanging

        ' Assignment keys are generated here and sent with the insert, so the row's GUID is known
        ' before it is saved.
        e.Row.Item("GUID") = Guid.NewGuid
        ' As for member rows, a team must be current, or reading Row from Nothing throws.
        e.Row.Item("TeamGuid") = CType(m_TeamsBindingSource.Current, DataRowView).Row.Item("GUID")
        ' BusyCodeGuid stays DBNull until a Code passes the lookup. RowUpdating casts it to Guid,
        ' which throws on DBNull, so an added row needs a validated Code before it is saved.
        e.Row.Item("BusyCodeGuid") = DBNull.Value
        e.Row.Item("Enabled") = 1
        AddHandler m_CodeAssignmentsDataTable.ColumnChanging, AddressOf Me.m_CodeAssignmentsDataTable_ColumnChanging


        ' Force the filter to update
        prvSetAssignmentsFilter()

    End Sub


#End Region

#Region "Private Methods"

    ' PURPOSE: Accept changes made to the data -----------------------------------------------------
    Private Sub prvAcceptDataChanges()

        ' Teams are saved before members and code assignments, because those rows carry a TeamGUID
        ' copied from a team row.
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name)

        ' Make data changes permanent
        prvSaveTeamsData()

        ' Commit member data changes
        prvSaveMembersData()

        ' Commit code assignment data changes
        prvSaveAssignmentsData()

        ' Refresh the display
        If m_TeamsFormDataSet.HasErrors = False Then
            ' While errors remain in the data set, the grids are not refreshed. The flagged rows
            ' stay on screen for correction and only the button states are updated.
            prvRefreshGrids()
        Else
            prvSetButtonStates()
        End If

        ' Text already in the label is kept. The success message is written only when the label is
        ' empty.
        If ToolStripStatusLabel.Text.Length = 0 Then
            ToolStripStatusLabel.Text = "Database changes saved"
        End If

    End Sub


    ' PURPOSE: Check whether any bound row carries an error message --------------------------------
    Private Function prvDataGridViewHasErrorText() As Boolean

        Dim iRowIndex As Integer

        ' Check for Team errors first
        For iRowIndex = 0 To m_TeamsBindingSource.Count - 1
            ' Only rows visible through each binding source are checked. Rows hidden by a filter
            ' and deleted rows are skipped.
            If CType(m_TeamsBindingSource.Item(iRowIndex), DataRowView).Row.RowError.Length > 0 Then
                Return True
            End If
        Next

        ' Check for error messages in the member table
        For iRowIndex = 0 To m_MembersBindingSource.Count - 1
            If CType(m_MembersBindingSource.Item(iRowIndex), DataRowView).Row.RowError.Length > 0 Then
                Return True
            End If
        Next

        ' Check for error messages in the code assignment table
        For iRowIndex = 0 To m_CodeAssignmentsBindingSource.Count - 1
            If CType(m_CodeAssignmentsBindingSource.Item(iRowIndex), DataRowView).Row.RowError.Length > 0 Then
                Return True
            End If
        Next

        Return False

    End Function

    ' PURPOSE: Enable the Accept button and Reject Button ------------------------------------------
    Private Sub prvEnableAcceptRejectButtons()
        ButtonAccept.Enabled = True
        ButtonReject.Enabled = True
    End Sub

    ' ============================================================================================
    ' Handlers for conversions between a database and a control value
    ' ============================================================================================
    Private Sub prvFormatCheckBoxValue(ByVal sender As Object, ByVal e As System.Windows.Forms.ConvertEventArgs)
        ' DBNull cannot become the Boolean a CheckBox expects, so a null value displays as
        ' unchecked.
        If IsDBNull(e.Value) Then
            e.Value = False
        End If
    End Sub

    Private Sub prvFormatTextBoxValue(ByVal sender As Object, ByVal e As System.Windows.Forms.ConvertEventArgs)
        ' Deal with nulls coming out of the database
        If IsDBNull(e.Value) Then
            ' A null from the database displays as an empty text box.
            e.Value = String.Empty
        End If
    End Sub

#End Region

End Class
