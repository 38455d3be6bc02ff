' Drives a local capture web service over HTTP: it starts, pauses, resumes and stops a recording
' session, and attaches key/value tags to it. The Settings XML supplies the base URI, the media
' type and a log-only flag, and it also answers the RecordingMode and RecordWrapup queries.
' StartRecording stores the token returned by the service; IsRecording tests that token,
' StopRecording sends it back and then clears it, and Dispose stops any session still holding one.
' Each call posts synchronously by blocking on the task's Result, logs the request and response,
' and throws ApplicationException on a failing status. When the log-only flag is set, nothing is
' sent and the state fields change as if the call had succeeded.
Imports System.ComponentModel
Imports System.IO
Imports System.Net
Imports System.Net.Http
Imports System.Reflection
Imports System.Runtime.CompilerServices
Imports System.Runtime.Serialization
Imports System.Runtime.Serialization.Json
Imports System.Text


''' <summary>
''' Typical use is to construct the client, assign Settings (or WebServiceBaseUri), call
''' StartRecording, then optionally pause, resume or tag, call StopRecording, and finally Dispose.
''' </summary>
Public Class CEnvisionClient
  Implements IDisposable


  ''' <summary>
  ''' Produced by the RecordingMode property from the settings text; this class only reports the
  ''' mode and does not act on it.
  ''' </summary>
  Public Enum EnvisionRecordingMode
    Disabled = 0
    Automatic = 1
    OnDemand = 2
  End Enum


#Region "Private Constants"
  ' API Urls
  Const DEFAULT_BASE_URI As String = "http://localhost:36847"

  Const API_START_REQUEST As String = "api/capture/start"
  Const API_END_REQUEST As String = "api/capture/end"
  Const API_PAUSE_REQUEST As String = "api/capture/pause"
  Const API_RESUME_REQUEST As String = "api/capture/resume"
  Const API_TAG_REQUEST As String = "api/tagging/set"

#End Region


#Region "Private Members"

  ' Private members
  Private _baseUri As Uri
  ''' <summary>
  ''' Created once by _prepareHttpClient and shared by every request; Dispose releases it and sets
  ''' it to Nothing.
  ''' </summary>
  Private _httpClient As HttpClient
  ''' <summary>
  ''' Null or empty means no session. StartRecording sets it from the service response, or to
  ''' "DebugLogOnly" in log-only mode, and StopRecording clears it after success.
  ''' </summary>
  Private _sessionToken As String
  ''' <summary>
  ''' Raw configuration element; the Settings setter copies URL, media type and log flag out of it,
  ''' while RecordingMode and RecordWrapup read it on each call.
  ''' </summary>
  Private _settings As XElement
  ''' <summary>
  ''' Default media type sent in start and end requests, until Settings or the MediaType property
  ''' replaces it.
  ''' </summary>
  Private _mediaType As String = "audio"
  Private _recordingType As String = "FTR"
  ''' <summary>
  ''' Changed only by PauseRecording or ResumeRecording after success (or in log-only mode), and
  ''' reset by StopRecording.
  ''' </summary>
  Private _isPaused As Boolean = False
  ''' <summary>
  ''' When True, every call only logs the URL and body it would send and updates local state without
  ''' contacting the service.
  ''' </summary>
  Private _debugLogOnly As Boolean = False

#End Region


