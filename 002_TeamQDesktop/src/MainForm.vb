' Declares the state of the desktop's main window: its call-recording toolbar controls, string
' constants for image keys and agent and call statuses, and the fields shared by the window's
' code. The fields cover the client and data objects, SQL commands with their query-notification
' dependencies, the tables and binding sources behind the grids, child management forms, sound
' players and wait handles. Almost every reference field starts as Nothing, so it must be assigned
' before use. The constructor builds the controls first, and Dispose releases the component
' container before the base form.
Imports System.Runtime.InteropServices
Imports System.Security.Permissions

Imports BELNETIA.TeamQClient
Imports CXWebServices

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' The recording and toolstrip-view items are declared WithEvents, so handler methods can
    ''' attach to their events with Handles clauses.
    ''' </summary>
    Friend WithEvents ToolStripCallRecordingLabel As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripButtonStartRec As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButtonStopRec As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButtonEraseRec As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButtonSaveRec As System.Windows.Forms.ToolStripButton
    Friend WithEvents ViewToolStripsMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ViewToolStripsStandardMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ViewToolStripsCallRecordingMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripButtonConfigureCallRecording As System.Windows.Forms.ToolStripButton
    Friend WithEvents ManageRecordingsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

#Region " Constants "

    Private Const IMAGE_KEY_EXIT As String = "Exit"
    Private Const IMAGE_KEY_HANGUP As String = "Hangup"
    Private Const IMAGE_KEY_HOLD As String = "Hold"
    Private Const IMAGE_KEY_LOGOFF As String = "Logoff"
    Private Const IMAGE_KEY_LOGON As String = "Logon"
    Private Const IMAGE_KEY_MESSAGE As String = "Message"
    Private Const IMAGE_KEY_NEXT_CALL As String = "Next Call"
    Private Const IMAGE_KEY_PAUSE As String = "Pause"
    Private Const IMAGE_KEY_RESUME As String = "Resume"
    Private Const IMAGE_KEY_REDIRECT As String = "Redirect"
    Private Const IMAGE_KEY_RELEASE = "Release"
    Private Const IMAGE_KEY_TAKE_CALL As String = "Take Call"
    Private Const IMAGE_KEY_MAKE_BUSY As String = "Make Busy"
    Private Const IMAGE_KEY_AGENT_BUSY As String = "Agent Busy"

    ''' <summary>
    ''' Statuses are kept as plain strings and compared as text. The same word can mean different
    ''' things in each group: "Pending" is both AGENT_STATUS_PENDING and CALL_STATUS_NONE, and
    ''' "Waiting", "Connected" and "WrapUp" appear in both the agent and call groups.
    ''' </summary>
    Private Const AGENT_STATUS_CONNECTED As String = "Connected"
    Private Const AGENT_STATUS_IDLE As String = "Idle"
    Private Const AGENT_STATUS_MONITORING As String = "Monitoring"
    Private Const AGENT_STATUS_SIGNEDOUT As String = "SignedOut"
    Private Const AGENT_STATUS_TAKING As String = "Taking"
    Private Const AGENT_STATUS_XFRABORT As String = "TransferAborted"
    Private Const AGENT_STATUS_WAITING As String = "Waiting"
    Private Const AGENT_STATUS_WRAPUP As String = "WrapUp"
    Private Const AGENT_STATUS_BUSY As String = "Busy"
    Private Const AGENT_STATUS_RECONNECTING As String = "Reconnecting"
    Private Const AGENT_STATUS_FORCED As String = "Forced"
    Private Const AGENT_STATUS_PENDING As String = "Pending"
    Private Const AGENT_STATUS_MAKING As String = "Making"

    Private Const CALL_STATUS_AGENTREADY As String = "AgentReady"
    Private Const CALL_STATUS_MESSAGE As String = "Message"
    Private Const CALL_STATUS_ROUTE As String = "Routing"
    Private Const CALL_STATUS_PROMPTING As String = "Prompting"
    Private Const CALL_STATUS_WAITING As String = "Waiting"
    Private Const CALL_STATUS_CONNECTED As String = "Connected"
    Private Const CALL_STATUS_ONHOLD As String = "OnHold"
    Private Const CALL_STATUS_NONE As String = "Pending"
    Private Const CALL_STATUS_WRAPUP As String = "WrapUp"

    ''' <summary>
    ''' 10 * 1000 gives 10000 milliseconds, a ten-second wait on the data-refresh semaphore.
    ''' </summary>
    Private Const DATA_SEM_WAIT As Integer = 10 * 1000 '10 secs, units = msecs
    ''' <summary>
    ''' If each of the 20 retries waited the full 1000 ms, one transaction could spend 20 × 1000 =
    ''' 20000 ms, twenty seconds, in delays alone.
    ''' </summary>
    Private Const XACT_DEADLOCK_RETRIES As Integer = 20
    Private Const XACT_MAX_RETRY_DELAY As Integer = 1 * 1000 '1 sec, units = msec

#End Region

