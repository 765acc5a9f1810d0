''' <summary>
''' Constant cookie names; m_SessionID's cookie is named CustomSessionID, not SessionID.
''' </summary>
Public Class CookieName
    Public Const m_UserName As String = "UserName"
    Public Const m_ZipCode As String = "ZipCode"
    Public Const m_VisitorID As String = "VisitorID"
    Public Const m_SessionID As String = "CustomSessionID"

End Class
