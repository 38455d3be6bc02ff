' Stand-in of the CX voice server's SOAP service (CXIf.CXProcessXML): answers the XML commands that
' TeamQDesktop and TeamQReports send, from this process's own state. Mailboxes, nodes, dial plan and
' TTS languages come from mailboxes.xml; sessions, lines, joins and recording objects live in memory.
' A telephony line is a device, so a line here is a simple state: a call to a number that no other
' line is using connects at once, one that is in use answers Busy, and a recording is silence of the
' recorded length. Recordings are served from the recordings/ folder.

''' <summary>A CX error, sent as a SOAP fault. The client reads CXNumber = (HRESULT And &amp;HFFFF) - &amp;H1FF.</summary>
Public Class CXFault
    Inherits Exception

    Public ReadOnly Property CXNumber As Integer

    Public Sub New(number As Integer, description As String)
        MyBase.New(description)
        CXNumber = number
    End Sub

    Public ReadOnly Property HResult32 As UInteger
        Get
            Return &H80040000UI Or CUInt(CXNumber + &H1FF)
        End Get
    End Property
End Class

''' <summary>
''' 4400, 4401, 5306 and 5319 are the numbers the programs test; the others are this stand-in's own.
''' </summary>
Public Module CXErrors
    Public Const UnknownRequest As Integer = 4000
    Public Const InvalidSession As Integer = 4001
    Public Const LogonFailed As Integer = 4002
    Public Const MailboxNotFound As Integer = 4003
    Public Const LogonTypeNotAvailable As Integer = 4004
    Public Const InvalidValue As Integer = 4005
    Public Const DialPlanFailed As Integer = 4400
    Public Const PermissionFailed As Integer = 4401
    Public Const ObjectNotFound As Integer = 4402
    Public Const ObjectNotOpen As Integer = 4403
    Public Const LineAlreadyAttached As Integer = 5300
    Public Const NoLineAvailable As Integer = 5301
    Public Const InvalidJoinKey As Integer = 5302
    Public Const NoTransfer As Integer = 5303
    Public Const NotRecording As Integer = 5304
    Public Const LineNotConnected As Integer = 5306
    Public Const NotPossible As Integer = 5319
End Module

