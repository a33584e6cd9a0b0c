Partial Public Class frmAdminQclass
	Inherits System.Windows.Forms.Form

	'Form overrides dispose to clean up the component list.
	Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
		If disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(disposing)
	End Sub

	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer

	Public WithEvents lblQuestion As System.Windows.Forms.Label
	Public WithEvents pnlAnswers As System.Windows.Forms.Panel
	Public WithEvents btnNext As System.Windows.Forms.Button
	Public WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog

	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.lblQuestion = New System.Windows.Forms.Label
		Me.pnlAnswers = New System.Windows.Forms.Panel
		Me.btnNext = New System.Windows.Forms.Button
		Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
		Me.SuspendLayout()
		'
		'lblQuestion
		'
		Me.lblQuestion.Location = New System.Drawing.Point(8, 8)
		Me.lblQuestion.Name = "lblQuestion"
		Me.lblQuestion.Size = New System.Drawing.Size(216, 56)
		Me.lblQuestion.TabIndex = 0
		'
		'pnlAnswers
		'
		Me.pnlAnswers.AutoScroll = True
		Me.pnlAnswers.Location = New System.Drawing.Point(8, 64)
		Me.pnlAnswers.Name = "pnlAnswers"
		Me.pnlAnswers.Size = New System.Drawing.Size(216, 176)
		Me.pnlAnswers.TabIndex = 1
		'
		'btnNext
		'
		Me.btnNext.Location = New System.Drawing.Point(152, 248)
		Me.btnNext.Name = "btnNext"
		Me.btnNext.Size = New System.Drawing.Size(72, 24)
		Me.btnNext.TabIndex = 2
		Me.btnNext.Text = "Next"
		'
		'frmAdminQ
		'
		Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
		Me.ClientSize = New System.Drawing.Size(232, 288)
		Me.ControlBox = False
		Me.Controls.Add(Me.lblQuestion)
		Me.Controls.Add(Me.pnlAnswers)
		Me.Controls.Add(Me.btnNext)
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.Name = "frmAdminQ"
		Me.ShowInTaskbar = False
		Me.Text = "Make Preload File"
		Me.ResumeLayout(False)

	End Sub
End Class
