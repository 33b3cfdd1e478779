Imports Dalraria.Mixplay.Migrator

''' <summary>
''' The Migrator's export and import of the user's schedule.
''' </summary>
Public Class MigratorTests
    ''' <summary>
    ''' Exercises the migrator dialog's export and import tabs against the schedule file at
    ''' UI.ScheduleFile. Each test writes that file first and shows a fresh Dialog. It then fills
    ''' the folder or file box by member name and presses the button. Export writes a
    ''' Mixplay_Export_*.mmt file into the chosen folder, and import puts such a file's schedule
    ''' back. Failures appear as forms, and the second test collects their titles in the order the
    ''' presses raise them.
    ''' </summary>
    <Fact>
    Public Sub ExportThenImportReplacesTheSchedule()
        UI.Run(Sub()
                   Dim folder As String = UI.NewFolder()
                   IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(UI.ScheduleFile))
                   ' The jingle path 'exported' marks this schedule so the import can be detected
                   ' later.
                   IO.File.WriteAllText(UI.ScheduleFile, "<SCHEDULER version='1'><MEDIAITEMS /><PLAYLISTS /><JINGLES><JINGLEITEM path='exported' /></JINGLES></SCHEDULER>")
                   Dim export As New Dialog()
                   export.Show()
                   CType(UI.Member(export, "ExportFolderTextBox"), TextBox).Text = folder
                   UI.Press(export, "ExportButton")
                   ' Exactly one export file is expected; only the wildcard part of its name
                   ' varies.
                   Dim exported As String() = IO.Directory.GetFiles(folder, "Mixplay_Export_*.mmt")
                   Assert.Equal(1, exported.Length)

                   ' The schedule is overwritten without the marker, so finding the marker after
                   ' import shows the import replaced it.
                   IO.File.WriteAllText(UI.ScheduleFile, "<SCHEDULER version='1'><MEDIAITEMS /><PLAYLISTS /><JINGLES /></SCHEDULER>")
                   Dim import As New Dialog()
                   import.Show()
                   ' Tab 1 holds the import controls.
                   CType(UI.Member(import, "TabControl1"), TabControl).SelectedIndex = 1
                   CType(UI.Member(import, "ImportFileTextBox"), TextBox).Text = exported(0)
                   UI.Press(import, "ImportButton")
                   Assert.Contains("exported", IO.File.ReadAllText(UI.ScheduleFile))
               End Sub)
    End Sub

    <Fact>
    Public Sub MissingFolderScheduleOrFileIsReported()
        UI.Run(Sub()
                   Dim messages As New List(Of String)
                   ' Each error form is recorded by its title and closed, and the answer is queued
                   ' again before every press.
                   Dim report As Action(Of Form) = Sub(f)
                                                       messages.Add(f.Text)
                                                       f.Close()
                                                   End Sub
                   IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(UI.ScheduleFile))
                   IO.File.WriteAllText(UI.ScheduleFile, "<SCHEDULER version='1' />")
                   Dim dialog As New Dialog()
                   dialog.Show()
                   ' Case one exports to a folder that does not exist, then imports with the file
                   ' box still empty.
                   CType(UI.Member(dialog, "ExportFolderTextBox"), TextBox).Text = "/no/such/folder"
                   UI.Answer(report)
                   UI.Press(dialog, "ExportButton")
                   Dim tabs As TabControl = CType(UI.Member(dialog, "TabControl1"), TabControl)
                   tabs.SelectedIndex = 1
                   UI.Answer(report)
                   UI.Press(dialog, "ImportButton")
                   ' Case two deletes the schedule, then exports to a real fresh folder and
                   ' imports again. The four titles are then compared in press order.
                   IO.File.Delete(UI.ScheduleFile)
                   tabs.SelectedIndex = 0
                   CType(UI.Member(dialog, "ExportFolderTextBox"), TextBox).Text = UI.NewFolder()
                   UI.Answer(report)
                   UI.Press(dialog, "ExportButton")
                   tabs.SelectedIndex = 1
                   UI.Answer(report)
                   UI.Press(dialog, "ImportButton")
                   Assert.Equal({"Ошибка выбора папки", "Ошибка при импорте файла", "Ошибка при экспорте файла", "Ошибка при импорте файла"}, messages.ToArray())
                   dialog.Close()
               End Sub)
    End Sub
End Class
