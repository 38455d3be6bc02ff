' Wraps one SQL Server connection and a fixed set of stored-procedure commands that the script
' client uses to create and update call records and to read agent, team, queue, action-list,
' queue-event and call-recording data. OpenDataConnection must run first. It opens the connection
' and builds each SqlCommand with its full parameter list once. Each later method only fills in
' parameter values, runs the prebuilt command, and reads output parameters, the return value or a
' single row. Results come back as plain values, enum casts, objects filled column by column, or
' objects deserialized from XML columns. The data methods send trace lines through the parent
' TeamQScriptClient, and on failure they trace the message and rethrow the original exception.
Option Explicit On
Imports System.Data.SqlTypes
Imports System.Xml


''' <summary>
''' The class holds the shared connection, one prebuilt command per procedure, and the owning
''' TeamQScriptClient. That client is kept both for tracing and for handing to the agent and team
''' objects built from query rows. State lives in the fields and is not reset between calls. Every
''' method depends on the commands that OpenDataConnection created against the connection that is
''' currently open.
''' </summary>
Friend Class TeamQScriptData
    '* Module Name
    Const MODULE_NAME As String = "TeamQScriptData"

    '* Module constants
    Const ACTION_LIST_DEPTH As Integer = 5 '* Number of nested calls to queue per action list

    '* Declare module variables
    Private m_objDB As SqlClient.SqlConnection 'database connection

    '* Script data procedures
    Private m_cmdInsertCallRecord As SqlClient.SqlCommand
    ''' <summary>
    ''' Each command field stays Nothing until OpenDataConnection assigns it. A data method called
    ''' before that fails with a NullReferenceException inside its Try block, and the exception is
    ''' then traced and rethrown. Once built, a command keeps its parameter collection for the life
    ''' of the connection. Every call overwrites the values, so a parameter a method does not set
    ''' keeps whatever the previous call left in it.
    ''' </summary>
    Private m_cmdUpdateCallRecord As SqlClient.SqlCommand
    Private m_cmdGetQueuedCallStatus As SqlClient.SqlCommand
    Private m_cmdGetCallActionDetails As SqlClient.SqlCommand
    Private m_cmdAgentsAvailable As SqlClient.SqlCommand
    Private m_cmdAgentsSignedIn As SqlClient.SqlCommand
    Private m_cmdGetQueuePosition As SqlClient.SqlCommand
    Private m_cmdGetAverageHoldSeconds As SqlClient.SqlCommand
    Private m_cmdGetEstimatedTimeToAnswerSeconds As SqlClient.SqlCommand
    Private m_cmdGetLongestWaitSeconds As SqlClient.SqlCommand
    Private m_cmdIsAgent As SqlClient.SqlCommand
    Private m_cmdIsTeam As SqlClient.SqlCommand
    Private m_cmdIsQueue As SqlClient.SqlCommand
    Private m_cmdUpdateCallbackNumber As SqlClient.SqlCommand
    Private m_cmdUpdateCallStatus As SqlClient.SqlCommand
    Private m_cmdScriptHangup As SqlClient.SqlCommand
    Private m_cmdScriptDisconnect As SqlClient.SqlCommand
    Private m_cmdScriptOverflow As SqlClient.SqlCommand
    Private m_cmdScriptTransferComplete As SqlClient.SqlCommand
    Private m_cmdScriptTransferAbort As SqlClient.SqlCommand
    Private m_cmdScriptMessageAbort As SqlClient.SqlCommand
    Private m_cmdScriptRedirectAbort As SqlClient.SqlCommand
    Private m_cmdScriptRedirectToTeam As SqlClient.SqlCommand
    Private m_cmdScriptSignalTimeout As SqlClient.SqlCommand
    Private m_cmdScriptQueueCall As SqlClient.SqlCommand
    Private m_cmdScriptRequestCallback As SqlClient.SqlCommand
    Private m_cmdGetAgentStatus As SqlClient.SqlCommand
    Private m_cmdGetAgentSettings As SqlClient.SqlCommand
    Private m_cmdGetTeamSettings As SqlClient.SqlCommand
    Private m_cmdGetQueueSettings As SqlClient.SqlCommand
    Private m_cmdGetActionList As SqlClient.SqlCommand
    Private m_cmdLogQueueEvent As SqlClient.SqlCommand
    Private m_cmdUpdateQueueEvent As SqlClient.SqlCommand
    Private m_cmdAddCallNote As SqlClient.SqlCommand
    Private m_cmdTeamCallsWaiting As SqlClient.SqlCommand
    Private m_cmdGetCallRecStatus As SqlClient.SqlCommand
    Private m_cmdUpdateCallRecStatus As SqlClient.SqlCommand
    Private m_cmdAppendCallRecSegment As SqlClient.SqlCommand
    Private m_cmdSetCallRecordingDeleted As SqlClient.SqlCommand
    Private m_cmdGetCallRecSessionStatus As SqlClient.SqlCommand
    Private m_cmdUpdateCallRecSessionStatus As SqlClient.SqlCommand
    Private m_cmdGetSettings As SqlClient.SqlCommand


    '* The following variables should be set when the TeamQScriptClient
    ' object is created.
    Private m_parent As TeamQScriptClient 'object that created this object

    '* Class Constructor
    Friend Sub New(parent As TeamQScriptClient)
        ' The parent reference must be set. prvWriteTraceMessage throws when it is Nothing, and
        ' GetAgentInfo and GetTeamInfo pass it to each TeamQAgent and TeamQTeam they build.
        MyBase.New()

        '* Set parent for making callbacks
        m_parent = parent

    End Sub


    '* The following functions are called from the TeamQScriptClient object

