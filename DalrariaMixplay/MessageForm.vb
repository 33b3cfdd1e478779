''' <summary>
''' Shows MessageForm as a modal dialog with the given caption and text, disposes the form once it
''' closes, and returns the button result the user chose.
''' </summary>
Module MessageDialog
    Public Function Show(ByVal text As String, ByVal caption As String) As DialogResult
        Dim messageForm As New MessageForm

        With messageForm
            .Text = caption
            .Label1.Text = text
        End With

        Dim result As DialogResult

        result = messageForm.ShowDialog()
        messageForm.Dispose()
        Return result
    End Function
End Module


Public Class MessageForm

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub MessageForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    End Sub
End Class
