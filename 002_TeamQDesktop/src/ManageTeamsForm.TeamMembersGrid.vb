' Builds the team-membership grid of the manage-teams form. A query, chosen by whether a
' supervisor GUID is set, loads membership rows joined to agent IDs and names into a DataTable.
' The adapter kept in m_MembersDataAdapter uses stored procedures for insert, update and delete
' when changes are written back. The table reaches DataGridViewMembers through
' m_MembersBindingSource, and the grid's columns are built by hand and bound to table columns by
' name. prvInitializeTeamMembersGrid creates the adapter, table and binding source fields and
' reads m_SupervisorGUID, m_ConnectionString and m_systemSettings, so those must hold their values
' before it runs.
Partial Public Class ManageTeamsForm
    Inherits System.Windows.Forms.Form

#Region "Constants"

#Region "Types"

#End Region

#Region "Fields"

#End Region

#End Region

#Region "Constructors"

#End Region

#Region "Destructors"

#End Region

#Region "Delegates"

#End Region

#Region "Events"

#End Region

#Region "Interfaces"

#End Region

#Region "Properties"

#Region "Visual Components"

#End Region

#End Region

#Region "Methods"

#Region "Event Handlers"

#End Region

#Region "Private Methods"

#Region "Grid Setup Methods"

    Private Sub prvInitializeTeamMembersGrid()
        TeamQTrace.TraceVerbose(System.Reflection.MethodInfo.GetCurrentMethod().Name)

        Dim strSelectQuery As String
        ' An empty supervisor GUID selects the senior supervisor view. Otherwise the WHERE clause
        ' keeps every membership, of any agent, in each team where the given agent has a
        ' membership with Supervisor = 1. Both queries select the same columns in the same order,
        ' so the rest of the method does not depend on which one is chosen.
        If m_SupervisorGUID = Guid.Empty Then
            'Grid is setup for senior supervisor. Display data for all teams
            strSelectQuery = "SELECT Memberships.GUID, Memberships.TeamGUID, Memberships.AgentGUID, Agents.AgentID, Agents.AgentName, Memberships.Supervisor, Memberships.ReceiveCalls, Memberships.AllowBusy, " &
                             "Memberships.AllowPending, ISNULL(Memberships.MakeCalls, 0) AS MakeCalls, ISNULL(Memberships.CallRecMode, 0) AS CallRecMode FROM " &
                             "Memberships INNER JOIN Agents ON Memberships.AgentGUID = Agents.GUID ORDER BY Agents.AgentID;"
        Else
            'Grid is setup for (junior) supervisor. Display data only for the supervisor's teams
            strSelectQuery = "SELECT Memberships.GUID, Memberships.TeamGUID, Memberships.AgentGUID, Agents.AgentID, Agents.AgentName, Memberships.Supervisor, Memberships.ReceiveCalls, Memberships.AllowBusy, " &
                             "Memberships.AllowPending, ISNULL(Memberships.MakeCalls, 0) AS MakeCalls, ISNULL(Memberships.CallRecMode, 0) AS CallRecMode FROM " &
                             "Memberships INNER JOIN Agents ON Memberships.AgentGUID = Agents.GUID " &
                             "WHERE (Memberships.TeamGUID IN (SELECT TeamGUID " &
                             "FROM Memberships WHERE (Supervisor = 1) AND (AgentGUID = '" & m_SupervisorGUID.ToString("D") & "'))) ORDER BY Agents.AgentID;"
        End If
        ' Because the adapter is built from a connection string, it owns a new connection on its
        ' SelectCommand. The three stored-procedure commands below reuse that same connection
        ' object. Fill opens the connection and closes it again when it finds it closed.
        m_MembersDataAdapter = New SqlClient.SqlDataAdapter(strSelectQuery, m_ConnectionString)
        ' The builder is held only in a local. Since insert, update and delete commands are
        ' assigned explicitly below, those assigned commands are the ones the adapter holds.
        Dim AgentIDCommandBuilder As New SqlClient.SqlCommandBuilder(m_MembersDataAdapter)

        With m_MembersDataAdapter
            'Manually force use of stored procedure on Delete
            .DeleteCommand = New SqlClient.SqlCommand
            .DeleteCommand.Connection = .SelectCommand.Connection
            With .DeleteCommand
                ' Delete needs only the membership key. The procedure's integer return value lands
                ' in @RETURN_VALUE.
                .CommandText = "DeleteMembership"
                .CommandType = CommandType.StoredProcedure
                Dim param01 As SqlClient.SqlParameter
                param01 = .Parameters.Add(New SqlClient.SqlParameter("@RETURN_VALUE", SqlDbType.Int))
                param01.Direction = ParameterDirection.ReturnValue
                param01 = .Parameters.Add(New SqlClient.SqlParameter("@MembershipGuid", SqlDbType.UniqueIdentifier))
                param01.Direction = ParameterDirection.Input
            End With
            'Force use of stored procedure on Insert
            .InsertCommand = New SqlClient.SqlCommand
            .InsertCommand.Connection = .SelectCommand.Connection
            With .InsertCommand
                ' Insert passes no @MembershipGuid, only the team, the agent and six settings. The
                ' five flags and the recording mode go as Int, although the table holds the flags
                ' as Boolean.
                .CommandText = "CreateMembership"
                .CommandType = CommandType.StoredProcedure
                Dim param02 As SqlClient.SqlParameter
                param02 = .Parameters.Add(New SqlClient.SqlParameter("@RETURN_VALUE", SqlDbType.Int))
                param02.Direction = ParameterDirection.ReturnValue
                param02 = .Parameters.Add(New SqlClient.SqlParameter("@TeamGUID", SqlDbType.UniqueIdentifier))
                param02.Direction = ParameterDirection.Input
                param02 = .Parameters.Add(New SqlClient.SqlParameter("@AgentGUID", SqlDbType.UniqueIdentifier))
                param02.Direction = ParameterDirection.Input
                param02 = .Parameters.Add(New SqlClient.SqlParameter("@Supervisor", SqlDbType.Int))
                param02.Direction = ParameterDirection.Input
                param02 = .Parameters.Add(New SqlClient.SqlParameter("@ReceiveCalls", SqlDbType.Int))
                param02.Direction = ParameterDirection.Input
                param02 = .Parameters.Add(New SqlClient.SqlParameter("@AllowBusy", SqlDbType.Int))
                param02.Direction = ParameterDirection.Input
                param02 = .Parameters.Add(New SqlClient.SqlParameter("@AllowPending", SqlDbType.Int))
                param02.Direction = ParameterDirection.Input
                param02 = .Parameters.Add(New SqlClient.SqlParameter("@MakeCalls", SqlDbType.Int))
                param02.Direction = ParameterDirection.Input
                param02 = .Parameters.Add(New SqlClient.SqlParameter("@CallRecMode", SqlDbType.Int))
                param02.Direction = ParameterDirection.Input
            End With
            'Force use of stored procedure on Update
            .UpdateCommand = New SqlClient.SqlCommand
            .UpdateCommand.Connection = .SelectCommand.Connection
            With .UpdateCommand
                ' Update takes the membership key followed by the same eight values as
                ' CreateMembership, nine inputs in all.
                .CommandText = "UpdateMembership"
                .CommandType = CommandType.StoredProcedure
                Dim param03 As SqlClient.SqlParameter
                param03 = .Parameters.Add(New SqlClient.SqlParameter("@RETURN_VALUE", SqlDbType.Int))
                param03.Direction = ParameterDirection.ReturnValue
                param03 = .Parameters.Add(New SqlClient.SqlParameter("@MembershipGuid", SqlDbType.UniqueIdentifier))
                param03.Direction = ParameterDirection.Input
                param03 = .Parameters.Add(New SqlClient.SqlParameter("@TeamGUID", SqlDbType.UniqueIdentifier))
                param03.Direction = ParameterDirection.Input
                param03 = .Parameters.Add(New SqlClient.SqlParameter("@AgentGUID", SqlDbType.UniqueIdentifier))
                param03.Direction = ParameterDirection.Input
                param03 = .Parameters.Add(New SqlClient.SqlParameter("@Supervisor", SqlDbType.Int))
                param03.Direction = ParameterDirection.Input
                param03 = .Parameters.Add(New SqlClient.SqlParameter("@ReceiveCalls", SqlDbType.Int))
                param03.Direction = ParameterDirection.Input
                param03 = .Parameters.Add(New SqlClient.SqlParameter("@AllowBusy", SqlDbType.Int))
                param03.Direction = ParameterDirection.Input
                param03 = .Parameters.Add(New SqlClient.SqlParameter("@AllowPending", SqlDbType.Int))
                param03.Direction = ParameterDirection.Input
                param03 = .Parameters.Add(New SqlClient.SqlParameter("@MakeCalls", SqlDbType.Int))
                param03.Direction = ParameterDirection.Input
                param03 = .Parameters.Add(New SqlClient.SqlParameter("@CallRecMode", SqlDbType.Int))
                param03.Direction = ParameterDirection.Input
            End With
        End With

        m_MembersDataTable = New DataTable()
        ClientFormGlobals.IgnoreUnchangedEdits(m_MembersDataTable)
        ' Boolean flag columns for the check box cells, as for the teams' flags.
        For Each flag As String In {"Supervisor", "ReceiveCalls", "AllowBusy", "AllowPending", "MakeCalls"}
            ' These columns are added before Fill, so Fill loads the integer query results into
            ' these existing columns by name and they are held as Boolean. CallRecMode is not
            ' pre-added, so Fill creates it with the type the database returns.
            m_MembersDataTable.Columns.Add(flag, GetType(Boolean))
        Next
        ' A NULL MakeCalls or CallRecMode arrives as 0 through ISNULL. A membership with no
        ' recording mode set therefore shows as Team, the list item whose Id is 0, in the combo
        ' column.
        m_MembersDataAdapter.Fill(m_MembersDataTable)

        m_MembersBindingSource = New BindingSource
        m_MembersBindingSource.DataSource = m_MembersDataTable

        ' Both handlers are attached after Fill, so loading the rows cannot run them. Only
        ' position changes and edits made afterwards reach them.
        AddHandler m_MembersBindingSource.CurrentItemChanged, AddressOf m_MembersBindingSource_CurrentItemChanged
        AddHandler m_MembersDataTable.ColumnChanging, AddressOf m_MembersDataTable_ColumnChanging

        ' AgentID and AgentName use Fill mode with weights 40 and 60, which overrides the
        ' grid-wide AllCells mode set below. They split the width left over by the other columns
        ' in a 2:3 ratio. For example, 500 spare pixels give 200 to AgentID and 300 to AgentName.
        Dim columnAgentId As New AutoCompleteTextBoxColumn()
        With columnAgentId
            .Name = "AgentID"
            .HeaderText = .Name
            .DataPropertyName = .Name
            .AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
            .FillWeight = 40
            .MinimumWidth = 50
            .ToolTipText = "Agent ID number"
        End With
        Dim columnAgentName As New DataGridViewTextBoxColumn()
        With columnAgentName
            .Name = "AgentName"
            .HeaderText = .Name
            .DataPropertyName = .Name
            .AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
            .FillWeight = 60
            .MinimumWidth = 50
            .DefaultCellStyle.BackColor = Color.WhiteSmoke
            ' Set the selection background color for all the cells.
            .DefaultCellStyle.SelectionBackColor = Color.FromKnownColor(KnownColor.InactiveCaption)
            ' Set the selection foreground color for all the cells.
            .DefaultCellStyle.SelectionForeColor = Color.FromKnownColor(KnownColor.InactiveCaptionText)
            ' AgentName comes from the Agents join rather than from Memberships, so it is
            ' read-only and greyed like a display field.
            .ReadOnly = True
            .ToolTipText = "Agent name (read-only)"
        End With
        Dim columnSupervisor As New DataGridViewCheckBoxColumn()
        With columnSupervisor
            .Name = "Supervisor"
            .HeaderText = .Name
            .DataPropertyName = .Name
            ' Membership flags are integers in the database, and MakeCalls is coalesced to 0 by
            ' the query. The 0/1 written back goes into the Boolean table column as False/True.
            .FalseValue = 0
            .TrueValue = 1
            ' Only the senior supervisor view, with an empty GUID, can change the Supervisor flag.
            ' A junior supervisor sees it read-only, with the same grey styling as AgentName.
            If Not m_SupervisorGUID = Guid.Empty Then
                .ReadOnly = True
                .DefaultCellStyle.BackColor = Color.WhiteSmoke
                ' Set the selection background color for all the cells.
                .DefaultCellStyle.SelectionBackColor = Color.FromKnownColor(KnownColor.InactiveCaption)
                ' Set the selection foreground color for all the cells.
                .DefaultCellStyle.SelectionForeColor = Color.FromKnownColor(KnownColor.InactiveCaptionText)
            End If
            .ToolTipText = "Whether the agent is a supervisor for the team."
        End With
        Dim columnReceiveCalls As New DataGridViewCheckBoxColumn()
        With columnReceiveCalls
            .Name = "ReceiveCalls"
            .HeaderText = .Name
            .DataPropertyName = .Name
            .FalseValue = 0
            .TrueValue = 1
            .ToolTipText = "Whether the agent is allowed to receive calls for the team."
        End With
        Dim columnMakeCalls As New DataGridViewCheckBoxColumn()
        With columnMakeCalls
            .Name = "MakeCalls"
            .HeaderText = .Name
            .DataPropertyName = .Name
            .FalseValue = 0
            .TrueValue = 1
            .ToolTipText = "Whether the agent is allowed to make callbacks for the team."
        End With
        Dim columnAllowBusy As New DataGridViewCheckBoxColumn()
        With columnAllowBusy
            .Name = "AllowBusy"
            .HeaderText = .Name
            .DataPropertyName = .Name
            .FalseValue = 0
            .TrueValue = 1
            .ToolTipText = "Whether the agent is allowed to enter Busy status."
        End With
        Dim columnAllowPending As New DataGridViewCheckBoxColumn()
        With columnAllowPending
            .Name = "AllowPending"
            .HeaderText = .Name
            .DataPropertyName = .Name
            .FalseValue = 0
            .TrueValue = 1
            .ToolTipText = "Whether an agent in a push-mode team will enter Pending status after signing in, as opposed to immediately entering Waiting status."
        End With
        ' Each item pairs a display name with the integer stored in CallRecMode. ValueMember Id
        ' and DisplayMember Name below pick those two parts, so a stored 3 shows as Provisional.
        Dim listRecordingModes As New ArrayList()
        With listRecordingModes
            .Add(New ClientFormGlobals.ComboBoxListItem("Team", 0))
            .Add(New ClientFormGlobals.ComboBoxListItem("Disabled", 1))
            .Add(New ClientFormGlobals.ComboBoxListItem("OnDemand", 2))
            .Add(New ClientFormGlobals.ComboBoxListItem("Provisional", 3))
            .Add(New ClientFormGlobals.ComboBoxListItem("Active", 4))
            .Add(New ClientFormGlobals.ComboBoxListItem("External", 5))
        End With
        Dim columnCallRecMode As New DataGridViewComboBoxColumn()
        With columnCallRecMode
            .Name = "CallRecMode"
            .HeaderText = .Name
            .DataPropertyName = .Name
            .DataSource = listRecordingModes
            .DisplayMember = "Name"
            .ValueMember = "Id"
            ' Hiding the column when call recording is off does not unbind it, so it stays tied to
            ' the table's CallRecMode column.
            .Visible = m_systemSettings.CallRecordingEnabled
            .ToolTipText = "Call recording mode for the agent when handling calls for the team."
        End With
        ' The membership key is carried in a hidden grid column. TeamGUID and AgentGUID get no
        ' grid column at all, though they remain in the table.
        Dim columnUniqueKey As New DataGridViewTextBoxColumn()
        With columnUniqueKey
            .Name = "GUID"
            .HeaderText = .Name
            .DataPropertyName = .Name
            ' Declare the value type of this column - allows TeamGUID to be inserted/updated
            .ValueType = GetType(System.Guid)
            ' Hide the GUID column
            .Visible = False
        End With

        With DataGridViewMembers
            'The following prevents individual rows from being resized, but is not totally effective against
            '   automatic resizing done by Windows 7.
            .AllowUserToResizeRows = False
            ' This is set before DataSource is assigned below. Otherwise the grid would generate a
            ' column for every table column, including TeamGUID and AgentGUID, alongside these
            ' hand-built ones.
            .AutoGenerateColumns = False
            .BorderStyle = BorderStyle.Fixed3D
            'Setting the EditMode for the entire grid asserts that agent ID columns are editable first time 
            .EditMode = DataGridViewEditMode.EditOnKeystrokeOrF2

            .Columns.Add(columnAgentId)
            .Columns.Add(columnAgentName)
            .Columns.Add(columnSupervisor)
            .Columns.Add(columnReceiveCalls)
            ' MakeCalls is shown before AllowBusy, although the query selects it after
            ' AllowPending. Binding is by DataPropertyName, so the display order is independent of
            ' the table's column order.
            .Columns.Add(columnMakeCalls)
            .Columns.Add(columnAllowBusy)
            .Columns.Add(columnAllowPending)
            .Columns.Add(columnCallRecMode)
            .Columns.Add(columnUniqueKey)
            ' AllCells sizes every column that has no AutoSizeMode of its own to fit its header
            ' and cell contents. The two Fill columns keep their own mode.
            .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells
        End With

        ' bind the grid views to the binding source
        DataGridViewMembers.DataSource = m_MembersBindingSource
        ' Both helpers receive the grid after its DataSource is in place, and prvSetButtonStates
        ' is passed in as a callback.
        ClientFormGlobals.KeepOneNewRow(DataGridViewMembers, AddressOf prvSetButtonStates)
        ClientFormGlobals.KeepComboCellValues(DataGridViewMembers)
    End Sub

#End Region

#End Region

#End Region

End Class
