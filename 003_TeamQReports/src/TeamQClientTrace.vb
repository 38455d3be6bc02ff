Option Strict On
Option Explicit On

Imports Microsoft.VisualBasic.MyServices
Imports System.Diagnostics
Imports System.IO
Imports System.Threading

''' <summary>
''' Daily trace log for the process. It writes one text file per day, uses a semaphore opened by
''' name around each write, and reports problems to the Windows Application event log.
''' </summary>
Friend Module TeamQClientTrace

#Region "Constants"
    Private Const EVENT_LOG_NAME As String = "Application" ' NOTE: Cannot be an enumerated value
    Private Const FILE_NAME_DATE_FORMAT As String = "yyMMdd" ' Date format in log file name.
    Private Const FILE_EXTENSION As String = "txt" ' Extension for log file name.
    Public Const TRACE_MSG_DATE_FORMAT As String = "MM/dd/yy HH:mm:ss.fff" ' Date format for log() time portion.
    Private Const LOG_SEM_NAME As String = "LogFileSem" ' International name for the log file semaphore.
    ''' <summary>
    ''' Each write waits up to this many milliseconds. On timeout the line is dropped and a warning
    ''' goes to the event log.
    ''' </summary>
    Private Const LOG_SEM_WAIT As Integer = 1000 ' Wait time for log semaphore; 0 = no wait
#End Region ' Constants

