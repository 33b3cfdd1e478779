Imports Dalraria.Mixplay.Controls

''' <summary>
''' The week scheduler's schedule file, begin-time check and jingle list.
''' </summary>
Public Class WeekSchedulerTests
    ''' <summary>
    ''' Saves a scheduler with a song, a random song, a playlist and two jingles, then reads the
    ''' file into a second scheduler and checks that each value comes back. LoadData is called while
    ''' the file does not exist yet, because SaveData takes no path and the loaded copy reads the
    ''' same file.
    ''' </summary>
    <Fact>
    Public Sub SaveAndLoadKeepEveryDaysItemsAndTheJingles()
        UI.Run(Sub()
                   Dim folder As String = UI.NewFolder()
                   Dim file As String = IO.Path.Combine(folder, "schedule.xml")
                   Dim saved As New WeekScheduler()
                   saved.LoadData(file, "")
                   saved.Jingles.Add(New JingleItem(UI.Wave(folder, "jingle1", 1)))
                   saved.Jingles.Add(New JingleItem(UI.Wave(folder, "jingle2", 2)))
                   ' Items.Add hands back the item it added, so it is cast back to SongItem to
                   ' reach the song's own settings.
                   Dim song As SongItem = CType(saved.SchedulerPages(DayOfWeek.Friday).Songs.Items.Add(New SongItem(UI.Wave(folder, "song", 4))), SongItem)
                   song.BeginTime = Date.Today.AddHours(9.5)
                   song.Volume = 40
                   song.JingleIndex = 2
                   Dim random As SongItem = CType(saved.SchedulerPages(DayOfWeek.Sunday).Songs.Items.Add(New SongItem(UI.Wave(folder, "random", 1))), SongItem)
                   random.SetRandom(folder)
                   IO.File.WriteAllText(IO.Path.Combine(folder, "list.m3u"), "song.wav" & vbLf)
                   Dim playlist As PlaylistItem = CType(saved.SchedulerPages(DayOfWeek.Monday).Playlists.Items.Add(New PlaylistItem(IO.Path.Combine(folder, "list.m3u"))), PlaylistItem)
                   playlist.BeginTime = Date.Today.AddHours(10)
                   playlist.EndTime = Date.Today.AddHours(12)
                   playlist.FadeoutTime = Date.Today.AddSeconds(90)
                   playlist.Settings.volume = 30
                   playlist.Settings.setMode("shuffle", True)
                   saved.SaveData()

                   Dim loaded As New WeekScheduler()
                   loaded.LoadData(file, "")
                   Assert.Equal(2, loaded.Jingles.Count)
                   ' Index 1 is the second jingle added, so the jingles keep their order.
                   Assert.Equal("jingle2", loaded.Jingles(1).Name)
                   Dim songBack As SongItem = CType(loaded.SchedulerPages(DayOfWeek.Friday).Songs.Items(0), SongItem)
                   ' Only the time of day is compared: 9.5 hours past midnight prints as 09:30:00.
                   Assert.Equal("09:30:00", songBack.BeginTime.ToString("HH:mm:ss"))
                   Assert.Equal(40, songBack.Volume)
                   Assert.Equal(2, songBack.JingleIndex)
                   ' The loaded song reports the day of the page it was stored on.
                   Assert.Equal(DayOfWeek.Friday, songBack.Day)
                   Dim randomBack As SongItem = CType(loaded.SchedulerPages(DayOfWeek.Sunday).Songs.Items(0), SongItem)
                   Assert.True(randomBack.IsRandom)
                   Assert.Equal(folder, randomBack.RandomFolder)
                   Dim playlistBack As PlaylistItem = CType(loaded.SchedulerPages(DayOfWeek.Monday).Playlists.Items(0), PlaylistItem)
                   Assert.Equal("10:00:00", playlistBack.BeginTime.ToString("HH:mm:ss"))
                   Assert.Equal("12:00:00", playlistBack.EndTime.ToString("HH:mm:ss"))
                   Assert.Equal(90, playlistBack.FadeoutTime.TimeOfDay.TotalSeconds)
                   Assert.Equal(30, playlistBack.Settings.volume)
                   Assert.True(playlistBack.Settings.getMode("shuffle"))
                   Assert.True(playlistBack.Settings.getMode("loop"))
                   Assert.Equal(1, playlistBack.Playlist.count)
               End Sub)
    End Sub

    ''' <summary>
    ''' Begin hours 8, 9, 10, 9 put a clash between items 1 and 3. Moving item 3 to 11 leaves 8, 9,
    ''' 10, 11, which has none.
    ''' </summary>
    <Fact>
    Public Sub ValidatorMarksTheFirstClashAndClearsWhenThereIsNone()
        UI.Run(Sub()
                   Dim folder As String = UI.NewFolder()
                   ' The list is placed in a shown form because a WinForms control reports Visible
                   ' as True only while its parents are visible too.
                   Dim host As New Form()
                   Dim scheduler As New WeekScheduler() With {.Dock = DockStyle.Fill}
                   host.Controls.Add(scheduler)
                   host.Show()
                   scheduler.SchedulerPages(DayOfWeek.Monday).Activate()
                   Dim songs As ListBox = scheduler.SchedulerPages(DayOfWeek.Monday).Songs
                   Dim items As New List(Of ListBoxItem)
                   For Each hour As Integer In New Integer() {8, 9, 10, 9}
                       ' Names run s0 to s3, taken from the count of items added so far.
                       Dim item As ListBoxItem = songs.Items.Add(New SongItem(UI.Wave(folder, "s" & items.Count, 1)))
                       item.BeginTime = Date.Today.AddHours(hour)
                       items.Add(item)
                   Next
                   songs.Validator.ValidateBeginTime()
                   Assert.True(songs.WarningPanel.Visible)
                   ' Of the two songs at 9:00, the earlier one in the list turns Firebrick.
                   Assert.Equal(Color.Firebrick, items(1).ForeColor)
                   ' The later song of the clashing pair keeps the normal MidnightBlue colour.
                   Assert.Equal(Color.MidnightBlue, items(3).ForeColor)
                   items(3).BeginTime = Date.Today.AddHours(11)
                   songs.Validator.ValidateBeginTime()
                   Assert.False(songs.WarningPanel.Visible)
                   ' The second check also puts the colour back on the song it marked before.
                   Assert.Equal(Color.MidnightBlue, items(1).ForeColor)
                   host.Dispose()
               End Sub)
    End Sub

    <Fact>
    Public Sub MoveItemCountsTheNewIndexAfterTheRemoval()
        Dim folder As String = UI.NewFolder()
        ' The collection is made with Nothing and no form, so this test runs outside UI.Run. The
        ' .wav files are never written: only the name taken from each path is compared.
        Dim jingles As New WeekScheduler.JingleItemCollection(Nothing)
        For Each name As String In New String() {"A", "B", "C"}
            jingles.Add(New JingleItem(IO.Path.Combine(folder, name & ".wav")))
        Next
        ' Removing A leaves B C, and inserting it at index 2 puts it last, giving B C A.
        jingles.MoveItem(0, 2)
        Assert.Equal("B C A", String.Join(" ", jingles.Cast(Of JingleItem)().Select(Function(j) j.Name)))
        ' Removing A from the end leaves B C, and inserting it at index 0 gives A B C again.
        jingles.MoveItem(2, 0)
        Assert.Equal("A B C", String.Join(" ", jingles.Cast(Of JingleItem)().Select(Function(j) j.Name)))
    End Sub
End Class
