''' <summary>
''' The reports program's main window: starts tracing, loads the user field labels, signs the
''' user on, opens the database and lists the report kinds; each one opens in a ReportViewForm.
''' </summary>
Public Class ReportsMainForm
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Used in the window title, in error messages and by the settings form.
    ''' </summary>
    Friend Shared _productName As String = "TeamQ"
    Friend Shared _platformName As String = "CX"
    ''' <summary>
    ''' The database server's offset from UTC in minutes.
    ''' </summary>
    Friend Shared _serverUtcOffset As Integer = 0

    ''' <summary>
    ''' Stays Nothing until _openDatabase succeeds, and is set back to Nothing when it fails.
    ''' </summary>
    Private _client As TeamQReportsClient
    Private _userIsAdministrator As Boolean = False
    ''' <summary>
    ''' Remains Empty for administrators and for users without the supervisor role; each report
    ''' window receives this value.
    ''' </summary>
    Private _supervisorGuid As Guid = Guid.Empty

    ''' <summary>
    ''' The items are the report names, and the selected one becomes the viewer's ReportName.
    ''' </summary>
    Private WithEvents ListBoxReports As New ListBox With {.Dock = DockStyle.Fill, .IntegralHeight = False}
    Private CheckBoxShowDetail As New CheckBox With {.Text = "Expand details", .AutoSize = True}
    Private WithEvents ButtonOpen As New Button With {.Text = "&Open Report", .AutoSize = True}
    Private WithEvents ButtonSettings As New Button With {.Text = "&Settings...", .AutoSize = True}
    Private WithEvents ButtonExit As New Button With {.Text = "E&xit", .AutoSize = True}

    Public Sub New()
        Dim buttons As New FlowLayoutPanel With {.Dock = DockStyle.Bottom, .AutoSize = True}
        buttons.Controls.AddRange(New Control() {CheckBoxShowDetail, ButtonOpen, ButtonSettings, ButtonExit})
        ' The Fill list is added before the bottom panel so that the panel docks first and the
        ' list fills only the space that is left.
        Me.Controls.Add(ListBoxReports)
        Me.Controls.Add(buttons)
        Me.ClientSize = New Size(380, 480)
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.Text = _productName & " Reports"
        ' Enter opens the selected report.
        Me.AcceptButton = ButtonOpen
    End Sub

    Private Sub ReportsMainForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Icon = My.Resources.Reports
        ' Tracing starts before the logon so that logon and database errors are written to the
        ' trace; FormClosed stops it.
        TeamQClientTrace.TraceLevel = TeamQClientTrace.TraceLevelConstants.TraceLevelEvent
        TeamQClientTrace.TraceStart(Application.LocalUserAppDataPath)
        ' The labels are read from settings here and again after every settings dialog.
        _reportInputItemLabels = DeserializeInputItemLabelsXml(My.Settings.InputItemLabels)
        Dim logonResult As DialogResult
        Do
            ' A refused logon ends with Retry: the dialog is shown again.
            Using logon As New LogonForm
                logonResult = logon.ShowDialog()
            End Using
        Loop While logonResult = DialogResult.Retry
        ' Any logon result other than OK, such as Cancel, closes the program before the database
        ' is opened.
        If logonResult <> DialogResult.OK Then
            Me.Close()
            Return
        End If
        ' Each failed attempt has already shown its error, and the settings dialog is then
        ' offered; cancelling it ends the program.
        Do Until _openDatabase()
            ' The user may correct the connection in the settings and try again.
            If _showSettings() <> DialogResult.OK Then
                Me.Close()
                Return
            End If
        Loop
        With ListBoxReports.Items
            .AddRange(New Object() {RPT_AGENT_CALL_ACTIVITY, RPT_AGENT_CALL_LISTING, RPT_AGENT_CALL_STATISTICS, RPT_AGENT_STATUS_ACTIVITY,
                RPT_TEAM_CALL_ACTIVITY, RPT_TEAM_CALL_ACTIVITY_BY_AGENT, RPT_TEAM_CALL_LISTING, RPT_TEAM_CALL_LISTING_BY_AGENT,
                RPT_TEAM_CALL_STATISTICS, RPT_TEAM_CALL_STATISTICS_BY_AGENT, RPT_TEAM_STATUS_ACTIVITY, RPT_TEAM_STATUS_ACTIVITY_BY_AGENT,
                RPT_QUEUE_CALL_ACTIVITY, RPT_QUEUE_CALL_ACTIVITY_BY_TEAM, RPT_QUEUE_CALL_LISTING, RPT_QUEUE_CALL_LISTING_BY_TEAM,
                RPT_QUEUE_CALL_STATISTICS, RPT_QUEUE_CALL_STATISTICS_BY_TEAM,
                RPT_CONTACT_CALL_LISTING_BY_ANI, RPT_CONTACT_CALL_LISTING_BY_CALLBACK, RPT_CONTACT_CALL_LISTING_BY_IDENTIFICATION})
        End With
        ' The first report is selected so that Open and Enter work at once.
        ListBoxReports.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Opens the database with the saved connection string, its password decrypted, and reads the
    ''' user's rights and the server's time offset. Returns False after showing the error.
    ''' </summary>
    Private Function _openDatabase() As Boolean
        Try
            Dim csBuilder As New SqlConnectionStringBuilder(My.Settings.DBConnectionString)
            ' Only a stored SQL password is decrypted; with integrated security or an empty
            ' password the saved string is used as it is.
            If Not csBuilder.IntegratedSecurity AndAlso csBuilder.Password.Length > 0 Then
                csBuilder.Password = New Crypto3Des("").DecryptData(csBuilder.Password)
            End If
            ' The trace callback is set before Startup so that Startup's own messages are traced.
            _client = New TeamQReportsClient With {.TraceMessageMethod = AddressOf TeamQClientTrace.TraceDebug}
            _client.Startup(csBuilder.ConnectionString)
            With _client.ReportsData
                _userIsAdministrator = .IsAdministrator()
                _supervisorGuid = Guid.Empty
                ' Administrators are never given a supervisor GUID; other users with the
                ' supervisor role get the agent GUID of the mailbox in settings.
                If Not _userIsAdministrator AndAlso .HasSupervisorRole() Then
                    _supervisorGuid = .GetAgentGuid(My.Settings.CXUserMailbox)
                End If
                _serverUtcOffset = .GetServerUtcOffset()
            End With
            Return True
        Catch ex As Exception
            TeamQClientTrace.TraceError(ex.Message)
            ' With _client Nothing, _showSettings passes no ReportsData to the settings form and
            ' FormClosed skips Shutdown.
            _client = Nothing
            MessageDialog("Unable to open the " & _productName & " database." & vbCrLf & ex.Message, "Database Error", MessageBoxForm.MessageButtonConstants.OkOnly, MessageBoxForm.MessageIconConstants.Exception, FormStartPosition.CenterScreen)
            Return False
        End Try
    End Function

    Private Function _showSettings() As DialogResult
        Using settings As New ReportsSettingsForm With {.ApplicationName = _productName, .PlatformName = _platformName}
            ' The settings form receives the data object only while a database is open.
            If _client IsNot Nothing Then settings.ReportsData = _client.ReportsData
            Dim result As DialogResult = settings.ShowDialog(Me)
            ' Labels edited in a cancelled dialog are dropped.
            _reportInputItemLabels = DeserializeInputItemLabelsXml(My.Settings.InputItemLabels)
            ' Load's retry loop uses this result; the Settings button ignores it.
            Return result
        End Using
    End Function

    Private Sub ButtonOpen_Click(sender As Object, e As EventArgs) Handles ButtonOpen.Click, ListBoxReports.DoubleClick
        If ListBoxReports.SelectedItem Is Nothing Then Return
        ' Each report opens in its own non-modal window on the client's connection; _client is set
        ' here because Load fills the list only after the database opens.
        Dim viewer As New ReportViewForm With {
            .ReportName = CStr(ListBoxReports.SelectedItem),
            .DatabaseConnection = _client.ReportsData.Connection,
            .UserIsAdministrator = _userIsAdministrator,
            .SupervisorAgentGUID = _supervisorGuid,
            .ShowDetailDefault = CheckBoxShowDetail.Checked}
        viewer.Show(Me)
    End Sub

    ''' <summary>
    ''' Called by a report window when it closes; the main window takes the focus back.
    ''' </summary>
    Friend Sub ReportViewFormClosing()
        ' A report window can close after this window is disposed, so the window is activated only
        ' while it still exists.
        If Not Me.IsDisposed Then Me.Activate()
    End Sub

    Private Sub ButtonSettings_Click(sender As Object, e As EventArgs) Handles ButtonSettings.Click
        _showSettings()
    End Sub

    Private Sub ButtonExit_Click(sender As Object, e As EventArgs) Handles ButtonExit.Click
        Me.Close()
    End Sub

    Private Sub ReportsMainForm_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed
        ' Closes the data connection if one was opened, then stops tracing last so the shutdown is
        ' traced.
        If _client IsNot Nothing Then _client.Shutdown()
        TeamQClientTrace.TraceStop()
    End Sub
End Class
