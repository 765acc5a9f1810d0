Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Web.Services.Description
Imports System.Xml.Serialization
Imports EBSServicesProvider.WSICOMS_CustomerAccount

''' <summary>
''' Stand-in for the ICOMS billing account service (AccountService) that EBSServicesProvider
''' calls through its WSICOMS_CustomerAccount proxy for accounts and payments, with that proxy's
''' types, namespace and SOAP actions. A plain stand-in: ICOMS accounts of App_Data/ebs.xml by
''' account and site with their lines of business, the PIN check, the current statement from the
''' balance, and payments authorised unless the card or bank routing number does not check out or
''' the card has expired.
''' </summary>
Namespace EBS

    <WebService([Namespace]:=ICOMSAccountService.Ns), WebServiceBinding(Name:="AccountService", [Namespace]:=ICOMSAccountService.Ns)>
    Public Class ICOMSAccountService
        Inherits WebService

        Public Const Ns As String = "http://rennotor.com/enterprise/billing/icoms/accounts"

        Private Shared Function Find(ByVal id As String, ByVal header As IcomsHeaderInfo) As XElement
            Dim a As XElement = EBSData.Account(id)
            If a Is Nothing OrElse a.@System <> "ICOMS" OrElse (header IsNot Nothing AndAlso a.@Site <> header.SiteId.ToString()) Then Return Nothing
            Return a
        End Function

        Private Shared Function NotFound(ByVal id As String) As Result
            Return EBSData.NewResult(Of Result)(ResultReturnCode.NoDataFound, "Account " & id & " was not found at this site.")
        End Function

        <WebMethod(), SoapDocumentMethod(Ns & ":getAccountStatementsAllIn", Use:=SoapBindingUse.Literal, ParameterStyle:=SoapParameterStyle.Bare)>
        Public Function GetAccountStatementsAll(<XmlElement([Namespace]:=Ns)> ByVal GetAccountStatementsAllRequest As GetAccountStatementsAllRequest) As <XmlElement("GetAccountStatementsAllResponse", [Namespace]:=Ns)> GetAccountStatementsAllResponse
            Dim r As GetAccountStatementsAllRequest = GetAccountStatementsAllRequest
            Dim a As XElement = Find(r.AccountId, r.IcomsHeaderInfo)
            If a Is Nothing Then Return New GetAccountStatementsAllResponse With {.Result = NotFound(r.AccountId)}
            Dim issued As Date = New Date(Date.Today.Year, Date.Today.Month, 1)
            Return New GetAccountStatementsAllResponse With {.Result = EBSData.NewResult(Of Result)(ResultReturnCode.Success, "1 statement"),
                .AccountStatementAllInfo = New AccountStatementAllResult With {.AccountId = a.@Id, .SiteId = r.IcomsHeaderInfo.SiteId, .CurrentBalanceLessTaxes = a.@Balance,
                    .Statement = {New StatementAll With {.StatementCode = StatementCode.RegularStatement, .StatementDescription = "Regular statement", .LastStatementDate = issued.ToString("yyyyMMdd"),
                        .BalanceLastStatement = a.@Balance, .TotalStatementAmount = a.@Balance, .StatementDueDate = issued.AddDays(20).ToString("yyyyMMdd"),
                        .MOP = New MOP With {.Description = "Paper bill", .BillHandlingCode = BillHandlingCode.Unspecified, .BillingDay = 1},
                        .Credit = New DebitCredit(), .Debit = New DebitCredit With {.TransMasterAmount = CDec(a.@Balance)}}}}}
        End Function

        <WebMethod(), SoapDocumentMethod(Ns & ":getAccountDetailsIn", Use:=SoapBindingUse.Literal, ParameterStyle:=SoapParameterStyle.Bare)>
        Public Function GetAccountDetails(<XmlElement([Namespace]:=Ns)> ByVal GetAccountDetailsRequest As GetAccountDetailsRequest) As <XmlElement("GetAccountDetailsResponse", [Namespace]:=Ns)> GetAccountDetailsResponse
            Dim a As XElement = Find(GetAccountDetailsRequest.AccountId, GetAccountDetailsRequest.IcomsHeaderInfo)
            If a Is Nothing Then Return New GetAccountDetailsResponse With {.Result = NotFound(GetAccountDetailsRequest.AccountId)}
            Return New GetAccountDetailsResponse With {.Result = EBSData.NewResult(Of Result)(ResultReturnCode.Success, a.@Id),
                .AccountInfo = New AccountDetailsResult With {.Source = DataSource.ICOMS, .Account = New AccountInfo With {.AccountId = a.@Id, .FirstName = a.@First, .LastName = a.@Last,
                    .AddressLine1 = a.@Line1, .City = a.@City, .State = a.@State, .ZipCode = a.@Zip, .PrimaryPhone = a.@Phone, .SiteId = a.@Site,
                    .AccountDetails = a.<Lob>.Select(Function(l) New AccountDetailsLineOfBusiness With {.Type = CType([Enum].Parse(GetType(LineOfBusinessType), l.@Type), LineOfBusinessType),
                        .Equipment = l.<Equipment>.Select(Function(e) New EquipmentDetail With {.Model = e.@Model, .SerialNumber = e.@Serial}).ToArray(),
                        .Outlets = l.<Outlet>.Select(Function(o) New LineOfBusinessOutletEquipment With {.OutletNumber = o.@Number,
                            .Services = o.<Service>.Select(Function(v) New OutletService With {.Code = v.@Code, .Rate = v.@Rate, .Status = v.@Status}).ToArray()}).ToArray()}).ToArray()}}}
        End Function

        <WebMethod(), SoapDocumentMethod(Ns & ":getCPNIVerificationIn", Use:=SoapBindingUse.Literal, ParameterStyle:=SoapParameterStyle.Bare)>
        Public Function GetCPNIVerification(<XmlElement([Namespace]:=Ns)> ByVal GetCPNIVerificationRequest As GetCPNIVerificationRequest) As <XmlElement("GetCPNIVerificationResponse", [Namespace]:=Ns)> GetCPNIVerificationResponse
            Dim a As XElement = Find(GetCPNIVerificationRequest.AccountId, GetCPNIVerificationRequest.IcomsHeaderInfo)
            If a Is Nothing Then Return New GetCPNIVerificationResponse With {.Result = NotFound(GetCPNIVerificationRequest.AccountId)}
            Dim ok As Boolean = a.@Pin = GetCPNIVerificationRequest.PIN
            Return New GetCPNIVerificationResponse With {.Verified = ok, .Result = EBSData.NewResult(Of Result)(ResultReturnCode.Success, If(ok, "PIN verified", "PIN does not match"))}
        End Function

        <WebMethod(), SoapDocumentMethod(Ns & ":addCardPaymentIn", Use:=SoapBindingUse.Literal, ParameterStyle:=SoapParameterStyle.Bare)>
        Public Function AddCardPayment(<XmlElement([Namespace]:=Ns)> ByVal AddCardPaymentRequest As AddCardPaymentRequest) As <XmlElement("AddCardPaymentResponse", [Namespace]:=Ns)> AddCardPaymentResponse
            Dim r As AddCardPaymentRequest = AddCardPaymentRequest
            For Each p As CardPayment In r.CardPayment
                If Find(p.AccountId, r.IcomsHeaderInfo) Is Nothing Then Return New AddCardPaymentResponse With {.Result = NotFound(p.AccountId)}
                Dim declined As String = EBSData.CardDeclined(p.CCNumber, p.CCExpirationDate)
                If declined IsNot Nothing Then Return New AddCardPaymentResponse With {.Result = EBSData.NewResult(Of Result)(ResultReturnCode.BusinessRuleNotMet, declined)}
            Next
            Return New AddCardPaymentResponse With {.Result = EBSData.NewResult(Of Result)(ResultReturnCode.Success, "Authorised"),
                .CardPayment = r.CardPayment.Select(Function(p) New CardPaymentSingleResult With {.AccountId = p.AccountId, .StatementCode = p.StatementCode,
                    .Result = New MultiCallResult With {.wasAttempted = True}, .AuthTransactionID = Guid.NewGuid().ToString("N").Substring(0, 12), .AuthCode = "A" & p.CCNumber.Substring(p.CCNumber.Length - 4),
                    .AuthReason = "00", .AuthMessage = "Approved " & p.Amount.ToString("0.00"), .AuthDate = Date.Now.ToString("yyyy-MM-dd"), .AuthTime = Date.Now.ToString("HH:mm:ss")}).ToArray()}
        End Function

        <WebMethod(), SoapDocumentMethod(Ns & ":addEFTPaymentIn", Use:=SoapBindingUse.Literal, ParameterStyle:=SoapParameterStyle.Bare)>
        Public Function AddEFTPayment(<XmlElement([Namespace]:=Ns)> ByVal AddEFTPaymentRequest As AddEFTPaymentRequest) As <XmlElement("AddEFTPaymentResponse", [Namespace]:=Ns)> AddEFTPaymentResponse
            Dim r As AddEFTPaymentRequest = AddEFTPaymentRequest
            For Each p As EFTPayment In r.EFTPayment
                If Find(p.AccountId, r.IcomsHeaderInfo) Is Nothing Then Return New AddEFTPaymentResponse With {.Result = NotFound(p.AccountId)}
                Dim declined As String = EBSData.RoutingDeclined(p.BankAccountRoutingNo)
                If declined IsNot Nothing Then Return New AddEFTPaymentResponse With {.Result = EBSData.NewResult(Of Result)(ResultReturnCode.BusinessRuleNotMet, declined)}
            Next
            Return New AddEFTPaymentResponse With {.Result = EBSData.NewResult(Of Result)(ResultReturnCode.Success, "Accepted"),
                .EFTPayment = r.EFTPayment.Select(Function(p) New EFTPaymentSingleResult With {.AccountId = p.AccountId, .StatementCode = p.StatementCode, .Result = New MultiCallResult With {.wasAttempted = True}}).ToArray()}
        End Function
    End Class
End Namespace
