' Turns a date-range choice into start and end dates, and rewrites the row filter of the call,
' agent and queue log grids when the user picks a value for a column. The three
' prvAdd...FilterValue methods detach grid event handlers, pass the binding source's current
' filter to one of two rewriting functions, store the result back and move to the first row. They
' then reattach the handlers and call them once by hand, so the grid's dependent state is
' refreshed a single time. A filter is kept as clauses joined by " And ", and each call replaces,
' adds or removes only the first clause whose text starts with the field name. The date routine
' stands apart and hands back dates plus a success flag.
Option Strict On
Option Explicit On

Imports BELNETIA.TeamQClient

Partial Public Class ManageLogsForm
    Inherits System.Windows.Forms.Form

#Region "Module Level Data Members"

#End Region

#Region "Private Functions - datagrid filtering"

    ''' <summary>
    ''' Sets StartDate and EndDate by reference from a range-list index and returns False only when
    ''' the custom-range dialog is cancelled. MinDate and MaxDate are read only for index 0, and an
    ''' index above 14 leaves both dates unchanged and returns True.
    ''' </summary>
    Private Function prvSetStartEndDates(SelectedIndex As Integer, ByRef StartDate As Date, ByRef EndDate As Date, MinDate As Date, MaxDate As Date) As Boolean

        Dim Ret As Boolean = True
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name)

        Select Case SelectedIndex
            Case 0
                ' (All)
                EndDate = MaxDate
                StartDate = MinDate
            Case 1
                ' Today
                EndDate = Today
                StartDate = EndDate
            ' Weeks run Monday to Sunday here.
            Case 2
                ' This week
                EndDate = Today
                Dim dow As Integer
                dow = Today.DayOfWeek
                If dow = System.DayOfWeek.Sunday Then
                    ' Sunday counts as day 7, so on a Wednesday (3) the start is two days back,
                    ' and on a Sunday it is six days back, both landing on Monday.
                    dow = 7
                End If
                StartDate = DateAdd(DateInterval.Day, -(dow - 1), EndDate)
            Case 3
                ' This month
                EndDate = Today
                StartDate = DateSerial(EndDate.Year, EndDate.Month, 1)
            Case 4
                ' This year
                EndDate = Today
                StartDate = DateSerial(EndDate.Year, 1, 1)
            Case 5
                ' Yesterday
                EndDate = DateAdd(DateInterval.Day, -1, Today)
                StartDate = EndDate
            Case 6
                ' Last week
                EndDate = DateAdd(DateInterval.Day, -If(Today.DayOfWeek = System.DayOfWeek.Sunday, 7, CInt(Today.DayOfWeek)), Today)
                StartDate = DateAdd(DateInterval.Day, -6, EndDate)
            Case 7
                ' Last month
                EndDate = DateAdd(DateInterval.Day, -Today.Day, Today) ' last month end
                StartDate = DateSerial(EndDate.Year, EndDate.Month, 1)
            Case 8
                ' Last year
                EndDate = DateSerial(Today.Year - 1, 12, 31)
                StartDate = DateSerial(EndDate.Year, 1, 1)
            Case 9
                ' Last 30 days
                EndDate = Today
                ' Thirty days back plus today gives 31 calendar days when both ends are included.
                StartDate = DateAdd(DateInterval.Day, -30, EndDate)
            Case 10
                ' Last 60 days
                EndDate = Today
                StartDate = DateAdd(DateInterval.Day, -60, EndDate)
            Case 11
                ' Last 3 months
                EndDate = Today
                ' Month steps clamp to the target month's length, so 31 May minus 3 months is the
                ' last day of February.
                StartDate = DateAdd(DateInterval.Month, -3, EndDate)
            Case 12
                ' Last 6 months
                EndDate = Today
                StartDate = DateAdd(DateInterval.Month, -6, EndDate)
            Case 13
                ' Last 12 months
                EndDate = Today
                StartDate = DateAdd(DateInterval.Month, -12, EndDate)
            Case 14 ' custom date range

                ' The dialog opens on the caller's current StartDate and EndDate, and neither
                ' picker can go past the present moment.
                Using CustomDatesFormInstance As CustomDatesForm = New TeamQDesktop.CustomDatesForm
                    With CustomDatesFormInstance
                        .DateTimePickerStartDate.Value = StartDate
                        .DateTimePickerStartDate.MaxDate = Now
                        .DateTimePickerEndDate.Value = EndDate
                        .DateTimePickerEndDate.MaxDate = Now
                        If (.ShowDialog() = DialogResult.OK) Then
                            StartDate = .DateTimePickerStartDate.Value
                            EndDate = .DateTimePickerEndDate.Value
                        Else
                            ' On cancel the ByRef dates keep the values passed in, so the caller
                            ' can tell from the False result to leave its range as it was.
                            Ret = False
                        End If
                    End With
                End Using
        End Select
        Return Ret
    End Function

    ''' <summary>
    ''' Applies one column value to the call log filter. Any exception from the rewrite passes to
    ''' the caller, but the finally block still rebinds the grid, and the old filter stays because
    ''' the assignment never ran.
    ''' </summary>
    Private Sub prvAddCallLogFilterValue(FieldName As String, FieldValue As String, Optional IsEnumField As Boolean = False)
        Try
            DataGridViewCallLog.SuspendLayout()

            ' Detached so that the filter change and MoveFirst do not fire these handlers row by
            ' row while the view is rebuilt.
            RemoveHandler DataGridViewCallLog.DataBindingComplete, AddressOf DataGridViewCallLog_DataBindingComplete
            RemoveHandler DataGridViewCallLog.RowEnter, AddressOf DataGridViewCallLog_RowEnter

            If IsEnumField Then
                m_CallLogBindingSource.Filter = prvModifyLogFilterEnumField(m_CallLogBindingSource.Filter, FieldName, FieldValue)
            Else
                m_CallLogBindingSource.Filter = prvModifyLogFilter(m_CallLogBindingSource.Filter, FieldName, FieldValue)
            End If

            m_CallLogBindingSource.MoveFirst()

            ' Resets the remembered selection, since row indexes from before the filter no longer
            ' point at the same rows.
            m_PriorCallLogSelectedRowIndex = -1

        Finally
            AddHandler DataGridViewCallLog.DataBindingComplete, AddressOf DataGridViewCallLog_DataBindingComplete
            AddHandler DataGridViewCallLog.RowEnter, AddressOf DataGridViewCallLog_RowEnter

            ' The handler is called directly with Nothing as its event arguments, so the
            ' post-binding work runs exactly once after the new filter.
            DataGridViewCallLog_DataBindingComplete(DataGridViewCallLog, Nothing)

            ' An empty result has no current cell, and in that case the row-entry handler is
            ' skipped.
            If Not DataGridViewCallLog.CurrentCell Is Nothing Then
                With DataGridViewCallLog.CurrentCell
                    DataGridViewCallLog_RowEnter(DataGridViewCallLog, New DataGridViewCellEventArgs(.ColumnIndex, .RowIndex))
                End With
            End If
            DataGridViewCallLog.ResumeLayout(True)
        End Try
    End Sub

    ''' <summary>
    ''' Same pattern as the call log version, but only DataBindingComplete is detached and replayed,
    ''' and no prior row index is reset.
    ''' </summary>
    Private Sub prvAddAgentLogFilterValue(FieldName As String, FieldValue As String, Optional IsEnumField As Boolean = False)

        Try
            DataGridViewAgentLog.SuspendLayout()

            RemoveHandler DataGridViewAgentLog.DataBindingComplete, AddressOf DataGridViewAgentLog_DataBindingComplete

            If IsEnumField Then
                m_AgentLogBindingSource.Filter = prvModifyLogFilterEnumField(m_AgentLogBindingSource.Filter, FieldName, FieldValue)
            Else
                m_AgentLogBindingSource.Filter = prvModifyLogFilter(m_AgentLogBindingSource.Filter, FieldName, FieldValue)
            End If

            m_AgentLogBindingSource.MoveFirst()
        Finally
            AddHandler DataGridViewAgentLog.DataBindingComplete, AddressOf DataGridViewAgentLog_DataBindingComplete

            DataGridViewAgentLog_DataBindingComplete(DataGridViewAgentLog, Nothing)

            DataGridViewAgentLog.ResumeLayout(True)
        End Try
    End Sub

    ''' <summary>
    ''' Same pattern as the call log version, applied to the queue log grid, its binding source and
    ''' its remembered row index.
    ''' </summary>
    Private Sub prvAddQueueLogFilterValue(FieldName As String, FieldValue As String, Optional IsEnumField As Boolean = False)
        Try

            DataGridViewQueueLog.SuspendLayout()

            RemoveHandler DataGridViewQueueLog.DataBindingComplete, AddressOf DataGridViewQueueLog_DataBindingComplete
            RemoveHandler DataGridViewQueueLog.RowEnter, AddressOf DataGridViewQueueLog_RowEnter

            If IsEnumField Then
                m_QueueLogBindingSource.Filter = prvModifyLogFilterEnumField(m_QueueLogBindingSource.Filter, FieldName, FieldValue)
            Else
                m_QueueLogBindingSource.Filter = prvModifyLogFilter(m_QueueLogBindingSource.Filter, FieldName, FieldValue)
            End If
            m_QueueLogBindingSource.MoveFirst()

            m_PriorQueueLogSelectedRowIndex = -1
        Finally
            AddHandler DataGridViewQueueLog.DataBindingComplete, AddressOf DataGridViewQueueLog_DataBindingComplete
            AddHandler DataGridViewQueueLog.RowEnter, AddressOf DataGridViewQueueLog_RowEnter

            DataGridViewQueueLog_DataBindingComplete(DataGridViewQueueLog, Nothing)

            If Not DataGridViewQueueLog.CurrentCell Is Nothing Then
                With DataGridViewQueueLog.CurrentCell
                    DataGridViewQueueLog_RowEnter(DataGridViewQueueLog, New DataGridViewCellEventArgs(.ColumnIndex, .RowIndex))
                End With
            End If
            DataGridViewQueueLog.ResumeLayout(True)
        End Try
    End Sub

    ''' <summary>
    ''' Builds a text-field filter. "(All)" removes the field's clause, "(Empty)" becomes "Field Is
    ''' Null", and any other value becomes an equality against a quoted literal.
    ''' </summary>
    Private Function prvModifyLogFilter(CurrentFilter As String, FieldName As String, FieldValue As String) As String
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name & " Old='" & CurrentFilter & "'")

        Dim newFilter As String = ""

        If Not String.IsNullOrEmpty(CurrentFilter) Then
            Dim filterList As List(Of String) = ClientFormGlobals.SplitFilterClauses(CurrentFilter)

            ' Matching is by prefix on the trimmed clause text, and only the first match is used.
            Dim index As Integer = filterList.FindIndex(Function(x) (x.TrimStart().StartsWith(FieldName)))

            If Not String.Equals(FieldValue, "(All)") Then
                If index = -1 Then
                    If String.Equals(FieldValue, "(Empty)") Then
                        filterList.Add(FieldName & " Is Null")
                    Else
                        ' Single quotes are doubled for the filter syntax, so O'Brien gives
                        ' Name='O''Brien'.
                        filterList.Add(FieldName & "='" & Replace(FieldValue, "'", "''") & "'")
                    End If
                Else
                    If String.Equals(FieldValue, "(Empty)") Then
                        filterList.Item(index) = FieldName & " Is Null"
                    Else
                        filterList.Item(index) = FieldName & "='" & Replace(FieldValue, "'", "''") & "'"
                    End If
                End If
            Else
                ' Both branches remove the clause when the field was found; an index of -1 leaves
                ' the list unchanged.
                If index = 0 Then
                    filterList.RemoveAt(index)
                ElseIf index > 0 Then
                    filterList.RemoveAt(index)
                End If
            End If

            ' Rejoined with " And ", so removing the last clause yields an empty string, which
            ' clears the filter.
            newFilter = String.Join(" And ", filterList.ToArray)
        Else
            ' With no existing filter the result is a single clause, or an empty string for
            ' "(All)".
            If Not String.Equals(FieldValue, "(All)") Then
                If String.Equals(FieldValue, "(Empty)") Then
                    newFilter = FieldName & " Is Null"
                Else
                    newFilter = FieldName & "='" & Replace(FieldValue, "'", "''") & "'"
                End If
            End If
        End If

        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name & " New='" & newFilter & "'")

        Return newFilter
    End Function

    ''' <summary>
    ''' Builds a numeric filter for enum columns. "0" removes the field's clause, and any other
    ''' value is parsed, reduced by one and written unquoted.
    ''' </summary>
    Private Function prvModifyLogFilterEnumField(CurrentFilter As String, FieldName As String, FieldValue As String) As String
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name & " Old='" & CurrentFilter & "'")

        Dim newFilter As String = ""
        If Not String.IsNullOrEmpty(CurrentFilter) Then

            Dim filterList As List(Of String) = ClientFormGlobals.SplitFilterClauses(CurrentFilter)
            Dim index As Integer = filterList.FindIndex(Function(x) (x.TrimStart().StartsWith(FieldName)))
            If Not String.Equals(FieldValue, "0") Then
                If index = -1 Then
                    ' The chosen value is shifted down by one, so "3" becomes Field=2. A value
                    ' CDbl cannot parse throws InvalidCastException before the filter is touched.
                    filterList.Add(FieldName & "=" & (Convert.ToInt32(CDbl(FieldValue) - 1)).ToString)
                Else
                    filterList.Item(index) = FieldName & "=" & (Convert.ToInt32(CDbl(FieldValue) - 1)).ToString
                End If
            Else
                If index = 0 Then
                    filterList.RemoveAt(index)
                ElseIf index > 0 Then
                    filterList.RemoveAt(index)
                End If
            End If

            ' Clauses are rejoined exactly as in prvModifyLogFilter, so an empty list clears the
            ' filter.
            newFilter = String.Join(" And ", filterList.ToArray)
        Else
            ' With no existing filter, "0" leaves the result empty, and any other value produces
            ' the lone clause.
            If Not String.Equals(FieldValue, "0") Then
                newFilter = FieldName & "=" & (Convert.ToInt32(CDbl(FieldValue) - 1)).ToString
            End If
        End If

        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod().Name & " New='" & newFilter & "'")

        Return newFilter
    End Function

#End Region


End Class
