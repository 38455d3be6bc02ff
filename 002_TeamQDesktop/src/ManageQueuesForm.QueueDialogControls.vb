' Binds and enables the controls of the queue dialog on the Queues tab of ManageQueuesForm.
' Phrase, prompt and action controls are bound one way to the queue BindingSource and to
' form-owned speech and action-item objects. The controls are then enabled or disabled to suit the
' loaded values. The filter methods form a chain: the current queue row gives an action list GUID,
' that GUID narrows the action list items, and one of those items supplies the ActionType and
' ActionParameter shown in each action combo box. The bound objects must exist before the controls
' are bound, and the filters must run in the order list, items, item before the Adjust methods
' read the item.
Imports System.Data.SqlClient
Imports System.Data.SqlTypes
Imports System.Net.Http

Imports BELNETIA.TeamQClient


Partial Public Class ManageQueuesForm
    Inherits System.Windows.Forms.Form


#Region "Tab Queue Dialog processing"


#Region "Initialize Queue Dialog Controls"


    ''' <summary>
    ''' Initializes controls on the Queues Tab Queue Dialog.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub prvInitializeQueueDialogControls()

        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name)

        ' The designer-created panel may not exist yet, and every control touched below lives
        ' inside it, so setup is skipped entirely in that case.
        If Me.TableLayoutPanelQueueDialog Is Nothing Then
            Exit Sub
        End If

        With Me.m_FormToolTips
            .SetToolTip(Me.LabelGreetingPhrase, "Optional phrase to play to callers at the beginning of the call flow.")
            .SetToolTip(Me.LabelNoticePhrase, "Optional phrase to play to callers after the greeting phrase.")
            .SetToolTip(Me.LabelNoAgentsAction, "Action to take if no agents are signed into the primary or overflow teams.")
            .SetToolTip(Me.LabelMaxCallsAction, "Action to take if the maximum number of calls waiting in queue has been reached.")
            .SetToolTip(Me.LabelMaxWaitAction, "Action to take when a call reaches the maximum allowable wait time.")
            .SetToolTip(Me.LabelPromptInterval, "Amount of time in seconds that callers remain in queue before being presented with the timeout menu.")
            .SetToolTip(Me.LabelAudioLengthTimeout, "Whether to use the length of the hold audio phrase as the prompt interval timeout value.")
            .SetToolTip(Me.LabelInitialMenuPlayASA, "Whether to play approximate-speed-to-answer information to callers before presenting the menu options.")
            .SetToolTip(Me.LabelInitialMenuPlayPosition, "Whether to play position in queue information to callers before presenting the menu options.")
            .SetToolTip(Me.LabelInitialMenuQueueOnTimeout, "Whether to automatically place caller in queue on input timeout.")
            .SetToolTip(Me.LabelHoldingMenuPlayASA, "Whether to play approximate-speed-to-answer information to callers before presenting the menu options.")
            .SetToolTip(Me.LabelHoldingMenuPlayPosition, "Whether to play position in queue information to callers before presenting the menu options.")
            .SetToolTip(Me.LabelHoldingMenuQueueOnTimeout, "Whether to automatically place caller in queue on input timeout.")
            .SetToolTip(Me.LabelPromptCount, "Maximum number of times to repeat the timeout menu process.")
            .SetToolTip(Me.CheckBoxGreetingPhraseNoDialOver, "Whether to prevent callers from interrupting greeting phrase playback by pressing a digit.")
            .SetToolTip(Me.CheckBoxNoticePhraseNoDialOver, "Whether to prevent callers from interrupting notice phrase playback by pressing a digit.")
            .SetToolTip(Me.LabelInitialMenuEnabled, "Whether to present a menu of options to callers prior to placing the calls into queue for a team.")
            .SetToolTip(Me.LabelInitialMenuPrompt, "Initial menu prompt phrase.")
            .SetToolTip(Me.CheckBoxInitialMenuOptionCallback, "Request return call.")
            .SetToolTip(Me.CheckBoxInitialMenuOptionExit, "Exit queue.")
            .SetToolTip(Me.CheckBoxInitialMenuOptionMessage, "Leave voice message for team.")
            .SetToolTip(Me.CheckBoxInitialMenuOptionQueue, "Queue for agent.")
            .SetToolTip(Me.LabelHoldingMenuEnabled, "Whether to present a menu of options to callers after the configured timeout interval expires.")
            .SetToolTip(Me.LabelHoldingMenuPrompt, "Timeout menu prompt phrase.")
            .SetToolTip(Me.CheckBoxHoldingMenuOptionCallback, "Request return call.")
            .SetToolTip(Me.CheckBoxHoldingMenuOptionExit, "Exit queue.")
            .SetToolTip(Me.CheckBoxHoldingMenuOptionMessage, "Leave voice message for team.")
            .SetToolTip(Me.CheckBoxHoldingMenuOptionQueue, "Queue for agent.")
        End With

        ' The range is set before the binding is added, because NumericUpDown rejects any Value
        ' outside Minimum..Maximum; a stored PromptCount must fall within 0 to 99 to display.
        With Me.NumericUpDownPromptCount
            .Minimum = 0
            .Maximum = 99
            ' DataSourceUpdateMode.Never makes the binding display-only: editing the control never
            ' writes back into the queue row through this binding. A DBNull column is shown as 0.
            .DataBindings.Add("Value", m_QueuesBindingSource, "PromptCount", False, DataSourceUpdateMode.Never, 0)
        End With

        With Me.NumericUpDownPromptInterval
            .Minimum = 0
            .Maximum = 9999
            ' The upper limit of 9999 seconds bounds what the box can show; a stored interval of 0
            ' is handled separately by prvAdjustPromptIntervalControls as the audio-length case.
            .DataBindings.Add("Value", m_QueuesBindingSource, "PromptInterval", False, DataSourceUpdateMode.Never, 0)
        End With

        ' These calls bind to the form's speech and action-item fields, so those fields must
        ' already hold their Bound objects from the Initialize Binding Sources methods; a binding
        ' keeps the instance it was given.
        Me.prvInitializeGreetingPhraseControls()
        Me.prvInitializeNoticePhraseControls()
        Me.prvInitializeMaxWaitActionControls()
        Me.prvInitializeMaxCallsActionControls()
        Me.prvInitializeNoAgentsActionControls()
        Me.prvInitializeInitialMenuControls()
        Me.prvInitializeHoldingMenuControls()
    End Sub
    ''' <summary>
    ''' Shows the greeting phrase name and its no-dial-over flag from the greeting speech item, with
    ''' phrase-name suggestions while typing.
    ''' </summary>
    Private Sub prvInitializeGreetingPhraseControls()

        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name)

        With Me.TextBoxGreetingPhrase
            .Tag = "GreetingPhrase"
            ' When the speech item has no PhraseName, the DBNull value is shown as an empty
            ' string; as with the other bindings here, the text is never pushed back
            ' automatically.
            .DataBindings.Add("Text", Me._greetingPhraseSpeechItem, "PhraseName", False, DataSourceUpdateMode.Never, String.Empty)
            .AutoCompleteMode = AutoCompleteMode.Suggest
            .AutoCompleteSource = AutoCompleteSource.CustomSource
            ' Both phrase boxes use the same m_phraseNamesAutoCompleteSource collection, so
            ' filling that collection once updates the suggestions in both boxes.
            .AutoCompleteCustomSource = Me.m_phraseNamesAutoCompleteSource
        End With

        ' The checkbox shows False when NoDialOver has no value; whether it can be clicked is
        ' decided later by prvAdjustGreetingPhraseControls.
        Me.CheckBoxGreetingPhraseNoDialOver.DataBindings.Add("Checked", Me._greetingPhraseSpeechItem, "NoDialOver", False, DataSourceUpdateMode.Never, False)
    End Sub

    ''' <summary>
    ''' Mirrors the greeting phrase setup for the notice phrase, using the separate notice speech
    ''' item so the two phrases are edited independently.
    ''' </summary>
    Private Sub prvInitializeNoticePhraseControls()

        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name)

        With Me.TextBoxNoticePhrase
            .Tag = "NoticePhrase"
            .DataBindings.Add("Text", Me._noticePhraseSpeechItem, "PhraseName", False, DataSourceUpdateMode.Never, String.Empty)
            .AutoCompleteMode = AutoCompleteMode.Suggest
            .AutoCompleteSource = AutoCompleteSource.CustomSource
            .AutoCompleteCustomSource = Me.m_phraseNamesAutoCompleteSource
        End With

        Me.CheckBoxNoticePhraseNoDialOver.DataBindings.Add("Checked", Me._noticePhraseSpeechItem, "NoDialOver", False, DataSourceUpdateMode.Never, False)
    End Sub


    ''' <summary>
    ''' Fills the max-wait action combo with the fixed action choices and binds its selection and
    ''' parameter text to the max-wait action item.
    ''' </summary>
    Private Sub prvInitializeMaxWaitActionControls()

        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name)


        ' Each combo gets its own ArrayList. WinForms shares one CurrencyManager per data source
        ' object, so combos bound to a single list would move their selections together.
        Dim actionsList As New ArrayList
        With actionsList
            .Add(New structComboBoxItem("None", 0))
            ' The Id values are the ActionType codes the Adjust methods test: 0 means no action,
            ' so the parameter box is disabled, and 8 (Callback) gets team-name autocomplete.
            .Add(New structComboBoxItem("Message", 7))
            .Add(New structComboBoxItem("Callback", 8))
            .Add(New structComboBoxItem("Redirect", 12))
            .Add(New structComboBoxItem("Exit", 9))
        End With

        With Me.ComboBoxMaxWaitAction
            .Tag = "MaxWaitAction"
            .DisplayMember = "Name"
            .ValueMember = "Id"
            ' DisplayMember and ValueMember are set before DataSource, so the list is bound once
            ' with the right members, and SelectedValue below is matched against the Id of each
            ' entry.
            .DataSource = actionsList
            ' SelectedValue is matched by Id, so an ActionType that equals none of 0, 7, 8, 9 or
            ' 12 leaves no matching entry to select.
            .DataBindings.Add("SelectedValue", Me._maxWaitActionListItem, "ActionType", False, DataSourceUpdateMode.Never, 0)
        End With

        Me.TextBoxMaxWaitActionParameter.DataBindings.Add("Text", Me._maxWaitActionListItem, "ActionParameter", False, DataSourceUpdateMode.Never, "")
    End Sub
    ''' <summary>
    ''' Same action choices and binding pattern as max-wait, applied to the max-calls action item.
    ''' </summary>
    Private Sub prvInitializeMaxCallsActionControls()

        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name)

        Dim actionsList As New ArrayList
        With actionsList
            .Add(New structComboBoxItem("None", 0))
            .Add(New structComboBoxItem("Message", 7))
            .Add(New structComboBoxItem("Callback", 8))
            .Add(New structComboBoxItem("Redirect", 12))
            .Add(New structComboBoxItem("Exit", 9))
        End With

        With Me.ComboBoxMaxCallsAction
            .Tag = "MaxCallsAction"
            .DisplayMember = "Name"
            .ValueMember = "Id"
            .DataSource = actionsList
            .DataBindings.Add("SelectedValue", Me._maxCallsActionListItem, "ActionType", False, DataSourceUpdateMode.Never, Guid.Empty)
        End With

        Me.TextBoxMaxCallsActionParameter.DataBindings.Add("Text", Me._maxCallsActionListItem, "ActionParameter", False, DataSourceUpdateMode.Never, "")
    End Sub
    ''' <summary>
    ''' Same action choices and binding pattern as max-wait, applied to the no-agents action item.
    ''' </summary>
    Private Sub prvInitializeNoAgentsActionControls()

        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name)

        Dim actionsList As New ArrayList
        With actionsList
            .Add(New structComboBoxItem("None", 0))
            .Add(New structComboBoxItem("Message", 7))
            .Add(New structComboBoxItem("Callback", 8))
            .Add(New structComboBoxItem("Redirect", 12))
            .Add(New structComboBoxItem("Exit", 9))
        End With

        With Me.ComboBoxNoAgentsAction
            .Tag = "NoAgentsAction"
            .DisplayMember = "Name"
            .ValueMember = "Id"
            .DataSource = actionsList
            .DataBindings.Add("SelectedValue", Me._noAgentsActionListItem, "ActionType", False, DataSourceUpdateMode.Never, 0)
        End With

        Me.TextBoxNoAgentsActionParameter.DataBindings.Add("Text", Me._noAgentsActionListItem, "ActionParameter", False, DataSourceUpdateMode.Never, "")
    End Sub
