Option Explicit On
Option Strict On

Imports System.Data.SqlClient
Imports BELNETIA.TeamQClient

Partial Public Class ManageTeamsForm
    Inherits System.Windows.Forms.Form

    '
    ' Class storage for the SQL database containing the teamwork data.
    '

    Friend Property DatabaseConnectionString As String
        Get
            Return m_ConnectionString
        End Get
        Set(value As String)
            m_ConnectionString = value
        End Set
    End Property

    '
    ' Class storage for the Supervisor Agent GUID used to create new teams.
    '

    Friend Property SupervisorAgentGUID As Guid
        Get
            Return m_SupervisorGUID
        End Get
        Set(value As Guid)
            m_SupervisorGUID = value
        End Set
    End Property

    '
    ' Class storage for the system settings values.
    '

    Friend Property SystemSettings As TeamQSystemSettings
        Get
            Return m_systemSettings
        End Get
        Set(value As TeamQSystemSettings)
            m_systemSettings = value
        End Set
    End Property

    '
    ' Class storage for SQL Database Adapters for the Teams, Members, and Assignments DataGridView controls.
    '

    '
    ' Class storage for DataTables filled by the SQL Database Adapters.
    '

#Region "ManageTeamsForm Control Events"

    '
    ' ManageTeamsForm FORMCLOSING event handler.
    ' Prompt the user to save or reject pending data changes before closing.
    '
    '   Event Parameters
    '       Sender (Object) = class instance calling this handler
    '       e (FormClosingEventArgs) = class containing event data
    '

    Private Sub ManageTeamsForm_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

        TeamQTrace.TraceEvent(Reflection.MethodInfo.GetCurrentMethod.Name & " Reason=" & e.CloseReason.ToString)

        ' Load closes the form when initialization fails, and that can happen before
        ' m_TeamsFormDataSet is created. The Nothing check lets that close go through without a
        ' prompt.
        If m_TeamsFormDataSet IsNot Nothing AndAlso m_TeamsFormDataSet.HasChanges Then
            ' Brings the form forward so the prompt appears over it, for example when closing is
            ' started from outside the window.
            Me.BringToFront()

            ' Rows with errors cannot be saved, so the only choices are to reject all changes or
            ' to keep the form open. Cancel is deliberately not offered.
            If m_TeamsFormDataSet.HasErrors Then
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
                ' When there are no errors, Yes saves the team, member and code assignment data,
                ' No closes without saving, and Cancel keeps the form open.
                Select Case ClientFormGlobals.MessageDialog("Save changes to database?",
                                                            Me.Text,
                                                            MessageBoxForm.MessageButtonConstants.YesNoCancel,
                                                            MessageBoxForm.MessageIconConstants.Question,
                                                            FormStartPosition.CenterParent,
                                                            False)
                    Case DialogResult.Yes
                        prvSaveTeamsData()
                        prvSaveMembersData()
                        prvSaveAssignmentsData()
                        ' If the save leaves any row with errors, the close is cancelled so the
                        ' user can see and correct them. Answering No skips this block, and the
                        ' form closes without saving.
                        If m_TeamsFormDataSet.HasErrors Then
                            e.Cancel = True
                        End If
                    Case DialogResult.Cancel
                        e.Cancel = True
                End Select
            End If
        End If

    End Sub

    '
    ' ManageTeamsForm LOAD event handler.
    ' Initialize the form, tooltips, help, grids and data tables.
    '
    '   Event Parameters
    '       Sender (Object) = class instance calling this handler
    '       e (EventArgs) = class containing event data
    '

    Private Sub ManageTeamsForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        TeamQTrace.TraceEvent(Reflection.MethodInfo.GetCurrentMethod.Name)

        Me.Text = "Manage Teams"
        Me.Icon = My.Resources.CM_Group
        ToolStripStatusLabel.Text = ""

        ' Keeps the window large enough for the grids and the button panel to stay usable.
        Me.MinimumSize = New Size(505, 325)

        ' Tooltips for the team settings controls.
        m_FormToolTips = New ToolTip
        With m_FormToolTips
            .SetToolTip(LabelAllowHold, "Whether to allow agents to reserve a call to take themselves.")
            .SetToolTip(LabelAllowIdle, "Whether to allow agents to enter Idle status.")
            .SetToolTip(LabelAllowMessage, "Whether to allow agents to direct queued callers to leave a message.")
            .SetToolTip(LabelAllowRedirect, "Whether to allow agents to redirect calls to other teams or external extensions.")
            .SetToolTip(LabelAllowWrapup, "Whether to allow agents to enter Wrapup status at the conclusion of a call.")
            .SetToolTip(LabelBlendCallbacks, "Whether to display callbacks in the Call Queue along with incoming calls.")
            .SetToolTip(LabelCallbackDelay, "Default number of minutes to display as the reschedule period for an incomplete callback in the Make Call Dialog.")
            .SetToolTip(LabelForcedThreshold, "Maximum amount of time in seconds that an agent will remain in Forced status after a failed transfer attempt. A value of 0 indicates an indefinite amount of time is allowed.")
            .SetToolTip(LabelNotifyThreshold, "Number of seconds of hold time after which a queued call is considered overdue, and overdue call notifications are triggered.")
            .SetToolTip(LabelRecordingMode, "Default call recording mode for members of the team. Applicable to team members that are assigned a CallRecMode of Team.")
            .SetToolTip(LabelTransferType, "Default transfer type for transferring calls to external destinations.")
            .SetToolTip(LabelWrapupLimit, "Maximum amount of time in seconds that an agent may remain in Wrapup status. A value of 0 indicates an indefinite amount of time is allowed.")
        End With

        ' F1 help for this form.
        m_FormHelpProvider = New HelpProvider
        With m_FormHelpProvider
            ' The file and topic id must match the ones used by the Help button.
            .HelpNamespace = "TeamQDesktop.chm"
            .SetHelpNavigator(Me, HelpNavigator.TopicId)
            .SetHelpKeyword(Me, "1510")
            .SetShowHelp(Me, True)
        End With

        ' Any failure while building grids or tables is logged, reported to the user, and the form
        ' is closed.
        Try
            m_sqlAssemblyInstalledVersion = prvGetSqlAssemblyVersion()

            prvInitializeTeamMembersGrid()
            prvInitializeTeamsGrid()
            prvSetMembersFilter()
            prvInitializeAgentsDataTable()
            ' The codes table is loaded before the busy codes grid. The grid's RowsAdded handler
            ' and Code autocomplete both look up rows in m_CodesDataTable.
            prvInitializeCodesDataTable()
            prvInitializeBusyCodesGrid()
            prvSetAssignmentsFilter()
            ClientFormGlobals.RaiseDirtyOnCheckBoxClick(DataGridViewTeams, DataGridViewMembers, DataGridViewBusyCodes)

            ' The data set is built only after the three editable tables exist. Only these three
            ' tables count toward HasChanges and HasErrors; the agents and codes lookup tables are
            ' not included. A DataTable can belong to one DataSet only, so none of these tables
            ' may already be in another set.
            m_TeamsFormDataSet = New DataSet
            With m_TeamsFormDataSet.Tables
                .Add(m_TeamsDataTable)
                .Add(m_MembersDataTable)
                .Add(m_CodeAssignmentsDataTable)
            End With

            prvSetButtonStates()
            prvInitializeSettingsControls()

        Catch ex As Exception
            TeamQTrace.TraceError(Reflection.MethodInfo.GetCurrentMethod.Name & " " & ex.Message, -1)

            ' Refresh reads m_TeamsFormDataSet without a Nothing check, and the data set may not
            ' exist after a failed load. Disabling these buttons keeps them from running against a
            ' half-built form.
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
            ' Closing from inside Load raises FormClosing, and the Nothing check there lets it
            ' complete.
            Me.Close()
        End Try

    End Sub

    '
    ' ManageTeamsForm SHOWN event handler.
    ' Allow the Reject button to be used without validating the current cell.
    '
    '   Event Parameters
    '       Sender (Object) = class instance calling this handler
    '       e (EventArgs) = class containing event data
    '

    Private Sub ManageTeamsForm_Shown(sender As Object, e As EventArgs) Handles Me.Shown

        ' With validation off, clicking Reject does not first validate the current cell. An
        ' invalid value therefore cannot block discarding changes. This is set after the form is
        ' shown, once the layout exists.
        TableLayoutPanelDataButtons.CausesValidation = False
        ButtonReject.CausesValidation = False

    End Sub

    '
    ' ManageTeamsForm FORM-RESIZE event handler.
    '
    '   Event Parameters
    '       Sender (Object) = class instance calling this handler
    '       e (EventArgs) = class containing event data
    '

    Private Sub ManageTeamsForm_ResizeEnd(sender As Object, e As EventArgs) Handles Me.ResizeEnd

        TeamQTrace.TraceVerbose(Reflection.MethodInfo.GetCurrentMethod.Name & " Height=" & Me.Height.ToString & " Width=" & Me.Width.ToString)

    End Sub

