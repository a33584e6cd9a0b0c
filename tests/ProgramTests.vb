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
        ' After a survey whose Q001 was a True/False with every box ticked and whose Q002 was a
        ' matrix header, the new survey takes its question count, its Q001 shows the Label it
        ' holds, and a tick given there is the one saved.
        f.cbxQType.SelectedIndex = QType.TrueFalse
        For Each box As CheckBox In {f.cbxContinue, f.cbxPageBrk, f.cbxAdmin}
            Raise(box, "OnClick", EventArgs.Empty)
        Next
        f.btnNext.PerformClick()
        f.cbxQType.SelectedIndex = QType.MatrixColumnHeader
        AnswerDialogs("No")
        f.mnuFileNew.PerformClick()
        f.txtSurveyTitle.Text = "Next"
        TypeQuestionCount(f, "2")
        Assert.Equal({"Label", "1"}, {f.cbxQType.Text, f.txtAnswers.Text})
        Assert.False(f.cbxContinue.Checked Or f.cbxPageBrk.Checked Or f.cbxAdmin.Checked)
        Assert.True(f.cbxAdmin.Enabled)
        Raise(f.cbxAdmin, "OnClick", EventArgs.Empty)
        m_binaryFile = NewFileName(".svy")
        f.mnuFileSave.PerformClick()
        Using r As New BinaryReader(File.OpenRead(m_binaryFile))
            ' Version, title, count; Q001's ID, text, sound, type, Not Sure, Admin Page Only, Page Break.
            Assert.Equal({"V.1.7", "Next¦False", "2", "Q001", "", "", "1", "False", "True", "False"},
                         {r.ReadString(), r.ReadString(), CStr(r.ReadInt32()), r.ReadString(), r.ReadString(), r.ReadString(), CStr(r.ReadInt32()), CStr(r.ReadBoolean()), CStr(r.ReadBoolean()), CStr(r.ReadBoolean())})
        End Using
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

        ' Opened over a survey with a matrix header and a pending Cut: the multiple-choice Q001
        ' offers no Continue Matrix, and a Paste adds the cut question as a copy.
        f.cbxQType.SelectedIndex = QType.MatrixColumnHeader
        f.mnuEditCut.PerformClick()
        AnswerDialogs("No", survey)
        f.mnuFileOpen.PerformClick()
        Assert.Equal(before, Describe())
        Assert.Contains("Blue", before)
        Assert.Contains("LogicQ=2,>,5,Too many", before)
        Assert.False(f.cbxContinue.Enabled)
        Assert.True(f.txtQuestions.Enabled)
        f.mnuEditPaste.PerformClick()
        Assert.Equal({"Q005", "Q001", "Q002", "Q003", "Q004"}, QIDs())
        Done(f)
    End Sub
End Class
