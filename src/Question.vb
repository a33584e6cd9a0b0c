''' <summary>
''' Models one survey question as a set of private fields: its kind (from QType), text, number,
''' layout height, page and section placement, a default answer and branching-logic fields, plus an
''' array of Answer objects and a Sound for audio. Answers live in slots 0 through m_Index. The
''' constructor creates two slots, and the index property grows or shrinks the array, seeding new
''' slots from slot 0. screenHeight derives the on-screen height from the type and the answer
''' heights. SetEqualTo builds an independent copy of another question, and the Play methods hand
''' off to the Sound.
''' </summary>
Public Enum QType
    SectionHeader
    Label
    MultipleChoiceChooseOne
    MultipleChoiceChooseMultiple
    MatrixColumnHeader
    TrueFalse
    List
    FillIn
End Enum

Public Class Question
    Private m_QID As String
    'unique identifier
    Private m_QType As QType
    Private m_QNumber As Integer
    Private m_Question As String
    Private m_Index As Integer
    ''' <summary>
    ''' Holds m_Index + 1 Answer objects; slot 0's QNext is copied into any slot added through
    ''' index, and screenHeight counts only slots 1 and up.
    ''' </summary>
    Private m_Answer() As Answer
    ''' <summary>
    ''' Assigned in the constructor and only ever replaced afterwards, so SoundName and the Play
    ''' methods can use it without a null check.
    ''' </summary>
    Private m_Sound As Sound
    Private m_CheckBox As Boolean
    Private m_AdminPage As Boolean
    Private m_PageBrk As Boolean
    Private m_QHeight As Integer
    Private m_Page As Integer
    Private m_SecHdr As Integer
    Private m_DefaultAnswer As String
    Private m_LogicCompare As String
    ''' <summary>
    ''' Starts at -1 in the constructor, while LogicConst starts at "0".
    ''' </summary>
    Private m_LogicQ As Integer
    Private m_LogicConst As String
    Private m_LogicPrompt As String

    Public Property QID() As String
        Get
            Return m_QID
        End Get
        Set(ByVal Value As String)
            m_QID = Value
        End Set
    End Property
    Public Property QType() As QType
        Get
            Return m_QType
        End Get
        Set(ByVal Value As QType)
            m_QType = Value
        End Set
    End Property
    Public Property QText() As String
        Get
            Return m_Question
        End Get
        Set(ByVal Value As String)
            m_Question = Value
        End Set
    End Property
    Public Property QNumber() As Integer
        Get
            Return m_QNumber
        End Get
        Set(ByVal Value As Integer)
            m_QNumber = Value
        End Set
    End Property
    Public Property Height() As Integer
        Get
            Return m_QHeight
        End Get
        Set(ByVal Value As Integer)
            m_QHeight = Value
        End Set
    End Property
    Public Property DefaultAnswer() As String
        Get
            Return m_DefaultAnswer
        End Get
        Set(ByVal Value As String)
            m_DefaultAnswer = Value
        End Set
    End Property
    Public Property index() As Integer
        Get
            Return m_Index
        End Get
        Set(ByVal Value As Integer)
            'resize answer array, keeping existing values
            ReDim Preserve m_Answer(Value)
            'initialize added answers
            Dim z As Integer
            ' Only slots past the old upper bound get new Answers. For example, raising index from
            ' 1 to 3 gives four slots and fills slots 2 and 3 with slot 0's QNext. Lowering it
            ' skips this loop, and the ReDim drops the trailing answers.
            For z = m_Index + 1 To Value
                m_Answer(z) = New Answer(m_Answer(0).QNext)
            Next
            ' Updated after the loop because the loop's start value reads the old bound.
            m_Index = Value
        End Set
    End Property
    Public Property SoundName() As String
        Get
            Return m_Sound.fName
        End Get
        Set(ByVal Value As String)
            ' A fresh Sound is built only while no name is set; otherwise renaming through fName
            ' also discards any loaded byte buffer.
            If m_Sound.fName = "" Then
                m_Sound = New Sound(Value)
            Else
                m_Sound.fName = Value
            End If
        End Set
    End Property
    ''' <summary>
    ''' Default property, so q(i) reads or writes the text of answer i. The index is not checked
    ''' against m_Index, and a value past the array bound raises IndexOutOfRangeException.
    ''' </summary>
    Default Public Overridable Property Answer(ByVal index As Integer) As String
        Get
            Return m_Answer(index).QText
        End Get
        Set(ByVal Value As String)
            m_Answer(index).QText = Value
        End Set
    End Property
    Public Overridable Property AnswerNext(ByVal index As Integer) As Integer
        Get
            Return m_Answer(index).QNext
        End Get
        Set(ByVal Value As Integer)
            m_Answer(index).QNext = Value
        End Set
    End Property
    Public Overridable Property AnswerValue(ByVal index As Integer) As String
        Get
            Return m_Answer(index).AValue
        End Get
        Set(ByVal Value As String)
            m_Answer(index).AValue = Value
        End Set
    End Property
    Public Overridable Property AnswerHeight(ByVal index As Integer) As Integer
        Get
            Return m_Answer(index).AHeight
        End Get
        Set(ByVal Value As Integer)
            m_Answer(index).AHeight = Value
        End Set
    End Property
    Public Property CheckBox() As Boolean
        Get
            Return m_CheckBox
        End Get
        Set(ByVal Value As Boolean)
            m_CheckBox = Value
        End Set
    End Property
    Public Property PageBrk() As Boolean
        Get
            Return m_PageBrk
        End Get
        Set(ByVal Value As Boolean)
            m_PageBrk = Value
        End Set
    End Property
    Public Property AdminPage() As Boolean
        Get
            Return m_AdminPage
        End Get
        Set(ByVal Value As Boolean)
            m_AdminPage = Value
        End Set
    End Property
    Public Property Page() As Integer
        Get
            Return m_Page
        End Get
        Set(ByVal Value As Integer)
            m_Page = Value
        End Set
    End Property
    Public Property SectionHeader() As Integer
        Get
            Return m_SecHdr
        End Get
        Set(ByVal Value As Integer)
            m_SecHdr = Value
        End Set
    End Property
    ''' <summary>
    ''' Has no As clause, so it returns Object. Header-like types add 12 to the stored height,
    ''' TrueFalse adds 30, and List and FillIn add 40, with answer heights ignored in all of these.
    ''' </summary>
    Public ReadOnly Property screenHeight()
        Get
            Select Case m_QType
                Case SyneNo.QType.SectionHeader
                    Return m_QHeight + 12
                Case SyneNo.QType.Label
                    Return m_QHeight + 12
                Case SyneNo.QType.MultipleChoiceChooseOne
                    'screen height varies with the number of answers.
                    Dim i As Integer
                    ' The result is built by assigning to the property name and is returned at End
                    ' Get. For example, Height 20 with answers 1 and 2 of height 15 and 25 gives
                    ' 32 + 21 + 31 = 84; slot 0 never adds to the total.
                    screenHeight = Height + 12
                    For i = 1 To m_Index
                        screenHeight = screenHeight + m_Answer(i).AHeight + 6
                    Next
                Case SyneNo.QType.MultipleChoiceChooseMultiple
                    'screen height varies with the number of answers.
                    Dim i As Integer
                    screenHeight = Height + 12
                    For i = 1 To m_Index
                        screenHeight = screenHeight + m_Answer(i).AHeight + 6
                    Next
                Case SyneNo.QType.MatrixColumnHeader
                    Return m_QHeight + 12
                Case SyneNo.QType.TrueFalse
                    Return Height + 30
                Case SyneNo.QType.List
                    Return Height + 40
                Case SyneNo.QType.FillIn
                    Return Height + 40
            End Select
        End Get
    End Property
    Public Property LogicQ() As Integer
        Get
            Return m_LogicQ
        End Get
        Set(ByVal Value As Integer)
            m_LogicQ = Value
        End Set
    End Property
    Public Property LogicCompare() As String
        Get
            Return m_LogicCompare
        End Get
        Set(ByVal Value As String)
            m_LogicCompare = Value
        End Set
    End Property
    Public Property LogicConst() As String
        Get
            Return m_LogicConst
        End Get
        Set(ByVal Value As String)
            m_LogicConst = Value
        End Set
    End Property
    Public Property LogicPrompt() As String
        Get
            Return m_LogicPrompt
        End Get
        Set(ByVal Value As String)
            m_LogicPrompt = Value
        End Set
    End Property

    ''' <summary>
    ''' NextQ goes into both initial answers. QNumber, Page and SectionHeader stay at 0 until set.
    ''' </summary>
    Public Sub New(ByVal QID As String, ByVal NextQ As Integer)
        m_QID = QID
        m_Sound = New Sound("")
        m_Question = ""
        m_QType = SyneNo.QType.Label
        m_CheckBox = False
        m_AdminPage = False
        m_PageBrk = False
        m_Index = 1
        m_QHeight = 0
        m_DefaultAnswer = ""
        ReDim m_Answer(1)
        For i As Integer = 0 To 1
            m_Answer(i) = New Answer(NextQ)
        Next i
        m_LogicCompare = ""
        m_LogicQ = -1
        m_LogicConst = "0"
        m_LogicPrompt = ""
    End Sub

    ''' <summary>
    ''' Copies every field from question, but shares no objects with it: answers are copied member
    ''' by member into this question's own Answer instances, and the Sound is rebuilt from its name.
    ''' </summary>
    Public Sub SetEqualTo(ByRef question As Question)
        m_QID = question.QID
        m_QType = question.QType
        m_Question = question.QText
        m_QNumber = question.QNumber
        m_QHeight = question.Height
        m_DefaultAnswer = question.DefaultAnswer
        ' Must run before the answer loop. Going through the property setter resizes m_Answer to
        ' the source's upper bound, so every slot from 0 to m_Index exists on both sides.
        index = question.index
        m_Sound = New Sound(question.SoundName)
        For i As Integer = 0 To Me.m_Index
            ' Slots added by the index setter were seeded from this question's old slot 0; this
            ' copy overwrites them with the source's values.
            Me.m_Answer(i).SetEqualTo(question.m_Answer(i))
        Next
        m_CheckBox = question.CheckBox
        m_AdminPage = question.AdminPage
        m_PageBrk = question.PageBrk
        m_Page = question.Page
        m_SecHdr = question.SectionHeader
        m_LogicCompare = question.LogicCompare
        m_LogicQ = question.LogicQ
        m_LogicConst = question.LogicConst
        m_LogicPrompt = question.LogicPrompt
    End Sub

    Public Overrides Function ToString() As String
        Dim strTmp As String
        ' The & operator turns the enum into its numeric value, so question "Q7" of type Label
        ' with text "Hi" gives "Q7(1)-Hi".
        strTmp = m_QID & "(" & m_QType & ")-" & m_Question
        If m_Sound.fName <> "" Then strTmp += " /sound:" & m_Sound.fName
        Return strTmp
    End Function
    ''' <summary>
    ''' These four members pass straight through to the Sound and return PlaySound's result where
    ''' there is one.
    ''' </summary>
    Public Function Play() As Integer
        Return m_Sound.Play
    End Function
    Public Function PlayNoStop() As Integer
        Return m_Sound.PlayNoStop
    End Function
    Public Function QuePlay() As Integer
        Return m_Sound.QuePlay
    End Function
    Public Sub StopPlay()
        m_Sound.StopPlay()
    End Sub
End Class
