' Routes the main form's menu and grid context-menu commands to the form's private call, status
' and refresh helpers, tracing each handler's name first. Beyond plain forwarding, it builds the
' team-membership summary, rebuilds the Busy submenus from the busy codes of the agent's
' memberships each time the Status menu or the agent context menu opens, and decides for each
' clicked agent row which context actions appear. Busy state lives in m_Agent.CurrentBusyCode,
' which each busy handler sets or clears before calling prvMakeBusy or prvUpdateAgentStatus. Most
' check marks are read after the click has toggled them, so Checked is the state the user just
' asked for. The Manage Teams and Manage Agents windows are reused instances that open only for
' administrators or supervisors.
Imports System.ComponentModel

Imports BELNETIA.TeamQClient
Imports CXWebServices

Partial Public Class MainForm
    Inherits System.Windows.Forms.Form


    '********************************************************************
    ' Form Event Handlers: Menus
    '
    ' ViewSignedOutAgentsToolStripMenuItem_Click
    ' ViewPendingCallsToolStripMenuItem_Click
    ' ViewAllTeamsToolStripMenuItem_Click
    ' ViewMembershipsToolStripMenuItem_Click
    ' ViewColumnsToolStripMenuItem_Click
    ' ViewToolStripsStandardMenuItem_CheckStateChanged
    ' ViewToolStripsCallRecordingMenuItem_CheckStateChanged
    ' ViewRefreshToolStripMenuItem_Click   ->  prvRefreshVisibleGrid
    '
    ' CallTakeCallToolStripMenuItem_Click  ->  prvTakeCall
    ' CallMessageToolStripMenuItem_Click   ->  prvTakeMessage
    ' CallHoldToolStripMenuItem_Click      ->  prvHoldCall / prvReleaseCallHold
    ' CallRedirectToolStripMenuItem_Click  ->  prvRedirect
    ' CallHangUpToolStripMenuItem_Click    ->  prvHangup
    ' CallNotesToolStripMenuItem_Click     ->  prvDisplayCallNotes
    ' CallsContextMenuTakeCallToolStripMenuItem_Click     ->  prvTakeCall
    ' CallsContextMenuHoldToolStripMenuItem_Click         ->  prvHoldCall / prvReleaseCallHold
    ' CallsContextMenuMessageToolStripMenuItem_Click      ->  prvTakeMessage
    ' CallsContextMenuRedirectToolStripMenuItem_Click     ->  prvRedirect
    ' CallsContextMenuHangupToolStripMenuItem_Click       ->  prvHangup
    ' CallsContextMenuTerminateToolStripMenuItem_Click    ->  prvTerminateCall
    ' CallsContextMenuCallNotesToolStripMenuItem_Click    ->  prvDisplayCallNotes
    ' CallsContextMenuCopyToolStripMenuItem_Click         ->  copies the selected cells
    ' CallsContextMenuLinkToolStripMenuItem_Click         ->  ClientFormGlobals.LinkToolStripMenuItem_Click
    '
    ' StatusNextCallToolStripMenuItem_Click
    ' StatusPauseToolStripMenuItem_Click
    ' StatusBusyToolStripMenuItem_Click
    '
    ' StatusToolStripMenuItem_DropDownOpening
    '
    ' AgentsContextMenuStrip_Opening
    ' AgentsForceSignoutToolStripMenuItem_Click
    ' AgentsContextMenuNextCallToolStripMenuItem_Click   ->  prvNextCall
    ' AgentsContextMenuPauseToolStripMenuItem_Click      ->  prvPause
    ' AgentsContextMenuLogoffToolStripMenuItem_Click     ->  prvAgentLogoff
    ' AgentsContextMenuCopyToolStripMenuItem_Click       ->  copies the selected cells
    ' AgentsContextMenuRingAgentToolStripMenuItem_Click

    Private Sub ViewSignedOutAgentsToolStripMenuItem_Click _
        (ByVal sender As System.Object, _
         ByVal e As System.EventArgs) _
      Handles ViewSignedOutAgentsToolStripMenuItem.Click
        TeamQTrace.TraceDebug(System.Reflection.MethodBase.GetCurrentMethod.Name)
        ' The argument to prvRefreshAgentGridData comes from the SQL assembly version the database
        ' reports. A known version below m_sqlAssemblyVersion11011 gives False. An equal or newer
        ' version gives True, and so does a version of Nothing, because the AndAlso test then
        ' fails before the comparison runs.
        If m_objDB.SqlAssemblyVersion IsNot Nothing AndAlso _
                 m_objDB.SqlAssemblyVersion < m_sqlAssemblyVersion11011 Then
            prvRefreshAgentGridData(False)
        Else
            prvRefreshAgentGridData(True)
        End If
    End Sub


    Private Sub ViewPendingCallsToolStripMenuItem_Click _
        (ByVal sender As System.Object, _
         ByVal e As System.EventArgs) _
      Handles ViewPendingCallsToolStripMenuItem.Click
        TeamQTrace.TraceDebug(System.Reflection.MethodBase.GetCurrentMethod.Name)
        ' Refreshes the call queue grid with False and does no version check, unlike the
        ' signed-out agents view.
        prvRefreshCallQueueGridData(False)
    End Sub


    Private Sub ViewAllTeamsToolStripMenuItem_Click _
        (ByVal sender As System.Object, _
         ByVal e As System.EventArgs) _
      Handles ViewAllTeamsToolStripMenuItem.Click
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name)
        ' Refreshes whichever grid is currently visible, by the same path as the View Refresh
        ' item.
        prvRefreshVisibleGrid()
    End Sub


    Private Sub ViewMembershipsToolStripMenuItem_Click _
        (ByVal sender As System.Object, _
         ByVal e As System.EventArgs) _
      Handles ViewMembershipsToolStripMenuItem.Click
        TeamQTrace.TraceDebug(System.Reflection.MethodBase.GetCurrentMethod.Name)
        Try
            Dim AgentTeamQRole As String

            ' Only the Supervisor role value gets the supervisor wording. Any other role value is
            ' reported as Agent permissions.
            If m_AgentTeamQRole = CXWebServices.CXTeamQRoles.Supervisor Then
                AgentTeamQRole = "Mailbox " + m_Agent.AgentID + " has Supervisor permissions." + vbCrLf + vbCrLf
            Else
                AgentTeamQRole = "Mailbox " + m_Agent.AgentID + " has Agent permissions." + vbCrLf + vbCrLf
            End If

            Dim strMessage As String = AgentTeamQRole + "Agent " + m_Agent.AgentID + " is a member of:" + vbCrLf + vbCrLf
            Dim strLegend As String = ""

            ' An agent with no memberships gets the line 'No teams' and no legend, because the
            ' legend is only built inside the Else branch.
            If m_Agent.Memberships.Count = 0 Then
                strMessage += "No teams"
            Else
                ' The LINQ query sorts the membership entries by the TeamID in each value, so
                ' teams are listed in team order whatever order the collection's keys are in.
                For Each KeyValuePair In (From tm In m_Agent.Memberships Order By tm.Value.TeamID)
                    With KeyValuePair.Value
                        ' Each team line gets a suffix from two flags. Supervisor with
                        ' ReceiveCalls gives (S). Supervisor without calls gives (M,S).
                        ' ReceiveCalls alone gives no suffix. Neither flag gives (M). For example,
                        ' a supervisor of team 10 who does not take its calls shows '10 - name
                        ' (M,S)'.
                        If .Supervisor AndAlso .ReceiveCalls = True Then
                            strMessage += .TeamID + " - " + .TeamName + "  (S)" + vbCrLf
                            ' The legend lists each abbreviation only once: the Contains checks
                            ' prevent repeats. The first entry starts with '* ' and later entries
                            ' are joined with ', '. So an (S) team followed by an (M) team
                            ' produces '* S = Supervisor, M = Monitoring'.
                            If Not strLegend.Contains("S =") Then
                                If strLegend.Length > 0 Then
                                    strLegend += ", S = Supervisor"
                                Else
                                    strLegend += "* S = Supervisor"
                                End If
                            End If
                        ElseIf .Supervisor Then
                            ' The (M,S) case adds M before S when neither is in the legend yet, so
                            ' the legend order follows the first suffix seen.
                            strMessage += .TeamID + " - " + .TeamName + "  (M,S)" + vbCrLf
                            If Not strLegend.Contains("M =") Then
                                If strLegend.Length > 0 Then
                                    strLegend += ", M = Monitoring"
                                Else
                                    strLegend += "* M = Monitoring"
                                End If
                            End If
                            If Not strLegend.Contains("S =") Then
                                If strLegend.Length > 0 Then
                                    strLegend += ", S = Supervisor"
                                Else
                                    strLegend += "* S = Supervisor"
                                End If
                            End If
                        ElseIf .ReceiveCalls = True Then
                            strMessage += .TeamID + " - " + .TeamName + vbCrLf
                        Else
                            strMessage += .TeamID + " - " + .TeamName + "  (M)" + vbCrLf
                            If Not strLegend.Contains("M =") Then
                                If strLegend.Length > 0 Then
                                    strLegend += ", M = Monitoring"
                                Else
                                    strLegend += "* M = Monitoring"
                                End If
                            End If
                        End If
                    End With
                Next
                ' The legend is appended only when some team used a suffix. An agent who only
                ' receives calls in plain teams sees just the team list.
                If strLegend.Length > 0 Then
                    strMessage += vbCrLf + strLegend
                End If
            End If

            ' Using disposes the message dialog once its modal ShowDialog returns.
            Using oDlg As New MessageBoxForm
                With oDlg
                    .MessageButtons = MessageBoxForm.MessageButtonConstants.OkOnly
                    .MessageCaption = "Team Memberships"
                    .MessageIcon = MessageBoxForm.MessageIconConstants.Information
                    .MessageText = strMessage
                End With
                oDlg.ShowDialog()
            End Using
        Catch ex As Exception
            ' Any failure while composing or showing the summary goes to prvCommonExceptionHandler
            ' instead of escaping the Click event.
            Call prvCommonExceptionHandler(ex)
        End Try
    End Sub


    Private Sub ViewColumnsToolStripMenuItem_Click _
        (ByVal sender As System.Object, _
         ByVal e As System.EventArgs) _
      Handles ViewColumnsToolStripMenuItem.Click
        TeamQTrace.TraceDebug(System.Reflection.MethodBase.GetCurrentMethod.Name)
        Try
            Using cDlg As New ColumnsForm()
                ' Grid settings are reapplied only when the columns dialog returns OK. Cancelling
                ' leaves the grids as they were.
                If cDlg.ShowDialog = DialogResult.OK Then
                    Call prvRestoreGridSettings()
                End If
            End Using
        Catch ex As Exception
            Call prvCommonExceptionHandler(ex)
        End Try
    End Sub


    Private Sub ViewToolStripsStandardMenuItem_CheckStateChanged _
        (ByVal sender As System.Object, _
         ByVal e As System.EventArgs) _
      Handles ViewToolStripsStandardMenuItem.CheckStateChanged
        ' Applies the check state to the toolbar and stores it in My.Settings in the same step, so
        ' the stored preference matches what is on screen.
        ToolStripStandard.Visible = ViewToolStripsStandardMenuItem.Checked
        My.Settings.ViewToolStrip = ViewToolStripsStandardMenuItem.Checked
    End Sub


    Private Sub ViewToolStripsCallRecordingMenuItem_CheckStateChanged _
        (ByVal sender As System.Object, _
         ByVal e As System.EventArgs) _
      Handles ViewToolStripsCallRecordingMenuItem.CheckStateChanged
        ' Same pattern as the standard toolbar item: the call-recording toolbar's visibility and
        ' its stored setting follow this item's check mark.
        ToolStripCallRecording.Visible = ViewToolStripsCallRecordingMenuItem.Checked
        My.Settings.ViewCallRecordingToolStrip = ViewToolStripsCallRecordingMenuItem.Checked
    End Sub


    Private Sub ViewRefreshToolStripMenuItem_Click _
        (ByVal sender As System.Object, _
         ByVal e As System.EventArgs) _
      Handles ViewRefreshToolStripMenuItem.Click
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name)
        ' Shares prvRefreshVisibleGrid with View All Teams, so both refresh only the grid that is
        ' currently shown.
        prvRefreshVisibleGrid()
    End Sub


    Private Sub CallTakeCallToolStripMenuItem_Click _
        (ByVal sender As System.Object, _
         ByVal e As System.EventArgs) _
      Handles CallTakeCallToolStripMenuItem.Click
        TeamQTrace.TraceDebug(System.Reflection.MethodBase.GetCurrentMethod.Name)
        prvTakeCall()
    End Sub


    Private Sub CallMessageToolStripMenuItem_Click _
        (ByVal sender As System.Object, _
         ByVal e As System.EventArgs) _
      Handles CallMessageToolStripMenuItem.Click
        TeamQTrace.TraceDebug(System.Reflection.MethodBase.GetCurrentMethod.Name)
        prvTakeMessage()
    End Sub


    Private Sub CallHoldToolStripMenuItem_Click(sender As Object, e As EventArgs) _
          Handles CallHoldToolStripMenuItem.Click
        TeamQTrace.TraceDebug(System.Reflection.MethodBase.GetCurrentMethod.Name + " Checked=" + CallHoldToolStripMenuItem.Checked.ToString)
        'The Checked Property is a toggle and the Click event is called after it has been changed, so if it is now checked, we just hit the Hold Button
        If CallHoldToolStripMenuItem.Checked Then
            ' A check mark that is now set means the call was not held before this click, so hold
            ' it. A cleared mark means the user asked to release the hold.
            prvHoldCall()
        Else
            prvReleaseCallHold()
        End If
    End Sub


    Private Sub CallRedirectToolStripMenuItem_Click _
        (ByVal sender As System.Object, _
         ByVal e As System.EventArgs) _
      Handles CallRedirectToolStripMenuItem.Click
        TeamQTrace.TraceDebug(System.Reflection.MethodBase.GetCurrentMethod.Name)
        prvRedirect()
    End Sub


    Private Sub CallHangUpToolStripMenuItem_Click _
        (ByVal sender As System.Object, _
         ByVal e As System.EventArgs) _
      Handles CallHangUpToolStripMenuItem.Click
        TeamQTrace.TraceDebug(System.Reflection.MethodBase.GetCurrentMethod.Name)
        prvHangup()
    End Sub


    Private Sub CallNotesToolStripMenuItem_Click _
        (ByVal sender As System.Object, _
         ByVal e As System.EventArgs) _
      Handles CallNotesToolStripMenuItem.Click
        TeamQTrace.TraceDebug(System.Reflection.MethodBase.GetCurrentMethod.Name)
        prvDisplayCallNotes()
    End Sub


    Private Sub CallsContextMenuTakeCallToolStripMenuItem_Click _
        (ByVal sender As System.Object, _
         ByVal e As System.EventArgs) _
      Handles CallsContextMenuTakeCallToolStripMenuItem.Click
        TeamQTrace.TraceDebug(System.Reflection.MethodBase.GetCurrentMethod.Name)
        prvTakeCall()
    End Sub


    Private Sub CallsContextMenuHoldToolStripMenuItem_Click _
        (ByVal sender As System.Object, _
         ByVal e As System.EventArgs) _
      Handles CallsContextMenuHoldToolStripMenuItem.Click
        ' The trace records the main Hold item's check mark, because that mark, not this context
        ' item's own state, decides the action below.
        TeamQTrace.TraceDebug(System.Reflection.MethodBase.GetCurrentMethod.Name + " Checked=" + CallHoldToolStripMenuItem.Checked.ToString)
        'This code uses the toggle value of the Checked property of the CallHoldToolStripMenuItem.
        If Not CallHoldToolStripMenuItem.Checked Then
            prvHoldCall()
        Else
            prvReleaseCallHold()
        End If
    End Sub


    Private Sub CallsContextMenuMessageToolStripMenuItem_Click _
        (ByVal sender As System.Object, _
         ByVal e As System.EventArgs) _
      Handles CallsContextMenuMessageToolStripMenuItem.Click
        TeamQTrace.TraceDebug(System.Reflection.MethodBase.GetCurrentMethod.Name)
        prvTakeMessage()
    End Sub


    Private Sub CallsContextMenuRedirectToolStripMenuItem_Click _
        (ByVal sender As System.Object, _
         ByVal e As System.EventArgs) _
      Handles CallsContextMenuRedirectToolStripMenuItem.Click
        TeamQTrace.TraceDebug(System.Reflection.MethodBase.GetCurrentMethod.Name)
        prvRedirect()
    End Sub


    Private Sub CallsContextMenuHangupToolStripMenuItem_Click _
        (ByVal sender As System.Object, _
         ByVal e As System.EventArgs) _
      Handles CallsContextMenuHangupToolStripMenuItem.Click
        TeamQTrace.TraceDebug(System.Reflection.MethodBase.GetCurrentMethod.Name)
        prvHangup()
    End Sub


    Private Sub CallsContextMenuTerminateToolStripMenuItem_Click _
        (ByVal sender As System.Object, _
         ByVal e As System.EventArgs) _
      Handles CallsContextMenuTerminateToolStripMenuItem.Click
        TeamQTrace.TraceDebug(System.Reflection.MethodBase.GetCurrentMethod.Name)
        ' Terminate is offered only from the calls context menu. It has no main-menu counterpart
        ' in this set of handlers.
        prvTerminateCall()
    End Sub


    Private Sub CallsContextMenuCallNotesToolStripMenuItem_Click _
        (ByVal sender As System.Object, _
         ByVal e As System.EventArgs) _
      Handles CallsContextMenuCallNotesToolStripMenuItem.Click
        TeamQTrace.TraceDebug(System.Reflection.MethodBase.GetCurrentMethod.Name)
        prvDisplayCallNotes()
    End Sub


    Private Sub CallsContextMenuCopyToolStripMenuItem_Click _
        (ByVal sender As System.Object, _
         ByVal e As System.EventArgs) _
      Handles CallsContextMenuCopyToolStripMenuItem.Click
        TeamQTrace.TraceDebug(System.Reflection.MethodBase.GetCurrentMethod.Name)

        'this grid should have only one row selected with multiple columns selected
        Dim oDataGrid As DataGridView = prvGetActiveCallsGrid() 'there can be no active calls if agent is Paused
        ' prvGetActiveCallsGrid picks the calls grid that is currently active. The copy runs only
        ' when at least one cell is selected, because GetClipboardContent returns Nothing for an
        ' empty selection.
        If oDataGrid.GetCellCount(DataGridViewElementStates.Selected) > 0 Then
            ' GetData with autoConvert True takes the comma-separated form of the selection. An
            ' ExternalException, which the clipboard raises when it cannot be opened, is
            ' swallowed, so a failed copy leaves the clipboard unchanged and shows no message.
            Try
                'Add the selection to the clipboard.
                Clipboard.SetDataObject(oDataGrid.GetClipboardContent().GetData(DataFormats.CommaSeparatedValue, True))
            Catch ex As System.Runtime.InteropServices.ExternalException
                ' Copy to clipboard failed.
            End Try

        End If

    End Sub


    ''' <summary>
    ''' This handler has no Handles clause, so it runs only where it is attached at run time or in
    ''' the designer. It passes sender and e unchanged to
    ''' ClientFormGlobals.LinkToolStripMenuItem_Click.
    ''' </summary>
    Private Sub CallsContextMenuLinkToolStripMenuItem_Click _
        (ByVal sender As System.Object, _
         ByVal e As System.EventArgs)
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name)
        ClientFormGlobals.LinkToolStripMenuItem_Click(sender, e)
    End Sub


    Private Sub StatusNextCallToolStripMenuItem_Click _
        (ByVal sender As System.Object, _
         ByVal e As System.EventArgs) _
      Handles StatusNextCallToolStripMenuItem.Click
        TeamQTrace.TraceDebug(System.Reflection.MethodBase.GetCurrentMethod.Name)
        ' Shares prvNextCall with the agent context menu's Next Call item.
        prvNextCall()
    End Sub


    Private Sub StatusPauseToolStripMenuItem_Click _
        (ByVal sender As System.Object, _
         ByVal e As System.EventArgs) _
      Handles StatusPauseToolStripMenuItem.Click
        TeamQTrace.TraceDebug(System.Reflection.MethodBase.GetCurrentMethod.Name)
        ' Shares prvPause with the agent context menu's Pause item, whose caption is copied from
        ' this item when that menu opens.
        prvPause()
    End Sub


    ''' <summary>
    ''' This handler has no Handles clause. prvBuildBusyToolStripMenuItem attaches it to the Status
    ''' Busy item only when the agent has no busy codes, and detaches it every time that menu is
    ''' rebuilt.
    ''' </summary>
    Private Sub StatusBusyToolStripMenuItem_Click _
        (ByVal sender As System.Object, _
         ByVal e As System.EventArgs)
        TeamQTrace.TraceDebug(System.Reflection.MethodBase.GetCurrentMethod.Name)

        Call prvBusyToolStripMenuItem_Click(sender, e)
    End Sub


    ''' <summary>
    ''' Shared by the Status Busy item and the agent context Busy item when either acts as a plain
    ''' checkable command. CheckOnClick is set on the item before the click, so the sender's mark
    ''' has already flipped. Checked means going busy without a code, so Guid.Empty is sent.
    ''' Unchecked restores the status from SigninStatus. CurrentBusyCode is cleared on both paths
    ''' because a plain Busy click never carries a code. A sender that is not a ToolStripMenuItem
    ''' makes CType throw.
    ''' </summary>
    Private Sub prvBusyToolStripMenuItem_Click _
        (ByVal sender As System.Object, _
         ByVal e As System.EventArgs)
        Dim oMenuItem As ToolStripMenuItem = CType(sender, ToolStripMenuItem)
        If oMenuItem.Checked Then
            m_Agent.CurrentBusyCode = Nothing
            Call prvMakeBusy(System.Guid.Empty)
        Else
            m_Agent.CurrentBusyCode = Nothing
            Call prvUpdateAgentStatus(m_Agent.SigninStatus)
        End If
    End Sub


    Private Sub StatusToolStripMenuItem_DropDownOpening _
        (ByVal sender As System.Object, _
         ByVal e As System.EventArgs) _
      Handles StatusToolStripMenuItem.DropDownOpening
        ' Rebuilds the Busy submenu on every opening, so the codes offered and the one checked
        ' follow the current memberships and CurrentBusyCode.
        TeamQTrace.TraceDebug(System.Reflection.MethodBase.GetCurrentMethod.Name)
        'Note that the Teams into which the Agent must sign into to take calls
        '  are a subset of the teams to which the Agent is a member.
        Call prvBuildBusyToolStripMenuItem(StatusBusyToolStripMenuItem, AddressOf StatusBusyToolStripMenuItem_Click)
    End Sub


    ''' <summary>
    ''' Rebuilds a Busy item's submenu from the busy codes in all the agent's memberships and puts
    ''' the item into one of two modes. If there are codes, the item is a parent and its sub-items
    ''' do the work. If there are none, it is a checkable command whose own Click runs
    ''' OnClickHandler. The handler is removed first and re-added only in the empty case, so
    ''' repeated openings never attach it twice. Removing a handler that is not attached does
    ''' nothing.
    ''' </summary>
    Private Sub prvBuildBusyToolStripMenuItem(ByRef ParentDropDownItem As ToolStripDropDownItem, ByRef OnClickHandler As EventHandler)
        'Called from StatusToolStripMenuItem_DropDownOpening and AgentsContextMenuStrip_Opening

        RemoveHandler ParentDropDownItem.Click, OnClickHandler
        If TypeOf ParentDropDownItem Is ToolStripMenuItem Then
            ' CheckOnClick is turned off while the item may become a parent, so clicking to open
            ' its submenu does not toggle the item's own check mark.
            DirectCast(ParentDropDownItem, ToolStripMenuItem).CheckOnClick = False
        End If
        With ParentDropDownItem.DropDownItems
            ' Old sub-items are discarded, so each opening starts from an empty list and none
            ' remain from a previous membership set.
            .Clear()
            For Each membership As BELNETIA.TeamQClient.TeamQDesktopData.TeamQDesktopAgent.TeamMembership In m_Agent.Memberships.Values
                ' A membership with no busy codes adds nothing. It still counts toward the agent's
                ' teams but not toward the submenu.
                If membership.BusyCodeAssignments.Count > 0 Then
                    For Each busycode As TeamQDesktopData.TeamQDesktopAgent.BusyCodeAssignment In membership.BusyCodeAssignments
                        'we may see busycodes more than once, by more than one team
                        If .Find(busycode.BusyCodeGUID.ToString, True).Count = 0 Then 'don't duplicate base on busycodeguid
                            Dim NewMenuItem As New ToolStripMenuItem(busycode.Description)
                            With NewMenuItem
                                .Tag = busycode
                                .Name = busycode.BusyCodeGUID.ToString
                                .DisplayStyle = ToolStripItemDisplayStyle.Text
                                .ImageScaling = ToolStripItemImageScaling.None
                                ' CheckOnClick lets the item's mark flip before
                                ' BusyCodeToolStripMenuItem_Click reads it, so Checked there is
                                ' the state just chosen.
                                .CheckOnClick = True
                                AddHandler .Click, AddressOf BusyCodeToolStripMenuItem_Click
                            End With
                            .Add(NewMenuItem)
                            ' The code that is currently active, matched by GUID, is checked as it
                            ' is created, so reopening the menu shows which busy code is in force.
                            ' With no current code, nothing is checked.
                            If m_Agent.CurrentBusyCode IsNot Nothing Then
                                If m_Agent.CurrentBusyCode.BusyCodeGUID.Equals(busycode.BusyCodeGUID) Then
                                    NewMenuItem.Checked = True
                                End If
                            End If
                        End If
                    Next
                End If
            Next

        End With
        ' With no busy codes in any membership, the parent itself becomes the checkable Busy
        ' command. The toolbar's make-busy button loses its drop-down arrow, and the separator's
        ' left margin widens from 4 to 10 to fill the gap. These toolbar settings change whichever
        ' parent item was passed in.
        If ParentDropDownItem.DropDownItems.Count = 0 Then
            AddHandler ParentDropDownItem.Click, OnClickHandler
            If TypeOf ParentDropDownItem Is ToolStripMenuItem Then
                DirectCast(ParentDropDownItem, ToolStripMenuItem).CheckOnClick = True
            End If
            ToolStripDropDownButtonMakeBusy.ShowDropDownArrow = False
            ToolStripSeparator2.Margin = New System.Windows.Forms.Padding(10, 0, 10, 0)
        Else
            ' With codes present, the toolbar button shows its arrow again and the separator
            ' returns to the narrower 4-pixel left margin.
            ToolStripDropDownButtonMakeBusy.ShowDropDownArrow = True
            ToolStripSeparator2.Margin = New System.Windows.Forms.Padding(4, 0, 10, 0)
        End If
    End Sub


    ''' <summary>
    ''' Runs for each busy-code item built in prvBuildBusyToolStripMenuItem. Tag holds the code's
    ''' assignment, and an item without a Tag is ignored. A checked item makes its code
    ''' CurrentBusyCode and sends its GUID to prvMakeBusy. Unchecking the active code clears it and
    ''' restores the status from SigninStatus. The Code value is traced for each click that carries
    ''' a Tag.
    ''' </summary>
    Private Sub BusyCodeToolStripMenuItem_Click _
        (ByVal sender As System.Object, _
         ByVal e As System.EventArgs)
        TeamQTrace.TraceDebug(System.Reflection.MethodBase.GetCurrentMethod.Name)
        Dim oMenuItem As ToolStripMenuItem = CType(sender, ToolStripMenuItem)
        If oMenuItem.Tag IsNot Nothing Then
            Dim BusyCode As BELNETIA.TeamQClient.TeamQDesktopData.TeamQDesktopAgent.BusyCodeAssignment = CType(oMenuItem.Tag, BELNETIA.TeamQClient.TeamQDesktopData.TeamQDesktopAgent.BusyCodeAssignment)
            TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name + " Code = " & BusyCode.Code)
            If oMenuItem.Checked Then
                m_Agent.CurrentBusyCode = BusyCode
                Call prvMakeBusy(BusyCode.BusyCodeGUID)
            Else
                m_Agent.CurrentBusyCode = Nothing
                Call prvUpdateAgentStatus(m_Agent.SigninStatus)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Cancelling when there is no current row keeps the menu closed, since every choice below
    ''' needs the row's agent ID and status.
    ''' </summary>
    Private Sub AgentsContextMenuStrip_Opening _
        (ByVal sender As System.Object, _
         ByVal e As CancelEventArgs) _
      Handles AgentsContextMenuStrip.Opening

        If DataGridViewAgents.CurrentRow Is Nothing Then
            e.Cancel = True
            Exit Sub
        End If
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name + " CurrentRow=" + DataGridViewAgents.CurrentRow.Index.ToString)
        'The Form shows only one team at a time, but if the user is a supervisor in one team and not so in another, then the row selectedmay not be the active team.
        Dim HasToolstripMenuItemsVisible As Boolean
        ' The AgentID cell decides whether the row is the signed-in agent. The AgentStatus cell is
        ' read as Integer and assigned to the status enum.
        Dim rowAgentID As String = CType(DataGridViewAgents.CurrentRow.Cells("AgentID").Value, String)
        Dim rowAgentstatus As BELNETIA.TeamQClient.TeamQAgentStatus = CType(DataGridViewAgents.CurrentRow.Cells("AgentStatus").Value, Integer)
        HasToolstripMenuItemsVisible = False
        ' On the signed-in agent's own row, Force Signout and Ring Agent are hidden. Every other
        ' item copies whether its File or Status menu counterpart is enabled, so the context menu
        ' offers only actions the main menu currently allows. The Pause caption is copied so both
        ' items show the same text.
        If rowAgentID = m_Agent.AgentID Then
            AgentsContextMenuForceSignoutToolStripMenuItem.Visible = False
            AgentsContextMenuPauseToolStripMenuItem.Text = StatusPauseToolStripMenuItem.Text
            If FileLogoffToolStripMenuItem.Enabled Then
                AgentsContextMenuLogoffToolStripMenuItem.Visible = True
                HasToolstripMenuItemsVisible = True
            Else
                AgentsContextMenuLogoffToolStripMenuItem.Visible = False
            End If
            If StatusNextCallToolStripMenuItem.Enabled Then
                AgentsContextMenuNextCallToolStripMenuItem.Visible = True
                HasToolstripMenuItemsVisible = True
            Else
                AgentsContextMenuNextCallToolStripMenuItem.Visible = False
            End If
            If StatusPauseToolStripMenuItem.Enabled Then
                AgentsContextMenuPauseToolStripMenuItem.Visible = True
                HasToolstripMenuItemsVisible = True
            Else
                AgentsContextMenuPauseToolStripMenuItem.Visible = False
            End If
            If StatusBusyToolStripMenuItem.Enabled Then
                AgentsContextMenuBusyToolStripMenuItem.Visible = True
                ' The context Busy item takes the main Busy item's check mark before its submenu
                ' is rebuilt. The rebuild then either fills it with codes or wires
                ' AgentsContextMenuBusyToolStripMenuItem_Click as its own click handler.
                AgentsContextMenuBusyToolStripMenuItem.Checked = StatusBusyToolStripMenuItem.Checked
                prvBuildBusyToolStripMenuItem(AgentsContextMenuBusyToolStripMenuItem, AddressOf AgentsContextMenuBusyToolStripMenuItem_Click)
                HasToolstripMenuItemsVisible = True
            Else
                AgentsContextMenuBusyToolStripMenuItem.Visible = False
            End If
            AgentsContextMenuRingAgentToolStripMenuItem.Visible = False
        Else
            ' Administrators count as supervisors of every agent. A supervisor is checked against
            ' the database for this agent. If that lookup throws, the exception is discarded and
            ' bIsSvsr stays False, so no supervisor action is shown.
            If m_AgentIsSupervisor OrElse m_AgentIsAdministrator Then
                Dim bIsSvsr As Boolean = False
                If m_AgentIsAdministrator Then
                    bIsSvsr = True
                Else
                    Try
                        bIsSvsr = m_objDB.IsSupervisorForAgent(rowAgentID, m_Agent.AgentID)
                    Catch ex As Exception
                    End Try

                End If
                ' For another agent's row, every action starts hidden, and the status cases below
                ' can only turn Force Signout back on.
                AgentsContextMenuForceSignoutToolStripMenuItem.Visible = False
                AgentsContextMenuLogoffToolStripMenuItem.Visible = False
                AgentsContextMenuNextCallToolStripMenuItem.Visible = False
                AgentsContextMenuPauseToolStripMenuItem.Visible = False
                AgentsContextMenuBusyToolStripMenuItem.Visible = False
                AgentsContextMenuRingAgentToolStripMenuItem.Visible = False
                ' A permitted user sees Force Signout on a SignedOut row and on any row whose
                ' status is neither SignedOut nor Unknown. An Unknown status shows no action, and
                ' Ring Agent is hidden in every case.
                Select Case rowAgentstatus
                    Case BELNETIA.TeamQClient.TeamQAgentStatus.SignedOut _
                            , BELNETIA.TeamQClient.TeamQAgentStatus.SignedOut _
                            , BELNETIA.TeamQClient.TeamQAgentStatus.SignedOut _
                            , BELNETIA.TeamQClient.TeamQAgentStatus.SignedOut
                        If bIsSvsr Then
                            AgentsContextMenuForceSignoutToolStripMenuItem.Visible = True
                            HasToolstripMenuItemsVisible = True
                        End If
                        AgentsContextMenuRingAgentToolStripMenuItem.Visible = False
                    Case BELNETIA.TeamQClient.TeamQAgentStatus.Unknown
                        AgentsContextMenuForceSignoutToolStripMenuItem.Visible = False
                        AgentsContextMenuRingAgentToolStripMenuItem.Visible = False
                    Case Else
                        If bIsSvsr Then
                            AgentsContextMenuForceSignoutToolStripMenuItem.Visible = True
                            HasToolstripMenuItemsVisible = True
                        End If
                        AgentsContextMenuRingAgentToolStripMenuItem.Visible = False
                End Select
            Else
                ' Users without supervisor or administrator rights get no action items on another
                ' agent's row, whatever its status.
                Select Case rowAgentstatus
                    Case BELNETIA.TeamQClient.TeamQAgentStatus.SignedOut _
                            , BELNETIA.TeamQClient.TeamQAgentStatus.SignedOut _
                            , BELNETIA.TeamQClient.TeamQAgentStatus.SignedOut _
                            , BELNETIA.TeamQClient.TeamQAgentStatus.SignedOut
                        AgentsContextMenuForceSignoutToolStripMenuItem.Visible = False
                        AgentsContextMenuLogoffToolStripMenuItem.Visible = False
                        AgentsContextMenuNextCallToolStripMenuItem.Visible = False
                        AgentsContextMenuPauseToolStripMenuItem.Visible = False
                        AgentsContextMenuBusyToolStripMenuItem.Visible = False
                        AgentsContextMenuRingAgentToolStripMenuItem.Visible = False
                    Case Else
                        AgentsContextMenuForceSignoutToolStripMenuItem.Visible = False
                        AgentsContextMenuLogoffToolStripMenuItem.Visible = False
                        AgentsContextMenuNextCallToolStripMenuItem.Visible = False
                        AgentsContextMenuPauseToolStripMenuItem.Visible = False
                        AgentsContextMenuBusyToolStripMenuItem.Visible = False
                End Select
            End If
        End If
        ' The separator shows only when some action item above it is visible. Copy is made visible
        ' in both branches, so an opened menu always offers at least Copy.
        If HasToolstripMenuItemsVisible Then
            AgentsContextMenuToolStripSeparator1.Visible = True
            AgentsContextMenuCopyToolStripMenuItem.Visible = True
        Else
            AgentsContextMenuToolStripSeparator1.Visible = False
            AgentsContextMenuCopyToolStripMenuItem.Visible = True
        End If

        ' Cancel is set to False explicitly at the end, since only the no-current-row case above
        ' cancels.
        e.Cancel = False 'proceed with display
    End Sub


    Private Sub AgentsForceSignoutToolStripMenuItem_Click _
        (ByVal sender As System.Object, _
         ByVal e As System.EventArgs) _
      Handles AgentsContextMenuForceSignoutToolStripMenuItem.Click
        TeamQTrace.TraceDebug(System.Reflection.MethodBase.GetCurrentMethod.Name)
        ' Shown only for administrators or supervisors of the row's agent, as decided in
        ' AgentsContextMenuStrip_Opening.
        prvForceAgentSignout()
    End Sub


    ''' <summary>
    ''' This handler is attached only when the agent has no busy codes. It reuses the Status Busy
    ''' logic, with the context item as sender, so the toggled mark that is read is this item's own.
    ''' </summary>
    Private Sub AgentsContextMenuBusyToolStripMenuItem_Click(sender As Object, e As EventArgs)
        TeamQTrace.TraceDebug(System.Reflection.MethodBase.GetCurrentMethod.Name)

        Call prvBusyToolStripMenuItem_Click(sender, e)
    End Sub


    Private Sub AgentsContextMenuNextCallToolStripMenuItem_Click _
        (ByVal sender As System.Object, _
         ByVal e As System.EventArgs) _
      Handles AgentsContextMenuNextCallToolStripMenuItem.Click
        TeamQTrace.TraceDebug(System.Reflection.MethodBase.GetCurrentMethod.Name)
        prvNextCall()
    End Sub


    Private Sub AgentsContextMenuPauseToolStripMenuItem_Click _
        (ByVal sender As System.Object, _
         ByVal e As System.EventArgs) _
      Handles AgentsContextMenuPauseToolStripMenuItem.Click
        TeamQTrace.TraceDebug(System.Reflection.MethodBase.GetCurrentMethod.Name)
        prvPause()
    End Sub


    Private Sub AgentsContextMenuLogoffToolStripMenuItem_Click _
        (ByVal sender As System.Object, _
         ByVal e As System.EventArgs) _
      Handles AgentsContextMenuLogoffToolStripMenuItem.Click
        TeamQTrace.TraceDebug(System.Reflection.MethodBase.GetCurrentMethod.Name)
        prvAgentLogoff()
    End Sub


    Private Sub AgentsContextMenuCopyToolStripMenuItem_Click _
        (ByVal sender As System.Object, _
         ByVal e As System.EventArgs) _
      Handles AgentsContextMenuCopyToolStripMenuItem.Click
        TeamQTrace.TraceDebug(System.Reflection.MethodBase.GetCurrentMethod.Name)
        ' Same copy routine as the calls grid, applied to the agents grid. An empty selection
        ' copies nothing, and a clipboard failure is ignored.
        Dim oDataGrid As DataGridView = DataGridViewAgents
        If oDataGrid.GetCellCount(DataGridViewElementStates.Selected) > 0 Then
            Try
                'Add the selection to the clipboard.
                Clipboard.SetDataObject(oDataGrid.GetClipboardContent().GetData(DataFormats.CommaSeparatedValue, True))
            Catch ex As System.Runtime.InteropServices.ExternalException
                ' Copy to clipboard failed.
            End Try

        End If

    End Sub


    Private Sub AgentsContextMenuRingAgentToolStripMenuItem_Click _
        (ByVal sender As System.Object, _
         ByVal e As System.EventArgs) _
      Handles AgentsContextMenuRingAgentToolStripMenuItem.Click
        TeamQTrace.TraceDebug(System.Reflection.MethodBase.GetCurrentMethod.Name)
        ' The Ring Agent item is hidden on every path in AgentsContextMenuStrip_Opening, so this
        ' runs only if another path makes the item visible.
        prvRingAgent()
    End Sub


    Private Sub ManageTeamsToolStripMenuItem_Click _
        (ByVal sender As System.Object, _
         ByVal e As System.EventArgs) _
      Handles ManageTeamsToolStripMenuItem.Click
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name)

        Try
            ' One ManageTeamsForm instance is reused while it is open. A new one is created only
            ' on first use or after the user closes it, since closing a form shown with Show
            ' disposes it.
            If m_ManageTeamsForm Is Nothing OrElse m_ManageTeamsForm.IsDisposed Then
                m_ManageTeamsForm = New ManageTeamsForm
            End If
            ' The connection string and system settings are set again on each click, so a reused
            ' form picks up the current values.
            m_ManageTeamsForm.DatabaseConnectionString = m_decryptedConnectionString
            m_ManageTeamsForm.SystemSettings = m_objTQClient.SystemSettings

            ' Administrators open the form without a supervisor filter, and a supervisor's GUID is
            ' passed as SupervisorAgentGUID. Anyone else gets an ApplicationException, which
            ' prvCommonExceptionHandler reports, and the form is not shown.
            If Not m_AgentIsAdministrator Then
                If m_AgentIsSupervisor Then
                    m_ManageTeamsForm.SupervisorAgentGUID = m_Agent.AgentGUID
                Else
                    Throw New System.ApplicationException("Supervisor or Administrator permissions required.")
                End If
            End If

            m_ManageTeamsForm.Show()
            ' Show does not restore a minimized window, so the form is set back to Normal and then
            ' brought to the front.
            If m_ManageTeamsForm.WindowState = FormWindowState.Minimized Then
                m_ManageTeamsForm.WindowState = FormWindowState.Normal
            End If
            m_ManageTeamsForm.BringToFront()
        Catch ex As Exception
            Call prvCommonExceptionHandler(ex)
        End Try

    End Sub


    Private Sub ManageAgentsToolStripMenuItem_Click _
        (ByVal sender As System.Object, _
         ByVal e As System.EventArgs) _
      Handles ManageAgentsToolStripMenuItem.Click
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name)

        Try
            ' Mirrors ManageTeamsToolStripMenuItem_Click for the agents window: the same reuse
            ' rule, the same settings passed on each click, and the same administrator or
            ' supervisor check before showing it.
            If m_ManageAgentsForm Is Nothing OrElse m_ManageAgentsForm.IsDisposed Then
                m_ManageAgentsForm = New ManageAgentsForm
            End If
            m_ManageAgentsForm.DatabaseConnectionString = m_decryptedConnectionString
            m_ManageAgentsForm.SystemSettings = m_objTQClient.SystemSettings

            ' As with team management, a supervisor is limited through SupervisorAgentGUID and any
            ' other user is refused with an exception before Show is reached.
            If Not m_AgentIsAdministrator Then
                If m_AgentIsSupervisor Then
                    m_ManageAgentsForm.SupervisorAgentGUID = m_Agent.AgentGUID
                Else
                    Throw New System.ApplicationException("Supervisor or Administrator permissions required.")
                End If
            End If

            m_ManageAgentsForm.Show()
            If m_ManageAgentsForm.WindowState = FormWindowState.Minimized Then
                m_ManageAgentsForm.WindowState = FormWindowState.Normal
            End If
            m_ManageAgentsForm.BringToFront()
        Catch ex As Exception
            Call prvCommonExceptionHandler(ex)
        End Try

    End Sub

End Class
