''' <summary>
''' The question types and their panels: answer tabs, True/False, List and Fill-In.
''' </summary>
Public Class QuestionTypeTests
    ''' <summary>
    ''' A List question with the answers A, B and C on question 1 of 3.
    ''' </summary>
    Private Function ListOfThree() As frmMainClass
        ' Each answer is typed into cbxList and added with btnAdd. Question 1 then holds A, B and
        ' C at answers 1 to 3, with index 3.
        Dim f As frmMainClass = NewSurvey(3)
        f.cbxQType.SelectedIndex = QType.List
        For Each item As String In {"A", "B", "C"}
            f.cbxList.Text = item
            f.btnAdd.PerformClick()
        Next
        Return f
    End Function

    <Fact>
    Public Sub MoveDnSwapsTheAnswerWithTheOneBelow()
        Dim f As frmMainClass = ListOfThree()
        ' Answer A is given next question index 2 and the value "first" before it moves down. This
        ' shows that both travel with A to its new place instead of staying at place 1.
        f.cbxList.SelectedIndex = 0
        f.cbxNextQList.SelectedIndex = 2
        f.txtValueList.Text = "first"
        f.btnMoveDn.PerformClick()
        Assert.Equal({"B", "A", "C"}, f.cbxList.Items.Cast(Of String)())
        Assert.Equal({"B", "A", "C"}, {SurveyQ(1)(1), SurveyQ(1)(2), SurveyQ(1)(3)})
        Assert.Equal(2, SurveyQ(1).AnswerNext(2))
        Assert.Equal("first", SurveyQ(1).AnswerValue(2))
        ' B, now at place 1, is expected to have its own text as its value. The selection, the
        ' next question and the value box all follow A to list index 1.
        Assert.Equal("B", SurveyQ(1).AnswerValue(1))
        Assert.Equal(1, f.cbxList.SelectedIndex)
        Assert.Equal(2, f.cbxNextQList.SelectedIndex)
        Assert.Equal("first", f.txtValueList.Text)

        ' Moving down the last answer, C at list index 2, is expected to leave the order and
        ' answer 3 as they were.
        f.cbxList.SelectedIndex = 2
        f.btnMoveDn.PerformClick()
        Assert.Equal({"B", "A", "C"}, f.cbxList.Items.Cast(Of String)())
        Assert.Equal("C", SurveyQ(1)(3))
        Done(f)
    End Sub

    <Fact>
    Public Sub ListOnTheLastQuestionLeadsNowhere()
        Dim f As frmMainClass = NewSurvey(3)
        f.btnNext.PerformClick()
        f.btnNext.PerformClick()
        ' On question 3 of 3, choosing List leaves cbxNextQList at 0, and each answer added
        ' afterwards is stored with AnswerNext 0.
        f.cbxQType.SelectedIndex = QType.List
        Assert.Equal(0, f.cbxNextQList.SelectedIndex)
        For Each item As String In {"A", "B"}
            f.cbxList.Text = item
            f.btnAdd.PerformClick()
        Next
        Assert.Equal({"A", "B"}, f.cbxList.Items.Cast(Of String)())
        Assert.Equal(0, f.cbxNextQList.SelectedIndex)
        Assert.Equal({0, 0}, {SurveyQ(3).AnswerNext(1), SurveyQ(3).AnswerNext(2)})
        Done(f)
    End Sub

    <Fact>
    Public Sub ChoosingAnAnswerTabFocusesItsTextBox()
        Dim f As frmMainClass = NewSurvey(3)
        ' With three answers, selecting the third tab (index 2) and pumping messages is expected
        ' to move focus into answer 3's text box.
        f.cbxQType.SelectedIndex = QType.MultipleChoiceChooseOne
        f.txtAnswers.Text = "3"
        f.TabMultipleChoice.SelectedIndex = 2
        Pump()
        Assert.True(AnswerBox(f, 3).Focused)
        Done(f)
    End Sub

    <Fact>
    Public Sub SectionHeaderAndLabelHoldOneAnswer()
        Dim f As frmMainClass = NewSurvey(3)
        ' The expected group title is taken from a two-item array indexed by the enum value. This
        ' holds only while SectionHeader and Label are 0 and 1; for example, Label gives "Label".
        For Each type As QType In {QType.SectionHeader, QType.Label}
            f.cbxQType.SelectedIndex = type
            f.txtLabel.Text = "Text of " & type.ToString()
            ' Both types share gpbLabel. The typed text and next question 2 are expected as answer
            ' 1 of question 1, with index 1.
            f.cbxNextQLabel.SelectedIndex = 2
            Assert.True(f.gpbLabel.Visible)
            Assert.Equal({"Section Header", "Label"}(type), f.gpbLabel.Text)
            Assert.Equal(type, SurveyQ(1).QType)
            Assert.Equal(1, SurveyQ(1).index)
            Assert.Equal("Text of " & type.ToString(), SurveyQ(1)(1))
            Assert.Equal(2, SurveyQ(1).AnswerNext(1))
        Next
        Done(f)
    End Sub

    <Fact>
    Public Sub MultipleChoiceHasATabAnAnswer()
        Dim f As frmMainClass = NewSurvey(3)
        For Each type As QType In {QType.MultipleChoiceChooseOne, QType.MultipleChoiceChooseMultiple}
            f.cbxQType.SelectedIndex = type
            ' The same question is first set to choose-one with 3 answers, then to choose-multiple
            ' with 2. The tab count follows the number, and the default values run from A, so 2
            ' answers give A and B.
            f.txtAnswers.Text = If(type = QType.MultipleChoiceChooseOne, "3", "2")
            Assert.Equal(type, SurveyQ(1).QType)
            Assert.Equal(CInt(f.txtAnswers.Text), f.TabMultipleChoice.TabCount)
            Assert.Equal({"A", "B", "C"}.Take(f.TabMultipleChoice.TabCount), Enumerable.Range(1, SurveyQ(1).index).Select(Function(i) SurveyQ(1).AnswerValue(i)))
            AnswerBox(f, 2).Text = "Second " & type.ToString()
            Assert.Equal("Second " & type.ToString(), SurveyQ(1)(2))
        Next
        Done(f)
    End Sub

    <Fact>
    Public Sub ContinueMatrixTakesTheHeadersAnswers()
        Dim f As frmMainClass = NewSurvey(3)
        ' A matrix header with 4 answers on question 1 lets question 2, set to choose-one, enable
        ' Continue Matrix. Ticking it is expected to copy the count 4 into question 2, lock
        ' txtAnswers and answer 4's box, and set CheckBox.
        f.cbxQType.SelectedIndex = QType.MatrixColumnHeader
        f.txtAnswers.Text = "4"
        Assert.Equal("Matrix Header", f.gpbMultipleChoice.Text)
        Assert.Equal(4, f.TabMultipleChoice.TabCount)
        f.btnNext.PerformClick()
        f.cbxQType.SelectedIndex = QType.MultipleChoiceChooseOne
        Assert.True(f.cbxContinue.Visible And f.cbxContinue.Enabled)
        f.cbxContinue.Checked = True
        Assert.Equal("4", f.txtAnswers.Text)
        Assert.False(f.txtAnswers.Enabled)
        Assert.Equal(4, SurveyQ(2).index)
        Assert.True(SurveyQ(2).CheckBox)
        Assert.False(AnswerBox(f, 4).Enabled)
        Done(f)
    End Sub

    <Fact>
    Public Sub TrueFalseWithAndWithoutNotSure()
        Dim f As frmMainClass = NewSurvey(3)
        ' A multiple-choice question before it greys its box out for Continue Matrix.
        f.cbxQType.SelectedIndex = QType.MultipleChoiceChooseOne
        f.btnNext.PerformClick()
        f.cbxQType.SelectedIndex = QType.TrueFalse
        ' True/False fills two fixed answers, TRUE and FALSE, with the values T and F. Clicking
        ' the same box, now titled Include 'Not Sure', adds NOT SURE with the value NS as answer 3
        ' and shows its value box.
        Assert.Equal({"TRUE", "FALSE"}, {SurveyQ(2)(1), SurveyQ(2)(2)})
        Assert.Equal({"T", "F"}, {SurveyQ(2).AnswerValue(1), SurveyQ(2).AnswerValue(2)})
        Assert.Equal(2, SurveyQ(2).index)
        Assert.False(f.txtValueNotSure.Visible)
        Assert.Equal("Include 'Not Sure'", f.cbxContinue.Text)
        Assert.True(f.cbxContinue.Visible And f.cbxContinue.Enabled)
        ' Raise calls OnClick, so the box reacts as it would to a user's click, not just to a
        ' change of Checked.
        Raise(f.cbxContinue, "OnClick", EventArgs.Empty)
        Assert.Equal(3, SurveyQ(2).index)
        Assert.Equal({"TRUE", "FALSE", "NOT SURE"}, {SurveyQ(2)(1), SurveyQ(2)(2), SurveyQ(2)(3)})
        Assert.Equal({"T", "F", "NS"}, {SurveyQ(2).AnswerValue(1), SurveyQ(2).AnswerValue(2), SurveyQ(2).AnswerValue(3)})
        Assert.True(f.txtValueNotSure.Visible)
        ' Each answer keeps its own next question, also after the question is shown again.
        f.cbxNextQTrue.SelectedIndex = 0
        f.cbxNextQNotSure.SelectedIndex = 1
        f.btnPrev.PerformClick()
        f.btnNext.PerformClick()
        ' The next question for False was never set and is expected to be 2. True and Not Sure
        ' keep 0 and 1 after Prev and Next show question 2 again.
        Assert.Equal({0, 2, 1}, {SurveyQ(2).AnswerNext(1), SurveyQ(2).AnswerNext(2), SurveyQ(2).AnswerNext(3)})
        Done(f)
    End Sub

    <Fact>
    Public Sub ListAnswersAreAddedUpdatedDeletedAndMoved()
        Dim f As frmMainClass = ListOfThree()
        Assert.Equal(3, SurveyQ(1).index)
        ' Update replaces the text of the answer selected at list index 1, so answer 2 becomes Bee
        ' in question 1.
        f.cbxList.SelectedIndex = 1
        f.cbxList.Text = "Bee"
        f.btnUpdate.PerformClick()
        Assert.Equal("Bee", SurveyQ(1)(2))
        f.cbxList.SelectedIndex = 1
        f.cbxNextQList.SelectedIndex = 2
        ' An empty value is expected to be stored as N/A. Typing b then replaces it, alongside
        ' next question 2.
        f.txtValueList.Text = ""
        Assert.Equal("N/A", SurveyQ(1).AnswerValue(2))
        f.txtValueList.Text = "b"
        Assert.Equal({2, "b"}, {SurveyQ(1).AnswerNext(2), SurveyQ(1).AnswerValue(2)})
        ' Move Up swaps Bee with A. Bee takes its value b and next question 2 to place 1, and A
        ' moves to place 2.
        f.btnMoveUp.PerformClick()
        Assert.Equal({"Bee", "A", "C"}, f.cbxList.Items.Cast(Of String)())
        Assert.Equal({"Bee", "b", "A"}, {SurveyQ(1)(1), SurveyQ(1).AnswerValue(1), SurveyQ(1)(2)})
        Assert.Equal(2, SurveyQ(1).AnswerNext(1))
        f.cbxList.SelectedIndex = 1
        ' Deleting list index 1 removes A, moves C up to place 2, and lowers index from 3 to 2.
        f.btnDelete.PerformClick()
        Assert.Equal({"Bee", "C"}, f.cbxList.Items.Cast(Of String)())
        Assert.Equal({"Bee", "C"}, {SurveyQ(1)(1), SurveyQ(1)(2)})
        Assert.Equal(2, SurveyQ(1).index)
        ' Delete with no answer selected deletes none; the last answer is blanked in both.
        f.btnDelete.PerformClick()
        Assert.Equal({"Bee", "C"}, f.cbxList.Items.Cast(Of String)())
        ' The first delete removes C at index 1. The second delete removes the one answer still
        ' selected, Bee, leaving a single blank entry rather than an empty list.
        f.cbxList.SelectedIndex = 1
        f.btnDelete.PerformClick()
        f.btnDelete.PerformClick()
        Assert.Equal({"", ""}, {f.cbxList.Items(0), SurveyQ(1)(1)})
        Done(f)
    End Sub

    <Fact>
    Public Sub FillInPromptIsCutToItsLength()
        Dim f As frmMainClass = NewSurvey(3)
        f.cbxQType.SelectedIndex = QType.FillIn
        ' The 14-letter prompt is cut to its first 10 letters when focus leaves txtLengthFillIn
        ' holding "10". The length is stored as answer value 0, and the cut prompt as answer 1.
        f.txtPrompt.Text = "abcdefghijklmn"
        f.txtLengthFillIn.Focus()
        f.txtLengthFillIn.Text = "10"
        f.txtPrompt.Focus()
        Pump()
        Assert.Equal("abcdefghij", f.txtPrompt.Text)
        Assert.Equal({"abcdefghij", "10"}, {SurveyQ(1)(1), SurveyQ(1).AnswerValue(0)})
        ' An empty length cuts nothing.
        f.txtLengthFillIn.Focus()
        ' Clearing the length and leaving the box keeps the already cut 10-letter prompt in both
        ' the box and answer 1.
        f.txtLengthFillIn.Text = ""
        f.txtPrompt.Focus()
        Pump()
        Assert.Equal({"abcdefghij", "abcdefghij"}, {f.txtPrompt.Text, SurveyQ(1)(1)})
        Done(f)
    End Sub
End Class
