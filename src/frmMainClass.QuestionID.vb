' On leaving the box, the typed ID is checked against every other question's ID, and it is stored
' and shown as the group caption only if it is unique.
Option Strict Off
Option Explicit On
Partial Public Class frmMainClass
	Inherits System.Windows.Forms.Form

	Private Sub txtQID_LostFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtQID.LostFocus
        Dim i As Integer
        For i = 1 To intQuestions
            ' Skipping the current index lets a question keep its own unchanged ID.
            If i <> CurrentQuestion AndAlso txtQID.Text = SurveyQ(i).QID Then
                MsgBox("This Question ID is a duplicate")
                Exit Sub
            End If
        Next
        SurveyQ(CurrentQuestion).QID = txtQID.Text
        gpbQuestion.Text = txtQID.Text
	End Sub
End Class
