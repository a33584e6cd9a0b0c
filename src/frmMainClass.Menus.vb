' Drives the survey editor's menus and its question-by-question navigation. All of it works on
' shared form state: the SurveyQ array (questions at 1 to intQuestions, slot 0 a placeholder),
' CurrentQuestion, intQuestions, m_binaryFile and the loading flag bolFileOpen. Open reads a
' binary survey file in a fixed field order, rebuilds SurveyQ and then fills the editor controls
' from question 1. Save goes through SaveSurvey, asking for a file name when none is set. Prev,
' Next, Insert and Delete each change CurrentQuestion, then copy that question into the controls
' and call ReloadGoTo and refreshAnswers, while Paint measures wrapped text heights and stores
' them on the current question.
Imports System.IO
Partial Public Class frmMainClass
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Measures how tall the current question's text and each of its answers are when wrapped,
    ''' using the paint Graphics, and saves the heights on the question and on the sizing labels.
    ''' With CurrentQuestion at 0 (no survey loaded) nothing is measured.
    ''' </summary>
    Private Sub frmMain_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        If CurrentQuestion > 0 Then
            Dim aNumber As Integer
            If ShowQID Then
                lblSize.Text = SurveyQ(CurrentQuestion).QText & " (" & SurveyQ(CurrentQuestion).QID & ")"
            Else
                lblSize.Text = SurveyQ(CurrentQuestion).QText
            End If
            ' Wrap widths depend on the type: 240 for headers and labels, 208 for the choice and
            ' fill-in types, and 184 for each answer line. Types not listed keep their earlier
            ' Height.
            Select Case SurveyQ(CurrentQuestion).QType
                Case QType.SectionHeader
                    lblSizeBold.Text = SurveyQ(CurrentQuestion).QText
                    Dim aSize As SizeF
                    aSize = e.Graphics.MeasureString(lblSizeBold.Text, lblSizeBold.Font, 240)
                    SurveyQ(CurrentQuestion).Height = aSize.Height
                    lblSizeBold.Height = aSize.Height
                Case QType.Label
                    ' Labels are measured on the bare text, so the QID suffix set above is dropped
                    ' for this type only.
                    lblSize.Text = SurveyQ(CurrentQuestion).QText
                    Dim aSize As SizeF
                    aSize = e.Graphics.MeasureString(lblSize.Text, lblSize.Font, 240)
                    SurveyQ(CurrentQuestion).Height = aSize.Height
                    lblSize.Height = aSize.Height

                ' For these types the measured text includes the " (QID)" suffix when ShowQID is
                ' on, so the stored height allows for it.
                Case QType.MultipleChoiceChooseOne, QType.MultipleChoiceChooseMultiple, QType.MatrixColumnHeader, QType.TrueFalse, QType.List, QType.FillIn
                    Dim aSize As SizeF
                    aSize = e.Graphics.MeasureString(lblSize.Text, lblSize.Font, 208)
                    SurveyQ(CurrentQuestion).Height = aSize.Height
                    lblSize.Height = aSize.Height

            End Select
            ' The upper bound is inclusive, so answers 0 through index are measured, which is
            ' index + 1 entries.
            For aNumber = 0 To SurveyQ(CurrentQuestion).index

                lblAnswer.Text = SurveyQ(CurrentQuestion).Answer(aNumber)
                Dim aSize As SizeF
                aSize = e.Graphics.MeasureString(lblAnswer.Text, lblAnswer.Font, 184)
                SurveyQ(CurrentQuestion).AnswerHeight(aNumber) = aSize.Height
            Next
        End If
    End Sub
    ''' <summary>
    ''' When ChkDirty returns False the window stays open, because the close is cancelled.
    ''' </summary>
    Private Sub frmMain_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        If ChkDirty(sender, e) = False Then
            e.Cancel = True
        End If
    End Sub

    Private Sub mnuFileNew_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuFileNew.Click
        If ChkDirty(sender, e) = False Then
            Exit Sub
        End If
        ' A new survey starts from the empty state that Close leaves.
        mnuFileClose_Click(sender, e)
        ' Close disabled these items, so they are switched back on here. Preload is left off until
        ' a file is opened.
        cbxQID.Enabled = True
        mnuFileClose.Enabled = True
        mnuFileSave.Enabled = True
        mnuFileSaveAs.Enabled = True
        mnuFilePrint.Enabled = True
        mnuFilePrintSet.Enabled = True
        gpbSurvey.Enabled = True

    End Sub

    ''' <summary>
    ''' The guard runs before the dialog, so a refusal in ChkDirty leaves the current survey loaded
    ''' and no dialog is shown.
    ''' </summary>
    Private Sub mnuFileOpen_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuFileOpen.Click
        If ChkDirty(sender, e) = False Then
            Exit Sub
        End If
        Dim result As DialogResult
        Dim aString, sArray() As String

        Dim aNumber, aList As Integer
        ' The same dialog is reused by btnBrowse with a sound filter, so the survey filter is set
        ' again on every Open.
        OpenFileDialog1.Filter = "VALNOLIX Survey files (*.svy)|*.svy|All files (*.*)|*.*"
        OpenFileDialog1.FilterIndex = 1

        result = OpenFileDialog1.ShowDialog()

        If result = DialogResult.OK Then
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

            gpbSurvey.Enabled = True
            ' While bolFileOpen is True, txtQuestionText_TextChanged does not copy text back into
            ' SurveyQ. Filling the controls below therefore does not overwrite the loaded data,
            ' and a blank title fails validation.
            bolFileOpen = True
            ' As in Close: the survey before leaves no matrix header or pending Cut; the clipboard
            ' is kept, so a Paste adds it as a copy.
            intLastMatrixHeader = 0
            bolCutCopy = False
            txtQuestions.Enabled = True
            m_binaryFile = OpenFileDialog1.FileName
            ' The reads below must follow the exact order of the file: version, title, question
            ' count, then each question's fields, then logic records up to the end of the stream.
            Dim fs As New FileStream(m_binaryFile, FileMode.Open, FileAccess.Read)
            Dim r As New BinaryReader(fs)
            Dim sVersion() As String

            aString = r.ReadString
            ' The first dot-separated part is skipped and parts 1 and 2 form the number, so a
            ' version string with the parts "x", "1" and "07" gives 1.07. The string needs at
            ' least three parts.
            sVersion = Split(aString, ".")
            ' Versions are compared as numbers, not as text, so 1.07 is below 1.6 and "1.10" reads
            ' as 1.1. The point is read as a decimal point whatever the culture.
            Dim dblFileVersion As Double = Double.Parse(sVersion(1) & "." & sVersion(2), Globalization.CultureInfo.InvariantCulture)
            ' The stored title may have flags appended after "¦". When there is more than one
            ' piece, the last piece is read as a Boolean that turns on cbxQID, and only the first
            ' piece is kept as the title.
            SurveyTitle = r.ReadString
            sArray = Split(SurveyTitle, "¦")
            If UBound(sArray) > 0 Then
                If CBool(sArray(UBound(sArray))) = True Then
                    cbxQID.Checked = True
                End If
            End If
            SurveyTitle = sArray(0)
            intQuestions = r.ReadInt32

            ' Preserve keeps slot 0, which Close created as the placeholder. Slots 1 to
            ' intQuestions are then replaced by new Question objects built from each stored QID.
            ReDim Preserve SurveyQ(intQuestions)
            ReDim intAnswers(intQuestions)
            For aNumber = 1 To intQuestions
                aString = r.ReadString
                SurveyQ(aNumber) = New Question(aString, aNumber)

                SurveyQ(aNumber).QText = r.ReadString  'Read In Q Text
                SurveyQ(aNumber).SoundName = r.ReadString
                ' Files below 1.07 store the type as text, either the long name or a three-letter
                ' code. A string that matches neither leaves QType as the new Question set it.
                ' Later files store the enum value directly.
                If dblFileVersion < 1.07 Then
                    aString = r.ReadString  'Get "Q Type"
                    Select Case aString
                        Case "Section Header", "HDR"
                            SurveyQ(aNumber).QType = QType.SectionHeader
                        Case "Label", "LBL"
                            SurveyQ(aNumber).QType = QType.Label
                        Case "Multiple Choice (Choose One)", "MC1"
                            SurveyQ(aNumber).QType = QType.MultipleChoiceChooseOne
                        Case "Multiple Choice (Choose Multiple)", "MCM"
                            SurveyQ(aNumber).QType = QType.MultipleChoiceChooseMultiple
                        Case "Matrix Column Header", "MTX"
                            SurveyQ(aNumber).QType = QType.MatrixColumnHeader
                        Case "True/False", "TF"
                            SurveyQ(aNumber).QType = QType.TrueFalse
                        Case "List", "LST"
                            SurveyQ(aNumber).QType = QType.List
                        Case "Fill-In", "FLN"
                            SurveyQ(aNumber).QType = QType.FillIn
                    End Select
                Else
                    SurveyQ(aNumber).QType = r.ReadInt32
                End If
                SurveyQ(aNumber).CheckBox = r.ReadBoolean 'Checkbox Click Event
                SurveyQ(aNumber).AdminPage = r.ReadBoolean  'Is follow up page to admin question

                SurveyQ(aNumber).PageBrk = r.ReadBoolean  'Admin Checkbox Click Event
                SurveyQ(aNumber).Height = r.ReadInt32
                ' DefaultAnswer exists only in files above 1.6. A 1.6 file has no such field, so
                ' reading one here would shift every later field.
                If dblFileVersion > 1.6 Then SurveyQ(aNumber).DefaultAnswer = r.ReadString

                ' index is the highest answer slot, and index + 1 records of four fields each
                ' follow. intAnswers keeps a copy of the count for each question.
                SurveyQ(aNumber).index = r.ReadInt32
                intAnswers(aNumber) = SurveyQ(aNumber).index
                For aList = 0 To SurveyQ(aNumber).index
                    SurveyQ(aNumber).Answer(aList) = r.ReadString
                    SurveyQ(aNumber).AnswerNext(aList) = r.ReadInt32
                    SurveyQ(aNumber).AnswerValue(aList) = r.ReadString
                    SurveyQ(aNumber).AnswerHeight(aList) = r.ReadInt32
                Next
                ' True/False answer texts are fixed rather than taken from the file: slots 1 and 2
                ' become TRUE and FALSE, and slot 3 becomes NOT SURE only when index is 3.
                If SurveyQ(aNumber).QType = QType.TrueFalse Then
                    SurveyQ(aNumber).Answer(1) = "TRUE"
                    SurveyQ(aNumber).Answer(2) = "FALSE"
                    If SurveyQ(aNumber).index = 3 Then SurveyQ(aNumber).Answer(3) = "NOT SURE"

                End If

            Next aNumber
            ' After the For loop aNumber is intQuestions + 1, so the loop is entered at least
            ' once. Each record names a question number followed by its four logic fields, and
            ' reading past the end raises EndOfStreamException, which sets aNumber to -1 and ends
            ' the loop.
            While aNumber >= 0
                Try
                    aNumber = r.ReadInt32
                    SurveyQ(aNumber).LogicQ = r.ReadInt32
                    SurveyQ(aNumber).LogicCompare = r.ReadString
                    SurveyQ(aNumber).LogicConst = r.ReadString
                    SurveyQ(aNumber).LogicPrompt = r.ReadString
                Catch EndOfStream As EndOfStreamException
                    aNumber = -1
                End Try
            End While
            r.Close()
            fs.Close()
            NumberQuestions()
            ' Once NumberQuestions has run, every answer of the last question gets 0 in
            ' AnswerNext.
            For aList = 0 To SurveyQ(intQuestions).index
                SurveyQ(intQuestions).AnswerNext(aList) = 0
            Next
            ' The editor opens on question 1, and its fields are copied into the controls below.
            CurrentQuestion = 1
            gpbQuestion.Visible = True
            txtSurveyTitle.Text = SurveyTitle
            txtQuestions.Text = Str(intQuestions)
            gpbQuestion.Text = SurveyQ(1).QID
            txtQID.Text = gpbQuestion.Text
            ' The question number box starts at 0 here, while Prev and Next fill it from QNumber.
            txtQNum.Text = 0
            txtQuestionText.Text = SurveyQ(1).QText
            txtQuestionSound.Text = SurveyQ(1).SoundName
            ' Maps the enum back to the combo's display text. This same mapping is repeated in
            ' Insert, Delete, Prev and Next.
            Select Case SurveyQ(1).QType
                Case QType.SectionHeader
                    cbxQType.Text = "Section Header"
                Case QType.Label
                    cbxQType.Text = "Label"
                Case QType.MultipleChoiceChooseOne
                    cbxQType.Text = "Multiple Choice (Choose One)"
                Case QType.MultipleChoiceChooseMultiple
                    cbxQType.Text = "Multiple Choice (Choose Multiple)"
                Case QType.MatrixColumnHeader
                    cbxQType.Text = "Matrix Column Header"
                Case QType.TrueFalse
                    cbxQType.Text = "True/False"
                Case QType.List
                    cbxQType.Text = "List"
                Case QType.FillIn
                    cbxQType.Text = "Fill-In"
            End Select
            txtAnswers.Text = SurveyQ(1).index
            cbxContinue.Checked = SurveyQ(1).CheckBox
            cbxAdmin.Checked = SurveyQ(1).AdminPage
            cbxPageBrk.Checked = SurveyQ(1).PageBrk
            btnNext.Enabled = True
            btnPrev.Enabled = True
            ' Loading is done, so from here on edits to the question text are written back into
            ' SurveyQ.
            bolFileOpen = False


            cbxQID.Enabled = True
            mnuFileClose.Enabled = True
            mnuFileSave.Enabled = True
            mnuFileSaveAs.Enabled = True
            mnuFilePreload.Enabled = True
            mnuFilePrint.Enabled = True
            mnuFilePrintSet.Enabled = True
            mnuEditCopy.Visible = True
            mnuEditCut.Visible = True
            mnuEditPaste.Visible = True
            ReloadGoTo()
            refreshAnswers()
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

        End If

    End Sub

    ''' <summary>
    ''' m_binaryFile is empty after Close or New, so the first Save of a new survey goes through
    ''' Save As.
    ''' </summary>
    Private Sub mnuFileSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuFileSave.Click
        If m_binaryFile = "" Then
            mnuFileSaveAs_Click(sender, e)
        Else
            ' Create the requested file.
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
            SaveSurvey()
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        End If

    End Sub

    Private Sub mnuFileSaveAs_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuFileSaveAs.Click

        Dim result As DialogResult
        SaveFileDialog1.Filter = "VALNOLIX Survey files (*.svy)|*.svy|All files (*.*)|*.*"
        SaveFileDialog1.FilterIndex = 1

        '  Get the path of specified file.
        result = SaveFileDialog1.ShowDialog()

        ' On Cancel the file name is left as it was and nothing is written.
        If result = DialogResult.OK Then
            m_binaryFile = SaveFileDialog1.FileName

            ' Create the requested file.
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
            SaveSurvey()
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

        End If
    End Sub

    ''' <summary>
    ''' Clears everything back to an empty survey, unless ChkDirty refuses. New calls this too, so
    ''' both paths share the same reset.
    ''' </summary>
    Private Sub mnuFileClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuFileClose.Click
        If ChkDirty(sender, e) = False Then
            Exit Sub
        End If

        gpbSurvey.Enabled = False
        gpbQuestion.Visible = False
        gpbMultipleChoice.Visible = False
        gpbTrueFalse.Visible = False
        gpbLabel.Visible = False
        gpbFillIn.Visible = False
        gpbMatrix.Visible = False
        gpbList.Visible = False
        gpbLogic.Visible = False
        ' Only the placeholder slot 0 remains, marked as an admin page. Next tests
        ' SurveyQ(CurrentQuestion - 1).AdminPage, so for question 1 it reads this slot.
        ReDim SurveyQ(0)
        SurveyQ(0) = New Question("Q000", 1)
        SurveyQ(0).AdminPage = True
        ' Close, unlike Open, replaces the clipboard question, so nothing copied before can be
        ' pasted into the next survey.
        ClipboardQuestion = New Question("CLPBD", 1)
        ' intAnswers and the counters go back to the state of a survey with no questions, and
        ' CurrentQuestion 0 stops Paint from measuring.
        ReDim intAnswers(1)
        intQuestions = 0
        CurrentQuestion = 0
        ' No matrix header or pending Cut of this survey carries over to the next one.
        intLastMatrixHeader = 0
        bolCutCopy = False
        txtQuestions.Enabled = True
        bolFileOpen = False
        ' With no file name, the next Save asks for one.
        m_binaryFile = ""
        txtSurveyTitle.Text = ""
        txtQuestions.Text = ""
        mnuFileClose.Enabled = False
        mnuFileSave.Enabled = False
        mnuFileSaveAs.Enabled = False
        mnuFilePreload.Enabled = False
        mnuFilePrint.Enabled = False
        mnuFilePrintSet.Enabled = False

    End Sub


    Private Sub mnuEditChkDup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEditChkDup.Click
        CheckDup()
    End Sub


    Private Sub mnuEditInsert_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuEditInsert.Click
        Dim aNumber As Integer
        aNumber = AddNewQuestion(CurrentQuestion)
        ' 0 means AddNewQuestion refused at the demo limit, so nothing is inserted.
        If aNumber = 0 Then Exit Sub
        ' The nonzero result is the slot for the new question. It is handed to MoveUpOne and then
        ' ClearQuestion, and the controls are filled from CurrentQuestion afterwards.
        MoveUpOne(aNumber)
        ClearQuestion(aNumber)
        gpbQuestion.Text = SurveyQ(CurrentQuestion).QID
        txtQID.Text = SurveyQ(CurrentQuestion).QID
        txtQuestionText.Text = SurveyQ(CurrentQuestion).QText
        txtQuestionSound.Text = SurveyQ(CurrentQuestion).SoundName
        txtQuestions.Text = Str(intQuestions)
        Select Case SurveyQ(CurrentQuestion).QType
            Case QType.SectionHeader
                cbxQType.Text = "Section Header"
            Case QType.Label
                cbxQType.Text = "Label"
            Case QType.MultipleChoiceChooseOne
                cbxQType.Text = "Multiple Choice (Choose One)"
            Case QType.MultipleChoiceChooseMultiple
                cbxQType.Text = "Multiple Choice (Choose Multiple)"
            Case QType.MatrixColumnHeader
                cbxQType.Text = "Matrix Column Header"
            Case QType.TrueFalse
                cbxQType.Text = "True/False"
            Case QType.List
                cbxQType.Text = "List"
            Case QType.FillIn
                cbxQType.Text = "Fill-In"
        End Select
        ReloadGoTo()
        refreshAnswers()
    End Sub


    ''' <summary>
    ''' Deleting only happens after a Yes to the confirmation. No leaves the survey unchanged.
    ''' </summary>
    Private Sub mnuEditDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuEditDelete.Click
        Dim aResponse As MsgBoxResult
        Dim aNumber As Integer
        aResponse = MsgBox("Are you Sure?", MsgBoxStyle.YesNo, "Delete Current Question")
        If aResponse = MsgBoxResult.Yes Then
            aNumber = CurrentQuestion
            ' The count drops before MoveDownOne runs on the current slot. For example, deleting
            ' question 5 of 5 leaves intQuestions at 4, so aNumber 5 is clamped to 4 below.
            intQuestions = intQuestions - 1
            MoveDownOne(CurrentQuestion)
            ' Return to the deleted position, or to the new last question when the last one was
            ' deleted.
            If aNumber > intQuestions Then aNumber = intQuestions
            CurrentQuestion = aNumber
            gpbQuestion.Text = SurveyQ(CurrentQuestion).QID
            txtQID.Text = SurveyQ(CurrentQuestion).QID
            txtQuestionText.Text = SurveyQ(CurrentQuestion).QText
            txtQuestionSound.Text = SurveyQ(CurrentQuestion).SoundName
            txtQuestions.Text = Str(intQuestions)
            Select Case SurveyQ(CurrentQuestion).QType
                Case QType.SectionHeader
                    cbxQType.Text = "Section Header"
                Case QType.Label
                    cbxQType.Text = "Label"
                Case QType.MultipleChoiceChooseOne
                    cbxQType.Text = "Multiple Choice (Choose One)"
                Case QType.MultipleChoiceChooseMultiple
                    cbxQType.Text = "Multiple Choice (Choose Multiple)"
                Case QType.MatrixColumnHeader
                    cbxQType.Text = "Matrix Column Header"
                Case QType.TrueFalse
                    cbxQType.Text = "True/False"
                Case QType.List
                    cbxQType.Text = "List"
                Case QType.FillIn
                        cbxQType.Text = "Fill-In"
            End Select
            ReloadGoTo()
            refreshAnswers()
        End If


    End Sub


    ''' <summary>
    ''' Starts the admin preview at question 1, but only when question 1 is an admin page. Otherwise
    ''' nothing is shown.
    ''' </summary>
    Private Sub mnuFilePreload_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuFilePreload.Click

        currentNumber = 1
        frmAdminQ.AdminQ = 1
        If SurveyQ(frmAdminQ.AdminQ).AdminPage Then
            frmAdminQ.Width = 240
            frmAdminQ.Height = 320
            ' LoadQ runs before Show, after AdminQ is set to 1, so the form opens already filled
            ' for that question.
            frmAdminQ.LoadQ()
            frmAdminQ.Show()
        End If
    End Sub

    ''' <summary>
    ''' Yes saves (through Save As when there is no file name), No continues without saving, and
    ''' Cancel keeps the editor as it is.
    ''' </summary>
    Private Sub mnuFileExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileExit.Click
        If dirty Then
            Select Case MsgBox("Save Work?", MsgBoxStyle.YesNoCancel, "Save Work")
                Case vbYes
                    mnuFileSave_Click(sender, e)
                Case vbNo
                Case vbCancel
                    Exit Sub
            End Select
        End If
        ' The form is hidden, not closed, so the Closing handler and its ChkDirty check do not run
        ' on this path.
        Me.Visible = False

    End Sub

    Private Sub mnuEditAddLogic_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEditAddLogic.Click
        ' Reuses the Logic button's handler, passing the button itself as sender.
        btnLogic_Click(btnLogic, e)


    End Sub

    Private Sub mnuHelpAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelpAbout.Click
        Dim MySplash As New frmSplashClass

        ' The splash form is shown modally, so the editor waits until it is dismissed.
        MySplash.ShowDialog()

    End Sub

    Private Sub txtSurveyTitle_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtSurveyTitle.Validating
        ' A blank title is rejected only while bolFileOpen is True. At any other time any text,
        ' empty included, is copied into SurveyTitle.
        If txtSurveyTitle.Text.Length = 0 And bolFileOpen Then
            ' If there is no text, sets text box error
            myErrorProvider.SetError(txtSurveyTitle, "The Survey Title can't be Blank")
            e.Cancel = True
        Else
            myErrorProvider.SetError(txtSurveyTitle, "")
            SurveyTitle = txtSurveyTitle.Text
        End If
    End Sub

    Private Sub btnPrev_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPrev.Click
        ' Does nothing at question 1, so CurrentQuestion never goes below 1.
        If CurrentQuestion > 1 Then
            CurrentQuestion = CurrentQuestion - 1
            txtAnswers.Text = SurveyQ(CurrentQuestion).index
            txtQNum.Text = SurveyQ(CurrentQuestion).QNumber
            gpbQuestion.Text = SurveyQ(CurrentQuestion).QID
            txtQID.Text = SurveyQ(CurrentQuestion).QID
            txtQuestionText.Text = SurveyQ(CurrentQuestion).QText
            txtQuestionSound.Text = SurveyQ(CurrentQuestion).SoundName

            Select Case SurveyQ(CurrentQuestion).QType
                Case QType.SectionHeader
                    cbxQType.Text = "Section Header"
                Case QType.Label
                    cbxQType.Text = "Label"
                Case QType.MultipleChoiceChooseOne
                    cbxQType.Text = "Multiple Choice (Choose One)"
                Case QType.MultipleChoiceChooseMultiple
                    cbxQType.Text = "Multiple Choice (Choose Multiple)"
                Case QType.MatrixColumnHeader
                    cbxQType.Text = "Matrix Column Header"
                Case QType.TrueFalse
                    cbxQType.Text = "True/False"
                Case QType.List
                    cbxQType.Text = "List"
                Case QType.FillIn
                        cbxQType.Text = "Fill-In"
            End Select
            cbxContinue.Checked = SurveyQ(CurrentQuestion).CheckBox
            cbxAdmin.Checked = SurveyQ(CurrentQuestion).AdminPage
            ' The admin box can be set only on question 1 or on a question that follows an admin
            ' page. In that case a seven-item type list gets "Fill-In" added back as an eighth
            ' choice.
            If (CurrentQuestion > 1 And SurveyQ(CurrentQuestion - 1).AdminPage) Or CurrentQuestion = 1 Then
                cbxAdmin.Enabled = True
                If cbxQType.Items.Count = 7 Then cbxQType.Items.Add("Fill-In")
            Else
                cbxAdmin.Enabled = False
            End If
            cbxPageBrk.Checked = SurveyQ(CurrentQuestion).PageBrk
            ' When there are no answers beyond slot 0, the answer groups are hidden instead of
            ' refreshed.
            If SurveyQ(CurrentQuestion).index > 0 Then
                refreshAnswers()
            Else
                gpbMultipleChoice.Visible = False
                gpbTrueFalse.Visible = False
                gpbLabel.Visible = False
                gpbFillIn.Visible = False
                gpbMatrix.Visible = False
            End If
            ReloadGoTo()
            ' Repainting the active form raises Paint, which measures the heights for the question
            ' just shown.
            If Not IsNothing(ActiveForm) Then
                ActiveForm.Refresh()
            End If
        End If
    End Sub

    Private Sub btnNext_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnNext.Click

        ' Both buttons are off while the controls are refilled and are turned back on at the end,
        ' whether or not a move took place.
        btnNext.Enabled = False
        btnPrev.Enabled = False
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        ' At the last question nothing changes except the cursor and the buttons.
        If CurrentQuestion < intQuestions Then

            CurrentQuestion = CurrentQuestion + 1
            txtAnswers.Text = SurveyQ(CurrentQuestion).index
            txtQNum.Text = SurveyQ(CurrentQuestion).QNumber
            gpbQuestion.Text = SurveyQ(CurrentQuestion).QID
            txtQID.Text = SurveyQ(CurrentQuestion).QID
            txtQuestionText.Text = SurveyQ(CurrentQuestion).QText
            txtQuestionSound.Text = SurveyQ(CurrentQuestion).SoundName
            Select Case SurveyQ(CurrentQuestion).QType
                Case QType.SectionHeader
                    cbxQType.Text = "Section Header"
                Case QType.Label
                    cbxQType.Text = "Label"
                Case QType.MultipleChoiceChooseOne
                    cbxQType.Text = "Multiple Choice (Choose One)"
                Case QType.MultipleChoiceChooseMultiple
                    cbxQType.Text = "Multiple Choice (Choose Multiple)"
                Case QType.MatrixColumnHeader
                    cbxQType.Text = "Matrix Column Header"
                Case QType.TrueFalse
                    cbxQType.Text = "True/False"
                Case QType.List
                    cbxQType.Text = "List"
                Case QType.FillIn
                        cbxQType.Text = "Fill-In"
            End Select
            cbxContinue.Checked = SurveyQ(CurrentQuestion).CheckBox
            cbxAdmin.Checked = SurveyQ(CurrentQuestion).AdminPage
            ' After the increment CurrentQuestion is at least 2, so the previous slot is a real
            ' question. The rule is otherwise the same one Prev applies.
            If SurveyQ(CurrentQuestion - 1).AdminPage Then
                cbxAdmin.Enabled = True
                If cbxQType.Items.Count = 7 Then cbxQType.Items.Add("Fill-In")
            Else
                cbxAdmin.Enabled = False
            End If
            cbxPageBrk.Checked = SurveyQ(CurrentQuestion).PageBrk
            If SurveyQ(CurrentQuestion).index > 0 Then
                refreshAnswers()
            Else
                gpbMultipleChoice.Visible = False
                gpbTrueFalse.Visible = False
                gpbLabel.Visible = False
                gpbFillIn.Visible = False
                gpbMatrix.Visible = False
            End If
            ReloadGoTo()
        End If
        btnNext.Enabled = True
        btnPrev.Enabled = True
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
    End Sub

    Private Sub btnBrowse_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBrowse.Click
        Dim result As DialogResult
        ' Switches the shared dialog to sound files. Open sets its own filter again before its
        ' next use.
        OpenFileDialog1.Filter = "Sound files (*.wav)|*.wav|All files (*.*)|*.*"
        OpenFileDialog1.FilterIndex = 1

        result = OpenFileDialog1.ShowDialog()

        If result = DialogResult.OK Then
            Dim aArray() As String
            ' Only the file name after the last directory separator is kept; the folder is dropped.
            aArray = Split(OpenFileDialog1.FileName, Path.DirectorySeparatorChar)
            txtQuestionSound.Text = aArray(UBound(aArray))
            SurveyQ(CurrentQuestion).SoundName = txtQuestionSound.Text
        End If
    End Sub

    ''' <summary>
    ''' Question text is written back only outside a file load, so filling the box during Open does
    ''' not rewrite SurveyQ.
    ''' </summary>
    Private Sub txtQuestionText_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtQuestionText.TextChanged
        If bolFileOpen = False Then SurveyQ(CurrentQuestion).QText = txtQuestionText.Text

    End Sub

End Class
