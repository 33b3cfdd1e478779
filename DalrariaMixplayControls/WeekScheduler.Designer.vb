Partial Class WeekScheduler
    Inherits System.Windows.Forms.UserControl

    'WeekScheduler переопределяет метод dispose для очистки списка компонентов.
    Protected Overloads Overrides Sub Dispose( ByVal disposing As Boolean )
        If disposing Then
            If Not ( components Is Nothing ) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose( disposing )
    End Sub

    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents SchedulerPage1 As SchedulerPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents SchedulerPage2 As SchedulerPage
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents SchedulerPage3 As SchedulerPage
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents SchedulerPage4 As SchedulerPage
    Friend WithEvents TabPage5 As System.Windows.Forms.TabPage
    Friend WithEvents SchedulerPage5 As SchedulerPage
    Friend WithEvents TabPage6 As System.Windows.Forms.TabPage
    Friend WithEvents SchedulerPage6 As SchedulerPage
    Friend WithEvents TabPage7 As System.Windows.Forms.TabPage
    Friend WithEvents SchedulerPage7 As SchedulerPage
    'Требуется для конструктора форм Windows.
    Private components As System.ComponentModel.IContainer

    'Примечание: следующая процедура является обязательной для конструктора форм Windows.
    'Для ее модификации используйте конструктор форм Windows. Не изменяйте ее с помощью редактора кода.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.SchedulerPage1 = New SchedulerPage(Me)
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.SchedulerPage2 = New SchedulerPage(Me)
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.SchedulerPage3 = New SchedulerPage(Me)
        Me.TabPage4 = New System.Windows.Forms.TabPage
        Me.SchedulerPage4 = New SchedulerPage(Me)
        Me.TabPage5 = New System.Windows.Forms.TabPage
        Me.SchedulerPage5 = New SchedulerPage(Me)
        Me.TabPage6 = New System.Windows.Forms.TabPage
        Me.SchedulerPage6 = New SchedulerPage(Me)
        Me.TabPage7 = New System.Windows.Forms.TabPage
        Me.SchedulerPage7 = New SchedulerPage(Me)
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.TabPage6.SuspendLayout()
        Me.TabPage7.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.Controls.Add(Me.TabPage6)
        Me.TabControl1.Controls.Add(Me.TabPage7)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(480, 354)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.SchedulerPage1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Size = New System.Drawing.Size(472, 328)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "понедельник"
        '
        'SchedulerPage1
        '
        Me.SchedulerPage1.Day = System.DayOfWeek.Monday
        Me.SchedulerPage1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SchedulerPage1.Location = New System.Drawing.Point(0, 0)
        Me.SchedulerPage1.Name = "SchedulerPage1"
        Me.SchedulerPage1.Size = New System.Drawing.Size(472, 328)
        Me.SchedulerPage1.TabIndex = 0
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.SchedulerPage2)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Size = New System.Drawing.Size(472, 328)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "вторник"
        '
        'SchedulerPage2
        '
        Me.SchedulerPage2.Day = System.DayOfWeek.Tuesday
        Me.SchedulerPage2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SchedulerPage2.Location = New System.Drawing.Point(0, 0)
        Me.SchedulerPage2.Name = "SchedulerPage2"
        Me.SchedulerPage2.Size = New System.Drawing.Size(472, 328)
        Me.SchedulerPage2.TabIndex = 0
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.SchedulerPage3)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(472, 328)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "среда"
        '
        'SchedulerPage3
        '
        Me.SchedulerPage3.Day = System.DayOfWeek.Wednesday
        Me.SchedulerPage3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SchedulerPage3.Location = New System.Drawing.Point(0, 0)
        Me.SchedulerPage3.Name = "SchedulerPage3"
        Me.SchedulerPage3.Size = New System.Drawing.Size(472, 328)
        Me.SchedulerPage3.TabIndex = 0
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.SchedulerPage4)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(472, 328)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "четверг"
        '
        'SchedulerPage4
        '
        Me.SchedulerPage4.Day = System.DayOfWeek.Thursday
        Me.SchedulerPage4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SchedulerPage4.Location = New System.Drawing.Point(0, 0)
        Me.SchedulerPage4.Name = "SchedulerPage4"
        Me.SchedulerPage4.Size = New System.Drawing.Size(472, 328)
        Me.SchedulerPage4.TabIndex = 0
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.SchedulerPage5)
        Me.TabPage5.Location = New System.Drawing.Point(4, 22)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Size = New System.Drawing.Size(472, 328)
        Me.TabPage5.TabIndex = 4
        Me.TabPage5.Text = "пятница"
        '
        'SchedulerPage5
        '
        Me.SchedulerPage5.Day = System.DayOfWeek.Friday
        Me.SchedulerPage5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SchedulerPage5.Location = New System.Drawing.Point(0, 0)
        Me.SchedulerPage5.Name = "SchedulerPage5"
        Me.SchedulerPage5.Size = New System.Drawing.Size(472, 328)
        Me.SchedulerPage5.TabIndex = 0
        '
        'TabPage6
        '
        Me.TabPage6.Controls.Add(Me.SchedulerPage6)
        Me.TabPage6.Location = New System.Drawing.Point(4, 22)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Size = New System.Drawing.Size(472, 328)
        Me.TabPage6.TabIndex = 5
        Me.TabPage6.Text = "суббота"
        '
        'SchedulerPage6
        '
        Me.SchedulerPage6.Day = System.DayOfWeek.Saturday
        Me.SchedulerPage6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SchedulerPage6.Location = New System.Drawing.Point(0, 0)
        Me.SchedulerPage6.Name = "SchedulerPage6"
        Me.SchedulerPage6.Size = New System.Drawing.Size(472, 328)
        Me.SchedulerPage6.TabIndex = 0
        '
        'TabPage7
        '
        Me.TabPage7.Controls.Add(Me.SchedulerPage7)
        Me.TabPage7.Location = New System.Drawing.Point(4, 22)
        Me.TabPage7.Name = "TabPage7"
        Me.TabPage7.Size = New System.Drawing.Size(472, 328)
        Me.TabPage7.TabIndex = 6
        Me.TabPage7.Text = "воскресенье"
        '
        'SchedulerPage7
        '
        Me.SchedulerPage7.Day = System.DayOfWeek.Sunday
        Me.SchedulerPage7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SchedulerPage7.Location = New System.Drawing.Point(0, 0)
        Me.SchedulerPage7.Name = "SchedulerPage7"
        Me.SchedulerPage7.Size = New System.Drawing.Size(472, 328)
        Me.SchedulerPage7.TabIndex = 0
        '
        'WeekScheduler
        '
        Me.Controls.Add(Me.TabControl1)
        Me.Name = "WeekScheduler"
        Me.Size = New System.Drawing.Size(480, 354)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage5.ResumeLayout(False)
        Me.TabPage6.ResumeLayout(False)
        Me.TabPage7.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
