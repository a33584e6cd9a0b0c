''' <summary>
''' Holds one answer's text, next-question number, value string and height, each exposed through a
''' property. The constructor sets only the next-question number, leaving text and value empty and
''' height zero.
''' </summary>
Public Class Answer
    Private m_Text As String = ""
    Private m_Next As Integer
    Private m_Value As String = ""
    Private m_AHeight As Integer = 0
    Private m_Sound As Sound

    Public Sub New(ByVal nextQ As Integer)
        m_Next = nextQ
        m_Value = ""
        m_AHeight = 0
    End Sub

    Public Property QText() As String
        Get
            Return m_Text
        End Get
        Set(ByVal Value As String)
            m_Text = Value
        End Set
    End Property

    Public Property QNext() As Integer
        Get
            Return m_Next
        End Get
        Set(ByVal Value As Integer)
            m_Next = Value
        End Set
    End Property

    Public Property AValue() As String
        Get
            Return m_Value
        End Get
        Set(ByVal Value As String)
            m_Value = Value
        End Set
    End Property

    Public Property AHeight() As Integer
        Get
            Return m_AHeight
        End Get
        Set(ByVal Value As Integer)
            m_AHeight = Value
        End Set
    End Property

    ''' <summary>
    ''' Copies text, next number, value and height from the given answer. m_Sound is not copied, so
    ''' this instance keeps its own. The ByRef parameter is never reassigned, so the caller's
    ''' variable is left unchanged.
    ''' </summary>
    Public Sub SetEqualTo(ByRef answer As Answer)
        Me.m_Text = answer.QText
        Me.m_Next = answer.QNext
        Me.m_Value = answer.AValue
        Me.m_AHeight = answer.AHeight
    End Sub

End Class
