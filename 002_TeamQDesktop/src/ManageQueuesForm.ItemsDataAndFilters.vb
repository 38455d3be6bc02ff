' Loads the queue editor's lookup and detail tables from SQL Server and narrows them to the queue
' selected in m_QueuesBindingSource. Each prvInitialize...Data method builds a SqlDataAdapter from
' m_ConnectionString and attaches a SqlCommandBuilder, assigning stored-procedure or text commands
' where the select is a join or needs special writes. It then fills a DataTable, wraps it in a
' BindingSource and calls the per-section initializers. The prvSet...Filters methods read the
' current queue row, or fall back to Guid.Empty when there are none, and pass the change on to
' per-section filter methods. m_QueuesBindingSource must be assigned before any filter method
' runs.
Imports System.ComponentModel
Imports System.Data.SqlClient


Partial Public Class ManageQueuesForm
    Inherits System.Windows.Forms.Form

#Region " Queue Action List Events "

    ''' <summary>
    ''' Points the queue action list at the QueueActionList GUID of the current queue row. It traces
    ''' the method name on entry and the chosen GUID on exit. With no queue rows it uses Guid.Empty,
    ''' so the list no longer follows a queue that has left the view.
    ''' </summary>
    Private Sub prvSetQueueActionListFilter()

        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name)
        If (Me.m_QueuesBindingSource.Count = 0) Then
            Me._queueActionList.GUID = Guid.Empty
        Else
            ' DirectCast unboxes the cell straight to Guid, so QueueActionList must hold a Guid; a
            ' DBNull there raises InvalidCastException.
            Me._queueActionList.GUID = DirectCast(DirectCast(Me.m_QueuesBindingSource.Current, DataRowView)("QueueActionList"), Guid)
        End If
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name & " " & Me._queueActionList.GUID.ToString)
    End Sub
    ''' <summary>
    ''' Refreshes the items filter of the queue's own action list, then those of each section's
    ''' action list, in the fixed order shown. The first call copies _queueActionList.GUID, so
    ''' prvSetQueueActionListFilter should run before this one whenever the current queue changes.
    ''' </summary>
    Private Sub prvSetActionListItemsFilters()

        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name)
        prvSetQueueActionListItemsFilters()
        prvSetMaxWaitActionListItemsFilter()
        prvSetMaxCallsActionListItemsFilter()
        prvSetNoAgentsActionListItemsFilter()
        prvSetInitialMenuActionListItemsFilter()
        prvSetHoldingMenuActionListItemsFilter()
        prvSetIdentificationActionListItemsFilter()
        prvSetSelectionActionListItemsFilter()
        prvSetUser0ActionListItemsFilter()
        prvSetUser1ActionListItemsFilter()
    End Sub
    ''' <summary>
    ''' Copies the queue action list GUID onto ActionListGuid, which ties the items collection to
    ''' the list chosen for the current queue, and traces the result.
    ''' </summary>
    Private Sub prvSetQueueActionListItemsFilters()

        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name)
        ' In Visual Basic, comparing a Guid with Nothing compares it with its default value,
        ' Guid.Empty.
        If (Me._queueActionList.GUID = Nothing) Then
            Me._queueActionListItems.ActionListGuid = Guid.Empty
        Else
            Me._queueActionListItems.ActionListGuid = Me._queueActionList.GUID
        End If
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name & " " & Me._queueActionListItems.ActionListGuid.ToString)
    End Sub
    ''' <summary>
    ''' Does the same job as prvSetActionListItemsFilters one level down, asking each section in
    ''' turn to refresh the filter on its action item.
    ''' </summary>
    Private Sub prvSetActionItemFilters()

        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name)
        prvSetMaxWaitActionItemFilter()
        prvSetMaxCallsActionItemFilter()
        prvSetNoAgentsActionItemFilter()
        prvSetInitialMenuActionItemFilters()
        prvSetHoldingMenuActionItemFilters()
        prvSetCallbackNumberActionItemFilter()
        prvSetIdentificationInputActionItemFilter()
        prvSetSelectionInputActionItemFilter()
        prvSetUser0InputActionItemFilter()
        prvSetUser1InputActionItemFilter()
    End Sub

#End Region

