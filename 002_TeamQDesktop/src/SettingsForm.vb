''' <summary>
''' Presents the application's persisted settings for editing and writes them back to My.Settings
''' only when OK is pressed. On load it reloads the settings and splits the stored database
''' connection string into its parts with a SqlConnectionStringBuilder, decrypting the stored
''' password. Each choice combo box is bound to a list of name/id items whose ids are the numeric
''' setting values. prvEnableControls recomputes which controls are usable after load and whenever
''' the play-sounds choice or the Windows-authentication box changes, and it locks the database
''' fields when DesktopData has been set. The grid date/time choice is applied to the owner's grids
''' at once, so Cancel puts back the formats captured at load; the form therefore needs a MainForm
''' as its Owner.
''' </summary>
Public Class SettingsForm
    

#Region "Data Declarations"

    ''' <summary>
    ''' Immutable name/id pair used as combo box data items; every combo box binds DisplayMember to
    ''' Name and ValueMember to Id, so SelectedValue returns the Id, which is the integer written to
    ''' or read from My.Settings.
    ''' </summary>
    Private Structure ComboBoxListItem
        Sub New(ByVal name As String, ByVal id As Integer)
            m_Name = name
            m_ID = id
        End Sub
        ReadOnly Property Name As String
            Get
                Return m_Name
            End Get
        End Property
        ReadOnly Property Id As Integer
            Get
                Return m_ID
            End Get
        End Property
        Private m_Name As String
        Private m_ID As Integer
    End Structure

    ''' <summary>
    ''' Holds the connection string parts between load and OK: it is filled from the saved
    ''' DBConnectionString on load, read again by prvEnableControls to restore the user name and
    ''' password, and only overwritten from the text boxes in ButtonOK_Click.
    ''' </summary>
    Private CSBuilder As System.Data.SqlClient.SqlConnectionStringBuilder

    Private m_FormToolTips As ToolTip
    Private m_FormHelpProvider As HelpProvider = Nothing
    ''' <summary>
    ''' Decrypts the stored password on load and encrypts the entered one on OK, so the Password key
    ''' of the saved connection string holds the encrypted form rather than the typed text.
    ''' </summary>
    Private m_crypto As Crypto3Des
    ''' <summary>
    ''' The owner grids' CallStartTime formats as found at load, kept so ButtonCancel_Click can undo
    ''' the live changes made by ComboBoxGridDateTimeFormat_SelectionChangeCommitted.
    ''' </summary>
    Private m_CallsDateTimeFormat As String
    Private m_CallbacksDateTimeFormat As String

    ''' <summary>
    ''' Used as a prefix in the database group box caption and tooltips; SettingsForm_Load reads it
    ''' once, so a new value must be set before the form is shown.
    ''' </summary>
    Private _productName As String = "TeamQ"

    ''' <summary>
    ''' Prefix for the server connection caption and tooltips; like the product name it is only read
    ''' during load.
    ''' </summary>
    Private _platformName As String = "CX"

    ''' <summary>
    ''' When this is not Nothing, prvEnableControls disables all database server and credential
    ''' fields and may enable the change-password button instead.
    ''' </summary>
    Private _desktopData As BELNETIA.TeamQClient.TeamQDesktopData = Nothing

#End Region

#Region "Public Properties"

    Friend Property ApplicationName() As String
        Get
            Return _productName
        End Get
        Set(value As String)
            _productName = value
        End Set
    End Property

    Friend Property PlatformName() As String
        Get
            Return _platformName
        End Get
        Set(value As String)
            _platformName = value
        End Set
    End Property

    Friend Property DesktopData() As BELNETIA.TeamQClient.TeamQDesktopData
        Get
            Return _desktopData
        End Get
        Set(value As BELNETIA.TeamQClient.TeamQDesktopData)
            _desktopData = value
        End Set
    End Property

#End Region

#Region "Event Handlers"

    ''' <summary>
    ''' Reloading drops any in-memory setting changes that were not saved; after OK the values were
    ''' already saved, so only Cancel or a closed window discards edits.
    ''' </summary>
    Private Sub SettingsForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name)
        My.Settings.Reload()
        e.Cancel = False

    End Sub

    ''' <summary>
    ''' Order matters here: the tooltip object exists before the sound text boxes are filled
    ''' (filling them raises TextChanged, which uses it), settings are read before the combo boxes
    ''' are bound, and two handlers are attached only after binding so setting DataSource and
    ''' SelectedValue does not fire them early.
    ''' </summary>
    Private Sub SettingsForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name)

        m_FormHelpProvider = New HelpProvider

        With m_FormHelpProvider
            .HelpNamespace = "TeamQDesktop.chm"
            .SetHelpNavigator(Me, HelpNavigator.TopicId)
            .SetHelpKeyword(Me, "2050")
            .SetShowHelp(Me, True)
        End With

        ' A fresh builder and crypto object each time the form loads, so nothing from an earlier
        ' showing carries over.
        CSBuilder = New System.Data.SqlClient.SqlConnectionStringBuilder
        m_crypto = New Crypto3Des("")

        Me.Text = "Settings"
        Me.GroupBoxTelephonyServer.Text = _platformName & " Server Connection"
        Me.GroupBoxDatabase.Text = _productName & " Database Connection"

        '=== Create the tooltip object ===
        m_FormToolTips = New ToolTip()

        '=== Set the text for the tooltips ===
        With m_FormToolTips
            .SetToolTip(CheckBoxClearDisabledMessages, "Check to enable display of confirmation dialogs that have been disabled")
            .SetToolTip(CheckBoxDBUseWindowsAuthentication, "Check to use Windows instead of database server authentication")
            .SetToolTip(CheckBoxEnableCellSelect, "Check to allow selection of individual cells within grids")
            .SetToolTip(CheckBoxRepeatOverdue, "Check to periodically repeat notifications for overdue calls")
            .SetToolTip(CheckBoxTakeCallOnDoubleClick, "Check to allow taking calls by double-clicking in grids")
            .SetToolTip(LabelCXServerAddress, _platformName & " server name or address")
            .SetToolTip(LabelCXTenantName, _platformName & " logon tenant name (if required)")
            .SetToolTip(LabelDBServerAddress, _productName & " database instance specification")
            .SetToolTip(LabelDBUserName, _productName & " database user name")
            .SetToolTip(LabelDBUserPassword, _productName & " database user password")
            .SetToolTip(LabelDisplayMessages, "Whether and when to display pop-up messages for new and overdue calls")
            .SetToolTip(LabelDisplayStyle, "Visual style of program elements")
            .SetToolTip(LabelFontSize, "Font size used in the application grids")
            .SetToolTip(LabelGridDateTimeFormat, "Display format to use for date/time grid fields")
            .SetToolTip(LabelNewCallAction, "Window action to perform when new call arrives")
            .SetToolTip(LabelOverdueCallAction, "Window action to perform when waiting call passes notification threshold")
            .SetToolTip(LabelNotifyNewCallSound, "Full path to .wav file to play when new call arrives")
            .SetToolTip(LabelNotifyOverdueCallSound, "Full path to .wav file to play when waiting call passes notification threshold")
            .SetToolTip(LabelPlaySounds, "Whether and when to play sounds for new and overdue calls")
            .SetToolTip(LabelRestartRequired, "For display style changes to take effect the application must be restarted")
            .SetToolTip(LabelTraceLevel, "Level of information written to the client trace file")
        End With

        With My.Settings

            ' Rereads persisted values so the form never starts from changes that were made in
            ' memory but not saved.
            .Reload()
            Me.TextBoxCXServerAddress.Text = .CXServerAddress
            Me.TextBoxCXTenantName.Text = .CXTenantName
            ' Populate the CSBuilder object from the connection string stored in the
            ' application settings.  The CSBuilder object will be used to collect
            ' connection string information as the user makes changes before the form is OK'd.
            CSBuilder.ConnectionString = .DBConnectionString
            ' Populate the form from the persisted settings
            Me.CheckBoxEnableCellSelect.Checked = .EnableCellSelect
            Me.CheckBoxRepeatOverdue.Checked = .NotifyOverdueRepeat
            Me.CheckBoxTakeCallOnDoubleClick.Checked = .TakeCallOnDoubleClick

            Me.TextBoxNotifyNewCallSound.Text = .NotifyNewCallSound
            Me.TextBoxNotifyOverdueCallSound.Text = .NotifyOverdueCallSound

        End With ' My.Settings

        ' Populate the database settings form fields from the CSBuilder object.
        With CSBuilder
            ' Each key is tested with ContainsKey first; a missing key leaves its control at the
            ' designer default.
            If .ContainsKey("Data Source") Then
                Me.TextBoxDBServerAddress.Text = .Item("Data Source").ToString
            End If
            If .ContainsKey("Integrated Security") Then
                Me.CheckBoxDBUseWindowsAuthentication.Checked = (.Item("Integrated Security") = True)
            End If
            ' Credentials are only loaded for SQL authentication; with Windows authentication the
            ' user name and password boxes stay empty.
            If Me.CheckBoxDBUseWindowsAuthentication.Checked = False Then
                If .ContainsKey("User ID") Then
                    Me.TextBoxDBUserName.Text = .Item("User ID").ToString
                End If
                If .ContainsKey("Password") Then
                    Dim password As String = .Item("Password").ToString
                    ' An empty stored password is not passed to DecryptData; the box is simply
                    ' cleared.
                    If password.Length > 0 Then
                        Me.TextBoxDBUserPassword.Text = m_crypto.DecryptData(password)
                    Else
                        Me.TextBoxDBUserPassword.Text = ""
                    End If
                End If
            End If
        End With

        ' Ids are the TraceLevel values, so setting SelectedValue below selects the item whose Id
        ' equals the saved ClientTraceLevel.
        Dim listTraceLevels As New ArrayList
        With listTraceLevels
            .Add(New ComboBoxListItem("None", BELNETIA.TeamQClient.TraceLevel.TraceNone))
            .Add(New ComboBoxListItem("Error", BELNETIA.TeamQClient.TraceLevel.TraceError))
            .Add(New ComboBoxListItem("Event", BELNETIA.TeamQClient.TraceLevel.TraceEvent))
            .Add(New ComboBoxListItem("Debug", BELNETIA.TeamQClient.TraceLevel.TraceDebug))
            .Add(New ComboBoxListItem("Verbose", BELNETIA.TeamQClient.TraceLevel.TraceVerbose))
        End With
        With Me.ComboBoxTraceLevel
            .DataSource = listTraceLevels
            .DisplayMember = "Name"
            .ValueMember = "Id"
            .SelectedValue = My.Settings.ClientTraceLevel
        End With

        Dim listShowMessages As New ArrayList
        With listShowMessages
            .Add(New ComboBoxListItem("Never", TeamQDesktop.TeamQDesktopForm.DisplayMessagesFlags.ShowNone))
            .Add(New ComboBoxListItem("When Minimized", TeamQDesktop.TeamQDesktopForm.DisplayMessagesFlags.ShowMinimized))
            .Add(New ComboBoxListItem("Always", TeamQDesktop.TeamQDesktopForm.DisplayMessagesFlags.ShowAll))
        End With
        With Me.ComboBoxDisplayMessages
            .DataSource = listShowMessages
            .DisplayMember = "Name"
            .ValueMember = "Id"
            .SelectedValue = My.Settings.NotifyShowMessages
        End With

        ' This choice is not a stored setting; it is derived from the owner's Calls grid, where a
        ' format of "T" selects Time Only (id 1) and any other format, for example "G", selects
        ' Date and Time (id 0).
        Dim listDateTimeFormats As New ArrayList
        With listDateTimeFormats
            .Add(New ComboBoxListItem("Date and Time", 0))
            .Add(New ComboBoxListItem("Time Only", 1))
        End With
        Dim dateTimeFormatIndex As Integer = 0
        ' CType fails if Owner is Nothing or not a MainForm, so the form must be shown with a
        ' MainForm owner.
        Dim callDateTimeFormat As String = CType(Me.Owner, TeamQDesktop.MainForm).DataGridViewCalls.Columns.Item("CallStartTime").DefaultCellStyle.Format
        m_CallsDateTimeFormat = callDateTimeFormat
        ' The Callbacks grid format is only captured for Cancel; it does not affect which item is
        ' selected.
        m_CallbacksDateTimeFormat = CType(Me.Owner, TeamQDesktop.MainForm).DataGridViewCallbacks.Columns.Item("CallStartTime").DefaultCellStyle.Format
        If (callDateTimeFormat = "T") Then
            dateTimeFormatIndex = 1
        End If
        With Me.ComboBoxGridDateTimeFormat
            .DataSource = listDateTimeFormats
            .DisplayMember = "Name"
            .ValueMember = "Id"
            .SelectedValue = dateTimeFormatIndex
        End With

        ' prvEnableControls disables the sound file controls whenever the selected value of this
        ' combo is 0.
        Dim listPlaySounds As New ArrayList
        With listPlaySounds
            .Add(New ComboBoxListItem("No", TeamQDesktop.TeamQDesktopForm.PlaySoundFlags.UseNone))
            .Add(New ComboBoxListItem("Yes", TeamQDesktop.TeamQDesktopForm.PlaySoundFlags.UseAll))
            .Add(New ComboBoxListItem("Unless Connected", TeamQDesktop.TeamQDesktopForm.PlaySoundFlags.UseUnconnected))
        End With
        With Me.ComboBoxPlaySounds
            .DataSource = listPlaySounds
            .DisplayMember = "Name"
            .ValueMember = "Id"
            .SelectedValue = My.Settings.NotifyPlaySound
        End With

        Dim listNewCallActions As New ArrayList
        With listNewCallActions
            .Add(New ComboBoxListItem("None", TeamQDesktop.TeamQDesktopForm.NotifyOptions.ActionNone))
            .Add(New ComboBoxListItem("Show", TeamQDesktop.TeamQDesktopForm.NotifyOptions.ActionShow))
            .Add(New ComboBoxListItem("Flash", TeamQDesktop.TeamQDesktopForm.NotifyOptions.ActionFlash))
            .Add(New ComboBoxListItem("Show Unless Connected", TeamQDesktop.TeamQDesktopForm.NotifyOptions.ActionShowUnconnected))
            .Add(New ComboBoxListItem("Flash Unless Connected", TeamQDesktop.TeamQDesktopForm.NotifyOptions.ActionFlashUnconnected))
        End With
        With Me.ComboBoxNewCallAction
            .DataSource = listNewCallActions
            .DisplayMember = "Name"
            .ValueMember = "Id"
            .SelectedValue = My.Settings.NotifyNewCallAction
        End With

        Dim listOverdueCallActions As New ArrayList
        With listOverdueCallActions
            .Add(New ComboBoxListItem("None", TeamQDesktop.TeamQDesktopForm.NotifyOptions.ActionNone))
            .Add(New ComboBoxListItem("Show", TeamQDesktop.TeamQDesktopForm.NotifyOptions.ActionShow))
            .Add(New ComboBoxListItem("Flash", TeamQDesktop.TeamQDesktopForm.NotifyOptions.ActionFlash))
            .Add(New ComboBoxListItem("Show Unless Connected", TeamQDesktop.TeamQDesktopForm.NotifyOptions.ActionShowUnconnected))
            .Add(New ComboBoxListItem("Flash Unless Connected", TeamQDesktop.TeamQDesktopForm.NotifyOptions.ActionFlashUnconnected))
        End With
        With Me.ComboBoxOverdueCallAction
            .DataSource = listOverdueCallActions
            .DisplayMember = "Name"
            .ValueMember = "Id"
            .SelectedValue = My.Settings.NotifyOverdueCallAction
        End With

        Dim listDisplayStyle As New ArrayList
        With listDisplayStyle
            .Add(New ComboBoxListItem("Standard", TeamQDesktop.TeamQDesktopForm.VisualStyleType.XPVisualStyles))
            .Add(New ComboBoxListItem("Classic", TeamQDesktop.TeamQDesktopForm.VisualStyleType.ClassicApplicationStyles))
        End With
        'If the current OS does not support visual styles disable the user setting
        If System.Windows.Forms.VisualStyles.VisualStyleInformation.IsSupportedByOS = False OrElse _
            System.Windows.Forms.VisualStyles.VisualStyleInformation.IsEnabledByUser = False Then
            ' When the OS lacks visual styles or the user has turned them off, the stored flag is
            ' forced to False and saved straight away, before OK, and prvEnableControls then keeps
            ' the display style combo disabled.
            My.Settings.EnableXPVisualStyles = False
            My.Settings.Save()
        End If
        With Me.ComboBoxDisplayStyle
            .DataSource = listDisplayStyle
            .DisplayMember = "Name"
            .ValueMember = "Id"
            ' True yields 0 and False yields 1, which is matched against the Id of each display
            ' style item.
            .SelectedValue = IIf(My.Settings.EnableXPVisualStyles, 0, 1)
        End With

        ' Attached here rather than with Handles so binding above does not raise it; the direct
        ' call that follows sets the restart label for the loaded selection.
        AddHandler Me.ComboBoxDisplayStyle.SelectedValueChanged, AddressOf ComboBoxDisplayStyle_SelectedValueChanged
        ComboBoxDisplayStyle_SelectedValueChanged(Me.ComboBoxDisplayStyle, New EventArgs)

        AddHandler Me.ComboBoxPlaySounds.SelectedValueChanged, AddressOf ComboBoxPlaySounds_SelectedValueChanged
        ' Same pattern: the manual call applies the loaded play-sounds choice to the sound file
        ' controls.
        ComboBoxPlaySounds_SelectedValueChanged(Me.ComboBoxPlaySounds, New EventArgs)

        With Me.NumericUpDownFontSize
            ' The spinner then allows sizes from 8 to 24 with two decimal places.
            .Value = My.Settings.GridFontSize
            .DecimalPlaces = 2
            .Minimum = 8
            .Maximum = 24
        End With

        ' Runs after every control holds its loaded value, because it reads the authentication box
        ' and the play-sounds selection.
        prvEnableControls()

        Me.ComboBoxDisplayMessages.Focus()

    End Sub

    Private Sub SettingsForm_HelpButtonClicked(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.HelpButtonClicked

        ' Cancelling stops the default help-cursor behaviour; the help file is opened directly at
        ' the same topic the help provider was given on load.
        e.Cancel = True
        Help.ShowHelp(Me, "TeamQDesktop.chm", HelpNavigator.TopicId, "2050")

    End Sub

    Private Sub ButtonOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOK.Click

        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name)

        Try

            ' Populate the CSBuilder object from the form fields.
            ' The CSBuilder object will be used to update the
            ' persisted settings.
            With Me.CSBuilder
                ' Every key is written, including User ID and Password when Windows authentication
                ' is on; prvEnableControls has cleared those boxes in that case, so they are saved
                ' empty, and EncryptData is applied to whatever the password box holds.
                .Item("Data Source") = Me.TextBoxDBServerAddress.Text
                .Item("Integrated Security") = Me.CheckBoxDBUseWindowsAuthentication.Checked
                .Item("User ID") = Me.TextBoxDBUserName.Text
                .Item("Password") = m_crypto.EncryptData(Me.TextBoxDBUserPassword.Text)
            End With

            With My.Settings

                .CXServerAddress = Me.TextBoxCXServerAddress.Text
                .CXTenantName = Me.TextBoxCXTenantName.Text
                .DBConnectionString = CSBuilder.ConnectionString

                ' SelectedValue is the boxed Id of the chosen item; Convert.ToInt32 turns it back
                ' into the integer the setting stores.
                .NotifyNewCallAction = Convert.ToInt32(Me.ComboBoxNewCallAction.SelectedValue)
                .NotifyOverdueCallAction = Convert.ToInt32(Me.ComboBoxOverdueCallAction.SelectedValue)
                .NotifyPlaySound = Convert.ToInt32(Me.ComboBoxPlaySounds.SelectedValue)
                .NotifyShowMessages = Convert.ToInt32(Me.ComboBoxDisplayMessages.SelectedValue)

                .NotifyNewCallSound = Me.TextBoxNotifyNewCallSound.Text
                .NotifyOverdueCallSound = Me.TextBoxNotifyOverdueCallSound.Text

                .ClientTraceLevel = Convert.ToInt32(Me.ComboBoxTraceLevel.SelectedValue)

                ' True only when the chosen item's Id equals the XPVisualStyles value.
                .EnableXPVisualStyles = (Me.ComboBoxDisplayStyle.SelectedValue = TeamQDesktopForm.VisualStyleType.XPVisualStyles)

                .GridFontSize = Me.NumericUpDownFontSize.Value
                .EnableCellSelect = Me.CheckBoxEnableCellSelect.Checked
                .NotifyOverdueRepeat = Me.CheckBoxRepeatOverdue.Checked
                .TakeCallOnDoubleClick = Me.CheckBoxTakeCallOnDoubleClick.Checked

                ' Clearing DisabledMessages re-enables every confirmation dialog the user had
                ' suppressed; when unchecked the list is kept as it is.
                If (Me.CheckBoxClearDisabledMessages.Checked = True) Then
                    .DisabledMessages = ""
                End If

                ' Saves all values at once; an exception here or anywhere above goes to the
                ' handler below, which shows the error and closes with DialogResult None.
                .Save()

            End With ' My.Settings

            ' Close this form and set the dialog result to OK.  The application will
            ' update based on the settings values.
            Me.Close()
            Me.DialogResult = Windows.Forms.DialogResult.OK

        Catch ex As Exception

            MessageBox.Show(ex.Message, "Settings Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Me.Close()
            Me.DialogResult = Windows.Forms.DialogResult.None

        End Try

    End Sub

    Private Sub ButtonCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCancel.Click

        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name)

        ' Puts back the formats captured at load, because choosing a date/time format changes the
        ' owner's grids immediately.
        CType(Me.Owner, TeamQDesktop.MainForm).DataGridViewCalls.Columns.Item("CallStartTime").DefaultCellStyle.Format = m_CallsDateTimeFormat
        CType(Me.Owner, TeamQDesktop.MainForm).DataGridViewCallbacks.Columns.Item("CallStartTime").DefaultCellStyle.Format = m_CallbacksDateTimeFormat

        ' Close this form and set the dialog result to cancel.
        Me.Close()
        Me.DialogResult = Windows.Forms.DialogResult.Cancel

    End Sub

    Private Sub ButtonChangePassword_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonChangePassword.Click

        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name)

        ' Using disposes the change-password dialog once it closes; its result is not read here.
        Using objChangePasswordForm As New ChangePasswordForm
            With objChangePasswordForm
                .ShowDialog(CType(Me, IWin32Window))
            End With
        End Using

    End Sub

    Private Sub ButtonNotifyNewCallSound_Click(sender As System.Object, e As System.EventArgs) Handles ButtonNotifyNewCallSound.Click

        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name)

        Dim soundFilePath As String
        ' The dialog opens in the folder of the current path when the text is non-empty and that
        ' folder exists, otherwise in My Documents; the length test keeps an empty box from
        ' reaching GetDirectoryName.
        If (Me.TextBoxNotifyNewCallSound.Text.Length > 0) AndAlso _
            My.Computer.FileSystem.DirectoryExists(System.IO.Path.GetDirectoryName(Me.TextBoxNotifyNewCallSound.Text)) Then
            soundFilePath = prvSelectSoundFile(System.IO.Path.GetDirectoryName(Me.TextBoxNotifyNewCallSound.Text))
        Else
            soundFilePath = prvSelectSoundFile(My.Computer.FileSystem.SpecialDirectories.MyDocuments)
        End If
        ' An empty result means the dialog was cancelled, so the existing path is kept.
        If soundFilePath.Length > 0 Then
            Me.TextBoxNotifyNewCallSound.Text = soundFilePath
        End If

    End Sub

    ''' <summary>
    ''' Same flow as the new-call sound button, for the overdue-call sound box.
    ''' </summary>
    Private Sub ButtonNotifyOverdueCallSound_Click(sender As System.Object, e As System.EventArgs) Handles ButtonNotifyOverdueCallSound.Click

        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name)

        Dim soundFilePath As String
        If (Me.TextBoxNotifyOverdueCallSound.Text.Length > 0) AndAlso _
            My.Computer.FileSystem.DirectoryExists(System.IO.Path.GetDirectoryName(Me.TextBoxNotifyOverdueCallSound.Text)) Then
            soundFilePath = prvSelectSoundFile(System.IO.Path.GetDirectoryName(Me.TextBoxNotifyOverdueCallSound.Text))
        Else
            soundFilePath = prvSelectSoundFile(My.Computer.FileSystem.SpecialDirectories.MyDocuments)
        End If
        If soundFilePath.Length > 0 Then
            Me.TextBoxNotifyOverdueCallSound.Text = soundFilePath
        End If

    End Sub

    ''' <summary>
    ''' Handles keyboard toggling with Space; the mouse handler below covers clicks, so both ways of
    ''' changing the box refresh the dependent controls.
    ''' </summary>
    Private Sub CheckBoxDBUseWindowsAuthentication_KeyUp(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles CheckBoxDBUseWindowsAuthentication.KeyUp
        If e.KeyCode = Keys.Space Then
            prvEnableControls()
        End If
    End Sub

    Private Sub CheckBoxDBUseWindowsAuthentication_MouseUp(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles CheckBoxDBUseWindowsAuthentication.MouseUp
        prvEnableControls()
    End Sub

    Private Sub ComboBoxDisplayStyle_SelectedValueChanged(sender As Object, e As System.EventArgs)

        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name)

        ' SelectedItem is typed Object, so Id is resolved at run time; the restart label shows
        ' when the chosen style differs from how the application is rendering now, for example
        ' choosing Classic while visual styles are in use.
        Select Case Me.ComboBoxDisplayStyle.SelectedItem.Id
            Case TeamQDesktopForm.VisualStyleType.XPVisualStyles
                Me.LabelRestartRequired.Visible = Not Windows.Forms.Application.RenderWithVisualStyles
            Case TeamQDesktopForm.VisualStyleType.ClassicApplicationStyles
                Me.LabelRestartRequired.Visible = Windows.Forms.Application.RenderWithVisualStyles
        End Select

    End Sub

    ''' <summary>
    ''' SelectionChangeCommitted is raised only for user changes, not when SelectedValue is set on
    ''' load, so the grids are untouched during load; Id 1 gives the "T" time pattern and anything
    ''' else the "G" general date/time pattern.
    ''' </summary>
    Private Sub ComboBoxGridDateTimeFormat_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBoxGridDateTimeFormat.SelectionChangeCommitted

        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name)

        If (Me.ComboBoxGridDateTimeFormat.SelectedValue = 1) Then
            CType(Me.Owner, TeamQDesktop.MainForm).DataGridViewCalls.Columns.Item("CallStartTime").DefaultCellStyle.Format = "T"
            CType(Me.Owner, TeamQDesktop.MainForm).DataGridViewCallbacks.Columns.Item("CallStartTime").DefaultCellStyle.Format = "T"
        Else
            CType(Me.Owner, TeamQDesktop.MainForm).DataGridViewCalls.Columns.Item("CallStartTime").DefaultCellStyle.Format = "G"
            CType(Me.Owner, TeamQDesktop.MainForm).DataGridViewCallbacks.Columns.Item("CallStartTime").DefaultCellStyle.Format = "G"
        End If

    End Sub

    Private Sub ComboBoxPlaySounds_SelectedValueChanged(sender As Object, e As System.EventArgs)

        prvEnableControls()

    End Sub

    ''' <summary>
    ''' Shared by both sound path boxes; sender is the text box whose text changed.
    ''' </summary>
    Private Sub TextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBoxNotifyOverdueCallSound.TextChanged, TextBoxNotifyNewCallSound.TextChanged

        prvSetTextBoxToolTip(sender)

    End Sub

#End Region

#Region "Private Methods"

    ''' <summary>
    ''' Recomputes the Enabled state, and sometimes the text, of the form's controls from the
    ''' current choices; called on load and whenever the play-sounds choice or the authentication
    ''' box changes.
    ''' </summary>
    Private Sub prvEnableControls()

        With Me

            .TextBoxCXServerAddress.Enabled = True
            .TextBoxCXTenantName.Enabled = True
            .ComboBoxDisplayMessages.Enabled = True
            ' Enabled only when visual styles are both supported and turned on, the same test used
            ' on load to force the setting off.
            .ComboBoxDisplayStyle.Enabled = (System.Windows.Forms.VisualStyles.VisualStyleInformation.IsSupportedByOS AndAlso _
                                                System.Windows.Forms.VisualStyles.VisualStyleInformation.IsEnabledByUser)
            .ComboBoxNewCallAction.Enabled = True
            .ComboBoxOverdueCallAction.Enabled = True
            .ComboBoxTraceLevel.Enabled = True
            .ComboBoxPlaySounds.Enabled = True
            ' With sounds off the file controls are disabled but their text is kept, so the paths
            ' are still saved on OK.
            If Me.ComboBoxPlaySounds.SelectedValue = 0 Then
                .ButtonNotifyNewCallSound.Enabled = False
                .ButtonNotifyOverdueCallSound.Enabled = False
                .LabelNotifyNewCallSound.Enabled = False
                .LabelNotifyOverdueCallSound.Enabled = False
                .TextBoxNotifyNewCallSound.Enabled = False
                .TextBoxNotifyOverdueCallSound.Enabled = False
            Else
                .ButtonNotifyNewCallSound.Enabled = True
                .ButtonNotifyOverdueCallSound.Enabled = True
                .LabelNotifyNewCallSound.Enabled = True
                .LabelNotifyOverdueCallSound.Enabled = True
                .TextBoxNotifyNewCallSound.Enabled = True
                .TextBoxNotifyOverdueCallSound.Enabled = True
            End If

            ' This runs before the Enabled flags below are updated, so TextBoxDBUserName.Enabled
            ' still shows the previous state: when the box was just unchecked the fields were
            ' disabled, and the user name and decrypted password are restored from CSBuilder,
            ' which still holds the loaded values until OK.
            If Me.CheckBoxDBUseWindowsAuthentication.Checked = True Then
                .TextBoxDBUserName.Text = ""
                .TextBoxDBUserPassword.Text = ""
            ElseIf Not .TextBoxDBUserName.Enabled Then
                With CSBuilder
                    If .ContainsKey("User ID") Then
                        Me.TextBoxDBUserName.Text = .Item("User ID").ToString
                    End If
                    If .ContainsKey("Password") Then
                        Dim password As String = .Item("Password").ToString
                        If password.Length > 0 Then
                            Me.TextBoxDBUserPassword.Text = m_crypto.DecryptData(password)
                        Else
                            Me.TextBoxDBUserPassword.Text = ""
                        End If
                    End If
                End With
            End If

            ' Off by default; only the DesktopData branch below can turn it on.
            .ButtonChangePassword.Enabled = False

            ' Without DesktopData the database fields are editable, and the credential fields
            ' follow the authentication box.
            If _desktopData Is Nothing Then

                .CheckBoxDBUseWindowsAuthentication.Enabled = True
                .LabelDBServerAddress.Enabled = True
                .TextBoxDBServerAddress.Enabled = True
                If Me.CheckBoxDBUseWindowsAuthentication.Checked = True Then
                    .LabelDBUserName.Enabled = False
                    .LabelDBUserPassword.Enabled = False
                    .TextBoxDBUserName.Enabled = False
                    .TextBoxDBUserPassword.Enabled = False
                Else
                    .LabelDBUserName.Enabled = True
                    .LabelDBUserPassword.Enabled = True
                    .TextBoxDBUserName.Enabled = True
                    .TextBoxDBUserPassword.Enabled = True
                End If

            Else

                ' With DesktopData every database field is locked, whatever authentication is
                ' chosen.
                .CheckBoxDBUseWindowsAuthentication.Enabled = False
                .TextBoxDBServerAddress.Enabled = False
                .TextBoxDBUserName.Enabled = False
                .TextBoxDBUserPassword.Enabled = False
                .LabelDBServerAddress.Enabled = False
                .LabelDBUserName.Enabled = False
                .LabelDBUserPassword.Enabled = False

                ' Temporarily allow revision of SQL credentials for customers using desktop configuration service
                If Me.CheckBoxDBUseWindowsAuthentication.Checked = False Then
                    .ButtonChangePassword.Enabled = True
                End If

            End If

            .ButtonCancel.Enabled = True
            .ButtonOK.Enabled = True
            
        End With

    End Sub

    ''' <summary>
    ''' Shows a modal open dialog filtered to WAV files and returns the chosen full path, or an
    ''' empty string when the user cancels; CheckFileExists means a returned path existed when it
    ''' was picked.
    ''' </summary>
    Private Function prvSelectSoundFile(ByVal InitialFolder As String) As String

        Dim strFileName As String = ""
        Using openFileDialogSoundFile As New OpenFileDialog
            With openFileDialogSoundFile
                .AddExtension = True
                .CheckFileExists = True
                .CheckPathExists = True
                .DefaultExt = "wav"
                .FileName = ""
                .Filter = "WAV files (*.wav)|*.wav|All files|*.*"
                .InitialDirectory = InitialFolder
                .Title = "Select WAV File"
                .ValidateNames = True
                If (.ShowDialog(CType(Me, IWin32Window))) = Windows.Forms.DialogResult.OK Then
                    strFileName = .FileName
                End If
            End With

        End Using

        Return strFileName

    End Function

    ''' <summary>
    ''' Shows the full text as a tooltip only when it is wider than the box, for example a path
    ''' measuring 300 pixels in a 200 pixel box, and sets an empty tooltip otherwise; the Graphics
    ''' object is disposed after measuring.
    ''' </summary>
    Private Sub prvSetTextBoxToolTip(ByRef objTextBox As TextBox)

        Dim objGraphics As System.Drawing.Graphics = objTextBox.CreateGraphics()

        If objGraphics.MeasureString(objTextBox.Text, objTextBox.Font).Width > objTextBox.Width Then
            m_FormToolTips.SetToolTip(objTextBox, objTextBox.Text)
        Else
            m_FormToolTips.SetToolTip(objTextBox, "")
        End If
        objGraphics.Dispose()

    End Sub

#End Region

End Class
