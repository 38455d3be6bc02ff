' Describes one spoken prompt: a Guid attribute, the TeamQPhraseItem to speak, the NoDialOver and
' UseTTS flags, and a free Tag string. Input items, menu items, music list items and the speech
' settings all hold it, most of them through single-item wrappers.
Imports System.Xml.Serialization

Public Class TeamQSpeechItem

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

    Private _phrase As TeamQPhraseItem
    ''' <summary>
    ''' The phrase is held directly with no wrapper, so its TeamQPhraseItem element sits straight
    ''' under the speech item's element.
    ''' </summary>
    <XmlElement("TeamQPhraseItem")>
    Public Overridable Property Phrase() As TeamQPhraseItem
        Get
            Return Me._phrase
        End Get
        Set(value As TeamQPhraseItem)
            Me._phrase = value
        End Set
    End Property

    Private _noDialOver As Boolean
    Public Overridable Property NoDialOver() As Boolean
        Get
            Return Me._noDialOver
        End Get
        Set(value As Boolean)
            Me._noDialOver = value
        End Set
    End Property

    ''' <summary>
    ''' Tag is free text that no constructor sets.
    ''' </summary>
    Private _tag As String
    Public Overridable Property Tag() As String
        Get
            Return Me._tag
        End Get
        Set(value As String)
            Me._tag = value
        End Set
    End Property

    Private _useTTS As Boolean
    Public Overridable Property UseTTS() As Boolean
        Get
            Return Me._useTTS
        End Get
        Set(value As Boolean)
            Me._useTTS = value
        End Set
    End Property

    Public Sub New()

    End Sub

    ''' <summary>
    ''' Sets everything but Tag, which stays Nothing and is left out of the XML until assigned.
    ''' </summary>
    Public Sub New(ByVal GUID As Guid, ByVal phrase As TeamQPhraseItem, ByVal noDialOver As Boolean, ByVal useTTS As Boolean)
        Me.New()

        Me._guid = GUID
        Me._phrase = phrase
        Me._noDialOver = noDialOver
        Me._useTTS = useTTS
    End Sub

End Class
