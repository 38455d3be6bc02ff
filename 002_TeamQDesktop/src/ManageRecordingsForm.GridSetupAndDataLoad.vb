#Region "Imports statements"

Imports System.Diagnostics.CodeAnalysis
Imports System.Drawing
Imports System.Reflection
Imports System.Windows.Forms
Imports BELNETIA.TeamQClient
Imports System.ComponentModel
Imports System.Data.SqlClient

#End Region

Partial Public Class ManageRecordingsForm
    Inherits Form

#Region "Private methods"

    ''' <summary>
    ''' Configures the CallRec DataGridView control.
    ''' </summary>
    Private Sub prvConfigureCallRecGrid()
        TeamQTrace.TraceVerbose(MethodInfo.GetCurrentMethod.Name)

        'Create the columns to be added to the DataGridView control
        '----------------------------------------------------------

        'Create the CallGuid column, which is not visible and not accessible
        Dim ColumnCallGuid = New DataGridViewTextBoxColumn With {
           .Name = "CallGuid",
           .HeaderText = "CallGuid",
           .DataPropertyName = "CallGuid",
           .ValueType = GetType(Guid),
           .Frozen = True,
           .ReadOnly = True,
           .Visible = False
        }

        'Create the CallID column, which records the unique ID number for the call
        Dim ColumnCallId = New DataGridViewTextBoxColumn With {
           .Name = "CallID",
           .HeaderText = "CallID",
           .DataPropertyName = "CallID",
           .Frozen = True,
           .ReadOnly = True,
           .ToolTipText = "Unique ID number for the call."
        }

        'Create the CallStartTime column, which records the date and time at which the call entered the call queue
        Dim ColumnCallStartTime = New DataGridViewTextBoxColumn With {
           .Name = "CallStartTime",
           .HeaderText = "CallStartTime",
           .DataPropertyName = "CallStartTime",
           .DefaultCellStyle = New DataGridViewCellStyle With {
              .Format = "G"
           },
           .ReadOnly = True,
           .ToolTipText = "Date and time at which the call entered the call queue."
        }

        'Create a list of allowed CallType items
        Dim AllowedCallTypes = New ArrayList From {
           New ComboBoxListItem("Unassigned", -1),
           New ComboBoxListItem("Incoming", 0),
           New ComboBoxListItem("Outgoing", 1),
           New ComboBoxListItem("Callback", 2)
        }

        'Create the CallType column, which records the type of call
        Dim ColumnCallType = New DataGridViewComboBoxColumn With {
           .Name = "CallType",
           .HeaderText = "CallType",
           .DataPropertyName = "CallType",
           .DataSource = AllowedCallTypes,
           .DisplayMember = "Name",
           .ValueMember = "Id",
           .FlatStyle = FlatStyle.Flat,
           .DisplayStyle = DataGridViewComboBoxDisplayStyle.Nothing,
           .SortMode = DataGridViewColumnSortMode.Automatic,
           .ReadOnly = True,
           .ToolTipText = "Type of call."
        }

        'Create the AgentID column, which records the ID number of the agent that handled the call
        Dim ColumnAgentId = New DataGridViewTextBoxColumn With {
           .Name = "AgentID",
           .HeaderText = "AgentID",
           .DataPropertyName = "AgentID",
           .ReadOnly = True,
           .ToolTipText = "ID number of the agent that handled the call."
        }

        'Create the AgentName column, which records the name of the agent that handled the call
        Dim ColumnAgentName = New DataGridViewTextBoxColumn With {
           .Name = "AgentName",
           .HeaderText = "AgentName",
           .DataPropertyName = "AgentName",
           .ReadOnly = True,
           .AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill,
           .ToolTipText = "Name of the agent that handled the call."
        }

        'Create the TeamID column, which records the ID number of the team for which the call was handled
        Dim ColumnTeamID = New DataGridViewTextBoxColumn With {
           .Name = "TeamID",
           .HeaderText = "TeamID",
           .DataPropertyName = "TeamID",
           .ReadOnly = True,
           .ToolTipText = "ID number of the team for which the call was handled."
        }

        'Create the TeamName column, which records the name of the team for which the call was handled
        Dim ColumnTeamName = New DataGridViewTextBoxColumn With {
           .Name = "TeamName",
           .HeaderText = "TeamName",
           .DataPropertyName = "TeamName",
           .ReadOnly = True,
           .AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill,
           .ToolTipText = "Name of the team for which the call was handled."
        }

        'Create the QueueID column, which records the ID number of the queue that processed the call
        Dim ColumnQueueID = New DataGridViewTextBoxColumn With {
           .Name = "QueueID",
           .HeaderText = "QueueID",
           .DataPropertyName = "QueueID",
           .ReadOnly = True,
           .ToolTipText = "ID number of the queue that processed the call."
        }

        'Create the QueueName column, which records the name of the queue that processed the call
        Dim ColumnQueueName = New DataGridViewTextBoxColumn With {
           .Name = "QueueName",
           .HeaderText = "QueueName",
           .DataPropertyName = "QueueName",
           .ReadOnly = True,
           .AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill,
           .ToolTipText = "Name of the queue that processed the call."
        }

        'Create a list of allowed CallRecMode items
        Dim AllowedCallRecModes = New ArrayList From {
           New ComboBoxListItem("None", 0),
           New ComboBoxListItem("Disabled", 1),
           New ComboBoxListItem("OnDemand", 2),
           New ComboBoxListItem("Provisional", 3),
           New ComboBoxListItem("Active", 4),
           New ComboBoxListItem("External", 5)
        }

        'Create the RecMode column, which records the call recording mode that was active for the agent
        Dim ColumnCallRecMode = New DataGridViewComboBoxColumn With {
           .Name = "CallRecMode",
           .HeaderText = "RecMode",
           .DataPropertyName = "CallRecMode",
           .DataSource = AllowedCallRecModes,
           .DisplayMember = "Name",
           .ValueMember = "Id",
           .FlatStyle = FlatStyle.Flat,
           .DisplayStyle = DataGridViewComboBoxDisplayStyle.Nothing,
           .SortMode = DataGridViewColumnSortMode.Automatic,
           .ReadOnly = True,
           .ValueType = GetType(Int32),
           .ToolTipText = "Call recording mode that was active for the call."
        }

        'Create a list of allowed SessionStatus items
        Dim AllowedSessionStatuses = New ArrayList From {
           New ComboBoxListItem("None", 0),
           New ComboBoxListItem("InProcess", 1),
           New ComboBoxListItem("Pending", 2),
           New ComboBoxListItem("Complete", 3),
           New ComboBoxListItem("Error", 4)
        }

        'Create the SessionStatus column, which records the status of the call recording session
        Dim ColumnSessionStatus = New DataGridViewComboBoxColumn With {
           .Name = "SessionStatus",
           .HeaderText = "RecStatus",
           .DataPropertyName = "SessionStatus",
           .DataSource = AllowedSessionStatuses,
           .DisplayMember = "Name",
           .ValueMember = "Id",
           .FlatStyle = FlatStyle.Flat,
           .DisplayStyle = DataGridViewComboBoxDisplayStyle.Nothing,
           .SortMode = DataGridViewColumnSortMode.Automatic,
           .ReadOnly = True,
           .ToolTipText = "Status of the call recording session."
        }

        'Create the Recording column, which is not visible and not accessible
        Dim ColumnRecording = New DataGridViewTextBoxColumn With {
           .Name = "Recording",
           .HeaderText = "Recording",
           .DataPropertyName = "Recording",
           .ReadOnly = True,
           .Visible = False
        }

        'Create the SaveRecording column, which is not visible and is accessible
        Dim ColumnSaveRecording = New DataGridViewCheckBoxColumn With {
           .Name = "SaveRecording",
           .HeaderText = "Save",
           .DataPropertyName = "SaveRecording",
           .ReadOnly = False,
           .Visible = False
        }

        'Create the RecMixTime column, which is not visible and not accessible
        Dim ColumnRecMixTime = New DataGridViewTextBoxColumn With {
           .Name = "RecMixTime",
           .HeaderText = "RecMixTime",
           .DataPropertyName = "RecMixTime",
           .DefaultCellStyle = New DataGridViewCellStyle With {
              .Format = "G"
           },
           .ReadOnly = True,
           .Visible = False
        }

        'Configure the DataGridView control
        '----------------------------------
        With DataGridViewCallRecordings
            ' Users cannot reorder columns, so the display order is fixed by the Add sequence
            ' below.
            .AllowUserToAddRows = False
            .AllowUserToDeleteRows = False
            .AllowUserToOrderColumns = False
            .AllowUserToResizeColumns = True
            .AllowUserToResizeRows = False

            'Set the background color for alternating rows to light gray (the standard color for disabled controls)
            .AlternatingRowsDefaultCellStyle.BackColor = Color.FromKnownColor(KnownColor.ControlLight)
            ' Selected alternating rows keep their normal colours, so selection does not change
            ' how those rows look.
            .AlternatingRowsDefaultCellStyle.SelectionBackColor = .AlternatingRowsDefaultCellStyle.BackColor
            .AlternatingRowsDefaultCellStyle.SelectionForeColor = .AlternatingRowsDefaultCellStyle.ForeColor
            ' With auto-generation off, only the columns declared here appear. They bind to table
            ' columns through DataPropertyName, so any extra columns returned by the stored
            ' procedure stay hidden.
            .AutoGenerateColumns = False

            'Set the border style to fixed (three-dimensional border)
            .BorderStyle = BorderStyle.Fixed3D
            ' Selected rows keep the normal background. Selection is shown only by blue text.
            .DefaultCellStyle.SelectionBackColor = .DefaultCellStyle.BackColor
            .DefaultCellStyle.SelectionForeColor = Color.FromKnownColor(KnownColor.Blue)
            .ScrollBars = ScrollBars.Both
            .SelectionMode = DataGridViewSelectionMode.FullRowSelect
            .StandardTab = True

            'Add the CallRec columns to the DataGridView control
            .Columns.Add(ColumnCallGuid)
            .Columns.Add(ColumnCallId)
            .Columns.Add(ColumnCallStartTime)
            .Columns.Add(ColumnAgentId)
            .Columns.Add(ColumnAgentName)
            .Columns.Add(ColumnTeamID)
            .Columns.Add(ColumnTeamName)
            .Columns.Add(ColumnQueueID)
            .Columns.Add(ColumnQueueName)
            ' Combo box columns use DisplayStyle Nothing, so they show the Name text without a
            ' drop-down button. A cell value that matches no Id in the column's list raises the
            ' grid's DataError event.
            .Columns.Add(ColumnCallType)
            .Columns.Add(ColumnCallRecMode)
            .Columns.Add(ColumnSessionStatus)
            .Columns.Add(ColumnSaveRecording)
            .Columns.Add(ColumnRecMixTime)
            .Columns.Add(ColumnRecording)

            'Initialize the minimum widths of various columns
            With .Columns(ColumnAgentName.Name)
                ' These three columns use Fill sizing. Setting the minimum width to the header's
                ' preferred width stops them shrinking below their header text.
                .MinimumWidth = .GetPreferredWidth(DataGridViewAutoSizeColumnMode.ColumnHeader, True)
            End With
            With .Columns(ColumnTeamName.Name)
                .MinimumWidth = .GetPreferredWidth(DataGridViewAutoSizeColumnMode.ColumnHeader, True)
            End With
            With .Columns(ColumnQueueName.Name)
                .MinimumWidth = .GetPreferredWidth(DataGridViewAutoSizeColumnMode.ColumnHeader, True)
            End With
        End With
    End Sub

    ''' <summary>
    ''' Configures the CallRec ToolStrip control.
    ''' </summary>
    Private Sub prvConfigureCallRecToolStrip()
        TeamQTrace.TraceVerbose(MethodInfo.GetCurrentMethod.Name)
        'Initialize the ToolTips for specific controls
        With m_FormToolTips
            .SetToolTip(LabelAgentID, "Limit display to a specific AgentID number.")
            .SetToolTip(LabelCallType, "Limit display to a specific CallType value.")
            .SetToolTip(LabelDateRange, "Date range of call recordings to display.")
            .SetToolTip(LabelQueueID, "Limit display to a specific QueueID number.")
            .SetToolTip(LabelTeamID, "Limit display to a specific TeamID number")
        End With
        'Configure the DateRange combo box
        '---------------------------------

        'Initialize the list to be used for the DateRange combo box
        Dim DateRangeList = New ArrayList From {
            New ComboBoxListItem("All dates", 0),
            New ComboBoxListItem("Current day", 1),
            New ComboBoxListItem("Current week", 2),
            New ComboBoxListItem("Current month", 3),
            New ComboBoxListItem("Current year", 4),
            New ComboBoxListItem("Previous day", 5),
            New ComboBoxListItem("Previous week", 6),
            New ComboBoxListItem("Previous month", 7),
            New ComboBoxListItem("Previous year", 8),
            New ComboBoxListItem("Last 30 days", 9),
            New ComboBoxListItem("Last 60 days", 10),
            New ComboBoxListItem("Last 3 months", 11),
            New ComboBoxListItem("Last 6 months", 12),
            New ComboBoxListItem("Last 12 months", 13),
            New ComboBoxListItem("Custom dates", 14)
        }

        'Configure the DateRange combo box contents and DisplayStyle
        With ComboBoxCallRecDateRange
            ' SelectedValue returns the Id, from 0 for "All dates" through 14 for "Custom dates".
            .DataSource = DateRangeList
            .DisplayMember = "Name"
            .ValueMember = "Id"
        End With

        'Manually adjust the width of the DateRange combo box to display the widest item
        AdjustComboBoxWidth(ComboBoxCallRecDateRange)

        'Configure the CallType combo box
        '--------------------------------

        'Initialize the list to be used for the CallType combo box
        Dim CallTypeList = New ArrayList From {
            New ComboBoxListItem("(All)", 0),
            New ComboBoxListItem("Incoming", 1),
            New ComboBoxListItem("Callback", 3)
        }

        'Configure the CallType combo box contents and DisplayStyle
        With ComboBoxCallType
            .DataSource = CallTypeList
            .DisplayMember = "Name"
            .ValueMember = "Id"
        End With

        'Manually adjust the width of the CallType combo box to display the widest item
        AdjustComboBoxWidth(ComboBoxCallType)

        'Create ToolStrip controls for the RecCalls filter panels
        Dim ToolStripControlHostDateRange = New ToolStripControlHost(TableLayoutPanelDateRange) With {
            .AutoSize = True
        }
        Dim ToolStripControlHostTeamID = New ToolStripControlHost(TableLayoutPanelTeamID) With {
            .AutoSize = True
        }
        Dim ToolStripControlHostAgentID = New ToolStripControlHost(TableLayoutPanelAgentID) With {
            .AutoSize = True
        }
        Dim ToolStripControlHostQueueID = New ToolStripControlHost(TableLayoutPanelQueueID) With {
            .AutoSize = True
        }
        Dim ToolStripControlHostCallType = New ToolStripControlHost(TableLayoutPanelCallType) With {
            .AutoSize = True
        }
        Dim ToolStripControlHostResetCallRecFilter = New ToolStripControlHost(TableLayoutPanelResetCallRecFilter) With {
            .AutoSize = True
        }

        'Configure the ToolStrip for the message area
        With ToolStripCallRecordings
            ' Layout is suspended while the items are added and margins set, then done in one pass
            ' by ResumeLayout(True).
            .SuspendLayout()

            'Insert the call recording filtering controls into the ToolStrip
            With .Items
                ' The item indexes below assume the ToolStrip starts empty and the items are added
                ' in exactly this order. Inserting or moving an item shifts the indexes, and the
                ' margins then land on the wrong items.
                .Add(ToolStripControlHostDateRange)
                .Item(0).Margin = New Padding(0, 0, 15, 0)
                .Add(New ToolStripSeparator)
                .Add(New ToolStripSeparator)
                ' Index 2 is the second separator. Its right margin adds space before the QueueID
                ' panel.
                .Item(2).Margin = New Padding(0, 0, 5, 0) 'Create some extra whitespace
                .Add(ToolStripControlHostQueueID)
                .Item(3).Margin = New Padding(0, 0, 15, 0)
                .Add(ToolStripControlHostTeamID)
                .Item(4).Margin = New Padding(0, 0, 15, 0)
                .Add(ToolStripControlHostAgentID)
                .Item(5).Margin = New Padding(0, 0, 15, 0)
                .Add(ToolStripControlHostCallType)
                ' The wider right margin on the CallType panel (index 6) separates the filters
                ' from the reset control that follows.
                .Item(6).Margin = New Padding(0, 0, 30, 0)
                .Add(ToolStripControlHostResetCallRecFilter)
            End With
            .ResumeLayout(True)
        End With
    End Sub

    ''' <summary>
    ''' Initializes the database connection, commands, data adapter, data table and binding source.
    ''' </summary>
    Private Sub prvInitializeDatabaseObjects()
        TeamQTrace.TraceVerbose(MethodInfo.GetCurrentMethod.Name)

        'Open a connection to the database
        m_SqlConnection = New SqlConnection With {
            .ConnectionString = m_ConnectionString
        }
        ' The connection is opened here and left open. The min/max commands and the data adapter
        ' all share it. Fill leaves an already-open connection open, so nothing here closes it.
        m_SqlConnection.Open()

        'Create the SqlDataCommand that will be used to get the minimum call recording datetime
        m_CallRecMinDateCommand = New SqlCommand() With {
            .CommandType = CommandType.Text,
            .CommandText =
                "SELECT MIN([CallStartTime]) FROM CallRecordings WHERE ((@Admin = 1) OR (TeamGUID IN (SELECT TeamGUID FROM Memberships WHERE (Supervisor = 1) AND (AgentGUID = @AgentGUID))));"
        }
        ' When no supervisor GUID is set, @Admin = 1 makes the WHERE clause true for every row, so
        ' the minimum covers all recordings. @AgentGUID is sent as NULL, and "AgentGUID = NULL"
        ' never matches in SQL, so the subquery adds nothing in that case.
        If m_SupervisorGuid = Nothing Then
            m_CallRecMinDateCommand.Parameters.AddWithValue("@AgentGUID", DBNull.Value)
            m_CallRecMinDateCommand.Parameters.AddWithValue("@Admin", 1)
        Else
            ' With a supervisor GUID, @Admin = 0 limits the minimum to teams where this agent's
            ' membership has Supervisor = 1.
            m_CallRecMinDateCommand.Parameters.AddWithValue("@AgentGUID", m_SupervisorGuid)
            m_CallRecMinDateCommand.Parameters.AddWithValue("@Admin", 0)
        End If
        ' The connection only needs to be set before ExecuteScalar runs in
        ' prvInitializeDateValues.
        m_CallRecMinDateCommand.Connection = m_SqlConnection

        'Create the SqlDataCommand that will be used to get the maximum call recording datetime
        m_CallRecMaxDateCommand = New SqlCommand() With {
            .CommandType = CommandType.Text,
            .CommandText =
                "SELECT MAX([CallStartTime]) FROM CallRecordings WHERE ((@Admin = 1) OR (TeamGUID IN (SELECT TeamGUID FROM Memberships WHERE (Supervisor = 1) AND (AgentGUID = @AgentGUID))));"
        }
        ' Same admin and supervisor rule as the minimum query, so both ends of the date range come
        ' from the same set of rows.
        If m_SupervisorGuid = Nothing Then
            m_CallRecMaxDateCommand.Parameters.AddWithValue("@AgentGUID", DBNull.Value)
            m_CallRecMaxDateCommand.Parameters.AddWithValue("@Admin", 1)
        Else
            m_CallRecMaxDateCommand.Parameters.AddWithValue("@AgentGUID", m_SupervisorGuid)
            m_CallRecMaxDateCommand.Parameters.AddWithValue("@Admin", 0)
        End If
        m_CallRecMaxDateCommand.Connection = m_SqlConnection

        'Initialize the SqlDataAdapter for the CallRec table
        '---------------------------------------------------
        m_CallRecDataAdapter = New SqlDataAdapter

        'Initialize the SqlCommand used to get data for the CallRec table
        With m_CallRecDataAdapter
            .SelectCommand = New SqlCommand With {
                .CommandText = "GetCallRecordingRecords",
                .CommandType = CommandType.StoredProcedure
            }
            With .SelectCommand
                'Add the parameters used by the stored procedure 'GetCallRecordingRecords'
                .Parameters.Add("@FromDateTime", SqlDbType.Date)
                .Parameters.Add("@ToDateTime", SqlDbType.Date)
                ' IsNullable allows DBNull here, which prvRefreshCallRecData passes for
                ' administrators to get every agent's history.
                .Parameters.Add("@SupervisorGuid", SqlDbType.UniqueIdentifier).IsNullable = True

                'Set the connection for this SqlCommand
                .Connection = m_SqlConnection
            End With

            'Initialize the SqlCommand used to update data in the CallRec table
            .UpdateCommand = New SqlCommand With {
                .Connection = m_CallRecDataAdapter.SelectCommand.Connection
            }
            With .UpdateCommand
                'Specify that the command executes a stored procedure
                .CommandText = "UpdateCallRecordingSaveValue"
                .CommandType = CommandType.StoredProcedure

                'Specify the 'RETURN_VALUE' parameter
                .Parameters.Add(New SqlParameter("@RETURN_VALUE", SqlDbType.Int)).Direction =
                    ParameterDirection.ReturnValue
                'Specify the input parameters
                .Parameters.Add(New SqlParameter("@CallGuid", SqlDbType.UniqueIdentifier)).Direction =
                    ParameterDirection.Input
                .Parameters.Add(New SqlParameter("@SaveRecording", SqlDbType.Bit)).Direction = ParameterDirection.Input
            End With
        End With

        'Initialize the CallRec table
        '----------------------------
        m_CallRecDataTable = New DataTable

        'Initialize the CallRec BindingSource object
        '-------------------------------------------
        m_CallRecBindingSource = New BindingSource With {
            .DataSource = m_CallRecDataTable
        }

        'Add event handlers for the CallRec BindingSource
        RemoveHandler m_CallRecBindingSource.CurrentChanged, AddressOf m_CallRecBindingSource_CurrentChanged
        AddHandler m_CallRecBindingSource.CurrentChanged, AddressOf m_CallRecBindingSource_CurrentChanged
        RemoveHandler m_CallRecBindingSource.ListChanged, AddressOf m_CallRecBindingSource_ListChanged
        AddHandler m_CallRecBindingSource.ListChanged, AddressOf m_CallRecBindingSource_ListChanged
    End Sub

    ''' <summary>
    ''' Initializes the minimum datetime and maximum datetime.
    ''' </summary>
    Private Sub prvInitializeDateValues()
        TeamQTrace.TraceVerbose(MethodInfo.GetCurrentMethod.Name)

        'Get the minimum date for call recordings in the table
        Dim ScalarValue = m_CallRecMinDateCommand.ExecuteScalar()
        ' MIN over no matching rows still returns one row holding NULL, which arrives as DBNull.
        ' Falling back to Today keeps both dates set when no recordings are visible.
        If Not IsDBNull(ScalarValue) Then
            m_CallRecMinDate = CDate(ScalarValue)
        Else
            m_CallRecMinDate = Today
        End If

        'Get the maximum date for call recordings in the table
        ScalarValue = m_CallRecMaxDateCommand.ExecuteScalar()
        ' Same DBNull fallback as the minimum. With an empty table both dates become Today, so the
        ' range is a single day.
        If Not IsDBNull(ScalarValue) Then
            m_CallRecMaxDate = CDate(ScalarValue)
        Else
            m_CallRecMaxDate = Today
        End If
    End Sub

    ''' <summary>
    ''' Enables the Accept and Reject buttons.
    ''' </summary>
    Private Sub prvEnableAcceptRejectButtons()
        ButtonAccept.Enabled = True
        ButtonReject.Enabled = True
    End Sub

    ''' <summary>
    ''' Re-populates the CallRecGridView control.
    ''' </summary>
    Private Sub prvRefreshCallRecData()
        TeamQTrace.TraceVerbose(MethodInfo.GetCurrentMethod.Name)
        Try
            Cursor.Current = Cursors.WaitCursor
            Cursor.Show()

            'Turn off the binding complete event
            RemoveHandler DataGridViewCallRecordings.DataBindingComplete,
                AddressOf DataGridViewCallRecordings_DataBindingComplete

            'Disable data binding
            RemoveHandler m_CallRecBindingSource.ListChanged,
                AddressOf m_CallRecBindingSource_ListChanged
            RemoveHandler m_CallRecBindingSource.CurrentChanged,
                AddressOf m_CallRecBindingSource_CurrentChanged

            'Empty the data table
            m_CallRecDataTable.Clear()

            'Set the parameter values in the SqlCommand
            'and refill the data table
            With m_CallRecDataAdapter.SelectCommand
                ' These values are sent as dates only, because of the SqlDbType.Date parameter
                ' type.
                .Parameters("@FromDateTime").Value = m_CallRecStartDate
                .Parameters("@ToDateTime").Value = m_CallRecEndDate
                ' Administrators pass DBNull for the supervisor GUID, which the stored procedure
                ' receives as NULL.
                If m_UserIsAdministrator Then
                    'Get history for all agents
                    .Parameters("@SupervisorGuid").Value = DBNull.Value
                Else
                    'Just get history for the requesting supervisor's teams
                    .Parameters("@SupervisorGuid").Value = m_SupervisorGuid
                End If
            End With

            'Fill the call recording table from the adapter's SelectCommand
            m_CallRecDataAdapter.Fill(m_CallRecDataTable)

            'Adjust the grid column widths to fit the current data
            prvAdjustGridColumnWidths(DataGridViewCallRecordings)
            ' The default cursor is restored in both the success path and the Catch block, so
            ' neither path leaves the wait cursor showing.
            Cursor.Current = Cursors.Default
            Cursor.Show()
        Catch Exception As Exception
            Cursor.Current = Cursors.Default
            Cursor.Show()
            ' The table was cleared before Fill. After an error the grid keeps only the rows Fill
            ' added before failing, possibly none.
            TeamQTrace.TraceError(Exception.Message, -1)
            TeamQTrace.LogEvent(Exception.Message, EventLogEntryType.Error)
            MessageBox.Show(Exception.Message, Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            'Enable data binding
            m_CallRecBindingSource_ListChanged(m_CallRecBindingSource,
                New ListChangedEventArgs(ListChangedType.Reset, 0))
            m_CallRecBindingSource_CurrentChanged(m_CallRecBindingSource, Nothing)

            'Configure the grid column widths to match the current data
            DataGridViewCallRecordings_DataBindingComplete(DataGridViewCallRecordings, Nothing)

            'Turn on the binding complete event
            AddHandler DataGridViewCallRecordings.DataBindingComplete,
                AddressOf DataGridViewCallRecordings_DataBindingComplete

            'Enable data binding
            AddHandler m_CallRecBindingSource.ListChanged, AddressOf m_CallRecBindingSource_ListChanged
            ' Reattached only after the direct calls above, so each handler runs once per refresh,
            ' not twice.
            AddHandler m_CallRecBindingSource.CurrentChanged, AddressOf m_CallRecBindingSource_CurrentChanged
        End Try
    End Sub

#End Region

End Class
