' Keeps the queue editor in step with the queue table and saves queue rows to SQL Server. When the
' selected queue changes, the child list handlers are detached and every dependent binding source
' is re-filtered to that queue. The detail control groups are then enabled or disabled and
' adjusted, and the handlers are attached again. During a save, the adapter's RowUpdating handler
' copies row values into the insert, update or delete command parameters, and RowUpdated traces
' the outcome. Editing QueueID renames the queue's linked action lists, input items and hold music
' list to match.
Imports System.Data.SqlClient

Partial Public Class ManageQueuesForm
    Inherits System.Windows.Forms.Form
    '---------------------------------------------------------------------------
    ' Manage all of the parameters used to establish the call-center structure.
    '---------------------------------------------------------------------------


    Private Sub m_QueuesBindingSource_CurrentChanged(sender As Object, e As System.EventArgs)
        ' Runs each time a different queue row becomes current, including when the list empties or
        ' a new row is added.
        TeamQTrace.TraceVerbose(System.Reflection.MethodInfo.GetCurrentMethod().Name)
        ' Only a call that finds the form showing the default cursor sets the wait cursor and
        ' suspends updates. A call made while the wait cursor is already up leaves both to the
        ' outer caller, because the Finally block only undoes what this call started.
        Dim current_change As Boolean = Me.Cursor.Equals(Cursors.Default)
        Try
            If current_change Then
                Cursor.Hide()
                Cursor.Current = Cursors.WaitCursor
                Cursor.Show()
                ' Paired with ResumeUpdates in the Finally block, so redrawing comes back on even
                ' if a filter or adjust step throws.
                ClientFormGlobals.SuspendUpdates(Me)
            End If

            'Clear manual selections that would override the databindings
            RemoveHandler m_ActionListsBindingSource.ListChanged, AddressOf m_ActionListsBindingSource_ListChanged
            ' Each child list handler is detached while the filters change. Otherwise the
            ' ListChanged events raised by refiltering would run those handlers for the old queue
            ' part-way through the switch. They are reattached in Finally.
            RemoveHandler m_ActionListItemsBindingSource.ListChanged, AddressOf m_ActionListItemsBindingSource_ListChanged
            RemoveHandler m_InputItemsBindingSource.ListChanged, AddressOf m_InputItemsBindingSource_ListChanged
            RemoveHandler m_MenuItemsBindingSource.ListChanged, AddressOf m_MenuItemsBindingSource_ListChanged
            RemoveHandler m_MenuSelectionItemsBindingSource.ListChanged, AddressOf m_MenuSelectionItemsBindingSource_ListChanged
            RemoveHandler m_MusicListItemsBindingSource.ListChanged, AddressOf m_MusicListItemsBindingSource_ListChanged
            RemoveHandler m_MusicListsBindingSource.ListChanged, AddressOf m_MusicListsBindingSource_ListChanged
            RemoveHandler m_SpeechItemsBindingSource.ListChanged, AddressOf m_SpeechItemsBindingSource_ListChanged
            RemoveHandler m_SpeechSettingsBindingSource.ListChanged, AddressOf m_SpeechSettingsBindingSource_ListChanged

            ' Each grid is checked for Nothing before its current cell is cleared, so the handler
            ' does not fail when that grid has not been created.
            If DataGridViewInputSelectionChoices IsNot Nothing Then
                DataGridViewInputSelectionChoices.CurrentCell = Nothing
            End If

            If DataGridViewInputUser1Choices IsNot Nothing Then
                DataGridViewInputUser1Choices.CurrentCell = Nothing
            End If

            ' Re-filters every dependent binding source to the newly current queue before any
            ' controls are enabled or adjusted, so those steps read the new queue's rows.
            prvSetQueueActionListItemFilters()
            prvSetActionListFilters()
            prvSetActionListItemsFilters()
            prvSetActionItemFilters()
            prvSetInputItemsFilters()
            prvSetMenuItemsFilters()
            prvSetSpeechItemsFilters()
            prvSetMusicListsFilters()
            ' Mono's binding source raises no CurrentChanged when this filter empties the music lists or a new
            ' queue's list joins them, so the hold phrases box would keep the last queue's phrases.
            If Type.GetType("Mono.Runtime") IsNot Nothing Then prvSetMusicListItemsFilters()
            ' Speech settings are re-filtered last, on every runtime. The music list items step
            ' above runs only when the Mono runtime type is present.
            prvSetSpeechSettingsFilters()

            ' Current is Nothing when the queue list is empty, for example after the last queue is
            ' deleted or a filter hides them all, so every detail group is disabled.
            If m_QueuesBindingSource.Current Is Nothing Then
                prvEnableMusicListControls(False)
                prvEnableQueueSettingsControls(False)
                prvEnableSpeechSettingsControls(False)
                prvEnableQueueDialogControls(False)
                prvEnableStandardInputControls(False)
                prvEnableCustomInputControls(False)
            Else
                ' A row just created by AddNew reports IsNew until it is committed. Its detail
                ' groups stay disabled until then, because linked items keyed to a queue that is
                ' not yet stored cannot be edited.
                If DirectCast(m_QueuesBindingSource.Current, DataRowView).IsNew Then
                    prvEnableMusicListControls(False)
                    prvEnableQueueSettingsControls(False)
                    prvEnableSpeechSettingsControls(False)
                    prvEnableQueueDialogControls(False)
                    prvEnableStandardInputControls(False)
                    prvEnableCustomInputControls(False)
                Else
                    ' Only a committed, existing queue row enables all six detail groups.
                    prvEnableMusicListControls(True)
                    prvEnableQueueSettingsControls(True)
                    prvEnableSpeechSettingsControls(True)
                    prvEnableQueueDialogControls(True)
                    prvEnableStandardInputControls(True)
                    prvEnableCustomInputControls(True)
                End If
            End If

            ' The adjust steps run in every branch, after enabling, so each group can refine its
            ' own control states against the filtered lists.
            prvAdjustMusicListControls()
            prvAdjustMusicListItemsControls()
            prvAdjustQueueSettingsControls()
            prvAdjustActionListItemsControls()
            prvAdjustInputItemsControls()
            prvAdjustMenuItemsControls()
        Finally
            ' Undoes the suspend and wait cursor only when this call set them, matching the check
            ' made on entry.
            If current_change Then
                ClientFormGlobals.ResumeUpdates(Me)
                Cursor.Hide()
                Cursor.Current = Cursors.Default
                Cursor.Show()
            End If

            ' Reattaching in Finally means an exception during refiltering cannot leave the child
            ' lists without their handlers.
            AddHandler m_ActionListsBindingSource.ListChanged, AddressOf m_ActionListsBindingSource_ListChanged
            AddHandler m_ActionListItemsBindingSource.ListChanged, AddressOf m_ActionListItemsBindingSource_ListChanged
            AddHandler m_InputItemsBindingSource.ListChanged, AddressOf m_InputItemsBindingSource_ListChanged
            AddHandler m_MenuItemsBindingSource.ListChanged, AddressOf m_MenuItemsBindingSource_ListChanged
            AddHandler m_MenuSelectionItemsBindingSource.ListChanged, AddressOf m_MenuSelectionItemsBindingSource_ListChanged
            AddHandler m_MusicListItemsBindingSource.ListChanged, AddressOf m_MusicListItemsBindingSource_ListChanged
            AddHandler m_MusicListsBindingSource.ListChanged, AddressOf m_MusicListsBindingSource_ListChanged
            AddHandler m_SpeechItemsBindingSource.ListChanged, AddressOf m_SpeechItemsBindingSource_ListChanged
            AddHandler m_SpeechSettingsBindingSource.ListChanged, AddressOf m_SpeechSettingsBindingSource_ListChanged
        End Try
        TeamQTrace.TraceDebug(System.Reflection.MethodInfo.GetCurrentMethod().Name & " Exit")
    End Sub

    ''' <summary>
    ''' Only traces. No state changes when a field of the current queue is edited.
    ''' </summary>
    Private Sub m_QueuesBindingSource_CurrentItemChanged(sender As Object, e As System.EventArgs)
        TeamQTrace.TraceVerbose(System.Reflection.MethodInfo.GetCurrentMethod().Name)
    End Sub

    ''' <summary>
    ''' Runs on adds, deletes, moves and resets of the queue list. The change type and indexes are
    ''' traced, and then the buttons are refreshed, because their states depend on the list's
    ''' contents.
    ''' </summary>
    Private Sub m_QueuesBindingSource_ListChanged(sender As Object, e As System.ComponentModel.ListChangedEventArgs)
        TeamQTrace.TraceVerbose(System.Reflection.MethodInfo.GetCurrentMethod().Name & " ListChangedType=" & e.ListChangedType.ToString &
                            " NewIndex=" & e.NewIndex.ToString & " OldIndex=" & e.OldIndex.ToString)
        prvSetButtonStates()
    End Sub

    ''' <summary>
    ''' Runs after each queue row is sent to the database and only writes a trace line with the
    ''' row's identity, state and error flag.
    ''' </summary>
    Private Sub m_QueuesDataAdapter_RowUpdated(ByVal sender As Object, ByVal e As System.Data.SqlClient.SqlRowUpdatedEventArgs) _
        Handles m_QueuesDataAdapter.RowUpdated
        ' A deleted row has no Current version, and reading its fields without a version throws,
        ' so its Original values are traced instead.
        If e.Row.RowState = DataRowState.Deleted Then
            TeamQTrace.TraceEvent(System.Reflection.MethodInfo.GetCurrentMethod().Name & " QueueID=" & e.Row.Item("QueueID", DataRowVersion.Original).ToString &
                              " QueueName=" & e.Row.Item("QueueName", DataRowVersion.Original).ToString &
                              " State=" & e.Row.RowState.ToString & " HasErrors=" & e.Row.HasErrors.ToString)
        Else
            TeamQTrace.TraceEvent(System.Reflection.MethodInfo.GetCurrentMethod().Name & " QueueID=" & e.Row.Item("QueueID").ToString &
                                  " QueueName=" & e.Row.Item("QueueName").ToString &
                                  " State=" & e.Row.RowState.ToString & " HasErrors=" & e.Row.HasErrors.ToString)
        End If
    End Sub

    ''' <summary>
    ''' Runs before each queue row's command executes and fills that command's parameters from the
    ''' row.
    ''' </summary>
    Private Sub m_QueuesDataAdapter_RowUpdating(ByVal sender As Object, ByVal e As System.Data.SqlClient.SqlRowUpdatingEventArgs) _
        Handles m_QueuesDataAdapter.RowUpdating
        ' When the shared helper reports true for this row and the QueueID column, the handler
        ' returns early, without tracing or setting any parameter.
        If ClientFormGlobals.SkipBlankNewRow(e, "QueueID") Then Exit Sub
        ' An added row has no Original version, so its current values are traced.
        If e.Row.RowState = DataRowState.Added Then
            TeamQTrace.TraceEvent(System.Reflection.MethodInfo.GetCurrentMethod().Name & " QueueID=" & e.Row.Item("QueueID").ToString &
                                  " QueueName=" & e.Row.Item("QueueName").ToString &
                                  " State=" & e.Row.RowState.ToString & " HasErrors=" & e.Row.HasErrors.ToString)
        Else
            ' Modified and deleted rows are traced with their Original values, that is, the
            ' QueueID and QueueName as last loaded or saved.
            TeamQTrace.TraceEvent(System.Reflection.MethodInfo.GetCurrentMethod().Name & " QueueID=" & e.Row.Item("QueueID", DataRowVersion.Original).ToString &
                                  " QueueName=" & e.Row.Item("QueueName", DataRowVersion.Original).ToString &
                                  " State=" & e.Row.RowState.ToString & " HasErrors=" & e.Row.HasErrors.ToString)
        End If

        ' The row state picks which of the adapter's three commands receives parameters. Each
        ' command's parameter set must already contain every name used below, or the indexer
        ' lookup fails.
        Select Case e.Row.RowState
            Case DataRowState.Deleted
                With m_QueuesDataAdapter.DeleteCommand
                    ' The delete command needs only the key, and it must come from the Original
                    ' version because a deleted row's current values cannot be read.
                    .Parameters("@QueueGUID").Value = CType(e.Row("GUID", DataRowVersion.Original), Guid)
                End With
            Case DataRowState.Modified
                With m_QueuesDataAdapter.UpdateCommand
                    ' The update is keyed by the row's GUID, and every editable column is copied
                    ' as it stands after the edit.
                    .Parameters("@QueueGUID").Value = CType(e.Row("GUID"), Guid)
                    .Parameters("@QueueID").Value = e.Row("QueueID")
                    .Parameters("@QueueName").Value = e.Row("QueueName")
                    ' PrimaryTeam, OverflowTeam and OverflowPriority may be empty. CType of DBNull
                    ' to Guid throws InvalidCastException, so an empty value is passed on as
                    ' DBNull to store NULL.
                    If IsDBNull(e.Row("PrimaryTeam")) Then
                        .Parameters("@PrimaryTeam").Value = System.DBNull.Value
                    Else
                        .Parameters("@PrimaryTeam").Value = CType(e.Row("PrimaryTeam"), Guid)
                    End If
                    .Parameters("@CallPriority").Value = e.Row("CallPriority")
                    .Parameters("@PromptInterval").Value = e.Row("PromptInterval")
                    .Parameters("@PromptCount").Value = e.Row("PromptCount")
                    ' These list references are cast straight to Guid, so the row must hold a
                    ' value in each of them by the time it is saved.
                    .Parameters("@QueueActionList").Value = CType(e.Row("QueueActionList"), Guid)
                    .Parameters("@NoAgentsActionList").Value = CType(e.Row("NoAgentsActionList"), Guid)
                    .Parameters("@MaxWaitActionList").Value = CType(e.Row("MaxWaitActionList"), Guid)
                    If IsDBNull(e.Row("OverflowTeam")) Then
                        .Parameters("@OverflowTeam").Value = System.DBNull.Value
                    Else
                        .Parameters("@OverflowTeam").Value = CType(e.Row("OverflowTeam"), Guid)
                    End If
                    .Parameters("@OverflowMode").Value = e.Row("OverflowMode")
                    .Parameters("@OverflowWaitSeconds").Value = e.Row("OverflowWaitSeconds")
                    .Parameters("@OverflowCallsWaiting").Value = e.Row("OverflowCallsWaiting")
                    If IsDBNull(e.Row("OverflowPriority")) Then
                        .Parameters("@OverflowPriority").Value = System.DBNull.Value
                    Else
                        .Parameters("@OverflowPriority").Value = e.Row("OverflowPriority")
                    End If
                    .Parameters("@TTSEnabled").Value = e.Row("TTSEnabled")
                    .Parameters("@TTSLanguageID").Value = e.Row("TTSLanguageID")
                    .Parameters("@TTSChannelWait").Value = e.Row("TTSChannelWait")
                    .Parameters("@HoldMusicList").Value = CType(e.Row("HoldMusicList"), Guid)
                    .Parameters("@PromptOnHold").Value = e.Row("PromptOnHold")
                    .Parameters("@MaxCallsWaiting").Value = e.Row("MaxCallsWaiting")
                    ' On update, an empty MaxCallsWaiting is sent as 0. For example, a row with
                    ' MaxCallsWaiting cleared saves 0 rather than NULL.
                    If IsDBNull(e.Row("MaxCallsWaiting")) Then
                        .Parameters("@MaxCallsWaiting").Value = 0
                    Else
                        .Parameters("@MaxCallsWaiting").Value = e.Row("MaxCallsWaiting")
                    End If

                    ' On update, an empty MaxCallsActionList is sent as Guid.Empty rather than
                    ' NULL, so the column always receives a Guid.
                    If IsDBNull(e.Row("MaxCallsActionList")) Then
                        .Parameters("@MaxCallsActionList").Value = Guid.Empty
                    Else
                        .Parameters("@MaxCallsActionList").Value = CType(e.Row("MaxCallsActionList"), Guid)
                    End If
                End With
            ' The insert command receives the same columns as the update, keyed by the new row's
            ' GUID.
            Case DataRowState.Added
                With m_QueuesDataAdapter.InsertCommand
                    .Parameters("@QueueGUID").Value = CType(e.Row("GUID"), Guid)
                    .Parameters("@QueueID").Value = e.Row("QueueID")
                    .Parameters("@QueueName").Value = e.Row("QueueName")
                    If IsDBNull(e.Row("PrimaryTeam")) Then
                        .Parameters("@PrimaryTeam").Value = System.DBNull.Value
                    Else
                        .Parameters("@PrimaryTeam").Value = CType(e.Row("PrimaryTeam"), Guid)
                    End If
                    .Parameters("@CallPriority").Value = e.Row("CallPriority")
                    .Parameters("@PromptInterval").Value = e.Row("PromptInterval")
                    .Parameters("@PromptCount").Value = e.Row("PromptCount")
                    .Parameters("@QueueActionList").Value = CType(e.Row("QueueActionList"), Guid)
                    .Parameters("@NoAgentsActionList").Value = CType(e.Row("NoAgentsActionList"), Guid)
                    .Parameters("@MaxWaitActionList").Value = CType(e.Row("MaxWaitActionList"), Guid)
                    If IsDBNull(e.Row("OverflowTeam")) Then
                        .Parameters("@OverflowTeam").Value = System.DBNull.Value
                    Else
                        .Parameters("@OverflowTeam").Value = CType(e.Row("OverflowTeam"), Guid)
                    End If
                    .Parameters("@OverflowMode").Value = e.Row("OverflowMode")
                    .Parameters("@OverflowWaitSeconds").Value = e.Row("OverflowWaitSeconds")
                    .Parameters("@OverflowCallsWaiting").Value = e.Row("OverflowCallsWaiting")
                    If IsDBNull(e.Row("OverflowPriority")) Then
                        .Parameters("@OverflowPriority").Value = System.DBNull.Value
                    Else
                        .Parameters("@OverflowPriority").Value = e.Row("OverflowPriority")
                    End If
                    .Parameters("@TTSEnabled").Value = e.Row("TTSEnabled")
                    .Parameters("@TTSLanguageID").Value = e.Row("TTSLanguageID")
                    .Parameters("@TTSChannelWait").Value = e.Row("TTSChannelWait")
                    .Parameters("@HoldMusicList").Value = CType(e.Row("HoldMusicList"), Guid)
                    .Parameters("@PromptOnHold").Value = e.Row("PromptOnHold")
                    .Parameters("@MaxCallsWaiting").Value = e.Row("MaxCallsWaiting")
                    .Parameters("@MaxCallsActionList").Value = CType(e.Row("MaxCallsActionList"), Guid)
                End With
            ' Unchanged or detached rows need no parameters.
            Case Else
                'Do Nothing
        End Select
    End Sub


    ''' <summary>
    ''' Runs after any column of a queue row is changed. It traces the change, and only a QueueID
    ''' change triggers the renames below.
    ''' </summary>
    Private Sub m_QueuesDataTable_ColumnChanged(ByVal sender As Object, ByVal e As System.Data.DataColumnChangeEventArgs) _
        Handles m_QueuesDataTable.ColumnChanged
        ' Rows that have an Original version were loaded or accepted before, so the trace shows
        ' the old and new values. A freshly added row only has its new value to show.
        If e.Row.HasVersion(DataRowVersion.Original) Then
            TeamQTrace.TraceDebug(System.Reflection.MethodInfo.GetCurrentMethod().Name & " " & e.Column.ColumnName & " changed from " &
                                  e.Row.Item(e.Column.Ordinal, DataRowVersion.Current).ToString & " to " & e.Row.Item(e.Column.Ordinal, DataRowVersion.Proposed).ToString)
        Else
            TeamQTrace.TraceDebug(System.Reflection.MethodInfo.GetCurrentMethod().Name & " " & e.Column.ColumnName &
                                 " set to " & e.Row.Item(e.Column.Ordinal).ToString)
        End If
        Select Case e.Column.ColumnName
            ' Renaming a queue renames every linked action list and input item that already
            ' exists, giving each "<new QueueID> <suffix>". For example, QueueID "Sales" turns the
            ' max-wait list into "Sales Max Wait". An item whose GUID is Guid.Empty has not been
            ' created yet and is left alone.
            Case "QueueID"
                'If required items have been created, keep them in synch with the QueueID
                If Me._callbackNumberActionList.GUID <> Guid.Empty Then
                    ' e.ProposedValue is the new QueueID, so each name is rebuilt from the value
                    ' being set rather than the one being replaced.
                    Me._callbackNumberActionList.Name = e.ProposedValue & " CallbackNumber"
                End If
                If Me._callbackNumberInputItem.GUID <> Guid.Empty Then
                    Me._callbackNumberInputItem.ItemID = e.ProposedValue & " CallbackNumber"
                End If
                If Me._callbackNumberOfferAniInputItem.GUID <> Guid.Empty Then
                    Me._callbackNumberOfferAniInputItem.ItemID = e.ProposedValue & " OfferCallingParty"
                End If
                If Me._holdingMenuActionList.GUID <> Guid.Empty Then
                    Me._holdingMenuActionList.Name = e.ProposedValue & " HoldingMenu"
                End If
                If Me._holdingMenuInputItem.GUID <> Guid.Empty Then
                    Me._holdingMenuInputItem.ItemID = e.ProposedValue & " HoldingMenu"
                End If
                If Me._identificationActionList.GUID <> Guid.Empty Then
                    Me._identificationActionList.Name = e.ProposedValue & " Identification"
                End If
                If Me._identificationInputItem.GUID <> Guid.Empty Then
                    Me._identificationInputItem.ItemID = e.ProposedValue & " Identification"
                End If
                If Me._initialMenuActionList.GUID <> Guid.Empty Then
                    Me._initialMenuActionList.Name = e.ProposedValue & " InitialMenu"
                End If
                If Me._initialMenuInputItem.GUID <> Guid.Empty Then
                    Me._initialMenuInputItem.ItemID = e.ProposedValue & " InitialMenu"
                End If
                If Me._maxWaitActionList.GUID <> Guid.Empty Then
                    Me._maxWaitActionList.Name = e.ProposedValue & " Max Wait"
                End If
                If Me._maxCallsActionList.GUID <> Guid.Empty Then
                    Me._maxCallsActionList.Name = e.ProposedValue & " Max Calls"
                End If
                If Me._noAgentsActionList.GUID <> Guid.Empty Then
                    Me._noAgentsActionList.Name = e.ProposedValue & " No Agents"
                End If
                If Me._queueActionList.GUID <> Guid.Empty Then
                    Me._queueActionList.Name = e.ProposedValue & " Queue"
                End If
                If Me._selectionActionList.GUID <> Guid.Empty Then
                    Me._selectionActionList.Name = e.ProposedValue & " Selection"
                End If
                If Me._selectionInputItem.GUID <> Guid.Empty Then
                    Me._selectionInputItem.ItemID = e.ProposedValue & " Selection"
                End If
                If Me._user0ActionList.GUID <> Guid.Empty Then
                    Me._user0ActionList.Name = e.ProposedValue & " User0"
                End If
                If Me._user0InputItem.GUID <> Guid.Empty Then
                    Me._user0InputItem.ItemID = e.ProposedValue & " User0"
                End If
                If Me._user1ActionList.GUID <> Guid.Empty Then
                    Me._user1ActionList.Name = e.ProposedValue & " User1"
                End If
                If Me._user1InputItem.GUID <> Guid.Empty Then
                    Me._user1InputItem.ItemID = e.ProposedValue & " User1"
                End If

                ' Finds the music list row whose GUID matches this queue's HoldMusicList. GUIDs
                ' are compared as strings in the DataTable filter syntax.
                Dim mlRows As DataRow() = m_MusicListsDataTable.Select("GUID = '" & CType(e.Row("HoldMusicList"), Guid).ToString & "'")
                If mlRows.Count > 0 Then
                    ' Only the first match is renamed, and it takes the bare QueueID with no
                    ' suffix. For example, QueueID "Sales" sets its hold music list's MusicListID
                    ' to "Sales". When no row matches, nothing is renamed.
                    mlRows(0)("MusicListID") = e.ProposedValue
                End If
            Case Else
                'Do Nothing
        End Select
    End Sub
End Class
