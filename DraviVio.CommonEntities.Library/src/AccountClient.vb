' Declares, without bodies, the account operations a concrete client must supply: registration,
' sign-in and sign-out, localization and addresses, credential and security-question changes,
' email and web-space provisioning, payments, and coupon redemption. Every member except the last
' six takes a tracking ID first, which is the string GenericClient.Initialize returns, or a new
' GUID when it is given Nothing. Those last six are keyed by account number instead. Through
' GenericClient, a subclass must also implement PopulateLocalVariables, and instances are
' remotable objects whose lease starts at one minute.
Imports System.Web
Imports System.Collections.Generic
Imports DraviVio.CommonEntities.Library.Enumerations

Public MustInherit Class AccountClient
    Inherits GenericClient

    Public MustOverride Sub SetVisitorID(trackingID As String, value As String)
    ''' <summary>
    ''' All seven parameters are Strings taken by position, so a swapped user name and account
    ''' number, or question and answer, still compiles; success is reported only as a Boolean.
    ''' </summary>
    Public MustOverride Function RegisterUser(trackingid As String,
                                  username As String,
                                  accountnumber As String,
                                  password As String,
                                  securityquestion As String,
                                  securityanswer As String,
                                  contactemailaddress As String) As Boolean



    ''' <summary>
    ''' A call with just tracking ID, user name and password resolves to this overload, since the
    ''' other two need a fourth argument; IsContentAuthor defaults to False.
    ''' </summary>
    Public MustOverride Function SignIn(ByVal trackingID As String,
                                        ByVal userName As String,
                                        ByVal password As String,
                                        Optional ByVal IsContentAuthor As Boolean = False) As Boolean

    ''' <summary>
    ''' Chosen when the fourth argument is an Integer affiliate ID.
    ''' </summary>
    Public MustOverride Function SignIn(ByVal trackingid As String,
                                        ByVal userName As String,
                                        ByVal password As String,
                                        ByVal AffiliateID As Integer,
                                        Optional ByVal IsContentAuthor As Boolean = False) As Boolean

    ''' <summary>
    ''' Chosen when the fourth argument is a String zip code; an Integer picks the AffiliateID
    ''' overload instead.
    ''' </summary>
    Public MustOverride Function SignIn(trackingid As String,
                                        userName As String,
                                        password As String,
                                        zipCode As String,
                                        Optional IsContentAuthor As Boolean = False) As Boolean

    ''' <summary>
    ''' Takes the client IP as a String alongside the tracking ID and returns a String rather than a
    ''' Boolean.
    ''' </summary>
    Public MustOverride Function GetOSSAuthString(ByVal trackingid As String, ByVal clientIp As String) As String

    ''' <summary>
    ''' Takes the same three credentials as the shortest SignIn overload but returns a String
    ''' instead of a Boolean.
    ''' </summary>
    Public MustOverride Function ValidateMyAccountIDandPW_NO_SIGN_IN(ByVal trackingID As String, ByVal userName As String, ByVal password As String) As String


    Public MustOverride Sub SignOut(ByVal trackingID As String)
    Public MustOverride Function UpdateAccountObj(ByVal trackingid As String, ByVal lAccount As BLAccount) As Boolean

    ''Function to get Account
    Public MustOverride Function GetAccount(ByVal trackingID As String) As IAccount

    Public MustOverride Function MyAccount_GetServiceability(ByVal trackingID As String) As Boolean
    ''' <summary>
    ''' Pairs a phone number with an Integer affiliate ID; Localize below takes the same trailing
    ''' affiliate ID after the address and promo code.
    ''' </summary>
    Public MustOverride Function LocalizeByPhone(ByVal trackingID As String, ByVal phoneNumber As String, ByVal affiliateID As Integer) As Boolean
    Public MustOverride Sub ClearCCOMDisplayFriendlyExceptionMessage(ByVal trackingID As String)
    ''' <summary>
    ''' Five Strings precede the affiliate ID, three of them address parts, so positional swaps
    ''' compile; the result is a Boolean.
    ''' </summary>
    Public MustOverride Function Localize(ByVal trackingID As String,
                                      ByVal addr1 As String,
                                      ByVal addr2 As String,
                                      ByVal zipCode As String,
                                      ByVal promoCode As String,
                                      ByVal affliateID As Integer) As Boolean

    ''' <summary>
    ''' Needs only a zip code and returns a String rather than a Boolean.
    ''' </summary>
    Public MustOverride Function Arealize(ByVal trackingID As String,
                           ByVal zipCode As String) As String


    Public MustOverride Function SetLocaleID(ByVal trackingID As String, ByVal localeName As String) As Boolean

    ''' <summary>
    ''' Returns addresses keyed by String; SelectAddress takes a String addressID together with a
    ''' promo code.
    ''' </summary>
    Public MustOverride Function GetAddresses(ByVal trackingID As String) As Dictionary(Of String, IAddress)
    Public MustOverride Function SelectAddress(ByVal trackingID As String, ByVal addressID As String, ByVal promoCode As String) As Boolean
    ''' <summary>
    ''' Takes the shipping address as five separate Strings, whereas SetBillingAddress takes one
    ''' IAddress.
    ''' </summary>
    Public MustOverride Sub SetShippingAddress(ByVal trackingID As String, ByVal street As String, ByVal apt As String, ByVal city As String, ByVal state As String, ByVal zip As String)

    Public MustOverride Sub ChangeCustomerStatus(ByVal trackingID As String, ByVal status As String)
    Public MustOverride Sub SetBillingAddress(ByVal trackingID As String, ByVal billingAddress As IAddress)
    ''' <summary>
    ''' The overloads differ only in count: two Strings select this one, while three Strings add the
    ''' clicked sibling account ID before the success page.
    ''' </summary>
    Public MustOverride Function GetMSBillingSystemLink(ByVal trackingID As String, ByVal strSuccessPage As String) As String
    Public MustOverride Function GetMSBillingSystemLink(ByVal trackingID As String, ByVal strSiblingAccountIDClicked As String, ByVal strSuccessPage As String) As String

    ''' <summary>
    ''' Each of the three credential changes reports success as a Boolean; ChangeSecurityQA takes
    ''' question then answer, both Strings.
    ''' </summary>
    Public MustOverride Function ChangeAccountUserID(ByVal trackingID As String, ByVal newUserID As String) As Boolean
    Public MustOverride Function ChangeAccountPassword(ByVal trackingID As String, ByVal newPassword As String) As Boolean
    Public MustOverride Function ChangeSecurityQA(ByVal trackingID As String, ByVal newQuestion As String, ByVal newAnswer As String) As Boolean
    ''' <summary>
    ''' Last name comes before first name. Only the tracking ID, names, phone and email are
    ''' required; the five address parts default to Nothing and isShippingAddress to False.
    ''' </summary>
    Public MustOverride Sub UpdateMemberInformation(ByVal trackingID As String,
                                        ByVal lName As String,
                                        ByVal fName As String,
                                        ByVal phone As String,
                                        ByVal email As String,
                                        Optional ByVal street1 As String = Nothing,
                                        Optional ByVal street2 As String = Nothing,
                                        Optional ByVal city As String = Nothing,
                                        Optional ByVal state As String = Nothing,
                                        Optional ByVal zip As String = Nothing,
                                        Optional isShippingAddress As Boolean = False)

    ''' <summary>
    ''' Returns only a Boolean, so no keys come back through the return value.
    ''' </summary>
    Public MustOverride Function GetMSSecurityKeys(ByVal trackingID As String) As Boolean
    ''' <summary>
    ''' Keyed by a provisioning ID String, as are AddEmailAccount, CreateWebSpaceAccount and
    ''' ChangeWebSpaceAccountPassword.
    ''' </summary>
    Public MustOverride Function ActivateMSSecurityKey(ByVal trackingID As String, ByVal ProvisioningID As String) As Boolean
    ''' <summary>
    ''' GetSecurityQA and GetSecurityQAWithoutAccount share the same signature and return type, so
    ''' only the name tells them apart at a call site.
    ''' </summary>
    Public MustOverride Function GetSecurityQA(ByVal trackingID As String) As List(Of String)
    Public MustOverride Function GetSecurityQAWithoutAccount(ByVal trackingID As String) As List(Of String)
    Public MustOverride Function ChangeContactEMailAddress(ByVal trackingid As String, ByVal newEmailAddress As String) As Boolean
    Public MustOverride Function ValidateUser(ByVal trackingid As String, ByVal accountNumber As String) As String
    Public MustOverride Function GetCPNIVerification(ByVal trackingid As String, ByVal accountID As String, ByVal pin As String) As Boolean
    ''' <summary>
    ''' zipCode is required by position even when validateZipCode keeps its default of False.
    ''' </summary>
    Public MustOverride Function AuthenticateLoginSecretQA(ByVal trackingid As String, ByVal loginID As String, ByVal secretQuestion As String, ByVal secretAnswer As String, ByVal zipCode As String, Optional ByVal validateZipCode As Boolean = False) As Boolean

    Public MustOverride Function FindCSGAccountNumber(ByVal trackingid As String, ByVal accountnumber As String) As String
    ''' <summary>
    ''' Returns the code as a String; UpdateCPNISecurityCode below takes the same account number and
    ''' customer ID plus the new code and returns a Boolean.
    ''' </summary>
    Public MustOverride Function GetCPNISecurityCode(trackingID As String, accountnumber As String, customerID As String) As String
    Public MustOverride Function UpdateCPNISecurityCode(trackingID As String, accountnumber As String, customerID As String, securityCode As String) As Boolean

    ''' <summary>
    ''' Despite the Get prefix, this returns only a Boolean.
    ''' </summary>
    Public MustOverride Function GetLoginIDUserName(ByVal trackingID As String) As Boolean
    Public MustOverride Sub GetEmailAccounts(ByVal trackingID As String)
    ''' <summary>
    ''' AddEmailAccount, ChangeAccountEmailPassword, DeleteEmailAccount and ChangePrimaryEmail all
    ''' address a mailbox by an email ID String and report success as a Boolean.
    ''' </summary>
    Public MustOverride Function AddEmailAccount(ByVal trackingID As String, ByVal eMailID As String, ByVal password As String, ByVal lProvisioningID As String) As Boolean
    Public MustOverride Function ChangeAccountEmailPassword(ByVal trackingID As String, ByVal eMailID As String, ByVal newPassword As String) As Boolean
    Public MustOverride Function DeleteEmailAccount(ByVal trackingID As String, ByVal eMailID As String) As Boolean
    Public MustOverride Function ChangePrimaryEmail(ByVal trackingID As String, ByVal emailID As String) As Boolean

    ''------------ payment providers---------
    Public MustOverride Function PayByCreditCard(ByVal trackingID As String,
                                         ByVal accountNumber As String,
                                        ByVal amount As Decimal,
                                        ByVal nameOnCard As String,
                                        ByVal cardType As CreditCardType,
                                        ByVal cardNumber As String,
                                        ByVal expDate As DateTime,
                                        ByVal emailAddress As String) As IConfirmation

    ''' <summary>
    ''' Here accountNumber, the second parameter, is the customer account and BankAccountNumber is
    ''' the bank's; an overload without the customer account follows below.
    ''' </summary>
    Public MustOverride Function PayByBankAccount(ByVal trackingid As String,
                                                    ByVal accountNumber As String,
                                        ByVal amount As Decimal,
                                          ByVal bankName As String,
                                          ByVal routing As String,
                                          ByVal BankAccountNumber As String,
                                          ByVal accountType As BankAccountType,
                                          ByVal emailAddress As String
                                          ) As IConfirmation

    ''' <summary>
    ''' Seven arguments, one fewer than the first PayByCreditCard, because no customer account
    ''' number is passed; amount moves to second place.
    ''' </summary>
    Public MustOverride Function PayByCreditCard(ByVal trackingID As String,
                                        ByVal amount As Decimal,
                                        ByVal nameOnCard As String,
                                        ByVal cardType As CreditCardType,
                                        ByVal cardNumber As String,
                                        ByVal expDate As DateTime,
                                        ByVal emailAddress As String) As IConfirmation

    ''' <summary>
    ''' In this overload the parameter named accountNumber holds the bank account number, not the
    ''' customer account taken by the other PayByBankAccount.
    ''' </summary>
    Public MustOverride Function PayByBankAccount(ByVal trackingID As String,
                                          ByVal amount As Decimal,
                                          ByVal bankName As String,
                                          ByVal routing As String,
                                          ByVal accountNumber As String,
                                          ByVal accountType As BankAccountType,
                                          ByVal emailAddress As String
                                          ) As IConfirmation

    ''' <summary>
    ''' Looks up bills by phone number, zip and email rather than by account, returning a list of
    ''' IAccount.IBill.
    ''' </summary>
    Public MustOverride Function GetBillingSummaryByTelephoneNumber(ByVal trackingid As String, ByVal telephoneNumber As String, ByVal ZipCode As String, ByVal email As String) As List(Of IAccount.IBill)

    ''' <summary>
    ''' The four web-space members each report a Boolean; create and remove both key on a
    ''' provisioning ID.
    ''' </summary>
    Public MustOverride Function CreateWebSpaceAccount(trackingID As String, userID As String, password As String, provisioningID As String) As Boolean
    Public MustOverride Function RemoveWebSpaceAccount(trackingID As String, provisioningID As String) As Boolean
    Public MustOverride Function CheckWebSpaceAccount(trackingID As String) As Boolean
    Public MustOverride Function ChangeWebSpaceAccountPassword(trackingid As String, WebSpaceLogin As String, newWebSpacePassword As String, lProvisioningID As String) As Boolean
    ''' <summary>
    ''' Area code and prefix are passed as separate Strings; the answer is a String.
    ''' </summary>
    Public MustOverride Function CheckTelephoneNumberPortability(trackingID As String, areaCode As String, prefixCode As String) As String

    ''----------OMS STUFF
    Public MustOverride Function RedeemCoupon(ByVal accountNumber As String, ByVal couponId As String) As IRedeemCoupon
    ''' <summary>
    ''' Takes the same account number and coupon ID pair as RedeemCoupon plus an IAddress;
    ''' IsGiftCard takes that same pair.
    ''' </summary>
    Public MustOverride Function RedeemGiftCard(ByVal accountNumber As String, ByVal couponId As String, ByVal address As IAddress) As IRedeemCoupon
    Public MustOverride Function GetBillingAddress(ByVal accountNumber As String) As IAddress
    Public MustOverride Function GetCouponStatus(ByVal accountNumber As String, ByVal couponId As String) As List(Of ICouponStatus)
    Public MustOverride Function GetCustomerRedemptionHistory(ByVal accountNumber As String) As List(Of ICustomerRedemptionHistory)
    Public MustOverride Function IsGiftCard(ByVal accountNumber As String, ByVal couponId As String) As Boolean
End Class