#End Region


#Region "Adjust Queue Dialog Controls"
    ''' <summary>
    ''' The no-dial-over option is enabled only when the speech item is both stored (non-empty GUID)
    ''' and points at a phrase (non-empty Phrase GUID). With either empty there is nothing to
    ''' protect from interruption.
    ''' </summary>
    Private Sub prvAdjustGreetingPhraseControls()

        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name)

        If Me._greetingPhraseSpeechItem.GUID = System.Guid.Empty OrElse Me._greetingPhraseSpeechItem.Phrase = System.Guid.Empty Then
            Me.CheckBoxGreetingPhraseNoDialOver.Enabled = False
        Else
            Me.CheckBoxGreetingPhraseNoDialOver.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' Same rule as the greeting phrase: the notice NoDialOver checkbox is enabled only when the
    ''' notice speech item and its Phrase GUID are both non-empty.
    ''' </summary>
    Private Sub prvAdjustNoticePhraseControls()

        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name)

        If Me._noticePhraseSpeechItem.GUID = System.Guid.Empty OrElse Me._noticePhraseSpeechItem.Phrase = System.Guid.Empty Then
            Me.CheckBoxNoticePhraseNoDialOver.Enabled = False
        Else
            Me.CheckBoxNoticePhraseNoDialOver.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' Sets the parameter box state and autocomplete from the ActionType of the current max-wait
    ''' action item.
    ''' </summary>
    Private Sub prvAdjustMaxWaitActionControls()

        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name)

        ' An empty item GUID means the queue has no max-wait action item, so the combo is reset to
        ' its first entry ("None") and the parameter box is locked.
        If Me._maxWaitActionListItem.GUID = System.Guid.Empty Then
            Me.TextBoxMaxWaitActionParameter.Enabled = False
            Me.ComboBoxMaxWaitAction.SelectedIndex = 0
        Else

            ' Any earlier autocomplete list is removed first, so switching from Callback to
            ' another type does not leave team suggestions attached to the box.
            Me.prvRemoveAutoCompleteSource(Me.TextBoxMaxWaitActionParameter)

            ' Example: ActionType 8 gets the team list and is enabled; 0 is disabled; 7, 9 and 12
            ' are enabled as free text.
            Select Case Me._maxWaitActionListItem.ActionType
                Case 0

                    Me.TextBoxMaxWaitActionParameter.Enabled = False
                Case 8

                    Me.prvAddAutoCompleteTeamsList(Me.TextBoxMaxWaitActionParameter, "", System.Windows.Forms.AutoCompleteMode.Suggest)
                    Me.TextBoxMaxWaitActionParameter.Enabled = True
                Case Else

                    Me.TextBoxMaxWaitActionParameter.Enabled = True
            End Select
        End If
    End Sub
    ''' <summary>
    ''' Same rules as prvAdjustMaxWaitActionControls, applied to the max-calls item and its
    ''' parameter box.
    ''' </summary>
    Private Sub prvAdjustMaxCallsActionControls()

        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name)

        If Me._maxCallsActionListItem.GUID = System.Guid.Empty Then
            Me.TextBoxMaxCallsActionParameter.Enabled = False
            Me.ComboBoxMaxCallsAction.SelectedIndex = 0

        Else

            Me.prvRemoveAutoCompleteSource(Me.TextBoxMaxCallsActionParameter)

            Select Case Me._maxCallsActionListItem.ActionType
                Case 0

                    Me.TextBoxMaxCallsActionParameter.Enabled = False
                Case 8

                    Me.prvAddAutoCompleteTeamsList(Me.TextBoxMaxCallsActionParameter, "", System.Windows.Forms.AutoCompleteMode.Suggest)
                    Me.TextBoxMaxCallsActionParameter.Enabled = True
                Case Else

                    Me.TextBoxMaxCallsActionParameter.Enabled = True
            End Select
        End If
    End Sub
    ''' <summary>
    ''' Same rules as prvAdjustMaxWaitActionControls, applied to the no-agents item and its
    ''' parameter box.
    ''' </summary>
    Private Sub prvAdjustNoAgentsActionControls()

        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name)

        If Me._noAgentsActionListItem.GUID = System.Guid.Empty Then
            Me.TextBoxNoAgentsActionParameter.Enabled = False
            Me.ComboBoxNoAgentsAction.SelectedIndex = 0

        Else

            Me.prvRemoveAutoCompleteSource(Me.TextBoxNoAgentsActionParameter)

            Select Case Me._noAgentsActionListItem.ActionType
                Case 0

                    Me.TextBoxNoAgentsActionParameter.Enabled = False
                Case 8

                    Me.prvAddAutoCompleteTeamsList(Me.TextBoxNoAgentsActionParameter, "", System.Windows.Forms.AutoCompleteMode.Suggest)
                    Me.TextBoxNoAgentsActionParameter.Enabled = True
                Case Else

                    Me.TextBoxNoAgentsActionParameter.Enabled = True
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Turns the queue dialog on or off as a whole, for example when no editable queue is selected.
    ''' </summary>
    Private Sub prvEnableQueueDialogControls(ByVal Enable As Boolean)

        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name & " Enable=" & Enable.ToString)

        If Me.TableLayoutPanelQueueDialog Is Nothing Then
            Exit Sub
        End If

        Me.GroupBoxInitialMenu.Enabled = Enable
        Me.GroupBoxHoldingMenu.Enabled = Enable

        ' When enabling, the NoDialOver checkboxes are not simply switched on: the Adjust methods
        ' still decide, so a queue without a phrase keeps its checkbox disabled.
        If Enable = True Then

            Me.prvAdjustGreetingPhraseControls()
            Me.prvAdjustNoticePhraseControls()
        Else

            Me.CheckBoxGreetingPhraseNoDialOver.Enabled = Enable
            Me.CheckBoxNoticePhraseNoDialOver.Enabled = Enable
        End If

        Me.TableLayoutPanelAudioLengthTimeout.Enabled = Enable
        Me.TableLayoutPanelGreetingPhrase.Enabled = Enable
        Me.TableLayoutPanelMaxWaitAction.Enabled = Enable
        Me.TableLayoutPanelMaxCallsAction.Enabled = Enable
        Me.TableLayoutPanelNoAgentsAction.Enabled = Enable
        Me.TableLayoutPanelNoticePhrase.Enabled = Enable
        Me.TableLayoutPanelPromptInterval.Enabled = Enable
        ' These lines enable all three parameter boxes unconditionally, which overrides the
        ' ActionType rules of the prvAdjust*ActionControls methods. Those methods must therefore
        ' be called after this one for their states to hold.
        Me.TextBoxMaxWaitActionParameter.Enabled = Enable
        Me.TextBoxMaxCallsActionParameter.Enabled = Enable
        Me.TextBoxNoAgentsActionParameter.Enabled = Enable

        ' This also sets the prompt interval panel, so a later prvAdjustPromptIntervalControls
        ' call is what disables it for new rows or the audio-length case.
        Me.prvEnablePromptIntervalControls(Enable)
    End Sub
