Imports System.ComponentModel
Imports System.IO
Imports System.Reflection
Imports System.Text.RegularExpressions

Partial Public Class ManageRecordingsForm
    Inherits System.Windows.Forms.Form

#Region " Media Player "

    ''' <summary>
    ''' Media change event handler.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks>
    ''' This event is raised ONCE per media segment added to the playlist.
    ''' </remarks>
    Private Sub MediaPlayer_CurrentPlaylistChange(sender As Object, e As AxWMPLib._WMPOCXEvents_CurrentPlaylistChangeEvent) Handles MediaPlayer.CurrentPlaylistChange
        TeamQTrace.TraceVerbose(String.Format("{0}() {1}", MethodBase.GetCurrentMethod().Name, e.change))

        Select Case e.change

            Case WMPLib.WMPPlaylistChangeEventType.wmplcAppend
                ' One or more segments were added to the current playlist

                ' Activate player
                TableLayoutPanelPlayer.Enabled = True
                LabelMediaLength.Enabled = True
                LabelMediaPosition.Enabled = True
                LabelMediaRate.Enabled = True
                PercentUpDownPlayRate.Enabled = True
                MediaPlayer.Ctlenabled = True

                ' Enable the "Save As" menu 
                FileSaveAsToolStripMenuItem.Enabled = True

                ' Appends go to the end of the playlist, so the last item is the segment just
                ' added.
                With MediaPlayer.currentPlaylist
                    TeamQTrace.TraceVerbose(String.Format("{0}() Added segment {1} (duration={2})",
                                                         MethodBase.GetCurrentMethod().Name,
                                                         .item(.count - 1).name,
                                                         .item(.count - 1).duration
                                                         )
                                            )
                End With

            Case WMPLib.WMPPlaylistChangeEventType.wmplcClear
                ' All segments were cleared from the current playlist

                ' Initialize player
                LabelMediaLength.Text = "Length: 00:00"
                LabelMediaPosition.Text = "Position: 00:00"

                ' Disable player
                LabelMediaLength.Enabled = False
                LabelMediaPosition.Enabled = False
                LabelMediaRate.Enabled = False
                PercentUpDownPlayRate.Enabled = False
                MediaPlayer.Ctlenabled = False

                ' Disable the "Save As" menu
                FileSaveAsToolStripMenuItem.Enabled = False

        End Select

    End Sub

    ''' <summary>
    ''' Media error event handler.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub MediaPlayer_ErrorEvent(sender As Object, e As EventArgs) Handles MediaPlayer.ErrorEvent

        With MediaPlayer.Error

            For i As Integer = 0 To .errorCount - 1

                TeamQTrace.TraceError(String.Format("{0}() Code={1}, Context={2}, Description={3}",
                                                    MethodBase.GetCurrentMethod().Name,
                                                    .Item(i).errorCode,
                                                    .Item(i).errorContext,
                                                    .Item(i).errorDescription
                                                    )
                                      )

            Next

        End With

    End Sub

    ''' <summary>
    ''' Media open state change event handler.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub MediaPlayer_OpenStateChange(sender As Object, e As AxWMPLib._WMPOCXEvents_OpenStateChangeEvent) Handles MediaPlayer.OpenStateChange
        ' This event is raised whenever an object is selected for playback in Windows Media Player.

        Dim openState As String = System.Enum.GetName(GetType(WMPLib.WMPOpenState), e.newState)

        TeamQTrace.TraceVerbose(String.Format("{0}() {1}. {2}",
                                             MethodBase.GetCurrentMethod().Name,
                                             openState,
                                             If(MediaPlayer.currentMedia Is Nothing,
                                                "Nothing",
                                                MediaPlayer.currentMedia.name)
                                             )
                                )

        'NOTE: Object reference not set to an instance of an object?
        '      So check for Nothing
        If MediaPlayer.currentMedia Is Nothing Then
            ' No media file loaded
            Exit Sub
        End If

        Select Case CType(e.newState, WMPLib.WMPOpenState)
            Case WMPLib.WMPOpenState.wmposOpeningUnknownURL, WMPLib.WMPOpenState.wmposMediaChanging
                ' Media change

                ' The CWP code provides a GUID file name with the "wav" file extension.
                Dim mediaFileSpec As String = MediaPlayer.currentMedia.sourceURL
                ' If the file is unavailable, then download it.
                If Not My.Computer.FileSystem.FileExists(mediaFileSpec) Then
                    ' The file is fetched when the player opens it, not when it is appended.
                    ' _downloadMediaFile logs and rethrows on failure; the exception is caught here,
                    ' so the file stays missing and the length keeps its "*" marker.
                    Try
                        _downloadMediaFile(mediaFileSpec)
                    Catch ex As Exception
                        ' Already traced by _downloadMediaFile.
                    End Try
                    ' Recomputes the length now that one more segment file exists, so the "*"
                    ' marker goes once every file is present.
                    _setMediaLengthDisplay()
                End If

            Case WMPLib.WMPOpenState.wmposPlaylistOpenNoMedia

        End Select

    End Sub

    ''' <summary>
    ''' Media play state change event handler.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub MediaPlayer_PlayStateChange(sender As Object, e As AxWMPLib._WMPOCXEvents_PlayStateChangeEvent) Handles MediaPlayer.PlayStateChange
        ' This event is raised when the player state changes, for example, 
        ' when a media item stops or pauses, or when it exits the stop, pause, and seek states. 
        ' Also, the play state changes when the media reaches its end (wmppsMediaEnded). 
        ' At this point there are no anticipated events, or any events at all until the cursor is moved over the player again, or the user clicks play.

        Dim playState As String = System.Enum.GetName(GetType(WMPLib.WMPPlayState), e.newState)

        TeamQTrace.TraceVerbose(String.Format("{0}() {1}. {2}",
                                             MethodBase.GetCurrentMethod().Name,
                                             playState,
                                             If(MediaPlayer.currentMedia Is Nothing,
                                                "Nothing",
                                                MediaPlayer.currentMedia.name)
                                             )
                                )

        Select Case CType(e.newState, WMPLib.WMPPlayState)

            Case WMPLib.WMPPlayState.wmppsPlaying
                ' Reapplies the selected rate every time playback starts. The handler ignores its
                ' arguments, so Nothing is passed for e.
                PercentUpDownPlayRate_ValueChanged(PercentUpDownPlayRate, Nothing)
                ' While playing, the timer keeps the position label moving.
                TimerMediaPlaying.Start()

            Case WMPLib.WMPPlayState.wmppsPaused, WMPLib.WMPPlayState.wmppsStopped, WMPLib.WMPPlayState.wmppsReady
                _setMediaPositionDisplay()
                ' The position is refreshed once more before the timer stops, so the label shows
                ' where playback paused or stopped.
                TimerMediaPlaying.Stop()

        End Select

    End Sub

    ''' <summary>
    ''' Media change event handler.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks>
    ''' This event is raised whenever the current position in the media clip changes. It allows concurrent actions to occur with clip playback. 
    ''' A common use for this event is with closed captioning, which allows the project to be exposed to the Hearing Impaired community by providing a textual representation (in the form of scrolling text bars) of any dialogue that occurs in the media clip simultaneously as the clip is playing.
    ''' These subsections expose the different positions and events that occur when working with media clips. This includes being able to add your own duration, position, or time "marker" to a media clip; specifically, being able to find the current position on the clip's timeline.
    ''' With this information, a developer can use other Windows Media Player objects and methods, to synchronize current events with those that may occur in the future along the timeline. 
    ''' A good example of using this event is to create your own On-screen Display (OSD) window that pops up when a play list entry has finished playing
    ''' </remarks>
    Private Sub MediaPlayer_PositionChange(sender As Object, e As AxWMPLib._WMPOCXEvents_PositionChangeEvent) Handles MediaPlayer.PositionChange
        ' Refreshes the label when the position changes, such as after a seek.
        _setMediaPositionDisplay()
    End Sub

    ''' <summary>
    ''' "Play rate" changing.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub PercentUpDownPlayRate_ValueChanged(sender As Object, e As EventArgs)
        ' Guards against the player not having been created.
        If MediaPlayer Is Nothing Then Exit Sub

        TeamQTrace.TraceVerbose(String.Format("{0}() {1}", MethodBase.GetCurrentMethod().Name, PercentUpDownPlayRate.Value))

        With MediaPlayer.settings
            ' The rate is written only when the player reports the "rate" setting as available.
            If .isAvailable("rate") Then
                .rate = PercentUpDownPlayRate.Value
            End If
        End With

    End Sub

    ''' <summary>
    ''' Event handler for timer tick to update "position".
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub TimerMediaPlaying_Tick(sender As Object, e As EventArgs) Handles TimerMediaPlaying.Tick
        _setMediaPositionDisplay()
    End Sub

    ''' <summary>
    ''' Create the Media Player control at runtime.
    ''' </summary>
    ''' <returns>Success indicator</returns>
    Private Function _mediaPlayerCreate() As Boolean
        Dim result As Boolean = False

        Try
            TeamQTrace.TraceVerbose(String.Format("{0}() Creating Media Player", MethodBase.GetCurrentMethod().Name))

            SuspendLayout()

            ' Generated VB.NET code from "Design view" clipboard
            ' (Design view => Media Player => View Code)

            Dim resources As New System.ComponentModel.ComponentResourceManager(GetType(ManageRecordingsForm))

            Me.MediaPlayer = New AxWMPLib.AxWindowsMediaPlayer()

            TableLayoutPanelPlayer.SuspendLayout()

            ' OcxState and the other properties are set between BeginInit and EndInit, so the
            ' ActiveX control starts with the stored state.
            DirectCast(Me.MediaPlayer, ISupportInitialize).BeginInit()
            Me.TableLayoutPanelPlayer.Controls.Add(Me.MediaPlayer, 0, 1)

            Me.MediaPlayer.Anchor = CType((AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right), AnchorStyles)
            ' _MediaPlayer is the field behind the WithEvents MediaPlayer property, so this spans
            ' the same control across both columns.
            Me.TableLayoutPanelPlayer.SetColumnSpan(Me._MediaPlayer, 2)
            Me.MediaPlayer.Enabled = True
            Me.MediaPlayer.Location = New System.Drawing.Point(3, 16)
            Me.MediaPlayer.Name = "MediaPlayer"
            Me.MediaPlayer.OcxState = DirectCast(resources.GetObject("MediaPlayer.OcxState"), AxHost.State)
            Me.MediaPlayer.Size = New System.Drawing.Size(258, 45)
            Me.MediaPlayer.TabIndex = 0

            TableLayoutPanelPlayer.ResumeLayout(False)
            TableLayoutPanelPlayer.PerformLayout()

            DirectCast(Me.MediaPlayer, ISupportInitialize).EndInit()

            result = True

            TeamQTrace.TraceVerbose(String.Format("{0}() Media Player created", MethodBase.GetCurrentMethod().Name))

        Catch ex As Exception
            ' Clearing the field makes every "MediaPlayer Is Nothing" check take the no-player
            ' path, which uses m_NoPlayerMediaList instead of the playlist.
            MediaPlayer = Nothing
            TeamQTrace.TraceError(String.Format("{0}() Media Player is unavailable. {1}", MethodBase.GetCurrentMethod().Name, ex.Message))

        Finally
            ' Runs on both success and failure, balancing the SuspendLayout call made before the
            ' control was built.
            ResumeLayout(False)
            PerformLayout()

        End Try

        Return result

    End Function

    ''' <summary>
    ''' Initialize the Media Player control.
    ''' </summary>
    ''' <remarks>Called by Main form Load handler.</remarks>
    Private Sub _mediaPlayerInitialize()
        TeamQTrace.TraceVerbose(MethodBase.GetCurrentMethod().Name)

        ' Downloaded segments live under the temp folder in a subfolder named after the assembly.
        ' _deleteLocalMediaFiles removes every ".wav" below this path.
        m_LocalAudioStoreBasePath = IO.Path.Combine(My.Computer.FileSystem.SpecialDirectories.Temp,
                                                    My.Application.Info.AssemblyName
                                                    )
        'Note: This path is "hidden" even for administrative users. So consider storing in "Shared Documents" should
        '      the files ever need to exist beyond the lifetime of the application.

        If _mediaPlayerCreate() Then

            With MediaPlayer
                .uiMode = "full"

                With .settings
                    ' With autoStart off, appending segments never starts playback. Playback
                    ' starts only through _mediaPlayerStartPlay.
                    .autoStart = False
                    If Not .isAvailable("rate") Then
                        Me.PercentUpDownPlayRate.Enabled = False
                    End If
                End With

            End With

            ' Removing before adding keeps exactly one subscription even if initialization runs
            ' again. The handler is only wired when the player was created.
            RemoveHandler PercentUpDownPlayRate.ValueChanged, AddressOf Me.PercentUpDownPlayRate_ValueChanged
            AddHandler PercentUpDownPlayRate.ValueChanged, AddressOf Me.PercentUpDownPlayRate_ValueChanged

        Else
            ' Hides the player panel when the ActiveX control could not be created.
            TableLayoutPanelPlayer.Enabled = False
            TableLayoutPanelPlayer.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Called when a new contact is selected.
    ''' </summary>
    ''' <param name="recordingElement">A recording XML element describing ONE contact.</param>
    Private Sub _mediaPlayerLoadPlaylist(recordingElement As XElement)
        TeamQTrace.TraceVerbose(MethodBase.GetCurrentMethod().Name)
        Dim ns As XNamespace = XNamespace.Get("")
        Dim segment As XName = ns.GetName("Segment")
        Dim segmentSpeechFolder As XName = ns.GetName("SpeechFolder")
        Dim segmentMixedObjectID As XName = ns.GetName("MixedObjectID")

        If MediaPlayer Is Nothing Then
            ' A new list per contact replaces the previous contact's paths. Without a player
            ' nothing is downloaded; the paths only feed the file list used for saving.
            m_NoPlayerMediaList = New List(Of String)

            Dim query = From myQuery In recordingElement.Descendants(segment)

            Dim segmentSpeechFolderValue As String
            Dim segmentMixedObjectIDValue As String
            Dim segmentFileName As String

            For Each myQuery In query
                ' If a Segment has no such child element, Value is Nothing and Path.Combine
                ' throws.
                segmentSpeechFolderValue = CStr(myQuery.Elements(segmentSpeechFolder).Value)
                segmentMixedObjectIDValue = CStr(myQuery.Elements(segmentMixedObjectID).Value)
                ' Builds base\SpeechFolder\MixedObjectID.wav. For example, folder "MIT_1\Voice"
                ' and ID "abc" give <base>\MIT_1\Voice\abc.wav, the same layout the download
                ' writes to.
                segmentFileName = Path.Combine(m_LocalAudioStoreBasePath,
                                               segmentSpeechFolderValue,
                                               String.Format("{0}.wav", segmentMixedObjectIDValue)
                                               )
                m_NoPlayerMediaList.Add(segmentFileName)
            Next

            ' With no player this is the only place Save As is enabled. With a player, the
            ' wmplcAppend event enables it.
            If m_NoPlayerMediaList.Count > 0 Then
                FileSaveAsToolStripMenuItem.Enabled = True
            Else
                FileSaveAsToolStripMenuItem.Enabled = False
            End If

        Else
            Dim query = From myQuery In recordingElement.Descendants(segment)

            Dim segmentSpeechFolderValue As String
            Dim segmentMixedObjectIDValue As String
            Dim segmentFileName As String
            Dim newMedia As WMPLib.IWMPMedia3
            For Each myQuery In query
                segmentSpeechFolderValue = CStr(myQuery.Elements(segmentSpeechFolder).Value)
                segmentMixedObjectIDValue = CStr(myQuery.Elements(segmentMixedObjectID).Value)
                segmentFileName = Path.Combine(m_LocalAudioStoreBasePath,
                                               segmentSpeechFolderValue,
                                               String.Format("{0}.wav", segmentMixedObjectIDValue)
                                               )
                ' Each appendItem raises CurrentPlaylistChange with wmplcAppend, which enables the
                ' player controls. The file need not exist yet.
                newMedia = MediaPlayer.newMedia(segmentFileName)
                MediaPlayer.currentPlaylist.appendItem(newMedia)
            Next

            ' At this point only files already on disk are counted. The length is recomputed after
            ' each download.
            _setMediaLengthDisplay()

        End If

    End Sub

    ''' <summary>
    ''' Set the media file "position" (of current segment / in total time).
    ''' </summary>
    Private Sub _setMediaPositionDisplay()
        If MediaPlayer Is Nothing Then Exit Sub

        TeamQTrace.TraceVerbose(MethodBase.GetCurrentMethod().Name)

        ' Get total time "position" in current playlist...

        Dim positionSeconds As Integer = 0
        With MediaPlayer
            ' The position is the sum of the durations of all segments before the current one,
            ' plus the offset within the current one. For example, with segments of 90 s and 60 s
            ' and playback 15 s into the second, this gives 105 s, shown as "01:45". Segments are
            ' matched by name, so the first segment whose name equals the current media's name
            ' stops the sum.
            For Each segment As Integer In Enumerable.Range(0, .currentPlaylist.count)
                If (.currentPlaylist.item(segment).name.Equals(.currentMedia.name)) Then
                    positionSeconds += .Ctlcontrols.currentPosition
                    Exit For
                Else
                    positionSeconds += .currentPlaylist.item(segment).duration
                End If
            Next
        End With

        Dim positionValue As TimeSpan = TimeSpan.FromSeconds(positionSeconds)

        ' "mm\:ss" drops the hours, so 3725 s would show as "02:05". From one hour up, the "g"
        ' format shows "1:02:05" instead.
        If positionValue.TotalMinutes < 60 Then
            LabelMediaPosition.Text = String.Format("Position: {0}", positionValue.ToString("mm\:ss"))
        Else
            LabelMediaPosition.Text = String.Format("Position: {0}", positionValue.ToString("g"))
        End If

    End Sub

    ''' <summary>
    ''' Set the media length easy on metadata from the segments in the playlist.
    ''' </summary>
    Private Sub _setMediaLengthDisplay()
        If MediaPlayer Is Nothing Then Exit Sub

        TeamQTrace.TraceVerbose(MethodBase.GetCurrentMethod().Name)

        Try
            ' ResumeUpdates sits in the Finally block, so it also runs on the Exit Try path for an
            ' empty playlist and when an exception is swallowed.
            ClientFormGlobals.SuspendUpdates(Me)

            ' An empty or absent playlist shows a zero length.
            If MediaPlayer.currentPlaylist Is Nothing OrElse MediaPlayer.currentPlaylist.count <= 0 Then
                LabelMediaLength.Text = "Length: 00:00"
                Exit Try
            End If

            Dim newMedia As WMPLib.IWMPMedia3
            Dim totalSeconds As Integer = 0
            Dim notAllReadyYet As Boolean = False
            With MediaPlayer.currentPlaylist
                For Each segment As Integer In Enumerable.Range(0, .count)
                    ' Only segments whose file is already on disk add to the total. A missing file
                    ' adds nothing and marks the length with "*" until it has been downloaded and
                    ' the length is recomputed.
                    If My.Computer.FileSystem.FileExists(.item(segment).sourceURL) Then
                        newMedia = MediaPlayer.newMedia(.item(segment).sourceURL)
                        totalSeconds += newMedia.duration
                    Else
                        notAllReadyYet = True
                    End If
                Next
            End With

            Dim totalValue As TimeSpan = TimeSpan.FromSeconds(totalSeconds)

            ' Same display rule as the position label: "mm:ss" below one hour, otherwise the "g"
            ' format, such as "1:02:05".
            If totalValue.TotalMinutes < 60 Then
                LabelMediaLength.Text = String.Format("Length: {0}", totalValue.ToString("mm\:ss"))
            Else
                LabelMediaLength.Text = String.Format("Length: {0}", totalValue.ToString("g"))
            End If

            If notAllReadyYet Then
                m_FormToolTips.SetToolTip(LabelMediaLength, "Length is undetermined until file is loaded")
                LabelMediaLength.Text &= "*"
            Else
                m_FormToolTips.SetToolTip(LabelMediaLength, "")
            End If

        Catch ex As Exception
            ' Only raised under severe debug conditions...

        Finally
            ClientFormGlobals.ResumeUpdates(Me)

        End Try

    End Sub

    ''' <summary>
    ''' Call on first new media "start-play" event. Subsequent events can trigger segments from the "+/-" progress indicator.
    ''' </summary>
    ''' <returns>Recording Media Files' FileInfo list.</returns>
    Private Function _mediaPlayerGetPlaylistFileList() As List(Of FileInfo)
        TeamQTrace.TraceVerbose(MethodBase.GetCurrentMethod().Name)

        Dim result As New List(Of FileInfo)

        If MediaPlayer Is Nothing Then
            ' Requires _mediaPlayerLoadPlaylist to have run first; before that m_NoPlayerMediaList
            ' is Nothing.
            For segment As Integer = 0 To m_NoPlayerMediaList.Count - 1
                result.Add(New FileInfo(m_NoPlayerMediaList.Item(segment)))
            Next
        Else
            With MediaPlayer
                For segment As Integer = 0 To .currentPlaylist.count - 1
                    result.Add(New FileInfo(.currentPlaylist.item(segment).sourceURL))
                Next
            End With
        End If

        Return result

    End Function

    ''' <summary>
    ''' Play media.
    ''' </summary>
    Private Sub _mediaPlayerStartPlay()
        If MediaPlayer Is Nothing Then Exit Sub

        TeamQTrace.TraceVerbose(MethodBase.GetCurrentMethod().Name)
        MediaPlayer.Ctlcontrols.play()

    End Sub

    ''' <summary>
    ''' Stop the play of media and cleanup any temporary files.
    ''' </summary>
    Private Sub _mediaPlayerStopPlayAndClear()
        If MediaPlayer Is Nothing Then Exit Sub

        TeamQTrace.TraceVerbose(MethodBase.GetCurrentMethod().Name)
        With MediaPlayer
            ' Stop is sent only while playing. Clearing raises wmplcClear, which resets the labels
            ' and disables Save As.
            If .playState = WMPLib.WMPPlayState.wmppsPlaying Then
                .Ctlcontrols.stop()
            End If
            .currentPlaylist.clear()
        End With

    End Sub

