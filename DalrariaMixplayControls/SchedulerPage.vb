' Hosts one weekday's pair of lists, songs and playlists, for a WeekScheduler. The page re-raises
' almost every event of the two inner ListBox controls as its own event, with itself as sender. A
' listener can therefore subscribe once per page and still tell which day's page fired. The
' constructor links each list to its own warning panel and remembers the owning scheduler.
' Activate brings the page forward by selecting the tab that holds it. Double-clicking a warning
' panel, or choosing the matching menu item, revalidates the begin times of that panel's list.
Imports System.ComponentModel

Partial Public Class SchedulerPage

    ''' <summary>
    ''' The owner is stored for the WeekScheduler property. Every setup step comes after
    ''' InitializeComponent because Songs and Playlists return the designer-created list controls,
    ''' which are Nothing until that call has run.
    ''' </summary>
    Public Sub New(ByVal owner As WeekScheduler)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        Playlists.Parent = Me
        Songs.Parent = Me
        ' The pairing is fixed: WarningPanel1 belongs to the song list and WarningPanel2 to the
        ' playlist list. The double-click handlers at the bottom of the class rely on the same
        ' pairing.
        Songs.SetWarningPanel(WarningPanel1)
        Playlists.SetWarningPanel(WarningPanel2)
        m_weekScheduler = owner
    End Sub

    '========================================================================================
    '                                   Class Events List
    '========================================================================================

#Region " Class Events List "

    ''' <summary>
    ''' Click is shared by both lists. The SchedulerPageEventArgs carries the list that was clicked,
    ''' so a listener can tell songs from playlists.
    ''' </summary>
    Public Event Click(ByVal sender As SchedulerPage, ByVal e As SchedulerPageEventArgs)
    ''' <summary>
    ''' The NullItemSelected events are forwarded only after the page confirms that the list's
    ''' selection really is empty.
    ''' </summary>
    Public Event PlaylistNullItemSelected(ByVal sender As SchedulerPage, ByVal e As System.EventArgs)
    Public Event SongNullItemSelected(ByVal sender As SchedulerPage, ByVal e As System.EventArgs)

    Public Event SongItemCountChanged(ByVal sender As SchedulerPage, ByVal e As System.EventArgs)
    Public Event PlaylistItemCountChanged(ByVal sender As SchedulerPage, ByVal e As System.EventArgs)
    ''' <summary>
    ''' Only the playlist list's duration result is forwarded. The song list's EndCalculateDuration
    ''' is not handled in this class.
    ''' </summary>
    Public Event PlaylistEndCalculateDuration(ByVal sender As SchedulerPage, ByVal e As EndCalculateDurationEventArgs)

    Public Event SongColumnClick(ByVal sender As SchedulerPage, ByVal e As ColumnClickEventArgs)
    Public Event SongDragEnter(ByVal sender As SchedulerPage, ByVal e As System.Windows.Forms.DragEventArgs)
    Public Event PlaylistColumnClick(ByVal sender As SchedulerPage, ByVal e As ColumnClickEventArgs)
    Public Event SongTitleChanged(ByVal sender As SchedulerPage, ByVal e As LabelEditEventArgs)
    Public Event PlaylistSelectedIndexChanged(ByVal sender As SchedulerPage, ByVal e As EventArgs)
    Public Event SongSelectedIndexChanged(ByVal sender As SchedulerPage, ByVal e As EventArgs)
    Public Event PlaylistItemActivate(ByVal sender As SchedulerPage, ByVal e As EventArgs)
    Public Event SongItemActivate(ByVal sender As SchedulerPage, ByVal e As EventArgs)
    Public Event SongDragDrop(ByVal sender As SchedulerPage, ByVal e As System.Windows.Forms.DragEventArgs)

    Public Event SongListGotFocus(ByVal sender As SchedulerPage, ByVal e As EventArgs)
    Public Event PlaylistListGotFocus(ByVal sender As SchedulerPage, ByVal e As EventArgs)
    ''' <summary>
    ''' JingleIndexChanged has no inner control event behind it. It is raised only when assembly
    ''' code calls OnJingleIndexChanged.
    ''' </summary>
    Public Event JingleIndexChanged(ByVal sender As SchedulerPage, ByVal e As System.EventArgs)
    Public Event PlaylistTitleChanged(ByVal sender As SchedulerPage, ByVal e As System.Windows.Forms.LabelEditEventArgs)
    Public Event SongItemDrag(ByVal sender As SchedulerPage, ByVal e As System.Windows.Forms.ItemDragEventArgs)
    Public Event PlaylistDragDrop(ByVal sender As SchedulerPage, ByVal e As System.Windows.Forms.DragEventArgs)
    Public Event PlaylistDragEnter(ByVal sender As SchedulerPage, ByVal e As System.Windows.Forms.DragEventArgs)
    Public Event PlaylistItemDrag(ByVal sender As SchedulerPage, ByVal e As System.Windows.Forms.ItemDragEventArgs)

#End Region

    '========================================================================================
    '                               Class Functions
    '========================================================================================

#Region " Class Functions "

    ''' <summary>
    ''' This assumes the page sits in a TabPage whose parent is a TabControl. In any other layout
    ''' the CType casts throw, and on an unparented page Me.Parent is Nothing.
    ''' </summary>
    Public Sub Activate()
        CType(Me.Parent.Parent, TabControl).SelectedTab = CType(Me.Parent, TabPage)
    End Sub

#End Region

    '========================================================================================
    '                               Class Data Members
    '========================================================================================

#Region " Class Data Members "

    ''' <summary>
    ''' The day is only stored here and returned through the Day property. Nothing else in this
    ''' class reads it.
    ''' </summary>
    Dim m_Day As DayOfWeek
    Private m_weekScheduler As WeekScheduler

#End Region

    '========================================================================================
    '                               Class Properties Data Members
    '========================================================================================

#Region " Class Properties Data Members "

    ''' <summary>
    ''' Shadows hides Control.BackColor only for callers that hold a SchedulerPage-typed reference;
    ''' through a Control reference the base property is used instead. The getter reports the song
    ''' list's color because the setter always gives both lists the same value.
    ''' </summary>
    Public Shadows Property BackColor() As System.Drawing.Color
        Get
            Return SongListView.BackColor
        End Get
        Set(ByVal Value As System.Drawing.Color)
            SongListView.BackColor = Value
            PlaylistListView.BackColor = Value
        End Set
    End Property

    ''' <summary>
    ''' The attributes place Day in the designer's property grid under a category.
    ''' RefreshProperties.All makes the grid re-read every property after a change.
    ''' </summary>
    <Description("День недели в расписании"), _
    Category("Дополнительно"), _
    RefreshProperties(RefreshProperties.All)> _
    Public Property [Day]() As System.DayOfWeek
        Get
            Return m_Day
        End Get
        Set(ByVal Value As System.DayOfWeek)
            m_Day = Value
        End Set
    End Property

    ''' <summary>
    ''' Songs hands out the designer's SongListView itself. Callers can change its items but cannot
    ''' replace the control.
    ''' </summary>
    <Description("Список аудио файлов"), _
    Category("Дополнительно"), _
    RefreshProperties(RefreshProperties.All)> _
    Public ReadOnly Property Songs() As ListBox
        Get
            Return SongListView
        End Get
    End Property

    <Description("Список плейлистов"), _
    Category("Дополнительно"), _
    RefreshProperties(RefreshProperties.All)> _
    Public ReadOnly Property Playlists() As ListBox
        Get
            Return PlaylistListView
        End Get
    End Property
    ''' <summary>
    ''' This returns the owner passed to the constructor. It is never reassigned.
    ''' </summary>
    Public ReadOnly Property WeekScheduler() As WeekScheduler
        Get
            Return m_weekScheduler
        End Get
    End Property
#End Region

    '========================================================================================
    '                               Class Events old
    '========================================================================================

#Region " Class Events old "

    Private Sub SongListView_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SongListView.Click
        ' Sender is cast to the project's ListBox type, which is always true here because only the
        ' two list controls are wired to these handlers.
        RaiseEvent Click(Me, New SchedulerPageEventArgs(CType(sender, Controls.ListBox)))
    End Sub

    Private Sub PlaylistListView_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PlaylistListView.Click
        RaiseEvent Click(Me, New SchedulerPageEventArgs(CType(sender, Controls.ListBox)))
    End Sub

    Private Sub SongListView_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles SongListView.GotFocus
        RaiseEvent SongListGotFocus(Me, e)
    End Sub

    Private Sub PlaylistListView_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles PlaylistListView.GotFocus
        RaiseEvent PlaylistListGotFocus(Me, e)
    End Sub

    Private Sub PlaylistListView_ItemActivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles PlaylistListView.ItemActivate
        RaiseEvent PlaylistItemActivate(Me, e)
    End Sub

    Private Sub SongListView_ItemActivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles SongListView.ItemActivate
        RaiseEvent SongItemActivate(Me, e)
    End Sub

    Protected Sub OnPlaylistSelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles PlaylistListView.SelectedIndexChanged
        ' Sender is typed Object, so SelectedIndices is resolved late-bound at run time. A change
        ' that leaves nothing selected is not forwarded; listeners see only changes to a real
        ' selection.
        If sender.SelectedIndices.Count > 0 Then
            RaiseEvent PlaylistSelectedIndexChanged(Me, e)
        End If
    End Sub

    Protected Sub OnSongSelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SongListView.SelectedIndexChanged
        ' The same rule applies to the song list: a selection change that leaves nothing selected
        ' is dropped.
        If sender.SelectedIndices.Count > 0 Then
            RaiseEvent SongSelectedIndexChanged(Me, e)
        End If
    End Sub

    ''' <summary>
    ''' AfterLabelEdit is renamed to TitleChanged on the way out. The original LabelEditEventArgs is
    ''' passed through unchanged, so listeners can still read the new label or cancel the edit.
    ''' </summary>
    Private Sub PlaylistListView_TitleChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.LabelEditEventArgs) Handles PlaylistListView.AfterLabelEdit
        RaiseEvent PlaylistTitleChanged(Me, e)
    End Sub

    Private Sub SongListView_TitleChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.LabelEditEventArgs) Handles SongListView.AfterLabelEdit
        RaiseEvent SongTitleChanged(Me, e)
    End Sub

    Private Sub PlaylistListView_NullSelected(ByVal sender As ListBox, ByVal e As System.EventArgs) Handles PlaylistListView.NullItemSelected
        ' The empty selection is checked again before forwarding. A NullItemSelected raised while
        ' items are still selected therefore never reaches listeners.
        If sender.SelectedItems.Count = 0 Then
            RaiseEvent PlaylistNullItemSelected(Me, e)
        End If
    End Sub

    Private Sub SongListView_NullSelected(ByVal sender As ListBox, ByVal e As System.EventArgs) Handles SongListView.NullItemSelected
        If sender.SelectedItems.Count = 0 Then
            RaiseEvent SongNullItemSelected(Me, e)
        End If
    End Sub

    Private Sub SongListView_ColumnClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles SongListView.ColumnClick
        RaiseEvent SongColumnClick(Me, e)
    End Sub

    Private Sub PlaylistListView_ColumnClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles PlaylistListView.ColumnClick
        RaiseEvent PlaylistColumnClick(Me, e)
    End Sub

    ''' <summary>
    ''' All the drag events pass the original DragEventArgs along. Effects set by a listener in
    ''' DragEnter therefore still reach the inner list.
    ''' </summary>
    Private Sub SongListView_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles SongListView.DragDrop
        RaiseEvent SongDragDrop(Me, e)
    End Sub

    Private Sub PlaylistListView_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles PlaylistListView.DragDrop
        RaiseEvent PlaylistDragDrop(Me, e)
    End Sub

    Private Sub SongListView_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles SongListView.DragEnter
        RaiseEvent SongDragEnter(Me, e)
    End Sub

    Private Sub PlaylistListView_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles PlaylistListView.DragEnter
        RaiseEvent PlaylistDragEnter(Me, e)
    End Sub

    Private Sub SongListView_ItemDrag(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemDragEventArgs) Handles SongListView.ItemDrag
        RaiseEvent SongItemDrag(Me, e)
    End Sub

    Private Sub PlaylistListView_ItemDrag(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemDragEventArgs) Handles PlaylistListView.ItemDrag
        RaiseEvent PlaylistItemDrag(Me, e)
    End Sub

    Private Sub PlaylistListView_EndCalculateDuration(ByVal sender As Dalraria.Mixplay.Controls.ListBox, ByVal e As Dalraria.Mixplay.Controls.EndCalculateDurationEventArgs) Handles PlaylistListView.EndCalculateDuration
        RaiseEvent PlaylistEndCalculateDuration(Me, e)
    End Sub

    ''' <summary>
    ''' This is Friend and takes no arguments. It exists so other code in the assembly can raise
    ''' JingleIndexChanged with this page as sender.
    ''' </summary>
    Friend Sub OnJingleIndexChanged()
        RaiseEvent JingleIndexChanged(Me, New System.EventArgs)
    End Sub

    ''' <summary>
    ''' The count-change events are forwarded without any filtering, including changes down to zero
    ''' items.
    ''' </summary>
    Private Sub SongListView_ItemCountChanged(ByVal sender As Dalraria.Mixplay.Controls.ListBox, ByVal e As System.EventArgs) Handles SongListView.ItemCountChanged
        RaiseEvent SongItemCountChanged(Me, e)
    End Sub

    Private Sub PlaylistListView_ItemCountChanged(ByVal sender As Dalraria.Mixplay.Controls.ListBox, ByVal e As System.EventArgs) Handles PlaylistListView.ItemCountChanged
        RaiseEvent PlaylistItemCountChanged(Me, e)
    End Sub
#End Region

    ''' <summary>
    ''' The context menu item and a double-click on the songs' warning panel both run the same
    ''' begin-time validation on the song list.
    ''' </summary>
    Private Sub MenuItem1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem1.Click, WarningPanel1.DoubleClick
        Songs.Validator.ValidateBeginTime()
    End Sub

    ''' <summary>
    ''' This mirrors the handler above for the playlist list and its warning panel, WarningPanel2.
    ''' </summary>
    Private Sub MenuItem2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem2.Click, WarningPanel2.DoubleClick
        Playlists.Validator.ValidateBeginTime()
    End Sub
End Class
