' Builds the column layout and display behaviour for the form's two read-only log grids: one for
' agent status history and one for queue events. Each method creates its columns and binds each
' one to a data property through DataPropertyName. Enum-coded fields become labelled combo columns
' backed by lists of ComboBoxListItem. The method then sets the shared grid options and adds the
' columns in the order they will appear. Because AutoGenerateColumns is switched off, only these
' columns show, and a data property whose name differs from a column's DataPropertyName leaves
' that column's cells empty. The two methods share no state and configure different grids, so
' either can run first.
Partial Public Class ManageLogsForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Sets up DataGridViewAgentLog with fifteen columns, of which only the record GUID is hidden.
    ''' It should run before the grid's DataSource is assigned, because AutoGenerateColumns is
    ''' turned off only near the end. Binding earlier would let the grid add its own column for
    ''' every data property alongside these.
    ''' </summary>
    Private Sub prvConfigureAgentLogGrid()

        ' Passes the name of the running method to the verbose trace, so the trace shows when grid
        ' setup took place.
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name)

        ' Only this first column is created at its declaration. The others are declared here and
        ' created just before their With blocks, so each variable must be assigned before its
        ' block runs or that block fails on Nothing.
        Dim DataGridViewTextBoxColumn1 As New System.Windows.Forms.DataGridViewTextBoxColumn
        Dim DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
        Dim DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
        ' Holds the label and Id pairs that drive the AgentStatus combo column; itemList2 does the
        ' same for CallType.
        Dim itemList1 As System.Collections.ArrayList
        Dim DataGridViewComboBoxColumn1 As System.Windows.Forms.DataGridViewComboBoxColumn
        Dim DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
        Dim DataGridViewTextBoxColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn
        Dim itemList2 As System.Collections.ArrayList
        Dim DataGridViewComboBoxColumn2 As System.Windows.Forms.DataGridViewComboBoxColumn
        Dim DataGridViewTextBoxColumn6 As System.Windows.Forms.DataGridViewTextBoxColumn
        Dim DataGridViewTextBoxColumn7 As System.Windows.Forms.DataGridViewTextBoxColumn
        Dim DataGridViewTextBoxColumn8 As System.Windows.Forms.DataGridViewTextBoxColumn
        Dim DataGridViewTextBoxColumn9 As System.Windows.Forms.DataGridViewTextBoxColumn
        Dim DataGridViewTextBoxColumn10 As System.Windows.Forms.DataGridViewTextBoxColumn
        Dim DataGridViewTextBoxColumn11 As System.Windows.Forms.DataGridViewTextBoxColumn
        Dim DataGridViewTextBoxColumn12 As System.Windows.Forms.DataGridViewTextBoxColumn
        Dim DataGridViewTextBoxColumn13 As System.Windows.Forms.DataGridViewTextBoxColumn

        ' The GUID column is hidden; see below at 'End With'.

        With DataGridViewTextBoxColumn1
            ' Name is the key for finding this column and its cells on a row, while the data it
            ' shows comes from a property called GUID. Renaming the column breaks lookups by name,
            ' and renaming the property leaves the hidden cells empty.
            .Name = "AgentRecordGUID"
            ' Every column in both grids reuses its Name as header text, so renaming a column also
            ' changes what the user sees.
            .HeaderText = .Name
            .DataPropertyName = "GUID"
            .Visible = False
            ' Declares the cell value type as Guid for the grid's formatting and parsing, even
            ' though the column is never displayed.
            .ValueType = GetType(System.Guid)
        End With

        ' Call ID

        DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn
        ' CallID is built second here but is added seventh below; creation order has no effect on
        ' where a column appears.
        With DataGridViewTextBoxColumn2
            .Name = "CallID"
            .HeaderText = .Name
            .DataPropertyName = .Name
            ' ToolTipText appears when the pointer rests on the column header.
            .ToolTipText = "Unique ID number for the call."
        End With

        ' Agent ID

        DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn
        With DataGridViewTextBoxColumn3
            .Name = "AgentID"
            .HeaderText = .Name
            .DataPropertyName = .Name
            .ToolTipText = "ID number of the agent."
        End With

        ' AgentName

        DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn
        With DataGridViewTextBoxColumn4
            .Name = "AgentName"
            .HeaderText = .Name
            .DataPropertyName = .Name
            .ToolTipText = "Name of the agent."
        End With

        ' Agent status

        itemList1 = New System.Collections.ArrayList From
                    {
                        New ClientFormGlobals.ComboBoxListItem("SignedOut", CInt(TeamQAgentStatus.SignedOut)),
                        New ClientFormGlobals.ComboBoxListItem("Idle", CInt(TeamQAgentStatus.Idle)),
                        New ClientFormGlobals.ComboBoxListItem("Waiting", CInt(TeamQAgentStatus.Waiting)),
                        New ClientFormGlobals.ComboBoxListItem("Connected", CInt(TeamQAgentStatus.Connected)),
                        New ClientFormGlobals.ComboBoxListItem("WrapUp", CInt(TeamQAgentStatus.WrapUp)),
                        New ClientFormGlobals.ComboBoxListItem("Busy", CInt(TeamQAgentStatus.Busy)),
                        New ClientFormGlobals.ComboBoxListItem("Pending", CInt(TeamQAgentStatus.Pending)),
                        New ClientFormGlobals.ComboBoxListItem("Monitoring", CInt(TeamQAgentStatus.Monitoring)),
                        New ClientFormGlobals.ComboBoxListItem("Reconnecting", CInt(TeamQAgentStatus.Reconnecting)),
                        New ClientFormGlobals.ComboBoxListItem("Forced", CInt(TeamQAgentStatus.Forced)),
                        New ClientFormGlobals.ComboBoxListItem("Taking", CInt(TeamQAgentStatus.Taking)),
                        New ClientFormGlobals.ComboBoxListItem("TransferAborted", CInt(TeamQAgentStatus.TransferAborted)),
                        New ClientFormGlobals.ComboBoxListItem("Making", CInt(TeamQAgentStatus.Making))
                    }

        ' This combo column only turns the stored AgentStatus integer into a label. The grid
        ' matches each bound value against the Id of the items in itemList1 and shows the matching
        ' Name. A value with no match, such as a new enum member missing from the list, makes the
        ' grid raise its DataError event instead of showing text. The list must therefore stay in
        ' step with TeamQAgentStatus.
        DataGridViewComboBoxColumn1 = New System.Windows.Forms.DataGridViewComboBoxColumn
        With DataGridViewComboBoxColumn1
            .Name = "AgentStatus"
            .HeaderText = .Name
            .DataPropertyName = .Name
            .DataSource = itemList1
            ' DisplayMember and ValueMember name properties of ComboBoxListItem, so that class
            ' must expose Name and Id.
            .DisplayMember = "Name"
            ' The Id values come from CInt of the enum members, so the bound AgentStatus data must
            ' hold those same integers for the labels to resolve.
            .ValueMember = "Id"
            .FlatStyle = FlatStyle.Flat
            ' With no drop-down button and the grid read-only, the cell looks like plain text.
            .DisplayStyle = DataGridViewComboBoxDisplayStyle.Nothing
            ' Combo columns are not sortable by default, so sorting is switched on here. On a
            ' bound grid the sort runs on the bound integer, so rows order by Id value rather than
            ' by alphabetical label.
            .SortMode = DataGridViewColumnSortMode.Automatic
            .ToolTipText = "Agent status value."
        End With

        ' Busy status code

        DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn
        With DataGridViewTextBoxColumn5
            ' BusyCode is a plain text column, so the code appears as the data source supplies it,
            ' with no label lookup.
            .Name = "BusyCode"
            .HeaderText = .Name
            .DataPropertyName = .Name
            .ToolTipText = "Code applicable to Busy status."
        End With

        ' Busy status reason

        DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn
        With DataGridViewTextBoxColumn6
            .Name = "BusyReason"
            .HeaderText = .Name
            ' The header reads BusyReason but the data comes from BusyCodeDescr, so a data source
            ' must expose that property name for this column to fill.
            .DataPropertyName = "BusyCodeDescr"
            .ToolTipText = "Description of applicable busy code."
        End With

        ' Call type

        itemList2 = New System.Collections.ArrayList From
                    {
                        New ClientFormGlobals.ComboBoxListItem("Unassigned", -1),
                        New ClientFormGlobals.ComboBoxListItem("Incoming", CInt(TeamQCallType.Incoming)),
                        New ClientFormGlobals.ComboBoxListItem("Outgoing", CInt(TeamQCallType.Outgoing)),
                        New ClientFormGlobals.ComboBoxListItem("Callback", CInt(TeamQCallType.Callback))
                    }

        ' The Unassigned item maps -1, which has no TeamQCallType member. A row whose CallType
        ' holds -1 therefore still gets a label rather than a DataError. The other three items
        ' take their Ids from the enum.
        DataGridViewComboBoxColumn2 = New System.Windows.Forms.DataGridViewComboBoxColumn
        With DataGridViewComboBoxColumn2
            .Name = "CallType"
            .HeaderText = .Name
            .DataPropertyName = .Name
            .DataSource = itemList2
            .DisplayMember = "Name"
            .ValueMember = "Id"
            .FlatStyle = FlatStyle.Flat
            .DisplayStyle = DataGridViewComboBoxDisplayStyle.Nothing
            .SortMode = DataGridViewColumnSortMode.Automatic
            .ToolTipText = "Type of call."
        End With

        ' Team ID

        DataGridViewTextBoxColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn
        ' TeamID, TeamName, QueueID and QueueName bind under the same names in both grids, so both
        ' data sources must use those property names.
        With DataGridViewTextBoxColumn7
            .Name = "TeamID"
            .HeaderText = .Name
            .DataPropertyName = .Name
            .ToolTipText = "ID number of the team for which the call was queued."
        End With

        ' Team Name

        DataGridViewTextBoxColumn8 = New System.Windows.Forms.DataGridViewTextBoxColumn
        With DataGridViewTextBoxColumn8
            .Name = "TeamName"
            .HeaderText = .Name
            .DataPropertyName = .Name
            .ToolTipText = "Name of the team for which the call was queued."
        End With

        ' QueueID

        DataGridViewTextBoxColumn9 = New System.Windows.Forms.DataGridViewTextBoxColumn
        With DataGridViewTextBoxColumn9
            .Name = "QueueID"
            .HeaderText = .Name
            .DataPropertyName = .Name
            .ToolTipText = "ID number of the queue that processed the call."
        End With

        ' QueueName

        DataGridViewTextBoxColumn10 = New System.Windows.Forms.DataGridViewTextBoxColumn
        With DataGridViewTextBoxColumn10
            .Name = "QueueName"
            .HeaderText = .Name
            .DataPropertyName = .Name
            .ToolTipText = "Name of the queue that processed the call."
        End With

        ' StatusStartTime

        DataGridViewTextBoxColumn11 = New System.Windows.Forms.DataGridViewTextBoxColumn
        With DataGridViewTextBoxColumn11
            .Name = "StatusStartTime"
            .HeaderText = .Name
            .DataPropertyName = .Name
            ' Format G shows the culture's short date followed by its long time. It takes effect
            ' only when the bound value is a DateTime; a string value is displayed unchanged.
            .DefaultCellStyle.Format = "G"
            .ToolTipText = "Date and time at which the agent status started."
        End With

        ' StatusEndTime

        DataGridViewTextBoxColumn12 = New System.Windows.Forms.DataGridViewTextBoxColumn
        ' Uses the same G format as StatusStartTime, so the start and end of a status always read
        ' in the same pattern.
        With DataGridViewTextBoxColumn12
            .Name = "StatusEndTime"
            .HeaderText = .Name
            .DataPropertyName = .Name
            .DefaultCellStyle.Format = "G"
            .ToolTipText = "Date and time at which the agent status ended."
        End With

        ' Duration

        DataGridViewTextBoxColumn13 = New System.Windows.Forms.DataGridViewTextBoxColumn
        ' No format is set, so Duration shows whatever number the data source supplies.
        With DataGridViewTextBoxColumn13
            .Name = "Duration"
            .HeaderText = .Name
            .DataPropertyName = .Name
            ' Right alignment keeps the digits of longer and shorter second counts lined up in the
            ' column.
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .ToolTipText = "Number of seconds the agent was in the status."
        End With

        ' Configure the grid

        With DataGridViewAgentLog
            ' Users cannot add or remove rows; the grid only shows what its data source holds.
            .AllowUserToAddRows = False
            .AllowUserToDeleteRows = False
            .AllowUserToOrderColumns = False        ' do not allow user to reorder the columns
            .AllowUserToResizeColumns = True        ' allow user to change the dimensions of the columns
            .AllowUserToResizeRows = False          ' do not allow user to change the dimensions of the rows

            ' Customize appearance
            .AlternatingRowsDefaultCellStyle.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.ControlLight)
            ' Selected alternating rows keep their ControlLight background, because this copies
            ' the back color set just above. This line must come after that assignment or it would
            ' copy the earlier value.
            .AlternatingRowsDefaultCellStyle.SelectionBackColor = .AlternatingRowsDefaultCellStyle.BackColor
            ' The alternating style's ForeColor is normally left empty. In that case this copies
            ' an empty color, and selected text on those rows falls back to the blue set on
            ' DefaultCellStyle below.
            .AlternatingRowsDefaultCellStyle.SelectionForeColor = .AlternatingRowsDefaultCellStyle.ForeColor

            ' Stops the grid from creating a column for each data property when a data source is
            ' bound, so only the columns added below appear, in the order set there.
            .AutoGenerateColumns = False
            .BorderStyle = BorderStyle.Fixed3D

            ' Selected rows keep their normal background, so the only sign of selection is the
            ' blue text set next.
            .DefaultCellStyle.SelectionBackColor = .DefaultCellStyle.BackColor
            .DefaultCellStyle.SelectionForeColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Blue)


            ' Read-only also keeps the combo columns from opening for editing, so their lists act
            ' purely as value-to-label lookups.
            .ReadOnly = True
            ' Both scroll bars appear as needed once the rows or the fifteen columns overflow the
            ' grid's area.
            .ScrollBars = ScrollBars.Both
            ' Clicking any cell selects its whole row.
            .SelectionMode = DataGridViewSelectionMode.FullRowSelect
            ' Tab moves focus to the next control on the form rather than to the next cell.
            .StandardTab = True

            ' Add columns to grid

            .Columns.Add(DataGridViewTextBoxColumn1)        ' invisible AgentRecordGUID column defined above
            ' The hidden GUID column takes index 0, so visible columns start at index 1. Any code
            ' that reads cells by index rather than by Name depends on this order.
            .Columns.Add(DataGridViewTextBoxColumn3)        ' Agent ID column defined above
            .Columns.Add(DataGridViewTextBoxColumn4)        ' AgentName column defined above
            .Columns.Add(DataGridViewComboBoxColumn1)       ' AgentStatus column defined above
            .Columns.Add(DataGridViewTextBoxColumn5)        ' BusyCode column defined above
            .Columns.Add(DataGridViewTextBoxColumn6)        ' BusyReason column defined above
            ' The order of these Add calls alone decides the on-screen order, which users cannot
            ' change. This is why CallID sits after the busy fields.
            .Columns.Add(DataGridViewTextBoxColumn2)        ' CallID column defined above
            .Columns.Add(DataGridViewComboBoxColumn2)       ' CallType column defined above
            .Columns.Add(DataGridViewTextBoxColumn7)        ' TeamID column defined above
            .Columns.Add(DataGridViewTextBoxColumn8)        ' TeamName column defined above
            .Columns.Add(DataGridViewTextBoxColumn9)        ' QueueID column defined above
            .Columns.Add(DataGridViewTextBoxColumn10)       ' QueueName column defined above
            .Columns.Add(DataGridViewTextBoxColumn11)       ' StatusStartTime column defined above
            .Columns.Add(DataGridViewTextBoxColumn12)       ' StatusEndTime column defined above
            .Columns.Add(DataGridViewTextBoxColumn13)       ' Duration column defined above

        End With

    End Sub

    ''' <summary>
    ''' Sets up DataGridViewQueueLog with fifteen columns, three of them hidden: the queue record
    ''' GUID, the call GUID and CallStartTime. Three combo columns turn the end status, action type
    ''' and input type codes into labels. As with the agent grid, this should run before the grid's
    ''' DataSource is assigned.
    ''' </summary>
    Private Sub prvConfigureQueueLogGrid()

        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name)

        ' As in the agent grid, only the first column exists at its declaration; each later
        ' variable is created just before its With block.
        Dim DataGridViewTextBoxColumn1 As New System.Windows.Forms.DataGridViewTextBoxColumn
        Dim DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
        Dim DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
        Dim DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
        Dim DataGridViewTextBoxColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn
        Dim DataGridViewTextBoxColumn6 As System.Windows.Forms.DataGridViewTextBoxColumn
        Dim DataGridViewTextBoxColumn7 As System.Windows.Forms.DataGridViewTextBoxColumn
        Dim itemList1 As System.Collections.ArrayList
        Dim DataGridViewComboBoxColumn1 As System.Windows.Forms.DataGridViewComboBoxColumn
        Dim DataGridViewTextBoxColumn8 As System.Windows.Forms.DataGridViewTextBoxColumn
        Dim DataGridViewTextBoxColumn9 As System.Windows.Forms.DataGridViewTextBoxColumn
        Dim DataGridViewTextBoxColumn10 As System.Windows.Forms.DataGridViewTextBoxColumn
        Dim DataGridViewTextBoxColumn11 As System.Windows.Forms.DataGridViewTextBoxColumn
        Dim itemList2 As System.Collections.ArrayList
        Dim DataGridViewComboBoxColumn2 As System.Windows.Forms.DataGridViewComboBoxColumn
        Dim itemList3 As System.Collections.ArrayList
        Dim DataGridViewComboBoxColumn3 As System.Windows.Forms.DataGridViewComboBoxColumn
        Dim DataGridViewTextBoxColumn12 As System.Windows.Forms.DataGridViewTextBoxColumn

        ' The GUID column is hidden; see below at 'End With'.

        With DataGridViewTextBoxColumn1
            ' This grid names its record column QueueRecordGuid, while the agent grid uses
            ' AgentRecordGUID, though both read the GUID property. Code that finds the column by
            ' Name must use this grid's name.
            .Name = "QueueRecordGuid"
            .HeaderText = .Name
            .DataPropertyName = "GUID"
            .Visible = False
            .ValueType = GetType(System.Guid)
        End With

        ' EventDateTime

        DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn
        ' EventDateTime is the only visible time column in this grid and uses the same G format as
        ' the agent grid's status times.
        With DataGridViewTextBoxColumn2
            .Name = "EventDateTime"
            .HeaderText = .Name
            .DataPropertyName = .Name
            .DefaultCellStyle.Format = "G"
            .ToolTipText = "Date and time at which the event occurred."
        End With

        ' CallStartTime

        DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn
        With DataGridViewTextBoxColumn3
            .Name = "CallStartTime"
            .HeaderText = .Name
            .DataPropertyName = .Name
            .DefaultCellStyle.Format = "G"
            ' The column is hidden but still bound and formatted, so its value stays readable from
            ' the row while only EventDateTime is shown.
            .Visible = False
        End With

        ' CallGuid

        DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn
        With DataGridViewTextBoxColumn4
            .Name = "CallGuid"
            .HeaderText = .Name
            .DataPropertyName = .Name
            ' This hidden Guid column carries the call's identifier with each row, so it can be
            ' read by Name even though the user never sees it.
            .ValueType = GetType(System.Guid)
            .Visible = False
        End With

        ' Call ID

        DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn
        ' Every row shows CallID as bound, so several events of the same call repeat the same
        ' value.
        With DataGridViewTextBoxColumn5
            .Name = "CallID"
            .HeaderText = .Name
            .DataPropertyName = .Name
            .ToolTipText = "Unique ID number for the call."
        End With

        ' Agent ID

        DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn
        With DataGridViewTextBoxColumn6
            .Name = "AgentID"
            .HeaderText = .Name
            .DataPropertyName = .Name
            .ToolTipText = "ID number of the agent that acted upon the call."
        End With

        ' Agent Name

        DataGridViewTextBoxColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn
        With DataGridViewTextBoxColumn7
            .Name = "AgentName"
            .HeaderText = .Name
            .DataPropertyName = .Name
            .ToolTipText = "Name of the agent that acted upon the call."
        End With

        ' Team ID

        DataGridViewTextBoxColumn8 = New System.Windows.Forms.DataGridViewTextBoxColumn
        With DataGridViewTextBoxColumn8
            .Name = "TeamID"
            .HeaderText = .Name
            .DataPropertyName = .Name
            .ToolTipText = "ID number of the team for which the call was queued."
        End With

        ' Team Name

        DataGridViewTextBoxColumn9 = New System.Windows.Forms.DataGridViewTextBoxColumn
        With DataGridViewTextBoxColumn9
            .Name = "TeamName"
            .HeaderText = .Name
            .DataPropertyName = .Name
            .ToolTipText = "Name of the team for which the call was queued."
        End With

        ' Queue ID

        DataGridViewTextBoxColumn10 = New System.Windows.Forms.DataGridViewTextBoxColumn
        With DataGridViewTextBoxColumn10
            .Name = "QueueID"
            .HeaderText = .Name
            .DataPropertyName = .Name
            .ToolTipText = "ID number of the queue that processed the call."
        End With

        ' Queue Name

        DataGridViewTextBoxColumn11 = New System.Windows.Forms.DataGridViewTextBoxColumn
        With DataGridViewTextBoxColumn11
            .Name = "QueueName"
            .HeaderText = .Name
            .DataPropertyName = .Name
            .ToolTipText = "Name of the queue that processed the call."
        End With

        ' Call disposition / queue end status

        itemList1 = New System.Collections.ArrayList From
                    {
                        New ClientFormGlobals.ComboBoxListItem("None", -1),
                        New ClientFormGlobals.ComboBoxListItem("Disconnect", CInt(TeamQCallEndStatus.Disconnected)),
                        New ClientFormGlobals.ComboBoxListItem("Agent", CInt(TeamQCallEndStatus.AgentTransfer)),
                        New ClientFormGlobals.ComboBoxListItem("Message", CInt(TeamQCallEndStatus.MessageTaken)),
                        New ClientFormGlobals.ComboBoxListItem("Redirect", CInt(TeamQCallEndStatus.Redirected)),
                        New ClientFormGlobals.ComboBoxListItem("CallBack", CInt(TeamQCallEndStatus.CallBackRequested)),
                        New ClientFormGlobals.ComboBoxListItem("NoAgents", CInt(TeamQCallEndStatus.NoAgents)),
                        New ClientFormGlobals.ComboBoxListItem("Overflowed", CInt(TeamQCallEndStatus.Overflowed)),
                        New ClientFormGlobals.ComboBoxListItem("Terminated", CInt(TeamQCallEndStatus.Terminated))
                    }

        ' The labels here are shorter than the TeamQCallEndStatus member names, for example Agent
        ' for AgentTransfer and Message for MessageTaken. Only the label is displayed, so renaming
        ' an item changes what is shown but not how values are matched. The None item maps -1,
        ' which has no enum member, so rows without an end status still show a label.
        DataGridViewComboBoxColumn1 = New System.Windows.Forms.DataGridViewComboBoxColumn
        With DataGridViewComboBoxColumn1
            .Name = "CallEndStatus"
            .HeaderText = .Name
            .DataPropertyName = .Name
            ' Each bound CallEndStatus value must equal one item's Id, or the grid raises
            ' DataError for that cell.
            .DataSource = itemList1
            .DisplayMember = "Name"
            .ValueMember = "Id"
            .FlatStyle = FlatStyle.Flat
            .DisplayStyle = DataGridViewComboBoxDisplayStyle.Nothing
            .SortMode = DataGridViewColumnSortMode.Automatic
            .ToolTipText = "Status under which the TeamQ script caller interaction ended."
        End With

        ' Event type

        itemList2 = New System.Collections.ArrayList From
                    {
                        New ClientFormGlobals.ComboBoxListItem("CallStart", CInt(TeamQQueueLogActionTypes.CallStart)),
                        New ClientFormGlobals.ComboBoxListItem("ActionList", CInt(TeamQQueueLogActionTypes.ActionList)),
                        New ClientFormGlobals.ComboBoxListItem("GetInput", CInt(TeamQQueueLogActionTypes.GetInput)),
                        New ClientFormGlobals.ComboBoxListItem("QueueForTeam", CInt(TeamQQueueLogActionTypes.QueueForTeam)),
                        New ClientFormGlobals.ComboBoxListItem("SpeakPhrase", CInt(TeamQQueueLogActionTypes.SpeakPhrase)),
                        New ClientFormGlobals.ComboBoxListItem("SpeakQueuePosition", CInt(TeamQQueueLogActionTypes.SpeakQueuePosition)),
                        New ClientFormGlobals.ComboBoxListItem("SpeakEstimatedWait", CInt(TeamQQueueLogActionTypes.SpeakEstimatedWait)),
                        New ClientFormGlobals.ComboBoxListItem("LeaveMessage", CInt(TeamQQueueLogActionTypes.LeaveMessage)),
                        New ClientFormGlobals.ComboBoxListItem("RequestCallback", CInt(TeamQQueueLogActionTypes.RequestCallback)),
                        New ClientFormGlobals.ComboBoxListItem("ExitQueue", CInt(TeamQQueueLogActionTypes.ExitQueue)),
                        New ClientFormGlobals.ComboBoxListItem("OfferANI", CInt(TeamQQueueLogActionTypes.OfferANI)),
                        New ClientFormGlobals.ComboBoxListItem("SetSelection", CInt(TeamQQueueLogActionTypes.SetSelection)),
                        New ClientFormGlobals.ComboBoxListItem("Redirect", CInt(TeamQQueueLogActionTypes.Redirect)),
                        New ClientFormGlobals.ComboBoxListItem("GoToListItem", CInt(TeamQQueueLogActionTypes.GoToListItem)),
                        New ClientFormGlobals.ComboBoxListItem("CallEnd", CInt(TeamQQueueLogActionTypes.CallEnd))
                    }

        ' Maps each TeamQQueueLogActionTypes value to a label matching its member name. Any action
        ' type added to that enum must be added to itemList2 too, or rows holding it raise
        ' DataError.
        DataGridViewComboBoxColumn2 = New System.Windows.Forms.DataGridViewComboBoxColumn
        With DataGridViewComboBoxColumn2
            .Name = "ActionType"
            .HeaderText = .Name
            .DataPropertyName = .Name
            .DataSource = itemList2
            .DisplayMember = "Name"
            .ValueMember = "Id"
            .FlatStyle = FlatStyle.Flat
            .DisplayStyle = DataGridViewComboBoxDisplayStyle.Nothing
            .SortMode = DataGridViewColumnSortMode.Automatic
            .ToolTipText = "Action type for the event."
        End With

        ' Input type

        itemList3 = New System.Collections.ArrayList From
                    {
                        New ClientFormGlobals.ComboBoxListItem("Unknown", CInt(TeamQInputTypes.Unknown)),
                        New ClientFormGlobals.ComboBoxListItem("QueueMenu", CInt(TeamQInputTypes.QueueMenu)),
                        New ClientFormGlobals.ComboBoxListItem("CallbackNumber", CInt(TeamQInputTypes.CallbackNumber)),
                        New ClientFormGlobals.ComboBoxListItem("Identification", CInt(TeamQInputTypes.Identification)),
                        New ClientFormGlobals.ComboBoxListItem("Selection", CInt(TeamQInputTypes.Selection)),
                        New ClientFormGlobals.ComboBoxListItem("User0", CInt(TeamQInputTypes.User0)),
                        New ClientFormGlobals.ComboBoxListItem("User1", CInt(TeamQInputTypes.User1)),
                        New ClientFormGlobals.ComboBoxListItem("User2", CInt(TeamQInputTypes.User2)),
                        New ClientFormGlobals.ComboBoxListItem("User3", CInt(TeamQInputTypes.User3)),
                        New ClientFormGlobals.ComboBoxListItem("User4", CInt(TeamQInputTypes.User4)),
                        New ClientFormGlobals.ComboBoxListItem("User5", CInt(TeamQInputTypes.User5)),
                        New ClientFormGlobals.ComboBoxListItem("User6", CInt(TeamQInputTypes.User6)),
                        New ClientFormGlobals.ComboBoxListItem("User7", CInt(TeamQInputTypes.User7)),
                        New ClientFormGlobals.ComboBoxListItem("User8", CInt(TeamQInputTypes.User8)),
                        New ClientFormGlobals.ComboBoxListItem("User9", CInt(TeamQInputTypes.User9)),
                        New ClientFormGlobals.ComboBoxListItem("OfferANI", CInt(TeamQInputTypes.OfferANI))
                    }

        ' Unlike the call type and end status lists, this one has no -1 entry, and Unknown takes
        ' its Id from TeamQInputTypes.Unknown. Any non-null InputType value a row carries must
        ' therefore appear in itemList3.
        DataGridViewComboBoxColumn3 = New System.Windows.Forms.DataGridViewComboBoxColumn
        With DataGridViewComboBoxColumn3
            .Name = "InputType"
            .HeaderText = .Name
            .DataPropertyName = .Name
            .DataSource = itemList3
            .DisplayMember = "Name"
            .ValueMember = "Id"
            .FlatStyle = FlatStyle.Flat
            .DisplayStyle = DataGridViewComboBoxDisplayStyle.Nothing
            .SortMode = DataGridViewColumnSortMode.Automatic
            .ToolTipText = "Input type applicable to GetInput actions."
        End With


        ' Action data

        DataGridViewTextBoxColumn12 = New System.Windows.Forms.DataGridViewTextBoxColumn
        ' ActionData is a plain text column with no format, shown exactly as bound.
        With DataGridViewTextBoxColumn12
            .Name = "ActionData"
            .HeaderText = .Name
            .DataPropertyName = .Name
            .ToolTipText = "Additional data associated with the event action."
        End With

        ' Configure the grid

        With DataGridViewQueueLog
            .AllowUserToAddRows = False
            .AllowUserToDeleteRows = False
            .AllowUserToOrderColumns = False        ' do not allow user to reorder the columns
            .AllowUserToResizeColumns = True        ' allow user to change the dimensions of the columns
            .AllowUserToResizeRows = False          ' do not allow user to change the dimensions of the rows

            ' Customize appearance
            .AlternatingRowsDefaultCellStyle.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.ControlLight)
            .AlternatingRowsDefaultCellStyle.SelectionBackColor = .AlternatingRowsDefaultCellStyle.BackColor
            .AlternatingRowsDefaultCellStyle.SelectionForeColor = .AlternatingRowsDefaultCellStyle.ForeColor

            ' Turned off here as in the agent grid, so a later bound data source fills these
            ' columns by DataPropertyName instead of adding its own.
            .AutoGenerateColumns = False
            .BorderStyle = BorderStyle.Fixed3D

            ' Selection styling matches the agent grid: selected rows keep their background and
            ' are marked only by blue text.
            .DefaultCellStyle.SelectionBackColor = .DefaultCellStyle.BackColor
            .DefaultCellStyle.SelectionForeColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Blue)


            .ReadOnly = True
            .ScrollBars = ScrollBars.Both
            .SelectionMode = DataGridViewSelectionMode.FullRowSelect
            .StandardTab = True

            ' Add columns to grid

            .Columns.Add(DataGridViewTextBoxColumn1)        ' invisible QueueRecordGuid column defined above
            ' The two hidden GUID columns lead the grid at indexes 0 and 1, so CallID is the first
            ' visible column. Code that reads cells by index depends on this order.
            .Columns.Add(DataGridViewTextBoxColumn4)        ' invisible CallGuid column defined above
            .Columns.Add(DataGridViewTextBoxColumn5)        ' CallID column defined above
            .Columns.Add(DataGridViewTextBoxColumn2)        ' EventDateTime column defined above
            ' CallStartTime sits between EventDateTime and QueueID but is hidden, so the user sees
            ' the queue columns directly after the event time.
            .Columns.Add(DataGridViewTextBoxColumn3)        ' CallStartTime column defined above
            .Columns.Add(DataGridViewTextBoxColumn10)       ' QueueID column defined above
            .Columns.Add(DataGridViewTextBoxColumn11)       ' QueueName column defined above
            .Columns.Add(DataGridViewTextBoxColumn8)        ' TeamID column defined above
            .Columns.Add(DataGridViewTextBoxColumn9)        ' TeamName column defined above
            .Columns.Add(DataGridViewTextBoxColumn6)        ' AgentID column defined above
            .Columns.Add(DataGridViewTextBoxColumn7)        ' AgentName column defined above
            ' The action columns follow the agent in the order ActionType, InputType and
            ' CallEndStatus, with ActionData last.
            .Columns.Add(DataGridViewComboBoxColumn2)       ' ActionType column defined above
            .Columns.Add(DataGridViewComboBoxColumn3)       ' InputType column defined above
            .Columns.Add(DataGridViewComboBoxColumn1)       ' CallEndStatus column defined above
            .Columns.Add(DataGridViewTextBoxColumn12)       ' ActionData column defined above

        End With

    End Sub

End Class
