' Holds the main form's settings stored in the registry and the menu handlers that edit songs and
' playlists on the scheduler's selected page. ParameterClass reads and writes each value directly
' in the registry and keeps no copy. The media handlers share one pattern: ShowProgress sets the
' bar's maximum to the item count and disables the controls, each item adds one step and calls
' DoEvents, then HideProgress resets the bar and re-enables the controls, so the two calls must
' come as a pair. When exactly one item was selected, its details are shown afterwards.
Imports Dalraria.Mixplay.Controls

Imports WMPLib
Imports System.IO
Imports System.Configuration
Imports Microsoft.Win32

Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

#End Region

    'ПАРАМЕТРЫ И НАСТРОЙКИ
    '=====================
    Public Class ParameterClass
        ''' <summary>
        ''' Opens HKCU\Software for writing and creates or opens the CompanyName\ProductName subkey
        ''' below it, once for each instance, when the instance is built.
        ''' </summary>
        Private param As RegistryKey = Registry.CurrentUser.OpenSubKey("Software", True).CreateSubKey(String.Format("{0}\{1}", Application.CompanyName, Application.ProductName))
        Private m_Owner As MainForm

        Public Sub New(ByVal Owner As MainForm)
            m_Owner = Owner
        End Sub

#Region "СВОЙСТВА ПАРАМЕТРОВ"

        ''' <summary>
        ''' With no value stored yet, the default True is returned. SetValue stores the Boolean as
        ''' the string "True" or "False", which CBool reads back.
        ''' </summary>
        Public Property HideToNotifyArea() As Boolean
            Get
                Return CBool(param.GetValue("HideToNotifyArea", True))
            End Get
            Set(ByVal Value As Boolean)
                param.SetValue("HideToNotifyArea", Value)
            End Set
        End Property


        Public Property WindowState() As FormWindowState
            Get
                Return CType(param.GetValue("WindowState", FormWindowState.Normal), FormWindowState)
            End Get
            Set(ByVal Value As FormWindowState)
                ' A minimized state is never saved, so the stored value keeps the last normal or
                ' maximized state and a restore never starts minimized.
                Select Case Value
                    Case FormWindowState.Minimized
                        Exit Property

                End Select

                ' GetHashCode of an enum gives its underlying integer, so the value is stored as a
                ' number that the getter casts back.
                param.SetValue("WindowState", Value.GetHashCode)
            End Set
        End Property

#End Region


    End Class

