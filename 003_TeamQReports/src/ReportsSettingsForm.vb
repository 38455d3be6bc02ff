Imports System.Data.SqlClient

''' <summary>
''' Settings dialog that loads the telephony server address, tenant name, database connection string
''' and report input item labels from My.Settings into its controls on Load, and writes them back
''' when OK is clicked. The database password is stored in the connection string in the form
''' produced by _crypto.EncryptData and is shown decrypted. The database controls are locked
''' whenever ReportsData has been set before the form is shown.
''' </summary>
Public Class ReportsSettingsForm
    ' Local working variables
    Private _csBuilder As SqlConnectionStringBuilder
    ''' <summary>
    ''' Created in Load before any text box Text is assigned, because each assignment raises
    ''' TextChanged, and TextChanged calls prvSetTextBoxToolTip, which sets tips through this
    ''' object.
    ''' </summary>
    Private _formToolTips As ToolTip
    ''' <summary>
    ''' Used both ways: DecryptData shows the stored password, and EncryptData produces the value OK
    ''' writes back into the connection string.
    ''' </summary>
    Private _crypto As Crypto3Des
    Private _productName As String = "TeamQ"    ' Really should get this from the reports data object
    Private _platformName As String = "CX"
    ''' <summary>
    ''' Only tested against Nothing in prvEnableControls. A non-Nothing value disables every
    ''' database connection control.
    ''' </summary>
    Private _reportsData As TeamQReportsData = Nothing

#Region " Form Properties "
    ''' <summary>
    ''' Load reads this and PlatformName once, for the group box captions and tooltips, so they must
    ''' be set before the form is shown; later changes are not reapplied.
    ''' </summary>
    Friend Property ApplicationName() As String
        Get
            Return _productName
        End Get
        Set(ByVal value As String)
            _productName = value
        End Set
    End Property
    Friend Property PlatformName() As String
        Get
            Return _platformName
        End Get
        Set(ByVal value As String)
            _platformName = value
        End Set
    End Property
    Friend Property ReportsData() As TeamQReportsData
        Get
            Return _reportsData
        End Get
        Set(ByVal value As TeamQReportsData)
            _reportsData = value
        End Set
    End Property
