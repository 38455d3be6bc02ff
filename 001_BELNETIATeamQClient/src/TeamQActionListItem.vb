' Holds one entry of an action list: its own identifier, an integer position, an action type, the
' identifier of the action to run and a string parameter for it. It can also hold up to three
' nested objects: a whole TeamQActionList, a speech item and an input item, each written as its
' own XML child element. Because a nested TeamQActionList holds further items, the XML can nest to
' any depth. Nothing in this class checks which nested object matches ActionType; all three can be
' set at once or left empty.
Imports System.Xml.Serialization
Public Class TeamQActionListItem

#Region " Private/Persister Var "

    Private _guid As System.Guid
    Private _listItem As Integer
    Private _actionType As TeamQActionTypes
    Private _actionGuid As Guid
    Private _actionParameter As String
    Private _actionListItem As TeamQActionList
    Private _speechItem As TeamQSpeechItem
    Private _inputItem As TeamQInputItem

#End Region
#Region "  Abstract Public Properties  "

    <XmlAttribute("Guid")> _
    Public Overridable Property GUID() As Guid
        Get
            Return Me._guid
        End Get
        Set(ByVal value As Guid)
            Me._guid = value
        End Set
    End Property

    ''' <summary>
    ''' A plain integer; nothing in this class or in TeamQActionList sorts or renumbers items by it.
    ''' </summary>
    Public Overridable Property ListItem() As Integer
        Get
            Return Me._listItem
        End Get
        Set(ByVal value As Integer)
            Me._listItem = value
        End Set
    End Property

    Public Overridable Property ActionType() As TeamQActionTypes
        Get
            Return Me._actionType
        End Get
        Set(ByVal value As TeamQActionTypes)
            Me._actionType = value
        End Set
    End Property

    Public Overridable Property ActionGuid() As Guid
        Get
            Return Me._actionGuid
        End Get
        Set(ByVal value As Guid)
            Me._actionGuid = value
        End Set
    End Property

    Public Overridable Property ActionParameter() As String
        Get
            Return Me._actionParameter
        End Get
        Set(ByVal value As String)
            Me._actionParameter = value
        End Set
    End Property

    ''' <summary>
    ''' This is the point where the XML recurses: the nested list holds its own
    ''' TeamQActionListItems.
    ''' </summary>
    <XmlElement("TeamQActionList")> _
    Public Overridable Property ActionListItem() As TeamQActionList
        Get
            Return Me._actionListItem
        End Get
        Set(ByVal value As TeamQActionList)
            Me._actionListItem = value
        End Set
    End Property

    <XmlElement("TeamQSpeechItem")> _
    Public Overridable Property SpeechItem() As TeamQSpeechItem
        Get
            Return Me._speechItem
        End Get
        Set(ByVal value As TeamQSpeechItem)
            Me._speechItem = value
        End Set
    End Property

    <XmlElement("TeamQInputItem")> _
    Public Overridable Property InputItem() As TeamQInputItem
        Get
            Return Me._inputItem
        End Get
        Set(ByVal value As TeamQInputItem)
            Me._inputItem = value
        End Set
    End Property

#End Region
#Region " Constructors "

    Public Sub New()

    End Sub

    ''' <summary>
    ''' Sets only the scalar fields; SpeechItem, InputItem and ActionListItem stay Nothing until
    ''' assigned.
    ''' </summary>
    Public Sub New(ByVal GUID As System.Guid, ByVal listItem As Integer, ByVal actionType As TeamQActionTypes, ByVal actionGuid As Guid, ByVal actionParameter As String)
        Me.New()
        Me._guid = GUID
        Me._listItem = listItem
        Me._actionType = actionType
        Me._actionGuid = actionGuid
        Me._actionParameter = actionParameter
    End Sub

#End Region
End Class
