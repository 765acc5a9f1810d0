''' <summary>
''' Holds a confirmation message and an invalid-redemption message side by side.
''' </summary>
Public Interface ICouponRedemptionMessage
    Property ConfirmationMessage() As String
    Property InvalidRedemptionMessage() As String
End Interface
