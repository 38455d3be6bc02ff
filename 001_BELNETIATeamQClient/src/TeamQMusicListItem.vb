' Describes one entry of a music list: a Guid attribute, an integer ListItem value and the
' TeamQSpeechItem to play. The speech item is written as a TeamQSpeechItem element nested under
' the TeamQMusicListItem element.
Imports System.Xml.Serialization

Public Class TeamQMusicListItem

    Private _guid As Guid
    <XmlAttribute("Guid")>
    Public Overridable Property GUID() As Guid
        Get
            Return Me._guid
        End Get
        Set(value As Guid)
            Me._guid = value
        End Set
    End Property

    Private _listItem As Integer
    Public Overridable Property ListItem() As Integer
        Get
            Return Me._listItem
        End Get
        Set(value As Integer)
            Me._listItem = value
        End Set
    End Property

    Private _speechItem As TeamQSpeechItem
    <XmlElement("TeamQSpeechItem")> _
    Public Overridable Property SpeechItem() As TeamQSpeechItem
        Get
            Return Me._speechItem
        End Get
        Set(value As TeamQSpeechItem)
            Me._speechItem = value
        End Set
    End Property

    Public Sub New()

    End Sub

    ''' <summary>
    ''' Stores all three values as given; a Nothing speech item means no TeamQSpeechItem element is
    ''' written.
    ''' </summary>
    Public Sub New(ByVal GUID As Guid, ByVal listItem As Integer, ByVal speechItem As TeamQSpeechItem)
        Me.New()

        Me._guid = GUID
        Me._listItem = listItem
        Me._speechItem = speechItem
    End Sub

End Class
