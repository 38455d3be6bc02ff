' Wraps one SQL Server connection and a fixed set of reusable stored-procedure commands for the
' queue desktop client. It covers agent sign-in and status, call handling, callbacks, notes,
' recording state, database user administration, log purging and the queries used for change
' notifications. OpenDataConnection must run first: it opens the connection, binds every command
' to it, and reads the server assembly version that later methods compare against to choose which
' procedure form to call. Each wrapper overwrites the shared command's parameter values, executes
' it, and turns a zero return code or an output parameter into its result, so calls on one
' instance must not overlap. Errors are re-raised or rethrown, and every trace line is passed to
' the parent client.
Imports System.Data.SqlClient
Imports System.Reflection
Imports System.Xml

Friend Class TeamQDesktopData

  Private Const MODULE_NAME As String = "TeamQDesktopData"

  'Errors
  Public Const SQL_ERROR_DEADLOCK As Integer = 1205         'Transaction (Process ID 53) was deadlocked on lock resources with another process and has been chosen as the deadlock victim. Rerun the transaction.
  ''' <summary>
  ''' SqlClient reports a client-side command or connection timeout as SqlException.Number -2. Like
  ''' the deadlock number above, this value is published for callers and is not tested anywhere
  ''' inside this class.
  ''' </summary>
  Public Const SQL_ERROR_CLIENT_TIMEOUT As Integer = -2
  'Stored SQL returned status codes
  Private Const SPROC_RETURN_SUCCESS As Integer = 0

  'Class members
  Private WithEvents m_objDB As SqlConnection

  'SQL commands
  Private m_cmdAgentSignIn As SqlCommand                  'Sign in the agent
  Private m_cmdAgentSetInfo As SqlCommand                 'Set the agent information
  Private m_cmdAgentUpdateStatus As SqlCommand            'Change the agent status
  Private m_cmdAgentTakeCall As SqlCommand                'Agent takes a queued call
  Private m_cmdAgentHangup As SqlCommand                  'Agent hangs up the phone
  Private m_cmdAgentHoldCall As SqlCommand                'Agent places caller on hold
  Private m_cmdAgentReleaseHold As SqlCommand             'Agent releases the caller from hold
  Private m_cmdAgentRedirectCall As SqlCommand            'Agent redirects caller to an external number
  Private m_cmdAgentRequestMessage As SqlCommand          'Agent sends caller to voice mail
  Private m_cmdAgentCallbackAbort As SqlCommand           'Agent aborts callback
  Private m_cmdAgentCallbackConnect As SqlCommand         'Agent establishes callback connection
  Private m_cmdAgentCallbackDisconnect As SqlCommand      'Agent closes callback session
  Private m_cmdGetTeamSettings As SqlCommand              'Get settings for a specific team
  Private m_cmdGetTeamListing As SqlCommand               'Get the team listing
  Private m_cmdGetAgentMemberships As SqlCommand          'Get list of teams to which the agent belongs
  Private m_cmdForceAgentSignout As SqlCommand            'Sign the specified agent out
  Private m_cmdAdminTerminateCall As SqlCommand           'Terminate the indicated call
  Private m_cmdIsAdministrator As SqlCommand              'Check user as database administrator
  Private m_cmdHasSupervisorRole As SqlCommand            'Check user as queue administrator/supervisor
  Private m_cmdIsSupervisorForAgent As SqlCommand         'Check current user as administrator/supervisor for the specified agent
  Private m_cmdIsSQLLogin As SqlCommand                   'Check to see if the login uses native SQL security (vs. domain security)
  Private m_cmdGetAgentGuid As SqlCommand                 'Get agent GUID given AgentID
  Private m_cmdGetAgentSigninStatus As SqlCommand         'Get the agent's sign in status
  Private m_cmdGetAgentStatus As SqlCommand               'Get current agent status
  Private m_cmdGetTimeOffset As SqlCommand                'Get the time offset between client and server
  Private m_cmdGetDatabaseUserListing As SqlCommand       'Get database user listing for a particular role
  Private m_cmdGetRelatedAgents As SqlCommand             'Get agents related to a particular agent
  Private m_cmdGetDatabaseUserName As SqlCommand          'Get the SQL login (user name) for the current user
  Private m_cmdDatabaseLoginExists As SqlCommand          'Check to see if a specified database login exists
  Private m_cmdCreateDatabaseUser As SqlCommand           'Create a database user
  Private m_cmdUpdateDatabaseUser As SqlCommand           'Update a database user
  Private m_cmdDeleteDatabaseUser As SqlCommand           'Delete a database user
  Private m_cmdGetCallLogRecords As SqlCommand            'Return the call log records for the specified time period
  Private m_cmdDeleteCallLogRecords As SqlCommand         'Delete old call log records
  Private m_cmdDeleteAgentLogRecords As SqlCommand        'Delete old agent log records
  Private m_cmdDeleteQueueLogRecords As SqlCommand        'Delete old queue log records
  Private m_cmdCountCallsInQueue As SqlCommand            'Count the calls currently in the specified queue
  Private m_cmdGetBusyCodeAssignments As SqlCommand       'Get list of busy codes assigned to the team
  Private m_cmdUpdateCallbackNumber As SqlCommand         'Change the callback number for a call
  Private m_cmdUpdateCallNotes As SqlCommand              'Change the call notes for a call
  Private m_cmdAddCallNote As SqlCommand                  'Add a call note to end of existing notes
  Private m_cmdGetServerDateTimeOffset As SqlCommand      'Get the current date and time from the SQL server in UTC
  Private m_cmdGetServerAssemblyVersion As SqlCommand     'Get current SQL assembly version
  Private m_cmdAgentReconnected As SqlCommand             'Agent reconnected to the database
  Private m_cmdDeleteCallRecording As SqlCommand          'Delete a call recording record (and data)
  Private m_cmdSetCallRecordingDeleted As SqlCommand      'Mark a call recording for deletion
  Private m_cmdGetCallRecStatus As SqlCommand             'Get call recording status
  Private m_cmdUpdateCallRecStatus As SqlCommand          'Update call recording status
  Private m_cmdAppendCallRecSegment As SqlCommand         'Add a call recording segment
  Private m_cmdUpdateCallRecSessionStatus As SqlCommand   'Update call recording status flag
  Private m_cmdUpdateCallRecSaveValue As SqlCommand       'Update call recording save value
  Private m_cmdGetSettings As SqlCommand                  'Get current system settings from the database

  ''' <summary>
  ''' Owner whose _writeTraceMessage receives every trace line. It is set only by the constructor;
  ''' if it were Nothing, the first trace call in any method would throw InvalidOperationException
  ''' before that method touched the database.
  ''' </summary>
  Private m_parent As TeamQDesktopClient
  ''' <summary>
  ''' Version reported by the server's GetAssemblyVersion procedure, read once per
  ''' OpenDataConnection and Nothing before that. GetAgentDataCommand and AgentReconnected compare
  ''' it with the two thresholds below.
  ''' </summary>
  Private m_assemblyInstalledVersion As Version
  Private m_assemblyVersion11011 As New Version(1, 1, 0, 11)
  Private m_assemblyVersion11015 As New Version(1, 1, 0, 15)

  ''' <summary>
  ''' Only stores the parent. No connection or command exists until OpenDataConnection runs, so
  ''' calling any wrapper first fails on a Nothing command, and that error is re-raised by the
  ''' wrapper.
  ''' </summary>
  Friend Sub New(ByVal parent As TeamQDesktopClient)
    m_parent = parent
  End Sub

  ''' <summary>
  ''' Exposes the live connection so callers can execute the commands handed out by the
  ''' Get...Command builders. It is Nothing before the first open and after CloseDataConnection, and
  ''' each reopen creates a new object, so callers should read it again after reconnecting rather
  ''' than keep an old reference.
  ''' </summary>
  Friend ReadOnly Property Connection As SqlConnection
    Get
      Return m_objDB
    End Get
  End Property

  ''' <summary>
  ''' Server assembly version read during the last OpenDataConnection, or Nothing if the connection
  ''' has never been opened.
  ''' </summary>
  Friend ReadOnly Property SqlAssemblyVersion As Version
    Get
      Return m_assemblyInstalledVersion
    End Get
  End Property

  ''' <summary>
  ''' Builds all state in a fixed order: dispose any prior connection, open the new one, create the
  ''' commands bound to it, read the assembly version, then create the recording and settings
  ''' commands. Because the wrappers reuse these command objects, calling this again rebuilds every
  ''' one of them on the new connection. An error at any step stops the remaining steps, so commands
  ''' after the failing point are not rebuilt on that call.
  ''' </summary>
  Friend Sub OpenDataConnection(ByVal ConnectionString As String)

    prvTraceDebug("TeamQDesktopData.OpenDataConnection()")

    Try

      'Close any previous connection
      If m_objDB IsNot Nothing Then
        ' Disposes the previous connection. The old command objects still point at it until the
        ' assignments below replace each of them with a command bound to the new connection.
        CloseDataConnection()
      End If

      'Create the database connection
      m_objDB = New SqlConnection
      With m_objDB
        .ConnectionString = ConnectionString
        ' Open throws for a bad connection string or an unreachable server; the outer Catch then
        ' re-raises that error with this method named as its source.
        .Open()
        ' Starting and at once committing an empty transaction leaves the session at ReadCommitted
        ' isolation; SQL Server keeps that setting on the session after the commit, so the
        ' commands below, which carry no transaction, run at that level.
        .BeginTransaction(IsolationLevel.ReadCommitted).Commit()
      End With

      'Create the SQL commands
      m_cmdAgentSignIn = New SqlCommand With {.CommandType = CommandType.StoredProcedure, .CommandText = "AgentSignIn"}
      With m_cmdAgentSignIn
        .Parameters.Add(New SqlParameter("@AgentID", SqlDbType.NVarChar))
        .Parameters.Add(New SqlParameter("@AgentPhone", SqlDbType.NVarChar))
        .Parameters.Add(New SqlParameter("@TransferType", SqlDbType.Int))
        .Connection = m_objDB
      End With
      m_cmdAgentSetInfo = New SqlCommand With {.CommandType = CommandType.StoredProcedure, .CommandText = "AgentSetInfo"}
      With m_cmdAgentSetInfo
        ' The ReturnValue parameter receives the procedure's RETURN status, which AgentSetInfo
        ' reads after ExecuteNonQuery and compares with SPROC_RETURN_SUCCESS.
        .Parameters.Add(New SqlParameter("@ReturnCode", SqlDbType.Int)).Direction = ParameterDirection.ReturnValue
        .Parameters.Add(New SqlParameter("@AgentGUID", SqlDbType.UniqueIdentifier))
        .Parameters.Add(New SqlParameter("@Version", SqlDbType.NVarChar))
        .Connection = m_objDB
      End With
      m_cmdAgentUpdateStatus = New SqlCommand With {.CommandType = CommandType.StoredProcedure, .CommandText = "AgentUpdateStatus"}
      With m_cmdAgentUpdateStatus
        .Parameters.Add(New SqlParameter("@ReturnCode", SqlDbType.Int)).Direction = ParameterDirection.ReturnValue
        .Parameters.Add(New SqlParameter("@AgentGUID", SqlDbType.UniqueIdentifier))
        .Parameters.Add(New SqlParameter("@Status", SqlDbType.Int))
        ' The busy code GUID is always sent; the two-argument UpdateAgentStatus passes Guid.Empty
        ' here rather than DBNull when the status change has no busy code.
        .Parameters.Add(New SqlParameter("@BusyCodeGUID", SqlDbType.UniqueIdentifier))
        .Connection = m_objDB
      End With
      m_cmdAgentTakeCall = New SqlCommand With {.CommandType = CommandType.StoredProcedure, .CommandText = "AgentTakeCall"}
      With m_cmdAgentTakeCall
        .Parameters.Add(New SqlParameter("@ReturnCode", SqlDbType.Int)).Direction = ParameterDirection.ReturnValue
        .Parameters.Add(New SqlParameter("@CallID", SqlDbType.Int))
        .Parameters.Add(New SqlParameter("@AgentGUID", SqlDbType.UniqueIdentifier))
        .Connection = m_objDB
      End With
      m_cmdAgentHangup = New SqlCommand With {.CommandType = CommandType.StoredProcedure, .CommandText = "AgentHangup"}
      With m_cmdAgentHangup
        ' Hang-up identifies the call only by its numeric CallID; unlike take, hold and redirect,
        ' no agent GUID is sent.
        .Parameters.Add(New SqlParameter("@ReturnCode", SqlDbType.Int)).Direction = ParameterDirection.ReturnValue
        .Parameters.Add(New SqlParameter("@CallID", SqlDbType.Int))
        .Connection = m_objDB
      End With
      m_cmdAgentHoldCall = New SqlCommand With {.CommandType = CommandType.StoredProcedure, .CommandText = "AgentHoldCall"}
      With m_cmdAgentHoldCall
        .Parameters.Add(New SqlParameter("@ReturnCode", SqlDbType.Int)).Direction = ParameterDirection.ReturnValue
        .Parameters.Add(New SqlParameter("@CallID", SqlDbType.Int))
        .Parameters.Add(New SqlParameter("@AgentGUID", SqlDbType.UniqueIdentifier))
        .Connection = m_objDB
      End With
      m_cmdAgentReleaseHold = New SqlCommand With {.CommandType = CommandType.StoredProcedure, .CommandText = "AgentReleaseHold"}
      With m_cmdAgentReleaseHold
        ' Releasing a hold also sends only the CallID, while placing the hold above sends both the
        ' call and the agent.
        .Parameters.Add(New SqlParameter("@ReturnCode", SqlDbType.Int)).Direction = ParameterDirection.ReturnValue
        .Parameters.Add(New SqlParameter("@CallID", SqlDbType.Int))
        .Connection = m_objDB
      End With
      m_cmdAgentRedirectCall = New SqlCommand With {.CommandType = CommandType.StoredProcedure, .CommandText = "AgentRedirectCall"}
      With m_cmdAgentRedirectCall
        .Parameters.Add(New SqlParameter("@ReturnCode", SqlDbType.Int)).Direction = ParameterDirection.ReturnValue
        .Parameters.Add(New SqlParameter("@CallID", SqlDbType.Int))
        .Parameters.Add(New SqlParameter("@AgentGUID", SqlDbType.UniqueIdentifier))
        .Parameters.Add(New SqlParameter("@Destination", SqlDbType.NVarChar))
        .Connection = m_objDB
      End With
      m_cmdAgentRequestMessage = New SqlCommand With {.CommandType = CommandType.StoredProcedure, .CommandText = "AgentRequestMessage"}
      With m_cmdAgentRequestMessage
        .Parameters.Add(New SqlParameter("@ReturnCode", SqlDbType.Int)).Direction = ParameterDirection.ReturnValue
        .Parameters.Add(New SqlParameter("@CallID", SqlDbType.Int))
        .Parameters.Add(New SqlParameter("@AgentGUID", SqlDbType.UniqueIdentifier))
        .Parameters.Add(New SqlParameter("@MailboxID", SqlDbType.NVarChar))
        .Connection = m_objDB
      End With
      m_cmdAgentCallbackAbort = New SqlCommand With {.CommandType = CommandType.StoredProcedure, .CommandText = "AgentCallbackAbort"}
      With m_cmdAgentCallbackAbort
        ' The callback commands add the return parameter and set its direction in two steps, which
        ' has the same effect as the one-line form above. Their wrappers never read this code, so
        ' a callback failure reaches the caller only as a SQL exception.
        .Parameters.Add(New SqlParameter("@ReturnCode", SqlDbType.Int))
        .Parameters("@ReturnCode").Direction = ParameterDirection.ReturnValue
        .Parameters.Add(New SqlParameter("@AgentGUID", SqlDbType.UniqueIdentifier))
        .Parameters.Add(New SqlParameter("@CallGuid", SqlDbType.UniqueIdentifier))
        .Connection = m_objDB
      End With
      m_cmdAgentCallbackConnect = New SqlCommand With {.CommandType = CommandType.StoredProcedure, .CommandText = "AgentCallbackConnect"}
      With m_cmdAgentCallbackConnect
        .Parameters.Add(New SqlParameter("@ReturnCode", SqlDbType.Int))
        .Parameters("@ReturnCode").Direction = ParameterDirection.ReturnValue
        .Parameters.Add(New SqlParameter("@AgentGUID", SqlDbType.UniqueIdentifier))
        .Parameters.Add(New SqlParameter("@CallGuid", SqlDbType.UniqueIdentifier))
        ' Always assigned by the wrappers: the two-argument AgentCallbackConnect sends
        ' String.Empty, the three-argument overload sends the caller's number.
        .Parameters.Add(New SqlParameter("@CallbackNumber", SqlDbType.NVarChar))
        .Connection = m_objDB
      End With
      m_cmdAgentCallbackDisconnect = New SqlCommand With {.CommandType = CommandType.StoredProcedure, .CommandText = "AgentCallbackDisconnect"}
      With m_cmdAgentCallbackDisconnect
        .Parameters.Add(New SqlParameter("@ReturnCode", SqlDbType.Int))
        .Parameters("@ReturnCode").Direction = ParameterDirection.ReturnValue
        .Parameters.Add(New SqlParameter("@AgentGUID", SqlDbType.UniqueIdentifier))
        .Parameters.Add(New SqlParameter("@CallGuid", SqlDbType.UniqueIdentifier))
        .Parameters.Add(New SqlParameter("@DisconnectReason", SqlDbType.NVarChar))
        .Parameters.Add(New SqlParameter("@Reschedule", SqlDbType.Bit))
        ' Marked nullable because AgentCallbackDisconnect sends DBNull here whenever the supplied
        ' reschedule time is DateTime.MinValue.
        .Parameters.Add(New SqlParameter("@RescheduleDateTime", SqlDbType.DateTime)).IsNullable = True
        .Connection = m_objDB
      End With
      m_cmdAgentReconnected = New SqlCommand With {.CommandType = CommandType.StoredProcedure, .CommandText = "AgentReconnected"}
      With m_cmdAgentReconnected
        ' No return parameter; AgentReconnected executes this only when the installed server
        ' assembly is at least 1.1.0.15.
        .Parameters.Add(New SqlParameter("@AgentGUID", SqlDbType.UniqueIdentifier))
        .Connection = m_objDB
      End With
      m_cmdGetTeamSettings = New SqlCommand With {.CommandType = CommandType.StoredProcedure, .CommandText = "GetTeamSettings"}
      With m_cmdGetTeamSettings
        ' GetTeamSettings reads the single row of this procedure by column position, so the
        ' procedure's column order is part of the contract with that method.
        .Parameters.Add(New SqlParameter("@TeamID", SqlDbType.NVarChar))
        .Connection = m_objDB
      End With
      m_cmdGetTeamListing = New SqlCommand With {.CommandType = CommandType.StoredProcedure, .CommandText = "GetTeamListing"}
      ' No parameters: GetTeamListing executes this and hands the open reader straight to its
      ' caller.
      With m_cmdGetTeamListing
        .Connection = m_objDB
      End With
      m_cmdGetAgentMemberships = New SqlCommand With {.CommandType = CommandType.StoredProcedure, .CommandText = "GetAgentMemberships"}
      With m_cmdGetAgentMemberships
        .Parameters.Add(New SqlParameter("@AgentID", SqlDbType.NVarChar))
        .Connection = m_objDB
      End With
      m_cmdForceAgentSignout = New SqlCommand With {.CommandType = CommandType.StoredProcedure, .CommandText = "ForceAgentSignout"}
      With m_cmdForceAgentSignout
        .Parameters.Add(New SqlParameter("@ReturnCode", SqlDbType.Int)).Direction = ParameterDirection.ReturnValue
        ' Both the target and the requesting agent IDs are sent; ForceAgentSignout reports success
        ' only from a zero return code.
        .Parameters.Add(New SqlParameter("@TargetAgentID", SqlDbType.NVarChar))
        .Parameters.Add(New SqlParameter("@RequestingAgentID", SqlDbType.NVarChar))
        .Connection = m_objDB
      End With
      m_cmdAdminTerminateCall = New SqlCommand With {.CommandType = CommandType.StoredProcedure, .CommandText = "AdminTerminateCall"}
      With m_cmdAdminTerminateCall
        .Parameters.Add(New SqlParameter("@ReturnCode", SqlDbType.Int)).Direction = ParameterDirection.ReturnValue
        .Parameters.Add(New SqlParameter("@CallID", SqlDbType.Int))
        .Parameters.Add(New SqlParameter("@AdminID", SqlDbType.NVarChar))
        .Connection = m_objDB
      End With
      m_cmdIsAdministrator = New SqlCommand With {.CommandType = CommandType.StoredProcedure, .CommandText = "IsAdministrator"}
      With m_cmdIsAdministrator
        .Parameters.Add(New SqlParameter("@ReturnCode", SqlDbType.Int)).Direction = ParameterDirection.ReturnValue
        .Parameters.Add(New SqlParameter("@Login", SqlDbType.NVarChar))
        ' The role checks answer through an Int output parameter that the wrappers read after
        ' ExecuteNonQuery and treat as true when greater than 0. The return code is declared but
        ' IsAdministrator, HasSupervisorRole and IsSQLLogin never examine it.
        .Parameters.Add(New SqlParameter("@OutIsAdministrator", SqlDbType.Int)).Direction = ParameterDirection.Output
        .Connection = m_objDB
      End With
      m_cmdIsSupervisorForAgent = New SqlCommand With {.CommandType = CommandType.StoredProcedure, .CommandText = "IsSupervisorForAgent"}
      With m_cmdIsSupervisorForAgent
        ' Unlike the other role checks this one has no output parameter: IsSupervisorForAgent
        ' takes a zero return code to mean the requesting agent supervises the target.
        .Parameters.Add(New SqlParameter("@ReturnCode", SqlDbType.Int)).Direction = ParameterDirection.ReturnValue
        .Parameters.Add(New SqlParameter("@TargetAgentID", SqlDbType.NVarChar))
        .Parameters.Add(New SqlParameter("@RequestingAgentID", SqlDbType.NVarChar))
        .Connection = m_objDB
      End With
      m_cmdHasSupervisorRole = New SqlCommand With {.CommandType = CommandType.StoredProcedure, .CommandText = "HasSupervisorRole"}
      With m_cmdHasSupervisorRole
        .Parameters.Add(New SqlParameter("@ReturnCode", SqlDbType.Int)).Direction = ParameterDirection.ReturnValue
        .Parameters.Add(New SqlParameter("@Login", SqlDbType.NVarChar))
        .Parameters.Add(New SqlParameter("@OutHasSupervisorRole", SqlDbType.Int)).Direction = ParameterDirection.Output
        .Connection = m_objDB
      End With
      m_cmdIsSQLLogin = New SqlCommand With {.CommandType = CommandType.StoredProcedure, .CommandText = "IsSQLLogin"}
      With m_cmdIsSQLLogin
        .Parameters.Add(New SqlParameter("@ReturnCode", SqlDbType.Int)).Direction = ParameterDirection.ReturnValue
        .Parameters.Add(New SqlParameter("@Login", SqlDbType.NVarChar))
        .Parameters.Add(New SqlParameter("@OutIsSQLLogin", SqlDbType.Int)).Direction = ParameterDirection.Output
        .Connection = m_objDB
      End With
      m_cmdGetAgentGuid = New SqlCommand With {.CommandType = CommandType.StoredProcedure, .CommandText = "GetAgentGuid"}
      With m_cmdGetAgentGuid
        .Parameters.Add(New SqlParameter("@ReturnCode", SqlDbType.Int)).Direction = ParameterDirection.ReturnValue
        .Parameters.Add(New SqlParameter("@AgentID", SqlDbType.NVarChar))
        ' The agent GUID comes back as a UniqueIdentifier output; GetAgentGuid casts it directly,
        ' so a NULL output raises an error instead of yielding Guid.Empty.
        .Parameters.Add(New SqlParameter("@OutAgentGuid", SqlDbType.UniqueIdentifier)).Direction = ParameterDirection.Output
        .Connection = m_objDB
      End With
      m_cmdGetAgentStatus = New SqlCommand With {.CommandType = CommandType.StoredProcedure, .CommandText = "GetAgentStatus"}
      With m_cmdGetAgentStatus
        .Parameters.Add(New SqlParameter("@ReturnCode", SqlDbType.Int)).Direction = ParameterDirection.ReturnValue
        .Parameters.Add(New SqlParameter("@AgentID", SqlDbType.NVarChar))
        .Parameters.Add(New SqlParameter("@OutAgentStatus", SqlDbType.Int)).Direction = ParameterDirection.Output
        .Connection = m_objDB
      End With
      m_cmdGetAgentSigninStatus = New SqlCommand With {.CommandType = CommandType.StoredProcedure, .CommandText = "GetAgentSigninStatus"}
      With m_cmdGetAgentSigninStatus
        .Parameters.Add(New SqlParameter("@ReturnCode", SqlDbType.Int)).Direction = ParameterDirection.ReturnValue
        .Parameters.Add(New SqlParameter("@AgentGUID", SqlDbType.UniqueIdentifier))
        .Parameters.Add(New SqlParameter("@OutSigninStatus", SqlDbType.Int)).Direction = ParameterDirection.Output
        .Connection = m_objDB
      End With
      m_cmdGetTimeOffset = New SqlCommand With {.CommandType = CommandType.StoredProcedure, .CommandText = "GetTimeOffset"}
      With m_cmdGetTimeOffset
        .Parameters.Add(New SqlParameter("@ReturnCode", SqlDbType.Int)).Direction = ParameterDirection.ReturnValue
        .Parameters.Add(New SqlParameter("@ClientDateTime", SqlDbType.DateTime))
        ' The procedure computes the difference between the supplied client time and its own clock
        ' in whole seconds; GetTimeOffset returns 0 when this output is NULL.
        .Parameters.Add(New SqlParameter("@OutOffsetSeconds", SqlDbType.Int)).Direction = ParameterDirection.Output
        .Connection = m_objDB
      End With
      m_cmdGetDatabaseUserName = New SqlCommand With {.CommandType = CommandType.StoredProcedure, .CommandText = "GetCurrentUserName"}
      With m_cmdGetDatabaseUserName
        .Parameters.Add(New SqlParameter("@ReturnCode", SqlDbType.Int)).Direction = ParameterDirection.ReturnValue
        ' A string output parameter needs an explicit size so SqlClient can allocate room for the
        ' returned value; this size caps the returned user name at 255 characters.
        .Parameters.Add(New SqlParameter("@OutUserName", SqlDbType.NVarChar, 255)).Direction = ParameterDirection.Output
        .Connection = m_objDB
      End With
      m_cmdGetDatabaseUserListing = New SqlCommand With {.CommandType = CommandType.StoredProcedure, .CommandText = "GetDatabaseUserListing"}
      ' Built once with no parameters; GetDatabaseUserListingCommand hands out this same instance
      ' every time it is called.
      With m_cmdGetDatabaseUserListing
        .Connection = m_objDB
      End With
      m_cmdGetRelatedAgents = New SqlCommand With {.CommandType = CommandType.StoredProcedure, .CommandText = "GetRelatedAgents"}
      With m_cmdGetRelatedAgents
        .Parameters.Add(New SqlParameter("@AgentID", SqlDbType.NVarChar))
        .Connection = m_objDB
      End With
      m_cmdDatabaseLoginExists = New SqlCommand With {.CommandType = CommandType.StoredProcedure, .CommandText = "DatabaseLoginExists"}
      With m_cmdDatabaseLoginExists
        .Parameters.Add(New SqlParameter("@ReturnCode", SqlDbType.Int)).Direction = ParameterDirection.ReturnValue
        .Parameters.Add(New SqlParameter("@LoginName", SqlDbType.NVarChar))
        .Parameters.Add(New SqlParameter("@OutLoginExists", SqlDbType.Int)).Direction = ParameterDirection.Output
        .Connection = m_objDB
      End With
      m_cmdCreateDatabaseUser = New SqlCommand With {.CommandType = CommandType.StoredProcedure, .CommandText = "CreateDatabaseUser"}
      With m_cmdCreateDatabaseUser
        .Parameters.Add(New SqlParameter("@ReturnCode", SqlDbType.Int)).Direction = ParameterDirection.ReturnValue
        .Parameters.Add(New SqlParameter("@UserName", SqlDbType.NVarChar))
        .Parameters.Add(New SqlParameter("@Password", SqlDbType.NVarChar))
        .Parameters.Add(New SqlParameter("@UserType", SqlDbType.Int))
        .Parameters.Add(New SqlParameter("@IsDomainAccount", SqlDbType.Int))
        .Connection = m_objDB
      End With
      m_cmdUpdateDatabaseUser = New SqlCommand With {.CommandType = CommandType.StoredProcedure, .CommandText = "UpdateDatabaseUser"}
      With m_cmdUpdateDatabaseUser
        .Parameters.Add(New SqlParameter("@ReturnCode", SqlDbType.Int)).Direction = ParameterDirection.ReturnValue
        .Parameters.Add(New SqlParameter("@UserName", SqlDbType.NVarChar))
        .Parameters.Add(New SqlParameter("@Password", SqlDbType.NVarChar))
        .Parameters.Add(New SqlParameter("@UserType", SqlDbType.Int))
        .Connection = m_objDB
      End With
      m_cmdDeleteDatabaseUser = New SqlCommand With {.CommandType = CommandType.StoredProcedure, .CommandText = "DeleteDatabaseUser"}
      With m_cmdDeleteDatabaseUser
        .Parameters.Add(New SqlParameter("@ReturnCode", SqlDbType.Int)).Direction = ParameterDirection.ReturnValue
        .Parameters.Add(New SqlParameter("@UserName", SqlDbType.NVarChar))
        .Connection = m_objDB
      End With
      m_cmdGetCallLogRecords = New SqlCommand With {.CommandType = CommandType.StoredProcedure, .CommandText = "GetCallLogRecords"}
      With m_cmdGetCallLogRecords
        .Parameters.Add(New SqlParameter("@FromDateTime", SqlDbType.DateTime))
        .Parameters.Add(New SqlParameter("@ToDateTime", SqlDbType.DateTime))
        .Parameters.Add(New SqlParameter("@TeamList", SqlDbType.NVarChar))
        .Connection = m_objDB
      End With
      m_cmdDeleteCallLogRecords = New SqlCommand With {.CommandType = CommandType.StoredProcedure, .CommandText = "DeleteCallLogRecords"}
      With m_cmdDeleteCallLogRecords
        .Parameters.Add(New SqlParameter("@ReturnCode", SqlDbType.Int)).Direction = ParameterDirection.ReturnValue
        ' Each purge procedure takes a cutoff date and reports how many rows it removed through
        ' @OutRecordsDeleted, which the wrappers read only when the return code is 0.
        .Parameters.Add(New SqlParameter("@DeleteFromDate", SqlDbType.DateTime))
        .Parameters.Add(New SqlParameter("@OutRecordsDeleted", SqlDbType.Int)).Direction = ParameterDirection.Output
        .Connection = m_objDB
      End With
      m_cmdDeleteAgentLogRecords = New SqlCommand With {.CommandType = CommandType.StoredProcedure, .CommandText = "DeleteAgentLogRecords"}
      With m_cmdDeleteAgentLogRecords
        .Parameters.Add(New SqlParameter("@ReturnCode", SqlDbType.Int)).Direction = ParameterDirection.ReturnValue
        .Parameters.Add(New SqlParameter("@DeleteFromDate", SqlDbType.DateTime))
        .Parameters.Add(New SqlParameter("@OutRecordsDeleted", SqlDbType.Int)).Direction = ParameterDirection.Output
        .Connection = m_objDB
      End With
      m_cmdDeleteQueueLogRecords = New SqlCommand With {.CommandType = CommandType.StoredProcedure, .CommandText = "DeleteQueueLogRecords"}
      With m_cmdDeleteQueueLogRecords
        .Parameters.Add(New SqlParameter("@ReturnCode", SqlDbType.Int)).Direction = ParameterDirection.ReturnValue
        .Parameters.Add(New SqlParameter("@DeleteFromDate", SqlDbType.DateTime))
        .Parameters.Add(New SqlParameter("@OutRecordsDeleted", SqlDbType.Int)).Direction = ParameterDirection.Output
        .Connection = m_objDB
      End With
      m_cmdCountCallsInQueue = New SqlCommand With {.CommandType = CommandType.StoredProcedure, .CommandText = "CountCallsInQueue"}
      With m_cmdCountCallsInQueue
        .Parameters.Add(New SqlParameter("@ReturnCode", SqlDbType.Int)).Direction = ParameterDirection.ReturnValue
        .Parameters.Add(New SqlParameter("@TeamGUID", SqlDbType.UniqueIdentifier))
        ' The queue count arrives as an output parameter; CountCallsInQueue returns 0 when it is
        ' NULL.
        .Parameters.Add(New SqlParameter("@OutCallsInQueue", SqlDbType.Int)).Direction = ParameterDirection.Output
        .Connection = m_objDB
      End With
      m_cmdGetBusyCodeAssignments = New SqlCommand With {.CommandType = CommandType.StoredProcedure, .CommandText = "GetBusyCodeAssignments"}
      With m_cmdGetBusyCodeAssignments
        ' UpdateBusyCodeAssignments runs this once per team membership, rewriting @TeamGUID before
        ' each execution.
        .Parameters.Add(New SqlParameter("@TeamGUID", SqlDbType.UniqueIdentifier))
        .Connection = m_objDB
      End With
      m_cmdUpdateCallbackNumber = New SqlCommand With {.CommandType = CommandType.StoredProcedure, .CommandText = "UpdateCallbackNumber"}
      With m_cmdUpdateCallbackNumber
        .Parameters.Add(New SqlParameter("@CallGuid", SqlDbType.UniqueIdentifier))
        .Parameters.Add(New SqlParameter("@NewCallbackNumber", SqlDbType.NVarChar))
        .Connection = m_objDB
      End With
      m_cmdUpdateCallNotes = New SqlCommand With {.CommandType = CommandType.StoredProcedure, .CommandText = "UpdateCallNotes"}
      With m_cmdUpdateCallNotes
        .Parameters.Add(New SqlParameter("@ReturnCode", SqlDbType.Int)).Direction = ParameterDirection.ReturnValue
        .Parameters.Add(New SqlParameter("@CallGuid", SqlDbType.UniqueIdentifier))
        ' UpdateCallNotes sends the agent's GUID as the owner together with the whole note set
        ' serialized as XML text.
        .Parameters.Add(New SqlParameter("@OwnerGuid", SqlDbType.UniqueIdentifier))
        .Parameters.Add(New SqlParameter("@CallNotes", SqlDbType.NVarChar))
        .Connection = m_objDB
      End With
      m_cmdAddCallNote = New SqlCommand With {.CommandType = CommandType.StoredProcedure, .CommandText = "AddCallNote"}
      With m_cmdAddCallNote
        .Parameters.Add(New SqlParameter("@CallGuid", SqlDbType.UniqueIdentifier))
        .Parameters.Add(New SqlParameter("@OwnerGuid", SqlDbType.UniqueIdentifier))
        ' AddCallNote fills NoteGuid with a freshly generated GUID and Created with the current
        ' UTC time, so every call submits a distinct note.
        .Parameters.Add(New SqlParameter("@NoteGuid", SqlDbType.UniqueIdentifier))
        .Parameters.Add(New SqlParameter("@Created", SqlDbType.DateTime))
        .Parameters.Add(New SqlParameter("@OwnerName", SqlDbType.NVarChar))
        .Parameters.Add(New SqlParameter("@NoteText", SqlDbType.NVarChar))
        .Connection = m_objDB
      End With
      m_cmdGetServerDateTimeOffset = New SqlCommand With {.CommandType = CommandType.StoredProcedure, .CommandText = "GetServerDateTimeOffset"}
      With m_cmdGetServerDateTimeOffset
        .Parameters.Add(New SqlParameter("@ReturnCode", SqlDbType.Int)).Direction = ParameterDirection.ReturnValue
        .Parameters.Add(New SqlParameter("@OutDateTimeOffset", SqlDbType.DateTimeOffset)).Direction = ParameterDirection.Output
        .Connection = m_objDB
      End With
      m_cmdGetServerAssemblyVersion = New SqlCommand With {.CommandType = CommandType.StoredProcedure, .CommandText = "GetAssemblyVersion"}
      With m_cmdGetServerAssemblyVersion
        ' The four version parts come back as separate Int outputs with no return code;
        ' prvGetAssemblyVersion joins them into a Version.
        .Parameters.Add(New SqlParameter("@OutMajor", SqlDbType.Int)).Direction = ParameterDirection.Output
        .Parameters.Add(New SqlParameter("@OutMinor", SqlDbType.Int)).Direction = ParameterDirection.Output
        .Parameters.Add(New SqlParameter("@OutBuild", SqlDbType.Int)).Direction = ParameterDirection.Output
        .Parameters.Add(New SqlParameter("@OutRevision", SqlDbType.Int)).Direction = ParameterDirection.Output
        .Connection = m_objDB
      End With

      'Get the installed SQL assembly version
      m_assemblyInstalledVersion = prvGetAssemblyVersion()

      ' The recording commands are created only after the version read has succeeded; if that read
      ' raises, the outer Catch re-raises and neither these nor the settings command are rebuilt
      ' on this call.
      m_cmdDeleteCallRecording = New SqlCommand With {.CommandType = CommandType.StoredProcedure, .CommandText = "DeleteCallRecording"}
      With m_cmdDeleteCallRecording
        .Parameters.Add(New SqlParameter("@ReturnCode", SqlDbType.Int))
        .Parameters("@ReturnCode").Direction = ParameterDirection.ReturnValue
        .Parameters.Add(New SqlParameter("@CallGuid", SqlDbType.UniqueIdentifier))
        .Connection = m_objDB
      End With
      m_cmdSetCallRecordingDeleted = New SqlCommand With {.CommandType = CommandType.StoredProcedure, .CommandText = "MarkCallRecordingForDeletion"}
      With m_cmdSetCallRecordingDeleted
        .Parameters.Add(New SqlParameter("@ReturnCode", SqlDbType.Int))
        .Parameters("@ReturnCode").Direction = ParameterDirection.ReturnValue
        .Parameters.Add(New SqlParameter("@CallGuid", SqlDbType.UniqueIdentifier))
        .Connection = m_objDB
      End With
      m_cmdGetCallRecStatus = New SqlCommand With {.CommandType = CommandType.StoredProcedure, .CommandText = "GetCallRecordingStatus"}
      With m_cmdGetCallRecStatus
        .Parameters.Add(New SqlParameter("@ReturnCode", SqlDbType.Int))
        .Parameters("@ReturnCode").Direction = ParameterDirection.ReturnValue
        .Parameters.Add(New SqlParameter("@CallGuid", SqlDbType.UniqueIdentifier))
        .Parameters.Add(New SqlParameter("@OutRecStatus", SqlDbType.Int))
        .Parameters("@OutRecStatus").Direction = ParameterDirection.Output
        .Connection = m_objDB
      End With
      m_cmdUpdateCallRecStatus = New SqlCommand With {.CommandType = CommandType.StoredProcedure, .CommandText = "UpdateCallRecordingStatus"}
      With m_cmdUpdateCallRecStatus
        .Parameters.Add(New SqlParameter("@ReturnCode", SqlDbType.Int))
        .Parameters("@ReturnCode").Direction = ParameterDirection.ReturnValue
        .Parameters.Add(New SqlParameter("@CallGuid", SqlDbType.UniqueIdentifier))
        .Parameters.Add(New SqlParameter("@NewRecStatus", SqlDbType.Int))
        ' The recording list travels as XML markup text in an NVarChar parameter, filled by the
        ' wrappers from an XmlElement's OuterXml.
        .Parameters.Add(New SqlParameter("@ObjectRecordingList", SqlDbType.NVarChar))
        .Connection = m_objDB
      End With
      m_cmdAppendCallRecSegment = New SqlCommand With {.CommandType = CommandType.StoredProcedure, .CommandText = "AppendCallRecordingSegment"}
      With m_cmdAppendCallRecSegment
        .Parameters.Add(New SqlParameter("@ReturnCode", SqlDbType.Int))
        .Parameters("@ReturnCode").Direction = ParameterDirection.ReturnValue
        .Parameters.Add(New SqlParameter("@CallGuid", SqlDbType.UniqueIdentifier))
        .Parameters.Add(New SqlParameter("@ObjectRecordingList", SqlDbType.NVarChar))
        .Connection = m_objDB
      End With
      m_cmdUpdateCallRecSessionStatus = New SqlCommand With {.CommandType = CommandType.StoredProcedure, .CommandText = "UpdateCallRecordingSessionStatus"}
      With m_cmdUpdateCallRecSessionStatus
        .Parameters.Add(New SqlParameter("@ReturnCode", SqlDbType.Int))
        .Parameters("@ReturnCode").Direction = ParameterDirection.ReturnValue
        .Parameters.Add(New SqlParameter("@CallGuid", SqlDbType.UniqueIdentifier))
        .Parameters.Add(New SqlParameter("@NewSessionStatus", SqlDbType.Int))
        .Connection = m_objDB
      End With
      m_cmdUpdateCallRecSaveValue = New SqlCommand With {.CommandType = CommandType.StoredProcedure, .CommandText = "UpdateCallRecordingSaveValue"}
      With m_cmdUpdateCallRecSaveValue
        .Parameters.Add(New SqlParameter("@ReturnCode", SqlDbType.Int))
        .Parameters("@ReturnCode").Direction = ParameterDirection.ReturnValue
        .Parameters.Add(New SqlParameter("@CallGuid", SqlDbType.UniqueIdentifier))
        .Parameters.Add(New SqlParameter("@SaveRecording", SqlDbType.Bit))
        .Connection = m_objDB
      End With

      'The following are SubscribeSqlNotify commands
      m_cmdGetSettings = New SqlCommand With {.CommandType = CommandType.StoredProcedure, .CommandText = "GetSystemSettings"}
      With m_cmdGetSettings
        .Connection = m_objDB
      End With

    Catch ex As Exception
      ' Catching an exception populates Err, so Err.Raise throws a new error that keeps the
      ' original number, names this method as the source, and prefixes the old source to the
      ' description.
      Err.Raise(Err.Number, "TeamQDesktopData.OpenDataConnection()", Err.Source & " " & Err.Description)
    End Try

  End Sub

  ''' <summary>
  ''' Does nothing when no connection exists, so repeated calls or a call before opening are
  ''' harmless. An open connection is closed and then disposed, which raises the Disposed event
  ''' traced below, and the field is cleared so Connection returns Nothing. The command objects keep
  ''' referring to the disposed connection, so no wrapper should run until OpenDataConnection is
  ''' called again.
  ''' </summary>
  Friend Sub CloseDataConnection()

    prvTraceDebug("TeamQDesktopData.CloseDataConnection()")

    Try

      'Close the database connection
      If m_objDB IsNot Nothing Then
        ' Only an Open connection is closed explicitly; Dispose releases the connection in any
        ' other state as well.
        If m_objDB.State = ConnectionState.Open Then
          m_objDB.Close()
        End If
        m_objDB.Dispose()
        m_objDB = Nothing
      End If

    Catch ex As Exception
      Err.Raise(Err.Number, "TeamQDesktopData.CloseDataConnection()", (Err.Source & " " & Err.Description))
    End Try

  End Sub

  ''' <summary>
  ''' Signs an agent in and builds the in-memory agent. The procedure returns one row read by
  ''' position: GUID, ID, name, status, status start time and transfer type. Memberships, related
  ''' agents and busy codes are then loaded in that order on the same connection. Returns Nothing
  ''' when no row comes back, and in that case none of the follow-up queries run. A failure in any
  ''' step, including the follow-ups, is re-raised.
  ''' </summary>
  Friend Function AgentSignIn(ByVal AgentID As String, ByVal AgentPhone As String, ByVal TransferType As Integer) As TeamQDesktopAgent

    Dim newAgent As TeamQDesktopAgent = Nothing

    Try

      prvTraceEvent("TeamQDesktopData.AgentSignIn() Agent=" & AgentID & " Phone=" & AgentPhone & " Xfr=" & TransferType.ToString)

      'Build the command
      With m_cmdAgentSignIn
        .Parameters("@AgentID").Value = AgentID
        .Parameters("@AgentPhone").Value = AgentPhone
        .Parameters("@TransferType").Value = TransferType
      End With

      'Execute the query
      Using rdr As SqlDataReader = m_cmdAgentSignIn.ExecuteReader(CommandBehavior.SingleRow)
        Try
          With rdr
            ' No row leaves newAgent as Nothing, which is what the method then returns.
            If .Read Then
              newAgent = New TeamQDesktopAgent
              ' Each column is null-checked, so a NULL keeps the default from the
              ' TeamQDesktopAgent constructor; for example Status stays Unknown and
              ' DialTransferType stays Monitored.
              If Not .IsDBNull(0) Then
                newAgent.AgentGUID = .GetGuid(0)
              End If
              If Not .IsDBNull(1) Then
                newAgent.AgentID = .GetString(1)
              End If
              If Not .IsDBNull(2) Then
                newAgent.AgentName = .GetString(2)
              End If
              If Not .IsDBNull(3) Then
                ' Integers are cast straight to the enums without a range check; a number with no
                ' matching member still becomes an enum value, just without a name.
                newAgent.Status = CType(.GetInt32(3), TeamQAgentStatus)
              End If
              If Not .IsDBNull(4) Then
                newAgent.StatusStartTime = .GetDateTime(4)
              End If
              If Not .IsDBNull(5) Then
                newAgent.DialTransferType = CType(.GetInt32(5), TeamQTransferTypes)
              End If
              'Set the signin status
              If newAgent.Status = TeamQAgentStatus.Pending Then
                newAgent.SigninStatus = TeamQAgentStatus.Waiting
              Else
                newAgent.SigninStatus = newAgent.Status
              End If
            End If
            ' The reader is closed before the follow-up queries because a connection without
            ' multiple active result sets cannot execute another command while a reader is open on
            ' it.
            .Close()
          End With
        Catch ex As Exception
          ' Closing on error frees the connection before the exception goes on to the outer Catch;
          ' leaving the Using block would dispose the reader as well.
          rdr.Close()
          Throw
        End Try
      End Using

      'Command is complete. Now update the membership and related agents lists if the agent successfully signed in
      If newAgent IsNot Nothing Then
        ' Order matters: UpdateBusyCodeAssignments walks the memberships that
        ' UpdateAgentMemberships has just loaded, so swapping the two would query busy codes for
        ' an empty membership set.
        UpdateAgentMemberships(newAgent)
        UpdateRelatedAgents(newAgent)
        UpdateBusyCodeAssignments(newAgent)
      End If

    Catch ex As Exception
      Err.Raise(Err.Number, "TeamQDesktopData.AgentSignIn()", Err.Source & " " & Err.Description)
    End Try

    'All done
    Return newAgent

  End Function

  ''' <summary>
  ''' Stores the client version string against the agent's GUID, which is the only field read from
  ''' Agent. Returns True only for a zero return code; a nonzero code gives False and a database
  ''' error is re-raised.
  ''' </summary>
  Friend Function AgentSetInfo(ByRef Agent As TeamQDesktopAgent, ByVal ClientVersion As String) As Boolean

    Dim result As Boolean = False

    Try

      prvTraceEvent("TeamQDesktopData.AgentSetInfo() Agent=" & Agent.AgentID & " Version=" & ClientVersion)

      'Build the command
      With m_cmdAgentSetInfo
        .Parameters("@AgentGUID").Value = Agent.AgentGUID
        .Parameters("@Version").Value = ClientVersion
      End With

      'Execute the query
      m_cmdAgentSetInfo.ExecuteNonQuery()

      'Check the return code
      If m_cmdAgentSetInfo.Parameters("@ReturnCode").Value = SPROC_RETURN_SUCCESS Then
        result = True
      End If

    Catch ex As Exception
      Err.Raise(Err.Number, "TeamQDesktopData.AgentSetInfo()", Err.Source & " " & Err.Description)
    End Try

    Return result

  End Function

  ''' <summary>
  ''' Shortcut for status changes that carry no busy code; it sends Guid.Empty as the busy code
  ''' GUID.
  ''' </summary>
  Friend Function UpdateAgentStatus(ByRef Agent As TeamQDesktopAgent, ByVal Status As TeamQAgentStatus) As Boolean
    Return UpdateAgentStatus(Agent, Status, Guid.Empty)
  End Function

  ''' <summary>
  ''' Sends the new status and busy code for the agent's GUID. The Agent object itself is not
  ''' changed here, so its Status stays as it was even when the call returns True. A nonzero return
  ''' code yields False without an error.
  ''' </summary>
  Friend Function UpdateAgentStatus(ByRef Agent As TeamQDesktopAgent, ByVal Status As TeamQAgentStatus, ByVal BusyCodeGUID As Guid) As Boolean

    Dim result As Boolean = False

    Try

      prvTraceEvent("TeamQDesktopData.UpdateAgentStatus() Agent=" & Agent.AgentID & " Status=" & Status.ToString)

      'Build the command
      With m_cmdAgentUpdateStatus
        .Parameters("@AgentGUID").Value = Agent.AgentGUID
        .Parameters("@Status").Value = Status
        .Parameters("@BusyCodeGUID").Value = BusyCodeGUID
      End With

      'Execute the query
      m_cmdAgentUpdateStatus.ExecuteNonQuery()

      'Check the return code
      If m_cmdAgentUpdateStatus.Parameters("@ReturnCode").Value = SPROC_RETURN_SUCCESS Then
        result = True
      End If

    Catch ex As Exception
      Err.Raise(Err.Number, "TeamQDesktopData.UpdateAgentStatus()", Err.Source & " " & Err.Description)
    End Try

    'All done
    Return result

  End Function

  ''' <summary>
  ''' Assigns queued call CallID to the agent's GUID and returns True only for a zero return code;
  ''' Agent.ConnectedCallID is not set by this method.
  ''' </summary>
  Friend Function TakeQueuedCall(ByVal CallID As Integer, ByRef Agent As TeamQDesktopAgent) As Boolean

    Dim result As Boolean = False

    Try

      prvTraceEvent("TeamQDesktopData.TakeQueuedCall() Agent=" & Agent.AgentID & " Call=" & CallID.ToString)

      'Build the command
      With m_cmdAgentTakeCall
        .Parameters("@CallID").Value = CallID
        .Parameters("@AgentGUID").Value = Agent.AgentGUID
      End With

      'Execute the query
      m_cmdAgentTakeCall.ExecuteNonQuery()

      'Check the return code
      If m_cmdAgentTakeCall.Parameters("@ReturnCode").Value = SPROC_RETURN_SUCCESS Then
        result = True
      End If

    Catch ex As Exception
      Err.Raise(Err.Number, "TeamQDesktopData.TakeQueuedCall()", (Err.Source & " " & Err.Description))
    End Try

    'All done
    Return result

  End Function

  ''' <summary>
  ''' Ends call CallID without naming an agent; a nonzero return code gives False, and database
  ''' errors are re-raised with this method as the source.
  ''' </summary>
  Friend Function AgentHangup(CallID As Integer) As Boolean

    Dim result As Boolean = False

    Try

      prvTraceEvent("TeamQDesktopData.AgentHangup() Call=" & CallID.ToString)

      'Build the command
      With m_cmdAgentHangup
        .Parameters("@CallID").Value = CallID
      End With

      'Execute the query
      m_cmdAgentHangup.ExecuteNonQuery()

      'Check the return code
      If m_cmdAgentHangup.Parameters("@ReturnCode").Value = SPROC_RETURN_SUCCESS Then
        result = True
      End If

    Catch ex As Exception
      Err.Raise(Err.Number, "TeamQDesktopData.AgentHangup()", (Err.Source & " " & Err.Description))
    End Try

    'All done
    Return result

  End Function

  ''' <summary>
  ''' Places call CallID on hold for the agent's GUID; True only for a zero return code.
  ''' </summary>
  Friend Function HoldQueuedCall(ByVal CallID As Integer, ByVal Agent As TeamQDesktopAgent) As Boolean

    Dim result As Boolean = False

    Try

      prvTraceEvent("TeamQDesktopData.HoldQueuedCall() Agent=" & Agent.AgentID & " Call=" & CallID.ToString)

      'Build the command
      With m_cmdAgentHoldCall
        .Parameters("@CallID").Value = CallID
        .Parameters("@AgentGUID").Value = Agent.AgentGUID
      End With

      'Execute the query
      m_cmdAgentHoldCall.ExecuteNonQuery()

      'Check the return code
      If m_cmdAgentHoldCall.Parameters("@ReturnCode").Value = SPROC_RETURN_SUCCESS Then
        result = True
      End If

    Catch ex As Exception
      Err.Raise(Err.Number, "TeamQDesktopData.HoldQueuedCall()", Err.Source & " " & Err.Description)
    End Try

    'All done
    Return result

  End Function

  ''' <summary>
  ''' Releases the hold on call CallID, sending only the call number; True only for a zero return
  ''' code.
  ''' </summary>
  Friend Function ReleaseCallHold(ByVal CallID As Integer) As Boolean

    Dim result As Boolean = False

    Try

      prvTraceEvent("TeamQDesktopData.ReleaseCallHold() Call=" & CallID.ToString)

      'Build the command
      With m_cmdAgentReleaseHold
        .Parameters("@CallID").Value = CallID
      End With

      'Execute the query
      m_cmdAgentReleaseHold.ExecuteNonQuery()

      'Check the return code
      If m_cmdAgentReleaseHold.Parameters("@ReturnCode").Value = SPROC_RETURN_SUCCESS Then
        result = True
      End If

    Catch ex As Exception
      Err.Raise(Err.Number, "TeamQDesktopData.ReleaseCallHold()", (Err.Source & " " & Err.Description))
    End Try

    'All done
    Return result

  End Function

  ''' <summary>
  ''' Sends call CallID to Destination on behalf of the agent. The destination string is passed
  ''' unchanged, with no format check in this method.
  ''' </summary>
  Friend Function RedirectQueuedCall(ByVal CallID As Integer, ByVal Agent As TeamQDesktopAgent, ByVal Destination As String) As Boolean

    Dim result As Boolean = False

    Try

      prvTraceEvent("TeamQDesktopData.RedirectQueuedCall() Agent=" & Agent.AgentID & " Dest=" & Destination & " Call=" & CallID.ToString)

      'Build the command
      With m_cmdAgentRedirectCall
        .Parameters("@CallID").Value = CallID
        .Parameters("@AgentGUID").Value = Agent.AgentGUID
        .Parameters("@Destination").Value = Destination
      End With

      'Execute the query
      m_cmdAgentRedirectCall.ExecuteNonQuery()

      'Check the return code
      If m_cmdAgentRedirectCall.Parameters("@ReturnCode").Value = SPROC_RETURN_SUCCESS Then
        result = True
      End If

    Catch ex As Exception
      Err.Raise(Err.Number, "TeamQDesktopData.RedirectQueuedCall()", Err.Source & " " & Err.Description)
    End Try

    'All done
    Return result

  End Function

  ''' <summary>
  ''' Sends call CallID to mailbox MailboxID on behalf of the agent; the mailbox ID is passed
  ''' unchanged and success means a zero return code.
  ''' </summary>
  Friend Function SendQueuedCallToVM(ByVal CallID As Integer, ByVal Agent As TeamQDesktopAgent, ByVal MailboxID As String) As Boolean

    Dim result As Boolean = False

    Try

      prvTraceEvent("TeamQDesktopData.SendQueuedCallToVM() Agent=" & Agent.AgentID & " Mailbox=" & MailboxID & " Call=" & CallID.ToString)

      'Build the command
      With m_cmdAgentRequestMessage
        .Parameters("@CallID").Value = CallID
        .Parameters("@AgentGUID").Value = Agent.AgentGUID
        .Parameters("@MailboxID").Value = MailboxID
      End With

      'Execute the query
      m_cmdAgentRequestMessage.ExecuteNonQuery()

      'Check the return code
      If m_cmdAgentRequestMessage.Parameters("@ReturnCode").Value = SPROC_RETURN_SUCCESS Then
        result = True
      End If

    Catch ex As Exception
      Err.Raise(Err.Number, "TeamQDesktopData.SendQueuedCallToVM()", Err.Source & " " & Err.Description)
    End Try

    'All done
    Return result

  End Function

  ''' <summary>
  ''' The callback wrappers differ from the call wrappers above: they return nothing, ignore the
  ''' return code, log the exception message, and rethrow the original exception with Throw so its
  ''' type and stack trace are kept.
  ''' </summary>
  Friend Sub AgentCallbackAbort(ByVal AgentGuid As Guid, ByVal CallGuid As Guid)

    Try

      prvWriteTraceMessage("TeamQDesktopData.AgentCallbackAbort()")

      'Create the command arguments
      With m_cmdAgentCallbackAbort
        .Parameters("@AgentGuid").Value = AgentGuid
        .Parameters("@CallGuid").Value = CallGuid
      End With

      'Abort the callback
      m_cmdAgentCallbackAbort.ExecuteNonQuery()

    Catch ex As Exception
      prvWriteTraceMessage("TeamQDesktopData.AgentCallbackAbort() ERROR: " & ex.Message)
      Throw
    End Try

  End Sub

  ''' <summary>
  ''' Connects without a number: String.Empty is sent as the callback number, so the stored
  ''' procedure decides which number to use.
  ''' </summary>
  Friend Sub AgentCallbackConnect(ByVal AgentGuid As Guid, ByVal CallGuid As Guid)

    Try

      prvWriteTraceMessage("TeamQDesktopData.AgentCallbackConnect()")

      'Create the command arguments
      With m_cmdAgentCallbackConnect
        .Parameters("@AgentGuid").Value = AgentGuid
        .Parameters("@CallGuid").Value = CallGuid
        .Parameters("@CallbackNumber").Value = String.Empty
      End With

      'Indicate that the client has connected to the callback
      m_cmdAgentCallbackConnect.ExecuteNonQuery()

    Catch ex As Exception
      prvWriteTraceMessage("TeamQDesktopData.AgentCallbackConnect() ERROR: " & ex.Message)
      Throw
    End Try

  End Sub

  Friend Sub AgentCallbackConnect(ByVal AgentGuid As Guid, ByVal CallGuid As Guid, ByVal CallbackNumber As String)

    Try

      prvWriteTraceMessage("TeamQDesktopData.AgentCallbackConnect()")

      'Create the command arguments
      With m_cmdAgentCallbackConnect
        .Parameters("@AgentGuid").Value = AgentGuid
        .Parameters("@CallGuid").Value = CallGuid
        .Parameters("@CallbackNumber").Value = CallbackNumber
      End With

      'Connect the agent to the specified callback number
      m_cmdAgentCallbackConnect.ExecuteNonQuery()

    Catch ex As Exception
      prvWriteTraceMessage("TeamQDesktopData.AgentCallbackConnect() ERROR: " & ex.Message)
      Throw
    End Try

  End Sub

  ''' <summary>
  ''' Ends a callback session with a reason and an optional reschedule. Pass DateTime.MinValue to
  ''' send NULL as the reschedule time; any other value is sent as given, even when Reschedule is
  ''' False.
  ''' </summary>
  Friend Sub AgentCallbackDisconnect(ByVal AgentGuid As Guid, ByVal CallGuid As Guid, _
                                     ByVal DisconnectReason As String, ByVal Reschedule As Boolean, ByVal RescheduleDateTime As DateTime)

    Try

      prvWriteTraceMessage("TeamQDesktopData.AgentCallbackDisconnect()")

      'Create the command arguments
      With m_cmdAgentCallbackDisconnect
        .Parameters("@AgentGuid").Value = AgentGuid
        .Parameters("@CallGuid").Value = CallGuid
        .Parameters("@DisconnectReason").Value = DisconnectReason
        .Parameters("@Reschedule").Value = Reschedule

        'Set nullable value
        If RescheduleDateTime = DateTime.MinValue Then
          ' DateTime.MinValue is the sentinel for no reschedule time; the SQL datetime type could
          ' not hold that value anyway, since its range starts later.
          .Parameters("@RescheduleDateTime").Value = DBNull.Value
        Else
          .Parameters("@RescheduleDateTime").Value = RescheduleDateTime
        End If

      End With

      'Disconnect from the callback call
      m_cmdAgentCallbackDisconnect.ExecuteNonQuery()

    Catch ex As Exception
      prvWriteTraceMessage("TeamQDesktopData.AgentCallbackDisconnect() ERROR: " & ex.Message)
      Throw
    End Try

  End Sub

  Friend Sub AgentReconnected(ByVal Agent As TeamQDesktopAgent)

    'Make sure the SqlAssembly is 1.1.0.15 or higher
    If m_assemblyInstalledVersion < m_assemblyVersion11015 Then
      prvTraceWarning(String.Format("{0} Unsupported SqlAssembly version", "TeamQDesktopData.AgentReconnected()"))
      Exit Sub
    End If

    Try

      prvTraceEvent("TeamQDesktopData.AgentReconnected() Agent=" & Agent.AgentID)

      'Set command parameters
      With m_cmdAgentReconnected
        .Parameters("@AgentGuid").Value = Agent.AgentGUID
      End With

      'Call the stored procedure
      m_cmdAgentReconnected.ExecuteNonQuery()

    Catch ex As Exception
      Err.Raise(Err.Number, "TeamQDesktopData.AgentReconnected()", (Err.Source & " " & Err.Description))
    End Try


  End Sub

  ''' <summary>
  ''' Loads one team by TeamID into a TeamQDesktopTeam using column positions, or returns Nothing
  ''' when no row comes back. Integer flag columns become True for any nonzero value, for example 2
  ''' reads as True.
  ''' </summary>
  Friend Function GetTeamSettings(ByVal TeamID As String) As TeamQDesktopTeam

    Dim newTeam As TeamQDesktopTeam = Nothing

    Try

      prvTraceDebug("TeamQDesktopData.GetTeamSettings() TeamID=" & TeamID)

      'Set command arguments
      m_cmdGetTeamSettings.Parameters("@TeamID").Value = TeamID

      'Execute the query
      Using rdr As SqlDataReader = m_cmdGetTeamSettings.ExecuteReader(CommandBehavior.SingleRow)
        Try
          With rdr
            If .Read Then
              newTeam = New TeamQDesktopTeam
              If Not .IsDBNull(0) Then
                newTeam.GUID = .GetGuid(0)
              End If
              If Not .IsDBNull(1) Then
                newTeam.TeamID = .GetString(1)
              End If
              If Not .IsDBNull(2) Then
                newTeam.TeamName = .GetString(2)
              End If
              If Not .IsDBNull(3) Then
                newTeam.TeamMailbox = .GetString(3)
              End If
              If Not .IsDBNull(4) Then
                newTeam.DefaultTransferType = CType(.GetInt32(4), TeamQTransferTypes)
              End If
              If Not .IsDBNull(5) Then
                newTeam.AllowIdle = (.GetInt32(5) <> 0)
              End If
              If Not .IsDBNull(6) Then
                newTeam.AllowWrapup = (.GetInt32(6) <> 0)
              End If
              If Not .IsDBNull(7) Then
                newTeam.NotifyThreshold = .GetInt32(7)
              End If
              If Not .IsDBNull(8) Then
                newTeam.AllowMessage = (.GetInt32(8) <> 0)
              End If
              If Not .IsDBNull(9) Then
                newTeam.AllowHold = (.GetInt32(9) <> 0)
              End If
              If Not .IsDBNull(10) Then
                newTeam.AllowRedirect = (.GetInt32(10) <> 0)
              End If
              If Not .IsDBNull(11) Then
                newTeam.ForcedThreshold = .GetInt32(11)
              End If
              If Not .IsDBNull(12) Then
                newTeam.WrapupThreshold = .GetInt32(12)
              End If
              ' A 13-column result leaves BlendCallbacks False and DefaultCallbackDelay 0. With
              ' more columns, column 13 is read as a bit through GetBoolean and column 14 as an
              ' int.
              If .FieldCount > 13 Then
                If Not .IsDBNull(13) Then
                  newTeam.BlendCallbacks = .GetBoolean(13)
                End If
                If Not .IsDBNull(14) Then
                  newTeam.DefaultCallbackDelay = .GetInt32(14)
                End If
              Else
                newTeam.BlendCallbacks = False
                newTeam.DefaultCallbackDelay = 0
              End If
            End If
            .Close()
          End With
        Catch ex As Exception
          rdr.Close()
          Throw
        End Try
      End Using

    Catch ex As Exception
      Err.Raise(Err.Number, "TeamQDesktopData.GetTeamSettings()", (Err.Source & " " & Err.Description))
    End Try

    'All done
    Return newTeam

  End Function

  ''' <summary>
  ''' Returns the procedure's reader still open; the caller owns it and must close it, and until
  ''' then the shared connection cannot run other commands unless multiple active result sets are
  ''' enabled. On failure Err.Raise throws, so the Nothing initial value is never actually returned.
  ''' </summary>
  Friend Function GetTeamListing() As SqlDataReader

    Dim teamListing As SqlDataReader = Nothing

    Try

      prvTraceDebug("TeamQDesktopData.GetTeamListing()")

      'Execute the query
      teamListing = m_cmdGetTeamListing.ExecuteReader(CommandBehavior.SingleResult)

    Catch ex As Exception
      Err.Raise(Err.Number, "TeamQDesktopData.GetTeamListing()", (Err.Source & " " & Err.Description))
    End Try

    'All done
    Return teamListing

  End Function

  ''' <summary>
  ''' Asks the server for the difference between ClientDateTime and its own clock in whole seconds;
  ''' a NULL output gives 0. The sign of the offset is decided by the procedure.
  ''' </summary>
  Friend Function GetTimeOffset(ByVal ClientDateTime As DateTime) As Int32

    'Initialize the timeoffset
    Dim timeOffset As Int32 = 0

    Try

      prvTraceDebug("TeamQDesktopData.GetTimeOffset() ClientTime=" & ClientDateTime.ToString("HH:mm:ss.fff"))

      'Set input parameters
      With m_cmdGetTimeOffset
        .Parameters("@ClientDateTime").Value = ClientDateTime
        ' The direction was already set to Output in OpenDataConnection; assigning it again
        ' changes nothing.
        .Parameters("@OutOffsetSeconds").Direction = ParameterDirection.Output

        'Execute command
        .ExecuteNonQuery()

        'Get output parameters
        If Not IsDBNull(.Parameters("@OutOffsetSeconds").Value) Then
          timeOffset = CInt(.Parameters("@OutOffsetSeconds").Value)
        End If

      End With

      prvTraceDebug("TeamQDesktopData.GetTimeOffset() OffsetSeconds=" & timeOffset.ToString)

    Catch ex As Exception
      Err.Raise(Err.Number, "TeamQDesktopData.GetTimeOffset()", (Err.Source & " " & Err.Description))
    End Try

    Return timeOffset

  End Function

  ''' <summary>
  ''' Reads the server's current time together with its UTC offset. A NULL output leaves the default
  ''' DateTimeOffset, which is DateTime.MinValue at zero offset, and callers can test for that
  ''' value.
  ''' </summary>
  Friend Function GetServerDateTimeOffset() As DateTimeOffset

    'Initialize the offset
    Dim serverDateTimeOffset As New DateTimeOffset

    Try

      prvTraceDebug("TeamQDesktopData.GetServerDateTimeOffset()")

      'Set input parameters
      With m_cmdGetServerDateTimeOffset
        .Parameters("@OutDateTimeOffset").Direction = ParameterDirection.Output

        'Execute command
        .ExecuteNonQuery()

        'Get output value
        If Not IsDBNull(.Parameters("@OutDateTimeOffset").Value) Then
          serverDateTimeOffset = CType(.Parameters("@OutDateTimeOffset").Value, DateTimeOffset)
        End If

      End With

      prvTraceDebug("TeamQDesktopData.GetServerDateTimeOffset() DateTimeOffset=" & serverDateTimeOffset.ToString)

    Catch ex As Exception
      Err.Raise(Err.Number, "TeamQDesktopData.GetServerDateTimeOffset()", (Err.Source & " " & Err.Description))
    End Try

    Return serverDateTimeOffset

  End Function

  ''' <summary>
  ''' Asks for TargetAgentID to be signed out on behalf of RequestingAgentID; a nonzero return code
  ''' gives False without an error.
  ''' </summary>
  Friend Function ForceAgentSignout(ByVal TargetAgentID As String, ByVal RequestingAgentID As String) As Boolean
    Dim result As Boolean = False

    Try

      prvTraceEvent("TeamQDesktopData.ForceAgentSignout() Agent=" & RequestingAgentID & " Target=" & TargetAgentID)

      'Build the command
      With m_cmdForceAgentSignout
        .Parameters("@TargetAgentID").Value = TargetAgentID
        .Parameters("@RequestingAgentID").Value = RequestingAgentID
      End With

      'Execute the query
      m_cmdForceAgentSignout.ExecuteNonQuery()

      'Check the return code
      If m_cmdForceAgentSignout.Parameters("@ReturnCode").Value = SPROC_RETURN_SUCCESS Then
        result = True
      End If

    Catch ex As Exception
      Err.Raise(Err.Number, "TeamQDesktopData.ForceAgentSignout()", Err.Source & " " & Err.Description)
    End Try

    'All done
    Return result

  End Function

  ''' <summary>
  ''' Returns the number of queued calls for one team GUID, or 0 when the output is NULL; unlike
  ''' most wrappers it writes no trace line before executing.
  ''' </summary>
  Friend Function CountCallsInQueue(ByVal TeamGUID As System.Guid) As Integer

    Dim result As Integer = 0

    Try

      'Build the command
      With m_cmdCountCallsInQueue
        .Parameters("@TeamGUID").Value = TeamGUID
        .Parameters("@OutCallsInQueue").Direction = ParameterDirection.Output

        'Execute the query
        .ExecuteNonQuery()

        'Get the output value
        If Not IsDBNull(.Parameters("@OutCallsInQueue").Value) Then
          result = CInt(.Parameters("@OutCallsInQueue").Value)
        End If

      End With

    Catch ex As Exception
      Err.Raise(Err.Number, "TeamQDesktopData.CountCallsInQueue()", Err.Source & " " & Err.Description)
    End Try

    'All done
    Return result

  End Function

  ''' <summary>
  ''' Ends call CallID on behalf of AdminID; True only for a zero return code, database errors
  ''' re-raised.
  ''' </summary>
  Friend Function TerminateCall(ByVal CallID As Integer, ByVal AdminID As String) As Boolean

    Dim result As Boolean = False

    Try

      prvTraceEvent("TeamQDesktopData.TerminateCall() Admin=" & AdminID & " Call=" & CallID.ToString)

      'Build the command
      With m_cmdAdminTerminateCall
        .Parameters("@CallID").Value = CallID
        .Parameters("@AdminID").Value = AdminID
      End With

      'Execute the query
      m_cmdAdminTerminateCall.ExecuteNonQuery()

      'Check the return code
      If m_cmdAdminTerminateCall.Parameters("@ReturnCode").Value = SPROC_RETURN_SUCCESS Then
        result = True
      End If

    Catch ex As Exception
      Err.Raise(Err.Number, "TeamQDesktopData.TerminateCall()", Err.Source & " " & Err.Description)
    End Try

    'All done
    Return result

  End Function

  ''' <summary>
  ''' Replaces Agent.Memberships with a new dictionary keyed by TeamID, one entry per row whose team
  ''' GUID is not NULL. The previous dictionary and the busy code lists held in its memberships are
  ''' discarded, so UpdateBusyCodeAssignments has to run afterwards to refill them.
  ''' </summary>
  Friend Sub UpdateAgentMemberships(ByRef Agent As TeamQDesktopAgent)

    Try

      prvTraceDebug("TeamQDesktopData.UpdateAgentMemberships() Agent=" & Agent.AgentID)

      'Set parameter values
      m_cmdGetAgentMemberships.Parameters("@AgentID").Value = Agent.AgentID

      'Execute the query
      Using rdr As SqlDataReader = m_cmdGetAgentMemberships.ExecuteReader(CommandBehavior.SingleResult)
        Try
          With rdr
            ' The new dictionary is assigned before any row is read, so if a read fails partway
            ' the agent keeps a partly filled dictionary rather than the old one.
            Agent.Memberships = New Dictionary(Of String, TeamQDesktopAgent.TeamMembership)
            Dim newMembership As TeamQDesktopAgent.TeamMembership
            While .Read
              newMembership = New TeamQDesktopAgent.TeamMembership
              If Not .IsDBNull(0) Then
                newMembership.TeamGuid = .GetGuid(0)
                ' TeamID is read without a null check; a NULL there alongside a non-null GUID
                ' throws and aborts the whole update.
                newMembership.TeamID = .GetString(1)
                If Not .IsDBNull(2) Then
                  ' Int flags go through Convert.ToBoolean, so any nonzero value is True and a
                  ' NULL falls back to False.
                  newMembership.Supervisor = Convert.ToBoolean(.GetInt32(2))
                Else
                  newMembership.Supervisor = False
                End If
                If Not .IsDBNull(3) Then
                  newMembership.ReceiveCalls = Convert.ToBoolean(.GetInt32(3))
                Else
                  newMembership.ReceiveCalls = False
                End If
                If Not .IsDBNull(4) Then
                  newMembership.TeamName = .GetString(4)
                Else
                  newMembership.TeamName = ""
                End If
                If Not .IsDBNull(5) Then
                  newMembership.AllowBusy = Convert.ToBoolean(.GetInt32(5))
                Else
                  newMembership.AllowBusy = False
                End If
                ' A 6-column result leaves AllowPending and MakeCalls False; with more columns,
                ' columns 6 and 7 supply them.
                If .FieldCount > 6 Then
                  If Not .IsDBNull(6) Then
                    newMembership.AllowPending = Convert.ToBoolean(.GetInt32(6))
                  Else
                    newMembership.AllowPending = False
                  End If
                  If Not .IsDBNull(7) Then
                    newMembership.MakeCalls = Convert.ToBoolean(.GetInt32(7))
                  Else
                    newMembership.MakeCalls = False
                  End If
                Else
                  newMembership.AllowPending = False
                  newMembership.MakeCalls = False
                End If
                ' Dictionary.Add throws ArgumentException on a repeated TeamID, which ends the
                ' loop and is re-raised from the outer Catch.
                Agent.Memberships.Add(newMembership.TeamID, newMembership)
              End If
            End While
          End With
        Finally
          ' Finally closes the reader whether the loop finishes or throws, freeing the connection
          ' for the next command.
          rdr.Close()
        End Try
      End Using

    Catch ex As Exception
      Err.Raise(Err.Number, "TeamQDesktopData.UpdateAgentMemberships()", (Err.Source & " " & Err.Description))
    End Try

  End Sub

  ''' <summary>
  ''' Refreshes busy codes for every membership already in Agent.Memberships, running
  ''' GetBusyCodeAssignments once per team. An agent with no memberships issues no queries. Each
  ''' team's list is cleared first, so repeated calls do not accumulate entries.
  ''' </summary>
  Friend Sub UpdateBusyCodeAssignments(ByRef Agent As TeamQDesktopAgent)

    Try

      prvTraceDebug("TeamQDesktopData.UpdateBusyCodeAssignments() Agent=" & Agent.AgentID)

      'Assign code lists for each team the agent belongs to
      Dim newAssignment As TeamQDesktopAgent.BusyCodeAssignment
      For Each teamMember As TeamQDesktopAgent.TeamMembership In Agent.Memberships.Values

        'Clear the list of assignments
        teamMember.BusyCodeAssignments.Clear()

        'Get the list of busy code assignments
        m_cmdGetBusyCodeAssignments.Parameters("@TeamGUID").Value = teamMember.TeamGuid

        'Execute the query
        Using rdr As SqlDataReader = m_cmdGetBusyCodeAssignments.ExecuteReader(CommandBehavior.SingleResult)
          Try
            With rdr
              While .Read
                newAssignment = New TeamQDesktopAgent.BusyCodeAssignment
                ' Columns are read without null checks, so each row needs a GUID, an int code and
                ' a non-null description; otherwise the read throws and the current team's list is
                ' left partly filled.
                newAssignment.BusyCodeGUID = .GetGuid(0)
                newAssignment.Code = .GetInt32(1)
                newAssignment.Description = .GetString(2)
                teamMember.BusyCodeAssignments.Add(newAssignment)
              End While
            End With
          Finally
            ' Each reader must be closed before the next loop pass because the same connection
            ' executes the next team's query.
            rdr.Close()
          End Try
        End Using

      Next

    Catch ex As Exception
      Err.Raise(Err.Number, "TeamQDesktopData.UpdateBusyCodeAssignments()", (Err.Source & " " & Err.Description))
    End Try

  End Sub

  ''' <summary>
  ''' Overwrites the callback number stored for CallGuid; no return code is read, and errors are
  ''' logged and rethrown unchanged.
  ''' </summary>
  Friend Sub UpdateCallbackNumber(ByVal CallGuid As Guid, ByVal NewCallbackNumber As String)

    Try

      prvWriteTraceMessage("TeamQDesktopData.UpdateCallbackNumber()")

      'Create the command arguments
      With m_cmdUpdateCallbackNumber
        .Parameters("@CallGuid").Value = CallGuid
        .Parameters("@NewCallbackNumber").Value = NewCallbackNumber
      End With

      'Update the current callback number
      m_cmdUpdateCallbackNumber.ExecuteNonQuery()

    Catch ex As Exception
      prvWriteTraceMessage("TeamQDesktopData.UpdateCallbackNumber() ERROR: " & ex.Message)
      Throw
    End Try

  End Sub

  ''' <summary>
  ''' Serializes the whole TeamQCallNotes object with ToXml(False) and sends it as text with the
  ''' agent as owner; no return code is read and errors are logged and rethrown.
  ''' </summary>
  Friend Sub UpdateCallNotes(ByVal CallGuid As Guid, ByVal AgentGuid As Guid, ByVal CallNotes As TeamQCallNotes)

    Try

      prvWriteTraceMessage("TeamQDesktopData.UpdateCallNotes()")

      'Create the command arguments
      With m_cmdUpdateCallNotes
        .Parameters("@CallGuid").Value = CallGuid
        .Parameters("@OwnerGuid").Value = AgentGuid
        .Parameters("@CallNotes").Value = CallNotes.ToXml(False)
      End With

      'Update the notes
      m_cmdUpdateCallNotes.ExecuteNonQuery()

    Catch ex As Exception
      prvWriteTraceMessage("TeamQDesktopData.UpdateCallNotes() ERROR: " & ex.Message)
      Throw
    End Try

  End Sub

  ''' <summary>
  ''' Appends one note to a call. The note's GUID and UTC creation time are generated here rather
  ''' than by the server, and no return code is read.
  ''' </summary>
  Friend Sub AddCallNote(ByVal CallGuid As Guid, ByVal OwnerGuid As Guid, ByVal OwnerName As String, ByVal NoteText As String)

    Try

      prvWriteTraceMessage("TeamQDesktopData.AddCallNote()")

      'Create the command parameters
      With m_cmdAddCallNote
        .Parameters("@CallGuid").Value = CallGuid
        .Parameters("@OwnerGuid").Value = OwnerGuid
        .Parameters("@NoteGuid").Value = Guid.NewGuid
        .Parameters("@Created").Value = Now.ToUniversalTime
        .Parameters("@OwnerName").Value = OwnerName.Replace("'", "''")
        .Parameters("@NoteText").Value = NoteText.Replace("'", "''")
      End With

      'Save the note
      m_cmdAddCallNote.ExecuteNonQuery()

    Catch ex As Exception
      prvWriteTraceMessage("TeamQDesktopData.AddCallNote() ERROR: " & ex.Message)
      Throw
    End Try

  End Sub

  ''' <summary>
  ''' Builds Agent.RelatedAgentsList as a quoted, comma-separated list of distinct agent IDs
  ''' returned by GetRelatedAgents. Example: rows A1, B2, A1 build A1,B2, and then become 'A1','B2'.
  ''' With no rows, or only NULL rows, the list stays empty.
  ''' </summary>
  Friend Sub UpdateRelatedAgents(ByRef Agent As TeamQDesktopAgent)

    Dim relatedAgentID As String

    Try

      prvTraceDebug("TeamQDesktopData.UpdateRelatedAgents() Agent=" & Agent.AgentID)

      'Set the parameter values
      m_cmdGetRelatedAgents.Parameters("@AgentID").Value = Agent.AgentID

      'Execute the query
      Using rdr As SqlDataReader = m_cmdGetRelatedAgents.ExecuteReader(CommandBehavior.SingleResult)
        Try
          With rdr
            Agent.RelatedAgentsList = ""
            relatedAgentID = ""
            While .Read
              If Not .IsDBNull(0) Then
                relatedAgentID = .GetString(0)
                ' Prefixing a comma and matching ,id, compares whole IDs: with the list A1, the
                ' test looks for ,A1, in ,A1, so a repeat of A1 is skipped, while A10 is not taken
                ' for A1.
                If Not ("," & Agent.RelatedAgentsList).Contains("," & relatedAgentID & ",") Then
                  Agent.RelatedAgentsList &= relatedAgentID & ","
                End If
              End If
            End While
            .Close()

            'Trim the last comma
            If Not String.IsNullOrEmpty(Agent.RelatedAgentsList) Then
              Agent.RelatedAgentsList = Agent.RelatedAgentsList.TrimEnd(","c)
              ' Turns A1,B2 into 'A1','B2'; prvAddInListParameters strips these quotes again when
              ' it binds each item as a parameter.
              Agent.RelatedAgentsList = String.Format("'{0}'", Agent.RelatedAgentsList.Replace(",", "','"))
            End If

          End With
        Catch ex As Exception
          rdr.Close()
          Throw
        End Try
      End Using

    Catch ex As Exception
      Err.Raise(Err.Number, "TeamQDesktopData.UpdateRelatedAgents()", (Err.Source & " " & Err.Description))
    End Try

  End Sub

  'GetDatabaseUserListing is a dependency query and thus multiple instances of this command cannot be created
  Friend Function GetDatabaseUserListingCommand() As SqlCommand
    ' Every caller receives this same command object, so parameters or notification settings
    ' attached by one caller are seen by the next.
    Return m_cmdGetDatabaseUserListing
  End Function

  'GetCallQueueDataCommand is a dependency query and thus multiple instances of this command cannot be created
  Friend Function GetCallQueueDataCommand(ByVal TeamGuidList As String) As SqlCommand

    ' Builds a new GetCallQueueData procedure command on each call, passing the whole team GUID
    ' list as one string for the procedure to interpret.
    prvTraceDebug("TeamQDesktopData.GetCallQueueDataCommand() TeamGuidList=" & TeamGuidList)

    Dim cmdGetCallQueueData = New SqlCommand
    With cmdGetCallQueueData
      .CommandType = CommandType.StoredProcedure
      .CommandText = "GetCallQueueData"
      .Parameters.Add(New SqlParameter("@ReturnCode", SqlDbType.Int)).Direction = ParameterDirection.ReturnValue
      .Parameters.AddWithValue("@TeamGuidList", TeamGuidList)
      .Connection = m_objDB
    End With

    'All done
    Return cmdGetCallQueueData

  End Function

  'GetCallQueueNotificationCommand is a dependency query and thus multiple instances of this command cannot be created
  Friend Function GetCallQueueNotificationCommand(ByVal TeamGuidList As String) As SqlCommand

    prvTraceDebug("TeamQDesktopData.GetCallQueueNotificationCommand() TeamGuidList=" & TeamGuidList)

    Dim cmdGetCallQueueData = New SqlCommand
    ' Explicit column lists and two-part dbo. table names are what SQL Server query notifications
    ' require of a subscribed query. StartTime is selected twice, once under the alias Duration.
    Dim strCommandText = "SELECT dbo.CallQueue.GUID, dbo.CallQueue.CallID, dbo.CallQueue.Status, dbo.CallQueue.StatusStartTime, dbo.CallQueue.PriorStatus, " & _
    "dbo.CallQueue.CallType, dbo.CallQueue.Priority, dbo.CallQueue.StartTime AS Duration, dbo.CallQueue.StartTime, dbo.CallQueue.AgentGUID, " & _
    "dbo.CallQueue.TransferExtension AS Destination, dbo.CallQueue.TeamGUID, dbo.CallQueue.QueueGUID, dbo.CallQueue.ANITag AS ANI, " & _
    "dbo.CallQueue.DNISTag AS DNIS, dbo.CallQueue.CallbackNumberTag AS CallbackNumber, dbo.CallQueue.IdentificationTag AS Identification, " & _
    "dbo.CallQueue.SelectionTag AS Selection, dbo.CallQueue.UserF0Tag AS F0, dbo.CallQueue.UserF1Tag AS F1, dbo.CallQueue.UserF2Tag AS F2, " & _
    "dbo.CallQueue.UserF3Tag AS F3, dbo.CallQueue.UserF4Tag AS F4, dbo.CallQueue.UserF5Tag AS F5, dbo.CallQueue.UserF6Tag AS F6, " & _
    "dbo.CallQueue.UserF7Tag AS F7, dbo.CallQueue.UserF8Tag AS F8, dbo.CallQueue.UserF9Tag AS F9, dbo.CallQueue.CustomStatus, " & _
    "dbo.CallQueue.CallNotes, dbo.CallQueue.CallRecStatus " & _
    "FROM dbo.CallQueue"

    ' An empty list adds no WHERE clause, so the query covers every queued call; the list must not
    ' be Nothing since its Length is read. Example: 'g1','g2' becomes IN (@InItem0, @InItem1).
    If TeamGuidList.Length > 0 Then
      strCommandText &= " WHERE dbo.CallQueue.TeamGUID IN (" & prvAddInListParameters(cmdGetCallQueueData, TeamGuidList) & ")"
    End If

    strCommandText &= ";"

    With cmdGetCallQueueData
      .CommandText = strCommandText
      .Connection = m_objDB
    End With

    'All done
    Return cmdGetCallQueueData

  End Function

  'GetAgentData is not a notification query therefore multiple instances of this command may be created
  Friend Function GetAgentDataCommand(ByVal RelatedAgentsList As String) As SqlCommand
    ' Passes no agent GUID, so the legacy form of GetAgentData, keyed only by the related-agents
    ' list, is always built.
    Return GetAgentDataCommand(RelatedAgentsList, Nothing, False, False)
  End Function

  'GetAgentData is not a notification query therefore multiple instances of this command may be created
  Friend Function GetAgentDataCommand(ByVal RelatedAgentsList As String,
                                      Optional ByVal AgentGuid As Guid = Nothing,
                                      Optional ByVal GetAllTeams As Boolean = False, Optional ByVal GetAllAgents As Boolean = False) As SqlCommand

    Dim cmdGetAgentData = New SqlCommand

    If AgentGuid = Nothing OrElse AgentGuid.Equals(Guid.Empty) OrElse m_assemblyInstalledVersion < m_assemblyVersion11011 Then
      prvTraceDebug(String.Format("{0} RelatedAgentsList='{1}'", "TeamQDesktopData.GetAgentDataCommand()", RelatedAgentsList))
      'Use legacy stored procedure
      With cmdGetAgentData
        .CommandType = CommandType.StoredProcedure
        .CommandText = "GetAgentData"
        .Parameters.AddWithValue("@RelatedAgentsList", RelatedAgentsList)
        .Connection = m_objDB
      End With
    Else
      prvTraceDebug(String.Format("{0} GetAllTeams={1}, GetAllAgents={2}", "TeamQDesktopData.GetAgentDataCommand()", GetAllTeams, GetAllAgents))

      'Use new stored procedure
      With cmdGetAgentData
        .CommandType = CommandType.StoredProcedure
        .CommandText = "GetAgentData"
        ' The extended call sends an empty related-agents list and lets AgentGuid, GetAllTeams and
        ' GetAllAgents select the agents instead.
        .Parameters.AddWithValue("@RelatedAgentsList", String.Empty)
        .Parameters.AddWithValue("@AgentGuid", AgentGuid)
        .Parameters.AddWithValue("@GetAllTeams", GetAllTeams)
        .Parameters.AddWithValue("@GetAllAgents", GetAllAgents)
        .Connection = m_objDB
      End With
    End If

    'All done
    Return cmdGetAgentData

  End Function

  'GetAgentNotificationCommand is a dependency query and thus multiple instances of this command cannot be created
  Friend Function GetAgentNotificationCommand(ByVal RelatedAgentsList As String) As SqlCommand

    prvTraceDebug(String.Format("{0} RelatedAgentsList='{1}'", "TeamQDesktopData.GetAgentNotificationCommand()", RelatedAgentsList))

    Dim cmdGetAgentData = New SqlCommand
    Dim strCommandText = "SELECT dbo.Agents.AgentID, dbo.Agents.AgentName, dbo.Agents.AgentPhone, dbo.Agents.Status " & _
                         "FROM dbo.Agents"

    ' Returns only the agents listed in RelatedAgentsList, each bound as its own parameter, or
    ' every agent when the list is empty; the list must not be Nothing.
    If RelatedAgentsList.Length > 0 Then
      strCommandText &= " WHERE dbo.Agents.AgentID IN (" & prvAddInListParameters(cmdGetAgentData, RelatedAgentsList) & ")"
    End If

    strCommandText &= ";"

    With cmdGetAgentData
      .CommandText = strCommandText
      .Connection = m_objDB
    End With

    'All done
    Return cmdGetAgentData

  End Function

  'GetMembershipsData is not a notification query therefore multiple instances of this command may be created
  Friend Function GetMembershipsDataCommand(ByVal AgentID As String) As SqlCommand

    Dim cmdGetMembershipsData As SqlCommand

    prvTraceDebug("TeamQDesktopData.GetMembershipsDataCommand() Agent=" & AgentID)

    'Build the command
    cmdGetMembershipsData = New SqlCommand
    ' The join through Agents maps the textual AgentID, bound below as a named parameter, to the
    ' agent GUID that Memberships stores.
    Dim strCommandText = "SELECT dbo.Memberships.GUID, dbo.Memberships.TeamGUID, dbo.Memberships.AgentGUID, dbo.Memberships.Supervisor, " & _
                         "dbo.Memberships.ReceiveCalls, dbo.Memberships.AllowBusy, dbo.Memberships.AllowPending, dbo.Memberships.MakeCalls " & _
                         "FROM dbo.Memberships INNER JOIN " & _
                         "dbo.Agents ON (dbo.Memberships.AgentGUID = dbo.Agents.GUID) " & _
                         "WHERE (dbo.Agents.AgentID = @AgentID);"

    With cmdGetMembershipsData
      .CommandText = strCommandText
      .Parameters.AddWithValue("@AgentID", AgentID)
      .Connection = m_objDB
    End With

    'All done
    Return cmdGetMembershipsData

  End Function

  'GetMembershipsNotificationCommand is not a notification query therefore multiple instances of this command may be created
  Friend Function GetMembershipsNotificationCommand(ByVal TeamGuidList As String) As SqlCommand

    Dim cmdGetMembershipsData As SqlCommand

    prvTraceDebug("TeamQDesktopData.GetMembershipsNotificationCommand() TeamGuidList=" & TeamGuidList)

    'Build the command
    cmdGetMembershipsData = New SqlCommand
    Dim strCommandText = "SELECT dbo.Memberships.GUID, dbo.Memberships.TeamGUID, dbo.Memberships.AgentGUID, dbo.Memberships.Supervisor, " & _
                         "dbo.Memberships.ReceiveCalls, dbo.Memberships.AllowBusy, dbo.Memberships.AllowPending, dbo.Memberships.MakeCalls " & _
                         "FROM dbo.Memberships"

    ' Limits the membership rows to the listed team GUIDs, or returns every membership when the
    ' list is empty.
    If TeamGuidList.Length > 0 Then
      strCommandText &= " WHERE dbo.Memberships.TeamGUID IN (" & prvAddInListParameters(cmdGetMembershipsData, TeamGuidList) & ")"
    End If

    strCommandText &= ";"

    With cmdGetMembershipsData
      .CommandText = strCommandText
      .Connection = m_objDB
    End With

    'All done
    Return cmdGetMembershipsData

  End Function

  'GetTeamsData is not a notification query therefore multiple instances of this command may be created
  Friend Function GetTeamsDataCommand(ByVal AgentID As String) As SqlCommand

    Dim cmdGetTeamsData As SqlCommand

    prvTraceDebug("TeamQDesktopData.GetTeamsDataCommand() Agent=" & AgentID)

    'Build the command
    cmdGetTeamsData = New SqlCommand
    ' Columns follow the same order GetTeamSettings reads by position, including the two callback
    ' columns, so one row mapping fits both.
    Dim strCommandText = "SELECT dbo.Teams.GUID, dbo.Teams.TeamID, dbo.Teams.TeamName, dbo.Teams.TeamMailbox, dbo.Teams.DefaultTransferType, " & _
                         "dbo.Teams.AllowIdle, dbo.Teams.AllowWrapup, dbo.Teams.NotifyThreshold, dbo.Teams.AllowMessage, " & _
                         "dbo.Teams.AllowHold, dbo.Teams.AllowRedirect, dbo.Teams.ForcedThreshold, dbo.Teams.WrapupThreshold, " & _
                         "dbo.Teams.BlendCallbacks, dbo.Teams.DefaultCallbackDelay " & _
                         "FROM dbo.Teams INNER JOIN " & _
                         "dbo.Memberships ON (dbo.Teams.GUID = dbo.Memberships.TeamGUID) INNER JOIN " & _
                         "dbo.Agents ON (dbo.Memberships.AgentGUID = dbo.Agents.GUID) " & _
                         "WHERE (dbo.Agents.AgentID = @AgentID);"

    With cmdGetTeamsData
      .CommandText = strCommandText
      .Parameters.AddWithValue("@AgentID", AgentID)
      .Connection = m_objDB
    End With

    'All done
    Return cmdGetTeamsData

  End Function

  'GetBusyCodeAssignmentsNotificationCommand is not a notification query therefore multiple instances of this command may be created
  Friend Function GetBusyCodeAssignmentsNotificationCommand(ByVal TeamGuidList As String) As Object

    Dim cmdGetBusyCodeAssignments As SqlCommand

    prvTraceDebug("TeamQDesktopData.GetBusyCodeAssignmentsNotificationCommand() TeamGuidList=" & TeamGuidList)

    'Build the command
    cmdGetBusyCodeAssignments = New SqlCommand
    ' Returns each assigned busy code with both the code's and the team assignment's Enabled
    ' flags; the two columns share a name, so they have to be told apart by position.
    Dim strCommandText = "SELECT dbo.BusyCodes.Code, dbo.BusyCodes.Description, dbo.BusyCodes.Enabled, dbo.TeamBusyCodes.Enabled " & _
                         "FROM dbo.TeamBusyCodes " & _
                         "INNER JOIN dbo.BusyCodes ON dbo.TeamBusyCodes.BusyCodeGUID = dbo.BusyCodes.GUID"

    If TeamGuidList.Length > 0 Then
      strCommandText &= " WHERE dbo.TeamBusyCodes.TeamGUID IN (" & prvAddInListParameters(cmdGetBusyCodeAssignments, TeamGuidList) & ")"
    End If

    strCommandText &= ";"

    With cmdGetBusyCodeAssignments
      .CommandText = strCommandText
      .Connection = m_objDB
    End With

    'All done
    Return cmdGetBusyCodeAssignments

  End Function

  ''' <summary>
  ''' Asks how many administrator memberships LoginName has and returns True for any count above 0.
  ''' An omitted name is sent as an empty string, and which login is then checked is left to the
  ''' procedure.
  ''' </summary>
  Friend Function IsAdministrator(Optional ByVal LoginName As String = "") As Boolean

    Dim result As Boolean = False

    Try

      prvTraceDebug("TeamQDesktopData.IsAdministrator() Login=" & LoginName)

      'Set command parameter
      With m_cmdIsAdministrator
        .Parameters("@Login").Value = LoginName
        .Parameters("@OutIsAdministrator").Direction = ParameterDirection.Output

        'Execute command
        .ExecuteNonQuery()

        'The stored procedure returns the number of administrators members for this login
        If .Parameters("@OutIsAdministrator").Value > 0 Then
          result = True
        End If

      End With

    Catch ex As Exception
      Err.Raise(Err.Number, "TeamQDesktopData.IsAdministrator()", Err.Source & " " & Err.Description)
    End Try

    Return result

  End Function

  ''' <summary>
  ''' Returns True when the procedure reports more than 0 supervisor team memberships for LoginName;
  ''' the return code is not checked.
  ''' </summary>
  Friend Function HasSupervisorRole(Optional ByVal LoginName As String = "") As Boolean

    Dim result As Boolean = False

    Try

      prvTraceDebug("TeamQDesktopData.HasSupervisorRole() Login=" & LoginName)

      'Set command parameter
      With m_cmdHasSupervisorRole
        .Parameters("@Login").Value = LoginName
        .Parameters("@OutHasSupervisorRole").Direction = ParameterDirection.Output

        'Execute command
        .ExecuteNonQuery()

        'The stored procedure returns the number of team membership for this login
        If .Parameters("@OutHasSupervisorRole").Value > 0 Then
          result = True
        End If

      End With

    Catch ex As Exception
      Err.Raise(Err.Number, "TeamQDesktopData.HasSupervisorRole()", Err.Source & " " & Err.Description)
    End Try

    Return result

  End Function

  ''' <summary>
  ''' Returns True only when the procedure returns 0 for this pair of agents; there is no output
  ''' parameter to read.
  ''' </summary>
  Friend Function IsSupervisorForAgent(ByVal TargetAgentID As String, ByVal RequestingAgentID As String) As Boolean

    Dim result As Boolean = False

    Try

      prvTraceEvent("TeamQDesktopData.IsSupervisorForAgent() Agent=" & RequestingAgentID & " Target=" & TargetAgentID)

      With m_cmdIsSupervisorForAgent
        .Parameters("@TargetAgentID").Value = TargetAgentID
        .Parameters("@RequestingAgentID").Value = RequestingAgentID

        'Execute the query
        .ExecuteNonQuery()

        'Check the return code
        If .Parameters("@ReturnCode").Value = SPROC_RETURN_SUCCESS Then
          result = True
        End If

      End With

    Catch ex As Exception
      Err.Raise(Err.Number, "TeamQDesktopData.IsSupervisorForAgent()", Err.Source & " " & Err.Description)
    End Try

    'All done
    Return result

  End Function

  ''' <summary>
  ''' Returns True when the procedure reports a positive value for LoginName, meaning a native SQL
  ''' Server login rather than a domain one.
  ''' </summary>
  Friend Function IsSQLLogin(Optional ByVal LoginName As String = "") As Boolean

    Dim result As Boolean = False

    Try

      prvTraceDebug("TeamQDesktopData.IsSQLLogin() Login=" & LoginName)

      'Set command parameter
      With m_cmdIsSQLLogin
        .Parameters("@Login").Value = LoginName
        .Parameters("@OutIsSQLLogin").Direction = ParameterDirection.Output

        'Execute command
        .ExecuteNonQuery()

        'The stored procedure returns the number 1 for SQL Server logins
        If .Parameters("@OutIsSQLLogin").Value > 0 Then
          result = True
        End If

      End With

    Catch ex As Exception
      Err.Raise(Err.Number, "TeamQDesktopData.IsSQLLogin()", Err.Source & " " & Err.Description)
    End Try

    Return result

  End Function

  ''' <summary>
  ''' Looks up the GUID for AgentID through an output parameter; because the cast has no null guard,
  ''' an unknown agent whose output is NULL makes this method raise instead of returning Guid.Empty.
  ''' </summary>
  Friend Function GetAgentGuid(ByVal AgentID As String) As Guid

    'Initialize the result GUID
    Dim AgentGuid As New Guid

    Try

      prvTraceDebug("TeamQDesktopData.GetAgentGuid() Agent=" & AgentID)

      'Set command parameter
      With m_cmdGetAgentGuid
        .Parameters("@AgentID").Value = AgentID
        .Parameters("@OutAgentGuid").Direction = ParameterDirection.Output

        'Execute command
        .ExecuteNonQuery()

        'Get the Agent Guid
        AgentGuid = CType(.Parameters("@OutAgentGuid").Value, Guid)

      End With

      prvTraceDebug("TeamQDesktopData.GetAgentGuid() Guid=" & AgentGuid.ToString("B"))

    Catch ex As Exception
      Err.Raise(Err.Number, "TeamQDesktopData.GetAgentGuid()", Err.Source & " " & Err.Description)
    End Try

    Return AgentGuid

  End Function

  ''' <summary>
  ''' Reads the stored sign-in status for the agent's GUID and casts it to TeamQAgentStatus; a NULL
  ''' output makes the cast fail, and that error is re-raised.
  ''' </summary>
  Friend Function GetAgentSigninStatus(ByVal Agent As TeamQDesktopAgent) As TeamQAgentStatus

    'Initialize the agent status
    Dim SigninStatus As TeamQAgentStatus = TeamQAgentStatus.Monitoring

    Try

      prvTraceDebug("TeamQDesktopData.GetAgentSigninStatus() Agent=" & Agent.AgentID)

      'Set command parameter
      With m_cmdGetAgentSigninStatus
        .Parameters("@AgentGUID").Value = Agent.AgentGUID
        .Parameters("@OutSigninStatus").Direction = ParameterDirection.Output

        'Execute command
        .ExecuteNonQuery()

        'Get the agent status
        SigninStatus = CType(.Parameters("@OutSigninStatus").Value, TeamQAgentStatus)

      End With

      prvTraceDebug("TeamQDesktopData.GetAgentSigninStatus() SigninStatus=" & SigninStatus.ToString)

    Catch ex As Exception
      Err.Raise(Err.Number, "TeamQDesktopData.GetAgentSigninStatus()", Err.Source & " " & Err.Description)
    End Try

    Return SigninStatus

  End Function

  ''' <summary>
  ''' Reads the current status for AgentID and casts it to TeamQAgentStatus; as with the sign-in
  ''' status, a NULL output raises an error.
  ''' </summary>
  Friend Function GetAgentStatus(ByVal AgentID As String) As TeamQAgentStatus

    'Initialize the agent status
    Dim AgentStatus As TeamQAgentStatus = TeamQAgentStatus.SignedOut

    Try

      prvTraceDebug("TeamQDesktopData.GetAgentStatus() Agent=" & AgentID)

      'Set command parameter
      With m_cmdGetAgentStatus
        .Parameters("@AgentID").Value = AgentID
        .Parameters("@OutAgentStatus").Direction = ParameterDirection.Output

        'Execute command
        .ExecuteNonQuery()

        'Get the agent status
        AgentStatus = CType(.Parameters("@OutAgentStatus").Value, TeamQAgentStatus)

      End With

      prvTraceDebug("TeamQDesktopData.GetAgentStatus() Status=" & AgentStatus.ToString)

    Catch ex As Exception
      Err.Raise(Err.Number, "TeamQDesktopData.GetAgentStatus()", Err.Source & " " & Err.Description)
    End Try

    Return AgentStatus

  End Function

  ''' <summary>
  ''' A NULL output yields an empty string, since calling ToString on DBNull.Value returns
  ''' String.Empty.
  ''' </summary>
  Friend Function GetDatabaseUserName() As String

    Dim userName As String = ""

    Try

      prvTraceDebug("TeamQDesktopData.GetDatabaseUserName()")

      'Set reader parameter
      With m_cmdGetDatabaseUserName
        .Parameters("@OutUserName").Direction = ParameterDirection.Output

        'Execute command
        .ExecuteNonQuery()

        'Get the user name
        userName = .Parameters("@OutUserName").Value.ToString()

      End With

      prvTraceDebug("TeamQDesktopData.GetDatabaseUserName() UserName=" & userName)

    Catch ex As Exception
      Err.Raise(Err.Number, "TeamQDesktopData.GetDatabaseUserName()", Err.Source & " " & Err.Description)
    End Try

    Return userName

  End Function

  ''' <summary>
  ''' Returns True when the procedure reports a positive value for LoginName; zero or less gives
  ''' False.
  ''' </summary>
  Friend Function DatabaseLoginExists(Optional ByVal LoginName As String = "") As Boolean

    Dim result As Boolean = False

    Try

      prvTraceDebug("TeamQDesktopData.DatabaseLoginExists() Login=" & LoginName)

      'Set command parameter
      With m_cmdDatabaseLoginExists
        .Parameters("@LoginName").Value = LoginName
        .Parameters("@OutLoginExists").Direction = ParameterDirection.Output

        'Execute command
        .ExecuteNonQuery()

        'A positive value indicates that the login exists
        If .Parameters("@OutLoginExists").Value > 0 Then
          result = True
        End If

      End With

    Catch ex As Exception
      Err.Raise(Err.Number, "TeamQDesktopData.DatabaseLoginExists()", Err.Source & " " & Err.Description)
    End Try

    Return result

  End Function

  ''' <summary>
  ''' Sends UserType as its integer value and IsDomainAccount as 1 or 0. The password is passed
  ''' through unchanged and is left out of the trace line. True only for a zero return code.
  ''' </summary>
  Friend Function CreateDatabaseUser(ByVal UserName As String, ByVal Password As String, _
                                     ByVal UserType As TeamQDatabaseUserType, ByVal IsDomainAccount As Boolean) As Boolean

    Dim result As Boolean = False

    Try

      prvTraceEvent("TeamQDesktopData.CreateDatabaseUser() User=" & UserName & " Type=" & UserType.ToString & " Domain=" & IsDomainAccount.ToString)

      'Set command parameters
      With m_cmdCreateDatabaseUser
        .Parameters("@UserName").Value = UserName
        .Parameters("@Password").Value = Password
        .Parameters("@UserType").Value = Convert.ToInt32(UserType)
        .Parameters("@IsDomainAccount").Value = IIf(IsDomainAccount, 1, 0)

        'Create the user
        .ExecuteNonQuery()

        'Check the return code
        If .Parameters("@ReturnCode").Value = SPROC_RETURN_SUCCESS Then
          result = True
        End If

      End With

    Catch ex As Exception
      Err.Raise(Err.Number, "TeamQDesktopData.CreateDatabaseUser()", Err.Source & " " & Err.Description)
    End Try

    Return result

  End Function

  ''' <summary>
  ''' Updates the password and type of UserName; like creation, the password is not traced and
  ''' success means a zero return code.
  ''' </summary>
  Friend Function UpdateDatabaseUser(ByVal UserName As String, ByVal Password As String, ByVal UserType As TeamQDatabaseUserType) As Boolean

    Dim result As Boolean = False

    Try

      prvTraceEvent("TeamQDesktopData.UpdateDatabaseUser() User=" & UserName & " Type=" & UserType.ToString)

      'Set command parameters
      With m_cmdUpdateDatabaseUser
        .Parameters("@UserName").Value = UserName
        .Parameters("@Password").Value = Password
        .Parameters("@UserType").Value = Convert.ToInt32(UserType)

        'Update the user
        .ExecuteNonQuery()

        'Check the return code
        If .Parameters("@ReturnCode").Value = SPROC_RETURN_SUCCESS Then
          result = True
        End If

      End With

    Catch ex As Exception
      Err.Raise(Err.Number, "TeamQDesktopData.UpdateDatabaseUser()", Err.Source & " " & Err.Description)
    End Try

    Return result

  End Function

  ''' <summary>
  ''' Removes UserName through the procedure; True only for a zero return code.
  ''' </summary>
  Friend Function DeleteDatabaseUser(ByVal UserName As String) As Boolean

    Dim result As Boolean = False

    Try

      prvTraceEvent("TeamQDesktopData.DeleteDatabaseUser() User=" & UserName)

      'Set command parameters
      With m_cmdDeleteDatabaseUser
        .Parameters("@UserName").Value = UserName

        'Delete the user
        .ExecuteNonQuery()

        'Check the return code
        If .Parameters("@ReturnCode").Value = SPROC_RETURN_SUCCESS Then
          result = True
        End If

      End With

    Catch ex As Exception
      Err.Raise(Err.Number, "TeamQDesktopData.DeleteDatabaseUser()", Err.Source & " " & Err.Description)
    End Try

    Return result

  End Function

  ''' <summary>
  ''' Purges call log rows relative to DeleteFromDate, with the procedure deciding which side of the
  ''' cutoff goes, and returns how many were removed. A nonzero return code gives 0 without an
  ''' error; a return of 0 with 42 in the output returns 42.
  ''' </summary>
  Friend Function DeleteCallLogRecords(ByVal DeleteFromDate As DateTime) As Integer

    Dim result As Integer = 0

    Try

      prvTraceEvent("TeamQDesktopData.DeleteCallLogRecords() From=" & DeleteFromDate.ToShortDateString)

      'Set command parameter
      With m_cmdDeleteCallLogRecords
        .Parameters("@DeleteFromDate").Value = DeleteFromDate

        'Execute query
        .ExecuteNonQuery()

        'Get the number of records deleted (if return code = success)
        If .Parameters("@ReturnCode").Value = SPROC_RETURN_SUCCESS Then
          ' CInt of a NULL count would raise here, so a zero return code has to come with the
          ' count set.
          result = CInt(.Parameters("@OutRecordsDeleted").Value)
        End If

      End With

      prvTraceDebug("TeamQDesktopData.DeleteCallLogRecords() Deleted=" & result.ToString)

    Catch ex As Exception
      Err.Raise(Err.Number, "TeamQDesktopData.DeleteCallLogRecords()", Err.Source & " " & Err.Description)
    End Try

    Return result

  End Function

  ''' <summary>
  ''' Same pattern as the call log purge, applied to agent log rows: the count is returned only when
  ''' the return code is 0, otherwise 0.
  ''' </summary>
  Friend Function DeleteAgentLogRecords(ByVal DeleteFromDate As Date) As Integer

    Dim result As Integer = 0

    Try

      prvTraceEvent("TeamQDesktopData.DeleteAgentLogRecords() From=" & DeleteFromDate.ToShortDateString)

      'Set command parameter
      With m_cmdDeleteAgentLogRecords
        .Parameters("@DeleteFromDate").Value = DeleteFromDate

        'Execute query
        .ExecuteNonQuery()

        'Get the number of records deleted (if return code = success)
        If .Parameters("@ReturnCode").Value = SPROC_RETURN_SUCCESS Then
          result = CInt(.Parameters("@OutRecordsDeleted").Value)
        End If

      End With

      prvTraceDebug("TeamQDesktopData.DeleteAgentLogRecords() Deleted=" & result.ToString)

    Catch ex As Exception
      Err.Raise(Err.Number, "TeamQDesktopData.DeleteAgentLogRecords()", Err.Source & " " & Err.Description)
    End Try

    Return result

  End Function

  ''' <summary>
  ''' Same pattern for queue log rows: the cutoff goes in, the deleted count comes out when the
  ''' return code is 0.
  ''' </summary>
  Friend Function DeleteQueueLogRecords(ByVal DeleteFromDate As DateTime) As Integer

    Dim result As Integer = 0

    Try

      prvTraceEvent("TeamQDesktopData.DeleteQueueLogRecords() From=" & DeleteFromDate.ToShortDateString)

      'Set command parameter
      With m_cmdDeleteQueueLogRecords
        .Parameters("@DeleteFromDate").Value = DeleteFromDate

        'Execute query
        .ExecuteNonQuery()

        'Get the number of records deleted (if return code = success)
        If .Parameters("@ReturnCode").Value = SPROC_RETURN_SUCCESS Then
          result = CInt(.Parameters("@OutRecordsDeleted").Value)
        End If

      End With

      prvTraceDebug("TeamQDesktopData.DeleteQueueLogRecords() Deleted=" & result.ToString)

    Catch ex As Exception
      Err.Raise(Err.Number, "TeamQDesktopData.DeleteQueueLogRecords()", Err.Source & " " & Err.Description)
    End Try

    Return result

  End Function

  ''' <summary>
  ''' Reads the single system settings row by position. Returns Nothing when there is no row, and a
  ''' NULL column leaves that setting at the default of TeamQSystemSettings. Flag columns 1, 2, 4, 5
  ''' and 6 count as enabled only when exactly 1, so a stored 2 reads as disabled. Errors are logged
  ''' and rethrown unchanged.
  ''' </summary>
  Friend Function GetSystemSettings() As TeamQSystemSettings

    Dim settings As TeamQSystemSettings = Nothing

    Try

      prvWriteTraceMessage("TeamQDesktopData.GetSettings()")

      'Execute the query
      Using rdr As SqlDataReader = m_cmdGetSettings.ExecuteReader(CommandBehavior.SingleRow)
        Try
          With rdr
            If .Read Then
              settings = New TeamQSystemSettings
              If Not .IsDBNull(0) Then settings.TraceEnabled = CInt(.GetInt32(0) = 1)
              If Not .IsDBNull(1) Then settings.AgentLogEnabled = (.GetInt32(1) = 1)
              If Not .IsDBNull(2) Then settings.QueueLogEnabled = (.GetInt32(2) = 1)
              ' The interval and the segment length are copied as raw integers; their units are
              ' not set by this code.
              If Not .IsDBNull(3) Then settings.CallbackMonitorInterval = .GetInt32(3)
              If Not .IsDBNull(4) Then settings.ClickToCallEnabled = (.GetInt32(4) = 1)
              If Not .IsDBNull(5) Then settings.CallJoinEnabled = (.GetInt32(5) = 1)
              If Not .IsDBNull(6) Then settings.CallRecordingEnabled = (.GetInt32(6) = 1)
              If Not .IsDBNull(7) Then settings.MaxCallRecSegmentLength = .GetInt32(7)
            End If
          End With
        Finally
          rdr.Close()
        End Try
      End Using

    Catch ex As Exception
      prvWriteTraceMessage("TeamQDesktopData.GetSettings() ERROR: " & ex.Message)
      Throw
    End Try

    Return settings

  End Function

  ''' <summary>
  ''' Marks the recording of CallGuid for deletion; True only for a zero return code, errors logged
  ''' and rethrown.
  ''' </summary>
  Friend Function SetCallRecordingDeleted(ByVal CallGuid As Guid) As Boolean

    Dim result As Boolean = False
    Try

      prvTraceEvent("TeamQDesktopData.SetCallRecordingDeleted()")

      'Set command parameters
      With m_cmdSetCallRecordingDeleted
        .Parameters("@CallGuid").Value = CallGuid

        'Mark the recording for deletion
        .ExecuteNonQuery()

        'Check the return code
        If .Parameters("@ReturnCode").Value = SPROC_RETURN_SUCCESS Then
          result = True
        End If

      End With

    Catch ex As Exception
      prvWriteTraceMessage("TeamQDesktopData.SetCallRecordingDeleted() ERROR: " & ex.Message)
      Throw
    End Try

    'All done
    Return result

  End Function

  ''' <summary>
  ''' Deletes the recording record of CallGuid; True only for a zero return code, errors logged and
  ''' rethrown.
  ''' </summary>
  Friend Function DeleteCallRecordingRecord(ByVal CallGuid As Guid) As Boolean

    Dim result As Boolean = False
    Try

      prvTraceEvent("TeamQDesktopData.DeleteCallRecordingRecord()")

      'Set command parameters
      With m_cmdDeleteCallRecording
        .Parameters("@CallGuid").Value = CallGuid

        'Delete the recording record
        .ExecuteNonQuery()

        'Check the return code
        If .Parameters("@ReturnCode").Value = SPROC_RETURN_SUCCESS Then
          result = True
        End If

      End With

    Catch ex As Exception
      prvWriteTraceMessage("TeamQDesktopData.DeleteCallRecordingRecord() ERROR: " & ex.Message)
      Throw
    End Try

    'All done
    Return result

  End Function

  ''' <summary>
  ''' There is no null guard: CInt of a NULL output throws, and the error is logged and rethrown. A
  ''' number with no matching member still casts to TeamQCallRecordingStatus without error.
  ''' </summary>
  Friend Function GetCallRecordingStatus(ByVal CallGuid As Guid) As TeamQCallRecordingStatus

    Dim recStatus As Integer = 0

    Try

      prvWriteTraceMessage("TeamQDesktopData.GetCallRecordingStatus()")

      'Set command parameters
      With m_cmdGetCallRecStatus
        .Parameters("@CallGuid").Value = CallGuid
        .Parameters("@OutRecStatus").Direction = ParameterDirection.Output

        'Execute command
        .ExecuteNonQuery()

        'Get output parameters
        recStatus = CInt(.Parameters("@OutRecStatus").Value)

      End With

    Catch ex As Exception
      prvWriteTraceMessage("TeamQDesktopData.GetCallRecordingStatus() ERROR: " & ex.Message)
      Throw
    End Try

    Return CType(recStatus, TeamQCallRecordingStatus)

  End Function

  ''' <summary>
  ''' A Nothing recording list is sent as an empty string, not NULL, together with the new status;
  ''' no return code is read.
  ''' </summary>
  Friend Sub UpdateCallRecordingStatus(ByVal CallGuid As Guid, ByVal NewRecordingStatus As TeamQCallRecordingStatus, ByVal ObjectRecordingList As XmlElement)

    Try

      prvWriteTraceMessage("TeamQDesktopData.UpdateCallRecordingStatus()")

      'Set input parameters
      With m_cmdUpdateCallRecStatus
        .Parameters("@CallGuid").Value = CallGuid
        .Parameters("@NewRecStatus").Value = NewRecordingStatus
        .Parameters("@ObjectRecordingList").Value = If(ObjectRecordingList Is Nothing, "", ObjectRecordingList.OuterXml)

        'Execute command
        .ExecuteNonQuery()

      End With

    Catch ex As Exception
      prvWriteTraceMessage("TeamQDesktopData.UpdateCallRecordingStatus() ERROR: " & ex.Message)
      Throw
    End Try

  End Sub

  ''' <summary>
  ''' The element must not be Nothing, since its OuterXml is read; a NullReferenceException there is
  ''' logged and rethrown like a database error.
  ''' </summary>
  Friend Sub AppendCallRecordingSegment(ByVal CallGuid As Guid, ByVal ObjectRecordingList As XmlElement)

    Try

      prvWriteTraceMessage("TeamQDesktopData.AppendCallRecordingSegment()")

      'Set input parameters
      With m_cmdAppendCallRecSegment
        .Parameters("@CallGuid").Value = CallGuid
        .Parameters("@ObjectRecordingList").Value = ObjectRecordingList.OuterXml

        'Execute command
        .ExecuteNonQuery()

      End With

    Catch ex As Exception
      prvWriteTraceMessage("TeamQDesktopData.AppendCallRecordingSegment() ERROR: " & ex.Message)
      Throw
    End Try

  End Sub

  ''' <summary>
  ''' The return code only chooses the trace text: zero logs Record updated and anything else logs
  ''' Record not found, and neither case raises.
  ''' </summary>
  Friend Sub UpdateCallRecordingSessionStatus(ByVal CallGuid As Guid, ByVal NewSessionStatus As TeamQCallRecordingSessionStatus)

    Try

      prvWriteTraceMessage(String.Format("{0} Status={1}", "TeamQDesktopData.UpdateCallRecordingSessionStatus()", NewSessionStatus))

      'Set input parameters
      With m_cmdUpdateCallRecSessionStatus
        .Parameters("@CallGuid").Value = CallGuid
        .Parameters("@NewSessionStatus").Value = NewSessionStatus

        'Execute command
        .ExecuteNonQuery()

        'Check the return code
        If .Parameters("@ReturnCode").Value = SPROC_RETURN_SUCCESS Then
          prvWriteTraceMessage(String.Format("{0} Record updated", "TeamQDesktopData.UpdateCallRecordingSessionStatus()"))
        Else
          prvWriteTraceMessage(String.Format("{0} Record not found", "TeamQDesktopData.UpdateCallRecordingSessionStatus()"))
        End If

      End With

    Catch ex As Exception
      prvWriteTraceMessage(String.Format("{0} ERROR: {1}", "TeamQDesktopData.UpdateCallRecordingSessionStatus()", ex.Message))
      Throw
    End Try

  End Sub

  ''' <summary>
  ''' Sends the save flag as a bit for CallGuid; no return code is read and errors are logged and
  ''' rethrown.
  ''' </summary>
  Friend Sub UpdateCallRecordingSaveStatus(ByVal CallGuid As Guid, ByVal SaveRecording As Boolean)

    Try

      prvWriteTraceMessage(String.Format("{0} Save={1}", "TeamQDesktopData.UpdateCallRecordingSaveStatus()", SaveRecording))

      'Set input parameters
      With m_cmdUpdateCallRecSaveValue
        .Parameters("@CallGuid").Value = CallGuid
        .Parameters("@SaveRecording").Value = SaveRecording

        'Execute command
        .ExecuteNonQuery()

      End With

    Catch ex As Exception
      prvWriteTraceMessage("TeamQDesktopData.UpdateCallRecordingSaveStatus() ERROR: " & ex.Message)
      Throw
    End Try

  End Sub

  ''' <summary>
  ''' With WithEvents these handlers follow whichever connection m_objDB currently holds, so every
  ''' connection made by OpenDataConnection is traced without subscribing again.
  ''' </summary>
  Private Sub SqlConnection_Disposed(sender As Object, e As EventArgs) Handles m_objDB.Disposed
    prvTraceDebug(MethodBase.GetCurrentMethod.Name)
  End Sub

  Private Sub SqlConnection_InfoMessage(sender As Object, e As SqlInfoMessageEventArgs) Handles m_objDB.InfoMessage
    ' InfoMessage carries informational and low-severity server messages, such as PRINT output,
    ' which are logged here as warnings.
    prvTraceWarning(MethodBase.GetCurrentMethod.Name & " " & e.Message)
  End Sub

  Private Sub SqlConnection_StateChange(sender As Object, e As System.Data.StateChangeEventArgs) Handles m_objDB.StateChange
    ' Logs each state change with both states, which shows when the connection closes or breaks
    ' outside CloseDataConnection.
    prvTraceEvent(MethodBase.GetCurrentMethod.Name & " CurrentState=" & e.CurrentState.ToString & ", OriginalState=" & e.OriginalState.ToString)
  End Sub

  ''' <summary>
  ''' Runs GetAssemblyVersion and builds a four-part Version; for example outputs 1, 1, 0 and 15
  ''' give 1.1.0.15. A NULL part fails CInt and a negative part fails the Version constructor;
  ''' either error is re-raised and also stops OpenDataConnection.
  ''' </summary>
  Private Function prvGetAssemblyVersion() As [Version]

    Dim asmVersion As [Version] = Nothing
    Dim major, minor, build, rev As Integer

    Try

      prvTraceDebug("TeamQDesktopData.GetAssemblyVersion()")

      'Execute command
      With m_cmdGetServerAssemblyVersion
        .ExecuteNonQuery()
        major = CInt(.Parameters("@OutMajor").Value)
        minor = CInt(.Parameters("@OutMinor").Value)
        build = CInt(.Parameters("@OutBuild").Value)
        rev = CInt(.Parameters("@OutRevision").Value)
        asmVersion = New Version(major, minor, build, rev)
      End With

      prvTraceDebug("TeamQDesktopData.GetAssemblyVersion() Version=" & asmVersion.ToString)

    Catch ex As Exception
      Err.Raise(Err.Number, "TeamQDesktopData.GetAssemblyVersion()", Err.Source & " " & Err.Description)
    End Try

    Return asmVersion

  End Function

  'Add one parameter per list item and return the parameter names for an IN clause
  Private Function prvAddInListParameters(ByVal cmd As SqlCommand, ByVal valueList As String) As String
    ' Example: 'g1', 'g2' splits on commas, binds @InItem0 = g1 and @InItem1 = g2, and returns
    ' @InItem0, @InItem1. Names restart at 0 on each call, so a command can take only one list. An
    ' empty string still yields one parameter holding an empty value, which is why the callers
    ' test Length first.
    Dim paramNames As New List(Of String)
    For Each item As String In valueList.Split(","c)
      Dim paramName As String = "@InItem" & paramNames.Count.ToString
      ' Spaces are trimmed before the single quotes, so a space after a comma does not stop the
      ' quote from being stripped; quotes inside an item are kept.
      cmd.Parameters.AddWithValue(paramName, item.Trim().Trim("'"c))
      paramNames.Add(paramName)
    Next
    Return String.Join(", ", paramNames)
  End Function

  ' Trace debug message
  Private Sub prvTraceDebug(ByVal strTraceMessage As String)
    ' Debug, event and warning traces all go to the same writer; the level is not passed on and
    ' shows only in which helper was called.
    prvWriteTraceMessage(strTraceMessage)
  End Sub

  ' Trace an event message
  Private Sub prvTraceEvent(ByVal strTraceMessage As String)
    prvWriteTraceMessage(strTraceMessage)
  End Sub

  ' Trace a warning message
  Private Sub prvTraceWarning(ByVal strTraceMessage As String)
    prvWriteTraceMessage(strTraceMessage)
  End Sub

  'Write the trace message to the parent's trace mechanism
  Private Sub prvWriteTraceMessage(ByVal strTraceMessage As String)
    ' A missing parent throws rather than silently dropping the message, and the message text is
    ' copied into the exception.
    If m_parent Is Nothing Then
      Throw New InvalidOperationException("WriteTraceMessage() Parent object not set. TraceMessage='" & strTraceMessage & "'")
    End If
    m_parent._writeTraceMessage(strTraceMessage)
  End Sub

  ''' <summary>
  ''' In-memory agent built by AgentSignIn and refreshed by the Update methods; its fields are
  ''' filled by column position from query results, and Memberships is keyed by TeamID.
  ''' </summary>
  Friend Class TeamQDesktopAgent
    Friend AgentID As String
    Friend AgentGUID As Guid
    Friend AgentName As String
    Friend Status As TeamQAgentStatus
    Friend CurrentBusyCode As BusyCodeAssignment
    Friend StatusStartTime As DateTime
    Friend SigninStatus As TeamQAgentStatus
    Friend ConnectedCallID As Int32
    ''' <summary>
    ''' Quoted list such as 'A1','B2' produced by UpdateRelatedAgents; empty when there are no
    ''' related agents.
    ''' </summary>
    Friend RelatedAgentsList As String
    Friend Memberships As Dictionary(Of String, TeamMembership)
    Friend IsAdministrator As Boolean
    Friend DialTransferType As TeamQTransferTypes

    Private m_AllowBusyStatus As Boolean
    ''' <summary>
    ''' Recomputed on every read: True as soon as any membership allows busy, and False when there
    ''' are no memberships. The backing field is only scratch space for the loop.
    ''' </summary>
    Friend ReadOnly Property AllowBusyStatus As Boolean
      Get
        m_AllowBusyStatus = False
        For Each m As KeyValuePair(Of String, TeamMembership) In Memberships
          If m.Value.AllowBusy Then
            m_AllowBusyStatus = True
            Exit For
          End If
        Next
        Return m_AllowBusyStatus
      End Get
    End Property

    Private m_TeamList As String
    ''' <summary>
    ''' Example: keys T1 and T2 give T1,T2, and the Substring drops the final comma to leave T1,T2;
    ''' with no memberships, Math.Max keeps the length at 0 and an empty string is returned.
    ''' </summary>
    Friend ReadOnly Property TeamList As String
      Get
        m_TeamList = ""
        For Each m As KeyValuePair(Of String, TeamMembership) In Memberships
          m_TeamList &= m.Key & ","
        Next
        Return m_TeamList.Substring(0, Math.Max(m_TeamList.Length - 1, 0))
      End Get
    End Property

    ''' <summary>
    ''' Builds 'g1','g2' from each team GUID in hyphenated D format, the form the notification
    ''' builders split and unquote. It reuses m_TeamList as scratch, but each property rebuilds the
    ''' text on every read, so they do not disturb each other's result.
    ''' </summary>
    Friend ReadOnly Property TeamGuidList As String
      Get
        m_TeamList = ""
        For Each m As KeyValuePair(Of String, TeamMembership) In Memberships
          m_TeamList &= "'" & m.Value.TeamGuid.ToString("D") & "',"
        Next
        Return m_TeamList.Substring(0, Math.Max(m_TeamList.Length - 1, 0))
      End Get
    End Property

    ''' <summary>
    ''' Defaults apply when sign-in columns are NULL: Status Unknown, SigninStatus Monitoring,
    ''' transfer type Monitored, empty strings, an empty Memberships dictionary, and StatusStartTime
    ''' at the local current time.
    ''' </summary>
    Friend Sub New()
      AgentID = String.Empty
      AgentName = String.Empty
      Status = TeamQAgentStatus.Unknown
      StatusStartTime = Now
      SigninStatus = TeamQAgentStatus.Monitoring
      RelatedAgentsList = String.Empty
      Memberships = New Dictionary(Of String, TeamMembership)
      CurrentBusyCode = Nothing
      IsAdministrator = False
      DialTransferType = TeamQTransferTypes.Monitored
      m_TeamList = String.Empty
    End Sub

    ''' <summary>
    ''' Runs the default constructor first and then overrides ID, name and status; here Status
    ''' defaults to SignedOut rather than Unknown.
    ''' </summary>
    Friend Sub New(ByVal AgentID As String, Optional ByVal AgentName As String = "", Optional ByVal Status As TeamQAgentStatus = TeamQAgentStatus.SignedOut)
      Me.New()
      Me.AgentID = AgentID
      Me.AgentName = AgentName
      Me.Status = Status
    End Sub

    ''' <summary>
    ''' One team membership of the agent together with that team's busy codes;
    ''' UpdateAgentMemberships fills the flags and UpdateBusyCodeAssignments fills the list.
    ''' </summary>
    Friend Class TeamMembership

      Private m_TeamGuid As Guid
      Private m_TeamID As String
      Private m_TeamName As String
      Private m_Supervisor As Boolean
      Private m_ReceiveCalls As Boolean
      Private m_AllowBusy As Boolean
      Private m_AllowPending As Boolean
      Private m_MakeCalls As Boolean
      Private m_BusyCodeAssignments As List(Of BusyCodeAssignment)

      Friend Sub New()
        ' The list is created here so UpdateBusyCodeAssignments can clear it without a null check.
        m_BusyCodeAssignments = New List(Of BusyCodeAssignment)
      End Sub

      Friend Property TeamGuid As Guid
        Get
          Return m_TeamGuid
        End Get
        Set(ByVal Value As Guid)
          m_TeamGuid = Value
        End Set
      End Property

      Friend Property TeamID As String
        Get
          Return m_TeamID
        End Get
        Set(ByVal Value As String)
          m_TeamID = Value
        End Set
      End Property

      Friend Property TeamName As String
        Get
          Return m_TeamName
        End Get
        Set(ByVal Value As String)
          m_TeamName = Value
        End Set
      End Property

      Friend Property Supervisor As Boolean
        Get
          Return m_Supervisor
        End Get
        Set(ByVal Value As Boolean)
          m_Supervisor = Value
        End Set
      End Property


      Friend Property ReceiveCalls As Boolean
        Get
          Return m_ReceiveCalls
        End Get
        Set(ByVal Value As Boolean)
          m_ReceiveCalls = Value
        End Set
      End Property

      Friend Property AllowBusy As Boolean
        Get
          Return m_AllowBusy
        End Get
        Set(ByVal Value As Boolean)
          m_AllowBusy = Value
        End Set
      End Property

      Friend Property AllowPending As Boolean
        Get
          Return m_AllowPending
        End Get
        Set(ByVal Value As Boolean)
          m_AllowPending = Value
        End Set
      End Property

      Friend Property MakeCalls As Boolean
        Get
          Return m_MakeCalls
        End Get
        Set(ByVal Value As Boolean)
          m_MakeCalls = Value
        End Set
      End Property

      Friend Property BusyCodeAssignments As List(Of BusyCodeAssignment)
        Get
          Return m_BusyCodeAssignments
        End Get
        Set(ByVal Value As List(Of BusyCodeAssignment))
          ' Replaces the whole list; assigning Nothing would make the next
          ' UpdateBusyCodeAssignments fail when it calls Clear.
          m_BusyCodeAssignments = Value
        End Set
      End Property

    End Class

    ''' <summary>
    ''' One busy code available to a team, read from columns 0 to 2 of GetBusyCodeAssignments; the
    ''' agent's CurrentBusyCode holds one of these or Nothing.
    ''' </summary>
    Friend Class BusyCodeAssignment
      Friend BusyCodeGUID As Guid
      Friend Code As Integer
      Friend Description As String
      Public Sub New()
      End Sub
    End Class

  End Class

  ''' <summary>
  ''' Team settings filled by position in GetTeamSettings. The thresholds are raw integers, and
  ''' BlendCallbacks and DefaultCallbackDelay stay False and 0 when the result has only 13 columns.
  ''' </summary>
  Friend Class TeamQDesktopTeam
    Friend GUID As Guid
    Friend TeamID As String
    Friend TeamName As String
    Friend TeamMailbox As String
    Friend DefaultTransferType As TeamQTransferTypes
    Friend AllowIdle As Boolean
    Friend AllowWrapup As Boolean
    Friend NotifyThreshold As Integer
    Friend AllowMessage As Boolean
    Friend AllowHold As Boolean
    Friend AllowRedirect As Boolean
    Friend ForcedThreshold As Integer
    Friend WrapupThreshold As Integer
    Friend BlendCallbacks As Boolean
    Friend DefaultCallbackDelay As Integer
    Public Sub New()
    End Sub
  End Class

End Class
