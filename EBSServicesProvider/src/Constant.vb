Imports DraviVio.CommonEntities.Library

''' <summary>
''' Constants used in CLUWebServiceProvider
''' </summary>
Public Class Constant
#Region "Config File Constants"
    ''' <summary>
    '''  Constant  used for the provider's data.
    ''' </summary>
    Public Const CONFIG_PROVIDERDATA As String = "providerData"

    ''' <summary>
    '''  Constant key for config to check if service need authentication.
    ''' </summary>
    Public Const CONFIG_AUTHENTICATIONREQUIRED As String = "authenticationRequired"

    ''' <summary>
    '''  Constant key for service credential of User
    ''' </summary>
    Public Const CONFIG_USER As String = "user"

    ''' <summary>
    '''  Constant key for service credential password
    ''' </summary>
    Public Const CONFIG_PASSWORD As String = "password"

    ''' <summary>
    '''  Constant key for  Basic Auth
    ''' </summary>
    Public Const CONFIG_BASIC As String = "Basic"
#End Region

#Region "Web Service Constants"
    ''' <summary>
    ''' CLU Web Service
    ''' </summary>
    Public Const CONFIG_CLUWEBSERVICE As String = "CLUWEBSERVICE"

    ''' <summary>
    ''' Serviceability Web Service
    ''' </summary>
    Public Const CONFIG_SERVICEABILITYWEBSERVICE As String = "SERVICEABILITYWEBSERVICE"

    ''' <summary>
    ''' Customer Order Criteria Web Service
    ''' </summary>
    Public Const CONFIG_CUSTOMERORDERCRITERIAWEBSERVICE As String = "CUSTOMERORDERCRITERIAWEBSERVICE"

    ''' <summary>
    ''' CSG Payment  Web Service
    ''' </summary>
    Public Const CONFIG_CSGPAYMENTWEBSERVICE As String = "CSGPAYMENTWEBSERVICE"

    ''' <summary>
    ''' CSG Account Web Service
    ''' </summary>
    Public Const CONFIG_CSGACCOUNTWEBSERVICE As String = "CSGACCOUNTWEBSERVICE"

    ''' <summary>
    ''' ICOMS Account Web Service
    ''' </summary>
    Public Const CONFIG_ICOMSACCOUNTWEBSERVICE As String = "ICOMSACCOUNTWEBSERVICE"

    ''' <summary>
    ''' Telephony Web Service
    ''' </summary>
    Public Const CONFIG_TELEPHONYWEBSERVICE As String = "TELEPHONYWEBSERVICE"

    ''' <summary>
    ''' CSG Order Web Service
    ''' </summary>
    Public Const CONFIG_CSGORDERWEBSERVICE As String = "CSGORDERWEBSERVICE"

    ''' <summary>
    ''' ICOMS Order Web Service
    ''' </summary>
    Public Const CONFIG_ICOMSORDERWEBSERVICE As String = "ICOMSORDERWEBSERVICE"
#End Region

#Region "Exception Constant"
    ''' <summary>
    '''  Exception when configuration is incorrect
    ''' </summary>
    Public Const EXCEPTION_CONFIGURATION As String = "Incorrect coniguration of CLUProvider"

    ''' <summary>
    '''  Exception when input is invalid
    ''' </summary>
    Public Const EXCEPTION_INVALID_INPUT As String = "Invalid Input"

    ''' <summary>
    ''' Exception when no data returned by the web service
    ''' </summary>
    Public Const EXCEPTION_NODATA_RETURNED As String = "Web service did not return any data"

#End Region

