''' <summary>
''' The member services provider's jobs through the gateway's remoting URL, against the member
''' services and OSS stand-ins (stubs/Services/MemberServices, accounts in App_Data/members.xml).
''' The stand-ins keep what calls create while they run, so each test signs up logins and mailboxes
''' of its own and removes what it adds. Refusals come back with ErrorMappingProvider's text for the service's code.
''' </summary>
Public Class MemberServicesProviderTests

    Private Const CsgAccount As String = "8155100010000123"
    Private Const IcomsAccount As String = "100100200300"
    Private Const Question As String = "What was the name of your first pet?"
    ''' <summary>
    ''' xUnit creates a new class instance for each test, so the gateway provider is looked up again
    ''' for every test rather than shared between them.
    ''' </summary>
    Private ReadOnly Provider As IMemberServicesProvider = Gateway.Provider(Of IMemberServicesProvider)("MemberServicesProvider")

    ''' <summary>
    ''' Builds an 11-character name: "m" plus the first 10 of the 32 hex digits that the "N" format
    ''' gives for a new GUID. Names are therefore fresh on every run and do not collide with logins
    ''' or mailboxes that earlier tests left behind.
    ''' </summary>
    Private Shared Function NewName() As String
        Return "m" & Guid.NewGuid().ToString("N").Substring(0, 10)
    End Function

    ''' <summary>
    ''' Casts the result to ProviderResults and reads its Exception flag. This throws
    ''' InvalidCastException if the provider returns another type. It is used where a test cares
    ''' only about success or failure, not about the reply's fields.
    ''' </summary>
    Private Shared Function Failed(ByVal r As IProviderResults) As Boolean
        Return DirectCast(r, ProviderResults).Exception
    End Function

    ''' <summary>Signs up a new login (password pw-1, answer Rex) on the account.</summary>
    Private Function Register(ByVal account As String) As String
        Dim name As String = NewName()
        ' The preferred contact address is built from the new name at example.test, so each
        ' registered login also has a distinct contact e-mail.
        Dim r As TheCommonResponse = DirectCast(Provider.CreateMemberService(New CreateMemberServiceRequest With {.accountNumber = account, .userName = name,
            .password = "pw-1", .securityQuestion = Question, .securityAnswer = "Rex", .preferedEmailId = name & "@example.test"}), TheCommonResponse)
        ' Passing ExceptionMessage as the assertion message puts the service's reason into the
        ' test output when registration is refused.
        Assert.False(r.Exception, r.ExceptionMessage)
        Return name
    End Function

    <Fact>
    Public Sub SignIn_AuthenticatesAndGathersTheBillingAccounts()
        Dim csgUser As String = Register(CsgAccount)
        ' Authentication reports the billing account that the login was registered on, which is
        ' why AccountID must equal CsgAccount.
        Dim auth As AuthenticateResponse = DirectCast(Provider.Authenticate(New AuthenticateRequest With {.Login = csgUser, .Password = "pw-1"}), AuthenticateResponse)
        Assert.False(auth.Exception, auth.ExceptionMessage)
        Assert.Equal(CsgAccount, auth.AccountID)

        ' Sign-in data for a login on CsgAccount reports billing type "csg" and fills
        ' EAICustomerStatementsResponse, whose first statement carries the same account id.
        Dim csg As GetSignInDataResponse = DirectCast(Provider.GetSignInData(New GetSignInDataRequest With {.Login = csgUser, .Password = "pw-1"}), GetSignInDataResponse)
        Assert.Equal("csg", csg.MSAuthenticateMsExResponse.billingType)
        Assert.Equal(CsgAccount, csg.EAICustomerStatementsResponse.AccountStatementAllInfo(0).AccountId)

        ' A login on IcomsAccount fills EBSGetAccountStatementsAllResponseICOMS instead. Its
        ' statement number is expected as "100200300", which is IcomsAccount without its first
        ' three digits.
        Dim icoms As GetSignInDataResponse = DirectCast(Provider.GetSignInData(New GetSignInDataRequest With {.Login = Register(IcomsAccount), .Password = "pw-1"}), GetSignInDataResponse)
        Assert.Equal("100200300", icoms.EBSGetAccountStatementsAllResponseICOMS.AccountStatementAllInfo.AccountNumber)

        ' Registration stored the answer "Rex", yet "rex" must be accepted, so the answer check
        ' ignores case. The wrong answer "Max" in the next test is refused.
        Dim qa As AuthenticateLoginSecretQAResponse = DirectCast(Provider.AuthenticateLoginSecretQA(New AuthenticateLoginSecretQARequest With {.LoginID = csgUser, .SecurityQuestion = Question, .SecurityAnswer = "rex"}), AuthenticateLoginSecretQAResponse)
        Assert.Equal(CsgAccount, qa.accountNumber)
    End Sub

    <Fact>
    Public Sub SignIn_RefusalsCarryTheMappedMessage()
        Dim user As String = Register(CsgAccount)
        Dim wrong As AuthenticateResponse = DirectCast(Provider.Authenticate(New AuthenticateRequest With {.Login = user, .Password = "nope"}), AuthenticateResponse)
        Assert.True(wrong.Exception)
        Assert.Equal("The user name or password you entered is incorrect.", wrong.DraviVio_Friendly_Messages)

        ' A fresh name was never registered, so authentication fails inside GetSignInData. The
        ' statements part is then left Nothing instead of being fetched.
        Dim unknown As GetSignInDataResponse = DirectCast(Provider.GetSignInData(New GetSignInDataRequest With {.Login = NewName(), .Password = "pw-1"}), GetSignInDataResponse)
        Assert.True(unknown.MSAuthenticateMsExResponse.Exception)
        Assert.Equal("Sorry, we could not find that user name.", unknown.MSAuthenticateMsExResponse.DraviVio_Friendly_Messages)
        Assert.Null(unknown.EAICustomerStatementsResponse)

        Dim qa As AuthenticateLoginSecretQAResponse = DirectCast(Provider.AuthenticateLoginSecretQA(New AuthenticateLoginSecretQARequest With {.LoginID = user, .SecurityQuestion = Question, .SecurityAnswer = "Max"}), AuthenticateLoginSecretQAResponse)
        Assert.Equal("The answer to your security question is incorrect.", qa.DraviVio_Friendly_Messages)
    End Sub

    <Fact>
    Public Sub MemberAccount_ChangesLoginPasswordSecurityQAAndContactEmail()
        Dim user As String = Register(CsgAccount)
        Dim renamed As String = NewName()
        ' Every later call must use the renamed login, so these four changes depend on running in
        ' this order.
        Assert.False(Failed(Provider.ChangeMSLogin(New ChangeMSLoginRequest With {.userName = user, .newUserName = renamed})))
        Assert.False(Failed(Provider.ChangeMSPassword(New ChangeMSPasswordRequest With {.userName = renamed, .password = "pw-2"})))
        Assert.False(Failed(Provider.changeMSSecurityQA(New ChangeMSSecurityQARequest With {.userName = renamed, .securityQuestion = "In what city were you born?", .securityAnswer = "Joliet"})))
        Assert.False(Failed(Provider.ChangeMSContactEmail(New ChangeMAContactEmailRequest With {.userName = renamed, .preferedEmailId = "new@example.test"})))

        ' Signing in with the new name and new password proves that both changes were stored
        ' against the same billing account.
        Assert.Equal(CsgAccount, DirectCast(Provider.Authenticate(New AuthenticateRequest With {.Login = renamed, .Password = "pw-2"}), AuthenticateResponse).AccountID)
        Dim qa As GetMSSecurityQAForAccountResponse = DirectCast(Provider.GetMSSecurityQAForAccount(New GetMSSecurityQAForAccountRequest With {.accountId = CsgAccount, .userName = renamed}), GetMSSecurityQAForAccountResponse)
        Assert.Equal("Joliet", qa.securityAnswer)
        Dim contact As GetMSContactEmailAddressResponse = DirectCast(Provider.GetMSContactEmailAddress(New GetMSContactEmailAddressRequest With {.accountId = CsgAccount, .userName = renamed}), GetMSContactEmailAddressResponse)
        Assert.Equal("new@example.test", contact.preferedEmailId)

        ' The renamed login is refused even on a different account, so user names must be unique
        ' across all accounts.
        Dim taken As TheCommonResponse = DirectCast(Provider.CreateMemberService(New CreateMemberServiceRequest With {.accountNumber = IcomsAccount, .userName = renamed, .password = "pw-3"}), TheCommonResponse)
        Assert.True(taken.Exception)
        Assert.Equal("That user name is already taken. Please choose another.", taken.DraviVio_Friendly_Messages)
    End Sub

    <Fact>
    Public Sub EmailAccounts_AreCreatedChangedMadePrimaryListedAndRemoved()
        ' c is never created directly. It becomes b's new login through ChangeEmailLogin below.
        Dim a As String = NewName(), b As String = NewName(), c As String = NewName()
        For Each name As String In {a, b}
            ' Both mailboxes go on the same provision of IcomsAccount, which other tests also use.
            Assert.False(Failed(Provider.CreateEmailAccount(New CreateEmailAccountRequest With {.accountId = IcomsAccount, .provisionId = "HSD100200300", .emailLogin = name, .emailDomain = "example.test", .emailPassword = "pw"})))
        Next
        ' Creating the mailbox a a second time must be refused with the mapped "already taken"
        ' text.
        Dim duplicate As TheCommonResponse = DirectCast(Provider.CreateEmailAccount(New CreateEmailAccountRequest With {.accountId = IcomsAccount, .provisionId = "HSD100200300", .emailLogin = a, .emailDomain = "example.test", .emailPassword = "pw"}), TheCommonResponse)
        Assert.Equal("That e-mail address is already taken. Please choose another.", duplicate.DraviVio_Friendly_Messages)

        Assert.False(Failed(Provider.ChangeEmailPassword(New ChangeEmailPasswordRequest With {.emailAddress = a & "@example.test", .emailPassword = "pw-2"})))
        Assert.False(Failed(Provider.ChangeEmailLogin(New ChangeEmailLoginRequest With {.emailAddress = b & "@example.test", .newEmailLogin = c})))
        Assert.False(Failed(Provider.ChangeMSEmailToPrimary(New ChangeMSEmailToPrimaryRequest With {.emailAddress = c & "@example.test"})))

        Dim list As GetEmailAddressListForLoginResponse = DirectCast(Provider.GetEmailAddressListForLogin(New GetEmailAddressListForLoginRequest With {.accountId = IcomsAccount}), GetEmailAddressListForLoginResponse)
        ' The account's list can hold other tests' mailboxes, so only this test's three names are
        ' kept. ToDictionary would throw if one name appeared twice.
        Dim mine = list.families(0).emails.Where(Function(e) e.userName = a OrElse e.userName = b OrElse e.userName = c).ToDictionary(Function(e) e.userName, Function(e) e.HOHStatus)
        ' After the rename b must be gone, c must be marked "P" because it was made primary, and a
        ' must stay "C".
        Assert.Equal(New Dictionary(Of String, String) From {{a, "C"}, {c, "P"}}, mine)

        For Each name As String In {a, c}
            Assert.False(Failed(Provider.RemoveEmailAccount(New RemoveEmailAccountRequest With {.preferedEmailId = name & "@example.test"})))
        Next
        ' a was removed in the loop above, so removing it again must fail.
        Assert.True(Failed(Provider.RemoveEmailAccount(New RemoveEmailAccountRequest With {.preferedEmailId = a & "@example.test"})))
    End Sub

    <Fact>
    Public Sub Webspace_IsCreatedSummarizedRepasswordedAndRemoved()
        Dim login As String = NewName()
        Assert.False(Failed(Provider.CreateWebspace(New CreateWebspaceRequest With {.accountId = CsgAccount, .provisionId = "HSD8000123", .webspaceLogin = login, .webspacePassword = "pw"})))
        Dim summary As GetMSWebspaceSummaryResponse = DirectCast(Provider.GetMSWebspaceSummary(New GetMSWebspaceSummaryRequest With {.accountId = CsgAccount}), GetMSWebspaceSummaryResponse)
        ' The new login is expected in the first package of the summary for CsgAccount.
        Assert.Equal(login, summary.packageArray(0).webspace)
        ' The webspace password change and the removal are keyed by account and provision id, not
        ' by webspace login.
        Assert.False(Failed(Provider.ChangeWebSpacePassword(New ChangeWebSpacePasswordRequest With {.accountId = CsgAccount, .provisionId = "HSD8000123", .webspacePassword = "pw-2"})))
        Assert.False(Failed(Provider.RemoveWebspace(New RemoveWebspaceRequest With {.accountId = CsgAccount, .provisionId = "HSD8000123"})))

        ' The webspace is already gone, so a second removal must fail with the "not found" text.
        Dim again As TheCommonResponse = DirectCast(Provider.RemoveWebspace(New RemoveWebspaceRequest With {.accountId = CsgAccount, .provisionId = "HSD8000123"}), TheCommonResponse)
        Assert.True(again.Exception)
        Assert.Equal("Sorry, we could not find that item on your account.", again.DraviVio_Friendly_Messages)
    End Sub

    <Fact>
    Public Sub SecurityData_QuestionsAndKeysUpToThePackageLimit()
        ' The list of security questions needs no account and must hold three entries.
        Assert.Equal(3, DirectCast(Provider.GetMSSecurityQA(New GetMSSecurityQARequest), GetMSSecurityQAResponse).securityQuestionArray.Length)

        Dim last As ActivateMSSecurityKeyResponse = Nothing
        ' Only the reply to the third activation is kept. With a limit of two keys, that reply
        ' carries the mapped "no more" refusal.
        For i As Integer = 1 To 3
            last = DirectCast(Provider.ActivateMSSecurityKey(New ActivateMSSecurityKeyRequest With {.accountId = IcomsAccount, .provisioningId = "HSD100200300"}), ActivateMSSecurityKeyResponse)
        Next
        Assert.Equal("Your service allows no more of these.", last.DraviVio_Friendly_Messages)
        Dim keys As GetMSSecurityKeysResponse = DirectCast(Provider.GetMSSecurityKeys(New GetMSSecurityKeysRequest With {.accountId = IcomsAccount}), GetMSSecurityKeysResponse)
        ' The refusal must not have added a key, so exactly MaxKeysAllowed keys remain, here 2.
        Assert.Equal(2, keys.packageArray(0).securityKeysArray.MaxKeysAllowed)
        Assert.Equal(2, keys.packageArray(0).securityKeysArray.KeysArray.Length)
    End Sub

    <Fact>
    Public Sub BillingSystemLink_ForTheAccount()
        Dim link As GetMSBillingSystemLinkResponse = DirectCast(Provider.GetMSBillingSystemLink(New GetMSBillingSystemLinkRequest With {.accountId = CsgAccount, .successPage = "https://site.example/done"}), GetMSBillingSystemLinkResponse)
        Assert.False(link.Exception, link.ExceptionMessage)
        ' The billing system is reported as "CSG" for this account, d echoes the account id and s
        ' echoes the success page. The key k only has to be non-empty.
        Assert.Equal({"CSG", CsgAccount, "https://site.example/done"}, {link.billingSys, link.d, link.s})
        Assert.NotEmpty(link.k)
    End Sub

    <Fact>
    Public Sub OSS_AuthStringAndLoginLookups()
        Dim user As String = Register(CsgAccount)
        Dim auth As GetEncryptStringResponse = DirectCast(Provider.GetOSSAuthString(New GetEncryptStringRequest With {.AccountNumber = CsgAccount, .UserName = user, .AuditUser = "site"}), GetEncryptStringResponse)
        Assert.False(auth.Exception, auth.ExceptionMessage)
        Assert.NotEmpty(auth.AuthString)
        ' user is registered on CsgAccount, so asking for its auth string on IcomsAccount must
        ' fail.
        Assert.True(Failed(Provider.GetOSSAuthString(New GetEncryptStringRequest With {.AccountNumber = IcomsAccount, .UserName = user})))

        ' Looking up the login by account must return the user registered in this test.
        Assert.Equal(user, DirectCast(Provider.GetLoginID(New GetLoginRequest With {.AccountNumber = CsgAccount}), GetLoginResponse).UserName)
        ' For this lookup the user name is passed in the AccountNumber field. The reply also
        ' returns the question and answer given at registration.
        Dim byName As GetLoginResponse = DirectCast(Provider.GetLoginIDByUserName(New GetLoginRequest With {.AccountNumber = user}), GetLoginResponse)
        Assert.Equal({user, Question, "Rex"}, {byName.UserName, byName.SecretQuestion, byName.SecretAnswer})
        ' An unknown name gets the mapped "unable to retrieve" text.
        Assert.Equal("Sorry, we're unable to retrieve your username at this time.", DirectCast(Provider.GetLoginIDByUserName(New GetLoginRequest With {.AccountNumber = NewName()}), GetLoginResponse).DraviVio_Friendly_Messages)
    End Sub

    <Fact>
    Public Sub OSS_AuthStringRepliesKeepTheServicesStatusText()
        Dim user As String = Register(CsgAccount)
        ' A successful reply must keep the service's own status text, "SUCCESS".
        Assert.Equal("SUCCESS", DirectCast(Provider.GetOSSAuthString(New GetEncryptStringRequest With {.AccountNumber = CsgAccount, .UserName = user}), GetEncryptStringResponse).Status)
        Dim refused As GetEncryptStringResponse = DirectCast(Provider.GetOSSAuthString(New GetEncryptStringRequest With {.AccountNumber = IcomsAccount, .UserName = user}), GetEncryptStringResponse)
        ' A refusal must carry the service's own text, built from the login and the account, in
        ' ExceptionMessage.
        Assert.Equal("No login " & user & " on account " & IcomsAccount, refused.ExceptionMessage)
    End Sub
End Class
