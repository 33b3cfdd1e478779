Imports Dalraria.Mixplay.Controls
Imports AxWMPLib
Imports WMPLib

''' <summary>
''' Playing by hand and the schedule timer, through the player stand-in.
''' </summary>
Public Class PlayerTests
    ''' <summary>
    ''' Plays the schedule through the two AxWindowsMediaPlayer controls, found by member name:
    ''' songs play on MediaPlayer1 and playlists on MediaPlayer2. WindowWithSongAndPlaylist builds
    ''' today's page with one song of a chosen length and a playlist of two 5-second waves. Tests
    ''' then press menus, call private handlers by name, or start window.Timer and pump messages for
    ''' set times, checking play state, InUse and volume. The timer tests first align to the start
    ''' of a second with UI.AtSecondStart, so begin times a whole number of seconds ahead fall
    ''' inside the pump windows.
    ''' </summary>
    Private Shared Function Scheduler(ByVal window As Dalraria.Mixplay.MainForm) As WeekScheduler
        Return CType(UI.Member(window, "WeekScheduler"), WeekScheduler)
    End Function

    Private Shared Function Player(ByVal window As Dalraria.Mixplay.MainForm, ByVal number As Integer) As AxWindowsMediaPlayer
        ' The number is appended to the member name, so 1 and 2 select the two players.
        Return CType(UI.Member(window, "MediaPlayer" & number), AxWindowsMediaPlayer)
    End Function

    ''' <summary>
    ''' The main window with a song of the given length and a playlist of a.wav and b.wav on
    ''' today's page.
    ''' </summary>
    Private Shared Function WindowWithSongAndPlaylist(ByVal seconds As Double) As Dalraria.Mixplay.MainForm
        ' Each call uses a fresh folder, and the file named song makes the player's media name
        ' read "song".
        Dim folder As String = UI.NewFolder()
        UI.Wave(folder, "song", seconds) : UI.Wave(folder, "a", 5) : UI.Wave(folder, "b", 5)
        IO.File.WriteAllText(IO.Path.Combine(folder, "list.m3u"), "a.wav" & vbLf & "b.wav" & vbLf)
        Dim window As Dalraria.Mixplay.MainForm = UI.OpenMainWindow()
        ' The song is added first and the playlist second, each after its chooser answer is
        ' queued, so each sits at index 0 of its list.
        UI.Answer(UI.Choose(folder, "song.wav"))
        UI.Press(window, "mnuFileAdd")
        UI.Answer(UI.Choose(folder, "list.m3u"))
        UI.Press(window, "mnuFileOpenPlaylistFromDisk")
        Return window
    End Function

    <Fact>
    Public Sub MenusPlayPauseAndStopTheSelectedSongAndPlaylist()
        UI.Run(Sub()
                   Dim window As Dalraria.Mixplay.MainForm = WindowWithSongAndPlaylist(30)
                   Dim page As SchedulerPage = Scheduler(window).SelectedPage
                   ' A 1-second jingle is set on the song, so manual play starts with the jingle
                   ' as the current media.
                   Scheduler(window).Jingles.Add(New JingleItem(UI.Wave(UI.NewFolder(), "jingle", 1)))
                   UI.Call(window, "FillJingleListBox", Scheduler(window).Jingles)
                   Dim song As SongItem = CType(page.Songs.Items(0), SongItem)
                   song.JingleIndex = 1
                   song.Selected = True
                   UI.Press(window, "mnuMediaPlay")
                   Assert.Equal(WMPPlayState.wmppsPlaying, Player(window, 1).playState)
                   Assert.Equal("jingle", Player(window, 1).currentMedia.name)
                   Assert.True(song.InUse)
                   ' A song in use is drawn dark green.
                   Assert.Equal(Color.DarkGreen, song.ForeColor)
                   ' A second press of play on the same song pauses it.
                   UI.Press(window, "mnuMediaPlay")
                   Assert.Equal(WMPPlayState.wmppsPaused, Player(window, 1).playState)
                   UI.Press(window, "mnuSongStop")
                   Assert.Equal(WMPPlayState.wmppsStopped, Player(window, 1).playState)
                   Assert.False(song.InUse)

                   Dim playlist As ListBoxItem = page.Playlists.Items(0)
                   page.Playlists.Focus()
                   playlist.Selected = True
                   UI.Call(window, "OnPlaylistItemActivate", Scheduler(window), EventArgs.Empty)
                   Assert.Equal(WMPPlayState.wmppsPlaying, Player(window, 2).playState)
                   Assert.True(playlist.InUse)
                   ' Only the active player is visible: starting the playlist shows player 2 and
                   ' hides player 1.
                   Assert.True(Player(window, 2).Visible)
                   Assert.False(Player(window, 1).Visible)
                   ' Shuffle, changed while the playlist plays, reaches its player.
                   UI.Call(window, "ShuffleRadioButton_CheckedChanged", New CheckBox With {.Checked = True}, EventArgs.Empty)
                   Assert.True(Player(window, 2).settings.getMode("shuffle"))
                   UI.Press(window, "mnuPlaylistStop")
                   Assert.False(playlist.InUse)

                   ' A player may report stopped after its item was deleted while playing.
                   UI.Call(window, "OnPlaylistItemActivate", Scheduler(window), EventArgs.Empty)
                   ' The playlist is deleted while it plays, then player 2 reports state 1,
                   ' stopped, with no item left to update. The handler must return without an
                   ' error.
                   UI.Press(window, "mnuDeletePlaylist")
                   Assert.Equal(0, page.Playlists.Items.Count)
                   UI.Call(window, "MediaPlayer2_PlayStateChange", Player(window, 2), New _WMPOCXEvents_PlayStateChangeEvent(1))
                   page.Songs.Focus()
                   song.Selected = True
                   UI.Press(window, "mnuMediaPlay")
                   UI.Press(window, "mnuMediaDelete")
                   Assert.Equal(0, page.Songs.Items.Count)
                   ' The same happens for the song: it is deleted while playing, then player 1
                   ' reports stopped.
                   UI.Call(window, "MediaPlayer1_PlayStateChange", Player(window, 1), New _WMPOCXEvents_PlayStateChangeEvent(1))
                   window.Hide()
               End Sub)
    End Sub

    <Fact>
    Public Sub TimerPlaysTheSongThenThePlaylistWhoseWindowHoldsNow()
        UI.Run(Sub()
                   Dim window As Dalraria.Mixplay.MainForm = WindowWithSongAndPlaylist(1)
                   Dim page As SchedulerPage = Scheduler(window).TodayPage
                   Dim song As ListBoxItem = page.Songs.Items(0)
                   Dim past As PlaylistItem = CType(page.Playlists.Items(0), PlaylistItem)
                   ' A second playlist comes from the same source; the first will lie wholly in
                   ' the past and the second around now.
                   Dim current As PlaylistItem = CType(page.Playlists.Items.Add(New PlaylistItem(past.SourceURL)), PlaylistItem)
                   UI.AtSecondStart()
                   ' The song starts 2 s after a second boundary, the past window ended 2 hours
                   ' ago, and the current one spans an hour either side of now.
                   song.BeginTime = Now.AddSeconds(2)
                   past.BeginTime = Now.AddHours(-3)
                   past.EndTime = Now.AddHours(-2)
                   current.BeginTime = Now.AddHours(-1)
                   current.EndTime = Now.AddHours(1)
                   ' The first call starts the timer, and the same call at the end stops it again.
                   UI.Call(window, "ВключитьОтсчетВремени", Nothing, Nothing)
                   Assert.True(window.Timer.IsActive)
                   ' At 2.6 s the song's 2-second start has passed, so player 1 is playing.
                   UI.Pump(2600)
                   Assert.Equal(WMPPlayState.wmppsPlaying, Player(window, 1).playState)
                   Assert.True(song.InUse)
                   ' At 4.1 s the 1-second song has finished. The timer has moved on to the
                   ' playlist whose window holds now, not the one that ended earlier.
                   UI.Pump(1500)
                   Assert.False(song.InUse)
                   Assert.Equal(WMPPlayState.wmppsPlaying, Player(window, 2).playState)
                   Assert.False(past.InUse)
                   Assert.True(current.InUse)
                   UI.Call(window, "ВключитьОтсчетВремени", Nothing, Nothing)
                   Assert.False(window.Timer.IsActive)
                   window.Hide()
               End Sub)
    End Sub

    <Fact>
    Public Sub TimerPlaysTheSongsJingleFirst()
        UI.Run(Sub()
                   Dim window As Dalraria.Mixplay.MainForm = WindowWithSongAndPlaylist(1)
                   Dim scheduler As WeekScheduler = PlayerTests.Scheduler(window)
                   scheduler.Jingles.Add(New JingleItem(UI.Wave(UI.NewFolder(), "jingle", 1)))
                   Dim song As SongItem = CType(scheduler.TodayPage.Songs.Items(0), SongItem)
                   song.JingleIndex = 1
                   UI.AtSecondStart()
                   ' The song is due 2 s after a second boundary, and its 1-second jingle plays
                   ' first.
                   song.BeginTime = Now.AddSeconds(2)
                   window.Timer.Start()
                   UI.Pump(2600)
                   ' At 2.6 s the jingle is current. A second later it has ended and the song
                   ' itself is playing.
                   Assert.Equal("jingle", Player(window, 1).currentMedia.name)
                   UI.Pump(1000)
                   Assert.Equal("song", Player(window, 1).currentMedia.name)
                   Assert.Equal(WMPPlayState.wmppsPlaying, Player(window, 1).playState)
                   window.Timer.Stop()
                   window.Hide()
               End Sub)
    End Sub

    <Fact>
    Public Sub TimerStartsThePlaylistAtItsBeginTimeAndFadesItBeforeItsEnd()
        UI.Run(Sub()
                   Dim window As Dalraria.Mixplay.MainForm = WindowWithSongAndPlaylist(1)
                   Dim playlist As PlaylistItem = CType(Scheduler(window).TodayPage.Playlists.Items(0), PlaylistItem)
                   UI.AtSecondStart()
                   playlist.BeginTime = Now.AddSeconds(2)
                   playlist.EndTime = Now.AddSeconds(5)
                   ' The fade length of 2 s is stored as time after midnight. With the end at +5
                   ' s, fading should start at +3 s.
                   playlist.FadeoutTime = Date.Today.AddSeconds(2)
                   playlist.Settings.volume = 40
                   window.Timer.Start()
                   UI.Pump(2600)
                   Assert.Equal(WMPPlayState.wmppsPlaying, Player(window, 2).playState)
                   Assert.True(playlist.InUse)
                   ' The playlist's own volume of 40 is applied to player 2 when it starts.
                   Assert.Equal(40, Player(window, 2).settings.volume)
                   UI.Pump(1500)
                   ' At 4.1 s the fade has begun, so the volume lies below 40 but has not yet
                   ' reached silence.
                   Assert.True(CType(UI.Member(window, "FadeoutTimer"), Timers.Timer).Enabled)
                   Assert.InRange(Player(window, 2).settings.volume, 1, 39)
                   window.Timer.Stop()
                   window.Hide()
               End Sub)
    End Sub

    <Fact>
    Public Sub FadeStartsItsLengthBeforeTheTimeAndNeverWithoutLength()
        UI.Run(Sub()
                   Dim window As Dalraria.Mixplay.MainForm = UI.OpenMainWindow()
                   Dim fadeout As Timers.Timer = CType(UI.Member(window, "FadeoutTimer"), Timers.Timer)
                   Player(window, 2).settings.volume = 50
                   Dim fades As Func(Of Integer, Double, Boolean) = Function(length, secondsAhead)
                                                                       ' m_FadeTime is set by reflection so each call tests
                                                                       ' a chosen fade length in seconds against an end
                                                                       ' time a given number of seconds ahead.
                                                                       GetType(Dalraria.Mixplay.MainForm).GetField("m_FadeTime", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).SetValue(window, length)
                                                                       UI.AtSecondStart()
                                                                       Return CBool(UI.Call(window, "ВключитьЗатухание", Now.AddSeconds(secondsAhead)))
                                                                   End Function
                   ' A 5-second fade with the end 6 s away is not yet due, so the call returns
                   ' false.
                   Assert.False(fades(5, 6))
                   ' A zero length never fades, even at the end time itself.
                   Assert.False(fades(0, 0))
                   Assert.False(fadeout.Enabled)
                   ' With the end exactly 5 s away, the fade starts.
                   Assert.True(fades(5, 5))
                   Assert.True(fadeout.Enabled)
                   Assert.Equal(100, fadeout.Interval)
                   ' The interval of 100 ms matches 5000 ms divided by the starting volume of 50.
                   ' The first step already lowers 50 to 49.
                   Assert.Equal(49, Player(window, 2).settings.volume)
                   UI.Pump(600)
                   ' After 600 ms, about six more 100 ms steps have run; the range 40 to 47 allows
                   ' for timing slack.
                   Assert.InRange(Player(window, 2).settings.volume, 40, 47)
                   fadeout.Stop()
                   Player(window, 2).settings.volume = 0
                   ' At volume 0 the fade still starts, and the interval is 5000 ms.
                   Assert.True(fades(5, 5))
                   Assert.Equal(5000, fadeout.Interval)
                   fadeout.Stop()
                   window.Hide()
               End Sub)
    End Sub
End Class
