''' <summary>
''' Defines schedule list rows. ListBoxItem keeps a begin time in the second column and a duration
''' text in the third, plus a day of week. It also keeps an in-use flag whose setter recolors the
''' row to match the list's alternating bands. SongItem adds a Windows Media Player media object, a
''' volume, and a 1-based jingle index. The chosen jingle's duration is added to the song's, and the
''' jingle list is read through the owning ListBox's Parent. A song can instead be marked random
''' with a folder; it then shows a placeholder name and zero duration until media is assigned.
''' </summary>
Public MustInherit Class ListBoxItem
    Inherits System.Windows.Forms.ListViewItem

#Region "Переменные"
    Private m_Day As DayOfWeek
    Private m_InUse As Boolean = False
#End Region

#Region "Настройка ListBoxItem"
    Public Sub New()
        Me.Text = "[нет]"
        Me.ImageIndex = 0
        Me.ForeColor = Color.MidnightBlue

        ' Column 1 holds the begin time and column 2 the duration. BeginTime and SongItem read
        ' these positions directly.
        Me.SubItems.Add("0:00:00")
        Me.SubItems.Add("0:00")
    End Sub
#End Region

#Region "Свойства"
    Public Overridable Property BeginTime() As DateTime
        Get
            ' Parsing a time-only string gives that time on today's date, in the current culture's
            ' format.
            Return DateTime.Parse(Me.SubItems(1).Text)
        End Get

        Set(ByVal Value As DateTime)
            ' The value is stored as ToLongTimeString, so the date part and fractions of a second
            ' are dropped. An unchanged text skips the write.
            If Me.SubItems(1).Text.Equals(Value.ToLongTimeString()) Then
                Exit Property
            Else
                Me.SubItems(1).Text = Value.ToLongTimeString()
            End If
        End Set
    End Property

    Public Overridable Property Day() As DayOfWeek
        Get
            Return m_Day
        End Get
        Set(ByVal Value As DayOfWeek)
            m_Day = Value
        End Set
    End Property

    Public MustOverride ReadOnly Property Duration() As Double
    Public MustOverride ReadOnly Property DurationString() As String

    Public Overridable Property InUse() As Boolean
        Get
            Return (m_InUse)
        End Get

        Set(ByVal Value As Boolean)
            m_InUse = Value

            ' In-use rows get the same green on steel blue that the collection applies.
            If (m_InUse) Then
                Me.ForeColor = Color.DarkGreen
                Me.BackColor = Color.LightSteelBlue
            Else
                Me.ForeColor = Color.MidnightBlue

                ' An item outside any list has Index -1, and -1 Mod 2 is -1. It therefore takes
                ' the light-blue branch and ListView is never read.
                If Me.Index Mod 2 = 0 Then
                    Me.BackColor = Me.ListView.BackColor
                Else
                    Me.BackColor = Color.FromArgb(224, 234, 243)
                End If
            End If
        End Set
    End Property

#End Region
End Class

