' Submits a one-off electronic funds transfer from a customer's bank account against the current
' service account, through a remote EBS services object looked up from a URL held in application
' state. The account's billing vendor picks between a CSG request and an ICOMS request; each is
' filled with the bank details and sent in one remote call. On success the account and the first
' matching bill are flagged paid, the manager's values are written back to session, and a
' confirmation email is sent. Service-reported errors start a session lockout window and are
' thrown, then logged and rethrown; other failures are logged and return Nothing.
Imports System.Web
Imports System.Web.UI
Imports DraviVio.CommonEntities.Library
Imports DraviVio.CommonEntities.Library.EntityEBSServices

Partial Public Class BLAccountManager
    Inherits AccountClient

    ''' <summary>
    ''' Pay by bank account.
    ''' </summary>
    ''' <param name="trackingid">WaMu tracking ID.</param>
    ''' <param name="amount">Payment amount.</param>
    ''' <param name="bankName">Name of customer's bank.</param>
    ''' <param name="routing">ABA Routing Number of bank.</param>
    ''' <param name="accountNumber">Bank account number to be charged.</param>
    ''' <param name="accountType">Type of account to be charged.</param>
    ''' <param name="emailAddress">Customer email address.</param>
    ''' <returns>Confirmation object</returns>
    Public Overrides Function PayByBankAccount(ByVal trackingid As String, ByVal amount As Decimal, ByVal bankName As String, ByVal routing As String, ByVal accountNumber As String, ByVal accountType As Enumerations.BankAccountType, ByVal emailAddress As String) As IConfirmation
        ' Request and response objects come in one pair per billing vendor; only the pair for the
        ' account's vendor is created below.
        Dim eaepr_ICOMS As EntityEBSServices.AddEFTPaymentRequestICOMS
        Dim eaepr_CSG As EntityEBSServices.AddEFTPaymentRequestCSG

        Dim eaer_ICOMS As EntityEBSServices.AddEFTPaymentResponseICOMS
        Dim eaer_CSG As EntityEBSServices.AddEFTPaymentResponseCSG

        ' eftpmt is the ICOMS payment array and eftpmtRqst the CSG one; each is sized to a single
        ' element.
        Dim eftpmt As EntityEBSServices.EFTPayment()
        Dim eftpmtRqst As EntityEBSServices.EFTPaymentRequest()

        ' These alias the single array element so its bank fields can be filled with shorter
        ' names.
        Dim eftpmtBA As EntityEBSServices.EFTPayment
        Dim eftpmtRqstBA As EntityEBSServices.EFTPaymentRequestBankAccount

        Dim ebsServ As IEBSServicesProvider
        Dim confirm As BLConfirmation

        Dim billingVendor As Enumerations.BillingVendorType

        Dim accountNumberStr As String
        Dim siteid As String
        Dim accountNumberNonSponsorKey As String

        ebsServ = Nothing
        accountNumberStr = Nothing

        ' Called before any read of Account or _sysPrin below; it sits outside the Try, so an
        ' exception here reaches the caller without being logged by this method.
        PopulateLocalVariables(trackingid)

        Try
            ' Activator.GetObject only builds a remoting proxy and does not contact the server, so
            ' a wrong URL surfaces later at AddEFTPaymentCSG or AddEFTPaymentICOMS and is handled
            ' by the Catch.
            ebsServ = CType(Activator.GetObject(GetType(IEBSServicesProvider), CType(HttpContext.Current.Application("RemoteURL_EBSServicesProvider"), String)), IEBSServicesProvider)

            ' Both vendor branches read Account.Bill(0).AccountNumber, so when no bill list exists
            ' a one-element list is built from MyAccount(); if that yields Nothing the payment is
            ' abandoned with a logged failure.
            If Account.Bill Is Nothing Then
                accountNumberStr = MyAccount()
                If accountNumberStr Is Nothing Then
                    Common.LogException(New Exception("Could not find account number to pay by bank Account"), Enumerations.ExceptionSeverity.FAILURE)
                    Return Nothing
                End If

                Account.Bill = New List(Of IAccount.IBill)
                Account.Bill.Add(New BLAccount.BillSummary(accountNumberStr))
            End If

            ' Only CSG and ICOM are handled; any other vendor falls through the Select without
            ' logging and reaches the final Return Nothing.
            billingVendor = Me.Account.BillingVendorType
            Select Case billingVendor
                Case Enumerations.BillingVendorType.CSG
                    eaepr_CSG = New EntityEBSServices.AddEFTPaymentRequestCSG
                    eaer_CSG = New EntityEBSServices.AddEFTPaymentResponseCSG
                    eftpmtRqst = New EntityEBSServices.EFTPaymentRequest(0) {}
                    eftpmtRqst(0) = New EntityEBSServices.EFTPaymentRequest()
                    eaepr_CSG.CsgHeaderInfo = New EntityEBSServices.CsgHeaderInfo

                    ' RoutingArea is _sysPrin when set, otherwise the first six characters of the
                    ' account number followed by "00": "8155123456789012" gives "81551200". A
                    ' number shorter than six characters makes Substring throw, which the Catch
                    ' logs and rethrows.
                    If _sysPrin IsNot Nothing Then eaepr_CSG.CsgHeaderInfo.RoutingArea = _sysPrin Else eaepr_CSG.CsgHeaderInfo.RoutingArea = Account.Bill(0).AccountNumber.Substring(0, 6) & "00"

                    eftpmtRqst(0).AccountId = Account.Bill(0).AccountNumber

                    eftpmtRqst(0).BankAccount = New EntityEBSServices.EFTPaymentRequestBankAccount
                    eftpmtRqstBA = eftpmtRqst(0).BankAccount

                    eftpmtRqstBA.Amount = amount
                    eftpmtRqstBA.Number = accountNumber
                    eftpmtRqstBA.RoutingNumber = routing
                    ' The site's account-type values are mapped one to one onto the service's
                    ' enum; any other value logs and returns Nothing before a request is sent.
                    Select Case accountType
                        Case Enumerations.BankAccountType.Checking : eftpmtRqstBA.Type = EntityEBSServices.EFTPaymentRequestBankAccountType.Checking
                        Case Enumerations.BankAccountType.Savings : eftpmtRqstBA.Type = EntityEBSServices.EFTPaymentRequestBankAccountType.Savings
                        Case Else
                            Common.LogException(New Exception("Invalid account type: " & accountType), Enumerations.ExceptionSeverity.FAILURE)
                            Return Nothing
                    End Select
                    ' The request already holds the bank account object, so clearing this alias
                    ' does not change what is sent.
                    eftpmtRqstBA = Nothing

                    eaepr_CSG.Payment = eftpmtRqst

                    ' The remote call itself; a transport or server failure throws here and goes
                    ' to the Catch.
                    eaer_CSG = ebsServ.AddEFTPaymentCSG(eaepr_CSG)

                    If eaer_CSG Is Nothing Then Throw New Exception("Unable to apply payment at this time.")
                    ' When the service reports an exception and either session key is missing, the
                    ' lockout window starts: both keys are rewritten, the expiry as the tick count
                    ' of now plus QP_LOCKOUT_WAIT_MINUTES and the attempt count as "1". With a
                    ' 15-minute setting at 10:00, the stored ticks are those of 10:15. Existing
                    ' values are left as they are, so the count is not incremented here.
                    If eaer_CSG.Exception Then
                        If (HttpContext.Current.Session.Item("QP_ExpireDateTime") Is Nothing) Or (HttpContext.Current.Session.Item("QP_TotalAttemptCount") Is Nothing) Then
                            HttpContext.Current.Session.Item("QP_ExpireDateTime") = (Now.AddMinutes(CType(HttpContext.Current.Application.Item("QP_LOCKOUT_WAIT_MINUTES"), Integer))).Ticks.ToString
                            HttpContext.Current.Session.Item("QP_TotalAttemptCount") = "1"
                        End If
                        ' A non-blank service message is appended to the user-facing text; a null
                        ' or whitespace-only message gives the plain text. These exceptions are
                        ' caught below, logged and rethrown.
                        If eaer_CSG.ExceptionMessage IsNot Nothing Then
                            If eaer_CSG.ExceptionMessage.Trim <> "" Then
                                Throw New Exception("Unable to apply payment at this time. " & eaer_CSG.ExceptionMessage & ".")
                            Else
                                Throw New Exception("Unable to apply payment at this time.")
                            End If
                        Else
                            Throw New Exception("Unable to apply payment at this time.")
                        End If
                    End If
                    If eaer_CSG.Result Is Nothing Then Throw New Exception("Unable to apply payment at this time.")
                    ' A non-success return code logs a failure and returns Nothing rather than
                    ' throwing, unlike the service-exception path above.
                    If eaer_CSG.Result.ReturnCode = EntityEBSServices.ResultReturnCode.Success Then
                        If eaer_CSG.Payment IsNot Nothing Then
                            ' The confirmation number is the BatchDetailNumber of the first
                            ' returned payment; an empty Payment array makes the index throw,
                            ' which the Catch logs and rethrows.
                            confirm = New BLConfirmation(eaer_CSG.Payment(0).BatchDetailNumber, "Success")
                            Account.Paid = True
                            ' A bill is marked paid only if its number equals the account number
                            ' of the first bill, which is the account that was charged.
                            For Each bill As BLAccount.BillSummary In Account.Bill
                                If bill.AccountNumber = Account.Bill(0).AccountNumber Then
                                    bill.BillPaid = True
                                    Exit For
                                End If
                            Next
                            ' Stores the updated paid flags in session so later requests see the
                            ' account as paid.
                            Me.SetSession("AccountManager", Me.ValuesForSetSession)
                            'Send confirmation notice
                            SendCC_EFT_ConfirmationEmail(emailAddress, Nothing, confirm.Number, Account.Bill(0).AccountNumber, amount.ToString, accountNumber)
                            Return confirm
                        Else
                            Common.LogException(New Exception("Could not find confirmation number for pay by bank account"), Enumerations.ExceptionSeverity.FAILURE)
                            Return Nothing
                        End If
                    Else
                        Common.LogException(New Exception("Could not find account number to pay by credit card"), Enumerations.ExceptionSeverity.FAILURE)
                        Return Nothing
                    End If

                Case Enumerations.BillingVendorType.ICOM
                    eaepr_ICOMS = New EntityEBSServices.AddEFTPaymentRequestICOMS
                    eaer_ICOMS = New EntityEBSServices.AddEFTPaymentResponseICOMS
                    eftpmt = New EntityEBSServices.EFTPayment(0) {}
                    eftpmt(0) = New EntityEBSServices.EFTPayment()
                    eaepr_ICOMS.IcomsHeaderInfo = New EntityEBSServices.IcomsHeaderInfo

                    ' ICOMS account numbers carry a three-character site prefix and the nine-digit
                    ' ICOMS account: "3001234567890001" gives site "300" and account "123456789".
                    ' A site outside 100–600 leaves SiteId unset. A number shorter than twelve
                    ' characters makes Substring throw.
                    siteid = Left(Account.Bill(0).AccountNumber, 3)
                    ' The ICOMS request carries only this nine-character account, not the full
                    ' number.
                    accountNumberNonSponsorKey = Account.Bill(0).AccountNumber.Substring(3, 9)

                    Select Case siteid
                        Case "100"
                            eaepr_ICOMS.IcomsHeaderInfo.SiteId = EntityEBSServices.SiteId._100
                        Case "200"
                            eaepr_ICOMS.IcomsHeaderInfo.SiteId = EntityEBSServices.SiteId._200
                        Case "300"
                            eaepr_ICOMS.IcomsHeaderInfo.SiteId = EntityEBSServices.SiteId._300
                        Case "400"
                            eaepr_ICOMS.IcomsHeaderInfo.SiteId = EntityEBSServices.SiteId._400
                        Case "500"
                            eaepr_ICOMS.IcomsHeaderInfo.SiteId = EntityEBSServices.SiteId._500
                        Case "600"
                            eaepr_ICOMS.IcomsHeaderInfo.SiteId = EntityEBSServices.SiteId._600
                    End Select

                    ' StatementCode is sent as 1 and comes back in the response as the
                    ' confirmation number.
                    eftpmt(0).AccountID = accountNumberNonSponsorKey
                    eftpmt(0).StatementCode = 1

                    ' Same aliasing as in the CSG branch; the array element itself is filled.
                    eftpmtBA = eftpmt(0)

                    eftpmtBA.Amount = amount
                    eftpmtBA.BankAccountNo = accountNumber
                    eftpmtBA.BankAccountRoutingNo = routing
                    Select Case accountType
                        Case Enumerations.BankAccountType.Checking : eftpmtBA.BankAccountType = EntityEBSServices.BankAccountType.Checking
                        Case Enumerations.BankAccountType.Savings : eftpmtBA.BankAccountType = EntityEBSServices.BankAccountType.Savings
                        Case Else
                            Common.LogException(New Exception("Invalid account type: " & accountType), Enumerations.ExceptionSeverity.FAILURE)
                            Return Nothing
                    End Select
                    ' Only the ICOMS request carries the bank name; the CSG branch does not use
                    ' bankName.
                    eftpmtBA.BankAccountName = bankName

                    eftpmtBA = Nothing

                    eaepr_ICOMS.EFTPayment = eftpmt

                    ' Remote call for ICOMS; failures here go to the Catch.
                    eaer_ICOMS = ebsServ.AddEFTPaymentICOMS(eaepr_ICOMS)

                    If eaer_ICOMS Is Nothing Then Throw New Exception("Unable to apply payment at this time.")
                    ' Same lockout start and message handling as the CSG branch.
                    If eaer_ICOMS.Exception Then
                        If (HttpContext.Current.Session.Item("QP_ExpireDateTime") Is Nothing) Or (HttpContext.Current.Session.Item("QP_TotalAttemptCount") Is Nothing) Then
                            HttpContext.Current.Session.Item("QP_ExpireDateTime") = (Now.AddMinutes(CType(HttpContext.Current.Application.Item("QP_LOCKOUT_WAIT_MINUTES"), Integer))).Ticks.ToString
                            HttpContext.Current.Session.Item("QP_TotalAttemptCount") = "1"
                        End If
                        If eaer_ICOMS.ExceptionMessage IsNot Nothing Then
                            If eaer_ICOMS.ExceptionMessage.Trim <> "" Then
                                Throw New Exception("Unable to apply payment at this time. " & eaer_ICOMS.ExceptionMessage & ".")
                            Else
                                Throw New Exception("Unable to apply payment at this time.")
                            End If
                        Else
                            Throw New Exception("Unable to apply payment at this time.")
                        End If
                    End If
                    If eaer_ICOMS.Result Is Nothing Then Throw New Exception("Unable to apply payment at this time.")
                    If eaer_ICOMS.Result.ReturnCode = EntityEBSServices.ResultReturnCode.Success Then
                        If eaer_ICOMS.EFTPayment IsNot Nothing Then
                            ' The confirmation number here is the first returned payment's
                            ' StatementCode converted to text, not a batch number.
                            confirm = New BLConfirmation(CStr(eaer_ICOMS.EFTPayment(0).StatementCode), "Success")
                            Account.Paid = True
                            ' As in the CSG branch, only the first bill whose number equals that
                            ' of Bill(0) is flagged, which is Bill(0) itself.
                            For Each bill As BLAccount.BillSummary In Account.Bill
                                If bill.AccountNumber = Account.Bill(0).AccountNumber Then
                                    bill.BillPaid = True
                                    Exit For
                                End If
                            Next
                            Me.SetSession("AccountManager", Me.ValuesForSetSession)
                            'Send confirmation notice
                            SendCC_EFT_ConfirmationEmail(emailAddress, Nothing, confirm.Number, accountNumberNonSponsorKey, amount.ToString, accountNumber)
                            Return confirm
                        Else
                            Common.LogException(New Exception("Could not find confirmation number for pay by bank account"), Enumerations.ExceptionSeverity.FAILURE)
                            Return Nothing
                        End If
                    Else
                        ' This branch logs the service's message and stack trace; with String
                        ' operands, + treats a Nothing value as empty, so a missing message or
                        ' trace does not throw.
                        Common.LogException(New Exception("Pay by bank Account failed with the reason:" _
                            + eaer_ICOMS.ExceptionMessage _
                            + " - " _
                            + eaer_ICOMS.ExceptionStackTrace), Enumerations.ExceptionSeverity.FAILURE)
                        Return Nothing
                    End If
            End Select

        Catch ex As Exception
            ' Every exception, including those thrown on purpose above, is logged here and then
            ' rethrown; Throw ex makes the stack trace start in this method.
            Common.LogException(ex, Enumerations.ExceptionSeverity.FAILURE)
            Throw ex
        Finally
            ' Runs on every exit path, including the returns inside the Try, and drops the local
            ' proxy reference.
            ebsServ = Nothing
        End Try

        ' Reached only when the billing vendor is neither CSG nor ICOM, since every path inside
        ' both branches returns or throws.
        Return Nothing
    End Function

End Class
