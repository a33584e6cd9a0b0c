Option Strict Off
Option Explicit On 
Imports VB = Microsoft.VisualBasic
Public Class frmSplashClass
	Inherits System.Windows.Forms.Form

	
	Public Sub New()
		MyBase.New()
		
		'This call is required by the Windows Form Designer.
		InitializeComponent()

		lblCompany.Text = "Contoso Ltd."
		lblCopyright.Text = "Copyright © 2005 All Rights Reserved"
		lblVersion.Text = "Version " & New System.Version(Application.ProductVersion).ToString(3)

	End Sub
	
	''' <summary>
	''' Help > About ends its dialog through DialogResult, which gives the main window back. The
	''' start-up splash hides rather than closes, so the form is not disposed here.
	''' </summary>
	Private Sub ExitSplash()
        If Me.Modal Then Me.DialogResult = DialogResult.OK Else Me.Hide()
	End Sub
	
	''' <summary>
	''' The timer starts enabled at 10000 ms, so the splash goes after ten seconds.
	''' </summary>
	Private Sub tmrSplash_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles tmrSplash.Tick
		ExitSplash()
	End Sub
	
	
	Private Sub imgLogo_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles imgLogo.MouseDown
		ExitSplash()
	End Sub
	
	Private Sub Frame1_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles Frame1.MouseDown
		ExitSplash()
	End Sub
	
	''' <summary>
	''' KeyPreview is on, so any key dismisses it even when a child control has focus.
	''' </summary>
	Private Sub frmSplash_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ExitSplash()
	End Sub
	
	Private Sub _lblProductName_0_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles _lblProductName_0.MouseDown
		ExitSplash()
	End Sub
	
	Private Sub _lblProductName_1_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles _lblProductName_1.MouseDown
		ExitSplash()
	End Sub
	
	Private Sub lblVersion_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles lblVersion.MouseDown
		ExitSplash()
	End Sub
End Class
