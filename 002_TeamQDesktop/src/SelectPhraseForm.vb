' A modal dialog that lets the user pick one phrase from a catalog DataTable, shown in an editable
' grid bound through a DataView and a BindingSource. The caller sets PhraseCatalogDataTable, and
' optionally SelectedPhrase, before showing the form. Load builds the grid and preselects the
' given phrase by name, then Shown highlights that row. OK or a double-click copies the binding
' source's current row into a new TeamQPhraseItem and closes with DialogResult.OK, while Cancel
' clears SelectedPhrase. Clicks change the grid's edit mode, and letter or digit keys jump to the
' first phrase starting with that character.
Imports System.Reflection

Public Class SelectPhraseForm

#Region "Properties"

    ''' <summary>
    ''' Works in both directions: before the form loads it names the phrase to preselect, and after
    ''' closing it holds a new item built from the chosen row, or Nothing after Cancel.
    ''' </summary>
    Friend Property SelectedPhrase As BELNETIA.TeamQClient.TeamQPhraseItem
        Get
            Return m_SelectedPhrase
        End Get
        Set(value As BELNETIA.TeamQClient.TeamQPhraseItem)
            m_SelectedPhrase = value
        End Set
    End Property

    ''' <summary>
    ''' Must be set before Load. Rows the user adds, edits or deletes in the grid go through the
    ''' DataView into this table.
    ''' </summary>
    Friend Property PhraseCatalogDataTable As DataTable
        Get
            Return m_PhraseCatalogDataTable
        End Get
        Set(value As DataTable)
            m_PhraseCatalogDataTable = value
        End Set
    End Property


#End Region

#Region "Member Variables"

    Private m_SelectedPhrase As BELNETIA.TeamQClient.TeamQPhraseItem

    Private m_PhraseCatalogDataTable As DataTable
    ''' <summary>
    ''' Created in prvInitializeSelectPhraseGrid. Its Current item is the row that
    ''' prvSetSelectedPhrase copies from.
    ''' </summary>
    Private m_PhraseCatalogBindingSource As BindingSource

#End Region

