Partial Class AboutDialog
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents Clock1 As Dalraria.Mixplay.Controls.Clock
    Friend WithEvents DescriptionLabel As System.Windows.Forms.Label
    Friend WithEvents VersionLabel As System.Windows.Forms.Label
    Friend WithEvents CopyrightLabel As System.Windows.Forms.Label
    Friend WithEvents FrameworkLabel As System.Windows.Forms.Label
    Friend WithEvents UserNameLabel As System.Windows.Forms.Label
    Friend WithEvents LicenseLabel As System.Windows.Forms.Label
    Friend WithEvents WarningLabel As System.Windows.Forms.Label
    Friend WithEvents HomePageLink As System.Windows.Forms.LinkLabel
    Friend WithEvents PhoneLabel As System.Windows.Forms.Label
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(AboutDialog))
        Me.btnOK = New System.Windows.Forms.Button
        Me.Clock1 = New Dalraria.Mixplay.Controls.Clock
        Me.DescriptionLabel = New System.Windows.Forms.Label
        Me.VersionLabel = New System.Windows.Forms.Label
        Me.CopyrightLabel = New System.Windows.Forms.Label
        Me.FrameworkLabel = New System.Windows.Forms.Label
        Me.UserNameLabel = New System.Windows.Forms.Label
        Me.LicenseLabel = New System.Windows.Forms.Label
        Me.WarningLabel = New System.Windows.Forms.Label
        Me.HomePageLink = New System.Windows.Forms.LinkLabel
        Me.PhoneLabel = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'btnOK
        '
        Me.btnOK.Anchor = (System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right)
        Me.btnOK.BackColor = System.Drawing.Color.DarkBlue
        Me.btnOK.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnOK.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnOK.Location = New System.Drawing.Point(432, 296)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.TabIndex = 17
        Me.btnOK.Text = "OK"
        '
        'Clock1
        '
        Me.Clock1.BackColor = System.Drawing.Color.FromArgb(CType(127, Byte), CType(153, Byte), CType(204, Byte))
        Me.Clock1.BackgroundImage = CType(resources.GetObject("Clock1.BackgroundImage"), System.Drawing.Image)
        Me.Clock1.Location = New System.Drawing.Point(24, 8)
        Me.Clock1.Name = "Clock1"
        Me.Clock1.Size = New System.Drawing.Size(70, 100)
        Me.Clock1.TabIndex = 18
        Me.Clock1.ЦентрX = 34
        Me.Clock1.ЦентрY = 36
        '
        'DescriptionLabel
        '
        Me.DescriptionLabel.AutoSize = True
        Me.DescriptionLabel.BackColor = System.Drawing.Color.Transparent
        Me.DescriptionLabel.ForeColor = System.Drawing.Color.White
        Me.DescriptionLabel.Location = New System.Drawing.Point(120, 8)
        Me.DescriptionLabel.Name = "DescriptionLabel"
        Me.DescriptionLabel.Size = New System.Drawing.Size(89, 16)
        Me.DescriptionLabel.TabIndex = 19
        Me.DescriptionLabel.Text = "DescriptionLabel"
        '
        'VersionLabel
        '
        Me.VersionLabel.AutoSize = True
        Me.VersionLabel.BackColor = System.Drawing.Color.Transparent
        Me.VersionLabel.ForeColor = System.Drawing.Color.White
        Me.VersionLabel.Location = New System.Drawing.Point(120, 24)
        Me.VersionLabel.Name = "VersionLabel"
        Me.VersionLabel.Size = New System.Drawing.Size(70, 16)
        Me.VersionLabel.TabIndex = 20
        Me.VersionLabel.Text = "VersionLabel"
        '
        'CopyrightLabel
        '
        Me.CopyrightLabel.AutoSize = True
        Me.CopyrightLabel.BackColor = System.Drawing.Color.Transparent
        Me.CopyrightLabel.ForeColor = System.Drawing.Color.White
        Me.CopyrightLabel.Location = New System.Drawing.Point(120, 40)
        Me.CopyrightLabel.Name = "CopyrightLabel"
        Me.CopyrightLabel.Size = New System.Drawing.Size(81, 16)
        Me.CopyrightLabel.TabIndex = 21
        Me.CopyrightLabel.Text = "CopyrightLabel"
        '
        'FrameworkLabel
        '
        Me.FrameworkLabel.AutoSize = True
        Me.FrameworkLabel.BackColor = System.Drawing.Color.Transparent
        Me.FrameworkLabel.ForeColor = System.Drawing.Color.White
        Me.FrameworkLabel.Location = New System.Drawing.Point(120, 80)
        Me.FrameworkLabel.Name = "FrameworkLabel"
        Me.FrameworkLabel.Size = New System.Drawing.Size(89, 16)
        Me.FrameworkLabel.TabIndex = 22
        Me.FrameworkLabel.Text = "FrameworkLabel"
        '
        'UserNameLabel
        '
        Me.UserNameLabel.AutoSize = True
        Me.UserNameLabel.BackColor = System.Drawing.Color.Transparent
        Me.UserNameLabel.ForeColor = System.Drawing.Color.White
        Me.UserNameLabel.Location = New System.Drawing.Point(120, 120)
        Me.UserNameLabel.Name = "UserNameLabel"
        Me.UserNameLabel.Size = New System.Drawing.Size(86, 16)
        Me.UserNameLabel.TabIndex = 23
        Me.UserNameLabel.Text = "UserNameLabel"
        '
        'LicenseLabel
        '
        Me.LicenseLabel.AutoSize = True
        Me.LicenseLabel.BackColor = System.Drawing.Color.Transparent
        Me.LicenseLabel.ForeColor = System.Drawing.Color.White
        Me.LicenseLabel.Location = New System.Drawing.Point(120, 136)
        Me.LicenseLabel.Name = "LicenseLabel"
        Me.LicenseLabel.Size = New System.Drawing.Size(71, 16)
        Me.LicenseLabel.TabIndex = 24
        Me.LicenseLabel.Text = "LicenseLabel"
        '
        'WarningLabel
        '
        Me.WarningLabel.BackColor = System.Drawing.Color.Transparent
        Me.WarningLabel.ForeColor = System.Drawing.Color.White
        Me.WarningLabel.Location = New System.Drawing.Point(32, 176)
        Me.WarningLabel.Name = "WarningLabel"
        Me.WarningLabel.Size = New System.Drawing.Size(384, 112)
        Me.WarningLabel.TabIndex = 25
        Me.WarningLabel.Text = "WarningLabel"
        '
        'HomePageLink
        '
        Me.HomePageLink.AutoSize = True
        Me.HomePageLink.BackColor = System.Drawing.Color.Transparent
        Me.HomePageLink.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.HomePageLink.LinkColor = System.Drawing.Color.LimeGreen
        Me.HomePageLink.Location = New System.Drawing.Point(32, 304)
        Me.HomePageLink.Name = "HomePageLink"
        Me.HomePageLink.Size = New System.Drawing.Size(64, 16)
        Me.HomePageLink.TabIndex = 26
        Me.HomePageLink.TabStop = True
        Me.HomePageLink.Text = "Home Page"
        '
        'PhoneLabel
        '
        Me.PhoneLabel.AutoSize = True
        Me.PhoneLabel.BackColor = System.Drawing.Color.Transparent
        Me.PhoneLabel.ForeColor = System.Drawing.Color.White
        Me.PhoneLabel.Location = New System.Drawing.Point(32, 288)
        Me.PhoneLabel.Name = "PhoneLabel"
        Me.PhoneLabel.Size = New System.Drawing.Size(86, 16)
        Me.PhoneLabel.TabIndex = 27
        Me.PhoneLabel.Text = "Россия, тел. {0}"
        '
        'AboutDialog
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.CancelButton = Me.btnOK
        Me.ClientSize = New System.Drawing.Size(522, 336)
        Me.Controls.Add(Me.PhoneLabel)
        Me.Controls.Add(Me.HomePageLink)
        Me.Controls.Add(Me.LicenseLabel)
        Me.Controls.Add(Me.UserNameLabel)
        Me.Controls.Add(Me.FrameworkLabel)
        Me.Controls.Add(Me.CopyrightLabel)
        Me.Controls.Add(Me.VersionLabel)
        Me.Controls.Add(Me.DescriptionLabel)
        Me.Controls.Add(Me.Clock1)
        Me.Controls.Add(Me.WarningLabel)
        Me.Controls.Add(Me.btnOK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "AboutDialog"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