#End Region

#Region "ButtonsPanel Control Events"

    '
    ' ButtonAccept CLICK Event Handler.
    ' Publish all Insert and Modify changes to the database and refresh the DataGridView Controls.
    '
    '   Event Parameters
    '       Sender (Object) = class instance calling this handler
    '       e (EventArgs) = class containing event data
    '

    Private Sub ButtonAccept_Click(sender As System.Object, e As System.EventArgs) Handles ButtonAccept.Click

        TeamQTrace.TraceVerbose(Reflection.MethodInfo.GetCurrentMethod.Name)

        prvAcceptDataChanges()

    End Sub

    '
    ' ButtonReject CLICK Event Handler
    ' DataViewRow elements can be updated from either the DataGridView controls or the Assignments Action Panel.
    ' Verify these updates with the user and change each DataViewRow state if required.
    '
    '   Event Parameters
    '       Sender (Object) = class instance calling this handler
    '       e (EventArgs) = class containing event data
    '

    Private Sub ButtonReject_Click(sender As System.Object, e As System.EventArgs) Handles ButtonReject.Click

        TeamQTrace.TraceVerbose(Reflection.MethodInfo.GetCurrentMethod.Name)

        prvRejectDataChanges()

    End Sub

    '
    ' ButtonRefresh CLICK Event Handler
    '
    '   Event Parameters
    '       Sender (Object) = class instance calling this handler
    '       e (EventArgs) = class containing event data
    '

    Private Sub ButtonRefresh_Click(sender As Object, e As EventArgs) Handles ButtonRefresh.Click

        TeamQTrace.TraceVerbose(Reflection.MethodInfo.GetCurrentMethod.Name)

        ' With changes pending, Yes saves and No rejects. Any other answer leaves both the data
        ' and the grids as they are.
        If m_TeamsFormDataSet.HasChanges Then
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
                ' These results are deliberately ignored, leaving the pending changes untouched.
                Case DialogResult.Abort, DialogResult.Cancel, DialogResult.Ignore, DialogResult.Retry

            End Select

        Else
            prvRefreshGrids()
        End If

    End Sub

    '
    ' ButtonClose CLICK Event Handler
    '
    '   Event Parameters
    '       Sender (Object) = class instance calling this handler
    '       e (EventArgs) = class containing event data
    '

    Private Sub ButtonClose_Click(sender As System.Object, e As System.EventArgs) Handles ButtonClose.Click

        TeamQTrace.TraceVerbose(Reflection.MethodInfo.GetCurrentMethod.Name)

        ' Closing goes through FormClosing, which prompts about any unsaved or invalid changes.
        Me.Close()

    End Sub

    '
    ' ButtonHelp CLICK event handler.
    ' Display help for this procedure.
    '
    '   Event Parameters
    '       Sender (Object) = class instance calling this handler
    '       e (EventArgs) = class containing event data
    '

    Private Sub ButtonHelp_Click(sender As Object, e As EventArgs) Handles ButtonHelp.Click

        ' The file and topic id must match the F1 HelpProvider set up in Load.
        Help.ShowHelp(Me, "TeamQDesktop.chm", HelpNavigator.TopicId, "1510")

    End Sub

