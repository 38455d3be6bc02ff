' Loads, binds, reloads and discards the data behind the team management form's grids.
' prvInitializeTeamsGrid picks the Teams query by whether m_SupervisorGUID is set, gives the
' adapter stored-procedure insert, update and delete commands, fills m_TeamsDataTable and binds it
' through m_TeamsBindingSource to DataGridViewTeams with hand-built columns. prvRefreshGrids later
' reuses that adapter and the other forms' adapters to refill each table with binding events held
' back, reapplies the per-team filters, then reselects the rows that were current by their GUID.
' prvRejectDataChanges reverts pending edits and calls prvRefreshGrids, and prvSetButtonStates
' turns the dataset's change and error state into the Accept, Reject and Refresh buttons and the
' status text.
Imports System.Data.SqlClient

Imports BELNETIA.TeamQClient

Partial Public Class ManageTeamsForm
    Inherits System.Windows.Forms.Form

#Region "Attributes"

#End Region

#Region "Private Methods"

    ''' <summary>
    ''' Must run before prvRefreshGrids or prvSetAssignmentsFilter, since both read
    ''' m_TeamsBindingSource and m_TeamsDataAdapter set here. The query chosen here is kept by the
    ''' adapter, so every later refill uses the same supervisor restriction.
    ''' </summary>
    Private Sub prvInitializeTeamsGrid()
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name)

        Dim strCommandText As String
        ' Guid.Empty means no supervisor: every team is loaded. ISNULL turns a NULL
        ' DefaultCallRecMode into 1, which is the "Disabled" entry of the call recording combo
        ' list built below, so such rows still show a mode.
        If (m_SupervisorGUID = Guid.Empty) Then
            strCommandText = "SELECT GUID, TeamID, TeamName, TeamMailbox, DefaultTransferType, AllowIdle, AllowWrapup, NotifyThreshold, AllowMessage, AllowHold, AllowRedirect, ForcedThreshold, WrapupThreshold, BlendCallbacks, DefaultCallbackDelay, ISNULL(DefaultCallRecMode, 1) AS DefaultCallRecMode " +
                                              "FROM Teams " +
                                              "ORDER BY TeamID"
        Else
            ' Only teams where this agent has a Memberships row with Supervisor = 1 are loaded.
            ' The GUID is written in "D" form, 36 characters with hyphens, between quotes. Both
            ' queries sort by TeamID, so the grid first shows teams in that order.
            strCommandText = "SELECT Teams.GUID, Teams.TeamID, Teams.TeamName, Teams.TeamMailbox, Teams.DefaultTransferType, Teams.AllowIdle, Teams.AllowWrapup, Teams.NotifyThreshold, Teams.AllowMessage, Teams.AllowHold, Teams.AllowRedirect, Teams.ForcedThreshold, Teams.WrapupThreshold, Teams.BlendCallbacks, Teams.DefaultCallbackDelay, ISNULL(Teams.DefaultCallRecMode, 1) AS DefaultCallRecMode " +
                                              "FROM Teams " +
                                              "INNER JOIN Memberships " +
                                              "ON Teams.GUID = Memberships.TeamGUID " +
                                              "WHERE (Memberships.Supervisor = 1) AND (Memberships.AgentGUID = '" + m_SupervisorGUID.ToString("D") + "') " +
                                              "ORDER BY Teams.TeamID;"
        End If
        '--- DeleteCommand Fix (FB1176, 12.21.12; FB1473, 02.12.14)
        m_TeamsDataAdapter = New SqlDataAdapter(strCommandText, m_ConnectionString)
        ' The delete, insert and update commands are all assigned explicitly below, so those are
        ' what the adapter runs on Update for changed rows, not statements built from the SELECT.
        Dim sqlBuilder As New SqlCommandBuilder(m_TeamsDataAdapter)
        With m_TeamsDataAdapter
            .DeleteCommand = New SqlCommand()
            ' Each command takes the select command's connection object, so all four share the one
            ' SqlConnection the adapter created from m_ConnectionString.
            .DeleteCommand.Connection = .SelectCommand.Connection
            With .DeleteCommand
                ' Removing a team runs the DeleteTeam procedure with the team's GUID as its only
                ' input.
                .CommandText = "DeleteTeam"
                .CommandType = CommandType.StoredProcedure
                With .Parameters.Add(New SqlParameter("@TeamGuid", SqlDbType.UniqueIdentifier))
                    .Direction = ParameterDirection.Input
                End With
            End With
            ' The CreateTeam parameters follow the selected columns in the same order, with GUID
            ' sent as @TeamGuid; a column added to the SELECT also needs a parameter here, in
            ' UpdateTeam and a grid column.
            .InsertCommand = New SqlCommand()
            .InsertCommand.Connection = .SelectCommand.Connection
            With .InsertCommand
                .CommandText = "CreateTeam"
                .CommandType = CommandType.StoredProcedure
                ' A ReturnValue parameter receives the integer that the procedure returns,
                ' readable from the command once the adapter has run it.
                With .Parameters.Add(New SqlParameter("@RETURN_VALUE", SqlDbType.Int))
                    .Direction = ParameterDirection.ReturnValue
                End With
                With .Parameters.Add(New SqlParameter("@TeamGuid", SqlDbType.UniqueIdentifier))
                    .Direction = ParameterDirection.Input
                End With
                ' No Size is set on the NVarChar parameters, so ADO.NET sizes each one from the
                ' value it is given.
                With .Parameters.Add(New SqlParameter("@TeamID", SqlDbType.NVarChar))
                    .Direction = ParameterDirection.Input
                End With
                With .Parameters.Add(New SqlParameter("@TeamName", SqlDbType.NVarChar))
                    .Direction = ParameterDirection.Input
                End With
                With .Parameters.Add(New SqlParameter("@TeamMailbox", SqlDbType.NVarChar))
                    .Direction = ParameterDirection.Input
                End With
                ' AVSTQ-633 (Change to DefaultTransferType)
                With .Parameters.Add(New SqlParameter("@DefaultTransferType", SqlDbType.Int))
                    .Direction = ParameterDirection.Input
                End With
                With .Parameters.Add(New SqlParameter("@AllowIdle", SqlDbType.Int))
                    .Direction = ParameterDirection.Input
                End With
                With .Parameters.Add(New SqlParameter("@AllowWrapup", SqlDbType.Int))
                    .Direction = ParameterDirection.Input
                End With
                With .Parameters.Add(New SqlParameter("@NotifyThreshold", SqlDbType.Int))
                    .Direction = ParameterDirection.Input
                End With
                ' AVSTQ-363: Change to support three states for AllowMessage
                With .Parameters.Add(New SqlParameter("@AllowMessage", SqlDbType.Int))
                    .Direction = ParameterDirection.Input
                End With
                With .Parameters.Add(New SqlParameter("@AllowHold", SqlDbType.Int))
                    .Direction = ParameterDirection.Input
                End With
                With .Parameters.Add(New SqlParameter("@AllowRedirect", SqlDbType.Int))
                    .Direction = ParameterDirection.Input
                End With
                With .Parameters.Add(New SqlParameter("@ForcedThreshold", SqlDbType.Int))
                    .Direction = ParameterDirection.Input
                End With
                With .Parameters.Add(New SqlParameter("@WrapupThreshold", SqlDbType.Int))
                    .Direction = ParameterDirection.Input
                End With
                ' BlendCallbacks is sent as Bit, while AllowIdle, AllowWrapup, AllowHold and
                ' AllowRedirect go as Int even though the table holds them as Boolean; ADO.NET
                ' converts True and False to 1 and 0 for both types.
                With .Parameters.Add(New SqlParameter("@BlendCallbacks", SqlDbType.Bit))
                    .Direction = ParameterDirection.Input
                End With
                With .Parameters.Add(New SqlParameter("@DefaultCallbackDelay", SqlDbType.Int))
                    .Direction = ParameterDirection.Input
                End With
                '--- AVSTQ-857 adding default call rec mode 
                With .Parameters.Add(New SqlParameter("@DefaultCallRecMode", SqlDbType.Int))
                    .Direction = ParameterDirection.Input
                End With
            End With
            ' UpdateTeam takes the same parameter list as CreateTeam, in the same order, including
            ' @RETURN_VALUE.
            .UpdateCommand = New SqlCommand()
            .UpdateCommand.Connection = .SelectCommand.Connection
            With .UpdateCommand
                .CommandText = "UpdateTeam"
                .CommandType = CommandType.StoredProcedure
                With .Parameters.Add(New SqlParameter("@RETURN_VALUE", SqlDbType.Int))
                    .Direction = ParameterDirection.ReturnValue
                End With
                With .Parameters.Add(New SqlParameter("@TeamGuid", SqlDbType.UniqueIdentifier))
                    .Direction = ParameterDirection.Input
                End With
                With .Parameters.Add(New SqlParameter("@TeamID", SqlDbType.NVarChar))
                    .Direction = ParameterDirection.Input
                End With
                With .Parameters.Add(New SqlParameter("@TeamName", SqlDbType.NVarChar))
                    .Direction = ParameterDirection.Input
                End With
                With .Parameters.Add(New SqlParameter("@TeamMailbox", SqlDbType.NVarChar))
                    .Direction = ParameterDirection.Input
                End With
                '--- AVSTQ-633
                With .Parameters.Add(New SqlParameter("@DefaultTransferType", SqlDbType.Int))
                    .Direction = ParameterDirection.Input
                End With
                With .Parameters.Add(New SqlParameter("@AllowIdle", SqlDbType.Int))
                    .Direction = ParameterDirection.Input
                End With
                With .Parameters.Add(New SqlParameter("@AllowWrapup", SqlDbType.Int))
                    .Direction = ParameterDirection.Input
                End With
                With .Parameters.Add(New SqlParameter("@NotifyThreshold", SqlDbType.Int))
                    .Direction = ParameterDirection.Input
                End With
                With .Parameters.Add(New SqlParameter("@AllowMessage", SqlDbType.Int))
                    .Direction = ParameterDirection.Input
                End With
                With .Parameters.Add(New SqlParameter("@AllowHold", SqlDbType.Int))
                    .Direction = ParameterDirection.Input
                End With
                With .Parameters.Add(New SqlParameter("@AllowRedirect", SqlDbType.Int))
                    .Direction = ParameterDirection.Input
                End With
                With .Parameters.Add(New SqlParameter("@ForcedThreshold", SqlDbType.Int))
                    .Direction = ParameterDirection.Input
                End With
                With .Parameters.Add(New SqlParameter("@WrapupThreshold", SqlDbType.Int))
                    .Direction = ParameterDirection.Input
                End With
                With .Parameters.Add(New SqlParameter("@BlendCallbacks", SqlDbType.Bit))
                    .Direction = ParameterDirection.Input
                End With
                With .Parameters.Add(New SqlParameter("@DefaultCallbackDelay", SqlDbType.Int))
                    .Direction = ParameterDirection.Input
                End With
                '--- AVSTQ-857 adding default call rec mode 
                With .Parameters.Add(New SqlParameter("@DefaultCallRecMode", SqlDbType.Int))
                    .Direction = ParameterDirection.Input
                End With
            End With
        End With
        ' A fresh table is made on each call, and the four flag columns are added before Fill, so
        ' Fill keeps their Boolean type and only adds the columns it does not find.
        m_TeamsDataTable = New DataTable()
        ClientFormGlobals.IgnoreUnchangedEdits(m_TeamsDataTable)
        ' The 0/1 flags are read into Boolean columns, the value Mono's check box cell shows and
        ' keeps (it reads 1 as unchecked and writes 0 back); the Int parameters send them as 0/1.
        For Each flag As String In {"AllowIdle", "AllowWrapup", "AllowHold", "AllowRedirect"}
            ' Only these four flags are pre-typed; BlendCallbacks, AllowMessage and the numeric
            ' columns keep the types the query returns. For example, a stored AllowIdle of 1 is
            ' held as True.
            m_TeamsDataTable.Columns.Add(flag, GetType(Boolean))
        Next
        ' Fill opens and closes the shared connection itself when it is closed, and appends one
        ' DataRow per team returned.
        m_TeamsDataAdapter.Fill(m_TeamsDataTable)
        m_TeamsBindingSource = New BindingSource()
        m_TeamsBindingSource.DataSource = m_TeamsDataTable
        ' The handlers are attached only after the first Fill, so the initial load raises none of
        ' them; prvRefreshGrids detaches and reattaches both binding source handlers around each
        ' later refill.
        AddHandler m_TeamsBindingSource.CurrentChanged, AddressOf m_TeamsBindingSource_CurrentChanged
        AddHandler m_TeamsBindingSource.CurrentItemChanged, AddressOf m_TeamsBindingSource_CurrentItemChanged
        ' ColumnChanging is on the table, not the binding source, and prvRefreshGrids does not
        ' detach it.
        AddHandler m_TeamsDataTable.ColumnChanging, AddressOf m_TeamsDataTable_ColumnChanging

        ' Each column's Name matches its DataPropertyName, so it binds to the table column of that
        ' name; AutoGenerateColumns is turned off below, so these are the only columns shown.
        Dim teamID_GridViewColumn As New DataGridViewTextBoxColumn()
        With teamID_GridViewColumn
            .Name = "TeamID"                            '--- Required by displayed table name
            .HeaderText = .Name                         '--- Displayed in the column heading
            '================================================================================================================
            .DataPropertyName = .Name                   '--- Data table column name
            '================================================================================================================
            .Frozen = True
            ' TeamID is frozen, so it stays in view while the other columns scroll sideways.
            .ToolTipText = "Team ID number"
        End With
        Dim teamName_GridViewColumn As New DataGridViewTextBoxColumn()
        With teamName_GridViewColumn
            .Name = "TeamName"                          '--- Required by displayed table name
            .HeaderText = .Name                         '--- Displayed in the column heading
            '================================================================================================================
            .DataPropertyName = .Name                   '--- Data table column name
            '================================================================================================================
            .MinimumWidth = 150
            ' TeamName is given a minimum width of 150 pixels.
            .ToolTipText = "Team name"
        End With
        Dim teamMailbox_GridViewColumn As New DataGridViewTextBoxColumn()
        With teamMailbox_GridViewColumn
            .Name = "TeamMailbox"                       '--- Required by displayed table name
            .HeaderText = .Name                         '--- Displayed in the column heading
            '================================================================================================================
            .DataPropertyName = .Name                   '--- Data table column name
            '================================================================================================================
            .ToolTipText = "Team subscriber mailbox number"
        End With

        ' The combo items pair a label with the integer stored in DefaultTransferType: 0 Blind, 1
        ' Monitored, 2 Supervised. A stored value outside 0 to 2 has no label to show.
        Dim transferToList As New ArrayList(New ClientFormGlobals.ComboBoxListItem() _
                                            {New ClientFormGlobals.ComboBoxListItem("Blind", 0),
                                            New ClientFormGlobals.ComboBoxListItem("Monitored", 1),
                                            New ClientFormGlobals.ComboBoxListItem("Supervised", 2)})

        ' AVSTQ-410 2016-03-23 - Changed DefaultTransferToType to DefaultTransferType
        Dim transfer_GridViewColumn As New DataGridViewComboBoxColumn()
        With transfer_GridViewColumn
            .Name = "DefaultTransferType"               '--- Required by displayed table name
            .HeaderText = "TransferType"                '--- Displayed in the column heading
            '================================================================================================================
            .DataPropertyName = .Name                   '--- Data table column name
            '================================================================================================================
            .DataSource = transferToList
            ' DisplayMember and ValueMember name the Name and Id properties of each
            ' ComboBoxListItem: the grid shows Name and writes Id back into the row.
            .DisplayMember = "Name"
            .ValueMember = "Id"
            .ToolTipText = "Default transfer type for external destinations."
        End With
        
        ' Call recording modes start at 1, not 0, which matches the ISNULL default in both SELECT
        ' statements.
        Dim callRecModes As New ArrayList(New ClientFormGlobals.ComboBoxListItem() _
                                            {New ClientFormGlobals.ComboBoxListItem("Disabled", 1),
                                            New ClientFormGlobals.ComboBoxListItem("OnDemand", 2),
                                            New ClientFormGlobals.ComboBoxListItem("Provisional", 3),
                                            New ClientFormGlobals.ComboBoxListItem("Active", 4),
                                            New ClientFormGlobals.ComboBoxListItem("External", 5)})
        Dim callRecMode_GridViewColumn As New DataGridViewComboBoxColumn()
        With callRecMode_GridViewColumn
            .Name = "DefaultCallRecMode"               '--- Required by displayed table name
            .HeaderText = "CallRecMode"                '--- Displayed in the column heading
            '================================================================================================================
            .DataPropertyName = .Name                   '--- Data table column name
            '================================================================================================================
            .DataSource = callRecModes
            .DisplayMember = "Name"
            .ValueMember = "Id"
            ' The column is read-only when call recording is off in m_systemSettings; the current
            ' mode is still shown but cannot be edited.
            .ReadOnly = Not m_systemSettings.CallRecordingEnabled
            ' AVSTQ-857 further refine the tool tip to include: "Default call recording mode for members of the team".
            .ToolTipText = "Default call recording mode for members of the team."
        End With

        Dim allowIdle_GridViewColumn As New DataGridViewCheckBoxColumn()
        With allowIdle_GridViewColumn
            .Name = "AllowIdle"
            .HeaderText = .Name
            '================================================================================================================
            .DataPropertyName = .Name
            '================================================================================================================
            .FalseValue = 0
            ' FalseValue 0 and TrueValue 1 are the values the check box cell uses for unchecked
            ' and checked.
            .TrueValue = 1
            .ToolTipText = "Whether to allow agents to enter Idle status."
        End With
        Dim allowWrapup_GridViewColumn As New DataGridViewCheckBoxColumn()
        With allowWrapup_GridViewColumn
            .Name = "AllowWrapup"
            .HeaderText = .Name
            '================================================================================================================
            .DataPropertyName = .Name
            '================================================================================================================
            .FalseValue = 0
            .TrueValue = 1
            .ToolTipText = "Whether to allow agents to enter Wrapup status at the conclusion of a call."
        End With
        Dim notifyThreshold_GridViewColumn As New DataGridViewTextBoxColumn()
        With notifyThreshold_GridViewColumn
            .Name = "NotifyThreshold"
            .HeaderText = .Name
            '================================================================================================================
            .DataPropertyName = .Name
            ' The three threshold text columns and CallbackDelay declare Integer as their value
            ' type, so edited text is parsed to a number before it reaches the row.
            .ValueType = GetType(Integer)
            '================================================================================================================
            .ToolTipText = "Number of seconds of hold time after which a queued call is considered overdue, and overdue call notifications are triggered."
        End With
        ' AVSTQ-363: Three states for AllowMessage
        Dim allowMessage_GridViewColumn As New DataGridViewComboBoxColumn()
        With allowMessage_GridViewColumn
            .Name = "AllowMessage"
            .HeaderText = .Name
            '================================================================================================================
            .DataPropertyName = .Name
            ' AllowMessage is a combo, not a check box, because it has three states: 0 No, 1 Yes,
            ' 2 Team. It is also left out of the Boolean columns pre-added above, so it keeps its
            ' integer type.
            .DataSource = New ArrayList(New ClientFormGlobals.ComboBoxListItem() _
                                        {New ClientFormGlobals.ComboBoxListItem("No", 0),
                                         New ClientFormGlobals.ComboBoxListItem("Yes", 1),
                                         New ClientFormGlobals.ComboBoxListItem("Team", 2)})
            .DisplayMember = "Name"
            .ValueMember = "Id"
            '================================================================================================================
            .ToolTipText = "Whether to allow agents to direct queued callers to leave a message."
        End With
        ' added AllowHold and AllowRedirect controls per AVSTQ-143
        Dim allowHold_GridViewColumn As New DataGridViewCheckBoxColumn()
        With allowHold_GridViewColumn
            .Name = "AllowHold"
            .HeaderText = .Name
            '================================================================================================================
            .DataPropertyName = .Name
            '================================================================================================================
            .FalseValue = 0
            .TrueValue = 1
            ' AllowHold and AllowRedirect are bound to Boolean table columns, like AllowIdle and
            ' AllowWrapup.
            .ToolTipText = "Whether to allow agents to reserve a call to take themselves."
        End With
        Dim allowRedirect_GridViewColumn As New DataGridViewCheckBoxColumn()
        With allowRedirect_GridViewColumn
            .Name = "AllowRedirect"
            .HeaderText = .Name
            '================================================================================================================
            .DataPropertyName = .Name
            '================================================================================================================
            .FalseValue = 0
            .TrueValue = 1
            .ToolTipText = "Whether to allow agents to redirect calls to other teams or external extensions."
        End With
        Dim forcedThreshold_GridViewColumn As New DataGridViewTextBoxColumn()
        With forcedThreshold_GridViewColumn
            .Name = "ForcedThreshold"
            .HeaderText = .Name
            '================================================================================================================
            .DataPropertyName = .Name
            .ValueType = GetType(Integer)
            '================================================================================================================
            .ToolTipText = "Maximum amount of time in seconds that an agent will remain in Forced status after a failed transfer attempt (0 = indefinite)."
        End With
        Dim wrapupThreshold_GridViewColumn As New DataGridViewTextBoxColumn()
        With wrapupThreshold_GridViewColumn
            .Name = "WrapupThreshold"
            .HeaderText = .Name
            '================================================================================================================
            .DataPropertyName = .Name
            .ValueType = GetType(Integer)
            '================================================================================================================
            .ToolTipText = "Maximum amount of time in seconds that an agent may remain in Wrapup status (0 = indefinite)."
        End With
        '~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~
        '--- v1.0 MP
        '~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~
        Dim blendCallbacks_GridViewColumn As New DataGridViewCheckBoxColumn()
        ' BlendCallbacks is a check box, but its table column keeps the type the query returns;
        ' the update and insert commands send it as Bit.
        With blendCallbacks_GridViewColumn
            .Name = "BlendCallbacks"
            .HeaderText = .Name
            '================================================================================================================
            .DataPropertyName = .Name
            '================================================================================================================
            .FalseValue = 0
            .TrueValue = 1
            .ToolTipText = "Whether to display callbacks in the Call Queue along with incoming calls."
        End With
        Dim defaultCallbackDelay_GridViewColumn As New DataGridViewTextBoxColumn()
        With defaultCallbackDelay_GridViewColumn
            .Name = "DefaultCallbackDelay"
            .HeaderText = "CallbackDelay"
            '================================================================================================================
            .DataPropertyName = .Name
            .ValueType = GetType(Integer)
            '================================================================================================================
            .ToolTipText = "Default number of minutes to display as the reschedule period for an incomplete callback in the Make Call Dialog."
        End With
        '~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~
        Dim GUID_GridViewColumn As New DataGridViewTextBoxColumn()
        With GUID_GridViewColumn
            .Name = "GUID"
            .HeaderText = .Name
            '================================================================================================================
            .DataPropertyName = .Name
            ' The hidden GUID column is what prvRefreshGrids looks up by name with Cells("GUID")
            ' to find the row to select again after a reload.
            .ValueType = GetType(Guid)
            '================================================================================================================
            .Visible = False
        End With
        With DataGridViewTeams
            .AllowUserToResizeRows = False
            ' AutoGenerateColumns is turned off before DataSource is set, so binding adds no
            ' columns of its own for the table's fields.
            .AutoGenerateColumns = False
            .BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            .EditMode = DataGridViewEditMode.EditOnKeystrokeOrF2
            ' A supervisor can only edit the teams they supervise: the new-row placeholder and row
            ' deletion are both turned off.
            If (m_SupervisorGUID <> Guid.Empty) Then
                .AllowUserToAddRows = False
                .AllowUserToDeleteRows = False
            End If
            ' The order of these Add calls sets the left-to-right column order, so TeamID, the
            ' frozen column, comes first.
            .Columns.Add(teamID_GridViewColumn)
            .Columns.Add(teamName_GridViewColumn)
            .Columns.Add(teamMailbox_GridViewColumn)
            .Columns.Add(allowIdle_GridViewColumn)
            .Columns.Add(allowWrapup_GridViewColumn)
            .Columns.Add(allowMessage_GridViewColumn)
            .Columns.Add(allowHold_GridViewColumn)
            .Columns.Add(allowRedirect_GridViewColumn)
            .Columns.Add(blendCallbacks_GridViewColumn)
            .Columns.Add(defaultCallbackDelay_GridViewColumn)
            .Columns.Add(transfer_GridViewColumn)
            .Columns.Add(callRecMode_GridViewColumn)
            .Columns.Add(notifyThreshold_GridViewColumn)
            .Columns.Add(forcedThreshold_GridViewColumn)
            .Columns.Add(wrapupThreshold_GridViewColumn)
            .Columns.Add(GUID_GridViewColumn)
            ' AllCells sizes each column to fit its header and every cell, including the rows
            ' added by binding.
            .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells
        End With
        ' The data source is set only after every column exists, so the columns bind to the table
        ' when rows arrive.
        DataGridViewTeams.DataSource = m_TeamsBindingSource
        ' prvSetButtonStates is handed to KeepOneNewRow as a callback, so button states can be
        ' updated from inside that helper.
        ClientFormGlobals.KeepOneNewRow(DataGridViewTeams, AddressOf prvSetButtonStates)
        ClientFormGlobals.KeepComboCellValues(DataGridViewTeams)
    End Sub

    ''' <summary>
    ''' Period, minus, keypad subtract and keypad decimal are swallowed here; every other key is
    ''' passed to the shared numeric handler. Typing "-5" or "2.5" therefore enters only the digits:
    ''' "5" or "25".
    ''' </summary>
    Private Sub prvNumericTextBoxKeyDownHandler(sender As Object, e As KeyEventArgs)
        Select Case e.KeyCode
            Case Keys.OemPeriod, Keys.OemMinus, Keys.Subtract, Keys.Decimal
                e.SuppressKeyPress = True
                e.Handled = True
            Case Else
                ClientFormGlobals.NumericTextBoxKeyDownHandler(sender, e)
        End Select
    End Sub

    ''' <summary>
    ''' Current rows are recorded first, lookup tables (codes, agents) are refilled next, then
    ''' members, teams and code assignments. Filters are reapplied only once the teams table has its
    ''' current row again. Selection is restored last, and the button states are computed after
    ''' every table has settled.
    ''' </summary>
    Private Sub prvRefreshGrids()
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name)

        Dim strCurrentTeamGUID As String = ""
        If (m_TeamsBindingSource.Current IsNot Nothing) Then
            ' The GUID is kept as a string, because Clear below would leave the DataRowView
            ' useless. Guid.ToString gives the "D" form, the same form the cell values are
            ' compared in later.
            strCurrentTeamGUID = CType(m_TeamsBindingSource.Current, DataRowView).Row("GUID").ToString
        End If

        Dim strCurrentMemberGUID As String = ""
        If (m_MembersBindingSource.Current IsNot Nothing) Then
            strCurrentMemberGUID = CType(m_MembersBindingSource.Current, DataRowView).Row("GUID").ToString
        End If

        Dim strCurrentCodeAssignmentGUID As String = ""
        If (m_CodeAssignmentsBindingSource.Current IsNot Nothing) Then
            strCurrentCodeAssignmentGUID = CType(m_CodeAssignmentsBindingSource.Current, DataRowView).Row("GUID").ToString
        End If

        ' Clearing first leaves the table holding exactly the rows the query now returns, not old
        ' rows plus the refill; any unsaved rows in it are dropped.
        m_CodesDataTable.Clear()
        m_CodesDataAdapter.Fill(m_CodesDataTable)

        m_AgentsDataTable.Clear()
        m_AgentsDataAdapter.Fill(m_AgentsDataTable)

        '--- Refilter the (no longer) bound table (FB1272)
        RemoveHandler m_MembersBindingSource.CurrentItemChanged, AddressOf m_MembersBindingSource_CurrentItemChanged
        ' The handler is detached while the rows are replaced, so clearing and refilling do not
        ' raise it for rows that are being discarded.
        ' The grids hear of the reload only once it is done: Mono's grid adds a blank row when the
        ' first row comes back into an emptied list.
        m_MembersBindingSource.RaiseListChangedEvents = False
        ' Clear and Fill run while the binding source raises no list events, so the grid never
        ' sees the empty list in between.
        m_MembersDataTable.Clear()
        m_MembersDataAdapter.Fill(m_MembersDataTable)
        m_MembersBindingSource.RaiseListChangedEvents = True
        ' ResetBindings(False) makes the bound grid reread the whole list once; False says the
        ' columns themselves have not changed.
        m_MembersBindingSource.ResetBindings(False)
        AddHandler m_MembersBindingSource.CurrentItemChanged, AddressOf m_MembersBindingSource_CurrentItemChanged

        ' Both team handlers are detached, so moving the current position during the reload does
        ' not start the per-team work; prvSetMembersFilter is called directly once the reload is
        ' done.
        RemoveHandler m_TeamsBindingSource.CurrentChanged, AddressOf m_TeamsBindingSource_CurrentChanged
        RemoveHandler m_TeamsBindingSource.CurrentItemChanged, AddressOf m_TeamsBindingSource_CurrentItemChanged
        m_TeamsBindingSource.RaiseListChangedEvents = False
        m_TeamsDataTable.Clear()
        m_TeamsDataAdapter.Fill(m_TeamsDataTable)
        m_TeamsBindingSource.RaiseListChangedEvents = True
        m_TeamsBindingSource.ResetBindings(False)
        AddHandler m_TeamsBindingSource.CurrentChanged, AddressOf m_TeamsBindingSource_CurrentChanged
        AddHandler m_TeamsBindingSource.CurrentItemChanged, AddressOf m_TeamsBindingSource_CurrentItemChanged

        ' Runs only after the teams table is refilled, so it sees the reloaded current team.
        ' The placeholder is off meanwhile, as in m_TeamsBindingSource_CurrentChanged.
        DataGridViewMembers.AllowUserToAddRows = False
        prvSetMembersFilter()

        ' Code assignments are reloaded the same way as members: handler detached, list events
        ' held back, one reset at the end.
        RemoveHandler m_CodeAssignmentsBindingSource.CurrentItemChanged, AddressOf m_CodeAssignmentsBindingSource_CurrentItemChanged
        m_CodeAssignmentsBindingSource.RaiseListChangedEvents = False
        m_CodeAssignmentsDataTable.Clear()
        m_CodeAssignmentsDataAdapter.Fill(m_CodeAssignmentsDataTable)
        m_CodeAssignmentsBindingSource.RaiseListChangedEvents = True
        m_CodeAssignmentsBindingSource.ResetBindings(False)
        AddHandler m_CodeAssignmentsBindingSource.CurrentItemChanged, AddressOf m_CodeAssignmentsBindingSource_CurrentItemChanged

        ' New rows are turned off before prvSetAssignmentsFilter, which turns them back on only
        ' when there is a current team.
        DataGridViewBusyCodes.AllowUserToAddRows = False
        prvSetAssignmentsFilter()

        With DataGridViewTeams
            ' An empty string means no team was current before, so the grid keeps the position the
            ' reset gave it. If the saved team is no longer returned, no row matches and the
            ' selection is not moved.
            If (Not String.IsNullOrEmpty(strCurrentTeamGUID)) Then
                For Each currentRow As DataGridViewRow In .Rows
                    ' The placeholder row's GUID cell holds Nothing and is skipped; a DBNull value
                    ' turns into an empty string, which never equals a saved GUID.
                    If ((currentRow.Cells("GUID").Value IsNot Nothing) AndAlso (currentRow.Cells("GUID").Value.ToString = strCurrentTeamGUID)) Then
                        ' The chosen cell is in the first displayed column, or column 0 when the
                        ' grid reports none, so selecting the row does not move the view sideways.
                        Dim Index As Integer = currentRow.Index
                        '--- NOTE: CurrentCell will throw an error if Rows(x) column is not displayed within the grid's viewport
                        .CurrentCell = .Rows(Index).Cells(If(.FirstDisplayedCell Is Nothing, 0, .FirstDisplayedCell.ColumnIndex)) ' Mono leaves FirstDisplayedCell unset
                        Exit For
                    End If
                Next
            End If
        End With
        With DataGridViewMembers
            ' The member and busy code selections are restored only while their grid is visible,
            ' and only when a row was current before the reload.
            If ((.Visible) AndAlso (Not String.IsNullOrEmpty(strCurrentMemberGUID))) Then
                For Each currentRow As DataGridViewRow In .Rows
                    If ((currentRow.Cells("GUID").Value IsNot Nothing) AndAlso (currentRow.Cells("GUID").Value.ToString = strCurrentMemberGUID)) Then
                        Dim Index As Integer = currentRow.Index
                        '--- NOTE: CurrentCell will throw an error if Rows(x) column is not displayed within the grid's viewport
                        .CurrentCell = .Rows(Index).Cells(If(.FirstDisplayedCell Is Nothing, 0, .FirstDisplayedCell.ColumnIndex)) ' Mono leaves FirstDisplayedCell unset
                        Exit For
                    End If
                Next
            End If
        End With
        With DataGridViewBusyCodes
            ' This matches the busy code rows by the code assignment GUID saved at the start, the
            ' same way as the two grids above.
            If ((.Visible) AndAlso (Not String.IsNullOrEmpty(strCurrentCodeAssignmentGUID))) Then
                For Each currentRow As DataGridViewRow In .Rows
                    If ((currentRow.Cells("GUID").Value IsNot Nothing) AndAlso (currentRow.Cells("GUID").Value.ToString = strCurrentCodeAssignmentGUID)) Then
                        Dim Index As Integer = currentRow.Index
                        '--- NOTE: CurrentCell will throw an error if Rows(x) column is not displayed within the grid's viewport
                        .CurrentCell = .Rows(Index).Cells(If(.FirstDisplayedCell Is Nothing, 0, .FirstDisplayedCell.ColumnIndex)) ' Mono leaves FirstDisplayedCell unset
                        Exit For
                    End If
                Next
            End If
        End With

        ' Called last, so the change and dirty flags it reads reflect the reloaded tables.
        prvSetButtonStates()
    End Sub

    ''' <summary>
    ''' Order matters: CancelEdit drops a cell edit still in progress, and EndEdit closes the
    ''' binding source's row edit so that RejectChanges can revert it too. RejectChanges then
    ''' removes added rows, restores deleted ones and reverts changed values, and prvRefreshGrids
    ''' reloads everything from the database.
    ''' </summary>
    Private Sub prvRejectDataChanges()
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name)

        ' LeaveRowsBeforeReject gets all three grids, and runs before any edit is cancelled or
        ' rejected.
        ClientFormGlobals.LeaveRowsBeforeReject(DataGridViewTeams, DataGridViewMembers, DataGridViewBusyCodes)
        DataGridViewTeams.CancelEdit()
        m_TeamsBindingSource.EndEdit()
        m_TeamsDataTable.RejectChanges()
        DataGridViewMembers.CancelEdit()
        m_MembersBindingSource.EndEdit()
        m_MembersDataTable.RejectChanges()
        DataGridViewBusyCodes.CancelEdit()
        m_CodeAssignmentsBindingSource.EndEdit()
        m_CodeAssignmentsDataTable.RejectChanges()
        prvRefreshGrids()

        ' After a clean reject, prvRefreshGrids calls prvSetButtonStates, which sets the text to
        ' "" because nothing is pending, so this message is shown. If an error text or a dirty row
        ' is still reported, that status stays instead.
        If (ToolStripStatusLabel.Text.Length = 0) Then
            ToolStripStatusLabel.Text = "Database changes discarded"
        End If
    End Sub

    ''' <summary>
    ''' The code assignments are narrowed to the current team by a binding source row filter. For a
    ''' current team whose GUID is g, the filter becomes TeamGUID = 'g' with g in "D" form, and new
    ''' busy code rows are allowed.
    ''' </summary>
    Private Sub prvSetAssignmentsFilter()
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name)

        If (m_TeamsBindingSource.Current IsNot Nothing) Then
            Dim currentTeamGUID As Guid = CType(m_TeamsBindingSource.Current, DataRowView).Row("GUID")
            m_CodeAssignmentsBindingSource.Filter = "TeamGUID = '" + currentTeamGUID.ToString("D") + "'"
            DataGridViewBusyCodes.AllowUserToAddRows = True
        Else
            '--- Don't display busy code grid if no team selected
            m_CodeAssignmentsBindingSource.Filter = ""
            ' An empty Filter removes row filtering from the binding source; with no current team,
            ' new busy code rows are not allowed.
            DataGridViewBusyCodes.AllowUserToAddRows = False
        End If
        ' Logs the filter string, which is "" when no team is current.
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name + " " + m_CodeAssignmentsBindingSource.Filter)

    End Sub

    ''' <summary>
    ''' Changes count as pending when the dataset has changes or any of the three grids has a dirty
    ''' current row. A cell edit not yet pushed into its row, such as a new combo choice, therefore
    ''' enables Reject and Accept before HasChanges is true. A null dataset counts as unchanged.
    ''' </summary>
    Private Sub prvSetButtonStates()
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name)

        '--- Teams or members tables have unsaved data (FB1472)
        '--- Fix to recognize changes pending within grid combo-boxes (05.03.13) (FB1540)
        If ((m_TeamsFormDataSet IsNot Nothing) AndAlso ((m_TeamsFormDataSet.HasChanges) OrElse (DataGridViewTeams.IsCurrentRowDirty) OrElse (DataGridViewMembers.IsCurrentRowDirty) OrElse (DataGridViewBusyCodes.IsCurrentRowDirty))) Then
            ButtonReject.Enabled = True
            ' Any dataset row error or grid error text disables both Accept and Refresh, leaving
            ' only Reject, until the error is fixed or discarded.
            If ((m_TeamsFormDataSet.HasErrors) OrElse (prvDataGridViewHasErrorText())) Then
                ButtonAccept.Enabled = False
                ButtonRefresh.Enabled = False
                ToolStripStatusLabel.Text = "Data error encountered"
            Else
                ButtonAccept.Enabled = True
                ButtonRefresh.Enabled = True
                ToolStripStatusLabel.Text = "Database changes pending"
            End If
        Else
            '--- Data set unchanged
            ButtonReject.Enabled = False
            ButtonAccept.Enabled = False
            ' With nothing pending, Refresh is the only button enabled, and the status text is
            ' cleared.
            ButtonRefresh.Enabled = True
            ToolStripStatusLabel.Text = ""
        End If
    End Sub

#End Region

End Class
