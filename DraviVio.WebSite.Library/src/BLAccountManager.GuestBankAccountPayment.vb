' Submits a bank-account (EFT) payment for a guest through a remote EBS services proxy and picks
' the request shape by the account's billing vendor type: CSG or ICOM. Both branches follow the
' same path. They build a one-element payment array, call the provider, turn a missing or
' exception-flagged response into a thrown exception, and start a session lockout window on a
' provider exception. On success they mark the account and matching bill paid, save the manager to
' session, then email a confirmation. MyAccount resolves a vendor-specific account identifier for
' the current account, by address for CSG and by phone for ICOM.
Imports System.Web
Imports System.Web.HttpContext
Imports DraviVio.CommonEntities.Library
Imports DraviVio.CommonEntities.Library.Enumerations

Partial Public Class BLAccountManager

    Inherits DraviVio.CommonEntities.Library.AccountClient

    ''' <summary>
    ''' Makes a bank account payment for the specified amount.
    ''' </summary>
    Public Overrides Function PayByBankAccount(ByVal trackingid As String, ByVal accountNumber As String, ByVal amount As Decimal, ByVal bankName As String, ByVal routing As String, ByVal BankAccountNumber As String, ByVal accountType As BankAccountType, ByVal emailAddress As String) As IConfirmation
        ' Declared outside the Try so that the Finally block can clear the proxy reference on
        ' every exit path, including returns and rethrows.
        Dim EBSServicesProvider As IEBSServicesProvider
        Try

            ' Runs before anything below reads account or _sysPrin, so it must stay first.
            PopulateLocalVariables(trackingid)
            ' Activator.GetObject builds a .NET Remoting proxy for the URL held in application
            ' state, so no call is made until a method is invoked on it.
            EBSServicesProvider = CType(Activator.GetObject(GetType(IEBSServicesProvider), CStr(HttpContext.Current.Application("RemoteURL_EBSServicesProvider"))), IEBSServicesProvider)
            ' Only CSG and ICOM are handled, and any other vendor type skips both cases and the
            ' function returns Nothing without logging.
            Select Case account.BillingVendorType
                Case BillingVendorType.CSG
                    Dim EbsRequestCSG As New EntityEBSServices.AddEFTPaymentRequestCSG()
                    Dim EbsResponseCSG As New EntityEBSServices.AddEFTPaymentResponseCSG()

                    Dim eftRequestsCSG(0) As EntityEBSServices.EFTPaymentRequest
                    eftRequestsCSG(0) = New EntityEBSServices.EFTPaymentRequest
                    EbsRequestCSG.CsgHeaderInfo = New EntityEBSServices.CsgHeaderInfo()
                    ' A stored _sysPrin wins; otherwise the routing area is the first six
                    ' characters of the first bill's account number plus "00". For example,
                    ' "12345678901234" gives "12345600", and this needs account.Bill(0) and at
                    ' least six characters.
                    If (_sysPrin IsNot Nothing) Then
                        EbsRequestCSG.CsgHeaderInfo.RoutingArea = _sysPrin
                    Else
                        EbsRequestCSG.CsgHeaderInfo.RoutingArea = account.Bill(0).AccountNumber.Substring(0, 6) & "00"
                    End If

                    ' The CSG request takes the full caller-supplied account number, unlike the
                    ' ICOM branch, which sends only the nine-character subscriber part.
                    eftRequestsCSG(0).AccountId = accountNumber
                    eftRequestsCSG(0).BankAccount = New EntityEBSServices.EFTPaymentRequestBankAccount
                    With eftRequestsCSG(0).BankAccount
                        .Amount = amount
                        .Number = BankAccountNumber
                        .RoutingNumber = routing
                        Select Case accountType
                            Case BankAccountType.Checking
                                .Type = EntityEBSServices.EFTPaymentRequestBankAccountType.Checking
                            Case BankAccountType.Savings
                                .Type = EntityEBSServices.EFTPaymentRequestBankAccountType.Savings
                            ' Any account type other than Checking or Savings is logged and yields
                            ' Nothing instead of an exception, so the provider is never called.
                            Case Else
                                Common.LogException(New Exception("Invalid account type: " & accountType), ExceptionSeverity.Error)
                                Return Nothing
                        End Select
                    End With
                    ' The provider receives an array holding exactly one payment.
                    EbsRequestCSG.Payment = eftRequestsCSG
                    EbsResponseCSG = EBSServicesProvider.AddEFTPaymentCSG(EbsRequestCSG)

                    If (EbsResponseCSG Is Nothing) Then
                        Throw New Exception("Unable to apply payment at this time.")
                    End If

                    ' A provider-side exception always ends in a thrown exception here, which the
                    ' outer Catch logs and rethrows to the caller.
                    If EbsResponseCSG.Exception Then
                        ' Or evaluates both lookups, and if either session key is missing both are
                        ' reset. For example, with QP_LOCKOUT_WAIT_MINUTES = 15 the expiry becomes
                        ' the ticks of now plus 15 minutes, stored as a string, and the count
                        ' becomes "1". An existing window is left unchanged.
                        If (System.Web.HttpContext.Current.Session("QP_ExpireDateTime") Is Nothing Or System.Web.HttpContext.Current.Session("QP_TotalAttemptCount") Is Nothing) Then
                            HttpContext.Current.Session("QP_ExpireDateTime") = DateAndTime.Now.AddMinutes(CInt(HttpContext.Current.Application("QP_LOCKOUT_WAIT_MINUTES"))).Ticks.ToString()
                            HttpContext.Current.Session("QP_TotalAttemptCount") = "1"
                        End If
                        ' The provider's message is appended only when it is non-blank after
                        ' trimming, and the generic text is used otherwise.
                        If EbsResponseCSG.ExceptionMessage IsNot Nothing Then
                            If (EbsResponseCSG.ExceptionMessage.Trim() <> "") Then
                                Throw New Exception("Unable to apply payment at this time. " & EbsResponseCSG.ExceptionMessage & ".")
                            Else
                                Throw New Exception("Unable to apply payment at this time.")
                            End If
                        Else
                            Throw New Exception("Unable to apply payment at this time.")
                        End If
                    End If

                    If EbsResponseCSG.Result Is Nothing Then
                        Throw New Exception("Unable to apply payment at this time.")
                    End If

                    ' A non-success return code is logged and returns Nothing instead of throwing,
                    ' so callers must handle both a Nothing result and exceptions.
                    If (EbsResponseCSG.Result.ReturnCode = EntityEBSServices.ResultReturnCode.Success) Then
                        If EbsResponseCSG.Payment IsNot Nothing Then
                            ' The CSG confirmation number is the batch detail number of the first
                            ' returned payment.
                            Dim confirmation As New BLConfirmation(EbsResponseCSG.Payment(0).BatchDetailNumber, "Success")
                            account.Paid = True
                            ' Only the first bill summary whose account number equals the caller's
                            ' account number is flagged. Exit For stops after it, so duplicates
                            ' later in the list stay unpaid.
                            For Each billSummary As BLAccount.BillSummary In account.Bill
                                If (billSummary.AccountNumber = accountNumber) Then
                                    billSummary.BillPaid = True
                                    Exit For
                                End If
                            Next

                            ' Saves the manager after the paid flags are set so that session state
                            ' reflects the payment, and before the email, so a mail failure cannot
                            ' drop the saved flags.
                            SetSession("AccountManager", ValuesForSetSession)
                            SendCC_EFT_ConfirmationEmail(emailAddress, Nothing, confirmation.Number, accountNumber, amount.ToString(), BankAccountNumber)
                            Return confirmation
                        Else
                            Dim Exception As New Exception("Could not find confirmation number for pay by bank account")
                            Common.LogException(Exception, ExceptionSeverity.Error)
                            Return Nothing
                        End If
                    Else
                        Dim Exception As New Exception("Could not find account number to pay by credit card")
                        Common.LogException(Exception, ExceptionSeverity.Error)
                        Return Nothing
                    End If
                Case BillingVendorType.ICOM
                    Dim EbsRequestICOMS As New EntityEBSServices.AddEFTPaymentRequestICOMS()
                    Dim EbsResponseICOMS As New EntityEBSServices.AddEFTPaymentResponseICOMS()
                    Dim eftRequestsICOMS(0) As EntityEBSServices.EFTPayment
                    eftRequestsICOMS(0) = New EntityEBSServices.EFTPayment
                    EbsRequestICOMS.IcomsHeaderInfo = New EntityEBSServices.IcomsHeaderInfo()
                    ' The account number is split by position. For example, "1001234567890" gives
                    ' site "100", subscriber "123456789" (characters 4 to 12) and statement digit
                    ' "0". Fewer than 12 characters makes Substring throw, which is logged and
                    ' rethrown.
                    Dim SiteId As String = Left(accountNumber, 3)
                    Dim sbscrCd As String = accountNumber.Substring(3, 9)

                    ' A prefix outside the six listed values leaves the header's SiteId at
                    ' whatever the new IcomsHeaderInfo holds by default.
                    Select Case SiteId
                        Case "100"
                            EbsRequestICOMS.IcomsHeaderInfo.SiteId = EntityEBSServices.SiteId.Ajo
                        Case "200"
                            EbsRequestICOMS.IcomsHeaderInfo.SiteId = EntityEBSServices.SiteId.Corpus
                        Case "300"
                            EbsRequestICOMS.IcomsHeaderInfo.SiteId = EntityEBSServices.SiteId.Laredo
                        Case "400"
                            EbsRequestICOMS.IcomsHeaderInfo.SiteId = EntityEBSServices.SiteId.Pharr
                        Case "500"
                            EbsRequestICOMS.IcomsHeaderInfo.SiteId = EntityEBSServices.SiteId.Alice
                        Case "600"
                            EbsRequestICOMS.IcomsHeaderInfo.SiteId = EntityEBSServices.SiteId.Harlingen
                    End Select

                    eftRequestsICOMS(0).AccountID = sbscrCd
                    ' The last character is converted with CInt and checked against the
                    ' StatementCode enum. A non-digit makes CInt throw, which goes to the outer
                    ' Catch. An undefined digit is logged and returns Nothing.
                    If (System.Enum.IsDefined(GetType(EntityEBSServices.StatementCode), CType(CInt(Microsoft.VisualBasic.Right(accountNumber, 1)), EntityEBSServices.StatementCode))) Then
                        eftRequestsICOMS(0).StatementCode = CInt(Microsoft.VisualBasic.Right(accountNumber, 1))
                    Else
                        ' The logged text carries the subscriber code, not the rejected digit.
                        Common.LogException(New Exception("Invalid Statement code: " & sbscrCd), ExceptionSeverity.Error)
                        Return Nothing
                    End If

                    With eftRequestsICOMS(0)
                        .Amount = amount
                        .BankAccountNo = BankAccountNumber
                        .BankAccountRoutingNo = routing
                        Select Case accountType
                            Case BankAccountType.Checking
                                .BankAccountType = EntityEBSServices.BankAccountType.Checking
                            Case BankAccountType.Savings
                                .BankAccountType = EntityEBSServices.BankAccountType.Savings
                            Case Else
                                Common.LogException(New Exception("Invalid account type: " & accountType), ExceptionSeverity.Error)
                                Return Nothing
                        End Select
                        ' Only the ICOM request carries the bank name, and the CSG branch ignores
                        ' the bankName parameter.
                        .BankAccountName = bankName
                    End With

                    EbsRequestICOMS.EFTPayment = eftRequestsICOMS
                    EbsResponseICOMS = EBSServicesProvider.AddEFTPaymentICOMS(EbsRequestICOMS)

                    If (EbsResponseICOMS Is Nothing) Then
                        Throw New Exception("Unable to apply payment at this time.")
                    End If

                    If EbsResponseICOMS.Exception Then
                        If (System.Web.HttpContext.Current.Session("QP_ExpireDateTime") Is Nothing Or System.Web.HttpContext.Current.Session("QP_TotalAttemptCount") Is Nothing) Then
                            HttpContext.Current.Session("QP_ExpireDateTime") = DateAndTime.Now.AddMinutes(CInt(HttpContext.Current.Application("QP_LOCKOUT_WAIT_MINUTES"))).Ticks.ToString()
                            HttpContext.Current.Session("QP_TotalAttemptCount") = "1"
                        End If
                        If EbsResponseICOMS.ExceptionMessage IsNot Nothing Then
                            If (EbsResponseICOMS.ExceptionMessage.Trim() <> "") Then
                                Throw New Exception("Unable to apply payment at this time. " & EbsResponseICOMS.ExceptionMessage & ".")
                            Else
                                Throw New Exception("Unable to apply payment at this time.")
                            End If
                        Else
                            Throw New Exception("Unable to apply payment at this time.")
                        End If
                    End If

                    If EbsResponseICOMS.Result Is Nothing Then
                        Throw New Exception("Unable to apply payment at this time.")
                    End If

                    If (EbsResponseICOMS.Result.ReturnCode = EntityEBSServices.ResultReturnCode.Success) Then
                        If EbsResponseICOMS.EFTPayment IsNot Nothing Then
                            ' The ICOM confirmation number is the statement code of the first
                            ' returned payment, converted to a string.
                            Dim confirmation As New BLConfirmation(CStr(EbsResponseICOMS.EFTPayment(0).StatementCode), "Success")
                            account.Paid = True
                            For Each billSummary As BLAccount.BillSummary In account.Bill
                                If (billSummary.AccountNumber = accountNumber) Then
                                    billSummary.BillPaid = True
                                    Exit For
                                End If
                            Next

                            SetSession("AccountManager", ValuesForSetSession)
                            ' The ICOM email passes the subscriber code where the CSG branch
                            ' passes the full account number.
                            SendCC_EFT_ConfirmationEmail(emailAddress, Nothing, confirmation.Number, sbscrCd, amount.ToString(), BankAccountNumber)
                            Return confirmation
                        Else
                            Dim Exception As New Exception("Could not find confirmation number for pay by bank account")
                            Common.LogException(Exception, ExceptionSeverity.Error)
                            Return Nothing
                        End If
                    Else
                        ' On a non-success ICOM result the provider's message and stack trace are
                        ' folded into the logged text, and Nothing is returned.
                        Dim Exception As New Exception("Pay by bank Account failed with the reason:" & EbsResponseICOMS.ExceptionMessage & " - " & EbsResponseICOMS.ExceptionStackTrace)
                        Common.LogException(Exception, ExceptionSeverity.Error)
                        Return Nothing
                    End If
            End Select

        Catch ex As Exception
            ' Every exception raised in either branch, including the ones built from provider
            ' responses above, is logged once here and then rethrown to the caller.
            Common.LogException(ex, ExceptionSeverity.Error)
            Throw ex
        Finally
            EBSServicesProvider = Nothing
        End Try

    End Function

    ''' <summary>
    ''' Returns an account identifier for the current account by searching the billing vendor. CSG
    ''' is searched by the account's street address and ICOM by its phone number. Failures to find
    ''' one account are logged and return Nothing, and other exceptions are rethrown without
    ''' logging.
    ''' </summary>
    Private Function MyAccount() As String
        Dim EBSServicesProvider As IEBSServicesProvider
        Try
            Select Case account.BillingVendorType
                Case BillingVendorType.CSG
                    ' The proxy is created only in the CSG case, so in the ICOM case
                    ' EBSServicesProvider stays Nothing until Finally.
                    Dim ebsRequest As New EntityEBSServices.AccountCriteriaCSG
                    EBSServicesProvider = CType(Activator.GetObject(GetType(IEBSServicesProvider), CStr(HttpContext.Current.Application("RemoteURL_EBSServicesProvider"))), IEBSServicesProvider)
                    Dim addressItem As New EntityEBSServices.AccountCriteriaCustomerAddress
                    With addressItem
                        .AddressLine1 = account.Address.Street1
                        .AddressLine2 = account.Address.Street2
                        .City = account.Address.City
                        .State = account.Address.State
                        .ZipCode = account.Address.Zip
                    End With

                    ' ItemElementName tells the request that its Item is a customer address rather
                    ' than another kind of search criterion.
                    ebsRequest.Item = addressItem
                    ebsRequest.ItemElementName = EntityEBSServices.ItemChoiceTypeCSG.CustomerAddress
                    Dim getAccountRequest As New EntityEBSServices.GetAccountsRequestCSG(Nothing, ebsRequest)
                    Dim getAccountResponse As EntityEBSServices.GetAccountsResponseCSG = EBSServicesProvider.GetAccountsFromCSG(getAccountRequest)

                    ' When Accounts is Nothing, control falls out of the Select and the function
                    ' returns Nothing without logging.
                    If (getAccountResponse.Accounts IsNot Nothing) Then
                        ' A count other than one, including an empty array, is treated as
                        ' ambiguous: it is logged with the address and returns Nothing.
                        If (getAccountResponse.Accounts.Length = 1) Then 'we find single account

                            ' Ids longer than seven characters are cut to their last seven. For
                            ' example, "8123456789" gives "3456789", and shorter ids are returned
                            ' as is.
                            If (Len(getAccountResponse.Accounts(0).AccountId) > 7) Then
                                Return Microsoft.VisualBasic.Right(getAccountResponse.Accounts(0).AccountId, 7)
                            Else
                                Return getAccountResponse.Accounts(0).AccountId
                            End If
                        Else 'can not identify what customer need to be pay
                            Common.LogException(New Exception("Account Manager: Pay By Credit Card - My Account returns multiple accounts for address: " & addressItem.AddressLine1 & " - " & addressItem.AddressLine2 & " - " & addressItem.ZipCode), ExceptionSeverity.Error)
                            Return Nothing
                        End If
                    End If

                Case BillingVendorType.ICOM
                    Dim serviceability As List(Of IAccount.IBill)
                    Dim vendorType As BillingVendorType
                    Dim sbscrCd As String
                    Dim errorMessage As String = ""
                    Dim errorCode As String = ""
                    Dim errorDescription As String = ""
                    Dim errorRecommendedAction As String = ""
                    Dim errorValues As String = ""

                    ' The vendor type and error strings are passed in but never read afterward,
                    ' and only the returned list decides the outcome.
                    serviceability = GetServiceabilityByTelephoneeNumber(account.Phone, vendorType, errorMessage, errorCode, errorDescription, errorRecommendedAction, errorValues)
                    Dim homePhoneFound As Boolean = If(serviceability IsNot Nothing AndAlso serviceability.Count > 0, True, False)
                    ' A non-empty result continues past the If, and a Nothing or empty list is
                    ' logged and returns Nothing.
                    If (homePhoneFound) Then

                    Else
                        Common.LogException(New Exception("Account Manager: Pay By Credit Card - My Account returns multiple accounts: " & account.Phone), ExceptionSeverity.Error)
                        Return Nothing
                    End If
                    ' The list is known to be non-empty here, and only its first bill is used.
                    Dim location As IAccount.IBill = serviceability.Item(0)
                    ' Uses the same positional split as PayByBankAccount: characters 4 to 12 of
                    ' the bill's account number form the subscriber code, and an account number
                    ' shorter than 12 characters throws.
                    sbscrCd = location.AccountNumber.Substring(3, 9)

                    Return sbscrCd
            End Select
        Catch ex As Exception
            ' Rethrown without logging, so the caller decides how to record the failure.
            Throw ex
        Finally
            EBSServicesProvider = Nothing
        End Try

    End Function

End Class
