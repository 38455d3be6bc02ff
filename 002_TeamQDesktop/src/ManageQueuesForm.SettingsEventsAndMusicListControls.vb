' Binds the queue-settings and hold-music controls of the form to their binding sources and pushes
' each user edit back into the current data row. Most numeric boxes are bound with
' DataSourceUpdateMode.Never, so a value reaches the row only when a Validated handler compares it
' with the bound column, calls WriteValue, and then calls EndEdit. Check boxes for optional
' settings write a placeholder value into the row, or restore the row's original value.
' ValueChanged and ModifiedChanged are subscribed only while a control has focus, so only edits
' made there call prvEnableAcceptRejectButtons. Music-list items are loaded once for every list
' through a SqlDataAdapter whose delete, insert and update commands are stored procedures. They
' are then narrowed to the current music list by a BindingSource filter and sorted by ListItem.
Imports BELNETIA.TeamQClient
Imports System.Web.Services.Protocols
Imports System.Runtime.CompilerServices
Imports System.Data.SqlClient
Imports System.Windows

Partial Public Class ManageQueuesForm
    Inherits System.Windows.Forms.Form

#Region " Overflow Events "

    ''' <summary>
    ''' Runs on mouse release, not on CheckedChanged, so only a click reaches this path. Checking
    ''' restores the priority the row had when last accepted, or 0 if there was none; unchecking
    ''' stores DBNull. Controls are adjusted, then EndEdit commits the row edit.
    ''' </summary>
    Private Sub CheckBoxOverflowPriority_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles CheckBoxOverflowPriority.MouseUp
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name)
        If m_QueuesBindingSource.Current IsNot Nothing Then
            If CheckBoxOverflowPriority.Checked Then
                ' A row added since the last AcceptChanges has no Original version, so reading one
                ' would throw; such rows take the 0 default in the Else branch.
                If CType(CType(m_QueuesBindingSource.Current, DataRowView).Row, DataRow).HasVersion(DataRowVersion.Original) Then
                    'Row is not new
                    Dim OriginalValue As Object = CType(CType(m_QueuesBindingSource.Current, DataRowView).Row, DataRow)("OverflowPriority", DataRowVersion.Original)
                    ' Example: a saved row whose OverflowPriority was NULL becomes 0 when checked,
                    ' while a saved value of 7 comes back as 7.
                    If IsDBNull(OriginalValue) Then
                        CType(m_QueuesBindingSource.Current, DataRowView)("OverflowPriority") = 0
                    Else
                        CType(m_QueuesBindingSource.Current, DataRowView)("OverflowPriority") = OriginalValue
                    End If
                Else
                    CType(m_QueuesBindingSource.Current, DataRowView)("OverflowPriority") = 0
                End If

            Else
                ' DBNull is how this handler records that no overflow priority is set; the
                ' priority box binding treats a null column through its Format handler and null
                ' value 0.
                CType(m_QueuesBindingSource.Current, DataRowView)("OverflowPriority") = DBNull.Value

            End If
        End If
        ' EndEdit commits the pending edit on the current row, so the change is part of the row's
        ' current version before other handlers read it.
        prvAdjustOverflowControls()
        m_QueuesBindingSource.EndEdit()
    End Sub

#End Region

#Region " Restrictions Event Handlers "

    ''' <summary>
    ''' Only traces; the row is updated from the MouseUp and KeyUp handlers, so setting Checked from
    ''' code does not write anything.
    ''' </summary>
    Private Sub CheckBoxMaxCallsWaiting_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBoxMaxCallsWaiting.CheckedChanged
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name & " Checked=" & CheckBoxMaxCallsWaiting.Checked.ToString)
    End Sub

    Private Sub CheckBoxMaxCallsWaiting_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CheckBoxMaxCallsWaiting.KeyUp
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name)
        ' The shared helper receives the separate label and this check box's MouseUp handler as a
        ' delegate, so keyboard toggling can lead to the same row update as a click.
        prvCheckBoxWithSeparateLabel_KeyUp(sender, e, LabelMaxCallsWaiting, AddressOf CheckBoxMaxCallsWaiting_MouseUp)
    End Sub


    Private Sub CheckBoxMaxCallsWaiting_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBoxMaxCallsWaiting.LostFocus
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name)
        prvCheckBoxWithSeparateLabel_LostFocus(sender, e, LabelMaxCallsWaiting)
    End Sub

    ''' <summary>
    ''' Unchecked writes 0, which this handler uses for the restriction being off. Checked restores
    ''' the saved non-zero limit, or 1 when there is nothing usable to restore.
    ''' </summary>
    Private Sub CheckBoxMaxCallsWaiting_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles CheckBoxMaxCallsWaiting.MouseUp
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name)
        If m_QueuesBindingSource.Current IsNot Nothing Then
            If CheckBoxMaxCallsWaiting.Checked Then
                If CType(CType(m_QueuesBindingSource.Current, DataRowView).Row, DataRow).HasVersion(DataRowVersion.Original) Then
                    'Row is not new
                    Dim OriginalValue As Object = CType(CType(m_QueuesBindingSource.Current, DataRowView).Row, DataRow)("MaxCallsWaiting", DataRowVersion.Original)
                    ' OrElse stops before the comparison when the value is DBNull. Example: a
                    ' saved value of 0 or NULL becomes 1, while a saved value of 25 stays 25.
                    If IsDBNull(OriginalValue) OrElse OriginalValue = 0 Then
                        CType(m_QueuesBindingSource.Current, DataRowView)("MaxCallsWaiting") = 1
                    Else
                        CType(m_QueuesBindingSource.Current, DataRowView)("MaxCallsWaiting") = OriginalValue
                    End If
                Else
                    CType(m_QueuesBindingSource.Current, DataRowView)("MaxCallsWaiting") = 1
                End If
            Else
                CType(m_QueuesBindingSource.Current, DataRowView)("MaxCallsWaiting") = 0
            End If
        End If
        prvAdjustRestrictionsControls()
        m_QueuesBindingSource.EndEdit()
    End Sub
    Private Sub CheckBoxMaxCallsWaiting_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles CheckBoxMaxCallsWaiting.Validating
    End Sub

#End Region

#Region " TTS Event Handlers "

    ''' <summary>
    ''' SelectionChangeCommitted is raised only for a user selection. The binding is written and
    ''' committed only when the choice differs from the bound column, so re-selecting the same
    ''' language leaves the row untouched.
    ''' </summary>
    Private Sub ComboBoxQueueSetting_SelectionChangeCommitted(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBoxTTSLanguageID.SelectionChangeCommitted
        Dim ComboBox As ComboBox = CType(sender, ComboBox)
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name & " " & ComboBox.Name)
        Dim BindingInfo As Binding = ComboBox.DataBindings(0)
        ' DataBindings(0) is the SelectedValue binding added in prvInitializeSettingsControls; it
        ' is the only binding this combo gets there.
        If CType(m_QueuesBindingSource.Current, DataRowView)(BindingInfo.BindingMemberInfo.BindingMember) <> ComboBox.SelectedValue Then
            BindingInfo.WriteValue()
            m_QueuesBindingSource.EndEdit()
        End If
    End Sub

