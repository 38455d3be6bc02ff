Partial Public Class ColumnsForm
    Inherits System.Windows.Forms.Form

    ''=========================================================================
    Private Function prvGetColumnName(ByVal senderBox As TextBox) As String
        ' Maps a column text box to its data column name by comparing control names, and the
        ' result stays empty when no case matches, so callers get "" for any other box.
        Dim strColumnName As String = ""

        ' Cases are tested in order against each box's Name, so the first box whose Name equals
        ' senderBox.Name decides the result.
        Select Case senderBox.Name
            Case TextBoxColumnAgentAgentID.Name
                strColumnName = "AgentID"
            Case TextBoxColumnAgentAgentName.Name
                strColumnName = "AgentName"
            Case TextBoxColumnAgentAgentPhone.Name
                strColumnName = "AgentPhone"
            Case TextBoxColumnAgentBusyCode.Name
                strColumnName = "BusyCode"
            Case TextBoxColumnAgentBusyReason.Name
                strColumnName = "BusyReason"
            Case TextBoxColumnAgentDuration.Name
                strColumnName = "AgentStatusDuration"
            ' The plain agent boxes map to the assigned-agent columns, while the
            ' TextBoxColumnAgent* boxes above map to the agent's own columns; the two groups
            ' differ only by the extra "Agent" in the control name.
            Case TextBoxColumnAgentID.Name
                strColumnName = "AssignedAgentID"
            Case TextBoxColumnAgentName.Name
                strColumnName = "AssignedAgentName"
            Case TextBoxColumnAgentStartTime.Name
                strColumnName = "AgentStatusStart"
            Case TextBoxColumnAgentStatus.Name
                strColumnName = "AgentStatus"
            Case TextBoxColumnANI.Name
                strColumnName = "ANI"
            Case TextBoxColumnCallbackNumber.Name
                strColumnName = "CallbackNumber"
            Case TextBoxColumnCallRecStatus.Name
                strColumnName = "CallRecStatus"
            Case TextBoxColumnCallType.Name
                strColumnName = "CallType"
            Case TextBoxColumnDestination.Name
                strColumnName = "Destination"
            Case TextBoxColumnDNIS.Name
                strColumnName = "DNIS"
            Case TextBoxColumnDuration.Name
                strColumnName = "Duration"
            Case TextBoxColumnIdentification.Name
                strColumnName = "Identification"
            ' Several names change on the way to the column: Notes gives "CallNotes", StartTime
            ' gives "CallStartTime" and the user boxes below gain an "F".
            Case TextBoxColumnNotes.Name
                strColumnName = "CallNotes"
            Case TextBoxColumnPriority.Name
                strColumnName = "Priority"
            Case TextBoxColumnSelection.Name
                strColumnName = "Selection"
            Case TextBoxColumnStartTime.Name
                strColumnName = "CallStartTime"
            Case TextBoxColumnStatus.Name
                strColumnName = "Status"
            Case TextBoxColumnStatusDuration.Name
                strColumnName = "StatusDuration"
            Case TextBoxColumnTeamID.Name
                strColumnName = "TeamID"
            Case TextBoxColumnTeamName.Name
                strColumnName = "TeamName"
            ' User boxes 0 to 9 map one to one, so TextBoxColumnUser3 gives "UserF3".
            Case TextBoxColumnUser0.Name
                strColumnName = "UserF0"
            Case TextBoxColumnUser1.Name
                strColumnName = "UserF1"
            Case TextBoxColumnUser2.Name
                strColumnName = "UserF2"
            Case TextBoxColumnUser3.Name
                strColumnName = "UserF3"
            Case TextBoxColumnUser4.Name
                strColumnName = "UserF4"
            Case TextBoxColumnUser5.Name
                strColumnName = "UserF5"
            Case TextBoxColumnUser6.Name
                strColumnName = "UserF6"
            Case TextBoxColumnUser7.Name
                strColumnName = "UserF7"
            Case TextBoxColumnUser8.Name
                strColumnName = "UserF8"
            Case TextBoxColumnUser9.Name
                strColumnName = "UserF9"
            Case TextBoxColumnQueueID.Name
                strColumnName = "QueueID"
            Case TextBoxColumnQueueName.Name
                strColumnName = "QueueName"
        End Select

        ' An unmatched box returns "", not Nothing.
        Return strColumnName
    End Function

    ''=========================================================================
    Private Sub prvSetTextBoxToolTip(ByRef objTextBox As TextBox)
        ' Measures the text in pixels with the box's own font, so the width reflects what the box
        ' actually draws.
        Dim objGraphics As Graphics = objTextBox.CreateGraphics()
        Dim numStringLength As Double = objGraphics.MeasureString(objTextBox.Text, objTextBox.Font).Width
        ' The Graphics object is released right after measuring, since it is needed only for this
        ' one width.
        objGraphics.Dispose()
        ' Text wider than the box gets a tooltip showing the full text, so a 150-pixel string in a
        ' 120-pixel box gets one and a 100-pixel string does not.
        If numStringLength > objTextBox.Width Then
            m_FormToolTips.SetToolTip(objTextBox, objTextBox.Text)
        Else
            ' Clearing with "" removes any tooltip left from earlier, longer text.
            m_FormToolTips.SetToolTip(objTextBox, "")
        End If
    End Sub

End Class