Public Class CXService

    ' Call progress numbers as the programs read them (Ring 0, Busy 1, Connected 5), line states
    ' (Open 4) and call states (OnHook 1, CallOut 4).
    Private Const ProgressRing As Integer = 0
    Private Const ProgressBusy As Integer = 1
    Private Const ProgressConnected As Integer = 5
    Private Const LineStateOpen As Integer = 4
    Private Const CallStateOnHook As Integer = 1
    Private Const CallStateCallOut As Integer = 4
    ' Recordings are 8 kHz 16-bit mono PCM: 16 bytes a millisecond.
    Private Const BytesPerMs As Integer = 16

    Private Class Session
        Public ID As String
        Public InstanceID As String
        Public Mailbox As XElement
        Public Line As Line
        Public ReadOnly OpenFiles As New Dictionary(Of String, Byte())(StringComparer.OrdinalIgnoreCase)
    End Class

    Private Class Node
        Public CXNodeID As Integer
        Public Data As XElement
        Public ReadOnly Lines As New List(Of Line)
    End Class

    Private Class Line
        Public Node As Node
        Public LineID As Integer
        Public Extension As String
        Public LineStateStart As Long
        Public CallState As Integer = CallStateOnHook
        Public CallStateStart As Long
        Public CallStart As Long
        Public Owner As Session
        Public Phone As String
        Public Connected As Boolean
        Public TransferPhone As String
        Public TransferPending As Boolean
        Public JoinKey As String
        Public JoinedTo As Line
        Public Recording As CXObject
        Public RecordingStarted As DateTime
    End Class

    Private Class CXObject
        Public ID As String
        Public Owner As Session
        Public ReadOnly Pcm As New MemoryStream()
    End Class

    Private ReadOnly _lock As New Object()
    Private ReadOnly _config As XElement
    Private ReadOnly _recordingsFolder As String
    Private ReadOnly _listenAddress As String
    Private ReadOnly _sessions As New Dictionary(Of String, Session)
    Private ReadOnly _nodes As New List(Of Node)
    Private ReadOnly _objects As New Dictionary(Of String, CXObject)
    Private _lastInstanceID As Integer = 0
    Private _lastObjectID As Long = 200000000

    Public Sub New(dataFolder As String, listenAddress As String)
        _config = XElement.Load(Path.Combine(dataFolder, "mailboxes.xml"))
        _recordingsFolder = Path.Combine(dataFolder, "recordings")
        ' Object IDs go on after those of the recordings kept by earlier runs: a server never repeats one.
        If Directory.Exists(_recordingsFolder) Then
            For Each f As String In Directory.EnumerateFiles(_recordingsFolder, "*.wav", SearchOption.AllDirectories)
                Dim id As Long
                If Long.TryParse(Path.GetFileNameWithoutExtension(f), id) Then _lastObjectID = Math.Max(_lastObjectID, id)
            Next
        End If
        _listenAddress = listenAddress
        Dim started As Long = UnixNow()
        For Each n As XElement In _config.<Nodes>.<Node>
            Dim node As New Node With {.CXNodeID = CInt(n.@CXNodeID), .Data = n}
            For i As Integer = 1 To CInt(n.@Lines)
                node.Lines.Add(New Line With {.Node = node, .LineID = node.CXNodeID * 100 + i,
                                              .Extension = (7000 + node.CXNodeID * 100 + i).ToString(),
                                              .LineStateStart = started, .CallStateStart = started})
            Next
            _nodes.Add(node)
        Next
    End Sub

    ''' <summary>Answers one command; the reply's children are the fields the client reads.</summary>
    Public Function Process(command As XElement) As XElement
        Dim name As String = command.Name.LocalName
        Dim fields As IEnumerable(Of XElement)
        SyncLock _lock
            Select Case name
                Case "CXLogon"
                    fields = Logon(command)
                Case "CXGetVersionInfo"
                    fields = {<cx:Version><%= _config.@Version %></cx:Version>}
                Case Else
                    fields = Dispatch(name, SessionOf(command), command)
            End Select
        End SyncLock
        Return New XElement(GetXmlNamespace(cx) + (name & "Response"), fields)
    End Function

    Private Function Dispatch(name As String, s As Session, req As XElement) As IEnumerable(Of XElement)
        Select Case name
            Case "CXLogoff" : Return Logoff(s)
            Case "CXMBGet" : Return MBGet(req)
            Case "CXMailboxDefaults" : Return MailboxDefaults()
            Case "CXGetMgmtData" : Return GetMgmtData()
            Case "CXNodeListGet" : Return NodeListGet()
            Case "CXGetLineStatus" : Return GetLineStatus(req)
            Case "CXDialPlanValidate" : Return {<cx:DialString><%= ValidPhone(req.<Phone>.Value) %></cx:DialString>}
            Case "CXObjectOpen" : Return ObjectOpen(s, req)
            Case "CXObjectDownload" : Return ObjectDownload(s, req)
            Case "CXLMLineAttach" : Return LineAttach(s, req)
            Case "CXLMLineDetach" : Return LineDetach(s, req)
            Case "CXLMLineTransferSupportedGet" : Return TransferSupportedGet(s, req)
            Case "CXLMLineTransferStart" : Return TransferStart(s, req)
            Case "CXLMLineTransferEnd" : Return TransferEnd(s, req)
            Case "CXLMLineJoinAuthKeyGet" : Return JoinAuthKeyGet(s)
            Case "CXLMLineJoin" : Return LineJoin(s, req)
            Case "CXLMLineJoinWait" : Return LineJoinWait(s, req)
            Case "CXLMLineUnjoin" : Return LineUnjoin(s)
            Case "CXLMObjectCreate" : Return ObjectCreate(s)
            Case "CXLMObjectClose" : Return ObjectClose(s, req)
            Case "CXLMLineJoinRecordingStart" : Return RecordingStart(s, req)
            Case "CXLMLineJoinRecordingStop" : Return RecordingStop(s)
            Case Else : Throw New CXFault(UnknownRequest, String.Format("Unknown request '{0}'", name))
        End Select
    End Function

#Region "Sessions and mailboxes"

    Private Function Logon(req As XElement) As IEnumerable(Of XElement)
        If req.<LogonType>.Value <> "11" OrElse req.<AuthType>.Value = "1" Then
            Throw New CXFault(LogonTypeNotAvailable, String.Format("Logon type {0} is not available", req.<LogonType>.Value))
        End If
        Dim mb As XElement = Mailbox(req.<UserID>.Value)
        Dim tenant As String = req.<TenantName>.Value
        If mb Is Nothing OrElse mb.@SecurityCode <> req.<Password>.Value OrElse
           (Not String.IsNullOrEmpty(tenant) AndAlso Not String.Equals(tenant, mb.@Tenant, StringComparison.OrdinalIgnoreCase)) Then
            Throw New CXFault(LogonFailed, "Invalid mailbox or security code")
        End If
        _lastInstanceID += 1
        Dim s As New Session With {.ID = Guid.NewGuid().ToString("N").ToUpperInvariant(), .InstanceID = _lastInstanceID.ToString(), .Mailbox = mb}
        _sessions.Add(s.ID, s)
        Return {<cx:Completed>1</cx:Completed>, <cx:SessionID><%= s.ID %></cx:SessionID>, <cx:SessionInstanceID><%= s.InstanceID %></cx:SessionInstanceID>}
    End Function

    Private Function SessionOf(req As XElement) As Session
        Dim s As Session = Nothing
        If Not _sessions.TryGetValue(If(req.<SessionID>.Value, ""), s) OrElse s.InstanceID <> req.<SessionInstanceID>.Value Then
            Throw New CXFault(InvalidSession, "Invalid or expired session")
        End If
        Return s
    End Function

    Private Function Logoff(s As Session) As IEnumerable(Of XElement)
        If s.Line IsNot Nothing Then Release(s.Line)
        s.Line = Nothing
        For Each obj As CXObject In _objects.Values.Where(Function(o) o.Owner Is s).ToList()
            StopRecordingInto(obj)
            _objects.Remove(obj.ID)
        Next
        _sessions.Remove(s.ID)
        Return {}
    End Function

    Private Function Mailbox(mbid As String) As XElement
        Return _config.<Mailboxes>.<Mailbox>.FirstOrDefault(Function(m) m.@MBID = mbid)
    End Function

    Private Function MBGet(req As XElement) As IEnumerable(Of XElement)
        Dim mb As XElement = Mailbox(req.<MBID>.Value)
        If mb Is Nothing Then Throw New CXFault(MailboxNotFound, String.Format("Mailbox {0} not found", req.<MBID>.Value))
        Return {<cx:Mailbox>
                    <cx:MBID><%= mb.@MBID %></cx:MBID>
                    <cx:Name><%= mb.@Name %></cx:Name>
                    <cx:Extension><%= mb.@Extension %></cx:Extension>
                    <cx:TenantName><%= mb.@Tenant %></cx:TenantName>
                    <cx:TeamQRole><%= mb.@TeamQRole %></cx:TeamQRole>
                </cx:Mailbox>}
    End Function

    Private Function MailboxDefaults() As IEnumerable(Of XElement)
        Dim tts As XElement = _config.<MailboxDefaults>.<TTSLanguages>.First()
        Return {<cx:TTSLanguages>
                    <cx:Default><%= tts.@Default %></cx:Default>
                    <%= From l In tts.<Language> Select
                        <cx:Language>
                            <cx:Index><%= l.@Index %></cx:Index>
                            <cx:Number><%= l.@Number %></cx:Number>
                            <cx:Name><%= l.@Name %></cx:Name>
                        </cx:Language> %>
                </cx:TTSLanguages>}
    End Function

    Private Function GetMgmtData() As IEnumerable(Of XElement)
        Return {<cx:CXMGMTDATA>
                    <cx:SiteName><%= _config.@SiteName %></cx:SiteName>
                    <cx:SerialNumber><%= _config.@SerialNumber %></cx:SerialNumber>
                    <cx:ServerVersion><%= _config.@Version %></cx:ServerVersion>
                </cx:CXMGMTDATA>}
    End Function

#End Region

#Region "Nodes, lines and dial plan"

    Private Shared Function UnixNow() As Long
        Return DateTimeOffset.UtcNow.ToUnixTimeSeconds()
    End Function

    Private Function NodeListGet() As IEnumerable(Of XElement)
        Return {<cx:CXNodeList>
                    <%= From n In _nodes Select
                        <cx:CXNode>
                            <cx:CXNodeID><%= n.CXNodeID %></cx:CXNodeID>
                            <cx:Name><%= n.Data.@Name %></cx:Name>
                            <cx:NetAddr><%= n.Data.@NetAddr %></cx:NetAddr>
                            <cx:Role><%= n.Data.@Role %></cx:Role>
                            <cx:IsLocal><%= If(n.Data.@NetAddr = _listenAddress, 1, 0) %></cx:IsLocal>
                        </cx:CXNode> %>
                </cx:CXNodeList>}
    End Function

    ''' <summary>With a SnapShotTime, only the lines that changed since then are listed.</summary>
    Private Function GetLineStatus(req As XElement) As IEnumerable(Of XElement)
        Dim node As Node = NodeOf(req.<CXNodeID>.Value)
        Dim since As Long = If(String.IsNullOrEmpty(req.<SnapShotTime>.Value), 0, Long.Parse(req.<SnapShotTime>.Value))
        Dim lines = node.Lines.Where(Function(l) Math.Max(l.LineStateStart, l.CallStateStart) >= since)
        Return {<cx:CXNode>
                    <cx:CXNodeID><%= node.CXNodeID %></cx:CXNodeID>
                    <cx:SnapShotTime><%= UnixNow() %></cx:SnapShotTime>
                    <cx:CurrentSpeechAllocations><%= node.Lines.Where(Function(l) l.Recording IsNot Nothing).Count() %></cx:CurrentSpeechAllocations>
                </cx:CXNode>,
                <cx:NodeLines>
                    <cx:CXNode>
                        <cx:CXNodeID><%= node.CXNodeID %></cx:CXNodeID>
                        <%= From l In lines Select
                            <cx:LineStatus>
                                <cx:LineID><%= l.LineID %></cx:LineID>
                                <cx:GlobalXSection><%= node.Data.@SwitchSectionID %></cx:GlobalXSection>
                                <cx:LineExtn><%= l.Extension %></cx:LineExtn>
                                <cx:LineStateStart><%= l.LineStateStart %></cx:LineStateStart>
                                <cx:LineState><%= LineStateOpen %></cx:LineState>
                                <cx:CallState><%= l.CallState %></cx:CallState>
                                <cx:CallStateStart><%= l.CallStateStart %></cx:CallStateStart>
                                <cx:CallStart><%= l.CallStart %></cx:CallStart>
                                <cx:Display><%= If(l.TransferPhone, l.Phone) %></cx:Display>
                                <cx:MBID><%= If(l.Owner Is Nothing, "", l.Owner.Mailbox.@MBID) %></cx:MBID>
                                <cx:ProcID><%= If(l.Owner Is Nothing, "0", l.Owner.InstanceID) %></cx:ProcID>
                            </cx:LineStatus> %>
                    </cx:CXNode>
                </cx:NodeLines>}
    End Function

    ''' <summary>
    ''' Digits with an optional leading +; spaces, dashes, dots and brackets are dropped. The length
    ''' must fit the dial plan (else 4400) and the number must not start with a blocked prefix (else 4401).
    ''' </summary>
    Private Function ValidPhone(raw As String) As String
        Dim plan As XElement = _config.<DialPlan>.First()
        Dim dialString As New String(If(raw, "").Where(Function(c) Not " -.()".Contains(c)).ToArray())
        Dim digits As String = If(dialString.StartsWith("+"), dialString.Substring(1), dialString)
        If digits.Length < CInt(plan.@MinDigits) OrElse digits.Length > CInt(plan.@MaxDigits) OrElse Not digits.All(AddressOf Char.IsDigit) Then
            Throw New CXFault(DialPlanFailed, String.Format("The number '{0}' does not fit the dial plan", raw))
        End If
        For Each prefix As String In plan.@BlockedPrefixes.Split(","c)
            If prefix.Trim().Length > 0 AndAlso digits.StartsWith(prefix.Trim()) Then
                Throw New CXFault(PermissionFailed, String.Format("Calls to '{0}' are not permitted", raw))
            End If
        Next
        Return dialString
    End Function

    Private Function NodeOf(cxNodeID As String) As Node
        If String.IsNullOrEmpty(cxNodeID) Then
            Return If(_nodes.FirstOrDefault(Function(n) n.Data.@NetAddr = _listenAddress), _nodes.First())
        End If
        Dim node As Node = _nodes.FirstOrDefault(Function(n) n.CXNodeID.ToString() = cxNodeID)
        If node Is Nothing Then Throw New CXFault(NoLineAvailable, String.Format("Node {0} not found", cxNodeID))
        Return node
    End Function

    Private Function PhoneInCall(phone As String) As Boolean
        Return _nodes.SelectMany(Function(n) n.Lines).Any(Function(l) l.CallState <> CallStateOnHook AndAlso (l.Phone = phone OrElse l.TransferPhone = phone))
    End Function

    ''' <summary>
    ''' A free line, or else the oldest line kept only by a preserved join (its call is taken as ended).
    ''' </summary>
    Private Function FreeLine(node As Node) As Line
        Dim line As Line = node.Lines.FirstOrDefault(Function(l) l.CallState = CallStateOnHook)
        If line Is Nothing Then
            line = node.Lines.Where(Function(l) l.Owner Is Nothing).OrderBy(Function(l) l.CallStart).FirstOrDefault()
            If line Is Nothing Then Throw New CXFault(NoLineAvailable, String.Format("No line available on node {0}", node.CXNodeID))
            Release(line)
        End If
        Return line
    End Function

    ''' <summary>Hangs a line up: ends its recording, its join and any transfer.</summary>
    Private Sub Release(line As Line)
        If line.Recording IsNot Nothing Then StopRecording(line)
        Dim partner As Line = line.JoinedTo
        line.JoinedTo = Nothing
        If partner IsNot Nothing Then
            partner.JoinedTo = Nothing
            If partner.Owner Is Nothing Then Release(partner)
        End If
        With line
            .Owner = Nothing
            .Phone = Nothing
            .Connected = False
            .TransferPhone = Nothing
            .TransferPending = False
            .JoinKey = Nothing
            .CallState = CallStateOnHook
            .CallStateStart = UnixNow()
            .CallStart = 0
        End With
        Monitor.PulseAll(_lock)
    End Sub

    Private Function AttachedLine(s As Session) As Line
        If s.Line Is Nothing Then Throw New CXFault(LineNotConnected, "No line is attached to this session")
        Return s.Line
    End Function

    Private Function ConnectedLine(s As Session) As Line
        Dim line As Line = AttachedLine(s)
        If Not line.Connected Then Throw New CXFault(LineNotConnected, String.Format("Line {0} is not connected", line.LineID))
        Return line
    End Function

