''' <summary>
''' Declares the Integer-backed enumerations shared across the TeamQ client: action, status, mode
''' and list-position codes. Many of these enums give their primary members an XmlEnumAttribute text
''' equal to their number, then add alias members that reuse those numbers under other names. An
''' alias is the very same value, so code receiving one cannot tell which name was used, and an
''' alias carries no XML text of its own.
''' </summary>
<System.Serializable()>
Public Enum TeamQActionTypes As Integer
    ''' <summary>
    ''' XmlSerializer writes and reads the quoted text instead of the member name, so
    ''' RequestCallback appears in XML as 8. On every attributed member in this file the text equals
    ''' the member's number, so changing a number means changing its text too.
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("0")> None = 0
    <System.Xml.Serialization.XmlEnumAttribute("1")> ActionList = 1
    <System.Xml.Serialization.XmlEnumAttribute("2")> GetInput = 2
    <System.Xml.Serialization.XmlEnumAttribute("3")> QueueForTeam = 3
    <System.Xml.Serialization.XmlEnumAttribute("4")> SpeakPhrase = 4
    <System.Xml.Serialization.XmlEnumAttribute("5")> SpeakQueuePosition = 5
    <System.Xml.Serialization.XmlEnumAttribute("6")> SpeakEstimatedWait = 6
    <System.Xml.Serialization.XmlEnumAttribute("7")> LeaveMessage = 7
    <System.Xml.Serialization.XmlEnumAttribute("8")> RequestCallback = 8
    <System.Xml.Serialization.XmlEnumAttribute("9")> ExitQueue = 9
    <System.Xml.Serialization.XmlEnumAttribute("10")> OfferANI = 10
    <System.Xml.Serialization.XmlEnumAttribute("11")> SetSelection = 11
    <System.Xml.Serialization.XmlEnumAttribute("12")> Redirect = 12
    <System.Xml.Serialization.XmlEnumAttribute("13")> GoToListItem = 13
    <System.Xml.Serialization.XmlEnumAttribute("14")> SetQWait0WaitDigits = 14    ' queue list item 15 of the queue editor
    <System.Xml.Serialization.XmlEnumAttribute("15")> SetQueueHoldActionList = 15  ' queue list item 16 of the queue editor
    ' Names the queue editor (002 ManageQueuesForm) uses for the values above
    Null = None
    Disabled = None
    ActionNotSet = None
    Unknown = None
    PlayInstructions = None
    Menu = ActionList
    QueueMenu = ActionList
    Submit = ActionList
    CollectInput = ActionList
    StaffList = ActionList
    MusicList = ActionList
    Input = GetInput
    InputCallbackNumberIfNone = GetInput
    ''' <summary>
    ''' Input2 and InputCallbackNumber resolve to OfferANI (10), not GetInput (2), while
    ''' InputCallbackNumberIfNone resolves to GetInput.
    ''' </summary>
    Input2 = OfferANI
    InputCallbackNumber = OfferANI
    InputConfirmation = OfferANI
    QueueCall = QueueForTeam
    QueueInput = QueueForTeam
    PlaySpeechItem = SpeakPhrase
    SpeechDisplayVariable = SpeakPhrase
    Phrase = SpeakPhrase
    SpeechList = SpeakPhrase
    PlayPosition = SpeakQueuePosition
    Position = SpeakQueuePosition
    PlayWaitTime = SpeakEstimatedWait
    Speak = SpeakEstimatedWait
    Message = LeaveMessage
    SpeakMessage = LeaveMessage
    Callback = RequestCallback
    SendCallbackMessage = RequestCallback
    NewCall = RequestCallback
    ''' <summary>
    ''' Bracketed because Exit is a Visual Basic keyword.
    ''' </summary>
    [Exit] = ExitQueue
    HangUp = ExitQueue
End Enum

''' <summary>
''' Values run without gaps from -1 (Unknown) to 12. The default value 0 is SignedOut, not Unknown,
''' and with no XML texts the serializer would use member names.
''' </summary>
Public Enum TeamQAgentStatus As Integer
    Unknown = -1
    SignedOut = 0
    Idle = 1
    Waiting = 2
    Connected = 3
    WrapUp = 4
    Taking = 5
    TransferAborted = 6
    Monitoring = 7
    Busy = 8
    Reconnecting = 9
    Forced = 10
    Pending = 11
    Making = 12
End Enum

Friend Enum TeamQAllowHoldValues As Integer
    No = 0
    Yes = 1
End Enum

''' <summary>
''' Three-valued, unlike the Yes/No hold and redirect enums; AllowWithPrompt is 1 and
''' TeamMailboxOnly is 2.
''' </summary>
Friend Enum TeamQAllowMessageValues As Integer
    No = 0
    Yes = 1
    Team = 2
    ' Names of the desktop
    AllowWithPrompt = Yes
    TeamMailboxOnly = Team
