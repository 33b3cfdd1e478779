Imports Dalraria.Mixplay.Controls

Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Friend WithEvents fields let any part of this partial class bind handlers with Handles.
    ''' Assigning a new object to such a field moves those handlers from the old object to the new
    ''' one, and assigning Nothing detaches them.
    ''' </summary>
    Friend WithEvents PictureBox21 As System.Windows.Forms.PictureBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents PlayerPanel As System.Windows.Forms.Panel
    Friend WithEvents PictureBox20 As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' AxWindowsMediaPlayer hosts the Windows Media Player ActiveX control inside Windows Forms, so
    ''' it lives on the UI thread's single-threaded apartment. Reading or setting its properties
    ''' before the host has created the underlying control raises InvalidActiveXStateException, so
    ''' code that touches it must run after the form's handles exist.
    ''' </summary>
    Friend WithEvents MediaPlayer2 As AxWMPLib.AxWindowsMediaPlayer
    ''' <summary>
    ''' This is a second, separate player instance. It keeps its own URL, position and
    ''' settings.volume, and settings.volume runs from 0 to 100. Assigning URL starts playback at
    ''' once while settings.autoStart keeps its default of True.
    ''' </summary>
    Friend WithEvents MediaPlayer1 As AxWMPLib.AxWindowsMediaPlayer
    Friend WithEvents PictureBox19 As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' A ColumnHeader shows nothing until it sits in a ListView's Columns collection. Its Width
    ''' also accepts -1, which fits the column to its content, and -2, which fits it to the header
    ''' text.
    ''' </summary>
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents PictureBox18 As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' A classic MenuItem raises Click when chosen and Popup just before its own submenu opens.
    ''' Enabled or Checked states that a Popup handler sets on the entries beneath are therefore
    ''' what the user sees.
    ''' </summary>
    Friend WithEvents mnuRenamePlaylist As System.Windows.Forms.MenuItem
    Friend WithEvents PictureBox17 As System.Windows.Forms.PictureBox
    Friend WithEvents mnuDeletePlaylist As System.Windows.Forms.MenuItem
    Friend WithEvents PlaylistCountLabel As System.Windows.Forms.Label
    Friend WithEvents PlaylistTotalTimeLabel As System.Windows.Forms.Label
    Friend WithEvents PictureBox15 As System.Windows.Forms.PictureBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents mnuEditPlaylist As System.Windows.Forms.MenuItem
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents MenuItem11 As System.Windows.Forms.MenuItem
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents MenuItem12 As System.Windows.Forms.MenuItem
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox14 As System.Windows.Forms.PictureBox
    Friend WithEvents mnuUpdate As System.Windows.Forms.MenuItem
    Friend WithEvents mnuHomeSite As System.Windows.Forms.MenuItem
    Friend WithEvents PictureBox13 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox12 As System.Windows.Forms.PictureBox
    Friend WithEvents mnuChangeItemRandom As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSongChangeItem As System.Windows.Forms.MenuItem
    Friend WithEvents PictureBox11 As System.Windows.Forms.PictureBox
    Friend WithEvents mnuFileChangeItem As System.Windows.Forms.MenuItem
    Friend WithEvents mnuFileChangeItemRandom As System.Windows.Forms.MenuItem
    Friend WithEvents PictureBox10 As System.Windows.Forms.PictureBox
    Friend WithEvents mnuMediaAddFile As System.Windows.Forms.MenuItem
    Friend WithEvents PictureBox9 As System.Windows.Forms.PictureBox
    Friend WithEvents mnuChangeItemFile As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' Visual Basic allows non-Latin identifiers like this one. A Handles clause or any other
    ''' reference must spell it exactly as declared here.
    ''' </summary>
    Friend WithEvents МенюУдалитьПункт As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' Assigning Value outside Minimum to Maximum throws ArgumentOutOfRangeException rather than
    ''' clamping, so a stored level has to be checked against the range first. ValueChanged fires
    ''' for such code assignments as well as for user drags.
    ''' </summary>
    Friend WithEvents FileVolumeTrack As System.Windows.Forms.TrackBar
    Friend WithEvents MenuItem14 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuMediaAddRandom As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' Value must lie between MinDate and MaxDate, or the setter throws
    ''' ArgumentOutOfRangeException. DateTime.MinValue, for example, falls below the lowest date a
    ''' DateTimePicker accepts.
    ''' </summary>
    Friend WithEvents SongBeginTimePicker As System.Windows.Forms.DateTimePicker
    Friend WithEvents МенюПереименоватьПункт As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPlay As System.Windows.Forms.MenuItem
    Friend WithEvents FileDescriptionLabel As System.Windows.Forms.Label
    Friend WithEvents mnuChangeItem As System.Windows.Forms.MenuItem
    Friend WithEvents mnuFileAdd As System.Windows.Forms.MenuItem
    Friend WithEvents mnuFileAddRandom As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSongRefresh As System.Windows.Forms.MenuItem
    Friend WithEvents МенюВоспроизвести As System.Windows.Forms.MenuItem
    Friend WithEvents МенюОстановить As System.Windows.Forms.MenuItem
    Friend WithEvents FileInfoPanel As Dalraria.Mixplay.Controls.InfoPanel
    Friend WithEvents mnuSep20 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPlaylistRefresh As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPlaylistItemAdd As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPlaylistItemChange As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' An ImageList stores every image at its single ImageSize, so larger pictures are scaled when
    ''' added. Controls refer to entries by index or key, and removing an entry shifts the index of
    ''' every image after it.
    ''' </summary>
    Friend WithEvents Icons32 As System.Windows.Forms.ImageList
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents mnuPlaylistChangeFile As System.Windows.Forms.MenuItem
    Friend WithEvents mnuFileChangePlaylist As System.Windows.Forms.MenuItem
    Friend WithEvents mnuFileChangePlaylistFile As System.Windows.Forms.MenuItem
    Friend WithEvents mnuFileRefresh As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents mnuOpenFile As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem5 As System.Windows.Forms.MenuItem
    Friend WithEvents WeekScheduler As Dalraria.Mixplay.Controls.WeekScheduler
    Friend WithEvents SchedulerInfoPanel As Dalraria.Mixplay.Controls.InfoPanel
    ''' <summary>
    ''' A LinkLabel reports clicks on its link text through LinkClicked, with the clicked Link in
    ''' the event arguments. LinkVisited is not set automatically; code has to set it.
    ''' </summary>
    Friend WithEvents MenuLink As System.Windows.Forms.LinkLabel
    Friend WithEvents mnuPlaylistArrange As System.Windows.Forms.MenuItem
    Friend WithEvents mnuExport As System.Windows.Forms.MenuItem
    Friend WithEvents ColumnHeader21 As System.Windows.Forms.ColumnHeader
    Friend WithEvents TimeIndicator1 As Dalraria.Mixplay.Controls.TimeIndicator
    ''' <summary>
    ''' SelectedIndex is -1 when no entry is chosen, and SelectedItem is then Nothing.
    ''' SelectedIndexChanged fires for assignments made in code as well as for user choices.
    ''' </summary>
    Friend WithEvents FileJingleList As System.Windows.Forms.ComboBox
    Friend WithEvents PictureBox16 As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' The tray icon stays visible until Visible is set to False or the component is disposed. It
    ''' can linger in the notification area if the process ends first.
    ''' </summary>
    Friend WithEvents NotifyIcon As System.Windows.Forms.NotifyIcon
    ''' <summary>
    ''' Keeping a separate ImageList lets these images have an ImageSize and ColorDepth of their
    ''' own.
    ''' </summary>
    Friend WithEvents JingleButtonImageList As System.Windows.Forms.ImageList
    Friend WithEvents MenuItem13 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuHideToNotifyArea As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSep22 As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' A PictureBox cannot take keyboard focus, so anything triggered through its Click can be
    ''' reached only with the mouse, unless another control offers the same action.
    ''' </summary>
    Friend WithEvents JingleListenButton As System.Windows.Forms.PictureBox
    Friend WithEvents ColumnHeader6 As System.Windows.Forms.ColumnHeader
    Friend WithEvents mnuTools As System.Windows.Forms.MenuItem
    Friend WithEvents mnuFileOpenPlaylist As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' Value must stay between Minimum and Maximum. With the defaults of 0 and 100, 3 done out of
    ''' 12 maps to Value = 3 * 100 \ 12 = 25, and any figure above 100 throws
    ''' ArgumentOutOfRangeException.
    ''' </summary>
    Friend WithEvents AddFileProgress As System.Windows.Forms.ProgressBar
    Friend WithEvents ProgressNameLabel As System.Windows.Forms.Label
    Friend WithEvents ColumnHeader20 As System.Windows.Forms.ColumnHeader
    Friend WithEvents МенюИзменитьПлейлист As System.Windows.Forms.MenuItem
    Friend WithEvents EditJinglePlaylistLink As System.Windows.Forms.LinkLabel
    Friend WithEvents mnuSep16 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuFileOpenPlaylistFromDisk As System.Windows.Forms.MenuItem
    Friend WithEvents mnuFileOpenPlaylistFromLibrary As System.Windows.Forms.MenuItem
    Friend WithEvents ColumnHeader19 As System.Windows.Forms.ColumnHeader
    Friend WithEvents FileVolumeTrackDots As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents ColumnHeader7 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader8 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader9 As System.Windows.Forms.ColumnHeader
    Friend WithEvents mnuSep17 As System.Windows.Forms.MenuItem
    Friend WithEvents PlaylistVolumeTrackDots As System.Windows.Forms.Panel
    Friend WithEvents mnuSep18 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSep19 As System.Windows.Forms.MenuItem
    Friend WithEvents NoteImage As System.Windows.Forms.PictureBox
    Friend WithEvents ColumnHeader18 As System.Windows.Forms.ColumnHeader
    ''' <summary>
    ''' One ToolTip component serves many controls, each given its text through SetToolTip. Its
    ''' delays, such as InitialDelay and AutoPopDelay, apply to all of them, so ToolTipText below is
    ''' a separate instance with settings of its own.
    ''' </summary>
    Friend WithEvents VolumeToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents UpdateInfoPanel As Dalraria.Mixplay.Controls.InfoPanel
    Friend WithEvents PlaylistInfoPanel As Dalraria.Mixplay.Controls.InfoPanel
    Friend WithEvents TipInfoPanel As Dalraria.Mixplay.Controls.InfoPanel
    Friend WithEvents PlaylistItemCountLabel As System.Windows.Forms.Label
    Friend WithEvents FileItemCountLabel As System.Windows.Forms.Label
    Friend WithEvents mnuImport As System.Windows.Forms.MenuItem
    Friend WithEvents mnuExportScheduler As System.Windows.Forms.MenuItem
    Friend WithEvents mnuArrange As System.Windows.Forms.MenuItem
    Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
    ''' <summary>
    ''' Value always carries a date, even when Format shows only a time, so comparing two pickers'
    ''' Value compares their dates too. TimeOfDay isolates the clock part; for example, 23:30 gives
    ''' a TotalHours of 23.5.
    ''' </summary>
    Friend WithEvents PlaylistEndTimePicker As System.Windows.Forms.DateTimePicker
    ''' <summary>
    ''' CheckedChanged fires when Checked is set in code as well as on a click. With ThreeState
    ''' enabled, Checked is True for both the Checked and the Indeterminate states.
    ''' </summary>
    Friend WithEvents chkRandome As System.Windows.Forms.CheckBox
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents UpdateInfoLabel As System.Windows.Forms.Label
    Friend WithEvents LastUpdateLabel As System.Windows.Forms.Label
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ResultUpdateLabel As System.Windows.Forms.Label
    ''' <summary>
    ''' PerformClick raises Click only while the button is visible and enabled. Disabling the button
    ''' therefore also silences any code path that calls PerformClick on it.
    ''' </summary>
    Friend WithEvents btnUpdate As System.Windows.Forms.Button
    ''' <summary>
    ''' If this picker's value is read as a length of time, it still arrives as a DateTime.
    ''' TimeOfDay converts it to the TimeSpan since midnight, so a display of 00:00:05 yields
    ''' TotalSeconds = 5.
    ''' </summary>
    Friend WithEvents FadeoutTimePicker As System.Windows.Forms.DateTimePicker
    Friend WithEvents UpdateLinkLabel As System.Windows.Forms.LinkLabel
    Friend WithEvents mnuMediaPlay As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' FileName holds a usable path only after ShowDialog returns DialogResult.OK. While
    ''' OverwritePrompt keeps its default of True, the user has already confirmed replacing an
    ''' existing file at that point.
    ''' </summary>
    Friend WithEvents SaveFileDialog As System.Windows.Forms.SaveFileDialog
    Friend WithEvents mnuMediaRename As System.Windows.Forms.MenuItem
    Friend WithEvents mnuMediaDelete As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' A HelpProvider attaches HelpString, HelpKeyword and HelpNavigator values to other controls
    ''' through calls such as SetHelpString. It answers F1 on the focused control using those
    ''' values.
    ''' </summary>
    Friend WithEvents AppHelp As System.Windows.Forms.HelpProvider
    ''' <summary>
    ''' A ContextMenu appears when it is assigned to a control's ContextMenu property or shown
    ''' through Show. SourceControl tells which control opened it, which lets one menu instance
    ''' serve several controls.
    ''' </summary>
    Friend WithEvents SongsMenu As System.Windows.Forms.ContextMenu
    Friend WithEvents PlaylistsMenu As System.Windows.Forms.ContextMenu
    Friend WithEvents mnuPlayPlaylist As System.Windows.Forms.MenuItem
    Friend WithEvents mnuIconExit As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPlaylistCreate As System.Windows.Forms.MenuItem
    Friend WithEvents mnuMediaAdd As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem7 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuAddFromFile As System.Windows.Forms.MenuItem
    Friend WithEvents mnuOpen As System.Windows.Forms.MenuItem
    Friend WithEvents mnuAddFromMediaLibrary As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' When this menu is assigned to a NotifyIcon's ContextMenu property, it opens on a right-click
    ''' of the tray icon, even while the form is hidden.
    ''' </summary>
    Friend WithEvents NotifyIconMenu As System.Windows.Forms.ContextMenu
    Friend WithEvents Clock As Dalraria.Mixplay.Controls.Clock
    Friend WithEvents mnuSongStop As System.Windows.Forms.MenuItem
    Friend WithEvents mnuCreatePlaylist As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSongSep1 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPlaylistStop As System.Windows.Forms.MenuItem
    Friend WithEvents mnuTips As System.Windows.Forms.MenuItem
    Friend WithEvents PictureBox6 As System.Windows.Forms.PictureBox
    Friend WithEvents mnuHelp As System.Windows.Forms.MenuItem
    Friend WithEvents mnuOnOffSchedule As System.Windows.Forms.MenuItem
    Friend WithEvents mnuAbout As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem9 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSep21 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem4 As System.Windows.Forms.MenuItem
    Friend WithEvents ColumnHeader10 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader11 As System.Windows.Forms.ColumnHeader
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem19 As System.Windows.Forms.MenuItem
    Friend WithEvents linkChangePlaylist As System.Windows.Forms.LinkLabel
    Friend WithEvents mnuFile As System.Windows.Forms.MenuItem
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents mnuEdit As System.Windows.Forms.MenuItem
    Friend WithEvents mnuCut As System.Windows.Forms.MenuItem
    Friend WithEvents mnuExit As System.Windows.Forms.MenuItem
    Friend WithEvents mnuCopy As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' A MenuItem object has one parent menu at a time, so showing the same entry in a second menu
    ''' takes a copy made with CloneMenu.
    ''' </summary>
    Friend WithEvents ApplicationMenu As System.Windows.Forms.ContextMenu
    Friend WithEvents mnuPast As System.Windows.Forms.MenuItem
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents BackTip As System.Windows.Forms.PictureBox
    Friend WithEvents mnuSongArrange As System.Windows.Forms.MenuItem
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents ForwardTip As System.Windows.Forms.PictureBox
    Friend WithEvents ColumnHeader12 As System.Windows.Forms.ColumnHeader
    ''' <summary>
    ''' A ReadOnly TextBox still lets the user select and copy its text, whereas setting Enabled to
    ''' False also greys the text out and blocks selection.
    ''' </summary>
    Friend WithEvents TipOfDayText As System.Windows.Forms.TextBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents ButtonImageList As System.Windows.Forms.ImageList
    ''' <summary>
    ''' ValueChanged fires when code assigns Value, not only on user edits, so a handler that writes
    ''' back to data also runs while values are loaded. When ShowCheckBox is True, Checked reports
    ''' the tick state, while Value holds a date either way.
    ''' </summary>
    Friend WithEvents PlaylistBeginTimePicker As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents mnuPlaylistClone As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem21 As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' SmallChange applies to the arrow keys, and LargeChange to PageUp, PageDown and clicks on the
    ''' track. TickFrequency only changes the drawn marks, not which values can be chosen.
    ''' </summary>
    Friend WithEvents PlaylistVolumeTrack As System.Windows.Forms.TrackBar
    Friend WithEvents ColumnHeader13 As System.Windows.Forms.ColumnHeader
    Friend WithEvents mnuSelall As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem23 As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' This is also a System.Timers.Timer, so Elapsed can fire on a worker thread while the UI
    ''' thread is changing the players. It can even fire once more after Stop, so handlers must
    ''' tolerate a late tick.
    ''' </summary>
    Friend WithEvents FadeoutTimer As System.Timers.Timer
    Friend WithEvents SchedulerInfoPanelLabel As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    ''' <summary>
    ''' This is a second ToolTip, separate from VolumeToolTip, with its own delays and Active flag.
    ''' Setting Active to False hides the tips of this instance only.
    ''' </summary>
    Friend WithEvents ToolTipText As System.Windows.Forms.ToolTip
    Friend WithEvents mnuSongCut As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSongCopy As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' LinkArea can limit the clickable link to part of Text. Clicks outside that area raise Click
    ''' but not LinkClicked.
    ''' </summary>
    Friend WithEvents SchedulerSwitch As System.Windows.Forms.LinkLabel
    Friend WithEvents mnuSep13 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSep14 As System.Windows.Forms.MenuItem
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents ColumnHeader17 As System.Windows.Forms.ColumnHeader
    Friend WithEvents mnuPlaylistCut As System.Windows.Forms.MenuItem
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents ColumnHeader16 As System.Windows.Forms.ColumnHeader
    Friend WithEvents mnuPlaylistCopy As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPlaylistPaste As System.Windows.Forms.MenuItem
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents ColumnHeader15 As System.Windows.Forms.ColumnHeader
    Friend WithEvents mnuSongPaste As System.Windows.Forms.MenuItem
    Friend WithEvents mnuClone As System.Windows.Forms.MenuItem
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents ColumnHeader14 As System.Windows.Forms.ColumnHeader
    Friend WithEvents mnuSongClone As System.Windows.Forms.MenuItem
    Friend WithEvents Label5 As System.Windows.Forms.Label
    ''' <summary>
    ''' Dim at class level declares Private fields. These four hold no reference until they are
    ''' assigned, so code reading them has to allow for Nothing.
    ''' </summary>
    Dim m_WaitingSong As SongItem
    Dim m_PlayingSong As SongItem
    Dim m_WaitingPlaylist As PlaylistItem
    Dim m_PlayingPlaylist As PlaylistItem
    ''' <summary>
    ''' An Integer field starts at 0 until it is assigned.
    ''' </summary>
    Dim currentTip As Integer
    ''' <summary>
    ''' MainForm.ParameterClass names a type nested inside this form class. Like the other Dim
    ''' fields, this one is Private and holds its type's default until assigned.
    ''' </summary>
    Dim m_Parameters As MainForm.ParameterClass
    ''' <summary>
    ''' A String field starts as Nothing, not as an empty string, until it is assigned.
    ''' </summary>
    Dim m_JingleFileName As String
    ''' <summary>
    ''' Also Private through Dim. It holds its type's default value until code assigns it, so
    ''' readers must allow for that state.
    ''' </summary>
    Dim m_tempSelectedItem As SongItem
    ''' <summary>
    ''' An Integer field starts at 0 until it is assigned.
    ''' </summary>
    Dim m_FadeTime As Integer
    ''' <summary>
    ''' A non-generic Hashtable stores keys and values as Object, so every read needs a cast.
    ''' Reading a key that is not present returns Nothing instead of throwing. The field itself
    ''' stays Nothing until a table is created.
    ''' </summary>
    Dim m_InfoPanels As Hashtable
    ''' <summary>
    ''' Components added to this container are disposed together with it.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

End Class