#End Region

#Region "Initialize Binding Sources"

    ''' <summary>
    ''' Each of these initializers replaces one form field with a fresh Bound object owned by this
    ''' form. Controls already bound keep the old instance, so these must run before the
    ''' prvInitialize*Controls methods.
    ''' </summary>
    Private Sub prvInitializeGreetingPhraseQueueActionItem()

        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name)

        _greetingPhraseQueueActionItem = New BoundActionListItem(Me)

        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name & " Exit")
    End Sub

    ''' <summary>
    ''' Creates the speech item that the greeting phrase text box and NoDialOver checkbox bind to.
    ''' </summary>
    Private Sub prvInitializeGreetingPhraseSpeechItem()

        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name)

        _greetingPhraseSpeechItem = New BoundSpeechItem(Me)

        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name & " Exit")
    End Sub

    ''' <summary>
    ''' Creates the speech item object for the notice phrase; its GUID and Phrase decide whether
    ''' notice NoDialOver can be edited.
    ''' </summary>
    Private Sub prvInitializeNoticePhraseQueueActionItem()

        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name)

        _noticePhraseQueueActionItem = New BoundActionListItem(Me)

        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name & " Exit")
    End Sub

    Private Sub prvInitializeNoticePhraseSpeechItem()

        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name)

        _noticePhraseSpeechItem = New BoundSpeechItem(Me)

        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name & " Exit")
    End Sub

    ''' <summary>
    ''' The three BoundActionList objects hold the action list GUID taken from the queue row; the
    ''' prvSet*ActionListFilter methods assign that GUID.
    ''' </summary>
    Private Sub prvInitializeMaxWaitActionList()

        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name)

        _maxWaitActionList = New BoundActionList(Me)

        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name & " Exit")
    End Sub

    Private Sub prvInitializeMaxCallsActionList()

        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name)

        _maxCallsActionList = New BoundActionList(Me)

        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name & " Exit")
    End Sub

    Private Sub prvInitializeNoAgentsActionList()

        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name)

        _noAgentsActionList = New BoundActionList(Me)

        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name & " Exit")
    End Sub

    ''' <summary>
    ''' The three BoundActionListItems objects are narrowed by ActionListGuid to the entries of one
    ''' action list.
    ''' </summary>
    Private Sub prvInitializeMaxWaitActionListItems()

        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name)

        _maxWaitActionListItems = New BoundActionListItems(Me)

        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name & " Exit")
    End Sub

    Private Sub prvInitializeMaxCallsActionListItems()

        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name)

        _maxCallsActionListItems = New BoundActionListItems(Me)

        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name & " Exit")
    End Sub

    Private Sub prvInitializeNoAgentsActionListItems()

        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name)

        _noAgentsActionListItems = New BoundActionListItems(Me)

        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name & " Exit")
    End Sub

    ''' <summary>
    ''' The three single BoundActionListItem objects back the action combos and parameter boxes;
    ''' their GUID picks which stored item is shown.
    ''' </summary>
    Private Sub prvInitializeMaxWaitActionItem()

        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name)

        _maxWaitActionListItem = New BoundActionListItem(Me)

        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name & " Exit")
    End Sub

    Private Sub prvInitializeMaxCallsActionItem()

        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name)

        _maxCallsActionListItem = New BoundActionListItem(Me)

        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name & " Exit")
    End Sub

    Private Sub prvInitializeNoAgentsActionItem()

        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name)

        _noAgentsActionListItem = New BoundActionListItem(Me)

        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name & " Exit")
    End Sub

