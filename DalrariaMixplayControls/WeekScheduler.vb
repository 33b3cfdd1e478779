' Lays out a week of scheduled playback as seven day pages, each holding a song list and a
' playlist list, plus one jingle list shared by all days. LoadData reads an XML database into
' those lists, placing each entry on the page named by its day attribute, and then runs every
' page's begin-time validators. SaveData builds a fresh database from all seven pages and the
' jingles and writes it to the same path. SaveData writes to the path LoadData recorded, so
' LoadData must run first. Every page event is re-raised with the scheduler as sender, and focus
' events on any page also move the shared ActiveListBox.
Imports System.IO
Imports System.ComponentModel
Imports Dalraria.Mixplay.Data
Imports WMPLib

Public Class WeekScheduler

    ''' <summary>
    ''' Builds the seven-slot page collection in designer order, with SchedulerPage1 in slot 0
    ''' through SchedulerPage7 in slot 6. It then creates the empty jingle list and points
    ''' ActiveListBox at today's song list, so it refers to a list before any list gets focus.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'Этот вызов является обязательным для конструктора форм Windows.
        InitializeComponent()

        ' The upper bound 6 gives seven elements, one per day; slot order matters because the
        ' DayOfWeek indexer of SchedulerPageCollection reads slot 0 as Monday and slot 6 as
        ' Sunday.
        Dim arrSPages( 6 ) As SchedulerPage
        arrSPages.SetValue( Me.SchedulerPage1, 0 )
        arrSPages.SetValue( Me.SchedulerPage2, 1 )
        arrSPages.SetValue( Me.SchedulerPage3, 2 )
        arrSPages.SetValue( Me.SchedulerPage4, 3 )
        arrSPages.SetValue( Me.SchedulerPage5, 4 )
        arrSPages.SetValue( Me.SchedulerPage6, 5 )
        arrSPages.SetValue( Me.SchedulerPage7, 6 )
        m_SchedulerPageCollection = New SchedulerPageCollection( arrSPages )
        m_jingles = New JingleItemCollection( Me )
        ' Now.DayOfWeek selects the DayOfWeek overload, so on a Sunday this picks slot 6,
        ' SchedulerPage7, not slot 0.
        m_activeListBox = m_SchedulerPageCollection( Now.DayOfWeek ).Songs
    End Sub

#Region "Events"
    ''' <summary>
    ''' Raised by LoadData once all entries are loaded, just before each page's begin-time
    ''' validators run, so handlers learn that validation is about to start.
    ''' </summary>
    Public Event ValidatingBeginTimeOnStartup( ByVal sender As WeekScheduler, ByVal e As EventArgs )

    ''' <summary>
    ''' Click carries the clicked control taken from the page's SchedulerPageEventArgs, repackaged
    ''' as WeekSchedulerEventArgs; the other events pass the page's arguments through unchanged.
    ''' </summary>
    Public Event Click( ByVal sender As WeekScheduler, ByVal e As WeekSchedulerEventArgs )
    Public Event PlaylistTitleChaged( ByVal sender As WeekScheduler, ByVal e As LabelEditEventArgs )
    Public Event SongTitleChanged( ByVal sender As WeekScheduler, ByVal e As LabelEditEventArgs )
    Public Event SongItemDrag( ByVal sender As WeekScheduler, ByVal e As ItemDragEventArgs )
    Public Event PlaylistColumnClick( ByVal sender As WeekScheduler, ByVal e As ColumnClickEventArgs )
    Public Event SongDragEnter( ByVal sender As WeekScheduler, ByVal e As DragEventArgs )
    Public Event SongDragDrop( ByVal sender As WeekScheduler, ByVal e As DragEventArgs )
    Public Event PlaylistItemDrag( ByVal sender As WeekScheduler, ByVal e As ItemDragEventArgs )
    Public Event PlaylistSelectedIndexChanged( ByVal sender As WeekScheduler, ByVal e As EventArgs )
    Public Event PlaylistDragEnter( ByVal sender As WeekScheduler, ByVal e As DragEventArgs )
    Public Event PlaylistDragDrop( ByVal sender As WeekScheduler, ByVal e As DragEventArgs )
    Public Event SongColumnClick( ByVal sender As WeekScheduler, ByVal e As ColumnClickEventArgs )
    Public Event JingleIndexChanged( ByVal sender As WeekScheduler, ByVal e As EventArgs )
    Public Event PlaylistEndCalculateDuration( ByVal sender As WeekScheduler, ByVal e As EndCalculateDurationEventArgs )
    Public Event PlaylistItemCountChanged( ByVal sender As WeekScheduler, ByVal e As EventArgs )
    Public Event SelectedPageChanged( ByVal sender As WeekScheduler, ByVal e As EventArgs )
    Public Event SongSelectedIndexChanged( ByVal sender As WeekScheduler, ByVal e As EventArgs )
    Public Event SongItemCountChanged( ByVal sender As WeekScheduler, ByVal e As EventArgs )
    Public Event PlaylistListGotFocus( ByVal sender As WeekScheduler, ByVal e As EventArgs )
    Public Event SongNullItemSelected( ByVal sender As WeekScheduler, ByVal e As EventArgs )
    Public Event SongListGotFocus( ByVal sender As WeekScheduler, ByVal e As EventArgs )
    Public Event PlaylistDragLeave( ByVal sender As WeekScheduler, ByVal e As EventArgs )
    Public Event PlaylistItemActivate( ByVal sender As WeekScheduler, ByVal e As EventArgs )
    Public Event SongBeginTimeChanged( ByVal sender As WeekScheduler, ByVal e As EventArgs )
    Public Event PlaylistNullItemSelected( ByVal sender As WeekScheduler, ByVal e As EventArgs )
    Public Event SongItemActivate( ByVal sender As WeekScheduler, ByVal e As EventArgs )
