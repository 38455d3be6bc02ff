' Describes a named list of music entries with play and fill modes. Its Guid is written as an
' attribute and its entries inside a TeamQMusicListItems element, one TeamQMusicListItem element
' each. The queue settings reach it through their hold-music wrapper, where it appears as a
' TeamQMusicList element.
Imports System.Xml.Serialization

Public Class TeamQMusicList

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

    Private _musicListID As String
    Public Overridable Property MusicListID() As String
        Get
            Return Me._musicListID
        End Get
        Set(value As String)
            Me._musicListID = value
        End Set
    End Property

    Private _musicListName As String
    Public Overridable Property MusicListName() As String
        Get
            Return Me._musicListName
        End Get
        Set(value As String)
            Me._musicListName = value
        End Set
    End Property

    Private _playMode As TeamQMusicListPlayModes
    Public Overridable Property PlayMode() As TeamQMusicListPlayModes
        Get
            Return Me._playMode
        End Get
        Set(value As TeamQMusicListPlayModes)
            Me._playMode = value
        End Set
    End Property

    Private _fillMode As TeamQMusicListFillModes
    Public Overridable Property FillMode() As TeamQMusicListFillModes
        Get
            Return Me._fillMode
        End Get
        Set(value As TeamQMusicListFillModes)
            Me._fillMode = value
        End Set
    End Property

    ''' <summary>
    ''' The entries keep list order, and serialization writes them in that order.
    ''' </summary>
    Private _items As List(Of TeamQMusicListItem)
    <XmlArray("TeamQMusicListItems")> _
    <XmlArrayItem("TeamQMusicListItem")> _
    Public Overridable Property Items() As List(Of TeamQMusicListItem)
        Get
            Return Me._items
        End Get
        Set(value As List(Of TeamQMusicListItem))
            Me._items = value
        End Set
    End Property

    ''' <summary>
    ''' Used by the XmlSerializer; Items stays Nothing here.
    ''' </summary>
    Public Sub New()

    End Sub

    ''' <summary>
    ''' Stores all five values and starts Items as an empty list, so entries can be added at once
    ''' and an empty list still writes its wrapper element.
    ''' </summary>
    Public Sub New(ByVal GUID As Guid, ByVal musicListID As String, ByVal musicListName As String, _
                   ByVal playMode As TeamQMusicListPlayModes, ByVal fillMode As TeamQMusicListFillModes)
        Me.New()

        Me._guid = GUID
        Me._musicListID = musicListID
        Me._musicListName = musicListName
        Me._playMode = playMode
        Me._fillMode = fillMode
        Me._items = New List(Of TeamQMusicListItem)
    End Sub

End Class
