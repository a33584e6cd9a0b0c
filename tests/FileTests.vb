Imports System.Drawing.Printing

''' <summary>
''' The File and Help menus, closing the window, and the demo limit.
''' </summary>
Public Class FileTests
    <Fact>
    Public Sub OpenReadsAnOlderSurveyFile()
        ' Builds a survey file in the older "V.1.06" layout: a version string, the title and a
        ' True/False flag joined by "¦", the question count, then for each question its ID, text,
        ' an empty string, a type code, three flags (the second True only for question 1), 20 and
        ' 2, and three answer records of text, the question's own number, a value and 15.
        Dim survey As String = NewFileName(".svy")
        Dim types() As String = {"MC1", "HDR", "Multiple Choice (Choose One)", "LBL", "TF", "MTX", "LST", "FLN"}
        Using w As New BinaryWriter(File.Create(survey))
            w.Write("V.1.06")
            w.Write("Old survey¦True")
            w.Write(types.Length)
            For q As Integer = 1 To types.Length
                w.Write("Q" & q)
                w.Write("Text " & q)
                w.Write("")
                w.Write(types(q - 1))
                w.Write(False)
                w.Write(q = 1)
                w.Write(False)
                w.Write(20)
                w.Write(2)
                For a As Integer = 0 To 2
                    w.Write("Answer " & a)
                    w.Write(q)
                    w.Write("V" & a)
                    w.Write(15)
                Next
            Next
        End Using
        Dim f As frmMainClass = NewMainForm()
        AnswerDialogs(survey)
        ' Read where the decimal separator is a comma.
        Dim culture As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("de-DE")
        Try
            f.mnuFileOpen.PerformClick()
        Finally
            Threading.Thread.CurrentThread.CurrentCulture = culture
        End Try
        Assert.Equal("Old survey", f.txtSurveyTitle.Text)
        Assert.True(f.cbxQID.Checked)
        ' Each code maps to one question type, and "Multiple Choice (Choose One)" reads the same
        ' as "MC1".
        Assert.Equal({QType.MultipleChoiceChooseOne, QType.SectionHeader, QType.MultipleChoiceChooseOne, QType.Label, QType.TrueFalse, QType.MatrixColumnHeader, QType.List, QType.FillIn},
                     Enumerable.Range(1, 8).Select(Function(q) SurveyQ(q).QType).ToArray())
        ' Numbering: the header, label and matrix header get 0, and so does question 1, the only
        ' one written with its second flag True. The others are counted in order, so Q3 gets 1, Q5
        ' 2, Q7 3 and Q8 4.
        Assert.Equal({0, 0, 1, 0, 2, 0, 3, 4}, Enumerable.Range(1, 8).Select(Function(q) SurveyQ(q).QNumber).ToArray())
        ' Answer index 2 holds the record written with a = 2. Its next question reads back as 3,
        ' the number written for question 3.
        Assert.Equal({"Text 3", "Answer 2", "V2", "3"}, {SurveyQ(3).QText, SurveyQ(3)(2), SurveyQ(3).AnswerValue(2), CStr(SurveyQ(3).AnswerNext(2))})
        ' A true/false question gets TRUE and FALSE as its answers, whatever answer texts the file
        ' holds.
        Assert.Equal({"TRUE", "FALSE"}, {SurveyQ(5)(1), SurveyQ(5)(2)})
        ' The fill-in question's next-question value reads as 0, although the file holds 8.
        Assert.Equal(0, SurveyQ(8).AnswerNext(1))
        Done(f)
    End Sub

    <Fact>
    Public Sub SaveWithoutANameGoesThroughSaveAs()
        Dim f As frmMainClass = NewSurvey(2)
        Dim first As String = NewFileName(".svy")
        AnswerDialogs(first)
        ' With no file name yet, Save takes the name answered to the file dialog and keeps it in
        ' m_binaryFile.
        f.mnuFileSave.PerformClick()
        Assert.Equal(first, m_binaryFile)
        Dim second As String = NewFileName(".svy")
        AnswerDialogs(second)
        f.mnuFileSaveAs.PerformClick()
        Assert.Equal(second, m_binaryFile)
        For Each written As String In {first, second}
            Using r As New BinaryReader(File.OpenRead(written))
                ' Each saved file starts with the current version string, the title and
                ' Question-ID flag, and the question count as an Int32.
                Assert.Equal({"V.1.7", "Survey¦False", "2"}, {r.ReadString(), r.ReadString(), CStr(r.ReadInt32())})
            End Using
        Next
        ' File > New drops the survey and its file name, so the next Save asks for one.
        f.cbxQType.SelectedIndex = QType.SectionHeader
        AnswerDialogs("No")
        f.mnuFileNew.PerformClick()
        Assert.Equal({"Save Work?"}, Messages)
        Assert.Equal({"", ""}, {f.txtSurveyTitle.Text, f.txtQuestions.Text})
        Assert.False(f.gpbQuestion.Visible)
        Assert.Equal(0, intQuestions)
        Dim saved() As Byte = File.ReadAllBytes(second)
        f.txtSurveyTitle.Text = "New"
        TypeQuestionCount(f, "3")
        Dim third As String = NewFileName(".svy")
        AnswerDialogs(third)
        f.mnuFileSave.PerformClick()
        Assert.Equal(third, m_binaryFile)
        Assert.Equal(saved, File.ReadAllBytes(second))
        Done(f)
    End Sub

    <Fact>
    Public Sub CloseAsksToSaveWork()
        Dim f As frmMainClass = NewSurvey(2)
        f.cbxQType.SelectedIndex = QType.Label
        ' "Cancel" keeps the survey open and unchanged.
        AnswerDialogs("Cancel")
        f.mnuFileClose.PerformClick()
        Assert.Equal({"Save Work?"}, Messages)
        Assert.True(f.gpbQuestion.Visible)
        Assert.Equal(2, intQuestions)
        AnswerDialogs("No")
        f.mnuFileClose.PerformClick()
        Assert.Equal({"Save Work?"}, Messages)
        ' "No" closes the survey and disables the question panels and the file menu items that
        ' need a survey.
        Assert.False(f.gpbQuestion.Visible Or f.gpbLabel.Visible Or f.gpbSurvey.Enabled)
        Assert.False(f.mnuFileSave.Enabled Or f.mnuFilePrint.Enabled Or f.mnuFileClose.Enabled)
        Assert.Equal(0, intQuestions)
        Done(f)
    End Sub

    <Fact>
    Public Sub ExitAndClosingTheWindowAskToSaveWork()
        Dim f As frmMainClass = NewSurvey(2)
        f.cbxQType.SelectedIndex = QType.Label
        AnswerDialogs("Cancel")
        f.Close()
        ' Pump lets the close request be processed, so the save prompt runs before the asserts.
        Pump()
        Assert.Equal({"Save Work?"}, Messages)
        Assert.True(f.Visible)
        Dim survey As String = NewFileName(".svy")
        ' With a file name already set, answering "Yes" saves straight to it without a Save As
        ' dialog.
        m_binaryFile = survey
        AnswerDialogs("Yes")
        f.mnuFileExit.PerformClick()
        Assert.Equal({"Save Work?"}, Messages)
        Assert.True(File.Exists(survey))
        Assert.False(f.Visible)
        Done(f)
    End Sub

    <Fact>
    Public Sub PrintSpreadsALongSurveyOverNumberedPages()
        Dim f As frmMainClass = NewSurvey(25)
        For q As Integer = 1 To 25
            f.txtQuestionText.Text = "Question " & q & " is long enough to take two lines of a column"
            f.cbxQType.SelectedIndex = QType.MultipleChoiceChooseOne
            f.txtAnswers.Text = "4"
            For a As Integer = 1 To 4
                AnswerBox(f, a).Text = "Answer " & a
            Next
            f.btnNext.PerformClick()
        Next
        Dim pages As New List(Of Integer)
        Dim lastQuestions As New List(Of Integer)
        AddHandler f.thePrintDocument.PrintPage, Sub(sender As Object, e As PrintPageEventArgs)
                                                     pages.Add(pageNum)
                                                     lastQuestions.Add(printQuestion - 1)
                                                     If pages.Count = 30 Then e.HasMorePages = False
                                                 End Sub
        ' The preview controller renders the pages without a printer.
        f.thePrintDocument.PrintController = New PreviewPrintController()
        ' Printed twice: each run numbers its pages from 1. The second run has a Q001 taller than
        ' a page, which is printed too.
        For run As Integer = 1 To 2
            ' The second run makes Q001 hundreds of words long, taller than a page.
            If run = 2 Then SurveyQ(1).QText = String.Join(" ", Enumerable.Repeat("A long question.", 400))
            pages.Clear()
            lastQuestions.Clear()
            AnswerDialogs("OK")
            f.mnuFilePrint.PerformClick()
            Assert.InRange(pages.Count, 2, 29)
            Assert.Equal(Enumerable.Range(1, pages.Count), pages)
            ' Sorting and removing duplicates leaves the list unchanged, so every page ends on a
            ' later question than the page before it.
            Assert.Equal(lastQuestions.OrderBy(Function(q) q).Distinct(), lastQuestions)
            Assert.Equal(25, lastQuestions.Last())
            ' Printing leaves the question numbers as they were.
            Assert.Equal(Enumerable.Range(1, 25), Enumerable.Range(1, 25).Select(Function(q) SurveyQ(q).QNumber))
        Next
        Done(f)
    End Sub

    <Fact>
    Public Sub AboutShowsTheSplashUntilAClickOrAKey()
        Dim f As frmMainClass = NewMainForm()
        For Each reply As String In {"Click", "Key"}
            Dim started As Date = Now
            AnswerDialogs(reply)
            f.mnuHelpAbout.PerformClick()
            Assert.IsType(Of frmSplashClass)(Dialogs.Single())
            Assert.False(Dialogs(0).Visible)
            ' The splash closes on the queued click or key, well within 5 seconds.
            Assert.True(Now < started.AddSeconds(5))
            ' The main window takes clicks again: the window system has it enabled.
            Dim xplatUI As Type = GetType(Form).Assembly.GetType("System.Windows.Forms.XplatUI")
            Assert.True(xplatUI.GetMethod("IsEnabled", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static).Invoke(Nothing, {f.Handle}))
        Next
        Done(f)
    End Sub

    <Fact>
    Public Sub SurveysHoldAtMost25Questions()
        Dim f As frmMainClass = NewMainForm()
        f.mnuFileNew.PerformClick()
        AnswerDialogs("OK")
        ' 26 is refused with the demo message, the box is cleared and the count stays 0. 25 is
        ' then accepted and fills the Go To list.
        TypeQuestionCount(f, "26")
        Assert.Equal({"This Demo Version is limited to Surveys of no more than 25 Questions!"}, Messages)
        Assert.Equal("", f.txtQuestions.Text)
        Assert.Equal(0, intQuestions)
        TypeQuestionCount(f, "25")
        Assert.Equal(25, intQuestions)
        Assert.Equal(25, f.cbxGoTo.Items.Count)
        Done(f)
    End Sub
End Class