#End Region

#End Region

#Region "Tab Timing processing"
    ''' <summary>
    ''' Only the panel is switched; the audio-length checkbox lives in a separate panel that
    ''' prvEnableQueueDialogControls controls.
    ''' </summary>
    Private Sub prvEnablePromptIntervalControls(ByVal Enable As Boolean)

        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name & " Enable=" & Enable.ToString)

        Me.TableLayoutPanelPromptInterval.Enabled = Enable
    End Sub
    ''' <summary>
    ''' A stored PromptInterval of 0 stands for using the hold audio length as the timeout. The
    ''' checkbox and the interval panel are set from the current queue row to match.
    ''' </summary>
    Private Sub prvAdjustPromptIntervalControls()

        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name)

        If Me.TableLayoutPanelPromptInterval Is Nothing Then
            Exit Sub
        End If

        ' No current row, as with an empty list: the checkbox is cleared and the panel keeps
        ' whatever state it had.
        If Me.m_QueuesBindingSource.Current Is Nothing Then
            Me.CheckBoxAudioLengthTimeout.Checked = False
        Else
            ' A new, unsaved row keeps the interval panel disabled, and the checkbox is not
            ' changed for it.
            If CType(Me.m_QueuesBindingSource.Current, DataRowView).IsNew Then
                Me.TableLayoutPanelPromptInterval.Enabled = False
            ElseIf CType(Me.m_QueuesBindingSource.Current, DataRowView)("PromptInterval") = 0 Then
                Me.CheckBoxAudioLengthTimeout.Checked = True
                Me.TableLayoutPanelPromptInterval.Enabled = False
            Else
                Me.CheckBoxAudioLengthTimeout.Checked = False
                Me.TableLayoutPanelPromptInterval.Enabled = True
            End If
        End If

        ' This runs on every path, including the no-row path, so the derived max wait time is
        ' refreshed after every change to the timing controls.
        Me.prvUpdateMaxWaitTime()
    End Sub

