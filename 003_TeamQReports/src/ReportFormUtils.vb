Imports System.IO
Imports System.Text
Imports System.Xml
Imports System.Xml.Linq
Imports System.Xml.Serialization

''' <summary>
''' Form helpers used by the report forms. They save and load label settings, filter numeric key
''' input, show message dialogs and switch cursors.
''' </summary>
Public Module ReportFormUtils

    ' Specifies the input item labels used for query criteria.

    Public _reportInputItemLabels As ReportInputItemLabels

    ''' <summary>
    ''' The root name and empty namespace must match the stored XML. If either changes, saved
    ''' settings load as empty labels.
    ''' </summary>
    <XmlRoot(ElementName:="InputItemLabels", [Namespace]:="")>
    Public Class ReportInputItemLabels
        ''' <summary>
        ''' Each UserN property maps to an element of the same name. Elements missing from the XML
        ''' leave the property as Nothing.
        ''' </summary>
        Public Property User0() As String
        Public Property User1() As String
        Public Property User2() As String
        Public Property User3() As String
        Public Property User4() As String
        Public Property User5() As String
        Public Property User6() As String
        Public Property User7() As String
        Public Property User8() As String
        Public Property User9() As String
    End Class


    ' Deserializes the input item labels from an XML string.
    '
    Friend Function DeserializeInputItemLabelsXml(xmlString As String) As ReportInputItemLabels

        Dim inputItemLabels As ReportInputItemLabels = Nothing

        ' Any failure, including null or malformed input, is logged and returns a new empty label
        ' object instead of throwing.
        Try

            TeamQClientTrace.TraceDebug(System.Reflection.MethodBase.GetCurrentMethod.Name)

            ' Deserialize XML settings into objects.
            Dim s As New System.Xml.Serialization.XmlSerializer(GetType(ReportInputItemLabels))
            Dim r As XmlReader = XmlReader.Create(New StringReader(xmlString))
            inputItemLabels = DirectCast(s.Deserialize(r), ReportInputItemLabels)
            r.Close()

        Catch ex As System.Exception
            ' XmlSerializer wraps parse errors in an InvalidOperationException, so the inner
            ' message is logged when there is one.
            If (ex.InnerException Is Nothing) Then _
                TeamQClientTrace.TraceError(String.Format("{0} {1}",
                    System.Reflection.MethodBase.GetCurrentMethod.Name, ex.Message))

            If Not (ex.InnerException Is Nothing) Then _
                TeamQClientTrace.TraceError(String.Format("{0} {1} {2}",
                    System.Reflection.MethodBase.GetCurrentMethod.Name,
                    ex.Message, ex.InnerException.Message))

            ' Return empty settings.
            inputItemLabels = New ReportInputItemLabels

        End Try

        Return inputItemLabels

    End Function


    ' Serializes the input item labels to an XML string.
    '
    Friend Function SerializeInputItemLabelsToXml(inputItemLabels As ReportInputItemLabels) As String
        Dim xmlString As String = Nothing
        Try

            TeamQClientTrace.TraceDebug(System.Reflection.MethodBase.GetCurrentMethod.Name)

            ' Serialize input item labels object into XML.
            Dim s As New System.Xml.Serialization.XmlSerializer(GetType(ReportInputItemLabels))
            Dim sb As StringBuilder = New StringBuilder()
            Dim w As XmlWriter = XmlWriter.Create(sb)
            s.Serialize(w, inputItemLabels)

            ' Remove the namespace attributes "xmlns:xsi" and "xmlns:xsd".
            Dim xD As XDocument = XDocument.Parse(sb.ToString())
            Dim xE As XElement = xD.Element("InputItemLabels")
            xE.Attributes.Remove()
            ' The output has no XML declaration and no indentation.
            xmlString = xE.ToString(SaveOptions.DisableFormatting)
            w.Close()

        Catch ex As System.Exception
            If (ex.InnerException Is Nothing) Then _
                TeamQClientTrace.TraceError(String.Format("{0} {1}",
                    System.Reflection.MethodBase.GetCurrentMethod.Name, ex.Message))
            If Not (ex.InnerException Is Nothing) Then _
                TeamQClientTrace.TraceError(String.Format("{0} {1} {2}",
                    System.Reflection.MethodBase.GetCurrentMethod.Name,
                    ex.Message, ex.InnerException.Message))
            ' On failure this returns Nothing, so callers must check before storing the result.
            xmlString = Nothing
        End Try

        Return xmlString

    End Function