#Region "Database Connection Functions"

    ''' <summary>
    ''' Open data connection
    ''' </summary>
    ''' <param name="ConnectionString">Connection string to the database</param>
    ''' <remarks></remarks>
    Friend Sub OpenDataConnection(ConnectionString As String)
        ' Any earlier connection is closed first. A new connection is then opened and every
        ' command is rebuilt against it, so calling this again replaces all commands instead of
        ' reusing the old ones. If opening or describing a command throws, the error is traced and
        ' rethrown, and the fields assigned up to that point keep their new objects.
        Try
            '* Close any previous connections
            If Not m_objDB Is Nothing Then CloseDataConnection()

            '* Create db connection
            m_objDB = New SqlClient.SqlConnection
            With m_objDB
                .ConnectionString = ConnectionString
                ' The connection is opened before any command is described. Building commands and
                ' adding parameters does not contact the server, so a bad connection string or an
                ' unreachable server fails here rather than at the first query.
                .Open()
            End With

            '* Describe the InsertCallRecord procedure
            m_cmdInsertCallRecord = New SqlClient.SqlCommand
            With m_cmdInsertCallRecord
                .CommandType = CommandType.StoredProcedure
                .CommandText = "InsertCallRecord"
                ' Procedures that report an outcome get a @ReturnCode parameter with Direction
                ' ReturnValue. It receives the procedure's RETURN value once the command has
                ' executed. Most callers below treat 0 as success; ScriptSignalTimeout treats 0 as
                ' the call ending.
                .Parameters.Add(New SqlClient.SqlParameter("@ReturnCode", SqlDbType.Int)).Direction = ParameterDirection.ReturnValue
                ' @QueueID is marked nullable because InsertCallRecord sends DBNull when no queue
                ' is given. The NVarChar parameters are declared without a size, so the provider
                ' infers it from each value assigned.
                .Parameters.Add(New SqlClient.SqlParameter("@QueueID", SqlDbType.NVarChar)).IsNullable = True
                .Parameters.Add(New SqlClient.SqlParameter("@TeamID", SqlDbType.NVarChar))
                .Parameters.Add(New SqlClient.SqlParameter("@CallType", SqlDbType.Int))
                .Parameters.Add(New SqlClient.SqlParameter("@Priority", SqlDbType.Int))
                .Parameters.Add(New SqlClient.SqlParameter("@LineNumber", SqlDbType.Int))
                .Parameters.Add(New SqlClient.SqlParameter("@ANI", SqlDbType.NVarChar))
                .Parameters.Add(New SqlClient.SqlParameter("@DNIS", SqlDbType.NVarChar))
                .Parameters.Add(New SqlClient.SqlParameter("@CallbackNumber", SqlDbType.NVarChar))
                .Parameters.Add(New SqlClient.SqlParameter("@Identification", SqlDbType.NVarChar))
                .Parameters.Add(New SqlClient.SqlParameter("@Selection", SqlDbType.NVarChar))
                ' The ten user-defined field parameters are named @F0 through @F9. The insert and
                ' update methods can then address each one as "@F" followed by the loop index.
                .Parameters.Add(New SqlClient.SqlParameter("@F0", SqlDbType.NVarChar)).IsNullable = True
                .Parameters.Add(New SqlClient.SqlParameter("@F1", SqlDbType.NVarChar)).IsNullable = True
                .Parameters.Add(New SqlClient.SqlParameter("@F2", SqlDbType.NVarChar)).IsNullable = True
                .Parameters.Add(New SqlClient.SqlParameter("@F3", SqlDbType.NVarChar)).IsNullable = True
                .Parameters.Add(New SqlClient.SqlParameter("@F4", SqlDbType.NVarChar)).IsNullable = True
                .Parameters.Add(New SqlClient.SqlParameter("@F5", SqlDbType.NVarChar)).IsNullable = True
                .Parameters.Add(New SqlClient.SqlParameter("@F6", SqlDbType.NVarChar)).IsNullable = True
                .Parameters.Add(New SqlClient.SqlParameter("@F7", SqlDbType.NVarChar)).IsNullable = True
                .Parameters.Add(New SqlClient.SqlParameter("@F8", SqlDbType.NVarChar)).IsNullable = True
                .Parameters.Add(New SqlClient.SqlParameter("@F9", SqlDbType.NVarChar)).IsNullable = True
                ' The new call's integer ID and GUID come back through these two output
                ' parameters. InsertCallRecord reads them only when @ReturnCode is 0.
                .Parameters.Add(New SqlClient.SqlParameter("@OutCallID", SqlDbType.Int)).Direction = ParameterDirection.Output
                .Parameters.Add(New SqlClient.SqlParameter("@OutCallGUID", SqlDbType.UniqueIdentifier)).Direction = ParameterDirection.Output
                ' Every command is bound to the same m_objDB connection, so all procedures run on
                ' one connection. They become unusable together when CloseDataConnection closes
                ' it.
                .Connection = m_objDB
            End With

            '* Describe the UpdateCallRecord procedure
            m_cmdUpdateCallRecord = New SqlClient.SqlCommand
            With m_cmdUpdateCallRecord
                .CommandType = CommandType.StoredProcedure
                .CommandText = "UpdateCallRecord"
                ' Unlike the insert, the update identifies the existing row by @CallGuid. It has
                ' no @LineNumber parameter and no output parameters.
                .Parameters.Add(New SqlClient.SqlParameter("@ReturnCode", SqlDbType.Int))
                .Parameters("@ReturnCode").Direction = ParameterDirection.ReturnValue
                .Parameters.Add(New SqlClient.SqlParameter("@CallGuid", SqlDbType.UniqueIdentifier))
                .Parameters.Add(New SqlClient.SqlParameter("@QueueID", SqlDbType.NVarChar))
                .Parameters.Add(New SqlClient.SqlParameter("@TeamID", SqlDbType.NVarChar))
                .Parameters.Add(New SqlClient.SqlParameter("@CallType", SqlDbType.Int))
                .Parameters.Add(New SqlClient.SqlParameter("@Priority", SqlDbType.Int))
                .Parameters.Add(New SqlClient.SqlParameter("@ANI", SqlDbType.NVarChar))
                .Parameters.Add(New SqlClient.SqlParameter("@DNIS", SqlDbType.NVarChar))
                .Parameters.Add(New SqlClient.SqlParameter("@CallbackNumber", SqlDbType.NVarChar))
                .Parameters.Add(New SqlClient.SqlParameter("@Identification", SqlDbType.NVarChar))
                .Parameters.Add(New SqlClient.SqlParameter("@Selection", SqlDbType.NVarChar))
                .Parameters.Add(New SqlClient.SqlParameter("@F0", SqlDbType.NVarChar))
                .Parameters("@F0").IsNullable = True
                .Parameters.Add(New SqlClient.SqlParameter("@F1", SqlDbType.NVarChar))
                .Parameters("@F1").IsNullable = True
                .Parameters.Add(New SqlClient.SqlParameter("@F2", SqlDbType.NVarChar))
                .Parameters("@F2").IsNullable = True
                .Parameters.Add(New SqlClient.SqlParameter("@F3", SqlDbType.NVarChar))
                .Parameters("@F3").IsNullable = True
                .Parameters.Add(New SqlClient.SqlParameter("@F4", SqlDbType.NVarChar))
                .Parameters("@F4").IsNullable = True
                .Parameters.Add(New SqlClient.SqlParameter("@F5", SqlDbType.NVarChar))
                .Parameters("@F5").IsNullable = True
                .Parameters.Add(New SqlClient.SqlParameter("@F6", SqlDbType.NVarChar))
                .Parameters("@F6").IsNullable = True
                .Parameters.Add(New SqlClient.SqlParameter("@F7", SqlDbType.NVarChar))
                .Parameters("@F7").IsNullable = True
                .Parameters.Add(New SqlClient.SqlParameter("@F8", SqlDbType.NVarChar))
                .Parameters("@F8").IsNullable = True
                .Parameters.Add(New SqlClient.SqlParameter("@F9", SqlDbType.NVarChar))
                .Parameters("@F9").IsNullable = True
                .Connection = m_objDB
            End With

            '* Describe the GetQueuedCallStatus procedure
            m_cmdGetQueuedCallStatus = New SqlClient.SqlCommand
            With m_cmdGetQueuedCallStatus
                .CommandType = CommandType.StoredProcedure
                .CommandText = "GetQueuedCallStatus"
                .Parameters.Add(New SqlClient.SqlParameter("@ReturnCode", SqlDbType.Int))
                .Parameters("@ReturnCode").Direction = ParameterDirection.ReturnValue
                .Parameters.Add(New SqlClient.SqlParameter("@CallGuid", SqlDbType.UniqueIdentifier))
                ' The current and the previous call status come back as integer outputs.
                ' GetQueuedCallStatus reads both, while GetCallStatus reuses this same command and
                ' reads only @OutStatus.
                .Parameters.Add(New SqlClient.SqlParameter("@OutStatus", SqlDbType.Int))
                .Parameters("@OutStatus").Direction = ParameterDirection.Output
                .Parameters.Add(New SqlClient.SqlParameter("@OutPriorStatus", SqlDbType.Int))
                .Parameters("@OutPriorStatus").Direction = ParameterDirection.Output
                .Connection = m_objDB
            End With

            '* Describe the GetCallActionDetails procedure
            m_cmdGetCallActionDetails = New SqlClient.SqlCommand
            With m_cmdGetCallActionDetails
                .CommandType = CommandType.StoredProcedure
                .CommandText = "GetCallActionDetails"
                ' This procedure has no return value or output parameters. GetQueuedCallStatus
                ' reads its result as a row, taking transfer type, transfer extension, agent ID
                ' and recording mode from the first four columns.
                .Parameters.Add(New SqlClient.SqlParameter("@CallGuid", SqlDbType.UniqueIdentifier))
                .Connection = m_objDB
            End With

            '* Describe the AgentsAvailable procedure
            m_cmdAgentsAvailable = New SqlClient.SqlCommand
            With m_cmdAgentsAvailable
                .CommandType = CommandType.StoredProcedure
                .CommandText = "AgentsAvailable"
                .Parameters.Add(New SqlClient.SqlParameter("@ReturnCode", SqlDbType.Int))
                .Parameters("@ReturnCode").Direction = ParameterDirection.ReturnValue
                .Parameters.Add(New SqlClient.SqlParameter("@TeamID", SqlDbType.NVarChar))
                .Parameters.Add(New SqlClient.SqlParameter("@OutAgentsAvailable", SqlDbType.Int))
                .Parameters("@OutAgentsAvailable").Direction = ParameterDirection.Output
                .Connection = m_objDB
            End With

            '* Describe the AgentsSignedIn procedure
            m_cmdAgentsSignedIn = New SqlClient.SqlCommand
            With m_cmdAgentsSignedIn
                .CommandType = CommandType.StoredProcedure
                .CommandText = "AgentsSignedIn"
                .Parameters.Add(New SqlClient.SqlParameter("@ReturnCode", SqlDbType.Int))
                .Parameters("@ReturnCode").Direction = ParameterDirection.ReturnValue
                .Parameters.Add(New SqlClient.SqlParameter("@TeamID", SqlDbType.NVarChar))
                .Parameters.Add(New SqlClient.SqlParameter("@OutAgentsSignedIn", SqlDbType.Int))
                .Parameters("@OutAgentsSignedIn").Direction = ParameterDirection.Output
                .Connection = m_objDB
            End With

            '* Describe the GetQueuePosition procedure
            m_cmdGetQueuePosition = New SqlClient.SqlCommand
            With m_cmdGetQueuePosition
                .CommandType = CommandType.StoredProcedure
                .CommandText = "GetQueuePosition"
                .Parameters.Add(New SqlClient.SqlParameter("@ReturnCode", SqlDbType.Int))
                .Parameters("@ReturnCode").Direction = ParameterDirection.ReturnValue
                .Parameters.Add(New SqlClient.SqlParameter("@CallGuid", SqlDbType.UniqueIdentifier))
                .Parameters.Add(New SqlClient.SqlParameter("@OutQueuePosition", SqlDbType.Int))
                .Parameters("@OutQueuePosition").Direction = ParameterDirection.Output
                .Connection = m_objDB
            End With

            '* Describe the GetLongestWaitSeconds procedure
            m_cmdGetLongestWaitSeconds = New SqlClient.SqlCommand
            With m_cmdGetLongestWaitSeconds
                .CommandType = CommandType.StoredProcedure
                .CommandText = "GetLongestWaitSeconds"
                .Parameters.Add(New SqlClient.SqlParameter("@ReturnCode", SqlDbType.Int))
                .Parameters("@ReturnCode").Direction = ParameterDirection.ReturnValue
                .Parameters.Add(New SqlClient.SqlParameter("@TeamID", SqlDbType.NVarChar))
                .Parameters.Add(New SqlClient.SqlParameter("@OutLongestWaitSeconds", SqlDbType.Int))
                .Parameters("@OutLongestWaitSeconds").Direction = ParameterDirection.Output
                .Connection = m_objDB
            End With

            '* Describe the GetAverageHoldSeconds procedure
            m_cmdGetAverageHoldSeconds = New SqlClient.SqlCommand
            With m_cmdGetAverageHoldSeconds
                .CommandType = CommandType.StoredProcedure
                .CommandText = "GetAverageHoldSeconds"
                .Parameters.Add(New SqlClient.SqlParameter("@ReturnCode", SqlDbType.Int))
                .Parameters("@ReturnCode").Direction = ParameterDirection.ReturnValue
                .Parameters.Add(New SqlClient.SqlParameter("@TeamID", SqlDbType.NVarChar))
                ' Both the average-hold and estimated-answer procedures take a date window, a call
                ' priority and a minimum call count. The wrappers default the last two to -1 and 0
                ' and pass them through without interpreting them.
                .Parameters.Add(New SqlClient.SqlParameter("@FromDateTime", SqlDbType.DateTime))
                .Parameters.Add(New SqlClient.SqlParameter("@ToDateTime", SqlDbType.DateTime))
                .Parameters.Add(New SqlClient.SqlParameter("@CallPriority", SqlDbType.Int))
                .Parameters.Add(New SqlClient.SqlParameter("@MinimumCallCount", SqlDbType.Int))
                .Parameters.Add(New SqlClient.SqlParameter("@OutAverageHoldSeconds", SqlDbType.Int))
                .Parameters("@OutAverageHoldSeconds").Direction = ParameterDirection.Output
                .Connection = m_objDB
            End With

            '* Describe the GetEstimatedTimeToAnswerSeconds procedure
            m_cmdGetEstimatedTimeToAnswerSeconds = New SqlClient.SqlCommand
            With m_cmdGetEstimatedTimeToAnswerSeconds
                .CommandType = CommandType.StoredProcedure
                .CommandText = "GetEstimatedTimeToAnswerSeconds"
                .Parameters.Add(New SqlClient.SqlParameter("@ReturnCode", SqlDbType.Int))
                .Parameters("@ReturnCode").Direction = ParameterDirection.ReturnValue
                .Parameters.Add(New SqlClient.SqlParameter("@CallGuid", SqlDbType.UniqueIdentifier))
                .Parameters.Add(New SqlClient.SqlParameter("@TeamID", SqlDbType.NVarChar))
                .Parameters.Add(New SqlClient.SqlParameter("@FromDateTime", SqlDbType.DateTime))
                .Parameters.Add(New SqlClient.SqlParameter("@ToDateTime", SqlDbType.DateTime))
                .Parameters.Add(New SqlClient.SqlParameter("@CallPriority", SqlDbType.Int))
                .Parameters.Add(New SqlClient.SqlParameter("@MinimumCallCount", SqlDbType.Int))
                .Parameters.Add(New SqlClient.SqlParameter("@OutEstimatedTimeToAnswerSeconds", SqlDbType.Int))
                .Parameters("@OutEstimatedTimeToAnswerSeconds").Direction = ParameterDirection.Output
                .Connection = m_objDB
            End With

            '* Describe the IsAgent procedure
            m_cmdIsAgent = New SqlClient.SqlCommand
            With m_cmdIsAgent
                .CommandType = CommandType.StoredProcedure
                .CommandText = "IsAgent"
                .Parameters.Add(New SqlClient.SqlParameter("@ReturnCode", SqlDbType.Int))
                .Parameters("@ReturnCode").Direction = ParameterDirection.ReturnValue
                .Parameters.Add(New SqlClient.SqlParameter("@AgentID", SqlDbType.NVarChar))
                .Parameters.Add(New SqlClient.SqlParameter("@OutIsAgent", SqlDbType.Int))
                .Parameters("@OutIsAgent").Direction = ParameterDirection.Output
                .Connection = m_objDB
            End With

            '* Describe the IsTeam procedure
            m_cmdIsTeam = New SqlClient.SqlCommand
            With m_cmdIsTeam
                .CommandType = CommandType.StoredProcedure
                .CommandText = "IsTeam"
                .Parameters.Add(New SqlClient.SqlParameter("@ReturnCode", SqlDbType.Int))
                .Parameters("@ReturnCode").Direction = ParameterDirection.ReturnValue
                .Parameters.Add(New SqlClient.SqlParameter("@TeamID", SqlDbType.NVarChar))
                .Parameters.Add(New SqlClient.SqlParameter("@OutIsTeam", SqlDbType.Int))
                .Parameters("@OutIsTeam").Direction = ParameterDirection.Output
                .Connection = m_objDB
            End With

            '* Describe the IsQueue procedure
            m_cmdIsQueue = New SqlClient.SqlCommand
            With m_cmdIsQueue
                .CommandType = CommandType.StoredProcedure
                .CommandText = "IsQueue"
                .Parameters.Add(New SqlClient.SqlParameter("@ReturnCode", SqlDbType.Int))
                .Parameters("@ReturnCode").Direction = ParameterDirection.ReturnValue
                .Parameters.Add(New SqlClient.SqlParameter("@QueueID", SqlDbType.NVarChar))
                .Parameters.Add(New SqlClient.SqlParameter("@OutIsQueue", SqlDbType.Int))
                .Parameters("@OutIsQueue").Direction = ParameterDirection.Output
                .Connection = m_objDB
            End With

            '* Describe the UpdateCallbackNumber procedure
            m_cmdUpdateCallbackNumber = New SqlClient.SqlCommand
            With m_cmdUpdateCallbackNumber
                .CommandType = CommandType.StoredProcedure
                .CommandText = "UpdateCallbackNumber"
                .Parameters.Add(New SqlClient.SqlParameter("@CallGuid", SqlDbType.UniqueIdentifier))
                .Parameters.Add(New SqlClient.SqlParameter("@NewCallbackNumber", SqlDbType.NVarChar))
                .Connection = m_objDB
            End With

            '* Describe the UpdateCallStatus procedure
            m_cmdUpdateCallStatus = New SqlClient.SqlCommand
            With m_cmdUpdateCallStatus
                .CommandType = CommandType.StoredProcedure
                .CommandText = "UpdateCallStatus"
                .Parameters.Add(New SqlClient.SqlParameter("@CallGuid", SqlDbType.UniqueIdentifier))
                .Parameters.Add(New SqlClient.SqlParameter("@NewCallStatus", SqlDbType.Int))
                .Connection = m_objDB
            End With

            '* Describe the ScriptHangup procedure
            m_cmdScriptHangup = New SqlClient.SqlCommand
            With m_cmdScriptHangup
                .CommandType = CommandType.StoredProcedure
                .CommandText = "ScriptHangup"
                .Parameters.Add(New SqlClient.SqlParameter("@CallGuid", SqlDbType.UniqueIdentifier))
                .Connection = m_objDB
            End With

            '* Describe the ScriptDisconnect procedure
            m_cmdScriptDisconnect = New SqlClient.SqlCommand
            With m_cmdScriptDisconnect
                .CommandType = CommandType.StoredProcedure
                .CommandText = "ScriptDisconnect"
                .Parameters.Add(New SqlClient.SqlParameter("@CallGuid", SqlDbType.UniqueIdentifier))
                .Parameters.Add(New SqlClient.SqlParameter("@EndStatus", SqlDbType.Int))
                .Parameters.Add(New SqlClient.SqlParameter("@CustomStatus", SqlDbType.Int))
                .Connection = m_objDB
            End With

            '* Describe the ScriptOverflow procedure
            m_cmdScriptOverflow = New SqlClient.SqlCommand
            With m_cmdScriptOverflow
                .CommandType = CommandType.StoredProcedure
                .CommandText = "ScriptOverflow"
                .Parameters.Add(New SqlClient.SqlParameter("@ReturnCode", SqlDbType.Int))
                .Parameters("@ReturnCode").Direction = ParameterDirection.ReturnValue
                .Parameters.Add(New SqlClient.SqlParameter("@CallGuid", SqlDbType.UniqueIdentifier))
                .Parameters.Add(New SqlClient.SqlParameter("@TeamID", SqlDbType.NVarChar))
                .Parameters.Add(New SqlClient.SqlParameter("@CallPriority", SqlDbType.Int))
                ' Overflow and redirect each return the ID and GUID of a new call row through
                ' these outputs. The wrappers copy those values into the caller's ByRef arguments.
                .Parameters.Add(New SqlClient.SqlParameter("@OutNewCallID", SqlDbType.Int)).Direction = ParameterDirection.Output
                .Parameters.Add(New SqlClient.SqlParameter("@OutNewCallGuid", SqlDbType.UniqueIdentifier)).Direction = ParameterDirection.Output
                .Connection = m_objDB
            End With

            '* Describe the ScriptTransferComplete procedure
            m_cmdScriptTransferComplete = New SqlClient.SqlCommand
            With m_cmdScriptTransferComplete
                .CommandType = CommandType.StoredProcedure
                .CommandText = "ScriptTransferComplete"
                .Parameters.Add(New SqlClient.SqlParameter("@ReturnCode", SqlDbType.Int))
                .Parameters("@ReturnCode").Direction = ParameterDirection.ReturnValue
                .Parameters.Add(New SqlClient.SqlParameter("@CallGuid", SqlDbType.UniqueIdentifier))
                .Connection = m_objDB
            End With

            '* Describe the ScriptTransferAbort procedure
            m_cmdScriptTransferAbort = New SqlClient.SqlCommand
            With m_cmdScriptTransferAbort
                .CommandType = CommandType.StoredProcedure
                .CommandText = "ScriptTransferAbort"
                .Parameters.Add(New SqlClient.SqlParameter("@ReturnCode", SqlDbType.Int))
                .Parameters("@ReturnCode").Direction = ParameterDirection.ReturnValue
                .Parameters.Add(New SqlClient.SqlParameter("@CallGuid", SqlDbType.UniqueIdentifier))
                ' @ForceAgent is an Int rather than a bit. ScriptTransferAbort maps its Boolean
                ' argument to 1 or 0 before sending it.
                .Parameters.Add(New SqlClient.SqlParameter("@ForceAgent", SqlDbType.Int))
                .Connection = m_objDB
            End With

            '* Describe the ScriptMessageAbort procedure
            m_cmdScriptMessageAbort = New SqlClient.SqlCommand
            With m_cmdScriptMessageAbort
                .CommandType = CommandType.StoredProcedure
                .CommandText = "ScriptMessageAbort"
                .Parameters.Add(New SqlClient.SqlParameter("@ReturnCode", SqlDbType.Int))
                .Parameters("@ReturnCode").Direction = ParameterDirection.ReturnValue
                .Parameters.Add(New SqlClient.SqlParameter("@CallGuid", SqlDbType.UniqueIdentifier))
                .Connection = m_objDB
            End With

            '* Describe the ScriptRedirectAbort procedure
            m_cmdScriptRedirectAbort = New SqlClient.SqlCommand
            With m_cmdScriptRedirectAbort
                .CommandType = CommandType.StoredProcedure
                .CommandText = "ScriptRedirectAbort"
                .Parameters.Add(New SqlClient.SqlParameter("@ReturnCode", SqlDbType.Int))
                .Parameters("@ReturnCode").Direction = ParameterDirection.ReturnValue
                .Parameters.Add(New SqlClient.SqlParameter("@CallGuid", SqlDbType.UniqueIdentifier))
                .Connection = m_objDB
            End With

            '* Describe the ScriptRedirectToTeam procedure
            m_cmdScriptRedirectToTeam = New SqlClient.SqlCommand
            With m_cmdScriptRedirectToTeam
                .CommandType = CommandType.StoredProcedure
                .CommandText = "ScriptRedirectToTeam"
                .Parameters.Add(New SqlClient.SqlParameter("@ReturnCode", SqlDbType.Int))
                .Parameters("@ReturnCode").Direction = ParameterDirection.ReturnValue
                .Parameters.Add(New SqlClient.SqlParameter("@CallGuid", SqlDbType.UniqueIdentifier))
                .Parameters.Add(New SqlClient.SqlParameter("@TeamGuid", SqlDbType.UniqueIdentifier))
                .Parameters.Add(New SqlClient.SqlParameter("@OutNewCallID", SqlDbType.Int)).Direction = ParameterDirection.Output
                .Parameters.Add(New SqlClient.SqlParameter("@OutNewCallGuid", SqlDbType.UniqueIdentifier)).Direction = ParameterDirection.Output
                .Connection = m_objDB
            End With

            '* Describe the ScriptQueueCall procedure
            m_cmdScriptQueueCall = New SqlClient.SqlCommand
            With m_cmdScriptQueueCall
                .CommandType = CommandType.StoredProcedure
                .CommandText = "ScriptQueueCall"
                .Parameters.Add(New SqlClient.SqlParameter("@ReturnCode", SqlDbType.Int))
                .Parameters("@ReturnCode").Direction = ParameterDirection.ReturnValue
                .Parameters.Add(New SqlClient.SqlParameter("@CallGuid", SqlDbType.UniqueIdentifier))
                .Connection = m_objDB
            End With

            '* Describe the ScriptSignalTimeout procedure
            m_cmdScriptSignalTimeout = New SqlClient.SqlCommand
            With m_cmdScriptSignalTimeout
                .CommandType = CommandType.StoredProcedure
                .CommandText = "ScriptSignalTimeout"
                .Parameters.Add(New SqlClient.SqlParameter("@ReturnCode", SqlDbType.Int))
                .Parameters("@ReturnCode").Direction = ParameterDirection.ReturnValue
                .Parameters.Add(New SqlClient.SqlParameter("@CallGuid", SqlDbType.UniqueIdentifier))
                .Connection = m_objDB
            End With

            '* Describe the ScriptRequestCallback procedure
            m_cmdScriptRequestCallback = New SqlClient.SqlCommand
            With m_cmdScriptRequestCallback
                .CommandType = CommandType.StoredProcedure
                .CommandText = "ScriptRequestCallback"
                .Parameters.Add(New SqlClient.SqlParameter("@ReturnCode", SqlDbType.Int))
                .Parameters("@ReturnCode").Direction = ParameterDirection.ReturnValue
                .Parameters.Add(New SqlClient.SqlParameter("@CallGuid", SqlDbType.UniqueIdentifier))
                ' The callback time is nullable. ScriptRequestCallback sends DBNull when the
                ' caller passes an unset Date.
                .Parameters.Add(New SqlClient.SqlParameter("@CallbackDateTime", SqlDbType.DateTime)).IsNullable = True
                .Parameters.Add(New SqlClient.SqlParameter("@OutCallbackID", SqlDbType.Int)).Direction = ParameterDirection.Output
                .Parameters.Add(New SqlClient.SqlParameter("@OutCallbackGUID", SqlDbType.UniqueIdentifier)).Direction = ParameterDirection.Output
                .Connection = m_objDB
            End With

            '* Describe the GetAgentStatus procedure
            m_cmdGetAgentStatus = New SqlClient.SqlCommand
            With m_cmdGetAgentStatus
                .CommandType = CommandType.StoredProcedure
                .CommandText = "GetAgentStatus"
                .Parameters.Add(New SqlClient.SqlParameter("@ReturnCode", SqlDbType.Int)).Direction = ParameterDirection.ReturnValue
                .Parameters.Add(New SqlClient.SqlParameter("@AgentID", SqlDbType.NVarChar))
                .Parameters.Add(New SqlClient.SqlParameter("@OutAgentStatus", SqlDbType.Int)).Direction = ParameterDirection.Output
                .Connection = m_objDB
            End With

            '* Describe the GetAgentSettings procedure
            m_cmdGetAgentSettings = New SqlClient.SqlCommand
            With m_cmdGetAgentSettings
                .CommandType = CommandType.StoredProcedure
                .CommandText = "GetAgentSettings"
                .Parameters.Add(New SqlClient.SqlParameter("@AgentID", SqlDbType.NVarChar))
                .Connection = m_objDB
            End With

            '* Describe the GetTeamSettings procedure
            m_cmdGetTeamSettings = New SqlClient.SqlCommand
            With m_cmdGetTeamSettings
                .CommandType = CommandType.StoredProcedure
                .CommandText = "GetTeamSettings"
                .Parameters.Add(New SqlClient.SqlParameter("@TeamID", SqlDbType.NVarChar))
                .Connection = m_objDB
            End With

            '* Describe the GetQueueSettings procedure
            m_cmdGetQueueSettings = New SqlClient.SqlCommand
            With m_cmdGetQueueSettings
                .CommandType = CommandType.StoredProcedure
                .CommandText = "GetQueueSettings"
                .Parameters.Add(New SqlClient.SqlParameter("@QueueID", SqlDbType.NVarChar))
                ' Queue settings and action lists both take a depth argument. GetQueueInfo and
                ' GetActionList always pass the class constant ACTION_LIST_DEPTH, which is 5.
                .Parameters.Add(New SqlClient.SqlParameter("@ActionListDepth", SqlDbType.Int))
                .Connection = m_objDB
            End With

            '* Describe the GetActionList procedure
            m_cmdGetActionList = New SqlClient.SqlCommand
            With m_cmdGetActionList
                .CommandType = CommandType.StoredProcedure
                .CommandText = "GetActionList"
                .Parameters.Add(New SqlClient.SqlParameter("@ActionListGuid", SqlDbType.UniqueIdentifier))
                .Parameters.Add(New SqlClient.SqlParameter("@ActionListDepth", SqlDbType.Int))
                .Connection = m_objDB
            End With

            '* Describe the LogQueueEvent procedure
            m_cmdLogQueueEvent = New SqlClient.SqlCommand
            With m_cmdLogQueueEvent
                .CommandType = CommandType.StoredProcedure
                .CommandText = "LogQueueEvent"
                .Parameters.Add(New SqlClient.SqlParameter("@ReturnCode", SqlDbType.Int)).Direction = ParameterDirection.ReturnValue
                .Parameters.Add(New SqlClient.SqlParameter("@CallGuid", SqlDbType.UniqueIdentifier))
                .Parameters.Add(New SqlClient.SqlParameter("@ActionType", SqlDbType.Int))
                .Parameters.Add(New SqlClient.SqlParameter("@InputType", SqlDbType.Int))
                .Parameters.Add(New SqlClient.SqlParameter("@CallStatus", SqlDbType.Int))
                .Parameters.Add(New SqlClient.SqlParameter("@CallEndStatus", SqlDbType.Int))
                .Parameters.Add(New SqlClient.SqlParameter("@ActionData", SqlDbType.NVarChar))
                .Parameters.Add(New SqlClient.SqlParameter("@ActionItemGuid", SqlDbType.UniqueIdentifier))
                ' LogQueueEvent receives the GUID of the event row it creates through @OutRowGuid.
                ' UpdateQueueEvent addresses an event row by a @RowGuid of the same type.
                .Parameters.Add(New SqlClient.SqlParameter("@OutRowGuid", SqlDbType.UniqueIdentifier)).Direction = ParameterDirection.Output
                .Connection = m_objDB
            End With

            '* Describe the UpdateQueueEvent procedure
            m_cmdUpdateQueueEvent = New SqlClient.SqlCommand
            With m_cmdUpdateQueueEvent
                .CommandType = CommandType.StoredProcedure
                .CommandText = "UpdateQueueEvent"
                .Parameters.Add(New SqlClient.SqlParameter("@ReturnCode", SqlDbType.Int)).Direction = ParameterDirection.ReturnValue
                .Parameters.Add(New SqlClient.SqlParameter("@CallGuid", SqlDbType.UniqueIdentifier))
                .Parameters.Add(New SqlClient.SqlParameter("@RowGuid", SqlDbType.UniqueIdentifier))
                .Parameters.Add(New SqlClient.SqlParameter("@ActionData", SqlDbType.NVarChar))
                .Connection = m_objDB
            End With

            '* Describe the AddCallNote procedure
            m_cmdAddCallNote = New SqlClient.SqlCommand
            With m_cmdAddCallNote
                .CommandType = CommandType.StoredProcedure
                .CommandText = "AddCallNote"
                .Parameters.Add(New SqlClient.SqlParameter("@CallGuid", SqlDbType.UniqueIdentifier))
                .Parameters.Add(New SqlClient.SqlParameter("@OwnerGuid", SqlDbType.UniqueIdentifier))
                .Parameters.Add(New SqlClient.SqlParameter("@NoteGuid", SqlDbType.UniqueIdentifier))
                .Parameters.Add(New SqlClient.SqlParameter("@Created", SqlDbType.DateTime))
                .Parameters.Add(New SqlClient.SqlParameter("@OwnerName", SqlDbType.NVarChar))
                .Parameters.Add(New SqlClient.SqlParameter("@NoteText", SqlDbType.NVarChar))
                .Connection = m_objDB
            End With

            '* Describe the TeamCallsWaiting procedure
            m_cmdTeamCallsWaiting = New SqlClient.SqlCommand
            With m_cmdTeamCallsWaiting
                .CommandType = CommandType.StoredProcedure
                .CommandText = "TeamCallsWaiting"
                .Parameters.Add(New SqlClient.SqlParameter("@ReturnCode", SqlDbType.Int))
                .Parameters("@ReturnCode").Direction = ParameterDirection.ReturnValue
                .Parameters.Add(New SqlClient.SqlParameter("@TeamID", SqlDbType.NVarChar))
                .Parameters.Add(New SqlClient.SqlParameter("@OutTeamCallsWaiting", SqlDbType.Int))
                .Parameters("@OutTeamCallsWaiting").Direction = ParameterDirection.Output
                .Connection = m_objDB
            End With

            '* Describe the GetCallRecordingStatus procedure
            m_cmdGetCallRecStatus = New SqlClient.SqlCommand
            With m_cmdGetCallRecStatus
                .CommandType = CommandType.StoredProcedure
                .CommandText = "GetCallRecordingStatus"
                .Parameters.Add(New SqlClient.SqlParameter("@ReturnCode", SqlDbType.Int))
                .Parameters("@ReturnCode").Direction = ParameterDirection.ReturnValue
                .Parameters.Add(New SqlClient.SqlParameter("@CallGuid", SqlDbType.UniqueIdentifier))
                .Parameters.Add(New SqlClient.SqlParameter("@OutRecStatus", SqlDbType.Int))
                .Parameters("@OutRecStatus").Direction = ParameterDirection.Output
                .Connection = m_objDB
            End With

            '* Describe the UpdateCallRecordingStatus procedure
            m_cmdUpdateCallRecStatus = New SqlClient.SqlCommand
            With m_cmdUpdateCallRecStatus
                .CommandType = CommandType.StoredProcedure
                .CommandText = "UpdateCallRecordingStatus"
                .Parameters.Add(New SqlClient.SqlParameter("@ReturnCode", SqlDbType.Int))
                .Parameters("@ReturnCode").Direction = ParameterDirection.ReturnValue
                .Parameters.Add(New SqlClient.SqlParameter("@CallGuid", SqlDbType.UniqueIdentifier))
                .Parameters.Add(New SqlClient.SqlParameter("@NewRecStatus", SqlDbType.Int))
                ' The recording list is sent as NVarChar text holding an XmlElement's OuterXml.
                ' UpdateCallRecordingStatus sends an empty string when there is no list.
                .Parameters.Add(New SqlClient.SqlParameter("@ObjectRecordingList", SqlDbType.NVarChar))
                .Connection = m_objDB
            End With

            '* Describe the AppendCallRecordingSegment procedure
            m_cmdAppendCallRecSegment = New SqlClient.SqlCommand
            With m_cmdAppendCallRecSegment
                .CommandType = CommandType.StoredProcedure
                .CommandText = "AppendCallRecordingSegment"
                .Parameters.Add(New SqlClient.SqlParameter("@ReturnCode", SqlDbType.Int))
                .Parameters("@ReturnCode").Direction = ParameterDirection.ReturnValue
                .Parameters.Add(New SqlClient.SqlParameter("@CallGuid", SqlDbType.UniqueIdentifier))
                .Parameters.Add(New SqlClient.SqlParameter("@ObjectRecordingList", SqlDbType.NVarChar))
                .Connection = m_objDB
            End With

            '* Describe the SetCallRecordingDeleted procedure
            m_cmdSetCallRecordingDeleted = New SqlClient.SqlCommand
            With m_cmdSetCallRecordingDeleted
                .CommandType = CommandType.StoredProcedure
                ' The field and the wrapper method are named SetCallRecordingDeleted, but the
                ' procedure this command runs is MarkCallRecordingForDeletion.
                .CommandText = "MarkCallRecordingForDeletion"
                .Parameters.Add(New SqlClient.SqlParameter("@ReturnCode", SqlDbType.Int))
                .Parameters("@ReturnCode").Direction = ParameterDirection.ReturnValue
                .Parameters.Add(New SqlClient.SqlParameter("@CallGuid", SqlDbType.UniqueIdentifier))
                .Connection = m_objDB
            End With

            '* Describe the GetCallRecordingSessionStatus procedure
            m_cmdGetCallRecSessionStatus = New SqlClient.SqlCommand
            With m_cmdGetCallRecSessionStatus
                .CommandType = CommandType.StoredProcedure
                .CommandText = "GetCallRecordingSessionStatus"
                .Parameters.Add(New SqlClient.SqlParameter("@ReturnCode", SqlDbType.Int))
                .Parameters("@ReturnCode").Direction = ParameterDirection.ReturnValue
                .Parameters.Add(New SqlClient.SqlParameter("@CallGuid", SqlDbType.UniqueIdentifier))
                .Parameters.Add(New SqlClient.SqlParameter("@OutSessionStatus", SqlDbType.Int))
                .Parameters("@OutSessionStatus").Direction = ParameterDirection.Output
                .Connection = m_objDB
            End With

            '* Describe the UpdateCallRecordingSessionStatus procedure
            m_cmdUpdateCallRecSessionStatus = New SqlClient.SqlCommand
            With m_cmdUpdateCallRecSessionStatus
                .CommandType = CommandType.StoredProcedure
                .CommandText = "UpdateCallRecordingSessionStatus"
                .Parameters.Add(New SqlClient.SqlParameter("@ReturnCode", SqlDbType.Int))
                .Parameters("@ReturnCode").Direction = ParameterDirection.ReturnValue
                .Parameters.Add(New SqlClient.SqlParameter("@CallGuid", SqlDbType.UniqueIdentifier))
                .Parameters.Add(New SqlClient.SqlParameter("@NewSessionStatus", SqlDbType.Int))
                .Connection = m_objDB
            End With

            '* Describe the GetSettings procedure
            m_cmdGetSettings = New SqlClient.SqlCommand
            With m_cmdGetSettings
                .CommandType = CommandType.StoredProcedure
                ' System settings take no parameters. GetSystemSettings reads them as a single
                ' row, with the column order fixed by that method.
                .CommandText = "GetSystemSettings"
                .Connection = m_objDB
            End With

        Catch ex As Exception
            ' The error is traced with the method name and rethrown with a bare Throw. That keeps
            ' the original exception and stack trace for the caller. Every data method below
            ' follows the same pattern.
            prvWriteTraceMessage("TeamQScriptData.OpenDataConnection() ERROR: " & ex.Message)
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Close data connection
    ''' </summary>
    ''' <remarks></remarks>
    Friend Sub CloseDataConnection()
        ' Closes the connection only when it is open, then drops the reference. Calling this
        ' twice, or before OpenDataConnection, therefore does nothing. The command objects still
        ' point at the closed connection, so running them fails until OpenDataConnection rebuilds
        ' them against a new one.
        Try
            '* Close the open connection (if any)
            If Not m_objDB Is Nothing Then
                If m_objDB.State = ConnectionState.Open Then m_objDB.Close()
                m_objDB = Nothing
            End If
        Catch ex As Exception
            prvWriteTraceMessage("TeamQScriptData.CloseDataConnection() ERROR: " & ex.Message)
            Throw
        End Try
    End Sub

#End Region
#Region "Settings"
    ''' <summary>
    ''' Retrieve server settings from the database
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Friend Function GetSystemSettings() As TeamQSystemSettings
        ' Reads the first row from the settings procedure into a new TeamQSystemSettings, taking
        ' the columns in a fixed positional order. If the procedure returns no row, no object is
        ' created and Nothing is returned. A NULL column leaves the matching property at whatever
        ' value TeamQSystemSettings starts with.
        Dim oSettings As TeamQSystemSettings = Nothing

        Try
            prvWriteTraceMessage("TeamQScriptData.GetSettings()")

            '* Open the settings table
            Using rs As SqlClient.SqlDataReader = m_cmdGetSettings.ExecuteReader(CommandBehavior.SingleRow)
                Try
                    With rs
                        '* Read the returned fields from the first row
                        If .Read Then
                            '* Create a new settings object and fetch values
                            oSettings = New TeamQSystemSettings
                            ' The flag columns 0, 1, 2, 4, 5 and 6 are integers, and only exactly
                            ' 1 counts as True. A stored 1 sets TraceEnabled to True, while 0, 2
                            ' or -1 all set it to False. The team flags in GetTeamInfo use a
                            ' different rule.
                            If Not .IsDBNull(0) Then oSettings.TraceEnabled = .GetInt32(0) = 1
                            If Not .IsDBNull(1) Then oSettings.AgentLogEnabled = .GetInt32(1) = 1
                            If Not .IsDBNull(2) Then oSettings.QueueLogEnabled = .GetInt32(2) = 1
                            ' Columns 3 and 7 are copied as raw integers with no range check. A
                            ' stored 0 or a negative value reaches the settings object unchanged.
                            If Not .IsDBNull(3) Then oSettings.CallbackMonitorInterval = .GetInt32(3)
                            If Not .IsDBNull(4) Then oSettings.ClickToCallEnabled = .GetInt32(4) = 1
                            If Not .IsDBNull(5) Then oSettings.CallJoinEnabled = .GetInt32(5) = 1
                            If Not .IsDBNull(6) Then oSettings.CallRecordingEnabled = .GetInt32(6) = 1
                            If Not .IsDBNull(7) Then oSettings.MaxCallRecSegmentLength = .GetInt32(7)
                        End If
                    End With
                Finally
                    rs.Close()
                End Try
            End Using
        Catch ex As Exception
            prvWriteTraceMessage("TeamQScriptData.GetSettings() ERROR: " & ex.Message)
            Throw
        End Try

        ' When no row came back, oSettings is still Nothing here, so callers must handle a missing
        ' settings record themselves.
        Return oSettings
    End Function
#End Region

#Region "InsertCallRecord()"

    ''' <summary>
    ''' Insert the call into the database and return a row ID to the caller
    ''' </summary>
    ''' <returns>CallID to uniquely identify the call in the database</returns>
    ''' <remarks></remarks>
    Friend Function InsertCallRecord(QueueID As String,
                                     TeamID As String,
                                     CallType As TeamQCallType,
                                     Priority As Integer, LineNumber As Integer,
                                     ANI As TeamQGridValue,
                                     DNIS As TeamQGridValue,
                                     CallbackNumber As TeamQGridValue,
                                     Identification As TeamQGridValue,
                                     Selection As TeamQGridValue,
                                     UserDefinedFields As TeamQUserDefinedFields,
                                     ByRef OutCallGUID As Guid) As Integer
        ' The result starts at -1 and OutCallGUID starts at Guid.Empty. Both are replaced only
        ' when the procedure returns 0, so a caller can detect a refused insert from the -1
        ' without an exception.
        Dim iCallID As Integer = -1
        OutCallGUID = Nothing
        Try
            ' A missing field set is replaced locally by a new TeamQUserDefinedFields. The loop
            ' below can then call Item on it without a null check on the collection itself.
            If UserDefinedFields Is Nothing Then UserDefinedFields = New TeamQUserDefinedFields

            '* Set parameter values and run the query
            With m_cmdInsertCallRecord
                ' A Nothing queue ID is stored as SQL NULL, which is why the parameter was marked
                ' nullable. TeamID gets no such substitution and is passed as given.
                If QueueID Is Nothing Then
                    .Parameters("@QueueID").Value = DBNull.Value
                Else
                    .Parameters("@QueueID").Value = QueueID
                End If
                .Parameters("@TeamID").Value = TeamID
                .Parameters("@CallType").Value = CallType
                .Parameters("@Priority").Value = Priority
                .Parameters("@LineNumber").Value = LineNumber
                ' Each grid value is stored as the XML text that ToXml(False) produces. A Nothing
                ' value becomes SQL NULL rather than empty XML.
                If ANI Is Nothing Then
                    .Parameters("@ANI").Value = DBNull.Value
                Else
                    .Parameters("@ANI").Value = ANI.ToXml(False)
                End If
                If DNIS Is Nothing Then
                    .Parameters("@DNIS").Value = DBNull.Value
                Else
                    .Parameters("@DNIS").Value = DNIS.ToXml(False)
                End If
                If CallbackNumber Is Nothing Then
                    .Parameters("@CallbackNumber").Value = DBNull.Value
                Else
                    .Parameters("@CallbackNumber").Value = CallbackNumber.ToXml(False)
                End If
                If Identification Is Nothing Then
                    .Parameters("@Identification").Value = DBNull.Value
                Else
                    .Parameters("@Identification").Value = Identification.ToXml(False)
                End If
                If Selection Is Nothing Then
                    .Parameters("@Selection").Value = DBNull.Value
                Else
                    .Parameters("@Selection").Value = Selection.ToXml(False)
                End If
                '* The 10 User-defined fields
                For i As Integer = 0 To 9
                    ' The loop fills @F0 to @F9 from items 0 to 9; for example, i = 3 sets @F3
                    ' from Item(3). A missing item is written as an empty string, not NULL, unlike
                    ' the grid values above.
                    If UserDefinedFields.Item(i) Is Nothing Then
                        .Parameters("@F" & i.ToString).Value = ""
                    Else
                        .Parameters("@F" & i.ToString).Value = UserDefinedFields.Item(i).ToXml(False)
                    End If
                Next
            End With
            ' Running the command fills the return value and both output parameters. They are only
            ' meaningful after this call returns.
            m_cmdInsertCallRecord.ExecuteNonQuery()

            '* Gather output flags
            If m_cmdInsertCallRecord.Parameters("@ReturnCode").Value = 0 Then '* Success
                ' The new ID is converted to Integer and the GUID is copied from the output
                ' parameter. With any nonzero return code, the -1 and Guid.Empty defaults stay in
                ' place.
                iCallID = CType(m_cmdInsertCallRecord.Parameters("@OutCallID").Value, Integer)
                OutCallGUID = m_cmdInsertCallRecord.Parameters("@OutCallGUID").Value
            End If
        Catch ex As Exception
            prvWriteTraceMessage("TeamQScriptData.InsertCallRecord() ERROR: " & ex.Message)
            Throw
        End Try
        Return iCallID
    End Function

