''' <summary>
''' Event arguments that carry one ListBox, given at construction and exposed read-only as
''' ActiveControl.
''' </summary>
Public Class WeekSchedulerEventArgs
    Inherits EventArgs
    Private m_control As ListBox
    Public Sub New(ByVal control As ListBox)
        m_control = control
    End Sub
    Public ReadOnly Property ActiveControl() As ListBox
        Get
            Return m_control
        End Get
    End Property
End Class
