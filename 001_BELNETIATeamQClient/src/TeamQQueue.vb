' Holds the settings of one call queue: identity, primary and overflow teams, call priority,
' prompt interval and count, and action lists for several queue events. It also holds overflow
' thresholds, text-to-speech options, hold music and speech settings. Scalar properties become
' child elements, and GUID becomes a Guid attribute. Teams, action lists and music lists go
' through the nested container classes, so each appears as an element named after the queue
' property, holding one inner element. The Guid constructor pre-creates most containers empty; the
' parameterless one, which the serializer uses, creates none.
Imports System.Xml.Serialization
Imports System.ComponentModel


''' <summary>
''' base queue configuration class (no database specific functionality)
''' </summary>
Public Class TeamQQueue

    ' module specific constants
    Const MODULE_NAME As String = "TeamQQueue"

    ' member properties

    Private _guid As Guid
    ''' <summary>
    ''' Written as a Guid attribute on the queue's element.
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

    Private _queueID As String
    Public Overridable Property QueueID() As String
        Get
            Return Me._queueID
        End Get
        Set(value As String)
            Me._queueID = value
        End Set
    End Property

    Private _queueName As String
    Public Overridable Property QueueName() As String
        Get
            Return Me._queueName
        End Get
        Set(value As String)
            Me._queueName = value
        End Set
    End Property

    ''' <summary>
    ''' PrimaryTeam and OverflowTeam hold a TeamContainer rather than team settings directly, so the
    ''' XML nests a TeamQTeam element under a PrimaryTeam or OverflowTeam element.
    ''' </summary>
    Private _primaryTeam As TeamContainer
    Public Overridable Property PrimaryTeam() As TeamContainer
        Get
            Return Me._primaryTeam
        End Get
        Set(value As TeamContainer)
            Me._primaryTeam = value
        End Set
    End Property

    Private _callPriority As Integer
    Public Overridable Property CallPriority() As Integer
        Get
            Return Me._callPriority
        End Get
        Set(value As Integer)
            Me._callPriority = value
        End Set
    End Property

    Private _promptInterval As Integer
    Public Overridable Property PromptInterval() As Integer
        Get
            Return Me._promptInterval
        End Get
        Set(value As Integer)
            Me._promptInterval = value
        End Set
    End Property

    Private _promptCount As Integer
    Public Overridable Property PromptCount() As Integer
        Get
            Return Me._promptCount
        End Get
        Set(value As Integer)
            Me._promptCount = value
        End Set
    End Property

    ''' <summary>
    ''' Each ActionListContainer property nests one TeamQActionList element under its own property
    ''' element. An empty container writes an empty element, while Nothing omits the element.
    ''' </summary>
    Private _queueActionList As ActionListContainer
    Public Overridable Property QueueActionList() As ActionListContainer
        Get
            Return Me._queueActionList
        End Get
        Set(value As ActionListContainer)
            Me._queueActionList = value
        End Set
    End Property

    Private _noAgentsActionList As ActionListContainer
    Public Overridable Property NoAgentsActionList() As ActionListContainer
        Get
            Return Me._noAgentsActionList
        End Get
        Set(value As ActionListContainer)
            Me._noAgentsActionList = value
        End Set
    End Property

    Private _maxWaitActionList As ActionListContainer
    Public Overridable Property MaxWaitActionList() As ActionListContainer
        Get
            Return Me._maxWaitActionList
        End Get
        Set(value As ActionListContainer)
            Me._maxWaitActionList = value
        End Set
    End Property

    Private _overflowTeam As TeamContainer
    Public Overridable Property OverflowTeam() As TeamContainer
        Get
            Return Me._overflowTeam
        End Get
        Set(value As TeamContainer)
            Me._overflowTeam = value
        End Set
    End Property

    ''' <summary>
    ''' OverflowMode is written as the name of its enumeration member, next to the other overflow
    ''' values.
    ''' </summary>
    Private _overflowMode As TeamQOverflowModes
    Public Overridable Property OverflowMode() As TeamQOverflowModes
        Get
            Return Me._overflowMode
        End Get
        Set(value As TeamQOverflowModes)
            Me._overflowMode = value
        End Set
    End Property

    Private _overflowWaitSeconds As Integer
    Public Overridable Property OverflowWaitSeconds() As Integer
        Get
            Return Me._overflowWaitSeconds
        End Get
        Set(value As Integer)
            Me._overflowWaitSeconds = value
        End Set
    End Property

    Private _overflowCallsWaiting As Integer
    Public Overridable Property OverflowCallsWaiting() As Integer
        Get
            Return Me._overflowCallsWaiting
        End Get
        Set(value As Integer)
            Me._overflowCallsWaiting = value
        End Set
    End Property

    ''' <summary>
    ''' The field initializer takes effect under both constructors, since the Guid constructor
    ''' chains to the parameterless one. OverflowPriority therefore reads -1 rather than 0 until
    ''' set, and a queue deserialized from XML without this element keeps -1.
    ''' </summary>
    Private _overflowPriority As Integer = -1
    Public Overridable Property OverflowPriority() As Integer
        Get
            Return Me._overflowPriority
        End Get
        Set(value As Integer)
            Me._overflowPriority = value
        End Set
    End Property

    Private _ttsEnabled As Boolean
    Public Overridable Property TTSEnabled() As Boolean
        Get
            Return Me._ttsEnabled
        End Get
        Set(value As Boolean)
            Me._ttsEnabled = value
        End Set
    End Property

    Private _ttsLanguageID As Integer
    Public Overridable Property TTSLanguageID() As Integer
        Get
            Return Me._ttsLanguageID
        End Get
        Set(value As Integer)
            Me._ttsLanguageID = value
        End Set
    End Property

    Private _ttsChannelWait As Integer
    Public Overridable Property TTSChannelWait() As Integer
        Get
            Return Me._ttsChannelWait
        End Get
        Set(value As Integer)
            Me._ttsChannelWait = value
        End Set
    End Property

    Private _promptOnHold As Boolean
    Public Overridable Property PromptOnHold() As Boolean
        Get
            Return Me._promptOnHold
        End Get
        Set(value As Boolean)
            Me._promptOnHold = value
        End Set
    End Property

    ''' <summary>
    ''' Holds the hold-music list through a wrapper, so the XML shows HoldMusicList containing a
    ''' TeamQMusicList element.
    ''' </summary>
    Private _holdMusicList As MusicListContainer
    Public Overridable Property HoldMusicList() As MusicListContainer
        Get
            Return Me._holdMusicList
        End Get
        Set(value As MusicListContainer)
            Me._holdMusicList = value
        End Set
    End Property

    ''' <summary>
    ''' Stored directly rather than through a container and written as a TeamQSpeechSettings
    ''' element; neither constructor creates it.
    ''' </summary>
    Private _speechSettings As TeamQSpeechSettings
    <XmlElement("TeamQSpeechSettings")> _
    Public Overridable Property SpeechSettings() As TeamQSpeechSettings
        Get
            Return Me._speechSettings
        End Get
        Set(value As TeamQSpeechSettings)
            Me._speechSettings = value
        End Set
    End Property

    Private _maxCallsWaiting As Integer
    Public Overridable Property MaxCallsWaiting() As Integer
        Get
            Return Me._maxCallsWaiting
        End Get
        Set(value As Integer)
            Me._maxCallsWaiting = value
        End Set
    End Property

    ''' <summary>
    ''' Unlike the other action list containers, the Guid constructor does not create this one, so
    ''' it stays Nothing and is omitted from the XML until assigned.
    ''' </summary>
    Private _maxCallsActionList As ActionListContainer
    Public Overridable Property MaxCallsActionList() As ActionListContainer
        Get
            Return Me._maxCallsActionList
        End Get
        Set(value As ActionListContainer)
            Me._maxCallsActionList = value
        End Set
    End Property

    ''' <summary>
    ''' create an empty instance of the queue settings class
    ''' </summary>
    Public Sub New()

    End Sub

    ''' <summary>
    ''' populate an empty instance of the queue settings class
    ''' </summary>
    ''' <param name="GUID"></param>
    Public Sub New(ByVal GUID As Guid)
        ' Chaining here keeps the OverflowPriority initializer in effect for this constructor too.
        Me.New()

        Me._guid = GUID
        ' Creating empty containers lets callers set values such as PrimaryTeam.Team or
        ' HoldMusicList.MusicList without first building the wrapper. Each inner value still
        ' starts as Nothing, so these properties serialize as empty elements.
        Me._primaryTeam = New TeamContainer
        Me._overflowTeam = New TeamContainer
        Me._queueActionList = New ActionListContainer
        Me._noAgentsActionList = New ActionListContainer
        Me._maxWaitActionList = New ActionListContainer
        Me._holdMusicList = New MusicListContainer
    End Sub

    ''' <summary>
    ''' configuration class for action lists
    ''' </summary>
    Public Class ActionListContainer

        ''' <summary>
        ''' action list 
        ''' </summary>
        Private _actionList As TeamQActionList
        ''' <summary>
        ''' The element name TeamQActionList matches the one used by the action list wrappers of the
        ''' input item, so action lists have the same shape wherever they appear.
        ''' </summary>
        <XmlElement("TeamQActionList")> _
        Public Overridable Property ActionList() As TeamQActionList
            Get
                Return Me._actionList
            End Get
            Set(value As TeamQActionList)
                Me._actionList = value
            End Set
        End Property

        ''' <summary>
        ''' create an empty instance of the action list container
        ''' </summary>
        Public Sub New()

        End Sub

        ''' <summary>
        ''' populate an empty instance of the action list container
        ''' </summary>
        ''' <param name="actionList">action list</param>
        Public Sub New(ByVal actionList As TeamQActionList)
            Me.New()

            ' Stores the list as given; Nothing is accepted and gives the same empty container the
            ' Guid constructor creates.
            Me._actionList = actionList
        End Sub
    End Class

    ''' <summary>
    ''' configuration class for music lists
    ''' </summary>
    Public Class MusicListContainer

        ''' <summary>
        ''' music list
        ''' </summary>
        Private _musicList As TeamQMusicList
        ''' <summary>
        ''' Written as a TeamQMusicList element inside HoldMusicList.
        ''' </summary>
        <XmlElement("TeamQMusicList")> _
        Public Overridable Property MusicList() As TeamQMusicList
            Get
                Return Me._musicList
            End Get
            Set(value As TeamQMusicList)
                Me._musicList = value
            End Set
        End Property

        ''' <summary>
        ''' create an empty instance of the music list container
        ''' </summary>
        Public Sub New()

        End Sub

        ''' <summary>
        ''' populate an empty instance of the music list container
        ''' </summary>
        ''' <param name="musicList">music list</param>
        Public Sub New(ByVal musicList As TeamQMusicList)
            Me.New()

            ' Stores the music list as given; its own Items list is not touched here.
            Me._musicList = musicList
        End Sub


    End Class

    ''' <summary>
    ''' configuration class for primary and overflow teams
    ''' </summary>
    Public Class TeamContainer

        ''' <summary>
        ''' team 
        ''' </summary>
        Private _team As TeamQTeamSettings
        ''' <summary>
        ''' The element is named TeamQTeam, not after the TeamQTeamSettings class, so XML read or
        ''' written for a team container must use that name.
        ''' </summary>
        <XmlElement("TeamQTeam")> _
        Public Overridable Property Team() As TeamQTeamSettings
            Get
                Return Me._team
            End Get
            Set(value As TeamQTeamSettings)
                Me._team = value
            End Set
        End Property

        ''' <summary>
        ''' create an empty instance of the team container
        ''' </summary>
        Public Sub New()

        End Sub

        ''' <summary>
        ''' populate an empty instance of the team container
        ''' </summary>
        ''' <param name="team">team</param>
        Public Sub New(ByVal team As TeamQTeamSettings)
            Me.New()

            ' Stores the team as given; passing Nothing gives the same empty container the Guid
            ' constructor creates.
            Me._team = team
        End Sub

    End Class


End Class
