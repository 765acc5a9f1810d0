' Fetches all account statements for one account from a remote account web service and turns the
' reply into the library's own response entities. The request's account number and optional site
' header are copied into a service request. The endpoint URL, whether to authenticate, and the
' user name and password are read from the ASP.NET application state of the current HTTP request.
' A missing reply, or one whose return code is not Success, becomes an exception. Otherwise the
' result metadata, the status messages and each statement with its optional MOP, credit and debit
' parts are copied field by field, with each enum mapped member to member by matching name.
Imports System.Web
Imports DraviVio.CommonEntities.Library
Imports System.Net

Partial Public Class ProviderManager
    Inherits DraviVio.CommonEntities.Library.IEBSServicesProvider

#Region "wsICOMSCustomerAccount"
#End Region

#Region "AccountServicePort"
    ''' <summary>
    ''' Takes the request as the base parameter type and returns the base result type, so callers
    ''' see a GetAccountStatementsAllResponseICOMS only through that interface. Failures inside the
    ''' Try block are not rethrown: they come back as a response with its Exception flag, message
    ''' and stack trace set.
    ''' </summary>
    Public Overrides Function GetAccountsFromICOMS(ByVal obj As DraviVio.CommonEntities.Library.IProviderParameters) As DraviVio.CommonEntities.Library.IProviderResults
        ' The cast runs outside the Try block. A Nothing argument casts to Nothing and is then
        ' rejected by the check below as "Invalid Input". An object of another type makes CType
        ' throw here, and that exception goes straight to the caller instead of being turned into
        ' a flagged response.
        Dim iparams As EntityEBSServices.GetAccountStatementsAllRequestICOMS = CType(obj, EntityEBSServices.GetAccountStatementsAllRequestICOMS)
        ' Created before the Try so the Catch always has an object to flag.
        Dim iresponse As New EntityEBSServices.GetAccountStatementsAllResponseICOMS
        ' Starts as an empty array (upper bound -1). It is only resized and attached to the result
        ' when the service sends status messages.
        Dim status(-1) As EntityEBSServices.CsgStatusMessage

        Try

#Region "Validate Input"

            If iparams Is Nothing Then
                Throw New System.Exception("Invalid Input")
            End If

