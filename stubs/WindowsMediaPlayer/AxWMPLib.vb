' Stand-in for the Windows Media Player ActiveX control (AxWMPLib.AxWindowsMediaPlayer), which
' can't be had here. It holds a playlist of local WAV files, reads each file's length from its
' header when the item becomes current, keeps the play position on a clock (no sound is sent to
' a device), and raises the open-, play-state, playlist, item, position and error events that
' ManageRecordingsForm handles. Its "full" UI is a play/pause button, a stop button and a
' position bar.

Namespace Global.AxWMPLib

    Public Class _WMPOCXEvents_CurrentItemChangeEvent
        Public pdispMedia As Object
        Public Sub New(media As Object)
            pdispMedia = media
        End Sub
    End Class

    Public Class _WMPOCXEvents_CurrentPlaylistChangeEvent
        Public change As WMPPlaylistChangeEventType
        Public Sub New(change As WMPPlaylistChangeEventType)
            Me.change = change
        End Sub
    End Class

    Public Class _WMPOCXEvents_OpenStateChangeEvent
        Public newState As Integer
        Public Sub New(newState As Integer)
            Me.newState = newState
        End Sub
    End Class

    Public Class _WMPOCXEvents_PlayStateChangeEvent
        Public newState As Integer
        Public Sub New(newState As Integer)
            Me.newState = newState
        End Sub
    End Class

    Public Class _WMPOCXEvents_PositionChangeEvent
        Public oldPosition As Double
        Public newPosition As Double
        Public Sub New(oldPosition As Double, newPosition As Double)
            Me.oldPosition = oldPosition
            Me.newPosition = newPosition
        End Sub
    End Class

    Public Class AxWindowsMediaPlayer
        Inherits Control
        Implements ISupportInitialize

        Public Event CurrentItemChange(sender As Object, e As _WMPOCXEvents_CurrentItemChangeEvent)
        Public Event CurrentPlaylistChange(sender As Object, e As _WMPOCXEvents_CurrentPlaylistChangeEvent)
        Public Event OpenStateChange(sender As Object, e As _WMPOCXEvents_OpenStateChangeEvent)
        Public Event PlayStateChange(sender As Object, e As _WMPOCXEvents_PlayStateChangeEvent)
        Public Event PositionChange(sender As Object, e As _WMPOCXEvents_PositionChangeEvent)
        Public Event ErrorEvent As EventHandler

        Private ReadOnly m_playlist As WMPPlaylist
        Private ReadOnly m_settings As New WMPSettings
        Private ReadOnly m_controls As WMPControls
        Private ReadOnly m_error As New WMPError
        Private m_index As Integer = -1
        Private m_state As WMPPlayState
        Private m_duration As Double
        Private m_basePosition As Double                  ' position when the clock last started
        Private ReadOnly m_clock As New Stopwatch
        Private ReadOnly m_timer As New Timer With {.Interval = 200}
        Private ReadOnly m_playButton As New Button With {.Text = ">", .Width = 32, .Dock = DockStyle.Left}
        Private ReadOnly m_stopButton As New Button With {.Text = "[]", .Width = 32, .Dock = DockStyle.Left}
        Private ReadOnly m_bar As New TrackBar With {.Dock = DockStyle.Fill, .TickStyle = TickStyle.None}

        Public Sub New()
            m_playlist = New WMPPlaylist(Me)
            m_controls = New WMPControls(Me)
            Controls.Add(m_bar)
            Controls.Add(m_stopButton)
            Controls.Add(m_playButton)
            AddHandler m_playButton.Click, Sub() If m_state = WMPPlayState.wmppsPlaying Then Pause() Else Play()
            AddHandler m_stopButton.Click, Sub() StopPlay()
            AddHandler m_bar.Scroll, Sub() Seek(m_bar.Value)
            AddHandler m_timer.Tick, Sub() OnTick()
        End Sub

        ''' <summary>Stored as given; the stand-in has no persisted ActiveX state to apply.</summary>
        Public Property OcxState As AxHost.State

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        ''' <summary>"full" shows the buttons and the position bar, "none" hides them.</summary>
        Public Property uiMode As String
            Get
                ' Only "full" or "none" comes back, and any value but "none" (compared without
                ' case) shows the controls. Windows Media Player also has "mini" and "invisible"
                ' modes, and this stub treats both of them as "full".
                Return If(m_bar.Visible, "full", "none")
            End Get
            Set(value As String)
                For Each c As Control In Controls
                    c.Visible = Not String.Equals(value, "none", StringComparison.OrdinalIgnoreCase)
                Next
            End Set
        End Property

        Public Property Ctlenabled As Boolean
            Get
                Return m_playButton.Enabled
            End Get
            Set(value As Boolean)
                For Each c As Control In Controls
                    c.Enabled = value
                Next
            End Set
        End Property

        Public ReadOnly Property settings As WMPSettings
            Get
                Return m_settings
            End Get
        End Property

        Public ReadOnly Property Ctlcontrols As WMPControls
            Get
                Return m_controls
            End Get
        End Property

        Public ReadOnly Property [Error] As WMPError
            Get
                Return m_error
            End Get
        End Property

        Public ReadOnly Property currentPlaylist As WMPPlaylist
            Get
                Return m_playlist
            End Get
        End Property

        Public ReadOnly Property currentMedia As IWMPMedia3
            Get
                Return If(m_index >= 0 AndAlso m_index < m_playlist.Items.Count, m_playlist.Items(m_index), Nothing)
            End Get
        End Property

        Public ReadOnly Property playState As WMPPlayState
            Get
                Return m_state
            End Get
        End Property

        Public Function newMedia(url As String) As IWMPMedia3
            Return New WMPMedia(url)
        End Function

        Friend ReadOnly Property Position As Double
            Get
                Return Math.Min(m_duration, m_basePosition + m_clock.Elapsed.TotalSeconds * m_settings.rate)
            End Get
        End Property

        Friend Sub OnPlaylistChanged(change As WMPPlaylistChangeEventType)
            If change = WMPPlaylistChangeEventType.wmplcClear Then
                Halt(WMPPlayState.wmppsStopped, 0)
                m_index = -1
            End If
            Fire(Sub() RaiseEvent CurrentPlaylistChange(Me, New _WMPOCXEvents_CurrentPlaylistChangeEvent(change)))
            If change = WMPPlaylistChangeEventType.wmplcClear Then
                Fire(Sub() RaiseEvent OpenStateChange(Me, New _WMPOCXEvents_OpenStateChangeEvent(WMPOpenState.wmposPlaylistOpenNoMedia)))
            ElseIf m_index < 0 Then
                OpenItem(0)           ' the first item becomes current and is opened, as with autoStart off
            End If
        End Sub

        ''' <summary>Makes an item current: the open-state event lets the host fetch the file, then its length is read.</summary>
        Private Function OpenItem(index As Integer) As Boolean
            m_index = index
            m_basePosition = 0
            m_duration = 0
            Fire(Sub() RaiseEvent CurrentItemChange(Me, New _WMPOCXEvents_CurrentItemChangeEvent(currentMedia)))
            Fire(Sub() RaiseEvent OpenStateChange(Me, New _WMPOCXEvents_OpenStateChangeEvent(WMPOpenState.wmposMediaChanging)))
            If m_index <> index Then Return False         ' the host changed the playlist meanwhile
            If Not IO.File.Exists(currentMedia.sourceURL) Then
                ReportError(&H80070002, currentMedia.sourceURL, "The file could not be found.")
                Return False
            End If
            m_duration = currentMedia.duration
            m_bar.Maximum = Math.Max(1, CInt(Math.Ceiling(m_duration)))
            m_bar.Value = 0
            If m_state <> WMPPlayState.wmppsPlaying Then SetState(WMPPlayState.wmppsReady)
            Return True
        End Function

        Friend Sub Play()
            If m_playlist.Items.Count = 0 OrElse m_state = WMPPlayState.wmppsPlaying Then Return
            If m_index < 0 OrElse m_duration = 0 Then
                If Not OpenItem(Math.Max(m_index, 0)) Then Return
            End If
            m_clock.Restart()
            m_timer.Start()
            m_playButton.Text = "||"
            SetState(WMPPlayState.wmppsPlaying)
        End Sub

        Friend Sub Pause()
            If m_state = WMPPlayState.wmppsPlaying Then Halt(WMPPlayState.wmppsPaused, Position)
        End Sub

        Friend Sub StopPlay()
            If m_state = WMPPlayState.wmppsPlaying OrElse m_state = WMPPlayState.wmppsPaused Then Halt(WMPPlayState.wmppsStopped, 0)
        End Sub

        Friend Sub Seek(seconds As Double)
            Dim old As Double = Position
            m_basePosition = Math.Max(0, Math.Min(m_duration, seconds))
            If m_clock.IsRunning Then m_clock.Restart()
            UpdateBar()
            Fire(Sub() RaiseEvent PositionChange(Me, New _WMPOCXEvents_PositionChangeEvent(old, m_basePosition)))
        End Sub

        Private Sub Halt(state As WMPPlayState, position As Double)
            m_timer.Stop()
            m_clock.Reset()
            m_basePosition = position
            m_playButton.Text = ">"
            UpdateBar()
            If m_state <> state Then SetState(state)
        End Sub

        Private Sub OnTick()
            UpdateBar()
            If Position < m_duration Then Return
            ' End of the item: on to the next one, or back to the first when the list is done.
            If m_index + 1 < m_playlist.Items.Count Then
                If OpenItem(m_index + 1) Then m_clock.Restart() Else Halt(WMPPlayState.wmppsStopped, 0)
            Else
                Halt(WMPPlayState.wmppsStopped, 0)
                OpenItem(0)
            End If
        End Sub

        Private Sub UpdateBar()
            m_bar.Value = Math.Min(m_bar.Maximum, CInt(Math.Floor(Position)))
        End Sub

        Private Sub SetState(state As WMPPlayState)
            m_state = state
            Fire(Sub() RaiseEvent PlayStateChange(Me, New _WMPOCXEvents_PlayStateChangeEvent(state)))
        End Sub

        Private Sub ReportError(code As Integer, context As String, description As String)
            m_error.Items.Clear()
            m_error.Items.Add(New WMPErrorItem With {.errorCode = code, .errorContext = context, .errorDescription = description})
            RaiseEvent ErrorEvent(Me, EventArgs.Empty)
        End Sub

        ''' <summary>As with an ActiveX control, a failing handler does not unwind into the player: it becomes a player error.</summary>
        Private Sub Fire(raise As Action)
            Try
                raise()
            Catch ex As Exception
                ReportError(&H80004005, ex.GetType().Name, ex.Message)
            End Try
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then m_timer.Dispose()
            MyBase.Dispose(disposing)
        End Sub

    End Class

End Namespace