#End Region

#Region "DataGridViewBusyCodes Control Events"

    '
    ' DataGridViewBusyCodes CELLCLICK Event Handler.
    ' Set edit mode and input focus when clicking within a DataGridView field.
    '
    '   Event Parameters
    '       Sender (Object) = class instance calling this handler
    '       e (DataGridViewCellEventArgs) = class containing event data
    '

    Private Sub DataGridViewBusyCodes_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridViewBusyCodes.CellClick

        With DataGridViewBusyCodes

            ' Column index -1 is the row header. A header click switches back to keystroke/F2
            ' editing and commits any open edit, so selecting a whole row does not open an editor.
            ' A click in a cell switches to EditOnEnter and starts editing with the text selected.
            ' The mode is changed only when it differs.
            If e.ColumnIndex = -1 Then
                .EditMode = DataGridViewEditMode.EditOnKeystrokeOrF2
                .EndEdit()
            ElseIf .EditMode <> DataGridViewEditMode.EditOnEnter Then
                .EditMode = DataGridViewEditMode.EditOnEnter
                .BeginEdit(True)
            End If

        End With

    End Sub


    '
    ' DataGridViewBusyCodes CELLVALUECHANGED Event Handler
    ' Set changed content into the CurrencyManager.
    '
    '   Event Parameters
    '       Sender (Object) = class instance calling this handler
    '       e (DataGridViewCellEventArgs) = class containing event data
    '

    Private Sub DataGridViewBusyCodes_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridViewBusyCodes.CellValueChanged

        TeamQTrace.TraceDebug(Reflection.MethodInfo.GetCurrentMethod.Name & " Row=" & e.RowIndex.ToString & ", Col=" & e.ColumnIndex.ToString & ", Value=" & Convert.ToString(DataGridViewBusyCodes.Rows(e.RowIndex).Cells(e.ColumnIndex).Value))

        ' Committing here writes each cell change to the underlying DataRow at once, instead of
        ' when the row is left. HasChanges and the button states then reflect the edit
        ' immediately.
        m_CodeAssignmentsBindingSource.EndEdit()
        ' Mono's binding source raises no CurrentItemChanged for an edit made in the grid, so the
        ' buttons are worked out here too.
        prvSetButtonStates()

    End Sub

    '
    ' DataGridViewBusyCodes CURRENTCELLDIRTYSTATECHANGED Event Handler.
    '
    '   Event Parameters
    '       Sender (Object) = class instance calling this handler
    '       e (EventArgs) = class containing event data
    '

    Private Sub DataGridViewBusyCodes_CurrentCellDirtyStateChanged(sender As Object, e As EventArgs) Handles DataGridViewBusyCodes.CurrentCellDirtyStateChanged

        TeamQTrace.TraceVerbose(Reflection.MethodInfo.GetCurrentMethod.Name & " Dirty=" & DataGridViewBusyCodes.IsCurrentCellDirty.ToString)

        ' A dirty cell has not been committed to the DataRow yet, so Accept and Reject are enabled
        ' directly. When the cell becomes clean again, the states are recomputed from the data.
        If DataGridViewBusyCodes.IsCurrentCellDirty Then
            prvEnableAcceptRejectButtons()
        Else
            prvSetButtonStates()
        End If

    End Sub

    '
    ' DataGridViewBusyCodes DATAERROR Event Handler
    ' Display a verbose error message to the user (intended to catch casting/parsing errors).
    '
    '   Event Parameters
    '       Sender (Object) = class instance calling this handler
    '       e (DataGridViewDataErrorEventArgs) = class containing event data
    '

    Private Sub DataGridViewBusyCodes_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles DataGridViewBusyCodes.DataError

        TeamQTrace.TraceEvent(Reflection.MethodInfo.GetCurrentMethod.Name & " Error=" & e.Exception.Message)

        MessageBox.Show(e.Exception.Message & vbCrLf &
                        " (Col " & e.ColumnIndex.ToString & ", Row " & e.RowIndex.ToString & ")",
                        "Data Error",
                        MessageBoxButtons.OK,
                        MessageBoxIcon.Exclamation)

        ' The default DataError dialog is replaced by this message. Cancelling the edit restores
        ' the cell's previous value, so the grid does not stay stuck on a value it cannot convert.
        If DataGridViewBusyCodes.IsCurrentCellInEditMode Then
            DataGridViewBusyCodes.CancelEdit()
        End If

    End Sub

    '
    ' DataGridViewBusyCodes EDITINGCONTROLSHOWING Event Handler
    ' Deny "illegal keystrokes in numeric TextBoxes by DataViewGridCell type
    ' Define AutoComplete Collections for DataViewGridCell types that are used repeatedly across the grid
    '
    '   Event Parameters
    '       Sender (Object) = class instance calling this handler
    '       e (DataGridViewEditingControlShowingEventArgs) = class containing event data
    '

    Private Sub DataGridViewBusyCodes_EditingControlShowing(sender As Object, e As DataGridViewEditingControlShowingEventArgs) Handles DataGridViewBusyCodes.EditingControlShowing

        TeamQTrace.TraceVerbose(Reflection.MethodInfo.GetCurrentMethod.Name & " Text=" & e.Control.Text)

        ' Prevent non-numeric input into Numeric TextBox types.
        If TypeOf e.Control Is TextBox Then
            ' The grid reuses one editing TextBox for every text cell, so the numeric key filter
            ' is detached first. Without this, handlers would stack up on each edit and the filter
            ' would carry over into columns that accept any text. Removing a handler that is not
            ' attached does nothing.
            RemoveHandler DirectCast(e.Control, TextBox).KeyDown, AddressOf prvNumericTextBoxKeyDownHandler
            Select Case DataGridViewBusyCodes.CurrentCell.OwningColumn.Name
                Case "Code"
                    AddHandler DirectCast(e.Control, TextBox).KeyDown, AddressOf prvNumericTextBoxKeyDownHandler

                    ' Create a Textbox type AutoCompleteStringCollection of Codes not yet assigned to Members of the current Team.
                    Dim AutoCompleteCollection As New AutoCompleteStringCollection
                    Dim dr As DataRow
                    Dim sCode As String

                    For Each dr In m_CodesDataTable.Rows
                        ' Column 1 of the codes table is used as the code text for the suggestion
                        ' list.
                        sCode = dr(1).ToString
                        ' Find searches the binding source's current list and returns -1 when no
                        ' row matches. Only codes missing from that list are offered as
                        ' suggestions. For example, if codes 10, 11 and 12 exist and 11 is already
                        ' listed, the suggestions are 10 and 12.
                        If m_CodeAssignmentsBindingSource.Find("Code", sCode) = -1 Then
                            AutoCompleteCollection.Add(sCode)
                        End If
                    Next

                    ' Assign the AutoCompleteStringCollection to this Textbox type Control.
                    With DirectCast(e.Control, TextBox)
                        .AutoCompleteMode = AutoCompleteMode.Suggest
                        .AutoCompleteSource = AutoCompleteSource.CustomSource
                        .AutoCompleteCustomSource = AutoCompleteCollection
                    End With

            End Select
        End If

    End Sub

    '
    ' DataGridViewBusyCodes KEYUP Event Handler
    ' Escape key aborts input and restores the control to a non-edit state.
    '
    '   Event Parameters
    '       Sender (Object) = class instance calling this handler
    '       e (KeyEventArgs) = class containing event data
    '

    Private Sub DataGridViewBusyCodes_KeyUp(sender As Object, e As KeyEventArgs) Handles DataGridViewBusyCodes.KeyUp

        TeamQTrace.TraceVerbose(Reflection.MethodInfo.GetCurrentMethod.Name & " " & e.KeyCode.ToString)

        ' Escape cancels the cell edit and may clear the dirty state, so the button states are
        ' recalculated.
        If e.KeyCode = Keys.Escape Then
            prvSetButtonStates()
        End If

    End Sub

    '
    ' DataGridViewBusyCodes ROWSADDED Event Handler.
    ' Customize display properties of the added cell, based on the DataViewRow data content.
    '
    '   Event Parameters
    '       Sender (Object) = class instance calling this handler
    '       e (DataGridViewRowsAddedEventArgs) = class containing event data
    '

    Private Sub DataGridViewBusyCodes_RowsAdded(sender As Object, e As DataGridViewRowsAddedEventArgs)

        TeamQTrace.TraceEvent(Reflection.MethodInfo.GetCurrentMethod.Name & " Rows=" & e.RowCount)

        '
        ' Conditionally set grid Rows and Columns to display as "Disabled", based on existing permissions or records.
        '

        For rowIndex As Integer = e.RowIndex To e.RowIndex + e.RowCount - 1
            With DataGridViewBusyCodes
                ' Rows whose Code is still empty, such as the new-row placeholder, get no styling
                ' because there is nothing to look up.
                If .Rows(rowIndex).Cells("Code").Value IsNot Nothing AndAlso Not IsDBNull(.Rows(rowIndex).Cells("Code").Value) Then

                    ' The value goes into the filter unquoted, so it is compared as a number; a
                    ' Code of 42 gives the filter "Code=42". The numeric key filter on the Code
                    ' column keeps typed codes to digits.
                    Dim drFilteredCodes As DataRow() = m_CodesDataTable.Select("Code=" & .Rows(rowIndex).Cells("Code").Value.ToString)

                    ' A code that is not found in the codes table leaves the cell style unchanged.
                    If drFilteredCodes.Count > 0 Then
                        If CBool(drFilteredCodes(0)("Enabled")) Then
                            ' Enabled codes get the default colours and an empty tooltip set
                            ' explicitly. This clears any disabled highlight the cell already had.
                            .Rows(rowIndex).Cells("Enabled").Style.BackColor = .DefaultCellStyle.BackColor
                            .Rows(rowIndex).Cells("Enabled").Style.SelectionBackColor = .DefaultCellStyle.SelectionBackColor
                            .Rows(rowIndex).Cells("Enabled").ToolTipText = ""
                        Else
                            .Rows(rowIndex).Cells("Enabled").Style.BackColor = Color.FromKnownColor(KnownColor.Info)
                            .Rows(rowIndex).Cells("Enabled").Style.SelectionBackColor = Color.Yellow
                            .Rows(rowIndex).Cells("Enabled").ToolTipText = "Busy Code is Disabled"
                        End If
                    End If

                End If
            End With

        Next

    End Sub