#Region " MusicLists Methods "

    ''' <summary>
    ''' Loads every QueueMusicLists row, ordered by MusicListID, exposes the table through a new
    ''' binding source and limits that source to the current queue's hold music list. Calling it
    ''' again replaces the adapter, table and binding source, so controls bound to the old binding
    ''' source keep showing the old table.
    ''' </summary>
    Private Sub prvInitializeMusicListsData()

        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name)
        Dim selectCommandText As String
        selectCommandText = "SELECT [GUID], MusicListID, MusicListName, PlayMode, FillMode FROM QueueMusicLists ORDER BY MusicListID;"
        ' The connection-string constructor gives the select command its own SqlConnection. Fill
        ' opens and closes that connection when it finds it closed, so no connection stays open
        ' between calls.
        Me.m_MusicListsDataAdapter = New SqlDataAdapter(selectCommandText, Me.m_ConnectionString)
        ' The builder subscribes to the adapter's RowUpdating event, so it outlives this local
        ' variable. It supplies INSERT, UPDATE and DELETE for any command property left unset when
        ' Update runs.
        Dim commandBuilder As New SqlCommandBuilder(Me.m_MusicListsDataAdapter)
        Me.m_MusicListsDataTable = New DataTable
        ' FillSchema runs first so the table takes the primary key and column constraints of
        ' QueueMusicLists. The Fill that follows then merges rows by key instead of only appending
        ' them, and later edits are checked against those constraints.
        Me.m_MusicListsDataAdapter.FillSchema(Me.m_MusicListsDataTable, SchemaType.Mapped)
        Me.m_MusicListsDataAdapter.Fill(Me.m_MusicListsDataTable)
        Me.m_MusicListsBindingSource = New BindingSource
        Me.m_MusicListsBindingSource.DataSource = Me.m_MusicListsDataTable
        ' The filter is applied at once, so the new binding source never shows every music list.
        prvSetMusicListsFilters()
    End Sub
    ''' <summary>
    ''' Shows the music list whose GUID equals HoldMusicList of the current queue row. The filter
    ''' uses DataView expression syntax with the GUID quoted as a string, which the view converts to
    ''' the column's type for comparison. For example, a current queue whose HoldMusicList is g
    ''' gives the filter GUID = 'g', with g in hyphenated 32-digit form.
    ''' </summary>
    Private Sub prvSetMusicListsFilters()

        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name)
        If (Me.m_QueuesBindingSource.Count = 0) Then
            Me.m_MusicListsBindingSource.Filter = "GUID = '" & Guid.Empty.ToString("D") & "'"
        Else
            ' A boxed Guid's ToString also yields the hyphenated "D" form, so both branches build
            ' the literal the same way.
            Me.m_MusicListsBindingSource.Filter = "GUID = '" & DirectCast(Me.m_QueuesBindingSource.Current, DataRowView)("HoldMusicList").ToString & "'"
        End If
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name & " Filter = '" & Me.m_MusicListsBindingSource.Filter & "'")
    End Sub

#End Region

