' Serves each operation from MemberData's in-memory lists and dictionaries plus a fresh read of
' members.xml. Nothing here writes that file, and the logins, mailboxes, web spaces and keys
' created here are lost when the application restarts. Operations that touch this state hold the
' SyncLock on Logins, which OSSApi also takes; getEpayLink and getSecurityQuestions only read the
' file and take no lock. Changes go through ChangeLogin, ChangeMailbox or ChangePackage, which
' find the target, refuse an unknown one and turn a Nothing from the change delegate into SUCCESS.
' The three authenticate operations ignore their last two arguments.
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization
Imports MemberServicesProvider.WSMemberServices

''' <summary>
''' Stand-in for the member services back end's WSInterfaces web service (SOAP 1.1 RPC/encoded,
''' empty SOAP action, routed by the request element), with the operations that
''' MemberServicesProvider calls through its WSMemberServices proxy, answered with that proxy's
''' own types. A plain stand-in of the sign-in service: logins with their password and security
''' question, the mailboxes, web spaces and security keys of the accounts' packages (MemberData).
''' CSR credentials are accepted as given.
''' </summary>
Namespace MemberServices

    <WebService([Namespace]:=WSInterfacesService.Ns), WebServiceBinding(Name:="WSInterfacesPort", [Namespace]:=WSInterfacesService.Ns),
     SoapRpcService(RoutingStyle:=SoapServiceRoutingStyle.RequestElement),
     SoapInclude(GetType(PackageInfo)), SoapInclude(GetType(EmailInfo)), SoapInclude(GetType(PackageDetailInfo))>
    Public Class WSInterfacesService
        Inherits WebService

        Public Const Ns As String = "http://www.bea.com/servers/wls/webservices"

        ''' <summary>The login when the password matches, else Nothing and the refusal.</summary>
        Private Shared Function SignIn(ByVal userName As String, ByVal password As String, ByRef refusal As WSResult) As Login
            Dim l As Login = FindLogin(userName)
            If l Is Nothing Then
                refusal = Reply(Of WSResult)(UnknownLogin, "Login " & userName & " was not found.")
            ElseIf l.Password <> password Then
                refusal = Reply(Of WSResult)(WrongPassword, "The password does not match.")
                l = Nothing
            End If
            Return l
        End Function

        Private Shared Function Refused(Of T As {WSResult, New})(ByVal refusal As WSResult) As T
            Return Reply(Of T)(refusal.errorCodes, refusal.errorText)
        End Function

        <WebMethod(), SoapRpcMethod("", RequestNamespace:=Ns, ResponseNamespace:=Ns)>
        Public Function authenticate(ByVal [string] As String, ByVal string0 As String, ByVal string1 As String, ByVal string2 As String) As <SoapElement("result")> AuthenticateInfo
            SyncLock Logins
                Dim refusal As WSResult = Nothing
                Dim l As Login = SignIn([string], string0, refusal)
                If l Is Nothing Then Return Refused(Of AuthenticateInfo)(refusal)
                Dim r As AuthenticateInfo = Reply(Of AuthenticateInfo)()
                r.accountId = l.AccountNumber
                Return r
            End SyncLock
        End Function

        <WebMethod(), SoapRpcMethod("", RequestNamespace:=Ns, ResponseNamespace:=Ns)>
        Public Function authenticateMsEx(ByVal [string] As String, ByVal string0 As String, ByVal string1 As String, ByVal string2 As String) As <SoapElement("result")> AccountDetailInfo
            SyncLock Logins
                Dim refusal As WSResult = Nothing
                Dim l As Login = SignIn([string], string0, refusal)
                If l Is Nothing Then Return Refused(Of AccountDetailInfo)(refusal)
                Dim a As XElement = Account(l.AccountNumber)
                Dim packages As PackageInfo() = MemberData.Packages(a)
                Dim r As AccountDetailInfo = Reply(Of AccountDetailInfo)()
                With r
                    .accountNumber = a.@Number : .accountType = a.@Type : .accountStatus = 1 : .billingType = a.@BillingType.ToLower()
                    .firstName = a.@First : .lastName = a.@Last : .address1 = a.@Line1 : .city = a.@City : .state = a.@State : .zipCode = a.@Zip
                    .phoneNumber = a.@Phone : .contactEmail = l.ContactEmail : .secretCode = l.Question : .secretHint = l.Answer
                    .hasEmail = packages.Any(Function(p) p.emails.Length > 0)
                    .hasWebspace = packages.Any(Function(p) p.webspace IsNot Nothing)
                    .hasSecurity = packages.Any(Function(p) p.securityKeys IsNot Nothing)
                    .totalActivePackage = packages.Length
                    .packageArray = packages.Select(Function(p) New PackageDetailInfo With {.provisioningId = p.provisioningId, .type = p.type,
                        .description = p.description, .emailsAllowed = p.emailsAllowed, .securityKeysAllowed = p.securityKeysAllowed}).ToArray()
                End With
                Return r
            End SyncLock
        End Function

        <WebMethod(), SoapRpcMethod("", RequestNamespace:=Ns, ResponseNamespace:=Ns)>
        Public Function authenticateMsQA(ByVal [string] As String, ByVal string0 As String, ByVal string1 As String, ByVal string2 As String, ByVal string3 As String) As <SoapElement("result")> CustomerSummaryInfo
            SyncLock Logins
                Dim l As Login = FindLogin([string])
                If l Is Nothing Then Return Reply(Of CustomerSummaryInfo)(UnknownLogin, "Login " & [string] & " was not found.")
                If l.Question <> string0 OrElse Not String.Equals(l.Answer, string1, StringComparison.OrdinalIgnoreCase) Then
                    Return Reply(Of CustomerSummaryInfo)(WrongAnswer, "The security answer does not match.")
                End If
                Dim a As XElement = Account(l.AccountNumber)
                Dim r As CustomerSummaryInfo = Reply(Of CustomerSummaryInfo)()
                With r
                    .accountNumber = a.@Number : .accountType = a.@Type : .firstName = a.@First : .lastName = a.@Last
                    .address1 = a.@Line1 : .city = a.@City : .state = a.@State : .zipCode = a.@Zip : .phoneNumber = a.@Phone
                End With
                Return r
            End SyncLock
        End Function

        ''' <summary>The billing site's payment link for the account: the billing system, the link, the account, the page to return to and a key over both.</summary>
        <WebMethod(), SoapRpcMethod("", RequestNamespace:=Ns, ResponseNamespace:=Ns)>
        Public Function getEpayLink(ByVal [string] As String, ByVal string0 As String, ByVal string1 As String, ByVal string2 As String) As <SoapElement("result")> EpayLinkInfo
            Dim a As XElement = Account([string])
            If a Is Nothing Then Return Reply(Of EpayLinkInfo)(UnknownAccount, "Account " & [string] & " was not found.")
            Dim r As EpayLinkInfo = Reply(Of EpayLinkInfo)()
            r.billingSys = a.@BillingType
            r.URL = New Uri(Context.Request.Url, "EPay.aspx").AbsoluteUri
            r.d = a.@Number
            r.s = string2
            Using sha As New Security.Cryptography.SHA1Managed
                r.k = BitConverter.ToString(sha.ComputeHash(Text.Encoding.UTF8.GetBytes(r.d & "|" & r.s))).Replace("-", "")
            End Using
            Return r
        End Function

        <WebMethod(), SoapRpcMethod("", RequestNamespace:=Ns, ResponseNamespace:=Ns)>
        Public Function getSecurityQuestions(ByVal [string] As String, ByVal string0 As String) As <SoapElement("result")> SecurityQuestionInfo
            Dim r As SecurityQuestionInfo = Reply(Of SecurityQuestionInfo)()
            r.securityQuestionArray = Data().<Question>.Select(Function(q) q.Value).ToArray()
            Return r
        End Function

        ''' <summary>The account (by id, else the login's) with its packages; the security question and contact address are the login's (by user name, else the account's first).</summary>
        <WebMethod(), SoapRpcMethod("", RequestNamespace:=Ns, ResponseNamespace:=Ns)>
        Public Function getAccountInfo(ByVal accountInfo As AccountInfo) As <SoapElement("result")> AccountInfo
            SyncLock Logins
                Dim l As Login = If(FindLogin(accountInfo.userName), Logins.Find(Function(x) x.AccountNumber = accountInfo.accountId))
                Dim a As XElement = Account(If(accountInfo.accountId, l?.AccountNumber))
                If a Is Nothing Then Return Reply(Of AccountInfo)(UnknownAccount, "Account " & accountInfo.accountId & " was not found.")
                Dim r As AccountInfo = Reply(Of AccountInfo)()
                With r
                    .accountId = a.@Number : .type = accountInfo.type : .packageArray = Packages(a)
                    .emailArray = Mailboxes.Where(Function(m) m.AccountNumber = a.@Number).Select(Function(m) m.Address).ToArray()
                    If l IsNot Nothing Then
                        .userName = l.UserName : .preferedEmailId = l.ContactEmail : .securityQuestion = l.Question : .securityAnswer = l.Answer
                    End If
                End With
                Return r
            End SyncLock
        End Function

        <WebMethod(), SoapRpcMethod("", RequestNamespace:=Ns, ResponseNamespace:=Ns)>
        Public Function getEmailFamilyInfo(ByVal emailFamilyInfo As EmailFamilyInfo) As <SoapElement("result")> EmailFamilyInfo
            SyncLock Logins
                Dim l As Login = FindLogin(emailFamilyInfo.userName)
                Dim a As XElement = Account(If(emailFamilyInfo.accountId, l?.AccountNumber))
                If a Is Nothing Then Return Reply(Of EmailFamilyInfo)(UnknownAccount, "No account for " & If(emailFamilyInfo.accountId, emailFamilyInfo.userName) & ".")
                Dim r As EmailFamilyInfo = Reply(Of EmailFamilyInfo)()
                r.accountId = a.@Number
                r.userName = emailFamilyInfo.userName
                r.families = Packages(a)
                Return r
            End SyncLock
        End Function

        <WebMethod(), SoapRpcMethod("", RequestNamespace:=Ns, ResponseNamespace:=Ns)>
        Public Function createMemberService(ByVal memberService As MemberService) As <SoapElement("result")> WSResult
            SyncLock Logins
                With memberService
                    If String.IsNullOrEmpty(.userName) OrElse String.IsNullOrEmpty(.password) Then Return Reply(Of WSResult)(Missing, "User name and password are required.")
                    If Account(.accountNumber) Is Nothing Then Return Reply(Of WSResult)(UnknownAccount, "Account " & .accountNumber & " was not found.")
                    If FindLogin(.userName) IsNot Nothing Then Return Reply(Of WSResult)(LoginTaken, "Login " & .userName & " is already in use.")
                    Logins.Add(New Login With {.UserName = memberService.userName, .Password = memberService.password, .AccountNumber = memberService.accountNumber,
                        .Question = memberService.securityQuestion, .Answer = memberService.securityAnswer, .ContactEmail = memberService.preferedEmailId})
                End With
                Return Reply(Of WSResult)()
            End SyncLock
        End Function

        <WebMethod(), SoapRpcMethod("", RequestNamespace:=Ns, ResponseNamespace:=Ns)>
        Public Function registration(ByVal memberService As MemberService) As <SoapElement("result")> WSResult
            Return createMemberService(memberService)
        End Function

        ''' <summary>Finds the member's login and applies the change, or refuses an unknown login.</summary>
        Private Shared Function ChangeLogin(ByVal userName As String, ByVal change As Func(Of Login, WSResult)) As WSResult
            SyncLock Logins
                Dim l As Login = FindLogin(userName)
                If l Is Nothing Then Return Reply(Of WSResult)(UnknownLogin, "Login " & userName & " was not found.")
                Return If(change(l), Reply(Of WSResult)())
            End SyncLock
        End Function

        <WebMethod(), SoapRpcMethod("", RequestNamespace:=Ns, ResponseNamespace:=Ns)>
        Public Function changeMSLogin(ByVal memberService As MemberService) As <SoapElement("result")> WSResult
            Return ChangeLogin(memberService.userName, Function(l)
                                                           If String.IsNullOrEmpty(memberService.newUserName) Then Return Reply(Of WSResult)(Missing, "The new user name is required.")
                                                           If FindLogin(memberService.newUserName) IsNot Nothing Then Return Reply(Of WSResult)(LoginTaken, "Login " & memberService.newUserName & " is already in use.")
                                                           l.UserName = memberService.newUserName
                                                           Return Nothing
                                                       End Function)
        End Function

        <WebMethod(), SoapRpcMethod("", RequestNamespace:=Ns, ResponseNamespace:=Ns)>
        Public Function changeMSPassword(ByVal memberService As MemberService) As <SoapElement("result")> WSResult
            Return ChangeLogin(memberService.userName, Function(l)
                                                           If String.IsNullOrEmpty(memberService.password) Then Return Reply(Of WSResult)(Missing, "The password is required.")
                                                           l.Password = memberService.password
                                                           Return Nothing
                                                       End Function)
        End Function

        <WebMethod(), SoapRpcMethod("", RequestNamespace:=Ns, ResponseNamespace:=Ns)>
        Public Function changeMSSecurityQA(ByVal memberService As MemberService) As <SoapElement("result")> WSResult
            Return ChangeLogin(memberService.userName, Function(l)
                                                           l.Question = memberService.securityQuestion
                                                           l.Answer = memberService.securityAnswer
                                                           Return Nothing
                                                       End Function)
        End Function

        <WebMethod(), SoapRpcMethod("", RequestNamespace:=Ns, ResponseNamespace:=Ns)>
        Public Function changeMSContactEmail(ByVal memberService As MemberService) As <SoapElement("result")> WSResult
            Return ChangeLogin(memberService.userName, Function(l)
                                                           l.ContactEmail = memberService.preferedEmailId
                                                           Return Nothing
                                                       End Function)
        End Function

        ''' <summary>Finds the mailbox (by address, else login@domain) and applies the change, or refuses an unknown one.</summary>
        Private Shared Function ChangeMailbox(ByVal info As CreateEmailInfo, ByVal change As Func(Of Mailbox, WSResult)) As WSResult
            SyncLock Logins
                Dim address As String = If(info.emailAddress, info.emailLogin & "@" & info.emailDomain)
                Dim m As Mailbox = FindMailbox(address)
                If m Is Nothing Then Return Reply(Of WSResult)(NotFound, "Mailbox " & address & " was not found.")
                Return If(change(m), Reply(Of WSResult)())
            End SyncLock
        End Function

        <WebMethod(), SoapRpcMethod("", RequestNamespace:=Ns, ResponseNamespace:=Ns)>
        Public Function createEmail(ByVal createEmailInfo As CreateEmailInfo) As <SoapElement("result")> WSResult
            SyncLock Logins
                With createEmailInfo
                    Dim a As XElement = Account(.accountId)
                    If a Is Nothing Then Return Reply(Of WSResult)(UnknownAccount, "Account " & .accountId & " was not found.")
                    Dim p As XElement = Package(a, .provisionId)
                    If p Is Nothing Then Return Reply(Of WSResult)(NotFound, "Package " & .provisionId & " was not found.")
                    If String.IsNullOrEmpty(.emailLogin) OrElse String.IsNullOrEmpty(.emailDomain) OrElse String.IsNullOrEmpty(.emailPassword) Then Return Reply(Of WSResult)(Missing, "Login, domain and password are required.")
                    Dim address As String = .emailLogin & "@" & .emailDomain
                    If FindMailbox(address) IsNot Nothing Then Return Reply(Of WSResult)(AddressTaken, "Mailbox " & address & " is already in use.")
                    Dim count As Integer = Mailboxes.Where(Function(m) m.ProvisioningId = p.@ProvisioningId).Count()
                    If count >= CInt(p.@EmailsAllowed) Then Return Reply(Of WSResult)(LimitReached, "The package allows " & p.@EmailsAllowed & " mailboxes.")
                    Mailboxes.Add(New Mailbox With {.Address = address, .Password = createEmailInfo.emailPassword, .AccountNumber = a.@Number, .ProvisioningId = p.@ProvisioningId, .Primary = count = 0})
                End With
                Return Reply(Of WSResult)()
            End SyncLock
        End Function

        <WebMethod(), SoapRpcMethod("", RequestNamespace:=Ns, ResponseNamespace:=Ns)>
        Public Function removeEmailAccount(ByVal [string] As String, ByVal string0 As String, ByVal string1 As String) As <SoapElement("result")> WSResult
            Return ChangeMailbox(New CreateEmailInfo With {.emailAddress = [string]}, Function(m)
                                                                                         Mailboxes.Remove(m)
                                                                                         Return Nothing
                                                                                     End Function)
        End Function

        <WebMethod(), SoapRpcMethod("", RequestNamespace:=Ns, ResponseNamespace:=Ns)>
        Public Function changeEmailPassword(ByVal createEmailInfo As CreateEmailInfo) As <SoapElement("result")> WSResult
            Return ChangeMailbox(createEmailInfo, Function(m)
                                                      If String.IsNullOrEmpty(createEmailInfo.emailPassword) Then Return Reply(Of WSResult)(Missing, "The password is required.")
                                                      m.Password = createEmailInfo.emailPassword
                                                      Return Nothing
                                                  End Function)
        End Function

        <WebMethod(), SoapRpcMethod("", RequestNamespace:=Ns, ResponseNamespace:=Ns)>
        Public Function changeEmailLogin(ByVal createEmailInfo As CreateEmailInfo) As <SoapElement("result")> WSResult
            Return ChangeMailbox(createEmailInfo, Function(m)
                                                      Dim address As String = createEmailInfo.newEmailLogin & "@" & m.Address.Split("@"c)(1)
                                                      If FindMailbox(address) IsNot Nothing Then Return Reply(Of WSResult)(AddressTaken, "Mailbox " & address & " is already in use.")
                                                      m.Address = address
                                                      Return Nothing
                                                  End Function)
        End Function

        ''' <summary>Makes the mailbox the primary (head of household) one of its package.</summary>
        <WebMethod(), SoapRpcMethod("", RequestNamespace:=Ns, ResponseNamespace:=Ns)>
        Public Function changeEmailFamilyHOH(ByVal createEmailInfo As CreateEmailInfo) As <SoapElement("result")> WSResult
            Return ChangeMailbox(createEmailInfo, Function(m)
                                                      For Each other As Mailbox In Mailboxes.Where(Function(x) x.ProvisioningId = m.ProvisioningId)
                                                          other.Primary = other Is m
                                                      Next
                                                      Return Nothing
                                                  End Function)
        End Function

        ''' <summary>Finds the account's package and applies the change, or refuses an unknown account or package.</summary>
        Private Shared Function ChangePackage(ByVal accountId As String, ByVal provisioningId As String, ByVal change As Func(Of XElement, WSResult)) As WSResult
            SyncLock Logins
                Dim a As XElement = Account(accountId)
                If a Is Nothing Then Return Reply(Of WSResult)(UnknownAccount, "Account " & accountId & " was not found.")
                Dim p As XElement = Package(a, provisioningId)
                If p Is Nothing Then Return Reply(Of WSResult)(NotFound, "Package " & provisioningId & " was not found.")
                Return If(change(p), Reply(Of WSResult)())
            End SyncLock
        End Function

        <WebMethod(), SoapRpcMethod("", RequestNamespace:=Ns, ResponseNamespace:=Ns)>
        Public Function createWebspace(ByVal createWebspaceInfo As CreateWebspaceInfo) As <SoapElement("result")> WSResult
            With createWebspaceInfo
                Return ChangePackage(.accountId, .provisionId, Function(p)
                                                                   If String.IsNullOrEmpty(createWebspaceInfo.webspaceLogin) Then Return Reply(Of WSResult)(Missing, "The web space login is required.")
                                                                   If Webspaces.ContainsKey(p.@ProvisioningId) Then Return Reply(Of WSResult)(LimitReached, "The package has a web space.")
                                                                   Webspaces(p.@ProvisioningId) = {createWebspaceInfo.webspaceLogin, createWebspaceInfo.webspacePassword}
                                                                   Return Nothing
                                                               End Function)
            End With
        End Function

        <WebMethod(), SoapRpcMethod("", RequestNamespace:=Ns, ResponseNamespace:=Ns)>
        Public Function removeWebspace(ByVal updateWebspaceInfo As UpdateWebspaceInfo) As <SoapElement("result")> WSResult
            Return ChangePackage(updateWebspaceInfo.accountId, updateWebspaceInfo.provisionId, Function(p)
                                                                                                   If Not Webspaces.Remove(p.@ProvisioningId) Then Return Reply(Of WSResult)(NotFound, "The package has no web space.")
                                                                                                   Return Nothing
                                                                                               End Function)
        End Function

        <WebMethod(), SoapRpcMethod("", RequestNamespace:=Ns, ResponseNamespace:=Ns)>
        Public Function changeWebspacePassword(ByVal updateWebspaceInfo As UpdateWebspaceInfo) As <SoapElement("result")> WSResult
            Return ChangePackage(updateWebspaceInfo.accountId, updateWebspaceInfo.provisionId, Function(p)
                                                                                                   If Not Webspaces.ContainsKey(p.@ProvisioningId) Then Return Reply(Of WSResult)(NotFound, "The package has no web space.")
                                                                                                   Webspaces(p.@ProvisioningId)(1) = updateWebspaceInfo.webspacePassword
                                                                                                   Return Nothing
                                                                                               End Function)
        End Function

        ''' <summary>Activates the package's next security key, up to the number the package allows.</summary>
        <WebMethod(), SoapRpcMethod("", RequestNamespace:=Ns, ResponseNamespace:=Ns)>
        Public Function activateSecurityKey(ByVal activateKeyInfo As ActivateKeyInfo) As <SoapElement("result")> WSResult
            Return ChangePackage(activateKeyInfo.accountId, activateKeyInfo.provisioningId, Function(p)
                                                                                                If Not SecurityKeys.ContainsKey(p.@ProvisioningId) Then SecurityKeys(p.@ProvisioningId) = New List(Of String)
                                                                                                Dim keys As List(Of String) = SecurityKeys(p.@ProvisioningId)
                                                                                                If keys.Count >= CInt(p.@SecurityKeysAllowed) Then Return Reply(Of WSResult)(LimitReached, "The package allows " & p.@SecurityKeysAllowed & " security keys.")
                                                                                                keys.Add(p.@ProvisioningId & "-K" & (keys.Count + 1))
                                                                                                Return Nothing
                                                                                            End Function)
        End Function
    End Class
End Namespace
