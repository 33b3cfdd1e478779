' Part of the main form that runs two embedded Windows Media Player controls against a weekly
' schedule and manages the song and playlist files shown on each day's page. Player 1 plays single
' songs, optionally preceded by a jingle, and player 2 plays playlists. Whichever player reports
' that it is playing stops and hides the other, and when one stops it loads its waiting item
' through НастроитьПараметрыПлеера. When player 1 finishes a song while the schedule timer is on,
' today's playlists are searched by time of day, and the first whose window contains the current
' time is started on player 2. The shared fields m_PlayingSong and m_PlayingPlaylist and their
' InUse flags record what is on air, and playlist files are created as WPL or M3U skeletons that
' UpdatePlaylist rewrites from the in-memory playlist.
Imports System.IO
Imports System.Text
Imports System.Runtime.InteropServices
Imports System.Threading
Imports WMPLib
Imports System.Xml
Imports System.ComponentModel
Imports System.Timers
Imports System.Math
Imports Dalraria.Mixplay.Controls
Imports Dalraria.Mixplay.Services
Imports Microsoft.VisualBasic.DateAndTime
Imports SortRoutines
Imports System.Management

Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Maps each DayOfWeek to a Russian day name in the form used after a preposition, so Wednesday
    ''' gives "среду" and Friday "пятницу". All seven values are covered, so only an out-of-range
    ''' cast value reaches the end, and that returns Nothing.
    ''' </summary>
    Friend Function NameOfDayEx(ByVal dow As DayOfWeek) As String
        Select Case dow
            Case DayOfWeek.Monday : Return "понедельник"
            Case DayOfWeek.Tuesday : Return "вторник"
            Case DayOfWeek.Wednesday : Return "среду"
            Case DayOfWeek.Thursday : Return "четверг"
            Case DayOfWeek.Friday : Return "пятницу"
            Case DayOfWeek.Saturday : Return "субботу"
            Case DayOfWeek.Sunday : Return "воскресенье"
        End Select
    End Function

#Region "Info Panel Events"

    ''' <summary>
    ''' Draws 13 tick marks along the top edge, each two pixels tall, at x = 4, 12, …, 100, which
    ''' places one every 8 pixels.
    ''' </summary>
    Private Sub FileVolumeTrackDots_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles FileVolumeTrackDots.Paint
        Dim g As Graphics = sender.CreateGraphics

        g.DrawLine(New Pen(Color.MidnightBlue), 4, 0, 4, 1)
        g.DrawLine(New Pen(Color.MidnightBlue), 12, 0, 12, 1)
        g.DrawLine(New Pen(Color.MidnightBlue), 20, 0, 20, 1)
        g.DrawLine(New Pen(Color.MidnightBlue), 28, 0, 28, 1)
        g.DrawLine(New Pen(Color.MidnightBlue), 36, 0, 36, 1)
        g.DrawLine(New Pen(Color.MidnightBlue), 44, 0, 44, 1)
        g.DrawLine(New Pen(Color.MidnightBlue), 52, 0, 52, 1)
        g.DrawLine(New Pen(Color.MidnightBlue), 60, 0, 60, 1)
        g.DrawLine(New Pen(Color.MidnightBlue), 68, 0, 68, 1)
        g.DrawLine(New Pen(Color.MidnightBlue), 76, 0, 76, 1)
        g.DrawLine(New Pen(Color.MidnightBlue), 84, 0, 84, 1)
        g.DrawLine(New Pen(Color.MidnightBlue), 92, 0, 92, 1)
        g.DrawLine(New Pen(Color.MidnightBlue), 100, 0, 100, 1)

        g.Dispose()

    End Sub

    ''' <summary>
    ''' Same 13-mark pattern as FileVolumeTrackDots_Paint, drawn on the playlist control.
    ''' </summary>
    Private Sub PlaylistVolumeTrackDots_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PlaylistVolumeTrackDots.Paint
        Dim g As Graphics = sender.CreateGraphics

        g.DrawLine(New Pen(Color.MidnightBlue), 4, 0, 4, 1)
        g.DrawLine(New Pen(Color.MidnightBlue), 12, 0, 12, 1)
        g.DrawLine(New Pen(Color.MidnightBlue), 20, 0, 20, 1)
        g.DrawLine(New Pen(Color.MidnightBlue), 28, 0, 28, 1)
        g.DrawLine(New Pen(Color.MidnightBlue), 36, 0, 36, 1)
        g.DrawLine(New Pen(Color.MidnightBlue), 44, 0, 44, 1)
        g.DrawLine(New Pen(Color.MidnightBlue), 52, 0, 52, 1)
        g.DrawLine(New Pen(Color.MidnightBlue), 60, 0, 60, 1)
        g.DrawLine(New Pen(Color.MidnightBlue), 68, 0, 68, 1)
        g.DrawLine(New Pen(Color.MidnightBlue), 76, 0, 76, 1)
        g.DrawLine(New Pen(Color.MidnightBlue), 84, 0, 84, 1)
        g.DrawLine(New Pen(Color.MidnightBlue), 92, 0, 92, 1)
        g.DrawLine(New Pen(Color.MidnightBlue), 100, 0, 100, 1)

        g.Dispose()

    End Sub

