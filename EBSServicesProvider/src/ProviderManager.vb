' Adapts web service client proxies to the shared provider interface. Each lineup function turns
' the generic IProviderParameters into a concrete request entity and copies its fields into the
' proxy's request type. It then calls the remote CLU service and copies the proxy's response back
' into a library result entity. The endpoint address, the Basic authentication switch, the user
' and the password all come from ASP.NET application state on the current HttpContext, so these
' functions only work during a live web request. In the lineup functions, any exception raised
' inside the Try is caught and reported through the result's Exception fields instead of being
' thrown to the caller.
Imports DraviVio.CommonEntities.Library

Partial Public Class ProviderManager
    Inherits DraviVio.CommonEntities.Library.IEBSServicesProvider

#Region "CLU Lookup"

    ''' <summary>
    ''' Shared by the three lineup functions. Each one replaces it with a new CLUServicePort before
    ''' calling, so no proxy state carries from one call to the next. Only GetLineupByZipZip4 sets
    ''' it back to Nothing in its Finally block; the other two leave the last proxy in place.
    ''' </summary>
    Dim wsCLU As EBSServicesProvider.WSCLU.CLUServicePort

#End Region

#Region "CSG : Customer Account"

    Dim wsCSGCustomerAccount As EBSServicesProvider.WSCSG_CustomerAccount.AccountServicePort

#End Region

#Region "iCOMS : Customer Account"

    Dim wsICOMSCustomerAccount As EBSServicesProvider.WSICOMS_CustomerAccount.AccountServicePort

#End Region

#Region "iCOMS : Order"

    Dim wsICOMSOrder As EBSServicesProvider.WSICOMS_Order.OrderServicePort

#End Region

#Region "CSG : Order"

    Dim wsCSGOrder As EBSServicesProvider.WSCSG_Order.OrderServicePort

#End Region

#Region "CSG : Payment"

    Dim wsCSGPayment As EBSServicesProvider.WSCSG_Payment.PaymentServicePort

#End Region

#Region "iCOMS : Payment"

    Dim wsICOMSPayment As EBSServicesProvider.WSICOMS_CustomerAccount.AccountServicePort

#End Region


#Region "Customer Serviceability"

    Dim wsServiceability As EBSServicesProvider.WSGetServiceability.ServiceabilityServicePort

#End Region


#Region "Location Services"

    Dim wsLocation As EBSServicesProvider.WS_Location.LocationServiceSchemaPort

#End Region


#Region "Telephony Services"

    Dim wsTelephony As EBSServicesProvider.WS_Telephony.LergServicePort

#End Region


#Region "Customer Order Criteria Services"

    Dim wsCustomerOrderCriteria As EBSServicesProvider.WS_CustomerOrderCriteria.CustomerOrderServicePort

#End Region

#Region "ELOA TPV"

    Dim wsELOA As EBSServicesProvider.WS_ELOA.EBSTPVServicePort

#End Region

#Region "DataServices"
    Dim wsDataService As EBSServicesProvider.WS_DataService.DataServicePort
#End Region

#Region "CustomerServices"
    Dim wsCustomer As EBSServicesProvider.WS_Customer.CustomerServicePort
#End Region

#Region "Main Constructor"

    ''' <summary>
    ''' Holds the most recent credential built by a lineup call. It is overwritten only when
    ''' application state says authentication is required. Each call creates a fresh proxy, so a
    ''' value left over from an earlier call is not applied unless that branch runs again.
    ''' </summary>
    Private Property Credentials() As System.Net.ICredentials


