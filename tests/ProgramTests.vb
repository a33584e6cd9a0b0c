''' <summary>
''' Start, File > New, and a survey kept by File > Save and read back by File > Open.
''' </summary>
Public Class ProgramTests
    <Fact>
    Public Sub SplashShowsTheVersion()
        Dim splash As New frmSplashClass
        splash.Show()
        Pump()
        Assert.Equal("Version 1.0.0", splash.lblVersion.Text)
        Assert.NotNull(splash.imgLogo.Image)
        Done(splash)
    End Sub

    <Fact>
    Public Sub FileNewOpensTheQuestions()
        Dim f As frmMainClass = NewSurvey(3)
        Assert.True(f.gpbQuestion.Visible)
        Assert.Equal("Q001", f.gpbQuestion.Text)
        Assert.Equal({"Q001", "Q002", "Q003"}, f.cbxGoTo.Items.Cast(Of String)())
        Done(f)
    End Sub

    <Fact>
    Public Sub SaveAndOpenKeepTheSurvey()
        Dim f As frmMainClass = NewSurvey(4)
        f.txtQuestionText.Text = "Colour?"
        f.cbxQType.SelectedIndex = QType.MultipleChoiceChooseOne
        f.txtAnswers.Text = "3"
        AnswerBox(f, 2).Text = "Blue"
        f.btnNext.PerformClick()
        f.cbxQType.SelectedIndex = QType.TrueFalse
        f.cbxNextQFalse.SelectedIndex = 3
        f.btnLogic.PerformClick()
        f.cbxQ2Logic.SelectedIndex = 2
        f.cbxCompare.Text = ">"
        f.txtLogicConst.Text = "5"
        f.txtErrorMsg.Text = "Too many"
        f.btnLogicOK.PerformClick()
        f.btnNext.PerformClick()
        f.cbxQType.SelectedIndex = QType.List
        f.cbxList.Text = "Red"
        f.btnAdd.PerformClick()
        f.btnNext.PerformClick()
        f.txtQuestionText.Text = "Name?"
        f.cbxQType.SelectedIndex = QType.FillIn
        f.txtPrompt.Text = "type it"
        Dim survey As String = Path.GetTempFileName()
        m_binaryFile = survey
        f.mnuFileSave.PerformClick()
        Dim before As String = Describe()
        Done(f)

        f = NewMainForm()
        AnswerDialogs(survey)
        f.mnuFileOpen.PerformClick()
        Assert.Equal(before, Describe())
        Assert.Contains("Blue", before)
        Assert.Contains("LogicQ=2,>,5,Too many", before)
        Done(f)
    End Sub

    ''' <summary>
    ''' The text box of answer j on the multiple-choice tabs.
    ''' </summary>
    Public Function AnswerBox(ByVal f As frmMainClass, ByVal j As Integer) As TextBox
        Return Find(Of Factory._TxtAnswer)(f.TabMultipleChoice.TabPages(j - 1), Function(c) True)
    End Function

    ''' <summary>
    ''' The questions as text: ID, type, text, and each answer's text, next question and value.
    ''' </summary>
    Public Function Describe() As String
        Dim s As String = ""
        For i As Integer = 1 To intQuestions
            Dim q As Question = SurveyQ(i)
            s &= q.QID & "|" & q.QType.ToString() & "|" & q.a & "|LogicQ=" & q.LogicQ & "," & q.LogicCompare & "," & q.LogicConst & "," & q.LogicPrompt
            For j As Integer = 0 To q.index
                s &= "|" & q(j) & ">" & q.AnswerNext(j) & "=" & q.AnswerValue(j)
            Next
            s &= vbLf
        Next
        Return s
    End Function
End Class
