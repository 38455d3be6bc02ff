''' <summary>
''' Provides a grid column whose cells edit through a text box editing control that keeps the Enter
''' key for itself. The column builds its cell template, the cell names the editing control type,
''' and the grid creates that control when editing begins.
''' </summary>
Friend Class AutoCompleteTextBoxColumn
    Inherits DataGridViewColumn

    Public Sub New()
        MyBase.New(New AutoCompleteTextBoxCell())
    End Sub
End Class

Friend Class AutoCompleteTextBoxCell
    Inherits DataGridViewTextBoxCell

    Public Sub New()
        MyBase.New()
    End Sub

    Public Overrides ReadOnly Property EditType() As Type
        Get
            Return GetType(AutoCompleteTextBoxEditingControl)
        End Get
    End Property
End Class

Friend Class AutoCompleteTextBoxEditingControl
    Inherits DataGridViewTextBoxEditingControl

    Public Sub New()
    End Sub

    Public Overrides Function EditingControlWantsInputKey(keyData As Keys, dataGridViewWantsInputKey As Boolean) As Boolean
        ' Returning True makes the editing control handle Enter, so the grid does not treat Enter
        ' as its own key.
        If keyData = Keys.Enter Then Return True
        Return MyBase.EditingControlWantsInputKey(keyData, dataGridViewWantsInputKey)
    End Function
End Class
