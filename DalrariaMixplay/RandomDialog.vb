''' <summary>
''' Asks how many random-choice items to add and from which folder; OK only with a count of at
''' least 1 and a folder that exists.
''' </summary>
Public Class RandomDialog
    Inherits System.Windows.Forms.Form

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents CountUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents FolderText As System.Windows.Forms.TextBox
    Friend WithEvents btnBrowse As System.Windows.Forms.Button
    Friend WithEvents btnOk As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button

    ''' <summary>
    ''' The controls are built here in code, and OK starts disabled, so only Values_Changed can
    ''' enable it once the count and the folder both pass its check.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label
        Me.CountUpDown = New System.Windows.Forms.NumericUpDown
        Me.Label2 = New System.Windows.Forms.Label
        Me.FolderText = New System.Windows.Forms.TextBox
        Me.btnBrowse = New System.Windows.Forms.Button
        Me.btnOk = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.Label1.Location = New System.Drawing.Point(16, 16)
        Me.Label1.Size = New System.Drawing.Size(200, 16)
        Me.Label1.Text = "Количество роликов:"
        Me.CountUpDown.Location = New System.Drawing.Point(224, 14)
        Me.CountUpDown.Size = New System.Drawing.Size(64, 20)
        Me.CountUpDown.Value = 1
        Me.Label2.Location = New System.Drawing.Point(16, 48)
        Me.Label2.Size = New System.Drawing.Size(272, 16)
        Me.Label2.Text = "Папка с аудио файлами:"
        Me.FolderText.Location = New System.Drawing.Point(16, 68)
        Me.FolderText.Size = New System.Drawing.Size(192, 20)
        Me.btnBrowse.Location = New System.Drawing.Point(214, 66)
        Me.btnBrowse.Text = "Обзор..."
        Me.btnOk.Enabled = False
        Me.btnOk.Location = New System.Drawing.Point(132, 108)
        Me.btnOk.Text = "OK"
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(214, 108)
        Me.btnCancel.Text = "Отмена"
        Me.AcceptButton = Me.btnOk
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(304, 144)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label1, Me.CountUpDown, Me.Label2, Me.FolderText, Me.btnBrowse, Me.btnOk, Me.btnCancel})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Случайный выбор"
    End Sub

    Public ReadOnly Property NewItemCount() As Integer
        Get
            ' NumericUpDown keeps a Decimal and, left at its defaults, allows 0, which is why
            ' Values_Changed requires at least 1 before OK is allowed.
            Return CInt(CountUpDown.Value)
        End Get
    End Property

    Public ReadOnly Property RandomFolder() As String
        Get
            ' The text is returned as typed, untrimmed; IO.Directory.Exists alone decides whether
            ' it counts as a folder.
            Return FolderText.Text
        End Get
    End Property

    Private Sub btnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowse.Click
        Dim folderDialog As New FolderBrowserDialog
        folderDialog.Description = "Выберите папку с аудио файлами"
        ' Setting FolderText.Text raises TextChanged, so a picked folder re-runs Values_Changed
        ' and can enable OK; Cancel leaves the old text as it was.
        If folderDialog.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then
            FolderText.Text = folderDialog.SelectedPath
        End If
    End Sub

    Private Sub Values_Changed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CountUpDown.ValueChanged, FolderText.TextChanged
        ' Example: count 3 and an existing folder enable OK; count 0 or a path that does not exist
        ' disable it again.
        btnOk.Enabled = NewItemCount >= 1 AndAlso IO.Directory.Exists(RandomFolder)
    End Sub

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub
End Class
