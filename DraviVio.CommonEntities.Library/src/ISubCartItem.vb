' One node of a cart item's option tree: each item has identity, category and feature type,
' string-keyed children of the same type, and selection limits. Only Price and IsSelected are
' writable, so callers change an item through those two alone.
Imports DraviVio.CommonEntities.Library.Enumerations

Public Interface ISubCartItem
    ReadOnly Property ID() As String
    ReadOnly Property Name() As String
    ReadOnly Property Category() As Category
    ReadOnly Property Children() As Dictionary(Of String, ISubCartItem)
    ReadOnly Property FeatureType() As FeatureType
    Property Price() As Decimal
    Property IsSelected() As Boolean
    ReadOnly Property IsAvailable() As Boolean
    ReadOnly Property IsPriceDisplayed() As Boolean
    ReadOnly Property SelectedChoices() As List(Of String)
    ReadOnly Property MaxChoiceSelection() As Integer
    ReadOnly Property MinChoiceSelection() As Integer
    ReadOnly Property MinSelection() As Integer
    ReadOnly Property MaxSelection() As Integer
    ReadOnly Property PriceFrequency() As Enumerations.BLPriceFrequency
    ReadOnly Property Quantity() As Integer
    ReadOnly Property Text() As String
    ReadOnly Property MaxLength() As Integer
    ''' <summary>
    ''' InputType is bit-valued, so one value may combine several kinds, such as Text Or Number.
    ''' </summary>
    ReadOnly Property InputType() As InputType
End Interface
