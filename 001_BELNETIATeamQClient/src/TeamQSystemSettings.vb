Option Explicit On
Option Strict On

''' <summary>
''' Plain settings holder. Every setter stores the value as given, with no range check, so a value
''' outside the documented range is kept as is.
''' </summary>
Public Class TeamQSystemSettings

#Region "Member Declarations"
    ''' <summary>
    ''' This is a bit mask, not a level. 1 is framework tracing and 2 is remote-server
    ''' communications, so 3 turns on both and 0 turns both off.
    ''' </summary>
    Private _traceEnabled           As Integer = 0
    Private _agentLogEnabled        As Boolean = False
    Private _queueLogEnabled        As Boolean = False
    ''' <summary>
    ''' The default of -1 means the IconnectSettings Callback Monitor Interval applies. Any negative
    ''' value is documented to mean the same, so the default must stay negative.
    ''' </summary>
    Private _callbackMonitorInterval As Integer = -1
    Private _clickToCallEnabled     As Boolean = False
    Private _callJoinEnabled        As Boolean = False
    Private _callRecordingEnabled   As Boolean = False
    ''' <summary>
    ''' The default of -1 means no maximum segment length, and zero counts the same. Only a positive
    ''' value is a limit, in minutes.
    ''' </summary>
    Private _maxCallRecSegmentLength As Integer = -1

#End Region

#Region "Public interface"

    ''' <summary>
    ''' Use to enable or disable writing to the TeamQClient trace log (not the TeamQ server trace log). Each bit
    ''' in the Trace Enabled property controls logging for a portion of the system:
    ''' <para/>
    ''' 0 No tracing.
    ''' <para/>
    ''' 1 Framework.
    ''' <para/>
    ''' 2 RemoteServer communications.
    ''' </summary>
    ''' <value>An <see cref="Integer"/></value>
    ''' <returns>An <see cref="Integer"/></returns>
    Public Property TraceEnabled As Integer
        Get
            Return _traceEnabled
        End Get
        Set
            _traceEnabled = value
        End Set
    End Property

    ''' <summary>
    ''' Set to true to enable logging of agent activity to the site's SQL database.
    ''' Default is False;
    ''' </summary>
    ''' <value>A <see cref="Boolean"/></value>
    ''' <returns>A <see cref="Boolean"/></returns>
    Public Property AgentLogEnabled As Boolean
        Get
            Return _agentLogEnabled
        End Get
        Set
            _agentLogEnabled = value
        End Set
    End Property

    ''' <summary>
    ''' Set to true to enable logging of caller queue activity to the site's SQL database.
    ''' Default is False.
    ''' </summary>
    ''' <value>A <see cref="Boolean"/></value>
    ''' <returns>A <see cref="Boolean"/></returns>
    Public Property QueueLogEnabled As Boolean
        Get
            Return _queueLogEnabled
        End Get
        Set
            _queueLogEnabled = value
        End Set
    End Property

    ''' <summary>
    ''' Number of minutes to allow for callback calls to be attempted. If not set or set to a negative number, the value of the 
    ''' IconnectSettings Callback Monitor Interval setting.
    ''' <para/>
    ''' If a callback call is unsuccessful for the specified time interval after the call is put into WAITING status, the call
    ''' will be transferred back into the caller queue.
    ''' </summary>
    ''' <value>An <see cref="Integer"/></value>
    ''' <returns>An <see cref="Integer"/></returns>
    ''' <remarks>-1 to use the value from the IconnectSytemSettings Callback Monitor Interval setting.</remarks>
    Public Property CallbackMonitorInterval As Integer
        Get
            Return _callbackMonitorInterval
        End Get
        Set
            _callbackMonitorInterval = value
        End Set
    End Property

    ''' <summary>
    ''' Set to True to enable a click-to-call session, false to disable. Default is False.
    ''' If True, it is recommended that the CallJoinEnabled property be set to true.
    ''' </summary>
    ''' <value>A <see cref="Boolean"/></value>
    ''' <returns>A <see cref="Boolean"/></returns>
    Public Property ClickToCallEnabled As Boolean
        Get
            Return _clickToCallEnabled
        End Get
        Set
            _clickToCallEnabled = value
        End Set
    End Property


    ''' <summary>
    ''' Set to True to enable the Call Join feature. When setting monitored transfers on a click to call call,
    ''' instead of setting a Caller Queue status routes to the System Queue and back to the caller queue, sets the status to 
    ''' TRANSFERABORTED, causing the call to be returned to the caller queue immediately. Changing the status
    ''' to TRANSFERABORTED also stops reporting agent wait time for the redirect.
    ''' Default is False.
    ''' </summary>
    ''' <value>A <see cref="Boolean"/></value>
    ''' <returns>A <see cref="Boolean"/></returns>
    Public Property CallJoinEnabled As Boolean
        Get
            Return _callJoinEnabled
        End Get
        Set
            _callJoinEnabled = value
        End Set
    End Property

    ''' <summary>
    ''' Set to True to enable the Call Recording feature.
    ''' </summary>
    ''' <value>A <see cref="Boolean"/></value>
    ''' <returns>A <see cref="Boolean"/></returns>
    ''' <remarks>Default is False.</remarks>
    Public Property CallRecordingEnabled As Boolean
        Get
            Return _callRecordingEnabled
        End Get
        Set
            _callRecordingEnabled = value
        End Set
    End Property


    ''' <summary>
    ''' Use to define maximum length of call recording segments.
    ''' <para/>
    ''' A positive value sets the maximum length in minutes.
    ''' <para/>
    ''' Zero or a negative value means no maximum length is defined. In this case, the TeamQClient session is responsible for
    ''' properly stopping and starting call recording if necessary to deal with limits on the length of recording segments. 
    ''' </summary>
    ''' <value>An <see cref="Integer"/></value>
    ''' <returns>An <see cref="Integer"/></returns>
    Public Property MaxCallRecSegmentLength As Integer
        Get
            Return _maxCallRecSegmentLength
        End Get
        Set
            _maxCallRecSegmentLength = value
        End Set
    End Property


#End Region

End Class
