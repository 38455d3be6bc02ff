' Lets the user choose which columns the calls grid and the agent grid show, and what header text
' each column uses, by editing the XML column lists held in two application settings. On load,
' each settings string is parsed into an XElement tree, and each Column entry seeds its matching
' check box and text box; blnLoading is set during this so the change handlers ignore those
' updates. After loading, a check box toggle or a validated text box edit resolves a column name
' and writes Visible or HeaderText into the first matching Column found through
' xAllColumnSettings, which is a view over both trees. OK serializes both trees back into the
' settings and saves them. Cancel closes without writing, so the next load reparses the stored
' XML.
Partial Public Class ColumnsForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Both initializers must run before xAllColumnSettings is built, because that query reads the
    ''' Column descendants of xCallsColumnSettings and xAgentColumnSettings, which the initializers
    ''' assign. The Concat/Select query is never materialized, so each handler enumerates both trees
    ''' again and gets their live nodes. Edits made through it therefore land in the trees that
    ''' ButtonOK_Click serializes. Call columns come first in the concatenation, so a name present
    ''' in both lists resolves to the call entry.
    ''' </summary>
    Private Sub ColumnsForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
#Disable Warning CA1303 ' Do not pass literals as localized parameters
#Disable Warning CA1307 ' Specify StringComparison
#Disable Warning CA1310 ' Specify StringComparison
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name)

        ' Setting Checked in the initializers raises CheckedChanged. This flag, tested by both
        ' change handlers, makes them return at once so loading never writes back into the XML.
        blnLoading = True

        Me.Text = "Configure Columns"

        m_FormToolTips = New ToolTip
        m_FormHelpProvider = New HelpProvider
        ' Pressing F1 on the form opens topic 1260 of the help file, the same topic that
        ' ButtonHelp_Click opens.
        With m_FormHelpProvider
            .HelpNamespace = "TeamQDesktop.chm"
            .SetHelpNavigator(Me, HelpNavigator.TopicId)
            .SetHelpKeyword(Me, "1260")
            .SetShowHelp(Me, True)
        End With

        'setup for Call Columns
        prvInitializeCallColumnSettings()
        'setup for Agent Columns
        prvInitializeAgentColumnSettings()

        'populate a union of the call and agent XElements
        xAllColumnSettings = xCallsColumnSettings...<Column>.Concat(xAgentColumnSettings...<Column>.Select(Function(x) x)).Select(Function(x) x)

        ' The form width follows the call-queue layout panel's preferred width plus a fixed 58.
        ' For example, a preferred width of 600 gives a form 658 wide.
        Me.Width = TableLayoutPanelCallQueueColumns.PreferredSize.Width + 58

        blnLoading = False
