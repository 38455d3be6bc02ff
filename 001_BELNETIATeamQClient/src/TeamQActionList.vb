' Holds one action list: an identifier, a level, a name, a description and a list of
' TeamQActionListItem entries, mapped to XML through XmlSerializer attributes. GUID and Level are
' written as attributes of the list element, and Items as a TeamQActionListItems element with one
' TeamQActionListItem child per entry. An item can itself carry a nested TeamQActionList, so lists
' can be nested inside each other.
Imports System.Xml.Serialization
Public Class TeamQActionList

#Region " Private/Persister Var "

    Private _guid As System.Guid
    Private _level As Integer
    Private _name As String
    Private _description As String
    Private _items As List(Of TeamQActionListItem)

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
    ''' Neither constructor assigns _level and the property has no setter, so it reports 0 unless a
    ''' derived class overrides it.
    ''' </summary>
    <XmlAttribute("Level")> _
    Public ReadOnly Overridable Property Level() As Integer
        Get
            Return Me._level
        End Get
    End Property

    Public Overridable Property Name() As String
        Get
            Return Me._name
        End Get
        Set(ByVal value As String)
            Me._name = value
        End Set
    End Property

    Public Overridable Property Description() As String
        Get
            Return Me._description
        End Get
        Set(ByVal value As String)
            Me._description = value
        End Set
    End Property

    <XmlArray("TeamQActionListItems"), XmlArrayItem("TeamQActionListItem")> _
    Public Overridable Property Items() As List(Of TeamQActionListItem)
        Get
            Return Me._items
        End Get
        Set(ByVal value As List(Of TeamQActionListItem))
            Me._items = value
        End Set
    End Property

#End Region
#Region " Constructors "

    ''' <summary>
    ''' Leaves Items as Nothing; code using this form must assign Items before adding entries to it.
    ''' </summary>
    Public Sub New()

    End Sub

    Public Sub New(ByVal GUID As System.Guid, ByVal name As String, ByVal description As String)
        Me.New()
        Me._guid = GUID
        Me._name = name
        Me._description = description
        ' Only this constructor creates an empty Items list.
        Me._items = New List(Of TeamQActionListItem)
    End Sub

#End Region
End Class
