Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Web.Services.Description
Imports System.Xml.Serialization
Imports EBSServicesProvider.WSCSG_Payment

''' <summary>
''' Stand-in for the CSG payment service (PaymentService) that EBSServicesProvider calls
''' through its WSCSG_Payment proxy, with that proxy's types, namespace and SOAP actions. A plain
''' stand-in: payments to the CSG accounts of App_Data/ebs.xml are authorised unless the card or
''' bank routing number does not check out or the card has expired.
''' </summary>
Namespace EBS

    <WebService([Namespace]:=CSGPaymentService.Ns), WebServiceBinding(Name:="PaymentService", [Namespace]:=CSGPaymentService.Ns)>
    Public Class CSGPaymentService
        Inherits WebService

        Public Const Ns As String = "http://provider.example/enterprise/billing/csg/payments"

        Private Shared Function Refused(ByVal accountId As String, ByVal declined As String) As Result
            Dim a As XElement = EBSData.Account(accountId)
            If a Is Nothing OrElse a.@System <> "CSG" Then Return EBSData.NewResult(Of Result)(ResultReturnCode.NoDataFound, "Account " & accountId & " was not found.")
            If declined IsNot Nothing Then Return EBSData.NewResult(Of Result)(ResultReturnCode.BusinessRuleNotMet, declined)
            Return Nothing
        End Function

        <WebMethod(), SoapDocumentMethod(Ns & ":addCardPaymentIn", Use:=SoapBindingUse.Literal, ParameterStyle:=SoapParameterStyle.Bare)>
        Public Function AddCardPayment(<XmlElement([Namespace]:=Ns)> ByVal AddCardPaymentRequest As AddCardPaymentRequest) As <XmlElement("AddCardPaymentResponse", [Namespace]:=Ns)> AddCardPaymentResponse
            For Each p As CardPaymentRequest In AddCardPaymentRequest.Payment
                Dim refusal As Result = Refused(p.AccountId, EBSData.CardDeclined(p.CreditCard.Number, p.CreditCard.ExpirationDate))
                If refusal IsNot Nothing Then Return New AddCardPaymentResponse With {.Result = refusal}
            Next
            Return New AddCardPaymentResponse With {.Result = EBSData.NewResult(Of Result)(ResultReturnCode.Success, "Authorised"),
                .Payment = AddCardPaymentRequest.Payment.Select(Function(p) New CardPaymentResponse With {.AccountId = p.AccountId, .Result = New MultiCallResult With {.wasAttempted = True},
                    .Authorization = New CardPaymentResponseAuthorization With {.Response = "Approved", .Number = Guid.NewGuid().ToString("N").Substring(0, 10), .Amount = p.CreditCard.Amount}}).ToArray()}
        End Function

        <WebMethod(), SoapDocumentMethod(Ns & ":addEFTPaymentIn", Use:=SoapBindingUse.Literal, ParameterStyle:=SoapParameterStyle.Bare)>
        Public Function AddEFTPayment(<XmlElement([Namespace]:=Ns)> ByVal AddEFTPaymentRequest As AddEFTPaymentRequest) As <XmlElement("AddEFTPaymentResponse", [Namespace]:=Ns)> AddEFTPaymentResponse
            For Each p As EFTPaymentRequest In AddEFTPaymentRequest.Payment
                Dim refusal As Result = Refused(p.AccountId, EBSData.RoutingDeclined(p.BankAccount.RoutingNumber))
                If refusal IsNot Nothing Then Return New AddEFTPaymentResponse With {.Result = refusal}
            Next
            Dim batch As String = Date.Now.ToString("yyyyMMddHHmm")
            Return New AddEFTPaymentResponse With {.Result = EBSData.NewResult(Of Result)(ResultReturnCode.Success, "Accepted"),
                .Payment = AddEFTPaymentRequest.Payment.Select(Function(p, i) New EFTPaymentResponse With {.AccountId = p.AccountId, .Batch = batch, .BatchDetailNumber = CStr(i + 1), .Result = New MultiCallResult With {.wasAttempted = True}}).ToArray()}
        End Function
    End Class
End Namespace