End Enum

Friend Enum TeamQAllowRedirectValues As Integer
    No = 0
    Yes = 1
End Enum

''' <summary>
''' None is -1, so a variable of this type that was never assigned reads as 0, Disconnected, not
''' None.
''' </summary>
Public Enum TeamQCallEndStatus As Integer
    None = -1
    Disconnected = 0
    AgentTransfer = 1
    MessageTaken = 2
    Redirected = 3
    CallBackRequested = 4
    NoAgents = 5
    Terminated = 6
    Overflowed = 7
End Enum

''' <summary>
''' None (0) and Disabled (1) are distinct values here.
''' </summary>
Public Enum TeamQCallRecordingModes As Integer
    <System.Xml.Serialization.XmlEnumAttribute("0")> None = 0
    <System.Xml.Serialization.XmlEnumAttribute("1")> Disabled = 1
    <System.Xml.Serialization.XmlEnumAttribute("2")> OnDemand = 2
    <System.Xml.Serialization.XmlEnumAttribute("3")> Provisional = 3
    <System.Xml.Serialization.XmlEnumAttribute("4")> Active = 4
    <System.Xml.Serialization.XmlEnumAttribute("5")> [External] = 5
    Team = None    ' a membership that follows its team's DefaultCallRecMode
    ''' <summary>
    ''' Phone shares 2 with OnDemand and DialOnlyRecordCall.
    ''' </summary>
    Phone = OnDemand
    ' Names of the desktop
    Envision = [External]
    DialOnlyRecordLine = Active
    DialOnlyRecordCall = OnDemand
    DialAndChoose = Provisional
End Enum

Public Enum TeamQCallRecordingSessionStatus As Integer
    <System.Xml.Serialization.XmlEnumAttribute("0")> None = 0
    <System.Xml.Serialization.XmlEnumAttribute("1")> InProcess = 1
    <System.Xml.Serialization.XmlEnumAttribute("2")> MixPending = 2
    <System.Xml.Serialization.XmlEnumAttribute("3")> Complete = 3
    <System.Xml.Serialization.XmlEnumAttribute("4")> MixError = 4
    Completed = Complete    ' name of the desktop
End Enum

Public Enum TeamQCallRecordingStatus As Integer
    <System.Xml.Serialization.XmlEnumAttribute("0")> None = 0
    <System.Xml.Serialization.XmlEnumAttribute("1")> Started = 1
    <System.Xml.Serialization.XmlEnumAttribute("2")> Stopped = 2
    ''' <summary>
    ''' The pending states take 3, 4, 6, 7 and 8, with Paused at 5 between them, so settled and
    ''' pending statuses do not form separate numeric ranges.
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("3")> StartPending = 3
    <System.Xml.Serialization.XmlEnumAttribute("4")> StopPending = 4
    <System.Xml.Serialization.XmlEnumAttribute("5")> Paused = 5
    <System.Xml.Serialization.XmlEnumAttribute("6")> PausePending = 6
    <System.Xml.Serialization.XmlEnumAttribute("7")> ResumePending = 7
    <System.Xml.Serialization.XmlEnumAttribute("8")> ErasePending = 8
    ' Names the desktop (002) uses for the values above
    Recording = Started
    CaptureStarted = Started
    CaptureStopped = Stopped
    PausedE = Paused
    Recording_Requested = StartPending
    Recording_Pause_Requested = PausePending
    Recording_Resume_Requested = ResumePending
    Recording_Remove_Requested = ErasePending
End Enum

''' <summary>
''' As with the end status, an unassigned variable is 0, Waiting, rather than None (-1).
''' </summary>
Public Enum TeamQCallStatus As Integer
    None = -1
    Waiting = 0
    AgentReady = 1
    Timeout = 2
    Route = 3
    Message = 4
    Connected = 5
    OnHold = 6
    NoAgents = 7
    AgentWrapUp = 8
End Enum

''' <summary>
''' Unassigned is -1, so the default 0 is Incoming; CallType_Dma is also -1.
''' </summary>
Public Enum TeamQCallType As Integer
    Unassigned = -1
    Incoming = 0
    Outgoing = 1
    Callback = 2
    ' Names of the desktop
    IncomingCall = Incoming
    Voice = Incoming
    OutgoingCall = Outgoing
    Outbound = Outgoing
    CallbackTicket = Callback
    ''' <summary>
    ''' Developer and email both share Callback's value 2.
    ''' </summary>
    Developer = Callback
    email = Callback
    CallType_Dma = Unassigned
End Enum

