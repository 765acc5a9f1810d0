' Looks up cable offers for a subscriber address through the WSG2B.G2BV41 SOAP proxy and turns the
' gateway's reply into the site's own response entities. QueryOffers fills the request from the
' caller's address, affiliate, promotion code and move date, adds fixed values, and sets up a
' fresh proxy from HttpContext application settings (URL, optional Basic credentials, optional
' client certificate). It keeps only the MSO entry named RENNOTOR and packs its catalog, rules,
' result, discounts and customer-auth fields into one response. QueryOffersResubmit has no proxy
' setup of its own and calls through the proxy that QueryOffers leaves in _wsG2BV41, so on a given
' instance QueryOffers has to run first. Both methods overwrite the shared region, KMA,
' billing-station and FTA fields, and their Catch blocks turn exceptions into error responses.
Imports System.Web
Imports System.Net
Imports DraviVio.CommonEntities.Library

Partial Public Class ProviderManager
    Inherits IRalmeTec

    ''' <summary>
    ''' Sends the subscriber's address to the gateway, asks for every cable service, and maps the
    ''' RENNOTOR offers into the site's catalog. Failures come back as a response with an error code
    ''' (5001 for no response or an unexpected error, 5017 for a bad request, 5024 for a SOAP fault)
    ''' instead of being thrown.
    ''' </summary>
    Public Overrides Function QueryOffers(pobjRequest As IProviderParameters) As IProviderResults
        Dim objRequest As WSG2B.QueryOffers = New WSG2B.QueryOffers
        Dim objAffiliateType As WSG2B.AffiliateType
        Dim lstCableServiceEnum() As WSG2B.CableServiceEnum
        Dim objAllSvcEnum() As WSG2B.AllServiceEnum = Nothing
        Dim objParsedAddressType As WSG2B.ParsedUSAddressType = New WSG2B.ParsedUSAddressType
        Dim objUnparsedAddressType As WSG2B.UnparsedUSAddressType
        Dim objOriginatingAffliate As WSG2B.AffiliateType
        Dim objPrivacyNoticeEnum As WSG2B.PrivacyNoticeEnum

        Dim strLanguage As String
        Dim intRennotorMSOID As Integer
        Dim arrMSOOffersResponseType() As WSG2B.MSOOffersResponseType = Nothing
        Dim soapExp As System.Web.Services.Protocols.SoapException
        Dim exp As System.Exception
        Dim objQueryOffersResponse As WSG2B.QueryOffersResponse = New WSG2B.QueryOffersResponse
        Dim objWELRAVIOServicesResponse As DraviVio.CommonEntities.Library.EntityWELRAVIOServices.WELRAVIOQueryOffersResponse = Nothing
        Dim objRequestParms As EntityWELRAVIOServices.WELRAVIOQueryOffersRequest
        Dim objProductCatalog As DraviVio.CommonEntities.Library.ProductCatalog = Nothing
        Dim objDataContext As System.Web.HttpContext
        Dim objNetcredentials As System.Net.NetworkCredential
        Dim objCredentialCache As System.Net.ICredentials
        Dim vchURI As Uri
        Dim objRules As DraviVio.CommonEntities.Library.Rules

        ' Starts as an empty list, so the response gets an empty discount list rather than Nothing
        ' when no RENNOTOR entry carries discounts.
        Dim lstDiscount As New List(Of EntityWELRAVIOServices.DiscountTypeQueryOffers)

        Try

            ' TryCast gives Nothing both for a null argument and for a request of another type,
            ' and both cases land in the invalid-request branch near the end of the method.
            objRequestParms = TryCast(pobjRequest, EntityWELRAVIOServices.WELRAVIOQueryOffersRequest)

            'Initialize variables
            objAffiliateType = New WSG2B.AffiliateType
            ' The values set here do not depend on the caller: there is never an originating
            ' affiliate, the privacy notice is always OptOut, and the language is always "en-us".
            objAffiliateType.WELRAVIOVersion = Constant.AFFLIATE_G2BVERSION
            objOriginatingAffliate = Nothing
            objPrivacyNoticeEnum = WSG2B.PrivacyNoticeEnum.OptOut
            strLanguage = "en-us"

            If Not objRequestParms Is Nothing Then

                ' Build an UnparsedAddress from the request address
                If Not objRequestParms.Address Is Nothing Then
                    objUnparsedAddressType = New WSG2B.UnparsedUSAddressType
                    objUnparsedAddressType.AddressLine = objRequestParms.Address.Street1
                    objUnparsedAddressType.Suite = objRequestParms.Address.Street2
                    objUnparsedAddressType.City = objRequestParms.Address.City
                    objUnparsedAddressType.State = objRequestParms.Address.State
                    objUnparsedAddressType.Zip = objRequestParms.Address.Zip
                    objUnparsedAddressType.Zip4 = objRequestParms.Address.Zip4
                Else
                    objUnparsedAddressType = Nothing
                End If

                ' The same eight cable services are requested on every call, whatever the caller
                ' asked for.
                lstCableServiceEnum = New WSG2B.CableServiceEnum() {WSG2B.CableServiceEnum.CableBasicVideo, _
                                                              WSG2B.CableServiceEnum.CableDigitalVideo, _
                                                              WSG2B.CableServiceEnum.CableDVR, _
                                                              WSG2B.CableServiceEnum.CableHDVideo, _
                                                              WSG2B.CableServiceEnum.CableHighSpeedData, _
                                                              WSG2B.CableServiceEnum.CableHomeNetwork, _
                                                              WSG2B.CableServiceEnum.CableVoice, _
                                                              WSG2B.CableServiceEnum.CableWirelessVoice}

                objAffiliateType.AffiliateID = objRequestParms.AffliateID
                ' These fields belong to the class instance and are overwritten on every call, so
                ' they always hold the values from the most recent QueryOffers or
                ' QueryOffersResubmit request.
                _intRegionID = objRequestParms.RegionID
                _intKMAId = objRequestParms.KMAID
                _intBillingStationID = objRequestParms.BillingStationID
                _strFTAID = objRequestParms.FTA

                ' Each query sets the flag from its own affiliate ID: True for any other than 118700.
                _blnaffiliate_notrennotor = Not (objAffiliateType.AffiliateID = Constant.AFFLIATE_ID)

                ' HttpContext.Current is Nothing outside an ASP.NET request, and the settings read
                ' below would then throw a NullReferenceException, which the general Catch turns
                ' into an error response.
                objDataContext = HttpContext.Current


                ' Create a new WELRAVIO-WebService instance
                _wsG2BV41 = New WSG2B.G2BV41() ' a new WELRAVIO4.1 instance


                ' A new proxy has just been assigned to _wsG2BV41. A missing or non-string URL
                ' setting makes New Uri throw, and that also ends in the general Catch.
                vchURI = New Uri(TryCast(objDataContext.Application("RALMETEC_QUERYOFFERSWEBSERVICE.URL"), String))
                _wsG2BV41.Url = vchURI.ToString()


                ' Convert.ToBoolean returns False for Nothing, so a missing setting means no
                ' credentials are sent. A value such as "True" or "false" parses, while any other
                ' text throws FormatException.
                If Convert.ToBoolean(objDataContext.Application("RALMETEC_QUERYOFFERSWEBSERVICE.AUTHENTICATIONREQUIRED")) Then
                    objNetcredentials = New NetworkCredential(TryCast(objDataContext.Application("RALMETEC_QUERYOFFERSWEBSERVICE.USER"), String), TryCast(objDataContext.Application("RALMETEC_QUERYOFFERSWEBSERVICE.PASSWORD"), String))
                    ' NetworkCredential.GetCredential returns the credential object itself, so the
                    ' URI and the "Basic" argument do not change which user name and password the
                    ' proxy sends.
                    objCredentialCache = objNetcredentials.GetCredential(vchURI, "Basic")
                    _wsG2BV41.Credentials = objCredentialCache
                End If

                ' If a certificate is required, read its disk location from the config file and add the certificate to the WS
                ' proxy's cert collection
                If Not objDataContext.Application.Item("WELRAVIO4_1_CERTIFICATE_FILE_PATH") Is Nothing Then
                    ' The outer Nothing check keeps ToString from being called on a missing
                    ' setting. A blank path skips the certificate, and a path to an unreadable
                    ' file makes CreateFromCertFile throw.
                    If objDataContext.Application.Item("WELRAVIO4_1_CERTIFICATE_FILE_PATH").ToString().Trim <> "" Then
                        _wsG2BV41.ClientCertificates.Add(System.Security.Cryptography.X509Certificates.X509Certificate.CreateFromCertFile(CStr(objDataContext.Application.Item("WELRAVIO4_1_CERTIFICATE_FILE_PATH"))))
                    End If
                End If

                ' Passing Nothing as the originating affiliate leaves that element empty in the
                ' request.
                objRequest.RequestingAffiliate = objAffiliateType
                objRequest.OriginatingAffiliate = objOriginatingAffliate

                ' Build an UnparsedAddress
                objRequest.Address = New WSG2B.UnparsedUSAddressType
                ' The gateway always gets an address object: an empty one when the caller sent no
                ' address, otherwise the one copied above.
                If Not objUnparsedAddressType Is Nothing Then
                    objRequest.Address = objUnparsedAddressType
                End If


                objRequest.PrivacyNotice = objPrivacyNoticeEnum

                If Not lstCableServiceEnum Is Nothing Then
                    objRequest.Request = lstCableServiceEnum
                End If

                If Not objAllSvcEnum Is Nothing Then
                    objRequest.Subscriber = objAllSvcEnum
                End If

                'To resolve WELRAVIO error - 18999  "The totality of language is invaild"
                If Not strLanguage Is Nothing Then
                    objRequest.Language = strLanguage
                End If
                ' The number to port goes through unchanged, even when it is Nothing.
                objRequest.NumberToPort = objRequestParms.NumberToPort

                ' Only one promotion code is sent: the first entry, in the collection's
                ' enumeration order, whose value is not empty. For example, values "", "SAVE10",
                ' "X" send "SAVE10".
                If objRequestParms.PromotionCode IsNot Nothing Then
                    For Each objPromotionCode As KeyValuePair(Of String, String) In objRequestParms.PromotionCode
                        If String.Compare(objPromotionCode.Value.ToString(), String.Empty) <> 0 Then
                            objRequest.PromotionCode = objPromotionCode.Value.ToString()
                            Exit For
                        End If
                    Next
                End If

                'Adding NewCustomer info
                If objRequestParms.NewCustomer IsNot Nothing Then
                    ' Only the move date is copied from the caller's NewCustomer data.
                    objRequest.NewCustomer = New WSG2B.NewCustomerType
                    objRequest.NewCustomer.MoveDate = objRequestParms.NewCustomer.MoveDate
                End If

                'Call WELRAVIO to get a response
                objQueryOffersResponse = _wsG2BV41.QueryOffers(objRequest)

                ' A null reply is reported with the no-result code instead of being read further,
                ' because every later step dereferences objQueryOffersResponse.
                If objQueryOffersResponse Is Nothing Then
                    If objWELRAVIOServicesResponse Is Nothing Then objWELRAVIOServicesResponse = New DraviVio.CommonEntities.Library.EntityWELRAVIOServices.WELRAVIOQueryOffersResponse
                    FormatWELRAVIOCommonResponse(objWELRAVIOServicesResponse, Constant.EXCEPTION_NO_RESULT_QUERYOFFERS_CODE, "No Response Received from QueryOffers call")
                    Return objWELRAVIOServicesResponse
                End If

                ' Format a ParsedAddressType
                objParsedAddressType = New WSG2B.ParsedUSAddressType
                If Not objQueryOffersResponse.Address Is Nothing Then


                    objParsedAddressType.City = objQueryOffersResponse.Address.City
                    objParsedAddressType.Postdir = objQueryOffersResponse.Address.Postdir
                    objParsedAddressType.Predir = objQueryOffersResponse.Address.Predir
                    objParsedAddressType.PrimName = objQueryOffersResponse.Address.PrimName
                    objParsedAddressType.PrimRange = objQueryOffersResponse.Address.PrimRange
                    objParsedAddressType.SecRange = objQueryOffersResponse.Address.SecRange
                    objParsedAddressType.State = objQueryOffersResponse.Address.State
                    objParsedAddressType.Suffix = objQueryOffersResponse.Address.Suffix
                    objParsedAddressType.Zip = objQueryOffersResponse.Address.Zip
                    objParsedAddressType.Zip4 = objQueryOffersResponse.Address.Zip4


                End If

                ' When MSOOffersResponse is Nothing the array stays Nothing, and control falls to
                ' the Else branch below, which returns the no-result error.
                If Not objQueryOffersResponse.MSOOffersResponse Is Nothing Then
                    arrMSOOffersResponseType = objQueryOffersResponse.MSOOffersResponse
                End If

                ' The tracking ID is read once per reply and handed to every catalog and response
                ' built in the loop.
                Dim intTrackingID As Integer = objQueryOffersResponse.TrackingID

                ' Build a product catalog for each item returned by WELRAVIO
                If Not arrMSOOffersResponseType Is Nothing Then
                    ' Entries whose Items are Nothing are skipped whatever their name, so a
                    ' RENNOTOR entry with no items yields no response from this loop.
                    For Each objMSOOffersResponseType As WSG2B.MSOOffersResponseType In arrMSOOffersResponseType

                        Dim objAddressSuggestion As EntityWELRAVIOServices.USAddressSuggestionType() = Nothing

                        'Ensure only rennotor products get added to the list
                        If Not objMSOOffersResponseType.Items Is Nothing Then
                            ' Trim and ToUpper make the match ignore case and outer spaces, so "
                            ' rennotor " counts; entries with any other name are skipped even when
                            ' they carry items.
                            If objMSOOffersResponseType.Name.Trim.ToUpper = "RENNOTOR" Then


                                ' The MSO ID stored here is the one placed in the response and
                                ' later needed by QueryOffersResubmit.
                                intRennotorMSOID = objMSOOffersResponseType.MSOID

                                ' The catalog is built from this entry's items, using the
                                ' affiliate ID from the caller's request rather than the one the
                                ' gateway echoes.
                                objProductCatalog = BuildProductCatalog(objMSOOffersResponseType.Items, objRequestParms.AffliateID, intTrackingID)

                                ' BuildRules takes no arguments, so every matching entry gets
                                ' rules built the same way.
                                objRules = BuildRules()

                                Dim objResult As New DraviVio.CommonEntities.Library.EntityWELRAVIOServices.Result
                                Dim objCustomAuth As New DraviVio.CommonEntities.Library.EntityWELRAVIOServices.CustomerAuthFieldDefinitionType
                                ' When the entry has no MSOOffersResult, objResult stays a freshly
                                ' constructed Result with default Code and Value.
                                If Not objMSOOffersResponseType.MSOOffersResult Is Nothing Then
                                    objResult.Code = objMSOOffersResponseType.MSOOffersResult.Code
                                    objResult.Value = objMSOOffersResponseType.MSOOffersResult.Value
                                End If
                                If Not objMSOOffersResponseType.Discount Is Nothing Then
                                    ' lstDiscount is declared outside the loop. A later RENNOTOR
                                    ' entry without discounts therefore keeps the list from an
                                    ' earlier one, or the empty list from the start.
                                    lstDiscount = BuildDiscount(objMSOOffersResponseType.Discount)
                                End If
                                ' When the entry has no auth-field definition, the response gets a
                                ' new, empty CustomerAuthFieldDefinitionType rather than Nothing.
                                If Not objMSOOffersResponseType.CustomerAuthFieldDefinition Is Nothing Then
                                    objCustomAuth = ConvertCustAuth(objMSOOffersResponseType.CustomerAuthFieldDefinition)
                                End If

                                ' Each entry named RENNOTOR replaces the response built so far, so
                                ' when several match, the last one is returned. Address
                                ' suggestions are always passed as Nothing here.
                                objWELRAVIOServicesResponse = New DraviVio.CommonEntities.Library.EntityWELRAVIOServices.WELRAVIOQueryOffersResponse( _
                                                                                          objProductCatalog, _
                                                                                          intTrackingID, _
                                                                                          intRennotorMSOID, _
                                                                                          objAddressSuggestion, _
                                                                                          objRules, _
                                                                                           objResult, _
                                                                                           objCustomAuth, _
                                                                                           lstDiscount)
                            End If
                        End If
                    Next

                    ' No Valid WELRAVIO Response Received so Build our own response
                    If objWELRAVIOServicesResponse Is Nothing Then
                        ' Only the first MSO entry's result code is checked. When it is 0, or the
                        ' array is empty, the response carries the no-result code (5001).
                        If (objQueryOffersResponse.MSOOffersResponse.Length > 0) Then
                            ' A non-zero code in the first entry is passed back as an exception
                            ' response. For example, Code 42 with Value "X" gives the message
                            ' "WELRAVIO Returned Code 42 X", plus the friendly text
                            ' GetFriendlyMessage finds for that code and value.
                            If objQueryOffersResponse.MSOOffersResponse(0).MSOOffersResult.Code <> 0 Then
                                objWELRAVIOServicesResponse = New DraviVio.CommonEntities.Library.EntityWELRAVIOServices.WELRAVIOQueryOffersResponse()
                                objWELRAVIOServicesResponse.Exception = True
                                objWELRAVIOServicesResponse.ExceptionMessage = "WELRAVIO Returned Code " & objQueryOffersResponse.MSOOffersResponse(0).MSOOffersResult.Code.ToString & " " & objQueryOffersResponse.MSOOffersResponse(0).MSOOffersResult.Value.ToString()
                                objWELRAVIOServicesResponse.DraviVio_Friendly_Messages = GetFriendlyMessage(objQueryOffersResponse.MSOOffersResponse(0).MSOOffersResult.Code.ToString(), objQueryOffersResponse.MSOOffersResponse(0).MSOOffersResult.Value.ToString())
                                Return objWELRAVIOServicesResponse
                            End If
                        End If
                        ' Reached when no entry matched and the first entry's code was zero, or
                        ' when the array had no entries at all.
                        objWELRAVIOServicesResponse = New DraviVio.CommonEntities.Library.EntityWELRAVIOServices.WELRAVIOQueryOffersResponse
                        FormatWELRAVIOCommonResponse(objWELRAVIOServicesResponse, Constant.EXCEPTION_NO_RESULT_QUERYOFFERS_CODE, "No Response Received from QueryOffers call")
                        Return objWELRAVIOServicesResponse
                    End If
                    ' Modify SP and Bundles for generating Data when WELRAVIO4_1_DUMMY_DATA is enabled.
                    If (Not System.Web.HttpContext.Current.Application("G2BV41_DummyData") Is Nothing AndAlso System.Web.HttpContext.Current.Application("G2BV41_DummyData").Equals("T")) Then
                        'Modify Service Plan - To value keys - Rules inside SPRennotor class
                        If (Not objWELRAVIOServicesResponse.ProductCatalog Is Nothing) Then
                            ' This block runs only when the application setting G2BV41_DummyData
                            ' equals the string "T" exactly; Equals is case-sensitive, so "t"
                            ' leaves the catalog unchanged. It fills each service plan's contract
                            ' text and, only where empty, its requirements, using the plan ID. For
                            ' example, plan ID "P1" gets "Contract Description For P1".
                            If (Not objWELRAVIOServicesResponse.ProductCatalog.ServicePlans Is Nothing) Then
                                For Each objKeyValueSP As KeyValuePair(Of String, ServicePlan) In objWELRAVIOServicesResponse.ProductCatalog.ServicePlans
                                    Dim objSp = objKeyValueSP.Value
                                    If (Not objSp Is Nothing) Then
                                        ' The contract description and terms are always
                                        ' overwritten with text built from the ID. Requirements
                                        ' are filled only when they are Nothing or empty, so real
                                        ' gateway text is kept.
                                        objSp.ContractDescription = "Contract Description For " & objSp.ID
                                        objSp.ContractTermsAndConditions = "Contract Terms and Conditions for " & objSp.ID
                                        If (objSp.Requirements Is Nothing OrElse objSp.Requirements = String.Empty) Then
                                            objSp.Requirements = "Requirements for " & objSp.ID
                                        End If
                                    End If
                                Next
                            End If
                            ' Each bundle gets a new ContractType, which replaces any contract the
                            ' catalog builder set, and text based on the bundle ID.
                            If (Not objWELRAVIOServicesResponse.ProductCatalog.Bundles Is Nothing) Then
                                'Modify Bundle - To value keys - Contract, Rules, RecommendedRulesList (SubscriberAddress, Subscriber, ServicePlan, Installer) and PackageRequirements
                                For Each objKeyValueB As KeyValuePair(Of String, Bundle) In objWELRAVIOServicesResponse.ProductCatalog.Bundles
                                    Dim objB = objKeyValueB.Value
                                    If (Not objB Is Nothing) Then
                                        objB.Contract = New DraviVio.CommonEntities.Library.EntityWELRAVIOServices.ContractType
                                        objB.Contract.Description = "Contract Description For " & objB.ID
                                        objB.Contract.TermsAndConditions = "Contract Terms and Conditions for " & objB.ID

                                        ' Each extension's requirements get a label for its
                                        ' service (HSD, Telephony, Cable) only when empty. The
                                        ' code expects DataExtension, VoiceExtension and
                                        ' VideoExtension to be present on every bundle.
                                        If (objB.DataExtension.Requirements Is Nothing OrElse objB.DataExtension.Requirements = String.Empty) Then
                                            objB.DataExtension.Requirements = "HSD Requirements for Bundle " & objB.ID
                                        End If
                                        If (objB.VoiceExtension.Requirements Is Nothing OrElse objB.VoiceExtension.Requirements = String.Empty) Then
                                            objB.VoiceExtension.Requirements = "Telephony Requirements for Bundle " & objB.ID
                                        End If
                                        If (objB.VideoExtension.Requirements Is Nothing OrElse objB.VideoExtension.Requirements = String.Empty) Then
                                            objB.VideoExtension.Requirements = "Cable Requirements for Bundle " & objB.ID
                                        End If
                                    End If
                                Next
                            End If
                        End If
                    End If
                    ' On success, the response returned is the one built from the last RENNOTOR
                    ' entry, with the dummy-data changes applied when that setting is on.
                    Return objWELRAVIOServicesResponse
                Else
                    ' Reached when the reply had no MSO offers array at all.
                    If objWELRAVIOServicesResponse Is Nothing Then objWELRAVIOServicesResponse = New DraviVio.CommonEntities.Library.EntityWELRAVIOServices.WELRAVIOQueryOffersResponse
                    FormatWELRAVIOCommonResponse(objWELRAVIOServicesResponse, Constant.EXCEPTION_NO_RESULT_QUERYOFFERS_CODE, "No Response Received from QueryOffers call")
                    Return objWELRAVIOServicesResponse
                End If

            Else
                ' Reached when the argument is Nothing or is not a WELRAVIOQueryOffersRequest,
                ' before any proxy setup or gateway call.
                If objWELRAVIOServicesResponse Is Nothing Then objWELRAVIOServicesResponse = New DraviVio.CommonEntities.Library.EntityWELRAVIOServices.WELRAVIOQueryOffersResponse
                FormatWELRAVIOCommonResponse(objWELRAVIOServicesResponse, Constant.EXCEPTION_INVALID_Request_QUERYOFFERS_CODE, "QueryOffers Call received invalid input Request object")
                Return objWELRAVIOServicesResponse
            End If

        Catch soapEx As System.Web.Services.Protocols.SoapException
            ' SOAP faults from the gateway arrive here. The "<BR/>" separators lay out the message
            ' in HTML, and the proxy URL is included so the failing endpoint can be seen in the
            ' message.
            soapExp = soapEx
            If objWELRAVIOServicesResponse Is Nothing Then objWELRAVIOServicesResponse = New DraviVio.CommonEntities.Library.EntityWELRAVIOServices.WELRAVIOQueryOffersResponse
            objWELRAVIOServicesResponse.Exception = True
            objWELRAVIOServicesResponse.ExceptionMessage = "URL: " & _wsG2BV41.Url & "<BR/>Message: " & soapExp.Message & "<BR/>Detail: " & soapExp.Detail.InnerText
            objWELRAVIOServicesResponse.ExceptionStackTrace = soapExp.StackTrace
            ' The friendly message is looked up with the invalid-response code and the fault
            ' detail's element name and text, not with the exception message.
            objWELRAVIOServicesResponse.DraviVio_Friendly_Messages = GetFriendlyMessage(Constant.EXCEPTION_INVALID_RESPONSE_QUERYOFFERS_CODE, soapExp.Detail.Name + " " + soapExp.Detail.InnerText)
            Return objWELRAVIOServicesResponse

        Catch ex As Exception
            ' Every other exception, including configuration and certificate errors, arrives here.
            ' The real message and stack trace go into the response, while the friendly text is
            ' always the generic no-result one.
            exp = ex
            If objWELRAVIOServicesResponse Is Nothing Then objWELRAVIOServicesResponse = New DraviVio.CommonEntities.Library.EntityWELRAVIOServices.WELRAVIOQueryOffersResponse
            objWELRAVIOServicesResponse.Exception = True
            objWELRAVIOServicesResponse.ExceptionMessage = exp.Message
            objWELRAVIOServicesResponse.ExceptionStackTrace = exp.StackTrace
            objWELRAVIOServicesResponse.DraviVio_Friendly_Messages = GetFriendlyMessage(Constant.EXCEPTION_NO_RESULT_QUERYOFFERS_CODE, "No Response Received from QueryOffers call")
            Return objWELRAVIOServicesResponse

        End Try

    End Function



    ''' <summary>
    ''' Asks the gateway again for offers using the tracking ID, MSO ID and address ID from an
    ''' earlier QueryOffers reply, then builds catalog, rules, offers, discounts and subscriber
    ''' services into a resubmit response. It does not configure the proxy; it calls _wsG2BV41 as
    ''' QueryOffers left it, so the URL, credentials and certificate from that call apply. If the
    ''' proxy is still Nothing, the call throws and the general Catch returns an error response.
    ''' </summary>
    Public Overrides Function QueryOffersResubmit(pobjRequest As IProviderParameters) As IProviderResults

        Dim objRequest As WSG2B.QueryOffersResubmit = New WSG2B.QueryOffersResubmit
        Dim objWELRAVIOServicesResponse As DraviVio.CommonEntities.Library.EntityWELRAVIOServices.WELRAVIOQueryOffersResubmitResponse = Nothing
        Dim objWELRAVIORequest As EntityWELRAVIOServices.WELRAVIOQueryOffersResubmitRequest = Nothing
        Dim objOfferType() As WSG2B.OfferType = Nothing
        Dim lstOffer As New List(Of EntityWELRAVIOServices.OfferType)

        Dim lstDiscount As New List(Of EntityWELRAVIOServices.DiscountTypeQueryOffers)
        Dim lstAuthorizedAllOwn() As WSG2B.CableServiceEnum
        Dim strName As String = String.Empty
        Dim strURL As String = String.Empty
        Dim strPhone As String = String.Empty
        Dim strLanguage As String = String.Empty
        Dim strAddressID As String = String.Empty
        Dim intTrackingId As Integer
        Dim intMSOID As Integer
        Dim objProductCatalog As DraviVio.CommonEntities.Library.ProductCatalog = Nothing
        ' Created up front so the response always carries a Result, even when the gateway sends
        ' none.
        Dim objResult As New DraviVio.CommonEntities.Library.EntityWELRAVIOServices.Result

        ' Convert Subscriber CableServiceEnum (WSG2B.CableServiceEnum) to lstSubscriberCable (EntityWELRAVIOServices.CableServiceEnum)
        Dim lstSubscriberCable() As EntityWELRAVIOServices.CableServiceEnum = Nothing

        Dim objRules As DraviVio.CommonEntities.Library.Rules

        ' Get reference to the serialized object
        Try
            ' A null argument or one of another type becomes Nothing and goes to the Else branch,
            ' which returns the invalid-request error.
            objWELRAVIORequest = TryCast(pobjRequest, EntityWELRAVIOServices.WELRAVIOQueryOffersResubmitRequest)

            If Not objWELRAVIORequest Is Nothing Then

                ' These three identifiers must match an earlier QueryOffers reply; they are the
                ' whole of the gateway request.
                intTrackingId = objWELRAVIORequest.TrackingID
                intMSOID = objWELRAVIORequest.MSOID
                strAddressID = objWELRAVIORequest.AddressID

                ' These values are stored in the shared fields just as QueryOffers stores them,
                ' replacing whatever the last call left there.
                _intRegionID = objWELRAVIORequest.RegionID
                _intKMAId = objWELRAVIORequest.KMAID
                _intBillingStationID = objWELRAVIORequest.BillingStationID
                _strFTAID = objWELRAVIORequest.FTA


                ' Map objWELRAVIORequest to objRequest
                objRequest.TrackingID = intTrackingId
                objRequest.MSOID = intMSOID
                objRequest.AddressID = strAddressID

                ' The proxy used here is the one QueryOffers created and stored, so this call
                ' needs an earlier QueryOffers on the same instance.
                Dim objQueryOffersResubmitResponse As WSG2B.QueryOffersResubmitResponse = _wsG2BV41.QueryOffersResubmit(objRequest)

                ' A null reply is reported with the resubmit no-result code before any of its
                ' members are read.
                If objQueryOffersResubmitResponse Is Nothing Then
                    If objWELRAVIOServicesResponse Is Nothing Then objWELRAVIOServicesResponse = New DraviVio.CommonEntities.Library.EntityWELRAVIOServices.WELRAVIOQueryOffersResubmitResponse
                    FormatWELRAVIOCommonResponse(objWELRAVIOServicesResponse, Constant.EXCEPTION_NO_RESULT_QUERYOFFERSRESUBMIT_CODE, "No Response Received from QueryOffersResubmit call")
                    Return objWELRAVIOServicesResponse
                End If

                If Not objQueryOffersResubmitResponse.Subscriber Is Nothing Then
                    ' Convert AuthorizedUnknownServices to a CableServiceEnum (EntityWELRAVIOServices.CableServiceEnum)

                    lstAuthorizedAllOwn = objQueryOffersResubmitResponse.Subscriber
                    ' ReDim takes the upper bound, so three services give indices 0 to 2, and an
                    ' empty Subscriber array gives a zero-length array.
                    ReDim lstSubscriberCable(lstAuthorizedAllOwn.Length - 1)

                    For i As Integer = 0 To lstAuthorizedAllOwn.Length - 1
                        lstSubscriberCable(i) = New EntityWELRAVIOServices.CableServiceEnum
                        ' Each gateway cable-service value is mapped by ConvertCableService to the
                        ' entity enum at the same index, so the order is kept.
                        lstSubscriberCable(i) = ConvertCableService(lstAuthorizedAllOwn(i))
                    Next
                End If

                ' The reply's tracking and MSO IDs replace the request values and are the ones
                ' placed in the response.
                intTrackingId = objQueryOffersResubmitResponse.TrackingID
                intMSOID = objQueryOffersResubmitResponse.MSOID
                ' When the reply has no Items, objOfferType stays Nothing and lstOffer stays an
                ' empty list, and the catalog builder below still receives the Nothing value.
                If Not objQueryOffersResubmitResponse.Items Is Nothing Then
                    objOfferType = objQueryOffersResubmitResponse.Items
                    lstOffer = BuildItems(objOfferType)
                End If
                If Not objQueryOffersResubmitResponse.Discount Is Nothing Then lstDiscount = BuildDiscount(objQueryOffersResubmitResponse.Discount)
                If Not objQueryOffersResubmitResponse.Subscriber Is Nothing Then lstAuthorizedAllOwn = objQueryOffersResubmitResponse.Subscriber
                ' Each text field stays String.Empty unless the reply supplies it, so the response
                ' never receives Nothing for these strings. The address ID keeps the request value
                ' when the reply omits it.
                If Not objQueryOffersResubmitResponse.Name Is Nothing Then strName = objQueryOffersResubmitResponse.Name
                If Not objQueryOffersResubmitResponse.URL Is Nothing Then strURL = objQueryOffersResubmitResponse.URL
                If Not objQueryOffersResubmitResponse.Phone Is Nothing Then strPhone = objQueryOffersResubmitResponse.Phone
                If Not objQueryOffersResubmitResponse.Language Is Nothing Then strLanguage = objQueryOffersResubmitResponse.Language
                If Not objQueryOffersResubmitResponse.AddressID Is Nothing Then strAddressID = objQueryOffersResubmitResponse.AddressID


                ' With no result in the reply, objResult keeps the default Code and Value of a new
                ' Result.
                If Not objQueryOffersResubmitResponse.QueryOffersResubmitResult Is Nothing Then
                    objResult.Code = objQueryOffersResubmitResponse.QueryOffersResubmitResult.Code
                    objResult.Value = objQueryOffersResubmitResponse.QueryOffersResubmitResult.Value
                End If
                ' Built from the same raw offers that BuildItems converted above, with the
                ' affiliate ID from the request and the tracking ID from the reply.
                objProductCatalog = BuildProductCatalog(objOfferType, objWELRAVIORequest.AffliateID, intTrackingId)

                objRules = BuildRules()


                ' All parts go into one constructor call. Discounts and subscriber services may be
                ' an empty list and Nothing when the reply lacked them.
                objWELRAVIOServicesResponse = New DraviVio.CommonEntities.Library.EntityWELRAVIOServices.WELRAVIOQueryOffersResubmitResponse( _
                                         objProductCatalog, objRules, objResult, lstOffer, lstDiscount, lstSubscriberCable, intTrackingId, intMSOID, strAddressID, strName, strURL, strPhone, strLanguage)
                Return objWELRAVIOServicesResponse

            Else
                If objWELRAVIOServicesResponse Is Nothing Then objWELRAVIOServicesResponse = New DraviVio.CommonEntities.Library.EntityWELRAVIOServices.WELRAVIOQueryOffersResubmitResponse
                ' Reached when the request is missing or is not a WELRAVIOQueryOffersResubmitRequest.
                FormatWELRAVIOCommonResponse(objWELRAVIOServicesResponse, Constant.EXCEPTION_INVALID_Request_QUERYOFFERSRESUBMIT_CODE, "QueryOffersResubmit received empty Input Request object")
                Return objWELRAVIOServicesResponse
            End If
        Catch objSoapEx As System.Web.Services.Protocols.SoapException
            ' Unlike QueryOffers, the message here is the fault detail text followed by the
            ' exception message, with no proxy URL and no HTML separators.
            If objWELRAVIOServicesResponse Is Nothing Then objWELRAVIOServicesResponse = New DraviVio.CommonEntities.Library.EntityWELRAVIOServices.WELRAVIOQueryOffersResubmitResponse
            objWELRAVIOServicesResponse.Exception = True
            objWELRAVIOServicesResponse.ExceptionMessage = objSoapEx.Detail.InnerText + " " + objSoapEx.Message
            objWELRAVIOServicesResponse.ExceptionStackTrace = objSoapEx.StackTrace
            objWELRAVIOServicesResponse.DraviVio_Friendly_Messages = GetFriendlyMessage(Constant.EXCEPTION_INVALID_RESPONSE_QUERYOFFERSRESUBMIT_CODE, objSoapEx.Detail.Name + " " + objSoapEx.Detail.InnerText)
            Return objWELRAVIOServicesResponse
        Catch exp As Exception
            ' Any other failure, including a missing proxy, gets the real message and stack trace
            ' plus the generic resubmit no-result friendly text.
            If objWELRAVIOServicesResponse Is Nothing Then objWELRAVIOServicesResponse = New DraviVio.CommonEntities.Library.EntityWELRAVIOServices.WELRAVIOQueryOffersResubmitResponse
            objWELRAVIOServicesResponse.Exception = True
            objWELRAVIOServicesResponse.ExceptionMessage = exp.Message
            objWELRAVIOServicesResponse.ExceptionStackTrace = exp.StackTrace
            objWELRAVIOServicesResponse.DraviVio_Friendly_Messages = GetFriendlyMessage(Constant.EXCEPTION_NO_RESULT_QUERYOFFERSRESUBMIT_CODE, "No Response Received from QueryOffersResubmit call")
            Return objWELRAVIOServicesResponse
        End Try

    End Function


End Class
