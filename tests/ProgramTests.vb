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
        f.btnLogic.PerformClick()
        f.cbxQ2Logic.SelectedIndex = 2
        f.cbxCompare.Text = ">"
        f.txtLogicConst.Text = "5"
        f.txtErrorMsg.Text = "Too many"
        f.btnLogicOK.PerformClick()
        f.btnNext.PerformClick()
        f.cbxQType.SelectedIndex = QType.TrueFalse
        f.cbxNextQFalse.SelectedIndex = 3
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
End Class
