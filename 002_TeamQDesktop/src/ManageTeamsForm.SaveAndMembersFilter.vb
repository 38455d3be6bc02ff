' Saves the Teams, Members and Busy Codes grids back to their data source and limits the Members
' grid to the team selected in the Teams grid. Each save routine commits pending grid edits, sends
' the table's changes through its data adapter with failures recorded on rows instead of thrown,
' then joins the row errors into one warning dialog. The members filter is read from the current
' team row, so it only follows the selection when it is called again after the selection changes.
Imports BELNETIA.TeamQClient.User
Imports BELNETIA.TeamQClient.Team

Partial Public Class ManageTeamsForm
    Inherits System.Windows.Forms.Form

#Region "UI Utility Routines"

#Region "Members"

    Private Sub prvSaveMembersData()
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name)

        ' The grid is ended first so its cell value reaches the binding source, and the binding
        ' source then commits it to the DataRow. Without both steps, an edit still in progress
        ' would not be seen by Update.
        DataGridViewMembers.EndEdit()
        m_MembersBindingSource.EndEdit()
        ' A failing row gets its RowError set and the adapter moves on to the remaining rows, so
        ' some rows can be saved while others fail.
        m_MembersDataAdapter.ContinueUpdateOnError = True 'Don't throw exceptions
        m_MembersDataAdapter.Update(m_MembersDataTable)
        DataGridViewMembers.Refresh()
        Dim strMessage As String
        Dim strErrorMessage As String
        If m_MembersDataTable.HasErrors Then
            strErrorMessage = ""
            Dim dr As DataRow
            For Each dr In m_MembersDataTable.Rows
                If dr.HasErrors Then
                    ' Two failed rows with errors "A" and "B" produce "A B ".
                    strErrorMessage = strErrorMessage & dr.RowError & " "
                End If
            Next
            strMessage = "Errors were encountered while attempting to save the Team Members data. The operation has been aborted."
            ' A row flagged only by column errors can have an empty RowError, and then the dialog
            ' shows the general text alone.
            If Not String.IsNullOrEmpty(strErrorMessage) Then
                strMessage = strMessage & vbCrLf & vbCrLf & strErrorMessage
            End If
            ClientFormGlobals.MessageDialog(strMessage, Text, MessageBoxForm.MessageButtonConstants.OkOnly, MessageBoxForm.MessageIconConstants.Warning, FormStartPosition.CenterParent, False)
        End If
    End Sub

    Private Sub prvSetMembersFilter()
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name)
        If m_TeamsBindingSource.Current IsNot Nothing Then
            ' This relies on Current being a DataRowView whose GUID column holds a Guid value.
            Dim teamGuid As Guid = CType(CType(m_TeamsBindingSource.Current, DataRowView).Row.Item("GUID"), Guid)
            ' The "D" format gives the hyphenated form without braces, which is matched as a
            ' string literal in the filter expression.
            m_MembersBindingSource.Filter = "TeamGUID = '" & teamGuid.ToString("D") & "'"
            ' New member rows are allowed only while a team is selected, so each added member can
            ' belong to a filtered team.
            DataGridViewMembers.AllowUserToAddRows = True
        Else
            ' An empty filter shows every member row.
            m_MembersBindingSource.Filter = ""
            DataGridViewMembers.AllowUserToAddRows = False
        End If
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name & " " & m_MembersBindingSource.Filter)
    End Sub

#End Region 'Members

#Region "Teams"
    ''' <summary>
    ''' Follows the same commit, update and error-report sequence as the members save, using the
    ''' Teams grid and table.
    ''' </summary>
    Private Sub prvSaveTeamsData()
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name)
        DataGridViewTeams.EndEdit()
        m_TeamsBindingSource.EndEdit()
        m_TeamsDataAdapter.ContinueUpdateOnError = True 'Don't throw exceptions
        m_TeamsDataAdapter.Update(m_TeamsDataTable)
        DataGridViewTeams.Refresh()
        Dim strMessage As String
        Dim strErrorMessage As String
        If m_TeamsDataTable.HasErrors Then
            strErrorMessage = ""
            Dim dr As DataRow
            For Each dr In m_TeamsDataTable.Rows
                If dr.HasErrors Then
                    strErrorMessage = strErrorMessage & dr.RowError & " "
                End If
            Next
            strMessage = "Errors were encountered while attempting to save the Teams data. The operation has been aborted."
            If Not String.IsNullOrEmpty(strErrorMessage) Then
                strMessage = strMessage & vbCrLf & vbCrLf & strErrorMessage
            End If
            ClientFormGlobals.MessageDialog(strMessage, Text, MessageBoxForm.MessageButtonConstants.OkOnly, MessageBoxForm.MessageIconConstants.Warning, FormStartPosition.CenterParent, False)
        End If
    End Sub
#End Region 'Teams

#Region "Code Assignments"
    ''' <summary>
    ''' Uses the same sequence for the Busy Codes grid and its code assignments table.
    ''' </summary>
    Private Sub prvSaveAssignmentsData()
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name)
        DataGridViewBusyCodes.EndEdit()
        m_CodeAssignmentsBindingSource.EndEdit()
        m_CodeAssignmentsDataAdapter.ContinueUpdateOnError = True 'Don't throw exceptions
        m_CodeAssignmentsDataAdapter.Update(m_CodeAssignmentsDataTable)
        DataGridViewBusyCodes.Refresh()
        Dim strMessage As String
        Dim strErrorMessage As String
        If m_CodeAssignmentsDataTable.HasErrors Then
            strErrorMessage = ""
            Dim dr As DataRow
            For Each dr In m_CodeAssignmentsDataTable.Rows
                If dr.HasErrors Then
                    strErrorMessage = strErrorMessage & dr.RowError & " "
                End If
            Next
            strMessage = "Errors were encountered while attempting to save the Busy Codes data. The operation has been aborted."
            If Not String.IsNullOrEmpty(strErrorMessage) Then
                strMessage = strMessage & vbCrLf & vbCrLf & strErrorMessage
            End If
            ClientFormGlobals.MessageDialog(strMessage, Text, MessageBoxForm.MessageButtonConstants.OkOnly, MessageBoxForm.MessageIconConstants.Warning, FormStartPosition.CenterParent, False)
        End If
    End Sub

#End Region 'Assignments

#End Region ' UI Utility Routines

End Class