#End Region

    ''' <summary>
    ''' Looks up one channel lineup from the system details in the request. Its flow is: convert the
    ''' parameters, build the proxy request, configure endpoint and credentials, call, validate,
    ''' then copy the lineup and Result back. Any failure along the way comes back as a response
    ''' with Exception set rather than as a thrown exception.
    ''' </summary>
    Public Overrides Function GetLineupByID(ByVal obj As IProviderParameters) As IProviderResults

        Dim request As New WSCLU.GetLineupByIDRequest()
        Dim results As New EntityEBSServices.GetLineupByIDResponse()
        Dim arg As EntityEBSServices.GetLineupByIDRequest
        Dim rsp As New WSCLU.LineupResponse()

        Try
            ' Implicit narrowing conversion. If obj is not actually a GetLineupByIDRequest, the
            ' cast throws InvalidCastException, which the Catch below turns into an error result.
            arg = obj

            ' Copies the four SystemInfo fields one by one because the proxy and library types are
            ' distinct classes. A request whose SystemInfo is Nothing fails here with a
            ' NullReferenceException that is reported through the result.
            request.SystemInfo = New WSCLU.SystemInfo()
            request.SystemInfo.FTA = arg.SystemInfo.FTA
            request.SystemInfo.ServiceLevelID = arg.SystemInfo.ServiceLevelID
            request.SystemInfo.ServiceLevelName = arg.SystemInfo.ServiceLevelName
            request.SystemInfo.SystemCode = arg.SystemInfo.SystemCode
            '------------------------------------------------------------------------------------------------------------------------
            ' Input Paramaters and variables declaration
            ' Output Paramaters and variables declaration
            '------------------------------------------------------------------------------------------------------------------------
            Dim context As System.Web.HttpContext = System.Web.HttpContext.Current
            ' The URL is read from application state and passed through System.Uri. A malformed
            ' value throws before any network call is made, and AbsoluteUri hands the proxy the
            ' normalized form of the address.
            wsCLU = New WSCLU.CLUServicePort()
            Dim wsUrl As New System.Uri(context.Application("EBSSERVICESPROVIDER_CLUWEBSERVICE.URL"))
            wsCLU.PreAuthenticate = True
            wsCLU.Url = wsUrl.AbsoluteUri
            ' The application-state value is an Object converted to Boolean at run time. A stored
            ' True or the string "True" enables Basic authentication; anything that converts to
            ' False skips credentials entirely.
            If context.Application("EBSSERVICESPROVIDER_CLUWEBSERVICE.AUTHENTICATIONREQUIRED") Then
                ' NetworkCredential.GetCredential returns the same credential for any URI and
                ' scheme, so this simply builds a user/password credential. Calling ToString on a
                ' missing USER or PASSWORD entry throws, which ends up in the error result.
                Credentials = New System.Net.NetworkCredential(context.Application("EBSSERVICESPROVIDER_CLUWEBSERVICE.USER").ToString(), context.Application("EBSSERVICESPROVIDER_CLUWEBSERVICE.PASSWORD").ToString()).GetCredential(wsUrl, "Basic")
                wsCLU.Credentials = Credentials
            End If
            '------------------------------------------------------------------------------------------------------------------------
            ' Client invocation of web service
            '------------------------------------------------------------------------------------------------------------------------
            rsp = wsCLU.GetLineupByID(request)
            ' The checks run in this order so that each one can safely dereference what the
            ' previous one proved non-null. A ReturnCode other than Success throws with the enum
            ' name as the message. For example, a non-success code named NotFound would surface as
            ' ExceptionMessage "NotFound", with no lineup data copied.
            If rsp Is Nothing Then Throw New System.Exception("Web service did not return any data")
            If rsp.Result Is Nothing Then Throw New System.Exception("Web service did not return any data")
            If rsp.Result.ReturnCode <> Global.EBSServicesProvider.WSCLU.ResultReturnCode.Success Then Throw New System.Exception(rsp.Result.ReturnCode.ToString())

            ' A successful response may still carry no lineup. In that case results.SingleLineup
            ' stays Nothing and only Result is filled.
            If Not rsp.SingleLineup Is Nothing Then
                results.SingleLineup = New EntityEBSServices.SingleLineup()
                results.SingleLineup.LineupID = rsp.SingleLineup.LineupID
                results.SingleLineup.LineupName = rsp.SingleLineup.LineupName
                If Not rsp.SingleLineup.LineupChannels Is Nothing Then
                    ' The array is sized from the source's upper bound, so the copy has the same
                    ' length. Three source channels give an upper bound of 2, and Dim (2) creates
                    ' indices 0 to 2. An empty source array has upper bound -1, which yields a
                    ' zero-length array and a loop that never runs.
                    Dim ARRAY_LineupChannels(rsp.SingleLineup.LineupChannels.GetUpperBound(0)) As DraviVio.CommonEntities.Library.EntityEBSServices.SingleChannel
                    Dim _Index As Integer
                    results.SingleLineup.LineupChannels = ARRAY_LineupChannels
                    For _Index = 0 To rsp.SingleLineup.LineupChannels.GetUpperBound(0)
                        results.SingleLineup.LineupChannels(_Index) = New EntityEBSServices.SingleChannel()
                        results.SingleLineup.LineupChannels(_Index).ChannelName = rsp.SingleLineup.LineupChannels(_Index).ChannelName
                        results.SingleLineup.LineupChannels(_Index).ChannelNumber = rsp.SingleLineup.LineupChannels(_Index).ChannelNumber
                        results.SingleLineup.LineupChannels(_Index).ServiceLevel = rsp.SingleLineup.LineupChannels(_Index).ServiceLevel
                    Next
                End If
            End If

            ' Copies the service's Result block, including optional ExceptionInfo and
            ' StatusMessages, so callers can see reference codes and messages even on success.
            ' Each nested object is created only when its source is present, leaving Nothing
            ' otherwise.
            If Not rsp.Result Is Nothing Then
                results.Result = New EntityEBSServices.Result()
                results.Result.DateTime = rsp.Result.DateTime
                results.Result.Description = rsp.Result.Description
                If Not rsp.Result.ExceptionInfo Is Nothing Then
                    results.Result.ExceptionInfo = New EntityEBSServices.ResultExceptionInfo()
                    results.Result.ExceptionInfo.Code = rsp.Result.ExceptionInfo.Code
                    results.Result.ExceptionInfo.Message = rsp.Result.ExceptionInfo.Message
                    results.Result.ExceptionInfo.StackTrace = rsp.Result.ExceptionInfo.StackTrace
                    results.Result.ExceptionInfo.Type = rsp.Result.ExceptionInfo.Type
                End If
                results.Result.ReferenceCode = rsp.Result.ReferenceCode
                results.Result.ReturnCode = rsp.Result.ReturnCode
                results.Result.Server = rsp.Result.Server
                results.Result.Source = rsp.Result.Source
                If Not rsp.Result.StatusMessages Is Nothing Then
                    ' Uses the same upper-bound sizing as the channel array, so an empty
                    ' StatusMessages array maps to an empty array, not to Nothing.
                    results.Result.StatusMessages = New EntityEBSServices.CsgStatusMessage(rsp.Result.StatusMessages.GetUpperBound(0)) {}
                    Dim _Index As Integer
                    For _Index = 0 To rsp.Result.StatusMessages.GetUpperBound(0)
                        results.Result.StatusMessages(_Index) = New EntityEBSServices.CsgStatusMessage()
                        results.Result.StatusMessages(_Index).Code = rsp.Result.StatusMessages(_Index).Code
                        results.Result.StatusMessages(_Index).Message = rsp.Result.StatusMessages(_Index).Message
                    Next
                End If
                results.Result.Type = rsp.Result.Type
            End If

            ' Returns through assignment to the function name. Execution reaches this line only
            ' after every copy step has succeeded.
            GetLineupByID = results

        Catch ex As Exception
            ' Flags the failure on the same results object. Any SingleLineup or Result data
            ' already copied before the exception stays in place, so callers should check
            ' Exception before trusting the other fields.
            results.Exception = True
            results.ExceptionMessage = ex.Message
            results.ExceptionStackTrace = ex.StackTrace
            GetLineupByID = results

        Finally

        End Try
    End Function

    ''' <summary>
    ''' Same flow as GetLineupByID, including the same SystemInfo copy and Result mapping, but it
    ''' calls the GetLineupBySystemFTA operation with its own request and response types. Unlike
    ''' GetLineupByZipZip4, its empty Finally leaves wsCLU holding the proxy after the call.
    ''' </summary>
    Public Overrides Function GetLineupBySystemFTA(ByVal obj As IProviderParameters) As IProviderResults

        Dim request As New WSCLU.GetLineupBySystemFTARequest()
        Dim results As New EntityEBSServices.GetLineupBySystemFTAResponse()
        Dim arg As EntityEBSServices.GetLineupBySystemFTARequest
        Dim rsp As New WSCLU.LineupResponse()

        Try
            ' Throws InvalidCastException, caught below, when obj is not a
            ' GetLineupBySystemFTARequest.
            arg = obj

            request.SystemInfo = New WSCLU.SystemInfo()
            request.SystemInfo.FTA = arg.SystemInfo.FTA
            request.SystemInfo.ServiceLevelID = arg.SystemInfo.ServiceLevelID
            request.SystemInfo.ServiceLevelName = arg.SystemInfo.ServiceLevelName
            request.SystemInfo.SystemCode = arg.SystemInfo.SystemCode
            '------------------------------------------------------------------------------------------------------------------------
            ' Input Paramaters and variables declaration
            ' Output Paramaters and variables declaration
            '------------------------------------------------------------------------------------------------------------------------
            Dim context As System.Web.HttpContext = System.Web.HttpContext.Current
            wsCLU = New WSCLU.CLUServicePort()
            Dim wsUrl As New System.Uri(context.Application("EBSSERVICESPROVIDER_CLUWEBSERVICE.URL"))
            wsCLU.Url = wsUrl.AbsoluteUri
            wsCLU.PreAuthenticate = True
            ' Credentials are attached only when the application-state flag converts to True.
            ' Otherwise the proxy calls the endpoint without any credentials.
            If context.Application("EBSSERVICESPROVIDER_CLUWEBSERVICE.AUTHENTICATIONREQUIRED") Then
                Credentials = New System.Net.NetworkCredential(context.Application("EBSSERVICESPROVIDER_CLUWEBSERVICE.USER").ToString(), context.Application("EBSSERVICESPROVIDER_CLUWEBSERVICE.PASSWORD").ToString()).GetCredential(wsUrl, "Basic")
                wsCLU.Credentials = Credentials
            End If
            '------------------------------------------------------------------------------------------------------------------------
            ' Client invocation of web service
            '------------------------------------------------------------------------------------------------------------------------
            rsp = wsCLU.GetLineupBySystemFTA(request)
            If rsp Is Nothing Then Throw New System.Exception("Web service did not return any data")
            If rsp.Result Is Nothing Then Throw New System.Exception("Web service did not return any data")
            ' Non-success return codes become exceptions so that all failures, remote or local,
            ' are reported the same way through the Catch block.
            If rsp.Result.ReturnCode <> Global.EBSServicesProvider.WSCLU.ResultReturnCode.Success Then Throw New System.Exception(rsp.Result.ReturnCode.ToString())

            If Not rsp.SingleLineup Is Nothing Then
                results.SingleLineup = New EntityEBSServices.SingleLineup()
                results.SingleLineup.LineupID = rsp.SingleLineup.LineupID
                results.SingleLineup.LineupName = rsp.SingleLineup.LineupName
                If Not rsp.SingleLineup.LineupChannels Is Nothing Then
                    ' Sizing follows the source upper bound. Five channels give bound 4 and a
                    ' five-slot array indexed 0 to 4.
                    Dim ARRAY_LineupChannels(rsp.SingleLineup.LineupChannels.GetUpperBound(0)) As DraviVio.CommonEntities.Library.EntityEBSServices.SingleChannel
                    Dim _Index As Integer
                    results.SingleLineup.LineupChannels = ARRAY_LineupChannels
                    For _Index = 0 To rsp.SingleLineup.LineupChannels.GetUpperBound(0)
                        results.SingleLineup.LineupChannels(_Index) = New EntityEBSServices.SingleChannel()
                        results.SingleLineup.LineupChannels(_Index).ChannelName = rsp.SingleLineup.LineupChannels(_Index).ChannelName
                        results.SingleLineup.LineupChannels(_Index).ChannelNumber = rsp.SingleLineup.LineupChannels(_Index).ChannelNumber
                        results.SingleLineup.LineupChannels(_Index).ServiceLevel = rsp.SingleLineup.LineupChannels(_Index).ServiceLevel
                    Next
                End If
            End If

            If Not rsp.Result Is Nothing Then
                results.Result = New EntityEBSServices.Result()
                results.Result.DateTime = rsp.Result.DateTime
                results.Result.Description = rsp.Result.Description
                If Not rsp.Result.ExceptionInfo Is Nothing Then
                    results.Result.ExceptionInfo = New EntityEBSServices.ResultExceptionInfo()
                    results.Result.ExceptionInfo.Code = rsp.Result.ExceptionInfo.Code
                    results.Result.ExceptionInfo.Message = rsp.Result.ExceptionInfo.Message
                    results.Result.ExceptionInfo.StackTrace = rsp.Result.ExceptionInfo.StackTrace
                    results.Result.ExceptionInfo.Type = rsp.Result.ExceptionInfo.Type
                End If
                results.Result.ReferenceCode = rsp.Result.ReferenceCode
                results.Result.ReturnCode = rsp.Result.ReturnCode
                results.Result.Server = rsp.Result.Server
                results.Result.Source = rsp.Result.Source
                If Not rsp.Result.StatusMessages Is Nothing Then
                    ' Each status message is copied into a new CsgStatusMessage so the result
                    ' never shares objects with the proxy response.
                    results.Result.StatusMessages = New EntityEBSServices.CsgStatusMessage(rsp.Result.StatusMessages.GetUpperBound(0)) {}
                    Dim _Index As Integer
                    For _Index = 0 To rsp.Result.StatusMessages.GetUpperBound(0)
                        results.Result.StatusMessages(_Index) = New EntityEBSServices.CsgStatusMessage()
                        results.Result.StatusMessages(_Index).Code = rsp.Result.StatusMessages(_Index).Code
                        results.Result.StatusMessages(_Index).Message = rsp.Result.StatusMessages(_Index).Message
                    Next
                End If
                results.Result.Type = rsp.Result.Type
            End If

            GetLineupBySystemFTA = results

        Catch ex As Exception
            ' The Exception, ExceptionMessage and ExceptionStackTrace fields are how callers learn
            ' of failure, since nothing is rethrown.
            results.Exception = True
            results.ExceptionMessage = ex.Message
            results.ExceptionStackTrace = ex.StackTrace
            GetLineupBySystemFTA = results

        Finally

        End Try
    End Function

    ''' <summary>
    ''' Looks up a lineup by postal code instead of by system. It fills a ZipInfo with service
    ''' level, Zip and Zip4, then follows the same call, validation and mapping steps as the other
    ''' two lineup functions.
    ''' </summary>
    Public Overrides Function GetLineupByZipZip4(ByVal obj As IProviderParameters) As IProviderResults

        Dim request As New WSCLU.GetLineupByZipZip4Request()
        Dim results As New EntityEBSServices.GetLineupByZipZip4Response()
        Dim arg As EntityEBSServices.GetLineupByZipZip4Request
        Dim rsp As New WSCLU.LineupResponse()

        Try
            ' The cast to GetLineupByZipZip4Request fails into the Catch block when obj is of
            ' another type.
            arg = obj

            ' A request whose ZipInfo is Nothing throws here and is returned as an error result.
            request.ZipInfo = New WSCLU.ZipInfo()
            request.ZipInfo.ServiceLevelID = arg.ZipInfo.ServiceLevelID
            request.ZipInfo.ServiceLevelName = arg.ZipInfo.ServiceLevelName
            request.ZipInfo.Zip = arg.ZipInfo.Zip
            request.ZipInfo.Zip4 = arg.ZipInfo.Zip4
            '------------------------------------------------------------------------------------------------------------------------
            ' Input Paramaters and variables declaration
            ' Output Paramaters and variables declaration
            '------------------------------------------------------------------------------------------------------------------------
            Dim context As System.Web.HttpContext = System.Web.HttpContext.Current
            wsCLU = New WSCLU.CLUServicePort()
            Dim wsUrl As New System.Uri(context.Application("EBSSERVICESPROVIDER_CLUWEBSERVICE.URL"))
            wsCLU.Url = wsUrl.AbsoluteUri
            wsCLU.PreAuthenticate = True

            ' The same CLU application-state keys serve all three lineup functions, so one
            ' endpoint and one credential pair apply to every CLU operation.
            If context.Application("EBSSERVICESPROVIDER_CLUWEBSERVICE.AUTHENTICATIONREQUIRED") Then
                Credentials = New System.Net.NetworkCredential(context.Application("EBSSERVICESPROVIDER_CLUWEBSERVICE.USER").ToString(), context.Application("EBSSERVICESPROVIDER_CLUWEBSERVICE.PASSWORD").ToString()).GetCredential(wsUrl, "Basic")
                wsCLU.Credentials = Credentials
            End If
            '------------------------------------------------------------------------------------------------------------------------
            ' Client invocation of web service
            '------------------------------------------------------------------------------------------------------------------------
            rsp = wsCLU.GetLineupByZipZip4(request)
            If rsp Is Nothing Then Throw New System.Exception("Web service did not return any data")
            If rsp.Result Is Nothing Then Throw New System.Exception("Web service did not return any data")
            ' Only a Success return code lets mapping continue. Any other code is reported as the
            ' exception message.
            If rsp.Result.ReturnCode <> Global.EBSServicesProvider.WSCLU.ResultReturnCode.Success Then Throw New System.Exception(rsp.Result.ReturnCode.ToString())

            If Not rsp.SingleLineup Is Nothing Then
                results.SingleLineup = New EntityEBSServices.SingleLineup()
                results.SingleLineup.LineupID = rsp.SingleLineup.LineupID
                results.SingleLineup.LineupName = rsp.SingleLineup.LineupName
                ' When the service sends no channel list, LineupChannels stays Nothing rather than
                ' becoming an empty array.
                If Not rsp.SingleLineup.LineupChannels Is Nothing Then
                    Dim ARRAY_LineupChannels(rsp.SingleLineup.LineupChannels.GetUpperBound(0)) As DraviVio.CommonEntities.Library.EntityEBSServices.SingleChannel
                    Dim _Index As Integer
                    results.SingleLineup.LineupChannels = ARRAY_LineupChannels
                    For _Index = 0 To rsp.SingleLineup.LineupChannels.GetUpperBound(0)
                        results.SingleLineup.LineupChannels(_Index) = New EntityEBSServices.SingleChannel()
                        results.SingleLineup.LineupChannels(_Index).ChannelName = rsp.SingleLineup.LineupChannels(_Index).ChannelName
                        results.SingleLineup.LineupChannels(_Index).ChannelNumber = rsp.SingleLineup.LineupChannels(_Index).ChannelNumber
                        results.SingleLineup.LineupChannels(_Index).ServiceLevel = rsp.SingleLineup.LineupChannels(_Index).ServiceLevel
                    Next
                End If
            End If

            If Not rsp.Result Is Nothing Then
                results.Result = New EntityEBSServices.Result()
                results.Result.DateTime = rsp.Result.DateTime
                results.Result.Description = rsp.Result.Description
                If Not rsp.Result.ExceptionInfo Is Nothing Then
                    results.Result.ExceptionInfo = New EntityEBSServices.ResultExceptionInfo()
                    results.Result.ExceptionInfo.Code = rsp.Result.ExceptionInfo.Code
                    results.Result.ExceptionInfo.Message = rsp.Result.ExceptionInfo.Message
                    results.Result.ExceptionInfo.StackTrace = rsp.Result.ExceptionInfo.StackTrace
                    results.Result.ExceptionInfo.Type = rsp.Result.ExceptionInfo.Type
                End If
                results.Result.ReferenceCode = rsp.Result.ReferenceCode
                results.Result.ReturnCode = rsp.Result.ReturnCode
                results.Result.Server = rsp.Result.Server
                results.Result.Source = rsp.Result.Source
                If Not rsp.Result.StatusMessages Is Nothing Then
                    ' The copy is made one element longer than the upper bound, matching the
                    ' source length exactly.
                    results.Result.StatusMessages = New EntityEBSServices.CsgStatusMessage(rsp.Result.StatusMessages.GetUpperBound(0)) {}
                    Dim _Index As Integer
                    For _Index = 0 To rsp.Result.StatusMessages.GetUpperBound(0)
                        results.Result.StatusMessages(_Index) = New EntityEBSServices.CsgStatusMessage()
                        results.Result.StatusMessages(_Index).Code = rsp.Result.StatusMessages(_Index).Code
                        results.Result.StatusMessages(_Index).Message = rsp.Result.StatusMessages(_Index).Message
                    Next
                End If
                results.Result.Type = rsp.Result.Type
            End If

            GetLineupByZipZip4 = results

        Catch ex As Exception
            ' Partial data copied before the failure remains in results alongside the exception
            ' flag.
            results.Exception = True
            results.ExceptionMessage = ex.Message
            results.ExceptionStackTrace = ex.StackTrace
            GetLineupByZipZip4 = results

        Finally
            ' Runs on both success and failure, releasing the proxy reference once the response
            ' has been mapped.
            wsCLU = Nothing
        End Try
    End Function

    ''' <summary>
    ''' Forwards the parameters unchanged to GetAccountsFromICOMS and returns its result as is. This
    ''' function has no Try block of its own.
    ''' </summary>
    Public Overrides Function GetAccountStatementsAllICOMS(ByVal obj As IProviderParameters) As IProviderResults
        GetAccountStatementsAllICOMS = GetAccountsFromICOMS(obj)
    End Function
End Class