#Region "Public Properties"

  ' Public Properties
  Public ReadOnly Property IsPaused As Boolean
    Get
      Return _isPaused
    End Get
  End Property

  ''' <summary>
  ''' True from a successful StartRecording until a successful StopRecording; a Conflict reply to
  ''' Start leaves it as it was.
  ''' </summary>
  Public ReadOnly Property IsRecording As Boolean
    Get
      Return Not String.IsNullOrEmpty(_sessionToken)
    End Get
  End Property

  Public Property MediaType As String
    Get
      Return _mediaType
    End Get
    Set(value As String)
      _mediaType = value
    End Set
  End Property

  Public Property RecordingType As String
    Get
      Return _recordingType
    End Get
    Set(value As String)
      _recordingType = value
    End Set
  End Property

  ''' <summary>
  ''' Elements(...).Value yields the first matching child's text, or Nothing when there is no such
  ''' child, so a missing element, an empty one and Nothing settings all fall to Disabled. The text
  ''' is lowercased before comparing, so "OnDemand" and "ONDEMAND" both map to OnDemand, while any
  ''' other word maps to Disabled.
  ''' </summary>
  Public ReadOnly Property RecordingMode As EnvisionRecordingMode
    Get
      Dim rm As String
      Dim ns = XNamespace.Get("")
      Dim RecordingModeName As XName = ns.GetName("RecordingMode")

      If _settings Is Nothing Then
        Return EnvisionRecordingMode.Disabled
      End If
      If String.IsNullOrEmpty(_settings.Elements(RecordingModeName).Value) Then
        Return EnvisionRecordingMode.Disabled
      End If
      rm = _settings.Elements(RecordingModeName).Value.ToLower()
      If rm = "automatic" Then
        Return EnvisionRecordingMode.Automatic
      ElseIf rm = "ondemand" Then
        Return EnvisionRecordingMode.OnDemand
      End If
      Return EnvisionRecordingMode.Disabled
    End Get
  End Property

  ''' <summary>
  ''' The comparison ignores case, so "true" and "TRUE" give True; other text such as "1" or "yes"
  ''' gives False, as does a missing element.
  ''' </summary>
  Public ReadOnly Property RecordWrapup As Boolean
    Get
      Dim ns = XNamespace.Get("")
      Dim RecordWrapupName As XName = ns.GetName("RecordWrapup")

      If _settings Is Nothing Then
        Return False
      End If
      If String.IsNullOrEmpty(_settings.Elements(RecordWrapupName).Value) Then
        Return False
      End If
      If String.Compare(_settings.Elements(RecordWrapupName).Value, "True", True) = 0 Then
        Return True
      End If
      Return False

    End Get
  End Property

  ''' <summary>
  ''' Each setting is read in its own Try so that one bad value does not stop the others; a missing
  ''' or invalid element leaves the earlier field value in place. If the value is Nothing, every
  ''' read fails inside its Try and the fields stay unchanged.
  ''' </summary>
  Public Property Settings As XElement
    Get
      Return _settings
    End Get
    Set(value As XElement)
      Dim ns = XNamespace.Get("")
      Dim WebServiceURLName As XName = ns.GetName("WebServiceURL")
      Dim MediaTypeName As XName = ns.GetName("MediaType")
      Dim DebugLogOnlyName As XName = ns.GetName("DebugLogOnly")

      _settings = value

      ' Get base webservice URI from XML config
      Try
        If Not String.IsNullOrEmpty(_settings.Elements(WebServiceURLName).Value) Then
          _baseUri = New Uri(_settings.Elements(WebServiceURLName).Value)
        End If
      Catch ex As Exception
      End Try

      ' Get media type from XML config
      Try
        If Not String.IsNullOrEmpty(_settings.Elements(MediaTypeName).Value) Then
          _mediaType = _settings.Elements(MediaTypeName).Value
        End If
      Catch ex As Exception
      End Try

      ' Get logging flag from XML config
      Try
        If Not String.IsNullOrEmpty(_settings.Elements(DebugLogOnlyName).Value) Then
          ' CBool accepts "True"/"False" in any case and also numeric strings, so "0" gives False
          ' and "1" gives True; other text throws and is swallowed.
          _debugLogOnly = CBool(_settings.Elements(DebugLogOnlyName).Value)
        End If
      Catch ex As Exception
      End Try
    End Set
  End Property

  ''' <summary>
  ''' Whichever of this property and the Settings setter runs last decides the base URI.
  ''' </summary>
  Public Property WebServiceBaseUri As Uri
    Get
      Return _baseUri
    End Get
    Set(value As Uri)
      _baseUri = value
    End Set
  End Property

#End Region


