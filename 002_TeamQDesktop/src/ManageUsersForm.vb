Imports System.Data.SqlClient
Imports System.Reflection

''' <summary>
''' Lists database user accounts and adds, edits or deletes them through the shared database object.
''' It refuses to edit or delete the login used by the current connection.
''' </summary>
Public Class ManageUsersForm
#Region " Class Data "
    Private WithEvents m_UsersBindingSource As BindingSource
    Private WithEvents m_UsersDataAdapter As SqlDataAdapter
    Private WithEvents m_UsersDataTable As DataTable
    ''' <summary>
    ''' This is created in the Load handler and wires F1 on the form to the help topic.
    ''' </summary>
    Private m_FormHelpProvider As HelpProvider = Nothing
    ''' <summary>
    ''' This is parsed from the open connection's string and used only to read its User ID.
    ''' </summary>
    Private m_csBuilder As SqlConnectionStringBuilder
#End Region

#Region " Form Event Handlers"
    ''' <summary>
    ''' The close reason is traced for diagnosis only and never cancels the close.
    ''' </summary>
    Private Sub ManageUsersForm_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        TeamQTrace.TraceEvent(MethodBase.GetCurrentMethod().Name _
            & " Reason=" & e.CloseReason.ToString())
    End Sub

    Private Sub ManageUsersForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        TeamQTrace.TraceEvent(MethodBase.GetCurrentMethod().Name)

        Me.Text = "Manage Users"
        Me.Icon = My.Resources.CM_User

        ' http://msdn.microsoft.com/en-us/library/y7zc8be5(v=VS.90).aspx
        '
        m_FormHelpProvider = New HelpProvider
        With m_FormHelpProvider
            .HelpNamespace = "TeamQDesktop.chm"                 ' path & filename
            .SetHelpNavigator(Me, HelpNavigator.TopicId)        ' topic search
            ' The topic id must match the one used by ButtonHelp_Click so F1 and the help button
            ' open the same topic.
            .SetHelpKeyword(Me, "1520")                         ' search value
            .SetShowHelp(Me, True)                              ' set F1 processing
        End With

        Try
            ' Get the database connection information.
            '
            Me.m_csBuilder = New SqlConnectionStringBuilder(MainForm.m_objDB.Connection.ConnectionString)

            Me.prvInitializeUsersGrid()                         ' configure users data grid
            Me.prvSetButtonStates()

        Catch ex As Exception

            TeamQTrace.TraceError(MethodBase.GetCurrentMethod().Name _
                & " " & ex.Message, -1)

            ' These stay disabled after a failed load because the adapter, table or User ID may
            ' not exist.
            With Me
                .ButtonAddUser.Enabled = False
                .ButtonEditUser.Enabled = False
                .ButtonDeleteUser.Enabled = False
            End With

            ClientFormGlobals.MessageDialog(ex.Message _
                , Me.Text _
                , MessageBoxForm.MessageButtonConstants.OkOnly _
                , MessageBoxForm.MessageIconConstants.Exception _
                , FormStartPosition.CenterParent _
                , False)
        End Try

    End Sub

    Private Sub ButtonAddUser_Click(sender As Object, e As EventArgs) Handles ButtonAddUser.Click
        Me.prvAddNewUser()
    End Sub

    Private Sub ButtonEditUser_Click(sender As Object, e As EventArgs) Handles ButtonEditUser.Click
        Me.prvEditSelectedUser()
    End Sub

    Private Sub ButtonDeleteUser_Click(sender As Object, e As EventArgs) Handles ButtonDeleteUser.Click
        Me.prvDeleteSelectedUser()
    End Sub

    Private Sub ButtonClose_Click(sender As Object, e As EventArgs) Handles ButtonClose.Click
        TeamQTrace.TraceVerbose(MethodBase.GetCurrentMethod().Name)
        Me.Close()
    End Sub

    ''' <summary>
    ''' This opens the same file and topic id as the F1 setup in the Load handler.
    ''' </summary>
    Private Sub ButtonHelp_Click(sender As Object, e As EventArgs) Handles ButtonHelp.Click
        ' Launch the associated help topic.  If the topic is not found, the table of contents is displayed by default.
        '
        Help.ShowHelp(Me, "TeamQDesktop.chm", HelpNavigator.TopicId, "1520")
    End Sub
