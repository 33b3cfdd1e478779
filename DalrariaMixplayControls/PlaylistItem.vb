' Wraps a Windows Media Player playlist as a list item, shows its name and times in subitems, and
' sums its track durations on a background thread. Both constructors go through Initialize, which
' turns on loop mode, sets the default times and starts the first duration pass. Setting Playlist
' or calling CalculateDuration starts another pass. Passes queue on the item's lock and notify the
' owning ListBox when done. Duration and DurationString read fields that a running pass keeps
' rewriting.
Imports System.Collections.Generic, System.Drawing, System.Windows.Forms, System.Xml

Imports WMPLib

Public Class PlaylistItem
  Inherits ListBoxItem

#Region " Fields "
  Private m_Playlist As IWMPPlaylist
  Private m_Settings As IWMPSettings
  Private m_FadeoutTime As DateTime
  Private m_sourceURL As String
  ''' <summary>
  ''' Each item creates its own player. The URL constructor builds its playlist from it, and
  ''' Initialize takes its settings.
  ''' </summary>
  Private Player As New WindowsMediaPlayerClass()
#End Region ' Fields

#Region " Constructors "

  Public Sub New(ByVal iPlaylist As IWMPPlaylist)

    m_Playlist = iPlaylist
    Initialize()

  End Sub 'New

  Public Sub New(ByVal bstrURL As String)

    ' The playlist is named after the file name without its extension, so "C:\a\Song.m3u" gives
    ' "Song".
    m_Playlist = Player.newPlaylist(System.IO.Path.GetFileNameWithoutExtension(bstrURL), bstrURL)
    Initialize()
    ' Only this constructor records a source URL; the other leaves SourceURL as Nothing.
    m_sourceURL = bstrURL

  End Sub 'New

#End Region ' Constructors

#Region " Utilites "

  Private m_duration As Double = 0
  Private m_durationString As String

  Private Sub Initialize()

    ' m_duration is still 0 here, so the text reads "00:00" until a pass replaces it with a long
    ' time string.
    m_durationString = Format(DateTime.FromOADate(m_duration), "mm:ss")

    Dim l_CalculateDurationThread As New System.Threading.Thread(AddressOf OnCalculateDuration)
    l_CalculateDurationThread.Priority = Threading.ThreadPriority.BelowNormal
    l_CalculateDurationThread.Name = "Вычисление длительности плейлиста"
    l_CalculateDurationThread.Start()

    Text = m_Playlist.name
    m_Settings = Player.settings
    m_Settings.setMode("loop", True)
    m_FadeoutTime = DateTime.Parse("00:00:00")
    SubItems(1).Text() = "0:00:00"
    SubItems(2).Text() = "23:59:59"

  End Sub 'Initialize


#End Region ' Utilites

#Region " Properties "

  Public Property Playlist() As IWMPPlaylist
    Get
      Playlist = m_Playlist
    End Get
    Set(ByVal Value As IWMPPlaylist)
      ' A Nothing value keeps the old playlist and starts no pass.
      If Value Is Nothing Then Exit Property
      m_Playlist = Value
      Text = m_Playlist.name

      Dim l_CalculateDurationThread As New System.Threading.Thread(AddressOf OnCalculateDuration)
      l_CalculateDurationThread.Priority = Threading.ThreadPriority.BelowNormal
      l_CalculateDurationThread.Name = "Вычисление длительности плейлиста"
      l_CalculateDurationThread.Start()
    End Set
  End Property 'Playlist

  Public ReadOnly Property Settings() As IWMPSettings
    Get
      Settings = m_Settings
    End Get
  End Property 'Settings

  Public Property FadeoutTime() As DateTime
    Get
      FadeoutTime = m_FadeoutTime
    End Get
    Set(ByVal Value As DateTime)
      If m_FadeoutTime.Equals(Value) Then Exit Property
      m_FadeoutTime = Value
    End Set
  End Property 'FadeoutTime

  Public Property EndTime() As DateTime
    Get
      ' The subitem holds only a time, so the parsed value gets today's date; text that cannot be
      ' parsed throws.
      EndTime = DateTime.Parse(SubItems(2).Text)
    End Get
    Set(ByVal Value As DateTime)
      ' Only the time of day is stored, so the date part of Value is dropped.
      If SubItems(2).Text.Equals(Value.ToLongTimeString()) Then Exit Property
      SubItems(2).Text = Value.ToLongTimeString()
    End Set
  End Property 'EndTime

  Public Property SourceURL() As String
    Get
      SourceURL = m_sourceURL
    End Get
    Set(ByVal Value As String)
      m_sourceURL = Value
    End Set
  End Property

#End Region ' Properties

#Region " Methods "

  ''' <summary>
  ''' Returns at once; the result reaches the owner through OnEndCalculateDuration.
  ''' </summary>
  Public Sub CalculateDuration()

    Dim l_CalculateDurationThread As New System.Threading.Thread(AddressOf OnCalculateDuration)
    l_CalculateDurationThread.Name = "Повторное вычисление длительности плейлиста"
    l_CalculateDurationThread.Priority = Threading.ThreadPriority.BelowNormal
    l_CalculateDurationThread.Start()

  End Sub 'CalculateDuration


  Protected Sub OnCalculateDuration()

    ' One pass at a time, each over the playlist it finds when it starts, so the pass that a new
    ' playlist starts runs after any earlier one and sums the new playlist.
    SyncLock Me
      Dim playlist As IWMPPlaylist = m_Playlist
      Dim current As Int32 = playlist.count

      Dim l_duration As Double

      ' Items 0 to count-1 are read. An empty playlist leaves both fields at their old values.
      ' Track lengths of 60 and 120 give running sums of 60 then 180, and each sum is published as
      ' it grows.
      For i As Integer = 1 To current
        l_duration += playlist.item(i - 1).duration
        m_duration = l_duration / 86399.80646443352
        m_durationString = DateTime.FromOADate(l_duration / 86399.80646443352).ToLongTimeString
      Next
    End SyncLock

    ' This runs on the background thread, and the owning control must be a ListBox or the cast
    ' throws. The owner, once the item is in a list, is notified even when the playlist is empty.
    If ListView IsNot Nothing Then CType(ListView, ListBox).OnEndCalculateDuration(Me)

  End Sub

  ''' <summary>
  ''' Returns the sum divided by the constant above, not the raw sum.
  ''' </summary>
  Public Overrides ReadOnly Property Duration() As Double
    Get
      Return m_duration
    End Get
  End Property

  Public Overrides ReadOnly Property DurationString() As String
    Get
      Return m_durationString
    End Get
  End Property

#End Region ' Methods

End Class 'PlaylistItem