#Region "Public Methods"

  ' Default constructor
  Public Sub New()
    ' Sets up the shared client and the default base URI, which Settings or WebServiceBaseUri can
    ' later replace.
    _prepareHttpClient()
  End Sub


  ' Overloaded constructor
  Public Sub New(ByVal baseUri As Uri)
    _prepareHttpClient()
    ' Must follow _prepareHttpClient, because that call writes the default URI over _baseUri.
    _baseUri = baseUri
  End Sub


  ' Pause recording
  Public Sub PauseRecording()
    Dim encodedUri As String
    Dim fullUri As Uri
    Dim httpResponse As HttpResponseMessage
    Dim respReasonString As String
    Dim respBody As String
    Dim respCode As String

    Try
      _traceDebug("Begin")

      _traceEvent($"Pausing Envision recording (Token='{_sessionToken}')")

      ' Build options API request
      fullUri = New Uri(_baseUri, API_PAUSE_REQUEST)
      encodedUri = fullUri.AbsoluteUri

      ' In log-only mode the client is marked paused without any request. The real request has no
      ' body and carries no token.
      If _debugLogOnly Then
        _traceDebug($"(Log Only) [RQST]: {encodedUri}")
        _isPaused = True
      Else
        _traceDebug($"[RQST]: {encodedUri}")

        ' Post request and get response
        httpResponse = _httpClient.PostAsync(encodedUri, Nothing).Result
        ' Blocks until the response arrives. The body is read before the status check so that both
        ' the success path and the failure path can log it.
        respBody = httpResponse.Content.ReadAsStringAsync().Result
        ' Boxing to [Enum] makes ToString give the status name, so 404 becomes "NotFound"; a code
        ' with no named member prints as its number.
        respCode = CType(httpResponse.StatusCode, [Enum]).ToString()

        ' Handle response
        If httpResponse.IsSuccessStatusCode Then
          _traceDebug($"[RESP]: {respCode}")
          If Not String.IsNullOrEmpty(respBody) Then
            _traceVerbose($"[BODY]: {respBody}")
          End If

          _isPaused = True
        Else
          respReasonString = httpResponse.ReasonPhrase

          _traceDebug($"[RESP]: {respReasonString} ({respCode})")
          If Not String.IsNullOrEmpty(respBody) Then
            _traceVerbose($"[BODY]: {respBody}")
          End If

          ' GetCurrentMethod names the enclosing method, so the message begins "PauseRecording()
          ' Request Failed:".
          Throw New ApplicationException($"{MethodInfo.GetCurrentMethod().Name}() Request Failed: {respReasonString} ({respCode})")
        End If
      End If

      _traceDebug("End")
    Catch ex As Exception
      _traceDebug("End exception")
      ' The rethrow keeps the original stack trace after the end is logged; _isPaused stays
      ' unchanged on failure.
      Throw
    End Try
  End Sub


  ' Resume recording
  Public Sub ResumeRecording()
    Dim encodedUri As String
    Dim fullUri As Uri
    Dim httpResponse As HttpResponseMessage
    Dim respReasonString As String
    Dim respBody As String
    Dim respCode As String

    Try
      _traceDebug("Begin")

      _traceEvent($"Resuming Envision recording (Token='{_sessionToken}')")

      ' Build options API request
      fullUri = New Uri(_baseUri, API_RESUME_REQUEST)
      encodedUri = fullUri.AbsoluteUri

      ' This mirrors PauseRecording and clears the paused flag only on success or in log-only
      ' mode.
      If _debugLogOnly Then
        _traceDebug($"(Log Only) [RQST]: {encodedUri}")
        _isPaused = False
      Else
        _traceDebug($"[RQST]: {encodedUri}")

        ' Post request and get response
        httpResponse = _httpClient.PostAsync(encodedUri, Nothing).Result
        respBody = httpResponse.Content.ReadAsStringAsync().Result
        respCode = CType(httpResponse.StatusCode, [Enum]).ToString()

        ' Handle response
        If httpResponse.IsSuccessStatusCode Then
          _traceDebug($"[RESP]: {respCode}")
          If Not String.IsNullOrEmpty(respBody) Then
            _traceVerbose($"[BODY]: {respBody}")
          End If

          _isPaused = False
        Else
          respReasonString = httpResponse.ReasonPhrase

          _traceDebug($"[RESP]: {respReasonString} ({respCode})")
          If Not String.IsNullOrEmpty(respBody) Then
            _traceVerbose($"[BODY]: {respBody}")
          End If

          Throw New ApplicationException($"{MethodInfo.GetCurrentMethod().Name}() Request Failed: {respReasonString} ({respCode})")
        End If
      End If

      _traceDebug("End")
    Catch ex As Exception
      _traceDebug("End exception")
      Throw
    End Try
  End Sub


  ' Start recording
  Public Sub StartRecording()
    Dim encodedUri As String
    Dim fullUri As Uri
    Dim httpResponse As HttpResponseMessage
    Dim startRequest As CStartRequest
    Dim startRequestJson As DataContractJsonSerializer
    Dim streamReader As StreamReader
    Dim stringContent As StringContent
    Dim respData As CStartResponse
    Dim respJson As DataContractJsonSerializer
    Dim respReasonString As String
    Dim respBody As String
    Dim respCode As String
    Dim strmMemJson As MemoryStream

    Try
      _traceDebug("Begin")

      ' The start request sends an empty token, and the service replies with the session token.
      _traceEvent($"Starting Envision recording (MediaType='{_mediaType}')")

      ' Create start request object
      startRequest = New CStartRequest() With {
        .recording_type = _recordingType,
        .media_type = _mediaType,
        .token = ""
      }

      ' Build start API request
      startRequestJson = New DataContractJsonSerializer(GetType(CStartRequest))
      strmMemJson = New MemoryStream()
      startRequestJson.WriteObject(strmMemJson, startRequest)
      ' The stream must be rewound after WriteObject, or ReadToEnd would start at the end and
      ' return an empty body.
      strmMemJson.Position = 0
      streamReader = New StreamReader(strmMemJson)
      stringContent = New StringContent(streamReader.ReadToEnd(), Encoding.UTF8, "application/json")
      fullUri = New Uri(_baseUri, API_START_REQUEST)
      encodedUri = fullUri.AbsoluteUri

      If _debugLogOnly Then
        _traceDebug($"(Log Only) [RQST]: {encodedUri}")
        _traceDebug($"(Log Only) [BODY]: {stringContent.ReadAsStringAsync().Result}")
        ' A placeholder token makes IsRecording True, so StopRecording and Dispose behave as they
        ' do after a real start.
        _sessionToken = "DebugLogOnly"
      Else
        _traceDebug($"[RQST]: {encodedUri}")
        _traceDebug($"[BODY]: {stringContent.ReadAsStringAsync().Result}")

        ' Post request and get response
        httpResponse = _httpClient.PostAsync(encodedUri, stringContent).Result
        respBody = httpResponse.Content.ReadAsStringAsync().Result
        respCode = CType(httpResponse.StatusCode, [Enum]).ToString()

        ' Deserialize response fields
        respJson = New DataContractJsonSerializer(GetType(CStartResponse))
        ' The default PostAsync buffers the response, so the stream can be read again after the
        ' string read. The body is parsed before the status check so that the warning and failure
        ' messages can include ReturnStatus and ReturnMessage. A body that does not parse throws
        ' and is rethrown by the Catch whatever the status.
        respData = CType(respJson.ReadObject(httpResponse.Content.ReadAsStreamAsync().Result), CStartResponse)

        ' Handle response
        If httpResponse.IsSuccessStatusCode Then
          _traceDebug($"[RESP]: {respCode}")

          If Not String.IsNullOrEmpty(respBody) Then
            _traceVerbose($"[BODY]: {respBody}")
          End If

          _sessionToken = respData.token

          _traceEvent($"Envision recording started (Token='{_sessionToken}')")
        ElseIf httpResponse.StatusCode = System.Net.HttpStatusCode.Conflict Then
          _traceDebug($"[RESP]: {respCode}")

          If Not String.IsNullOrEmpty(respBody) Then
            _traceVerbose($"[BODY]: {respBody}")
          End If

          _traceWarning($"{respData.ReturnStatus}. {respData.ReturnMessage}")
        Else
          respReasonString = httpResponse.ReasonPhrase

          _traceDebug($"[RESP]: {respReasonString} ({respCode})")
          If Not String.IsNullOrEmpty(respBody) Then
            _traceVerbose($"[BODY]: {respBody}")
          End If

          Throw New ApplicationException($"{MethodInfo.GetCurrentMethod().Name}() Request Failed: {respReasonString} ({respCode}). EnvisionStatus='{respData.ReturnStatus}', EnvisionMessage='{respData.ReturnMessage}'")
        End If
      End If

      _traceDebug("End")
    Catch ex As Exception
      _traceDebug("End exception")
      Throw
    End Try
  End Sub


  ' Stop/save recording
  Public Sub StopRecording()
    Dim encodedUri As String
    Dim fullUri As Uri
    Dim httpResponse As HttpResponseMessage
    Dim endRequest As CEndRequest
    Dim endRequestJson As DataContractJsonSerializer
    Dim streamReader As StreamReader
    Dim stringContent As StringContent
    Dim respData As CEndResponse
    Dim respJson As DataContractJsonSerializer
    Dim respReasonString As String
    Dim respBody As String
    Dim respCode As String
    Dim strmMemJson As MemoryStream

    Try
      _traceDebug("Begin")

      ' The current token goes into the end request; if StartRecording never succeeded, it is
      ' whatever _sessionToken holds (Nothing or empty).
      _traceEvent($"Stopping Envision recording (Token='{_sessionToken}')")

      ' Create end request object
      endRequest = New CEndRequest() With {
        .recording_type = _recordingType,
        .media_type = _mediaType,
        .token = _sessionToken
      }

      ' Build end API request
      endRequestJson = New DataContractJsonSerializer(GetType(CEndRequest))
      strmMemJson = New MemoryStream()
      endRequestJson.WriteObject(strmMemJson, endRequest)
      strmMemJson.Position = 0
      streamReader = New StreamReader(strmMemJson)
      stringContent = New StringContent(streamReader.ReadToEnd(), Encoding.UTF8, "application/json")
      fullUri = New Uri(_baseUri, API_END_REQUEST)
      encodedUri = fullUri.AbsoluteUri

      ' Log-only mode resets the session state exactly as a successful real stop does.
      If _debugLogOnly Then
        _traceDebug($"(Log Only) [RQST]: {encodedUri}")
        _traceDebug($"(Log Only) [BODY]: {stringContent.ReadAsStringAsync().Result}")
        _sessionToken = ""
        _isPaused = False
      Else
        _traceDebug($"[RQST]: {encodedUri}")
        _traceDebug($"[BODY]: {stringContent.ReadAsStringAsync().Result}")

        ' Post request and get response
        httpResponse = _httpClient.PostAsync(encodedUri, stringContent).Result
        respBody = httpResponse.Content.ReadAsStringAsync().Result
        respCode = CType(httpResponse.StatusCode, [Enum]).ToString()

        ' Deserialize response fields
        respJson = New DataContractJsonSerializer(GetType(CEndResponse))
        respData = CType(respJson.ReadObject(httpResponse.Content.ReadAsStreamAsync().Result), CEndResponse)

        ' Handle response
        If httpResponse.IsSuccessStatusCode Then
          _traceDebug($"[RESP]: {respCode}")

          If Not String.IsNullOrEmpty(respBody) Then
            _traceVerbose($"[BODY]: {respBody}")
          End If

          ' Clearing the token makes IsRecording False and stops Dispose from sending a second end
          ' request. On failure the token is kept, so a later StopRecording or Dispose tries
          ' again.
          _sessionToken = ""
          _isPaused = False
        Else
          respReasonString = httpResponse.ReasonPhrase

          _traceDebug($"[RESP]: {respReasonString} ({respCode})")
          If Not String.IsNullOrEmpty(respBody) Then
            _traceVerbose($"[BODY]: {respBody}")
          End If

          Throw New ApplicationException($"{MethodInfo.GetCurrentMethod().Name}() Request Failed: {respReasonString} ({respCode}). EnvisionStatus='{respData.ReturnStatus}', EnvisionMessage='{respData.ReturnMessage}'")
        End If
      End If

      _traceDebug("End")
    Catch ex As Exception
      _traceDebug("End exception")
      Throw
    End Try
  End Sub


  ' Set data tags
  Public Sub SetDataTags(ByVal tags As Dictionary(Of String, String))
    Dim encodedUri As String
    Dim fullUri As Uri
    Dim httpResponse As HttpResponseMessage
    Dim respBody As String
    Dim respReasonString As String
    Dim respCode As String
    Dim tagJson As DataContractJsonSerializer
    Dim strmMemJson As MemoryStream
    Dim streamReader As StreamReader
    Dim stringContent As StringContent
    Dim tagJsonSerializerSettings As DataContractJsonSerializerSettings

    Try
      _traceDebug("Begin")

      _traceEvent("Setting Envision data tags")

      ' Add context to the request
      tagJsonSerializerSettings = New DataContractJsonSerializerSettings()
      With tagJsonSerializerSettings
        ' Writes the dictionary as a plain JSON object, {"a":"1"}, instead of the default array of
        ' pairs, [{"Key":"a","Value":"1"}].
        .UseSimpleDictionaryFormat = True
      End With

      ' Build tags API request
      tagJson = New DataContractJsonSerializer(GetType(Dictionary(Of String, String)), tagJsonSerializerSettings)
      strmMemJson = New MemoryStream()
      tagJson.WriteObject(strmMemJson, tags)
      strmMemJson.Position = 0
      streamReader = New StreamReader(strmMemJson)
      stringContent = New StringContent(streamReader.ReadToEnd(), Encoding.UTF8, "application/json")
      fullUri = New Uri(_baseUri, API_TAG_REQUEST)
      encodedUri = fullUri.AbsoluteUri

      If _debugLogOnly Then
        _traceDebug($"(Log Only) [RQST]: {encodedUri}")
        ' The tag body is logged at verbose level rather than debug. Tagging changes no client
        ' state in either mode.
        _traceVerbose($"(Log Only) [BODY]: {stringContent.ReadAsStringAsync().Result}")
      Else
        _traceDebug($"[RQST]: {encodedUri}")
        _traceVerbose($"[BODY]: {stringContent.ReadAsStringAsync().Result}")

        ' Post request and get response
        httpResponse = _httpClient.PostAsync(encodedUri, stringContent).Result
        respBody = httpResponse.Content.ReadAsStringAsync().Result
        respCode = CType(httpResponse.StatusCode, [Enum]).ToString()

        ' Handle response
        If httpResponse.IsSuccessStatusCode Then
          _traceDebug($"[RESP]: {respCode}")
        Else
          respReasonString = httpResponse.ReasonPhrase

          _traceDebug($"[RESP]: {respReasonString} ({respCode})")

          ' Unlike the other calls, the response body is not logged on failure.
          Throw New ApplicationException($"{MethodInfo.GetCurrentMethod().Name}() Request Failed: {respReasonString} ({respCode})")
        End If
      End If

      _traceDebug("End")
    Catch ex As Exception
      _traceDebug("End exception")
      Throw
    End Try
  End Sub

