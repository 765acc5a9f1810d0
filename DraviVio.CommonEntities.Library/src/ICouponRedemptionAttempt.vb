''' <summary>
''' Channel of a redemption attempt and the message given when it is invalid.
''' </summary>
Public Interface ICouponRedemptionAttempt
    Property Channel() As String
    Property InvalidMessage() As String
End Interface
