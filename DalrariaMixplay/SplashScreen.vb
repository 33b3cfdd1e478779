''' <summary>
''' The form shown when the demo period of a session has run out.
''' </summary>
Public Class SplashScreen
    Inherits System.Windows.Forms.Form

    Friend WithEvents MessageLabel As System.Windows.Forms.Label

    ''' <summary>
    ''' Everything is set up here: the label fills the fixed-size form with the resource message
    ''' centred, and the title shows the product name.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        Me.MessageLabel = New System.Windows.Forms.Label
        Me.MessageLabel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MessageLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.MessageLabel.Text = My.Resources.LimitMessage
        Me.Controls.Add(Me.MessageLabel)
        Me.ClientSize = New System.Drawing.Size(360, 120)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = Application.ProductName
    End Sub
End Class