Public Enum TeamQCallbackNumberEnabledModes As Integer
    <System.Xml.Serialization.XmlEnumAttribute("0")> No = 0
    <System.Xml.Serialization.XmlEnumAttribute("1")> Yes = 1
    <System.Xml.Serialization.XmlEnumAttribute("2")> IfNoANI = 2
    ' Names of the queue editor
    AlwaysEnabled = Yes
    UserEnabled = IfNoANI
End Enum

Friend Enum TeamQDatabaseUserType As Integer
    Agent = 0
    Supervisor = 1
    Administrator = 2
End Enum

<System.Serializable()>
Public Enum TeamQInputModes As Integer
    <System.Xml.Serialization.XmlEnumAttribute("0")> VariableLength = 0
    <System.Xml.Serialization.XmlEnumAttribute("1")> FixedLength = 1
    <System.Xml.Serialization.XmlEnumAttribute("2")> MaximumLength = 2
    <System.Xml.Serialization.XmlEnumAttribute("3")> Selection = 3
    ' Names of the queue editor
    Dtmf = VariableLength
    Variable = VariableLength
    SelectFromMenu = Selection
End Enum

<System.Serializable()>
Public Enum TeamQInputTypes As Integer
    <System.Xml.Serialization.XmlEnumAttribute("0")> Unknown = 0
    <System.Xml.Serialization.XmlEnumAttribute("1")> QueueMenu = 1
    <System.Xml.Serialization.XmlEnumAttribute("2")> CallbackNumber = 2
    <System.Xml.Serialization.XmlEnumAttribute("3")> Identification = 3
    <System.Xml.Serialization.XmlEnumAttribute("4")> Selection = 4
    ''' <summary>
    ''' The ten members User0 to User9 take 5 to 14, so UserN equals N + 5; for example, User3 is 8.
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("5")> User0 = 5
    <System.Xml.Serialization.XmlEnumAttribute("6")> User1 = 6
    <System.Xml.Serialization.XmlEnumAttribute("7")> User2 = 7
    <System.Xml.Serialization.XmlEnumAttribute("8")> User3 = 8
    <System.Xml.Serialization.XmlEnumAttribute("9")> User4 = 9
    <System.Xml.Serialization.XmlEnumAttribute("10")> User5 = 10
    <System.Xml.Serialization.XmlEnumAttribute("11")> User6 = 11
    <System.Xml.Serialization.XmlEnumAttribute("12")> User7 = 12
    <System.Xml.Serialization.XmlEnumAttribute("13")> User8 = 13
    <System.Xml.Serialization.XmlEnumAttribute("14")> User9 = 14
    <System.Xml.Serialization.XmlEnumAttribute("15")> OfferANI = 15
    ' Names of the queue editor
    Prompt = Unknown
    Menu = QueueMenu
    Normal = QueueMenu
    MenuSelection = Selection
End Enum

<System.Serializable()>
Public Enum TeamQMusicListFillModes As Integer
    <System.Xml.Serialization.XmlEnumAttribute("0")> None = 0
    <System.Xml.Serialization.XmlEnumAttribute("1")> PlayNext = 1
    <System.Xml.Serialization.XmlEnumAttribute("2")> Repeat = 2
End Enum

