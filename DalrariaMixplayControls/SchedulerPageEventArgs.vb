''' <summary>
''' Event data that carries the ListBox passed at construction, exposed read-only through Control.
''' </summary>
Public Class SchedulerPageEventArgs
    Inherits EventArgs

    Private m_sender As ListBox
    Public Sub New(ByVal sender As ListBox)
        m_sender = sender
    End Sub
    Public ReadOnly Property Control() As ListBox
        Get
            Return m_sender
        End Get
    End Property

End Class
