' Adapts order, payment and location requests to SOAP calls on the CSG and ICOMS services and on a
' location service, then maps each answer back into the shared entity types. Each public method
' follows the same path. It casts the generic parameter object to its request type and builds the
' web request through Build* helpers defined elsewhere in the partial class. It then points a
' newly created service client at a URL read from HttpContext.Current.Application and makes the
' call. A missing response, a missing Result or a non-Success return code is turned into a thrown
' exception. Every method catches all exceptions and returns its response object with Exception,
' ExceptionMessage and ExceptionStackTrace set, so callers must check the Exception flag. An
' active HTTP context is required, and the client and Credentials members are class-level and
' overwritten by each call.
Imports System.Web
Imports DraviVio.CommonEntities.Library
Imports DraviVio.CommonEntities.Library.EntityEBSServices
Imports WSCSG_Payment = EBSServicesProvider.WSCSG_Payment
Imports WSICOMS_CustomerAccount = EBSServicesProvider.WSICOMS_CustomerAccount

Partial Public Class ProviderManager
    Inherits DraviVio.CommonEntities.Library.IEBSServicesProvider

    'ICOMS Service

    Public Overrides Function GetOrderCSG(ByVal obj As DraviVio.CommonEntities.Library.IProviderParameters) As DraviVio.CommonEntities.Library.IProviderResults
        ' Fetches orders for a customer and location from the CSG order service and returns them
        ' as a GetOrdersResponseCSG.
        Dim objParam As GetOrdersRequestCSG
        ' Created before the Try so the Catch block always has an object to flag, even when the
        ' cast or the service call fails first.
        Dim objResults As New GetOrdersResponseCSG
        Try
            ' This is an implicit narrowing conversion. An obj of another type throws
            ' InvalidCastException, which the Catch turns into an error response. A Nothing obj
            ' passes through and reaches the Invalid Input branch.
            objParam = obj
            If (objParam IsNot Nothing) Then
                Dim wsReqGetOrders As New WSCSG_Order.GetOrdersRequest
                ' The header is optional; when it is absent, the request keeps whatever header the
                ' new request object was created with.
                If objParam.CsgHeaderInfo IsNot Nothing Then
                    wsReqGetOrders.CsgHeaderInfo = BuildCsgHeaderInfo(objParam.CsgHeaderInfo)
                End If

                ' Translates between the entity enum and the web service's own enum by member
                ' name, not by numeric value, so the two need not share ordinals. A value matching
                ' none of the four cases leaves OrderClass as the new request object holds it.
                Select Case objParam.OrderClass
                    Case EntityEBSServices.GetOrdersOrderClass.NotSpecified
                        wsReqGetOrders.OrderClass = WSCSG_Order.GetOrdersOrderClass.NotSpecified
                    Case EntityEBSServices.GetOrdersOrderClass.ServiceRequest
                        wsReqGetOrders.OrderClass = WSCSG_Order.GetOrdersOrderClass.ServiceRequest
                    Case EntityEBSServices.GetOrdersOrderClass.SpecialRequest
                        wsReqGetOrders.OrderClass = WSCSG_Order.GetOrdersOrderClass.SpecialRequest
                    Case EntityEBSServices.GetOrdersOrderClass.TroubleCall
                        wsReqGetOrders.OrderClass = WSCSG_Order.GetOrdersOrderClass.TroubleCall
                End Select

                ' Same name-by-name translation as OrderClass; an unmatched status is simply not
                ' copied.
                Select Case objParam.OrderStatus
                    Case EntityEBSServices.GetOrdersOrderStatus.Cancelled
                        wsReqGetOrders.OrderStatus = WSCSG_Order.GetOrdersOrderStatus.Cancelled
                    Case EntityEBSServices.GetOrdersOrderStatus.Completed
                        wsReqGetOrders.OrderStatus = WSCSG_Order.GetOrdersOrderStatus.Completed
                    Case EntityEBSServices.GetOrdersOrderStatus.NotSpecified
                        wsReqGetOrders.OrderStatus = WSCSG_Order.GetOrdersOrderStatus.NotSpecified
                    Case EntityEBSServices.GetOrdersOrderStatus.Open
                        wsReqGetOrders.OrderStatus = WSCSG_Order.GetOrdersOrderStatus.Open
                End Select

                ' Identifiers are copied as they are, with no validation here, so the service
                ' decides what an empty id means.
                wsReqGetOrders.CustomerId = objParam.CustomerId
                wsReqGetOrders.LocationId = objParam.LocationId

                ' A new client is created on every call and stored in a class-level member, so
                ' that member always refers to the most recent call's client.
                wsCSGOrder = New WSCSG_Order.OrderServicePort
                ' The endpoint is read from application state on every call. If the entry is
                ' missing, New Uri receives Nothing and throws, which surfaces as an error
                ' response. AbsoluteUri returns the normalised form of the address, for example
                ' with the scheme and host lower-cased.
                wsCSGOrder.Url = New System.Uri(CType(HttpContext.Current.Application.Item(Constant.EBSSERVICESPROVIDER_CSGORDERWEBSERVICE_URL), String)).AbsoluteUri
                Dim wsResGetOrders As WSCSG_Order.GetOrdersResponse = wsCSGOrder.GetOrders(wsReqGetOrders)

                ' Three guards run in order: no response, no Result block, then a return code
                ' other than Success. The order matters because the third guard reads
                ' Result.ReturnCode and would throw a NullReferenceException if it ran first.
                If wsResGetOrders Is Nothing Then
                    Throw New Exception("Web service did not return any data")
                End If
                If wsResGetOrders.Result Is Nothing Then
                    Throw New Exception("Web service did not return any data")
                End If
                If wsResGetOrders.Result.ReturnCode <> WSCSG_Order.ResultReturnCode.Success Then
                    ' The message becomes the enum member's name, so ExceptionMessage carries the
                    ' service's return code as text.
                    Throw New Exception(wsResGetOrders.Result.ReturnCode.ToString)
                End If

                If wsResGetOrders IsNot Nothing Then
                    ' Replaces the pre-built response with a fresh one, so only mapped service
                    ' data is returned.
                    objResults = New EntityEBSServices.GetOrdersResponseCSG
                    If wsResGetOrders.Result IsNot Nothing Then
                        objResults.Result = BuildResult(wsResGetOrders.Result)
                    End If
                    ' A successful call with no GetOrdersResult yields a response whose
                    ' GetOrdersResult is left unset, not an error.
                    If wsResGetOrders.GetOrdersResult IsNot Nothing Then
                        objResults.GetOrdersResult = BuildOrderInfo(wsResGetOrders.GetOrdersResult)
                    End If
                    Return objResults
                Else
                    Throw New Exception("Web service did not return any data")
                End If
            Else
                ' Reached when obj is Nothing; the caller sees this text through ExceptionMessage.
                Throw New Exception("Invalid Input")
            End If

        Catch ex As Exception
            ' Errors are reported, not rethrown. Only the message and the stack trace text are
            ' kept, so the exception type and any inner exception do not reach the caller.
            objResults.Exception = True
            objResults.ExceptionMessage = ex.Message
            objResults.ExceptionStackTrace = ex.StackTrace
            Return objResults
        Finally
        End Try
    End Function

    ''' <summary>
    ''' ICOMS counterpart of GetOrderCSG. It selects orders by account, check-in status and work
    ''' order number, with the same guard and error-reporting path.
    ''' </summary>
    Public Overrides Function GetOrderICOMS(ByVal obj As DraviVio.CommonEntities.Library.IProviderParameters) As DraviVio.CommonEntities.Library.IProviderResults
        Dim objParam As GetOrdersRequestICOMS
        Dim objResults As New GetOrdersResponseICOMS
        Try
            objParam = obj
            If (objParam IsNot Nothing) Then
                Dim wsReqGetOrders As New WSICOMS_Order.GetOrdersRequest
                ' Unlike the other header mappings in this file, this one has no null check, so a
                ' Nothing IcomsHeaderInfo is handed straight to BuildIcomsHeaderInfo.
                wsReqGetOrders.IcomsHeaderInfo = BuildIcomsHeaderInfo(objParam.IcomsHeaderInfo)
                wsReqGetOrders.AccountId = objParam.AccountId
                wsReqGetOrders.OrderCheckInStatus = objParam.OrderCheckInStatus
                wsReqGetOrders.WorkOrderNumber = objParam.WorkOrderNumber

                wsICOMSOrder = New WSICOMS_Order.OrderServicePort
                ' Same per-call endpoint lookup as GetOrderCSG, using its own application key; no
                ' credentials are attached to this client.
                wsICOMSOrder.Url = New System.Uri(CType(HttpContext.Current.Application.Item(Constant.EBSSERVICESPROVIDER_ICOMSORDERWEBSERVICE_URL), String)).AbsoluteUri
                Dim wsResGetOrders As WSICOMS_Order.GetOrdersResponse = wsICOMSOrder.GetOrders(wsReqGetOrders)
                If wsResGetOrders Is Nothing Then
                    Throw New Exception("Web service did not return any data")
                End If
                If wsResGetOrders.Result Is Nothing Then
                    Throw New Exception("Web service did not return any data")
                End If
                If wsResGetOrders.Result.ReturnCode <> WSICOMS_Order.ResultReturnCode.Success Then
                    Throw New Exception(wsResGetOrders.Result.ReturnCode.ToString)
                End If

                If wsResGetOrders IsNot Nothing Then
                    objResults = New EntityEBSServices.GetOrdersResponseICOMS
                    If wsResGetOrders.Result IsNot Nothing Then
                        objResults.Result = BuildResult(wsResGetOrders.Result)
                    End If
                    If wsResGetOrders.GetOrdersResult IsNot Nothing Then
                        ' Mapped by BuildGetOrdersResult rather than BuildOrderInfo, since the
                        ' ICOMS result type differs from the CSG one.
                        objResults.GetOrdersResult = BuildGetOrdersResult(wsResGetOrders.GetOrdersResult)
                    End If
                    Return objResults
                Else
                    Throw New Exception("Web service did not return any data")
                End If
            Else
                Throw New Exception("Invalid Input")
            End If
        Catch ex As Exception
            objResults.Exception = True
            objResults.ExceptionMessage = ex.Message
            objResults.ExceptionStackTrace = ex.StackTrace
            Return objResults
        Finally
        End Try
    End Function

    ''' <summary>
    ''' Submits a card payment to the CSG payment service. Input is checked before the client is
    ''' built, so a Nothing obj skips the application-state reads entirely.
    ''' </summary>
    Public Overrides Function AddCardPaymentCSG(ByVal obj As DraviVio.CommonEntities.Library.IProviderParameters) As DraviVio.CommonEntities.Library.IProviderResults
        Dim _Params As AddCardPaymentRequestCSG
        Dim objResults As New AddCardPaymentResponseCSG
        Try
            'Custom Code here
            _Params = obj

            If (_Params IsNot Nothing) Then

                Dim wsReq As New WSCSG_Payment.AddCardPaymentRequest


                If _Params.CsgHeaderInfo IsNot Nothing Then
                    wsReq.CsgHeaderInfo = BuildCsgHeaderInfoPayment(_Params.CsgHeaderInfo)
                End If

                ' Both header and payment are optional. A request without Payment is still sent,
                ' and the service's answer decides the outcome.
                If _Params.Payment IsNot Nothing Then
                    wsReq.Payment = BuildCardPaymentRequest(_Params.Payment)
                End If


                Dim _appContext = Web.HttpContext.Current

                wsCSGPayment = New WSCSG_Payment.PaymentServicePort
                ' The application value is an Object passed to New Uri through late binding; a
                ' missing entry throws before any call is made.
                Dim CSGWebServiceURI As New System.Uri(_appContext.Application("EBSSERVICESPROVIDER_CSGPAYMENTWEBSERVICE.URL"))
                wsCSGPayment.Url = CSGWebServiceURI.AbsoluteUri
                ' With PreAuthenticate on, the client sends the authorization header with later
                ' requests to this URI instead of waiting for each challenge.
                wsCSGPayment.PreAuthenticate = True
                ' The flag is converted from Object to Boolean. A missing entry converts to False,
                ' so the call goes out without credentials. A stored string such as "True"
                ' converts to True.
                If _appContext.Application("EBSSERVICESPROVIDER_CSGPAYMENTWEBSERVICE.AUTHENTICATIONREQUIRED") Then
                    Dim Credential As System.Net.NetworkCredential = New System.Net.NetworkCredential(_appContext.Application("EBSSERVICESPROVIDER_CSGPAYMENTWEBSERVICE_USER").ToString(), _appContext.Application("EBSSERVICESPROVIDER_CSGPAYMENTWEBSERVICE.PASSWORD").ToString())
                    ' GetCredential on a NetworkCredential returns that same credential. It is
                    ' stored in the class-level Credentials member as well as on the client, so
                    ' that member holds whatever the most recent call set.
                    Credentials = Credential.GetCredential(CSGWebServiceURI, "Basic")
                    wsCSGPayment.Credentials = Credentials
                End If


                ' The call is synchronous. SOAP faults and transport errors throw here and are
                ' reported by the Catch like any other failure.
                Dim _result As WSCSG_Payment.AddCardPaymentResponse = wsCSGPayment.AddCardPayment(wsReq)

                If _result Is Nothing Then
                    Throw New Exception("Web service did not return any data")
                End If
                If _result.Result Is Nothing Then
                    Throw New Exception("Web service did not return any data")
                End If
                If _result.Result.ReturnCode <> WSCSG_Payment.ResultReturnCode.Success Then
                    ' Unlike the order lookups, the message comes from ExceptionInfo.Message, so a
                    ' failing response needs an ExceptionInfo block. Without one, the caller
                    ' receives the NullReferenceException's own message instead.
                    Throw New Exception(_result.Result.ExceptionInfo.Message)
                End If


                If _result IsNot Nothing Then
                    'Custom Code here
                    objResults = New EntityEBSServices.AddCardPaymentResponseCSG
                    If _result.Result IsNot Nothing Then
                        objResults.Result = BuildResult(_result.Result)
                    End If

                    If _result.Payment IsNot Nothing Then
                        ' Mapped with BuildCardPaymentResponse, the response-side counterpart of
                        ' BuildCardPaymentRequest used on the way out.
                        objResults.Payment = BuildCardPaymentResponse(_result.Payment)
                    End If

                    Return objResults
                Else
                    Throw New Exception("Web service did not return any data")
                End If
            Else
                Throw New Exception("Invalid Input")
            End If

        Catch ex As Exception
            objResults.Exception = True
            objResults.ExceptionMessage = ex.Message
            objResults.ExceptionStackTrace = ex.StackTrace
            Return objResults
        Finally
        End Try
    End Function

    ''' <summary>
    ''' ICOMS card payment, sent through the customer account service. Its shape matches
    ''' AddCardPaymentCSG, including the guard order and error reporting.
    ''' </summary>
    Public Overrides Function AddCardPaymentICOMS(ByVal obj As DraviVio.CommonEntities.Library.IProviderParameters) As DraviVio.CommonEntities.Library.IProviderResults
        Dim _Params As AddCardPaymentRequestICOMS
        Dim objResults As New AddCardPaymentResponseICOMS
        Try
            'Custom Code here
            _Params = obj

            If (_Params IsNot Nothing) Then
                Dim wsReq As New WSICOMS_CustomerAccount.AddCardPaymentRequest

                If _Params.IcomsHeaderInfo IsNot Nothing Then
                    ' Uses the account-specific header builder, since this request type belongs to
                    ' the customer account service rather than the order service.
                    wsReq.IcomsHeaderInfo = BuildIcomsHeaderInfoAccount(_Params.IcomsHeaderInfo)
                End If

                If _Params.CardPayment IsNot Nothing Then
                    wsReq.CardPayment = BuildCardPayment(_Params.CardPayment)
                End If

                Dim _appContext = Web.HttpContext.Current

                wsICOMSPayment = New WSICOMS_CustomerAccount.AccountServicePort
                Dim ICOMSWebServiceURI As New System.Uri(_appContext.Application("EBSSERVICESPROVIDER_ICOMSACCOUNTWEBSERVICE.URL"))
                wsICOMSPayment.Url = ICOMSWebServiceURI.AbsoluteUri
                wsICOMSPayment.PreAuthenticate = True
                ' Same credential logic as the CSG payment path, driven by the ICOMS account keys.
                If _appContext.Application("EBSSERVICESPROVIDER_ICOMSACCOUNTWEBSERVICE.AUTHENTICATIONREQUIRED") Then
                    Dim Credential As System.Net.NetworkCredential = New System.Net.NetworkCredential(_appContext.Application("EBSSERVICESPROVIDER_ICOMSACCOUNTWEBSERVICE.USER").ToString(), _appContext.Application("EBSSERVICESPROVIDER_ICOMSACCOUNTWEBSERVICE.PASSWORD").ToString())
                    Credentials = Credential.GetCredential(ICOMSWebServiceURI, "Basic")
                    wsICOMSPayment.Credentials = Credentials
                End If

                Dim _result As WSICOMS_CustomerAccount.AddCardPaymentResponse = wsICOMSPayment.AddCardPayment(wsReq)

                If _result Is Nothing Then
                    Throw New Exception("Web service did not return any data")
                End If
                If _result.Result Is Nothing Then
                    Throw New Exception("Web service did not return any data")
                End If
                If _result.Result.ReturnCode <> WSICOMS_CustomerAccount.ResultReturnCode.Success Then
                    ' As with the CSG payment, a failure without ExceptionInfo is reported through
                    ' the resulting NullReferenceException's message.
                    Throw New Exception(_result.Result.ExceptionInfo.Message)
                End If


                If _result IsNot Nothing Then
                    'Custom Code here
                    objResults = New EntityEBSServices.AddCardPaymentResponseICOMS
                    If _result.Result IsNot Nothing Then
                        objResults.Result = BuildResult(_result.Result)
                    End If

                    If _result.CardPayment IsNot Nothing Then
                        ' The single CardPayment returned by the service is mapped by
                        ' BuildCardPaymentSingleResult.
                        objResults.CardPayment = BuildCardPaymentSingleResult(_result.CardPayment)
                    End If

                    Return objResults
                Else
                    Throw New Exception("Web service did not return any data")
                End If
            Else
                Throw New Exception("Invalid Input")
            End If

        Catch ex As Exception
            objResults.Exception = True
            objResults.ExceptionMessage = ex.Message
            objResults.ExceptionStackTrace = ex.StackTrace
            Return objResults
        Finally
        End Try
    End Function

    Public Overrides Function AddEFTPaymentCSG(ByVal obj As DraviVio.CommonEntities.Library.IProviderParameters) As DraviVio.CommonEntities.Library.IProviderResults
        Dim _Params As AddEFTPaymentRequestCSG
        Dim objResults As New AddEFTPaymentResponseCSG
        Try
            ' Here the client and credentials are set up before obj is checked. Even a Nothing or
            ' mistyped obj therefore causes application-state reads, and a missing URL entry is
            ' reported ahead of the Invalid Input message.
            Dim _appContext = Web.HttpContext.Current

            wsCSGPayment = New WSCSG_Payment.PaymentServicePort
            Dim CSGWebServiceURI As New System.Uri(_appContext.Application("EBSSERVICESPROVIDER_CSGPAYMENTWEBSERVICE.URL"))
            wsCSGPayment.Url = CSGWebServiceURI.AbsoluteUri
            wsCSGPayment.PreAuthenticate = True
            If _appContext.Application("EBSSERVICESPROVIDER_CSGPAYMENTWEBSERVICE.AUTHENTICATIONREQUIRED") Then
                Dim Credential As System.Net.NetworkCredential = New System.Net.NetworkCredential(_appContext.Application("EBSSERVICESPROVIDER_CSGPAYMENTWEBSERVICE_USER").ToString(), _appContext.Application("EBSSERVICESPROVIDER_CSGPAYMENTWEBSERVICE.PASSWORD").ToString())
                Credentials = Credential.GetCredential(CSGWebServiceURI, "Basic")
                wsCSGPayment.Credentials = Credentials
            End If


            'Custom Code here
            _Params = obj

            If (_Params IsNot Nothing) Then

                Dim wsReq As New WSCSG_Payment.AddEFTPaymentRequest


                If _Params.CsgHeaderInfo IsNot Nothing Then
                    wsReq.CsgHeaderInfo = BuildCsgHeaderInfoPayment(_Params.CsgHeaderInfo)
                End If

                If _Params.Payment IsNot Nothing Then
                    ' EFT payments are built with BuildEFTPaymentRequest; otherwise the request
                    ' mirrors AddCardPaymentCSG.
                    wsReq.Payment = BuildEFTPaymentRequest(_Params.Payment)
                End If

                Dim _result As WSCSG_Payment.AddEFTPaymentResponse = wsCSGPayment.AddEFTPayment(wsReq)

                If _result Is Nothing Then
                    Throw New Exception("Web service did not return any data")
                End If
                If _result.Result Is Nothing Then
                    Throw New Exception("Web service did not return any data")
                End If
                If _result.Result.ReturnCode <> WSCSG_Payment.ResultReturnCode.Success Then
                    Throw New Exception(_result.Result.ExceptionInfo.Message)
                End If

                If _result IsNot Nothing Then
                    'Custom Code here
                    objResults = New EntityEBSServices.AddEFTPaymentResponseCSG
                    If _result.Result IsNot Nothing Then
                        objResults.Result = BuildResult(_result.Result)
                    End If

                    If _result.Payment IsNot Nothing Then
                        ' Mapped with BuildEFTPaymentResponse; a missing Payment in a successful
                        ' answer leaves the field unset.
                        objResults.Payment = BuildEFTPaymentResponse(_result.Payment)
                    End If

                    Return objResults
                Else
                    Throw New Exception("Web service did not return any data")
                End If
            Else
                Throw New Exception("Invalid Input")
            End If

        Catch ex As Exception
            objResults.Exception = True
            objResults.ExceptionMessage = ex.Message
            objResults.ExceptionStackTrace = ex.StackTrace
            Return objResults
        Finally
        End Try
    End Function

    ''' <summary>
    ''' ICOMS EFT payment through the account service. It uses the same setup-before-validation
    ''' order as AddEFTPaymentCSG.
    ''' </summary>
    Public Overrides Function AddEFTPaymentICOMS(ByVal obj As DraviVio.CommonEntities.Library.IProviderParameters) As DraviVio.CommonEntities.Library.IProviderResults
        Dim _Params As AddEFTPaymentRequestICOMS
        Dim objResults As New AddEFTPaymentResponseICOMS
        Try
            Dim _appContext = Web.HttpContext.Current

            wsICOMSPayment = New WSICOMS_CustomerAccount.AccountServicePort
            Dim ICOMSWebServiceURI As New System.Uri(_appContext.Application("EBSSERVICESPROVIDER_ICOMSACCOUNTWEBSERVICE.URL"))
            wsICOMSPayment.Url = ICOMSWebServiceURI.AbsoluteUri
            wsICOMSPayment.PreAuthenticate = True
            If _appContext.Application("EBSSERVICESPROVIDER_ICOMSACCOUNTWEBSERVICE.AUTHENTICATIONREQUIRED") Then
                Dim Credential As System.Net.NetworkCredential = New System.Net.NetworkCredential(_appContext.Application("EBSSERVICESPROVIDER_ICOMSACCOUNTWEBSERVICE.USER").ToString(), _appContext.Application("EBSSERVICESPROVIDER_ICOMSACCOUNTWEBSERVICE.PASSWORD").ToString())
                Credentials = Credential.GetCredential(ICOMSWebServiceURI, "Basic")
                wsICOMSPayment.Credentials = Credentials
            End If

            'Custom Code here
            _Params = obj

            If (_Params IsNot Nothing) Then
                Dim wsReq As New WSICOMS_CustomerAccount.AddEFTPaymentRequest

                If _Params.IcomsHeaderInfo IsNot Nothing Then
                    wsReq.IcomsHeaderInfo = BuildIcomsHeaderInfoAccount(_Params.IcomsHeaderInfo)
                End If

                If _Params.EFTPayment IsNot Nothing Then
                    ' The EFT detail is optional; when absent, the request is sent with only the
                    ' header.
                    wsReq.EFTPayment = BuildEFTPayment(_Params.EFTPayment)
                End If


                Dim _result As WSICOMS_CustomerAccount.AddEFTPaymentResponse = wsICOMSPayment.AddEFTPayment(wsReq)

                If _result Is Nothing Then
                    Throw New Exception("Web service did not return any data")
                End If
                If _result.Result Is Nothing Then
                    Throw New Exception("Web service did not return any data")
                End If
                If _result.Result.ReturnCode <> WSICOMS_CustomerAccount.ResultReturnCode.Success Then
                    Throw New Exception(_result.Result.ExceptionInfo.Message)
                End If

                If _result IsNot Nothing Then
                    'Custom Code here
                    objResults = New EntityEBSServices.AddEFTPaymentResponseICOMS
                    If _result.Result IsNot Nothing Then
                        objResults.Result = BuildResult(_result.Result)
                    End If

                    If _result.EFTPayment IsNot Nothing Then
                        ' The returned single EFTPayment is mapped by BuildEFTPaymentSingleResult.
                        objResults.EFTPayment = BuildEFTPaymentSingleResult(_result.EFTPayment)
                    End If

                    Return objResults
                Else
                    Throw New Exception("Web service did not return any data")
                End If
            Else
                Throw New Exception("Invalid Input")
            End If

        Catch ex As Exception
            objResults.Exception = True
            objResults.ExceptionMessage = ex.Message
            objResults.ExceptionStackTrace = ex.StackTrace
            Return objResults
        Finally
        End Try
    End Function

    ''' <summary>
    ''' Looks up a service location by telephone number. It returns the address as a one-element
    ''' array together with the mapped result.
    ''' </summary>
    Public Overrides Function GetLocationByPhone(ByVal obj As DraviVio.CommonEntities.Library.IProviderParameters) As DraviVio.CommonEntities.Library.IProviderResults

        Dim _Params As WS_Location.GetLocationByPhoneRequest = New WS_Location.GetLocationByPhoneRequest
        Dim objReturn As EntityEBSServices.GetLocationByPhoneResponse
        Dim objParam As EntityEBSServices.GetLocationByPhoneRequest
        Dim _Result As WS_Location.GetLocationByPhoneResponse = New WS_Location.GetLocationByPhoneResponse
        objReturn = New EntityEBSServices.GetLocationByPhoneResponse
        ' Filled only when the service returns LocationDetails; otherwise Address stays unset on
        ' the response.
        Dim locAddr As New EntityEBSServices.AccountCriteriaCustomerAddress

        Try
            ' There is no Nothing check here. A Nothing obj reaches the Telephone assignment and
            ' throws NullReferenceException, which the Catch reports.
            objParam = obj

            Dim _appContext = HttpContext.Current
            wsLocation = New WS_Location.LocationServiceSchemaPort
            Dim LocationWebServiceURI As New Uri(_appContext.Application("EBSSERVICESPROVIDER_LOCATIONWEBSERVICE.URL"))
            wsLocation.Url = LocationWebServiceURI.AbsoluteUri
            wsLocation.PreAuthenticate = True

            If _appContext.Application("EBSSERVICESPROVIDER_LOCATIONWEBSERVICE.AUTHENTICATIONREQUIRED") Then
                ' Only this client turns off default credentials explicitly, so the Basic
                ' credential built below is the one sent.
                wsLocation.UseDefaultCredentials = False
                Dim Credential As System.Net.NetworkCredential = New System.Net.NetworkCredential(_appContext.Application("EBSSERVICESPROVIDER_LOCATIONWEBSERVICE.USER").ToString(), _appContext.Application("EBSSERVICESPROVIDER_LOCATIONWEBSERVICE.PASSWORD").ToString())
                Credentials = Credential.GetCredential(LocationWebServiceURI, "Basic")
                wsLocation.Credentials = Credentials
            End If

            ' TelephoneNumber is passed through unchanged, so any formatting the service expects
            ' must already be applied by the caller.
            _Params.Telephone = objParam.TelephoneNumber

            _Result = wsLocation.GetLocationByPhone(_Params)

            If _Result Is Nothing Then
                Throw New Exception("Web service did not return any data")
            End If
            If _Result.Result Is Nothing Then
                Throw New Exception("Web service did not return any data")
            End If
            If _Result.Result.ReturnCode <> WS_Location.ResultReturnCode.Success Then
                Throw New Exception(_Result.Result.ReturnCode.ToString)
            End If

            ' Five fields are copied one to one. For example, LocationDetails with City and Zip
            ' set produce one address whose City and ZipCode carry those values, while its address
            ' lines hold whatever the service sent.
            If _Result.LocationDetails IsNot Nothing Then
                locAddr.AddressLine1 = _Result.LocationDetails.Address1
                locAddr.AddressLine2 = _Result.LocationDetails.Address2
                locAddr.City = _Result.LocationDetails.City
                locAddr.State = _Result.LocationDetails.State
                locAddr.ZipCode = _Result.LocationDetails.Zip
                ' Wrapped in a one-element array because the entity models addresses as an array.
                objReturn.Address = New EntityEBSServices.AccountCriteriaCustomerAddress() {locAddr}
            End If

            If _Result.Result IsNot Nothing Then
                ' GetResultObj receives the whole response rather than only its Result block.
                objReturn.Result = GetResultObj(_Result)
            End If
            Return objReturn

        Catch ex As Exception
            ' objReturn is assigned before the Try, so the Catch reuses the same object. That
            ' object keeps any Address already set when a later step throws.
            If objReturn Is Nothing Then
                objReturn = New EntityEBSServices.GetLocationByPhoneResponse
            End If
            objReturn.Exception = True
            objReturn.ExceptionMessage = ex.Message
            objReturn.ExceptionStackTrace = ex.StackTrace
            Return objReturn
        Finally
        End Try
    End Function

End Class
