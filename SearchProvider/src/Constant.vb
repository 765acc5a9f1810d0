''' <summary>
''' Holds shared string constants for the search provider: configuration key names for provider
''' data, credentials and the connection string, and the text of a configuration error message.
''' </summary>
Public Class Constant
    Public Const CONFIG_PROVIDERDATA As String = "providerData"
    Public Const CONFIG_AUTHENTICATIONREQUIRED As String = "authenticationRequired"
    Public Const CONFIG_USER As String = "user"
    Public Const CONFIG_PASSWORD As String = "password"
    Public Const CONFIG_BASIC As String = "Basic"
    Public Const CONFIG_CONNECTIONSTRING As String = "CONNECTIONSTRING"

    Public Const EXCEPTION_CONFIGURATION As String = "Incorrect coniguration of Search Provider"

End Class
