Imports Dalraria.Mixplay.Controls

''' <summary>
''' Arranges a list's items in time: the first begins at the chosen time and each next one where
''' the one before it ends.
''' </summary>
Public Class ArrangeDialog
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' List whose items are retimed, kept from the constructor for btnOk_Click.
    ''' </summary>
    Private m_list As Controls.ListBox

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents BeginTimePicker As System.Windows.Forms.DateTimePicker
    Friend WithEvents btnOk As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button

    Public Sub New(ByVal list As Controls.ListBox)
        MyBase.New()
        InitializeComponent()
        m_list = list
    End Sub

    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label
        Me.BeginTimePicker = New System.Windows.Forms.DateTimePicker
        Me.btnOk = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.Label1.Location = New System.Drawing.Point(16, 16)
        Me.Label1.Size = New System.Drawing.Size(256, 16)
        Me.Label1.Text = "Время начала первого пункта:"
        Me.BeginTimePicker.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.BeginTimePicker.ShowUpDown = True
        Me.BeginTimePicker.Location = New System.Drawing.Point(16, 40)
        Me.BeginTimePicker.Size = New System.Drawing.Size(96, 20)
        Me.BeginTimePicker.Value = Date.Today
        Me.btnOk.Location = New System.Drawing.Point(112, 80)
        Me.btnOk.Text = "OK"
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(196, 80)
        Me.btnCancel.Text = "Отмена"
        Me.AcceptButton = Me.btnOk
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(288, 116)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label1, Me.BeginTimePicker, Me.btnOk, Me.btnCancel})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Упорядочить"
    End Sub

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        Dim beginTime As DateTime = BeginTimePicker.Value
        ' Items are retimed in list order, and each end becomes the next start: from 09:00, an
        ' item with Duration 0.125 day ends at 12:00, where the next one begins.
        For Each item As ListBoxItem In m_list.Items
            item.BeginTime = beginTime
            ' Duration is a fraction of a day, as LoadSongFromDisk adds it.
            beginTime = DateTime.FromOADate(item.BeginTime.ToOADate() + item.Duration)
        Next
        ' Begin times are validated once, after every item has been moved.
        m_list.Validator.ValidateBeginTime()
        ' btnOk has no DialogResult of its own, so this assignment is what closes the dialog with
        ' OK.
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub
End Class
