Imports System.Linq
Imports System.Net.NetworkInformation
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports BELNETIA.TeamQClient
Imports AxWMPLib
Imports Microsoft.Win32
Imports WMPLib
Imports System.ComponentModel
Imports System.Data.SqlClient

Partial Public Class ManageQueuesForm
    Inherits System.Windows.Forms.Form

    'This constant contains the index of the last speech setting; it is used to loop through the columns

    'This is the menu binding source for music lists in the column combo box

    'This is the menu binding source for music list items in the column combo box

    'This is the menu binding source for speech items in the column combo box

    'This is the menu binding source for action lists in the column combo box

    'This is the menu binding source for action list items in the column combo box

    'This is a data table containing the teams

    Private Sub m_QueuesDataTable_ColumnChanging(sender As Object, e As DataColumnChangeEventArgs)
        Dim proposedValue As String = ""
        If e.ProposedValue IsNot Nothing Then
            proposedValue = e.ProposedValue.ToString
        End If
        ' A row that has never been accepted has no Original version, so only the new value can be
        ' logged for it.
        If e.Row.HasVersion(DataRowVersion.Original) Then
            TeamQTrace.TraceDebug(Reflection.MethodBase.GetCurrentMethod.Name & " " & e.Column.ColumnName & " changing from " & e.Row.Item(e.Column.Ordinal, DataRowVersion.Current).ToString & " to " & proposedValue)
        Else
            TeamQTrace.TraceDebug(Reflection.MethodBase.GetCurrentMethod.Name & " Setting " & e.Column.ColumnName & " to " & proposedValue)
        End If

        If e.Column.ColumnName = "QueueID" Then

            If String.IsNullOrEmpty(proposedValue) Then
                e.Row.RowError = "QueueID cannot be blank"
                Return

            Else

                ' Setting RowError only records the problem and does not cancel the edit, so the
                ' duplicate or blank value is still stored in the row.
                If ClientFormGlobals.OtherRowHolds(m_QueuesBindingSource, "QueueID", proposedValue, e.Row) Then
                    e.Row.RowError = "QueueID " & proposedValue & " already exists"
                    Return
                End If
                'Clear any error messages.
                e.Row.ClearErrors()
                Return
            End If

        ElseIf e.Column.ColumnName = "PrimaryTeamID" Then

            'If the current value is null then clear the matching Team GUID and name
            If String.IsNullOrEmpty(proposedValue) Then

                e.Row.Item("PrimaryTeam") = DBNull.Value
                e.Row.Item("PrimaryTeamName") = DBNull.Value
                TeamQTrace.TraceVerbose(Reflection.MethodBase.GetCurrentMethod.Name & " PrimaryTeam cleared")

                'Clear any error messages.
                e.Row.ClearErrors()
            Else
                ' Quotes are doubled for the DataTable filter syntax, so a TeamID such as O'Neil
                ' becomes TeamID='O''Neil' instead of breaking the expression.
                Dim matchingRows() As DataRow = m_TeamsDataTable.Select(String.Format("{0}='{1}'", "TeamID", proposedValue.Replace("'", "''")))
                If matchingRows.Count = 0 Then
                    e.Row.RowError = "TeamID " & proposedValue & " does not exist"
                Else
                    Dim proposedTeamGuidValue As Object = matchingRows(0).Item("GUID")

                    'Verify that the PrimaryTeam is different than the OverflowTeam
                    If Not IsDBNull(e.Row.Item("OverflowTeam")) AndAlso e.Row.Item("OverflowTeam") = proposedTeamGuidValue Then
                        'They are the same. Show and error message
                        e.Row.RowError = "PrimaryTeam and OverflowTeam must be different"
                    Else
                        'They are different - continue
                        e.Row.Item("PrimaryTeam") = proposedTeamGuidValue
                        e.Row.Item("PrimaryTeamName") = matchingRows(0).Item("TeamName")
                        TeamQTrace.TraceVerbose(Reflection.MethodBase.GetCurrentMethod.Name & " PrimaryTeam set to '" & e.Row.Item("PrimaryTeam").ToString & "'")

                        'Clear any error messages.
                        e.Row.ClearErrors()
                    End If
                End If
            End If

        ElseIf e.Column.ColumnName = "OverflowTeamID" Then

            'If the current value is null then clear the matching Team GUID and name
            If String.IsNullOrEmpty(proposedValue) Then

                e.Row.Item("OverflowTeam") = DBNull.Value
                e.Row.Item("OverflowTeamName") = DBNull.Value
                TeamQTrace.TraceVerbose(Reflection.MethodBase.GetCurrentMethod.Name & " OverflowTeam cleared")

                'Disable overflow controls
                prvEnableOverflowControls(False)

                'Clear any error messages.
                e.Row.ClearErrors()
            Else
                Dim matchingRows() As DataRow = m_TeamsDataTable.Select(String.Format("{0}='{1}'", "TeamID", proposedValue.Replace("'", "''")))
                If matchingRows.Count = 0 Then
                    prvEnableOverflowControls(False)
                    e.Row.RowError = "TeamID " & proposedValue & " does not exist"
                Else
                    Dim proposedTeamGuidValue As Object = matchingRows(0).Item("GUID")

                    'Verify that the OverflowTeam is different than the PrimaryTeam
                    If Not IsDBNull(e.Row.Item("PrimaryTeam")) AndAlso e.Row.Item("PrimaryTeam") = proposedTeamGuidValue Then
                        'They are the same. Show and error message
                        prvEnableOverflowControls(False)

                        e.Row.RowError = "PrimaryTeam and OverflowTeam must be different"
                    Else
                        'They are different - continue
                        e.Row.Item("OverflowTeam") = proposedTeamGuidValue
                        e.Row.Item("OverflowTeamName") = matchingRows(0).Item("TeamName")
                        TeamQTrace.TraceVerbose(Reflection.MethodBase.GetCurrentMethod.Name & " OverflowTeam set to '" & e.Row.Item("OverflowTeam").ToString & "'")

                        'Enable overflow controls
                        prvEnableOverflowControls(True)

                        'Clear any error messages.
                        e.Row.ClearErrors()
                    End If
                End If
            End If
            ' Only an OverflowTeamID change recalculates the maximum wait time.
            prvUpdateMaxWaitTime()


        ElseIf e.Column.ColumnName = "CallPriority" Then
            If String.IsNullOrEmpty(proposedValue) Then
                ' A blank priority is stored as 0 instead of being rejected.
                e.ProposedValue = 0
            End If

        End If
        ' This check runs for every column except QueueID, whose branch returns early, and only
        ' when nothing above set an error, so a row still missing its QueueID is flagged whichever
        ' column is edited.
        If String.IsNullOrEmpty(e.Row.RowError) Then
            If IsDBNull(e.Row.Item("QueueID")) OrElse String.IsNullOrEmpty((e.Row.Item("QueueID").ToString)) Then
                e.Row.RowError = "QueueID cannot be blank"

            End If
        End If

    End Sub
    Private Sub m_QueuesDataTable_RowChanged(sender As Object, e As DataRowChangeEventArgs)

        Select Case e.Action
            Case Is = DataRowAction.Delete
                ' A deleted row only has its Original version; reading its current value would
                ' throw.
                TeamQTrace.TraceDebug(Reflection.MethodBase.GetCurrentMethod.Name & String.Format(" QueueID={0} Action={1} State={2}", e.Row.Item("QueueID", DataRowVersion.Original).ToString, e.Action.ToString, e.Row.RowState.ToString))

            Case Is = DataRowAction.Add
                TeamQTrace.TraceDebug(Reflection.MethodBase.GetCurrentMethod.Name & String.Format(" QueueID={0} Action={1} State={2}", e.Row.Item("QueueID").ToString, e.Action.ToString, e.Row.RowState.ToString))
                ' The child rows are created only when a row is added, using the GUIDs that
                ' TableNewRow already placed in the row.
                prvCreateQueueChildDataItems(e.Row)
                ' The form refreshes for the new current queue after its child rows exist.
                m_QueuesBindingSource_CurrentChanged(m_QueuesBindingSource, New EventArgs)

            Case Is = DataRowAction.Change
                TeamQTrace.TraceDebug(Reflection.MethodBase.GetCurrentMethod.Name & String.Format(" QueueID={0} Action={1} State={2}", e.Row.Item("QueueID").ToString, e.Action.ToString, e.Row.RowState.ToString))

            Case Else
                TeamQTrace.TraceDebug(Reflection.MethodBase.GetCurrentMethod.Name & String.Format(" Action={0} State={1}", e.Action.ToString, e.Row.RowState.ToString))
        End Select
    End Sub
    Private Sub prvCreateQueueChildDataItems(dataRow As DataRow)
        TeamQTrace.TraceVerbose(Reflection.MethodBase.GetCurrentMethod.Name)

        Dim queueActionListGuid As Guid
        Dim noAgentsActionListGuid As Guid
        Dim maxWaitActionListGuid As Guid
        Dim maxCallsActionListGuid As Guid
        Dim speechSettingGuidValue As Guid
        Dim musicListGuid As Guid

        Try
            'Need to disable event handlers to prevent processing of rules that will
            'cause the removal of the rows being added.
            RemoveHandler m_ActionListItemsBindingSource.ListChanged, AddressOf m_ActionListItemsBindingSource_ListChanged
            ' The ListChanged rules are off while the child rows are built. The Finally block
            ' turns them back on even when a step throws.
            RemoveHandler m_ActionListsBindingSource.ListChanged, AddressOf m_ActionListsBindingSource_ListChanged
            RemoveHandler m_SpeechItemsBindingSource.ListChanged, AddressOf m_SpeechItemsBindingSource_ListChanged
            RemoveHandler m_SpeechSettingsBindingSource.ListChanged, AddressOf m_SpeechSettingsBindingSource_ListChanged
            RemoveHandler m_MusicListItemsBindingSource.ListChanged, AddressOf m_MusicListItemsBindingSource_ListChanged
            RemoveHandler m_MusicListsBindingSource.ListChanged, AddressOf m_MusicListsBindingSource_ListChanged

            Dim queueID As String = dataRow.Item("QueueID").ToString
            'We want to create the queueactionlist for this queue.
            'It doesn't exist.

            queueActionListGuid = New Guid(dataRow.Item("QueueActionList").ToString)
            ' The queue action list row is added first so that the input action lists created next
            ' can refer to it.
            m_ActionListsDataTable.Rows.Add(New Object() {queueActionListGuid, queueID & " Queue", "Auto-generated"})

            'As part of creating the queueactionList we need to create the input actionlists for this queue
            prvCreateCallbackNumberInputActionList(queueID, queueActionListGuid)
            prvCreateIdentificationInputActionList(queueID, queueActionListGuid)
            prvCreateSelectionInputActionList(queueID, queueActionListGuid)
            prvCreateUser0InputActionList(queueID, queueActionListGuid)
            prvCreateUser1InputActionList(queueID, queueActionListGuid)

            'Now that the input action lists have been created it is safe to create the queue actionList items
            m_ActionListItemsDataTable.Rows.Add(New Object() {Guid.NewGuid, queueActionListGuid, 15, TeamQActionTypes.SetQWait0WaitDigits, Nothing, Nothing})
            ' The item order numbers 15 and 16 sit after the items added by the input action list
            ' helpers.
            m_ActionListItemsDataTable.Rows.Add(New Object() {Guid.NewGuid, queueActionListGuid, 16, TeamQActionTypes.SetQueueHoldActionList, Nothing, Nothing})

            'Create the initial menu action list
            prvCreateInitialMenuActionList(queueID, queueActionListGuid)

            'Create the holding menu action list
            prvCreateHoldingMenuActionList(queueID, queueActionListGuid)

            'There are some actionlists that have not been set
            'Set the action list columns
            noAgentsActionListGuid = New Guid(dataRow.Item("NoAgentsActionList").ToString)
            m_ActionListsDataTable.Rows.Add(New Object() {noAgentsActionListGuid, queueID & " No Agents", "Auto-generated"})

            maxWaitActionListGuid = New Guid(dataRow.Item("MaxWaitActionList").ToString)
            m_ActionListsDataTable.Rows.Add(New Object() {maxWaitActionListGuid, queueID & " Max Wait", "Auto-generated"})

            maxCallsActionListGuid = New Guid(dataRow.Item("MaxCallsActionList").ToString)
            m_ActionListsDataTable.Rows.Add(New Object() {maxCallsActionListGuid, queueID & " Max Calls", "Auto-generated"})

            'Create the speech settings
            Dim queueGuid As Guid = New Guid(dataRow.Item("GUID").ToString)

            'First create the speech setting parent record
            Dim speechSettingsParentRow As DataRow =
                m_SpeechSettingsDataTable.Rows.Add(New Object() {Guid.NewGuid, queueGuid})

            ' This covers columns 2 to 14 inclusive, 13 phrases, and each gets its own new speech
            ' item list.
            For columnIndex = 2 To LAST_SPEECH_SETTING_COLUMN_INDEX

                speechSettingGuidValue = Guid.NewGuid

                Dim phraseName As String = m_SpeechSettingsDataTable.Columns(columnIndex).ColumnName
                ' For example "<queue guid>_NoAgents".
                Dim phraseDescription As String = queueGuid.ToString & "_" & phraseName
                Dim phraseCatalogRows() As DataRow = m_PhraseCatalogDataTable.Select("PhraseName = '" & phraseName & "'")
                Dim phraseCatalogGuid As Object
                ' A phrase missing from the catalog still gets a speech item, with a DBNull
                ' catalog reference, and its PhraseName column is left unset.
                If phraseCatalogRows.Count = 0 Then
                    phraseCatalogGuid = System.DBNull.Value
                Else
                    phraseCatalogGuid = phraseCatalogRows(0).Item("GUID")
                    speechSettingsParentRow.Item(phraseName & "PhraseName") = phraseName
                End If

                'Create the Speech Items row for this speech setting.
                'Each of the speech settings should contain a list and the default gets created at the same time

                m_SpeechItemsDataTable.Rows.Add(New Object() {speechSettingGuidValue, phraseCatalogGuid, 0, 1, phraseDescription})
                'Now add the list guid to the speech Setting row for the phrase
                speechSettingsParentRow.Item(phraseName) = speechSettingGuidValue
            Next

            'Add the initial items to each

            ' Create a new Default Item for the No Agents list
            m_ActionListItemsDataTable.Rows.Add(New Object() {
                        Guid.NewGuid,
                        noAgentsActionListGuid,
                        0,
                        TeamQActionTypes.SpeechDisplayVariable,
                        CType(speechSettingsParentRow.Item("NoAgents"), Guid),
                        Nothing})


            ' The No Agents list plays the NoAgents phrase and then hangs up. This relies on
            ' NoAgents being one of the columns in the loop above.
            m_ActionListItemsDataTable.Rows.Add(New Object() {
                        Guid.NewGuid,
                        noAgentsActionListGuid,
                        1,
                        TeamQActionTypes.HangUp,
                        Nothing,
                        Nothing})

            ' Create a new Default Item for the Max Wait list
            'Now add in the first items
            'First add in the same message that we played to indicate that we could not find a match
            m_ActionListItemsDataTable.Rows.Add(New Object() {
                        Guid.NewGuid,
                        maxWaitActionListGuid,
                        0,
                        TeamQActionTypes.SpeechDisplayVariable,
                        CType(speechSettingsParentRow.Item("NoAgents"), Guid),
                        Nothing})

            'Finally we need a hangup
            m_ActionListItemsDataTable.Rows.Add(New Object() {
                        Guid.NewGuid,
                        maxWaitActionListGuid,
                        1,
                        TeamQActionTypes.HangUp,
                        Nothing,
                        Nothing})

            ' Create a new Default Item for the Max Call list
            'Now add in the first items
            'First add in the same message that we played to indicate that we could not find a match
            m_ActionListItemsDataTable.Rows.Add(New Object() {
                        Guid.NewGuid,
                        maxCallsActionListGuid,
                        0,
                        TeamQActionTypes.SpeechDisplayVariable,
                        CType(speechSettingsParentRow.Item("NoAgents"), Guid),
                        Nothing})

            'Finally we need a hangup
            m_ActionListItemsDataTable.Rows.Add(New Object() {
                        Guid.NewGuid,
                        maxCallsActionListGuid,
                        1,
                        TeamQActionTypes.HangUp,
                        Nothing,
                        Nothing})


            'Create the default music list for the new queue.
            musicListGuid = New Guid(dataRow.Item("HoldMusicList").ToString)
            ' The default hold-music list takes the QueueID as its name.
            m_MusicListsDataTable.Rows.Add(New Object() {musicListGuid,
                                                         queueID,
                                                         "Auto-generated",
                                                         0,
                                                         0})

        Finally

            AddHandler m_ActionListItemsBindingSource.ListChanged, AddressOf m_ActionListItemsBindingSource_ListChanged
            AddHandler m_ActionListsBindingSource.ListChanged, AddressOf m_ActionListsBindingSource_ListChanged
            AddHandler m_SpeechItemsBindingSource.ListChanged, AddressOf m_SpeechItemsBindingSource_ListChanged
            AddHandler m_SpeechSettingsBindingSource.ListChanged, AddressOf m_SpeechSettingsBindingSource_ListChanged
            AddHandler m_MusicListItemsBindingSource.ListChanged, AddressOf m_MusicListItemsBindingSource_ListChanged
            AddHandler m_MusicListsBindingSource.ListChanged, AddressOf m_MusicListsBindingSource_ListChanged

        End Try


        TeamQTrace.TraceVerbose(Reflection.MethodBase.GetCurrentMethod.Name & " Exit")
    End Sub
    Private Sub m_QueuesDataTable_RowDeleted(sender As Object, e As DataRowChangeEventArgs) Handles m_QueuesDataTable.RowDeleted

        If e.Row.HasVersion(DataRowVersion.Original) Then
            TeamQTrace.TraceDebug(Reflection.MethodBase.GetCurrentMethod.Name & String.Format(" QueueID='{0}' Action={1} State={2}", e.Row.Item("QueueID", DataRowVersion.Original).ToString, e.Action.ToString, e.Row.RowState.ToString))
        Else
            TeamQTrace.TraceDebug(Reflection.MethodBase.GetCurrentMethod.Name)
        End If

        'Turn the event handlers back on thus enabling the processing of rules.
        'The parent row for the related tables has been removed so no further processing should occur.
        prvEnableEventHandlers(True)
        ' The deleted queue may have been the current one, so the dependent views are refreshed.
        m_QueuesBindingSource_CurrentChanged(m_QueuesBindingSource, New EventArgs)
        prvSetButtonStates()
    End Sub
    Private Sub m_QueuesDataTable_RowDeleting(sender As Object, e As DataRowChangeEventArgs) Handles m_QueuesDataTable.RowDeleting

        TeamQTrace.TraceDebug(Reflection.MethodBase.GetCurrentMethod.Name)

        Dim deletedChildren As New List(Of DataRow)
        Try
            'First, turn off event handlers to prevent rules from processing while data is midflight
            prvEnableEventHandlers(False)

            ' Under Mono the grid commits a row as the user enters its new row and drops it when left
            ' untouched (ClientFormGlobals.KeepOneNewRow). Such a row was never saved: the lists its
            ' queue list links go with it, the input lists too, which the cascade below leaves.
            If e.Row.RowState = DataRowState.Added AndAlso Type.GetType("Mono.Runtime") IsNot Nothing Then
                For Each item In m_ActionListItemsDataTable.Select("ActionListGuid = '" & e.Row.Item("QueueActionList").ToString & "'")
                    For Each list In m_ActionListsDataTable.Select("GUID = '" & item("ActionGuid").ToString & "'")
                        list.Delete()
                        deletedChildren.Add(list)
                    Next
                Next
            End If

            'Retrieve the action list rows for all of the different action lists 
            'and mark them for deletion.

            Dim deletedRows() As DataRow = m_ActionListsDataTable.Select("GUID = '" & e.Row.Item("QueueActionList").ToString & "'")
            If deletedRows.Count > 0 Then

                deletedRows(0).Delete()
                deletedChildren.Add(deletedRows(0))
            End If

            deletedRows = m_ActionListsDataTable.Select("GUID = '" & e.Row.Item("NoAgentsActionList").ToString & "'")
            If deletedRows.Count > 0 Then
                deletedRows(0).Delete()
                deletedChildren.Add(deletedRows(0))
            End If

            deletedRows = m_ActionListsDataTable.Select("GUID = '" & e.Row.Item("MaxWaitActionList").ToString & "'")
            If deletedRows.Count > 0 Then
                deletedRows(0).Delete()
                deletedChildren.Add(deletedRows(0))
            End If

            deletedRows = m_ActionListsDataTable.Select("GUID = '" & e.Row.Item("MaxCallsActionList").ToString & "'")
            If deletedRows.Count > 0 Then
                deletedRows(0).Delete()
                deletedChildren.Add(deletedRows(0))
            End If

            'Music list

            deletedRows = m_MusicListsDataTable.Select("GUID = '" & e.Row.Item("HoldMusicList").ToString & "'")
            If deletedRows.Count > 0 Then
                deletedRows(0).Delete()
                deletedChildren.Add(deletedRows(0))
            End If

            'Speech settings
            deletedRows = m_SpeechSettingsDataTable.Select("QueueGuid = '" & e.Row.Item("GUID").ToString & "'")
            If deletedRows.Count > 0 Then
                deletedRows(0).Delete()
                deletedChildren.Add(deletedRows(0))
            End If


        Catch ex As Exception
            ' On failure the child rows already deleted are restored, and the handlers and the form
            ' state are restored here, because RowDeleted does not run to do it. The error is
            ' passed on so the queue row is not deleted.
            prvRestoreDeletedRows(deletedChildren)
            prvEnableEventHandlers(True)
            m_QueuesBindingSource_CurrentChanged(m_QueuesBindingSource, New EventArgs)
            prvSetButtonStates()

            e.Row.RowError = " Unable to delete child data row"

            e.Row.RejectChanges()
            Throw

        End Try
        TeamQTrace.TraceDebug(Reflection.MethodBase.GetCurrentMethod.Name & " Exit")
    End Sub

    ''' <summary>
    ''' Takes back the deletion of the rows a failed cascade had already deleted.
    ''' </summary>
    Private Shared Sub prvRestoreDeletedRows(ByVal deletedRows As List(Of DataRow))
        For Each restoredRow As DataRow In deletedRows
            If restoredRow.RowState = DataRowState.Deleted Then restoredRow.RejectChanges()
        Next
    End Sub

    Private Sub m_QueuesDataTable_TableNewRow(sender As Object, e As DataTableNewRowEventArgs) Handles m_QueuesDataTable.TableNewRow

        TeamQTrace.TraceDebug(Reflection.MethodBase.GetCurrentMethod.Name)
        ' Validation is off while the defaults below are written, so the rules in ColumnChanging
        ' do not run against a half-built row.
        RemoveHandler m_QueuesDataTable.ColumnChanging, AddressOf m_QueuesDataTable_ColumnChanging

        'Initialize the ID and name of the object

        Dim queueGuidValue As Guid = Guid.NewGuid
        Dim queueActionListGuidValue As Guid = Guid.NewGuid
        Dim noAgentsActionListGuidValue As Guid = Guid.NewGuid
        Dim maxWaitActionListGuidValue As Guid = Guid.NewGuid
        Dim musicListGuidValue As Guid = Guid.NewGuid
        Dim maxCallsActionListGuidValue As Guid = Guid.NewGuid

        ' QueueID is left unset, so a new queue starts blank until the user gives it an ID.
        e.Row.Item("GUID") = queueGuidValue
        e.Row.Item("QueueName") = "New Queue"
        e.Row.Item("CallPriority") = 0
        e.Row.Item("PromptInterval") = 120
        'Set the following values to meet restrictions on the table
        e.Row.Item("PromptCount") = 0
        ' These GUIDs are created here, before the row is added, so that
        ' prvCreateQueueChildDataItems can build rows with matching keys.
        e.Row.Item("QueueActionList") = queueActionListGuidValue
        e.Row.Item("NoAgentsActionList") = noAgentsActionListGuidValue
        e.Row.Item("MaxWaitActionList") = maxWaitActionListGuidValue
        e.Row.Item("OverflowMode") = 0
        ' A new queue overflows after 360 seconds (six minutes) or when 3 calls are waiting.
        e.Row.Item("OverflowWaitSeconds") = 360
        e.Row.Item("OverflowCallsWaiting") = 3
        e.Row.Item("OverflowPriority") = DBNull.Value
        e.Row.Item("TTSEnabled") = 0
        e.Row.Item("TTSLanguageID") = 0
        e.Row.Item("TTSChannelWait") = 4
        e.Row.Item("HoldMusicList") = musicListGuidValue
        e.Row.Item("PromptOnHold") = 0
        e.Row.Item("MaxCallsWaiting") = 0
        e.Row.Item("MaxCallsActionList") = maxCallsActionListGuidValue
        ' On again for the user's edits (Mono's grid raises RowEnter before, not after, adding the row).
        AddHandler m_QueuesDataTable.ColumnChanging, AddressOf m_QueuesDataTable_ColumnChanging

        TeamQTrace.TraceDebug(Reflection.MethodBase.GetCurrentMethod.Name & " Exit")

    End Sub
    Private Sub m_SpeechSettingsBindingSource_CurrentChanged(sender As Object, e As EventArgs)
        TeamQTrace.TraceVerbose(Reflection.MethodBase.GetCurrentMethod.Name)
        'If there is a current speech setting then enable the controls
        If m_SpeechSettingsBindingSource.Current IsNot Nothing Then
            ' The speech controls are only usable while a speech setting row is current.
            prvEnableSpeechSettingsControls(True)
        Else
            prvEnableSpeechSettingsControls(False)
        End If
    End Sub
    Private Sub m_SpeechSettingsBindingSource_CurrentItemChanged(sender As Object, e As EventArgs)
        TeamQTrace.TraceVerbose(Reflection.MethodBase.GetCurrentMethod.Name)
    End Sub

    Private Sub m_SpeechSettingsBindingSource_ListChanged(sender As Object, e As ListChangedEventArgs)
        TeamQTrace.TraceVerbose(Reflection.MethodBase.GetCurrentMethod.Name & " ListChangedType=" & e.ListChangedType.ToString)
        prvSetButtonStates()
    End Sub

    Private Sub m_SpeechSettingsDataAdapter_RowUpdated(sender As Object, e As SqlRowUpdatedEventArgs) Handles m_SpeechSettingsDataAdapter.RowUpdated

        ' After a delete is sent, only the Original version of the row can be read.
        If e.Row.RowState = DataRowState.Deleted Then
            TeamQTrace.TraceVerbose(Reflection.MethodBase.GetCurrentMethod.Name & " ItemGuid='" & e.Row.Item("GUID", DataRowVersion.Original).ToString & "' QueueGuid='" & e.Row.Item("QueueGuid", DataRowVersion.Original).ToString & "' State=" & e.Row.RowState.ToString & " HasErrors=" & e.Row.HasErrors.ToString)
        Else
            TeamQTrace.TraceVerbose(Reflection.MethodBase.GetCurrentMethod.Name & " ItemGuid='" & e.Row.Item("GUID").ToString & "' QueueGuid='" & e.Row.Item("QueueGuid").ToString & "' State=" & e.Row.RowState.ToString & " HasErrors=" & e.Row.HasErrors.ToString)
        End If

    End Sub

End Class
