' Supplies the queue-management form's helpers for its data-bound grids and for the input records
' it generates automatically. Button and status-bar state comes from three sources: the form's
' DataSet, whether the queues and phrase-catalog grids have dirty rows, and row errors found
' through the two binding sources. Binding format handlers turn DBNull, enum and TeamQGridValue
' values into plain integers or strings. prvLinkStringToLinkValue parses the same pipe-delimited
' link text that prvFormatDisplayTagLink builds. The enable and confirm handlers fill in missing
' action, input, timeout and speech records keyed to the current queue row, then commit each with
' EndEdit, and the menu-selections helpers build the choices grid and tune its editing text box.
Imports System
Imports System.ComponentModel
Imports System.Data
Imports System.Reflection
Imports System.Text
Imports System.Windows.Forms
Imports BELNETIA.TeamQClient

Partial Public Class ManageQueuesForm
    Inherits System.Windows.Forms.Form

#Region "Form Member Variables"
#End Region

#Region "Form Controls"
#End Region

#Region "Form Member Property Accessors"


#End Region

#Region "FormDataSet Related Utilities"
    '---------------------------------------------------------------------------
    ' prcEnableAcceptRejectButtons
    '---------------------------------------------------------------------------
    Private Sub prvEnableAcceptRejectButtons()
        ' Enables both buttons without checking any state, and leaves Refresh and the status label
        ' as they were, so a later prvSetButtonStates call can override it.
        ButtonAccept.Enabled = True
        ButtonReject.Enabled = True
    End Sub

    Private Sub prvSetButtonStates()
        ' Writes only the method name to the verbose trace, so each recalculation of button state
        ' can be followed in the trace output.
        TeamQTrace.TraceVerbose(MethodBase.GetCurrentMethod().Name)

        'AcceptCancel button state prvSetButtonStates logic:
        'Enable Reject button if there are any new records or changes to
        'existing records. Then, if data or other errors have been reported
        '(i.e. if appropriate DataGridView.Notification events have indicated
        'an error or the DataSet has a error), disable the Accept button.
        'If there are no new records, or if the DataSet HasChanges, and
        'NoErrors exist, enable the Accept button.
        'Otherwise, disable Accept.

        If (Not m_QueuesFormDataSet Is Nothing) _
        AndAlso (ClientFormGlobals.HasChangesMade(m_QueuesFormDataSet) _
          OrElse DataGridViewQueues.IsCurrentRowDirty _
          OrElse DataGridViewPhraseCatalog.IsCurrentRowDirty) Then

            ' This branch is taken only when the current queue row is a new row the user has not
            ' edited yet and there is more than one row. With a single untouched new row, Count is
            ' 1, so control falls to the Else branch and Reject is enabled.
            If _
              ((Not m_QueuesBindingSource.Current Is Nothing) _
                AndAlso DirectCast(m_QueuesBindingSource.Current, DataRowView).IsNew _
                AndAlso (Not DataGridViewQueues.IsCurrentRowDirty) _
                AndAlso (m_QueuesBindingSource.Count > 1)) Then
                ' Current row is new and not yet dirty
                ButtonReject.Enabled = False
                ' Accept stays off because committing a blank new row would save nothing useful.
                ' Refresh stays available.
                ButtonAccept.Enabled = False
                ButtonRefresh.Enabled = True
                ToolStripStatusLabel.Text = ""

            Else
                ' Changes exist, or a current row is dirty so enable reject
                ButtonReject.Enabled = True

                ' Accept is blocked by either DataSet-level errors or any RowError text found
                ' through the binding sources.
                If (
                  m_QueuesFormDataSet.HasErrors OrElse prvDataGridViewHasErrorText()) Then

                    ButtonAccept.Enabled = False
                    ' Refresh is disabled while errors exist, so the user must reject or correct
                    ' the rows before reloading.
                    ButtonRefresh.Enabled = False
                    ToolStripStatusLabel.Text = "Data error encountered"

                Else
                    ButtonAccept.Enabled = True
                    ButtonRefresh.Enabled = True
                    ToolStripStatusLabel.Text = "Database changes pending"
                End If
            End If
        Else
            ' No DataSet, or no pending and no dirty rows: there is nothing to accept or reject.
            ButtonReject.Enabled = False
            ButtonAccept.Enabled = False
            ButtonRefresh.Enabled = True
            ToolStripStatusLabel.Text = ""
        End If


    End Sub

    '---------------------------------------------------------------------------
    ' prcDataGridViewHasErrorText
    '---------------------------------------------------------------------------
    Private Function prvDataGridViewHasErrorText() As Boolean

        ' Reads the RowError of the DataRow behind each item that the binding source exposes, not
        ' a grid cell's ErrorText, and returns at the first non-empty one. An empty source skips
        ' the loop.
        For RowIndex As Integer = 0 To m_QueuesBindingSource.Count - 1 Step 1
            If DirectCast(m_QueuesBindingSource(RowIndex), DataRowView) _
              .Row.RowError.Length > 0 Then
                Return True
            End If
        Next

        ' The phrase-catalog rows are checked the same way, and only after every queue row has
        ' shown no error.
        For RowIndex As Integer = 0 To m_PhraseCatalogBindingSource.Count - 1 Step 1
            If DirectCast(m_PhraseCatalogBindingSource(RowIndex), DataRowView) _
              .Row.RowError.Length > 0 Then
                Return True
            End If
        Next

        ' Reached only when no row in either source carries error text.
        Return False

    End Function

    Private Sub prvFormatEnumToInt( _
      ByVal sender As Object, _
      ByVal e As ConvertEventArgs)

        ' DBNull becomes 0 so that an integer-typed control never receives a null. Otherwise the
        ' enum value is narrowed to its integer form with CInt.
        If (IsDBNull(e.Value)) Then
            e.Value = 0
        Else
            e.Value = CInt(e.Value)
        End If

    End Sub

    Private Sub prvFormatDisplayTagLink( _
      ByVal sender As Object, _
      ByVal e As ConvertEventArgs)

        ' A null value is passed through unchanged. Any value that is not a TeamQGridValue is
        ' traced and also left as it is.
        If Not e.Value Is Nothing Then

            If TypeOf e.Value Is TeamQGridValue Then
                ' Extract link string from specified TeamQGridValueLink element

                Dim gridValue As TeamQGridValue
                gridValue = CType(e.Value, TeamQGridValue)

                Dim linkString As StringBuilder
                ' Only the first link is read. The result is FileName, then "|Name" if Name is
                ' non-empty, then the arguments.
                linkString = New StringBuilder(gridValue.Links(0).FileName)

                If gridValue.Links(0).Name.Length > 0 Then
                    linkString.AppendFormat("{0}{1}", "|"c, (gridValue.Links(0).Name))
                End If

                ' When Name is empty but Arguments is not, a double pipe keeps Arguments in the
                ' third slot. For example, FileName "a.htm" with Arguments "x" gives "a.htm||x",
                ' which prvLinkStringToLinkValue splits back into three elements with an empty
                ' name.
                If gridValue.Links(0).Arguments.Length > 0 Then
                    If gridValue.Links(0).Name.Length > 0 Then
                        linkString.AppendFormat("{0}{1}", "|"c, (gridValue.Links(0).Arguments))
                    Else
                        linkString.AppendFormat("{0}{1}{2}", "|"c, "|"c, _
                                                (gridValue.Links(0).Arguments))
                    End If
                End If

                ' The grid cell therefore shows and edits the link as one pipe-delimited string
                ' rather than the TeamQGridValue object.
                e.Value = linkString.ToString()

            Else
                ' Unexpected DisplayTag column value type; should never happen
                TeamQTrace.TraceWarning("Unexpected DisplayTag object type '" & _
                  e.Value.GetType().Name & "'")
            End If

        End If

    End Sub

    Private Sub prvFormatDisplayTagDisplayValue( _
      ByVal sender As Object, _
      ByVal e As ConvertEventArgs)

        If Not e.Value Is Nothing Then

            If TypeOf e.Value Is TeamQGridValue Then
                ' Extract DisplayValue string from specified TeamQGridValue element
                Dim gridValue As TeamQGridValue
                gridValue = CType(e.Value, TeamQGridValue)

                ' Only the display text reaches the bound control. The links carried by the same
                ' TeamQGridValue are shown through the separate link formatter.
                e.Value = gridValue.DisplayValue

            Else
                ' Unexpected DisplayTag column value type; should never happen
                TeamQTrace.TraceWarning("Unexpected DisplayTag object type '" & _
                  e.Value.GetType().Name & "'")
            End If

        End If

    End Sub

    Private Sub prvFormatBoundNullToInt( _
      ByVal sender As Object, _
      ByVal e As ConvertEventArgs)

        ' Ensures that nulls from the database don't get into a
        ' bound control and cause runtime exceptions to be thrown
        ' when the end user switches records.

        If (IsDBNull(e.Value)) Then
            ' Unlike prvFormatEnumToInt, this also pushes the 0 back to the data source through
            ' the Binding, so the stored value stops being DBNull too.
            e.Value = 0
            CType(sender, Binding).WriteValue()
        End If

    End Sub

