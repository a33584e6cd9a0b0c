Option Strict Off
Option Explicit On
Imports System.IO
''' <summary>
''' Shows the leading admin pages of the survey one at a time at the handheld's size, and writes
''' their answers to a preload file after the last one.
''' </summary>
Public Class frmAdminQclass
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' The question shown, counted from 1 as in SurveyQ.
	''' </summary>
	Public AdminQ As Integer
	' The value kept for each admin question, by question number.
	Private strValues() As String

	Public Sub New()
		MyBase.New()

		'This call is required by the Windows Form Designer.
		InitializeComponent()

	End Sub

	''' <summary>
	''' Drops the controls of the question shown before and builds those of SurveyQ(AdminQ).
	''' </summary>
	Public Sub LoadQ()
		Dim i As Integer
		Dim aControl As Control
		pnlAnswers.Controls.Clear()
		lblQuestion.Text = SurveyQ(AdminQ).QText
		Select Case SurveyQ(AdminQ).QType
			Case QType.MultipleChoiceChooseOne, QType.TrueFalse, QType.MultipleChoiceChooseMultiple
				For i = 1 To SurveyQ(AdminQ).index
					If SurveyQ(AdminQ).QType = QType.MultipleChoiceChooseMultiple Then
						aControl = New CheckBox
					Else
						aControl = New RadioButton
					End If
					aControl.Text = SurveyQ(AdminQ)(i)
					aControl.Location = New System.Drawing.Point(0, (i - 1) * 24)
					aControl.Size = New System.Drawing.Size(196, 24)
					pnlAnswers.Controls.Add(aControl)
				Next
			Case QType.List
				Dim cbxAnswer As New ComboBox
				cbxAnswer.DropDownStyle = ComboBoxStyle.DropDownList
				For i = 1 To SurveyQ(AdminQ).index
					cbxAnswer.Items.Add(SurveyQ(AdminQ)(i))
				Next
				cbxAnswer.Size = New System.Drawing.Size(196, 21)
				pnlAnswers.Controls.Add(cbxAnswer)
			Case QType.FillIn
				' Answer(1) holds the prompt and AnswerValue(0) the length.
				Dim txtAnswer As New TextBox
				txtAnswer.Text = SurveyQ(AdminQ)(1)
				If IsNumeric(SurveyQ(AdminQ).AnswerValue(0)) Then txtAnswer.MaxLength = Val(SurveyQ(AdminQ).AnswerValue(0))
				txtAnswer.Size = New System.Drawing.Size(196, 20)
				pnlAnswers.Controls.Add(txtAnswer)
		End Select
	End Sub

	''' <summary>
	''' Keeps the value of the question shown, then shows the next admin page, or after the last one
	''' writes the preload file: the count of admin questions, then each QID with its value.
	''' </summary>
	Private Sub btnNext_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnNext.Click
		Dim i As Integer
		Dim aControl As Object
		Dim strValue As String = ""
		Select Case SurveyQ(AdminQ).QType
			Case QType.MultipleChoiceChooseOne, QType.TrueFalse, QType.MultipleChoiceChooseMultiple
				For i = 1 To SurveyQ(AdminQ).index
					aControl = pnlAnswers.Controls(i - 1)
					If aControl.Checked Then
						If strValue <> "" Then strValue &= ","
						strValue &= SurveyQ(AdminQ).AnswerValue(i)
					End If
				Next
			Case QType.List
				aControl = pnlAnswers.Controls(0)
				i = aControl.SelectedIndex
				If i > -1 Then strValue = SurveyQ(AdminQ).AnswerValue(i + 1)
			Case QType.FillIn
				strValue = pnlAnswers.Controls(0).Text
		End Select
		ReDim Preserve strValues(AdminQ)
		strValues(AdminQ) = strValue

		AdminQ = AdminQ + 1
		If AdminQ <= intQuestions AndAlso SurveyQ(AdminQ).AdminPage Then
			LoadQ()
			Exit Sub
		End If

		SaveFileDialog1.Filter = "Preload files (*.pre)|*.pre|All files (*.*)|*.*"
		SaveFileDialog1.FilterIndex = 1
		If SaveFileDialog1.ShowDialog() = DialogResult.OK Then
			m_adminFile = SaveFileDialog1.FileName
			Dim fs As New FileStream(m_adminFile, FileMode.Create)
			Dim streamOut As New BinaryWriter(fs)
			streamOut.Write(AdminQ - 1)
			For i = 1 To AdminQ - 1
				streamOut.Write(SurveyQ(i).QID)
				streamOut.Write(strValues(i))
			Next
			streamOut.Close()
			fs.Close()
		End If
		Me.Hide()
	End Sub
End Class
