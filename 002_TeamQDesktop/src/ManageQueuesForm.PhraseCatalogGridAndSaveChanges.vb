Imports System.Data.SqlClient
Imports BELNETIA.TeamQClient.SharedUtils
Imports BELNETIA.TeamQClient.ManagementCenter


Partial Public Class ManageQueuesForm
    Inherits Form


    ' Initialize the Phrase Catalog data grid control
    Private Sub prvInitializePhraseCatalogGrid()
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name)

        ' Define the query for this grid. 
        Dim SelectCommandText As String =
            "SELECT [GUID], PhraseName, " +
            "Description " +
            "FROM QueuePhraseCatalog " +
            "ORDER BY PhraseName;"

        ' The adapter opens and closes its own connection from the connection string for each Fill
        ' and Update.
        m_PhraseCatalogDataAdapter =
            New SqlDataAdapter(SelectCommandText,
                                  m_ConnectionString)

        ' The command builder ensures that the update command
        ' is generated when we call the Update method of the 
        ' DataAdapter. 
        Dim cb As SqlCommandBuilder
        ' The builder attaches itself to the adapter, so it need not be kept in a field. It builds
        ' the INSERT, UPDATE and DELETE commands from the SELECT above. For that, the SELECT must
        ' stay on a single table and keep returning the GUID key column.
        cb = New SqlCommandBuilder(m_PhraseCatalogDataAdapter)
        m_PhraseCatalogDataTable = New DataTable()

        ' Fill the DataTable.
        m_PhraseCatalogDataAdapter.FillSchema(m_PhraseCatalogDataTable,
            SchemaType.Mapped)
        ' FillSchema first gives the table its primary key and column rules from the database. A
        ' later Fill then merges rows by GUID instead of appending duplicates.
        m_PhraseCatalogDataAdapter.Fill(m_PhraseCatalogDataTable)
        m_PhraseCatalogBindingSource = New BindingSource()
        m_PhraseCatalogBindingSource.DataSource = m_PhraseCatalogDataTable

        ' Create the first entry column
        Dim PhraseNameColumn As New DataGridViewTextBoxColumn
        With PhraseNameColumn
            .Name = "PhraseName"
            .HeaderText = .Name
            .DataPropertyName = .Name
            ' The name column fits its content but never falls below 100 pixels. The description
            ' column, set to Fill, takes whatever width is left.
            .AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            .MinimumWidth = 100
            .ToolTipText = "Name or number of the phrase."
        End With

        ' Create the second entry column
        Dim DescriptionColumn As New DataGridViewTextBoxColumn
        With DescriptionColumn
            .Name = "Description"
            .HeaderText = .Name
            .DataPropertyName = .Name
            .AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
            .ToolTipText = "Description of the phrase, also used for text-to-speech playback."
        End With

        ' Create the column for the GUID (not normally visible)
        Dim GUIDColumn As New DataGridViewTextBoxColumn
        With GUIDColumn
            .Name = "GUID"
            .HeaderText = .Name
            .DataPropertyName = .Name
            ' Lets the grid convert the cell value to and from Guid, matching the type of the
            ' table column.
            .ValueType = GetType(Guid)
            .Visible = False
        End With

        ' Populate the DataGridView
        With DataGridViewPhraseCatalog
            .AllowUserToResizeRows = False
            ' Columns are not generated from the table, so only the three columns added below
            ' appear. This must be set before DataSource is assigned.
            .AutoGenerateColumns = False
            .BorderStyle = BorderStyle.Fixed3D
            .EditMode = DataGridViewEditMode.EditOnKeystrokeOrF2
            .RowHeadersWidthSizeMode = DataGridViewRowHeadersWidthSizeMode.DisableResizing
            ' The Delete key removes rows only when whole rows are selected, and clicking a row
            ' header gives that selection.
            .SelectionMode = DataGridViewSelectionMode.RowHeaderSelect
            With .Columns
                .Add(PhraseNameColumn)
                .Add(DescriptionColumn)
                ' Mono's grid, on Tab from the Description, moves to the next column though it is
                ' hidden and, finding no shown one after it, leaves no current cell: the next letter
                ' runs the type-to-search and the typing goes over the phrase it finds. Under Mono
                ' this column is left out (TableNewRow gives a new row its GUID; no code reads the
                ' cell), so Tab goes on to the next row, as in Windows' grid, which skips it.
                If Type.GetType("Mono.Runtime") Is Nothing Then .Add(GUIDColumn)
            End With
        End With

        ' The data source is assigned last, after the columns exist, so each column binds by its
        ' DataPropertyName.
        DataGridViewPhraseCatalog.DataSource = m_PhraseCatalogBindingSource
        ClientFormGlobals.KeepOneNewRow(DataGridViewPhraseCatalog, AddressOf prvSetButtonStates)

    End Sub


    ' Initialize the standard input configuration controls
    Private Sub prvInitializeStandardInputControls()
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name)
        prvInitializeCallbackNumberInputControls()
        prvInitializeIdentificationInputControls()
        prvInitializeSelectionInputControls()
        prvInitializeUser0InputControls()
        prvInitializeUser1InputControls()
    End Sub


    ' Enable or disable the custom input configuration controls
    Private Sub prvEnableCustomInputControls(ByVal Enable As Boolean)
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name & " Enable=" & Enable.ToString)
        ' Only GroupBoxInputUser0 is tested for Nothing. GroupBoxInputUser1 is taken to exist
        ' whenever it does.
        If GroupBoxInputUser0 IsNot Nothing Then
            GroupBoxInputUser0.Enabled = Enable
            GroupBoxInputUser1.Enabled = Enable
        End If
    End Sub


    ' Enable or disable the standard input configuration controls
    Private Sub prvEnableStandardInputControls(ByVal Enable As Boolean)
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name & " Enable=" & Enable.ToString)
        ' Only GroupBoxInputCallbackNumber is tested for Nothing. The other two group boxes are
        ' taken to exist whenever it does.
        If GroupBoxInputCallbackNumber IsNot Nothing Then
            GroupBoxInputCallbackNumber.Enabled = Enable
            GroupBoxInputIdentification.Enabled = Enable
            GroupBoxInputSelection.Enabled = Enable
        End If
    End Sub


    ' Adjust the Action List controls (e.g. graphics)
    Private Sub prvAdjustActionListItemsControls()
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name)

        ' If the table layout panel isn't defined yet, then we're still initializing.
        If TableLayoutPanelQueueDialog Is Nothing Then Exit Sub

        prvAdjustGreetingPhraseControls()
        prvAdjustNoticePhraseControls()
        prvAdjustHoldingMenuControls()
        prvAdjustInitialMenuControls()
        prvAdjustMaxWaitActionControls()
        prvAdjustMaxCallsActionControls()
        prvAdjustNoAgentsActionControls()
        prvAdjustPromptIntervalControls()

    End Sub


    ' Save the Phrase Catalog data
    Private Sub prvSavePhraseCatalogData()
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name)
        ' The grid must commit its cell edit before the binding source commits the row. In the
        ' other order the typed value is not in the table when Update runs.
        DataGridViewPhraseCatalog.EndEdit()
        m_PhraseCatalogBindingSource.EndEdit()
        ' With ContinueUpdateOnError, a failing row gets its RowError set and keeps its pending
        ' changes, while the other rows are still sent. Without it, Update throws at the first
        ' failure and later rows are not tried.
        m_PhraseCatalogDataAdapter.ContinueUpdateOnError = True
        m_PhraseCatalogDataAdapter.Update(m_PhraseCatalogDataTable)
        If m_PhraseCatalogDataTable.HasErrors Then
            Dim Message As String = "Errors were encountered while attempting to save the Phrase Catalog data. The operation has been aborted."
            Dim ErrorMessages As String = ""
            For Each Row As DataRow In m_PhraseCatalogDataTable.Rows
                If Row.HasErrors Then ErrorMessages &= Row.RowError & " "
            Next
            ' A row can have HasErrors set by column errors alone, with an empty RowError, so the
            ' detail text is added only when there is some.
            If Not String.IsNullOrEmpty(ErrorMessages) Then Message &= vbCrLf & vbCrLf & ErrorMessages
            ClientFormGlobals.MessageDialog(Message, Me.Text, MessageBoxForm.MessageButtonConstants.OkOnly, MessageBoxForm.MessageIconConstants.Warning, FormStartPosition.CenterParent, False)
        End If
    End Sub


    ' Save the Queues data
    Private Sub prvSaveQueuesData()
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name)
        DataGridViewQueues.EndEdit()
        m_QueuesBindingSource.EndEdit()
        m_QueuesDataAdapter.ContinueUpdateOnError = True
        m_QueuesDataAdapter.Update(m_QueuesDataTable)
        ' Redraws the grid at once so rows marked with errors, and values changed by the update,
        ' show without waiting for another repaint.
        DataGridViewQueues.Refresh()
        If m_QueuesDataTable.HasErrors Then
            Dim Message As String = "Errors were encountered while attempting to save the Queues data. The operation has been aborted."
            Dim ErrorMessages As String = ""
            For Each Row As DataRow In m_QueuesDataTable.Rows
                If Row.HasErrors Then ErrorMessages &= Row.RowError & " "
            Next
            If Not String.IsNullOrEmpty(ErrorMessages) Then Message &= vbCrLf & vbCrLf & ErrorMessages
            ClientFormGlobals.MessageDialog(Message, Me.Text, MessageBoxForm.MessageButtonConstants.OkOnly, MessageBoxForm.MessageIconConstants.Warning, FormStartPosition.CenterParent, False)
        End If
    End Sub


    ' Save the Action List data
    Private Sub prvSaveActionListData()
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name)
        m_ActionListsBindingSource.EndEdit()
        ' Each of these may hold its own pending edit from a bound control. Ending them all before
        ' Update puts those values into their tables so they are included in the save.
        _queueActionList.EndEdit()
        _maxWaitActionList.EndEdit()
        _maxCallsActionList.EndEdit()
        _noAgentsActionList.EndEdit()
        _holdingMenuActionList.EndEdit()
        _initialMenuActionList.EndEdit()
        _callbackNumberActionList.EndEdit()
        _identificationActionList.EndEdit()
        _selectionActionList.EndEdit()
        _user0ActionList.EndEdit()
        _user1ActionList.EndEdit()
        prvEndRowEdits(m_ActionListsDataTable)
        m_ActionListsDataAdapter.ContinueUpdateOnError = True
        m_ActionListsDataAdapter.Update(m_ActionListsDataTable)
        If m_ActionListsDataTable.HasErrors Then
            Dim Message As String = "Errors were encountered while attempting to save the ActionLists data. The operation has been aborted."
            Dim ErrorMessages As String = ""
            For Each Row As DataRow In m_ActionListsDataTable.Rows
                If Row.HasErrors Then ErrorMessages &= Row.RowError & " "
            Next
            If Not String.IsNullOrEmpty(ErrorMessages) Then Message &= vbCrLf & vbCrLf & ErrorMessages
            ClientFormGlobals.MessageDialog(Message, Me.Text, MessageBoxForm.MessageButtonConstants.OkOnly, MessageBoxForm.MessageIconConstants.Warning, FormStartPosition.CenterParent, False)
        End If
    End Sub


    ' Save the ActionList Items data
    Private Sub prvSaveActionListItemsData()
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name)
        m_ActionListItemsBindingSource.EndEdit()
        ' As above, pending edits in these must be ended before Update or the values in their
        ' controls are not saved.
        _queueActionListItems.EndEdit()

        _holdingMenuActionListItems.EndEdit()

        _initialMenuActionListItems.EndEdit()

        _callbackNumberQueueActionItem.EndEdit()
        _callbackNumberActionItem.EndEdit()

        _identificationQueueActionItem.EndEdit()
        _identificationActionListItems.EndEdit()
        _identificationInputActionItem.EndEdit()

        _selectionQueueActionItem.EndEdit()
        _selectionActionListItems.EndEdit()
        _selectionInputActionItem.EndEdit()

        _user0QueueActionItem.EndEdit()
        _user0InputActionItem.EndEdit()
        _user0ActionListItems.EndEdit()

        _user1QueueActionItem.EndEdit()
        _user1ActionListItems.EndEdit()
        _user1InputActionItem.EndEdit()

        m_ActionListItemsDataAdapter.ContinueUpdateOnError = True
        m_ActionListItemsDataAdapter.Update(m_ActionListItemsDataTable)
        If m_ActionListItemsDataTable.HasErrors Then
            Dim Message As String = "Errors were encountered while attempting to save the ActionListItems data. The operation has been aborted."
            Dim ErrorMessages As String = ""
            For Each Row As DataRow In m_ActionListItemsDataTable.Rows
                If Row.HasErrors Then ErrorMessages &= Row.RowError & " "
            Next
            If Not String.IsNullOrEmpty(ErrorMessages) Then Message &= vbCrLf & vbCrLf & ErrorMessages
            ClientFormGlobals.MessageDialog(Message, Me.Text, MessageBoxForm.MessageButtonConstants.OkOnly, MessageBoxForm.MessageIconConstants.Warning, FormStartPosition.CenterParent, False)
        End If
    End Sub

    ''' <summary>
    ''' Mono's DataRowView keeps a value written through it as an edit of its row until the edit is
    ''' ended, and the Bound* objects end only the current queue's: the lists and input items of
    ''' another queue, renamed with its QueueID, have their edits ended here. Windows' DataRowView
    ''' writes the value into the row at once.
    ''' </summary>
    Private Sub prvEndRowEdits(ByVal table As DataTable)
        If Type.GetType("Mono.Runtime") Is Nothing Then Return
        For Each row As DataRow In table.Rows
            If row.HasVersion(DataRowVersion.Proposed) Then row.EndEdit()
        Next
    End Sub

    ' Save the InputItems data
    Private Sub prvSaveInputItemsData()
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name)
        m_InputItemsBindingSource.EndEdit()

        _initialMenuInputItem.EndEdit()
        _holdingMenuInputItem.EndEdit()

        _callbackNumberInputItem.EndEdit()
        _callbackNumberOfferAniInputItem.EndEdit()

        _identificationInputItem.EndEdit()
        _selectionInputItem.EndEdit()

        _user0InputItem.EndEdit()
        _user1InputItem.EndEdit()
        prvEndRowEdits(m_InputItemsDataTable)

        m_InputItemsDataAdapter.ContinueUpdateOnError = True
        m_InputItemsDataAdapter.Update(m_InputItemsDataTable)
        If m_InputItemsDataTable.HasErrors Then
            Dim Message As String = "Errors were encountered while attempting to save the InputItems data. The operation has been aborted."
            Dim ErrorMessages As String = ""
            For Each Row As DataRow In m_InputItemsDataTable.Rows
                If Row.HasErrors Then ErrorMessages &= Row.RowError & " "
            Next
            If Not String.IsNullOrEmpty(ErrorMessages) Then Message &= vbCrLf & vbCrLf & ErrorMessages
            ClientFormGlobals.MessageDialog(Message, Me.Text, MessageBoxForm.MessageButtonConstants.OkOnly, MessageBoxForm.MessageIconConstants.Warning, FormStartPosition.CenterParent, False)
        End If
    End Sub


    ' Save the SpeechSettings data
    Private Sub prvSaveSpeechSettingsData()
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name)
        m_SpeechSettingsBindingSource.EndEdit()
        m_SpeechSettingsDataAdapter.ContinueUpdateOnError = True
        m_SpeechSettingsDataAdapter.Update(m_SpeechSettingsDataTable)
        If m_SpeechSettingsDataTable.HasErrors Then
            Dim Message As String = "Errors were encountered while attempting to save the SpeechSettings data. The operation has been aborted."
            Dim ErrorMessages As String = ""
            For Each Row As DataRow In m_SpeechSettingsDataTable.Rows
                If Row.HasErrors Then ErrorMessages &= Row.RowError & " "
            Next
            If Not String.IsNullOrEmpty(ErrorMessages) Then Message &= vbCrLf & vbCrLf & ErrorMessages
            ClientFormGlobals.MessageDialog(Message, Me.Text, MessageBoxForm.MessageButtonConstants.OkOnly, MessageBoxForm.MessageIconConstants.Warning, FormStartPosition.CenterParent, False)
        End If
    End Sub


    ' Save the SpeechItems data
    Private Sub prvSaveSpeechItemsData()
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name)
        m_SpeechItemsBindingSource.EndEdit()

        _initialMenuPromptSpeechItem.EndEdit()
        _holdingMenuPromptSpeechItem.EndEdit()

        _callbackNumberPromptSpeechItem.EndEdit()
        _identificationPromptSpeechItem.EndEdit()
        _selectionPromptSpeechItem.EndEdit()
        _user0PromptSpeechItem.EndEdit()
        _user1PromptSpeechItem.EndEdit()

        m_SpeechItemsDataAdapter.ContinueUpdateOnError = True
        m_SpeechItemsDataAdapter.Update(m_SpeechItemsDataTable)
        If m_SpeechItemsDataTable.HasErrors Then
            Dim Message As String = "Errors were encountered while attempting to save the SpeechItems data. The operation has been aborted."
            Dim ErrorMessages As String = ""
            For Each Row As DataRow In m_SpeechItemsDataTable.Rows
                If Row.HasErrors Then ErrorMessages &= Row.RowError & " "
            Next
            If Not String.IsNullOrEmpty(ErrorMessages) Then Message &= vbCrLf & vbCrLf & ErrorMessages
            ClientFormGlobals.MessageDialog(Message, Me.Text, MessageBoxForm.MessageButtonConstants.OkOnly, MessageBoxForm.MessageIconConstants.Warning, FormStartPosition.CenterParent, False)
        End If
    End Sub


    ' Save the MenuItems data
    Private Sub prvSaveMenuItemsData()
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name)
        m_MenuItemsBindingSource.EndEdit()

        _initialMenuMenuItems.EndEdit()
        _holdingMenuMenuItems.EndEdit()

        m_MenuItemsDataAdapter.ContinueUpdateOnError = True
        m_MenuItemsDataAdapter.Update(m_MenuItemsDataTable)
        If m_MenuItemsDataTable.HasErrors Then
            Dim Message As String = "Errors were encountered while attempting to save the MenuItems data. The operation has been aborted."
            Dim ErrorMessages As String = ""
            For Each Row As DataRow In m_MenuItemsDataTable.Rows
                If Row.HasErrors Then ErrorMessages &= Row.RowError & " "
            Next
            If Not String.IsNullOrEmpty(ErrorMessages) Then Message &= vbCrLf & vbCrLf & ErrorMessages
            ClientFormGlobals.MessageDialog(Message, Me.Text, MessageBoxForm.MessageButtonConstants.OkOnly, MessageBoxForm.MessageIconConstants.Warning, FormStartPosition.CenterParent, False)
        End If
    End Sub


    ' Save the SelectionItems data
    Private Sub prvSaveSelectionItemsData()
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name)
        m_SelectionItemsBindingSource.EndEdit()
        m_SelectionItemsDataAdapter.ContinueUpdateOnError = True
        m_SelectionItemsDataAdapter.Update(m_SelectionItemsDataTable)
        If m_SelectionItemsDataTable.HasErrors Then
            Dim Message As String = "Errors were encountered while attempting to save the SelectionItems data. The operation has been aborted."
            Dim ErrorMessages As String = ""
            For Each Row As DataRow In m_SelectionItemsDataTable.Rows
                If Row.HasErrors Then ErrorMessages &= Row.RowError & " "
            Next
            If Not String.IsNullOrEmpty(ErrorMessages) Then Message &= vbCrLf & vbCrLf & ErrorMessages
            ClientFormGlobals.MessageDialog(Message, Me.Text, MessageBoxForm.MessageButtonConstants.OkOnly, MessageBoxForm.MessageIconConstants.Warning, FormStartPosition.CenterParent, False)
        End If
    End Sub


    ' Save the MenuSelectionItems data
    Private Sub prvSaveMenuSelectionItemsData()
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name)
        m_MenuSelectionItemsBindingSource.EndEdit()

        _selectionMenuItems.EndEdit()
        _user1MenuItems.EndEdit()

        m_MenuSelectionItemsDataAdapter.ContinueUpdateOnError = True
        m_MenuSelectionItemsDataAdapter.Update(m_MenuSelectionItemsDataTable)
        If m_MenuSelectionItemsDataTable.HasErrors Then
            Dim Message As String = "Errors were encountered while attempting to save the MenuSelectionItems data. The operation has been aborted."
            Dim ErrorMessages As String = ""
            For Each Row As DataRow In m_MenuSelectionItemsDataTable.Rows
                If Row.HasErrors Then ErrorMessages &= Row.RowError & " "
            Next
            If Not String.IsNullOrEmpty(ErrorMessages) Then Message &= vbCrLf & vbCrLf & ErrorMessages
            ClientFormGlobals.MessageDialog(Message, Me.Text, MessageBoxForm.MessageButtonConstants.OkOnly, MessageBoxForm.MessageIconConstants.Warning, FormStartPosition.CenterParent, False)
        End If
    End Sub


    ' Save the MusicLists data
    Private Sub prvSaveMusicListsData()
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name)
        m_MusicListsBindingSource.EndEdit()
        m_MusicListsDataAdapter.ContinueUpdateOnError = True
        m_MusicListsDataAdapter.Update(m_MusicListsDataTable)
        If m_MusicListsDataTable.HasErrors Then
            Dim Message As String = "Errors were encountered while attempting to save the MusicLists data. The operation has been aborted."
            Dim ErrorMessages As String = ""
            For Each Row As DataRow In m_MusicListsDataTable.Rows
                If Row.HasErrors Then ErrorMessages &= Row.RowError & " "
            Next
            If Not String.IsNullOrEmpty(ErrorMessages) Then Message &= vbCrLf & vbCrLf & ErrorMessages
            ClientFormGlobals.MessageDialog(Message, Me.Text, MessageBoxForm.MessageButtonConstants.OkOnly, MessageBoxForm.MessageIconConstants.Warning, FormStartPosition.CenterParent, False)
        End If
    End Sub


    ' Save the MusicListItems data
    Private Sub prvSaveMusicListItemsData()
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name)
        m_MusicListItemsBindingSource.EndEdit()
        m_MusicListItemsDataAdapter.ContinueUpdateOnError = True
        m_MusicListItemsDataAdapter.Update(m_MusicListItemsDataTable)
        If m_MusicListItemsDataTable.HasErrors Then
            Dim Message As String = "Errors were encountered while attempting to save the MusicListItems data. The operation has been aborted."
            Dim ErrorMessages As String = ""
            For Each Row As DataRow In m_MusicListItemsDataTable.Rows
                If Row.HasErrors Then ErrorMessages &= Row.RowError & " "
            Next
            If Not String.IsNullOrEmpty(ErrorMessages) Then Message &= vbCrLf & vbCrLf & ErrorMessages
            ClientFormGlobals.MessageDialog(Message, Me.Text, MessageBoxForm.MessageButtonConstants.OkOnly, MessageBoxForm.MessageIconConstants.Warning, FormStartPosition.CenterParent, False)
        End If
    End Sub


    ' Reconcile the list of music list phrase items with the phrase catalog.
    ' Remove music list items if the phrase has been deleted from the phrase catalog.
    Private Sub prvReconcileMusicListPhraseItems()
        ' Only the entries now in ListBoxHoldAudioPhraseList are checked, so items of music lists
        ' not shown there are left alone. DataTable.Select returns only current rows, so a phrase
        ' marked deleted in the catalog but not yet saved counts as missing, and its music list
        ' items are removed too.
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name)

        ' Save the music list item rows that must be deleted (cannot delete while iterating through the items list).
        Dim DeleteRowList As New List(Of DataRow)

        ' Iterate through the music list items and check the phrase catalog for each music list entry
        For nIndex As Integer = 0 To ListBoxHoldAudioPhraseList.Items.Count - 1

            ' Get the phrase GUID for this music list item
            Dim PhraseGuid As String = CType(ListBoxHoldAudioPhraseList.Items(nIndex), DataRowView)("PhraseGuid").ToString

            ' Perform a query using the phrase GUID to see if it's defined in the phrase catalog.
            ' If the phrase has been deleted, remember which music list item must also be deleted.
            If m_PhraseCatalogDataTable.Select("GUID='" & PhraseGuid & "'").Count = 0 Then

                ' Find the music list item row.
                Dim MusicListItemGuid As String = CType(ListBoxHoldAudioPhraseList.Items(nIndex), DataRowView)("GUID").ToString
                ' Every list box entry must have a row with the same GUID in
                ' m_MusicListItemsDataTable. If none matches, indexing the empty result throws
                ' here, before any row has been deleted.
                Dim MusicListItemRow As DataRow = m_MusicListItemsDataTable.Select("GUID='" & MusicListItemGuid & "'")(0)

                ' Add it to the list of music list items to delete.
                DeleteRowList.Add(MusicListItemRow)

            End If

        Next

        ' Delete the music list items that reference deleted phrases
        For Each RowItem As DataRow In DeleteRowList
            ' Delete only marks a saved row as deleted; a row added since the last save is removed
            ' outright. The database row goes only when the music list items adapter next runs
            ' Update. The deletes wait for this second loop so the list box is not changed while
            ' its items are being indexed.
            RowItem.Delete()
        Next

    End Sub


    ' Method for handling the accept event
    Private Sub prvAcceptDataChanges(Optional noRefresh As Boolean = False)
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name)
        Try

            ' Update the cursor
            Cursor.Hide()
            Cursor.Current = Cursors.WaitCursor
            Cursor.Show()

            ' Inhibit redrawing of the form while we're changing rows,
            ' otherwise it flashes like crazy.
            ClientFormGlobals.SuspendUpdates(Me)

            ' Handlers stay off during the saves so that changes to bound data do not trigger
            ' them. The Finally turns them back on even if a save throws. Each save reports its
            ' own row errors without throwing, so a failure in one table does not stop the later
            ' tables from being written.
            Try

                ' Suspend the event handlers.
                prvEnableEventHandlers(False)

                ' Save the queues data
                prvSaveQueuesData()

                ' Save the speech settings data
                prvSaveSpeechSettingsData()

                ' Save the action list data
                prvSaveActionListData()

                ' Save the action list items data
                prvSaveActionListItemsData()

                ' Save the music lists data
                prvSaveMusicListsData()

                ' Save the music list items data
                prvSaveMusicListItemsData()

                ' Save the phrase catalog data
                prvSavePhraseCatalogData()

                ' Save the speech item data
                prvSaveSpeechItemsData()

                ' Save the input item data
                prvSaveInputItemsData()

                ' Save the menu item data
                prvSaveMenuItemsData()

                ' Save the selection item data
                prvSaveSelectionItemsData()

                ' Save the menu-selection item data
                prvSaveMenuSelectionItemsData()

                ' If we successfully saved everything, then reload the dataset
                ' so that dependent data is updated (e.g. action list names 
                ' for actions).
                If Not m_QueuesFormDataSet.HasErrors AndAlso Not noRefresh Then
                    ' The reload is skipped while any row in m_QueuesFormDataSet still carries an
                    ' error, and also whenever the caller passes noRefresh.
                    prvRefreshDataSet()
                End If

                ' Set the button states
                prvSetButtonStates()

            Finally
                ' Turn event handlers back on
                prvEnableEventHandlers(True)
            End Try

            ' Update the status line
            If ToolStripStatusLabel.Text.Length = 0 Then
                ' A message already in the status line, such as one set during the save, is kept
                ' rather than replaced.
                ToolStripStatusLabel.Text = "Database changes saved"
            End If

        Finally
            ' Allow redrawing of the form
            ClientFormGlobals.ResumeUpdates(Me)
            ' Update the cursor
            Cursor.Hide()
            ' Reset inside Finally so the wait cursor is never left showing after an exception.
            Cursor.Current = Cursors.Default
            Cursor.Show()
        End Try
    End Sub


    ' Method for handling the reject event
    Private Sub prvRejectDataChanges()
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name)
        Try
            ' Update the cursor
            Cursor.Hide()
            Cursor.Current = Cursors.WaitCursor
            Cursor.Show()

            ' Inhibit redrawing of the form while we're changing rows,
            ' otherwise it flashes like crazy.
            ClientFormGlobals.SuspendUpdates(Me)

            ' The grids cancel their current cell edit so the typed value is dropped, not
            ' committed. The binding sources then end their edits so any pending row edit,
            ' including a new row begun in a bound control, reaches its table. The RejectChanges
            ' below can then roll all of them back in one place.
            Try

                ' Suspend the event handlers.
                prvEnableEventHandlers(False)

                ' Stop any grid editing in progress.
                DataGridViewQueues.CancelEdit()
                DataGridViewPhraseCatalog.CancelEdit()

                ' Stop any control editing in progress.
                m_QueuesBindingSource.EndEdit()
                m_SpeechSettingsBindingSource.EndEdit()
                m_ActionListsBindingSource.EndEdit()
                m_ActionListItemsBindingSource.EndEdit()
                m_MusicListsBindingSource.EndEdit()
                m_MusicListItemsBindingSource.EndEdit()
                m_PhraseCatalogBindingSource.EndEdit()
                m_SpeechItemsBindingSource.EndEdit()
                m_InputItemsBindingSource.EndEdit()
                m_MenuItemsBindingSource.EndEdit()
                m_SelectionItemsBindingSource.EndEdit()
                m_MenuSelectionItemsBindingSource.EndEdit()


                _queueActionListItems.EndEdit()

                _maxWaitActionListItem.EndEdit()
                _maxCallsActionListItem.EndEdit()
                _noAgentsActionListItem.EndEdit()

                _greetingPhraseQueueActionItem.EndEdit()
                _greetingPhraseSpeechItem.EndEdit()

                _noticePhraseQueueActionItem.EndEdit()
                _noticePhraseSpeechItem.EndEdit()

                _initialMenuQueueActionItem.EndEdit()
                _initialMenuActionList.EndEdit()
                _initialMenuInputActionItem.EndEdit()
                _initialMenuInputItem.EndEdit()
                _initialMenuPromptSpeechItem.EndEdit()
                _initialMenuMenuItems.EndEdit()

                _holdingMenuQueueActionItem.EndEdit()
                _holdingMenuActionList.EndEdit()
                _holdingMenuInputActionItem.EndEdit()
                _holdingMenuInputItem.EndEdit()
                _holdingMenuPromptSpeechItem.EndEdit()
                _holdingMenuMenuItems.EndEdit()

                _callbackNumberQueueActionItem.EndEdit()
                _callbackNumberActionList.EndEdit()
                _callbackNumberActionItem.EndEdit()
                _callbackNumberInputItem.EndEdit()
                _callbackNumberOfferAniInputItem.EndEdit()
                _callbackNumberPromptSpeechItem.EndEdit()

                _identificationQueueActionItem.EndEdit()
                _identificationActionList.EndEdit()
                _identificationInputActionItem.EndEdit()
                _identificationInputItem.EndEdit()
                _identificationPromptSpeechItem.EndEdit()

                _selectionQueueActionItem.EndEdit()
                _selectionActionList.EndEdit()
                _selectionInputActionItem.EndEdit()
                _selectionInputItem.EndEdit()
                _selectionPromptSpeechItem.EndEdit()
                _selectionMenuItems.EndEdit()

                _user0QueueActionItem.EndEdit()
                _user0ActionList.EndEdit()
                _user0InputActionItem.EndEdit()
                _user0InputItem.EndEdit()
                _user0PromptSpeechItem.EndEdit()

                _user1QueueActionItem.EndEdit()
                _user1ActionList.EndEdit()
                _user1InputActionItem.EndEdit()
                _user1InputItem.EndEdit()
                _user1PromptSpeechItem.EndEdit()
                _user1MenuItems.EndEdit()
                ClientFormGlobals.LeaveRowsBeforeReject(DataGridViewQueues, DataGridViewPhraseCatalog)


                ' Reload the dataset (discards all changes).
                With m_QueuesFormDataSet
                    Try
                        ' Rolling back the tables one at a time can briefly break relations and
                        ' unique constraints between them, so constraint checking is off during
                        ' RejectChanges.
                        .EnforceConstraints = False
                        .RejectChanges()
                    Finally
                        ' Turning checking back on rechecks every row and throws if the restored
                        ' data still breaks a constraint. Being in Finally, this runs even when
                        ' RejectChanges fails.
                        .EnforceConstraints = True
                    End Try
                End With

                ' Reload the binding sources and data grids (with null operation).
                prvRefreshDataSet()

                ' If the data grid is not on the current row, then realign the action list dialog manually
                If DataGridViewQueues.CurrentCell Is Nothing Then
                    ' Called directly, the handler runs even though the form's event handlers are
                    ' suspended, so the action list controls still follow the queue binding
                    ' position.
                    m_QueuesBindingSource_CurrentChanged(m_QueuesBindingSource, New EventArgs)
                End If

                ' Update the status line
                If ToolStripStatusLabel.Text.Length = 0 Then
                    ' A message already in the status line is kept rather than replaced.
                    ToolStripStatusLabel.Text = "Database changes discarded"
                End If

            Finally
                ' Turn event handlers back on
                prvEnableEventHandlers(True)
            End Try

            ' Set the new button states
            prvSetButtonStates()

        Finally
            ' Allow redrawing of the form
            ClientFormGlobals.ResumeUpdates(Me)
            ' Update the cursor
            Cursor.Hide()
            ' Reset inside Finally so the wait cursor is never left showing after an exception.
            Cursor.Current = Cursors.Default
            Cursor.Show()
        End Try
    End Sub

End Class
