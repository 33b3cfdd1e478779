' Runs a three-step demo and registration wizard. On load, the registration code is filled in from
' the current user's Software\CompanyName\ProductName registry key, the computer ID from the
' license provider, and the support email from app settings. On closing, the trimmed code is
' written back to the same key. The m_step field holds the current step: Next and Back change it
' and invalidate the form, and the Paint handler then shows the matching panel and button states.
' Link labels open pages named in app settings.
Imports Microsoft.Win32
Imports System.ComponentModel

Partial Public Class DemoDialog

	''' <summary>
	''' Zero-based index of the current wizard step, read by Paint. The Back and Next enabling set
	''' in Paint keeps it between 0 and 2.
	''' </summary>
	Private m_step As Int32

	Public Sub New()
		MyBase.New()

		'This call is required by the Windows Form Designer.
		InitializeComponent()

		'Add any initialization after the InitializeComponent() call

	End Sub

	Private Sub DemoDialog_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

		m_step = 0

		Dim hKey As RegistryKey = Registry.CurrentUser.OpenSubKey( _
			String.Format("Software\{0}\{1}", System.Windows.Forms.Application.CompanyName, System.Windows.Forms.Application.ProductName))

		If Not hKey Is Nothing Then

			' Falls back to an empty string when no code has been saved yet.
			Me.RegNumBox.Text = CType(hKey.GetValue("RegistrationCode", String.Empty), String)

		End If

		Me.CompIDBox.Text = StartModule.LicenseProvider.ProcessorID

		Me.EmailLabel.Text = System.Configuration.ConfigurationSettings.AppSettings("SupportEmail")

	End Sub

	Private Sub DemoDialog_Closing(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing

		StartModule.Splash.Close()

		' Persisting registry info in registry!
		Dim hKey As RegistryKey = Registry.CurrentUser.CreateSubKey( _
			String.Format("Software\{0}\{1}", System.Windows.Forms.Application.CompanyName, System.Windows.Forms.Application.ProductName))

		' CreateSubKey opens the key or creates it, so the code is saved even on the first run.
		' Surrounding whitespace is dropped before saving.
		hKey.SetValue("RegistrationCode", Me.RegNumBox.Text.Trim())

	End Sub

	Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)

		System.Diagnostics.Process.Start("mpa.htm")

	End Sub

	Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

		Me.Close()

	End Sub

	Private Sub DemoDialog_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint

		' The label counts from one, so step index 0 shows as step 1.
		StepLabel.Text = String.Format("Шаг {0}", m_step + 1)

		Select Case m_Step

			Case 0

				Me.Step3Panel.Visible = False : Me.Step3Panel.Enabled = False
				Me.Step2Panel.Visible = False : Me.Step2Panel.Enabled = False
				Me.Step1Panel.Visible = True : Me.Step1Panel.Enabled = True

				Me.btnBack.Enabled = False : Me.btnNext.Enabled = True

				Me.Button1.Text = "DEMO"

			Case 1 ' Step 2

				Me.Step1Panel.Visible = False : Me.Step1Panel.Enabled = False
				Me.Step2Panel.Visible = True : Me.Step2Panel.Enabled = True
				Me.Step3Panel.Visible = False : Me.Step3Panel.Enabled = False

				Me.btnBack.Enabled = True : Me.btnNext.Enabled = True

				Me.Button1.Text = "DEMO"

			Case 2 ' Step 3

				Me.Step1Panel.Visible = False : Me.Step1Panel.Enabled = False
				Me.Step2Panel.Visible = False : Me.Step2Panel.Enabled = False
				Me.Step3Panel.Visible = True : Me.Step3Panel.Enabled = True

				Me.btnBack.Enabled = True : Me.btnNext.Enabled = False

				Me.Button1.Text = "Готово"
		End Select

	End Sub

	Private Sub btnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click

		m_Step += 1
		' Repainting is what applies the new step, because panel visibility and button states are
		' set only in the Paint handler.
		Me.Invalidate()

	End Sub

	Private Sub btnBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBack.Click

		m_Step -= 1
		Me.Invalidate()

	End Sub

	Private Sub LinkLabel2_LinkClicked( _
			ByVal sender As System.Object, _
			ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked

		' The computer ID is appended as the PID query value of the configured contact page.
		System.Diagnostics.Process.Start( _
			String.Format( _
			"{0}?PID={1}", _
			System.Configuration.ConfigurationSettings.AppSettings("ContactPage"), _
			Me.CompIDBox.Text))

	End Sub

	Private Sub LinkLabel1_LinkClicked_2( _
			ByVal sender As System.Object, _
			ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked

		System.Diagnostics.Process.Start(System.Configuration.ConfigurationSettings.AppSettings("OrderPage"))

	End Sub
End Class