#End Region

#Region " HoldMusic Event Handlers "

    ''' <summary>
    ''' Same write-if-different pattern as the TTS combo, but against the music-list row. PlayMode
    ''' is bound with DataSourceUpdateMode.Never, so this WriteValue is the path by which a new play
    ''' mode reaches the row.
    ''' </summary>
    Private Sub ComboBoxHoldAudio_SelectionChangeCommitted(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBoxHoldAudioPlayMode.SelectionChangeCommitted, ComboBoxHoldAudioFillMode.SelectionChangeCommitted
        Dim ComboBox As ComboBox = CType(sender, ComboBox)
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name & " " & ComboBox.Name)
        Dim BindingInfo As Binding = ComboBox.DataBindings(0)
        If CType(m_MusicListsBindingSource.Current, DataRowView)(BindingInfo.BindingMemberInfo.BindingMember) <> ComboBox.SelectedValue Then
            BindingInfo.WriteValue()
            m_MusicListsBindingSource.EndEdit()
        End If
    End Sub

    ''' <summary>
    ''' Has no Handles clause, so it runs only where it is attached at runtime. It refreshes the
    ''' Remove, Move Up and Move Down buttons for the new selection.
    ''' </summary>
    Private Sub ListBoxHoldAudioPhraseList_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name & " SelectedIndex = " & ListBoxHoldAudioPhraseList.SelectedIndex.ToString)
        prvAdjustMusicListItemsControls()
    End Sub


#End Region

#Region " Numeric Textbox Event Handlers "

    ''' <summary>
    ''' Selecting the whole text makes the first typed digit replace the value. ValueChanged is
    ''' attached only while focused, so values changed by the binding (for example on moving to
    ''' another queue) do not enable the accept and reject buttons.
    ''' </summary>
    Private Sub NumericUpDownQueueSetting_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumericUpDownMaxCallsWaiting.GotFocus, NumericUpDownOverflowCallsWaiting.GotFocus, NumericUpDownOverflowWaitTime.GotFocus, NumericUpDownOverflowPriority.GotFocus, NumericUpDownTTSChannelWait.GotFocus, NumericUpDownPromptInterval.GotFocus, NumericUpDownPromptCount.GotFocus
        Dim NumericUpDown As NumericUpDown = CType(sender, NumericUpDown)
        NumericUpDown.Select(0, NumericUpDown.Text.Length)
        AddHandler NumericUpDown.ValueChanged, AddressOf NumericUpDownQueueSetting_ValueChanged
    End Sub

    ''' <summary>
    ''' Digits from both the main row and the keypad, and Escape, are left to the control. Every
    ''' other key goes to prvNumericTextBoxKeyDownHandler.
    ''' </summary>
    Private Sub NumericUpDownQueueSetting_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles NumericUpDownMaxCallsWaiting.KeyDown, NumericUpDownOverflowCallsWaiting.KeyDown, NumericUpDownOverflowWaitTime.KeyDown, NumericUpDownOverflowPriority.KeyDown, NumericUpDownTTSChannelWait.KeyDown, NumericUpDownPromptInterval.KeyDown, NumericUpDownPromptCount.KeyDown
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name & " KeyCode=" & e.KeyCode.ToString)

        Select Case e.KeyCode
            Case Keys.Escape, Keys.D0, Keys.D1, Keys.D2, Keys.D3, Keys.D4, Keys.D5, Keys.D6, Keys.D7, Keys.D8, Keys.D9, Keys.NumPad0, Keys.NumPad1, Keys.NumPad2, Keys.NumPad3, Keys.NumPad4, Keys.NumPad5, Keys.NumPad6, Keys.NumPad7, Keys.NumPad8, Keys.NumPad9
                'DO nothing
                e.SuppressKeyPress = False
                e.Handled = False
            Case Else
                prvNumericTextBoxKeyDownHandler(sender, e)
        End Select
    End Sub

    ''' <summary>
    ''' Ends the focus window opened in GotFocus by detaching the same ValueChanged handler.
    ''' </summary>
    Private Sub NumericUpDownQueueSetting_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumericUpDownMaxCallsWaiting.LostFocus, NumericUpDownOverflowCallsWaiting.LostFocus, NumericUpDownOverflowWaitTime.LostFocus, NumericUpDownOverflowPriority.LostFocus, NumericUpDownTTSChannelWait.LostFocus, NumericUpDownPromptInterval.LostFocus, NumericUpDownPromptCount.LostFocus
        Dim NumericUpDown As NumericUpDown = CType(sender, NumericUpDown)
        RemoveHandler NumericUpDown.ValueChanged, AddressOf NumericUpDownQueueSetting_ValueChanged
    End Sub

    ''' <summary>
    ''' The prompt count and prompt interval boxes are not in this list; they have their own
    ''' Validated handlers with extra follow-up steps.
    ''' </summary>
    Private Sub NumericUpDownQueueSetting_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumericUpDownMaxCallsWaiting.Validated, NumericUpDownOverflowCallsWaiting.Validated, NumericUpDownOverflowWaitTime.Validated, NumericUpDownOverflowPriority.Validated, NumericUpDownTTSChannelWait.Validated
        Dim NumericUpDown As NumericUpDown = CType(sender, NumericUpDown)
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name & " " & NumericUpDown.Name)
        With NumericUpDown
            ' The value is written only when it differs from the bound column, so focusing and
            ' leaving a box does not touch the row.
            ' A disabled box is skipped: Mono validates every child on close, the disabled Set
            ' Priority box too, whose column may be NULL.
            If .Enabled AndAlso .Value <> CType(m_QueuesBindingSource.Current, DataRowView)(.DataBindings(0).BindingMemberInfo.BindingMember) Then
                .DataBindings(0).WriteValue()
            End If
        End With
        ' EndEdit runs whether or not a value was written, so any edit already pending on the
        ' queue row is committed here as well.
        m_QueuesBindingSource.EndEdit()
        ' Only the overflow wait time feeds prvUpdateMaxWaitTime among the boxes handled here.
        If NumericUpDown Is NumericUpDownOverflowWaitTime Then
            prvUpdateMaxWaitTime()
        End If

    End Sub

    ''' <summary>
    ''' Writes the prompt count when it differs from the row. A count of 0 then switches the holding
    ''' menu off; any other count refreshes the maximum wait time.
    ''' </summary>
    Private Sub NumericUpDownPromptCount_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDownPromptCount.Validated
        Dim NumericUpDown As NumericUpDown = CType(sender, NumericUpDown)
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name)
        Dim changed As Boolean
        With NumericUpDown
            ' The difference is captured before WriteValue, because after the write the box and
            ' the column agree and the test would always be False.
            changed = .Value <> CType(m_QueuesBindingSource.Current, DataRowView)(.DataBindings(0).BindingMemberInfo.BindingMember)
            If changed Then
                .DataBindings(0).WriteValue()
            End If
        End With
        m_QueuesBindingSource.EndEdit()
        ' Mono validates every child on close, also a box the user never left: an unchanged count
        ' turns no holding menu off there.
        If Not changed AndAlso Type.GetType("Mono.Runtime") IsNot Nothing Then Exit Sub
        ' The check box is cleared first and then its MouseUp handler is called directly with
        ' Nothing as event arguments. That handler must therefore not read e, and the row update
        ' follows the path a click would take.
        If NumericUpDown.Value = 0D Then
            CheckBoxHoldingMenuEnabled.Checked = False
            CheckBoxHoldingMenuEnabled_MouseUp(CheckBoxHoldingMenuEnabled, Nothing)
        Else
            prvUpdateMaxWaitTime()
        End If
    End Sub

    ''' <summary>
    ''' Order matters here: the value is written, the prompt-interval controls are adjusted from it,
    ''' and EndEdit commits last.
    ''' </summary>
    Private Sub NumericUpDownPromptInterval_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDownPromptInterval.Validated
        Dim NumericUpDown As NumericUpDown = CType(sender, NumericUpDown)
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name)
        With NumericUpDown
            If .Value <> CType(m_QueuesBindingSource.Current, DataRowView)(.DataBindings(0).BindingMemberInfo.BindingMember) Then
                .DataBindings(0).WriteValue()
            End If
        End With
        prvAdjustPromptIntervalControls()
        m_QueuesBindingSource.EndEdit()
    End Sub


    ''' <summary>
    ''' A box whose text was cleared is given its Minimum before Validated compares it with the row.
    ''' Example: clearing the max-calls box makes its value 0, so Validated writes 0.
    ''' </summary>
    Private Sub NumericUpDownQueueSetting_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles NumericUpDownMaxCallsWaiting.Validating, NumericUpDownOverflowCallsWaiting.Validating, NumericUpDownOverflowWaitTime.Validating, NumericUpDownOverflowPriority.Validating, NumericUpDownTTSChannelWait.Validating, NumericUpDownPromptCount.Validating, NumericUpDownPromptInterval.Validating
        Dim NumericUpDown As NumericUpDown = CType(sender, NumericUpDown)
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name & " " & NumericUpDown.Name)
        If String.IsNullOrWhiteSpace(CType(sender, Control).Text) Then
            NumericUpDown.Value = NumericUpDown.Minimum
        End If
    End Sub

    ''' <summary>
    ''' Attached only between GotFocus and LostFocus, so it reacts to user changes and not to
    ''' binding refreshes.
    ''' </summary>
    Private Sub NumericUpDownQueueSetting_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim NumericUpDown As NumericUpDown = CType(sender, NumericUpDown)
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name & " " & NumericUpDown.Name)
        prvEnableAcceptRejectButtons()
    End Sub

#End Region

#Region " TextBox Event Handlers "

    ''' <summary>
    ''' Resetting Modified on focus makes the first edit in this focus session raise
    ''' ModifiedChanged, which enables the accept and reject buttons. None of these text box
    ''' handlers has a Handles clause; they run only where they are attached at runtime.
    ''' </summary>
    Private Sub TextBoxQueueSetting_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim TextBox As TextBox = CType(sender, TextBox)
        TextBox.Modified = False
        AddHandler TextBox.ModifiedChanged, AddressOf TextBoxQueueSetting_ModifiedChanged
    End Sub

    Private Sub TextBoxQueueSetting_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim TextBox As TextBox = CType(sender, TextBox)
        RemoveHandler TextBox.ModifiedChanged, AddressOf TextBoxQueueSetting_ModifiedChanged
    End Sub

    Private Sub TextBoxQueueSetting_ModifiedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        prvEnableAcceptRejectButtons()
    End Sub

    ''' <summary>
    ''' The tooltip is refreshed on every text change, including changes pushed in by the binding.
    ''' </summary>
    Private Sub TextBoxQueueSetting_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim TextBox As TextBox = CType(sender, TextBox)
        prvSetTextBoxToolTip(TextBox)
    End Sub

    ''' <summary>
    ''' Commits whatever the text box binding has written to the queue row once validation has
    ''' passed.
    ''' </summary>
    Private Sub TextBoxQueueSetting_Validated(sender As Object, e As EventArgs)
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name & " " & CType(sender, TextBox).Name)
        m_QueuesBindingSource.EndEdit()
    End Sub

#End Region

#Region " Utility Methods "

    Private Sub prvInitializeSettingsControls()
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name)
#Region " Overflow initializations "
        ' The Tag holds the name of the column this check box governs.
        CheckBoxOverflowCallsWaiting.Tag = "OverflowCallsWaiting"
#End Region

#Region " TTS initializations "
        ' OnPropertyChanged writes each toggle to TTSEnabled at once; formatting is off and a null
        ' column shows as False.
        CheckBoxTTSEnabled.DataBindings.Add("Checked", m_QueuesBindingSource, "TTSEnabled", False, DataSourceUpdateMode.OnPropertyChanged, False)
        With ComboBoxTTSLanguageID
            .DataSource = prvGetTTSLanguageList()
            .ValueMember = "Number"
            .DisplayMember = "Name"
            ' This binding keeps the default update mode; SelectionChangeCommitted writes it
            ' earlier when the user picks a different language.
            .DataBindings.Add("SelectedValue", m_QueuesBindingSource, "TTSLanguageID")
        End With

#End Region

        ' These labels only display the team names of the current queue row.
        LabelPrimaryTeamNameValue.DataBindings.Add("Text", m_QueuesBindingSource, "PrimaryTeamName")
        LabelOverflowTeamNameValue.DataBindings.Add("Text", m_QueuesBindingSource, "OverflowTeamName")

        ' Every numeric box here gets the range 0 to 9999, and Validating resets a blank box to
        ' that minimum of 0.
        With NumericUpDownMaxCallsWaiting
            .Minimum = 0
            .Maximum = 9999
            ' Only this box and the overflow priority box enable formatting and route the Format
            ' event through prvFormatBoundNullToInt. These are the two columns the check box
            ' handlers set directly.
            .DataBindings.Add("Value", m_QueuesBindingSource, "MaxCallsWaiting", True, DataSourceUpdateMode.Never, 0)
            AddHandler .DataBindings(0).Format, AddressOf prvFormatBoundNullToInt
        End With
        With NumericUpDownOverflowCallsWaiting
            .Minimum = 0
            .Maximum = 9999
            ' Formatting is off for this binding, and the value is written only by the Validated
            ' handlers.
            .DataBindings.Add("Value", m_QueuesBindingSource, "OverflowCallsWaiting", False, DataSourceUpdateMode.Never, 0)
        End With

        With NumericUpDownOverflowWaitTime
            .Minimum = 0
            .Maximum = 9999
            .DataBindings.Add("Value", m_QueuesBindingSource, "OverflowWaitSeconds", False, DataSourceUpdateMode.Never, 0)
        End With

        With NumericUpDownOverflowPriority
            .Minimum = 0
            .Maximum = 9999
            .DataBindings.Add("Value", m_QueuesBindingSource, "OverflowPriority", True, DataSourceUpdateMode.Never, 0)
            AddHandler .DataBindings(0).Format, AddressOf prvFormatBoundNullToInt
        End With
        With NumericUpDownTTSChannelWait
            .Minimum = 0
            .Maximum = 9999
            .DataBindings.Add("Value", m_QueuesBindingSource, "TTSChannelWait", False, DataSourceUpdateMode.Never, 0)
        End With

        ' Id values 0 to 2 are what the FillMode column stores; Name is what the combo shows.
        Dim FillModeList As New ArrayList
        With FillModeList
            .Add(New structComboBoxItem("None", 0))
            .Add(New structComboBoxItem("PlayNext", 1))
            .Add(New structComboBoxItem("Repeat", 2))
        End With
        With ComboBoxHoldAudioFillMode
            .DataSource = FillModeList
            .DisplayMember = "Name"
            .ValueMember = "Id"
            ' FillMode uses the default update mode; the SelectionChangeCommitted handler also
            ' writes it when the user changes it.
            .DataBindings.Add("SelectedValue", m_MusicListsBindingSource, "FillMode")
        End With

        ' These ids 0 to 2 are the play modes without resume; prvAdjustMusicListControls replaces
        ' this list's contents with ids 4 to 6 when resume is on.
        Dim PlayModeList As New ArrayList
        With PlayModeList
            .Add(New structComboBoxItem("Restart", 0))
            .Add(New structComboBoxItem("Rotate", 1))
            .Add(New structComboBoxItem("Random", 2))
        End With
        With ComboBoxHoldAudioPlayMode
            .DataSource = PlayModeList
            .DisplayMember = "Name"
            .ValueMember = "Id"
            .DataBindings.Add("SelectedValue", m_MusicListsBindingSource, "PlayMode", False, DataSourceUpdateMode.Never, 0)
        End With

        ' The list box shows the phrase name of each item from m_MusicListItemsBindingSource,
        ' which prvSetMusicListItemsFilters limits to the current music list.
        With ListBoxHoldAudioPhraseList
            .DisplayMember = "PhraseName"
            .ValueMember = "GUID"
            .DataSource = m_MusicListItemsBindingSource
        End With

        ' Mono's layout counts a docked child's margins into its autosized parent at every pass,
        ' so the Settings panels grew without end, until drawing them failed: they keep the size
        ' of their cell.
        If Type.GetType("Mono.Runtime") IsNot Nothing Then prvKeepDockedChildrenSize(TableLayoutPanelSettings)

    End Sub

    ''' <summary>
    ''' Turns AutoSize off for each child of parent, at every depth, that fills its cell.
    ''' </summary>
    Private Sub prvKeepDockedChildrenSize(ByVal parent As Control)
        ' Recurses into every child, including children of controls that are not filled, so filled
        ' controls nested at any depth are reached.
        For Each child As Control In parent.Controls
            If child.Dock = DockStyle.Fill Then child.AutoSize = False
            prvKeepDockedChildrenSize(child)
        Next
    End Sub

    ''' <summary>
    ''' Enabling lets prvEnableOverflowControlsConditional decide per control, while disabling turns
    ''' every overflow control off; TTS and restrictions simply follow the flag.
    ''' </summary>
    Private Sub prvEnableQueueSettingsControls(Enable As Boolean)
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name & " Enable=" & Enable.ToString)
        If Enable Then
            prvEnableOverflowControlsConditional()
        Else
            prvEnableOverflowControls(False)
        End If
        prvEnableTTSControls(Enable)
        prvEnableRestrictionsControls(Enable)
    End Sub

    Private Sub prvAdjustQueueSettingsControls()
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name)
        prvAdjustOverflowControls()
        prvAdjustTTSControls()
        prvAdjustRestrictionsControls()
    End Sub


    ''' <summary>
    ''' When Enable is False only the group box is disabled, and its children show as disabled
    ''' through their parent. When True, the options are enabled only if the current list has items.
    ''' </summary>
    Private Sub prvEnableMusicListControls(Enable As Boolean)
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name & " Enable=" & Enable.ToString)
        GroupBoxHoldAudio.Enabled = Enable
        If Enable Then
            If m_MusicListItemsBindingSource.Count = 0 Then
                CheckBoxHoldAudioResumePlay.Enabled = False
                ComboBoxHoldAudioFillMode.Enabled = False
                ComboBoxHoldAudioPlayMode.Enabled = False
                LabelHoldAudioFillMode.Enabled = False
                LabelHoldAudioPlayMode.Enabled = False
            Else
                CheckBoxHoldAudioResumePlay.Enabled = True
                ComboBoxHoldAudioFillMode.Enabled = True
                ComboBoxHoldAudioPlayMode.Enabled = True
                LabelHoldAudioFillMode.Enabled = True
                LabelHoldAudioPlayMode.Enabled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' With no current music list the controls are reset to defaults. Otherwise the stored PlayMode
    ''' decides whether resume is ticked, which id set the play-mode combo lists, and which of its
    ''' three entries is selected.
    ''' </summary>
    Private Sub prvAdjustMusicListControls()
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name)
        If m_MusicListsBindingSource.Current Is Nothing Then
            CheckBoxHoldAudioResumePlay.Checked = False
            ComboBoxHoldAudioPlayMode.SelectedIndex = 0
            ComboBoxHoldAudioFillMode.SelectedIndex = 0
        Else
            Dim ListPlayMode As TeamQMusicListPlayModes
            Dim ListPlayModeObject As Object = CType(m_MusicListsBindingSource.Current, DataRowView)("PlayMode")
            ' A NULL or missing PlayMode is treated as Restart.
            If IsDBNull(ListPlayModeObject) OrElse ListPlayModeObject Is Nothing Then
                ListPlayMode = TeamQMusicListPlayModes.Restart
            Else
                ListPlayMode = CType(ListPlayModeObject, TeamQMusicListPlayModes)
            End If
            ' Values below ResumeRestart are the play modes without resume; they get the 0 to 2 id
            ' list, and the rest get the 4 to 6 list.
            If ListPlayMode < TeamQMusicListPlayModes.ResumeRestart Then
                CheckBoxHoldAudioResumePlay.Checked = False
                With CType(ComboBoxHoldAudioPlayMode.DataSource, ArrayList)
                    .Clear()
                    .Add(New structComboBoxItem("Restart", 0))
                    .Add(New structComboBoxItem("Rotate", 1))
                    .Add(New structComboBoxItem("Random", 2))
                End With
            Else
                CheckBoxHoldAudioResumePlay.Checked = True
                With CType(ComboBoxHoldAudioPlayMode.DataSource, ArrayList)
                    .Clear()
                    .Add(New structComboBoxItem("Restart", 4))
                    .Add(New structComboBoxItem("Rotate", 5))
                    .Add(New structComboBoxItem("Random", 6))
                End With
            End If
            ' SelectedValue matches an item by its Id. The Select Case below then also sets the
            ' position by mode name, so each restart, rotate or random variant ends on entry 0, 1
            ' or 2.
            ComboBoxHoldAudioPlayMode.SelectedValue = ListPlayMode
            Select Case ListPlayMode
                Case TeamQMusicListPlayModes.Restart, TeamQMusicListPlayModes.ResumeRestart
                    ComboBoxHoldAudioPlayMode.SelectedIndex = 0
                Case TeamQMusicListPlayModes.Rotate, TeamQMusicListPlayModes.ResumeRotate
                    ComboBoxHoldAudioPlayMode.SelectedIndex = 1
                Case TeamQMusicListPlayModes.Random, TeamQMusicListPlayModes.ResumeRandom
                    ComboBoxHoldAudioPlayMode.SelectedIndex = 2
            End Select
            ' Same item-count rule as prvEnableMusicListControls: an empty list leaves nothing to
            ' resume, fill or play.
            If m_MusicListItemsBindingSource.Count = 0 Then
                CheckBoxHoldAudioResumePlay.Enabled = False
                ComboBoxHoldAudioFillMode.Enabled = False
                ComboBoxHoldAudioPlayMode.Enabled = False
                LabelHoldAudioFillMode.Enabled = False
                LabelHoldAudioPlayMode.Enabled = False
            Else
                CheckBoxHoldAudioResumePlay.Enabled = True
                ComboBoxHoldAudioFillMode.Enabled = True
                ComboBoxHoldAudioPlayMode.Enabled = True
                LabelHoldAudioFillMode.Enabled = True
                LabelHoldAudioPlayMode.Enabled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Loads every music-list item, with its speech and phrase details, into one DataTable, and
    ''' gives the adapter stored-procedure commands for saving. The command builder is created
    ''' before the three commands are replaced, and each command shares the select command's
    ''' connection.
    ''' </summary>
    Private Sub prvInitializeMusicListItemsData()
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name)
        ' The outer joins keep items whose speech item or phrase is missing, with NULL in those
        ' columns. The ORDER BY groups the rows by list and orders them by position within each
        ' list.
        Dim SelectStatement As String = "SELECT M.[GUID], M.MusicListGuid, M.ListItem, S.NoDialOver, S.UseTTS, S.PhraseGuid, P.PhraseName, P.[Description] FROM QueueMusicListItems AS M LEFT OUTER JOIN QueueSpeechItems AS S ON M.SpeechItem = S.[GUID] LEFT OUTER JOIN QueuePhraseCatalog AS P ON S.PhraseGuid = P.[GUID] ORDER BY M.MusicListGuid, M.ListItem;"
        m_MusicListItemsDataAdapter = New SqlDataAdapter(SelectStatement, m_ConnectionString)
        Dim CB As New SqlCommandBuilder(m_MusicListItemsDataAdapter)
        With m_MusicListItemsDataAdapter
            .DeleteCommand = New SqlCommand
            .DeleteCommand.Connection = .SelectCommand.Connection
            With .DeleteCommand
                .CommandText = "DeleteMusicListItem"
                .CommandType = CommandType.StoredProcedure
                .Parameters.Add(New SqlParameter("@ItemGuid", SqlDbType.UniqueIdentifier))
            End With
            .InsertCommand = New SqlCommand
            .InsertCommand.Connection = .SelectCommand.Connection
            With .InsertCommand
                .CommandText = "CreateMusicListItem"
                .CommandType = CommandType.StoredProcedure
                .Parameters.Add(New SqlParameter("@ItemGuid", SqlDbType.UniqueIdentifier))
                .Parameters.Add(New SqlParameter("@MusicListGuid", SqlDbType.UniqueIdentifier))
                .Parameters.Add(New SqlParameter("@ListItem", SqlDbType.Int))
                .Parameters.Add(New SqlParameter("@NoDialOver", SqlDbType.Bit))
                .Parameters.Add(New SqlParameter("@UseTTS", SqlDbType.Bit))
                .Parameters.Add(New SqlParameter("@PhraseGuid", SqlDbType.UniqueIdentifier))
            End With
            .UpdateCommand = New SqlCommand
            .UpdateCommand.Connection = .SelectCommand.Connection
            With .UpdateCommand
                .CommandText = "UpdateMusicListItem"
                .CommandType = CommandType.StoredProcedure
                .Parameters.Add(New SqlParameter("@ItemGuid", SqlDbType.UniqueIdentifier))
                .Parameters.Add(New SqlParameter("@MusicListGuid", SqlDbType.UniqueIdentifier))
                .Parameters.Add(New SqlParameter("@ListItem", SqlDbType.Int))
                .Parameters.Add(New SqlParameter("@NoDialOver", SqlDbType.Bit))
                .Parameters.Add(New SqlParameter("@UseTTS", SqlDbType.Bit))
                .Parameters.Add(New SqlParameter("@PhraseGuid", SqlDbType.UniqueIdentifier))
            End With
        End With
        m_MusicListItemsDataTable = New DataTable
        ' FillSchema runs before Fill, so the table gets the column types and key information of
        ' the source before the rows are loaded.
        m_MusicListItemsDataAdapter.FillSchema(m_MusicListItemsDataTable, SchemaType.Mapped)
        m_MusicListItemsDataAdapter.Fill(m_MusicListItemsDataTable)
        m_MusicListItemsBindingSource = New BindingSource
        m_MusicListItemsBindingSource.DataSource = m_MusicListItemsDataTable
        ' Sorting by ListItem keeps the list box in item order within whichever list the filter
        ' selects.
        m_MusicListItemsBindingSource.Sort = "ListItem"
        prvSetMusicListItemsFilters()
    End Sub

    ''' <summary>
    ''' Re-filters the item view to the current music list; it needs to run again whenever that list
    ''' changes.
    ''' </summary>
    Private Sub prvSetMusicListItemsFilters()
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name)
        ' With no music lists, Current is Nothing, so a fixed GUID is used instead of reading the
        ' GUID column.
        If m_MusicListsBindingSource.Count = 0 Then
            m_MusicListItemsBindingSource.Filter = "MusicListGuid = '" & Guid.Empty.ToString("D") & "'"
        Else
            ' The GUID is written as a quoted string literal inside the filter expression, in the
            ' same hyphenated form as the Empty case.
            m_MusicListItemsBindingSource.Filter = "MusicListGuid = '" & CType(m_MusicListsBindingSource.Current, DataRowView)("GUID").ToString & "'"
        End If
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name & " Filter = '" & m_MusicListItemsBindingSource.Filter & "'")
    End Sub

    ''' <summary>
    ''' Sets the Remove, Move Up and Move Down buttons from the selected position. Example: with 3
    ''' items and index 2 selected, Remove and Move Up are on and Move Down is off; with a single
    ''' item at index 0, only Remove is on.
    ''' </summary>
    Private Sub prvAdjustMusicListItemsControls()
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name & " SelectedIndex=" & ListBoxHoldAudioPhraseList.SelectedIndex)
        If ListBoxHoldAudioPhraseList.SelectedIndex = -1 Then
            ButtonHoldAudioPhraseRemove.Enabled = False
            ButtonHoldAudioPhraseMoveUp.Enabled = False
            ButtonHoldAudioPhraseMoveDown.Enabled = False
        ElseIf ListBoxHoldAudioPhraseList.SelectedIndex = 0 Then
            If m_MusicListItemsBindingSource.Count = 1 Then
                ButtonHoldAudioPhraseRemove.Enabled = True
                ButtonHoldAudioPhraseMoveUp.Enabled = False
                ButtonHoldAudioPhraseMoveDown.Enabled = False
            Else
                ButtonHoldAudioPhraseRemove.Enabled = True
                ButtonHoldAudioPhraseMoveUp.Enabled = False
                ButtonHoldAudioPhraseMoveDown.Enabled = True
            End If
        Else
            If ListBoxHoldAudioPhraseList.SelectedIndex = m_MusicListItemsBindingSource.Count - 1 Then
                ButtonHoldAudioPhraseRemove.Enabled = True
                ButtonHoldAudioPhraseMoveUp.Enabled = True
                ButtonHoldAudioPhraseMoveDown.Enabled = False
            Else
                ButtonHoldAudioPhraseRemove.Enabled = True
                ButtonHoldAudioPhraseMoveUp.Enabled = True
                ButtonHoldAudioPhraseMoveDown.Enabled = True
            End If
        End If
    End Sub

#End Region

End Class
