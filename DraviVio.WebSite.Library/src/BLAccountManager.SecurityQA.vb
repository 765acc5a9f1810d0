' Handles the security question and answer, contact details, package security keys and
' account-number checks for the visitor's account held in session state. Each public method first
' calls PopulateLocalVariables with the tracking id and then reads account, the CSR credentials or
' serviceabilityResults. Several of them build a request for a remote member-services provider,
' reached through a .NET Remoting proxy, and copy a successful reply back onto the account. After
' changing account state, or after storing a friendly error message in
' _LastCCOMDisplayFriendlyExceptionMessage, the methods save the object under the "AccountManager"
' session key so later requests see the change. Errors reported by the service come back as False
' or Nothing along with a message, while thrown exceptions are logged and rethrown.
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports DraviVio.CommonEntities.Library
Imports DraviVio.CommonEntities.Library.EntityMemberServices
Imports DraviVio.CommonEntities.Library.EntityEBSServices
Imports DraviVio.CommonEntities.Library.Enumerations
Imports DraviVio.WebSite.Library.Common
Imports System.Collections.Generic
Imports System.Web
Imports DraviVio.WebSite.Library.Providers

Partial Public Class BLAccountManager
    Inherits AccountClient

    ''' <summary>
    ''' Changes the login's security question and answer on the member-services side, and copies
    ''' them onto the cached account only after the service reports no exception. It returns True
    ''' only on that path. A service error or a missing account stores a friendly message, saves the
    ''' session and returns False. A Nothing reply skips every branch and reaches the final Return
    ''' False with no message set.
    ''' </summary>
    Public Overrides Function ChangeSecurityQA(ByVal trackingid As String, ByVal newQuestion As String, ByVal newAnswer As String) As Boolean
        Dim securityQARequest As New EntityMemberServices.ChangeMSSecurityQARequest()
        Dim CommonResponse As New EntityMemberServices.TheCommonResponse()

        Try
            ' Runs before account, CSRLOGIN or CSRPASSWORD are read below.
            PopulateLocalVariables(trackingid)

            securityQARequest.csrlogin = CSRLOGIN
            securityQARequest.csrpassword = CSRPASSWORD
            ' This service call is keyed by the login id, while the read methods below send the
            ' OSS account number instead.
            securityQARequest.userName = account.LoginID
            securityQARequest.securityQuestion = newQuestion
            securityQARequest.securityAnswer = newAnswer

            ' The proxy address is read from application state under
            ' "RemoteURL_MemberServicesProvider". Activator.GetObject only builds a remoting
            ' proxy, so a wrong address shows up on the call on the next line, where the Catch
            ' logs it and rethrows it.
            Dim vMSServices As IMemberServicesProvider = CType(Activator.GetObject(GetType(IMemberServicesProvider), CType(HttpContext.Current.Application("RemoteURL_MemberServicesProvider"), String)), IMemberServicesProvider)
            CommonResponse = vMSServices.changeMSSecurityQA(securityQARequest)
            If CommonResponse IsNot Nothing Then
                If Not (CommonResponse.Exception) Then
                    ' This point is reached only after the service has accepted the change. The
                    ' Else branch therefore returns False and logs an error while the remote
                    ' question and answer are already updated.
                    If (account IsNot Nothing) Then
                        account.SecurityQuestion = newQuestion
                        account.SecurityAnswer = newAnswer
                        ' Persists the updated account under the "AccountManager" session key so
                        ' that it lasts beyond this request.
                        Me.SetSession("AccountManager", Me.ValuesForSetSession)
                        Return True
                    Else
                        If (CommonResponse.DraviVio_Friendly_Messages IsNot Nothing) Then
                            _LastCCOMDisplayFriendlyExceptionMessage = CommonResponse.DraviVio_Friendly_Messages
                        Else
                            _LastCCOMDisplayFriendlyExceptionMessage = "Sorry, we're unable to take your request at this time."
                        End If
                        Me.SetSession("AccountManager", Me.ValuesForSetSession)
                        Common.LogException(New Exception("Account Manager -Change Security QA failed the account object was nothing when trying to assign the new question and answer to it. "), ExceptionSeverity.Error)
                        Return False
                    End If
                Else
                    ' The service's own friendly text is preferred, and the fixed apology is used
                    ' only when the reply carries none. The service's ExceptionMessage goes to the
                    ' log, not to the user.
                    If (CommonResponse.DraviVio_Friendly_Messages IsNot Nothing) Then
                        _LastCCOMDisplayFriendlyExceptionMessage = CommonResponse.DraviVio_Friendly_Messages
                    Else
                        _LastCCOMDisplayFriendlyExceptionMessage = "Sorry, we're unable to take your request at this time."
                    End If
                    Me.SetSession("AccountManager", Me.ValuesForSetSession)
                    Common.LogException(New Exception("Account Manager -Change Security QA failed as:" & CommonResponse.ExceptionMessage), ExceptionSeverity.Error)
                    Return False
                End If
            End If

        Catch ex As Exception
            ' Logged here and then rethrown, so callers still see the failure.
            Common.LogException(ex, ExceptionSeverity.Error)
            Throw ex
        End Try
        ' Reached only when the service reply is Nothing.
        Return False
    End Function

    ''' <summary>
    ''' Applies contact edits to the cached account only, with no remote call. The edits last
    ''' because of the session save at the end.
    ''' </summary>
    Public Overrides Sub UpdateMemberInformation(ByVal trackingid As String, ByVal lName As String, ByVal fName As String, ByVal phone As String, ByVal email As String, Optional ByVal street1 As String = Nothing, Optional ByVal street2 As String = Nothing, Optional ByVal city As String = Nothing, Optional ByVal state As String = Nothing, Optional ByVal zip As String = Nothing, Optional ByVal isShippingAddress As Boolean = False)
        Try
            PopulateLocalVariables(trackingid)
            With account
                ' The member is created on demand so that the name and email assignments below
                ' never run against a Nothing Person.
                If account.Person Is Nothing Then account.Person = New BLAccount.BLMember
                .Person.LastName = lName
                .Person.FirstName = fName
                ' An empty email leaves the list untouched. A non-empty one is appended on every
                ' call without checking for duplicates, so two calls with the same address leave
                ' two entries.
                If Not email = String.Empty Then
                    If .Person.Email Is Nothing Then
                        .Person.Email = New List(Of IAccount.IMember.IEmail)
                    End If
                    .Person.Email.Add(New BLAccount.BLMember.BLEMail(email, True))
                End If

                ' Phone is always overwritten, including with an empty string.
                .Phone = phone
                ' The address is written only when street1 is given, and then all five fields are
                ' replaced, so an omitted street2, city, state or zip becomes Nothing on the
                ' target. isShippingAddress chooses shipping or billing, and the other address is
                ' left unchanged.
                If street1 IsNot Nothing Then

                    If isShippingAddress Then
                        If .ShippingAddress Is Nothing Then
                            .ShippingAddress = New BLAddress
                        End If
                        .ShippingAddress.Street1 = street1
                        .ShippingAddress.Street2 = street2
                        .ShippingAddress.City = city
                        .ShippingAddress.State = state
                        .ShippingAddress.Zip = zip
                    Else
                        If .BillingAddress Is Nothing Then
                            .BillingAddress = New BLAddress
                        End If
                        .BillingAddress.Street1 = street1
                        .BillingAddress.Street2 = street2
                        .BillingAddress.City = city
                        .BillingAddress.State = state
                        .BillingAddress.Zip = zip
                    End If
                End If
            End With
            Me.SetSession("AccountManager", Me.ValuesForSetSession)
        Catch ex As Exception
            Common.LogException(ex, ExceptionSeverity.Error)
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Decides whether package security keys must be fetched. The refresh runs only when the
    ''' cached-names list exists, does not contain "securitykeys", and the member has at least one
    ''' package whose SecurityKeys is Nothing. The first such package ends the loop and returns the
    ''' refresh result. In every other case the function ends without a Return, so VB yields the
    ''' Boolean default False.
    ''' </summary>
    Public Overrides Function GetMSSecurityKeys(ByVal trackingid As String) As Boolean

        ' This call sits outside the Try, so exceptions from it are not logged here.
        PopulateLocalVariables(trackingid)
        Try
            If account IsNot Nothing Then
                If account.MyAccountCachedPropertyNames IsNot Nothing Then
                    If Not account.MyAccountCachedPropertyNames.Contains("securitykeys") Then
                        If account.Person IsNot Nothing Then
                            If account.Person.MSPackageInfo IsNot Nothing Then
                                If account.Person.MSPackageInfo.Count > 0 Then
                                    For Each pkg As BLAccount.BLMember.BLMSPackageInfo In account.Person.MSPackageInfo
                                        If pkg.SecurityKeys Is Nothing Then
                                            Return UpdateMyAccountSecurityKeysInAccountObject()
                                        End If
                                    Next
                                End If
                            End If
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            Common.LogException(ex, ExceptionSeverity.Error)
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Fetches the security keys for every package of account.OSSProvidedAccountNumber and merges
    ''' them into the member's package list. It returns True only when a non-empty package array was
    ''' merged, and False for an empty or missing array, a service error or a Nothing reply.
    ''' </summary>
    Private Function UpdateMyAccountSecurityKeysInAccountObject() As Boolean

        Dim keysRequest As New EntityMemberServices.GetMSSecurityKeysRequest()
        Dim getMSSecurityKeysReply As New EntityMemberServices.GetMSSecurityKeysResponse()

        keysRequest.accountId = account.OSSProvidedAccountNumber
        keysRequest.csrLogin = CSRLOGIN
        keysRequest.csrPassword = CSRPASSWORD
        keysRequest.type = "SECURITYKEY"

        ' The "securitykeys" marker is recorded and saved before the remote call. As a result,
        ' GetMSSecurityKeys will not ask for keys again for this session even if the call below
        ' fails or returns no packages.
        If Not account.MyAccountCachedPropertyNames.Contains("securitykeys") Then
            account.MyAccountCachedPropertyNames.Add("securitykeys")
            Me.SetSession("AccountManager", Me.ValuesForSetSession)
        End If

        Dim vMSServices As IMemberServicesProvider = CType(Activator.GetObject(GetType(IMemberServicesProvider), CType(HttpContext.Current.Application("RemoteURL_MemberServicesProvider"), String)), IMemberServicesProvider)
        getMSSecurityKeysReply = vMSServices.GetMSSecurityKeys(keysRequest)
        If getMSSecurityKeysReply IsNot Nothing Then
            If Not (getMSSecurityKeysReply.Exception) Then
                If getMSSecurityKeysReply.packageArray IsNot Nothing Then
                    If getMSSecurityKeysReply.packageArray.Length > 0 Then
                        ' GetUpperBound(0) is the last index, so a reply with three packages loops
                        ' j over 0, 1 and 2.
                        For j = 0 To getMSSecurityKeysReply.packageArray.GetUpperBound(0)
                            Dim msPckgInfoToAdd As New BLAccount.BLMember.BLMSPackageInfo
                            msPckgInfoToAdd.provisioningIdField = getMSSecurityKeysReply.packageArray(j).provisioningId
                            ' A package that has no key array leaves SecurityKeys as Nothing on
                            ' msPckgInfoToAdd.
                            If getMSSecurityKeysReply.packageArray(j).securityKeysArray IsNot Nothing Then
                                If getMSSecurityKeysReply.packageArray(j).securityKeysArray.KeysArray IsNot Nothing Then
                                    msPckgInfoToAdd.SecurityKeys = New List(Of String)
                                    For i = 0 To getMSSecurityKeysReply.packageArray(j).securityKeysArray.KeysArray.GetUpperBound(0)
                                        msPckgInfoToAdd.SecurityKeys.Add(getMSSecurityKeysReply.packageArray(j).securityKeysArray.KeysArray(i))
                                    Next
                                End If
                            End If
                            If account Is Nothing Then account = New BLAccount
                            If account.Person Is Nothing Then account.Person = New BLAccount.BLMember
                            If account.Person.MSPackageInfo Is Nothing Then account.Person.MSPackageInfo = New List(Of IAccount.IMember.IMemberServicePackageInfo)

                            ' Existing packages are matched by trimmed provisioning id and take
                            ' the new key list, while unmatched existing packages get an empty
                            ' list in place of Nothing. New entries are added only to an empty
                            ' package list. For example, with an empty list and a reply holding
                            ' packages A then B, A is added, and B is then only compared against
                            ' A.
                            If account.Person.MSPackageInfo.Count > 0 Then
                                For Each pkg As BLAccount.BLMember.BLMSPackageInfo In account.Person.MSPackageInfo
                                    If pkg.SecurityKeys Is Nothing Then pkg.SecurityKeys = New List(Of String)
                                    'sometimes the Giopro API will add spaces to the number strings and screw up this comparason:
                                    If pkg.provisioningIdField.Trim = msPckgInfoToAdd.provisioningIdField.Trim Then pkg.SecurityKeys = msPckgInfoToAdd.SecurityKeys
                                Next
                            Else
                                account.Person.MSPackageInfo.Add(msPckgInfoToAdd)
                            End If
                        Next
                        ' The session is saved once, after every package in the reply has been
                        ' merged.
                        Me.SetSession("AccountManager", Me.ValuesForSetSession)
                        Return True
                    Else
                        Return False
                    End If
                Else
                    Return False
                End If
            Else
                ' On a service error the friendly message is stored and saved. No Return follows,
                ' so the function yields False.
                If (getMSSecurityKeysReply.DraviVio_Friendly_Messages IsNot Nothing) Then
                    _LastCCOMDisplayFriendlyExceptionMessage = getMSSecurityKeysReply.DraviVio_Friendly_Messages
                Else
                    _LastCCOMDisplayFriendlyExceptionMessage = "Sorry, we're unable to take your request at this time."
                End If
                Me.SetSession("AccountManager", Me.ValuesForSetSession)
            End If
        Else
            ' A Nothing reply records the fixed apology and returns False.
            _LastCCOMDisplayFriendlyExceptionMessage = "Sorry, we're unable to take your request at this time."
            Me.SetSession("AccountManager", Me.ValuesForSetSession)
            Return False
        End If
    End Function


    ''' <summary>
    ''' Reads the security question stored for the cached account's OSS number. The result is a list
    ''' with at most one question. Nothing means the reply was missing, had no question, or reported
    ''' an error, and only the error case records a friendly message.
    ''' </summary>
    Public Overrides Function GetSecurityQA(ByVal trackingid As String) As List(Of String)

        Dim getMSSecurityQARequest As New EntityMemberServices.GetMSSecurityQAForAccountRequest()
        Dim getMSSecurityQAReply As New EntityMemberServices.GetMSSecurityQAForAccountResponse

        Try
            PopulateLocalVariables(trackingid)

            ' The lookup is keyed by the account number, unlike ChangeSecurityQA, which sends the
            ' login id.
            getMSSecurityQARequest.accountId = account.OSSProvidedAccountNumber
            getMSSecurityQARequest.csrLogin = CSRLOGIN
            getMSSecurityQARequest.csrPassword = CSRPASSWORD
            getMSSecurityQARequest.type = "SECURITYQA"

            Dim vMSServices As IMemberServicesProvider = CType(Activator.GetObject(GetType(IMemberServicesProvider), CType(HttpContext.Current.Application("RemoteURL_MemberServicesProvider"), String)), IMemberServicesProvider)

            getMSSecurityQAReply = vMSServices.GetMSSecurityQAForAccount(getMSSecurityQARequest)

            Dim securityQuestions As New List(Of String)
            If getMSSecurityQAReply IsNot Nothing Then
                If Not (getMSSecurityQAReply.Exception) Then
                    If getMSSecurityQAReply.securityQuestion IsNot Nothing Then
                        securityQuestions.Add(getMSSecurityQAReply.securityQuestion)
                    Else
                        Return Nothing
                    End If
                Else
                    If (getMSSecurityQAReply.DraviVio_Friendly_Messages IsNot Nothing) Then
                        _LastCCOMDisplayFriendlyExceptionMessage = getMSSecurityQAReply.DraviVio_Friendly_Messages
                    Else
                        _LastCCOMDisplayFriendlyExceptionMessage = "Sorry, we're unable to take your request at this time."
                    End If
                    Me.SetSession("AccountManager", Me.ValuesForSetSession)
                    Return Nothing
                End If
            Else
                Return Nothing
            End If
            Return securityQuestions

        Catch ex As Exception
            Common.LogException(ex, ExceptionSeverity.Error)
            Throw ex
        Finally
            ' The Finally block runs on every exit, including after a Return or a rethrow.
            ' Clearing these locals does not affect the list already returned.
            getMSSecurityQARequest = Nothing
            getMSSecurityQAReply = Nothing
        End Try
    End Function

    ''' <summary>
    ''' Performs the same lookup as GetSecurityQA, but the account number comes from the caller, and
    ''' the cached account is not read to build the request.
    ''' </summary>
    Public Function GetSecurityQuestion(ByVal trackingid As String, ByVal AccountNumber As String) As List(Of String)

        Dim getMSSecurityQARequest As New EntityMemberServices.GetMSSecurityQAForAccountRequest()
        Dim getMSSecurityQAReply As New EntityMemberServices.GetMSSecurityQAForAccountResponse

        Try
            PopulateLocalVariables(trackingid)

            getMSSecurityQARequest.accountId = AccountNumber
            getMSSecurityQARequest.csrLogin = CSRLOGIN
            getMSSecurityQARequest.csrPassword = CSRPASSWORD
            getMSSecurityQARequest.type = "SECURITYQA"

            Dim vMSServices As IMemberServicesProvider = CType(Activator.GetObject(GetType(IMemberServicesProvider), CType(HttpContext.Current.Application("RemoteURL_MemberServicesProvider"), String)), IMemberServicesProvider)

            getMSSecurityQAReply = vMSServices.GetMSSecurityQAForAccount(getMSSecurityQARequest)

            Dim securityQuestions As New List(Of String)
            If getMSSecurityQAReply IsNot Nothing Then
                If Not (getMSSecurityQAReply.Exception) Then
                    If getMSSecurityQAReply.securityQuestion IsNot Nothing Then
                        securityQuestions.Add(getMSSecurityQAReply.securityQuestion)
                    Else
                        Return Nothing
                    End If
                Else
                    If (getMSSecurityQAReply.DraviVio_Friendly_Messages IsNot Nothing) Then
                        _LastCCOMDisplayFriendlyExceptionMessage = getMSSecurityQAReply.DraviVio_Friendly_Messages
                    Else
                        _LastCCOMDisplayFriendlyExceptionMessage = "Sorry, we're unable to take your request at this time."
                    End If
                    Me.SetSession("AccountManager", Me.ValuesForSetSession)
                    Return Nothing
                End If
            Else
                Return Nothing
            End If
            Return securityQuestions

        Catch ex As Exception
            Common.LogException(ex, ExceptionSeverity.Error)
            Throw ex
        Finally
            getMSSecurityQARequest = Nothing
            getMSSecurityQAReply = Nothing
        End Try
    End Function


    ''' <summary>
    ''' Returns the general question list kept in application state under
    ''' "MYACCOUNT_GENERALQUESTIONLIST", whatever the account. DirectCast hands back that shared
    ''' list itself, so a caller that changes it changes it for every session. When the entry is
    ''' absent the method returns Nothing and skips the session save.
    ''' </summary>
    Public Overrides Function GetSecurityQAWithoutAccount(ByVal trackingid As String) As List(Of String)
        Try
            PopulateLocalVariables(trackingid)

            Dim securityQuestions As List(Of String)
            If HttpContext.Current.Application("MYACCOUNT_GENERALQUESTIONLIST") IsNot Nothing Then
                securityQuestions = DirectCast(HttpContext.Current.Application("MYACCOUNT_GENERALQUESTIONLIST"), List(Of String))
            Else
                Return Nothing
            End If
            Me.SetSession("AccountManager", Me.ValuesForSetSession)
            Return securityQuestions

        Catch ex As Exception
            Common.LogException(ex, ExceptionSeverity.Error)
            Throw ex
        End Try
    End Function

    'the resets below are a protection against an account reuse attack:
    'when incoming values are already set in a cache the account object
    'is not cleared on the acquisition code and someone can use an account
    'simply entering partial security information until all reenterable
    'fields are properly populated.
    Private Sub ResetAccount()
        ' Sets the account back to a blank visitor: location, billing, identity, security and
        ' service fields are cleared, the status becomes UnIdentified and the type becomes
        ' Visitor. The session is then saved so the cleared state replaces the stored one.
        ' MyAccountCachedPropertyNames becomes Nothing, so GetMSSecurityKeys returns False without
        ' fetching keys until that list is set again.
        Try
            With account
                ' Address gets an empty BLAddress rather than Nothing, whereas BillingAddress and
                ' ShippingAddress become Nothing.
                .Address = New BLAddress(String.Empty, String.Empty, String.Empty, String.Empty, String.Empty, String.Empty)
                .AddressID = Nothing
                .AreaID = 0
                If Not .AvailableServices Is Nothing Then
                    .AvailableServices = Nothing
                End If
                .Bill = Nothing
                .BillingAddress = Nothing
                .BillingCode = 0
                .BillingVendorType = Nothing
                If .ExistingService IsNot Nothing Then
                    .ExistingService = Nothing
                End If
                .FTA = String.Empty
                .Phone = String.Empty
                .KMAID = 0
                .RegionID = 0
                .SecurityQuestion = String.Empty
                .SecurityAnswer = String.Empty
                .ShippingAddress = Nothing
                .SSN = String.Empty
                If Not .Person Is Nothing Then
                    .Person = Nothing
                End If
                .UserStatus = Enumerations.UserStatus.UnIdentified
                .UserType = Enumerations.UserType.Visitor
                .WebSpcaeID = String.Empty
                .IsExistingUser = False
                .LoginID = Nothing
                .MyAccountCachedPropertyNames = Nothing
                .SecurityQuestionList = Nothing
                .Site = Nothing
                .BillingSystemURL = Nothing
            End With
            Me.SetSession("AccountManager", Me.ValuesForSetSession)
        Catch ex As Exception
            Common.LogException(ex, ExceptionSeverity.Error)
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Clears less than ResetAccount. It drops the person, billing, security and service data but
    ''' keeps Address, AreaID, KMAID, RegionID, LoginID and the cached-names list, and it sets the
    ''' status to Localized instead of UnIdentified. It does not save the session itself, and any
    ''' failure is wrapped in an ApplicationException.
    ''' </summary>
    Private Sub ResetUser()
        Try
            With account
                .Bill = Nothing
                .BillingAddress = Nothing
                .BillingCode = 0
                .ExistingService = Nothing
                .Phone = String.Empty
                .SecurityQuestion = String.Empty
                .SecurityAnswer = String.Empty
                .ShippingAddress = Nothing
                .SSN = String.Empty
                .Person = Nothing
                .UserStatus = Enumerations.UserStatus.Localized
                .UserType = Enumerations.UserType.Visitor
                .WebSpcaeID = String.Empty
                .IsExistingUser = False

            End With
        Catch ex As Exception
            Common.LogException(ex, ExceptionSeverity.Error)
            Throw New ApplicationException("Cannot Clear User Information", ex)
        End Try

    End Sub

    ''' <summary>
    ''' Sends the new preferred email for account.LoginID to member services. On success it sets
    ''' Person.ContactEmailAddress when both the account and the person exist, saves the session and
    ''' returns True, even when neither exists. On a service error it stores the friendly message,
    ''' logs the service's ExceptionMessage and returns False.
    ''' </summary>
    Public Overrides Function ChangeContactEMailAddress(ByVal trackingid As String, ByVal newEmailAddress As String) As Boolean
        Dim changeContactAddress As New EntityMemberServices.ChangeMAContactEmailRequest
        Dim CommonResponse As New EntityMemberServices.TheCommonResponse

        Try

            PopulateLocalVariables(trackingid)

            changeContactAddress.csrlogin = CSRLOGIN
            changeContactAddress.csrpassword = CSRPASSWORD
            changeContactAddress.userName = account.LoginID
            changeContactAddress.preferedEmailId = newEmailAddress


            Dim vMSServices As IMemberServicesProvider = CType(Activator.GetObject(GetType(IMemberServicesProvider), CType(HttpContext.Current.Application("RemoteURL_MemberServicesProvider"), String)), IMemberServicesProvider)

            CommonResponse = vMSServices.ChangeMSContactEmail(changeContactAddress)


            If Not CommonResponse.Exception Then
                If (account IsNot Nothing) Then
                    If account.Person IsNot Nothing Then
                        account.Person.ContactEmailAddress = newEmailAddress
                    End If
                End If
                Me.SetSession("AccountManager", Me.ValuesForSetSession)
                Return True

            Else
                If (CommonResponse.DraviVio_Friendly_Messages IsNot Nothing) Then
                    _LastCCOMDisplayFriendlyExceptionMessage = CommonResponse.DraviVio_Friendly_Messages
                Else
                    _LastCCOMDisplayFriendlyExceptionMessage = "Sorry, we're unable to take your request at this time."
                End If
                Me.SetSession("AccountManager", Me.ValuesForSetSession)
                Common.LogException(New Exception("Account Manager -Change contact Email Address failed as:" & CommonResponse.ExceptionMessage), ExceptionSeverity.Error)
                Return False
            End If


        Catch ex As Exception
            Common.LogException(ex, ExceptionSeverity.Error)
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Compares a caller-supplied account id with the account number of the first resident service
    ''' in the first serviceability result. A match returns an empty string. A mismatch, and every
    ''' missing or empty level of serviceabilityResults, returns the same fixed message.
    ''' </summary>
    Public Overrides Function ValidateUser(trackingid As String, passedInAccountID As String) As String
        Dim returnValue As String
        Try
            PopulateLocalVariables(trackingid)
            If serviceabilityResults Is Nothing Then
                Return "The login and password do not match the address provided."
            Else
                If serviceabilityResults.ServiceabilityResult Is Nothing Then
                    Return "The login and password do not match the address provided."
                Else
                    If serviceabilityResults.ServiceabilityResult.Length <= 0 Then
                        Return "The login and password do not match the address provided."
                    Else
                        If serviceabilityResults.ServiceabilityResult(0).LocationResidentServices Is Nothing Then
                            Return "The login and password do not match the address provided."
                        Else
                            If serviceabilityResults.ServiceabilityResult(0).LocationResidentServices.Length <= 0 Then
                                Return "The login and password do not match the address provided."
                            Else
                                If serviceabilityResults.ServiceabilityResult(0).LocationResidentServices(0).AccountNumber Is Nothing Then
                                    Return "The login and password do not match the address provided."
                                Else
                                    returnValue = serviceabilityResults.ServiceabilityResult(0).LocationResidentServices(0).AccountNumber
                                End If
                            End If
                        End If
                    End If
                End If
            End If
            ' Ids of 17 or more characters are cut to their first 15 before the comparison, so a
            ' 17-character id keeps characters 1 to 15. A 16-character id is compared whole.
            If passedInAccountID.Length >= 17 Then passedInAccountID = passedInAccountID.Substring(0, 15)
            If returnValue = passedInAccountID Then
                ' A match raises the status to ACTIVE_RENNOTOR_NON_REGISTERED unless it is already
                ' ACTIVE_EXISTINGAPI, which is kept. The session save then persists the result.
                If account.UserStatus <> UserStatus.ACTIVE_EXISTINGAPI Then account.UserStatus = UserStatus.ACTIVE_RENNOTOR_NON_REGISTERED
                Me.SetSession("AccountManager", Me.ValuesForSetSession)
                Return ""

            Else
                Return "The login and password do not match the address provided."
            End If
        Catch ex As Exception
            Common.LogException(ex, ExceptionSeverity.Error)
            Throw ex
        End Try
    End Function

End Class
