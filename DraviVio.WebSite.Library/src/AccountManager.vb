' Gives web pages access to a BLAccountManager tied to the current ASP.NET session. The private
' constructor rebuilds the business object from the Dictionary(Of String, Object) stored in
' Session under "AccountManager" when one is there, or starts a fresh one, and takes the session
' ID as the tracking ID. Callers get an instance through Instance and then use the sign-in,
' localization, address, security, e-mail, payment and WebSpace methods. Most of these forward
' their arguments unchanged to the BLAccountManager method of the same name, with the tracking ID
' placed first, and return its result. Between requests, this class keeps only what the
' constructor restores from the session.
Imports DraviVio.CommonEntities.Library

Public Class AccountManager
    ''' <summary>
    ''' Session ID captured when the instance is built; it is sent as the first argument of the
    ''' forwarded business calls.
    ''' </summary>
    Private _trackingID As String
    ''' <summary>
    ''' Business-layer object that the methods delegate to; set by the constructor and replaceable
    ''' through AccountManagerProxy.
    ''' </summary>
    Private _am As BLAccountManager

    ''' <summary>
    ''' Private, so instances come only from Instance. It needs HttpContext.Current and its Session;
    ''' outside a request with session state, HttpContext.Current is Nothing and this access throws.
    ''' </summary>
    Private Sub New()
        ' A value here means an earlier step in this session left account state under this key.
        Dim o As Object = System.Web.HttpContext.Current.Session("AccountManager")
        If Not o Is Nothing Then
            ' CType throws InvalidCastException if the stored value is anything other than a
            ' Dictionary(Of String, Object).
            _am = New BLAccountManager(CType(o, Dictionary(Of String, Object)))
        Else
            ' No stored value yet in this session, so the business object starts from its
            ' parameterless constructor.
            _am = New BLAccountManager
        End If

        ' One session has one SessionID, so two Instance calls in the same session carry the same
        ' tracking ID.
        _trackingID = System.Web.HttpContext.Current.Session.SessionID
    End Sub

    ''' <summary>Identify the current sioperson</summary>
    Friend ReadOnly Property TrackingID() As String
        Get
            Return _trackingID
        End Get
    End Property

    ''' <summary>Proxy for the real AccountManager instance</summary>
    Friend Property AccountManagerProxy() As BLAccountManager
        Get
            Return _am
        End Get
        Set(ByVal value As BLAccountManager)
            ' Replaces the business object for this wrapper only; no session lookup is redone and
            ' nothing here writes to the session.
            _am = value
        End Set
    End Property

    ''' <summary>Get a reference to the current AccountManager instance</summary>
    Public Shared Function Instance() As AccountManager
        ' A new wrapper is built on every call, with no caching. State carried across calls comes
        ' only from what the constructor restores out of the session.
        Try
            Return New AccountManager()
        Catch ex As Exception
            ' Throw ex rethrows the same exception object, but its stack trace restarts here;
            ' almost every Catch block in this class follows this pattern.
            Throw ex
        End Try
    End Function

    ''' <summary>Set Visitor ID.</summary>
    Public Sub SetVisitorID(ByVal value As String)
        Try
            ' The visitor ID is passed as a separate value next to the tracking ID; the two are
            ' not the same string.
            AccountManagerProxy.SetVisitorID(TrackingID, value)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>Given an Account Number, find/return CSG Account Number.</summary>
    Public Function FindCSGAccountNumber(ByVal accountnumber As String) As String
        Try
            ' The Finally block is empty, so the result or exception passes straight through.
            Return (AccountManagerProxy.FindCSGAccountNumber(TrackingID, accountnumber))
        Catch ex As Exception
            Throw ex
        Finally
        End Try
    End Function

#Region "**************** Register User *****************"
    ''' <summary>
    ''' All six values go through in declared order after the tracking ID, with no checks here.
    ''' Empty or Nothing values reach the business layer as given.
    ''' </summary>
    Public Function RegisterUser( _
    ByVal username As String, _
    ByVal accountnumber As String, _
    ByVal password As String, _
    ByVal securityquestion As String, _
    ByVal securityanswer As String, _
    ByVal contactemailaddress As String) _
    As Boolean
        Try
            'return the results
            Return AccountManagerProxy.RegisterUser(TrackingID, username, accountnumber, password, securityquestion, securityanswer, contactemailaddress)
        Catch ex As Exception
            Throw ex
        End Try
    End Function
