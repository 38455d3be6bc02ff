' Describes one selectable entry in an input step: a phrase, a display tag and an integer
' priority, identified by a Guid attribute. Phrase and DisplayTag go through nested wrapper
' classes. Each appears in the XML as an element named after the property, holding a
' TeamQPhraseItem or TeamQGridValue element.
Imports System.Xml.Serialization

Public Class TeamQInputSelectionItem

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

    ''' <summary>
    ''' Holds a wrapper, so the phrase sits one level down under a Phrase element.
    ''' </summary>
    Private _phrase As InputSelectionItemPhraseItemContainer
    Public Overridable Property Phrase() As InputSelectionItemPhraseItemContainer
        Get
            Return Me._phrase
        End Get
        Set(value As InputSelectionItemPhraseItemContainer)
            Me._phrase = value
        End Set
    End Property

    Private _displayTag As InputSelectionItemGridValueContainer
    Public Overridable Property DisplayTag() As InputSelectionItemGridValueContainer
        Get
            Return Me._displayTag
        End Get
        Set(value As InputSelectionItemGridValueContainer)
            Me._displayTag = value
        End Set
    End Property

    Private _priority As Integer
    Public Overridable Property Priority() As Integer
        Get
            Return Me._priority
        End Get
        Set(value As Integer)
            Me._priority = value
        End Set
    End Property

    ''' <summary>
    ''' Used by the XmlSerializer; it leaves both wrappers Nothing, so neither element is written
    ''' until assigned.
    ''' </summary>
    Public Sub New()

    End Sub

    ''' <summary>
    ''' Always builds both wrappers, even when phrase or displayTag is Nothing; in that case the XML
    ''' gets an empty Phrase or DisplayTag element rather than none.
    ''' </summary>
    Public Sub New(ByVal GUID As Guid, ByVal phrase As TeamQPhraseItem, ByVal displayTag As TeamQGridValue, ByVal priority As Integer)
        Me.New()

        Me._guid = GUID
        Me._phrase = New InputSelectionItemPhraseItemContainer(phrase)
        Me._displayTag = New InputSelectionItemGridValueContainer(displayTag)
        Me._priority = priority
    End Sub

    ''' <summary>
    ''' Wraps one TeamQPhraseItem and writes it as a TeamQPhraseItem element.
    ''' </summary>
    Public Class InputSelectionItemPhraseItemContainer

        Private _phraseItem As TeamQPhraseItem
        <XmlElement("TeamQPhraseItem")> _
        Public Overridable Property PhraseItem() As TeamQPhraseItem
            Get
                Return Me._phraseItem
            End Get
            Set(value As TeamQPhraseItem)
                Me._phraseItem = value
            End Set
        End Property

        Public Sub New()

        End Sub


        Public Sub New(ByVal phraseItem As TeamQPhraseItem)
            Me.New()

            Me._phraseItem = phraseItem
        End Sub

    End Class

    ''' <summary>
    ''' Wraps one TeamQGridValue and writes it as a TeamQGridValue element.
    ''' </summary>
    Public Class InputSelectionItemGridValueContainer

        Private _gridValue As TeamQGridValue
        <XmlElement("TeamQGridValue")> _
        Public Overridable Property GridValue() As TeamQGridValue
            Get
                Return Me._gridValue
            End Get
            Set(value As TeamQGridValue)
                Me._gridValue = value
            End Set
        End Property

        Public Sub New()

        End Sub

        Public Sub New(ByVal gridValue As TeamQGridValue)
            Me.New()

            Me._gridValue = gridValue
        End Sub

    End Class

End Class
