''' <summary>
''' Kinds of licence that LicenseProvider.LicenseType reports as an Integer.
''' </summary>
Public Enum LicenseType
    DemoPeriod = 0
End Enum