#End Region
#Region "UpdateCallRecord()"

    ''' <summary>
    ''' Writes changes to Call Record in the database
    ''' </summary>
    ''' <remarks></remarks>
    Friend Sub UpdateCallRecord(CallGuid As Guid,
                                QueueID As String,
                                TeamID As String,
                                CallType As Integer,
                                Priority As Integer,
                                ANI As TeamQGridValue,
                                DNIS As TeamQGridValue,
                                CallbackNumber As TeamQGridValue,
                                Identification As TeamQGridValue,
                                Selection As TeamQGridValue,
                                UserDefinedFields As TeamQUserDefinedFields)
        Try
            ' The same substitution as in InsertCallRecord, so the loop below can index the field
            ' set even when the caller passed Nothing.
            If UserDefinedFields Is Nothing Then UserDefinedFields = New TeamQUserDefinedFields

            '* Set parameter values and run the query
            With m_cmdUpdateCallRecord
                ' The row to change is found by CallGuid. Every other column value is sent on
                ' every call, so a caller changing one field still passes all the others.
                .Parameters("@CallGuid").Value = CallGuid
                If QueueID Is Nothing Then
                    .Parameters("@QueueID").Value = DBNull.Value
                Else
                    .Parameters("@QueueID").Value = QueueID
                End If
                .Parameters("@TeamID").Value = TeamID
                .Parameters("@CallType").Value = CallType
                .Parameters("@Priority").Value = Priority
                If ANI Is Nothing Then
                    .Parameters("@ANI").Value = DBNull.Value
                Else
                    .Parameters("@ANI").Value = ANI.ToXml(False)
                End If
                If DNIS Is Nothing Then
                    .Parameters("@DNIS").Value = DBNull.Value
                Else
                    .Parameters("@DNIS").Value = DNIS.ToXml(False)
                End If
                If CallbackNumber Is Nothing Then
                    .Parameters("@CallbackNumber").Value = DBNull.Value
                Else
                    .Parameters("@CallbackNumber").Value = CallbackNumber.ToXml(False)
                End If
                If Identification Is Nothing Then
                    .Parameters("@Identification").Value = DBNull.Value
                Else
                    .Parameters("@Identification").Value = Identification.ToXml(False)
                End If
                If Selection Is Nothing Then
                    .Parameters("@Selection").Value = DBNull.Value
                Else
                    .Parameters("@Selection").Value = Selection.ToXml(False)
                End If
                '* The 10 User-defined fields
                For i As Integer = 0 To 9
                    If UserDefinedFields.Item(i) Is Nothing Then
                        .Parameters("@F" & i.ToString).Value = ""
                    Else
                        .Parameters("@F" & i.ToString).Value = UserDefinedFields.Item(i).ToXml(False)
                    End If
                Next
            End With
            ' No output or return value is read after execution. Only an exception tells the
            ' caller that the update did not go through.
            m_cmdUpdateCallRecord.ExecuteNonQuery()

        Catch ex As Exception
            prvWriteTraceMessage("TeamQScriptData.UpdateCallRecord() ERROR: " & ex.Message)
            Throw
        End Try
    End Sub
