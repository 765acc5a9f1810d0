Imports System.Web
Imports DraviVio.CommonEntities.Library

''' <summary>What the site's account pages do with AccountManager (and the coupon pages with
''' BLAccountManager); run inside the hosted site by Site.Run, each in a session of its own.</summary>
Public Module AccountJobs

    Private Function Account() As IAccount
        Return AccountManager.Instance().GetAccount()
    End Function

    ''' <summary>Registers a login on the billing account and signs in with it.</summary>
    Private Function SignedIn(ByVal login As String, ByVal accountNumber As String) As Boolean
        AccountManager.Instance().RegisterUser(login, accountNumber, "secret1", "In what city were you born?", "Springfield", login & "@mail.example")
        Return AccountManager.Instance().SignIn(login, "secret1")
    End Function

    Public Function SignInAndOut(ByVal login As String, ByVal accountNumber As String) As String
        Dim am As AccountManager = AccountManager.Instance()
        Dim result As New List(Of String)
        result.Add(CStr(SignedIn(login, accountNumber)))
        Dim a As IAccount = Account()
        result.Add(a.LoginID & " " & a.OSSProvidedAccountNumber & " " & a.Person.FirstName & " " & a.Address.Zip & " " & a.UserStatus.ToString())
        result.Add(a.SecurityQuestion & "=" & a.SecurityAnswer)
        result.Add(String.Join(",", a.Bill.Select(Function(b) b.AccountNumber & "=" & b.Amount.ToString("0.00"))))
        result.Add(am.ValidateMyAccountIDandPW_NO_SIGN_IN(login, "secret1"))
        result.Add(CStr(am.AuthenticateLoginSecretQA(login, "In what city were you born?", "Springfield")))
        am.SignOut()
        result.Add(Account().UserStatus.ToString())
        Return String.Join("|", result)
    End Function

    ''' <summary>Signs in a CSG member: whether its account number is read as a CSG one, and the statement balance of each bill shown.</summary>
    Public Function CsgMemberBills(ByVal login As String, ByVal accountNumber As String) As String
        SignedIn(login, accountNumber)
        Return (Account().BillingVendorType = Enumerations.BillingVendorType.CSG) & "|" & String.Join(",", Account().Bill.Where(Function(b) b.DisplayBillSummary).Select(Function(b) b.AccountNumber & "=" & b.StatementBalance_CSG_ONLY.ToString("0.00")))
    End Function

    ''' <summary>Signs in from an affiliate's site: the affiliate the account keeps.</summary>
    Public Function AffiliateSignIn(ByVal login As String, ByVal accountNumber As String, ByVal affiliateID As Integer) As String
        AccountManager.Instance().RegisterUser(login, accountNumber, "secret1", "In what city were you born?", "Springfield", login & "@mail.example")
        Return AccountManager.Instance().SignIn(login, "secret1", affiliateID) & " " & Account().AffliateID
    End Function

    ''' <summary>A content author signs in as the first call of a session, then with a wrong password.</summary>
    Public Function ContentAuthorSignIn(ByVal user As String, ByVal password As String) As String
        Dim am As AccountManager = AccountManager.Instance()
        Return am.SignIn(user, password, True) & " " & am.SignIn(user, "wrong", True)
    End Function

    ''' <summary>Signs in with a wrong password the given number of times: the message and the failed attempts counted against the lockout.</summary>
    Public Function WrongPasswords(ByVal login As String, ByVal times As Integer) As String
        AccountManager.Instance().RegisterUser(login, "8155100010000123", "secret1", "In what city were you born?", "Springfield", login & "@mail.example")
        Dim signedIn As Boolean
        For i As Integer = 1 To times
            signedIn = signedIn Or AccountManager.Instance().SignIn(login, "wrong")
        Next
        Dim session As SessionState.HttpSessionState = HttpContext.Current.Session
        Dim minutes As Long = (New Date(CLng(session("MYACCOUNT_LOGIN_FAILED_ExpireDateTime"))) - Now).Ticks \ TimeSpan.TicksPerMinute
        Return signedIn & "|" & AccountManager.Instance().GetLastCCOMDisplayFriendlyExceptionMessage() & "|" &
            CStr(session("MYACCOUNT_LOGIN_FAILED_TotalAttemptCount")) & "|" & minutes
    End Function

    ''' <summary>The security keys the account shows for its first package.</summary>
    Private Function Keys() As String
        Return String.Join(",", If(Account().Person.MSPackageInfo(0).SecurityKeys, New List(Of String)))
    End Function

    ''' <summary>Changes the login, password, security Q&amp;A and contact address, activates a security key (the keys shown after it), then signs in with
    ''' the new credentials (the keys loaded anew).</summary>
    Public Function ChangeProfile(ByVal login As String, ByVal newLogin As String) As String
        Dim am As AccountManager = AccountManager.Instance()
        Dim result As New List(Of String)
        SignedIn(login, "100100200300")
        result.Add(String.Join(",", am.ChangeAccountUserID(newLogin), am.ChangeAccountPassword("secret2"),
            am.ChangeSecurityQA("What was the name of your first pet?", "Rex"), am.ChangeContactEMailAddress(newLogin & "@mail.example")))
        result.Add(String.Join(",", am.GetSecurityQA()))
        result.Add(am.GetSecurityQAWithoutAccount().Count.ToString())
        am.GetMSSecurityKeys()
        Dim package As IAccount.IMember.IMemberServicePackageInfo = Account().Person.MSPackageInfo(0)
        result.Add(am.ActivateMSSecurityKey(package.provisioningIdField) & " " & Keys())
        am.SignOut()
        result.Add(am.SignIn(newLogin, "secret2") & " " & Account().Person.ContactEmailAddress)
        am.GetMSSecurityKeys()
        result.Add(Keys())
        Return String.Join("|", result)
    End Function

    ''' <summary>Activates a security key of a member whose account has a second package without keys: the keys the account shows after it.</summary>
    Public Function ActivateKeyOfTwoPackages(ByVal login As String) As String
        SignedIn(login, "8155100010005678")
        Return AccountManager.Instance().ActivateMSSecurityKey(Account().Person.MSPackageInfo(0).provisioningIdField) & " " & Keys()
    End Function

    ''' <summary>Answers the secret question wrongly, then rightly.</summary>
    Public Function SecretAnswers(ByVal login As String) As String
        Dim am As AccountManager = AccountManager.Instance()
        am.RegisterUser(login, "8155100010000123", "secret1", "In what city were you born?", "Springfield", login & "@mail.example")
        Dim wrong As Boolean = am.AuthenticateLoginSecretQA(login, "In what city were you born?", "Chicago")
        Dim message As String = am.GetLastCCOMDisplayFriendlyExceptionMessage()
        Dim count As String = CStr(HttpContext.Current.Session("MYACCOUNT_SECRETQA_FAILED_TotalAttemptCount"))
        Return wrong & "|" & message & "|" & count & "|" & am.AuthenticateLoginSecretQA(login, "In what city were you born?", "springfield")
    End Function

    ''' <summary>Forgot user name: finds the account by phone and zip, its login, and sets a new password for it.</summary>
    Public Function ForgotUserName(ByVal login As String, ByVal phone As String, ByVal zip As String) As String
        Dim am As AccountManager = AccountManager.Instance()
        am.RegisterUser(login, "8155100010000123", "secret1", "In what city were you born?", "Springfield", login & "@mail.example")
        Dim status As Enumerations.BLRetUsernameStatus = am.GetAccountsForRetrieveUsername(Nothing, phone, zip)
        Dim found As Boolean = am.GetLoginUserName()
        Dim name As String = am.GetMyAccountRetUNameAccount().UserName
        Return status.ToString() & "|" & found & "|" & name & "|" & am.ChangeMyAccountPasswordFromForgotUserName("secret3") & "|" & am.ValidateMyAccountIDandPW_NO_SIGN_IN(login, "secret3")
    End Function

    ''' <summary>Adds a mailbox, makes it primary, changes its password, lists and deletes it; creates, checks, changes and removes the web space.</summary>
    Public Function MailboxesAndWebSpace(ByVal login As String, ByVal mailbox As String) As String
        Dim am As AccountManager = AccountManager.Instance()
        Dim result As New List(Of String)
        SignedIn(login, "100100200300")
        Dim package As String = Account().Person.MSPackageInfo(0).provisioningIdField
        result.Add(String.Join(",", am.AddEmailAccount(mailbox, "mail1", package), am.ChangePrimaryEmail(mailbox), am.ChangeAccountEmailPassword(mailbox, "mail2")))
        am.SignIn(login, "secret1") ' a fresh account, as in a new session
        am.GetEmailAccounts()
        result.Add(String.Join(",", Account().Person.MSPackageInfo(0).emailsField.Select(Function(m) m.FullEmailAddressField & If(m.IsParentEAddressField, "*", ""))))
        result.Add(am.DeleteEmailAccount(mailbox).ToString())
        result.Add(String.Join(",", am.CheckWebSpaceAccount(), am.CreateWebSpaceAccount(login, "web1", package), Account().Person.MSPackageInfo(0).webspaceField,
            am.ChangeWebSpaceAccountPassword(login, "web2", package), am.RemoveWebSpaceAccount(package)))
        Return String.Join("|", result)
    End Function

    ''' <summary>Adds a mailbox; then, signed in anew (no mailbox list loaded), makes it primary and deletes it.</summary>
    Public Function MailboxAfterSignIn(ByVal login As String, ByVal mailbox As String) As String
        Dim am As AccountManager = AccountManager.Instance()
        SignedIn(login, "1001004005000101")
        am.AddEmailAccount(mailbox, "mail1", Account().Person.MSPackageInfo(0).provisioningIdField)
        am.SignIn(login, "secret1") ' a fresh account, as in a new session
        Return am.ChangePrimaryEmail(mailbox) & "," & am.DeleteEmailAccount(mailbox)
    End Function

    ''' <summary>Localizes a visitor by address and by phone, and works with the addresses found.</summary>
    Public Function Locate(ByVal line1 As String, ByVal zip As String) As String
        Dim am As AccountManager = AccountManager.Instance()
        Dim result As New List(Of String)
        am.SetVisitorID("visitor1")
        result.Add(am.Localize(line1, "", zip, "") & " " & am.Arealize(zip))
        Dim addresses As Dictionary(Of String, IAddress) = am.GetAddresses()
        result.Add(String.Join(",", addresses.Values.Select(Function(a) a.Street1 & " " & a.Zip)))
        result.Add(am.SelectAddress(addresses.Keys.First(), "").ToString())
        result.Add(String.Join(",", Account().AvailableServices))
        am.SetShippingAddress("5 Ship St", "", "Springfield", "IL", "62701")
        Dim billing As New BLAddress With {.Street1 = "PO Box 7", .City = "Springfield", .State = "IL", .Zip = "62701"}
        am.SetBillingAddress(billing)
        result.Add(Account().ShippingAddress.Street1 & " " & Account().ShippingAddress.Zip)
        result.Add(Account().BillingAddress.Street1)
        Return String.Join("|", result)
    End Function

    Public Function LocateByPhone(ByVal phone As String) As String
        Return AccountManager.Instance().LocalizeByPhone(phone) & " " & Account().Address.Street1 & " " & Account().Address.Zip
    End Function

    ''' <summary>Quick pay as a guest: the bills of a phone number, paid by card and by bank account.</summary>
    Public Function GuestPayments(ByVal phone As String, ByVal zip As String, ByVal email As String) As String
        Dim am As AccountManager = AccountManager.Instance()
        Dim bill As String = am.GetBillSummary(phone, zip, email)(0).AccountNumber
        Dim byCard As IConfirmation = am.PayByCreditCard(bill, 20D, "Jane Doe", Enumerations.CreditCardType.Visa, "4111111111111111", Today.AddYears(2), email)
        Dim byBank As IConfirmation = am.PayByBankAccount(bill, 15D, "First Bank", "011000015", "123456789", Enumerations.BankAccountType.Checking, email)
        Return bill & "|" & Text(byCard) & "|" & Text(byBank)
    End Function

    ''' <summary>A guest card payment the billing system declines: the message shown and the attempts counted against the quick pay lockout.</summary>
    Public Function DeclinedPayment(ByVal phone As String, ByVal zip As String, ByVal card As String) As String
        Dim am As AccountManager = AccountManager.Instance()
        Dim bill As String = am.GetBillSummary(phone, zip, "payer@mail.example")(0).AccountNumber
        Try
            Return Text(am.PayByCreditCard(bill, 20D, "Jane Doe", Enumerations.CreditCardType.Visa, card, Today.AddYears(2), "payer@mail.example"))
        Catch ex As Exception
            Return ex.Message & "|" & CStr(HttpContext.Current.Session("QP_TotalAttemptCount"))
        End Try
    End Function

    Private Function Text(ByVal confirmation As IConfirmation) As String
        If confirmation Is Nothing Then Return "none"
        Return If(confirmation.Number, "") & ":" & confirmation.Message
    End Function

    ''' <summary>The serviceability of a signed-in member's address.</summary>
    Public Function MemberServiceability(ByVal login As String, ByVal accountNumber As String) As String
        SignedIn(login, accountNumber)
        Return AccountManager.Instance().MyAccount_GetServiceability() & " " & Account().Address.Street1 & " " & String.Join(",", Account().AvailableServices)
    End Function

    ''' <summary>A signed-in member's payments and billing site link; CPNI verification of an account by its PIN; the CSG account an ICOMS account moved to.</summary>
    Public Function MemberBilling(ByVal login As String, ByVal cpniAccount As String, ByVal pin As String) As String
        Dim am As AccountManager = AccountManager.Instance()
        Dim result As New List(Of String)
        SignedIn(login, "1001004005000101")
        result.Add(Text(am.PayByCreditCard(12.5D, "John Roe", Enumerations.CreditCardType.Master, "5555555555554444", Today.AddYears(2), login & "@mail.example")))
        result.Add(Text(am.PayByBankAccount(10D, "First Bank", "011000015", "123456789", Enumerations.BankAccountType.Checking, login & "@mail.example")))
        result.Add(am.GetMSBillingSystemLink("Done.aspx"))
        result.Add(am.GetCPNIVerification(cpniAccount, pin) & " " & am.GetCPNIVerification(cpniAccount, "0000"))
        result.Add(am.FindCSGAccountNumber("100200300"))
        Return String.Join("|", result)
    End Function

    ''' <summary>A signed-in member pays by bank account or by card: the first bill and whether it shows as paid.</summary>
    Public Function MemberPaysBill(ByVal login As String, ByVal accountNumber As String, ByVal byBank As Boolean) As String
        Dim am As AccountManager = AccountManager.Instance()
        SignedIn(login, accountNumber)
        If byBank Then
            am.PayByBankAccount(10D, "First Bank", "011000015", "123456789", Enumerations.BankAccountType.Checking, login & "@mail.example")
        Else
            am.PayByCreditCard(12.5D, "John Roe", Enumerations.CreditCardType.Master, "5555555555554444", Today.AddYears(2), login & "@mail.example")
        End If
        Return Account().Bill(0).AccountNumber & "=" & Account().Bill(0).Paid
    End Function

    ''' <summary>On a server with a day-first date culture: the statement and due dates of an ICOMS member's bill at sign-in, and the due date of an ICOMS guest's bill.</summary>
    Public Function IcomsBillDates(ByVal login As String, ByVal accountNumber As String, ByVal phone As String, ByVal zip As String) As String
        Threading.Thread.CurrentThread.CurrentCulture = New System.Globalization.CultureInfo("en-GB")
        SignedIn(login, accountNumber)
        Dim bill As IAccount.IBill = Account().Bill(0)
        Dim guest As IAccount.IBill = AccountManager.Instance().GetBillSummary(phone, zip, login & "@mail.example")(0)
        Return String.Join("|", {bill.LastStatementDate_ICOMS_ONLY, bill.StatementDueDate_ICOMS_ONLY, guest.DueDate}.Select(Function(d) d.ToString("yyyy-MM-dd")))
    End Function

    ''' <summary>Localizes a visitor of an affiliate's site with a promotion code: the codes the affiliate catalog keeps.</summary>
    Public Function AffiliateLocate(ByVal line1 As String, ByVal zip As String, ByVal promoCode As String, ByVal affiliateID As Integer) As String
        Dim located As Boolean = AccountManager.Instance().Localize(line1, "", zip, promoCode, affiliateID)
        Dim catalog As Dictionary(Of String, Object) = CType(HttpContext.Current.Session("AffiliateCatalogManager"), Dictionary(Of String, Object))
        Return located & " " & If(catalog.ContainsKey("promoCode"), String.Join(",", CType(catalog("promoCode"), Dictionary(Of String, String)).Keys), "none")
    End Function

    Public Function CPNISecurityCode(ByVal accountNumber As String, ByVal customerId As String, ByVal code As String) As String
        Dim am As AccountManager = AccountManager.Instance()
        Return am.UpdateCPNISecurityCode(accountNumber, customerId, code) & "|" & am.GetCPNISecurityCode(accountNumber, customerId)
    End Function

    ''' <summary>A coupon and a gift card as the coupon pages use them (BLAccountManager's own methods).</summary>
    Public Function Coupons(ByVal accountNumber As String) As String
        Dim bl As New BLAccountManager
        Dim result As New List(Of String)
        result.Add(bl.IsGiftCard(accountNumber, "CPN1001") & " " & bl.IsGiftCard(accountNumber, "GC5001"))
        Dim redeemed As IRedeemCoupon = bl.RedeemCoupon(accountNumber, "CPN1001")
        result.Add(redeemed.RedemptionStatus & " " & redeemed.ConfirmationMessage)
        Dim address As IAddress = bl.GetBillingAddress("8155100010001234")
        result.Add(address.Street1 & " " & address.Zip)
        result.Add(bl.RedeemGiftCard(accountNumber, "GC5001", address).ConfirmationMessage)
        result.Add(String.Join(",", bl.GetCouponStatus(accountNumber, "CPN1001").Select(Function(c) c.CouponId & "=" & c.CouponStatus)))
        result.Add(String.Join(",", bl.GetCustomerRedemptionHistory(accountNumber).SelectMany(Function(h) h.CouponStatus).Select(Function(c) c.CouponId)))
        Return String.Join("|", result)
    End Function

    ''' <summary>Number portability of an NPA-NXX, and the OSS sign-on string of a member.</summary>
    Public Function PortabilityAndOSS(ByVal login As String, ByVal npa As String, ByVal nxx As String) As String
        Dim am As AccountManager = AccountManager.Instance()
        Dim portable As String = am.CheckTelephoneNumberPortability(npa, nxx)
        SignedIn(login, "8155100010000123")
        Return portable & "|" & am.GetOSSAuthString("127.0.0.1")
    End Function

End Module
