' This partial MainForm code reads the current call row from whichever of the Calls or Callbacks
' grids is on screen, and turns the agent's status plus that row's status, type, team and
' permission flags into enabled and checked states on the menu items.
' prvSetToolStripButtonsFromMenuItems reads only menu item flags and m_Agent.Status, so the
' toolstrip reflects whatever prvSetMenuItemStates last set. The remaining methods check whether
' connection settings are complete, tear down the session on a forced sign-out, and run the
' callback dialog. They record the dialog's outcome through m_objDB and share m_Agent,
' m_NotifyList and m_LineJoinSupport with the rest of the form.
Option Explicit On

Imports TeamQDesktop.ClientFormGlobals
Imports BELNETIA.TeamQClient
Imports System.Data.SqlClient
Imports System.Reflection
Imports CXWebServices
Imports System.Net.Http

Partial Public Class MainForm
    Inherits Form

    ''' <summary>
    ''' Looks only at the grid on the active tab and uses the row of the current cell, which need
    ''' not be a selected row; OutIsRowSelected reports whether it is. When there is no current cell
    ''' or another tab is active, the result is -1 and OutIsRowSelected is not written, so the
    ''' caller's prior value is kept.
    ''' </summary>
    Private Function prvGetSelectedCallID(ByRef OutIsRowSelected As Boolean) As Integer

        ' -1 is the "nothing selected" result, since real CallIDs are read from the grid.
        Dim CallID As Integer = -1

        If TabControl.SelectedTab Is TabPageCalls Then

            If DataGridViewCalls.CurrentCell IsNot Nothing Then

                With DataGridViewCalls
                    ' Convert.ToInt32 returns 0 for Nothing but raises InvalidCastException for a
                    ' DBNull cell value.
                    CallID = Convert.ToInt32(.Rows(.CurrentCell.RowIndex).Cells("CallID").Value)
                    OutIsRowSelected = .Rows(.CurrentCell.RowIndex).Selected
                End With

            End If

        ElseIf TabControl.SelectedTab Is TabPageCallbacks Then

            If DataGridViewCallbacks.CurrentCell IsNot Nothing Then

                With DataGridViewCallbacks
                    CallID = Convert.ToInt32(.Rows(.CurrentCell.RowIndex).Cells("CallID").Value)
                    OutIsRowSelected = .Rows(.CurrentCell.RowIndex).Selected
                End With

            End If

        End If

        Return CallID

    End Function

    ''' <summary>
    ''' Same tab logic as prvGetSelectedCallID, but keyed on CurrentRow rather than CurrentCell.
    ''' </summary>
    Private Function prvGetSelectedCallStatus() As TeamQCallStatus

        ' The enum cast accepts any integer, so -1 is a marker for "no row" that callers must
        ' compare against explicitly.
        Dim CallStatus As TeamQCallStatus = CType(-1, TeamQCallStatus)

        If TabControl.SelectedTab Is TabPageCalls Then

            If DataGridViewCalls.CurrentRow IsNot Nothing Then
                CallStatus = CType(Convert.ToInt32(DataGridViewCalls.CurrentRow.Cells("Status").Value), TeamQCallStatus)
            End If

        ElseIf TabControl.SelectedTab Is TabPageCallbacks Then

            If DataGridViewCallbacks.CurrentRow IsNot Nothing Then
                CallStatus = CType(Convert.ToInt32(DataGridViewCallbacks.CurrentRow.Cells("Status").Value), TeamQCallStatus)
            End If

        End If

        Return CallStatus

    End Function

    Private Function prvGetSelectedCallType() As TeamQCallType

        TeamQTrace.TraceVerbose(MethodInfo.GetCurrentMethod.Name)
        ' Nothing here is the enum's zero value, so "no row" cannot be told apart from a row whose
        ' CallType is 0.
        Dim CallType As TeamQCallType = Nothing

        If TabControl.SelectedTab Is TabPageCalls Then

            If DataGridViewCalls.CurrentRow IsNot Nothing Then
                CallType = CType(Convert.ToInt32(DataGridViewCalls.CurrentRow.Cells("CallType").Value), TeamQCallType)
            End If

        ElseIf TabControl.SelectedTab Is TabPageCallbacks Then

            If DataGridViewCallbacks.CurrentRow IsNot Nothing Then
                CallType = CType(Convert.ToInt32(DataGridViewCallbacks.CurrentRow.Cells("CallType").Value), TeamQCallType)
            End If

        End If

        Return CallType

    End Function

    Private Sub prvSetToolStripButtonsFromMenuItems()
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        ''
        ''' <summary>
        ''' Modifies the status and display text on certain toolstrip buttons
        ''' based on the associated menu item.
        ''' </summary>
        ''
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''

        If FileLogonToolStripMenuItem.Enabled Then
            ' Logon has priority: when the logon menu item is enabled, the button always offers
            ' logon, and its text reuses the image key constant.
            With ToolStripButtonLogon
                .Enabled = True
                .ImageKey = IMAGE_KEY_LOGON
                .Text = IMAGE_KEY_LOGON
            End With
        ElseIf FileLogoffToolStripMenuItem.Enabled Then
            With ToolStripButtonLogon
                ' The button stays enabled for logoff unless the agent's status is SignedOut.
                Dim AgentIsNotLoggedOn As Boolean = m_Agent.Status = TeamQAgentStatus.SignedOut OrElse m_Agent.Status = TeamQAgentStatus.SignedOut
                .Enabled = Not AgentIsNotLoggedOn

                .ImageKey = IMAGE_KEY_LOGOFF
                .Text = IMAGE_KEY_LOGOFF
            End With
        Else
            With ToolStripButtonLogon
                .Enabled = False
            End With
        End If

        If StatusBusyToolStripMenuItem.Enabled Then
            ' The make-busy drop-down and its separator are shown and hidden together, following
            ' the busy menu item.
            With ToolStripDropDownButtonMakeBusy
                .Enabled = True
                .Visible = True
            End With
            With ToolStripSeparator2
                .Enabled = True
                .Visible = True
            End With
            ' The checked busy item means the agent is already busy, so the image switches from
            ' "make busy" to "agent busy".
            If StatusBusyToolStripMenuItem.Checked = True Then
                With ToolStripDropDownButtonMakeBusy
                    .ImageKey = IMAGE_KEY_AGENT_BUSY
                End With
            Else
                With ToolStripDropDownButtonMakeBusy
                    .ImageKey = IMAGE_KEY_MAKE_BUSY
                End With
            End If
        Else
            With ToolStripDropDownButtonMakeBusy
                .Enabled = False
                .Visible = False
            End With
            With ToolStripSeparator2
                .Enabled = False
                .Visible = False
            End With
        End If


        ' One button serves as Resume, Next Call, Pause, Hang Up or Exit, chosen by the first
        ' matching branch. For example, busy unchecked, pause and next call disabled, and hang-up
        ' enabled gives an enabled Hang Up button.
        If StatusBusyToolStripMenuItem.Enabled AndAlso StatusBusyToolStripMenuItem.Checked = True Then
            If StatusPauseToolStripMenuItem.Enabled Then
                ' A busy agent who may pause sees Resume; otherwise the button offers Next Call.
                With ToolStripButtonNextCall
                    .Enabled = True
                    .ImageKey = IMAGE_KEY_RESUME
                    .Text = IMAGE_KEY_RESUME
                End With
            Else
                With ToolStripButtonNextCall
                    .Enabled = True
                    .ImageKey = IMAGE_KEY_NEXT_CALL
                    .Text = IMAGE_KEY_NEXT_CALL
                End With
            End If
        ElseIf StatusPauseToolStripMenuItem.Enabled Then
            ' With pause available, agents in Unknown, WrapUp or Idle are offered Resume, and any
            ' other status is offered Pause.
            If (m_Agent.Status = TeamQAgentStatus.Unknown OrElse m_Agent.Status = TeamQAgentStatus.WrapUp OrElse m_Agent.Status = TeamQAgentStatus.Idle) Then
                With ToolStripButtonNextCall
                    .Enabled = True
                    .ImageKey = IMAGE_KEY_RESUME
                    .Text = IMAGE_KEY_RESUME
                End With
            Else
                With ToolStripButtonNextCall
                    .Enabled = True
                    .ImageKey = IMAGE_KEY_PAUSE
                    .Text = IMAGE_KEY_PAUSE
                End With
            End If
        ElseIf StatusNextCallToolStripMenuItem.Enabled Then
            With ToolStripButtonNextCall
                .Enabled = True
                .ImageKey = IMAGE_KEY_NEXT_CALL
                .Text = IMAGE_KEY_NEXT_CALL
            End With
        ElseIf CallHangUpToolStripMenuItem.Enabled Then
            With ToolStripButtonNextCall
                .Enabled = True
                .ImageKey = IMAGE_KEY_HANGUP
                .Text = IMAGE_KEY_HANGUP
            End With
        ElseIf Not CallHangUpToolStripMenuItem.Enabled AndAlso m_Agent.Status = TeamQAgentStatus.Connected Then
            ' A connected agent whose hang-up item is disabled still sees the hang-up image, but
            ' the button is disabled.
            With ToolStripButtonNextCall
                .Enabled = False
                .ImageKey = IMAGE_KEY_HANGUP
                .Text = IMAGE_KEY_HANGUP
            End With
        Else
            With ToolStripButtonNextCall
                ' Fallback Exit button, enabled unless the agent's status is SignedOut.
                Dim AgentIsNotLoggedOn As Boolean = m_Agent.Status = TeamQAgentStatus.SignedOut OrElse m_Agent.Status = TeamQAgentStatus.SignedOut
                .Enabled = Not AgentIsNotLoggedOn
                .ImageKey = IMAGE_KEY_EXIT
                .Text = IMAGE_KEY_EXIT
            End With
        End If

        If CallHoldToolStripMenuItem.Enabled Then
            ' The hold item's checked state means the call is held, so the button offers Release;
            ' when unchecked it offers Hold.
            If CallHoldToolStripMenuItem.Checked = True Then
                With ToolStripButtonHold
                    .Enabled = True
                    .ImageKey = IMAGE_KEY_RELEASE
                    .Text = IMAGE_KEY_RELEASE
                End With
            Else
                With ToolStripButtonHold
                    .Enabled = True
                    .ImageKey = IMAGE_KEY_HOLD
                    .Text = IMAGE_KEY_HOLD
                End With
            End If
        Else
            ' When hold is not allowed, the button is reset to the Hold image so it never shows a
            ' stale Release.
            With ToolStripButtonHold
                .Enabled = False
                .ImageKey = IMAGE_KEY_HOLD
                .Text = IMAGE_KEY_HOLD
            End With
        End If

        ' Text is copied too, so the "Make Call" label set for Developer calls in
        ' prvSetMenuItemStates also appears on this button.
        With ToolStripButtonTakeCall
            .Enabled = CallTakeCallToolStripMenuItem.Enabled
            .Text = CallTakeCallToolStripMenuItem.Text
        End With
        ToolStripButtonMessage.Enabled = CallMessageToolStripMenuItem.Enabled
        ToolStripButtonRedirect.Enabled = CallRedirectToolStripMenuItem.Enabled
    End Sub

    ''' <summary>
    ''' Resets every menu item through prvInitializeMenuItems, then decides whether the selected row
    ''' is a call this agent may act on (AvailableCallSelected). It reads that row's AllowMessage,
    ''' AllowHold and AllowRedirect flags, then sets item states from AgentStatus. Without a
    ''' selected row, status and type stay -1 and TeamID stays empty, and the supervisor check runs
    ''' against that empty TeamID.
    ''' </summary>
    Private Sub prvSetMenuItemStates(ByVal AgentStatus As TeamQAgentStatus)

        Dim CurrentRow As DataGridViewRow = prvGetSelectedVisibleCallGridRow()
        Dim CallstatusObject As TeamQCallStatus = CType(-1, TeamQCallStatus)
        Dim CallType As TeamQCallType = CType(-1, TeamQCallType)

        '' Initialize TeamID variable - used to check supervisor status
        Dim TeamID As String = String.Empty

        'Get the selected call line from the current grid
        If CurrentRow IsNot Nothing Then
            ' Status and type are read from the same row, so an OnHold status below guarantees
            ' CurrentRow is not Nothing.
            CallstatusObject = CType(Convert.ToInt32(CurrentRow.Cells("Status").Value), TeamQCallStatus)
            CallType = CType(Convert.ToInt32(CurrentRow.Cells("CallType").Value), TeamQCallType)
            TeamID = CurrentRow.Cells("TeamID").Value.ToString
        End If

        'Merely trace the current state before we make changes
        TeamQTrace.TraceVerbose(MethodInfo.GetCurrentMethod.Name & " AgentStatus=" & AgentStatus.ToString & " SelectedCallStatus=" & CallstatusObject.ToString & " SelectedCallType=" & CallType.ToString)
        'Initialize all agent menu items
        prvInitializeMenuItems(AgentStatus <> TeamQAgentStatus.Unknown)

        Dim CallAllowsMessage As Boolean = False
        Dim CallAllowsHold As Boolean = False
        Dim CallAllowsRedirect As Boolean = False
        Dim IsSupervisor As Boolean = prvIsAgentSupervisorForTeam(TeamID)
        Dim AvailableCallSelected As Boolean

        'Setting initial menu states based on call status
        Select Case CallstatusObject
            ' A waiting call is always available and is shown unheld.
            Case TeamQCallStatus.Waiting
                'Setting hold status
                CallHoldToolStripMenuItem.Checked = False
                AvailableCallSelected = True
            ' A held call is available only to the agent it is assigned to. A supervisor of the
            ' team or an administrator sees the hold item checked but cannot take the call.
            Case TeamQCallStatus.OnHold
                'Setting hold menu item state to held
                If CurrentRow.Cells("AssignedAgentID").Value.ToString.Equals(m_Agent.AgentID) Then
                    CallHoldToolStripMenuItem.Checked = True
                    AvailableCallSelected = True
                ElseIf IsSupervisor OrElse m_AgentIsAdministrator Then
                    CallHoldToolStripMenuItem.Checked = True
                End If
            ' Reached when no row is selected, in which case CallType is also -1 and nothing
            ' changes, or when a row's status is -1. A Developer row with that status counts as
            ' available.
            Case -1
                If CallType = TeamQCallType.Developer Then
                    CallHoldToolStripMenuItem.Checked = False
                    AvailableCallSelected = True
                End If
            ' Connected calls are neither available nor holdable.
            Case TeamQCallStatus.Waiting, TeamQCallStatus.Waiting, TeamQCallStatus.Waiting, TeamQCallStatus.Connected
                CallHoldToolStripMenuItem.Checked = False ' do not allow the next call to be held
                AvailableCallSelected = False
            Case Else
                CallHoldToolStripMenuItem.Checked = False
                AvailableCallSelected = False
        End Select

        'This code prevents the admin from being able to take calls when viewing all
        If m_AgentIsAdministrator = True Then
            If AvailableCallSelected = True Then
                If ViewAllTeamsToolStripMenuItem.Checked = True Then
                    'Agent is not a member of this team - selected call is not available
                    Dim Membership As TeamQDesktopData.TeamQDesktopAgent.TeamMembership = Nothing
                    If Not m_Agent.Memberships.TryGetValue(TeamID, Membership) Then
                        AvailableCallSelected = False
                    End If
                End If
            End If
        End If


        ' Developer calls relabel Take Call as "Make Call". They stay available only if the agent
        ' belongs to the row's team and has MakeCalls permission, is a supervisor or is an
        ' administrator. For example, a member without MakeCalls who is neither of the others ends
        ' up with AvailableCallSelected False. This block can only clear the flag, never set it.
        If CallType = TeamQCallType.Developer Then 'show make call option
            With CallTakeCallToolStripMenuItem
                .Text = "Make Call"
            End With
            Dim Membership As TeamQDesktopData.TeamQDesktopAgent.TeamMembership = Nothing
            If Not m_Agent.Memberships.TryGetValue(TeamID, Membership) Then
                AvailableCallSelected = False
            ElseIf Not Membership.MakeCalls AndAlso Not IsSupervisor AndAlso Not m_AgentIsAdministrator Then
                AvailableCallSelected = False
            End If
        End If
        TeamQTrace.TraceVerbose(MethodInfo.GetCurrentMethod.Name & " AvailableCallSelected=" & AvailableCallSelected.ToString)

        ' Each flag has its own Try, so a missing column or a DBNull value (which makes
        ' Convert.ToInt32 throw) leaves only that flag False. The message flag is honoured only
        ' for Incoming calls.
        If AvailableCallSelected Then
            'Check each individual call line for message and hold status
            Try
                If CallType = TeamQCallType.Incoming AndAlso Convert.ToInt32(CurrentRow.Cells("AllowMessage").Value) > 0 Then
                    CallAllowsMessage = True
                End If
            Catch ex As Exception
            End Try
            Try
                If Convert.ToInt32(CurrentRow.Cells("AllowHold").Value) > 0 Then
                    CallAllowsHold = True
                End If
            Catch ex As Exception
            End Try
            Try
                If Convert.ToInt32(CurrentRow.Cells("AllowRedirect").Value) > 0 Then
                    CallAllowsRedirect = True
                End If
            Catch ex As Exception
            End Try
        End If

        'Only the busy status sets the Currentcode
        If AgentStatus <> TeamQAgentStatus.Busy Then
            ' The busy code survives only while the agent stays Busy; any other status clears it.
            m_Agent.CurrentBusyCode = Nothing
        End If

        ' Notes are enabled for any known status, even signed out.
        If AgentStatus <> TeamQAgentStatus.Unknown Then
            CallNotesToolStripMenuItem.Enabled = True
        End If

        'Setting menu states based on agent status e.g. Available
        Select Case AgentStatus
            ' While connected, the agent can hang up, but all status changes and taking another
            ' call are blocked. Hold, message and redirect follow the row's flags.
            Case TeamQAgentStatus.Connected
                StatusNextCallToolStripMenuItem.Enabled = False
                StatusPauseToolStripMenuItem.Enabled = False
                StatusBusyToolStripMenuItem.Enabled = False
                CallHangUpToolStripMenuItem.Enabled = True
                CallHoldToolStripMenuItem.Enabled = CallAllowsHold
                CallMessageToolStripMenuItem.Enabled = CallAllowsMessage
                CallRedirectToolStripMenuItem.Enabled = CallAllowsRedirect
                CallTakeCallToolStripMenuItem.Enabled = False

            ' Next Call needs at least one team membership. Take Call follows
            ' AvailableCallSelected.
            Case TeamQAgentStatus.Waiting
                StatusNextCallToolStripMenuItem.Enabled = m_Agent.Memberships.Count > 0
                StatusPauseToolStripMenuItem.Enabled = False
                StatusBusyToolStripMenuItem.Enabled = m_Agent.AllowBusyStatus
                CallHangUpToolStripMenuItem.Enabled = False
                CallHoldToolStripMenuItem.Enabled = CallAllowsHold
                CallMessageToolStripMenuItem.Enabled = CallAllowsMessage
                CallRedirectToolStripMenuItem.Enabled = CallAllowsRedirect
                CallTakeCallToolStripMenuItem.Enabled = AvailableCallSelected

            ' Idle agents get a pause item labelled "Resume (Idle)" when their sign-in status is
            ' known, but cannot take the selected call. The status bar text turns red.
            Case TeamQAgentStatus.Idle
                StatusNextCallToolStripMenuItem.Enabled = m_Agent.Memberships.Count > 0
                StatusPauseToolStripMenuItem.Enabled = m_Agent.SigninStatus <> TeamQAgentStatus.Unknown
                StatusBusyToolStripMenuItem.Enabled = m_Agent.AllowBusyStatus
                If StatusPauseToolStripMenuItem.Enabled Then
                    StatusPauseToolStripMenuItem.Text = "Resume (Idle)"
                End If
                CallHangUpToolStripMenuItem.Enabled = False
                CallHoldToolStripMenuItem.Enabled = CallAllowsHold
                CallMessageToolStripMenuItem.Enabled = CallAllowsMessage
                CallRedirectToolStripMenuItem.Enabled = CallAllowsRedirect
                CallTakeCallToolStripMenuItem.Enabled = False
                ToolStripStatusLabel.ForeColor = Color.Red

            Case TeamQAgentStatus.Idle
                StatusNextCallToolStripMenuItem.Enabled = m_Agent.SigninStatus <> TeamQAgentStatus.Idle
                StatusPauseToolStripMenuItem.Enabled = m_Agent.SigninStatus = TeamQAgentStatus.Waiting
                StatusBusyToolStripMenuItem.Enabled = m_Agent.AllowBusyStatus
                CallHangUpToolStripMenuItem.Enabled = False
                CallHoldToolStripMenuItem.Enabled = CallAllowsHold
                CallMessageToolStripMenuItem.Enabled = CallAllowsMessage
                CallRedirectToolStripMenuItem.Enabled = CallAllowsRedirect
                CallTakeCallToolStripMenuItem.Enabled = AvailableCallSelected

            ' With an Unknown status, the items keep the states prvInitializeMenuItems gave them.
            ' The status bar turns red only when the database connection exists but is closed.
            Case TeamQAgentStatus.Unknown
                'If DB is closed we have a connection problem
                If m_objDB IsNot Nothing AndAlso m_objDB.Connection.State = ConnectionState.Closed Then
                    ToolStripStatusLabel.ForeColor = Color.Red
                End If

            ' A signed-out agent gets every status and call action disabled.
            Case TeamQAgentStatus.SignedOut, TeamQAgentStatus.SignedOut
                StatusNextCallToolStripMenuItem.Enabled = False
                StatusPauseToolStripMenuItem.Enabled = False
                StatusBusyToolStripMenuItem.Enabled = False
                CallHangUpToolStripMenuItem.Enabled = False
                CallHoldToolStripMenuItem.Enabled = False
                CallMessageToolStripMenuItem.Enabled = False
                CallRedirectToolStripMenuItem.Enabled = False
                CallTakeCallToolStripMenuItem.Enabled = False

            Case TeamQAgentStatus.Unknown
                StatusNextCallToolStripMenuItem.Enabled = False
                StatusPauseToolStripMenuItem.Enabled = m_Agent.SigninStatus = TeamQAgentStatus.Waiting
                StatusBusyToolStripMenuItem.Enabled = m_Agent.AllowBusyStatus
                CallHangUpToolStripMenuItem.Enabled = False
                CallHoldToolStripMenuItem.Enabled = CallAllowsHold
                CallMessageToolStripMenuItem.Enabled = CallAllowsMessage
                CallRedirectToolStripMenuItem.Enabled = CallAllowsRedirect
                CallTakeCallToolStripMenuItem.Enabled = AvailableCallSelected

            Case TeamQAgentStatus.Unknown
                StatusNextCallToolStripMenuItem.Enabled = m_Agent.SigninStatus <> TeamQAgentStatus.Idle
                StatusPauseToolStripMenuItem.Enabled = m_Agent.SigninStatus <> TeamQAgentStatus.Unknown
                StatusBusyToolStripMenuItem.Enabled = m_Agent.AllowBusyStatus
                If StatusPauseToolStripMenuItem.Enabled Then
                    StatusPauseToolStripMenuItem.Text = "Resume (Idle)"
                End If
                CallHangUpToolStripMenuItem.Enabled = False
                CallHoldToolStripMenuItem.Enabled = CallAllowsHold
                CallMessageToolStripMenuItem.Enabled = CallAllowsMessage
                CallRedirectToolStripMenuItem.Enabled = CallAllowsRedirect
                CallTakeCallToolStripMenuItem.Enabled = AvailableCallSelected
                ToolStripStatusLabel.ForeColor = Color.Red

            ' Busy and WrapUp block all call actions. The busy item is checked only for Busy, so
            ' WrapUp shows it unchecked.
            Case TeamQAgentStatus.Busy, TeamQAgentStatus.WrapUp
                StatusNextCallToolStripMenuItem.Enabled = m_Agent.SigninStatus <> TeamQAgentStatus.Idle
                StatusPauseToolStripMenuItem.Enabled = m_Agent.SigninStatus <> TeamQAgentStatus.Unknown
                StatusBusyToolStripMenuItem.Enabled = m_Agent.AllowBusyStatus
                StatusBusyToolStripMenuItem.Checked = AgentStatus = TeamQAgentStatus.Busy
                If StatusPauseToolStripMenuItem.Enabled = True Then
                    StatusPauseToolStripMenuItem.Text = "Resume (Idle)"
                End If
                CallHangUpToolStripMenuItem.Enabled = False
                CallHoldToolStripMenuItem.Enabled = False
                CallMessageToolStripMenuItem.Enabled = False
                CallRedirectToolStripMenuItem.Enabled = False
                CallTakeCallToolStripMenuItem.Enabled = False
                ToolStripStatusLabel.ForeColor = Color.Red

            Case TeamQAgentStatus.Unknown
                FileLogoffToolStripMenuItem.Enabled = False
                ManageToolStripMenuItem.Enabled = False
                ToolStripStatusLabel.ForeColor = Color.Red

        End Select

        TeamQTrace.TraceVerbose(MethodInfo.GetCurrentMethod.Name & " Exit")
    End Sub

    ''' <summary>
    ''' Parses the decrypted connection string and returns True when the configuration cannot be
    ''' used. That is the case if any of Data Source, Integrated Security or User ID is absent, Data
    ''' Source is empty, SQL authentication is chosen with an empty User ID, or the CXServerAddress
    ''' setting is blank. For example, "Integrated Security=False" with an empty User ID returns
    ''' True.
    ''' </summary>
    Private Function prvSettingsNeeded() As Boolean
        Dim SettingsNeeded As Boolean = False
        Dim SQLConnectionStringBuilder As New SqlConnectionStringBuilder
        With SQLConnectionStringBuilder
            .ConnectionString = prvGetDecryptedConnectionString()

            'Determine if registry values have been entered
            If .ContainsKey("Data Source") AndAlso .ContainsKey("Integrated Security") AndAlso .ContainsKey("User ID") Then
            Else
                'Registry is fresh and has no values for the ConnectionString
                SettingsNeeded = True
                ' The value checks below index these keys, so they are skipped when any key is
                ' absent.
                GoTo exit_function
            End If

            'Determine if the registry contains values
            If .Item("Data Source").ToString.Length = 0 Then
                SettingsNeeded = True
            ' The User ID is only required when Integrated Security is False; with Windows
            ' authentication an empty User ID is accepted.
            ElseIf .Item("Integrated Security") = False AndAlso .Item("User ID").ToString.Length = 0 Then
                'if integrated security = false then you need a valid user id
                SettingsNeeded = True
            ElseIf My.Settings.CXServerAddress = "" Then
                'You need a valid Enterprise Server address
                SettingsNeeded = True
            End If

        End With
exit_function:
        Return SettingsNeeded
    End Function

    ''' <summary>
    ''' The order matters. Dependent forms are closed before the session is torn down, the grids are
    ''' cleared locally without touching stored data, database sync is stopped, and m_Agent is
    ''' dropped before prvSetClientState so the refreshed UI sees no agent.
    ''' </summary>
    Private Sub prvProcessForcedSignout()
        TeamQTrace.TraceEvent(MethodInfo.GetCurrentMethod.Name)

        ' Before processing a forced agent sign-out check if the call notes form is active and if so close it
        If m_CallNotesForm IsNot Nothing AndAlso Not m_CallNotesForm.IsDisposed Then
            TeamQTrace.TraceDebug($"{MethodInfo.GetCurrentMethod.Name} Closing form '{m_CallNotesForm.Name}'")
            m_CallNotesForm.Close()
        End If

        ' Is the agent configuration page open from a singleton MDI child from the view menu?
        ' This will cause a "Cannot log off with a MDI child active" invalid operation exception
        For Each frm As Form In Application.OpenForms
            ' Only modal forms are closed; modeless forms other than the call notes form stay
            ' open.
            If frm.Modal Then
                TeamQTrace.TraceDebug($"{MethodInfo.GetCurrentMethod.Name} Closing modal form '{frm.Name}'")
                frm.Close() ' just close any modal forms we might have
            End If
        Next

        ' Clear the data grids but do not delete any data from the database
        prvDisableAndClearGrids()
        prvStopDatabaseConnection() ' stop database sync
        m_Agent = Nothing
        prvSetClientState()

    End Sub

    ''' <summary>
    ''' Selects the callback in the grids, reads its details into a modal MakeCallForm, and records
    ''' the result through m_objDB. Yes connects, No disconnects and may reschedule, and any other
    ''' result aborts and may re-queue a notification.
    ''' </summary>
    Private Sub prvProcessInitiateCallback(ByVal CallID As Integer)
        TeamQTrace.TraceEvent(MethodInfo.GetCurrentMethod.Name)

        ' Must run first, because the row read next comes from the grid's current selection.
        prvSelectCallInCallGrids(CallID)

        Dim CurrentRow As DataGridViewRow = prvGetSelectedCallGridRow()
        Dim CallGUID As Guid = CType(CurrentRow.Cells("GUID").Value, Guid)
        Dim SelectedCallID As Integer = CInt(CurrentRow.Cells("CallID").Value)
        Dim CallStartTime As DateTime = CType(CurrentRow.Cells("CallStartTime").Value, Date)
        ' Transfer type comes from the stored call record rather than from the grid row.
        Dim TransferType As TeamQTransferTypes = CType(prvSelectCallRecordIntegerValue(CallID, "TransferType"), TeamQTransferTypes)
        Dim CallRecordingMode As TeamQCallRecordingModes = Nothing
        ' DBNull columns fall back to defaults: the recording mode keeps its zero value and the
        ' number stays empty.
        If Not IsDBNull(CurrentRow.Cells("CallRecMode").Value) Then CallRecordingMode = CType(CurrentRow.Cells("CallRecMode").Value, TeamQCallRecordingModes)
        Dim TelephoneNumber As String = ""
        If Not IsDBNull(CurrentRow.Cells("CallbackNumber").Value) Then TelephoneNumber = CurrentRow.Cells("CallbackNumber").FormattedValue.ToString
        Dim result As DialogResult

        Using mcf As New MakeCallForm
            With mcf
                Dim DefaultDelay As Integer = 0
                If Not IsDBNull(CurrentRow.Cells("DefaultCallbackDelay").Value) Then DefaultDelay = CInt(CurrentRow.Cells("DefaultCallbackDelay").Value)
                ' TimeSpan(hours, minutes, seconds), so the delay is in minutes. For example, 15
                ' gives a 15-minute reschedule delay, and a DBNull value gives zero.
                .RescheduleDelay = New System.TimeSpan(0, DefaultDelay, 0)

                .TelephoneNumber = TelephoneNumber
                .LinkItems = prvCreateLinkMenuItemsForDataGridViewRow(CurrentRow)
                .DialButtonVisible = m_objTQClient.SystemSettings.ClickToCallEnabled
                .TransferType = TransferType
                .UserSecurityCode = m_userSecurityCode
                .CallRecordingMode = CallRecordingMode
                .JoinRingTimeout = 30
                result = .ShowDialog(CType(Me, IWin32Window))
            End With

            With mcf
                Select Case result
                    Case DialogResult.Yes 'connect
                        ' The number is reduced to digits before connecting. Exactly one note is
                        ' always added: the agent's text, or "Connected" when it is blank.
                        TelephoneNumber = ToDigits(.TelephoneNumber)
                        If Not [String].IsNullOrWhiteSpace(.CallNote) Then m_objDB.AddCallNote(CallGUID, m_Agent.AgentGUID, m_Agent.AgentName, .CallNote)
                        If [String].IsNullOrWhiteSpace(.CallNote) Then m_objDB.AddCallNote(CallGUID, m_Agent.AgentGUID, m_Agent.AgentName, "Connected")
                        m_objDB.AgentCallbackConnect(m_Agent.AgentGUID, CallGUID, TelephoneNumber)
                        m_LineJoinSupport = .LineJoinSupport
                        ' The join support is kept only when the line reports Joined, and the
                        ' callback monitor starts then; otherwise the reference is cleared.
                        If m_LineJoinSupport IsNot Nothing Then
                            If m_LineJoinSupport.LineJoinStatus = CXWebServices.LineManagerTypes.JoinStatus.Joined Then
                                _joinedCallbackMonitor()
                            Else
                                m_LineJoinSupport = Nothing
                            End If
                        End If
                        Exit Select

                    Case DialogResult.No 'requeue
                        ' A note is added only when non-blank. CallbackTime stays the default
                        ' DateTime unless the dialog returned a reschedule time, which is
                        ' converted to server time first.
                        If Not [String].IsNullOrWhiteSpace(.CallNote) Then m_objDB.AddCallNote(CallGUID, m_Agent.AgentGUID, m_Agent.AgentName, .CallNote)
                        Dim CallbackTime As DateTime
                        If .RescheduleDateTime <> New DateTime Then CallbackTime = prvConvertToServerTime(.RescheduleDateTime)
                        m_objDB.AgentCallbackDisconnect(m_Agent.AgentGUID, CallGUID, .DisconnectReason, .RescheduleCall, CallbackTime)
                        Exit Select

                    Case Else 'cancel
                        ' Any result other than Yes or No, including closing the dialog, aborts
                        ' the callback if the agent still exists and marks the agent SignedOut
                        ' locally.
                        If m_Agent IsNot Nothing Then
                            m_Agent.Status = TeamQAgentStatus.SignedOut
                            m_objDB.AgentCallbackAbort(m_Agent.AgentGUID, CallGUID)
                            ' The notify entry is handled only when the call's start time is still
                            ' ahead of server time. The entry is removed and then added again.
                            If CallStartTime > prvConvertToServerTime(Now) Then
                                With m_NotifyList
                                    .Remove(SelectedCallID)
                                    .Add(SelectedCallID)
                                End With
                            End If
                        End If
                        Exit Select
                End Select
            End With
        End Using
    End Sub

End Class
