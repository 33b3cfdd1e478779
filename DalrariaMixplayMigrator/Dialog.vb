' Copies a per-user MixPlay schedule XML file between its fixed location under the roaming
' application data folder and a file the user picks. The browse buttons only fill text boxes, and
' the Export and Import handlers read those boxes, so the text boxes are the only state shared
' between handlers. Export writes the schedule to a new .mmt file in the chosen folder, and Import
' overwrites the schedule with the chosen file. Both pass the content through XmlDocument, so only
' well-formed XML gets through. Both close the dialog with OK on success or Cancel on any
' exception.
Imports System.IO
Imports System.Xml

Public Class Dialog

    ''' <summary>
    ''' Only fills the text box; ExportButton_Click checks the folder later, so a typed path is
    ''' accepted as well.
    ''' </summary>
    Private Sub BrowseExportButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BrowseExportButton.Click
        Dim browseResult As DialogResult = ExportFolderBrowserDialog.ShowDialog
        If (browseResult = System.Windows.Forms.DialogResult.OK) Then
            Me.ExportFolderTextBox.Text = ExportFolderBrowserDialog.SelectedPath
        End If
    End Sub

    Private Sub ExportButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ExportButton.Click
        ' This check runs before the Try, so a bad folder leaves the dialog open for another
        ' choice instead of closing it with Cancel.
        If System.IO.Directory.Exists(Me.ExportFolderTextBox.Text) = False Then
            MessageBox.Show("Указан несуществующий путь. Попробуйте указать существующую папку для сохранения файла.", "Ошибка выбора папки", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        Try
            Dim UserName As String
            Dim ApplicationDataPath As String
            Dim ScheduleXMLFile As String
            Dim ExportScheduleFile As String

            UserName = Environment.UserName
            ApplicationDataPath = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData)
            ' Must build the same path as the import handler:
            ' {AppData}\Dalraria\MixPlay\{user}.xml.
            ScheduleXMLFile = String.Format("{0}\Dalraria\MixPlay\{1}.xml", ApplicationDataPath, UserName)

            If IO.File.Exists(ScheduleXMLFile) = False Then 'убеждаемся что файл расписания существует
                MessageBox.Show("На вашем компьютере не обнаружен файл расписания программы Mixplay, который необходим для операции экспорта. Возможные причины ошибки: на компьютере не установлена программа Mixplay или ее установка была произведена неправильно. Попробуйте установить программу Mixplay еще раз. Если ошибка экспорта файла расписания будет повторятся, свяжитесь с производителем программы.", "Ошибка при экспорте файла", MessageBoxButtons.OK, MessageBoxIcon.Error)
                ' Exit Try jumps past End Try without setting DialogResult or closing, so the
                ' dialog stays open after the message.
                Exit Try
            End If

            Dim xdoc As XmlDocument = New XmlDocument()
            ' Load throws on malformed XML, which lands in the Catch and closes the dialog with
            ' Cancel.
            xdoc.Load(ScheduleXMLFile)

            ' The OLE Automation date is a fractional day count, so its text has a decimal
            ' separator; a comma becomes an underscore, e.g. 123,25 gives
            ' Mixplay_Export_123_25.mmt, while a period separator is left as is.
            ExportScheduleFile = String.Format("{0}\Mixplay_Export_{1}.mmt", Me.ExportFolderTextBox.Text, DateTime.Now.ToOADate.ToString.Replace(",", "_"))

            xdoc.Save(ExportScheduleFile)

            Me.DialogResult = System.Windows.Forms.DialogResult.OK
            Me.Close()

        Catch ex As Exception ' в случае общей непредвиденной ошибки сообщяем пользователю и закрываем окно
            MessageBox.Show("Произошла непридвиденная ошибка во время операции экспорта.", "Непредвиденная ошибка", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
            Me.Close()
        End Try
    End Sub

    Private Sub ImportButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ImportButton.Click
        Try
            Dim UserName As String
            Dim ApplicationDataPath As String
            Dim ScheduleXMLFile As String

            UserName = Environment.UserName
            ApplicationDataPath = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData)
            ' Same path as the export handler, so an imported file becomes the source of any later
            ' export.
            ScheduleXMLFile = String.Format("{0}\Dalraria\MixPlay\{1}.xml", ApplicationDataPath, UserName)

            If IO.File.Exists(ScheduleXMLFile) = False Then 'убеждаемся что файл расписания существует
                MessageBox.Show("На вашем компьютере не обнаружен файл расписания программы Mixplay, который необходим для операции импорта. Возможные причины ошибки: на компьютере не установлена программа Mixplay или ее установка была произведена неправильно. Попробуйте установить программу Mixplay еще раз. Если ошибка импорта файла расписания будет повторятся, свяжитесь с производителем программы.", "Ошибка при импорте файла", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Try
            End If

            ' Checked after the schedule file, so when both are missing only the schedule message
            ' appears.
            If IO.File.Exists(Me.ImportFileTextBox.Text) = False Then 'убеждаемся что импортируемый файл существует
                MessageBox.Show("Не указан путь к импортируемому файлу", "Ошибка при импорте файла", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Try
            End If

            Dim xdoc As XmlDocument = New XmlDocument()
            ' With no resolver, Load does not fetch external DTDs or entities that the imported
            ' file refers to.
            xdoc.XmlResolver = Nothing
            xdoc.Load(Me.ImportFileTextBox.Text)

            ' Overwrites the existing schedule in place, and nothing keeps a copy of the previous
            ' content.
            xdoc.Save(ScheduleXMLFile)


            Me.DialogResult = System.Windows.Forms.DialogResult.OK
            Me.Close()
        Catch ex As Exception ' в случае общей непредвиденной ошибки сообщяем пользователю и закрываем окно
            MessageBox.Show("Произошла непридвиденная ошибка во время операции импорта.", "Непредвиденная ошибка", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
            Me.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Only fills the text box; ImportButton_Click checks that the file exists before loading it.
    ''' </summary>
    Private Sub BrowseImportButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BrowseImportButton.Click
        Dim browseResult As DialogResult = OpenImportFileDialog.ShowDialog
        If (browseResult = System.Windows.Forms.DialogResult.OK) Then
            Me.ImportFileTextBox.Text = OpenImportFileDialog.FileName
        End If
    End Sub
    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        Dim WebBrowser1 As New WebBrowser
        WebBrowser1.Navigate("http://product.example", True)
    End Sub

    ''' <summary>
    ''' InitializeComponent creates the designer controls, so it must run before any handler uses
    ''' them.
    ''' </summary>
    Public Sub New()

        ' Этот вызов является обязательным для конструктора форм Windows Forms.
        InitializeComponent()

    End Sub
End Class
