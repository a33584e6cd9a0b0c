Imports VB = Microsoft.VisualBasic
Imports SyneNo.Factory
Partial Public Class frmMainClass
    Inherits System.Windows.Forms.Form

#Region "Methods For Answers"
    Private Sub refreshAnswers()
        ' Viewing a question writes defaults back into SurveyQ (type, index, answer codes), so
        ' every refresh counts as an unsaved change.
        dirty = True 'Mark the page as dirty
        Dim i As Integer
        ' Hide every group box first so that only the one for the selected type ends up visible.
        gpbMultipleChoice.Visible = False
        gpbTrueFalse.Visible = False
        gpbLabel.Visible = False
        gpbFillIn.Visible = False
        gpbList.Visible = False
        ' The type list holds the types in QType order, so its index is the QType.
        Select Case cbxQType.SelectedIndex
            Case QType.SectionHeader
                SurveyQ(CurrentQuestion).QType = QType.SectionHeader
                ' Section headers and labels always have exactly one answer. The text goes in
                ' Answer(1) and the branch in AnswerNext(1).
                intAnswers(CurrentQuestion) = 1
                txtAnswers.Text = intAnswers(CurrentQuestion)
                SurveyQ(CurrentQuestion).index = intAnswers(CurrentQuestion)
                gpbLabel.Visible = True
                gpbLabel.Text = "Section Header"
                cbxNextQLabel.Items.Clear() 'Next Question
                For i = 1 To intQuestions
                    cbxNextQLabel.Items.Add(SurveyQ(i).QID)
                Next
                txtLabel.Text = SurveyQ(CurrentQuestion).Answer(1) 'Copy Answer to Text Box
                ' AnswerNext holds a zero-based position in the next-question list, which lists
                ' SurveyQ(1) to SurveyQ(intQuestions) in order. So AnswerNext = 0 selects the
                ' first question's QID, and AnswerNext = k selects SurveyQ(k + 1). A value outside
                ' that range makes the SelectedIndex assignment throw.
                cbxNextQLabel.SelectedIndex = SurveyQ(CurrentQuestion).AnswerNext(1)
                cbxContinue.Visible = False
                txtAnswers.Enabled = False
                ' A section header shows its text in the bold label. The other types use lblSize.
                lblSizeBold.Text = txtQuestionText.Text
                btnLogic.Enabled = False
                SurveyQ(CurrentQuestion).LogicQ = -1 'No Logic Yet
            Case QType.Label
                SurveyQ(CurrentQuestion).QType = QType.Label
                intAnswers(CurrentQuestion) = 1
                txtAnswers.Text = intAnswers(CurrentQuestion)
                SurveyQ(CurrentQuestion).index = intAnswers(CurrentQuestion)
                gpbLabel.Visible = True
                gpbLabel.Text = "Label"
                cbxNextQLabel.Items.Clear() 'Next Question
                For i = 1 To intQuestions
                    cbxNextQLabel.Items.Add(SurveyQ(i).QID)
                Next
                txtLabel.Text = SurveyQ(CurrentQuestion).Answer(1) 'Copy Answer to Text Box
                cbxNextQLabel.SelectedIndex = SurveyQ(CurrentQuestion).AnswerNext(1)
                cbxContinue.Visible = False
                txtAnswers.Enabled = False
                lblSize.Text = txtQuestionText.Text
                btnLogic.Enabled = False
                SurveyQ(CurrentQuestion).LogicQ = -1 'No Logic Yet
            Case QType.MultipleChoiceChooseOne
                'Display Continue Matrix Checkbox
                cbxContinue.Visible = True
                cbxContinue.Text = "Continue Matrix"
                If intLastMatrixHeader > 0 Then
                    cbxContinue.Enabled = True
                Else : cbxContinue.Enabled = False
                End If
                txtAnswers.Text = intAnswers(CurrentQuestion)
                SurveyQ(CurrentQuestion).QType = QType.MultipleChoiceChooseOne
                ' While continuing a matrix, the answer count is fixed by the matrix header, so it
                ' can't be edited here. This only applies once a header exists.
                If cbxContinue.Checked And intLastMatrixHeader > 0 Then
                    txtAnswers.Enabled = False
                Else : txtAnswers.Enabled = True
                End If
                SurveyQ(CurrentQuestion).index = intAnswers(CurrentQuestion)

                'Remove Tab Pages
                TabMultipleChoice.TabPages.Clear()

                Dim j As Integer
                For j = 1 To intAnswers(CurrentQuestion)
                    'Add Tab Page
                    TabMultipleChoice.TabPages.Add(myFactory(j))
                    'Add Answer text Box
                    myFactory(j).Controls.Add(myFactory.txtAnswer(j))
                    'Add Handler for Answer TextChanged Event
                    AddHandler myFactory.txtAnswer(j).TextChanged, AddressOf txtAnswer_TextChanged
                    'Add Value textbox
                    myFactory(j).Controls.Add(myFactory.txtValue(j))
                    'Add Handler for the value TextChanged Event
                    AddHandler myFactory.txtValue(j).TextChanged, AddressOf txtValue_TextChanged
                    'Add Lead cbx pull-down
                    myFactory(j).Controls.Add(myFactory.cbxNextQ(j))
                    'Add SelectedIndexChanged Handler for lead cbx
                    AddHandler myFactory.cbxNextQ(j).SelectedIndexChanged, AddressOf cbxNextQ_SelectedIndexChanged
                    'Add the list of Next Questions
                    myFactory.cbxNextQ(j).Items.Clear()
                    For i = 1 To intQuestions
                        myFactory.cbxNextQ(j).Items.Add(SurveyQ(i).QID)
                    Next
                    'IF Continue Matrix Checkbox is Selected, Clear the text from the text boxes and disable them, else enable them and restore the old text
                    If cbxContinue.Checked Then
                        myFactory.txtAnswer(j).Text = ""
                        myFactory.txtAnswer(j).Enabled = False
                    Else : myFactory.txtAnswer(j).Enabled = True : myFactory.txtAnswer(j).Text = SurveyQ(CurrentQuestion).Answer(j)
                    End If
                    'Restore the cbxNextQ
                    myFactory.cbxNextQ(j).SelectedIndex = SurveyQ(CurrentQuestion).AnswerNext(j)
                    'Restore answer values
                    If SurveyQ(CurrentQuestion).AnswerValue(j) = "" Then
                        ' An empty code defaults to a letter by answer number: j = 1 gives "A", j
                        ' = 2 gives "B", j = 3 gives "C". The default is stored back into SurveyQ,
                        ' not just shown.
                        SurveyQ(CurrentQuestion).AnswerValue(j) = Chr(64 + j)
                    End If
                    myFactory.txtValue(j).Text = SurveyQ(CurrentQuestion).AnswerValue(j)
                Next
                gpbMultipleChoice.Visible = True
                gpbMultipleChoice.Text = "Multiple Choice"
                'Display Continue Matrix Checkbox
                If intLastMatrixHeader > 0 Then
                    cbxContinue.Text = "Continue Matrix"
                End If
                lblSize.Text = txtQuestionText.Text
                ' Logic set earlier for this question is kept when its view is rebuilt, as for
                ' True/False and List.
                btnLogic.Enabled = True
            Case QType.MultipleChoiceChooseMultiple
                'Display Continue Matrix Checkbox
                cbxContinue.Visible = True
                cbxContinue.Text = "Continue Matrix"
                If intLastMatrixHeader > 0 Then
                    cbxContinue.Enabled = True
                Else : cbxContinue.Enabled = False
                End If
                txtAnswers.Text = intAnswers(CurrentQuestion)
                SurveyQ(CurrentQuestion).QType = QType.MultipleChoiceChooseMultiple
                If cbxContinue.Checked And intLastMatrixHeader > 0 Then
                    txtAnswers.Enabled = False
                Else : txtAnswers.Enabled = True
                End If
                SurveyQ(CurrentQuestion).index = intAnswers(CurrentQuestion)

                'Remove Tab Pages
                TabMultipleChoice.TabPages.Clear()

                Dim j As Integer
                For j = 1 To intAnswers(CurrentQuestion)
                    'Add Tab Page
                    TabMultipleChoice.TabPages.Add(myFactory(j))
                    'Add Answer text Box
                    myFactory(j).Controls.Add(myFactory.txtAnswer(j))
                    'Add Handler for Answer TextChanged Event
                    AddHandler myFactory.txtAnswer(j).TextChanged, AddressOf txtAnswer_TextChanged
                    'Add Value textbox
                    myFactory(j).Controls.Add(myFactory.txtValue(j))
                    'Add Handler for the value TextChanged Event
                    AddHandler myFactory.txtValue(j).TextChanged, AddressOf txtValue_TextChanged
                    'Add Lead cbx pull-down
                    myFactory(j).Controls.Add(myFactory.cbxNextQ(j))
                    'Add SelectedIndexChanged Handler for lead cbx
                    AddHandler myFactory.cbxNextQ(j).SelectedIndexChanged, AddressOf cbxNextQ_SelectedIndexChanged
                    'Add the list of Next Questions
                    myFactory.cbxNextQ(j).Items.Clear()
                    For i = 1 To intQuestions
                        myFactory.cbxNextQ(j).Items.Add(SurveyQ(i).QID)
                    Next
                    'IF Continue Matrix Checkbox is Selected, Clear the text from the text boxes and disable them, else enable them and restore the old text
                    If cbxContinue.Checked Then
                        myFactory.txtAnswer(j).Text = ""
                        myFactory.txtAnswer(j).Enabled = False
                    Else : myFactory.txtAnswer(j).Enabled = True : myFactory.txtAnswer(j).Text = SurveyQ(CurrentQuestion).Answer(j)
                    End If
                    'Restore the cbxNextQ
                    myFactory.cbxNextQ(j).SelectedIndex = SurveyQ(CurrentQuestion).AnswerNext(j)
                    'Restore answer values
                    If SurveyQ(CurrentQuestion).AnswerValue(j) = "" Then
                        SurveyQ(CurrentQuestion).AnswerValue(j) = Chr(64 + j)
                    End If
                    myFactory.txtValue(j).Text = SurveyQ(CurrentQuestion).AnswerValue(j)
                Next
                gpbMultipleChoice.Visible = True
                gpbMultipleChoice.Text = "Multiple Choice"
                'Display Continue Matrix Checkbox
                If intLastMatrixHeader > 0 Then
                    cbxContinue.Text = "Continue Matrix"
                End If
                lblSize.Text = txtQuestionText.Text
                btnLogic.Enabled = True
            ' A matrix header sets the answer count that the following Continue Matrix questions
            ' share.
            Case QType.MatrixColumnHeader
                txtQuestions.Enabled = False
                txtAnswers.Enabled = True
                txtAnswers.Text = intAnswers(CurrentQuestion)
                'Display GroupBox
                gpbMultipleChoice.Visible = True
                gpbMultipleChoice.Text = "Matrix Header"
                'Set Question Type to Matrix Column Header
                SurveyQ(CurrentQuestion).QType = QType.MatrixColumnHeader
                SurveyQ(CurrentQuestion).index = intAnswers(CurrentQuestion)

                'Remove Tab Pages
                TabMultipleChoice.TabPages.Clear()

                Dim j As Integer
                For j = 1 To intAnswers(CurrentQuestion)
                    'Add Tab Page
                    TabMultipleChoice.TabPages.Add(myFactory(j))
                    'Add Answer text Box
                    myFactory(j).Controls.Add(myFactory.txtAnswer(j))
                    'Add Handler for Answer TextChanged Event
                    AddHandler myFactory.txtAnswer(j).TextChanged, AddressOf txtAnswer_TextChanged
                    'Add Value textbox
                    myFactory(j).Controls.Add(myFactory.txtValue(j))
                    'Add Handler for the value TextChanged Event
                    AddHandler myFactory.txtValue(j).TextChanged, AddressOf txtValue_TextChanged
                    'Add Lead cbx pull-down
                    myFactory(j).Controls.Add(myFactory.cbxNextQ(j))
                    'Add SelectedIndexChanged Handler for lead cbx
                    AddHandler myFactory.cbxNextQ(j).SelectedIndexChanged, AddressOf cbxNextQ_SelectedIndexChanged
                    'Add the list of Next Questions
                    myFactory.cbxNextQ(j).Items.Clear()
                    For i = 1 To intQuestions
                        myFactory.cbxNextQ(j).Items.Add(SurveyQ(i).QID)
                    Next

                    myFactory.txtAnswer(j).Text = SurveyQ(CurrentQuestion).Answer(j) 'Restore answers
                    myFactory.cbxNextQ(j).SelectedIndex = SurveyQ(CurrentQuestion).AnswerNext(j) 'Restore the cbxNext
                    myFactory.txtValue(j).Text = SurveyQ(CurrentQuestion).AnswerValue(j)
                Next

                cbxContinue.Visible = False
                txtAnswers.Enabled = True
                ' Later multiple choice questions can only be marked Continue Matrix once this is
                ' above zero.
                intLastMatrixHeader = CurrentQuestion
                lblSize.Text = txtQuestionText.Text
                btnLogic.Enabled = False
                SurveyQ(CurrentQuestion).LogicQ = -1 'No Logic Yet
            Case QType.TrueFalse
                SurveyQ(CurrentQuestion).QType = QType.TrueFalse

                'See if the checkbox has been selected to see if you need to change the number of answers to 3
                If SurveyQ(CurrentQuestion).CheckBox Then
                    intAnswers(CurrentQuestion) = 3
                    cbxNextQNotSure.Visible = True
                    lblNotSure.Visible = True
                    txtValueNotSure.Visible = True
                    cbxContinue.Checked = True
                    SurveyQ(CurrentQuestion).index = 3 'Index hard coded to 3
                    SurveyQ(CurrentQuestion).Answer(1) = "TRUE"
                    SurveyQ(CurrentQuestion).Answer(2) = "FALSE"
                    SurveyQ(CurrentQuestion).Answer(3) = "NOT SURE"
                    ' The codes are only filled in when the first code is empty, so codes the user
                    ' already set are kept. The answer texts are always overwritten. The Not Sure
                    ' code is also filled in alone, when Not Sure is ticked after True and False got
                    ' theirs.
                    If SurveyQ(CurrentQuestion).AnswerValue(1) = "" Then 'Initialize answer value
                        SurveyQ(CurrentQuestion).AnswerValue(1) = "T"
                        SurveyQ(CurrentQuestion).AnswerValue(2) = "F"
                        SurveyQ(CurrentQuestion).AnswerValue(3) = "NS"
                    End If
                    If SurveyQ(CurrentQuestion).AnswerValue(3) = "" Then SurveyQ(CurrentQuestion).AnswerValue(3) = "NS"
                Else
                    intAnswers(CurrentQuestion) = 2
                    cbxNextQNotSure.Visible = False
                    lblNotSure.Visible = False
                    txtValueNotSure.Visible = False
                    cbxContinue.Checked = False
                    SurveyQ(CurrentQuestion).index = 2 'Index hard coded to 2
                    SurveyQ(CurrentQuestion).Answer(1) = "TRUE"
                    SurveyQ(CurrentQuestion).Answer(2) = "FALSE"
                    If SurveyQ(CurrentQuestion).AnswerValue(1) = "" Then 'Initialize answer value
                        SurveyQ(CurrentQuestion).AnswerValue(1) = "T"
                        SurveyQ(CurrentQuestion).AnswerValue(2) = "F"
                    End If
                End If

                txtAnswers.Text = intAnswers(CurrentQuestion)
                SurveyQ(CurrentQuestion).index = intAnswers(CurrentQuestion)
                gpbTrueFalse.Visible = True

                cbxNextQTrue.Items.Clear()
                cbxNextQFalse.Items.Clear()
                cbxNextQNotSure.Items.Clear()

                For i = 1 To intQuestions
                    cbxNextQTrue.Items.Add(SurveyQ(i).QID)
                    cbxNextQFalse.Items.Add(SurveyQ(i).QID)
                    cbxNextQNotSure.Items.Add(SurveyQ(i).QID)
                Next

                cbxNextQTrue.SelectedIndex = SurveyQ(CurrentQuestion).AnswerNext(1)
                txtValueTrue.Text = SurveyQ(CurrentQuestion).AnswerValue(1)

                cbxNextQFalse.SelectedIndex = SurveyQ(CurrentQuestion).AnswerNext(2)
                txtValueFalse.Text = SurveyQ(CurrentQuestion).AnswerValue(2)

                ' The Not Sure row is only restored when three answers are in use. Otherwise
                ' AnswerNext(3) and AnswerValue(3) are left untouched.
                If txtValueNotSure.Visible Then
                    cbxNextQNotSure.SelectedIndex = SurveyQ(CurrentQuestion).AnswerNext(3)
                    txtValueNotSure.Text = SurveyQ(CurrentQuestion).AnswerValue(3)
                End If

                cbxContinue.Text = "Include 'Not Sure'"
                cbxContinue.Visible = True
                cbxContinue.Enabled = True
                txtAnswers.Enabled = False
                lblSize.Text = txtQuestionText.Text
                btnLogic.Enabled = True
            Case QType.List
                SurveyQ(CurrentQuestion).QType = QType.List
                ' Unlike the other types, List takes its answer count from the stored index rather
                ' than setting the index from the count.
                intAnswers(CurrentQuestion) = SurveyQ(CurrentQuestion).index
                txtAnswers.Text = intAnswers(CurrentQuestion)

                cbxList.Items.Clear()
                For i = 1 To intAnswers(CurrentQuestion)
                    cbxList.Items.Add(SurveyQ(CurrentQuestion).Answer(i))
                Next

                cbxNextQList.Items.Clear()
                For i = 1 To intQuestions
                    cbxNextQList.Items.Add(SurveyQ(i).QID)
                Next

                cbxList.SelectedIndex = -1
                Me.txtListIndex.Text = "-1"
                ' The list defaults to position CurrentQuestion, which is the question after this
                ' one. For example, CurrentQuestion = 4 selects SurveyQ(5).QID. The last question's
                ' answers lead nowhere, so it selects position 0.
                cbxNextQList.SelectedIndex = CurrentQuestion Mod intQuestions
                txtValueList.Text = ""

                gpbList.Visible = True
                txtAnswers.Enabled = False
                btnLogic.Enabled = True
            Case QType.FillIn
                SurveyQ(CurrentQuestion).QType = QType.FillIn
                intAnswers(CurrentQuestion) = 1
                SurveyQ(CurrentQuestion).index = intAnswers(CurrentQuestion)
                gpbFillIn.Visible = True

                'Populate the Next Question list box
                cbxNextQFillIn.Items.Clear()
                For i = 1 To intQuestions
                    cbxNextQFillIn.Items.Add(SurveyQ(i).QID)
                Next

                ' Fill In has one answer slot. Answer(1) is the prompt, and DefaultAnswer records
                ' whether a prompt exists: "1" if it does, "0" if not.
                txtPrompt.Text = SurveyQ(CurrentQuestion).Answer(1) 'use Answer(1) to hold the promopt
                If txtPrompt.Text.Length > 0 Then : SurveyQ(CurrentQuestion).DefaultAnswer = "1"
                Else : SurveyQ(CurrentQuestion).DefaultAnswer = "0"
                End If

                ' Slot 0 of AnswerValue is used only by Fill In, to keep the answer length apart
                ' from the answer codes.
                txtLengthFillIn.Text = SurveyQ(CurrentQuestion).AnswerValue(0) 'use AnswerValue(0) to hold the length
                cbxNextQFillIn.SelectedIndex = SurveyQ(CurrentQuestion).AnswerNext(1)
                cbxContinue.Visible = False
                txtAnswers.Enabled = False
                lblSize.Text = txtQuestionText.Text
                btnLogic.Enabled = False
                SurveyQ(CurrentQuestion).LogicQ = -1 'No Logic Yet

        End Select
    End Sub