#End Region

#Region "Properties"

    Public ReadOnly Property SchedulerPages() As SchedulerPageCollection
        Get
            Return m_SchedulerPageCollection
        End Get
    End Property

    ''' <summary>
    ''' Now is read on every access, so the returned page changes at midnight without any refresh.
    ''' </summary>
    Public ReadOnly Property TodayPage() As SchedulerPage
        Get
            Return m_SchedulerPageCollection( Now.DayOfWeek )
        End Get
    End Property

    ''' <summary>
    ''' Maps the current day to the next one, wrapping Sunday to Monday; for example on Saturday it
    ''' returns the Sunday page, slot 6. Every DayOfWeek value has a case, so some page is always
    ''' returned.
    ''' </summary>
    Public ReadOnly Property TomorrowPage() As SchedulerPage
        Get
            Select Case Now.DayOfWeek
                Case DayOfWeek.Monday
                    Return m_SchedulerPageCollection( DayOfWeek.Tuesday )
                Case DayOfWeek.Tuesday
                    Return m_SchedulerPageCollection( DayOfWeek.Wednesday )
                Case DayOfWeek.Wednesday
                    Return m_SchedulerPageCollection( DayOfWeek.Thursday )
                Case DayOfWeek.Thursday
                    Return m_SchedulerPageCollection( DayOfWeek.Friday )
                Case DayOfWeek.Friday
                    Return m_SchedulerPageCollection( DayOfWeek.Saturday )
                Case DayOfWeek.Saturday
                    Return m_SchedulerPageCollection( DayOfWeek.Sunday )
                Case DayOfWeek.Sunday
                    Return m_SchedulerPageCollection( DayOfWeek.Monday )
            End Select
        End Get
    End Property

    'Возможно задать или получить индекс выбраной вкладки
    Public Property SelectedIndex() As Integer
        Get
            Return TabControl1.SelectedIndex
        End Get
        Set(ByVal Value As Integer)
            TabControl1.SelectedIndex = Value
        End Set
    End Property

    ''' <summary>
    ''' Uses the Integer overload with the tab index, so tab position N returns slot N directly;
    ''' with no tab selected, SelectedIndex is -1 and the list lookup throws.
    ''' </summary>
    Public ReadOnly Property SelectedPage() As SchedulerPage
        Get
            Return m_SchedulerPageCollection( TabControl1.SelectedIndex )
        End Get
    End Property

    ''' <summary>
    ''' Relays the tab change as SelectedPageChanged, passing the original arguments.
    ''' </summary>
    Private Sub TabControl1_SelectedIndexChanged( ByVal sender As Object, ByVal e As System.EventArgs ) Handles TabControl1.SelectedIndexChanged
        RaiseEvent SelectedPageChanged( Me, e )
    End Sub
#End Region

#Region "Methods"
    ''' <summary>
    ''' Fills the pages and the jingle list from pathFile, appending to whatever the lists already
    ''' hold; jingleFile is used only when the database has no readable jingle section.
    ''' </summary>
    Public Sub LoadData( ByVal pathFile As String, _
            ByVal jingleFile As String )
        Dim song As SongItem

        ' The path is kept so SaveData writes back to the same file.
        m_fileName = pathFile
        Dim db As New Database
        ' For a file that does not exist, creates its directory if needed and saves a fresh
        ' Database there, then reads the sections of that new in-memory database instead of
        ' loading.
        If Not File.Exists( m_fileName ) Then
            Dim DirName As String = System.IO.Path.GetDirectoryName( m_fileName )
            If Not Directory.Exists( DirName ) Then
                Directory.CreateDirectory( DirName )
            End If
            db.Save( m_fileName )
        Else
            ' Clearing XmlResolver before Load stops the document from resolving external
            ' resources the file refers to, such as a DTD.
            db.XmlResolver = Nothing
            db.Load( pathFile )
        End If
        Dim playlistXml As System.Xml.XmlNode, nodes As System.Xml.XmlNodeList
        Dim items As System.Xml.XmlNodeList
        Dim item As System.Xml.XmlNode
        Dim dw As System.DayOfWeek, _
            jingleIndex As Integer
        Dim jingleXml As System.Xml.XmlNode

        ' A NullReferenceException here, raised when the jingle section or a path attribute is
        ' absent, switches to reading jingleFile as a Windows Media Player playlist; jingles added
        ' before the exception stay in the list.
        Try
            nodes = db.JinglesNode.ChildNodes
            For Each jingleXml In nodes
                m_jingles.Add( New JingleItem( jingleXml.Attributes.GetNamedItem( "path" ).Value ) )
            Next
        Catch ex As NullReferenceException
            LoadOldJingle( jingleFile )
        End Try

        ' MEDIAITEMS
        items = db.MediaitemsNode.ChildNodes
        ' Each media item is parsed in its own Try, so a bad entry is skipped without stopping the
        ' rest. The song is added to its page before its other attributes are read, so an
        ' exception after the Add leaves that song listed with only the values set so far.
        For Each item In items
            Try
                With item.Attributes
                    ' The day attribute holds the numeric DayOfWeek value, and the DayOfWeek
                    ' indexer maps it to a slot: "0" is Sunday and lands in slot 6, "1" is Monday
                    ' and lands in slot 0.
                    dw = CType( .GetNamedItem( "day" ).Value, DayOfWeek )
                    Dim sourcePath As String = .GetNamedItem( "path" ).Value
                    song = CType( Me.SchedulerPages( dw ).Songs.Items.Add( _
                        New SongItem( sourcePath ) ), SongItem )
                    song.Day = dw
                    song.Text = .GetNamedItem( "name" ).Value
                    ' DateTime.Parse of a time-only string, as SaveData writes, yields that time
                    ' on the current date, read in the current culture's format.
                    song.BeginTime = DateTime.Parse( .GetNamedItem( "begintime" ).Value )
                    song.Volume = CType( .GetNamedItem( "volume" ).Value, Integer )
                    ' A jingle index is applied only when it is not greater than the jingle count,
                    ' and a negative value is raised to 0. With three jingles, -1 becomes 0, while
                    ' 5 is ignored and the song keeps its default index.
                    jingleIndex = CType( .GetNamedItem( "jingleindex" ).Value, Integer )
                    If jingleIndex <= m_jingles.Count Then
                        If jingleIndex < 0 Then jingleIndex = 0
                        song.JingleIndex = jingleIndex
                    End If
                    ' The random flags are read in a nested Try so an entry without them still
                    ' loads as a plain song.
                    Try
                        If CType( .GetNamedItem( "random" ).Value, Boolean ) Then
                            song.SetRandom( .GetNamedItem( "randomfolder" ).Value )
                        End If
                    Catch
                    End Try
                End With
            Catch
            End Try

        Next

        ' PLAYLISTS
        nodes = db.PlaylistsNode.ChildNodes
        ' Each playlist entry also has its own Try, so one bad entry does not stop the others.
        For Each playlistXml In nodes
            Dim playlist As PlaylistItem
            Dim wmp As WindowsMediaPlayerClass
            Dim wmpItem As IWMPPlaylist
            Try
                With playlistXml.Attributes
                    dw = CType( .GetNamedItem( "day" ).Value, DayOfWeek )
                    Dim sourcePath As String = .GetNamedItem( "path" ).Value
                    Dim title As String = .GetNamedItem( "name" ).Value
                    'This section will check path
                    If sourcePath = "" Then
                        wmp = New WindowsMediaPlayerClass
                        wmpItem = wmp.playlistCollection.getByName( title ).Item( 0 )
                        playlist = CType( Me.SchedulerPages( dw ).Playlists.Items.Add( New PlaylistItem( wmpItem ) ), PlaylistItem )
                    Else
                        playlist = CType( Me.SchedulerPages( dw ).Playlists.Items.Add( New PlaylistItem( sourcePath ) ), PlaylistItem )
                    End If
                    ' The title attribute, not name, supplies the displayed text, matching how
                    ' SaveData stores Playlist.name and Text separately.
                    playlist.Text = .GetNamedItem( "title" ).Value
                    playlist.BeginTime = DateTime.Parse( .GetNamedItem( "begintime" ).Value )
                    playlist.EndTime = DateTime.Parse( .GetNamedItem( "endtime" ).Value )
                    playlist.FadeoutTime = DateTime.Parse( .GetNamedItem( "fadeouttime" ).Value )
                    ' Volume and the shuffle, loop and autoRewind modes go into the playlist's
                    ' player settings object under the mode names the player accepts.
                    playlist.Settings.volume = CType( .GetNamedItem( "volume" ).Value, Integer )
                    playlist.Settings.setMode( "shuffle", CType( .GetNamedItem( "shuffle" ).Value, Boolean ) )
                    playlist.Settings.setMode( "loop", CType( .GetNamedItem( "loop" ).Value, Boolean ) )
                    playlist.Settings.setMode( "autoRewind", CType( .GetNamedItem( "autoRewind" ).Value, Boolean ) )
                End With
            Catch
            End Try
        Next
        ' Validation starts only after every page is filled, so each validator sees the full set
        ' of entries on its page.
        RaiseEvent ValidatingBeginTimeOnStartup( Me, New EventArgs )
        For Each SchedulePage As SchedulerPage In SchedulerPages
            SchedulePage.Songs.Validator.ValidateBeginTime()
            SchedulePage.Playlists.Validator.ValidateBeginTime()
        Next

    End Sub

    ''' <summary>
    ''' Builds a new Database from the current lists rather than editing the loaded one, so entries
    ''' removed from the lists are absent from the file. The result overwrites the file at the path
    ''' LoadData stored, and that path is Nothing if LoadData never ran.
    ''' </summary>
    Public Sub SaveData()
        Dim page As SchedulerPage
        Dim mediaitem As SongItem
        Dim playlistEntry As PlaylistItem
        Dim pageIndex As Integer
        Dim jingleEntry As JingleItem
        Dim db As New Database
        ' Walks slots 0 through 6 with the Integer indexer; the Do...Loop While form with the
        ' bound 6 visits all seven pages once each.
        pageIndex = 0
        Do
            page = SchedulerPages( pageIndex )
            For Each mediaitem In page.Songs.Items
                Dim mediaXml As System.Xml.XmlNode = db.CreateElement( "MEDIAITEM" )
                With mediaXml.Attributes
                    .Append( db.CreateAttribute( "name" ) )
                    .GetNamedItem( "name" ).Value = mediaitem.Text
                    .Append( db.CreateAttribute( "path" ) )
                    .GetNamedItem( "path" ).Value = mediaitem.Media.sourceURL
                    .Append( db.CreateAttribute( "volume" ) )
                    ' Integer and Boolean values are converted implicitly to the string Value, so
                    ' volume 80 is stored as "80" and booleans as "True" or "False", which the
                    ' CType calls in LoadData turn back.
                    .GetNamedItem( "volume" ).Value = mediaitem.Volume
                    .Append( db.CreateAttribute( "begintime" ) )
                    ' ToLongTimeString keeps only the time of day in the current culture's long
                    ' time format; LoadData parses it back onto the current date.
                    .GetNamedItem( "begintime" ).Value = mediaitem.BeginTime.ToLongTimeString
                    .Append( db.CreateAttribute( "usejingle" ) )
                    ' The jingle choice travels in jingleindex; usejingle is written as a constant
                    ' False.
                    .GetNamedItem( "usejingle" ).Value = False
                    .Append( db.CreateAttribute( "jingleindex" ) )
                    .GetNamedItem( "jingleindex" ).Value = mediaitem.JingleIndex
                    .Append( db.CreateAttribute( "day" ) )
                    ' The day comes from the page, not the item, so each item is stored under the
                    ' page that holds it.
                    .GetNamedItem( "day" ).Value = CInt( page.Day )
                    .Append( db.CreateAttribute( "random" ) )
                    .GetNamedItem( "random" ).Value = mediaitem.IsRandom.ToString
                    .Append( db.CreateAttribute( "randomfolder" ) )
                    .GetNamedItem( "randomfolder" ).Value = mediaitem.RandomFolder
                End With
                db.MediaitemsNode.AppendChild( mediaXml )
            Next

            ' PLAYLISTS
            For Each playlistEntry In page.Playlists.Items
                Dim playlistXml As System.Xml.XmlNode = db.CreateElement( "PLAYLIST" )
                With playlistXml.Attributes
                    .Append( db.CreateAttribute( "name" ) )
                    ' name stores the player's playlist name, which LoadData uses for the library
                    ' lookup when path is empty, while title stores the displayed text.
                    .GetNamedItem( "name" ).Value = playlistEntry.Playlist.name
                    .Append( db.CreateAttribute( "title" ) )
                    .GetNamedItem( "title" ).Value = playlistEntry.Text
                    .Append( db.CreateAttribute( "path" ) )
                    .GetNamedItem( "path" ).Value = playlistEntry.SourceURL
                    .Append( db.CreateAttribute( "volume" ) )
                    .GetNamedItem( "volume" ).Value = playlistEntry.Settings.volume
                    .Append( db.CreateAttribute( "shuffle" ) )
                    .GetNamedItem( "shuffle" ).Value = playlistEntry.Settings.getMode( "shuffle" )
                    .Append( db.CreateAttribute( "autoRewind" ) )
                    .GetNamedItem( "autoRewind" ).Value = playlistEntry.Settings.getMode( "autoRewind" )
                    .Append( db.CreateAttribute( "loop" ) )
                    .GetNamedItem( "loop" ).Value = playlistEntry.Settings.getMode( "loop" )
                    .Append( db.CreateAttribute( "begintime" ) )
                    .GetNamedItem( "begintime" ).Value = playlistEntry.BeginTime.ToLongTimeString
                    .Append( db.CreateAttribute( "endtime" ) )
                    .GetNamedItem( "endtime" ).Value = playlistEntry.EndTime.ToLongTimeString
                    .Append( db.CreateAttribute( "fadeouttime" ) )
                    .GetNamedItem( "fadeouttime" ).Value = playlistEntry.FadeoutTime.ToLongTimeString
                    .Append( db.CreateAttribute( "day" ) )
                    .GetNamedItem( "day" ).Value = CInt( page.Day )
                End With
                db.PlaylistsNode.AppendChild( playlistXml )
            Next
            pageIndex += 1
        Loop While pageIndex <= 6

        ' JINGLES
        For Each jingleEntry In m_jingles
            Dim jingleXml As System.Xml.XmlNode = db.CreateElement( "JINGLEITEM" )
            With jingleXml
                .Attributes.Append( db.CreateAttribute( "path" ) )
                .Attributes.GetNamedItem( "path" ).Value = jingleEntry.Path
            End With
            db.JinglesNode.AppendChild( jingleXml )
        Next
        db.Save( m_fileName )
    End Sub

    Public ReadOnly Property FileName() As String
        Get
            Return m_fileName
        End Get
    End Property

    ''' <summary>
    ''' The song or playlist list that last gained focus on any page, starting as today's song list.
    ''' </summary>
    Public ReadOnly Property ActiveListBox() As ListBox
        Get
            Return m_activeListBox
        End Get
    End Property

    Public ReadOnly Property Jingles() As JingleItemCollection
        Get
            Return m_jingles
        End Get
    End Property

    ''' <summary>
    ''' Opens jingleFile through Windows Media Player as a playlist named after the file without its
    ''' extension, and adds each entry's sourceURL as a jingle in playlist order. It returns False
    ''' on any exception, and LoadData ignores the result.
    ''' </summary>
    Private Function LoadOldJingle( ByVal jingleFile As String ) As Boolean
        Dim i As Integer
        Dim list As IWMPPlaylist
        Dim player As New WindowsMediaPlayerClass
        Try
            list = player.newPlaylist( System.IO.Path.GetFileNameWithoutExtension( jingleFile ), jingleFile )

            For i = 0 To list.count - 1
                m_jingles.Add( New JingleItem( list.Item( i ).sourceURL ) )
            Next
            Return True
        Catch
            Return False
        End Try
    End Function
