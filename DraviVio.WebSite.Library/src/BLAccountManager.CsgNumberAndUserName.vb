' Looks up and updates account data through remote EBS and member services for a web session: CSG
' account conversion, CPNI security codes, username retrieval and email package details. Every
' public method first calls PopulateLocalVariables with the tracking ID before touching instance
' state. Each then gets a remoting proxy through Activator.GetObject, using a URL held in the
' ASP.NET application state, and sends one request. On success, results are copied into account or
' MyAccountRetUNameAccount and saved with SetSession("AccountManager", ValuesForSetSession). On
' failure, _LastCCOMDisplayFriendlyExceptionMessage is set from the response's friendly message or
' a fixed fallback for the UI, and Nothing or False is returned.
Imports System.Collections.Generic
Imports System.Web
Imports DraviVio.CommonEntities.Library
Imports System.Runtime.Serialization.Formatters.Binary


Partial Public Class BLAccountManager
    Inherits AccountClient



#Region "Declerations & Objects"


#End Region


#Region "Public Methods"

#Region "Account Number"

    ''' <summary>
    ''' Returns the trimmed AccountID of the first converted account whose LinesOfBusiness contains
    ''' "I", compared after upper-casing, so "vi" also matches. It also replaces
    ''' account.ConvertedBillingAccountsSummary with a one-entry list for that account. Returns
    ''' Nothing when the service reports no error but no account qualifies.
    ''' </summary>
    Public Overrides Function FindCSGAccountNumber(ByVal trackingid As String, ByVal accountNumber As String) As String

        Dim getDataRequest = New EntityEBSServices.GetDataRequest
        Dim getDataResponse = New EntityEBSServices.GetDataResponse

        Try
            PopulateLocalVariables(trackingid)
            getDataRequest.AccountNumberICOMS = accountNumber
            ' The URL is read from HttpContext.Current.Application, so this only works while an
            ' HTTP request is active. Activator.GetObject builds a remoting proxy, and the service
            ' call happens on the next line.
            Dim provider As IEBSServicesProvider = CType(Activator.GetObject(GetType(IEBSServicesProvider), HttpContext.Current.Application("RemoteURL_EBSServicesProvider")), IEBSServicesProvider)
            getDataResponse = provider.FindCSGAccountNumber(getDataRequest)

            If Not getDataResponse.Exception Then

                Dim resAccArray() As EntityEBSServices.ConvertedBillingAccount
                If Not getDataResponse.ConvertedAccounts Is Nothing Then
                    resAccArray = getDataResponse.ConvertedAccounts
                    For Each item As EntityEBSServices.ConvertedBillingAccount In resAccArray

                        If Not item.LinesOfBusiness Is Nothing Then


                            ' Order of the loop matters: the first qualifying item wins, and any
                            ' later items are never examined.
                            If item.LinesOfBusiness.ToUpper.Contains("I") Then
                                If Not item.AccountID Is Nothing Then

                                    ' The summary list is rebuilt rather than appended to, and the
                                    ' method returns right after adding, so the list holds exactly
                                    ' one entry.
                                    account.ConvertedBillingAccountsSummary = New List(Of BLConvertedBillingAccount)
                                    Dim _m = New BLConvertedBillingAccount

                                    _m.AccountID = item.AccountID.Trim
                                    _m.LinesOfBusiness = item.LinesOfBusiness.Trim
                                    ' Keeps the pre-conversion account number the caller passed
                                    ' in, so the new AccountID can be traced back to it.
                                    _m.PreconversionParentAccountNumber = accountNumber
                                    account.ConvertedBillingAccountsSummary.Add(_m)

                                    ' State is saved to session before returning, so the new
                                    ' summary survives to the next request.
                                    SetSession("AccountManager", ValuesForSetSession)
                                    Return item.AccountID.Trim
                                End If
                            End If

                        End If
                    Next

                End If


                Return Nothing
            Else

                ' The friendly message from the service takes priority; the fixed text is only a
                ' fallback when the service supplied none.
                If True = (Not getDataResponse.DraviVio_Friendly_Messages Is Nothing) Then
                    _LastCCOMDisplayFriendlyExceptionMessage = getDataResponse.DraviVio_Friendly_Messages
                Else
                    _LastCCOMDisplayFriendlyExceptionMessage = "Sorry, we're unable to take your request at this time."
                End If

                BLCommon.LogException(New Exception("Account Manager -Change contact Email Address failed as:" & getDataResponse.ExceptionMessage), Enumerations.ExceptionSeverity.Fatal)

                Return Nothing
            End If

        Catch ex As Exception
            ' Exceptions are logged as Fatal and then rethrown, so callers still see the failure.
            BLCommon.LogException(ex, Enumerations.ExceptionSeverity.Fatal)
            Throw
        End Try

    End Function

    ''' <summary>
    ''' Fetches the customer's CPNI security code by customer ID. The routing area is derived from
    ''' the account number, and the code is cached on account when one exists. Returns Nothing both
    ''' when the call fails and when the customer has no code; the message set for the UI tells the
    ''' two cases apart.
    ''' </summary>
    Public Overrides Function GetCPNISecurityCode(ByVal trackingID As String, ByVal accountnumber As String, ByVal customerID As String) As String

        Dim getCustomerRequest = New EntityEBSServices.GetCustomerRequest
        Dim getCustomerResponse = New EntityEBSServices.GetCustomerResponse
        Dim _Csginfo = New EntityEBSServices.CsgHeaderInfo

        Dim _SecurityCode As String


        Try

            PopulateLocalVariables(trackingID)

            getCustomerRequest.customerID = customerID
            ' ConversationId and Region are sent blank; only RoutingArea carries data in the
            ' header.
            _Csginfo.ConversationId = ""
            _Csginfo.Region = ""
            ' The first six characters of the account number plus "00", e.g. "1234567890123456"
            ' gives "12345600". accountnumber must be non-null with at least six characters,
            ' otherwise Substring throws and the exception is logged and rethrown.
            _Csginfo.RoutingArea = accountnumber.Substring(0, 6) & "00"

            getCustomerRequest.csgHeaderInfo = _Csginfo

            Dim provider As IEBSServicesProvider = CType(Activator.GetObject(GetType(IEBSServicesProvider), HttpContext.Current.Application("RemoteURL_EBSServicesProvider")), IEBSServicesProvider)
            getCustomerResponse = provider.GetCustomer(getCustomerRequest)

            If Not getCustomerResponse.Exception Then


                ' A successful call with a null SecurityCode is treated as "no current code" and
                ' is not logged as an error.
                If Not getCustomerResponse.SecurityCode Is Nothing Then

                    _SecurityCode = getCustomerResponse.SecurityCode

                    ' account may be Nothing here; the code is still returned and the session
                    ' saved either way.
                    If Not account Is Nothing Then
                        account.CPNISecuritycode = _SecurityCode
                    End If

                    SetSession("AccountManager", ValuesForSetSession)
                    Return _SecurityCode
                Else
                    _LastCCOMDisplayFriendlyExceptionMessage = "Sorry, your account does not have a current security code."
                    Return Nothing

                End If

            Else
                If True = (Not getCustomerResponse.DraviVio_Friendly_Messages Is Nothing) Then
                    _LastCCOMDisplayFriendlyExceptionMessage = getCustomerResponse.DraviVio_Friendly_Messages
                Else
                    _LastCCOMDisplayFriendlyExceptionMessage = "Sorry, we're unable to retrieve your security code."
                End If

                BLCommon.LogException(New Exception("Account Manager - Get Customer  failed as:" & getCustomerResponse.ExceptionMessage), Enumerations.ExceptionSeverity.Fatal)
                Return Nothing
            End If

        Catch ex As Exception
            BLCommon.LogException(ex, Enumerations.ExceptionSeverity.Fatal)
            Throw ex

        End Try

    End Function

    ''' <summary>
    ''' Writes securityCode into the customer custom field at index "4" and mirrors the value into
    ''' account.CPNISecuritycode on success. Returns True only when the response is non-null and
    ''' reports no exception. A response with Exception set returns False with a fixed message.
    ''' </summary>
    Public Overrides Function UpdateCPNISecurityCode(ByVal trackingID As String, ByVal accountnumber As String, ByVal customerID As String, ByVal securityCode As String) As Boolean

        Dim updateCustomFieldRequest = New EntityEBSServices.UpdateCustomFieldRequest
        Dim updateCustomFieldResponse = New EntityEBSServices.UpdateCustomFieldResponse
        Dim _Csginfo = New EntityEBSServices.CsgHeaderInfo
        Dim _customField = New EntityEBSServices.customFieldUpdate



        Try

            PopulateLocalVariables(trackingID)

            updateCustomFieldRequest.CustomerID = customerID

            'Pass a blank string for conversationID and Region. 
            _Csginfo.ConversationId = ""
            _Csginfo.Region = ""
            ' When accountnumber is Nothing, RoutingArea is left unset and the request is still
            ' sent. Otherwise the same six-characters-plus-"00" rule as GetCPNISecurityCode
            ' applies.
            If Not accountnumber Is Nothing Then
                _Csginfo.RoutingArea = accountnumber.Substring(0, 6) & "00"
            End If
            updateCustomFieldRequest.CsgHeaderInfo = _Csginfo

            'so far you need only one parameter _customField. and it is of type String.
            _customField.Index = "4"
            ' securityCode is passed through unchanged; no format or length check happens here.
            _customField.Value = securityCode
            updateCustomFieldRequest.CustomField = _customField


            Dim provider As IEBSServicesProvider = CType(Activator.GetObject(GetType(IEBSServicesProvider), HttpContext.Current.Application("RemoteURL_EBSServicesProvider")), IEBSServicesProvider)
            updateCustomFieldResponse = provider.UpdateCustomField(updateCustomFieldRequest)

            If Not updateCustomFieldResponse Is Nothing Then

                If Not updateCustomFieldResponse.Exception Then

                    If Not account Is Nothing Then
                        ' The local copy is updated only after the service confirms the update, so
                        ' the session never holds an unconfirmed code.
                        account.CPNISecuritycode = securityCode
                    End If

                    SetSession("AccountManager", ValuesForSetSession)
                    Return True

                Else
                    _LastCCOMDisplayFriendlyExceptionMessage = "Sorry, we're unable to update your security code."
                    Return False
                End If

            Else
                If True = (Not updateCustomFieldResponse.DraviVio_Friendly_Messages Is Nothing) Then
                    _LastCCOMDisplayFriendlyExceptionMessage = updateCustomFieldResponse.DraviVio_Friendly_Messages
                Else
                    _LastCCOMDisplayFriendlyExceptionMessage = "Sorry, we're unable to update your security code."
                End If

                BLCommon.LogException(New Exception("Account Manager - Update Security Code  failed as:" & updateCustomFieldResponse.ExceptionMessage), Enumerations.ExceptionSeverity.Fatal)
                Return False

            End If

        Catch ex As Exception
            BLCommon.LogException(ex, Enumerations.ExceptionSeverity.Fatal)
            Throw ex

        End Try

    End Function


    ''' <summary>
    ''' Looks up the username for the account number stored in MyAccountRetUNameAccount, which
    ''' GetAccountsForRetrieveUsername fills. When that account number is Nothing, no call is made
    ''' and the function ends with its default value False. On success it also copies the secret
    ''' question into account.SecurityQuestion.
    ''' </summary>
    Public Overrides Function GetLoginIDUserName(ByVal trackingID As String) As Boolean

        Dim getLoginRequest As New EntityMemberServices.GetLoginRequest
        Dim getLoginResponse As New EntityMemberServices.GetLoginResponse

        Try

            PopulateLocalVariables(trackingID)

            'Form request object w/ params needed to invoke service method ...

            If Not MyAccountRetUNameAccount.AccountNumber Is Nothing Then

                ' Precondition: GetAccountsForRetrieveUsername must have found a single match
                ' earlier in this session, otherwise AccountNumber is still Nothing.
                getLoginRequest.AccountNumber = MyAccountRetUNameAccount.AccountNumber


                'Invoke service & receive response ...

                Dim provider As IMemberServicesProvider = CType(Activator.GetObject(GetType(IMemberServicesProvider), HttpContext.Current.Application("RemoteURL_MemberServicesProvider")), IMemberServicesProvider)
                getLoginResponse = provider.GetLoginID(getLoginRequest)

                'Evaluate and act upon results ...

                If Not getLoginResponse.Exception Then

                    ' should retrieve username info on success exist   
                    If Not getLoginResponse.UserName Is Nothing Then
                        ' The property getter creates an instance on demand, so this check always
                        ' passes.
                        If Not MyAccountRetUNameAccount Is Nothing Then
                            MyAccountRetUNameAccount.UserName = getLoginResponse.UserName
                        End If
                        'to assign the secret question populated into account object.
                        If Not getLoginResponse.SecretQuestion Is Nothing Then
                            ' The secret question is only copied when a username came back; a
                            ' response with a question but no username returns False.
                            account.SecurityQuestion = getLoginResponse.SecretQuestion
                        End If

                        SetSession("AccountManager", ValuesForSetSession)
                        Return True
                    Else
                        _LastCCOMDisplayFriendlyExceptionMessage = "Sorry, unable retrieve username for this account number."
                        Return False
                    End If

                Else

                    If True = (Not getLoginResponse.DraviVio_Friendly_Messages Is Nothing) Then
                        _LastCCOMDisplayFriendlyExceptionMessage = getLoginResponse.DraviVio_Friendly_Messages
                    Else
                        _LastCCOMDisplayFriendlyExceptionMessage = "Sorry, we're unable to retrieve your username."
                    End If

                    BLCommon.LogException(New Exception("Account Manager - Get Login username  failed as:" & getLoginResponse.ExceptionMessage), Enumerations.ExceptionSeverity.Fatal)

                    Return False

                End If

            End If
        Catch ex As Exception

            BLCommon.LogException(ex, Enumerations.ExceptionSeverity.Fatal)
            ' A generic username message is set before rethrowing, so the UI has text to show even
            ' when an exception escapes.
            _LastCCOMDisplayFriendlyExceptionMessage = "Sorry, we're unable to retrieve your username."
            Throw ex

        End Try

    End Function


    ''' <summary>
    ''' This methods gets the list of Accounts, if any, from CSG.
    ''' </summary>
    ''' <param name="TrackingID">CYMETIA Session Id</param>
    ''' <param name="AccountNumber">16-digit AccountNumber used for criteria in CSG call.</param>
    ''' <param name="PhoneNumber">10-digit PhoneNumber used for criteria in CSG call, when Accountnumber is not available.</param>
    ''' <param name="ZipCode">User provided Zipcode</param>
    ''' <returns>Enumeration to help the UI present the next appropriate step</returns>
    ''' <remarks></remarks>
    Public Function GetAccountsForRetrieveUsername(ByVal TrackingID As String,
                                                   ByVal AccountNumber As String,
                                                   ByVal PhoneNumber As String,
                                                   ByVal ZipCode As String) As Enumerations.BLRetUsernameStatus


        ' _ZipMatchCnt starts at 0, and _MatchedAccount keeps the last account whose zip matched.
        Dim _Criteria As New EntityEBSServices.AccountCriteriaCSG
        Dim _BLListAccounts As New List(Of IRetUNameAccount)
        Dim _BLFinalAcctList As List(Of String)
        Dim _Request As EntityEBSServices.GetAccountsRequestCSG
        Dim _Response As EntityEBSServices.GetAccountsResponseCSG
        Dim _BLAccount As BLRetUserNameAccount
        Dim _provider As IEBSServicesProvider
        Dim _ZipMatchCnt As Integer
        Dim _MatchedAccount As IRetUNameAccount = Nothing

        Try

            PopulateLocalVariables(TrackingID)

            '0 = GetAccountsCriteriaChoiceCSG.AccountId, 5 = GetAccountsCriteriaChoiceCSG.phone
            'GetAccountsCriteriaChoiceCSG.fname = 9, GetAccountsCriteriaChoiceCSG.lname=10

            If Not AccountNumber Is Nothing AndAlso AccountNumber.Length = 16 Then
                'Fill the Criteria Object 
                _Criteria.Item = AccountNumber
                _Criteria.ItemElementName = 0 'Setting as Account Number Lookup
            Else
                'Account number is not present, so fill the phone number
                _Criteria.Item = PhoneNumber
                _Criteria.ItemElementName = 5 'Setting as Phone Number Lookup
            End If

            'Fill the Request Object
            _Request = New EntityEBSServices.GetAccountsRequestCSG(Nothing, _Criteria)
            ' The provider is cleared in Finally, but the session save there runs on every path,
            ' including errors.
            _provider = CType(Activator.GetObject(GetType(IEBSServicesProvider),
                                                  HttpContext.Current.Application("RemoteURL_EBSServicesProvider")), IEBSServicesProvider)


            _Response = _provider.GetAccountsFromCSG(_Request)

            'Check for Exception and return error
            If _Response.Exception Then
                GetAccountsForRetrieveUsername = Enumerations.BLRetUsernameStatus.Error

                If True = (Not _Response.DraviVio_Friendly_Messages Is Nothing) Then
                    _LastCCOMDisplayFriendlyExceptionMessage = _Response.DraviVio_Friendly_Messages
                Else
                    _LastCCOMDisplayFriendlyExceptionMessage = "No accounts were found with the provided account number or phone number"
                End If
            Else

                If Not _Response.Accounts Is Nothing Then
                    If _Response.Accounts.Length > 0 Then

                        'Get Result from Provider and loop through 
                        For Each item As EntityEBSServices.AccountCSG In _Response.Accounts

                            _BLAccount = New BLRetUserNameAccount
                            ' Accounts with ConnectStatus F or C are skipped entirely, so they
                            ' never count toward zip matches.
                            If Not item.ConnectStatus = EntityEBSServices.ConnectStatus.F AndAlso Not item.ConnectStatus = EntityEBSServices.ConnectStatus.C Then

                                ' Only the first five characters of a zip are kept, e.g.
                                ' "12345-6789" becomes "12345". Zips of four or fewer characters
                                ' leave ZipCode unset.
                                If Not item.ZipCode Is Nothing AndAlso item.ZipCode.Length > 4 Then
                                    _BLAccount.ZipCode = item.ZipCode.Substring(0, 5)
                                End If
                                If Not item.AccountId Is Nothing Then
                                    _BLAccount.AccountNumber = item.AccountId
                                End If

                                _BLListAccounts.Add(_BLAccount)


                            End If

                        Next


                        ' Counts accounts whose five-character zip equals the user's ZipCode and
                        ' stops as soon as a second match is found. For example, with zips
                        ' "11111", "22222", "11111" and the user entering "11111", the loop exits
                        ' on the third item with a count of 2.
                        For Each item As BLRetUserNameAccount In _BLListAccounts
                            If item.ZipCode = ZipCode Then
                                _ZipMatchCnt += 1
                                _MatchedAccount = item
                            End If
                            If _ZipMatchCnt > 1 Then
                                Exit For
                            End If
                        Next

                        ' Two or more matches give Mutliple, exactly one gives Success, and none
                        ' gives Error with a call-in message. A single match can still become
                        ' Error later if no security question is found.
                        If _ZipMatchCnt > 1 Then
                            'So, we got more than one Matches, transfer or go to customer service
                            'Based on this outcome, you would also ask to TALK to a CUSTOMER SERVICE
                            GetAccountsForRetrieveUsername = Enumerations.BLRetUsernameStatus.Mutliple
                        ElseIf _ZipMatchCnt = 1 Then
                            GetAccountsForRetrieveUsername = Enumerations.BLRetUsernameStatus.Success
                            'Only One Match found
                            _BLFinalAcctList = Me.GetSecurityQuestion(TrackingID, _MatchedAccount.AccountNumber)


                            If Not _BLFinalAcctList Is Nothing AndAlso _BLFinalAcctList.Count > 0 Then
                                ' The matched account number and zip are stored only once a
                                ' security question exists. This is the state that
                                ' GetLoginIDUserName reads later.
                                MyAccountRetUNameAccount.SecretQuestion = _BLFinalAcctList(0)
                                MyAccountRetUNameAccount.AccountNumber = _MatchedAccount.AccountNumber
                                MyAccountRetUNameAccount.ZipCode = _MatchedAccount.ZipCode
                            Else
                                GetAccountsForRetrieveUsername = Enumerations.BLRetUsernameStatus.Error
                            End If
                        Else
                            'No Account Was Found, So, ZipMatchCnt=0
                            GetAccountsForRetrieveUsername = Enumerations.BLRetUsernameStatus.Error
                            _LastCCOMDisplayFriendlyExceptionMessage = "Our system is unable to provide the information necessary to obtain your username online at this time.  Please call 1-800-555-0100 for assistance."
                        End If
                    Else

                        'No Account Was Found, So, ZipMatchCnt=0
                        _LastCCOMDisplayFriendlyExceptionMessage = "Our system is unable to provide the information necessary to obtain your username online at this time.  Please call 1-800-555-0100 for assistance."
                        GetAccountsForRetrieveUsername = Enumerations.BLRetUsernameStatus.Error

                    End If
                End If

            End If

        Catch ex As Exception
            ' Unlike the other methods, exceptions are swallowed here: the result is Error,
            ' nothing is logged, and no message is set.
            GetAccountsForRetrieveUsername = Enumerations.BLRetUsernameStatus.Error
        Finally
            SetSession("AccountManager", ValuesForSetSession)
            _provider = Nothing
        End Try

    End Function
