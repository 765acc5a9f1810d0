''' <summary>
''' Pairs a list of coupon statuses with a string return code.
''' </summary>
Public Interface ICustomerRedemptionHistory
    Property CouponStatus() As List(Of ICouponStatus)
    Property ReturnCode() As String
End Interface
