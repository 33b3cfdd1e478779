Imports Dalraria.Mixplay.Controls

''' <summary>
''' The tips panel, the check for updates and the export of the schedule.
''' </summary>
Public Class ServiceTests
    <Fact>
    Public Sub TipsPanelGoesForwardAndBack()
        UI.Run(Sub()
                   Dim window As Dalraria.Mixplay.MainForm = UI.OpenMainWindow()
                   ' The panel is read through its private field so its text can be compared
                   ' before and after each step.
                   Dim panel As InfoPanel = CType(UI.Member(window, "TipInfoPanel"), InfoPanel)
                   UI.Press(window, "mnuTips")
                   Assert.True(panel.Visible)
                   Dim first As String = panel.Text
                   Assert.False(String.IsNullOrEmpty(first))
                   ' The click handlers are called directly with a null sender; Call matches them
                   ' by name and argument count and skips the type check for Nothing arguments.
                   UI.Call(window, "ForwardTip_Click", Nothing, EventArgs.Empty)
                   Assert.NotEqual(first, panel.Text)
                   ' The text box shows the Body of the tip that ПолезныеTips holds after the
                   ' step.
                   Assert.Equal(window.ПолезныеTips.Body, CType(UI.Member(window, "TipOfDayText"), TextBox).Text)
                   ' One step back returns to the first tip, and a second step back gives a
                   ' different text again, so going back does not stop at the first tip.
                   UI.Call(window, "BackTip_Click", Nothing, EventArgs.Empty)
                   Assert.Equal(first, panel.Text)
                   UI.Call(window, "BackTip_Click", Nothing, EventArgs.Empty)
                   Assert.NotEqual(first, panel.Text)
                   window.Hide()
               End Sub)
    End Sub

    ''' <summary>
    ''' Checks against an update file with the given version, or none, and returns the result
    ''' text, whether the link shows, and the last-check text.
    ''' </summary>
    Private Shared Function CheckUpdate(ByVal window As Dalraria.Mixplay.MainForm, ByVal version As String) As String()
        ' The path comes from the same app settings the program reads, so the test controls what
        ' the check finds; deleting the file makes the check fail.
        Dim file As String = System.Configuration.ConfigurationSettings.AppSettings("UpdateFile")
        If version Is Nothing Then
            IO.File.Delete(file)
        Else
            ' The version string goes into the update document unchanged; Nothing means that no
            ' file exists.
            IO.File.WriteAllText(file, "<?xml version='1.0'?><update><version>" & version & "</version><download_link>http://vendor-site.example/get</download_link></update>")
        End If
        ' CheckUpdate runs on this thread, so the labels hold its result when it returns.
        UI.Call(window, "CheckUpdate")
        ' The second entry joins visibility and text, for example "True " followed by the download
        ' link when the link shows.
        Return New String() {CType(UI.Member(window, "ResultUpdateLabel"), Label).Text,
                             CStr(CType(UI.Member(window, "UpdateLinkLabel"), LinkLabel).Visible) & " " & CType(UI.Member(window, "UpdateLinkLabel"), LinkLabel).Text,
                             CType(UI.Member(window, "LastUpdateLabel"), Label).Text}
    End Function

    <Fact>
    Public Sub UpdateCheckTellsNewerSameAndUnreachableVersionsApart()
        UI.Run(Sub()
                   Dim window As Dalraria.Mixplay.MainForm = UI.OpenMainWindow()
                   ' Deleting the update log makes the last-check label show its never-checked
                   ' text.
                   IO.File.Delete(System.Configuration.ConfigurationSettings.AppSettings("UpdateLog"))
                   UI.Press(window, "mnuUpdate")
                   Assert.Equal("Последняя проверка: никогда", CType(UI.Member(window, "LastUpdateLabel"), Label).Text)
                   ' 9.9.9 counts as newer than the program's version, so the result reports a new
                   ' version and shows the link.
                   Dim newer As String() = CheckUpdate(window, "9.9.9")
                   Assert.StartsWith("На сайте поддержки имеется новая версия", newer(0))
                   Assert.Equal("True http://vendor-site.example/get", newer(1))
                   Assert.NotEqual("Последняя проверка: никогда", newer(2))
                   ' A successful check stamps the last-check text with today's date.
                   Assert.Contains(Date.Today.ToShortDateString(), newer(2))
                   ' The same version as Application.ProductVersion gives the up-to-date message
                   ' and hides the link.
                   Dim same As String() = CheckUpdate(window, Application.ProductVersion)
                   Assert.Equal("У вас установлена последняя версия программы.", same(0))
                   Assert.StartsWith("False", same(1))
                   ' With no file the check fails and hides the link, and the last-check text
                   ' stays as the earlier runs left it.
                   Dim unreachable As String() = CheckUpdate(window, Nothing)
                   Assert.StartsWith("Не удалось проверить обновления", unreachable(0))
                   Assert.StartsWith("False", unreachable(1))
                   Assert.Equal(newer(2), unreachable(2))

                   ' The button checks on a thread of its own and shows the result in the window.
                   IO.File.WriteAllText(System.Configuration.ConfigurationSettings.AppSettings("UpdateFile"), "<?xml version='1.0'?><update><version>9.9.9</version><download_link>http://vendor-site.example/get</download_link></update>")
                   ' With cross-thread checks on, touching a control from the worker thread
                   ' throws, so the test proves the result is passed back to the UI thread;
                   ' Finally switches the checks off again.
                   Control.CheckForIllegalCrossThreadCalls = True
                   Try
                       UI.Press(window, "btnUpdate")
                       Dim button As Button = CType(UI.Member(window, "btnUpdate"), Button)
                       ' The button stays disabled while the check runs; messages are pumped for
                       ' up to 5 seconds so that the worker's result can reach this thread before
                       ' the label is read.
                       Dim until As Date = Now.AddSeconds(5)
                       While Not button.Enabled AndAlso Now < until
                           UI.Pump(50)
                       End While
                   Finally
                       Control.CheckForIllegalCrossThreadCalls = False
                   End Try
                   Assert.StartsWith("На сайте поддержки имеется новая версия", CType(UI.Member(window, "ResultUpdateLabel"), Label).Text)
                   window.Hide()
               End Sub)
    End Sub

    <Fact>
    Public Sub ExportWritesTheScheduleAsExcelTableOrXml()
        UI.Run(Sub()
                   Dim folder As String = UI.NewFolder()
                   ' One 3-second song, and an m3u that names it.
                   UI.Wave(folder, "song", 3)
                   IO.File.WriteAllText(IO.Path.Combine(folder, "list.m3u"), "song.wav" & vbLf)
                   Dim window As Dalraria.Mixplay.MainForm = UI.OpenMainWindow()
                   UI.Answer(UI.Choose(folder, "song.wav"))
                   ' The song goes onto the selected page, then the playlist is opened beside it.
                   UI.Press(window, "mnuFileAdd")
                   UI.Answer(UI.Choose(folder, "list.m3u"))
                   UI.Press(window, "mnuFileOpenPlaylistFromDisk")

                   ' The stylesheet is read from beside the started program.
                   Dim stylesheet As String = IO.Path.Combine(Application.StartupPath, "excel.xsl")
                   ' placed records whether the test copied the stylesheet, so only its own copy
                   ' is deleted afterwards and an existing one is left alone.
                   Dim placed As Boolean = Not IO.File.Exists(stylesheet)
                   If placed Then IO.File.Copy(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "excel.xsl"), stylesheet)
                   Try
                       UI.Answer(UI.Choose(folder, "schedule.xls"))
                       UI.Press(window, "mnuExport")
                   Finally
                       If placed Then IO.File.Delete(stylesheet)
                   End Try
                   Dim table As String = IO.File.ReadAllText(IO.Path.Combine(folder, "schedule.xls"))
                   ' Three <tr> rows are expected for this one song and one playlist.
                   Assert.Equal(3, System.Text.RegularExpressions.Regex.Matches(table, "<tr>").Count)
                   Assert.Contains("<td>song</td>", table)
                   Assert.Contains("<td>list</td>", table)

                   ' Convertor exports the same scheduler straight to XML without a dialog, with
                   ' songs under MediaItems and playlists under PlaylistItems.
                   Dim xml As New Dalraria.Mixplay.Convertor(CType(UI.Member(window, "WeekScheduler"), WeekScheduler))
                   xml.Export(IO.Path.Combine(folder, "schedule.xml"))
                   Dim schedule As Xml.XmlDocument = New Xml.XmlDocument().Loaded(IO.Path.Combine(folder, "schedule.xml"))
                   Assert.Equal("song", schedule.SelectSingleNode("/Schedule/MediaItems/Media/Name").InnerText)
                   Assert.Equal("list", schedule.SelectSingleNode("/Schedule/PlaylistItems/Playlist/Name").InnerText)
                   window.Hide()
               End Sub)
    End Sub
End Class
