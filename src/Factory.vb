Friend Module Factory
    ''' <summary>
    ''' Tab page for one answer. Its three labels are added once in the constructor, so reusing a
    ''' page only moves and renames them and never adds them twice.
    ''' </summary>
    Public Class _TabPage
        Inherits TabPage

        Public InUse As Boolean = False
        Public Value As String 'value of this answer (passed to backend)
        Public lblAnswerText As New Label
        Public lblNextQ As New Label
        Public lblAnswerValue As New Label

        Public Sub New()
            MyBase.New()
            MyBase.Controls.Add(lblAnswerText)
            MyBase.Controls.Add(lblNextQ)
            MyBase.Controls.Add(lblAnswerValue)
        End Sub
    End Class

    Public Class _TxtAnswer
        Inherits TextBox
        Public InUse As Boolean = False
        Public Index As String
    End Class

    Public Class _TxtValue
        Inherits TextBox
        Public InUse As Boolean = False
        Public Index As String
    End Class

    Public Class _CbxNextQ
        Inherits ComboBox
        Public InUse As Boolean = False
        Public Index As String
    End Class

    ''' <summary>
    ''' Keeps four pools of controls. A control marked InUse stays claimed, and a free one is handed
    ''' out again before a new one is made. Public indexes count from 1, while the lists count from
    ''' 0.
    ''' </summary>
    Public Class GUIFactory
        Dim _TabArray As New ArrayList
        Dim _TxtAnswerArray As New ArrayList
        Dim _TxtValueArray As New ArrayList
        Dim _CbxNextQArray As New ArrayList

        Private Function GetTabPage() As Integer
            Dim index As Integer

            ' Iterate through the array, first looking for an object
            ' not in use. If we find one already created then we
            ' will used that one
            For index = 0 To _TabArray.Count - 1
                ' Item returns Object, so InUse is looked up at run time, which needs Option
                ' Strict Off.
                If Not _TabArray.Item(index).InUse Then
                    Exit For
                End If
            Next

            Dim MyTabPage As _TabPage
            ' When every page is in use the loop leaves index equal to Count, so index is always
            ' the slot of the page returned.
            If index >= _TabArray.Count Then
                ' if we didn't find one then we need to create a
                ' new one and add it to the collection
                MyTabPage = New _TabPage
                _TabArray.Add(MyTabPage)
            Else
                ' we found the next available one so dimension it to
                ' that one
                MyTabPage = CType(_TabArray.Item(index), _TabPage)
            End If

            ' Mark this instance as InUse
            MyTabPage.InUse = True
            MyTabPage.AutoScroll = True

            MyTabPage.Location = New System.Drawing.Point(4, 22)
            ' The page name and caption count from 1, while the label names below use the 0-based
            ' slot.
            MyTabPage.Name = "TabPage" & Trim(index + 1)
            MyTabPage.Size = New System.Drawing.Size(480, 84)
            MyTabPage.Text = "Answer" & Trim(index + 1)

            MyTabPage.lblAnswerText.Location = New System.Drawing.Point(8, 7)
            MyTabPage.lblAnswerText.Name = "lblAnswerText" & Trim(index)
            MyTabPage.lblAnswerText.Size = New System.Drawing.Size(84, 24)
            MyTabPage.lblAnswerText.Text = "Answer Text?"
            MyTabPage.lblAnswerText.TextAlign = System.Drawing.ContentAlignment.MiddleLeft

            MyTabPage.lblAnswerValue.Location = New System.Drawing.Point(208, 58)
            MyTabPage.lblAnswerValue.Name = "lblAnswerValue" & Trim(index)
            MyTabPage.lblAnswerValue.Size = New System.Drawing.Size(40, 24)
            MyTabPage.lblAnswerValue.TabIndex = 21
            MyTabPage.lblAnswerValue.Text = "Value?"
            MyTabPage.lblAnswerValue.TextAlign = System.Drawing.ContentAlignment.MiddleLeft

            MyTabPage.lblNextQ.Location = New System.Drawing.Point(8, 58)
            MyTabPage.lblNextQ.Name = "lblNextQ" & Trim(index)
            MyTabPage.lblNextQ.Size = New System.Drawing.Size(88, 24)
            MyTabPage.lblNextQ.Text = "Next Question?"
            MyTabPage.lblNextQ.TextAlign = System.Drawing.ContentAlignment.MiddleLeft

            Return index
        End Function

        ''' <summary>
        ''' Takes a page number counted from 1. One past the last page adds a new page, and a free
        ''' slot is reclaimed. GetTabPage always takes the first free slot, so when a lower slot is
        ''' free, that slot is marked in use and IndexOutOfRangeException is raised. Example: with
        ''' pages 1 to 3 and page 2 free, TabPage(4) claims page 2 and throws, and TabPage(2)
        ''' returns page 2. An index below 1 or above Count + 1 fails in ArrayList.Item.
        ''' </summary>
        Default Public ReadOnly Property TabPage(ByVal index As Integer) As _TabPage
            Get
                index -= 1
                If index = _TabArray.Count Then
                    If GetTabPage() <> index Then
                        Throw New System.IndexOutOfRangeException
                    End If
                Else
                    If Not _TabArray.Item(index).InUse Then
                        If GetTabPage() <> index Then
                            Throw New System.IndexOutOfRangeException
                        End If
                    End If
                End If

                Return CType(_TabArray.Item(index), _TabPage)
            End Get
        End Property

        ''' <summary>
        ''' Returns the slot of the first free page, or Count when none is free, so it counts only
        ''' the leading run of used pages. Example: used, used, free, used gives 2.
        ''' </summary>
        Public ReadOnly Property MaxTabPage() As Integer
            Get
                Dim index As Integer

                For index = 0 To _TabArray.Count - 1
                    If Not _TabArray.Item(index).InUse Then
                        Exit For
                    End If
                Next

                Return index
            End Get
        End Property

        Private Function GetTxtAnswer() As Integer
            Dim index As Integer

            ' Iterate through the array, first looking for an object
            ' not in use. If we find one already created then we
            ' will used that one
            For index = 0 To _TxtAnswerArray.Count - 1
                If Not _TxtAnswerArray.Item(index).InUse Then
                    Exit For
                End If
            Next

            Dim MytextBox As _TxtAnswer
            If index >= _TxtAnswerArray.Count Then
                ' if we didn't find one then we need to create a
                ' new one and add it to the collection
                MytextBox = New _TxtAnswer
                _TxtAnswerArray.Add(MytextBox)
            Else
                ' we found the next available one so dimension it to
                ' that one
                MytextBox = CType(_TxtAnswerArray.Item(index), _TxtAnswer)
            End If

            ' Mark this instance as InUse
            MytextBox.Index = index + 1
            MytextBox.InUse = True

            ' These coordinates sit beside lblAnswerText, which spans x = 8 to 92 on a _TabPage.
            ' The box is not placed on any page here.
            MytextBox.Location = New System.Drawing.Point(96, 8)
            MytextBox.Multiline = True
            MytextBox.Name = "txtAnswer" & Trim(index)
            MytextBox.Size = New System.Drawing.Size(352, 41)
            ' Clears text left from an earlier use of this box.
            MytextBox.Text = ""

            Return index
        End Function


        ''' <summary>
        ''' Same rules as TabPage. The index counts from 1, one past the end adds a box, and a free
        ''' lower slot is claimed before the call throws.
        ''' </summary>
        Public ReadOnly Property txtAnswer(ByVal index As Integer) As _TxtAnswer
            Get
                index -= 1
                If index = _TxtAnswerArray.Count Then
                    If GetTxtAnswer() <> index Then
                        Throw New System.IndexOutOfRangeException
                    End If
                Else
                    If Not _TxtAnswerArray.Item(index).InUse Then
                        If GetTxtAnswer() <> index Then
                            Throw New System.IndexOutOfRangeException
                        End If
                    End If
                End If

                Return CType(_TxtAnswerArray.Item(index), _TxtAnswer)
            End Get
        End Property

        ''' <summary>
        ''' Same rule as MaxTabPage: the first free slot, or Count.
        ''' </summary>
        Public ReadOnly Property MaxtxtAnswer() As Integer
            Get
                Dim index As Integer

                For index = 0 To _TxtAnswerArray.Count - 1
                    If Not _TxtAnswerArray.Item(index).InUse Then
                        Exit For
                    End If
                Next

                Return index
            End Get
        End Property

        Private Function GetTxtValue() As Integer
            Dim index As Integer

            ' Iterate through the array, first looking for an object
            ' not in use. If we find one already created then we
            ' will used that one
            For index = 0 To _TxtValueArray.Count - 1
                If Not _TxtValueArray.Item(index).InUse Then
                    Exit For
                End If
            Next

            Dim MytextBox As _TxtValue
            If index >= _TxtValueArray.Count Then
                ' if we didn't find one then we need to create a
                ' new one and add it to the collection
                MytextBox = New _TxtValue
                _TxtValueArray.Add(MytextBox)
            Else
                ' we found the next available one so dimension it to
                ' that one
                MytextBox = CType(_TxtValueArray.Item(index), _TxtValue)
            End If

            ' Mark this instance as InUse
            MytextBox.Index = index + 1
            MytextBox.InUse = True

            ' Sits to the right of lblAnswerValue, which ends at x = 248.
            MytextBox.Location = New System.Drawing.Point(256, 58)
            MytextBox.Size = New System.Drawing.Size(56, 20)
            MytextBox.Multiline = True
            MytextBox.Name = "TxtValue" & Trim(index)
            ' Clears the value left from an earlier use.
            MytextBox.Text = ""
            Return index
        End Function
        ''' <summary>
        ''' Same rules as TabPage, applied to the value boxes.
        ''' </summary>
        Public ReadOnly Property txtValue(ByVal index As Integer) As _TxtValue
            Get
                index -= 1
                If index = _TxtValueArray.Count Then
                    If GetTxtValue() <> index Then
                        Throw New System.IndexOutOfRangeException
                    End If
                Else
                    If Not _TxtValueArray.Item(index).InUse Then
                        If GetTxtValue() <> index Then
                            Throw New System.IndexOutOfRangeException
                        End If
                    End If
                End If

                Return CType(_TxtValueArray.Item(index), _TxtValue)
            End Get
        End Property

        ''' <summary>
        ''' Same rule as MaxTabPage, applied to the value boxes.
        ''' </summary>
        Public ReadOnly Property MaxTxtValue() As Integer
            Get
                Dim index As Integer

                For index = 0 To _TxtValueArray.Count - 1
                    If Not _TxtValueArray.Item(index).InUse Then
                        Exit For
                    End If
                Next

                Return index
            End Get
        End Property

        Private Function GetCbxNextQ() As Integer
            Dim index As Integer

            ' Iterate through the array, first looking for an object
            ' not in use. If we find one already created then we
            ' will used that one
            For index = 0 To _CbxNextQArray.Count - 1
                If Not _CbxNextQArray.Item(index).InUse Then
                    Exit For
                End If
            Next

            Dim MyComboBox As _CbxNextQ
            If index >= _CbxNextQArray.Count Then
                ' if we didn't find one then we need to create a
                ' new one and add it to the collection
                MyComboBox = New _CbxNextQ
                _CbxNextQArray.Add(MyComboBox)
            Else
                ' we found the next available one so dimension it to
                ' that one
                MyComboBox = CType(_CbxNextQArray.Item(index), _CbxNextQ)
            End If

            ' Mark this instance as InUse
            MyComboBox.Index = index + 1
            MyComboBox.InUse = True

            MyComboBox.Name = "cbxNextQ" & Trim(index)
            MyComboBox.Text = ""
            ' Sits to the right of lblNextQ, which spans x = 8 to 96.
            MyComboBox.Location = New System.Drawing.Point(96, 58)
            MyComboBox.Size = New System.Drawing.Size(96, 21)

            Return index
        End Function

        ''' <summary>
        ''' Same rules as TabPage, applied to the next-question boxes.
        ''' </summary>
        Public ReadOnly Property cbxNextQ(ByVal index As Integer) As _CbxNextQ
            Get
                index -= 1
                If index = _CbxNextQArray.Count Then
                    If GetCbxNextQ() <> index Then
                        Throw New System.IndexOutOfRangeException
                    End If
                Else
                    If Not _CbxNextQArray.Item(index).InUse Then
                        If GetCbxNextQ() <> index Then
                            Throw New System.IndexOutOfRangeException
                        End If
                    End If
                End If

                Return CType(_CbxNextQArray.Item(index), _CbxNextQ)
            End Get
        End Property

        ''' <summary>
        ''' Same rule as MaxTabPage, applied to the next-question boxes.
        ''' </summary>
        Public ReadOnly Property MaxCbxNextQ() As Integer
            Get
                Dim index As Integer

                For index = 0 To _CbxNextQArray.Count - 1
                    If Not _CbxNextQArray.Item(index).InUse Then
                        Exit For
                    End If
                Next

                Return index
            End Get
        End Property

    End Class

End Module
