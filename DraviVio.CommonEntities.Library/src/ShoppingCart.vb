''' <summary>
''' Serializable wrapper that keeps a caller-supplied dictionary of Items offers by reference and
''' exposes it through the read-only Offers property.
''' </summary>
<Serializable()> Public Class ShoppingCart

#Region "Properties/Constructors"

    Private m_Offers As Dictionary(Of String, Items)

    Sub New(ByVal offer As Dictionary(Of String, Items))
        m_Offers = offer
    End Sub

    Public ReadOnly Property Offers() As Dictionary(Of String, Items)
        Get
            Return m_Offers
        End Get
    End Property
#End Region

End Class
