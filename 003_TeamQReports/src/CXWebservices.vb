Option Explicit On
Imports System.Web.Services.Protocols
Imports System.Xml.Linq
Friend Module CXWebServices

#Region "Enums"

    ''' <summary>
    ''' Role is kept as a raw Short on CCXNode; test it with And against these bits, since a node
    ''' can carry more than one.
    ''' </summary>
    <Flags()> _
    Friend Enum CXNodeRoleBitFlags As Short
        RoleSystemServer = &H1
        RoleCallServer = &H4
    End Enum

    ''' <summary>
    ''' Members take the values 0 to 8 in order, and server numbers map onto them by position.
    ''' Inserting or reordering members changes which state a number means. The same applies to
    ''' CXCallStates.
    ''' </summary>
    Friend Enum CXLineStates
        Unknown
        Down
        Starting
        Closed
        Open
        OutOfService
        Unavailable
        Disabled
        NoLicense
    End Enum

    Friend Enum CXCallStates
        Unknown
        OnHook
        Incoming
        Answering
        CallOut
        Dropping
        Testing
        CPTrain
        SetDisplay
    End Enum

    ''' <summary>
    ''' Values match the strings "1" and "2" mapped in prvGetTeamQRoleEnumValue; keep the two in
    ''' step.
    ''' </summary>
    Friend Enum CXTeamQRoles

        None = 0
        Supervisor = 1
        Agent = 2

    End Enum

#End Region

#Region "Classes"

    Friend Class CCXError

        Friend Number As UInteger
        Friend Description As String

    End Class

    Friend Class CCXFeatureKeyInfo

        Friend Name As String
        Friend Value As Integer

    End Class

    Friend Class CCXLanguage
        Private m_Index As Integer
        Private m_Number As Integer
        Private m_Name As String

        Public Property Index As Integer
            Get
                Return m_Index
            End Get
            Set(value As Integer)
                m_Index = value
            End Set
        End Property

        Public Property Number As Integer
            Get
                Return m_Number
            End Get
            Set(value As Integer)
                m_Number = value
            End Set
        End Property

        Public Property Name As String
            Get
                Return m_Name
            End Get
            Set(value As String)
                m_Name = value
            End Set
        End Property

        Public Sub New()

        End Sub

        Public Sub New(Index As Integer, Number As Integer, Name As String)
            With Me
                .Index = Index
                .Number = Number
                .Name = Name
            End With
        End Sub
    End Class

    Friend Class CCXLineStatus

        Friend LineID As Integer
        Friend GlobalXSection As Integer
        Friend LineExtension As String
        Friend LineStateStart As Long
        Friend LineState As CXLineStates
        Friend CallState As CXCallStates
        Friend CallStateStart As Long
        Friend CallStart As Long
        Friend Display As String
        Friend MBID As String
        Friend ProcID As Long

    End Class

    Friend Class CCXLineStatusCollection
        Implements IEnumerable

        Private mCol As New Collection

        Public Function Add(LineID As Integer, GlobalXSection As Integer, LineExtension As String, LineStateStart As Long, LineState As Integer, CallState As Integer, CallStateStart As Long, CallStart As Long, Display As String, MBID As String, ProcID As Long) As CCXLineStatus
            Dim objNewMember As New CCXLineStatus

            With objNewMember
                .LineID = LineID
                .GlobalXSection = GlobalXSection
                .LineExtension = LineExtension
                .LineStateStart = LineStateStart
                ' CType does not check the range, so a state number outside the enum is kept as a
                ' bare number and matches no named member.
                .LineState = CType(LineState, CXLineStates)
                .CallState = CType(CallState, CXCallStates)
                .CallStateStart = CallStateStart
                .CallStart = CallStart
                .Display = Display
                .MBID = MBID
                .ProcID = ProcID
            End With

            ' The key is LineID as text, so a second line with the same LineID makes
            ' Collection.Add throw ArgumentException and ends the whole parse.
            mCol.Add(objNewMember, LineID.ToString)
            Add = objNewMember

        End Function

        ''' <summary>
        ''' A VB Collection treats an Integer argument as a 1-based position and a String as a key.
        ''' To look up a line by its LineID, pass LineID.ToString, not the number itself.
        ''' </summary>
        Default Public ReadOnly Property Item(objIndexKey As Object) As CCXLineStatus
            Get
                Item = CType(mCol(objIndexKey), CCXLineStatus)

            End Get
        End Property

        Public ReadOnly Property Count() As Integer
            Get
                Count = mCol.Count()

            End Get
        End Property

        ''' <summary>
        ''' Any exception from the lookup, such as a missing key or an out-of-range position, counts
        ''' as not found.
        ''' </summary>
        Public Function Exists(objIndexKey As Object) As Boolean
            Dim objTest As Object
            Try
                objTest = mCol.Item(objIndexKey)
                Exists = True
            Catch ex As Exception
                Exists = False
            End Try
        End Function

        Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            GetEnumerator = mCol.GetEnumerator()

        End Function

        Public Sub Remove(ByRef objIndexKey As Object)
            mCol.Remove(objIndexKey)

        End Sub

        Public Sub New()
            MyBase.New()
        End Sub

    End Class

    Public Class CCXManagementData

        Private m_SiteName As String
        Private m_SerialNumber As String
        Private m_ServerVersion As String

        Public Property SiteName As String
            Get
                Return m_SiteName
            End Get
            Set(value As String)
                m_SiteName = value
            End Set
        End Property

        Public Property SerialNumber As String
            Get
                Return m_SerialNumber
            End Get
            Set(value As String)
                m_SerialNumber = value
            End Set
        End Property

        Public Property ServerVersion As String
            Get
                Return m_ServerVersion
            End Get
            Set(value As String)
                m_ServerVersion = value
            End Set
        End Property

    End Class

    Friend Class CCXNodeLineStatus

        Friend NodeID As Integer
        Friend SnapShotTime As Long
        ''' <summary>
        ''' Holds a boxed Integer set from the response, not a collection.
        ''' </summary>
        Friend CurrentSpeechAllocations As Object
        Friend LineStatus As New CCXLineStatusCollection

    End Class

    Friend Class CCXNode

        Friend NodeID As Integer
        Friend Name As String
        Friend NetAddr As String
        Friend Role As Short
        Friend IsLocal As Boolean

    End Class

    Friend Class CCXNodeList
        Implements IEnumerable
        Private mCol As New Collection

        Public Function Add(NodeID As Integer, Name As String, NetAddr As String, Role As Short, IsLocal As Boolean) As CCXNode
            Dim objNewMember As New CCXNode

            With objNewMember
                .NodeID = NodeID
                .Name = Name
                .NetAddr = NetAddr
                .Role = Role
                .IsLocal = IsLocal
            End With

            ' Keyed by NodeID as text, the same as the line collection, so duplicate node IDs
            ' throw and Item needs NodeID.ToString for key lookup.
            mCol.Add(objNewMember, NodeID.ToString)
            Add = objNewMember
            objNewMember = Nothing

        End Function

        Default Public ReadOnly Property Item(objIndexKey As Object) As CCXNode
            Get
                Item = CType(mCol(objIndexKey), CCXNode)

            End Get
        End Property

        Public ReadOnly Property Count() As Integer
            Get
                Count = mCol.Count()

            End Get
        End Property

        Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            GetEnumerator = mCol.GetEnumerator()

        End Function

        Public Sub Remove(ByRef objIndexKey As Object)
            mCol.Remove(objIndexKey)

        End Sub

        Public Sub New()
            MyBase.New()
        End Sub

    End Class

