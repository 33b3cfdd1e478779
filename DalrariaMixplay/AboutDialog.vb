' Fills an about box at load time with product, version, runtime, user, license and support
' details, draws a separator line on each paint, and opens the home page when its link is clicked.
' The HomeSite app setting is used both as the link's visible text and as the address handed to
' the shell.
Option Explicit On 
Option Strict On

Public Class AboutDialog

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call        

    End Sub

    ''' <summary>
    ''' Created with the form and used only to give the home page link its hint.
    ''' </summary>
    Private ToolTip As New System.Windows.Forms.ToolTip

#Region "Обработка событий формы"

    Private Sub AboutDialog_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = Application.ProductName
        Me.DescriptionLabel.Text = My.My.Description
        Me.VersionLabel.Text = String.Format("Версия: {0}", Application.ProductVersion)
        Me.CopyrightLabel.Text = My.My.Copyright

        Me.FrameworkLabel.Text = String.Format("Microsoft .NET Framework {0}", System.Environment.Version.ToString)
        Me.UserNameLabel.Text = String.Format("Пользователь: {0}", System.Environment.UserName)
        Me.LicenseLabel.Text = String.Format("Вид лицензии: {0}", Dalraria.Mixplay.StartModule.LicenseProvider.LicenseDescription)
        Application.DoEvents()
        Me.WarningLabel.Text = String.Format("Внимание! Данная программа защищена законами об автоских правах и международными соглашениями.{0}{1}{0}{1}Незаконное воспроизведение и распространение программы или любой ее части является нарушением законодательства об авторских и смежных правах, и несет административную и уголовную ответственность.", ControlChars.Lf, ControlChars.Cr)
        Me.HomePageLink.Text = System.Configuration.ConfigurationSettings.AppSettings("HomeSite")
        ' Spanning the whole text makes every character of the address clickable.
        Me.HomePageLink.LinkArea = New LinkArea(0, Me.HomePageLink.Text.Length)
        Me.ToolTip.SetToolTip(Me.HomePageLink, "Домашняя страница программы в интерете")
        ' The title set at the top of the handler is replaced here, and Trim drops the trailing
        ' space left when LicenseHeader adds nothing.
        Me.Text = String.Format("{0} {1}", Application.ProductName, Dalraria.Mixplay.StartModule.LicenseProvider.LicenseHeader).Trim
        Me.PhoneLabel.Text = String.Format("Россия, тел. {0}", System.Configuration.ConfigurationSettings.AppSettings("SupportPhone"))
    End Sub

    Private Sub AboutDialog_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        ' The separator sits at a fixed y of 160 and runs from x 8 to 16 pixels short of the
        ' form's outer width.
        e.Graphics.DrawLine(System.Drawing.Pens.White, 8, 160, Me.Width - 16, 160)
    End Sub

    Private Sub HomePageLink_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles HomePageLink.LinkClicked
        ' The label text is passed to the shell unchanged, so it must be a full address.
        Process.Start(HomePageLink.Text)
    End Sub

#End Region


End Class
