' Loads the queue-management form's data from SQL Server into DataTables, each behind its own
' BindingSource: the queues with their primary and overflow team IDs and names, the queue action
' lists, and the action list items. The queues adapter reads with an inline SELECT but writes
' through the CreateQueue, UpdateQueue and DeleteQueue stored procedures, while the two action
' list adapters get their write commands from a SqlCommandBuilder. When a supervisor GUID is set,
' only queues whose primary team that agent supervises are loaded, and the grid blocks adding and
' deleting rows. After each table is filled, a fixed sequence of per-purpose initializers builds
' the bound list and item views, and separate routines apply their filters.
Imports System.Data.SqlClient
Imports BELNETIA.TeamQDesktopLibrary

Partial Public Class ManageQueuesForm
    Inherits System.Windows.Forms.Form

    'Data elements

    'Connection string

    'Other

    Private Sub prvInitializeQueuesGrid()
        ' Only the method name is traced on entry; the final statement of this method does not
        ' trace an exit, unlike the small initializers further down.
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name)
        Dim strSQL As String

        'Define SQL command for how to fill the queues data adapter
        If m_SupervisorGUID = Guid.Empty Then
            ' Guid.Empty means no supervisor restriction, so every queue is loaded. Both teams are
            ' LEFT OUTER JOINed twice under different aliases, so a queue with no primary or
            ' overflow team still appears, with NULL team ID and name columns.
            strSQL = "SELECT Q.[GUID], Q.QueueID, Q.QueueName, Q.PrimaryTeam, " _
                   & "Teams.TeamID AS 'PrimaryTeamID', Teams.TeamName AS 'PrimaryTeamName', " _
                   & "Q.CallPriority, " _
                   & "Q.PromptInterval, Q.PromptCount, Q.QueueActionList, " _
                   & "Q.NoAgentsActionList, Q.MaxWaitActionList, " _
                   & "Q.OverflowTeam, Teams_1.TeamID AS 'OverflowTeamID', " _
                   & "Teams_1.TeamName AS 'OverflowTeamName', Q.OverflowMode, " _
                   & "Q.OverflowWaitSeconds, Q.OverflowCallsWaiting, Q.OverflowPriority, " _
                   & "Q.TTSEnabled, Q.TTSLanguageID, Q.TTSChannelWait, " _
                   & "Q.HoldMusicList, Q.PromptOnHold, " _
                   & "Q.MaxCallsWaiting, Q.MaxCallsActionList " _
                   & "FROM Queues AS Q LEFT OUTER JOIN " _
                   & "Teams ON Q.PrimaryTeam = Teams.[GUID] LEFT OUTER JOIN " _
                   & "Teams AS Teams_1 ON Q.OverflowTeam = Teams_1.[GUID] " _
                   & "ORDER BY Q.QueueID;"
        Else
            ' Same column list as the unrestricted query, so the grid columns below bind the same
            ' way in both modes. The subquery keeps only queues whose PrimaryTeam appears in
            ' Memberships with Supervisor = 1 for the given agent. A queue that this agent only
            ' reaches as an overflow team is not included, and a queue with a NULL PrimaryTeam
            ' never matches IN.
            strSQL = "SELECT Q.[GUID], Q.QueueID, Q.QueueName, Q.PrimaryTeam, " _
                   & "Teams.TeamID AS 'PrimaryTeamID', Teams.TeamName AS 'PrimaryTeamName', " _
                   & "Q.CallPriority, " _
                   & "Q.PromptInterval, Q.PromptCount, Q.QueueActionList, " _
                   & "Q.NoAgentsActionList, Q.MaxWaitActionList, " _
                   & "Q.OverflowTeam, Teams_1.TeamID AS 'OverflowTeamID', " _
                   & "Teams_1.TeamName AS 'OverflowTeamName', Q.OverflowMode, " _
                   & "Q.OverflowWaitSeconds, Q.OverflowCallsWaiting, Q.OverflowPriority, " _
                   & "Q.TTSEnabled, Q.TTSLanguageID, Q.TTSChannelWait, " _
                   & "Q.HoldMusicList, Q.PromptOnHold, " _
                   & "Q.MaxCallsWaiting, Q.MaxCallsActionList " _
                   & "FROM Queues AS Q LEFT OUTER JOIN " _
                   & "Teams AS Teams_1 ON Q.OverflowTeam = Teams_1.[GUID] LEFT OUTER JOIN " _
                   & "Teams ON Q.PrimaryTeam = Teams.[GUID] " _
                   & "WHERE (Q.PrimaryTeam IN (SELECT TeamGUID FROM Memberships WHERE (Supervisor = 1) AND (AgentGUID = @SupervisorGUID))) " _
                   & "ORDER BY Q.QueueID;"
        End If

        ' Built from the connection string, so the adapter's SelectCommand owns a new
        ' SqlConnection. The insert, update and delete commands below reuse that same connection
        ' object instead of opening their own.
        m_QueuesDataAdapter = New SqlClient.SqlDataAdapter(strSQL, m_ConnectionString)
        ' The parameter is added only in supervisor mode, because only that branch's SQL contains
        ' @SupervisorGUID. Adding it to the unrestricted query would be harmless, but leaving it
        ' out of the restricted one would make Fill fail.
        If m_SupervisorGUID <> Guid.Empty Then m_QueuesDataAdapter.SelectCommand.Parameters.Add(New SqlParameter("@SupervisorGUID", SqlDbType.UniqueIdentifier)).Value = m_SupervisorGUID

        ' A command builder generates INSERT, UPDATE and DELETE statements only for adapter
        ' commands that are still unset. All three are assigned explicitly just below, so the
        ' stored procedures, not generated SQL, are what Update runs.
        Dim tmpSQLBuilder = New System.Data.SqlClient.SqlCommandBuilder(m_QueuesDataAdapter)

        With m_QueuesDataAdapter
            ' DeleteQueue takes only the queue's GUID, which is the Q.[GUID] key column of the
            ' select.
            .DeleteCommand = New System.Data.SqlClient.SqlCommand
            .DeleteCommand.Connection = .SelectCommand.Connection
            With .DeleteCommand
                .CommandText = "DeleteQueue"
                .CommandType = CommandType.StoredProcedure

                .Parameters.Add(New SqlParameter("@QueueGUID", SqlDbType.UniqueIdentifier))
            End With

            ' CreateQueue receives every editable queue column by name. The joined TeamID and
            ' TeamName columns are display-only and have no parameter here.
            .InsertCommand = New System.Data.SqlClient.SqlCommand
            .InsertCommand.Connection = .SelectCommand.Connection
            With .InsertCommand
                .CommandText = "CreateQueue"
                .CommandType = CommandType.StoredProcedure

                .Parameters.Add(New SqlParameter("@QueueGUID", SqlDbType.UniqueIdentifier))
                .Parameters.Add(New SqlParameter("@QueueID", SqlDbType.VarChar))
                .Parameters.Add(New SqlParameter("@QueueName", SqlDbType.VarChar))
                ' PrimaryTeam, OverflowTeam and OverflowPriority are the parameters marked
                ' nullable, matching the LEFT JOINs above that allow a queue without a primary or
                ' overflow team.
                With .Parameters.Add(New SqlParameter("@PrimaryTeam", SqlDbType.UniqueIdentifier))
                    .IsNullable = True
                End With
                .Parameters.Add(New SqlParameter("@CallPriority", SqlDbType.Int))
                .Parameters.Add(New SqlParameter("@PromptInterval", SqlDbType.Int))
                .Parameters.Add(New SqlParameter("@PromptCount", SqlDbType.Int))
                .Parameters.Add(New SqlParameter("@QueueActionList", SqlDbType.UniqueIdentifier))
                .Parameters.Add(New SqlParameter("@NoAgentsActionList", SqlDbType.UniqueIdentifier))
                .Parameters.Add(New SqlParameter("@MaxWaitActionList", SqlDbType.UniqueIdentifier))
                With .Parameters.Add(New SqlParameter("@OverflowTeam", SqlDbType.UniqueIdentifier))
                    .IsNullable = True
                End With
                .Parameters.Add(New SqlParameter("@OverflowMode", SqlDbType.Int))
                .Parameters.Add(New SqlParameter("@OverflowWaitSeconds", SqlDbType.Int))
                .Parameters.Add(New SqlParameter("@OverflowCallsWaiting", SqlDbType.Int))
                With .Parameters.Add(New SqlParameter("@OverflowPriority", SqlDbType.Int))
                    .IsNullable = True
                End With
                ' TTSEnabled and PromptOnHold travel as SQL bit values. The grid's check box
                ' columns for them use integer 0 and 1 as their unchecked and checked values.
                .Parameters.Add(New SqlParameter("@TTSEnabled", SqlDbType.Bit))
                .Parameters.Add(New SqlParameter("@TTSLanguageID", SqlDbType.Int))
                .Parameters.Add(New SqlParameter("@TTSChannelWait", SqlDbType.Int))
                .Parameters.Add(New SqlParameter("@HoldMusicList", SqlDbType.UniqueIdentifier))
                .Parameters.Add(New SqlParameter("@PromptOnHold", SqlDbType.Bit))
                .Parameters.Add(New SqlParameter("@MaxCallsWaiting", SqlDbType.Int))
                .Parameters.Add(New SqlParameter("@MaxCallsActionList", SqlDbType.UniqueIdentifier))
            End With

            ' UpdateQueue takes the same parameter list, in the same order, as CreateQueue, with
            ' @QueueGUID identifying the row to change.
            .UpdateCommand = New System.Data.SqlClient.SqlCommand
            .UpdateCommand.Connection = .SelectCommand.Connection
            With .UpdateCommand
                .CommandText = "UpdateQueue"
                .CommandType = CommandType.StoredProcedure

                .Parameters.Add(New SqlParameter("@QueueGUID", SqlDbType.UniqueIdentifier))
                .Parameters.Add(New SqlParameter("@QueueID", SqlDbType.VarChar))
                .Parameters.Add(New SqlParameter("@QueueName", SqlDbType.VarChar))
                With .Parameters.Add(New SqlParameter("@PrimaryTeam", SqlDbType.UniqueIdentifier))
                    .IsNullable = True
                End With
                .Parameters.Add(New SqlParameter("@CallPriority", SqlDbType.Int))
                .Parameters.Add(New SqlParameter("@PromptInterval", SqlDbType.Int))
                .Parameters.Add(New SqlParameter("@PromptCount", SqlDbType.Int))
                .Parameters.Add(New SqlParameter("@QueueActionList", SqlDbType.UniqueIdentifier))
                .Parameters.Add(New SqlParameter("@NoAgentsActionList", SqlDbType.UniqueIdentifier))
                .Parameters.Add(New SqlParameter("@MaxWaitActionList", SqlDbType.UniqueIdentifier))
                With .Parameters.Add(New SqlParameter("@OverflowTeam", SqlDbType.UniqueIdentifier))
                    .IsNullable = True
                End With
                .Parameters.Add(New SqlParameter("@OverflowMode", SqlDbType.Int))
                .Parameters.Add(New SqlParameter("@OverflowWaitSeconds", SqlDbType.Int))
                .Parameters.Add(New SqlParameter("@OverflowCallsWaiting", SqlDbType.Int))
                With .Parameters.Add(New SqlParameter("@OverflowPriority", SqlDbType.Int))
                    .IsNullable = True
                End With
                .Parameters.Add(New SqlParameter("@TTSEnabled", SqlDbType.Bit))
                .Parameters.Add(New SqlParameter("@TTSLanguageID", SqlDbType.Int))
                .Parameters.Add(New SqlParameter("@TTSChannelWait", SqlDbType.Int))
                .Parameters.Add(New SqlParameter("@HoldMusicList", SqlDbType.UniqueIdentifier))
                .Parameters.Add(New SqlParameter("@PromptOnHold", SqlDbType.Bit))
                .Parameters.Add(New SqlParameter("@MaxCallsWaiting", SqlDbType.Int))
                .Parameters.Add(New SqlParameter("@MaxCallsActionList", SqlDbType.UniqueIdentifier))
            End With
        End With

        ' FillSchema runs before Fill so the table gets the server's column types, plus whatever
        ' key information the server reports, before any rows arrive. Fill then loads the rows in
        ' QueueID order from the ORDER BY.
        m_QueuesDataTable = New DataTable("Queues")
        m_QueuesDataAdapter.FillSchema(m_QueuesDataTable, SchemaType.Mapped)
        m_QueuesDataAdapter.Fill(m_QueuesDataTable)

        ' The grid binds to this BindingSource rather than to the table directly, so the current
        ' row and edits pass through one shared position.
        m_QueuesBindingSource = New BindingSource()
        m_QueuesBindingSource.DataSource = m_QueuesDataTable

        ' Each grid column's DataPropertyName must equal a column name of the SELECT, because
        ' AutoGenerateColumns is turned off below and these names are the only link to the data.
        ' Frozen keeps QueueID in view when the grid scrolls sideways.
        Dim col_QueueID As New DataGridViewTextBoxColumn
        With col_QueueID
            .Name = "QueueID"
            .HeaderText = .Name
            .DataPropertyName = .Name
            .Frozen = True
            .ToolTipText = "Queue ID number"
        End With

        Dim col_QueueName As New DataGridViewTextBoxColumn
        With col_QueueName
            .Name = "QueueName"
            .HeaderText = .Name
            .DataPropertyName = .Name
            ' Fill makes QueueName take up the grid's spare width. MinimumWidth of 150 stops it
            ' from shrinking below that width when space is short.
            .AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
            .MinimumWidth = 150
            .ToolTipText = "Queue name"
        End With

        Dim col_PrimaryTeamGUID As New DataGridViewTextBoxColumn
        With col_PrimaryTeamGUID
            .Name = "PrimaryTeam"
            .HeaderText = .Name
            .DataPropertyName = .Name
            .ValueType = GetType(Guid)
        End With

        ' Named PrimaryTeamID so it binds to the joined Teams.TeamID alias, but headed
        ' "PrimaryTeam", so the user sees the team's ID number under that caption. The underlying
        ' GUID lives in the hidden PrimaryTeam column.
        Dim col_PrimaryTeamID As New DataGridViewTextBoxColumn
        With col_PrimaryTeamID
            .Name = "PrimaryTeamID"
            .HeaderText = "PrimaryTeam"
            .DataPropertyName = .Name
            .ToolTipText = "Primary team ID number"
        End With

        ' Read-only because TeamName comes from the join; editing it would not change anything
        ' that the stored procedures receive.
        Dim col_PrimaryTeamName As New DataGridViewTextBoxColumn
        With col_PrimaryTeamName
            .Name = "PrimaryTeamName"
            .HeaderText = .Name
            .DataPropertyName = .Name
            .ReadOnly = True
        End With

        Dim col_CallPriority As New DataGridViewTextBoxColumn
        With col_CallPriority
            .Name = "CallPriority"
            .HeaderText = .Name
            .DataPropertyName = .Name
            .ValueType = GetType(Integer)
            .ToolTipText = "Priority for calls entering the queue"
        End With

        Dim col_PromptInterval As New DataGridViewTextBoxColumn
        With col_PromptInterval
            .Name = "PromptInterval"
            .HeaderText = .Name
            .DataPropertyName = .Name
            .ValueType = GetType(Integer)
        End With

        Dim col_PromptCount As New DataGridViewTextBoxColumn
        With col_PromptCount
            .Name = "PromptCount"
            .HeaderText = .Name
            .DataPropertyName = .Name
            .ValueType = GetType(Integer)
        End With

        ' TrueValue and FalseValue are set to integers, so the cell treats a stored 1 as checked
        ' and 0 as unchecked, and it writes those integers back rather than Booleans.
        Dim col_PromptOnHold As New DataGridViewCheckBoxColumn
        With col_PromptOnHold
            .Name = "PromptOnHold"
            .HeaderText = .Name
            .DataPropertyName = .Name
            .FalseValue = CInt(0)
            .TrueValue = CInt(1)
        End With

        Dim col_QueueActionList As New DataGridViewTextBoxColumn
        With col_QueueActionList
            .Name = "QueueActionList"
            .HeaderText = .Name
            .DataPropertyName = .Name
            .ValueType = GetType(Guid)
        End With

        Dim col_NoAgentsActionList As New DataGridViewTextBoxColumn
        With col_NoAgentsActionList
            .Name = "NoAgentsActionList"
            .HeaderText = .Name
            .DataPropertyName = .Name
            .ValueType = GetType(Guid)
        End With

        Dim col_MaxCallsActionList As New DataGridViewTextBoxColumn
        With col_MaxCallsActionList
            .Name = "MaxCallsActionList"
            .HeaderText = .Name
            .DataPropertyName = .Name
            .ValueType = GetType(Guid)
        End With

        Dim col_MaxCallsWaiting As New DataGridViewTextBoxColumn
        With col_MaxCallsWaiting
            .Name = "MaxCallsWaiting"
            .HeaderText = .Name
            .DataPropertyName = .Name
            .ValueType = GetType(Integer)
        End With

        Dim col_MaxWaitActionList As New DataGridViewTextBoxColumn
        With col_MaxWaitActionList
            .Name = "MaxWaitActionList"
            .HeaderText = .Name
            .DataPropertyName = .Name
            .ValueType = GetType(Guid)
        End With

        Dim col_OverflowTeamGUID As New DataGridViewTextBoxColumn
        With col_OverflowTeamGUID
            .Name = "OverflowTeam"
            .HeaderText = .Name
            .DataPropertyName = .Name
            .ValueType = GetType(Guid)
        End With

        ' Same pattern as the primary team: bound to the joined TeamID alias, captioned
        ' "OverflowTeam", with the overflow GUID held in the hidden OverflowTeam column.
        Dim col_OverflowTeamID As New DataGridViewTextBoxColumn
        With col_OverflowTeamID
            .Name = "OverflowTeamID"
            .HeaderText = "OverflowTeam"
            .DataPropertyName = .Name
            .ToolTipText = "Overflow team ID number"
        End With

        Dim col_OverflowTeamName As New DataGridViewTextBoxColumn
        With col_OverflowTeamName
            .Name = "OverflowTeamName"
            .HeaderText = .Name
            .DataPropertyName = .Name
            .ReadOnly = True
        End With

        Dim col_OverflowMode As New DataGridViewTextBoxColumn
        With col_OverflowMode
            .Name = "OverflowMode"
            .HeaderText = .Name
            .DataPropertyName = .Name
            .ValueType = GetType(Integer)
        End With

        Dim col_OverflowWaitSeconds As New DataGridViewTextBoxColumn
        With col_OverflowWaitSeconds
            .Name = "OverflowWaitSeconds"
            .HeaderText = .Name
            .DataPropertyName = .Name
            .ValueType = GetType(Integer)
        End With

        Dim col_OverflowCallsWaiting As New DataGridViewTextBoxColumn
        With col_OverflowCallsWaiting
            .Name = "OverflowCallsWaiting"
            .HeaderText = .Name
            .DataPropertyName = .Name
            .ValueType = GetType(Integer)
        End With

        Dim col_OverflowPriority As New DataGridViewTextBoxColumn
        With col_OverflowPriority
            .Name = "OverflowPriority"
            .HeaderText = .Name
            .DataPropertyName = .Name
            .ValueType = GetType(Integer)
        End With

        'Overflow call queueing mode
        Dim overflowModeStructs As New ArrayList
        ' Maps the OverflowMode integer to display text: 0 is Blind, 1 is Monitored, 2 is
        ' Supervised.
        overflowModeStructs.Add(New structComboBoxItem("Blind", 0))
        overflowModeStructs.Add(New structComboBoxItem("Monitored", 1))
        overflowModeStructs.Add(New structComboBoxItem("Supervised", 2))

        'Text to Speech (TTS) enabled
        Dim col_TTSEnabled As New DataGridViewCheckBoxColumn
        With col_TTSEnabled
            .Name = "TTSEnabled"
            .HeaderText = .Name
            .DataPropertyName = .Name
            .FalseValue = CInt(0)
            .TrueValue = CInt(1)
        End With

        Dim col_TTSLanguageID As New DataGridViewTextBoxColumn
        With col_TTSLanguageID
            .Name = "TTSLanguageID"
            .HeaderText = .Name
            .DataPropertyName = .Name
            .ValueType = GetType(Integer)
        End With

        Dim col_TTSChannelWait As New DataGridViewTextBoxColumn
        With col_TTSChannelWait
            .Name = "TTSChannelWait"
            .HeaderText = .Name
            .DataPropertyName = .Name
            .ValueType = GetType(Integer)
        End With

        Dim col_HoldMusicList As New DataGridViewTextBoxColumn
        With col_HoldMusicList
            .Name = "HoldMusicList"
            .HeaderText = .Name
            .DataPropertyName = .Name
            .ValueType = GetType(Guid)
        End With

        Dim col_GUID As New DataGridViewTextBoxColumn
        With col_GUID
            .Name = "GUID"
            .HeaderText = .Name
            .DataPropertyName = .Name
            .ValueType = GetType(Guid)
        End With

        'Define queues data grid
        With DataGridViewQueues
            .AllowUserToResizeRows = False
            ' Without this, binding to the table would generate one more column for every table
            ' column, on top of the columns defined here.
            .AutoGenerateColumns = False
            .BorderStyle = BorderStyle.Fixed3D
            ' In supervisor mode the user can edit only the queues already loaded. No new or
            ' deleted queue rows can be created through the grid.
            If m_SupervisorGUID <> Guid.Empty Then
                .AllowUserToAddRows = False
                .AllowUserToDeleteRows = False
            End If
            ' Cells enter edit mode only when the user types or presses F2, so clicking a row to
            ' select it does not start an edit.
            .EditMode = DataGridViewEditMode.EditOnKeystrokeOrF2
            .RowHeadersWidthSizeMode = DataGridViewRowHeadersWidthSizeMode.DisableResizing
            .SelectionMode = DataGridViewSelectionMode.RowHeaderSelect

            ' Only these five columns are visible, and they appear in the order they are added:
            ' ID, name, primary team ID, overflow team ID and priority.
            .Columns.Add(col_QueueID)
            .Columns.Add(col_QueueName)
            .Columns.Add(col_PrimaryTeamID)
            .Columns.Add(col_OverflowTeamID)
            .Columns.Add(col_CallPriority)

            ' Columns.Add returns the new column's index, so this one statement both adds the
            ' column and hides it. Hidden columns stay bound, so their values are still held for
            ' each grid row.
            .Columns(.Columns.Add(col_GUID)).Visible = False
            .Columns(.Columns.Add(col_PrimaryTeamGUID)).Visible = False
            .Columns(.Columns.Add(col_PrimaryTeamName)).Visible = False
            .Columns(.Columns.Add(col_PromptInterval)).Visible = False
            .Columns(.Columns.Add(col_PromptCount)).Visible = False
            .Columns(.Columns.Add(col_QueueActionList)).Visible = False
            .Columns(.Columns.Add(col_NoAgentsActionList)).Visible = False
            .Columns(.Columns.Add(col_MaxWaitActionList)).Visible = False
            .Columns(.Columns.Add(col_OverflowTeamGUID)).Visible = False
            .Columns(.Columns.Add(col_OverflowTeamName)).Visible = False
            .Columns(.Columns.Add(col_OverflowMode)).Visible = False
            .Columns(.Columns.Add(col_OverflowWaitSeconds)).Visible = False
            .Columns(.Columns.Add(col_OverflowCallsWaiting)).Visible = False
            .Columns(.Columns.Add(col_OverflowPriority)).Visible = False
            .Columns(.Columns.Add(col_HoldMusicList)).Visible = False
            .Columns(.Columns.Add(col_TTSEnabled)).Visible = False
            .Columns(.Columns.Add(col_TTSLanguageID)).Visible = False
            .Columns(.Columns.Add(col_TTSChannelWait)).Visible = False
            .Columns(.Columns.Add(col_PromptOnHold)).Visible = False
            .Columns(.Columns.Add(col_MaxCallsWaiting)).Visible = False
            .Columns(.Columns.Add(col_MaxCallsActionList)).Visible = False
            ' Set after the columns: Mono's grid sizes the new-row placeholder before it gets the
            ' cell of a column being added.
            .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells
        End With

        ' The data source is attached only after every column exists, so the bound columns pick up
        ' their DataPropertyName values on the first bind.
        Me.DataGridViewQueues.DataSource = Me.m_QueuesBindingSource
        ' Called after the DataSource is set, so the helper operates on the grid once it is bound.
        ' prvSetButtonStates is passed as the callback.
        ClientFormGlobals.KeepOneNewRow(Me.DataGridViewQueues, AddressOf Me.prvSetButtonStates)
        ' Mono's grid writes a blank QueueID back as "" when Return leaves the new row; starting
        ' blank as "" keeps that row untouched, so it is dropped as it is left.
        If Type.GetType("Mono.Runtime") IsNot Nothing Then m_QueuesDataTable.Columns("QueueID").DefaultValue = ""

    End Sub

    ''' <summary>
    ''' Loads every action list's GUID, Name and Description, then builds each purpose-specific
    ''' bound list view from the shared table.
    ''' </summary>
    Private Sub prvInitializeActionListsData()
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name)

        Dim strSQL As String

        strSQL = "SELECT [GUID], Name, Description FROM QueueActionLists;"

        ' No ORDER BY is used, so rows come in whatever order the server returns them.
        m_ActionListsDataAdapter = New SqlClient.SqlDataAdapter(strSQL, m_ConnectionString)

        'Note: This tmpSQLBuilder is needed to establish behavior of the data adapter, do not remove
        Dim tmpSQLBuilder = New System.Data.SqlClient.SqlCommandBuilder(m_ActionListsDataAdapter)

        ' As with the queues table, the schema is loaded before the rows so that the column types
        ' and server key information are in place first.
        m_ActionListsDataTable = New System.Data.DataTable()
        m_ActionListsDataAdapter.FillSchema(m_ActionListsDataTable, System.Data.SchemaType.Mapped)
        m_ActionListsDataAdapter.Fill(m_ActionListsDataTable)

        m_ActionListsBindingSource = New System.Windows.Forms.BindingSource
        m_ActionListsBindingSource.DataSource = m_ActionListsDataTable

        ' These run only after the table and binding source are assigned, so each initializer that
        ' reads them finds them already filled. The queue list initializer below creates a
        ' BoundActionList bound to this form.
        prvInitializeQueueActionList()
        prvInitializeMaxWaitActionList()
        prvInitializeMaxCallsActionList()
        prvInitializeNoAgentsActionList()
        prvInitializeInitialMenuActionList()
        prvInitializeInitialMenuTimeoutActionList()
        prvInitializeHoldingMenuActionList()
        prvInitializeHoldingMenuTimeoutActionList()
        prvInitializeCallbackNumberActionList()
        prvInitializeIdentificationActionList()
        prvInitializeSelectionActionList()
        prvInitializeUser0ActionList()
        prvInitializeUser1ActionList()

    End Sub

    ''' <summary>
    ''' Stores a new BoundActionList built around this form in _queueActionList, replacing any
    ''' previous instance. Entry and exit are both traced.
    ''' </summary>
    Private Sub prvInitializeQueueActionList()
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name)
        _queueActionList = New BoundActionList(Me)
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name & " Exit")
    End Sub

    ''' <summary>
    ''' Reapplies the filter of each action list view in a fixed order: the queue, max wait, max
    ''' calls and no-agents lists, then the menu, callback number, identification, selection and the
    ''' two user lists.
    ''' </summary>
    Private Sub prvSetActionListFilters()
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name)
        prvSetQueueActionListFilter()
        prvSetMaxWaitActionListFilter()
        prvSetMaxCallsActionListFilter()
        prvSetNoAgentsActionListFilter()
        prvSetInitialMenuActionListFilter()
        prvSetHoldingMenuActionListFilter()
        prvSetCallbackNumberActionListFilter()
        prvSetIdentificationActionListFilter()
        prvSetSelectionActionListFilter()
        prvSetUser0ActionListFilter()
        prvSetUser1ActionListFilter()
    End Sub

    ''' <summary>
    ''' Loads every action list item from all lists in a single table. The sub-views created below
    ''' each show a part of it.
    ''' </summary>
    Private Sub prvInitializeActionListItemsData()
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name)

        Dim strSQL As String

        ' Ordering by ActionListGuid and then ListItem groups each list's items together, in item
        ' order. Fill adds rows in that order, so an unsorted view over the table shows each
        ' list's steps in sequence.
        strSQL = "SELECT [GUID], ActionListGuid, ListItem, " _
                & "ActionType, ActionGuid, ActionParameter FROM QueueActionListItems " _
                & "ORDER BY ActionListGuid, ListItem;"

        ' As with the action lists, the adapter's write commands come from the command builder on
        ' the next statement, built from this single-table SELECT.
        m_ActionListItemsDataAdapter = New SqlClient.SqlDataAdapter(strSQL, m_ConnectionString)

        'Note: This tmpSQLBuilder is needed to establish behavior of the data adapter, do not remove
        Dim tmpSQLBuilder = New System.Data.SqlClient.SqlCommandBuilder(m_ActionListItemsDataAdapter)

        m_ActionListItemsDataTable = New System.Data.DataTable()
        m_ActionListItemsDataAdapter.FillSchema(m_ActionListItemsDataTable, System.Data.SchemaType.Mapped)
        m_ActionListItemsDataAdapter.Fill(m_ActionListItemsDataTable)

        m_ActionListItemsBindingSource = New System.Windows.Forms.BindingSource
        m_ActionListItemsBindingSource.DataSource = m_ActionListItemsDataTable

        ' Initializers are grouped by feature. Where a feature has both a list-items view and a
        ' single action item, the list-items view is created first, except for the greeting,
        ' notice and menu queue items, whose item comes before its list.
        prvInitializeQueueActionListItems()

        prvInitializeMaxWaitActionListItems()
        prvInitializeMaxWaitActionItem()

        prvInitializeMaxCallsActionListItems()
        prvInitializeMaxCallsActionItem()

        prvInitializeNoAgentsActionListItems()
        prvInitializeNoAgentsActionItem()

        prvInitializeGreetingPhraseQueueActionItem()
        prvInitializeNoticePhraseQueueActionItem()
        prvInitializeInitialMenuQueueActionItem()
        prvInitializeInitialMenuActionListItems()

        prvInitializeInitialMenuTimeoutActionListItems()
        prvInitializeInitialMenuTimeoutActionItem()

        prvInitializeHoldingMenuQueueActionItem()
        prvInitializeHoldingMenuActionListItems()

        prvInitializeHoldingMenuTimeoutActionListItems()
        prvInitializeHoldingMenuTimeoutActionItem()

        prvInitializeCallbackNumberQueueActionItem()
        prvInitializeCallbackNumberInputActionItem()

        prvInitializeIdentificationQueueActionItem()
        prvInitializeIdentificationActionListItems()
        prvInitializeIdentificationInputActionItem()

        prvInitializeSelectionQueueActionItem()
        prvInitializeSelectionActionListItems()
        prvInitializeSelectionInputActionItem()

        prvInitializeUser0QueueActionItem()
        prvInitializeUser0ActionListItems()
        prvInitializeUser0InputActionItem()

        prvInitializeUser1QueueActionItem()
        prvInitializeUser1ActionListItems()
        prvInitializeUser1InputActionItem()

    End Sub

    ''' <summary>
    ''' Stores a new BoundActionListItems built around this form in _queueActionListItems. Entry and
    ''' exit are both traced.
    ''' </summary>
    Private Sub prvInitializeQueueActionListItems()
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name)
        _queueActionListItems = New BoundActionListItems(Me)
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name & " Exit")
    End Sub

    ''' <summary>
    ''' Reapplies the queue-level item filters for the greeting and notice phrases, the initial and
    ''' holding menus, callback number, identification, selection, and the two user items, always in
    ''' that order.
    ''' </summary>
    Private Sub prvSetQueueActionListItemFilters()
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name)
        prvSetGreetingPhraseQueueActionItemFilter()
        prvSetNoticePhraseQueueActionItemFilter()
        prvSetInitialMenuQueueActionItemFilter()
        prvSetHoldingMenuQueueActionItemFilter()
        prvSetCallbackNumberQueueActionItemFilter()
        prvSetIdentificationQueueActionItemFilter()
        prvSetSelectionQueueActionItemFilter()
        prvSetUser0QueueActionItemFilter()
        prvSetUser1QueueActionItemFilter()
    End Sub

End Class
