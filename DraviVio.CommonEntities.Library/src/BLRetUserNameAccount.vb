''' <summary>
''' Bundles an account number, a user name, a ZIP code and a secret question as four settable
''' strings exposed through IRetUNameAccount. None is validated or derived from another. Because the
''' ZIP code is a String rather than a number, it keeps whatever format it was given, including
''' leading zeros or a dash. The constructor at the end sets nothing, so every value is Nothing
''' until assigned.
''' </summary>
<Serializable()> _
Public Class BLRetUserNameAccount
    Implements IRetUNameAccount
    Private m_AccountNumber As String
    Private m_UserName As String
    Private m_ZipCode As String
    Private m_SecretQuestion As String
    Public Property AccountNumber() As String Implements IRetUNameAccount.AccountNumber
        Get
            Return m_AccountNumber
        End Get
        Set(ByVal value As String)
            m_AccountNumber = value
        End Set
    End Property

    Public Property UserName() As String Implements IRetUNameAccount.UserName
        Get
            Return m_UserName
        End Get
        Set(ByVal value As String)
            m_UserName = value
        End Set
    End Property

    Public Property ZipCode() As String Implements IRetUNameAccount.ZipCode
        Get
            Return m_ZipCode
        End Get
        Set(ByVal value As String)
            m_ZipCode = value
        End Set
    End Property

    Public Property SecretQuestion() As String Implements IRetUNameAccount.SecretQuestion
        Get
            Return m_SecretQuestion
        End Get
        Set(ByVal value As String)
            m_SecretQuestion = value
        End Set
    End Property

    Public Sub New()

    End Sub
End Class