#End Region

#Region "Bound Input Form Methods"
    ''' <summary>
    ''' The speech-item tags are built from the current queue row's GUID plus a suffix, so a queue
    ''' row must be current when the check box changes.
    ''' </summary>
    Private Sub prvHandleConfirmInputStateChange(ByVal confirmInputCheckBox As CheckBox, ByRef targetBoundInputItem As BoundInputItem)

        TeamQTrace.TraceVerbose(MethodBase.GetCurrentMethod().Name + " " + confirmInputCheckBox.Name)

        If confirmInputCheckBox.Checked Then
            ' Preload the Input.ConfirmPrompt with a reference to the m_SpeechItemsDatatable "YouEnteredItem"
            ' phrase reference, if any were set
            Dim foundRows() As DataRow
            Dim sIndex As String

            ' A queue GUID g yields the tag "g_YouEntered". Only the first matching speech-items
            ' row is used, and it counts only if its PhraseGuid is set.
            sIndex = DirectCast(Me.m_QueuesBindingSource.Current, DataRowView)("GUID").ToString() & "_YouEntered"
            foundRows = Me.m_SpeechItemsDataTable.Select("Tag = '" & sIndex & "'")

            If foundRows.Count = 0 OrElse IsDBNull(foundRows(0)("PhraseGuid")) Then
                MessageBox.Show("The 'You Entered' dialog phrase is not currently defined.", _
                    "Warning", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                targetBoundInputItem.ConfirmPrompt = System.Guid.Empty
                ' Unchecking the box undoes the user's tick, so the check box and the cleared
                ' ConfirmPrompt agree.
                confirmInputCheckBox.Checked = False
            Else
                ' Prompt for confirmed input
                sIndex = DirectCast(Me.m_QueuesBindingSource.Current, DataRowView)("GUID").ToString() & "_ConfirmPrompt"
                ' The confirm prompt is only looked up once the "You Entered" phrase is known to
                ' exist.
                foundRows = Me.m_SpeechItemsDataTable.Select("Tag = '" & sIndex & "'")

                ' If this second lookup fails, ConfirmPrompt keeps whatever value it already had
                ' and the box stays checked. Only a warning is shown.
                If foundRows.Count = 0 OrElse IsDBNull(foundRows(0)("PhraseGuid")) Then
                    MessageBox.Show("The 'Confirm Input' dialog phrase is not currently defined.", _
                        "Warning", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Else
                    ' Stores the speech-items row's own GUID, not its PhraseGuid, as the prompt
                    ' reference.
                    targetBoundInputItem.ConfirmPrompt = foundRows(0)("GUID")
                End If
            End If
        Else
            ' Clearing the box always drops the prompt reference to the empty GUID.
            targetBoundInputItem.ConfirmPrompt = System.Guid.Empty
        End If

        '8/30/07 fix for TQNET-218
        targetBoundInputItem.EndEdit()

    End Sub

    ''' <summary>
    ''' Mirrors prvHandleConfirmInputStateChange for menu selections. It differs only in using the
    ''' "_YouSelected" tag and its warning text; the "_ConfirmPrompt" tag and its warning are
    ''' shared.
    ''' </summary>
    Private Sub prvHandleConfirmSelectionStateChange(ByVal confirmSelectionCheckBox As CheckBox, ByRef targetBoundInputItem As BoundInputItem)

        TeamQTrace.TraceVerbose(MethodBase.GetCurrentMethod().Name + " " + confirmSelectionCheckBox.Name)

        If confirmSelectionCheckBox.Checked Then
            ' Preload the Input.ConfirmPrompt with a reference to the m_SpeechItemsDatatable "YouEnteredItem"
            ' phrase reference, if any were set
            Dim foundRows() As DataRow
            Dim sIndex As String

            ' A queue GUID g yields the tag "g_YouSelected". A missing row or a DBNull PhraseGuid
            ' counts as undefined.
            sIndex = DirectCast(Me.m_QueuesBindingSource.Current, DataRowView)("GUID").ToString() & "_YouSelected"
            foundRows = Me.m_SpeechItemsDataTable.Select("Tag = '" & sIndex & "'")

            If foundRows.Count = 0 OrElse IsDBNull(foundRows(0)("PhraseGuid")) Then
                MessageBox.Show("The 'You Selected' dialog phrase is not currently defined.", _
                    "Warning", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                targetBoundInputItem.ConfirmPrompt = System.Guid.Empty
                ' Reverts the user's tick so the check box reflects that no confirmation prompt is
                ' set.
                confirmSelectionCheckBox.Checked = False
            Else
                ' Prompt for confirmed input
                sIndex = DirectCast(Me.m_QueuesBindingSource.Current, DataRowView)("GUID").ToString() & "_ConfirmPrompt"
                ' The second lookup only runs when the "You Selected" phrase exists.
                foundRows = Me.m_SpeechItemsDataTable.Select("Tag = '" & sIndex & "'")

                If foundRows.Count = 0 OrElse IsDBNull(foundRows(0)("PhraseGuid")) Then
                    MessageBox.Show("The 'Confirm Input' dialog phrase is not currently defined.", _
                        "Warning", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Else
                    ' Assigns the GUID of the matching speech-items row as the bound input's
                    ' confirm prompt.
                    targetBoundInputItem.ConfirmPrompt = foundRows(0)("GUID")
                End If
            End If
        Else
            targetBoundInputItem.ConfirmPrompt = System.Guid.Empty
        End If

        '8/30/07 fix for TQNET-218
        targetBoundInputItem.EndEdit()

    End Sub

    ''' <summary>
    ''' Creates records on demand. The action list item and the input item are each added only while
    ''' their GUID is still empty, so calling this again reuses them. The returned flag is True only
    ''' when at least one of the two was created.
    ''' </summary>
    Private Function prvHandleEnableInputStateChange(ByVal enableInputCheckBox As CheckBox, ByVal targetInputType As TeamQInputTypes, ByVal targetBoundActionListItems As BoundActionListItems, _
                                                     ByVal targetBoundActionItem As BoundActionListItem, ByVal targetBoundInputActionItem As BoundActionListItem, _
                                                     ByVal targetBoundInputItem As BoundInputItem, ByVal actionItemListItem As Integer) As Boolean

        TeamQTrace.TraceVerbose(MethodBase.GetCurrentMethod().Name)

        Dim updateDisplayFlag As Boolean = False

        With targetBoundInputActionItem
            If .GUID = System.Guid.Empty Then
                ' The new list item is placed at position actionItemListItem with the Input action
                ' type and no target yet. Its ActionGuid is filled in below, once the input item
                ' exists.
                .GUID = targetBoundActionListItems.AddListItem(Guid.NewGuid(), actionItemListItem, TeamQActionTypes.Input, System.Guid.Empty, Nothing)
                updateDisplayFlag = True
            End If
        End With

        'TQNET-103
        With targetBoundInputItem
            If .GUID = System.Guid.Empty Then
                updateDisplayFlag = True
                .AddWithType(Guid.NewGuid, targetInputType)
                ' The ItemID is the queue's QueueID, a space, and the check box's Tag text. For
                ' example, QueueID 7 with Tag "Transfer" gives "7 Transfer". It is set only when
                ' the item is created.
                .ItemID = CStr(m_QueuesBindingSource.Current("QueueID")) & " " & enableInputCheckBox.Tag.ToString()
                .ItemDescription = "Auto-generated"
                .InputDigitCount = 0
            End If
            .EndEdit()
        End With

        With targetBoundInputActionItem
            ' Links the input action to the input item, whether that item was just created or
            ' already existed.
            .ActionGuid = targetBoundInputItem.GUID
            'ActionItemType = 0 applies to all actions triggered by this Action
            .EndEdit()
        End With

        ' Make sure the Action item type is set with the right value 
        If enableInputCheckBox.Checked Then
            ' ActionType 1 when the box is checked and 0 when it is clear, committed straight
            ' away. The other records stay in place either way.
            targetBoundActionItem.ActionType = 1
        Else
            targetBoundActionItem.ActionType = 0
        End If
        targetBoundActionItem.EndEdit()

        Return (updateDisplayFlag)

    End Function

    ''' <summary>
    ''' The menu variant of prvHandleEnableInputStateChange. On first use it also creates the menu
    ''' item records, a timeout action list with one list item, and a prompt speech item.
    ''' </summary>
    Private Function prvHandleEnableMenuInputStateChange(ByVal enableInputCheckBox As CheckBox, ByVal targetInputType As TeamQInputTypes, _
        ByVal targetBoundActionListItems As BoundActionListItems, ByVal targetBoundActionItem As BoundActionListItem, _
        ByVal targetBoundInputActionItem As BoundActionListItem, ByVal targetBoundInputItem As BoundInputItem, ByVal targetBoundMenuItems As BoundMenuItems, _
        ByVal targetBoundInputTimeoutActionList As BoundActionList, ByVal targetBoundInputTimeoutActionListItems As BoundActionListItems, _
        ByVal targetBoundTimeoutActionItem As BoundActionListItem, ByVal targetBoundInputSpeechItem As BoundSpeechItem, ByVal DefaultPhraseName As String, _
        ByVal actionItemListItem As Integer) As Boolean

        TeamQTrace.TraceVerbose(MethodBase.GetCurrentMethod().Name)

        Dim updateDisplayFlag As Boolean = False

        With targetBoundInputActionItem
            If .GUID = System.Guid.Empty Then
                .GUID = targetBoundActionListItems.AddListItem(Guid.NewGuid(), actionItemListItem, TeamQActionTypes.Input, System.Guid.Empty, Nothing)
                updateDisplayFlag = True
            End If
        End With
        With targetBoundInputItem
            ' The flag is set here without any condition, so this function returns True on every
            ' call.
            updateDisplayFlag = True
            If .GUID = System.Guid.Empty Then
                .AddWithType(Guid.NewGuid, targetInputType)
                updateDisplayFlag = True
                ' The menu records are keyed to the new input's GUID, so that GUID has to be set
                ' before prvInsertMenuItemRecords runs.
                targetBoundMenuItems.InputGuid = .GUID
                prvInsertMenuItemRecords(targetBoundMenuItems)

                ' TQNET-105: create default InputTimeout action
                .TimeoutActions = Guid.NewGuid()
                ' The timeout action list is named after the input's ItemID with "Timeout"
                ' appended, for example "7 TransferTimeout".
                targetBoundInputTimeoutActionList.AddNew(.TimeoutActions, CStr(m_QueuesBindingSource.Current("QueueID")) & " " & enableInputCheckBox.Tag.ToString() & "Timeout", "Auto-generated")
                targetBoundInputTimeoutActionList.EndEdit()
                With targetBoundInputTimeoutActionListItems
                    .ActionListGuid = targetBoundInputTimeoutActionList.GUID
                    ' The single timeout list item sits at position 0 with action type none and no
                    ' target. The bound timeout action item records its GUID.
                    targetBoundTimeoutActionItem.GUID = .AddListItem(System.Guid.NewGuid(), 0, TeamQActionTypes.none, System.Guid.Empty, Nothing)
                    .EndEdit()
                End With
                targetBoundTimeoutActionItem.EndEdit()
            End If
            'TQNET-71 moved out of If condition
            .ItemID = CStr(m_QueuesBindingSource.Current("QueueID")) & " " & enableInputCheckBox.Tag.ToString()
            .ItemDescription = "Auto-generated"
            .InputMode = TeamQInputModes.SelectFromMenu
            .InputDigitCount = 1
            .Retries = 2
            If Not String.IsNullOrEmpty(DefaultPhraseName) Then
                ' The prompt is replaced only when a default phrase name is given. If the phrase
                ' is not in the catalog, the speech item's existing GUID is kept.
                .Prompt = prvInitializeSpeechItemWithPhrase(targetBoundInputSpeechItem, DefaultPhraseName)
            End If
            .EndEdit()
        End With

        With targetBoundInputActionItem
            .ActionGuid = targetBoundInputItem.GUID
            'ActionItemType = 0 applies to all actions triggered by this Action
            .EndEdit()
        End With

        ' Make sure the Action item type is set with the right value 
        If enableInputCheckBox.Checked Then
            targetBoundActionItem.ActionType = 1
        Else
            targetBoundActionItem.ActionType = 0
        End If
        targetBoundActionItem.EndEdit()

        Return (updateDisplayFlag)

    End Function

    ''' <summary>
    ''' Same pattern as the menu variant, but it has no timeout list and no prompt, and it inserts
    ''' menu-selection records instead of menu records.
    ''' </summary>
    Private Function prvHandleEnableMenuSelectionsInputStateChange(ByVal enableInputCheckBox As CheckBox, ByVal targetInputType As TeamQInputTypes, _
        ByVal targetBoundActionListItems As BoundActionListItems, ByVal targetBoundActionItem As BoundActionListItem, _
        ByVal targetBoundInputActionItem As BoundActionListItem, ByVal targetBoundInputItem As BoundInputItem, ByVal targetBoundMenuSelectionItems As BoundMenuSelectionItems, _
        ByVal actionItemListItem As Integer) As Boolean

        TeamQTrace.TraceVerbose(MethodBase.GetCurrentMethod().Name)

        Dim updateDisplayFlag As Boolean = False

        With targetBoundInputActionItem
            If .GUID = System.Guid.Empty Then
                .GUID = targetBoundActionListItems.AddListItem(Guid.NewGuid(), actionItemListItem, TeamQActionTypes.Input, System.Guid.Empty, Nothing)
                updateDisplayFlag = True
            End If
        End With
        With targetBoundInputItem
            ' Set without any condition, so this function also returns True on every call.
            updateDisplayFlag = True
            If .GUID = System.Guid.Empty Then
                .AddWithType(Guid.NewGuid, targetInputType)
                updateDisplayFlag = True
                ' The new input's GUID has to be on the selection records before
                ' prvInsertMenuSelectionItemRecords is called.
                targetBoundMenuSelectionItems.InputGuid = .GUID
                prvInsertMenuSelectionItemRecords(targetBoundMenuSelectionItems)
            End If
            'TQNET-71 moved outside of if condition
            .ItemID = CStr(m_QueuesBindingSource.Current("QueueID")) & " " & enableInputCheckBox.Tag.ToString()
            .ItemDescription = "Auto-generated"
            .InputMode = TeamQInputModes.SelectFromMenu
            .InputDigitCount = 1
            .EndEdit()
        End With

        With targetBoundInputActionItem
            .ActionGuid = targetBoundInputItem.GUID
            'ActionItemType = 0 applies to all actions triggered by this Action
            .EndEdit()
        End With

        ' Make sure the Action item type is set with the right value 
        If enableInputCheckBox.Checked Then
            targetBoundActionItem.ActionType = 1
        Else
            targetBoundActionItem.ActionType = 0
        End If
        targetBoundActionItem.EndEdit()

        Return (updateDisplayFlag)

    End Function

    ''' <summary>
    ''' Always returns True. An empty or null link string clears DisplayTag; any other string
    ''' replaces it with a new single-link TeamQGridValue.
    ''' </summary>
    Private Function prvHandleInputItemLinkChange(ByVal targetInputItem As BoundInputItem, ByVal displayValue As String, ByVal linkString As String) As Boolean

        TeamQTrace.TraceVerbose(MethodBase.GetCurrentMethod().Name)

        ' Create a new DisplayTag Object
        If String.IsNullOrEmpty(linkString) Then
            With targetInputItem
                .DisplayTag = Nothing
                .EndEdit()
            End With
        Else
            Dim tempQueueLinkDisplayTag As New TeamQGridValue

            ' Assign the new value object to the DisplayTag property
            tempQueueLinkDisplayTag.DisplayValue = displayValue
            ' The parsed link is the only entry in the new value's Links, which matches
            ' prvFormatDisplayTagLink reading only Links(0).
            Dim linkValue As TeamQGridValueLink = prvLinkStringToLinkValue(linkString)
            tempQueueLinkDisplayTag.Links.Add(linkValue)

            With targetInputItem
                .DisplayTag = tempQueueLinkDisplayTag
                .EndEdit()
            End With
        End If

        Return True
    End Function

    Private Function prvInitializeSpeechItemWithPhrase(ByRef targetBoundSpeechItem As BoundSpeechItem, ByVal phraseName As String) As System.Guid

        TeamQTrace.TraceVerbose(MethodBase.GetCurrentMethod().Name + " Phrase=" + phraseName)

        Dim foundRows() As DataRow
        ' Single quotes are doubled to suit the DataTable.Select filter syntax, so a name such as
        ' O'Brien matches literally. A null name is searched as an empty string.
        foundRows = m_PhraseCatalogDataTable.Select(String.Format("PhraseName = '{0}'", If(phraseName, String.Empty).Replace("'", "''")))

        If foundRows.Count > 0 Then
            Dim currentPhraseCatalogDataRow As DataRow = foundRows(0)
            Dim targetRows As DataRowCollection = Me.m_SpeechItemsDataTable.Rows
            ' Values are added in the speech-items table's column order, copying the first
            ' matching catalog row's GUID, PhraseName and Description.
            Dim newTargetDataRow As DataRow = _
                targetRows.Add(Guid.NewGuid(), _
                currentPhraseCatalogDataRow("GUID"), _
                False, _
                True, _
                DBNull.Value, _
                currentPhraseCatalogDataRow("PhraseName"), _
                currentPhraseCatalogDataRow("Description"))

            With targetBoundSpeechItem
                ' The bound speech item takes the GUID of the newly added row. When no phrase
                ' matched, its previous GUID is returned unchanged.
                .GUID = newTargetDataRow("GUID")
                .EndEdit()
            End With
        Else
            TeamQTrace.TraceVerbose(MethodBase.GetCurrentMethod().Name + " Phrase not found. PhraseName='" + phraseName + "'")
        End If

        Return targetBoundSpeechItem.GUID

    End Function

    Private Function prvLinkStringToLinkValue(ByVal linkString As String) As TeamQGridValueLink

        Dim linkArguments As String = ""
        Dim linkName As String = ""
        Dim linkFileName As String = ""

        ' Splitting "a|b|c" gives three parts and "a|b" gives two. Any other count, including the
        ' four parts of "a|b|c|d", makes the whole string the file name.
        Dim linkElements() As String = linkString.Split("|"c)

        If linkElements.Length = 3 Then
            ' Contains LinkFileName, LinkName, and LinkArguments
            linkFileName = linkElements(0)
            linkName = linkElements(1)
            linkArguments = linkElements(2)

        ElseIf linkElements.Length = 2 Then
            ' Contains LinkFileName, and LinkName
            linkFileName = linkElements(0)
            linkName = linkElements(1)
        Else
            ' Assume contains just LinkFileName
            linkFileName = linkString
        End If

        ' The arguments and name default to empty strings when they are missing from the link
        ' string.
        Dim linkValue As TeamQGridValueLink = New TeamQGridValueLink(linkFileName, linkArguments, linkName)
        linkValue.Underline = True
        ' Every parsed link is drawn underlined and in the color named "Blue".
        linkValue.ColorName = Color.Blue.Name

        Return linkValue

    End Function


#End Region

#Region "Menu Selections Grid Methods"
    ''' <summary>
    ''' AutoGenerateColumns is off, so only the columns added to targetGrid at the end are shown or
    ''' bound.
    ''' </summary>
    Private Sub prvMenuSelectionsGridInitialize(ByVal targetGrid As DataGridView)

        Dim newKeyItemColumn As DataGridViewTextBoxColumn
        Dim newKeyNameColumn As DataGridViewTextBoxColumn
        Dim newActionBoolColumn As DataGridViewCheckBoxColumn
        Dim newActionGuidColumn As DataGridViewTextBoxColumn
        Dim newActionParameterColumn As DataGridViewTextBoxColumn
        Dim newPhraseColumn As DataGridViewTextBoxColumn
        Dim newPhraseNameColumn As DataGridViewTextBoxColumn
        Dim newDescriptionColumn As DataGridViewTextBoxColumn
        Dim newLinkFileNameColumn As DataGridViewTextBoxColumn
        Dim newLinkArgumentsColumn As DataGridViewTextBoxColumn
        Dim newLinkNameColumn As DataGridViewTextBoxColumn
        Dim newPriorityColumn As DataGridViewTextBoxColumn
        Dim newGuidColumn As DataGridViewTextBoxColumn
        Dim newLinkStringTextColumn As DataGridViewTextBoxColumn
        Dim newDisplayValueTextColumn As DataGridViewTextBoxColumn

        newKeyItemColumn = New DataGridViewTextBoxColumn
        With newKeyItemColumn
            .Name = "KeyItem"
            .HeaderText = .Name
            .DataPropertyName = .Name
            ' The column's ValueType is declared as Integer.
            .ValueType = GetType(Integer)
        End With

        newKeyNameColumn = New DataGridViewTextBoxColumn
        With newKeyNameColumn
            .Name = "KeyName"
            .HeaderText = "#"
            .DataPropertyName = .Name
            ' Read-only and shaded to look inactive, so it cannot be edited and appears disabled.
            .ReadOnly = True
            .SortMode = DataGridViewColumnSortMode.NotSortable
            .DefaultCellStyle.BackColor = Color.WhiteSmoke
            .DefaultCellStyle.SelectionBackColor = _
                Color.FromKnownColor(KnownColor.InactiveCaption)
            .DefaultCellStyle.SelectionForeColor = _
                Color.FromKnownColor(KnownColor.InactiveCaptionText)
        End With

        newActionBoolColumn = New DataGridViewCheckBoxColumn
        With newActionBoolColumn
            ' The custom cell makes a tick store the column's TrueValue or FalseValue rather than
            ' a Boolean.
            .CellTemplate = New ActionTypeCheckBoxCell
            .Name = "ActionType"
            .HeaderText = ""
            .DataPropertyName = .Name
            .ValueType = GetType(Integer)
            .FalseValue = 0
            ' A ticked choice is stored as 11 and a cleared one as 0 in the integer ActionType
            ' field.
            .TrueValue = 11
            .SortMode = DataGridViewColumnSortMode.NotSortable
            .DefaultCellStyle.BackColor = Color.WhiteSmoke
            .DefaultCellStyle.SelectionBackColor = _
                Color.FromKnownColor(KnownColor.InactiveCaption)
            .DefaultCellStyle.SelectionForeColor = _
                Color.FromKnownColor(KnownColor.InactiveCaptionText)
            .MinimumWidth = 21
            .ToolTipText = "Whether the choice associated with the Key is enabled."
        End With

        newActionGuidColumn = New DataGridViewTextBoxColumn
        With newActionGuidColumn
            .Name = "ActionGuid"
            .HeaderText = .Name
            .DataPropertyName = .Name
            .ValueType = GetType(Guid)
        End With

        newActionParameterColumn = New DataGridViewTextBoxColumn
        With newActionParameterColumn
            .Name = "ActionParameter"
            .HeaderText = .Name
            .DataPropertyName = .Name
        End With

        newPhraseColumn = New DataGridViewTextBoxColumn
        With newPhraseColumn
            .Name = "Phrase"
            .HeaderText = .Name
            .DataPropertyName = .Name
            .ValueType = GetType(System.Guid)
        End With

        newPhraseNameColumn = New DataGridViewTextBoxColumn
        With newPhraseNameColumn
            .Name = "PhraseName"
            .HeaderText = .Name
            .DataPropertyName = .Name
            .SortMode = DataGridViewColumnSortMode.NotSortable
            .AutoSizeMode = DataGridViewAutoSizeColumnMode.None
            ' Fixed width; the LinkString column set to Fill takes up the remaining space.
            .Width = 74
            .MinimumWidth = 20
            .ToolTipText = "Optional phrase used for input confirmation."
        End With

        newDescriptionColumn = New DataGridViewTextBoxColumn
        With newDescriptionColumn
            .Name = "Description"
            .HeaderText = .Name
            .DataPropertyName = .Name
        End With

        ' DisplayValue is the display value of a link
        newDisplayValueTextColumn = New DataGridViewTextBoxColumn
        With newDisplayValueTextColumn
            .Name = "DisplayValue"
            .HeaderText = "Display"
            .DataPropertyName = .Name
            .SortMode = DataGridViewColumnSortMode.NotSortable
            .AutoSizeMode = DataGridViewAutoSizeColumnMode.None
            .Width = 70
            .MinimumWidth = 20
            .ToolTipText = "Value displayed to agents."
        End With

        ' Link properties are hidden out of site since we have one link representation column 
        ' (LinkString) which is editable.
        newLinkFileNameColumn = New DataGridViewTextBoxColumn
        With newLinkFileNameColumn
            .Name = "LinkFileName"
            .HeaderText = .Name
            .DataPropertyName = .Name
            .SortMode = DataGridViewColumnSortMode.NotSortable
        End With
        newLinkArgumentsColumn = New DataGridViewTextBoxColumn
        With newLinkArgumentsColumn
            .Name = "LinkArguments"
            .HeaderText = .Name
            .DataPropertyName = .Name
            .SortMode = DataGridViewColumnSortMode.NotSortable
        End With
        newLinkNameColumn = New DataGridViewTextBoxColumn
        With newLinkNameColumn
            .Name = "LinkName"
            .HeaderText = .Name
            .DataPropertyName = .Name
            .SortMode = DataGridViewColumnSortMode.NotSortable
        End With

        ' LinkString is the string input/display used to enter a hyperlink. The link parameters 
        ' get delimited by | characters. 
        newLinkStringTextColumn = New DataGridViewTextBoxColumn
        With newLinkStringTextColumn
            .Name = "LinkString"
            .HeaderText = "Link"
            .DataPropertyName = .Name
            .SortMode = DataGridViewColumnSortMode.NotSortable
            ' Fill sizing lets this column absorb whatever width the fixed-width columns leave.
            .AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
            .MinimumWidth = 20
            .ToolTipText = "Hyperlink to attach to the choice."
        End With

        newPriorityColumn = New DataGridViewTextBoxColumn
        With newPriorityColumn
            .Name = "Priority"
            .HeaderText = .Name
            .DataPropertyName = .Name
            .ValueType = GetType(Integer)
            .SortMode = DataGridViewColumnSortMode.NotSortable
            .AutoSizeMode = DataGridViewAutoSizeColumnMode.None
            .Width = 44
            .MinimumWidth = 20
            .ToolTipText = "Call priority to assign."
        End With

        newGuidColumn = New DataGridViewTextBoxColumn
        With newGuidColumn
            .Name = "GUID"
            .HeaderText = .Name
            .DataPropertyName = .Name
            .ValueType = GetType(Guid)
        End With

        With targetGrid
            .AllowUserToAddRows = False
            .AllowUserToDeleteRows = False
            .AllowUserToOrderColumns = False
            .AllowUserToResizeColumns = True
            .AllowUserToResizeRows = False
            .AutoGenerateColumns = False
            ' Columns given their own AutoSizeMode of None or Fill override this grid-wide
            ' AllCells setting.
            .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells
            .BorderStyle = BorderStyle.Fixed3D
            .EditMode = DataGridViewEditMode.EditOnKeystrokeOrF2
            .MultiSelect = False
            .RowHeadersVisible = True
            .RowHeadersWidth = 32
            .RowHeadersWidthSizeMode = DataGridViewRowHeadersWidthSizeMode.DisableResizing
            .SelectionMode = DataGridViewSelectionMode.CellSelect
            ' Column order on screen follows the order of adding: the check box, Display,
            ' PhraseName, Link and Priority. KeyName, LinkArguments, LinkName and GUID are added
            ' but hidden.
            .Columns.Add(newActionBoolColumn)
            ' Columns.Add returns the new column's index, so the column is added and hidden in one
            ' statement.
            .Columns(.Columns.Add(newKeyNameColumn)).Visible = False
            .Columns.Add(newDisplayValueTextColumn)
            .Columns.Add(newPhraseNameColumn)
            .Columns(.Columns.Add(newLinkArgumentsColumn)).Visible = False
            .Columns(.Columns.Add(newLinkNameColumn)).Visible = False
            .Columns.Add(newLinkStringTextColumn)
            .Columns.Add(newPriorityColumn)
            .Columns(.Columns.Add(newGuidColumn)).Visible = False
        End With


    End Sub

    ''' <summary>
    ''' The choices grid's check box: a tick is parsed into the column's TrueValue or FalseValue, as
    ''' Windows' cell does. Mono's cell hands its Boolean on as it is, which the Int32 ActionType
    ''' refuses, and the choice stays locked.
    ''' </summary>
    Private Class ActionTypeCheckBoxCell
        Inherits DataGridViewCheckBoxCell
        Public Overrides Function ParseFormattedValue(formattedValue As Object, cellStyle As DataGridViewCellStyle, formattedValueTypeConverter As TypeConverter, valueTypeConverter As TypeConverter) As Object
            ' CBool accepts the check box's formatted Boolean. True maps to TrueValue (11) and
            ' False to FalseValue (0).
            Return If(CBool(formattedValue), TrueValue, FalseValue)
        End Function
        ' Mono's cell also draws and toggles from its raw value, which it reads as a tick only when
        ' it is a Boolean: under Mono the column's TrueValue reads as True, any other as False.
        Protected Overrides Function GetValue(rowIndex As Integer) As Object
            ' Outside Mono, a null value, or one that is already Boolean, is returned as the base
            ' cell gave it.
            Dim value As Object = MyBase.GetValue(rowIndex)
            If Type.GetType("Mono.Runtime") Is Nothing OrElse value Is Nothing OrElse TypeOf value Is Boolean Then Return value
            ' Under Mono, a stored 11 reads as True, and 0 or DBNull reads as False, because only
            ' a value equal to TrueValue counts as ticked.
            Return value.Equals(TrueValue)
        End Function
    End Class

    ''' <summary>
    ''' DataGridView reuses its editing text box across cells, so this runs each time editing starts
    ''' and resets the box before setting it up for the current column.
    ''' </summary>
    Private Sub prvMenuSelectionsGridEditingControlShowing(ByVal sender As DataGridView, ByVal e As DataGridViewEditingControlShowingEventArgs)

        If TypeOf e.Control Is TextBox Then
            ' Removing the handler first stops a reused text box from keeping the numeric key
            ' filter from a Priority cell, or adding it twice. Removing a handler that was never
            ' attached does nothing.
            RemoveHandler DirectCast(e.Control, TextBox).KeyDown, AddressOf prvNumericTextBoxKeyDownHandler

            With DirectCast(e.Control, TextBox)
                ' Resets autocomplete so that PhraseName suggestions do not carry over into other
                ' columns.
                .AutoCompleteMode = AutoCompleteMode.None
                .AutoCompleteSource = AutoCompleteSource.None
                .AutoCompleteCustomSource = Nothing
            End With

            Select Case sender.CurrentCell.OwningColumn.Name
                Case "Priority"
                    ' Only the Priority column gets the numeric key handler, which matches its
                    ' Integer value type.
                    AddHandler DirectCast(e.Control, TextBox).KeyDown, _
                        AddressOf prvNumericTextBoxKeyDownHandler
                Case "PhraseName"
                    With DirectCast(e.Control, TextBox)
                        .AutoCompleteMode = AutoCompleteMode.Suggest
                        .AutoCompleteSource = AutoCompleteSource.CustomSource
                        ' PhraseName editing suggests names from the form's shared autocomplete
                        ' source.
                        .AutoCompleteCustomSource = m_phraseNamesAutoCompleteSource
                    End With
            End Select

        End If

    End Sub
    Private Sub prvMenuSelectionsGridValidatePhraseName(ByVal sender As Object, ByVal e As CancelEventArgs)

    End Sub
#End Region

End Class
