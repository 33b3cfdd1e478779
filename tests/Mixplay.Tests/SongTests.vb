Imports Dalraria.Mixplay.Controls

''' <summary>
''' Songs in the main window: adding from files, random choice.
''' </summary>
Public Class SongTests
    <Fact>
    Public Sub AddedSongsFollowEachOtherByDuration()
        UI.Run(Sub()
                   Dim folder As String = UI.NewFolder()
                   UI.Wave(folder, "a", 3) : UI.Wave(folder, "b", 5) : UI.Wave(folder, "c", 2)
                   Dim window As Dalraria.Mixplay.MainForm = UI.OpenMainWindow()
                   Dim songs As ListBox = CType(UI.Member(window, "WeekScheduler"), WeekScheduler).SelectedPage.Songs
                   UI.Answer(UI.Choose(folder, "a.wav", "b.wav", "c.wav"))
                   CType(UI.Member(window, "mnuFileAdd"), MenuItem).PerformClick()
                   Assert.Equal(3, songs.Items.Count)
                   Dim first As SongItem = CType(songs.Items(0), SongItem)
                   Assert.Equal("a", first.Text)
                   Assert.Equal("00:03", first.SubItems(2).Text)
                   Assert.Equal(first.BeginTime.AddSeconds(3).ToLongTimeString(), CType(songs.Items(1), ListBoxItem).BeginTime.ToLongTimeString())
                   Assert.Equal(first.BeginTime.AddSeconds(8).ToLongTimeString(), CType(songs.Items(2), ListBoxItem).BeginTime.ToLongTimeString())
                   window.Hide()
               End Sub)
    End Sub
End Class