#End Region

#Region " Data Handlers "
    Private Sub m_UsersDataAdapter_RowUpdated(sender As Object _
                , e As SqlRowUpdatedEventArgs) _
                Handles m_UsersDataAdapter.RowUpdated
        ' Once a row is deleted its current version cannot be read, so the values must come from
        ' the Original version. Reading e.Row("name") without a version would throw here.
        If (e.Row.RowState = DataRowState.Deleted) Then
            TeamQTrace.TraceEvent(MethodBase.GetCurrentMethod().Name _
                & " Name=" & CStr(e.Row("name", DataRowVersion.Original).ToString) _
                & " IsWindows=" & CStr(e.Row("is_windows", DataRowVersion.Original).ToString) _
                & " IsAdmin=" & CStr(e.Row("is_sysadmin", DataRowVersion.Original).ToString) _
                & " IsAgent=" & CStr(e.Row("is_agent", DataRowVersion.Original).ToString) _
                & " IsSupervisor=" & CStr(e.Row("is_supervisor", DataRowVersion.Original).ToString) _
                & " State=" & e.Row.RowState.ToString)
        Else
            TeamQTrace.TraceEvent(MethodBase.GetCurrentMethod().Name _
                & " Name=" & CStr(e.Row("name").ToString) _
                & " IsWindows=" & CStr(e.Row("is_windows").ToString) _
                & " IsAdmin=" & CStr(e.Row("is_sysadmin").ToString) _
                & " IsAgent=" & CStr(e.Row("is_agent").ToString) _
                & " IsSupervisor=" & CStr(e.Row("is_supervisor").ToString) _
                & " State=" & e.Row.RowState.ToString)
        End If
    End Sub
#End Region