#End Region

#Region "GetQueuedCallStatus()"

    ''' <summary>
    ''' Fetches the status of a call in a queue
    ''' </summary>
    ''' <param name="CallGuid">GUID of the call</param>
    ''' <returns>TeamQCallStatus Enum</returns>
    ''' <remarks></remarks>
    Friend Function GetQueuedCallStatus(CallGuid As Guid,
                                        ByRef PriorCallStatus As TeamQCallStatus,
                                        ByRef TransferType As TeamQTransferTypes,
                                        ByRef TransferExtension As String,
                                        ByRef AgentID As String,
                                        ByRef CallRecordingMode As TeamQCallRecordingModes) As TeamQCallStatus
        '* Set default called arguments
        Dim iCallStatus As TeamQCallStatus = TeamQCallStatus.Waiting
        ' Reads the call's current and prior status from the queued-call procedure. For
        ' AgentReady, Route, Message and OnHold only, it then fetches transfer type, extension,
        ' agent ID and recording mode from the action-details procedure. For any other status it
        ' sets those four ByRef arguments to Blind, empty strings and None. The Waiting default is
        ' always overwritten by the first query unless that query throws.
        Try
            '* Set parameter values and run the query
            With m_cmdGetQueuedCallStatus
                .Parameters("@CallGuid").Value = CallGuid
                .Parameters("@OutStatus").Direction = ParameterDirection.Output
                .ExecuteNonQuery()
                ' Both integer outputs are cast straight to TeamQCallStatus. A NULL output cannot
                ' be converted, so it raises an exception that ends up in the Catch.
                iCallStatus = CType(.Parameters("@OutStatus").Value, TeamQCallStatus)
                PriorCallStatus = CType(.Parameters("@OutPriorStatus").Value, TeamQCallStatus)
            End With

            '* Get transfer type, extension, ID, recording mode
            Select Case iCallStatus
                ' Only these four statuses carry transfer details. A Route status triggers the
                ' second query, while Waiting falls to Case Else and gets the Blind, empty and
                ' None defaults.
                Case TeamQCallStatus.AgentReady, TeamQCallStatus.Route, _
                    TeamQCallStatus.Message, TeamQCallStatus.OnHold
                    ' The details query reuses the same call GUID and is read as a single row. If
                    ' that row is missing, the four ByRef arguments keep whatever values the
                    ' caller passed in.
                    m_cmdGetCallActionDetails.Parameters("@CallGuid").Value = CallGuid
                    Using rs As SqlClient.SqlDataReader = m_cmdGetCallActionDetails.ExecuteReader(CommandBehavior.SingleRow)
                        With rs
                            '* Read the returned fields from the first row
                            If .Read Then
                                ' Each NULL column falls back to the same value Case Else uses:
                                ' Blind transfer, an empty extension, an empty agent ID and no
                                ' recording.
                                If Not .IsDBNull(0) Then
                                    TransferType = CType(.GetInt32(0), TeamQTransferTypes)
                                Else
                                    TransferType = TeamQTransferTypes.Blind
                                End If
                                If Not .IsDBNull(1) Then
                                    TransferExtension = .GetString(1)
                                Else
                                    TransferExtension = ""
                                End If
                                If Not .IsDBNull(2) Then
                                    AgentID = .GetString(2)
                                Else
                                    AgentID = ""
                                End If
                                If Not .IsDBNull(3) Then
                                    CallRecordingMode = CType(.GetInt32(3), TeamQCallRecordingModes)
                                Else
                                    CallRecordingMode = TeamQCallRecordingModes.None
                                End If
                            End If
                            .Close()
                        End With
                    End Using
                ' Statuses without transfer details still overwrite all four ByRef arguments. A
                ' caller therefore never sees leftover values from an earlier call for those
                ' statuses.
                Case Else
                    TransferType = TeamQTransferTypes.Blind
                    TransferExtension = ""
                    AgentID = ""
                    CallRecordingMode = TeamQCallRecordingModes.None
            End Select

        Catch ex As Exception
            prvWriteTraceMessage("TeamQScriptData.GetQueuedCallStatus() ERROR: " & ex.Message)
            Throw
        End Try
        Return iCallStatus
    End Function