Public Class SongItem
    Inherits ListBoxItem

    Private m_Media As WMPLib.IWMPMedia
    ''' <summary>
    ''' Starts at 75. The setter accepts any integer and skips only an unchanged value.
    ''' </summary>
    Private m_Volume As Integer = 75
    Private m_jingleIndex As Integer
    Private m_duration As Double
    Private m_durationString As String
    Private m_IsRandom As Boolean
    Private m_RandomFolder As String

    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal iMedia As WMPLib.IWMPMedia)
        MyBase.New()
        m_Media = iMedia
        Me.InitializeComponents()
    End Sub

    Public Sub New(ByVal bstrURL As String)
        MyBase.New()
        ' A new player instance is made just to build the media object from the URL.
        Dim wmp As WMPLib.WindowsMediaPlayerClass = New WMPLib.WindowsMediaPlayerClass()
        m_Media = wmp.newMedia(bstrURL)

        Me.InitializeComponents()
    End Sub

    Private Sub InitializeComponents()
        Me.Text = m_Media.name
        m_duration = m_Media.duration / 86399.80646443352
        m_durationString = Format(DateTime.FromOADate(m_Media.duration / 86399.80646443352), "mm:ss")
        Me.SubItems(2).Text = m_durationString
        m_IsRandom = False
    End Sub

    Public Property Media() As WMPLib.IWMPMedia
        Get
            Return m_Media
        End Get
        Set(ByVal Value As WMPLib.IWMPMedia)
            ' Nothing is ignored, and the previous media stays in place.
            If Value Is Nothing Then Exit Property
            m_Media = Value

            ' A random item keeps its placeholder text and random state, and only its duration
            ' follows the new media. InitializeComponents would instead reset the name and clear
            ' IsRandom.
            If m_IsRandom Then
                m_duration = m_Media.duration / 86399.80646443352
                m_durationString = Format(DateTime.FromOADate(m_Media.duration / 86399.80646443352), "mm:ss")
                Me.SubItems(2).Text = m_durationString
            Else
                Me.InitializeComponents()
            End If

            ' The jingle's duration is added to the new media's again.
            If m_jingleIndex > 0 Then
                ' The index is zeroed first because the JingleIndex setter exits on an unchanged
                ' value, which would skip the recomputation.
                Dim index As Integer = m_jingleIndex
                m_jingleIndex = 0
                Me.JingleIndex = index
            End If
        End Set
    End Property

    Public Property Volume() As Integer
        Get
            Return m_Volume
        End Get
        Set(ByVal Value As Integer)
            If m_Volume.Equals(Value) Then Exit Property
            m_Volume = Value
        End Set
    End Property

    Public Property JingleIndex() As Integer
        Get
            Return m_jingleIndex
        End Get
        Set(ByVal Value As Integer)
            If m_jingleIndex.Equals(Value) Then Exit Property
            m_jingleIndex = Value

            Dim checkedJingleItem As JingleItem
            ' The item must be in a ListBox whose Parent is set, because WeekScheduler is read
            ' even when the index becomes 0. Index n selects Jingles item n - 1.
            With CType(Me.ListView, ListBox).Parent.WeekScheduler
                If m_jingleIndex > 0 Then checkedJingleItem = .Jingles.Item(m_jingleIndex - 1)
            End With

            If m_jingleIndex > 0 Then
                Me.ImageIndex = 1
                ' Song and jingle durations are summed before the same division used for the
                ' song alone. A random item without media yet counts the jingle alone.
                m_duration = (If(m_Media Is Nothing, 0, m_Media.duration) + checkedJingleItem.Duration) / 86399.80646443352
            Else
                Me.ImageIndex = 0
                m_duration = If(m_Media Is Nothing, 0, m_Media.duration) / 86399.80646443352
            End If

            ' The duration string is rebuilt through FromOADate and formatted as minutes and
            ' seconds, so hours are not shown.
            m_durationString = Format(DateTime.FromOADate(m_duration), "mm:ss")
            Me.SubItems(2).Text = m_durationString

            Try
                ' Exceptions while notifying the page are discarded; the new index and duration
                ' are already stored.
                CType(Me.ListView, ListBox).OnJingleIndexChanged()
            Catch ex As Exception
            End Try
        End Set
    End Property

    Public Overrides ReadOnly Property Duration() As Double
        Get
            Return (m_duration)
        End Get
    End Property

    Public Overrides ReadOnly Property DurationString() As String
        Get
            Return (m_durationString)
        End Get
    End Property

    Public ReadOnly Property IsRandom() As Boolean
        Get
            Return (m_IsRandom)
        End Get
    End Property

    Public ReadOnly Property RandomFolder() As String
        Get
            Return (m_RandomFolder)
        End Get
    End Property

    Public Sub SetRandom(ByVal folder As String)
        ' An item in use cannot be switched to random.
        If Me.InUse Then Exit Sub

        If System.IO.Directory.Exists(folder) Then
            m_IsRandom = True
            m_RandomFolder = folder
            Me.Text = "<Случайный выбор>"
            m_duration = 0.0
            m_durationString = "00:00"
            Me.SubItems(2).Text = m_durationString
        Else
            ' A missing folder clears the random state but leaves the text and duration as they
            ' were.
            m_IsRandom = False
            m_RandomFolder = String.Empty
        End If
    End Sub
End Class
