' Holds the fixed values the order provider shares: a connection string name, schema-qualified
' stored procedure names, configuration keys, affiliate constants, and pairs of error text and
' error code. Every member is a Const, so the compiler copies each value into every place that
' uses it, and changing one requires rebuilding those callers. Each exception message has a twin
' whose name adds the suffix _CODE, and only the naming links the two, so a new message needs its
' own code added by hand. The configuration keys follow one pattern, service name, then a dot,
' then the setting.
Option Strict On
Option Explicit On

''' <summary>
''' Friend keeps these values inside this assembly, and because every member is Const they are read
''' through the class name without creating an instance.
''' </summary>
Friend Class Constant

    '***********************
    '* CONNECTION STRING **
    '***********************
    Public Const COMMERCEENGINE_CONNECTIONSTRING As String = "Rennotor.Website.WS.CommerceEngineConnectionString"

    '*************************
    '* STORED PROCEDURE NAME *
    '*************************
    Public Const STOREDPROC_CREATE_ADDRESS As String = "ORDER.CREATE_ADDRESS"
    ''' <summary>
    ''' Each value is the schema and procedure name joined by a dot and must match the database
    ''' object's name exactly, since nothing here checks it.
    ''' </summary>
    Public Const STOREDPROC_CREATE_CREDITCARD As String = "ORDER.CREATE_CREDITCARD"
    Public Const STOREDPROC_CREATE_CUSTOMIZATION As String = "ORDER.CREATE_CUSTOMIZATION"
    Public Const STOREDPROC_CREATE_DISCOUNT As String = "ORDER.CREATE_DISCOUNT"
    Public Const STOREDPROC_CREATE_ITEM As String = "ORDER.CREATE_ITEM"
    Public Const STOREDPROC_CREATE_OFFERORDER As String = "ORDER.CREATE_OFFERORDER"
    Public Const STOREDPROC_CREATE_ORDER As String = "ORDER.CREATE_ORDER"
    ''' <summary>
    ''' Unlike the procedures above it, which sit in the ORDER schema, this one is in the CONTENT
    ''' schema.
    ''' </summary>
    Public Const STOREDPROC_GETMULTIPLE_CONTENT As String = "CONTENT.GetMultipleContent"

    '*************************************
    '* CONFIGURATION VARIABLES FROM WS **
    '*************************************
    ' ProviderData
    Public Const CONFIG_PROVIDERDATA As String = "providerData"
    ' AuthenticationRequired
    Public Const CONFIG_AUTHENTICATIONREQUIRED As String = "authenticationRequired"
    ' User
    Public Const CONFIG_USER As String = "user"
    ' Password
    Public Const CONFIG_PASSWORD As String = "password"
    ' authenticationMethod
    Public Const CONFIG_BASIC As String = "Basic"
    ' cancelOrder WS
    Public Const CONFIG_CANCELORDERWEBSERVICE As String = "CANCELORDERWEBSERVICE"
    ' SubmitOrder WS
    Public Const CONFIG_SUBMITORDERWEBSERVICE As String = "SUBMITORDERWEBSERVICE"
    ' scheduleInstall WS
    Public Const CONFIG_SCHEDULEINSTALLWEBSERVICE As String = "SCHEDULEINSTALLWEBSERVICE"
    ' queryOffers WS
    Public Const CONFIG_QUERYOFFERSWEBSERVICE As String = "QUERYOFFERSWEBSERVICE"

    '******************************************
    '* VARIABLES NOT AVAILABLE FROM WS CALL  **
    '******************************************
    Public Const AFFLIATE_ID As Integer = 118700
    '' WELRAVIOVersion
    Public Const AFFLIATE_G2BVERSION As Decimal = 4.1D
    ' Afflliate Name
    Public Const AFFILIATE_NAME As String = "NORTHWIND"
    '' Language
    Public Const LANGUAGE As String = "en-us"
    '' Phone
    Public Const PHONE As String = ""

    '*****************************
    '* EXCEPTION ERROR MESSAGES **
    '*****************************
    Public Const EXCEPTION_CONFIGURATION As String = "Incorrect coniguration of WELRAVIOOrder Provider"
    ''' <summary>
    ''' Each failure kind has a general message followed by one message per web operation, so a
    ''' caller can report either the kind alone or the kind together with the operation.
    ''' </summary>
    Public Const EXCEPTION_NO_RESULT As String = "Web service did not return any result"
    Public Const EXCEPTION_NO_RESULT_SUBMITORDER As String = "SubmitOrder Web service did not return any result"
    Public Const EXCEPTION_NO_RESULT_QUERYOFFERS As String = "QueryOffers Web service did not return any result"
    Public Const EXCEPTION_NO_RESULT_QUERYOFFERSRESUBMIT As String = "QueryOffersResubmit Web service did not return any result"
    Public Const EXCEPTION_NO_RESULT_CANCELORDER As String = "CancelOrder Web service did not return any result"
    Public Const EXCEPTION_NO_RESULT_SCHEDULEINSTALL As String = "ScheduleInstall Web service did not return any result"
    Public Const EXCEPTION_NO_RESULT_AUTHENTICATE As String = "Authenticate Web service did not return any result"
    ''' <summary>
    ''' These seven messages for invalid input pair with codes 5006 through 5012, in the same order
    ''' as they are declared.
    ''' </summary>
    Public Const EXCEPTION_INVALID_INPUT As String = "Invalid Input"
    Public Const EXCEPTION_INVALID_INPUT_SUBMITORDER As String = "SubmitOrder message received Invalid Input"
    Public Const EXCEPTION_INVALID_INPUT_CANCELORDER As String = "CancelOrder message received Invalid Input"
    Public Const EXCEPTION_INVALID_INPUT_SCHEDULEINSTALL As String = "ScheduleInstall message received Invalid Input"
    Public Const EXCEPTION_INVALID_INPUT_QUERYOFFERS As String = "QueryOffers message received Invalid Input"
    Public Const EXCEPTION_INVALID_INPUT_QUERYOFFERSRESUBMIT As String = "QueryOffersResubmit message received Invalid Input"
    Public Const EXCEPTION_INVALID_INPUT_AUTHENTICATE As String = "Authenticate message received Invalid Input"
    ''' <summary>
    ''' VB identifiers ignore case, so code that writes EXCEPTION_INVALID_REQUEST still resolves to
    ''' this mixed-case name and the ones below it.
    ''' </summary>
    Public Const EXCEPTION_INVALID_Request As String = "Invalid Request"
    Public Const EXCEPTION_INVALID_Request_SUBMITORDER As String = "SubmitOrder message received Invalid or missing Request"
    Public Const EXCEPTION_INVALID_Request_CANCELORDER As String = "CancelOrder message received Invalid or missing Request"
    Public Const EXCEPTION_INVALID_Request_SCHEDULEINSTALL As String = "ScheduleInstall message received Invalid or missing Request"
    Public Const EXCEPTION_INVALID_Request_QUERYOFFERS As String = "QueryOffers message received Invalid or missing Request"
    Public Const EXCEPTION_INVALID_Request_QUERYOFFERSRESUBMIT As String = "QueryOffersResubmit message received Invalid or missing Request"
    Public Const EXCEPTION_INVALID_Request_AUTHENTICATE As String = "Authenticate message received Invalid or missing Request"
    ''' <summary>
    ''' The invalid-response messages follow the same operation order as the invalid-request group
    ''' above, and map to codes 5020 through 5026.
    ''' </summary>
    Public Const EXCEPTION_INVALID_RESPONSE As String = "Invalid Response"
    Public Const EXCEPTION_INVALID_RESPONSE_SUBMITORDER As String = "SubmitOrder message received Invalid or missing Response"
    Public Const EXCEPTION_INVALID_RESPONSE_CANCELORDER As String = "CancelOrder message received Invalid or missing Response"
    Public Const EXCEPTION_INVALID_RESPONSE_SCHEDULEINSTALL As String = "ScheduleInstall message received Invalid or missing Response"
    Public Const EXCEPTION_INVALID_RESPONSE_QUERYOFFERS As String = "QueryOffers message received Invalid or missing Response"
    Public Const EXCEPTION_INVALID_RESPONSE_QUERYOFFERSRESUBMIT As String = "QueryOffersResubmit message received Invalid or missing Response"
    Public Const EXCEPTION_INVALID_RESPONSE_AUTHENTICATE As String = "Authenticate message received Invalid or missing Response"
    ''' <summary>
    ''' These three short texts are not tied to any one web operation, and they take codes 5027,
    ''' 5028 and 5029.
    ''' </summary>
    Public Const EXCEPTION_CHOOSEOPTIONS As String = "Choose Options"
    Public Const EXCEPTION_BUILDYOUROWN As String = "Build Your Own"
    Public Const EXCEPTION_SHOWPRICE As String = "Show Price List"
    ''' <summary>
    ''' The text ends with "OfferID = " and a trailing space, so the caller appends the offer ID;
    ''' for ID 42 the result ends with "OfferID = 42".
    ''' </summary>
    Public Const EXCEPTION_SERVICEPLAN_NOTFOUND As String = "Service Plan in Bundle does not exist in the collection of Service Plans. OfferID = "
    ''' <summary>
    ''' The promotion message is the last one declared and pairs with code 5031, the highest code in
    ''' the class.
    ''' </summary>
    Public Const EXCEPTION_PROMOTION_NOTFOUND As String = "The promotion is not found"

    '************************************
    '* EXCEPTION MESSAGES ERROR CODES **
    '************************************
    Public Const EXCEPTION_NO_RESULT_SUBMITORDER_CODE As String = "5000"
    ''' <summary>
    ''' Codes rise by one per constant from 5000 to 5031 with no gaps and no repeats, and they are
    ''' stored as strings, so any comparison with them is a text comparison and not a numeric one.
    ''' </summary>
    Public Const EXCEPTION_NO_RESULT_QUERYOFFERS_CODE As String = "5001"
    Public Const EXCEPTION_NO_RESULT_QUERYOFFERSRESUBMIT_CODE As String = "5002"
    Public Const EXCEPTION_NO_RESULT_CANCELORDER_CODE As String = "5003"
    Public Const EXCEPTION_NO_RESULT_SCHEDULEINSTALL_CODE As String = "5004"
    Public Const EXCEPTION_NO_RESULT_AUTHENTICATE_CODE As String = "5005"
    ''' <summary>
    ''' The invalid-input codes start here at 5006, which belongs to the general message; the
    ''' per-operation codes 5007 to 5012 follow in the order SubmitOrder, CancelOrder,
    ''' ScheduleInstall, QueryOffers, QueryOffersResubmit, Authenticate.
    ''' </summary>
    Public Const EXCEPTION_INVALID_INPUT_CODE As String = "5006"
    Public Const EXCEPTION_INVALID_INPUT_SUBMITORDER_CODE As String = "5007"
    Public Const EXCEPTION_INVALID_INPUT_CANCELORDER_CODE As String = "5008"
    Public Const EXCEPTION_INVALID_INPUT_SCHEDULEINSTALL_CODE As String = "5009"
    Public Const EXCEPTION_INVALID_INPUT_QUERYOFFERS_CODE As String = "5010"
    Public Const EXCEPTION_INVALID_INPUT_QUERYOFFERSRESUBMIT_CODE As String = "5011"
    Public Const EXCEPTION_INVALID_INPUT_AUTHENTICATE_CODE As String = "5012"
    ''' <summary>
    ''' The invalid-request codes 5013 to 5019 repeat the order used for the invalid-input codes, so
    ''' an operation's code in this group is its invalid-input code plus 7.
    ''' </summary>
    Public Const EXCEPTION_INVALID_Request_CODE As String = "5013"
    Public Const EXCEPTION_INVALID_Request_SUBMITORDER_CODE As String = "5014"
    Public Const EXCEPTION_INVALID_Request_CANCELORDER_CODE As String = "5015"
    Public Const EXCEPTION_INVALID_Request_SCHEDULEINSTALL_CODE As String = "5016"
    Public Const EXCEPTION_INVALID_Request_QUERYOFFERS_CODE As String = "5017"
    Public Const EXCEPTION_INVALID_Request_QUERYOFFERSRESUBMIT_CODE As String = "5018"
    Public Const EXCEPTION_INVALID_Request_AUTHENTICATE_CODE As String = "5019"
    ''' <summary>
    ''' Adding 7 to an invalid-request code gives the matching invalid-response code; SubmitOrder,
    ''' for example, moves from 5014 to 5021.
    ''' </summary>
    Public Const EXCEPTION_INVALID_RESPONSE_CODE As String = "5020"
    Public Const EXCEPTION_INVALID_RESPONSE_SUBMITORDER_CODE As String = "5021"
    Public Const EXCEPTION_INVALID_RESPONSE_CANCELORDER_CODE As String = "5022"
    Public Const EXCEPTION_INVALID_RESPONSE_SCHEDULEINSTALL_CODE As String = "5023"
    Public Const EXCEPTION_INVALID_RESPONSE_QUERYOFFERS_CODE As String = "5024"
    Public Const EXCEPTION_INVALID_RESPONSE_QUERYOFFERSRESUBMIT_CODE As String = "5025"
    Public Const EXCEPTION_INVALID_RESPONSE_AUTHENTICATE_CODE As String = "5026"
    ''' <summary>
    ''' Each of these three codes has the same name as its message plus _CODE, so
    ''' EXCEPTION_SHOWPRICE pairs with 5029.
    ''' </summary>
    Public Const EXCEPTION_CHOOSEOPTIONS_CODE As String = "5027"
    Public Const EXCEPTION_BUILDYOUROWN_CODE As String = "5028"
    Public Const EXCEPTION_SHOWPRICE_CODE As String = "5029"
    ''' <summary>
    ''' Its message is the one that expects an offer ID appended, but the code stays fixed at 5030
    ''' whatever ID the text carries.
    ''' </summary>
    Public Const EXCEPTION_SERVICEPLAN_NOTFOUND_CODE As String = "5030"
    Public Const EXCEPTION_PROMOTION_NOTFOUND_CODE As String = "5031"

    '**************************
    '* WELRAVIO RESPONSE MESSAGES **
    '**************************
    Public Const RESPONSE_SUCCESS As String = "SUCCESS"

    '************************************************
    '* Web service keys from Config file  **
    '************************************************
    Public Const RALMETEC_CANCELORDERWEBSERVICE_AUTHENTICATIONREQUIRED As String = "RALMETEC_CANCELORDERWEBSERVICE.AUTHENTICATIONREQUIRED"
    ''' <summary>
    ''' Each key's text is its constant name with the last underscore turned into a dot;
    ''' RALMETEC_CANCELORDERWEBSERVICE_URL, for example, becomes
    ''' "RALMETEC_CANCELORDERWEBSERVICE.URL".
    ''' </summary>
    Public Const RALMETEC_CANCELORDERWEBSERVICE_PASSWORD As String = "RALMETEC_CANCELORDERWEBSERVICE.PASSWORD"
    Public Const RALMETEC_CANCELORDERWEBSERVICE_URL As String = "RALMETEC_CANCELORDERWEBSERVICE.URL"
    Public Const RALMETEC_CANCELORDERWEBSERVICE_USER As String = "RALMETEC_CANCELORDERWEBSERVICE.USER"
    ''' <summary>
    ''' Each of the four services listed first has four settings, AUTHENTICATIONREQUIRED, PASSWORD,
    ''' URL and USER, and the part between the prefix and the dot matches the shorter CONFIG_
    ''' service names declared above.
    ''' </summary>
    Public Const RALMETEC_QUERYOFFERSWEBSERVICE_AUTHENTICATIONREQUIRED As String = "RALMETEC_QUERYOFFERSWEBSERVICE.AUTHENTICATIONREQUIRED"
    Public Const RALMETEC_QUERYOFFERSWEBSERVICE_PASSWORD As String = "RALMETEC_QUERYOFFERSWEBSERVICE.PASSWORD"
    Public Const RALMETEC_QUERYOFFERSWEBSERVICE_URL As String = "RALMETEC_QUERYOFFERSWEBSERVICE.URL"
    Public Const RALMETEC_QUERYOFFERSWEBSERVICE_USER As String = "RALMETEC_QUERYOFFERSWEBSERVICE.USER"
    ''' <summary>
    ''' The schedule-install keys follow the same pattern as the two services above them, so a
    ''' setting's key can be predicted from the service name and the setting name.
    ''' </summary>
    Public Const RALMETEC_SCHEDULEINSTALLWEBSERVICE_AUTHENTICATIONREQUIRED As String = "RALMETEC_SCHEDULEINSTALLWEBSERVICE.AUTHENTICATIONREQUIRED"
    Public Const RALMETEC_SCHEDULEINSTALLWEBSERVICE_PASSWORD As String = "RALMETEC_SCHEDULEINSTALLWEBSERVICE.PASSWORD"
    Public Const RALMETEC_SCHEDULEINSTALLWEBSERVICE_URL As String = "RALMETEC_SCHEDULEINSTALLWEBSERVICE.URL"
    Public Const RALMETEC_SCHEDULEINSTALLWEBSERVICE_USER As String = "RALMETEC_SCHEDULEINSTALLWEBSERVICE.USER"
    ''' <summary>
    ''' The submit-order keys complete the set of four services that follow the same declaration
    ''' order.
    ''' </summary>
    Public Const RALMETEC_SUBMITORDERWEBSERVICE_AUTHENTICATIONREQUIRED As String = "RALMETEC_SUBMITORDERWEBSERVICE.AUTHENTICATIONREQUIRED"
    Public Const RALMETEC_SUBMITORDERWEBSERVICE_PASSWORD As String = "RALMETEC_SUBMITORDERWEBSERVICE.PASSWORD"
    Public Const RALMETEC_SUBMITORDERWEBSERVICE_URL As String = "RALMETEC_SUBMITORDERWEBSERVICE.URL"
    Public Const RALMETEC_SUBMITORDERWEBSERVICE_USER As String = "RALMETEC_SUBMITORDERWEBSERVICE.USER"
    ''' <summary>
    ''' The Authenticate keys are declared in a different order, but each one is looked up by its
    ''' exact text, so the order does not change anything; this service still has all four settings.
    ''' </summary>
    Public Const RALMETEC_AUTHENTICATEWEBSERVICE_URL As String = "RALMETEC_AUTHENTICATEWEBSERVICE.URL"
    Public Const RALMETEC_AUTHENTICATEWEBSERVICE_USER As String = "RALMETEC_AUTHENTICATEWEBSERVICE.USER"
    Public Const RALMETEC_AUTHENTICATEWEBSERVICE_AUTHENTICATIONREQUIRED As String = "RALMETEC_AUTHENTICATEWEBSERVICE.AUTHENTICATIONREQUIRED"
    Public Const RALMETEC_AUTHENTICATEWEBSERVICE_PASSWORD As String = "RALMETEC_AUTHENTICATEWEBSERVICE.PASSWORD"

End Class