#Region "Enumerations"
    ''' <summary>
    ''' Levels are ordered. Error and warning lines are written at level 1 and up, Event at 2 and
    ''' up, Debug at 3 and up, and Verbose only at 4. The default of None writes nothing until the
    ''' level is set.
    ''' </summary>
    Enum TraceLevelConstants
        TraceLevelNone = 0
        TraceLevelError = 1
        TraceLevelEvent = 2
        TraceLevelDebug = 3
        TraceLevelVerbose = 4
    End Enum 'TraceLevelConstants 
#End Region ' Enumerations

#Region "Private Data"

    ' Local logging variables
    Private m_intTraceLevel As TraceLevelConstants = TraceLevelConstants.TraceLevelNone
    Private m_strTraceFile As String
    Private m_strEventLogSource As String = ""
    ''' <summary>
    ''' Starts True, so event log writes are attempted before TraceStart runs. Only a failed source
    ''' creation clears it.
    ''' </summary>
    Private m_blnEventLogSourceExists As Boolean = True
    Private WithEvents m_MaintenanceTimer As System.Threading.Timer

    ' Semaphore for reading and writing the configuration settings and log file
    Private m_LogSem As CSemaphore

    ' File System Object for file support functions
    Private m_objFS As FileSystemProxy = My.Computer.FileSystem

    ' Persistent connection to the trace file
    Private m_objFile As StreamWriter = Nothing

    ' Guards the trace file and semaphore against the day rollover
    Private ReadOnly m_objTraceLock As New Object

#End Region ' Private Data

    ' Represents the TraceLevel setting.
    '
    Friend Property TraceLevel As TraceLevelConstants
        Set(value As TraceLevelConstants)
            m_intTraceLevel = value
            ' The change is recorded in the trace only while a file is open.
            If Not m_objFile Is Nothing Then _
                prvWriteTraceMessage("TraceLevel = " & m_intTraceLevel.ToString)
        End Set
        Get
            Return m_intTraceLevel
        End Get
    End Property


#Region "Process"

    ''' <summary>
    ''' Must run before any trace call that passes the level check. Until it runs, writes fail and
    ''' are reported to the event log as errors.
    ''' </summary>
    Friend Sub TraceStart(
        strTraceFolderFullPath As String)

        ' Initialize the Windows Event Viewer Source
        m_strEventLogSource = My.Application.Info.AssemblyName

        ' Can we create an event log entry?
        Try
            If Not EventLog.SourceExists(m_strEventLogSource) Then
                ' Create the Event Viewer source and log name.
                EventLog.CreateEventSource(m_strEventLogSource, EVENT_LOG_NAME)
            End If
        Catch ex As Security.SecurityException
            ' Error: Insufficient privilege
            MessageBox.Show("Unable to create event log source. The program must be run with " &
                "Administrator privileges at least one time in order to enable logging and " &
                "tracing.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            m_intTraceLevel = TraceLevelConstants.TraceLevelNone
            m_blnEventLogSourceExists = False
            Exit Sub
        End Try


        ' Initialize and open the Log File semaphore
        m_LogSem = New CSemaphore
        m_LogSem.Open(LOG_SEM_NAME)


        ' Create the full path to the trace file. Use separate name for diagnostic trace.
        Dim strFileNamePrefix As String = String.Format("{0}_", My.Application.Info.AssemblyName)
        ' Gives one file per day and assembly, e.g. an assembly named "Reports" writes "Reports_"
        ' plus the yyMMdd date plus ".txt".
        m_strTraceFile = m_objFS.CombinePath(strTraceFolderFullPath, strFileNamePrefix & Now.ToString(FILE_NAME_DATE_FORMAT) & "." & FILE_EXTENSION)

        ' Open the trace file persistently, so multiple-machine readers can
        ' read the entries while they are being written.
        Try
            ' Opens in append mode, so a restart on the same day continues the same file.
            ' AutoFlush makes each line visible to readers at once.
            m_objFile = m_objFS.OpenTextFileWriter(m_strTraceFile, True)
            m_objFile.AutoFlush = True
            prvWriteTraceMessage("Tracing started. " & m_intTraceLevel.ToString)
            ' Start the day rollover timer.
            prvStartMaintenanceTimer()
        Catch ex As IOException
            ' If the day's file cannot be opened, a "_1" file for the same day is tried. If that
            ' also fails, tracing stops for the run.
            Try
                ' The trace file is already open, possibly due to a tracelevel
                ' being specified in the config file at startup.
                m_strTraceFile = m_objFS.CombinePath(strTraceFolderFullPath, strFileNamePrefix & Now.ToString(FILE_NAME_DATE_FORMAT) & "_1." & FILE_EXTENSION)
                m_objFile = m_objFS.OpenTextFileWriter(m_strTraceFile, True)
                m_objFile.AutoFlush = True
                prvWriteTraceMessage("Tracing started. " & m_intTraceLevel.ToString)
                ' Start the day rollover timer.
                prvStartMaintenanceTimer()
            Catch exx As Exception
                ' Try logging the error to the event viewer.
                prvLogEvent("Unable to open trace file " & m_strTraceFile & ". " & exx.Message, EventLogEntryType.Error)
                ' Don't let a file logging error stop a app run. Just don't do logging.
                m_intTraceLevel = TraceLevelConstants.TraceLevelNone
            End Try
        Catch ex As Exception
            ' Try logging the error to the event viewer.
            prvLogEvent("Unable to open trace file " & m_strTraceFile & ". " & ex.Message, EventLogEntryType.Error)
            ' Don't let a file logging error stop a app run. Just don't do logging.
            m_intTraceLevel = TraceLevelConstants.TraceLevelNone
        End Try


    End Sub

    Friend Sub TraceStop()

        ' Close the log file if it is open.
        If Not m_objFile Is Nothing Then
            ' The stop line is written while the file is still open.
            prvWriteTraceMessage("Tracing stopped")
            m_objFile.Flush()
            m_objFile.Close()
            m_objFile = Nothing
        End If

        ' Close semaphores still open.
        If Not m_LogSem Is Nothing Then
            m_LogSem.Close()
        End If

        ' Discontinue the day rollover timer.
        If Not m_MaintenanceTimer Is Nothing Then
            m_MaintenanceTimer.Dispose()
            m_MaintenanceTimer = Nothing
        End If

    End Sub


    Friend Sub TraceEvent(strEventText As String)
        If m_intTraceLevel <= TraceLevelConstants.TraceLevelError Then Exit Sub
        prvWriteTraceMessage(strEventText)
    End Sub

    Friend Sub TraceWarning(strWarningText As String)
        If m_intTraceLevel <= TraceLevelConstants.TraceLevelNone Then Exit Sub
        prvWriteTraceMessage("WARNING: " & strWarningText)
    End Sub

    ''' <summary>
    ''' -1 means no code, so a real code of -1 is never shown in brackets.
    ''' </summary>
    Friend Sub TraceError(strErrorText As String, Optional intErrorCode As Integer = -1)
        If m_intTraceLevel <= TraceLevelConstants.TraceLevelNone Then Exit Sub

        If intErrorCode = -1 Then
            prvWriteTraceMessage("ERROR: " & strErrorText)
        Else
            prvWriteTraceMessage("ERROR: " & strErrorText & " [" & Format(intErrorCode, "") & "]")
        End If
    End Sub

    Friend Sub TraceDebug(strDebugText As String)
        If m_intTraceLevel <= TraceLevelConstants.TraceLevelEvent Then Exit Sub
        prvWriteTraceMessage(strDebugText)
    End Sub

    Friend Sub TraceVerbose(strDebugText As String)
        If m_intTraceLevel <= TraceLevelConstants.TraceLevelDebug Then Exit Sub
        prvWriteTraceMessage(strDebugText)
    End Sub

