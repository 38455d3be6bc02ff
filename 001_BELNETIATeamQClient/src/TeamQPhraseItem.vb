' Describes one phrase by name and description, with a Guid attribute and an IsSentence flag.
' Speech items hold it directly, and selection items hold it through a wrapper.
Imports System.Xml.Serialization
Imports System.ComponentModel

Public Class TeamQPhraseItem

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

    Private _phraseName As String
    Public Overridable Property PhraseName() As String
        Get
            Return Me._phraseName
        End Get
        Set(value As String)
            Me._phraseName = value
        End Set
    End Property

    Private _description As String
    Public Overridable Property Description() As String
        Get
            Return Me._description
        End Get
        Set(value As String)
            Me._description = value
        End Set
    End Property

    ''' <summary>
    ''' IsSentence is written as a Boolean child element.
    ''' </summary>
    Private _isSentence As Boolean
    Public Overridable Property IsSentence() As Boolean
        Get
            Return Me._isSentence
        End Get
        Set(value As Boolean)
            Me._isSentence = value
        End Set
    End Property

    Public Sub New()

    End Sub

    ''' <summary>
    ''' Sets IsSentence to False, the Boolean default, so a phrase built here counts as a sentence
    ''' only after the property is set.
    ''' </summary>
    Public Sub New(ByVal GUID As Guid, ByVal phraseName As String, ByVal description As String)
        Me.New()

        Me._guid = GUID
        Me._phraseName = phraseName
        Me._description = description
        Me._isSentence = False
    End Sub

End Class
