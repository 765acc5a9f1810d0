' Describes one authentication question and the user's answer to it. The full constructor fills in
' the question's identity, display name, masking and boolean flags, maximum length, description,
' question type and customer type; the parameterless constructor leaves every field at its
' default, to be filled through the properties. UserResponded and AnswerFromUser are separate
' values, so setting an answer does not set the responded flag, or the reverse, and callers must
' keep them in step. No property checks its input: MaxLen is not applied to AnswerFromUser, and
' IsBoolean does not restrict the answer's text.
Imports DraviVio.CommonEntities.Library.Enumerations


<Serializable()> _
Public Class BLG2BAuthQuestion
    Implements IAccount.IAuthQuestion

    Private m_questionID As String
    Private m_questionName As String
    Private m_isMasked As Boolean
    Private m_isBoolean As Boolean
    Private m_maxLen As Integer
    Private m_questionDescription As String
    ''' <summary>
    ''' Starts False under either constructor; only its setter changes it.
    ''' </summary>
    Private m_userResponded As Boolean
    ''' <summary>
    ''' Stays Nothing until assigned, since neither constructor takes an answer.
    ''' </summary>
    Private m_answerFromUser As String
    Private m_eAuthQuestionType As eAuthQuestionType
    Private m_customerType As CustomerType

    ''' <summary>
    ''' Leaves strings as Nothing, flags False, MaxLen zero and both enumerations at their zero
    ''' value.
    ''' </summary>
    Public Sub New()

    End Sub


    ''' <summary>
    ''' Covers every question field but neither answer field, which keep their defaults.
    ''' </summary>
    Public Sub New(ByVal questionID As String, ByVal questionName As String, ByVal isMasked As Boolean, _
            ByVal isBoolean As Boolean, ByVal maxLen As Integer, ByVal questionDescription As String, _
            ByVal eAuthQuestionType As eAuthQuestionType, ByVal customerType As CustomerType)
        m_questionID = questionID
        m_questionName = questionName
        m_isMasked = isMasked
        m_isBoolean = isBoolean
        m_maxLen = maxLen
        m_questionDescription = questionDescription
        m_eAuthQuestionType = eAuthQuestionType
        m_customerType = customerType
    End Sub

    Public Property IsBoolean() As Boolean Implements IAccount.IAuthQuestion.IsBoolean
        Get
            Return m_isBoolean
        End Get
        Set(ByVal value As Boolean)
            m_isBoolean = value
        End Set
    End Property

    Public Property IsMasked() As Boolean Implements IAccount.IAuthQuestion.IsMasked
        Get
            Return m_isMasked
        End Get
        Set(ByVal value As Boolean)
            m_isMasked = value
        End Set
    End Property

    ''' <summary>
    ''' A plain Integer: zero or negative values are stored as given, and nothing here enforces it.
    ''' </summary>
    Public Property MaxLen() As Integer Implements IAccount.IAuthQuestion.MaxLen
        Get
            Return m_maxLen
        End Get
        Set(ByVal value As Integer)
            m_maxLen = value
        End Set
    End Property

    Public Property QuestionDescription() As String Implements IAccount.IAuthQuestion.QuestionDescription
        Get
            Return m_questionDescription
        End Get
        Set(ByVal value As String)
            m_questionDescription = value
        End Set
    End Property

    Public Property QuestionID() As String Implements IAccount.IAuthQuestion.QuestionID
        Get
            Return m_questionID
        End Get
        Set(ByVal value As String)
            m_questionID = value
        End Set
    End Property

    Public Property QuestionName() As String Implements IAccount.IAuthQuestion.QuestionName
        Get
            Return m_questionName
        End Get
        Set(ByVal value As String)
            m_questionName = value
        End Set
    End Property

    Public Property UserResponded() As Boolean Implements IAccount.IAuthQuestion.UserResponded
        Get
            Return m_userResponded
        End Get
        Set(ByVal value As Boolean)
            m_userResponded = value
        End Set
    End Property

    Public Property AnswerFromUser() As String Implements IAccount.IAuthQuestion.AnswerFromUser
        Get
            Return m_answerFromUser
        End Get
        Set(ByVal value As String)
            m_answerFromUser = value
        End Set
    End Property

    Public Property AuthQuestionType() As eAuthQuestionType Implements IAccount.IAuthQuestion.AuthQuestionType
        Get
            Return m_eAuthQuestionType
        End Get
        Set(ByVal value As eAuthQuestionType)
            m_eAuthQuestionType = value
        End Set
    End Property

    Public Property CustomerType() As CustomerType Implements IAccount.IAuthQuestion.CustomerType
        Get
            Return m_customerType
        End Get
        Set(ByVal value As CustomerType)
            m_customerType = value
        End Set
    End Property

End Class
