''' <summary>
''' Event code and title, with IsRedeemed a single Char rather than a Boolean.
''' </summary>
Public Interface ICouponRedeemedEvents
    Property EventCode() As String
    Property EventTitle() As String
    Property IsRedeemed() As Char
End Interface
