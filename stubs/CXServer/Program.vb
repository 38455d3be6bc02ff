' Stand-in of the CX voice server's SOAP service (CXIf.CXProcessXML) for this machine: a plain
' HTTP listener on 127.0.0.1 that takes the SOAP envelopes of the CXWebReference.CXIf proxy, hands
' the XML command inside to CXService and sends back its reply, or a SOAP fault carrying the CX
' error (HRESULT and description) as nsm:Error and nsm:Description.
'   CXServer [--port 18276] [--data <folder with mailboxes.xml and recordings/>]

Module Program

    Private ReadOnly SoapNs As XNamespace = "http://schemas.xmlsoap.org/soap/envelope/"
    Private ReadOnly CXIfNs As XNamespace = "http://www.avstgroup.com/CXIf"

    Function Main(args As String()) As Integer
        Dim port As Integer = 18276
        Dim dataFolder As String = AppContext.BaseDirectory
        For i As Integer = 0 To args.Length - 2
            Select Case args(i).ToLowerInvariant()
                Case "--port" : port = Integer.Parse(args(i + 1))
                Case "--data" : dataFolder = Path.GetFullPath(args(i + 1))
            End Select
        Next

        Dim service As New CXService(dataFolder, "127.0.0.1")
        Dim listener As New HttpListener()
        listener.Prefixes.Add(String.Format("http://127.0.0.1:{0}/", port))
        listener.Start()
        Console.WriteLine("CX server stand-in listening on http://127.0.0.1:{0}/ (data: {1})", port, dataFolder)

        Do
            Dim context As HttpListenerContext = listener.GetContext()
            Task.Run(Sub() Answer(service, context))
        Loop
    End Function

    Private Sub Answer(service As CXService, context As HttpListenerContext)
        Dim status As Integer = 200
        Dim envelope As XElement
        Try
            If context.Request.HttpMethod <> "POST" Then
                context.Response.StatusCode = 405
                context.Response.Close()
                Return
            End If
            Dim body As XElement
            Using reader As New StreamReader(context.Request.InputStream, Encoding.UTF8)
                body = XDocument.Parse(reader.ReadToEnd()).Root.Element(SoapNs + "Body")
            End Using
            ' Body/CXProcessXML/XMLIn/<command>
            Dim operation As XElement = body.Elements().First()
            Dim command As XElement = operation.Elements().Elements().FirstOrDefault()
            If command Is Nothing Then Throw New CXFault(CXErrors.UnknownRequest, "The request holds no command")
            Dim reply As XElement = service.Process(command)
            ' The reply's fields are in the CXIf namespace; one default declaration on the response
            ' element covers them all.
            reply.DescendantsAndSelf().Attributes().Where(Function(a) a.IsNamespaceDeclaration).Remove()
            envelope = New XElement(SoapNs + "Envelope", New XAttribute(XNamespace.Xmlns + "soap", SoapNs.NamespaceName),
                           New XElement(SoapNs + "Body",
                               New XElement(CXIfNs + "CXProcessXMLResponse", New XAttribute("xmlns", CXIfNs.NamespaceName),
                                   New XElement(CXIfNs + "CXProcessXMLResult", reply))))
        Catch fault As CXFault
            status = 500
            envelope = FaultEnvelope("soap:Server", fault.Message, fault.HResult32)
        Catch ex As Exception
            status = 500
            Console.WriteLine(ex)
            envelope = FaultEnvelope("soap:Client", ex.Message, New CXFault(CXErrors.UnknownRequest, ex.Message).HResult32)
        End Try

        Try
            Dim bytes As Byte() = Encoding.UTF8.GetBytes("<?xml version=""1.0"" encoding=""utf-8""?>" & envelope.ToString(SaveOptions.DisableFormatting))
            context.Response.StatusCode = status
            context.Response.ContentType = "text/xml; charset=utf-8"
            context.Response.ContentLength64 = bytes.Length
            context.Response.OutputStream.Write(bytes, 0, bytes.Length)
            context.Response.Close()
        Catch ex As Exception
            Console.WriteLine(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The callers read Detail.FirstChild("nsm:Error") and ("nsm:Description"), so the detail holds
    ''' one element whose children carry the nsm prefix, with no whitespace in between.
    ''' </summary>
    Private Function FaultEnvelope(code As String, description As String, hresult As UInteger) As XElement
        Dim nsm As XNamespace = CXIfNs
        Return New XElement(SoapNs + "Envelope", New XAttribute(XNamespace.Xmlns + "soap", SoapNs.NamespaceName),
                   New XElement(SoapNs + "Body",
                       New XElement(SoapNs + "Fault",
                           New XElement("faultcode", code),
                           New XElement("faultstring", description),
                           New XElement("detail",
                               New XElement(nsm + "CXFault", New XAttribute(XNamespace.Xmlns + "nsm", nsm.NamespaceName),
                                   New XElement(nsm + "Error", hresult.ToString()),
                                   New XElement(nsm + "Description", description))))))
    End Function

End Module
