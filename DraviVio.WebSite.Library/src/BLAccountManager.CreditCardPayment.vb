Imports DraviVio.CommonEntities.Library
Imports System.Web

Partial Public Class BLAccountManager
    Inherits AccountClient

#Region " Variables/Properties/Etc "

#End Region

#Region "Make Payment Functions"

    ''' <summary>
    ''' Pays a bill by card through one of two billing back ends, chosen by
    ''' account.BillingVendorType. It fills a one-entry payment request, sends it through a remoting
    ''' proxy, and turns the authorization into a BLConfirmation. On success it marks the bill paid,
    ''' saves the session and sends the confirmation e-mail. A missing or blank response, a response
    ''' with its Exception flag set, or a missing Result throws. An unsupported card type, a non-Ok
    ''' return code or an empty payment list is logged and returns Nothing.
    ''' </summary>
    Public Overrides Function PayByCreditCard(ByVal trackingid As String, ByVal amount As Decimal, ByVal nameOnCard As String, ByVal cardType As Enumerations.CreditCardType, ByVal cardNumber As String, ByVal expDate As Date, emailAddress As String) As IConfirmation

        ' Declared outside the Try so the Finally block can reach it.
        Dim bce As IEBSServicesProvider

        Try
            Dim accountNum As String
            Dim res As IConfirmation

            ' This call runs before account is first read, as in the other methods of this class
            ' that take a tracking ID.
            PopulateLocalVariables(trackingid)

            ' GetObject only builds a proxy from the URL held in application state. The service is
            ' first contacted by the AddCardPayment call in each branch.
            bce = _
                CType(Activator.GetObject(GetType(IEBSServicesProvider), CStr(HttpContext.Current.Application("RemoteURL_EBSServicesProvider"))), IEBSServicesProvider)

            ' With no cached bills, a single-entry list is built from MyAccount(), so both
            ' branches below can rely on account.Bill(0). If no account number is found, the
            ' method logs and returns Nothing before any remote call.
            If account.Bill Is Nothing Then
                accountNum = MyAccount()
                If accountNum Is Nothing Then
                    common.LogException(New Exception("Could not find account number to pay by credit card"), Enumerations.ExceptionSeverity.Exception)
                    Return Nothing
                End If
                account.Bill = New List(Of IAccount.IBill)
                account.Bill.Add(New BLAccount.BillSummary(accountNum))
            End If

            ' Only CSG and ICOM are handled. Any other vendor type leaves the Select with no
            ' Return, so the function returns Nothing without logging.
            Select Case account.BillingVendorType

                Case Enumerations.BillingVendorType.CSG
                    Dim request As New EntityEBSServices.AddCardPaymentRequestCSG
                    Dim csgresponse As New EntityEBSServices.AddCardPaymentResponseCSG

                    ' pays(0) declares a one-element array, because VB array bounds are upper
                    ' indexes.
                    Dim pays(0) As EntityEBSServices.CardPaymentRequest
                    pays(0) = New EntityEBSServices.CardPaymentRequest
                    request.CsgHeaderInfo = New EntityEBSServices.CsgHeaderInfo

                    ' A stored _sysPrin takes precedence. Otherwise the routing area is the first
                    ' six characters plus "00", so "8155100012345678" gives "81551000". A number
                    ' shorter than six characters throws, and the outer catch logs and rethrows
                    ' it.
                    If Not _sysPrin Is Nothing Then
                        request.CsgHeaderInfo.RoutingArea = _sysPrin
                    Else
                        request.CsgHeaderInfo.RoutingArea = account.Bill(0).AccountNumber.Substring(0, 6) & "00"
                    End If

                    pays(0).AccountId = account.Bill(0).AccountNumber
                    pays(0).Source = "WEB"
                    pays(0).CreditCard = New EntityEBSServices.CardPaymentRequestCreditCard
                    With pays(0).CreditCard
                        .Amount = amount
                        .ExpirationDate = expDate
                        .Number = cardNumber
                        ' CSG accepts only these four types. Debit and any other value are logged
                        ' and end the method with Nothing before anything is sent.
                        Select Case cardType
                            Case Enumerations.CreditCardType.AmericanExpress
                                .Type = EntityEBSServices.CardPaymentRequestCreditCardType.AMERICANEXPRESS
                            Case Enumerations.CreditCardType.Discover
                                .Type = EntityEBSServices.CardPaymentRequestCreditCardType.DISCOVER
                            Case Enumerations.CreditCardType.Master
                                .Type = EntityEBSServices.CardPaymentRequestCreditCardType.MASTERCARD
                            Case Enumerations.CreditCardType.Visa
                                .Type = EntityEBSServices.CardPaymentRequestCreditCardType.VISA
                            Case Else
                                common.LogException(New Exception("Invalid card type: " & cardType), Enumerations.ExceptionSeverity.Exception)
                                Return Nothing
                        End Select
                    End With
                    request.Payment = pays
                    csgresponse = bce.AddCardPaymentCSG(request)
                    If csgresponse Is Nothing Then
                        Throw New Exception("Unable to apply payment at this time.")
                    End If
                    ' On the first failure in a session, lockout tracking is seeded. The expiry is
                    ' now plus QP_LOCKOUT_WAIT_MINUTES, stored as a tick string, so a value of 15
                    ' sets it 15 minutes ahead, and the attempt count is set to "1". When both
                    ' keys already exist, neither is changed here.
                    If csgresponse.Exception Then
                        If HttpContext.Current.Session("QP_ExpireDateTime") Is Nothing Or _
                          HttpContext.Current.Session("QP_TotalAttemptCount") Is Nothing Then
                            HttpContext.Current.Session("QP_ExpireDateTime") = _
                            Now().AddMinutes(CInt(HttpContext.Current.Application("QP_LOCKOUT_WAIT_MINUTES"))).Ticks.ToString
                            HttpContext.Current.Session("QP_TotalAttemptCount") = "1"
                        End If
                        ' A non-blank back-end message is appended with a closing period. A blank
                        ' or missing message gives the fixed text instead.
                        If Not csgresponse.ExceptionMessage Is Nothing Then
                            If csgresponse.ExceptionMessage.Trim <> "" Then
                                Throw New Exception("Unable to apply payment at this time. " & csgresponse.ExceptionMessage & ".")
                            Else
                                Throw New Exception("Unable to apply payment at this time.")
                            End If
                        Else
                            Throw New Exception("Unable to apply payment at this time.")
                        End If
                    End If
                    ' A missing Result also throws rather than returning Nothing, so the caller
                    ' sees every transport-level failure as an exception.
                    If csgresponse.Result Is Nothing Then
                        Throw New Exception("Unable to apply payment at this time.")
                    End If
                    ' A non-Ok return code does not throw. It is logged and the method returns
                    ' Nothing.
                    If csgresponse.Result.ReturnCode = EntityEBSServices.ResultReturnCode.Ok Then
                        If Not csgresponse.Payment Is Nothing Then

                            ' Only the first payment entry is read. Its authorization number
                            ' becomes the confirmation number passed to the e-mail.
                            res = New BLConfirmation(csgresponse.Payment(0).Authorization.Number, csgresponse.Payment(0).Authorization.Response)
                            account.Paid = True

                            ' Bill(0) always matches its own number, so the loop marks the first
                            ' bill paid and exits on the first pass.
                            For Each bill As BLAccount.BillSummary In account.Bill
                                If bill.AccountNumber = account.Bill(0).AccountNumber Then
                                    bill.BillPaid = True
                                    Exit For
                                End If
                            Next

                            ' The session is saved before the e-mail is sent. If the e-mail step
                            ' throws, the paid state is already cached, but the caller still
                            ' receives the exception from the outer catch.
                            SetSession("AccountManager", ValuesForSetSession)

                            'Send CC-EFT Confirmation Email
                            SendCC_EFT_ConfirmationEmail(emailAddress, nameOnCard, CType(res, BLConfirmation).Number, account.Bill(0).AccountNumber, amount.ToString, cardNumber)

                            Return res
                        Else
                            common.LogException(New Exception("Could not find confirmation number for pay by credit card"), Enumerations.ExceptionSeverity.Exception)
                            Return Nothing
                        End If
                    Else
                        common.LogException(New Exception("Could not find account number to pay by credit card"), Enumerations.ExceptionSeverity.Exception)
                        Return Nothing
                    End If

                Case Enumerations.BillingVendorType.ICOM

                    Dim request As New EntityEBSServices.AddCardPaymentRequestICOMS
                    Dim icomsresponse As New EntityEBSServices.AddCardPaymentResponseICOMS

                    Dim pays(0) As EntityEBSServices.CardPayment
                    pays(0) = New EntityEBSServices.CardPayment
                    request.IcomsHeaderInfo = New EntityEBSServices.IcomsHeaderInfo

                    ' The first three characters pick the site and the next nine form the ICOMS
                    ' account id. For example, "100123456789" gives site CT and id "123456789". A
                    ' number shorter than twelve characters throws at Substring. A prefix outside
                    ' 100 to 600 leaves SiteId at its default.
                    Dim subAcct As String = Left(account.Bill(0).AccountNumber, 3)
                    Dim accountId As String = account.Bill(0).AccountNumber.Substring(3, 9)
                    Select Case subAcct
                        Case "100"
                            request.IcomsHeaderInfo.SiteId = EntityEBSServices.SiteId.CT
                        Case "200"
                            request.IcomsHeaderInfo.SiteId = EntityEBSServices.SiteId.MA
                        Case "300"
                            request.IcomsHeaderInfo.SiteId = EntityEBSServices.SiteId.NH
                        Case "400"
                            request.IcomsHeaderInfo.SiteId = EntityEBSServices.SiteId.NJ
                        Case "500"
                            request.IcomsHeaderInfo.SiteId = EntityEBSServices.SiteId.NY
                        Case "600"
                            request.IcomsHeaderInfo.SiteId = EntityEBSServices.SiteId.VT
                    End Select
                    pays(0).AccountID = accountId
                    pays(0).StatementCode = 6

                    With pays(0)
                        .Amount = amount
                        .CCExpirationDate = expDate
                        .CCNumber = cardNumber
                        ' Only the ICOMS request carries the cardholder name. The CSG request
                        ' above sends none.
                        .CCName = nameOnCard
                        ' In this branch, Debit is sent as the Visa type. Any card type not
                        ' listed, including Visa itself, is logged and returns Nothing.
                        Select Case cardType
                            Case Enumerations.CreditCardType.AmericanExpress
                                .CreditCardType = EntityEBSServices.CreditCardType.AmericanExpress
                            Case Enumerations.CreditCardType.Discover
                                .CreditCardType = EntityEBSServices.CreditCardType.Discover
                            Case Enumerations.CreditCardType.Master
                                .CreditCardType = EntityEBSServices.CreditCardType.MasterCard
                            Case Enumerations.CreditCardType.Debit
                                .CreditCardType = EntityEBSServices.CreditCardType.Visa
                            Case Else
                                common.LogException(New Exception("Invalid card type: " & cardType), Enumerations.ExceptionSeverity.Exception)
                                Return Nothing
                        End Select
                    End With
                    request.CardPayment = pays
                    icomsresponse = bce.AddCardPaymentICOMS(request)

                    If icomsresponse Is Nothing Then
                        Throw New Exception("Unable to apply payment at this time.")
                    End If
                    ' Uses the same lockout seeding and message rules as the CSG branch.
                    If icomsresponse.Exception Then
                        If HttpContext.Current.Session("QP_ExpireDateTime") Is Nothing Or _
                          HttpContext.Current.Session("QP_TotalAttemptCount") Is Nothing Then
                            HttpContext.Current.Session("QP_ExpireDateTime") = _
                            Now().AddMinutes(CInt(HttpContext.Current.Application("QP_LOCKOUT_WAIT_MINUTES"))).Ticks.ToString
                            HttpContext.Current.Session("QP_TotalAttemptCount") = "1"
                        End If
                        If Not icomsresponse.ExceptionMessage Is Nothing Then
                            If icomsresponse.ExceptionMessage.Trim <> "" Then
                                Throw New Exception("Unable to apply payment at this time. " & icomsresponse.ExceptionMessage & ".")
                            Else
                                Throw New Exception("Unable to apply payment at this time.")
                            End If
                        Else
                            Throw New Exception("Unable to apply payment at this time.")
                        End If
                    End If
                    If icomsresponse.Result Is Nothing Then
                        Throw New Exception("Unable to apply payment at this time.")
                    End If
                    If icomsresponse.Result.ReturnCode = EntityEBSServices.ResultReturnCode.Ok Then
                        If Not icomsresponse.CardPayment Is Nothing Then

                            ' The confirmation uses the first card payment's transaction id and
                            ' message.
                            res = New BLConfirmation(icomsresponse.CardPayment(0).AuthTransactionID, icomsresponse.CardPayment(0).AuthMessage)
                            account.Paid = True

                            For Each bill As BLAccount.BillSummary In account.Bill
                                If bill.AccountNumber = account.Bill(0).AccountNumber Then
                                    bill.BillPaid = True
                                    Exit For
                                End If
                            Next

                            ' Unlike the CSG branch, the e-mail that follows receives the
                            ' nine-character accountId, not the full account number.
                            SetSession("AccountManager", ValuesForSetSession)

                            'Send CC-EFT Confirmation Email
                            SendCC_EFT_ConfirmationEmail(emailAddress, nameOnCard, CType(res, BLConfirmation).Number, accountId, amount.ToString, cardNumber)

                            Return res
                        Else
                            common.LogException(New Exception("Could not find confirmation number for pay by credit card"), Enumerations.ExceptionSeverity.Exception)
                            Return Nothing
                        End If
                    Else
                        common.LogException(New Exception("Could not find account number to pay by credit card"), Enumerations.ExceptionSeverity.Exception)
                        Return Nothing
                    End If


            End Select

        Catch ex As Exception
            ' Every exception thrown above, including the fixed "Unable to apply payment" ones, is
            ' logged here and then rethrown to the caller.
            common.LogException(ex, Enumerations.ExceptionSeverity.Exception)
            Throw ex
        Finally
            ' This only drops the local reference to the proxy. Nothing is closed or released on
            ' the remote side.
            If Not bce Is Nothing Then bce = Nothing
        End Try

    End Function

#End Region

End Class
