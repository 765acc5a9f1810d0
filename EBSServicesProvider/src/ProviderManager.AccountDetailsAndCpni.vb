' Three provider operations that each follow the same path. Each one copies the caller's library
' request into a web-service proxy request, builds a fresh proxy from settings in
' HttpContext.Current.Application, calls the service, rejects empty or unsuccessful replies, and
' copies the reply back into library entity types. The instance members wsICOMSCustomerAccount,
' wsCSGCustomerAccount and Credentials are overwritten on each call. Nothing escapes as an
' exception: every failure, including a wrong request type or a missing HttpContext, is caught and
' reported through the Exception, ExceptionMessage and ExceptionStackTrace fields of the returned
' object.
Imports DraviVio.CommonEntities.Library
Imports DraviVio.CommonEntities.Library.EntityEBSServices
Imports System.Web

Partial Public Class ProviderManager
    Inherits DraviVio.CommonEntities.Library.IEBSServicesProvider

    ''' <summary>
    ''' Looks up an ICOMS account by the caller's criteria and returns its lines of business,
    ''' equipment, outlets and services as a GetAccountDetailsResponse. The reply's nested arrays
    ''' are rebuilt element by element into library types rather than handed back as proxy objects.
    ''' </summary>
    Public Overrides Function GetAccountDetailsFromICOMS(obj As IProviderParameters) As IProviderResults
        Dim Request As New WSICOMS_CustomerAccount.GetAccountDetailsRequest
        Dim Response As New WSICOMS_CustomerAccount.GetAccountDetailsResponse
        ' ret is created before the Try so that the Catch block can still return it with the error
        ' fields filled in.
        Dim ret As New EntityEBSServices.GetAccountDetailsResponse

        Try
            ' DirectCast throws InvalidCastException when obj is some other IProviderParameters
            ' type, and the Catch below turns that into an error result. A Nothing obj casts to
            ' Nothing, and the request is then sent with no header or criteria.
            Dim objRequest As GetAccountDetailsRequest = DirectCast(obj, GetAccountDetailsRequest)

            If Not (objRequest Is Nothing) Then

                If Not (objRequest.IcomsHeaderInfo Is Nothing) Then
                    Request.IcomsHeaderInfo = New WSICOMS_CustomerAccount.IcomsHeaderInfo
                    ' Maps the library SiteId enum onto the proxy's enum one member at a time. A
                    ' value outside the six listed sites leaves the proxy SiteId at its type's
                    ' default.
                    Select Case objRequest.IcomsHeaderInfo.SiteId
                        Case EntityEBSServices.SiteId.Site100
                            Request.IcomsHeaderInfo.SiteId = WSICOMS_CustomerAccount.SiteId.Site100
                        Case EntityEBSServices.SiteId.Site200
                            Request.IcomsHeaderInfo.SiteId = WSICOMS_CustomerAccount.SiteId.Site200
                        Case EntityEBSServices.SiteId.Site300
                            Request.IcomsHeaderInfo.SiteId = WSICOMS_CustomerAccount.SiteId.Site300
                        Case EntityEBSServices.SiteId.Site400
                            Request.IcomsHeaderInfo.SiteId = WSICOMS_CustomerAccount.SiteId.Site400
                        Case EntityEBSServices.SiteId.Site500
                            Request.IcomsHeaderInfo.SiteId = WSICOMS_CustomerAccount.SiteId.Site500
                        Case EntityEBSServices.SiteId.Site600
                            Request.IcomsHeaderInfo.SiteId = WSICOMS_CustomerAccount.SiteId.Site600
                    End Select

                End If

                If Not (objRequest.Criteria Is Nothing) Then
                    ' The criteria is a choice type, so ItemElementName says which kind of value
                    ' Item holds.
                    Select Case objRequest.Criteria.ItemElementName
                        Case EntityEBSServices.ItemChoiceTypeICOMS.AccountId
                            If Not (objRequest.Criteria.Item Is Nothing) Then
                                ' Item is turned into text with ToString because the proxy's
                                ' AccountId is a string field.
                                Request.AccountId = objRequest.Criteria.Item.ToString
                            End If

                        Case EntityEBSServices.ItemChoiceTypeICOMS.AccountNumber

                        Case EntityEBSServices.ItemChoiceTypeICOMS.TelephoneNumber

                    End Select
                End If


            End If

            '
            ' Set appropriate network credentials, url's, timeouts, etc.
            '
            Dim ctx As HttpContext = HttpContext.Current
            ' A new proxy is built on every call, so a change to the URL or credential settings in
            ' Application state takes effect on the next request.
            wsICOMSCustomerAccount = New WSICOMS_CustomerAccount.AccountServicePort
            ' The Application value must hold a valid absolute URI. A missing or malformed value
            ' makes the Uri constructor throw, and the call is reported as an error without
            ' contacting the service.
            Dim objICOMSUri As New System.Uri(ctx.Application("EBSSERVICESPROVIDER_ICOMSACCOUNTWEBSERVICE.URL"))
            wsICOMSCustomerAccount.Url = objICOMSUri.AbsoluteUri
            ' With PreAuthenticate set, the proxy can send the credentials on later requests
            ' without waiting for an authentication challenge each time.
            wsICOMSCustomerAccount.PreAuthenticate = True

            ' The Application value is converted implicitly to Boolean. A missing entry (Nothing)
            ' converts to False, so no credentials are attached.
            Dim blnRequiresAuthentication As Boolean = ctx.Application("EBSSERVICESPROVIDER_ICOMSACCOUNTWEBSERVICE.AUTHENTICATIONREQUIRED")
            If blnRequiresAuthentication = True Then
                ' User and password are read from Application state. ToString on a missing entry
                ' throws, which is reported as an error result.
                Dim objWSCredentials = New System.Net.NetworkCredential(ctx.Application("EBSSERVICESPROVIDER_ICOMSACCOUNTWEBSERVICE.USER").ToString, ctx.Application("EBSSERVICESPROVIDER_ICOMSACCOUNTWEBSERVICE.PASSWORD").ToString)
                ' The credential is obtained for this URI with the Basic scheme and is also kept
                ' in the shared Credentials member.
                Credentials = objWSCredentials.GetCredential(objICOMSUri, "Basic")
                wsICOMSCustomerAccount.Credentials = Credentials
            End If

            ' A failure in the call itself, such as a transport error, a SOAP fault or an
            ' authentication failure, propagates to the Catch block.
            Response = wsICOMSCustomerAccount.GetAccountDetails(Request)


            ' Three guards turn an empty reply, a reply without Result, or a non-Success return
            ' code into exceptions. In the last case the message is the enum member's name. As a
            ' result, ret.Result is populated only on the success path, and callers see failures
            ' only through ExceptionMessage.
            If (Response Is Nothing) Then Throw New Exception("Web service did not return any data")
            If (Response.Result Is Nothing) Then Throw New Exception("Web service did not return any data")
            If (Response.Result.ReturnCode <> WSICOMS_CustomerAccount.ResultReturnCode.Success) Then Throw New Exception(Response.Result.ReturnCode.ToString)

            ' From here each level of the reply is copied only when present. A missing AccountInfo
            ' or Account leaves the matching property of ret unset.
            If Not (Response.AccountInfo Is Nothing) Then
                ret.AccountInfo = New EntityEBSServices.AccountDetailsResult
                If Not (Response.AccountInfo.Account Is Nothing) Then
                    ret.AccountInfo.Account = New EntityEBSServices.AccountInfo

                    If Not (Response.AccountInfo.Account.AccountDetails Is Nothing) Then
                        ' This empty array is replaced two lines down by one sized to match the
                        ' reply.
                        ret.AccountInfo.Account.AccountDetails = New EntityEBSServices.AccountDetailsLineOfBusiness() {}
                        ' VB array bounds are upper bounds, so GetUpperBound(0)+1 slots are made.
                        ' Three lines of business give an upper bound of 2 and a three-slot array.
                        ' An empty source array has upper bound -1, which gives a zero-length
                        ' array, and the loop below does not run.
                        Dim resp(Response.AccountInfo.Account.AccountDetails.GetUpperBound(0)) As EntityEBSServices.AccountDetailsLineOfBusiness
                        ret.AccountInfo.Account.AccountDetails = resp
                        For idx_AccountDetails As Integer = 0 To Response.AccountInfo.Account.AccountDetails.GetUpperBound(0)
                            ' Each slot gets a new object before its fields are set. A Nothing
                            ' element in the reply's AccountDetails array raises
                            ' NullReferenceException on the next check and ends in the error
                            ' result.
                            ret.AccountInfo.Account.AccountDetails(idx_AccountDetails) = New EntityEBSServices.AccountDetailsLineOfBusiness
                            ' Equipment starts as an empty array, so callers get zero items rather
                            ' than Nothing when the reply carries no equipment for this line of
                            ' business.
                            ret.AccountInfo.Account.AccountDetails(idx_AccountDetails).Equipment = New EntityEBSServices.EquipmentDetail() {}
                            If Not (Response.AccountInfo.Account.AccountDetails(idx_AccountDetails).Equipment Is Nothing) Then
                                Dim e(Response.AccountInfo.Account.AccountDetails(idx_AccountDetails).Equipment.GetUpperBound(0)) As EntityEBSServices.EquipmentDetail
                                ret.AccountInfo.Account.AccountDetails(idx_AccountDetails).Equipment = e
                                ' Equipment items are copied index for index, so the order of the
                                ' reply is kept.
                                For idx_Equipment As Integer = 0 To Response.AccountInfo.Account.AccountDetails(idx_AccountDetails).Equipment.GetUpperBound(0)
                                    ret.AccountInfo.Account.AccountDetails(idx_AccountDetails).Equipment(idx_Equipment) = New EntityEBSServices.EquipmentDetail
                                    ret.AccountInfo.Account.AccountDetails(idx_AccountDetails).Equipment(idx_Equipment).ComponentCode = Response.AccountInfo.Account.AccountDetails(idx_AccountDetails).Equipment(idx_Equipment).ComponentCode
                                    ret.AccountInfo.Account.AccountDetails(idx_AccountDetails).Equipment(idx_Equipment).MACAddress = Response.AccountInfo.Account.AccountDetails(idx_AccountDetails).Equipment(idx_Equipment).MACAddress
                                    ret.AccountInfo.Account.AccountDetails(idx_AccountDetails).Equipment(idx_Equipment).Model = Response.AccountInfo.Account.AccountDetails(idx_AccountDetails).Equipment(idx_Equipment).Model
                                    ret.AccountInfo.Account.AccountDetails(idx_AccountDetails).Equipment(idx_Equipment).SerialNumber = Response.AccountInfo.Account.AccountDetails(idx_AccountDetails).Equipment(idx_Equipment).SerialNumber
                                Next
                            End If
                            ' As with Equipment, Outlets defaults to an empty array and is
                            ' replaced only when the reply supplies outlets.
                            ret.AccountInfo.Account.AccountDetails(idx_AccountDetails).Outlets = New EntityEBSServices.LineOfBusinessOutletEquipment() {}
                            If Not (Response.AccountInfo.Account.AccountDetails(idx_AccountDetails).Outlets Is Nothing) Then
                                Dim o(Response.AccountInfo.Account.AccountDetails(idx_AccountDetails).Outlets.GetUpperBound(0)) As EntityEBSServices.LineOfBusinessOutletEquipment
                                ret.AccountInfo.Account.AccountDetails(idx_AccountDetails).Outlets = o
                                For idx_Outlet As Integer = 0 To Response.AccountInfo.Account.AccountDetails(idx_AccountDetails).Outlets.GetUpperBound(0)
                                    ret.AccountInfo.Account.AccountDetails(idx_AccountDetails).Outlets(idx_Outlet) = New EntityEBSServices.LineOfBusinessOutletEquipment
                                    ' Outlet scalar fields are copied straight across, with no
                                    ' conversion or validation.
                                    ret.AccountInfo.Account.AccountDetails(idx_AccountDetails).Outlets(idx_Outlet).Address = Response.AccountInfo.Account.AccountDetails(idx_AccountDetails).Outlets(idx_Outlet).Address
                                    ret.AccountInfo.Account.AccountDetails(idx_AccountDetails).Outlets(idx_Outlet).DateInstalled = Response.AccountInfo.Account.AccountDetails(idx_AccountDetails).Outlets(idx_Outlet).DateInstalled
                                    ret.AccountInfo.Account.AccountDetails(idx_AccountDetails).Outlets(idx_Outlet).ItemNumber = Response.AccountInfo.Account.AccountDetails(idx_AccountDetails).Outlets(idx_Outlet).ItemNumber
                                    ret.AccountInfo.Account.AccountDetails(idx_AccountDetails).Outlets(idx_Outlet).LECFreeze = Response.AccountInfo.Account.AccountDetails(idx_AccountDetails).Outlets(idx_Outlet).LECFreeze
                                    ret.AccountInfo.Account.AccountDetails(idx_AccountDetails).Outlets(idx_Outlet).LPIC = Response.AccountInfo.Account.AccountDetails(idx_AccountDetails).Outlets(idx_Outlet).LPIC
                                    ret.AccountInfo.Account.AccountDetails(idx_AccountDetails).Outlets(idx_Outlet).LPICFreeze = Response.AccountInfo.Account.AccountDetails(idx_AccountDetails).Outlets(idx_Outlet).LPICFreeze
                                    ret.AccountInfo.Account.AccountDetails(idx_AccountDetails).Outlets(idx_Outlet).OccurrenceType = Response.AccountInfo.Account.AccountDetails(idx_AccountDetails).Outlets(idx_Outlet).OccurrenceType
                                    ret.AccountInfo.Account.AccountDetails(idx_AccountDetails).Outlets(idx_Outlet).OutletNumber = Response.AccountInfo.Account.AccountDetails(idx_AccountDetails).Outlets(idx_Outlet).OutletNumber
                                    ret.AccountInfo.Account.AccountDetails(idx_AccountDetails).Outlets(idx_Outlet).Ownership = Response.AccountInfo.Account.AccountDetails(idx_AccountDetails).Outlets(idx_Outlet).Ownership
                                    ret.AccountInfo.Account.AccountDetails(idx_AccountDetails).Outlets(idx_Outlet).PIC = Response.AccountInfo.Account.AccountDetails(idx_AccountDetails).Outlets(idx_Outlet).PIC
                                    ret.AccountInfo.Account.AccountDetails(idx_AccountDetails).Outlets(idx_Outlet).PICFreeze = Response.AccountInfo.Account.AccountDetails(idx_AccountDetails).Outlets(idx_Outlet).PICFreeze
                                    ret.AccountInfo.Account.AccountDetails(idx_AccountDetails).Outlets(idx_Outlet).PortNumber = Response.AccountInfo.Account.AccountDetails(idx_AccountDetails).Outlets(idx_Outlet).PortNumber
                                    ret.AccountInfo.Account.AccountDetails(idx_AccountDetails).Outlets(idx_Outlet).SerialNumber = Response.AccountInfo.Account.AccountDetails(idx_AccountDetails).Outlets(idx_Outlet).SerialNumber
                                    ret.AccountInfo.Account.AccountDetails(idx_AccountDetails).Outlets(idx_Outlet).ServiceOccurrence = Response.AccountInfo.Account.AccountDetails(idx_AccountDetails).Outlets(idx_Outlet).ServiceOccurrence

                                    ' Services is nested one level deeper, under each outlet, and
                                    ' also defaults to an empty array.
                                    ret.AccountInfo.Account.AccountDetails(idx_AccountDetails).Outlets(idx_Outlet).Services = New EntityEBSServices.OutletService() {}
                                    If Not (Response.AccountInfo.Account.AccountDetails(idx_AccountDetails).Outlets(idx_Outlet).Services Is Nothing) Then
                                        ' Sized by the same upper-bound rule. Two services give
                                        ' upper bound 1 and a two-slot array.
                                        Dim outlRet(Response.AccountInfo.Account.AccountDetails(idx_AccountDetails).Outlets(idx_Outlet).Services.GetUpperBound(0)) As EntityEBSServices.OutletService
                                        ret.AccountInfo.Account.AccountDetails(idx_AccountDetails).Outlets(idx_Outlet).Services = outlRet

                                        For idx_Services As Integer = 0 To Response.AccountInfo.Account.AccountDetails(idx_AccountDetails).Outlets(idx_Outlet).Services.GetUpperBound(0)
                                            ret.AccountInfo.Account.AccountDetails(idx_AccountDetails).Outlets(idx_Outlet).Services(idx_Services) = New EntityEBSServices.OutletService
                                            ret.AccountInfo.Account.AccountDetails(idx_AccountDetails).Outlets(idx_Outlet).Services(idx_Services).Code = Response.AccountInfo.Account.AccountDetails(idx_AccountDetails).Outlets(idx_Outlet).Services(idx_Services).Code
                                            ret.AccountInfo.Account.AccountDetails(idx_AccountDetails).Outlets(idx_Outlet).Services(idx_Services).Rate = Response.AccountInfo.Account.AccountDetails(idx_AccountDetails).Outlets(idx_Outlet).Services(idx_Services).Rate
                                            ret.AccountInfo.Account.AccountDetails(idx_AccountDetails).Outlets(idx_Outlet).Services(idx_Services).Status = Response.AccountInfo.Account.AccountDetails(idx_AccountDetails).Outlets(idx_Outlet).Services(idx_Services).Status
                                        Next
                                    End If

                                    ' TelephoneNumber is copied after the services, and it still
                                    ' belongs to the current outlet.
                                    ret.AccountInfo.Account.AccountDetails(idx_AccountDetails).Outlets(idx_Outlet).TelephoneNumber = Response.AccountInfo.Account.AccountDetails(idx_AccountDetails).Outlets(idx_Outlet).TelephoneNumber
                                Next
                            End If

                        Next

                    End If

                    ' Account-level contact and location fields are copied after the nested
                    ' arrays. The two steps are independent, so their order has no effect on the
                    ' result.
                    ret.AccountInfo.Account.AccountId = Response.AccountInfo.Account.AccountId
                    ret.AccountInfo.Account.AddressLine1 = Response.AccountInfo.Account.AddressLine1
                    ret.AccountInfo.Account.AddressLine2 = Response.AccountInfo.Account.AddressLine2
                    ret.AccountInfo.Account.AddressLine3 = Response.AccountInfo.Account.AddressLine3
                    ret.AccountInfo.Account.AddressLine4 = Response.AccountInfo.Account.AddressLine4
                    ret.AccountInfo.Account.City = Response.AccountInfo.Account.City
                    ret.AccountInfo.Account.Company = Response.AccountInfo.Account.Company
                    ret.AccountInfo.Account.Division = Response.AccountInfo.Account.Division
                    ret.AccountInfo.Account.FirstName = Response.AccountInfo.Account.FirstName
                    ret.AccountInfo.Account.Franchise = Response.AccountInfo.Account.Franchise
                    ret.AccountInfo.Account.LastName = Response.AccountInfo.Account.LastName
                    ret.AccountInfo.Account.MiddleInitial = Response.AccountInfo.Account.MiddleInitial
                    ret.AccountInfo.Account.PrimaryPhone = Response.AccountInfo.Account.PrimaryPhone
                    ret.AccountInfo.Account.State = Response.AccountInfo.Account.State
                    ret.AccountInfo.Account.ZipCode = Response.AccountInfo.Account.ZipCode

                    ' Only the ICOMS and OTHER sources are mapped. Any other value leaves
                    ' ret.AccountInfo.Source at its default.
                    Select Case Response.AccountInfo.Source
                        Case WSICOMS_CustomerAccount.DataSource.ICOMS
                            ret.AccountInfo.Source = EntityEBSServices.DataSource.ICOMS
                        Case WSICOMS_CustomerAccount.DataSource.OTHER
                            ret.AccountInfo.Source = EntityEBSServices.DataSource.OTHER
                    End Select

                End If

                ' The guard near the call already rejects a Nothing Result, so this block runs on
                ' every successful path.
                If Not (Response.Result Is Nothing) Then
                    ' Starts as a zero-length array (upper bound -1). It is resized and attached
                    ' to ret only when the reply carries status messages, so otherwise
                    ' StatusMessagesIcoms stays unset.
                    Dim icomsStatusMessage(-1) As EntityEBSServices.IcomsStatusMessage
                    ret.Result = New EntityEBSServices.Result
                    ret.Result.ReferenceCode = Response.Result.ReferenceCode
                    ret.Result.Description = Response.Result.Description
                    ret.Result.DateTime = Response.Result.DateTime
                    ret.Result.Source = Response.Result.Source
                    ret.Result.Server = Response.Result.Server
                    ret.Result.ReturnCode = Response.Result.ReturnCode

                    ' Only Code and Message are copied here, while both CPNI methods below also
                    ' copy StackTrace and Type.
                    If Not (Response.Result.ExceptionInfo Is Nothing) Then
                        Dim newExceptionInfo As New EntityEBSServices.ResultExceptionInfo
                        newExceptionInfo.Code = Response.Result.ExceptionInfo.Code
                        newExceptionInfo.Message = Response.Result.ExceptionInfo.Message
                        ret.Result.ExceptionInfo = newExceptionInfo
                    End If

                    If Not (Response.Result.StatusMessages Is Nothing) Then
                        ' ReDim resizes to the reply's count, discarding the initial empty array.
                        ' Four messages give upper bound 3 and four slots.
                        ReDim icomsStatusMessage(Response.Result.StatusMessages.GetUpperBound(0))
                        For idx As Integer = 0 To Response.Result.StatusMessages.GetUpperBound(0)
                            icomsStatusMessage(idx) = New EntityEBSServices.IcomsStatusMessage
                            icomsStatusMessage(idx).Code = Response.Result.StatusMessages(idx).Code
                            icomsStatusMessage(idx).Message = Response.Result.StatusMessages(idx).Message
                        Next
                        ' ICOMS status messages go into StatusMessagesIcoms, the same field the
                        ' ICOMS CPNI method fills.
                        ret.Result.StatusMessagesIcoms = icomsStatusMessage

                    End If

                    ret.Result.Type = Response.Result.Type
                End If
            End If

            ' The result carries whatever the reply held. Its Exception flag is left untouched on
            ' success.
            Return ret
        Catch ex As Exception
            ' Any exception leaves ret as far as it had been filled. A failure partway through the
            ' mapping therefore returns partial account data together with the error fields.
            ret.Exception = True
            ret.ExceptionMessage = ex.Message
            ret.ExceptionStackTrace = ex.StackTrace
            Return ret
        Finally
        End Try
    End Function

    ''' <summary>
    ''' Asks the CSG account service whether a PIN matches an account and returns the Verified flag
    ''' together with the service's result details.
    ''' </summary>
    Public Overrides Function GetCPNIVerificationFromCSG(obj As IProviderParameters) As IProviderResults
        Dim Request As New WSCSG_CustomerAccount.GetCPNIVerificationRequest
        Dim Response As New WSCSG_CustomerAccount.GetCPNIVerificationResponse
        Dim ret As New EntityEBSServices.GetCPNIVerificationResponseCSG

        Try
            ' Same cast rule as above: a wrong request type is reported as an error result, and
            ' Nothing sends an empty request.
            Dim objRequest As GetCPNIVerificationRequestCSG = DirectCast(obj, GetCPNIVerificationRequestCSG)
            If Not (objRequest Is Nothing) Then
                ' The account number is passed through unchanged, with no trimming or format
                ' check.
                Request.AccountNumber = objRequest.AccountNumber

                If Not (objRequest.CsgHeaderInfo Is Nothing) Then
                    ' Only the routing area is carried into the CSG header. Without a header on
                    ' the caller's request, the proxy request has none.
                    Dim newheader As New WSCSG_CustomerAccount.CsgHeaderInfo
                    newheader.RoutingArea = objRequest.CsgHeaderInfo.RoutingArea
                    Request.CsgHeaderInfo = newheader
                End If

                Request.PIN = objRequest.PIN
            End If

            '
            ' Set appropriate network credentials, url's, timeouts, etc.
            '
            Dim ctx As HttpContext = HttpContext.Current
            ' Built like the ICOMS proxy but from the CSG Application keys, so the two services
            ' can have separate URLs and credentials.
            wsCSGCustomerAccount = New WSCSG_CustomerAccount.AccountServicePort
            Dim objCSGUri As New System.Uri(ctx.Application("EBSSERVICESPROVIDER_CSGACCOUNTWEBSERVICE.URL"))
            wsCSGCustomerAccount.Url = objCSGUri.AbsoluteUri
            wsCSGCustomerAccount.PreAuthenticate = True

            ' A missing setting converts to False, so the CSG call is then made without
            ' credentials.
            Dim blnRequiresAuthentication As Boolean = ctx.Application("EBSSERVICESPROVIDER_CSGACCOUNTWEBSERVICE.AUTHENTICATIONREQUIRED")
            If blnRequiresAuthentication = True Then
                Dim objWSCredentials = New System.Net.NetworkCredential(ctx.Application("EBSSERVICESPROVIDER_CSGACCOUNTWEBSERVICE.USER").ToString, ctx.Application("EBSSERVICESPROVIDER_CSGACCOUNTWEBSERVICE.PASSWORD").ToString)
                Credentials = objWSCredentials.GetCredential(objCSGUri, "Basic")
                wsCSGCustomerAccount.Credentials = Credentials
            End If

            ' Errors raised by the call are handled by the Catch block below.
            Response = wsCSGCustomerAccount.GetCPNIVerification(Request)

            ' The same three guards as in the account-details method: an empty reply, a missing
            ' Result or a non-Success code becomes an error result carrying that message.
            If (Response Is Nothing) Then Throw New Exception("Web service did not return any data")
            If (Response.Result Is Nothing) Then Throw New Exception("Web service did not return any data")
            If (Response.Result.ReturnCode <> WSCSG_CustomerAccount.ResultReturnCode.Success) Then Throw New Exception(Response.Result.ReturnCode.ToString)

            ' Verified is copied as returned. It is read only after the return code has been
            ' checked as Success.
            ret.Verified = Response.Verified
            If Not (Response.Result Is Nothing) Then
                ret.Result = New EntityEBSServices.Result
                ret.Result.DateTime = Response.Result.DateTime
                ret.Result.Description = Response.Result.Description
                ' Unlike the account-details mapping, this copies all four exception fields,
                ' including StackTrace and Type.
                If Not (Response.Result.ExceptionInfo Is Nothing) Then
                    ret.Result.ExceptionInfo = New EntityEBSServices.ResultExceptionInfo
                    ret.Result.ExceptionInfo.Code = Response.Result.ExceptionInfo.Code
                    ret.Result.ExceptionInfo.Message = Response.Result.ExceptionInfo.Message
                    ret.Result.ExceptionInfo.StackTrace = Response.Result.ExceptionInfo.StackTrace
                    ret.Result.ExceptionInfo.Type = Response.Result.ExceptionInfo.Type
                End If
                ret.Result.ReferenceCode = Response.Result.ReferenceCode
                ret.Result.ReturnCode = Response.Result.ReturnCode
                ret.Result.Server = Response.Result.Server
                ret.Result.Source = Response.Result.Source

                If Not (Response.Result.StatusMessages Is Nothing) Then
                    ' A CSG reply fills StatusMessages with CsgStatusMessage items, whereas the
                    ' ICOMS methods fill StatusMessagesIcoms. The array has upper bound plus one
                    ' slots.
                    ret.Result.StatusMessages = New EntityEBSServices.CsgStatusMessage(Response.Result.StatusMessages.GetUpperBound(0)) {}
                    For i As Integer = 0 To Response.Result.StatusMessages.GetUpperBound(0)
                        ret.Result.StatusMessages(i) = New EntityEBSServices.CsgStatusMessage
                        ret.Result.StatusMessages(i).Code = Response.Result.StatusMessages(i).Code
                        ret.Result.StatusMessages(i).Message = Response.Result.StatusMessages(i).Message
                    Next
                End If

                ' Type is copied last, after the optional parts of the result.
                ret.Result.Type = Response.Result.Type
            End If


            Return ret
        Catch ex As Exception
            ' A failure leaves Verified as set before the error, or at its default if the failure
            ' came earlier.
            ret.Exception = True
            ret.ExceptionMessage = ex.Message
            ret.ExceptionStackTrace = ex.StackTrace
            Return ret
        Finally
        End Try
    End Function

    ''' <summary>
    ''' Asks the ICOMS account service whether a PIN matches an account and returns the Verified
    ''' flag with the service's result details.
    ''' </summary>
    Public Overrides Function GetCPNIVerificationFromICOMS(obj As IProviderParameters) As IProviderResults
        Dim Request As New WSICOMS_CustomerAccount.GetCPNIVerificationRequest
        Dim Response As New WSICOMS_CustomerAccount.GetCPNIVerificationResponse
        Dim ret As New EntityEBSServices.GetCPNIVerificationResponseICOMS

        Try
            ' A request of any other type fails the cast and is returned as an error result.
            Dim objRequest As GetCPNIVerificationRequestICOMS = DirectCast(obj, GetCPNIVerificationRequestICOMS)
            If Not (objRequest Is Nothing) Then
                ' The caller's AccountNumber fills the proxy's AccountId field.
                Request.AccountId = objRequest.AccountNumber

                If Not (objRequest.IcomsHeaderInfo Is Nothing) Then
                    Dim newheader As New WSICOMS_CustomerAccount.IcomsHeaderInfo
                    ' Here SiteId arrives as text, unlike the enum used by the account-details
                    ' request. A Nothing value is sent as NotSpecified.
                    If (objRequest.IcomsHeaderInfo.SiteId Is Nothing) Then
                        newheader.SiteId = WSICOMS_CustomerAccount.SiteId.NotSpecified
                    Else
                        ' Surrounding spaces are trimmed before matching, so " 300 " maps to
                        ' Site300. Any text other than the six codes, such as "Site300" or "050",
                        ' falls to Case Else and is sent as NotSpecified.
                        Select Case objRequest.IcomsHeaderInfo.SiteId.Trim
                            Case "100"
                                newheader.SiteId = WSICOMS_CustomerAccount.SiteId.Site100
                            Case "200"
                                newheader.SiteId = WSICOMS_CustomerAccount.SiteId.Site200
                            Case "300"
                                newheader.SiteId = WSICOMS_CustomerAccount.SiteId.Site300
                            Case "400"
                                newheader.SiteId = WSICOMS_CustomerAccount.SiteId.Site400
                            Case "500"
                                newheader.SiteId = WSICOMS_CustomerAccount.SiteId.Site500
                            Case "600"
                                newheader.SiteId = WSICOMS_CustomerAccount.SiteId.Site600
                            Case Else
                                newheader.SiteId = WSICOMS_CustomerAccount.SiteId.NotSpecified
                        End Select
                    End If
                    ' The header is attached only when the caller supplied one. Otherwise the
                    ' proxy request has no header at all, which is different from a header whose
                    ' SiteId is NotSpecified.
                    Request.IcomsHeaderInfo = newheader
                End If

                ' The PIN is passed through unchanged, and only the service decides whether it
                ' matches.
                Request.PIN = objRequest.PIN
            End If

            '
            ' Set appropriate network credentials, url's, timeouts, etc.
            '
            Dim ctx As HttpContext = HttpContext.Current
            ' Reuses the ICOMS Application keys from the account-details method, so both ICOMS
            ' operations use the same endpoint and credentials.
            wsICOMSCustomerAccount = New WSICOMS_CustomerAccount.AccountServicePort
            Dim objICOMSUri As New System.Uri(ctx.Application("EBSSERVICESPROVIDER_ICOMSACCOUNTWEBSERVICE.URL"))
            wsICOMSCustomerAccount.Url = objICOMSUri.AbsoluteUri
            wsICOMSCustomerAccount.PreAuthenticate = True

            ' A missing setting converts to False, so the request is then sent without
            ' credentials.
            Dim blnRequiresAuthentication As Boolean = ctx.Application("EBSSERVICESPROVIDER_ICOMSACCOUNTWEBSERVICE.AUTHENTICATIONREQUIRED")
            If blnRequiresAuthentication = True Then
                Dim objWSCredentials = New System.Net.NetworkCredential(ctx.Application("EBSSERVICESPROVIDER_ICOMSACCOUNTWEBSERVICE.USER").ToString, ctx.Application("EBSSERVICESPROVIDER_ICOMSACCOUNTWEBSERVICE.PASSWORD").ToString)
                Credentials = objWSCredentials.GetCredential(objICOMSUri, "Basic")
                wsICOMSCustomerAccount.Credentials = Credentials
            End If

            ' Any error raised by this call ends in the error result below.
            Response = wsICOMSCustomerAccount.GetCPNIVerification(Request)

            ' An empty reply, a missing Result or a non-Success return code is turned into an
            ' error result carrying that message.
            If (Response Is Nothing) Then Throw New Exception("Web service did not return any data")
            If (Response.Result Is Nothing) Then Throw New Exception("Web service did not return any data")
            If (Response.Result.ReturnCode <> WSICOMS_CustomerAccount.ResultReturnCode.Success) Then Throw New Exception(Response.Result.ReturnCode.ToString)

            ' Copied only after the return code has been checked as Success.
            ret.Verified = Response.Verified
            If Not (Response.Result Is Nothing) Then
                ret.Result = New EntityEBSServices.Result
                ret.Result.DateTime = Response.Result.DateTime
                ret.Result.Description = Response.Result.Description
                If Not (Response.Result.ExceptionInfo Is Nothing) Then
                    ret.Result.ExceptionInfo = New EntityEBSServices.ResultExceptionInfo
                    ret.Result.ExceptionInfo.Code = Response.Result.ExceptionInfo.Code
                    ret.Result.ExceptionInfo.Message = Response.Result.ExceptionInfo.Message
                    ret.Result.ExceptionInfo.StackTrace = Response.Result.ExceptionInfo.StackTrace
                    ret.Result.ExceptionInfo.Type = Response.Result.ExceptionInfo.Type
                End If
                ret.Result.ReferenceCode = Response.Result.ReferenceCode
                ret.Result.ReturnCode = Response.Result.ReturnCode
                ret.Result.Server = Response.Result.Server
                ret.Result.Source = Response.Result.Source

                If Not (Response.Result.StatusMessages Is Nothing) Then
                    ' ICOMS status messages go into StatusMessagesIcoms, the same field
                    ' GetAccountDetailsFromICOMS fills. Three messages give upper bound 2 and
                    ' three slots.
                    ret.Result.StatusMessagesIcoms = New EntityEBSServices.IcomsStatusMessage(Response.Result.StatusMessages.GetUpperBound(0)) {}
                    For i As Integer = 0 To Response.Result.StatusMessages.GetUpperBound(0)
                        ret.Result.StatusMessagesIcoms(i) = New EntityEBSServices.IcomsStatusMessage
                        ret.Result.StatusMessagesIcoms(i).Code = Response.Result.StatusMessages(i).Code
                        ret.Result.StatusMessagesIcoms(i).Message = Response.Result.StatusMessages(i).Message
                    Next
                End If

                ret.Result.Type = Response.Result.Type
            End If


            Return ret
        Catch ex As Exception
            ' The returned object keeps Verified and any Result fields already set, along with the
            ' exception's message and stack trace.
            ret.Exception = True
            ret.ExceptionMessage = ex.Message
            ret.ExceptionStackTrace = ex.StackTrace
            Return ret
        Finally
        End Try
    End Function


End Class
