' Draws an analog clock as a control. A timer started in the constructor calls Refresh on each
' tick. Each repaint draws the hour, minute and second hands from the current system time, then a
' center mark. The control then raises the tick again as its own Tick event. All drawing goes
' through one Graphics object created when the control is built. The pens are kept in fields and
' disposed with the control. The second hand's length, width and color come from a SecondArrow
' object. The minute and hour hands have fixed lengths and pens, and every hand starts at the
' settable center point.
Option Strict Off
Option Explicit On
Imports System.Drawing.Drawing2D
Imports System
Imports System.ComponentModel

Public Class Clock
    Public Event Tick(ByVal sender As Clock, ByVal e As System.EventArgs)
    Dim g_Clock As Graphics
    Dim clk_Second As Pen
    Dim clk_Minute As Pen
    Dim clk_Hour As Pen
    Dim clk_Center As Pen
    ''' <summary>
    ''' Center point shared by every hand. Its setters do not repaint, so a new value shows at the
    ''' next tick.
    ''' </summary>
    Private m_centerX, m_centerY As Integer

    Dim m_secondArrow As SecondArrow

    Public Sub New()
        MyBase.New()

        'Required by the Windows Form Designer
        InitializeComponent()

        m_centerX = 34
        m_centerY = 36

        ' The second-hand settings must exist before InitializeClock runs, because it reads their
        ' color and width to build the pen.
        m_secondArrow = New SecondArrow
        InitializeClock()

        'Add any initialization after the InitializeComponent() call
    End Sub

    Private Sub InitializeClock()

        ' Created once here and used by every later draw call. It is disposed only when the
        ' control is.
        g_Clock = Me.CreateGraphics
        ' Color and width are copied into the pen again on every draw, as Длина is read then.
        clk_Second = New Pen(m_secondArrow.Цвет, m_secondArrow.Ширина)
        clk_Minute = New Pen(Color.DarkSlateBlue, 2)
        clk_Hour = New Pen(Color.DarkSlateBlue, 3)
        clk_Center = New Pen(Color.LimeGreen, 2)

        ' Starting the timer here means ticks, and the repaints they trigger, begin as soon as the
        ' control is constructed.
        BigClock.Start()
    End Sub

    Private Sub DrawSecond(ByVal second As Single)
        Dim nt As Double
        Dim x, y As Single
        Dim gradToRad As Double
        gradToRad = (Math.PI / 180)
        ' Each second is 6 degrees, so 60 seconds make a full turn. Second 15 gives 90 degrees,
        ' which is converted to radians before the fixed offset is subtracted.
        nt = ((second * 6) * gradToRad) - (1.5707963267948966)
        ' The tip lies Длина pixels from the center along that angle, rounded to whole pixels.
        x = (Math.Round(Math.Cos(nt) * m_secondArrow.Длина)) + m_centerX
        y = (Math.Round(Math.Sin(nt) * m_secondArrow.Длина)) + m_centerY
        clk_Second.Color = m_secondArrow.Цвет
        clk_Second.Width = m_secondArrow.Ширина
        g_Clock.DrawLine(clk_Second, m_centerX, m_centerY, x, y)
    End Sub

    Private Sub DrawMinute(ByVal minute As Single)
        Dim nt As Double
        Dim x, y As Single
        Dim gradToRad As Double
        gradToRad = (Math.PI / 180)
        ' Minutes use the same 6 degrees per unit as seconds, with a fixed length of 20 pixels.
        nt = ((minute * 6) * gradToRad) - (1.5707963267948966)
        x = (Math.Round(Math.Cos(nt) * 20) + m_centerX)
        y = (Math.Round(Math.Sin(nt) * 20) + m_centerY)
        g_Clock.DrawLine(clk_Minute, m_centerX, m_centerY, x, y)
    End Sub

    Private Sub DrawHour(ByVal hour As Single)
        Dim nt As Double
        Dim x, y As Single
        Dim gradToRad As Double
        gradToRad = (Math.PI / 180)
        ' The hour hand moves 30 degrees per hour plus half a degree per minute of the current
        ' time. At 15:30 that is 450 + 15 = 465 degrees, the same direction as 105 degrees, so
        ' 24-hour values need no reduction.
        nt = ((hour * 30) + (Now.Minute / 2)) * gradToRad - 1.5707963267948966
        x = (Math.Round(Math.Cos(nt) * 17) + m_centerX)
        y = (Math.Round(Math.Sin(nt) * 17) + m_centerY)
        g_Clock.DrawLine(clk_Hour, m_centerX, m_centerY, x, y)
    End Sub

    Private Sub Clock_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        ' Hands are drawn hour first and second last, so the second hand lies over the others, and
        ' the center mark is drawn on top of all three.
        DrawHour(Now.Hour)
        DrawMinute(Now.Minute)
        DrawSecond(Now.Second)
        ' A one-pixel diagonal line drawn with the 2-pixel pen marks the pivot.
        g_Clock.DrawLine(clk_Center, m_centerX, m_centerY, m_centerX + 1, m_centerY + 1)
    End Sub

    Private Sub BigClock_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles BigClock.Tick
        ' Refresh repaints at once, so the Paint handler runs before listeners receive the Tick
        ' event.
        Me.Refresh()
        RaiseEvent Tick(Me, e)
    End Sub

    Public ReadOnly Property DateTime() As Date
        Get
            ' Reads the system clock anew on every call.
            Return Now
        End Get
    End Property

    <CategoryAttribute("Стрелки"), _
    DescriptionAttribute("Секундная стрелка"), _
    RefreshPropertiesAttribute(RefreshProperties.All)> _
    Public ReadOnly Property Секундная() As SecondArrow
        Get
            Return m_secondArrow
        End Get
    End Property

    ''' <summary>
    ''' Releases the shared Graphics and the four pens created in InitializeClock.
    ''' </summary>
    Private Sub Clock_Disposed(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Disposed
        g_Clock.Dispose()
        clk_Second.Dispose()
        clk_Minute.Dispose()
        clk_Hour.Dispose()
        clk_Center.Dispose()
    End Sub

    <CategoryAttribute("Циферблат"), _
    DescriptionAttribute("Координата центра X"), _
    RefreshPropertiesAttribute(RefreshProperties.All)> _
    Public Property ЦентрX() As Integer
        Get
            Return m_centerX
        End Get
        Set(ByVal Value As Integer)
            m_centerX = Value
        End Set
    End Property

    <CategoryAttribute("Циферблат"), _
    DescriptionAttribute("Координата центра Y"), _
    RefreshPropertiesAttribute(RefreshProperties.All)> _
    Public Property ЦентрY() As Integer
        Get
            Return m_centerY
        End Get
        Set(ByVal Value As Integer)
            m_centerY = Value
        End Set
    End Property
End Class

'Абстрактный класс стрелка
Public MustInherit Class Стрелка
    ''' <summary>
    ''' Distance in pixels from the center to the hand's tip, as DrawSecond uses it.
    ''' </summary>
    MustOverride Property Длина() As Integer
    MustOverride Property Ширина() As Integer
    MustOverride Property Цвет() As Color
End Class

''' <summary>
''' Holds the second hand's drawing settings. The defaults give a 20-pixel, 1-pixel-wide WhiteSmoke
''' hand, and the setters accept any value without checks.
''' </summary>
Public Class SecondArrow
    Inherits Стрелка

    Private m_длина As Integer = 20
    Private m_ширина As Integer = 1
    Private m_цвет As Color = Color.WhiteSmoke

    ' Add implementation for base property Length
    Public Overrides Property Длина() As Integer
        Get
            Return m_длина
        End Get
        Set(ByVal Value As Integer)
            m_длина = Value
        End Set
    End Property

    ' Add implementation for base property Color
    Public Overrides Property Цвет() As Color
        Get
            Return m_цвет
        End Get
        Set(ByVal Value As Color)
            m_цвет = Value
        End Set
    End Property

    Public Overrides Property Ширина() As Integer
        Get
            Return m_ширина
        End Get
        Set(ByVal Value As Integer)
            m_ширина = Value
        End Set
    End Property
End Class
