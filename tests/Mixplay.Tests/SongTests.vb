Imports Dalraria.Mixplay.Controls

''' <summary>
''' Songs in the main window: adding from files, random choice, saving the schedule.
''' </summary>
Public Class SongTests
    ''' <summary>
    ''' Reads the song list of the scheduler's page that is selected at the time of the call.
    ''' </summary>
    Private Shared Function Songs(ByVal window As Dalraria.Mixplay.MainForm) As ListBox
        Return CType(UI.Member(window, "WeekScheduler"), WeekScheduler).SelectedPage.Songs
    End Function

    <Fact>
    Public Sub AddedSongsFollowEachOtherByDuration()
        UI.Run(Sub()
                   Dim folder As String = UI.NewFolder()
                   ' Waves of 3, 5 and 2 seconds give distinct begin times to check.
                   UI.Wave(folder, "a", 3) : UI.Wave(folder, "b", 5) : UI.Wave(folder, "c", 2)
                   Dim window As Dalraria.Mixplay.MainForm = UI.OpenMainWindow()
                   ' Three names chosen in one dialog are added in that order.
                   UI.Answer(UI.Choose(folder, "a.wav", "b.wav", "c.wav"))
                   UI.Press(window, "mnuFileAdd")
                   Dim list As ListBox = Songs(window)
                   Assert.Equal(3, list.Items.Count)
                   Dim first As SongItem = CType(list.Items(0), SongItem)
                   Assert.Equal("a", first.Text)
                   ' SubItems(2) shows the duration as mm:ss, so 3 seconds reads 00:03.
                   Assert.Equal("00:03", first.SubItems(2).Text)
                   ' Each begin time is the previous begin plus the previous duration: b starts 3
                   ' s after a and c starts 3+5=8 s after a. Comparing long time strings ignores
                   ' fractions of a second.
                   Assert.Equal(first.BeginTime.AddSeconds(3).ToLongTimeString(), CType(list.Items(1), ListBoxItem).BeginTime.ToLongTimeString())
                   Assert.Equal(first.BeginTime.AddSeconds(8).ToLongTimeString(), CType(list.Items(2), ListBoxItem).BeginTime.ToLongTimeString())
                   Assert.False(list.WarningPanel.Visible)
                   window.Hide()
               End Sub)
    End Sub

    <Fact>
    Public Sub RandomChoiceAddsChangesAndMakesSongsRandom()
        UI.Run(Sub()
                   Dim folder As String = UI.NewFolder()
                   UI.Wave(folder, "a", 3) : UI.Wave(folder, "b", 5)
                   Dim window As Dalraria.Mixplay.MainForm = UI.OpenMainWindow()
                   ' The random-choice dialog is filled through its first numeric box (count 2)
                   ' and first text box (the folder), then accepted through its AcceptButton.
                   UI.Answer(Sub(f)
                                 UI.Find(Of NumericUpDown)(f).Value = 2
                                 f.Controls.OfType(Of TextBox)().First().Text = folder
                                 f.AcceptButton.PerformClick()
                             End Sub)
                   UI.Press(window, "mnuFileAddRandom")
                   Dim list As ListBox = Songs(window)
                   Assert.Equal(2, list.Items.Count)
                   Dim random As SongItem = CType(list.Items(0), SongItem)
                   Assert.True(random.IsRandom)
                   Assert.Equal(folder, random.RandomFolder)
                   ' A random item shows a fixed placeholder text instead of a song name.
                   Assert.Equal("<Случайный выбор>", random.Text)
                   ' A second random add from a fresh empty folder adds nothing, so the count
                   ' stays at 2.
                   UI.Answer(Sub(f)
                                 f.Controls.OfType(Of TextBox)().First().Text = UI.NewFolder()
                                 f.AcceptButton.PerformClick()
                             End Sub)
                   UI.Press(window, "mnuFileAddRandom")
                   Assert.Equal(2, list.Items.Count)

                   UI.Answer(UI.Choose(folder, "b.wav"))
                   UI.Press(window, "mnuFileAdd")
                   ' b.wav lands third, at index 2.
                   Dim song As SongItem = CType(list.Items(2), SongItem)
                   song.Selected = True
                   UI.Answer(UI.Choose(folder, "a.wav"))
                   ' Changing the item replaces the selected song in place, so the same SongItem
                   ' now shows a and points at a.wav.
                   UI.Press(window, "mnuFileChangeItem")
                   Assert.Equal("a", song.Text)
                   Assert.EndsWith("a.wav", song.Media.sourceURL)
                   ' Choose without names sets the folder in the folder dialog, which turns the
                   ' same item into a random one.
                   UI.Answer(UI.Choose(folder))
                   UI.Press(window, "mnuFileChangeItemRandom")
                   Assert.True(song.IsRandom)
                   window.Hide()
               End Sub)
    End Sub

    <Fact>
    Public Sub ClosingSavesTheScheduleThatTheNextStartLoads()
        UI.Run(Sub()
                   Dim folder As String = UI.NewFolder()
                   UI.Wave(folder, "a", 3)
                   Dim window As Dalraria.Mixplay.MainForm = UI.OpenMainWindow()
                   ' The window writes the schedule file as it opens, even though OpenMainWindow
                   ' deleted it first.
                   Assert.True(IO.File.Exists(UI.ScheduleFile))
                   UI.Answer(UI.Choose(folder, "a.wav"))
                   UI.Press(window, "mnuFileAdd")
                   ' The closing handler is called directly with a new CancelEventArgs, which
                   ' saves the schedule while the form stays open until it is hidden.
                   UI.Call(window, "Application_Closing", window, New ComponentModel.CancelEventArgs())
                   window.Hide()
                   Assert.Contains("a.wav", IO.File.ReadAllText(UI.ScheduleFile))
                   ' fresh:=False keeps the saved file, so the new window loads a back as the
                   ' first song on the page.
                   Dim again As Dalraria.Mixplay.MainForm = UI.OpenMainWindow(fresh:=False)
                   Assert.Equal("a", Songs(again).Items(0).Text)
                   again.Hide()
               End Sub)
    End Sub
End Class
