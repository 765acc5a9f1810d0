''' <summary>
''' Holds an order's confirmations keyed by category; the constructor keeps the caller's dictionary
''' itself rather than a copy, so later changes by the caller show through Confirmations.
''' </summary>
<Serializable()> _
Public Class BLOrder
    Implements IOrder
    Private m_confirmations As Dictionary(Of Enumerations.Category, IOrder.IOrderConfirmation)

#Region "Constructors"
    Public Sub New(ByVal confirmations As Dictionary(Of Enumerations.Category, IOrder.IOrderConfirmation))
        m_confirmations = confirmations
    End Sub
#End Region

#Region "Public Properties"
    Public ReadOnly Property Confirmations() As System.Collections.Generic.Dictionary(Of Enumerations.Category, IOrder.IOrderConfirmation) _
    Implements IOrder.Confirmations
        Get
            Return m_confirmations
        End Get
    End Property
#End Region

End Class
