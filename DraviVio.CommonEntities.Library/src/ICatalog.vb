''' <summary>
''' Catalog holding the current cart plus bundles and service plans, both as string-keyed cart
''' items.
''' </summary>
Public Interface ICatalog
    ReadOnly Property Cart() As ICart
    ReadOnly Property Bundles() As Dictionary(Of String, DraviVio.CommonEntities.Library.ICartItem)
    ReadOnly Property ServicePlans() As Dictionary(Of String, DraviVio.CommonEntities.Library.ICartItem)
End Interface
