Imports Dalraria.Mixplay.Controls

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' The program's start, as Startup.Main joins its parts.
''' </summary>
Public Class StartupTests
    <Fact>
    Public Sub StartShowsTodaysPageBehindTheDemoDialog()
        UI.Run(Sub()
                   Dim startup As Type = GetType(Dalraria.Mixplay.MainForm).Assembly.GetType("X")
                   startup = Reflection.Assembly.Load("Mixplay").GetType("Dalraria.Mixplay.Startup.Startup")
                   UI.Call(startup, "InitializeComponent")
                   Dim window As Dalraria.Mixplay.MainForm = CType(UI.Member(startup, "MainWindow"), Dalraria.Mixplay.MainForm)
                   Dim demoSeen As Boolean
                   UI.Answer(Sub(f)
                                 demoSeen = TypeOf f Is Dalraria.Mixplay.DemoDialog
                                 f.Close()
                             End Sub)
                   Console.Error.WriteLine("T1")
                   window.Show()
                   Console.Error.WriteLine("T2")
                   Dim scheduler As WeekScheduler = CType(UI.Member(window, "WeekScheduler"), WeekScheduler)
                   Assert.True(demoSeen)
                   Assert.Same(scheduler.TodayPage, scheduler.SelectedPage)
                   Assert.EndsWith("DEMO VERSION", window.Text)
                   Dim tray As NotifyIcon = CType(UI.Member(startup, "NotifyIcon"), NotifyIcon)
                   Assert.Equal(5, tray.ContextMenu.MenuItems.Count)
                   window.Timer.Start()
                   Assert.True(window.Timer.IsActive)
                   window.Timer.Stop()
                   Console.Error.WriteLine("T3")
                   window.Hide()
                   Console.Error.WriteLine("T4")
               End Sub)
    End Sub
End Class
