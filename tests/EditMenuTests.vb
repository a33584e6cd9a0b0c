''' <summary>
''' The Edit menu: Cut, Copy and Paste, Insert Question and Delete Question.
''' </summary>
Public Class EditMenuTests
    ''' <summary>
    ''' The ID of the question that answer 1 of question q leads to, as its Next Question list shows it.
    ''' </summary>
    Private Function LeadsTo(ByVal q As Integer) As String
        Return SurveyQ(SurveyQ(q).AnswerNext(1) + 1).QID
    End Function

    <Fact>
    Public Sub CopyAndPasteAddsTheCopy()
        Dim f As frmMainClass = NewSurvey(4)
        f.cbxQType.SelectedIndex = QType.Label
        f.cbxNextQLabel.SelectedIndex = 3
        f.btnNext.PerformClick()
        f.txtQuestionText.Text = "Second"
        f.cbxNextQLabel.SelectedIndex = 3
        f.mnuEditCopy.PerformClick()
        f.btnNext.PerformClick()
        f.mnuEditPaste.PerformClick()
        Assert.Equal({"Q001", "Q002", "Q005", "Q003", "Q004"}, QIDs())
        Assert.Equal({"Second", "Second"}, {SurveyQ(2).QText, SurveyQ(3).QText})
        ' The copy, pasted before the question it jumps to, still leads to it.
        Assert.Equal({"Q004", "Q004", "Q004", "Q001"}, {LeadsTo(1), LeadsTo(3), LeadsTo(4), LeadsTo(5)})
        Done(f)
    End Sub

    <Fact>
    Public Sub CutAndPasteMovesTheQuestion()
        Dim f As frmMainClass = NewSurvey(5)
        f.cbxQType.SelectedIndex = QType.Label
        f.cbxNextQLabel.SelectedIndex = 3
        f.btnNext.PerformClick()
        f.btnNext.PerformClick()
        f.btnNext.PerformClick()
        f.txtQuestionText.Text = "Fourth"
        f.cbxQType.SelectedIndex = QType.MultipleChoiceChooseOne
        f.txtAnswers.Text = "2"
        Find(Of Factory._CbxNextQ)(f.TabMultipleChoice.TabPages(1), Function(c) True).SelectedIndex = 2
        f.mnuEditCut.PerformClick()
        f.btnPrev.PerformClick()
        f.btnPrev.PerformClick()
        f.mnuEditPaste.PerformClick()
        Assert.Equal({"Q001", "Q004", "Q002", "Q003", "Q005"}, QIDs())
        Assert.Equal("Fourth", SurveyQ(2).QText)
        ' The jump to the cut question follows it; its own answer 1 still leads on, and its answer
        ' 2, pasted before Q003, still leads to Q003.
        Assert.Equal({"Q004", "Q002", "Q003", "Q001"}, {LeadsTo(1), LeadsTo(2), LeadsTo(3), LeadsTo(5)})
        Assert.Equal("Q003", SurveyQ(SurveyQ(2).AnswerNext(2) + 1).QID)
        ' Pasted again, on Q005, the cut question is a copy that still leads on.
        For i As Integer = 1 To 3
            f.btnNext.PerformClick()
        Next
        f.mnuEditPaste.PerformClick()
        Assert.Equal({"Q001", "Q004", "Q002", "Q003", "Q006", "Q005"}, QIDs())
        Assert.Equal("Q005", LeadsTo(5))
        ' Q001 cut and pasted on Q002 stands before Q002 and is the question shown.
        f.cbxGoTo.SelectedIndex = 0
        f.btnGo.PerformClick()
        f.mnuEditCut.PerformClick()
        f.cbxGoTo.SelectedIndex = 2
        f.btnGo.PerformClick()
        f.mnuEditPaste.PerformClick()
        Assert.Equal({"Q004", "Q001", "Q002", "Q003", "Q006", "Q005"}, QIDs())
        Assert.Equal({"Q001", "Q001"}, {f.txtQID.Text, SurveyQ(CurrentQuestion).QID})
        ' A Cut whose survey was closed by File > New takes nothing out of the new survey.
        f.mnuEditCut.PerformClick()
        AnswerDialogs("No")
        f.mnuFileNew.PerformClick()
        TypeQuestionCount(f, "3")
        f.mnuEditPaste.PerformClick()
        Assert.Equal({"Q004", "Q001", "Q002", "Q003"}, QIDs())
        Done(f)
    End Sub

    <Fact>
    Public Sub InsertAndPastePastTheDemoLimitAreRefused()
        Dim f As frmMainClass = NewSurvey(25)
        Dim before As String = Describe()
        f.mnuEditCopy.PerformClick()
        AnswerDialogs("OK", "OK")
        f.mnuEditInsert.PerformClick()
        f.mnuEditPaste.PerformClick()
        Assert.Equal({"This Demo Version is limited to Surveys of no more than 25 Questions!", "This Demo Version is limited to Surveys of no more than 25 Questions!"}, Messages)
        Assert.Equal(before, Describe())
        Assert.Equal(1, CurrentQuestion)
        Done(f)
    End Sub

    ''' <summary>
    ''' Question 1 of 5 with four answers that lead to Q002, Q003, Q005 and Q004; then Q002 is deleted.
    ''' </summary>
    <Fact>
    Public Sub DeleteKeepsEachJumpOnItsQuestion()
        Dim f As frmMainClass = NewSurvey(5)
        f.cbxQType.SelectedIndex = QType.MultipleChoiceChooseOne
        f.txtAnswers.Text = "4"
        Dim targets() As Integer = {1, 2, 4, 3}
        For j As Integer = 1 To 4
            Find(Of Factory._CbxNextQ)(f.TabMultipleChoice.TabPages(j - 1), Function(c) True).SelectedIndex = targets(j - 1)
        Next
        f.btnNext.PerformClick()
        AnswerDialogs("Yes")
        f.mnuEditDelete.PerformClick()
        ' The jump to the deleted question leads to the one after it; the others keep their question.
        Assert.Equal({"Q003", "Q003", "Q005", "Q004"}, Enumerable.Range(1, 4).Select(Function(j) SurveyQ(SurveyQ(1).AnswerNext(j) + 1).QID))
        Done(f)
    End Sub

    <Fact>
    Public Sub DeletingTheLastQuestionShowsTheNewLastOne()
        Dim f As frmMainClass = NewSurvey(3)
        f.cbxGoTo.SelectedIndex = 2
        f.btnGo.PerformClick()
        AnswerDialogs("Yes")
        f.mnuEditDelete.PerformClick()
        Assert.Equal({"Q002", "Q002"}, {f.txtQID.Text, SurveyQ(CurrentQuestion).QID})
        f.btnPrev.PerformClick()
        Assert.Equal("Q001", f.txtQID.Text)
        ' Question 2 led on to the deleted question; it now leads to itself, the last question.
        Assert.Equal("Q002", LeadsTo(2))
        Done(f)
    End Sub

    <Fact>
    Public Sub InsertAndDeleteMoveTheTargets()
        Dim f As frmMainClass = NewSurvey(4)
        f.cbxQType.SelectedIndex = QType.Label
        f.cbxNextQLabel.SelectedIndex = 3
        f.btnNext.PerformClick()
        f.mnuEditInsert.PerformClick()
        Assert.Equal({"Q001", "Q005", "Q002", "Q003", "Q004"}, QIDs())
        Assert.Equal({"Q005", "Q004"}, {f.txtQID.Text, LeadsTo(1)})
        AnswerDialogs("No")
        f.mnuEditDelete.PerformClick()
        Assert.Equal(5, intQuestions)
        AnswerDialogs("Yes")
        f.mnuEditDelete.PerformClick()
        Assert.Equal({"Q001", "Q002", "Q003", "Q004"}, QIDs())
        Assert.Equal({"Q002", "Q004"}, {f.txtQID.Text, LeadsTo(1)})
        Done(f)
    End Sub

    <Fact>
    Public Sub LogicIsKeptOnOKAndDroppedOnCancel()
        Dim f As frmMainClass = NewSurvey(3)
        f.cbxQType.SelectedIndex = QType.MultipleChoiceChooseOne
        f.btnLogic.PerformClick()
        Assert.True(f.gpbLogic.Visible)
        Assert.Equal("Q001", f.txtQ1Logic.Text)
        f.cbxQ2Logic.SelectedIndex = 1
        f.cbxCompare.Text = "NOT="
        f.txtLogicConst.Text = "2"
        f.txtErrorMsg.Text = "Check it"
        f.btnLogicOK.PerformClick()
        Assert.False(f.gpbLogic.Visible)
        Assert.Equal({"1", "NOT=", "2", "Check it"}, {CStr(SurveyQ(1).LogicQ), SurveyQ(1).LogicCompare, SurveyQ(1).LogicConst, SurveyQ(1).LogicPrompt})
        ' Showing the multiple-choice question again keeps its logic.
        f.btnNext.PerformClick()
        f.btnPrev.PerformClick()
        f.btnLogic.PerformClick()
        Assert.Equal("Q002", f.cbxQ2Logic.Text)
        f.btnLogicCancel.PerformClick()
        Assert.Equal(1, SurveyQ(1).LogicQ)

        f.btnNext.PerformClick()
        f.cbxQType.SelectedIndex = QType.List
        f.mnuEditAddLogic.PerformClick()
        Assert.True(f.gpbLogic.Visible)
        f.cbxQ2Logic.SelectedIndex = 0
        f.txtLogicConst.Text = "9"
        f.btnLogicCancel.PerformClick()
        Assert.Equal({"-1", "0"}, {CStr(SurveyQ(2).LogicQ), SurveyQ(2).LogicConst})
        Assert.True(f.btnNext.Enabled)
        Done(f)
    End Sub
End Class