#End Region

#Region "Timer Events and Graphics"

    ''' <summary>
    ''' Toggles the schedule timer, so each click of the switch or the menu item flips the current
    ''' state rather than setting it. Application_Load calls this with Nothing arguments, which
    ''' turns the timer on only if it is not already active.
    ''' </summary>
    Friend Sub ВключитьОтсчетВремени(ByVal sender As Object, ByVal e As EventArgs) Handles SchedulerSwitch.Click, mnuOnOffSchedule.Click
        If m_Timer.IsActive Then
            m_Timer.Stop()
        Else
            m_Timer.Start()
        End If
    End Sub

    ''' <summary>
    ''' Hover image swap: index 1 is shown while the pointer is over the switch and index 0
    ''' otherwise.
    ''' </summary>
    Private Sub SchedulerSwitch_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SchedulerSwitch.MouseLeave
        SchedulerSwitch.ImageIndex = 0
    End Sub

    Private Sub SchedulerSwitch_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SchedulerSwitch.MouseEnter
        SchedulerSwitch.ImageIndex = 1
    End Sub

#End Region

#Region "MediaPlayer Events"
    Private Sub MediaPlayer1_OpenStateChange(ByVal sender As Object, ByVal e As AxWMPLib._WMPOCXEvents_OpenStateChangeEvent) Handles MediaPlayer1.OpenStateChange
        Select Case e.newState
            Case 12
            Case 13
            Case Else
                Return
        End Select
    End Sub

    ''' <summary>
    ''' Play-state handler for the song player, using the WMP play-state numbering: 1 is stopped, 3
    ''' is playing and 8 is media ended.
    ''' </summary>
    Private Sub MediaPlayer1_PlayStateChange(ByVal sender As Object, ByVal e As AxWMPLib._WMPOCXEvents_PlayStateChangeEvent) Handles MediaPlayer1.PlayStateChange
        Select Case e.newState
            Case 1
                ' The song has stopped: release it and load the waiting song into player 1. This
                ' only loads it and does not start playback. A deleted song leaves no playing song.
                If m_PlayingSong IsNot Nothing Then m_PlayingSong.InUse = False
                НастроитьПараметрыПлеера(m_WaitingSong)

            ' Playing: stops any fade-out and the playlist player, gives the controls and
            ' visibility to player 1, and flags the song as on air. m_PlayingSong must already be
            ' set by НастроитьПараметрыПлеера.
            Case 3
                FadeoutTimer.Stop()
                MediaPlayer2.Ctlcontrols.stop()
                MediaPlayer2.Ctlenabled = False
                MediaPlayer1.Ctlenabled = True
                MediaPlayer1.Visible = True
                MediaPlayer2.Visible = False
                m_PlayingSong.InUse = True

            ' Media ended. A list of more than one item here is the jingle-then-song pair built by
            ' ЗагрузитьМедиаВПлеер.
            Case 8
                If MediaPlayer1.currentPlaylist.count > 1 Then
                    ' If the jingle (item 0) just ended and the song file exists, return so the
                    ' player goes on to the song. If the file is gone, the song is released and no
                    ' schedule search happens.
                    If MediaPlayer1.currentMedia.isIdentical(MediaPlayer1.currentPlaylist.Item(0)) Then
                        If System.IO.File.Exists(MediaPlayer1.currentPlaylist.Item(1).sourceURL) Then
                            Return
                        Else
                            m_PlayingSong.InUse = False
                            Return
                        End If
                    Else
                        ' The song itself ended, so it is released and control falls through to
                        ' the schedule search.
                        m_PlayingSong.InUse = False
                    End If

                End If
                ' The schedule search runs only while the timer is on and today's page has at
                ' least one playlist.
                If Not m_Timer.IsActive Then Exit Sub
                If WeekScheduler.TodayPage.Playlists.Items.Count = 0 Then Exit Sub

                For Each item As PlaylistItem In WeekScheduler.TodayPage.Playlists.Items
                    ' Round-tripping through ToLongTimeString and Parse puts all three values on
                    ' the same date, so only the time of day is compared. For example, begin
                    ' 14:00, end 15:00 and now 14:30 match whatever dates the items carry, and
                    ' both bounds are inclusive.
                    Dim currentTime As Double = DateTime.Parse(Now.ToLongTimeString()).ToOADate()
                    Dim endTime As Double = DateTime.Parse(item.EndTime.ToLongTimeString()).ToOADate()
                    Dim beginTime As Double = DateTime.Parse(item.BeginTime.ToLongTimeString()).ToOADate()
                    ' The first matching playlist in list order wins: it is prepared and player 2
                    ' is started, and player 2's Playing event then stops and hides player 1.
                    If currentTime >= beginTime AndAlso currentTime <= endTime Then
                        ПодготовитьПункт(item)
                        MediaPlayer2.Ctlcontrols.play()
                        Return
                    End If

                Next

        End Select
    End Sub

    ''' <summary>
    ''' Mirror of the song player's handler for the playlist player. On stop (1) it releases the
    ''' current playlist and loads m_WaitingPlaylist, and on playing (3) it stops player 1 and takes
    ''' over the display; there is no media-ended branch here.
    ''' </summary>
    Private Sub MediaPlayer2_PlayStateChange(ByVal sender As Object, ByVal e As AxWMPLib._WMPOCXEvents_PlayStateChangeEvent) Handles MediaPlayer2.PlayStateChange
        Select Case e.newState
            Case 1
                If m_PlayingPlaylist IsNot Nothing Then m_PlayingPlaylist.InUse = False
                НастроитьПараметрыПлеера(m_WaitingPlaylist)

            Case 3
                FadeoutTimer.Stop()
                MediaPlayer1.Ctlcontrols.stop()
                MediaPlayer1.Ctlenabled = False
                MediaPlayer2.Ctlenabled = True
                MediaPlayer2.Visible = True
                MediaPlayer1.Visible = False
                ' Requires m_PlayingPlaylist to be set, as НастроитьПараметрыПлеера does before
                ' playback.
                m_PlayingPlaylist.InUse = True

        End Select
    End Sub

