' Declares, within the form's partial class, a read-only name-and-id value type and a delegate
' type with a mouse-up handler's signature.
Imports System.ComponentModel
Imports System.Runtime.Serialization.Formatters
Imports BELNETIA.TeamQClient
Imports WMPLib

Partial Public Class ManageQueuesForm
    Inherits Form

    ''' <summary>
    ''' Fields are set only by the constructor; a default instance has a Nothing name and id zero.
    ''' </summary>
    Private Structure structComboBoxItem
        Private m_Name As String
        Private m_ID As Integer

        Public Sub New(itemName As String, itemId As Integer)
            m_Name = itemName
            m_ID = itemId
        End Sub

        Public ReadOnly Property Name As String
            Get
                Return m_Name
            End Get
        End Property

        Public ReadOnly Property Id As Integer
            Get
                Return m_ID
            End Get
        End Property
    End Structure

    Private Delegate Sub MouseUpDelegate(sender As Object, e As MouseEventArgs)

End Class
