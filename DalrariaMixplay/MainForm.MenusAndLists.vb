' Drives the main window's menus, schedule lists, tray icon, update check and jingle controls. The
' WeekScheduler's selected page holds a song list and a playlist list. Its events update the info
' panels, switch between the two media players and reorder items by drag and drop. Drops move an
' item by inserting a copy and removing the original. The update check runs on a worker thread and
' returns to the window thread through Invoke for every label change. The outcome of a successful
' check is kept as a timestamp in the file named by the UpdateLog setting.
Imports System.IO
Imports System.Configuration
Imports Dalraria.Mixplay.Controls
Imports SortRoutines

Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' Opens the HomeSite application setting through the shell. Any failure is swallowed,
    ''' including a missing key (which passes Nothing to Process.Start) or no handler for the
    ''' address.
    ''' </summary>
    Private Sub mnuHomeSite_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuHomeSite.Click
        Try
            ' Получение адреса сайта из настроек приложения.
            Dim WebSite As String = ConfigurationSettings.AppSettings("HomeSite")
            ' Запуск браузера и загрузка адреса сайта.
            Process.Start(WebSite)
        Catch ex As Exception
            ' Если возникла ошибка, то просто игнорируем действие.
        End Try

    End Sub

#End Region

#Region " Панель главного меню "

    ''' <summary>
    ''' Both the "add from library" item and the file-menu "open playlist from library" item share
    ''' this handler.
    ''' </summary>
    Private Sub ПлейлистДобавитьИзБиблиотеки(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuAddFromMediaLibrary.Click, mnuFileOpenPlaylistFromLibrary.Click

        LoadPlaylistFromLibrary()

    End Sub

    ''' <summary>
    ''' Recomputes every item's Enabled state each time the menu opens, so the menu always reflects
    ''' the current selection. List-specific items are set first. Items common to both lists then
    ''' depend only on the active list's selection count.
    ''' </summary>
    Private Sub ApplicationMenu_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles ApplicationMenu.Popup

        Dim Item As ListBoxItem

        ' The active list is told apart by its control name, so renaming either list control would
        ' leave the list-specific items at their previous state.
        Select Case WeekScheduler.ActiveListBox.Name

            Case "SongListView"

                ' Если список роликов пустой, то пункт меню "Упорядочить" выключается.
                If WeekScheduler.SelectedPage.Songs.Items.Count > 1 Then
                    ' The test is Count > 1, so a list with a single item disables ordering just
                    ' as an empty one does.
                    mnuArrange.Enabled = True
                Else
                    mnuArrange.Enabled = False
                End If

                ' В зависимости от состояния списка, пункты меню включаются или выключаются.
                Select Case WeekScheduler.SelectedPage.Songs.SelectedItems.Count
                    ' In the song list, mnuFileChangePlaylist is disabled in every case.
                    ' mnuChangeItem is off with no selection, on for several songs, and on for one
                    ' song only if it is not in use.
                    Case 0
                        mnuFileChangePlaylist.Enabled = False
                        mnuChangeItem.Enabled = False
                    Case 1
                        mnuFileChangePlaylist.Enabled = False
                        ' A single song that is currently in use cannot be changed; with several
                        ' selected, no in-use check is made.
                        If CType(WeekScheduler.SelectedPage.Songs.SelectedItems(0), ListBoxItem).InUse Then
                            mnuChangeItem.Enabled = False
                        Else
                            mnuChangeItem.Enabled = True
                        End If
                    Case Else
                        mnuFileChangePlaylist.Enabled = False
                        mnuChangeItem.Enabled = True
                End Select

            ' In the playlist list it is the other way round: mnuChangeItem is always off, and
            ' mnuFileChangePlaylist is on only for exactly one playlist that is not in use.
            Case "PlaylistListView"

                ' Если список плейлистов пустой, то пункт меню "Упорядочить" выключается.
                If WeekScheduler.SelectedPage.Playlists.Items.Count > 1 Then
                    mnuArrange.Enabled = True
                Else
                    mnuArrange.Enabled = False
                End If

                ' В зависимости от состояния списка, пункты меню включаются или выключаются.
                Select Case WeekScheduler.SelectedPage.Playlists.SelectedItems.Count

                    Case 0
                        mnuFileChangePlaylist.Enabled = False
                        mnuChangeItem.Enabled = False

                    Case 1
                        mnuChangeItem.Enabled = False
                        If CType(WeekScheduler.SelectedPage.Playlists.SelectedItems(0), ListBoxItem).InUse Then
                            mnuFileChangePlaylist.Enabled = False
                        Else
                            mnuFileChangePlaylist.Enabled = True
                        End If

                    Case Else
                        mnuFileChangePlaylist.Enabled = False
                        mnuChangeItem.Enabled = False
                End Select

        End Select

        ' В зависимости от состояния списка, пункты меню включаются или выключаются.
        Select Case WeekScheduler.ActiveListBox.SelectedItems.Count
            ' With nothing selected, Paste is the only editing action and depends on
            ' CheckClipboard; everything acting on a selection is disabled.
            Case 0
                mnuCut.Enabled = False
                mnuCopy.Enabled = False
                ' Paste is enabled only here, so it is offered only when no item is selected.
                mnuPast.Enabled = CheckClipboard()
                mnuClone.Enabled = False
                МенюВоспроизвести.Enabled = False
                МенюОстановить.Enabled = False
                МенюПереименоватьПункт.Enabled = False
                МенюУдалитьПункт.Enabled = False
            Case 1
                mnuCut.Enabled = True
                mnuCopy.Enabled = True
                mnuPast.Enabled = False
                mnuClone.Enabled = True
                ' Stop is offered only for a single item that is in use. Play and Rename need
                ' exactly one item; Delete accepts one or many.
                Item = CType(WeekScheduler.ActiveListBox.SelectedItems(0), ListBoxItem)
                If Item.InUse Then
                    МенюОстановить.Enabled = True
                Else
                    МенюОстановить.Enabled = False
                End If
                МенюВоспроизвести.Enabled = True
                МенюПереименоватьПункт.Enabled = True
                МенюУдалитьПункт.Enabled = True
            ' With several items, Cut, Copy, Clone and Delete work on the whole selection; Play,
            ' Stop and Rename are turned off.
            Case Else
                mnuCut.Enabled = True
                mnuCopy.Enabled = True
                mnuPast.Enabled = False
                mnuClone.Enabled = True
                МенюВоспроизвести.Enabled = False
                МенюОстановить.Enabled = False
                МенюПереименоватьПункт.Enabled = False
                МенюУдалитьПункт.Enabled = True
        End Select

        ' Инициализация логической переменной.
        mnuHideToNotifyArea.Checked = Parameters.HideToNotifyArea

    End Sub

    ''' <summary>
    ''' The menu item is not toggled automatically, so its Checked state is still the old value
    ''' here. Inverting it flips the parameter, and the next Popup copies the parameter back into
    ''' Checked. The sender is accessed late-bound.
    ''' </summary>
    Private Sub mnuHideToNotifyArea_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuHideToNotifyArea.Click

        Parameters.HideToNotifyArea = Not sender.Checked

    End Sub

    Private Sub mnuHelp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuHelp.Click

        Help.ShowHelp(Me, AppHelp.HelpNamespace)

    End Sub

    Private Sub mnuTips_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuTips.Click

        ShowTipInfoPanel()

    End Sub

    Private Sub ПлейлистСоздатьМеню(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuCreatePlaylist.Click, mnuPlaylistCreate.Click

        ' Создать новый плейлист.
        CreateNewPlaylist()

    End Sub

    Private Sub mnuExportToExcel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuExport.Click

        ConvertToExcel()

    End Sub

#End Region

#Region " Панель расписания "

    ''' <summary>
    ''' Starts a move drag carrying the song list's selected-items collection. The DragEnter and
    ''' DragDrop handlers below rely on that payload.
    ''' </summary>
    Private Sub WeekScheduler_SongItemDrag(ByVal sender As WeekScheduler, ByVal e As System.Windows.Forms.ItemDragEventArgs) Handles WeekScheduler.SongItemDrag

        sender.SelectedPage.Songs.DoDragDrop(sender.SelectedPage.Songs.SelectedItems, DragDropEffects.Move)

    End Sub

    ''' <summary>
    ''' Accepts the drag only if one of its formats is the ListView selected-item collection type
    ''' name. Otherwise Effect stays at its default and the drop is refused.
    ''' </summary>
    Private Sub WeekScheduler_SongDragEnter(ByVal sender As WeekScheduler, ByVal e As System.Windows.Forms.DragEventArgs) Handles WeekScheduler.SongDragEnter

        Dim I As Integer

        For I = 0 To e.Data.GetFormats.Length - 1
            If e.Data.GetFormats()(I).Equals("System.Windows.Forms.ListView+SelectedListViewItemCollection") Then
                e.Effect = DragDropEffects.Move
            End If
        Next

    End Sub

    ''' <summary>
    ''' Moves the selected songs to the row under the cursor. Each song is copied into a new
    ''' SongItem inserted at the target index, and the original is then removed. Any exception ends
    ''' the move silently, leaving whatever was already moved in place.
    ''' </summary>
    Private Sub WeekScheduler_SongDragDrop(ByVal sender As WeekScheduler, ByVal e As System.Windows.Forms.DragEventArgs) Handles WeekScheduler.SongDragDrop

        Dim List As Dalraria.Mixplay.Controls.ListBox = sender.SelectedPage.Songs

        Try
            ' Если список роликов пустой, то выход из процедуры.
            If List.SelectedItems.Count = 0 Then Exit Sub

            Dim I As Integer
            Dim IndexDropItem As Integer
            Dim ItemDropStart As SongItem
            Dim pt As Drawing.Point
            Dim Items() As SongItem
            Dim SourceItem As SongItem
            Dim SourceIndex As Integer
            Dim NewItem As SongItem

            ' Вставка выделенных пунктов.
            ' *************************

            ' Получение ListViewItem объекта для текущей точки.
            pt = List.PointToClient(New Point(e.X, e.Y))

            ' Получение индекса куда вставляется объект.
            ItemDropStart = CType(List.GetItemAt(pt.X, pt.Y), SongItem)

            ' Dropping on empty space below the last row finds no item, so nothing moves.
            If ItemDropStart Is Nothing Then Exit Sub
            IndexDropItem = ItemDropStart.Index
            'Array helps to keep track of objects rearranged by drag and drop

            ReDim Items(List.SelectedItems.Count)
            ' The selection is copied into an array first because removing originals in the loop
            ' below also removes them from SelectedItems. The For limits are evaluated once, so
            ' the loop still runs for the original count.
            For I = 0 To List.SelectedItems.Count - 1
                Items(I) = CType(List.SelectedItems(I), SongItem)
            Next

            ' Необходимо сохранить копии пунктов списка.
            ' Выделенные пункты помещаются в коллекцию.
            For I = 0 To List.SelectedItems.Count - 1

                ' Пункт перетаскивания.
                SourceItem = Items(I)
                SourceIndex = IndexDropItem
                ' Dropping onto one of the dragged songs ends the handler here; songs already
                ' moved earlier in the loop keep their new places.
                If SourceIndex = SourceItem.Index Then Exit Sub

                ' Example: drop on row 5, song at row 2 → insert at 6, then removing row 2 leaves
                ' the copy at 5. Song at row 7 → insert at 5 + I. For I = 0 that is 5, the
                ' original shifts to 8 and is then removed.
                If SourceItem.Index < SourceIndex Then
                    SourceIndex = SourceIndex + 1
                Else
                    SourceIndex = IndexDropItem + I
                End If

                ' Only the media, start time, in-use flag, volume and random folder are carried
                ' over to the copy; nothing else is copied here.
                NewItem = New SongItem(SourceItem.Media)
                With NewItem
                    .BeginTime = SourceItem.BeginTime
                    .InUse = SourceItem.InUse
                    .Volume = SourceItem.Volume

                    ' Случайно запущено.
                    If SourceItem.IsRandom Then
                        ' Random songs keep their folder; SetRandom is called only when the source
                        ' was random.
                        .SetRandom(SourceItem.RandomFolder)
                    End If
                End With

                ' Новый пункт вставляется на новое место.
                List.Items.Insert(SourceIndex, NewItem)
                ' The jingle is looked up through the list, so it is set once the copy is in it.
                NewItem.JingleIndex = SourceItem.JingleIndex

                ' Удаление пункта из списка.
                List.Items.Remove(SourceItem)
            Next

            ' *************************

        Catch
            ' Сборщик мусора сделает все за нас.
        End Try

    End Sub

    ''' <summary>
    ''' Starts a move drag with the playlist list's selection, mirroring WeekScheduler_SongItemDrag.
    ''' </summary>
    Private Sub WeekScheduler_PlaylistItemDrag(ByVal sender As WeekScheduler, ByVal e As System.Windows.Forms.ItemDragEventArgs) Handles WeekScheduler.PlaylistItemDrag

        Dim List As Dalraria.Mixplay.Controls.ListBox = sender.SelectedPage.Playlists

        List.DoDragDrop(List.SelectedItems, DragDropEffects.Move)

    End Sub

    ''' <summary>
    ''' Same format test as WeekScheduler_SongDragEnter, applied to the playlist list.
    ''' </summary>
    Private Sub WeekScheduler_PlaylistDragEnter(ByVal sender As WeekScheduler, ByVal e As System.Windows.Forms.DragEventArgs) Handles WeekScheduler.PlaylistDragEnter

        Dim I As Integer

        For I = 0 To e.Data.GetFormats.Length - 1
            If e.Data.GetFormats()(I).Equals("System.Windows.Forms.ListView+SelectedListViewItemCollection") Then
                e.Effect = DragDropEffects.Move
            End If
        Next

    End Sub

    ''' <summary>
    ''' Moves selected playlists with the same index arithmetic and copy-insert-remove steps as
    ''' WeekScheduler_SongDragDrop. The copy is built from the source address and carries the start
    ''' time, in-use flag and volume setting. Its duration is then recalculated.
    ''' </summary>
    Private Sub WeekScheduler_PlaylistDragDrop(ByVal sender As WeekScheduler, ByVal e As System.Windows.Forms.DragEventArgs) Handles WeekScheduler.PlaylistDragDrop

        Dim List As Dalraria.Mixplay.Controls.ListBox = sender.SelectedPage.Playlists

        Try
            ' Если список плейлистов пустой, то выход из процедуры.
            If List.SelectedItems.Count = 0 Then Exit Sub

            Dim I As Integer
            Dim IndexDropItem As Integer
            Dim ItemDropStart As PlaylistItem
            Dim pt As Drawing.Point
            Dim Items() As PlaylistItem
            Dim SourceItem As PlaylistItem
            Dim SourceIndex As Integer
            Dim NewItem As PlaylistItem

            ' Вставка выделенных пунктов.
            ' *************************

            ' Получение ListViewItem объекта для текущей точки.
            pt = List.PointToClient(New Point(e.X, e.Y))

            ' Получение индекса куда вставляется объект.
            ItemDropStart = CType(List.GetItemAt(pt.X, pt.Y), PlaylistItem)

            ' Выход если курсор находится в области свободной для вставки.
            If ItemDropStart Is Nothing Then Exit Sub
            IndexDropItem = ItemDropStart.Index
            'Array helps to keep track of objects rearranged by drag and drop

            ReDim Items(List.SelectedItems.Count)
            For I = 0 To List.SelectedItems.Count - 1
                Items(I) = CType(List.SelectedItems(I), PlaylistItem)
            Next

            ' Необходимо сохранить копии пунктов списка.
            ' Выделенные пункты помещаются в коллекцию.
            For I = 0 To List.SelectedItems.Count - 1

                ' Пункт перетаскивания.
                SourceItem = Items(I)
                SourceIndex = IndexDropItem
                ' As with songs, dropping onto a dragged playlist stops the loop, leaving earlier
                ' moves in effect.
                If SourceIndex = SourceItem.Index Then Exit Sub

                If SourceItem.Index < SourceIndex Then
                    SourceIndex = SourceIndex + 1
                Else
                    SourceIndex = IndexDropItem + I
                End If

                NewItem = New PlaylistItem(SourceItem.SourceURL)
                With NewItem
                    .BeginTime = SourceItem.BeginTime
                    .InUse = SourceItem.InUse
                    .Settings.volume = SourceItem.Settings.volume
                    ' The new item's duration is recalculated rather than copied, so it is derived
                    ' again from SourceURL.
                    .CalculateDuration()
                End With

                ' Новый пункт вставляется на новое место.
                List.Items.Insert(SourceIndex, NewItem)

                ' Удаление пункта из списка.
                List.Items.Remove(SourceItem)
            Next
            ' *************************

        Catch
            ' Сборщик мусора сделает все за нас.
        End Try

    End Sub

#End Region

#Region " Иконка в системном лотке "

    ''' <summary>
    ''' Closes the main form from the tray icon menu, so the form's normal closing path runs.
    ''' </summary>
    Private Sub mnuIconExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuIconExit.Click

        Close()

    End Sub

    ''' <summary>
    ''' Making the form visible raises VisibleChanged, which hides the tray icon again.
    ''' </summary>
    Private Sub mnuOpen_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuOpen.Click

        Visible = True
        WindowState = FormWindowState.Normal

    End Sub

    ''' <summary>
    ''' Keeps the tray icon and the window mutually exclusive: the icon shows only while the form is
    ''' hidden.
    ''' </summary>
    Private Sub Application_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged

        NotifyIcon.Visible = Not sender.Visible

    End Sub

    Private Sub Application_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged

        ' Hiding happens only for a minimized window with HideToNotifyArea set. The tray tooltip
        ' takes the window title first, so the icon shown by VisibleChanged carries it.
        If WindowState = FormWindowState.Minimized Then
            If Parameters.HideToNotifyArea Then
                NotifyIcon.Text = Text
                Visible = False
            End If
        End If

    End Sub

    ''' <summary>
    ''' Double-clicking the tray icon restores the window the same way as the tray's Open item.
    ''' </summary>
    Private Sub NotifyIcon_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles NotifyIcon.DoubleClick

        Visible = True
        WindowState = FormWindowState.Normal

    End Sub

