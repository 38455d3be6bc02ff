' Stand-in of the local Envision recorder's REST capture service that the desktop's CEnvisionClient
' calls when TeamQDesktopProviderConfig.xml turns Envision recording on. A plain HTTP listener on
' this machine keeps one capture session at a time: api/capture/start opens it and hands out its
' token (409 while one is open), api/capture/pause and api/capture/resume mark it, api/tagging/set
' adds the call's tags, and api/capture/end with the token closes it. No audio is captured; each
' closed session is appended as one JSON line (times, pauses, tags) to captures.jsonl.
'   EnvisionRecorder [--port 36847] [--data <folder for captures.jsonl>]

Module Program

    Private ReadOnly SessionLock As New Object
    Private m_session As JsonObject = Nothing
    Private m_capturesFile As String

    Function Main(args As String()) As Integer
        Dim port As Integer = 36847
        Dim dataFolder As String = Directory.GetCurrentDirectory()
        For i As Integer = 0 To args.Length - 2
            Select Case args(i).ToLowerInvariant()
                Case "--port" : port = Integer.Parse(args(i + 1))
                Case "--data" : dataFolder = Path.GetFullPath(args(i + 1))
            End Select
        Next
        m_capturesFile = Path.Combine(dataFolder, "captures.jsonl")

        Dim listener As New HttpListener()
        listener.Prefixes.Add(String.Format("http://localhost:{0}/", port))
        listener.Prefixes.Add(String.Format("http://127.0.0.1:{0}/", port))
        listener.Start()
        Console.WriteLine("Envision recorder stand-in listening on http://localhost:{0}/ (captures: {1})", port, m_capturesFile)
        Do
            Dim context As HttpListenerContext = listener.GetContext()
            Threading.Tasks.Task.Run(Sub() Answer(context))
        Loop
    End Function

    Private Sub Answer(context As HttpListenerContext)
        Dim body As String
        Using reader As New StreamReader(context.Request.InputStream, Encoding.UTF8)
            body = reader.ReadToEnd()
        End Using
        Dim status As Integer = 200
        Dim reply As New JsonObject()
        Dim now As String = DateTime.UtcNow.ToString("o")
        SyncLock SessionLock
            Select Case context.Request.Url.AbsolutePath.TrimEnd("/"c).ToLowerInvariant()
                Case "/api/capture/start"
                    Dim request As JsonNode = JsonNode.Parse(If(body = "", "{}", body))
                    If m_session IsNot Nothing Then
                        status = 409 : reply("ReturnStatus") = "Conflict" : reply("ReturnMessage") = "A capture is already in progress"
                    Else
                        m_session = New JsonObject From {{"token", Guid.NewGuid().ToString("N")}, {"recording_type", Text(request, "recording_type")},
                                                         {"media_type", Text(request, "media_type")}, {"utcstarttime", now}, {"pauses", New JsonArray()}, {"tags", New JsonObject()}}
                        reply("ReturnStatus") = "Success" : reply("ReturnMessage") = "Capture started"
                        reply("token") = m_session("token").GetValue(Of String)() : reply("utcstarttime") = now
                    End If
                Case "/api/capture/pause", "/api/capture/resume"
                    Dim pausing As Boolean = context.Request.Url.AbsolutePath.ToLowerInvariant().Contains("pause")
                    Dim pauses As JsonArray = If(m_session Is Nothing, Nothing, m_session("pauses").AsArray())
                    Dim isPaused As Boolean = pauses IsNot Nothing AndAlso pauses.Count > 0 AndAlso pauses(pauses.Count - 1)("resumed") Is Nothing
                    If m_session Is Nothing OrElse isPaused = pausing Then
                        status = 409 : reply("ReturnStatus") = "Conflict" : reply("ReturnMessage") = If(m_session Is Nothing, "No capture in progress", If(pausing, "Capture already paused", "Capture not paused"))
                    ElseIf pausing Then
                        pauses.Add(New JsonObject From {{"paused", now}})
                    Else
                        pauses(pauses.Count - 1)("resumed") = now
                    End If
                Case "/api/tagging/set"
                    If m_session Is Nothing Then
                        status = 409 : reply("ReturnStatus") = "Conflict" : reply("ReturnMessage") = "No capture in progress"
                    Else
                        For Each tag In JsonNode.Parse(body).AsObject()
                            m_session("tags")(tag.Key) = If(tag.Value Is Nothing, Nothing, tag.Value.ToString())
                        Next
                    End If
                Case "/api/capture/end"
                    Dim request As JsonNode = JsonNode.Parse(If(body = "", "{}", body))
                    If m_session Is Nothing OrElse Text(request, "token") <> m_session("token").GetValue(Of String)() Then
                        status = 404 : reply("ReturnStatus") = "NotFound" : reply("ReturnMessage") = "No capture with this token"
                    Else
                        m_session("utcstoptime") = now
                        File.AppendAllText(m_capturesFile, m_session.ToJsonString() & Environment.NewLine)
                        reply("recording_type") = m_session("recording_type").GetValue(Of String)()
                        reply("ReturnStatus") = "Success" : reply("ReturnMessage") = "Capture saved" : reply("utcstoptime") = now
                        m_session = Nothing
                    End If
                Case Else
                    status = 404 : reply("ReturnStatus") = "NotFound" : reply("ReturnMessage") = "Unknown request"
            End Select
        End SyncLock
        Console.WriteLine("{0} {1} -> {2}", context.Request.HttpMethod, context.Request.Url.AbsolutePath, status)
        Dim bytes As Byte() = Encoding.UTF8.GetBytes(reply.ToJsonString())
        context.Response.StatusCode = status
        context.Response.ContentType = "application/json"
        context.Response.OutputStream.Write(bytes, 0, bytes.Length)
        context.Response.Close()
    End Sub

    Private Function Text(node As JsonNode, name As String) As String
        Dim value As JsonNode = If(node Is Nothing, Nothing, node(name))
        Return If(value Is Nothing, "", value.ToString())
    End Function

End Module
