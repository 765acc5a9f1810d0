Option Strict On

''' <summary>
''' Abstract coupon and gift-card contract. Each operation takes one IProviderParameters object and
''' returns an IProviderResults, so the inputs and outputs are defined by those objects rather than
''' by the signatures.
''' </summary>
Public MustInherit Class ICouponProvider
    Inherits GatewayProvider

#Region "ICouponProvider Miscellaneous"

    Public MustOverride Function RedeemCoupon(ByVal obj As IProviderParameters) As IProviderResults

    Public MustOverride Function RedeemGiftCard(ByVal obj As IProviderParameters) As IProviderResults

    Public MustOverride Function GetCouponStatus(ByVal obj As IProviderParameters) As IProviderResults

    Public MustOverride Function GetCustomerAddress(ByVal obj As IProviderParameters) As IProviderResults

    Public MustOverride Function GetCustomerRedemptionHistory(ByVal obj As IProviderParameters) As IProviderResults

    Public MustOverride Function GiftCardLookup(ByVal obj As IProviderParameters) As IProviderResults

#End Region

End Class
