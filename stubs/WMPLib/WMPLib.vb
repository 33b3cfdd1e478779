' Stand-in for the Windows Media Player COM library (WMPLib), which cannot be had here.
' Media titles and durations are read from the files with TagLibSharp; playback is simulated,
' not heard: a playing item ends when its duration has passed.
Imports System.IO
Imports System.Threading

Namespace WMPLib

    ''' <summary>
    ''' Only some real WMPPlayState values are declared; the real enum also has states such as
    ''' buffering, waiting and transitioning, which this stub never reports.
    ''' </summary>
    Public Enum WMPPlayState
        wmppsUndefined = 0
        wmppsStopped = 1
        wmppsPaused = 2
        wmppsPlaying = 3
        wmppsMediaEnded = 8
        wmppsReady = 10
    End Enum

    Public Interface IWMPMedia
        Property name() As String
        ReadOnly Property sourceURL() As String
        ReadOnly Property duration() As Double
        ReadOnly Property durationString() As String
        Function isIdentical(ByVal pIWMPMedia As IWMPMedia) As Boolean
    End Interface

    ''' <summary>
    ''' The real IWMPPlaylist also has members such as insertItem and attribute access, which this
    ''' stub leaves out.
    ''' </summary>
    Public Interface IWMPPlaylist
        Property name() As String
        ReadOnly Property count() As Integer
        ReadOnly Property Item(ByVal lIndex As Integer) As IWMPMedia
        Sub appendItem(ByVal pIWMPMedia As IWMPMedia)
        Sub removeItem(ByVal pIWMPMedia As IWMPMedia)
        Sub moveItem(ByVal lIndexOld As Integer, ByVal lIndexNew As Integer)
        Sub clear()
        Function isIdentical(ByVal pIWMPPlaylist As IWMPPlaylist) As Boolean
    End Interface

    Public Interface IWMPPlaylistArray
        ReadOnly Property count() As Integer
        ReadOnly Property Item(ByVal lIndex As Integer) As IWMPPlaylist
    End Interface

    Public Interface IWMPPlaylistCollection
        Function getAll() As IWMPPlaylistArray
        Function getByName(ByVal bstrName As String) As IWMPPlaylistArray
    End Interface

    ''' <summary>
    ''' The real IWMPSettings also has mute, balance, rate and playCount among others, none of which
    ''' exist here.
    ''' </summary>
    Public Interface IWMPSettings
        Property volume() As Integer
        Property autoStart() As Boolean
        Sub setMode(ByVal bstrMode As String, ByVal varfMode As Boolean)
        Function getMode(ByVal bstrMode As String) As Boolean
    End Interface

    Public Interface IWMPControls
        Sub play()
        Sub pause()
        Sub [stop]()
        Sub [next]()
    End Interface

    ''' <summary>
    ''' Here IWMPPlayer4 holds only newMedia; the real interface also carries controls, settings,
    ''' currentMedia and the playlist collection, which this stub puts on WindowsMediaPlayerClass
    ''' alone.
    ''' </summary>
    Public Interface IWMPPlayer4
        Function newMedia(ByVal bstrURL As String) As IWMPMedia
    End Interface

    Friend Class Media
        Implements IWMPMedia

        Private m_name As String
        Private m_sourceURL As String
        Private m_duration As Double

        ' A missing or unreadable file keeps duration 0 and the file name as its name.
        Public Sub New(ByVal url As String)
            m_sourceURL = url
            m_name = Path.GetFileNameWithoutExtension(url)
            Try
                Using f As TagLib.File = TagLib.File.Create(url)
                    m_duration = f.Properties.Duration.TotalSeconds
                    If Not String.IsNullOrEmpty(f.Tag.Title) Then m_name = f.Tag.Title
                End Using
            Catch
            End Try
        End Sub

        Public Property name() As String Implements IWMPMedia.name
            Get
                Return m_name
            End Get
            Set(ByVal value As String)
                m_name = value
            End Set
        End Property

        Public ReadOnly Property sourceURL() As String Implements IWMPMedia.sourceURL
            Get
                Return m_sourceURL
            End Get
        End Property

        Public ReadOnly Property duration() As Double Implements IWMPMedia.duration
            Get
                Return m_duration
            End Get
        End Property

        Public ReadOnly Property durationString() As String Implements IWMPMedia.durationString
            Get
                Dim t As TimeSpan = TimeSpan.FromSeconds(Math.Round(m_duration))
                If t.TotalHours >= 1 Then Return String.Format("{0}:{1:00}:{2:00}", Math.Floor(t.TotalHours), t.Minutes, t.Seconds)
                Return String.Format("{0:00}:{1:00}", t.Minutes, t.Seconds)
            End Get
        End Property

        Public Function isIdentical(ByVal pIWMPMedia As IWMPMedia) As Boolean Implements IWMPMedia.isIdentical
            Return pIWMPMedia IsNot Nothing AndAlso String.Equals(m_sourceURL, pIWMPMedia.sourceURL)
        End Function
    End Class

    Friend Class Playlist
        Implements IWMPPlaylist

        Private m_name As String
        Private m_items As New List(Of IWMPMedia)
        ' The player whose current playlist this is; clearing it stops that player.
        Friend Player As WindowsMediaPlayerClass
        ' A media library playlist's file: the library keeps its item changes there.
        Friend LibraryFile As String

        Public Sub New(ByVal name As String)
            m_name = name
        End Sub

        ' Reads a .wpl (smil/body/seq/media src) or .m3u file (lines not starting with #);
        ' relative entries resolve against the playlist's folder.
        Public Sub New(ByVal name As String, ByVal url As String)
            Me.New(name)
            If String.IsNullOrEmpty(url) OrElse Not File.Exists(url) Then Return
            Dim folder As String = Path.GetDirectoryName(Path.GetFullPath(url))
            Dim sources As New List(Of String)
            If Path.GetExtension(url).ToLower() = ".wpl" Then
                Dim xdoc As New Xml.XmlDocument()
                xdoc.XmlResolver = Nothing
                xdoc.Load(url)
                For Each node As Xml.XmlNode In xdoc.SelectNodes("/smil/body/seq/media/@src")
                    sources.Add(node.Value)
                Next
            Else
                For Each line As String In File.ReadAllLines(url, Text.Encoding.Default)
                    If line.Trim() <> "" AndAlso Not line.StartsWith("#") Then sources.Add(line.Trim())
                Next
            End If
            For Each source As String In sources
                m_items.Add(New Media(Path.GetFullPath(Path.Combine(folder, source))))
            Next
        End Sub

        Public Property name() As String Implements IWMPPlaylist.name
            Get
                Return m_name
            End Get
            Set(ByVal value As String)
                m_name = value
            End Set
        End Property

        Public ReadOnly Property count() As Integer Implements IWMPPlaylist.count
            Get
                Return m_items.Count
            End Get
        End Property

        Public ReadOnly Property Item(ByVal lIndex As Integer) As IWMPMedia Implements IWMPPlaylist.Item
            Get
                Return m_items(lIndex)
            End Get
        End Property

        Friend Function IndexOf(ByVal media As IWMPMedia) As Integer
            Return m_items.IndexOf(media)
        End Function

        Public Sub appendItem(ByVal pIWMPMedia As IWMPMedia) Implements IWMPPlaylist.appendItem
            m_items.Add(pIWMPMedia)
            SaveLibraryFile()
            If Player IsNot Nothing Then Player.OnItemAppended()
        End Sub

        Public Sub removeItem(ByVal pIWMPMedia As IWMPMedia) Implements IWMPPlaylist.removeItem
            m_items.Remove(pIWMPMedia)
            SaveLibraryFile()
        End Sub

        Public Sub moveItem(ByVal lIndexOld As Integer, ByVal lIndexNew As Integer) Implements IWMPPlaylist.moveItem
            Dim media As IWMPMedia = m_items(lIndexOld)
            m_items.RemoveAt(lIndexOld)
            m_items.Insert(lIndexNew, media)
            SaveLibraryFile()
        End Sub

        ' Writes the items back in the format the file was read in; .wpl keeps its head.
        Private Sub SaveLibraryFile()
            If LibraryFile Is Nothing Then Return
            If Path.GetExtension(LibraryFile).ToLower() = ".wpl" Then
                Dim xdoc As New Xml.XmlDocument()
                xdoc.XmlResolver = Nothing
                xdoc.Load(LibraryFile)
                Dim seq As Xml.XmlNode = xdoc.SelectSingleNode("/smil/body/seq")
                seq.RemoveAll()
                For Each media As IWMPMedia In m_items
                    Dim element As Xml.XmlElement = xdoc.CreateElement("media")
                    element.SetAttribute("src", media.sourceURL)
                    seq.AppendChild(element)
                Next
                xdoc.Save(LibraryFile)
            Else
                Dim lines As New List(Of String)
                lines.Add("#EXTM3U")
                For Each media As IWMPMedia In m_items
                    lines.Add(media.sourceURL)
                Next
                File.WriteAllLines(LibraryFile, lines.ToArray(), Text.Encoding.Default)
            End If
        End Sub

        Public Sub clear() Implements IWMPPlaylist.clear
            m_items.Clear()
            If Player IsNot Nothing Then Player.OnPlaylistCleared()
        End Sub

        Public Function isIdentical(ByVal pIWMPPlaylist As IWMPPlaylist) As Boolean Implements IWMPPlaylist.isIdentical
            Return pIWMPPlaylist Is Me
        End Function
    End Class

    Friend Class PlaylistArray
        Implements IWMPPlaylistArray

        Private m_items As List(Of IWMPPlaylist)

        Public Sub New(ByVal items As List(Of IWMPPlaylist))
            m_items = items
        End Sub

        Public ReadOnly Property count() As Integer Implements IWMPPlaylistArray.count
            Get
                Return m_items.Count
            End Get
        End Property

        Public ReadOnly Property Item(ByVal lIndex As Integer) As IWMPPlaylist Implements IWMPPlaylistArray.Item
            Get
                Return m_items(lIndex)
            End Get
        End Property
    End Class

    ' The media library's playlists: the .wpl and .m3u files in the user's Music\Playlists folder.
    Friend Class PlaylistCollection
        Implements IWMPPlaylistCollection

        Public Function getAll() As IWMPPlaylistArray Implements IWMPPlaylistCollection.getAll
            Return getByName(Nothing)
        End Function

        Public Function getByName(ByVal bstrName As String) As IWMPPlaylistArray Implements IWMPPlaylistCollection.getByName
            Dim found As New List(Of IWMPPlaylist)
            Dim folder As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.MyMusic), "Playlists")
            If Directory.Exists(folder) Then
                Dim files As New List(Of String)(Directory.GetFiles(folder))
                files.Sort()
                For Each f As String In files
                    Dim name As String = Path.GetFileNameWithoutExtension(f)
                    Dim ext As String = Path.GetExtension(f).ToLower()
                    If (ext = ".wpl" OrElse ext = ".m3u") AndAlso (bstrName Is Nothing OrElse name = bstrName) Then
                        Dim playlist As New Playlist(name, f)
                        playlist.LibraryFile = f
                        found.Add(playlist)
                    End If
                Next
            End If
            Return New PlaylistArray(found)
        End Function
    End Class

    Friend Class Settings
        Implements IWMPSettings

        Private m_volume As Integer = 50
        Private m_autoStart As Boolean = True
        Private m_modes As New Dictionary(Of String, Boolean)(StringComparer.OrdinalIgnoreCase)

        Public Property volume() As Integer Implements IWMPSettings.volume
            Get
                Return m_volume
            End Get
            Set(ByVal value As Integer)
                m_volume = Math.Max(0, Math.Min(100, value))
            End Set
        End Property

        Public Property autoStart() As Boolean Implements IWMPSettings.autoStart
            Get
                Return m_autoStart
            End Get
            Set(ByVal value As Boolean)
                m_autoStart = value
            End Set
        End Property

        Public Sub setMode(ByVal bstrMode As String, ByVal varfMode As Boolean) Implements IWMPSettings.setMode
            m_modes(bstrMode) = varfMode
        End Sub

        Public Function getMode(ByVal bstrMode As String) As Boolean Implements IWMPSettings.getMode
            Dim value As Boolean
            m_modes.TryGetValue(bstrMode, value)
            Return value
        End Function
    End Class

    ''' <summary>
    ''' The player. Timer callbacks come back on the synchronization context the player was
    ''' made on, when there is one.
    ''' </summary>
    Public Class WindowsMediaPlayerClass
        Implements IWMPPlayer4

        Public Event PlayStateChange(ByVal NewState As Integer)

        Private m_settings As New Settings()
        Private m_playlist As Playlist
        Private m_media As IWMPMedia
        Private m_state As WMPPlayState = WMPPlayState.wmppsUndefined
        Private m_timer As Timer
        Private m_generation As Integer
        Private m_started As DateTime
        Private m_elapsed As Double
        Private m_context As SynchronizationContext = SynchronizationContext.Current
        Private m_random As New Random()

        Public Sub New()
            currentPlaylist = New Playlist("")
        End Sub

        Public Function newMedia(ByVal bstrURL As String) As IWMPMedia Implements IWMPPlayer4.newMedia
            Return New Media(bstrURL)
        End Function

        Public Function newPlaylist(ByVal bstrName As String, ByVal bstrURL As String) As IWMPPlaylist
            Return New Playlist(bstrName, bstrURL)
        End Function

        Public ReadOnly Property playlistCollection() As IWMPPlaylistCollection
            Get
                Return New PlaylistCollection()
            End Get
        End Property

        Public ReadOnly Property settings() As IWMPSettings
            Get
                Return m_settings
            End Get
        End Property

        Public ReadOnly Property playState() As WMPPlayState
            Get
                Return m_state
            End Get
        End Property

        ''' <summary>
        ''' Media outside the current playlist replaces it with a playlist of that one item.
        ''' </summary>
        Public Property currentMedia() As IWMPMedia
            Get
                Return m_media
            End Get
            Set(ByVal value As IWMPMedia)
                If m_playlist.IndexOf(value) < 0 Then
                    Dim alone As New Playlist(value.name)
                    alone.appendItem(value)
                    SetPlaylist(alone)
                End If
                Open(value)
            End Set
        End Property

        Public Property currentPlaylist() As IWMPPlaylist
            Get
                Return m_playlist
            End Get
            Set(ByVal value As IWMPPlaylist)
                SetPlaylist(CType(value, Playlist))
                If m_playlist.count > 0 Then Open(m_playlist.Item(0))
            End Set
        End Property

        Private Sub SetPlaylist(ByVal value As Playlist)
            If m_playlist IsNot Nothing Then m_playlist.Player = Nothing
            m_playlist = value
            m_playlist.Player = Me
        End Sub

        ' A newly opened item starts at once when autoStart is on, as in the player.
        Private Sub Open(ByVal media As IWMPMedia)
            Dim wasPlaying As Boolean = (m_state = WMPPlayState.wmppsPlaying)
            StopTimer()
            m_media = media
            m_elapsed = 0
            If wasPlaying OrElse m_settings.autoStart Then
                StartPlaying()
            ElseIf m_state = WMPPlayState.wmppsUndefined Then
                ChangeState(WMPPlayState.wmppsReady)
            End If
        End Sub

        ' The first item put into an empty current playlist is opened, as the player does.
        Friend Sub OnItemAppended()
            If m_media Is Nothing Then Open(m_playlist.Item(0))
        End Sub

        Friend Sub OnPlaylistCleared()
            m_media = Nothing
            [stop]()
        End Sub

        Friend Sub play()
            If m_state = WMPPlayState.wmppsPlaying Then Return
            If m_media Is Nothing OrElse m_playlist.IndexOf(m_media) < 0 Then
                If m_playlist.count = 0 Then Return
                m_media = m_playlist.Item(0)
                m_elapsed = 0
            End If
            StartPlaying()
        End Sub

        Friend Sub pause()
            If m_state <> WMPPlayState.wmppsPlaying Then Return
            StopTimer()
            m_elapsed += (DateTime.Now - m_started).TotalSeconds
            ChangeState(WMPPlayState.wmppsPaused)
        End Sub

        Friend Sub [stop]()
            StopTimer()
            m_elapsed = 0
            If m_state = WMPPlayState.wmppsPlaying OrElse m_state = WMPPlayState.wmppsPaused OrElse m_state = WMPPlayState.wmppsMediaEnded Then
                ChangeState(WMPPlayState.wmppsStopped)
            End If
        End Sub

        Friend Sub [next]()
            Dim index As Integer = NextIndex()
            If index < 0 Then Return
            Open(m_playlist.Item(index))
        End Sub

        ' The next item: a random one with "shuffle", the first again after the last with "loop".
        Private Function NextIndex() As Integer
            If m_playlist.count = 0 Then Return -1
            ' With shuffle on, this stub picks any index at random each time, so an item can
            ' repeat and playback never runs out even without loop; the real player instead plays
            ' the playlist in a shuffled order.
            If m_settings.getMode("shuffle") Then Return m_random.Next(m_playlist.count)
            Dim index As Integer = m_playlist.IndexOf(m_media) + 1
            If index < m_playlist.count Then Return index
            If m_settings.getMode("loop") Then Return 0
            Return -1
        End Function

        Private Sub StartPlaying()
            m_started = DateTime.Now
            Dim remaining As Double = Math.Max(0, If(m_media Is Nothing, 0, m_media.duration) - m_elapsed)
            m_timer = New Timer(AddressOf TimerElapsed, m_generation, TimeSpan.FromSeconds(remaining), TimeSpan.FromMilliseconds(-1))
            ChangeState(WMPPlayState.wmppsPlaying)
        End Sub

        Private Sub StopTimer()
            If m_timer IsNot Nothing Then m_timer.Dispose()
            m_timer = Nothing
            m_generation += 1
        End Sub

        Private Sub TimerElapsed(ByVal state As Object)
            If m_context Is Nothing Then
                MediaEnded(state)
            Else
                m_context.Post(AddressOf MediaEnded, state)
            End If
        End Sub

        ' When the media has ended the player goes on to the playlist's next item, or stops.
        Private Sub MediaEnded(ByVal state As Object)
            If m_state <> WMPPlayState.wmppsPlaying OrElse CInt(state) <> m_generation Then Return
            StopTimer()
            m_elapsed = 0
            ChangeState(WMPPlayState.wmppsMediaEnded)
            If m_state <> WMPPlayState.wmppsMediaEnded Then Return
            Dim index As Integer = NextIndex()
            If index < 0 Then
                ChangeState(WMPPlayState.wmppsStopped)
            Else
                m_media = m_playlist.Item(index)
                StartPlaying()
            End If
        End Sub

        Private Sub ChangeState(ByVal state As WMPPlayState)
            m_state = state
            RaiseEvent PlayStateChange(state)
        End Sub
    End Class

End Namespace
