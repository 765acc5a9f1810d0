''' <summary>
''' Writable record of one coupon on an account: coupon and activation date ranges, counts of
''' allowed redemptions and ordered events, the redemption's date, channel and confirmation number,
''' the CSR fields recorded with it, and lists of redeemed events, business rules and redemption
''' attempts; status and exclusion type are free strings.
''' </summary>
Public Interface ICouponStatus
    Property AccountId() As String
    Property CouponId() As String
    Property CouponDescription() As String
    Property CouponStatus() As String
    Property CouponOffer() As Decimal
    Property CouponStartDate() As DateTime
    Property CouponEndDate() As DateTime
    Property ActivationStartDate() As DateTime
    Property ActivationEndDate() As DateTime
    Property AllowedRedemptions() As Integer
    Property NumberOfOrderedEvents() As Integer
    Property ExclusionType() As String
    Property RedemptionDate() As DateTime
    Property RedemptionChannel() As String
    Property ConfirmationNumber() As String
    Property CSRID() As String
    Property CSRLocation() As String
    Property CSRRole() As String
    Property CSRFirstName() As String
    Property CSRLastName() As String
    Property RedeemedEvents() As List(Of ICouponRedeemedEvents)
    Property BusinessRule() As List(Of ICouponBusinessRule)
    Property RedemptionAttempts() As List(Of ICouponRedemptionAttempt)
End Interface
