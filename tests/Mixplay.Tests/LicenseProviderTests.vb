Imports Microsoft.Win32
Imports Dalraria.Mixplay.Mpa

''' <summary>
''' The licence check: whatever the stored registration code, no key passes here, so the program
''' stays in the demo.
''' </summary>
Public Class LicenseProviderTests
    Private Shared ReadOnly KeyPath As String = String.Format("Software\{0}\{1}", Application.CompanyName, Application.ProductName)

    Private Shared Function CheckWithCode(ByVal code As String) As LicenseProvider
        If code Is Nothing Then
            Registry.CurrentUser.DeleteSubKeyTree(KeyPath, False)
        Else
            Registry.CurrentUser.CreateSubKey(KeyPath).SetValue("RegistrationCode", code)
        End If
        Return New LicenseProvider()
    End Function

    <Theory>
    <InlineData(Nothing)>
    <InlineData("ABC123")>
    <InlineData("ABCDEFGH-*%$#@!~&^()+=?")>
    <InlineData("ABCDEFGHIJKLMNOP12345678")>
    Public Sub AnyRegistrationCodeLeavesTheDemo(ByVal code As String)
        Dim provider As LicenseProvider = CheckWithCode(code)
        Assert.False(provider.CheckProtection())
        Assert.Equal(CInt(LicenseType.DemoPeriod), provider.LicenseType)
        Assert.Equal("DEMO VERSION", provider.LicenseHeader)
        Assert.Equal("Демонстрационная версия", provider.LicenseDescription)
    End Sub
End Class
