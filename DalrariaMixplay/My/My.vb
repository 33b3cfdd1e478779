Namespace My

    ''' <summary>
    ''' The user's schedule file and the application's description and copyright, read from the
    ''' started program's assembly.
    ''' </summary>
    Friend Module My

        ''' <summary>
        ''' {AppData}\{CompanyName}\{ProductName}\{UserName}.xml, the file LicenseProvider and the
        ''' Migrator name too.
        ''' </summary>
        Public ReadOnly Property UserDataFile() As String
            Get
                Return String.Format("{0}\{1}\{2}\{3}.xml", _
                                     Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), _
                                     System.Windows.Forms.Application.CompanyName, _
                                     System.Windows.Forms.Application.ProductName, _
                                     Environment.UserName)
            End Get
        End Property

        Public ReadOnly Property Description() As String
            Get
                Return MyProject.Application.Info.Description
            End Get
        End Property

        Public ReadOnly Property Copyright() As String
            Get
                Return MyProject.Application.Info.Copyright
            End Get
        End Property
    End Module

End Namespace