#End Region

#Region "AgentsAvailable()"
    ''' <summary>
    ''' Returns a count of agents logged in to the specified queue
    ''' who are not currently engaged in a call with that queue.
    ''' </summary>
    ''' <param name="TeamID">Specifies a team to check</param>
    ''' <returns>Number of available agents belonging to queues 
    ''' served by the specified team</returns>
    ''' <remarks></remarks>
    Friend Function AgentsAvailable(TeamID As String) As Integer
        '* Set default called arguments
        Dim intAgentsAvailable As Integer = 0
        ' Returns the team's available-agent count from the output parameter. When the procedure
        ' leaves the output NULL, the result stays 0, so a NULL result and a real zero look the
        ' same to the caller.
        Try
            prvWriteTraceMessage("TeamQScriptData.AgentsAvailable() TeamID='" & TeamID & "'")
            '* Set parameter values and run the query
            With m_cmdAgentsAvailable
                .Parameters("@TeamID").Value = TeamID
                .Parameters("@OutAgentsAvailable").Direction = ParameterDirection.Output
                .ExecuteNonQuery()
                '* Retrieve the count
                If Not IsDBNull(.Parameters("@OutAgentsAvailable").Value) Then
                    ' The count is taken as is, with no lower or upper bound applied.
                    intAgentsAvailable = CType(.Parameters("@OutAgentsAvailable").Value, Integer)
                End If
            End With

        Catch ex As Exception
            prvWriteTraceMessage("TeamQScriptData.AgentsAvailable() ERROR: " & ex.Message)
            Throw
        End Try
        Return intAgentsAvailable
    End Function
#End Region

#Region "AgentsSignedIn()"
    ''' <summary>
    ''' Returns a count of agents logged in to the specified queue
    ''' </summary>
    ''' <param name="TeamID">Specifies a team to check</param>
    ''' <returns>Number of agents belonging to queues served by the
    ''' specified team</returns>
    ''' <remarks></remarks>
    Friend Function AgentsSignedIn(TeamID As String) As Integer
        '* Set default called arguments
        Dim intAgentsSignedIn As Integer = 0
        ' Same pattern as AgentsAvailable, but for the count of signed-in agents. A NULL output
        ' gives 0.
        Try
            prvWriteTraceMessage("TeamQScriptData.AgentsSignedIn() TeamID='" & TeamID & "'")
            '* Set parameter values and run the query
            With m_cmdAgentsSignedIn
                .Parameters("@TeamID").Value = TeamID
                .Parameters("@OutAgentsSignedIn").Direction = ParameterDirection.Output
                .ExecuteNonQuery()
                '* Retrieve the count
                If Not IsDBNull(.Parameters("@OutAgentsSignedIn").Value) Then
                    intAgentsSignedIn = CType(.Parameters("@OutAgentsSignedIn").Value, Integer)
                End If
            End With

        Catch ex As Exception
            prvWriteTraceMessage("TeamQScriptData.AgentsSignedIn() ERROR: " & ex.Message)
            Throw
        End Try
        Return intAgentsSignedIn
    End Function
#End Region

#Region "GetQueuePosition"
    ''' <summary>
    ''' Return a munge of this callers position relative to other 
    ''' callers waiting in the same queue. 
    ''' </summary>
    ''' <param name="CallGuid">GUID of the calling party</param>
    ''' <returns>Number indicating how soon the call will be answered</returns>
    ''' <remarks></remarks>
    Friend Function GetQueuedCallPosition(CallGuid As Guid) As Integer
        '* Set default called arguments
        Dim intPosition As Integer = 0
        ' Returns the position number the procedure computes for this call. There is no NULL check
        ' here, unlike the count methods, so a NULL output fails the Integer conversion and is
        ' traced and rethrown.
        Try
            prvWriteTraceMessage("TeamQScriptData.GetQueuedCallPosition()")
            '* Set parameter values and run the query
            With m_cmdGetQueuePosition
                .Parameters("@CallGuid").Value = CallGuid
                .Parameters("@OutQueuePosition").Direction = ParameterDirection.Output
                .ExecuteNonQuery()
                intPosition = CType(.Parameters("@OutQueuePosition").Value, Integer)
            End With

        Catch ex As Exception
            prvWriteTraceMessage("TeamQScriptData.GetQueuedCallPosition() ERROR: " & ex.Message)
            Throw
        End Try
        Return intPosition
    End Function
#End Region

#Region "GetLongestWaitTime()"
    ''' <summary>
    ''' Calculates the amount of time spent by the longest waiter in the queue owned by TeamID
    ''' </summary>
    ''' <returns>Number of seconds the longest waiter has spent in the queue</returns>
    ''' <remarks></remarks>
    Friend Function GetLongestWaitSeconds(TeamID As String) As Integer
        '* Set default called arguments
        Dim intLongestWait As Integer = 0
        ' Returns the longest wait in seconds for the team. A NULL output leaves the default of 0.
        Try
            prvWriteTraceMessage("TeamQScriptData.GetLongestWaitSeconds() TeamID='" & TeamID & "'")
            '* Set parameter values and run the query
            With m_cmdGetLongestWaitSeconds
                .Parameters("@TeamID").Value = TeamID
                .Parameters("@OutLongestWaitSeconds").Direction = ParameterDirection.Output
                .ExecuteNonQuery()
                '* Get returned value
                If IsDBNull(.Parameters("@OutLongestWaitSeconds").Value) = False Then
                    intLongestWait = CType(.Parameters("@OutLongestWaitSeconds").Value, Integer)
                End If
            End With

        Catch ex As Exception
            prvWriteTraceMessage("TeamQScriptData.GetLongestWaitSeconds() ERROR: " & ex.Message)
            Throw
        End Try
        Return intLongestWait
    End Function
#End Region

#Region "GetEstimatedTimeToAnswerSeconds()"

    ''' <summary>
    ''' Estimates the amount of time a caller will spend in the queue before being answered.
    ''' </summary>
    ''' <param name="CallGuid">GUID of the calling party</param>
    ''' <returns>Number of seconds the caller will spend in the queue</returns>
    ''' <remarks></remarks>
    Friend Function GetEstimatedTimeToAnswerSeconds(CallGuid As Guid,
                                                    TeamID As String,
                                                    FromDateTime As DateTime,
                                                    ToDateTime As DateTime,
                                                    Optional CallPriority As Integer = -1,
                                                    Optional MinimumCallCount As Integer = 0) As Integer
        '* Set default called arguments
        Dim intETA As Integer = -1
        ' Unlike the counts above, a NULL estimate yields -1 rather than 0, so callers can tell
        ' "no estimate" apart from a zero-second wait. The optional priority and minimum count
        ' default to -1 and 0 and are sent unchanged.
        Try
            prvWriteTraceMessage("TeamQScriptData.GetEstimatedTimeToAnswerSeconds()")
            '* Set parameter values and run the query
            With m_cmdGetEstimatedTimeToAnswerSeconds
                .Parameters("@CallGuid").Value = CallGuid
                .Parameters("@TeamID").Value = TeamID
                .Parameters("@FromDateTime").Value = FromDateTime
                .Parameters("@ToDateTime").Value = ToDateTime
                ' The priority and minimum count go to the procedure as plain integers. The
                ' wrapper applies no range check and gives no special meaning to -1.
                .Parameters("@CallPriority").Value = CallPriority
                .Parameters("@MinimumCallCount").Value = MinimumCallCount
                .Parameters("@OutEstimatedTimeToAnswerSeconds").Direction = ParameterDirection.Output
                .ExecuteNonQuery()
                If IsDBNull(.Parameters("@OutEstimatedTimeToAnswerSeconds").Value) = False Then
                    intETA = CType(.Parameters("@OutEstimatedTimeToAnswerSeconds").Value, Integer)
                End If
            End With
        Catch ex As Exception
            prvWriteTraceMessage("TeamQScriptData.GetEstimatedTimeToAnswerSeconds() ERROR: " & ex.Message)
            Throw
        End Try
        Return intETA
    End Function

#End Region
#Region "GetAverageHoldSeconds()"

    ''' <summary>
    ''' Calculates the average time callers spent in the team's queue before being answered.
    ''' </summary>
    ''' <returns>Average number of seconds callers spent in the queue</returns>
    ''' <remarks></remarks>
    Friend Function GetAverageHoldSeconds(TeamID As String,
                                          FromDateTime As DateTime,
                                          ToDateTime As DateTime,
                                          Optional CallPriority As Integer = -1,
                                          Optional MinimumCallCount As Integer = 0) As Integer
        '* Set default return arguments
        Dim intHoldTime As Integer = -1
        ' Same shape as GetEstimatedTimeToAnswerSeconds without the call GUID. The result is the
        ' average hold in seconds, or -1 when the procedure returns NULL.
        Try
            prvWriteTraceMessage("TeamQScriptData.GetAverageHoldSeconds() TeamID='" & TeamID & "'")
            '* Set parameter values and run the query
            With m_cmdGetAverageHoldSeconds
                .Parameters("@TeamID").Value = TeamID
                .Parameters("@FromDateTime").Value = FromDateTime
                .Parameters("@ToDateTime").Value = ToDateTime
                .Parameters("@CallPriority").Value = CallPriority
                .Parameters("@MinimumCallCount").Value = MinimumCallCount
                .Parameters("@OutAverageHoldSeconds").Direction = ParameterDirection.Output
                .ExecuteNonQuery()
                If IsDBNull(.Parameters("@OutAverageHoldSeconds").Value) = False Then
                    intHoldTime = CType(.Parameters("@OutAverageHoldSeconds").Value, Integer)
                End If
            End With

        Catch ex As Exception
            prvWriteTraceMessage("TeamQScriptData.GetAverageHoldSeconds() ERROR: " & ex.Message)
            Throw
        End Try
        Return intHoldTime
    End Function

#End Region

#Region "IsAgent"
    ''' <summary>
    ''' Verifies that an agent by the specified ID exists in the Team-Q database
    ''' </summary>
    ''' <param name="AgentID"></param>
    ''' <returns>True if the agent exists, False otherwise</returns>
    ''' <remarks></remarks>
    Friend Function IsAgent(AgentID As String) As Boolean
        '* Set default called arguments
        Dim blnExists As Boolean = False
        ' Asks the IsAgent procedure whether the ID exists. The output is compared with 0 through
        ' late binding, so 1 or 3 give True while 0 or a negative value give False.
        Try
            prvWriteTraceMessage("TeamQScriptData.IsAgent() AgentID='" & AgentID & "'")
            '* Set parameter values and run the query
            With m_cmdIsAgent
                .Parameters("@AgentID").Value = AgentID
                .Parameters("@OutIsAgent").Direction = ParameterDirection.Output
                .ExecuteNonQuery()
                '* Assign return value
                If .Parameters("@OutIsAgent").Value > 0 Then
                    blnExists = True
                Else
                    blnExists = False
                End If
            End With

        Catch ex As Exception
            prvWriteTraceMessage("TeamQScriptData.IsAgent() ERROR: " & ex.Message)
            Throw
        End Try
        Return blnExists
    End Function
#End Region

#Region "IsTeam"
    ''' <summary>
    ''' Verifies that a team by the specified ID exists in the Team-Q database
    ''' </summary>
    ''' <param name="TeamID"></param>
    ''' <returns>True if the team exists, False otherwise</returns>
    ''' <remarks></remarks>
    Friend Function IsTeam(TeamID As String) As Boolean
        '* Set default called arguments
        Dim blnExists As Boolean = False
        ' Same check as IsAgent for a team ID: any positive output means the team exists.
        Try
            prvWriteTraceMessage("TeamQScriptData.IsTeam() TeamID='" & TeamID & "'")
            '* Set parameter values and run the query
            With m_cmdIsTeam
                .Parameters("@TeamID").Value = TeamID
                .Parameters("@OutIsTeam").Direction = ParameterDirection.Output
                .ExecuteNonQuery()
                '* Assign return value
                If .Parameters("@OutIsTeam").Value > 0 Then
                    blnExists = True
                Else
                    blnExists = False
                End If
            End With

        Catch ex As Exception
            prvWriteTraceMessage("TeamQScriptData.IsTeam() ERROR: " & ex.Message)
            Throw
        End Try
        Return blnExists
    End Function
#End Region

