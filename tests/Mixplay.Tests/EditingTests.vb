Imports Dalraria.Mixplay.Controls

''' <summary>
''' Editing the schedule in the main window: the info panels, order, the clipboard, jingles.
''' </summary>
Public Class EditingTests
    ''' <summary>
    ''' Drives the main window through the UI helper and checks the week scheduler's selected page
    ''' and the info-panel controls. Each test builds a page from generated wave files, then presses
    ''' menu items or calls private handlers by name. Answers for any dialog an action opens are
    ''' queued before the press that opens it. WindowWithSongs is the shared setup. Scheduler
    ''' fetches the scheduler control by member name, and Names flattens a song list to its item
    ''' texts joined by spaces, so an order is checked as one string such as "a c".
    ''' </summary>
    Private Shared Function Scheduler(ByVal window As Dalraria.Mixplay.MainForm) As WeekScheduler
        Return CType(UI.Member(window, "WeekScheduler"), WeekScheduler)
    End Function

    ''' <summary>
    ''' The main window with songs a (3 s), b (5 s) and c (2 s) on today's page.
    ''' </summary>
    Private Shared Function WindowWithSongs(ByRef folder As String) As Dalraria.Mixplay.MainForm
        ' The folder is handed back ByRef so a test can write more waves, such as jingles, beside
        ' the three songs.
        folder = UI.NewFolder()
        UI.Wave(folder, "a", 3) : UI.Wave(folder, "b", 5) : UI.Wave(folder, "c", 2)
        Dim window As Dalraria.Mixplay.MainForm = UI.OpenMainWindow()
        ' One chooser answer picks all three files, so the page holds them as a, b, c, which every
        ' later name and index check relies on.
        UI.Answer(UI.Choose(folder, "a.wav", "b.wav", "c.wav"))
        UI.Press(window, "mnuFileAdd")
        Return window
    End Function

    Private Shared Function Names(ByVal list As ListBox) As String
        ' Texts are joined with single spaces, so three songs give "a b c" and an empty list gives
        ' an empty string.
        Return String.Join(" ", list.Items.Cast(Of ListViewItem)().Select(Function(i) i.Text))
    End Function

    <Fact>
    Public Sub InfoPanelShowsAndChangesTheSelectedSong()
        UI.Run(Sub()
                   Dim folder As String = Nothing
                   Dim window As Dalraria.Mixplay.MainForm = WindowWithSongs(folder)
                   ' Index 1 is b, the 5-second song, since the songs were added in a, b, c order.
                   Dim songs As ListBox = Scheduler(window).SelectedPage.Songs
                   Dim song As SongItem = CType(songs.Items(1), SongItem)
                   song.Selected = True
                   Assert.True(CType(UI.Member(window, "FileInfoPanel"), InfoPanel).Visible)
                   Dim picker As DateTimePicker = CType(UI.Member(window, "SongBeginTimePicker"), DateTimePicker)
                   Assert.Equal(song.BeginTime.TimeOfDay, picker.Value.TimeOfDay)
                   ' 75 is the volume the panel shows for a freshly added song that nothing has
                   ' changed yet.
                   Assert.Equal(75, CType(UI.Member(window, "FileVolumeTrack"), TrackBar).Value)
                   ' The picker writes through to the selected song, and only the time of day is
                   ' compared, as 15:00:00.
                   picker.Value = Date.Today.AddHours(15)
                   Assert.Equal("15:00:00", song.BeginTime.ToString("HH:mm:ss"))
                   ' The volume track writes straight into the song's Volume as well.
                   CType(UI.Member(window, "FileVolumeTrack"), TrackBar).Value = 20
                   Assert.Equal(20, song.Volume)

                   ' Delete acts on the selection, which is still b, leaving a and c.
                   UI.Press(window, "mnuMediaDelete")
                   Assert.Equal("a c", Names(songs))
                   UI.Press(window, "mnuSelall")
                   Assert.Equal(2, songs.SelectedItems.Count)
                   window.Hide()
               End Sub)
    End Sub

    <Fact>
    Public Sub InfoPanelShowsAndChangesTheSelectedPlaylist()
        UI.Run(Sub()
                   Dim folder As String = UI.NewFolder()
                   UI.Wave(folder, "a", 2) : UI.Wave(folder, "b", 3)
                   IO.File.WriteAllText(IO.Path.Combine(folder, "list.m3u"), "a.wav" & vbLf & "b.wav" & vbLf)
                   Dim window As Dalraria.Mixplay.MainForm = UI.OpenMainWindow()
                   UI.Answer(UI.Choose(folder, "list.m3u"))
                   UI.Press(window, "mnuFileOpenPlaylistFromDisk")
                   Dim playlist As PlaylistItem = CType(Scheduler(window).SelectedPage.Playlists.Items(0), PlaylistItem)
                   ' Messages are pumped for 300 ms before the playlist is selected, so the panel
                   ' reads its count and total time after the load has had time to run.
                   UI.Pump(300)
                   playlist.Selected = True
                   Assert.True(CType(UI.Member(window, "PlaylistInfoPanel"), InfoPanel).Visible)
                   Assert.Equal("Количество элементов: 2", CType(UI.Member(window, "PlaylistCountLabel"), Label).Text)
                   ' Total time is 2 s + 3 s = 5 s, shown as today's midnight plus five seconds in
                   ' long-time format.
                   Assert.Equal("Общее время звучания: " & Date.Today.AddSeconds(5).ToLongTimeString(), CType(UI.Member(window, "PlaylistTotalTimeLabel"), Label).Text)
                   ' Each of the next four controls writes back into the selected playlist: end
                   ' time, fade length, volume and the shuffle mode.
                   CType(UI.Member(window, "PlaylistEndTimePicker"), DateTimePicker).Value = Date.Today.AddHours(13)
                   CType(UI.Member(window, "FadeoutTimePicker"), DateTimePicker).Value = Date.Today.AddSeconds(30)
                   CType(UI.Member(window, "PlaylistVolumeTrack"), TrackBar).Value = 60
                   CType(UI.Member(window, "chkRandome"), CheckBox).Checked = True
                   Assert.Equal("13:00:00", playlist.EndTime.ToString("HH:mm:ss"))
                   ' Only the time of day of the fade length counts, so 30 seconds after midnight
                   ' reads as 30.
                   Assert.Equal(30, playlist.FadeoutTime.TimeOfDay.TotalSeconds)
                   Assert.Equal(60, playlist.Settings.volume)
                   Assert.True(playlist.Settings.getMode("shuffle"))
                   window.Hide()
               End Sub)
    End Sub

    <Fact>
    Public Sub ArrangeSortAndDragReorderTheSongs()
        UI.Run(Sub()
                   Dim folder As String = Nothing
                   Dim window As Dalraria.Mixplay.MainForm = WindowWithSongs(folder)
                   Dim scheduler As WeekScheduler = EditingTests.Scheduler(window)
                   Dim songs As ListBox = scheduler.SelectedPage.Songs
                   ' The arrange dialog is answered by setting its date-time picker to 10:00 and
                   ' clicking its accept button.
                   UI.Answer(Sub(f)
                                 UI.Find(Of DateTimePicker)(f).Value = Date.Today.AddHours(10)
                                 f.AcceptButton.PerformClick()
                             End Sub)
                   UI.Press(window, "mnuArrange")
                   ' Songs are laid end to end from 10:00: a starts at 10:00:00, b after a's 3 s
                   ' at 10:00:03, and c after b's 5 s at 10:00:08.
                   Assert.Equal("10:00:00 10:00:03 10:00:08", String.Join(" ", songs.Items.Cast(Of ListBoxItem)().Select(Function(i) i.BeginTime.ToString("HH:mm:ss"))))

                   ' After the click on column 2 the order c a b matches ascending length: 2, 3,
                   ' then 5 seconds.
                   UI.Call(window, "WeekScheduler_SongColumnClick", scheduler, New ColumnClickEventArgs(2))
                   Assert.Equal("c a b", Names(songs))

                   ' The sorter is cleared so the drag below decides the order instead of a
                   ' re-sort.
                   songs.ListViewItemSorter = Nothing
                   ' A jingle is added and the jingle list refilled, then b, now at index 2, gets
                   ' jingle index 1, so the test can show that the index travels with the song.
                   scheduler.Jingles.Add(New JingleItem(UI.Wave(folder, "jingle", 1)))
                   UI.Call(window, "FillJingleListBox", scheduler.Jingles)
                   CType(songs.Items(2), SongItem).JingleIndex = 1
                   songs.Items(2).Selected = True
                   ' The drop point is a few pixels inside the first row, converted to screen
                   ' coordinates because drag events carry screen positions.
                   Dim target As Rectangle = songs.Items(0).Bounds
                   Dim point As Point = songs.PointToScreen(New Point(target.Left + 4, target.Top + 2))
                   Dim data As New DataObject(songs.SelectedItems)
                   ' Both enter handlers must accept the song data as a Move, the playlist handler
                   ' included.
                   For Each handler As String In New String() {"WeekScheduler_SongDragEnter", "WeekScheduler_PlaylistDragEnter"}
                       Dim enter As New DragEventArgs(data, 0, point.X, point.Y, DragDropEffects.Move, DragDropEffects.None)
                       UI.Call(window, handler, scheduler, enter)
                       Assert.Equal(DragDropEffects.Move, enter.Effect)
                   Next
                   ' Dropping b onto row 0 moves it to the front, giving b c a.
                   UI.Call(window, "WeekScheduler_SongDragDrop", scheduler, New DragEventArgs(data, 0, point.X, point.Y, DragDropEffects.Move, DragDropEffects.Move))
                   Assert.Equal("b c a", Names(songs))
                   ' The moved song keeps the jingle index it had before the drag.
                   Assert.Equal(1, CType(songs.Items(0), SongItem).JingleIndex)
                   window.Hide()
               End Sub)
    End Sub

    <Fact>
    Public Sub CancelledRandomChoiceLeavesTheSongAsItWas()
        UI.Run(Sub()
                   Dim folder As String = Nothing
                   Dim window As Dalraria.Mixplay.MainForm = WindowWithSongs(folder)
                   Dim song As SongItem = CType(Scheduler(window).SelectedPage.Songs.Items(0), SongItem)
                   song.Selected = True
                   ' Dismissing the dialog cancels the random choice, so the song must stay
                   ' non-random.
                   UI.Answer(UI.Dismiss)
                   UI.Press(window, "mnuChangeItemRandom")
                   Assert.False(song.IsRandom)
                   window.Hide()
               End Sub)
    End Sub

    <Fact>
    Public Sub SongPanelRefreshAfterTheSelectionEmptied()
        UI.Run(Sub()
                   Dim folder As String = Nothing
                   Dim window As Dalraria.Mixplay.MainForm = WindowWithSongs(folder)
                   Dim songs As ListBox = Scheduler(window).SelectedPage.Songs
                   ' With the selection empty, the panel is refreshed directly for item 2 and must
                   ' still take c's name as its text.
                   songs.SelectedItems.Clear()
                   UI.Call(window, "ShowFileInfoPanel", songs.Items(2))
                   Assert.Equal("c", CType(UI.Member(window, "FileInfoPanel"), InfoPanel).Text)
                   window.Hide()
               End Sub)
    End Sub

    <Fact>
    Public Sub CopyCutPasteAndRepeatForEveryDay()
        UI.Run(Sub()
                   Dim folder As String = Nothing
                   Dim window As Dalraria.Mixplay.MainForm = WindowWithSongs(folder)
                   Dim scheduler As WeekScheduler = EditingTests.Scheduler(window)
                   Dim songs As ListBox = scheduler.SelectedPage.Songs
                   ' a is copied, then the selection is cleared, so the paste runs with nothing
                   ' selected and the copy lands at the end: a b c a.
                   songs.Items(0).Selected = True
                   UI.Press(window, "mnuCopy")
                   songs.SelectedItems.Clear()
                   UI.Press(window, "mnuPast")
                   Assert.Equal("a b c a", Names(songs))
                   ' The copy keeps the original's begin time, so two songs share a start and the
                   ' warning panel is expected to be visible.
                   Assert.Equal(CType(songs.Items(0), ListBoxItem).BeginTime, CType(songs.Items(3), ListBoxItem).BeginTime)
                   Assert.True(songs.WarningPanel.Visible)

                   songs.Items(3).Selected = True
                   ' Cutting the copy at index 3 brings the list back to a b c.
                   UI.Press(window, "mnuCut")
                   Assert.Equal("a b c", Names(songs))

                   songs.Items(1).Selected = True
                   ' Clone copies the selected b onto every other day's page, while the current
                   ' page keeps its three songs.
                   UI.Press(window, "mnuClone")
                   ' All seven DayOfWeek values are checked, so no day is skipped or given extra
                   ' songs.
                   For Each day As DayOfWeek In [Enum].GetValues(GetType(DayOfWeek))
                       Dim page As SchedulerPage = scheduler.SchedulerPages(day)
                       Assert.Equal(If(page Is scheduler.SelectedPage, "a b c", "b"), Names(page.Songs))
                   Next
                   window.Hide()
               End Sub)
    End Sub

    <Fact>
    Public Sub JingleEditorAddsAndMovesJinglesThatASongPlaysFirst()
        UI.Run(Sub()
                   Dim folder As String = Nothing
                   Dim window As Dalraria.Mixplay.MainForm = WindowWithSongs(folder)
                   ' The jingle waves go in the songs' folder, where the editor's chooser answers
                   ' look for them.
                   UI.Wave(folder, "j1", 1) : UI.Wave(folder, "j2", 1)
                   Dim scheduler As WeekScheduler = EditingTests.Scheduler(window)
                   Dim song As SongItem = CType(scheduler.SelectedPage.Songs.Items(0), SongItem)
                   song.Selected = True
                   ' Answers are used in order: the editor form, a chooser for each Add press (j1,
                   ' then j2), and one dismissed dialog. Moving the second row up gives j2 j1, and
                   ' the change stays even though the editor closes with Cancel.
                   UI.Answer(Sub(f)
                                 UI.Press(f, "btnAdd")
                                 UI.Press(f, "btnAdd")
                                 UI.Find(Of ListView)(f).Items(1).Selected = True
                                 UI.Press(f, "btnUp")
                                 UI.Press(f, "btnCancel")
                             End Sub,
                             UI.Choose(folder, "j1.wav"), UI.Choose(folder, "j2.wav"), UI.Dismiss)
                   CType(UI.Member(window, "EditJinglePlaylistLink"), LinkLabel).Links(0).Visited = False
                   UI.Call(window, "EditJingle")
                   Assert.Equal("j2 j1", String.Join(" ", scheduler.Jingles.Cast(Of JingleItem)().Select(Function(j) j.Name)))
                   Dim jingleList As ComboBox = CType(UI.Member(window, "FileJingleList"), ComboBox)
                   ' Three entries for two jingles, and choosing entry 2 sets the song's jingle
                   ' index to 2.
                   Assert.Equal(3, jingleList.Items.Count)
                   jingleList.SelectedIndex = 2
                   Assert.Equal(2, song.JingleIndex)
                   ' The numerator 4 is a's 3 seconds plus the 1-second jingle.
                   Assert.Equal(4 / 86399.80646443352, song.Duration, 6)
                   scheduler.Jingles(0).Name = "intro"
                   Assert.Equal("intro", scheduler.Jingles(0).Name)
                   ' A random song waiting for its file takes a jingle too.
                   Dim waiting As SongItem = CType(scheduler.SelectedPage.Songs.Items.Add(New SongItem()), SongItem)
                   waiting.JingleIndex = 1
                   ' The numerator 1 is the jingle's one second alone, since the waiting song adds
                   ' nothing yet.
                   Assert.Equal(1 / 86399.80646443352, waiting.Duration, 6)

                   Dim listen As PictureBox = CType(UI.Member(window, "JingleListenButton"), PictureBox)
                   Assert.True(listen.Enabled)
                   ' The listen button is off while the 1-second jingle previews: it is disabled
                   ' at 200 ms and enabled again by 1.7 s.
                   UI.Call(window, "PrePlayJingle", listen, EventArgs.Empty)
                   UI.Pump(200)
                   Assert.False(listen.Enabled)
                   UI.Pump(1500)
                   Assert.True(listen.Enabled)

                   ' With every jingle removed the song plays without one.
                   UI.Answer(Sub(f)
                                 ' Every row is selected so that one Remove press empties the
                                 ' jingle list.
                                 For Each row As ListViewItem In UI.Find(Of ListView)(f).Items
                                     row.Selected = True
                                 Next
                                 UI.Press(f, "btnRemove")
                                 UI.Press(f, "btnCancel")
                             End Sub, UI.Dismiss)
                   UI.Call(window, "EditJingle")
                   ' With no jingles left, the song's index falls back to 0 and its duration to
                   ' a's 3 seconds alone.
                   Assert.Equal(0, song.JingleIndex)
                   Assert.Equal(3 / 86399.80646443352, song.Duration, 6)
                   window.Hide()
               End Sub)
    End Sub
End Class