#End Region

#Region "Page Events"
    ''' <summary>
    ''' This and the handlers below attach to all seven pages through Handles lists and re-raise
    ''' with Me as sender, so the originating page is not passed on to subscribers.
    ''' </summary>
    Private Sub SchedulerPageSongItemDrag( ByVal sender As SchedulerPage, ByVal e As ItemDragEventArgs ) Handles SchedulerPage1.SongItemDrag, SchedulerPage2.SongItemDrag, SchedulerPage3.SongItemDrag, SchedulerPage4.SongItemDrag, SchedulerPage5.SongItemDrag, SchedulerPage6.SongItemDrag, SchedulerPage7.SongItemDrag
        RaiseEvent SongItemDrag( Me, e )
    End Sub

    Private Sub SchedulerPageSongDragEnter( ByVal sender As SchedulerPage, ByVal e As DragEventArgs ) Handles SchedulerPage1.SongDragEnter, SchedulerPage2.SongDragEnter, SchedulerPage3.SongDragEnter, SchedulerPage4.SongDragEnter, SchedulerPage5.SongDragEnter, SchedulerPage6.SongDragEnter, SchedulerPage7.SongDragEnter
        RaiseEvent SongDragEnter( Me, e )
    End Sub

    Private Sub SchedulerPageSongDragDrop( ByVal sender As SchedulerPage, ByVal e As DragEventArgs ) Handles SchedulerPage1.SongDragDrop, SchedulerPage2.SongDragDrop, SchedulerPage3.SongDragDrop, SchedulerPage4.SongDragDrop, SchedulerPage5.SongDragDrop, SchedulerPage6.SongDragDrop, SchedulerPage7.SongDragDrop
        RaiseEvent SongDragDrop( Me, e )
    End Sub

    Private Sub SchedulerPagePlaylistItemDrag( ByVal sender As SchedulerPage, ByVal e As ItemDragEventArgs ) Handles SchedulerPage1.PlaylistItemDrag, SchedulerPage2.PlaylistItemDrag, SchedulerPage3.PlaylistItemDrag, SchedulerPage4.PlaylistItemDrag, SchedulerPage5.PlaylistItemDrag, SchedulerPage6.PlaylistItemDrag, SchedulerPage7.PlaylistItemDrag
        RaiseEvent PlaylistItemDrag( Me, e )
    End Sub

    Private Sub SchedulerPagePlaylistDragEnter( ByVal sender As SchedulerPage, ByVal e As DragEventArgs ) Handles SchedulerPage1.PlaylistDragEnter, SchedulerPage2.PlaylistDragEnter, SchedulerPage3.PlaylistDragEnter, SchedulerPage4.PlaylistDragEnter, SchedulerPage5.PlaylistDragEnter, SchedulerPage6.PlaylistDragEnter, SchedulerPage7.PlaylistDragEnter
        RaiseEvent PlaylistDragEnter( Me, e )
    End Sub

    Private Sub SchedulerPagePlaylistDragDrop( ByVal sender As SchedulerPage, ByVal e As DragEventArgs ) Handles SchedulerPage1.PlaylistDragDrop, SchedulerPage2.PlaylistDragDrop, SchedulerPage3.PlaylistDragDrop, SchedulerPage4.PlaylistDragDrop, SchedulerPage5.PlaylistDragDrop, SchedulerPage6.PlaylistDragDrop, SchedulerPage7.PlaylistDragDrop
        RaiseEvent PlaylistDragDrop( Me, e )
    End Sub

    Private Sub SchedulerPage1_PlaylistColumnClick( ByVal sender As SchedulerPage, ByVal e As System.Windows.Forms.ColumnClickEventArgs ) Handles SchedulerPage1.PlaylistColumnClick, SchedulerPage2.PlaylistColumnClick, SchedulerPage3.PlaylistColumnClick, SchedulerPage4.PlaylistColumnClick, SchedulerPage5.PlaylistColumnClick, SchedulerPage6.PlaylistColumnClick, SchedulerPage7.PlaylistColumnClick
        RaiseEvent PlaylistColumnClick( Me, e )
    End Sub

    Private Sub SchedulerPage1_SongColumnClick( ByVal sender As SchedulerPage, ByVal e As System.Windows.Forms.ColumnClickEventArgs ) Handles SchedulerPage1.SongColumnClick, SchedulerPage2.SongColumnClick, SchedulerPage3.SongColumnClick, SchedulerPage4.SongColumnClick, SchedulerPage5.SongColumnClick, SchedulerPage6.SongColumnClick, SchedulerPage7.SongColumnClick
        RaiseEvent SongColumnClick( Me, e )
    End Sub

    Private Sub SchedulerPageClick( ByVal sender As SchedulerPage, ByVal e As SchedulerPageEventArgs ) Handles SchedulerPage1.Click, SchedulerPage2.Click, SchedulerPage3.Click, SchedulerPage4.Click, SchedulerPage5.Click, SchedulerPage6.Click, SchedulerPage7.Click
        ' Wraps the page's clicked control in WeekSchedulerEventArgs so subscribers receive it
        ' under the scheduler's own argument type.
        RaiseEvent Click( Me, New WeekSchedulerEventArgs( e.Control ) )
    End Sub

    ''' <summary>
    ''' ActiveListBox is updated before the event is raised, so handlers already see the newly
    ''' focused song list.
    ''' </summary>
    Protected Sub OnSongListGotFocus( ByVal sender As SchedulerPage, ByVal e As EventArgs ) Handles SchedulerPage1.SongListGotFocus, SchedulerPage2.SongListGotFocus, SchedulerPage3.SongListGotFocus, SchedulerPage4.SongListGotFocus, SchedulerPage5.SongListGotFocus, SchedulerPage6.SongListGotFocus, SchedulerPage7.SongListGotFocus
        m_activeListBox = sender.Songs
        RaiseEvent SongListGotFocus( Me, e )
    End Sub

    ''' <summary>
    ''' As with songs, the focused playlist list is stored before the event is raised.
    ''' </summary>
    Protected Sub OnPlaylistListGotFocus( ByVal sender As SchedulerPage, ByVal e As EventArgs ) Handles SchedulerPage1.PlaylistListGotFocus, SchedulerPage2.PlaylistListGotFocus, SchedulerPage3.PlaylistListGotFocus, SchedulerPage4.PlaylistListGotFocus, SchedulerPage5.PlaylistListGotFocus, SchedulerPage6.PlaylistListGotFocus, SchedulerPage7.PlaylistListGotFocus
        m_activeListBox = sender.Playlists
        RaiseEvent PlaylistListGotFocus( Me, e )
    End Sub

    Protected Sub OnSongItemActivate( ByVal sender As SchedulerPage, ByVal e As EventArgs ) Handles SchedulerPage1.SongItemActivate, SchedulerPage2.SongItemActivate, SchedulerPage3.SongItemActivate, SchedulerPage4.SongItemActivate, SchedulerPage5.SongItemActivate, SchedulerPage6.SongItemActivate, SchedulerPage7.SongItemActivate
        RaiseEvent SongItemActivate( Me, e )
    End Sub

    Protected Sub OnPlaylistItemActivate( ByVal sender As SchedulerPage, ByVal e As EventArgs ) Handles SchedulerPage1.PlaylistItemActivate, SchedulerPage2.PlaylistItemActivate, SchedulerPage3.PlaylistItemActivate, SchedulerPage4.PlaylistItemActivate, SchedulerPage5.PlaylistItemActivate, SchedulerPage6.PlaylistItemActivate, SchedulerPage7.PlaylistItemActivate
        RaiseEvent PlaylistItemActivate( Me, e )
    End Sub

    Private Sub OnSongSelectedIndexChanged( ByVal sender As SchedulerPage, ByVal e As EventArgs ) Handles SchedulerPage1.SongSelectedIndexChanged, SchedulerPage2.SongSelectedIndexChanged, SchedulerPage3.SongSelectedIndexChanged, SchedulerPage4.SongSelectedIndexChanged, SchedulerPage5.SongSelectedIndexChanged, SchedulerPage6.SongSelectedIndexChanged, SchedulerPage7.SongSelectedIndexChanged
        RaiseEvent SongSelectedIndexChanged( Me, e )
    End Sub

    Protected Sub OnPlaylistSelectedIndexChanged( ByVal sender As SchedulerPage, ByVal e As EventArgs ) Handles SchedulerPage1.PlaylistSelectedIndexChanged, SchedulerPage2.PlaylistSelectedIndexChanged, SchedulerPage3.PlaylistSelectedIndexChanged, SchedulerPage4.PlaylistSelectedIndexChanged, SchedulerPage5.PlaylistSelectedIndexChanged, SchedulerPage6.PlaylistSelectedIndexChanged, SchedulerPage7.PlaylistSelectedIndexChanged
        RaiseEvent PlaylistSelectedIndexChanged( Me, e )
    End Sub

    Private Sub SchedulerPageSongTitleChanged( ByVal sender As SchedulerPage, ByVal e As LabelEditEventArgs ) Handles SchedulerPage1.SongTitleChanged, SchedulerPage2.SongTitleChanged, SchedulerPage3.SongTitleChanged, SchedulerPage4.SongTitleChanged, SchedulerPage5.SongTitleChanged, SchedulerPage6.SongTitleChanged, SchedulerPage7.SongTitleChanged
        RaiseEvent SongTitleChanged( Me, e )
    End Sub

    Private Sub SchedulerPagePlaylistTitleChanged( ByVal sender As SchedulerPage, ByVal e As LabelEditEventArgs ) Handles SchedulerPage1.PlaylistTitleChanged, SchedulerPage2.PlaylistTitleChanged, SchedulerPage3.PlaylistTitleChanged, SchedulerPage4.PlaylistTitleChanged, SchedulerPage5.PlaylistTitleChanged, SchedulerPage6.PlaylistTitleChanged, SchedulerPage7.PlaylistTitleChanged
        ' Forwards to the event declared as PlaylistTitleChaged, so subscribers must attach to
        ' that name.
        RaiseEvent PlaylistTitleChaged( Me, e )
    End Sub

    Private Sub SchedulerPageEndCalculateDuration( ByVal sender As SchedulerPage, ByVal e As EndCalculateDurationEventArgs ) Handles SchedulerPage1.PlaylistEndCalculateDuration, SchedulerPage2.PlaylistEndCalculateDuration, SchedulerPage3.PlaylistEndCalculateDuration, SchedulerPage4.PlaylistEndCalculateDuration, SchedulerPage5.PlaylistEndCalculateDuration, SchedulerPage6.PlaylistEndCalculateDuration, SchedulerPage7.PlaylistEndCalculateDuration
        RaiseEvent PlaylistEndCalculateDuration( Me, e )
    End Sub

    ''' <summary>
    ''' Handles each page's JingleIndexChanged and re-raises it as the scheduler's
    ''' JingleIndexChanged.
    ''' </summary>
    Private Sub SchedulerPage1_UseJingleChanged( ByVal sender As SchedulerPage, ByVal e As EventArgs ) Handles SchedulerPage1.JingleIndexChanged, SchedulerPage2.JingleIndexChanged, SchedulerPage3.JingleIndexChanged, SchedulerPage4.JingleIndexChanged, SchedulerPage5.JingleIndexChanged, SchedulerPage6.JingleIndexChanged, SchedulerPage7.JingleIndexChanged
        RaiseEvent JingleIndexChanged( Me, e )
    End Sub

#End Region

#Region " SchedulerPageCollection "
    ''' <summary>
    ''' Holds the seven day pages in the order given to its constructor, reachable either by slot
    ''' number or by day.
    ''' </summary>
    Public Class SchedulerPageCollection
        Inherits System.Collections.CollectionBase

        Public Sub New(ByVal arrSPages() As SchedulerPage)
            Dim SchedPage As SchedulerPage
            For Each SchedPage In arrSPages
                List.Add( SchedPage )
            Next
        End Sub

        ''' <summary>
        ''' Reads the slot directly; SaveData and SelectedPage reach pages this way.
        ''' </summary>
        Default Public ReadOnly Property Item( ByVal index As Integer ) As SchedulerPage
            Get
                Return CType( List( index ), SchedulerPage )
            End Get
        End Property

        ''' <summary>
        ''' Translates a day into a Monday-first slot, unlike DayOfWeek's own numbering, which
        ''' starts with Sunday as 0; for example Wednesday (3) returns slot 2. A value outside the
        ''' seven days matches no case and returns Nothing.
        ''' </summary>
        Default Public ReadOnly Property Item( ByVal day As DayOfWeek ) As SchedulerPage
            Get
                Select Case day
                    Case DayOfWeek.Monday
                        Return CType( List( 0 ), SchedulerPage )
                    Case DayOfWeek.Tuesday
                        Return CType( List( 1 ), SchedulerPage )
                    Case DayOfWeek.Wednesday
                        Return CType( List( 2 ), SchedulerPage )
                    Case DayOfWeek.Thursday
                        Return CType( List( 3 ), SchedulerPage )
                    Case DayOfWeek.Friday
                        Return CType( List( 4 ), SchedulerPage )
                    Case DayOfWeek.Saturday
                        Return CType( List( 5 ), SchedulerPage )
                    Case DayOfWeek.Sunday
                        Return CType( List( 6 ), SchedulerPage )
                End Select
            End Get
        End Property
    End Class

    ''' <summary>
    ''' The seven day pages in Monday-first slot order, built once in the constructor.
    ''' </summary>
    Private m_SchedulerPageCollection As SchedulerPageCollection