#End Region

    ''' <summary>
    ''' Reload discards unsaved in-memory changes to My.Settings, so Cancel or closing the window
    ''' leaves the persisted values as they were. After OK the values were already saved, so Reload
    ''' brings back the same ones.
    ''' </summary>
    Private Sub ReportsSettingsForm_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        TeamQClientTrace.TraceVerbose(System.Reflection.MethodInfo.GetCurrentMethod.Name)
        My.Settings.Reload() 'Reset any changes made by other forms
        e.Cancel = False
    End Sub

    ''' <summary>
    ''' Cancelling the event suppresses the default help-cursor behaviour and opens topic id 990 of
    ''' the help file instead.
    ''' </summary>
    Private Sub ReportsSettingsForm_HelpButtonClicked(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.HelpButtonClicked
        e.Cancel = True
        Help.ShowHelp(Me, "TeamQReports.chm", HelpNavigator.TopicId, "990")
    End Sub

    Private Sub ReportsSettingsForm_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        TeamQClientTrace.TraceVerbose(System.Reflection.MethodInfo.GetCurrentMethod.Name)
        ' Both helpers are rebuilt on every Load, so each showing starts from freshly reloaded
        ' settings.
        _csBuilder = New SqlConnectionStringBuilder
        _crypto = New Crypto3Des("")
        ' Set the dynamic text labels
        Me.GroupBoxTelephonyServer.Text = _platformName & " Server Connection"
        Me.GroupBoxDatabase.Text = _productName & " Database Connection"
        ' Set the tooltips
        _formToolTips = New ToolTip
        With _formToolTips
            .SetToolTip(Me.CheckBoxDBUseWindowsAuthentication, "Check to use Windows instead of database server authentication")
            .SetToolTip(Me.LabelCXServerAddress, _platformName & " server name or address")
            .SetToolTip(Me.LabelCXTenantName, _platformName & " logon tenant name (if required)")
            .SetToolTip(Me.LabelDBServerAddress, _productName & " database instance specification")
            .SetToolTip(Me.LabelDBUserName, _productName & " database user name")
            .SetToolTip(Me.LabelDBUserPassword, _productName & " database user password")
        End With
        ' Get the current saved settings
        With My.Settings
            ' Rereads the persisted values, so edits left in memory by other forms do not appear
            ' in this form.
            .Reload()
            Me.TextBoxCXServerAddress.Text = .CXServerAddress
            Me.TextBoxCXTenantName.Text = .CXTenantName
            ' Every read below is guarded by ContainsKey, so a missing key leaves the matching
            ' control at its designer value.
            _csBuilder.ConnectionString = .DBConnectionString
        End With

        With _csBuilder
            ' Setup the Database tab from the connection string builder
            ' Database server
            If .ContainsKey("Data Source") Then
                Me.TextBoxDBServerAddress.Text = .Item("Data Source").ToString
            End If
            ' Database authentication
            If .ContainsKey("Integrated Security") Then
                ' Item returns Object, and VB converts it for the comparison, so a stored value of
                ' True checks the box.
                Me.CheckBoxDBUseWindowsAuthentication.Checked = (.Item("Integrated Security") = True)
            End If
            ' With Windows authentication, the credential boxes are not filled here. The
            ' prvEnableControls call at the end of Load clears them.
            If Not Me.CheckBoxDBUseWindowsAuthentication.Checked Then
                If .ContainsKey("User ID") Then
                    Me.TextBoxDBUserName.Text = .Item("User ID").ToString
                End If
                If .ContainsKey("Password") Then
                    Dim pswrd As String = .Item("Password").ToString
                    ' An empty stored password is never passed to DecryptData; the box is simply
                    ' cleared.
                    If pswrd.Length > 0 Then
                        Me.TextBoxDBUserPassword.Text = _crypto.DecryptData(pswrd)
                    Else
                        Me.TextBoxDBUserPassword.Text = ""
                    End If
                End If
            End If
        End With

        ' The labels come from the shared _reportInputItemLabels object, which the TextBoxUserN
        ' Validated handlers update and OK serializes.
        With Me
            ' Setup the Presentation tab user input item label fields
            .TextBoxUser0.Text = _reportInputItemLabels.User0
            .TextBoxUser1.Text = _reportInputItemLabels.User1
            .TextBoxUser2.Text = _reportInputItemLabels.User2
            .TextBoxUser3.Text = _reportInputItemLabels.User3
            .TextBoxUser4.Text = _reportInputItemLabels.User4
            .TextBoxUser5.Text = _reportInputItemLabels.User5
            .TextBoxUser6.Text = _reportInputItemLabels.User6
            .TextBoxUser7.Text = _reportInputItemLabels.User7
            .TextBoxUser8.Text = _reportInputItemLabels.User8
            .TextBoxUser9.Text = _reportInputItemLabels.User9
        End With
        ' Adjust some controls on form load
        prvEnableControls()
    End Sub

    ''' <summary>
    ''' Order matters: the builder is updated first, so that its ConnectionString, with the
    ''' encrypted password, can be stored in My.Settings before Save.
    ''' </summary>
    Private Sub ButtonOK_Click(sender As System.Object, e As System.EventArgs) Handles ButtonOK.Click
        TeamQClientTrace.TraceVerbose(System.Reflection.MethodInfo.GetCurrentMethod.Name)
        Dim strSerializedInputItemLabels As String
        Try
            With _csBuilder
                .Item("Data Source") = TextBoxDBServerAddress.Text
                ' User ID and Password are written even when Integrated Security is True. They
                ' take whatever the boxes hold, and prvEnableControls blanks the boxes while the
                ' box is checked.
                .Item("Integrated Security") = CheckBoxDBUseWindowsAuthentication.Checked
                .Item("User ID") = TextBoxDBUserName.Text
                ' Load and prvEnableControls read this value back through DecryptData.
                .Item("Password") = _crypto.EncryptData(TextBoxDBUserPassword.Text)
            End With
            ' Save the changes and close out the form
            With My.Settings
                .CXServerAddress = TextBoxCXServerAddress.Text
                .CXTenantName = TextBoxCXTenantName.Text
                .DBConnectionString = _csBuilder.ConnectionString
                ' If the serialized labels are empty or Nothing, the previously stored
                ' InputItemLabels is kept rather than overwritten.
                strSerializedInputItemLabels = SerializeInputItemLabelsToXml(_reportInputItemLabels)
                If Not String.IsNullOrEmpty(strSerializedInputItemLabels) Then
                    .InputItemLabels = strSerializedInputItemLabels
                End If
                .Save()
            End With
            Me.Close()
            Me.DialogResult = DialogResult.OK
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Settings Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Me.Close()
            Me.DialogResult = DialogResult.None
        End Try
    End Sub

    ''' <summary>
    ''' Nothing is written here; the Reload in FormClosing discards anything changed in My.Settings.
    ''' </summary>
    Private Sub ButtonCancel_Click(sender As System.Object, e As System.EventArgs) Handles ButtonCancel.Click
        TeamQClientTrace.TraceVerbose(System.Reflection.MethodInfo.GetCurrentMethod.Name)
        Me.Close()
        Me.DialogResult = DialogResult.Cancel
    End Sub

    ''' <summary>
    ''' The controls are refreshed from KeyUp and MouseUp rather than CheckedChanged, so setting
    ''' Checked in code, as Load does, triggers no refresh; Load calls prvEnableControls itself.
    ''' </summary>
    Private Sub CheckBoxDBUseWindowsAuthentication_KeyUp(sender As Object, e As KeyEventArgs) Handles CheckBoxDBUseWindowsAuthentication.KeyUp
        If e.KeyCode = Keys.Space Then
            prvEnableControls()
        End If
    End Sub

    Private Sub CheckBoxDBUseWindowsAuthentication_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles CheckBoxDBUseWindowsAuthentication.MouseUp
        prvEnableControls()
    End Sub

    ''' <summary>
    ''' Only these three boxes get tooltips for text that overflows the box.
    ''' </summary>
    Private Sub TextBox_TextChanged(sender As Object, e As EventArgs) Handles TextBoxCXServerAddress.TextChanged, TextBoxDBServerAddress.TextChanged, TextBoxDBUserName.TextChanged
        prvSetTextBoxToolTip(CType(sender, TextBox))
    End Sub

    ''' <summary>
    ''' Checking Windows authentication blanks the credential boxes. Unchecking it restores the user
    ''' and decrypted password from _csBuilder, not what was typed before, because _csBuilder only
    ''' changes on OK. Example: saved user "a", the user types "b", checks and then unchecks the
    ''' box, and the box shows "a" again.
    ''' </summary>
    Private Sub prvEnableControls()
        With Me
            ' Reenable all controls. They may be disabled
            ' by initialization from None of the fields iis required. Its okay to use defaults
            '   If the connection string parameters are not valid no harm. The application will return
            '   an error at run time. However allow admins to modify the string if required.
            .TextBoxCXServerAddress.Enabled = True
            .TextBoxCXTenantName.Enabled = True
            If .CheckBoxDBUseWindowsAuthentication.Checked Then
                .TextBoxDBUserName.Text = ""
                .TextBoxDBUserPassword.Text = ""
            Else
                If _csBuilder.ContainsKey("User ID") Then
                    .TextBoxDBUserName.Text = _csBuilder.Item("User ID").ToString
                End If
                If _csBuilder.ContainsKey("Password") Then
                    If _csBuilder.Item("Password").ToString.Length > 0 Then
                        .TextBoxDBUserPassword.Text = _crypto.DecryptData(_csBuilder.Item("Password").ToString)
                    Else
                        .TextBoxDBUserPassword.Text = ""
                    End If
                End If
            End If

            ' Nothing means no reports data object was supplied, so the connection settings stay
            ' editable and only the credential fields follow the authentication checkbox.
            If _reportsData Is Nothing Then
                .CheckBoxDBUseWindowsAuthentication.Enabled = True
                .LabelDBServerAddress.Enabled = True
                .TextBoxDBServerAddress.Enabled = True
                If .CheckBoxDBUseWindowsAuthentication.Checked Then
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
                ' We are connected to the DB. Cannot modify connection string
                .CheckBoxDBUseWindowsAuthentication.Enabled = False
                .TextBoxDBServerAddress.Enabled = False
                .TextBoxDBUserName.Enabled = False
                .TextBoxDBUserPassword.Enabled = False
                .LabelDBServerAddress.Enabled = False
                .LabelDBUserName.Enabled = False
                .LabelDBUserPassword.Enabled = False
            End If
            .ButtonCancel.Enabled = True
            .ButtonOK.Enabled = True
        End With
    End Sub
    ''' <summary>
    ''' Measures the text with the box's own font. Example: text that measures 180 px in a 150 px
    ''' wide box gets its full text as a tooltip, while 120 px sets an empty tooltip, which removes
    ''' the tip.
    ''' </summary>
    Private Sub prvSetTextBoxToolTip(ByRef objTextBox As TextBox)
        ' Put a tooltip on text boxes whose content is wider than the visible area
        ' Compute the size of the string using the textbox font
        Dim textGraphic As Graphics
        textGraphic = objTextBox.CreateGraphics()
        ' If the computed with is > than the textbox display area make the tooltip visible
        If (textGraphic.MeasureString(objTextBox.Text, objTextBox.Font).Width > objTextBox.Width) Then
            ' The string is wider than the textbox. Show the tooltip
            _formToolTips.SetToolTip(objTextBox, objTextBox.Text)
        Else
            ' The string will fix in the textbox - hide the tooltip
            _formToolTips.SetToolTip(objTextBox, "")
        End If
        ' The Graphics from CreateGraphics is disposed on each call, since this runs on every
        ' TextChanged.
        textGraphic.Dispose()
    End Sub

    ' Presentation Tab - Input Item Label Name textbox validation 
