Imports MemberServicesProvider.WSMemberServices

''' <summary>
''' Stand-in for the data of the member services back end (member logins and the mailboxes, web
''' spaces and security keys of the accounts' service packages) behind the two services
''' MemberServicesProvider calls: WSInterfaces.asmx and the OSS API. Accounts, their packages
''' and the security questions come from App_Data/members.xml; logins, mailboxes, web spaces and
''' keys are created by calls and kept in memory while the application runs. A refusal is the
''' status FAILURE with one of the error codes below, which ErrorMappingProvider maps for source MEMBERSERVICES.
''' </summary>
Namespace MemberServices

    Public Class Login
        Public UserName As String
        Public Password As String
        Public AccountNumber As String
        Public Question As String
        Public Answer As String
        Public ContactEmail As String
    End Class

    Public Class Mailbox
        Public Address As String
        Public Password As String
        Public AccountNumber As String
        Public ProvisioningId As String
        Public Primary As Boolean
    End Class

    Public Module MemberData

        Public Const Missing As String = "MS100"
        Public Const UnknownLogin As String = "MS101"
        Public Const WrongPassword As String = "MS102"
        Public Const LoginTaken As String = "MS103"
        Public Const AddressTaken As String = "MS104"
        Public Const UnknownAccount As String = "MS105"
        Public Const WrongAnswer As String = "MS106"
        Public Const LimitReached As String = "MS107"
        Public Const NotFound As String = "MS108"

        Public ReadOnly Logins As New List(Of Login)
        Public ReadOnly Mailboxes As New List(Of Mailbox)
        ''' <summary>Web space login and password by package provisioning id.</summary>
        Public ReadOnly Webspaces As New Dictionary(Of String, String())
        ''' <summary>Activated security keys by package provisioning id.</summary>
        Public ReadOnly SecurityKeys As New Dictionary(Of String, List(Of String))

        Public Function Data() As XElement
            Return XElement.Load(System.Web.Hosting.HostingEnvironment.MapPath("~/App_Data/members.xml"))
        End Function

        Public Function Account(ByVal number As String) As XElement
            Return Data().<Account>.FirstOrDefault(Function(a) a.@Number = number)
        End Function

        Public Function Package(ByVal account As XElement, ByVal provisioningId As String) As XElement
            Return account.<Package>.FirstOrDefault(Function(p) p.@ProvisioningId = provisioningId)
        End Function

        Public Function FindLogin(ByVal userName As String) As Login
            Return Logins.Find(Function(l) String.Equals(l.UserName, userName, StringComparison.OrdinalIgnoreCase))
        End Function

        Public Function FindMailbox(ByVal address As String) As Mailbox
            Return Mailboxes.Find(Function(m) String.Equals(m.Address, address, StringComparison.OrdinalIgnoreCase))
        End Function

        ''' <summary>The reply: SUCCESS, or FAILURE with the error code and its text.</summary>
        Public Function Reply(Of T As {WSResult, New})(Optional ByVal code As String = Nothing, Optional ByVal text As String = Nothing) As T
            Return New T With {.status = If(code Is Nothing, "SUCCESS", "FAILURE"), .errorCodes = code, .errorText = text}
        End Function

        ''' <summary>The account's packages with their mailboxes, web space and activated keys.</summary>
        Public Function Packages(ByVal account As XElement) As PackageInfo()
            Return account.<Package>.Select(Function(p) New PackageInfo With {
                .provisioningId = p.@ProvisioningId, .type = p.@Type, .description = p.@Description, .status = "ACTIVE",
                .emailsAllowed = CInt(p.@EmailsAllowed), .securityKeysAllowed = CInt(p.@SecurityKeysAllowed),
                .emails = Mailboxes.Where(Function(m) m.ProvisioningId = p.@ProvisioningId).Select(Function(m) New EmailInfo With {
                    .userName = m.Address.Split("@"c)(0), .domain = m.Address.Split("@"c)(1), .provisioningId = m.ProvisioningId,
                    .status = "ACTIVE", .HOHStatus = If(m.Primary, "P", "C")}).ToArray(),
                .webspace = If(Webspaces.ContainsKey(p.@ProvisioningId), Webspaces(p.@ProvisioningId)(0), Nothing),
                .securityKeys = If(SecurityKeys.ContainsKey(p.@ProvisioningId), SecurityKeys(p.@ProvisioningId).ToArray(), Nothing)}).ToArray()
        End Function

    End Module
End Namespace
