''' <summary>
''' File > Make Preload File: the admin pages answered on the handheld-sized form.
''' </summary>
Public Class PreloadTests
    <Fact>
    Public Sub AdminAnswersAreWrittenToThePreloadFile()
        Dim f As frmMainClass = NewSurvey(3)
        ' Q001 is an admin multiple-choice question with three answers, and Q002 is an admin
        ' fill-in question.
        f.cbxAdmin.Checked = True
        f.cbxQType.SelectedIndex = QType.MultipleChoiceChooseOne
        f.txtAnswers.Text = "3"
        f.btnNext.PerformClick()
        f.cbxAdmin.Checked = True
        f.cbxQType.SelectedIndex = QType.FillIn
        f.btnNext.PerformClick()
        ' A temporary file name lets Save write without a dialog.
        m_binaryFile = Path.GetTempFileName()
        f.mnuFileSave.PerformClick()
        Dim preload As String = NewFileName(".pre")

        f.mnuFilePreload.PerformClick()
        Dim admin As frmAdminQclass = Application.OpenForms.OfType(Of frmAdminQclass)().Single()
        Assert.Equal(New Size(240, 320), admin.Size)
        ' The second answer is chosen, and it is stored as "B".
        CType(admin.pnlAnswers.Controls(1), RadioButton).Checked = True
        admin.btnNext.PerformClick()
        admin.pnlAnswers.Controls(0).Text = "Ann"
        AnswerDialogs(preload)
        ' Next on the last admin page asks for the preload file name and writes the file.
        admin.btnNext.PerformClick()

        Assert.False(admin.Visible)
        Assert.Equal(preload, m_adminFile)
        Using r As New BinaryReader(File.OpenRead(preload))
            ' The file holds an Int32 count followed by each admin question's ID and answer.
            Assert.Equal(2, r.ReadInt32())
            Assert.Equal({"Q001", "B", "Q002", "Ann"}, {r.ReadString(), r.ReadString(), r.ReadString(), r.ReadString()})
        End Using
        Done(admin)
        Done(f)
    End Sub

    <Fact>
    Public Sub NoAdminPageShowsNothing()
        Dim f As frmMainClass = NewSurvey(2)
        m_binaryFile = Path.GetTempFileName()
        f.mnuFileSave.PerformClick()
        f.mnuFilePreload.PerformClick()
        ' With no admin question, no admin form opens and m_adminFile stays Nothing.
        Assert.Empty(Application.OpenForms.OfType(Of frmAdminQclass)())
        Assert.Null(m_adminFile)
        Done(f)
    End Sub
End Class
