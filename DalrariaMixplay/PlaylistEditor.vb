' A Windows Forms dialog for editing a Windows Media Player playlist held by a PlaylistItem:
' renaming it, adding files, removing rows and reordering rows with buttons or drag and drop. Load
' fills a ListView from the playlist, and each later edit changes the playlist and the ListView
' together, so that row N always shows media N. After adding or removing, CalculateDuration
' refreshes the total-time and item-count labels. The Playlist property must be set before the
' form is shown, because the Load handler reads it at once.
Imports System.ComponentModel
Imports WMPLib
Imports Dalraria.Mixplay.Controls
Imports System.Configuration

Public Class PlaylistEditor
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "


    Public Sub New()
        MyBase.New()

        'Этот вызов является обязательным для конструктора форм Windows Forms.
        InitializeComponent()
        ' The help file location is read from the application settings key HelpFilePath.
        HelpProvider.HelpNamespace = ConfigurationSettings.AppSettings("HelpFilePath")

    End Sub

#End Region
#Region " Свойства "
    ''' <summary>
    ''' The playlist being edited. Every handler changes it right away, and this form has no
    ''' separate save or cancel step.
    ''' </summary>
    Private m_Playlist As PlaylistItem
    Public Property Playlist() As PlaylistItem
        Get
            Return m_Playlist
        End Get
        Set(ByVal Value As PlaylistItem)
            m_Playlist = Value
        End Set
    End Property
#End Region