#Region "IsQueue"
    ''' <summary>
    ''' Verifies that a Queue by the specified ID exists in the Team-Q database
    ''' </summary>
    ''' <param name="QueueID"></param>
    ''' <returns>True if the queue exists, False otherwise</returns>
    ''' <remarks></remarks>
    Friend Function IsQueue(QueueID As String) As Boolean
        '* Set default called arguments
        Dim blnExists As Boolean = False
        ' Same check as IsAgent for a queue ID: any positive output means the queue exists.
        Try
            prvWriteTraceMessage("TeamQScriptData.IsQueue() QueueID='" & QueueID & "'")
            '* Set parameter values and run the query
            With m_cmdIsQueue
                .Parameters("@QueueID").Value = QueueID
                .Parameters("@OutIsQueue").Direction = ParameterDirection.Output
                .ExecuteNonQuery()
                '* Assign return value
                If .Parameters("@OutIsQueue").Value > 0 Then
                    blnExists = True
                Else
                    blnExists = False
                End If
            End With

        Catch ex As Exception
            prvWriteTraceMessage("TeamQScriptData.IsQueue() ERROR: " & ex.Message)
            Throw
        End Try
        Return blnExists
    End Function
#End Region

#Region "UpdateCallbackNumber()"
    ''' <summary>
    ''' Sets the Call Record's Callback Number to the specified value
    ''' </summary>
    ''' <remarks></remarks>
    Friend Sub UpdateCallbackNumber(CallGuid As Guid, NewCallbackNumber As TeamQGridValue)
        ' Stores the new callback number as its ToXml(False) text. There is no Nothing check here,
        ' unlike InsertCallRecord, so a Nothing value raises an exception that is traced and
        ' rethrown.
        Try
            prvWriteTraceMessage("TeamQScriptData.UpdateCallbackNumber()")
            '* Update the database record
            With m_cmdUpdateCallbackNumber
                .Parameters("@CallGuid").Value = CallGuid
                .Parameters("@NewCallbackNumber").Value = NewCallbackNumber.ToXml(False)
                .ExecuteNonQuery()
            End With

        Catch ex As Exception
            prvWriteTraceMessage("TeamQScriptData.UpdateCallbackNumber() ERROR: " & ex.Message)
            Throw
        End Try
    End Sub
#End Region

#Region "UpdateCallStatus()"
    ''' <summary>
    ''' Sets the Call Status to the specified value
    ''' </summary>
    ''' <remarks></remarks>
    Friend Sub UpdateCallStatus(CallGuid As Guid, NewCallStatus As TeamQCallStatus)
        ' Writes the enum's integer value as the call's new status. No output or return code is
        ' read back.
        Try
            prvWriteTraceMessage("TeamQScriptData.UpdateCallStatus()")
            '* Update the database record
            With m_cmdUpdateCallStatus
                .Parameters("@CallGuid").Value = CallGuid
                .Parameters("@NewCallStatus").Value = NewCallStatus
                .ExecuteNonQuery()
            End With

        Catch ex As Exception
            prvWriteTraceMessage("TeamQScriptData.UpdateCallStatus() ERROR: " & ex.Message)
            Throw
        End Try
    End Sub
#End Region

#Region "ScriptHangup"
    ''' <summary>
    ''' Called to handle on-hook events
    ''' </summary>
    ''' <param name="CallGuid">GUID of the calling party</param>
    ''' <remarks></remarks>
    Friend Sub ScriptHangup(CallGuid As Guid)
        ' Sends only the call GUID to the hangup procedure. Nothing the procedure decides is
        ' reported back to the caller.
        Try
            prvWriteTraceMessage("TeamQScriptData.ScriptHangup()")
            '* Set parameter values and run the query
            With m_cmdScriptHangup
                .Parameters("@CallGuid").Value = CallGuid
                .ExecuteNonQuery()
            End With

        Catch ex As Exception
            prvWriteTraceMessage("TeamQScriptData.ScriptHangup() ERROR: " & ex.Message)
            Throw
        End Try
    End Sub
#End Region

#Region "ScriptDisconnect"
    ''' <summary>
    ''' Called to handle normal on-hook events
    ''' </summary>
    ''' <param name="CallGuid"></param>
    ''' <param name="EndStatus">TQEndStatus value</param>
    ''' <param name="CustomStatus">Not used, for future expansion</param>
    ''' <remarks></remarks>
    Friend Sub ScriptDisconnect(CallGuid As Guid, EndStatus As Integer, CustomStatus As Integer)
        ' EndStatus and CustomStatus are passed to the procedure as plain integers. They are not
        ' checked against any enum here.
        Try
            prvWriteTraceMessage("TeamQScriptData.ScriptDisconnect()")
            '* Set parameter values and run the query
            With m_cmdScriptDisconnect
                .Parameters("@CallGuid").Value = CallGuid
                .Parameters("@EndStatus").Value = EndStatus
                .Parameters("@CustomStatus").Value = CustomStatus
                .ExecuteNonQuery()
            End With

        Catch ex As Exception
            prvWriteTraceMessage("TeamQScriptData.ScriptDisconnect() ERROR: " & ex.Message)
            Throw
        End Try
    End Sub
#End Region

#Region "ScriptOverflow"
    ''' <summary>
    ''' Moves the call to a different team's queue
    ''' </summary>
    ''' <param name="CallGuid"></param>
    ''' <param name="TeamID"></param>
    ''' <param name="CallPriority"></param>
    ''' <param name="OutNewCallID"></param>
    ''' <param name="OutNewCallGuid"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Friend Function ScriptOverflow(CallGuid As Guid, TeamID As Integer,
                                   CallPriority As Integer,
                                   ByRef OutNewCallID As Integer,
                                   ByRef OutNewCallGuid As Guid) As Boolean
        ' Moves the call through the overflow procedure and returns the new call row's ID and GUID
        ' through ByRef arguments. The function returns True when the procedure returns 0 and
        ' False for any other code; exceptions are traced and rethrown.
        Try
            prvWriteTraceMessage("TeamQScriptData.ScriptOverflow()")
            '* Set parameter values and run the query
            With m_cmdScriptOverflow
                .Parameters("@CallGuid").Value = CallGuid
                ' TeamID arrives as an Integer and is assigned to an NVarChar parameter, so the
                ' provider converts it to text when sending it.
                .Parameters("@TeamID").Value = TeamID
                .Parameters("@CallPriority").Value = CallPriority
                .ExecuteNonQuery()
                ' The outputs are copied to the caller before the return code is tested. The test
                ' on the return code alone decides the Boolean result.
                OutNewCallID = CInt(.Parameters("@OutNewCallID").Value)
                OutNewCallGuid = .Parameters("@OutNewCallGuid").Value
            End With

            If m_cmdScriptOverflow.Parameters("@ReturnCode").Value = 0 Then
                Return True
            Else   'Failure
                Return False
            End If
        Catch ex As Exception
            prvWriteTraceMessage("TeamQScriptData.ScriptOverflow() ERROR: " & ex.Message)
            Throw
        End Try
    End Function
#End Region

#Region "AddCallNote"
    ''' <summary>
    ''' Adds a call note to the call record
    ''' </summary>
    ''' <param name="CallGuid"></param>
    ''' <param name="OwnerGuid">GUID to identify the owner of the note</param>
    ''' <param name="OwnerName">Mailbox ID to identify the owner of the note</param>
    ''' <param name="NoteText">Text of the note</param>
    ''' <remarks></remarks>
    Friend Sub AddCallNote(CallGuid As Guid, OwnerGuid As Guid, OwnerName As String, NoteText As String)
        ' Adds a note to the call with a newly generated GUID and the current UTC time. The owner
        ' is identified by both a GUID and a name, and no result is read back.
        Try
            prvWriteTraceMessage("TeamQScriptData.AddCallNote()")

            '* Set parameter values and run the query
            With m_cmdAddCallNote
                .Parameters("@CallGuid").Value = CallGuid
                .Parameters("@OwnerGuid").Value = OwnerGuid
                ' Each note gets a fresh GUID here, so calling this twice with the same text
                ' stores two separate notes.
                .Parameters("@NoteGuid").Value = Guid.NewGuid
                ' The local clock is converted to UTC before being stored, so notes written from
                ' machines in different time zones sort consistently.
                .Parameters("@Created").Value = Now.ToUniversalTime
                ' Each apostrophe in the owner name and the text is doubled before sending, so
                ' "it's" is stored as "it''s". Passing Nothing for either string makes Replace
                ' throw.
                .Parameters("@OwnerName").Value = OwnerName.Replace("'", "''")
                .Parameters("@NoteText").Value = NoteText.Replace("'", "''")
                .ExecuteNonQuery()
            End With

        Catch ex As Exception
            prvWriteTraceMessage("TeamQScriptData.AddCallNote() ERROR: " & ex.Message)
            Throw
        End Try
    End Sub
#End Region

#Region "LogQueueEvent"
    ''' <summary>
    ''' Writes an Event to the QueueEvent table to record a change in the
    ''' disposition of a call
    ''' </summary>
    ''' <param name="CallGuid"></param>
    ''' <param name="ActionType"></param>
    ''' <param name="InputType"></param>
    ''' <param name="CallStatus"></param>
    ''' <param name="CallEndStatus"></param>
    ''' <param name="ActionData"></param>
    ''' <param name="ActionItemGuid"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Friend Function LogQueueEvent(CallGuid As Guid,
                                  ActionType As TeamQQueueLogActionTypes,
                                  InputType As TeamQInputTypes,
                                  CallStatus As TeamQCallStatus,
                                  CallEndStatus As TeamQCallEndStatus,
                                  ActionData As String,
                                  ActionItemGuid As Guid) As Guid
        ' Writes one event row for the call and returns that row's GUID. It returns Guid.Empty
        ' when the procedure returns a nonzero code.
        Dim rowGuid As Guid = Nothing

        Try
            prvWriteTraceMessage("TeamQScriptData.LogQueueEvent()")

            '* Pass parameters and call procedure
            With m_cmdLogQueueEvent
                .Parameters("@CallGuid").Value = CallGuid
                ' The enum arguments are sent as their integer values, matching the Int parameters
                ' declared for them.
                .Parameters("@ActionType").Value = ActionType
                .Parameters("@InputType").Value = InputType
                .Parameters("@CallStatus").Value = CallStatus
                .Parameters("@CallEndStatus").Value = CallEndStatus
                .Parameters("@ActionData").Value = ActionData
                .Parameters("@ActionItemGuid").Value = ActionItemGuid
                .ExecuteNonQuery()

                '* Pass back row GUID
                If .Parameters("@ReturnCode").Value = 0 Then
                    ' The row GUID is read only on return code 0. Callers that need to update the
                    ' event later should check for Guid.Empty first.
                    rowGuid = CType(.Parameters("@OutRowGuid").Value, Guid)
                End If
            End With
        Catch ex As Exception
            prvWriteTraceMessage("TeamQScriptData.LogQueueEvent() ERROR: " & ex.Message)
            Throw
        End Try
        Return rowGuid
    End Function
#End Region

#Region "UpdateQueueEvent"
    ''' <summary>
    ''' Replaces the action data of one existing event row, identified by both the call GUID and the
    ''' row GUID. Nothing is returned, and a missing row is not reported.
    ''' </summary>
    Friend Sub UpdateQueueEvent(CallGuid As Guid, EventRowGuid As Guid, ActionData As String)
        '* Update an existing queue event action data column
        Try
            prvWriteTraceMessage("TeamQScriptData.UpdateQueueEvent()")

            '* Set parameter values and run the query
            With m_cmdUpdateQueueEvent
                .Parameters("@CallGuid").Value = CallGuid
                .Parameters("@RowGuid").Value = EventRowGuid
                .Parameters("@ActionData").Value = ActionData
                .ExecuteNonQuery()
            End With

        Catch ex As Exception
            prvWriteTraceMessage("TeamQScriptData.UpdateQueueEvent() ERROR: " & ex.Message)
            Throw
        End Try
    End Sub
#End Region

#Region "ScriptTransferComplete()"

    ''' <summary>
    ''' Called to handle a successful transfer or redirect
    ''' </summary>
    ''' <param name="CallGuid">GUID of the calling party</param>
    ''' <remarks></remarks>
    Friend Sub ScriptTransferComplete(CallGuid As Guid)
        ' Tells the procedure that a transfer or redirect succeeded. The procedure's return code
        ' is not read, so only an exception marks failure.
        Try
            prvWriteTraceMessage("TeamQScriptData.ScriptTransferComplete()")
            '* Set parameter values and run the query
            With m_cmdScriptTransferComplete
                .Parameters("@CallGuid").Value = CallGuid
                .ExecuteNonQuery()
            End With

        Catch ex As Exception
            prvWriteTraceMessage("TeamQScriptData.ScriptTransferComplete() ERROR: " & ex.Message)
            Throw
        End Try
    End Sub

#End Region
#Region "ScriptTransferAbort() - called when transfer fails"

    ''' <summary>
    ''' Called when a transfer fails
    ''' </summary>
    ''' <param name="CallGuid">GUID of the calling party</param>
    ''' <remarks></remarks>
    Friend Sub ScriptTransferAbort(CallGuid As Guid, ForceAgentUnavailable As Boolean)
        ' Tells the procedure that a transfer failed. ForceAgentUnavailable is traced and passed
        ' along as an integer flag.
        Try
            prvWriteTraceMessage("TeamQScriptData.ScriptTransferAbort() ForceAgent=" & ForceAgentUnavailable.ToString)
            '* Set parameter values and run the query
            With m_cmdScriptTransferAbort
                .Parameters("@CallGuid").Value = CallGuid
                ' IIf returns an Object, so the parameter receives a boxed 1 for True or 0 for
                ' False.
                .Parameters("@ForceAgent").Value = IIf(ForceAgentUnavailable, 1, 0)
                .ExecuteNonQuery()
            End With

        Catch ex As Exception
            prvWriteTraceMessage("TeamQScriptData.ScriptTransferAbort() ERROR: " & ex.Message)
            Throw
        End Try
    End Sub

#End Region
#Region "ScriptMessageAbort() - called when transfer fails"

    ''' <summary>
    ''' Called when a transfer to a message fails
    ''' </summary>
    ''' <param name="CallGuid">GUID of the calling party</param>
    ''' <remarks></remarks>
    Friend Sub ScriptMessageAbort(CallGuid As Guid)
        ' Reports a failed transfer to a message for the call. No result is read back.
        Try
            prvWriteTraceMessage("TeamQScriptData.ScriptMessageAbort()")
            '* Set parameter values and run the query
            With m_cmdScriptMessageAbort
                .Parameters("@CallGuid").Value = CallGuid
                .ExecuteNonQuery()
            End With

        Catch ex As Exception
            prvWriteTraceMessage("TeamQScriptData.ScriptMessageAbort() ERROR: " & ex.Message)
            Throw
        End Try
    End Sub

