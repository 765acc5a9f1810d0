' Two provider methods turn a provider-parameter object into a SOAP request, call a web service,
' and copy the reply field by field into the matching entity types. Both follow the same steps.
' They cast the input, build the request, and create a fresh proxy in an instance field
' (wsServiceability or wsTelephony). They then read the URL and authentication settings from
' HttpContext.Current application state, call the service, check its Result, and copy the arrays.
' Both write to the shared Credentials member and need a current HTTP context. Errors are returned
' inside the result object, with Exception set, rather than thrown.
#Region " Imports "

Imports System
Imports System.Net
Imports System.Web
Imports System.Xml.Serialization
Imports EBSServicesProvider.Logger
Imports DraviVio.CommonEntities.Library

#End Region

Partial Public Class ProviderManager
    Inherits DraviVio.CommonEntities.Library.IEBSServicesProvider

#Region " Codice "

    ''' <summary>
    ''' The parameter must be an EntityEBSServices.GetServiceabilityRequest. Because the cast
    ''' happens inside the Try, a wrong type or a missing Criteria comes back as a result with
    ''' Exception = True instead of an exception.
    ''' </summary>
    Public Overrides Function GetServiceability(ByVal obj As DraviVio.CommonEntities.Library.IProviderParameters) As DraviVio.CommonEntities.Library.IProviderResults

        Dim wsRequest As New WSGetServiceability.GetServiceabilityRequest
        Dim wsResponse As New WSGetServiceability.GetServiceabilityResponse
        ' The response entity is created before the Try so the Catch block always has an object to
        ' mark as failed and return.
        Dim ProviderResult As New EntityEBSServices.GetServiceabilityResponse

        Try

            ' CType throws InvalidCastException for any other parameter type. If obj is Nothing
            ' the cast succeeds, and the next line fails when it reads Criteria.
            Dim aux As EntityEBSServices.GetServiceabilityRequest = CType(obj, EntityEBSServices.GetServiceabilityRequest)

            'Input 
            Select Case aux.Criteria.ItemElementName
                ' The input criterion is one of three choices. Account and telephone numbers pass
                ' Item across unchanged, but an address must be rebuilt because the entity and
                ' web-service address classes are different types. For any other ItemElementName
                ' value, this code never assigns wsRequest.Criteria.
                Case EntityEBSServices.ItemChoiceType.AccountNumber
                    wsRequest.Criteria = New WSGetServiceability.ServiceabilityCriteria
                    wsRequest.Criteria.Item = aux.Criteria.Item
                    wsRequest.Criteria.ItemElementName = WSGetServiceability.ItemChoiceType.AccountNumber
                    Exit Select
                Case EntityEBSServices.ItemChoiceType.Address
                    wsRequest.Criteria = New WSGetServiceability.ServiceabilityCriteria
                    Dim address As New EntityEBSServices.ServiceabilityCriteriaAddress
                    ' This cast fails, and the call ends in the Catch block, if Item is not an
                    ' entity ServiceabilityCriteriaAddress even though the choice says Address.
                    address = CType(aux.Criteria.Item, EntityEBSServices.ServiceabilityCriteriaAddress)
                    Dim wsAddress As New WSGetServiceability.ServiceabilityCriteriaAddress
                    wsAddress.AddressLine1 = address.AddressLine1
                    wsAddress.AddressLine2 = address.AddressLine2
                    wsAddress.CleansedAddress = address.CleansedAddress
                    wsAddress.ZipCode = address.ZipCode
                    wsAddress.ZipCode4 = address.ZipCode4
                    wsRequest.Criteria.Item = wsAddress
                    ' ItemElementName is set alongside Item so the XML serializer knows which
                    ' choice element to write for the object in Item.
                    wsRequest.Criteria.ItemElementName = WSGetServiceability.ItemChoiceType.Address
                    Exit Select
                Case EntityEBSServices.ItemChoiceType.TelephoneNumber
                    wsRequest.Criteria = New WSGetServiceability.ServiceabilityCriteria
                    wsRequest.Criteria.Item = aux.Criteria.Item
                    wsRequest.Criteria.ItemElementName = WSGetServiceability.ItemChoiceType.TelephoneNumber
                    Exit Select
            End Select

            'Web service provider

            Dim context As HttpContext = HttpContext.Current
            ' A new proxy is created on every call and stored in the instance field, replacing the
            ' one from any earlier call.
            wsServiceability = New WSGetServiceability.ServiceabilityServicePort

            'Web service Uri
            Dim uriService As New Uri(CType(context.Application("EBSSERVICESPROVIDER_SERVICEABILITYWEBSERVICE.URL"), String))
            ' The URL comes from application state. A missing key gives Nothing and the Uri
            ' constructor throws ArgumentNullException; a malformed value throws
            ' UriFormatException. Both are caught and returned as an exception result.
            wsServiceability.Url = uriService.AbsoluteUri

            wsServiceability.PreAuthenticate = True

            'Autenticazione al web service
            Dim authRequired As Boolean = CType(context.Application("EBSSERVICESPROVIDER_SERVICEABILITYWEBSERVICE.AUTHENTICATIONREQUIRED"), Boolean)
            If authRequired Then
                ' Default credentials are switched off so the explicit user and password below are
                ' used instead of the process identity. GetLerg6ByNpaNxx does not set this
                ' property.
                wsServiceability.UseDefaultCredentials = False
                ' When authentication is required, the USER and PASSWORD keys must both exist.
                ' ToString on a missing value throws NullReferenceException, which ends in the
                ' Catch block.
                Dim networkCredential As New NetworkCredential(context.Application("EBSSERVICESPROVIDER_SERVICEABILITYWEBSERVICE.USER").ToString(), context.Application("EBSSERVICESPROVIDER_SERVICEABILITYWEBSERVICE.PASSWORD").ToString())
                ' The credential is kept in the shared Credentials member as well as on the proxy,
                ' so whichever method last ran with authentication determines its value.
                Credentials = networkCredential.GetCredential(uriService, "Basic")
                wsServiceability.Credentials = Credentials
            End If

            'Chiamata al web service
            wsResponse = wsServiceability.GetServiceability(wsRequest)

            'Output
            If wsResponse Is Nothing Then Throw New Exception("Web service did not return any data")
            If wsResponse.Result Is Nothing Then Throw New Exception("Web service did not return any data")
            If wsResponse.Result.ReturnCode <> WSGetServiceability.ResultReturnCode.Success Then Throw New Exception(wsResponse.Result.ReturnCode.ToString)

            ProviderResult.ServiceabilityResult = New EntityEBSServices.GetServiceabilityResponseServiceabilityResult() {}
            ' The size argument of a VB array is its upper bound, so an upper bound of 2 gives
            ' three slots, matching the source. An empty source gives -1 and a zero-length array.
            ' A source array of Nothing throws here and is returned as an exception result.
            ProviderResult.ServiceabilityResult = New EntityEBSServices.GetServiceabilityResponseServiceabilityResult(wsResponse.ServiceabilityResult.GetUpperBound(0)) {}

            For i As Integer = 0 To wsResponse.ServiceabilityResult.GetUpperBound(0)
                ' A Nothing entry in the reply leaves the same slot Nothing in the result, so
                ' result indices stay aligned with the service's entries.
                If Not wsResponse.ServiceabilityResult(i) Is Nothing Then

                    ProviderResult.ServiceabilityResult(i) = New EntityEBSServices.GetServiceabilityResponseServiceabilityResult()

                    ' Available and resident services are copied independently. An entry whose
                    ' LocationAvailableServices is Nothing still keeps its
                    ' LocationResidentServices in the result.
                    If Not wsResponse.ServiceabilityResult(i).LocationAvailableServices Is Nothing Then
                        'Location Available Services
                        Dim servAvailServ As WSGetServiceability.GetServiceabilityResponseServiceabilityResultLocationAvailableServices = wsResponse.ServiceabilityResult(i).LocationAvailableServices

                        ProviderResult.ServiceabilityResult(i).LocationAvailableServices = New EntityEBSServices.GetServiceabilityResponseServiceabilityResultLocationAvailableServices()
                        ProviderResult.ServiceabilityResult(i).LocationAvailableServices.AddressLine1 = servAvailServ.AddressLine1
                        ProviderResult.ServiceabilityResult(i).LocationAvailableServices.AddressLine2 = servAvailServ.AddressLine2
                        ProviderResult.ServiceabilityResult(i).LocationAvailableServices.Agent = servAvailServ.Agent
                        ProviderResult.ServiceabilityResult(i).LocationAvailableServices.BillingProvider = servAvailServ.BillingProvider
                        ProviderResult.ServiceabilityResult(i).LocationAvailableServices.BillingSystem = servAvailServ.BillingSystem
                        ProviderResult.ServiceabilityResult(i).LocationAvailableServices.City = servAvailServ.City
                        ProviderResult.ServiceabilityResult(i).LocationAvailableServices.Co = servAvailServ.Co
                        ProviderResult.ServiceabilityResult(i).LocationAvailableServices.Div = servAvailServ.Div
                        ProviderResult.ServiceabilityResult(i).LocationAvailableServices.EntityID = servAvailServ.EntityID
                        ProviderResult.ServiceabilityResult(i).LocationAvailableServices.FTA = servAvailServ.FTA
                        ProviderResult.ServiceabilityResult(i).LocationAvailableServices.HouseRef = servAvailServ.HouseRef
                        ProviderResult.ServiceabilityResult(i).LocationAvailableServices.Prin = servAvailServ.Prin
                        ProviderResult.ServiceabilityResult(i).LocationAvailableServices.RateCenter = servAvailServ.RateCenter

                        ' The nested Service list is optional. When it is Nothing, the entity's
                        ' Service stays unset. Each element inside a non-Nothing array must itself
                        ' be non-Nothing, or reading Available throws and the whole call fails.
                        If Not wsResponse.ServiceabilityResult(i).LocationAvailableServices.Service Is Nothing Then
                            ProviderResult.ServiceabilityResult(i).LocationAvailableServices.Service = New EntityEBSServices.GetServiceabilityResponseServiceabilityResultLocationAvailableServicesService(wsResponse.ServiceabilityResult(i).LocationAvailableServices.Service.GetUpperBound(0)) {}
                            For j As Integer = 0 To wsResponse.ServiceabilityResult(i).LocationAvailableServices.Service.GetUpperBound(0)
                                ProviderResult.ServiceabilityResult(i).LocationAvailableServices.Service(j) = New EntityEBSServices.GetServiceabilityResponseServiceabilityResultLocationAvailableServicesService
                                ProviderResult.ServiceabilityResult(i).LocationAvailableServices.Service(j).Available = wsResponse.ServiceabilityResult(i).LocationAvailableServices.Service(j).Available
                                ProviderResult.ServiceabilityResult(i).LocationAvailableServices.Service(j).Description = wsResponse.ServiceabilityResult(i).LocationAvailableServices.Service(j).Description
                            Next
                        End If

                        ' The location fields after Service are copied only once the Service list
                        ' has been handled. The order does not affect the values, since each is a
                        ' separate property.
                        ProviderResult.ServiceabilityResult(i).LocationAvailableServices.Site = servAvailServ.Site
                        ProviderResult.ServiceabilityResult(i).LocationAvailableServices.State = servAvailServ.State
                        ProviderResult.ServiceabilityResult(i).LocationAvailableServices.Status = servAvailServ.Status
                        ProviderResult.ServiceabilityResult(i).LocationAvailableServices.Sys = servAvailServ.Sys
                        ProviderResult.ServiceabilityResult(i).LocationAvailableServices.ZipCode = servAvailServ.ZipCode
                        ProviderResult.ServiceabilityResult(i).LocationAvailableServices.ZipCode4 = servAvailServ.ZipCode4

                        ' This clears only the local reference; the copied values in the result
                        ' are unaffected.
                        servAvailServ = Nothing
                    End If

                        If Not wsResponse.ServiceabilityResult(i).LocationResidentServices Is Nothing Then
                            'Location Resident Services
                            ProviderResult.ServiceabilityResult(i).LocationResidentServices = New EntityEBSServices.GetServiceabilityResponseServiceabilityResultLocationResidentServices(wsResponse.ServiceabilityResult(i).LocationResidentServices.GetUpperBound(0)) {}

                            ' Each resident entry is read without a Nothing check, so a Nothing
                            ' element in LocationResidentServices makes the whole call fail.
                            For j As Integer = 0 To wsResponse.ServiceabilityResult(i).LocationResidentServices.GetUpperBound(0)
                                ProviderResult.ServiceabilityResult(i).LocationResidentServices(j) = New EntityEBSServices.GetServiceabilityResponseServiceabilityResultLocationResidentServices
                                ProviderResult.ServiceabilityResult(i).LocationResidentServices(j).AccountNumber = wsResponse.ServiceabilityResult(i).LocationResidentServices(j).AccountNumber
                                ProviderResult.ServiceabilityResult(i).LocationResidentServices(j).EntityID = wsResponse.ServiceabilityResult(i).LocationResidentServices(j).EntityID
                                ProviderResult.ServiceabilityResult(i).LocationResidentServices(j).FirstName = wsResponse.ServiceabilityResult(i).LocationResidentServices(j).FirstName
                                ProviderResult.ServiceabilityResult(i).LocationResidentServices(j).HouseRef = wsResponse.ServiceabilityResult(i).LocationResidentServices(j).HouseRef
                                ProviderResult.ServiceabilityResult(i).LocationResidentServices(j).LastName = wsResponse.ServiceabilityResult(i).LocationResidentServices(j).LastName
                                ProviderResult.ServiceabilityResult(i).LocationResidentServices(j).ResidentRef = wsResponse.ServiceabilityResult(i).LocationResidentServices(j).ResidentRef
                                ProviderResult.ServiceabilityResult(i).LocationResidentServices(j).TelephoneNumber = wsResponse.ServiceabilityResult(i).LocationResidentServices(j).TelephoneNumber

                                ' This reads as (Service Is Nothing) = False, meaning the
                                ' per-resident Service array is copied only when present.
                                If wsResponse.ServiceabilityResult(i).LocationResidentServices(j).Service Is Nothing = False Then
                                    ProviderResult.ServiceabilityResult(i).LocationResidentServices(j).Service = New EntityEBSServices.GetServiceabilityResponseServiceabilityResultLocationResidentServicesService(wsResponse.ServiceabilityResult(i).LocationResidentServices(j).Service.GetUpperBound(0)) {}
                                    ' For example, a resident with three services has an upper
                                    ' bound of 2. A three-element array is allocated, and k runs
                                    ' from 0 to 2 copying every billing and product field.
                                    For k As Integer = 0 To wsResponse.ServiceabilityResult(i).LocationResidentServices(j).Service.GetUpperBound(0)
                                        ProviderResult.ServiceabilityResult(i).LocationResidentServices(j).Service(k) = New EntityEBSServices.GetServiceabilityResponseServiceabilityResultLocationResidentServicesService
                                        ProviderResult.ServiceabilityResult(i).LocationResidentServices(j).Service(k).Bill_Typ_Cd = wsResponse.ServiceabilityResult(i).LocationResidentServices(j).Service(k).Bill_Typ_Cd
                                        ProviderResult.ServiceabilityResult(i).LocationResidentServices(j).Service(k).Detail_Descr = wsResponse.ServiceabilityResult(i).LocationResidentServices(j).Service(k).Detail_Descr
                                        ProviderResult.ServiceabilityResult(i).LocationResidentServices(j).Service(k).Dtl_Prod_Cat_ID = wsResponse.ServiceabilityResult(i).LocationResidentServices(j).Service(k).Dtl_Prod_Cat_ID
                                        ProviderResult.ServiceabilityResult(i).LocationResidentServices(j).Service(k).HSD_Speed_ID = wsResponse.ServiceabilityResult(i).LocationResidentServices(j).Service(k).HSD_Speed_ID
                                        ProviderResult.ServiceabilityResult(i).LocationResidentServices(j).Service(k).LOB_Descr = wsResponse.ServiceabilityResult(i).LocationResidentServices(j).Service(k).LOB_Descr
                                        ProviderResult.ServiceabilityResult(i).LocationResidentServices(j).Service(k).LOB_ID = wsResponse.ServiceabilityResult(i).LocationResidentServices(j).Service(k).LOB_ID
                                        ProviderResult.ServiceabilityResult(i).LocationResidentServices(j).Service(k).Long_Descr = wsResponse.ServiceabilityResult(i).LocationResidentServices(j).Service(k).Long_Descr
                                        ProviderResult.ServiceabilityResult(i).LocationResidentServices(j).Service(k).MSO_Serv_Cd = wsResponse.ServiceabilityResult(i).LocationResidentServices(j).Service(k).MSO_Serv_Cd
                                        ProviderResult.ServiceabilityResult(i).LocationResidentServices(j).Service(k).Speed_Descr = wsResponse.ServiceabilityResult(i).LocationResidentServices(j).Service(k).Speed_Descr
                                        ProviderResult.ServiceabilityResult(i).LocationResidentServices(j).Service(k).Sum_Prod_Cat_ID = wsResponse.ServiceabilityResult(i).LocationResidentServices(j).Service(k).Sum_Prod_Cat_ID
                                        ProviderResult.ServiceabilityResult(i).LocationResidentServices(j).Service(k).Summary_Descr = wsResponse.ServiceabilityResult(i).LocationResidentServices(j).Service(k).Summary_Descr
                                    Next
                                End If
                            Next

                        End If

                    ' Result was already checked for Nothing before the loop, so this is
                    ' always true when reached. It runs once per non-null entry and writes the
                    ' same value each time. It is also set after the loop, so an empty response
                    ' array or one holding only Nothing entries still carries the Result.
                    If Not wsResponse.Result Is Nothing Then
                        'Result
                        ProviderResult.Result = GetResultObj(wsResponse)
                    End If

                End If
            Next

            ProviderResult.Result = GetResultObj(wsResponse)

            ' On success the caller receives the filled entity.
            Return ProviderResult
        Catch ex As Exception
            ' Any exception raised above lands here, including one thrown midway through copying.
            ' The returned object may therefore already hold some copied entries together with
            ' Exception = True.
            If ProviderResult Is Nothing Then ProviderResult = New EntityEBSServices.GetServiceabilityResponse
            ProviderResult.Exception = True
            ProviderResult.ExceptionMessage = ex.Message
            ' The message and stack trace are copied as plain strings, so the caller gets text
            ' rather than the exception object.
            ProviderResult.ExceptionStackTrace = ex.StackTrace
            Return ProviderResult
        Finally
        End Try

    End Function

    ''' <summary>
    ''' This method looks up telephone numbering data for an NPA/NXX pair through the telephony web
    ''' service. It copies every returned item and the service's Result block into the entity
    ''' response.
    ''' </summary>
    Public Overrides Function GetLerg6ByNpaNxx(obj As DraviVio.CommonEntities.Library.IProviderParameters) As DraviVio.CommonEntities.Library.IProviderResults

        Dim wsRequest As New WS_Telephony.GetLerg6ByNpaNxxRequest
        Dim wsResponse As New WS_Telephony.GetLerg6ByNpaNxxResponse
        Dim ProviderResult As New EntityEBSServices.GetLerg6ByNpaNxxResponse
        Dim returnCode As New WS_Telephony.Result

        ' Unlike in GetServiceability, this cast happens before the Try. A parameter of the wrong
        ' type therefore throws InvalidCastException to the caller instead of returning an
        ' exception result.
        Dim aux As EntityEBSServices.GetLerg6ByNpaNxxRequest = CType(obj, EntityEBSServices.GetLerg6ByNpaNxxRequest)

        Try

            ' NPA and NXX are passed through without any checks here; the service is left to
            ' reject bad values.
            wsRequest.NPA = aux.NPA
            wsRequest.NXX = aux.NXX

            'Web service provider
            Dim context As HttpContext = HttpContext.Current
            ' The proxy is recreated on each call, the same way as in GetServiceability.
            wsTelephony = New WS_Telephony.LergServicePort

            'Web service Uri
            Dim uriService As New Uri(CType(context.Application("EBSSERVICESPROVIDER_TELEPHONYWEBSERVICE.URL"), String))
            wsTelephony.Url = uriService.AbsoluteUri

            wsTelephony.PreAuthenticate = True

            'Autenticazione al web service
            Dim authRequired As Boolean = CType(context.Application("EBSSERVICESPROVIDER_TELEPHONYWEBSERVICE.AUTHENTICATIONREQUIRED"), Boolean)
            ' UseDefaultCredentials is not changed in this method, so the proxy keeps its own
            ' default for that property.
            If authRequired Then
                Dim networkCredential As New NetworkCredential(context.Application("EBSSERVICESPROVIDER_TELEPHONYWEBSERVICE.USER").ToString(), context.Application("EBSSERVICESPROVIDER_TELEPHONYWEBSERVICE.PASSWORD").ToString())
                ' This overwrites the same Credentials member that GetServiceability writes.
                Credentials = networkCredential.GetCredential(uriService, "Basic")
                wsTelephony.Credentials = Credentials
            End If

            'Chiamata al web service
            wsResponse = wsTelephony.GetLerg6ByNpaNxx(wsRequest)


            'Output
            If wsResponse Is Nothing Then Throw New Exception("Web service did not return any data")
            ' As in GetServiceability, a missing Result or a non-success ReturnCode is turned into
            ' an exception whose message becomes ExceptionMessage.
            If wsResponse.Result Is Nothing Then Throw New Exception("Web service did not return any data")
            If wsResponse.Result.ReturnCode <> WS_Telephony.ResultReturnCode.Success Then Throw New Exception(wsResponse.Result.ReturnCode.ToString)

            ' wsResponse was already checked for Nothing above, so this block always runs when it
            ' is reached.
            If Not IsNothing(wsResponse) Then

                ' If the service returns no LergItems array, the entity's LergItems is left as the
                ' new response object had it. If it returns an empty array, the upper bound is -1,
                ' which gives a zero-length array and no loop passes.
                If Not wsResponse.LergItems Is Nothing Then
                    ProviderResult.LergItems = New EntityEBSServices.LergItem() {}
                    ' A source upper bound of 4 allocates five LergItem slots, one for each
                    ' returned item.
                    ProviderResult.LergItems = New EntityEBSServices.LergItem(wsResponse.LergItems.GetUpperBound(0)) {}

                    For i As Integer = 0 To wsResponse.LergItems.GetUpperBound(0)
                        ' Every source item is read without a Nothing check, so a Nothing element
                        ' throws and the call returns as an exception result.
                        ProviderResult.LergItems(i) = New EntityEBSServices.LergItem()
                        ProviderResult.LergItems(i).AOCN = wsResponse.LergItems(i).AOCN
                        ProviderResult.LergItems(i).BLK_POOL = wsResponse.LergItems(i).BLK_POOL
                        ProviderResult.LergItems(i).Block_ID = wsResponse.LergItems(i).Block_ID
                        ProviderResult.LergItems(i).COC_Type = wsResponse.LergItems(i).COC_Type
                        ProviderResult.LergItems(i).Creation_Date = wsResponse.LergItems(i).Creation_Date
                        ProviderResult.LergItems(i).Date = wsResponse.LergItems(i).Date
                        ProviderResult.LergItems(i).DIND = wsResponse.LergItems(i).DIND
                        ProviderResult.LergItems(i).E_Status_Date = wsResponse.LergItems(i).E_Status_Date
                        ProviderResult.LergItems(i).Eff_Date = wsResponse.LergItems(i).Eff_Date
                        ProviderResult.LergItems(i).Last_Mod = wsResponse.LergItems(i).Last_Mod
                        ProviderResult.LergItems(i).Lata = wsResponse.LergItems(i).Lata
                        ProviderResult.LergItems(i).Lata_Name = wsResponse.LergItems(i).Lata_Name
                        ProviderResult.LergItems(i).Lerg6_ID = wsResponse.LergItems(i).Lerg6_ID
                        ProviderResult.LergItems(i).LINE_FR = wsResponse.LergItems(i).LINE_FR
                        ' The Specified flags are copied with their values. XmlSerializer uses a
                        ' Specified flag to decide whether an optional value-type element is
                        ' present, so dropping it would hide LINE_FR even when set.
                        ProviderResult.LergItems(i).LINE_FRSpecified = wsResponse.LergItems(i).LINE_FRSpecified
                        ProviderResult.LergItems(i).LINE_TO = wsResponse.LergItems(i).LINE_TO
                        ProviderResult.LergItems(i).LINE_TOSpecified = wsResponse.LergItems(i).LINE_TOSpecified
                        ProviderResult.LergItems(i).LOC_COUNTY = wsResponse.LergItems(i).LOC_COUNTY
                        ProviderResult.LergItems(i).LOC_NAME = wsResponse.LergItems(i).LOC_NAME
                        ProviderResult.LergItems(i).LOC_STATE = wsResponse.LergItems(i).LOC_STATE
                        ProviderResult.LergItems(i).NPA = wsResponse.LergItems(i).NPA
                        ProviderResult.LergItems(i).NXX = wsResponse.LergItems(i).NXX
                        ProviderResult.LergItems(i).OCN = wsResponse.LergItems(i).OCN
                        ProviderResult.LergItems(i).Portable = wsResponse.LergItems(i).Portable
                        ProviderResult.LergItems(i).RC_ABBRE = wsResponse.LergItems(i).RC_ABBRE
                        ProviderResult.LergItems(i).RC_LATA = wsResponse.LergItems(i).RC_LATA
                        ProviderResult.LergItems(i).RC_TYPE = wsResponse.LergItems(i).RC_TYPE
                        ProviderResult.LergItems(i).SHA_INDICATOR = wsResponse.LergItems(i).SHA_INDICATOR
                        ProviderResult.LergItems(i).SSC = wsResponse.LergItems(i).SSC
                        ProviderResult.LergItems(i).Status = wsResponse.LergItems(i).Status
                        ProviderResult.LergItems(i).Switch = wsResponse.LergItems(i).Switch
                        ProviderResult.LergItems(i).TD_AT = wsResponse.LergItems(i).TD_AT
                        ProviderResult.LergItems(i).TD_EO = wsResponse.LergItems(i).TD_EO
                        ProviderResult.LergItems(i).Test_Line_Exp_Date = wsResponse.LergItems(i).Test_Line_Exp_Date
                        ' The same pairing applies to the optional test-line expiry date, which
                        ' would otherwise read as absent.
                        ProviderResult.LergItems(i).Test_Line_Exp_DateSpecified = wsResponse.LergItems(i).Test_Line_Exp_DateSpecified
                        ProviderResult.LergItems(i).Test_Line_Num = wsResponse.LergItems(i).Test_Line_Num
                        ProviderResult.LergItems(i).Test_Line_Response = wsResponse.LergItems(i).Test_Line_Response
                    Next
                End If

                ' Result is guaranteed non-Nothing by the earlier check. Here it is copied inline
                ' into an EntityEBSServices.Result rather than through GetResultObj as in
                ' GetServiceability.
                If Not wsResponse.Result Is Nothing Then
                    Dim returnCodeResult As New EntityEBSServices.Result
                    returnCodeResult.DateTime = wsResponse.Result.DateTime
                    returnCodeResult.Description = wsResponse.Result.Description
                    ' ExceptionInfo is optional in the reply. When it is absent, the entity's
                    ' ExceptionInfo stays unset rather than being set to an empty object.
                    If Not wsResponse.Result.ExceptionInfo Is Nothing Then
                        Dim ResultExceptionInfo As New EntityEBSServices.ResultExceptionInfo
                        ResultExceptionInfo.Code = wsResponse.Result.ExceptionInfo.Code
                        ResultExceptionInfo.Message = wsResponse.Result.ExceptionInfo.Message
                        ResultExceptionInfo.StackTrace = wsResponse.Result.ExceptionInfo.StackTrace
                        ResultExceptionInfo.Type = wsResponse.Result.ExceptionInfo.Type
                        returnCodeResult.ExceptionInfo = ResultExceptionInfo
                    End If
                    returnCodeResult.ReferenceCode = wsResponse.Result.ReferenceCode
                    returnCodeResult.ReturnCode = wsResponse.Result.ReturnCode
                    returnCodeResult.Server = wsResponse.Result.Server
                    returnCodeResult.Source = wsResponse.Result.Source
                    ' Status messages are copied with the same upper-bound sizing, so two messages
                    ' give an upper bound of 1 and a two-element array. Each message element must
                    ' be non-Nothing.
                    If Not wsResponse.Result.StatusMessages Is Nothing Then
                        returnCodeResult.StatusMessages = New EntityEBSServices.CsgStatusMessage(wsResponse.Result.StatusMessages.GetUpperBound(0)) {}
                        For i As Integer = 0 To wsResponse.Result.StatusMessages.GetUpperBound(0)
                            returnCodeResult.StatusMessages(i) = New EntityEBSServices.CsgStatusMessage
                            returnCodeResult.StatusMessages(i).Code = wsResponse.Result.StatusMessages(i).Code
                            returnCodeResult.StatusMessages(i).Message = wsResponse.Result.StatusMessages(i).Message
                        Next
                    End If
                    returnCodeResult.Type = wsResponse.Result.Type
                    ' The Result is attached only after all of its parts are filled, so a failure
                    ' partway through leaves the previous ProviderResult.Result unchanged.
                    ProviderResult.Result = returnCodeResult
                End If

            End If

            Return ProviderResult

        Catch ex As Exception
            ' ProviderResult was created before the Try and is never reassigned, so it is always
            ' available here. It may already contain items copied before the failure.
            ProviderResult.Exception = True
            ProviderResult.ExceptionMessage = ex.Message
            ProviderResult.ExceptionStackTrace = ex.StackTrace
            Return ProviderResult
        Finally
        End Try

    End Function

#End Region

#Region " Martillo "

#End Region


End Class