#End Region

#Region "*************** Sign In ****************"
    ''' <summary>
    ''' Overload choice follows the third argument. SignIn(u, p, 7) binds here because 7 is an
    ''' Integer. SignIn(u, p) binds to the next overload with IsContentAuthor False. SignIn(u, p,
    ''' "12345") binds to the zip-code overload.
    ''' </summary>
    Public Function SignIn(ByVal userName As String, ByVal password As String, ByVal AffiliateID As Integer) As Boolean
        Try
            ' The fifth argument is fixed at False, so this overload cannot pass True for it.
            Return AccountManagerProxy.SignIn(TrackingID, userName, password, AffiliateID, False)
        Catch ex As Exception
            Throw ex
        End Try
    End Function
    ''' <summary> Sign In user (Normal Sign In @ Home Page) </summary>
    Public Function SignIn(ByVal userName As String, _
                           ByVal password As String, _
                           Optional ByVal IsContentAuthor As Boolean = False) As Boolean
        Try
            Return AccountManagerProxy.SignIn(TrackingID, userName, password, IsContentAuthor)
        Catch ex As Exception
            Throw ex
        End Try
    End Function
  
    ''' <summary>Signs in a user with zip code.Added to login for a specific Zipcode</summary>
    Public Function SignIn(ByVal userName As String, ByVal password As String, ByVal zipCode As String, Optional ByVal IsContentAuthor As Boolean = False) As Boolean
        Try
            ' The zip code sits between the password and the content-author flag in the forwarded
            ' call.
            Return AccountManagerProxy.SignIn(TrackingID, userName, password, zipCode, IsContentAuthor)
        Catch ex As Exception
            Throw ex
        End Try
    End Function
#End Region

    Public Sub SignOut()
        Try
            ' Only the tracking ID is sent; anything that sign-out clears lives in the business
            ' object.
            AccountManagerProxy.SignOut(TrackingID)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Public Function GetCPNIVerification(ByVal accountID As String, ByVal pin As String) As Boolean
        Try
            Return AccountManagerProxy.GetCPNIVerification(TrackingID, accountID, pin)
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    Public Function AuthenticateLoginSecretQA(ByVal loginID As String, ByVal secretQuestion As String, ByVal secretAnswer As String) As Boolean
        Try
            ' The two overloads differ only in their last two forwarded values. This one sends
            ' Nothing as the zip code with False, and the zip-code overload sends the given zip
            ' with True.
            Return AccountManagerProxy.AuthenticateLoginSecretQA(TrackingID, loginID, secretQuestion, secretAnswer, Nothing, False)
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    Public Function AuthenticateLoginSecretQA(ByVal loginID As String, ByVal secretQuestion As String, ByVal secretAnswer As String, ByVal zipCode As String) As Boolean
        Try
            Return AccountManagerProxy.AuthenticateLoginSecretQA(TrackingID, loginID, secretQuestion, secretAnswer, zipCode, True)
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Always returns True once the forwarded call completes, whatever that call did. Failure
    ''' reaches the caller only as an exception.
    ''' </summary>
    Public Function UpdateAccountObj(ByVal lAccount As BLAccount) As Boolean
        Try
            AccountManagerProxy.UpdateAccountObj(TrackingID, lAccount)
            Return True
        Catch ex As Exception
            Throw (ex)
        End Try
    End Function

    Public Function GetAccount() As IAccount
        Try
            ' The IAccount is returned exactly as the business layer gives it, with no null check.
            Return AccountManagerProxy.GetAccount(TrackingID)
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    Public Function MyAccount_GetServiceability() As Boolean
        Try
            Return AccountManagerProxy.MyAccount_GetServiceability(TrackingID)
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>Customer Zip Code Entry (by Phone Number)</summary>
    Public Function LocalizeByPhone(ByVal phoneNumber As String, Optional ByVal affiliateID As Integer = CommonEntities.Library.Common.m_RENNOTOR_AFFLIATE_ID) As Boolean
        ' When affiliateID is omitted, the shared constant in the signature is used. The value is
        ' forwarded unchanged, as is the phone number.
        Try
            Return AccountManagerProxy.LocalizeByPhone(TrackingID, phoneNumber, affiliateID)
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>Customer Zip Code Entry (by Address/Zip Code Entry)</summary>
    Public Function Localize(ByVal addr1 As String, ByVal addr2 As String, ByVal zipCode As String, ByVal promoCode As String, Optional ByVal affliateID As Integer = CommonEntities.Library.Common.m_RENNOTOR_AFFLIATE_ID) As Boolean
        ' Address lines, zip and promo code are forwarded in that order, with the affiliate last.
        ' It defaults to the same constant as LocalizeByPhone.
        Try
            Return AccountManagerProxy.Localize(TrackingID, addr1, addr2, zipCode, promoCode, affliateID)
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>Customer Zip Code Entry (by Zip Code)</summary>
    Public Function Arealize(ByVal zipCode As String) As String
        ' Unlike Localize and LocalizeByPhone, the result here is a String from the business layer
        ' rather than a Boolean.
        Try
            Return AccountManagerProxy.Arealize(TrackingID, zipCode)
        Catch ex As Exception
            Throw ex
        Finally
        End Try
    End Function

    Public Function SetLocaleID(ByVal localeName As String) As Boolean
        Try
            Return AccountManagerProxy.SetLocaleID(TrackingID, localeName)
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>Customer Address Selection</summary>
    Public Function GetAddresses() As Dictionary(Of String, IAddress)
        Try
            ' The dictionary is keyed by String and is returned as the business layer builds it.
            Return AccountManagerProxy.GetAddresses(TrackingID)
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>Customer Address Selection</summary>
    Public Function SelectAddress(ByVal addressID As String, ByVal promoCode As String) As Boolean
        Try
            ' Both the address ID and the promo code are forwarded unchecked.
            Return AccountManagerProxy.SelectAddress(TrackingID, addressID, promoCode)
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    Public Sub SetShippingAddress(ByVal street As String, ByVal apt As String, ByVal city As String, ByVal state As String, ByVal zip As String)
        Try
            ' A Sub with five plain strings, so the caller learns of failure only through an
            ' exception.
            AccountManagerProxy.SetShippingAddress(TrackingID, street, apt, city, state, zip)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>Change Customer Status</summary>
    Public Sub ChangeCustomerStatus(ByVal status As String)
        Try
            AccountManagerProxy.ChangeCustomerStatus(TrackingID, status)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Public Function GetOSSAuthString(ByVal clientIp As String) As String
        ' No Try block here, so an exception propagates with its original stack trace, unlike the
        ' wrapped methods.
        Return AccountManagerProxy.GetOSSAuthString(TrackingID, clientIp)
    End Function

    Public Sub SetBillingAddress(ByVal billingAddress As IAddress)
        ' A Nothing address is skipped silently, with no call and no exception. This is the only
        ' argument check in the class.
        If Not billingAddress Is Nothing Then
            AccountManagerProxy.SetBillingAddress(TrackingID, billingAddress)
        End If
    End Sub

    Public Function GetMSBillingSystemLink(ByVal successPage As String) As String
        Try
            ' This one-argument overload sends only the success page. The next overload inserts
            ' the sibling account ID before it, e.g. ("A2", "done.aspx") is forwarded as
            ' (TrackingID, "A2", "done.aspx").
            Return AccountManagerProxy.GetMSBillingSystemLink(TrackingID, successPage)
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    Public Function GetMSBillingSystemLink(ByVal strSiblingAccountIDClicked As String, ByVal successPage As String) As String
        Try
            Return AccountManagerProxy.GetMSBillingSystemLink(TrackingID, strSiblingAccountIDClicked, successPage)
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    Public Function ChangeAccountUserID(ByVal newUserID As String) As Boolean
        Try
            ' Only the new value is sent with the tracking ID; no current user ID or password
            ' travels with it.
            Return AccountManagerProxy.ChangeAccountUserID(TrackingID, newUserID)
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    Public Function ChangeAccountPassword(ByVal newPassword As String) As Boolean
        Try
            Return AccountManagerProxy.ChangeAccountPassword(TrackingID, newPassword)
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>Change Customer Password from Forgot Username</summary>
    Public Function ChangeMyAccountPasswordFromForgotUserName(ByVal newPassword As String) As Boolean
        Try
            ' As with ChangeAccountPassword, only the tracking ID and the new password are
            ' forwarded; the business method called is different.
            Return AccountManagerProxy.ChangeMyAccountPasswordFromForgotUserName(TrackingID, newPassword)
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    Public Function ChangeSecurityQA(ByVal newQuestion As String, ByVal newAnswer As String) As Boolean
        Try
            ' Question and answer are sent together in one call, so one cannot change without the
            ' other.
            Return AccountManagerProxy.ChangeSecurityQA(TrackingID, newQuestion, newAnswer)
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary> Updates Member Information required for OSS.aspx and OrderSummary.aspx </summary>
    Public Sub UpdateMemberInformation(ByVal lName As String, ByVal fName As String, _
    ByVal phone As String, ByVal email As String, Optional ByVal street1 As String = Nothing, _
    Optional ByVal street2 As String = Nothing, Optional ByVal city As String = Nothing, _
    Optional ByVal state As String = Nothing, Optional ByVal zip As String = Nothing, _
    Optional ByVal isShippingAddress As Boolean = False)
        Try
            ' All eleven values go through in declared order, last name before first name. Omitted
            ' address parts arrive as Nothing and isShippingAddress as False.
            AccountManagerProxy.UpdateMemberInformation(TrackingID, lName, fName, phone, email, street1, street2, city, state, zip, isShippingAddress)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Public Function GetSecurityQA() As List(Of String)
        Try
            ' Only the tracking ID is sent; the WithoutAccount variant below differs only in which
            ' business method it calls.
            Return AccountManagerProxy.GetSecurityQA(TrackingID)
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    Public Function GetSecurityQAWithoutAccount() As List(Of String)
        Try
            Return AccountManagerProxy.GetSecurityQAWithoutAccount(TrackingID)
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    Public Function ChangeContactEMailAddress(ByVal newEmailAddress As String) As Boolean
        Try
            Return AccountManagerProxy.ChangeContactEMailAddress(TrackingID, newEmailAddress)
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    Public Function ValidateUser(ByVal accountNumber As String) As String
        Try
            ' Returns the business layer's String as is; no mapping to Boolean happens here.
            Return AccountManagerProxy.ValidateUser(TrackingID, accountNumber)
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    Public Function ValidateMyAccountIDandPW_NO_SIGN_IN(ByVal userName As String, ByVal password As String) As String
        Try
            Return AccountManagerProxy.ValidateMyAccountIDandPW_NO_SIGN_IN(TrackingID, userName, password)
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    Public Function GetCPNISecurityCode(ByVal accountnumber As String, ByVal customerID As String) As String
        Try
            ' Takes the same account number and customer ID pair as UpdateCPNISecurityCode, which
            ' adds the new code as a third value.
            Return AccountManagerProxy.GetCPNISecurityCode(TrackingID, accountnumber, customerID)
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>Data validation for account transactions</summary>
    Public Function UpdateCPNISecurityCode(ByVal accountnumber As String, ByVal customerID As String, ByVal SecurityCode As String) As Boolean
        Try
            Return AccountManagerProxy.UpdateCPNISecurityCode(TrackingID, accountnumber, customerID, SecurityCode)
        Catch ex As Exception
            Throw ex
        End Try
    End Function

#Region "Retrieve Username"
    Public Function GetAccountsForRetrieveUsername(ByVal AccountNumber As String, _
                                                   ByVal PhoneNumber As String, _
                                                   ByVal ZipCode As String) As Enumerations.BLRetUsernameStatus
        ' No Try block here or in the next two methods, so exceptions propagate untouched. The
        ' status comes back as the business layer's enumeration value.
        Return AccountManagerProxy.GetAccountsForRetrieveUsername(TrackingID, AccountNumber, PhoneNumber, ZipCode)
    End Function

    Public Function GetMyAccountRetUNameAccount() As IRetUNameAccount
        Return AccountManagerProxy.GetMyAccountRetUNameAccount(TrackingID)
    End Function

    Public Function GetLoginUserName() As Boolean
        ' Calls GetLoginIDUserName, whose name differs from this method's, and returns its
        ' Boolean.
        Return AccountManagerProxy.GetLoginIDUserName(TrackingID)
    End Function
#End Region

#Region "WebSpace Functions"
    ''' <summary>Get a list of WebSpace Email Accounts and bind each one to their
    ''' corresponding WebSpace Usage object.</summary>
    Public Sub GetEmailAccounts()
        Try
            ' Nothing is returned to the caller; the outcome shows only as an exception on
            ' failure.
            AccountManagerProxy.GetEmailAccounts(TrackingID)
        Catch ex As Exception
            Throw ex
        Finally

        End Try
    End Sub

    'Sub for adding Additional email accounts
    Public Function AddEmailAccount(ByVal eMailID As String, ByVal password As String, _
                                    ByVal lProvisioningID As String) As Boolean
        Try
            ' Forwarded in order: e-mail ID, password, then provisioning ID.
            Return AccountManagerProxy.AddEmailAccount(TrackingID, eMailID, password, lProvisioningID)
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    Public Function ChangeAccountEmailPassword(ByVal eMailID As String, ByVal newPassword As String) As Boolean
        Try
            Return AccountManagerProxy.ChangeAccountEmailPassword(TrackingID, eMailID, newPassword)
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    'Sub for deleting additional email accounts
    Public Function DeleteEmailAccount(ByVal eMailID As String) As Boolean
        Try
            Return AccountManagerProxy.DeleteEmailAccount(TrackingID, eMailID)
        Catch ex As Exception
            Throw ex
        End Try
    End Function
    Public Function ChangePrimaryEmail(ByVal emailID As String) As Boolean
        Try
            Return AccountManagerProxy.ChangePrimaryEmail(TrackingID, emailID)
        Catch ex As Exception
            Throw ex
        End Try
    End Function
#End Region
    ' MyServices module methods
    Public Function GetMSSecurityKeys() As Boolean
        Try
            ' Only the tracking ID is sent, and the business layer's Boolean is returned
            ' unchanged.
            Return AccountManagerProxy.GetMSSecurityKeys(TrackingID)
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>Get the most recent CCOM exception message.</summary>
    Public Function GetLastCCOMDisplayFriendlyExceptionMessage() As String
        Try
            Return AccountManagerProxy(TrackingID)

        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>Clear the most recent CCOM exception message.</summary>
    Public Sub ClearCCOMDisplayFriendlyExceptionMessage()
        Try
            ' Only the tracking ID is sent; any stored message is cleared inside the business
            ' object.
            AccountManagerProxy.ClearCCOMDisplayFriendlyExceptionMessage(TrackingID)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>Submit a bank account payment</summary>
    Public Function PayByBankAccount(ByVal accountnumber As String, ByVal amount As Decimal, ByVal bankName As String, _
                                     ByVal routing As String, ByVal BankAccountNumber As String, ByVal accountType As CommonEntities.Library.Enumerations.BankAccountType, ByVal emailAddress As String) As IConfirmation

        Try
            ' This seven-argument overload starts with an account number. The six-argument one
            ' starts with the amount, so argument count alone picks between them. The amount is
            ' forwarded with no range check, so zero or negative values reach the business layer.
            Return AccountManagerProxy.PayByBankAccount(TrackingID, accountnumber, amount, bankName, routing, BankAccountNumber, accountType, emailAddress)
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary> Submit a credit card payment </summary>
    Public Function PayByCreditCard(ByVal accountnumber As String, ByVal amount As Decimal, ByVal nameOnCard As String, _
                                    ByVal cardType As CommonEntities.Library.Enumerations.CreditCardType, _
                                    ByVal cardNumber As String, ByVal expDate As Date, ByVal emailAddress As String) As IConfirmation

        Try
            'return the results
            Return AccountManagerProxy.PayByCreditCard(TrackingID, accountnumber, amount, nameOnCard, cardType, cardNumber, expDate, emailAddress)
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ' ''' Submit a bank account payment - Registered Member Bill Pay
    Public Function PayByBankAccount(ByVal amount As Decimal, ByVal bankName As String, _
                                     ByVal routing As String, ByVal accountNumber As String, _
                                     ByVal accountType As CommonEntities.Library.Enumerations.BankAccountType, _
                                     ByVal emailAddress As String) As IConfirmation
        Try
            ' No account number is passed here; only the tracking ID precedes the amount.
            Return AccountManagerProxy.PayByBankAccount(TrackingID, amount, bankName, routing, accountNumber, accountType, emailAddress)
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    '' summary> Submit a credit card payment - Registered Member Bill Pay (just the amount parameter differs from base function) </summary>
    Public Function PayByCreditCard(ByVal amount As Decimal, ByVal nameOnCard As String, _
                                    ByVal cardType As CommonEntities.Library.Enumerations.CreditCardType, _
                                    ByVal cardNumber As String, ByVal expDate As Date, _
                                    ByVal emailAddress As String) As IConfirmation
        Try
            ' Same as the other credit card overload, minus the leading account number.
            Return AccountManagerProxy.PayByCreditCard(TrackingID, amount, nameOnCard, cardType, cardNumber, expDate, emailAddress)
        Catch ex As Exception
            Throw ex
        End Try
    End Function


    Public Function GetBillSummary(ByVal telephoneNumber As String, ByVal ZipCode As String, ByVal email As String) As List(Of IAccount.IBill)
        Try
            ' Calls GetBillingSummaryByTelephoneNumber, so the name differs. The phone number, zip
            ' and e-mail are forwarded in that order.
            Return AccountManagerProxy.GetBillingSummaryByTelephoneNumber(TrackingID, telephoneNumber, ZipCode, email)
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>Builds a WebSpace account on the WebSpace Server via Web Services</summary>
    Public Function CreateWebSpaceAccount(ByVal userID As String, ByVal password As String, ByVal provisioningID As String) As Boolean
        Try
            ' Forwarded in order: user ID, password, then provisioning ID.
            Return AccountManagerProxy.CreateWebSpaceAccount(TrackingID, userID, password, provisioningID)
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>Removes a WewSpace account on the WebSpace server via Web Services.</summary>
    Public Function RemoveWebSpaceAccount(ByVal provisioningID As String) As Boolean
        Try
            ' Only the provisioning ID identifies what to remove.
            Return AccountManagerProxy.RemoveWebSpaceAccount(TrackingID, provisioningID)
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>Builds a WebSpace Account after all but one person on the account has verified the account Number</summary>
    Public Function CheckWebSpaceAccount() As Boolean
        Try
            ' Only the tracking ID is sent, and the Boolean comes back unchanged.
            Return AccountManagerProxy.CheckWebSpaceAccount(TrackingID)
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>Activate the MS Secuirty Key for the passed provisioning ID on the account.</summary>
    ''' <returns>True if activated, otherwise False.</returns>
    Public Function ActivateMSSecurityKey(ByVal ProvisioningID As String) As Boolean
        Try
            ' Returns the business layer's Boolean for the given provisioning ID.
            Return AccountManagerProxy.ActivateMSSecurityKey(TrackingID, ProvisioningID)
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>Changes the password of the WebSpace account on the WebSpace server via Web Services</summary>
    Public Function ChangeWebSpaceAccountPassword(ByVal WebSpaceLogin As String, ByVal newWebSpacePassword As String, _
                                                  ByVal lProvisioningID As String) As Boolean
        Try
            ' Forwarded in order: login, new password, then provisioning ID.
            Return AccountManagerProxy.ChangeWebSpaceAccountPassword(TrackingID, WebSpaceLogin, newWebSpacePassword, lProvisioningID)
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    Public Function CheckTelephoneNumberPortability(ByVal areaCode As String, ByVal prefixCode As String) As String
        Try
            ' Area code and prefix travel as two separate strings, and a String result comes back.
            Return AccountManagerProxy.CheckTelephoneNumberPortability(TrackingID, areaCode, prefixCode)
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>Get an OSS Houserefid</summary>
    Public Function GetHouseRefID() As String
        Try
            ' Only the tracking ID is sent; GetEntityID below follows the same shape.
            Return AccountManagerProxy.GetHouseRefID(TrackingID)
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    Public Function GetEntityID() As String
        Try
            Return AccountManagerProxy.GetEntityID(TrackingID)
        Catch ex As Exception
            Throw ex
        End Try
    End Function
End Class
