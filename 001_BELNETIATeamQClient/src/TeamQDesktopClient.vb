' Wraps a TeamQDesktopData object with a start and stop lifecycle and optional trace output.
' Startup stores the connection string, calls Shutdown on any earlier data object, creates a new
' one tied to this client, opens its connection and caches the system settings it returns.
' Shutdown closes the connection and drops the data object. Each step reports through an optional
' caller-supplied delegate. DesktopData is Nothing until Startup runs and again after Shutdown,
' while SystemSettings keeps its last value.
Option Strict On
Option Explicit On

Imports System.Data.SqlClient

Friend Class TeamQDesktopClient
    Private Const MODULE_NAME As String = "TeamQDesktopClient"

    Friend Delegate Sub TraceMessageDelegate(TraceMessage As String)

    Private m_data As TeamQDesktopData
    Private m_connectionString As String
    Private m_traceMessageCallback As TraceMessageDelegate
    Private m_systemSettings As TeamQSystemSettings

    Public Sub New()

    End Sub

    Friend ReadOnly Property DesktopData As TeamQDesktopData
        Get
            Return m_data
        End Get
    End Property

    Friend ReadOnly Property SystemSettings As TeamQSystemSettings
        Get
            Return m_systemSettings
        End Get
    End Property

    Public Property ConnectionString As String
        Get
            Return m_connectionString
        End Get
        Set(value As String)
            m_connectionString = value
        End Set
    End Property

    Friend Property TraceMessageMethod As TraceMessageDelegate
        Get
            Return Me.m_traceMessageCallback
        End Get
        Set(value As TraceMessageDelegate)
            Me.m_traceMessageCallback = value
        End Set
    End Property

    Public Sub Startup()
        ' Uses the stored ConnectionString, so that property must be set first or the overload
        ' below throws InvalidOperationException.
        Startup(m_connectionString)
    End Sub

    Public Sub Startup(connectionString As String)
        ' The value is stored before it is checked, so even an empty string replaces the earlier
        ' connection string.
        Me.m_connectionString = connectionString
        If String.IsNullOrEmpty(Me.m_connectionString) Then
            Throw New InvalidOperationException("TeamQDesktopClient.Startup() Connection string not specified or configured")
        End If
        Try
            ' Calling Startup a second time closes the current connection first, so a client holds
            ' at most one data object.
            If (Me.m_data IsNot Nothing) Then
                Shutdown()
            End If
            m_data = New TeamQDesktopData(Me)
            ' The builder works on its own copy of the string, so masking the password affects
            ' only the trace line and not the string opened below. For example, Password=abc is
            ' logged as Password=********.
            Dim connectionInfo As New SqlConnectionStringBuilder(Me.m_connectionString)
            If connectionInfo.ContainsKey("Password") AndAlso Not String.IsNullOrEmpty(connectionInfo.Password) Then
                connectionInfo.Password = "********"
            End If
            _writeTraceMessage("TeamQDesktopClient.Startup() OpenDataConnection(" & connectionInfo.ConnectionString & ")")
            m_data.OpenDataConnection(Me.m_connectionString)
            Me.m_systemSettings = m_data.GetSystemSettings
        Catch ex As Exception
            _writeTraceMessage("TeamQDesktopClient.Startup() ERROR: " & ex.Message)
            Throw
        End Try
    End Sub

    Public Sub Shutdown()
        Try
            If Me.m_data IsNot Nothing Then
                _writeTraceMessage("TeamQDesktopClient.Shutdown() CloseDataConnection()")
                m_data.CloseDataConnection()
                ' Clearing the reference lets a later Startup skip Shutdown. If
                ' CloseDataConnection throws, the reference stays set.
                m_data = Nothing
            End If
        Catch ex As Exception
            _writeTraceMessage("TeamQDesktopClient.Shutdown() ERROR: " & ex.Message)
            Throw
        End Try
    End Sub

    Friend Sub _writeTraceMessage(strTraceMessage As String)
        ' With no callback assigned, trace messages are dropped.
        If m_traceMessageCallback IsNot Nothing Then
            m_traceMessageCallback(strTraceMessage)
        End If
    End Sub
End Class
