' Changes a member's primary email address and takes credit-card payments through remote service
' providers, then mirrors each successful change in the cached account and saves it back to the
' session. Each public method first calls PopulateLocalVariables with the tracking id, which has
' to come before any use of account or _sysPrin. Each method then gets a remoting proxy with
' Activator.GetObject, using a URL kept in application state. A card payment goes one of two ways,
' depending on the account's billing vendor type. Either way, a successful payment marks the
' account paid, saves session state and sends a best-effort confirmation email through
' SendCC_EFT_ConfirmationEmail.
Imports System.Text
Imports System.Web
Imports System.Web.Caching
Imports DraviVio.CommonEntities.Library
Imports DraviVio.CommonEntities.Library.Enumerations
Imports DraviVio.CommonEntities.Library.Security
Imports DraviVio.CommonEntities.Library.EntityWorkorder
Imports DraviVio.CommonEntities.Library.EntityMemberServices
Imports DraviVio.CommonEntities.Library.EntityEBSServices

Partial Public Class BLAccountManager
    Inherits AccountClient

#Region "Local Vars"

#End Region

    ''' <summary>
    ''' Returns True when the remote call reports no exception, even if no cached email matched.
    ''' Returns False after a remote failure, storing a user-facing message for the caller. Local
    ''' exceptions are logged and rethrown.
    ''' </summary>
    Public Overrides Function ChangePrimaryEmail(ByVal trackingid As String, ByVal emailID As String) As Boolean

        Dim theRequest As New ChangeMSEmailToPrimaryRequest()
        Dim theResponse As New TheCommonResponse()

        Try

            ' Loads account and the other session-backed fields for this tracking id, so
            ' account.LoginID below is filled in.
            PopulateLocalVariables(trackingid)

            theRequest.csrlogin = CSRLOGIN
            theRequest.csrpassword = CSRPASSWORD
            theRequest.userName = account.LoginID
            theRequest.emailAddress = emailID

            ' The URL comes from application state, so a missing or wrong setting fails here and
            ' goes to the catch block.
            Dim prov As IMemberServicesProvider = CType(Activator.GetObject(GetType(IMemberServicesProvider), CStr(HttpContext.Current.Application("RemoteURL_MemberServicesProvider"))), IMemberServicesProvider)
            theResponse = prov.ChangeMSEmailToPrimary(theRequest)

            ' The cached account is updated only after the remote change succeeds, so the session
            ' never shows a primary address the service rejected.
            If Not theResponse.Exception Then

                If account IsNot Nothing Then
                    If account.Person IsNot Nothing Then
                        If account.Person.MSPackageInfo IsNot Nothing Then
                            For Each pkg As IAccount.IMember.IMemberServicePackageInfo In account.Person.MSPackageInfo
                                ' A package with no email list is skipped rather than treated as
                                ' an error.
                                If pkg.emailsField Is Nothing Then Continue For

                                ' Tracks whether the new primary address exists in this package,
                                ' so the other addresses are demoted only in the package that
                                ' holds it.
                                Dim bDidThisRun1 As Boolean = False

                                For Each eml As BLAccount.BLMember.BLMSEmailInfo In pkg.emailsField

                                    If eml.FullEmailAddressField = emailID Then
                                        eml.IsParentEAddressField = True
                                        eml.hOHStatusField = "P"
                                        bDidThisRun1 = True
                                    End If

                                Next

                                ' If a package lacks the address, its existing primary ("P")
                                ' entries are left alone. This stops a package from ending up with
                                ' no primary at all.
                                If bDidThisRun1 Then

                                    For Each eml As BLAccount.BLMember.BLMSEmailInfo In pkg.emailsField

                                        If eml.FullEmailAddressField <> emailID Then
                                            eml.IsParentEAddressField = False
                                            eml.hOHStatusField = "C"
                                        End If

                                    Next

                                    ' Saves the changed account to the session once for each
                                    ' package that changed, so later requests see the new "P"/"C"
                                    ' statuses.
                                    Me.SetSession("AccountManager", Me.ValuesForSetSession)
                                End If

                            Next
                        End If
                    End If
                End If

                Return True
            Else
                Dim bDidErrorHappen As Boolean = True
                ' True is compared with whether friendly messages exist, so the service's friendly
                ' text is used when it is present. Otherwise the generic apology is used.
                If bDidErrorHappen = (theResponse.DraviVio_Friendly_Messages IsNot Nothing) Then
                    _LastCCOMDisplayFriendlyExceptionMessage = theResponse.DraviVio_Friendly_Messages
                Else
                    _LastCCOMDisplayFriendlyExceptionMessage = "Sorry, we're unable to take your request at this time."
                End If

                ' Saves the session even on failure, so the stored friendly message outlasts this
                ' request.
                Me.SetSession("AccountManager", Me.ValuesForSetSession)

                Common.LogException(New Exception("Account Manager -Change Primary Email failed as:" & theResponse.ExceptionMessage), ExceptionSeverity.Normal)
                Return False
            End If

        Catch ex As Exception
            Common.LogException(ex, ExceptionSeverity.Normal)
            ' Every exception is logged before it goes back to the caller, so callers don't need
            ' to log it again.
            Throw ex
        Finally

            theRequest = Nothing
            theResponse = Nothing
        End Try

    End Function

    ''' <summary>
    ''' Returns a BLConfirmation on success. Returns Nothing for input this code rejects, such as a
    ''' missing account number or an unsupported card type or statement code. A billing vendor type
    ''' outside the two handled cases falls through the Select and also returns Nothing. Remote
    ''' failures are thrown as exceptions carrying a user-readable message.
    ''' </summary>
    Public Overrides Function PayByCreditCard(ByVal trackingid As String, ByVal accountNumber As String, ByVal amount As System.Decimal, ByVal nameOnCard As String, ByVal cardType As Enumerations.CreditCardType, ByVal cardNumber As String, ByVal expDate As System.DateTime, ByVal emailAddress As String) As IConfirmation

        Try
            PopulateLocalVariables(trackingid)

            Dim prov As IEBSServicesProvider = CType(Activator.GetObject(GetType(IEBSServicesProvider), CStr(HttpContext.Current.Application("RemoteURL_EBSServicesProvider"))), IEBSServicesProvider)

            Dim sb As New StringBuilder

            ' Checked before account.BillingVendorType is read, so a missing number never reaches
            ' either vendor request.
            If accountNumber Is Nothing Then
                BLCommon.LogException(New Exception("Could not find account number to pay by credit card"), ExceptionSeverity.Severe)
                Return Nothing
            End If

            Select Case account.BillingVendorType
                Case BillingVendorType.CSC_CSG
                    Dim addCardPayRequest As New AddCardPaymentRequestCSG
                    Dim addCardPayResponse As New AddCardPaymentResponseCSG

                    ' The request carries an array of payments, but only one element is ever built
                    ' and sent.
                    Dim pmtReq(0) As CardPaymentRequest
                    Dim crdReq As CardPaymentRequestCreditCard

                    pmtReq(0) = New CardPaymentRequest()
                    addCardPayRequest.CsgHeaderInfo = New CsgHeaderInfo()

                    ' With no stored system/principal value, the routing area comes from the first
                    ' bill's account number. For example, "1234567890" gives "123456" & "00" =
                    ' "12345600". That first bill's number must be at least six characters long.
                    If _sysPrin IsNot Nothing Then
                        addCardPayRequest.CsgHeaderInfo.RoutingArea = _sysPrin
                    Else
                        addCardPayRequest.CsgHeaderInfo.RoutingArea = account.Bill(0).AccountNumber.Substring(0, 6) & "00"
                    End If

                    pmtReq(0).AccountId = accountNumber
                    pmtReq(0).CreditCard = New CardPaymentRequestCreditCard()
                    pmtReq(0).Source = "WEB"

                    crdReq = pmtReq(0).CreditCard
                    crdReq.Amount = amount
                    ' CStr formats the date using the current culture, so the text sent depends on
                    ' the server's regional settings.
                    crdReq.ExpirationDate = CStr(expDate)

                    crdReq.Number = cardNumber

                    ' This vendor accepts Amex, MasterCard, Visa and Discover. Any other card
                    ' type, including DinersClub, is logged and returns Nothing before the remote
                    ' call.
                    Select Case cardType
                        Case Enumerations.CreditCardType.AmericanExpress
                            crdReq.Type = CardPaymentRequestCreditCardType.Amex
                        Case Enumerations.CreditCardType.Master
                            crdReq.Type = CardPaymentRequestCreditCardType.MasterCard
                        Case Enumerations.CreditCardType.Visa
                            crdReq.Type = CardPaymentRequestCreditCardType.Visa
                        Case Enumerations.CreditCardType.Discover
                            crdReq.Type = CardPaymentRequestCreditCardType.Discover
                        Case Else
                            BLCommon.LogException(New Exception("Invalid card type: " & cardType), ExceptionSeverity.Severe)
                            Return Nothing
                    End Select

                    crdReq = Nothing

                    addCardPayRequest.Payment = pmtReq

                    'Call Ebill
                    addCardPayResponse = prov.AddCardPaymentCSG(addCardPayRequest)

                    If addCardPayResponse.Exception Then

                        ' Starts a quick-pay lockout window on the first failure only. The expiry
                        ' is stored as ticks of now plus the configured wait minutes, and the
                        ' attempt count starts at "1". Later failures leave both values as they
                        ' are.
                        If HttpContext.Current.Session("QP_ExpireDateTime") Is Nothing Or HttpContext.Current.Session("QP_TotalAttemptCount") Is Nothing Then
                            HttpContext.Current.Session("QP_ExpireDateTime") = Now.AddMinutes(CInt(HttpContext.Current.Application("QP_LOCKOUT_WAIT_MINUTES"))).Ticks.ToString()
                            HttpContext.Current.Session("QP_TotalAttemptCount") = "1"
                        End If

                        ' Appends the service's message only when it has visible text, so the user
                        ' never sees a dangling ". ." suffix.
                        If addCardPayResponse.ExceptionMessage IsNot Nothing Then
                            If addCardPayResponse.ExceptionMessage.Trim() <> "" Then
                                Throw New Exception("Unable to apply payment at this time. " & addCardPayResponse.ExceptionMessage & ".")
                            Else
                                Throw New Exception("Unable to apply payment at this time.")
                            End If
                        Else
                            Throw New Exception("Unable to apply payment at this time.")
                        End If

                    Else
                        If addCardPayResponse.Result.ReturnCode = EntityEBSServices.ResultReturnCode.Success Then
                            If addCardPayResponse.Payment IsNot Nothing Then
                                ' The confirmation number and message come from the authorization
                                ' on the first returned payment, which matches the single payment
                                ' sent.
                                Dim confirmation As New BLConfirmation(addCardPayResponse.Payment(0).Authorization.Number, addCardPayResponse.Payment(0).Authorization.Response)

                                ' Marks the whole account as paid, then flags only the first bill
                                ' whose account number matches the one paid.
                                account.Paid = True

                                'Temp
                                For Each b As BLAccount.BillSummary In account.Bill
                                    If b.AccountNumber = accountNumber Then
                                        b.BillPaid = True
                                        Exit For
                                    End If
                                Next

                                ' Saves the paid flags to the session so later pages in this
                                ' session show the bill as paid.
                                Me.SetSession("AccountManager", Me.ValuesForSetSession)

                                sb.Append("Your Payment Confirmation Number: " & confirmation.Number)
                                sb.Append(Chr(13) & Chr(10))

                                sb.Append(confirmation.Message)
                                sb.Append(Chr(13) & Chr(10))

                                ' The full account number is passed in, and the email keeps only
                                ' its last five characters.
                                SendCC_EFT_ConfirmationEmail(emailAddress, nameOnCard, confirmation.Number, accountNumber, amount.ToString, cardNumber)

                                Return confirmation
                            Else
                                BLCommon.LogException(New Exception("Could not find confirmation number for pay by credit card"), ExceptionSeverity.Severe)
                                Return Nothing
                            End If
                        Else
                            BLCommon.LogException(New Exception("Could not find account number to pay by credit card"), ExceptionSeverity.Severe)
                            Return Nothing
                        End If
                    End If

                Case BillingVendorType.CCOM_ICOMS
                    Dim addCardPayRequest As New AddCardPaymentRequestICOMS
                    Dim addCardPayResponse As New AddCardPaymentResponseICOMS

                    Dim pmtReq(0) As CardPayment
                    Dim crdReq As CardPayment

                    pmtReq(0) = New CardPayment()
                    addCardPayRequest.IcomsHeaderInfo = New IcomsHeaderInfo()

                    ' The site is chosen from the first three digits. For example, "2001234567891"
                    ' gives "200", then account id "123456789" and statement code 1. A prefix
                    ' outside 100–600 leaves SiteId as the new header set it.
                    Dim icomsHeader As String = Left(accountNumber, 3)

                    Select Case icomsHeader

                        Case "100"
                            addCardPayRequest.IcomsHeaderInfo.SiteId = SiteId.City_of_Millen
                        Case "200"
                            addCardPayRequest.IcomsHeaderInfo.SiteId = SiteId.City_of_Orangeburg
                        Case "300"
                            addCardPayRequest.IcomsHeaderInfo.SiteId = SiteId.Collierville
                        Case "400"
                            addCardPayRequest.IcomsHeaderInfo.SiteId = SiteId.Midtown_Of_Atlanta
                        Case "500"
                            addCardPayRequest.IcomsHeaderInfo.SiteId = SiteId.Town_of_Seneca
                        Case "600"
                            addCardPayRequest.IcomsHeaderInfo.SiteId = SiteId.Town_of_Sharpsburg
                    End Select

                    ' Takes the nine characters after the prefix. A number shorter than twelve
                    ' characters throws here, and the catch block below logs and rethrows that
                    ' exception.
                    Dim accountID As String = accountNumber.Substring(3, 9)

                    pmtReq(0).AccountID = accountID

                    Dim sc As String = Right(accountNumber, 1)

                    ' The last character must convert to an integer that is a defined
                    ' StatementCode. A defined code is sent as is, and an undefined one is logged
                    ' and returns Nothing.
                    If [Enum].IsDefined(GetType(StatementCode), CType(CInt(Right(accountNumber, 1)), StatementCode)) Then
                        pmtReq(0).StatementCode = CInt(Right(accountNumber, 1))
                    Else
                        BLCommon.LogException(New Exception("Invalid Statement code: " & accountID), ExceptionSeverity.Severe)
                        Return Nothing
                    End If

                    crdReq = pmtReq(0)
                    crdReq.Amount = amount
                    crdReq.CCExpirationDate = expDate
                    crdReq.CCNumber = cardNumber
                    crdReq.CCName = nameOnCard

                    ' This vendor accepts DinersClub but not Discover, which is the reverse of the
                    ' other branch's list.
                    Select Case cardType
                        Case Enumerations.CreditCardType.AmericanExpress
                            crdReq.CreditCardType = EntityEBSServices.CreditCardType.Amex
                        Case Enumerations.CreditCardType.Master
                            crdReq.CreditCardType = EntityEBSServices.CreditCardType.MasterCard
                        Case Enumerations.CreditCardType.Visa
                            crdReq.CreditCardType = EntityEBSServices.CreditCardType.Visa
                        Case Enumerations.CreditCardType.DinersClub
                            crdReq.CreditCardType = EntityEBSServices.CreditCardType.DinersClub
                        Case Else
                            BLCommon.LogException(New Exception("Invalid card type: " & cardType), ExceptionSeverity.Severe)
                            Return Nothing
                    End Select

                    crdReq = Nothing

                    addCardPayRequest.CardPayment = pmtReq

                    'Call Ebill
                    addCardPayResponse = prov.AddCardPaymentICOMS(addCardPayRequest)

                    ' Unlike the other vendor's branch, this one guards against a null response
                    ' and a null Result before reading their members.
                    If addCardPayResponse Is Nothing Then
                        Throw New Exception("Unable to apply payment at this time.")
                    End If

                    If addCardPayResponse.Exception Then

                        If HttpContext.Current.Session("QP_ExpireDateTime") Is Nothing Or HttpContext.Current.Session("QP_TotalAttemptCount") Is Nothing Then
                            HttpContext.Current.Session("QP_ExpireDateTime") = Now.AddMinutes(CInt(HttpContext.Current.Application("QP_LOCKOUT_WAIT_MINUTES"))).Ticks.ToString()
                            HttpContext.Current.Session("QP_TotalAttemptCount") = "1"
                        End If

                        If addCardPayResponse.ExceptionMessage IsNot Nothing Then
                            If addCardPayResponse.ExceptionMessage.Trim() <> "" Then
                                Throw New Exception("Unable to apply payment at this time. " & addCardPayResponse.ExceptionMessage & ".")
                            Else
                                Throw New Exception("Unable to apply payment at this time.")
                            End If
                        Else
                            Throw New Exception("Unable to apply payment at this time.")
                        End If

                    Else

                        If addCardPayResponse.Result Is Nothing Then
                            Throw New Exception("Unable to apply payment at this time.")
                        End If

                        If addCardPayResponse.Result.ReturnCode = EntityEBSServices.ResultReturnCode.Success Then
                            If addCardPayResponse.CardPayment IsNot Nothing Then
                                ' Here the confirmation number is the authorization transaction id
                                ' and the message is the auth message, both taken from the first
                                ' returned payment.
                                Dim confirmation As New BLConfirmation(addCardPayResponse.CardPayment(0).AuthTransactionID, addCardPayResponse.CardPayment(0).AuthMessage)

                                account.Paid = True

                                'Temp
                                For Each b As BLAccount.BillSummary In account.Bill
                                    If b.AccountNumber = accountNumber Then
                                        b.BillPaid = True
                                        Exit For
                                    End If
                                Next

                                Me.SetSession("AccountManager", Me.ValuesForSetSession)

                                ' Only the nine-character account id is passed, so the email shows
                                ' its last five characters.
                                SendCC_EFT_ConfirmationEmail(emailAddress, nameOnCard, confirmation.Number, accountID, amount.ToString, cardNumber)

                                Return confirmation
                            Else
                                BLCommon.LogException(New Exception("Could not find confirmation number for pay by credit card"), ExceptionSeverity.Severe)
                                Return Nothing
                            End If
                        Else
                            ' A response with no exception flag but a non-success return code is
                            ' turned into an exception carrying the service's message.
                            Throw New Exception(addCardPayResponse.ExceptionMessage)

                        End If
                    End If

            End Select

        Catch e As Exception
            ' Payment failures, including the deliberate throws above, are logged as severe and
            ' then rethrown to the page.
            BLCommon.LogException(e, ExceptionSeverity.Severe)
            Throw e
        End Try

    End Function


    ''' <summary>
    ''' Fills the application-level email template with the payment details and sends it through the
    ''' support provider. Nothing happens when the template or the recipient address is blank.
    ''' </summary>
    Private Sub SendCC_EFT_ConfirmationEmail(ByVal emailAddress As String, ByVal PayorsName As String, ByVal ConfirmationNumber As String, ByVal RennotorAccountNumber As String, ByVal PaymentAmount As String, ByVal CC_or_BA_Number As String)
        Try

            ' Because And evaluates both sides, a missing template makes ToString throw. The empty
            ' catch below swallows that exception, so no email is sent.
            If Not HttpContext.Current.Application("QUICKPAY_EMAIL_MESSAGE") Is Nothing And HttpContext.Current.Application("QUICKPAY_EMAIL_MESSAGE").ToString().Trim() <> "" Then
                If Not emailAddress Is Nothing AndAlso emailAddress.Trim() <> "" Then
                    Dim msg As String = HttpContext.Current.Application("QUICKPAY_EMAIL_MESSAGE")
                    Dim subject As String = HttpContext.Current.Application("QUICKPAY_EMAIL_SUBJECT")
                    Dim emailSender As String = HttpContext.Current.Application("PAYMENT_EMAIL_SENDER")

                    If Not PayorsName Is Nothing Then
                        ' The payer's name is lowercased and wrapped in a greeting plus a blank
                        ' line. A null name removes the placeholder entirely.
                        msg = msg.Replace("<NAMEONCARD>", "Dear " & PayorsName.ToLower & "," & vbCrLf & vbCrLf)
                    Else
                        msg = msg.Replace("<NAMEONCARD>", "")
                    End If

                    msg = msg.Replace("<CONFIRMATIONNUMBER>", ConfirmationNumber)
                    ' Keeps the last five characters of the account value. A value shorter than
                    ' five throws, and the catch below swallows it.
                    msg = msg.Replace("<LAST5_CCACCOUNTNUMBER>", RennotorAccountNumber.Substring(RennotorAccountNumber.Length - 5, 5))
                    msg = msg.Replace("<PAYMENTAMOUNT>", PaymentAmount.ToString())
                    ' Only the last four characters of the card number go into the email. For
                    ' example, "4111111111111111" gives "1111".
                    msg = msg.Replace("<LAST4_CARDNUMBER>", CC_or_BA_Number.Substring(CC_or_BA_Number.Length - 4, 4))

                    Dim prov As ISupportProvider = CType(Activator.GetObject(GetType(ISupportProvider), CStr(HttpContext.Current.Application("RemoteURL_SupportProvider"))), ISupportProvider)

                    ' The final argument is False and is passed unchanged to the provider's
                    ' SendEMail.
                    prov.SendEMail(emailSender, emailAddress, subject, msg, False)
                End If
            End If
        Catch ex As Exception
            'Failing to send the email should not invalidate the transaction
        End Try
    End Sub

End Class
