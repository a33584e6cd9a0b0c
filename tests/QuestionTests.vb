''' <summary>
''' The fields of a question: its ID, its WAV file, Page Break and Admin Page Only.
''' </summary>
Public Class QuestionTests
    <Fact>
    Public Sub BrowseKeepsTheFileNameAlone()
        Dim f As frmMainClass = NewSurvey(2)
        Dim folder As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString())
        Directory.CreateDirectory(folder)
        File.WriteAllBytes(Path.Combine(folder, "hello.wav"), New Byte() {})
        AnswerDialogs(Path.Combine(folder, "hello.wav"))
        f.btnBrowse.PerformClick()
        Assert.Equal("hello.wav", f.txtQuestionSound.Text)
        Assert.Equal("hello.wav", SurveyQ(1).SoundName)
        Done(f)
    End Sub
End Class
