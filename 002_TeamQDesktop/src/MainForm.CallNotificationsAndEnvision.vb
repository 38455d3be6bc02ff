' Tracks per-call notification state for the main form, drives call recording through the Envision
' client, and overrides Tab-key focus movement. CCallNotifications maps call IDs to CNotifyDetails
' objects. Add must run before the Set, Was and Item members, because those index the dictionary
' directly and throw KeyNotFoundException for unknown IDs. Reconcile drops entries whose call no
' longer appears in a data table. The recording methods call the client first, then update the
' recording status of m_Agent.ConnectedCallID. Every failure goes to one handler that traces the
' error with the caller's name and does not rethrow.
Imports System.Runtime.CompilerServices
Imports System.Threading
Imports BELNETIA.TeamQClient

Partial Public Class MainForm
    Inherits Form

#Region " Member Variables "


#End Region ' Member Variables

    Partial Private Class CCallNotifications
        Private Const CLASS_NAME As String = "CCallNotifications"

        ''' <summary>
        ''' One entry per tracked call ID, holding whether the new-call notification was given and
        ''' how many overdue notifications were given.
        ''' </summary>
        Private m_CallList As Dictionary(Of Int32, CNotifyDetails)

#Region " Public methods "

        Friend Sub New()
            m_CallList = New Dictionary(Of Int32, CNotifyDetails)
        End Sub ' New

        ''' <summary>
        ''' Returns True only when the ID was not yet tracked. A duplicate Add returns False and
        ''' leaves the existing flags and count untouched.
        ''' </summary>
        Friend Function Add(ByVal CallID As Int32) As Boolean
            TeamQTrace.TraceVerbose(CLASS_NAME & "." &
                System.Reflection.MethodBase.GetCurrentMethod.Name &
                " " & CallID.ToString)

            If Not m_CallList.ContainsKey(CallID) Then
                m_CallList.Add(CallID, New CNotifyDetails(False, 0))
                Return True
            Else
                Return False
            End If
        End Function 'Add

        Friend Function Exists(ByVal CallID As Int32) As Boolean
            Return m_CallList.ContainsKey(CallID)
        End Function 'Exists

        ''' <summary>
        ''' Returns False for an untracked ID instead of failing, so callers can remove without
        ''' checking Exists first.
        ''' </summary>
        Friend Function Remove(ByVal CallID As Int32) As Boolean
            TeamQTrace.TraceVerbose(CLASS_NAME & "." &
                System.Reflection.MethodBase.GetCurrentMethod.Name &
                " " & CallID.ToString)

            If m_CallList.ContainsKey(CallID) Then
                m_CallList.Remove(CallID)
                Return True
            Else
                Return False
            End If
        End Function ' Remove

        Friend Sub Clear()
            TeamQTrace.TraceVerbose(CLASS_NAME & "." &
                System.Reflection.MethodBase.GetCurrentMethod.Name)

            m_CallList.Clear()
        End Sub ' Clear 

        ''' <summary>
        ''' The ID must have been added first; otherwise the dictionary indexer throws
        ''' KeyNotFoundException.
        ''' </summary>
        Friend Sub SetNotifiedNew(ByVal CallID As Int32)
            TeamQTrace.TraceVerbose(CLASS_NAME & "." &
                System.Reflection.MethodBase.GetCurrentMethod.Name &
                " " & CallID.ToString)

            m_CallList(CallID).NotifiedNew = True
        End Sub ' SetNotifiedNew 

        Friend Sub SetNotifiedOverdue(ByVal CallID As Int32)
            TeamQTrace.TraceVerbose(CLASS_NAME & "." &
                System.Reflection.MethodBase.GetCurrentMethod.Name &
                " " & CallID.ToString)

            ' Each call adds one to the stored count. For example, three calls give a count of 3,
            ' and WasNotifiedOverdue then returns True.
            Dim callNotifyDetails As CNotifyDetails = m_CallList(CallID)
            callNotifyDetails.NotifiedOverdueCount += 1
        End Sub ' SetNotifiedOverdue 

        Friend Function WasNotifiedNew(ByVal CallID As Int32) As Boolean
            Return m_CallList(CallID).NotifiedNew
        End Function ' WasNotifiedNew 

        Friend Function WasNotifiedOverdue(ByVal CallID As Int32) As Boolean
            Return (m_CallList(CallID).NotifiedOverdueCount > 0)
        End Function ' WasNotifiedOverdue 

        ''' <summary>
        ''' Default property, so notifications(callID) reads or overwrites the overdue count
        ''' directly. Setting it to 0 makes WasNotifiedOverdue return False again.
        ''' </summary>
        Default Friend Property Item(ByVal CallID As Int32) As Int64
            Get
                Return m_CallList(CallID).NotifiedOverdueCount
            End Get
            Set(ByVal Value As Int64)
                m_CallList(CallID).NotifiedOverdueCount = Value
            End Set
        End Property ' NotifiedOverdueCount 

        ''' <summary>
        ''' Each tracked ID is looked up with a filter such as "CallID = 42", built from
        ''' KeyColumnName. The value is not quoted, so the key column is compared as a number. IDs
        ''' with no matching row are collected first and removed afterwards, because removing from a
        ''' Dictionary while enumerating it with For Each throws InvalidOperationException.
        ''' </summary>
        Friend Sub Reconcile(ByRef CompareDataTable As DataTable,
                             ByVal KeyColumnName As String)
            TeamQTrace.TraceVerbose(CLASS_NAME & "." &
                System.Reflection.MethodBase.GetCurrentMethod.Name)

            Dim removalList1 As New List(Of Int32)

            For Each entry As KeyValuePair(Of Int32, CNotifyDetails) In m_CallList
                If CompareDataTable.Select(KeyColumnName &
                                           " = " &
                                           entry.Key.ToString).Count = 0 Then
                    removalList1.Add(entry.Key)
                End If
            Next entry

            For Each CallID As Int32 In removalList1
                TeamQTrace.TraceDebug(System.Reflection.MethodBase.GetCurrentMethod.Name &
                    " CallID=" & CallID.ToString &
                    " removed from notification list")
                m_CallList.Remove(CallID)
            Next CallID

        End Sub ' Reconcile