#End Region

#Region " JingleItemCollection "
    ''' <summary>
    ''' Ordered list of jingles shared by all days; songs store a position in this list as their
    ''' JingleIndex.
    ''' </summary>
    Public Class JingleItemCollection
        Inherits System.Collections.CollectionBase

        Public Sub New( ByVal owner As WeekScheduler )
            m_parent = owner
        End Sub

        ''' <summary>
        ''' Records each item's position through SetIndex at the moment it is added; for example the
        ''' fourth jingle added gets index 3.
        ''' </summary>
        Public Function Add( ByVal item As JingleItem ) As JingleItem
            Dim idx As Integer = MyBase.List.Add( item )
            Dim newItem As JingleItem = CType( MyBase.List.Item( idx ), JingleItem )
            newItem.SetIndex( idx )
            Return newItem
        End Function

        Public Sub Remove( ByVal index As Integer )
            Me.List.RemoveAt( index )
        End Sub

        ''' <summary>
        ''' The insert position applies to the list after the removal, so moving the first of A, B,
        ''' C to index 2 gives B, C, A. A newIndex beyond the shortened list throws.
        ''' </summary>
        Public Sub MoveItem( ByVal oldIndex As Integer, ByVal newIndex As Integer )
            Dim buf As System.Object
            buf = MyBase.List.Item( oldIndex )
            MyBase.List.RemoveAt( oldIndex )
            MyBase.List.Insert( newIndex, buf )
        End Sub

        Public ReadOnly Property Parent() As WeekScheduler
            Get
                Return m_parent
            End Get
        End Property

        ''' <summary>
        ''' A negative index returns the first jingle; on an empty collection the underlying list
        ''' still throws.
        ''' </summary>
        Default Public ReadOnly Property Item( ByVal index As Integer ) As JingleItem
            Get
                If index < 0 Then index = 0
                Return CType( MyBase.List.Item( index ), JingleItem )
            End Get
        End Property

        Private m_parent As WeekScheduler

    End Class
    ''' <summary>
    ''' The jingle list shared by all pages, created empty in the constructor and filled by
    ''' LoadData.
    ''' </summary>
    Private m_jingles As JingleItemCollection
