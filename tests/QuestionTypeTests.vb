''' <summary>
''' The question types and their panels: answer tabs, True/False, List and Fill-In.
''' </summary>
Public Class QuestionTypeTests
    ''' <summary>
    ''' A List question with the answers A, B and C on question 1 of 3.
    ''' </summary>
    Private Function ListOfThree() As frmMainClass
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
        f.cbxList.SelectedIndex = 0
        f.cbxNextQList.SelectedIndex = 2
        f.txtValueList.Text = "first"
        f.btnMoveDn.PerformClick()
        Assert.Equal({"B", "A", "C"}, f.cbxList.Items.Cast(Of String)())
        Assert.Equal({"B", "A", "C"}, {SurveyQ(1)(1), SurveyQ(1)(2), SurveyQ(1)(3)})
        Assert.Equal(2, SurveyQ(1).AnswerNext(2))
        Assert.Equal("first", SurveyQ(1).AnswerValue(2))
        Assert.Equal("B", SurveyQ(1).AnswerValue(1))
        Assert.Equal(1, f.cbxList.SelectedIndex)
        Assert.Equal(2, f.cbxNextQList.SelectedIndex)
        Assert.Equal("first", f.txtValueList.Text)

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
        f.cbxQType.SelectedIndex = QType.MultipleChoiceChooseOne
        f.txtAnswers.Text = "3"
        f.TabMultipleChoice.SelectedIndex = 2
        Pump()
        Assert.True(AnswerBox(f, 3).Focused)
        Done(f)
    End Sub
End Class
