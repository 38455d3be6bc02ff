' Sets up the form's data access and bindings. It reads the database's assembly version through a
' stored procedure, loads agent and busy-code lookup tables, builds the editable grid of team
' busy-code assignments, and binds the team settings controls to m_TeamsBindingSource. Each loader
' creates its own SqlDataAdapter on m_ConnectionString and keeps the adapter and its table in form
' fields. When m_SupervisorGUID is set, the agent and assignment queries are limited to teams that
' agent supervises; otherwise every row is loaded. The settings controls bind to whatever
' m_TeamsBindingSource holds when prvInitializeSettingsControls runs.
Imports System.Data.SqlClient

Partial Public Class ManageTeamsForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Calls the GetAssemblyVersion stored procedure and builds a Version from its four integer
    ''' outputs; for example, outputs 2, 1, 0 and 5 give 2.1.0.5. Any exception is caught, including
    ''' a failed connection, a missing procedure, or a DBNull output that CInt cannot convert. It is
    ''' traced at error level and not rethrown. If the failure comes before the Version is built,
    ''' the method returns Nothing, because _asmVersion is then never assigned.
    ''' </summary>
    Private Function prvGetSqlAssemblyVersion() As Version
        Dim _asmVersion As Version
        Dim _build As Integer
        Dim _major As Integer
        Dim _minor As Integer
        Dim _revision As Integer

        Try
            TeamQTrace.TraceVerbose(Reflection.MethodBase.GetCurrentMethod().Name)
            Using _sqlConnection As New SqlConnection(m_ConnectionString)
                _sqlConnection.Open()
                Try
                    Dim _sqlCommand As New SqlCommand
                    With _sqlCommand
                        .CommandType = CommandType.StoredProcedure
                        .CommandText = "GetAssemblyVersion"
                        ' Output parameters get their values only once ExecuteNonQuery below has
                        ' run, so they are read after that call.
                        .Parameters.Add(New SqlParameter("@OutMajor", SqlDbType.Int)).Direction = ParameterDirection.Output
                        .Parameters.Add(New SqlParameter("@OutMinor", SqlDbType.Int)).Direction = ParameterDirection.Output
                        .Parameters.Add(New SqlParameter("@OutBuild", SqlDbType.Int)).Direction = ParameterDirection.Output
                        .Parameters.Add(New SqlParameter("@OutRevision", SqlDbType.Int)).Direction = ParameterDirection.Output
                        .Connection = _sqlConnection
                    End With

                    With _sqlCommand
                        .ExecuteNonQuery()
                        _major = CInt(.Parameters("@OutMajor").Value)
                        _minor = CInt(.Parameters("@OutMinor").Value)
                        _build = CInt(.Parameters("@OutBuild").Value)
                        _revision = CInt(.Parameters("@OutRevision").Value)
                        _asmVersion = New Version(_major, _minor, _build, _revision)
                        TeamQTrace.TraceDebug(String.Format("{0} Version={1}", Reflection.MethodBase.GetCurrentMethod().Name, _asmVersion))
                    End With
                Finally
                    ' The connection is closed in the Finally even when the execute or a
                    ' conversion throws, before the outer Catch traces the error.
                    If _sqlConnection.State <> ConnectionState.Closed Then
                        _sqlConnection.Close()
                    End If
                End Try
            End Using
        Catch ex As Exception
            TeamQTrace.TraceError(String.Format("{0} {1}", Reflection.MethodBase.GetCurrentMethod().Name, ex.Message), -1)
        End Try
        Return _asmVersion
    End Function

    ''' <summary>
    ''' Loads the agents list once: GUID, AgentID, AgentName, for all agents or a supervisor's team members.
    ''' </summary>
    Private Sub prvInitializeAgentsDataTable()
        TeamQTrace.TraceVerbose(Reflection.MethodBase.GetCurrentMethod().Name)
        Dim _sql As String
        ' Comparing with Nothing tests for the default value of m_SupervisorGUID's type. In that
        ' case every agent is loaded, with no ordering.
        If m_SupervisorGUID = Nothing Then
            _sql = "SELECT GUID, AgentID, AgentName FROM Agents;"
        Else
            ' Memberships_1 gives each agent's teams, and Memberships keeps only the teams where
            ' the supervisor is flagged Supervisor = 1. An agent who shares two such teams with
            ' the supervisor yields two join rows, and GROUP BY reduces them to one. The
            ' supervisor appears too, as a member of their own teams.
            _sql = "SELECT Agents.GUID, Agents.AgentID, Agents.AgentName " & _
                    "FROM Agents INNER JOIN Memberships AS Memberships_1 ON Agents.GUID = Memberships_1.AgentGUID INNER JOIN " & _
                    "Memberships ON Memberships_1.TeamGUID = Memberships.TeamGUID " & _
                    "WHERE (Memberships.Supervisor = 1) AND (Memberships.AgentGUID = @SupervisorGUID) " & _
                    "GROUP BY Agents.GUID, Agents.AgentID, Agents.AgentName " & _
                    "ORDER BY Agents.AgentID;"
        End If
        ' Fill opens and closes the adapter's connection itself, so no explicit Open is needed
        ' here.
        m_AgentsDataAdapter = New SqlDataAdapter(_sql, m_ConnectionString)
        If m_SupervisorGUID <> Nothing Then
            ' The parameter is added only in this branch because only the supervisor query
            ' contains @SupervisorGUID.
            m_AgentsDataAdapter.SelectCommand.Parameters.Add("@SupervisorGUID", SqlDbType.UniqueIdentifier).Value = m_SupervisorGUID
        End If
        m_AgentsDataTable = New DataTable
        m_AgentsDataAdapter.Fill(m_AgentsDataTable)
    End Sub

    ''' <summary>
    ''' Loads TeamBusyCodes rows with each code's number and description, attaches the change
    ''' handlers, and binds DataGridViewBusyCodes through m_CodeAssignmentsBindingSource.
    ''' </summary>
    Private Sub prvInitializeBusyCodesGrid()
        TeamQTrace.TraceVerbose(Reflection.MethodBase.GetCurrentMethod().Name)
        Dim _sql As String
        If m_SupervisorGUID = Nothing Then
            ' The LEFT OUTER JOIN keeps assignments whose BusyCodeGUID matches no busy code; their
            ' Code and Description come back null. Code and Description are for display, and
            ' writes go only to TeamBusyCodes through the commands set below.
            _sql = "SELECT TeamBusyCodes.GUID, TeamBusyCodes.TeamGUID, TeamBusyCodes.BusyCodeGUID, TeamBusyCodes.Enabled, BusyCodes.Code, BusyCodes.Description " & _
                    "FROM TeamBusyCodes LEFT OUTER JOIN BusyCodes ON TeamBusyCodes.BusyCodeGUID = BusyCodes.GUID " & _
                    "ORDER BY BusyCodes.Code;"
        Else
            ' The IN subquery limits rows to teams where this agent has Supervisor = 1, so
            ' assignments of other teams never reach the grid.
            _sql = "SELECT TeamBusyCodes.GUID, TeamBusyCodes.TeamGUID, TeamBusyCodes.BusyCodeGUID, TeamBusyCodes.Enabled, BusyCodes.Code, BusyCodes.Description " & _
                    "FROM TeamBusyCodes LEFT OUTER JOIN BusyCodes ON TeamBusyCodes.BusyCodeGUID = BusyCodes.GUID " & _
                   "WHERE (TeamBusyCodes.TeamGUID IN (SELECT TeamGUID FROM Memberships WHERE (Supervisor = 1) AND (AgentGUID = @SupervisorGUID))) " & _
                    "ORDER BY BusyCodes.Code;"
        End If
        m_CodeAssignmentsDataAdapter = New SqlDataAdapter(_sql, m_ConnectionString)
        If m_SupervisorGUID <> Nothing Then
            m_CodeAssignmentsDataAdapter.SelectCommand.Parameters.Add("@SupervisorGUID", SqlDbType.UniqueIdentifier).Value = m_SupervisorGUID
        End If
        Dim _commandBuilder As SqlCommandBuilder
        ' The Delete, Insert and Update commands are assigned explicitly below, so the adapter
        ' uses those rather than builder-generated ones.
        _commandBuilder = New SqlCommandBuilder(m_CodeAssignmentsDataAdapter)
        With m_CodeAssignmentsDataAdapter
            .DeleteCommand = New SqlCommand
            ' Each command reuses the connection that the adapter constructor built from the
            ' connection string.
            .DeleteCommand.Connection = .SelectCommand.Connection
            With .DeleteCommand
                .CommandText = "DELETE FROM TeamBusyCodes" & _
                " WHERE GUID = @GUID;"
                .CommandType = CommandType.Text
                .Parameters.Add(New SqlParameter("@GUID", SqlDbType.UniqueIdentifier))
            End With
            .InsertCommand = New SqlCommand
            .InsertCommand.Connection = .SelectCommand.Connection
            With .InsertCommand
                .CommandText = "INSERT INTO TeamBusyCodes (GUID,TeamGUID,BusyCodeGUID,Enabled) " & _
                        "VALUES (@GUID,@TeamGUID,@BusyCodeGUID,@Enabled);"
                .CommandType = CommandType.Text
                .Parameters.Add(New SqlParameter("@GUID", SqlDbType.UniqueIdentifier))
                .Parameters.Add(New SqlParameter("@TeamGUID", SqlDbType.UniqueIdentifier))
                .Parameters.Add(New SqlParameter("@BusyCodeGUID", SqlDbType.UniqueIdentifier))
                ' Enabled is sent as Int to match the database column, although the table column
                ' holding it is Boolean.
                .Parameters.Add(New SqlParameter("@Enabled", SqlDbType.Int))
            End With
            .UpdateCommand = New SqlCommand
            .UpdateCommand.Connection = .SelectCommand.Connection
            With .UpdateCommand
                ' Only BusyCodeGUID and Enabled are updated; TeamGUID keeps the value it was
                ' inserted with.
                .CommandText = "UPDATE TeamBusyCodes " & _
                        "SET BusyCodeGUID=@BusyCodeGUID, Enabled=@Enabled " & _
                        "WHERE GUID=@GUID;"
                .CommandType = CommandType.Text
                .Parameters.Add(New SqlParameter("@GUID", SqlDbType.UniqueIdentifier))
                .Parameters.Add(New SqlParameter("@BusyCodeGUID", SqlDbType.UniqueIdentifier))
                .Parameters.Add(New SqlParameter("@Enabled", SqlDbType.Int))
            End With
        End With
        m_CodeAssignmentsDataTable = New DataTable
        ClientFormGlobals.IgnoreUnchangedEdits(m_CodeAssignmentsDataTable)
        ' Boolean for the check box cell, as for the teams' flags.
        m_CodeAssignmentsDataTable.Columns.Add("Enabled", GetType(Boolean))
        ' The Enabled column already exists, so Fill loads the query's Enabled values into that
        ' Boolean column instead of creating its own.
        m_CodeAssignmentsDataAdapter.Fill(m_CodeAssignmentsDataTable)
        m_CodeAssignmentsBindingSource = New BindingSource
        m_CodeAssignmentsBindingSource.DataSource = m_CodeAssignmentsDataTable
        ' These handlers are attached after Fill, so loading the rows does not run them.
        AddHandler m_CodeAssignmentsBindingSource.CurrentItemChanged, AddressOf m_CodeAssignmentsBindingSource_CurrentItemChanged
        AddHandler m_CodeAssignmentsDataTable.ColumnChanging, AddressOf m_CodeAssignmentsDataTable_ColumnChanging
        Dim _codeColumn As New AutoCompleteTextBoxColumn()
        With _codeColumn
            .Name = "Code"
            .HeaderText = .Name
            .DataPropertyName = .Name
            ' Code and Description share the fill space 40 to 60; with 500 pixels free, Code gets
            ' 200 and Description 300, each at least 50.
            .AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
            .FillWeight = 40
            .MinimumWidth = 50
            .ToolTipText = "Busy Code number"
        End With
        Dim _descriptionColumn As New DataGridViewTextBoxColumn()
        With _descriptionColumn
            .Name = "Description"
            .HeaderText = .Name
            .DataPropertyName = .Name
            .AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
            .FillWeight = 60
            .MinimumWidth = 50
            .DefaultCellStyle.BackColor = Color.WhiteSmoke
            .DefaultCellStyle.SelectionBackColor = Color.FromKnownColor(KnownColor.InactiveCaption)
            .DefaultCellStyle.SelectionForeColor = Color.FromKnownColor(KnownColor.InactiveCaptionText)
            ' Description is read-only because it comes from the joined BusyCodes row, and no
            ' command writes it back.
            .ReadOnly = True
            .ToolTipText = "Busy Code description (read-only)."
        End With
        Dim _enabledColumn As New DataGridViewCheckBoxColumn()
        With _enabledColumn
            .Name = "Enabled"
            .HeaderText = .Name
            .DataPropertyName = .Name
            ' Integer false/true values match the database's Int Enabled column; the Boolean
            ' table column takes them as False and True.
            .FalseValue = 0
            .TrueValue = 1
            .ToolTipText = "Whether the busy code is enabled for use by team members."
        End With
        Dim _teamGuidColumn As New DataGridViewTextBoxColumn()
        With _teamGuidColumn
            .Name = "TeamGUID"
            .HeaderText = .Name
            .DataPropertyName = .Name
            ' The hidden key columns keep each row's GUIDs bound in the grid, typed as Guid,
            ' without showing them.
            .ValueType = GetType(Guid)
            .Visible = False
        End With
        Dim _busyCodeGuidColumn As New DataGridViewTextBoxColumn()
        With _busyCodeGuidColumn
            .Name = "BusyCodeGUID"
            .HeaderText = .Name
            .DataPropertyName = .Name
            .ValueType = GetType(Guid)
            .Visible = False
        End With
        Dim _guidColumn As New DataGridViewTextBoxColumn()
        With _guidColumn
            .Name = "GUID"
            .HeaderText = .Name
            .DataPropertyName = .Name
            .ValueType = GetType(Guid)
            .Visible = False
        End With
        With DataGridViewBusyCodes
            .AllowUserToResizeRows = False
            ' With AutoGenerateColumns off, only the columns added below appear, so the hidden
            ' GUID columns remain the only other bound fields shown in the grid.
            .AutoGenerateColumns = False
            .BorderStyle = BorderStyle.Fixed3D
            .EditMode = DataGridViewEditMode.EditOnKeystrokeOrF2
            .Columns.Add(_codeColumn)
            .Columns.Add(_descriptionColumn)
            .Columns.Add(_enabledColumn)
            .Columns.Add(_teamGuidColumn)
            .Columns.Add(_guidColumn)
            ' The grid-wide AllCells mode applies only to columns with no AutoSizeMode of their
            ' own. Here that is Enabled and the hidden columns, while Code and Description keep
            ' Fill.
            .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells
        End With
        ' The handler is attached before DataSource is set, so the rows created by binding also
        ' raise RowsAdded.
        AddHandler DataGridViewBusyCodes.RowsAdded, AddressOf DataGridViewBusyCodes_RowsAdded
        DataGridViewBusyCodes.DataSource = m_CodeAssignmentsBindingSource
        ' Called last, once the grid is bound; prvSetButtonStates is passed as its callback.
        ClientFormGlobals.KeepOneNewRow(DataGridViewBusyCodes, AddressOf prvSetButtonStates)
    End Sub

    Private Sub prvInitializeCodesDataTable()
        TeamQTrace.TraceVerbose(Reflection.MethodBase.GetCurrentMethod().Name)
        ' Loads every busy code, enabled or not, with no filter or ordering, as a lookup table.
        Dim _sql As String = "SELECT GUID, Code, Description, Enabled FROM BusyCodes;"
        m_CodesDataAdapter = New SqlDataAdapter(_sql, m_ConnectionString)
        m_CodesDataTable = New DataTable
        m_CodesDataAdapter.Fill(m_CodesDataTable)
    End Sub

    Private Sub prvInitializeSettingsControls()
        TeamQTrace.TraceVerbose(Reflection.MethodBase.GetCurrentMethod().Name)
        ' formattingEnabled is True, and each binding gets a Format handler that shapes the value
        ' shown in the control.
        With CheckBoxAllowIdle.DataBindings.Add("Checked", m_TeamsBindingSource, "AllowIdle", True)
            AddHandler .Format, AddressOf prvFormatCheckBoxValue
        End With
        With CheckBoxAllowWrapup.DataBindings.Add("Checked", m_TeamsBindingSource, "AllowWrapup", True)
            AddHandler .Format, AddressOf prvFormatCheckBoxValue
        End With
        With CheckBoxAllowHold.DataBindings.Add("Checked", m_TeamsBindingSource, "AllowHold", True)
            AddHandler .Format, AddressOf prvFormatCheckBoxValue
        End With
        With CheckBoxAllowRedirect.DataBindings.Add("Checked", m_TeamsBindingSource, "AllowRedirect", True)
            AddHandler .Format, AddressOf prvFormatCheckBoxValue
        End With
        With CheckBoxBlendCallbacks.DataBindings.Add("Checked", m_TeamsBindingSource, "BlendCallbacks", True)
            AddHandler .Format, AddressOf prvFormatCheckBoxValue
        End With
        With TextBoxNotifyThreshold.DataBindings.Add("Text", m_TeamsBindingSource, "NotifyThreshold", True)
            AddHandler .Format, AddressOf prvFormatTextBoxValue
        End With
        With TextBoxForcedThreshold.DataBindings.Add("Text", m_TeamsBindingSource, "ForcedThreshold", True)
            AddHandler .Format, AddressOf prvFormatTextBoxValue
        End With
        With TextBoxWrapupLimit.DataBindings.Add("Text", m_TeamsBindingSource, "WrapupThreshold", True)
            AddHandler .Format, AddressOf prvFormatTextBoxValue
        End With
        With TextBoxCallbackDelay.DataBindings.Add("Text", m_TeamsBindingSource, "DefaultCallbackDelay", True)
            AddHandler .Format, AddressOf prvFormatTextBoxValue
        End With

        ' Allow Message
        Dim _oAllowMessages As New ArrayList
        With _oAllowMessages
            ' The Id is the value written to the bound column; for example, choosing "Team" stores
            ' 2 in AllowMessage.
            .Add(New ClientFormGlobals.ComboBoxListItem("No", 0))
            .Add(New ClientFormGlobals.ComboBoxListItem("Yes", 1))
            .Add(New ClientFormGlobals.ComboBoxListItem("Team", 2))
        End With
        With ComboBoxAllowMessage
            ' DataSource, DisplayMember and ValueMember are set before the SelectedValue binding,
            ' so the bound value can be matched to a list item.
            .DataSource = _oAllowMessages
            .DisplayMember = "Name"
            .ValueMember = "Id"
            .DataBindings.Add(New Binding("SelectedValue", m_TeamsBindingSource, "AllowMessage"))
        End With

        ' TransferType
        Dim _oTransferTypes As New ArrayList()
        With _oTransferTypes
            .Add(New ClientFormGlobals.ComboBoxListItem("Blind", 0))
            .Add(New ClientFormGlobals.ComboBoxListItem("Monitored", 1))
            .Add(New ClientFormGlobals.ComboBoxListItem("Supervised", 2))
        End With
        With ComboBoxTransferType
            .DataSource = _oTransferTypes
            .DisplayMember = "Name"
            .ValueMember = "Id"
            .DataBindings.Add(New Binding("SelectedValue", m_TeamsBindingSource, "DefaultTransferType"))
        End With

        ' Recording Mode
        Dim _oRecModeItems As New ArrayList()
        With _oRecModeItems
            ' Ids come from the recording-mode enum members converted to Integer, so the stored
            ' value follows that enum.
            .Add(New ClientFormGlobals.ComboBoxListItem("Disabled", CInt(BELNETIA.TeamQClient.TeamQCallRecordingModes.Disabled)))
            .Add(New ClientFormGlobals.ComboBoxListItem("OnDemand", CInt(BELNETIA.TeamQClient.TeamQCallRecordingModes.OnDemand)))
            .Add(New ClientFormGlobals.ComboBoxListItem("Provisional", CInt(BELNETIA.TeamQClient.TeamQCallRecordingModes.Provisional)))
            .Add(New ClientFormGlobals.ComboBoxListItem("Active", CInt(BELNETIA.TeamQClient.TeamQCallRecordingModes.Active)))
            .Add(New ClientFormGlobals.ComboBoxListItem("External", CInt(BELNETIA.TeamQClient.TeamQCallRecordingModes.External)))
        End With
        With ComboBoxRecordingMode
            .DataSource = _oRecModeItems
            .DisplayMember = "Name"
            .ValueMember = "Id"
            .DataBindings.Add(New Binding("SelectedValue", m_TeamsBindingSource, "DefaultCallRecMode"))
        End With
        ' When call recording is off, the whole recording panel is disabled. Its binding stays in
        ' place, so the team's mode still shows but cannot be changed.
        If Not m_systemSettings.CallRecordingEnabled Then
            TableLayoutPanelRecordingMode.Enabled = False
        End If
    End Sub

End Class
