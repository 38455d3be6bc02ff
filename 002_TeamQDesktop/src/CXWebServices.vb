' Wraps an XML-over-SOAP interface to a telephony server. CCXAPI builds each request by cloning an
' XElement template from CXAPIFunctionDeclarations and filling in parameters. It then sends the
' request through prvCXProcessXElement, which injects session values, writes trace lines, converts
' between LINQ and DOM XML and calls CXIf.CXProcessXML. Each public method maps the
' cxif-namespaced reply onto the small data classes and enums declared here, such as node lists,
' line status snapshots and call progress values. Every caught SoapException has its error number
' and description copied into the instance's CCXError and is rethrown, except for the specific
' error numbers some methods turn into a False result. Session values come only from a logon reply
' and are emptied by a logoff, so requests sent before logon carry empty session values.
Option Strict Off
Option Explicit On
Option Infer Off

Imports System.Web.Services.Protocols
Imports System.Xml
Imports System.Xml.Serialization
Imports System.Xml.Linq
Imports System.Xml.XPath
Imports System.IO
Imports System.Collections.Generic
Imports System.Reflection
Imports <xmlns:cxif="http://www.avstgroup.com/CXIf">

Imports TeamQDesktop.CXWebReference

Module CXWebServices

#Region "Structures"

    ''' <summary>
    ''' Holds the last SOAP fault seen by a CCXAPI instance. Both fields are overwritten on each
    ''' caught SoapException and are never cleared after a later successful call, so they may
    ''' describe an earlier failure.
    ''' </summary>
    Friend Class CCXError
        ' TYPE DEFINITION
        Friend HResult As UInteger
        ''' <summary>
        ''' Text taken from the nsm:Description element of the fault detail.
        ''' </summary>
        Friend Description As String
#Region "Properties"
        Friend ReadOnly Property CXNumber() As Long
            Get
                ' Keeps the low 16 bits of HResult and subtracts &H1FF, with the arithmetic done
                ' as Long. For example, HResult &H80041311 keeps &H1311 = 4881, and 4881 minus 511
                ' gives 4370. Low words below &H1FF give negative numbers. CCXAPI compares this
                ' value with specific numbers to decide which faults to swallow.
                Return (HResult And &HFFFFUI) - &H1FF
            End Get
        End Property
#End Region

    End Class

#End Region

#Region "CX Objects"

    ''' <summary>
    ''' Name and numeric value of one feature key, filled by GetFeatureKeyInfo.
    ''' </summary>
    Friend Class CCXFeatureKeyInfo
        ' TYPE DEFINITION
        Friend Name As String
        Friend Value As Integer
    End Class

    ''' <summary>
    ''' One text-to-speech language entry, built by GetTTSLanguageList from a Language element.
    ''' </summary>
    Friend Class CCXLanguage
#Region "Properties"
        Public Property Index As Integer
        Public Property Number As Integer
        Public Property Name As String
#End Region

        Public Sub New()
        End Sub

        ''' <summary>
        ''' Index, Number and Name are copied as given. The parameterless constructor leaves them at
        ''' 0 and Nothing.
        ''' </summary>
        Public Sub New(Index As Integer, Number As Integer, Name As String)
            With Me
                .Index = Index
                .Number = Number
                .Name = Name
            End With
        End Sub
    End Class

    ''' <summary>
    ''' One line's state inside a line status snapshot. LineState and CallState are cast from the
    ''' server's integers without a range check, so a value outside the enums is kept as a bare
    ''' number. The Int64 start fields hold the server's values unchanged.
    ''' </summary>
    Friend Class CCXLineStatus
        ' TYPE DEFINITION
        Friend LineID As Integer
        Friend GlobalXSection As Integer
        Friend LineExtension As String
        Friend LineStateStart As Int64
        Friend LineState As CXLineStates
        Friend CallState As CXCallStates
        Friend CallStateStart As Int64
        Friend CallStart As Int64
        Friend Display As String
        Friend MBID As String
        Friend ProcID As Int64
    End Class

    ''' <summary>
    ''' Wraps a VB Collection keyed by the LineID text, so each LineID can be stored only once. A
    ''' second Add with the same LineID throws ArgumentException, which would abort
    ''' GetNodeLineStatus.
    ''' </summary>
    Friend Class CCXLineStatusCollection : Implements IEnumerable

        ''' <summary>
        ''' Created in the constructor; never Nothing afterwards.
        ''' </summary>
        Private mCol As Collection
        Public Function Add(ByVal LineID As Integer, ByVal GlobalXSection As Integer, ByVal LineExtension As String, ByVal LineStateStart As Int64, _
            ByVal LineState As Integer, ByVal CallState As Integer, ByVal CallStateStart As Int64, ByVal CallStart As Int64, ByVal Display As String,
            ByVal MBID As String, ByVal ProcID As Int64) As CCXLineStatus
            'create a new object
            Dim objNewMember As New CCXLineStatus

            'set the properties passed into the method
            With objNewMember
                .LineID = LineID
                .GlobalXSection = GlobalXSection
                .LineExtension = LineExtension
                .LineStateStart = LineStateStart
                .LineState = CType(LineState, CXLineStates)
                .CallState = CType(CallState, CXCallStates)
                .CallStateStart = CallStateStart
                .CallStart = CallStart
                .Display = Display
                .MBID = MBID
                .ProcID = ProcID
            End With
            ' The key is the string form of LineID. An Integer passed to Item or Remove is read as
            ' a 1-based position instead, so Item(5) is the fifth line added while Item("5") is
            ' the line whose LineID is 5.
            mCol.Add(objNewMember, LineID.ToString())

            'return the object created
            Return objNewMember

        End Function

        ''' <summary>
        ''' Returns the element for a LineID string or a 1-based position. A key that is not present
        ''' throws, so use Exists first when unsure.
        ''' </summary>
        Default Public ReadOnly Property Item(ByVal objIndexKey As Object) As CCXLineStatus
            Get
                Return CType(mCol(objIndexKey), CCXLineStatus)
            End Get
        End Property

        Public ReadOnly Property Count() As Integer
            Get
                Return mCol.Count
            End Get
        End Property

        ''' <summary>
        ''' Probes by performing the lookup and treats any exception as absent. A String is a LineID
        ''' and a number is a 1-based position, so Exists(0) is False, and Exists(1) is True
        ''' whenever the collection holds at least one line.
        ''' </summary>
        Public Function Exists(ByVal objIndexKey As Object) As Boolean
            Try
                Dim Res = mCol.Item(objIndexKey)
                Return True
            Catch ex As Exception
                Return False
            End Try
        End Function

        ''' <summary>
        ''' Enumerates in insertion order, which follows the order of LineStatus elements in the
        ''' reply.
        ''' </summary>
        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return mCol.GetEnumerator()
        End Function

        ''' <summary>
        ''' Removes by key or 1-based position. A key that is not present makes the underlying
        ''' Collection throw.
        ''' </summary>
        Public Sub Remove(ByRef objIndexKey As Object)

            mCol.Remove(objIndexKey)

        End Sub

        Public Sub New()
            mCol = New Collection()
        End Sub

    End Class

    ''' <summary>
    ''' Site name, serial number and server version from the CXMGMTDATA element. Any element absent
    ''' from the reply leaves its property Nothing.
    ''' </summary>
    Friend Class CCXManagementData
#Region "Properties"
        Public Property SiteName As String
        Public Property SerialNumber As String
        Public Property ServerVersion As String
