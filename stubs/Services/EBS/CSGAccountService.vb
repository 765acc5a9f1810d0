Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Web.Services.Description
Imports System.Xml.Serialization
Imports EBSServicesProvider.WSCSG_CustomerAccount

''' <summary>
''' Stand-in for the CSG billing account service (AccountService) that EBSServicesProvider
''' calls through its WSCSG_CustomerAccount proxy, with that proxy's types, namespace and SOAP
''' actions. A plain stand-in: it looks the CSG accounts of App_Data/ebs.xml up by the request's
''' criteria, checks the PIN and gives the current statement from the account's balance.
''' </summary>
Namespace EBS

    <WebService([Namespace]:=CSGAccountService.Ns), WebServiceBinding(Name:="AccountService", [Namespace]:=CSGAccountService.Ns)>
    Public Class CSGAccountService
        Inherits WebService

        Public Const Ns As String = "http://rennotor.com/enterprise/billing/csg/accounts"

        <WebMethod(), SoapDocumentMethod(Ns & ":getAccountsIn", Use:=SoapBindingUse.Literal, ParameterStyle:=SoapParameterStyle.Bare)>
        Public Function GetAccounts(<XmlElement([Namespace]:=Ns)> ByVal GetAccountsRequest As GetAccountsRequest) As <XmlElement("GetAccountsResponse", [Namespace]:=Ns)> GetAccountsResponse
            Dim c As AccountCriteria = GetAccountsRequest.Criteria
            Dim found = EBSData.Data().<Account>.Where(Function(a) a.@System = "CSG" AndAlso Matches(a, c)).ToList()
            If found.Count = 0 Then Return New GetAccountsResponse With {.Result = EBSData.NewResult(Of Result)(ResultReturnCode.NoDataFound, "No CSG account matches the criteria.")}
            Return New GetAccountsResponse With {.Result = EBSData.NewResult(Of Result)(ResultReturnCode.Success, found.Count & " account(s)"),
                .Accounts = found.Select(Function(a) New Account With {.AccountId = a.@Id, .CustomerId = a.@CustomerId, .FirstName = a.@First, .LastName = a.@Last,
                    .PrimaryPhone = a.@Phone, .AddressLine1 = a.@Line1, .City = a.@City, .State = a.@State, .ZipCode = a.@Zip, .PIN = a.@Pin,
                    .CurrentAccountBalance = CDec(a.@Balance), .ConnectStatus = ConnectStatus.Connected, .MonetaryStatus = If(CDec(a.@Balance) > 0, MonetaryStatus.Working, MonetaryStatus.None),
                    .DelinquencyStatus = DelinquencyStatus.Not_Delinquent, .LinesOfBusiness = {New LineOfBusiness With {.Type = LineOfBusinessType.Video, .Status = LineOfBusinessStatus.Connected}},
                    .BillingInfo = New BillingInfo With {.ThruDate = Date.Today.AddDays(20).ToString("yyyy-MM-dd")},
                    .BillToAddress = New AccountBillToAddress With {.AddressLine1 = a.@Line1, .City = a.@City, .State = a.@State, .ZipCode = a.@Zip}}).ToArray()}
        End Function

        Private Shared Function Matches(ByVal a As XElement, ByVal c As AccountCriteria) As Boolean
            Select Case c.ItemElementName
                Case ItemChoiceType.AccountNumber : Return a.@Id = CStr(c.Item)
                Case ItemChoiceType.CustomerNumber : Return a.@CustomerId = CStr(c.Item)
                Case ItemChoiceType.TelephoneNumber : Return a.@Phone = CStr(c.Item)
                Case ItemChoiceType.Name : Return String.Equals(a.@First, c.Item.FirstName, StringComparison.OrdinalIgnoreCase) AndAlso String.Equals(a.@Last, c.Item.LastName, StringComparison.OrdinalIgnoreCase)
                Case ItemChoiceType.CustomerAddress : Return String.Equals(a.@Line1, c.Item.AddressLine1, StringComparison.OrdinalIgnoreCase) AndAlso a.@Zip = c.Item.ZipCode
            End Select
            Return False
        End Function

        <WebMethod(), SoapDocumentMethod(Ns & ":getCPNIVerificationIn", Use:=SoapBindingUse.Literal, ParameterStyle:=SoapParameterStyle.Bare)>
        Public Function GetCPNIVerification(<XmlElement([Namespace]:=Ns)> ByVal GetCPNIVerificationRequest As GetCPNIVerificationRequest) As <XmlElement("GetCPNIVerificationResponse", [Namespace]:=Ns)> GetCPNIVerificationResponse
            Dim a As XElement = EBSData.Account(GetCPNIVerificationRequest.AccountNumber)
            If a Is Nothing OrElse a.@System <> "CSG" Then Return New GetCPNIVerificationResponse With {.Result = EBSData.NewResult(Of Result)(ResultReturnCode.NoDataFound, "Account not found.")}
            Dim ok As Boolean = a.@Pin = GetCPNIVerificationRequest.PIN
            Return New GetCPNIVerificationResponse With {.Verified = ok, .Result = EBSData.NewResult(Of Result)(ResultReturnCode.Success, If(ok, "PIN verified", "PIN does not match"))}
        End Function

        <WebMethod(), SoapDocumentMethod(Ns & ":getCustomerStatementsIn", Use:=SoapBindingUse.Literal, ParameterStyle:=SoapParameterStyle.Bare)>
        Public Function GetCustomerStatements(<XmlElement([Namespace]:=Ns)> ByVal GetCustomerStatementsRequest As GetCustomerStatementsRequest) As <XmlElement("GetCustomerStatementsResponse", [Namespace]:=Ns)> GetCustomerStatementsResponse
            Dim a As XElement = EBSData.Account(GetCustomerStatementsRequest.AccountId)
            If a Is Nothing OrElse a.@System <> "CSG" Then Return New GetCustomerStatementsResponse With {.Result = EBSData.NewResult(Of Result)(ResultReturnCode.CustomerNotFound, "Account " & GetCustomerStatementsRequest.AccountId & " was not found.")}
            Dim issued As Date = New Date(Date.Today.Year, Date.Today.Month, 1)
            Return New GetCustomerStatementsResponse With {.CustomerId = a.@CustomerId, .Result = EBSData.NewResult(Of Result)(ResultReturnCode.Success, "1 statement"),
                .AccountStatementAllInfo = {New AccountStatementAllInfo With {.AccountId = a.@Id, .Statement = {New Statement With {
                    .StatementId = a.@Id & issued.ToString("yyyyMM"), .StatementType = StatementType.Statement, .CurrentStatementDate = issued, .PreviousStatementDate = issued.AddMonths(-1),
                    .BillingFromDate = issued, .BillingThruDate = issued.AddMonths(1).AddDays(-1), .StatementBalance = CDec(a.@Balance), .CalculatedBalance = CDec(a.@Balance), .PaymentDueDate = issued.AddDays(20)}}}}}
        End Function
    End Class
End Namespace
