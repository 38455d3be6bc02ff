' Describes one caller-input step as an XML-serializable object graph: its prompts, digit count,
' timeout and retry counts, exit and cancel digits, validation template, display tag, failure
' actions and menu items. The XmlSerializer walks the public read/write properties. It writes GUID
' as a Guid attribute and most scalars as child elements named after the property. MenuItems goes
' inside a TeamQInputMenuItems wrapper, with one TeamQInputMenuItem element per entry. The nested
' container classes each hold one inner object, so a property such as Prompt writes a Prompt
' element holding a TeamQSpeechItem element. A TeamQInputMenuItem can hold a TeamQInputItem, so
' input items and menu items nest into a tree.
Imports System.Xml.Serialization

Public Class TeamQInputItem

    Private _guid As Guid
    ''' <summary>
    ''' Written as an attribute named Guid on the item's element rather than as a child element.
    ''' </summary>
    <XmlAttribute("Guid")>
    Public Overridable Property GUID() As Guid
        Get
            Return Me._guid
        End Get
        Set(value As Guid)
            Me._guid = value
        End Set
    End Property

    Private _itemID As String
    Public Overridable Property ItemID() As String
        Get
            Return Me._itemID
        End Get
        Set(value As String)
            Me._itemID = value
        End Set
    End Property

    Private _itemDescription As String
    Public Overridable Property ItemDescription() As String
        Get
            Return Me._itemDescription
        End Get
        Set(value As String)
            Me._itemDescription = value
        End Set
    End Property

    ''' <summary>
    ''' InputType and InputMode are written as child elements holding the enumeration member names.
    ''' </summary>
    Private _inputType As TeamQInputTypes
    Public Overridable Property InputType() As TeamQInputTypes
        Get
            Return Me._inputType
        End Get
        Set(value As TeamQInputTypes)
            Me._inputType = value
        End Set
    End Property

    Private _inputMode As TeamQInputModes
    Public Overridable Property InputMode() As TeamQInputModes
        Get
            Return Me._inputMode
        End Get
        Set(value As TeamQInputModes)
            Me._inputMode = value
        End Set
    End Property

    Private _inputDigitCount As Integer
    Public Overridable Property InputDigitCount() As Integer
        Get
            Return Me._inputDigitCount
        End Get
        Set(value As Integer)
            Me._inputDigitCount = value
        End Set
    End Property

    ''' <summary>
    ''' Prompt and ConfirmPrompt hold a wrapper rather than a TeamQSpeechItem, so the XML nests the
    ''' speech item under an element named after the property. A wrapper left as Nothing is omitted
    ''' from the output, while a wrapper whose SpeechItem is Nothing writes an empty element.
    ''' </summary>
    Private _prompt As InputItemSpeechItemContainer
    Public Overridable Property Prompt() As InputItemSpeechItemContainer
        Get
            Return Me._prompt
        End Get
        Set(value As InputItemSpeechItemContainer)
            Me._prompt = value
        End Set
    End Property

    Private _confirmPrompt As InputItemSpeechItemContainer
    Public Overridable Property ConfirmPrompt() As InputItemSpeechItemContainer
        Get
            Return Me._confirmPrompt
        End Get
        Set(value As InputItemSpeechItemContainer)
            Me._confirmPrompt = value
        End Set
    End Property

    Private _timeout As Integer
    Public Overridable Property Timeout() As Integer
        Get
            Return Me._timeout
        End Get
        Set(value As Integer)
            Me._timeout = value
        End Set
    End Property

    Private _retries As Integer
    Public Overridable Property Retries() As Integer
        Get
            Return Me._retries
        End Get
        Set(value As Integer)
            Me._retries = value
        End Set
    End Property

    Private _exitDigit As String
    Public Overridable Property ExitDigit() As String
        Get
            Return Me._exitDigit
        End Get
        Set(value As String)
            Me._exitDigit = value
        End Set
    End Property

    Private _cancelDigit As String
    Public Overridable Property CancelDigit() As String
        Get
            Return Me._cancelDigit
        End Get
        Set(value As String)
            Me._cancelDigit = value
        End Set
    End Property

    Private _validationTemplate As String
    Public Overridable Property ValidationTemplate() As String
        Get
            Return Me._validationTemplate
        End Get
        Set(value As String)
            Me._validationTemplate = value
        End Set
    End Property

    ''' <summary>
    ''' DisplayTag uses the same wrapping for a TeamQGridValue, and neither constructor creates it.
    ''' </summary>
    Private _displayTag As InputItemGridValueContainer
    Public Overridable Property DisplayTag() As InputItemGridValueContainer
        Get
            Return Me._displayTag
        End Get
        Set(value As InputItemGridValueContainer)
            Me._displayTag = value
        End Set
    End Property

    ''' <summary>
    ''' TimeoutActions and InvalidActions wrap one action list each in the same way; both stay
    ''' Nothing under either constructor until assigned.
    ''' </summary>
    Private _timeoutActions As InputItemActionListContainer
    Public Overridable Property TimeoutActions() As InputItemActionListContainer
        Get
            Return Me._timeoutActions
        End Get
        Set(value As InputItemActionListContainer)
            Me._timeoutActions = value
        End Set
    End Property

    Private _invalidActions As InputItemActionListContainer
    Public Overridable Property InvalidActions() As InputItemActionListContainer
        Get
            Return Me._invalidActions
        End Get
        Set(value As InputItemActionListContainer)
            Me._invalidActions = value
        End Set
    End Property

    ''' <summary>
    ''' Each entry may carry its own TeamQInputItem, so this list is an edge of a tree; the graph
    ''' must stay acyclic, because the XmlSerializer rejects circular references.
    ''' </summary>
    Private _menuItems As List(Of TeamQInputMenuItem)
    <XmlArrayItem("TeamQInputMenuItem")> _
    <XmlArray("TeamQInputMenuItems")> _
    Public Overridable Property MenuItems() As List(Of TeamQInputMenuItem)
        Get
            Return Me._menuItems
        End Get
        Set(value As List(Of TeamQInputMenuItem))
            Me._menuItems = value
        End Set
    End Property

    ''' <summary>
    ''' The XmlSerializer creates instances through this constructor. It leaves MenuItems as
    ''' Nothing, so code that builds an item this way must assign a list before adding entries.
    ''' </summary>
    Public Sub New()

    End Sub

    ''' <summary>
    ''' Sets the Guid and starts MenuItems as an empty list, so Add works at once and an item with
    ''' no entries writes an empty TeamQInputMenuItems element instead of omitting it.
    ''' </summary>
    Public Sub New(ByVal GUID As Guid)
        Me.New()

        Me._guid = GUID
        Me._menuItems = New List(Of TeamQInputMenuItem)
    End Sub

    ''' <summary>
    ''' Wraps one TeamQActionList, written as a TeamQActionList element inside whichever property
    ''' holds the wrapper.
    ''' </summary>
    Public Class InputItemActionListContainer

        Private _actionList As TeamQActionList
        <XmlElement("TeamQActionList")> _
        Public Overridable Property ActionList() As TeamQActionList
            Get
                Return Me._actionList
            End Get
            Set(value As TeamQActionList)
                Me._actionList = value
            End Set
        End Property

        Public Sub New()

        End Sub

        Public Sub New(ByVal actionList As TeamQActionList)
            Me.New()

            ' Stores the list as given; Nothing leaves an empty wrapper.
            Me._actionList = actionList
        End Sub

    End Class

    ''' <summary>
    ''' Wraps one TeamQSpeechItem for Prompt and ConfirmPrompt, written as a TeamQSpeechItem element
    ''' under the property's element.
    ''' </summary>
    Public Class InputItemSpeechItemContainer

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

        Public Sub New(ByVal speechItem As TeamQSpeechItem)
            Me.New()

            Me._speechItem = speechItem
        End Sub

    End Class

    ''' <summary>
    ''' Wraps one TeamQGridValue for DisplayTag, written as a TeamQGridValue element.
    ''' </summary>
    Public Class InputItemGridValueContainer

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
