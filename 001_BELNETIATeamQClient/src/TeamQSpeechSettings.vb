' Groups the speech prompts of a queue, one property for each purpose, such as callback
' confirmation, estimated wait, position in queue, timeouts and invalid entries or choices. Each
' prompt is a SpeechItemContainer. The XML writes an element named after the property, holding one
' TeamQSpeechItem element, and omits any property left as Nothing. The queue reaches these
' settings through its SpeechSettings property, where they are written as a TeamQSpeechSettings
' element.
Imports System.Xml.Serialization
Imports System.ComponentModel

Public Class TeamQSpeechSettings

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
    ''' Every prompt property below shares this shape: a wrapper around one speech item. Neither
    ''' constructor creates any of them.
    ''' </summary>
    Private _callbackConfirmed As SpeechItemContainer
    Public Overridable Property CallbackConfirmed() As SpeechItemContainer
        Get
            Return Me._callbackConfirmed
        End Get
        Set(value As SpeechItemContainer)
            Me._callbackConfirmed = value
        End Set
    End Property

    Private _confirmPrompt As SpeechItemContainer
    Public Overridable Property ConfirmPrompt() As SpeechItemContainer
        Get
            Return Me._confirmPrompt
        End Get
        Set(value As SpeechItemContainer)
            Me._confirmPrompt = value
        End Set
    End Property

    Private _estimatedWaitTime As SpeechItemContainer
    Public Overridable Property EstimatedWaitTime() As SpeechItemContainer
        Get
            Return Me._estimatedWaitTime
        End Get
        Set(value As SpeechItemContainer)
            Me._estimatedWaitTime = value
        End Set
    End Property

    Private _holdForAgent As SpeechItemContainer
    Public Overridable Property HoldForAgent() As SpeechItemContainer
        Get
            Return Me._holdForAgent
        End Get
        Set(value As SpeechItemContainer)
            Me._holdForAgent = value
        End Set
    End Property

    Private _entryTimeout As SpeechItemContainer
    Public Overridable Property EntryTimeout() As SpeechItemContainer
        Get
            Return Me._entryTimeout
        End Get
        Set(value As SpeechItemContainer)
            Me._entryTimeout = value
        End Set
    End Property

    Private _invalidEntry As SpeechItemContainer
    Public Overridable Property InvalidEntry() As SpeechItemContainer
        Get
            Return Me._invalidEntry
        End Get
        Set(value As SpeechItemContainer)
            Me._invalidEntry = value
        End Set
    End Property

    Private _choiceTimeout As SpeechItemContainer
    Public Overridable Property ChoiceTimeout() As SpeechItemContainer
        Get
            Return Me._choiceTimeout
        End Get
        Set(value As SpeechItemContainer)
            Me._choiceTimeout = value
        End Set
    End Property

    Private _invalidChoice As SpeechItemContainer
    Public Overridable Property InvalidChoice() As SpeechItemContainer
        Get
            Return Me._invalidChoice
        End Get
        Set(value As SpeechItemContainer)
            Me._invalidChoice = value
        End Set
    End Property

    Private _noAgents As SpeechItemContainer
    Public Overridable Property NoAgents() As SpeechItemContainer
        Get
            Return Me._noAgents
        End Get
        Set(value As SpeechItemContainer)
            Me._noAgents = value
        End Set
    End Property

    Private _positionInQueue As SpeechItemContainer
    Public Overridable Property PositionInQueue() As SpeechItemContainer
        Get
            Return Me._positionInQueue
        End Get
        Set(value As SpeechItemContainer)
            Me._positionInQueue = value
        End Set
    End Property

    Private _transferIntro As SpeechItemContainer
    Public Overridable Property TransferIntro() As SpeechItemContainer
        Get
            Return Me._transferIntro
        End Get
        Set(value As SpeechItemContainer)
            Me._transferIntro = value
        End Set
    End Property

    Private _youEntered As SpeechItemContainer
    Public Overridable Property YouEntered() As SpeechItemContainer
        Get
            Return Me._youEntered
        End Get
        Set(value As SpeechItemContainer)
            Me._youEntered = value
        End Set
    End Property

    Private _youSelected As SpeechItemContainer
    Public Overridable Property YouSelected() As SpeechItemContainer
        Get
            Return Me._youSelected
        End Get
        Set(value As SpeechItemContainer)
            Me._youSelected = value
        End Set
    End Property

    ''' <summary>
    ''' Used by the XmlSerializer; all prompt containers start as Nothing.
    ''' </summary>
    Public Sub New()

    End Sub

    ''' <summary>
    ''' Only sets the Guid. Each prompt must be assigned before it appears in the XML, for example
    ''' CallbackConfirmed = New SpeechItemContainer(item).
    ''' </summary>
    Public Sub New(ByVal GUID As Guid)
        Me.New()

        Me._guid = GUID
    End Sub

    ''' <summary>
    ''' speech item container for handling the xml serialization of lists
    ''' </summary>
    Public Class SpeechItemContainer

        ''' <summary>
        ''' Holds a single speech item, not a collection.
        ''' </summary>
        Private _speechItem As TeamQSpeechItem

        ''' <summary>
        ''' speech item
        ''' </summary>
        <XmlElement("TeamQSpeechItem")> _
        Public Overridable Property SpeechItem() As TeamQSpeechItem
            Get
                Return Me._speechItem
            End Get
            Set(value As TeamQSpeechItem)
                Me._speechItem = value
            End Set
        End Property

        ''' <summary>
        ''' default constructor
        ''' </summary>
        Public Sub New()

        End Sub

        ''' <summary>
        ''' overloaded constructor
        ''' </summary>
        ''' <param name="speechItem">speech item</param>
        Public Sub New(ByVal speechItem As TeamQSpeechItem)
            Me.New()

            ' Stores the item as given; Nothing yields an empty wrapper that serializes as an
            ' empty element.
            Me._speechItem = speechItem
        End Sub

    End Class

End Class
