''' <summary>
''' The reports program's jobs against the two stand-ins: logon, opening the database, each kind of
''' report window with its subreports, drillthrough and Back, and the user field labels.
''' Each run writes its own calls and agent statuses under fresh agent, team and queue IDs.
''' </summary>
Public Class ReportsTests
    ''' <summary>
    ''' A random suffix from 100000 to 999998 (Next excludes its upper bound) keeps each run's IDs
    ''' apart from rows that earlier runs left in the same database. The leading digits 8, 7 and 6
    ''' keep agent, team and queue IDs apart from each other. For example, suffix 123456 gives agent
    ''' 8123456, team 7123456 and queue 6123456.
    ''' </summary>
    Private Shared ReadOnly Suffix As String = (New Random().Next(100000, 999999)).ToString()
    ''' <summary>
    ''' Tests make further agents and teams by appending one digit, such as AgentId &amp; "1" or
    ''' TeamId &amp; "5", so these are also new in each run and differ from the seeded ones.
    ''' </summary>
    Private Shared ReadOnly AgentId As String = "8" & Suffix
    Private Shared ReadOnly TeamId As String = "7" & Suffix
    Private Shared ReadOnly QueueId As String = "6" & Suffix
    ''' <summary>
    ''' The two call GUIDs are fixed for the run so that Seed can link the calls to each other as
    ''' parent and child.
    ''' </summary>
    Private Shared ReadOnly FirstCall As Guid = Guid.NewGuid()
    Private Shared ReadOnly SecondCall As Guid = Guid.NewGuid()
    ''' <summary>
    ''' The flag is shared, so seeding happens once per process even though xUnit builds a new
    ''' instance for every fact.
    ''' </summary>
    Private Shared _seeded As Boolean

    Public Sub New()
        StandIns.EnsureDatabase()
        StandIns.EnsureCXServer()
        SyncLock GetType(ReportsTests)
            ' The flag is set only after Seed returns, so if Seed throws, the next constructor
            ' seeds again.
            If Not _seeded Then Seed()
            _seeded = True
        End SyncLock
        ' The first user-field label "Color" is what the contact listing test expects to see above
        ' the seeded F0 value 'blue'.
        _reportInputItemLabels = New ReportFormUtils.ReportInputItemLabels With {.User0 = "Color"}
    End Sub

    ''' <summary>Two calls of the test agent, the second transferred from the first, and two statuses.</summary>
    Private Shared Sub Seed()
        ' Each call starts started + CallID minutes and ends 2 minutes later, so the first call
        ' runs from 29 to 27 minutes ago and the second from 28 to 26 minutes ago. Both fall
        ' inside the yesterday-to-today range that ViewReport sets.
        Dim started As Date = Date.Now.AddMinutes(-30)
        ' The second call gets the same notes with "first" replaced by "second", so a drillthrough
        ' into either call shows a note that the drillthrough test can match.
        Dim notes As String = "<CallNotes><CallNote><Created>2026-01-01T10:00:00</Created><NoteText>first note</NoteText></CallNote></CallNotes>"
        Using cn As New SqlConnection(StandIns.DatabaseConnectionString)
            cn.Open()
            ' CObj and CType(Nothing, Object) give Parent and Child the type Object in both
            ' anonymous objects, so the array literal has one element type. Only the first ANI
            ' starts with 555, which the contact listing searches for.
            For Each c In {New With {.Guid = FirstCall, .Id = 1, .Hold = 10, .Ani = "555" & Suffix, .Parent = CType(Nothing, Object), .Child = CObj(SecondCall), .Notes = notes},
                           New With {.Guid = SecondCall, .Id = 2, .Hold = 40, .Ani = "444" & Suffix, .Parent = CObj(FirstCall), .Child = CType(Nothing, Object), .Notes = notes.Replace("first", "second")}}
                ' The values written as literals are the same for both calls: CallType 0,
                ' ConnectSeconds 100, WrapSeconds 5, EndStatus 0 and F0 'blue'.
                Using cmd As New SqlCommand("INSERT INTO CallLog (GUID, CallGuid, CallID, CallType, StartTime, EndTime, HoldSeconds, ConnectSeconds, WrapSeconds, AgentID, AgentName, EndStatus, TeamID, TeamName, QueueID, QueueName, ANI, F0, CallNotes, ParentCallGuid, ChildCallGuid) " &
                                            "VALUES (@GUID, @CallGuid, @CallID, 0, @StartTime, @EndTime, @Hold, 100, 5, @AgentID, 'Test Agent', 0, @TeamID, 'Test Team', @QueueID, 'Test Queue', @ANI, 'blue', @Notes, @Parent, @Child)", cn)
                    ' Each row gets its own GUID, while CallGuid carries the call's identity that
                    ' the parent and child links refer to.
                    cmd.Parameters.AddWithValue("@GUID", Guid.NewGuid())
                    cmd.Parameters.AddWithValue("@CallGuid", c.Guid)
                    cmd.Parameters.AddWithValue("@CallID", c.Id)
                    cmd.Parameters.AddWithValue("@StartTime", started.AddMinutes(c.Id))
                    cmd.Parameters.AddWithValue("@EndTime", started.AddMinutes(c.Id + 2))
                    ' Hold times of 10 and 40 seconds are what the hold-time statistics test
                    ' expects to see counted.
                    cmd.Parameters.AddWithValue("@Hold", c.Hold)
                    cmd.Parameters.AddWithValue("@AgentID", AgentId)
                    cmd.Parameters.AddWithValue("@TeamID", TeamId)
                    cmd.Parameters.AddWithValue("@QueueID", QueueId)
                    cmd.Parameters.AddWithValue("@ANI", c.Ani)
                    cmd.Parameters.AddWithValue("@Notes", c.Notes)
                    ' SqlCommand treats a parameter whose value is Nothing as not supplied, so
                    ' DBNull.Value is passed to store SQL NULL.
                    cmd.Parameters.AddWithValue("@Parent", If(c.Parent, DBNull.Value))
                    cmd.Parameters.AddWithValue("@Child", If(c.Child, DBNull.Value))
                    cmd.ExecuteNonQuery()
                End Using
            Next
            ' Status 1 runs from 20 to 10 minutes ago and status 8 from 10 to 5 minutes ago. These
            ' two rows are what the status activity test counts.
            For Each s In {New With {.Status = 1, .Start = -20, .Stop = -10}, New With {.Status = 8, .Start = -10, .Stop = -5}}
                Using cmd As New SqlCommand("INSERT INTO AgentLog (GUID, AgentGuid, AgentID, AgentName, AgentStatus, StatusStartTime, StatusEndTime, CallType) VALUES (@GUID, @AgentGuid, @AgentID, 'Test Agent', @Status, @Start, @Stop, 0)", cn)
                    cmd.Parameters.AddWithValue("@GUID", Guid.NewGuid())
                    ' Each status row gets a fresh AgentGuid, which no Agents row written here
                    ' uses.
                    cmd.Parameters.AddWithValue("@AgentGuid", Guid.NewGuid())
                    cmd.Parameters.AddWithValue("@AgentID", AgentId)
                    cmd.Parameters.AddWithValue("@Status", s.Status)
                    cmd.Parameters.AddWithValue("@Start", Date.Now.AddMinutes(s.Start))
                    cmd.Parameters.AddWithValue("@Stop", Date.Now.AddMinutes(s.Stop))
                    cmd.ExecuteNonQuery()
                End Using
            Next
        End Using
    End Sub

    ''' <summary>Opens the report window as the main window does and views the report for today.</summary>
    Private Shared Function ViewReport(reportName As String, id As String, showDetail As Boolean, Optional likeId As String = "", Optional toId As String = Nothing) As ReportViewForm
        ' The report window takes its connection and administrator flag from the client's
        ' ReportsData after Startup, rather than opening the database itself.
        Dim client As New TeamQReportsClient
        client.Startup(StandIns.DatabaseConnectionString)
        Dim form As New ReportViewForm With {.ReportName = reportName, .DatabaseConnection = client.ReportsData.Connection,
                                             .UserIsAdministrator = client.ReportsData.IsAdministrator(), .ShowDetailDefault = showDetail,
                                             .Size = New Drawing.Size(1600, 900)}
        ' Showing the form first raises its Load, so the values set below come after anything Load
        ' does, and they are what the click reads.
        form.Show()
        ' The range from yesterday to today takes in the seeded rows, which are stamped minutes
        ' before now.
        form.DateTimePickerFromDate.Value = Date.Today.AddDays(-1)
        form.DateTimePickerToDate.Value = Date.Today
        form.TextBoxFromID.Text = id
        ' When no toId is given, the range covers the single ID.
        form.TextBoxToID.Text = If(toId, id)
        ' The contact listing passes empty IDs and gives the calling party here.
        form.TextBoxLikeID.Text = likeId
        ' PerformClick runs the click handler at once, so the report is built before this returns.
        ' The caller disposes the form.
        form.ButtonViewReport.PerformClick()
        Return form
    End Function

    ''' <summary>The viewer's labels, grids and Back button, in the order they stand.</summary>
    Private Shared Function Shown(parent As Control) As IEnumerable(Of Control)
        ' Labels, grids and buttons are returned as they are, without searching inside them. Any
        ' other control is searched recursively. Both happen in the order of each Controls
        ' collection.
        Return parent.Controls.Cast(Of Control).SelectMany(Function(c) If(TypeOf c Is Label OrElse TypeOf c Is DataGridView OrElse TypeOf c Is Button, {c}, Shown(c)))
    End Function

    ''' <summary>What a user reads in the viewer: each label, each grid's headings and rows.</summary>
    Private Shared Function ShownText(viewer As Control) As String
        ' Grids are turned into text by GridText, and every other control gives its Text. The
        ' parts are joined with line feeds, so the Back button's caption is included too.
        Return String.Join(vbLf, Shown(viewer).Select(Function(c) If(TypeOf c Is DataGridView, GridText(CType(c, DataGridView)), c.Text)))
    End Function

    Private Shared Function GridText(grid As DataGridView) As String
        ' The first line holds the column headers, and each further line holds one row's formatted
        ' values. For example, cells 0, 1, 1, 0, 0 give "0 | 1 | 1 | 0 | 0", which the statistics
        ' test matches.
        Return String.Join(vbLf, {String.Join(" | ", grid.Columns.Cast(Of DataGridViewColumn).Select(Function(x) x.HeaderText))}.Concat(
            grid.Rows.Cast(Of DataGridViewRow).Select(Function(r) String.Join(" | ", r.Cells.Cast(Of DataGridViewCell).Select(Function(x) CStr(x.FormattedValue))))))
    End Function

    ''' <summary>Clicks the first grid cell that reads text, as a user's click on that link does.</summary>
    Private Shared Sub ClickLink(viewer As Control, text As String)
        ' The match is made on the cell's Value, not its formatted text. First throws, and so
        ' fails the test, if no grid holds that text.
        Dim cell As DataGridViewCell = Shown(viewer).OfType(Of DataGridView).SelectMany(Function(g) g.Rows.Cast(Of DataGridViewRow)).SelectMany(Function(r) r.Cells.Cast(Of DataGridViewCell)).First(Function(c) CStr(c.Value) = text)
        ' OnCellClick is protected. Invoking it by reflection raises the grid's CellClick for that
        ' cell's column and row, with no need for screen coordinates.
        GetType(DataGridView).GetMethod("OnCellClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(cell.DataGridView, {New DataGridViewCellEventArgs(cell.ColumnIndex, cell.RowIndex)})
    End Sub

    ''' <summary>The grids shown after each label that starts so, up to the next such label: a
    ''' group's heading or summary, and what stands under it.</summary>
    Private Shared Function GridsAfter(viewer As Control, labelStart As String) As List(Of KeyValuePair(Of String, List(Of DataGridView)))
        ' Each group is keyed by the full label text and collects the grids found up to the next
        ' matching label.
        Dim groups As New List(Of KeyValuePair(Of String, List(Of DataGridView)))
        For Each c As Control In Shown(viewer)
            If TypeOf c Is Label AndAlso c.Text.StartsWith(labelStart) Then
                groups.Add(New KeyValuePair(Of String, List(Of DataGridView))(c.Text, New List(Of DataGridView)))
            ElseIf TypeOf c Is DataGridView AndAlso groups.Count > 0 Then
                ' A grid after a label that does not match, such as a group heading, still goes to
                ' the latest matching label. So in the activity tests Value(0) is the counts
                ' summary and Value(2) is the call listing.
                groups.Last().Value.Add(CType(c, DataGridView))
            End If
        Next
        Return groups
    End Function

    ''' <summary>The sum of a summary grid's count column.</summary>
    Private Shared Function Counted(grid As DataGridView, header As String) As Integer
        ' Single throws unless exactly one column has that header.
        Dim column As Integer = grid.Columns.Cast(Of DataGridViewColumn).Single(Function(x) x.HeaderText = header).Index
        Return grid.Rows.Cast(Of DataGridViewRow).Sum(Function(r) CInt(r.Cells(column).Value))
    End Function

    ''' <summary>Runs one statement with its values as @p0, @p1, ...</summary>
    Private Shared Sub Execute(sql As String, ParamArray values() As Object)
        Using cn As New SqlConnection(StandIns.DatabaseConnectionString)
            cn.Open()
            Using cmd As New SqlCommand(sql, cn)
                For i As Integer = 0 To values.Length - 1
                    ' A Nothing value becomes SQL NULL. A parameter may appear more than once in
                    ' the statement, as @p0 does in AddCall.
                    cmd.Parameters.AddWithValue("@p" & i, If(values(i), DBNull.Value))
                Next
                cmd.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    ''' <summary>A call of a team, taken by an agent and from a queue where these are given.</summary>
    Private Shared Sub AddCall(team As String, agent As String, Optional queue As String = Nothing)
        ' GUID and CallGuid share @p0. The call starts 20 minutes ago with no EndTime and has hold
        ' 5, connect 50 and wrap 5 seconds. A Nothing agent or queue is stored as NULL, which the
        ' tests expect to be grouped under "AgentID: None".
        Execute("INSERT INTO CallLog (GUID, CallGuid, CallID, CallType, StartTime, HoldSeconds, ConnectSeconds, WrapSeconds, AgentID, EndStatus, TeamID, QueueID) " &
                "VALUES (@p0, @p0, 3, 0, @p1, 5, 50, 5, @p2, 0, @p3, @p4)", Guid.NewGuid(), Date.Now.AddMinutes(-20), agent, team, queue)
    End Sub

    <Fact>
    Public Sub Logon_RefusesAWrongCodeAndReadsTheRoleOfTheSeededUser()
        Using cx As New CXWebServices.CCXAPI("127.0.0.1")
            ' ThrowsAny also accepts derived exceptions, so the check on the type's name pins the
            ' exact class.
            Assert.Equal("SoapException", Assert.ThrowsAny(Of Exception)(Function() cx.LogonMaibox("1001", "9999", "")).GetType().Name)
        End Using
        Using cx As New CXWebServices.CCXAPI("127.0.0.1")
            Assert.True(cx.LogonMaibox("1001", "1234", ""))
            Assert.True(cx.GetTeamQRole("1001") > 0)
            cx.Logoff()
        End Using
    End Sub

    <Fact>
    Public Sub AgentCallActivity_ShowsTheAgentsCallsWithTheirSummary_AndDrillsThroughAndBack()
        Using form = ViewReport("AgentCallActivity", AgentId, True)
            Dim text As String = ShownText(form.ReportViewerMain)
            ' The viewer shows each dataset as a label of the form "name: n row(s)", so the
            ' agent's two seeded calls give 2 here.
            Assert.Contains("CallLogDataSet: 2 row(s)", text)
            Assert.Contains("AgentCallStatsCountsDataSet: 1 row(s)", text)
            ClickLink(form.ReportViewerMain, "SingleCallDetail")
            ' Either call's detail may be the one linked first, so the pattern accepts both notes.
            Assert.Matches("(first|second) note", ShownText(form.ReportViewerMain))
            ' While the viewer is drilled through, the parameter panel is disabled.
            Assert.False(form.TableLayoutPanelViewReport.Enabled)
            ' Exactly one Back button must be shown.
            Shown(form.ReportViewerMain).OfType(Of Button).Single(Function(b) b.Text = "< Back").PerformClick()
            Assert.Contains("AgentCallActivity ", ShownText(form.ReportViewerMain))
            ' From the restored report, CallHistory lists both calls again, the first and the one
            ' transferred from it.
            ClickLink(form.ReportViewerMain, "CallHistory")
            Assert.Contains("CallLogDataSet: 2 row(s)", ShownText(form.ReportViewerMain))
        End Using
    End Sub

    <Fact>
    Public Sub ActivityReports_HideTheCallRowsUnlessDetailsAreExpanded()
        Using form = ViewReport("QueueCallActivity", QueueId, False)
            Dim text As String = ShownText(form.ReportViewerMain)
            ' With details collapsed the summaries stay, but the seeded first call's ANI must not
            ' appear anywhere.
            Assert.Contains("(details not expanded)", text)
            Assert.Contains("QueueCallStatsDurationsDataSet: 1 row(s)", text)
            Assert.DoesNotContain("555" & Suffix, text)
        End Using
    End Sub

    <Fact>
    Public Sub TeamCallActivityByAgent_SummarisesExactlyTheCallsListedUnderEachTeamAndAgent()
        ' Beside the two calls of the test agent in the test team: one call with no agent in that
        ' team, and one call with and one without an agent in a second team.
        Dim secondTeam As String = TeamId & "1"
        Dim secondAgent As String = AgentId & "1"
        ' With these calls the test team has three: two with the test agent and one without. The
        ' second team has two: one with an agent and one without.
        AddCall(TeamId, Nothing)
        AddCall(secondTeam, secondAgent)
        AddCall(secondTeam, Nothing)
        ' The range runs from TeamId to secondTeam, and four team-and-agent groups are expected
        ' within it.
        Using form = ViewReport("TeamCallActivityByAgent", TeamId, True, toId:=secondTeam)
            ' Each group shows its summary (counts, durations), then the calls listed under it.
            Dim summaries = GridsAfter(form.ReportViewerMain, "TeamCallStatsCountsDataSet:")
            ' For each group, the listed calls must equal the CallCount total. For example, the
            ' test team with the test agent gives CallCount 2 and 2 listed rows.
            Assert.All(summaries, Sub(s) Assert.Equal(s.Value(2).Rows.Count, Counted(s.Value(0), "CallCount")))
            Assert.Equal(4, summaries.Count)
            Dim headings = Shown(form.ReportViewerMain).Select(Function(c) c.Text).ToList()
            ' Headings put two spaces between the team and agent parts.
            Assert.Contains("TeamID: " & secondTeam & "  AgentID: " & secondAgent, headings)
            Assert.Contains("TeamID: " & TeamId & "  AgentID: None", headings)
        End Using
    End Sub

    <Fact>
    Public Sub TeamCallListingByAgent_ListsAnAgentsCallsUnderEachOfHisTeams()
        Dim firstTeam As String = TeamId & "5"
        Dim secondTeam As String = TeamId & "6"
        Dim agent As String = AgentId & "5"
        ' Expected groups: the first team with the agent has 2 calls, the first team with no agent
        ' has 1, and the second team with the agent has 1.
        AddCall(firstTeam, agent)
        AddCall(firstTeam, agent)
        AddCall(firstTeam, Nothing)
        AddCall(secondTeam, agent)
        Using form = ViewReport("TeamCallListingByAgent", firstTeam, True, toId:=secondTeam)
            ' Here the first grid after each heading is that group's call listing.
            Dim groups = GridsAfter(form.ReportViewerMain, "TeamID: ").Select(Function(g) g.Key & " | " & g.Value(0).Rows.Count)
            ' Both sides are sorted, so the order of the groups on screen does not matter.
            Assert.Equal({"TeamID: " & firstTeam & "  AgentID: " & agent & " | 2", "TeamID: " & firstTeam & "  AgentID: None | 1",
                          "TeamID: " & secondTeam & "  AgentID: " & agent & " | 1"}.OrderBy(Function(x) x), groups.OrderBy(Function(x) x))
        End Using
    End Sub

    <Fact>
    Public Sub QueueCallActivityByTeam_SummarisesExactlyTheCallsOfEachQueueAndTeam()
        ' A team answering two calls of one queue and one of another.
        Dim team As String = TeamId & "2"
        Dim firstQueue As String = QueueId & "2"
        Dim secondQueue As String = QueueId & "3"
        ' One team takes two calls from the first queue and one from the second, which gives two
        ' summaries, one per queue.
        AddCall(team, Nothing, firstQueue)
        AddCall(team, Nothing, firstQueue)
        AddCall(team, Nothing, secondQueue)
        Using form = ViewReport("QueueCallActivityByTeam", firstQueue, True, toId:=secondQueue)
            Dim summaries = GridsAfter(form.ReportViewerMain, "QueueCallStatsCountsDataSet:")
            Assert.All(summaries, Sub(s) Assert.Equal(s.Value(2).Rows.Count, Counted(s.Value(0), "CallCount")))
            Assert.Equal(2, summaries.Count)
            Assert.Contains("QueueID: " & secondQueue & "  TeamID: " & team, Shown(form.ReportViewerMain).Select(Function(c) c.Text))
        End Using
    End Sub

    <Fact>
    Public Sub QueueCallListingByTeam_ListsATeamsCallsUnderEachOfItsQueues()
        Dim team As String = TeamId & "7"
        Dim firstQueue As String = QueueId & "7"
        Dim secondQueue As String = QueueId & "8"
        AddCall(team, Nothing, firstQueue)
        AddCall(team, Nothing, firstQueue)
        AddCall(team, Nothing, secondQueue)
        Using form = ViewReport("QueueCallListingByTeam", firstQueue, True, toId:=secondQueue)
            Dim groups = GridsAfter(form.ReportViewerMain, "QueueID: ").Select(Function(g) g.Key & " | " & g.Value(0).Rows.Count)
            Assert.Equal({"QueueID: " & firstQueue & "  TeamID: " & team & " | 2", "QueueID: " & secondQueue & "  TeamID: " & team & " | 1"}.OrderBy(Function(x) x),
                         groups.OrderBy(Function(x) x))
        End Using
    End Sub

    <Fact>
    Public Sub TeamCallStatistics_CountsTheTeamsCallsByHoldTime()
        Using form = ViewReport("TeamCallStatistics", TeamId, True)
            Dim text As String = ShownText(form.ReportViewerMain)
            ' The team's calls are summarised in a single counts row.
            Assert.Contains("TeamCallStatsCountsDataSet: 1 row(s)", text)
            ' Hold times of 10 and 40 seconds fall in the first two 30-second bands.
            Assert.Contains("0 | 1 | 1 | 0 | 0", text)
        End Using
    End Sub

    <Fact>
    Public Sub AgentStatusActivity_ShowsTheAgentsStatusesAndTheirStatistics()
        Using form = ViewReport("AgentStatusActivity", AgentId, True)
            Dim text As String = ShownText(form.ReportViewerMain)
            ' Both seeded statuses of the test agent are listed, and the statistics give one row
            ' each.
            Assert.Contains("AgentStatusActivityDataSet: 2 row(s)", text)
            Assert.Contains("AgentStatusStatisticsDataSet: 2 row(s)", text)
        End Using
    End Sub

    <Fact>
    Public Sub TeamStatusActivityByAgent_SummarisesAnAgentsStatusesInEachOfHisTeamsApart()
        ' An agent in two teams, with two statuses.
        Dim firstTeam As String = TeamId & "3"
        Dim secondTeam As String = TeamId & "4"
        Dim agent As String = AgentId & "3"
        Dim agentGuid As Guid = Guid.NewGuid()
        ' The agent needs an Agents row with this GUID so that the Memberships rows below can tie
        ' it to both teams.
        Execute("INSERT INTO Agents (GUID, AgentID, AgentName) VALUES (@p0, @p1, 'Two Teams Agent')", agentGuid, agent)
        For Each team As String In {firstTeam, secondTeam}
            Dim teamGuid As Guid = Guid.NewGuid()
            Execute("INSERT INTO Teams (GUID, TeamID, TeamName) VALUES (@p0, @p1, 'Test Team')", teamGuid, team)
            Execute("INSERT INTO Memberships (GUID, TeamGUID, AgentGUID) VALUES (@p0, @p1, @p2)", Guid.NewGuid(), teamGuid, agentGuid)
        Next
        ' Two status-1 periods are written, from 20 to 15 and from 10 to 5 minutes ago, under the
        ' same AgentGuid as the memberships.
        For Each started As Integer In {-20, -10}
            Execute("INSERT INTO AgentLog (GUID, AgentGuid, AgentID, AgentStatus, StatusStartTime, StatusEndTime, CallType) VALUES (@p0, @p1, @p2, 1, @p3, @p4, 0)",
                    Guid.NewGuid(), agentGuid, agent, Date.Now.AddMinutes(started), Date.Now.AddMinutes(started + 5))
        Next
        Using form = ViewReport("TeamStatusActivityByAgent", firstTeam, True, toId:=secondTeam)
            ' Each group shows its summary, then the statuses listed under it.
            Dim summaries = GridsAfter(form.ReportViewerMain, "TeamStatusStatisticsDataSet:")
            ' Here Value(1) is the status listing under each team's summary, and its row count
            ' must equal the StatusCount total.
            Assert.All(summaries, Sub(s) Assert.Equal(s.Value(1).Rows.Count, Counted(s.Value(0), "StatusCount")))
            Assert.Equal(2, summaries.Count)
            Assert.Contains("ReportTeamID: " & secondTeam & "  AgentID: " & agent, Shown(form.ReportViewerMain).Select(Function(c) c.Text))
        End Using
    End Sub

    <Fact>
    Public Sub ContactListing_FindsTheCallsOfACallingParty_UnderTheUserFieldLabels()
        ' The IDs are left empty and the calling party is given as the like text. Only the first
        ' call's ANI matches it, and its F0 value shows under the "Color" label.
        Using form = ViewReport("ContactCallListingByCallingParty", "", True, "555" & Suffix)
            Dim text As String = ShownText(form.ReportViewerMain)
            Assert.Contains("CallLogDataSet: 1 row(s)", text)
            Assert.Contains("Color", text)
            Assert.Contains("blue", text)
        End Using
    End Sub

    ' The "Previous week" range ends on the last Sunday before today, also when today is a Sunday,
    ' and starts on the Monday six days before it.
    <Fact>
    Public Sub PreviousWeekIsTheMondayToSundayWeekBeforeThisOne()
        ' The form is shown without a database connection, since only the date pickers are read.
        Using form As New ReportViewForm With {.ReportName = "AgentCallActivity"}
            form.Show()
            form.ComboBoxDateRange.SelectedIndex = 6
            ' Setting SelectedIndex in code does not raise SelectionChangeCommitted, so the
            ' protected method is invoked to run what a user's choice runs.
            GetType(ComboBox).GetMethod("OnSelectionChangeCommitted", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(form.ComboBoxDateRange, {EventArgs.Empty})
            ' DayOfWeek counts Sunday as 0, so subtracting it lands on the last Sunday. On a
            ' Sunday, 7 days are subtracted instead. For example, on a Wednesday (3) the range
            ' runs from the Monday 9 days back to the Sunday 3 days back.
            Dim lastSunday As Date = Date.Today.AddDays(-If(Date.Today.DayOfWeek = DayOfWeek.Sunday, 7, CInt(Date.Today.DayOfWeek)))
            Assert.Equal(lastSunday, form.DateTimePickerToDate.Value.Date)
            Assert.Equal(lastSunday.AddDays(-6), form.DateTimePickerFromDate.Value.Date)
        End Using
    End Sub

    ' LogonForm with the server setting: an address with no port gets the CX port 18276, also when
    ' its text ends in 80, and a host name that begins with "http" is a host, not refused.
    <Fact>
    Public Sub Logon_AServerAddressWithoutPortGetsTheCXPort()
        For Each address As String In {"127.0.0.80", "httpserver"}
            Dim traced As New List(Of String)
            Using cx As New CXWebServices.CCXAPI(address)
                cx.TraceMethod = Sub(message) traced.Add(message)
                ' The logon may fail, and that is ignored, since only the traced server address is
                ' checked.
                Try
                    cx.LogonMaibox("1001", "1234", "")
                Catch ex As Exception
                End Try
            End Using
            Assert.Contains(traced, Function(message) message.Contains("Server='http://" & address & ":18276/'"))
        Next
    End Sub

    ' The day rollover (the timer's callback) while other threads trace: each rollover reopens the
    ' file and tracing goes on, also after TraceStop and TraceStart.
    <Fact>
    Public Sub Trace_GoesOnThroughDayRolloversWhileOtherThreadsWrite()
        ' The suffix gives this run a folder of its own under the temp path.
        Dim folder As String = IO.Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetTempPath(), "trace" & Suffix)).FullName
        ' prvMaintenanceTimerElapsed is private and static, so reflection is the way to run the
        ' rollover directly.
        Dim rollover = GetType(TeamQClientTrace).GetMethod("prvMaintenanceTimerElapsed", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static)
        TeamQClientTrace.TraceLevel = TeamQClientTrace.TraceLevelConstants.TraceLevelDebug
        TeamQClientTrace.TraceStart(folder)
        Dim writing As Boolean = True
        Dim writer As New Threading.Thread(Sub()
                                               While writing
                                                   TeamQClientTrace.TraceDebug("line")
                                               End While
                                           End Sub)
        writer.Start()
        For i = 1 To 20
            ' The rollovers run while the writer thread keeps tracing, and each one reopens the
            ' trace file.
            rollover.Invoke(Nothing, New Object() {Nothing})
        Next
        writing = False
        writer.Join()
        TeamQClientTrace.TraceStop()
        TeamQClientTrace.TraceStart(folder)
        TeamQClientTrace.TraceDebug("after restart")
        TeamQClientTrace.TraceStop()
        ' The trace level is shared state, so it is set back to none for the code that runs after
        ' this test.
        TeamQClientTrace.TraceLevel = TeamQClientTrace.TraceLevelConstants.TraceLevelNone
        Dim text As String = String.Concat(IO.Directory.GetFiles(folder).Select(Function(f) IO.File.ReadAllText(f)))
        ' 22 is the first TraceStart, plus 20 rollovers, plus the restart, counted across all the
        ' files in the folder.
        Assert.Equal(22, System.Text.RegularExpressions.Regex.Matches(text, "Tracing started").Count)
        Assert.Contains("after restart", text)
    End Sub
End Class
