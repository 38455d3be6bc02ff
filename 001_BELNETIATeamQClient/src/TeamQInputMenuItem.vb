' Describes one key choice in an input menu: the key number and name, an action type with its
' target Guid and parameter, and optional nested objects. ActionListItem, SpeechItem, InputItem
' and InputSelectionItem are written as elements named after their classes rather than after the
' properties, and any left as Nothing are omitted. Through InputItem, a menu choice can open a
' further TeamQInputItem with its own menu items, so the two classes form a recursive tree.
Imports System.Xml.Serialization

Public Class TeamQInputMenuItem

    Private _guid As Guid
    ''' <summary>
    ''' Written as a Guid attribute on the TeamQInputMenuItem element.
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

    Private _keyItem As Integer
    Public Overridable Property KeyItem() As Integer
        Get
            Return Me._keyItem
        End Get
        Set(value As Integer)
            Me._keyItem = value
        End Set
    End Property

    Private _keyName As String
    Public Overridable Property KeyName() As String
        Get
            Return Me._keyName
        End Get
        Set(value As String)
            Me._keyName = value
        End Set
    End Property

    Private _actionType As TeamQActionTypes
    Public Overridable Property ActionType() As TeamQActionTypes
        Get
            Return Me._actionType
        End Get
        Set(value As TeamQActionTypes)
            Me._actionType = value
        End Set
    End Property

    ''' <summary>
    ''' Unlike GUID, ActionGuid has no attribute mapping, so it is written as an ActionGuid child
    ''' element.
    ''' </summary>
    Private _actionGuid As Guid
    Public Overridable Property ActionGuid() As Guid
        Get
            Return Me._actionGuid
        End Get
        Set(value As Guid)
            Me._actionGuid = value
        End Set
    End Property

    Private _actionParameter As String
    Public Overridable Property ActionParameter() As String
        Get
            Return Me._actionParameter
        End Get
        Set(value As String)
            Me._actionParameter = value
        End Set
    End Property

    ''' <summary>
    ''' Each nested object below is optional and independent of ActionType as far as this class
    ''' goes; nothing here checks that the one matching the action type is set.
    ''' </summary>
    Private _actionListItem As TeamQActionList
    <XmlElement("TeamQActionList")> _
    Public Overridable Property ActionListItem() As TeamQActionList
        Get
            Return Me._actionListItem
        End Get
        Set(value As TeamQActionList)
            Me._actionListItem = value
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

    ''' <summary>
    ''' Holds a whole nested input step; the element is named TeamQInputItem, the same name the
    ''' class gets at the top level.
    ''' </summary>
    Private _inputItem As TeamQInputItem
    <XmlElement("TeamQInputItem")> _
    Public Overridable Property InputItem() As TeamQInputItem
        Get
            Return Me._inputItem
        End Get
        Set(value As TeamQInputItem)
            Me._inputItem = value
        End Set
    End Property

    Private _selectionItem As TeamQInputSelectionItem
    <XmlElement("TeamQInputSelectionItem")> _
    Public Overridable Property InputSelectionItem() As TeamQInputSelectionItem
        Get
            Return Me._selectionItem
        End Get
        Set(value As TeamQInputSelectionItem)
            Me._selectionItem = value
        End Set
    End Property

    ''' <summary>
    ''' The XmlSerializer needs this constructor to create menu items before it sets their
    ''' properties.
    ''' </summary>
    Public Sub New()

    End Sub

    ''' <summary>
    ''' Fills only the six scalar fields; all four nested objects stay Nothing until they are
    ''' assigned separately.
    ''' </summary>
    Public Sub New(ByVal GUID As Guid, ByVal keyItem As Integer, ByVal keyName As String, ByVal actionType As TeamQActionTypes, ByVal actionGuid As Guid, ByVal actionParameter As String)
        Me.New()

        Me._guid = GUID
        Me._keyItem = keyItem
        Me._keyName = keyName
        Me._actionType = actionType
        Me._actionGuid = actionGuid
        Me._actionParameter = actionParameter
    End Sub

End Class