#End Region
#Region "ScriptRedirectAbort() - called when transfer fails"

    ''' <summary>
    ''' Called when a redirect fails
    ''' </summary>
    ''' <param name="CallGuid">GUID of the calling party</param>
    ''' <remarks></remarks>
    Friend Sub ScriptRedirectAbort(CallGuid As Guid)
        ' Reports a failed redirect for the call. No result is read back.
        Try
            prvWriteTraceMessage("TeamQScriptData.ScriptRedirectAbort()")
            '* Set parameter values and run the query
            With m_cmdScriptRedirectAbort
                .Parameters("@CallGuid").Value = CallGuid
                .ExecuteNonQuery()
            End With

        Catch ex As Exception
            prvWriteTraceMessage("TeamQScriptData.ScriptRedirectAbort() ERROR: " & ex.Message)
            Throw
        End Try
    End Sub

#End Region
#Region "ScriptRedirect()"

    ''' <summary>
    ''' Directs a call to another team's queue
    ''' </summary>
    ''' <param name="CallGuid"></param>
    ''' <param name="TeamGuid"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Friend Function ScriptRedirectToTeam(CallGuid As Guid, TeamGuid As Guid,
                                         ByRef OutNewCallID As Integer,
                                         ByRef OutNewCallGuid As Guid) As Boolean
        ' Redirects the call to the team given by GUID and returns the new call row's ID and GUID
        ' through ByRef arguments. The function returns True only when the procedure returns 0.
        Try
            prvWriteTraceMessage("TeamQScriptData.ScriptRedirectToTeam()")
            '* Set parameter values and run the query
            With m_cmdScriptRedirectToTeam
                .Parameters("@CallGuid").Value = CallGuid
                ' The target team is given by GUID here, whereas ScriptOverflow takes a team ID
                ' and a priority.
                .Parameters("@TeamGuid").Value = TeamGuid
                .ExecuteNonQuery()
                OutNewCallID = CInt(.Parameters("@OutNewCallID").Value)
                OutNewCallGuid = .Parameters("@OutNewCallGuid").Value
            End With

            If m_cmdScriptRedirectToTeam.Parameters("@ReturnCode").Value = 0 Then
                Return True
            Else   'Failure
                Return False
            End If
        Catch ex As Exception
            prvWriteTraceMessage("TeamQScriptData.ScriptRedirectToTeam() ERROR: " & ex.Message)
            Throw
        End Try
    End Function

#End Region
#Region "ScriptQueueCall()"

    ''' <summary>
    ''' Marks call as waiting in its queue
    ''' </summary>
    ''' <param name="CallGuid">GUID of the calling party</param>
    ''' <remarks></remarks>
    Friend Function ScriptQueueCall(CallGuid As Guid) As Boolean
        ' Asks the procedure to queue the call. The function returns True when it returns 0 and
        ' False for any other code.
        Try
            prvWriteTraceMessage("TeamQScriptData.ScriptQueueCall()")
            '* Set parameter values and run the query. Status will
            ' be set by calling procedure.
            With m_cmdScriptQueueCall
                .Parameters("@CallGuid").Value = CallGuid
            End With
            m_cmdScriptQueueCall.ExecuteNonQuery()

            '* Handle return code
            If m_cmdScriptQueueCall.Parameters("@ReturnCode").Value = 0 Then
                Return True '* Success
            Else
                Return False '* Failure
            End If

        Catch ex As Exception
            prvWriteTraceMessage("TeamQScriptData.ScriptQueueCall() ERROR: " & ex.Message)
            Throw
        End Try
    End Function

#End Region
#Region "ScriptSignalTimeout()"

    ''' <summary>
    ''' Called when queue hold time expires. Determines whether to 
    ''' redirect or end the call.
    ''' </summary>
    ''' <param name="CallGuid">GUID of the calling party</param>
    ''' <returns>True if the call ended, false if forwarded</returns>
    ''' <remarks></remarks>
    Friend Function ScriptSignalTimeout(CallGuid As Guid) As Boolean
        ' Reports that the call's hold time ran out. Return code 0 yields True, meaning the call
        ' should end; any other code yields False, meaning it was redirected.
        Try
            prvWriteTraceMessage("TeamQScriptData.ScriptSignalTimeout()")
            '* Set parameter values and run the query. Status will
            ' be set by calling procedure.
            With m_cmdScriptSignalTimeout
                .Parameters("@CallGuid").Value = CallGuid
            End With
            ' The procedure's return code alone decides the outcome. No output parameters are
            ' declared for this command.
            m_cmdScriptSignalTimeout.ExecuteNonQuery()

            '* Decide how to react to the timeout
            If m_cmdScriptSignalTimeout.Parameters("@ReturnCode").Value = 0 Then
                'End call (create call ended event)
                Return True
            Else
                'Redirected
                Return False
            End If
        Catch ex As Exception
            prvWriteTraceMessage("TeamQScriptData.ScriptSignalTimeout() ERROR: " & ex.Message)
            Throw
        End Try
    End Function
#End Region

#Region "ScriptRequestCallback()"

    ''' <summary>
    ''' Called to request a callback.
    ''' </summary>
    ''' <param name="CallGuid">GUID of the calling party</param>
    ''' <param name="CallbackDateTime">Date and time to return the call</param>
    ''' <param name="OutCallbackID">Returns the new call record ID</param>
    ''' <param name="OutCallbackGuid">Returns the new call record Guid</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Friend Function ScriptRequestCallback(CallGuid As Guid, CallbackDateTime As Date,
                                          ByRef OutCallbackID As Integer, ByRef OutCallbackGuid As Guid) As Boolean
        '* Set default called arguments
        Dim blnStatus As Boolean = False
        ' rs is only a second name for the m_cmdScriptRequestCallback field, used to read its
        ' outputs. Setting it to Nothing afterwards leaves the field untouched.
        Dim rs As SqlClient.SqlCommand 'command object used for queries

        Try
            '* Set parameter values and run the query
            With m_cmdScriptRequestCallback
                .Parameters("@CallGuid").Value = CallGuid
                ' Comparing a Date with Nothing tests for Date's default value, midnight at the
                ' start of year 1. An unset date is therefore sent as SQL NULL.
                If CallbackDateTime = Nothing Then
                    .Parameters("@CallbackDateTime").Value = DBNull.Value
                Else
                    .Parameters("@CallbackDateTime").Value = CallbackDateTime
                End If
            End With
            m_cmdScriptRequestCallback.ExecuteNonQuery()

            rs = m_cmdScriptRequestCallback
            With rs
                ' The callback ID and GUID are copied before the return code is checked. The
                ' result turns True only for code 0 and otherwise stays False.
                OutCallbackID = CInt(.Parameters("@OutCallbackID").Value)
                OutCallbackGuid = .Parameters("@OutCallbackGuid").Value
                If .Parameters("@ReturnCode").Value = 0 Then
                    blnStatus = True '* Success
                End If
            End With
            rs = Nothing

        Catch ex As Exception
            prvWriteTraceMessage("TeamQScriptData.ScriptRequestCallback() ERROR: " & ex.Message)
            Throw
        End Try
        Return blnStatus
    End Function

#End Region

#Region "GetAgentLoginStatus"
    ''' <summary>
    ''' Reads the agent's status from the output parameter and returns it as TeamQAgentStatus. The
    ''' Unknown default is replaced whenever the procedure runs without error.
    ''' </summary>
    Friend Function GetAgentStatus(AgentID As String) As TeamQAgentStatus
        Dim iAgentStatus As TeamQAgentStatus = TeamQAgentStatus.Unknown
        Try
            '* Run the query
            With m_cmdGetAgentStatus
                prvWriteTraceMessage("TeamQScriptData.GetAgentStatus() AgentID='" & AgentID & "'")

                '* Set parameters and execute the procedure
                .Parameters("@AgentID").Value = AgentID
                .Parameters("@OutAgentStatus").Direction = ParameterDirection.Output
                .ExecuteNonQuery()

                ' DirectCast unboxes the integer output into the enum. A NULL output cannot be
                ' unboxed, so it throws and is traced and rethrown.
                iAgentStatus = DirectCast(.Parameters("@OutAgentStatus").Value, TeamQAgentStatus)
            End With

        Catch ex As Exception
            prvWriteTraceMessage("TeamQScriptData.GetAgentStatus() ERROR: " & ex.Message)
            Throw
        End Try
        Return iAgentStatus
    End Function
#End Region

#Region "GetAgentInfo()"
    ''' <summary>
    ''' Builds a TeamQAgent from the first row of the agent settings procedure. Columns 0 to 3 are
    ''' written straight into the agent's GUID, ID, name and phone fields. If no row comes back, no
    ''' agent is created and Nothing is returned.
    ''' </summary>
    Friend Function GetAgentInfo(AgentID As String) As TeamQAgent
        Dim oAgent As TeamQAgent = Nothing  'return value

        Try
            prvWriteTraceMessage("TeamQScriptData.GetAgentInfo() AgentID='" & AgentID & "'")

            '* Set parameter values
            m_cmdGetAgentSettings.Parameters("@AgentID").Value = AgentID

            '* Retrieve records from the query
            Using rs As SqlClient.SqlDataReader = m_cmdGetAgentSettings.ExecuteReader(CommandBehavior.SingleRow)
                Try
                    With rs
                        '* Read the returned fields from the first row
                        If .Read Then
                            oAgent = New TeamQAgent(m_parent)
                            ' NULL columns are skipped, leaving each field at whatever the
                            ' TeamQAgent constructor set.
                            If Not .IsDBNull(0) Then oAgent.m_guid = .GetGuid(0)
                            If Not .IsDBNull(1) Then oAgent.m_id = .GetString(1)
                            If Not .IsDBNull(2) Then oAgent.m_name = .GetString(2)
                            If Not .IsDBNull(3) Then oAgent.m_phone = .GetString(3)
                        End If
                    End With
                Finally
                    rs.Close()
                End Try
            End Using

        Catch ex As Exception
            prvWriteTraceMessage("TeamQScriptData.GetAgentInfo() ERROR: " & ex.Message)
            Throw
        End Try

        Return oAgent
    End Function
#End Region

#Region "GetTeamInfo()"
    ''' <summary>
    ''' Builds a TeamQTeam from the first row of the team settings procedure. Columns 0 to 14 are
    ''' mapped to its fields by position, and NULL columns are skipped. The method returns Nothing
    ''' when no row comes back.
    ''' </summary>
    Friend Function GetTeamInfo(TeamID As String) As TeamQTeam
        Dim oTeam As TeamQTeam = Nothing

        Try
            prvWriteTraceMessage("TeamQScriptData.GetTeamInfo() TeamID='" & TeamID & "'")

            '* Set parameters
            m_cmdGetTeamSettings.Parameters("@TeamID").Value = TeamID

            '* Retrieve records from the query
            Using rs As SqlClient.SqlDataReader = m_cmdGetTeamSettings.ExecuteReader(CommandBehavior.SingleRow)
                Try
                    With rs
                        '* Read the returned fields from the first row
                        If .Read Then
                            oTeam = New TeamQTeam(m_parent)
                            If Not .IsDBNull(0) Then oTeam.m_guid = .GetGuid(0)
                            If Not .IsDBNull(1) Then oTeam.m_id = .GetString(1)
                            If Not .IsDBNull(2) Then oTeam.m_name = .GetString(2)
                            If Not .IsDBNull(3) Then oTeam.m_mailbox = .GetString(3)
                            ' Column 4 is cast to TeamQTransferTypes without checking that the
                            ' number is a defined member of the enum.
                            If Not .IsDBNull(4) Then oTeam.m_defaultTransferType = CType(.GetInt32(4), TeamQTransferTypes)
                            ' Team flags treat any nonzero value as True, so a stored 2 gives True
                            ' here. This differs from GetSystemSettings, where only 1 is True.
                            If Not .IsDBNull(5) Then oTeam.m_allowIdle = (.GetInt32(5) <> 0)
                            If Not .IsDBNull(6) Then oTeam.m_allowWrapup = (.GetInt32(6) <> 0)
                            ' Columns 7, 11 and 12 are threshold integers copied without a range
                            ' check.
                            If Not .IsDBNull(7) Then oTeam.m_notifyThreshold = .GetInt32(7)
                            If Not .IsDBNull(8) Then oTeam.m_allowMessage = (.GetInt32(8) <> 0)
                            If Not .IsDBNull(9) Then oTeam.m_allowHold = (.GetInt32(9) <> 0)
                            If Not .IsDBNull(10) Then oTeam.m_allowRedirect = (.GetInt32(10) <> 0)
                            If Not .IsDBNull(11) Then oTeam.m_forcedThreshold = .GetInt32(11)
                            If Not .IsDBNull(12) Then oTeam.m_wrapupThreshold = .GetInt32(12)
                            ' Column 13 is read with GetBoolean, so the procedure must return it
                            ' as a bit. An int column here would throw an InvalidCastException.
                            If Not .IsDBNull(13) Then oTeam.m_blendCallbacks = .GetBoolean(13)
                            If Not .IsDBNull(14) Then oTeam.m_defaultCallbackDelay = .GetInt32(14)
                        End If
                    End With
                Finally
                    rs.Close()
                End Try
            End Using

        Catch ex As Exception
            prvWriteTraceMessage("TeamQScriptData.GetTeamInfo() ERROR: " & ex.Message)
            Throw
        End Try

        Return oTeam
    End Function
#End Region

#Region "GetQueueInfo()"
    ''' <summary>
    ''' Reads the queue definition as one XML column and deserializes it into a TeamQQueue. It
    ''' returns Nothing when there is no row or the column is NULL.
    ''' </summary>
    Friend Function GetQueueInfo(QueueID As String) As TeamQQueue
        Dim xmlQueue As SqlTypes.SqlXml = Nothing
        Dim oQueue As TeamQQueue = Nothing

        Try
            prvWriteTraceMessage("TeamQScriptData.GetQueueInfo() QueueID='" & QueueID & "'")

            '* Set parameters
            With m_cmdGetQueueSettings
                .Parameters("@QueueID").Value = QueueID
                ' The depth is always the class constant ACTION_LIST_DEPTH, 5, so the XML returned
                ' reflects that depth whichever caller asks.
                .Parameters("@ActionListDepth").Value = ACTION_LIST_DEPTH
            End With

            '* Retrieve records from the query
            Using rs As SqlClient.SqlDataReader = m_cmdGetQueueSettings.ExecuteReader(CommandBehavior.SingleRow)
                Try
                    With rs
                        '* Read the returned fields from the first row
                        If .Read Then
                            ' A NULL first column leaves the XML as Nothing, and Nothing
                            ' is returned.
                            If Not .IsDBNull(0) Then
                                xmlQueue = .GetSqlXml(0)
                            End If
                        End If
                    End With
                Finally
                    rs.Close()
                End Try
            End Using

            '* Call to deserialize the Queue object
            If xmlQueue IsNot Nothing Then
                ' The XML is turned into a TeamQQueue by XmlSerializer, so its root element and
                ' members must match that type's serialization shape. A mismatch throws, and the
                ' error is traced and rethrown.
                Dim ser As New Serialization.XmlSerializer(GetType(TeamQQueue))
                Dim rdr As XmlReader = xmlQueue.CreateReader()
                oQueue = CType(ser.Deserialize(rdr), TeamQQueue)
                rdr.Close()
            End If

        Catch ex As Exception
            prvWriteTraceMessage("TeamQScriptData.GetQueueInfo() ERROR: " & ex.Message)
            Throw
        End Try

        Return oQueue
    End Function
#End Region

#Region "GetActionList()"
    ''' <summary>
    ''' Deserializes the specified action list and returns a
    ''' TeamQActionList object.
    ''' </summary>
    ''' <param name="ActionListGuid">Identifies the action list</param>
    ''' <returns>A deserialized TeamQActionList object</returns>
    ''' <remarks></remarks>
    Friend Function GetActionList(ActionListGuid As Guid) As TeamQActionList
        ' Same flow as GetQueueInfo, but for an action list identified by GUID. One XML column is
        ' read from a single row and deserialized into TeamQActionList, or Nothing is returned
        ' when no XML comes back. Unlike most methods, it writes no trace line on entry.
        Dim xmlActionList As SqlTypes.SqlXml = Nothing
        Dim oActionList As TeamQActionList = Nothing

        Try
            '* Set parameters
            With m_cmdGetActionList
                .Parameters("@ActionListGuid").Value = ActionListGuid
                ' Passes the same fixed depth as GetQueueInfo, so action lists and queue settings
                ' are fetched to the same nesting depth.
                .Parameters("@ActionListDepth").Value = ACTION_LIST_DEPTH
            End With

            '* Retrieve records from the query
            Using rs As SqlClient.SqlDataReader = m_cmdGetActionList.ExecuteReader(CommandBehavior.SingleRow)
                Try
                    With rs
                        '* Read the returned fields from the first row
                        If .Read Then
                            If Not .IsDBNull(0) Then
                                xmlActionList = .GetSqlXml(0)
                            End If
                        End If
                    End With
                Finally
                    rs.Close()
                End Try
            End Using

            '* Call to deserialize the action list object
            If xmlActionList IsNot Nothing Then
                ' Deserialization happens after the reader is closed, working from the SqlXml
                ' value already taken from the row.
                Dim ser As New Serialization.XmlSerializer(GetType(TeamQActionList))
                Dim rdr As XmlReader = xmlActionList.CreateReader()
                oActionList = CType(ser.Deserialize(rdr), TeamQActionList)
                rdr.Close()
            End If

        Catch ex As Exception
            prvWriteTraceMessage("TeamQScriptData.GetActionList() ERROR: " & ex.Message)
            Throw
        End Try

        Return oActionList
    End Function