#End Region ' Process

#Region "Events"

    Friend Sub LogEvent(strEventText As String, Optional EventType As EventLogEntryType = EventLogEntryType.Information)
        prvLogEvent(strEventText, EventType)
    End Sub

#End Region ' Events

#Region "Private Functions"

    ' Writes to the trace file.
    Private Sub prvWriteTraceMessage(strTraceMessage As String)
        ' Create the log message.
        Dim strMsg As String = Now.ToString(TRACE_MSG_DATE_FORMAT) & " [" &
            Threading.Thread.CurrentThread.ManagedThreadId.ToString("0000") & "] " &
            strTraceMessage

        ' Log the message in a semaphore-protected manner.
        SyncLock m_objTraceLock
            Try
                ' Each line reads "MM/dd/yy HH:mm:ss.fff [tid] text", with the thread id padded to
                ' four digits, e.g. "[0012]". Write errors, including an unopened file or semaphore,
                ' are caught and sent to the event log.
                If m_LogSem.Wait(LOG_SEM_WAIT) Then
                    ' Define code block to follow by TRY / FINALLY block to ensure
                    ' that the semaphore is released after completion.
                    Try
                        ' Write the message.
                        m_objFile.WriteLine(strMsg)
                        ' Return leaves through Finally, so the semaphore is released whether the
                        ' write succeeds or throws.
                        Return
                    Finally
                        ' Release the semaphore
                        m_LogSem.Release()
                    End Try
                Else
                    ' Unable to obtain log file access, probably because too many
                    ' processes are already writing to the log.
                    prvLogEvent("Timeout writing to trace file " & m_strTraceFile, EventLogEntryType.Warning)
                End If
            Catch ex As Exception
                ' Error logging to trace file.
                prvLogEvent("Unable to write to trace file " & m_strTraceFile, EventLogEntryType.Error)
                ' Don't let a file logging error stop a app run.
            End Try
        End SyncLock

    End Sub

    ''' <summary>
    ''' Does nothing when source creation failed in TraceStart.
    ''' </summary>
    Private Sub prvLogEvent(strEventText As String, EventType As EventLogEntryType)
        If m_blnEventLogSourceExists Then
            EventLog.WriteEntry(m_strEventLogSource, strEventText, EventType)
        End If
    End Sub

    ' Private function to start the maintenance timer
    Private Sub prvStartMaintenanceTimer()

        '          Sets the timer to fire
        ' This function sets the timer due time to midnight, then
        ' starts the timer object.

        m_MaintenanceTimer = New System.Threading.Timer(AddressOf prvMaintenanceTimerElapsed)

        ' Set OnTimer initially to occur at midnight tonight.
        ' Day rollover at 00:00:00.000
        Dim dtmMidnight As DateTime = DateAdd(DateInterval.Day, 1, Today)
        ' The due time runs from now to the next local midnight, so at 23:30 it is 30 minutes. A
        ' period of -1 ms fires once, and each rollover starts a fresh timer.
        Dim tspInitialTime As TimeSpan = Convert.ToDateTime(dtmMidnight.ToString("yyyy-MM-dd 00:00")).Subtract(Now)

        ' Change and start the timer with its next due time. Set the
        ' period to -1 meaning do not auto-repeat.
        m_MaintenanceTimer.Change(tspInitialTime, New TimeSpan(0, 0, 0, 0, -1))

    End Sub

    ' Date change timer is fired, change trace to the next day.
    Private Sub prvMaintenanceTimerElapsed(sender As Object)
        ' Closes today's file and reopens in the same folder, so the new file takes the new date.
        ' The timer calls this on a thread-pool thread, so it can run at the same time as trace
        ' calls from other threads.
        SyncLock m_objTraceLock
            TraceStop()
            TraceStart(IO.Path.GetDirectoryName(m_strTraceFile))
        End SyncLock
    End Sub


#End Region ' Private Functions

End Module
