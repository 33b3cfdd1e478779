' Shows a Clock's current moment in three labels, refreshed on each Tick of whichever Clock is
' assigned. Because the field is WithEvents, setting Clock detaches the handler from the previous
' clock and attaches it to the new one. Setting Nothing stops the updates, and the labels keep
' their last text.
Partial Public Class TimeIndicator

    Private WithEvents m_clock As Clock

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Friend Function NameOfDay(ByVal dow As DayOfWeek) As String
        Select Case dow
            Case DayOfWeek.Monday
                Return "понедельник"
            Case DayOfWeek.Tuesday
                Return "вторник"
            Case DayOfWeek.Wednesday
                Return "среда"
            Case DayOfWeek.Thursday
                Return "четверг"
            Case DayOfWeek.Friday
                Return "пятница"
            Case DayOfWeek.Saturday
                Return "суббота"
            Case DayOfWeek.Sunday
                Return "воскресенье"
        End Select
        ' Reached only for values outside the seven defined DayOfWeek members, which leaves the
        ' day label empty.
        Return Nothing
    End Function

    Public Property Clock() As Clock
        Get
            Return m_clock
        End Get
        Set(ByVal Value As Clock)
            m_clock = Value
        End Set
    End Property

    Private Sub m_clock_Tick(ByVal sender As Clock, ByVal e As System.EventArgs) Handles m_clock.Tick
        TimeLabel.Text = sender.DateTime.ToLongTimeString()
        DateLabel.Text = sender.DateTime.ToLongDateString()
        DayOfWeekLabel.Text = NameOfDay(sender.DateTime.DayOfWeek)
    End Sub
End Class
