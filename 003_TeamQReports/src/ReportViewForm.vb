' Runs one local RDLC report, picked by ReportName, in a ReportViewer against the SQL connection
' passed in through DatabaseConnection. On load it builds a parameter tool strip whose visible
' parts depend on the report name, and it fills the From/To date pickers from a date-range preset.
' Clicking View Report maps the report name to a loader method, binds the returned rows as the
' report's data source and sets the report parameters. Drillthrough and SubreportProcessing events
' reuse the same loaders, but read their dates and IDs back out of report parameters instead of
' the tool strip. Each loader builds a fresh ReportsDataSet and table adapter on the shared
' connection. The public properties must be set before the form loads, because Load and the
' tool-strip setup read them.
Option Explicit On

Imports System.Data.SqlClient
Imports System.Globalization
Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports System.Xml
Imports Microsoft.Reporting.WinForms
Imports TeamQReports.ReportsDataSetTableAdapters

''' <summary>
''' A new instance runs its events in this order: Load builds the tool strip and picks the date
''' preset, Shown picks the help topic, and only View Report or a drillthrough loads data. No query
''' runs until the user clicks View Report.
''' </summary>
Public Class ReportViewForm
#Region "Private fields"
    ''' <summary>
    ''' Prefix that every trace message in this form starts with, so log lines can be traced back to
    ''' this form.
    ''' </summary>
    Private Const MODULE_NAME As String = "ReportViewForm"
    ''' <summary>
    ''' Selects everything report-specific: the loader case in ButtonViewReport_Click, the rdlc file
    ''' name under Reports, the tool-strip labels and the help topic. A name matched by none of the
    ''' View Report cases makes that click raise NotImplementedException.
    ''' </summary>
    Private _reportName As String = ""
    ''' <summary>
    ''' Assigned to every table adapter's Connection before its Fill call. This form only reads and
    ''' assigns it and never opens, closes or disposes it.
    ''' </summary>
    Private _connection As SqlConnection
    ''' <summary>
    ''' Passed to every date-range Fill call together with _supervisorGuid, so the query receives
    ''' the caller's role along with the date and ID filters.
    ''' </summary>
    Private _userIsAdministrator As Boolean = False
    ''' <summary>
    ''' Guid.Empty is the default; the trace in ReportViewForm_Shown reports any other value as a
    ''' supervisor. The value is passed unchanged to every date-range Fill call.
    ''' </summary>
    Private _supervisorGuid As Guid = Guid.Empty
    ''' <summary>
    ''' Rebuilt by _setHelpTopicID each time the shown report changes; an empty value hides the help
    ''' button panel.
    ''' </summary>
    Private _helpTopicId As String = ""
    ''' <summary>
    ''' Read only once, in ReportViewForm_Load, to set the initial state of the Show Detail check
    ''' box.
    ''' </summary>
    Private _showDetailDefault As Boolean = False
#End Region
#Region "Private types"
    ''' <summary>
    ''' Item type for the date-range combo box. Binding uses Name as the displayed text and Id as
    ''' the value; ToString also returns the name, so the text shows even where DisplayMember is not
    ''' applied.
    ''' </summary>
    Private Structure ComboBoxListItem
        Private m_Name As String
        Private m_ID As Integer
        Public Sub New(name As String, id As Integer)
            Me.m_Name = name
            Me.m_ID = id
        End Sub
        Public ReadOnly Property Name() As String
            Get
                Return Me.m_Name
            End Get
        End Property
        Public ReadOnly Property Id() As Integer
            Get
                Return Me.m_ID
            End Get
        End Property
        ''' <summary>
        ''' Returns the display name so a plain Items listing, and the text measuring in
        ''' _adjustComboBoxWidth, both see the label rather than the type name.
        ''' </summary>
        Public Overrides Function ToString() As String
            Return Me.m_Name
        End Function
    End Structure
#End Region
#Region "Public properties"
    ''' <summary>
    ''' Must be set before the form is shown: Load reads it through _prepareToolStrip, Shown reads
    ''' it for the help topic, and View Report reads it to pick a loader and the rdlc path.
    ''' </summary>
    Property ReportName() As String
        Get
            Return _reportName
        End Get
        Set(value As String)
            _reportName = value
        End Set
    End Property
    ''' <summary>
    ''' The connection is stored as given and handed to each table adapter; setting it after a
    ''' report is shown affects only later loads.
    ''' </summary>
    Property DatabaseConnection() As SqlConnection
        Get
            Return _connection
        End Get
        Set(value As SqlConnection)
            _connection = value
        End Set
    End Property
    Property UserIsAdministrator() As Boolean
        Get
            Return _userIsAdministrator
        End Get
        Set(value As Boolean)
            _userIsAdministrator = value
        End Set
    End Property
    ''' <summary>
    ''' Guid.Empty means no supervisor scope; the value is forwarded as is to the date-range
    ''' queries.
    ''' </summary>
    Property SupervisorAgentGUID() As Guid
        Get
            Return _supervisorGuid
        End Get
        Set(value As Guid)
            _supervisorGuid = value
        End Set
    End Property
    ''' <summary>
    ''' Changing it after Load has no effect, because Load copies it into CheckBoxShowDetail once.
    ''' </summary>
    Property ShowDetailDefault() As Boolean
        Get
            Return _showDetailDefault
        End Get
        Set(value As Boolean)
            _showDetailDefault = value
        End Set
    End Property
