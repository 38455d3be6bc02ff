Imports System.ComponentModel
Imports System.Data.SqlClient
Imports TeamQDesktop.ClientFormGlobals

Public Class RedirectForm

    ''' <summary>
    ''' Contains data that specifies a Team to be displayed in the Teams
    ''' selection dropdown.
    ''' </summary>
    Friend class TeamComboItem
        Private m_TeamID as String
        Private m_TeamDisplayText as String

        Public Property TeamID as String
            Get
                Return m_TeamID
            End Get
            Set(value as String)
                m_TeamID = value
            End Set
        End Property

        Public Property TeamDisplayText as String
            Get
                Return m_TeamDisplayText
            End Get
            Set(value as String)
                m_TeamDisplayText = value
            End Set
        End Property

        Public Sub New (TeamID as String, TeamDisplayText as String)
            m_TeamID = TeamID
            m_TeamDisplayText = TeamDisplayText
        End Sub
    End Class

    ''' <summary>
    ''' The maximum number of recently dialed numbers we'll store.
    ''' </summary>
    Const MRU_ITEMS_MAX As Integer = 10

    ''' <summary>
    ''' True if the user can enter a telephone number to redirect to
    ''' </summary>
    Private m_allowExtension As Boolean = True
    ''' <summary>
    ''' The TeamID to carry out the dialing
    ''' </summary>
    Private m_fromTeamID As String = String.Empty

#Region " Windows Form Designer generated code "
    Private m_FormHelpProvider As HelpProvider = Nothing

    Friend Property FromTeamID As String
        Get
            Return m_fromTeamID
        End Get
        Set(value As String)
            m_fromTeamID = value
        End Set
    End Property

    ''' <summary>
    ''' True if the user can enter a telephone extension number to redirect to
    ''' </summary>
    Friend Property AllowExtension As Boolean
        Get
            Return m_allowExtension
        End Get
        Set(value As Boolean)
            m_allowExtension = value
        End Set
    End Property

    ''' <summary>
    ''' Cancelling the event stops the form from switching to the question-mark help cursor, and
    ''' opens the help topic directly.
    ''' </summary>
    Private Sub RedirectForm_HelpButtonClicked(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.HelpButtonClicked

        'Cancel the Click event.
        e.Cancel = True

        'Show the form's context-sensitive help in response 
        'to the Click event.
        Help.ShowHelp(Me, "TeamQDesktop.chm", HelpNavigator.TopicId, "2040")

    End Sub

    Private Sub RedirectForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' F1 opens the same help topic as the title-bar help button.
        m_FormHelpProvider = New HelpProvider
        With m_FormHelpProvider
            .HelpNamespace = "TeamQDesktop.chm"
            .SetHelpNavigator(Me, HelpNavigator.TopicId)
            .SetHelpKeyword(Me, "2040")
            .SetShowHelp(Me, True)
        End With

        ' If the user hasn't previously redirected a call, create a 
        ' collection to store MRU redirect lists in.
        If My.Settings.RecentRedirect Is Nothing Then
            ' The setting is Nothing until a number has been saved. Binding and the MRU code need
            ' a collection to exist.
            My.Settings.RecentRedirect = New System.Collections.Specialized.StringCollection
        End If

        ' Load the MRU item list consisting of recently dialed numbers.
        With ComboBoxExtension
            .DataSource = My.Settings.RecentRedirect
            .MaxDropDownItems = MRU_ITEMS_MAX
            .AutoCompleteMode = AutoCompleteMode.Suggest
            .AutoCompleteSource = AutoCompleteSource.ListItems
        End With

        RadioButtonTeam.Text = MainForm.m_productName & " Team"

    End Sub

    Private Sub RedirectForm_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name)
        Dim item As TeamComboItem
        Dim reader As SqlDataReader

        ' Populate the list of teams in the combo box
        With ComboBoxTeam
            ' These strings must match the TeamComboItem property names, or the list shows and
            ' returns the wrong values.
            .DisplayMember = "TeamDisplayText"
            .ValueMember = "TeamID"
            .Items.Clear()
        End With
        reader = MainForm.m_objDB.GetTeamListing()
        Try
            With reader
                Do While .Read
                    ' Rows without a TeamID are skipped, as is the team doing the dialing, so a
                    ' call cannot be redirected back to its own team.
                    If (Not IsDBNull(.Item("TeamID"))) AndAlso _
                            (Not .Item("TeamID").ToString.Equals(m_fromTeamID)) Then
                        ' The display text joins ID and name, e.g. "12" and "Sales" give "12 -
                        ' Sales".
                        item = New TeamComboItem(CStr(.Item("TeamID")), CStr(.Item("TeamID") & " - " & .Item("TeamName")))
                        ComboBoxTeam.Items.Add(item)
                    End If
                Loop
                .Close()
            End With
        Catch ex As Exception
            reader.Close()
            Throw
        Finally
            If reader IsNot Nothing Then
                reader.Dispose()
            End If
        End Try
        ' Setting SelectedIndex to 0 on an empty list throws, so it is only set when at least one
        ' team was loaded.
        If ComboBoxTeam.Items.Count > 0 Then
            ComboBoxTeam.SelectedIndex = 0
        End If

        ' This runs after the teams are loaded. When numbers are not allowed, the team option is
        ' forced on so that one destination is always chosen.
        If m_allowExtension Then
            RadioButtonExtension.Checked = True
        Else
            RadioButtonExtension.Enabled = False
            ComboBoxExtension.Enabled = False
            RadioButtonTeam.Checked = True
        End If
    End Sub

    Private Sub RadioButton_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButtonExtension.CheckedChanged, _
        RadioButtonTeam.CheckedChanged
        ' Both radio buttons share this handler. Focus moves to the number box only when that
        ' option becomes checked.
        If RadioButtonExtension.Checked Then
            If Not ComboBoxExtension.Focused Then
                ComboBoxExtension.Focus()
            End If
        End If
    End Sub

    Private Sub ComboBoxTeam_Click(sender As Object, e As EventArgs) Handles ComboBoxTeam.Click
        RadioButtonTeam.Checked = True
    End Sub

    Private Sub ComboBoxExtension_Click(sender As Object, e As EventArgs) Handles ComboBoxExtension.Click
        RadioButtonExtension.Checked = True
    End Sub

    ' Restrict input to what is dialable
    Private Sub ComboBoxExtension_KeyDown(sender As Object, e As KeyEventArgs) Handles ComboBoxExtension.KeyDown
        Select Case e.KeyCode
            ' Period and minus keys are rejected here before the shared numeric handler sees them.
            ' SuppressKeyPress also stops the character from reaching the text.
            Case Keys.OemPeriod, Keys.OemMinus, Keys.Subtract, Keys.Decimal
                e.SuppressKeyPress = True
                e.Handled = True
            Case Else
                Call NumericTextBoxKeyDownHandler(sender, e)
        End Select
    End Sub

    ''' <summary>
    ''' Close the window and save the redirect.
    ''' </summary>
    Private Sub ButtonOK_Click(sender As Object, e As EventArgs) Handles ButtonOK.Click
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name)
        If RadioButtonExtension.Checked Then
            ' Only numbers that are actually used as the destination go into the recent list.
            prvAddToRecentNumbers(ComboBoxExtension.Text)
        End If
        DialogResult = DialogResult.OK
        Close()
    End Sub

    ''' <summary>
    ''' Cancel the redirect
    ''' </summary>
    Private Sub ButtonCancel_Click(sender As Object, e As EventArgs) Handles ButtonCancel.Click
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name)
        DialogResult = DialogResult.Cancel
        Close()
    End Sub

    ''' <summary>
    ''' Adds a phone number to the Most Recently Used (MRU) numbers list. 
    ''' This updates My.Settings.
    ''' </summary>
    ''' <param name="NumberText">The phone number to add to the list.</param>
    Private Sub prvAddToRecentNumbers(NumberText As String)
        ' Blank text is not stored, so the list never gets an empty entry.
        If NumberText.Length = 0 Then
            Return
        End If
        'Add the number to the list of recently dialed numbers.
        With My.Settings

            ' If current number is already in list, bump to the top of the list.
            If .RecentRedirect.Contains(NumberText) Then
                .RecentRedirect.Remove(NumberText)
            End If
            .RecentRedirect.Insert(0, NumberText)

            ' Delete the oldest item if the list has grown too large.
            If .RecentRedirect.Count > MRU_ITEMS_MAX Then
                ' Each call inserts one number, so the count is at most MRU_ITEMS_MAX + 1 and this
                ' removes only the item at that index. For example, with 11 entries, i runs from
                ' 10 to 10 and the oldest entry is dropped.
                For i As Integer = MRU_ITEMS_MAX To (.RecentRedirect.Count - 1)
                    .RecentRedirect.RemoveAt(i)
                Next
            End If
            ' Saving persists the list for the next session. The combo box is bound to this same
            ' collection.
            .Save()
            .Reload()
        End With
    End Sub

#End Region

End Class
