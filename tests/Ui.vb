Imports System.Reflection

''' <summary>
''' Test helper: builds the main form as Sub Main does, with module Variables as a new run of the
''' program has it, and answers the modal dialogs that the program opens.
''' </summary>
Module Ui
    ''' <summary>
    ''' The text of each message box answered since the last call of AnswerDialogs.
    ''' </summary>
    Public Messages As New List(Of String)
    ''' <summary>
    ''' Each modal dialog answered since the last call of AnswerDialogs.
    ''' </summary>
    Public Dialogs As New List(Of Form)
    Private pending As New Queue(Of String)
    Private WithEvents answerTimer As Timer

    Public Function NewMainForm() As frmMainClass
        intQuestions = 0
        CurrentQuestion = 0
        intLastMatrixHeader = 0
        intAnswers = Nothing
        dirty = False
        m_binaryFile = Nothing
        m_adminFile = Nothing
        bolCutCopy = False
        Dim f As New frmMainClass
        f.Show()
        f.Activate()
        Pump()
        Return f
    End Function

    ''' <summary>
    ''' File > New, the title, and the number of questions typed into its box, which is then left.
    ''' </summary>
    Public Function NewSurvey(ByVal n As Integer) As frmMainClass
        Dim f As frmMainClass = NewMainForm()
        f.mnuFileNew.PerformClick()
        f.txtSurveyTitle.Text = "Survey"
        TypeQuestionCount(f, CStr(n))
        Return f
    End Function

    ''' <summary>
    ''' Types the text into "How many Questions?" and leaves the box.
    ''' </summary>
    Public Sub TypeQuestionCount(ByVal f As frmMainClass, ByVal text As String)
        f.txtQuestions.Focus()
        f.txtQuestions.Text = text
        f.txtSurveyTitle.Focus()
        Pump()
    End Sub

    Public Sub Done(ByVal f As Form)
        dirty = False
        f.Dispose()
        Pump(50)
    End Sub

    Public Sub Pump(Optional ByVal ms As Integer = 200)
        Dim t As Date = Now.AddMilliseconds(ms)
        Do
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop While Now < t
    End Sub

    ''' <summary>
    ''' Answers the next modal dialogs in order: a button's text, or for a file dialog the file name.
    ''' </summary>
    Public Sub AnswerDialogs(ByVal ParamArray answers() As String)
        pending = New Queue(Of String)(answers)
        Messages.Clear()
        Dialogs.Clear()
        If answerTimer Is Nothing Then answerTimer = New Timer With {.Interval = 100}
        answerTimer.Start()
    End Sub

    Private Sub answerTimer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles answerTimer.Tick
        For Each f As Form In Application.OpenForms
            If f.Modal AndAlso f.Visible Then
                Dialogs.Add(f)
                Dim text As FieldInfo = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                If text IsNot Nothing Then Messages.Add(CStr(text.GetValue(f)))
                ' A dialog that the test did not expect is closed, so the test fails instead of waiting.
                If pending.Count = 0 Then
                    f.Close()
                    Exit For
                End If
                Dim reply As String = pending.Dequeue()
                ' "Key" presses a key on the dialog, "Click" clicks its first control.
                If reply = "Key" Then Raise(f, "OnKeyDown", New KeyEventArgs(Keys.Space))
                If reply = "Click" Then Raise(f.Controls(0), "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 1, 1, 0))
                If reply = "Key" Or reply = "Click" Then Exit For
                Dim fileName As ComboBox = Find(Of ComboBox)(f, Function(c) c.Visible AndAlso c.DropDownStyle = ComboBoxStyle.DropDown)
                If fileName IsNot Nothing Then
                    fileName.Text = reply
                    reply = "Open|Save"
                End If
                Find(Of Button)(f, Function(b) reply.Split("|"c).Contains(b.Text.Replace("&", ""))).PerformClick()
                Exit For
            End If
        Next
    End Sub

    ''' <summary>
    ''' A file name in the temporary folder that no file has yet.
    ''' </summary>
    Public Function NewFileName(ByVal extension As String) As String
        Return Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString() & extension)
    End Function

    ''' <summary>
    ''' The text box of answer j on the multiple-choice tabs.
    ''' </summary>
    Public Function AnswerBox(ByVal f As frmMainClass, ByVal j As Integer) As TextBox
        Return Find(Of Factory._TxtAnswer)(f.TabMultipleChoice.TabPages(j - 1), Function(c) True)
    End Function

    ''' <summary>
    ''' The IDs of the survey's questions, in order.
    ''' </summary>
    Public Function QIDs() As String()
        Return Enumerable.Range(1, intQuestions).Select(Function(i) SurveyQ(i).QID).ToArray()
    End Function

    ''' <summary>
    ''' The questions as text: ID, type, text, and each answer's text, next question and value.
    ''' </summary>
    Public Function Describe() As String
        Dim s As String = ""
        For i As Integer = 1 To intQuestions
            Dim q As Question = SurveyQ(i)
            s &= q.QID & "|" & q.QType.ToString() & "|" & q.QText & "|LogicQ=" & q.LogicQ & "," & q.LogicCompare & "," & q.LogicConst & "," & q.LogicPrompt
            For j As Integer = 0 To q.index
                s &= "|" & q(j) & ">" & q.AnswerNext(j) & "=" & q.AnswerValue(j)
            Next
            s &= vbLf
        Next
        Return s
    End Function

    ''' <summary>
    ''' Raises a control's event through its protected On... method, as input would.
    ''' </summary>
    Public Sub Raise(ByVal control As Control, ByVal method As String, ByVal e As EventArgs)
        GetType(Control).GetMethod(method, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(control, {e})
    End Sub

    Public Function Find(Of T As Control)(ByVal parent As Control, ByVal test As Func(Of T, Boolean)) As T
        For Each c As Control In parent.Controls
            If TypeOf c Is T AndAlso test(CType(c, T)) Then Return CType(c, T)
            Dim inner As T = Find(Of T)(c, test)
            If inner IsNot Nothing Then Return inner
        Next
        Return Nothing
    End Function
End Module