#End Region

#End Region

#Region "My Profile Page Methods"

    ''' <summary>
    ''' Restores per-tracking-ID state first, then returns the username-retrieval account, which is
    ''' created empty if none exists yet.
    ''' </summary>
    Public Function GetMyAccountRetUNameAccount(trackingid As String) As IRetUNameAccount
        PopulateLocalVariables(trackingid)
        Return MyAccountRetUNameAccount
    End Function

    ''' <summary>
    ''' Lazy getter: the backing field is created on first read, so callers never get Nothing from
    ''' it.
    ''' </summary>
    Private Property MyAccountRetUNameAccount As BLRetUserNameAccount
        Get
            If m_MyAccountRetUserName Is Nothing Then
                m_MyAccountRetUserName = New BLRetUserNameAccount
            End If
            Return m_MyAccountRetUserName

        End Get
        Set(ByVal value As BLRetUserNameAccount)
            m_MyAccountRetUserName = value
        End Set
    End Property

    ''' <summary>
    ''' Loads email addresses for each member service package that has none yet, using the login ID.
    ''' It runs only when "email" is not yet in MyAccountCachedPropertyNames and the person has at
    ''' least one package. Results are merged by BuildMSPackage_ForGetEmailAccounts.
    ''' </summary>
    Public Overrides Sub GetEmailAccounts(ByVal trackingid As String)

        Dim getEmailRequest As New EntityMemberServices.GetEmailAddressListForLoginRequest
        Dim getEmailResponse As New EntityMemberServices.GetEmailAddressListForLoginResponse

        Try

            PopulateLocalVariables(trackingid)

            ' Every condition in this chain must hold; any missing object or an empty package list
            ' skips the lookup without an error.
            If Not account Is Nothing AndAlso Not account.MyAccountCachedPropertyNames Is Nothing AndAlso Not account.MyAccountCachedPropertyNames.Contains("email") AndAlso Not account.Person Is Nothing AndAlso Not account.Person.MSPackageInfo Is Nothing AndAlso account.Person.MSPackageInfo.Count > 0 Then

                For Each package As BLAccount.BLMember.BLMSPackageInfo In account.Person.MSPackageInfo

                    If package.emailsField Is Nothing Then

                        getEmailRequest.csrLogin = CSRLOGIN
                        getEmailRequest.csrPassword = CSRPASSWORD
                        getEmailRequest.userName = account.LoginID

                        ' "email" is recorded as cached, and saved, before the remote call. Later
                        ' calls in the same session therefore skip the lookup, even if this call
                        ' fails.
                        If Not account.MyAccountCachedPropertyNames.Contains("email") Then
                            account.MyAccountCachedPropertyNames.Add("email")
                            SetSession("AccountManager", ValuesForSetSession)
                        End If

                        Dim provider As IMemberServicesProvider = CType(Activator.GetObject(GetType(IMemberServicesProvider), HttpContext.Current.Application("RemoteURL_MemberServicesProvider")), IMemberServicesProvider)
                        ' The request is the same for every package, but it is only sent for
                        ' packages whose emailsField is still Nothing. After the first merge,
                        ' matching packages are already filled and are skipped.
                        getEmailResponse = provider.GetEmailAddressListForLogin(getEmailRequest)

                        If Not getEmailResponse.Exception Then
                            BuildMSPackage_ForGetEmailAccounts(getEmailResponse)
                        Else
                            If True = (Not getEmailResponse.DraviVio_Friendly_Messages Is Nothing) Then
                                _LastCCOMDisplayFriendlyExceptionMessage = getEmailResponse.DraviVio_Friendly_Messages
                            Else
                                _LastCCOMDisplayFriendlyExceptionMessage = "Sorry, we're unable to take your request at this time."
                            End If
                            SetSession("AccountManager", ValuesForSetSession)
                        End If

                    End If

                Next

            End If

            SetSession("AccountManager", ValuesForSetSession)

        Catch ex As Exception
            BLCommon.LogException(ex, Enumerations.ExceptionSeverity.Fatal)
            Throw ex
        Finally
            getEmailRequest = Nothing
            getEmailResponse = Nothing
        End Try

    End Sub

    ''' <summary>
    ''' Turns each family in the response into a package with its emails. It then copies that email
    ''' list onto every existing package whose trimmed provisioningId matches. Only existing
    ''' packages are updated; newly built packages are not added to MSPackageInfo.
    ''' </summary>
    Private Sub BuildMSPackage_ForGetEmailAccounts(ByVal objResponse As EntityMemberServices.GetEmailAddressListForLoginResponse)

        If Not objResponse Is Nothing AndAlso Not objResponse.families Is Nothing Then

            ' Makes sure Person and MSPackageInfo exist so the matching loop below can run. With a
            ' freshly created empty list, nothing gets matched.
            If account.Person Is Nothing Then
                account.Person = New BLAccount.BLMember
            End If
            If account.Person.MSPackageInfo Is Nothing Then
                account.Person.MSPackageInfo = New List(Of IAccount.IMember.IMemberServicePackageInfo)
            End If

            For Each family As EntityMemberServices.PackageInfo In objResponse.families

                If Not family Is Nothing Then

                    Dim package As New BLAccount.BLMember.BLMSPackageInfo

                    If Not family.emails Is Nothing Then
                        package.emailsField = New List(Of IAccount.IMember.IMemberServiceEmailInfo)

                        For Each email As EntityMemberServices.EmailInfo In family.emails

                            If Not email Is Nothing Then

                                Dim emailInfo As New BLAccount.BLMember.BLMSEmailInfo

                                If Not email.domain Is Nothing Then
                                    emailInfo.domainField = email.domain
                                End If
                                If Not email.HOHStatus Is Nothing Then
                                    emailInfo.hOHStatusField = email.HOHStatus
                                    ' HOHStatus is trimmed and upper-cased, so " p " marks a
                                    ' parent address. Every other value, including "C", means not
                                    ' parent.
                                    Select Case email.HOHStatus.ToString.Trim.ToUpper
                                        Case "P"
                                            emailInfo.IsParentEAddressField = True
                                        Case "C"
                                            emailInfo.IsParentEAddressField = False
                                        Case Else
                                            emailInfo.IsParentEAddressField = False
                                    End Select
                                End If
                                If Not email.provisioningId Is Nothing Then
                                    emailInfo.provisioningIdField = email.provisioningId
                                End If
                                If Not email.status Is Nothing Then
                                    emailInfo.statusField = email.status
                                End If
                                If Not email.userName Is Nothing Then
                                    emailInfo.userNameField = email.userName
                                End If

                                package.emailsField.Add(emailInfo)

                            End If

                        Next
                    End If

                    If Not family.provisioningId Is Nothing Then
                        package.provisioningIdField = family.provisioningId
                    End If

                    ' Existing packages with no email list get an empty one, so after this loop
                    ' none of them has emailsField set to Nothing.
                    For Each existingPackage As BLAccount.BLMember.BLMSPackageInfo In account.Person.MSPackageInfo
                        If existingPackage.emailsField Is Nothing Then
                            existingPackage.emailsField = New List(Of IAccount.IMember.IMemberServiceEmailInfo)
                        End If
                        ' Both provisioning IDs are trimmed before comparing, e.g. "ABC " matches
                        ' "ABC". If family.provisioningId was Nothing, package.provisioningIdField
                        ' was never set by this code.
                        If existingPackage.provisioningIdField.Trim = package.provisioningIdField.Trim Then
                            ' Matching packages share the same list instance rather than a copy.
                            existingPackage.emailsField = package.emailsField
                        End If
                    Next

                    ' The session is saved after each family, so state merged so far persists even
                    ' if a later family throws.
                    SetSession("AccountManager", ValuesForSetSession)

                End If

            Next

        End If

    End Sub

#End Region

End Class
