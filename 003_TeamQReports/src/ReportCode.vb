' Turns raw numeric codes and time values from report data into display strings and local or
' server times, and picks the newest call note out of a call-notes XML string. Each function is
' independent and stateless, so they can be called in any order. The two duration functions and
' the millisecond formatter share the same scaling rule: minutes and seconds under an hour, hours
' added under a day, and a day-based format beyond that.
Imports System.Xml

Friend Module ReportCode

    ''' <summary>
    ''' A null value, or any code outside 0 through 11, maps to "Unknown".
    ''' </summary>
    Function GetAgentStatusName(agentStatusValue As Integer?) As String
        If Not agentStatusValue.HasValue Then Return "Unknown"
        Select Case agentStatusValue.Value
            Case 0 : Return "SignedOut"
            Case 1 : Return "Idle"
            Case 2 : Return "Waiting"
            Case 3 : Return "Connected"
            Case 4 : Return "WrapUp"
            Case 5 : Return "Taking"
            Case 6 : Return "TransferAborted"
            Case 7 : Return "Monitoring"
            Case 8 : Return "Busy"
            Case 9 : Return "Reconnecting"
            Case 10 : Return "Forced"
            Case 11 : Return "Pending"
            Case Else : Return "Unknown"
        End Select
    End Function


    ''' <summary>
    ''' A null value, or any code outside 0 through 2, maps to "Unassigned".
    ''' </summary>
    Function GetCallTypeName(callTypeValue As Integer?) As String
        If Not callTypeValue.HasValue Then Return "Unassigned"
        Select Case callTypeValue.Value
            Case 0 : Return "Incoming"
            Case 1 : Return "Outgoing"
            Case 2 : Return "Callback"
            Case Else : Return "Unassigned"
        End Select
    End Function


    ''' <summary>
    ''' A null value, or any code outside 0 through 7, maps to "None".
    ''' </summary>
    Function GetEndStatusName(endStatusValue As Integer?) As String
        If Not endStatusValue.HasValue Then Return "None"
        Select Case endStatusValue.Value
            Case 0 : Return "Disconnected"
            Case 1 : Return "AgentTransfer"
            Case 2 : Return "MessageTaken"
            Case 3 : Return "Redirected"
            Case 4 : Return "CallbackRequested"
            Case 5 : Return "NoAgents"
            Case 6 : Return "Terminated"
            Case 7 : Return "Overflowed"
            Case Else : Return "None"
        End Select
    End Function


    Function GetAgentStatusDurationTimeString(
        startTime As DateTime,
        endTime As DateTime?
        ) As String

        ' Create a TimeSpan of the agent state elapsed time, truncated to seconds.
        Dim durationTime As System.TimeSpan
        ' An open status with no end time is measured up to the current local time. DateDiff
        ' counts whole second boundaries, so a start of 10:00:00 and an end of 10:01:05 give 65
        ' seconds, shown as "1:05".
        If endTime.HasValue Then
            durationTime = New System.TimeSpan(
                0, 0, DateDiff(DateInterval.Second, startTime, endTime.Value))
        Else
            durationTime = New System.TimeSpan(
                0, 0, DateDiff(Microsoft.VisualBasic.DateInterval.Second, startTime, Microsoft.VisualBasic.Now))
        End If

        ' Format a time string.
        Dim durationTimeFormatString As String = "c"
        ' A duration of one day or more keeps the "c" format, for example "1.02:03:04". Otherwise
        ' 3725 seconds, which is 1 hour, 2 minutes and 5 seconds, becomes "1:02:05".
        If durationTime.Days = 0 Then
            If durationTime.Hours = 0 Then
                ' Display scaled to minutes and seconds "1:05"
                durationTimeFormatString = "m\:ss"
            Else
                ' Display scaled to hours, minutes, and seconds "12:57:05"
                durationTimeFormatString = "h\:mm\:ss"
            End If
        End If

        Return durationTime.ToString(durationTimeFormatString)

    End Function


    ''' <summary>
    ''' Measures the same duration as the string version, but the result is always a whole number of
    ''' seconds times 1000. A value passed on to ConvertMillisecondsToTimeString with
    ''' includeFraction therefore shows ".00".
    ''' </summary>
    Function GetAgentStatusDurationMilliseconds(
        startTime As DateTime,
        endTime As DateTime?
        ) As Double

        Dim durationTime As System.TimeSpan
        If endTime.HasValue Then
            durationTime = New System.TimeSpan(
                0, 0, DateDiff(DateInterval.Second, startTime, endTime.Value))
        Else
            durationTime = New System.TimeSpan(
                0, 0, DateDiff(DateInterval.Second, startTime, Microsoft.VisualBasic.Now))
        End If

        Return durationTime.TotalMilliseconds

    End Function


    Function ConvertMillisecondsToTimeString(
        millisecondsValue As Double,
        includeFraction As Boolean
        ) As String

        ' Parse out the fractional seconds. TimeSpan format does not handle this well.
        Dim fractionMilliseconds As Integer = millisecondsValue Mod 1000
        ' The fraction is taken off before dividing, so for 65432 the fraction is 432 and the
        ' seconds are 65. The result is "1:05.43" with the fraction included, because "ff" shows
        ' hundredths.
        Dim secondsValue As Integer = (millisecondsValue - fractionMilliseconds) / 1000
        Dim tspTime As System.TimeSpan = New System.TimeSpan(0, 0, 0, secondsValue, fractionMilliseconds)

        Dim tspFormatString As String = "c"
        If tspTime.Days = 0 Then
            If tspTime.Hours = 0 Then
                ' Display minutes:seconds
                tspFormatString = "m\:ss"
            Else
                ' Display hours:minutes:seconds
                tspFormatString = "h\:mm\:ss"
            End If
            If includeFraction Then
                tspFormatString &= "\.ff"
            End If

        Else
            ' Display DayTime format
            tspFormatString = "d\.hh\:mm\:ss"
            ' Durations of a day or more always show hours as two digits. For example, 90061000 ms
            ' gives "1.01:01:01".
            If includeFraction Then
                tspFormatString &= "\.ff"
            End If
        End If

        Return tspTime.ToString(tspFormatString)

    End Function


    Function ConvertToLocalTime(
        TimeValue As String
        ) As DateTime

        Dim utcTime As DateTime = Nothing
        ' When the text cannot be parsed, the function returns Nothing, which is
        ' DateTime.MinValue. Callers must check for that value rather than for a null.
        If DateTime.TryParse(TimeValue, utcTime) Then
            Return utcTime.ToLocalTime
        Else
            Return Nothing
        End If

    End Function

    Function ConvertToServerTime(
        TimeValue As String,
        ServerUtcOffsetMinutes As Integer
        ) As DateTime

        Dim utcTime As DateTime = Nothing
        If DateTime.TryParse(TimeValue, utcTime) Then
            ' The parsed time is first converted to UTC and then shifted by the server offset. An
            ' offset of -300, for example, gives a time five hours earlier than UTC.
            Return DateAdd(DateInterval.Minute, ServerUtcOffsetMinutes, utcTime.ToUniversalTime)
        Else
            Return Nothing
        End If

    End Function

    ''' <summary>
    ''' Returns the NoteText of the CallNote element with the latest parseable Created time. It
    ''' returns "" for empty input or when no note has a readable Created value.
    ''' </summary>
    Function GetLastCallNoteText(CallNotesXml As String) As String

        Dim returnValue As String = ""

        If Not String.IsNullOrEmpty(CallNotesXml) Then

            ' Parse the XML string into an XMLDocument object.
            Dim xmlDoc As Xml.XmlDocument = New Xml.XmlDocument()
            ' With no resolver, external references in the notes XML are not resolved while it is
            ' parsed.
            xmlDoc.XmlResolver = Nothing
            ' Assigning InnerXml parses the string. Malformed XML raises an exception that is not
            ' caught here, so it reaches the caller.
            xmlDoc.InnerXml = CallNotesXml

            ' Select all of the call note nodes.
            Dim xmlNodeList As XmlNodeList = xmlDoc.SelectNodes("//CallNote")
            If Not xmlNodeList Is Nothing Then

                ' Loop to find the CallNote with the latest create time.
                Dim lastCallNoteXmlNode As XmlNode = Nothing
                Dim latestCallNoteCreateTime As DateTime = Nothing
                Dim thisCallNoteCreateTime As DateTime = Nothing
                For Each callNoteXmlNode As XmlNode In xmlNodeList
                    If callNoteXmlNode.HasChildNodes Then
                        ' Notes whose Created text does not parse are skipped. Nothing
                        ' (DateTime.MinValue) marks "none selected yet". Because the comparison is
                        ' strictly later, a tie keeps the note that appears first in document
                        ' order.
                        If DateTime.TryParse(callNoteXmlNode.Item("Created").InnerText, thisCallNoteCreateTime) Then
                            ' CallNote create time assigned. See if it is the most recent.
                            ' Select this CallNote if its create time is later, or if
                            ' no call note has been selected yet.
                            If latestCallNoteCreateTime = Nothing OrElse thisCallNoteCreateTime > latestCallNoteCreateTime Then
                                ' Update the last/latest create time and call note.
                                latestCallNoteCreateTime = thisCallNoteCreateTime
                                lastCallNoteXmlNode = callNoteXmlNode
                            End If
                        End If
                    End If
                Next

                ' If the CallNote with the latest create time was found, return
                ' its NoteText string.
                If Not lastCallNoteXmlNode Is Nothing Then
                    returnValue = lastCallNoteXmlNode.Item("NoteText").InnerText
                End If

            End If

        End If

        Return returnValue

    End Function

End Module