#End Region


#Region "Private Methods"

  Private Sub _prepareHttpClient()
    Dim headers As Http.Headers.HttpRequestHeaders

    ' The guard makes later calls do nothing, so the header is added once and the default URI is
    ' written only on first use.
    If _httpClient Is Nothing Then
      _httpClient = New HttpClient()

      ' Add headers to the request
      headers = _httpClient.DefaultRequestHeaders
      headers.Add("Accept", "application/json")
      ' This clears only the local reference; the header stays on the client's
      ' DefaultRequestHeaders.
      headers = Nothing

      ' Set base webservice URI to default value. It will be over-ridden by the value from app settings.
      _baseUri = New Uri(DEFAULT_BASE_URI)
    End If
  End Sub


  Private Sub _traceDebug(ByVal traceMessage As String, <[CallerMemberName]> Optional ByVal callerName As String = "")
    ' ReflectedType.Name gives the class name, and the compiler fills callerName with the calling
    ' member, producing lines such as "CEnvisionClient.StartRecording() Begin".
    TeamQTrace.TraceDebug($"{MethodBase.GetCurrentMethod().ReflectedType.Name}.{callerName}() {traceMessage}")
  End Sub


  Private Sub _traceError(ByVal traceMessage As String, <[CallerMemberName]> Optional ByVal callerName As String = "")
    ' Passes -1 as the second argument to TeamQTrace.TraceError.
    TeamQTrace.TraceError($"{MethodBase.GetCurrentMethod().ReflectedType.Name}.{callerName}() {traceMessage}", -1)
  End Sub


  Private Sub _traceEvent(ByVal traceMessage As String, <[CallerMemberName]> Optional ByVal callerName As String = "")
    ' The event message is passed without the class and caller prefix, and callerName is not used.
    TeamQTrace.TraceEvent(traceMessage)
  End Sub


  Private Sub _traceVerbose(ByVal traceMessage As String, <[CallerMemberName]> Optional ByVal callerName As String = "")
    TeamQTrace.TraceVerbose($"{MethodBase.GetCurrentMethod().ReflectedType.Name}.{callerName}() {traceMessage}")
  End Sub


  Private Sub _traceWarning(ByVal traceMessage As String, <[CallerMemberName]> Optional ByVal callerName As String = "")
    TeamQTrace.TraceWarning($"{MethodBase.GetCurrentMethod().ReflectedType.Name}.{callerName}() {traceMessage}")
  End Sub


