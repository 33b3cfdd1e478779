Imports Dalraria.Mixplay.Controls

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' The program's start, as Startup.Main joins its parts.
''' </summary>
Public Class StartupTests
    <Fact>
    Public Sub StartShowsTodaysPageBehindTheDemoDialog()
        UI.Run(Sub()
                   ' Startup is reached by name through reflection on the loaded Mixplay assembly.
                   Dim startup As Type = Reflection.Assembly.Load("Mixplay").GetType("Dalraria.Mixplay.Startup.Startup")
                   ' UpdateTipFilePath must leave a rooted path to an existing file in the
                   ' TipsFile setting of the config file beside the assembly.
                   UI.Call(startup, "UpdateTipFilePath")
                   Dim config As New Xml.XmlDocument()
                   config.Load(IO.Path.Combine(IO.Path.GetDirectoryName(startup.Assembly.Location), "Mixplay.exe.config"))
                   Dim tips As String = config.SelectSingleNode("//appSettings/add[@key='TipsFile']/@value").Value
                   Assert.True(IO.Path.IsPathRooted(tips) AndAlso IO.File.Exists(tips))
                   ' InitializeComponent fills static members with the main window and the tray
                   ' icon, which Member reads with the Type as its target.
                   UI.Call(startup, "InitializeComponent")
                   Dim window As Dalraria.Mixplay.MainForm = CType(UI.Member(startup, "MainWindow"), Dalraria.Mixplay.MainForm)
                   Dim demoSeen As Boolean
                   ' The answer records whether the first modal dialog is the DemoDialog, then
                   ' closes it.
                   UI.Answer(Sub(f)
                                 demoSeen = TypeOf f Is Dalraria.Mixplay.DemoDialog
                                 f.Close()
                             End Sub)
                   window.Show()
                   Dim scheduler As WeekScheduler = CType(UI.Member(window, "WeekScheduler"), WeekScheduler)
                   Assert.True(demoSeen)
                   ' The start selects today's page and marks the title as a demo.
                   Assert.Same(scheduler.TodayPage, scheduler.SelectedPage)
                   Assert.EndsWith("DEMO VERSION", window.Text)
                   Dim tray As NotifyIcon = CType(UI.Member(startup, "NotifyIcon"), NotifyIcon)
                   Dim menu As Menu.MenuItemCollection = tray.ContextMenu.MenuItems
                   ' The tray menu holds exactly five entries in this order, with a separator
                   ' third.
                   Assert.Equal("Включить отсчет времени|Выключить отсчет времени|-|Открыть окно программы|Выход", String.Join("|", menu.Cast(Of MenuItem)().Select(Function(m) m.Text)))
                   ' The icon from before the start is kept so the test can check that starting
                   ' the timer swaps it.
                   Dim idle As Icon = tray.Icon
                   menu(0).PerformClick()
                   Assert.True(window.Timer.IsActive)
                   Assert.NotSame(idle, tray.Icon)
                   ' The Popup handler enables entries by timer state: while the timer runs, start
                   ' is off and stop is on.
                   UI.Call(startup, "NotifyMenu_Popup", Nothing, EventArgs.Empty)
                   Assert.False(menu(0).Enabled)
                   Assert.True(menu(1).Enabled)
                   menu(1).PerformClick()
                   Assert.False(window.Timer.IsActive)
                   window.Hide()
               End Sub)
    End Sub

    <Fact>
    Public Sub ASecondCopyUnderMonoIsFound()
        Dim startup As Type = Reflection.Assembly.Load("Mixplay").GetType("Dalraria.Mixplay.Startup.Startup")
        Dim migrator As String = GetType(Dalraria.Mixplay.Migrator.Dialog).Assembly.Location
        Dim copies As New List(Of Process)
        Try
            ' Copies of the migrator assembly run under mono; each half-second sleep gives a copy
            ' time to show in the process list.
            copies.Add(Process.Start("mono", migrator))
            Threading.Thread.Sleep(500)
            ' One running copy is not a duplicate, and the check turns true once a second copy
            ' runs.
            Assert.False(CBool(UI.Call(startup, "CheckForDuplicateProcess", "DalrariaMixplayMigrator")))
            copies.Add(Process.Start("mono", migrator))
            Threading.Thread.Sleep(500)
            Assert.True(CBool(UI.Call(startup, "CheckForDuplicateProcess", "DalrariaMixplayMigrator")))
            ' Processes that end while the list is read are skipped.
            Dim churn As New Threading.Thread(Sub()
                                                  For i As Integer = 1 To 1000
                                                      Process.Start("true").Dispose()
                                                  Next
                                              End Sub)
            churn.Start()
            While churn.IsAlive
                Assert.True(CBool(UI.Call(startup, "CheckForDuplicateProcess", "DalrariaMixplayMigrator")))
            End While
        Finally
            ' Every started copy is killed in Finally, even when an assertion fails.
            copies.ForEach(Sub(p) p.Kill())
        End Try
    End Sub
End Class
