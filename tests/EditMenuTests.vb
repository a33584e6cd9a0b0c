''' <summary>
''' The Edit menu: Cut, Copy and Paste, Insert Question and Delete Question.
''' </summary>
Public Class EditMenuTests
    Private Function QIDs() As String()
        Return Enumerable.Range(1, intQuestions).Select(Function(i) SurveyQ(i).QID).ToArray()
    End Function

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
        f.mnuEditCopy.PerformClick()
        f.btnNext.PerformClick()
        f.mnuEditPaste.PerformClick()
        Assert.Equal({"Q001", "Q002", "Q005", "Q003", "Q004"}, QIDs())
        Assert.Equal({"Second", "Second"}, {SurveyQ(2).a, SurveyQ(3).a})
        Assert.Equal({"Q004", "Q004", "Q001"}, {LeadsTo(1), LeadsTo(4), LeadsTo(5)})
        Done(f)
    End Sub

    <Fact>
    Public Sub CutAndPasteMovesTheQuestion()
        Dim f As frmMainClass = NewSurvey(5)
        f.cbxQType.SelectedIndex = QType.Label
        f.cbxNextQLabel.SelectedIndex = 2
        f.btnNext.PerformClick()
        f.btnNext.PerformClick()
        f.btnNext.PerformClick()
        f.txtQuestionText.Text = "Fourth"
        f.mnuEditCut.PerformClick()
        f.btnPrev.PerformClick()
        f.btnPrev.PerformClick()
        f.mnuEditPaste.PerformClick()
        Assert.Equal({"Q001", "Q004", "Q002", "Q003", "Q005"}, QIDs())
        Assert.Equal("Fourth", SurveyQ(2).a)
        Assert.Equal({"Q003", "Q002", "Q003", "Q001"}, {LeadsTo(1), LeadsTo(2), LeadsTo(3), LeadsTo(5)})
        Done(f)
    End Sub

    <Fact>
    Public Sub InsertPastTheDemoLimitIsRefused()
        Dim f As frmMainClass = NewSurvey(25)
        f.mnuEditInsert.PerformClick()
        Assert.Equal(26, intQuestions)
        Dim before As String = Describe()
        AnswerDialogs("OK")
        f.mnuEditInsert.PerformClick()
        Assert.Equal({"This Demo Version is limited to Surveys of no more than 25 Questions!"}, Messages)
        Assert.Equal(before, Describe())
        Assert.Equal(1, CurrentQuestion)
        Done(f)
    End Sub
End Class
