' The MainForm partial class maps a song's jingle choice to the jingle list and copies, cuts,
' pastes and clones schedule items through an XML string. It also queues items for the two media
' players and switches the info panels. Selected songs or playlists are written under a MEDIAITEMS
' or PLAYLISTS root that carries Application.ProductVersion. The clipboard and the per-day clone
' both reuse that string, and ПреобразоватьИзXML reads it back into new items on a target page.
' Most handlers branch on WeekScheduler.ActiveListBox.Name, so the focused list decides both what
' is written and how pasted data is read. Each Show*InfoPanel method hides and disables every
' panel in m_InfoPanels before showing its own, but only when its panel is not already visible.
Option Strict On

Imports System.IO
Imports WMPLib
Imports AxWMPLib
Imports Microsoft.Win32
Imports Dalraria.Mixplay.Controls

Partial Public Class MainForm
	Inherits System.Windows.Forms.Form

#Region " ФИЛЬТРАЦИЯ ПОЗЫВНЫХ"

	''' <summary>
	''' Index 0 is always the "not used" placeholder, so jingle i of the collection lands at list
	''' index i+1. SongItem.JingleIndex is therefore a list index where 0 means no jingle, and
	''' SetJingleListItem depends on that offset.
	''' </summary>
	Private Sub FillJingleListBox(ByVal jingles As Controls.WeekScheduler.JingleItemCollection)
		FileJingleList.Items.Clear()
		FileJingleList.Items.Add("(не используется)")
		For i As Int32 = 0 To jingles.Count - 1
			FileJingleList.Items.Add(jingles(i).Name)
		Next i
	End Sub

	''' <summary>
	''' Moves the jingle list and the listen button to the first selected song's JingleIndex, and
	''' writes the clamped index back to the song.
	''' </summary>
	Private Sub SetJingleListItem()
		' A click waiting in the queue can empty the selection while the song panel is refreshed.
		If WeekScheduler.SelectedPage.Songs.SelectedItems.Count = 0 Then Exit Sub
		Dim fileItem As Controls.SongItem = _
		 CType(WeekScheduler.SelectedPage.Songs.SelectedItems(0), Controls.SongItem)
		Dim listItem As Int32 = fileItem.JingleIndex
		' Out-of-range indices fall back to "not used". With 3 jingles the list holds indices
		' 0..3, so a stored 4 or -1 becomes 0, while 3 is kept.
		If listItem < 0 Then listItem = 0
		If listItem > WeekScheduler.Jingles.Count Then listItem = 0
		fileItem.JingleIndex = listItem
		FileJingleList.SelectedIndex = listItem
		If listItem = 0 Then
			' Проигрыватель позывных отключаем
			JingleListenButton.Enabled = False
		Else
			' Проигрыватель позывных включаем
			JingleListenButton.Enabled = True
		End If
	End Sub

	Private Sub EditJinglePlaylistLink_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles EditJinglePlaylistLink.LinkClicked
		EditJingle()
	End Sub

	Private Sub MenuJingleEditor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
		EditJingle()
	End Sub

#End Region

#Region " ОБРАБОТКА МЕНЮ "

	''' <summary>
	''' Marks every item of the active list as selected, not only the items on screen.
	''' </summary>
	Private Sub ВыделитьВсе(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSelall.Click
		WeekScheduler.ActiveListBox.Focus()
		Dim item As Controls.ListBoxItem
		For Each item In WeekScheduler.ActiveListBox.Items
			item.Selected = True
		Next
	End Sub

	Private Sub МенюОткрытьАудиоролик(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuMediaAddFile.Click, mnuFileAdd.Click
		LoadSongFromDisk()
	End Sub

	''' <summary>
	''' Multiselect lets several .wpl or .m3u files be chosen at once, and all names go to
	''' LoadPlaylistFromFile in one call.
	''' </summary>
	Private Sub МенюОткрытьПлейлистИзФайла(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAddFromFile.Click, mnuFileOpenPlaylistFromDisk.Click
		Dim openDialog As New OpenFileDialog
		With openDialog
			.Multiselect = True
			.Title = "Открыть файл"
			.Filter = "Список воспроизведения (*.wpl;*.m3u)|*.wpl;*.m3u"
			If .ShowDialog() = DialogResult.OK Then
				LoadPlaylistFromFile(.FileNames)
			End If
		End With
	End Sub

#End Region

#Region " РАБОТА С БУФЕРОМ ОБМЕНА "

	''' <summary>
	''' The XML is stored as plain text. CheckClipboard and ВставитьИзБуфера read it back with
	''' GetData(GetType(String)).
	''' </summary>
	Private Sub КопироватьВБуфер(ByVal sender As System.Object, ByVal e As System.EventArgs) _
	 Handles mnuCopy.Click, mnuSongCopy.Click, mnuPlaylistCopy.Click
		Clipboard.SetDataObject(ПреобразованиеВXML())
	End Sub

	''' <summary>
	''' Преобразовать выбранные элементы в формат xml
	''' </summary>
	Private Function ПреобразованиеВXML() As String
		' Only the selected items of WeekScheduler.SelectedPage are written, and the branch
		' follows the active list's name. A list named anything else leaves the document without a
		' root.
		Dim xml As New Xml.XmlDocument
		Select Case WeekScheduler.ActiveListBox.Name
			Case "SongListView"
				Dim songItem As Controls.SongItem
				' The version attribute is compared with the running ProductVersion by
				' CheckClipboard, so data copied from a different build is rejected there.
				xml.LoadXml("<MEDIAITEMS version='" & Application.ProductVersion & "' />")
				For Each songItem In WeekScheduler.SelectedPage.Songs.SelectedItems
					Dim songNode As Xml.XmlNode = xml.CreateElement("MEDIAITEM")
					With songNode.Attributes()
						.Append(xml.CreateAttribute("name"))
						.ItemOf("name").Value = songItem.Text
						.Append(xml.CreateAttribute("path"))
						.ItemOf("path").Value = songItem.Media.sourceURL
						.Append(xml.CreateAttribute("volume"))
						.ItemOf("volume").Value = songItem.Volume.ToString()
						.Append(xml.CreateAttribute("begintime"))
						' Only a long time string is stored. On paste, DateTime.Parse gives back
						' that time of day on the current date.
						.ItemOf("begintime").Value = songItem.BeginTime.ToLongTimeString()
						' Использование позывного
						.Append(xml.CreateAttribute("usejingle"))
						' usejingle is always written as False, and ПреобразоватьИзXML never reads
						' it; only jingleindex carries the jingle choice.
						.ItemOf("usejingle").Value = False.ToString()
						' Индекс позывного 
						.Append(xml.CreateAttribute("jingleindex"))
						.ItemOf("jingleindex").Value = songItem.JingleIndex.ToString()
						' Режим случайного плейлиста
						.Append(xml.CreateAttribute("random"))
						.ItemOf("random").Value = songItem.IsRandom.ToString()
						.Append(xml.CreateAttribute("randomfolder"))
						.ItemOf("randomfolder").Value = songItem.RandomFolder
					End With
					xml("MEDIAITEMS").AppendChild(songNode)
				Next
			' For playlists, name is the player's playlist name and path is SourceURL. On paste,
			' an empty path makes the reader look the playlist up by this name instead of loading
			' a file.
			Case "PlaylistListView"
				Dim playlistItem As Controls.PlaylistItem
				xml.LoadXml("<PLAYLISTS version='" & Application.ProductVersion & "' />")
				For Each playlistItem In WeekScheduler.SelectedPage.Playlists.SelectedItems
					Dim playlistNode As Xml.XmlNode = xml.CreateElement("PLAYLIST")
					With playlistNode.Attributes
						.Append(xml.CreateAttribute("name"))
						.ItemOf("name").Value = playlistItem.Playlist.name()
						.Append(xml.CreateAttribute("title"))
						.ItemOf("title").Value = playlistItem.Text
						.Append(xml.CreateAttribute("path"))
						.ItemOf("path").Value = playlistItem.SourceURL
						.Append(xml.CreateAttribute("volume"))
						.ItemOf("volume").Value = playlistItem.Settings.volume.ToString()
						.Append(xml.CreateAttribute("shuffle"))
						' getMode returns Boolean, so the stored "True"/"False" strings convert
						' straight back with CBool on paste.
						.ItemOf("shuffle").Value = playlistItem.Settings.getMode("shuffle").ToString()
						.Append(xml.CreateAttribute("autoRewind"))
						.ItemOf("autoRewind").Value = playlistItem.Settings.getMode("autoRewind").ToString()
						.Append(xml.CreateAttribute("loop"))
						.ItemOf("loop").Value = playlistItem.Settings.getMode("loop").ToString()
						.Append(xml.CreateAttribute("begintime"))
						.ItemOf("begintime").Value = playlistItem.BeginTime.ToLongTimeString()
						.Append(xml.CreateAttribute("endtime"))
						.ItemOf("endtime").Value = playlistItem.EndTime.ToLongTimeString()
						.Append(xml.CreateAttribute("fadeouttime"))
						.ItemOf("fadeouttime").Value = playlistItem.FadeoutTime.ToLongTimeString()
					End With
					xml("PLAYLISTS").AppendChild(playlistNode)
				Next
		End Select
		Return xml.InnerXml
	End Function

	''' <summary>
	''' Returns True only when the clipboard text parses as XML, its root has a version equal to
	''' ProductVersion, and the root kind matches the active list: MEDIAITEMS for SongListView,
	''' PLAYLISTS for PlaylistListView.
	''' </summary>
	Private Function CheckClipboard() As Boolean
		Dim xml As New Xml.XmlDocument
		' With no resolver, external DTDs or entities named in the clipboard text are not fetched
		' while parsing.
		xml.XmlResolver = Nothing
		Try
			xml.LoadXml(CStr(Clipboard.GetDataObject.GetData(GetType(String))))
			If xml.ChildNodes.Count() = 0 Then
				' Ошибка в формате данных
				Return False
			End If

			' Проверка версий программ (первый уровень)
			Dim firstNode As Xml.XmlNode = xml.FirstChild
			' A root without a version attribute leaves xmlVersion as Nothing, and the .Value
			' access below throws. The Catch turns that, like any parse error, into False.
			Dim xmlVersion As Xml.XmlAttribute = firstNode.Attributes("version")
			If Not xmlVersion.Value.Equals(Application.ProductVersion) Then
				' Версии программ не совпадают
				Return False
			End If

			' Проверка ListView
			Select Case xml.FirstChild.Name
				Case "MEDIAITEMS"
					If Not WeekScheduler.ActiveListBox.Name.Equals("SongListView") Then
						' Данные в буфере обрабатываются не тем ListViewBox'ом
						Return False
					Else
						Return True
					End If
				Case "PLAYLISTS"
					If Not WeekScheduler.ActiveListBox.Name.Equals("PlaylistListView") Then
						' Данные в буфере обрабатываются не тем ListViewBox'ом
						Return False
					Else
						Return True
					End If
			End Select
		Catch
			Return False
		End Try
		' Reached when the root element is neither MEDIAITEMS nor PLAYLISTS.
		Return False
	End Function

	Private Sub ВставитьИзБуфера(ByVal sender As System.Object, ByVal e As System.EventArgs) _
	 Handles mnuPast.Click, mnuSongPaste.Click, mnuPlaylistPaste.Click
		ПреобразоватьИзXML(CStr(Clipboard.GetDataObject.GetData(GetType(String))), WeekScheduler.SelectedPage)
	End Sub

	''' <summary>
	''' The branch depends on the active list, not on the XML root, so this expects data written for
	''' the same list kind. Each node is read in its own Try, so a node with a missing attribute or
	''' an unparsable value is skipped without stopping the rest. An item added before such a
	''' failure stays in the list with the values set so far.
	''' </summary>
	Private Sub ПреобразоватьИзXML(ByVal xmlData As String, ByVal selPage As Controls.SchedulerPage)
		Dim xml As New Xml.XmlDocument
		xml.XmlResolver = Nothing
		xml.LoadXml(xmlData)
		Select Case WeekScheduler.ActiveListBox.Name
			Case "SongListView"
				Dim songNodes As Xml.XmlNodeList = xml("MEDIAITEMS").ChildNodes
				Dim songNode As Xml.XmlNode
				For Each songNode In songNodes
					Try
						With songNode.Attributes
							' Items go to the page for selPage.Day through SchedulerPages. This is
							' what lets ПовторитьДляКаждогоДня feed pages other than the selected
							' one.
							Dim pageDay As DayOfWeek = selPage.Day
							Dim jingleIndex As Int32 = 0
							Dim fileSource As String = .ItemOf("path").Value()
							Dim fileItem As Controls.SongItem = _
							 CType(WeekScheduler.SchedulerPages(pageDay).Songs.Items.Add( _
							  New Controls.SongItem(fileSource)), Controls.SongItem)
							fileItem.Day = pageDay
							fileItem.Text = .ItemOf("name").Value()
							fileItem.BeginTime = DateTime.Parse(.ItemOf("begintime").Value())
							fileItem.Volume = CInt(.ItemOf("volume").Value())
							jingleIndex = CInt(.ItemOf("jingleindex").Value())
							fileItem.JingleIndex = jingleIndex
							' Обработка плейлиста
							If CBool(.ItemOf("random").Value()) = True Then
								fileItem.SetRandom(.ItemOf("randomfolder").Value())
							End If
						End With
					Catch
					End Try
				Next
				' Begin times are checked once, after all nodes are added, rather than after each
				' item.
				selPage.Songs.Validator.ValidateBeginTime()
			Case "PlaylistListView"
				Dim playlistNodes As Xml.XmlNodeList = xml("PLAYLISTS").ChildNodes
				Dim playlistNode As Xml.XmlNode
				For Each playlistNode In playlistNodes
					Try
						With playlistNode.Attributes
							Dim pageDay As DayOfWeek = selPage.Day
							Dim source As String = .ItemOf("path").Value()
							Dim playlistName As String = .ItemOf("name").Value()
							Dim playlistItem As Controls.PlaylistItem
							' An empty path marks a playlist from the player's own library. It is
							' looked up by name through a new player instance, and the first
							' match, Item(0), is used.
							If source = "" Then
								' Станд. плейлист
								Dim wmp As New WindowsMediaPlayerClass
								Dim wmplist As IWMPPlaylist = wmp.playlistCollection.getByName(playlistName).Item(0)
								playlistItem = CType(WeekScheduler.SchedulerPages(pageDay).Playlists.Items.Add( _
								 New Controls.PlaylistItem(wmplist)), Controls.PlaylistItem)
							Else
								' Сторонний плейлист
								playlistItem = CType(WeekScheduler.SchedulerPages(pageDay).Playlists.Items.Add( _
								 New Controls.PlaylistItem(source)), Controls.PlaylistItem)
							End If
							' Title, times, volume and the three modes are applied the same way
							' for both playlist sources.
							playlistItem.Text = .ItemOf("title").Value()
							playlistItem.BeginTime = DateTime.Parse(.ItemOf("begintime").Value())
							playlistItem.EndTime = DateTime.Parse(.ItemOf("endtime").Value())
							playlistItem.FadeoutTime = DateTime.Parse(.ItemOf("fadeouttime").Value())
							playlistItem.Settings.volume = CInt(.ItemOf("volume").Value())
							playlistItem.Settings.setMode("shuffle", CBool(.ItemOf("shuffle").Value()))
							playlistItem.Settings.setMode("loop", CBool(.ItemOf("loop").Value()))
							playlistItem.Settings.setMode("autoRewind", CBool(.ItemOf("autoRewind").Value()))
						End With
					Catch
					End Try
				Next
				selPage.Playlists.Validator.ValidateBeginTime()
		End Select
	End Sub

	''' <summary>
	''' The copy runs before the delete, so the clipboard holds the items that are about to be
	''' removed.
	''' </summary>
	Private Sub ВырезатьВБуфер(ByVal sender As System.Object, ByVal e As System.EventArgs) _
	 Handles mnuCut.Click, mnuSongCut.Click, mnuPlaylistCut.Click
		КопироватьВБуфер(sender, e)
		Select Case WeekScheduler.ActiveListBox.Name
			Case "SongListView"
				DeleteSong(WeekScheduler.ActiveListBox.SelectedItems)
			Case "PlaylistListView"
				DeletePlaylist(WeekScheduler.ActiveListBox.SelectedItems)
		End Select
	End Sub

	''' <summary>
	''' Serializes the current selection once, then pastes it into the pages for i = 0..6. The cast
	''' gives the DayOfWeek values Sunday through Saturday. Any page that is currently visible is
	''' skipped.
	''' </summary>
	Private Sub ПовторитьДляКаждогоДня(ByVal sender As System.Object, ByVal e As System.EventArgs) _
	 Handles mnuClone.Click, mnuSongClone.Click, mnuPlaylistClone.Click
		Dim xmlData As String = ПреобразованиеВXML()
		For i As Int32 = 0 To 6
			Dim selPage As Controls.SchedulerPage = WeekScheduler.SchedulerPages(CType(i, DayOfWeek))
			If Not selPage.Visible Then
				ПреобразоватьИзXML(xmlData, selPage)
			End If
		Next
	End Sub

#End Region

#Region " ПОДГОТОВИТЬ ВОСПРОИЗВЕДЕНИЕ ЭЛЕМЕНТА "

	''' <summary>
	''' The song is always kept in m_WaitingSong. MediaPlayer1 is configured at once only when it is
	''' undefined, ready or stopped, because the empty Case branches fall through to the call. Any
	''' other state returns and leaves the song waiting.
	''' </summary>
	Private Sub ПодготовитьПункт(ByVal item As Controls.SongItem)
		m_WaitingSong = item
		Select Case Me.MediaPlayer1.playState
			Case WMPLib.WMPPlayState.wmppsUndefined   'состояние не определено
			Case WMPLib.WMPPlayState.wmppsReady   'находится в состоянии готовности
			Case WMPLib.WMPPlayState.wmppsStopped 'плеер остановлен
			Case Else
				Return
		End Select
		НастроитьПараметрыПлеера(m_WaitingSong)
	End Sub

	''' <summary>
	''' Same rule as the song overload, but for MediaPlayer2 and m_WaitingPlaylist.
	''' </summary>
	Private Sub ПодготовитьПункт(ByVal item As Controls.PlaylistItem)
		m_WaitingPlaylist = item
		Select Case Me.MediaPlayer2.playState
			Case WMPLib.WMPPlayState.wmppsUndefined   'состояние не определено
			Case WMPLib.WMPPlayState.wmppsReady   'находится в состоянии готовности
			Case WMPLib.WMPPlayState.wmppsStopped 'плеер остановлен
			Case Else
				Return
		End Select
		НастроитьПараметрыПлеера(m_WaitingPlaylist)
	End Sub

	''' <summary>
	''' Only a playing or paused player is stopped; every other state is left unchanged.
	''' </summary>
	Private Sub ОстановитьПлеер(ByVal player As AxWMPLib.AxWindowsMediaPlayer)
		If player.playState.Equals(WMPLib.WMPPlayState.wmppsPlaying) Then
			player.Ctlcontrols.stop()
		ElseIf player.playState.Equals(WMPLib.WMPPlayState.wmppsPaused) Then
			player.Ctlcontrols.stop()
		End If
	End Sub
#End Region

#Region " О " 

	''' <summary>
	''' Переход на страницу регистрации.
	''' Адрес страницы задаётся в App.config (RegistrationPage).
	''' </summary>
	Private Sub ПереходНаСтраницуРегистрации(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem5.Click
		' Reads the RegistrationPage appSettings value and passes it to Process.Start, which hands
		' the string to the shell to open.
		Dim url As String = System.Configuration.ConfigurationSettings.AppSettings( _
		 "RegistrationPage")

		System.Diagnostics.Process.Start(url)
	End Sub

#End Region

#Region "Прослушка позывных"

	''' <summary>
	''' Images in JingleButtonImageList act by index: 0 normal, 1 hover, 2 pressed, 3 disabled.
	''' Mouse up goes back to hover because the pointer is still over the button.
	''' </summary>
	Private Sub JingleListenButton_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles JingleListenButton.MouseEnter
		JingleListenButton.Image = JingleButtonImageList.Images(1)
	End Sub

	Private Sub JingleListenButton_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles JingleListenButton.MouseLeave
		' A disabled button keeps its disabled image when the pointer leaves.
		If JingleListenButton.Enabled Then
			JingleListenButton.Image = JingleButtonImageList.Images(0)
		End If
	End Sub

	Private Sub JingleListenButton_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles JingleListenButton.MouseDown
		JingleListenButton.Image = JingleButtonImageList.Images(2)
	End Sub

	Private Sub JingleListenButton_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles JingleListenButton.MouseUp
		JingleListenButton.Image = JingleButtonImageList.Images(1)
	End Sub

	''' <summary>
	''' Every Enabled change, including the one made in SetJingleListItem, picks the normal or
	''' disabled image here.
	''' </summary>
	Private Sub JingleListenButton_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles JingleListenButton.EnabledChanged
		If JingleListenButton.Enabled Then
			JingleListenButton.Image = JingleButtonImageList.Images(0)
		Else
			JingleListenButton.Image = JingleButtonImageList.Images(3)
		End If
	End Sub

#End Region

#Region "Свойства"
	''' <summary>
	''' Reflects WeekScheduler.Enabled. The setter acts only on a real change: it shows the
	''' AppStarting cursor while disabled, and switches the scheduler and the editing menus together
	''' so they never disagree.
	''' </summary>
	Friend Property ControlEnabled() As Boolean
		Get
			Return WeekScheduler.Enabled
		End Get
		Set(ByVal Value As Boolean)
			If WeekScheduler.Enabled <> Value Then
				If Value = True Then
					Cursor = Cursors.Default
				Else
					Cursor = Cursors.AppStarting
				End If
				WeekScheduler.Enabled = Value
				mnuEdit.Enabled = Value
				mnuOpenFile.Enabled = Value
				mnuFileOpenPlaylist.Enabled = Value
				mnuCreatePlaylist.Enabled = Value
				МенюИзменитьПлейлист.Enabled = Value
				МенюУдалитьПункт.Enabled = Value
				МенюПереименоватьПункт.Enabled = Value
			End If
		End Set
	End Property
#End Region

#Region " УПРАВЛЕНИЕ ПАНЕЛЬЮ ИНФОРМАЦИИ "

	''' <summary>
	''' Shows totals for the selected day's songs and playlists. ShowSelectedItemInfoPanel reuses
	''' the same panel and labels with selection counts.
	''' </summary>
	Private Sub ShowSchedulerInfoPanel()
		If Not SchedulerInfoPanel.Visible Then
			Dim ip As Controls.InfoPanel
			For Each ip In m_InfoPanels.Values
				ip.Enabled = False
				ip.Visible = False
			Next
			SchedulerInfoPanel.Visible = True
			SchedulerInfoPanel.Text = "Расписание"
		End If
		' The caption and counts refresh on every call, even when the panel was already visible.
		SchedulerInfoPanelLabel.Text = "Общее количество элементов"
		FileItemCountLabel.Text = _
		 WeekScheduler.SelectedPage.Songs.Items.Count.ToString
		PlaylistItemCountLabel.Text = _
		 WeekScheduler.SelectedPage.Playlists.Items.Count.ToString
		SchedulerInfoPanel.Enabled = True
	End Sub

	Private Sub ShowSelectedItemInfoPanel()
		If Not SchedulerInfoPanel.Visible Then
			Dim ip As Controls.InfoPanel
			For Each ip In m_InfoPanels.Values
				ip.Enabled = False
				ip.Visible = False
			Next
			SchedulerInfoPanel.Visible = True
			SchedulerInfoPanel.Text = "Расписание"
		End If
		SchedulerInfoPanelLabel.Text = "Выбрано элементов"
		FileItemCountLabel.Text = WeekScheduler.SelectedPage.Songs.SelectedItems.Count.ToString
		PlaylistItemCountLabel.Text = WeekScheduler.SelectedPage.Playlists.SelectedItems.Count.ToString
		SchedulerInfoPanel.Enabled = True
	End Sub

	Private Sub ShowFileInfoPanel(ByVal selItem As Controls.SongItem)
		If (Not Me.FileInfoPanel.Visible) Then
			Dim ip As Controls.InfoPanel
			For Each ip In m_InfoPanels.Values
				ip.Enabled = False
				ip.Visible = False
			Next
			FileInfoPanel.Visible = True
		End If
		FileInfoPanel.Text = selItem.Text()
		' Опрос системного реестра для получения типа файла, если 
		' не указано, то это Windows Media File
		Application.DoEvents()
		Dim itemDescription As String = "Тип файла не определен"
		Dim key As String = ""
		' The file's extension leads to its ProgID, taken from the default value of the extension
		' key. The description is then the default value of the ProgID key, and stays "Тип файла
		' не определен" if nothing is found.
		Dim ext As String = IO.Path.GetExtension(selItem.Media.sourceURL)
		Dim extKey As RegistryKey = Microsoft.Win32.Registry.ClassesRoot.OpenSubKey(ext)
		If Not extKey Is Nothing Then
			key = CStr(extKey.GetValue(String.Empty, String.Empty))
			' When the default ProgID is this literal, the ProgID stored under Winamp_Back is used
			' instead.
			If key.ToLower().Equals("winamp.file") Then
				' Winamp может зарегистрироваться, но не мешать стандартному проигрывателю
				key = CStr(extKey.GetValue("Winamp_Back", String.Empty))
			End If
			Dim fileKey As RegistryKey = Nothing
			If key.Length > 0 Then
				fileKey = Microsoft.Win32.Registry.ClassesRoot.OpenSubKey(key)
			End If
			If Not fileKey Is Nothing Then
				itemDescription = CStr(fileKey.GetValue(String.Empty))
				fileKey.Close()
			Else    ' В случае если ключ не открылся, нужно сделать проверку на "<ext>file"
				' Builds the "<ext>file" fallback key by dropping the dot. For example ".wma"
				' becomes "wmafile".
				ext = ext.Substring(ext.IndexOf(".") + 1) + "file"
				fileKey = Microsoft.Win32.Registry.ClassesRoot.OpenSubKey(ext)
				If Not fileKey Is Nothing Then
					itemDescription = CStr(fileKey.GetValue(String.Empty))
					fileKey.Close()
				End If
			End If
			extKey.Close()
		End If
		FileDescriptionLabel.Text = itemDescription
		SongBeginTimePicker.Value = selItem.BeginTime
		FileVolumeTrack.Value = selItem.Volume
		' Runs after the panel fields are filled, so the jingle list and listen button match the
		' song now shown.
		SetJingleListItem()
		FileInfoPanel.Enabled = True
	End Sub

	Private Sub ShowPlaylistInfoPanel(ByVal selItem As Controls.PlaylistItem)
		If Not PlaylistInfoPanel.Visible Then
			Dim ip As Controls.InfoPanel
			For Each ip In m_InfoPanels.Values
				ip.Enabled = False
				ip.Visible = False
			Next
			PlaylistInfoPanel.Visible = True
		End If
		PlaylistInfoPanel.Text = selItem.Text()
		' Count and total duration come from the item's player playlist and DurationString; both
		' are read each time the panel is shown.
		PlaylistCountLabel.Text = String.Format("Количество элементов: {0}", selItem.Playlist.count())
		PlaylistTotalTimeLabel.Text = "Общее время звучания: " & selItem.DurationString
		PlaylistBeginTimePicker.Value = selItem.BeginTime
		PlaylistEndTimePicker.Value = selItem.EndTime
		FadeoutTimePicker.Value = selItem.FadeoutTime
		PlaylistVolumeTrack.Value = selItem.Settings.volume
		' The random check box mirrors only the shuffle mode; loop and autoRewind are not shown
		' here.
		chkRandome.Checked = selItem.Settings.getMode("shuffle")
		PlaylistInfoPanel.Enabled = True
	End Sub

	''' <summary>
	''' Header and body text are set only when the panel turns visible. TipInfoPanel_VisibleChanged
	''' then enables it.
	''' </summary>
	Private Sub ShowTipInfoPanel()
		If Not TipInfoPanel.Visible Then
			Dim ip As Controls.InfoPanel
			For Each ip In m_InfoPanels.Values
				ip.Enabled = False
				ip.Visible = False
			Next
			TipInfoPanel.Text = ПолезныеTips.Header
			TipOfDayText.Text = ПолезныеTips.Body
			TipInfoPanel.Visible = True
		End If
	End Sub

	Private Sub TipInfoPanel_VisibleChanged(ByVal sender As Object, _
	ByVal e As System.EventArgs) Handles TipInfoPanel.VisibleChanged
		' Runs on both showing and hiding, so the tip panel is enabled even after being hidden.
		TipInfoPanel.Enabled = True
	End Sub

	''' <summary>
	''' Only switches visibility; this method does not change UpdateInfoPanel's Enabled state.
	''' </summary>
	Private Sub ShowUpdateInfoPanel()
		If Not UpdateInfoPanel.Visible Then
			Dim ip As Controls.InfoPanel
			For Each ip In m_InfoPanels.Values
				ip.Enabled = False
				ip.Visible = False
			Next
			UpdateInfoPanel.Visible = True
		End If
	End Sub
#End Region

End Class