#End Region

#Region "Line manager"

    Private Function LineAttach(s As Session, req As XElement) As IEnumerable(Of XElement)
        If s.Line IsNot Nothing Then Throw New CXFault(LineAlreadyAttached, "A line is already attached to this session")
        If Mailbox(req.<MBID>.Value) Is Nothing Then Throw New CXFault(MailboxNotFound, String.Format("Mailbox {0} not found", req.<MBID>.Value))
        Dim phone As String = ValidPhone(req.<Phone>.Value)
        Dim line As Line = FreeLine(NodeOf(req.<CXNodeID>.Value))
        Dim progress As Integer = If(PhoneInCall(phone), ProgressBusy, ProgressConnected)
        With line
            .Owner = s
            .Phone = phone
            .Connected = (progress = ProgressConnected)
            .CallState = CallStateCallOut
            .CallStateStart = UnixNow()
            .CallStart = .CallStateStart
        End With
        s.Line = line
        Return {<cx:CallProgress><%= progress %></cx:CallProgress>,
                <cx:LineAttachProperties>
                    <cx:CXNodeID><%= line.Node.CXNodeID %></cx:CXNodeID>
                    <cx:LineID><%= line.LineID %></cx:LineID>
                    <cx:SwitchSectionID><%= line.Node.Data.@SwitchSectionID %></cx:SwitchSectionID>
                </cx:LineAttachProperties>}
    End Function

    ''' <summary>
    ''' With PreserveJoin 1 a joined line leaves the session but stays in its join while a session holds
    ''' the other line; the last to leave ends the join, as there are no phones here to go on with it.
    ''' </summary>
    Private Function LineDetach(s As Session, req As XElement) As IEnumerable(Of XElement)
        Dim line As Line = AttachedLine(s)
        s.Line = Nothing
        If req.<PreserveJoin>.Value = "1" AndAlso line.JoinedTo IsNot Nothing AndAlso line.JoinedTo.Owner IsNot Nothing Then
            If line.Recording IsNot Nothing Then StopRecording(line)
            line.Owner = Nothing
        Else
            Release(line)
        End If
        Return {}
    End Function

    Private Function TransferSupportedGet(s As Session, req As XElement) As IEnumerable(Of XElement)
        Dim line As Line = ConnectedLine(s)
        Dim mbid As String = req.<MBID>.Value
        If Not String.IsNullOrEmpty(mbid) AndAlso Mailbox(mbid) Is Nothing Then
            Throw New CXFault(MailboxNotFound, String.Format("Mailbox {0} not found", mbid))
        End If
        CheckTransferTarget(line, ValidPhone(req.<Phone>.Value))
        Return {}
    End Function

    Private Sub CheckTransferTarget(line As Line, phone As String)
        If phone = line.Phone Then
            Throw New CXFault(NotPossible, String.Format("Line {0} cannot be transferred to its own number {1}", line.LineID, phone))
        End If
        If line.JoinedTo IsNot Nothing Then
            Throw New CXFault(NotPossible, String.Format("Line {0} is joined and cannot be transferred", line.LineID))
        End If
    End Sub

    ''' <summary>
    ''' Blind (1) answers Ring; the other types answer Connected, and Supervised (4) waits for
    ''' CXLMLineTransferEnd. A number that is in use answers Busy.
    ''' </summary>
    Private Function TransferStart(s As Session, req As XElement) As IEnumerable(Of XElement)
        Dim line As Line = ConnectedLine(s)
        Dim phone As String = ValidPhone(req.<Phone>.Value)
        Dim transferType As Integer
        If Not Integer.TryParse(req.<TransferType>.Value, transferType) OrElse transferType < 1 OrElse transferType > 6 Then
            Throw New CXFault(InvalidValue, String.Format("Invalid TransferType '{0}'", req.<TransferType>.Value))
        End If
        CheckTransferTarget(line, phone)
        If line.TransferPending Then Throw New CXFault(NotPossible, String.Format("Line {0} has a transfer in progress", line.LineID))
        Dim progress As Integer
        If PhoneInCall(phone) Then
            progress = ProgressBusy
        ElseIf transferType = 1 Then
            progress = ProgressRing
        Else
            progress = ProgressConnected
        End If
        If progress <> ProgressBusy OrElse transferType = 4 Then line.TransferPhone = phone
        line.TransferPending = (transferType = 4)
        line.CallStateStart = UnixNow()
        Return {<cx:CallProgress><%= progress %></cx:CallProgress>}
    End Function

    ''' <summary>Complete (2) keeps the transfer; Abort (1) and Reject (3) drop the new party.</summary>
    Private Function TransferEnd(s As Session, req As XElement) As IEnumerable(Of XElement)
        Dim line As Line = AttachedLine(s)
        If Not line.TransferPending Then Throw New CXFault(NoTransfer, String.Format("Line {0} has no transfer in progress", line.LineID))
        Select Case req.<TransferAction>.Value
            Case "2"
            Case "1", "3"
                line.TransferPhone = Nothing
            Case Else
                Throw New CXFault(InvalidValue, String.Format("Invalid TransferAction '{0}'", req.<TransferAction>.Value))
        End Select
        line.TransferPending = False
        line.CallStateStart = UnixNow()
        Return {}
    End Function

    Private Function JoinAuthKeyGet(s As Session) As IEnumerable(Of XElement)
        Dim line As Line = ConnectedLine(s)
        line.JoinKey = Guid.NewGuid().ToString("N")
        Return {<cx:JoinAuthKey><%= line.JoinKey %></cx:JoinAuthKey>}
    End Function

    Private Function LineJoin(s As Session, req As XElement) As IEnumerable(Of XElement)
        Dim line As Line = ConnectedLine(s)
        Dim key As String = req.<JoinAuthKeyPartner>.Value
        Dim partner As Line = _nodes.SelectMany(Function(n) n.Lines).FirstOrDefault(
            Function(l) l IsNot line AndAlso l.Connected AndAlso Not String.IsNullOrEmpty(key) AndAlso l.JoinKey = key)
        If partner Is Nothing Then Throw New CXFault(InvalidJoinKey, "Invalid join key")
        If line.JoinedTo IsNot Nothing OrElse partner.JoinedTo IsNot Nothing Then
            Throw New CXFault(NotPossible, "The line is already joined")
        End If
        partner.JoinKey = Nothing
        line.JoinedTo = partner
        partner.JoinedTo = line
        Monitor.PulseAll(_lock)
        Return {}
    End Function

    ''' <summary>Waits up to Timeout milliseconds for the line to be joined; else fault 5306.</summary>
    Private Function LineJoinWait(s As Session, req As XElement) As IEnumerable(Of XElement)
        Dim line As Line = AttachedLine(s)
        Dim timeout As Integer = 0
        Integer.TryParse(req.<Timeout>.Value, timeout)
        Dim deadline As DateTime = DateTime.UtcNow.AddMilliseconds(timeout)
        Do While line.JoinedTo Is Nothing AndAlso s.Line Is line AndAlso DateTime.UtcNow < deadline
            Monitor.Wait(_lock, deadline - DateTime.UtcNow)
        Loop
        If line.JoinedTo Is Nothing Then
            Throw New CXFault(LineNotConnected, String.Format("Timed out waiting for line {0} to be joined", line.LineID))
        End If
        Return {<cx:JoinStatus>Joined</cx:JoinStatus>}
    End Function

    Private Function LineUnjoin(s As Session) As IEnumerable(Of XElement)
        Dim line As Line = AttachedLine(s)
        Dim partner As Line = line.JoinedTo
        If partner Is Nothing Then Throw New CXFault(LineNotConnected, String.Format("Line {0} is not joined", line.LineID))
        If line.Recording IsNot Nothing Then StopRecording(line)
        line.JoinedTo = Nothing
        partner.JoinedTo = Nothing
        If partner.Owner Is Nothing Then Release(partner)
        Monitor.PulseAll(_lock)
        Return {<cx:EventType>Unjoin</cx:EventType>}
    End Function