#End Region

#Region " Контекстное меню расписания "

    ''' <summary>
    ''' Keys.Menu is the Alt key, so releasing Alt opens the main menu through ОткрытьГлавноеМеню.
    ''' </summary>
    Private Sub Application_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp

        Select Case e.KeyValue

            Case Keys.Menu
                ОткрытьГлавноеМеню(Nothing, Nothing)

        End Select

    End Sub

    ''' <summary>
    ''' Works on the first selected playlist, so it relies on a playlist being selected when the box
    ''' changes. Shuffle and autoRewind are always set to opposite values.
    ''' </summary>
    Private Sub chkRandome_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkRandome.CheckedChanged

        ' Получение объекта.
        Dim Item As PlaylistItem = CType(WeekScheduler.SelectedPage.Playlists.SelectedItems(0), PlaylistItem)

        ' Включение режима воспроизведения в случайном порядке.
        Item.Settings.setMode("shuffle", sender.Checked)
        ' Turning shuffle on turns autoRewind off, and turning shuffle off turns autoRewind back
        ' on.
        Item.Settings.setMode("autoRewind", Not sender.Checked)

        ' Если плейлист запущен, то сразу устанавливается режим плейлиста.
        If Item.InUse Then
            ' MediaPlayer2 is the playlist player, so a running playlist gets the new modes
            ' immediately instead of on its next start.
            MediaPlayer2.settings.setMode("shuffle", sender.Checked)
            MediaPlayer2.settings.setMode("autoRewind", Not sender.Checked)
        End If

    End Sub

    ''' <summary>
    ''' Setting Sorting on the song list makes it reorder its rows at once; the three handlers below
    ''' do the same for the other direction or list.
    ''' </summary>
    Private Sub РоликСортировкаПоВозрастанию(ByVal sender As Object, ByVal e As System.EventArgs)

        WeekScheduler.SelectedPage.Songs.Sorting = SortOrder.Ascending

    End Sub

    Private Sub РоликСортировкаПоУбыванию(ByVal sender As Object, ByVal e As System.EventArgs)

        WeekScheduler.SelectedPage.Songs.Sorting = SortOrder.Descending

    End Sub

    Private Sub ПлейлистСортировкаПоВозрастанию(ByVal sender As Object, ByVal e As System.EventArgs)

        WeekScheduler.SelectedPage.Playlists.Sorting = SortOrder.Ascending

    End Sub

    Private Sub ПлейлистСортировкаПоУбыванию(ByVal sender As Object, ByVal e As System.EventArgs)

        WeekScheduler.SelectedPage.Playlists.Sorting = SortOrder.Descending

    End Sub

#End Region

#Region " ПРОВЕРКА ОБНОВЛЕНИЙ "

    Private Sub mnuUpdate_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuUpdate.Click

        ShowUpdateInfoPanel()

    End Sub

    ''' <summary>
    ''' The button stays disabled until CheckUpdate re-enables it at its end, which prevents
    ''' starting a second check while one is running.
    ''' </summary>
    Private Sub btnUpdate_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnUpdate.Click

        btnUpdate.Enabled = False

        ' В панели обновления не показывать ссылку на страницу программы в интернет.
        UpdateLinkLabel.Visible = False

        ' Показать текст, который информирует пользователя о необходимости подождать результата проверки обновления.
        ResultUpdateLabel.Text = "Пожалуйста, подождите..."

        ' Запустить метод проверки обновлений в отдельном потоке.
        Dim ThreadStart As New System.Threading.ThreadStart(AddressOf CheckUpdate)
        ' The check runs on its own thread so loading the remote file does not block the window;
        ' lowest priority keeps it behind the UI thread.
        Dim ThreadApp As New System.Threading.Thread(ThreadStart)

        With ThreadApp
            .Name = "CheckUpdate"
            .Priority = System.Threading.ThreadPriority.Lowest
            .Start()
        End With

    End Sub

    ''' <summary>
    ''' Opens the download link shown after a successful check. The label text is read late-bound
    ''' from the sender.
    ''' </summary>
    Private Sub ПерейтиПоСсылке(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles UpdateLinkLabel.LinkClicked

        Dim _url As String = sender.Text
        ' Открываются только веб-ссылки.
        If _url.ToLower().StartsWith("http://") OrElse _url.ToLower().StartsWith("https://") Then
            Diagnostics.Process.Start(_url)
        End If

    End Sub

    ' Читает дату последнего обновления программы.
    Private Function ReadLog(ByVal fileName As String) As String

        ' Returns the first line of the file parsed as a date and converted back to a string. A
        ' missing file or unparsable first line yields "никогда" instead.
        Dim LastDate As String = String.Empty

        Try

            ' Чтение участка памяти. Using closes the file also when the line does not parse.
            Using LogFile As StreamReader = File.OpenText(fileName)
                ' Date.Parse throws on an empty or non-date line, which sends control to the Catch
                ' and the "никогда" value.
                LastDate = Date.Parse(LogFile.ReadLine)

                ' Закрытие потока.
                LogFile.Close()
            End Using

            Return LastDate

        Catch ex As Exception

            ' Если возникло исключение, то последние обновление не проводилось.
            LastDate = "никогда"

        End Try

        ' Reached only after the Catch, since the Try returns earlier.
        Return LastDate

    End Function

    ' Обновляет файл с датой последнего обновления.
    Private Sub WriteLog(ByVal fileName As String)

        ' Запись участка памяти.
        Dim logFile As StreamWriter = File.CreateText(fileName)
        ' Overwrites the file with the current date and time as its only line, which ReadLog later
        ' parses.
        logFile.WriteLine(Now)

        ' Закрытие потока.
        logFile.Close()

    End Sub

    ' Проверяет наличие обновлений
    Private Sub CheckUpdate()

        ' Создание объект xml-файла.
        Dim _xml As New Xml.XmlDocument()
        ' With no resolver, the document loads without fetching external DTDs or entities.
        _xml.XmlResolver = Nothing

        ' Any failure here, including network, parse or missing-node errors inside the invoked
        ' block, leads to the failure message. In that case WriteLog is skipped.
        Try

            ' Загрузка файла обновления с версией программы со страницы программы на сайте.
            _xml.Load(ConfigurationSettings.AppSettings("UpdateFile"))

            ' The window's labels are changed on its own thread; an exception there comes back
            ' to the Catch below.
            Me.Invoke(New MethodInvoker(Sub()
                ' Если файл с версией скачен, то

                ' Сравнение версий на компьютере и последней опубликованной.
                If _xml.ChildNodes(1)("version").InnerText = Application.ProductVersion Then

                    ' Если версии одинаковые.
                    ResultUpdateLabel.Text = "У вас установлена последняя версия программы."

                    ' Не показывать ссылку на страницу программы в Интернете, так как нового обновления нет.
                    UpdateLinkLabel.Visible = False

                Else

                    ' Если версии различаются.
                    ResultUpdateLabel.Text = "На сайте поддержки имеется новая версия программы." & Chr(10) & Chr(13) & "Пройдите по ссылке, чтобы загрузить и установить обновление."
                    ' The link label gets the download_link text, which ПерейтиПоСсылке opens only
                    ' if it is an http or https address.
                    UpdateLinkLabel.Text = _xml.ChildNodes(1)("download_link").InnerText

                    ' Отображает ссылку на страницу программы в Интернете.
                    UpdateLinkLabel.Visible = True

                End If
            End Sub))

            ' The log is written only when the check completed, so the "last check" date records
            ' successful checks only.
            WriteLog(ConfigurationSettings.AppSettings("UpdateLog"))

        Catch ex As Exception

            ' Runs on the window thread like the success branch; it hides the link so a stale
            ' address is not offered.
            Me.Invoke(New MethodInvoker(Sub()
                ResultUpdateLabel.Text = "Не удалось проверить обновления для программы. Убедитесь, что есть связь с интернетом."

                ' Не показывать ссылку на страницу программы в Интернете, так как не удалось проверить наличие обновлений.
                UpdateLinkLabel.Visible = False
            End Sub))

        End Try

        ' Runs after both outcomes. It refreshes the last-check label from the log and re-enables
        ' the button that btnUpdate_Click disabled.
        Me.Invoke(New MethodInvoker(Sub()
            ' Обновление последней даты проверки.
            LastUpdateLabel.Text = String.Format("Последняя проверка: {0}", ReadLog(ConfigurationSettings.AppSettings("UpdateLog")))

            btnUpdate.Enabled = True
        End Sub))

    End Sub

#End Region

#Region " Воспроизведение рекламы "

    ''' <summary>
    ''' Stops both players and the Timer before closing the form, so no playback continues while the
    ''' window shuts down.
    ''' </summary>
    Private Sub LimitTimer_Tick(ByVal sender As Object, ByVal e As System.EventArgs)

        MediaPlayer1.Ctlcontrols.stop()
        MediaPlayer2.Ctlcontrols.stop()
        Timer.Stop()
        Me.Close()

    End Sub

    ''' <summary>
    ''' Position 0 in FileJingleList means no jingle; position n maps to WeekScheduler.Jingles(n -
    ''' 1). Example: choosing position 3 uses Jingles(2). The result goes into the first selected
    ''' song and its panel is prepared again.
    ''' </summary>
    Private Sub FileJingleList_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles FileJingleList.SelectedIndexChanged

        ' Получение выбранного аудио-файла для рекламы.
        Dim JingleIndex As Integer = sender.SelectedIndex
        Dim Item As SongItem = CType(WeekScheduler.SelectedPage.Songs.SelectedItems(0), SongItem)
        Dim Path As String

        ' Any index of 0 or below, including -1 for no selection, is stored as 0, meaning no
        ' jingle.
        If JingleIndex > 0 Then

            Path = WeekScheduler.Jingles(JingleIndex - 1).Path

            ' A jingle whose file is not on disk is refused. The user is told, and both the list
            ' and the song fall back to no jingle.
            If Not File.Exists(Path) Then
                MessageDialog.Show("Джингл для данного ролика на компьютере отсутсвует. Проверьте его наличие на диске и указание правильного пути к файлу.", "Ошибка подключения джингла")
                JingleIndex = 0
                sender.SelectedIndex = JingleIndex
            End If
        Else
            JingleIndex = 0
        End If

        ' The listen button below is enabled only when a real jingle index is stored.
        Item.JingleIndex = JingleIndex

        ' Если джингл не выбран вообще, то блокируется кнопка listenButton
        If Item.JingleIndex = 0 Then
            JingleListenButton.Enabled = False
        Else
            JingleListenButton.Enabled = True
        End If

        ' Подготовка настроек.
        ПодготовитьПункт(Item)

    End Sub

    ''' <summary>
    ''' Shows the jingle editor on WeekScheduler.Jingles. After changes, the list box is refilled
    ''' and re-pointed at the current song's jingle, because stored indexes may now refer to
    ''' different entries.
    ''' </summary>
    Private Sub EditJingle()

        Dim Dialog As New JingleEditorDialog

        Dialog.Text = Application.ProductName

        ' The dialog receives the shared Jingles collection; IsChanged is read afterwards to
        ' decide whether the list box must be rebuilt.
        Dialog.ShowDialog(WeekScheduler.Jingles)

        ' Если список отредактирован, то обновляется только текущий выбранный файл.
        If Dialog.IsChanged Then
            ' Отображение предупредительного сообщения.
            MessageDialog.Show("В списке джинглов были произведены изменения. Необходимо заново установить джингл для выбранного аудио ролика.", "Изменения в списке джинглов")

            ' Заполнение списка новыми данными
            FillJingleListBox(WeekScheduler.Jingles)

            ' Установка пункта списка в сответствии с настройками ролика.
            SetJingleListItem()
        End If

    End Sub

#End Region

#Region " MANAGEMENT PLAYERS "

    ''' <summary>
    ''' Exactly one player is visible and enabled at a time: player 1 serves the song list, and
    ''' player 2 serves the playlist list.
    ''' </summary>
    Private Sub ShowPlayer1()

        MediaPlayer1.Ctlenabled = True
        MediaPlayer1.Visible = True
        MediaPlayer2.Visible = False
        MediaPlayer2.Ctlenabled = False

    End Sub

    ''' <summary>
    ''' The mirror of ShowPlayer1 for the playlist player.
    ''' </summary>
    Private Sub ShowPlayer2()

        MediaPlayer2.Ctlenabled = True
        MediaPlayer2.Visible = True
        MediaPlayer1.Visible = False
        MediaPlayer1.Ctlenabled = False

    End Sub

    Private Sub WeekScheduler_PlaylistListGotFocus(ByVal sender As WeekScheduler, ByVal e As System.EventArgs) Handles WeekScheduler.PlaylistListGotFocus

        ShowPlayer2()

        ' No selection shows the scheduler panel, and one selection shows that playlist's panel.
        ' Several selected playlists leave the panel unchanged.
        Select Case sender.SelectedPage.Playlists.SelectedIndices.Count
            Case 0
                ShowSchedulerInfoPanel()
            Case 1
                ShowPlaylistInfoPanel(CType(WeekScheduler.SelectedPage.Playlists.SelectedItems(0), PlaylistItem))
        End Select

    End Sub

    ''' <summary>
    ''' Brings up the song player when the song list gains focus, then chooses the panel by
    ''' selection count as the playlist handler does.
    ''' </summary>
    Private Sub WeekScheduler_SongListGotFocus(ByVal sender As WeekScheduler, ByVal e As System.EventArgs) Handles WeekScheduler.SongListGotFocus
        ShowPlayer1()

        Select Case sender.SelectedPage.Songs.SelectedIndices.Count
            Case 0
                ShowSchedulerInfoPanel()
            Case 1
                ShowFileInfoPanel(CType(sender.SelectedPage.Songs.SelectedItems(0), SongItem))
        End Select
    End Sub

