' Decides the application's license level by reading a registration code from the current user's
' registry, unscrambling it and comparing it with the first processor's ID reported by WMI. The
' constructor runs CheckProtection once, which sets m_licenseType to 2 on a match and to 0
' otherwise. LicenseType, LicenseDescription and LicenseHeader then map that stored number to
' text. ProcessorID runs a new WMI query on each read.
Imports System.Management
Imports Microsoft.Win32

Public Class LicenseProvider
    Private m_file As String = String.Format("{0}\{1}\{2}\{3}.xml", _
                                     Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), _
                                     Application.CompanyName, _
                                     Application.ProductName, _
                                     System.Environment.UserName)
    Private m_limit As String = "У вас закончился период использования этой программы. Для приобретения полной версии продукта обращайтесь к поставщикам программного обеспечения в вашем регионе. По другим вопросам обращайтесь к разработчику."
    Private m_licenseType As Integer
    Private m_licenseDescription As String
    Private m_copyright As String

    Public ReadOnly Property ProcessorID() As String
        Get
            Dim resultValue As String
            Dim searcher As ManagementObjectSearcher = New ManagementObjectSearcher("select * from win32_processor")
            Dim m As ManagementObject
            ' Only the first processor instance is read. Any WMI failure yields an empty string,
            ' and a query with no instances leaves the result Nothing.
            Try
                Dim queryCollection As ManagementObjectCollection = searcher.Get
                For Each m In queryCollection
                    resultValue = CStr(m("ProcessorID"))
                    Exit For
                Next

            Catch e As Exception
                resultValue = String.Empty
            End Try
            Return resultValue
        End Get
    End Property
    ReadOnly Property LicenseType() As Integer
        Get
            Return Me.m_licenseType
        End Get
    End Property
    ReadOnly Property LicenseDescription() As String
        Get
            ' Only 0, 1 and 2 have text, and any other value yields Nothing.
            Select Case Me.m_licenseType
                Case 0
                    Return "Демонстрационная версия"
                Case 1
                    Return "Ограниченная 90-дневная версия"
                Case 2
                    Return "Полная версия"
            End Select
        End Get
    End Property
    ReadOnly Property LicenseHeader() As String
        Get
            ' The full version (2) has no header here and yields Nothing.
            Select Case Me.m_licenseType
                Case 0
                    Return "DEMO VERSION"
                Case 1
                    Return "Limited Version"
            End Select
        End Get
    End Property
    Public Function CheckProtection() As Boolean
        Dim reg As String = String.Format("Software\{0}\{1}", Application.CompanyName, Application.ProductName)
        Dim rk As RegistryKey = Registry.CurrentUser.OpenSubKey(reg)
        Dim regCode As String
        Dim s1, s2, s3 As String
        Dim i As Integer
        Dim asd As Integer
        ' A missing key or a code that is not exactly 24 characters long counts as demo.
        If rk Is Nothing Then
            Me.m_licenseType = 0
            Return False
        Else
            regCode = CStr(rk.GetValue("RegistrationCode", String.Empty))
            If regCode.Length <> 24 Then
                Me.m_licenseType = 0
                Return False
            End If
        End If
        regCode = regCode.Remove(0, 8).ToUpper()
        s1 = regCode.Substring(0, 3)
        s2 = regCode.Substring(12, 4)
        s3 = s1 + s2
        regCode = regCode.Insert(8, s3)
        regCode = regCode.Substring(3, 16)
        ' Even positions shift letters back 7 and digits back 3, wrapping within A-Z or 0-9. For
        ' example, 'A' (65) becomes 58, which wraps to 90-6 = 84, 'T'.
        For i = 0 To 14 Step 2
            asd = Asc(regCode.Substring(i, 1))
            ' A single out-of-range character anywhere makes the whole code demo.
            If Not Diap(asd) Then
                Me.m_licenseType = 0
                Return False
            End If
            If asd > 64 Then
                asd -= 7
                If asd < 65 Then asd = 90 - (64 - asd)
                regCode = regCode.Remove(i, 1)
                regCode = regCode.Insert(i, Chr(asd))
            ElseIf asd < 58 Then
                asd -= 3
                If asd < 48 Then asd = 57 - (47 - asd)
                regCode = regCode.Remove(i, 1)
                regCode = regCode.Insert(i, Chr(asd))
            End If
        Next
        ' Odd positions shift further, letters back 13 and digits back 7. For example, '1' (49)
        ' becomes 42, which wraps to 57-5 = 52, '4'.
        For i = 1 To 15 Step 2
            asd = Asc(regCode.Substring(i, 1))
            If Not Diap(asd) Then
                Me.m_licenseType = 0
                Return False
            End If
            If asd > 64 Then
                asd -= 13
                If asd < 65 Then asd = 90 - (64 - asd)
                regCode = regCode.Remove(i, 1)
                regCode = regCode.Insert(i, Chr(asd))
            ElseIf asd < 58 Then
                asd -= 7
                If asd < 48 Then asd = 57 - (47 - asd)
                regCode = regCode.Remove(i, 1)
                regCode = regCode.Insert(i, Chr(asd))
            End If
        Next
        ' The decoded 16 characters must equal the processor ID exactly, including case.
        If Me.ProcessorID = regCode Then
            Me.m_licenseType = 2
            Return True
        Else
            Me.m_licenseType = 0
            Return False
        End If
    End Function
    ''' <summary>
    ''' Accepts only ASCII '0'-'9' (48-57) and 'A'-'Z' (65-90), so the shift branches in
    ''' CheckProtection only ever see one of these two ranges.
    ''' </summary>
    Private Function Diap(ByVal code As Integer) As Boolean
        If code > 90 Then Return False
        If code < 65 Then
            If code > 57 Then Return False
            If code < 48 Then Return False
        End If
        Return True
    End Function
    ReadOnly Property IsValid() As Boolean
        Get
            Return Me.m_IsValid
        End Get
    End Property
    Private m_IsValid As Boolean
    ''' <summary>
    ''' Runs the check first so LicenseType is set before any property is read. The Boolean result
    ''' is discarded, and m_IsValid becomes True whatever it was.
    ''' </summary>
    Public Sub New()
        Me.CheckProtection()
        Me.m_IsValid = True
        Return
    End Sub
End Class