#End Region

    ''' <summary>
    ''' Database path set by LoadData and reused by SaveData and FileName.
    ''' </summary>
    Private m_fileName As String
    ''' <summary>
    ''' Backing field for ActiveListBox; only the constructor and the two focus handlers change it.
    ''' </summary>
    Private m_activeListBox As ListBox

#Region " Context menu "

    ''' <summary>
    ''' Browsable(False) keeps this member out of the designer's property grid; its accessors store
    ''' nothing, so context menus are set per list through the two properties below.
    ''' </summary>
    <Browsable( False )> _
    Private Property ContextMenu() As ContextMenu
        Get
        End Get
        Set( ByVal value As ContextMenu )
        End Set
    End Property

    ''' <summary>
    ''' The getter reads only the first page's song list, while the setter gives the same menu to
    ''' all seven, so the value read matches every page as long as menus are set only here.
    ''' </summary>
    <Description( "Контекстное меню для списка роликов." ), Category( "Behavior" ), RefreshProperties( RefreshProperties.All )> _
    Public Property SongListContextMenu() As ContextMenu
        Get
            Return SchedulerPage1.Songs.ContextMenu
        End Get
        Set( ByVal value As ContextMenu )
            SchedulerPage1.Songs.ContextMenu = value
            SchedulerPage2.Songs.ContextMenu = value
            SchedulerPage3.Songs.ContextMenu = value
            SchedulerPage4.Songs.ContextMenu = value
            SchedulerPage5.Songs.ContextMenu = value
            SchedulerPage6.Songs.ContextMenu = value
            SchedulerPage7.Songs.ContextMenu = value
        End Set
    End Property

    ''' <summary>
    ''' The getter reads only the first page's playlist list; the setter assigns the menu to all
    ''' seven pages' playlist lists.
    ''' </summary>
    <RefreshProperties( RefreshProperties.All ), Category( "Behavior" ), Description( "Контекстное меню для списка плейлистов." )> _
    Public Property PlaylistListContextMenu() As ContextMenu
        Get
            Return SchedulerPage1.Playlists.ContextMenu
        End Get
        Set( ByVal value As ContextMenu )
            SchedulerPage1.Playlists.ContextMenu = value
            SchedulerPage2.Playlists.ContextMenu = value
            SchedulerPage3.Playlists.ContextMenu = value
            SchedulerPage4.Playlists.ContextMenu = value
            SchedulerPage5.Playlists.ContextMenu = value
            SchedulerPage6.Playlists.ContextMenu = value
            SchedulerPage7.Playlists.ContextMenu = value
        End Set
    End Property