#Enable Warning CA1307 ' Specify StringComparison
#Enable Warning CA1310 ' Specify StringComparison
#Enable Warning CA1303 ' Do not pass literals as localized parameters
    End Sub

    ''' <summary>
    ''' Only traces; no state depends on this handler.
    ''' </summary>
    Private Sub ColumnsForm_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name)
    End Sub
    Private Sub ButtonOK_Click(sender As Object, e As EventArgs) Handles ButtonOK.Click
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name)

        ' DisableFormatting stores each tree as one unindented string, which XElement.Parse reads
        ' back in the initializers. Edits made through xAllColumnSettings are already in these
        ' trees, so nothing else needs copying. The new values exist only in memory until
        ' My.Settings.Save runs below.
        My.Settings.CallsGridColumnSettings = xCallsColumnSettings.ToString(SaveOptions.DisableFormatting)
        My.Settings.AgentGridColumnSettings = xAgentColumnSettings.ToString(SaveOptions.DisableFormatting)

        'save to XML file
        My.Settings.Save()

        ' Setting DialogResult lets a caller using ShowDialog tell OK from Cancel; Close then ends
        ' the dialog.
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub ButtonCancel_Click(sender As Object, e As EventArgs) Handles ButtonCancel.Click
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name)

        ' Cancel writes nothing to My.Settings. Toggles and header edits made so far live only in
        ' the parsed trees and are dropped, and reopening the form reparses the saved strings.
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub ButtonHelp_Click(sender As Object, e As EventArgs) Handles ButtonHelp.Click
        ' Opens the same help topic 1260 on demand, independent of the F1 provider set up in Load.
        Help.ShowHelp(Me, "TeamQDesktop.chm", HelpNavigator.TopicId, "1260")
    End Sub

    ''' <summary>
    ''' Shared handler for every column check box on both tabs. Boxes named with AgentAgent, plus
    ''' the agent BusyCode, BusyReason, Duration, StartTime and Status boxes, map to agent grid
    ''' columns. CheckBoxColumnAgentID and CheckBoxColumnAgentName map to the call grid's
    ''' AssignedAgentID and AssignedAgentName.
    ''' </summary>
    Private Sub CheckBox_CheckedChanged(sender As Object, e As EventArgs) Handles _
        CheckBoxColumnAgentID.CheckedChanged, _
        CheckBoxColumnAgentName.CheckedChanged, _
        CheckBoxColumnANI.CheckedChanged, _
        CheckBoxColumnCallbackNumber.CheckedChanged, _
        CheckBoxColumnCallRecStatus.CheckedChanged, _
        CheckBoxColumnCallType.CheckedChanged, _
        CheckBoxColumnDestination.CheckedChanged, _
        CheckBoxColumnDNIS.CheckedChanged, _
        CheckBoxColumnDuration.CheckedChanged, _
        CheckBoxColumnIdentification.CheckedChanged, _
        CheckBoxColumnNotes.CheckedChanged, _
        CheckBoxColumnPriority.CheckedChanged, _
        CheckBoxColumnSelection.CheckedChanged, _
        CheckBoxColumnStatus.CheckedChanged, _
        CheckBoxColumnStatusDuration.CheckedChanged, _
        CheckBoxColumnTeamID.CheckedChanged, _
        CheckBoxColumnTeamName.CheckedChanged, _
        CheckBoxColumnUser0.CheckedChanged, _
        CheckBoxColumnUser1.CheckedChanged, _
        CheckBoxColumnUser2.CheckedChanged, _
        CheckBoxColumnUser3.CheckedChanged, _
        CheckBoxColumnUser4.CheckedChanged, _
        CheckBoxColumnUser5.CheckedChanged, _
        CheckBoxColumnUser6.CheckedChanged, _
        CheckBoxColumnUser7.CheckedChanged, _
        CheckBoxColumnUser8.CheckedChanged, _
        CheckBoxColumnUser9.CheckedChanged, _
        CheckBoxColumnQueueID.CheckedChanged, _
        CheckBoxColumnQueueName.CheckedChanged, _
        CheckBoxColumnAgentAgentID.CheckedChanged, _
        CheckBoxColumnAgentAgentName.CheckedChanged, _
        CheckBoxColumnAgentAgentPhone.CheckedChanged, _
        CheckBoxColumnAgentBusyCode.CheckedChanged, _
        CheckBoxColumnAgentBusyReason.CheckedChanged, _
        CheckBoxColumnAgentDuration.CheckedChanged, _
        CheckBoxColumnAgentStartTime.CheckedChanged, _
        CheckBoxColumnAgentStatus.CheckedChanged, _
        chkColumnStartTime.CheckedChanged


#Disable Warning CA1303 ' Do not pass literals as localized parameters
#Disable Warning CA1307 ' Specify StringComparison
#Disable Warning CA1310 ' Specify StringComparison
        ' Ignores the CheckedChanged events raised while the initializers set Checked during load.
        If blnLoading = True Then
            Exit Sub
        End If

        'set the new value in the XElement
        Dim sender_box As CheckBox = DirectCast(sender, CheckBox)

        ' An empty name means the check box has no case in prvGetColumnName, and the handler then
        ' changes nothing.
        Dim colName As String = prvGetColumnName(sender_box)

        If colName.Length > 0 Then
            ' The Count guard makes sure ElementAtOrDefault(0) below returns an element rather
            ' than Nothing. Each expression runs the query again over every Column in both trees
            ' and takes the first whose Name matches. For example, unchecking CheckBoxColumnDNIS
            ' resolves to DNIS, finds the call grid's DNIS column and sets its Visible to False.
            If xAllColumnSettings.Where(Function(x) x.<Name>.Where(Function(y) y.Value = colName).Any).Select(Function(x) x).Count > 0 Then
                If sender_box.Checked = True Then
                    ' Boolean.TrueString and Boolean.FalseString write True and False, text that
                    ' Convert.ToBoolean reads back in the initializers.
                    xAllColumnSettings.Where(Function(x) x.<Name>.Where(Function(y) y.Value = colName).Any).Select(Function(x) x).ElementAtOrDefault(0).<Visible>.Value = Boolean.TrueString
                Else
                    xAllColumnSettings.Where(Function(x) x.<Name>.Where(Function(y) y.Value = colName).Any).Select(Function(x) x).ElementAtOrDefault(0).<Visible>.Value = Boolean.FalseString
                End If

                ' Queries the element again so the trace shows the value actually stored.
                TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name & " " & colName & " " & xAllColumnSettings.Where(Function(x) x.<Name>.Where(Function(y) y.Value = colName).Any).Select(Function(x) x).ElementAtOrDefault(0).<Visible>.Value)
            End If
            colName = ""
        End If
#Enable Warning CA1307 ' Specify StringComparison
#Enable Warning CA1310 ' Specify StringComparison
#Enable Warning CA1303 ' Do not pass literals as localized parameters

    End Sub

    Private Sub TextBox_GotFocus(ByVal sender As Object, ByVal e As EventArgs) _
    Handles TextBoxColumnAgentAgentID.GotFocus, _
    TextBoxColumnAgentStartTime.GotFocus, _
    TextBoxColumnAgentAgentName.GotFocus, _
    TextBoxColumnAgentAgentPhone.GotFocus, _
    TextBoxColumnAgentBusyCode.GotFocus, _
    TextBoxColumnAgentBusyReason.GotFocus, _
    TextBoxColumnAgentDuration.GotFocus, _
    TextBoxColumnAgentID.GotFocus, _
    TextBoxColumnAgentName.GotFocus, _
    TextBoxColumnAgentStatus.GotFocus, _
    TextBoxColumnANI.GotFocus, _
    TextBoxColumnCallbackNumber.GotFocus, _
    TextBoxColumnCallRecStatus.GotFocus, _
    TextBoxColumnCallType.GotFocus, _
    TextBoxColumnDestination.GotFocus, _
    TextBoxColumnDNIS.GotFocus, _
    TextBoxColumnDuration.GotFocus, _
    TextBoxColumnIdentification.GotFocus, _
    TextBoxColumnNotes.GotFocus, _
    TextBoxColumnPriority.GotFocus, _
    TextBoxColumnQueueID.GotFocus, _
    TextBoxColumnQueueName.GotFocus, _
    TextBoxColumnSelection.GotFocus, _
    TextBoxColumnStartTime.GotFocus, _
    TextBoxColumnStatus.GotFocus, _
    TextBoxColumnStatusDuration.GotFocus, _
    TextBoxColumnTeamID.GotFocus, _
    TextBoxColumnTeamName.GotFocus, _
    TextBoxColumnUser0.GotFocus, _
    TextBoxColumnUser1.GotFocus, _
    TextBoxColumnUser2.GotFocus, _
    TextBoxColumnUser3.GotFocus, _
    TextBoxColumnUser4.GotFocus, _
    TextBoxColumnUser5.GotFocus, _
    TextBoxColumnUser6.GotFocus, _
    TextBoxColumnUser7.GotFocus, _
    TextBoxColumnUser8.GotFocus, _
    TextBoxColumnUser9.GotFocus
        ' Selecting the whole header text on focus means typing replaces it rather than inserting
        ' into it.
        Dim sender_tb As TextBox = CType(sender, TextBox)
        sender_tb.SelectAll()
    End Sub

    ''' <summary>
    ''' Validated fires after focus leaves a text box that passed validation, so the header is
    ''' written once per edit rather than once per keystroke.
    ''' </summary>
    Private Sub TextBox_Validated(ByVal sender As Object, ByVal e As EventArgs) _
    Handles TextBoxColumnAgentAgentID.Validated, _
    TextBoxColumnAgentAgentName.Validated, _
    TextBoxColumnAgentAgentPhone.Validated, _
    TextBoxColumnAgentBusyCode.Validated, _
    TextBoxColumnAgentBusyReason.Validated, _
    TextBoxColumnAgentDuration.Validated, _
    TextBoxColumnAgentID.Validated, _
    TextBoxColumnAgentName.Validated, _
    TextBoxColumnAgentStartTime.Validated, _
    TextBoxColumnAgentStatus.Validated, _
    TextBoxColumnANI.Validated, _
    TextBoxColumnCallbackNumber.Validated, _
    TextBoxColumnCallRecStatus.Validated, _
    TextBoxColumnCallType.Validated, _
    TextBoxColumnDestination.Validated, _
    TextBoxColumnDNIS.Validated, _
    TextBoxColumnDuration.Validated, _
    TextBoxColumnIdentification.Validated, _
    TextBoxColumnNotes.Validated, _
    TextBoxColumnPriority.Validated, _
    TextBoxColumnQueueID.Validated, _
    TextBoxColumnQueueName.Validated, _
    TextBoxColumnSelection.Validated, _
    TextBoxColumnStartTime.Validated, _
    TextBoxColumnStatus.Validated, _
    TextBoxColumnStatusDuration.Validated, _
    TextBoxColumnTeamID.Validated, _
    TextBoxColumnTeamName.Validated, _
    TextBoxColumnUser0.Validated, _
    TextBoxColumnUser1.Validated, _
    TextBoxColumnUser2.Validated, _
    TextBoxColumnUser3.Validated, _
    TextBoxColumnUser4.Validated, _
    TextBoxColumnUser5.Validated, _
    TextBoxColumnUser6.Validated, _
    TextBoxColumnUser7.Validated, _
    TextBoxColumnUser8.Validated, _
    TextBoxColumnUser9.Validated

        'set the new value in the XElement
#Disable Warning CA1303 ' Do not pass literals as localized parameters
#Disable Warning CA1307 ' Specify StringComparison
#Disable Warning CA1310 ' Specify StringComparison

        ' The same load guard as the check box handler. Without it, header text would be written
        ' back while the form is still being set up.
        If blnLoading = True Then
            Exit Sub
        End If

        Dim sender_Box As TextBox = DirectCast(sender, TextBox)

        ' The column name is resolved for this text box through prvGetColumnName; an empty result
        ' leaves the XML untouched.
        Dim colName As String = prvGetColumnName(sender_Box)

        If colName.Length > 0 Then
            If xAllColumnSettings.Where(Function(x) x.<Name>.Where(Function(y) y.Value = colName).Any).Select(Function(x) x).Count > 0 Then
                ' Writes the box's text exactly as typed into HeaderText of the first matching
                ' column, including an empty box. The Count check above keeps
                ' ElementAtOrDefault(0) from being Nothing.
                xAllColumnSettings.Where(Function(x) x.<Name>.Where(Function(y) y.Value = colName).Any).Select(Function(x) x).ElementAtOrDefault(0).<HeaderText>.Value = sender_Box.Text

                TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name & " " & colName & " " & xAllColumnSettings.Where(Function(x) x.<Name>.Where(Function(y) y.Value = colName).Any).Select(Function(x) x).ElementAtOrDefault(0).<HeaderText>.Value)
                colName = ""
            End If
        End If
        ' Runs for every validated box once loading is over, whether or not a header was updated.
        prvSetTextBoxToolTip(sender_Box)
#Enable Warning CA1307 ' Specify StringComparison
#Enable Warning CA1310 ' Specify StringComparison
#Enable Warning CA1303 ' Do not pass literals as localized parameters

    End Sub
#Disable Warning CA1307 ' Specify StringComparison
#Disable Warning CA1310 ' Specify StringComparison
    ''' <summary>
    ''' Parses the call grid settings string into xCallsColumnSettings and copies each recognized
    ''' Column's Visible and HeaderText values into its controls. Malformed XML makes XElement.Parse
    ''' throw, and Load does not catch it.
    ''' </summary>
    Private Sub prvInitializeCallColumnSettings()
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name)

        Dim column_CheckBox As CheckBox = Nothing
        Dim column_TextBox As TextBox = Nothing

        xCallsColumnSettings = XElement.Parse(My.Settings.CallsGridColumnSettings, LoadOptions.None)

        ' The descendants axis finds Column elements at any depth, in document order.
        Dim cores = From x In xCallsColumnSettings...<Column> Select x

        For Each column In cores
            Dim colName As String = column.<Name>.Value

            ' Names with no branch, such as CallID, NotifyThreshold, TeamMailbox or any unknown
            ' name, leave column_CheckBox as Nothing, so the block after the chain skips them.
            If colName = "AssignedAgentID" Then
                column_CheckBox = CheckBoxColumnAgentID
                column_TextBox = TextBoxColumnAgentID
            ElseIf colName = "AssignedAgentName" Then
                column_CheckBox = CheckBoxColumnAgentName
                column_TextBox = TextBoxColumnAgentName
            ElseIf colName = "ANI" Then
                column_CheckBox = CheckBoxColumnANI
                column_TextBox = TextBoxColumnANI
            ElseIf colName = "CallbackNumber" Then
                column_CheckBox = CheckBoxColumnCallbackNumber
                column_TextBox = TextBoxColumnCallbackNumber
            ElseIf colName = "CallType" Then
                column_CheckBox = CheckBoxColumnCallType
                column_TextBox = TextBoxColumnCallType
            ElseIf colName = "Destination" Then
                column_CheckBox = CheckBoxColumnDestination
                column_TextBox = TextBoxColumnDestination
            ElseIf colName = "DNIS" Then
                column_CheckBox = CheckBoxColumnDNIS
                column_TextBox = TextBoxColumnDNIS
            ElseIf colName = "Duration" Then
                column_CheckBox = CheckBoxColumnDuration
                column_TextBox = TextBoxColumnDuration
            ElseIf colName = "CallID" Then
                'no Call ID column
            ElseIf colName = "Identification" Then
                column_CheckBox = CheckBoxColumnIdentification
                column_TextBox = TextBoxColumnIdentification
            ElseIf colName = "CallNotes" Then
                column_CheckBox = CheckBoxColumnNotes
                column_TextBox = TextBoxColumnNotes
            ElseIf colName = "NotifyThreshold" Then
                'no Notify Threshold column
            ElseIf colName = "Priority" Then
                column_CheckBox = CheckBoxColumnPriority
                column_TextBox = TextBoxColumnPriority
            ElseIf colName = "Selection" Then
                column_CheckBox = CheckBoxColumnSelection
                column_TextBox = TextBoxColumnSelection
            ElseIf colName = "CallStartTime" Then
                column_CheckBox = chkColumnStartTime
                column_TextBox = TextBoxColumnStartTime
            ElseIf colName = "Status" Then
                column_CheckBox = CheckBoxColumnStatus
                column_TextBox = TextBoxColumnStatus
            ElseIf colName = "StatusDuration" Then
                column_CheckBox = CheckBoxColumnStatusDuration
                column_TextBox = TextBoxColumnStatusDuration
            ElseIf colName = "TeamID" Then
                column_CheckBox = CheckBoxColumnTeamID
                column_TextBox = TextBoxColumnTeamID
            ElseIf colName = "TeamMailbox" Then
                'no Team Mailbox column
            ElseIf colName = "TeamName" Then
                column_CheckBox = CheckBoxColumnTeamName
                column_TextBox = TextBoxColumnTeamName
            ElseIf colName = "UserF0" Then
                column_CheckBox = CheckBoxColumnUser0
                column_TextBox = TextBoxColumnUser0
            ElseIf colName = "UserF1" Then
                column_CheckBox = CheckBoxColumnUser1
                column_TextBox = TextBoxColumnUser1
            ElseIf colName = "UserF2" Then
                column_CheckBox = CheckBoxColumnUser2
                column_TextBox = TextBoxColumnUser2
            ElseIf colName = "UserF3" Then
                column_CheckBox = CheckBoxColumnUser3
                column_TextBox = TextBoxColumnUser3
            ElseIf colName = "UserF4" Then
                column_CheckBox = CheckBoxColumnUser4
                column_TextBox = TextBoxColumnUser4
            ElseIf colName = "UserF5" Then
                column_CheckBox = CheckBoxColumnUser5
                column_TextBox = TextBoxColumnUser5
            ElseIf colName = "UserF6" Then
                column_CheckBox = CheckBoxColumnUser6
                column_TextBox = TextBoxColumnUser6
            ElseIf colName = "UserF7" Then
                column_CheckBox = CheckBoxColumnUser7
                column_TextBox = TextBoxColumnUser7
            ElseIf colName = "UserF8" Then
                column_CheckBox = CheckBoxColumnUser8
                column_TextBox = TextBoxColumnUser8
            ElseIf colName = "UserF9" Then
                column_CheckBox = CheckBoxColumnUser9
                column_TextBox = TextBoxColumnUser9
            ElseIf colName = "QueueID" Then
                column_CheckBox = CheckBoxColumnQueueID
                column_TextBox = TextBoxColumnQueueID
            ElseIf colName = "QueueName" Then
                column_CheckBox = CheckBoxColumnQueueName
                column_TextBox = TextBoxColumnQueueName
            ElseIf colName = "CallRecStatus" Then
                column_CheckBox = CheckBoxColumnCallRecStatus
                column_TextBox = TextBoxColumnCallRecStatus
            End If

            ' column_CheckBox is reset after each use so that a later unmatched name cannot apply
            ' values to the previous column's controls. column_TextBox is not reset, but it is
            ' only read when the check box is set. Convert.ToBoolean accepts True or False in any
            ' letter case, gives False when Visible is missing, and throws FormatException on any
            ' other text.
            If column_CheckBox IsNot Nothing Then
                column_CheckBox.Checked = Convert.ToBoolean(column.<Visible>.Value)
                column_TextBox.Text = column.<HeaderText>.Value
                column_CheckBox = Nothing
            End If
        Next

    End Sub

    ''' <summary>
    ''' Follows the same pattern for the agent grid, parsing AgentGridColumnSettings into
    ''' xAgentColumnSettings. Column names outside its eight branches are skipped, just as in the
    ''' call initializer.
    ''' </summary>
    Private Sub prvInitializeAgentColumnSettings()
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name)

        Dim column_CheckBox As CheckBox = Nothing
        Dim column_TextBox As TextBox = Nothing

        xAgentColumnSettings = XElement.Parse(My.Settings.AgentGridColumnSettings, LoadOptions.None)

        Dim cores = From x In xAgentColumnSettings...<Column> Select x

        For Each column In cores
            Dim colName As String = column.<Name>.Value

            ' Note the indirect pairings here: AgentStatusDuration goes to the agent Duration
            ' controls and AgentStatusStart to the agent StartTime controls.
            If colName = "BusyCode" Then
                column_CheckBox = CheckBoxColumnAgentBusyCode
                column_TextBox = TextBoxColumnAgentBusyCode
            ElseIf colName = "BusyReason" Then
                column_CheckBox = CheckBoxColumnAgentBusyReason
                column_TextBox = TextBoxColumnAgentBusyReason
            ElseIf colName = "AgentStatusDuration" Then
                column_CheckBox = CheckBoxColumnAgentDuration
                column_TextBox = TextBoxColumnAgentDuration
            ElseIf colName = "AgentID" Then
                column_CheckBox = CheckBoxColumnAgentAgentID
                column_TextBox = TextBoxColumnAgentAgentID
            ElseIf colName = "AgentName" Then
                column_CheckBox = CheckBoxColumnAgentAgentName
                column_TextBox = TextBoxColumnAgentAgentName
            ElseIf colName = "AgentPhone" Then
                column_CheckBox = CheckBoxColumnAgentAgentPhone
                column_TextBox = TextBoxColumnAgentAgentPhone
            ElseIf colName = "AgentStatus" Then
                column_CheckBox = CheckBoxColumnAgentStatus
                column_TextBox = TextBoxColumnAgentStatus
            ElseIf colName = "AgentStatusStart" Then
                column_CheckBox = CheckBoxColumnAgentStartTime
                column_TextBox = TextBoxColumnAgentStartTime
            End If

            If column_CheckBox IsNot Nothing Then
                column_CheckBox.Checked = Convert.ToBoolean(column.<Visible>.Value)
                column_TextBox.Text = column.<HeaderText>.Value

                column_CheckBox = Nothing
            End If
        Next

    End Sub

    ''' <summary>
    ''' Maps a check box to the Name value of its Column element by comparing control names, so
    ''' every control listed must have a distinct Name. It reverses the mappings in the two
    ''' initializers. A box with no case returns the empty string, which callers treat as no column.
    ''' Adding a column means adding it here and in the matching initializer.
    ''' </summary>
    Private Function prvGetColumnName(senderBox As CheckBox) As String

        Dim ColumnName As String = ""

        Select Case senderBox.Name
            Case CheckBoxColumnAgentAgentID.Name
                ColumnName = "AgentID"
            Case CheckBoxColumnAgentAgentName.Name
                ColumnName = "AgentName"
            Case CheckBoxColumnAgentAgentPhone.Name
                ColumnName = "AgentPhone"
            Case CheckBoxColumnAgentBusyCode.Name
                ColumnName = "BusyCode"
            Case CheckBoxColumnAgentBusyReason.Name
                ColumnName = "BusyReason"
            Case CheckBoxColumnAgentDuration.Name
                ColumnName = "AgentStatusDuration"
            Case CheckBoxColumnAgentID.Name
                ColumnName = "AssignedAgentID"
            Case CheckBoxColumnAgentName.Name
                ColumnName = "AssignedAgentName"
            Case CheckBoxColumnAgentStartTime.Name
                ColumnName = "AgentStatusStart"
            Case CheckBoxColumnAgentStatus.Name
                ColumnName = "AgentStatus"
            Case CheckBoxColumnANI.Name
                ColumnName = "ANI"
            Case CheckBoxColumnCallbackNumber.Name
                ColumnName = "CallbackNumber"
            Case CheckBoxColumnCallRecStatus.Name
                ColumnName = "CallRecStatus"
            Case CheckBoxColumnCallType.Name
                ColumnName = "CallType"
            Case CheckBoxColumnDestination.Name
                ColumnName = "Destination"
            Case CheckBoxColumnDNIS.Name
                ColumnName = "DNIS"
            Case CheckBoxColumnDuration.Name
                ColumnName = "Duration"
            Case CheckBoxColumnIdentification.Name
                ColumnName = "Identification"
            Case CheckBoxColumnSelection.Name
                ColumnName = "Selection"
            ' chkColumnStartTime is the call grid's CallStartTime box. It is separate from
            ' CheckBoxColumnAgentStartTime, which maps to the agent grid's AgentStatusStart.
            Case chkColumnStartTime.Name
                ColumnName = "CallStartTime"
            Case CheckBoxColumnStatus.Name
                ColumnName = "Status"
            Case CheckBoxColumnStatusDuration.Name
                ColumnName = "StatusDuration"
            Case CheckBoxColumnNotes.Name
                ColumnName = "CallNotes"
            Case CheckBoxColumnPriority.Name
                ColumnName = "Priority"
            Case CheckBoxColumnTeamID.Name
                ColumnName = "TeamID"
            Case CheckBoxColumnTeamName.Name
                ColumnName = "TeamName"
            Case CheckBoxColumnUser0.Name
                ColumnName = "UserF0"
            Case CheckBoxColumnUser1.Name
                ColumnName = "UserF1"
            Case CheckBoxColumnUser2.Name
                ColumnName = "UserF2"
            Case CheckBoxColumnUser3.Name
                ColumnName = "UserF3"
            Case CheckBoxColumnUser4.Name
                ColumnName = "UserF4"
            Case CheckBoxColumnUser5.Name
                ColumnName = "UserF5"
            Case CheckBoxColumnUser6.Name
                ColumnName = "UserF6"
            Case CheckBoxColumnUser7.Name
                ColumnName = "UserF7"
            Case CheckBoxColumnUser8.Name
                ColumnName = "UserF8"
            Case CheckBoxColumnUser9.Name
                ColumnName = "UserF9"
            Case CheckBoxColumnQueueID.Name
                ColumnName = "QueueID"
            Case CheckBoxColumnQueueName.Name
                ColumnName = "QueueName"
        End Select
        Return ColumnName
    End Function
#Enable Warning CA1307 ' Specify StringComparison
#Enable Warning CA1310 ' Specify StringComparison


End Class
