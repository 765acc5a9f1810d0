''' <summary>
''' Writable result of redeeming a coupon for an account: status as a single Char, adjustment amount
''' and date, confirmation number and message, a validation error message, the redeemed events and
''' an address.
''' </summary>
Public Interface IRedeemCoupon

    Property AccountNumber() As String

    Property CouponId() As String

    Property RedemptionStatus() As Char

    Property CouponDescription() As String

    Property AdjustmentAmount() As Decimal

    Property RedemptionDate() As DateTime

    Property ConfirmationNumber() As String

    Property ConfirmationMessage() As String

    Property ValidationErrorMessage() As String

    Property RedeemedEvents() As List(Of ICouponRedeemedEvents)
    Property Address() As IAddress

End Interface
