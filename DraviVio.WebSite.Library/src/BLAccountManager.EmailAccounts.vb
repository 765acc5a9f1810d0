Imports System.Web
Imports DraviVio.CommonEntities.Library

Partial Public Class BLAccountManager
    Inherits DraviVio.CommonEntities.Library.AccountClient

    ''' <summary>
    ''' Copies the member-services response into the cached account. Each non-null entry in families
    ''' becomes a new BLMSPackageInfo in account.Person.MSPackageInfo, and it replaces any cached
    ''' package that has the same provisioning id. If objResponse or its families is Nothing, the
    ''' cache is left exactly as it was.
    ''' </summary>
    Private Sub BuildMSPackage(ByVal objResponse As DraviVio.CommonEntities.Library.EntityMemberServices.GetEmailAddressListForLoginResponse)
        If Not objResponse Is Nothing Then
            If Not objResponse.families Is Nothing Then
                Dim pkg As DraviVio.CommonEntities.Library.EntityMemberServices.PackageInfo
                Dim MSPack As BLAccount.BLMember.BLMSPackageInfo
                Dim eMailInfo As DraviVio.CommonEntities.Library.EntityMemberServices.EmailInfo
                Dim MSEmailInfo As BLAccount.BLMember.BLMSEmailInfo
                Dim oldpack As BLAccount.BLMember.BLMSPackageInfo

                ' Person and its package list are created only when a response with families
                ' arrives, so the merge loop below can assume both exist.
                If account.Person Is Nothing Then
                    account.Person = New BLAccount.BLMember
                End If
                If account.Person.MSPackageInfo Is Nothing Then
                    account.Person.MSPackageInfo = New Generic.List(Of DraviVio.CommonEntities.Library.IAccount.IMember.IMemberServicePackageInfo)
                End If

                ' Null entries in families are skipped. A null source field is not copied, so the
                ' new object keeps whatever value it had when constructed.
                For Each pkg In objResponse.families
                    If Not pkg Is Nothing Then
                        MSPack = New BLAccount.BLMember.BLMSPackageInfo
                        If Not pkg.description Is Nothing Then
                            MSPack.descriptionField = pkg.description
                        End If

                        ' emailsField is built only when the source package has an emails
                        ' collection. For a package without one, emailsField stays at the value a
                        ' new BLMSPackageInfo starts with.
                        If Not pkg.emails Is Nothing Then
                            MSPack.emailsField = New Generic.List(Of DraviVio.CommonEntities.Library.IAccount.IMember.IMemberServiceEmailInfo)
                            For Each eMailInfo In pkg.emails
                                If Not eMailInfo Is Nothing Then
                                    MSEmailInfo = New BLAccount.BLMember.BLMSEmailInfo
                                    If Not eMailInfo.domain Is Nothing Then
                                        MSEmailInfo.domainField = eMailInfo.domain
                                    End If
                                    If Not eMailInfo.HOHStatus Is Nothing Then
                                        MSEmailInfo.hOHStatusField = eMailInfo.HOHStatus
                                        ' HOHStatus is trimmed and upper-cased before it is
                                        ' compared. For example, " p " becomes "P" and sets
                                        ' IsParentEAddressField to True. "C" and every other value
                                        ' set it to False. When HOHStatus is Nothing,
                                        ' IsParentEAddressField is not set here at all.
                                        Select Case eMailInfo.HOHStatus.ToString.Trim.ToUpper
                                            Case "P"
                                                MSEmailInfo.IsParentEAddressField = True
                                            Case "C"
                                                MSEmailInfo.IsParentEAddressField = False
                                            Case Else
                                                MSEmailInfo.IsParentEAddressField = False
                                        End Select
                                    End If
                                    If Not eMailInfo.provisioningId Is Nothing Then
                                        MSEmailInfo.provisioningIdField = eMailInfo.provisioningId
                                    End If
                                    If Not eMailInfo.status Is Nothing Then
                                        MSEmailInfo.statusField = eMailInfo.status
                                    End If
                                    If Not eMailInfo.userName Is Nothing Then
                                        MSEmailInfo.userNameField = eMailInfo.userName
                                    End If
                                    ' Each non-null email is appended in the order the response
                                    ' lists it.
                                    MSPack.emailsField.Add(MSEmailInfo)
                                End If
                            Next
                        End If
                        If Not pkg.provisioningId Is Nothing Then
                            MSPack.provisioningIdField = pkg.provisioningId
                        End If
                        If Not pkg.status Is Nothing Then
                            MSPack.statusField = pkg.status
                        End If
                        If Not pkg.type Is Nothing Then
                            MSPack.typeField = pkg.type
                        End If
                        'Remove Expired
                        For Each oldpack In account.Person.MSPackageInfo
                            ' Ids are compared after trimming, so "123 " matches "123".
                            ' webspaceField is taken from the cached entry because the response
                            ' does not supply it. Exit For comes right after Remove because
                            ' changing a List during For Each makes the next enumeration step
                            ' throw. It also means only the first cached match is replaced.
                            If oldpack.provisioningIdField.Trim = MSPack.provisioningIdField.Trim Then
                                MSPack.webspaceField = oldpack.webspaceField
                                account.Person.MSPackageInfo.Remove(oldpack)
                                Exit For
                            End If
                        Next
                        ' The merged package is always appended at the end, so a package that
                        ' replaced a cached one moves to the end of the list.
                        account.Person.MSPackageInfo.Add(MSPack)
                    End If
                Next
            End If
        End If
    End Sub

    ''' <summary>
    ''' Does the same merge as the other overload, but for the ConfigProvider response types. It
    ''' also carries MaxEmailsAllowed.
    ''' </summary>
    Private Sub BuildMSPackage(ByVal objResponse As DraviVio.WebSite.Library.ConfigProvider.GetEmailAddressListForLoginResponse)
        If Not objResponse Is Nothing Then
            If Not objResponse.families Is Nothing Then
                Dim pkg As DraviVio.WebSite.Library.ConfigProvider.PackageInfo
                Dim MSPack As BLAccount.BLMember.BLMSPackageInfo
                Dim eMailInfo As DraviVio.WebSite.Library.ConfigProvider.EmailInfo
                Dim MSEmailInfo As BLAccount.BLMember.BLMSEmailInfo
                Dim oldpack As BLAccount.BLMember.BLMSPackageInfo

                If account.Person Is Nothing Then
                    account.Person = New BLAccount.BLMember
                End If
                If account.Person.MSPackageInfo Is Nothing Then
                    account.Person.MSPackageInfo = New Generic.List(Of DraviVio.CommonEntities.Library.IAccount.IMember.IMemberServicePackageInfo)
                End If

                For Each pkg In objResponse.families
                    If Not pkg Is Nothing Then
                        MSPack = New BLAccount.BLMember.BLMSPackageInfo
                        ' Only a positive MaxEmailsAllowed is copied. Zero or a negative value
                        ' leaves the new package's default in place.
                        If pkg.MaxEmailsAllowed > 0 Then
                            MSPack.MaxEmailsAllowed = pkg.MaxEmailsAllowed
                        End If
                        If Not pkg.description Is Nothing Then
                            MSPack.descriptionField = pkg.description
                        End If

                        If Not pkg.emails Is Nothing Then
                            MSPack.emailsField = New Generic.List(Of DraviVio.CommonEntities.Library.IAccount.IMember.IMemberServiceEmailInfo)
                            For Each eMailInfo In pkg.emails
                                If Not eMailInfo Is Nothing Then
                                    MSEmailInfo = New BLAccount.BLMember.BLMSEmailInfo
                                    If Not eMailInfo.domain Is Nothing Then
                                        MSEmailInfo.domainField = eMailInfo.domain
                                    End If
                                    If Not eMailInfo.HOHStatus Is Nothing Then
                                        MSEmailInfo.hOHStatusField = eMailInfo.HOHStatus
                                        ' Same mapping as the other overload: "P" after trimming
                                        ' and upper-casing means True, and anything else means
                                        ' False.
                                        Select Case eMailInfo.HOHStatus.ToString.Trim.ToUpper
                                            Case "P"
                                                MSEmailInfo.IsParentEAddressField = True
                                            Case "C"
                                                MSEmailInfo.IsParentEAddressField = False
                                            Case Else
                                                MSEmailInfo.IsParentEAddressField = False
                                        End Select
                                    End If
                                    If Not eMailInfo.provisioningId Is Nothing Then
                                        MSEmailInfo.provisioningIdField = eMailInfo.provisioningId
                                    End If
                                    If Not eMailInfo.status Is Nothing Then
                                        MSEmailInfo.statusField = eMailInfo.status
                                    End If
                                    If Not eMailInfo.userName Is Nothing Then
                                        MSEmailInfo.userNameField = eMailInfo.userName
                                    End If
                                    MSPack.emailsField.Add(MSEmailInfo)
                                End If
                            Next
                        End If
                        If Not pkg.provisioningId Is Nothing Then
                            MSPack.provisioningIdField = pkg.provisioningId
                        End If
                        If Not pkg.status Is Nothing Then
                            MSPack.statusField = pkg.status
                        End If
                        If Not pkg.type Is Nothing Then
                            MSPack.typeField = pkg.type
                        End If
                        'Remove Expired
                        For Each oldpack In account.Person.MSPackageInfo
                            ' Replaces the first cached package whose trimmed provisioning id
                            ' matches, keeping its webspaceField. Exit For stops the enumeration
                            ' before it would resume over the modified list.
                            If oldpack.provisioningIdField.Trim = MSPack.provisioningIdField.Trim Then
                                MSPack.webspaceField = oldpack.webspaceField
                                account.Person.MSPackageInfo.Remove(oldpack)
                                Exit For
                            End If
                        Next
                        ' The merged package is added last whether or not it replaced an older
                        ' one.
                        account.Person.MSPackageInfo.Add(MSPack)
                    End If
                Next
            End If
        End If
    End Sub

    ''' <summary>
    ''' Creates a mailbox through the remote member-services provider. eMailID is split into login
    ''' and domain, and on success the new address is added to the cached package whose provisioning
    ''' id matches. Returns False without any remote call when eMailID has no "@". Returns False
    ''' with a friendly message when the provider reports an exception.
    ''' </summary>
    Public Overrides Function AddEmailAccount(ByVal trackingid As String, ByVal eMailID As String, ByVal password As String, ByVal lProvisioningID As String) As Boolean
        Dim emailParams As New DraviVio.CommonEntities.Library.EntityMemberServices.CreateEmailAccountRequest
        Dim resp As New DraviVio.CommonEntities.Library.EntityMemberServices.TheCommonResponse
        Dim lDomain As String
        Dim configSync As IMemberServicesProvider
        Try
            ' Called before any field is read, because the request is filled from account and the
            ' CSR values afterwards.
            PopulateLocalVariables(trackingid)

            emailParams.accountId = account.OSSProvidedAccountNumber
            emailParams.provisionId = lProvisioningID
            emailParams.csrlogin = CSRLOGIN
            emailParams.csrpassword = CSRPASSWORD
            ' InStr is 1-based. For a 10-character ID with "@" at position 5, the domain is
            ' Right(id, 10 - 5), the 5 characters after "@". The login is Substring(0, 4), the 4
            ' characters before it. Only the first "@" counts, so any later "@" stays in the
            ' domain.
            If InStr(eMailID, "@") > 0 Then
                lDomain = Right(eMailID, Len(eMailID) - InStr(eMailID, "@"))
                emailParams.emailLogin = eMailID.Substring(0, InStr(eMailID, "@") - 1)
            Else
                ' This early return happens before any remote call, session write or message
                ' update.
                Return False
            End If
            emailParams.emailPassword = password
            emailParams.emailDomain = lDomain

            ' Activator.GetObject only builds a remoting proxy for the URL stored in application
            ' state. No network traffic happens until a method is called on it.
            configSync = Activator.GetObject(GetType(IMemberServicesProvider), HttpContext.Current.Application("RemoteURL_MemberServicesProvider"))
            resp = DirectCast(configSync.CreateEmailAccount(emailParams), DraviVio.CommonEntities.Library.EntityMemberServices.TheCommonResponse)
            ' On success the cached account is updated locally rather than reloaded, so the new
            ' address shows up without another round trip.
            If Not resp.Exception Then
                If account Is Nothing OrElse account.Person Is Nothing OrElse account.Person.MSPackageInfo Is Nothing Then
                Else
                    For Each ab As IAccount.IMember.IMemberServicePackageInfo In account.Person.MSPackageInfo
                        ' Unlike the merge in BuildMSPackage, this comparison is exact and
                        ' untrimmed. Only the first matching package receives the address, and if
                        ' nothing matches the cache is left unchanged.
                        If ab.provisioningIdField = lProvisioningID Then
                            If ab.emailsField Is Nothing Then ab.emailsField = New Generic.List(Of DraviVio.CommonEntities.Library.IAccount.IMember.IMemberServiceEmailInfo)
                            Dim msei As New BLAccount.BLMember.BLMSEmailInfo
                            msei.domainField = lDomain
                            ' The locally added entry is always marked as not a parent address.
                            ' Its status is not set here.
                            msei.IsParentEAddressField = False
                            msei.provisioningIdField = lProvisioningID
                            msei.userNameField = eMailID.Substring(0, InStr(eMailID, "@") - 1)
                            ab.emailsField.Add(msei)
                            Exit For
                        End If
                    Next
                End If
                ' The session is written after the cache update so that the stored state includes
                ' the new address.
                Me.SetSession("AccountManager", ValuesForSetSession)
                Return True
            Else
                ' The provider's friendly message is kept when it is present. Otherwise a generic
                ' fallback text is stored for display.
                If True = (resp.DraviVio_Friendly_Messages Is Nothing = False) Then
                    _LastCCOMDisplayFriendlyExceptionMessage = resp.DraviVio_Friendly_Messages
                Else
                    _LastCCOMDisplayFriendlyExceptionMessage = "Sorry, we're unable to take your request at this time."
                End If
                Me.SetSession("AccountManager", ValuesForSetSession)
                Return False
            End If
        Catch ex As Exception
            ' Any exception, including one from the remote call, is logged as FATAL and rethrown.
            ' Callers therefore get an exception rather than False.
            Common.LogException(ex, DraviVio.CommonEntities.Library.Enumerations.ExceptionSeverity.FATAL)
            Throw ex
        Finally
            ' The Finally block runs on every return path as well as on a throw.
            emailParams = Nothing
            resp = Nothing
        End Try
    End Function

    ''' <summary>
    ''' Returns the account number to use for a payment link, cut to at most 16 characters. It
    ''' returns "" unless account exists, Bill has at least one entry and Bill(0).AccountNumber is
    ''' not Nothing. Although Bill(0) is checked, the value returned comes from
    ''' OSSProvidedAccountNumber or from the caller's argument.
    ''' </summary>
    Private Function GetAccountNumberWithoutStatementCode(ByVal strSpecificAccountNumSelectedByUser As String) As String
        Dim strAccountNoWithoutStatementCode As String = ""

        If Not account Is Nothing Then
            If Not account.Bill Is Nothing Then

                If account.Bill.Count > 0 Then
                    If Not account.Bill(0).AccountNumber Is Nothing Then
                        If account.BillingVendorType = Enumerations.BillingVendorType.TWC_BW Then
                            ' With no account chosen by the user, the OSS number is used. For
                            ' example, an 18-character number is cut to its first 16 characters,
                            ' and a 15-character one is returned whole.
                            If strSpecificAccountNumSelectedByUser Is Nothing Then
                                If account.OSSProvidedAccountNumber.Length > 15 Then
                                    strAccountNoWithoutStatementCode = account.OSSProvidedAccountNumber.Substring(0, 16)
                                Else
                                    strAccountNoWithoutStatementCode = account.OSSProvidedAccountNumber
                                End If
                                Return strAccountNoWithoutStatementCode
                            Else

                                ' The caller's number is used only when the application setting
                                ' USE_ACCOUNT_SPECIFIC_EPAY_LINK_NUMBERS is "T" after trimming and
                                ' upper-casing. A missing setting or any other value falls back to
                                ' the OSS number below.
                                Dim useAccountSpecificEPAYLinknumbers As Boolean = False
                                If Not HttpContext.Current.Application("USE_ACCOUNT_SPECIFIC_EPAY_LINK_NUMBERS") Is Nothing Then
                                    If HttpContext.Current.Application("USE_ACCOUNT_SPECIFIC_EPAY_LINK_NUMBERS").ToString.Trim.ToUpper = "T" Then
                                        useAccountSpecificEPAYLinknumbers = True
                                        If Not strSpecificAccountNumSelectedByUser Is Nothing Then
                                            ' A value longer than 15 characters keeps characters 0
                                            ' to 15. For example, a 20-character selection yields
                                            ' its first 16.
                                            If strSpecificAccountNumSelectedByUser.Length > 15 Then
                                                strAccountNoWithoutStatementCode = strSpecificAccountNumSelectedByUser.Substring(0, 16)
                                            Else
                                                strAccountNoWithoutStatementCode = strSpecificAccountNumSelectedByUser
                                            End If
                                        End If
                                    End If
                                End If
                                ' This fallback runs when the setting did not enable
                                ' account-specific numbers, so the argument is ignored.
                                If Not useAccountSpecificEPAYLinknumbers Then
                                    If account.OSSProvidedAccountNumber.Length > 15 Then
                                        strAccountNoWithoutStatementCode = account.OSSProvidedAccountNumber.Substring(0, 16)
                                    Else
                                        strAccountNoWithoutStatementCode = account.OSSProvidedAccountNumber
                                    End If
                                End If
                            End If
                        Else
                            ' Vendor types other than the one tested above get the same
                            ' 16-character cut of the OSS number.
                            If account.OSSProvidedAccountNumber.Length > 15 Then
                                strAccountNoWithoutStatementCode = account.OSSProvidedAccountNumber.Substring(0, 16)
                            Else
                                strAccountNoWithoutStatementCode = account.OSSProvidedAccountNumber
                            End If
                        End If
                    End If
                End If
            End If
        End If
        Return strAccountNoWithoutStatementCode
    End Function

    ''' <summary>
    ''' Returns Bill(0).AccountNumber trimmed to a length that depends on the billing vendor type.
    ''' It returns "" under the same conditions as the overload that takes an argument.
    ''' </summary>
    Private Function GetAccountNumberWithoutStatementCode() As String
        Dim strAccountNoWithoutStatementCode As String = ""
        If Not account Is Nothing Then
            If Not account.Bill Is Nothing Then
                If account.Bill.Count > 0 Then
                    If Not account.Bill(0).AccountNumber Is Nothing Then
                        Select Case account.BillingVendorType
                            ' This vendor type keeps 16 characters. For example, an 18-character
                            ' number loses its last 2 and a 16-character one is unchanged.
                            Case Enumerations.BillingVendorType.TWC_BW
                                If account.Bill(0).AccountNumber.Length > 15 Then
                                    strAccountNoWithoutStatementCode = account.Bill(0).AccountNumber.Substring(0, 16)
                                Else
                                    strAccountNoWithoutStatementCode = account.Bill(0).AccountNumber
                                End If
                            Case Enumerations.BillingVendorType.Amdocs
                                ' This vendor type keeps 19 characters. For example, a
                                ' 21-character number becomes its first 19, and one of 19 or fewer
                                ' is returned whole.
                                If account.Bill(0).AccountNumber.Length > 18 Then
                                    strAccountNoWithoutStatementCode = account.Bill(0).AccountNumber.Substring(0, 19)
                                Else
                                    strAccountNoWithoutStatementCode = account.Bill(0).AccountNumber
                                End If

                            ' Every other vendor type returns the number unchanged.
                            Case Else
                                strAccountNoWithoutStatementCode = account.Bill(0).AccountNumber
                        End Select
                    End If
                End If
            End If
        End If
        Return strAccountNoWithoutStatementCode
    End Function

    ''' <summary>
    ''' Activates the security key for one provisioning id. After a successful activation it fetches
    ''' the account's security keys of type "SECURITYKEY" and merges them into
    ''' account.Person.MSPackageInfo by provisioning id. The True or False result reflects only the
    ''' activation call, not the follow-up fetch.
    ''' </summary>
    Public Overrides Function ActivateMSSecurityKey(ByVal trackingid As String, ByVal ProvisioningID As String) As Boolean
        Dim afparams As New DraviVio.CommonEntities.Library.EntityMemberServices.ActivateMSSecurityKeyRequest
        Dim resp As New DraviVio.CommonEntities.Library.EntityMemberServices.ActivateMSSecurityKeyResponse

        Try
            PopulateLocalVariables(trackingid)
            afparams.accountId = account.OSSProvidedAccountNumber
            afparams.CSRlogin = CSRLOGIN
            afparams.CSRpassword = CSRPASSWORD
            afparams.provisioningId = ProvisioningID

            Dim configSync As IMemberServicesProvider
            configSync = Activator.GetObject(GetType(IMemberServicesProvider), HttpContext.Current.Application("RemoteURL_MemberServicesProvider"))
            resp = DirectCast(configSync.ActivateMSSecurityKey(afparams), DraviVio.CommonEntities.Library.EntityMemberServices.ActivateMSSecurityKeyResponse)
            If Not resp.Exception Then

                'Now perform GetMSSecurityKey Request to see if there is active security keys
                Dim request As New DraviVio.CommonEntities.Library.EntityMemberServices.GetMSSecurityKeysRequest
                Dim response As New DraviVio.CommonEntities.Library.EntityMemberServices.GetMSSecurityKeysResponse

                ' The follow-up request is for the whole account, not just ProvisioningID, so keys
                ' for every package returned are refreshed.
                request.accountId = account.OSSProvidedAccountNumber

                request.csrLogin = CSRLOGIN
                request.csrPassword = CSRPASSWORD
                request.type = "SECURITYKEY"

                ' This second call reuses the same remoting proxy as the activation call.
                response = DirectCast(configSync.GetMSSecurityKeys(request), DraviVio.CommonEntities.Library.EntityMemberServices.GetMSSecurityKeysResponse)
                ' If the response or its packageArray is Nothing, nothing is merged, but the
                ' method still saves the session and returns True.
                If Not response Is Nothing Then
                    If Not response.packageArray Is Nothing Then
                        Dim indx As Integer
                        Dim indx2 As Integer
                        ' GetUpperBound(0) is the last index, so a 3-element array is walked with
                        ' indx 0 to 2.
                        For indx = 0 To response.packageArray.GetUpperBound(0)
                            Dim BLMemberSecurityKey As New BLAccount.BLMember.BLMSPackageInfo
                            BLMemberSecurityKey.provisioningIdField = response.packageArray(indx).provisioningId

                            ' The key list always starts empty, so a package returned with no keys
                            ' clears the cached keys of its matching package.
                            BLMemberSecurityKey.SecurityKeys = New Generic.List(Of String)

                            If Not response.packageArray(indx).securityKeysArray Is Nothing AndAlso Not response.packageArray(indx).securityKeysArray.KeysArray Is Nothing Then
                                For indx2 = 0 To response.packageArray(indx).securityKeysArray.KeysArray.GetUpperBound(0)
                                    BLMemberSecurityKey.SecurityKeys.Add(response.packageArray(indx).securityKeysArray.KeysArray(indx2))
                                Next
                            End If

                            Dim bSecurityKey As Boolean = False
                            ' account and its nested objects are created here if missing, so a
                            ' returned package always has a list to land in.
                            If account Is Nothing Then account = New BLAccount

                            If account.Person Is Nothing Then account.Person = New BLAccount.BLMember

                            If account.Person.MSPackageInfo Is Nothing Then account.Person.MSPackageInfo = New Generic.List(Of DraviVio.CommonEntities.Library.IAccount.IMember.IMemberServicePackageInfo)

                            If account.Person.MSPackageInfo.Count > 0 Then
                                ' The loop does not stop at the first match. Every cached package
                                ' with the same trimmed provisioning id is given the same list
                                ' instance, so a later change to one list is seen through all of
                                ' them. The loop variable assumes each cached entry is a
                                ' BLMSPackageInfo.
                                For Each ab As BLAccount.BLMember.BLMSPackageInfo In account.Person.MSPackageInfo
                                    If ab.provisioningIdField.Trim = BLMemberSecurityKey.provisioningIdField.Trim Then
                                        ab.SecurityKeys = BLMemberSecurityKey.SecurityKeys
                                        bSecurityKey = True
                                    End If
                                Next
                            End If

                            ' A package with no cached match is appended carrying only its
                            ' provisioning id and keys. Its description, emails and status stay at
                            ' the values a new object starts with.
                            If bSecurityKey = False Then
                                account.Person.MSPackageInfo.Add(BLMemberSecurityKey)
                            End If
                        Next

                    End If
                End If
                ' The session is saved after the merge so that the stored account includes the
                ' refreshed keys.
                Me.SetSession("AccountManager", ValuesForSetSession)
                Return True
            Else
                If True = (resp.DraviVio_Friendly_Messages Is Nothing = False) Then
                    _LastCCOMDisplayFriendlyExceptionMessage = resp.DraviVio_Friendly_Messages
                Else
                    _LastCCOMDisplayFriendlyExceptionMessage = "Sorry, we're unable to take your request at this time."
                End If
                Me.SetSession("AccountManager", ValuesForSetSession)
                Return False
            End If
        Catch ex As Exception
            Common.LogException(ex, DraviVio.CommonEntities.Library.Enumerations.ExceptionSeverity.FATAL)
            Throw ex
        Finally
            afparams = Nothing
            resp = Nothing
        End Try
    End Function

    ''' <summary>
    ''' Changes a mailbox password through the remote provider and leaves the cached account
    ''' untouched. On success it returns True without writing the session. On failure it stores a
    ''' friendly message, saves the session, logs the provider's ExceptionMessage at ERROR level and
    ''' returns False.
    ''' </summary>
    Public Overrides Function ChangeAccountEmailPassword(ByVal trackingid As String, ByVal eMailID As String, ByVal newPassword As String) As Boolean
        Dim afparams As New DraviVio.CommonEntities.Library.EntityMemberServices.ChangeEmailPasswordRequest
        Dim resp As New DraviVio.CommonEntities.Library.EntityMemberServices.TheCommonResponse
        Dim configSync As IMemberServicesProvider

        Try

            PopulateLocalVariables(trackingid)

            afparams.csrlogin = CSRLOGIN
            afparams.csrpassword = CSRPASSWORD
            ' The full address is sent as given. Unlike AddEmailAccount, the text is not checked
            ' for "@" and is not split.
            afparams.emailAddress = eMailID
            afparams.emailPassword = newPassword

            configSync = Activator.GetObject(GetType(IMemberServicesProvider), HttpContext.Current.Application("RemoteURL_MemberServicesProvider"))
            resp = DirectCast(configSync.ChangeEmailPassword(afparams), DraviVio.CommonEntities.Library.EntityMemberServices.TheCommonResponse)
            If Not resp.Exception Then
                Return True
            Else
                If True = (resp.DraviVio_Friendly_Messages Is Nothing = False) Then
                    _LastCCOMDisplayFriendlyExceptionMessage = resp.DraviVio_Friendly_Messages
                Else
                    _LastCCOMDisplayFriendlyExceptionMessage = "Sorry, we're unable to take your request at this time."
                End If
                Me.SetSession("AccountManager", ValuesForSetSession)

                ' A provider-reported failure is logged at ERROR level here. A thrown exception is
                ' logged as FATAL in the Catch block instead.
                Common.LogException(New Exception("Account Manager -Change Account Email Password failed as:" & resp.ExceptionMessage), Enumerations.ExceptionSeverity.ERROR)
                Return False
            End If
        Catch ex As Exception
            Common.LogException(ex, DraviVio.CommonEntities.Library.Enumerations.ExceptionSeverity.FATAL)
            Throw ex
        Finally
            afparams = Nothing
            resp = Nothing
        End Try
    End Function

    ''' <summary>
    ''' Removes a mailbox through the remote provider, keyed by the full address. On success it also
    ''' removes every cached email entry whose FullEmailAddressField equals eMailID exactly.
    ''' </summary>
    Public Overrides Function DeleteEmailAccount(ByVal trackingid As String, ByVal eMailID As String) As Boolean
        Dim afparams As New DraviVio.CommonEntities.Library.EntityMemberServices.RemoveEmailAccountRequest
        Dim resp As New DraviVio.CommonEntities.Library.EntityMemberServices.TheCommonResponse
        Dim configSync As IMemberServicesProvider

        Try
            PopulateLocalVariables(trackingid)

            afparams.csrlogin = CSRLOGIN
            afparams.csrpassword = CSRPASSWORD
            afparams.preferedEmailId = eMailID
            configSync = Activator.GetObject(GetType(IMemberServicesProvider), HttpContext.Current.Application("RemoteURL_MemberServicesProvider"))
            resp = DirectCast(configSync.RemoveEmailAccount(afparams), DraviVio.CommonEntities.Library.EntityMemberServices.TheCommonResponse)
            If Not resp.Exception Then

                ' The remote removal is treated as successful even when there is no cached account
                ' or package list to update.
                If account Is Nothing OrElse account.Person Is Nothing OrElse account.Person.MSPackageInfo Is Nothing Then
                Else
                    For Each msPackage As IAccount.IMember.IMemberServicePackageInfo In account.Person.MSPackageInfo
                        ' Packages without an email list are skipped, so the inner loop never
                        ' enumerates Nothing.
                        If msPackage.emailsField Is Nothing Then Continue For
                        For Each MSEmailAddress As BLAccount.BLMember.BLMSEmailInfo In msPackage.emailsField
                            ' Exit For leaves only the inner loop, right after Remove changes the
                            ' list being enumerated. The outer loop goes on, so the same address
                            ' is removed from every package that holds it. The session is written
                            ' once per removal, and not at all when nothing matches.
                            If MSEmailAddress.FullEmailAddressField = eMailID Then
                                msPackage.emailsField.Remove(MSEmailAddress)
                                Me.SetSession("AccountManager", ValuesForSetSession)
                                Exit For
                            End If
                        Next
                    Next
                End If
                ' True is returned whether or not a cached entry was found and removed.
                Return True
            Else
                If True = (resp.DraviVio_Friendly_Messages Is Nothing = False) Then
                    _LastCCOMDisplayFriendlyExceptionMessage = resp.DraviVio_Friendly_Messages
                Else
                    _LastCCOMDisplayFriendlyExceptionMessage = "Sorry, we're unable to take your request at this time."
                End If
                Me.SetSession("AccountManager", ValuesForSetSession)

                ' The provider's ExceptionMessage is included in the logged text so that the
                ' failure reason is kept even though the user sees only the friendly message.
                Common.LogException(New Exception("Account Manager -Delete E-Mail account failed as:" & resp.ExceptionMessage), Enumerations.ExceptionSeverity.ERROR)
                Return False
            End If
        Catch ex As Exception
            Common.LogException(ex, DraviVio.CommonEntities.Library.Enumerations.ExceptionSeverity.FATAL)
            Throw ex
        Finally
            afparams = Nothing
            resp = Nothing
        End Try
    End Function

End Class
