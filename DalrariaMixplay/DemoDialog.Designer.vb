Partial Public Class DemoDialog
	Inherits System.Windows.Forms.Form

	'Form overrides dispose to clean up the component list.
	Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
		If disposing Then
			If Not (components Is Nothing) Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(disposing)
	End Sub

	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer

	Friend WithEvents Label1 As System.Windows.Forms.Label
	Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
	Friend WithEvents Panel1 As System.Windows.Forms.Panel
	Friend WithEvents RegNumBox As System.Windows.Forms.TextBox
	Friend WithEvents Label3 As System.Windows.Forms.Label
	Friend WithEvents CompIDBox As System.Windows.Forms.TextBox
	Friend WithEvents Button1 As System.Windows.Forms.Button
	Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
	Friend WithEvents Label4 As System.Windows.Forms.Label
	Friend WithEvents Label6 As System.Windows.Forms.Label
	Friend WithEvents btnNext As System.Windows.Forms.Button
	Friend WithEvents btnBack As System.Windows.Forms.Button
	Friend WithEvents Step1Panel As System.Windows.Forms.Panel
	Friend WithEvents StepLabel As System.Windows.Forms.Label
	Friend WithEvents Step2Panel As System.Windows.Forms.Panel
	Friend WithEvents Label5 As System.Windows.Forms.Label
	Friend WithEvents LinkLabel2 As System.Windows.Forms.LinkLabel
	Friend WithEvents Label7 As System.Windows.Forms.Label
	Friend WithEvents EmailLabel As System.Windows.Forms.Label
	Friend WithEvents Label8 As System.Windows.Forms.Label
	Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
	Friend WithEvents Step3Panel As System.Windows.Forms.Panel
	Friend WithEvents Label9 As System.Windows.Forms.Label
	Friend WithEvents Label2 As System.Windows.Forms.Label

	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
           Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(DemoDialog))
           Me.Label1 = New System.Windows.Forms.Label
           Me.PictureBox1 = New System.Windows.Forms.PictureBox
           Me.Panel1 = New System.Windows.Forms.Panel
           Me.RegNumBox = New System.Windows.Forms.TextBox
           Me.CompIDBox = New System.Windows.Forms.TextBox
           Me.Label3 = New System.Windows.Forms.Label
           Me.Button1 = New System.Windows.Forms.Button
           Me.PictureBox2 = New System.Windows.Forms.PictureBox
           Me.Label4 = New System.Windows.Forms.Label
           Me.StepLabel = New System.Windows.Forms.Label
           Me.btnNext = New System.Windows.Forms.Button
           Me.btnBack = New System.Windows.Forms.Button
           Me.Step1Panel = New System.Windows.Forms.Panel
           Me.Label6 = New System.Windows.Forms.Label
           Me.Step2Panel = New System.Windows.Forms.Panel
           Me.EmailLabel = New System.Windows.Forms.Label
           Me.Label7 = New System.Windows.Forms.Label
           Me.LinkLabel2 = New System.Windows.Forms.LinkLabel
           Me.Label5 = New System.Windows.Forms.Label
           Me.Label8 = New System.Windows.Forms.Label
           Me.LinkLabel1 = New System.Windows.Forms.LinkLabel
           Me.Step3Panel = New System.Windows.Forms.Panel
           Me.Label9 = New System.Windows.Forms.Label
           Me.Label2 = New System.Windows.Forms.Label
           Me.Panel1.SuspendLayout()
           Me.Step1Panel.SuspendLayout()
           Me.Step2Panel.SuspendLayout()
           Me.Step3Panel.SuspendLayout()
           Me.SuspendLayout()
           '
           'Label1
           '
           Me.Label1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top _
                       Or System.Windows.Forms.AnchorStyles.Left) _
                       Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
           Me.Label1.ForeColor = System.Drawing.Color.White
           Me.Label1.Location = New System.Drawing.Point(8, 8)
           Me.Label1.Name = "Label1"
           Me.Label1.Size = New System.Drawing.Size(448, 48)
           Me.Label1.TabIndex = 0
           Me.Label1.Text = "Эта программа работает в демонстрационном режиме. Вы сможете использовать ее неп" & _
               "рерывно только 30 минут. По истечении этого времени программа будет закрыта. Дл" & _
               "я продолжения работы ее следует запустить повторно."
           '
           'PictureBox1
           '
           Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
           Me.PictureBox1.Location = New System.Drawing.Point(472, 8)
           Me.PictureBox1.Name = "PictureBox1"
           Me.PictureBox1.Size = New System.Drawing.Size(32, 32)
           Me.PictureBox1.TabIndex = 1
           Me.PictureBox1.TabStop = False
           '
           'Panel1
           '
           Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(127, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(204, Byte), Integer))
           Me.Panel1.Controls.Add(Me.Label1)
           Me.Panel1.Controls.Add(Me.PictureBox1)
           Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
           Me.Panel1.Location = New System.Drawing.Point(0, 0)
           Me.Panel1.Name = "Panel1"
           Me.Panel1.Size = New System.Drawing.Size(514, 56)
           Me.Panel1.TabIndex = 2
           '
           'RegNumBox
           '
           Me.RegNumBox.Location = New System.Drawing.Point(8, 56)
           Me.RegNumBox.MaxLength = 24
           Me.RegNumBox.Name = "RegNumBox"
           Me.RegNumBox.Size = New System.Drawing.Size(320, 20)
           Me.RegNumBox.TabIndex = 1
           Me.RegNumBox.Text = ""
           Me.RegNumBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
           '
           'CompIDBox
           '
           Me.CompIDBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top _
                       Or System.Windows.Forms.AnchorStyles.Left) _
                       Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
           Me.CompIDBox.Location = New System.Drawing.Point(8, 40)
           Me.CompIDBox.Name = "CompIDBox"
           Me.CompIDBox.ReadOnly = True
           Me.CompIDBox.Size = New System.Drawing.Size(320, 20)
           Me.CompIDBox.TabIndex = 1
           Me.CompIDBox.Text = "none"
           Me.CompIDBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
           '
           'Label3
           '
           Me.Label3.Location = New System.Drawing.Point(8, 64)
           Me.Label3.Name = "Label3"
           Me.Label3.Size = New System.Drawing.Size(320, 32)
           Me.Label3.TabIndex = 0
           Me.Label3.Text = "Скопируйте и отправьте этот код производителю одним из следущих способом:"
           '
           'Button1
           '
           Me.Button1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
           Me.Button1.DialogResult = System.Windows.Forms.DialogResult.Cancel
           Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.System
           Me.Button1.Location = New System.Drawing.Point(424, 320)
           Me.Button1.Name = "Button1"
           Me.Button1.TabIndex = 1
           Me.Button1.Text = "DEMO"
           '
           'PictureBox2
           '
           Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
           Me.PictureBox2.Location = New System.Drawing.Point(0, 56)
           Me.PictureBox2.Name = "PictureBox2"
           Me.PictureBox2.Size = New System.Drawing.Size(174, 300)
           Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
           Me.PictureBox2.TabIndex = 6
           Me.PictureBox2.TabStop = False
           '
           'Label4
           '
           Me.Label4.AutoSize = True
           Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
           Me.Label4.Location = New System.Drawing.Point(184, 64)
           Me.Label4.Name = "Label4"
           Me.Label4.Size = New System.Drawing.Size(217, 28)
           Me.Label4.TabIndex = 7
           Me.Label4.Text = "Мастер регистрации"
           '
           'StepLabel
           '
           Me.StepLabel.AutoSize = True
           Me.StepLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
           Me.StepLabel.Location = New System.Drawing.Point(184, 96)
           Me.StepLabel.Name = "StepLabel"
           Me.StepLabel.Size = New System.Drawing.Size(60, 22)
           Me.StepLabel.TabIndex = 8
           Me.StepLabel.Text = "Шаг {0}"
           '
           'btnNext
           '
           Me.btnNext.FlatStyle = System.Windows.Forms.FlatStyle.System
           Me.btnNext.Location = New System.Drawing.Point(336, 320)
           Me.btnNext.Name = "btnNext"
           Me.btnNext.TabIndex = 0
           Me.btnNext.Text = "Далее >"
           '
           'btnBack
           '
           Me.btnBack.FlatStyle = System.Windows.Forms.FlatStyle.System
           Me.btnBack.Location = New System.Drawing.Point(256, 320)
           Me.btnBack.Name = "btnBack"
           Me.btnBack.TabIndex = 2
           Me.btnBack.Text = "< Назад"
           '
           'Step1Panel
           '
           Me.Step1Panel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top _
                       Or System.Windows.Forms.AnchorStyles.Left) _
                       Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
           Me.Step1Panel.Controls.Add(Me.Label6)
           Me.Step1Panel.Location = New System.Drawing.Point(176, 120)
           Me.Step1Panel.Name = "Step1Panel"
           Me.Step1Panel.Size = New System.Drawing.Size(336, 64)
           Me.Step1Panel.TabIndex = 9
           '
           'Label6
           '
           Me.Label6.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top _
                       Or System.Windows.Forms.AnchorStyles.Left) _
                       Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
           Me.Label6.Location = New System.Drawing.Point(8, 8)
           Me.Label6.Name = "Label6"
           Me.Label6.Size = New System.Drawing.Size(320, 48)
           Me.Label6.TabIndex = 0
           Me.Label6.Text = "Для продолжения работы в демонстрационном режиме нажмите кнопку ""DEMO"". Для получ" & _
               "ения и ввода регистрационного ключа нажмите кнопку ""Далее""."
           '
           'Step2Panel
           '
           Me.Step2Panel.Controls.Add(Me.LinkLabel1)
           Me.Step2Panel.Controls.Add(Me.Label8)
           Me.Step2Panel.Controls.Add(Me.EmailLabel)
           Me.Step2Panel.Controls.Add(Me.Label7)
           Me.Step2Panel.Controls.Add(Me.LinkLabel2)
           Me.Step2Panel.Controls.Add(Me.Label5)
           Me.Step2Panel.Controls.Add(Me.CompIDBox)
           Me.Step2Panel.Controls.Add(Me.Label3)
           Me.Step2Panel.Location = New System.Drawing.Point(176, 120)
           Me.Step2Panel.Name = "Step2Panel"
           Me.Step2Panel.Size = New System.Drawing.Size(336, 192)
           Me.Step2Panel.TabIndex = 10
           '
           'EmailLabel
           '
           Me.EmailLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
           Me.EmailLabel.Location = New System.Drawing.Point(40, 128)
           Me.EmailLabel.Name = "EmailLabel"
           Me.EmailLabel.Size = New System.Drawing.Size(152, 16)
           Me.EmailLabel.TabIndex = 5
           Me.EmailLabel.Text = "{0}"
           '
           'Label7
           '
           Me.Label7.Location = New System.Drawing.Point(24, 112)
           Me.Label7.Name = "Label7"
           Me.Label7.Size = New System.Drawing.Size(304, 16)
           Me.Label7.TabIndex = 4
           Me.Label7.Text = "2. Послать код электронной почтой по адресу:"
           '
           'LinkLabel2
           '
           Me.LinkLabel2.Location = New System.Drawing.Point(24, 96)
           Me.LinkLabel2.Name = "LinkLabel2"
           Me.LinkLabel2.Size = New System.Drawing.Size(304, 16)
           Me.LinkLabel2.TabIndex = 3
           Me.LinkLabel2.TabStop = True
           Me.LinkLabel2.Text = "1. Послать сообщение с сайта производителя"
           '
           'Label5
           '
           Me.Label5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top _
                       Or System.Windows.Forms.AnchorStyles.Left) _
                       Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
           Me.Label5.Location = New System.Drawing.Point(8, 8)
           Me.Label5.Name = "Label5"
           Me.Label5.Size = New System.Drawing.Size(320, 32)
           Me.Label5.TabIndex = 0
           Me.Label5.Text = "Внимание! Нижеприведенный код принадлежит вашему компьютеру."
           '
           'Label8
           '
           Me.Label8.AutoSize = True
           Me.Label8.Location = New System.Drawing.Point(8, 148)
           Me.Label8.Name = "Label8"
           Me.Label8.Size = New System.Drawing.Size(327, 16)
           Me.Label8.TabIndex = 6
           Me.Label8.Text = "Внимание! Лицензия на продукт уже должна быть оплачена."
           '
           'LinkLabel1
           '
           Me.LinkLabel1.Location = New System.Drawing.Point(8, 168)
           Me.LinkLabel1.Name = "LinkLabel1"
           Me.LinkLabel1.Size = New System.Drawing.Size(320, 16)
           Me.LinkLabel1.TabIndex = 7
           Me.LinkLabel1.TabStop = True
           Me.LinkLabel1.Text = "Оплатить лицензию на данный продукт"
           '
           'Step3Panel
           '
           Me.Step3Panel.Controls.Add(Me.Label2)
           Me.Step3Panel.Controls.Add(Me.Label9)
           Me.Step3Panel.Controls.Add(Me.RegNumBox)
           Me.Step3Panel.Location = New System.Drawing.Point(176, 120)
           Me.Step3Panel.Name = "Step3Panel"
           Me.Step3Panel.Size = New System.Drawing.Size(336, 136)
           Me.Step3Panel.TabIndex = 11
           '
           'Label9
           '
           Me.Label9.Location = New System.Drawing.Point(8, 8)
           Me.Label9.Name = "Label9"
           Me.Label9.Size = New System.Drawing.Size(320, 40)
           Me.Label9.TabIndex = 0
           Me.Label9.Text = "Вставьте в это поле Регистрационный код, присланный вам производителем продукта п" & _
               "осле прохождения предыдущего шага."
           '
           'Label2
           '
           Me.Label2.Location = New System.Drawing.Point(8, 96)
           Me.Label2.Name = "Label2"
           Me.Label2.Size = New System.Drawing.Size(320, 32)
           Me.Label2.TabIndex = 2
           Me.Label2.Text = "Для завершения работы Мастера нажмите кнопку ""Готово""."
           '
           'DemoDialog
           '
           Me.AcceptButton = Me.Button1
           Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
           Me.BackColor = System.Drawing.Color.White
           Me.ClientSize = New System.Drawing.Size(514, 356)
           Me.ControlBox = False
           Me.Controls.Add(Me.Step3Panel)
           Me.Controls.Add(Me.Step2Panel)
           Me.Controls.Add(Me.Step1Panel)
           Me.Controls.Add(Me.btnBack)
           Me.Controls.Add(Me.btnNext)
           Me.Controls.Add(Me.StepLabel)
           Me.Controls.Add(Me.Label4)
           Me.Controls.Add(Me.PictureBox2)
           Me.Controls.Add(Me.Button1)
           Me.Controls.Add(Me.Panel1)
           Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
           Me.MaximizeBox = False
           Me.MinimizeBox = False
           Me.Name = "DemoDialog"
           Me.ShowInTaskbar = False
           Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
           Me.Text = "Мастер регистрации"
           Me.TopMost = True
           Me.Panel1.ResumeLayout(False)
           Me.Step1Panel.ResumeLayout(False)
           Me.Step2Panel.ResumeLayout(False)
           Me.Step3Panel.ResumeLayout(False)
           Me.ResumeLayout(False)

       End Sub

End Class
