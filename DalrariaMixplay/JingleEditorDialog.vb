' Lets the user edit a jingle list in a modal dialog. The caller passes a JingleItemCollection to
' the ShowDialog overload, and the Load handler fills the list view from it. The add, remove, up,
' down and drag-drop handlers then change the list view and the collection together. List view
' rows are kept at the same indexes as the collection's items, since every edit reaches the
' collection through a row's index. The collection is edited in place, and IsChanged reports
' whether any edit was made.
Imports Dalraria.Mixplay.Controls.WeekScheduler
Imports Dalraria.Mixplay.Controls

Public Class JingleEditorDialog

    Private m_jingles As JingleItemCollection
    ''' <summary>
    ''' Set to True by each add, remove or move, and never reset while the dialog is open.
    ''' </summary>
    Private m_isChanged As Boolean = False

    Public Sub New()
        MyBase.New()

        'Обязательно для дизайнера форм
        InitializeComponent()
    End Sub

    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click

        Dim dialog As New OpenFileDialog

        With dialog
            .Title = "Открыть файл джингла"
            .Filter = "Файлы MP3 (*.mp3)|*.mp3|Файлы Windows Media Audio (*.wma)|*.wma|Файлы WAV (*.wav)|*.wav|Файлы MIDI (*.mid;*.midi)|*.mid;*.midi|Все аудио файлы (*.wav;*.wma;*.mp3;*.mid;*.midi)|*.wav;*.wma;*.mp3;*.mid;*.midi"
            ' Filter indexes count from 1, so 5 preselects the last entry, all audio files.
            .FilterIndex = 5
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                Dim item As JingleItem = m_jingles.Add(New JingleItem(.FileName))

                Dim vitem As New ListViewItem(item.Name)
                vitem.SubItems.Add(item.DurationString)
                vitem.StateImageIndex = 0

                JingleListView.Items.Add(vitem)

                m_isChanged = True
                CountLabel.Text = "Количество: " & m_jingles.Count
            End If
        End With

    End Sub

    ''' <summary>
    ''' Use this overload rather than the base ShowDialog, because the Load handler enumerates
    ''' m_jingles and needs it set first.
    ''' </summary>
    Public Overloads Function ShowDialog(ByVal jingles As JingleItemCollection) As Windows.Forms.DialogResult

        m_jingles = jingles

        Return ShowDialog()

    End Function

    Public ReadOnly Property IsChanged() As Boolean
        Get
            Return m_isChanged
        End Get
    End Property

    Public ReadOnly Property Jingles() As JingleItemCollection
        Get
            Return m_jingles
        End Get
    End Property

    Private Sub JingleEditorDialog_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        For Each item As JingleItem In m_jingles
            Dim vitem As New ListViewItem(item.Name)
            vitem.SubItems.Add(item.DurationString)
            vitem.StateImageIndex = 0

            JingleListView.Items.Add(vitem)

            CountLabel.Text = "Количество: " & m_jingles.Count

        Next
    End Sub

    Private Sub btnRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemove.Click, MenuRemove.Click
        Dim iv As ListViewItem
        Dim j As Integer

        ' Walks the selection from its highest index down, so removing a row never shifts a
        ' selected row still waiting to be removed. For example, selected rows 1 and 3 are removed
        ' as 3, then 1.
        For i As Integer = JingleListView.SelectedItems.Count - 1 To 0 Step -1
            iv = JingleListView.SelectedItems(i)
            j = iv.Index
            JingleListView.Items.RemoveAt(j)
            m_jingles.RemoveAt(j)
            m_isChanged = True
            CountLabel.Text = "Количество: " & m_jingles.Count
        Next
    End Sub

    Private Sub btnUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUp.Click
        Try
            For Each item As ListViewItem In JingleListView.SelectedItems
                Dim i As Integer = item.Index
                ' If a selected row is already at the top, the loop stops and nothing further
                ' moves.
                If i = 0 Then
                    Exit For
                End If
                item.Remove()
                JingleListView.Items.Insert(i - 1, item)
                m_jingles.MoveItem(i, i - 1)
                m_isChanged = True
            Next
        Catch ex As Exception
        End Try
    End Sub

    Private Sub btnDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDown.Click
        Try
            ' Runs from the last selected row back, so with rows 2 and 3 selected, 3 moves to 4
            ' before 2 moves to 3. A selected bottom row stops the loop.
            For i As Integer = JingleListView.SelectedItems.Count - 1 To 0 Step -1
                Dim item As ListViewItem = JingleListView.SelectedItems(i)
                Dim j As Integer = item.Index
                If j = JingleListView.Items.Count - 1 Then
                    Exit For
                End If
                item.Remove()
                JingleListView.Items.Insert(j + 1, item)
                m_jingles.MoveItem(j, j + 1)
                m_isChanged = True
            Next
        Catch ex As Exception
        End Try
    End Sub

    Private Sub JingleListView_ItemDrag(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemDragEventArgs) Handles JingleListView.ItemDrag

        JingleListView.DoDragDrop(JingleListView.SelectedItems, DragDropEffects.Move)

    End Sub

    Private Sub JingleListView_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles JingleListView.DragEnter

        For index As Integer = 0 To e.Data.GetFormats.Length - 1
            ' Only a dragged ListView selection, such as the one ItemDrag starts, gets the Move
            ' effect. Any other data keeps no effect and cannot be dropped.
            If e.Data.GetFormats(index).Equals("System.Windows.Forms.ListView+SelectedListViewItemCollection") Then
                e.Effect = DragDropEffects.Move
            End If
        Next

    End Sub

    Private Sub JingleListView_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles JingleListView.DragDrop
        If JingleListView.SelectedItems.Count = 0 Then Return

        With JingleListView

            Dim screenPoint As New Point(e.X, e.Y)
            ' Drop coordinates arrive in screen space, so they are mapped to the client area
            ' before looking up the row. A drop on empty space does nothing.
            Dim clientPoint As Point = .PointToClient(screenPoint)
            Dim targetItem As ListViewItem = JingleListView.GetItemAt(clientPoint.X, clientPoint.Y)

            If targetItem Is Nothing Then Return

            Dim itemIndex As Integer = targetItem.Index
            Dim selectedItems(JingleListView.SelectedItems.Count) As ListViewItem

            Dim i, j As Integer

            ' Copies the selection first, because inserting clones and removing originals changes
            ' the rows the loop works on.
            For i = 0 To JingleListView.SelectedItems.Count - 1
                selectedItems(i) = JingleListView.SelectedItems(i)
            Next

            For i = 0 To JingleListView.SelectedItems.Count - 1
                Dim item As ListViewItem = selectedItems(i)

                j = itemIndex

                ' Dropping onto a selected row stops the whole move, and rows handled earlier stay
                ' moved.
                If j = item.Index Then Return

                ' A row above the target goes just after it. A row below goes at the target plus
                ' its place in the selection, which keeps dragged rows in order.
                If (item.Index < j) Then
                    j += 1
                Else
                    j = itemIndex + i
                End If

                Dim clone As ListViewItem = CType(item.Clone, ListViewItem)

                clone.StateImageIndex = 0

                JingleListView.Items.Insert(j, clone)

                ' Inserting the clone pushed a row from below the target down by one, hence Index
                ' - 1: row 5 dropped on 2 gives MoveItem(5, 2). A row from above was not shifted,
                ' but once it is removed the clone sits one place higher: row 1 dropped on 4 is
                ' inserted at 5 and gives MoveItem(1, 4).
                If itemIndex < item.Index Then
                    m_jingles.MoveItem(item.Index - 1, j)
                Else
                    m_jingles.MoveItem(item.Index, j - 1)
                End If


                JingleListView.Items.Remove(item)
            Next

            m_isChanged = True

        End With

    End Sub

    Private Sub JingleListView_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles JingleListView.MouseUp

        ' The Remove menu entry is shown and enabled only when the mouse is released over a row.
        If JingleListView.GetItemAt(e.X, e.Y) Is Nothing Then
            MenuRemove.Visible = False
        Else
            MenuRemove.Visible = True
        End If

        MenuRemove.Enabled = MenuRemove.Visible

    End Sub

End Class
