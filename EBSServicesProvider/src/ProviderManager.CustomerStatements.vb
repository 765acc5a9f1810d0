' Fetches a customer's statements from a remote account web service and maps the reply into the
' program's own statement entities. GetCustomerStatements copies the caller's header and account
' id into a web service request, then sets up the proxy from application-state settings. It calls
' the service and rejects any reply that is missing or not successful. It then deep-copies the
' reply's result, accounts, statements and billing details, translating each enum along the way.
' The proxy and the credentials are kept in class-level members (wsCSGCustomerAccount,
' Me.Credentials), which are overwritten on each call. Every failure ends in the Catch block, so
' callers get a response object back instead of an exception.
Imports DraviVio.CommonEntities.Library
Imports System.Web
Imports System.Net

Partial Public Class ProviderManager
    Inherits IEBSServicesProvider

    ''' <summary>
    ''' The incoming parameters must be an EntityEBSServices.GetCustomerStatementsRequest. The
    ''' result is always an EntityEBSServices.GetCustomerStatementsResponse: either fully mapped, or
    ''' flagged with Exception = True and the error text.
    ''' </summary>
    Public Overrides Function GetCustomerStatements(obj As IProviderParameters) As IProviderResults
        ' Starts as Nothing and is only set by the web service call. The checks below treat a
        ' Nothing reply as a failure.
        Dim responseData As WSCSG_CustomerAccount.GetCustomerStatementsResponse
        ' Created up front so the Catch block has an object to flag even when the failure happens
        ' before the mapped response is built.
        Dim response As New EntityEBSServices.GetCustomerStatementsResponse

        Try
            ' An implicit conversion from the interface. An argument of any other type fails here
            ' with a cast exception, which the Catch turns into an error response.
            Dim parameter As EntityEBSServices.GetCustomerStatementsRequest = obj

            ' A Nothing argument skips the call entirely and falls to the "Invalid Input"
            ' exception at the bottom.
            If Not parameter Is Nothing Then
                Dim request As New WSCSG_CustomerAccount.GetCustomerStatementsRequest

                ' The outgoing header is built only when the caller supplied one. Otherwise the
                ' request is sent with no CsgHeaderInfo at all.
                If Not parameter.CsgHeaderInfo Is Nothing Then
                    request.CsgHeaderInfo = New WSCSG_CustomerAccount.CsgHeaderInfo
                    request.CsgHeaderInfo.ConversationId = parameter.CsgHeaderInfo.ConversationId
                    request.CsgHeaderInfo.Region = parameter.CsgHeaderInfo.Region
                    request.CsgHeaderInfo.RoutingArea = parameter.CsgHeaderInfo.RoutingArea
                    ' RealTime is forced to True for every call and is not taken from the caller's
                    ' header.
                    request.CsgHeaderInfo.RealTime = True
                End If

                ' The account id is the only lookup key passed to the service. It is copied as is,
                ' with no validation here.
                request.AccountId = parameter.AccountId

                ' All endpoint and credential settings below are read from ASP.NET application
                ' state of the current request. This ties the method to running inside a web
                ' request.
                Dim webContext As HttpContext = HttpContext.Current

                ' A fresh proxy is assigned to the shared class member on each call, so settings
                ' from an earlier call do not carry over to this one.
                wsCSGCustomerAccount = New WSCSG_CustomerAccount.AccountServicePort

                ' Building a Uri makes a missing or malformed URL setting throw before any request
                ' is sent. AbsoluteUri then gives the proxy the normalized form of the address.
                Dim service As New Uri(CType(webContext.Application("EBSSERVICESPROVIDER_CSGACCOUNTWEBSERVICE.URL"), String))

                wsCSGCustomerAccount.Url = service.AbsoluteUri
                ' With PreAuthenticate set, the proxy sends the credentials with the first request
                ' instead of waiting for a 401 challenge.
                wsCSGCustomerAccount.PreAuthenticate = True

                ' CType of a missing application entry (Nothing) to Boolean yields False. An
                ' absent setting therefore means the call is made without credentials.
                If CType(webContext.Application("EBSSERVICESPROVIDER_CSGACCOUNTWEBSERVICE.AUTHENTICATIONREQUIRED"), Boolean) Then
                    Dim credentials As NetworkCredential = New NetworkCredential(webContext.Application("EBSSERVICESPROVIDER_CSGACCOUNTWEBSERVICE.USER").ToString, webContext.Application("EBSSERVICESPROVIDER_CSGACCOUNTWEBSERVICE.PASSWORD").ToString)

                    ' For a NetworkCredential, GetCredential returns that same credential for any
                    ' URI and auth type. The result is stored on the class before being handed to
                    ' the proxy.
                    Me.Credentials = credentials.GetCredential(service, "Basic")
                    wsCSGCustomerAccount.Credentials = Me.Credentials
                End If

                If Not parameter Is Nothing Then
                    ' The only remote call in the method. Transport or SOAP faults raised here
                    ' propagate to the Catch.
                    responseData = wsCSGCustomerAccount.GetCustomerStatements(request)
                End If

                ' The reply must have both a body and a Result before its ReturnCode can be read.
                ' Otherwise the Catch reports "Web service did not return any data".
                If responseData Is Nothing Then
                    Throw New Exception("Web service did not return any data")
                End If

                If responseData.Result Is Nothing Then
                    Throw New Exception("Web service did not return any data")
                End If

                ' Any ReturnCode other than Success aborts the mapping. The service's own
                ' exception message becomes the error text in the returned response.
                If Not responseData.Result.ReturnCode = WSCSG_CustomerAccount.ResultReturnCode.Success Then
                    Throw New Exception(responseData.Result.ExceptionInfo.Message.ToString)
                End If

                If Not responseData Is Nothing Then
                    ' The response is replaced here, so an exception thrown during mapping returns
                    ' this partly filled object, flagged by the Catch.
                    response = New EntityEBSServices.GetCustomerStatementsResponse

                    ' Top-level scalar fields are copied before the nested arrays, so they are
                    ' present even if a later nested copy fails.
                    response.CustomerId = responseData.CustomerId

                    If Not responseData.Result Is Nothing Then
                        ' ********************************' 
                        ' Result on response.
                        ' ********************************' 
                        If Not responseData.Result Is Nothing Then
                            response.Result = New EntityEBSServices.Result

                            ' Result fields are copied one by one into the program's own Result
                            ' type, so callers never see the web service proxy classes.
                            response.Result.DateTime = responseData.Result.DateTime
                            response.Result.Description = responseData.Result.Description

                            ' ExceptionInfo is optional in the reply. When it is Nothing, the
                            ' mapped Result keeps no ExceptionInfo object.
                            If Not responseData.Result.ExceptionInfo Is Nothing Then
                                response.Result.ExceptionInfo = New EntityEBSServices.ResultExceptionInfo

                                response.Result.ExceptionInfo.Code = responseData.Result.ExceptionInfo.Code
                                response.Result.ExceptionInfo.Message = responseData.Result.ExceptionInfo.Message
                                response.Result.ExceptionInfo.StackTrace = responseData.Result.ExceptionInfo.StackTrace
                                response.Result.ExceptionInfo.Type = responseData.Result.ExceptionInfo.Type
                            End If

                            response.Result.ReferenceCode = responseData.Result.ReferenceCode

                            ' The two enums are translated by name, not by numeric value. A
                            ' service code with no matching Case leaves ReturnCode at its default
                            ' value.
                            Select Case responseData.Result.ReturnCode
                                Case WSCSG_CustomerAccount.ResultReturnCode.CustomerNotFound
                                    response.Result.ReturnCode = EntityEBSServices.ResultReturnCode.CustomerNotFound

                                Case WSCSG_CustomerAccount.ResultReturnCode.PartialResults
                                    response.Result.ReturnCode = EntityEBSServices.ResultReturnCode.PartialResults

                                Case WSCSG_CustomerAccount.ResultReturnCode.ServiceUnavailable
                                    response.Result.ReturnCode = EntityEBSServices.ResultReturnCode.ServiceUnavailable

                                Case WSCSG_CustomerAccount.ResultReturnCode.TestAccount
                                    response.Result.ReturnCode = EntityEBSServices.ResultReturnCode.TestAccount

                                Case WSCSG_CustomerAccount.ResultReturnCode.UnknownError
                                    response.Result.ReturnCode = EntityEBSServices.ResultReturnCode.UnknownError

                                Case WSCSG_CustomerAccount.ResultReturnCode.Success
                                    response.Result.ReturnCode = EntityEBSServices.ResultReturnCode.Success
                            End Select

                            ' Server and Source are copied after the enum mapping. The order has
                            ' no effect on the outcome.
                            response.Result.Server = responseData.Result.Server
                            response.Result.Source = responseData.Result.Source

                            ' StatusMessages is optional. When absent,
                            ' response.Result.StatusMessages is left unset rather than set to an
                            ' empty array.
                            If Not responseData.Result.StatusMessages Is Nothing Then
                                Dim items(-1) As EntityEBSServices.CsgStatusMessage

                                ' ReDim to the source's upper bound makes the arrays the same
                                ' length. For example, 3 source messages give an upper bound of 2,
                                ' so ReDim items(2) holds indices 0 to 2. An empty source array
                                ' has an upper bound of -1, which gives an empty array and skips
                                ' the loop.
                                ReDim items(responseData.Result.StatusMessages.GetUpperBound(0))
                                Dim i As Integer

                                ' Each element gets a new CsgStatusMessage, so the mapped messages
                                ' share no objects with the proxy reply.
                                For i = 0 To responseData.Result.StatusMessages.GetUpperBound(0)
                                    items(i) = New EntityEBSServices.CsgStatusMessage

                                    items(i).Code = responseData.Result.StatusMessages(i).Code
                                    items(i).Message = responseData.Result.StatusMessages(i).Message
                                Next

                                response.Result.StatusMessages = items
                            End If

                            ' Only Error and Informational are mapped. Any other service
                            ' ResultType leaves response.Result.Type at its default.
                            Select Case responseData.Result.Type
                                Case WSCSG_CustomerAccount.ResultType.Error
                                    response.Result.Type = EntityEBSServices.ResultType.Error

                                Case WSCSG_CustomerAccount.ResultType.Informational
                                    response.Result.Type = EntityEBSServices.ResultType.Informational
                            End Select
                        End If

                    End If

                    ' Account entries are optional. With none in the reply,
                    ' response.AccountStatementAllInfo is not allocated.
                    If Not responseData.AccountStatementAllInfo Is Nothing Then
                        ' Sized with the same upper-bound rule as the status messages. Two account
                        ' entries (upper bound 1) give a two-element array indexed by kArray.
                        ReDim response.AccountStatementAllInfo(responseData.AccountStatementAllInfo.GetUpperBound(0))

                        Dim kArray As Integer

                        For kArray = 0 To responseData.AccountStatementAllInfo.GetUpperBound(0)
                            response.AccountStatementAllInfo(kArray) = New EntityEBSServices.AccountStatementAllInfo

                            response.AccountStatementAllInfo(kArray).AccountId = responseData.AccountStatementAllInfo(kArray).AccountId
                            response.AccountStatementAllInfo(kArray).BusinessUnit = responseData.AccountStatementAllInfo(kArray).BusinessUnit

                            ' EBPP is copied as the same type the service returns, with no
                            ' conversion.
                            response.AccountStatementAllInfo(kArray).EBPP = responseData.AccountStatementAllInfo(kArray).EBPP

                            ' An account entry without statements keeps its Statements member
                            ' unset.
                            If Not responseData.AccountStatementAllInfo(kArray).Statement Is Nothing Then
                                ' The source member is Statement and the target member is
                                ' Statements. The array is built locally and attached only after
                                ' all its items are filled.
                                Dim statements() As EntityEBSServices.Statement
                                ReDim statements(responseData.AccountStatementAllInfo(kArray).Statement.GetUpperBound(0))

                                Dim iArray As Integer

                                For iArray = 0 To responseData.AccountStatementAllInfo(kArray).Statement.GetUpperBound(0)
                                    statements(iArray) = New EntityEBSServices.Statement

                                    ' The copy is three levels deep (account, statement, billing
                                    ' detail). Each level is allocated only when its source array
                                    ' is not Nothing.
                                    If Not responseData.AccountStatementAllInfo(kArray).Statement(iArray).BillingDetail Is Nothing Then
                                        ' The array is sized on the newly created Statement. For
                                        ' example, a statement with 4 billing lines has upper
                                        ' bound 3, giving BillingDetail(0 to 3).
                                        ReDim statements(iArray).BillingDetail(responseData.AccountStatementAllInfo(kArray).Statement(iArray).BillingDetail.GetUpperBound(0))

                                        Dim jArray As Integer

                                        For jArray = 0 To responseData.AccountStatementAllInfo(kArray).Statement(iArray).BillingDetail.GetUpperBound(0)
                                            statements(iArray).BillingDetail(jArray) = New EntityEBSServices.BillingDetail

                                            statements(iArray).BillingDetail(jArray).Amount = responseData.AccountStatementAllInfo(kArray).Statement(iArray).BillingDetail(jArray).Amount

                                            statements(iArray).BillingDetail(jArray).BillingCode = responseData.AccountStatementAllInfo(kArray).Statement(iArray).BillingDetail(jArray).BillingCode
                                            statements(iArray).BillingDetail(jArray).BillingCodeDescription = responseData.AccountStatementAllInfo(kArray).Statement(iArray).BillingDetail(jArray).BillingCodeDescription

                                            statements(iArray).BillingDetail(jArray).BillingDiscount = responseData.AccountStatementAllInfo(kArray).Statement(iArray).BillingDetail(jArray).BillingDiscount
                                            statements(iArray).BillingDetail(jArray).BillingDiscountDescription = responseData.AccountStatementAllInfo(kArray).Statement(iArray).BillingDetail(jArray).BillingDiscountDescription

                                            statements(iArray).BillingDetail(jArray).Description = responseData.AccountStatementAllInfo(kArray).Statement(iArray).BillingDetail(jArray).Description

                                            ' Prorate is optional per billing line. A new Prorate
                                            ' is created only when the source has one, and all of
                                            ' its rate, charge, day and date fields are then
                                            ' copied.
                                            If Not responseData.AccountStatementAllInfo(kArray).Statement(iArray).BillingDetail(jArray).Prorate Is Nothing Then
                                                statements(iArray).BillingDetail(jArray).Prorate = New EntityEBSServices.Prorate

                                                statements(iArray).BillingDetail(jArray).Prorate.DailyNewRate = responseData.AccountStatementAllInfo(kArray).Statement(iArray).BillingDetail(jArray).Prorate.DailyNewRate
                                                statements(iArray).BillingDetail(jArray).Prorate.DailyOldRate = responseData.AccountStatementAllInfo(kArray).Statement(iArray).BillingDetail(jArray).Prorate.DailyOldRate
                                                statements(iArray).BillingDetail(jArray).Prorate.NewCharge = responseData.AccountStatementAllInfo(kArray).Statement(iArray).BillingDetail(jArray).Prorate.NewCharge
                                                statements(iArray).BillingDetail(jArray).Prorate.NewRate = responseData.AccountStatementAllInfo(kArray).Statement(iArray).BillingDetail(jArray).Prorate.NewRate
                                                statements(iArray).BillingDetail(jArray).Prorate.NewRateBeginDate = responseData.AccountStatementAllInfo(kArray).Statement(iArray).BillingDetail(jArray).Prorate.NewRateBeginDate
                                                statements(iArray).BillingDetail(jArray).Prorate.NewRateDays = responseData.AccountStatementAllInfo(kArray).Statement(iArray).BillingDetail(jArray).Prorate.NewRateDays
                                                statements(iArray).BillingDetail(jArray).Prorate.OldCharge = responseData.AccountStatementAllInfo(kArray).Statement(iArray).BillingDetail(jArray).Prorate.OldCharge
                                                statements(iArray).BillingDetail(jArray).Prorate.OldRate = responseData.AccountStatementAllInfo(kArray).Statement(iArray).BillingDetail(jArray).Prorate.OldRate
                                                statements(iArray).BillingDetail(jArray).Prorate.OldRateDays = responseData.AccountStatementAllInfo(kArray).Statement(iArray).BillingDetail(jArray).Prorate.OldRateDays
                                                statements(iArray).BillingDetail(jArray).Prorate.OldRateEndDate = responseData.AccountStatementAllInfo(kArray).Statement(iArray).BillingDetail(jArray).Prorate.OldRateEndDate
                                            End If

                                            statements(iArray).BillingDetail(jArray).Reference = responseData.AccountStatementAllInfo(kArray).Statement(iArray).BillingDetail(jArray).Reference
                                            statements(iArray).BillingDetail(jArray).ServiceCode = responseData.AccountStatementAllInfo(kArray).Statement(iArray).BillingDetail(jArray).ServiceCode
                                            statements(iArray).BillingDetail(jArray).ServiceCodeDescription = responseData.AccountStatementAllInfo(kArray).Statement(iArray).BillingDetail(jArray).ServiceCodeDescription
                                            statements(iArray).BillingDetail(jArray).TransactionCode = responseData.AccountStatementAllInfo(kArray).Statement(iArray).BillingDetail(jArray).TransactionCode
                                            statements(iArray).BillingDetail(jArray).TransactionDate = responseData.AccountStatementAllInfo(kArray).Statement(iArray).BillingDetail(jArray).TransactionDate

                                            ' Usage is handled the same way: it is present only
                                            ' when the source line carries it.
                                            If Not responseData.AccountStatementAllInfo(kArray).Statement(iArray).BillingDetail(jArray).Usage Is Nothing Then
                                                statements(iArray).BillingDetail(jArray).Usage = New EntityEBSServices.Usage

                                                statements(iArray).BillingDetail(jArray).Usage.BeginDate = responseData.AccountStatementAllInfo(kArray).Statement(iArray).BillingDetail(jArray).Usage.BeginDate
                                                statements(iArray).BillingDetail(jArray).Usage.BeginTime = responseData.AccountStatementAllInfo(kArray).Statement(iArray).BillingDetail(jArray).Usage.BeginTime
                                                statements(iArray).BillingDetail(jArray).Usage.Destination = responseData.AccountStatementAllInfo(kArray).Statement(iArray).BillingDetail(jArray).Usage.Destination
                                                statements(iArray).BillingDetail(jArray).Usage.Duration = responseData.AccountStatementAllInfo(kArray).Statement(iArray).BillingDetail(jArray).Usage.Duration
                                                statements(iArray).BillingDetail(jArray).Usage.Origination = responseData.AccountStatementAllInfo(kArray).Statement(iArray).BillingDetail(jArray).Usage.Origination
                                            End If
                                        Next

                                    End If

                                    ' BillingDetailCount is copied from the service as reported
                                    ' and is not derived from the length of the BillingDetail
                                    ' array built above.
                                    statements(iArray).BillingDetailCount = responseData.AccountStatementAllInfo(kArray).Statement(iArray).BillingDetailCount
                                    statements(iArray).BillingFromDate = responseData.AccountStatementAllInfo(kArray).Statement(iArray).BillingFromDate
                                    statements(iArray).BillingThruDate = responseData.AccountStatementAllInfo(kArray).Statement(iArray).BillingThruDate
                                    statements(iArray).CurrentStatementDate = responseData.AccountStatementAllInfo(kArray).Statement(iArray).CurrentStatementDate
                                    statements(iArray).OneTimeCharge = responseData.AccountStatementAllInfo(kArray).Statement(iArray).OneTimeCharge
                                    statements(iArray).OtherCredit = responseData.AccountStatementAllInfo(kArray).Statement(iArray).OtherCredit
                                    statements(iArray).Payment = responseData.AccountStatementAllInfo(kArray).Statement(iArray).Payment
                                    statements(iArray).PaymentDueDate = responseData.AccountStatementAllInfo(kArray).Statement(iArray).PaymentDueDate
                                    statements(iArray).DueDateDescription = responseData.AccountStatementAllInfo(kArray).Statement(iArray).DueDateDescription
                                    statements(iArray).PreviousBalance = responseData.AccountStatementAllInfo(kArray).Statement(iArray).PreviousBalance
                                    statements(iArray).PreviousStatementDate = responseData.AccountStatementAllInfo(kArray).Statement(iArray).PreviousStatementDate
                                    statements(iArray).RecurringCharge = responseData.AccountStatementAllInfo(kArray).Statement(iArray).RecurringCharge
                                    statements(iArray).StatementBalance = responseData.AccountStatementAllInfo(kArray).Statement(iArray).StatementBalance
                                    statements(iArray).CalculatedBalance = responseData.AccountStatementAllInfo(kArray).Statement(iArray).CalculatedBalance
                                    statements(iArray).CalculatedBalanceStatus = responseData.AccountStatementAllInfo(kArray).Statement(iArray).CalculatedBalanceStatus

                                    statements(iArray).StatementId = responseData.AccountStatementAllInfo(kArray).Statement(iArray).StatementId

                                    ' Statement types are translated by name. A service value
                                    ' without a matching Case leaves StatementType at its default.
                                    Select Case responseData.AccountStatementAllInfo(kArray).Statement(iArray).StatementType
                                        Case WSCSG_CustomerAccount.StatementType.CreditMemo
                                            statements(iArray).StatementType = EntityEBSServices.StatementType.CreditMemo

                                        Case WSCSG_CustomerAccount.StatementType.EarlyArreas
                                            statements(iArray).StatementType = EntityEBSServices.StatementType.EarlyArreas

                                        Case WSCSG_CustomerAccount.StatementType.Invoice
                                            statements(iArray).StatementType = EntityEBSServices.StatementType.Invoice

                                        Case WSCSG_CustomerAccount.StatementType.Proforma
                                            statements(iArray).StatementType = EntityEBSServices.StatementType.Proforma

                                        Case WSCSG_CustomerAccount.StatementType.Statement
                                            statements(iArray).StatementType = EntityEBSServices.StatementType.Statement

                                        Case WSCSG_CustomerAccount.StatementType.SubBillActivity
                                            statements(iArray).StatementType = EntityEBSServices.StatementType.SubBillActivity

                                        Case WSCSG_CustomerAccount.StatementType.SubPayment
                                            statements(iArray).StatementType = EntityEBSServices.StatementType.SubPayment
                                    End Select

                                    ' TotalFees is the last field copied for each statement,
                                    ' before the loop moves to the next index.
                                    statements(iArray).TotalFees = responseData.AccountStatementAllInfo(kArray).Statement(iArray).TotalFees

                                Next

                                ' Attaches the filled array to the account entry. This is the step
                                ' that makes the nested copy visible on the response.
                                response.AccountStatementAllInfo(kArray).Statements = statements
                            End If
                        Next
                    End If
                End If

                ' Reached only after a successful reply and a complete mapping. The response's
                ' Exception flag is not set on this path.
                Return response
            Else
                ' Raised for a Nothing or unusable argument. It goes straight to the Catch below,
                ' like every other failure in the method.
                Throw New Exception("Invalid Input")
            End If

        Catch exception As Exception
            ' Every exception, including the ones thrown deliberately above, is converted into a
            ' flagged response. Callers must check Exception instead of relying on a thrown error.
            response.Exception = True

            response.ExceptionMessage = exception.Message
            ' The stack trace is returned to the caller along with the message.
            response.ExceptionStackTrace = exception.StackTrace

            Return response
        Finally
        End Try
    End Function

End Class
