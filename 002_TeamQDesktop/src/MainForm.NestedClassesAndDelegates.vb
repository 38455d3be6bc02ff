Option Explicit On
Option Strict On

Imports System.Net.Http

Partial Public Class MainForm
    Inherits System.Windows.Forms.Form
#Region "CCallNotifications class"
    '''<summary>This class defines the call notification details for each call.</summary>
    '-----------------------------------------------------------------
    Partial Private Class CCallNotifications
#Region "Private Variables"
        '-------------------------
        ''<summary>A dictionary keyed by CallID holding a CNotifyDetails object</summary>
        '-------------------------------------------
#End Region 'Private Variables

#Region "Methods"
        '------------------------
        ''<summary>Rebuilds the call list from a data table and returns the number of calls added</summary>
        '--------------------------------
        Friend Function PrePopulate(ByRef PopulatedDataTable As DataTable, ByVal KeyColumnName As String, ByVal StartTimeColumnName As String, ByVal ThresholdColumnName As String, ByVal ServerTimeOffset As Integer) As Integer
            TeamQTrace.TraceVerbose("CCallNotifications." & System.Reflection.MethodBase.GetCurrentMethod().Name)
            Dim CallID As Integer
            Dim StartTime As Date
            Dim ThresholdValue As Integer
            Dim RecordCount As Integer = 0
            ' Calls missing from the new table are dropped, so the list holds only the rows just
            ' read.
            m_CallList.Clear()
            'Rebuild the list of current calls.
            For Each DataRow As DataRow In PopulatedDataTable.Rows
                ' A DBNull in the key, start time or threshold column makes Convert throw.
                CallID = Convert.ToInt32(DataRow.Item(KeyColumnName))
                StartTime = Convert.ToDateTime(DataRow.Item(StartTimeColumnName))
                ThresholdValue = Convert.ToInt32(DataRow.Item(ThresholdColumnName))
                ' A CallID repeated in the table is added and counted once, but each repeat row
                ' can still overwrite its overdue count.
                If Me.m_CallList.ContainsKey(CallID) = False Then
                    ' Entries start with NotifiedNew True and an overdue count of 0.
                    Me.m_CallList.Add(CallID, New CNotifyDetails(True, 0))
                    RecordCount += 1
                End If
                ' A threshold of zero or less skips the overdue check, which also keeps the
                ' division below from dividing by zero.
                If ThresholdValue > 0 Then
                    ' Elapsed seconds plus ServerTimeOffset must exceed the threshold, so a call
                    ' exactly at its limit is not overdue yet and keeps its count of 0.
                    If DateDiff(DateInterval.Second, StartTime, Now, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1) + ServerTimeOffset > ThresholdValue Then
                        ' Integer division gives the number of whole thresholds passed, e.g.
                        ' started 250 s ago, offset 0, threshold 60 gives 250 \ 60 = 4.
                        m_CallList.Item(CallID).NotifiedOverdueCount = (DateDiff(DateInterval.Second, StartTime, Now, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1) + ServerTimeOffset) \ ThresholdValue
                    End If
                End If
            Next
            ' This counts distinct CallIDs added, not rows read.
            Return RecordCount
        End Function
        '--------------------------
        ''<summary>Writes every call in the CallList to the trace.</summary>
        '-----------------------------------
        Private Sub prvDisplayList(ByVal MethodName As String)
            For Each CallPair As KeyValuePair(Of Integer, CNotifyDetails) In m_CallList
                TeamQTrace.TraceVerbose("CCallNotifications." & MethodName & " Listing CallID=" & CallPair.Key.ToString() & " NotifiedNew=" & CStr(WasNotifiedNew(CallPair.Key)) & " NotifiedOverdue=" & CStr(WasNotifiedOverdue(CallPair.Key)) & " NotifiedOverdueCount=" & Me(CallPair.Key).ToString())
            Next
        End Sub
#End Region 'Methods

#Region "CNotifyDetails class"
        '--------------------------
        ''<summary>Holds the notification state of a single call.</summary>
        '-----------------------------------
        Private Class CNotifyDetails
            Friend NotifiedNew As Boolean
            Friend NotifiedOverdueCount As Long

            Friend Sub New(ByVal NotifiedNewValue As Boolean, ByVal NotifiedOverDueCountValue As Long)
                NotifiedNew = NotifiedNewValue
                NotifiedOverdueCount = NotifiedOverDueCountValue
            End Sub
        End Class
#End Region 'CNotifyDetails class
    End Class
#End Region 'Class CCallNotifications

#Region "CallRecordingStatusImageCell class"
    Private Class CallRecordingStatusImageCell
        Inherits DataGridViewImageCell
        '---------------- Image Cell Format specific logic ----------------
        Protected Overrides Function GetFormattedValue(value As Object, rowIndex As Integer, ByRef cellStyle As DataGridViewCellStyle, valueTypeConverter As System.ComponentModel.TypeConverter, formattedValueTypeConverter As System.ComponentModel.TypeConverter, context As DataGridViewDataErrorContexts) As Object
            If value Is Nothing OrElse IsDBNull(value) Then
                Return My.Resources.RecNone
            ElseIf TypeOf value Is Integer Then
                ' Any status code not listed below shows RecNone.
                Select Case CInt(value)
                    Case 1
                        Return My.Resources.RecStarted
                    Case 3, 7
                        Return My.Resources.RecStartPending
                    Case 2, 5
                        Return My.Resources.RecStopped
                    Case 4, 6, 8
                        Return My.Resources.RecStopPending
                    Case Else
                        Return My.Resources.RecNone
                End Select 'End switch
            Else
                ' A value that is not a boxed Integer, such as a Long, gets the base image
                ' formatting.
                Return MyBase.GetFormattedValue(value, rowIndex, cellStyle, valueTypeConverter, formattedValueTypeConverter, context)
            End If
        End Function 'End GetFormattedValue
    End Class 'End CallRecordingStatusImageCell
#End Region

    '''<summary>Invokes logic to sign the agent out once the operator has exceeded the login interval</summary>
    Friend Delegate Sub ForcedSignoutDelegate()
    '''<summary>Invokes logic to callback the agent when operator selects callback button from MsgBox.</summary>
    Friend Delegate Sub InitiateCallbackDelegate(ByVal CallID As Integer)
    Friend Delegate Sub NoParamsDelegate() 'This is used to invoke no parameter calls.

End Class 'End MainForm
