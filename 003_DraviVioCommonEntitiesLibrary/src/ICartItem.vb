''' <summary>
''' Price, Requirements and IsSelected are writable; the descriptive and promotion texts are
''' read-only.
''' </summary>
Public Interface ICartItem

    Property Price() As Decimal
    ReadOnly Property ContractDescription() As String
    ReadOnly Property ContractTermsAndConditions() As String
    Property Requirements() As String
    Property IsSelected() As Boolean
    ReadOnly Property IsAvailable() As Boolean
    ReadOnly Property PromotionName() As String
    ReadOnly Property PromotionDisclaimer() As String
    ReadOnly Property MarketingInfo() As String
    ReadOnly Property MarketingDetail() As String

End Interface