#End Region

#Region "Objects and recordings"

    Private Function ObjectCreate(s As Session) As IEnumerable(Of XElement)
        _lastObjectID += 1
        Dim obj As New CXObject With {.ID = _lastObjectID.ToString(), .Owner = s}
        _objects.Add(obj.ID, obj)
        Return {<cx:ObjectID><%= obj.ID %></cx:ObjectID>}
    End Function

    Private Function OwnObject(s As Session, objectID As String) As CXObject
        Dim obj As CXObject = Nothing
        If Not _objects.TryGetValue(If(objectID, ""), obj) OrElse obj.Owner IsNot s Then
            Throw New CXFault(ObjectNotFound, String.Format("Object '{0}' not found", objectID))
        End If
        Return obj
    End Function

    ''' <summary>StartPos (milliseconds) cuts the object there; without it the recording is appended.</summary>
    Private Function RecordingStart(s As Session, req As XElement) As IEnumerable(Of XElement)
        Dim line As Line = AttachedLine(s)
        If line.JoinedTo Is Nothing Then Throw New CXFault(LineNotConnected, String.Format("Line {0} is not joined", line.LineID))
        Dim obj As CXObject = OwnObject(s, req.<ObjectID>.Value)
        If line.Recording IsNot Nothing Then Throw New CXFault(NotPossible, String.Format("Line {0} is already recording", line.LineID))
        Dim startPos As Long
        If Long.TryParse(req.<StartPos>.Value, startPos) Then obj.Pcm.SetLength(Math.Min(obj.Pcm.Length, startPos * BytesPerMs))
        line.Recording = obj
        line.RecordingStarted = DateTime.UtcNow
        Return {}
    End Function

    Private Function RecordingStop(s As Session) As IEnumerable(Of XElement)
        Dim line As Line = AttachedLine(s)
        If line.Recording Is Nothing Then Throw New CXFault(NotRecording, String.Format("Line {0} is not recording", line.LineID))
        Return {<cx:Length><%= StopRecording(line) %></cx:Length>}
    End Function

    ''' <summary>Adds the recorded time, as silence, to the object; returns it in milliseconds.</summary>
    Private Function StopRecording(line As Line) As Integer
        Dim ms As Integer = CInt((DateTime.UtcNow - line.RecordingStarted).TotalMilliseconds)
        With line.Recording.Pcm
            .Seek(0, SeekOrigin.End)
            .Write(New Byte(ms * BytesPerMs - 1) {}, 0, ms * BytesPerMs)
        End With
        line.Recording = Nothing
        Return ms
    End Function

    Private Sub StopRecordingInto(obj As CXObject)
        For Each line As Line In _nodes.SelectMany(Function(n) n.Lines).Where(Function(l) l.Recording Is obj)
            StopRecording(line)
        Next
    End Sub

    ''' <summary>Temp keeps the object as recordings/Temp/ID.wav, UCConnect as recordings/ID.wav; no type discards it.</summary>
    Private Function ObjectClose(s As Session, req As XElement) As IEnumerable(Of XElement)
        Dim obj As CXObject = OwnObject(s, req.<ObjectID>.Value)
        StopRecordingInto(obj)
        Dim folder As String = Nothing
        Select Case req.<RecordingTypeID>.Value
            Case "Temp" : folder = Path.Combine(_recordingsFolder, "Temp")
            Case "UCConnect" : folder = _recordingsFolder
        End Select
        If folder IsNot Nothing Then
            Directory.CreateDirectory(folder)
            WriteWav(Path.Combine(folder, obj.ID & ".wav"), obj.Pcm.ToArray())
        End If
        _objects.Remove(obj.ID)
        Return {}
    End Function

    Private Shared Sub WriteWav(fileName As String, pcm As Byte())
        Using w As New BinaryWriter(File.Create(fileName))
            w.Write("RIFF".ToCharArray()) : w.Write(36 + pcm.Length) : w.Write("WAVE".ToCharArray())
            w.Write("fmt ".ToCharArray()) : w.Write(16) : w.Write(CShort(1)) : w.Write(CShort(1))
            w.Write(8000) : w.Write(8000 * 2) : w.Write(CShort(2)) : w.Write(CShort(16))
            w.Write("data".ToCharArray()) : w.Write(pcm.Length) : w.Write(pcm)
        End Using
    End Sub

    ''' <summary>
    ''' Opens recordings/RelativePath/ObjectID.wav (either slash); an object ID found nowhere there is
    ''' looked for anywhere below recordings/.
    ''' </summary>
    Private Function ObjectOpen(s As Session, req As XElement) As IEnumerable(Of XElement)
        Dim objectID As String = If(req.<ObjectID>.Value, "")
        Dim relativePath As String = If(req.<RelativePathList>.<RelativePath>.Value, "").Replace("\"c, "/"c).Trim("/"c)
        Dim fileName As String = Path.Combine(_recordingsFolder, relativePath, objectID & ".wav")
        If objectID.Length = 0 OrElse objectID.IndexOfAny(Path.GetInvalidFileNameChars()) >= 0 Then
            fileName = Nothing
        ElseIf Not File.Exists(fileName) Then
            fileName = If(Directory.Exists(_recordingsFolder), Directory.EnumerateFiles(_recordingsFolder, objectID & ".wav", SearchOption.AllDirectories).FirstOrDefault(), Nothing)
        End If
        If fileName Is Nothing Then Throw New CXFault(ObjectNotFound, String.Format("Object '{0}' not found", objectID))
        s.OpenFiles(objectID) = File.ReadAllBytes(fileName)
        Return {}
    End Function

    Private Function ObjectDownload(s As Session, req As XElement) As IEnumerable(Of XElement)
        Dim data As Byte() = Nothing
        If Not s.OpenFiles.TryGetValue(If(req.<ObjectID>.Value, ""), data) Then
            Throw New CXFault(ObjectNotOpen, String.Format("Object '{0}' is not open", req.<ObjectID>.Value))
        End If
        Dim start, length As Long
        If Not Long.TryParse(req.<StartPosByte>.Value, start) OrElse Not Long.TryParse(req.<LengthBytes>.Value, length) OrElse start < 0 OrElse length < 0 Then
            Throw New CXFault(InvalidValue, "Invalid StartPosByte or LengthBytes")
        End If
        Dim count As Integer = CInt(Math.Max(0, Math.Min(length, data.Length - start)))
        Return {<cx:FileData><%= Convert.ToBase64String(data, CInt(Math.Min(start, data.Length)), count) %></cx:FileData>}
    End Function

#End Region

End Class
