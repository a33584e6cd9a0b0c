Option Strict Off
Option Explicit On
Partial Public Class frmMainClass
	Inherits System.Windows.Forms.Form
	
    Private Sub cbxQType_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbxQType.SelectedIndexChanged
        ' Answer controls are rebuilt only when the question has at least one answer.
        If Variables.intAnswers(Variables.CurrentQuestion) > 0 Then
            refreshAnswers()
        End If
	End Sub
	Private Sub txtAnswers_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAnswers.TextChanged
		Dim intAns As Integer
        intAns = Val(txtAnswers.Text)
		' Val gives 0 for empty or non-numeric text, so such input, values below 1 and an
		' unchanged count are all ignored.
		If Not (intAns = intAnswers(CurrentQuestion) Or intAns < 1) Then
			intAnswers(CurrentQuestion) = intAns
            ' Re-runs the type handler so the answer controls are rebuilt for the new count.
            cbxQType_SelectedIndexChanged(sender, e)
		End If
	End Sub
	Private Sub txtAnswer_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
		Dim temp As Factory._TxtAnswer
		' Late-bound assignment under Option Strict Off; a sender of another type raises an
		' InvalidCastException here.
		temp = sender
		' While bolFileOpen is True, controls are being filled from stored data; skipping the
		' write keeps that filling from writing back into the question.
		If bolFileOpen = False Then
			SurveyQ(CurrentQuestion)(CInt(temp.Index)) = temp.Text
		End If
	End Sub
	Private Sub cbxNextQ_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)
		Dim temp As Factory._CbxNextQ
		temp = sender
		If bolFileOpen = False Then
			SurveyQ(CurrentQuestion).AnswerNext(CInt(temp.Index)) = temp.SelectedIndex
		End If
	End Sub
	Private Sub txtValue_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
		Dim temp As Factory._TxtValue
		temp = sender
		If bolFileOpen = False Then
			SurveyQ(CurrentQuestion).AnswerValue(CInt(temp.Index)) = temp.Text
		End If
	End Sub
	Private Sub txtPrompt_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPrompt.TextChanged
		If bolFileOpen = False Then
			SurveyQ(CurrentQuestion)(1) = txtPrompt.Text
		End If
	End Sub
	Private Sub cbxNextQFillIn_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbxNextQFillIn.SelectedIndexChanged
		If bolFileOpen = False Then
			SurveyQ(CurrentQuestion).AnswerNext(1) = cbxNextQFillIn.SelectedIndex
		End If
	End Sub
	Private Sub txtLabel_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLabel.TextChanged
		If bolFileOpen = False Then
			SurveyQ(CurrentQuestion)(1) = txtLabel.Text
		End If
	End Sub
	Private Sub cbxNextQLabel_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbxNextQLabel.SelectedIndexChanged
		If bolFileOpen = False Then SurveyQ(CurrentQuestion).AnswerNext(1) = cbxNextQLabel.SelectedIndex
	End Sub
	Private Sub cbxNextQTrue_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbxNextQTrue.SelectedIndexChanged
		If bolFileOpen = False Then SurveyQ(CurrentQuestion).AnswerNext(1) = cbxNextQTrue.SelectedIndex
	End Sub
	Private Sub cbxNextQFalse_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbxNextQFalse.SelectedIndexChanged
		If bolFileOpen = False Then SurveyQ(CurrentQuestion).AnswerNext(2) = cbxNextQFalse.SelectedIndex
	End Sub
	Private Sub cbxContinue_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbxContinue.CheckedChanged
		If cbxContinue.Checked = True And (SurveyQ(CurrentQuestion).QType = QType.MultipleChoiceChooseOne Or SurveyQ(CurrentQuestion).QType = QType.MultipleChoiceChooseMultiple) Then
            ' For multiple choice, checking Continue takes the answer count of the question at
            ' intLastMatrixHeader. The text change runs txtAnswers_TextChanged, which stores it in
            ' intAnswers.
            txtAnswers.Text = SurveyQ(intLastMatrixHeader).index
			' Lets queued UI messages run before the answers are redrawn.
			System.Windows.Forms.Application.DoEvents()
		End If
		SurveyQ(CurrentQuestion).CheckBox = cbxContinue.Checked
        refreshAnswers()

    End Sub
	Private Sub cbxNextQMatrix2_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbxNextQMatrix2.SelectedIndexChanged
		If bolFileOpen = False Then SurveyQ(CurrentQuestion).AnswerNext(2) = cbxNextQMatrix2.SelectedIndex
	End Sub
	Private Sub cbxNextQMatrix_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbxNextQMatrix.SelectedIndexChanged
		If bolFileOpen = False Then SurveyQ(CurrentQuestion).AnswerNext(1) = cbxNextQMatrix.SelectedIndex
	End Sub
	Private Sub cbxNextQNotSure_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbxNextQNotSure.SelectedIndexChanged
		If bolFileOpen = False Then SurveyQ(CurrentQuestion).AnswerNext(3) = cbxNextQNotSure.SelectedIndex
	End Sub
	Private Sub cbxPageBrk_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbxPageBrk.CheckedChanged
		SurveyQ(CurrentQuestion).PageBrk = cbxPageBrk.Checked
	End Sub
	Private Sub txtValueTrue_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtValueTrue.TextChanged
		SurveyQ(CurrentQuestion).AnswerValue(1) = txtValueTrue.Text
	End Sub
	''' <summary>
	''' True is slot 1, False slot 2 and Not Sure slot 3.
	''' </summary>
	Private Sub txtValueFalse_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtValueFalse.TextChanged
		SurveyQ(CurrentQuestion).AnswerValue(2) = txtValueFalse.Text
	End Sub
	Private Sub txtValueNotSure_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtValueNotSure.TextChanged
		SurveyQ(CurrentQuestion).AnswerValue(3) = txtValueNotSure.Text
	End Sub
	Private Sub cbxAdmin_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbxAdmin.CheckedChanged
		SurveyQ(CurrentQuestion).AdminPage = cbxAdmin.Checked
	End Sub
	Private Sub cbxList_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbxList.SelectedIndexChanged
        ' txtListIndex holds the zero-based list selection as text. Answer slots are one-based, so
        ' every use adds 1: the third item (2) maps to slot 3. -1 means nothing is selected.
        txtListIndex.Text = cbxList.SelectedIndex
        cbxNextQList.SelectedIndex = SurveyQ(CurrentQuestion).AnswerNext(Val(txtListIndex.Text) + 1)
		txtValueList.Text = SurveyQ(CurrentQuestion).AnswerValue(Val(txtListIndex.Text) + 1)
	End Sub
	Private Sub btnAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAdd.Click
		If cbxList.Text = "" Then
			'do nothing
		Else
			' A blank first item means no answer has been entered yet, so slot 1 is filled instead
			' of a new item being added.
			If cbxList.Items.Item(0) = "" Then 'If empty you are editing the question
				cbxList.Items.Item(0) = cbxList.Text
				SurveyQ(CurrentQuestion)(1) = cbxList.Text
                ' A new answer's next question starts as the current question, which selects the
                ' question after it; the last question's answers lead nowhere (0).
                SurveyQ(CurrentQuestion).AnswerNext(1) = CurrentQuestion Mod intQuestions
                SurveyQ(CurrentQuestion).AnswerValue(1) = cbxList.Text
			Else 'otherwise add a new answer
				cbxList.Items.Add(cbxList.Text)
				' The item count is the answer count, so the new answer goes into the slot equal
				' to the count.
				intAnswers(CurrentQuestion) = cbxList.Items.Count
				SurveyQ(CurrentQuestion).index = intAnswers(CurrentQuestion)
				txtAnswers.Text = intAnswers(CurrentQuestion)
				txtValueList.Text = ""
				SurveyQ(CurrentQuestion)(intAnswers(CurrentQuestion)) = cbxList.Text
                SurveyQ(CurrentQuestion).AnswerNext(intAnswers(CurrentQuestion)) = CurrentQuestion Mod intQuestions
                SurveyQ(CurrentQuestion).AnswerValue(intAnswers(CurrentQuestion)) = cbxList.Text
			End If
			cbxNextQList.SelectedIndex = SurveyQ(CurrentQuestion).AnswerNext(intAnswers(CurrentQuestion))
			cbxList.Focus()
		End If
	End Sub
	Private Sub btnDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDelete.Click
		If cbxList.Items.Count > 1 And cbxList.SelectedIndex > -1 Then
			Dim i As Integer
			' Shifts every later answer down one slot over the deleted one, stopping at index - 1.
			' The last slot keeps its old data, but the decremented index puts it out of range.
			' Example: with 4 answers, deleting the second (txtListIndex = 1) copies slots 3 and 4
			' into 2 and 3, and index becomes 3.
			For i = Val(txtListIndex.Text) + 1 To SurveyQ(CurrentQuestion).index - 1
				SurveyQ(CurrentQuestion)(i) = SurveyQ(CurrentQuestion)(i + 1)
				SurveyQ(CurrentQuestion).AnswerNext(i) = SurveyQ(CurrentQuestion).AnswerNext(i + 1)
                SurveyQ(CurrentQuestion).AnswerValue(i) = SurveyQ(CurrentQuestion).AnswerValue(i + 1)
			Next
			cbxList.Items.RemoveAt(Int(txtListIndex.Text))
			SurveyQ(CurrentQuestion).index = SurveyQ(CurrentQuestion).index - 1
			' Derived from the text box rather than intAnswers, so the two must agree before
			' deleting.
			intAnswers(CurrentQuestion) = Val(txtAnswers.Text) - 1
			txtAnswers.Text = intAnswers(CurrentQuestion)
            ' -1 marks no selection, so btnUpdate does nothing until an item is picked again.
            txtListIndex.Text = -1
		ElseIf cbxList.Items.Count = 1 Then
			' The last remaining item is blanked, not removed, so item 0 always exists; btnAdd
			' treats a blank item 0 as the first answer still being entered. With more items and
			' none selected, nothing is deleted.
			cbxList.Items.Item(0) = ""
			SurveyQ(CurrentQuestion)(1) = ""
            txtListIndex.Text = -1
			txtValueList.Text = ""
		End If
		cbxNextQList.SelectedIndex = -1
		cbxList.Focus()
	End Sub
	Private Sub btnUpdate_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnUpdate.Click
        ' Only the text of the selected answer changes; its next question and value stay as they
        ' were.
        If Val(txtListIndex.Text) > -1 Then
            cbxList.Items.Item(Val(txtListIndex.Text)) = cbxList.Text
            SurveyQ(CurrentQuestion)(Val(txtListIndex.Text) + 1) = cbxList.Text
            cbxList.Update()
        End If
        cbxList.Focus()
    End Sub
	Private Sub cbxNextQList_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbxNextQList.SelectedIndexChanged
        ' Links and values are written only while a list item is selected.
        If cbxList.SelectedIndex > -1 Then
            SurveyQ(CurrentQuestion).AnswerNext(Val(txtListIndex.Text) + 1) = cbxNextQList.SelectedIndex
        End If
    End Sub
	Private Sub txtValueList_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtValueList.TextChanged
		If cbxList.SelectedIndex > -1 Then
			' An empty value is stored as "N/A" rather than as an empty string.
			If txtValueList.Text = "" Then
                SurveyQ(CurrentQuestion).AnswerValue(Val(txtListIndex.Text) + 1) = "N/A"
			Else
                SurveyQ(CurrentQuestion).AnswerValue(Val(txtListIndex.Text) + 1) = txtValueList.Text
			End If
		End If
	End Sub
	Private Sub btnMoveUp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnMoveUp.Click
		Dim i, j As Integer
		Dim l, k As String

        i = cbxList.SelectedIndex
        If i > 0 Then
            l = cbxList.Items.Item(i - 1) 'the item to be moved down
            ' Combo items are zero-based and answer slots one-based, so slot i belongs to list
            ' item i - 1, the item moving down. Example: selecting the third item (i = 2) swaps
            ' slots 2 and 3.
            j = SurveyQ(CurrentQuestion).AnswerNext(i)      'its linking question
            k = SurveyQ(CurrentQuestion).AnswerValue(i)      'its value
            cbxList.Items.Item(i - 1) = cbxList.Items.Item(i) 'move the item below up
            cbxList.Items.Item(i) = l                         'replace it below
            SurveyQ(CurrentQuestion)(i) = SurveyQ(CurrentQuestion)(i + 1)                          'the answer item below
            SurveyQ(CurrentQuestion).AnswerNext(i) = SurveyQ(CurrentQuestion).AnswerNext(i + 1)                          'the answer item below
            SurveyQ(CurrentQuestion).AnswerValue(i) = SurveyQ(CurrentQuestion).AnswerValue(i + 1)                          'the answer item below
            SurveyQ(CurrentQuestion)(i + 1) = l                                         'replace it below
            SurveyQ(CurrentQuestion).AnswerNext(i + 1) = j
            SurveyQ(CurrentQuestion).AnswerValue(i + 1) = k
            ' Changing the selection fires cbxList_SelectedIndexChanged, which points txtListIndex at
            ' the moved item before its link and value are shown.
            cbxList.SelectedIndex = i - 1                                     'keep it selected
            cbxNextQList.SelectedIndex = SurveyQ(CurrentQuestion).AnswerNext(i)
            txtValueList.Text = SurveyQ(CurrentQuestion).AnswerValue(i)
            cbxList.Focus()
        End If
    End Sub
	Private Sub btnMoveDn_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnMoveDn.Click
		Dim i As Integer

        i = cbxList.SelectedIndex
        If i > -1 And i < cbxList.Items.Count - 1 Then
            ' Moving an item down is moving the item below it up.
            cbxList.SelectedIndex = i + 1
            btnMoveUp_Click(sender, e)
            cbxList.SelectedIndex = i + 1                                     'keep it selected
        End If
    End Sub
	Private Sub btnGo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnGo.Click
		' cbxGoTo is zero-based and questions are one-based. With no entry chosen, GO does nothing.
		If cbxGoTo.SelectedIndex < 0 Then Exit Sub
		CurrentQuestion = cbxGoTo.SelectedIndex + 1
		' Setting this text fires txtAnswers_TextChanged, which can update intAnswers and refresh
		' before the rest of the fields are loaded.
		txtAnswers.Text = SurveyQ(CurrentQuestion).index
		txtQNum.Text = SurveyQ(CurrentQuestion).QNumber
        gpbQuestion.Text = SurveyQ(CurrentQuestion).QID
        txtQID.Text = SurveyQ(CurrentQuestion).QID
		txtQuestionText.Text = SurveyQ(CurrentQuestion).QText
        txtQuestionSound.Text = SurveyQ(CurrentQuestion).SoundName
		Select Case SurveyQ(CurrentQuestion).QType
			Case QType.SectionHeader
				cbxQType.Text = "Section Header"
			Case QType.Label
				cbxQType.Text = "Label"
			Case QType.MultipleChoiceChooseOne
				cbxQType.Text = "Multiple Choice (Choose One)"
			Case QType.MultipleChoiceChooseMultiple
				cbxQType.Text = "Multiple Choice (Choose Multiple)"
			Case QType.MatrixColumnHeader
				cbxQType.Text = "Matrix Column Header"
			Case QType.TrueFalse
				cbxQType.Text = "True/False"
			Case QType.List
				cbxQType.Text = "List"
			Case QType.FillIn
				cbxQType.Text = "Fill-In"
		End Select

		cbxContinue.Checked = SurveyQ(CurrentQuestion).CheckBox
		cbxAdmin.Checked = SurveyQ(CurrentQuestion).AdminPage
        ' Reads the question before the current one, so for question 1 it reads slot 0. The admin
        ' box is enabled only after an admin page.
        If SurveyQ(CurrentQuestion - 1).AdminPage = True Then
            cbxAdmin.Enabled = True
            ' Adding only when exactly 7 types are listed means Fill-In is added at most once; it
            ' is not removed here.
            If cbxQType.Items.Count = 7 Then
                cbxQType.Items.Add("Fill-In")
            End If
        Else
            cbxAdmin.Enabled = False
        End If
		cbxPageBrk.Checked = SurveyQ(CurrentQuestion).PageBrk
		If Val(txtAnswers.Text) > 0 Then
			refreshAnswers()
		Else
			gpbMultipleChoice.Visible = False
			gpbTrueFalse.Visible = False
			gpbLabel.Visible = False
			gpbFillIn.Visible = False
			gpbMatrix.Visible = False
		End If
		ReloadGoTo()
		cbxGoTo.Text = ""
		Form.ActiveForm.Refresh()
	End Sub
	Private Sub txtQuestions_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtQuestions.Leave
		openQuestionPanel()
	End Sub

	Private Sub txtQuestionSound_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtQuestionSound.Leave
		' Only clearing is taken from this box. Any other text is replaced by the stored sound
		' name.
		If txtQuestionSound.Text = "" Then
			SurveyQ(CurrentQuestion).SoundName = ""
		Else
			txtQuestionSound.Text = SurveyQ(CurrentQuestion).SoundName
		End If
	End Sub


	Private Sub txtLengthFillIn_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLengthFillIn.Leave
		If bolFileOpen = False Then
            ' The fill-in length is kept in answer value slot 0.
            SurveyQ(CurrentQuestion).AnswerValue(0) = txtLengthFillIn.Text
			If Val(txtLengthFillIn.Text) > 0 And Len(txtPrompt.Text) > Val(txtLengthFillIn.Text) Then
				' Example: a length of 10 cuts a 14-character prompt to its first 10 characters. An
				' empty or non-numeric length (0, which MaxLength takes as no limit) cuts nothing.
				' This fires txtPrompt_TextChanged, which stores the shortened prompt.
				txtPrompt.Text = Mid(txtPrompt.Text, 1, Val(txtLengthFillIn.Text))
			End If
			txtPrompt.MaxLength = Val(txtLengthFillIn.Text)
		End If
	End Sub

	Private Sub cbxQID_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbxQID.CheckedChanged
		ShowQID = cbxQID.Checked
	End Sub

    Private Sub mnuFilePrint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuFilePrint.Click
        PrintDialog1.Document = thePrintDocument
        ' Margins are in hundredths of an inch, so 100 is one inch.
        PrintDialog1.Document.DefaultPageSettings.Margins.Bottom = 100
        Dim answer As DialogResult

        answer = PrintDialog1.ShowDialog()
        If answer = DialogResult.OK Then
            Try
                ' Both restart before every print run: the first question, and the page count.
                printQuestion = 1
                pageNum = 0
                NumberQuestions()
                thePrintDocument.Print()
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            End Try
        End If
    End Sub


    Private Sub mnuFilePrintSet_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuFilePrintSet.Click
        PrintDialog1.Document = thePrintDocument

        PrintDialog1.ShowDialog()
    End Sub

    Private Sub mnuEditCopy_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuEditCopy.Click
        ' intCutSrc records the source position for the link rewrite in paste; bolCutCopy False
        ' marks a copy.
        ClipboardQuestion.SetEqualTo(SurveyQ(CurrentQuestion))
        intCutSrc = CurrentQuestion
        bolCutCopy = False
    End Sub

    Private Sub mnuEditCut_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuEditCut.Click
        ClipboardQuestion.SetEqualTo(SurveyQ(CurrentQuestion))
        intCutSrc = CurrentQuestion
        bolCutCopy = True
    End Sub

    Private Sub mnuEditPaste_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuEditPaste.Click
        Dim i, l, src As Integer
        ' Paste opens a slot as Insert Question does; at the demo limit nothing is pasted.
        If AddNewQuestion(CurrentQuestion) = 0 Then Exit Sub
        MoveUpOne(CurrentQuestion)
        SurveyQ(CurrentQuestion).SetEqualTo(ClipboardQuestion)
        ' Example: with intQuestions = 12 the pasted question gets QID "Q012".
        SurveyQ(CurrentQuestion).QID = "Q" & Format(intQuestions, "000")
        ' The pasted question's answers that led on from its source (target intCutSrc) lead on
        ' from its pasted position; its other targets at or past it are raised as MoveUpOne raised
        ' the others', so they lead to the questions they named. The loop runs from slot 0 up to
        ' and including index.
        For i = 0 To SurveyQ(CurrentQuestion).index
            If SurveyQ(CurrentQuestion).AnswerNext(i) = intCutSrc Then
                SurveyQ(CurrentQuestion).AnswerNext(i) = CurrentQuestion
            ElseIf SurveyQ(CurrentQuestion).AnswerNext(i) >= CurrentQuestion Then
                SurveyQ(CurrentQuestion).AnswerNext(i) += 1
            End If
        Next
        ' A cut keeps the source's QID and then takes the source out as Delete Question does; a
        ' source at or after the paste position is one higher now. intCutSrc keeps the position
        ' the clipboard was taken from, and clearing the flag makes a second paste of the same
        ' clipboard act as a copy.
        If bolCutCopy = True Then
            src = intCutSrc
            If src >= CurrentQuestion Then src = src + 1
            SurveyQ(CurrentQuestion).QID = SurveyQ(src).QID
            ' Any other answer that jumped to the cut question now jumps to its pasted position.
            For l = 1 To intQuestions
                For i = 0 To SurveyQ(l).index
                    If l <> CurrentQuestion And SurveyQ(l).AnswerNext(i) = src - 1 Then SurveyQ(l).AnswerNext(i) = CurrentQuestion - 1
                Next
            Next
            intQuestions = intQuestions - 1
            MoveDownOne(src)
            ' Taking out a source before the pasted question moves it down one, and it stays shown.
            If src < CurrentQuestion Then CurrentQuestion = CurrentQuestion - 1
            bolCutCopy = False
        End If


        ' Keeps intAnswers in step with the pasted question's answer count.
        intAnswers(CurrentQuestion) = SurveyQ(CurrentQuestion).index
        gpbQuestion.Text = SurveyQ(CurrentQuestion).QID
        txtQID.Text = SurveyQ(CurrentQuestion).QID
        txtQuestionText.Text = SurveyQ(CurrentQuestion).QText
        txtQuestionSound.Text = SurveyQ(CurrentQuestion).SoundName
        txtQuestions.Text = Str(intQuestions)

        Select Case SurveyQ(CurrentQuestion).QType
            Case QType.SectionHeader
                cbxQType.Text = "Section Header"
            Case QType.Label
                cbxQType.Text = "Label"
            Case QType.MultipleChoiceChooseOne
                cbxQType.Text = "Multiple Choice (Choose One)"
            Case QType.MultipleChoiceChooseMultiple
                cbxQType.Text = "Multiple Choice (Choose Multiple)"
            Case QType.MatrixColumnHeader
                cbxQType.Text = "Matrix Column Header"
            Case QType.TrueFalse
                cbxQType.Text = "True/False"
            Case QType.List
                cbxQType.Text = "List"
            Case QType.FillIn
                cbxQType.Text = "Fill-In"
        End Select
        ReloadGoTo()
        refreshAnswers()
    End Sub

	Private Sub btnLogic_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnLogic.Click
		Dim cntr As Integer
		
		txtQ1Logic.Text = SurveyQ(CurrentQuestion).QID
		cbxQ2Logic.Items.Clear()
		' Items list questions 1 to intQuestions, so the selected index, stored as LogicQ, is one
		' less than the question number. -1 means no question is chosen.
		For cntr = 1 To intQuestions
			cbxQ2Logic.Items.Add(SurveyQ(cntr).QID)
		Next 
		If SurveyQ(CurrentQuestion).LogicQ >= 0 Then
			cbxQ2Logic.SelectedIndex = SurveyQ(CurrentQuestion).LogicQ
		Else
			cbxQ2Logic.Text = ""
		End If
		cbxCompare.Text = SurveyQ(CurrentQuestion).LogicCompare
		txtLogicConst.Text = SurveyQ(CurrentQuestion).LogicConst
		txtErrorMsg.Text = SurveyQ(CurrentQuestion).LogicPrompt
		gpbLogic.Visible = True
		
		gpbLogic.BringToFront()
		gpbSurvey.BringToFront()
		' Next and Prev stay disabled until OK or Cancel re-enables them.
		btnNext.Enabled = False
		btnPrev.Enabled = False
	End Sub
	
	Private Sub btnLogicOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnLogicOK.Click
		gpbLogic.Visible = False
		btnNext.Enabled = True
		btnPrev.Enabled = True
		
		SurveyQ(CurrentQuestion).LogicCompare = cbxCompare.Text
		SurveyQ(CurrentQuestion).LogicConst = txtLogicConst.Text
		SurveyQ(CurrentQuestion).LogicQ = cbxQ2Logic.SelectedIndex
		SurveyQ(CurrentQuestion).LogicPrompt = txtErrorMsg.Text
	End Sub
	
	''' <summary>
	''' Nothing is written back, so edits made in the logic panel are dropped.
	''' </summary>
	Private Sub btnLogicCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnLogicCancel.Click
		gpbLogic.Visible = False
		btnNext.Enabled = True
		btnPrev.Enabled = True
		cbxQ2Logic.Text = ""
	End Sub
	
	Private Sub TabMultipleChoice_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TabMultipleChoice.SelectedIndexChanged
        ' Focus moves only when tabs exist, the control is visible and a tab is selected. The
        ' tab's TabIndex plus 1 is used as the answer number.
        If TabMultipleChoice.TabCount > 0 And TabMultipleChoice.Visible = True Then
            If IsNothing(TabMultipleChoice.SelectedTab) = False Then
                myFactory.txtAnswer(TabMultipleChoice.SelectedTab.TabIndex + 1).Focus()
            End If
        End If
	End Sub

	Private Sub cbxContinue_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbxContinue.Click

	End Sub
	
End Class