#End Region

    End Class

    ''' <summary>
    ''' Result of one GetNodeLineStatus call: node identity, snapshot time, speech allocation count
    ''' and the lines keyed by LineID. The constructor creates the empty line collection, so callers
    ''' can enumerate it even when the reply lists no lines.
    ''' </summary>
    Friend Class CCXNodeLineStatus
        ' TYPE DEFINITION
        Friend NodeID As Integer
        ''' <summary>
        ''' Server timestamp of this snapshot. Passing it back as LastSnapShotTime adds a
        ''' SnapShotTime element to the next GetNodeLineStatus request.
        ''' </summary>
        Friend SnapShotTime As Int64
        ''' <summary>
        ''' Holds a boxed Integer set by GetNodeLineStatus. Because the field is Object, callers
        ''' must convert it back before doing arithmetic.
        ''' </summary>
        Friend CurrentSpeechAllocations As Object   ' Description = Number of Speech Ports Available
        Friend LineStatus As CCXLineStatusCollection
        Sub New()
            LineStatus = New CCXLineStatusCollection
        End Sub
    End Class

    ''' <summary>
    ''' One server node from GetNodeList. Role is the raw Short from the reply, tested against
    ''' CXNodeRoleBitFlags with And. IsLocal is True for any non-zero IsLocal value.
    ''' </summary>
    Friend Class CCXNode
        ' TYPE DEFINITION
        Friend NodeID As Integer
        Friend Name As String
        Friend NetAddr As String
        Friend Role As Short
        Friend IsLocal As Boolean
    End Class


    ''' <summary>
    ''' Same Collection-based wrapper as CCXLineStatusCollection, keyed by the NodeID text. A
    ''' duplicate NodeID within one reply throws ArgumentException from Add and aborts GetNodeList.
    ''' </summary>
    Friend Class CCXNodeList : Implements IEnumerable

        Private mCol As Collection

        Public Function Add(ByVal NodeID As Integer, ByVal Name As String, ByVal NetAddr As String, ByVal Role As Short, ByVal IsLocal As Boolean) As CCXNode
            'create a new object
            Dim objNewMember As New CCXNode

            'set the properties passed into the method
            With objNewMember
                    .NodeID = NodeID
                    .Name = Name
                    .NetAddr = NetAddr
                    .Role = Role
                    .IsLocal = IsLocal
                End With
                ' Keyed by NodeID text, so Item("3") finds node 3 while Item(3) is the third node
                ' added.
                mCol.Add(objNewMember, NodeID.ToString())

                'return the object created
                Return objNewMember

            End Function

            ''' <summary>
            ''' A String looks up a NodeID; a number is a 1-based position. A key that is not
            ''' present throws.
            ''' </summary>
            Default Public ReadOnly Property Item(ByVal objIndexKey As Object) As CCXNode
                Get
                    Return CType(mCol(objIndexKey), CCXNode)
                End Get
            End Property

            Public ReadOnly Property Count() As Integer
                Get
                    Return mCol.Count
                End Get
            End Property

            Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
                Return mCol.GetEnumerator()
            End Function

            Public Sub Remove(ByRef objIndexKey As Object)

                mCol.Remove(objIndexKey)

            End Sub

            Public Sub New()
                mCol = New Collection()
            End Sub

    End Class
    ''' <summary>
    ''' Members take consecutive values from 0, matching the numbers in their comments, so the
    ''' server's numeric LineState maps onto them by a plain cast. Inserting or reordering a member
    ''' would shift every later value.
    ''' </summary>
    Friend Enum CXLineStates
        Unknown         ' 0 Unknown state
        Down            ' 1 Line Down (can not be used)
        Starting        ' 2 Line is being initialized
        Closed          ' 3 Closed but can place calls (close on call end)
        Open            ' 4 Can place and receive calls
        OutOfService    ' 5 Permanent Out of Service
        Unavailable     ' 6 Unavailable, temp condition (ck, rbs, etc)
        Disabled        ' 7 Line has been disabled for make busy
        NoLicense       ' 8 No License for a line for HT, new in 2.1
    End Enum
    ''' <summary>
    ''' Numbered from 0 in declaration order so CCXLineStatusCollection.Add can cast the server's
    ''' CallState integer directly; keep the order when adding members.
    ''' </summary>
    Friend Enum CXCallStates

        Unknown     ' 0
        OnHook      ' 1
        Incoming    ' 2
        Answering   ' 3
        CallOut     ' 4
        Dropping    ' 5
        Testing     ' 6
        CPTrain     ' 7 - Call progress or Ring train detected
        SetDisplay  ' 8 - Used ot set Display using string passed in

    End Enum


    ''' <summary>
    ''' Only two role bits are defined. A role is checked with (Role And flag) &lt;&gt; 0, so role 3
    ''' has both bits set, role 4 matches only RoleCallServer, and role 0 matches neither.
    ''' </summary>
    <Flags()>
    Friend Enum CXNodeRoleBitFlags As Short
        ' BITS Used for Checking Roles
        RoleSystemServer = &H1S
        RoleCallServer = &H4S

        ' Node Roles
        ' RoleSystemOnly          0 configured but unassigned (no bits set)
        ' RoleSystemServer        1 System Server (switch network monitor)
        ' RoleSystemRouting       2 ** reserved ** (future system to system routing)
        ' RoleSystemAndCall       3 System and Call roles (typically a system server connecting to a call server
        ' RoleCallServer          4 Call Server 
        ' RoleCallAndRouting      6 ** reserved ** call and routing roles (future, call server connecting to a routing servers)
    End Enum

    ''' <summary>
    ''' The numbering matches the role strings "1" and "2" that prvGetTeamQRoleEnumValue maps; None
    ''' is also the result for any other text.
    ''' </summary>
    Friend Enum CXTeamQRoles As Integer
        None = 0
        Supervisor = 1
        Agent = 2
    End Enum
#End Region

#Region "CX.DLL Types"

    ''' <summary>
    ''' Values run from 1 (Blind) to 6 (Default) and are sent as integers in the TransferType
    ''' element, so renumbering changes what the server receives.
    ''' </summary>
    <Serializable()>
    Friend Enum CXTransferTypes As Integer
        Blind = 1
        Confirmed
        Monitored
        Supervised
        Join
        [Default]
    End Enum
    ''' <summary>
    ''' Sent as the integers 1 to 3 in the TransferAction element of a transfer end request.
    ''' </summary>
    <Serializable()>
    Friend Enum CXEndTransferActions As Integer
        Abort = 1
        Complete
        Reject
    End Enum

    ''' <summary>
    ''' Only the member names UCConnect and Temp reach the server, as text written by
    ''' CXLMObjectClose. The numbers stay local, and None sends no recording type at all.
    ''' </summary>
    Friend Enum RecordingType As Integer
        None = 0
        Temp = 10
        UCConnect = 103
    End Enum

    ''' <summary>
    ''' Filled from the LineAttachProperties element of a line attach reply. Each value stays
    ''' Nothing when that element is absent or has no children.
    ''' </summary>
    <Serializable()>
    Friend Class LineAttachProperties
#Region "Properties"
        Property CXNodeID As Nullable(Of Integer) = Nothing
        Property LineID As Nullable(Of UInteger) = Nothing
        Property SwitchSectionID As Nullable(Of Integer) = Nothing
#End Region

    End Class

    <Serializable()>
    Friend Class LineManagerTypes
        ''' <summary>
        ''' Attach and transfer replies cast an integer CallProgress onto this enum, which starts at
        ''' 0 for Ring. A CallProgress element absent from the reply converts to 0 and therefore
        ''' reads as Ring, not Unknown.
        ''' </summary>
        Enum CallProgress
            Ring
            Busy
            Reorder
            Dialtone
            Deadline
            Connected
            SIT
            Unknown

        End Enum
        ''' <summary>
        ''' Produced by CXLMLineUnjoin from the EventType text. None covers any text that matches no
        ''' other member.
        ''' </summary>
        Enum JoinEventType
            None
            Unjoin
            UnjoinDigitCommand
            UnjoinSpeechCommand
        End Enum
        ''' <summary>
        ''' CXLMLineJoinWait returns Joined only when the JoinStatus text equals Joined, ignoring
        ''' case, and NotJoined for anything else.
        ''' </summary>
        Enum JoinStatus
            NotJoined
            Joined
        End Enum
    End Class

#End Region