#Region " Speech Items Methods "

    ''' <summary>
    ''' Loads all QueueSpeechSettings rows, where each prompt column holds a speech item GUID. Each
    ''' row also carries a matching PhraseName column for display. Changes are written back through
    ''' the UpdateQueueSpeechSettings stored procedure, and the binding source is then limited to
    ''' the current queue.
    ''' </summary>
    Private Sub prvInitializeSpeechSettingsData()

        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name)

        Dim selectCommandText As String
        Dim commandBuilder As SqlCommandBuilder

        ' Each correlated subquery turns one speech item GUID into its catalog phrase name. If a
        ' setting matches no speech item, or its speech item has no catalog phrase (kept by the
        ' LEFT OUTER JOIN), that name is NULL and the settings row is still returned. For example,
        ' if ConfirmPrompt holds speech item s and s points at phrase p, ConfirmPromptPhraseName
        ' is p's PhraseName.
        selectCommandText = "SELECT Q.[GUID], Q.QueueGuid, Q.CallbackConfirmed, Q.ConfirmPrompt, Q.EstimatedWaitTime, Q.HoldForAgent, Q.EntryTimeout, Q.InvalidEntry, Q.PositionInQueue, Q.TransferIntro, Q.YouEntered, Q.YouSelected, Q.ChoiceTimeout, Q.InvalidChoice, Q.NoAgents, " &
            "(SELECT P.PhraseName FROM QueueSpeechItems AS S LEFT OUTER JOIN QueuePhraseCatalog AS P ON S.PhraseGuid = P.GUID WHERE (S.[GUID] = CallbackConfirmed)) AS CallbackConfirmedPhraseName, " &
            "(SELECT P.PhraseName FROM QueueSpeechItems AS S LEFT OUTER JOIN QueuePhraseCatalog AS P ON S.PhraseGuid = P.GUID WHERE (S.[GUID] = ConfirmPrompt)) AS ConfirmPromptPhraseName, " &
            "(SELECT P.PhraseName FROM QueueSpeechItems AS S LEFT OUTER JOIN QueuePhraseCatalog AS P ON S.PhraseGuid = P.GUID WHERE (S.[GUID] = EstimatedWaitTime)) AS EstimatedWaitTimePhraseName, " &
            "(SELECT P.PhraseName FROM QueueSpeechItems AS S LEFT OUTER JOIN QueuePhraseCatalog AS P ON S.PhraseGuid = P.GUID WHERE (S.[GUID] = HoldForAgent)) AS HoldForAgentPhraseName, " &
            "(SELECT P.PhraseName FROM QueueSpeechItems AS S LEFT OUTER JOIN QueuePhraseCatalog AS P ON S.PhraseGuid = P.GUID WHERE (S.[GUID] = EntryTimeout)) AS EntryTimeoutPhraseName, " &
            "(SELECT P.PhraseName FROM QueueSpeechItems AS S LEFT OUTER JOIN QueuePhraseCatalog AS P ON S.PhraseGuid = P.GUID WHERE (S.[GUID] = InvalidEntry)) AS InvalidEntryPhraseName, " &
            "(SELECT P.PhraseName FROM QueueSpeechItems AS S LEFT OUTER JOIN QueuePhraseCatalog AS P ON S.PhraseGuid = P.GUID WHERE (S.[GUID] = PositionInQueue)) AS PositionInQueuePhraseName, " &
            "(SELECT P.PhraseName FROM QueueSpeechItems AS S LEFT OUTER JOIN QueuePhraseCatalog AS P ON S.PhraseGuid = P.GUID WHERE (S.[GUID] = TransferIntro)) AS TransferIntroPhraseName, " &
            "(SELECT P.PhraseName FROM QueueSpeechItems AS S LEFT OUTER JOIN QueuePhraseCatalog AS P ON S.PhraseGuid = P.GUID WHERE (S.[GUID] = YouEntered)) AS YouEnteredPhraseName, " &
            "(SELECT P.PhraseName FROM QueueSpeechItems AS S LEFT OUTER JOIN QueuePhraseCatalog AS P ON S.PhraseGuid = P.GUID WHERE (S.[GUID] = YouSelected)) AS YouSelectedPhraseName, " &
            "(SELECT P.PhraseName FROM QueueSpeechItems AS S LEFT OUTER JOIN QueuePhraseCatalog AS P ON S.PhraseGuid = P.GUID WHERE (S.[GUID] = ChoiceTimeout)) AS ChoiceTimeoutPhraseName, " &
            "(SELECT P.PhraseName FROM QueueSpeechItems AS S LEFT OUTER JOIN QueuePhraseCatalog AS P ON S.PhraseGuid = P.GUID WHERE (S.[GUID] = InvalidChoice)) AS InvalidChoicePhraseName, " &
            "(SELECT P.PhraseName FROM QueueSpeechItems AS S LEFT OUTER JOIN QueuePhraseCatalog AS P ON S.PhraseGuid = P.GUID WHERE (S.[GUID] = NoAgents)) AS NoAgentsPhraseName " &
            "FROM QueueSpeechSettings AS Q;"
        Me.m_SpeechSettingsDataAdapter = New SqlDataAdapter(selectCommandText, Me.m_ConnectionString)
        commandBuilder = New SqlCommandBuilder(Me.m_SpeechSettingsDataAdapter)
        ' Only UpdateCommand is assigned here. An explicitly set command takes precedence over the
        ' builder, which is left to supply insert and delete on demand.
        With Me.m_SpeechSettingsDataAdapter
            .UpdateCommand = New SqlCommand
            ' The update reuses the select command's SqlConnection object, so the Fill and the
            ' updates share one connection string.
            .UpdateCommand.Connection = .SelectCommand.Connection
            With .UpdateCommand
                .CommandType = CommandType.StoredProcedure
                .CommandText = "UpdateQueueSpeechSettings"
                ' @QueueGuid selects the settings row and is the only parameter not flagged
                ' nullable; the thirteen prompt parameters that follow are flagged nullable.
                .Parameters.Add(New SqlParameter("@QueueGuid", SqlDbType.UniqueIdentifier))
                .Parameters.Add(New SqlParameter("@CallbackConfirmed", SqlDbType.UniqueIdentifier)).IsNullable = True
                .Parameters.Add(New SqlParameter("@ConfirmPrompt", SqlDbType.UniqueIdentifier)).IsNullable = True
                .Parameters.Add(New SqlParameter("@EstimatedWaitTime", SqlDbType.UniqueIdentifier)).IsNullable = True
                .Parameters.Add(New SqlParameter("@HoldForAgent", SqlDbType.UniqueIdentifier)).IsNullable = True
                .Parameters.Add(New SqlParameter("@EntryTimeout", SqlDbType.UniqueIdentifier)).IsNullable = True
                .Parameters.Add(New SqlParameter("@InvalidEntry", SqlDbType.UniqueIdentifier)).IsNullable = True
                .Parameters.Add(New SqlParameter("@PositionInQueue", SqlDbType.UniqueIdentifier)).IsNullable = True
                .Parameters.Add(New SqlParameter("@TransferIntro", SqlDbType.UniqueIdentifier)).IsNullable = True
                .Parameters.Add(New SqlParameter("@YouEntered", SqlDbType.UniqueIdentifier)).IsNullable = True
                .Parameters.Add(New SqlParameter("@YouSelected", SqlDbType.UniqueIdentifier)).IsNullable = True
                .Parameters.Add(New SqlParameter("@ChoiceTimeout", SqlDbType.UniqueIdentifier)).IsNullable = True
                .Parameters.Add(New SqlParameter("@InvalidChoice", SqlDbType.UniqueIdentifier)).IsNullable = True
                .Parameters.Add(New SqlParameter("@NoAgents", SqlDbType.UniqueIdentifier)).IsNullable = True
            End With
        End With
        ' There is no FillSchema call here, so Fill gives the table column names and types from
        ' the result set but no primary key or constraints.
        Me.m_SpeechSettingsDataTable = New DataTable
        Me.m_SpeechSettingsDataAdapter.Fill(Me.m_SpeechSettingsDataTable)
        Me.m_SpeechSettingsBindingSource = New BindingSource
        Me.m_SpeechSettingsBindingSource.DataSource = Me.m_SpeechSettingsDataTable
        ' The filter is applied at once, so the new binding source starts out limited to the
        ' current queue.
        prvSetSpeechSettingsFilters()
    End Sub
    ''' <summary>
    ''' Shows the speech settings whose QueueGuid equals the GUID column of the current queue row,
    ''' or Guid.Empty when the queue binding source is empty. For example, a current queue with GUID
    ''' q gives the filter QueueGuid = 'q'.
    ''' </summary>
    Private Sub prvSetSpeechSettingsFilters()

        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name)
        If (Me.m_QueuesBindingSource.Count = 0) Then
            Me.m_SpeechSettingsBindingSource.Filter = "QueueGuid = '" & Guid.Empty.ToString("D") & "'"
        Else
            Me.m_SpeechSettingsBindingSource.Filter = "QueueGuid = '" & DirectCast(Me.m_QueuesBindingSource.Current, DataRowView)("GUID").ToString & "'"
        End If
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name & " Filter = '" & Me.m_SpeechSettingsBindingSource.Filter & "'")
    End Sub
    ''' <summary>
    ''' Loads all speech items with their catalog phrase name and description, and wires delete,
    ''' insert and update to stored procedures. Each prompt section then sets up its own speech item
    ''' from this shared table.
    ''' </summary>
    Private Sub prvInitializeSpeechItemsData()

        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name)

        Dim selectCommandText As String
        Dim commandBuilder As SqlCommandBuilder

        ' The LEFT OUTER JOIN keeps speech items whose PhraseGuid is NULL or has no catalog row;
        ' their PhraseName and Description are then DBNull.
        selectCommandText = "SELECT S.[GUID], S.PhraseGuid, S.NoDialOver, S.UseTTS, S.Tag, P.PhraseName, P.Description " &
            "FROM QueueSpeechItems AS S " &
            " LEFT OUTER JOIN QueuePhraseCatalog AS P ON S.PhraseGuid = P.GUID;"
        Me.m_SpeechItemsDataAdapter = New SqlDataAdapter(selectCommandText, Me.m_ConnectionString)
        commandBuilder = New SqlCommandBuilder(Me.m_SpeechItemsDataAdapter)
        With Me.m_SpeechItemsDataAdapter
            ' All three write commands are assigned explicitly, so the builder generates none of
            ' them. The joined PhraseName and Description columns are not passed to any of these
            ' procedures.
            .DeleteCommand = New SqlCommand
            .DeleteCommand.Connection = .SelectCommand.Connection
            With .DeleteCommand
                .CommandText = "DeleteSpeechItem"
                .CommandType = CommandType.StoredProcedure
                ' Deleting needs only the speech item's key.
                .Parameters.Add(New SqlParameter("@ItemGuid", SqlDbType.UniqueIdentifier))
            End With
            .InsertCommand = New SqlCommand
            .InsertCommand.Connection = .SelectCommand.Connection
            With .InsertCommand
                .CommandText = "CreateSpeechItem"
                .CommandType = CommandType.StoredProcedure
                ' Insert and update take the same five values: the item key, a nullable phrase
                ' reference, the two bit flags and a nullable Tag.
                .Parameters.Add(New SqlParameter("@ItemGuid", SqlDbType.UniqueIdentifier))
                .Parameters.Add(New SqlParameter("@PhraseGuid", SqlDbType.UniqueIdentifier)).IsNullable = True
                .Parameters.Add(New SqlParameter("@NoDialOver", SqlDbType.Bit))
                .Parameters.Add(New SqlParameter("@UseTTS", SqlDbType.Bit))
                ' The NVarChar parameter has no size, so the provider infers one from the value
                ' each time the command runs.
                .Parameters.Add(New SqlParameter("@Tag", SqlDbType.NVarChar)).IsNullable = True
            End With
            .UpdateCommand = New SqlCommand
            .UpdateCommand.Connection = .SelectCommand.Connection
            With .UpdateCommand
                .CommandText = "UpdateSpeechItem"
                .CommandType = CommandType.StoredProcedure
                .Parameters.Add(New SqlParameter("@ItemGuid", SqlDbType.UniqueIdentifier))
                .Parameters.Add(New SqlParameter("@PhraseGuid", SqlDbType.UniqueIdentifier)).IsNullable = True
                .Parameters.Add(New SqlParameter("@NoDialOver", SqlDbType.Bit))
                .Parameters.Add(New SqlParameter("@UseTTS", SqlDbType.Bit))
                .Parameters.Add(New SqlParameter("@Tag", SqlDbType.NVarChar)).IsNullable = True
            End With
        End With
        Me.m_SpeechItemsDataTable = New DataTable
        Me.m_SpeechItemsDataAdapter.FillSchema(Me.m_SpeechItemsDataTable, SchemaType.Mapped)
        Me.m_SpeechItemsDataAdapter.Fill(Me.m_SpeechItemsDataTable)
        Me.m_SpeechItemsBindingSource = New BindingSource
        Me.m_SpeechItemsBindingSource.DataSource = Me.m_SpeechItemsDataTable
        ' The section initializers run only after m_SpeechItemsDataTable and
        ' m_SpeechItemsBindingSource are assigned, so both fields are ready when they are called.
        prvInitializeGreetingPhraseSpeechItem()
        prvInitializeNoticePhraseSpeechItem()
        prvInitializeInitialMenuPromptSpeechItem()
        prvInitializeHoldingMenuPromptSpeechItem()
        prvInitializeCallbackNumberPromptSpeechItem()
        prvInitializeCallbackNumberOfferAniPrefaceSpeechItem()
        prvInitializeCallbackNumberOfferAniPromptSpeechItem()
        prvInitializeIdentificationPromptSpeechItem()
        prvInitializeSelectionPromptSpeechItem()
        prvInitializeUser0PromptSpeechItem()
        prvInitializeUser1PromptSpeechItem()
    End Sub
    ''' <summary>
    ''' Refreshes each prompt section's speech item filter. Here the holding menu prompt comes
    ''' before the initial menu prompt, the reverse of the initialization order.
    ''' </summary>
    Private Sub prvSetSpeechItemsFilters()

        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name)
        prvSetGreetingPhraseSpeechItemFilter()
        prvSetNoticePhraseSpeechItemFilter()
        prvSetHoldingMenuPromptSpeechItemFilter()
        prvSetInitialMenuPromptSpeechItemFilter()
        prvSetCallbackNumberPromptSpeechItemFilter()
        prvSetCallbackNumberOfferAniPrefaceSpeechItemFilter()
        prvSetCallbackNumberOfferAniPromptSpeechItemFilter()
        prvSetIdentificationPromptSpeechItemFilter()
        prvSetSelectionPromptSpeechItemFilter()
        prvSetUser0PromptSpeechItemFilter()
        prvSetUser1PromptSpeechItemFilter()
    End Sub

