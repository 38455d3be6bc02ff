Imports System.Xml.Serialization


''' <summary>
''' base team configuration class (no database specific functionality)
''' </summary>
Public Class TeamQTeamSettings

    ' module specific constants
    Const MODULE_NAME As String = "TeamQTeamSettings"


    ' member properties

    Private m_guid As Guid
    ''' <summary>
    ''' Saved XML stores the GUID under the attribute name "Guid". Renaming it leaves existing files
    ''' loading without their GUID.
    ''' </summary>
    <XmlAttribute("Guid")>
    Public Overridable Property GUID() As Guid
        Get
            Return Me.m_guid
        End Get
        Set(value As Guid)
            Me.m_guid = value
        End Set
    End Property

    ''' <summary>
    ''' Only the public property names reach the XML. These private m_ fields can be renamed without
    ''' affecting saved files.
    ''' </summary>
    Private m_id As String
    Public Overridable Property TeamID() As String
        Get
            Return Me.m_id
        End Get
        Set(ByVal value As String)
            Me.m_id = value
        End Set
    End Property

    Private m_name As String
    Public Overridable Property TeamName() As String
        Get
            Return Me.m_name
        End Get
        Set(ByVal value As String)
            Me.m_name = value
        End Set
    End Property

    Private m_mailbox As String
    ''' <summary>
    ''' Written as a TeamMailbox element and stored as given. When Nothing, it is left out of the
    ''' XML and loads back as Nothing.
    ''' </summary>
    Public Overridable Property TeamMailbox() As String
        Get
            Return Me.m_mailbox
        End Get
        Set(ByVal value As String)
            Me.m_mailbox = value
        End Set
    End Property


    ''' <summary>
    ''' create an empty instance of the team settings class
    ''' </summary>
    Public Sub New()

    End Sub

    ''' <summary>
    ''' populate an empty instance of the team settings class
    ''' </summary>
    ''' <param name="TeamGuid">team guid</param>
    ''' <param name="TeamID">team id</param>
    ''' <param name="TeamName">team name</param>
    ''' <param name="TeamMailbox">team mailbox</param>
    Public Sub New(ByVal TeamGuid As Guid, ByVal TeamID As String, ByVal TeamName As String, ByVal TeamMailbox As String)

        ' set module variables from incoming parameters
        Me.m_guid = TeamGuid
        ' This constructor does not chain to New(), which is empty. Values are stored as given,
        ' with no check for Nothing or empty strings.
        Me.m_id = TeamID
        Me.m_name = TeamName
        Me.m_mailbox = TeamMailbox

    End Sub

End Class
