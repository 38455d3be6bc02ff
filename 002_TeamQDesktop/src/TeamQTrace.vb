' Writes timestamped, thread-tagged trace lines to a daily text file in a given folder, and
' reports its own failures to the Windows Application event log. TraceStart must run first: it
' registers the event source, opens the file for appending and arms a one-shot timer. At the next
' midnight that timer calls TraceStop and then TraceStart to roll over to a new file. The
' level-gated Trace methods all pass through prvWriteTraceMessage, which serializes writes through
' a single-slot semaphore shared with TraceStop. If the event source cannot be registered, tracing
' is turned off and event logging is suppressed.
Option Strict On
Option Explicit On
Option Infer Off

Imports System.IO
Imports System.Threading

Friend Module TeamQTrace
    ''' <summary>
    ''' The levels are ordered so each Trace method can test with a greater-than comparison. For
    ''' example, TraceDebug writes only at Debug or Verbose. NoTrace is an alias of None.
    ''' </summary>
    Friend Enum TraceLevelConstants
        TraceLevelNone = 0
        TraceLevelError
        TraceLevelEvent
        TraceLevelDebug
        TraceLevelVerbose
        NoTrace = TraceLevelNone
    End Enum

    Private Const EVENT_LOG_SOURCE As String = "TeamQDesktop"
    Private Const EVENT_LOG_NAME As String = "Application"
    Private Const FILE_NAME_DATE_FORMAT As String = "yyMMdd"
    Private Const FILE_EXTENSION As String = "txt"
    Public Const TRACE_MSG_DATE_FORMAT As String = "MM/dd/yy HH:mm:ss.fff"
    ''' <summary>
    ''' This is the number of milliseconds a writer waits for the semaphore before it drops its line
    ''' and logs a warning.
    ''' </summary>
    Private Const LOG_SEM_WAIT As Integer = 1000

    Private m_intTraceLevel As TraceLevelConstants = TraceLevelConstants.TraceLevelNone
    ''' <summary>
    ''' This starts as True so prvLogEvent uses the event log until TraceStart finds that the source
    ''' cannot be registered.
    ''' </summary>
    Private m_blnEventLogSourceExists As Boolean = True
    Private m_objFS As Microsoft.VisualBasic.MyServices.FileSystemProxy = My.Computer.FileSystem
    Private m_strTraceFile As String
    Private m_objFile As StreamWriter = Nothing
    Private WithEvents m_MaintenanceTimer As System.Threading.Timer
    Private m_LogSem As SemaphoreSlim

    Friend Property TraceLevel() As TraceLevelConstants
        Get
            Return m_intTraceLevel
        End Get
        Set(intTraceLevel As TraceLevelConstants)
            m_intTraceLevel = intTraceLevel
            ' The change is logged only while a file is open. Before TraceStart, the new level is
            ' just stored.
            If m_objFile IsNot Nothing Then prvWriteTraceMessage("TraceLevel = " & m_intTraceLevel.ToString)
        End Set
    End Property

    Friend Sub TraceStart(strTraceFolderFullPath As String)

        Try
            ' Registering a source needs administrator rights. Without them a SecurityException is
            ' caught, and both tracing and event logging stay off.
            If Not EventLog.SourceExists(EVENT_LOG_SOURCE) Then
                EventLog.CreateEventSource(EVENT_LOG_SOURCE, EVENT_LOG_NAME)
            End If
        Catch SecEx As Security.SecurityException
            MessageBox.Show("Unable to create event log source. The program must be run with Administrator privileges at least one time in order to enable logging and tracing.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            m_intTraceLevel = TraceLevelConstants.TraceLevelNone
            m_blnEventLogSourceExists = False
            Exit Sub
        End Try
        ' The semaphore is created once and kept across restarts, so the midnight rollover reuses
        ' the same one.
        If m_LogSem Is Nothing Then m_LogSem = New SemaphoreSlim(1)
        Try
            Dim nCount As Integer = 0
            Dim strPrefix As String = String.Format("{0}_", Diagnostics.Process.GetCurrentProcess.ProcessName)
            ' The file name has the form ProcessName_yyMMdd.txt.
            m_strTraceFile = m_objFS.CombinePath(strTraceFolderFullPath,
                                                 String.Format("{0}{1}.{2}",
                                                               strPrefix,
                                                               Now.ToString(FILE_NAME_DATE_FORMAT),
                                                               FILE_EXTENSION))

            ' An IOException, such as when another process holds the file, moves to suffixed names
            ' _000 through _999. When that name also fails, the exception is rethrown, and the
            ' outer handler disables tracing.
            Do
                Try
                    m_objFile = m_objFS.OpenTextFileWriter(m_strTraceFile, True)
                    Exit Do
                Catch ex As IOException
                    m_strTraceFile = m_objFS.CombinePath(strTraceFolderFullPath,
                                                        String.Format("{0}{1}_{2:000}.{3}",
                                                                      strPrefix,
                                                                      Now.ToString(FILE_NAME_DATE_FORMAT),
                                                                      nCount,
                                                                      FILE_EXTENSION))
                    nCount += 1
                    If nCount > 999 Then Throw
                End Try
            Loop

            ' Each line reaches the file at once, so nothing is lost if the process ends without
            ' TraceStop.
            m_objFile.AutoFlush = True
            prvWriteTraceMessage(String.Format("Tracing started. {0} (PID={1})", m_intTraceLevel.ToString, Diagnostics.Process.GetCurrentProcess.Id))
            prvStartMaintenanceTimer()
        Catch ex As Exception
            prvLogEvent("Unable to open trace file " & m_strTraceFile & ". " & ex.Message, EventLogEntryType.Error)
            ' Setting the level to None makes every later Trace call skip writing.
            m_intTraceLevel = TraceLevelConstants.TraceLevelNone
        End Try

    End Sub

    Friend Sub TraceStop()
        Try
            If m_objFile IsNot Nothing Then
                ' The message is written before taking the semaphore because prvWriteTraceMessage
                ' acquires it itself. Holding it first would make that write time out.
                prvWriteTraceMessage("Tracing stopped")
                ' This wait has no timeout, so closing waits for any write already in progress.
                m_LogSem.Wait()
                Try
                    m_objFile.Flush()
                    m_objFile.Close()
                    m_objFile = Nothing
                Finally
                    m_LogSem.Release()
                End Try
            End If
        Catch ex As Exception
            prvLogEvent("Error closing trace file " & m_strTraceFile & ". " & ex.Message, EventLogEntryType.Error)
        Finally
            ' The semaphore is kept and reused by TraceStart on restart.
            If m_MaintenanceTimer IsNot Nothing Then m_MaintenanceTimer.Dispose()
            m_MaintenanceTimer = Nothing
        End Try
    End Sub

    Friend Sub TraceEvent(strEventText As String)
        ' Event text is written only at Event level and above.
        If m_intTraceLevel > TraceLevelConstants.TraceLevelError Then prvWriteTraceMessage(strEventText)
    End Sub

    Friend Sub TraceWarning(strWarningText As String)
        ' Warnings are written at every level except None.
        If m_intTraceLevel > TraceLevelConstants.TraceLevelNone Then prvWriteTraceMessage("WARNING: " & strWarningText)
    End Sub

    Friend Sub TraceError(strErrorText As String, Optional intErrorCode As Integer = -1)
        If m_intTraceLevel > TraceLevelConstants.TraceLevelNone Then
            ' The default of -1 means no code. Otherwise the code is appended, so error 5 gives
            ' "ERROR: text [5]".
            If intErrorCode = -1 Then
                prvWriteTraceMessage("ERROR: " & strErrorText)
            Else
                prvWriteTraceMessage("ERROR: " & strErrorText & " [" & Format(intErrorCode) & "]")
            End If
        End If
    End Sub

    Friend Sub TraceDebug(strDebugText As String)
        If m_intTraceLevel > TraceLevelConstants.TraceLevelEvent Then prvWriteTraceMessage(strDebugText)
    End Sub

    Friend Sub TraceVerbose(strDebugText As String)
        If m_intTraceLevel > TraceLevelConstants.TraceLevelDebug Then prvWriteTraceMessage(strDebugText)
    End Sub

    Friend Sub LogEvent(strEventText As String, Optional EventType As EventLogEntryType = EventLogEntryType.Information)
        prvLogEvent(strEventText, EventType)
    End Sub

    Private Sub prvWriteTraceMessage(strTraceMessage As String)

        ' The thread id is padded to four digits, so thread 7 appears as [0007].
        Dim strMsg As String = Now.ToString(TRACE_MSG_DATE_FORMAT) & " [" & Threading.Thread.CurrentThread.ManagedThreadId.ToString("0000") & "] " & strTraceMessage

        Try
            ' If the semaphore is not acquired within LOG_SEM_WAIT, the line is lost and only an
            ' event-log warning records it.
            If m_LogSem.Wait(LOG_SEM_WAIT) Then
                Try
                    ' The file may already have been closed by TraceStop, so the write is skipped
                    ' when it is Nothing.
                    If m_objFile IsNot Nothing Then m_objFile.WriteLine(strMsg)
                Finally
                    m_LogSem.Release()
                End Try
            Else
                prvLogEvent("Timeout writing to trace file " & m_strTraceFile, EventLogEntryType.Warning)
            End If
        Catch ex As Exception
            prvLogEvent("Unable to write to trace file " & m_strTraceFile & ". " & ex.Message, EventLogEntryType.Error)
        End Try
    End Sub

    Private Sub prvLogEvent(strEventText As String, EventType As EventLogEntryType)
        ' Once source registration has failed, event messages are silently discarded.
        If m_blnEventLogSourceExists Then EventLog.WriteEntry(EVENT_LOG_SOURCE, strEventText, EventType)
    End Sub

    'Starts a timer that is set for 12:00:00.000 (midnight) each day. When this expires, the file will be closed and a new file will be opened.
    Private Sub prvStartMaintenanceTimer()
        m_MaintenanceTimer = New System.Threading.Timer(AddressOf prvMaintenanceTimerElapsed)
        ' The interval runs from now to the next midnight, so a call at 23:30 gives 30 minutes.
        Dim intervalMs As TimeSpan = Convert.ToDateTime(DateAdd(DateInterval.Day, 1, Today).ToString("yyyy-MM-dd 00:00")).Subtract(Now)
        ' A period of -1 ms makes the timer fire once. Each TraceStart arms a fresh one.
        m_MaintenanceTimer.Change(intervalMs, New TimeSpan(0, 0, 0, 0, -1))
    End Sub

    'Called when maintenance timer expires. Will close the past days log file and start a new log file.
    Private Sub prvMaintenanceTimerElapsed(sender As Object)
        ' This runs on a thread-pool thread. The folder is recovered from the current file path,
        ' so the new day's file goes to the same place.
        TraceStop()
        TraceStart(Path.GetDirectoryName(m_strTraceFile))
    End Sub
End Module