#End Region

#Region "DataGridViewMembers Control Events"

    '
    ' DataGridViewMembers CELLCLICK Event Handler.
    ' Set edit mode and input focus when clicking within a DataGridView field.
    '
    '   Event Parameters
    '       Sender (Object) = class instance calling this handler
    '       e (DataGridViewCellEventArgs) = class containing event data
    '

    Private Sub DataGridViewMembers_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridViewMembers.CellClick

        With DataGridViewMembers

            ' Column index -1 is the row header. A header click drops back to keystroke/F2 editing
            ' and ends the edit, while a cell click starts editing at once with its text selected.
            If e.ColumnIndex = -1 Then
                .EditMode = DataGridViewEditMode.EditOnKeystrokeOrF2
                .EndEdit()
            ElseIf .EditMode <> DataGridViewEditMode.EditOnEnter Then
                .EditMode = DataGridViewEditMode.EditOnEnter
                .BeginEdit(True)
            End If

        End With

    End Sub

    '
    ' DataGridViewMembers CELLVALUECHANGED Event Handler
    '
    '   Event Parameters
    '       Sender (Object) = class instance calling this handler
    '       e (DataGridViewCellEventArgs) = class containing event data
    '

    Private Sub DataGridViewMembers_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridViewMembers.CellValueChanged

        TeamQTrace.TraceDebug(Reflection.MethodInfo.GetCurrentMethod.Name & " Row=" & e.RowIndex.ToString & ", Col=" & e.ColumnIndex.ToString & ", Value=" & Convert.ToString(DataGridViewMembers.Rows(e.RowIndex).Cells(e.ColumnIndex).Value))

        ' Committing here writes each cell change to the underlying DataRow at once, so HasChanges
        ' is already true before the user leaves the row.
        m_MembersBindingSource.EndEdit()
        ' Mono's binding source raises no CurrentItemChanged for an edit made in the grid, so the
        ' buttons are worked out here too.
        prvSetButtonStates()

    End Sub

    '
    ' DataGridViewMembers CURRENTCELLDIRTYSTATECHANGED Event Handler.
    '
    '   Event Parameters
    '       Sender (Object) = class instance calling this handler
    '       e (EventArgs) = class containing event data
    '

    Private Sub DataGridViewMembers_CurrentCellDirtyStateChanged(sender As Object, e As EventArgs) Handles DataGridViewMembers.CurrentCellDirtyStateChanged

        TeamQTrace.TraceVerbose(Reflection.MethodInfo.GetCurrentMethod.Name & " Dirty=" & DataGridViewMembers.IsCurrentCellDirty.ToString)

        If DataGridViewMembers.IsCurrentCellDirty Then
            prvEnableAcceptRejectButtons()
        Else
            prvSetButtonStates()
        End If

    End Sub

    '
    ' DataGridViewMembers DATAERROR Event Handler
    ' Display a verbose error message to the user (intended to catch casting/parsing errors).
    '
    '   Event Parameters
    '       Sender (Object) = class instance calling this handler
    '       e (DataGridViewDataErrorEventArgs) = class containing event data
    '

    Private Sub DataGridViewMembers_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles DataGridViewMembers.DataError

        TeamQTrace.TraceEvent(Reflection.MethodInfo.GetCurrentMethod.Name & " Error=" & e.Exception.Message)

        If Not ClientFormGlobals.StoreComboCellChoice(DataGridViewMembers, e) Then
            MessageBox.Show(e.Exception.Message & vbCrLf &
                            " (Col " & e.ColumnIndex.ToString & ", Row " & e.RowIndex.ToString & ")",
                            "Data Error",
                            MessageBoxButtons.OK,
                            MessageBoxIcon.Exclamation)
        End If

        ' Cancelling the edit restores the previous value after the error message, so the grid is
        ' not left holding an unconvertible entry.
        If DataGridViewMembers.IsCurrentCellInEditMode Then
            DataGridViewMembers.CancelEdit()
        End If

    End Sub

    '
    ' DataGridViewMembers EDITINGCONTROLSHOWING Event Handler
    ' Deny "illegal keystrokes in numeric TextBoxes by DataViewGridCell type
    ' Define AutoComplete Collections for DataViewGridCell types that are used repeatedly across the grid
    '
    '   Event Parameters
    '       Sender (Object) = class instance calling this handler
    '       e (DataGridViewEditingControlShowingEventArgs) = class containing event data
    '

    Private Sub DataGridViewMembers_EditingControlShowing(sender As Object, e As DataGridViewEditingControlShowingEventArgs) Handles DataGridViewMembers.EditingControlShowing

        TeamQTrace.TraceVerbose(Reflection.MethodInfo.GetCurrentMethod.Name & " Text=" & e.Control.Text)

        ' Prevent non-numeric input into Numeric TextBox types.
        If TypeOf e.Control Is TextBox Then
            ' The grid reuses one editing TextBox for every text cell, so the numeric key filter
            ' is detached first and attached again only for the AgentID column. Otherwise handlers
            ' would pile up and the filter would leak into other columns.
            RemoveHandler DirectCast(e.Control, TextBox).KeyDown, AddressOf prvNumericTextBoxKeyDownHandler
            Select Case DataGridViewMembers.CurrentCell.OwningColumn.Name
                Case "AgentID"
                    AddHandler DirectCast(e.Control, TextBox).KeyDown, AddressOf prvNumericTextBoxKeyDownHandler

                    ' Create a Textbox type AutoCompleteStringCollection of AgentIDs not yet assigned to Members of the current Team.
                    Dim AutoCompleteCollection As New AutoCompleteStringCollection
                    Dim dr As DataRow
                    Dim sAgentID As String

                    For Each dr In m_AgentsDataTable.Rows
                        ' Column 1 of the agents table is used as the AgentID text for the
                        ' suggestion list.
                        sAgentID = dr(1).ToString
                        ' Find returns -1 when no row in the binding source's current list has
                        ' this AgentID, so agents already listed are left out of the suggestions.
                        If m_MembersBindingSource.Find("AgentID", sAgentID) = -1 Then
                            AutoCompleteCollection.Add(sAgentID)
                        End If
                    Next

                    ' Assign the AutoCompleteStringCollection to this Textbox type Control.
                    With DirectCast(e.Control, TextBox)
                        .AutoCompleteMode = AutoCompleteMode.Suggest
                        .AutoCompleteSource = AutoCompleteSource.CustomSource
                        .AutoCompleteCustomSource = AutoCompleteCollection
                    End With

            End Select
        End If

    End Sub

    '
    ' DataGridViewMembers KEYUP Event Handler
    ' Escape key aborts input and restores the control to a non-edit state.
    '
    '   Event Parameters
    '       Sender (Object) = class instance calling this handler
    '       e (KeyEventArgs) = class containing event data
    '

    Private Sub DataGridViewMembers_KeyUp(sender As Object, e As KeyEventArgs) Handles DataGridViewMembers.KeyUp

        TeamQTrace.TraceVerbose(Reflection.MethodInfo.GetCurrentMethod.Name & " " & e.KeyCode.ToString)

        ' Escape cancels the cell edit and may clear the dirty state, so the button states are
        ' recalculated.
        If e.KeyCode = Keys.Escape Then
            prvSetButtonStates()
        End If

    End Sub