#End Region

#Region " Input Items Methods "

    ''' <summary>
    ''' Loads every QueueInputItems row with its schema and a binding source, then has each input
    ''' section set up its own input item. No write commands are assigned, so the builder generates
    ''' all three when Update runs.
    ''' </summary>
    Private Sub prvInitializeInputItemsData()

        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name)
        Dim selectCommandText As String
        Dim commandBuilder As SqlCommandBuilder
        selectCommandText = "SELECT [GUID], ItemID, ItemDescription, InputType, InputMode, InputDigitCount, Prompt, ConfirmPrompt, Timeout, Retries, ExitDigit, CancelDigit, ValidationTemplate, DisplayTag, TimeoutActions, InvalidActions FROM QueueInputItems;"
        Me.m_InputItemsDataAdapter = New SqlDataAdapter(selectCommandText, Me.m_ConnectionString)
        commandBuilder = New SqlCommandBuilder(Me.m_InputItemsDataAdapter)
        Me.m_InputItemsDataTable = New DataTable
        Me.m_InputItemsDataAdapter.FillSchema(Me.m_InputItemsDataTable, SchemaType.Mapped)
        Me.m_InputItemsDataAdapter.Fill(Me.m_InputItemsDataTable)
        Me.m_InputItemsBindingSource = New BindingSource
        Me.m_InputItemsBindingSource.DataSource = Me.m_InputItemsDataTable
        prvInitializeInitialMenuInputItem()
        prvInitializeHoldingMenuInputItem()
        prvInitializeCallbackNumberInputItem()
        prvInitializeCallbackNumberOfferAniInputItem()
        prvInitializeIdentificationInputItem()
        prvInitializeSelectionInputItem()
        prvInitializeUser0InputItem()
        prvInitializeUser1InputItem()
    End Sub
    ''' <summary>
    ''' For the holding and initial menus, the calls go from input item to its timeout action list,
    ''' then to that list's items, then to one action item, in parent-to-child order. The remaining
    ''' sections refresh only their input item filter.
    ''' </summary>
    Private Sub prvSetInputItemsFilters()

        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name)
        prvSetHoldingMenuInputItemFilter()
        prvSetHoldingMenuTimeoutActionListFilter()
        prvSetHoldingMenuTimeoutActionListItemsFilter()
        prvSetHoldingMenuTimeoutActionItemFilter()
        prvSetInitialMenuInputItemFilter()
        prvSetInitialMenuTimeoutActionListFilter()
        prvSetInitialMenuTimeoutActionListItemsFilter()
        prvSetInitialMenuTimeoutActionItemFilter()
        prvSetCallbackNumberInputItemFilter()
        prvSetCallbackNumberOfferAniInputItemFilter()
        prvSetIdentificationInputItemFilter()
        prvSetSelectionInputItemFilter()
        prvSetUser0InputItemFilter()
        prvSetUser1InputItemFilter()
    End Sub
    ''' <summary>
    ''' Asks each input section in turn to adjust its controls; no data or filters change here.
    ''' </summary>
    Private Sub prvAdjustInputItemsControls()

        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name)
        prvAdjustInitialMenuControls()
        prvAdjustHoldingMenuControls()
        prvAdjustCallbackNumberInputControls()
        prvAdjustIdentificationInputControls()
        prvAdjustSelectionInputControls()
        prvAdjustUser0InputControls()
        prvAdjustUser1InputControls()
    End Sub

#End Region

#Region " Menu Items Methods "

    ''' <summary>
    ''' Loads every QueueInputMenuItems row, ordered by InputGuid and then KeyItem so that each
    ''' input's keys are grouped and ascending. It relies on builder-generated write commands, then
    ''' sets up the initial and holding menu item sets.
    ''' </summary>
    Private Sub prvInitializeMenuItemsData()

        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name)
        Dim selectCommandText As String
        Dim commandBuilder As SqlCommandBuilder
        selectCommandText = "SELECT [GUID], InputGuid, KeyItem, KeyName, ActionType, ActionGuid, ActionParameter FROM QueueInputMenuItems ORDER BY InputGuid, KeyItem;"
        Me.m_MenuItemsDataAdapter = New SqlDataAdapter(selectCommandText, Me.m_ConnectionString)
        commandBuilder = New SqlCommandBuilder(Me.m_MenuItemsDataAdapter)
        Me.m_MenuItemsDataTable = New DataTable
        Me.m_MenuItemsDataAdapter.FillSchema(Me.m_MenuItemsDataTable, SchemaType.Mapped)
        Me.m_MenuItemsDataAdapter.Fill(Me.m_MenuItemsDataTable)
        Me.m_MenuItemsBindingSource = New BindingSource
        Me.m_MenuItemsBindingSource.DataSource = Me.m_MenuItemsDataTable
        prvInitializeInitialMenuMenuItems()
        prvInitializeHoldingMenuMenuItems()
    End Sub
    ''' <summary>
    ''' Refreshes menu item filters for four sections in the order shown; User0 has no menu items
    ''' filter here.
    ''' </summary>
    Private Sub prvSetMenuItemsFilters()

        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name)
        prvSetInitialMenuMenuItemsFilter()
        prvSetHoldingMenuMenuItemsFilter()
        prvSetSelectionMenuItemsFilter()
        prvSetUser1MenuItemsFilter()
    End Sub
    Private Sub prvAdjustMenuItemsControls()

        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name)
        prvAdjustInitialMenuMenuItemsControls()
        prvAdjustHoldingMenuMenuItemsControls()
    End Sub

