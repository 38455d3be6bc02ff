' Holds ten optional TeamQGridValue slots, indices 0 to 9, behind a default indexer; Copy builds a
' new instance with a fresh TeamQGridValue for each filled slot.
Option Explicit On
Option Strict On

Public Class TeamQUserDefinedFields

    Public Sub New()
        MyBase.New()
        ReDim m_values(MAX_INDEX)
    End Sub

    Private Const MAX_INDEX As Integer = 9
    Private m_values() As TeamQGridValue

    Default Public Property Item(ByVal index As Integer) As TeamQGridValue
        Get
            Return m_values(index)
        End Get
        Set(ByVal Value As TeamQGridValue)
            ' Only the upper bound is checked here; a negative index, or any out-of-range index on
            ' a read, fails in the array access itself with IndexOutOfRangeException.
            If index > MAX_INDEX Then
                Throw New IndexOutOfRangeException("Value of index must not be greater than " & MAX_INDEX.ToString)
            End If
            m_values(index) = Value
        End Set
    End Property

    Public Function Copy() As TeamQUserDefinedFields
        Dim ReturnValue As TeamQUserDefinedFields = New TeamQUserDefinedFields
        Dim i As Integer

        For i = 0 To MAX_INDEX
            If m_values(i) Is Nothing Then
                ReturnValue.Item(i) = Nothing
            Else
                ReturnValue.Item(i) = New TeamQGridValue(m_values(i).DisplayValue, m_values(i).Links)
            End If
        Next i

        Return ReturnValue
    End Function

End Class