#End Region
            Dim wsRequest As New WSICOMS_CustomerAccount.GetAccountStatementsAllRequest

            ' The header is optional. When the request has none, the service request goes out
            ' without an IcomsHeaderInfo.
            If Not iparams.IcomsHeaderInfo Is Nothing Then
                Dim IcomsHeaderInfo As New WSICOMS_CustomerAccount.IcomsHeaderInfo

                ' Maps the request's site enum to the service's enum by matching member name. A
                ' value outside these six cases leaves the header's SiteId at its default value.
                Select Case iparams.IcomsHeaderInfo.SiteId
                    Case EntityEBSServices.SiteId.Site100
                        IcomsHeaderInfo.SiteId = WSICOMS_CustomerAccount.SiteId.Site100
                    Case EntityEBSServices.SiteId.Site200
                        IcomsHeaderInfo.SiteId = WSICOMS_CustomerAccount.SiteId.Site200
                    Case EntityEBSServices.SiteId.Site300
                        IcomsHeaderInfo.SiteId = WSICOMS_CustomerAccount.SiteId.Site300
                    Case EntityEBSServices.SiteId.Site400
                        IcomsHeaderInfo.SiteId = WSICOMS_CustomerAccount.SiteId.Site400
                    Case EntityEBSServices.SiteId.Site500
                        IcomsHeaderInfo.SiteId = WSICOMS_CustomerAccount.SiteId.Site500
                    Case EntityEBSServices.SiteId.Site600
                        IcomsHeaderInfo.SiteId = WSICOMS_CustomerAccount.SiteId.Site600
                End Select

                wsRequest.IcomsHeaderInfo = IcomsHeaderInfo
            End If
            wsRequest.AccountId = iparams.AccountNumber
            ' Needs a live ASP.NET request. The endpoint settings below come from its Application
            ' collection, so outside a request context this is Nothing and the next access throws,
            ' which the Catch turns into a flagged response.
            Dim context As HttpContext = HttpContext.Current

            ' The client is stored in a member field rather than a local variable, so each call
            ' replaces the previous client held by this instance.
            wsICOMSCustomerAccount = New WSICOMS_CustomerAccount.AccountServicePort

            ' The Uri constructor throws if the configured URL is missing or malformed. Building
            ' the Uri first also normalises it, and AbsoluteUri is what the client actually uses.
            Dim uri As System.Uri = New System.Uri(CType(context.Application.Item("EBSSERVICESPROVIDER_ICOMSACCOUNTWEBSERVICE.URL"), String))
            wsICOMSCustomerAccount.Url = uri.AbsoluteUri
            ' With PreAuthenticate set, the client sends the credentials with the first request
            ' instead of waiting for an authentication challenge.
            wsICOMSCustomerAccount.PreAuthenticate = True

            ' A missing setting converts from Nothing to False, so authentication is skipped
            ' unless the flag is configured as true. When the flag is true, the user and password
            ' keys must exist, because calling ToString on a missing item throws.
            If CType(context.Application.Item("EBSSERVICESPROVIDER_ICOMSACCOUNTWEBSERVICE.AUTHENTICATIONREQUIRED"), Boolean) Then
                Dim networkCredential As New System.Net.NetworkCredential(context.Application.Item("EBSSERVICESPROVIDER_ICOMSACCOUNTWEBSERVICE.USER").ToString(), context.Application.Item("EBSSERVICESPROVIDER_ICOMSACCOUNTWEBSERVICE.PASSWORD").ToString())
                ' The credential returned for this URI and the Basic scheme is also kept in the
                ' class's Credentials member before it is given to the client.
                Credentials = networkCredential.GetCredential(uri, "Basic")
                wsICOMSCustomerAccount.Credentials = Credentials
            End If

            ' A single synchronous call to the service. Transport and SOAP errors raised here are
            ' caught below like any other failure.
            Dim wsResponse As WSICOMS_CustomerAccount.GetAccountStatementsAllResponse = wsICOMSCustomerAccount.GetAccountStatementsAll(wsRequest)

            ' These checks run in order: no reply, then no Result block, then a non-Success code.
            ' Each one ends in the Catch, so no partial mapping happens for a failed call.
            If wsResponse Is Nothing Then
                Throw New System.Exception("Web service did not return any data")
            End If

            If wsResponse.Result Is Nothing Then
                Throw New System.Exception("Web service did not return any data")
            End If

            ' The exception message is the enum member's name. For example, a Partial reply
            ' produces a flagged response whose ExceptionMessage is "Partial", and its statements
            ' are discarded.
            If wsResponse.Result.ReturnCode <> WSICOMS_CustomerAccount.ResultReturnCode.Success Then
                Throw New System.Exception(wsResponse.Result.ReturnCode.ToString)
            End If

            If Not wsResponse Is Nothing Then
                ' Replaces the response object created before the Try, so the returned object only
                ' holds data mapped from this reply.
                iresponse = New EntityEBSServices.GetAccountStatementsAllResponseICOMS

                If Not wsResponse.Result Is Nothing Then
                    If Not wsResponse.Result Is Nothing Then
                        Dim iResult As New EntityEBSServices.Result
                        iResult.DateTime = wsResponse.Result.DateTime
                        iResult.Description = wsResponse.Result.Description
                        If Not wsResponse.Result.ExceptionInfo Is Nothing Then
                            Dim iResultExceptionInfo As New EntityEBSServices.ResultExceptionInfo
                            iResultExceptionInfo.Code = wsResponse.Result.ExceptionInfo.Code
                            iResultExceptionInfo.Message = wsResponse.Result.ExceptionInfo.Message
                            iResultExceptionInfo.StackTrace = wsResponse.Result.ExceptionInfo.StackTrace
                            iResultExceptionInfo.Type = wsResponse.Result.ExceptionInfo.Type

                            iResult.ExceptionInfo = iResultExceptionInfo
                        End If
                        iResult.ReferenceCode = wsResponse.Result.ReferenceCode

                        ' Maps each service return code to the entity enum member with the same
                        ' name. A value matching none of these cases leaves iResult.ReturnCode at
                        ' its default.
                        Select Case wsResponse.Result.ReturnCode
                            Case WSICOMS_CustomerAccount.ResultReturnCode.Fail
                                iResult.ReturnCode = EntityEBSServices.ResultReturnCode.Fail

                            Case WSICOMS_CustomerAccount.ResultReturnCode.Partial
                                iResult.ReturnCode = EntityEBSServices.ResultReturnCode.Partial

                            Case WSICOMS_CustomerAccount.ResultReturnCode.PendingResolution
                                iResult.ReturnCode = EntityEBSServices.ResultReturnCode.PendingResolution

                            Case WSICOMS_CustomerAccount.ResultReturnCode.Success
                                iResult.ReturnCode = EntityEBSServices.ResultReturnCode.Success

                            Case WSICOMS_CustomerAccount.ResultReturnCode.Unspecified
                                iResult.ReturnCode = EntityEBSServices.ResultReturnCode.Unspecified

                            Case WSICOMS_CustomerAccount.ResultReturnCode.Unknown
                                iResult.ReturnCode = EntityEBSServices.ResultReturnCode.Unknown

                        End Select

                        iResult.Server = wsResponse.Result.Server
                        iResult.Source = wsResponse.Result.Source
                        If Not wsResponse.Result.StatusMessages Is Nothing Then
                            ' Sizes the array to the service array's upper bound. For example,
                            ' three messages have an upper bound of 2, so indexes 0 to 2 are
                            ' filled. An empty service array gives an upper bound of -1, so the
                            ' array ends up empty and the loop does not run.
                            ReDim status(wsResponse.Result.StatusMessages.GetUpperBound(0))

                            ' Each message is copied into a new entity object. A Nothing element
                            ' would make the Code access throw, and the whole call would then come
                            ' back flagged.
                            For cn As Integer = 0 To wsResponse.Result.StatusMessages.GetUpperBound(0)
                                status(cn) = New EntityEBSServices.CsgStatusMessage
                                status(cn).Code = wsResponse.Result.StatusMessages(cn).Code
                                status(cn).Message = wsResponse.Result.StatusMessages(cn).Message
                            Next

                            iResult.StatusMessages = status
                        End If


                        ' Only Customer and Unspecified are mapped. Any other result type leaves
                        ' iResult.Type at its default.
                        Select Case wsResponse.Result.Type
                            Case WSICOMS_CustomerAccount.ResultType.Customer
                                iResult.Type = EntityEBSServices.ResultType.Customer
                            Case WSICOMS_CustomerAccount.ResultType.Unspecified
                                iResult.Type = EntityEBSServices.ResultType.Unspecified
                        End Select

                        ' The Result is attached before the statements are mapped. If a later step
                        ' throws, the Catch returns this same object with Result already filled
                        ' and AccountStatementAllInfo still unset.
                        iresponse.Result = iResult
                    End If
                End If

                If Not wsResponse.AccountStatementAllInfo Is Nothing Then
                    Dim iAccountStatementAllResult As New EntityEBSServices.AccountStatementAllResult

                    ' The target enum here is SiteId1, not the SiteId used for the request header.
                    ' The mapping is again by member name, and an unmatched value keeps the
                    ' default.
                    Select Case wsResponse.AccountStatementAllInfo.SiteId
                        Case WSICOMS_CustomerAccount.SiteId.Site100
                            iAccountStatementAllResult.SiteId = EntityEBSServices.SiteId1.Site100
                        Case WSICOMS_CustomerAccount.SiteId.Site200
                            iAccountStatementAllResult.SiteId = EntityEBSServices.SiteId1.Site200
                        Case WSICOMS_CustomerAccount.SiteId.Site300
                            iAccountStatementAllResult.SiteId = EntityEBSServices.SiteId1.Site300
                        Case WSICOMS_CustomerAccount.SiteId.Site400
                            iAccountStatementAllResult.SiteId = EntityEBSServices.SiteId1.Site400
                        Case WSICOMS_CustomerAccount.SiteId.Site500
                            iAccountStatementAllResult.SiteId = EntityEBSServices.SiteId1.Site500
                        Case WSICOMS_CustomerAccount.SiteId.Site600
                            iAccountStatementAllResult.SiteId = EntityEBSServices.SiteId1.Site600

                    End Select

                    iAccountStatementAllResult.AccountNumber = wsResponse.AccountStatementAllInfo.AccountId

                    If Not wsResponse.AccountStatementAllInfo.Statement Is Nothing Then
                        ' Allocated with the same upper bound as the service array, so the index
                        ' cn refers to the same statement in both arrays.
                        Dim statements(wsResponse.AccountStatementAllInfo.Statement.GetUpperBound(0)) As EntityEBSServices.StatementAll

                        For cn As Integer = 0 To wsResponse.AccountStatementAllInfo.Statement.GetUpperBound(0)
                            statements(cn) = New EntityEBSServices.StatementAll

                            Dim wsStatement As WSICOMS_CustomerAccount.StatementAll = wsResponse.AccountStatementAllInfo.Statement(cn)
                            statements(cn).StatementDescription = wsStatement.StatementDescription
                            statements(cn).LastStatementDate = wsStatement.LastStatementDate
                            statements(cn).BalanceLastStatement = wsStatement.BalanceLastStatement
                            statements(cn).LastPayAmount = wsStatement.LastPayAmount
                            statements(cn).LastPayDate = wsStatement.LastPayDate
                            statements(cn).LastPayMOP = wsStatement.LastPayMOP
                            statements(cn).LastTransType = wsStatement.LastTransType
                            statements(cn).StatementDueDate = wsStatement.StatementDueDate
                            statements(cn).TotalStatementAmount = wsStatement.TotalStatementAmount
                            ' Clearing the local does not affect the StatementCode read below,
                            ' because that read goes back through the service array using cn.
                            wsStatement = Nothing

                            ' Six statement codes are mapped by name. An unmatched code leaves the
                            ' default in the new statement.
                            Select Case wsResponse.AccountStatementAllInfo.Statement(cn).StatementCode
                                Case WSICOMS_CustomerAccount.StatementCode.CoreStatement
                                    statements(cn).StatementCode = EntityEBSServices.StatementCode.CoreStatement
                                Case WSICOMS_CustomerAccount.StatementCode.FinalStatement
                                    statements(cn).StatementCode = EntityEBSServices.StatementCode.FinalStatement
                                Case WSICOMS_CustomerAccount.StatementCode.OpenStatement
                                    statements(cn).StatementCode = EntityEBSServices.StatementCode.OpenStatement
                                Case WSICOMS_CustomerAccount.StatementCode.PriorStatement
                                    statements(cn).StatementCode = EntityEBSServices.StatementCode.PriorStatement
                                Case WSICOMS_CustomerAccount.StatementCode.RegularStatement
                                    statements(cn).StatementCode = EntityEBSServices.StatementCode.RegularStatement
                                Case WSICOMS_CustomerAccount.StatementCode.TypeUnknown
                                    statements(cn).StatementCode = EntityEBSServices.StatementCode.TypeUnknown
                            End Select

                            ' The MOP block is optional per statement. When the service sends
                            ' none, the statement's MOP stays unset.
                            If Not wsResponse.AccountStatementAllInfo.Statement(cn).MOP Is Nothing Then
                                Dim iMOP As New EntityEBSServices.MOP

                                Dim wsMOP As WSICOMS_CustomerAccount.MOP = wsResponse.AccountStatementAllInfo.Statement(cn).MOP
                                iMOP.Code = wsMOP.Code
                                iMOP.Description = wsMOP.Description
                                iMOP.BillingDay = wsMOP.BillingDay
                                iMOP.BillFormatCode = wsMOP.BillFormatCode
                                iMOP.ProduceStatement = wsMOP.ProduceStatement
                                iMOP.ServiceClass = wsMOP.ServiceClass
                                iMOP.LanguageCode = wsMOP.LanguageCode
                                iMOP.ProcessControlNumber = wsMOP.ProcessControlNumber
                                iMOP.TransactionType = wsMOP.TransactionType
                                iMOP.NumberTransactions = wsMOP.NumberTransactions
                                ' Bill handling codes are mapped by name. A value outside these
                                ' four cases leaves iMOP.BillHandlingCode at its default.
                                Select Case wsMOP.BillHandlingCode
                                    Case WSICOMS_CustomerAccount.BillHandlingCode.Archive
                                        iMOP.BillHandlingCode = EntityEBSServices.BillHandlingCode.Archive
                                    Case WSICOMS_CustomerAccount.BillHandlingCode.Purge
                                        iMOP.BillHandlingCode = EntityEBSServices.BillHandlingCode.Purge
                                    Case WSICOMS_CustomerAccount.BillHandlingCode.Unknown
                                        iMOP.BillHandlingCode = EntityEBSServices.BillHandlingCode.Unknown
                                    Case WSICOMS_CustomerAccount.BillHandlingCode.Unspecified
                                        iMOP.BillHandlingCode = EntityEBSServices.BillHandlingCode.Unspecified
                                End Select

                                ' Statement status members share their names across the two enums,
                                ' and each one is mapped to its namesake. Unmatched values keep
                                ' the default.
                                Select Case wsMOP.StatementStatus
                                    Case WSICOMS_CustomerAccount.StatementStatus.A9200
                                        iMOP.StatementStatus = EntityEBSServices.StatementStatus.A9200
                                    Case WSICOMS_CustomerAccount.StatementStatus.B0
                                        iMOP.StatementStatus = EntityEBSServices.StatementStatus.B0
                                    Case WSICOMS_CustomerAccount.StatementStatus.B1
                                        iMOP.StatementStatus = EntityEBSServices.StatementStatus.B1
                                    Case WSICOMS_CustomerAccount.StatementStatus.B2
                                        iMOP.StatementStatus = EntityEBSServices.StatementStatus.B2
                                    Case WSICOMS_CustomerAccount.StatementStatus.B55
                                        iMOP.StatementStatus = EntityEBSServices.StatementStatus.B55
                                    Case WSICOMS_CustomerAccount.StatementStatus.B6
                                        iMOP.StatementStatus = EntityEBSServices.StatementStatus.B6
                                    Case WSICOMS_CustomerAccount.StatementStatus.B7
                                        iMOP.StatementStatus = EntityEBSServices.StatementStatus.B7
                                    Case WSICOMS_CustomerAccount.StatementStatus.Null
                                        iMOP.StatementStatus = EntityEBSServices.StatementStatus.Null
                                    Case WSICOMS_CustomerAccount.StatementStatus.TEMP
                                        iMOP.StatementStatus = EntityEBSServices.StatementStatus.TEMP
                                End Select

                                wsMOP = Nothing

                                statements(cn).MOP = iMOP
                            End If

                            ' Credit and Debit use the same DebitCredit shape. Each is copied into
                            ' its own new entity object only when present, and its three amounts
                            ' are carried over unchanged.
                            If Not wsResponse.AccountStatementAllInfo.Statement(cn).Credit Is Nothing Then
                                Dim iCredit As New EntityEBSServices.DebitCredit

                                Dim wsCredit As WSICOMS_CustomerAccount.DebitCredit = wsResponse.AccountStatementAllInfo.Statement(cn).Credit
                                iCredit.TransMasterAmount = wsCredit.TransMasterAmount
                                iCredit.TaxAmount = wsCredit.TaxAmount
                                iCredit.TransferTaxAmount = wsCredit.TransferTaxAmount
                                wsCredit = Nothing

                                statements(cn).Credit = iCredit
                            End If

                            If Not wsResponse.AccountStatementAllInfo.Statement(cn).Debit Is Nothing Then
                                Dim iDebit As New EntityEBSServices.DebitCredit

                                Dim wsDebit As WSICOMS_CustomerAccount.DebitCredit = wsResponse.AccountStatementAllInfo.Statement(cn).Debit
                                iDebit.TransMasterAmount = wsDebit.TransMasterAmount
                                iDebit.TaxAmount = wsDebit.TaxAmount
                                iDebit.TransferTaxAmount = wsDebit.TransferTaxAmount
                                wsDebit = Nothing

                                statements(cn).Debit = iDebit
                            End If

                        Next

                        ' The array is attached only after every statement has been mapped. An
                        ' exception inside the loop leaves the account result without statements,
                        ' and that result is never attached to the response.
                        iAccountStatementAllResult.Statement = statements
                    End If

                    ' If the service sent no AccountStatementAllInfo, the response goes back with
                    ' only Result set.
                    iresponse.AccountStatementAllInfo = iAccountStatementAllResult
                End If

                Return iresponse
            Else
                Throw New System.Exception("Web service did not return any data")
            End If

        Catch ex As Exception
            ' Reached by every failure inside the Try: bad input, configuration errors, service
            ' errors and non-Success codes. Any fields assigned before the failure stay on the
            ' returned object, so callers should check Exception before reading the data.
            iresponse.Exception = True
            iresponse.ExceptionMessage = ex.Message
            iresponse.ExceptionStackTrace = ex.StackTrace
            Return iresponse
        Finally
        End Try
    End Function

#End Region

End Class