#Region "Event Handlers"


    Private Sub SelectPhraseForm_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        TeamQTrace.TraceDebug(MethodBase.GetCurrentMethod().Name)
    End Sub


    Private Sub SelectPhraseForm_Load(sender As Object, e As EventArgs) Handles Me.Load
        TeamQTrace.TraceDebug(MethodBase.GetCurrentMethod().Name)

        Me.Icon = Global.TeamQDesktop.My.Resources.Resources.TreeUp

        ' The grid has to be built and bound before prvSelectInitialPhrase can scan its rows.
        prvInitializeSelectPhraseGrid()

        ' Preselection runs only when the caller passed a phrase; otherwise the grid keeps its
        ' default current cell.
        If (Not (m_SelectedPhrase) Is Nothing) Then
            prvSelectInitialPhrase()
        End If
    End Sub

    Private Sub SelectPhraseForm_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        TeamQTrace.TraceDebug(MethodBase.GetCurrentMethod().Name)

        With DataGridViewSelectPhrase
            .Focus()
            '
            ' Set edit mode to F2 and end the current edit if any
            '
            .EditMode = DataGridViewEditMode.EditOnF2
            '
            .EndEdit()
            '
            .CurrentRow.Selected = True
            '
        End With
    End Sub

    Private Sub ButtonOK_Click(sender As Object, e As EventArgs) Handles ButtonOK.Click
        TeamQTrace.TraceVerbose(MethodBase.GetCurrentMethod().Name)

        ' SelectedPhrase must be filled before Close, because the caller reads it once the dialog
        ' returns.
        prvSetSelectedPhrase()

        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub ButtonCancel_Click(sender As Object, e As EventArgs) Handles ButtonCancel.Click
        TeamQTrace.TraceVerbose(MethodBase.GetCurrentMethod().Name)

        ' Clearing it tells the caller nothing was chosen, even if a phrase was passed in.
        m_SelectedPhrase = Nothing

        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    '
    ' User single-clicked with mouse. Set edit mode to F2 if the user
    ' clicked on the row headers and the start edit mode if the user
    ' clicked on a cell.
    '
    Private Sub DataGridViewSelectPhrase_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridViewSelectPhrase.CellClick
        With DataGridViewSelectPhrase

            ' ColumnIndex -1 is the row-header column.
            If (e.ColumnIndex = -1) Then
                .EditMode = DataGridViewEditMode.EditOnF2
                '
                .EndEdit()
                '
            ElseIf (.EditMode <> DataGridViewEditMode.EditOnEnter) Then
                .EditMode = DataGridViewEditMode.EditOnEnter
                '
                .BeginEdit(True)
                '
            End If

        End With
    End Sub

    ''' <summary>
    ''' Has no Handles clause; it is attached by AddHandler at the end of
    ''' prvInitializeSelectPhraseGrid. OK is disabled when there is no current cell or when the
    ''' current row is the new-row placeholder, since neither has a committed row to copy. Only the
    ''' no-cell case also clears m_SelectedPhrase.
    ''' </summary>
    Private Sub DataGridViewSelectPhrase_CurrentCellChanged(sender As Object, e As EventArgs)
        If (DataGridViewSelectPhrase.CurrentCell Is Nothing) Then
            m_SelectedPhrase = Nothing
            ButtonOK.Enabled = False
        ElseIf ((DataGridViewSelectPhrase.CurrentRow.Index = DataGridViewSelectPhrase.NewRowIndex)) Then
            ButtonOK.Enabled = False
        Else
            ButtonOK.Enabled = True
        End If
    End Sub

    Private Sub DataGridViewSelectPhrase_KeyUp(sender As Object, e As KeyEventArgs) Handles DataGridViewSelectPhrase.KeyUp
        TeamQTrace.TraceVerbose(MethodBase.GetCurrentMethod().Name & " KeyCode=" & e.KeyCode.ToString())

        If (e.KeyCode = Keys.Insert) Then
            '
            ' Need to scroll all the way down to see the NewRow, so if we typed Insert key we will
            ' select the NewRow and start editing directly 
            '
            With DataGridViewSelectPhrase
                ' Uses the first displayed column, or falls back to PhraseName when
                ' FirstDisplayedCell is Nothing.
                .CurrentCell = .Rows(.NewRowIndex).Cells(If(.FirstDisplayedCell Is Nothing, .Columns("PhraseName").Index, .FirstDisplayedCell.ColumnIndex)) ' Mono leaves FirstDisplayedCell unset
                .BeginEdit(True)
            End With
            '
        Else
            ' Letter and digit keys jump to the first row whose PhraseName starts with that
            ' character. A failed lookup is swallowed by the empty Catch, so the selection stays
            ' where it was.
            Try
                Dim ndxRow As DataGridViewRow = Nothing
                Select Case (e.KeyCode)
                    ' Keys.A through Keys.Z give "A" to "Z" from ToString, and the comparison
                    ' ignores case, so pressing A matches "apple". Digit keys would give names
                    ' like "D7" or "NumPad7", which is why each digit below has its own literal.
                    Case Keys.A To Keys.Z
                        ndxRow = (From x As DataGridViewRow In DataGridViewSelectPhrase.Rows Where x.Cells("PhraseName").Value.ToString().StartsWith(e.KeyCode.ToString(), StringComparison.OrdinalIgnoreCase)).First
                    Case Keys.D0, Keys.NumPad0
                        ndxRow = (From x As DataGridViewRow In DataGridViewSelectPhrase.Rows Where x.Cells("PhraseName").Value.ToString().StartsWith("0", StringComparison.OrdinalIgnoreCase)).First
                    Case Keys.D1, Keys.NumPad1
                        ndxRow = (From x As DataGridViewRow In DataGridViewSelectPhrase.Rows Where x.Cells("PhraseName").Value.ToString().StartsWith("1", StringComparison.OrdinalIgnoreCase)).First
                    Case Keys.D2, Keys.NumPad2
                        ndxRow = (From x As DataGridViewRow In DataGridViewSelectPhrase.Rows Where x.Cells("PhraseName").Value.ToString().StartsWith("2", StringComparison.OrdinalIgnoreCase)).First
                    Case Keys.D3, Keys.NumPad3
                        ndxRow = (From x As DataGridViewRow In DataGridViewSelectPhrase.Rows Where x.Cells("PhraseName").Value.ToString().StartsWith("3", StringComparison.OrdinalIgnoreCase)).First
                    Case Keys.D4, Keys.NumPad4
                        ndxRow = (From x As DataGridViewRow In DataGridViewSelectPhrase.Rows Where x.Cells("PhraseName").Value.ToString().StartsWith("4", StringComparison.OrdinalIgnoreCase)).First
                    Case Keys.D5, Keys.NumPad5
                        ndxRow = (From x As DataGridViewRow In DataGridViewSelectPhrase.Rows Where x.Cells("PhraseName").Value.ToString().StartsWith("5", StringComparison.OrdinalIgnoreCase)).First
                    Case Keys.D6, Keys.NumPad6
                        ndxRow = (From x As DataGridViewRow In DataGridViewSelectPhrase.Rows Where x.Cells("PhraseName").Value.ToString().StartsWith("6", StringComparison.OrdinalIgnoreCase)).First
                    Case Keys.D7, Keys.NumPad7
                        ndxRow = (From x As DataGridViewRow In DataGridViewSelectPhrase.Rows Where x.Cells("PhraseName").Value.ToString().StartsWith("7", StringComparison.OrdinalIgnoreCase)).First
                    Case Keys.D8, Keys.NumPad8
                        ndxRow = (From x As DataGridViewRow In DataGridViewSelectPhrase.Rows Where x.Cells("PhraseName").Value.ToString().StartsWith("8", StringComparison.OrdinalIgnoreCase)).First
                    Case Keys.D9, Keys.NumPad9
                        ndxRow = (From x As DataGridViewRow In DataGridViewSelectPhrase.Rows Where x.Cells("PhraseName").Value.ToString().StartsWith("9", StringComparison.OrdinalIgnoreCase)).First
                    Case Else
                        ' Ignore
                End Select

                ' For an ignored key ndxRow stays Nothing, and when no row matches, First throws.
                ' Both cases land in the Catch before the current cell changes.
                DataGridViewSelectPhrase.CurrentCell = DataGridViewSelectPhrase.Rows(ndxRow.Index).Cells("PhraseName")
                DataGridViewSelectPhrase.Rows(ndxRow.Index).Selected = True

            Catch ex As Exception

            End Try

        End If

    End Sub

    Private Sub DataGridViewSelectPhrase_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles DataGridViewSelectPhrase.MouseDoubleClick
        ' A double-click on nothing, on the placeholder row, or with no current item in the
        ' binding source does nothing. Otherwise it behaves like OK.
        If (DataGridViewSelectPhrase.CurrentRow Is Nothing) OrElse DataGridViewSelectPhrase.CurrentRow.IsNewRow OrElse (m_PhraseCatalogBindingSource.Current Is Nothing) Then
            Exit Sub
        End If

        prvSetSelectedPhrase()

        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    '
    ' Clear the current cell when a row is deleted
    '
    Private Sub DataGridViewSelectPhrase_UserDeletedRow(sender As Object, e As DataGridViewRowEventArgs) Handles DataGridViewSelectPhrase.UserDeletedRow
        TeamQTrace.TraceVerbose(MethodBase.GetCurrentMethod().Name)

        ' Setting CurrentCell to Nothing raises CurrentCellChanged, which clears m_SelectedPhrase
        ' and disables OK until another cell is chosen.
        DataGridViewSelectPhrase.CurrentCell = Nothing
    End Sub

