' Sets up and runs the database side of the log management form for three logs: call, agent and
' queue records. prvInitializeDatabaseObjects must run first. It opens one shared SqlConnection,
' builds a data command plus a minimum-date and a maximum-date command for each log, and binds
' each log's DataTable to a BindingSource. prvInitializeDateValues then runs the min and max
' commands to seed each log's date bounds. The fill methods copy the chosen start and end dates
' into the data command parameters and then call the matching refresh method. Export writes a grid
' to a CSV file the user picks, and purge shows a purge dialog, refreshing and resetting filters
' when it returns OK.
Option Explicit On
Option Infer Off
Option Strict On

Imports System.Data.SqlClient
Imports System.Drawing.Printing
Imports BELNETIA.TeamQClient

Partial Public Class ManageLogsForm
    Inherits System.Windows.Forms.Form

#Region " Private Members "
    ' Call Log
    ' Agent Log
    ' Queue Log
    ' Connection String
    ' Is user Administrator?

    ' Date Range for Call Logs

    ' Date Range for Agent Logs

    ' Date Range for Queue Logs

    ' Supervisor's Guid

#End Region

#Region " Database Methods "
    Private Sub prvInitializeDatabaseObjects()
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name)

        ' Create the new connection
        m_SqlConnection = New SqlConnection(m_ConnectionString)
        ' If the open fails, the exception leaves this method before any command or table exists.
        m_SqlConnection.Open()

        ' Set up the call log data table and binding source
        m_CallLogDataCommand = New SqlCommand
        With m_CallLogDataCommand
            .CommandType = CommandType.StoredProcedure
            .CommandText = "GetCallLogRecords"
            .Connection = m_SqlConnection
        End With
        ' DeriveParameters asks the server for the stored procedure's parameter list. Only
        ' InvalidOperationException is caught and traced, leaving the command without
        ' @SupervisorGuid. Any other exception leaves this method.
        Try
            SqlCommandBuilder.DeriveParameters(m_CallLogDataCommand)
        Catch ex As InvalidOperationException
            TeamQTrace.TraceVerbose(ex.Message)
        End Try
        ' If procedure call failed then create old style command
        If m_CallLogDataCommand.Parameters.Contains("@SupervisorGuid") = False Then
            ' Having an @SupervisorGuid parameter is the test used here, and again in
            ' prvFillCallLogTable, to tell the stored procedure form from this inline SQL form.
            ' This form uses @StartDate and @EndDate instead.
            m_CallLogDataCommand = New SqlCommand
            With m_CallLogDataCommand
                .CommandType = CommandType.Text
                ' Both bounds are strict and the end is pushed forward one day, so an end date of
                ' day D admits rows up to, but not including, midnight of day D+1. The Date type
                ' drops any time part of the bound values.
                .CommandText = "SELECT * FROM CallLog WHERE ([StartTime] > @StartDate AND [StartTime] < DATEADD(day, 1 ,@EndDate)) AND ((@Admin = 1) OR (TeamGUID IN (SELECT TeamGUID FROM Memberships WHERE (Supervisor = 1) AND (AgentGUID = @AgentGUID)))) ORDER BY [StartTime];"
                .Parameters.Add("@StartDate", SqlDbType.Date)
                .Parameters.Add("@EndDate", SqlDbType.Date)
                ' With Guid.Empty, @Admin = 1 makes the OR true for every row, so all teams are
                ' returned. Otherwise @Admin = 0 limits the rows to teams where this GUID has a
                ' Memberships row with Supervisor = 1.
                If m_SupervisorGuid = Guid.Empty Then
                    .Parameters.AddWithValue("@AgentGUID", DBNull.Value)
                    .Parameters.AddWithValue("@Admin", 1)
                Else
                    .Parameters.AddWithValue("@AgentGUID", m_SupervisorGuid)
                    .Parameters.AddWithValue("@Admin", 0)
                End If
                .Connection = m_SqlConnection
            End With
        End If

        ' The min and max commands use the same scope clause with no date filter, so they give the
        ' earliest and latest StartTime this user can see. Over no rows MIN returns a single NULL,
        ' which prvInitializeDateValues handles.
        m_CallLogMinDateCommand = New SqlCommand
        With m_CallLogMinDateCommand
            .CommandType = CommandType.Text
            .CommandText = "SELECT MIN([StartTime]) FROM CallLog WHERE ((@Admin = 1) OR (TeamGUID IN (SELECT TeamGUID FROM Memberships WHERE (Supervisor = 1) AND (AgentGUID = @AgentGUID))));"
            If m_SupervisorGuid = Guid.Empty Then
                .Parameters.AddWithValue("@AgentGUID", DBNull.Value)
                .Parameters.AddWithValue("@Admin", 1)
            Else
                .Parameters.AddWithValue("@AgentGUID", m_SupervisorGuid)
                .Parameters.AddWithValue("@Admin", 0)
            End If
            .Connection = m_SqlConnection
        End With

        m_CallLogMaxDateCommand = New SqlCommand
        With m_CallLogMaxDateCommand
            .CommandType = CommandType.Text
            .CommandText = "SELECT MAX([StartTime]) FROM CallLog WHERE ((@Admin = 1) OR (TeamGUID IN (SELECT TeamGUID FROM Memberships WHERE (Supervisor = 1) AND (AgentGUID = @AgentGUID))));"
            If m_SupervisorGuid = Guid.Empty Then
                .Parameters.AddWithValue("@AgentGUID", DBNull.Value)
                .Parameters.AddWithValue("@Admin", 1)
            Else
                .Parameters.AddWithValue("@AgentGUID", m_SupervisorGuid)
                .Parameters.AddWithValue("@Admin", 0)
            End If
            .Connection = m_SqlConnection
        End With

        ' The binding source starts over an empty table. The handler attached here is raised on
        ' ListChanged, for example when the table is later loaded.
        m_CallLogDataTable = New DataTable
        m_CallLogBindingSource = New BindingSource()
        m_CallLogBindingSource.DataSource = m_CallLogDataTable
        AddHandler m_CallLogBindingSource.ListChanged, AddressOf m_CallLogBindingSource_ListChanged

        ' Set up the agent log data table and binding source
        m_AgentLogDataCommand = New SqlCommand
        With m_AgentLogDataCommand
            .CommandType = CommandType.Text
            ' The agent log scope is broader than the call log scope. The two joins on Memberships
            ' select every agent who shares any team with the supervisor, and GROUP BY keeps one
            ' row per agent when they share several teams. Duration is computed by the server in
            ' whole seconds.
            .CommandText = "SELECT GUID, AgentID, AgentName, TeamID, TeamName, AgentStatus, BusyCode, BusyCodeDescr, StatusStartTime, StatusEndTime, DATEDIFF(second, StatusStartTime, StatusEndTime) as Duration, QueueID, QueueName, CallType, CallID FROM AgentLog WHERE (StatusStartTime > @StartDate) AND (StatusStartTime < DATEADD(day, 1 ,@EndDate)) AND ((@Admin = 1) OR (AgentGUID IN (SELECT Agents.GUID FROM Agents INNER JOIN Memberships AS Memberships_1 ON Agents.GUID = Memberships_1.AgentGUID INNER JOIN Memberships ON Memberships_1.TeamGUID = Memberships.TeamGUID WHERE (Memberships.Supervisor = 1) AND (Memberships.AgentGUID = @AgentGUID) GROUP BY Agents.GUID))) ORDER BY StatusStartTime;"
            .Parameters.Add("@StartDate", SqlDbType.Date)
            .Parameters.Add("@EndDate", SqlDbType.Date)
            If m_SupervisorGuid = Guid.Empty Then
                .Parameters.AddWithValue("@AgentGUID", DBNull.Value)
                .Parameters.AddWithValue("@Admin", 1)
            Else
                .Parameters.AddWithValue("@AgentGUID", m_SupervisorGuid)
                .Parameters.AddWithValue("@Admin", 0)
            End If
            .Connection = m_SqlConnection
        End With

        m_AgentLogMinDateCommand = New SqlCommand
        With m_AgentLogMinDateCommand
            .CommandType = CommandType.Text
            ' This WHERE has no outer parentheses, but it holds a single OR, so it matches the
            ' same rows as the data command's scope clause.
            .CommandText = "SELECT MIN([StatusStartTime]) FROM AgentLog WHERE (@Admin = 1) OR (AgentGUID IN (SELECT Agents.GUID FROM Agents INNER JOIN Memberships AS Memberships_1 ON Agents.GUID = Memberships_1.AgentGUID INNER JOIN Memberships ON Memberships_1.TeamGUID = Memberships.TeamGUID WHERE (Memberships.Supervisor = 1) AND (Memberships.AgentGUID = @AgentGUID) GROUP BY Agents.GUID));"
            If m_SupervisorGuid = Guid.Empty Then
                .Parameters.AddWithValue("@AgentGUID", DBNull.Value)
                .Parameters.AddWithValue("@Admin", 1)
            Else
                .Parameters.AddWithValue("@AgentGUID", m_SupervisorGuid)
                .Parameters.AddWithValue("@Admin", 0)
            End If
            .Connection = m_SqlConnection
        End With

        m_AgentLogMaxDateCommand = New SqlCommand
        With m_AgentLogMaxDateCommand
            .CommandType = CommandType.Text
            .CommandText = "SELECT MAX([StatusStartTime]) FROM AgentLog WHERE (@Admin = 1) OR (AgentGUID IN (SELECT Agents.GUID FROM Agents INNER JOIN Memberships AS Memberships_1 ON Agents.GUID = Memberships_1.AgentGUID INNER JOIN Memberships ON Memberships_1.TeamGUID = Memberships.TeamGUID WHERE (Memberships.Supervisor = 1) AND (Memberships.AgentGUID = @AgentGUID) GROUP BY Agents.GUID));"
            If m_SupervisorGuid = Guid.Empty Then
                .Parameters.AddWithValue("@AgentGUID", DBNull.Value)
                .Parameters.AddWithValue("@Admin", 1)
            Else
                .Parameters.AddWithValue("@AgentGUID", m_SupervisorGuid)
                .Parameters.AddWithValue("@Admin", 0)
            End If
            .Connection = m_SqlConnection
        End With

        ' Set up in the same way as the call log table, with its own ListChanged handler.
        m_AgentLogDataTable = New DataTable
        m_AgentLogBindingSource = New BindingSource()
        m_AgentLogBindingSource.DataSource = m_AgentLogDataTable
        AddHandler m_AgentLogBindingSource.ListChanged, AddressOf m_AgentLogBindingSource_ListChanged

        ' Set up the queue log data table and binding source
        m_QueueLogDataCommand = New SqlCommand
        With m_QueueLogDataCommand
            .CommandType = CommandType.Text
            ' Queue events are scoped by each event's AgentGUID, through the same team-sharing
            ' join used for the agent log, and ordered by EventDateTime.
            .CommandText = "SELECT GUID, EventDateTime, CallStartTime, CallGuid, QueueGuid, QueueID, QueueName, TeamGuid, TeamID, TeamName, ActionType, InputType, CallStatus, CallEndStatus, CallID, AgentGuid, AgentID, AgentName, ActionData, ActionItemGuid FROM QueueEventLog WHERE (EventDateTime > @StartDate) AND (EventDateTime < DATEADD(day, 1 ,@EndDate)) AND ((@Admin = 1) OR (AgentGUID IN (SELECT Agents.GUID FROM Agents INNER JOIN Memberships AS Memberships_1 ON Agents.GUID = Memberships_1.AgentGUID INNER JOIN Memberships ON Memberships_1.TeamGUID = Memberships.TeamGUID WHERE (Memberships.Supervisor = 1) AND (Memberships.AgentGUID = @AgentGUID) GROUP BY Agents.GUID))) ORDER BY EventDateTime;"
            .Parameters.Add("@StartDate", SqlDbType.Date)
            .Parameters.Add("@EndDate", SqlDbType.Date)
            If m_SupervisorGuid = Guid.Empty Then
                .Parameters.AddWithValue("@AgentGUID", DBNull.Value)
                .Parameters.AddWithValue("@Admin", 1)
            Else
                .Parameters.AddWithValue("@AgentGUID", m_SupervisorGuid)
                .Parameters.AddWithValue("@Admin", 0)
            End If
            .Connection = m_SqlConnection
        End With

        m_QueueLogMinDateCommand = New SqlCommand
        With m_QueueLogMinDateCommand
            .CommandType = CommandType.Text
            .CommandText = "SELECT MIN([EventDateTime]) FROM QueueEventLog WHERE (@Admin = 1) OR (AgentGUID IN (SELECT Agents.GUID FROM Agents INNER JOIN Memberships AS Memberships_1 ON Agents.GUID = Memberships_1.AgentGUID INNER JOIN Memberships ON Memberships_1.TeamGUID = Memberships.TeamGUID WHERE (Memberships.Supervisor = 1) AND (Memberships.AgentGUID = @AgentGUID) GROUP BY Agents.GUID));"
            If m_SupervisorGuid = Guid.Empty Then
                .Parameters.AddWithValue("@AgentGUID", DBNull.Value)
                .Parameters.AddWithValue("@Admin", 1)
            Else
                .Parameters.AddWithValue("@AgentGUID", m_SupervisorGuid)
                .Parameters.AddWithValue("@Admin", 0)
            End If
            .Connection = m_SqlConnection
        End With

        m_QueueLogMaxDateCommand = New SqlCommand
        With m_QueueLogMaxDateCommand
            .CommandType = CommandType.Text
            .CommandText = "SELECT MAX([EventDateTime]) FROM QueueEventLog WHERE (@Admin = 1) OR (AgentGUID IN (SELECT Agents.GUID FROM Agents INNER JOIN Memberships AS Memberships_1 ON Agents.GUID = Memberships_1.AgentGUID INNER JOIN Memberships ON Memberships_1.TeamGUID = Memberships.TeamGUID WHERE (Memberships.Supervisor = 1) AND (Memberships.AgentGUID = @AgentGUID) GROUP BY Agents.GUID));"
            If m_SupervisorGuid = Guid.Empty Then
                .Parameters.AddWithValue("@AgentGUID", DBNull.Value)
                .Parameters.AddWithValue("@Admin", 1)
            Else
                .Parameters.AddWithValue("@AgentGUID", m_SupervisorGuid)
                .Parameters.AddWithValue("@Admin", 0)
            End If
            .Connection = m_SqlConnection
        End With

        ' Last of the three table and binding source pairs. After this returns, every command and
        ' table used by the methods below exists.
        m_QueueLogDataTable = New DataTable
        m_QueueLogBindingSource = New BindingSource()
        m_QueueLogBindingSource.DataSource = m_QueueLogDataTable
        AddHandler m_QueueLogBindingSource.ListChanged, AddressOf m_QueueLogBindingSource_ListChanged
    End Sub


    ''' <summary>
    ''' Needs the commands from prvInitializeDatabaseObjects and the open connection, and makes six
    ''' round trips in sequence. When a scoped table has no rows, both its bounds fall back to Today
    ''' (midnight of the current day), so min and max are equal.
    ''' </summary>
    Private Sub prvInitializeDateValues()
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name)

        Dim DataResult As Object

        ' ExecuteScalar returns DBNull for a MIN over no rows. For a real value, CDate keeps the
        ' stored time part.
        DataResult = m_CallLogMinDateCommand.ExecuteScalar()
        If Not IsDBNull(DataResult) Then
            m_CallLogMinDate = CDate(DataResult)
        Else
            m_CallLogMinDate = Today
        End If

        DataResult = m_CallLogMaxDateCommand.ExecuteScalar()
        If Not IsDBNull(DataResult) Then
            m_CallLogMaxDate = CDate(DataResult)
        Else
            m_CallLogMaxDate = Today
        End If

        DataResult = m_AgentLogMinDateCommand.ExecuteScalar()
        If Not IsDBNull(DataResult) Then
            m_AgentLogMinDate = CDate(DataResult)
        Else
            m_AgentLogMinDate = Today
        End If

        DataResult = m_AgentLogMaxDateCommand.ExecuteScalar()
        If Not IsDBNull(DataResult) Then
            m_AgentLogMaxDate = CDate(DataResult)
        Else
            m_AgentLogMaxDate = Today
        End If

        DataResult = m_QueueLogMinDateCommand.ExecuteScalar()
        If Not IsDBNull(DataResult) Then
            m_QueueLogMinDate = CDate(DataResult)
        Else
            m_QueueLogMinDate = Today
        End If

        DataResult = m_QueueLogMaxDateCommand.ExecuteScalar()
        If Not IsDBNull(DataResult) Then
            m_QueueLogMaxDate = CDate(DataResult)
        Else
            m_QueueLogMaxDate = Today
        End If

    End Sub

    Private Sub prvFillCallLogTable()
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name)

        ' Fill in the dataset and data table and set the status message
        ' for the process
        If m_CallLogDataCommand.Parameters.Contains("@SupervisorGuid") = False Then
            ' Set to date range for filter
            With m_CallLogDataCommand
                ' These parameters are typed Date, so the time part of the chosen start and end is
                ' dropped before the query runs.
                .Parameters("@StartDate").Value = m_CallLogStartDate
                .Parameters("@EndDate").Value = m_CallLogEndDate
            End With
        Else
            With m_CallLogDataCommand
                .Parameters("@FromDateTime").Value = m_CallLogStartDate
                .Parameters("@ToDateTime").Value = m_CallLogEndDate
                ' In the stored procedure branch the scope is set on each fill. Administrators
                ' pass DBNull, and everyone else passes their supervisor GUID.
                If m_UserIsAdministrator Then
                    .Parameters("@SupervisorGuid").Value = DBNull.Value
                Else
                    .Parameters("@SupervisorGuid").Value = m_SupervisorGuid
                End If
            End With
        End If

        prvRefreshCallLogData()

    End Sub

    ''' <summary>
    ''' Only the two dates are updated on each fill; the scope parameters keep the values set at
    ''' initialization.
    ''' </summary>
    Private Sub prvFillAgentLogTable()
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name)

        ' Fill in the dataset and data table and set the status message
        ' for the process
        With m_AgentLogDataCommand
            .Parameters("@StartDate").Value = m_AgentLogStartDate
            .Parameters("@EndDate").Value = m_AgentLogEndDate
        End With

        prvRefreshAgentLogData()
    End Sub

    ''' <summary>
    ''' Same pattern as the agent log: set the date parameters, then refresh.
    ''' </summary>
    Private Sub prvFillQueueLogTable()
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name)

        ' Fill in the dataset and data table and set the status message
        ' for the process
        With m_QueueLogDataCommand
            .Parameters("@StartDate").Value = m_QueueLogStartDate
            .Parameters("@EndDate").Value = m_QueueLogEndDate
        End With

        prvRefreshQueueLogData()

    End Sub

    ''' <summary>
    ''' FilterActive is true when the binding source's Filter string is non-empty, so the
    ''' confirmation prompt can warn the user about it.
    ''' </summary>
    Private Sub prvExportCallLogData()
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name)

        prvExportGridData(DataGridViewCallLog, _
            m_CallLogStartDate, _
            m_CallLogEndDate, _
            m_CallLogBindingSource.Filter.Length > 0, "CallLog")

    End Sub
    Private Sub prvExportAgentLogData()
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name)

        prvExportGridData(DataGridViewAgentLog, _
            m_AgentLogStartDate, _
            m_AgentLogEndDate, _
            m_AgentLogBindingSource.Filter.Length > 0, "AgentLog")

    End Sub

    Private Sub prvExportQueueLogData()
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name)

        prvExportGridData(DataGridViewQueueLog, _
            m_QueueLogStartDate, _
            m_QueueLogEndDate, _
            m_QueueLogBindingSource.Filter.Length > 0, "QueueLog")

    End Sub
    ''' <summary>
    ''' Order of steps: confirm, then choose a file, then write a header line and one line per grid
    ''' row. Cancelling at either prompt returns before any file is opened. The dates appear only in
    ''' the prompt text. The rows come from the grid itself. ExportFileName first serves as the
    ''' dialog's default name and then holds the chosen path.
    ''' </summary>
    Private Sub prvExportGridData(ByRef DataGridViewToExport As DataGridView,
                                  ByVal FromDate As DateTime,
                                  ByVal ToDate As DateTime,
                                  ByVal FilterActive As Boolean,
                                  ByVal ExportFileName As String)

        Dim PromptText As String = "Exporting data from " & FromDate.ToShortDateString & _
                                        " to " & ToDate.ToShortDateString & "."
        ' For example, the prompt reads "Exporting data from <from> to <to>.", then a blank line,
        ' "Filter is active.", and " Continue?".
        If FilterActive Then PromptText &= vbCrLf & vbCrLf & "Filter is active."
        PromptText &= " Continue?"
        If MessageBox.Show(PromptText, "Export", MessageBoxButtons.YesNo, _
                            MessageBoxIcon.Exclamation) = Windows.Forms.DialogResult.No Then
            Return
        End If


        ' AddExtension with DefaultExt appends .csv when the typed name has no extension.
        ' OverwritePrompt asks before an existing file is replaced.
        Using DialogSaveCsvFileName As SaveFileDialog = New SaveFileDialog
            With DialogSaveCsvFileName
                .AddExtension = True
                .CheckFileExists = False
                .CheckPathExists = True
                .CreatePrompt = False
                .DefaultExt = "csv"
                .FileName = ExportFileName
                .Filter = "CSV files (*.csv)|*.csv|All files|*.*"
                .InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
                .OverwritePrompt = True
                .Title = "Specify Export File"
                .ValidateNames = True

                If .ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                    ExportFileName = .FileName
                Else
                    ' An empty string marks a cancelled dialog. It is checked only after the
                    ' dialog has been disposed.
                    ExportFileName = String.Empty
                End If
            End With
        End Using

        If String.IsNullOrEmpty(ExportFileName) Then
            Return
        End If

        Try
            Cursor.Current = Cursors.WaitCursor
            Cursor.Show()

            TeamQTrace.TraceDebug("Exporting " & DataGridViewToExport.Rows.Count.ToString & _
                   " rows to " & ExportFileName)
            ' Maximum equals the row count, and each row calls PerformStep once, so the bar is
            ' full when the loop ends. DoEvents lets the bar paint before the long loop starts.
            With ProgressBarExport
                .Minimum = 0
                .Maximum = DataGridViewToExport.Rows.Count
                .Step = 1
                .Value = 0
                .Visible = True
            End With
            My.Application.DoEvents()

            ' Passing False to OpenTextFileWriter overwrites the file instead of appending to it.
            Using OutputFile As System.IO.StreamWriter = _
                My.Computer.FileSystem.OpenTextFileWriter(ExportFileName, False)

                Dim ExportLine As String = ""
                ' A column is exported when it is visible, or when the ExportCallGuids setting is
                ' on and its name contains CallGuid, so hidden GUID columns can be included. The
                ' row loop below uses the same test, which keeps the headers and values aligned.
                For Each DataGridColumn As DataGridViewColumn In DataGridViewToExport.Columns
                    If DataGridColumn.Visible OrElse _
                        (My.Settings.ExportCallGuids AndAlso DataGridColumn.Name.Contains("CallGuid")) Then
                        ' When dates and times are split, each of the four timestamp columns
                        ' produces two headers, matching the two values written for each cell. For
                        ' example, StartTime becomes StartDate,StartTime.
                        If My.Settings.ExportSeparateDateTime Then
                            Select Case DataGridColumn.Name
                                Case "StartTime"
                                    ExportLine += "StartDate,StartTime,"
                                Case "StatusStartTime"
                                    ExportLine += "StatusStartDate,StatusStartTime,"
                                Case "StatusEndTime"
                                    ExportLine += "StatusEndDate,StatusEndTime,"
                                Case "EventDateTime"
                                    ExportLine += "EventDate,EventTime,"
                                Case Else
                                    ExportLine += DataGridColumn.Name & ","
                            End Select
                        Else
                            ExportLine += DataGridColumn.Name & ","
                        End If
                    End If
                Next
                ' Removes the trailing comma. Math.Max keeps the length at zero when no column
                ' qualifies, where Substring(0, -1) would throw.
                ExportLine = ExportLine.Substring(0, Math.Max(ExportLine.Length - 1, 0))
                OutputFile.WriteLine(ExportLine)

                For Each DataGridRow As DataGridViewRow In DataGridViewToExport.Rows
                    ExportLine = ""
                    For Each DataGridCell As DataGridViewCell In DataGridRow.Cells
                        If DataGridCell.Visible OrElse _
                            (My.Settings.ExportCallGuids AndAlso _
                            DataGridCell.OwningColumn.Name.Contains("CallGuid")) Then
                            Select Case DataGridCell.OwningColumn.Name
                                Case "StartTime", "StatusStartTime", "StatusEndTime", "EventDateTime"
                                    ' The split form writes the culture's short date and long
                                    ' time. A DBNull cell writes two empty fields so the column
                                    ' count stays the same. The unsplit form writes the grid's
                                    ' formatted text.
                                    If My.Settings.ExportSeparateDateTime Then
                                        If Not IsDBNull(DataGridCell.Value) Then
                                            ExportLine += CDate(DataGridCell.Value).ToShortDateString & _
                                                "," & CDate(DataGridCell.Value).ToLongTimeString & ","
                                        Else
                                            ExportLine += ",,"
                                        End If
                                    Else
                                        ExportLine += DataGridCell.FormattedValue.ToString & ","
                                    End If
                                Case "CallNotes"
                                    ' Non-blank notes are parsed as TeamQCallNotes and serialized
                                    ' to XML. CR and LF become spaces so each record stays on one
                                    ' line, and quotes are doubled inside the surrounding quotes.
                                    ' For example, a"b is written as "a""b".
                                    If Not String.IsNullOrWhiteSpace(DataGridCell.Value.ToString) _
                                        Then

                                        Dim CallNotes As New TeamQCallNotes(DataGridCell.Value.ToString)
                                        ExportLine += String.Format("""{0}"",", _
                                            CallNotes.ToXml(False, True).Replace(vbCr, " ").Replace(vbLf, " ").Replace("""", """"""))
                                    Else
                                        ExportLine += ","
                                    End If
                                Case Else
                                    ' All other cells go through prvCsvField, so only values that
                                    ' need quoting get it.
                                    ExportLine += prvCsvField(DataGridCell.FormattedValue.ToString) & ","
                            End Select
                        End If
                    Next
                    ExportLine = ExportLine.Substring(0, Math.Max(ExportLine.Length - 1, 0))
                    OutputFile.WriteLine(ExportLine)
                    ' One step per written row. DoEvents lets the bar repaint and keeps the window
                    ' responsive while the loop runs.
                    ProgressBarExport.PerformStep()
                    My.Application.DoEvents()
                Next

                OutputFile.Close()
            End Using

            TeamQTrace.TraceDebug("Export complete")
            ProgressBarExport.Visible = False
            Cursor.Current = Cursors.Default
            Cursor.Show()

        Catch ex As Exception
            ' On any failure the progress bar and cursor are restored, and the message goes to the
            ' trace, the event log and a message box. Rows already written stay in the file,
            ' because the Using block disposes the writer on the way out.
            ProgressBarExport.Visible = False
            Cursor.Current = Cursors.Default
            Cursor.Show()
            TeamQTrace.TraceError(ex.Message, -1)
            TeamQTrace.LogEvent(ex.Message, EventLogEntryType.Error)
            MessageBox.Show(ex.Message, Me.Text, _
                            MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' Quotes a value only when it contains a comma or a double quote, and doubles each embedded
    ''' quote. For example, 1,5 becomes "1,5", and say "hi" becomes "say ""hi""".
    ''' </summary>
    Private Shared Function prvCsvField(ByVal Value As String) As String
        If Value.Contains(",") OrElse Value.Contains("""") Then
            Return """" & Value.Replace("""", """""") & """"
        End If
        Return Value
    End Function


    ''' <summary>
    ''' The purge dialog decides what is purged. This method acts only on an OK result, by
    ''' re-reading the call log and then resetting its filters; any other result leaves the grid as
    ''' it was. Exceptions from the dialog or the refresh are reported rather than passed up.
    ''' </summary>
    Private Sub prvPurgeCallLogData()
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name)

        Try
            Using PurgeCallLogDialog As New PurgeCallLogForm
                If PurgeCallLogDialog.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                    prvRefreshCallLogData()
                    prvResetCallLogFilters()
                End If
            End Using
        Catch ex As Exception
            TeamQTrace.TraceError(ex.Message, -1)
            TeamQTrace.LogEvent(ex.Message, EventLogEntryType.Error)
            MessageBox.Show(ex.Message, Me.Text, _
                            MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' Same pattern as the call log purge, using the agent log dialog, refresh and filter reset.
    ''' </summary>
    Private Sub prvPurgeAgentLogData()
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name)

        Try
            Using PurgeAgentLogDialog As New PurgeAgentLogForm
                If PurgeAgentLogDialog.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                    prvRefreshAgentLogData()
                    prvResetAgentLogFilters()
                End If
            End Using
        Catch ex As Exception
            TeamQTrace.TraceError(ex.Message, -1)
            TeamQTrace.LogEvent(ex.Message, EventLogEntryType.Error)
            MessageBox.Show(ex.Message, Me.Text, _
                            MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

#End Region

End Class
