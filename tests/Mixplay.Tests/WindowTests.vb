''' <summary>
''' The window and its tray icon.
''' </summary>
Public Class WindowTests
    ''' <summary>
    ''' Turns on hiding to the tray, hides the window, restores it from the tray icon and then
    ''' checks which window state a new window opens in.
    ''' </summary>
    <Fact>
    Public Sub TrayRestoresTheHiddenWindowAndTheStateIsKept()
        UI.Run(Sub()
                   Dim window As Dalraria.Mixplay.MainForm = UI.OpenMainWindow()
                   Dim hideBefore As Boolean = window.Parameters.HideToNotifyArea
                   Try
                       window.Parameters.HideToNotifyArea = False
                       ' The menu's popup handler runs first, as it would when the menu opens. The
                       ' press then turns the option from False to True.
                       UI.Call(window, "ApplicationMenu_Popup", Nothing, EventArgs.Empty)
                       UI.Press(window, "mnuHideToNotifyArea")
                       Assert.True(window.Parameters.HideToNotifyArea)
                       Dim tray As NotifyIcon = CType(UI.Member(window, "NotifyIcon"), NotifyIcon)
                       ' Xvfb has no window manager to minimise a window, so the window hides as the
                       ' option has it do when minimised.
                       window.Visible = False
                       Assert.True(tray.Visible)
                       UI.Call(window, "NotifyIcon_DoubleClick", tray, EventArgs.Empty)
                       Assert.True(window.Visible)
                       Assert.False(tray.Visible)
                       Assert.Equal(FormWindowState.Normal, window.WindowState)

                       ' Nor can it maximise one: the state is stored as closing stores it, and a
                       ' minimised one is never stored.
                       window.Parameters.WindowState = FormWindowState.Maximized
                       ' Storing Minimized after Maximized leaves Maximized as the stored state,
                       ' so the new window opens maximised.
                       window.Parameters.WindowState = FormWindowState.Minimized
                       Dim again As New Dalraria.Mixplay.MainForm()
                       Assert.Equal(FormWindowState.Maximized, again.WindowState)
                       ' Stored as Normal again before the test ends.
                       window.Parameters.WindowState = FormWindowState.Normal
                       window.Hide()
                   Finally
                       window.Parameters.HideToNotifyArea = hideBefore
                   End Try
               End Sub)
    End Sub

    <Fact>
    Public Sub ClockDrawsTheSecondHandAsSet()
        UI.Run(Sub()
                   Dim window As Dalraria.Mixplay.MainForm = UI.OpenMainWindow()
                   Dim clock As Dalraria.Mixplay.Controls.Clock = CType(UI.Member(window, "Clock"), Dalraria.Mixplay.Controls.Clock)
                   clock.Секундная.Цвет = Color.Red
                   clock.Секундная.Ширина = 3
                   UI.Call(clock, "Clock_Paint", clock, Nothing)
                   Dim hand As Pen = CType(UI.Member(clock, "clk_Second"), Pen)
                   Assert.Equal(Color.Red, hand.Color)
                   Assert.Equal(3.0F, hand.Width)
                   window.Hide()
               End Sub)
    End Sub
End Class
