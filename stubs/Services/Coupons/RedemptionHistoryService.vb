Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Web.Services.Description
Imports CouponProvider.WSRedemptionServiceHistory

''' <summary>
''' Stand-in for the coupon back office's RedemptionHistoryService.asmx (GetCouponRemptionHistory),
''' which CouponProvider calls through its WSRedemptionServiceHistory proxy. It answers with that
''' proxy's own types, namespace and SOAP action: one entry per redemption the account made, oldest
''' first.
''' </summary>
Namespace Coupons

    <WebService([Namespace]:=RedemptionHistoryService.Ns), WebServiceBinding(Name:="RedemotionHistoryServiceSoap", [Namespace]:=RedemptionHistoryService.Ns)>
    Public Class RedemptionHistoryService
        Inherits WebService

        Public Const Ns As String = "http://couponhistory.example/CouponRedemptionService/RedemptionHistoryService.asmx"

        <WebMethod(), SoapDocumentMethod(Ns & "/GetCouponRemptionHistory", RequestNamespace:=Ns, ResponseNamespace:=Ns, Use:=SoapBindingUse.Literal, ParameterStyle:=SoapParameterStyle.Wrapped)>
        Public Function GetCouponRemptionHistory(ByVal couponRedemptionHistoryRequest As CouponRedemptionHistoryRequest) As CouponRedemptionHistoryResponse
            Dim response As New CouponRedemptionHistoryResponse
            Dim accountId As String = couponRedemptionHistoryRequest.AccountId
            If String.IsNullOrEmpty(accountId) Then
                response.Result = CouponData.NewResult(Of Result)(ResultReturnCode.InvalidXml, "AccountId is required")
                Return response
            End If
            Dim redemptions As List(Of Redemption) = CouponData.RedemptionsOf(accountId)
            If redemptions.Count = 0 Then
                response.Result = CouponData.NewResult(Of Result)(ResultReturnCode.NoDataFound, "Account " & accountId & " has no redemptions.")
                Return response
            End If
            response.CouponRedemptionHistoryResult = redemptions.Select(Function(r) CouponData.StatusResult(Of CouponStatusResult, RedeemedEvent)(CouponData.FindCoupon(r.CouponId), accountId, r)).ToArray()
            response.Result = CouponData.NewResult(Of Result)(ResultReturnCode.Success, redemptions.Count & " redemptions")
            Return response
        End Function
    End Class
End Namespace
