Public Class AddPlaylistFromLibraryDialog
    Inherits System.Windows.Forms.Form

    Private m_PlaylistArray As WMPLib.IWMPPlaylistArray

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        DialogHelp.SetHelpString(Me.Playlists, "Список всех списков воспроизведений, входящих в библиотеку Window Media Player")
        DialogHelp.SetShowHelp(Me.Playlists, True)
        DialogHelp.SetHelpString(btnCancel, "Закрытие диалогового окна без выбора списка воспроизведений")
        DialogHelp.SetShowHelp(Me.btnCancel, True)
        DialogHelp.SetHelpString(Me.btnOk, "Закрытие диалогового окна с выбором списков воспроизведений")
        DialogHelp.SetShowHelp(Me.btnOk, True)

        ' This must run before Load, so that m_PlaylistArray is set when Load reads its count.
        LoadMediaLibrary()
    End Sub

    Private Sub LoadMediaLibrary()
        'Using COM automation create an instance to the Media Player
        Dim media_player As New WMPLib.WindowsMediaPlayerClass()
        'Get all play lists from Media Player
        m_PlaylistArray = media_player.playlistCollection.getAll()
    End Sub

    Public ReadOnly Property SelectedPlaylist() As Controls.PlaylistItem
        Get
            Dim myReturn As Controls.PlaylistItem
            ' MultiSelect is off, so this runs at most once, and with nothing selected the
            ' property returns Nothing.
            For Each play_item As ListViewItem In Me.Playlists.SelectedItems
                'Add the selected items to the playlist table
                Try
                    ' The list row index is used as the playlist array index, so the rows must
                    ' stay in the order Load added them.
                    myReturn = New Controls.PlaylistItem(m_PlaylistArray.Item(play_item.Index))
                Catch error_io As System.IO.IOException
                    MessageDialog.Show("Пункт '" + play_item.Text + "' не может быть добавлен. " + _
                    "Неизвестная ошибка библиотеки мультимедиа." + Chr(13) + _
                    "Ошибка '" + Err.Number.ToString + "'. " + _
                    Err.Description, "Библиотека WMPlayer")
                End Try
            Next
            Return myReturn
        End Get
    End Property


    Private Sub AddPlaylistFromLibraryDialog_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim i As Integer
        ' With an empty library lastIndex is -1 and the loop adds nothing.
        Dim lastIndex As Integer = m_PlaylistArray.count - 1
        'Adding items from playlist array into the playlistview box 
        For i = 0 To lastIndex
            Try
                ' Shows image 2 from Icons16 next to each name.
                Me.Playlists.Items.Add(m_PlaylistArray.Item(i).name, 2)
            Catch exc_2 As IO.IOException
                System.Console.Write(exc_2.Message)
            End Try
        Next
    End Sub
End Class
