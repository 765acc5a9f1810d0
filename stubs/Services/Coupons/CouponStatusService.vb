Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Web.Services.Description
Imports CouponProvider.WSRedemptionServiceStatus

''' <summary>
''' Stand-in for the coupon back office's CouponStatusService.asmx (GetCouponStatus), which
''' CouponProvider calls through its WSRedemptionServiceStatus proxy. It answers with that
''' proxy's own types, namespace and SOAP action: the coupon of CouponData as the account sees it,
''' with the account's latest redemption of it.
''' </summary>
Namespace Coupons

    <WebService([Namespace]:=CouponStatusService.Ns), WebServiceBinding(Name:="CouponStatusServiceSoap", [Namespace]:=CouponStatusService.Ns)>
    Public Class CouponStatusService
        Inherits WebService

        Public Const Ns As String = "http://redemptionserver.example/CouponRedemptionService/CouponStatusService.asmx"

        <WebMethod(), SoapDocumentMethod(Ns & "/GetCouponStatus", RequestNamespace:=Ns, ResponseNamespace:=Ns, Use:=SoapBindingUse.Literal, ParameterStyle:=SoapParameterStyle.Wrapped)>
        Public Function GetCouponStatus(ByVal couponStatusRequest As CouponStatusRequest) As CouponStatusResponse
            Dim response As New CouponStatusResponse
            With couponStatusRequest
                If String.IsNullOrEmpty(.AccountId) OrElse String.IsNullOrEmpty(.CouponId) Then
                    response.Result = CouponData.NewResult(Of Result)(ResultReturnCode.InvalidXml, "AccountId and CouponId are required")
                    Return response
                End If
                Dim coupon As XElement = CouponData.FindCoupon(.CouponId)
                If coupon Is Nothing Then
                    response.Result = CouponData.NewResult(Of Result)(ResultReturnCode.NoDataFound, "Coupon " & .CouponId & " was not found.")
                    Return response
                End If
                response.CouponStatusResult = CouponData.StatusResult(Of CouponStatusResult, RedeemedEvent)(coupon, .AccountId, CouponData.RedemptionsOf(.AccountId, coupon.@Id).LastOrDefault())
                response.Result = CouponData.NewResult(Of Result)(ResultReturnCode.Success, response.CouponStatusResult.CouponStatus.ToString())
            End With
            Return response
        End Function
    End Class
End Namespace
