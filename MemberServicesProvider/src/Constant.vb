''' <summary>
''' Groups public string constants in three regions: short configuration values such as
''' providerData, user, password, Basic and WEBSERVICE; fixed exception message texts; and dotted
''' setting keys, four each for the MEMBERSERVICESPROVIDER_WEBSERVICE and
''' MEMBERSERVICESPROVIDER_OSSWEBSERVICE prefixes, covering AUTHENTICATIONREQUIRED, PASSWORD, URL
''' and USER. The class holds no state and has no behaviour. Because these are Const, each value is
''' copied into the calling code when that code is compiled, so a changed value reaches other
''' assemblies only after they are rebuilt.
''' </summary>
Public Class Constant

#Region " Constants "


    Public Const CONFIG_PROVIDERDATA As String = "providerData"
    Public Const CONFIG_AUTHENTICATIONREQUIRED As String = "authenticationRequired"
    Public Const CONFIG_USER As String = "user"
    Public Const CONFIG_PASSWORD As String = "password"
    Public Const CONFIG_BASIC As String = "Basic"
    Public Const CONFIG_WEBSERVICE As String = "WEBSERVICE"

#End Region

#Region " Exceptions "

    Public Const EXCEPTION_CONFIGURATION As String = "Incorrect coniguration of Serviceability Provider"
    Public Const EXCEPTION_INVALID_INPUT As String = "Invalid Input"
    Public Const EXCEPTION_NODATA_RETURNED As String = "Web service did not return any data"

#End Region

#Region "CONFIG VARIABLES"

    Public Const MEMBERSERVICESPROVIDER_WEBSERVICE_AUTHENTICATIONREQUIRED As String = "MEMBERSERVICESPROVIDER_WEBSERVICE.AUTHENTICATIONREQUIRED"
    Public Const MEMBERSERVICESPROVIDER_WEBSERVICE_PASSWORD As String = "MEMBERSERVICESPROVIDER_WEBSERVICE.PASSWORD"
    Public Const MEMBERSERVICESPROVIDER_WEBSERVICE_URL As String = "MEMBERSERVICESPROVIDER_WEBSERVICE.URL"
    Public Const MEMBERSERVICESPROVIDER_WEBSERVICE_USER As String = "MEMBERSERVICESPROVIDER_WEBSERVICE.USER"
    Public Const MEMBERSERVICESPROVIDER_OSSWEBSERVICE_AUTHENTICATIONREQUIRED As String = "MEMBERSERVICESPROVIDER_OSSWEBSERVICE.AUTHENTICATIONREQUIRED"
    Public Const MEMBERSERVICESPROVIDER_OSSWEBSERVICE_PASSWORD As String = "MEMBERSERVICESPROVIDER_OSSWEBSERVICE.PASSWORD"
    Public Const MEMBERSERVICESPROVIDER_OSSWEBSERVICE_URL As String = "MEMBERSERVICESPROVIDER_OSSWEBSERVICE.URL"
    Public Const MEMBERSERVICESPROVIDER_OSSWEBSERVICE_USER As String = "MEMBERSERVICESPROVIDER_OSSWEBSERVICE.USER"

#End Region

End Class
