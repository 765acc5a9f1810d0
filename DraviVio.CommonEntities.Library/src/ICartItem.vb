''' <summary>
''' Price, Requirements and IsSelected are writable; the descriptive and promotion texts are
''' read-only.
''' </summary>
Public Interface ICartItem

    ReadOnly Property ID() As String
    ReadOnly Property Name() As String
    ReadOnly Property Description() As String
    ReadOnly Property Type() As Enumerations.ItemType
    ''' <summary>
    ''' Category reuses numbers, so a value of 2 is HSD, Analog and PremiumCable alike; compare
    ''' numeric values rather than the names ToString returns.
    ''' </summary>
    ReadOnly Property Category() As Enumerations.Category
    ReadOnly Property InstallPrice() As Decimal
    ReadOnly Property InstallDescription() As String
    ''' <summary>
    ''' Each ISubCartItem has a Children dictionary of the same type, so the items form a tree, and
    ''' reaching every level means descending through each child's Children.
    ''' </summary>
    ReadOnly Property Children() As Dictionary(Of String, ISubCartItem)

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
