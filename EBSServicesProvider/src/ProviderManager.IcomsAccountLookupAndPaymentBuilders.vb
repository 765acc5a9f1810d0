' Translates between the library's entity types and the generated web-service proxy types used for
' account lookups and card or EFT payments, and performs one account-number lookup through a
' generic data web service. The lookup reads its endpoint, authentication flag and credentials
' from HttpContext application state. It runs a stored procedure, parses the XML reply into a
' DataSet and reports any failure inside the returned result object instead of throwing. The
' Build* helpers copy fields one by one and map enums case by case; request builders go from
' library entities to proxy types, and response builders go the other way. Response builders nest:
' BuildResult uses BuildResultExceptionInfo and BuildCsgStatusMessage, and single-result builders
' use BuildMultiCallResult, which uses BuildExceptionInfo. Most response helpers have one overload
' per proxy namespace, and the compiler picks the overload from the argument type.
Option Strict On
Option Explicit On

Imports System.Data.SqlClient
Imports DraviVio.CommonEntities.Library
Imports System.Web.mail

Partial Public Class ProviderManager
    Inherits DraviVio.CommonEntities.Library.IEBSServicesProvider 'Now this class is a EBS Services Provider

    ''' <summary>
    ''' Looks up the account number that corresponds to the given one through the data web service.
    ''' Any exception along the way is caught, and the caller gets a result with Exception set to
    ''' True plus the message and stack trace, so callers must check that flag rather than expect a
    ''' throw. The parameter must actually be an EntityEBSServices.GetDataRequest; any other type
    ''' fails the CType and is reported the same way.
    ''' </summary>
    Public Overrides Function FindICOMSAccountNumberFromCSGAccountNumber(ByVal obj As DraviVio.CommonEntities.Library.IProviderParameters) As DraviVio.CommonEntities.Library.IProviderResults
        Dim lRequest As New WS_DataService.GetDataRequest
        Dim lResponse As New WS_DataService.GetDataResponse
        ' Created before the Try so the Catch block always has an object to mark as failed and
        ' return.
        Dim getDataResponseImportantData As New DraviVio.CommonEntities.Library.EntityEBSServices.GetDataResponseCSGToICOMSConversion
        Try
            'aca tengo que traer la cuenta icoms, tengo que usar la cuenta csg

            Dim lData As DraviVio.CommonEntities.Library.EntityEBSServices.GetDataRequest = CType(obj, DraviVio.CommonEntities.Library.EntityEBSServices.GetDataRequest)

            'Call the web service
            Dim hc As System.Web.HttpContext = System.Web.HttpContext.Current
            ' A new proxy is built on every call and stored in the class-level field, replacing
            ' any proxy an earlier call left there.
            wsDataService = New WS_DataService.DataServicePort
            ' A missing or malformed URL setting makes the Uri constructor throw. Outside a
            ' request HttpContext.Current is Nothing, and reading Application throws. Both end up
            ' in the Catch as a failed result.
            Dim _URL As New System.Uri(CStr(hc.Application("EBSSERVICESPROVIDER_DATASERVICEWEBSERVICE.URL")))
            wsDataService.Url = _URL.AbsoluteUri
            wsDataService.PreAuthenticate = True

            ' CBool of a missing application value yields False, so a missing setting means the
            ' call goes out without explicit credentials. A value that is not a recognisable
            ' Boolean string throws InvalidCastException.
            Dim lAuthenticationRequired As Boolean = CBool(hc.Application("EBSSERVICESPROVIDER_DATASERVICEWEBSERVICE.AUTHENTICATIONREQUIRED"))
            If lAuthenticationRequired Then
                ' Turned off so the process identity is not sent in place of the configured user.
                wsDataService.UseDefaultCredentials = False

                ' ToString on a missing user or password setting throws, which the Catch turns
                ' into a failed result.
                Dim _Credential As New System.Net.NetworkCredential(hc.Application("EBSSERVICESPROVIDER_DATASERVICEWEBSERVICE.USER").ToString(), _
                                                              hc.Application("EBSSERVICESPROVIDER_DATASERVICEWEBSERVICE.PASSWORD").ToString())
                ' GetCredential on a NetworkCredential returns that same credential whatever URI
                ' or scheme is passed. The value is also kept in the class-level Credentials
                ' field.
                Credentials = _Credential.GetCredential(_URL, "Basic")
                wsDataService.Credentials = Credentials
            End If

            lRequest.DatabaseInfo = New WS_DataService.DatabaseInformation

            ' The array has indices 0 to 2, so it holds three slots; only slot 0 is filled below,
            ' and the other two stay Nothing when the request is sent.
            Dim DBParams(2) As WS_DataService.DBParameter
            lRequest.DBParameters = DBParams
            ' The request names a SQL Server stored procedure to run as a query, which the data
            ' service executes on the caller's behalf.
            lRequest.ExecutionType = "Query"
            lRequest.ProcedureName = "uspGetICOMSAccountFromCsgAccount"
            lRequest.DatabaseInfo.DataProvider = "SQLServer"
            lRequest.DatabaseInfo.ConnectionID = "00000000-0000-0000-0000-000000"

            ' The single input parameter passes the account number as a VarChar of size 25.
            Dim Param10 As New WS_DataService.DBParameter
            Param10.DBName = "CSGACCOUNTNUMBER"
            Param10.DBDataType = "VarChar"
            Param10.DBSize = 25
            Param10.DBValue = lData.AccountNumberCSG
            Param10.DBDirection = "Input"
            lRequest.DBParameters(0) = Param10


            ' Synchronous call; it blocks until the service replies or the proxy's timeout raises
            ' an exception.
            lResponse = wsDataService.GetData(lRequest)

            ' The reply goes through three checks in order: a missing response, a missing Result,
            ' then a non-success code. Each check throws, so each one ends in the Catch rather
            ' than leaking partial data.
            If lResponse Is Nothing Then
                Throw New Exception("Web service did not return any data")
            End If
            If lResponse.Result Is Nothing Then
                Throw New Exception("Web service did not return any data")
            End If

            ' The exception message becomes the enum member name, for example "Fail" or
            ' "SessionExpired", and that name is what the caller sees in ExceptionMessage.
            If (lResponse.Result.ReturnCode <> WS_DataService.ResultReturnCode.Success) Then
                Throw New Exception(lResponse.Result.ReturnCode.ToString())
            End If

            Dim ds As New DataSet
            ' Data is an XML string. If it is Nothing, the StringReader constructor throws and the
            ' call is reported as failed.
            Dim reader As System.IO.TextReader = New System.IO.StringReader(lResponse.Data)
            ' ReadXml infers tables and columns from the XML itself, so the table layout depends
            ' entirely on what the procedure returned.
            ds.ReadXml(reader)
            ' Every table is scanned, and only row 0 of a table that has an ICOMS_ACCOUNT column
            ' is read. If two tables both have that column, the second assignment overwrites the
            ' first. If no table matches, the property keeps its default, and the caller gets a
            ' result with Exception still False.
            For Each lDataTable As DataTable In ds.Tables
                If lDataTable.Rows.Count > 0 Then
                    If lDataTable.Columns.Contains("ICOMS_ACCOUNT") Then
                        ' A database NULL in that cell arrives as DBNull. CType to String then
                        ' throws InvalidCastException, which turns the whole lookup into a failed
                        ' result.
                        getDataResponseImportantData.PreConversionICOMSAccountNumber = CType(lDataTable.Rows(0)("ICOMS_ACCOUNT"), String)
                    End If
                End If
            Next
            Return getDataResponseImportantData
        Catch ex As Exception
            ' The object is created before the Try, so this branch is a guard only. The three
            ' assignments below are what mark the result as failed.
            If getDataResponseImportantData Is Nothing Then
                getDataResponseImportantData = New DraviVio.CommonEntities.Library.EntityEBSServices.GetDataResponseCSGToICOMSConversion
            End If
            getDataResponseImportantData.Exception = True
            getDataResponseImportantData.ExceptionMessage = ex.Message
            getDataResponseImportantData.ExceptionStackTrace = ex.StackTrace
            Return getDataResponseImportantData
        Finally

        End Try
    End Function

    ''' <summary>
    ''' Builds the customer-account proxy header from the library header, copying only the site. A
    ''' site value outside the six listed cases leaves the proxy's SiteId at its default enum value.
    ''' A Nothing argument throws NullReferenceException, which is rethrown to the caller.
    ''' </summary>
    Private Function BuildIcomsHeaderInfoAccount(ByVal lIcomsHeaderInfo As DraviVio.CommonEntities.Library.EntityEBSServices.IcomsHeaderInfo) As WSICOMS_CustomerAccount.IcomsHeaderInfo
        Dim lResponse As New WSICOMS_CustomerAccount.IcomsHeaderInfo

        Try
            Select Case lIcomsHeaderInfo.SiteId
                Case DraviVio.CommonEntities.Library.EntityEBSServices.SiteId.Site100
                    lResponse.SiteId = WSICOMS_CustomerAccount.SiteId.Site100
                Case DraviVio.CommonEntities.Library.EntityEBSServices.SiteId.Site200
                    lResponse.SiteId = WSICOMS_CustomerAccount.SiteId.Site200
                Case DraviVio.CommonEntities.Library.EntityEBSServices.SiteId.Site300
                    lResponse.SiteId = WSICOMS_CustomerAccount.SiteId.Site300
                Case DraviVio.CommonEntities.Library.EntityEBSServices.SiteId.Site400
                    lResponse.SiteId = WSICOMS_CustomerAccount.SiteId.Site400
                Case DraviVio.CommonEntities.Library.EntityEBSServices.SiteId.Site500
                    lResponse.SiteId = WSICOMS_CustomerAccount.SiteId.Site500
                Case DraviVio.CommonEntities.Library.EntityEBSServices.SiteId.Site600
                    lResponse.SiteId = WSICOMS_CustomerAccount.SiteId.Site600
            End Select
            Return lResponse
        Catch ex As Exception
            Throw ex
        Finally
        End Try
    End Function

    ''' <summary>
    ''' Converts library EFT payments into proxy EFT payments index by index, so element x of the
    ''' result always comes from element x of the input. An empty array gives an upper bound of -1,
    ''' and ReDim to -1 produces an empty array, so an empty input returns an empty output. A
    ''' Nothing array or a Nothing element throws NullReferenceException.
    ''' </summary>
    Private Function BuildEFTPayment(ByVal lEFTPayment() As DraviVio.CommonEntities.Library.EntityEBSServices.EFTPayment) As WSICOMS_CustomerAccount.EFTPayment()
        Dim lResponse As WSICOMS_CustomerAccount.EFTPayment()
        Dim x As Integer

        Try
            ' The output size matches the input: for three payments, GetUpperBound(0) is 2 and
            ' ReDim creates slots 0 to 2.
            ReDim lResponse(lEFTPayment.GetUpperBound(0))
            For x = 0 To lEFTPayment.GetUpperBound(0)
                lResponse(x) = New WSICOMS_CustomerAccount.EFTPayment
                lResponse(x).AccountId = lEFTPayment(x).AccountID
                lResponse(x).StatementCode = lEFTPayment(x).StatementCode
                lResponse(x).BankAccountNo = lEFTPayment(x).BankAccountNo
                lResponse(x).BankAccountRoutingNo = lEFTPayment(x).BankAccountRoutingNo
                lResponse(x).BankAccountName = lEFTPayment(x).BankAccountName
                lResponse(x).Amount = lEFTPayment(x).Amount
                ' Only Checking and Savings are mapped; any other value leaves the proxy's
                ' BankAccountType at its default.
                Select Case lEFTPayment(x).BankAccountType
                    Case DraviVio.CommonEntities.Library.EntityEBSServices.BankAccountType.Checking
                        lResponse(x).BankAccountType = WSICOMS_CustomerAccount.BankAccountType.Checking
                    Case DraviVio.CommonEntities.Library.EntityEBSServices.BankAccountType.Savings
                        lResponse(x).BankAccountType = WSICOMS_CustomerAccount.BankAccountType.Savings
                End Select
            Next
            Return lResponse
        Catch ex As Exception
            Throw ex
        Finally
        End Try
    End Function

    ''' <summary>
    ''' Converts a customer-account proxy Result into the library Result. Exception info and status
    ''' messages are built only when present, so an absent part stays at the library object's
    ''' default instead of causing a NullReferenceException in the nested builders. Type and
    ''' ReturnCode are mapped case by case, and a value with no matching case keeps the library
    ''' default.
    ''' </summary>
    Private Function BuildResult(ByVal lResult As WSICOMS_CustomerAccount.Result) As DraviVio.CommonEntities.Library.EntityEBSServices.Result
        Dim lResponse As New DraviVio.CommonEntities.Library.EntityEBSServices.Result

        Try
            If Not lResult.ExceptionInfo Is Nothing Then
                lResponse.ExceptionInfo = BuildResultExceptionInfo(lResult.ExceptionInfo)
            End If

            If Not lResult.StatusMessages Is Nothing Then
                lResponse.StatusMessages = BuildCsgStatusMessage(lResult.StatusMessages)
            End If

            lResponse.ReferenceCode = lResult.ReferenceCode
            lResponse.Description = lResult.Description
            lResponse.DateTime = lResult.DateTime
            lResponse.Source = lResult.Source
            lResponse.Server = lResult.Server

            ' Only Exception and Success are mapped here; any other type value leaves
            ' lResponse.Type unset.
            Select Case lResult.Type
                Case WSICOMS_CustomerAccount.ResultType.Exception
                    lResponse.Type = DraviVio.CommonEntities.Library.EntityEBSServices.ResultType.Exception
                Case WSICOMS_CustomerAccount.ResultType.Success
                    lResponse.Type = DraviVio.CommonEntities.Library.EntityEBSServices.ResultType.Success
            End Select

            Select Case lResult.ReturnCode
                Case WSICOMS_CustomerAccount.ResultReturnCode.Fail
                    lResponse.ReturnCode = DraviVio.CommonEntities.Library.EntityEBSServices.ResultReturnCode.Fail
                Case WSICOMS_CustomerAccount.ResultReturnCode.Warning
                    lResponse.ReturnCode = DraviVio.CommonEntities.Library.EntityEBSServices.ResultReturnCode.Warning
                Case WSICOMS_CustomerAccount.ResultReturnCode.OutOfMemory
                    lResponse.ReturnCode = DraviVio.CommonEntities.Library.EntityEBSServices.ResultReturnCode.OutOfMemory
                Case WSICOMS_CustomerAccount.ResultReturnCode.SessionExpired
                    lResponse.ReturnCode = DraviVio.CommonEntities.Library.EntityEBSServices.ResultReturnCode.SessionExpired
                Case WSICOMS_CustomerAccount.ResultReturnCode.Exception
                    lResponse.ReturnCode = DraviVio.CommonEntities.Library.EntityEBSServices.ResultReturnCode.Exception
                Case WSICOMS_CustomerAccount.ResultReturnCode.Success
                    lResponse.ReturnCode = DraviVio.CommonEntities.Library.EntityEBSServices.ResultReturnCode.Success
            End Select
            Return lResponse
        Catch ex As Exception
            Throw ex
        Finally
        End Try
    End Function

    ''' <summary>
    ''' Same conversion as the overload above, but for the payment proxy's Result. The two have to
    ''' be kept in step when library Result fields or enum members change.
    ''' </summary>
    Private Function BuildResult(ByVal lResult As WSCSG_Payment.Result) As DraviVio.CommonEntities.Library.EntityEBSServices.Result
        Dim lResponse As New DraviVio.CommonEntities.Library.EntityEBSServices.Result

        Try
            If Not lResult.ExceptionInfo Is Nothing Then
                lResponse.ExceptionInfo = BuildResultExceptionInfo(lResult.ExceptionInfo)
            End If

            If Not lResult.StatusMessages Is Nothing Then
                lResponse.StatusMessages = BuildCsgStatusMessage(lResult.StatusMessages)
            End If

            lResponse.ReferenceCode = lResult.ReferenceCode
            lResponse.Description = lResult.Description
            lResponse.DateTime = lResult.DateTime
            lResponse.Source = lResult.Source
            lResponse.Server = lResult.Server

            Select Case lResult.Type
                Case WSCSG_Payment.ResultType.Exception
                    lResponse.Type = DraviVio.CommonEntities.Library.EntityEBSServices.ResultType.Exception
                Case WSCSG_Payment.ResultType.Success
                    lResponse.Type = DraviVio.CommonEntities.Library.EntityEBSServices.ResultType.Success
            End Select

            Select Case lResult.ReturnCode
                Case WSCSG_Payment.ResultReturnCode.Fail
                    lResponse.ReturnCode = DraviVio.CommonEntities.Library.EntityEBSServices.ResultReturnCode.Fail
                Case WSCSG_Payment.ResultReturnCode.Warning
                    lResponse.ReturnCode = DraviVio.CommonEntities.Library.EntityEBSServices.ResultReturnCode.Warning
                Case WSCSG_Payment.ResultReturnCode.OutOfMemory
                    lResponse.ReturnCode = DraviVio.CommonEntities.Library.EntityEBSServices.ResultReturnCode.OutOfMemory
                Case WSCSG_Payment.ResultReturnCode.SessionExpired
                    lResponse.ReturnCode = DraviVio.CommonEntities.Library.EntityEBSServices.ResultReturnCode.SessionExpired
                Case WSCSG_Payment.ResultReturnCode.Exception
                    lResponse.ReturnCode = DraviVio.CommonEntities.Library.EntityEBSServices.ResultReturnCode.Exception
                Case WSCSG_Payment.ResultReturnCode.Success
                    lResponse.ReturnCode = DraviVio.CommonEntities.Library.EntityEBSServices.ResultReturnCode.Success
            End Select
            Return lResponse
        Catch ex As Exception
            Throw ex
        Finally
        End Try
    End Function

    ''' <summary>
    ''' Copies the four exception fields from the customer-account proxy. BuildResult calls it only
    ''' after checking for Nothing, so it does no check of its own.
    ''' </summary>
    Private Function BuildResultExceptionInfo(ByVal lResultExceptionInfo As WSICOMS_CustomerAccount.ResultExceptionInfo) As DraviVio.CommonEntities.Library.EntityEBSServices.ResultExceptionInfo
        Dim lResponse As New DraviVio.CommonEntities.Library.EntityEBSServices.ResultExceptionInfo

        Try

            lResponse.Type = lResultExceptionInfo.Type
            lResponse.Message = lResultExceptionInfo.Message
            lResponse.StackTrace = lResultExceptionInfo.StackTrace
            lResponse.Code = lResultExceptionInfo.Code

            Return lResponse
        Catch ex As Exception
            Throw ex
        Finally
        End Try
    End Function

    ''' <summary>
    ''' Payment-proxy counterpart of the overload above, with the same four-field copy and the same
    ''' reliance on the caller's Nothing check.
    ''' </summary>
    Private Function BuildResultExceptionInfo(ByVal lResultExceptionInfo As WSCSG_Payment.ResultExceptionInfo) As DraviVio.CommonEntities.Library.EntityEBSServices.ResultExceptionInfo
        Dim lResponse As New DraviVio.CommonEntities.Library.EntityEBSServices.ResultExceptionInfo

        Try

            lResponse.Type = lResultExceptionInfo.Type
            lResponse.Message = lResultExceptionInfo.Message
            lResponse.StackTrace = lResultExceptionInfo.StackTrace
            lResponse.Code = lResultExceptionInfo.Code

            Return lResponse
        Catch ex As Exception
            Throw ex
        Finally
        End Try
    End Function

    ''' <summary>
    ''' Produces the library ExceptionInfo used inside multi-call results, copying the same four
    ''' fields as the result variant.
    ''' </summary>
    Private Function BuildExceptionInfo(ByVal lExceptionInfo As WSICOMS_CustomerAccount.ExceptionInfo) As DraviVio.CommonEntities.Library.EntityEBSServices.ExceptionInfo
        Dim lResponse As New DraviVio.CommonEntities.Library.EntityEBSServices.ExceptionInfo

        Try

            lResponse.Type = lExceptionInfo.Type
            lResponse.Message = lExceptionInfo.Message
            lResponse.StackTrace = lExceptionInfo.StackTrace
            lResponse.Code = lExceptionInfo.Code

            Return lResponse
        Catch ex As Exception
            Throw ex
        Finally
        End Try
    End Function

    ''' <summary>
    ''' The payment proxy's multi-call result carries a ResultExceptionInfo, so this overload
    ''' accepts that type to let BuildMultiCallResult for payments compile under Option Strict.
    ''' </summary>
    Private Function BuildExceptionInfo(ByVal lExceptionInfo As WSCSG_Payment.ResultExceptionInfo) As DraviVio.CommonEntities.Library.EntityEBSServices.ExceptionInfo
        Dim lResponse As New DraviVio.CommonEntities.Library.EntityEBSServices.ExceptionInfo

        Try

            lResponse.Type = lExceptionInfo.Type
            lResponse.Message = lExceptionInfo.Message
            lResponse.StackTrace = lExceptionInfo.StackTrace
            lResponse.Code = lExceptionInfo.Code

            Return lResponse
        Catch ex As Exception
            Throw ex
        Finally
        End Try
    End Function

    ''' <summary>
    ''' Copies code and message for each status message, keeping input order. The outer Try has only
    ''' an empty Finally, so any exception from the inner block, including one for a Nothing
    ''' element, reaches the caller. BuildResult checks the array itself for Nothing before calling.
    ''' </summary>
    Private Function BuildCsgStatusMessage(ByVal lCsgStatusMessage() As WSICOMS_CustomerAccount.CsgStatusMessage) As DraviVio.CommonEntities.Library.EntityEBSServices.CsgStatusMessage()
        Try
            Dim lResponse() As DraviVio.CommonEntities.Library.EntityEBSServices.CsgStatusMessage
            Dim x As Integer

            Try
                ' Output length equals input length: two messages give upper bound 1 and a
                ' two-slot array. An empty input gives an empty output.
                ReDim lResponse(lCsgStatusMessage.GetUpperBound(0))
                For x = 0 To lCsgStatusMessage.GetUpperBound(0)
                    lResponse(x) = New DraviVio.CommonEntities.Library.EntityEBSServices.CsgStatusMessage
                    lResponse(x).Code = lCsgStatusMessage(x).Code
                    lResponse(x).Message = lCsgStatusMessage(x).Message
                Next

                Return lResponse
            Catch ex As Exception
                Throw ex
            End Try
        Finally

        End Try
    End Function

    ''' <summary>
    ''' Payment-proxy counterpart of the status message copy above, with the same index-for-index
    ''' mapping and empty-array behaviour.
    ''' </summary>
    Private Function BuildCsgStatusMessage(ByVal lCsgStatusMessage() As WSCSG_Payment.CsgStatusMessage) As DraviVio.CommonEntities.Library.EntityEBSServices.CsgStatusMessage()
        Try
            Dim lResponse() As DraviVio.CommonEntities.Library.EntityEBSServices.CsgStatusMessage
            Dim x As Integer

            Try
                ReDim lResponse(lCsgStatusMessage.GetUpperBound(0))
                For x = 0 To lCsgStatusMessage.GetUpperBound(0)
                    lResponse(x) = New DraviVio.CommonEntities.Library.EntityEBSServices.CsgStatusMessage
                    lResponse(x).Code = lCsgStatusMessage(x).Code
                    lResponse(x).Message = lCsgStatusMessage(x).Message
                Next

                Return lResponse
            Catch ex As Exception
                Throw ex
            End Try
        Finally

        End Try
    End Function

    ''' <summary>
    ''' Converts per-account EFT results from the customer-account proxy. Each output element keeps
    ''' the account and statement code of its input. A nested Result is converted only when present,
    ''' so a missing one leaves that element's Result at its default.
    ''' </summary>
    Private Function BuildEFTPaymentSingleResult(ByVal lEFTPaymentSingleResult() As WSICOMS_CustomerAccount.EFTPaymentSingleResult) As DraviVio.CommonEntities.Library.EntityEBSServices.EFTPaymentSingleResult()
        Try
            Dim lResponse() As DraviVio.CommonEntities.Library.EntityEBSServices.EFTPaymentSingleResult
            Dim x As Integer

            Try
                ReDim lResponse(lEFTPaymentSingleResult.GetUpperBound(0))
                For x = 0 To lEFTPaymentSingleResult.GetUpperBound(0)
                    lResponse(x) = New DraviVio.CommonEntities.Library.EntityEBSServices.EFTPaymentSingleResult
                    lResponse(x).AccountID = lEFTPaymentSingleResult(x).AccountId
                    lResponse(x).StatementCode = lEFTPaymentSingleResult(x).StatementCode
                    If (Not (lEFTPaymentSingleResult(x).Result Is Nothing)) Then
                        lResponse(x).Result = BuildMultiCallResult(lEFTPaymentSingleResult(x).Result)
                    End If
                Next

                Return lResponse
            Catch ex As Exception
                Throw ex
            End Try
        Finally

        End Try
    End Function

    ''' <summary>
    ''' Only the exception info is carried over. When the proxy result has none, the caller gets a
    ''' fresh library MultiCallResult with default fields.
    ''' </summary>
    Private Function BuildMultiCallResult(ByVal lMultiCallResult As WSICOMS_CustomerAccount.MultiCallResult) As DraviVio.CommonEntities.Library.EntityEBSServices.MultiCallResult
        Dim lResponse As New DraviVio.CommonEntities.Library.EntityEBSServices.MultiCallResult
        Try
            If (Not lMultiCallResult.ExceptionInfo Is Nothing) Then
                lResponse.ExceptionInfo = BuildExceptionInfo(lMultiCallResult.ExceptionInfo)
            End If


            Return lResponse
        Catch ex As Exception
            Throw ex
        End Try

    End Function

    ''' <summary>
    ''' Payment-proxy counterpart; its ExceptionInfo goes through the BuildExceptionInfo overload
    ''' that takes a ResultExceptionInfo.
    ''' </summary>
    Private Function BuildMultiCallResult(ByVal lMultiCallResult As WSCSG_Payment.MultiCallResult) As DraviVio.CommonEntities.Library.EntityEBSServices.MultiCallResult
        Dim lResponse As New DraviVio.CommonEntities.Library.EntityEBSServices.MultiCallResult
        Try
            If (Not lMultiCallResult.ExceptionInfo Is Nothing) Then
                lResponse.ExceptionInfo = BuildExceptionInfo(lMultiCallResult.ExceptionInfo)
            End If


            Return lResponse
        Catch ex As Exception
            Throw ex
        End Try

    End Function

    ''' <summary>
    ''' Converts per-account card results, copying the authorization fields as they come. Unlike the
    ''' EFT variant, each element's Result is passed straight to BuildMultiCallResult. Every element
    ''' must therefore carry a Result, or reading its ExceptionInfo throws NullReferenceException,
    ''' which propagates to the caller.
    ''' </summary>
    Private Function BuildCardPaymentSingleResult(ByVal lCardPayment() As WSICOMS_CustomerAccount.CardPaymentSingleResult) As DraviVio.CommonEntities.Library.EntityEBSServices.CardPaymentSingleResult()
        Try
            Dim lResponse() As DraviVio.CommonEntities.Library.EntityEBSServices.CardPaymentSingleResult
            Dim x As Integer

            Try
                ReDim lResponse(lCardPayment.GetUpperBound(0))
                For x = 0 To lCardPayment.GetUpperBound(0)
                    lResponse(x) = New DraviVio.CommonEntities.Library.EntityEBSServices.CardPaymentSingleResult
                    lResponse(x).AccountID = lCardPayment(x).AccountId
                    lResponse(x).StatementCode = lCardPayment(x).StatementCode
                    lResponse(x).Result = BuildMultiCallResult(lCardPayment(x).Result)
                    lResponse(x).AuthTransactionID = lCardPayment(x).AuthTransactionID
                    lResponse(x).AuthCode = lCardPayment(x).AuthCode
                    lResponse(x).AuthReason = lCardPayment(x).AuthReason
                    lResponse(x).AuthMessage = lCardPayment(x).AuthMessage
                    lResponse(x).AuthTime = lCardPayment(x).AuthTime
                    lResponse(x).AuthDate = lCardPayment(x).AuthDate
                Next
                Return lResponse
            Catch ex As Exception
                Throw ex
            End Try
        Finally

        End Try
    End Function

    ''' <summary>
    ''' Converts library card payments into proxy card payments index by index. Card number,
    ''' security code, name, expiry and amount are copied unchanged. An empty array returns an empty
    ''' array, and a Nothing array or element throws.
    ''' </summary>
    Private Function BuildCardPayment(ByVal lCardPayment() As DraviVio.CommonEntities.Library.EntityEBSServices.CardPayment) As WSICOMS_CustomerAccount.CardPayment()
        Dim lResponse() As WSICOMS_CustomerAccount.CardPayment
        Dim x As Integer

        Try
            ReDim lResponse(lCardPayment.GetUpperBound(0))
            For x = 0 To lCardPayment.GetUpperBound(0)
                lResponse(x) = New WSICOMS_CustomerAccount.CardPayment
                lResponse(x).AccountId = lCardPayment(x).AccountID
                lResponse(x).StatementCode = lCardPayment(x).StatementCode
                ' Debit, Discover, Mastercard and Visa are the four mapped types; any other value
                ' leaves the proxy's CreditCardType at its default.
                Select Case lCardPayment(x).CreditCardType
                    Case DraviVio.CommonEntities.Library.EntityEBSServices.CreditCardType.Debit
                        lResponse(x).CreditCardType = WSICOMS_CustomerAccount.CreditCardType.Debit
                    Case DraviVio.CommonEntities.Library.EntityEBSServices.CreditCardType.Discover
                        lResponse(x).CreditCardType = WSICOMS_CustomerAccount.CreditCardType.Discover
                    Case DraviVio.CommonEntities.Library.EntityEBSServices.CreditCardType.Mastercard
                        lResponse(x).CreditCardType = WSICOMS_CustomerAccount.CreditCardType.Mastercard
                    Case DraviVio.CommonEntities.Library.EntityEBSServices.CreditCardType.Visa
                        lResponse(x).CreditCardType = WSICOMS_CustomerAccount.CreditCardType.Visa
                End Select
                lResponse(x).CCNumber = lCardPayment(x).CCNumber
                lResponse(x).CCSecurityCode = lCardPayment(x).CCSecurityCode
                lResponse(x).CCName = lCardPayment(x).CCName
                lResponse(x).CCExpirationDate = lCardPayment(x).CCExpirationDate
                lResponse(x).Amount = lCardPayment(x).Amount
            Next
            Return lResponse
        Catch ex As Exception
            Throw ex
        Finally

        End Try
    End Function

    ''' <summary>
    ''' Copies region, routing area and conversation id into the payment proxy header. A Nothing
    ''' argument throws; BuildCardPaymentRequest checks for that before calling.
    ''' </summary>
    Private Function BuildCsgHeaderInfoPayment(ByVal lCsgHeaderInfo As DraviVio.CommonEntities.Library.EntityEBSServices.CsgHeaderInfo) As WSCSG_Payment.CsgHeaderInfo
        Try
            Dim lResponse As New WSCSG_Payment.CsgHeaderInfo
            lResponse.Region = lCsgHeaderInfo.Region
            lResponse.RoutingArea = lCsgHeaderInfo.RoutingArea
            lResponse.ConversationId = lCsgHeaderInfo.ConversationId
            Return lResponse
        Catch ex As Exception
            Throw ex
        Finally

        End Try
    End Function

    ''' <summary>
    ''' Builds one payment-proxy request per library request, keeping input order. The header and
    ''' credit card are converted only when present, so a request without them is sent with those
    ''' members left Nothing. The plain fields are copied as they are.
    ''' </summary>
    Private Function BuildCardPaymentRequest(ByVal lPayment() As DraviVio.CommonEntities.Library.EntityEBSServices.CardPaymentRequest) As WSCSG_Payment.CardPaymentRequest()
        Try

            Dim lResponse() As WSCSG_Payment.CardPaymentRequest
            Dim x As Integer
            Try
                ' For one request, upper bound 0 gives a single-slot array; an empty input gives
                ' an empty array and the loop does not run.
                ReDim lResponse(lPayment.GetUpperBound(0))
                For x = 0 To lPayment.GetUpperBound(0)
                    lResponse(x) = New WSCSG_Payment.CardPaymentRequest
                    If Not IsNothing(lPayment(x).CsgHeaderInfo) Then
                        lResponse(x).CsgHeaderInfo = BuildCsgHeaderInfoPayment(lPayment(x).CsgHeaderInfo)
                    End If
                    lResponse(x).AccountId = lPayment(x).AccountId
                    lResponse(x).Batch = lPayment(x).Batch
                    lResponse(x).PIN = lPayment(x).PIN
                    lResponse(x).Source = lPayment(x).Source
                    If Not IsNothing(lPayment(x).CreditCard) Then
                        lResponse(x).CreditCard = BuildCardPaymentRequestCreditCard(lPayment(x).CreditCard)
                    End If
                Next
                Return lResponse
            Catch ex As Exception
                Throw ex
            Finally

            End Try
        Finally

        End Try
    End Function

    ''' <summary>
    ''' Converts the credit card part of a payment request. It maps the four card types American
    ''' Express, Discover, Mastercard and Visa, and any other type leaves the proxy Type at its
    ''' default. Number, security code, override flag, expiry and amount are copied unchanged.
    ''' </summary>
    Private Function BuildCardPaymentRequestCreditCard(ByVal lCardPaymentRequestCreditCard As DraviVio.CommonEntities.Library.EntityEBSServices.CardPaymentRequestCreditCard) As WSCSG_Payment.CardPaymentRequestCreditCard
        Try
            Dim lResponse As New WSCSG_Payment.CardPaymentRequestCreditCard
            Select Case lCardPaymentRequestCreditCard.Type
                Case DraviVio.CommonEntities.Library.EntityEBSServices.CardPaymentRequestCreditCardType.AmericanExpress
                    lResponse.Type = WSCSG_Payment.CardPaymentRequestCreditCardType.AmericanExpress
                Case DraviVio.CommonEntities.Library.EntityEBSServices.CardPaymentRequestCreditCardType.Discover
                    lResponse.Type = WSCSG_Payment.CardPaymentRequestCreditCardType.Discover
                Case DraviVio.CommonEntities.Library.EntityEBSServices.CardPaymentRequestCreditCardType.Mastercard
                    lResponse.Type = WSCSG_Payment.CardPaymentRequestCreditCardType.Mastercard
                Case DraviVio.CommonEntities.Library.EntityEBSServices.CardPaymentRequestCreditCardType.Visa
                    lResponse.Type = WSCSG_Payment.CardPaymentRequestCreditCardType.Visa
            End Select
            lResponse.Number = lCardPaymentRequestCreditCard.Number
            lResponse.SecurityCode = lCardPaymentRequestCreditCard.SecurityCode
            lResponse.SecurityCodeOverride = lCardPaymentRequestCreditCard.SecurityCodeOverride
            lResponse.ExpirationDate = lCardPaymentRequestCreditCard.ExpirationDate
            lResponse.Amount = lCardPaymentRequestCreditCard.Amount
            Return lResponse
        Catch ex As Exception
            Throw ex
        Finally

        End Try
    End Function

End Class