#End Region

#Region "Classes"

    Friend Class CCXAPI
        Implements IDisposable

#Region "Member variables"

        Private m_CXIF As CXWebReference.CXIf
        Private m_CXError As CCXError
        Private m_LoggedOn As Boolean
        Private m_TraceMethod As TraceDelegate = Nothing

#End Region

#Region "Public data"

        Friend Property TraceMethod As TraceDelegate
            Get
                Return m_TraceMethod
            End Get
            Set(value As TraceDelegate)
                m_TraceMethod = value
            End Set
        End Property

        Friend ReadOnly Property ErrorDetails() As CCXError
            Get
                Return m_CXError

            End Get
        End Property

#End Region

#Region "Public methods"

        ''' <summary>
        ''' Sends CX_LOGON_WINDOWS with no credentials. Its response does not update the stored
        ''' session, which changes only on CX_LOGON.
        ''' </summary>
        Friend Function LogonAdmin() As Boolean
            Dim responseXElement As XElement
            Dim sSoapException As SoapException
            Dim completed As Boolean
            Dim ns As XNamespace = XNamespace.Get("http://www.avstgroup.com/CXIf")
            Dim elementName As XName = ns.GetName("Completed")

            Dim xRequest As XElement
            completed = False
            Try

                xRequest = New XElement(CXAPIFunctionDeclarations.CX_LOGON_WINDOWS)
                responseXElement = prvCXProcessXElement(xRequest)

                ' With no Completed element, Value is Nothing and CInt turns it into 0, so the
                ' result is False. Non-numeric text throws InvalidCastException, which the
                ' SoapException handler does not catch.
                completed = CInt(responseXElement.Elements(elementName).Value) <> 0

            Catch ex As SoapException
                ' Only SOAP faults fill ErrorDetails before being rethrown. Other exceptions pass
                ' through unchanged, so ErrorDetails may still hold an earlier fault.
                sSoapException = ex
                Me.m_CXError.Number = CType(sSoapException.Detail.FirstChild("nsm:Error").InnerText, UInteger)
                Me.m_CXError.Description = sSoapException.Detail.FirstChild("nsm:Description").InnerText
                Throw sSoapException
            End Try

            Return completed

        End Function

        Friend Function LogonAdmin(AdminID As String, AdminPassword As String) As Boolean
            Dim responseXElement As XElement
            Dim sSoapException As SoapException
            Dim completed As Boolean
            ' Request children are unqualified, while response elements are in the CXIf namespace.
            ' A name in the wrong namespace matches nothing and yields Nothing rather than an
            ' error.
            Dim ns As XNamespace = XNamespace.Get("")
            Dim elementName As XName

            elementName = ns.GetName("UserID")
            ' uIdName holds the Password element name and passwordName holds the LogonType element
            ' name; the assignments below go by those values, not by the variable names.
            Dim uIdName As XName = ns.GetName("Password")
            Dim passwordName As XName = ns.GetName("LogonType")

            Dim resultNs As XNamespace = XNamespace.Get("http://www.avstgroup.com/CXIf")
            Dim resultName As XName = resultNs.GetName("Completed")

            Dim xRequest As XElement
            completed = False
            Try

                'HROM requests changed the way they are expected to be formatted. In RTM the SOAp header element was expected to be <CXLogonRequest>
                'however with HROM we expect an element <soap:Envelope><soap:Body><CXLogonRequest> , 
                'Declare the CXLogonRequest Element and then append this as a node to the envelope element.
                'When further functions are built, the creation of the XREquest can be changed to build the soap envelope.
                xRequest = New XElement(CXAPIFunctionDeclarations.CX_LOGON)
                With xRequest
                    .Elements(elementName).Value = AdminID
                    .Elements(uIdName).Value = AdminPassword
                    ' The LogonType value goes out as the literal text shown. LogonMaibox sends
                    ' its own literal.
                    .Elements(passwordName).Value = "8"

                End With
                responseXElement = prvCXProcessXElement(xRequest)

                completed = CInt(responseXElement.Elements(resultName).Value) <> 0

            Catch ex As SoapException
                sSoapException = ex
                Me.m_CXError.Number = CType(sSoapException.Detail.FirstChild("nsm:Error").InnerText, UInteger)
                Me.m_CXError.Description = sSoapException.Detail.FirstChild("nsm:Description").InnerText
                Throw sSoapException
            End Try

            Return completed

        End Function

        ''' <summary>
        ''' Same request as LogonAdmin with credentials but a different logon type, and an optional
        ''' tenant. The session returned is stored for later calls on this instance.
        ''' </summary>
        Friend Function LogonMaibox(MailboxID As String, MailboxPassword As String, Optional TenantName As String = "") As Boolean
            Dim responseXElement As XElement
            Dim sSoapException As SoapException
            Dim completed As Boolean
            Dim tenantElement As XElement
            Dim ns As XNamespace = XNamespace.Get("")
            Dim elementName As XName

            elementName = ns.GetName("UserID")
            Dim uIdName As XName = ns.GetName("Password")
            Dim passwordName As XName = ns.GetName("LogonType")
            Dim tenantNameName As XName = ns.GetName("TenantName")

            Dim resultNs As XNamespace = XNamespace.Get("http://www.avstgroup.com/CXIf")
            Dim resultName As XName = resultNs.GetName("Completed")

            Dim xRequest As XElement
            completed = False
            Try

                'HROM requests changed the way they are expected to be formatted. In RTM the SOAp header element was expected to be <CXLogonRequest>
                'however with HROM we expect an element <soap:Envelope><soap:Body><CXLogonRequest> , 
                'Declare the CXLogonRequest Element and then append this as a node to the envelope element.
                'When further functions are built, the creation of the XREquest can be changed to build the soap envelope.
                xRequest = New XElement(CXAPIFunctionDeclarations.CX_LOGON)
                With xRequest
                    .Elements(elementName).Value = MailboxID
                    .Elements(uIdName).Value = MailboxPassword
                    .Elements(passwordName).Value = "11"

                    ' An empty or missing tenant sends no TenantName element at all. A given
                    ' tenant is appended as a new child rather than filled into an existing one.
                    If Not String.IsNullOrEmpty(TenantName) Then
                        tenantElement = New XElement(tenantNameName)
                        tenantElement.Add(TenantName)
                        .Add(tenantElement)
                    End If

                End With

                responseXElement = prvCXProcessXElement(xRequest)

                completed = CInt(responseXElement.Elements(resultName).Value) <> 0

            Catch ex As SoapException
                sSoapException = ex
                Me.m_CXError.Number = CType(sSoapException.Detail.FirstChild("nsm:Error").InnerText, UInteger)
                Me.m_CXError.Description = sSoapException.Detail.FirstChild("nsm:Description").InnerText
                Throw sSoapException
            End Try

            Return completed

        End Function

        ''' <summary>
        ''' Clears the stored session only when the server answers without a fault.
        ''' </summary>
        Friend Sub Logoff()

            Dim sSoapException As SoapException

            Try
                Dim xRequest = New XElement(CXAPIFunctionDeclarations.CX_LOGOFF)
                Dim responseXElement = prvCXProcessXElement(xRequest)

            Catch ex As SoapException
                sSoapException = ex
                Me.m_CXError.Number = CType(sSoapException.Detail.FirstChild("nsm:Error").InnerText, UInteger)
                Me.m_CXError.Description = sSoapException.Detail.FirstChild("nsm:Description").InnerText
                Throw sSoapException
            End Try

        End Sub

        Friend Function GetFeatureKeyInfo(FeatureNumber As Integer) As CCXFeatureKeyInfo
            Dim responseXElement As XElement
            Dim sSoapException As SoapException
            Dim ns As XNamespace = XNamespace.Get("")
            Dim elementName As XName

            elementName = ns.GetName("FeatureNum")
            Dim resultNs As XNamespace = XNamespace.Get("http://www.avstgroup.com/CXIf")
            Dim resultName As XName = resultNs.GetName("FeatureKey")
            Dim keyName As XName = resultNs.GetName("Name")
            Dim valueName As XName = resultNs.GetName("Value")

            GetFeatureKeyInfo = Nothing
            Try

                'HROM requests changed the way they are expected to be formatted. In RTM the SOAp header element was expected to be <CXLogonRequest>
                'however with HROM we expect an element <soap:Envelope><soap:Body><CXLogonRequest> , 
                'Declare the CXLogonRequest Element and then append this as a node to the envelope element.
                'When further functions are built, the creation of the XREquest can be changed to build the soap envelope.
                Dim xRequest As New XElement(CXAPIFunctionDeclarations.CX_GET_FEATURE_INFO)
                With xRequest
                    .Elements(elementName).Value = FeatureNumber.ToString
                End With
                responseXElement = prvCXProcessXElement(xRequest)

                GetFeatureKeyInfo = New CCXFeatureKeyInfo
                With GetFeatureKeyInfo
                    .Name = responseXElement.Elements(resultName).Elements(keyName).Value
                    ' A missing Value element gives 0 through CInt, and a missing Name gives
                    ' Nothing.
                    .Value = CInt(responseXElement.Elements(resultName).Elements(valueName).Value)

                End With

            Catch ex As SoapException
                sSoapException = ex
                Me.m_CXError.Number = CType(sSoapException.Detail.FirstChild("nsm:Error").InnerText, UInteger)
                Me.m_CXError.Description = sSoapException.Detail.FirstChild("nsm:Description").InnerText
                Throw sSoapException
            End Try

        End Function

        Friend Function GetCXVersion() As String
            Dim responseXElement As XElement
            Dim sSoapException As SoapException
            Dim ns As XNamespace = XNamespace.Get("http://www.avstgroup.com/CXIf")
            Dim resultName As XName = ns.GetName("Version")

            GetCXVersion = ""
            Try

                'HROM requests changed the way they are expected to be formatted. In RTM the SOAp header element was expected to be <CXLogonRequest>
                'however with HROM we expect an element <soap:Envelope><soap:Body><CXLogonRequest> , 
                'Declare the CXLogonRequest Element and then append this as a node to the envelope element.
                'When further functions are built, the creation of the XREquest can be changed to build the soap envelope.
                Dim xRequest As New XElement(CXAPIFunctionDeclarations.CX_GET_VERSION)
                responseXElement = prvCXProcessXElement(xRequest)

                ' A missing Version element sets the result to Nothing, replacing the empty string
                ' assigned above.
                GetCXVersion = responseXElement.Elements(resultName).Value

            Catch ex As SoapException
                sSoapException = ex
                Me.m_CXError.Number = CType(sSoapException.Detail.FirstChild("nsm:Error").InnerText, UInteger)
                Me.m_CXError.Description = sSoapException.Detail.FirstChild("nsm:Description").InnerText
                Throw sSoapException
            End Try

        End Function

        Friend Function GetManagementData() As CCXManagementData
            Dim responseXElement As XElement
            Dim sSoapException As SoapException
            Dim ns As XNamespace = XNamespace.Get("http://www.avstgroup.com/CXIf")
            Dim resultName As XName = ns.GetName("CXMGMTDATA")
            Dim siteName As XName = ns.GetName("SiteName")
            Dim serialNumber As XName = ns.GetName("SerialNumber")
            Dim serverVersion As XName = ns.GetName("ServerVersion")

            GetManagementData = Nothing
            Try

                'HROM requests changed the way they are expected to be formatted. In RTM the SOAp header element was expected to be <CXLogonRequest>
                'however with HROM we expect an element <soap:Envelope><soap:Body><CXLogonRequest> , 
                'Declare the CXLogonRequest Element and then append this as a node to the envelope element.
                'When further functions are built, the creation of the XREquest can be changed to build the soap envelope.
                Dim xRequest As New XElement(CXAPIFunctionDeclarations.CX_GET_MGMT_DATA)
                responseXElement = prvCXProcessXElement(xRequest)

                GetManagementData = New CCXManagementData
                With GetManagementData
                    ' Missing fields leave the matching properties as Nothing rather than empty
                    ' strings.
                    .SiteName = responseXElement.Elements(resultName).Elements(siteName).Value
                    .SerialNumber = responseXElement.Elements(resultName).Elements(serialNumber).Value
                    .ServerVersion = responseXElement.Elements(resultName).Elements(serverVersion).Value

                End With

            Catch ex As SoapException
                sSoapException = ex
                Me.m_CXError.Number = CType(sSoapException.Detail.FirstChild("nsm:Error").InnerText, UInteger)
                Me.m_CXError.Description = sSoapException.Detail.FirstChild("nsm:Description").InnerText
                Throw sSoapException
            End Try

        End Function

        Friend Function GetTeamQRole(MailboxID As String) As CXTeamQRoles
            Dim responseXElement As XElement
            Dim sSoapException As SoapException
            Dim ns As XNamespace = XNamespace.Get("")
            Dim elementName As XName = ns.GetName("MBID")

            Dim teamqNs As XNamespace = XNamespace.Get("http://www.avstgroup.com/CXIf")
            Dim teamqResultName As XName = teamqNs.GetName("TeamQRole")

            Try

                Dim xRequest = New XElement(CXAPIFunctionDeclarations.CX_MB_GET)
                With xRequest
                    .Elements(elementName).Value = MailboxID
                End With

                responseXElement = prvCXProcessXElement(xRequest)

                ' Descendants finds TeamQRole at any depth. When it is absent, Value is Nothing
                ' and the role falls to None, as does any text other than "1" or "2".
                GetTeamQRole = prvGetTeamQRoleEnumValue(responseXElement.Descendants(teamqResultName).Value)

            Catch ex As SoapException
                sSoapException = ex
                Me.m_CXError.Number = CType(sSoapException.Detail.FirstChild("nsm:Error").InnerText, UInteger)
                Me.m_CXError.Description = sSoapException.Detail.FirstChild("nsm:Description").InnerText
                Throw sSoapException
            End Try

        End Function

        Private Function prvGetTeamQRoleEnumValue(TeamQRoleString As String) As CXTeamQRoles
            Select Case TeamQRoleString
                Case "1" : Return CXTeamQRoles.Supervisor
                Case "2" : Return CXTeamQRoles.Agent
                Case Else : Return CXTeamQRoles.None
            End Select
        End Function

        Friend Function GetTTSLanguagesXml() As String
            Dim responseXElement As XElement
            Dim sSoapException As SoapException
            Dim ns As XNamespace = XNamespace.Get("http://www.avstgroup.com/CXIf")
            Dim resultElementName As XName = ns.GetName("TTSLanguages")
            Dim qresult As IEnumerable(Of XElement)

            GetTTSLanguagesXml = ""
            Try

                Dim xRequest = New XElement(CXAPIFunctionDeclarations.CX_MAILBOX_DEFAULTS)
                responseXElement = prvCXProcessXElement(xRequest)

                qresult = From language In responseXElement.Descendants(resultElementName) Select language
                ' Only the first TTSLanguages element is returned, unformatted. With none, the
                ' result stays an empty string.
                If qresult.Count > 0 Then
                    Dim languageElement As XElement = qresult(0)
                    GetTTSLanguagesXml = languageElement.ToString(SaveOptions.DisableFormatting)
                End If

            Catch ex As SoapException
                sSoapException = ex
                Me.m_CXError.Number = CType(sSoapException.Detail.FirstChild("nsm:Error").InnerText, UInteger)
                Me.m_CXError.Description = sSoapException.Detail.FirstChild("nsm:Description").InnerText
                Throw sSoapException
            End Try

        End Function

        Friend Function GetTTSLanguageList() As List(Of CCXLanguage)
            Dim responseXElement As XElement
            Dim sSoapException As SoapException
            Dim ns As XNamespace = XNamespace.Get("http://www.avstgroup.com/CXIf")
            Dim resultElementName As XName = ns.GetName("TTSLanguages")
            Dim languageElementName As XName = ns.GetName("Language")
            Dim languageIndexName As XName = ns.GetName("Index")
            Dim languageNumberName As XName = ns.GetName("Number")
            Dim languageNameName As XName = ns.GetName("Name")
            Dim qresult As IEnumerable(Of XElement)
            Dim returnList As New List(Of CCXLanguage)

            Try

                Dim xRequest = New XElement(CXAPIFunctionDeclarations.CX_MAILBOX_DEFAULTS)
                responseXElement = prvCXProcessXElement(xRequest)

                qresult = From language In responseXElement.Descendants(resultElementName).Elements(languageElementName) Select language
                For Each item As XElement In qresult
                    ' A missing Index or Number converts to 0. If the response has no TTSLanguages
                    ' entries, the list comes back empty.
                    returnList.Add(New CCXLanguage(Convert.ToInt32(item.Elements(languageIndexName).Value), Convert.ToInt32(item.Elements(languageNumberName).Value), item.Elements(languageNameName).Value))
                Next


            Catch ex As SoapException
                sSoapException = ex
                Me.m_CXError.Number = CType(sSoapException.Detail.FirstChild("nsm:Error").InnerText, UInteger)
                Me.m_CXError.Description = sSoapException.Detail.FirstChild("nsm:Description").InnerText
                Throw sSoapException
            End Try
            Return returnList
        End Function
        Friend Function GetNodeList() As CCXNodeList
            Dim responseXElement As XElement
            Dim sSoapException As SoapException
            Dim ns As XNamespace = XNamespace.Get("http://www.avstgroup.com/CXIf")
            Dim resultName As XName = ns.GetName("CXNode")
            Dim nodeID As XName = ns.GetName("CXNodeID")
            Dim siteName As XName = ns.GetName("Name")
            Dim netAddr As XName = ns.GetName("NetAddr")
            Dim role As XName = ns.GetName("Role")
            Dim isLocal As XName = ns.GetName("IsLocal")
            Dim qresult As IEnumerable(Of XElement)

            GetNodeList = Nothing
            Try

                'HROM requests changed the way they are expected to be formatted. In RTM the SOAp header element was expected to be <CXLogonRequest>
                'however with HROM we expect an element <soap:Envelope><soap:Body><CXLogonRequest> , 
                'Declare the CXLogonRequest Element and then append this as a node to the envelope element.
                'When further functions are built, the creation of the XREquest can be changed to build the soap envelope.
                Dim xRequest = New XElement(CXAPIFunctionDeclarations.CX_GET_NODE_LIST)
                responseXElement = prvCXProcessXElement(xRequest)

                GetNodeList = New CCXNodeList
                qresult = From node In responseXElement.Descendants(resultName) Select node
                For Each item As XElement In qresult
                    ' CBool of the Short gives False only for "0"; any other number counts as
                    ' local. Missing or non-numeric fields make the conversions throw.
                    GetNodeList.Add(CInt(item.Elements(nodeID).Value), item.Elements(siteName).Value, item.Elements(netAddr).Value, CType(item.Elements(role).Value, Short), CBool(CType(item.Elements(isLocal).Value, Short)))
                Next

            Catch ex As SoapException
                sSoapException = ex
                Me.m_CXError.Number = CType(sSoapException.Detail.FirstChild("nsm:Error").InnerText, UInteger)
                Me.m_CXError.Description = sSoapException.Detail.FirstChild("nsm:Description").InnerText
                Throw sSoapException
            End Try

        End Function

        ''' <summary>
        ''' Reads the header fields and every line of one node's status. NodeID and LastSnapShotTime
        ''' are sent only when positive.
        ''' </summary>
        Friend Function GetNodeLineStatus(NodeID As Integer, LastSnapShotTime As Long) As CCXNodeLineStatus
            Dim responseXElement As XElement
            Dim sSoapException As SoapException
            Dim valueElement As XElement

            Dim ns As XNamespace = XNamespace.Get("")
            Dim CXNodeID As XName = ns.GetName("CXNodeID")
            Dim SnapShotTime As XName = ns.GetName("SnapShotTime")

            Dim returns As XNamespace = XNamespace.Get("http://www.avstgroup.com/CXIf")
            Dim CXNode As XName = returns.GetName("CXNode")
            Dim CurrentSpeechAllocations As XName = returns.GetName("CurrentSpeechAllocations")
            Dim CXNodeIDResult As XName = returns.GetName("CXNodeID")
            Dim SnapShotTimeResult As XName = returns.GetName("SnapShotTime")
            Dim NodeLines As XName = returns.GetName("NodeLines")
            Dim LineStatus As XName = returns.GetName("LineStatus")
            Dim LineID As XName = returns.GetName("LineID")
            Dim GlobalXSection As XName = returns.GetName("GlobalXSection")
            Dim LineExtn As XName = returns.GetName("LineExtn")
            Dim LineStateStart As XName = returns.GetName("LineStateStart")
            Dim LineState As XName = returns.GetName("LineState")
            Dim CallState As XName = returns.GetName("CallState")
            Dim CallStateStart As XName = returns.GetName("CallStateStart")
            Dim CallStart As XName = returns.GetName("CallStart")
            Dim Display As XName = returns.GetName("Display")
            Dim MBID As XName = returns.GetName("MBID")
            Dim ProcID As XName = returns.GetName("ProcID")

            Dim qresult As IEnumerable(Of XElement)

            GetNodeLineStatus = Nothing
            Try

                'HROM requests changed the way they are expected to be formatted. In RTM the SOAp header element was expected to be <CXLogonRequest>
                'however with HROM we expect an element <soap:Envelope><soap:Body><CXLogonRequest> , 
                'Declare the CXLogonRequest Element and then append this as a node to the envelope element.
                'When further functions are built, the creation of the XREquest can be changed to build the soap envelope.
                Dim xRequest = New XElement(CXAPIFunctionDeclarations.CX_GET_LINE_STATUS)
                With xRequest
                    ' Zero or negative values send no CXNodeID or SnapShotTime element, so 0 is
                    ' how a caller leaves either one out of the request.
                    If NodeID > 0 Then
                        valueElement = New XElement(CXNodeID)
                        valueElement.Add(NodeID.ToString)
                        ' New XElement(valueElement) adds a copy, so the same variable can be
                        ' rebuilt for the next element.
                        .Add(New XElement(valueElement))
                    End If

                    If LastSnapShotTime > 0 Then
                        valueElement = New XElement(SnapShotTime)
                        valueElement.Add(LastSnapShotTime.ToString)
                        .Add(New XElement(valueElement))
                    End If

                End With
                responseXElement = prvCXProcessXElement(xRequest)

                GetNodeLineStatus = New CCXNodeLineStatus
                With GetNodeLineStatus
                    ' The node header is read from the first CXNode directly under the response.
                    ' The line entries below come from CXNode elements under NodeLines.
                    .CurrentSpeechAllocations = CInt(responseXElement.Elements(CXNode).Elements(CurrentSpeechAllocations).Value)
                    .NodeID = CInt(responseXElement.Elements(CXNode).Elements(CXNodeIDResult).Value)
                    .SnapShotTime = CLng(responseXElement.Elements(CXNode).Elements(SnapShotTimeResult).Value)
                End With

                ' No LineStatus elements leaves LineStatus as an empty collection, not Nothing.
                qresult = From node In responseXElement.Elements(NodeLines).Elements(CXNode).Elements(LineStatus) Select node
                For Each item As XElement In qresult
                    ' Convert.ToInt32 and Convert.ToInt64 give 0 for a missing element, whose
                    ' Value is Nothing. Empty or non-numeric text throws FormatException.
                    GetNodeLineStatus.LineStatus.Add(Convert.ToInt32(item.Elements(LineID).Value), Convert.ToInt32(item.Elements(GlobalXSection).Value), _
                                                   item.Elements(LineExtn).Value, Convert.ToInt64(item.Elements(LineStateStart).Value), _
                                                   Convert.ToInt32(item.Elements(LineState).Value), Convert.ToInt32(item.Elements(CallState).Value), _
                                                   Convert.ToInt64(item.Elements(CallStateStart).Value), Convert.ToInt64(item.Elements(CallStart).Value), _
                                                   item.Elements(Display).Value, item.Elements(MBID).Value, Convert.ToInt64(item.Elements(ProcID).Value))
                Next

            Catch ex As SoapException
                sSoapException = ex
                Me.m_CXError.Number = CType(sSoapException.Detail.FirstChild("nsm:Error").InnerText, UInteger)
                Me.m_CXError.Description = sSoapException.Detail.FirstChild("nsm:Description").InnerText
                Throw sSoapException
            End Try

        End Function

        ''' <summary>
        ''' Every call goes through here: stored session values go into the request, the proxy is
        ''' called, and the session is updated after CX_LOGON or CX_LOGOFF.
        ''' </summary>
        Private Function prvCXProcessXElement(xRequest As XElement) As XElement
            Dim requestXmlElement As Xml.XmlElement
            Dim responseXmnlElement As Xml.XmlElement

            Dim xNsName As XNamespace = XNamespace.Get("")
            Dim xLogonTypeName As XName = xNsName.GetName("LogonType")
            Dim xSessonIDName As XName = xNsName.GetName("SessionID")
            Dim xSessonInstanceIDName As XName = xNsName.GetName("SessionInstanceID")

            Dim xResultNsName As XNamespace = XNamespace.Get("http://www.avstgroup.com/CXIf")
            Dim xResultSessonIDName As XName = xResultNsName.GetName("SessionID")
            Dim xResultSessonInstanceIDName As XName = xResultNsName.GetName("SessionInstanceID")

            Dim responseXElement As XElement

            ' Static locals in an instance method belong to that CCXAPI instance, so each instance
            ' keeps its own session ID and instance ID across calls until a CX_LOGON or CX_LOGOFF
            ' response replaces them.
            Static VB6CXID As String = ""
            Static VB6CXInstanceID As String = ""

            'If LoginID is set to "Server" then we are logging on as a windows user,
            'In Windows user mode we get a new session by setting the sessionID and SessionInstanceID to empty
            'If we are logging on as a mailbox user or an administrator then if we have a session ID available then use it
            'otehrwise do not set the sessionID to empty as may lose the user, always set the sessionInstanceID to empty

            If String.Compare(xRequest.Name.ToString, CXAPIFunctionDeclarations.CX_LOGON.Name.ToString, True) = 0 Then
                ' For logon only the request name, logon type and proxy URL are traced; the user
                ' ID and password elements are never written to the trace.
                prvWriteTraceMessage(String.Format("Request={0}. Type={1}. Server='{2}'", xRequest.Name.ToString, xRequest.Elements(xLogonTypeName).Value, m_CXIF.Url))
            Else
                prvWriteTraceMessage("Request=" & xRequest.Name.ToString)
            End If

            ' Value assignment only fills a SessionID or SessionInstanceID element the request
            ' already holds. A request without those elements goes out with no session values.
            If xRequest.Elements(xSessonIDName) IsNot Nothing Then xRequest.Elements(xSessonIDName).Value = VB6CXID
            If xRequest.Elements(xSessonInstanceIDName) IsNot Nothing Then xRequest.Elements(xSessonInstanceIDName).Value = VB6CXInstanceID

            ' The proxy takes and returns System.Xml elements, so the request is copied into an
            ' XmlDocument node here and the response is read back into an XElement below.
            requestXmlElement = CType(New Xml.XmlDocument().ReadNode(xRequest.CreateReader), System.Xml.XmlElement)
            responseXmnlElement = m_CXIF.CXProcessXML(requestXmlElement)

            responseXElement = XElement.Load(responseXmnlElement.CreateNavigator.ReadSubtree)
            ' Session values are taken from any CX_LOGON response that returns without a SOAP
            ' fault, whatever its Completed value. The name match is case-insensitive on the full
            ' expanded name. CX_LOGON_WINDOWS responses do not match, so they leave the stored
            ' session unchanged.
            If String.Compare(xRequest.Name.ToString, CXAPIFunctionDeclarations.CX_LOGON.Name.ToString, True) = 0 Then

                VB6CXID = responseXElement.Elements(xResultSessonIDName).Value
                VB6CXInstanceID = responseXElement.Elements(xResultSessonInstanceIDName).Value
                m_LoggedOn = True

            ElseIf String.Compare(xRequest.Name.ToString, CXAPIFunctionDeclarations.CX_LOGOFF.Name.ToString, True) = 0 Then

                VB6CXID = ""
                VB6CXInstanceID = ""
                m_LoggedOn = False

            End If

            Return responseXElement
        End Function

#End Region

#Region "New and Destroy"

        Friend Sub New()
            MyBase.New()

            m_CXIF = New CXWebReference.CXIf
            m_CXError = New CCXError
            m_LoggedOn = False
        End Sub

        ''' <summary>
        ''' Create a CXAPI object. For HROM and newer <paramref name="CXServerAddress"/> may specify
        ''' the server port. The default for HROM and later is 18276 for HTTP, 18277 for HTTPS.
        ''' For RTM the default port is 80 for HTTP. RTM does not support HTTPS.
        ''' </summary>
        ''' <param name="CXServerAddress">The name of the server to which a connection is required. For HROM+ may specify port number</param>
        ''' <remarks></remarks>
        Friend Sub New(CXServerAddress As String)
            MyBase.New()

            m_CXIF = New CXWebReference.CXIf
            ' Throws ArgumentException for an address that cannot be made into a URL, before any
            ' request is sent.
            m_CXIF.Url = prvCreateServerAddressUrl(CXServerAddress)

            m_CXError = New CCXError
            m_LoggedOn = False
        End Sub

        ''' <summary>
        ''' Turns a server name, IP or URI into the service URL. Scheme, bracketing and port are
        ''' filled in where missing, and an unusable address throws.
        ''' </summary>
        Private Function prvCreateServerAddressUrl(serverAddress As String) As String
            Dim cxifUri As Uri = New Uri(My.Settings.TeamQReports_CXWebReference_CXIf)

            ' An empty address returns the configured default URL as it is, with no port
            ' adjustment.
            If String.IsNullOrEmpty(serverAddress) Then
                Return cxifUri.ToString
            End If

            Dim serverUri As Uri = Nothing

            'if server address is not void of a scheme, and is not a name acconding to Windows rules, then try
            'to create a Uri with a HTTP scheme. Unless we are able to create the new Uri, the Uri variable remains nothing.
            'If a Host name was created, and the host name then is not a regular name, set uri to nothing.

            If Uri.TryCreate(serverAddress, UriKind.Absolute, serverUri) Then
                ' A full URI whose host type is Unknown, or which has no host, is discarded so that
                ' the bare-name and IP steps below can try the address again.
                If serverUri.HostNameType = UriHostNameType.Unknown OrElse String.IsNullOrEmpty(serverUri.Host) Then
                    serverUri = Nothing
                End If
            End If

            ' With no usable scheme, the scheme follows the port: an address ending in ":18277"
            ' gets https, anything else gets http.
            If serverUri Is Nothing AndAlso serverAddress.IndexOf("://", StringComparison.Ordinal) < 0 Then
                If serverAddress.EndsWith(":18277") Then
                    Uri.TryCreate(String.Format("https://{0}", serverAddress), UriKind.Absolute, serverUri)
                Else
                    Uri.TryCreate(String.Format("http://{0}", serverAddress), UriKind.Absolute, serverUri)
                End If

                'if we suceeded in creating a Uri, verify that the host name type is not Unknown. Required because on Windows any
                'address which is a valid name will be parsed as a host name. If the address is not a valid name, the host name
                'type should be Unknown.

                If serverUri IsNot Nothing Then
                    If serverUri.HostNameType = UriHostNameType.Unknown Then
                        serverUri = Nothing
                    End If
                End If
            End If

            'As a final check, see if the serveraddress is an IP address (IPv4 or IPv6). If so, arrange for
            'the host type name to be enclosed in square brackets. Windows will parse an IP address as a host name
            'and so if it mangaged to parse the server address as an IP address it may need to arrange the format
            'as required by the class Uri.

            If serverUri Is Nothing Then
                Dim ip As System.Net.IPAddress = Nothing
                ' IP literals that failed as plain names are retried inside square brackets, the
                ' form Uri needs for IPv6 hosts.
                If System.Net.IPAddress.TryParse(serverAddress, ip) Then
                    If Uri.TryCreate(String.Format("http://[{0}]", serverAddress), UriKind.Absolute, serverUri) Then
                        If serverUri.HostNameType = UriHostNameType.Unknown Then
                            serverUri = Nothing
                        End If
                    End If
                End If
            End If

            If serverUri IsNot Nothing Then
                'if the server address is good, OK, check the port. If no port has been specified scheme http
                'we use port 18276, scheme https we use port 18277.

                If serverUri.IsDefaultPort Then
                    If Not serverUri.OriginalString.EndsWith(":" & serverUri.Port.ToString) Then
                        If serverUri.Scheme.Equals("https", StringComparison.OrdinalIgnoreCase) Then
                            Uri.TryCreate(String.Format("https://{0}:18277", serverUri.Host), UriKind.Absolute, serverUri)
                        Else
                            Uri.TryCreate(String.Format("http://{0}:18276", serverUri.Host), UriKind.Absolute, serverUri)
                        End If
                    End If
                End If
            Else
                ' Only an address that none of the steps above could turn into a usable URI
                ' reaches this point.
                Throw New ArgumentException(String.Format("Invalid server address: '{0}'", serverAddress))
            End If

            Return serverUri.ToString
        End Function

#End Region

#Region "Trace"
        Friend Delegate Sub TraceDelegate(TraceMessage As String)


        Private Sub prvWriteTraceMessage(TraceMessage As String)
            ' With no trace method set, tracing is a no-op.
            If m_TraceMethod IsNot Nothing Then
                m_TraceMethod("CCXAPI: " & TraceMessage)
            End If

        End Sub
#End Region

#Region " IDisposable Support "

        Private disposedValue As Boolean = False

        ' IDisposable
        Protected Overridable Sub Dispose(disposing As Boolean)
            ' Dispose only drops the proxy and error references. Any later call on this instance
            ' fails with NullReferenceException.
            If Not Me.disposedValue Then
                If disposing Then
                    Me.m_CXIF = Nothing
                    Me.m_CXError = Nothing
                End If

            End If
            Me.disposedValue = True
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            ' Do not change this code.  Put cleanup code in Dispose(disposing As Boolean) above.
            Dispose(True)
            GC.SuppressFinalize(Me)
        End Sub

#End Region

    End Class

#End Region

End Module