#Region " Local Storage "

    Friend m_platformName As String
    Friend m_platformFullName As String
    Friend m_productName As String
    Friend m_productFullName As String
    Friend m_companyName As String
    Friend m_productVersion As String

    ''' <summary>
    ''' Both start as Nothing, so any code that reads them before they are assigned gets a null
    ''' reference.
    ''' </summary>
    Friend m_objTQClient As TeamQDesktopClient = Nothing
    Friend m_objDB As TeamQDesktopData = Nothing
    Friend m_ServerTimeOffset As Integer = 0
    ''' <summary>
    ''' Assigning Nothing to a DateTimeOffset structure gives its default value, the minimum date
    ''' with a zero offset, not a null.
    ''' </summary>
    Friend m_ServerDateTimeOffset As DateTimeOffset = Nothing

    ''' <summary>
    ''' The semaphore is not created here and stays Nothing until assigned.
    ''' </summary>
    Private m_DataRefreshSem As System.Threading.SemaphoreSlim

#Region " System Tray "

#End Region

    Private m_FormHelpProvider As HelpProvider = Nothing
    ''' <summary>
    ''' Each management form reference stays Nothing until that form is created.
    ''' </summary>
    Private m_ManageAgentsForm As ManageAgentsForm = Nothing
    Private m_ManageTeamsForm As ManageTeamsForm = Nothing
    Private m_ManageUsersForm As ManageUsersForm = Nothing
    Private m_ManageLogsForm As ManageLogsForm = Nothing
    Private m_ManageRecordingsForm As ManageRecordingsForm = Nothing
    Private m_ManageBusyCodesForm As ManageBusyCodesForm = Nothing
    Private m_ManageQueuesForm As ManageQueuesForm = Nothing

    Private m_CallNotesForm As CallNotesForm = Nothing

    Private m_Agent As TeamQDesktopData.TeamQDesktopAgent = Nothing
    Private m_AgentIsAdministrator As Boolean = False
    Private m_AgentIsSupervisor As Boolean = False
    Private m_AgentTeamQRole As CXTeamQRoles = CXTeamQRoles.None

    Private m_DatabaseUserName As String = ""

    Private m_WindowStateToRestore As System.Windows.Forms.FormWindowState = FormWindowState.Normal

    ''' <summary>
    ''' The call ID starts at -1 instead of 0, and its wrap-up threshold starts at 0.
    ''' </summary>
    Private m_LastConnectedCallID As Integer = -1
    Private m_LastConnectedCallWrapupThreshold As Integer = 0

    ''' <summary>
    ''' There are eight command fields: four for data and four for notifications. Agents, call queue
    ''' and memberships have both kinds, teams has only a data command and code assignments only a
    ''' notification command.
    ''' </summary>
    Private m_cmdGetAgentData As SqlClient.SqlCommand = Nothing
    Private m_cmdGetAgentNotification As SqlClient.SqlCommand = Nothing
    Private m_cmdGetCallQueueData As SqlClient.SqlCommand = Nothing
    Private m_cmdGetCallQueueNotification As SqlClient.SqlCommand = Nothing
    Private m_cmdGetMembershipsData As SqlClient.SqlCommand = Nothing
    Private m_cmdGetMembershipsNotification As SqlClient.SqlCommand = Nothing
    Private m_cmdGetTeamsData As SqlClient.SqlCommand = Nothing
    Private m_cmdGetCodeAssignmentsNotification As SqlClient.SqlCommand = Nothing

    Private m_AgentsDataTable As DataTable = Nothing
    Private m_CallQueueDataTable As DataTable = Nothing
    Private m_AgentsTableBindingSource As BindingSource = Nothing
    Private m_CallQueueTableBindingSource As BindingSource = Nothing
    Private m_CallbacksBindingSource As BindingSource = Nothing

    ''' <summary>
    ''' A SqlDependency raises OnChange at most once, so each of these five must be replaced with a
    ''' new dependency after it fires if change notifications are to continue.
    ''' </summary>
    Private m_AgentsDependency As SqlClient.SqlDependency
    Private m_CallQueueDependency As SqlClient.SqlDependency
    Private m_TeamsDependency As SqlClient.SqlDependency
    Private m_MembershipsDependency As SqlClient.SqlDependency
    Private m_CodeAssignmentsDependency As SqlClient.SqlDependency

    Private m_decryptedConnectionString As String
    Private m_userSecurityCode As String

    ''' <summary>
    ''' SqlDependency.Start must be called with a connection string before dependencies can receive
    ''' notifications, and SqlDependency.Stop takes the same string, so both values are kept side by
    ''' side.
    ''' </summary>
    Private m_DependencyStarted As Boolean = False
    Private m_DependencyConnectionString As String = ""
    Private m_NotifyList As CCallNotifications

    Private m_SoundPlayerNewCall As System.Media.SoundPlayer
    Private m_SoundPlayerThreshold As System.Media.SoundPlayer

    Private m_UIPermissionAllWindows As UIPermission

    Private m_waitEventObject As System.Threading.ManualResetEventSlim

    Private m_sqlAssemblyVersion11011 As New Version(1, 1, 0, 11)

    Private m_LineJoinSupport As CXLineJoinSupport = Nothing
    Private m_EnvisionClient As CEnvisionClient = Nothing

#End Region

    ''' <summary>
    ''' InitializeComponent runs first, so the designer-created controls exist before any other
    ''' constructor code touches them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes MyBase.Dispose run even if disposing the component container
        ' throws. When disposing is False, the managed components are left alone and only the base
        ' form is disposed.
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