#Region "CX API"

    ''' <summary>
    ''' Client for the server's XML interface. One instance holds the CXIf proxy, the last fault,
    ''' the current line's attach properties and, through static locals in prvCXProcessXElement, its
    ''' own session values. Each public method follows the same pattern: clone a template, fill it,
    ''' send it, then map the reply or record the fault.
    ''' </summary>
    Friend Class CCXAPI : Implements IDisposable

        Private m_CXIF As CXIf
        Private m_CXError As CCXError
        Private m_LoggedOn As Boolean
        ''' <summary>
        ''' Receives every trace line through prvWriteTraceMessage. When it is Nothing, no trace
        ''' output is produced at all.
        ''' </summary>
        Private m_TraceMethod As TraceDelegate = Nothing
        ''' <summary>
        ''' When True, full request and reply XML is traced with passwords, join keys and file data
        ''' masked. When False, only the request name is traced.
        ''' </summary>
        Private m_TraceTransactions As Boolean = False
        ''' <summary>
        ''' Read only by the two logon methods, so it must be set before logging on for the
        ''' MessageLoggingEnabled element to be sent.
        ''' </summary>
        Private m_MessageLoggingEnabled As Boolean = False
        ''' <summary>
        ''' Replaced on each successful CXLMLineAttach and set to Nothing at the start of
        ''' CXLMLineDetach.
        ''' </summary>
        Private m_LineAttachProperties As CXWebServices.LineAttachProperties = Nothing
        Private disposedValue As Boolean = False

        ''' <summary>
        ''' Sink for trace text. Every message it receives already carries the CCXAPI: prefix.
        ''' </summary>
        Friend Delegate Sub TraceDelegate(ByVal TraceMessage As String)

#Region "Properties"
        Friend Property TraceMethod() As TraceDelegate
            Get
                Return m_TraceMethod
            End Get
            Set(ByVal value As TraceDelegate)
                m_TraceMethod = value
            End Set
        End Property

        Friend Property TraceTransactions() As Boolean
            Get
                Return m_TraceTransactions
            End Get
            Set(ByVal value As Boolean)
                m_TraceTransactions = value
            End Set
        End Property

        Friend Property SOAPMessageLoggingEnabled() As Boolean
            Get
                Return m_MessageLoggingEnabled
            End Get
            Set(ByVal value As Boolean)
                m_MessageLoggingEnabled = value
            End Set
        End Property

        ''' <summary>
        ''' Details of the most recent fault. They persist across later successful calls, so read
        ''' them only right after catching an exception.
        ''' </summary>
        Friend ReadOnly Property ErrorDetails() As CCXError
            Get
                Return m_CXError
            End Get
        End Property

        ''' <summary>
        ''' Nothing before the first attach and after a detach. After a successful attach, it is a
        ''' non-null object whose fields may still be Nothing.
        ''' </summary>
        Friend ReadOnly Property LineAttachProperties() As CXWebServices.LineAttachProperties
            Get
                Return m_LineAttachProperties
            End Get
        End Property
#End Region

        ''' <summary>
        ''' Sends a logon request with LogonType 8 and returns whether the reply's Completed value
        ''' is non-zero. A reply without Completed converts to 0 and gives False. The reply also
        ''' supplies the session values that prvCXProcessXElement stores for every later request.
        ''' </summary>
        Friend Function LogonAdmin(ByVal AdminID As String, ByVal AdminPassword As String) As Boolean
            Dim Result As Boolean
            Dim xRequest, xResponse As XElement

            Result = False
            Try
                ' The XElement copy constructor clones the template, so the values set below never
                ' alter the shared declaration. Setting .<UserID>.Value writes only if the
                ' template already has that child element.
                xRequest = New XElement(CXAPIFunctionDeclarations.CX_LOGON)
                With xRequest
                    .<UserID>.Value = AdminID
                    .<Password>.Value = AdminPassword
                    .<LogonType>.Value = "8"
                    If m_MessageLoggingEnabled Then
                        .Add(<MessageLoggingEnabled><%= 1 %></MessageLoggingEnabled>)
                    End If
                End With
                xResponse = prvCXProcessXElement(xRequest)
                ' Convert.ToInt32 of the Completed text, then CBool: "0" gives False, any other
                ' number gives True, and non-numeric text throws FormatException past the
                ' SoapException handler.
                Result = CBool(Convert.ToInt32(xResponse.<cxif:Completed>.Value))
            Catch ex As SoapException
                ' Both detail values are read from the first child of the fault detail. The error
                ' text must parse as an unsigned integer, or Convert throws from inside the
                ' handler.
                m_CXError.HResult = Convert.ToUInt32(ex.Detail.FirstChild("nsm:Error").InnerText)
                m_CXError.Description = ex.Detail.FirstChild("nsm:Description").InnerText
                Throw
            End Try
            Return Result
        End Function

        ''' <summary>
        ''' Same flow as LogonAdmin but with LogonType 11. A TenantName element is added only when a
        ''' non-empty tenant is given.
        ''' </summary>
        Friend Function LogonMailbox(ByVal MailboxID As String, ByVal MailboxPassword As String, Optional ByVal TenantName As String = "") As Boolean
            Dim Result As Boolean
            Dim xRequest, xResponse As XElement

            Result = False
            Try
                xRequest = New XElement(CXAPIFunctionDeclarations.CX_LOGON)
                With xRequest
                    .<UserID>.Value = MailboxID
                    .<Password>.Value = MailboxPassword
                    .<LogonType>.Value = "11"
                    If m_MessageLoggingEnabled Then
                        .Add(<MessageLoggingEnabled><%= 1 %></MessageLoggingEnabled>)
                    End If
                    If Not String.IsNullOrEmpty(TenantName) Then
                        .Add(<TenantName><%= TenantName %></TenantName>)
                    End If
                End With
                xResponse = prvCXProcessXElement(xRequest)
                ' A non-zero Completed value means the logon succeeded. The session values were
                ' already stored while the reply was processed, even if Completed is 0.
                Result = CBool(Convert.ToInt32(xResponse.<cxif:Completed>.Value))
            Catch ex As SoapException
                m_CXError.HResult = Convert.ToUInt32(ex.Detail.FirstChild("nsm:Error").InnerText)
                m_CXError.Description = ex.Detail.FirstChild("nsm:Description").InnerText
                Throw
            End Try
            Return Result
        End Function

        ''' <summary>
        ''' The logoff reply makes prvCXProcessXElement empty the stored session values and mark the
        ''' instance as logged off. If the request faults, those values stay as they were.
        ''' </summary>
        Friend Sub Logoff()
            Try
                Dim xRequest As New XElement(CXAPIFunctionDeclarations.CX_LOGOFF)
                Dim xResponse As XElement = prvCXProcessXElement(xRequest)
            Catch ex As SoapException
                m_CXError.HResult = Convert.ToUInt32(ex.Detail.FirstChild("nsm:Error").InnerText)
                m_CXError.Description = ex.Detail.FirstChild("nsm:Description").InnerText
                Throw
            End Try
        End Sub

        ''' <summary>
        ''' Requests one feature key by number. On success a new object is always returned, with
        ''' Nothing for an absent Name and 0 for an absent Value.
        ''' </summary>
        Friend Function GetFeatureKeyInfo(ByVal FeatureNumber As Integer) As CCXFeatureKeyInfo
            Dim Result As CCXFeatureKeyInfo
            Dim xRequest, xResponse As XElement

            Result = Nothing
            Try
                xRequest = New XElement(CXAPIFunctionDeclarations.CX_GET_FEATURE_INFO)
                With xRequest
                    .<FeatureNum>.Value = FeatureNumber.ToString()
                End With
                xResponse = prvCXProcessXElement(xRequest)
                Result = New CCXFeatureKeyInfo
                With Result
                    .Name = xResponse.<cxif:FeatureKey>.<cxif:Name>.Value
                    ' Convert.ToInt32 turns an absent Value into 0, so 0 cannot distinguish a zero
                    ' value from a missing one.
                    .Value = Convert.ToInt32(xResponse.<cxif:FeatureKey>.<cxif:Value>.Value)
                End With
            Catch ex As SoapException
                m_CXError.HResult = Convert.ToUInt32(ex.Detail.FirstChild("nsm:Error").InnerText)
                m_CXError.Description = ex.Detail.FirstChild("nsm:Description").InnerText
                Throw
            End Try
            Return Result
        End Function

        ''' <summary>
        ''' Returns the Version text from the reply, or Nothing when that element is absent.
        ''' </summary>
        Friend Function GetCXVersion() As String
            Dim Result As String
            Dim xRequest, xResponse As XElement

            Result = ""
            Try
                xRequest = New XElement(CXAPIFunctionDeclarations.CX_GET_VERSION)
                xResponse = prvCXProcessXElement(xRequest)
                Result = xResponse.<cxif:Version>.Value
            Catch ex As SoapException
                m_CXError.HResult = Convert.ToUInt32(ex.Detail.FirstChild("nsm:Error").InnerText)
                m_CXError.Description = ex.Detail.FirstChild("nsm:Description").InnerText
                Throw
            End Try
            Return Result
        End Function

        ''' <summary>
        ''' Copies the three CXMGMTDATA fields into a new object. Any field the reply lacks stays
        ''' Nothing.
        ''' </summary>
        Friend Function GetManagementData() As CCXManagementData
            Dim Result As CCXManagementData
            Dim xRequest, xResponse As XElement

            Result = Nothing
            Try
                xRequest = New XElement(CXAPIFunctionDeclarations.CX_GET_MGMT_DATA)
                xResponse = prvCXProcessXElement(xRequest)
                Result = New CCXManagementData
                With Result
                    .SiteName = xResponse.<cxif:CXMGMTDATA>.<cxif:SiteName>.Value
                    .SerialNumber = xResponse.<cxif:CXMGMTDATA>.<cxif:SerialNumber>.Value
                    .ServerVersion = xResponse.<cxif:CXMGMTDATA>.<cxif:ServerVersion>.Value
                End With
            Catch ex As SoapException
                m_CXError.HResult = Convert.ToUInt32(ex.Detail.FirstChild("nsm:Error").InnerText)
                m_CXError.Description = ex.Detail.FirstChild("nsm:Description").InnerText
                Throw
            End Try
            Return Result
        End Function

        ''' <summary>
        ''' Reads the mailbox record and maps its TeamQRole text to a role. A mailbox record without
        ''' that element yields None.
        ''' </summary>
        Friend Function GetTeamQRole(ByVal MailboxID As String) As CXTeamQRoles
            Dim Result As CXTeamQRoles
            Dim xRequest, xResponse As XElement

            Try
                xRequest = New XElement(CXAPIFunctionDeclarations.CX_MB_GET)
                With xRequest
                    .<MBID>.Value = MailboxID
                End With
                xResponse = prvCXProcessXElement(xRequest)
                ' The descendant axis searches the whole reply, so a TeamQRole at any depth is
                ' found, and the first one in document order wins.
                Result = prvGetTeamQRoleEnumValue(xResponse...<cxif:TeamQRole>.Value)
            Catch ex As SoapException
                m_CXError.HResult = Convert.ToUInt32(ex.Detail.FirstChild("nsm:Error").InnerText)
                m_CXError.Description = ex.Detail.FirstChild("nsm:Description").InnerText
                Throw
            End Try
            Return Result
        End Function

        ''' <summary>
        ''' Uses an exact text match: "1" is Supervisor, "2" is Agent, and anything else, including
        ''' Nothing or padded text such as " 1", is None.
        ''' </summary>
        Private Function prvGetTeamQRoleEnumValue(ByVal TeamQRoleString As String) As CXTeamQRoles
            Dim Result As CXTeamQRoles
            Select Case TeamQRoleString
                Case "1"
                    Result = CXTeamQRoles.Supervisor
                Case "2"
                    Result = CXTeamQRoles.Agent
                Case Else
                    Result = CXTeamQRoles.None
            End Select
            Return Result
        End Function

        ''' <summary>
        ''' Uses the mailbox defaults request. It returns the first TTSLanguages element anywhere in
        ''' the reply as unformatted XML text, or an empty string when there is none.
        ''' </summary>
        Friend Function GetTTSLanguagesXml() As String
            Dim Result As String
            Dim eLanguages As IEnumerable(Of XElement)
            Dim xRequest, xResponse, xLanguages As XElement

            Result = ""
            Try
                xRequest = New XElement(CXAPIFunctionDeclarations.CX_MAILBOX_DEFAULTS)
                xResponse = prvCXProcessXElement(xRequest)
                eLanguages = From L In xResponse...<cxif:TTSLanguages> Select L
                If eLanguages.Count() > 0 Then
                    xLanguages = eLanguages.ElementAtOrDefault(0)
                    ' DisableFormatting keeps the XML on one line with no added indentation.
                    Result = xLanguages.ToString(SaveOptions.DisableFormatting)
                End If
            Catch ex As SoapException
                m_CXError.HResult = Convert.ToUInt32(ex.Detail.FirstChild("nsm:Error").InnerText)
                m_CXError.Description = ex.Detail.FirstChild("nsm:Description").InnerText
                Throw
            End Try
            Return Result
        End Function

        ''' <summary>
        ''' Reads every Language child of every TTSLanguages element into CCXLanguage objects in
        ''' document order. An empty list means the reply had none, and an absent Index or Number
        ''' becomes 0.
        ''' </summary>
        Friend Function GetTTSLanguageList() As List(Of CCXLanguage)
            Dim Result As List(Of CCXLanguage)
            Dim eLanguages As IEnumerable(Of XElement)
            Dim xRequest, xResponse, xLanguage As XElement

            Result = New List(Of CCXLanguage)
            Try
                xRequest = New XElement(CXAPIFunctionDeclarations.CX_MAILBOX_DEFAULTS)
                xResponse = prvCXProcessXElement(xRequest)
                eLanguages = From L In xResponse...<cxif:TTSLanguages>.<cxif:Language> Select L
                For Each xLanguage In eLanguages
                    Result.Add(New CCXLanguage(Convert.ToInt32(xLanguage.<cxif:Index>.Value), Convert.ToInt32(xLanguage.<cxif:Number>.Value), xLanguage.<cxif:Name>.Value))
                Next
            Catch ex As SoapException
                m_CXError.HResult = Convert.ToUInt32(ex.Detail.FirstChild("nsm:Error").InnerText)
                m_CXError.Description = ex.Detail.FirstChild("nsm:Description").InnerText
                Throw
            End Try
            Return Result
        End Function

        ''' <summary>
        ''' Builds a CCXNodeList from every CXNode element anywhere in the reply. The list is empty
        ''' but not Nothing when the reply has no nodes.
        ''' </summary>
        Friend Function GetNodeList() As CCXNodeList
            Dim Result As CCXNodeList
            Dim eNodes As IEnumerable(Of XElement)
            Dim xRequest, xResponse, xNode As XElement

            Result = Nothing
            Try
                xRequest = New XElement(CXAPIFunctionDeclarations.CX_GET_NODE_LIST)
                xResponse = prvCXProcessXElement(xRequest)
                Result = New CCXNodeList
                eNodes = From N In xResponse...<cxif:CXNode> Select N
                For Each xNode In eNodes
                    ' IsLocal is converted to a number first and then to Boolean, so "1" or any
                    ' other non-zero value is True. Text that is not a number throws
                    ' FormatException, which the SoapException handler does not catch.
                    Result.Add(Convert.ToInt32(xNode.<cxif:CXNodeID>.Value), xNode.<cxif:Name>.Value, xNode.<cxif:NetAddr>.Value, Convert.ToInt16(xNode.<cxif:Role>.Value), Convert.ToBoolean(Convert.ToInt16(xNode.<cxif:IsLocal>.Value)))
                Next
            Catch ex As SoapException
                m_CXError.HResult = Convert.ToUInt32(ex.Detail.FirstChild("nsm:Error").InnerText)
                m_CXError.Description = ex.Detail.FirstChild("nsm:Description").InnerText
                Throw
            End Try
            Return Result
        End Function

        ''' <summary>
        ''' Asks for a line status snapshot. A NodeID or LastSnapShotTime of 0 or less leaves that
        ''' element out of the request. Node fields come from the top-level CXNode, and lines come
        ''' from NodeLines/CXNode/LineStatus, each added under its LineID.
        ''' </summary>
        Friend Function GetNodeLineStatus(ByVal NodeID As Integer, ByVal LastSnapShotTime As Long) As CCXNodeLineStatus
            Dim Result As CCXNodeLineStatus
            Dim eLines As IEnumerable(Of XElement)
            Dim xRequest, xResponse, xLine As XElement

            Result = Nothing
            Try
                xRequest = New XElement(CXAPIFunctionDeclarations.CX_GET_LINE_STATUS)
                With xRequest
                    If NodeID > 0 Then
                        ' The literal is wrapped in a new XElement and added only for a positive
                        ' value.
                        .Add(New XElement(<CXNodeID><%= NodeID.ToString() %></CXNodeID>))
                    End If
                    If LastSnapShotTime > 0 Then
                        .Add(New XElement(<SnapShotTime><%= LastSnapShotTime.ToString() %></SnapShotTime>))
                    End If
                End With
                xResponse = prvCXProcessXElement(xRequest)
                Result = New CCXNodeLineStatus
                With Result
                    ' Absent elements convert to 0, so a reply without node details still returns
                    ' an object with NodeID 0.
                    .CurrentSpeechAllocations = Convert.ToInt32(xResponse.<cxif:CXNode>.<cxif:CurrentSpeechAllocations>.Value)
                    .NodeID = Convert.ToInt32(xResponse.<cxif:CXNode>.<cxif:CXNodeID>.Value)
                    ' SnapShotTime is read through Convert.ToInt64 to match the 64-bit field.
                    .SnapShotTime = Convert.ToInt64(xResponse.<cxif:CXNode>.<cxif:SnapShotTime>.Value)
                End With
                ' Only the direct path NodeLines, then CXNode, then LineStatus is followed, so
                ' LineStatus elements anywhere else are ignored.
                eLines = From L In xResponse.<cxif:NodeLines>.<cxif:CXNode>.<cxif:LineStatus> Select L
                For Each xLine In eLines
                    Result.LineStatus.Add(Convert.ToInt32(xLine.<cxif:LineID>.Value), Convert.ToInt32(xLine.<cxif:GlobalXSection>.Value), xLine.<cxif:LineExtn>.Value, Convert.ToInt64(xLine.<cxif:LineStateStart>.Value), Convert.ToInt32(xLine.<cxif:LineState>.Value), Convert.ToInt32(xLine.<cxif:CallState>.Value), Convert.ToInt64(xLine.<cxif:CallStateStart>.Value), Convert.ToInt64(xLine.<cxif:CallStart>.Value), xLine.<cxif:Display>.Value, xLine.<cxif:MBID>.Value, Convert.ToInt64(xLine.<cxif:ProcID>.Value))
                Next
            Catch ex As SoapException
                m_CXError.HResult = Convert.ToUInt32(ex.Detail.FirstChild("nsm:Error").InnerText)
                m_CXError.Description = ex.Detail.FirstChild("nsm:Description").InnerText
                Throw
            End Try
            Return Result
        End Function

        ''' <summary>
        ''' Validates a number against the dial plan. On success it replaces the caller's
        ''' TelephoneNumber with the server's DialString found anywhere in the reply. Error numbers
        ''' 4400 and 4401 return False and leave the number unchanged; any other fault is rethrown.
        ''' </summary>
        Friend Function IsValidTelephoneNumber(ByRef TelephoneNumber As String) As Boolean
            Dim Result As Boolean
            Dim xRequest, xResponse As XElement

            Try
                xRequest = New XElement(CXAPIFunctionDeclarations.CX_DIALPLAN_VALIDATE)
                xRequest.<Phone>.Value = TelephoneNumber
                xResponse = prvCXProcessXElement(xRequest)
                TelephoneNumber = xResponse...<cxif:DialString>.Value
                Result = True
            Catch ex As SoapException
                m_CXError.HResult = Convert.ToUInt32(ex.Detail.FirstChild("nsm:Error").InnerText)
                m_CXError.Description = ex.Detail.FirstChild("nsm:Description").InnerText
                If m_CXError.CXNumber = 4400 OrElse m_CXError.CXNumber = 4401 Then
                    Result = False
                Else
                    Throw
                End If
            End Try
            Return Result
        End Function

        ''' <summary>
        ''' Starts a transfer to TelephoneNumber, sending TransferType as its integer (Blind by
        ''' default, which is 1). It returns the reply's CallProgress cast onto the enum.
        ''' </summary>
        Friend Function LineTransferNormal(ByVal TelephoneNumber As String, Optional ByVal TransferType As CXTransferTypes = CXTransferTypes.Blind) As LineManagerTypes.CallProgress
            Dim Result As LineManagerTypes.CallProgress
            Dim xRequest, xResponse As XElement

            Result = LineManagerTypes.CallProgress.Unknown
            Try
                xRequest = New XElement(CXAPIFunctionDeclarations.CX_TRANSFER_START)
                With xRequest
                    .<Phone>.Value = TelephoneNumber
                    .<TransferType>.Value = Convert.ToString(CInt(TransferType))
                End With
                xResponse = prvCXProcessXElement(xRequest)
                Result = CType(Convert.ToInt32(xResponse.<cxif:CallProgress>.Value), LineManagerTypes.CallProgress)
            Catch ex As SoapException
                m_CXError.HResult = Convert.ToUInt32(ex.Detail.FirstChild("nsm:Error").InnerText)
                m_CXError.Description = ex.Detail.FirstChild("nsm:Description").InnerText
                Throw
            End Try
            Return Result
        End Function

        ''' <summary>
        ''' Ends the current transfer with the chosen action sent as its integer, Complete (2) by
        ''' default. The reply is not inspected, so only a fault signals failure.
        ''' </summary>
        Friend Sub LineTransferEnd(Optional ByVal EndAction As CXEndTransferActions = CXEndTransferActions.Complete)
            Dim xRequest, xResponse As XElement

            Try
                xRequest = New XElement(CXAPIFunctionDeclarations.CX_TRANSFER_END)
                With xRequest
                    .<TransferAction>.Value = Convert.ToString(CInt(EndAction))
                End With
                xResponse = prvCXProcessXElement(xRequest)
            Catch ex As SoapException
                m_CXError.HResult = Convert.ToUInt32(ex.Detail.FirstChild("nsm:Error").InnerText)
                m_CXError.Description = ex.Detail.FirstChild("nsm:Description").InnerText
                Throw
            End Try
        End Sub

        ''' <summary>
        ''' Opens an object with the recording type fixed to UCConnect. A non-empty SpeechDirectory
        ''' is sent as the only RelativePath inside RelativePathList; an empty one sends no path
        ''' list.
        ''' </summary>
        Friend Sub ObjectOpenUCConnectSpeechFile(ByVal ObjectID As String, Optional ByVal SpeechDirectory As String = "")
            Dim xRequest, xResponse As XElement

            Try
                xRequest = New XElement(CXAPIFunctionDeclarations.CX_OBJECT_OPEN)
                With xRequest
                    .<ObjectID>.Value = ObjectID
                    .<RecordingTypeID>.Value = "UCConnect"
                    If Not String.IsNullOrEmpty(SpeechDirectory) Then
                        .Add(<RelativePathList><RelativePath><%= SpeechDirectory %></RelativePath></RelativePathList>)
                    End If
                End With
                xResponse = prvCXProcessXElement(xRequest)
            Catch ex As SoapException
                m_CXError.HResult = Convert.ToUInt32(ex.Detail.FirstChild("nsm:Error").InnerText)
                m_CXError.Description = ex.Detail.FirstChild("nsm:Description").InnerText
                Throw
            End Try
        End Sub

        ''' <summary>
        ''' Downloads an object in requests of 1,048,576 bytes and appends the Base64-decoded data
        ''' to FileSpec. FileMode.Create creates the file or truncates an existing one before the
        ''' first request.
        ''' </summary>
        Friend Sub ObjectDownloadToFile(ByVal ObjectID As String, ByVal FileSpec As String)
            Dim FileData() As Byte
            Dim ChunkSize, StartPos As Integer
            Dim xRequest, xResponse As XElement

            Try
                StartPos = 0
                ChunkSize = 1048576
                xRequest = New XElement(CXAPIFunctionDeclarations.CX_OBJECT_DOWNLOAD)
                With xRequest
                    .<ObjectID>.Value = ObjectID
                    .<StartPosByte>.Value = CStr(StartPos)
                    .<LengthBytes>.Value = CStr(ChunkSize)
                End With
                ' The stream is closed on every exit path, so a fault partway through leaves a
                ' partial file on disk.
                Using fsFile As New FileStream(FileSpec, FileMode.Create)
                    Do
                        xResponse = prvCXProcessXElement(xRequest)
                        If Not String.IsNullOrEmpty(xResponse.<cxif:FileData>.Value) Then
                            FileData = Convert.FromBase64String(xResponse.<cxif:FileData>.Value)
                            fsFile.Write(FileData, 0, FileData.Length)
                            ' StartPos always advances by the full requested size, not by the
                            ' bytes actually received.
                            StartPos += ChunkSize
                            ' The test compares the Base64 text length, not the decoded byte
                            ' count, with ChunkSize. A 600,000-byte chunk is 800,000 characters
                            ' and stops the loop, while a full 1,048,576-byte chunk is 1,398,104
                            ' characters and requests the next range.
                            If Integer.Parse(CStr(xResponse.<cxif:FileData>.Value.Length)) < ChunkSize Then
                                Exit Do
                            End If
                            ' Only the start position changes between passes; the same request
                            ' element is reused, so ObjectID and LengthBytes stay as first set.
                            xRequest.<StartPosByte>.Value = CStr(StartPos)
                        End If
                    Loop While Not String.IsNullOrEmpty(xResponse.<cxif:FileData>.Value)
                End Using
            Catch ex As SoapException
                m_CXError.HResult = Convert.ToUInt32(ex.Detail.FirstChild("nsm:Error").InnerText)
                m_CXError.Description = ex.Detail.FirstChild("nsm:Description").InnerText
                Throw
            End Try
        End Sub

        ''' <summary>
        ''' Attaches a line for Phone and MBID, adding RingTimeout and CXNodeID only when they have
        ''' values, and returns the CallProgress. On a fault, the previous attach properties are
        ''' kept and the error is traced before being rethrown.
        ''' </summary>
        Friend Function CXLMLineAttach(ByVal Phone As String, ByVal MBID As String, Optional ByVal RingTimeout As Nullable(Of Integer) = Nothing, Optional ByVal CXNodeID As Nullable(Of Integer) = Nothing) As LineManagerTypes.CallProgress
            Dim Result As LineManagerTypes.CallProgress
            Dim xRequest, xResponse As XElement

            Result = LineManagerTypes.CallProgress.Unknown
            Try
                xRequest = New XElement(CXAPIFunctionDeclarations.CXLM_LINE_ATTACH)
                With xRequest
                    .<Phone>.Value = Phone
                    .<MBID>.Value = MBID
                    If RingTimeout.HasValue Then
                        .Add(<RingTimeout><%= RingTimeout %></RingTimeout>)
                    End If
                    If CXNodeID.HasValue Then
                        .Add(<CXNodeID><%= CXNodeID %></CXNodeID>)
                    End If
                End With
                xResponse = prvCXProcessXElement(xRequest)
                ' The CallProgress is read before the attach properties, so a conversion error
                ' there leaves the previous attach properties in place.
                Result = CType(Convert.ToInt32(xResponse.<cxif:CallProgress>.Value), LineManagerTypes.CallProgress)
                ' A new, empty properties object replaces the old one on every successful attach,
                ' so stale IDs from an earlier attach never survive.
                m_LineAttachProperties = New CXWebServices.LineAttachProperties()
                If xResponse.<cxif:LineAttachProperties>.Count() > 0 Then
                    With xResponse.<cxif:LineAttachProperties>.First()
                        ' The fields are copied only when the element has children. Each child is
                        ' then converted with CInt or CUInt, so a non-numeric value throws.
                        If .HasElements Then
                            m_LineAttachProperties.CXNodeID = CInt(.<cxif:CXNodeID>.Value)
                            m_LineAttachProperties.LineID = CUInt(.<cxif:LineID>.Value)
                            m_LineAttachProperties.SwitchSectionID = CInt(.<cxif:SwitchSectionID>.Value)
                        End If
                    End With
                End If
            Catch ex As SoapException
                m_CXError.HResult = Convert.ToUInt32(ex.Detail.FirstChild("nsm:Error").InnerText)
                m_CXError.Description = ex.Detail.FirstChild("nsm:Description").InnerText
                ' MethodBase.GetCurrentMethod names this method in the trace, producing text such
                ' as CXLMLineAttach() ERROR: description (4370).
                prvWriteTraceMessage(String.Format("{0}() ERROR: {1} ({2})", MethodBase.GetCurrentMethod().Name, m_CXError.Description, m_CXError.CXNumber))
                Throw
            End Try
            Return Result
        End Function

        ''' <summary>
        ''' The attach properties are cleared before the request is sent, so they are gone even when
        ''' the detach faults. PreserveJoin adds a PreserveJoin element with value 1.
        ''' </summary>
        Friend Sub CXLMLineDetach(Optional ByVal PreserveJoin As Boolean = False)
            Dim xRequest, xResponse As XElement

            Try
                m_LineAttachProperties = Nothing
                xRequest = New XElement(CXAPIFunctionDeclarations.CXLM_LINE_DETACH)
                If PreserveJoin Then
                    xRequest.Add(<PreserveJoin>1</PreserveJoin>)
                End If
                xResponse = prvCXProcessXElement(xRequest)
            Catch ex As SoapException
                m_CXError.HResult = Convert.ToUInt32(ex.Detail.FirstChild("nsm:Error").InnerText)
                m_CXError.Description = ex.Detail.FirstChild("nsm:Description").InnerText
                prvWriteTraceMessage(String.Format("{0}() ERROR: {1} ({2})", MethodBase.GetCurrentMethod().Name, m_CXError.Description, m_CXError.CXNumber))
                Throw
            End Try
        End Sub

        ''' <summary>
        ''' Returns the JoinAuthKey text from the reply. prvCXProcessXElement masks this value in
        ''' traced replies.
        ''' </summary>
        Friend Function CXLMLineJoinAuthKeyGet() As String
            Dim Result As String
            Dim xRequest, xResponse As XElement

            Try
                xRequest = New XElement(CXAPIFunctionDeclarations.CXLM_LINE_JOIN_AUTH_KEY_GET)
                xResponse = prvCXProcessXElement(xRequest)
                Result = xResponse.<cxif:JoinAuthKey>.Value
            Catch ex As SoapException
                m_CXError.HResult = Convert.ToUInt32(ex.Detail.FirstChild("nsm:Error").InnerText)
                m_CXError.Description = ex.Detail.FirstChild("nsm:Description").InnerText
                prvWriteTraceMessage(String.Format("{0}() ERROR: {1} ({2})", MethodBase.GetCurrentMethod().Name, m_CXError.Description, m_CXError.CXNumber))
                Throw
            End Try
            Return Result
        End Function

        ''' <summary>
        ''' Joins this line with a partner identified by the given key. The key is replaced with
        ''' [Omitted] in traced requests, and the reply is not inspected.
        ''' </summary>
        Friend Sub CXLMLineJoin(ByVal JoinAuthKeyPartner As String)
            Dim xRequest, xResponse As XElement

            Try
                xRequest = New XElement(CXAPIFunctionDeclarations.CXLM_LINE_JOIN)
                xRequest.<JoinAuthKeyPartner>.Value = JoinAuthKeyPartner
                xResponse = prvCXProcessXElement(xRequest)
            Catch ex As SoapException
                m_CXError.HResult = Convert.ToUInt32(ex.Detail.FirstChild("nsm:Error").InnerText)
                m_CXError.Description = ex.Detail.FirstChild("nsm:Description").InnerText
                prvWriteTraceMessage(String.Format("{0}() ERROR: {1} ({2})", MethodBase.GetCurrentMethod().Name, m_CXError.Description, m_CXError.CXNumber))
                Throw
            End Try
        End Sub

        ''' <summary>
        ''' Maps the EventType text, ignoring case, onto JoinEventType. Text that matches none of
        ''' the three names leaves the result as None.
        ''' </summary>
        Friend Function CXLMLineUnjoin() As LineManagerTypes.JoinEventType
            Dim Result As LineManagerTypes.JoinEventType
            Dim sEventType As String
            Dim xRequest, xResponse As XElement

            Result = LineManagerTypes.JoinEventType.None
            Try
                xRequest = New XElement(CXAPIFunctionDeclarations.CXLM_LINE_UNJOIN)
                xResponse = prvCXProcessXElement(xRequest)
                sEventType = xResponse.<cxif:EventType>.Value
                If sEventType.Equals("Unjoin", StringComparison.OrdinalIgnoreCase) Then
                    Result = LineManagerTypes.JoinEventType.Unjoin
                ElseIf sEventType.Equals("UnjoinDigitCommand", StringComparison.OrdinalIgnoreCase) Then
                    Result = LineManagerTypes.JoinEventType.UnjoinDigitCommand
                ElseIf sEventType.Equals("UnjoinSpeechCommand", StringComparison.OrdinalIgnoreCase) Then
                    Result = LineManagerTypes.JoinEventType.UnjoinSpeechCommand
                End If
            Catch ex As SoapException
                m_CXError.HResult = Convert.ToUInt32(ex.Detail.FirstChild("nsm:Error").InnerText)
                m_CXError.Description = ex.Detail.FirstChild("nsm:Description").InnerText
                prvWriteTraceMessage(String.Format("{0}() ERROR: {1} ({2})", MethodBase.GetCurrentMethod().Name, m_CXError.Description, m_CXError.CXNumber))
                Throw
            End Try
            Return Result
        End Function

        ''' <summary>
        ''' Sends Timeout as decimal text and returns Joined only when the JoinStatus text reads
        ''' Joined, ignoring case.
        ''' </summary>
        Friend Function CXLMLineJoinWait(ByVal Timeout As Integer) As LineManagerTypes.JoinStatus
            Dim Result As LineManagerTypes.JoinStatus
            Dim sJoinStatus As String
            Dim xRequest, xResponse As XElement

            Result = LineManagerTypes.JoinStatus.NotJoined
            Try
                xRequest = New XElement(CXAPIFunctionDeclarations.CXLM_LINE_JOIN_WAIT)
                xRequest.<Timeout>.Value = Timeout.ToString()
                xResponse = prvCXProcessXElement(xRequest)
                sJoinStatus = xResponse.<cxif:JoinStatus>.Value
                If sJoinStatus.Equals("Joined", StringComparison.OrdinalIgnoreCase) Then
                    Result = LineManagerTypes.JoinStatus.Joined
                End If
            Catch ex As SoapException
                m_CXError.HResult = Convert.ToUInt32(ex.Detail.FirstChild("nsm:Error").InnerText)
                m_CXError.Description = ex.Detail.FirstChild("nsm:Description").InnerText
                prvWriteTraceMessage(String.Format("{0}() ERROR: {1} ({2})", MethodBase.GetCurrentMethod().Name, m_CXError.Description, m_CXError.CXNumber))
                Throw
            End Try
            Return Result
        End Function

        ''' <summary>
        ''' StartPos defaults to -1, which omits the StartPos element. Any value of 0 or above is
        ''' sent, so 0 is an explicit start rather than the default.
        ''' </summary>
        Friend Sub CXLMLineJoinRecordingStart(ByVal ObjectID As String, Optional ByVal StartPos As Integer = -1)
            Dim xRequest, xResponse As XElement

            Try
                xRequest = New XElement(CXAPIFunctionDeclarations.CXLM_LINE_JOIN_RECORDING_START)
                With xRequest
                    .<ObjectID>.Value = ObjectID
                    If StartPos > -1 Then
                        .Add(<StartPos><%= StartPos %></StartPos>)
                    End If
                End With
                xResponse = prvCXProcessXElement(xRequest)
            Catch ex As SoapException
                m_CXError.HResult = Convert.ToUInt32(ex.Detail.FirstChild("nsm:Error").InnerText)
                m_CXError.Description = ex.Detail.FirstChild("nsm:Description").InnerText
                prvWriteTraceMessage(String.Format("{0}() ERROR: {1} ({2})", MethodBase.GetCurrentMethod().Name, m_CXError.Description, m_CXError.CXNumber))
                Throw
            End Try
        End Sub

        ''' <summary>
        ''' Returns the Length value from the stop reply, or 0 when that element is absent.
        ''' </summary>
        Friend Function CXLMLineJoinRecordingStop() As Integer
            Dim Result As Integer
            Dim xRequest, xResponse As XElement

            Result = 0
            Try
                xRequest = New XElement(CXAPIFunctionDeclarations.CXLM_LINE_JOIN_RECORDING_STOP)
                xResponse = prvCXProcessXElement(xRequest)
                Result = Convert.ToInt32(xResponse.<cxif:Length>.Value)
            Catch ex As SoapException
                m_CXError.HResult = Convert.ToUInt32(ex.Detail.FirstChild("nsm:Error").InnerText)
                m_CXError.Description = ex.Detail.FirstChild("nsm:Description").InnerText
                prvWriteTraceMessage(String.Format("{0}() ERROR: {1} ({2})", MethodBase.GetCurrentMethod().Name, m_CXError.Description, m_CXError.CXNumber))
                Throw
            End Try
            Return Result
        End Function

        ''' <summary>
        ''' Returns True when the server accepts the check and False only for error number 5319,
        ''' which is neither traced nor rethrown. Other faults are traced and rethrown. An empty
        ''' MBID leaves that element out.
        ''' </summary>
        Friend Function CXLMLineTransferSupportedGet(ByVal PhoneNumber As String, ByVal MBID As String) As Boolean
            Dim Result As Boolean
            Dim xRequest, xResponse As XElement

            Result = False
            Try
                xRequest = New XElement(CXAPIFunctionDeclarations.CXLM_LINE_TRANSFER_SUPPORTED)
                With xRequest
                    .<Phone>.Value = PhoneNumber
                    If Not String.IsNullOrEmpty(MBID) Then
                        .Add(<MBID><%= MBID %></MBID>)
                    End If
                End With
                xResponse = prvCXProcessXElement(xRequest)
                Result = True
            Catch ex As SoapException
                m_CXError.HResult = Convert.ToUInt32(ex.Detail.FirstChild("nsm:Error").InnerText)
                m_CXError.Description = ex.Detail.FirstChild("nsm:Description").InnerText
                If m_CXError.CXNumber <> 5319 Then
                    prvWriteTraceMessage(String.Format("{0}() ERROR: {1} ({2})", MethodBase.GetCurrentMethod().Name, m_CXError.Description, m_CXError.CXNumber))
                    Throw
                End If
            End Try
            Return Result
        End Function

        ''' <summary>
        ''' Closes an object, writing UCConnect or Temp as text in RecordingTypeID. None sends no
        ''' RecordingTypeID element.
        ''' </summary>
        Friend Sub CXLMObjectClose(ByVal ObjectID As String, Optional ByVal RecordingTypeID As RecordingType = RecordingType.None)
            Dim sRecordingType As String
            Dim xRequest, xResponse As XElement

            Try
                xRequest = New XElement(CXAPIFunctionDeclarations.CXLM_OBJECT_CLOSE)
                sRecordingType = ""
                ' Only the two listed members are mapped, so any other RecordingType value also
                ' leaves the string empty and omits the element.
                Select Case RecordingTypeID
                    Case RecordingType.UCConnect
                        sRecordingType = "UCConnect"
                    Case RecordingType.Temp
                        sRecordingType = "Temp"
                End Select
                With xRequest
                    .<ObjectID>.Value = ObjectID
                    If Not String.IsNullOrEmpty(sRecordingType) Then
                        .Add(<RecordingTypeID><%= sRecordingType %></RecordingTypeID>)
                    End If
                End With
                xResponse = prvCXProcessXElement(xRequest)
            Catch ex As SoapException
                m_CXError.HResult = Convert.ToUInt32(ex.Detail.FirstChild("nsm:Error").InnerText)
                m_CXError.Description = ex.Detail.FirstChild("nsm:Description").InnerText
                prvWriteTraceMessage(String.Format("{0}() ERROR: {1} ({2})", MethodBase.GetCurrentMethod().Name, m_CXError.Description, m_CXError.CXNumber))
                Throw
            End Try
        End Sub

        ''' <summary>
        ''' Creates an object and returns its ObjectID text, the form of identifier that the
        ''' recording, open, download and close methods take.
        ''' </summary>
        Friend Function CXLMObjectCreate() As String
            Dim Result As String
            Dim xRequest, xResponse As XElement

            Try
                xRequest = New XElement(CXAPIFunctionDeclarations.CXLM_OBJECT_CREATE)
                xResponse = prvCXProcessXElement(xRequest)
                Result = xResponse.<cxif:ObjectID>.Value
            Catch ex As SoapException
                m_CXError.HResult = Convert.ToUInt32(ex.Detail.FirstChild("nsm:Error").InnerText)
                m_CXError.Description = ex.Detail.FirstChild("nsm:Description").InnerText
                prvWriteTraceMessage(String.Format("{0}() ERROR: {1} ({2})", MethodBase.GetCurrentMethod().Name, m_CXError.Description, m_CXError.CXNumber))
                Throw
            End Try
            Return Result
        End Function

        ''' <summary>
        ''' Single path for every request. It fills session values, traces the request, converts the
        ''' XElement to an XmlElement for CXIf.CXProcessXML, converts the reply back, traces it, and
        ''' then updates the session state on logon or logoff. Proxy faults pass straight through to
        ''' the caller's SoapException handler, skipping the reply trace and session update.
        ''' </summary>
        Private Function prvCXProcessXElement(ByVal xRequest As XElement) As XElement
            Dim xmlRequest, xmlResponse As XmlElement
            Dim xResponse, xTraceRequest, xTraceJoin, xTraceDownload, xTraceAuthKey As XElement
            ' Static locals in an instance method are kept per CCXAPI instance, so each instance
            ' carries its own session values between calls.
            Static strSessionID As String = ""
            Static strSessionInstanceID As String = ""

            ' The element axis never returns Nothing, and setting Value writes only when the
            ' request has a SessionID child. Requests without one are left unchanged.
            If xRequest.<SessionID> IsNot Nothing Then
                xRequest.<SessionID>.Value = strSessionID
            End If
            If xRequest.<SessionInstanceID> IsNot Nothing Then
                xRequest.<SessionInstanceID>.Value = strSessionInstanceID
            End If

            If m_TraceTransactions Then
                ' Logon and join requests are traced from a parsed copy with the secret replaced,
                ' so the request actually sent still carries the real password or key.
                If String.Compare(xRequest.Name.ToString(), CXAPIFunctionDeclarations.CX_LOGON.Name.ToString(), True) = 0 Then
                    xTraceRequest = XElement.Parse(xRequest.ToString())
                    xTraceRequest.<Password>.Value = "[Omitted]"
                    prvWriteTraceMessage("Request=" & xTraceRequest.ToString(SaveOptions.DisableFormatting))
                ElseIf String.Compare(xRequest.Name.ToString(), CXAPIFunctionDeclarations.CXLM_LINE_JOIN.Name.ToString(), True) = 0 Then
                    xTraceJoin = XElement.Parse(xRequest.ToString())
                    xTraceJoin.<JoinAuthKeyPartner>.Value = "[Omitted]"
                    prvWriteTraceMessage("Request=" & xTraceJoin.ToString(SaveOptions.DisableFormatting))
                Else
                    prvWriteTraceMessage("Request=" & xRequest.ToString(SaveOptions.DisableFormatting))
                End If
            ElseIf String.Compare(xRequest.Name.ToString(), CXAPIFunctionDeclarations.CX_LOGON.Name.ToString(), True) = 0 Then
                prvWriteTraceMessage(String.Format("Request={0}. Type={1}. Server='{2}'", xRequest.Name.ToString(), xRequest.<LogonType>.Value, m_CXIF.Url))
            Else
                prvWriteTraceMessage("Request=" & xRequest.Name.ToString())
            End If

            ' ReadNode builds a DOM element from the LINQ element's reader because the proxy
            ' method takes and returns XmlElement.
            xmlRequest = CType(New XmlDocument().ReadNode(xRequest.CreateReader()), XmlElement)
            xmlResponse = m_CXIF.CXProcessXML(xmlRequest)
            ' The reply is loaded back as an XElement so callers can use cxif-namespaced LINQ axes
            ' on it.
            xResponse = XElement.Load(xmlResponse.CreateNavigator().ReadSubtree())

            If m_TraceTransactions Then
                ' Download replies have FileData masked and key replies have JoinAuthKey masked,
                ' which keeps large Base64 text and the join key out of traces.
                If String.Compare(xRequest.Name.ToString(), CXAPIFunctionDeclarations.CX_OBJECT_DOWNLOAD.Name.ToString(), True) = 0 Then
                    xTraceDownload = XElement.Parse(xResponse.ToString())
                    xTraceDownload.<cxif:FileData>.Value = "[Omitted]"
                    prvWriteTraceMessage("Response=" & xTraceDownload.ToString(SaveOptions.DisableFormatting))
                ElseIf String.Compare(xRequest.Name.ToString(), CXAPIFunctionDeclarations.CXLM_LINE_JOIN_AUTH_KEY_GET.Name.ToString(), True) = 0 Then
                    xTraceAuthKey = XElement.Parse(xResponse.ToString())
                    xTraceAuthKey.<cxif:JoinAuthKey>.Value = "[Omitted]"
                    prvWriteTraceMessage("Response=" & xTraceAuthKey.ToString(SaveOptions.DisableFormatting))
                Else
                    prvWriteTraceMessage("Response=" & xResponse.ToString(SaveOptions.DisableFormatting))
                End If
            End If

            ' Names are compared with the templates ignoring case. A logon reply stores SessionID
            ' and SessionInstanceID for later requests even when Completed is 0; a logoff empties
            ' both.
            If String.Compare(xRequest.Name.ToString(), CXAPIFunctionDeclarations.CX_LOGON.Name.ToString(), True) = 0 Then
                strSessionID = xResponse.<cxif:SessionID>.Value
                strSessionInstanceID = xResponse.<cxif:SessionInstanceID>.Value
                m_LoggedOn = True
            ElseIf String.Compare(xRequest.Name.ToString(), CXAPIFunctionDeclarations.CX_LOGOFF.Name.ToString(), True) = 0 Then
                strSessionID = ""
                strSessionInstanceID = ""
                m_LoggedOn = False
            End If

            Return xResponse
        End Function

        ''' <summary>
        ''' Leaves the proxy at the URL CXIf starts with.
        ''' </summary>
        Friend Sub New()
            m_CXIF = New CXIf()
            m_CXError = New CCXError()
            m_LoggedOn = False
        End Sub

        ''' <summary>
        ''' The address is normalized by prvCreateServerAddressUrl, which throws ArgumentException
        ''' for an unusable address, so construction fails before any request is sent.
        ''' </summary>
        Friend Sub New(ByVal CXServerAddress As String)
            m_CXIF = New CXIf()
            m_CXIF.Url = prvCreateServerAddressUrl(CXServerAddress)
            m_CXError = New CCXError()
            m_LoggedOn = False
        End Sub

        Private Function prvCreateServerAddressUrl(ByVal serverAddress As String) As String
            Dim defaultUri As New Uri(My.Settings.TeamQDesktop_CXWebReference_CXIf)
            If String.IsNullOrEmpty(serverAddress) Then
                Return defaultUri.ToString()
            End If

            Dim serverUri As Uri = Nothing
            ' An absolute URI is kept only if it has a recognized, non-empty host. Text such as
            ' host:port can parse with the host as the scheme and no host; it is dropped here and
            ' retried below.
            If Uri.TryCreate(serverAddress, UriKind.Absolute, serverUri) AndAlso (serverUri.HostNameType = UriHostNameType.Unknown OrElse String.IsNullOrEmpty(serverUri.Host)) Then
                serverUri = Nothing
            End If

            ' A scheme is prefixed only to addresses without "://".
            If serverUri Is Nothing AndAlso serverAddress.IndexOf("://", StringComparison.Ordinal) < 0 Then
                ' An explicit :18277 selects https; every other bare address is treated as http.
                If serverAddress.EndsWith(":18277") Then
                    Uri.TryCreate(String.Format("https://{0}", serverAddress), UriKind.Absolute, serverUri)
                Else
                    Uri.TryCreate(String.Format("http://{0}", serverAddress), UriKind.Absolute, serverUri)
                End If
                If serverUri IsNot Nothing AndAlso serverUri.HostNameType = UriHostNameType.Unknown Then
                    serverUri = Nothing
                End If
            End If

            Dim serverIPAddress As System.Net.IPAddress = Nothing
            ' A bare IPv6 address such as fe80::1 fails or is dropped by the steps above. TryParse
            ' accepts it, and TryCreate stores the bracketed form in serverUri, which is kept
            ' because its host type is IPv6 rather than Unknown.
            If serverUri Is Nothing AndAlso System.Net.IPAddress.TryParse(serverAddress, serverIPAddress) AndAlso Uri.TryCreate(String.Format("http://[{0}]", serverAddress), UriKind.Absolute, serverUri) AndAlso serverUri.HostNameType = UriHostNameType.Unknown Then
                serverUri = Nothing
            End If

            If serverUri IsNot Nothing Then
                If serverUri.IsDefaultPort Then
                    If Not serverUri.OriginalString.EndsWith(":" & serverUri.Port.ToString()) Then
                        If serverUri.Scheme.Equals("https", StringComparison.OrdinalIgnoreCase) Then
                            Uri.TryCreate(String.Format("https://{0}:18277", serverUri.Host), UriKind.Absolute, serverUri)
                        Else
                            Uri.TryCreate(String.Format("http://{0}:18276", serverUri.Host), UriKind.Absolute, serverUri)
                        End If
                    End If
                End If
            Else
                Throw New ArgumentException(String.Format("Invalid server address: '{0}'", serverAddress))
            End If

            Return serverUri.ToString()
        End Function

        ''' <summary>
        ''' Prefixes each message with CCXAPI: so the sink can tell these lines apart from others.
        ''' With no delegate set, the message is discarded.
        ''' </summary>
        Private Sub prvWriteTraceMessage(ByVal TraceMessage As String)
            If m_TraceMethod IsNot Nothing Then
                m_TraceMethod.Invoke("CCXAPI: " & TraceMessage)
            End If
        End Sub

#Region "IDisposable Support"
        ''' <summary>
        ''' Drops the proxy and error references on the first call only. Later calls on this
        ''' instance would then find them Nothing.
        ''' </summary>
        Protected Overridable Sub Dispose(ByVal disposing As Boolean)
            If Not disposedValue Then
                If disposing Then
                    m_CXIF = Nothing
                    m_CXError = Nothing
                End If
            End If
            ' Set even when disposing is False, so a second Dispose does nothing.
            disposedValue = True
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Dispose(True)
            GC.SuppressFinalize(Me)
        End Sub
#End Region

    End Class

#End Region

End Module
