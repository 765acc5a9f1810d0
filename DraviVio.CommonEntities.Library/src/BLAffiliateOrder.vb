' Wraps a list of order confirmations for IAffiliateOrder; the constructor stores the list it
' receives and Confirmations returns that same object, so every holder sees the others' changes.
Imports System.Collections.Generic

<Serializable()> _
Public Class BLAffiliateOrder
    Implements IAffiliateOrder
    Private _confirmations As List(Of IAffiliateOrder.IAffiliateOrderConfirmation)
    Public Sub New(ByVal confirmations As List(Of IAffiliateOrder.IAffiliateOrderConfirmation))
        Me._confirmations = confirmations
    End Sub
    Public ReadOnly Property Confirmations As List(Of IAffiliateOrder.IAffiliateOrderConfirmation) Implements IAffiliateOrder.Confirmations
        Get
            Return Me._confirmations
        End Get
    End Property
End Class
