''' <summary>
''' The fields of a question: its ID, its WAV file, Page Break and Admin Page Only.
''' </summary>
Public Class QuestionTests
    <Fact>
    Public Sub BrowseKeepsTheFileNameAlone()
        Dim f As frmMainClass = NewSurvey(2)
        ' A new folder named by a fresh GUID holds the empty hello.wav, so that the file exists
        ' and nothing else already in the temporary folder can affect the result.
        Dim folder As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString())
        Directory.CreateDirectory(folder)
        File.WriteAllBytes(Path.Combine(folder, "hello.wav"), New Byte() {})
        ' The Browse file dialog is given the full path. The asserts then expect only the name
        ' after the folder, both in txtQuestionSound and in question 1's SoundName.
        AnswerDialogs(Path.Combine(folder, "hello.wav"))
        f.btnBrowse.PerformClick()
        Assert.Equal("hello.wav", f.txtQuestionSound.Text)
        Assert.Equal("hello.wav", SurveyQ(1).SoundName)
        Done(f)
    End Sub

    <Fact>
    Public Sub NextPreviousAndGoToShowTheQuestion()
        Dim f As frmMainClass = NewSurvey(3)
        ' Each pass sets the text of the current question to "Text " plus its number, picks a type
        ' and presses Next. So question 1 holds Text 1 as a Label, question 2 holds Text 2 as
        ' True/False, and question 3 holds Text 3 as Fill-In.
        For Each type As QType In {QType.Label, QType.TrueFalse, QType.FillIn}
            f.txtQuestionText.Text = "Text " & CurrentQuestion
            f.cbxQType.SelectedIndex = type
            f.btnNext.PerformClick()
        Next
        f.btnPrev.PerformClick()
        Assert.Equal({"Q002", "Q002", "Text 2", "True/False"}, {f.gpbQuestion.Text, f.txtQID.Text, f.txtQuestionText.Text, f.cbxQType.Text})
        f.btnNext.PerformClick()
        Assert.Equal({"Q003", "Text 3", "Fill-In"}, {f.txtQID.Text, f.txtQuestionText.Text, f.cbxQType.Text})
        f.cbxGoTo.SelectedIndex = 0
        f.btnGo.PerformClick()
        Assert.Equal({"Q001", "Text 1", "Label"}, {f.txtQID.Text, f.txtQuestionText.Text, f.cbxQType.Text})
        ' GO with no entry chosen stays on the question.
        f.btnGo.PerformClick()
        Assert.Equal({"Q001", "Q001"}, {f.txtQID.Text, SurveyQ(CurrentQuestion).QID})
        Done(f)
    End Sub

    <Fact>
    Public Sub QuestionIDsMustDiffer()
        Dim f As frmMainClass = NewSurvey(3)
        AnswerDialogs("OK")
        ' The duplicate check is expected to run when focus leaves txtQID. So focus goes into the
        ' box, the box gets question 2's ID, and focus moves away; Pump lets the message box
        ' appear and be answered.
        f.txtQID.Focus()
        f.txtQID.Text = "Q002"
        f.txtQuestionText.Focus()
        Pump()
        Assert.Equal({"This Question ID is a duplicate"}, Messages)
        ' The rejected ID is not stored, so question 1 keeps Q001.
        Assert.Equal("Q001", SurveyQ(1).QID)

        AnswerDialogs("OK")
        f.mnuEditChkDup.PerformClick()
        Assert.Equal({"No Duplicates"}, Messages)
        ' Setting question 3's ID directly makes Q001 appear at questions 1 and 3. The check is
        ' expected to name it and select cbxGoTo index 2, the zero-based place of question 3.
        SurveyQ(3).QID = "Q001"
        AnswerDialogs("OK")
        f.mnuEditChkDup.PerformClick()
        Assert.Equal({"This Question ID is a duplicate: Q001"}, Messages)
        Assert.Equal(2, f.cbxGoTo.SelectedIndex)
        Done(f)
    End Sub

    <Fact>
    Public Sub PageBreakAdminPageAndSoundAreSaved()
        Dim f As frmMainClass = NewSurvey(3)
        ' Question 1 gets Page Break, Admin Page Only and a sound. Question 2 gets a sound that is
        ' then cleared by typing, so after reopening its flags are False and its SoundName is
        ' empty.
        f.cbxPageBrk.Checked = True
        f.cbxAdmin.Checked = True
        File.WriteAllBytes(Path.Combine(Path.GetTempPath(), "a.wav"), New Byte() {})
        AnswerDialogs(Path.Combine(Path.GetTempPath(), "a.wav"))
        f.btnBrowse.PerformClick()
        f.btnNext.PerformClick()
        Assert.True(f.cbxAdmin.Enabled)
        AnswerDialogs(Path.Combine(Path.GetTempPath(), "a.wav"))
        f.btnBrowse.PerformClick()
        f.txtQuestionSound.Focus()
        f.txtQuestionSound.Text = ""
        f.txtQuestionText.Focus()
        f.btnNext.PerformClick()
        Assert.False(f.cbxAdmin.Enabled)
        Dim survey As String = NewFileName(".svy")
        m_binaryFile = survey
        f.mnuFileSave.PerformClick()
        Done(f)

        ' A new main form, with the module state reset by NewMainForm, reads the file back. So
        ' every value asserted after Open comes from the saved survey alone.
        f = NewMainForm()
        AnswerDialogs(survey)
        f.mnuFileOpen.PerformClick()
        Assert.Equal({True, True, False, False}, {SurveyQ(1).PageBrk, SurveyQ(1).AdminPage, SurveyQ(2).PageBrk, SurveyQ(2).AdminPage})
        Assert.Equal({"a.wav", ""}, {SurveyQ(1).SoundName, SurveyQ(2).SoundName})
        Assert.True(f.cbxPageBrk.Checked And f.cbxAdmin.Checked)
        Done(f)
    End Sub
End Class
