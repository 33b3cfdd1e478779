''' <summary>
''' What the forms share: the one licence check and the splash form that the demo dialog closes.
''' </summary>
Public Module StartModule
    Public LicenseProvider As New Mpa.LicenseProvider()
    Public Splash As New SplashScreen()
End Module