#End Region

#Region "DataGridViewTeams Control Events"

    '
    ' DataGridViewTeams CELLCLICK Event Handler.
    ' Set edit mode and input focus when clicking within a DataGridView field.
    '
    '   Event Parameters
    '       Sender (Object) = class instance calling this handler
    '       e (DataGridViewCellEventArgs) = class containing event data
    '

    Private Sub DataGridViewTeams_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridViewTeams.CellClick

        With DataGridViewTeams
            ' Column index -1 is the row header. A header click drops back to keystroke/F2 editing
            ' and ends the edit, while a cell click starts editing at once with its text selected.
            If e.ColumnIndex = -1 Then
                .EditMode = DataGridViewEditMode.EditOnKeystrokeOrF2
                .EndEdit()
            ElseIf .EditMode <> DataGridViewEditMode.EditOnEnter Then
                .EditMode = DataGridViewEditMode.EditOnEnter
                .BeginEdit(True)
            End If
        End With

    End Sub

    '
    ' DataGridViewTeams CELLVALUECHANGED Event Handler
    ' Set changed content into the CurrencyManager.
    '
    '   Event Parameters
    '       Sender (Object) = class instance calling this handler
    '       e (DataGridViewCellEventArgs) = class containing event data
    '

    Private Sub DataGridViewTeams_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridViewTeams.CellValueChanged

        TeamQTrace.TraceDebug(Reflection.MethodInfo.GetCurrentMethod.Name & " Row=" & e.RowIndex.ToString & ", Col=" & e.ColumnIndex.ToString & ", Value=" & DataGridViewTeams.Rows(e.RowIndex).Cells(e.ColumnIndex).Value.ToString)

        ' Committing here writes each cell change to the underlying DataRow at once, so HasChanges
        ' is already true before the user leaves the row.
        m_TeamsBindingSource.EndEdit()
        ' Mono's binding source raises no CurrentItemChanged for an edit made in the grid, so the
        ' buttons are worked out here too.
        prvSetButtonStates()

    End Sub

    '
    ' DataGridViewTeams CURRENTCELLDIRTYSTATECHANGED Event Handler.
    '
    '   Event Parameters
    '       Sender (Object) = class instance calling this handler
    '       e (EventArgs) = class containing event data
    '

    Private Sub DataGridViewTeams_CurrentCellDirtyStateChanged(sender As Object, e As EventArgs) Handles DataGridViewTeams.CurrentCellDirtyStateChanged

        TeamQTrace.TraceVerbose(Reflection.MethodInfo.GetCurrentMethod.Name & " Dirty=" & DataGridViewTeams.IsCurrentCellDirty.ToString)

        If DataGridViewTeams.IsCurrentCellDirty Then
            prvEnableAcceptRejectButtons()
        Else
            prvSetButtonStates()
        End If
    End Sub

    '
    ' DataGridViewTeams DATAERROR Event Handler
    ' Display a verbose error message to the user (intended to catch casting/parsing errors).
    '
    '   Event Parameters
    '       Sender (Object) = class instance calling this handler
    '       e (DataGridViewDataErrorEventArgs) = class containing event data
    '

    Private Sub DataGridViewTeams_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles DataGridViewTeams.DataError

        TeamQTrace.TraceEvent(Reflection.MethodInfo.GetCurrentMethod.Name & " Error=" & e.Exception.Message)

        If Not ClientFormGlobals.StoreComboCellChoice(DataGridViewTeams, e) Then
            MessageBox.Show(e.Exception.Message & vbCrLf &
                            " (Col " & e.ColumnIndex.ToString & ", Row " & e.RowIndex.ToString & ")",
                            "Data Error",
                            MessageBoxButtons.OK,
                            MessageBoxIcon.Exclamation)
        End If

        ' Cancelling the edit restores the previous value after the error message, so the grid is
        ' not left holding an unconvertible entry.
        If DataGridViewTeams.IsCurrentCellInEditMode Then
            DataGridViewTeams.CancelEdit()
        End If

    End Sub

#End Region

End Class
