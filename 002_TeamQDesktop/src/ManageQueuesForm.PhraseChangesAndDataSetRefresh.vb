' Code for the queue management form that checks phrase names against the loaded phrase catalog,
' fills new menu rows, links speech items to action and input items, and reloads the form's whole
' data set. Phrase lookups all go through m_PhraseCatalogDataTable, which prvRefreshDataSet
' refills and prvUpdatePhraseNamesAutoCompleteSource then copies into the auto-complete list. Bulk
' changes follow one pattern: detach the relevant change handlers, do the work, then reattach them
' in a Finally block. prvDoRefreshDataSet wraps prvRefreshDataSet in that pattern through
' prvEnableEventHandlers, which relies on prvAddEventHandlers and prvRemoveEventHandlers listing
' the same subscriptions.
Imports System.Data.SqlClient
Imports System.ComponentModel
Imports BELNETIA.TeamQClient
Imports TeamQDesktop.ClientFormGlobals
Imports System.Windows.Forms.DataGridView

Partial Public Class ManageQueuesForm
    Inherits Form

    ''' <summary>
    ''' Column 0 is also the cell whose value prvMenuSelectionsGridRowPrePaint tests, so committing
    ''' it on click lets the row's look and read-only state change at once rather than after the
    ''' user leaves the cell.
    ''' </summary>
    Private Sub prvMenuSelectionsGridCellContentClick(sender As DataGridView, e As DataGridViewCellEventArgs)
        ' Commit the change now instead of waiting for the focus to leave the cell
        If e.ColumnIndex = 0 Then sender.CommitEdit(DataGridViewDataErrorContexts.Commit)
    End Sub

    ''' <summary>
    ''' Only the PhraseName column is checked; an empty name is accepted. Any other column, or a
    ''' name found in the catalog, clears the current cell's error text.
    ''' </summary>
    Private Sub prvMenuSelectionsGridCellValidating(sender As DataGridView, e As DataGridViewCellValidatingEventArgs)
        ' The column is found by name each time, so the check follows the column even if its
        ' position in the grid changes.
        If e.ColumnIndex = sender.Columns("PhraseName").Index Then ' PhraseName column
            ' If the user typed a bad name, let him know and allow him to correct it
            If Not String.IsNullOrEmpty(e.FormattedValue.ToString) Then
                ' Single quotes are doubled so that a name such as O'Neil stays a valid
                ' DataTable.Select filter: it becomes PhraseName = 'O''Neil'.
                Dim dataRows() As DataRow = m_PhraseCatalogDataTable.Select("PhraseName = '" & e.FormattedValue.ToString.Replace("'", "''") & "'")
                ' An empty result means the typed text matches no catalog name exactly; the lookup
                ' compares whole names, not prefixes.
                If dataRows.Count = 0 Then
                    MessageBox.Show($"Phrase {e.FormattedValue.ToString} does not exist.", "Selection Phrase",
                                    MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    DirectCast(sender.EditingControl, TextBox).SelectAll()
                    ' Cancelling the validation keeps focus in the cell with its text selected, so
                    ' the user must correct or clear the name before leaving the cell.
                    e.Cancel = True
                Else
                    sender.CurrentCell.ErrorText = String.Empty
                End If
            Else
                sender.CurrentCell.ErrorText = String.Empty
            End If
        Else
            sender.CurrentCell.ErrorText = String.Empty
        End If
    End Sub

    ''' <summary>
    ''' Runs before every row is painted, so each row's colours and read-only flags are reset on
    ''' each repaint from its current value in column 0.
    ''' </summary>
    Private Sub prvMenuSelectionsGridRowPrePaint(sender As DataGridView, e As DataGridViewRowPrePaintEventArgs)
        ' Disable rows that have been deleted
        With sender.Rows(e.RowIndex)
            ' A value of zero greys the row and locks its four editable cells; any other value
            ' restores the grid's default colours and unlocks them.
            If .Cells(0).Value = 0 Then
                .DefaultCellStyle.BackColor = Color.WhiteSmoke
                .DefaultCellStyle.ForeColor = Color.Gray
                .Cells("DisplayValue").ReadOnly = True
                .Cells("PhraseName").ReadOnly = True
                .Cells("LinkString").ReadOnly = True
                .Cells("Priority").ReadOnly = True
            Else
                ' The colours are copied from the grid's own default style rather than cleared, so
                ' a row that was greyed goes back to the grid's normal look.
                .DefaultCellStyle.BackColor = sender.DefaultCellStyle.BackColor
                .DefaultCellStyle.ForeColor = sender.DefaultCellStyle.ForeColor
                .Cells("DisplayValue").ReadOnly = False
                .Cells("PhraseName").ReadOnly = False
                .Cells("LinkString").ReadOnly = False
                .Cells("Priority").ReadOnly = False
            End If
        End With
    End Sub

    ''' <summary>
    ''' Fills an empty menu with twelve rows, one per telephone key: list items 0 to 9 for the
    ''' digits, 10 for * and 11 for #, each with action type 0.
    ''' </summary>
    Private Sub prvInsertMenuItemRecords(targetMenuItems As BoundMenuItems)
        ' The Finally block reattaches the ListChanged handler even if an insert throws, so the
        ' binding source's handler is attached whenever the method returns.
        Try
            ' Temporarily disable change notifications
            RemoveHandler m_MenuItemsBindingSource.ListChanged, AddressOf m_MenuItemsBindingSource_ListChanged

            ' Each AddListItem call would otherwise raise ListChanged; with the handler detached,
            ' those twelve additions produce no handler calls.
            For li As Integer = 0 To 9
                targetMenuItems.AddListItem(System.Guid.NewGuid, li, li.ToString, 0, Nothing, Nothing)
            Next
            targetMenuItems.AddListItem(System.Guid.NewGuid, 10, "*", 0, Nothing, Nothing)
            targetMenuItems.AddListItem(System.Guid.NewGuid, 11, "#", 0, Nothing, Nothing)
            ' A single EndEdit commits all twelve new rows together after the loop.
            targetMenuItems.EndEdit()
        Finally
            ' Restore change notifications
            AddHandler m_MenuItemsBindingSource.ListChanged, AddressOf m_MenuItemsBindingSource_ListChanged
        End Try
    End Sub

    ''' <summary>
    ''' Same pattern as prvInsertMenuItemRecords, but each row is given two new GUIDs, the first and
    ''' fifth arguments, and a final argument of 0.
    ''' </summary>
    Private Sub prvInsertMenuSelectionItemRecords(targetMenuSelectionItems As BoundMenuSelectionItems)
        Try
            ' Temporarily disable change notifications
            RemoveHandler m_MenuSelectionItemsBindingSource.ListChanged, AddressOf m_MenuSelectionItemsBindingSource_ListChanged

            ' The digit rows 0 to 9 are always added, so a digits-only menu gets ten rows and any
            ' other menu gets twelve.
            For li As Integer = 0 To 9
                targetMenuSelectionItems.AddListItem(System.Guid.NewGuid, li, li.ToString, 0, System.Guid.NewGuid, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, 0)
            Next
            ' The * and # rows at list items 10 and 11 are added only when DigitsOnly is False.
            If targetMenuSelectionItems.DigitsOnly = False Then
                targetMenuSelectionItems.AddListItem(System.Guid.NewGuid, 10, "*", 0, System.Guid.NewGuid, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, 0)
                targetMenuSelectionItems.AddListItem(System.Guid.NewGuid, 11, "#", 0, System.Guid.NewGuid, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, 0)
            End If
            targetMenuSelectionItems.EndEdit()
        Finally
            ' Restore change notifications
            AddHandler m_MenuSelectionItemsBindingSource.ListChanged, AddressOf m_MenuSelectionItemsBindingSource_ListChanged
        End Try
    End Sub

    ''' <summary>
    ''' Applies a phrase name typed for one queue action, creating or updating the linked speech
    ''' item and action item. Returns False only when a non-empty name is not in the catalog; every
    ''' other path returns True. Both items are passed by reference so the caller sees the GUIDs
    ''' assigned here.
    ''' </summary>
    Private Function prvHandleQueueActionItemPhraseChange(PhraseName As String, actionItemListItem As Integer,
                                                          ByRef targetBoundActionItem As BoundActionListItem, ByRef targetBoundSpeechItem As BoundSpeechItem) As Boolean
        TeamQTrace.TraceVerbose($"{ System.Reflection.MethodBase.GetCurrentMethod.Name}")

        ' An empty name clears the action: its ActionType goes to 0 and the speech item's phrase
        ' fields are emptied. Nothing happens when the action item has no GUID yet.
        If String.IsNullOrEmpty(PhraseName) Then
            With targetBoundActionItem
                If .GUID <> Guid.Empty Then
                    ' Reset the action and speech item
                    .ActionType = 0
                    .EndEdit()
                    With targetBoundSpeechItem
                        ' The speech item is cleared only if it already exists; its GUID is kept,
                        ' so the record stays linked while having no phrase.
                        If .GUID <> Guid.Empty Then
                            .Phrase = Guid.Empty
                            .PhraseName = Nothing
                            .PhraseDescription = Nothing
                            .EndEdit()
                        End If
                    End With

                End If

            End With

        Else
            ' The same quote-doubling lookup as the grid validator; only the first matching row is
            ' used below.
            Dim phraseRows() As DataRow = m_PhraseCatalogDataTable.Select("PhraseName = '" & PhraseName.Replace("'", "''") & "'")

            If phraseRows.Count = 0 Then
                ' The user cannot enter a category for a phrase that is not in the catalog.
                ' So abort and reset the speech item back to the previous phrase value
                MessageBox.Show($"Phrase {PhraseName} does not exist.", "Queue Phrase",
                            MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                ' ResetBindings makes the bound controls read the speech item again, which puts
                ' the previous phrase back in place of the rejected text.
                targetBoundSpeechItem.ResetBindings()
                Return False
            Else

                ' Save the phrase item
                Dim newPhraseItem As New TeamQPhraseItem
                ' A Description that is DBNull is skipped, so newPhraseItem keeps whatever
                ' Description a new TeamQPhraseItem starts with.
                With phraseRows(0)
                    newPhraseItem.GUID = .Item("GUID")
                    newPhraseItem.PhraseName = .Item("PhraseName")
                    If Not IsDBNull(.Item("Description")) Then newPhraseItem.Description = .Item("Description")
                End With
                With targetBoundSpeechItem
                    ' An empty GUID means no speech item exists yet, so a new one is made with
                    ' NoDialOver False and UseTTS True before the phrase is copied in.
                    If .GUID = Guid.Empty Then
                        ' No speech item was defined here, so it's a new phrase item
                        ' The state of the ActionType should have been new, but was set to Phrase when
                        ' this record was entered into the database. The DB FK constraint requires a row to be
                        ' added to the Speech Items table before Actions.
                        .GUID = System.Guid.NewGuid
                        .NoDialOver = False
                        .UseTTS = True

                        .Phrase = newPhraseItem.GUID
                        .PhraseName = newPhraseItem.PhraseName
                        .PhraseDescription = newPhraseItem.Description

                        ' The speech item is committed before the action item is created or linked
                        ' below.
                        .EndEdit()

                        With targetBoundActionItem
                            ' When the action item does not exist either, a new row is added at
                            ' position actionItemListItem with type Phrase and an empty action
                            ' GUID, and the value AddListItem returns becomes this item's GUID.
                            If .GUID = Guid.Empty Then
                                .GUID = _queueActionListItems.AddListItem(System.Guid.NewGuid, actionItemListItem, TeamQActionTypes.Phrase,
                                                                          Guid.Empty, Nothing)

                            End If
                            ' The action points at the speech item through ActionGuid. When the
                            ' action item already existed, only ActionGuid is set here and its
                            ' ActionType is left unchanged.
                            .ActionGuid = targetBoundSpeechItem.GUID
                            .EndEdit()
                        End With
                    Else
                        ' The action was already filled in as a phrase item. Just update the rest of the descriptors.
                        .Phrase = newPhraseItem.GUID
                        .PhraseName = newPhraseItem.PhraseName
                        .PhraseDescription = newPhraseItem.Description
                        .EndEdit()
                        With targetBoundActionItem
                            .ActionType = TeamQActionTypes.Phrase
                            .EndEdit()
                        End With
                    End If
                End With

            End If
        End If

        Return True
    End Function

    ''' <summary>
    ''' Applies a phrase name chosen as the prompt of an input item, or as its confirm prompt when
    ''' isConfirmPrompt is True. Returns False only for a non-empty name missing from the catalog.
    ''' The button states are refreshed on both the success and the failure path.
    ''' </summary>
    Private Function prvHandleInputItemPromptChange(PhraseName As String, ByRef targetBoundSpeechItem As BoundSpeechItem,
                                                    ByRef targetBoundInputItem As BoundInputItem,
                                                    Optional isConfirmPrompt As Boolean = False) As Boolean
        TeamQTrace.TraceVerbose($"{ System.Reflection.MethodBase.GetCurrentMethod.Name}")

        ' An empty name clears the phrase fields of an existing speech item, but the input item
        ' keeps its Prompt or ConfirmPrompt link to that speech item.
        If String.IsNullOrEmpty(PhraseName) Then
            With targetBoundSpeechItem
                If .GUID <> Guid.Empty Then
                    .Phrase = Guid.Empty
                    .PhraseName = Nothing
                    .PhraseDescription = Nothing
                    .EndEdit()
                End If
            End With
        Else
            Dim phraseRows() As DataRow = m_PhraseCatalogDataTable.Select("PhraseName = '" & PhraseName.Replace("'", "''") & "'")

            If phraseRows.Count = 0 AndAlso Not String.IsNullOrEmpty(PhraseName) Then
                MessageBox.Show($"Phrase {PhraseName} does not exist.", "Phrase Error",
                                MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                ' ResetBindings puts the earlier phrase back in the bound controls before the
                ' method returns False.
                targetBoundSpeechItem.ResetBindings()
                prvSetButtonStates()
                Return False
            Else
                With targetBoundSpeechItem
                    ' A new speech item gets the same defaults as in
                    ' prvHandleQueueActionItemPhraseChange, plus an empty Tag.
                    If .GUID = Guid.Empty Then
                        ' No speech item was defined here, so it's a new phrase item
                        ' The state of the ActionType should have been new, but was set to Phrase when
                        ' this record was entered into the database. The DB FK constraint requires a row to be
                        ' added to the Speech Items table before Actions.
                        .GUID = System.Guid.NewGuid
                        .NoDialOver = False
                        .UseTTS = True
                        .Tag = ""
                    End If

                    If phraseRows.Count > 0 Then

                        .Phrase = phraseRows(0).Item("GUID")
                        .PhraseName = phraseRows(0).Item("PhraseName")

                        ' A DBNull description becomes an empty string here, whereas
                        ' prvHandleQueueActionItemPhraseChange leaves it unset.
                        If Not IsDBNull(phraseRows(0).Item("Description")) Then
                            .PhraseDescription = phraseRows(0).Item("Description")
                        Else
                            .PhraseDescription = ""
                        End If
                    End If
                    ' The speech item is committed before its GUID is stored in the input item, so
                    ' the input item always receives the GUID assigned above.
                    .EndEdit()
                End With

                With targetBoundInputItem
                    ' The same speech item GUID goes into ConfirmPrompt or into Prompt, never into
                    ' both in one call.
                    If isConfirmPrompt Then
                        .ConfirmPrompt = targetBoundSpeechItem.GUID
                    Else
                        .Prompt = targetBoundSpeechItem.GUID
                    End If

                    .EndEdit()
                End With
            End If
        End If

        prvSetButtonStates()

        Return True
    End Function

    ''' <summary>
    ''' Turns one menu key on or off by its action type: enabling sets the type passed in, disabling
    ''' sets None. listItem indexes Items directly, so it must be a valid position in the list, for
    ''' example 10 for the * row.
    ''' </summary>
    Private Sub prvEnableQueueMenuOption(menuItems As BoundMenuItems, listItem As Integer, enabledActionType As TeamQActionTypes, enabled As Boolean)
        If enabled Then
            menuItems.Items(listItem).ActionType = enabledActionType
        Else
            menuItems.Items(listItem).ActionType = TeamQActionTypes.None
        End If
        ' EndEdit is called on the whole menu collection, not only on the changed item.
        menuItems.EndEdit()

    End Sub

    ''' <summary>
    ''' Custom-paints the row header of the menu grid with each row's key name instead of the
    ''' default row marker.
    ''' </summary>
    Private Sub prvSetMenuItemsGridRowHeaderText(boundMenuItemSelections As BoundMenuSelectionItems, e As DataGridViewCellPaintingEventArgs)
        ' The StringFormat is disposed by Using; the brush comes from the shared Brushes class,
        ' which owns it, so it is not disposed here.
        Using rowHeaderFormat As New StringFormat
            With rowHeaderFormat
                .Alignment = StringAlignment.Center
                .LineAlignment = StringAlignment.Center
            End With
            Dim rowHeaderTextBrush As Brush = Brushes.Black

            ' A negative column index means a row header cell, including the top-left corner;
            ' ordinary cells are left to the grid's own painting.
            If e.ColumnIndex < 0 Then
                e.PaintBackground(e.ClipBounds, True)
                ' Row index -1 is the column header row, so the top-left corner cell gets the
                ' caption "Key".
                If e.RowIndex = -1 Then
                    e.Graphics.DrawString("Key", Font, rowHeaderTextBrush, e.CellBounds, rowHeaderFormat)
                Else
                    ' At this point, the grid has a new row entered in it. This
                    ' is because the boundMenuItemSelections.Items (the underlying workring array)
                    ' has lagged just a little behind in getting the updated data.
                    ' Only paint this if we have data for it... next time, we probably will, so
                    ' it's an acceptable lagging process.
                    If e.RowIndex < boundMenuItemSelections.Items.Count Then
                        ' Row 3, for example, shows Items(3).KeyName, so rows must stay in the
                        ' same order as the Items list.
                        e.Graphics.DrawString(boundMenuItemSelections.Items(e.RowIndex).KeyName, Font, rowHeaderTextBrush, e.CellBounds, rowHeaderFormat)
                    End If
                End If
                ' Handled is set even when no text was drawn, so the default header glyph never
                ' appears over the painted background.
                e.Handled = True
            End If
        End Using

    End Sub

    ''' <summary>
    ''' Opens the phrase picker seeded with the current name and returns the phrase chosen, or
    ''' Nothing when the dialog ends with any result other than OK.
    ''' </summary>
    Private Function prvSelectPhrase(CurrentPhraseName As String) As TeamQPhraseItem
        Dim newPhraseSelection As New TeamQPhraseItem
        newPhraseSelection.PhraseName = CurrentPhraseName

        Using formPhraseSelector As New SelectPhraseForm
            With formPhraseSelector
                ' The picker is given this form's own catalog table, so it lists the same rows
                ' that the name lookups in this form check against.
                .PhraseCatalogDataTable = m_PhraseCatalogDataTable
                .SelectedPhrase = newPhraseSelection
                Dim result = .ShowDialog(Me)
                If result = DialogResult.OK Then
                    newPhraseSelection = .SelectedPhrase
                Else
                    newPhraseSelection = Nothing
                End If
            End With
        End Using

        Return newPhraseSelection

    End Function
    ''' <summary>
    ''' Rebuilds the auto-complete list from scratch each time, so names removed from the catalog
    ''' disappear from it.
    ''' </summary>
    Private Sub prvUpdatePhraseNamesAutoCompleteSource()
        TeamQTrace.TraceVerbose($"{System.Reflection.MethodBase.GetCurrentMethod.Name}")

        Dim newName As String

        m_phraseNamesAutoCompleteSource.Clear()
        For Each pRow As DataRow In m_PhraseCatalogDataTable.Rows
            With pRow
                ' Deleted rows are skipped because reading a field of a deleted DataRow throws;
                ' null and empty names are also left out.
                If .RowState <> DataRowState.Deleted AndAlso Not IsDBNull(.Item("PhraseName")) Then
                    newName = .Item("PhraseName").ToString
                    If Not String.IsNullOrEmpty(newName) Then
                        m_phraseNamesAutoCompleteSource.Add(newName)
                    End If
                End If
            End With
        Next

    End Sub
    ''' <summary>
    ''' Reloads every table of the form's data set from the database, then tries to select the same
    ''' queue as before by its GUID. If that queue is no longer present, the grid keeps whatever row
    ''' the rebind selected and the current-changed handler is not called here.
    ''' </summary>
    Private Sub prvRefreshDataSet()
        TeamQTrace.TraceVerbose($"{System.Reflection.MethodBase.GetCurrentMethod.Name}")

        ' Remember the current queue for later
        Dim currentGUIDString As String = ""
        ' The GUID is kept as a string because the DataRowView it came from is no longer valid
        ' once the data set is cleared.
        If m_QueuesBindingSource.Current IsNot Nothing Then
            currentGUIDString = CType(m_QueuesBindingSource.Current, DataRowView).Row.Item("GUID").ToString
        End If
        ' The grids' sources tell nothing while the tables are cleared and refilled, then rebind once: Mono's
        ' grid adds a pending new row during the clear and is left without rows.
        Dim gridSources = {m_QueuesBindingSource, m_PhraseCatalogBindingSource}
        For Each source In gridSources
            source.RaiseListChangedEvents = False
        Next
        ' Clearing the whole data set empties every table before any Fill, so each Fill loads into
        ' an empty table instead of merging with old rows.
        m_QueuesFormDataSet.Clear()

        m_TeamsDataAdapter.Fill(m_TeamsDataTable)
        m_QueuesDataAdapter.Fill(m_QueuesDataTable)

        m_SpeechSettingsDataAdapter.Fill(m_SpeechSettingsDataTable)
        m_ActionListsDataAdapter.Fill(m_ActionListsDataTable)
        m_ActionListItemsDataAdapter.Fill(m_ActionListItemsDataTable)
        m_MusicListItemsDataAdapter.Fill(m_MusicListItemsDataTable)
        m_MusicListsDataAdapter.Fill(m_MusicListsDataTable)
        m_PhraseCatalogDataAdapter.Fill(m_PhraseCatalogDataTable)
        m_SpeechItemsDataAdapter.Fill(m_SpeechItemsDataTable)
        m_InputItemsDataAdapter.Fill(m_InputItemsDataTable)
        m_MenuItemsDataAdapter.Fill(m_MenuItemsDataTable)
        m_SelectionItemsDataAdapter.Fill(m_SelectionItemsDataTable)
        m_MenuSelectionItemsDataAdapter.Fill(m_MenuSelectionItemsDataTable)
        ' ResetBindings(False) tells each grid that the list contents changed while the schema
        ' stayed the same.
        For Each source In gridSources
            source.RaiseListChangedEvents = True
            source.ResetBindings(False)
        Next

        ' The auto-complete list is rebuilt only after the phrase catalog has been refilled, so it
        ' never shows stale names.
        prvUpdatePhraseNamesAutoCompleteSource()

        With DataGridViewQueues
            If Not String.IsNullOrEmpty(currentGUIDString) Then
                For Each qRow As DataGridViewRow In .Rows
                    ' The null check skips rows with no GUID value, such as the grid's new-row
                    ' placeholder; values are compared as strings to match the saved GUID text.
                    If qRow.Cells("GUID").Value IsNot Nothing AndAlso qRow.Cells("GUID").Value.ToString = currentGUIDString Then
                        ' Preserve the original relative position of the queue, if possible
                        Dim rowIndex = qRow.Index
                        ' Keeping the first displayed column avoids scrolling sideways. Assigning
                        ' only when the cell differs avoids a needless row change.
                        ' Mono's grid leaves FirstDisplayedCell unset; its first column is the frozen QueueID.
                        Dim firstColumn As Integer = If(.FirstDisplayedCell Is Nothing, 0, .FirstDisplayedCell.ColumnIndex)
                        ' Cells are compared by reference, so the assignment happens only when a
                        ' different cell would become current.
                        If .CurrentCell IsNot .Rows(rowIndex).Cells(firstColumn) Then
                            .CurrentCell = .Rows(rowIndex).Cells(firstColumn)
                        End If
                        ' In some weird cases with ServerVersion 2012 and later, the current record
                        ' is not updated when the Fill operation is called on the BindingSources,
                        ' which can then cause an unknown current record to be selected.
                        ' Calling the current-changed handler directly makes the current record
                        ' properly updated.
                        m_QueuesBindingSource_CurrentChanged(m_QueuesBindingSource, New EventArgs)
                        ' Only the first row with a matching GUID is selected.
                        Exit For
                    End If
                Next
            End If
        End With

        TeamQTrace.TraceVerbose($"{System.Reflection.MethodBase.GetCurrentMethod.Name} Exit")

    End Sub
    ''' <summary>
    ''' Runs prvRefreshDataSet with a wait cursor, screen updates suspended and the form's binding
    ''' handlers detached, undoing each of these even if the refresh throws.
    ''' </summary>
    Private Sub prvDoRefreshDataSet()
        TeamQTrace.TraceVerbose($"{System.Reflection.MethodBase.GetCurrentMethod.Name}")

        Try
            ' The cursor is hidden and shown again around each change of Cursor.Current so the new
            ' shape appears straight away.
            Cursor.[Hide]()
            Cursor.Current = Cursors.WaitCursor
            Cursor.Show()

            ' Suspend screen updating 
            SuspendUpdates(Me)

            ' The inner Finally reattaches the handlers before the outer one resumes drawing, so
            ' the form is redrawn with its handlers in place.
            Try
                ' Temporarily disable change notifications
                prvEnableEventHandlers(False)

                prvRefreshDataSet()
            Finally
                prvEnableEventHandlers(True)
            End Try

            ' Button states are updated only when the refresh completed; an exception skips this
            ' line and goes straight to the outer Finally.
            prvSetButtonStates()


        Finally
            ' Restore normal screen updates
            ResumeUpdates(Me)

            Cursor.[Hide]()
            Cursor.Current = Cursors.Default
            Cursor.Show()

        End Try

        TeamQTrace.TraceVerbose($"{System.Reflection.MethodBase.GetCurrentMethod.Name} Exit")

    End Sub
    ''' <summary>
    ''' Blocks the period, minus, keypad minus and keypad decimal keys so that only whole,
    ''' non-negative numbers can be typed; every other key is passed to
    ''' NumericTextBoxKeyDownHandler.
    ''' </summary>
    Private Sub prvNumericTextBoxKeyDownHandler(sender As Object, e As KeyEventArgs)
        Select Case e.KeyCode
            Case Keys.OemPeriod, Keys.OemMinus, Keys.Subtract, Keys.Decimal
                ' SuppressKeyPress stops the KeyPress event as well, so the character is never
                ' inserted into the text box.
                e.SuppressKeyPress = True
                e.Handled = True
            Case Else
                NumericTextBoxKeyDownHandler(sender, e)
        End Select

    End Sub
    ''' <summary>
    ''' Shows the full text as a tooltip only when it is wider than the box: text measuring 140
    ''' pixels in a 100-pixel box gets a tooltip, while 80 pixels clears it.
    ''' </summary>
    Private Sub prvSetTextBoxToolTip(ByRef objTextBox As TextBox)
        Using objGraphics As Graphics = objTextBox.CreateGraphics()
            If objGraphics.MeasureString(objTextBox.Text, objTextBox.Font).Width > objTextBox.Width Then
                m_FormToolTips.SetToolTip(objTextBox, objTextBox.Text)
            Else
                ' Setting an empty string removes any tooltip left over from earlier, longer text.
                m_FormToolTips.SetToolTip(objTextBox, "")
            End If
        End Using
    End Sub

    ''' <summary>
    ''' This procedure enables or disables the Bindings event handlers on this form
    ''' </summary>
    ''' <param name="Enable">A boolean value.
    '''  When True, add the event handlers. When False, remove them.</param>
    Private Sub prvEnableEventHandlers(Enable As Boolean)
        ' With False, the handlers stay detached until a later call with True, so callers pair the
        ' two in Try/Finally as prvDoRefreshDataSet does.
        TeamQTrace.TraceVerbose($"{System.Reflection.MethodBase.GetCurrentMethod.Name} Enable={Enable.ToString}")

        If Enable Then

            ' Remove the event handlers to prevent multiple occurrences
            prvRemoveEventHandlers()
            ' Now add them back
            prvAddEventHandlers()
        Else
            ' Disabling only removes the handlers; removing a handler that is not attached has no
            ' effect.
            prvRemoveEventHandlers()
        End If
    End Sub
    ''' <summary>
    ''' Each AddHandler here must have a matching RemoveHandler in prvRemoveEventHandlers, or
    ''' repeated enable calls would attach that handler several times and run it once per
    ''' attachment.
    ''' </summary>
    Private Sub prvAddEventHandlers()
        AddHandler DataGridViewQueues.RowEnter, AddressOf DataGridViewQueues_RowEnter

        AddHandler ListBoxHoldAudioPhraseList.SelectedIndexChanged, AddressOf ListBoxHoldAudioPhraseList_SelectedIndexChanged

        AddHandler m_ActionListItemsBindingSource.CurrentChanged, AddressOf m_ActionListItemsBindingSource_CurrentChanged
        AddHandler m_ActionListItemsBindingSource.CurrentItemChanged, AddressOf m_ActionListItemsBindingSource_CurrentItemChanged
        AddHandler m_ActionListItemsBindingSource.ListChanged, AddressOf m_ActionListItemsBindingSource_ListChanged
        AddHandler m_ActionListItemsDataTable.ColumnChanging, AddressOf m_ActionListItemsDataTable_ColumnChanging
        AddHandler m_ActionListsBindingSource.CurrentChanged, AddressOf m_ActionListsBindingSource_CurrentChanged
        AddHandler m_ActionListsBindingSource.CurrentItemChanged, AddressOf m_ActionListsBindingSource_CurrentItemChanged
        AddHandler m_ActionListsBindingSource.ListChanged, AddressOf m_ActionListsBindingSource_ListChanged


        AddHandler m_InputItemsBindingSource.CurrentChanged, AddressOf m_InputItemsBindingSource_CurrentChanged
        AddHandler m_InputItemsBindingSource.CurrentItemChanged, AddressOf m_InputItemsBindingSource_CurrentItemChanged
        AddHandler m_InputItemsBindingSource.ListChanged, AddressOf m_InputItemsBindingSource_ListChanged
        ' The menu and menu-selection ListChanged handlers are also detached and reattached on
        ' their own by prvInsertMenuItemRecords and prvInsertMenuSelectionItemRecords.
        AddHandler m_MenuItemsBindingSource.ListChanged, AddressOf m_MenuItemsBindingSource_ListChanged
        AddHandler m_MenuSelectionItemsBindingSource.ListChanged, AddressOf m_MenuSelectionItemsBindingSource_ListChanged
        AddHandler m_SelectionItemsBindingSource.ListChanged, AddressOf m_SelectionItemsBindingSource_ListChanged
        AddHandler m_MusicListItemsBindingSource.CurrentChanged, AddressOf m_MusicListItemsBindingSource_CurrentChanged
        AddHandler m_MusicListItemsBindingSource.CurrentItemChanged, AddressOf m_MusicListItemsBindingSource_CurrentItemChanged
        AddHandler m_MusicListItemsBindingSource.ListChanged, AddressOf m_MusicListItemsBindingSource_ListChanged
        AddHandler m_MusicListsBindingSource.CurrentChanged, AddressOf m_MusicListsBindingSource_CurrentChanged
        AddHandler m_MusicListsBindingSource.CurrentItemChanged, AddressOf m_MusicListsBindingSource_CurrentItemChanged
        AddHandler m_MusicListsBindingSource.ListChanged, AddressOf m_MusicListsBindingSource_ListChanged

        AddHandler m_PhraseCatalogBindingSource.CurrentChanged, AddressOf m_PhraseCatalogBindingSource_CurrentChanged
        ' ColumnChanging is subscribed on the DataTables themselves rather than on their binding
        ' sources, so these handlers see edits made in code as well as edits made through the
        ' grids.
        AddHandler m_PhraseCatalogDataTable.ColumnChanging, AddressOf m_PhraseCatalogDataTable_ColumnChanging
        AddHandler m_PhraseCatalogBindingSource.ListChanged, AddressOf m_PhraseCatalogBindingSource_ListChanged
        AddHandler m_QueuesBindingSource.CurrentChanged, AddressOf m_QueuesBindingSource_CurrentChanged
        AddHandler m_QueuesBindingSource.CurrentItemChanged, AddressOf m_QueuesBindingSource_CurrentItemChanged
        AddHandler m_QueuesBindingSource.ListChanged, AddressOf m_QueuesBindingSource_ListChanged
        AddHandler m_QueuesDataTable.ColumnChanging, AddressOf m_QueuesDataTable_ColumnChanging
        ' RowChanged on the queues table is subscribed together with its ColumnChanging handler,
        ' so both are attached and detached at the same time.
        AddHandler m_QueuesDataTable.RowChanged, AddressOf m_QueuesDataTable_RowChanged

        AddHandler m_SpeechItemsBindingSource.CurrentChanged, AddressOf m_SpeechItemsBindingSource_CurrentChanged
        AddHandler m_SpeechItemsBindingSource.CurrentItemChanged, AddressOf m_SpeechItemsBindingSource_CurrentItemChanged
        AddHandler m_SpeechItemsBindingSource.ListChanged, AddressOf m_SpeechItemsBindingSource_ListChanged
        AddHandler m_SpeechSettingsBindingSource.CurrentChanged, AddressOf m_SpeechSettingsBindingSource_CurrentChanged
        AddHandler m_SpeechSettingsBindingSource.CurrentItemChanged, AddressOf m_SpeechSettingsBindingSource_CurrentItemChanged
        AddHandler m_SpeechSettingsBindingSource.ListChanged, AddressOf m_SpeechSettingsBindingSource_ListChanged
    End Sub
    ''' <summary>
    ''' Lists the same subscriptions as prvAddEventHandlers, one for one, so a full remove followed
    ''' by a full add leaves each handler attached exactly once.
    ''' </summary>
    Private Sub prvRemoveEventHandlers()

        ' The queue grid's RowEnter handler is detached together with the binding handlers, so
        ' filling the tables during a refresh does not trigger it.
        RemoveHandler DataGridViewQueues.RowEnter, AddressOf DataGridViewQueues_RowEnter
        RemoveHandler ListBoxHoldAudioPhraseList.SelectedIndexChanged, AddressOf ListBoxHoldAudioPhraseList_SelectedIndexChanged

        RemoveHandler m_ActionListItemsBindingSource.CurrentChanged, AddressOf m_ActionListItemsBindingSource_CurrentChanged
        RemoveHandler m_ActionListItemsBindingSource.CurrentItemChanged, AddressOf m_ActionListItemsBindingSource_CurrentItemChanged
        RemoveHandler m_ActionListItemsBindingSource.ListChanged, AddressOf m_ActionListItemsBindingSource_ListChanged
        RemoveHandler m_ActionListItemsDataTable.ColumnChanging, AddressOf m_ActionListItemsDataTable_ColumnChanging
        RemoveHandler m_ActionListsBindingSource.CurrentChanged, AddressOf m_ActionListsBindingSource_CurrentChanged
        RemoveHandler m_ActionListsBindingSource.CurrentItemChanged, AddressOf m_ActionListsBindingSource_CurrentItemChanged
        RemoveHandler m_ActionListsBindingSource.ListChanged, AddressOf m_ActionListsBindingSource_ListChanged
        RemoveHandler m_InputItemsBindingSource.CurrentChanged, AddressOf m_InputItemsBindingSource_CurrentChanged
        RemoveHandler m_InputItemsBindingSource.CurrentItemChanged, AddressOf m_InputItemsBindingSource_CurrentItemChanged
        RemoveHandler m_InputItemsBindingSource.ListChanged, AddressOf m_InputItemsBindingSource_ListChanged
        RemoveHandler m_MenuItemsBindingSource.ListChanged, AddressOf m_MenuItemsBindingSource_ListChanged
        RemoveHandler m_MenuSelectionItemsBindingSource.ListChanged, AddressOf m_MenuSelectionItemsBindingSource_ListChanged

        ' The selection-items ListChanged handler is detached alongside the two menu handlers that
        ' the insert methods also toggle.
        RemoveHandler m_SelectionItemsBindingSource.ListChanged, AddressOf m_SelectionItemsBindingSource_ListChanged
        RemoveHandler m_MusicListItemsBindingSource.CurrentChanged, AddressOf m_MusicListItemsBindingSource_CurrentChanged
        RemoveHandler m_MusicListItemsBindingSource.CurrentItemChanged, AddressOf m_MusicListItemsBindingSource_CurrentItemChanged
        RemoveHandler m_MusicListItemsBindingSource.ListChanged, AddressOf m_MusicListItemsBindingSource_ListChanged
        RemoveHandler m_MusicListsBindingSource.CurrentChanged, AddressOf m_MusicListsBindingSource_CurrentChanged
        RemoveHandler m_MusicListsBindingSource.CurrentItemChanged, AddressOf m_MusicListsBindingSource_CurrentItemChanged
        RemoveHandler m_MusicListsBindingSource.ListChanged, AddressOf m_MusicListsBindingSource_ListChanged

        ' The phrase catalog handlers are detached here, so refilling m_PhraseCatalogDataTable
        ' during a refresh does not run its ColumnChanging or ListChanged handlers.
        RemoveHandler m_PhraseCatalogBindingSource.CurrentChanged, AddressOf m_PhraseCatalogBindingSource_CurrentChanged
        RemoveHandler m_PhraseCatalogDataTable.ColumnChanging, AddressOf m_PhraseCatalogDataTable_ColumnChanging
        RemoveHandler m_PhraseCatalogBindingSource.ListChanged, AddressOf m_PhraseCatalogBindingSource_ListChanged
        RemoveHandler m_QueuesBindingSource.CurrentChanged, AddressOf m_QueuesBindingSource_CurrentChanged
        RemoveHandler m_QueuesBindingSource.CurrentItemChanged, AddressOf m_QueuesBindingSource_CurrentItemChanged
        RemoveHandler m_QueuesBindingSource.ListChanged, AddressOf m_QueuesBindingSource_ListChanged
        RemoveHandler m_QueuesDataTable.ColumnChanging, AddressOf m_QueuesDataTable_ColumnChanging
        RemoveHandler m_QueuesDataTable.RowChanged, AddressOf m_QueuesDataTable_RowChanged

        ' Speech items and speech settings each have three handlers, all detached here and
        ' reattached together by prvAddEventHandlers.
        RemoveHandler m_SpeechItemsBindingSource.CurrentChanged, AddressOf m_SpeechItemsBindingSource_CurrentChanged
        RemoveHandler m_SpeechItemsBindingSource.CurrentItemChanged, AddressOf m_SpeechItemsBindingSource_CurrentItemChanged
        RemoveHandler m_SpeechItemsBindingSource.ListChanged, AddressOf m_SpeechItemsBindingSource_ListChanged
        RemoveHandler m_SpeechSettingsBindingSource.CurrentChanged, AddressOf m_SpeechSettingsBindingSource_CurrentChanged
        RemoveHandler m_SpeechSettingsBindingSource.CurrentItemChanged, AddressOf m_SpeechSettingsBindingSource_CurrentItemChanged
        RemoveHandler m_SpeechSettingsBindingSource.ListChanged, AddressOf m_SpeechSettingsBindingSource_ListChanged
    End Sub

End Class
