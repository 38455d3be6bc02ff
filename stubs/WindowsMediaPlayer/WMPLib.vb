' Stand-in for the WMPLib types of the Windows Media Player ActiveX control, which can't be had
' here: only the enum values, the media, playlist, settings, controls and error objects that
' ManageRecordingsForm uses. The player itself is AxWMPLib.AxWindowsMediaPlayer (AxWMPLib.vb).

Namespace Global.WMPLib

    Public Enum WMPPlayState
        wmppsStopped = 1
        wmppsPaused = 2
        wmppsPlaying = 3
        wmppsReady = 10
    End Enum

    Public Enum WMPOpenState
        wmposPlaylistOpenNoMedia = 6
        wmposMediaChanging = 8
        wmposOpeningUnknownURL = 21
    End Enum

    Public Enum WMPPlaylistChangeEventType
        wmplcClear = 1
        wmplcAppend = 6
    End Enum

    Public Interface IWMPMedia3
        ReadOnly Property name As String
        ReadOnly Property sourceURL As String
        ''' <summary>Length in seconds; 0 while the file is absent or unreadable.</summary>
        ReadOnly Property duration As Double
    End Interface

    ''' <summary>A media item: a local WAV file whose length is read from its RIFF header.</summary>
    Public Class WMPMedia
        Implements IWMPMedia3

        Private ReadOnly m_url As String

        Friend Sub New(url As String)
            m_url = url
        End Sub

        Public ReadOnly Property name As String Implements IWMPMedia3.name
            Get
                Return Path.GetFileNameWithoutExtension(m_url)
            End Get
        End Property

        Public ReadOnly Property sourceURL As String Implements IWMPMedia3.sourceURL
            Get
                Return m_url
            End Get
        End Property

        Public ReadOnly Property duration As Double Implements IWMPMedia3.duration
            Get
                ' Only a WAV file's length is read here, and any other file gives 0. Windows Media
                ' Player reports the length of every format it can open.
                If Not File.Exists(m_url) Then Return 0
                Try
                    Using r As New BinaryReader(File.OpenRead(m_url))
                        If New String(r.ReadChars(4)) <> "RIFF" Then Return 0
                        r.ReadInt32()
                        If New String(r.ReadChars(4)) <> "WAVE" Then Return 0
                        Dim byteRate As Integer = 0
                        While r.BaseStream.Position + 8 <= r.BaseStream.Length
                            Dim id As String = New String(r.ReadChars(4))
                            Dim size As Integer = r.ReadInt32()
                            If id = "fmt " Then
                                r.ReadBytes(8)                    ' format tag, channels, sample rate
                                byteRate = r.ReadInt32()
                                r.ReadBytes(size - 12 + (size And 1))
                            ElseIf id = "data" Then
                                Dim available As Long = Math.Min(size, r.BaseStream.Length - r.BaseStream.Position)
                                Return If(byteRate > 0, available / byteRate, 0)
                            Else
                                r.BaseStream.Seek(size + (size And 1), SeekOrigin.Current)
                            End If
                        End While
                    End Using
                Catch ex As IOException
                End Try
                Return 0
            End Get
        End Property
    End Class

    Public Class WMPPlaylist
        Private ReadOnly m_player As AxWMPLib.AxWindowsMediaPlayer
        Friend ReadOnly Items As New List(Of IWMPMedia3)

        Friend Sub New(player As AxWMPLib.AxWindowsMediaPlayer)
            m_player = player
        End Sub

        Public ReadOnly Property count As Integer
            Get
                Return Items.Count
            End Get
        End Property

        Public Function item(index As Integer) As IWMPMedia3
            Return Items(index)
        End Function

        Public Sub appendItem(media As IWMPMedia3)
            Items.Add(media)
            m_player.OnPlaylistChanged(WMPPlaylistChangeEventType.wmplcAppend)
        End Sub

        Public Sub clear()
            Items.Clear()
            m_player.OnPlaylistChanged(WMPPlaylistChangeEventType.wmplcClear)
        End Sub
    End Class

    Public Class WMPSettings
        Public Property autoStart As Boolean = True
        Public Property rate As Double = 1

        Public Function isAvailable(item As String) As Boolean
            Return String.Equals(item, "rate", StringComparison.OrdinalIgnoreCase)
        End Function
    End Class

    Public Class WMPControls
        Private ReadOnly m_player As AxWMPLib.AxWindowsMediaPlayer

        Friend Sub New(player As AxWMPLib.AxWindowsMediaPlayer)
            m_player = player
        End Sub

        Public Sub play()
            m_player.Play()
        End Sub

        Public Sub [stop]()
            m_player.StopPlay()
        End Sub

        ''' <summary>Seconds into the current media item.</summary>
        Public Property currentPosition As Double
            Get
                Return m_player.Position
            End Get
            Set(value As Double)
                m_player.Seek(value)
            End Set
        End Property
    End Class

    Public Class WMPErrorItem
        Public Property errorCode As Integer
        Public Property errorContext As String
        Public Property errorDescription As String
    End Class

    Public Class WMPError
        Friend ReadOnly Items As New List(Of WMPErrorItem)

        Public ReadOnly Property errorCount As Integer
            Get
                Return Items.Count
            End Get
        End Property

        Public Function Item(index As Integer) As WMPErrorItem
            Return Items(index)
        End Function
    End Class

End Namespace
