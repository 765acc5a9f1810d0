' Implements the GetCustomer and UpdateCustomField operations of ProviderManager as adapters
' between the library's request and response entities and the WS_Customer web-service proxy. Each
' method casts the generic parameter to its request type, copies the header and inputs into a
' proxy request, and sets up the class-level wsCustomer proxy from ASP.NET application state
' (endpoint URL and optional Basic credentials). It then calls the service and copies the proxy
' response back into the library's entity types. Both methods need a current HttpContext that
' holds those settings. Neither throws to its caller: every failure, including a non-Success
' return code, is caught and reported through the response's Exception, ExceptionMessage and
' ExceptionStackTrace fields.
Imports DraviVio.CommonEntities.Library
Imports DraviVio.CommonEntities.Library.EntityEBSServices

Partial Public Class ProviderManager
    Inherits IEBSServicesProvider

    ''' <summary>
    ''' Fetches one customer by ID. The result is a GetCustomerResponse whose Result, scalar fields
    ''' and optional sub-objects are copied from the service reply. On any failure it is returned
    ''' with Exception set to True instead of being thrown.
    ''' </summary>
    Public Overrides Function GetCustomer(ByVal obj As IProviderParameters) As IProviderResults
        Dim res As New GetCustomerResponse()
        Try
            ' DirectCast throws InvalidCastException when obj is some other parameter type, and
            ' the Catch block reports it. A Nothing obj casts to Nothing and ends at the "Invalid
            ' Input" branch.
            Dim req As GetCustomerRequest = DirectCast(obj, GetCustomerRequest)
            If req IsNot Nothing Then

                ' The header is optional. Without it the proxy request goes out with only the
                ' customer ID and no conversation, region or routing data.
                Dim wsReq As WS_Customer.GetCustomerRequest = New WS_Customer.GetCustomerRequest()
                If req.csgHeaderInfo IsNot Nothing Then
                    Dim wsHeader As New WS_Customer.CsgHeaderInfo()
                    wsHeader.ConversationId = req.csgHeaderInfo.ConversationId
                    wsHeader.Region = req.csgHeaderInfo.Region
                    wsHeader.RoutingArea = req.csgHeaderInfo.RoutingArea

                    ' RealTime is forced on for every call, whatever the caller supplied.
                    wsHeader.RealTime = True
                    wsReq.CsgHeaderInfo = wsHeader
                End If
                wsReq.CustomerID = req.customerID

                ' HttpContext.Current is Nothing outside an ASP.NET request, so the Application
                ' lookups below would raise NullReferenceException, which surfaces as
                ' ExceptionMessage.
                Dim curContext As System.Web.HttpContext = System.Web.HttpContext.Current

                ' Each call replaces the class-level wsCustomer proxy, so URL and credentials are
                ' re-read from application state every time and settings from an earlier call do
                ' not carry over.
                wsCustomer = New WS_Customer.CustomerServicePort()
                ' A missing or malformed URL setting makes the Uri constructor throw. The Catch
                ' block reports that.
                Dim url As New Uri(curContext.Application("EBSSERVICESPROVIDER_CUSTOMERWEBSERVICE.URL"))
                wsCustomer.Url = url.AbsoluteUri

                wsCustomer.PreAuthenticate = True
                ' The application-state value is converted to Boolean at run time. An unset value
                ' converts to False, so no credentials are attached.
                If curContext.Application("EBSSERVICESPROVIDER_CUSTOMERWEBSERVICE.AUTHENTICATIONREQUIRED") Then
                    Dim networkCredential As New Net.NetworkCredential(curContext.Application("EBSSERVICESPROVIDER_CUSTOMERWEBSERVICE.USER").ToString(), curContext.Application("EBSSERVICESPROVIDER_CUSTOMERWEBSERVICE.PASSWORD").ToString())
                    ' GetCredential with the "Basic" scheme yields the user and password pair. It
                    ' is stored in the class-level Credentials field and on the proxy.
                    Credentials = networkCredential.GetCredential(url, "Basic")
                    wsCustomer.Credentials = Credentials
                End If

                If req IsNot Nothing Then
                    ' SOAP faults, timeouts and HTTP errors from the call propagate as exceptions
                    ' and end in the Catch block with whatever partial data res already holds.
                    Dim wsRes As WS_Customer.GetCustomerResponse = wsCustomer.GetCustomer(wsReq)
                    ' A missing reply and a reply without Result produce the same message, so the
                    ' caller cannot tell them apart from ExceptionMessage alone.
                    If wsRes Is Nothing Then
                        Throw New System.Exception("Web service did not return any data")
                    End If

                    If wsRes.Result Is Nothing Then
                        Throw New System.Exception("Web service did not return any data")
                    End If

                    ' Any return code other than Success is turned into an exception here, so the caller
                    ' gets the service's message in ExceptionMessage and no Result. The mapping
                    ' below therefore only ever meets Success. If
                    ' ExceptionInfo is missing, the Catch block reports the resulting null
                    ' reference message instead.
                    If wsRes.Result.ReturnCode <> WS_Customer.ResultReturnCode.Success Then
                        Throw New System.Exception(wsRes.Result.ExceptionInfo.Message.ToString)
                    End If

                    If wsRes.Result IsNot Nothing Then
                        If wsRes.Result IsNot Nothing Then
                            ' Copies the service Result field by field into the library's Result
                            ' type so callers never see proxy types.
                            Dim pprRes As New EntityEBSServices.Result()
                            pprRes.DateTime = wsRes.Result.DateTime
                            pprRes.Description = wsRes.Result.Description

                            ' ExceptionInfo is copied only when the service sent one. Otherwise
                            ' pprRes.ExceptionInfo stays at its default.
                            If wsRes.Result.ExceptionInfo IsNot Nothing Then
                                Dim pprResExceptionInfo As New EntityEBSServices.ResultExceptionInfo()
                                pprResExceptionInfo.Code = wsRes.Result.ExceptionInfo.Code
                                pprResExceptionInfo.Message = wsRes.Result.ExceptionInfo.Message
                                pprResExceptionInfo.StackTrace = wsRes.Result.ExceptionInfo.StackTrace
                                pprResExceptionInfo.Type = wsRes.Result.ExceptionInfo.Type
                                pprRes.ExceptionInfo = pprResExceptionInfo
                            End If

                            pprRes.ReferenceCode = wsRes.Result.ReferenceCode


                            ' Enum values are translated by name because the proxy and library
                            ' enums are distinct types. A value with no matching Case leaves
                            ' pprRes.ReturnCode at its default.
                            Select Case wsRes.Result.ReturnCode
                                Case WS_Customer.ResultReturnCode.Duplicate
                                    pprRes.ReturnCode = EntityEBSServices.ResultReturnCode.Duplicate
                                Case WS_Customer.ResultReturnCode.Other
                                    pprRes.ReturnCode = EntityEBSServices.ResultReturnCode.Other
                                Case WS_Customer.ResultReturnCode.Reject
                                    pprRes.ReturnCode = EntityEBSServices.ResultReturnCode.Reject
                                Case WS_Customer.ResultReturnCode.Timeout
                                    pprRes.ReturnCode = EntityEBSServices.ResultReturnCode.Timeout
                                Case WS_Customer.ResultReturnCode.Failure
                                    pprRes.ReturnCode = EntityEBSServices.ResultReturnCode.Failure
                                Case WS_Customer.ResultReturnCode.Success
                                    pprRes.ReturnCode = EntityEBSServices.ResultReturnCode.Success
                            End Select
                            pprRes.Server = wsRes.Result.Server
                            pprRes.Source = wsRes.Result.Source


                            If wsRes.Result.StatusMessages IsNot Nothing Then

                                Dim pprResStatusMessages As EntityEBSServices.CsgStatusMessage() = New EntityEBSServices.CsgStatusMessage() {}
                                ' The ReDim replaces the empty array just created, sized to the
                                ' source. Three status messages give GetUpperBound(0) = 2, so
                                ' slots 0 to 2 are allocated. An empty source gives -1 and a
                                ' zero-length array, and the loop never runs.
                                ReDim pprResStatusMessages(wsRes.Result.StatusMessages.GetUpperBound(0))

                                For i As Integer = 0 To wsRes.Result.StatusMessages.GetUpperBound(0)
                                    pprResStatusMessages(i) = New EntityEBSServices.CsgStatusMessage()
                                    pprResStatusMessages(i).Code = wsRes.Result.StatusMessages(i).Code
                                    pprResStatusMessages(i).Message = wsRes.Result.StatusMessages(i).Message
                                Next

                                pprRes.StatusMessages = pprResStatusMessages
                            End If

                            ' Only Error and Success are translated. Any other Type value leaves
                            ' pprRes.Type at its default.
                            Select Case wsRes.Result.Type
                                Case WS_Customer.ResultType.Error
                                    pprRes.Type = EntityEBSServices.ResultType.Error
                                Case WS_Customer.ResultType.Success
                                    pprRes.Type = EntityEBSServices.ResultType.Success
                            End Select
                            res.Result = pprRes
                        End If
                    End If

                    ' Scalar fields are copied as they are, with no null or range checks.
                    res.BusinessUnit = wsRes.BusinessUnit
                    res.CorporationNumber = wsRes.CorporationNumber
                    res.CustomerID = wsRes.CustomerID
                    res.CustomerType = wsRes.CustomerType

                    res.LocationId = wsRes.LocationId
                    res.TrackingId = wsRes.TrackingId
                    res.Status = wsRes.Status
                    res.SecurityCode = wsRes.SecurityCode

                    ' Items and ItemsElementName are parallel arrays: ItemsElementName(i) says
                    ' which name part Items(i) holds. For Items = {a, b} with ItemsElementName =
                    ' {FirstName, LastName}, the copy keeps index 0 as FirstName a and index 1 as
                    ' LastName b. res.Name is set only when at least one item exists.
                    If wsRes.Name.Items IsNot Nothing Then
                        If wsRes.Name.Items.Length > 0 Then
                            Dim name As New EntityEBSServices.nameA()
                            name.Title = wsRes.Name.Title
                            name.Salutation = wsRes.Name.Salutation
                            name.Title = wsRes.Name.Title

                            Dim items As EntityEBSServices.ItemsChoiceType() = New EntityEBSServices.ItemsChoiceType() {}
                            Dim names As String() = New String() {}
                            ReDim items(wsRes.Name.Items.GetUpperBound(0))
                            ReDim names(wsRes.Name.Items.GetUpperBound(0))
                            For i As Integer = 0 To wsRes.Name.Items.GetUpperBound(0)
                                ' An element kind with no matching Case leaves items(i) at the
                                ' enum default, while names(i) is still copied, so that name part
                                ' loses its real kind.
                                Select Case wsRes.Name.ItemsElementName(i)
                                    Case WS_Customer.ItemsChoiceType.Company
                                        items(i) = EntityEBSServices.ItemsChoiceType.Company
                                    Case WS_Customer.ItemsChoiceType.FirstName
                                        items(i) = EntityEBSServices.ItemsChoiceType.FirstName
                                    Case WS_Customer.ItemsChoiceType.LastName
                                        items(i) = EntityEBSServices.ItemsChoiceType.LastName
                                    Case WS_Customer.ItemsChoiceType.MiddleName
                                        items(i) = EntityEBSServices.ItemsChoiceType.MiddleName
                                    Case WS_Customer.ItemsChoiceType.Suffix
                                        items(i) = EntityEBSServices.ItemsChoiceType.Suffix
                                End Select
                                names(i) = wsRes.Name.Items(i)
                            Next

                            name.Items = names
                            name.ItemsElementName = items
                            res.Name = name
                        End If
                    End If

                    ' This and each following optional sub-object is copied only when the service
                    ' returned it, so parts it omits stay Nothing on res.
                    If wsRes.Phone IsNot Nothing Then
                        Dim phone As New EntityEBSServices.phoneUpdate()
                        phone.Home = wsRes.Phone.Home
                        phone.Business = wsRes.Phone.Business
                        res.Phone = phone
                    End If

                    If wsRes.Address IsNot Nothing Then
                        Dim address As New EntityEBSServices.customeraddress()
                        address.Line1 = wsRes.Address.Line1
                        address.Line2 = wsRes.Address.Line2
                        address.City = wsRes.Address.City
                        address.State = wsRes.Address.State
                        address.PostalCode = wsRes.Address.PostalCode
                        address.CanadianForceIndicator = wsRes.Address.CanadianForceIndicator
                        res.Address = address
                    End If

                    If wsRes.Identification IsNot Nothing Then
                        Dim identification As New EntityEBSServices.identificationD()
                        identification.BirthDate = wsRes.Identification.BirthDate
                        ' BirthDateSpecified carries whether BirthDate holds a real value,
                        ' following the XML-serializer convention for optional value types. Both
                        ' must be copied together.
                        identification.BirthDateSpecified = wsRes.Identification.BirthDateSpecified
                        identification.DriversLicenseNumber = wsRes.Identification.DriversLicenseNumber
                        identification.DriversLicenseState = wsRes.Identification.DriversLicenseState
                        identification.TaxIdentifier = wsRes.Identification.TaxIdentifier
                        identification.TaxType = wsRes.Identification.TaxType
                        res.Identification = identification
                    End If

                    If wsRes.Email IsNot Nothing Then
                        Dim email = New EntityEBSServices.GetCustomerResponseEmail()
                        email.Address = wsRes.Email.Address
                        res.Email = email
                    End If

                    If wsRes.Balance IsNot Nothing Then
                        Dim balance As New EntityEBSServices.GetCustomerResponseBalance()
                        balance.Current = wsRes.Balance.Current
                        res.Balance = balance
                    End If

                    If wsRes.Billing IsNot Nothing Then
                        Dim billing As New EntityEBSServices.GetCustomerResponseBilling()
                        billing.CycleDay = wsRes.Billing.CycleDay
                        res.Billing = billing
                    End If

                    ' Privacy is copied directly, with no null check, unlike the sub-objects
                    ' around it.
                    res.Privacy = wsRes.Privacy

                    ' The same sizing rule as the status messages applies: Comment's upper bound
                    ' of n allocates n + 1 entries, and an empty array yields an empty result
                    ' array.
                    If wsRes.Comment IsNot Nothing Then
                        Dim comments As EntityEBSServices.text() = New EntityEBSServices.text() {}
                        ReDim comments(wsRes.Comment.GetUpperBound(0))
                        For i As Integer = 0 To wsRes.Comment.GetUpperBound(0)
                            Dim comment As New EntityEBSServices.text()
                            comment.Index = wsRes.Comment(i).Index
                            comment.Text = wsRes.Comment(i).Text
                            comments(i) = comment
                        Next
                        res.Comment = comments
                    End If

                    ' Index, Name and Value are copied per entry, keeping the service's order and
                    ' indices unchanged.
                    If wsRes.CustomField IsNot Nothing Then
                        Dim customfields As EntityEBSServices.customField() = New EntityEBSServices.customField() {}
                        ReDim customfields(wsRes.CustomField.GetUpperBound(0))
                        For i As Integer = 0 To wsRes.CustomField.GetUpperBound(0)
                            Dim customfield As New EntityEBSServices.customField()
                            customfield.Index = wsRes.CustomField(i).Index
                            customfield.Name = wsRes.CustomField(i).Name
                            customfield.Value = wsRes.CustomField(i).Value
                            customfields(i) = customfield
                        Next
                        res.CustomField = customfields
                    End If

                    ' Creation and LastUpdate are mapped with identical steps, each only when
                    ' present, so a reply with only LastUpdate gives an Audit whose Creation is
                    ' Nothing.
                    If wsRes.Audit IsNot Nothing Then
                        Dim audit As New EntityEBSServices.GetCustomerResponseAudit()
                        If wsRes.Audit.Creation IsNot Nothing Then
                            Dim aud As New EntityEBSServices.Audit()
                            aud.Date = wsRes.Audit.Creation.Date
                            ' Operator is assigned only when present, so the new Audit keeps its
                            ' own default rather than receiving Nothing.
                            If wsRes.Audit.Creation.Operator IsNot Nothing Then
                                aud.Operator = wsRes.Audit.Creation.Operator
                            End If
                            aud.Terminal = wsRes.Audit.Creation.Terminal
                            aud.Time = wsRes.Audit.Creation.Time
                            ' TimeSpecified is copied alongside Time so the flag still says
                            ' whether Time is meaningful.
                            aud.TimeSpecified = wsRes.Audit.Creation.TimeSpecified

                            aud.Transaction = wsRes.Audit.Creation.Transaction
                            audit.Creation = aud
                        End If

                        If wsRes.Audit.LastUpdate IsNot Nothing Then
                            Dim aud As New EntityEBSServices.Audit()
                            aud.Date = wsRes.Audit.LastUpdate.Date
                            If wsRes.Audit.LastUpdate.Operator IsNot Nothing Then
                                aud.Operator = wsRes.Audit.LastUpdate.Operator
                            End If
                            aud.Terminal = wsRes.Audit.LastUpdate.Terminal
                            aud.Time = wsRes.Audit.LastUpdate.Time
                            aud.TimeSpecified = wsRes.Audit.LastUpdate.TimeSpecified

                            aud.Transaction = wsRes.Audit.LastUpdate.Transaction
                            audit.LastUpdate = aud
                        End If
                        res.Audit = audit
                    End If

                    ' The counts are copied as plain values after all other mapping has succeeded.
                    res.AccountCount = wsRes.AccountCount
                    res.HistoryCount = wsRes.HistoryCount
                End If
                ' Reached only on success. res then carries the mapped Result plus every customer
                ' field the service returned.
                Return res
            Else
                ' Thrown only to route a Nothing request through the Catch block, so it shows up
                ' as ExceptionMessage "Invalid Input".
                Throw New System.Exception("Invalid Input")
            End If
        Catch ex As Exception
            ' Errors are reported in-band, so callers must check res.Exception. Fields assigned
            ' before the failure stay on res: an error while mapping Name still leaves Result and
            ' BusinessUnit filled in.
            res.Exception = True
            res.ExceptionMessage = ex.Message
            res.ExceptionStackTrace = ex.StackTrace
            Return res
        Finally

        End Try
    End Function


#Region "UpdateCustomField"
    ''' <summary>
    ''' Updates one custom field of a customer and returns the service's resulting list of custom
    ''' fields. Setup, error handling and Result mapping follow the same steps as GetCustomer.
    ''' </summary>
    Public Overrides Function UpdateCustomField(ByVal obj As IProviderParameters) As IProviderResults
        Dim res As New UpdateCustomFieldResponse()
        Try
            ' As in GetCustomer, a wrong parameter type raises InvalidCastException and Nothing
            ' leads to "Invalid Input", and both end in the Catch block.
            Dim req As UpdateCustomFieldRequest = DirectCast(obj, UpdateCustomFieldRequest)
            If req IsNot Nothing Then

                Dim wsReq As WS_Customer.UpdateCustomFieldRequest = New WS_Customer.UpdateCustomFieldRequest()
                If req.CsgHeaderInfo IsNot Nothing Then
                    Dim wsHeader As New WS_Customer.CsgHeaderInfo()
                    wsHeader.ConversationId = req.CsgHeaderInfo.ConversationId
                    wsHeader.Region = req.CsgHeaderInfo.Region
                    wsHeader.RoutingArea = req.CsgHeaderInfo.RoutingArea
                    ' The operator ID comes from application state, trimmed and set only when
                    ' non-empty. It sits inside the header block, so a request without a header
                    ' carries no operator.
                    If Not String.IsNullOrEmpty(System.Web.HttpContext.Current.Application("CSGOperatorIDForDraviVio")) Then
                        wsHeader.Operator = System.Web.HttpContext.Current.Application("CSGOperatorIDForDraviVio").ToString().Trim
                    End If

                    ' RealTime is forced on here too, overriding any caller value.
                    wsHeader.RealTime = True ' always realtime
                    wsReq.CsgHeaderInfo = wsHeader
                End If
                wsReq.CustomerID = req.CustomerID
                ' Without a CustomField the proxy request carries only the customer ID, and the
                ' service decides how to treat that.
                If req.CustomField IsNot Nothing Then
                    Dim param As New WS_Customer.customFieldUpdate()
                    param.Index = req.CustomField.Index
                    param.Value = req.CustomField.Value
                    wsReq.CustomField = param
                End If

                Dim curContext As System.Web.HttpContext = System.Web.HttpContext.Current

                ' The class-level proxy and Credentials field are rebuilt from application state
                ' exactly as in GetCustomer, so both methods always use the same endpoint and
                ' account.
                wsCustomer = New WS_Customer.CustomerServicePort()
                Dim url As New Uri(curContext.Application("EBSSERVICESPROVIDER_CUSTOMERWEBSERVICE.URL"))
                wsCustomer.Url = url.AbsoluteUri

                wsCustomer.PreAuthenticate = True
                If curContext.Application("EBSSERVICESPROVIDER_CUSTOMERWEBSERVICE.AUTHENTICATIONREQUIRED") Then
                    Dim networkCredential As New Net.NetworkCredential(curContext.Application("EBSSERVICESPROVIDER_CUSTOMERWEBSERVICE.USER").ToString(), curContext.Application("EBSSERVICESPROVIDER_CUSTOMERWEBSERVICE.PASSWORD").ToString())
                    Credentials = networkCredential.GetCredential(url, "Basic")
                    wsCustomer.Credentials = Credentials
                End If

                If req IsNot Nothing Then
                    ' Transport or SOAP errors from the update propagate to the Catch block. res
                    ' then has only the exception fields set.
                    Dim wsRes As WS_Customer.UpdateCustomFieldResponse = wsCustomer.UpdateCustomField(wsReq)
                    If wsRes Is Nothing Then
                        Throw New System.Exception("Web service did not return any data")
                    End If

                    If wsRes.Result Is Nothing Then
                        Throw New System.Exception("Web service did not return any data")
                    End If

                    ' As in GetCustomer, a non-Success code becomes an exception carrying the
                    ' service's message, and the mapping below only sees Success replies.
                    If wsRes.Result.ReturnCode <> WS_Customer.ResultReturnCode.Success Then
                        Throw New System.Exception(wsRes.Result.ExceptionInfo.Message.ToString)
                    End If

                    If wsRes.Result IsNot Nothing Then
                        If wsRes.Result IsNot Nothing Then
                            ' The Result is mapped field by field as in GetCustomer, with the same
                            ' default-on-no-match behaviour for ReturnCode and Type.
                            Dim pprRes As New EntityEBSServices.Result()
                            pprRes.DateTime = wsRes.Result.DateTime
                            pprRes.Description = wsRes.Result.Description

                            If wsRes.Result.ExceptionInfo IsNot Nothing Then
                                Dim pprResExceptionInfo As New EntityEBSServices.ResultExceptionInfo()
                                pprResExceptionInfo.Code = wsRes.Result.ExceptionInfo.Code
                                pprResExceptionInfo.Message = wsRes.Result.ExceptionInfo.Message
                                pprResExceptionInfo.StackTrace = wsRes.Result.ExceptionInfo.StackTrace
                                pprResExceptionInfo.Type = wsRes.Result.ExceptionInfo.Type
                                pprRes.ExceptionInfo = pprResExceptionInfo
                            End If

                            pprRes.ReferenceCode = wsRes.Result.ReferenceCode


                            Select Case wsRes.Result.ReturnCode
                                Case WS_Customer.ResultReturnCode.Duplicate
                                    pprRes.ReturnCode = EntityEBSServices.ResultReturnCode.Duplicate
                                Case WS_Customer.ResultReturnCode.Other
                                    pprRes.ReturnCode = EntityEBSServices.ResultReturnCode.Other
                                Case WS_Customer.ResultReturnCode.Reject
                                    pprRes.ReturnCode = EntityEBSServices.ResultReturnCode.Reject
                                Case WS_Customer.ResultReturnCode.Timeout
                                    pprRes.ReturnCode = EntityEBSServices.ResultReturnCode.Timeout
                                Case WS_Customer.ResultReturnCode.Failure
                                    pprRes.ReturnCode = EntityEBSServices.ResultReturnCode.Failure
                                Case WS_Customer.ResultReturnCode.Success
                                    pprRes.ReturnCode = EntityEBSServices.ResultReturnCode.Success
                            End Select
                            pprRes.Server = wsRes.Result.Server
                            pprRes.Source = wsRes.Result.Source


                            If wsRes.Result.StatusMessages IsNot Nothing Then

                                Dim pprResStatusMessages As EntityEBSServices.CsgStatusMessage() = New EntityEBSServices.CsgStatusMessage() {}
                                ' Sized from the source's upper bound: two status messages give an
                                ' upper bound of 1 and two slots.
                                ReDim pprResStatusMessages(wsRes.Result.StatusMessages.GetUpperBound(0))

                                For i As Integer = 0 To wsRes.Result.StatusMessages.GetUpperBound(0)
                                    pprResStatusMessages(i) = New EntityEBSServices.CsgStatusMessage()
                                    pprResStatusMessages(i).Code = wsRes.Result.StatusMessages(i).Code
                                    pprResStatusMessages(i).Message = wsRes.Result.StatusMessages(i).Message
                                Next

                                pprRes.StatusMessages = pprResStatusMessages
                            End If

                            Select Case wsRes.Result.Type
                                Case WS_Customer.ResultType.Error
                                    pprRes.Type = EntityEBSServices.ResultType.Error
                                Case WS_Customer.ResultType.Success
                                    pprRes.Type = EntityEBSServices.ResultType.Success
                            End Select
                            res.Result = pprRes
                        End If
                    End If

                    ' The reply's CustomField array is rebuilt entry by entry into library
                    ' customField objects. If the service returns three fields, GetUpperBound(0)
                    ' is 2 and res.CustomField gets three entries in the same order.
                    res.CustomerID = wsRes.CustomerID
                    Dim customfields As EntityEBSServices.customField() = New EntityEBSServices.customField() {}
                    ReDim customfields(wsRes.CustomField.GetUpperBound(0))
                    For i As Integer = 0 To wsRes.CustomField.GetUpperBound(0)
                        Dim customfield As New EntityEBSServices.customField()
                        customfield.Name = wsRes.CustomField(i).Name
                        customfield.Index = wsRes.CustomField(i).Index
                        customfield.Value = wsRes.CustomField(i).Value
                        customfields(i) = customfield
                    Next
                    res.CustomField = customfields

                End If
                ' Returned after a successful update, with Result, CustomerID and the rebuilt
                ' custom field list set.
                Return res
            Else
                ' Routes a Nothing request into the Catch block as "Invalid Input".
                Throw New System.Exception("Invalid Input")
            End If
        Catch ex As Exception
            ' Same in-band reporting as GetCustomer: callers must test res.Exception, and any
            ' fields set before the failure remain on res.
            res.Exception = True
            res.ExceptionMessage = ex.Message
            res.ExceptionStackTrace = ex.StackTrace
            Return res
        Finally

        End Try
    End Function
#End Region

End Class
