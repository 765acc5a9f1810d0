''' <summary>
''' Holds shared string constants: configuration key names read by the support provider and the
''' message text used when its configuration is invalid.
''' </summary>
Public Class Constant

    Public Const CONFIG_PROVIDERDATA As String = "providerData"
    Public Const CONFIG_AUTHENTICATIONREQUIRED As String = "authenticationRequired"
    Public Const CONFIG_USER As String = "user"
    Public Const CONFIG_PASSWORD As String = "password"
    Public Const CONFIG_BASIC As String = "Basic"
    Public Const CONFIG_CONNECTIONSTRING As String = "CONNECTIONSTRING"

#Region "ExceptionMessage"

    Public Const EXCEPTION_CONFIGURATION As String = "Incorrect coniguration of Support Provider"

#End Region

End Class
