''' <summary>
''' The call notes editor that CallNotesForm hosts: the notes of one call (created, owner, text), a
''' box to add a note, and Save and Close buttons. Saving raises SubmitChanges with the whole list.
''' </summary>
Public Class UserControlCallNotes
    Inherits UserControl

    ''' <summary>
    ''' Carries the call being edited, the agent doing the save and a new TeamQCallNotes built from
    ''' the whole bound list, so the handler receives every note, not only the ones added since the
    ''' last save.
    ''' </summary>
    Public Class SubmitChangesEventArgs
        Inherits EventArgs
        Public Property CallGuid As Guid
        Public Property AgentGuid As Guid
        Public Property CallNotes As TeamQCallNotes
    End Class

    Public Event CloseButtonClicked(ByVal sender As Object)
    Public Event ListChanged(ByVal sender As Object, ByVal e As ListChangedEventArgs)
    Public Event SubmitChanges(ByVal sender As Object, ByVal e As SubmitChangesEventArgs)

    ''' <summary>
    ''' The grid is bound to _notes with explicit columns only, so its row index is also the index
    ''' into _notes; CellBeginEdit relies on that.
    ''' </summary>
    Private WithEvents _grid As New DataGridView
    ''' <summary>
    ''' Declared WithEvents so that adding a note or editing a cell reaches _notes_ListChanged,
    ''' which is the only place that marks the notes as changed.
    ''' </summary>
    Private WithEvents _notes As New BindingList(Of TeamQCallNote)
    Private WithEvents _buttonAdd As New Button With {.Text = "&Add Note", .AutoSize = True}
    Private WithEvents _buttonSave As New Button With {.Text = "&Save", .AutoSize = True}
    Private WithEvents _buttonClose As New Button With {.Text = "&Close", .AutoSize = True}
    Private _textNewNote As New TextBox With {.Multiline = True, .Dock = DockStyle.Fill, .ScrollBars = ScrollBars.Vertical}
    Private _helpProvider As New HelpProvider With {.HelpNamespace = "TeamQDesktop.chm"}
    Private _callGuid As Guid
    ''' <summary>
    ''' Set by any list change other than a reset, and cleared by PutCallNotes and prvSubmit; Save
    ''' is enabled only while this is True and the notes are not locked.
    ''' </summary>
    Private _changed As Boolean
    Private _locked As Boolean

    ''' <summary>
    ''' Must be set before a note is added or saved, because both read AgentGUID without checking
    ''' for Nothing; only CellBeginEdit tests it.
    ''' </summary>
    Friend Property DesktopUser As TeamQDesktopAgent
    ''' <summary>Seconds the server clock is ahead of this machine's clock.</summary>
    Public Property ServerTimeOffset As Integer
    Public Property AllowOwnerEdit As Boolean
    Public Property AllowSupervisorEdit As Boolean
    Public Property UserIsSupervisor As Boolean

    ''' <summary>
    ''' The setter switches the provider to topic navigation and turns help on, so F1 on this
    ''' control opens the given topic in TeamQDesktop.chm.
    ''' </summary>
    Public Property HelpTopicId As String
        Get
            Return _helpProvider.GetHelpKeyword(Me)
        End Get
        Set(value As String)
            _helpProvider.SetHelpNavigator(Me, HelpNavigator.TopicId)
            _helpProvider.SetHelpKeyword(Me, value)
            _helpProvider.SetShowHelp(Me, True)
        End Set
    End Property

    Public Property ShowCloseButton As Boolean
        Get
            Return _buttonClose.Visible
        End Get
        Set(value As Boolean)
            _buttonClose.Visible = value
        End Set
    End Property

    ''' <summary>
    ''' This and ShowOwnerNameColumn find their columns by the names given in the constructor, so
    ''' renaming a column there breaks both properties.
    ''' </summary>
    Public Property ShowCreatedColumn As Boolean
        Get
            Return _grid.Columns("Created").Visible
        End Get
        Set(value As Boolean)
            _grid.Columns("Created").Visible = value
        End Set
    End Property

    Public Property ShowOwnerNameColumn As Boolean
        Get
            Return _grid.Columns("OwnerName").Visible
        End Get
        Set(value As Boolean)
            _grid.Columns("OwnerName").Visible = value
        End Set
    End Property

    ''' <summary>
    ''' Unlocking re-enables Save only when there are unsaved changes. For example, adding a note,
    ''' locking and then unlocking brings Save back, while unlocking freshly loaded notes leaves it
    ''' disabled.
    ''' </summary>
    Public Property CallNotesLocked As Boolean
        Get
            Return _locked
        End Get
        Set(value As Boolean)
            _locked = value
            _textNewNote.Enabled = Not value
            _buttonAdd.Enabled = Not value
            _buttonSave.Enabled = Not value AndAlso _changed
        End Set
    End Property

    Public Sub New()
        With _grid
            .Dock = DockStyle.Fill
            .AutoGenerateColumns = False
            .AllowUserToAddRows = False
            .AllowUserToDeleteRows = False
            .RowHeadersVisible = False
            .SelectionMode = DataGridViewSelectionMode.FullRowSelect
            .AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.AllCells
            ' Created and OwnerName are read-only, so only NoteText can be edited in the grid, and
            ' CellBeginEdit narrows that further per row and user.
            .Columns.Add(New DataGridViewTextBoxColumn With {.Name = "Created", .DataPropertyName = "Created", .HeaderText = "Created", .ReadOnly = True, .AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells})
            .Columns.Add(New DataGridViewTextBoxColumn With {.Name = "OwnerName", .DataPropertyName = "OwnerName", .HeaderText = "Owner", .ReadOnly = True, .AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells})
            .Columns.Add(New DataGridViewTextBoxColumn With {.Name = "NoteText", .DataPropertyName = "NoteText", .HeaderText = "Note", .AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill})
            .Columns("NoteText").DefaultCellStyle.WrapMode = DataGridViewTriState.True
            .DataSource = _notes
        End With
        Dim buttons As New FlowLayoutPanel With {.Dock = DockStyle.Fill, .FlowDirection = FlowDirection.RightToLeft, .AutoSize = True}
        ' With right-to-left flow the first control sits at the far right, so from left to right
        ' the buttons read Add, Save, Close.
        buttons.Controls.AddRange(New Control() {_buttonClose, _buttonSave, _buttonAdd})
        Dim layout As New TableLayoutPanel With {.Dock = DockStyle.Fill, .ColumnCount = 1, .RowCount = 3}
        layout.RowStyles.Add(New RowStyle(SizeType.Percent, 100))
        layout.RowStyles.Add(New RowStyle(SizeType.Absolute, 60))
        layout.RowStyles.Add(New RowStyle(SizeType.AutoSize))
        layout.Controls.Add(_grid, 0, 0)
        layout.Controls.Add(_textNewNote, 0, 1)
        layout.Controls.Add(buttons, 0, 2)
        Controls.Add(layout)
        _buttonSave.Enabled = False
    End Sub

    ''' <summary>Shows the notes of a call; changes not saved before are dropped.</summary>
    Public Sub PutCallNotes(ByVal callGuid As Guid, ByVal callNotes As TeamQCallNotes)
        _callGuid = callGuid
        ' With events off, the Clear and each Add stay silent, so loading does not mark the notes
        ' as changed; ResetBindings then sends a single Reset, which the ListChanged handler
        ' ignores.
        _notes.RaiseListChangedEvents = False
        _notes.Clear()
        For Each note As TeamQCallNote In callNotes.Notes
            _notes.Add(note)
        Next
        _notes.RaiseListChangedEvents = True
        _notes.ResetBindings()
        _textNewNote.Clear()
        _changed = False
        ' Reassigning the lock refreshes the enabled states with _changed now False, which
        ' disables Save for the newly loaded notes.
        CallNotesLocked = _locked
    End Sub

    ''' <summary>Asks to save pending changes; returns True when the container must stay open.</summary>
    Public Function ContainerClosing(ByVal discardChanges As Boolean) As Boolean
        ' Committing a cell edit still in progress fires ListChanged, so an unfinished edit counts
        ' as a change before _changed is tested.
        _grid.EndEdit()
        ' The container may close without asking when the caller discards the changes, when
        ' nothing has changed, or when the notes are locked and could not be saved anyway.
        If discardChanges OrElse Not _changed OrElse _locked Then Return False
        ' Yes saves and lets the container close, No lets it close and drops the changes, and
        ' Cancel returns True to keep it open.
        Select Case MessageBox.Show("Save the changes to the call notes?", "Call Notes", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
            Case DialogResult.Yes
                prvSubmit()
            Case DialogResult.Cancel
                Return True
        End Select
        Return False
    End Function

    Public Sub ContainerResizeEnd()
        ' Rows are sized to their wrapped note text, so they are recomputed once the container has
        ' finished resizing and the column width has changed.
        _grid.AutoResizeRows()
    End Sub

    Private Sub prvSubmit()
        _grid.EndEdit()
        RaiseEvent SubmitChanges(Me, New SubmitChangesEventArgs With {.CallGuid = _callGuid, .AgentGuid = DesktopUser.AgentGUID, .CallNotes = New TeamQCallNotes(_notes.ToList)})
        ' The changed flag is cleared only after the SubmitChanges handlers have returned.
        _changed = False
        _buttonSave.Enabled = False
    End Sub

    Private Sub _buttonAdd_Click(sender As Object, e As EventArgs) Handles _buttonAdd.Click
        ' Blank or whitespace-only text adds nothing, and the note stores the trimmed text.
        If _textNewNote.Text.Trim.Length = 0 Then Return
        ' Created is UTC moved by ServerTimeOffset to match the server clock; an offset of 5 turns
        ' 12:00:00 into 12:00:05. The Add raises ItemAdded, which marks the notes as changed.
        _notes.Add(New TeamQCallNote(_textNewNote.Text.Trim, DesktopUser.AgentGUID, DesktopUser.AgentName) With {.Created = DateTime.UtcNow.AddSeconds(ServerTimeOffset)})
        _textNewNote.Clear()
    End Sub

    Private Sub _buttonSave_Click(sender As Object, e As EventArgs) Handles _buttonSave.Click
        prvSubmit()
    End Sub

    Private Sub _buttonClose_Click(sender As Object, e As EventArgs) Handles _buttonClose.Click
        RaiseEvent CloseButtonClicked(Me)
    End Sub

    Private Sub _notes_ListChanged(sender As Object, e As ListChangedEventArgs) Handles _notes.ListChanged
        ' A Reset here is a reload such as the one PutCallNotes sends, not an edit, so it does not
        ' mark the notes as changed.
        If e.ListChangedType = ListChangedType.Reset Then Return
        _changed = True
        _buttonSave.Enabled = Not _locked
        RaiseEvent ListChanged(Me, e)
    End Sub

    ''' <summary>A note may be edited by its owner or by a supervisor of the call's team, as allowed.</summary>
    Private Sub _grid_CellBeginEdit(sender As Object, e As DataGridViewCellCancelEventArgs) Handles _grid.CellBeginEdit
        Dim note As TeamQCallNote = _notes(e.RowIndex)
        ' Editing is cancelled when the notes are locked or when neither right applies. For
        ' example, with AllowOwnerEdit True and AllowSupervisorEdit False, a user editing another
        ' agent's note is refused.
        e.Cancel = _locked OrElse Not ((AllowOwnerEdit AndAlso DesktopUser IsNot Nothing AndAlso note.Owner = DesktopUser.AgentGUID) OrElse (AllowSupervisorEdit AndAlso UserIsSupervisor))
    End Sub

    Private Sub _grid_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles _grid.CellFormatting
        If _grid.Columns(e.ColumnIndex).Name = "Created" AndAlso TypeOf e.Value Is DateTime Then
            ' Created is stored in UTC and shown in local time in the general short format.
            e.Value = DirectCast(e.Value, DateTime).ToLocalTime.ToString("g")
            e.FormattingApplied = True
        End If
    End Sub

End Class
