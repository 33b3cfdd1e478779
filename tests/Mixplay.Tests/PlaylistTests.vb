Imports Dalraria.Mixplay.Controls

''' <summary>
''' Playlists in the main window: opening, the media library, the editor, changing the file.
''' </summary>
Public Class PlaylistTests
    ''' <summary>
    ''' Reads the playlist list of the scheduler's page that is selected at the time of the call,
    ''' through the window's private WeekScheduler member.
    ''' </summary>
    Private Shared Function Playlists(ByVal window As Dalraria.Mixplay.MainForm) As ListBox
        Return CType(UI.Member(window, "WeekScheduler"), WeekScheduler).SelectedPage.Playlists
    End Function

    ''' <summary>
    ''' Makes a fresh temporary folder with silent waves of 2 and 3 seconds, a .wpl naming both and
    ''' an .m3u naming only b.wav; the tests pick these by name, so the names here and in their
    ''' Choose calls must match.
    ''' </summary>
    Private Shared Function Folder() As String
        Dim path As String = UI.NewFolder()
        UI.Wave(path, "a", 2) : UI.Wave(path, "b", 3)
        ' The media sources are bare file names, so they resolve only against the folder the
        ' playlist sits in.
        IO.File.WriteAllText(IO.Path.Combine(path, "list.wpl"), "<?wpl version='1.0'?><smil><head><title>list</title></head><body><seq><media src='a.wav'/><media src='b.wav'/></seq></body></smil>")
        IO.File.WriteAllText(IO.Path.Combine(path, "list2.m3u"), "#EXTM3U" & vbLf & "#EXTINF:0,b.wav" & vbLf & "b.wav" & vbLf)
        Return path
    End Function

    <Fact>
    Public Sub PlaylistsOpenFromFilesAndFromTheMediaLibrary()
        UI.Run(Sub()
                   Dim path As String = Folder()
                   Dim window As Dalraria.Mixplay.MainForm = UI.OpenMainWindow()
                   ' The answer is queued before the press because the menu opens a modal file
                   ' dialog, and Press returns only after the queued answer has picked both files.
                   UI.Answer(UI.Choose(path, "list.wpl", "list2.m3u"))
                   UI.Press(window, "mnuFileOpenPlaylistFromDisk")
                   Dim list As ListBox = Playlists(window)
                   Assert.Equal(2, list.Items.Count)
                   ' The .wpl names two media entries, so the first playlist counts 2, and the
                   ' second shows its file name without the extension.
                   Assert.Equal(2, CType(list.Items(0), PlaylistItem).Playlist.count)
                   Assert.Equal("list2", list.Items(1).Text)

                   ' The library is found through the XDG music folder setting, written here into
                   ' the tests' own config home so that the Playlists folder inside the test
                   ' folder becomes the library.
                   IO.File.WriteAllText(IO.Path.Combine(Environment.GetEnvironmentVariable("XDG_CONFIG_HOME"), "user-dirs.dirs"), "XDG_MUSIC_DIR=""" & path & """" & vbLf)
                   IO.Directory.CreateDirectory(IO.Path.Combine(path, "Playlists"))
                   IO.File.Copy(IO.Path.Combine(path, "list2.m3u"), IO.Path.Combine(path, "Playlists", "library.m3u"))
                   ' library.m3u is the only playlist in the library, so selecting row 0 and
                   ' pressing OK picks it.
                   UI.Answer(Sub(f)
                                 UI.Find(Of ListView)(f).Items(0).Selected = True
                                 UI.Press(f, "btnOk")
                             End Sub)
                   UI.Press(window, "mnuFileOpenPlaylistFromLibrary")
                   ' The library playlist is appended after the two opened from disk, giving 3
                   ' items.
                   Assert.Equal(3, list.Items.Count)
                   Assert.Equal("library", list.Items(2).Text)
                   window.Hide()
               End Sub)
    End Sub

    <Fact>
    Public Sub EditorCreatesAndRewritesThePlaylistFile()
        UI.Run(Sub()
                   Dim path As String = Folder()
                   Dim file As String = IO.Path.Combine(path, "new.wpl")
                   Dim window As Dalraria.Mixplay.MainForm = UI.OpenMainWindow()
                   ' Three answers are queued in the order the dialogs open: the file dialog
                   ' naming new.wpl, then the editor, whose Add button opens a file dialog that
                   ' the third answer fills with both waves before the editor's OK is pressed.
                   UI.Answer(UI.Choose(path, "new.wpl"),
                             Sub(f)
                                 UI.Press(f, "btnAdd")
                                 UI.Press(f, "btnOK")
                             End Sub,
                             UI.Choose(path, "a.wav", "b.wav"))
                   UI.Press(window, "mnuCreatePlaylist")
                   Dim list As ListBox = Playlists(window)
                   Assert.Equal(1, list.Items.Count)
                   ' The editor writes the new file at once, with one media element for each added
                   ' wave.
                   Assert.Equal(2, New Xml.XmlDocument().Loaded(file).SelectNodes("//media").Count)

                   ' Editing acts on the selected playlist, so the only item is selected first.
                   list.Items(0).Selected = True
                   ' Removing the first row leaves only b.wav, and OK rewrites the same file.
                   UI.Answer(Sub(f)
                                 UI.Find(Of ListView)(f).Items(0).Selected = True
                                 UI.Press(f, "btnRemove")
                                 UI.Press(f, "btnOK")
                             End Sub)
                   UI.Press(window, "mnuEditPlaylist")
                   Dim media As Xml.XmlNodeList = New Xml.XmlDocument().Loaded(file).SelectNodes("//media")
                   Assert.Equal(1, media.Count)
                   ' EndsWith lets src hold a path as well as the bare name.
                   Assert.EndsWith("b.wav", media(0).Attributes("src").Value)

                   ' Changing the file keeps the same item but reloads it from list.wpl, so its
                   ' count becomes 2 and its text the new file name.
                   UI.Answer(UI.Choose(path, "list.wpl"))
                   UI.Press(window, "mnuFileChangePlaylistFile")
                   Assert.Equal(2, CType(list.Items(0), PlaylistItem).Playlist.count)
                   Assert.Equal("list", list.Items(0).Text)
                   ' Saving and then loading into a separate WeekScheduler checks that the changed
                   ' file survives the schedule file, on the page for today's weekday.
                   CType(UI.Member(window, "WeekScheduler"), WeekScheduler).SaveData()
                   Dim loaded As New WeekScheduler()
                   loaded.LoadData(UI.ScheduleFile, "")
                   Assert.Equal(2, CType(loaded.SchedulerPages(Date.Today.DayOfWeek).Playlists.Items(0), PlaylistItem).Playlist.count)
                   window.Hide()
               End Sub)
    End Sub
End Class