#Region " Методы "

    ''' <summary>
    ''' Fills the list from the existing playlist without appending anything, then shows the totals.
    ''' </summary>
    Private Sub Editor_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        PlaylistNameText.Text = m_Playlist.Text
        For i As Integer = 0 To m_Playlist.Playlist.count - 1
            ReadMedia(m_Playlist.Playlist.Item(i))
        Next
        CalculateDuration()
    End Sub

    ''' <summary>
    ''' Adds a display row only, for media that is already in the playlist. AddMedia is the version
    ''' that also appends.
    ''' </summary>
    Private Sub ReadMedia(ByVal mItem As IWMPMedia)
        Dim lViewItem As ListViewItem

        lViewItem = PlaylistView.Items.Add(mItem.name)
        lViewItem.ImageIndex = 0
        lViewItem.SubItems.Add(mItem.durationString)
    End Sub

    Private Sub AddMedia(ByVal mItem As IWMPMedia)
        Dim lViewItem As ListViewItem

        ' Appending to the playlist before adding the row keeps the row index equal to the media
        ' index.
        m_Playlist.Playlist.appendItem(mItem)

        lViewItem = PlaylistView.Items.Add(mItem.name)
        lViewItem.ImageIndex = 0
        lViewItem.SubItems.Add(mItem.durationString)
    End Sub

    Private Sub CalculateDuration()
        Dim i As Integer
        Dim lDuration As Double

        ' Runs from 1 to count and reads item i - 1, so every media item is summed once. An empty
        ' playlist gives a zero total.
        For i = 1 To m_Playlist.Playlist.count
            lDuration += m_Playlist.Playlist.Item(i - 1).duration
        Next

        ' The summed duration is scaled by the constant and passed to FromOADate, so the total is
        ' shown in long time-of-day format.
        DurationLabel.Text = "Общее время звучания: " & _
            Date.FromOADate(lDuration / 86399.80646443352).ToLongTimeString

        ItemCountLabel.Text = String.Format("Элементов: {0}", m_Playlist.Playlist.count)
    End Sub

    Private Sub PlaylistNameText_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PlaylistNameText.TextChanged
        Dim lText As String
        lText = sender.Text
        ' Blank or whitespace-only text is ignored, so the playlist keeps its last non-blank name.
        ' Otherwise the trimmed name is stored.
        If lText.Trim = "" Then Exit Sub
        m_Playlist.Text = lText.Trim
    End Sub

    Private Sub ДобавитьПункт(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        Dim lFileName As String
        ' This player instance is used only to turn each chosen file name into a media object.
        Dim mPlayer As New WindowsMediaPlayerClass()

        If OpenFileDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
            For Each lFileName In OpenFileDialog.FileNames
                AddMedia(mPlayer.newMedia(lFileName))
            Next
        End If
        ' Runs even when the dialog is cancelled, which just redraws the same totals.
        CalculateDuration()
    End Sub

    Private Sub УдалитьПункт(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRemove.Click
        Dim lselItem As ListViewItem
        Dim lmItem As IWMPMedia

        For Each lselItem In PlaylistView.SelectedItems
            ' The media is found by the row's index, which relies on the row and the playlist
            ' sharing the same order.
            lmItem = m_Playlist.Playlist.Item(lselItem.Index)
            m_Playlist.Playlist.removeItem(lmItem)
            PlaylistView.Items.RemoveAt(lselItem.Index)
        Next
        CalculateDuration()
    End Sub

    Private Sub ПунктВверх(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnUp.Click
        Dim lselItem As ListViewItem
        Dim lindex As Int32

        Try
            For Each lselItem In PlaylistView.SelectedItems
                lindex = lselItem.Index
                ' If the topmost selected row is already first, the whole move stops and nothing
                ' is shifted.
                If lindex = 0 Then Exit Sub
                ' Row N of PlaylistView must stay media N of m_Playlist, so the playlist moves
                ' first and a playlist that refuses the move leaves the row where it is.
                m_Playlist.Playlist.moveItem(lindex, lindex - 1)
                lselItem.Remove()
                PlaylistView.Items.Insert(lindex - 1, lselItem)
            Next
        Catch ex As Exception
        End Try
    End Sub

    Private Sub ПунктВниз(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDown.Click
        Dim lselItem As ListViewItem
        Dim lindex As Int32, i As Integer

        Try
            ' Goes from the last selected row to the first. Each lower row then moves before the
            ' row above it, so adjacent selected rows move down as a block.
            For i = PlaylistView.SelectedItems.Count - 1 To 0 Step -1
                lselItem = PlaylistView.SelectedItems(i)
                lindex = lselItem.Index
                ' If the lowest selected row is already last, nothing moves.
                If lindex = PlaylistView.Items.Count - 1 Then Exit Sub
                m_Playlist.Playlist.moveItem(lindex, lindex + 1)
                lselItem.Remove()
                PlaylistView.Items.Insert(lindex + 1, lselItem)
            Next
        Catch ex As Exception
        End Try
    End Sub

    Private Sub PlaylistView_ItemDrag(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemDragEventArgs) Handles PlaylistView.ItemDrag
        PlaylistView.DoDragDrop(PlaylistView.SelectedItems, DragDropEffects.Move)
    End Sub

    ''' <summary>
    ''' Only drags carrying a ListView's selected-item collection get the Move effect. Any other
    ''' data keeps the default effect.
    ''' </summary>
    Private Sub PlaylistView_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles PlaylistView.DragEnter
        Dim i As Integer

        For i = 0 To e.Data.GetFormats().Length - 1
            If e.Data.GetFormats()(i).Equals( _
                "System.Windows.Forms.ListView+SelectedListViewItemCollection") Then
                e.Effect = DragDropEffects.Move
            End If
        Next
    End Sub

    Private Sub PlaylistView_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles PlaylistView.DragDrop
        Dim i As Integer, lIndex As Integer

        If PlaylistView.SelectedItems.Count = 0 Then Exit Sub

        ' Drop coordinates arrive in screen space and are converted to find the row under the
        ' cursor. Dropping on empty space does nothing.
        Dim lPoint As Point = PlaylistView.PointToClient(New Point(e.X, e.Y))
        Dim DropItem As ListViewItem = PlaylistView.GetItemAt(lPoint.X, lPoint.Y)

        If DropItem Is Nothing Then Exit Sub

        lIndex = DropItem.Index

        Dim si(PlaylistView.SelectedItems.Count) As ListViewItem

        ' The selection is copied first, because inserting and removing rows changes the live
        ' selection.
        For i = 0 To PlaylistView.SelectedItems.Count - 1
            si(i) = PlaylistView.SelectedItems(i)
        Next

        For i = 0 To PlaylistView.SelectedItems.Count - 1
            Dim j As Integer
            Dim DragItem As ListViewItem = si(i)
            j = lIndex

            If j = DragItem.Index Then Exit Sub

            ' Example: dragging row 1 onto row 3 sets j = 4. The clone goes in at 4, moveItem(1,
            ' 3) runs, and removing the original leaves the clone at 3.
            If DragItem.Index < j Then
                j = j + 1
            Else
                ' Example: dragging row 3 onto row 1 gives j = 1. The clone is inserted at 1,
                ' which pushes the original to 4, so moveItem(4 - 1, 1) is called before the
                ' original is removed.
                j = lIndex + i
            End If

            Dim itm As ListViewItem = DragItem.Clone()

            PlaylistView.Items.Insert(j, itm)

            If lIndex < DragItem.Index Then
                m_Playlist.Playlist.moveItem(DragItem.Index - 1, j)
            Else
                m_Playlist.Playlist.moveItem(DragItem.Index, j - 1)
            End If

            PlaylistView.Items.Remove(DragItem)
        Next
    End Sub

    Private Sub PlaylistView_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles PlaylistView.KeyUp
        Select Case e.KeyValue
            ' Delete acts like the remove button. The remove handler does not use its arguments,
            ' so passing Nothing is enough.
            Case Keys.Delete
                УдалитьПункт(Nothing, Nothing)
        End Select
    End Sub

#End Region

End Class
