' Gives a check box with a separate label keyboard behaviour: Space reuses the mouse-up handler to
' toggle, Tab draws a dotted border on the label, and losing focus repaints the label to clear it.
Partial Class ManageQueuesForm
    Inherits System.Windows.Forms.Form

    Private Sub prvCheckBoxWithSeparateLabel_KeyUp(ByVal sender As Object, ByVal e As KeyEventArgs, ByVal associatedLabel As Label, ByVal checkBoxMouseUpEventHandler As MouseUpDelegate)
        If e.KeyCode = Keys.Space Then
            ' Passes Nothing as the event args, so the handler must not read them.
            checkBoxMouseUpEventHandler.Invoke(sender, Nothing)
        ElseIf e.KeyCode = Keys.Tab Then
            Dim rect As Rectangle = associatedLabel.ClientRectangle
            ' Drawing on CreateGraphics is not kept, so the label's next repaint erases this
            ' border.
            Dim g As Graphics = associatedLabel.CreateGraphics()
            ControlPaint.DrawBorder(g, rect, Color.Black, ButtonBorderStyle.Dotted)
            g.Dispose()
        End If
    End Sub

    Private Sub prvCheckBoxWithSeparateLabel_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs, ByVal associatedLabel As Label)
        associatedLabel.Invalidate()
    End Sub

End Class
