' The desktop's CX jobs through its own CCXAPI and CXLineJoinSupport, against the CX stand-in
' (mailbox 1001, security code 1234) at the CXServerAddress setting.
Public Class CXWebServiceTests

    Private ReadOnly m_server As String = TeamQDesktop.My.MySettings.Default.CXServerAddress

    Public Sub New()
        StandIns.EnsureCXServer()
    End Sub

    ' LogonForm: the right security code logs on and reads the role and the TTS languages.
    <Fact>
    Public Sub LogonReadsRoleAndTTSLanguages()
        Using api As New CCXAPI(m_server)
            Assert.True(api.LogonMailbox("1001", "1234"))
            Assert.Equal(CXTeamQRoles.Agent, api.GetTeamQRole("1001"))
            Dim languages As XElement = XElement.Parse(api.GetTTSLanguagesXml())
            Assert.NotEmpty(languages.Elements(XNamespace.Get("http://www.avstgroup.com/CXIf") + "Language"))
            api.Logoff()
        End Using
    End Sub

    ' LogonForm: a wrong security code comes back as a SOAP fault whose detail fills ErrorDetails.
    <Fact>
    Public Sub WrongSecurityCodeIsRefused()
        Using api As New CCXAPI(m_server)
            Dim ex As Exception = Assert.ThrowsAny(Of Exception)(Function() api.LogonMailbox("1001", "0000"))
            Assert.Equal("System.Web.Services.Protocols.SoapException", ex.GetType().FullName)
            Assert.Equal(ex.Message, api.ErrorDetails.Description)
        End Using
    End Sub

    ' MakeCallForm (prvInitiateCall): attach the agent's line, check the transfer, transfer, detach.
    <Fact>
    Public Sub DialTransfersTheAttachedLine()
        Using api As New CCXAPI(m_server)
            Assert.True(api.LogonMailbox("1001", "1234"))
            Try
                Assert.Equal(CallProgress.Connected, api.CXLMLineAttach("211", "1001"))
                Assert.True(api.CXLMLineTransferSupportedGet("5550211", "1001"))
                ' Fault 5319 (not possible) answers False.
                Assert.False(api.CXLMLineTransferSupportedGet("211", "1001"))
                Assert.Equal(CallProgress.Ring, api.LineTransferNormal("5550211", CXTransferTypes.Blind))
            Finally
                api.CXLMLineDetach(False)
                api.Logoff()
            End Try
        End Using
    End Sub

    ' MakeCallForm (prvInitiateCallJoin) and the join recording: join, record, unjoin, detach.
    <Fact>
    Public Sub LineJoinJoinsRecordsAndEnds()
        Dim join As New CXLineJoinSupport(m_server, "1001", "1234")
        Assert.Equal(CallProgress.Connected, join.LineJoinAttach("212"))
        Assert.Equal(JoinStatus.Joined, join.LineJoinStart("5550212", 30))
        join.LineJoinRecordingStart()
        join.LineJoinRecordingStop()
        Assert.False(String.IsNullOrEmpty(join.LineJoinRecordingObjectID))
        Assert.Equal(JoinEventType.Unjoin, join.LineJoinEnd())
        join.LineJoinDetach()
        Assert.Equal(JoinStatus.NotJoined, join.LineJoinStatus)
    End Sub

    ' A join wait that times out (fault 5306) answers NotJoined instead of throwing.
    <Fact>
    Public Sub JoinWaitTimeoutAnswersNotJoined()
        Dim join As New CXLineJoinSupport(m_server, "1001", "1234")
        Assert.Equal(CallProgress.Connected, join.LineJoinAttach("213"))
        Try
            Assert.Equal(JoinStatus.NotJoined, join.LineJoinWait(100))
            Assert.Equal(5306, join.ErrorDetails.CXNumber)
        Finally
            join.LineJoinDetach()
        End Try
    End Sub

    ' ManageRecordingsForm: open a recording and download it, in chunks, to a file.
    <Fact>
    Public Sub RecordingDownloadsToAFile()
        Dim fileName As String = IO.Path.GetTempFileName()
        Using api As New CCXAPI(m_server)
            Assert.True(api.LogonMailbox("1001", "1234"))
            api.ObjectOpenUCConnectSpeechFile("100000001", "MIT_1\Content\Contacts\Voice")
            api.ObjectDownloadToFile("100000001", fileName)
            api.Logoff()
        End Using
        Dim original As String = IO.Path.Combine(StandIns.RepositoryRoot(), "stubs", "CXServer", "recordings", "MIT_1", "Content", "Contacts", "Voice", "100000001.wav")
        Assert.Equal(IO.File.ReadAllBytes(original), IO.File.ReadAllBytes(fileName))
        IO.File.Delete(fileName)
    End Sub

    ' LogonForm with the server setting: an address with no port gets the CX port 18276, also when
    ' its text ends in 80, and a host name that begins with "http" is a host, not refused.
    <Fact>
    Public Sub ServerAddressWithoutPortGetsTheCXPort()
        For Each address As String In {"127.0.0.80", "httpserver"}
            Dim traced As New List(Of String)
            Using api As New CCXAPI(address)
                api.TraceMethod = Sub(message) traced.Add(message)
                Try
                    api.LogonMailbox("1001", "1234")
                Catch ex As Exception
                End Try
            End Using
            Assert.Contains(traced, Function(message) message.Contains("Server='http://" & address & ":18276/'"))
        Next
    End Sub

End Class
