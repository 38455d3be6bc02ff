' Keeps the queue settings panels of the queue management form in step with the selected queue
' row, and writes the user's choices back to that row. The prvAdjust routines read columns of
' m_QueuesBindingSource.Current and set check states and enabled states from them.
' prvSetOverflowMode and prvSetHoldAudioPlayMode work the other way, turning control states into
' column values. prvAdjustOverflowControls ends by calling prvUpdateMaxWaitTime, which turns the
' prompt and overflow columns into the maximum wait label. The text box handlers pass phrase and
' action parameter edits to shared helpers, and watch ModifiedChanged only while a box has focus.
Imports BELNETIA.TeamQClient
Imports TeamQDesktop.CXWebServices
Imports System.Xml.Linq
Imports System.ComponentModel

Partial Public Class ManageQueuesForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds the list of text-to-speech languages from the XML held in My.Settings.CXTTSLanguages.
    ''' A "&lt;default&gt;" entry with index -1 and number 0 always comes first, so the list is
    ''' never empty even when the settings XML lists no languages. XElement.Parse throws if the
    ''' setting is not well-formed XML.
    ''' </summary>
    Private Function prvGetTTSLanguageList() As List(Of CCXLanguage)
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name)
        Dim langList As List(Of CCXLanguage)
        Dim xnsCXIf As XNamespace
        Dim xnName As XName
        Dim xnIndex As XName
        Dim xnNumber As XName
        Dim xnLanguageName As XName
        Dim xeTTSLanguagesConfig As XElement
        xnsCXIf = XNamespace.Get("http://www.avstgroup.com/CXIf")
        xnName = xnsCXIf.GetName("Language")
        xnIndex = xnsCXIf.GetName("Index")
        xnNumber = xnsCXIf.GetName("Number")
        xnLanguageName = xnsCXIf.GetName("Name")
        langList = New List(Of CCXLanguage)
        ' Add a special language called <default>
        langList.Add(New CCXLanguage(-1, 0, "<default>"))
        ' Only direct children of the root named Language in the namespace are read. For each one,
        ' the Value of an Elements(...) sequence is the text of its first matching child.
        xeTTSLanguagesConfig = XElement.Parse(My.Settings.CXTTSLanguages)
        Dim languagesQuery = From language In xeTTSLanguagesConfig.Elements(xnName) Select language
        For Each language In languagesQuery
            langList.Add(New CCXLanguage(CInt(language.Elements(xnIndex).Value), CInt(language.Elements(xnNumber).Value), language.Elements(xnLanguageName).Value))
        Next
        Return langList
    End Function

    ''' <summary>
    ''' Reads the default language ID from the first Default child of the settings root. Indexing
    ''' the query with (0) gives Nothing when there is no such element, so a missing or empty
    ''' Default yields 0. Integer.Parse throws on text that is not a whole number.
    ''' </summary>
    Private Function prvGetDefaultTTSLanguageID() As Integer
        Dim xnsCXIf As XNamespace
        Dim xnName As XName
        Dim xeTTSLanguagesConfig As XElement
        xnsCXIf = XNamespace.Get("http://www.avstgroup.com/CXIf")
        xnName = xnsCXIf.GetName("Default")
        xeTTSLanguagesConfig = XElement.Parse(My.Settings.CXTTSLanguages)
        Dim languagesQuery = From language In xeTTSLanguagesConfig.Elements(xnName) Select language.Value
        If String.IsNullOrEmpty(languagesQuery(0)) Then
            Return 0
        Else
            Return Integer.Parse(languagesQuery(0))
        End If
    End Function

    Private Sub prvEnableTTSControls(ByVal Enable As Boolean)
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name & " Enable=" & Enable.ToString)
        ' Enable or disable the TTS controls
        Me.GroupBoxTTSSettings.Enabled = Enable
    End Sub
    ''' <summary>
    ''' With no current queue row, only the TTS checkbox is cleared. The channel wait and language
    ''' controls keep whatever enabled state they had before.
    ''' </summary>
    Private Sub prvAdjustTTSControls()
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name)
        If m_QueuesBindingSource.Current Is Nothing Then
            Me.CheckBoxTTSEnabled.Checked = False
        Else
            ' Enable or disable all other TTS controls depending on whether TTS is enabled or disabled
            Dim TTSEnabled As Boolean = CBool(CType(Me.m_QueuesBindingSource.Current, DataRowView)("TTSEnabled"))
            If TTSEnabled Then
                Me.LabelTTSChannelWait.Enabled = True
                Me.NumericUpDownTTSChannelWait.Enabled = True
                Me.LabelTTSLanguageID.Enabled = True
                Me.ComboBoxTTSLanguageID.Enabled = True
            Else
                Me.LabelTTSChannelWait.Enabled = False
                Me.NumericUpDownTTSChannelWait.Enabled = False
                Me.LabelTTSLanguageID.Enabled = False
                Me.ComboBoxTTSLanguageID.Enabled = False
            End If
        End If
    End Sub

    Private Sub prvEnableRestrictionsControls(ByVal Enable As Boolean)
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name & " Enable=" & Enable.ToString)
        ' Enable or disable the restrictions controls
        Me.GroupBoxRestrictions.Enabled = Enable
    End Sub

    ''' <summary>
    ''' A DBNull or zero MaxCallsWaiting value counts as no restriction. Any positive value ticks
    ''' the checkbox.
    ''' </summary>
    Private Sub prvAdjustRestrictionsControls()
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name)
        If Me.m_QueuesBindingSource.Current Is Nothing Then
            Me.CheckBoxMaxCallsWaiting.Checked = False
        Else
            Dim maxCallsWaiting As Integer = 0
            If Not IsDBNull(CType(Me.m_QueuesBindingSource.Current, DataRowView)("MaxCallsWaiting")) Then
                maxCallsWaiting = CType(Me.m_QueuesBindingSource.Current, DataRowView)("MaxCallsWaiting")
            End If
            Me.CheckBoxMaxCallsWaiting.Checked = (maxCallsWaiting > 0)
        End If
        ' Enable or disable all other controls depending on whether restrictions are enables or disabled
        If Me.CheckBoxMaxCallsWaiting.Checked Then
            Me.NumericUpDownMaxCallsWaiting.Enabled = True
        Else
            Me.NumericUpDownMaxCallsWaiting.Enabled = False
        End If
    End Sub

    Private Sub prvEnableOverflowControls(ByVal Enable As Boolean)
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name & " Enable=" & Enable.ToString)
        ' Enable or disable the overflow controls
        Me.GroupBoxOverflowSettings.Enabled = Enable
    End Sub

    ''' <summary>
    ''' Expects a current row. An OverflowTeam that is DBNull, or that converts to an empty string,
    ''' counts as no overflow team and disables the whole overflow group.
    ''' </summary>
    Private Sub prvEnableOverflowControlsConditional()
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name)
        ' Overflow is disabled if there is no configured overflow team '
        If IsDBNull(CType(Me.m_QueuesBindingSource.Current, DataRowView)("OverflowTeam")) Then
            prvEnableOverflowControls(False)
        ElseIf String.IsNullOrEmpty(CType(Me.m_QueuesBindingSource.Current, DataRowView)("OverflowTeam").ToString) Then
            prvEnableOverflowControls(False)
        Else
            prvEnableOverflowControls(True)
        End If
    End Sub

    ''' <summary>
    ''' Turns the stored OverflowMode of the current row into the three trigger checkboxes, then
    ''' sets the numeric boxes and priority controls to match. The Select lists each combined mode
    ''' by name; any other value, None included, falls to Case Else and clears all three boxes.
    ''' </summary>
    Private Sub prvAdjustOverflowControls()
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name)

        Dim overflowMode As TeamQOverflowModes = TeamQOverflowModes.None
        ' Interpret the overflow mode
        If Me.m_QueuesBindingSource.Current Is Nothing Then
            Me.CheckBoxOverflowNoAgents.Checked = False
            Me.CheckBoxOverflowCallsWaiting.Checked = False
            Me.CheckBoxOverflowWaitTime.Checked = False
            Me.CheckBoxOverflowPriority.Checked = False
        Else
            overflowMode = CType(CType(Me.m_QueuesBindingSource.Current, DataRowView)("OverflowMode"), TeamQOverflowModes)
            Select Case overflowMode
                Case TeamQOverflowModes.NoAgents
                    Me.CheckBoxOverflowNoAgents.Checked = True
                    Me.CheckBoxOverflowCallsWaiting.Checked = False
                    Me.CheckBoxOverflowWaitTime.Checked = False
                Case TeamQOverflowModes.CallsWaiting
                    Me.CheckBoxOverflowNoAgents.Checked = False
                    Me.CheckBoxOverflowCallsWaiting.Checked = True
                    Me.CheckBoxOverflowWaitTime.Checked = False
                Case TeamQOverflowModes.NoAgents_CallsWaiting
                    Me.CheckBoxOverflowNoAgents.Checked = True
                    Me.CheckBoxOverflowCallsWaiting.Checked = True
                    Me.CheckBoxOverflowWaitTime.Checked = False
                Case TeamQOverflowModes.WaitTime
                    Me.CheckBoxOverflowNoAgents.Checked = False
                    Me.CheckBoxOverflowCallsWaiting.Checked = False
                    Me.CheckBoxOverflowWaitTime.Checked = True
                Case TeamQOverflowModes.WaitTime_NoAgents
                    Me.CheckBoxOverflowNoAgents.Checked = True
                    Me.CheckBoxOverflowCallsWaiting.Checked = False
                    Me.CheckBoxOverflowWaitTime.Checked = True
                Case TeamQOverflowModes.WaitTime_CallsWaiting
                    Me.CheckBoxOverflowNoAgents.Checked = False
                    Me.CheckBoxOverflowCallsWaiting.Checked = True
                    Me.CheckBoxOverflowWaitTime.Checked = True
                Case TeamQOverflowModes.WaitTime_NoAgents_CallsWaiting
                    Me.CheckBoxOverflowNoAgents.Checked = True
                    Me.CheckBoxOverflowCallsWaiting.Checked = True
                    Me.CheckBoxOverflowWaitTime.Checked = True
                Case Else
                    Me.CheckBoxOverflowNoAgents.Checked = False
                    Me.CheckBoxOverflowCallsWaiting.Checked = False
                    Me.CheckBoxOverflowWaitTime.Checked = False
            End Select
            ' Enable or disable all other controls depending on overflow mode selection
            If Me.CheckBoxOverflowCallsWaiting.Checked Then
                Me.NumericUpDownOverflowCallsWaiting.Enabled = True
            Else
                Me.NumericUpDownOverflowCallsWaiting.Enabled = False
            End If
            If Me.CheckBoxOverflowWaitTime.Checked Then
                Me.NumericUpDownOverflowWaitTime.Enabled = True
            Else
                Me.NumericUpDownOverflowWaitTime.Enabled = False
            End If
            ' Priority rules: with a null OverflowPriority the checkbox is cleared but stays
            ' usable whenever some overflow mode is set, and the value box stays disabled. With a
            ' stored priority and mode None, everything is cleared and disabled. With a stored
            ' priority and any other mode, the checkbox is ticked and both controls are enabled.
            If IsDBNull(CType(Me.m_QueuesBindingSource.Current, DataRowView)("OverflowPriority")) Then
                Me.CheckBoxOverflowPriority.Checked = False
                Me.CheckBoxOverflowPriority.Enabled = If(overflowMode = TeamQOverflowModes.None, False, True)
                Me.NumericUpDownOverflowPriority.Enabled = False
            Else
                If overflowMode = TeamQOverflowModes.None Then
                    Me.CheckBoxOverflowPriority.Checked = False
                    Me.CheckBoxOverflowPriority.Enabled = False
                    Me.NumericUpDownOverflowPriority.Enabled = False
                Else
                    Me.CheckBoxOverflowPriority.Checked = True
                    Me.CheckBoxOverflowPriority.Enabled = True
                    Me.NumericUpDownOverflowPriority.Enabled = True
                End If
            End If
        End If

        ' Runs even with no current row, so the max wait label always matches the state just
        ' shown.
        prvUpdateMaxWaitTime()

    End Sub

    ''' <summary>
    ''' Rebuilds OverflowMode from the three checkboxes by adding the member for each ticked box,
    ''' starting from None. For example, NoAgents plus WaitTime is meant to read back as
    ''' WaitTime_NoAgents in prvAdjustOverflowControls. A sum that matches no listed member reads
    ''' back as all boxes cleared.
    ''' </summary>
    Private Sub prvSetOverflowMode()
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name)
        Dim overflowMode As TeamQOverflowModes = TeamQOverflowModes.None
        If Me.CheckBoxOverflowNoAgents.Checked Then
            overflowMode = overflowMode + TeamQOverflowModes.NoAgents
        End If
        If Me.CheckBoxOverflowCallsWaiting.Checked Then
            overflowMode = overflowMode + TeamQOverflowModes.CallsWaiting
        End If
        If Me.CheckBoxOverflowWaitTime.Checked Then
            overflowMode = overflowMode + TeamQOverflowModes.WaitTime
        End If
        ' Expects a current queue row. The value goes straight into the bound DataRowView column.
        CType(Me.m_QueuesBindingSource.Current, DataRowView)("OverflowMode") = overflowMode
    End Sub

    ''' <summary>
    ''' Play mode is the selected index of the play-mode combo, plus 4 when resume is ticked. For
    ''' example, index 1 with resume gives 5, and without resume gives 1.
    ''' </summary>
    Private Sub prvSetHoldAudioPlayMode()
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name)
        Dim playMode As TeamQMusicListPlayModes
        If Me.CheckBoxHoldAudioResumePlay.Checked Then
            playMode = Me.ComboBoxHoldAudioPlayMode.SelectedIndex + 4 'Add 4 in play mode if "resume" is checked
        Else
            playMode = Me.ComboBoxHoldAudioPlayMode.SelectedIndex
        End If
        ' Only reaasign value if we were modified
        If Not CType(Me.m_MusicListsBindingSource.Current, DataRowView)("PlayMode") = playMode Then

            CType(Me.m_MusicListsBindingSource.Current, DataRowView)("PlayMode") = playMode
        End If
    End Sub

    ''' <summary>
    ''' Works out the longest time a caller can wait and shows it in the label. With PromptInterval
    ''' 0 the prompts play for their full audio length, so only a formula is shown, in italics.
    ''' Otherwise the seconds are computed and shown as a TimeSpan. Expects PromptCount,
    ''' PromptInterval, OverflowMode and OverflowWaitSeconds to be non-null whenever a row is
    ''' current.
    ''' </summary>
    Private Sub prvUpdateMaxWaitTime()
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name)
        If m_QueuesBindingSource.Current Is Nothing Then
            Me.LabelMaxWaitTimeValue.Text = String.Empty
        Else
            Dim promptCount As Integer = CType(Me.m_QueuesBindingSource.Current, DataRowView)("PromptCount")
            Dim promptInterval As Integer = CType(Me.m_QueuesBindingSource.Current, DataRowView)("PromptInterval")
            Dim hasOverflowBeenConfigured As Boolean = Not IsDBNull(CType(Me.m_QueuesBindingSource.Current, DataRowView)("OverflowTeam"))
            Dim teamQOverflowMode As TeamQOverflowModes = CType(CType(Me.m_QueuesBindingSource.Current, DataRowView)("OverflowMode"), TeamQOverflowModes)
            Dim overflowSeconds As Integer = CType(Me.m_QueuesBindingSource.Current, DataRowView)("OverflowWaitSeconds")
            ' Hanlde the full duration audio case first
            If promptInterval = 0 Then
                Me.LabelMaxWaitTimeValue.Font = New Font(Me.LabelMaxWaitTimeValue.Font, FontStyle.Italic)
                ' The multiplier is promptCount + 1, so 2 prompts give "3 * (Audio Length)". Modes
                ' that include NoAgents fall into Case Else, which doubles the multiplier: 2
                ' prompts give "6 * (Audio Length)", and 0 prompts give "2 * (Audio Length)".
                If Not hasOverflowBeenConfigured Then
                    If promptCount > 0 Then
                        Me.LabelMaxWaitTimeValue.Text = String.Format("{0} * (Audio Length)", (promptCount + 1))
                    Else
                        Me.LabelMaxWaitTimeValue.Text = "(Audio Length)"
                    End If
                Else
                    Select Case teamQOverflowMode
                        Case TeamQOverflowModes.None, TeamQOverflowModes.CallsWaiting
                            If promptCount > 0 Then
                                Me.LabelMaxWaitTimeValue.Text = String.Format("{0} * (Audio Length)", (promptCount + 1))
                            Else
                                Me.LabelMaxWaitTimeValue.Text = "(Audio Length)"
                            End If
                        Case TeamQOverflowModes.WaitTime, TeamQOverflowModes.WaitTime_CallsWaiting
                            If promptCount > 0 Then
                                Me.LabelMaxWaitTimeValue.Text = String.Format("(Overflow Wait Time) + ({0} * Audio Length)", (promptCount + 1))
                            Else
                                Me.LabelMaxWaitTimeValue.Text = "(Overflow Wait Time) + (Audio Length)"
                            End If
                        Case Else
                            If promptCount > 0 Then
                                Me.LabelMaxWaitTimeValue.Text = String.Format("{0} * (Audio Length)", ((promptCount + 1) * 2))
                            Else
                                Me.LabelMaxWaitTimeValue.Text = "2 * (Audio Length)"
                            End If
                    End Select
                End If
            Else
                Me.LabelMaxWaitTimeValue.Font = New Font(Me.LabelMaxWaitTimeValue.Font, FontStyle.Regular)
                ' Base wait is (promptCount + 1) * promptInterval. For example, 2 prompts every 30
                ' seconds give 90 seconds, shown as 00:01:30.
                Dim totalSeconds As Integer = CInt(promptCount) * promptInterval + promptInterval
                If hasOverflowBeenConfigured Then
                    Select Case teamQOverflowMode
                        ' For wait-time overflow, with a base of 90 and interval 30: overflow 90
                        ' doubles the base to 180. Overflow 120 leaves it at 90. Overflow 45 adds
                        ' Ceiling(45/30) = 2 intervals, giving 150 (00:02:30).
                        Case TeamQOverflowModes.WaitTime, TeamQOverflowModes.WaitTime_CallsWaiting
                            If overflowSeconds = totalSeconds Then
                                totalSeconds = totalSeconds * 2
                            ElseIf overflowSeconds > totalSeconds Then
                            Else
                                Dim count As Integer = Math.Ceiling(overflowSeconds / promptInterval)
                                totalSeconds = totalSeconds + (promptInterval * count)
                            End If
                        ' None and CallsWaiting leave the base unchanged. Every other mode doubles
                        ' it.
                        Case TeamQOverflowModes.None, TeamQOverflowModes.CallsWaiting
                        Case Else
                            totalSeconds = totalSeconds * 2
                    End Select
                End If
                ' The TimeSpan constructor takes hours, minutes and seconds, so a total over 59
                ' seconds is carried into minutes and hours, and ToString prints it as hh:mm:ss.
                Dim ts As TimeSpan = New TimeSpan(0, 0, totalSeconds)
                Me.LabelMaxWaitTimeValue.Text = ts.ToString
            End If
        End If
    End Sub

    ''' <summary>
    ''' Both select buttons share one helper, which receives the text box that the chosen phrase
    ''' belongs to.
    ''' </summary>
    Private Sub ButtonSelectGreetingPhrase_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSelectGreetingPhrase.Click
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name)
        prvSelectQueueActionListSpeechItemPhrase(Me.TextBoxGreetingPhrase)
    End Sub

    Private Sub ButtonSelectNoticePhrase_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSelectNoticePhrase.Click
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name)
        prvSelectQueueActionListSpeechItemPhrase(Me.TextBoxNoticePhrase)
    End Sub

    ''' <summary>
    ''' Only traces the change. The speech item is written on MouseUp and on the Space key instead,
    ''' so setting Checked from code while loading a row never writes to the speech item.
    ''' </summary>
    Private Sub CheckBoxGreetingPhraseNoDialOver_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBoxGreetingPhraseNoDialOver.CheckedChanged
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name & " Checked=" & Me.CheckBoxGreetingPhraseNoDialOver.Checked.ToString)
    End Sub

    Private Sub CheckBoxGreetingPhraseNoDialOver_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CheckBoxGreetingPhraseNoDialOver.KeyUp
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name)
        ' The Space key toggles a focused checkbox, so it is routed to the mouse-up handler with
        ' no mouse arguments. That handler does not use e.
        If e.KeyCode = Keys.Space Then
            Me.CheckBoxGreetingPhraseNoDialOver_MouseUp(sender, Nothing)
        End If
    End Sub
    Private Sub CheckBoxGreetingPhraseNoDialOver_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles CheckBoxGreetingPhraseNoDialOver.MouseUp
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name)
        ' EndEdit commits the NoDialOver change on the speech item right away.
        _greetingPhraseSpeechItem.NoDialOver = Me.CheckBoxGreetingPhraseNoDialOver.Checked
        _greetingPhraseSpeechItem.EndEdit()
    End Sub

    ''' <summary>
    ''' Only traces. As with the greeting phrase, the write happens in the MouseUp and Space-key
    ''' handlers below.
    ''' </summary>
    Private Sub CheckBoxNoticePhraseNoDialOver_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBoxNoticePhraseNoDialOver.CheckedChanged
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name & " Checked=" & Me.CheckBoxNoticePhraseNoDialOver.Checked.ToString)
    End Sub

    Private Sub CheckBoxNoticePhraseNoDialOver_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CheckBoxNoticePhraseNoDialOver.KeyUp
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name)
        If e.KeyCode = Keys.Space Then
            Me.CheckBoxNoticePhraseNoDialOver_MouseUp(sender, Nothing)
        End If
    End Sub

    Private Sub CheckBoxNoticePhraseNoDialOver_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles CheckBoxNoticePhraseNoDialOver.MouseUp
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name)
        _noticePhraseSpeechItem.NoDialOver = Me.CheckBoxNoticePhraseNoDialOver.Checked
        _noticePhraseSpeechItem.EndEdit()
    End Sub

    ''' <summary>
    ''' SelectionChangeCommitted fires only when the user changes the selection, not when code sets
    ''' it. The action type goes to the shared helper first, and the dependent controls are
    ''' refreshed afterwards.
    ''' </summary>
    Private Sub ComboBoxMaxWaitAction_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBoxMaxWaitAction.SelectionChangeCommitted
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name)
        prvHandleActionListItemActionTypeChange(_maxWaitActionListItem, Me.TextBoxMaxWaitActionParameter, CType(Me.ComboBoxMaxWaitAction.SelectedValue, TeamQActionTypes))
        prvAdjustMaxWaitActionControls()
    End Sub

    Private Sub ComboBoxMaxCallsAction_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBoxMaxCallsAction.SelectionChangeCommitted
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name)
        ' The selected value is read before the action list may be created below, so the type
        ' passed on is the one the user committed.
        Dim selection As Object = Me.ComboBoxMaxCallsAction.SelectedValue
        'If the max calls action list is not yet
        'created, do so now
        If _maxCallsActionList.GUID = Nothing Then
            prvCreateMaxCallsActionList()
        End If
        prvHandleActionListItemActionTypeChange(_maxCallsActionListItem, Me.TextBoxMaxCallsActionParameter, CType(selection, TeamQActionTypes))
        prvAdjustMaxCallsActionControls()
    End Sub

    Private Sub ComboBoxNoAgentsAction_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBoxNoAgentsAction.SelectionChangeCommitted
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name)
        prvHandleActionListItemActionTypeChange(_noAgentsActionListItem, Me.TextBoxNoAgentsActionParameter, CType(Me.ComboBoxNoAgentsAction.SelectedValue, TeamQActionTypes))
        prvAdjustNoAgentsActionControls()
    End Sub

    ''' <summary>
    ''' Modified is reset before the handler is attached, so the reset itself does not reach the
    ''' handler. While the box has focus, only typing there changes Modified and so enables the
    ''' accept and reject buttons. Text loaded into the box while it is unfocused does not.
    ''' </summary>
    Private Sub TextBoxGreetingPhrase_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBoxGreetingPhrase.GotFocus
        ' Register a handler for the on modified property
        Me.TextBoxGreetingPhrase.Modified = False
        AddHandler Me.TextBoxGreetingPhrase.ModifiedChanged, AddressOf Me.TextBoxGreetingPhrase_ModifiedChanged
    End Sub
    Private Sub TextBoxGreetingPhrase_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBoxGreetingPhrase.LostFocus
        ' Unregister the handler for the on modified property
        RemoveHandler Me.TextBoxGreetingPhrase.ModifiedChanged, AddressOf Me.TextBoxGreetingPhrase_ModifiedChanged
    End Sub
    Private Sub TextBoxGreetingPhrase_ModifiedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        prvEnableAcceptRejectButtons()
    End Sub

    ''' <summary>
    ''' Besides refreshing the tooltip, the no-dial-over checkbox is enabled only when the text
    ''' exactly matches a name in the phrase autocomplete source.
    ''' </summary>
    Private Sub TextBoxGreetingPhrase_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBoxGreetingPhrase.TextChanged
        prvSetTextBoxToolTip(sender)

        ' If the speech phrase exists in the pool
        ' then enable the no-dial over check button
        If m_phraseNamesAutoCompleteSource.Contains(Me.TextBoxGreetingPhrase.Text) Then
            Me.CheckBoxGreetingPhraseNoDialOver.Enabled = True
        Else
            Me.CheckBoxGreetingPhraseNoDialOver.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Only edits made since the box gained focus are validated. The helper returns False to refuse
    ''' a phrase, and the control refresh runs only for an accepted phrase.
    ''' </summary>
    Private Sub TextBoxGreetingPhrase_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TextBoxGreetingPhrase.Validating
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name & " Modified=" & Me.TextBoxGreetingPhrase.Modified.ToString)
        If Me.TextBoxGreetingPhrase.Modified Then
            If prvHandleQueueActionItemPhraseChange(Me.TextBoxGreetingPhrase.Text, BELNETIA.TeamQClient.TeamQActionListItemTypes.Greeting, _greetingPhraseQueueActionItem, _greetingPhraseSpeechItem) Then
                prvAdjustGreetingPhraseControls()
            Else
                ' When the change is refused, focus stays in the box so the phrase can be
                ' corrected.
                e.Cancel = True
            End If
        End If
    End Sub

    Private Sub TextBoxNoticePhrase_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBoxNoticePhrase.GotFocus
        ' Register a handler for the on modified property
        Me.TextBoxNoticePhrase.Modified = False
        AddHandler Me.TextBoxNoticePhrase.ModifiedChanged, AddressOf Me.TextBoxNoticePhrase_ModifiedChanged
    End Sub

    Private Sub TextBoxNoticePhrase_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBoxNoticePhrase.LostFocus
        ' Unregister the handler for the on modified property
        RemoveHandler Me.TextBoxNoticePhrase.ModifiedChanged, AddressOf Me.TextBoxNoticePhrase_ModifiedChanged
    End Sub

    Private Sub TextBoxNoticePhrase_ModifiedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        prvEnableAcceptRejectButtons()
    End Sub

    Private Sub TextBoxNoticePhrase_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBoxNoticePhrase.TextChanged
        prvSetTextBoxToolTip(sender)

        ' If the speech phrase exists in the pool
        ' then enable the no-dial over check button
        If m_phraseNamesAutoCompleteSource.Contains(Me.TextBoxNoticePhrase.Text) Then
            CheckBoxNoticePhraseNoDialOver.Enabled = True
        Else
            CheckBoxNoticePhraseNoDialOver.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Same flow as the greeting phrase: a refused change cancels validation, so focus stays in the
    ''' box until the phrase is corrected.
    ''' </summary>
    Private Sub TextBoxNoticePhrase_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TextBoxNoticePhrase.Validating
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name & " Modified=" & Me.TextBoxNoticePhrase.Modified.ToString)
        If Me.TextBoxNoticePhrase.Modified Then
            If prvHandleQueueActionItemPhraseChange(Me.TextBoxNoticePhrase.Text, BELNETIA.TeamQClient.TeamQActionListItemTypes.Notice, _noticePhraseQueueActionItem, _noticePhraseSpeechItem) Then
                prvAdjustNoticePhraseControls()
            Else
                e.Cancel = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same focus-scoped ModifiedChanged pattern as the phrase boxes, so only typing in this
    ''' parameter box affects the accept and reject buttons.
    ''' </summary>
    Private Sub TextBoxMaxCallsActionParameter_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBoxMaxCallsActionParameter.GotFocus
        ' Register a handler for the on modified property
        Me.TextBoxMaxCallsActionParameter.Modified = False
        AddHandler Me.TextBoxMaxCallsActionParameter.ModifiedChanged, AddressOf Me.TextBoxMaxCallsActionParameter_ModifiedChanged
    End Sub
    Private Sub TextBoxMaxCallsActionParameter_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBoxMaxCallsActionParameter.LostFocus
        ' Unregister the handler for the on modified property
        RemoveHandler Me.TextBoxMaxCallsActionParameter.ModifiedChanged, AddressOf Me.TextBoxMaxCallsActionParameter_ModifiedChanged
    End Sub
    Private Sub TextBoxMaxCallsActionParameter_ModifiedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        prvEnableAcceptRejectButtons()
    End Sub

    Private Sub TextBoxMaxCallsActionParameter_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBoxMaxCallsActionParameter.TextChanged
        prvSetTextBoxToolTip(sender)
    End Sub

    ''' <summary>
    ''' Validated fires only if Validating was not cancelled, so the helper commits only text that
    ''' has already passed validation.
    ''' </summary>
    Private Sub TextBoxMaxCallsActionParameter_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBoxMaxCallsActionParameter.Validated
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name)
        prvHandleActionListItemParameterValidated(_maxCallsActionListItem, Me.TextBoxMaxCallsActionParameter.Text)
    End Sub

    ''' <summary>
    ''' The helper's result becomes e.Cancel, so a True result keeps focus in the box and stops
    ''' Validated, and so the commit, from running.
    ''' </summary>
    Private Sub TextBoxMaxCallsActionParameter_Validating(ByVal sender As Object, ByVal e As CancelEventArgs) Handles TextBoxMaxCallsActionParameter.Validating
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name)
        e.Cancel = prvHandleActionListItemParameterValidating(_maxCallsActionListItem, Me.TextBoxMaxCallsActionParameter)
    End Sub
    ''' <summary>
    ''' Same focus-scoped ModifiedChanged pattern for the max wait parameter box.
    ''' </summary>
    Private Sub TextBoxMaxWaitActionParameter_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBoxMaxWaitActionParameter.GotFocus
        ' Register a handler for the on modified property
        Me.TextBoxMaxWaitActionParameter.Modified = False
        AddHandler Me.TextBoxMaxWaitActionParameter.ModifiedChanged, AddressOf Me.TextBoxMaxWaitActionParameter_ModifiedChanged
    End Sub
    Private Sub TextBoxMaxWaitActionParameter_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBoxMaxWaitActionParameter.LostFocus
        ' Unregister the handler for the on modified property
        RemoveHandler Me.TextBoxMaxWaitActionParameter.ModifiedChanged, AddressOf Me.TextBoxMaxWaitActionParameter_ModifiedChanged
    End Sub
    Private Sub TextBoxMaxWaitActionParameter_ModifiedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        prvEnableAcceptRejectButtons()
    End Sub

    Private Sub TextBoxMaxWaitActionParameter_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBoxMaxWaitActionParameter.TextChanged
        prvSetTextBoxToolTip(sender)
    End Sub

    Private Sub TextBoxMaxWaitActionParameter_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBoxMaxWaitActionParameter.Validated
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name)
        prvHandleActionListItemParameterValidated(_maxWaitActionListItem, Me.TextBoxMaxWaitActionParameter.Text)
    End Sub

    ''' <summary>
    ''' Validating decides on e.Cancel, and only text that passes it reaches the Validated handler
    ''' above to be committed to the max wait action item.
    ''' </summary>
    Private Sub TextBoxMaxWaitActionParameter_Validating(ByVal sender As Object, ByVal e As CancelEventArgs) Handles TextBoxMaxWaitActionParameter.Validating
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name)
        e.Cancel = prvHandleActionListItemParameterValidating(_maxWaitActionListItem, Me.TextBoxMaxWaitActionParameter)
    End Sub
    ''' <summary>
    ''' Same focus-scoped ModifiedChanged pattern for the no-agents parameter box.
    ''' </summary>
    Private Sub TextBoxNoAgentsActionParameter_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBoxNoAgentsActionParameter.GotFocus
        ' Register a handler for the on modified property
        Me.TextBoxNoAgentsActionParameter.Modified = False
        AddHandler Me.TextBoxNoAgentsActionParameter.ModifiedChanged, AddressOf Me.TextBoxNoAgentsActionParameter_ModifiedChanged
    End Sub
    Private Sub TextBoxNoAgentsActionParameter_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBoxNoAgentsActionParameter.LostFocus
        ' Unregister the handler for the on modified property
        RemoveHandler Me.TextBoxNoAgentsActionParameter.ModifiedChanged, AddressOf Me.TextBoxNoAgentsActionParameter_ModifiedChanged
    End Sub
    Private Sub TextBoxNoAgentsActionParameter_ModifiedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        prvEnableAcceptRejectButtons()
    End Sub

    Private Sub TextBoxNoAgentsActionParameter_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBoxNoAgentsActionParameter.TextChanged
        prvSetTextBoxToolTip(sender)
    End Sub

    Private Sub TextBoxNoAgentsActionParameter_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBoxNoAgentsActionParameter.Validated
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name)
        prvHandleActionListItemParameterValidated(_noAgentsActionListItem, Me.TextBoxNoAgentsActionParameter.Text)
    End Sub

    ''' <summary>
    ''' Validating decides on e.Cancel, and only text that passes it reaches the Validated handler
    ''' above to be committed to the no-agents action item.
    ''' </summary>
    Private Sub TextBoxNoAgentsActionParameter_Validating(ByVal sender As Object, ByVal e As CancelEventArgs) Handles TextBoxNoAgentsActionParameter.Validating
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name)
        e.Cancel = prvHandleActionListItemParameterValidating(_noAgentsActionListItem, Me.TextBoxNoAgentsActionParameter)
    End Sub
End Class