<System.Serializable()>
Public Enum TeamQMusicListPlayModes As Integer
    <System.Xml.Serialization.XmlEnumAttribute("0")> Restart = 0
    <System.Xml.Serialization.XmlEnumAttribute("1")> Rotate = 1
    <System.Xml.Serialization.XmlEnumAttribute("2")> Random = 2
    ''' <summary>
    ''' No member has value 3. Each resume-play mode is its base mode plus 4: RotateResumePlay 5 =
    ''' Rotate 1 + 4, RandomResumePlay 6 = Random 2 + 4.
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("4")> RestartResumePlay = 4
    <System.Xml.Serialization.XmlEnumAttribute("5")> RotateResumePlay = 5
    <System.Xml.Serialization.XmlEnumAttribute("6")> RandomResumePlay = 6
    ' Names of the queue editor
    ResumeRestart = RestartResumePlay
    ResumeRotate = RotateResumePlay
    ResumeRandom = RandomResumePlay
End Enum

<System.Serializable()>
Public Enum TeamQOverflowModes As Integer
    <System.Xml.Serialization.XmlEnumAttribute("0")> None = 0
    <System.Xml.Serialization.XmlEnumAttribute("1")> NoAgentsAvailable = 1
    <System.Xml.Serialization.XmlEnumAttribute("2")> CallsQueued = 2
    ''' <summary>
    ''' The combined modes are sums of NoAgentsAvailable 1, CallsQueued 2 and WaitTime 4:
    ''' NoAgentsWaitTime 5 = 1 + 4 and NoAgentsCallsQueuedWaitTime 7 = 1 + 2 + 4. Each of 0 to 7
    ''' therefore has one primary member, although the enum carries no Flags attribute.
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("3")> NoAgentsCallsQueued = 3
    <System.Xml.Serialization.XmlEnumAttribute("4")> WaitTime = 4
    <System.Xml.Serialization.XmlEnumAttribute("5")> NoAgentsWaitTime = 5
    <System.Xml.Serialization.XmlEnumAttribute("6")> CallsQueuedWaitTime = 6
    <System.Xml.Serialization.XmlEnumAttribute("7")> NoAgentsCallsQueuedWaitTime = 7
    ' Names of the queue editor
    NoAgents = NoAgentsAvailable
    CallsWaiting = CallsQueued
    NoAgents_CallsWaiting = NoAgentsCallsQueued
    WaitTime_NoAgents = NoAgentsWaitTime
    WaitTime_CallsWaiting = CallsQueuedWaitTime
    WaitTime_NoAgents_CallsWaiting = NoAgentsCallsQueuedWaitTime
End Enum
''' <summary>
''' List item numbers (positions) inside the queue editor's action lists: 0 and 1 are the
''' queue list's greeting and notice, 18 its holding-menu item; a menu list speaks the position (0)
''' and the wait time (1) before its menu input (2).
''' </summary>
Public Enum TeamQActionListItemTypes As Integer
    ''' <summary>
    ''' Greeting and SpeakPositionActionListItem are both 0, and Notice and
    ''' SpeakWaitTimeActionListItem are both 1. Which name applies depends on the list being
    ''' indexed, not on the value.
    ''' </summary>
    Greeting = 0
    Notice = 1
    SpeakPositionActionListItem = 0
    SpeakWaitTimeActionListItem = 1
    HoldingMenuInputItem = 2
    QueueHoldingMenuActionListItem = 18
End Enum

''' <summary>
''' List item numbers of the queue editor's menus: the initial menu's item in the queue list (17,
''' between items 16 and 18), the items of the initial and holding menu lists (as in
''' TeamQActionListItemTypes) and the keys of the holding menu's options (callback 3, exit 10 = "*").
''' </summary>
Public Enum TeamQListItems As Integer
    QueueInitialMenu = 17
    QueueInitialMenuSpeakPosition = 0
    QueueInitialMenuSpeakWaitTime = 1
    QueueInitialMenuInput = 2
    QueueHoldingSpeakPosition = 0
    QueueHoldingSpeakWaitTime = 1
    QueueHoldingMenu = 2
    ''' <summary>
    ''' These are option keys rather than item positions, held in the same enum as the 0 to 2
    ''' positions above.
    ''' </summary>
    QueueHoldingOptionCallback = 3
    QueueHoldingOptionExit = 10
End Enum

''' <summary>
''' Matches TeamQActionTypes by name and number from ActionList 1 to GoToListItem 13. Here 0 is
''' CallStart instead of None, CallEnd 99 has no action counterpart, and action types 14 and 15 have
''' no member.
''' </summary>
Public Enum TeamQQueueLogActionTypes As Integer
    CallStart = 0
    ActionList = 1
    GetInput = 2
    QueueForTeam = 3
    SpeakPhrase = 4
    SpeakQueuePosition = 5
    SpeakEstimatedWait = 6
    LeaveMessage = 7
    RequestCallback = 8
    ExitQueue = 9
    OfferANI = 10
    SetSelection = 11
    Redirect = 12
    GoToListItem = 13
    CallEnd = 99
End Enum

<System.Serializable()>
Public Enum TeamQTransferTypes As Integer
    <System.Xml.Serialization.XmlEnumAttribute("0")> Blind = 0
    <System.Xml.Serialization.XmlEnumAttribute("1")> Monitored = 1
    <System.Xml.Serialization.XmlEnumAttribute("2")> Supervised = 2
    <System.Xml.Serialization.XmlEnumAttribute("3")> Join = 3
    ' Names of the desktop
    MonitoredCall = Join
    MonitoredTransfer = Monitored
    SupervisedTransfer = Supervised
End Enum

''' <summary>
''' The trace levels the desktop's settings offer (its ClientTraceLevel setting).
''' </summary>
Public Enum TraceLevel As Integer
    ''' <summary>
    ''' These are consecutive levels 0 to 4, whereas TeamQSystemSettings.TraceEnabled is documented
    ''' as a bit field. The two scales differ: 3 here is TraceDebug, but read as TraceEnabled bits
    ''' it would be Framework plus RemoteServer.
    ''' </summary>
    TraceNone = 0
    TraceError = 1
    TraceEvent = 2
    TraceDebug = 3
    TraceVerbose = 4
End Enum