#Region "Form Utility Functions"

    ' Provides a standard Key Down event handler for numeric text boxes.
    '
    Friend Sub NumericTextBoxKeyDownHandler(sender As System.Object, e As System.Windows.Forms.KeyEventArgs)
        ' Only digits and a few editing and navigation keys get through. Everything else is
        ' suppressed, and SuppressKeyPress also stops the KeyPress, so no character reaches the
        ' box.
        TeamQClientTrace.TraceDebug(System.Reflection.MethodBase.GetCurrentMethod.Name & " Key " & e.KeyCode.ToString)

        ' *** NOTE: Trapping of the paste (CTRL-V) doesn't prevent using
        ' the context menu to paste or dragging and dropping invalid
        ' characters to the control. Perhaps the TextChanged event can 
        ' be used to check those.

        Select Case e.KeyCode
            Case Keys.NumPad0, Keys.NumPad1, Keys.NumPad2, Keys.NumPad3, Keys.NumPad4,
                    Keys.NumPad5, Keys.NumPad6, Keys.NumPad7, Keys.NumPad8, Keys.NumPad9
                ' Allow the digit.

            Case Keys.D0, Keys.D1, Keys.D2, Keys.D3, Keys.D4,
                    Keys.D5, Keys.D6, Keys.D7, Keys.D8, Keys.D9
                ' Shift with a top-row digit types a symbol, so only that combination is blocked
                ' and the plain digit passes.
                If e.Shift Then
                    ' *** SHIFT - Disallow adding symbol characters
                    ' Prevent default key processing.
                    e.SuppressKeyPress = True
                    ' Mark event as handled, so no further processing is needed.
                    e.Handled = True
                End If

            ' Left, Right, Home, End and Insert pass, but Up and Down fall to the reject branch.
            Case Keys.Home, Keys.End, Keys.Left, Keys.Right, Keys.Insert
                ' Allow these keys.

            Case Keys.OemPeriod, Keys.OemMinus, Keys.Subtract, Keys.Decimal
                ' Period and minus pass without Shift, so decimals and negative signs can be typed
                ' and the value still needs checking when read.
                If e.Shift Then
                    ' *** SHIFT - Disallow adding symbol characters
                    ' Prevent default key processing.
                    e.SuppressKeyPress = True
                    ' Mark event as handled, so no further processing is needed.
                    e.Handled = True
                End If

            Case Keys.Delete, Keys.Back
                ' Ctrl with Delete or Backspace empties the whole box. Without Ctrl these keys
                ' edit normally.
                If e.Control Then
                    ' Clear the text box. Typically there is only one character entered.
                    sender.Text = ""
                    ' Prevent default key processing.
                    e.SuppressKeyPress = True
                    ' Mark event as handled, so no further processing is needed.
                    e.Handled = True
                End If

            Case Keys.C, Keys.V, Keys.X
                ' Don't prevent the Ctrl-C, Ctrl-V, Ctrl-X
                ' ***, this isn't prevent pasting from the Windows context menus or from 
                ' dragging valid text into the control.
                If e.Control Then
                Else
                    ' *** CTRL - Disallow adding symbol characters
                    ' Prevent default key processing.
                    e.SuppressKeyPress = True
                    ' Mark event as handled, so no further processing is needed.
                    e.Handled = True
                End If

            Case Else
                ' Disallow all other characters.
                ' Prevent default key processing.
                e.SuppressKeyPress = True
                ' Mark event as handled, so no further processing is needed.
                e.Handled = True

        End Select

    End Sub


    ' Provides a standard call to show the MessageBox form instead of the
    ' MessageBox utility class. As an additional advantage, displays the
    ' use of the MessageText logging.
    '
    Friend Function MessageDialog(
        MessageText As String,
        MessageCaption As String,
        Optional ByVal MessageButtons As MessageBoxForm.MessageButtonConstants = MessageBoxForm.MessageButtonConstants.OkOnly,
        Optional ByVal MessageIcon As MessageBoxForm.MessageIconConstants = MessageBoxForm.MessageIconConstants.Information,
        Optional ByVal MessagePosition As FormStartPosition = FormStartPosition.CenterParent
        ) As DialogResult

        ' The message goes to the trace at Event level with line breaks turned into spaces, so
        ' each dialog is one trace line.
        TeamQClientTrace.TraceDebug(System.Reflection.MethodBase.GetCurrentMethod.Name)

        ' Log the message.
        TeamQClientTrace.TraceEvent("Dialog: " & MessageText.Replace(vbCrLf, " "))

        ' Show the message dialog.
        Dim response As DialogResult
        ' Using disposes the form after ShowDialog returns, and the result is read before that.
        Using form As New MessageBoxForm
            With form
                .ShowInTaskbar = False
                .StartPosition = MessagePosition
                .MessageText = MessageText
                .MessageIcon = MessageIcon
                .MessageButtons = MessageButtons
                .MessageCaption = MessageCaption
            End With

            ' Show the dialog.
            response = form.ShowDialog()
        End Using

        TeamQClientTrace.TraceDebug(System.Reflection.MethodBase.GetCurrentMethod.Name & " Return=" & response.ToString)

        Return response

    End Function


    ' Shows the default cursor.
    '
    Friend Sub ShowDefaultCursor()
        ' The hide, set and show sequence runs only when the cursor differs from the target.
        If Cursor.Current <> Cursors.Default Then
            Cursor.Hide()
            Cursor.Current = Cursors.Default
            Cursor.Show()
        End If
    End Sub


    ' Shows the wait cursor.
    '
    Friend Sub ShowWaitCursor()
        If Cursor.Current <> Cursors.WaitCursor Then
            Cursor.Hide()
            Cursor.Current = Cursors.WaitCursor
            Cursor.Show()
        End If
    End Sub

#End Region

End Module
