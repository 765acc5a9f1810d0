' Translates an account search from the common EBS entity model into a request for the account
' SOAP proxy, calls the service, and translates the reply back into common entities.
' GetAccountsFromCSG first copies the header and criteria into proxy types. It then reads the
' endpoint URL and optional Basic credentials from ASP.NET application state, which must be
' populated before any call. A reply that is missing, or whose return code is not Success, is
' turned into an exception; a successful reply is copied into a Result plus an array of
' AccountCSG. Exceptions raised inside the Try are caught and returned as a GetAccountsResponseCSG
' flagged with the error text rather than rethrown.
Imports DraviVio.CommonEntities.Library.EntityEBSServices

Partial Public Class ProviderManager
    Inherits DraviVio.CommonEntities.Library.IEBSServicesProvider

#Region " GetAccountsFromCSG "
    ''' <summary>
    ''' Returns list of accounts based on criteria provided.
    ''' </summary>
    Public Overrides Function GetAccountsFromCSG(ByVal obj As DraviVio.CommonEntities.Library.IProviderParameters) As DraviVio.CommonEntities.Library.IProviderResults
        ' The incoming parameter is narrowed implicitly to the concrete request type before the
        ' Try block starts, so an argument of another type raises its cast error to the caller
        ' instead of coming back as an error response.
        Dim param As DraviVio.CommonEntities.Library.EntityEBSServices.GetAccountsRequestCSG = obj
        ' Starts as an empty Result so a response object always has one; it is replaced once the
        ' reply has been validated and its metadata is copied.
        Dim result As New Result
        ' Stays Nothing when the service returns no Accounts array, so callers of the returned
        ' response must handle a Nothing account list as well as an empty one.
        Dim accounts() As AccountCSG = Nothing
        Dim context As System.Web.HttpContext
        Dim credentialsNetwork As System.Net.NetworkCredential
        Dim authUri As System.Uri

        ' Failures from here on, including missing configuration, unsupported criteria and service
        ' errors, end in the Catch block below and are reported through the returned object's
        ' Exception flag.
        Try

            param = obj

            ' A Nothing parameter is never sent to the service; it takes the Else branch and is
            ' reported as "Invalid Input".
            If Not param Is Nothing Then

                ' The request is built only from proxy types, so common entities are copied field
                ' by field rather than passed to the service directly.
                Dim request As New wsCSG_CustomerAccount.GetAccountsRequest
                ' The header is optional; when it is absent the request goes out without
                ' CsgHeaderInfo, and when present only Region, RoutingArea and ConversationId are
                ' carried over.
                If param.HeaderInfo IsNot Nothing Then
                    Dim headerInfo As New wsCSG_CustomerAccount.CsgHeaderInfo
                    Dim item As DraviVio.CommonEntities.Library.EntityEBSServices.HeaderInfo = param.HeaderInfo
                    headerInfo.Region = item.Region
                    headerInfo.RoutingArea = item.RoutingArea
                    headerInfo.ConversationId = item.ConversationId
                    item = Nothing

                    request.CsgHeaderInfo = headerInfo
                End If

                ' Without criteria the request is sent with no Criteria at all; Item and
                ' ItemElementName are only mapped when a criteria object exists.
                If param.Criteria IsNot Nothing Then
                    Dim criteria As New wsCSG_CustomerAccount.AccountCriteria

                    ' When Item is Nothing no search value is set, but ItemElementName below is
                    ' still mapped.
                    If param.Criteria.Item IsNot Nothing Then

                        ' A string is passed through unchanged, for example an account number,
                        ' customer number, MAC address or phone number, with ItemElementName below
                        ' saying which of these it is.
                        If TypeOf param.Criteria.Item Is String Then
                            criteria.Item = param.Criteria.Item
                        ElseIf TypeOf param.Criteria.Item Is DraviVio.CommonEntities.Library.EntityEBSServices.AccountCriteriaCustomerAddress Then
                            ' The common and proxy address classes are distinct types, so each of
                            ' the five address fields is copied across individually.
                            Dim customerAddress As New wsCSG_CustomerAccount.AccountCriteriaCustomerAddress
                            Dim item As DraviVio.CommonEntities.Library.EntityEBSServices.AccountCriteriaCustomerAddress = param.Criteria.Item
                            customerAddress.AddressLine1 = item.AddressLine1
                            customerAddress.AddressLine2 = item.AddressLine2
                            customerAddress.City = item.City
                            customerAddress.State = item.State
                            customerAddress.ZipCode = item.ZipCode
                            item = Nothing

                            criteria.Item = customerAddress
                        ElseIf TypeOf param.Criteria.Item Is DraviVio.CommonEntities.Library.EntityEBSServices.AccountCriteriaName Then
                            ' Only FirstName and LastName are carried into the proxy name
                            ' criterion.
                            Dim customerName As New wsCSG_CustomerAccount.AccountCriteriaName
                            Dim item As DraviVio.CommonEntities.Library.EntityEBSServices.AccountCriteriaName = param.Criteria.Item
                            customerName.FirstName = item.FirstName
                            customerName.LastName = item.LastName
                            item = Nothing

                            criteria.Item = customerName
                        Else
                            ' Any other Item type stops the call before the service is contacted,
                            ' and this message ends up in ExceptionMessage of the returned
                            ' response.
                            Throw New Exception("Not a valid criteria. Valid types are String, AccountCriteriaCustomerAddress, AccountCriteriaName")
                        End If

                    End If

                    ' ItemElementName tells the service how to read Item, so it must agree with
                    ' the Item set above: for example, a String Item with AccountNumber, an
                    ' address object with CustomerAddress, or a name object with Name. Values not
                    ' listed here leave the proxy field at its default.
                    Select Case param.Criteria.ItemElementName
                        Case DraviVio.CommonEntities.Library.EntityEBSServices.ItemChoiceTypeCSG.AccountNumber
                            criteria.ItemElementName = wsCSG_CustomerAccount.ItemChoiceType.AccountNumber
                        Case DraviVio.CommonEntities.Library.EntityEBSServices.ItemChoiceTypeCSG.CustomerAddress
                            criteria.ItemElementName = wsCSG_CustomerAccount.ItemChoiceType.CustomerAddress
                        Case DraviVio.CommonEntities.Library.EntityEBSServices.ItemChoiceTypeCSG.CustomerNumber
                            criteria.ItemElementName = wsCSG_CustomerAccount.ItemChoiceType.CustomerNumber
                        Case DraviVio.CommonEntities.Library.EntityEBSServices.ItemChoiceTypeCSG.MacAddress
                            criteria.ItemElementName = wsCSG_CustomerAccount.ItemChoiceType.MacAddress
                        Case DraviVio.CommonEntities.Library.EntityEBSServices.ItemChoiceTypeCSG.Name
                            criteria.ItemElementName = wsCSG_CustomerAccount.ItemChoiceType.Name
                        Case DraviVio.CommonEntities.Library.EntityEBSServices.ItemChoiceTypeCSG.TelephoneNumber
                            criteria.ItemElementName = wsCSG_CustomerAccount.ItemChoiceType.TelephoneNumber
                    End Select

                    ' Attached only after both Item and ItemElementName have been filled in.
                    request.Criteria = criteria
                End If

                ' HttpContext.Current is only available while an ASP.NET request is being served;
                ' outside one it is Nothing and the Application lookups below fail, which the
                ' Catch block reports as an error response.
                context = System.Web.HttpContext.Current

                ' set service provider with reference to the web service
                wsCSGCustomerAccount = New wsCSG_CustomerAccount.AccountServicePort

                ' Set web service URL
                authUri = New System.Uri(CType(context.Application("EBSSERVICESPROVIDER_CSGACCOUNTWEBSERVICE.URL"), String))
                ' The configured URL is parsed through System.Uri first, so a missing or malformed
                ' setting fails here before any network traffic. The same Uri is reused when
                ' asking for the credential below.
                wsCSGCustomerAccount.Url = authUri.AbsoluteUri

                ' Web Service Security
                wsCSGCustomerAccount.PreAuthenticate = True

                ' check if authentication for service is required or not
                If CType(context.Application("EBSSERVICESPROVIDER_CSGACCOUNTWEBSERVICE.AUTHENTICATIONREQUIRED"), Boolean) Then
                    ' A missing AUTHENTICATIONREQUIRED setting converts to False, so the call then
                    ' goes out without credentials. When it is True, the USER and PASSWORD
                    ' settings must both exist, since ToString on a missing entry throws.
                    credentialsNetwork = New System.Net.NetworkCredential(context.Application("EBSSERVICESPROVIDER_CSGACCOUNTWEBSERVICE.USER").ToString, context.Application("EBSSERVICESPROVIDER_CSGACCOUNTWEBSERVICE.PASSWORD").ToString)
                    ' GetCredential on a NetworkCredential returns that same credential whatever
                    ' URI and scheme are given. The result is stored in the class's Credentials
                    ' member, overwritten on every authenticated call, and then handed to the
                    ' proxy.
                    Credentials = credentialsNetwork.GetCredential(authUri, "Basic")
                    wsCSGCustomerAccount.Credentials = Credentials
                End If

                ' The proxy is created anew for each call and held in the class member
                ' wsCSGCustomerAccount; this is a synchronous SOAP call, and network or SOAP
                ' faults thrown by it are caught below.
                Dim response As wsCSG_CustomerAccount.GetAccountsResponse = wsCSGCustomerAccount.GetAccounts(request)

                ' These guards let the copying code below rely on a non-Nothing response and
                ' Result.
                If response Is Nothing Then Throw New Exception("Web service did not return any data")
                If response.Result Is Nothing Then Throw New Exception("Web service did not return any data")
                ' Any code other than Success becomes an exception whose message is the enum name;
                ' for example, a reply with NoDataFound yields an error response with
                ' ExceptionMessage "NoDataFound" and no accounts. WSCSG_CustomerAccount is the
                ' same proxy namespace as wsCSG_CustomerAccount, because Visual Basic names are
                ' case-insensitive.
                If Not response.Result.ReturnCode = WSCSG_CustomerAccount.ResultReturnCode.Success Then Throw New Exception(response.Result.ReturnCode.ToString)

                If Not response Is Nothing Then
                    If Not response.Result Is Nothing Then

                        ' Reply metadata such as date, description, reference code, server and
                        ' source is copied field by field into the common Result.
                        result = New Result
                        result.DateTime = response.Result.DateTime
                        result.Description = response.Result.Description
                        ' ExceptionInfo is optional in the reply and is copied only when present,
                        ' keeping its code, message, stack trace and type.
                        If Not response.Result.ExceptionInfo Is Nothing Then
                            Dim csgResultExceptionInfo As New DraviVio.CommonEntities.Library.EntityEBSServices.ResultExceptionInfo
                            csgResultExceptionInfo.Code = response.Result.ExceptionInfo.Code
                            csgResultExceptionInfo.Message = response.Result.ExceptionInfo.Message
                            csgResultExceptionInfo.StackTrace = response.Result.ExceptionInfo.StackTrace
                            csgResultExceptionInfo.Type = response.Result.ExceptionInfo.Type

                            result.ExceptionInfo = csgResultExceptionInfo
                        End If
                        result.ReferenceCode = response.Result.ReferenceCode
                        ' Each proxy enum value is mapped by name to the common enum; because
                        ' non-Success codes have already thrown above, only the Success branch is
                        ' reached here.
                        Select Case response.Result.ReturnCode
                            Case WSCSG_CustomerAccount.ResultReturnCode.Blocked
                                result.ReturnCode = ResultReturnCode.Blocked
                            Case WSCSG_CustomerAccount.ResultReturnCode.Exception
                                result.ReturnCode = ResultReturnCode.Exception
                            Case WSCSG_CustomerAccount.ResultReturnCode.Failure
                                result.ReturnCode = ResultReturnCode.Failure
                            Case WSCSG_CustomerAccount.ResultReturnCode.InvalidInput
                                result.ReturnCode = ResultReturnCode.InvalidInput
                            Case WSCSG_CustomerAccount.ResultReturnCode.NoDataFound
                                result.ReturnCode = ResultReturnCode.NoDataFound
                            Case WSCSG_CustomerAccount.ResultReturnCode.Success
                                result.ReturnCode = ResultReturnCode.Success
                        End Select
                        result.Server = response.Result.Server
                        result.Source = response.Result.Source
                        If Not response.Result.StatusMessages Is Nothing Then
                            ' The target array is sized from the source's upper bound, so three
                            ' messages (upper bound 2) give a three-element array, and each
                            ' element is created before its Code and Message are set.
                            Dim csgStatusMessages(response.Result.StatusMessages.GetUpperBound(0)) As CsgStatusMessage
                            For i As Integer = 0 To response.Result.StatusMessages.GetUpperBound(0)
                                csgStatusMessages(i) = New CsgStatusMessage
                                csgStatusMessages(i).Code = response.Result.StatusMessages(i).Code
                                csgStatusMessages(i).Message = response.Result.StatusMessages(i).Message
                            Next
                            result.StatusMessages = csgStatusMessages
                        End If
                        ' Only Main and SupportingData are mapped; any other value leaves
                        ' result.Type at its default.
                        Select Case response.Result.Type
                            Case WSCSG_CustomerAccount.ResultType.Main
                                result.Type = ResultType.Main
                            Case WSCSG_CustomerAccount.ResultType.SupportingData
                                result.Type = ResultType.SupportingData
                        End Select


                    End If
                End If


                If Not response.Accounts Is Nothing Then
                    ' ReDim with the source's upper bound makes both arrays the same length; an
                    ' empty Accounts array has upper bound -1, which yields an empty accounts
                    ' array and skips the loop.
                    ReDim accounts(response.Accounts.GetUpperBound(0))
                    For i As Integer = 0 To response.Accounts.GetUpperBound(0)
                        accounts(i) = New AccountCSG
                        ' Scalar fields are copied as they are, and the three status enums are
                        ' translated case by case; a value missing from a Select Case leaves the
                        ' AccountCSG property at its default.
                        With response.Accounts(i)
                            accounts(i).AccountId = .AccountId
                            accounts(i).CustomerId = .CustomerId
                            accounts(i).Salutation = .Salutation
                            accounts(i).FirstName = .FirstName
                            accounts(i).LastName = .LastName
                            accounts(i).PrimaryPhone = .PrimaryPhone
                            accounts(i).SecondaryPhone = .SecondaryPhone
                            accounts(i).AddressLine1 = .AddressLine1
                            accounts(i).AddressLine2 = .AddressLine2
                            accounts(i).City = .City
                            accounts(i).State = .State
                            accounts(i).ZipCode = .ZipCode
                            accounts(i).ConnectDate = .ConnectDate
                            accounts(i).DisconnectDate = .DisconnectDate
                            accounts(i).CurrentAccountBalance = .CurrentAccountBalance
                            accounts(i).DaysDelinquent = .DaysDelinquent
                            accounts(i).DelinquencyAmount = .DelinquencyAmount
                            accounts(i).LastPaymentAmount = .LastPaymentAmount
                            accounts(i).AuditCreationDate = .AuditCreationDate
                            accounts(i).LocationId = .LocationId

                            Select Case .ConnectStatus
                                Case WSCSG_CustomerAccount.ConnectStatus.Connected
                                    accounts(i).ConnectStatus = ConnectStatus.Connected
                                Case WSCSG_CustomerAccount.ConnectStatus.Disconnected
                                    accounts(i).ConnectStatus = ConnectStatus.Disconnected
                                Case WSCSG_CustomerAccount.ConnectStatus.Suspended
                                    accounts(i).ConnectStatus = ConnectStatus.Suspended
                                Case WSCSG_CustomerAccount.ConnectStatus.Unknown
                                    accounts(i).ConnectStatus = ConnectStatus.Unknown
                                Case WSCSG_CustomerAccount.ConnectStatus.Working
                                    accounts(i).ConnectStatus = ConnectStatus.Working
                            End Select

                            Select Case .MonetaryStatus
                                Case WSCSG_CustomerAccount.MonetaryStatus.Credit
                                    accounts(i).MonetaryStatus = MonetaryStatus.Credit
                                Case WSCSG_CustomerAccount.MonetaryStatus.Delinquent
                                    accounts(i).MonetaryStatus = MonetaryStatus.Delinquent
                                Case WSCSG_CustomerAccount.MonetaryStatus.Deposit
                                    accounts(i).MonetaryStatus = MonetaryStatus.Deposit
                                Case WSCSG_CustomerAccount.MonetaryStatus.None
                                    accounts(i).MonetaryStatus = MonetaryStatus.None
                                Case WSCSG_CustomerAccount.MonetaryStatus.Unknown
                                    accounts(i).MonetaryStatus = MonetaryStatus.Unknown
                                Case WSCSG_CustomerAccount.MonetaryStatus.Working
                                    accounts(i).MonetaryStatus = MonetaryStatus.Working
                            End Select

                            Select Case .DelinquencyStatus
                                Case WSCSG_CustomerAccount.DelinquencyStatus.Credit
                                    accounts(i).DelinquencyStatus = DelinquencyStatus.Credit
                                Case WSCSG_CustomerAccount.DelinquencyStatus.Customer_Count
                                    accounts(i).DelinquencyStatus = DelinquencyStatus.Customer_Count
                                Case WSCSG_CustomerAccount.DelinquencyStatus.Do_Not_Disconnect
                                    accounts(i).DelinquencyStatus = DelinquencyStatus.Do_Not_Disconnect
                                Case WSCSG_CustomerAccount.DelinquencyStatus.Excluded
                                    accounts(i).DelinquencyStatus = DelinquencyStatus.Excluded
                                Case WSCSG_CustomerAccount.DelinquencyStatus.Fraud
                                    accounts(i).DelinquencyStatus = DelinquencyStatus.Fraud
                                Case WSCSG_CustomerAccount.DelinquencyStatus.Inactive_No_Reconnect
                                    accounts(i).DelinquencyStatus = DelinquencyStatus.Inactive_No_Reconnect
                                Case WSCSG_CustomerAccount.DelinquencyStatus.Medical_Hardship
                                    accounts(i).DelinquencyStatus = DelinquencyStatus.Medical_Hardship
                                Case WSCSG_CustomerAccount.DelinquencyStatus.No_Collect
                                    accounts(i).DelinquencyStatus = DelinquencyStatus.No_Collect
                                Case WSCSG_CustomerAccount.DelinquencyStatus.Not_Delinquent
                                    accounts(i).DelinquencyStatus = DelinquencyStatus.Not_Delinquent
                                Case WSCSG_CustomerAccount.DelinquencyStatus.Phone_Code_Resrtiction
                                    accounts(i).DelinquencyStatus = DelinquencyStatus.Phone_Code_Resrtiction
                                Case WSCSG_CustomerAccount.DelinquencyStatus.Possible_Early_Loss
                                    accounts(i).DelinquencyStatus = DelinquencyStatus.Possible_Early_Loss
                                Case WSCSG_CustomerAccount.DelinquencyStatus.Pre_Disconnect
                                    accounts(i).DelinquencyStatus = DelinquencyStatus.Pre_Disconnect
                            End Select
                        End With

                        ' Each nested block below is optional in the reply and is copied only when
                        ' non-Nothing; otherwise the AccountCSG property stays as its constructor
                        ' left it.
                        If Not response.Accounts(i).BillingInfo Is Nothing Then
                            Dim billingInfo As New DraviVio.CommonEntities.Library.EntityEBSServices.BillingInfo
                            With response.Accounts(i).BillingInfo
                                billingInfo.CycleDay = .CycleDay
                                billingInfo.FromDate = .FromDate
                                billingInfo.ThruDate = .ThruDate
                                billingInfo.Frequency = .Frequency
                                billingInfo.TaxGroup = .TaxGroup
                                billingInfo.StatementHold = .StatementHold
                                billingInfo.EBPP = .EBPP
                                billingInfo.Electronic = .Electronic
                                billingInfo.ElectronicOutsourced = .ElectronicOutsourced
                                billingInfo.Hardcopy = .Hardcopy
                                billingInfo.CustomerDiscount = .CustomerDiscount
                                billingInfo.CustomerDiscountBeginDate = .CustomerDiscountBeginDate
                                billingInfo.CustomerDiscountEndDate = .CustomerDiscountEndDate

                            End With

                            accounts(i).BillingInfo = billingInfo
                        End If

                        If Not response.Accounts(i).PaymentHistory Is Nothing Then
                            ' The history array has one slot per source entry, indexed by j, and
                            ' each slot takes the Month, Year and Delinquent flag of the matching
                            ' entry.
                            Dim paymentsHistory(response.Accounts(i).PaymentHistory.GetUpperBound(0)) As DraviVio.CommonEntities.Library.EntityEBSServices.PaymentHistory

                            For j As Integer = 0 To response.Accounts(i).PaymentHistory.GetUpperBound(0)
                                With response.Accounts(i).PaymentHistory(j)
                                    paymentsHistory(j).Month = .Month
                                    paymentsHistory(j).Year = .Year
                                    paymentsHistory(j).Delinquent = .Delinquent
                                End With
                            Next

                            accounts(i).PaymentHistory = paymentsHistory
                        End If

                        ' Transfer keeps the source's AccountID, Identifier and Status as they
                        ' are, with no enum mapping.
                        If Not response.Accounts(i).Transfer Is Nothing Then
                            accounts(i).Transfer = New Transfer
                            accounts(i).Transfer.AccountID = response.Accounts(i).Transfer.AccountID
                            accounts(i).Transfer.Identifier = response.Accounts(i).Transfer.Identifier
                            accounts(i).Transfer.Status = response.Accounts(i).Transfer.Status
                        End If

                        If Not response.Accounts(i).LinesOfBusiness Is Nothing Then
                            ' Each line of business gets a new entity, created before use, whose
                            ' Status and Type are translated from the proxy enums.
                            Dim linesOfBusiness(response.Accounts(i).LinesOfBusiness.GetUpperBound(0)) As DraviVio.CommonEntities.Library.EntityEBSServices.LineOfBusiness

                            For j As Integer = 0 To response.Accounts(i).LinesOfBusiness.GetUpperBound(0)
                                linesOfBusiness(j) = New DraviVio.CommonEntities.Library.EntityEBSServices.LineOfBusiness
                                With response.Accounts(i).LinesOfBusiness(j)
                                    Select Case .Status
                                        Case WSCSG_CustomerAccount.LineOfBusinessStatus.Connected
                                            linesOfBusiness(j).Status = LineOfBusinessStatus.Connected
                                        Case WSCSG_CustomerAccount.LineOfBusinessStatus.Disconnected
                                            linesOfBusiness(j).Status = LineOfBusinessStatus.Disconnected
                                        Case WSCSG_CustomerAccount.LineOfBusinessStatus.Suspended
                                            linesOfBusiness(j).Status = LineOfBusinessStatus.Suspended
                                    End Select
                                    Select Case .Type
                                        Case WSCSG_CustomerAccount.LineOfBusinessType.Data
                                            linesOfBusiness(j).Type = LineOfBusinessTypeCSG.Data
                                        Case WSCSG_CustomerAccount.LineOfBusinessType.Telephony
                                            linesOfBusiness(j).Type = LineOfBusinessTypeCSG.Telephony
                                        Case WSCSG_CustomerAccount.LineOfBusinessType.Video
                                            linesOfBusiness(j).Type = LineOfBusinessTypeCSG.Video
                                        ' Unknown is matched but assigns nothing, so the entity
                                        ' keeps its default Type, as it does for any unlisted
                                        ' value.
                                        Case WSCSG_CustomerAccount.LineOfBusinessType.Unknown
                                    End Select
                                End With
                            Next

                            accounts(i).LinesOfBusiness = linesOfBusiness
                        End If

                        ' The bill-to address is copied into a separate AccountAddress entity with
                        ' the same five fields used by the address criteria.
                        If Not response.Accounts(i).BillToAddress Is Nothing Then
                            Dim address As New DraviVio.CommonEntities.Library.EntityEBSServices.AccountAddress

                            With response.Accounts(i).BillToAddress
                                address.AddressLine1 = .AddressLine1
                                address.AddressLine2 = .AddressLine2
                                address.City = .City
                                address.State = .State
                                address.ZipCode = .ZipCode
                            End With

                            accounts(i).BillToAddress = address
                        End If
                    Next
                End If

                ' On success the response pairs the Result built above with the converted
                ' accounts, which are Nothing if the reply had no Accounts array.
                Return New GetAccountsResponseCSG(result, accounts)
            Else
                ' Raised inside the Try, so this also comes back as an error response rather than
                ' leaving the method.
                Throw New Exception("Invalid Input")

            End If

        Catch ex As Exception
            ' The error response carries no Result and no accounts, so callers tell it apart from
            ' a successful one by its Exception flag.
            Dim objErrResult As GetAccountsResponseCSG = Nothing

            If objErrResult Is Nothing Then
                objErrResult = New GetAccountsResponseCSG(Nothing, Nothing)
            End If

            ' Only the message and stack trace of the caught exception are kept, so its type and
            ' any inner exception are not passed on to the caller.
            objErrResult.Exception = True
            objErrResult.ExceptionMessage = ex.Message
            objErrResult.ExceptionStackTrace = ex.StackTrace

            Return objErrResult

        Finally

        End Try

    End Function
#End Region

#Region " Declarations "
#End Region




End Class