#End Region

#Region "TeamCallsWaiting()"
    ''' <summary>
    ''' Returns a count of calls waiting to be answered by the specified team
    ''' </summary>
    ''' <param name="TeamID">Specifies a team to check</param>
    ''' <returns>Number of calls waiting in queues belonging to the 
    ''' specified team</returns>
    ''' <remarks></remarks>
    Friend Function TeamCallsWaiting(TeamID As String) As Integer
        '* Set default called arguments
        Dim intCallsWaiting As Integer = 0
        ' Returns the number of calls waiting for the team. A NULL output gives 0, as in
        ' AgentsAvailable.
        Try
            prvWriteTraceMessage("TeamQScriptData.TeamCallsWaiting() TeamID='" & TeamID & "'")
            '* Set parameter values and run the query
            With m_cmdTeamCallsWaiting
                .Parameters("@TeamID").Value = TeamID
                .Parameters("@OutTeamCallsWaiting").Direction = ParameterDirection.Output
                .ExecuteNonQuery()
                '* Retrieve the count
                If Not IsDBNull(.Parameters("@OutTeamCallsWaiting").Value) Then
                    intCallsWaiting = CType(.Parameters("@OutTeamCallsWaiting").Value, Integer)
                End If
            End With

        Catch ex As Exception
            prvWriteTraceMessage("TeamQScriptData.TeamCallsWaiting() ERROR: " & ex.Message)
            Throw
        End Try
        Return intCallsWaiting
    End Function
#End Region

#Region "Call Recording Functions"

#Region "GetCallRecordingStatus()"
    ''' <summary>
    ''' Reads the recording status as an Integer and casts it to TeamQCallRecordingStatus when
    ''' returning. A NULL output fails the Integer conversion and is traced and rethrown.
    ''' </summary>
    Friend Function GetCallRecordingStatus(CallGuid As Guid) As TeamQCallRecordingStatus
        '* Set default called arguments
        Dim intRecStatus As Integer = 0
        Try
            prvWriteTraceMessage("TeamQScriptData.GetCallRecordingStatus()")
            '* Set parameter values and run the query
            With m_cmdGetCallRecStatus
                .Parameters("@CallGuid").Value = CallGuid
                .Parameters("@OutRecStatus").Direction = ParameterDirection.Output
                .ExecuteNonQuery()
                intRecStatus = CType(.Parameters("@OutRecStatus").Value, Integer)
            End With

        Catch ex As Exception
            prvWriteTraceMessage("TeamQScriptData.GetCallRecordingStatus() ERROR: " & ex.Message)
            Throw
        End Try

        Return CType(intRecStatus, TeamQCallRecordingStatus)
    End Function
#End Region

#Region "UpdateCallRecordingStatus()"
    ''' <summary>
    ''' Sets the recording status and replaces the stored recording list. The trace includes the
    ''' list's XML only when a list is given.
    ''' </summary>
    Friend Sub UpdateCallRecordingStatus(CallGuid As Guid, NewRecordingStatus As TeamQCallRecordingStatus, ObjectRecordingList As XmlElement)
        '* Updates the Call Record recording status and recording list.

        Try
            If ObjectRecordingList Is Nothing Then
                prvWriteTraceMessage(String.Format("{0} Status={1}", "TeamQScriptData.UpdateCallRecordingStatus()", NewRecordingStatus))
            Else
                prvWriteTraceMessage(String.Format("{0} Status={1} Content={2}", _
                    "TeamQScriptData.UpdateCallRecordingStatus()", NewRecordingStatus, ObjectRecordingList.OuterXml))
            End If

            '* Set parameter values and run the query
            With m_cmdUpdateCallRecStatus
                .Parameters("@CallGuid").Value = CallGuid
                .Parameters("@NewRecStatus").Value = NewRecordingStatus
                ' If() evaluates only the branch it needs, so OuterXml is read only when the
                ' element exists. A missing list is stored as an empty string, not NULL.
                .Parameters("@ObjectRecordingList").Value = If(ObjectRecordingList Is Nothing, "", ObjectRecordingList.OuterXml)
                .ExecuteNonQuery()
            End With

        Catch ex As Exception
            prvWriteTraceMessage("TeamQScriptData.UpdateCallRecordingStatus() ERROR: " & ex.Message)
            Throw
        End Try
    End Sub
#End Region

#Region "AppendCallRecordingSegment()"
    ''' <summary>
    ''' Appends a recording segment list to the call. Unlike UpdateCallRecordingStatus there is no
    ''' Nothing check, and the list's OuterXml is read for the trace first. A Nothing list therefore
    ''' fails before the database is touched.
    ''' </summary>
    Friend Sub AppendCallRecordingSegment(CallGuid As Guid, ObjectRecordingList As XmlElement)
        '* Updates the recording list, appending the new segment to the
        ' existing call segment list.
        Try
            prvWriteTraceMessage(String.Format("{0} Content={1}",
                "TeamQScriptData.AppendCallRecordingSegment()", ObjectRecordingList.OuterXml))

            '* Set parameter values and run the query
            With m_cmdAppendCallRecSegment
                .Parameters("@CallGuid").Value = CallGuid
                .Parameters("@ObjectRecordingList").Value = ObjectRecordingList.OuterXml
                .ExecuteNonQuery()
            End With

        Catch ex As Exception
            prvWriteTraceMessage("TeamQScriptData.AppendCallRecordingSegment() ERROR: " & ex.Message)
            Throw
        End Try
    End Sub
#End Region

#Region "GetCallRecordingSessionStatus()"
    ''' <summary>
    ''' Reads the recording session status as an Integer and casts it to
    ''' TeamQCallRecordingSessionStatus. A NULL output fails the conversion and is traced and
    ''' rethrown.
    ''' </summary>
    Friend Function GetCallRecordingSessionStatus(CallGuid As Guid) As TeamQCallRecordingSessionStatus
        '* Set default called arguments
        Dim intSessionStatus As Integer = 0
        Try
            prvWriteTraceMessage("TeamQScriptData.GetCallRecordingSessionStatus()")
            '* Set parameter values and run the query
            With m_cmdGetCallRecSessionStatus
                .Parameters("@CallGuid").Value = CallGuid
                .Parameters("@OutSessionStatus").Direction = ParameterDirection.Output
                .ExecuteNonQuery()
                intSessionStatus = CType(.Parameters("@OutSessionStatus").Value, Integer)
            End With

        Catch ex As Exception
            prvWriteTraceMessage("TeamQScriptData.GetCallRecordingSessionStatus() ERROR: " & ex.Message)
            Throw
        End Try

        Return CType(intSessionStatus, TeamQCallRecordingSessionStatus)
    End Function
#End Region

#Region "SetCallRecordingDeleted()"
    ''' <summary>
    ''' Runs the mark-for-deletion procedure for the call's recording. The function returns True
    ''' only when the procedure returns 0.
    ''' </summary>
    Friend Function SetCallRecordingDeleted(CallGuid As Guid) As Boolean
        Dim blnReturnValue As Boolean = False

        Try
            prvWriteTraceMessage("TeamQScriptData.SetCallRecordingDeleted()")
            With m_cmdSetCallRecordingDeleted
                .Parameters("@CallGuid").Value = CallGuid
                .ExecuteNonQuery()
                If .Parameters("@ReturnCode").Value = 0 Then      'Success
                    blnReturnValue = True
                End If
            End With
        Catch ex As Exception
            prvWriteTraceMessage("TeamQScriptData.SetCallRecordingDeleted() ERROR: " & ex.Message)
            Throw
        End Try

        Return blnReturnValue
    End Function
#End Region

#Region "UpdateCallRecordingSessionStatus()"
    ''' <summary>
    ''' Sets the recording session status. A return code of 0 is traced as "Record updated" and any
    ''' other code as "Record not found". Nothing is returned and no exception is raised for a
    ''' missing record, so callers cannot tell the two apart.
    ''' </summary>
    Friend Sub UpdateCallRecordingSessionStatus(CallGuid As Guid, NewSessionStatus As TeamQCallRecordingSessionStatus)
        '* Updates the Call Record recording session status

        Try
            prvWriteTraceMessage(String.Format("{0} Status={1}", "TeamQScriptData.UpdateCallRecordingSessionStatus()", NewSessionStatus))

            '* Set parameter values and run the query
            With m_cmdUpdateCallRecSessionStatus
                .Parameters("@CallGuid").Value = CallGuid
                .Parameters("@NewSessionStatus").Value = NewSessionStatus
                .ExecuteNonQuery()

                If .Parameters("@ReturnCode").Value = 0 Then
                    prvWriteTraceMessage(String.Format("{0} Record updated", "TeamQScriptData.UpdateCallRecordingSessionStatus()"))
                Else
                    prvWriteTraceMessage(String.Format("{0} Record not found", "TeamQScriptData.UpdateCallRecordingSessionStatus()"))
                End If
            End With

        Catch ex As Exception
            prvWriteTraceMessage(String.Format("{0} ERROR: {1}", "TeamQScriptData.UpdateCallRecordingSessionStatus()", ex.Message))
            Throw
        End Try
    End Sub
#End Region

#End Region

#Region "GetCallStatus()"

    ''' <summary>
    ''' Fetches the status of the specified call in the queue
    ''' </summary>
    ''' <param name="CallGuid">GUID of the call</param>
    ''' <returns>TeamQCallStatus Enum or TeamQCallStatus.none</returns>
    ''' <remarks></remarks>
    Friend Function GetCallStatus(CallGuid As Guid) As TeamQCallStatus
        '* Set default called arguments
        Dim iCallStatus As TeamQCallStatus = TeamQCallStatus.Waiting
        ' Reuses the GetQueuedCallStatus command to read only the current status, skipping the
        ' prior status and the action details. A NoAgents result is reported as None.
        Try
            '* Set parameter values and run the query
            With m_cmdGetQueuedCallStatus
                .Parameters("@CallGuid").Value = CallGuid
                .ExecuteNonQuery()
                iCallStatus = CType(.Parameters("@OutStatus").Value, TeamQCallStatus)
                ' The mapping changes only NoAgents, which becomes None. Every other status is
                ' returned exactly as the procedure gave it.
                If iCallStatus = TeamQCallStatus.NoAgents Then iCallStatus = TeamQCallStatus.None
            End With

        Catch ex As Exception
            prvWriteTraceMessage("TeamQScriptData.GetCallStatus() ERROR: " & ex.Message)
            Throw
        End Try
        Return iCallStatus
    End Function
#End Region


    ''' <summary>
    ''' Forwards a trace line to the parent client's trace method, which every data method in the
    ''' class relies on.
    ''' </summary>
    Private Sub prvWriteTraceMessage(strTraceMessage As String)
        '* Writes a descriptive message to the trace listener(s)

        If m_parent Is Nothing Then
            ' With no parent, tracing throws InvalidOperationException. The data methods also
            ' trace inside their Catch blocks, so in that state this exception would replace the
            ' original error.
            Throw New InvalidOperationException("WriteTraceMessage() Parent object not set. TraceMessage='" & strTraceMessage & "'")
        Else
            m_parent._writeTraceMessage(strTraceMessage)
        End If
    End Sub

End Class