#Region " Input Item Label Validations"
    ''' <summary>
    ''' Validated fires only when focus leaves the box and validation succeeds, so a label reaches
    ''' _reportInputItemLabels only after the user leaves its box. ButtonOK_Click serializes
    ''' whatever the object holds at that point.
    ''' </summary>
    Private Sub TextBoxUser0_Validated(sender As Object, e As EventArgs) Handles TextBoxUser0.Validated
        _reportInputItemLabels.User0 = Me.TextBoxUser0.Text
    End Sub

    Private Sub TextBoxUser1_Validated(sender As Object, e As EventArgs) Handles TextBoxUser1.Validated
        _reportInputItemLabels.User1 = Me.TextBoxUser1.Text
    End Sub

    Private Sub TextBoxUser2_Validated(sender As Object, e As EventArgs) Handles TextBoxUser2.Validated
        _reportInputItemLabels.User2 = Me.TextBoxUser2.Text
    End Sub

    Private Sub TextBoxUser3_Validated(sender As Object, e As EventArgs) Handles TextBoxUser3.Validated
        _reportInputItemLabels.User3 = Me.TextBoxUser3.Text
    End Sub

    Private Sub TextBoxUser4_Validated(sender As Object, e As EventArgs) Handles TextBoxUser4.Validated
        _reportInputItemLabels.User4 = Me.TextBoxUser4.Text
    End Sub

    Private Sub TextBoxUser5_Validated(sender As Object, e As EventArgs) Handles TextBoxUser5.Validated
        _reportInputItemLabels.User5 = Me.TextBoxUser5.Text
    End Sub

    Private Sub TextBoxUser6_Validated(sender As Object, e As EventArgs) Handles TextBoxUser6.Validated
        _reportInputItemLabels.User6 = Me.TextBoxUser6.Text
    End Sub

    Private Sub TextBoxUser7_Validated(sender As Object, e As EventArgs) Handles TextBoxUser7.Validated
        _reportInputItemLabels.User7 = Me.TextBoxUser7.Text
    End Sub

    Private Sub TextBoxUser8_Validated(sender As Object, e As EventArgs) Handles TextBoxUser8.Validated
        _reportInputItemLabels.User8 = Me.TextBoxUser8.Text
    End Sub

    Private Sub TextBoxUser9_Validated(sender As Object, e As EventArgs) Handles TextBoxUser9.Validated
        _reportInputItemLabels.User9 = Me.TextBoxUser9.Text
    End Sub
#End Region

End Class
