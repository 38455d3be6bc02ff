''' <summary>
''' The playback-rate box of the recordings window: a NumericUpDown whose Value is the player's
''' rate (1 = normal speed) and whose text shows that rate as a percentage, so 1.5 reads "150%".
''' Typed text is read as a percentage, with or without the "%" sign.
''' </summary>
Public Class PercentUpDown
    Inherits NumericUpDown

    Protected Overrides Sub UpdateEditText()
        Me.Text = (Me.Value * 100D).ToString("0") & "%"
    End Sub

    Protected Overrides Sub ValidateEditText()
        Dim percent As Decimal
        If Decimal.TryParse(Me.Text.Replace("%", "").Trim(), percent) Then
            Me.Value = Math.Max(Me.Minimum, Math.Min(Me.Maximum, percent / 100D))
        End If
        Me.UserEdit = False
        UpdateEditText()
    End Sub

End Class