#End Region

    ''' <summary>
    ''' Compares every pair of question IDs and stops at the first duplicate found.
    ''' </summary>
    Private Sub CheckDup()
        For i = 1 To intQuestions
            For x = 1 To intQuestions
                If SurveyQ(x).QID = SurveyQ(i).QID And i <> x Then
                    MsgBox("This Question ID is a duplicate: " & SurveyQ(i).QID)
                    ' Jumps to the later question of the pair. The GoTo list is zero-based, so
                    ' question n is at position n - 1. For example, if questions 2 and 5 share an
                    ' ID, position 4 is selected.
                    If i > x Then
                        cbxGoTo.SelectedIndex = i - 1
                    Else : cbxGoTo.SelectedIndex = x - 1
                    End If
                    Return
                End If
            Next
        Next
        MsgBox("No Duplicates")
        ' The GoTo list is only reloaded when no duplicate was found.
        ReloadGoTo()
    End Sub

    ''' <summary>
    ''' Returning False tells the caller to stop, and that happens only when the user picks Cancel.
    ''' </summary>
    Private Function ChkDirty(ByVal sender As System.Object, ByVal e As System.EventArgs) As Boolean
        If dirty Then
            Select Case MsgBox("Save Work?", MsgBoxStyle.YesNoCancel, "Save Work")
                Case MsgBoxResult.Yes
                    ' Saving goes through the menu handler with the caller's sender and arguments.
                    mnuFileSave_Click(sender, e)
                Case MsgBoxResult.No
                Case MsgBoxResult.Cancel : Return False
            End Select
        End If
        ' The page counts as clean after Yes or No, and also when nothing was dirty.
        dirty = False
        Return True
    End Function

End Class
