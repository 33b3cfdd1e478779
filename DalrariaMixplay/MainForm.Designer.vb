Imports System.Runtime.InteropServices
Imports System.Security.Permissions
Imports System.Threading
Imports System.ComponentModel
Imports System.Configuration
Imports System.Resources
Partial Public Class MainForm
    Inherits System.Windows.Forms.Form
#Region " Код, автоматически генерируемый конструктором форм Windows "

    'Примечание: следующая процедура является обязательной для конструктора форм Windows Forms
    'Для ее изменения используйте конструктор форм Windows Form.  
    'Не изменяйте ее в редакторе исходного кода.

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(MainForm))
        Dim appReader As System.Configuration.AppSettingsReader = New System.Configuration.AppSettingsReader

        Me.PlaylistsMenu = New System.Windows.Forms.ContextMenu
        Me.mnuPlayPlaylist = New System.Windows.Forms.MenuItem
        Me.mnuPlaylistStop = New System.Windows.Forms.MenuItem
        Me.mnuSep16 = New System.Windows.Forms.MenuItem
        Me.mnuPlaylistCreate = New System.Windows.Forms.MenuItem
        Me.mnuPlaylistItemAdd = New System.Windows.Forms.MenuItem
        Me.mnuAddFromFile = New System.Windows.Forms.MenuItem
        Me.mnuAddFromMediaLibrary = New System.Windows.Forms.MenuItem
        Me.mnuPlaylistItemChange = New System.Windows.Forms.MenuItem
        Me.mnuPlaylistChangeFile = New System.Windows.Forms.MenuItem
        Me.mnuEditPlaylist = New System.Windows.Forms.MenuItem
        Me.mnuDeletePlaylist = New System.Windows.Forms.MenuItem
        Me.mnuSep14 = New System.Windows.Forms.MenuItem
        Me.mnuPlaylistRefresh = New System.Windows.Forms.MenuItem
        Me.mnuSep17 = New System.Windows.Forms.MenuItem
        Me.mnuPlaylistArrange = New System.Windows.Forms.MenuItem
        Me.mnuRenamePlaylist = New System.Windows.Forms.MenuItem
        Me.mnuSep22 = New System.Windows.Forms.MenuItem
        Me.mnuPlaylistCut = New System.Windows.Forms.MenuItem
        Me.mnuPlaylistCopy = New System.Windows.Forms.MenuItem
        Me.mnuPlaylistPaste = New System.Windows.Forms.MenuItem
        Me.mnuSep18 = New System.Windows.Forms.MenuItem
        Me.mnuPlaylistClone = New System.Windows.Forms.MenuItem
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader6 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader7 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader4 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader8 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader9 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader5 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader10 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader11 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader18 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader12 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader13 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader19 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader14 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader15 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader20 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader16 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader17 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader21 = New System.Windows.Forms.ColumnHeader
        Me.PictureBox17 = New System.Windows.Forms.PictureBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.PictureBox9 = New System.Windows.Forms.PictureBox
        Me.PictureBox18 = New System.Windows.Forms.PictureBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.PictureBox10 = New System.Windows.Forms.PictureBox
        Me.PictureBox19 = New System.Windows.Forms.PictureBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.PictureBox11 = New System.Windows.Forms.PictureBox
        Me.PictureBox20 = New System.Windows.Forms.PictureBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.PictureBox12 = New System.Windows.Forms.PictureBox
        Me.PictureBox21 = New System.Windows.Forms.PictureBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.PictureBox13 = New System.Windows.Forms.PictureBox
        Me.PictureBox15 = New System.Windows.Forms.PictureBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.PictureBox14 = New System.Windows.Forms.PictureBox
        Me.Icons32 = New System.Windows.Forms.ImageList(Me.components)
        Me.SchedulerSwitch = New System.Windows.Forms.LinkLabel
        Me.ButtonImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.ToolTipText = New System.Windows.Forms.ToolTip(Me.components)
        Me.PlaylistBeginTimePicker = New System.Windows.Forms.DateTimePicker
        Me.FadeoutTimePicker = New System.Windows.Forms.DateTimePicker
        Me.BackTip = New System.Windows.Forms.PictureBox
        Me.ForwardTip = New System.Windows.Forms.PictureBox
        Me.SongBeginTimePicker = New System.Windows.Forms.DateTimePicker
        Me.EditJinglePlaylistLink = New System.Windows.Forms.LinkLabel
        Me.PlaylistEndTimePicker = New System.Windows.Forms.DateTimePicker
        Me.MenuLink = New System.Windows.Forms.LinkLabel
        Me.JingleListenButton = New System.Windows.Forms.PictureBox
        Me.PlaylistVolumeTrack = New System.Windows.Forms.TrackBar
        Me.FileVolumeTrack = New System.Windows.Forms.TrackBar
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.PictureBox3 = New System.Windows.Forms.PictureBox
        Me.PictureBox16 = New System.Windows.Forms.PictureBox
        Me.TimeIndicator1 = New Dalraria.Mixplay.Controls.TimeIndicator
        Me.Clock = New Dalraria.Mixplay.Controls.Clock
        Me.PictureBox6 = New System.Windows.Forms.PictureBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.PlaylistCountLabel = New System.Windows.Forms.Label
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.FileInfoPanel = New Dalraria.Mixplay.Controls.InfoPanel
        Me.Label1 = New System.Windows.Forms.Label
        Me.FileVolumeTrackDots = New System.Windows.Forms.Panel
        Me.FileJingleList = New System.Windows.Forms.ComboBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.FileDescriptionLabel = New System.Windows.Forms.Label
        Me.SchedulerInfoPanel = New Dalraria.Mixplay.Controls.InfoPanel
        Me.ProgressNameLabel = New System.Windows.Forms.Label
        Me.AddFileProgress = New System.Windows.Forms.ProgressBar
        Me.SchedulerInfoPanelLabel = New System.Windows.Forms.Label
        Me.FileItemCountLabel = New System.Windows.Forms.Label
        Me.PlaylistItemCountLabel = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.UpdateInfoPanel = New Dalraria.Mixplay.Controls.InfoPanel
        Me.btnUpdate = New System.Windows.Forms.Button
        Me.UpdateInfoLabel = New System.Windows.Forms.Label
        Me.UpdateLinkLabel = New System.Windows.Forms.LinkLabel
        Me.LastUpdateLabel = New System.Windows.Forms.Label
        Me.ResultUpdateLabel = New System.Windows.Forms.Label
        Me.PlaylistInfoPanel = New Dalraria.Mixplay.Controls.InfoPanel
        Me.linkChangePlaylist = New System.Windows.Forms.LinkLabel
        Me.chkRandome = New System.Windows.Forms.CheckBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.PlaylistVolumeTrackDots = New System.Windows.Forms.Panel
        Me.PlaylistTotalTimeLabel = New System.Windows.Forms.Label
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.TipInfoPanel = New Dalraria.Mixplay.Controls.InfoPanel
        Me.TipOfDayText = New System.Windows.Forms.TextBox
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.NoteImage = New System.Windows.Forms.PictureBox
        Me.JingleButtonImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.FadeoutTimer = New System.Timers.Timer
        Me.ApplicationMenu = New System.Windows.Forms.ContextMenu
        Me.mnuFile = New System.Windows.Forms.MenuItem
        Me.mnuOpenFile = New System.Windows.Forms.MenuItem
        Me.mnuFileAdd = New System.Windows.Forms.MenuItem
        Me.mnuFileAddRandom = New System.Windows.Forms.MenuItem
        Me.mnuCreatePlaylist = New System.Windows.Forms.MenuItem
        Me.mnuFileOpenPlaylist = New System.Windows.Forms.MenuItem
        Me.mnuFileOpenPlaylistFromDisk = New System.Windows.Forms.MenuItem
        Me.mnuFileOpenPlaylistFromLibrary = New System.Windows.Forms.MenuItem
        Me.МенюУдалитьПункт = New System.Windows.Forms.MenuItem
        Me.MenuItem3 = New System.Windows.Forms.MenuItem
        Me.mnuFileRefresh = New System.Windows.Forms.MenuItem
        Me.MenuItem13 = New System.Windows.Forms.MenuItem
        Me.mnuChangeItem = New System.Windows.Forms.MenuItem
        Me.mnuFileChangeItem = New System.Windows.Forms.MenuItem
        Me.mnuFileChangeItemRandom = New System.Windows.Forms.MenuItem
        Me.mnuFileChangePlaylist = New System.Windows.Forms.MenuItem
        Me.mnuFileChangePlaylistFile = New System.Windows.Forms.MenuItem
        Me.МенюИзменитьПлейлист = New System.Windows.Forms.MenuItem
        Me.MenuItem11 = New System.Windows.Forms.MenuItem
        Me.mnuArrange = New System.Windows.Forms.MenuItem
        Me.МенюПереименоватьПункт = New System.Windows.Forms.MenuItem
        Me.MenuItem9 = New System.Windows.Forms.MenuItem
        Me.mnuOnOffSchedule = New System.Windows.Forms.MenuItem
        Me.MenuItem14 = New System.Windows.Forms.MenuItem
        Me.mnuImport = New System.Windows.Forms.MenuItem
        Me.mnuExportScheduler = New System.Windows.Forms.MenuItem
        Me.mnuExit = New System.Windows.Forms.MenuItem
        Me.mnuEdit = New System.Windows.Forms.MenuItem
        Me.mnuCut = New System.Windows.Forms.MenuItem
        Me.mnuCopy = New System.Windows.Forms.MenuItem
        Me.mnuPast = New System.Windows.Forms.MenuItem
        Me.MenuItem23 = New System.Windows.Forms.MenuItem
        Me.mnuClone = New System.Windows.Forms.MenuItem
        Me.MenuItem21 = New System.Windows.Forms.MenuItem
        Me.mnuSelall = New System.Windows.Forms.MenuItem
        Me.mnuPlay = New System.Windows.Forms.MenuItem
        Me.МенюВоспроизвести = New System.Windows.Forms.MenuItem
        Me.МенюОстановить = New System.Windows.Forms.MenuItem
        Me.mnuTools = New System.Windows.Forms.MenuItem
        Me.mnuUpdate = New System.Windows.Forms.MenuItem
        Me.mnuExport = New System.Windows.Forms.MenuItem
        Me.MenuItem19 = New System.Windows.Forms.MenuItem
        Me.mnuHideToNotifyArea = New System.Windows.Forms.MenuItem
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.MenuItem2 = New System.Windows.Forms.MenuItem
        Me.mnuHelp = New System.Windows.Forms.MenuItem
        Me.mnuTips = New System.Windows.Forms.MenuItem
        Me.MenuItem12 = New System.Windows.Forms.MenuItem
        Me.mnuHomeSite = New System.Windows.Forms.MenuItem
        Me.MenuItem5 = New System.Windows.Forms.MenuItem
        Me.MenuItem4 = New System.Windows.Forms.MenuItem
        Me.mnuAbout = New System.Windows.Forms.MenuItem
        Me.NotifyIconMenu = New System.Windows.Forms.ContextMenu
        Me.mnuOpen = New System.Windows.Forms.MenuItem
        Me.MenuItem7 = New System.Windows.Forms.MenuItem
        Me.mnuIconExit = New System.Windows.Forms.MenuItem
        Me.AppHelp = New System.Windows.Forms.HelpProvider
        Me.MediaPlayer2 = New AxWMPLib.AxWindowsMediaPlayer
        Me.MediaPlayer1 = New AxWMPLib.AxWindowsMediaPlayer
        Me.SongsMenu = New System.Windows.Forms.ContextMenu
        Me.mnuMediaPlay = New System.Windows.Forms.MenuItem
        Me.mnuSongStop = New System.Windows.Forms.MenuItem
        Me.mnuSep13 = New System.Windows.Forms.MenuItem
        Me.mnuMediaAdd = New System.Windows.Forms.MenuItem
        Me.mnuMediaAddFile = New System.Windows.Forms.MenuItem
        Me.mnuMediaAddRandom = New System.Windows.Forms.MenuItem
        Me.mnuSongChangeItem = New System.Windows.Forms.MenuItem
        Me.mnuChangeItemFile = New System.Windows.Forms.MenuItem
        Me.mnuChangeItemRandom = New System.Windows.Forms.MenuItem
        Me.mnuMediaDelete = New System.Windows.Forms.MenuItem
        Me.mnuSep20 = New System.Windows.Forms.MenuItem
        Me.mnuSongRefresh = New System.Windows.Forms.MenuItem
        Me.mnuSongSep1 = New System.Windows.Forms.MenuItem
        Me.mnuSongArrange = New System.Windows.Forms.MenuItem
        Me.mnuMediaRename = New System.Windows.Forms.MenuItem
        Me.mnuSep21 = New System.Windows.Forms.MenuItem
        Me.mnuSongCut = New System.Windows.Forms.MenuItem
        Me.mnuSongCopy = New System.Windows.Forms.MenuItem
        Me.mnuSongPaste = New System.Windows.Forms.MenuItem
        Me.mnuSep19 = New System.Windows.Forms.MenuItem
        Me.mnuSongClone = New System.Windows.Forms.MenuItem
        Me.SaveFileDialog = New System.Windows.Forms.SaveFileDialog
        Me.PlayerPanel = New System.Windows.Forms.Panel
        Me.VolumeToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.WeekScheduler = New Dalraria.Mixplay.Controls.WeekScheduler
        Me.NotifyIcon = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.Label3 = New System.Windows.Forms.Label
        CType(Me.PlaylistVolumeTrack, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FileVolumeTrack, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.FileInfoPanel.SuspendLayout()
        Me.SchedulerInfoPanel.SuspendLayout()
        Me.UpdateInfoPanel.SuspendLayout()
        Me.PlaylistInfoPanel.SuspendLayout()
        Me.TipInfoPanel.SuspendLayout()
        CType(Me.FadeoutTimer, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MediaPlayer2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MediaPlayer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PlayerPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'PlaylistsMenu
        '
        Me.PlaylistsMenu.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuPlayPlaylist, Me.mnuPlaylistStop, Me.mnuSep16, Me.mnuPlaylistCreate, Me.mnuPlaylistItemAdd, Me.mnuPlaylistItemChange, Me.mnuDeletePlaylist, Me.mnuSep14, Me.mnuPlaylistRefresh, Me.mnuSep17, Me.mnuPlaylistArrange, Me.mnuRenamePlaylist, Me.mnuSep22, Me.mnuPlaylistCut, Me.mnuPlaylistCopy, Me.mnuPlaylistPaste, Me.mnuSep18, Me.mnuPlaylistClone})
        '
        'mnuPlayPlaylist
        '
        Me.mnuPlayPlaylist.Index = 0
        Me.mnuPlayPlaylist.Shortcut = System.Windows.Forms.Shortcut.CtrlP
        Me.mnuPlayPlaylist.ShowShortcut = False
        Me.mnuPlayPlaylist.Text = "Воспроизвести или приостановить"
        '
        'mnuPlaylistStop
        '
        Me.mnuPlaylistStop.Index = 1
        Me.mnuPlaylistStop.Shortcut = System.Windows.Forms.Shortcut.CtrlS
        Me.mnuPlaylistStop.ShowShortcut = False
        Me.mnuPlaylistStop.Text = "Остановить"
        '
        'mnuSep16
        '
        Me.mnuSep16.Index = 2
        Me.mnuSep16.Text = "-"
        '
        'mnuPlaylistCreate
        '
        Me.mnuPlaylistCreate.Index = 3
        Me.mnuPlaylistCreate.Shortcut = System.Windows.Forms.Shortcut.CtrlN
        Me.mnuPlaylistCreate.ShowShortcut = False
        Me.mnuPlaylistCreate.Text = "Создать..."
        '
        'mnuPlaylistItemAdd
        '
        Me.mnuPlaylistItemAdd.Index = 4
        Me.mnuPlaylistItemAdd.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuAddFromFile, Me.mnuAddFromMediaLibrary})
        Me.mnuPlaylistItemAdd.Text = "Добавить"
        '
        'mnuAddFromFile
        '
        Me.mnuAddFromFile.Index = 0
        Me.mnuAddFromFile.Text = "Файл..."
        '
        'mnuAddFromMediaLibrary
        '
        Me.mnuAddFromMediaLibrary.Index = 1
        Me.mnuAddFromMediaLibrary.Text = "Из библиотеки Windows Media..."
        '
        'mnuPlaylistItemChange
        '
        Me.mnuPlaylistItemChange.Index = 5
        Me.mnuPlaylistItemChange.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuPlaylistChangeFile, Me.mnuEditPlaylist})
        Me.mnuPlaylistItemChange.Text = "Изменить"
        '
        'mnuPlaylistChangeFile
        '
        Me.mnuPlaylistChangeFile.Index = 0
        Me.mnuPlaylistChangeFile.Text = "Файл..."
        '
        'mnuEditPlaylist
        '
        Me.mnuEditPlaylist.Index = 1
        Me.mnuEditPlaylist.Shortcut = System.Windows.Forms.Shortcut.CtrlE
        Me.mnuEditPlaylist.ShowShortcut = False
        Me.mnuEditPlaylist.Text = "Редактор..."
        '
        'mnuDeletePlaylist
        '
        Me.mnuDeletePlaylist.Index = 6
        Me.mnuDeletePlaylist.Shortcut = System.Windows.Forms.Shortcut.Del
        Me.mnuDeletePlaylist.ShowShortcut = False
        Me.mnuDeletePlaylist.Text = "Удалить"
        '
        'mnuSep14
        '
        Me.mnuSep14.Index = 7
        Me.mnuSep14.Text = "-"
        '
        'mnuPlaylistRefresh
        '
        Me.mnuPlaylistRefresh.Index = 8
        Me.mnuPlaylistRefresh.Text = "Обновить"
        '
        'mnuSep17
        '
        Me.mnuSep17.Index = 9
        Me.mnuSep17.Text = "-"
        '
        'mnuPlaylistArrange
        '
        Me.mnuPlaylistArrange.Index = 10
        Me.mnuPlaylistArrange.Text = "Упорядочить..."
        '
        'mnuRenamePlaylist
        '
        Me.mnuRenamePlaylist.Index = 11
        Me.mnuRenamePlaylist.Shortcut = System.Windows.Forms.Shortcut.CtrlR
        Me.mnuRenamePlaylist.ShowShortcut = False
        Me.mnuRenamePlaylist.Text = "Переименовать"
        '
        'mnuSep22
        '
        Me.mnuSep22.Index = 12
        Me.mnuSep22.Text = "-"
        '
        'mnuPlaylistCut
        '
        Me.mnuPlaylistCut.Index = 13
        Me.mnuPlaylistCut.Text = "Вырезать"
        '
        'mnuPlaylistCopy
        '
        Me.mnuPlaylistCopy.Index = 14
        Me.mnuPlaylistCopy.Text = "Копировать"
        '
        'mnuPlaylistPaste
        '
        Me.mnuPlaylistPaste.Index = 15
        Me.mnuPlaylistPaste.Text = "Вставить"
        '
        'mnuSep18
        '
        Me.mnuSep18.Index = 16
        Me.mnuSep18.Text = "-"
        '
        'mnuPlaylistClone
        '
        Me.mnuPlaylistClone.Index = 17
        Me.mnuPlaylistClone.Text = "Повторить для каждого дня"
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Название"
        Me.ColumnHeader1.Width = 280
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Время начала"
        Me.ColumnHeader2.Width = 90
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Длительность"
        Me.ColumnHeader3.Width = 90
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.Text = "Название"
        Me.ColumnHeader6.Width = 280
        '
        'ColumnHeader7
        '
        Me.ColumnHeader7.Text = "Время начала"
        Me.ColumnHeader7.Width = 90
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "Длительность"
        Me.ColumnHeader4.Width = 90
        '
        'ColumnHeader8
        '
        Me.ColumnHeader8.Text = "Название"
        Me.ColumnHeader8.Width = 280
        '
        'ColumnHeader9
        '
        Me.ColumnHeader9.Text = "Время начала"
        Me.ColumnHeader9.Width = 90
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "Длительность"
        Me.ColumnHeader5.Width = 90
        '
        'ColumnHeader10
        '
        Me.ColumnHeader10.Text = "Название"
        Me.ColumnHeader10.Width = 280
        '
        'ColumnHeader11
        '
        Me.ColumnHeader11.Text = "Время начала"
        Me.ColumnHeader11.Width = 90
        '
        'ColumnHeader18
        '
        Me.ColumnHeader18.Text = "Длительность"
        Me.ColumnHeader18.Width = 90
        '
        'ColumnHeader12
        '
        Me.ColumnHeader12.Text = "Название"
        Me.ColumnHeader12.Width = 280
        '
        'ColumnHeader13
        '
        Me.ColumnHeader13.Text = "Время начала"
        Me.ColumnHeader13.Width = 90
        '
        'ColumnHeader19
        '
        Me.ColumnHeader19.Text = "Длительность"
        Me.ColumnHeader19.Width = 90
        '
        'ColumnHeader14
        '
        Me.ColumnHeader14.Text = "Название"
        Me.ColumnHeader14.Width = 280
        '
        'ColumnHeader15
        '
        Me.ColumnHeader15.Text = "Время начала"
        Me.ColumnHeader15.Width = 90
        '
        'ColumnHeader20
        '
        Me.ColumnHeader20.Text = "Длительность"
        Me.ColumnHeader20.Width = 90
        '
        'ColumnHeader16
        '
        Me.ColumnHeader16.Text = "Название"
        Me.ColumnHeader16.Width = 280
        '
        'ColumnHeader17
        '
        Me.ColumnHeader17.Text = "Время начала"
        Me.ColumnHeader17.Width = 90
        '
        'ColumnHeader21
        '
        Me.ColumnHeader21.Text = "Длительность"
        Me.ColumnHeader21.Width = 90
        '
        'PictureBox17
        '
        Me.PictureBox17.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox17.Image = CType(resources.GetObject("PictureBox17.Image"), System.Drawing.Image)
        Me.PictureBox17.Location = New System.Drawing.Point(448, 8)
        Me.PictureBox17.Name = "PictureBox17"
        Me.PictureBox17.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox17.TabIndex = 3
        Me.PictureBox17.TabStop = False
        '
        'Label9
        '
        Me.Label9.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label9.Location = New System.Drawing.Point(32, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(408, 32)
        Me.Label9.TabIndex = 2
        Me.Label9.Text = "Warning!"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PictureBox9
        '
        Me.PictureBox9.Image = CType(resources.GetObject("PictureBox9.Image"), System.Drawing.Image)
        Me.PictureBox9.Location = New System.Drawing.Point(8, 8)
        Me.PictureBox9.Name = "PictureBox9"
        Me.PictureBox9.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox9.TabIndex = 1
        Me.PictureBox9.TabStop = False
        '
        'PictureBox18
        '
        Me.PictureBox18.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox18.Image = CType(resources.GetObject("PictureBox18.Image"), System.Drawing.Image)
        Me.PictureBox18.Location = New System.Drawing.Point(448, 8)
        Me.PictureBox18.Name = "PictureBox18"
        Me.PictureBox18.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox18.TabIndex = 3
        Me.PictureBox18.TabStop = False
        '
        'Label11
        '
        Me.Label11.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label11.Location = New System.Drawing.Point(32, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(408, 32)
        Me.Label11.TabIndex = 2
        Me.Label11.Text = "Warning!"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PictureBox10
        '
        Me.PictureBox10.Image = CType(resources.GetObject("PictureBox10.Image"), System.Drawing.Image)
        Me.PictureBox10.Location = New System.Drawing.Point(8, 8)
        Me.PictureBox10.Name = "PictureBox10"
        Me.PictureBox10.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox10.TabIndex = 1
        Me.PictureBox10.TabStop = False
        '
        'PictureBox19
        '
        Me.PictureBox19.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox19.Image = CType(resources.GetObject("PictureBox19.Image"), System.Drawing.Image)
        Me.PictureBox19.Location = New System.Drawing.Point(448, 8)
        Me.PictureBox19.Name = "PictureBox19"
        Me.PictureBox19.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox19.TabIndex = 3
        Me.PictureBox19.TabStop = False
        '
        'Label12
        '
        Me.Label12.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label12.Location = New System.Drawing.Point(32, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(408, 32)
        Me.Label12.TabIndex = 2
        Me.Label12.Text = "Warning!"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PictureBox11
        '
        Me.PictureBox11.Image = CType(resources.GetObject("PictureBox11.Image"), System.Drawing.Image)
        Me.PictureBox11.Location = New System.Drawing.Point(8, 8)
        Me.PictureBox11.Name = "PictureBox11"
        Me.PictureBox11.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox11.TabIndex = 1
        Me.PictureBox11.TabStop = False
        '
        'PictureBox20
        '
        Me.PictureBox20.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox20.Image = CType(resources.GetObject("PictureBox20.Image"), System.Drawing.Image)
        Me.PictureBox20.Location = New System.Drawing.Point(448, 8)
        Me.PictureBox20.Name = "PictureBox20"
        Me.PictureBox20.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox20.TabIndex = 3
        Me.PictureBox20.TabStop = False
        '
        'Label13
        '
        Me.Label13.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label13.Location = New System.Drawing.Point(32, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(408, 32)
        Me.Label13.TabIndex = 2
        Me.Label13.Text = "Warning!"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PictureBox12
        '
        Me.PictureBox12.Image = CType(resources.GetObject("PictureBox12.Image"), System.Drawing.Image)
        Me.PictureBox12.Location = New System.Drawing.Point(8, 8)
        Me.PictureBox12.Name = "PictureBox12"
        Me.PictureBox12.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox12.TabIndex = 1
        Me.PictureBox12.TabStop = False
        '
        'PictureBox21
        '
        Me.PictureBox21.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox21.Image = CType(resources.GetObject("PictureBox21.Image"), System.Drawing.Image)
        Me.PictureBox21.Location = New System.Drawing.Point(448, 8)
        Me.PictureBox21.Name = "PictureBox21"
        Me.PictureBox21.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox21.TabIndex = 3
        Me.PictureBox21.TabStop = False
        '
        'Label14
        '
        Me.Label14.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label14.Location = New System.Drawing.Point(32, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(408, 32)
        Me.Label14.TabIndex = 2
        Me.Label14.Text = "Warning!"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PictureBox13
        '
        Me.PictureBox13.Image = CType(resources.GetObject("PictureBox13.Image"), System.Drawing.Image)
        Me.PictureBox13.Location = New System.Drawing.Point(8, 8)
        Me.PictureBox13.Name = "PictureBox13"
        Me.PictureBox13.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox13.TabIndex = 1
        Me.PictureBox13.TabStop = False
        '
        'PictureBox15
        '
        Me.PictureBox15.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox15.Image = CType(resources.GetObject("PictureBox15.Image"), System.Drawing.Image)
        Me.PictureBox15.Location = New System.Drawing.Point(448, 8)
        Me.PictureBox15.Name = "PictureBox15"
        Me.PictureBox15.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox15.TabIndex = 3
        Me.PictureBox15.TabStop = False
        '
        'Label15
        '
        Me.Label15.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label15.Location = New System.Drawing.Point(32, 0)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(408, 32)
        Me.Label15.TabIndex = 2
        Me.Label15.Text = "Warning!"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PictureBox14
        '
        Me.PictureBox14.Image = CType(resources.GetObject("PictureBox14.Image"), System.Drawing.Image)
        Me.PictureBox14.Location = New System.Drawing.Point(8, 8)
        Me.PictureBox14.Name = "PictureBox14"
        Me.PictureBox14.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox14.TabIndex = 1
        Me.PictureBox14.TabStop = False
        '
        'Icons32
        '
        Me.Icons32.ColorDepth = System.Windows.Forms.ColorDepth.Depth24Bit
        Me.Icons32.ImageSize = New System.Drawing.Size(32, 32)
        Me.Icons32.ImageStream = CType(resources.GetObject("Icons32.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.Icons32.TransparentColor = System.Drawing.Color.Empty
        '
        'SchedulerSwitch
        '
        Me.SchedulerSwitch.ActiveLinkColor = System.Drawing.SystemColors.ControlText
        Me.SchedulerSwitch.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SchedulerSwitch.Cursor = System.Windows.Forms.Cursors.Hand
        Me.SchedulerSwitch.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.SchedulerSwitch.ForeColor = System.Drawing.SystemColors.ControlText
        Me.AppHelp.SetHelpKeyword(Me.SchedulerSwitch, "")
        Me.AppHelp.SetHelpString(Me.SchedulerSwitch, "")
        Me.SchedulerSwitch.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.SchedulerSwitch.ImageIndex = 0
        Me.SchedulerSwitch.ImageList = Me.ButtonImageList
        Me.SchedulerSwitch.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.SchedulerSwitch.LinkArea = New System.Windows.Forms.LinkArea(8, 9)
        Me.SchedulerSwitch.LinkBehavior = System.Windows.Forms.LinkBehavior.NeverUnderline
        Me.SchedulerSwitch.LinkColor = System.Drawing.SystemColors.ControlText
        Me.SchedulerSwitch.Location = New System.Drawing.Point(96, 8)
        Me.SchedulerSwitch.Name = "SchedulerSwitch"
        Me.AppHelp.SetShowHelp(Me.SchedulerSwitch, True)
        Me.SchedulerSwitch.Size = New System.Drawing.Size(159, 44)
        Me.SchedulerSwitch.TabIndex = 0
        Me.SchedulerSwitch.TabStop = True
        Me.SchedulerSwitch.Text = "        Включить"
        Me.SchedulerSwitch.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTipText.SetToolTip(Me.SchedulerSwitch, "Включение отсчета времени")
        '
        'ButtonImageList
        '
        Me.ButtonImageList.ColorDepth = System.Windows.Forms.ColorDepth.Depth24Bit
        Me.ButtonImageList.ImageSize = New System.Drawing.Size(157, 42)
        Me.ButtonImageList.ImageStream = CType(resources.GetObject("ButtonImageList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ButtonImageList.TransparentColor = System.Drawing.Color.Transparent
        '
        'PlaylistBeginTimePicker
        '
        Me.PlaylistBeginTimePicker.CustomFormat = "h:mm:ss"
        Me.PlaylistBeginTimePicker.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.PlaylistBeginTimePicker.Location = New System.Drawing.Point(160, 102)
        Me.PlaylistBeginTimePicker.Name = "PlaylistBeginTimePicker"
        Me.PlaylistBeginTimePicker.ShowUpDown = True
        Me.PlaylistBeginTimePicker.Size = New System.Drawing.Size(72, 20)
        Me.PlaylistBeginTimePicker.TabIndex = 13
        Me.ToolTipText.SetToolTip(Me.PlaylistBeginTimePicker, "Время начала звучания музыкального плейлиста")
        Me.PlaylistBeginTimePicker.Value = New Date(2005, 6, 12, 0, 0, 0, 0)
        '
        'FadeoutTimePicker
        '
        Me.FadeoutTimePicker.CustomFormat = "m:ss"
        Me.FadeoutTimePicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.FadeoutTimePicker.Location = New System.Drawing.Point(160, 150)
        Me.FadeoutTimePicker.Name = "FadeoutTimePicker"
        Me.FadeoutTimePicker.ShowUpDown = True
        Me.FadeoutTimePicker.Size = New System.Drawing.Size(72, 20)
        Me.FadeoutTimePicker.TabIndex = 14
        Me.ToolTipText.SetToolTip(Me.FadeoutTimePicker, "Время затухания громкости в секундах")
        Me.FadeoutTimePicker.Value = New Date(2005, 6, 12, 0, 0, 0, 0)
        '
        'BackTip
        '
        Me.BackTip.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BackTip.Image = CType(resources.GetObject("BackTip.Image"), System.Drawing.Image)
        Me.BackTip.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BackTip.Location = New System.Drawing.Point(200, 168)
        Me.BackTip.Name = "BackTip"
        Me.BackTip.Size = New System.Drawing.Size(16, 16)
        Me.BackTip.TabIndex = 9
        Me.BackTip.TabStop = False
        Me.ToolTipText.SetToolTip(Me.BackTip, "Предыдущий")
        '
        'ForwardTip
        '
        Me.ForwardTip.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ForwardTip.Image = CType(resources.GetObject("ForwardTip.Image"), System.Drawing.Image)
        Me.ForwardTip.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ForwardTip.Location = New System.Drawing.Point(224, 168)
        Me.ForwardTip.Name = "ForwardTip"
        Me.ForwardTip.Size = New System.Drawing.Size(16, 16)
        Me.ForwardTip.TabIndex = 8
        Me.ForwardTip.TabStop = False
        Me.ToolTipText.SetToolTip(Me.ForwardTip, "Следующий")
        '
        'SongBeginTimePicker
        '
        Me.SongBeginTimePicker.CustomFormat = "h:mm:ss"
        Me.SongBeginTimePicker.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.SongBeginTimePicker.Location = New System.Drawing.Point(168, 90)
        Me.SongBeginTimePicker.Name = "SongBeginTimePicker"
        Me.SongBeginTimePicker.ShowUpDown = True
        Me.SongBeginTimePicker.Size = New System.Drawing.Size(72, 20)
        Me.SongBeginTimePicker.TabIndex = 43
        Me.ToolTipText.SetToolTip(Me.SongBeginTimePicker, "Время начала воспроизведения списка воспроизведений")
        Me.SongBeginTimePicker.Value = New Date(2005, 6, 12, 0, 0, 0, 0)
        '
        'EditJinglePlaylistLink
        '
        Me.EditJinglePlaylistLink.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.EditJinglePlaylistLink.AutoSize = True
        Me.EditJinglePlaylistLink.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.EditJinglePlaylistLink.LinkColor = System.Drawing.Color.MediumBlue
        Me.EditJinglePlaylistLink.Location = New System.Drawing.Point(168, 216)
        Me.EditJinglePlaylistLink.Name = "EditJinglePlaylistLink"
        Me.EditJinglePlaylistLink.Size = New System.Drawing.Size(69, 16)
        Me.EditJinglePlaylistLink.TabIndex = 47
        Me.EditJinglePlaylistLink.TabStop = True
        Me.EditJinglePlaylistLink.Text = "Настроить..."
        Me.ToolTipText.SetToolTip(Me.EditJinglePlaylistLink, "Редактирование списка джинглов")
        '
        'PlaylistEndTimePicker
        '
        Me.PlaylistEndTimePicker.CustomFormat = "h:mm:ss"
        Me.PlaylistEndTimePicker.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.PlaylistEndTimePicker.Location = New System.Drawing.Point(160, 126)
        Me.PlaylistEndTimePicker.Name = "PlaylistEndTimePicker"
        Me.PlaylistEndTimePicker.ShowUpDown = True
        Me.PlaylistEndTimePicker.Size = New System.Drawing.Size(72, 20)
        Me.PlaylistEndTimePicker.TabIndex = 47
        Me.ToolTipText.SetToolTip(Me.PlaylistEndTimePicker, "Время окончания звучания музыкального плейлиста")
        Me.PlaylistEndTimePicker.Value = New Date(2005, 6, 12, 0, 0, 0, 0)
        '
        'MenuLink
        '
        Me.MenuLink.ActiveLinkColor = System.Drawing.Color.LimeGreen
        Me.MenuLink.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.MenuLink.AutoSize = True
        Me.MenuLink.ForeColor = System.Drawing.Color.White
        Me.MenuLink.LinkColor = System.Drawing.Color.White
        Me.MenuLink.Location = New System.Drawing.Point(440, 12)
        Me.MenuLink.Name = "MenuLink"
        Me.MenuLink.Size = New System.Drawing.Size(35, 16)
        Me.MenuLink.TabIndex = 0
        Me.MenuLink.TabStop = True
        Me.MenuLink.Text = "Меню"
        Me.ToolTipText.SetToolTip(Me.MenuLink, "Главное меню программы")
        '
        'JingleListenButton
        '
        Me.JingleListenButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.JingleListenButton.Image = CType(resources.GetObject("JingleListenButton.Image"), System.Drawing.Image)
        Me.JingleListenButton.Location = New System.Drawing.Point(16, 208)
        Me.JingleListenButton.Name = "JingleListenButton"
        Me.JingleListenButton.Size = New System.Drawing.Size(32, 32)
        Me.JingleListenButton.TabIndex = 52
        Me.JingleListenButton.TabStop = False
        Me.ToolTipText.SetToolTip(Me.JingleListenButton, "Послушать джингл")
        '
        'PlaylistVolumeTrack
        '
        Me.PlaylistVolumeTrack.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PlaylistVolumeTrack.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.PlaylistVolumeTrack.Location = New System.Drawing.Point(48, 176)
        Me.PlaylistVolumeTrack.Maximum = 100
        Me.PlaylistVolumeTrack.Name = "PlaylistVolumeTrack"
        Me.PlaylistVolumeTrack.Size = New System.Drawing.Size(123, 45)
        Me.PlaylistVolumeTrack.TabIndex = 15
        Me.PlaylistVolumeTrack.TickStyle = System.Windows.Forms.TickStyle.None
        Me.VolumeToolTip.SetToolTip(Me.PlaylistVolumeTrack, "Громкость")
        '
        'FileVolumeTrack
        '
        Me.FileVolumeTrack.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.FileVolumeTrack.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.FileVolumeTrack.Location = New System.Drawing.Point(48, 120)
        Me.FileVolumeTrack.Maximum = 100
        Me.FileVolumeTrack.Name = "FileVolumeTrack"
        Me.FileVolumeTrack.Size = New System.Drawing.Size(123, 45)
        Me.FileVolumeTrack.TabIndex = 44
        Me.FileVolumeTrack.TickStyle = System.Windows.Forms.TickStyle.None
        Me.VolumeToolTip.SetToolTip(Me.FileVolumeTrack, "Громкость")
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(127, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.Panel2.Controls.Add(Me.PictureBox3)
        Me.Panel2.Controls.Add(Me.PictureBox16)
        Me.Panel2.Controls.Add(Me.TimeIndicator1)
        Me.Panel2.Controls.Add(Me.MenuLink)
        Me.Panel2.Controls.Add(Me.PictureBox6)
        Me.Panel2.Controls.Add(Me.Clock)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.AppHelp.SetHelpKeyword(Me.Panel2, "")
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Name = "Panel2"
        Me.AppHelp.SetShowHelp(Me.Panel2, True)
        Me.Panel2.Size = New System.Drawing.Size(744, 108)
        Me.Panel2.TabIndex = 0
        '
        'PictureBox3
        '
        Me.PictureBox3.Image = CType(resources.GetObject("PictureBox3.Image"), System.Drawing.Image)
        Me.PictureBox3.Location = New System.Drawing.Point(592, 64)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(154, 44)
        Me.PictureBox3.TabIndex = 34
        Me.PictureBox3.TabStop = False
        '
        'PictureBox16
        '
        Me.PictureBox16.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox16.Image = CType(resources.GetObject("PictureBox16.Image"), System.Drawing.Image)
        Me.PictureBox16.Location = New System.Drawing.Point(479, 0)
        Me.PictureBox16.Name = "PictureBox16"
        Me.PictureBox16.Size = New System.Drawing.Size(16, 108)
        Me.PictureBox16.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox16.TabIndex = 33
        Me.PictureBox16.TabStop = False
        '
        'TimeIndicator1
        '
        Me.TimeIndicator1.BackColor = System.Drawing.Color.FromArgb(CType(CType(127, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.TimeIndicator1.Clock = Me.Clock
        Me.TimeIndicator1.Location = New System.Drawing.Point(88, 16)
        Me.TimeIndicator1.Name = "TimeIndicator1"
        Me.TimeIndicator1.Size = New System.Drawing.Size(128, 48)
        Me.TimeIndicator1.TabIndex = 32
        '
        'Clock
        '
        Me.Clock.BackColor = System.Drawing.Color.FromArgb(CType(CType(127, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.Clock.BackgroundImage = CType(resources.GetObject("Clock.BackgroundImage"), System.Drawing.Image)
        Me.Clock.Location = New System.Drawing.Point(8, 8)
        Me.Clock.Name = "Clock"
        Me.Clock.Size = New System.Drawing.Size(70, 100)
        Me.Clock.TabIndex = 29
        Me.Clock.ЦентрX = 34
        Me.Clock.ЦентрY = 36
        '
        'PictureBox6
        '
        Me.PictureBox6.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox6.Image = CType(resources.GetObject("PictureBox6.Image"), System.Drawing.Image)
        Me.PictureBox6.Location = New System.Drawing.Point(656, 12)
        Me.PictureBox6.Name = "PictureBox6"
        Me.PictureBox6.Size = New System.Drawing.Size(77, 48)
        Me.PictureBox6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox6.TabIndex = 31
        Me.PictureBox6.TabStop = False
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label10.Location = New System.Drawing.Point(56, 152)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(106, 16)
        Me.Label10.TabIndex = 32
        Me.Label10.Text = "Затухание в конце:"
        '
        'Label4
        '
        Me.Label4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label4.AutoSize = True
        Me.Label4.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label4.Location = New System.Drawing.Point(56, 104)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(82, 16)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Время начала:"
        '
        'PlaylistCountLabel
        '
        Me.PlaylistCountLabel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PlaylistCountLabel.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.PlaylistCountLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PlaylistCountLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.PlaylistCountLabel.Location = New System.Drawing.Point(56, 32)
        Me.PlaylistCountLabel.Name = "PlaylistCountLabel"
        Me.PlaylistCountLabel.Size = New System.Drawing.Size(184, 16)
        Me.PlaylistCountLabel.TabIndex = 6
        Me.PlaylistCountLabel.Text = "Количество элементов: 0"
        Me.PlaylistCountLabel.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.White
        Me.Panel3.Controls.Add(Me.FileInfoPanel)
        Me.Panel3.Controls.Add(Me.SchedulerInfoPanel)
        Me.Panel3.Controls.Add(Me.UpdateInfoPanel)
        Me.Panel3.Controls.Add(Me.PlaylistInfoPanel)
        Me.Panel3.Controls.Add(Me.TipInfoPanel)
        Me.Panel3.Controls.Add(Me.PictureBox2)
        Me.Panel3.Controls.Add(Me.SchedulerSwitch)
        Me.Panel3.Controls.Add(Me.NoteImage)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Right
        Me.AppHelp.SetHelpKeyword(Me.Panel3, "")
        Me.Panel3.Location = New System.Drawing.Point(480, 108)
        Me.Panel3.Name = "Panel3"
        Me.AppHelp.SetShowHelp(Me.Panel3, True)
        Me.Panel3.Size = New System.Drawing.Size(264, 354)
        Me.Panel3.TabIndex = 4
        '
        'FileInfoPanel
        '
        Me.FileInfoPanel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.FileInfoPanel.BackColor = System.Drawing.Color.WhiteSmoke
        Me.FileInfoPanel.Controls.Add(Me.JingleListenButton)
        Me.FileInfoPanel.Controls.Add(Me.Label1)
        Me.FileInfoPanel.Controls.Add(Me.FileVolumeTrackDots)
        Me.FileInfoPanel.Controls.Add(Me.EditJinglePlaylistLink)
        Me.FileInfoPanel.Controls.Add(Me.FileJingleList)
        Me.FileInfoPanel.Controls.Add(Me.Label7)
        Me.FileInfoPanel.Controls.Add(Me.SongBeginTimePicker)
        Me.FileInfoPanel.Controls.Add(Me.Label6)
        Me.FileInfoPanel.Controls.Add(Me.FileDescriptionLabel)
        Me.FileInfoPanel.Controls.Add(Me.FileVolumeTrack)
        Me.FileInfoPanel.Image = CType(resources.GetObject("FileInfoPanel.Image"), System.Drawing.Image)
        Me.FileInfoPanel.Location = New System.Drawing.Point(8, 64)
        Me.FileInfoPanel.Name = "FileInfoPanel"
        Me.FileInfoPanel.Size = New System.Drawing.Size(248, 256)
        Me.FileInfoPanel.TabIndex = 26
        Me.FileInfoPanel.Visible = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label1.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Label1.Location = New System.Drawing.Point(16, 162)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(44, 16)
        Me.Label1.TabIndex = 50
        Me.Label1.Text = "Джингл"
        '
        'FileVolumeTrackDots
        '
        Me.FileVolumeTrackDots.Location = New System.Drawing.Point(57, 144)
        Me.FileVolumeTrackDots.Name = "FileVolumeTrackDots"
        Me.FileVolumeTrackDots.Size = New System.Drawing.Size(104, 8)
        Me.FileVolumeTrackDots.TabIndex = 48
        '
        'FileJingleList
        '
        Me.FileJingleList.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.FileJingleList.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.FileJingleList.Location = New System.Drawing.Point(16, 182)
        Me.FileJingleList.Name = "FileJingleList"
        Me.FileJingleList.Size = New System.Drawing.Size(224, 21)
        Me.FileJingleList.TabIndex = 46
        '
        'Label7
        '
        Me.Label7.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label7.AutoSize = True
        Me.Label7.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label7.Location = New System.Drawing.Point(56, 96)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(98, 16)
        Me.Label7.TabIndex = 42
        Me.Label7.Text = "Начало звучания:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label6.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Label6.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label6.Location = New System.Drawing.Point(16, 72)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(104, 16)
        Me.Label6.TabIndex = 40
        Me.Label6.Text = "Общие параметры"
        '
        'FileDescriptionLabel
        '
        Me.FileDescriptionLabel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.FileDescriptionLabel.ForeColor = System.Drawing.Color.Gray
        Me.FileDescriptionLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.FileDescriptionLabel.Location = New System.Drawing.Point(56, 32)
        Me.FileDescriptionLabel.Name = "FileDescriptionLabel"
        Me.FileDescriptionLabel.Size = New System.Drawing.Size(184, 32)
        Me.FileDescriptionLabel.TabIndex = 39
        Me.FileDescriptionLabel.Text = "нет описания"
        Me.FileDescriptionLabel.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'SchedulerInfoPanel
        '
        Me.SchedulerInfoPanel.BackColor = System.Drawing.Color.WhiteSmoke
        Me.SchedulerInfoPanel.Controls.Add(Me.ProgressNameLabel)
        Me.SchedulerInfoPanel.Controls.Add(Me.AddFileProgress)
        Me.SchedulerInfoPanel.Controls.Add(Me.SchedulerInfoPanelLabel)
        Me.SchedulerInfoPanel.Controls.Add(Me.FileItemCountLabel)
        Me.SchedulerInfoPanel.Controls.Add(Me.PlaylistItemCountLabel)
        Me.SchedulerInfoPanel.Controls.Add(Me.Label16)
        Me.SchedulerInfoPanel.Controls.Add(Me.Label8)
        Me.SchedulerInfoPanel.Image = CType(resources.GetObject("SchedulerInfoPanel.Image"), System.Drawing.Image)
        Me.SchedulerInfoPanel.Location = New System.Drawing.Point(8, 64)
        Me.SchedulerInfoPanel.Name = "SchedulerInfoPanel"
        Me.SchedulerInfoPanel.Size = New System.Drawing.Size(248, 176)
        Me.SchedulerInfoPanel.TabIndex = 27
        Me.SchedulerInfoPanel.Visible = False
        '
        'ProgressNameLabel
        '
        Me.ProgressNameLabel.AutoSize = True
        Me.ProgressNameLabel.ForeColor = System.Drawing.Color.Gray
        Me.ProgressNameLabel.Location = New System.Drawing.Point(16, 128)
        Me.ProgressNameLabel.Name = "ProgressNameLabel"
        Me.ProgressNameLabel.Size = New System.Drawing.Size(73, 16)
        Me.ProgressNameLabel.TabIndex = 56
        Me.ProgressNameLabel.Text = "Подождите..."
        '
        'AddFileProgress
        '
        Me.AddFileProgress.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.AddFileProgress.Location = New System.Drawing.Point(16, 144)
        Me.AddFileProgress.Name = "AddFileProgress"
        Me.AddFileProgress.Size = New System.Drawing.Size(216, 16)
        Me.AddFileProgress.Step = 1
        Me.AddFileProgress.TabIndex = 55
        '
        'SchedulerInfoPanelLabel
        '
        Me.SchedulerInfoPanelLabel.ForeColor = System.Drawing.Color.Gray
        Me.SchedulerInfoPanelLabel.Location = New System.Drawing.Point(56, 32)
        Me.SchedulerInfoPanelLabel.Name = "SchedulerInfoPanelLabel"
        Me.SchedulerInfoPanelLabel.Size = New System.Drawing.Size(184, 32)
        Me.SchedulerInfoPanelLabel.TabIndex = 51
        Me.SchedulerInfoPanelLabel.Text = "Общее количество элементов"
        Me.SchedulerInfoPanelLabel.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'FileItemCountLabel
        '
        Me.FileItemCountLabel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.FileItemCountLabel.AutoSize = True
        Me.FileItemCountLabel.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.FileItemCountLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FileItemCountLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.FileItemCountLabel.Location = New System.Drawing.Point(104, 72)
        Me.FileItemCountLabel.Name = "FileItemCountLabel"
        Me.FileItemCountLabel.Size = New System.Drawing.Size(10, 16)
        Me.FileItemCountLabel.TabIndex = 50
        Me.FileItemCountLabel.Text = "0"
        Me.FileItemCountLabel.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'PlaylistItemCountLabel
        '
        Me.PlaylistItemCountLabel.AutoSize = True
        Me.PlaylistItemCountLabel.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.PlaylistItemCountLabel.Location = New System.Drawing.Point(104, 96)
        Me.PlaylistItemCountLabel.Name = "PlaylistItemCountLabel"
        Me.PlaylistItemCountLabel.Size = New System.Drawing.Size(10, 16)
        Me.PlaylistItemCountLabel.TabIndex = 54
        Me.PlaylistItemCountLabel.Text = "0"
        '
        'Label16
        '
        Me.Label16.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Label16.Location = New System.Drawing.Point(16, 96)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(88, 16)
        Me.Label16.TabIndex = 53
        Me.Label16.Text = "Плейлистов:"
        '
        'Label8
        '
        Me.Label8.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Label8.Location = New System.Drawing.Point(16, 72)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(88, 16)
        Me.Label8.TabIndex = 52
        Me.Label8.Text = "Аудио роликов:"
        '
        'UpdateInfoPanel
        '
        Me.UpdateInfoPanel.BackColor = System.Drawing.Color.WhiteSmoke
        Me.UpdateInfoPanel.Controls.Add(Me.btnUpdate)
        Me.UpdateInfoPanel.Controls.Add(Me.UpdateInfoLabel)
        Me.UpdateInfoPanel.Controls.Add(Me.UpdateLinkLabel)
        Me.UpdateInfoPanel.Controls.Add(Me.LastUpdateLabel)
        Me.UpdateInfoPanel.Controls.Add(Me.ResultUpdateLabel)
        Me.AppHelp.SetHelpNavigator(Me.UpdateInfoPanel, System.Windows.Forms.HelpNavigator.TableOfContents)
        Me.AppHelp.SetHelpString(Me.UpdateInfoPanel, "Проверка обновлений")
        Me.UpdateInfoPanel.Image = CType(resources.GetObject("UpdateInfoPanel.Image"), System.Drawing.Image)
        Me.UpdateInfoPanel.Location = New System.Drawing.Point(8, 64)
        Me.UpdateInfoPanel.Name = "UpdateInfoPanel"
        Me.AppHelp.SetShowHelp(Me.UpdateInfoPanel, True)
        Me.UpdateInfoPanel.Size = New System.Drawing.Size(248, 224)
        Me.UpdateInfoPanel.TabIndex = 28
        Me.UpdateInfoPanel.Visible = False
        '
        'btnUpdate
        '
        Me.btnUpdate.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnUpdate.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnUpdate.Location = New System.Drawing.Point(160, 184)
        Me.btnUpdate.Name = "btnUpdate"
        Me.btnUpdate.TabIndex = 49
        Me.btnUpdate.Text = "Проверить"
        '
        'UpdateInfoLabel
        '
        Me.UpdateInfoLabel.ForeColor = System.Drawing.Color.Gray
        Me.UpdateInfoLabel.Location = New System.Drawing.Point(56, 32)
        Me.UpdateInfoLabel.Name = "UpdateInfoLabel"
        Me.UpdateInfoLabel.Size = New System.Drawing.Size(184, 32)
        Me.UpdateInfoLabel.TabIndex = 46
        Me.UpdateInfoLabel.Text = "Для проверки обновлений нажмите кнопку ""Проверить""."
        Me.UpdateInfoLabel.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'UpdateLinkLabel
        '
        Me.UpdateLinkLabel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.UpdateLinkLabel.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.UpdateLinkLabel.Location = New System.Drawing.Point(8, 160)
        Me.UpdateLinkLabel.Name = "UpdateLinkLabel"
        Me.UpdateLinkLabel.Size = New System.Drawing.Size(232, 16)
        Me.UpdateLinkLabel.TabIndex = 50
        Me.UpdateLinkLabel.TabStop = True
        Me.UpdateLinkLabel.Text = "Скачать обновление сейчас"
        '
        'LastUpdateLabel
        '
        Me.LastUpdateLabel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LastUpdateLabel.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.LastUpdateLabel.Location = New System.Drawing.Point(8, 72)
        Me.LastUpdateLabel.Name = "LastUpdateLabel"
        Me.LastUpdateLabel.Size = New System.Drawing.Size(232, 16)
        Me.LastUpdateLabel.TabIndex = 47
        Me.LastUpdateLabel.Text = "Последняя проверка: никогда"
        '
        'ResultUpdateLabel
        '
        Me.ResultUpdateLabel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ResultUpdateLabel.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.ResultUpdateLabel.Location = New System.Drawing.Point(8, 96)
        Me.ResultUpdateLabel.Name = "ResultUpdateLabel"
        Me.ResultUpdateLabel.Size = New System.Drawing.Size(232, 56)
        Me.ResultUpdateLabel.TabIndex = 48
        Me.ResultUpdateLabel.Text = "У вас установлена последняя версия программы."
        '
        'PlaylistInfoPanel
        '
        Me.PlaylistInfoPanel.BackColor = System.Drawing.Color.WhiteSmoke
        Me.PlaylistInfoPanel.Controls.Add(Me.linkChangePlaylist)
        Me.PlaylistInfoPanel.Controls.Add(Me.chkRandome)
        Me.PlaylistInfoPanel.Controls.Add(Me.PlaylistEndTimePicker)
        Me.PlaylistInfoPanel.Controls.Add(Me.Label5)
        Me.PlaylistInfoPanel.Controls.Add(Me.PlaylistVolumeTrackDots)
        Me.PlaylistInfoPanel.Controls.Add(Me.PlaylistTotalTimeLabel)
        Me.PlaylistInfoPanel.Controls.Add(Me.FadeoutTimePicker)
        Me.PlaylistInfoPanel.Controls.Add(Me.PictureBox1)
        Me.PlaylistInfoPanel.Controls.Add(Me.Label2)
        Me.PlaylistInfoPanel.Controls.Add(Me.PlaylistCountLabel)
        Me.PlaylistInfoPanel.Controls.Add(Me.Label4)
        Me.PlaylistInfoPanel.Controls.Add(Me.PlaylistBeginTimePicker)
        Me.PlaylistInfoPanel.Controls.Add(Me.Label10)
        Me.PlaylistInfoPanel.Controls.Add(Me.PlaylistVolumeTrack)
        Me.AppHelp.SetHelpKeyword(Me.PlaylistInfoPanel, "")
        Me.AppHelp.SetHelpNavigator(Me.PlaylistInfoPanel, System.Windows.Forms.HelpNavigator.TableOfContents)
        Me.PlaylistInfoPanel.Image = CType(resources.GetObject("PlaylistInfoPanel.Image"), System.Drawing.Image)
        Me.PlaylistInfoPanel.Location = New System.Drawing.Point(8, 64)
        Me.PlaylistInfoPanel.Name = "PlaylistInfoPanel"
        Me.AppHelp.SetShowHelp(Me.PlaylistInfoPanel, True)
        Me.PlaylistInfoPanel.Size = New System.Drawing.Size(248, 280)
        Me.PlaylistInfoPanel.TabIndex = 2
        Me.PlaylistInfoPanel.Visible = False
        '
        'linkChangePlaylist
        '
        Me.linkChangePlaylist.Location = New System.Drawing.Point(56, 248)
        Me.linkChangePlaylist.Name = "linkChangePlaylist"
        Me.linkChangePlaylist.Size = New System.Drawing.Size(120, 16)
        Me.linkChangePlaylist.TabIndex = 49
        Me.linkChangePlaylist.TabStop = True
        Me.linkChangePlaylist.Text = "Изменить плейлист..."
        '
        'chkRandome
        '
        Me.chkRandome.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkRandome.Location = New System.Drawing.Point(56, 224)
        Me.chkRandome.Name = "chkRandome"
        Me.chkRandome.Size = New System.Drawing.Size(112, 16)
        Me.chkRandome.TabIndex = 48
        Me.chkRandome.Text = "Перемешивание"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label5.Location = New System.Drawing.Point(56, 128)
        Me.Label5.Name = "Label5"
        Me.Label5.TabIndex = 46
        Me.Label5.Text = "Время окончания:"
        '
        'PlaylistVolumeTrackDots
        '
        Me.PlaylistVolumeTrackDots.Location = New System.Drawing.Point(57, 200)
        Me.PlaylistVolumeTrackDots.Name = "PlaylistVolumeTrackDots"
        Me.PlaylistVolumeTrackDots.Size = New System.Drawing.Size(104, 8)
        Me.PlaylistVolumeTrackDots.TabIndex = 45
        '
        'PlaylistTotalTimeLabel
        '
        Me.PlaylistTotalTimeLabel.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.PlaylistTotalTimeLabel.Location = New System.Drawing.Point(56, 48)
        Me.PlaylistTotalTimeLabel.Name = "PlaylistTotalTimeLabel"
        Me.PlaylistTotalTimeLabel.Size = New System.Drawing.Size(184, 16)
        Me.PlaylistTotalTimeLabel.TabIndex = 40
        Me.PlaylistTotalTimeLabel.Text = "Общее время звучания: 0:00:00"
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.PictureBox1.Location = New System.Drawing.Point(16, 32)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox1.TabIndex = 37
        Me.PictureBox1.TabStop = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label2.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Label2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label2.Location = New System.Drawing.Point(16, 72)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(104, 16)
        Me.Label2.TabIndex = 36
        Me.Label2.Text = "Общие параметры"
        '
        'TipInfoPanel
        '
        Me.TipInfoPanel.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TipInfoPanel.Controls.Add(Me.BackTip)
        Me.TipInfoPanel.Controls.Add(Me.ForwardTip)
        Me.TipInfoPanel.Controls.Add(Me.TipOfDayText)
        Me.TipInfoPanel.Enabled = False
        Me.TipInfoPanel.Image = CType(resources.GetObject("TipInfoPanel.Image"), System.Drawing.Image)
        Me.TipInfoPanel.Location = New System.Drawing.Point(8, 64)
        Me.TipInfoPanel.Name = "TipInfoPanel"
        Me.TipInfoPanel.Size = New System.Drawing.Size(248, 200)
        Me.TipInfoPanel.TabIndex = 24
        Me.TipInfoPanel.Visible = False
        '
        'TipOfDayText
        '
        Me.TipOfDayText.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TipOfDayText.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TipOfDayText.Location = New System.Drawing.Point(56, 32)
        Me.TipOfDayText.Multiline = True
        Me.TipOfDayText.Name = "TipOfDayText"
        Me.TipOfDayText.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TipOfDayText.Size = New System.Drawing.Size(184, 128)
        Me.TipOfDayText.TabIndex = 5
        Me.TipOfDayText.Text = "Чтобы начать работать с программой, добавьте в текущую сетку вещания список воспр" & _
            "оизведения. Для этого используйте команды ""Добавить из файла..."" или ""Добавить из " & _
            "библиотеки..."", которые расположены в правой верхней части окна программы."
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.PictureBox2.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(16, 64)
        Me.PictureBox2.TabIndex = 22
        Me.PictureBox2.TabStop = False
        '
        'NoteImage
        '
        Me.NoteImage.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.NoteImage.BackColor = System.Drawing.Color.White
        Me.NoteImage.Image = CType(resources.GetObject("NoteImage.Image"), System.Drawing.Image)
        Me.NoteImage.Location = New System.Drawing.Point(128, 200)
        Me.NoteImage.Name = "NoteImage"
        Me.NoteImage.Size = New System.Drawing.Size(132, 150)
        Me.NoteImage.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.NoteImage.TabIndex = 30
        Me.NoteImage.TabStop = False
        '
        'JingleButtonImageList
        '
        Me.JingleButtonImageList.ColorDepth = System.Windows.Forms.ColorDepth.Depth24Bit
        Me.JingleButtonImageList.ImageSize = New System.Drawing.Size(32, 32)
        Me.JingleButtonImageList.ImageStream = CType(resources.GetObject("JingleButtonImageList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.JingleButtonImageList.TransparentColor = System.Drawing.Color.Transparent
        '
        'FadeoutTimer
        '
        Me.FadeoutTimer.SynchronizingObject = Me
        '
        'ApplicationMenu
        '
        Me.ApplicationMenu.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuFile, Me.mnuEdit, Me.mnuPlay, Me.mnuTools, Me.MenuItem1, Me.MenuItem2})
        '
        'mnuFile
        '
        Me.mnuFile.Index = 0
        Me.mnuFile.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuOpenFile, Me.mnuCreatePlaylist, Me.mnuFileOpenPlaylist, Me.МенюУдалитьПункт, Me.MenuItem3, Me.mnuFileRefresh, Me.MenuItem13, Me.mnuChangeItem, Me.mnuFileChangePlaylist, Me.MenuItem11, Me.mnuArrange, Me.МенюПереименоватьПункт, Me.MenuItem9, Me.mnuOnOffSchedule, Me.MenuItem14, Me.mnuImport, Me.mnuExportScheduler, Me.mnuExit})
        Me.mnuFile.Text = "Файл"
        '
        'mnuOpenFile
        '
        Me.mnuOpenFile.Index = 0
        Me.mnuOpenFile.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuFileAdd, Me.mnuFileAddRandom})
        Me.mnuOpenFile.Text = "Добавить ролик"
        '
        'mnuFileAdd
        '
        Me.mnuFileAdd.Index = 0
        Me.mnuFileAdd.Text = "Файл..."
        '
        'mnuFileAddRandom
        '
        Me.mnuFileAddRandom.Index = 1
        Me.mnuFileAddRandom.Text = "Случайный выбор..."
        '
        'mnuCreatePlaylist
        '
        Me.mnuCreatePlaylist.Index = 1
        Me.mnuCreatePlaylist.Shortcut = System.Windows.Forms.Shortcut.CtrlN
        Me.mnuCreatePlaylist.Text = "Создать плейлист..."
        '
        'mnuFileOpenPlaylist
        '
        Me.mnuFileOpenPlaylist.Index = 2
        Me.mnuFileOpenPlaylist.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuFileOpenPlaylistFromDisk, Me.mnuFileOpenPlaylistFromLibrary})
        Me.mnuFileOpenPlaylist.Text = "Добавить плейлист"
        '
        'mnuFileOpenPlaylistFromDisk
        '
        Me.mnuFileOpenPlaylistFromDisk.Index = 0
        Me.mnuFileOpenPlaylistFromDisk.Text = "Файл..."
        '
        'mnuFileOpenPlaylistFromLibrary
        '
        Me.mnuFileOpenPlaylistFromLibrary.Index = 1
        Me.mnuFileOpenPlaylistFromLibrary.Text = "Из библиотеки Windows Media..."
        '
        'МенюУдалитьПункт
        '
        Me.МенюУдалитьПункт.Index = 3
        Me.МенюУдалитьПункт.Shortcut = System.Windows.Forms.Shortcut.Del
        Me.МенюУдалитьПункт.Text = "Удалить"
        '
        'MenuItem3
        '
        Me.MenuItem3.Index = 4
        Me.MenuItem3.Text = "-"
        '
        'mnuFileRefresh
        '
        Me.mnuFileRefresh.Index = 5
        Me.mnuFileRefresh.Shortcut = System.Windows.Forms.Shortcut.F5
        Me.mnuFileRefresh.Text = "Обновить"
        '
        'MenuItem13
        '
        Me.MenuItem13.Index = 6
        Me.MenuItem13.Text = "-"
        '
        'mnuChangeItem
        '
        Me.mnuChangeItem.Enabled = False
        Me.mnuChangeItem.Index = 7
        Me.mnuChangeItem.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuFileChangeItem, Me.mnuFileChangeItemRandom})
        Me.mnuChangeItem.Text = "Изменить ролик"
        '
        'mnuFileChangeItem
        '
        Me.mnuFileChangeItem.Index = 0
        Me.mnuFileChangeItem.Text = "Файл..."
        '
        'mnuFileChangeItemRandom
        '
        Me.mnuFileChangeItemRandom.Index = 1
        Me.mnuFileChangeItemRandom.Text = "Случайный выбор..."
        '
        'mnuFileChangePlaylist
        '
        Me.mnuFileChangePlaylist.Index = 8
        Me.mnuFileChangePlaylist.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuFileChangePlaylistFile, Me.МенюИзменитьПлейлист})
        Me.mnuFileChangePlaylist.Text = "Изменить плейлист"
        '
        'mnuFileChangePlaylistFile
        '
        Me.mnuFileChangePlaylistFile.Index = 0
        Me.mnuFileChangePlaylistFile.Text = "Файл..."
        '
        'МенюИзменитьПлейлист
        '
        Me.МенюИзменитьПлейлист.Index = 1
        Me.МенюИзменитьПлейлист.Text = "Редактор..."
        '
        'MenuItem11
        '
        Me.MenuItem11.Index = 9
        Me.MenuItem11.Text = "-"
        '
        'mnuArrange
        '
        Me.mnuArrange.Index = 10
        Me.mnuArrange.Text = "Упорядочить пункты..."
        '
        'МенюПереименоватьПункт
        '
        Me.МенюПереименоватьПункт.Index = 11
        Me.МенюПереименоватьПункт.Text = "Переименовать"
        '
        'MenuItem9
        '
        Me.MenuItem9.Index = 12
        Me.MenuItem9.Text = "-"
        '
        'mnuOnOffSchedule
        '
        Me.mnuOnOffSchedule.Index = 13
        Me.mnuOnOffSchedule.Shortcut = System.Windows.Forms.Shortcut.F2
        Me.mnuOnOffSchedule.Text = "Включить или выключить отсчет времени"
        '
        'MenuItem14
        '
        Me.MenuItem14.Index = 14
        Me.MenuItem14.Text = "-"
        '
        'mnuImport
        '
        Me.mnuImport.Index = 15
        Me.mnuImport.Text = "Импорт расписания..."
        Me.mnuImport.Visible = False
        '
        'mnuExportScheduler
        '
        Me.mnuExportScheduler.Index = 16
        Me.mnuExportScheduler.Text = "Экспорт расписания..."
        Me.mnuExportScheduler.Visible = False
        '
        'mnuExit
        '
        Me.mnuExit.Index = 17
        Me.mnuExit.Shortcut = System.Windows.Forms.Shortcut.AltF4
        Me.mnuExit.Text = "Выход"
        '
        'mnuEdit
        '
        Me.mnuEdit.Index = 1
        Me.mnuEdit.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuCut, Me.mnuCopy, Me.mnuPast, Me.MenuItem23, Me.mnuClone, Me.MenuItem21, Me.mnuSelall})
        Me.mnuEdit.Text = "Правка"
        '
        'mnuCut
        '
        Me.mnuCut.Index = 0
        Me.mnuCut.Shortcut = System.Windows.Forms.Shortcut.CtrlX
        Me.mnuCut.Text = "Вырезать"
        '
        'mnuCopy
        '
        Me.mnuCopy.Index = 1
        Me.mnuCopy.Shortcut = System.Windows.Forms.Shortcut.CtrlC
        Me.mnuCopy.Text = "Копировать"
        '
        'mnuPast
        '
        Me.mnuPast.Index = 2
        Me.mnuPast.Shortcut = System.Windows.Forms.Shortcut.CtrlV
        Me.mnuPast.Text = "Вставить"
        '
        'MenuItem23
        '
        Me.MenuItem23.Index = 3
        Me.MenuItem23.Text = "-"
        '
        'mnuClone
        '
        Me.mnuClone.Index = 4
        Me.mnuClone.Shortcut = System.Windows.Forms.Shortcut.F9
        Me.mnuClone.Text = "Повторить для каждого дня"
        '
        'MenuItem21
        '
        Me.MenuItem21.Index = 5
        Me.MenuItem21.Text = "-"
        '
        'mnuSelall
        '
        Me.mnuSelall.Index = 6
        Me.mnuSelall.Shortcut = System.Windows.Forms.Shortcut.CtrlA
        Me.mnuSelall.Text = "Выделить все"
        '
        'mnuPlay
        '
        Me.mnuPlay.Index = 2
        Me.mnuPlay.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.МенюВоспроизвести, Me.МенюОстановить})
        Me.mnuPlay.Text = "Воспроизведение"
        '
        'МенюВоспроизвести
        '
        Me.МенюВоспроизвести.Index = 0
        Me.МенюВоспроизвести.Shortcut = System.Windows.Forms.Shortcut.CtrlP
        Me.МенюВоспроизвести.Text = "Воспроизвести или приостановить"
        '
        'МенюОстановить
        '
        Me.МенюОстановить.Index = 1
        Me.МенюОстановить.Shortcut = System.Windows.Forms.Shortcut.CtrlS
        Me.МенюОстановить.Text = "Остановить"
        '
        'mnuTools
        '
        Me.mnuTools.Index = 3
        Me.mnuTools.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuUpdate, Me.mnuExport, Me.MenuItem19, Me.mnuHideToNotifyArea})
        Me.mnuTools.Text = "Сервис"
        '
        'mnuUpdate
        '
        Me.mnuUpdate.Index = 0
        Me.mnuUpdate.Text = "Проверка обновлений"
        '
        'mnuExport
        '
        Me.mnuExport.Index = 1
        Me.mnuExport.Text = "Конвертирование в Microsoft Excel..."
        '
        'MenuItem19
        '
        Me.MenuItem19.Index = 2
        Me.MenuItem19.Text = "-"
        '
        'mnuHideToNotifyArea
        '
        Me.mnuHideToNotifyArea.Index = 3
        Me.mnuHideToNotifyArea.Text = "Сворачивать в облать уведомлений"
        '
        'MenuItem1
        '
        Me.MenuItem1.Index = 4
        Me.MenuItem1.Text = "-"
        '
        'MenuItem2
        '
        Me.MenuItem2.Index = 5
        Me.MenuItem2.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuHelp, Me.mnuTips, Me.MenuItem12, Me.mnuHomeSite, Me.MenuItem5, Me.MenuItem4, Me.mnuAbout})
        Me.MenuItem2.Text = "Справка"
        '
        'mnuHelp
        '
        Me.mnuHelp.Index = 0
        Me.mnuHelp.Shortcut = System.Windows.Forms.Shortcut.F1
        Me.mnuHelp.Text = "Содержание"
        '
        'mnuTips
        '
        Me.mnuTips.Index = 1
        Me.mnuTips.Text = "Полезный совет"
        '
        'MenuItem12
        '
        Me.MenuItem12.Index = 2
        Me.MenuItem12.Text = "-"
        '
        'mnuHomeSite
        '
        Me.mnuHomeSite.Index = 3
        Me.mnuHomeSite.Text = "Домашняя страница в Интернете"
        '
        'MenuItem5
        '
        Me.MenuItem5.Index = 4
        Me.MenuItem5.Text = "Регистрация продукта..."
        '
        'MenuItem4
        '
        Me.MenuItem4.Index = 5
        Me.MenuItem4.Text = "-"
        '
        'mnuAbout
        '
        Me.mnuAbout.Index = 6
        Me.mnuAbout.Text = "О программе"
        '
        'NotifyIconMenu
        '
        Me.NotifyIconMenu.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuOpen, Me.MenuItem7, Me.mnuIconExit})
        '
        'mnuOpen
        '
        Me.mnuOpen.DefaultItem = True
        Me.mnuOpen.Index = 0
        Me.mnuOpen.Text = "Открыть окно программы"
        '
        'MenuItem7
        '
        Me.MenuItem7.Index = 1
        Me.MenuItem7.Text = "-"
        '
        'mnuIconExit
        '
        Me.mnuIconExit.Index = 2
        Me.mnuIconExit.Text = "Выход"
        '
        'AppHelp
        '
        Me.AppHelp.HelpNamespace = CStr(appReader.GetValue("HelpFilePath", GetType(System.String)))
        '
        'MediaPlayer2
        '
        Me.MediaPlayer2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.MediaPlayer2.ContainingControl = Me
        Me.MediaPlayer2.Enabled = True
        Me.AppHelp.SetHelpNavigator(Me.MediaPlayer2, System.Windows.Forms.HelpNavigator.KeywordIndex)
        Me.MediaPlayer2.Location = New System.Drawing.Point(0, 0)
        Me.MediaPlayer2.Name = "MediaPlayer2"
        Me.MediaPlayer2.OcxState = CType(resources.GetObject("MediaPlayer2.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AppHelp.SetShowHelp(Me.MediaPlayer2, True)
        Me.MediaPlayer2.Size = New System.Drawing.Size(744, 64)
        Me.MediaPlayer2.TabIndex = 22
        Me.MediaPlayer2.Visible = False
        '
        'MediaPlayer1
        '
        Me.MediaPlayer1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.MediaPlayer1.ContainingControl = Me
        Me.MediaPlayer1.Enabled = True
        Me.MediaPlayer1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.MediaPlayer1.Location = New System.Drawing.Point(0, 0)
        Me.MediaPlayer1.Name = "MediaPlayer1"
        Me.MediaPlayer1.OcxState = CType(resources.GetObject("MediaPlayer1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.MediaPlayer1.RightToLeft = False
        Me.AppHelp.SetShowHelp(Me.MediaPlayer1, True)
        Me.MediaPlayer1.Size = New System.Drawing.Size(744, 64)
        Me.MediaPlayer1.TabIndex = 2
        '
        'SongsMenu
        '
        Me.SongsMenu.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuMediaPlay, Me.mnuSongStop, Me.mnuSep13, Me.mnuMediaAdd, Me.mnuSongChangeItem, Me.mnuMediaDelete, Me.mnuSep20, Me.mnuSongRefresh, Me.mnuSongSep1, Me.mnuSongArrange, Me.mnuMediaRename, Me.mnuSep21, Me.mnuSongCut, Me.mnuSongCopy, Me.mnuSongPaste, Me.mnuSep19, Me.mnuSongClone})
        '
        'mnuMediaPlay
        '
        Me.mnuMediaPlay.Index = 0
        Me.mnuMediaPlay.Shortcut = System.Windows.Forms.Shortcut.CtrlP
        Me.mnuMediaPlay.ShowShortcut = False
        Me.mnuMediaPlay.Text = "Воспроизвести или приостановить"
        '
        'mnuSongStop
        '
        Me.mnuSongStop.Index = 1
        Me.mnuSongStop.Shortcut = System.Windows.Forms.Shortcut.CtrlS
        Me.mnuSongStop.ShowShortcut = False
        Me.mnuSongStop.Text = "Остановить"
        '
        'mnuSep13
        '
        Me.mnuSep13.Index = 2
        Me.mnuSep13.Text = "-"
        '
        'mnuMediaAdd
        '
        Me.mnuMediaAdd.Index = 3
        Me.mnuMediaAdd.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuMediaAddFile, Me.mnuMediaAddRandom})
        Me.mnuMediaAdd.Text = "Добавить"
        '
        'mnuMediaAddFile
        '
        Me.mnuMediaAddFile.Index = 0
        Me.mnuMediaAddFile.Text = "Файл..."
        '
        'mnuMediaAddRandom
        '
        Me.mnuMediaAddRandom.Index = 1
        Me.mnuMediaAddRandom.Text = "Случайный выбор..."
        '
        'mnuSongChangeItem
        '
        Me.mnuSongChangeItem.Index = 4
        Me.mnuSongChangeItem.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuChangeItemFile, Me.mnuChangeItemRandom})
        Me.mnuSongChangeItem.Text = "Изменить"
        '
        'mnuChangeItemFile
        '
        Me.mnuChangeItemFile.Index = 0
        Me.mnuChangeItemFile.Text = "Файл..."
        '
        'mnuChangeItemRandom
        '
        Me.mnuChangeItemRandom.Index = 1
        Me.mnuChangeItemRandom.Text = "Случайный выбор..."
        '
        'mnuMediaDelete
        '
        Me.mnuMediaDelete.Index = 5
        Me.mnuMediaDelete.Shortcut = System.Windows.Forms.Shortcut.Del
        Me.mnuMediaDelete.ShowShortcut = False
        Me.mnuMediaDelete.Text = "Удалить"
        '
        'mnuSep20
        '
        Me.mnuSep20.Index = 6
        Me.mnuSep20.Text = "-"
        '
        'mnuSongRefresh
        '
        Me.mnuSongRefresh.Index = 7
        Me.mnuSongRefresh.Text = "Обновить"
        '
        'mnuSongSep1
        '
        Me.mnuSongSep1.Index = 8
        Me.mnuSongSep1.Text = "-"
        '
        'mnuSongArrange
        '
        Me.mnuSongArrange.Index = 9
        Me.mnuSongArrange.Text = "Упорядочить..."
        '
        'mnuMediaRename
        '
        Me.mnuMediaRename.Index = 10
        Me.mnuMediaRename.Shortcut = System.Windows.Forms.Shortcut.CtrlR
        Me.mnuMediaRename.ShowShortcut = False
        Me.mnuMediaRename.Text = "Переименовать"
        '
        'mnuSep21
        '
        Me.mnuSep21.Index = 11
        Me.mnuSep21.Text = "-"
        '
        'mnuSongCut
        '
        Me.mnuSongCut.Index = 12
        Me.mnuSongCut.Text = "Вырезать"
        '
        'mnuSongCopy
        '
        Me.mnuSongCopy.Index = 13
        Me.mnuSongCopy.Text = "Копировать"
        '
        'mnuSongPaste
        '
        Me.mnuSongPaste.Index = 14
        Me.mnuSongPaste.Text = "Вставить"
        '
        'mnuSep19
        '
        Me.mnuSep19.Index = 15
        Me.mnuSep19.Text = "-"
        '
        'mnuSongClone
        '
        Me.mnuSongClone.Index = 16
        Me.mnuSongClone.Text = "Повторить для каждого дня"
        '
        'SaveFileDialog
        '
        Me.SaveFileDialog.DefaultExt = "wpl"
        Me.SaveFileDialog.Filter = "Список воспроизведений Media Player|*.wpl|Список воспроизведений M3U|*.m3u"
        Me.SaveFileDialog.Title = "Сохранить файл"
        '
        'PlayerPanel
        '
        Me.PlayerPanel.Controls.Add(Me.MediaPlayer1)
        Me.PlayerPanel.Controls.Add(Me.MediaPlayer2)
        Me.PlayerPanel.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PlayerPanel.Location = New System.Drawing.Point(0, 462)
        Me.PlayerPanel.Name = "PlayerPanel"
        Me.PlayerPanel.Size = New System.Drawing.Size(744, 64)
        Me.PlayerPanel.TabIndex = 21
        '
        'VolumeToolTip
        '
        Me.VolumeToolTip.AutoPopDelay = 400
        Me.VolumeToolTip.InitialDelay = 500
        Me.VolumeToolTip.ReshowDelay = 100
        '
        'WeekScheduler
        '
        Me.WeekScheduler.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WeekScheduler.Location = New System.Drawing.Point(0, 108)
        Me.WeekScheduler.Name = "WeekScheduler"
        Me.WeekScheduler.PlaylistListContextMenu = Me.PlaylistsMenu
        Me.WeekScheduler.SelectedIndex = 0
        Me.WeekScheduler.Size = New System.Drawing.Size(480, 354)
        Me.WeekScheduler.SongListContextMenu = Me.SongsMenu
        Me.WeekScheduler.TabIndex = 22
        '
        'NotifyIcon
        '
        Me.NotifyIcon.ContextMenu = Me.NotifyIconMenu
        Me.NotifyIcon.Icon = CType(resources.GetObject("NotifyIcon.Icon"), System.Drawing.Icon)
        Me.NotifyIcon.Text = "MixPlay"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(80, 48)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(56, 32)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Label3"
        '
        'MainForm
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(744, 526)
        Me.ContextMenu = Me.ApplicationMenu
        Me.Controls.Add(Me.WeekScheduler)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.PlayerPanel)
        Me.Controls.Add(Me.Panel2)
        Me.ForeColor = System.Drawing.SystemColors.ControlText
        Me.AppHelp.SetHelpKeyword(Me, "")
        Me.AppHelp.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.TableOfContents)
        Me.AppHelp.SetHelpString(Me, "Общее описание")
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MinimumSize = New System.Drawing.Size(752, 560)
        Me.Name = "MainForm"
        Me.AppHelp.SetShowHelp(Me, True)
        Me.Text = "MixPlay"
        CType(Me.PlaylistVolumeTrack, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FileVolumeTrack, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.FileInfoPanel.ResumeLayout(False)
        Me.SchedulerInfoPanel.ResumeLayout(False)
        Me.UpdateInfoPanel.ResumeLayout(False)
        Me.PlaylistInfoPanel.ResumeLayout(False)
        Me.TipInfoPanel.ResumeLayout(False)
        CType(Me.FadeoutTimer, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MediaPlayer2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MediaPlayer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PlayerPanel.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