#End Region

#Region "Helper Functions"
    ''' <summary>
    ''' Disables the jingle preview button while the preview player is playing (3) and re-enables it
    ''' when the media ends (8). Other states leave the button unchanged.
    ''' </summary>
    Private Sub PreJinglePlayer_PlayStateChange(ByVal NewState As Integer) Handles PreJinglePlayer.PlayStateChange
        Select Case NewState
            Case 3
                JingleListenButton.Enabled = False
            Case 8
                JingleListenButton.Enabled = True
        End Select

    End Sub

    ''' <summary>
    ''' Sets player 1's volume from the item, records the item as the playing song and loads its
    ''' media without starting playback. The item must not be Nothing, since its Volume is read
    ''' first.
    ''' </summary>
    Private Sub НастроитьПараметрыПлеера(ByVal item As Controls.SongItem)
        MediaPlayer1.settings.volume = item.Volume
        Me.m_PlayingSong = item
        ЗагрузитьМедиаВПлеер(m_PlayingSong)
    End Sub

    ''' <summary>
    ''' Copies the item's loop, shuffle and autoRewind modes onto player 2 before loading, then sets
    ''' the volume afterwards.
    ''' </summary>
    Private Sub НастроитьПараметрыПлеера(ByVal item As Controls.PlaylistItem)
        Me.m_PlayingPlaylist = item
        MediaPlayer2.settings.setMode("loop", m_PlayingPlaylist.Settings.getMode("loop"))
        MediaPlayer2.settings.setMode("shuffle", m_PlayingPlaylist.Settings.getMode("shuffle"))
        MediaPlayer2.settings.setMode("autoRewind", m_PlayingPlaylist.Settings.getMode("autoRewind"))
        ' A different playlist is assigned to the player. When the same playlist is already
        ' loaded, the player moves to its next entry instead of reassigning it.
        If Not MediaPlayer2.currentPlaylist.isIdentical(m_PlayingPlaylist.Playlist) Then
            MediaPlayer2.currentPlaylist = m_PlayingPlaylist.Playlist
        Else
            MediaPlayer2.Ctlcontrols.next()
        End If

        MediaPlayer2.settings.volume = m_PlayingPlaylist.Settings.volume
    End Sub

    ''' <summary>
    ''' JingleIndex is 1-based, with 0 meaning no jingle, so JingleIndex 2 plays Jingles(1) first.
    ''' The song follows as the second entry, which is the layout the media-ended branch checks.
    ''' </summary>
    Private Sub ЗагрузитьМедиаВПлеер(ByVal item As Controls.SongItem)
        If item.JingleIndex > 0 Then
            MediaPlayer1.currentPlaylist.clear()
            MediaPlayer1.currentPlaylist.appendItem(MediaPlayer1.newMedia(WeekScheduler.Jingles(item.JingleIndex - 1).Path))
            MediaPlayer1.currentPlaylist.appendItem(item.Media)
        Else
            ' With nothing loaded, the item's media is assigned directly. This also makes the
            ' check below see identical media, so a random item keeps its current media on this
            ' first load.
            If MediaPlayer1.currentMedia Is Nothing Then _
                MediaPlayer1.currentMedia = item.Media

            ' A random item gets a fresh file from its RandomFolder each time a different media
            ' has to be loaded.
            If Not MediaPlayer1.currentMedia.isIdentical(item.Media) Then
                If item.IsRandom Then item.Media = GetRandomMedia(item.RandomFolder)
                MediaPlayer1.currentMedia = item.Media
            End If

            Console.WriteLine(item.Media.name)
        End If

    End Sub

#End Region

#Region "Application Level Events"
    ''' <summary>
    ''' Startup order: schedule data and jingles load first, then the jingle list is filled and
    ''' today's page (indexed by DayOfWeek) is activated, and finally the schedule timer is
    ''' optionally switched on.
    ''' </summary>
    Private Sub Application_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        WeekScheduler.LoadData(My.My.UserDataFile, m_JingleFileName)
        m_полезныесоветы = New Services.Tips(System.Configuration.ConfigurationSettings.AppSettings("TipsFile"))
        Me.FillJingleListBox(WeekScheduler.Jingles)
        WeekScheduler.SchedulerPages(Now.DayOfWeek).Activate()
        If Me.TurnOnBroadcast Then
            Me.ВключитьОтсчетВремени(Nothing, Nothing)
        End If

        ' Under a demo licence the dialog is shown and protection is checked again. The type is
        ' read again afterwards, so the limit timer starts only if it is still DemoPeriod.
        If StartModule.LicenseProvider.LicenseType = LicenseType.DemoPeriod Then
            Dim d As New DemoDialog()
            d.ShowDialog(Me)
            StartModule.LicenseProvider.CheckProtection()
            Application.DoEvents()
        End If

        If StartModule.LicenseProvider.LicenseType = LicenseType.DemoPeriod Then
            ' 1000 * 60 * 30 ms is 1,800,000 ms, or 30 minutes. SynchronizingObject makes Elapsed
            ' run on the form's thread, so it can show a window and close the form.
            m_limitTimer = New Timers.Timer(1000 * 60 * 30)
            m_limitTimer.SynchronizingObject = Me
            m_limitTimer.Start()
        End If
        ' Trim removes the separating space when the licence header is blank.
        Me.Text = String.Format("{0} {1}", Application.ProductName, StartModule.LicenseProvider.LicenseHeader).Trim()
    End Sub

    ''' <summary>
    ''' When the demo limit elapses, the splash screen is shown, given a chance to paint, and the
    ''' main form is closed.
    ''' </summary>
    Private Sub m_limitTimer_Elapsed(ByVal sender As Object, ByVal e As System.Timers.ElapsedEventArgs) Handles m_limitTimer.Elapsed
        Dim splash As New SplashScreen()
        splash.Show()
        Application.DoEvents()
        Close()
    End Sub

