Option Strict On

''' <summary>
''' Abstract contract for member-service accounts, webspaces, email accounts, security questions and
''' security keys. Every member takes one IProviderParameters and returns IProviderResults, so each
''' implementation decides which values it reads from the parameters and reports success, failure
''' and data through the result object.
''' </summary>
Public MustInherit Class IMemberServicesProvider
    Inherits GatewayProvider

#Region "WebspaceProvider IMSP Interface"

    Public MustOverride Function Authenticate(ByVal obj As IProviderParameters) As IProviderResults

    ''' <summary>
    ''' A second authentication entry point with the same signature as Authenticate; which one runs
    ''' depends only on the member called.
    ''' </summary>
    Public MustOverride Function AuthenticateMsEx(ByVal obj As IProviderParameters) As IProviderResults

    Public MustOverride Function CreateMemberService(ByVal obj As IProviderParameters) As IProviderResults

    Public MustOverride Function CreateWebspace(ByVal obj As IProviderParameters) As IProviderResults

    Public MustOverride Function RemoveWebspace(ByVal obj As IProviderParameters) As IProviderResults

    Public MustOverride Function ChangeMSLogin(ByVal obj As IProviderParameters) As IProviderResults

    Public MustOverride Function ChangeMSPassword(ByVal obj As IProviderParameters) As IProviderResults

    ''' <summary>
    ''' Declared as changeMSSecurityQA with a lower-case c. Visual Basic names are case-insensitive,
    ''' so overrides and callers may use any casing.
    ''' </summary>
    Public MustOverride Function changeMSSecurityQA(ByVal obj As IProviderParameters) As IProviderResults

    Public MustOverride Function ChangeMSContactEmail(ByVal obj As IProviderParameters) As IProviderResults

    ''' <summary>
    ''' Email accounts have their own login and password members, separate from ChangeMSLogin and
    ''' ChangeMSPassword on the member service.
    ''' </summary>
    Public MustOverride Function RemoveEmailAccount(ByVal obj As IProviderParameters) As IProviderResults

    Public MustOverride Function ChangeEmailPassword(ByVal obj As IProviderParameters) As IProviderResults

    Public MustOverride Function ChangeEmailLogin(ByVal obj As IProviderParameters) As IProviderResults

    Public MustOverride Function CreateEmailAccount(ByVal obj As IProviderParameters) As IProviderResults

    Public MustOverride Function GetMSBillingSystemLink(ByVal obj As IProviderParameters) As IProviderResults

    Public MustOverride Function GetMSWebspaceSummary(ByVal obj As IProviderParameters) As IProviderResults

    Public MustOverride Function ChangeMSEmailToPrimary(ByVal obj As IProviderParameters) As IProviderResults

    Public MustOverride Function GetEmailAddressListForLogin(ByVal obj As IProviderParameters) As IProviderResults

    Public MustOverride Function GetMSSecurityQAForAccount(ByVal obj As IProviderParameters) As IProviderResults

    Public MustOverride Function GetMSSecurityQA(ByVal obj As IProviderParameters) As IProviderResults

    Public MustOverride Function GetMSContactEmailAddress(ByVal obj As IProviderParameters) As IProviderResults

    Public MustOverride Function GetMSSecurityKeys(ByVal obj As IProviderParameters) As IProviderResults

    Public MustOverride Function ActivateMSSecurityKey(ByVal obj As IProviderParameters) As IProviderResults

    Public MustOverride Function GetSignInData(ByVal obj As IProviderParameters) As IProviderResults

    ''' <summary>
    ''' Kept apart from ChangeMSPassword and ChangeEmailPassword, so each kind of password is
    ''' changed through its own call.
    ''' </summary>
    Public MustOverride Function ChangeWebSpacePassword(ByVal obj As IProviderParameters) As IProviderResults

    Public MustOverride Function AuthenticateLoginSecretQA(ByVal obj As IProviderParameters) As IProviderResults

    Public MustOverride Function GetOSSAuthString(ByVal obj As IProviderParameters) As IProviderResults

    ''' <summary>
    ''' Two login-ID lookups with identical signatures; an implementation and its callers must agree
    ''' on which parameters each one reads.
    ''' </summary>
    Public MustOverride Function GetLoginID(ByVal obj As IProviderParameters) As IProviderResults
    Public MustOverride Function GetLoginIDByUserName(ByVal obj As IProviderParameters) As IProviderResults


#End Region

End Class