#End Region


#Region "IDisposable"

  Private disposedValue As Boolean ' To detect redundant calls

  ' IDisposable
  Protected Overridable Sub Dispose(disposing As Boolean)
    ' An open session is stopped before the client is released. If StopRecording throws, the
    ' exception leaves Dispose before disposedValue is set and the client is released, so a later
    ' Dispose call tries again.
    If Not Me.disposedValue Then
      If disposing Then
        If Not String.IsNullOrEmpty(_sessionToken) Then StopRecording()
        _httpClient?.Dispose()
        _httpClient = Nothing
      End If
    End If
    Me.disposedValue = True
  End Sub


  ' This code added by Visual Basic to correctly implement the disposable pattern.
  Public Sub Dispose() Implements IDisposable.Dispose
    ' Do not change this code.  Put cleanup code in Dispose(disposing As Boolean) above.
    Dispose(True)
    ' The class declares no finalizer; this call keeps to the standard disposable pattern.
    GC.SuppressFinalize(Me)
  End Sub

#End Region


#Region "Envision Service Message Objects"

  ''' <summary>
  ''' DataMember without a Name uses the field name as the JSON key, so these serialize as
  ''' recording_type, media_type and token.
  ''' </summary>
  <DataContract()>
  Public Class CEndRequest
    <DataMember()> Public recording_type As [String]
    <DataMember()> Public media_type As [String]
    <DataMember()> Public token As [String]
  End Class

  ''' <summary>
  ''' StopRecording reads only ReturnStatus and ReturnMessage, and only for its failure message;
  ''' fields absent from the reply stay Nothing.
  ''' </summary>
  <DataContract()>
  Public Class CEndResponse
    <DataMember()> Public recording_type As [String]
    <DataMember()> Public ReturnMessage As [String]
    <DataMember()> Public ReturnStatus As [String]
    <DataMember()> Public utcstoptime As [String]
  End Class

  <DataContract()>
  Public Class CStartRequest
    <DataMember()> Public recording_type As [String]
    <DataMember()> Public media_type As [String]
    <DataMember()> Public token As [String]
  End Class

  ''' <summary>
  ''' StartRecording copies token into _sessionToken after success and reads ReturnStatus and
  ''' ReturnMessage for its Conflict warning and failure message.
  ''' </summary>
  <DataContract()>
  Public Class CStartResponse
    <DataMember()> Public ReturnMessage As [String]
    <DataMember()> Public ReturnStatus As [String]
    <DataMember()> Public token As [String]
    <DataMember()> Public utcstarttime As [String]
  End Class

#End Region

End Class