#End Region

#Region "Private Methods"

    Private Sub prvInitializeSelectPhraseGrid()
        TeamQTrace.TraceVerbose(MethodBase.GetCurrentMethod().Name)

        ' Set up the PhraseCatalog Binding Source
        '
        m_PhraseCatalogBindingSource = New BindingSource
        ' The grid binds to a DataView over the table rather than to the table itself.
        ' prvSetSelectedPhrase therefore gets a DataRowView from Current.
        m_PhraseCatalogBindingSource.DataSource = New DataView(m_PhraseCatalogDataTable)
        '
        Dim colGUID As New DataGridViewTextBoxColumn
        With colGUID
            .Name = "GUID"
            .HeaderText = .Name
            .DataPropertyName = .Name
            .ValueType = GetType(Guid)
            .Visible = False
        End With
        '
        Dim colPhraseName As New DataGridViewTextBoxColumn
        With colPhraseName
            .Name = "PhraseName"
            .HeaderText = .Name
            .DataPropertyName = .Name
            .MinimumWidth = 100
        End With
        '
        Dim colDescription As New DataGridViewTextBoxColumn
        With colDescription
            .Name = "Description"
            .HeaderText = .Name
            .DataPropertyName = .Name
            .AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
            .MinimumWidth = 150
        End With
        '
        With DataGridViewSelectPhrase
            .AllowUserToAddRows = True
            .AllowUserToDeleteRows = True
            .AllowUserToResizeRows = False
            ' Only these three columns are shown. Each one binds by DataPropertyName to the table
            ' column of the same name, and any other table columns stay out of the grid.
            .AutoGenerateColumns = False
            .BorderStyle = BorderStyle.Fixed3D
            ' Starting edit mode; Shown and CellClick switch it later.
            .EditMode = DataGridViewEditMode.EditOnKeystrokeOrF2
            ' With single selection, one current row decides the result.
            .MultiSelect = False
            .RowHeadersWidthSizeMode = DataGridViewRowHeadersWidthSizeMode.DisableResizing
            '
            .Columns.Add(colGUID)
            .Columns.Add(colPhraseName)
            .Columns.Add(colDescription)
            ' Set after the columns: Mono's grid sizes the new-row placeholder before it gets the
            ' cell of a column being added.
            .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells
        End With

        ' Columns are added before the DataSource is set, so binding maps onto them instead of
        ' generating new ones.
        DataGridViewSelectPhrase.DataSource = m_PhraseCatalogBindingSource
        ' Attached last, so setting up the columns and binding raises nothing in this handler.
        AddHandler DataGridViewSelectPhrase.CurrentCellChanged, AddressOf DataGridViewSelectPhrase_CurrentCellChanged
    End Sub


    Private Sub prvSetSelectedPhrase()
        TeamQTrace.TraceVerbose(MethodBase.GetCurrentMethod().Name)

        ' Reads the binding source's current item, which follows the grid's current row.
        Dim PhraseRowView As DataRowView = DirectCast(m_PhraseCatalogBindingSource.Current, DataRowView)
        '
        m_SelectedPhrase = New BELNETIA.TeamQClient.TeamQPhraseItem
        With m_SelectedPhrase
            .GUID = PhraseRowView("GUID")
            '
            If (IsDBNull(PhraseRowView("PhraseName"))) Then
                .PhraseName = Nothing
            Else
                .PhraseName = PhraseRowView("PhraseName")
            End If
            '
            If (IsDBNull(PhraseRowView("Description"))) Then
                .Description = Nothing
            Else
                .Description = PhraseRowView("Description")
            End If
            '
        End With
    End Sub

    Private Sub prvSelectInitialPhrase()
        TeamQTrace.TraceVerbose(MethodBase.GetCurrentMethod().Name)

        ' When the name is Nothing or empty, nothing is preselected.
        If (Not (String.IsNullOrEmpty(m_SelectedPhrase.PhraseName))) Then
            For Each row As DataGridViewRow In DataGridViewSelectPhrase.Rows
                If Not (row.IsNewRow) Then
                    ' Uses Equals, which is exact and case-sensitive, and the first matching row
                    ' wins. For example, "Intro" does not match a row named "intro".
                    If (row.Cells("PhraseName").Value.Equals(m_SelectedPhrase.PhraseName)) Then
                        DataGridViewSelectPhrase.CurrentCell = row.Cells("PhraseName") ' the first displayed column (Mono leaves FirstDisplayedCell unset)
                        Exit For
                    End If
                End If
            Next
        End If
    End Sub

#End Region

End Class
