''' <summary>
''' Read-only cart view: string-keyed items, monthly and one-time totals, per-item one-time amounts,
''' whether undo is possible and whether the cart was submitted.
''' </summary>
Public Interface ICart
    ReadOnly Property CartItems() As Dictionary(Of String, DraviVio.CommonEntities.Library.ICartItem)
    ReadOnly Property CanUndo() As Boolean
    ReadOnly Property MonthlyTotal() As Decimal
    ReadOnly Property OneTimeTotal() As Decimal
    ReadOnly Property GrandTotal() As Decimal
    ReadOnly Property OneTimeChargeItems() As Dictionary(Of String, Decimal)
    ReadOnly Property Submitted() As Boolean
End Interface