#Region "KEY_Constants"
    ''' <summary>
    ''' key  of  provider for CLU Web Service  authentication from Config file
    ''' </summary>
    Public Const EBSSERVICESPROVIDER_CLUWEBSERVICE_AUTHENTICATIONREQUIRED As String = "EBSSERVICESPROVIDER_CLUWEBSERVICE.AUTHENTICATIONREQUIRED"

    ''' <summary>
    ''' key  of  provider for CLU Web Service  password
    ''' </summary>
    Public Const EBSSERVICESPROVIDER_CLUWEBSERVICE_PASSWORD As String = "EBSSERVICESPROVIDER_CLUWEBSERVICE.PASSWORD"

    ''' <summary>
    ''' key  of  provider for CLU Web Service  url
    ''' </summary>
    Public Const EBSSERVICESPROVIDER_CLUWEBSERVICE_URL As String = "EBSSERVICESPROVIDER_CLUWEBSERVICE.URL"

    ''' <summary>
    ''' key  of  provider for CLU Web Service  User from Config file
    ''' </summary>
    Public Const EBSSERVICESPROVIDER_CLUWEBSERVICE_USER As String = "EBSSERVICESPROVIDER_CLUWEBSERVICE.USER"

    ''' <summary>
    ''' key  of  provider for CSG Account Web Service   authentication from Config file
    ''' </summary>
    Public Const EBSSERVICESPROVIDER_CSGACCOUNTWEBSERVICE_AUTHENTICATIONREQUIRED As String = "EBSSERVICESPROVIDER_CSGACCOUNTWEBSERVICE.AUTHENTICATIONREQUIRED"

    ''' <summary>
    ''' key  of  provider for CSG Account Web Service  password
    ''' </summary>
    Public Const EBSSERVICESPROVIDER_CSGACCOUNTWEBSERVICE_PASSWORD As String = "EBSSERVICESPROVIDER_CSGACCOUNTWEBSERVICE.PASSWORD"

    ''' <summary>
    ''' key  of  provider for CSG Account Web Service  url
    ''' </summary>
    Public Const EBSSERVICESPROVIDER_CSGACCOUNTWEBSERVICE_URL As String = "EBSSERVICESPROVIDER_CSGACCOUNTWEBSERVICE.URL"

    ''' <summary>
    ''' key  of  provider for CSG Account Web Service  User from Config file
    ''' </summary>
    Public Const EBSSERVICESPROVIDER_CSGACCOUNTWEBSERVICE_USER As String = "EBSSERVICESPROVIDER_CSGACCOUNTWEBSERVICE.USER"

    ''' <summary>
    ''' key  of  provider for CSG Order Web Service   authentication from Config file
    ''' </summary>
    Public Const EBSSERVICESPROVIDER_CSGORDERWEBSERVICE_AUTHENTICATIONREQUIRED As String = "EBSSERVICESPROVIDER_CSGORDERWEBSERVICE.AUTHENTICATIONREQUIRED"

    ''' <summary>
    ''' key  of  provider for CSG Order Web Service  password
    ''' </summary>
    Public Const EBSSERVICESPROVIDER_CSGORDERWEBSERVICE_PASSWORD As String = "EBSSERVICESPROVIDER_CSGORDERWEBSERVICE.PASSWORD"

    ''' <summary>
    ''' key  of  provider for CSG Order Web Service  url
    ''' </summary>
    Public Const EBSSERVICESPROVIDER_CSGORDERWEBSERVICE_URL As String = "EBSSERVICESPROVIDER_CSGORDERWEBSERVICE.URL"

    ''' <summary>
    ''' key  of  provider for CSG Order Web Service  User from Config file
    ''' </summary>
    Public Const EBSSERVICESPROVIDER_CSGORDERWEBSERVICE_USER As String = "EBSSERVICESPROVIDER_CSGORDERWEBSERVICE_USER"

    ''' <summary>
    ''' key  of  provider for CSG Payment Web Service   authentication from Config file
    ''' </summary>
    Public Const EBSSERVICESPROVIDER_CSGPAYMENTWEBSERVICE_AUTHENTICATIONREQUIRED As String = "EBSSERVICESPROVIDER_CSGPAYMENTWEBSERVICE.AUTHENTICATIONREQUIRED"

    ''' <summary>
    ''' key  of  provider for CSG Payment Web Service  password
    ''' </summary>
    Public Const EBSSERVICESPROVIDER_CSGPAYMENTWEBSERVICE_PASSWORD As String = "EBSSERVICESPROVIDER_CSGPAYMENTWEBSERVICE.PASSWORD"

    ''' <summary>
    ''' key  of  provider for CSG Payment Web Service  url
    ''' </summary>
    Public Const EBSSERVICESPROVIDER_CSGPAYMENTWEBSERVICE_URL As String = "EBSSERVICESPROVIDER_CSGPAYMENTWEBSERVICE.URL"

    ''' <summary>
    ''' key  of  provider for CSG Payment Web Service  User from Config file
    ''' </summary>
    Public Const EBSSERVICESPROVIDER_CSGPAYMENTWEBSERVICE_USER As String = "EBSSERVICESPROVIDER_CSGPAYMENTWEBSERVICE_USER"

    ''' <summary>
    ''' key  of  provider for Customer Order Criteria Web Service   authentication from Config file
    ''' </summary>
    Public Const EBSSERVICESPROVIDER_CUSTOMERORDERCRITERIAWEBSERVICE_AUTHENTICATIONREQUIRED As String = "EBSSERVICESPROVIDER_CUSTOMERORDERCRITERIAWEBSERVICE.AUTHENTICATIONREQUIRED"

    ''' <summary>
    ''' key  of  provider for Customer Order Criteria Web Service  password
    ''' </summary>
    Public Const EBSSERVICESPROVIDER_CUSTOMERORDERCRITERIAWEBSERVICE_PASSWORD As String = "EBSSERVICESPROVIDER_CUSTOMERORDERCRITERIAWEBSERVICE.PASSWORD"

    ''' <summary>
    ''' key  of  provider for Customer Order Criteria Web Service  url
    ''' </summary>
    Public Const EBSSERVICESPROVIDER_CUSTOMERORDERCRITERIAWEBSERVICE_URL As String = "EBSSERVICESPROVIDER_CUSTOMERORDERCRITERIAWEBSERVICE.URL"

    ''' <summary>
    ''' key  of  provider for Customer Order Criteria Web Service  User from Config file
    ''' </summary>
    Public Const EBSSERVICESPROVIDER_CUSTOMERORDERCRITERIAWEBSERVICE_USER As String = "EBSSERVICESPROVIDER_CUSTOMERORDERCRITERIAWEBSERVICE.USER"

    ''' <summary>
    ''' key  of  provider for ICOMS Account Web Service   authentication from Config file
    ''' </summary>
    Public Const EBSSERVICESPROVIDER_ICOMSACCOUNTWEBSERVICE_AUTHENTICATIONREQUIRED As String = "EBSSERVICESPROVIDER_ICOMSACCOUNTWEBSERVICE.AUTHENTICATIONREQUIRED"

    ''' <summary>
    ''' key  of  provider for ICOMS Account Web Service  password
    ''' </summary>
    Public Const EBSSERVICESPROVIDER_ICOMSACCOUNTWEBSERVICE_PASSWORD As String = "EBSSERVICESPROVIDER_ICOMSACCOUNTWEBSERVICE.PASSWORD"

    ''' <summary>
    ''' key  of  provider for ICOMS Account Web Service  url
    ''' </summary>
    Public Const EBSSERVICESPROVIDER_ICOMSACCOUNTWEBSERVICE_URL As String = "EBSSERVICESPROVIDER_ICOMSACCOUNTWEBSERVICE.URL"

    ''' <summary>
    ''' key  of  provider for ICOMS Account Web Service  User from Config file
    ''' </summary>
    Public Const EBSSERVICESPROVIDER_ICOMSACCOUNTWEBSERVICE_USER As String = "EBSSERVICESPROVIDER_ICOMSACCOUNTWEBSERVICE.USER"

    ''' <summary>
    ''' key  of  provider for ICOMS Order Web Service   authentication from Config file
    ''' </summary>
    Public Const EBSSERVICESPROVIDER_ICOMSORDERWEBSERVICE_AUTHENTICATIONREQUIRED As String = "EBSSERVICESPROVIDER_ICOMSORDERWEBSERVICE.AUTHENTICATIONREQUIRED"

    ''' <summary>
    ''' key  of  provider for ICOMS Order Web Service  password
    ''' </summary>
    Public Const EBSSERVICESPROVIDER_ICOMSORDERWEBSERVICE_PASSWORD As String = "EBSSERVICESPROVIDER_ICOMSORDERWEBSERVICE.PASSWORD"

    ''' <summary>
    ''' key  of  provider for ICOMS Order Web Service  url
    ''' </summary>
    Public Const EBSSERVICESPROVIDER_ICOMSORDERWEBSERVICE_URL As String = "EBSSERVICESPROVIDER_ICOMSORDERWEBSERVICE.URL"

    ''' <summary>
    ''' key  of  provider for ICOMS Order Web Service  User from Config file
    ''' </summary>
    Public Const EBSSERVICESPROVIDER_ICOMSORDERWEBSERVICE_USER As String = "EBSSERVICESPROVIDER_ICOMSORDERWEBSERVICE.USER"

    ''' <summary>
    ''' key  of  provider for Serviceability Web Service   authentication from Config file
    ''' </summary>
    Public Const EBSSERVICESPROVIDER_SERVICEABILITYWEBSERVICE_AUTHENTICATIONREQUIRED As String = "EBSSERVICESPROVIDER_SERVICEABILITYWEBSERVICE.AUTHENTICATIONREQUIRED"

    ''' <summary>
    ''' key  of  provider for Serviceability Web Service  password
    ''' </summary>
    Public Const EBSSERVICESPROVIDER_SERVICEABILITYWEBSERVICE_PASSWORD As String = "EBSSERVICESPROVIDER_SERVICEABILITYWEBSERVICE.PASSWORD"

    ''' <summary>
    ''' key  of  provider for Serviceability Web Service  url
    ''' </summary>
    Public Const EBSSERVICESPROVIDER_SERVICEABILITYWEBSERVICE_URL As String = "EBSSERVICESPROVIDER_SERVICEABILITYWEBSERVICE.URL"

    ''' <summary>
    ''' key  of  provider for Serviceability Web Service  User from Config file
    ''' </summary>
    Public Const EBSSERVICESPROVIDER_SERVICEABILITYWEBSERVICE_USER As String = "EBSSERVICESPROVIDER_SERVICEABILITYWEBSERVICE.USER"

    ''' <summary>
    ''' key  of  provider for Location Web Service   authentication from Config file
    ''' </summary>
    Public Const EBSSERVICESPROVIDER_LOCATIONWEBSERVICE_AUTHENTICATIONREQUIRED As String = "EBSSERVICESPROVIDER_LOCATIONWEBSERVICE.AUTHENTICATIONREQUIRED"

    ''' <summary>
    ''' key  of  provider for Location Web Service  password
    ''' </summary>
    Public Const EBSSERVICESPROVIDER_LOCATIONWEBSERVICE_PASSWORD As String = "EBSSERVICESPROVIDER_LOCATIONWEBSERVICE.PASSWORD"

    ''' <summary>
    ''' key  of  provider for Location Web Service  url
    ''' </summary>
    Public Const EBSSERVICESPROVIDER_LOCATIONWEBSERVICE_URL As String = "EBSSERVICESPROVIDER_LOCATIONWEBSERVICE.URL"

    ''' <summary>
    ''' key  of  provider for Location Web Service  User from Config file
    ''' </summary>
    Public Const EBSSERVICESPROVIDER_LOCATIONWEBSERVICE_USER As String = "EBSSERVICESPROVIDER_LOCATIONWEBSERVICE.USER"

    ''' <summary>
    ''' key  of  provider for Telephony Web Service   authentication from Config file
    ''' </summary>
    Public Const EBSSERVICESPROVIDER_TELEPHONYWEBSERVICE_AUTHENTICATIONREQUIRED As String = "EBSSERVICESPROVIDER_TELEPHONYWEBSERVICE.AUTHENTICATIONREQUIRED"

    ''' <summary>
    ''' key  of  provider for Telephony Web Service  password
    ''' </summary>
    Public Const EBSSERVICESPROVIDER_TELEPHONYWEBSERVICE_PASSWORD As String = "EBSSERVICESPROVIDER_TELEPHONYWEBSERVICE.PASSWORD"

    ''' <summary>
    ''' key  of  provider for Telephony Web Service  url
    ''' </summary>
    Public Const EBSSERVICESPROVIDER_TELEPHONYWEBSERVICE_URL As String = "EBSSERVICESPROVIDER_TELEPHONYWEBSERVICE.URL"

    ''' <summary>
    ''' key  of  provider for Telephony Web Service  User from Config file
    ''' </summary>
    Public Const EBSSERVICESPROVIDER_TELEPHONYWEBSERVICE_USER As String = "EBSSERVICESPROVIDER_TELEPHONYWEBSERVICE.USER"

    ''' <summary>
    ''' key  of  provider for ELoa Web Service   authentication from Config file
    ''' </summary>
    Public Const EBSSERVICESPROVIDER_ELOAWEBSERVICE_AUTHENTICATIONREQUIRED As String = "EBSSERVICESPROVIDER_ELOAWEBSERVICE.AUTHENTICATIONREQUIRED"

    ''' <summary>
    ''' key  of  provider for ELoa Web Service  password
    ''' </summary>
    Public Const EBSSERVICESPROVIDER_ELOAWEBSERVICE_PASSWORD As String = "EBSSERVICESPROVIDER_ELOAWEBSERVICE.PASSWORD"

    ''' <summary>
    ''' key  of  provider for ELoa Web Service  url
    ''' </summary>
    Public Const EBSSERVICESPROVIDER_ELOAWEBSERVICE_URL As String = "EBSSERVICESPROVIDER_ELOAWEBSERVICE.URL"

    ''' <summary>
    ''' key  of  provider for ELoa Web Service  User from Config file
    ''' </summary>
    Public Const EBSSERVICESPROVIDER_ELOAWEBSERVICE_USER As String = "EBSSERVICESPROVIDER_ELOAWEBSERVICE.USER"

    ''' <summary>
    ''' key  of  provider for DataService Web Service url   Config file
    ''' </summary>
    Public Const EBSSERVICESPROVIDER_DATASERVICEWEBSERVICE_URL As String = "EBSSERVICESPROVIDER_DATASERVICEWEBSERVICE.URL"

    ''' <summary>
    ''' key  of  provider for DataService Web Service AUTHENTICATIONREQUIRED   Config file
    ''' </summary>
    Public Const EBSSERVICESPROVIDER_DATASERVICEWEBSERVICE_AUTHENTICATIONREQUIRED As String = "EBSSERVICESPROVIDER_DATASERVICEWEBSERVICE.AUTHENTICATIONREQUIRED"

    ''' <summary>
    ''' key  of  provider for DataService Web Service user   Config file
    ''' </summary>
    Public Const EBSSERVICESPROVIDER_DATASERVICEWEBSERVICE_USER As String = "EBSSERVICESPROVIDER_DATASERVICEWEBSERVICE.USER"

    ''' <summary>
    ''' key  of  provider for DataService Web Service password   Config file
    ''' </summary>
    Public Const EBSSERVICESPROVIDER_DATASERVICEWEBSERVICE_PASSWORD As String = "EBSSERVICESPROVIDER_DATASERVICEWEBSERVICE.PASSWORD"

    ''' <summary>
    ''' key  of  provider for Customer Web Service AUTHENTICATIONREQUIRED   Config file
    ''' </summary>
    Public Const EBSSERVICESPROVIDER_CUSTOMERWEBSERVICE_AUTHENTICATIONREQUIRED As String = "EBSSERVICESPROVIDER_CUSTOMERWEBSERVICE.AUTHENTICATIONREQUIRED"

    ''' <summary>
    ''' key  of  provider for Customer Web Service password   Config file
    ''' </summary>
    Public Const EBSSERVICESPROVIDER_CUSTOMERWEBSERVICE_PASSWORD As String = "EBSSERVICESPROVIDER_CUSTOMERWEBSERVICE.PASSWORD"

    ''' <summary>
    ''' key  of  provider for Customer Web Service url   Config file
    ''' </summary>
    Public Const EBSSERVICESPROVIDER_CUSTOMERWEBSERVICE_URL As String = "EBSSERVICESPROVIDER_CUSTOMERWEBSERVICE.URL"

    ''' <summary>
    ''' key  of  provider for CustomerWeb Service user   Config file
    ''' </summary>
    Public Const EBSSERVICESPROVIDER_CUSTOMERWEBSERVICE_USER As String = "EBSSERVICESPROVIDER_CUSTOMERWEBSERVICE.USER"

#End Region

End Class
