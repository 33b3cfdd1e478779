Imports Microsoft.Win32
Imports Dalraria.Mixplay.Mpa

''' <summary>
''' The licence check: whatever the stored registration code, no key passes here, so the program
''' stays in the demo; the demo dialog and the About dialog.
''' </summary>
Public Class LicenseProviderTests
    ''' <summary>
    ''' Checks the licence provider against a registration code kept under a current-user registry
    ''' key built from the company and product names, and checks the two dialogs that show the
    ''' licence state. CheckWithCode writes or deletes the code before it builds a provider, so each
    ''' provider reads the state the test has just set. The dialog test queues its answers for the
    ''' demo dialog and then for the About dialog before the actions that open them.
    ''' </summary>
    Private Shared ReadOnly KeyPath As String = String.Format("Software\{0}\{1}", Application.CompanyName, Application.ProductName)

    Private Shared Function CheckWithCode(ByVal code As String) As LicenseProvider
        If code Is Nothing Then
            ' Passing False means a missing key raises no error, so the null case works on a
            ' registry that has already been cleared.
            Registry.CurrentUser.DeleteSubKeyTree(KeyPath, False)
        Else
            ' CreateSubKey opens the key when it exists and creates it otherwise, so the code
            ' replaces any earlier value.
            Registry.CurrentUser.CreateSubKey(KeyPath).SetValue("RegistrationCode", code)
        End If
        Return New LicenseProvider()
    End Function

    ''' <summary>
    ''' The cases are no code, a short code, one full of symbols and a long alphanumeric one, and
    ''' each must leave the demo licence in place.
    ''' </summary>
    <Theory>
    <InlineData(Nothing)>
    <InlineData("ABC123")>
    <InlineData("ABCDEFGH-*%$#@!~&^()+=?")>
    <InlineData("ABCDEFGHIJKLMNOP12345678")>
    Public Sub AnyRegistrationCodeLeavesTheDemo(ByVal code As String)
        Dim provider As LicenseProvider = CheckWithCode(code)
        ' The check fails, and the type, header and description all report the demo period.
        Assert.False(provider.CheckProtection())
        Assert.Equal(CInt(LicenseType.DemoPeriod), provider.LicenseType)
        Assert.Equal("DEMO VERSION", provider.LicenseHeader)
        Assert.Equal("Демонстрационная версия", provider.LicenseDescription)
    End Sub

    <Fact>
    Public Sub DemoDialogShowsTheComputerAndStoresTheCode()
        UI.Run(Sub()
                   CheckWithCode("OLD-CODE")
                   Dim seen As String = Nothing
                   UI.Answer(Sub(f)
                                 ' The two boxes are looked up by member name, and seen records
                                 ' the stored code and the computer ID as shown before anything is
                                 ' typed.
                                 Dim boxes As Dictionary(Of String, TextBox) = {"RegNumBox", "CompIDBox"}.ToDictionary(Function(n) n, Function(n) CType(UI.Member(f, n), TextBox))
                                 seen = boxes("RegNumBox").Text & "|" & boxes("CompIDBox").Text
                                 ' The code is typed with spaces around it, and the registry check
                                 ' below expects it stored trimmed.
                                 boxes("RegNumBox").Text = " NEW-CODE "
                                 UI.Press(f, "Button1")
                             End Sub)
                   ' Showing a new main window raises the demo dialog, which the queued answer
                   ' handles. That answer fills seen and stores the new code.
                   Dim window As New Dalraria.Mixplay.MainForm()
                   window.Show()
                   Assert.Equal("OLD-CODE|" & Dalraria.Mixplay.StartModule.LicenseProvider.ProcessorID, seen)
                   Assert.Equal("NEW-CODE", Registry.CurrentUser.OpenSubKey(KeyPath).GetValue("RegistrationCode"))
                   Assert.EndsWith("DEMO VERSION", window.Text)

                   Dim about As New Dictionary(Of String, String)
                   UI.Answer(Sub(f)
                                 For Each name As String In {"VersionLabel", "LicenseLabel", "PhoneLabel", "HomePageLink"}
                                     about(name) = CType(UI.Member(f, name), Control).Text
                                 Next
                                 about("Text") = f.Text
                                 f.Close()
                             End Sub)
                   ' The About dialog's labels, link and title are collected by the queued answer,
                   ' which then closes it.
                   UI.Press(window, "mnuAbout")
                   Assert.Equal("Версия: " & Application.ProductVersion, about("VersionLabel"))
                   Assert.Equal("Вид лицензии: Демонстрационная версия", about("LicenseLabel"))
                   Assert.Equal("Россия, тел. 000-00-00", about("PhoneLabel"))
                   Assert.Equal("http://vendor-site.example/", about("HomePageLink"))
                   Assert.EndsWith("DEMO VERSION", about("Text"))
                   window.Hide()
               End Sub)
    End Sub
End Class
