Imports System.Globalization

Public Class CustomDatesForm

    ''' <summary>
    ''' Both pickers get their display format once, when the form loads, before the user sees them.
    ''' </summary>
    Private Sub CustomDatesForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        With DateTimePickerStartDate
            ' CustomFormat only takes effect while Format is Custom, so this line must stay.
            .Format = DateTimePickerFormat.Custom
            .CustomFormat = DateTimeFormatInfo.CurrentInfo.ShortDatePattern
        End With

        With DateTimePickerEndDate
            .Format = DateTimePickerFormat.Custom
            .CustomFormat = DateTimeFormatInfo.CurrentInfo.ShortDatePattern
        End With

    End Sub
End Class
