Imports CXWebServices
Imports CXWebServices.CCXAPI
Imports CXWebServices.LineManagerTypes
Imports SOAP = System.Web.Services.Protocols

''' <summary>
''' Holds two CCXAPI sessions logged on with the same mailbox credentials. The user instance
''' attaches the agent's line, and the joined instance attaches the line at the other site.
''' </summary>
Public Class CXLineJoinSupport
    ' Private variables to hold references to instances, configuration data, and resource IDs for
    ' the "user" and "remote"/"joined" parties

    Private _userInstance As CCXAPI
    Private _joinedInstance As CCXAPI
    Private _userTraceMethod As TraceDelegate
    Private _joinTraceMethod As TraceDelegate
    Private _serverAddress As String
    Private _userMBID As String
    Private _userPassword As String
    Private _userTenant As String = ""
    Private _isJoinRecording As Boolean = False
    Private _isJoinRecordingPaused As Boolean = False
    Private _joinRecordingObjectID As String = ""
    Private _joinRecordingLength As Integer = 0
    ''' <summary>
    ''' Nothing here is DateTime.MinValue. It is only read while a recording is running and
    ''' unpaused.
    ''' </summary>
    Private _lastRecordingStartTime As DateTime = Nothing
    Private _errorDetails As CCXError
    Private _traceApiTransactions As Boolean = False
    Private _preserveJoin As Boolean = False

    Public Sub New()
        ' Assign the instance tracing method - used to route trace calls to either user and join
        ' trace methods, so the instance number is shown

        _userTraceMethod = AddressOf _userTraceDebug
        _joinTraceMethod = AddressOf _joinTraceDebug
    End Sub

    ''' <summary>
    ''' Credentials and server address must be set, here or through the properties, before any
    ''' attach, because each attach logs on with them.
    ''' </summary>
    Public Sub New(ServerAddress As String, MBID As String, Password As String, Optional TenantName As String = "", Optional TraceApiTransactions As Boolean = False)
        ' This implementation assigns (private) variables for the server address, user MailBox ID (MBID), password, tenant name (if
        ' specified - otherwise empty string), and the API transaction tracing flag

        Me.New()

        _serverAddress = ServerAddress
        _userMBID = MBID
        _userPassword = Password
        _userTenant = TenantName
        _traceApiTransactions = TraceApiTransactions
    End Sub

    Friend Property MBID As String
        ' Read-write property for the assigned user's MBID, for line attach

        Get
            Return _userMBID
        End Get

        Set(value As String)
            _userMBID = value
        End Set
    End Property

    Friend Property Password As String
        ' Read-write property for the assigned user's password, needed to logon to during line attach

        Get
            Return _userPassword
        End Get

        Set(value As String)
            _userPassword = value
        End Set
    End Property

    Friend Property ServerAddress As String
        ' Read-write property needed to log on the user instance, which in turn is needed for line attach

        Get
            Return _serverAddress
        End Get

        Set(value As String)
            _serverAddress = value
        End Set
    End Property

    Friend Property TenantName As String
        ' Read-write property for the assigned user's tenant name, needed to logon to in some deployments

        Get
            Return _userTenant
        End Get

        Set(value As String)
            _userTenant = value
        End Set
    End Property

    Friend Property TraceApiTransactions As Boolean
        ' Read-write propert for the API transaction tracing flag
        Get
            Return _traceApiTransactions
        End Get

        Set(value As Boolean)
            _traceApiTransactions = value
        End Set
    End Property

    Friend ReadOnly Property ErrorDetails As CCXError
        ' Read-only property to get the error details

        Get
            Return _errorDetails
        End Get
    End Property

    Friend ReadOnly Property JoinedInstance As CCXAPI
        ' Read-only property to expose the joined CCxAPI instance

        Get
            Return _joinedInstance
        End Get
    End Property

    Friend ReadOnly Property LineJoinIsRecording As Boolean
        ' Read-only property to expose the recording-in-progress (joined line) status

        Get
            Return _isJoinRecording
        End Get
    End Property

    Public ReadOnly Property LineJoinIsRecordingPaused As Boolean
        ' Read-only property to expose the recording-paused (joined line) status

        Get
            Return _isJoinRecordingPaused
        End Get
    End Property

    Public ReadOnly Property LineJoinRecordingObjectID As String
        ' Read-only property to expose the recording-in-progress (joined line) object ID

        Get
            Return _joinRecordingObjectID
        End Get
    End Property

    Public ReadOnly Property LineJoinRecordingLength As Integer
        ' Read-only property to expose the recording-in-progress (joined line) length

        Get
            Dim incrementalTime As Integer

            If _isJoinRecording AndAlso Not _isJoinRecordingPaused Then
                ' Adds the time since the last start or resume to the stored total. For example,
                ' 30000 ms stored plus a resume 5 s ago gives 35000.
                incrementalTime = CInt((Now().Subtract(_lastRecordingStartTime)).TotalMilliseconds)
                Return _joinRecordingLength + incrementalTime
            End If

            Return _joinRecordingLength
        End Get
    End Property

    Friend ReadOnly Property LineJoinStatus As JoinStatus
        ' Read-only property to expose the join status

        Get
            ' Joined here only means both instances exist, not that the server has confirmed the
            ' join.
            If _userInstance IsNot Nothing AndAlso _joinedInstance IsNot Nothing Then
                Return JoinStatus.Joined
            Else
                Return JoinStatus.NotJoined
            End If
        End Get
    End Property

    Friend ReadOnly Property UserInstance As CCXAPI
        ' Read-only property to expose the user CCxAPI instance

        Get
            Return _userInstance
        End Get
    End Property

    Friend Property PreserveJoinOnDetach As Boolean
        ' Read-write property for the joined line detach mode, should be set to True if the detach
        ' is to preserve the join on the joined instance

        Get
            Return _preserveJoin
        End Get

        Set(value As Boolean)
            _preserveJoin = value
        End Set
    End Property

    ''' <summary>
    ''' Passes _userInstance ByRef, so it is created and kept when the attach connects and is
    ''' Nothing otherwise.
    ''' </summary>
    Friend Function LineJoinAttach(UserPhoneNumber As String) As CallProgress
        ' Attach the user's line to the CX Server. Assumes no line has yet been joined

        Return _lineJoinAttach(_userInstance, UserPhoneNumber)
    End Function

    Friend Sub LineJoinDetach()
        ' Detach this instance from the line, and logs off the user CCxAPI instance freeing up that mailbox.
        ' No return value - catches all exceptions

        If _userInstance IsNot Nothing Then
            Try
                ' The preserve flag decides whether the join survives this detach. All exceptions
                ' are swallowed, and the instance is cleared even when logoff fails.
                _userInstance.CXLMLineDetach(_preserveJoin)
            Catch ex As Exception
            End Try

            Try
                _userInstance.Logoff()
            Catch ex As Exception
            Finally
                _userInstance = Nothing
            End Try
        End If
    End Sub

    Friend Function LineJoinEnd() As JoinEventType
        ' End this line join by calling the SOAP method on either the joined instance, or the user instance - whichever made the join.
        ' Answers with the raw join end, or Unjoin if accidentally there was no join

        Dim joinTermination As JoinEventType = JoinEventType.None
        ' -1 marks that no unjoin result was obtained, either because the call was skipped under
        ' PreserveJoinOnDetach or because it threw a SoapException.
        Dim userUnjoin As JoinEventType = CType(-1, JoinEventType)
        Dim joinedUnjoin As JoinEventType = CType(-1, JoinEventType)

        ' With PreserveJoinOnDetach set, neither side is unjoined. The joined instance is still
        ' detached, with the preserve flag, and logged off.
        If _userInstance IsNot Nothing AndAlso Not _preserveJoin Then
            Try
                userUnjoin = _userInstance.CXLMLineUnjoin()
            Catch ex As SOAP.SoapException
            End Try
        End If

        If _joinedInstance IsNot Nothing Then
            If Not _preserveJoin Then
                Try
                    joinedUnjoin = _joinedInstance.CXLMLineUnjoin()
                Catch ex As SOAP.SoapException
                End Try
            End If

            Try
                _joinedInstance.CXLMLineDetach(_preserveJoin)
            Catch ex As SOAP.SoapException
            End Try

            Try
                _joinedInstance.Logoff()
            Catch ex As SOAP.SoapException
            End Try
            ' Clearing this makes LineJoinStatus report NotJoined. Only SoapException is caught
            ' above, so other exceptions skip this line.
            _joinedInstance = Nothing
        End If

        ' The user instance's result takes precedence over the joined instance's result. When
        ' neither was obtained, Unjoin is reported.
        If userUnjoin <> CType(-1, JoinEventType) Then
            joinTermination = userUnjoin
        ElseIf joinedUnjoin <> CType(-1, JoinEventType) Then
            joinTermination = joinedUnjoin
        Else
            joinTermination = JoinEventType.Unjoin
        End If

        Return joinTermination
    End Function

    Friend Function LineJoinStart(PhoneNumber As String, RingTimeout As Integer) As JoinStatus
        ' Start a Line Join to another CX site, and answers with the join status. Assumes user line has already been attached. The UType of the
        ' line is then joined to the CX server on that (other) site. The other UType is then joined to this one - completing the Line Join

        Dim joinResult As JoinStatus = JoinStatus.NotJoined

        Try
            ' Initialise the error details

            _errorDetails = New CCXError

            ' First, attach the joined party - do not reassign the "joined" CCxAPI instance unless successful

            If _lineJoinAttach(_joinedInstance, PhoneNumber, _userInstance.LineAttachProperties.CXNodeID, True) = CallProgress.Connected Then
                ' Now get the join auth key and join the user instance onto the joined CX site

                Dim joinAuthKey As String

                Try
                    ' The auth key comes from the remote (joined) site's instance and is handed to
                    ' the user instance, which performs the join.
                    joinAuthKey = _joinedInstance.CXLMLineJoinAuthKeyGet()
                Catch ex As SOAP.SoapException
                    _assignErrorDetails(_joinedInstance.ErrorDetails)
                    Throw
                End Try

                Try
                    _userInstance.CXLMLineJoin(joinAuthKey)
                Catch ex As SOAP.SoapException
                    _assignErrorDetails(_userInstance.ErrorDetails)
                    Throw
                End Try

                ' Wait for the join - i.e. wait on the user instance - and, if successful, wait on the joined instance

                Try
                    ' The user side must report Joined before the joined side is waited on.
                    ' Otherwise the joined instance is never waited on and the result stays what
                    ' the user side returned.
                    joinResult = _userInstance.CXLMLineJoinWait(100)
                Catch ex As SOAP.SoapException
                    _assignErrorDetails(_userInstance.ErrorDetails)

                    ' A join that takes longer than the first wait is waited for up to the ring timeout.
                    If _userInstance.ErrorDetails.CXNumber = 5306 Then      ' Timed-out waiting
                        joinResult = LineJoinWait(RingTimeout * 1000)
                    Else
                        Throw
                    End If
                End Try

                If joinResult = JoinStatus.Joined Then
                    Try
                        joinResult = _joinedInstance.CXLMLineJoinWait(100)
                    Catch ex As SOAP.SoapException
                        _assignErrorDetails(_joinedInstance.ErrorDetails)
                        Throw
                    End Try
                End If
            End If

        Finally
            ' Runs on failure and while an exception is propagating. The empty Catch blocks also
            ' absorb the exception raised when the attach has already set _joinedInstance to
            ' Nothing. The user instance is detached and logged off, but its reference is kept.
            If joinResult = JoinStatus.NotJoined Then
                Try
                    _joinedInstance.CXLMLineDetach(False)
                Catch ex As Exception
                Finally
                    Try
                        _joinedInstance.Logoff()
                    Catch ex As Exception
                    Finally
                        _joinedInstance = Nothing
                    End Try
                End Try

                Try
                    _userInstance.CXLMLineDetach(False)
                Catch ex As Exception
                End Try

                Try
                    _userInstance.Logoff()
                Catch ex As Exception
                End Try
            End If
        End Try

        Return joinResult
    End Function

    Friend Function LineJoinWait(Optional timeout As Integer = 1000) As JoinStatus
        ' Wait for a join completion or failure. Answers with the join status

        Dim joinResult As JoinStatus = JoinStatus.NotJoined

        _errorDetails = New CCXError

        Try
            joinResult = _userInstance.CXLMLineJoinWait(timeout)
        Catch ex As SOAP.SoapException
            _assignErrorDetails(_userInstance.ErrorDetails)

            ' Error 5306 is treated as a timeout and answers NotJoined rather than throwing, so
            ' the caller can wait again. ErrorDetails still holds that error.
            If _userInstance.ErrorDetails.CXNumber = 5306 Then      ' Timed-out waiting
                joinResult = JoinStatus.NotJoined
            Else
                Throw
            End If
        End Try

        If joinResult = JoinStatus.Joined Then
            ' Wait on the joined instance also, if the user instance has completed the join

            Try
                joinResult = _joinedInstance.CXLMLineJoinWait(timeout)
            Catch ex As SOAP.SoapException
                _assignErrorDetails(_joinedInstance.ErrorDetails)
                ' A failed wait on the joined instance never throws. It reports NotJoined with
                ' ErrorDetails set.
                joinResult = JoinStatus.NotJoined
            End Try
        End If

        Return joinResult
    End Function

    Public Sub LineJoinRecordingPause()
        ' Pause any recording, in progress for this (joined) line
        ' Updates total recording length, and stops the recording - should only be started with _isJoinRecordingPaused set to False

        _errorDetails = New CCXError

        Try
            ' The value returned by the stop call is added to the running total. After this,
            ' LineJoinRecordingLength stops growing because the paused flag is set.
            _joinRecordingLength += _userInstance.CXLMLineJoinRecordingStop()
        Catch ex As SOAP.SoapException
            _assignErrorDetails(_userInstance.ErrorDetails)
            Throw
        End Try

        _isJoinRecordingPaused = True
    End Sub

    Public Sub LineJoinRecordingResume()
        ' Resume this line join recording, which was previously paused

        _errorDetails = New CCXError

        If _isJoinRecordingPaused Then
            Try
                ' Resumes into the object created by LineJoinRecordingStart. The second argument
                ' differs from the 0 used at start.
                _userInstance.CXLMLineJoinRecordingStart(_joinRecordingObjectID, -1)
            Catch ex As SOAP.SoapException
                _assignErrorDetails(_userInstance.ErrorDetails)
                Throw
            End Try

            ' Resetting the start time makes LineJoinRecordingLength count only the time since
            ' this resume.
            _lastRecordingStartTime = Now()
            _isJoinRecordingPaused = False
        End If
    End Sub

    Public Sub LineJoinRecordingStart()
        ' Start a line join recording
        ' Creates a new recording object and starts the recording to that object

        _errorDetails = New CCXError

        Try
            _joinRecordingObjectID = _userInstance.CXLMObjectCreate()
            ' The total is reset only once a new object has been created. A failed create leaves
            ' the previous object ID and length in place.
            _joinRecordingLength = 0
        Catch ex As SOAP.SoapException
            _assignErrorDetails(_userInstance.ErrorDetails)
            Throw
        End Try

        Try
            _userInstance.CXLMLineJoinRecordingStart(_joinRecordingObjectID, 0)
        Catch ex As SOAP.SoapException
            _assignErrorDetails(_userInstance.ErrorDetails)
            Throw
        End Try

        _lastRecordingStartTime = Now()

        ' Set the recording flag at the end

        _isJoinRecording = True
        _isJoinRecordingPaused = False
    End Sub

    Public Sub LineJoinRecordingStop(Optional discardRecording As Boolean = False)
        ' Stop the line join recording
        ' Updates total recording length, then stop recording and closes the recording object

        _errorDetails = New CCXError

        If _isJoinRecording Then
            ' While paused, the recording was already stopped and its length already added by
            ' LineJoinRecordingPause, so stopping again would double-count.
            If Not _isJoinRecordingPaused Then
                ' Only update recording length and call the API if the recording is not paused

                Try
                    _joinRecordingLength += _userInstance.CXLMLineJoinRecordingStop()
                Catch ex As SOAP.SoapException
                    _assignErrorDetails(_userInstance.ErrorDetails)
                    Throw
                End Try
            End If

            ' The flags are cleared before closing, so a failed close still leaves the state as
            ' not recording.
            _isJoinRecording = False
            _isJoinRecordingPaused = False
            Try
                ' Closing with RecordingType.None discards the recording. RecordingType.Temp keeps
                ' it.
                If discardRecording Then
                    _userInstance.CXLMObjectClose(_joinRecordingObjectID, RecordingType.None)
                Else
                    _userInstance.CXLMObjectClose(_joinRecordingObjectID, RecordingType.Temp)
                End If
            Catch ex As SOAP.SoapException
                _assignErrorDetails(_userInstance.ErrorDetails)
                Throw
            End Try
        End If
    End Sub

    Friend Function LineTransferSupported(PhoneNumber As String, Optional MBID As String = "") As Boolean
        ' Return if a line detach can be transferred to PhoneNumber - may include a MBID if the phoneNumber could have more than one associated MBID
        ' (e.g. multiple sites sharing a gateway login) - leave blank if not required. May throw an exception, i.e. when not CX-12; or if MBID is
        ' specified but is invalid or the line cannot be linked

        Dim linkOK As Boolean = False

        _errorDetails = New CCXError

        Try
            linkOK = _userInstance.CXLMLineTransferSupportedGet(PhoneNumber, MBID)
        Catch ex As SOAP.SoapException
            _assignErrorDetails(_userInstance.ErrorDetails)
            ' Replaces the copy just made with the user instance's own error object.
            _errorDetails = _userInstance.ErrorDetails
            Throw
        End Try

        Return linkOK
    End Function

    ''' <summary>
    ''' Returns the call progress instead of throwing. Every rethrow below only routes control into
    ''' the enclosing Catch, which detaches, logs off and sets the ByRef instance to Nothing.
    ''' Callers detect failure by a result other than Connected and read ErrorDetails. The result
    ''' stays Unknown when logon or attach fails.
    ''' </summary>
    Private Function _lineJoinAttach(ByRef instance As CCXAPI, phoneNumber As String, Optional cxNodeID As Integer? = Nothing, Optional isJoinedParty As Boolean = False) As CallProgress
        ' Core function for attaching the line support class instance to the CX server
        ' Accepts the customer (caller) phone number, and optionally the customer node (for detach/re-attach)
        ' On successful attach, this method leaves the mailbox logged-on, so the CX configured routes are not played to the person
        ' Answers with the call progress (connected / answered)

        Dim linkBlockID As Integer? = Nothing
        Dim attachProgress As CallProgress = CallProgress.Unknown

        ' An existing instance is reused and logged on again. A new one gets the tracing method
        ' for its party so trace lines carry the right prefix.
        If instance Is Nothing Then
            instance = New CCXAPI(_serverAddress)
            instance.TraceMethod = If(isJoinedParty, _joinTraceMethod, _userTraceMethod)
            instance.TraceTransactions = _traceApiTransactions
        End If

        Try
            _errorDetails = New CCXError

            ' Now logon to the CX server

            Try
                instance.LogonMailbox(_userMBID, _userPassword, _userTenant)
            Catch ex As SOAP.SoapException
                _assignErrorDetails(instance.ErrorDetails)
                Throw
            End Try

            Try
                ' Now attach to the ANI through this existing UType/instance

                Try
                    ' linkBlockID is always Nothing here.
                    attachProgress = instance.CXLMLineAttach(phoneNumber, _userMBID, linkBlockID, cxNodeID)
                Catch ex As SOAP.SoapException
                    _assignErrorDetails(instance.ErrorDetails)
                    Throw
                End Try

                ' If the return result is not connected, detach

                If attachProgress <> CallProgress.Connected Then
                    Try
                        instance.CXLMLineDetach(False)
                        instance.Logoff()
                        instance = Nothing
                    Catch ex As SOAP.SoapException
                        _assignErrorDetails(instance.ErrorDetails)
                        Throw
                    End Try
                End If
            Catch ex As Exception
                ' In the event of an attach error, detach and release the instance

                Try
                    instance.CXLMLineDetach(False)
                Catch ex2 As Exception
                Finally
                    Try
                        instance.Logoff()
                    Catch ex2 As Exception
                    Finally
                        instance = Nothing
                    End Try
                End Try
            End Try
        Catch ex As Exception
            ' In the event of a logon error, release the instance

            instance = Nothing
        End Try

        Return attachProgress
    End Function

    Private Sub _assignErrorDetails(instanceErrorDetails As CCXError)
        ' This local routine assigns general error details for TeamQ retrieval

        If _errorDetails Is Nothing Then
            _errorDetails = New CCXError
        End If

        With _errorDetails
            .HResult = instanceErrorDetails.HResult
            .Description = instanceErrorDetails.Description
        End With
    End Sub

    ''' <summary>
    ''' The prefix separates user-instance trace lines from joined-instance trace lines in the
    ''' shared trace output.
    ''' </summary>
    Private Sub _userTraceDebug(strDebugText As String)
        ' Debugging method that also includes the instance name, to differentiate it from the joined instance

        TeamQTrace.TraceDebug(String.Format("[USER] {0}", strDebugText))
    End Sub

    Private Sub _joinTraceDebug(strDebugText As String)
        ' Debugging method that also includes the instance name, to differentiate it from the user instance

        TeamQTrace.TraceDebug(String.Format("[JOIN] {0}", strDebugText))
    End Sub
End Class
