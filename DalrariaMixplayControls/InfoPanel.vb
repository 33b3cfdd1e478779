' Shows one line of text and an image. Image passes straight through to a picture box, and
' TextChanged is raised only when the shown text changes.
Imports System.Resources
Imports System.ComponentModel

Public Class InfoPanel

    Public Event TextChanged(ByVal sender As InfoPanel, ByVal e As EventArgs)

    Public Sub New()
        MyBase.New()

        'Required by the Windows Form Designer
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call        
    End Sub

    Public Shadows Property Text() As String
        Get
            Return Me.Label1.Text.Trim
        End Get
        Set(ByVal Value As String)
            If Me.Label1.Text.Trim.Equals(Value) Then
                Exit Property
            End If

            ' Four leading spaces pad the label and the getter trims them. Setting "Ready" stores
            ' "    Ready" but reads back "Ready", so setting it again exits early.
            Me.Label1.Text = Space(4) + Value

            RaiseEvent TextChanged(Me, New EventArgs)
        End Set
    End Property

    Public Property Image() As Image
        Get
            Return Me.PictureBox2.Image
        End Get

        Set(ByVal Value As Image)
            Me.PictureBox2.Image = Value
        End Set
    End Property

End Class
