''' <summary>
''' Holds app-wide state shared across the forms, including the question array and its count,
''' clipboard and cut/copy state, file paths, the dirty flag and printing counters. Main shows the
''' splash form and pumps messages until it hides. It then shows the main form, closes the splash
''' and keeps pumping messages until the main form is no longer visible.
''' </summary>
Module Variables

    Public bolFileOpen As Boolean
    Public m_binaryFile As String, m_adminFile As String
    Public CurrentQuestion As Integer
    Public intLastMatrixHeader As Integer
    Public dirty As Boolean
    Public SurveyTitle As String
    Public intQuestions As Integer
    Public SurveyQ() As Question
    Public ClipboardQuestion As Question
    Public bolCutCopy As Boolean
    Public intCutSrc As Integer
    Public intAnswers() As Integer
    Public currentNumber As Integer
    Public nextQ As Integer
    Public LowAdmin As Integer
    Public HighAdmin As Integer
    Public ShowQID As Boolean
    Public printQuestion As Integer
    Public pageNum As Integer

    Public Sub Main()
        Dim frmSplash As New frmSplashClass
        frmSplash.Show()
        System.Windows.Forms.Application.DoEvents()
        Dim frmMain As New frmMainClass
        Do While frmSplash.Visible
            System.Windows.Forms.Application.DoEvents()
        Loop
        frmMain.Show()
        frmSplash.Close()
        Do While frmMain.Visible
            System.Windows.Forms.Application.DoEvents()
        Loop
    End Sub
End Module