#End Region

#Region " прием событий ListView "

    ''' <summary>
    ''' The player is stopped through ОстановитьПлеер before play, so activating an item restarts
    ''' playback.
    ''' </summary>
    Protected Sub OnSongItemActivate(ByVal sender As WeekScheduler, ByVal e As EventArgs) Handles WeekScheduler.SongItemActivate
        ОстановитьПлеер(MediaPlayer1)
        MediaPlayer1.Ctlcontrols.play()
    End Sub

    Protected Sub OnPlaylistItemActivate(ByVal sender As WeekScheduler, ByVal e As EventArgs) Handles WeekScheduler.PlaylistItemActivate
        ОстановитьПлеер(MediaPlayer2)
        MediaPlayer2.Ctlcontrols.play()
    End Sub

    ''' <summary>
    ''' Only one or several selected songs are handled here. An empty selection is handled by
    ''' WeekScheduler_SongNullItemSelected.
    ''' </summary>
    Protected Sub OnSongSelectedIndexChanged(ByVal sender As WeekScheduler, ByVal e As EventArgs) Handles WeekScheduler.SongSelectedIndexChanged

        Dim Count As Integer = sender.SelectedPage.Songs.SelectedItems.Count

        If Count = 1 Then

            ' Получение объекта.
            Dim item As SongItem = CType(sender.SelectedPage.Songs.SelectedItems(0), SongItem)

            ' Подготовка панели.
            ПодготовитьПункт(item)

            ' Отображение информации о объекте.
            ShowFileInfoPanel(item)

        ElseIf Count > 1 Then

            ShowSelectedItemInfoPanel()

        End If

    End Sub

    ''' <summary>
    ''' Playlist counterpart of OnSongSelectedIndexChanged. The item is read from the WeekScheduler
    ''' field rather than from the sender.
    ''' </summary>
    Protected Sub OnPlaylistSelectedIndexChanged(ByVal sender As WeekScheduler, ByVal e As EventArgs) Handles WeekScheduler.PlaylistSelectedIndexChanged

        Dim Count As Integer = sender.SelectedPage.Playlists.SelectedItems.Count

        If Count = 1 Then

            ' Получение объекта.
            Dim item As PlaylistItem = CType(WeekScheduler.SelectedPage.Playlists.SelectedItems(0), PlaylistItem)

            ' Подготовка панели.
            ПодготовитьПункт(item)

            ' Отображение информации об объекте.
            ShowPlaylistInfoPanel(item)

        ElseIf Count > 1 Then

            ShowSelectedItemInfoPanel()

        End If

    End Sub

    ''' <summary>
    ''' The song panel title is indented by four spaces; the playlist panel title in the next
    ''' handler is not.
    ''' </summary>
    Private Sub WeekScheduler_SongTitleChanged(ByVal sender As WeekScheduler, ByVal e As System.Windows.Forms.LabelEditEventArgs) Handles WeekScheduler.SongTitleChanged

        FileInfoPanel.Text = Space(4) & e.Label

    End Sub

    Private Sub WeekScheduler_PlaylistTitleChaged(ByVal sender As WeekScheduler, ByVal e As System.Windows.Forms.LabelEditEventArgs) Handles WeekScheduler.PlaylistTitleChaged

        PlaylistInfoPanel.Text = e.Label

    End Sub

    ''' <summary>
    ''' A new comparer is created on each click for the clicked column. Rows may change order after
    ''' the sort, so LightItems is called for this list afterwards.
    ''' </summary>
    Private Sub WeekScheduler_PlaylistColumnClick(ByVal sender As WeekScheduler, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles WeekScheduler.PlaylistColumnClick

        ' Установка компаратора для сортировки столбцов.
        WeekScheduler.SelectedPage.Playlists.ListViewItemSorter = New CompareListViewItems(e.Column, WeekScheduler.SelectedPage.Playlists)

        ' Обновление текущей позиции воспроизведения.
        LightItems(sender.SelectedPage.Playlists)

    End Sub

    Private Sub WeekScheduler_SongColumnClick(ByVal sender As WeekScheduler, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles WeekScheduler.SongColumnClick

        ' Установка компаратора для сортировки столбцов.
        WeekScheduler.SelectedPage.Songs.ListViewItemSorter = New CompareListViewItems(e.Column, WeekScheduler.SelectedPage.Songs)

        ' Обновление текущей позиции воспроизведения.
        LightItems(sender.SelectedPage.Songs)

    End Sub

    ''' <summary>
    ''' Shows the duration of the first selected playlist. An empty selection returns early to avoid
    ''' indexing SelectedItems(0).
    ''' </summary>
    Private Sub WeekScheduler_PlaylistEndCalculateDuration(ByVal sender As WeekScheduler, ByVal e As EndCalculateDurationEventArgs) Handles WeekScheduler.PlaylistEndCalculateDuration

        ' Некоторым плейлистам может возникать ошибка.
        If sender.SelectedPage.Playlists.SelectedItems.Count = 0 Then Exit Sub

        Dim Item As PlaylistItem = CType(sender.SelectedPage.Playlists.SelectedItems(0), PlaylistItem)

        PlaylistTotalTimeLabel.Text = "Общее время звучания: " & Item.DurationString

    End Sub

    ''' <summary>
    ''' Shows the playlist count of the page selected when the event fires.
    ''' </summary>
    Private Sub WeekScheduler_PlaylistItemCountChanged(ByVal sender As WeekScheduler, ByVal e As System.EventArgs) Handles WeekScheduler.PlaylistItemCountChanged

        ' Отображение количества пунктов плейлистов.
        PlaylistItemCountLabel.Text = CStr(WeekScheduler.SelectedPage.Playlists.Items.Count)

    End Sub

    Private Sub WeekScheduler_SongItemCountChanged(ByVal sender As WeekScheduler, ByVal e As System.EventArgs) Handles WeekScheduler.SongItemCountChanged

        ' Отобраджение количества пунктов роликов.
        FileItemCountLabel.Text = CStr(WeekScheduler.SelectedPage.Songs.Items.Count)

    End Sub

    ''' <summary>
    ''' Both lists fall back to the scheduler panel when their selection becomes empty.
    ''' </summary>
    Private Sub WeekScheduler_SongNullItemSelected(ByVal sender As WeekScheduler, ByVal e As System.EventArgs) Handles WeekScheduler.SongNullItemSelected

        ShowSchedulerInfoPanel()

    End Sub

    Private Sub WeekScheduler_PlaylistNullItemSelected(ByVal sender As WeekScheduler, ByVal e As System.EventArgs) Handles WeekScheduler.PlaylistNullItemSelected

        ShowSchedulerInfoPanel()

    End Sub

#End Region

#Region " Прослушка джингла"

    ''' <summary>
    ''' Previews the current song's jingle in PreJinglePlayer at full volume. The song's JingleIndex
    ''' is one-based into Jingles, as in FileJingleList_SelectedIndexChanged.
    ''' </summary>
    Private Sub PrePlayJingle(ByVal sender As Object, ByVal e As System.EventArgs) Handles JingleListenButton.Click
        Dim Item As SongItem = CType(WeekScheduler.SelectedPage.Songs.SelectedItems(0), SongItem)
        ' Index 0 means the song has no jingle, so there is nothing to play.
        If Item.JingleIndex = 0 Then
            Exit Sub
        End If
        ' Запуск проигрывателя.
        PreJinglePlayer.settings.volume = 100

        ' Устанавливается новая мелодия для прослушивания.
        Dim Media As WMPLib.IWMPMedia = PreJinglePlayer.newMedia(WeekScheduler.Jingles(Item.JingleIndex - 1).Path)

        ' Текущим становится новый объект.
        PreJinglePlayer.currentMedia = Media
    End Sub

#End Region

End Class