#End Region ' Public methods

    End Class ' CCallNotifications 

#Region " Envision Integration "

#Region " Methods "
#Region " Call Control "
#Region " Recording Control "
    ''' <summary>
    ''' If ResumeRecording throws, the status update is skipped and the error is only traced.
    ''' </summary>
    Private Sub _envisionResumeRecording()
        Try
            TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name)

            m_EnvisionClient.ResumeRecording()
            prvProtectedUpdateCallRecordingStatus(m_Agent.ConnectedCallID, TeamQCallRecordingStatus.CaptureStarted, Nothing)
        Catch ex As Exception
            _envisionIntegrationExceptionHandler(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Outbound calls get callednumber and outboundcall tags; every other call type gets ani and
    ''' dnis. A regard tag and configured custom tags are added after these.
    ''' </summary>
    Private Sub _envisionSetDataTags(ByVal callType As TeamQCallType)
        Try
            Dim dataTags As New Dictionary(Of String, String)
            With dataTags
                If callType = TeamQCallType.Outbound Then
                    .Add("callednumber", prvSelectCallRecordDisplayValue(m_Agent.ConnectedCallID, "Destination"))
                    .Add("outboundcall", "true")
                Else
                    .Add("ani", prvSelectCallRecordDisplayValue(m_Agent.ConnectedCallID, "ANI"))
                    .Add("dnis", prvSelectCallRecordDisplayValue(m_Agent.ConnectedCallID, "DNIS"))
                End If

            End With

            ' The empty namespace makes the lookup match an unqualified RegardTag element in the
            ' settings XML.
            Dim regard As XNamespace = XNamespace.Get("")
            Dim regardTag As XName = regard.GetName("RegardTag")
            Dim regardTagString As String = Nothing
            ' Value returns the first matching element's text, or Nothing when none exists, so a
            ' missing element simply adds no tag. Any exception while reading the setting is
            ' swallowed, so the other tags are still sent.
            Try
                regardTagString = (m_EnvisionClient.Settings.Elements(regardTag)).Value
                If Not String.IsNullOrEmpty(regardTagString) Then
                    dataTags.Add("regard", regardTagString)
                End If
            Catch ex As Exception
                'leave default value
            End Try

            ' Custom tags are merged last and assigned by key, so a custom tag named ani, dnis or
            ' regard replaces the value set above.
            _envisionAddCustomDataTags(dataTags)

            m_EnvisionClient.SetDataTags(dataTags)
        Catch ex As Exception
            _envisionIntegrationExceptionHandler(ex)
        End Try
    End Sub

    ''' <summary>
    ''' The order matters: recording starts first, then tags are attached to it, then the status is
    ''' marked CaptureStarted. If StartRecording throws, neither later step runs.
    ''' </summary>
    Private Sub _envisionStartRecording(ByVal callType As TeamQCallType)
        Try
            TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name)

            m_EnvisionClient.StartRecording()
            _envisionSetDataTags(callType)
            prvProtectedUpdateCallRecordingStatus(m_Agent.ConnectedCallID, TeamQCallRecordingStatus.CaptureStarted, Nothing)

        Catch ex As Exception
            _envisionIntegrationExceptionHandler(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Runs on a thread-pool thread, and callers cannot await it. m_Agent.ConnectedCallID is read
    ''' when the task runs, not when this method is called.
    ''' </summary>
    Private Async Sub _envisionStartRecordingAsync(ByVal callType As TeamQCallType)
        Await Threading.Tasks.Task.Run(Sub() _envisionStartRecording(callType))
    End Sub

    ''' <summary>
    ''' Does nothing when there is no client or nothing is recording, so CaptureStopped is reported
    ''' only for an active recording.
    ''' </summary>
    Private Sub _envisionStopRecording()
        If m_EnvisionClient Is Nothing Then Exit Sub
        If m_EnvisionClient.IsRecording Then
            Try
                TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name)
                m_EnvisionClient.StopRecording()
                prvProtectedUpdateCallRecordingStatus(m_Agent.ConnectedCallID, TeamQCallRecordingStatus.CaptureStopped, Nothing)
            Catch ex As Exception
                _envisionIntegrationExceptionHandler(ex)
            End Try
        End If
    End Sub

    Private Async Sub _envisionStopRecordingAsync()
        Await Threading.Tasks.Task.Run(AddressOf _envisionStopRecording)
    End Sub
#End Region ' Recording Control
#End Region ' Call Control

    ''' <summary>
    ''' Each DataTag below CustomDataTags with a non-blank name attribute becomes one tag. A value
    ''' starting with ^ that matches a case below is replaced by agent or call-record data; any
    ''' other value, including an unknown ^ token, is passed literally. A missing value becomes an
    ''' empty string.
    ''' </summary>
    Private Sub _envisionAddCustomDataTags(ByRef dataTags As Dictionary(Of String, String))
        Dim customDataTags As IEnumerable(Of XElement)
        Try
            TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name)

            Dim customTags As XNamespace = XNamespace.Get("")
            Dim customDataTagsName As XName = customTags.GetName("CustomDataTags")
            Dim dataTagName As XName = customTags.GetName("DataTag")
            ' Descendants finds DataTag elements at any depth under every CustomDataTags element,
            ' not only direct children.
            customDataTags = From s In m_EnvisionClient.Settings.Elements(customDataTagsName).Descendants(dataTagName)
                             Where Not String.IsNullOrWhiteSpace(s.Attribute("name"))
                             Select s

            ' custom data tags are to be created from name and value attributes. If names are the same in two
            ' elements, the last value is used. If name attribute is missing, then the value attribute will
            ' be ignored.

            If customDataTags IsNot Nothing Then
                If customDataTags.Count > 0 Then
                    Dim tagValue As String = ""
                    For Each s In customDataTags
                        ' For example, a DataTag with name team and value ^TeamName produces
                        ' dataTags("team") set to the call record's TeamName string.
                        Select Case CStr(s.Attribute("value"))

                            Case "^AgentID"
                                tagValue = m_Agent.AgentID

                            Case "^AgentName"
                                tagValue = m_Agent.AgentName

                            Case "^CallID"
                                tagValue = m_Agent.ConnectedCallID

                            Case "^QueueName"
                                tagValue = prvSelectCallRecordStringValue(m_Agent.ConnectedCallID, "QueueName")

                            Case "^TeamName"
                                tagValue = prvSelectCallRecordStringValue(m_Agent.ConnectedCallID, "TeamName")

                            Case "^CallbackNumber"
                                tagValue = prvSelectCallRecordDisplayValue(m_Agent.ConnectedCallID, "CallbackNumber")

                            Case "^CalledParty"
                                tagValue = prvSelectCallRecordDisplayValue(m_Agent.ConnectedCallID, "DNIS")

                            Case "^CallingParty"
                                tagValue = prvSelectCallRecordDisplayValue(m_Agent.ConnectedCallID, "ANI")

                            Case "^CallPriority"
                                tagValue = prvSelectCallRecordStringValue(m_Agent.ConnectedCallID, "Priority")

                            Case "^Identification"
                                tagValue = prvSelectCallRecordDisplayValue(m_Agent.ConnectedCallID, "Identification")

                            Case "^QueueID"
                                tagValue = prvSelectCallRecordStringValue(m_Agent.ConnectedCallID, "QueueID")

                            Case "^Selection"
                                tagValue = prvSelectCallRecordDisplayValue(m_Agent.ConnectedCallID, "Selection")

                            Case "^TeamID"
                                tagValue = prvSelectCallRecordStringValue(m_Agent.ConnectedCallID, "TeamID")

                            ' ^User0 through ^User9 map to call-record fields F0 through F9.
                            Case "^User0"
                                tagValue = prvSelectCallRecordDisplayValue(m_Agent.ConnectedCallID, "F0")

                            Case "^User1"
                                tagValue = prvSelectCallRecordDisplayValue(m_Agent.ConnectedCallID, "F1")

                            Case "^User2"
                                tagValue = prvSelectCallRecordDisplayValue(m_Agent.ConnectedCallID, "F2")

                            Case "^User3"
                                tagValue = prvSelectCallRecordDisplayValue(m_Agent.ConnectedCallID, "F3")

                            Case "^User4"
                                tagValue = prvSelectCallRecordDisplayValue(m_Agent.ConnectedCallID, "F4")

                            Case "^User5"
                                tagValue = prvSelectCallRecordDisplayValue(m_Agent.ConnectedCallID, "F5")

                            Case "^User6"
                                tagValue = prvSelectCallRecordDisplayValue(m_Agent.ConnectedCallID, "F6")

                            Case "^User7"
                                tagValue = prvSelectCallRecordDisplayValue(m_Agent.ConnectedCallID, "F7")

                            Case "^User8"
                                tagValue = prvSelectCallRecordDisplayValue(m_Agent.ConnectedCallID, "F8")

                            Case "^User9"
                                tagValue = prvSelectCallRecordDisplayValue(m_Agent.ConnectedCallID, "F9")

                            Case Else
                                tagValue = If(CStr(s.Attribute("value")), "")
                        End Select
                        ' Assignment by key means a later DataTag with the same name overwrites an
                        ' earlier one, as does any tag already in the dictionary.
                        dataTags(s.Attribute("name").Value) = tagValue
                    Next
                End If
            End If
        Catch ex As Exception
            _envisionIntegrationExceptionHandler(ex)
        End Try

    End Sub

#Region " Exception Handling "

    ''' <summary>
    ''' CallerMemberName fills callerName with the calling method's name, so the trace shows which
    ''' Envision step failed.
    ''' </summary>
    Private Sub _envisionIntegrationExceptionHandler(ByVal ex As Exception,
                                                    <CallerMemberName()> Optional ByVal callerName As String = "")
        TeamQTrace.TraceError(String.Format("{0}() {1}", callerName, ex.Message), -1)
    End Sub

#End Region ' Exception Handling

#End Region ' Methods

#End Region ' Envision Integration

#Region " Shared helper functions "

    ''' <summary>
    ''' Only a plain Tab key-down (WM_KEYDOWN, &amp;H100) is intercepted. Shift+Tab produces a
    ''' different keyData value, so it and every other key fall through to default processing.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, ByVal keyData As Keys) As Boolean
        TeamQTrace.TraceVerbose(System.Reflection.MethodBase.GetCurrentMethod.Name)

        ' If the TAB key is pressed, rotate the focus forward and make
        ' sure focus is assigned to something enabled within the form

        If (msg.Msg = &H100) AndAlso (keyData = Keys.Tab) Then
            ' When the agents, calls or callbacks grid has focus, the empty branches fall through
            ' to the toolstrip handling below. When none has focus, normal tabbing happens only if
            ' the calls grid is enabled.
            If (Not DataGridViewAgents.Focused) Then
                If (DataGridViewCalls.Focused) Then
                ElseIf (DataGridViewCallbacks.Focused) Then
                ElseIf (DataGridViewCalls.Enabled) Then
                    Return MyBase.ProcessCmdKey(msg, keyData)
                End If
            End If
            ' Tab moves focus between the toolstrip and the menu strip. Returning True consumes
            ' the key so the form does not move focus again.
            If (ToolStripStandard.Focused) Then
                MenuStrip.Focus()
                Return True
            Else
                With ToolStripStandard
                    .Focus()
                    ' Selects the first enabled ToolStripButton. If none is enabled, the loop ends
                    ' with the toolstrip focused and the key goes to default processing.
                    For i As Int32 = 0 To .Items.Count - 1
                        If .Items.Item(i).Enabled AndAlso TypeOf (.Items.Item(i)) Is ToolStripButton Then
                            .Items.Item(i).Select()
                            Return True
                        End If
                    Next i
                End With
            End If
        End If
        Return MyBase.ProcessCmdKey(msg, keyData)
    End Function

#End Region ' Shared helper functions

End Class ' MainForm
