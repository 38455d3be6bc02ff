' Builds the filter bars for the call, agent and queue log tabs, one method per tab, each
' following the same sequence. Each method sets tooltips on the filter labels through the shared
' m_FormToolTips, binds its combo boxes to lists of name/id items, and wraps each filter panel in
' a ToolStripControlHost. The hosts are then appended to that tab's ToolStrip. Margins are
' assigned by item index right after each Add, so the order of the Add calls and an initially
' empty Items collection are what make each margin land on the intended item.
Option Explicit On
Option Strict On
Option Infer Off

Imports BELNETIA.TeamQClient

Partial Public Class ManageLogsForm
    Inherits System.Windows.Forms.Form

#Region "Form Magic Methods"

#Region "Partial Methods"

#Region "Configuration Methods"

    ''' <summary>Sets the tooltips and user controls on the CallLog tab.</summary>
    Private Sub prvConfigureCallLogToolStrip()
        ' Logs the running method's name, obtained through reflection, at verbose level so the
        ' configuration step appears in traces.
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name)

        ' Setup the labels tooltips.
        With (m_FormToolTips)
            ' Tooltips go on the labels beside the filters, and every method registers its labels
            ' on the same m_FormToolTips instance.
            .SetToolTip(LabelAgentID, "Limit display to a specific AgentID number.")
            .SetToolTip(LabelCallStatus, "Limit display to a specific EndStatus value.")
            .SetToolTip(LabelCallType, "Limit display to a specific CallType value.")
            .SetToolTip(LabelDateRange, "Date range of log records to display.")
            .SetToolTip(LabelQueueID, "Limit display to a specific QueueID number.")
            .SetToolTip(LabelTeamID, "Limit display to a specific TeamID number.")
        End With

        ' Set up combo boxes.

        ' Create the date range combo box item list.
        Dim dateRangeListItems As New ArrayList() From {
            New ClientFormGlobals.ComboBoxListItem("All dates", 0),
            New ClientFormGlobals.ComboBoxListItem("Current day", 1),
            New ClientFormGlobals.ComboBoxListItem("Current week", 2),
            New ClientFormGlobals.ComboBoxListItem("Current month", 3),
            New ClientFormGlobals.ComboBoxListItem("Current year", 4),
            New ClientFormGlobals.ComboBoxListItem("Previous day", 5),
            New ClientFormGlobals.ComboBoxListItem("Previous week", 6),
            New ClientFormGlobals.ComboBoxListItem("Previous month", 7),
            New ClientFormGlobals.ComboBoxListItem("Previous year", 8),
            New ClientFormGlobals.ComboBoxListItem("Last 30 days", 9),
            New ClientFormGlobals.ComboBoxListItem("Last 60 days", 10),
            New ClientFormGlobals.ComboBoxListItem("Last 3 months", 11),
            New ClientFormGlobals.ComboBoxListItem("Last 6 months", 12),
            New ClientFormGlobals.ComboBoxListItem("Last 12 months", 13),
            New ClientFormGlobals.ComboBoxListItem("Custom dates", 14)
        }

        ' Set up the combo box.
        With (ComboBoxCallLogDateRange)
            ' The item list is in Id order, so for this combo box SelectedIndex and SelectedValue
            ' agree: "Last 30 days" sits at index 9 with Id 9.
            .DataSource = dateRangeListItems
            ' DisplayMember and ValueMember are property names resolved at bind time, so
            ' ComboBoxListItem must keep properties called Name and Id or the list shows and
            ' returns the wrong values without a compile error.
            .DisplayMember = "Name"
            .ValueMember = "Id"
        End With

        ' Adjust the combo box width.
        ClientFormGlobals.AdjustComboBoxWidth(ComboBoxCallLogDateRange)

        ' Create the call status combo box item list.
        Dim callStatusListItems As New ArrayList() From {
            New ClientFormGlobals.ComboBoxListItem("(All)", 0),
            New ClientFormGlobals.ComboBoxListItem("Disconnect", 1),
            New ClientFormGlobals.ComboBoxListItem("Agent", 2),
            New ClientFormGlobals.ComboBoxListItem("Message", 3),
            New ClientFormGlobals.ComboBoxListItem("Redirect", 4),
            New ClientFormGlobals.ComboBoxListItem("CallBack", 5),
            New ClientFormGlobals.ComboBoxListItem("NoAgents", 6),
            New ClientFormGlobals.ComboBoxListItem("Overflowed", 8),
            New ClientFormGlobals.ComboBoxListItem("Terminated", 7)
        }

        ' Set up the call status combo box.
        With (ComboBoxCallStatus)
            ' Display order here differs from Id order, because "Overflowed" (Id 8) is listed
            ' before "Terminated" (Id 7). Selecting "Terminated" puts it at index 8 with
            ' SelectedValue 7, so filter code must read SelectedValue, not SelectedIndex.
            .DataSource = callStatusListItems
            .DisplayMember = "Name"
            .ValueMember = "Id"
        End With

        ' Adjust the combo box width.
        ClientFormGlobals.AdjustComboBoxWidth(ComboBoxCallStatus)

        ' Create the call type combo box item list.
        Dim callTypeListItems As New ArrayList() From {
            New ClientFormGlobals.ComboBoxListItem("(All)", 0),
            New ClientFormGlobals.ComboBoxListItem("Incoming", 1),
            New ClientFormGlobals.ComboBoxListItem("Callback", 3)
        }

        ' Set up the call type combo box.
        With (ComboBoxCallType)
            ' Call type Ids skip 2, so the third entry "Callback" is index 2 but value 3. Only
            ' SelectedValue maps it correctly.
            .DataSource = callTypeListItems
            .DisplayMember = "Name"
            .ValueMember = "Id"
        End With

        ' Adjust the combo box width.
        ClientFormGlobals.AdjustComboBoxWidth(ComboBoxCallType)

        ' Prepare the date range host.
        Dim dateRangeHost As New ToolStripControlHost(TableLayoutPanelDateRange) With {
            .AutoSize = True
        }

        ' Prepare the team ID host.
        Dim teamHost As New ToolStripControlHost(TableLayoutPanelTeamID) With {
            .AutoSize = True
        }

        ' Prepare the agent ID host.
        Dim agentHost As New ToolStripControlHost(TableLayoutPanelAgentID) With {
            .AutoSize = True
        }

        ' Prepare the queue ID host.
        Dim queueHost As New ToolStripControlHost(TableLayoutPanelQueueID) With {
            .AutoSize = True
        }

        ' Prepare the call status host.
        Dim callStatusHost As New ToolStripControlHost(TableLayoutPanelCallStatus) With {
            .AutoSize = True
        }

        ' Prepare the call type host.
        Dim callTypeHost As New ToolStripControlHost(TableLayoutPanelCallType) With {
            .AutoSize = True
        }

        ' Prepare the button host.
        Dim buttonHost As New ToolStripControlHost(TableLayoutPanelResetCallLogFilter) With {
            .AutoSize = True
        }

        ' Add the tool strip items.
        With (ToolStripCallLog)
            ' Layout is suspended so that adding nine items and their margins triggers one layout
            ' pass instead of one per change.
            .SuspendLayout()

            With (.Items)
                ' The margins below address items by position, so the indices hold only if the
                ' strip holds no items before this block. The resulting layout is: 0 date range, 1
                ' and 2 separators, 3 queue, 4 team, 5 agent, 6 call status, 7 call type, 8 reset
                ' button.
                .Add(dateRangeHost)
                ' Padding(left, top, right, bottom): only the right side is set, leaving a
                ' 15-pixel gap after the date range filter.
                .Item(0).Margin = New Padding(0, 0, 15, 0)
                ' Two separators are added back to back, splitting the date range from the ID and
                ' status filters.
                .Add(New ToolStripSeparator)
                .Add(New ToolStripSeparator)
                ' Index 2 is the second separator, whose 5-pixel right margin spaces it from the
                ' queue filter that follows.
                .Item(2).Margin = New Padding(0, 0, 5, 0)
                .Add(queueHost)
                .Item(3).Margin = New Padding(0, 0, 15, 0)
                .Add(teamHost)
                .Item(4).Margin = New Padding(0, 0, 15, 0)
                .Add(agentHost)
                .Item(5).Margin = New Padding(0, 0, 15, 0)
                .Add(callStatusHost)
                .Item(6).Margin = New Padding(0, 0, 15, 0)
                .Add(callTypeHost)
                ' The call type host at index 7 gets a 30-pixel right margin, double the other
                ' gaps, to set the reset button apart from the filters.
                .Item(7).Margin = New Padding(0, 0, 30, 0)
                ' The button host is added last with no margin assigned, so it keeps its default
                ' margin.
                .Add(buttonHost)
            End With

            ' Passing True makes the pending layout run immediately, sizing the auto-sized hosts
            ' now that all items are in place.
            .ResumeLayout(True)
        End With
    End Sub

    ''' <summary>Sets the tooltips and user controls on the AgentLog tab.</summary>
    Private Sub prvConfigureAgentLogToolStrip()
        ' Same verbose trace as the other configuration methods, recording this method's name.
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name)

        ' Setup the labels tooltips.
        With (m_FormToolTips)
            ' The agent tab has its own set of labels, so these tooltips do not overwrite the ones
            ' registered for the call log tab.
            .SetToolTip(LabelAgentLogAgentID, "Limit display to a specific AgentID number.")
            .SetToolTip(LabelAgentStatus, "Limit display to a specific AgentStatus value.")
            .SetToolTip(LabelAgentCallType, "Limit display to a specific CallType value.")
            .SetToolTip(LabelAgentLogDateRange, "Date range of log records to display.")
            .SetToolTip(LabelAgentLogQueueID, "Limit display to a specific QueueID number.")
            .SetToolTip(LabelAgentLogTeamID, "Limit display to a specific TeamID number.")
        End With

        ' Set up combo boxes.

        ' Create the date range combo box item list.
        Dim dateRangeListItems As New ArrayList() From {
            New ClientFormGlobals.ComboBoxListItem("All dates", 0),
            New ClientFormGlobals.ComboBoxListItem("Current day", 1),
            New ClientFormGlobals.ComboBoxListItem("Current week", 2),
            New ClientFormGlobals.ComboBoxListItem("Current month", 3),
            New ClientFormGlobals.ComboBoxListItem("Current year", 4),
            New ClientFormGlobals.ComboBoxListItem("Previous day", 5),
            New ClientFormGlobals.ComboBoxListItem("Previous week", 6),
            New ClientFormGlobals.ComboBoxListItem("Previous month", 7),
            New ClientFormGlobals.ComboBoxListItem("Previous year", 8),
            New ClientFormGlobals.ComboBoxListItem("Last 30 days", 9),
            New ClientFormGlobals.ComboBoxListItem("Last 60 days", 10),
            New ClientFormGlobals.ComboBoxListItem("Last 3 months", 11),
            New ClientFormGlobals.ComboBoxListItem("Last 6 months", 12),
            New ClientFormGlobals.ComboBoxListItem("Last 12 months", 13),
            New ClientFormGlobals.ComboBoxListItem("Custom dates", 14)
        }

        ' Set up the combo box.
        With (ComboBoxAgentLogDateRange)
            ' This date range list repeats the call log list item for item, so the same Ids mean
            ' the same ranges on both tabs.
            .DataSource = dateRangeListItems
            .DisplayMember = "Name"
            .ValueMember = "Id"
        End With

        ' Adjust the combo box width.
        ClientFormGlobals.AdjustComboBoxWidth(ComboBoxAgentLogDateRange)

        ' Create the agent status combo box item list.
        Dim agentStatusListItems As New ArrayList() From {
            New ClientFormGlobals.ComboBoxListItem("(All)", 0),
            New ClientFormGlobals.ComboBoxListItem("SignedOut", 1),
            New ClientFormGlobals.ComboBoxListItem("Idle", 2),
            New ClientFormGlobals.ComboBoxListItem("Waiting", 3),
            New ClientFormGlobals.ComboBoxListItem("Connected", 4),
            New ClientFormGlobals.ComboBoxListItem("WrapUp", 5),
            New ClientFormGlobals.ComboBoxListItem("Busy", 9),
            New ClientFormGlobals.ComboBoxListItem("Pending", 12),
            New ClientFormGlobals.ComboBoxListItem("Monitoring", 8),
            New ClientFormGlobals.ComboBoxListItem("Reconnecting", 10),
            New ClientFormGlobals.ComboBoxListItem("Forced", 11),
            New ClientFormGlobals.ComboBoxListItem("Taking", 6)
        }

        ' Set up the agent status combo box.
        With (ComboBoxAgentStatus)
            ' Agent status Ids are not in display order: "Busy" at index 6 has Id 9, "Pending" at
            ' index 7 has Id 12, and "Taking" at the end has Id 6. Filtering therefore depends on
            ' SelectedValue; reordering entries is safe only if each keeps its Id.
            .DataSource = agentStatusListItems
            .DisplayMember = "Name"
            .ValueMember = "Id"
        End With

        ' Adjust the combo box width.
        ClientFormGlobals.AdjustComboBoxWidth(ComboBoxAgentStatus)

        ' Create the call type combo box item list.
        Dim callTypeListItems As New ArrayList() From {
            New ClientFormGlobals.ComboBoxListItem("(All)", 0),
            New ClientFormGlobals.ComboBoxListItem("Incoming", 1),
            New ClientFormGlobals.ComboBoxListItem("Callback", 3)
        }

        ' Set up the call type combo box.
        With (ComboBoxAgentCallType)
            ' Same Ids as the call log call type list, including the gap at 2, so "Callback" again
            ' yields 3.
            .DataSource = callTypeListItems
            .DisplayMember = "Name"
            .ValueMember = "Id"
        End With

        ' Adjust the combo box width.
        ClientFormGlobals.AdjustComboBoxWidth(ComboBoxAgentCallType)

        ' Prepare the date range host.
        Dim dateRangeHost As New ToolStripControlHost(TableLayoutPanelAgentLogDateRange) With {
            .AutoSize = True
        }

        ' Prepare the team ID host.
        Dim teamHost As New ToolStripControlHost(TableLayoutPanelAgentLogTeamID) With {
            .AutoSize = True
        }

        ' Prepare the agent ID host.
        Dim agentHost As New ToolStripControlHost(TableLayoutPanelAgentLogAgentID) With {
            .AutoSize = True
        }

        ' Prepare the queue ID host.
        Dim queueHost As New ToolStripControlHost(TableLayoutPanelAgentLogQueueID) With {
            .AutoSize = True
        }

        ' Prepare the agent status host.
        Dim agentStatusHost As New ToolStripControlHost(TableLayoutPanelAgentStatus) With {
            .AutoSize = True
        }

        ' Prepare the call type host.
        Dim callTypeHost As New ToolStripControlHost(TableLayoutPanelAgentCallType) With {
            .AutoSize = True
        }

        ' Prepare the button host.
        Dim buttonHost As New ToolStripControlHost(TableLayoutPanelResetAgentLogFilter) With {
            .AutoSize = True
        }

        ' Add the tool strip items.
        With (ToolStripAgentLog)
            ' Layout is batched so the hosts and separators are laid out once, at the matching
            ' ResumeLayout.
            .SuspendLayout()

            With (.Items)
                ' Item positions match the call log strip, with the agent status filter in slot 6
                ' where call status sits there. This keeps the margin indices identical across the
                ' two methods.
                .Add(dateRangeHost)
                .Item(0).Margin = New Padding(0, 0, 15, 0)
                .Add(New ToolStripSeparator)
                .Add(New ToolStripSeparator)
                .Item(2).Margin = New Padding(0, 0, 5, 0)
                .Add(queueHost)
                .Item(3).Margin = New Padding(0, 0, 15, 0)
                .Add(teamHost)
                .Item(4).Margin = New Padding(0, 0, 15, 0)
                .Add(agentHost)
                .Item(5).Margin = New Padding(0, 0, 15, 0)
                .Add(agentStatusHost)
                .Item(6).Margin = New Padding(0, 0, 15, 0)
                .Add(callTypeHost)
                ' Index 7 is the call type host, whose 30-pixel gap precedes the reset button.
                .Item(7).Margin = New Padding(0, 0, 30, 0)
                .Add(buttonHost)
            End With

            ' Forces the layout pass now so the auto-sized hosts are measured with all items
            ' present.
            .ResumeLayout(True)
        End With
    End Sub

    ''' <summary>Sets the tooltips and user controls on the QueueLog tab.</summary>
    Private Sub prvConfigureQueueLogToolStrip()
        ' Verbose trace of the method name, matching the other two configuration methods.
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name)
        ' Setup the labels tooltips.
        With (m_FormToolTips)
            ' The queue tab has no call type filter, so only five labels receive tooltips here.
            .SetToolTip(LabelQueueLogAgentID, "Limit display to a specific AgentID number.")
            .SetToolTip(LabelQueueLogCallEndStatus, "Limit display to a specific CallEndStatus value.")
            .SetToolTip(LabelQueueLogDateRange, "Date range of log records to display.")
            .SetToolTip(LabelQueueLogQueueID, "Limit display to a specific QueueID number.")
            .SetToolTip(LabelQueueLogTeamID, "Limit display to a specific TeamID number.")
        End With

        ' Set up combo boxes.

        ' Create the date range combo box item list.
        Dim dateRangeListItems As New ArrayList() From {
            New ClientFormGlobals.ComboBoxListItem("All dates", 0),
            New ClientFormGlobals.ComboBoxListItem("Current day", 1),
            New ClientFormGlobals.ComboBoxListItem("Current week", 2),
            New ClientFormGlobals.ComboBoxListItem("Current month", 3),
            New ClientFormGlobals.ComboBoxListItem("Current year", 4),
            New ClientFormGlobals.ComboBoxListItem("Previous day", 5),
            New ClientFormGlobals.ComboBoxListItem("Previous week", 6),
            New ClientFormGlobals.ComboBoxListItem("Previous month", 7),
            New ClientFormGlobals.ComboBoxListItem("Previous year", 8),
            New ClientFormGlobals.ComboBoxListItem("Last 30 days", 9),
            New ClientFormGlobals.ComboBoxListItem("Last 60 days", 10),
            New ClientFormGlobals.ComboBoxListItem("Last 3 months", 11),
            New ClientFormGlobals.ComboBoxListItem("Last 6 months", 12),
            New ClientFormGlobals.ComboBoxListItem("Last 12 months", 13),
            New ClientFormGlobals.ComboBoxListItem("Custom dates", 14)
        }

        ' Set up the combo box.
        With (ComboBoxQueueLogDateRange)
            ' Same Id-ordered date range list as the other tabs, so index and value coincide.
            .DataSource = dateRangeListItems
            .DisplayMember = "Name"
            .ValueMember = "Id"
        End With

        ' Adjust the combo box width.
        ClientFormGlobals.AdjustComboBoxWidth(ComboBoxQueueLogDateRange)

        ' Create the queue call status combo box item list.
        Dim queueCallStatusListItems As New ArrayList() From {
            New ClientFormGlobals.ComboBoxListItem("(All)", 0),
            New ClientFormGlobals.ComboBoxListItem("Disconnect", 1),
            New ClientFormGlobals.ComboBoxListItem("Agent", 2),
            New ClientFormGlobals.ComboBoxListItem("Message", 3),
            New ClientFormGlobals.ComboBoxListItem("Redirect", 4),
            New ClientFormGlobals.ComboBoxListItem("CallBack", 5),
            New ClientFormGlobals.ComboBoxListItem("NoAgents", 6),
            New ClientFormGlobals.ComboBoxListItem("Overflowed", 8),
            New ClientFormGlobals.ComboBoxListItem("Terminated", 7)
        }

        ' Set up the queue call status combo box.
        With (ComboBoxQueueLogCallEndStatus)
            ' Same Ids and ordering as the call log call status list: "Overflowed" (8) precedes
            ' "Terminated" (7), so index 8 yields value 7.
            .DataSource = queueCallStatusListItems
            .DisplayMember = "Name"
            .ValueMember = "Id"
        End With

        ' Adjust the combo box width.
        ClientFormGlobals.AdjustComboBoxWidth(ComboBoxQueueLogCallEndStatus)

        ' Prepare the date range host.
        Dim dateRangeHost As New ToolStripControlHost(TableLayoutPanelQueueLogDateRange) With {
            .AutoSize = True
        }

        ' Prepare the team ID host.
        Dim teamHost As New ToolStripControlHost(TableLayoutPanelQueueLogTeamID) With {
            .AutoSize = True
        }

        ' Prepare the agent ID host.
        Dim agentHost As New ToolStripControlHost(TableLayoutPanelQueueLogAgentID) With {
            .AutoSize = True
        }

        ' Prepare the queue ID host.
        Dim queueHost As New ToolStripControlHost(TableLayoutPanelQueueLogQueueID) With {
            .AutoSize = True
        }

        ' Prepare the call status host.
        Dim callStatusHost As New ToolStripControlHost(TableLayoutPanelQueueLogCallEndStatus) With {
            .AutoSize = True
        }

        ' Prepare the button host.
        Dim buttonHost As New ToolStripControlHost(TableLayoutPanelResetQueueLogFilter) With {
            .AutoSize = True
        }

        ' Add the tool strip items.
        With (ToolStripQueueLog)
            ' Layout is suspended while the eight items are added and their margins set.
            .SuspendLayout()

            With (.Items)
                ' With no call type host, this strip holds one item fewer. Positions run 0 date
                ' range, 1 and 2 separators, 3 queue, 4 team, 5 agent, 6 call status, 7 reset
                ' button.
                .Add(dateRangeHost)
                .Item(0).Margin = New Padding(0, 0, 15, 0)
                .Add(New ToolStripSeparator)
                .Add(New ToolStripSeparator)
                .Item(2).Margin = New Padding(0, 0, 5, 0)
                .Add(queueHost)
                .Item(3).Margin = New Padding(0, 0, 15, 0)
                .Add(teamHost)
                .Item(4).Margin = New Padding(0, 0, 15, 0)
                .Add(agentHost)
                .Item(5).Margin = New Padding(0, 0, 15, 0)
                .Add(callStatusHost)
                ' Because call type is absent, the 30-pixel gap before the button moves to index
                ' 6, the call status host. Copying index 7 from the other methods would instead
                ' set the margin on the button itself.
                .Item(6).Margin = New Padding(0, 0, 30, 0)
                ' The reset button ends up at index 7 and keeps its default margin.
                .Add(buttonHost)
            End With

            ' The immediate layout pass sizes the auto-sized hosts once all items are present.
            .ResumeLayout(True)
        End With
    End Sub

#End Region

#End Region

#Region "Data Scrubbers"

#Region "QueueLog"

#End Region

#End Region

#End Region

End Class
