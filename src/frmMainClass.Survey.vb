' Prints the survey two columns to a page, measures how tall each question will print, and edits
' the SurveyQ array in place: it appends, shifts questions up or down with their jump targets
' renumbered, clears, and numbers them. It also saves the survey to a binary file and resizes it
' from the count typed in txtQuestions once typing pauses. All of these share the form-level
' SurveyQ and intAnswers arrays, indexed up to intQuestions with slot 0 also read, and
' intQuestions itself. An answer whose AnswerNext is k leads to question k + 1, and printing shows
' no jump when the target equals the question's own index. Printing keeps printQuestion and
' pageNum in fields, so both carry over from one PrintPage call to the next.
Imports SyneNo.Variables
Imports System.IO
Imports System.Drawing.Printing


Partial Public Class frmMainClass
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Draws one page per call, filling the left column and then the right one with whole questions
    ''' from printQuestion onward. It sets HasMorePages while questions remain, so the PrintDocument
    ''' calls it again for the next page.
    ''' </summary>
    Private Sub thePrintDocument_PrintPage(ByVal sender As Object, _
                    ByVal e As System.Drawing.Printing.PrintPageEventArgs) _
                    Handles thePrintDocument.PrintPage

        Dim Col, QuestionHeight As Single
        Dim lcolumn As Integer = 1
        Dim i As Integer
        Dim lTopMargin As Single = e.MarginBounds.Top
        Dim lMarginHeight As Single = e.MarginBounds.Height
        Dim cornerX, cornerY As Single

        Dim IndentAmount, CheckBoxIndent, CheckBoxSize As Single

        Dim printFont As Font
        Dim boldFont As Font
        Dim myBrush As SolidBrush
        Dim myPen As Pen
        Dim rectF As RectangleF
        Dim curPoint(2) As Point
        ' Right-to-left layout makes text line up on the right side of its point or rectangle; it
        ' is used for the page number and the answer values.
        Dim curPrintSF As New StringFormat(StringFormatFlags.DirectionRightToLeft) ' Declare STringformat Object for curPrint
        Dim textSize As System.Drawing.SizeF

        printFont = New Font("Arial", 12)
        boldFont = New Font("Arial", 12, FontStyle.Bold)
        myBrush = New System.Drawing.SolidBrush(Color.Black)
        myPen = New System.Drawing.Pen(Color.Black)

        ' rectF starts at the top-left margin corner; its width is half the margin width less 25,
        ' and its height of 1 is replaced for each question.
        rectF = New RectangleF(e.MarginBounds.Left, e.MarginBounds.Top, (e.MarginBounds.Width / 2) - 25, 1)
        ' CheckBoxIndent is the width of four digits, the room left for a question number or an
        ' answer value, and CheckBoxSize is half a text line.
        textSize = e.Graphics.MeasureString("0000", printFont)
        CheckBoxIndent = textSize.Width
        CheckBoxSize = textSize.Height / 2
        textSize = e.Graphics.MeasureString("__ ", printFont)
        ' IndentAmount adds the width of "__ " to CheckBoxIndent and is where answer text starts.
        ' Example: if "0000" is 40 wide and 18 high and "__ " is 20 wide, the box size is 9 and
        ' answers start 60 in.
        IndentAmount = textSize.Width + CheckBoxIndent
        ' Col works out to half the margin width. Example: a margin width of 600 gives rectF.Width
        ' 275 and Col 300.
        Col = rectF.Width + 25
        pageNum += 1
        ' Vertical divider between the two columns, at the horizontal centre of the margins.
        e.Graphics.DrawLine(myPen, CSng(e.MarginBounds.Left + e.MarginBounds.Width / 2), e.MarginBounds.Top, _
            CSng(e.MarginBounds.Left + e.MarginBounds.Width / 2), e.MarginBounds.Top + e.MarginBounds.Height)
        ' Page number and title sit in the top margin, halfway between the page edge and the
        ' margin top.
        e.Graphics.DrawString(CStr(pageNum), printFont, myBrush, e.MarginBounds.Right - 12, e.MarginBounds.Top / 2, curPrintSF)
        e.Graphics.DrawString(SurveyTitle, printFont, myBrush, e.MarginBounds.Left, e.MarginBounds.Top / 2)
        ' QuestionHeight is the measured height of the next question plus one box size. It is 0 once
        ' every question is printed.
        If printQuestion <= intQuestions Then
            ' The first question is measured before the column loop so that the fit test below has
            ' a height to compare.
            QuestionHeight = GetQuestionHeight(printQuestion, Col, CheckBoxIndent, IndentAmount, printFont, e) + CheckBoxSize
        Else
            QuestionHeight = 0
        End If
        ' Runs once per column; each column restarts at the top margin.
        Do While lcolumn <= 2
        rectF.Y = e.MarginBounds.Top
        ' lMarginHeight is the margin height, so top plus height is the bottom edge. A question
        ' is placed while its end stays within two box sizes past that edge. Example: top 100,
        ' height 900 and box size 9 allow an end up to 1018. A question taller than that is placed
        ' at the top of a column, so printing still moves on.
        Do While ((lMarginHeight + lTopMargin + (CheckBoxSize * 2)) >= (rectF.Y + QuestionHeight) Or rectF.Y = lTopMargin) And printQuestion <= intQuestions
            ' The second column starts at Col + 5 past the left margin. Example: left 100 and Col
            ' 300 put it at 405, just right of the divider at 400.
            rectF.X = e.MarginBounds.Left + ((lcolumn - 1) * (Col + 5))
            rectF.Height = QuestionHeight
            rectF.Width = Col + 25
            ' cornerX and cornerY keep the question's start: answer rows go back to cornerX, and
            ' the next question's Y is counted from cornerY.
            cornerY = rectF.Y
            cornerX = rectF.X
            ' The first Select draws the number and text for each type and, for answer types,
            ' moves rectF.Y past the wrapped text and the bold QID.
            Select Case SurveyQ(printQuestion).QType
                Case QType.SectionHeader
                    rectF.Y = rectF.Y + CheckBoxSize
                    e.Graphics.DrawString(SurveyQ(printQuestion).QText, boldFont, myBrush, rectF)
                Case QType.Label
                    ' Labels have no number; their text is indented and framed by a rectangle
                    ' shifted half a box up and left.
                    rectF.X = e.MarginBounds.Left + ((lcolumn - 1) * (Col) + CheckBoxIndent)
                    rectF.Width = Col - CheckBoxIndent
                    If Len(SurveyQ(printQuestion).QText) > 0 Then
                        e.Graphics.DrawString(SurveyQ(printQuestion).QText, printFont, myBrush, rectF)
                        e.Graphics.DrawRectangle(myPen, rectF.X - (CheckBoxSize / 2), rectF.Y - (CheckBoxSize / 2), rectF.Width, rectF.Height)
                    End If
                Case QType.MultipleChoiceChooseOne
                    ' Str adds a leading space before a positive number, so the printed number
                    ' reads as " 3)".
                    e.Graphics.DrawString(Str(SurveyQ(printQuestion).QNumber) & ")", printFont, myBrush, rectF)
                    rectF.X = e.MarginBounds.Left + ((lcolumn - 1) * (Col) + CheckBoxIndent)
                    rectF.Width = Col - CheckBoxIndent
                    e.Graphics.DrawString(SurveyQ(printQuestion).QText, printFont, myBrush, rectF)
                    ' Text is measured at the same width it was drawn in, so Y moves down by the
                    ' number of lines it actually wrapped to.
                    textSize = e.Graphics.MeasureString(SurveyQ(printQuestion).QText, printFont, Col - CheckBoxIndent)
                    rectF.Y += textSize.Height + (CheckBoxSize / 2)
                    e.Graphics.DrawString(SurveyQ(printQuestion).QID, boldFont, myBrush, rectF)
                    textSize = e.Graphics.MeasureString(SurveyQ(printQuestion).QID, boldFont, Col - CheckBoxIndent)
                    rectF.Y += textSize.Height + (CheckBoxSize / 2)
                Case QType.MultipleChoiceChooseMultiple ' Multiple Choice Choose Multiple
                    e.Graphics.DrawString(Str(SurveyQ(printQuestion).QNumber) & ")", printFont, myBrush, rectF)
                    rectF.X = e.MarginBounds.Left + ((lcolumn - 1) * (Col) + CheckBoxIndent)
                    rectF.Width = Col - CheckBoxIndent
                    e.Graphics.DrawString(SurveyQ(printQuestion).QText, printFont, myBrush, rectF)
                    textSize = e.Graphics.MeasureString(SurveyQ(printQuestion).QText, printFont, Col - CheckBoxIndent)
                    rectF.Y += textSize.Height + (CheckBoxSize / 2)
                    e.Graphics.DrawString(SurveyQ(printQuestion).QID, boldFont, myBrush, rectF)
                    textSize = e.Graphics.MeasureString(SurveyQ(printQuestion).QID, boldFont, Col - CheckBoxIndent)
                    rectF.Y += textSize.Height + (CheckBoxSize / 2)
                    rectF.X = e.MarginBounds.Left + ((lcolumn - 1) * Col) + IndentAmount
                Case QType.MatrixColumnHeader
                    e.Graphics.DrawString(Str(SurveyQ(printQuestion).QNumber) & ")", printFont, myBrush, rectF)
                    rectF.X = e.MarginBounds.Left + ((lcolumn - 1) * (Col) + CheckBoxIndent)
                    rectF.Width = Col - CheckBoxIndent
                    e.Graphics.DrawString(SurveyQ(printQuestion).QText, printFont, myBrush, rectF)
                Case QType.TrueFalse ' True/False
                    e.Graphics.DrawString(Str(SurveyQ(printQuestion).QNumber) & ")", printFont, myBrush, rectF)
                    rectF.X = e.MarginBounds.Left + ((lcolumn - 1) * (Col) + CheckBoxIndent)
                    rectF.Width = Col - CheckBoxIndent
                    e.Graphics.DrawString(SurveyQ(printQuestion).QText, printFont, myBrush, rectF)
                    textSize = e.Graphics.MeasureString(SurveyQ(printQuestion).QText, printFont, Col - CheckBoxIndent)
                    rectF.Y += textSize.Height + (CheckBoxSize / 2)
                    e.Graphics.DrawString(SurveyQ(printQuestion).QID, boldFont, myBrush, rectF)
                    textSize = e.Graphics.MeasureString(SurveyQ(printQuestion).QID, boldFont, Col - CheckBoxIndent)
                    rectF.Y += textSize.Height + (CheckBoxSize / 2)
                    rectF.X = e.MarginBounds.Left + ((lcolumn - 1) * Col) + IndentAmount
                Case QType.List ' Droplist
                    e.Graphics.DrawString(Str(SurveyQ(printQuestion).QNumber) & ")", printFont, myBrush, rectF)
                    rectF.X = e.MarginBounds.Left + ((lcolumn - 1) * (Col) + CheckBoxIndent)
                    rectF.Width = Col - CheckBoxIndent
                    e.Graphics.DrawString(SurveyQ(printQuestion).QText, printFont, myBrush, rectF)
                    textSize = e.Graphics.MeasureString(SurveyQ(printQuestion).QText, printFont, Col - CheckBoxIndent)
                    rectF.Y += textSize.Height + (CheckBoxSize / 2)
                    e.Graphics.DrawString(SurveyQ(printQuestion).QID, boldFont, myBrush, rectF)
                    textSize = e.Graphics.MeasureString(SurveyQ(printQuestion).QID, boldFont, Col - CheckBoxIndent)
                    rectF.Y += textSize.Height + (CheckBoxSize / 2)
                    rectF.X = e.MarginBounds.Left + ((lcolumn - 1) * Col) + IndentAmount
                Case QType.FillIn
                    e.Graphics.DrawString(Str(SurveyQ(printQuestion).QNumber) & ")", printFont, myBrush, rectF)
                    rectF.X = e.MarginBounds.Left + ((lcolumn - 1) * (Col) + CheckBoxIndent)
                    rectF.Width = Col - CheckBoxIndent
                    e.Graphics.DrawString(SurveyQ(printQuestion).QText, printFont, myBrush, rectF)
                    textSize = e.Graphics.MeasureString(SurveyQ(printQuestion).QText, printFont, Col - CheckBoxIndent)
                    rectF.Y += textSize.Height + (CheckBoxSize / 2)
                    e.Graphics.DrawString(SurveyQ(printQuestion).QID, boldFont, myBrush, rectF)
                    textSize = e.Graphics.MeasureString(SurveyQ(printQuestion).QID, boldFont, Col - CheckBoxIndent)
                    rectF.Y += textSize.Height + (CheckBoxSize / 2)
                    ' A fill-in gets a 200-wide box, two box sizes tall, under its QID as room to
                    ' write.
                    e.Graphics.DrawRectangle(myPen, rectF.X, rectF.Y, 200, (CheckBoxSize * 2))
            End Select
            ' The second Select draws answer rows 1 to index for choice and list types; slot 0 is
            ' not printed.
            Select Case SurveyQ(printQuestion).QType
                Case QType.MultipleChoiceChooseOne, QType.TrueFalse
                    For i = 1 To SurveyQ(printQuestion).index
                        rectF.X = cornerX
                        rectF.Width = CheckBoxIndent
                        ' The answer value is right-aligned in a CheckBoxIndent-wide cell at
                        ' cornerX, with a circle drawn 5 past that cell.
                        e.Graphics.DrawString(SurveyQ(printQuestion).AnswerValue(i), printFont, myBrush, rectF, curPrintSF)
                        e.Graphics.DrawEllipse(myPen, rectF.X + CheckBoxIndent + 5, rectF.Y + (CheckBoxSize / 2), CheckBoxSize, CheckBoxSize)
                        rectF.X = e.MarginBounds.Left + ((lcolumn - 1) * (Col) + IndentAmount)
                        rectF.Width = Col - IndentAmount
                        ' A row shows an arrow only when it jumps. Example: AnswerNext 6 prints "
                        ' ->" with the QID of SurveyQ(7).
                        If SurveyQ(printQuestion).AnswerNext(i) = printQuestion Then
                            e.Graphics.DrawString(SurveyQ(printQuestion)(i), printFont, myBrush, rectF)
                        Else
                            e.Graphics.DrawString(SurveyQ(printQuestion)(i) & "  ->" & SurveyQ(SurveyQ(printQuestion).AnswerNext(i) + 1).QID, printFont, myBrush, rectF)
                        End If
                        ' Rows advance by the height of the answer text alone, measured without
                        ' the arrow text.
                        textSize = e.Graphics.MeasureString(SurveyQ(printQuestion)(i), printFont, Col - IndentAmount)
                        rectF.Y = rectF.Y + textSize.Height
                    Next i
                Case QType.MultipleChoiceChooseMultiple
                    For i = 1 To SurveyQ(printQuestion).index
                        rectF.X = cornerX
                        rectF.Width = CheckBoxIndent
                        e.Graphics.DrawString(SurveyQ(printQuestion).AnswerValue(i), printFont, myBrush, rectF, curPrintSF)
                        ' A choose-multiple row uses a square where a choose-one row uses a
                        ' circle.
                        e.Graphics.DrawRectangle(myPen, rectF.X + CheckBoxIndent + 5, rectF.Y + (CheckBoxSize / 2), CheckBoxSize, CheckBoxSize)
                        rectF.X = e.MarginBounds.Left + ((lcolumn - 1) * (Col) + IndentAmount)
                        rectF.Width = Col - IndentAmount
                        If SurveyQ(printQuestion).AnswerNext(i) = printQuestion Then
                            e.Graphics.DrawString(SurveyQ(printQuestion)(i), printFont, myBrush, rectF)
                        Else
                            e.Graphics.DrawString(SurveyQ(printQuestion)(i) & "  ->" & SurveyQ(SurveyQ(printQuestion).AnswerNext(i) + 1).QID, printFont, myBrush, rectF)
                        End If
                        textSize = e.Graphics.MeasureString(SurveyQ(printQuestion)(i), printFont, Col - IndentAmount)
                        rectF.Y = rectF.Y + textSize.Height
                    Next i
                Case QType.List
                    For i = 1 To SurveyQ(printQuestion).index
                        ' The value cell starts 30 left of cornerX and is CheckBoxIndent + 25
                        ' wide, so its right edge is 5 short of the answer text at cornerX +
                        ' CheckBoxIndent.
                        rectF.X = cornerX - 30
                        rectF.Width = CheckBoxIndent + 25
                        e.Graphics.DrawString(SurveyQ(printQuestion).AnswerValue(i), printFont, myBrush, rectF, curPrintSF)
                        rectF.X = cornerX + CheckBoxIndent
                        rectF.Width = Col - IndentAmount
                        If SurveyQ(printQuestion).AnswerNext(i) = printQuestion Then
                            e.Graphics.DrawString(SurveyQ(printQuestion)(i), printFont, myBrush, rectF)
                        Else
                            e.Graphics.DrawString(SurveyQ(printQuestion)(i) & "  ->" & SurveyQ(SurveyQ(printQuestion).AnswerNext(i) + 1).QID, printFont, myBrush, rectF)
                        End If
                        textSize = e.Graphics.MeasureString(SurveyQ(printQuestion)(i), printFont, Col - IndentAmount)
                        rectF.Y = rectF.Y + textSize.Height
                    Next i
                    ' After the rows, a box two box sizes tall per answer is drawn ending at the
                    ' current Y. Example: 3 answers with box size 9 give a box 54 high that starts
                    ' 54 above Y.
                    rectF.Height = CheckBoxSize * SurveyQ(printQuestion).index * 2
                    rectF.Y = rectF.Y - rectF.Height
                    e.Graphics.DrawRectangle(myPen, rectF.X, rectF.Y, rectF.Width, rectF.Height)
                    ' The top row is framed again at one font height, and the triangle drawn next,
                    ' points 13 and 7 from the right edge with the tip 3 lower, shows it as a
                    ' drop-down.
                    e.Graphics.DrawRectangle(myPen, rectF.X, rectF.Y, rectF.Width, printFont.Height)
                    curPoint(0) = New Point(rectF.X + (rectF.Width - 13), rectF.Y + Int(printFont.Height / 2) - 1)

                    curPoint(1) = New Point(rectF.X + (rectF.Width - 7), rectF.Y + Int(printFont.Height / 2) - 1)

                    curPoint(2) = New Point(rectF.X + (rectF.Width - 10), rectF.Y + Int(printFont.Height / 2) + 2)

                    ' Draw the polygon defined by the array of curPoints.
                    e.Graphics.DrawPolygon(myPen, curPoint)
                    e.Graphics.FillPolygon(myBrush, curPoint)

            End Select

            ' The next question starts after this one's measured height plus two box sizes, since
            ' QuestionHeight already holds one.
            rectF.Y = cornerY + QuestionHeight + CheckBoxSize
            ' The next question is measured now so the loop test can decide whether it still fits
            ' in this column or moves to the next.
            printQuestion = printQuestion + 1
            If printQuestion <= intQuestions Then
                QuestionHeight = GetQuestionHeight(printQuestion, Col, CheckBoxIndent, IndentAmount, printFont, e) + CheckBoxSize
            Else
                QuestionHeight = 0
            End If
        Loop

        ' A question that does not fit ends this column; after the second column the page is done.
        lcolumn = lcolumn + 1

        Loop

        ' If more lines exist, print another page.
        If printQuestion <= intQuestions Then
            ' printQuestion already points at the first unprinted question, so the next call
            ' resumes there.
            e.HasMorePages = True
        Else
            e.HasMorePages = False
        End If
        ' Fonts, brush, pen and format are made anew on each page, so each call disposes of them.
        myBrush.Dispose()
        myPen.Dispose()
        printFont.Dispose()
        boldFont.Dispose()
        curPrintSF.Dispose()

    End Sub

    ''' <summary>
    ''' Estimates a question's printed height for the fit test in PrintPage. Widths arrive as
    ''' Integer, so the caller's Single widths are rounded. Any type not listed below returns 0.
    ''' </summary>
    Public Function GetQuestionHeight(ByRef q As Integer, ByRef colWidth As Integer, ByRef indent1 As Integer, ByRef indent2 As Integer, ByRef printFont As Font, ByVal e As System.Drawing.Printing.PrintPageEventArgs) As Single
        Dim curSize As SizeF
        Dim Qfont As New Font("Arial", 12, FontStyle.Bold)
        Dim i As Integer

        Select Case SurveyQ(q).QType
            Case QType.SectionHeader
                curSize = e.Graphics.MeasureString(SurveyQ(q).QText, Qfont, colWidth)
                ' Section headers are measured in bold across the whole column, plus half a bold
                ' line as a gap.
                GetQuestionHeight = curSize.Height + (Qfont.Height / 2)
            Case QType.Label
                curSize = e.Graphics.MeasureString(SurveyQ(q).QText, printFont, colWidth - indent1)
                GetQuestionHeight = curSize.Height
            ' Choice and list heights are the question text plus each answer row plus one bold
            ' line for the QID. Example: text 36, three rows of 18 and a bold height of 19 give
            ' 109, and the caller adds one box size.
            Case QType.MultipleChoiceChooseOne, QType.MultipleChoiceChooseMultiple, QType.TrueFalse, QType.List
                curSize = e.Graphics.MeasureString(SurveyQ(q).QText, printFont, colWidth - indent1)
                GetQuestionHeight = curSize.Height
                For i = 1 To SurveyQ(q).index
                    curSize = e.Graphics.MeasureString(SurveyQ(q)(i), printFont, colWidth - indent2)
                    GetQuestionHeight = GetQuestionHeight + curSize.Height
                Next i
                GetQuestionHeight = GetQuestionHeight + Qfont.Height
            Case QType.MatrixColumnHeader
                curSize = e.Graphics.MeasureString(SurveyQ(q).QText, printFont, colWidth - indent1)
                GetQuestionHeight = curSize.Height
            Case QType.FillIn
                curSize = e.Graphics.MeasureString(SurveyQ(q).QText, printFont, colWidth - indent1)
                ' Fill-ins reserve 2.5 bold lines below the text for the QID and the writing box.
                GetQuestionHeight = curSize.Height + Qfont.Height * 2.5

        End Select
        Qfont.Dispose()
    End Function

    ''' <summary>
    ''' Appends one question at the end: both arrays grow by one with ReDim Preserve, keeping
    ''' earlier entries. The new question gets an ID built from the new count, for example "Q007"
    ''' for 7 questions, with CurrentQuestion passed to its constructor, and the function returns
    ''' CurrentQuestion.
    ''' </summary>
    Private Function AddNewQuestion(ByVal CurrentQuestion As Integer) As Integer
        Dim j As Integer

        ' The limit reads the count in txtQuestions, not intQuestions: a survey that holds 25
        ' already is refused. On refusal nothing is added and the function returns 0.
        If Val(txtQuestions.Text) >= 25 Then
            MsgBox("This Demo Version is limited to Surveys of no more than 25 Questions!", 0, _
                "Demo Version Limited")
            Exit Function
        End If

        j = CurrentQuestion
        intQuestions = intQuestions + 1
        ReDim Preserve SurveyQ(intQuestions)
        ReDim Preserve intAnswers(intQuestions)
        SurveyQ(intQuestions) = New Question("Q" & Format(intQuestions, "000"), j)

        intAnswers(intQuestions) = 1
        Return j

    End Function

    ''' <summary>
    ''' Copies questions j to intQuestions - 1 one slot higher, working from the top down so no
    ''' entry is overwritten before it is copied. Slot j keeps its old content. The arrays must
    ''' already hold intQuestions entries.
    ''' </summary>
    Private Sub MoveUpOne(ByVal j As Integer)
        Dim z As Integer
        Dim q As Integer

        'intAnswers is an array corresponding to the index of surveyq representing the number
        ' of answer options for the corresponding question

        For z = intQuestions - 1 To j Step -1
            SurveyQ(z + 1).SetEqualTo(SurveyQ(z))
            intAnswers(z + 1) = SurveyQ(z + 1).index
        Next
        ' Every jump target at or past j is raised by one so it still reaches the same question.
        ' Example: with j = 3, targets 3 and 4 become 4 and 5, and targets 0 to 2 stay.
        For z = 0 To intQuestions
            'check answer points
            For q = 0 To SurveyQ(z).index
                If SurveyQ(z).AnswerNext(q) >= j Then SurveyQ(z).AnswerNext(q) += 1
            Next
        Next
    End Sub

    ''' <summary>
    ''' Shifts questions after j down over slot j, then lowers the jump targets of the questions
    ''' after j, and pulls targets past the new last question back to it. Reads
    ''' SurveyQ(intQuestions + 1), so the array must reach one past intQuestions when this runs.
    ''' </summary>
    Private Sub MoveDownOne(ByVal j As Integer)
        Dim i, l As Integer
        ' Copies run upward, so each slot is read before it is overwritten.
        For l = j To intQuestions
            SurveyQ(l).SetEqualTo(SurveyQ(l + 1))
            intAnswers(l) = SurveyQ(l).index
        Next
        For l = 0 To intQuestions
            'check answer points
            For i = 0 To SurveyQ(l).index
                ' A target k leads to question k + 1. Example: removing j = 4 turns a target of 4
                ' (question 5) into 3, while a target of 3, the removed question, is kept and now
                ' leads to the question after it.
                If SurveyQ(l).AnswerNext(i) >= j Then SurveyQ(l).AnswerNext(i) -= 1
                ' After the shift, the largest allowed target is intQuestions - 1, which leads to
                ' the last question.
                If SurveyQ(l).AnswerNext(i) >= intQuestions Then SurveyQ(l).AnswerNext(i) = intQuestions - 1
            Next
        Next

    End Sub

    ''' <summary>
    ''' Resets slot j to an empty label with one blank answer. Answer slots 0 and 1 both target j
    ''' itself, which printing shows as no jump, and CurrentQuestion moves to j.
    ''' </summary>
    Private Sub ClearQuestion(ByVal j As Integer)

        CurrentQuestion = j

        ' The ID is built from the question count, so with 12 questions any cleared slot is named
        ' "Q012".
        SurveyQ(j).QID = "Q" & Format(intQuestions, "000")
        SurveyQ(j).QText = ""
        SurveyQ(j).QType = QType.Label
        SurveyQ(j).SoundName = ""
        SurveyQ(j).CheckBox = False
        SurveyQ(j).index = 1
        intAnswers(j) = 1
        SurveyQ(j).Answer(1) = ""
        SurveyQ(j).AnswerValue(1) = ""
        SurveyQ(j).AnswerNext(1) = j
        SurveyQ(j).Answer(0) = ""
        SurveyQ(j).AnswerValue(0) = ""
        SurveyQ(j).AnswerNext(0) = j

    End Sub

    ''' <summary>
    ''' Refills the GoTo list with every QID in order, so list position i - 1 holds question i.
    ''' </summary>
    Private Sub ReloadGoTo()

        Dim i As Integer
        cbxGoTo.Items.Clear()
        For i = 1 To intQuestions
            cbxGoTo.Items.Add(SurveyQ(i).QID)
        Next

    End Sub

    ''' <summary>
    ''' Numbers the questions as they are printed; File > Open and File > Print use it.
    ''' </summary>
    Private Sub NumberQuestions()
        Dim aNumber As Integer
        ' currentNumber is a field; after the loop it holds one more than the last number given.
        currentNumber = 1
        For aNumber = 1 To intQuestions
            ' Admin pages, section headers, labels and matrix headers get QNumber 0. All other
            ' questions are numbered 1, 2, 3... in survey order.
            If SurveyQ(aNumber).AdminPage = True Or SurveyQ(aNumber).QType = QType.SectionHeader Or SurveyQ(aNumber).QType = QType.Label Or SurveyQ(aNumber).QType = QType.MatrixColumnHeader Then
                SurveyQ(aNumber).QNumber = 0
            Else
                SurveyQ(aNumber).QNumber = currentNumber
                currentNumber = currentNumber + 1
            End If
        Next
    End Sub

    Private Sub SaveSurvey()

        ' FileMode.Create replaces any file already at m_binaryFile.
        Dim fs As New System.IO.FileStream(m_binaryFile, IO.FileMode.Create)
        Dim streamOut As IO.BinaryWriter
        Dim qnum, p, q As Integer
        streamOut = New IO.BinaryWriter(fs)
        q = CurrentQuestion

        ' Leads with a format tag string; the title and ShowQID follow joined by "¦" in one
        ' string, with Str adding a leading space before a positive ShowQID.
        streamOut.Write("V.1.7")
        streamOut.Write(txtSurveyTitle.Text & "¦" & Str(ShowQID))
        streamOut.Write(intQuestions)

        ' Every target of the last question is set to 0 in memory as well as in the file.
        For p = 0 To SurveyQ(intQuestions).index
            SurveyQ(intQuestions).AnswerNext(p) = 0
        Next

        ' CurrentQuestion is stepped and this form refreshed for each question while writing, so
        ' its Paint measures the question; CurrentQuestion is restored from q at the end.
        For qnum = 1 To intQuestions
            CurrentQuestion = qnum
            Me.Refresh()
            ' Fields are written in this fixed order for each question, so anything that reads the
            ' file must read them in the same order.
            streamOut.Write(SurveyQ(qnum).QID)
            streamOut.Write(SurveyQ(qnum).QText)
            streamOut.Write(SurveyQ(qnum).SoundName)
            streamOut.Write(CInt(SurveyQ(qnum).QType))
            streamOut.Write(SurveyQ(qnum).CheckBox)
            streamOut.Write(SurveyQ(qnum).AdminPage)
            streamOut.Write(SurveyQ(qnum).PageBrk)
            streamOut.Write(SurveyQ(qnum).Height)
            streamOut.Write(SurveyQ(qnum).DefaultAnswer)
            streamOut.Write(SurveyQ(qnum).index)

            ' Answer slots run from 0 to index, so each question writes index + 1 answer records.
            For p = 0 To SurveyQ(qnum).index
                streamOut.Write(SurveyQ(qnum).Answer(p))
                streamOut.Write(SurveyQ(qnum).AnswerNext(p))
                streamOut.Write(SurveyQ(qnum).AnswerValue(p))
                streamOut.Write(SurveyQ(qnum).AnswerHeight(p))
            Next

        Next

        ' Logic records are written only for questions whose LogicQ is 0 or more. Each starts with
        ' its question number, and no count comes before them, so they run to the end of the file.
        For qnum = 1 To intQuestions
            If SurveyQ(qnum).LogicQ >= 0 Then
                streamOut.Write(qnum)
                streamOut.Write(SurveyQ(qnum).LogicQ)
                streamOut.Write(SurveyQ(qnum).LogicCompare)
                streamOut.Write(SurveyQ(qnum).LogicConst)
                streamOut.Write(SurveyQ(qnum).LogicPrompt)
            End If

        Next
        streamOut.Close()
        fs.Close()

        ' A completed save clears dirty, enables Preload and puts CurrentQuestion back.
        dirty = False
        mnuFilePreload.Enabled = True
        CurrentQuestion = q

    End Sub

    ''' <summary>
    ''' TickCount counts ticks since the last key-up in txtQuestions. From the fifth tick, a typed
    ''' count above intQuestions opens the panel, so the panel waits for a pause in typing.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick

        TickCount = TickCount + 1

        If TickCount > 4 And Val(txtQuestions.Text) > intQuestions Then
            openQuestionPanel()
        End If

    End Sub

    Private Sub txtQuestions_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtQuestions.KeyUp

        ' Any key-up restarts the wait.
        TickCount = 0

    End Sub

    Private Sub txtQuestions_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtQuestions.Enter
        ' Entering the box starts the timer; openQuestionPanel stops it once a new count is
        ' applied.
        Timer1.Enabled = True
    End Sub

    ''' <summary>
    ''' Applies the count typed in txtQuestions. Val reads only the leading number and gives 0 for
    ''' other text, and a count that is 0 or unchanged sends the box back to the current count.
    ''' </summary>
    Private Sub openQuestionPanel()

        Dim j As Integer
        Dim q As Integer

        If Val(txtQuestions.Text) <> intQuestions And Val(txtQuestions.Text) > 0 Then

            ReDim Preserve SurveyQ(Val(txtQuestions.Text))
            ReDim Preserve intAnswers(Val(txtQuestions.Text))
            ' Over 25, the box is emptied and nothing else changes; the timer keeps running.
            If Val(txtQuestions.Text) > 25 Then
                MsgBox("This Demo Version is limited to Surveys of no more than 25 Questions!", 0, _
         "Demo Version Limited")
                txtQuestions.Text = ""
                Exit Sub
            End If

            Timer1.Enabled = False

            ' New questions get IDs "Q00j". Each one passes its own index to the constructor,
            ' except the last, which passes 0.
            If Val(txtQuestions.Text) > intQuestions Then
                For j = intQuestions + 1 To Val(txtQuestions.Text)
                    If j < Val(txtQuestions.Text) Then
                        SurveyQ(j) = New Question("Q" & Format(j, "000"), j)
                        intAnswers(j) = 1
                    Else
                        SurveyQ(j) = New Question("Q" & Format(j, "000"), 0)
                        intAnswers(j) = 1
                    End If
                Next
            End If

            ' Lowering the count drops the questions past it, since the arrays were already cut to
            ' the new size.
            intQuestions = Val(txtQuestions.Text)
            gpbQuestion.Visible = True

            mnuEditCopy.Visible = True
            mnuEditCut.Visible = True
            mnuEditPaste.Visible = True

            ' Targets that would lead past the new last question are pulled back to it. Example:
            ' going from 10 to 6 questions turns a target of 8 into 5, which leads to question 6.
            For j = 1 To intQuestions
                For q = 1 To SurveyQ(j).index
                    If SurveyQ(j).AnswerNext(q) >= intQuestions Then SurveyQ(j).AnswerNext(q) = intQuestions - 1
                Next
            Next
            ' Q001 is shown as Next shows it from the slot 0 placeholder: its type, answers and ticks
            ' too, so nothing of the survey shown before is left in the panel. Next also fills the
            ' GoTo list.
            CurrentQuestion = 0
            btnNext_Click(btnNext, EventArgs.Empty)

        Else

            ' Str gives a leading space, so the box shows " 5" for 5 questions.
            txtQuestions.Text = Str(intQuestions)

        End If

    End Sub


End Class
