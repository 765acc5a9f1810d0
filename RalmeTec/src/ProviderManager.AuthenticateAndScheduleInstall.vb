' Connects the shop's entity layer to the WSG2B SOAP client for two operations: authenticating a
' customer and booking install windows. Each public operation casts the generic parameters to its
' own request type and builds a new G2BV41 client. It configures that client from HttpContext
' application settings (URL, optional basic credentials, optional client certificate), copies the
' entity request into the WSG2B request, makes the call and maps the reply back into an entity
' response. No exception escapes these two methods; failures become the response's exception
' fields and friendly messages. The private converters translate single WSG2B types to entity
' types, or entity hardware lists to WSG2B arrays, for other callers of the class.
Imports DraviVio.CommonEntities.Library
Imports DraviVio.CommonEntities.library.EntityWELRAVIOServices
Imports ClassProvider = DraviVio.CommonEntities.library.Providers
Imports System.Reflection
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports WSG2B = RalmeTec.WSG2B

Partial Public Class ProviderManager
    Inherits DraviVio.CommonEntities.Library.IRalmeTec


    ''' <summary>
    ''' Maps the shop's authenticate request onto the service request, calls the service and maps
    ''' the reply back. It always returns a WELRAVIOAuthenticateResponse. A null or wrongly typed input
    ''' gives 5019, an empty reply or a non-SOAP error gives 5005, and a SOAP fault gives 5026.
    ''' </summary>
    Public Overrides Function Authenticate(pobjParms As DraviVio.CommonEntities.Library.IProviderParameters) As DraviVio.CommonEntities.Library.IProviderResults
        ' Stays Nothing until a failure branch or the success path builds it, which is why each
        ' branch and catch creates a response only when none exists yet.
        Dim objRequest As EntityWELRAVIOServices.WELRAVIOAuthenticateRequest = Nothing
        Dim intMsoID As Integer
        Dim intTrackId As Integer

        Dim objResponse As EntityWELRAVIOServices.WELRAVIOAuthenticateResponse = Nothing
        Dim objResult As EntityWELRAVIOServices.Result
        Dim objWSRequest As New WSG2B.Authenticate
        Dim objWSResponse As New WSG2B.AuthenticateResponse
        Dim uriWS As Uri
        Dim objContext As HttpContext
        Dim objCredential As System.Net.NetworkCredential
        Dim objProxyCredential As System.Net.ICredentials
        Dim intLoopCtr As Integer
        Try
            'get request object with all parameters
            objRequest = TryCast(pobjParms, DraviVio.CommonEntities.Library.EntityWELRAVIOServices.WELRAVIOAuthenticateRequest)

            ' TryCast yields Nothing both for a null argument and for parameters of another
            ' request type, so both cases land in the Else branch and get the same invalid-request
            ' response.
            If objRequest IsNot Nothing Then
                intTrackId = objRequest.TrackingID
                intMsoID = objRequest.MSOID

                ' Everything below reads application state through the current HTTP context, so
                ' the method must run inside a web request; without one, the
                ' NullReferenceException is caught by the general handler.
                objContext = HttpContext.Current
                ' The client field is replaced on every call, so URL, credentials and certificates
                ' set on a previous call never carry over.
                _wsAuthenticate = New WSG2B.G2BV41

                ' If the URL setting is missing or not a String, TryCast gives Nothing and the Uri
                ' constructor throws. A malformed or relative value also throws. Either way the
                ' general catch turns it into an error response before any request is sent.
                uriWS = New Uri(TryCast(objContext.Application("RALMETEC_AUTHENTICATEWEBSERVICE.URL"), String))
                _wsAuthenticate.Url = uriWS.ToString

                ' Convert.ToBoolean treats a missing setting as False, so credentials are attached
                ' only when the flag is explicitly set; a value such as "yes" would throw
                ' FormatException and end in the general catch.
                If Convert.ToBoolean(objContext.Application("RALMETEC_AUTHENTICATEWEBSERVICE.AUTHENTICATIONREQUIRED")) Then
                    objCredential = New System.Net.NetworkCredential(TryCast(objContext.Application("RALMETEC_AUTHENTICATEWEBSERVICE.USER"), String), TryCast(objContext.Application("RALMETEC_AUTHENTICATEWEBSERVICE.PASSWORD"), String))
                    ' GetCredential is asked for the "Basic" scheme at the service URI, and the
                    ' result becomes the client's Credentials.
                    objProxyCredential = objCredential.GetCredential(uriWS, "Basic")
                    _wsAuthenticate.Credentials = objProxyCredential
                End If
                ' A client certificate is loaded only when the path setting exists and is not
                ' blank after trimming, e.g. "   " adds nothing, while an unreadable file throws
                ' into the general catch.
                If objContext.Application("WELRAVIO4_1_CERTIFICATE_FILE_PATH") IsNot Nothing Then
                    If objContext.Application("WELRAVIO4_1_CERTIFICATE_FILE_PATH").ToString.Trim <> "" Then
                        _wsAuthenticate.ClientCertificates.Add(System.Security.Cryptography.X509Certificates.X509Certificate.CreateFromCertFile(CStr(objContext.Application("WELRAVIO4_1_CERTIFICATE_FILE_PATH"))))
                    End If
                End If

                ' From here the entity request is copied field by field into a fresh WSG2B
                ' request; tracking and MSO IDs come from the locals read above.
                objWSRequest = New WSG2B.Authenticate
                objWSRequest.MSOID = intMsoID
                objWSRequest.TrackingID = intTrackId
                ' Auth fields are copied by position into a new array of the same length; an empty
                ' list gives a zero-length array, while a null list leaves the WSG2B field unset.
                If objRequest.AuthFieldInput IsNot Nothing Then
                    ReDim objWSRequest.AuthFieldInput(objRequest.AuthFieldInput.Count - 1)
                    For intLoopCtr = 0 To objRequest.AuthFieldInput.Count - 1
                        objWSRequest.AuthFieldInput(intLoopCtr) = New WSG2B.AuthFieldInputType
                        objWSRequest.AuthFieldInput(intLoopCtr).AuthFieldID = objRequest.AuthFieldInput(intLoopCtr).ID
                        objWSRequest.AuthFieldInput(intLoopCtr).Value = objRequest.AuthFieldInput(intLoopCtr).Value
                    Next
                End If
                ' DateOfBirth and, below, NewCustomer are copied unconditionally. The string
                ' fields are copied only when non-null and not blank.
                objWSRequest.DateOfBirth = objRequest.DateOfBirth
                ' The blank test trims, but the value sent is the untrimmed original, e.g. " D123
                ' " is sent as " D123 " and "  " is not sent at all.
                If objRequest.DriversLicense IsNot Nothing Then
                    If objRequest.DriversLicense.Trim <> String.Empty Then
                        objWSRequest.DriversLicense = objRequest.DriversLicense
                    End If
                End If
                If objRequest.DriversLicenseState Is Nothing = False Then
                    If objRequest.DriversLicenseState.Trim <> String.Empty Then
                        objWSRequest.DriversLicenseState = objRequest.DriversLicenseState
                    End If
                End If
                If objRequest.FirstName IsNot Nothing Then
                    If objRequest.FirstName.Trim <> String.Empty Then
                        objWSRequest.FirstName = objRequest.FirstName
                    End If
                End If
                If objRequest.LastName IsNot Nothing Then
                    If objRequest.LastName.Trim <> String.Empty Then
                        objWSRequest.LastName = objRequest.LastName
                    End If
                End If
                objWSRequest.NewCustomer = objRequest.NewCustomer
                ' The service address goes through ConvertUnparsedUSAddress only when present;
                ' otherwise the WSG2B field keeps its default.
                If objRequest.ServiceAddress Is Nothing = False Then
                    objWSRequest.ServiceAddress = ConvertUnparsedUSAddress(objRequest.ServiceAddress)
                End If
                If objRequest.ServiceAddressPhone Is Nothing = False Then
                    If objRequest.ServiceAddressPhone.Trim <> String.Empty Then
                        objWSRequest.ServiceAddressPhone = objRequest.ServiceAddressPhone
                    End If
                End If
                If objRequest.SocialSecurityNumber IsNot Nothing Then
                    If objRequest.SocialSecurityNumber.Trim <> String.Empty Then
                        objWSRequest.SocialSecurityNumber = objRequest.SocialSecurityNumber
                    End If
                End If

                ' This is the only network call; SOAP faults raised here reach the SoapException
                ' handler, and transport errors reach the general handler.
                objWSResponse = _wsAuthenticate.Authenticate(objWSRequest)

                ' A Nothing reply is treated as a failure and returned through
                ' FormatWELRAVIOCommonResponse rather than thrown.
                If objWSResponse Is Nothing Then
                    If objResponse Is Nothing Then
                        objResponse = New EntityWELRAVIOServices.WELRAVIOAuthenticateResponse
                    End If
                    FormatWELRAVIOCommonResponse(objResponse, Constant.EXCEPTION_NO_RESULT_AUTHENTICATE_CODE, "No Response Received from Authenticate call")
                    Return objResponse
                End If

                ' Tracking and MSO IDs in the result are the ones echoed by the service,
                ' overwriting the values sent.
                intTrackId = objWSResponse.TrackingID
                intMsoID = objWSResponse.MSOID
                objResult = New EntityWELRAVIOServices.Result
                ' When the reply carries no AuthenticateResult, the response still gets a Result
                ' object, left with its default Code and Value.
                If objWSResponse.AuthenticateResult Is Nothing = False Then
                    objResult.Code = objWSResponse.AuthenticateResult.Code
                    objResult.Value = objWSResponse.AuthenticateResult.Value
                End If
                objResponse = New EntityWELRAVIOServices.WELRAVIOAuthenticateResponse(intTrackId, intMsoID, objResult)
                Return objResponse
            Else
                ' This branch is reached with objResponse still Nothing, so a blank response is
                ' created for the error formatter to fill.
                If objResponse Is Nothing Then
                    objResponse = New EntityWELRAVIOServices.WELRAVIOAuthenticateResponse
                End If
                FormatWELRAVIOCommonResponse(objResponse, Constant.EXCEPTION_INVALID_Request_AUTHENTICATE_CODE, "Authenticate received empty Input Request object")

                Return objResponse
            End If
        Catch ex As System.Web.Services.Protocols.SoapException
            ' This handler must stay before the general Exception handler, because SoapException
            ' derives from Exception and would otherwise never reach it.
            If objResponse Is Nothing Then
                objResponse = New EntityWELRAVIOServices.WELRAVIOAuthenticateResponse
            End If
            objResponse.Exception = True
            ' The fault detail text is placed before the exception message. The friendly message
            ' below is built from the detail element's name and text instead.
            objResponse.ExceptionMessage = ex.Detail.InnerText & " " & ex.Message
            objResponse.ExceptionStackTrace = ex.StackTrace
            objResponse.DraviVio_Friendly_Messages = GetFriendlyMessage(Constant.EXCEPTION_INVALID_RESPONSE_AUTHENTICATE_CODE, ex.Detail.Name & " " & ex.Detail.InnerText)
            Return objResponse
        Catch ex As Exception
            ' Any other failure, including configuration, certificate and mapping errors, is
            ' reported with the same no-result code and text as an empty reply.
            If objResponse Is Nothing Then
                objResponse = New EntityWELRAVIOServices.WELRAVIOAuthenticateResponse
            End If
            objResponse.Exception = True
            objResponse.ExceptionMessage = ex.Message
            objResponse.ExceptionStackTrace = ex.StackTrace
            objResponse.DraviVio_Friendly_Messages = GetFriendlyMessage(Constant.EXCEPTION_NO_RESULT_AUTHENTICATE_CODE, "No Response Received from Authenticate call")
            Return objResponse
        End Try
    End Function
    ''' <summary>
    ''' Books install windows for the ordered offers. It always returns a
    ''' WELRAVIOScheduleInstallResponse. An empty reply or a non-SOAP error gives 5004, a SOAP fault
    ''' gives 5023, and a non-SUCCESS result carries the service's own code.
    ''' </summary>
    Public Overrides Function ScheduleInstall(pobjParms As DraviVio.CommonEntities.Library.IProviderParameters) As DraviVio.CommonEntities.Library.IProviderResults
        Dim objRequest As EntityWELRAVIOServices.WELRAVIOScheduleInstallRequest = Nothing
        Dim intMsoID As Integer
        Dim intTrackId As Integer
        Dim strAddrID As String

        Dim objResponse As EntityWELRAVIOServices.WELRAVIOScheduleInstallResponse = Nothing
        ' Collects the converted install-window confirmations. It stays empty when the service
        ' returns none, so the success response always carries a list.
        Dim lstResults As New List(Of EntityWELRAVIOServices.InstallWindowConfirmationType)
        Dim objWSRequest As New WSG2B.ScheduleInstall
        Dim objWSResponse As New WSG2B.ScheduleInstallResponse
        Dim uriWS As Uri
        Dim objContext As HttpContext
        Dim objCredential As System.Net.NetworkCredential
        Dim objProxyCredential As System.Net.ICredentials
        ' Stays Nothing when the request has no offer orders, in which case the WSG2B request is
        ' sent with OfferOrder unset.
        Dim objOrderOffers As WSG2B.OfferOrderInstallType() = Nothing
        Dim objInstWindows() As WSG2B.InstallWindowConfirmationType = Nothing
        Dim strItems() As String = Nothing
        Dim eItems() As WSG2B.ItemsChoiceType = Nothing
        Dim intOrderCtr As Integer = 0
        Dim intItemCtr As Integer = 0

        Try
            'get request object with all parameters
            objRequest = TryCast(pobjParms, DraviVio.CommonEntities.Library.EntityWELRAVIOServices.WELRAVIOScheduleInstallRequest)

            If objRequest IsNot Nothing Then
                ' Offer orders are converted first, before any client setup, so a mapping failure
                ' here is reported through the general catch without touching configuration.
                If objRequest.OfferOrder Is Nothing = False Then
                    ReDim objOrderOffers(objRequest.OfferOrder.Count - 1)
                    'get offersID array
                    intOrderCtr = 0
                    ' For Each gives no index, so intOrderCtr supplies the array position and
                    ' advances once per order.
                    For Each objOrders As EntityWELRAVIOServices.OfferOrderTypeWELRAVIOScheduleInstall In objRequest.OfferOrder
                        objOrderOffers(intOrderCtr) = New WSG2B.OfferOrderInstallType
                        ' Both arrays are reset on every pass so an order without Items or
                        ' ItemsElementName gets Nothing instead of the previous order's arrays.
                        strItems = Nothing
                        eItems = Nothing
                        ' Items and ItemsElementName are copied position by position into separate
                        ' arrays, so entry i of one stays paired with entry i of the other; e.g.
                        ' Items {"A","B"} with names {X,Y} keep A with X and B with Y.
                        If objOrders.Items Is Nothing = False Then
                            ReDim strItems(objOrders.Items.Count - 1)
                            intItemCtr = 0
                            For Each strItem As String In objOrders.Items
                                strItems(intItemCtr) = strItem
                                intItemCtr = intItemCtr + 1
                            Next
                        End If
                        objOrderOffers(intOrderCtr).Items = strItems

                        If objOrders.ItemsElementName Is Nothing = False Then
                            ReDim eItems(objOrders.ItemsElementName.Count - 1)
                            intItemCtr = 0
                            For Each eItem As WSG2B.ItemsChoiceType In objOrders.ItemsElementName
                                eItems(intItemCtr) = eItem
                                intItemCtr = intItemCtr + 1
                            Next
                        End If
                        objOrderOffers(intOrderCtr).ItemsElementName = eItems

                        objOrderOffers(intOrderCtr).OfferID = objOrders.OfferID
                        objOrderOffers(intOrderCtr).OrderConfirmationID = objOrders.OrderConfirmationID


                        'next order
                        intOrderCtr = intOrderCtr + 1
                    Next
                End If

                ' Tracking, MSO and address IDs are read only after the order mapping, and sent
                ' unchanged in the new WSG2B request.
                intTrackId = objRequest.TrackingID
                intMsoID = objRequest.MSOID
                strAddrID = objRequest.AddressID

                objContext = HttpContext.Current
                ' The client setup below follows the same steps as Authenticate but reads the
                ' SCHEDULEINSTALL settings; only the certificate path setting is shared.
                _wsScheduleInstall = New WSG2B.G2BV41

                uriWS = New Uri(TryCast(objContext.Application("RALMETEC_SCHEDULEINSTALLWEBSERVICE.URL"), String))
                _wsScheduleInstall.Url = uriWS.ToString
                If Convert.ToBoolean(objContext.Application("RALMETEC_SCHEDULEINSTALLWEBSERVICE.AUTHENTICATIONREQUIRED")) Then
                    objCredential = New System.Net.NetworkCredential(TryCast(objContext.Application("RALMETEC_SCHEDULEINSTALLWEBSERVICE.USER"), String), TryCast(objContext.Application("RALMETEC_SCHEDULEINSTALLWEBSERVICE.PASSWORD"), String))
                    objProxyCredential = objCredential.GetCredential(uriWS, "Basic")
                    _wsScheduleInstall.Credentials = objProxyCredential
                End If
                If objContext.Application("WELRAVIO4_1_CERTIFICATE_FILE_PATH") IsNot Nothing Then
                    If objContext.Application("WELRAVIO4_1_CERTIFICATE_FILE_PATH").ToString.Trim <> "" Then
                        _wsScheduleInstall.ClientCertificates.Add(System.Security.Cryptography.X509Certificates.X509Certificate.CreateFromCertFile(CStr(objContext.Application("WELRAVIO4_1_CERTIFICATE_FILE_PATH"))))
                    End If
                End If

                objWSRequest = New WSG2B.ScheduleInstall
                objWSRequest.AddressID = strAddrID
                objWSRequest.MSOID = intMsoID
                objWSRequest.TrackingID = intTrackId
                objWSRequest.OfferOrder = objOrderOffers
                ' This is the only network call; faults and errors are handled by the catch blocks
                ' at the end.
                objWSResponse = _wsScheduleInstall.ScheduleInstall(objWSRequest)

                ' An empty reply returns at once with an error response; none of the reply mapping
                ' below runs.
                If objWSResponse Is Nothing Then
                    If objResponse Is Nothing Then
                        objResponse = New EntityWELRAVIOServices.WELRAVIOScheduleInstallResponse
                    End If
                    FormatWELRAVIOCommonResponse(objResponse, Constant.EXCEPTION_NO_RESULT_SCHEDULEINSTALL_CODE, "No Response Received from ScheduleInstall call")
                    Return objResponse
                End If

                ' The reply's tracking and MSO IDs replace the request values. Its AddressID
                ' replaces the request's only when the service sends one, so a Nothing AddressID
                ' keeps the value sent.
                intTrackId = objWSResponse.TrackingID
                intMsoID = objWSResponse.MSOID
                If objWSResponse.AddressID Is Nothing = False Then
                    strAddrID = objWSResponse.AddressID
                End If
                If objWSResponse.InstallWindowConfirmation Is Nothing = False Then
                    objInstWindows = objWSResponse.InstallWindowConfirmation
                End If

                ' Success is an exact, case-insensitive match on the result Value, e.g. "success"
                ' passes but "SUCCESS_PARTIAL" does not; a missing ScheduleInstallResult throws
                ' here and is reported by the general catch.
                If String.Compare(objWSResponse.ScheduleInstallResult.Value, "SUCCESS", StringComparison.OrdinalIgnoreCase) <> 0 Then
                    If objResponse Is Nothing Then
                        objResponse = New EntityWELRAVIOServices.WELRAVIOScheduleInstallResponse
                    End If
                    ' On any other Value, the service's numeric code is converted to text and
                    ' passed with its Value. The method returns before install windows are mapped,
                    ' so none are reported.
                    FormatWELRAVIOCommonResponse(objResponse, CStr(objWSResponse.ScheduleInstallResult.Code), objWSResponse.ScheduleInstallResult.Value)
                    Return objResponse
                End If
                ' Each returned window becomes an entity confirmation carrying offer,
                ' confirmation, window and service-line IDs plus the follow-up message, in reply
                ' order.
                If objInstWindows Is Nothing = False Then
                    For Each objInst As WSG2B.InstallWindowConfirmationType In objInstWindows
                        lstResults.Add(New EntityWELRAVIOServices.InstallWindowConfirmationType(objInst.OfferID, objInst.InstallConfirmationID, objInst.InstallWindowID, objInst.FollowUpMessage, objInst.ServiceLineID))
                    Next
                End If
                ' The response constructor takes the windows and IDs, and Results is set
                ' afterwards from the same success result that passed the check above.
                objResponse = New EntityWELRAVIOServices.WELRAVIOScheduleInstallResponse(lstResults, intTrackId, intMsoID, strAddrID)
                objResponse.Results = New EntityWELRAVIOServices.Result(objWSResponse.ScheduleInstallResult.Code, objWSResponse.ScheduleInstallResult.Value)
                Return objResponse
            Else
                If objResponse Is Nothing Then
                    objResponse = New EntityWELRAVIOServices.WELRAVIOScheduleInstallResponse
                End If
                FormatWELRAVIOCommonResponse(objResponse, Constant.EXCEPTION_INVALID_Request_SCHEDULEINSTALL_CODE, "QueryOffersResubmit received empty Input Request object")

                Return objResponse
            End If
        Catch ex As System.Web.Services.Protocols.SoapException
            ' As in Authenticate, this handler precedes the general one because SoapException is a
            ' subclass of Exception.
            If objResponse Is Nothing Then
                objResponse = New EntityWELRAVIOServices.WELRAVIOScheduleInstallResponse
            End If
            objResponse.Exception = True
            objResponse.ExceptionMessage = ex.Detail.InnerText & " " & ex.Message
            objResponse.ExceptionStackTrace = ex.StackTrace
            ' The friendly message uses the fault detail's element name and text; ExceptionMessage
            ' above joins the detail text with the exception message.
            objResponse.DraviVio_Friendly_Messages = GetFriendlyMessage(Constant.EXCEPTION_INVALID_RESPONSE_SCHEDULEINSTALL_CODE, ex.Detail.Name & " " & ex.Detail.InnerText)
            Return objResponse
        Catch ex As Exception
            If objResponse Is Nothing Then
                objResponse = New EntityWELRAVIOServices.WELRAVIOScheduleInstallResponse
            End If
            objResponse.Exception = True
            objResponse.ExceptionMessage = ex.Message
            objResponse.ExceptionStackTrace = ex.StackTrace
            ' Every non-SOAP failure, including bad settings or a missing result, is reported with
            ' the no-result code and text.
            objResponse.DraviVio_Friendly_Messages = GetFriendlyMessage(Constant.EXCEPTION_NO_RESULT_SCHEDULEINSTALL_CODE, "No Response Received from ScheduleInstall call")
            Return objResponse
        End Try
    End Function
    ''' <summary>
    ''' Returns Nothing for a Nothing input, unlike the extension converters below, which return an
    ''' empty entity.
    ''' </summary>
    Private Function ConvertPromotion(ByVal pobjPromo As WSG2B.PromotionType) As EntityWELRAVIOServices.PromotionType
        Dim mobjPromotion As EntityWELRAVIOServices.PromotionType = Nothing

        If pobjPromo Is Nothing = False Then
            ' Each optional field travels with its Specified flag, so a consumer can tell an unset
            ' StartDate, EndDate or Value from a default one.
            mobjPromotion = New EntityWELRAVIOServices.PromotionType(pobjPromo.PromotionID, pobjPromo.Name, pobjPromo.StartDate, pobjPromo.StartDateSpecified, pobjPromo.EndDate, pobjPromo.EndDateSpecified, pobjPromo.Disclaimer, pobjPromo.Value, pobjPromo.ValueSpecified, pobjPromo.Value1)
        End If
        Return mobjPromotion
    End Function

    ''' <summary>
    ''' Builds a marketing-info entity whose bullet and text arrays are never Nothing; absent arrays
    ''' become empty ones.
    ''' </summary>
    Private Function ConvertMarketingInfo(ByVal pobjMktInfo As WSG2B.MarketingInfoType) As EntityWELRAVIOServices.MarketingInfoType
        ' Starting with zero-length arrays means a reply without bullets or texts yields empty
        ' arrays rather than Nothing.
        Dim objBullets As String() = New String() {}
        Dim objTexts As String() = New String() {}
        Dim strMain As String = String.Empty
        Dim intBulletCtr As Integer 'loop through bullets
        Dim intTextCtr As Integer   'loops through Texts
        Dim objMktInfoType As EntityWELRAVIOServices.MarketingInfoType = Nothing

        ' Each entry is copied through ToString into a new string array of the same length.
        If pobjMktInfo.Bullet Is Nothing = False Then
            ReDim objBullets(pobjMktInfo.Bullet.Length - 1)
            For intBulletCtr = 0 To pobjMktInfo.Bullet.Length - 1
                objBullets(intBulletCtr) = pobjMktInfo.Bullet(intBulletCtr).ToString
            Next
        End If

        If pobjMktInfo.Text Is Nothing = False Then
            ReDim objTexts(pobjMktInfo.Text.Length - 1)
            For intTextCtr = 0 To pobjMktInfo.Text.Length - 1
                objTexts(intTextCtr) = pobjMktInfo.Text(intTextCtr).ToString
            Next
        End If

        ' Main stays String.Empty when the reply omits it, so the entity always receives a
        ' non-null main text.
        If pobjMktInfo.Main Is Nothing = False Then
            strMain = pobjMktInfo.Main
        End If

        objMktInfoType = New EntityWELRAVIOServices.MarketingInfoType(strMain, objBullets, objTexts)
        Return objMktInfoType
    End Function
    ''' <summary>
    ''' A Nothing plan gives an entity with default values; otherwise the plan's data fields are
    ''' copied onto it.
    ''' </summary>
    Private Function ConvertDataExtension(ByVal pobjDataExt As ServicePlan) As EntityWELRAVIOServices.DataExtensionType
        Dim objDataExt As New EntityWELRAVIOServices.DataExtensionType
        If pobjDataExt Is Nothing = False Then
            objDataExt.DialUpAccess = pobjDataExt.dialupAccess
            objDataExt.DownloadSpeed = pobjDataExt.downloadSpeed
            objDataExt.DynamicIPAddresses = pobjDataExt.dynamicIPAddresses
            objDataExt.EmailAccounts = pobjDataExt.emailAccounts
            objDataExt.Requirements = pobjDataExt.Requirements
            ' The service line ID is the string form of the plan's ServiceType.
            objDataExt.ServiceLineID = pobjDataExt.ServiceType.ToString
            objDataExt.StaticIPAddresses = pobjDataExt.staticIPAddresses
            objDataExt.UploadSpeed = pobjDataExt.uploadSpeed
            objDataExt.Webspace = pobjDataExt.webspace

            objDataExt.ServiceLineID = pobjDataExt.ServiceType.ToString
            objDataExt.Requirements = pobjDataExt.Requirements

        End If
        Return objDataExt
    End Function
    ''' <summary>
    ''' A Nothing plan gives a default voice entity; otherwise pricing, calling-feature flags,
    ''' service line and requirements are copied.
    ''' </summary>
    Private Function ConvertVoiceExtension(ByVal pobjVoiceExt As ServicePlan) As EntityWELRAVIOServices.VoiceExtensionType
        Dim objVoiceExt As New EntityWELRAVIOServices.VoiceExtensionType
        If pobjVoiceExt Is Nothing = False Then
            objVoiceExt.AdditionalLinePrice = pobjVoiceExt.additionalLinePrice
            objVoiceExt.Includes3WayCalling = pobjVoiceExt.includes3WayCalling
            objVoiceExt.IncludesCallerID = pobjVoiceExt.includesCallerID
            objVoiceExt.IncludesCallerIDWithCallWaiting = pobjVoiceExt.includesCallerIDWithCallWaiting
            objVoiceExt.IncludesCallReturn = pobjVoiceExt.includesCallReturn
            objVoiceExt.IncludesCallWaiting = pobjVoiceExt.includesCallWaiting
            objVoiceExt.InternationalPrice = pobjVoiceExt.internationalPrice
            objVoiceExt.LongDistanceCharges = pobjVoiceExt.longDistanceCharges
            ' Only the long-distance minutes pass through DefaultString; every other field is
            ' assigned as it stands.
            objVoiceExt.LongDistanceMinutes = DefaultString(pobjVoiceExt.longDistanceMinutes)

            objVoiceExt.ServiceLineID = pobjVoiceExt.ServiceType.ToString
            objVoiceExt.VoiceMailPrice = pobjVoiceExt.voiceMailPrice
            objVoiceExt.Requirements = pobjVoiceExt.Requirements

        End If
        Return objVoiceExt
    End Function
    ''' <summary>
    ''' A Nothing plan gives a default video entity; otherwise only category, channels, service line
    ''' and requirements are copied.
    ''' </summary>
    Private Function ConvertVideoExtension(ByVal pobjVideoExt As ServicePlan) As EntityWELRAVIOServices.VideoExtensionType
        Dim objVideoExt As New EntityWELRAVIOServices.VideoExtensionType

        If pobjVideoExt Is Nothing = False Then
            objVideoExt.Category = pobjVideoExt.VideoCategory
            objVideoExt.Channels = pobjVideoExt.channels

            objVideoExt.ServiceLineID = pobjVideoExt.ServiceType.ToString
            objVideoExt.Requirements = pobjVideoExt.Requirements

        End If

        Return objVideoExt
    End Function

    ''' <summary>
    ''' Converts the entity hardware list into the WSG2B array; a Nothing or empty list returns
    ''' Nothing, not a zero-length array.
    ''' </summary>
    Private Function ConvertCustomerHardware(ByVal plstCustHardware As List(Of EntityWELRAVIOServices.CustomerHardwareType)) As WSG2B.CustomerHardwareType()
        Dim objCustHardwares As WSG2B.CustomerHardwareType() = Nothing
        Dim intCustHwCtr As Integer

        If plstCustHardware Is Nothing = False AndAlso plstCustHardware.Count > 0 Then
            ReDim objCustHardwares(plstCustHardware.Count - 1)
            For intCustHwCtr = 0 To plstCustHardware.Count - 1
                objCustHardwares(intCustHwCtr) = New WSG2B.CustomerHardwareType
                ' The category is converted by Convert_ToWSHWCategory, and CategorySpecified is
                ' copied as given, so the WSG2B side sends Category only when the entity marked it
                ' specified.
                objCustHardwares(intCustHwCtr).Category = Convert_ToWSHWCategory(plstCustHardware(intCustHwCtr).Category)
                objCustHardwares(intCustHwCtr).CategorySpecified = plstCustHardware(intCustHwCtr).CategorySpecified
                ' MAC address and serial number are set only when present; otherwise the WSG2B
                ' fields keep their defaults.
                If plstCustHardware(intCustHwCtr).MACAddress Is Nothing = False Then
                    objCustHardwares(intCustHwCtr).MACAddress = plstCustHardware(intCustHwCtr).MACAddress
                End If
                If plstCustHardware(intCustHwCtr).SerialNumber Is Nothing = False Then
                    objCustHardwares(intCustHwCtr).SerialNumber = plstCustHardware(intCustHwCtr).SerialNumber
                End If
            Next
        End If

        Return objCustHardwares
    End Function

    ''' <summary>
    ''' Splits the customization's mixed Items array into four dictionaries keyed by each item's
    ''' original position, then wraps them with the customization's ID, name, category and
    ''' description.
    ''' </summary>
    Private Function ConvertCustomization(pobjCustomization As WSG2B.CustomizationType) As EntityWELRAVIOServices.CustomizationTypeQueryOffers
        Dim mobjCustomization As EntityWELRAVIOServices.CustomizationTypeQueryOffers = Nothing
        Dim mobjItems() As Object = Nothing
        Dim mintCtr As Integer
        Dim mstrName As String = String.Empty
        Dim menuCategory As EntityWELRAVIOServices.CustomizationCategoryEnum = EntityWELRAVIOServices.CustomizationCategoryEnum.m_Other
        ' Keys are positions in Items, so together the four dictionaries keep item order.
        ' Positions of Nothing items appear in none of them.
        Dim mintItems As New Dictionary(Of Integer, Integer)
        Dim mselItems As New Dictionary(Of Integer, EntityWELRAVIOServices.SelectionType)
        Dim mtextItems As New Dictionary(Of Integer, EntityWELRAVIOServices.InputTextType)
        Dim mnumItems As New Dictionary(Of Integer, EntityWELRAVIOServices.InputNumberType)


        ' Example: Items {5, InputTextType, Nothing, SelectionType} gives IntItems {0:5},
        ' InputTextItems {1:…} and SelTypeItems {3:…}, with position 2 absent.
        If pobjCustomization.Items Is Nothing = False Then
            ReDim mobjItems(pobjCustomization.Items.Length - 1)
            For mintCtr = 0 To pobjCustomization.Items.Length - 1
                ' Nothing entries are skipped. An entry of any type other than Integer,
                ' InputTextType, InputNumberType or SelectionType raises an exception naming that
                ' type.
                If pobjCustomization.Items(mintCtr) Is Nothing = False Then
                    mobjItems(mintCtr) = pobjCustomization.Items(mintCtr)
                    'MANAGE THE DIFFERENT TYPES THAT COULD BE CONTAINED IN THE INPUT PARAMETERS
                    If mobjItems(mintCtr).GetType.FullName = GetType(Integer).FullName Then
                        'Integer
                        mintItems.Add(mintCtr, Convert.ToInt32(mobjItems(mintCtr)))
                    ElseIf mobjItems(mintCtr).GetType.Name = GetType(WSG2B.InputTextType).Name Then
                        'InputTextType
                        mtextItems.Add(mintCtr, ConvertInputText(TryCast(mobjItems(mintCtr), WSG2B.InputTextType)))
                    ElseIf mobjItems(mintCtr).GetType.Name = GetType(WSG2B.InputNumberType).Name Then
                        'InputNumberType
                        mnumItems.Add(mintCtr, ConvertInputNumber(TryCast(mobjItems(mintCtr), WSG2B.InputNumberType)))
                    ElseIf mobjItems(mintCtr).GetType.Name = GetType(WSG2B.SelectionType).Name Then
                        'SelectionType
                        mselItems.Add(mintCtr, ConvertSelectionType(TryCast(mobjItems(mintCtr), WSG2B.SelectionType)))
                    Else
                        'MANAGE NOT VALID OPTIONS
                        Throw New Exception(MethodBase.GetCurrentMethod().Name & " method found a problem with Item in Customization Collection in not of a valid type. The type was " & mobjItems(mintCtr).GetType.FullName)
                    End If

                End If
            Next
        End If
        ' The name goes through DefaultString, and the category goes through
        ' ConvertCustomizationCategory; the description is passed straight through.
        mstrName = DefaultString(pobjCustomization.Name)
        menuCategory = ConvertCustomizationCategory(pobjCustomization.Category)
        mobjCustomization = New EntityWELRAVIOServices.CustomizationTypeQueryOffers(pobjCustomization.CustomizationID, mstrName, menuCategory, pobjCustomization.Description)

        mobjCustomization.IntItems = mintItems
        mobjCustomization.InputNumberItems = mnumItems
        mobjCustomization.InputTextItems = mtextItems
        mobjCustomization.SelTypeItems = mselItems

        Return mobjCustomization
    End Function

    ''' <summary>
    ''' Copies Max, Min and Required onto a new entity; a Nothing input returns that entity with its
    ''' defaults rather than Nothing.
    ''' </summary>
    Private Function ConvertInputNumber(pobj As WSG2B.InputNumberType) As EntityWELRAVIOServices.InputNumberType
        Dim mobjInputNumberType As New EntityWELRAVIOServices.InputNumberType
        If pobj Is Nothing = False Then
            mobjInputNumberType.Max = pobj.Max
            mobjInputNumberType.Min = pobj.Min
            mobjInputNumberType.Required = pobj.Required
        End If

        Return mobjInputNumberType
    End Function


End Class