#Region " ОБРАБОТЧИКИ СОБЫТИЙ "

    ''' <summary>
    ''' Runs each time the panel becomes visible. It reloads the last-check text from the log file
    ''' named by the UpdateLog app setting, clears the previous result and hides the update link.
    ''' </summary>
    Private Sub ОткрытиеПанелиОбновления(ByVal sender As Object, ByVal e As System.EventArgs) Handles UpdateInfoPanel.VisibleChanged
        If Me.UpdateInfoPanel.Visible Then
            LastUpdateLabel.Text = String.Format("Последняя проверка: {0}", ReadLog(ConfigurationSettings.AppSettings("UpdateLog")))
            ResultUpdateLabel.Text = String.Empty

            UpdateLinkLabel.Visible = False
            UpdateInfoPanel.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Only writes a trace line to the console.
    ''' </summary>
    Private Sub WeekScheduler_ValidatingBeginTimeOnStartup(ByVal sender As Dalraria.Mixplay.Controls.WeekScheduler, ByVal e As System.EventArgs) Handles WeekScheduler.ValidatingBeginTimeOnStartup
        Console.WriteLine("Проверка времени начала на совпадение...")
    End Sub

#End Region


#Region " ОБРАБОТЧИКИ СОБЫТИЙ МЕНЮ "

    ''' <summary>
    ''' One handler serves three menu items. The dialog works on whichever list box is active.
    ''' </summary>
    Private Sub УпорядочитьПункты(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuArrange.Click, mnuSongArrange.Click, mnuPlaylistArrange.Click
        Dim dialog As New ArrangeDialog(WeekScheduler.ActiveListBox)
        dialog.ShowDialog(Me)
    End Sub


    Private Sub ИзменитьПунктМедиа(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuChangeItemFile.Click, mnuFileChangeItem.Click
        Dim openFileDialog As New OpenFileDialog

        With openFileDialog
            .Multiselect = False

            .Title = "Открыть файл"
            .Filter = "Файлы Windows Media Audio (*.wma)|*.wma|Файлы MP3 (*.mp3)|*.mp3|Файлы WAV (*.wav)|*.wav|Файлы MIDI (*.mid;*.midi)|*.mid;*.midi|Аудио файлы (все типы)|*.wav;*.wma;*.mp3;*.mid;*.midi"
            ' Filter indexes start at 1, so 5 selects the last entry, all audio types.
            .FilterIndex = 5

            If (openFileDialog.ShowDialog() = DialogResult.OK) Then
                Dim MP As New WMPLib.WindowsMediaPlayerClass
                Dim song As SongItem

                ShowProgress("Изменение...", Me.WeekScheduler.SelectedPage.Songs.SelectedItems.Count)

                ' Every selected song that is not in use gets media built from the same file.
                ' Songs in use are skipped but still advance the bar, so it reaches its maximum.
                For Each song In Me.WeekScheduler.SelectedPage.Songs.SelectedItems

                    If Not song.InUse Then
                        song.Media = MP.newMedia(.FileName)
                        ПодготовитьПункт(song)
                    End If

                    Me.AddFileProgress.Value += 1
                    Application.DoEvents()
                Next

                ' The loop variable still holds the last item, which is the only item when one was
                ' selected.
                If Me.WeekScheduler.SelectedPage.Songs.SelectedItems.Count = 1 Then
                    ShowFileInfoPanel(song)
                End If

                HideProgress()
            End If
        End With

    End Sub

    Private Sub СлучайныйВыбор(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuChangeItemRandom.Click, mnuFileChangeItemRandom.Click
        Dim folderDialog As New FolderBrowserDialog

        With folderDialog
            .Description = "Выберите папку с аудио файлами"
            .RootFolder = Environment.SpecialFolder.Desktop
            Dim song As SongItem

            ' SetRandom runs for each selected song, but only songs not in use are prepared again.
            If (folderDialog.ShowDialog(Me) = DialogResult.OK) Then
                For Each song In Me.WeekScheduler.SelectedPage.Songs.SelectedItems
                    song.SetRandom(folderDialog.SelectedPath)

                    If Not song.InUse Then
                        ПодготовитьПункт(song)
                    End If
                Next

                If Me.WeekScheduler.SelectedPage.Songs.SelectedItems.Count = 1 Then
                    ShowFileInfoPanel(song)
                End If
            End If
        End With
    End Sub

    Private Sub ДобавитьСлучайныйВыборФайла(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuMediaAddRandom.Click, mnuFileAddRandom.Click
        Dim dialog As New RandomDialog

        With dialog
            If dialog.ShowDialog(Me) = DialogResult.OK Then
                Dim list As Dalraria.Mixplay.Controls.ListBox = Me.WeekScheduler.SelectedPage.Songs
                Dim i As Integer

                ShowProgress("Открытие файла...", dialog.NewItemCount)

                For i = 1 To dialog.NewItemCount
                    Dim newItem As New SongItem

                    ' Each new item copies the begin time of the list's current last item, which
                    ' may be an item added earlier in this loop. The OADate round trip gives a new
                    ' DateTime with the same value.
                    If list.Items.Count > 0 Then
                        With CType(list.Items(list.Items.Count - 1), SongItem)
                            newItem.BeginTime = System.DateTime.FromOADate(.BeginTime.ToOADate)
                        End With
                    End If

                    newItem.SetRandom(dialog.RandomFolder)
                    newItem.Media = GetRandomMedia(dialog.RandomFolder)
                    ' A folder without audio files gives no media, and no item is added.
                    If newItem.Media IsNot Nothing Then list.Items.Add(newItem)

                    ' The bar advances even when no item was added, so it still reaches
                    ' NewItemCount.
                    Me.AddFileProgress.Value += 1
                    Application.DoEvents()
                Next

                Me.ProgressNameLabel.Text = "Проверка времени начала..."
                ' Begin times are validated once, after all items are added, not once for each
                ' item.
                list.Validator.ValidateBeginTime()

                HideProgress()
            End If
        End With

    End Sub

    ''' <summary>
    ''' Makes the info panel taller so the progress bar can be seen, and disables the controls until
    ''' HideProgress runs.
    ''' </summary>
    Private Sub ShowProgress(ByVal description As String, ByVal max As Integer)
        ControlEnabled = False
        Me.ProgressNameLabel.Text = description
        Me.AddFileProgress.Maximum = max
        Me.SchedulerInfoPanel.Height = 176

        ShowSchedulerInfoPanel()
    End Sub

    Private Sub HideProgress()
        Me.SchedulerInfoPanel.Height = 128
        Me.AddFileProgress.Value = 0
        ControlEnabled = True
    End Sub

    ''' <summary>
    ''' Returns Nothing when the folder does not exist or holds no matching audio files. Otherwise
    ''' it picks one file at random from all the files found.
    ''' </summary>
    Private Function GetRandomMedia(ByVal folder As String) As IWMPMedia
        If Not Directory.Exists(folder) Then
            Return Nothing
        End If

        Dim dInfo As New DirectoryInfo(folder)
        Dim list As New Collection

        ' Paths go into a VB Collection without keys, and its indexes start at 1.
        For Each file As FileInfo In dInfo.GetFiles("*.mp3")
            list.Add(file.FullName, vbNullString, Nothing, Nothing)
        Next

        For Each file As FileInfo In dInfo.GetFiles("*.wma")
            list.Add(file.FullName, vbNullString, Nothing, Nothing)
        Next

        For Each file As FileInfo In dInfo.GetFiles("*.wav")
            list.Add(file.FullName, vbNullString, Nothing, Nothing)
        Next

        For Each file As FileInfo In dInfo.GetFiles("*.mid")
            ' Under Windows the pattern also matches ".midi", which the next loop adds.
            If file.Extension.ToLower() = ".mid" Then list.Add(file.FullName, vbNullString, Nothing, Nothing)
        Next

        For Each file As FileInfo In dInfo.GetFiles("*.midi")
            list.Add(file.FullName, vbNullString, Nothing, Nothing)
        Next

        If list.Count > 0 Then
            Dim rndGen As New Random
            ' Next excludes its upper bound, so with 3 files this gives 1, 2 or 3, which matches
            ' the collection's 1-based indexes.
            Dim index As Integer = rndGen.Next(1, list.Count + 1)
            Dim fileName As String = CStr(list.Item(index))
            Dim MP As New WMPLib.WindowsMediaPlayerClass()

            Return MP.newMedia(fileName)
        End If

        Return Nothing
    End Function

    Private Sub ОбновитьМедиаРолики(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSongRefresh.Click, mnuPlaylistRefresh.Click, mnuFileRefresh.Click

        ' Revalidates begin times in both the song list and the playlist list of the selected
        ' page.
        Me.WeekScheduler.SelectedPage.Songs.Validator.ValidateBeginTime()
        Me.WeekScheduler.SelectedPage.Playlists.Validator.ValidateBeginTime()

    End Sub


    Private Sub ИзменитьПлейлист(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPlaylistChangeFile.Click, mnuFileChangePlaylistFile.Click
        Dim openFileDialog As New OpenFileDialog

        With openFileDialog
            .Multiselect = False

            .Title = "Открыть файл"
            .Filter = "Список воспроизведения (*.wpl;*.m3u)|*.wpl;*.m3u"

            If (openFileDialog.ShowDialog(Me) = DialogResult.OK) Then
                Dim MP As New WMPLib.WindowsMediaPlayerClass
                Dim playlist As PlaylistItem

                ShowProgress("Открытие файла...", Me.WeekScheduler.SelectedPage.Playlists.SelectedItems.Count)

                For Each playlist In Me.WeekScheduler.SelectedPage.Playlists.SelectedItems

                    ' The playlist is named after the file without its extension, so
                    ' C:\Music\party.m3u becomes "party". The chosen file is also kept as the
                    ' item's SourceURL.
                    If Not playlist.InUse Then
                        playlist.Playlist = MP.newPlaylist(Path.GetFileNameWithoutExtension(.FileName), .FileName)
                        playlist.SourceURL = .FileName
                        ПодготовитьПункт(playlist)
                    End If

                    Me.AddFileProgress.Value += 1
                    Application.DoEvents()
                Next

                If Me.WeekScheduler.SelectedPage.Playlists.SelectedItems.Count = 1 Then
                    ShowPlaylistInfoPanel(playlist)
                End If

                HideProgress()
            End If
        End With
    End Sub

#End Region

End Class
