Partial Public Class SchedulerPage
    Inherits UserControl

    'UserControl overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso Not (components Is Nothing) Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents Splitter1 As System.Windows.Forms.Splitter
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader6 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader7 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader8 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader9 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents ColumnHeader10 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ContextMenu1 As System.Windows.Forms.ContextMenu
    Friend WithEvents ImageList2 As System.Windows.Forms.ImageList
    Friend WithEvents PlaylistListView As Dalraria.Mixplay.Controls.ListBox
    Friend WithEvents SongListView As Dalraria.Mixplay.Controls.ListBox
    Friend WithEvents WarningPanel1 As Dalraria.Mixplay.Controls.WarningPanel
    Friend WithEvents WarningPanel2 As Dalraria.Mixplay.Controls.WarningPanel
    Friend WithEvents ContextMenu2 As System.Windows.Forms.ContextMenu
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(SchedulerPage))
        Me.Splitter1 = New System.Windows.Forms.Splitter()
        Me.PlaylistListView = New Dalraria.Mixplay.Controls.ListBox()
        Me.ColumnHeader6 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader7 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader8 = New System.Windows.Forms.ColumnHeader()
        Me.ImageList2 = New System.Windows.Forms.ImageList(Me.components)
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader4 = New System.Windows.Forms.ColumnHeader()
        Me.SongListView = New Dalraria.Mixplay.Controls.ListBox()
        Me.ColumnHeader5 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader9 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader10 = New System.Windows.Forms.ColumnHeader()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.WarningPanel1 = New Dalraria.Mixplay.Controls.WarningPanel()
        Me.ContextMenu1 = New System.Windows.Forms.ContextMenu()
        Me.MenuItem1 = New System.Windows.Forms.MenuItem()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.WarningPanel2 = New Dalraria.Mixplay.Controls.WarningPanel()
        Me.ContextMenu2 = New System.Windows.Forms.ContextMenu()
        Me.MenuItem2 = New System.Windows.Forms.MenuItem()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Splitter1
        '
        Me.Splitter1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Splitter1.Location = New System.Drawing.Point(0, 149)
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.Size = New System.Drawing.Size(472, 3)
        Me.Splitter1.TabIndex = 1
        Me.Splitter1.TabStop = False
        '
        'PlaylistListView
        '
        Me.PlaylistListView.AllowDrop = True
        Me.PlaylistListView.BackColor = System.Drawing.Color.FromArgb(CType(CType(237, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.PlaylistListView.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.PlaylistListView.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader6, Me.ColumnHeader7, Me.ColumnHeader8})
        Me.PlaylistListView.Description = "Расписание плейлистов"
        Me.PlaylistListView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PlaylistListView.FullRowSelect = True
        Me.PlaylistListView.LabelEdit = True
        Me.PlaylistListView.Location = New System.Drawing.Point(0, 32)
        Me.PlaylistListView.Name = "PlaylistListView"
        Me.PlaylistListView.Parent = Nothing
        Me.PlaylistListView.Size = New System.Drawing.Size(472, 72)
        Me.PlaylistListView.SmallImageList = Me.ImageList2
        Me.PlaylistListView.TabIndex = 1
        Me.PlaylistListView.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.Text = "Название плейлиста"
        Me.ColumnHeader6.Width = 280
        '
        'ColumnHeader7
        '
        Me.ColumnHeader7.Text = "Время начала"
        Me.ColumnHeader7.Width = 90
        '
        'ColumnHeader8
        '
        Me.ColumnHeader8.Text = "Время окончания"
        Me.ColumnHeader8.Width = 90
        '
        'ImageList2
        '
        Me.ImageList2.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.ImageList2.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImageList2.ImageStream = CType(resources.GetObject("ImageList2.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList2.TransparentColor = System.Drawing.Color.Transparent
        '
        'SongListView
        '
        Me.SongListView.AllowDrop = True
        Me.SongListView.BackColor = System.Drawing.Color.FromArgb(CType(CType(237, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.SongListView.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.SongListView.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader5, Me.ColumnHeader9, Me.ColumnHeader10})
        Me.SongListView.Description = "Расписание роликов"
        Me.SongListView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SongListView.FullRowSelect = True
        Me.SongListView.LabelEdit = True
        Me.SongListView.Location = New System.Drawing.Point(0, 32)
        Me.SongListView.Name = "SongListView"
        Me.SongListView.Parent = Nothing
        Me.SongListView.Size = New System.Drawing.Size(472, 117)
        Me.SongListView.SmallImageList = Me.ImageList1
        Me.SongListView.TabIndex = 0
        Me.SongListView.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "Название ролика"
        Me.ColumnHeader5.Width = 280
        '
        'ColumnHeader9
        '
        Me.ColumnHeader9.Text = "Время начала"
        Me.ColumnHeader9.Width = 90
        '
        'ColumnHeader10
        '
        Me.ColumnHeader10.Text = "Длительность"
        Me.ColumnHeader10.Width = 90
        '
        'ImageList1
        '
        Me.ImageList1.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.ImageList1.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        '
        'WarningPanel1
        '
        Me.WarningPanel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.WarningPanel1.ContextMenu = Me.ContextMenu1
        Me.WarningPanel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.WarningPanel1.Location = New System.Drawing.Point(0, 0)
        Me.WarningPanel1.Name = "WarningPanel1"
        Me.WarningPanel1.Size = New System.Drawing.Size(472, 32)
        Me.WarningPanel1.TabIndex = 4
        Me.WarningPanel1.Visible = False
        '
        'ContextMenu1
        '
        Me.ContextMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem1})
        '
        'MenuItem1
        '
        Me.MenuItem1.Index = 0
        Me.MenuItem1.Text = "Обновить"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.PlaylistListView)
        Me.Panel1.Controls.Add(Me.WarningPanel2)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 152)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(472, 104)
        Me.Panel1.TabIndex = 5
        '
        'WarningPanel2
        '
        Me.WarningPanel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.WarningPanel2.ContextMenu = Me.ContextMenu2
        Me.WarningPanel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.WarningPanel2.Location = New System.Drawing.Point(0, 0)
        Me.WarningPanel2.Name = "WarningPanel2"
        Me.WarningPanel2.Size = New System.Drawing.Size(472, 32)
        Me.WarningPanel2.TabIndex = 2
        Me.WarningPanel2.Visible = False
        '
        'ContextMenu2
        '
        Me.ContextMenu2.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem2})
        '
        'MenuItem2
        '
        Me.MenuItem2.Index = 0
        Me.MenuItem2.Text = "Обновить"
        '
        'SchedulerPage
        '
        Me.Controls.Add(Me.SongListView)
        Me.Controls.Add(Me.Splitter1)
        Me.Controls.Add(Me.WarningPanel1)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "SchedulerPage"
        Me.Size = New System.Drawing.Size(472, 256)
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
