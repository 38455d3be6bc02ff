Option Strict On
Option Explicit On

''' <summary>
''' Owns the reports program's data object: opens it on a connection string, closes it, and hands
''' its trace text on to the method set in TraceMessageMethod.
''' </summary>
Friend Class TeamQReportsClient
    Friend Delegate Sub TraceMessageDelegate(TraceMessage As String)

    Private m_data As TeamQReportsData
    Private m_traceMessageCallback As TraceMessageDelegate

    Friend ReadOnly Property ReportsData As TeamQReportsData
        Get
            Return m_data
        End Get
    End Property

    Friend Property TraceMessageMethod As TraceMessageDelegate
        Get
            Return Me.m_traceMessageCallback
        End Get
        Set(value As TraceMessageDelegate)
            Me.m_traceMessageCallback = value
        End Set
    End Property

    ''' <summary>
    ''' An empty connection string throws before anything is traced. A data object that is already
    ''' open is shut down first, so a second Startup reopens the connection. Any failure is traced
    ''' and rethrown.
    ''' </summary>
    Friend Sub Startup(connectionString As String)
        If String.IsNullOrEmpty(connectionString) Then
            Throw New InvalidOperationException("TeamQReportsClient.Startup() Connection string not specified or configured")
        End If
        Try
            If (Me.m_data IsNot Nothing) Then
                Shutdown()
            End If
            m_data = New TeamQReportsData(Me)
            Dim connectionInfo As New SqlConnectionStringBuilder(connectionString)
            If connectionInfo.ContainsKey("Password") AndAlso Not String.IsNullOrEmpty(connectionInfo.Password) Then
                ' The masking applies only to the traced copy; for example, Password=abc is traced
                ' as Password=********, while OpenDataConnection receives the original string.
                connectionInfo.Password = "********"
            End If
            _writeTraceMessage("TeamQReportsClient.Startup() OpenDataConnection(" & connectionInfo.ConnectionString & ")")
            m_data.OpenDataConnection(connectionString)
        Catch ex As Exception
            _writeTraceMessage("TeamQReportsClient.Startup() ERROR: " & ex.Message)
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' With nothing open this does nothing, and clearing m_data makes a second call do nothing as
    ''' well.
    ''' </summary>
    Friend Sub Shutdown()
        If Me.m_data IsNot Nothing Then
            _writeTraceMessage("TeamQReportsClient.Shutdown() CloseDataConnection()")
            m_data.CloseDataConnection()
            m_data = Nothing
        End If
    End Sub

    Friend Sub _writeTraceMessage(strTraceMessage As String)
        ' With no callback set, trace messages are dropped.
        If m_traceMessageCallback IsNot Nothing Then
            m_traceMessageCallback(strTraceMessage)
        End If
    End Sub
End Class