#End Region

#Region "New File Handling"
    ''' <summary>
    ''' Read-only views of the form's playback, scheduling and tips state for use by other classes.
    ''' </summary>
    Public ReadOnly Property Parameters() As ParameterClass
        Get
            Return m_Parameters
        End Get
    End Property

    Public ReadOnly Property PlayingPlaylist() As PlaylistItem
        Get
            Return m_PlayingPlaylist
        End Get
    End Property

    Public ReadOnly Property WaitingPlaylist() As PlaylistItem
        Get
            Return m_WaitingPlaylist
        End Get
    End Property

    Public ReadOnly Property PlayingSong() As SongItem
        Get
            Return m_PlayingSong
        End Get
    End Property

    Public ReadOnly Property WaitingSong() As SongItem
        Get
            Return m_WaitingSong
        End Get
    End Property

    Public ReadOnly Property Timer() As Controls.Timer
        Get
            Return m_Timer
        End Get
    End Property

    Public ReadOnly Property ПолезныеTips() As Tips
        Get
            Return m_полезныесоветы
        End Get
    End Property

    ''' <summary>
    ''' Hides and disables the four info panels and closes the tips. It then pumps messages so the
    ''' hidden panels repaint before reporting how many songs are selected on the currently selected
    ''' page.
    ''' </summary>
    Public Sub DisplayInfo(ByVal lvic As ListView.SelectedListViewItemCollection)
        ПолезныеTips.Close()
        With SchedulerInfoPanel
            .Visible = False
            .Enabled = False
        End With

        With PlaylistInfoPanel
            .Visible = False
            .Enabled = False
        End With

        With FileInfoPanel
            .Enabled = False
            .Visible = False
        End With

        With UpdateInfoPanel
            .Enabled = False
            .Visible = False
        End With

        Application.DoEvents()

        FileItemCountLabel.Text = "Выделено элементов: " & WeekScheduler.SelectedPage.Songs.SelectedItems.Count

    End Sub

    ''' <summary>
    ''' Opens the playlist editor modally. Only on OK is the file rewritten and the info panel
    ''' refreshed for the first selected playlist on the selected page, so a playlist must be
    ''' selected; the editor is disposed whichever way it closed.
    ''' </summary>
    Friend Sub EditPlaylist(ByVal wmPlaylist As PlaylistItem)
        Dim fplaylistEditor As New PlaylistEditor
        fplaylistEditor.Playlist = wmPlaylist
        Dim res As DialogResult = fplaylistEditor.ShowDialog()
        If res = Windows.Forms.DialogResult.OK Then
            UpdatePlaylist(fplaylistEditor.Playlist)
            ShowPlaylistInfoPanel(WeekScheduler.SelectedPage.Playlists.SelectedItems(0))
        End If
        fplaylistEditor.Dispose()
    End Sub

    ''' <summary>
    ''' Duration is recalculated even when there is no file. An empty SourceURL writes nothing, and
    ''' extensions other than .wpl and .m3u fall through the Select and also write nothing.
    ''' </summary>
    Friend Sub UpdatePlaylist(ByVal wmPlaylist As PlaylistItem)
        wmPlaylist.CalculateDuration()
        Dim path As String = wmPlaylist.SourceURL
        If path = "" Then Exit Sub
        Select Case IO.Path.GetExtension(path).ToLower
            Case ".wpl"
                ' The WPL file must already exist and contain smil/body/seq. Everything else in it
                ' is kept while the seq is emptied and refilled with one media element per entry,
                ' each with a src and a new braced GUID as tid on every save.
                Dim xdoc As New XmlDocument()
                xdoc.Load(path)
                Dim seq As XmlElement = xdoc("smil")("body")("seq")
                seq.RemoveAll()
                For Index As Integer = 0 To wmPlaylist.Playlist.count - 1
                    seq.AppendChild(xdoc.CreateElement("media"))
                    seq.LastChild.Attributes.Append(xdoc.CreateAttribute("src"))
                    seq.LastChild.Attributes("src").Value = wmPlaylist.Playlist.Item(Index).sourceURL
                    seq.LastChild.Attributes.Append(xdoc.CreateAttribute("tid"))
                    seq.LastChild.Attributes("tid").Value = "{" & Guid.NewGuid.ToString & "}"
                Next

                xdoc.Save(path)

            Case ".m3u"
                ' FileMode.Create overwrites the M3U file. Each entry is an #EXTINF line with
                ' duration 0 and the file name, then the full path, then a blank line, written in
                ' the system's default ANSI code page.
                Dim fs As New FileStream(path, FileMode.Create, FileAccess.Write)
                Dim sw As New StreamWriter(fs, System.Text.Encoding.Default)
                sw.WriteLine("#EXTM3U")
                For index As Integer = 0 To wmPlaylist.Playlist.count - 1
                    sw.WriteLine("#EXTINF:0," & IO.Path.GetFileName(wmPlaylist.Playlist.Item(index).sourceURL))
                    sw.WriteLine(wmPlaylist.Playlist.Item(index).sourceURL)
                    sw.WriteLine("")
                Next
                sw.Close()
        End Select
    End Sub

#End Region

    ''' <summary>
    ''' Files are added to the selected day's song list in the order the dialog returns them, each
    ''' starting where the previous one ends. FilterIndex is 1-based, so 5 selects the combined
    ''' all-audio filter.
    ''' </summary>
    Friend Sub LoadSongFromDisk()
        Dim ofd As New OpenFileDialog()
        With ofd
            .Multiselect = True
            .Title = "Открыть файл"
            .Filter = "Файлы Windows Media Audio (*.wma)|*.wma|Файлы MP3 (*.mp3)|*.mp3" & _
                      "|Файлы WAV (*.wav)|*.wav|Файлы MIDI (*.mid;*.midi)|*.mid;*.midi" & _
                      "|Аудио файлы (все типы)|*.wav;*.wma;*.mp3;*.mid;*.midi"
            .FilterIndex = 5
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                Dim lb As Controls.ListBox = WeekScheduler.SelectedPage.Songs
                Me.ShowProgress("Открытие файла...", .FileNames.Length)
                For Each f As String In .FileNames
                    Dim si As New SongItem(f)
                    If lb.Items.Count > 0 Then
                        ' Duration is added to an OLE date, whose unit is one day, so it acts as a
                        ' fraction of a day: a previous song at 10:00 with Duration 0.0025 gives a
                        ' begin time of 10:03:36. The first file in an empty list keeps its
                        ' default begin time.
                        Dim previous As SongItem = lb.Items(lb.Items.Count - 1)
                        si.BeginTime = DateTime.FromOADate(previous.BeginTime.ToOADate() + previous.Duration)
                    End If
                    lb.Items.Add(si)
                    ' DoEvents lets the progress bar repaint between files.
                    Me.AddFileProgress.Value += 1 : Application.DoEvents()
                Next
                Me.ProgressNameLabel.Text = "Проверка времени начала..."

                ' Begin times are validated once after all files are added, not after each file.
                lb.Validator.ValidateBeginTime()
                Me.HideProgress()

            End If

        End With

    End Sub

    ''' <summary>
    ''' Adds each playlist file to the selected day's playlist list with a progress bar, then
    ''' validates begin times. Unlike songs, no begin time is chained from the previous item.
    ''' </summary>
    Private Sub LoadPlaylistFromFile(ByVal fileNames As String())
        Me.ShowProgress("Открытие файла...", fileNames.Length)
        Dim lb As Controls.ListBox = WeekScheduler.SelectedPage.Playlists
        For Each f As String In fileNames
            Dim pi As New PlaylistItem(f)
            lb.Items.Add(pi)
            Me.AddFileProgress.Value += 1 : Application.DoEvents()
        Next
        Me.ProgressNameLabel.Text = "Проверка времени начала..."

        lb.Validator.ValidateBeginTime()
        Me.HideProgress()
    End Sub

    ''' <summary>
    ''' Stamps the chosen library playlist with the selected page's day before adding it. Controls
    ''' stay disabled while the list is validated and the info panel is redrawn.
    ''' </summary>
    Friend Sub LoadPlaylistFromLibrary()
        Dim fPlaylistChooseDialog As New AddPlaylistFromLibraryDialog()
        With fPlaylistChooseDialog
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                ControlEnabled = False
                .SelectedPlaylist.Day = WeekScheduler.SelectedPage.Day()
                WeekScheduler.SelectedPage.Playlists.Items.Add(.SelectedPlaylist)
                WeekScheduler.SelectedPage.Playlists.Validator.ValidateBeginTime()
                Me.ShowSchedulerInfoPanel()
                ControlEnabled = True
            End If

        End With

    End Sub

    ''' <summary>
    ''' Writes an empty playlist skeleton to the chosen path first, with the file name (without
    ''' extension) as the WPL title and an empty seq element that UpdatePlaylist later fills. If the
    ''' editor is cancelled, the empty file stays on disk and nothing is added to the list.
    ''' </summary>
    Friend Sub CreateNewPlaylist()
        Dim fPlaylistEditor As New PlaylistEditor()
        Dim saveDialog As New SaveFileDialog
        With saveDialog
            .Title = "Сохранить файл плейлиста"
            .Filter = "Список воспроизведений WPL (*.wpl)|*.wpl" & _
                      "|Список воспроизведений M3U (*.m3u)|*.m3u"
            .DefaultExt = "wpl"
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                Select Case Path.GetExtension(saveDialog.FileName).ToLower()
                    Case ".wpl"
                        Dim xdoc As New XmlDocument()
                        xdoc.LoadXml("<?wpl version='1.0'?><smil><head><meta name='Generator' content='" & _
                              Application.ProductName & " -- " & _
                              Application.ProductVersion & _
                              "'/><title /></head><body><seq /></body></smil>")
                        xdoc("smil")("head")("title").InnerText = _
                            Path.GetFileNameWithoutExtension(saveDialog.FileName)
                        xdoc.Save(saveDialog.FileName)
                    Case ".m3u"
                        Dim fs As New FileStream(saveDialog.FileName, FileMode.Create, FileAccess.Write)
                        Dim sw As New StreamWriter(fs, System.Text.Encoding.Default)
                        sw.WriteLine("#EXTM3U")
                        sw.Close()
                End Select
                Dim wp As WMPLib.IWMPPlaylist = MediaPlayer1.newPlaylist( _
                            Path.GetFileNameWithoutExtension(saveDialog.FileName), saveDialog.FileName)
                Dim pi As New Controls.PlaylistItem(saveDialog.FileName)
                fPlaylistEditor.Playlist = pi
                ' Only on OK is the item added to the selected page and its entries written into
                ' the skeleton.
                If fPlaylistEditor.ShowDialog = Windows.Forms.DialogResult.OK Then
                    WeekScheduler.SelectedPage.Playlists.Items.Add(pi)
                    Me.UpdatePlaylist(pi)
                End If
            End If

        End With

    End Sub

    ''' <summary>
    ''' Removes the selected songs from the selected page with a progress bar, enlarging the panel
    ''' from 128 to 176 pixels while it runs. A song that is on air is stopped, player 1's list is
    ''' cleared and m_PlayingSong is set to Nothing before removal, so no playing song refers to a
    ''' removed item.
    ''' </summary>
    Private Sub DeleteSong(ByVal items As ListView.SelectedListViewItemCollection)
        Me.ControlEnabled = False
        AddFileProgress.Maximum = items.Count
        Me.ProgressNameLabel.Text = "Удаление..."
        SchedulerInfoPanel.Height = 176
        For Each i As SongItem In items
            If i.InUse Then
                i.InUse = False
                MediaPlayer1.Ctlcontrols.stop()
                MediaPlayer1.currentPlaylist.clear()
                m_PlayingSong = Nothing
            End If
            WeekScheduler.SelectedPage.Songs.Items.Remove(i)
            AddFileProgress.Value += 1
        Next
        SchedulerInfoPanel.Height = 128
        AddFileProgress.Value = 0
        Me.ControlEnabled = True
        ShowSchedulerInfoPanel()

    End Sub
    ''' <summary>
    ''' Same as DeleteSong but for playlists on player 2, clearing m_PlayingPlaylist for one that is
    ''' on air.
    ''' </summary>
    Private Sub DeletePlaylist(ByVal items As ListView.SelectedListViewItemCollection)
        Me.ControlEnabled = False
        AddFileProgress.Maximum = items.Count
        Me.ProgressNameLabel.Text = "Удаление..."
        SchedulerInfoPanel.Height = 176
        For Each i As PlaylistItem In items
            If i.InUse Then
                i.InUse = False
                MediaPlayer2.Ctlcontrols.stop()
                MediaPlayer2.currentPlaylist.clear()
                m_PlayingPlaylist = Nothing
            End If
            WeekScheduler.SelectedPage.Playlists.Items.Remove(i)
            AddFileProgress.Value += 1
        Next
        SchedulerInfoPanel.Height = 128
        AddFileProgress.Value = 0
        Me.ControlEnabled = True
        ShowSchedulerInfoPanel()
    End Sub

    ''' <summary>
    ''' Exports the whole WeekScheduler through Convertor to the chosen .xls path; cancelling the
    ''' dialog does nothing.
    ''' </summary>
    Public Sub ConvertToExcel()
        Dim SaveFileDialog As New SaveFileDialog()
        With SaveFileDialog
            .Title = "Экспорт расписания в Microsoft Excel"
            .DefaultExt = "xls"
            .Filter = "Книга Microsoft Office Excel (*.xls)|*.xls"
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                Dim c As New Convertor(WeekScheduler)
                c.Export(.FileName)

            End If
        End With
    End Sub

    ''' <summary>
    ''' Alternates row colours by index: even rows use the list's own background and odd rows use
    ''' RGB 224, 234, 243. The in-use check runs last, so an on-air item always shows dark green
    ''' text on LightSteelBlue.
    ''' </summary>
    Private Sub LightItems(ByVal listview As Controls.ListBox)
        For Each si As ListBoxItem In listview.Items
            If si.Index Mod 2 = 0 Then
                si.BackColor = listview.BackColor
            Else

                si.BackColor = Color.FromArgb(224, 234, 243)
            End If
            If si.InUse() Then
                si.ForeColor = Color.DarkGreen
                si.BackColor = Color.LightSteelBlue
            End If
        Next
    End Sub

    ''' <summary>
    ''' Double-clicking the clock jumps back to today's page.
    ''' </summary>
    Private Sub Clock_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Clock.DoubleClick
        WeekScheduler.SchedulerPages(Now.DayOfWeek).Activate()
    End Sub

    ''' <summary>
    ''' Refreshes the info panel whenever another day page is selected.
    ''' </summary>
    Private Sub ПереключениеЗакладок(ByVal sender As Controls.WeekScheduler, ByVal e As System.EventArgs) Handles WeekScheduler.SelectedPageChanged
        Me.ShowSchedulerInfoPanel()
    End Sub

    ''' <summary>
    ''' Edits the first selected playlist on the selected page, so at least one playlist must be
    ''' selected.
    ''' </summary>
    Private Sub linkChangePlaylist_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles linkChangePlaylist.LinkClicked
        Me.EditPlaylist(WeekScheduler.SelectedPage.Playlists.SelectedItems(0))
    End Sub
End Class