#End Region
#Region "Private event handlers"
    ''' <summary>
    ''' Runs on every close, however the form is closed, and tells ReportsMainForm through its
    ''' shared ReportViewFormClosing method.
    ''' </summary>
    Private Sub ReportViewForm_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        TeamQClientTrace.TraceDebug($"{MODULE_NAME}.{MethodBase.GetCurrentMethod().Name}()")
        ReportsMainForm.ReportViewFormClosing()
    End Sub
    ''' <summary>
    ''' Prepares the viewer and the parameter tool strip. The order matters: the combo box is bound
    ''' before its width is measured, and the tool strip is built before the date preset is applied.
    ''' </summary>
    Private Sub ReportViewForm_Load(sender As Object, e As EventArgs) Handles Me.Load
        TeamQClientTrace.TraceVerbose($"{MODULE_NAME}.{MethodBase.GetCurrentMethod().Name}()")
        ' The form is kept off the taskbar, so it is reached through the main application window.
        Me.Icon = My.Resources.Reports
        Me.ShowInTaskbar = False
        ' Set default properties
        Me.ReportViewerMain.DocumentMapWidth = 150
        ' A custom format with the current culture's short date pattern shows the pickers' dates
        ' in the same style as the rest of the .NET UI.
        With Me.DateTimePickerFromDate
            .Format = DateTimePickerFormat.Custom
            .CustomFormat = DateTimeFormatInfo.CurrentInfo.ShortDatePattern
        End With
        With Me.DateTimePickerToDate
            .Format = DateTimePickerFormat.Custom
            .CustomFormat = DateTimeFormatInfo.CurrentInfo.ShortDatePattern
        End With
        ' Populate combo box
        Dim dateRanges = New ArrayList
        ' Each Id equals the item's position in the list. _setStartEndDates switches on
        ' SelectedIndex, not on Id, so inserting or reordering entries here means renumbering the
        ' cases there; 14 must stay Custom dates.
        With dateRanges
            .Add(New ComboBoxListItem("All dates", 0))
            .Add(New ComboBoxListItem("Current day", 1))
            .Add(New ComboBoxListItem("Current week", 2))
            .Add(New ComboBoxListItem("Current month", 3))
            .Add(New ComboBoxListItem("Current year", 4))
            .Add(New ComboBoxListItem("Previous day", 5))
            .Add(New ComboBoxListItem("Previous week", 6))
            .Add(New ComboBoxListItem("Previous month", 7))
            .Add(New ComboBoxListItem("Previous year", 8))
            .Add(New ComboBoxListItem("Last 30 days", 9))
            .Add(New ComboBoxListItem("Last 60 days", 10))
            .Add(New ComboBoxListItem("Last 3 months", 11))
            .Add(New ComboBoxListItem("Last 6 months", 12))
            .Add(New ComboBoxListItem("Last 12 months", 13))
            .Add(New ComboBoxListItem("Custom dates", 14))
        End With
        ' Binding through DataSource fills Items from the ArrayList; DisplayMember and ValueMember
        ' name the structure's read-only properties.
        With Me.ComboBoxDateRange
            .DataSource = dateRanges
            .DisplayMember = "Name"
            .ValueMember = "Id"
        End With
        ' Called only after binding, because it measures the text of every item now in Items. The
        ' returned width change is not used here.
        _adjustComboBoxWidth(ComboBoxDateRange)
        Me.PanelMain.Dock = DockStyle.Fill
        Me.ReportViewerMain.Dock = DockStyle.Fill
        ' Reads _reportName to decide which parameter groups to show, so ReportName must already
        ' be set at this point.
        _prepareToolStrip()
        Me.CheckBoxShowDetail.Checked = _showDetailDefault
        ' Index 3 is "Current month". Setting SelectedIndex in code does not raise
        ' SelectionChangeCommitted, which fires only on a user choice, so the handler is called
        ' directly to fill the date pickers for the preset.
        Me.ComboBoxDateRange.SelectedIndex = 3
        Me.ComboBoxDateRange_SelectionChangeCommitted(ComboBoxDateRange, New EventArgs)
        ' Makes the viewer show the full error text when a subreport fails, instead of a short
        ' generic message.
        Me.ReportViewerMain.LocalReport.ShowDetailedSubreportMessages = True
        ' Attached once, to the main LocalReport only. Drillthrough reports are separate
        ' LocalReport objects, so the statistics drillthrough cases attach the same handler to
        ' their own report.
        AddHandler Me.ReportViewerMain.LocalReport.SubreportProcessing, AddressOf _setSubDataSource
    End Sub
    ''' <summary>
    ''' The help topic is chosen here, after Load, from the top-level report name. Back and
    ''' Drillthrough later switch it to the report currently shown.
    ''' </summary>
    Private Sub ReportViewForm_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        TeamQClientTrace.TraceVerbose($"{MODULE_NAME}.{MethodBase.GetCurrentMethod().Name}()")
        TeamQClientTrace.TraceDebug($"{MODULE_NAME}.{MethodBase.GetCurrentMethod().Name}() Admin={_userIsAdministrator}, Supervisor={Not _supervisorGuid.Equals(Guid.Empty)}")
        _setHelpTopicID(_reportName)
    End Sub
    ''' <summary>
    ''' Opens the compiled help file named here at the current topic ID. When _helpTopicId is empty
    ''' its panel is hidden, so this button cannot be clicked for an unmapped report.
    ''' </summary>
    Private Sub ButtonReportHelp_Click(sender As Object, e As EventArgs) Handles ButtonReportHelp.Click
        TeamQClientTrace.TraceVerbose($"{MODULE_NAME}.{MethodBase.GetCurrentMethod().Name}() Topic={_helpTopicId}")
        Help.ShowHelp(Me, "TeamQReports.chm", HelpNavigator.TopicId, _helpTopicId)
    End Sub
    ''' <summary>
    ''' Turns the tool-strip inputs into a data source and a parameter set for the report named by
    ''' _reportName, then renders it. Any exception, including an unknown report name, is caught
    ''' here, traced and shown in a message box, so the form stays open.
    ''' </summary>
    Private Sub ButtonViewReport_Click(sender As Object, e As EventArgs) Handles ButtonViewReport.Click
        TeamQClientTrace.TraceVerbose($"{MODULE_NAME}.{MethodBase.GetCurrentMethod().Name}()")
        Try
            TeamQClientTrace.TraceEvent($"{MODULE_NAME}: Opening report {_reportName}")
            ' All inputs are read from the controls once, so the query, the trace line and the
            ' report parameters all use the same values.
            Dim fromDate As Date = Me.DateTimePickerFromDate.Value
            Dim toDate As Date = Me.DateTimePickerToDate.Value
            Dim fromID As String = Me.TextBoxFromID.Text
            Dim toID As String = Me.TextBoxToID.Text
            Dim likeID As String = Me.TextBoxLikeID.Text
            Dim showDetail As Boolean = Me.CheckBoxShowDetail.Checked
            Dim rptSource As ReportDataSource = Nothing
            ' At most one flag is set by the Select below. It picks which parameter set is passed,
            ' and that set must match the parameters declared in the chosen rdlc, or SetParameters
            ' fails.
            Dim isStdReportTwoDates As Boolean = False
            Dim isStdReportOneDate As Boolean = False
            Dim isStdReportLike As Boolean = False
            TeamQClientTrace.TraceDebug($"{MODULE_NAME}.{MethodBase.GetCurrentMethod().Name}() FromDate='{fromDate:yyyy-MM-dd}', ToDate='{toDate:yyyy-MM-dd}', FromID='{fromID}', ToID='{toID}', LikeID='{likeID}', ShowDetail={showDetail}")
            ' The data source names given here (CallLogDataSet and the others) must equal the
            ' dataset names inside each rdlc file.
            Select Case _reportName

                ' Activity and Listing reports load the same rows through the same loader. They
                ' differ only in the parameter set: Listing also passes the ten user-field labels.
                Case "AgentCallActivity"
                    rptSource = New ReportDataSource("CallLogDataSet", _loadAgentCallActivity(fromDate, toDate, fromID, toID))
                    isStdReportTwoDates = True

                Case "AgentCallListing"
                    rptSource = New ReportDataSource("CallLogDataSet", _loadAgentCallActivity(fromDate, toDate, fromID, toID))
                    isStdReportOneDate = True

                Case "AgentCallStatistics"
                    rptSource = New ReportDataSource("AgentCallStatisticsDataSet", _loadAgentCallStatistics(fromDate, toDate, fromID, toID))
                    isStdReportTwoDates = True

                Case "AgentStatusActivity"
                    rptSource = New ReportDataSource("AgentStatusActivityDataSet", _loadAgentStatusActivity(fromDate, toDate, fromID, toID))
                    isStdReportTwoDates = True

                ' The three contact reports search by a single pattern in LikeID instead of an ID
                ' range. Each has its own loader, but all share the LikeID parameter set.
                Case "ContactCallListingByCallingParty", "ContactCallListingByCallbackNumber", "ContactCallListingByIdentification"
                    Select Case _reportName

                        Case "ContactCallListingByCallingParty"
                            rptSource = New ReportDataSource("CallLogDataSet", _loadCallsByCallingParty(fromDate, toDate, likeID))

                        Case "ContactCallListingByCallbackNumber"
                            rptSource = New ReportDataSource("CallLogDataSet", _loadCallsByCallbackNumber(fromDate, toDate, likeID))

                        Case "ContactCallListingByIdentification"
                            rptSource = New ReportDataSource("CallLogDataSet", _loadCallsByIdentification(fromDate, toDate, likeID))

                    End Select
                    isStdReportLike = True

                ' Each plain team report and its ByAgent variant run the same query; only the rdlc
                ' file, found from _reportName, differs.
                Case "TeamCallActivity", "TeamCallActivityByAgent"
                    rptSource = New ReportDataSource("CallLogDataSet", _loadTeamCallActivity(fromDate, toDate, fromID, toID))
                    isStdReportTwoDates = True

                Case "TeamCallListing", "TeamCallListingByAgent"
                    rptSource = New ReportDataSource("CallLogDataSet", _loadTeamCallActivity(fromDate, toDate, fromID, toID))
                    isStdReportOneDate = True

                Case "TeamCallStatistics", "TeamCallStatisticsByAgent"
                    rptSource = New ReportDataSource("TeamCallStatisticsDataSet", _loadTeamCallStatistics(fromDate, toDate, fromID, toID))
                    isStdReportTwoDates = True

                Case "TeamStatusActivity", "TeamStatusActivityByAgent"
                    rptSource = New ReportDataSource("TeamStatusActivityDataSet", _loadTeamStatusActivity(fromDate, toDate, fromID, toID))
                    isStdReportTwoDates = True

                Case "QueueCallActivity", "QueueCallActivityByTeam"
                    rptSource = New ReportDataSource("CallLogDataSet", _loadQueueCallActivity(fromDate, toDate, fromID, toID))
                    isStdReportTwoDates = True

                Case "QueueCallListing", "QueueCallListingByTeam"
                    rptSource = New ReportDataSource("CallLogDataSet", _loadQueueCallActivity(fromDate, toDate, fromID, toID))
                    isStdReportOneDate = True

                Case "QueueCallStatistics", "QueueCallStatisticsByTeam"
                    rptSource = New ReportDataSource("QueueCallStatisticsDataSet", _loadQueueCallStatistics(fromDate, toDate, fromID, toID))
                    isStdReportTwoDates = True

                ' The message names the report; it reaches the user through the generic Catch
                ' below.
                Case Else
                    Throw New NotImplementedException($"Report {_reportName} is not implemented")

            End Select
            With Me.ReportViewerMain.LocalReport
                ' The path is relative and is built only from the report name, so each supported
                ' name needs a matching file in the Reports folder.
                .ReportPath = $"Reports\{_reportName}.rdlc"
                ' Cleared first so that exactly one data source is bound, even when the button is
                ' clicked again for the same report.
                .DataSources.Clear()
                .DataSources.Add(rptSource)
                ' Five parameters, array upper bound 4: the date range, the ID range and
                ' ShowDetail.
                If isStdReportTwoDates Then
                    .SetParameters(New ReportParameter(4) {New ReportParameter("FromDate", fromDate),
                                                           New ReportParameter("ToDate", toDate),
                                                           New ReportParameter("FromID", fromID),
                                                           New ReportParameter("ToID", toID),
                                                           New ReportParameter("ShowDetail", showDetail)})
                ElseIf isStdReportOneDate Then
                    ' Fifteen parameters, array upper bound 14: the five standard ones plus
                    ' LabelUser0 to LabelUser9, taken from ReportFormUtils._reportInputItemLabels.
                    .SetParameters(New ReportParameter(14) {New ReportParameter("FromDate", fromDate),
                                                            New ReportParameter("ToDate", toDate),
                                                            New ReportParameter("FromID", fromID),
                                                            New ReportParameter("ToID", toID),
                                                            New ReportParameter("ShowDetail", showDetail),
                                               New ReportParameter("LabelUser0", ReportFormUtils._reportInputItemLabels.User0),
                                               New ReportParameter("LabelUser1", ReportFormUtils._reportInputItemLabels.User1),
                                               New ReportParameter("LabelUser2", ReportFormUtils._reportInputItemLabels.User2),
                                               New ReportParameter("LabelUser3", ReportFormUtils._reportInputItemLabels.User3),
                                               New ReportParameter("LabelUser4", ReportFormUtils._reportInputItemLabels.User4),
                                               New ReportParameter("LabelUser5", ReportFormUtils._reportInputItemLabels.User5),
                                               New ReportParameter("LabelUser6", ReportFormUtils._reportInputItemLabels.User6),
                                               New ReportParameter("LabelUser7", ReportFormUtils._reportInputItemLabels.User7),
                                               New ReportParameter("LabelUser8", ReportFormUtils._reportInputItemLabels.User8),
                                               New ReportParameter("LabelUser9", ReportFormUtils._reportInputItemLabels.User9)})
                ElseIf isStdReportLike Then
                    ' Fourteen parameters, array upper bound 13: LikeID replaces FromID and ToID,
                    ' and the ten user labels follow ShowDetail.
                    .SetParameters(New ReportParameter(13) {New ReportParameter("FromDate", fromDate),
                                                            New ReportParameter("ToDate", toDate),
                                                            New ReportParameter("LikeID", likeID),
                                                            New ReportParameter("ShowDetail", showDetail),
                                                           New ReportParameter("LabelUser0", ReportFormUtils._reportInputItemLabels.User0),
                                                           New ReportParameter("LabelUser1", ReportFormUtils._reportInputItemLabels.User1),
                                                           New ReportParameter("LabelUser2", ReportFormUtils._reportInputItemLabels.User2),
                                                           New ReportParameter("LabelUser3", ReportFormUtils._reportInputItemLabels.User3),
                                                           New ReportParameter("LabelUser4", ReportFormUtils._reportInputItemLabels.User4),
                                                           New ReportParameter("LabelUser5", ReportFormUtils._reportInputItemLabels.User5),
                                                           New ReportParameter("LabelUser6", ReportFormUtils._reportInputItemLabels.User6),
                                                           New ReportParameter("LabelUser7", ReportFormUtils._reportInputItemLabels.User7),
                                                           New ReportParameter("LabelUser8", ReportFormUtils._reportInputItemLabels.User8),
                                                           New ReportParameter("LabelUser9", ReportFormUtils._reportInputItemLabels.User9)})
                End If
            End With
            ' The window title shows the raw report name, the same text used to find the rdlc
            ' file.
            Me.Text = _reportName
            ' Rendering starts after both data source and parameters are in place; RenderingBegin
            ' and RenderingComplete then lock and unlock the tool strip.
            Me.ReportViewerMain.RefreshReport()
            TeamQClientTrace.TraceDebug($"{MODULE_NAME}.{MethodBase.GetCurrentMethod().Name}() Done opening report {_reportName}")
        Catch ex As NullReferenceException
            TeamQClientTrace.TraceError($"{MODULE_NAME}.{MethodBase.GetCurrentMethod().Name}() {ex.Message}. {ex.StackTrace}", -1)
            System.Windows.Forms.MessageBox.Show(ex.Message & vbCrLf & vbCrLf & ex.StackTrace, My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Catch ex As Exception
            ' If the exception wraps another, as it can when a table adapter or the report engine
            ' fails, the inner message is added because it often holds the real cause.
            If ex.InnerException Is Nothing Then
                TeamQClientTrace.TraceError($"{MODULE_NAME}.{MethodBase.GetCurrentMethod().Name}() {ex.Message}", -1)
                MessageBox.Show(ex.Message, My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Else
                TeamQClientTrace.TraceError($"{MODULE_NAME}.{MethodBase.GetCurrentMethod().Name}() {ex.Message}. {ex.InnerException.Message}", -1)
                MessageBox.Show(ex.Message & vbCrLf & vbCrLf & ex.InnerException.Message, My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub
    Private Sub ComboBoxDateRange_GotFocus(sender As Object, e As EventArgs) Handles ComboBoxDateRange.GotFocus
        TeamQClientTrace.TraceVerbose($"{MODULE_NAME}.{MethodBase.GetCurrentMethod().Name}()")
    End Sub
    ''' <summary>
    ''' Fires only when the user picks an item, and is called directly from Load; it moves the date
    ''' pickers to the chosen preset.
    ''' </summary>
    Private Sub ComboBoxDateRange_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles ComboBoxDateRange.SelectionChangeCommitted
        TeamQClientTrace.TraceVerbose($"{MODULE_NAME}.{MethodBase.GetCurrentMethod().Name}()")
        _setStartEndDates(Me.ComboBoxDateRange.SelectedIndex)
    End Sub
    ''' <summary>
    ''' Runs when the user returns from a drillthrough report. The parent's name decides whether the
    ''' parameter tool strip is enabled again and which help topic applies.
    ''' </summary>
    Private Sub ReportViewerMain_Back(ByVal sender As Object, ByVal e As BackEventArgs) Handles ReportViewerMain.Back
        TeamQClientTrace.TraceVerbose($"{MODULE_NAME}.{MethodBase.GetCurrentMethod().Name}()")
        Dim parentReport As LocalReport = CType(e.ParentReport, LocalReport)
        ' The report's display name is read through reflection, using the property name
        ' DisplayNameForUse as given. If no such property is found, _getPropValue returns the
        ' report object itself.
        Dim rptName = CStr(_getPropValue(parentReport, "DisplayNameForUse"))
        TeamQClientTrace.TraceDebug($"{MODULE_NAME}.{MethodBase.GetCurrentMethod().Name}() Report={rptName}")
        ' SingleCallDetail and CallHistory are only reached by drillthrough, so going back to them
        ' keeps the tool-strip inputs disabled; for any other parent they are enabled again.
        Select Case rptName
            Case "SingleCallDetail", "CallHistory"
                _enableToolStripItems(False)
            Case Else
                _enableToolStripItems(True)
        End Select
        _setHelpTopicID(rptName)
    End Sub
    ''' <summary>
    ''' Fills the data sources, and where needed the parameters, of the target report before it
    ''' renders, based on its display name. The loaders receive values from the drillthrough
    ''' parameters, never from the tool strip, so the child report matches the row that was clicked.
    ''' </summary>
    Private Sub ReportViewerMain_Drillthrough(sender As Object, e As DrillthroughEventArgs) Handles ReportViewerMain.Drillthrough
        TeamQClientTrace.TraceVerbose($"{MODULE_NAME}.{MethodBase.GetCurrentMethod().Name}()")
        Dim localReport As LocalReport = CType(e.Report, LocalReport)
        Dim rptName = CStr(_getPropValue(localReport, "DisplayNameForUse"))
        TeamQClientTrace.TraceEvent($"{MODULE_NAME}: Opening drillthrough report {rptName}")
        Dim logParams As New Text.StringBuilder
        Dim param As ReportParameter
        ' Only each parameter's first value is logged; the trailing ", " is trimmed after the
        ' loop.
        For Each param In localReport.OriginalParametersToDrillthrough
            logParams.AppendFormat("{0}='{1}', ", param.Name, param.Values(0))
        Next
        TeamQClientTrace.TraceDebug($"{MODULE_NAME}.{MethodBase.GetCurrentMethod().Name}() Parameters: {logParams.ToString.TrimEnd(New Char() {" "c, ","c})}")
        ' A name matched by none of these cases throws NotImplementedException. This handler has
        ' no Try block, so the exception leaves the handler.
        Select Case rptName
            Case "SingleCallDetail"
                'Get the value of the CallGuid parameter 
                Dim callGuidParamValue As ReportParameter = (From p As ReportParameter In localReport.OriginalParametersToDrillthrough
                                                             Where p.Name = "CallGuid" Select p).FirstOrDefault()
                ' Without CallGuid no call can be found, so the drillthrough stops here with a
                ' clear message instead of failing later in Guid parsing.
                If callGuidParamValue Is Nothing Then
                    Throw New ArgumentException("CallGuid parameter must be supplied.")
                End If
                ' Load the call detail
                Dim callGuid As Guid = New Guid(callGuidParamValue.Values(0).ToString())
                Dim rptSourceCallLog As New ReportDataSource("CallLogDataSet", _loadSingleCallDetail(callGuid))
                ' Load the notes data
                Dim notes As String = CType(rptSourceCallLog.Value, DataTable).Rows(0)("CallNotes").ToString()
                Dim notesTable As DataTable
                ' Empty notes still yield a (column-less) table, so the CallNotesDataSet source is
                ' always bound and the report can render with no notes.
                If String.IsNullOrEmpty(notes) Then
                    notesTable = New DataTable
                Else
                    Dim reader As New StringReader(notes)
                    Dim ds As New DataSet()
                    ' DTD processing is prohibited and no resolver is set, so the notes XML cannot
                    ' pull in external entities or documents while it is read.
                    Dim xmlSettings As New XmlReaderSettings With {.DtdProcessing = DtdProcessing.Prohibit, .XmlResolver = Nothing}
                    ds.ReadXml(XmlReader.Create(reader, xmlSettings))
                    ' The view sorts by the Created column, newest first; ToTable copies the rows
                    ' in that order. The first table read from the XML must have a Created column,
                    ' or setting Sort throws.
                    ds.Tables(0).DefaultView.Sort = "Created DESC"
                    notesTable = ds.Tables(0).DefaultView.ToTable
                End If
                ' The notes table is bound as a second data source beside the call row; the rdlc
                ' refers to both by these names.
                Dim rptSourceNotes As New ReportDataSource("CallNotesDataSet", notesTable)
                With localReport
                    'Add the parameter values to the call detail report 
                    .SetParameters(New ReportParameter(10) {New ReportParameter("ServerUtcOffsetMinutes", ReportsMainForm._serverUtcOffset),
                                                            New ReportParameter("LabelUser0", ReportFormUtils._reportInputItemLabels.User0),
                                                            New ReportParameter("LabelUser1", ReportFormUtils._reportInputItemLabels.User1),
                                                               New ReportParameter("LabelUser2", ReportFormUtils._reportInputItemLabels.User2),
                                                               New ReportParameter("LabelUser3", ReportFormUtils._reportInputItemLabels.User3),
                                                               New ReportParameter("LabelUser4", ReportFormUtils._reportInputItemLabels.User4),
                                                               New ReportParameter("LabelUser5", ReportFormUtils._reportInputItemLabels.User5),
                                                               New ReportParameter("LabelUser6", ReportFormUtils._reportInputItemLabels.User6),
                                                               New ReportParameter("LabelUser7", ReportFormUtils._reportInputItemLabels.User7),
                                                               New ReportParameter("LabelUser8", ReportFormUtils._reportInputItemLabels.User8),
                                                               New ReportParameter("LabelUser9", ReportFormUtils._reportInputItemLabels.User9)})
                    ' Cleared first so the two sources added next are the only ones; both must be
                    ' present before rendering.
                    .DataSources.Clear()
                    .DataSources.Add(rptSourceCallLog)
                    .DataSources.Add(rptSourceNotes)
                End With
            ' Loads the whole chain of calls linked to the clicked call. No parameters are set
            ' here; the target report receives only its data.
            Case "CallHistory"
                'Get the value of the CallGuid parameter 
                Dim callGuidParamValue As ReportParameter = (From p As ReportParameter In localReport.OriginalParametersToDrillthrough
                                                             Where p.Name = "CallGuid" Select p).FirstOrDefault()
                If callGuidParamValue Is Nothing Then
                    Throw New ArgumentException("CallGuid parameter must be supplied.")
                End If
                ' Load the call chain
                Dim callGuid As Guid = New Guid(callGuidParamValue.Values(0).ToString())
                Dim rptSource As New ReportDataSource("CallLogDataSet", _loadCallHistory(callGuid))
                With localReport
                    .DataSources.Clear()
                    .DataSources.Add(rptSource)
                End With
            ' Rebuilds the statistics report from the parameters passed down. A missing FromDate
            ' or ToDate leaves the Date default (year 1) and a missing ID leaves Nothing, and
            ' these are passed to the loader unchanged.
            Case "AgentCallStatistics"
                Dim fromDate As Date
                Dim toDate As Date
                Dim fromID As String = Nothing
                Dim toID As String = Nothing
                Dim p As ReportParameter
                p = (From x As ReportParameter In localReport.OriginalParametersToDrillthrough
                     Where x.Name = "FromDate" Select x).FirstOrDefault()
                If Not p Is Nothing Then
                    ' DateTime.Parse uses the current culture, so the passed date text must be in
                    ' a format that culture reads.
                    fromDate = DateTime.Parse(p.Values(0))
                End If
                p = (From x As ReportParameter In localReport.OriginalParametersToDrillthrough
                     Where x.Name = "ToDate" Select x).FirstOrDefault()
                If Not p Is Nothing Then
                    toDate = DateTime.Parse(p.Values(0))
                End If
                p = (From x As ReportParameter In localReport.OriginalParametersToDrillthrough
                 Where x.Name = "FromID" Select x).FirstOrDefault()
                If Not p Is Nothing Then
                    fromID = p.Values(0)
                End If
                p = (From x As ReportParameter In localReport.OriginalParametersToDrillthrough
                 Where x.Name = "ToID" Select x).FirstOrDefault()
                If Not p Is Nothing Then
                    toID = p.Values(0)
                End If
                ' Uses the same loader and data source name as the top-level AgentCallStatistics
                ' report, so the same rdlc can serve both paths.
                Dim rptSource = New ReportDataSource("AgentCallStatisticsDataSet", _loadAgentCallStatistics(fromDate, toDate, fromID, toID))
                With localReport
                    .DataSources.Clear()
                    .DataSources.Add(rptSource)
                End With
                ' Removing before adding keeps exactly one subscription on this report's
                ' SubreportProcessing event; removing a handler that is not attached does nothing,
                ' so a repeat drillthrough into the same report does not load each subreport
                ' twice.
                RemoveHandler localReport.SubreportProcessing, AddressOf _setSubDataSource
                AddHandler localReport.SubreportProcessing, AddressOf _setSubDataSource
            ' Same steps as the agent case, but for teams, using the TeamCallStatistics loader and
            ' data source name.
            Case "TeamCallStatistics"
                Dim fromDate As Date
                Dim toDate As Date
                Dim fromID As String = Nothing
                Dim toID As String = Nothing
                Dim p As ReportParameter
                p = (From x As ReportParameter In localReport.OriginalParametersToDrillthrough
                     Where x.Name = "FromDate" Select x).FirstOrDefault()
                If Not p Is Nothing Then
                    fromDate = DateTime.Parse(p.Values(0))
                End If
                p = (From x As ReportParameter In localReport.OriginalParametersToDrillthrough
                     Where x.Name = "ToDate" Select x).FirstOrDefault()
                If Not p Is Nothing Then
                    toDate = DateTime.Parse(p.Values(0))
                End If
                p = (From x As ReportParameter In localReport.OriginalParametersToDrillthrough
                 Where x.Name = "FromID" Select x).FirstOrDefault()
                If Not p Is Nothing Then
                    fromID = p.Values(0)
                End If
                p = (From x As ReportParameter In localReport.OriginalParametersToDrillthrough
                 Where x.Name = "ToID" Select x).FirstOrDefault()
                If Not p Is Nothing Then
                    toID = p.Values(0)
                End If
                Dim rptSource = New ReportDataSource("TeamCallStatisticsDataSet", _loadTeamCallStatistics(fromDate, toDate, fromID, toID))
                With localReport
                    .DataSources.Clear()
                    .DataSources.Add(rptSource)
                End With
                RemoveHandler localReport.SubreportProcessing, AddressOf _setSubDataSource
                AddHandler localReport.SubreportProcessing, AddressOf _setSubDataSource
            ' Same steps as the agent case, but for queues, using the QueueCallStatistics loader
            ' and data source name.
            Case "QueueCallStatistics"
                Dim fromDate As Date
                Dim toDate As Date
                Dim fromID As String = Nothing
                Dim toID As String = Nothing
                Dim p As ReportParameter
                p = (From x As ReportParameter In localReport.OriginalParametersToDrillthrough
                     Where x.Name = "FromDate" Select x).FirstOrDefault()
                If Not p Is Nothing Then
                    fromDate = DateTime.Parse(p.Values(0))
                End If
                p = (From x As ReportParameter In localReport.OriginalParametersToDrillthrough
                     Where x.Name = "ToDate" Select x).FirstOrDefault()
                If Not p Is Nothing Then
                    toDate = DateTime.Parse(p.Values(0))
                End If
                p = (From x As ReportParameter In localReport.OriginalParametersToDrillthrough
                 Where x.Name = "FromID" Select x).FirstOrDefault()
                If Not p Is Nothing Then
                    fromID = p.Values(0)
                End If
                p = (From x As ReportParameter In localReport.OriginalParametersToDrillthrough
                 Where x.Name = "ToID" Select x).FirstOrDefault()
                If Not p Is Nothing Then
                    toID = p.Values(0)
                End If
                Dim rptSource = New ReportDataSource("QueueCallStatisticsDataSet", _loadQueueCallStatistics(fromDate, toDate, fromID, toID))
                With localReport
                    .DataSources.Clear()
                    .DataSources.Add(rptSource)
                End With
                RemoveHandler localReport.SubreportProcessing, AddressOf _setSubDataSource
                AddHandler localReport.SubreportProcessing, AddressOf _setSubDataSource
            ' Reloads a contact listing from the date range and search pattern passed down. Only
            ' data sources are replaced; the parameters reach the report through the drillthrough
            ' link.
            Case "ContactCallListingByCallingParty", "ContactCallListingByCallbackNumber", "ContactCallListingByIdentification"
                ' Load the report data
                Dim fromDate As Date
                Dim toDate As Date
                Dim likeID As String = Nothing
                Dim p As ReportParameter
                p = (From x As ReportParameter In localReport.OriginalParametersToDrillthrough
                    Where x.Name = "FromDate" Select x).FirstOrDefault()
                If Not p Is Nothing Then
                    fromDate = DateTime.Parse(p.Values(0))
                End If
                p = (From x As ReportParameter In localReport.OriginalParametersToDrillthrough
                    Where x.Name = "ToDate" Select x).FirstOrDefault()
                If Not p Is Nothing Then
                    toDate = DateTime.Parse(p.Values(0))
                End If
                p = (From x As ReportParameter In localReport.OriginalParametersToDrillthrough
                 Where x.Name = "LikeID" Select x).FirstOrDefault()
                If Not p Is Nothing Then
                    likeID = p.Values(0)
                End If
                Dim rptSource As ReportDataSource
                Select Case rptName
                    Case "ContactCallListingByCallingParty"
                        rptSource = New ReportDataSource("CallLogDataSet", _loadCallsByCallingParty(fromDate, toDate, likeID))
                    Case "ContactCallListingByCallbackNumber"
                        rptSource = New ReportDataSource("CallLogDataSet", _loadCallsByCallbackNumber(fromDate, toDate, likeID))
                    ' Only the three names in the outer Case reach here, so the fallback always
                    ' means ContactCallListingByIdentification.
                    Case Else
                        rptSource = New ReportDataSource("CallLogDataSet", _loadCallsByIdentification(fromDate, toDate, likeID))
                End Select
                With localReport
                    .DataSources.Clear()
                    .DataSources.Add(rptSource)
                End With
            Case Else
                Throw New NotImplementedException($"Drillthrough report '{rptName}' is not implemented")
        End Select
        TeamQClientTrace.TraceDebug($"{MODULE_NAME}.{MethodBase.GetCurrentMethod().Name}() Done opening drillthrough report {rptName}")
        ' The help topic follows the drilled-to report; SingleCallDetail and CallHistory have
        ' their own topics.
        _setHelpTopicID(rptName)
        ' The tool-strip inputs are disabled while a drillthrough report is shown, because they
        ' describe the top-level report, not this one.
        _enableToolStripItems(False)
    End Sub
    Private Sub ReportViewerMain_Hyperlink(sender As Object, e As HyperlinkEventArgs) Handles ReportViewerMain.Hyperlink
        TeamQClientTrace.TraceVerbose($"{MODULE_NAME}.{MethodBase.GetCurrentMethod().Name}()")
    End Sub
    Private Sub ReportViewerMain_Disposed(sender As Object, e As EventArgs) Handles ReportViewerMain.Disposed
    End Sub
    ''' <summary>
    ''' The whole parameter tool strip is disabled while the report renders, so View Report cannot
    ''' start another render partway through.
    ''' </summary>
    Private Sub ReportViewerMain_RenderingBegin(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ReportViewerMain.RenderingBegin
        TeamQClientTrace.TraceVerbose($"{MODULE_NAME}.{MethodBase.GetCurrentMethod().Name}() DisplayMode={ReportViewerMain.DisplayMode.ToString}")
        Me.ToolStripReportParameters.Enabled = False
    End Sub
    ''' <summary>
    ''' Re-enables the tool strip, but only enables its inputs for a top-level report; a
    ''' drillthrough report keeps them off. Render errors and warnings are logged, not shown.
    ''' </summary>
    Private Sub ReportViewerMain_RenderingComplete(sender As Object, e As RenderingCompleteEventArgs) Handles ReportViewerMain.RenderingComplete
        TeamQClientTrace.TraceVerbose($"{MODULE_NAME}.{MethodBase.GetCurrentMethod().Name}()")
        Me.ToolStripReportParameters.Enabled = True
        If ReportViewerMain.LocalReport.IsDrillthroughReport Then
            _enableToolStripItems(False)
        Else
            _enableToolStripItems(True)
        End If
        If Not e.Exception Is Nothing Then
            TeamQClientTrace.TraceError(e.Exception.Message, -1)
        End If
        For Each warning As Warning In e.Warnings
            TeamQClientTrace.TraceWarning(warning.Message)
        Next
    End Sub
    ''' <summary>
    ''' Logs the error only; for a NullReferenceException the stack trace is logged as well.
    ''' </summary>
    Private Sub ReportViewerMain_ReportError(sender As Object, e As ReportErrorEventArgs) Handles ReportViewerMain.ReportError
        If TypeOf e.Exception Is NullReferenceException Then
            TeamQClientTrace.TraceError($"{e.Exception.Message}. {e.Exception.StackTrace}", -1)
        Else
            TeamQClientTrace.TraceError(e.Exception.Message, -1)
        End If
    End Sub
    ''' <summary>
    ''' Selecting the whole text on entry lets a new ID be typed over the old one.
    ''' </summary>
    Private Sub TextBoxFromID_Enter(sender As Object, e As EventArgs) Handles TextBoxFromID.Enter
        TextBoxFromID.SelectAll()
    End Sub
    Private Sub TextBoxToID_Enter(sender As Object, e As EventArgs) Handles TextBoxToID.Enter
        TextBoxToID.SelectAll()
    End Sub
    Private Sub ToolStripReportParameters_EnabledChanged(sender As Object, e As EventArgs) Handles ToolStripReportParameters.EnabledChanged
        TeamQClientTrace.TraceVerbose($"{MODULE_NAME}.{MethodBase.GetCurrentMethod().Name}() {ToolStripReportParameters.Enabled}")
    End Sub
    ''' <summary>
    ''' When the tool strip itself takes focus, focus moves on to the date-range combo box, the
    ''' first input.
    ''' </summary>
    Private Sub ToolStripReportParameters_GotFocus(sender As Object, e As EventArgs) Handles ToolStripReportParameters.GotFocus
        TeamQClientTrace.TraceVerbose($"{MODULE_NAME}.{MethodBase.GetCurrentMethod().Name}()")
        Me.ComboBoxDateRange.Focus()
    End Sub
#End Region
#Region "Private methods"
    ''' <summary>
    ''' Walks a dot-separated path of instance properties, public or not, starting from instance.
    ''' For example, the path "DisplayNameForUse" on a LocalReport returns that property's value. At
    ''' the first name not found, the walk stops and returns the object reached so far, which for a
    ''' one-segment path is the original instance.
    ''' </summary>
    Private Function _getPropValue(instance As Object, path As String) As Object
        For Each elem As String In path.Split(New Char() {"."c})
            Dim instanceType As Type = instance.GetType()
            Dim propertyInfo = instanceType.GetProperty(elem, BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic)
            If propertyInfo Is Nothing Then
                Exit For
            End If
            instance = propertyInfo.GetValue(instance)
        Next
        Return instance
    End Function
    ''' <summary>
    ''' Supplies data to each subreport as the report engine reaches it. It reads the date range and
    ''' ID range from the subreport's own parameters, narrows the range to one agent, team or queue
    ''' where such a parameter is passed, then adds one or two data sources named as the subreport
    ''' expects.
    ''' </summary>
    Private Sub _setSubDataSource(sender As Object, e As SubreportProcessingEventArgs) 'Handle subreport processing for nested subreports.
        TeamQClientTrace.TraceEvent($"{MODULE_NAME}: Opening subreport {e.ReportPath}")
        Dim parentSourceValue As BindingSource = ReportViewerMain.LocalReport.DataSources.Item(0).Value
        Dim agentID As String
        Dim fromDate As String
        Dim toDate As String
        Dim fromID As String
        Dim toID As String
        Dim teamID As String
        Dim queueID As String
        Dim rptSource As ReportDataSource = Nothing
        Dim logParams As New Text.StringBuilder
        Dim param As ReportParameterInfo
        ' Logs each parameter's first value in one line; the trailing ", " is trimmed afterwards.
        For Each param In e.Parameters
            logParams.AppendFormat("{0}='{1}', ", param.Name, param.Values(0))
        Next
        TeamQClientTrace.TraceDebug($"{MODULE_NAME}.{MethodBase.GetCurrentMethod().Name}() Parameters: {logParams.ToString.TrimEnd(New Char() {" "c, ","c})}")
        'For each new subreport, create its data source depending on the report path. 
        fromDate = e.Parameters.Item("FromDate").Values(0)
        ' These four parameters are read for every subreport, so each subreport must declare
        ' FromDate, ToDate, FromID and ToID. The dates stay as strings and are parsed by the
        ' loaders.
        toDate = e.Parameters.Item("ToDate").Values(0)
        fromID = e.Parameters.Item("FromID").Values(0)
        toID = e.Parameters.Item("ToID").Values(0)
        ' Reset on each call so a value from one case cannot leak into the next subreport's
        ' filter.
        agentID = Nothing
        teamID = Nothing
        queueID = Nothing
        ' ReportPath holds the subreport's name as referenced in the parent rdlc; each case must
        ' match one of those names exactly.
        Select Case e.ReportPath
            ' Summary subreports need two data sources. The first is added inside the case, and
            ' the second is left in rptSource for the shared Add after the Select.
            Case "AgentCallActivitySummary"
                ' Agent individual call stats report
                If Not e.Parameters.Item("AgentID").Values(0) Is Nothing Then
                    agentID = e.Parameters.Item("AgentID").Values(0)
                    ' A given AgentID collapses the ID range to that one agent; for example,
                    ' AgentID "12" turns a 1–99 range into FromID = ToID = "12".
                    fromID = agentID
                    toID = agentID
                End If
                rptSource = New ReportDataSource("AgentCallStatsCountsDataSet", _loadAgentCallStatsCounts(fromID, toID, fromDate, toDate))
                e.DataSources.Add(rptSource)
                rptSource = New ReportDataSource("AgentCallStatsDurationsDataSet", _loadAgentCallStatsDurations(fromID, toID, fromDate, toDate))
            Case "AgentCallStatsCounts"
                ' Agent individual call stats report
                If Not e.Parameters.Item("AgentID").Values(0) Is Nothing Then
                    agentID = e.Parameters.Item("AgentID").Values(0)
                    fromID = agentID
                    toID = agentID
                End If
                rptSource = New ReportDataSource("AgentCallStatsCountsDataSet", _loadAgentCallStatsCounts(fromID, toID, fromDate, toDate))
            Case "AgentCallStatsDurations"
                ' Agent individual call stats report
                If Not e.Parameters.Item("AgentID").Values(0) Is Nothing Then
                    agentID = e.Parameters.Item("AgentID").Values(0)
                    fromID = agentID
                    toID = agentID
                End If
                rptSource = New ReportDataSource("AgentCallStatsDurationsDataSet", _loadAgentCallStatsDurations(fromID, toID, fromDate, toDate))
            Case "AgentCallStatsPerformance"
                ' Agent individual call stats report
                If Not e.Parameters.Item("AgentID").Values(0) Is Nothing Then
                    agentID = e.Parameters.Item("AgentID").Values(0)
                    fromID = agentID
                    toID = agentID
                End If
                rptSource = New ReportDataSource("AgentCallStatsPerformanceDataSet", _loadAgentCallStatsPerformance(fromID, toID, fromDate, toDate))
            ' For team subreports the TeamID collapses the ID range, and the AgentID is passed as
            ' a row filter on the loaded table instead.
            Case "TeamCallActivitySummary"
                ' Team calls activity report
                If Not e.Parameters.Item("TeamID").Values(0) Is Nothing Then
                    teamID = e.Parameters.Item("TeamID").Values(0)
                    fromID = teamID
                    toID = teamID
                End If
                If Not e.Parameters.Item("AgentID").Values(0) Is Nothing Then
                    ' Any case of "None" is turned into exactly "None", the value the team loaders
                    ' turn into an "AgentID IS NULL" filter.
                    If String.Equals(e.Parameters.Item("AgentID").Values(0), "None", StringComparison.OrdinalIgnoreCase) Then
                        agentID = "None"
                    Else
                        agentID = e.Parameters.Item("AgentID").Values(0)
                    End If
                End If
                rptSource = New ReportDataSource("TeamCallStatsCountsDataSet", _loadTeamCallStatsCounts(fromID, toID, agentID, fromDate, toDate))
                e.DataSources.Add(rptSource)
                rptSource = New ReportDataSource("TeamCallStatsDurationsDataSet", _loadTeamCallStatsDurations(fromID, toID, agentID, fromDate, toDate))
            Case "TeamCallStatsCounts"
                ' Team calls activity report
                If Not e.Parameters.Item("TeamID").Values(0) Is Nothing Then
                    teamID = e.Parameters.Item("TeamID").Values(0)
                    fromID = teamID
                    toID = teamID
                End If
                If Not e.Parameters.Item("AgentID").Values(0) Is Nothing Then
                    If String.Equals(e.Parameters.Item("AgentID").Values(0), "None", StringComparison.OrdinalIgnoreCase) Then
                        agentID = "None"
                    Else
                        agentID = e.Parameters.Item("AgentID").Values(0)
                    End If
                End If
                rptSource = New ReportDataSource("TeamCallStatsCountsDataSet", _loadTeamCallStatsCounts(fromID, toID, agentID, fromDate, toDate))
            Case "TeamCallStatsDurations"
                ' Team calls activity report
                If Not e.Parameters.Item("TeamID").Values(0) Is Nothing Then
                    teamID = e.Parameters.Item("TeamID").Values(0)
                    fromID = teamID
                    toID = teamID
                End If
                If Not e.Parameters.Item("AgentID").Values(0) Is Nothing Then
                    If String.Equals(e.Parameters.Item("AgentID").Values(0), "None", StringComparison.OrdinalIgnoreCase) Then
                        agentID = "None"
                    Else
                        agentID = e.Parameters.Item("AgentID").Values(0)
                    End If
                End If
                rptSource = New ReportDataSource("TeamCallStatsDurationsDataSet", _loadTeamCallStatsDurations(fromID, toID, agentID, fromDate, toDate))
            Case "TeamCallStatsPerformance"
                ' Team calls activity report
                If Not e.Parameters.Item("TeamID").Values(0) Is Nothing Then
                    teamID = e.Parameters.Item("TeamID").Values(0)
                    fromID = teamID
                    toID = teamID
                End If
                If Not e.Parameters.Item("AgentID").Values(0) Is Nothing Then
                    If String.Equals(e.Parameters.Item("AgentID").Values(0), "None", StringComparison.OrdinalIgnoreCase) Then
                        agentID = "None"
                    Else
                        agentID = e.Parameters.Item("AgentID").Values(0)
                    End If
                End If
                rptSource = New ReportDataSource("TeamCallStatsPerformanceDataSet", _loadTeamCallStatsPerformance(fromID, toID, agentID, fromDate, toDate))
            ' For queue subreports the QueueID collapses the ID range, and the TeamID becomes a
            ' row filter on the loaded table.
            Case "QueueCallActivitySummary"
                ' Queue calls activity report
                If Not e.Parameters.Item("QueueID").Values(0) Is Nothing Then
                    queueID = e.Parameters.Item("QueueID").Values(0)
                    fromID = queueID
                    toID = queueID
                End If
                If Not e.Parameters.Item("TeamID").Values(0) Is Nothing Then
                    teamID = e.Parameters.Item("TeamID").Values(0)
                End If
                rptSource = New ReportDataSource("QueueCallStatsCountsDataSet", _loadQueueCallStatsCounts(fromID, toID, teamID, fromDate, toDate))
                e.DataSources.Add(rptSource)
                rptSource = New ReportDataSource("QueueCallStatsDurationsDataSet", _loadQueueCallStatsDurations(fromID, toID, teamID, fromDate, toDate))
            Case "QueueCallStatsCounts"
                ' Queue calls activity report
                If Not e.Parameters.Item("QueueID").Values(0) Is Nothing Then
                    queueID = e.Parameters.Item("QueueID").Values(0)
                    fromID = queueID
                    toID = queueID
                End If
                If Not e.Parameters.Item("TeamID").Values(0) Is Nothing Then
                    teamID = e.Parameters.Item("TeamID").Values(0)
                End If
                rptSource = New ReportDataSource("QueueCallStatsCountsDataSet", _loadQueueCallStatsCounts(fromID, toID, teamID, fromDate, toDate))
            Case "QueueCallStatsDurations"
                ' Queue calls activity report
                If Not e.Parameters.Item("QueueID").Values(0) Is Nothing Then
                    queueID = e.Parameters.Item("QueueID").Values(0)
                    fromID = queueID
                    toID = queueID
                End If
                If Not e.Parameters.Item("TeamID").Values(0) Is Nothing Then
                    teamID = e.Parameters.Item("TeamID").Values(0)
                End If
                rptSource = New ReportDataSource("QueueCallStatsDurationsDataSet", _loadQueueCallStatsDurations(fromID, toID, teamID, fromDate, toDate))
            Case "QueueCallStatsPerformance"
                ' Queue calls activity report
                If Not e.Parameters.Item("QueueID").Values(0) Is Nothing Then
                    queueID = e.Parameters.Item("QueueID").Values(0)
                    fromID = queueID
                    toID = queueID
                End If
                If Not e.Parameters.Item("TeamID").Values(0) Is Nothing Then
                    teamID = e.Parameters.Item("TeamID").Values(0)
                End If
                rptSource = New ReportDataSource("QueueCallStatsPerformanceDataSet", _loadQueueCallStatsPerformance(fromID, toID, teamID, fromDate, toDate))
            ' Agent status subreport: one data source, with the range narrowed to the given agent
            ' as in the call-statistics cases.
            Case "AgentStatusActivitySummary"
                ' Agent status statistics report
                If Not e.Parameters.Item("AgentID").Values(0) Is Nothing Then
                    agentID = e.Parameters.Item("AgentID").Values(0)
                    fromID = agentID
                    toID = agentID
                End If
                rptSource = New ReportDataSource("AgentStatusStatisticsDataSet", _loadAgentStatusStatistics(fromID, toID, fromDate, toDate))
            ' Team status subreport: TeamID narrows the range and AgentID, if given, is passed as
            ' a row filter; the "None" mapping used by the call cases is not applied here.
            Case "TeamStatusActivitySummary"
                ' Team status statistics report
                If Not e.Parameters.Item("TeamID").Values(0) Is Nothing Then
                    teamID = e.Parameters.Item("TeamID").Values(0)
                    fromID = teamID
                    toID = teamID
                End If
                If Not e.Parameters.Item("AgentID").Values(0) Is Nothing Then
                    agentID = e.Parameters.Item("AgentID").Values(0)
                End If
                rptSource = New ReportDataSource("TeamStatusStatisticsDataSet", _loadTeamStatusStatistics(fromID, toID, agentID, fromDate, toDate))
            ' An unmatched subreport name throws, which shows as a subreport error in the viewer,
            ' in detail because of ShowDetailedSubreportMessages.
            Case Else
                Throw New NotImplementedException($"Subreport {e.ReportPath} is not implemented")
        End Select
        ' Adds the case's last or only data source. For Summary subreports this is the second
        ' source, after the one added inside the case.
        e.DataSources.Add(rptSource)
        ' Row counts are logged by source type: a BindingSource counts the rows left after its
        ' filter, and a DataTable counts all rows.
        For Each src As ReportDataSource In e.DataSources
            If TypeOf src.Value Is BindingSource Then
                TeamQClientTrace.TraceDebug($"{MODULE_NAME}.{MethodBase.GetCurrentMethod().Name}() {src.Name} contains {CType(src.Value, BindingSource).Count} records")
            ElseIf TypeOf src.Value Is DataTable Then
                TeamQClientTrace.TraceDebug($"{MODULE_NAME}.{MethodBase.GetCurrentMethod().Name}() {src.Name} contains {CType(src.Value, DataTable).Rows.Count} records")
            Else
                TeamQClientTrace.TraceDebug($"{MODULE_NAME}.{MethodBase.GetCurrentMethod().Name}() {src.Name} Unknown datasource type ({src.Value.GetType})")
            End If
        Next
        TeamQClientTrace.TraceDebug($"{MODULE_NAME}.{MethodBase.GetCurrentMethod().Name}() Done opening subreport {e.ReportPath}")
    End Sub
    ''' <summary>
    ''' Loads call-log rows for an agent ID range. The query receives the From date and the day
    ''' after the To date as yyyy-MM-dd text, plus the ID range and the user's role values.
    ''' </summary>
    Private Function _loadAgentCallActivity(FromDate As Date, ToDate As Date, FromID As String, ToID As String) As BindingSource
        Dim data As New ReportsDataSet()
        Dim ad As New CallLogTableAdapter
        Dim sqlFromDate As String
        Dim sqlToDate As String
        ad.Connection = _connection
        sqlFromDate = FromDate.ToString("yyyy-MM-dd")
        ' The upper bound is one day past the picked To date; for example, From = To = the 5th
        ' goes out as the 5th and the 6th, covering that one day.
        sqlToDate = DateAdd(DateInterval.Day, 1, ToDate).ToString("yyyy-MM-dd")
        TeamQClientTrace.TraceVerbose($"{MODULE_NAME}.{MethodBase.GetCurrentMethod().Name}() FromDate='{sqlFromDate}', ToDate='{sqlToDate}', FromID='{FromID}', ToID='{ToID}'")
        ad.FillAgentActivity(data.CallLog, sqlFromDate, sqlToDate, FromID, ToID, _userIsAdministrator, _supervisorGuid)
        ' A BindingSource over the dataset's CallLog table is returned; the viewer accepts it as a
        ' report data source value.
        Return New BindingSource(data, "CallLog")
    End Function
    ''' <summary>
    ''' The subreport variant takes its dates as strings straight from report parameters, so they
    ''' are converted to dates before being formatted.
    ''' </summary>
    Private Function _loadAgentCallStatsCounts(FromID As String, ToID As String, FromDate As String, ToDate As String) As DataTable
        Dim data As New ReportsDataSet()
        Dim ad As New AgentCallStatsCountsTableAdapter
        Dim sqlFromDate As String
        Dim sqlToDate As String
        ad.Connection = _connection
        ' CDate parses with the current culture, so a parameter text that culture cannot read
        ' throws InvalidCastException here.
        sqlFromDate = CDate(FromDate).ToString("yyyy-MM-dd")
        sqlToDate = DateAdd(DateInterval.Day, 1, CType(ToDate, Date)).ToString("yyyy-MM-dd")
        TeamQClientTrace.TraceVerbose($"{MODULE_NAME}.{MethodBase.GetCurrentMethod().Name}() FromDate='{sqlFromDate}', ToDate='{sqlToDate}', FromID='{FromID}', ToID='{ToID}'")
        ad.Fill(data.AgentCallStatsCounts, sqlFromDate, sqlToDate, FromID, ToID, _userIsAdministrator, _supervisorGuid)
        ' The filled table is looked up by name in the dataset and returned as a DataTable,
        ' unfiltered.
        Return data.Tables("AgentCallStatsCounts")
    End Function
    Private Function _loadAgentCallStatsDurations(FromID As String, ToID As String, FromDate As String, ToDate As String) As DataTable
        Dim data As New ReportsDataSet()
        Dim ad As New AgentCallStatsDurationsTableAdapter
        Dim sqlFromDate As String
        Dim sqlToDate As String
        ad.Connection = _connection
        sqlFromDate = CDate(FromDate).ToString("yyyy-MM-dd")
        sqlToDate = DateAdd(DateInterval.Day, 1, CType(ToDate, Date)).ToString("yyyy-MM-dd")
        TeamQClientTrace.TraceVerbose($"{MODULE_NAME}.{MethodBase.GetCurrentMethod().Name}() FromDate='{sqlFromDate}', ToDate='{sqlToDate}', FromID='{FromID}', ToID='{ToID}'")
        ad.Fill(data.AgentCallStatsDurations, sqlFromDate, sqlToDate, FromID, ToID, _userIsAdministrator, _supervisorGuid)
        Return data.Tables("AgentCallStatsDurations")
    End Function
    ''' <summary>
    ''' Same steps as _loadAgentCallStatsCounts, filling the performance table instead.
    ''' </summary>
    Private Function _loadAgentCallStatsPerformance(FromID As String, ToID As String, FromDate As String, ToDate As String) As DataTable
        Dim data As New ReportsDataSet()
        Dim ad As New AgentCallStatsPerformanceTableAdapter
        Dim sqlFromDate As String
        Dim sqlToDate As String
        ad.Connection = _connection
        sqlFromDate = CDate(FromDate).ToString("yyyy-MM-dd")
        sqlToDate = DateAdd(DateInterval.Day, 1, CType(ToDate, Date)).ToString("yyyy-MM-dd")
        TeamQClientTrace.TraceVerbose($"{MODULE_NAME}.{MethodBase.GetCurrentMethod().Name}() FromDate='{sqlFromDate}', ToDate='{sqlToDate}', FromID='{FromID}', ToID='{ToID}'")
        ad.Fill(data.AgentCallStatsPerformance, sqlFromDate, sqlToDate, FromID, ToID, _userIsAdministrator, _supervisorGuid)
        Return data.Tables("AgentCallStatsPerformance")
    End Function
    ''' <summary>
    ''' Same steps as _loadAgentCallStatsCounts, filling the agent status statistics table for the
    ''' subreport.
    ''' </summary>
    Private Function _loadAgentStatusStatistics(FromID As String, ToID As String, FromDate As String, ToDate As String) As DataTable
        Dim data As New ReportsDataSet()
        Dim ad As New AgentStatusStatisticsTableAdapter
        Dim sqlFromDate As String
        Dim sqlToDate As String
        ad.Connection = _connection
        sqlFromDate = CDate(FromDate).ToString("yyyy-MM-dd")
        sqlToDate = DateAdd(DateInterval.Day, 1, CType(ToDate, Date)).ToString("yyyy-MM-dd")
        TeamQClientTrace.TraceVerbose($"{MODULE_NAME}.{MethodBase.GetCurrentMethod().Name}() FromDate='{sqlFromDate}', ToDate='{sqlToDate}', FromID='{FromID}', ToID='{ToID}'")
        ad.Fill(data.AgentStatusStatistics, sqlFromDate, sqlToDate, FromID, ToID, _userIsAdministrator, _supervisorGuid)
        Return data.Tables("AgentStatusStatistics")
    End Function
    ''' <summary>
    ''' Same date handling as _loadAgentCallActivity, but fills CallLog through the team-activity
    ''' query, so the ID range is read as team IDs.
    ''' </summary>
    Private Function _loadTeamCallActivity(FromDate As Date, ToDate As Date, FromID As String, ToID As String) As BindingSource
        Dim data As New ReportsDataSet()
        Dim ad As New CallLogTableAdapter
        Dim sqlFromDate As String
        Dim sqlToDate As String
        ad.Connection = _connection
        sqlFromDate = FromDate.ToString("yyyy-MM-dd")
        sqlToDate = DateAdd(DateInterval.Day, 1, ToDate).ToString("yyyy-MM-dd")
        TeamQClientTrace.TraceVerbose($"{MODULE_NAME}.{MethodBase.GetCurrentMethod().Name}() FromDate='{sqlFromDate}', ToDate='{sqlToDate}', FromID='{FromID}', ToID='{ToID}'")
        ad.FillTeamActivity(data.CallLog, sqlFromDate, sqlToDate, FromID, ToID, _userIsAdministrator, _supervisorGuid)
        Return New BindingSource(data, "CallLog")
    End Function
    ''' <summary>
    ''' Loads team count rows for an ID range, then filters them on the client by agent. The filter
    ''' is set on the BindingSource, so the rows stay in the table and only the view the report gets
    ''' is narrowed.
    ''' </summary>
    Private Function _loadTeamCallStatsCounts(FromID As String, ToID As String, AgentID As String, FromDate As String, ToDate As String) As BindingSource
        Dim data As New ReportsDataSet()
        ' The BindingSource is created over the empty table before Fill; as Fill adds rows, they
        ' go into the same table, and the filter applies to them.
        Dim bs As New BindingSource(data, "TeamCallStatsCounts")
        Dim ad As New TeamCallStatsCountsTableAdapter
        Dim sqlFromDate As String
        Dim sqlToDate As String
        ad.Connection = _connection
        sqlFromDate = CDate(FromDate).ToString("yyyy-MM-dd")
        sqlToDate = DateAdd(DateInterval.Day, 1, CType(ToDate, Date)).ToString("yyyy-MM-dd")
        TeamQClientTrace.TraceVerbose($"{MODULE_NAME}.{MethodBase.GetCurrentMethod().Name}() FromDate='{sqlFromDate}', ToDate='{sqlToDate}', FromID='{FromID}', ToID='{ToID}', AgentID='{AgentID}'")
        ' A blank AgentID means no filter. "None" keeps rows with no agent, and any other value
        ' keeps rows whose AgentID equals it, for example "AgentID = '12'".
        If Not String.IsNullOrWhiteSpace(AgentID) Then
            If String.Equals(AgentID, "None", StringComparison.OrdinalIgnoreCase) Then
                bs.Filter &= "AgentID IS NULL"
            Else
                bs.Filter &= "AgentID = '" & AgentID & "'"
            End If
        End If
        ' Fill runs after the filter is set; the filter takes effect on the loaded rows either
        ' way.
        ad.Fill(data.TeamCallStatsCounts, sqlFromDate, sqlToDate, FromID, ToID, _userIsAdministrator, _supervisorGuid)
        Return bs
    End Function
    ''' <summary>
    ''' Same steps and agent filter as _loadTeamCallStatsCounts, for the durations table.
    ''' </summary>
    Private Function _loadTeamCallStatsDurations(FromID As String, ToID As String, AgentID As String, FromDate As String, ToDate As String) As BindingSource
        Dim data As New ReportsDataSet()
        Dim bs As New BindingSource(data, "TeamCallStatsDurations")
        Dim ad As New TeamCallStatsDurationsTableAdapter
        Dim sqlFromDate As String
        Dim sqlToDate As String
        ad.Connection = _connection
        sqlFromDate = CDate(FromDate).ToString("yyyy-MM-dd")
        sqlToDate = DateAdd(DateInterval.Day, 1, CType(ToDate, Date)).ToString("yyyy-MM-dd")
        TeamQClientTrace.TraceVerbose($"{MODULE_NAME}.{MethodBase.GetCurrentMethod().Name}() FromDate='{sqlFromDate}', ToDate='{sqlToDate}', FromID='{FromID}', ToID='{ToID}', AgentID='{AgentID}'")
        If Not String.IsNullOrWhiteSpace(AgentID) Then
            If String.Equals(AgentID, "None", StringComparison.OrdinalIgnoreCase) Then
                bs.Filter &= "AgentID IS NULL"
            Else
                bs.Filter &= "AgentID = '" & AgentID & "'"
            End If
        End If
        ad.Fill(data.TeamCallStatsDurations, sqlFromDate, sqlToDate, FromID, ToID, _userIsAdministrator, _supervisorGuid)
        Return bs
    End Function
    ''' <summary>
    ''' Same steps and agent filter as _loadTeamCallStatsCounts, for the performance table.
    ''' </summary>
    Private Function _loadTeamCallStatsPerformance(FromID As String, ToID As String, AgentID As String, FromDate As String, ToDate As String) As BindingSource
        Dim data As New ReportsDataSet()
        Dim bs As New BindingSource(data, "TeamCallStatsPerformance")
        Dim ad As New TeamCallStatsPerformanceTableAdapter
        Dim sqlFromDate As String
        Dim sqlToDate As String
        ad.Connection = _connection
        sqlFromDate = CDate(FromDate).ToString("yyyy-MM-dd")
        sqlToDate = DateAdd(DateInterval.Day, 1, CType(ToDate, Date)).ToString("yyyy-MM-dd")
        TeamQClientTrace.TraceVerbose($"{MODULE_NAME}.{MethodBase.GetCurrentMethod().Name}() FromDate='{sqlFromDate}', ToDate='{sqlToDate}', FromID='{FromID}', ToID='{ToID}', AgentID='{AgentID}'")
        If Not String.IsNullOrWhiteSpace(AgentID) Then
            If String.Equals(AgentID, "None", StringComparison.OrdinalIgnoreCase) Then
                bs.Filter &= "AgentID IS NULL"
            Else
                bs.Filter &= "AgentID = '" & AgentID & "'"
            End If
        End If
        ad.Fill(data.TeamCallStatsPerformance, sqlFromDate, sqlToDate, FromID, ToID, _userIsAdministrator, _supervisorGuid)
        Return bs
    End Function
    ''' <summary>
    ''' Like the other team loaders, but when FromID and ToID differ it also keeps only rows flagged
    ''' IsFirstTeam = 1. FromID must not be Nothing, since Equals is called on it.
    ''' </summary>
    Private Function _loadTeamStatusStatistics(FromID As String, ToID As String, AgentID As String, FromDate As String, ToDate As String) As BindingSource
        Dim data As New ReportsDataSet()
        Dim bs As New BindingSource(data, "TeamStatusStatistics")
        Dim ad As New TeamStatusStatisticsTableAdapter
        Dim sqlFromDate As String
        Dim sqlToDate As String
        ad.Connection = _connection
        sqlFromDate = CDate(FromDate).ToString("yyyy-MM-dd")
        sqlToDate = DateAdd(DateInterval.Day, 1, CType(ToDate, Date)).ToString("yyyy-MM-dd")
        TeamQClientTrace.TraceVerbose($"{MODULE_NAME}.{MethodBase.GetCurrentMethod().Name}() FromDate='{sqlFromDate}', ToDate='{sqlToDate}', FromID='{FromID}', ToID='{ToID}', AgentID='{AgentID}'")
        If Not String.IsNullOrWhiteSpace(AgentID) Then
            If String.Equals(AgentID, "None", StringComparison.OrdinalIgnoreCase) Then
                bs.Filter = "AgentID IS NULL"
            Else
                bs.Filter = "AgentID = '" & AgentID & "'"
            End If
        End If
        ' For a range such as FromID "1" and ToID "5" with AgentID "12", the filter becomes
        ' "AgentID = '12' AND IsFirstTeam = 1"; with no agent filter it is " IsFirstTeam = 1",
        ' whose leading space the filter parser ignores.
        If Not FromID.Equals(ToID) Then
            If Not String.IsNullOrEmpty(bs.Filter) Then bs.Filter &= " AND"
            bs.Filter &= " IsFirstTeam = 1"
        End If
        ad.Fill(data.TeamStatusStatistics, sqlFromDate, sqlToDate, FromID, ToID, _userIsAdministrator, _supervisorGuid)
        Return bs
    End Function
    ''' <summary>
    ''' Same date handling as _loadAgentCallActivity, filling CallLog through the queue-activity
    ''' query over a queue ID range.
    ''' </summary>
    Private Function _loadQueueCallActivity(FromDate As Date, ToDate As Date, FromID As String, ToID As String) As BindingSource
        Dim data As New ReportsDataSet()
        Dim ad As New CallLogTableAdapter
        Dim sqlFromDate As String
        Dim sqlToDate As String
        ad.Connection = _connection
        sqlFromDate = FromDate.ToString("yyyy-MM-dd")
        sqlToDate = DateAdd(DateInterval.Day, 1, ToDate).ToString("yyyy-MM-dd")
        TeamQClientTrace.TraceVerbose($"{MODULE_NAME}.{MethodBase.GetCurrentMethod().Name}() FromDate='{sqlFromDate}', ToDate='{sqlToDate}', FromID='{FromID}', ToID='{ToID}'")
        ad.FillQueueActivity(data.CallLog, sqlFromDate, sqlToDate, FromID, ToID, _userIsAdministrator, _supervisorGuid)
        Return New BindingSource(data, "CallLog")
    End Function
    ''' <summary>
    ''' Loads queue count rows for a queue range, then filters them on the client to one team when
    ''' TeamID is not blank; for example TeamID "3" gives the filter "TeamID = '3'".
    ''' </summary>
    Private Function _loadQueueCallStatsCounts(FromID As String, ToID As String, TeamID As String, FromDate As String, ToDate As String) As BindingSource
        Dim data As New ReportsDataSet()
        Dim bs As New BindingSource(data, "QueueCallStatsCounts")
        Dim ad As New QueueCallStatsCountsTableAdapter
        Dim sqlFromDate As String
        Dim sqlToDate As String
        ad.Connection = _connection
        sqlFromDate = CDate(FromDate).ToString("yyyy-MM-dd")
        sqlToDate = DateAdd(DateInterval.Day, 1, CType(ToDate, Date)).ToString("yyyy-MM-dd")
        TeamQClientTrace.TraceVerbose($"{MODULE_NAME}.{MethodBase.GetCurrentMethod().Name}() FromDate='{sqlFromDate}', ToDate='{sqlToDate}', FromID='{FromID}', ToID='{ToID}', TeamID='{TeamID}'")
        If Not String.IsNullOrWhiteSpace(TeamID) Then
            bs.Filter = "TeamID = '" & TeamID & "'"
        End If
        ad.Fill(data.QueueCallStatsCounts, sqlFromDate, sqlToDate, FromID, ToID, _userIsAdministrator, _supervisorGuid)
        Return bs
    End Function
    ''' <summary>
    ''' Same steps and team filter as _loadQueueCallStatsCounts, for the durations table.
    ''' </summary>
    Private Function _loadQueueCallStatsDurations(FromID As String, ToID As String, TeamID As String, FromDate As String, ToDate As String) As BindingSource
        Dim data As New ReportsDataSet()
        Dim bs As New BindingSource(data, "QueueCallStatsDurations")
        Dim ad As New QueueCallStatsDurationsTableAdapter
        Dim sqlFromDate As String
        Dim sqlToDate As String
        ad.Connection = _connection
        sqlFromDate = CDate(FromDate).ToString("yyyy-MM-dd")
        sqlToDate = DateAdd(DateInterval.Day, 1, CType(ToDate, Date)).ToString("yyyy-MM-dd")
        TeamQClientTrace.TraceVerbose($"{MODULE_NAME}.{MethodBase.GetCurrentMethod().Name}() FromDate='{sqlFromDate}', ToDate='{sqlToDate}', FromID='{FromID}', ToID='{ToID}', TeamID='{TeamID}'")
        If Not String.IsNullOrWhiteSpace(TeamID) Then
            bs.Filter = "TeamID = '" & TeamID & "'"
        End If
        ad.Fill(data.QueueCallStatsDurations, sqlFromDate, sqlToDate, FromID, ToID, _userIsAdministrator, _supervisorGuid)
        Return bs
    End Function
    ''' <summary>
    ''' Same steps and team filter as _loadQueueCallStatsCounts, for the performance table.
    ''' </summary>
    Private Function _loadQueueCallStatsPerformance(FromID As String, ToID As String, TeamID As String, FromDate As String, ToDate As String) As BindingSource
        Dim data As New ReportsDataSet()
        Dim bs As New BindingSource(data, "QueueCallStatsPerformance")
        Dim ad As New QueueCallStatsPerformanceTableAdapter
        Dim sqlFromDate As String
        Dim sqlToDate As String
        ad.Connection = _connection
        sqlFromDate = CDate(FromDate).ToString("yyyy-MM-dd")
        sqlToDate = DateAdd(DateInterval.Day, 1, CType(ToDate, Date)).ToString("yyyy-MM-dd")
        TeamQClientTrace.TraceVerbose($"{MODULE_NAME}.{MethodBase.GetCurrentMethod().Name}() FromDate='{sqlFromDate}', ToDate='{sqlToDate}', FromID='{FromID}', ToID='{ToID}', TeamID='{TeamID}'")
        If Not String.IsNullOrWhiteSpace(TeamID) Then
            bs.Filter = "TeamID = '" & TeamID & "'"
        End If
        ad.Fill(data.QueueCallStatsPerformance, sqlFromDate, sqlToDate, FromID, ToID, _userIsAdministrator, _supervisorGuid)
        Return bs
    End Function
    ''' <summary>
    ''' Loads the rows of one call by its GUID, with no date range and no role values. The
    ''' SingleCallDetail drillthrough reads CallNotes from the first returned row.
    ''' </summary>
    Private Function _loadSingleCallDetail(CallGuid As Guid) As DataTable
        Dim data As New ReportsDataSet()
        Dim ad As New CallLogTableAdapter
        ad.Connection = _connection
        TeamQClientTrace.TraceVerbose($"{MODULE_NAME}.{MethodBase.GetCurrentMethod().Name}() CallGuid='{CallGuid}'")
        ad.FillSingleCallActivity(data.CallLog, CallGuid)
        Return data.Tables("CallLog")
    End Function
    ''' <summary>
    ''' Loads the chain of call rows linked to the given call GUID, for the CallHistory
    ''' drillthrough.
    ''' </summary>
    Private Function _loadCallHistory(CallGuid As Guid) As DataTable
        Dim data As New ReportsDataSet()
        Dim ad As New CallLogTableAdapter
        ad.Connection = _connection
        TeamQClientTrace.TraceVerbose($"{MODULE_NAME}.{MethodBase.GetCurrentMethod().Name}() CallGuid='{CallGuid}'")
        ad.FillCallChainActivity(data.CallLog, CallGuid)
        Return data.Tables("CallLog")
    End Function
    ''' <summary>
    ''' Loads call-log rows in the date range that match LikeID against the calling party; the date
    ''' bounds are built as in the other loaders.
    ''' </summary>
    Private Function _loadCallsByCallingParty(FromDate As Date, ToDate As Date, LikeID As String) As DataTable
        Dim data As New ReportsDataSet()
        Dim ad As New CallLogTableAdapter
        Dim sqlFromDate As String
        Dim sqlToDate As String
        ad.Connection = _connection
        sqlFromDate = FromDate.ToString("yyyy-MM-dd")
        sqlToDate = DateAdd(DateInterval.Day, 1, ToDate).ToString("yyyy-MM-dd")
        TeamQClientTrace.TraceVerbose($"{MODULE_NAME}.{MethodBase.GetCurrentMethod().Name}() FromDate='{sqlFromDate}', ToDate='{sqlToDate}', LikeID='{LikeID}'")
        ' LikeID is passed as typed; how it is matched is decided by the query.
        ad.FillByCallingParty(data.CallLog, sqlFromDate, sqlToDate, LikeID, _userIsAdministrator, _supervisorGuid)
        Return data.Tables("CallLog")
    End Function
    ''' <summary>
    ''' Same as _loadCallsByCallingParty, but the pattern is matched against the callback number.
    ''' </summary>
    Private Function _loadCallsByCallbackNumber(FromDate As Date, ToDate As Date, LikeID As String) As DataTable
        Dim data As New ReportsDataSet()
        Dim ad As New CallLogTableAdapter
        Dim sqlFromDate As String
        Dim sqlToDate As String
        ad.Connection = _connection
        sqlFromDate = FromDate.ToString("yyyy-MM-dd")
        sqlToDate = DateAdd(DateInterval.Day, 1, ToDate).ToString("yyyy-MM-dd")
        TeamQClientTrace.TraceVerbose($"{MODULE_NAME}.{MethodBase.GetCurrentMethod().Name}() FromDate='{sqlFromDate}', ToDate='{sqlToDate}', LikeID='{LikeID}'")
        ad.FillByCallbackNumber(data.CallLog, sqlFromDate, sqlToDate, LikeID, _userIsAdministrator, _supervisorGuid)
        Return data.Tables("CallLog")
    End Function
    ''' <summary>
    ''' Same as _loadCallsByCallingParty, but the pattern is matched against the identification
    ''' value.
    ''' </summary>
    Private Function _loadCallsByIdentification(FromDate As Date, ToDate As Date, LikeID As String) As DataTable
        Dim data As New ReportsDataSet()
        Dim ad As New CallLogTableAdapter
        Dim sqlFromDate As String
        Dim sqlToDate As String
        ad.Connection = _connection
        sqlFromDate = FromDate.ToString("yyyy-MM-dd")
        sqlToDate = DateAdd(DateInterval.Day, 1, ToDate).ToString("yyyy-MM-dd")
        TeamQClientTrace.TraceVerbose($"{MODULE_NAME}.{MethodBase.GetCurrentMethod().Name}() FromDate='{sqlFromDate}', ToDate='{sqlToDate}', LikeID='{LikeID}'")
        ad.FillByIdentification(data.CallLog, sqlFromDate, sqlToDate, LikeID, _userIsAdministrator, _supervisorGuid)
        Return data.Tables("CallLog")
    End Function
    ''' <summary>
    ''' Loads agent status activity rows for a date and agent ID range, with the same day-after
    ''' upper bound.
    ''' </summary>
    Private Function _loadAgentStatusActivity(FromDate As Date, ToDate As Date, FromID As String, ToID As String) As BindingSource
        Dim data As New ReportsDataSet()
        Dim ad As New AgentStatusActivityTableAdapter
        Dim sqlFromDate As String
        Dim sqlToDate As String
        ad.Connection = _connection
        sqlFromDate = FromDate.ToString("yyyy-MM-dd")
        sqlToDate = DateAdd(DateInterval.Day, 1, ToDate).ToString("yyyy-MM-dd")
        TeamQClientTrace.TraceVerbose($"{MODULE_NAME}.{MethodBase.GetCurrentMethod().Name}() FromDate='{sqlFromDate}', ToDate='{sqlToDate}', FromID='{FromID}', ToID='{ToID}'")
        ad.Fill(data.AgentStatusActivity, sqlFromDate, sqlToDate, FromID, ToID, _userIsAdministrator, _supervisorGuid)
        Return New BindingSource(data, "AgentStatusActivity")
    End Function
    ''' <summary>
    ''' Loads team status activity rows for a date and team ID range, with the same day-after upper
    ''' bound.
    ''' </summary>
    Private Function _loadTeamStatusActivity(FromDate As Date, ToDate As Date, FromID As String, ToID As String) As BindingSource
        Dim data As New ReportsDataSet()
        Dim ad As New TeamStatusActivityTableAdapter
        Dim sqlFromDate As String
        Dim sqlToDate As String
        ad.Connection = _connection
        sqlFromDate = FromDate.ToString("yyyy-MM-dd")
        sqlToDate = DateAdd(DateInterval.Day, 1, ToDate).ToString("yyyy-MM-dd")
        TeamQClientTrace.TraceVerbose($"{MODULE_NAME}.{MethodBase.GetCurrentMethod().Name}() FromDate='{sqlFromDate}', ToDate='{sqlToDate}', FromID='{FromID}', ToID='{ToID}'")
        ad.Fill(data.TeamStatusActivity, sqlFromDate, sqlToDate, FromID, ToID, _userIsAdministrator, _supervisorGuid)
        Return New BindingSource(data, "TeamStatusActivity")
    End Function
    ''' <summary>
    ''' Loads agent call statistics for the top-level report and its drillthrough; its subreports
    ''' are filled later by _setSubDataSource.
    ''' </summary>
    Private Function _loadAgentCallStatistics(FromDate As Date, ToDate As Date, FromID As String, ToID As String) As BindingSource
        Dim data As New ReportsDataSet()
        Dim ad As New AgentCallStatisticsTableAdapter
        Dim sqlFromDate As String
        Dim sqlToDate As String
        ad.Connection = _connection
        sqlFromDate = FromDate.ToString("yyyy-MM-dd")
        sqlToDate = DateAdd(DateInterval.Day, 1, ToDate).ToString("yyyy-MM-dd")
        TeamQClientTrace.TraceVerbose($"{MODULE_NAME}.{MethodBase.GetCurrentMethod().Name}() FromDate='{sqlFromDate}', ToDate='{sqlToDate}', FromID='{FromID}', ToID='{ToID}'")
        ad.Fill(data.AgentCallStatistics, sqlFromDate, sqlToDate, FromID, ToID, _userIsAdministrator, _supervisorGuid)
        Return New BindingSource(data, "AgentCallStatistics")
    End Function
    ''' <summary>
    ''' Loads team call statistics; its per-team subreports are filled later by _setSubDataSource.
    ''' </summary>
    Private Function _loadTeamCallStatistics(FromDate As Date, ToDate As Date, FromID As String, ToID As String) As BindingSource
        Dim data As New ReportsDataSet()
        Dim ad As New TeamCallStatisticsTableAdapter
        Dim sqlFromDate As String
        Dim sqlToDate As String
        ad.Connection = _connection
        sqlFromDate = FromDate.ToString("yyyy-MM-dd")
        sqlToDate = DateAdd(DateInterval.Day, 1, ToDate).ToString("yyyy-MM-dd")
        TeamQClientTrace.TraceVerbose($"{MODULE_NAME}.{MethodBase.GetCurrentMethod().Name}() FromDate='{sqlFromDate}', ToDate='{sqlToDate}', FromID='{FromID}', ToID='{ToID}'")
        ad.Fill(data.TeamCallStatistics, sqlFromDate, sqlToDate, FromID, ToID, _userIsAdministrator, _supervisorGuid)
        Return New BindingSource(data, "TeamCallStatistics")
    End Function
    ''' <summary>
    ''' Loads queue call statistics; its per-queue subreports are filled later by _setSubDataSource.
    ''' </summary>
    Private Function _loadQueueCallStatistics(FromDate As Date, ToDate As Date, FromID As String, ToID As String) As BindingSource
        Dim data As New ReportsDataSet()
        Dim ad As New QueueCallStatisticsTableAdapter
        Dim sqlFromDate As String
        Dim sqlToDate As String
        ad.Connection = _connection
        sqlFromDate = FromDate.ToString("yyyy-MM-dd")
        sqlToDate = DateAdd(DateInterval.Day, 1, ToDate).ToString("yyyy-MM-dd")
        TeamQClientTrace.TraceVerbose($"{MODULE_NAME}.{MethodBase.GetCurrentMethod().Name}() FromDate='{sqlFromDate}', ToDate='{sqlToDate}', FromID='{FromID}', ToID='{ToID}'")
        ad.Fill(data.QueueCallStatistics, sqlFromDate, sqlToDate, FromID, ToID, _userIsAdministrator, _supervisorGuid)
        Return New BindingSource(data, "QueueCallStatistics")
    End Function
    ''' <summary>
    ''' Moves the designer's table layout panels into the tool strip as hosted controls, in a fixed
    ''' order, then shows or hides groups based on the report name. Later code refers to these items
    ''' by index, so the order of the Add calls is part of the contract.
    ''' </summary>
    Private Sub _prepareToolStrip()
        ' AutoSize lets each host take the size of its panel, so the tool strip lays out the
        ' panels at their own widths.
        Dim dateRangeToolStripControlHost As New ToolStripControlHost(Me.TableLayoutPanelDateRange) With {.AutoSize = True}
        Dim customDatesToolStripControlHost As New ToolStripControlHost(Me.TableLayoutPanelCustomDates) With {.AutoSize = True}
        Dim idRangeToolStripControlHost As New ToolStripControlHost(Me.TableLayoutPanelIDRange) With {.AutoSize = True}
        Dim idMatchToolStripControlHost As New ToolStripControlHost(Me.TableLayoutPanelIDMatch) With {.AutoSize = True}
        Dim showDetailToolStripControlHost As New ToolStripControlHost(Me.TableLayoutPanelShowDetail) With {.AutoSize = True}
        Dim viewReportToolStripControlHost As New ToolStripControlHost(Me.TableLayoutPanelViewReport) With {.AutoSize = True}
        Dim reportHelpToolStripControlHost As New ToolStripControlHost(Me.TableLayoutPanelReportHelp) With {.AutoSize = True}
        ' Layout is suspended while ten items are added and shown or hidden, then done once in
        ' ResumeLayout.
        Me.ToolStripReportParameters.SuspendLayout()
        ' Index map: 0 date range, 1 custom dates, 2 separator, 3 ID range, 4 ID match, 5
        ' separator, 6 show detail, 7 separator, 8 view button, 9 help.
        With Me.ToolStripReportParameters.Items
            .Add(dateRangeToolStripControlHost) ' Date Range
            .Item(0).Margin = New Padding(0, 0, 5, 0)
            .Add(customDatesToolStripControlHost) ' Custom Dates
            .Item(1).Margin = New Padding(0, 0, 5, 0)
            .Add(New ToolStripSeparator()) ' Separator
            .Item(2).Margin = New Padding(0, 0, 5, 0)
            .Add(idRangeToolStripControlHost) ' ID Range
            .Item(3).Margin = New Padding(0, 0, 5, 0)
            .Add(idMatchToolStripControlHost) ' ID Match
            .Item(4).Margin = New Padding(0, 0, 5, 0)
            ' ID match, its following separator and Show Detail start hidden; only reports listed
            ' in the Select below make them visible again.
            .Item(4).Visible = False
            .Add(New ToolStripSeparator()) ' Separator
            .Item(5).Margin = New Padding(0, 0, 5, 0)
            .Item(5).Visible = False
            .Add(showDetailToolStripControlHost) ' Show Detail
            .Item(6).Margin = New Padding(0, 0, 5, 0)
            .Item(6).Visible = False
            .Add(New ToolStripSeparator()) ' Separator
            ' The wider right margin leaves a gap between the inputs and the View Report and help
            ' buttons.
            .Item(7).Margin = New Padding(0, 0, 25, 0)
            .Add(viewReportToolStripControlHost) ' ViewReportButton
            .Add(reportHelpToolStripControlHost) ' Help Image
        End With
        Dim enableFromToDates As Boolean = False
        Dim enableIDRange As Boolean = False
        ' Report names not listed here keep the designer's labels and leave the hidden items
        ' hidden.
        Select Case _reportName ' Reset controls
            Case "AgentCallActivity", "AgentCallStatistics", "AgentCallListing", "AgentStatusActivity"
                Me.LabelFromID.Text = "From Agent ID:"
                Me.LabelToID.Text = "To Agent ID:"
                enableIDRange = True
            ' Contact reports label the single search field and set both flags: the search field
            ' replaces the ID range, and Show Detail is shown.
            Case "ContactCallListingByCallingParty"
                Me.LabelLikeID.Text = "Calling Party:"
                enableFromToDates = True
                enableIDRange = True
            Case "ContactCallListingByCallbackNumber"
                Me.LabelLikeID.Text = "Callback Number:"
                enableFromToDates = True
                enableIDRange = True
            Case "ContactCallListingByIdentification"
                Me.LabelLikeID.Text = "Identification:"
                enableFromToDates = True
                enableIDRange = True
            Case "TeamCallActivity", "TeamCallActivityByAgent", "TeamCallListing", "TeamCallListingByAgent", "TeamCallStatistics", "TeamCallStatisticsByAgent", "TeamStatusActivity", "TeamStatusActivityByAgent"
                Me.LabelFromID.Text = "From Team ID:"
                Me.LabelToID.Text = "To Team ID:"
                enableIDRange = True
            Case "QueueCallActivity", "QueueCallActivityByTeam", "QueueCallListing", "QueueCallListingByTeam", "QueueCallStatistics", "QueueCallStatisticsByTeam"
                Me.LabelFromID.Text = "From Queue ID:"
                Me.LabelToID.Text = "To Queue ID:"
                enableIDRange = True
        End Select
        ' Hides the ID range (item 3) and shows the single search field (item 4) in its place.
        If enableFromToDates Then
            With Me.ToolStripReportParameters.Items
                .Item(3).Visible = False
                .Item(4).Visible = True
            End With
        End If
        ' Shows the separator and the Show Detail check box; every name listed in the Select sets
        ' this flag.
        If enableIDRange Then
            With Me.ToolStripReportParameters.Items
                .Item(5).Visible = True
                .Item(6).Visible = True
            End With
        End If
        Me.ToolStripReportParameters.ResumeLayout(True)
    End Sub
    ''' <summary>
    ''' Widens the combo box to fit its longest item plus a vertical scroll bar, and never narrows
    ''' it. Returns the increase in pixels, for example 0 when every item already fits.
    ''' </summary>
    Private Function _adjustComboBoxWidth(ByVal targetComboBox As System.Windows.Forms.ComboBox) As Integer
        Dim result As Integer
        Dim boxWidth As Integer
        Dim maxWidth As Integer
        boxWidth = targetComboBox.Width
        maxWidth = 0
        For Each itm In targetComboBox.Items
            ' Each item's width is its measured text plus the scroll bar width; for example text
            ' of 100 pixels with a 17-pixel bar needs 117 pixels, so a 110-pixel box grows to 117.
            maxWidth = TextRenderer.MeasureText(itm.ToString(), targetComboBox.Font).Width + SystemInformation.VerticalScrollBarWidth
            If boxWidth < maxWidth Then
                boxWidth = maxWidth
            End If
        Next
        ' The change is found before the new width is applied, so it is the growth and never
        ' negative.
        result = boxWidth - targetComboBox.Width
        targetComboBox.Width = boxWidth
        Return result
    End Function
    ''' <summary>
    ''' Sets the From and To pickers for a date-range preset index and enables the custom date
    ''' pickers only for index 14. Times come from Today, so they are midnight; the loaders keep
    ''' only the date part.
    ''' </summary>
    Private Sub _setStartEndDates(SelectedIndex As Integer)
        ' Disabled first, so every preset except Custom dates leaves the pickers read-only; Custom
        ' keeps whatever dates they already hold.
        Me.TableLayoutPanelCustomDates.Enabled = False
        Select Case SelectedIndex
            ' The pickers' own limits stand for an open range; the loaders then send those extreme
            ' dates to the query.
            Case 0
                Me.DateTimePickerFromDate.Value = Me.DateTimePickerFromDate.MinDate ' All dates
                Me.DateTimePickerToDate.Value = Me.DateTimePickerToDate.MaxDate
            Case 1
                Me.DateTimePickerFromDate.Value = System.DateTime.Today ' Current day
                Me.DateTimePickerToDate.Value = System.DateTime.Today
            Case 2
                ' Weeks start on Monday: Sunday counts as 7, so a Wednesday (3) goes back 2 days
                ' and a Sunday goes back 6, both landing on Monday.
                Dim currentDayOfWeek As Integer = If(System.DateTime.Today.DayOfWeek = System.DayOfWeek.Sunday, 7, System.DateTime.Today.DayOfWeek)
                Me.DateTimePickerFromDate.Value = DateAdd(DateInterval.Day, -1 * (currentDayOfWeek - 1), System.DateTime.Today) ' Current week
                Me.DateTimePickerToDate.Value = System.DateTime.Today
            Case 3
                Me.DateTimePickerFromDate.Value = DateSerial(System.DateTime.Today.Year, System.DateTime.Today.Month, 1) ' Current month
                Me.DateTimePickerToDate.Value = System.DateTime.Today
            Case 4
                Me.DateTimePickerFromDate.Value = DateSerial(System.DateTime.Today.Year, 1, 1) ' Current year
                Me.DateTimePickerToDate.Value = System.DateTime.Today
            Case 5
                Me.DateTimePickerFromDate.Value = DateAdd(DateInterval.Day, -1, System.DateTime.Today) ' Previous day
                Me.DateTimePickerToDate.Value = DateAdd(DateInterval.Day, -1, System.DateTime.Today)
            Case 6
                ' To Date becomes the most recent Sunday, found by subtracting today's DayOfWeek.
                ' On a Wednesday (3) that is 3 days back; on a Sunday (0) it is the Sunday a week back.
                Me.DateTimePickerToDate.Value = DateAdd(DateInterval.Day, (0 - If(System.DateTime.Today.DayOfWeek = System.DayOfWeek.Sunday, 7, CInt(System.DateTime.Today.DayOfWeek))), System.DateTime.Today) ' Previous week
                ' Six days before that Sunday is the Monday that opens the same week, giving a
                ' full seven-day week.
                Me.DateTimePickerFromDate.Value = DateAdd(DateInterval.Day, -6, Me.DateTimePickerToDate.Value)
            Case 7
                ' Subtracting today's day of the month lands on the last day of the previous
                ' month; for example on the 15th, 15 days back is the previous month's last day.
                Me.DateTimePickerToDate.Value = DateAdd(DateInterval.Day, (0 - (CInt(System.DateTime.Today.Day))), System.DateTime.Today) ' Previous month
                ' The From date is the first of the month that the To date falls in.
                Me.DateTimePickerFromDate.Value = DateSerial(Me.DateTimePickerToDate.Value.Year, Me.DateTimePickerToDate.Value.Month, 1)
            Case 8
                ' 31 December of last year to 1 January of that same year gives the full previous
                ' calendar year.
                Me.DateTimePickerToDate.Value = DateSerial(Year(System.DateTime.Today) - 1, 12, 31) ' Previous year
                Me.DateTimePickerFromDate.Value = DateSerial(Me.DateTimePickerToDate.Value.Year, 1, 1)
            Case 9
                Me.DateTimePickerFromDate.Value = DateAdd(DateInterval.Day, -30, System.DateTime.Today) ' Last 30 days
                Me.DateTimePickerToDate.Value = System.DateTime.Today
            Case 10
                Me.DateTimePickerFromDate.Value = DateAdd(DateInterval.Day, -60, System.DateTime.Today) ' Last 60 days
                Me.DateTimePickerToDate.Value = System.DateTime.Today
            Case 11
                ' Month steps keep the day of month where possible; when the target month is
                ' shorter, the day is clamped to its last day, so the 31st minus 3 months can land
                ' on the 30th or on the last day of February.
                Me.DateTimePickerFromDate.Value = DateAdd(DateInterval.Month, -3, System.DateTime.Today) ' Last 3 months
                Me.DateTimePickerToDate.Value = System.DateTime.Today
            Case 12
                Me.DateTimePickerFromDate.Value = DateAdd(DateInterval.Month, -6, System.DateTime.Today) ' Last 6 months
                Me.DateTimePickerToDate.Value = System.DateTime.Today
            Case 13
                Me.DateTimePickerFromDate.Value = DateAdd(DateInterval.Month, -12, System.DateTime.Today) ' Last 12 months
                Me.DateTimePickerToDate.Value = System.DateTime.Today
            ' The pickers keep their current values, and the user edits them directly.
            Case 14 ' Custom dates
                Me.TableLayoutPanelCustomDates.Enabled = True
        End Select
        TeamQClientTrace.TraceVerbose($"{MODULE_NAME}.{MethodBase.GetCurrentMethod().Name}() Index={SelectedIndex}, CustomDates={TableLayoutPanelCustomDates.Enabled}")
    End Sub
    ''' <summary>
    ''' Maps a report name to its help topic ID in the help file. Unmapped names give an empty ID
    ''' and hide the help button. It is called with the top-level name on Shown and with the current
    ''' report's name after Back or Drillthrough.
    ''' </summary>
    Private Sub _setHelpTopicID(reportName As String)
        ' Cleared first, so a report without a topic cannot inherit the one from the report shown
        ' before.
        _helpTopicId = ""
        Select Case reportName
            Case "AgentCallActivity"
                _helpTopicId = "100"
            Case "AgentCallStatistics"
                _helpTopicId = "110"
            Case "AgentCallListing"
                _helpTopicId = "130"
            Case "AgentStatusActivity"
                _helpTopicId = "120"
            Case "ContactCallListingByCallbackNumber"
                _helpTopicId = "400"
            Case "ContactCallListingByCallingParty"
                _helpTopicId = "401"
            Case "ContactCallListingByIdentification"
                _helpTopicId = "402"
            Case "QueueCallActivity"
                _helpTopicId = "300"
            Case "QueueCallActivityByTeam"
                _helpTopicId = "301"
            Case "QueueCallListing"
                _helpTopicId = "320"
            Case "QueueCallListingByTeam"
                _helpTopicId = "321"
            Case "QueueCallStatistics"
                _helpTopicId = "310"
            Case "QueueCallStatisticsByTeam"
                _helpTopicId = "311"
            Case "TeamCallActivity"
                _helpTopicId = "200"
            Case "TeamCallActivityByAgent"
                _helpTopicId = "201"
            Case "TeamCallListing"
                _helpTopicId = "230"
            Case "TeamCallListingByAgent"
                _helpTopicId = "231"
            Case "TeamCallStatistics"
                _helpTopicId = "210"
            Case "TeamCallStatisticsByAgent"
                _helpTopicId = "211"
            Case "TeamStatusActivity"
                _helpTopicId = "220"
            Case "TeamStatusActivityByAgent"
                _helpTopicId = "221"
            Case "CallHistory"
                _helpTopicId = "901"
            Case "SingleCallDetail"
                _helpTopicId = "900"
        End Select
        ' The visibility of the help panel follows whether a topic was found.
        If String.IsNullOrWhiteSpace(_helpTopicId) Then
            Me.TableLayoutPanelReportHelp.Visible = False
        Else
            Me.TableLayoutPanelReportHelp.Visible = True
        End If
        TeamQClientTrace.TraceVerbose($"{MODULE_NAME}.SetHelpTopicID() Report={reportName}, Topic={_helpTopicId}")
    End Sub
    ''' <summary>
    ''' Enables or disables the tool-strip input groups together; help stays enabled, and custom
    ''' dates follow the preset choice as well.
    ''' </summary>
    Private Sub _enableToolStripItems(enabled As Boolean)
        TeamQClientTrace.TraceVerbose($"{MODULE_NAME}.{MethodBase.GetCurrentMethod().Name}()")
        ' The custom date panel is enabled only when inputs are allowed and the preset at index
        ' 14, Custom dates, is chosen; any other preset keeps it locked.
        TableLayoutPanelCustomDates.Enabled = enabled AndAlso ComboBoxDateRange.SelectedIndex = 14
        TableLayoutPanelDateRange.Enabled = enabled
        TableLayoutPanelIDRange.Enabled = enabled
        ' Help stays usable even while a drillthrough report has the inputs disabled.
        TableLayoutPanelReportHelp.Enabled = True
        TableLayoutPanelShowDetail.Enabled = enabled
        TableLayoutPanelViewReport.Enabled = enabled
    End Sub
#End Region
End Class
