' Builds the call log grid's columns and links related rows in the call log and queue log grids.
' prvConfigureCallLogGrid creates the call log columns in code and must run before the other call
' log helpers, because they look cells up by the column names it assigns, such as CallGuid,
' ParentCallGuid and ChildCallGuid. The two font-style helpers follow a call's Guid link from a
' given row to its parent or child row and restyle that one row. prvSetSameCallRowsForeColor
' recolors the other queue log rows that carry the same CallGuid as the given row. Lookup failures
' inside these helpers are caught and dropped, so when no match is found the grid stays unchanged.
Imports BELNETIA.TeamQClient

Partial Public Class ManageLogsForm
    Inherits System.Windows.Forms.Form

#Region "Private Methods"

    ''' <summary>
    ''' Using LINQ, set the font style for the specific parent row
    ''' in the call log grid. Child calls will use a bold font 
    ''' while others will use the default font.
    ''' </summary>
    ''' <param name="childRowIndex">The index of the row containing the selected child call.</param>
    ''' <param name="newFontStyle">The new font style we wish to apply.</param>
    Private Sub prvSetParentCallRowFontStyle(ByVal childRowIndex As Integer, _
                                             ByVal newFontStyle As Drawing.FontStyle)

        ' Works only on the call log grid. The row index passed in must be valid there: the .Rows
        ' lookup below sits outside the Try, so an out-of-range index raises to the caller.
        With Me.DataGridViewCallLog
            'Get the child call row. Then change the style of the parent call.

            Dim drv As DataGridViewRow = .Rows(childRowIndex)
            ' A child row holds its parent's Guid in the hidden ParentCallGuid column. DBNull
            ' there means the row has no parent, so no row is restyled.
            If IsDBNull(drv.Cells("ParentCallGuid").Value) = False Then

                Try
                    ' Scans every grid row for the first one whose CallGuid equals the parent
                    ' Guid. First throws when no row matches, for example when the parent call is
                    ' not among the grid's rows. A row whose CallGuid value cannot be cast to Guid
                    ' also throws. Both cases end in the Catch with no row changed.
                    Dim row As DataGridViewRow = _
                            (From r In .Rows.Cast(Of DataGridViewRow)() Where CType(r.Cells("CallGuid").Value, Guid) = CType(drv.Cells("ParentCallGuid").Value, Guid)).First

                    If row IsNot Nothing Then
                        ' The new font takes the grid's default font and replaces its style with
                        ' newFontStyle; the style is not added to the old one. Passing Bold and
                        ' then Regular therefore returns the row to the plain default font, and
                        ' any style the row's own font had before is dropped.
                        .Rows(row.Index).DefaultCellStyle.Font = New Drawing.Font(.DefaultCellStyle.Font, newFontStyle)
                    End If
                Catch ex As Exception
                    'Most likely this can be safely ignored.
                End Try
            End If
        End With

    End Sub

    ''' <summary>
    ''' Using LINQ, set the font style for the specific child row
    ''' in the call log grid. Parent calls will use a bold font 
    ''' while others will use the default font.
    ''' </summary>
    ''' <param name="parentRowIndex">The index of the row containing the selected parent call.</param>
    ''' <param name="newFontStyle">The new font style we wish to apply.</param>
    Private Sub prvSetChildCallRowFontStyle(ByVal parentRowIndex As Integer, _
                                            ByVal newFontStyle As Drawing.FontStyle)

        ' Mirror of the parent helper, but it starts from a parent row on the call log grid. An
        ' invalid parentRowIndex raises to the caller, because this lookup is outside the Try.
        With Me.DataGridViewCallLog
            'We have a parent row. Now change the style of the child call.

            Dim drv As DataGridViewRow = .Rows(parentRowIndex)
            ' The hidden ChildCallGuid column links a parent row to its child call. DBNull there
            ' means no child, so the method does nothing.
            If IsDBNull(drv.Cells("ChildCallGuid").Value) = False Then

                Try
                    ' Finds the first row whose CallGuid equals the child Guid. If no row matches,
                    ' or a CallGuid value cannot be cast, the exception lands in the Catch and no
                    ' style changes.
                    Dim row As DataGridViewRow = _
                            (From r In .Rows.Cast(Of DataGridViewRow)() Where CType(r.Cells("CallGuid").Value, Guid) = CType(drv.Cells("ChildCallGuid").Value, Guid)).First

                    If row IsNot Nothing Then
                        ' As in the parent helper, the font is rebuilt from the grid's default
                        ' font with only newFontStyle applied, so styles do not pile up across
                        ' calls.
                        .Rows(row.Index).DefaultCellStyle.Font = New Drawing.Font(.DefaultCellStyle.Font, newFontStyle)
                    End If
                Catch ex As Exception
                    'Most likely this can be safely ignored.
                End Try
            End If
        End With

    End Sub

    ''' <summary>
    ''' Using LINQ, set the fore color for all rows for the selected
    ''' call ID in the queue log grid. Set the selected call's color
    ''' to the default color. 
    ''' </summary>
    ''' <param name="selectedRowIndex">The index of the row containing the selected call ID.</param>
    ''' <param name="newForeColor">The new fore color we wish to apply.</param>
    Private Sub prvSetSameCallRowsForeColor(ByVal selectedRowIndex As Integer, _
                                            ByVal newForeColor As Drawing.Color)

        ' Unlike the two font helpers, this one works on the queue log grid, which must already
        ' have a CallGuid column. An invalid selectedRowIndex raises to the caller, because this
        ' lookup is outside the Try.
        With Me.DataGridViewQueueLog
            Dim drv As DataGridViewRow = .Rows(selectedRowIndex)
            ' A DBNull CallGuid means the selected row belongs to no call, so no other row is
            ' recolored.
            If IsDBNull(drv.Cells("CallGuid").Value) = False Then

                Try
                    ' The query is deferred: it is evaluated row by row as the For Each below
                    ' enumerates it, so cast failures surface inside the Try. If one happens
                    ' partway through, the rows already recolored keep newForeColor.
                    Dim rows As Collections.Generic.IEnumerable(Of DataGridViewRow) = _
                            (From r In .Rows.Cast(Of DataGridViewRow)() Where CType(r.Cells("CallGuid").Value, Guid) = CType(drv.Cells("CallGuid").Value, Guid))

                    For Each row As DataGridViewRow In rows

                        ' Skips the selected row itself. Example: if rows 0, 3 and 5 share a
                        ' CallGuid and selectedRowIndex is 3, rows 0 and 5 get newForeColor and
                        ' row 3 keeps whatever fore color it had.
                        If row.Index <> selectedRowIndex Then
                            .Rows(row.Index).DefaultCellStyle.ForeColor = newForeColor
                        End If
                    Next

                Catch ex As Exception
                    'Most likely this can be safely ignored.
                End Try
            End If
        End With

    End Sub

    ''' <summary>
    ''' Builds every call log column in code, then applies the grid's look and behaviour. Each
    ''' column's DataPropertyName ties it to a field of the grid's data source. The lookup helpers
    ''' above find cells by the Name given here, so renaming CallGuid, ParentCallGuid or
    ''' ChildCallGuid breaks them.
    ''' </summary>
    Private Sub prvConfigureCallLogGrid()

        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name)

        ' The hidden CallGuid column lets each row carry its call's Guid for the parent and child
        ' lookups. Its ValueType of Guid matches the casts those lookups make.
        Dim CallGuid As New DataGridViewTextBoxColumn
        With CallGuid
            .Name = "CallGuid"
            .HeaderText = .Name
            .DataPropertyName = .Name
            .ValueType = GetType(System.Guid)
            ' Frozen columns must sit together at the left edge. That holds because CallGuid and
            ' CallID are the first two columns added below, so CallID stays in view when the grid
            ' scrolls sideways.
            .Frozen = True
            .Visible = False
        End With

        Dim CallID As New DataGridViewTextBoxColumn
        With CallID
            .Name = "CallID"
            .HeaderText = .Name
            .DataPropertyName = "CallID"
            .Frozen = True
            .ToolTipText = "Unique ID number for the call."
        End With

        Dim StartTime As New DataGridViewTextBoxColumn
        With StartTime
            .Name = "StartTime"
            .HeaderText = .Name
            .DataPropertyName = .Name
            ' Format G shows the current culture's general date and time pattern, a short date
            ' followed by a long time.
            .DefaultCellStyle.Format = "G"
            .ToolTipText = "Date and time at which the call entered the call queue."
        End With

        Dim EndTime As New DataGridViewTextBoxColumn
        With EndTime
            .Name = "EndTime"
            .HeaderText = .Name
            .DataPropertyName = .Name
            .DefaultCellStyle.Format = "G"
            ' EndTime is bound but hidden, so its value is in each row's cells without taking
            ' screen space.
            .Visible = False
        End With

        ' Maps the stored integer call type to a display name. The CallType column matches a
        ' cell's bound value against Id and shows the matching Name. A bound value with no
        ' matching Id makes the grid raise its DataError event instead of showing a name.
        Dim calltype_whole As Collections.ArrayList = _
            New Collections.ArrayList() From { _
                New ClientFormGlobals.ComboBoxListItem("Unassigned", -1), _
                New ClientFormGlobals.ComboBoxListItem("Incoming", 0), _
                New ClientFormGlobals.ComboBoxListItem("Outgoing", 1), _
                New ClientFormGlobals.ComboBoxListItem("Callback", 2) _
            }

        Dim CallType As New DataGridViewComboBoxColumn
        With CallType
            .Name = "CallType"
            .HeaderText = .Name
            .DataPropertyName = .Name
            .DataSource = calltype_whole
            .DisplayMember = "Name"
            .ValueMember = "Id"
            .FlatStyle = FlatStyle.Flat
            ' DisplayStyle Nothing draws the cell as plain text with no drop-down button, which
            ' fits the read-only grid. SortMode is set explicitly because combo box columns are
            ' not sortable by default.
            .DisplayStyle = DataGridViewComboBoxDisplayStyle.Nothing
            .SortMode = DataGridViewColumnSortMode.Automatic
            .ToolTipText = "Type of call."
        End With

        Dim LineNumber As New DataGridViewTextBoxColumn
        With LineNumber
            .Name = "LineNumber"
            .HeaderText = .Name
            .DataPropertyName = .Name
            .ToolTipText = "System line number on which the caller was queued."
        End With

        Dim Priority As New DataGridViewTextBoxColumn
        With Priority
            .Name = "Priority"
            .HeaderText = .Name
            .DataPropertyName = .Name
            .ToolTipText = "Numeric priority value assigned to the call."
        End With

        Dim HoldSeconds As New DataGridViewTextBoxColumn
        With HoldSeconds
            .Name = "HoldSeconds"
            .HeaderText = .Name
            .DataPropertyName = .Name
            .ToolTipText = "Number of seconds the call was in queue before being acted upon."
        End With

        Dim ConnectSeconds As New DataGridViewTextBoxColumn
        With ConnectSeconds
            .Name = "ConnectSeconds"
            .HeaderText = .Name
            .DataPropertyName = .Name
            .ToolTipText = "Number of seconds the call was connected to an agent."
        End With

        Dim WrapSeconds As New DataGridViewTextBoxColumn
        With WrapSeconds
            .Name = "WrapSeconds"
            .HeaderText = .Name
            .DataPropertyName = .Name
            .ToolTipText = "Number of seconds the agent was in WrapUp status after the conclusion of the call."
        End With

        Dim AgentID As New DataGridViewTextBoxColumn
        With AgentID
            .Name = "AgentID"
            .HeaderText = .Name
            .DataPropertyName = .Name
            .ToolTipText = "ID number of the agent that acted upon the call."
        End With

        Dim AgentName As New DataGridViewTextBoxColumn
        With AgentName
            .Name = "AgentName"
            .HeaderText = .Name
            .DataPropertyName = .Name
            .ToolTipText = "Name of the agent that acted upon the call."
        End With

        ' Same Id-to-Name mapping as the call type list, here for the stored transfer type value.
        Dim transfertype_whole As Collections.ArrayList = _
            New Collections.ArrayList() From { _
                New ClientFormGlobals.ComboBoxListItem("Blind", 0), _
                New ClientFormGlobals.ComboBoxListItem("Monitored", 1), _
                New ClientFormGlobals.ComboBoxListItem("Supervised", 2), _
                New ClientFormGlobals.ComboBoxListItem("Join", 3) _
            }

        Dim TransferType As New DataGridViewComboBoxColumn
        With TransferType
            .Name = "TransferType"
            .HeaderText = .Name
            .DataPropertyName = .Name
            .DataSource = transfertype_whole
            .DisplayMember = "Name"
            .ValueMember = "Id"
            .FlatStyle = FlatStyle.Flat
            .DisplayStyle = DataGridViewComboBoxDisplayStyle.Nothing
            .SortMode = DataGridViewColumnSortMode.Automatic
            .ToolTipText = "Type of transfer used if the call was transferred."
        End With

        Dim Destination As New DataGridViewTextBoxColumn
        With Destination
            .Name = "Destination"
            .HeaderText = .Name
            .DataPropertyName = .Name
            .ToolTipText = "Destination number related to the EndStatus."
        End With

        ' Ids need not appear in list order; Overflowed (7) comes before Terminated (6) here. Only
        ' the Id match decides which name a cell shows.
        Dim endstatus_whole As Collections.ArrayList = _
            New Collections.ArrayList() From { _
                New ClientFormGlobals.ComboBoxListItem("None", -1), _
                New ClientFormGlobals.ComboBoxListItem("Disconnect", 0), _
                New ClientFormGlobals.ComboBoxListItem("Agent", 1), _
                New ClientFormGlobals.ComboBoxListItem("Message", 2), _
                New ClientFormGlobals.ComboBoxListItem("Redirect", 3), _
                New ClientFormGlobals.ComboBoxListItem("CallBack", 4), _
                New ClientFormGlobals.ComboBoxListItem("NoAgents", 5), _
                New ClientFormGlobals.ComboBoxListItem("Overflowed", 7), _
                New ClientFormGlobals.ComboBoxListItem("Terminated", 6) _
            }

        ' Configured like the other combo columns, so EndStatus displays as sortable plain text.
        Dim EndStatus As New DataGridViewComboBoxColumn
        With EndStatus
            .Name = "EndStatus"
            .HeaderText = .Name
            .DataPropertyName = .Name
            .DataSource = endstatus_whole
            .DisplayMember = "Name"
            .ValueMember = "Id"
            .FlatStyle = FlatStyle.Flat
            .DisplayStyle = DataGridViewComboBoxDisplayStyle.Nothing
            .SortMode = DataGridViewColumnSortMode.Automatic
            .ToolTipText = "Status under which the TeamQ script caller interaction ended."
        End With

        Dim TeamID As New DataGridViewTextBoxColumn
        With TeamID
            .Name = "TeamID"
            .HeaderText = .Name
            .DataPropertyName = .Name
            .ToolTipText = "ID number of the team for which the call was queued."
        End With

        Dim TeamName As New DataGridViewTextBoxColumn
        With TeamName
            .Name = "TeamName"
            .HeaderText = .Name
            .DataPropertyName = .Name
            .ToolTipText = "Name of the team for which the call was queued."
        End With

        Dim ANI As New DataGridViewTextBoxColumn
        With ANI
            .Name = "ANI"
            .HeaderText = .Name
            .DataPropertyName = .Name
            .ToolTipText = "Calling party telephone number provided by the telephone switch."
        End With

        Dim DNIS As New DataGridViewTextBoxColumn
        With DNIS
            .Name = "DNIS"
            .HeaderText = .Name
            .DataPropertyName = .Name
            .ToolTipText = "Called party number as provided by the telephone switch."
        End With

        Dim CallbackNumber As New DataGridViewTextBoxColumn
        With CallbackNumber
            .Name = "CallbackNumber"
            .HeaderText = .Name
            .DataPropertyName = .Name
            .ToolTipText = "Callback telephone number entered by the caller."
        End With

        Dim Identification As New DataGridViewTextBoxColumn
        With Identification
            .Name = "Identification"
            .HeaderText = .Name
            .DataPropertyName = .Name
            .ToolTipText = "Identification number entered by the caller."
        End With

        Dim Selection As New DataGridViewTextBoxColumn
        With Selection
            .Name = "Selection"
            .HeaderText = .Name
            .DataPropertyName = .Name
            .ToolTipText = "Multiple-choice option selected by the caller."
        End With

        Dim F0 As New DataGridViewTextBoxColumn
        With F0
            .Name = "F0"
            .HeaderText = .Name
            .DataPropertyName = .Name
            .ToolTipText = "User-defined multi-digit input entered by the caller."
        End With

        Dim F1 As New DataGridViewTextBoxColumn
        With F1
            .Name = "F1"
            .HeaderText = .Name
            .DataPropertyName = .Name
            .ToolTipText = "User-defined multiple-choice option selected by the caller."
        End With

        Dim F2 As New DataGridViewTextBoxColumn
        With F2
            .Name = "F2"
            .HeaderText = .Name
            .DataPropertyName = .Name
            .ToolTipText = "Optional user-defined field."
        End With

        Dim F3 As New DataGridViewTextBoxColumn
        With F3
            .Name = "F3"
            .HeaderText = .Name
            .DataPropertyName = .Name
            .ToolTipText = "Optional user-defined field."
        End With

        Dim F4 As New DataGridViewTextBoxColumn
        With F4
            .Name = "F4"
            .HeaderText = .Name
            .DataPropertyName = .Name
            .ToolTipText = "Optional user-defined field."
        End With

        Dim F5 As New DataGridViewTextBoxColumn
        With F5
            .Name = "F5"
            .HeaderText = .Name
            .DataPropertyName = .Name
            .ToolTipText = "Optional user-defined field."
        End With

        Dim F6 As New DataGridViewTextBoxColumn
        With F6
            .Name = "F6"
            .HeaderText = .Name
            .DataPropertyName = .Name
            .ToolTipText = "Optional user-defined field."
        End With

        Dim F7 As New DataGridViewTextBoxColumn
        With F7
            .Name = "F7"
            .HeaderText = .Name
            .DataPropertyName = .Name
            .ToolTipText = "Optional user-defined field."
        End With

        Dim F8 As New DataGridViewTextBoxColumn
        With F8
            .Name = "F8"
            .HeaderText = .Name
            .DataPropertyName = .Name
            .ToolTipText = "Optional user-defined field."
        End With

        Dim F9 As New DataGridViewTextBoxColumn
        With F9
            .Name = "F9"
            .HeaderText = .Name
            .DataPropertyName = .Name
            .ToolTipText = "Optional user-defined field."
        End With

        Dim CustomStatus As New DataGridViewTextBoxColumn
        With CustomStatus
            .Name = "CustomStatus"
            .HeaderText = .Name
            .DataPropertyName = .Name
            .ToolTipText = "Additional status code optionally provided by custom TeamQ implementations."
        End With

        Dim CallNotes As New DataGridViewTextBoxColumn
        With CallNotes
            .Name = "CallNotes"
            .HeaderText = .Name
            .DataPropertyName = .Name
            .ToolTipText = "Most recent note associated with the call."
        End With

        Dim QueueID As New DataGridViewTextBoxColumn
        With QueueID
            .Name = "QueueID"
            .HeaderText = .Name
            .DataPropertyName = .Name
            .ToolTipText = "ID number of the queue that processed the call."
        End With

        Dim QueueName As New DataGridViewTextBoxColumn
        With QueueName
            .Name = "QueueName"
            .HeaderText = .Name
            .DataPropertyName = .Name
            .ToolTipText = "Name of the queue that processed the call."
        End With

        ' Hidden link from a child row to its parent; prvSetParentCallRowFontStyle reads it by
        ' this name.
        Dim ParentCallGuid As New DataGridViewTextBoxColumn
        With ParentCallGuid
            .Name = "ParentCallGuid"
            .HeaderText = .Name
            .DataPropertyName = .Name
            .ValueType = GetType(System.Guid)
            .Visible = False
        End With

        ' The parent's readable ID stays visible, while its Guid above is hidden.
        Dim ParentCallID As New DataGridViewTextBoxColumn
        With ParentCallID
            .Name = "ParentCallID"
            .HeaderText = .Name
            .DataPropertyName = .Name
            .ToolTipText = "ID number of the parent call, if any."
        End With

        ' Hidden link from a parent row to its child; prvSetChildCallRowFontStyle reads it by this
        ' name.
        Dim ChildCallGuid As New DataGridViewTextBoxColumn
        With ChildCallGuid
            .Name = "ChildCallGuid"
            .HeaderText = .Name
            .DataPropertyName = .Name
            .ValueType = GetType(System.Guid)
            .Visible = False
        End With

        ' Unlike ParentCallID, the child's ID is hidden as well as its Guid.
        Dim ChildCallID As New DataGridViewTextBoxColumn
        With ChildCallID
            .Name = "ChildCallID"
            .HeaderText = .Name
            .DataPropertyName = .Name
            .Visible = False
        End With

        ' This column's name differs from its data field: code that reads the cell by name uses
        ' WaitSeconds, while the data source must supply SecondsBeforeHandled.
        Dim WaitSeconds As New DataGridViewTextBoxColumn
        With WaitSeconds
            .Name = "WaitSeconds"
            .HeaderText = .Name
            .DataPropertyName = "SecondsBeforeHandled"
            .ToolTipText = "Number of seconds from the time the call arrived " _
                        & "to the time the call, or call sequence, was handled."
        End With

        Dim CallHandledTime As New DataGridViewTextBoxColumn
        With CallHandledTime
            .Name = "CallHandledTime"
            .HeaderText = .Name
            .DataPropertyName = .Name
            ' Uses the same general date and time format as StartTime, and is hidden like EndTime.
            .DefaultCellStyle.Format = "G"
            .Visible = False
        End With

        ' Maps the stored recording mode integer to its name for the CallRecMode combo column.
        Dim callrecmode_whole As Collections.ArrayList = _
            New Collections.ArrayList() From { _
                New ClientFormGlobals.ComboBoxListItem("None", 0), _
                New ClientFormGlobals.ComboBoxListItem("Disabled", 1), _
                New ClientFormGlobals.ComboBoxListItem("OnDemand", 2), _
                New ClientFormGlobals.ComboBoxListItem("Provisional", 3), _
                New ClientFormGlobals.ComboBoxListItem("Active", 4), _
                New ClientFormGlobals.ComboBoxListItem("External", 5) _
            }

        Dim CallRecMode As New DataGridViewComboBoxColumn
        With CallRecMode
            .Name = "CallRecMode"
            .HeaderText = .Name
            .DataPropertyName = .Name
            .DataSource = callrecmode_whole
            .DisplayMember = "Name"
            .ValueMember = "Id"
            .FlatStyle = FlatStyle.Flat
            .DisplayStyle = DataGridViewComboBoxDisplayStyle.Nothing
            .SortMode = DataGridViewColumnSortMode.Automatic
            .ToolTipText = "The call recording mode applicable to the call."
        End With

        ' Grid-wide settings follow. They apply alongside the columns added at the end of this
        ' block.
        With Me.DataGridViewCallLog
            .AllowUserToAddRows = False
            .AllowUserToDeleteRows = False
            .AllowUserToOrderColumns = False
            .AllowUserToResizeColumns = True
            .AllowUserToResizeRows = False
            ' Alternating rows get the ControlLight background. Their selection colors are copied
            ' from that style, so selecting one does not change its background.
            .AlternatingRowsDefaultCellStyle.BackColor = Drawing.Color.FromKnownColor(Drawing.KnownColor.ControlLight)
            .AlternatingRowsDefaultCellStyle.SelectionBackColor = .AlternatingRowsDefaultCellStyle.BackColor
            .AlternatingRowsDefaultCellStyle.SelectionForeColor = .AlternatingRowsDefaultCellStyle.ForeColor
            ' With AutoGenerateColumns off, binding does not add a column for every data source
            ' field, so only the columns built here appear.
            .AutoGenerateColumns = False
            .BorderStyle = BorderStyle.Fixed3D
            ' Selected rows keep the normal background; in non-alternating rows, selection shows
            ' only as blue text.
            .DefaultCellStyle.SelectionBackColor = .DefaultCellStyle.BackColor
            .DefaultCellStyle.SelectionForeColor = Drawing.Color.FromKnownColor(Drawing.KnownColor.Blue)
            ' The grid is read-only and selects whole rows, so a click always selects a full call
            ' record whose cells can be read by column name.
            .ReadOnly = True
            .ScrollBars = ScrollBars.Both
            .SelectionMode = DataGridViewSelectionMode.FullRowSelect
            ' With StandardTab on, Tab moves focus to the next control instead of the next cell.
            .StandardTab = True


            ' Display order follows these Add calls, not the declaration order above: WaitSeconds
            ' sits right after HoldSeconds, and the parent and child columns come last. CallGuid
            ' and CallID must stay first so the frozen columns remain together at the left.
            .Columns.Add(CallGuid)
            .Columns.Add(CallID)
            .Columns.Add(StartTime)
            .Columns.Add(EndTime)
            .Columns.Add(CallType)
            .Columns.Add(LineNumber)
            .Columns.Add(Priority)
            .Columns.Add(HoldSeconds)
            .Columns.Add(WaitSeconds)
            .Columns.Add(ConnectSeconds)
            .Columns.Add(WrapSeconds)
            .Columns.Add(AgentID)
            .Columns.Add(AgentName)
            .Columns.Add(TransferType)
            .Columns.Add(Destination)
            .Columns.Add(EndStatus)
            .Columns.Add(TeamID)
            .Columns.Add(TeamName)
            .Columns.Add(QueueID)
            .Columns.Add(QueueName)
            .Columns.Add(ANI)
            .Columns.Add(DNIS)
            .Columns.Add(CallbackNumber)
            .Columns.Add(Identification)
            .Columns.Add(Selection)
            .Columns.Add(F0)
            .Columns.Add(F1)
            .Columns.Add(F2)
            .Columns.Add(F3)
            .Columns.Add(F4)
            .Columns.Add(F5)
            .Columns.Add(F6)
            .Columns.Add(F7)
            .Columns.Add(F8)
            .Columns.Add(F9)
            .Columns.Add(CustomStatus)
            .Columns.Add(CallNotes)
            .Columns.Add(CallRecMode)
            .Columns.Add(ParentCallID)
            .Columns.Add(ParentCallGuid)
            .Columns.Add(ChildCallID)
            .Columns.Add(ChildCallGuid)
            ' CallHandledTime is added last and hidden, so it adds data to each row without
            ' changing the visible column order.
            .Columns.Add(CallHandledTime)
        End With

    End Sub

#End Region

End Class
