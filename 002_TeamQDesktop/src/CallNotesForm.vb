' Shows the notes of one call in a window owned by the main form. A read-only grid with a single
' row repeats that call's columns from the main form's call grid, and a UserControlCallNotes below
' it shows and edits the notes. Columns are copied from the owner's grid on Load. Assigning
' CallDataGridViewRow after that copies the row's values into the single row, loads the notes,
' works out supervisor rights and the lock state, and sets the title to match. User must be set
' before the row, because loading the row reads the user's agent ID and team memberships.
Imports BELNETIA.TeamQClient
Imports BELNETIA.TeamQClient.TeamQDesktopData
Imports System.ComponentModel
Imports System.Xml.Linq

Public Class CallNotesForm
    Private Const FORM_TITLE As String = "Call Notes"
    Private Const FORM_TITLE_LOCKED As String = "Call Notes (locked)"
    Private WithEvents _dataGridViewCallData As DataGridView      'datagridview control with a single datarow and call details columns
    Private WithEvents _callNotesControl As UserControlCallNotes

    Private _callDataGridViewRow As DataGridViewRow                'datarow for selected call
    ''' <summary>
    ''' GUID of the shown call, taken from the row's GUID cell. It is reset to Nothing, an empty
    ''' Guid, when the row is cleared, and it is passed with every PutCallNotes call.
    ''' </summary>
    Private _callGuid As Guid
    Private _serverTimeOffset As Integer                                    'seconds offset from server time

    ''' <summary>
    ''' Passes straight through to the notes control, so it works only while the control exists,
    ''' that is, until FormClosed clears it.
    ''' </summary>
    Friend Property User As TeamQDesktopAgent
        Get
            Return _callNotesControl.DesktopUser
        End Get
        Set(ByVal value As TeamQDesktopAgent)
            _callNotesControl.DesktopUser = value
        End Set
    End Property

    ''' <value>New data datagridviewrow row value.</value>
    Friend Property CallDataGridViewRow As DataGridViewRow
        Get
            Return _callDataGridViewRow
        End Get
        Set(ByVal value As DataGridViewRow)
            _callDataGridViewRow = value
            prvDataRowReceived()
        End Set
    End Property

    ''' <summary>
    ''' Difference in seconds between Windows clock and the server system clock. A positive value means Windows clock is behind server clock.
    ''' </summary>
    ''' <value>The difference, is second, between server time and Windows time (owner). A positive number means that the owner clock is slow.</value>
    Public Property ServerTimeOffsetSeconds As Integer
        Get
            Return _serverTimeOffset
        End Get
        Set(value As Integer)
            _serverTimeOffset = value
            ' Example: a Windows clock at 10:00:00 and a server clock at 10:00:05 give +5, which
            ' the control receives unchanged.
            _callNotesControl.ServerTimeOffset = _serverTimeOffset
            TeamQTrace.TraceVerbose(Reflection.MethodInfo.GetCurrentMethod.DeclaringType.Name & "." & Reflection.MethodInfo.GetCurrentMethod.Name & " Value set to " & value.ToString)
        End Set
    End Property

    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        Text = FORM_TITLE

        ' Columns are added in Load, not here, because they are copied from the Owner's grid, and
        ' the owner can't be assigned until the constructor has returned.
        _dataGridViewCallData = New DataGridView With {.Dock = DockStyle.Fill, .ReadOnly = True, .AllowUserToAddRows = False, .RowHeadersVisible = False}

        _callNotesControl = New UserControlCallNotes
        ' Owner editing is off and supervisor editing is on. UserIsSupervisor stays False until a
        ' row arrives and the user's team membership is checked.
        With _callNotesControl
            .AllowOwnerEdit = False
            .AllowSupervisorEdit = True
            .Dock = DockStyle.Fill
            .HelpTopicId = "2110"
            .ShowCloseButton = True
            .ShowCreatedColumn = True
            .ShowOwnerNameColumn = True
            .UserIsSupervisor = False
            .ServerTimeOffset = 0
        End With

    End Sub

    Private Sub CallNotesForm_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        TeamQTrace.TraceDebug(Reflection.MethodInfo.GetCurrentMethod.Name)
        ' After this, User and the setters of ServerTimeOffsetSeconds and CallDataGridViewRow
        ' would reach a null control.
        _callNotesControl = Nothing
    End Sub

    Private Sub CallNotesForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        TeamQTrace.TraceDebug(Reflection.MethodInfo.GetCurrentMethod.Name & " Reason=" & e.CloseReason.ToString)
        ' Only user or owner closes ask the control, while other close reasons close without
        ' asking.
        If e.CloseReason = CloseReason.UserClosing OrElse e.CloseReason = CloseReason.FormOwnerClosing Then
            Try
                ' The control's answer becomes Cancel. If it throws, the error is traced and
                ' Cancel keeps its default False, so the form still closes.
                e.Cancel = _callNotesControl.ContainerClosing(False)
            Catch ex As Exception
                TeamQTrace.TraceError(Reflection.MethodInfo.GetCurrentMethod.Name & " UserControlCallNotes.ContainerClosing() " & ex.Message, -1)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Load the call notes user control and the datagridview control. Do not add data to the datagridview control. 
    ''' </summary>
    Private Sub CallNotesForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        TeamQTrace.TraceDebug(Reflection.MethodInfo.GetCurrentMethod.Name)

        Icon = My.Resources.CallNotes                 'load the icon image

        _callNotesControl.BorderStyle = BorderStyle.None

        'load call data datagridview with columns but no content
        If Not IsNothing(_dataGridViewCallData) Then
            With _dataGridViewCallData
                Dim newColumn As DataGridViewColumn
                .Columns.Clear()
                ' Requires the form to be shown with a MainForm as Owner, or the cast fails.
                ' Columns are created in the same order as the main grid's, which
                ' prvDataRowReceived relies on when it copies cell values by position.
                For Each oldColumn As DataGridViewColumn In DirectCast(Me.Owner, MainForm).DataGridViewCalls.Columns
                    newColumn = New DataGridViewColumn
                    With newColumn
                        .Name = oldColumn.Name
                        .HeaderText = oldColumn.HeaderText
                        Select Case .Name
                            ' These four are hidden whatever the main grid shows, and every other
                            ' column keeps the main grid's visibility.
                            Case "Duration", "Status", "StatusDuration", "CallNotes"
                                .Visible = False
                            Case Else
                                .Visible = oldColumn.Visible
                        End Select
                        ' Style and template are cloned so the two grids don't share one object.
                        .DefaultCellStyle = oldColumn.DefaultCellStyle.Clone
                        .CellTemplate = oldColumn.CellTemplate.Clone
                    End With
                    .Columns.Add(newColumn)
                Next
                ' The single row that prvDataRowReceived fills and prvResizeDataGridView measures.
                .Rows.Add(1)
            End With

            TableLayoutPanelMain.Controls.Add(_dataGridViewCallData, 0, 0)
        End If

        TableLayoutPanelMain.Controls.Add(_callNotesControl, 0, 1)

        'size the datagridview control. Have to add it before trying to resize it.
        AddHandler Me.Resize, AddressOf CallNotesForm_Resize
        prvResizeDataGridView()


    End Sub
    Private Sub CallNotesForm_Resize(ByVal sender As Object, ByVal e As System.EventArgs)
        prvResizeDataGridView()
    End Sub

    ''' <summary>
    ''' Fires once when the user finishes resizing the form, while the Resize handler refits the
    ''' grid at every size change.
    ''' </summary>
    Private Sub CallNotesForm_ResizeEnd(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ResizeEnd
        TeamQTrace.TraceVerbose(Reflection.MethodInfo.GetCurrentMethod.Name)
        _callNotesControl.ContainerResizeEnd()
    End Sub

    Private Sub _callNotesControl_CloseButtonClicked(ByVal sender As Object) Handles _callNotesControl.CloseButtonClicked
        TeamQTrace.TraceDebug(Reflection.MethodInfo.GetCurrentMethod.Name)
        ' Close goes through CallNotesForm_FormClosing like any other close.
        Close()
    End Sub

    ''' <summary>
    ''' Only traces the change type, and nothing on the form depends on it.
    ''' </summary>
    Private Sub _callNotesControl_ListChanged(ByVal sender As Object, ByVal e As ListChangedEventArgs) Handles _callNotesControl.ListChanged
        TeamQTrace.TraceVerbose(Reflection.MethodInfo.GetCurrentMethod.Name & " " & e.ListChangedType.ToString)
    End Sub

    Private Sub _callNotesControl_SubmitChanges(ByVal sender As Object, ByVal e As UserControlCallNotes.SubmitChangesEventArgs) Handles _callNotesControl.SubmitChanges
        ' The call and agent GUIDs come from the event arguments, not from _callGuid.
        Try
            TeamQTrace.TraceDebug(Reflection.MethodInfo.GetCurrentMethod.Name)
            ' A failed save is traced and the user is told. It is not rethrown.
            MainForm.m_objDB.UpdateCallNotes(e.CallGuid, e.AgentGuid, e.CallNotes)
        Catch ex As Exception
            TeamQTrace.TraceError(Reflection.MethodInfo.GetCurrentMethod.Name & " " & ex.Message, -1)
            MessageBox.Show(Me, "The call notes could not be saved. " & ex.Message, FORM_TITLE, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub


    Private Sub prvDataRowReceived()
        TeamQTrace.TraceVerbose(Reflection.MethodInfo.GetCurrentMethod.DeclaringType.Name & "." & Reflection.MethodInfo.GetCurrentMethod.Name)
        Dim cellValues As Object()
        Dim xmlNotes As TeamQCallNotes

        If Not IsNothing(_callDataGridViewRow) Then
            If Not IsNothing(_dataGridViewCallData) Then
                ' Values are copied by position, so the Nth cell of the source row lands in the
                ' Nth column of the local grid, and the column order built in Load makes them
                ' match.
                cellValues = (From cell As DataGridViewCell In _callDataGridViewRow.Cells Select cell.Value).ToArray
                _dataGridViewCallData.Rows(0).SetValues(cellValues)
            End If
            prvResizeDataGridView()     'adjust the datagridview height to fit content
            _callGuid = _callDataGridViewRow.Cells("GUID").Value
            ' TeamID is looked up as text in the user's memberships by prvUserIsSupervisor.
            _callNotesControl.UserIsSupervisor = prvUserIsSupervisor(_callDataGridViewRow.Cells("TeamID").Value.ToString)

            ' A TeamQCallNotes already stored in the cell's Tag is used as is. Otherwise the
            ' cell's text is parsed as XML, and a DBNull or empty value gives empty notes.
            If Not IsNothing(_callDataGridViewRow.Cells("CallNotes").Tag) Then
                _callNotesControl.PutCallNotes(_callGuid, DirectCast(_callDataGridViewRow.Cells("CallNotes").Tag, TeamQCallNotes))
            ElseIf (Not IsDBNull(_callDataGridViewRow.Cells("CallNotes").Value)) AndAlso (Not String.IsNullOrEmpty(_callDataGridViewRow.Cells("CallNotes").Value)) Then
                Try
                    ' Text that doesn't parse is traced, and the control is given empty notes.
                    Dim xNotes As XElement = XElement.Parse(_callDataGridViewRow.Cells("CallNotes").Value.ToString)
                    ' Parsing and then serialising with DisableFormatting hands the notes on as
                    ' unindented XML text.
                    xmlNotes = New TeamQCallNotes(xNotes.ToString(SaveOptions.DisableFormatting))
                    _callNotesControl.PutCallNotes(_callGuid, xmlNotes)
                Catch ex As Exception
                    TeamQTrace.TraceVerbose(Reflection.MethodInfo.GetCurrentMethod.DeclaringType.Name & "." & Reflection.MethodInfo.GetCurrentMethod.Name & " Data value '" & _callDataGridViewRow.Cells("CallNotes").Value.ToString & "' is not XML.")
                    _callNotesControl.PutCallNotes(_callGuid, New TeamQCallNotes)
                End Try
            Else
                _callNotesControl.PutCallNotes(_callGuid, New TeamQCallNotes)
            End If

            ' Notes are locked only when the call is assigned to another agent and its status is
            ' AgentWrapUp or Waiting. Example: assigned agent 7, user 3 and status Waiting give
            ' locked, while the same call with any other status, unassigned (DBNull) or assigned
            ' to the user stays editable.
            If Not IsDBNull(_callDataGridViewRow.Cells("AssignedAgentID").Value) AndAlso _callDataGridViewRow.Cells("AssignedAgentID").Value <> _callNotesControl.DesktopUser.AgentID Then
                If _callDataGridViewRow.Cells("Status").Value = TeamQCallStatus.AgentWrapUp OrElse _
                   _callDataGridViewRow.Cells("Status").Value = TeamQCallStatus.AgentWrapUp OrElse _
                   _callDataGridViewRow.Cells("Status").Value = TeamQCallStatus.Waiting Then
                    'only allow editing of the call note if it's my own call and it's not closed
                    TeamQTrace.TraceVerbose(Reflection.MethodInfo.GetCurrentMethod.DeclaringType.Name & "." & Reflection.MethodInfo.GetCurrentMethod.Name & " CallNotesLocked = True")
                    _callNotesControl.CallNotesLocked = True
                Else
                    TeamQTrace.TraceVerbose(Reflection.MethodInfo.GetCurrentMethod.DeclaringType.Name & "." & Reflection.MethodInfo.GetCurrentMethod.Name & " CallNotesLocked = False")
                    _callNotesControl.CallNotesLocked = False
                End If
            Else
                TeamQTrace.TraceVerbose(Reflection.MethodInfo.GetCurrentMethod.DeclaringType.Name & "." & Reflection.MethodInfo.GetCurrentMethod.Name & " CallNotesLocked = False")
                _callNotesControl.CallNotesLocked = False
            End If
        Else
            ' Blanks the first six cells of the single row.
            If Not IsNothing(_dataGridViewCallData) Then _dataGridViewCallData.Rows(0).SetValues("", "", "", "", "", "")
            _callGuid = Nothing
            _callNotesControl.UserIsSupervisor = False
            _callNotesControl.PutCallNotes(_callGuid, New TeamQCallNotes)
            TeamQTrace.TraceVerbose(Reflection.MethodInfo.GetCurrentMethod.DeclaringType.Name & "." & Reflection.MethodInfo.GetCurrentMethod.Name & " CallNotesLocked = True")
            ' With no call there is nothing to edit, so the notes are locked.
            _callNotesControl.CallNotesLocked = True
        End If

        ' The title follows the final lock state, whichever branch set it.
        If _callNotesControl.CallNotesLocked Then
            Text = FORM_TITLE_LOCKED
        Else
            Text = FORM_TITLE
        End If

    End Sub
    ''' <summary>
    ''' Set the call data gridview control's height to display one row of data.
    ''' </summary>
    Private Sub prvResizeDataGridView()
        ' Height is the header plus the one row, plus the grid's horizontal scrollbar when it
        ' shows. Example: a header of 23, a row of 22 and a visible 17-pixel scrollbar give 62.
        ' Nothing changes while the grid is not visible.
        If Not IsNothing(_dataGridViewCallData) Then
            With _dataGridViewCallData
                If .Visible Then
                    If .Controls.OfType(Of HScrollBar)().First.Visible Then
                        .Height = .ColumnHeadersHeight + .Rows(0).Height + .Controls.OfType(Of HScrollBar)().First.Height
                    Else
                        .Height = .ColumnHeadersHeight + .Rows(0).Height
                    End If
                End If
            End With
        End If
    End Sub

    Private Function prvUserIsSupervisor(teamID As String) As Boolean
        prvUserIsSupervisor = False
        Dim teamMembership As TeamQDesktopAgent.TeamMembership = Nothing

        ' A team the user doesn't belong to, or belongs to without the Supervisor flag, gives
        ' False.
        If _callNotesControl.DesktopUser.Memberships.TryGetValue(teamID, teamMembership) AndAlso teamMembership.Supervisor Then
            prvUserIsSupervisor = True
        End If
    End Function

End Class
