' Converts data between the shared EntityEBSServices types and the web service proxy types of the
' payment, order and ICOMS services. Responses run from proxy to entity: card and EFT payment
' responses, results, status messages, order details with their lines of business, reasons,
' audits, items and jobs. Requests and headers run from entity to proxy. Each builder creates a
' new target object, copies scalar fields directly and passes nested objects or arrays to a
' sibling builder only when they are not Nothing. Enums are translated case by case with Select
' Case, so any value without a matching case leaves the target at its default value.
Imports System.Xml.Serialization
Imports DraviVio.CommonEntities.Library

Imports EBSServicesProvider.WSCSG_Account
Imports EBSServicesProvider.WSCSG_Customer
Imports EBSServicesProvider.WSCSG_Order

Imports EBSServicesProvider.WSCSG_Payment
Imports EBSServicesProvider.WSICOMS_Account

Partial Public Class ProviderManager

#Region "Builders"

    ''' <summary>
    ''' Maps each proxy card payment response to a new entity response at the same index, so the
    ''' output array has the same length and order as the input. The input array itself must not be
    ''' Nothing, because GetUpperBound is called on it before any check.
    ''' </summary>
    Private Function BuildCardPaymentResponse(lCardPaymentResponse() As WSCSG_Payment.CardPaymentResponse) As DraviVio.CommonEntities.Library.EntityEBSServices.CardPaymentResponse()
        Try
            ' GetUpperBound(0) is the last index, and VB array declarations take the upper bound
            ' rather than the length: an input of 3 elements gives bound 2 and an output of 3
            ' slots. An empty input gives bound -1, which makes an empty array and skips the loop.
            Dim lEPCPResp(lCardPaymentResponse.GetUpperBound(0)) As EntityEBSServices.CardPaymentResponse

            For i As Integer = 0 To lCardPaymentResponse.GetUpperBound(0)
                lEPCPResp(i) = New EntityEBSServices.CardPaymentResponse

                lEPCPResp(i).AccountId = lCardPaymentResponse(i).AccountId
                ' Result and Authorization are optional in the response; when either is Nothing
                ' the entity property is not assigned. Result conversion is delegated to
                ' BuildMultiCallResult, and Authorization goes to the builder below.
                If Not lCardPaymentResponse(i).Result Is Nothing Then lEPCPResp(i).Result = BuildMultiCallResult(lCardPaymentResponse(i).Result)
                If Not lCardPaymentResponse(i).Authorization Is Nothing Then lEPCPResp(i).Authorization = BuildCardPaymentResponseAuthorization(lCardPaymentResponse(i).Authorization)
            Next

            Return lEPCPResp

        Catch ex As Exception
            ' The caught exception object is rethrown, so callers receive the same exception type
            ' that the mapping raised. The empty Finally block adds no cleanup.
            Throw ex
        Finally

        End Try
    End Function

    ''' <summary>
    ''' Maps proxy EFT payment responses to entity responses index by index, with the same sizing
    ''' rule as the card version. The account, batch and batch detail number are copied directly.
    ''' </summary>
    Private Function BuildEFTPaymentResponse(lEFTPaymentResponse() As WSCSG_Payment.EFTPaymentResponse) As DraviVio.CommonEntities.Library.EntityEBSServices.EFTPaymentResponse()
        Try
            Dim lEPESEFTResp(lEFTPaymentResponse.GetUpperBound(0)) As EntityEBSServices.EFTPaymentResponse

            For i As Integer = 0 To lEFTPaymentResponse.GetUpperBound(0)
                lEPESEFTResp(i) = New EntityEBSServices.EFTPaymentResponse

                lEPESEFTResp(i).AccountId = lEFTPaymentResponse(i).AccountId
                lEPESEFTResp(i).Batch = lEFTPaymentResponse(i).Batch
                lEPESEFTResp(i).BatchDetailNumber = lEFTPaymentResponse(i).BatchDetailNumber
                ' Only the Result is nested here, and it is converted only when present; otherwise
                ' the entity Result is left unassigned.
                If Not lEFTPaymentResponse(i).Result Is Nothing Then lEPESEFTResp(i).Result = BuildMultiCallResult(lEFTPaymentResponse(i).Result)
            Next

            Return lEPESEFTResp

        Catch ex As Exception
            Throw ex
        Finally

        End Try
    End Function

    ''' <summary>
    ''' Builds the entity authorization for one card payment by copying the response, number,
    ''' amount, reject reason and debit card flag. BuildCardPaymentResponse calls it only with a
    ''' non-Nothing argument.
    ''' </summary>
    Private Function BuildCardPaymentResponseAuthorization(lCardPaymentResponseAuthorization As WSCSG_Payment.CardPaymentResponseAuthorization) As DraviVio.CommonEntities.Library.EntityEBSServices.CardPaymentResponseAuthorization
        Try
            Dim lEPESCPRA As New DraviVio.CommonEntities.Library.EntityEBSServices.CardPaymentResponseAuthorization
            lEPESCPRA.Response = lCardPaymentResponseAuthorization.Response
            lEPESCPRA.Number = lCardPaymentResponseAuthorization.Number
            lEPESCPRA.Amount = lCardPaymentResponseAuthorization.Amount
            lEPESCPRA.RejectReason = lCardPaymentResponseAuthorization.RejectReason
            lEPESCPRA.DebitCardIndicator = lCardPaymentResponseAuthorization.DebitCardIndicator
            ' The security and address verification blocks each hold a code and a message. Each
            ' one is mapped by its own builder only when the service returned it.
            If Not lCardPaymentResponseAuthorization.SecurityVerification Is Nothing Then lEPESCPRA.SecurityVerification = BuildCardPaymentResponseAuthorizationSecurityVerification(lCardPaymentResponseAuthorization.SecurityVerification)
            If Not lCardPaymentResponseAuthorization.AddressVerification Is Nothing Then lEPESCPRA.AddressVerification = BuildCardPaymentResponseAuthorizationAddressVerification(lCardPaymentResponseAuthorization.AddressVerification)
            Return lEPESCPRA

        Catch ex As Exception
            Throw ex
        Finally

        End Try
    End Function

    ''' <summary>
    ''' Copies the security verification code and message into a new entity object.
    ''' </summary>
    Private Function BuildCardPaymentResponseAuthorizationSecurityVerification(lCardPaymentResponseAuthorizationSecurityVerification As WSCSG_Payment.CardPaymentResponseAuthorizationSecurityVerification) As DraviVio.CommonEntities.Library.EntityEBSServices.CardPaymentResponseAuthorizationSecurityVerification
        Try
            Dim lEPESCPRASV As New DraviVio.CommonEntities.Library.EntityEBSServices.CardPaymentResponseAuthorizationSecurityVerification
            lEPESCPRASV.Code = lCardPaymentResponseAuthorizationSecurityVerification.Code
            lEPESCPRASV.Message = lCardPaymentResponseAuthorizationSecurityVerification.Message
            Return lEPESCPRASV

        Catch ex As Exception
            Throw ex
        Finally

        End Try
    End Function

    ''' <summary>
    ''' Copies the address verification code and message into a new entity object; its shape matches
    ''' the security verification mapping above.
    ''' </summary>
    Private Function BuildCardPaymentResponseAuthorizationAddressVerification(lCardPaymentResponseAuthorizationAddressVerification As WSCSG_Payment.CardPaymentResponseAuthorizationAddressVerification) As DraviVio.CommonEntities.Library.EntityEBSServices.CardPaymentResponseAuthorizationAddressVerification
        Try
            Dim lEPESCPRAAV As New DraviVio.CommonEntities.Library.EntityEBSServices.CardPaymentResponseAuthorizationAddressVerification
            lEPESCPRAAV.Code = lCardPaymentResponseAuthorizationAddressVerification.Code
            lEPESCPRAAV.Message = lCardPaymentResponseAuthorizationAddressVerification.Message
            Return lEPESCPRAAV

        Catch ex As Exception
            Throw ex
        Finally

        End Try
    End Function

    ''' <summary>
    ''' Runs in the request direction, turning entity EFT payment requests into proxy requests that
    ''' can be sent to the payment service. The output keeps the input's order and length.
    ''' </summary>
    Private Function BuildEFTPaymentRequest(lEFTPaymentRequest() As DraviVio.CommonEntities.Library.EntityEBSServices.EFTPaymentRequest) As WSCSG_Payment.EFTPaymentRequest()
        Try
            ' Sizing matches the response builders: the upper bound of the input becomes the upper
            ' bound of the new array, so an empty input produces an empty request array.
            Dim lEFTPR(lEFTPaymentRequest.GetUpperBound(0)) As WSCSG_Payment.EFTPaymentRequest

            For i As Integer = 0 To lEFTPaymentRequest.GetUpperBound(0)
                lEFTPR(i) = New WSCSG_Payment.EFTPaymentRequest

                ' The header is converted by BuildCsgHeaderInfoPayment, which is separate from
                ' BuildCsgHeaderInfo below because that one produces the order service's header
                ' type. A missing header or bank account leaves the proxy property unassigned.
                If lEFTPaymentRequest(i).CsgHeaderInfo IsNot Nothing Then lEFTPR(i).CsgHeaderInfo = BuildCsgHeaderInfoPayment(lEFTPaymentRequest(i).CsgHeaderInfo)
                lEFTPR(i).AccountId = lEFTPaymentRequest(i).AccountId
                If lEFTPaymentRequest(i).BankAccount IsNot Nothing Then lEFTPR(i).BankAccount = BuildEFTPaymentRequestBankAccount(lEFTPaymentRequest(i).BankAccount)
            Next

            Return lEFTPR

        Catch ex As Exception
            Throw ex
        Finally

        End Try
    End Function

    ''' <summary>
    ''' Copies bank account details from the entity to the proxy. The account type is translated
    ''' explicitly because the two enums belong to different assemblies and cannot be assigned
    ''' directly.
    ''' </summary>
    Private Function BuildEFTPaymentRequestBankAccount(lEFTPaymentRequestBankAccount As DraviVio.CommonEntities.Library.EntityEBSServices.EFTPaymentRequestBankAccount) As WSCSG_Payment.EFTPaymentRequestBankAccount
        Try
            Dim lWEFTPRBA As New WSCSG_Payment.EFTPaymentRequestBankAccount
            lWEFTPRBA.Number = lEFTPaymentRequestBankAccount.Number
            lWEFTPRBA.RoutingNumber = lEFTPaymentRequestBankAccount.RoutingNumber
            ' Only Checking and Savings are mapped. Any other entity value leaves the proxy Type
            ' at its default enum value instead of raising an error.
            Select Case lEFTPaymentRequestBankAccount.Type
                Case EntityEBSServices.EFTPaymentRequestBankAccountType.Checking
                    lWEFTPRBA.Type = EBSServicesProvider.WSCSG_Payment.EFTPaymentRequestBankAccountType.Checking
                Case EntityEBSServices.EFTPaymentRequestBankAccountType.Savings
                    lWEFTPRBA.Type = EBSServicesProvider.WSCSG_Payment.EFTPaymentRequestBankAccountType.Savings
            End Select
            lWEFTPRBA.Amount = lEFTPaymentRequestBankAccount.Amount
            lWEFTPRBA.Source = lEFTPaymentRequestBankAccount.Source
            Return lWEFTPRBA

        Catch ex As Exception
            Throw ex
        Finally

        End Try
    End Function

    ''' <summary>
    ''' Builds the header for the order service from the entity header by copying Region,
    ''' RoutingArea and ConversationId. No other header fields are set.
    ''' </summary>
    Private Function BuildCsgHeaderInfo(lCsgHeaderInfo As DraviVio.CommonEntities.Library.EntityEBSServices.CsgHeaderInfo) As WSCSG_Order.CsgHeaderInfo
        Try
            Dim lCHI As New WSCSG_Order.CsgHeaderInfo
            lCHI.Region = lCsgHeaderInfo.Region
            lCHI.RoutingArea = lCsgHeaderInfo.RoutingArea
            lCHI.ConversationId = lCsgHeaderInfo.ConversationId
            Return lCHI

        Catch ex As Exception
            Throw ex
        Finally

        End Try
    End Function

    ''' <summary>
    ''' Converts an order service Result into the entity Result. It copies the reference,
    ''' description, timestamp, source and server fields, and maps the nested exception info, status
    ''' messages and both enums.
    ''' </summary>
    Private Function BuildResult(lResult As WSCSG_Order.Result) As DraviVio.CommonEntities.Library.EntityEBSServices.Result
        Dim lR As New DraviVio.CommonEntities.Library.EntityEBSServices.Result
        Try
            ' Exception info and status messages are optional. Each is converted only when the
            ' service returned it, and is otherwise left unassigned on the entity.
            If Not lResult.ExceptionInfo Is Nothing Then lR.ExceptionInfo = BuildResultExceptionInfo(lResult.ExceptionInfo)
            If Not lResult.StatusMessages Is Nothing Then lR.StatusMessages = BuildCsgStatusMessage(lResult.StatusMessages)
            lR.ReferenceCode = lResult.ReferenceCode
            lR.Description = lResult.Description
            lR.DateTime = lResult.DateTime
            lR.Source = lResult.Source
            lR.Server = lResult.Server
            ' Only Warn and Error are translated. Any other proxy result type leaves the entity
            ' Type at its default value.
            Select Case lResult.Type
                Case EBSServicesProvider.WSCSG_Order.ResultType.Warn
                    lR.Type = EntityEBSServices.ResultType.Warn
                Case EBSServicesProvider.WSCSG_Order.ResultType.Error
                    lR.Type = EntityEBSServices.ResultType.Error
            End Select
            ' Six return codes are mapped one to one: Success, Error, Failure,
            ' UnprocessableRequest, SecurityError and MissingData. An unlisted code leaves the
            ' entity ReturnCode at its default.
            Select Case lResult.ReturnCode
                Case EBSServicesProvider.WSCSG_Order.ResultReturnCode.Success
                    lR.ReturnCode = EntityEBSServices.ResultReturnCode.Success
                Case EBSServicesProvider.WSCSG_Order.ResultReturnCode.[Error]
                    lR.ReturnCode = EntityEBSServices.ResultReturnCode.[Error]
                Case EBSServicesProvider.WSCSG_Order.ResultReturnCode.Failure
                    lR.ReturnCode = EntityEBSServices.ResultReturnCode.Failure
                Case EBSServicesProvider.WSCSG_Order.ResultReturnCode.UnprocessableRequest
                    lR.ReturnCode = EntityEBSServices.ResultReturnCode.UnprocessableRequest
                Case EBSServicesProvider.WSCSG_Order.ResultReturnCode.SecurityError
                    lR.ReturnCode = EntityEBSServices.ResultReturnCode.SecurityError
                Case EBSServicesProvider.WSCSG_Order.ResultReturnCode.MissingData
                    lR.ReturnCode = EntityEBSServices.ResultReturnCode.MissingData
            End Select
            Return lR

        Catch ex As Exception
            Throw ex
        Finally

        End Try
    End Function

    ''' <summary>
    ''' Copies the service's exception type, message, stack trace and code into a new entity object.
    ''' BuildResult calls it only when ExceptionInfo is present.
    ''' </summary>
    Private Function BuildResultExceptionInfo(lResultExceptionInfo As WSCSG_Order.ResultExceptionInfo) As DraviVio.CommonEntities.Library.EntityEBSServices.ResultExceptionInfo
        Dim lREI As New DraviVio.CommonEntities.Library.EntityEBSServices.ResultExceptionInfo
        Try
            lREI.Type = lResultExceptionInfo.Type
            lREI.Message = lResultExceptionInfo.Message
            lREI.StackTrace = lResultExceptionInfo.StackTrace
            lREI.Code = lResultExceptionInfo.Code
            Return lREI
        Catch ex As Exception
            Throw ex
        Finally

        End Try
    End Function

    ''' <summary>
    ''' Turns the array of status messages into entity messages, copying Code and Message for each
    ''' element in order.
    ''' </summary>
    Private Function BuildCsgStatusMessage(lCsgStatusMessage() As WSCSG_Order.CsgStatusMessage) As DraviVio.CommonEntities.Library.EntityEBSServices.CsgStatusMessage()
        Try
            ' An empty array gives bound -1 and an empty result. A Nothing element inside the
            ' array would fail on the property read in the loop.
            Dim lCSM(lCsgStatusMessage.GetUpperBound(0)) As DraviVio.CommonEntities.Library.EntityEBSServices.CsgStatusMessage

            For i As Integer = 0 To lCsgStatusMessage.GetUpperBound(0)
                lCSM(i) = New DraviVio.CommonEntities.Library.EntityEBSServices.CsgStatusMessage

                lCSM(i).Code = lCsgStatusMessage(i).Code
                lCSM(i).Message = lCsgStatusMessage(i).Message
            Next

            Return lCSM

        Catch ex As Exception
            Throw ex
        Finally

        End Try
    End Function

    ''' <summary>
    ''' Converts each order returned by the order service into an entity OrderInfo. It copies
    ''' customer, address, order and date fields, translates the class and status enums, and
    ''' delegates each optional nested collection to its own builder.
    ''' </summary>
    Private Function BuildOrderInfo(lOrderInfo() As WSCSG_Order.OrderInfo) As DraviVio.CommonEntities.Library.EntityEBSServices.OrderInfo()
        Try
            Dim lOI(lOrderInfo.GetUpperBound(0)) As DraviVio.CommonEntities.Library.EntityEBSServices.OrderInfo

            For i As Integer = 0 To lOrderInfo.GetUpperBound(0)
                lOI(i) = New DraviVio.CommonEntities.Library.EntityEBSServices.OrderInfo

                lOI(i).CustomerId = lOrderInfo(i).CustomerId
                lOI(i).Salutation = lOrderInfo(i).Salutation
                lOI(i).FirstName = lOrderInfo(i).FirstName
                lOI(i).MiddleInitial = lOrderInfo(i).MiddleInitial
                lOI(i).LastName = lOrderInfo(i).LastName
                lOI(i).Company = lOrderInfo(i).Company
                lOI(i).LocationId = lOrderInfo(i).LocationId
                lOI(i).AddressLine1 = lOrderInfo(i).AddressLine1
                lOI(i).AddressLine2 = lOrderInfo(i).AddressLine2
                lOI(i).City = lOrderInfo(i).City
                lOI(i).State = lOrderInfo(i).State
                lOI(i).Zip = lOrderInfo(i).Zip
                lOI(i).Zip4 = lOrderInfo(i).Zip4
                lOI(i).OrderId = lOrderInfo(i).OrderId
                ' The Specified flags are copied along with their values. This follows the
                ' System.Xml.Serialization convention in which a boolean XxxSpecified tells
                ' whether Xxx was present in the message, so the entity keeps that distinction.
                lOI(i).OrderClassSpecified = lOrderInfo(i).OrderClassSpecified
                lOI(i).OrderStatusSpecified = lOrderInfo(i).OrderStatusSpecified
                lOI(i).SalesRepresentative = lOrderInfo(i).SalesRepresentative
                lOI(i).DueDate = lOrderInfo(i).DueDate
                lOI(i).CompletionDate = lOrderInfo(i).CompletionDate
                lOI(i).CompletionTime = lOrderInfo(i).CompletionTime
                lOI(i).RepeatTroubleCall = lOrderInfo(i).RepeatTroubleCall
                lOI(i).BillingDate = lOrderInfo(i).BillingDate
                ' Three order classes are mapped: Other, Repair_Service and
                ' Telephone_Technical_Support. An unlisted class leaves the entity OrderClass at
                ' its default.
                Select Case lOrderInfo(i).OrderClass
                    Case WSCSG_Order.GetOrdersOrderClass.Other
                        lOI(i).OrderClass = EntityEBSServices.GetOrdersOrderClass.Other
                    Case WSCSG_Order.GetOrdersOrderClass.Repair_Service
                        lOI(i).OrderClass = EntityEBSServices.GetOrdersOrderClass.Repair_Service
                    Case WSCSG_Order.GetOrdersOrderClass.Telephone_Technical_Support
                        lOI(i).OrderClass = EntityEBSServices.GetOrdersOrderClass.Telephone_Technical_Support
                End Select
                ' Four statuses are mapped: Completed_Pending_Billing, Invalid, Open and Closed.
                ' Any other value leaves OrderStatus at its default, which can only be told apart
                ' through OrderStatusSpecified.
                Select Case lOrderInfo(i).OrderStatus
                    Case WSCSG_Order.GetOrdersOrderStatus.Completed_Pending_Billing
                        lOI(i).OrderStatus = EntityEBSServices.GetOrdersOrderStatus.Completed_Pending_Billing
                    Case WSCSG_Order.GetOrdersOrderStatus.Invalid
                        lOI(i).OrderStatus = EntityEBSServices.GetOrdersOrderStatus.Invalid
                    Case WSCSG_Order.GetOrdersOrderStatus.Open
                        lOI(i).OrderStatus = EntityEBSServices.GetOrdersOrderStatus.Open
                    Case WSCSG_Order.GetOrdersOrderStatus.Closed
                        lOI(i).OrderStatus = EntityEBSServices.GetOrdersOrderStatus.Closed
                End Select
                ' Each nested collection is built only when present; a missing one stays
                ' unassigned on the entity.
                If Not lOrderInfo(i).LinesOfBusiness Is Nothing Then lOI(i).LinesOfBusiness = BuildOrderInfoLineOfBusiness(lOrderInfo(i).LinesOfBusiness)
                If Not lOrderInfo(i).Reasons Is Nothing Then lOI(i).Reasons = BuildOrderReason(lOrderInfo(i).Reasons)
                ' Creation and last update audits share the same builder and are converted
                ' independently, so either can be absent without affecting the other.
                If Not lOrderInfo(i).AuditCreation Is Nothing Then lOI(i).AuditCreation = BuildAudit(lOrderInfo(i).AuditCreation)
                If Not lOrderInfo(i).AuditLastUpdate Is Nothing Then lOI(i).AuditLastUpdate = BuildAudit(lOrderInfo(i).AuditLastUpdate)
                If Not lOrderInfo(i).Items Is Nothing Then lOI(i).Items = BuildOrderInfoItem(lOrderInfo(i).Items)
                If Not lOrderInfo(i).Jobs Is Nothing Then lOI(i).Jobs = BuildOrderInfoJob(lOrderInfo(i).Jobs)
                ' Resolutions is copied into a new string array rather than assigned, so the
                ' entity never holds the proxy's array instance.
                If Not lOrderInfo(i).Resolutions Is Nothing Then
                    ' The copy has the same upper bound as the source; for example, two
                    ' resolutions give indexes 0 and 1. The For Each fills it in order while x
                    ' counts up from 0.
                    Dim lStr(lOrderInfo(i).Resolutions.GetUpperBound(0)) As String
                    Dim x As Integer = 0
                    For Each xStr As String In lOrderInfo(i).Resolutions
                        lStr(x) = xStr
                        x = x + 1
                    Next
                    lOI(i).Resolutions = lStr
                End If
            Next

            Return lOI

        Catch ex As Exception
            Throw ex
        Finally

        End Try
    End Function

    ''' <summary>
    ''' Maps each line of business for an order. It translates the Type and Action enums and copies
    ''' their Specified flags.
    ''' </summary>
    Private Function BuildOrderInfoLineOfBusiness(lOrderInfoLineOfBusiness() As WSCSG_Order.OrderInfoLineOfBusiness) As DraviVio.CommonEntities.Library.EntityEBSServices.OrderInfoLineOfBusiness()
        Try
            Dim lOILOB(lOrderInfoLineOfBusiness.GetUpperBound(0)) As DraviVio.CommonEntities.Library.EntityEBSServices.OrderInfoLineOfBusiness

            For i As Integer = 0 To lOrderInfoLineOfBusiness.GetUpperBound(0)
                lOILOB(i) = New DraviVio.CommonEntities.Library.EntityEBSServices.OrderInfoLineOfBusiness

                ' Product_Bundle, Video and Data are the only types mapped. Other values keep the
                ' entity default, and TypeSpecified shows whether the service sent a type at all.
                Select Case lOrderInfoLineOfBusiness(i).Type
                    Case WSCSG_Order.LineOfBusinessType.Product_Bundle
                        lOILOB(i).Type = EntityEBSServices.LineOfBusinessType.Product_Bundle
                    Case WSCSG_Order.LineOfBusinessType.Video
                        lOILOB(i).Type = EntityEBSServices.LineOfBusinessType.Video
                    Case WSCSG_Order.LineOfBusinessType.Data
                        lOILOB(i).Type = EntityEBSServices.LineOfBusinessType.Data
                End Select
                ' The flag is copied as received and not derived from whether a case matched in
                ' the Select above.
                lOILOB(i).TypeSpecified = lOrderInfoLineOfBusiness(i).TypeSpecified
                Select Case lOrderInfoLineOfBusiness(i).Action
                    Case WSCSG_Order.OrderInfoLineOfBusinessAction.Disconnect
                        lOILOB(i).Action = EntityEBSServices.OrderInfoLineOfBusinessAction.Disconnect
                    Case WSCSG_Order.OrderInfoLineOfBusinessAction.Reconnect
                        lOILOB(i).Action = EntityEBSServices.OrderInfoLineOfBusinessAction.Reconnect
                    Case WSCSG_Order.OrderInfoLineOfBusinessAction.Add
                        lOILOB(i).Action = EntityEBSServices.OrderInfoLineOfBusinessAction.Add
                    Case WSCSG_Order.OrderInfoLineOfBusinessAction.Change
                        lOILOB(i).Action = EntityEBSServices.OrderInfoLineOfBusinessAction.Change
                    Case WSCSG_Order.OrderInfoLineOfBusinessAction.Continuing
                        lOILOB(i).Action = EntityEBSServices.OrderInfoLineOfBusinessAction.Continuing
                    Case WSCSG_Order.OrderInfoLineOfBusinessAction.Restart
                        lOILOB(i).Action = EntityEBSServices.OrderInfoLineOfBusinessAction.Restart
                    Case WSCSG_Order.OrderInfoLineOfBusinessAction.Suspend
                        lOILOB(i).Action = EntityEBSServices.OrderInfoLineOfBusinessAction.Suspend
                End Select
                lOILOB(i).ActionSpecified = lOrderInfoLineOfBusiness(i).ActionSpecified
            Next

            Return lOILOB

        Catch ex As Exception
            Throw ex
        Finally

        End Try
    End Function

    ''' <summary>
    ''' Copies each order reason's code and description into a new entity array of the same length.
    ''' </summary>
    Private Function BuildOrderReason(lOrderReason() As WSCSG_Order.OrderReason) As DraviVio.CommonEntities.Library.EntityEBSServices.OrderReason()
        Try
            Dim lOR(lOrderReason.GetUpperBound(0)) As DraviVio.CommonEntities.Library.EntityEBSServices.OrderReason

            For i As Integer = 0 To lOrderReason.GetUpperBound(0)
                lOR(i) = New DraviVio.CommonEntities.Library.EntityEBSServices.OrderReason

                lOR(i).Code = lOrderReason(i).Code
                lOR(i).Description = lOrderReason(i).Description
            Next

            Return lOR

        Catch ex As Exception
            Throw ex
        Finally

        End Try
    End Function

    ''' <summary>
    ''' Copies date, time, operator, terminal and transaction from one service audit record into a
    ''' new entity audit. It is used for both creation and last update audits.
    ''' </summary>
    Private Function BuildAudit(lAudit As WSCSG_Order.Audit) As DraviVio.CommonEntities.Library.EntityEBSServices.Audit
        Try
            Dim lA As New DraviVio.CommonEntities.Library.EntityEBSServices.Audit
            lA.Date = lAudit.Date
            lA.Time = lAudit.Time
            lA.Operator = lAudit.Operator
            lA.Terminal = lAudit.Terminal
            lA.Transaction = lAudit.Transaction
            Return lA

        Catch ex As Exception
            Throw ex
        Finally

        End Try
    End Function

    ''' <summary>
    ''' Maps order items one to one, keeping each code and billing discount with their descriptions
    ''' and the change and complete indicators.
    ''' </summary>
    Private Function BuildOrderInfoItem(lOrderInfoItem() As WSCSG_Order.OrderInfoItem) As DraviVio.CommonEntities.Library.EntityEBSServices.OrderInfoItem()
        Try
            Dim lOII(lOrderInfoItem.GetUpperBound(0)) As DraviVio.CommonEntities.Library.EntityEBSServices.OrderInfoItem

            For i As Integer = 0 To lOrderInfoItem.GetUpperBound(0)
                lOII(i) = New DraviVio.CommonEntities.Library.EntityEBSServices.OrderInfoItem

                lOII(i).Code = lOrderInfoItem(i).Code
                lOII(i).CodeDescription = lOrderInfoItem(i).CodeDescription
                lOII(i).BillingDiscount = lOrderInfoItem(i).BillingDiscount
                lOII(i).BillingDiscountDescription = lOrderInfoItem(i).BillingDiscountDescription
                lOII(i).ChangeIndicator = lOrderInfoItem(i).ChangeIndicator
                lOII(i).CompleteIndicator = lOrderInfoItem(i).CompleteIndicator
            Next

            Return lOII

        Catch ex As Exception
            Throw ex
        Finally

        End Try
    End Function

    ''' <summary>
    ''' Maps the jobs attached to an order, keeping sequence, number, type, status, class, schedule,
    ''' technician and completion date for each job.
    ''' </summary>
    Private Function BuildOrderInfoJob(lOrderInfoJob() As WSCSG_Order.OrderInfoJob) As DraviVio.CommonEntities.Library.EntityEBSServices.OrderInfoJob()
        Try
            Dim lOIJ(lOrderInfoJob.GetUpperBound(0)) As DraviVio.CommonEntities.Library.EntityEBSServices.OrderInfoJob

            For i As Integer = 0 To lOrderInfoJob.GetUpperBound(0)
                lOIJ(i) = New DraviVio.CommonEntities.Library.EntityEBSServices.OrderInfoJob

                lOIJ(i).Sequence = lOrderInfoJob(i).Sequence
                lOIJ(i).Number = lOrderInfoJob(i).Number
                ' NumberSpecified is carried over with Number so the entity still shows whether
                ' the job number was present in the response.
                lOIJ(i).NumberSpecified = lOrderInfoJob(i).NumberSpecified
                lOIJ(i).Type = lOrderInfoJob(i).Type
                lOIJ(i).Status = lOrderInfoJob(i).Status
                lOIJ(i).Class = lOrderInfoJob(i).Class
                lOIJ(i).ScheduleDate = lOrderInfoJob(i).ScheduleDate
                lOIJ(i).ScheduleTimeCode = lOrderInfoJob(i).ScheduleTimeCode
                lOIJ(i).ScheduleTimeDescription = lOrderInfoJob(i).ScheduleTimeDescription
                lOIJ(i).Technician = lOrderInfoJob(i).Technician
                lOIJ(i).CompletionDate = lOrderInfoJob(i).CompletionDate
            Next

            Return lOIJ

        Catch ex As Exception
            Throw ex
        Finally

        End Try
    End Function

    ''' <summary>
    ''' Builds the ICOMS order service header from the entity header. SiteId is the only field it
    ''' sets.
    ''' </summary>
    Private Function BuildIcomsHeaderInfo(lIcomsHeaderInfo As DraviVio.CommonEntities.Library.EntityEBSServices.IcomsHeaderInfo) As WSICOMS_Order.IcomsHeaderInfo
        Try
            Dim lW_IHI As New WSICOMS_Order.IcomsHeaderInfo
            ' Six sites are mapped by name, Site100 through Site600. Any other entity value leaves
            ' the proxy SiteId at its default enum value.
            Select Case lIcomsHeaderInfo.SiteId
                Case EntityEBSServices.SiteId.Site100
                    lW_IHI.SiteId = WSICOMS_Order.SiteId.Site100
                Case EntityEBSServices.SiteId.Site200
                    lW_IHI.SiteId = WSICOMS_Order.SiteId.Site200
                Case EntityEBSServices.SiteId.Site300
                    lW_IHI.SiteId = WSICOMS_Order.SiteId.Site300
                Case EntityEBSServices.SiteId.Site400
                    lW_IHI.SiteId = WSICOMS_Order.SiteId.Site400
                Case EntityEBSServices.SiteId.Site500
                    lW_IHI.SiteId = WSICOMS_Order.SiteId.Site500
                Case EntityEBSServices.SiteId.Site600
                    lW_IHI.SiteId = WSICOMS_Order.SiteId.Site600
            End Select

            Return lW_IHI

        Catch ex As Exception
            Throw ex
        Finally

        End Try
    End Function

#End Region

End Class