#Region " Data Grid Methods "
    Private Sub prvInitializeUsersGrid()
        TeamQTrace.TraceVerbose(MethodBase.GetCurrentMethod().Name)

        m_UsersDataAdapter = New SqlDataAdapter(MainForm.m_objDB.GetDatabaseUserListingCommand())
        m_UsersDataTable = New DataTable
        ' The 0/1 flags are read into Boolean columns, the value Mono's check box cell shows (it
        ' draws 1 unchecked), as the other manage windows do.
        For Each flag As String In {"is_windows", "is_sysadmin", "is_agent", "is_supervisor"}
            m_UsersDataTable.Columns.Add(flag, GetType(Boolean))
        Next
        m_UsersDataAdapter.Fill(m_UsersDataTable)

        m_UsersBindingSource = New BindingSource
        m_UsersBindingSource.DataSource = m_UsersDataTable

        Dim objNameColumn As New DataGridViewTextBoxColumn
        With objNameColumn
            .Name = "name"
            .HeaderText = "User Name"
            .DataPropertyName = .Name

            .AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
            .ToolTipText = "Database or Windows user account name."
        End With

        Dim objIsWindows As New DataGridViewCheckBoxColumn
        With objIsWindows
            .Name = "is_windows"
            .HeaderText = "IsWindows"
            .DataPropertyName = .Name
            ' The checkbox shows ticked for 1 and clear for 0 in the bound column.
            .FalseValue = 0
            .TrueValue = 1
            '
            .ToolTipText = "Whether user account is a Windows domain account (read-only)."
        End With

        Dim objIsAdmin As New DataGridViewCheckBoxColumn
        With objIsAdmin
            .Name = "is_sysadmin"
            .HeaderText = "IsAdmin"
            .DataPropertyName = .Name
            .FalseValue = 0
            .TrueValue = 1
            '
            .ToolTipText = "Whether user account has administrator permissions (read-only)."
        End With

        Dim objIsAgent As New DataGridViewCheckBoxColumn
        With objIsAgent
            .Name = "is_agent"
            .HeaderText = "IsAgent"
            .DataPropertyName = .Name
            .FalseValue = 0
            .TrueValue = 1
            '
            .ToolTipText = "Whether user account has agent permissions (read-only)."
        End With

        Dim objIsSupervisor As New DataGridViewCheckBoxColumn
        With objIsSupervisor
            .Name = "is_supervisor"
            .HeaderText = "IsSupervisor"
            .DataPropertyName = .Name
            .FalseValue = 0
            .TrueValue = 1
            '
            .ToolTipText = "Whether user account has supervisor permissions (read-only)."
        End With

        With Me.DataGridViewUsers
            ' The grid never adds or deletes rows itself. Every change goes through the edit form
            ' or the confirmed delete, followed by a refill.
            .AllowUserToAddRows = False
            .AllowUserToDeleteRows = False
            .AllowUserToOrderColumns = False
            .AllowUserToResizeColumns = False
            .AllowUserToResizeRows = False
            '
            .AutoGenerateColumns = False
            .BorderStyle = BorderStyle.Fixed3D
            .ReadOnly = True
            .RowHeadersVisible = False
            .ScrollBars = ScrollBars.Vertical
            .SelectionMode = DataGridViewSelectionMode.FullRowSelect
            .StandardTab = True
            '
            .Columns.Add(objNameColumn)
            .Columns.Add(objIsWindows)
            .Columns.Add(objIsAdmin)
            .Columns.Add(objIsAgent)
            .Columns.Add(objIsSupervisor)
            .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells
        End With

        ' Bind the data source the Data Grid now...
        '
        Me.DataGridViewUsers.DataSource = Me.m_UsersBindingSource
    End Sub

    Private Sub prvRefreshUsersGrid()
        TeamQTrace.TraceVerbose(MethodBase.GetCurrentMethod().Name)

        ' Fill adds rows to whatever the table already holds, so it is cleared first to list each
        ' account once. The same table object is refilled so the binding source and grid stay
        ' attached.
        Me.m_UsersDataTable.Clear()
        Me.m_UsersDataAdapter.Fill(Me.m_UsersDataTable)
    End Sub
#End Region

#Region " Private Methods "
    Private Sub prvSetButtonStates()
        TeamQTrace.TraceVerbose(MethodBase.GetCurrentMethod().Name)

        ButtonAddUser.Enabled = True
        ButtonClose.Enabled = True

        ' Edit and delete both read CurrentRow, so they are enabled only when a row is current.
        If (DataGridViewUsers.CurrentRow Is Nothing) Then
            ButtonDeleteUser.Enabled = False
            ButtonEditUser.Enabled = False
        Else
            ButtonDeleteUser.Enabled = True
            ButtonEditUser.Enabled = True
        End If
    End Sub

    Private Sub prvAddNewUser()
        TeamQTrace.TraceDebug(MethodBase.GetCurrentMethod().Name)

        Try
            ' Display the form for the user to add a new one.
            '
            Using objForm As New EditUserForm

                objForm.UserDataRow = Nothing

                ' Show the form modal and see what the user did with it.
                '
                If (objForm.ShowDialog() = DialogResult.OK) Then
                    ' Changes were accepted, so save the new user name to be found.
                    ' If the refresh is synchronous, then we won't be able to find it easily.
                    ' Therefore, retreive the user name so we can find it once the dat is in
                    ' the grid again.
                    '
                    Dim strUserName As String = objForm.TextBoxUserName.Text

                    Me.prvRefreshUsersGrid()

                    ' Now we need to find the row again...
                    '
                    Dim intCurrentRow As Integer
                    ' Find returns -1 when no row's name matches, for example if the account was
                    ' not saved under the typed text. In that case the selection is left alone.
                    intCurrentRow = Me.m_UsersBindingSource.Find("name", strUserName)
                    If (intCurrentRow > -1) Then
                        DataGridViewUsers.CurrentCell = DataGridViewUsers.Rows(intCurrentRow).Cells(0)
                    End If

                End If

            End Using

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Add User", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    Private Sub prvEditSelectedUser()
        TeamQTrace.TraceDebug(MethodBase.GetCurrentMethod().Name)

        Try
            ' Extract the row from the dataview at the currently selected index.  Note that 
            ' the data grid makes the current cell the one in the first column, so this will 
            ' be a valid reference when a user selects a datagrid row.
            '
            Dim strSelectedUser As String = Me.DataGridViewUsers.CurrentRow.Cells("name").Value.ToString()

            ' This is the same case-insensitive guard against the connection's own User ID that
            ' delete uses. Keep both checks in step.
            If (String.Compare(strSelectedUser, Me.m_csBuilder.UserID, True) = 0) Then
                ClientFormGlobals.MessageDialog("Cannot edit the user that is being used for the current connection." _
                        & ControlChars.NewLine _
                        & ControlChars.NewLine _
                        & "Connect using a different user account to edit '" & strSelectedUser & "'." _
                        , "Edit User" _
                        , MessageBoxForm.MessageButtonConstants.OkOnly _
                        , MessageBoxForm.MessageIconConstants.Warning _
                        , FormStartPosition.CenterParent _
                        , False)
                Exit Sub
            End If

            ' Display the form for the user to update the currently selected one.
            '
            Using objForm As New EditUserForm

                objForm.UserDataRow = Me.DataGridViewUsers.CurrentRow
                ' The position is saved before the dialog and reapplied after the refresh. It
                ' selects whatever row now sits at that position.
                Dim intCurrentRow As Integer = Me.DataGridViewUsers.CurrentRow.Index

                ' Show the modal form and see whether the user want's to save the changes.
                '
                If (objForm.ShowDialog(Me) = DialogResult.OK) Then
                    ' Changes were accepted, so refresh the datagrid row
                    '
                    Me.prvRefreshUsersGrid()

                    ' Now select the same row in the grid again...
                    '
                    Me.DataGridViewUsers.CurrentCell = Me.DataGridViewUsers.Rows(intCurrentRow).Cells(0)
                End If

            End Using

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Edit User", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    Private Sub prvDeleteSelectedUser()
        TeamQTrace.TraceDebug(MethodBase.GetCurrentMethod().Name)

        Try
            ' Cells("name") looks up the grid column by the Name set in prvInitializeUsersGrid.
            Dim strSelectedUser As String = Me.DataGridViewUsers.CurrentRow.Cells("name").Value.ToString()

            ' The name is compared, ignoring case, against the User ID in this connection's
            ' string. Deleting that login would remove the account the open connection depends on.
            If (String.Compare(strSelectedUser, Me.m_csBuilder.UserID, True) = 0) Then
                ClientFormGlobals.MessageDialog("Cannot delete the user that is being used for the current connection." _
                        & ControlChars.NewLine _
                        & ControlChars.NewLine _
                        & "Connect using a different user account to delete '" & strSelectedUser & "'." _
                        , "Delete User" _
                        , MessageBoxForm.MessageButtonConstants.OkOnly _
                        , MessageBoxForm.MessageIconConstants.Warning _
                        , FormStartPosition.CenterParent _
                        , False)
                Exit Sub
            End If

            Dim intDialogResult As DialogResult = ClientFormGlobals.MessageDialog("Permanently delete user '" & strSelectedUser & "'?" _
                        , "Delete User" _
                        , MessageBoxForm.MessageButtonConstants.YesNo _
                        , MessageBoxForm.MessageIconConstants.Question _
                        , FormStartPosition.CenterParent _
                        , False)

            If (intDialogResult = DialogResult.Yes) Then
                ' The index is taken before the delete and reused against the refreshed list,
                ' which is one row shorter. For example, with 3 rows and index 2 deleted, Count
                ' becomes 2, which is <= 2, so the index steps back to 1. With 1 row deleted, the
                ' index ends at -1 and nothing is selected.
                Dim intCurrentRow As Integer = Me.DataGridViewUsers.CurrentRow.Index

                MainForm.m_objDB.DeleteDatabaseUser(strSelectedUser)

                Me.prvRefreshUsersGrid()

                ' Now change the current cell to the next row so the DataGrid will
                ' advance. This will also note if there is there is no next row and if not,
                ' we will move to the previous one.
                '
                If (Me.DataGridViewUsers.Rows.Count <= intCurrentRow) Then
                    intCurrentRow -= 1
                End If

                If (intCurrentRow > -1) Then
                    ' Setting a cell in the first column moves CurrentRow to the chosen row.
                    Me.DataGridViewUsers.CurrentCell = Me.DataGridViewUsers.Rows(intCurrentRow).Cells(0)
                End If

            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Delete User", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub
#End Region

#Region " Data Grid Events and Handlers"
    Private Sub DataGridViewUsers_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) _
                            Handles DataGridViewUsers.CellDoubleClick
        TeamQTrace.TraceVerbose(MethodBase.GetCurrentMethod().Name _
            & " Row=" & e.RowIndex)

        'Call to display and update the selected user with row double-click.
        '
        If (e.RowIndex > -1) Then
            Me.prvEditSelectedUser()
        End If
    End Sub

    Private Sub DataGridViewUsers_KeyDown(sender As Object, e As KeyEventArgs) _
                            Handles DataGridViewUsers.KeyDown
        TeamQTrace.TraceVerbose(MethodBase.GetCurrentMethod().Name _
            & " " & e.KeyCode.ToString())

        Select Case (e.KeyCode)
            ' Enter is swallowed on KeyDown so the grid does not move to the next row and the form
            ' does not act on it. Editing is done on KeyUp instead.
            Case Keys.Return
                ' Prevent the enter key from going broadcasting to the user as a 
                ' signal to close and trapping it in the grid for handling below.
                '
                e.SuppressKeyPress = True
                e.Handled = True

            Case Else
                ' Do nothing
        End Select

    End Sub

    Private Sub DataGridViewUsers_KeyUp(sender As Object, e As KeyEventArgs) _
                            Handles DataGridViewUsers.KeyUp
        TeamQTrace.TraceVerbose(MethodBase.GetCurrentMethod().Name _
            & " " & e.KeyCode.ToString())

        Select Case (e.KeyCode)

            ' Delete acts on KeyUp and still goes through the connection guard and the Yes/No
            ' confirmation.
            Case Keys.Delete
                ' Call to delete the user with the <DEL> key.
                '
                If Not (DataGridViewUsers.CurrentRow Is Nothing) Then
                    Me.prvDeleteSelectedUser()
                End If

            Case Keys.Home
                ' The grid may be empty, and Rows(0) would then throw.
                If (DataGridViewUsers.Rows.Count > 0) Then
                    DataGridViewUsers.CurrentCell = DataGridViewUsers.Rows(0).Cells(0)
                End If

            Case Keys.End
                ' Count - 1 is the last row, but only when at least one row exists.
                If (DataGridViewUsers.Rows.Count > 0) Then
                    DataGridViewUsers.CurrentCell = DataGridViewUsers.Rows(DataGridViewUsers.Rows.Count - 1).Cells(0)
                End If

            Case Keys.Enter, Keys.Return
                If (DataGridViewUsers.CurrentRow IsNot Nothing) Then
                    'Call to display and update the selected user.
                    '
                    prvEditSelectedUser()
                End If

            Case Else
                ' Do nothing.
        End Select

    End Sub

#End Region
End Class