#Region "Set binding sources filters"


    ''' <summary>
    ''' First link of the max-wait chain: copies the MaxWaitActionList GUID of the current queue
    ''' row, or Guid.Empty when there are no rows, into the list object.
    ''' </summary>
    Private Sub prvSetMaxWaitActionListFilter()

        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name)

        If Me.m_QueuesBindingSource.Count = 0 Then

            Me._maxWaitActionList.GUID = System.Guid.Empty
        Else

            ' The column value is cast straight to Guid with no DBNull test, unlike the max-calls
            ' version.
            Me._maxWaitActionList.GUID = CType(CType(Me.m_QueuesBindingSource.Current, DataRowView)("MaxWaitActionList"), Guid)
        End If

        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name & " " & Me._maxWaitActionList.GUID.ToString)
    End Sub

    Private Sub prvSetMaxCallsActionListFilter()

        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name)

        ' For max-calls, both an empty queue list and a DBNull MaxCallsActionList column give
        ' Guid.Empty, which the next links treat as no action list.
        If Me.m_QueuesBindingSource.Count = 0 Then
            Me._maxCallsActionList.GUID = System.Guid.Empty
        ElseIf IsDBNull(CType(Me.m_QueuesBindingSource.Current, DataRowView)("MaxCallsActionList")) Then
            Me._maxCallsActionList.GUID = System.Guid.Empty
        Else

            Me._maxCallsActionList.GUID = CType(CType(Me.m_QueuesBindingSource.Current, DataRowView)("MaxCallsActionList"), Guid)
        End If

        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name & " " & Me._maxCallsActionList.GUID.ToString)
    End Sub

    Private Sub prvSetNoAgentsActionListFilter()

        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name)

        If Me.m_QueuesBindingSource.Count = 0 Then

            Me._noAgentsActionList.GUID = System.Guid.Empty
        Else

            Me._noAgentsActionList.GUID = CType(CType(Me.m_QueuesBindingSource.Current, DataRowView)("NoAgentsActionList"), Guid)
        End If

        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name & " " & Me._noAgentsActionList.GUID.ToString)
    End Sub

    ''' <summary>
    ''' Second link: the items are narrowed to the list GUID just set. Guid.Empty passes through, so
    ''' a queue without a list yields no items. Must follow prvSetMaxWaitActionListFilter.
    ''' </summary>
    Private Sub prvSetMaxWaitActionListItemsFilter()

        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name)

        ' Both branches assign the list GUID, including Guid.Empty, so the branch only makes the
        ' empty case explicit.
        If Me._maxWaitActionList.GUID = System.Guid.Empty Then

            Me._maxWaitActionListItems.ActionListGuid = System.Guid.Empty
        Else

            Me._maxWaitActionListItems.ActionListGuid = Me._maxWaitActionList.GUID
        End If

        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name & " " & Me._maxWaitActionListItems.ActionListGuid.ToString)
    End Sub

    Private Sub prvSetMaxCallsActionListItemsFilter()

        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name)

        If Me._maxCallsActionList.GUID = System.Guid.Empty Then

            Me._maxCallsActionListItems.ActionListGuid = System.Guid.Empty
        Else

            Me._maxCallsActionListItems.ActionListGuid = Me._maxCallsActionList.GUID
        End If

        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name & " " & Me._maxCallsActionListItems.ActionListGuid.ToString)
    End Sub

    Private Sub prvSetNoAgentsActionListItemsFilter()

        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name)

        If Me._noAgentsActionList.GUID = System.Guid.Empty Then

            Me._noAgentsActionListItems.ActionListGuid = System.Guid.Empty
        Else

            Me._noAgentsActionListItems.ActionListGuid = Me._noAgentsActionList.GUID
        End If

        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name & " " & Me._noAgentsActionListItems.ActionListGuid.ToString)
    End Sub

    ''' <summary>
    ''' Third link: with no items the action item GUID becomes Guid.Empty, which makes
    ''' prvAdjustMaxWaitActionControls reset the combo to "None". Must follow
    ''' prvSetMaxWaitActionListItemsFilter.
    ''' </summary>
    Private Sub prvSetMaxWaitActionItemFilter()

        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name)

        If Me._maxWaitActionListItems.Items.Count = 0 Then

            Me._maxWaitActionListItem.GUID = System.Guid.Empty
        Else

            ' The single bound item takes its GUID from the entry that Items(1) returns in the
            ' filtered collection; only that one entry drives the max-wait controls.
            Me._maxWaitActionListItem.GUID = Me._maxWaitActionListItems.Items(1).GUID
        End If

        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name & " " & Me._maxWaitActionListItem.GUID.ToString)
    End Sub

    ''' <summary>
    ''' Third link for max-calls, same rules as the max-wait version: no items gives Guid.Empty,
    ''' otherwise the GUID is taken from Items(1).
    ''' </summary>
    Private Sub prvSetMaxCallsActionItemFilter()

        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name)

        If Me._maxCallsActionListItems.Items.Count = 0 Then

            Me._maxCallsActionListItem.GUID = System.Guid.Empty
        Else

            Me._maxCallsActionListItem.GUID = Me._maxCallsActionListItems.Items(1).GUID
        End If

        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name & " " & Me._maxCallsActionListItem.GUID.ToString)
    End Sub

    ''' <summary>
    ''' Third link for no-agents, same rules as the max-wait version: no items gives Guid.Empty,
    ''' otherwise the GUID is taken from Items(1).
    ''' </summary>
    Private Sub prvSetNoAgentsActionItemFilter()

        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name)

        If Me._noAgentsActionListItems.Items.Count = 0 Then

            Me._noAgentsActionListItem.GUID = System.Guid.Empty
        Else

            Me._noAgentsActionListItem.GUID = Me._noAgentsActionListItems.Items(1).GUID
        End If

        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name & " " & Me._noAgentsActionListItem.GUID.ToString)
    End Sub


#End Region

#End Region

End Class
