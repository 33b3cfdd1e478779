Partial Public Class WarningPanel

    Private LeftPicture As PictureBox, RightPicture As PictureBox
    Private TextLabel As Label

    Private m_Image As Drawing.Image

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' Shadows, not Overrides: code holding this as a Control gets the base Text, not the label's.
    ''' </summary>
    Public Shadows Property Text() As String
        Get
            Return Label1.Text
        End Get
        Set(ByVal Value As String)
            Label1.Text = Value
        End Set
    End Property
End Class