#End Region

#Region " Download "

    ''' <summary>
    ''' Download one ".wav" file from CX to the local computer.
    ''' </summary>
    ''' <param name="fullFileSpec">Local ".wav" file specification.</param>
    Private Sub _downloadMediaFile(fullFileSpec As String)

        Try
            Cursor.Hide()
            Cursor.Current = Cursors.WaitCursor
            Cursor.Show()

            Dim fileName As String = Path.GetFileNameWithoutExtension(fullFileSpec)

            TeamQTrace.TraceEvent(String.Format("{0}() Downloading speech file '{1}'",
                                               MethodBase.GetCurrentMethod().Name,
                                               fileName
                                               )
                                  )

            Using API As New CXWebServices.CCXAPI(My.Settings.CXServerAddress)
                API.TraceMethod = AddressOf TeamQTrace.TraceDebug
                ' Transactions are traced only at client trace level 4.
                API.TraceTransactions = (My.Settings.ClientTraceLevel = 4)

                ' If logon fails, nothing is downloaded and no exception is raised, so the file
                ' stays missing.
                If API.LogonMailbox(My.Settings.CXUserMailbox, m_UserSecurityCode, My.Settings.CXTenantName) Then

                    Try
                        ' Recording audio file are stored in a folder structure based on the MIT file's "SpeechFolder" and "ContactID",
                        ' in the form "MIT_xxxx/Content/Contacts/Voice".

                        ' The "folder" value is saved in a "#_SpeechFolder" PS, stripping the leading backslash ("\MIT_xxxx/Content...").
                        Dim speechFolder As String = Path.GetDirectoryName(fullFileSpec).Replace(Me.m_LocalAudioStoreBasePath, "").TrimStart("\"c)

                        ' With fullFileSpec "<base>\MIT_1\Voice\abc.wav", speechFolder is
                        ' "MIT_1\Voice" and fileName is "abc".
                        API.ObjectOpenUCConnectSpeechFile(fileName, speechFolder)

                        ' Validate folder to exist, else recursively CreateDirectory...
                        _validateOrCreateRelativeFolder(m_LocalAudioStoreBasePath, speechFolder)

                        ' Download...
                        API.ObjectDownloadToFile(fileName, fullFileSpec)

                    Finally
                        ' Logs off in a Finally block, so a logged-on session is closed even when
                        ' the open or the download throws.
                        API.Logoff()

                    End Try

                End If
            End Using

        Catch ex As Exception
            TeamQTrace.TraceError(String.Format("{0}() {1}",
                                                MethodBase.GetCurrentMethod().Name,
                                                ex.Message
                                                )
                                  )
            ' Rethrows after logging, keeping the stack, so the caller sees the failure.
            Throw

        Finally
            ' The wait cursor is restored whether the download succeeds or fails.
            Cursor.Hide()
            Cursor.Current = Cursors.Default
            Cursor.Show()

        End Try

    End Sub

    ''' <summary>
    ''' Walks relativeFolder one level at a time from basePath and creates each missing level. For
    ''' example, "MIT_1\Voice" creates &lt;base&gt;\MIT_1 and then &lt;base&gt;\MIT_1\Voice. Nothing
    ''' runs when the full path already exists. basePath is passed ByVal, so reassigning it does not
    ''' affect the caller.
    ''' </summary>
    Private Sub _validateOrCreateRelativeFolder(basePath As String, relativeFolder As String)
        TeamQTrace.TraceVerbose(MethodBase.GetCurrentMethod().Name)

        Dim localPath As String = IO.Path.Combine(basePath, relativeFolder)

        If Not My.Computer.FileSystem.DirectoryExists(localPath) Then
            Dim createPath As String
            Dim segments As String() = relativeFolder.Split(IO.Path.DirectorySeparatorChar)
            For Each segment As String In segments
                createPath = Path.Combine(basePath, segment)
                If Not My.Computer.FileSystem.DirectoryExists(createPath) Then
                    My.Computer.FileSystem.CreateDirectory(createPath)
                End If
                basePath = createPath
            Next
        End If

    End Sub

    ''' <summary>
    ''' Delete any audio files temporarily downloaded.
    ''' </summary>
    Private Sub _deleteLocalMediaFiles()
        TeamQTrace.TraceVerbose(MethodBase.GetCurrentMethod().Name)

        Try
            Dim basePathInfo As New DirectoryInfo(m_LocalAudioStoreBasePath)
            ' Searches all subfolders and deletes every ".wav" below the base path, not only this
            ' session's downloads.
            Dim fileList As FileInfo() = basePathInfo.GetFiles("*.wav", SearchOption.AllDirectories)

            For Each fileInfo As FileInfo In fileList
                ' Catching per file means one file that cannot be deleted does not stop the rest.
                Try
                    fileInfo.Delete()
                Catch ex As Exception
                    TeamQTrace.TraceError(String.Format("Error deleting '{0}'. {1}",
                                                        fileInfo.FullName,
                                                        ex.Message
                                                        )
                                          )
                End Try
            Next

        Catch ex As Exception
            ' Also catches the case where the base folder does not exist yet and GetFiles throws.
            TeamQTrace.TraceError(String.Format("Error encountered deleting temporary audio files. {0}",
                                                ex.Message
                                                )
                                  )
        End Try

    End Sub

#End Region

    ''' <summary>
    ''' Requires m_CallRecBindingSource.Current to be a DataRowView with these columns. A call put
    ''' straight into a team has no queue: its DBNull QueueID and QueueName give empty text.
    ''' </summary>
    Private Function _getProposedFileNameForCurrentRecord() As String
        TeamQTrace.TraceVerbose(MethodBase.GetCurrentMethod().Name)

        ' We need to build a "proposed" filename (for the TwoFilesInTwoFolders dialog)...
        ' Template: CallID-@CallID_@CallStartTime
        '       or: @CallID_@AgentID_@AgentName_@TeamID_@TeamName_@QueueID_@QueueName_@CallStartTime
        ' E.g.: CallID-0155_2016-05-01.09-16-15

        Dim agentID As String = CStr(DirectCast(m_CallRecBindingSource.Current, DataRowView).Item("AgentID"))
        Dim agentName As String = CStr(DirectCast(m_CallRecBindingSource.Current, DataRowView).Item("AgentName"))
        Dim teamID As String = CStr(DirectCast(m_CallRecBindingSource.Current, DataRowView).Item("TeamID"))
        Dim teamName As String = CStr(DirectCast(m_CallRecBindingSource.Current, DataRowView).Item("TeamName"))
        Dim queueID As String = DirectCast(m_CallRecBindingSource.Current, DataRowView).Item("QueueID").ToString()
        Dim queueName As String = DirectCast(m_CallRecBindingSource.Current, DataRowView).Item("QueueName").ToString()
        Dim callID As String = CStr(DirectCast(m_CallRecBindingSource.Current, DataRowView).Item("CallID"))
        Dim callStartTime As DateTime = CDate(DirectCast(m_CallRecBindingSource.Current, DataRowView).Item("CallStartTime"))
        Dim fileNameTemplate As String = My.Settings.CallRecSaveFileTemplate

        ' An empty or unset template falls back to the default.
        If String.IsNullOrEmpty(fileNameTemplate) Then fileNameTemplate = DEFAULT_SAVE_FILE_NAME_TEMPLATE

        ' Tokens are replaced as plain, case-sensitive substrings.
        fileNameTemplate = fileNameTemplate.Replace("@CallID", callID)
        fileNameTemplate = fileNameTemplate.Replace("@AgentID", agentID)
        fileNameTemplate = fileNameTemplate.Replace("@AgentName", agentName)
        fileNameTemplate = fileNameTemplate.Replace("@TeamID", teamID)
        fileNameTemplate = fileNameTemplate.Replace("@TeamName", teamName)
        fileNameTemplate = fileNameTemplate.Replace("@QueueID", queueID)
        fileNameTemplate = fileNameTemplate.Replace("@QueueName", queueName)
        ' HH gives a 24-hour time, so 09:16:15 becomes "09-16-15".
        fileNameTemplate = fileNameTemplate.Replace("@CallStartTime", callStartTime.ToString("yyyy-MM-dd.HH-mm-ss"))

        ' Characters not allowed in file names are removed, so an agent name "A/B" becomes "AB".
        ' The ".wav" is proposed too: Mono's dialog takes ".09-16-15" for the extension and adds none.
        Return _removeInvalidFilePathCharacters(fileNameTemplate, "") & ".wav"

    End Function

    Private Function _removeInvalidFilePathCharacters(filename As String, replaceChar As String) As String
        Dim regexSearch As String = New String(Path.GetInvalidFileNameChars()) + New String(Path.GetInvalidPathChars())
        ' Regex.Escape keeps characters such as "\" literal inside the character class. Characters
        ' that appear in both sets are harmless there.
        Dim r As New Regex(String.Format("[{0}]", Regex.Escape(regexSearch)))
        Return r.Replace(filename, replaceChar)
    End Function

End Class