#End Region

    ''' <summary>
    ''' Null-item selections and item-count changes from any page are relayed with the scheduler as
    ''' sender, like the other page events.
    ''' </summary>
    Private Sub SchedulerPage1_PlaylistNullItemSelected( ByVal sender As SchedulerPage, ByVal e As EventArgs ) Handles SchedulerPage1.PlaylistNullItemSelected, SchedulerPage2.PlaylistNullItemSelected, SchedulerPage3.PlaylistNullItemSelected, SchedulerPage4.PlaylistNullItemSelected, SchedulerPage5.PlaylistNullItemSelected, SchedulerPage6.PlaylistNullItemSelected, SchedulerPage7.PlaylistNullItemSelected
        RaiseEvent PlaylistNullItemSelected( Me, e )
    End Sub

    Private Sub SchedulerPage1_SongNullItemSelected( ByVal sender As SchedulerPage, ByVal e As EventArgs ) Handles SchedulerPage1.SongNullItemSelected, SchedulerPage2.SongNullItemSelected, SchedulerPage3.SongNullItemSelected, SchedulerPage4.SongNullItemSelected, SchedulerPage5.SongNullItemSelected, SchedulerPage6.SongNullItemSelected, SchedulerPage7.SongNullItemSelected
        RaiseEvent SongNullItemSelected( Me, e )
    End Sub

    Private Sub SchedulerPage1_SongItemCountChanged( ByVal sender As SchedulerPage, ByVal e As EventArgs ) Handles SchedulerPage1.SongItemCountChanged, SchedulerPage2.SongItemCountChanged, SchedulerPage3.SongItemCountChanged, SchedulerPage4.SongItemCountChanged, SchedulerPage5.SongItemCountChanged, SchedulerPage6.SongItemCountChanged, SchedulerPage7.SongItemCountChanged
        RaiseEvent SongItemCountChanged( Me, e )
    End Sub

    Private Sub SchedulerPage1_PlaylistItemCountChanged( ByVal sender As SchedulerPage, ByVal e As EventArgs ) Handles SchedulerPage1.PlaylistItemCountChanged, SchedulerPage2.PlaylistItemCountChanged, SchedulerPage3.PlaylistItemCountChanged, SchedulerPage4.PlaylistItemCountChanged, SchedulerPage5.PlaylistItemCountChanged, SchedulerPage6.PlaylistItemCountChanged, SchedulerPage7.PlaylistItemCountChanged
        RaiseEvent PlaylistItemCountChanged( Me, e )
    End Sub
End Class
