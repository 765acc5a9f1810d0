Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Web.Services.Description
Imports CouponProvider.WSRedemptionServiceRedeem

''' <summary>
''' Stand-in for the coupon back office's RedemptionService.asmx (RedeemCoupon, GiftCardLookup,
''' RedeemGiftCard, GetCustomerAddress), which CouponProvider calls through its
''' WSRedemptionServiceRedeem proxy. It answers with that proxy's own types, namespace and SOAP
''' actions from the data of CouponData.
''' </summary>
Namespace Coupons

    <WebService([Namespace]:=RedemptionService.Ns), WebServiceBinding(Name:="RedemptionServiceSoap", [Namespace]:=RedemptionService.Ns)>
    Public Class RedemptionService
        Inherits WebService

        Public Const Ns As String = "http://redemption-server.example/CouponRedemptionService/RedemptionService.asmx"

        <WebMethod(), SoapDocumentMethod(Ns & "/RedeemCoupon", RequestNamespace:=Ns, ResponseNamespace:=Ns, Use:=SoapBindingUse.Literal, ParameterStyle:=SoapParameterStyle.Wrapped)>
        Public Function RedeemCoupon(ByVal couponRedemptionRequest As CouponRedemptionRequest) As CouponRedemptionResponse
            Dim response As New CouponRedemptionResponse With {.CouponRedemptionResult = New CouponRedemptionResult}
            response.Result = CouponData.Redeem(couponRedemptionRequest, "Coupon", response.CouponRedemptionResult)
            Return response
        End Function

        <WebMethod(), SoapDocumentMethod(Ns & "/GiftCardLookup", RequestNamespace:=Ns, ResponseNamespace:=Ns, Use:=SoapBindingUse.Literal, ParameterStyle:=SoapParameterStyle.Wrapped)>
        Public Function GiftCardLookup(ByVal couponRedemptionRequest As CouponRedemptionRequest) As GiftCardLookupResponse
            Dim response As New GiftCardLookupResponse
            Dim coupon As XElement = CouponData.FindCoupon(couponRedemptionRequest.CouponId)
            If coupon Is Nothing Then
                response.Result = CouponData.NewResult(Of Result)(ResultReturnCode.NoDataFound, "Coupon " & couponRedemptionRequest.CouponId & " was not found.")
            Else
                response.GiftcardLookupResult = New GiftCardLookupResult With {.AccountId = couponRedemptionRequest.AccountId, .CouponId = coupon.@Id, .CouponOrGiftCard = coupon.@Kind}
                response.Result = CouponData.NewResult(Of Result)(ResultReturnCode.Success, coupon.@Kind)
            End If
            Return response
        End Function

        ''' <summary>The gift card is sent to the address given with the request, which the reply repeats.</summary>
        <WebMethod(), SoapDocumentMethod(Ns & "/RedeemGiftCard", RequestNamespace:=Ns, ResponseNamespace:=Ns, Use:=SoapBindingUse.Literal, ParameterStyle:=SoapParameterStyle.Wrapped)>
        Public Function RedeemGiftCard(ByVal giftcardRedemptionrequest As GiftCardRedemptionRequest) As GiftCardRedemptionResponse
            Dim response As New GiftCardRedemptionResponse
            Dim request As GiftCardRedemptionRequest = giftcardRedemptionrequest
            response.GiftcardRedemptionResult = New GiftCardRedemptionResult With {.Address1 = request.AddressLine1, .Address2 = request.AddressLine2, .City = request.City, .State = request.State, .Zipcode = request.Zipcode}
            response.Result = CouponData.Redeem(request, "GiftCard", response.GiftcardRedemptionResult)
            Return response
        End Function

        <WebMethod(), SoapDocumentMethod(Ns & "/GetCustomerAddress", RequestNamespace:=Ns, ResponseNamespace:=Ns, Use:=SoapBindingUse.Literal, ParameterStyle:=SoapParameterStyle.Wrapped)>
        Public Function GetCustomerAddress(ByVal customerAddressRequest As CustomerAddressRequest) As CustomerAddressResponse
            Dim response As New CustomerAddressResponse
            Dim account As XElement = CouponData.FindAccount(customerAddressRequest.AccountNumber)
            If account Is Nothing Then
                response.Result = CouponData.NewResult(Of Result)(ResultReturnCode.NoDataFound, "Account " & customerAddressRequest.AccountNumber & " was not found.")
                Return response
            End If
            Dim service As XElement = account.<Service>.Single(), billing As XElement = account.<Billing>.Single()
            response.CustomerAddressResult = New CustomerAddressResult With {.CustomerAddresses = New AccountAddresses With {
                .AccountNumber = account.@Number,
                .ServiceAddressLine1 = service.@Line1, .ServiceAddressLine2 = service.@Line2, .ServiceCity = service.@City, .ServiceState = service.@State, .ServiceZip = service.@Zip,
                .BillingAddressLine1 = billing.@Line1, .BillingAddressLine2 = billing.@Line2, .BillingCity = billing.@City, .BillingState = billing.@State, .BillingZip = billing.@Zip}}
            response.Result = CouponData.NewResult(Of Result)(ResultReturnCode.Success, "Found")
            Return response
        End Function
    End Class
End Namespace