#End Region

#Region " Selection Items Methods "

    ''' <summary>
    ''' Loads menu items joined with their selection items and phrases into one editable table, then
    ''' sets up the selection and User1 menus from it. Writes go through explicit commands because
    ''' the select spans three tables.
    ''' </summary>
    Private Sub prvInitializeMenuSelectionItemsData()

        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name)
        Dim selectCommandText As String
        Dim commandBuilder As SqlCommandBuilder

        ' QueueInputMenuItems is the preserved side of the outer joins, so each menu item is
        ' returned even when its ActionGuid matches no selection item; the selection and phrase
        ' columns are then NULL. Each value() call reads the first text node at its path from the
        ' DisplayTag XML, or NULL if the path is missing. Only the first TeamQGridValueLink is
        ' read, because of the [1]. For example, a tag whose DisplayValue element holds Sales
        ' gives DisplayValue = 'Sales'.
        selectCommandText = "SELECT M.[GUID], M.InputGuid, M.KeyItem, M.KeyName, M.ActionType, M.ActionGuid, M.ActionParameter, " &
            "S.Phrase, P.PhraseName, P.[Description], " &
            "S.DisplayTag, " &
            "S.DisplayTag.value('(/TeamQGridValue/DisplayValue/node())[1]', 'nvarchar(max)') AS DisplayValue, " &
            "S.DisplayTag.value('(/TeamQGridValue/Links/TeamQGridValueLink/FileName/node())[1]', 'nvarchar(max)') AS LinkFileName, " &
            "S.DisplayTag.value('(/TeamQGridValue/Links/TeamQGridValueLink/Arguments/node())[1]', 'nvarchar(max)') AS LinkArguments, " &
            "S.DisplayTag.value('(/TeamQGridValue/Links/TeamQGridValueLink/Name/node())[1]', 'nvarchar(max)') AS LinkName, " &
            "S.[Priority] " &
            "FROM QueuePhraseCatalog AS P " &
            "RIGHT OUTER JOIN QueueInputSelectionItems AS S " &
            "ON P.[GUID] = S.Phrase " &
            "RIGHT OUTER JOIN QueueInputMenuItems AS M " &
            "ON S.[GUID] = M.ActionGuid " &
            "ORDER BY M.InputGuid, M.KeyItem;"
        Me.m_MenuSelectionItemsDataAdapter = New SqlDataAdapter(selectCommandText, Me.m_ConnectionString)
        commandBuilder = New SqlCommandBuilder(Me.m_MenuSelectionItemsDataAdapter)
        With Me.m_MenuSelectionItemsDataAdapter
            .DeleteCommand = New SqlCommand
            .DeleteCommand.Connection = .SelectCommand.Connection
            With .DeleteCommand
                ' The delete is plain SQL that removes only the QueueInputMenuItems row by key. It
                ' does not remove the selection item that the row references through ActionGuid.
                .CommandText = "DELETE FROM QueueInputMenuItems WHERE [GUID] = @ItemGuid;"
                .CommandType = CommandType.Text
                .Parameters.Add(New SqlParameter("@ItemGuid", SqlDbType.UniqueIdentifier))
            End With
            .InsertCommand = New SqlCommand
            .InsertCommand.Connection = .SelectCommand.Connection
            ' The insert sends both the menu item fields and the selection item fields (phrase,
            ' DisplayTag, Priority) to a single procedure.
            With .InsertCommand
                .CommandText = "CreateMenuSelectionItem"
                .CommandType = CommandType.StoredProcedure
                .Parameters.Add(New SqlParameter("@ItemGuid", SqlDbType.UniqueIdentifier))
                .Parameters.Add(New SqlParameter("@InputGuid", SqlDbType.UniqueIdentifier))
                .Parameters.Add(New SqlParameter("@KeyItem", SqlDbType.Int))
                .Parameters.Add(New SqlParameter("@KeyName", SqlDbType.VarChar))
                .Parameters.Add(New SqlParameter("@ActionType", SqlDbType.Int))
                .Parameters.Add(New SqlParameter("@ActionGuid", SqlDbType.UniqueIdentifier)).IsNullable = True
                .Parameters.Add(New SqlParameter("@ActionParameter", SqlDbType.VarChar))
                .Parameters.Add(New SqlParameter("@Phrase", SqlDbType.UniqueIdentifier)).IsNullable = True
                .Parameters.Add(New SqlParameter("@DisplayTag", SqlDbType.VarChar))
                .Parameters.Add(New SqlParameter("@Priority", SqlDbType.Int))
            End With
            .UpdateCommand = New SqlCommand
            .UpdateCommand.Connection = .SelectCommand.Connection
            ' The update takes no InputGuid, KeyItem or KeyName, so this adapter cannot change a
            ' menu item's input or key after it is created.
            With .UpdateCommand
                .CommandText = "UpdateMenuSelectionItem"
                .CommandType = CommandType.StoredProcedure
                .Parameters.Add(New SqlParameter("@ItemGuid", SqlDbType.UniqueIdentifier))
                .Parameters.Add(New SqlParameter("@ActionType", SqlDbType.Int))
                .Parameters.Add(New SqlParameter("@ActionGuid", SqlDbType.UniqueIdentifier)).IsNullable = True
                .Parameters.Add(New SqlParameter("@ActionParameter", SqlDbType.VarChar))
                .Parameters.Add(New SqlParameter("@Phrase", SqlDbType.UniqueIdentifier)).IsNullable = True
                .Parameters.Add(New SqlParameter("@DisplayTag", SqlDbType.VarChar))
                .Parameters.Add(New SqlParameter("@Priority", SqlDbType.Int))
            End With
        End With
        ' The table is named, and there is no FillSchema call, so it has no primary key. The
        ' extracted XML columns arrive as ordinary nvarchar columns.
        Me.m_MenuSelectionItemsDataTable = New DataTable("MenuSelectionItems")
        Me.m_MenuSelectionItemsDataAdapter.Fill(Me.m_MenuSelectionItemsDataTable)
        Me.m_MenuSelectionItemsBindingSource = New BindingSource
        Me.m_MenuSelectionItemsBindingSource.DataSource = Me.m_MenuSelectionItemsDataTable
        prvInitializeSelectionMenuItems()
        prvInitializeUser1MenuItems()
    End Sub
    ''' <summary>
    ''' Loads all selection items with their schema and a binding source. Writes use
    ''' builder-generated commands, and no filter or section initializer is applied.
    ''' </summary>
    Private Sub prvInitializeSelectionItemsData()

        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name)
        Dim selectCommandText As String
        Dim commandBuilder As SqlCommandBuilder
        selectCommandText = "SELECT [GUID], Phrase, DisplayTag, Priority FROM QueueInputSelectionItems;"
        Me.m_SelectionItemsDataAdapter = New SqlDataAdapter(selectCommandText, Me.m_ConnectionString)
        commandBuilder = New SqlCommandBuilder(Me.m_SelectionItemsDataAdapter)
        Me.m_SelectionItemsDataTable = New DataTable
        Me.m_SelectionItemsDataAdapter.FillSchema(Me.m_SelectionItemsDataTable, SchemaType.Mapped)
        Me.m_SelectionItemsDataAdapter.Fill(Me.m_SelectionItemsDataTable)
        Me.m_SelectionItemsBindingSource = New BindingSource
        Me.m_SelectionItemsBindingSource.DataSource = Me.m_SelectionItemsDataTable
    End Sub

#End Region

#Region " Teams DataTable Methods "

    ''' <summary>
    ''' Builds the teams lookup table. When m_SupervisorGUID equals its default value, every team is
    ''' loaded in server order; otherwise only teams where that agent's membership has Supervisor =
    ''' 1 are loaded, ordered by TeamID.
    ''' </summary>
    Private Sub prvInitializeTeamsDataTable()

        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name)
        Dim selectCommandText As String

        If (Me.m_SupervisorGUID = Nothing) Then
            ' get all teams
            selectCommandText = "SELECT [GUID], TeamID, TeamName FROM Teams;"
        Else
            'get only teams that the logged in Supervisor is a member of
            selectCommandText = "SELECT Teams.[GUID], Teams.TeamID, Teams.TeamName FROM Teams INNER JOIN Memberships ON Teams.[GUID] = Memberships.TeamGUID WHERE (Memberships.Supervisor = 1) AND (Memberships.AgentGUID = " & "'" & Me.m_SupervisorGUID.ToString("D") & "') ORDER BY Teams.TeamID;"
        End If
        ' No command builder or binding source is created, and the table is only filled.
        Me.m_TeamsDataAdapter = New SqlDataAdapter(selectCommandText, Me.m_ConnectionString)
        Me.m_TeamsDataTable = New DataTable
        Me.m_TeamsDataAdapter.FillSchema(Me.m_TeamsDataTable, SchemaType.Mapped)
        Me.m_TeamsDataAdapter.Fill(Me.m_TeamsDataTable)
    End Sub

#End Region


End Class
