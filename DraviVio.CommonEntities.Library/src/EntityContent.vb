''' <summary>
''' Holds two serializable data carriers, nested in an outer serializable container, for moving a
''' shopping cart to and from a provider. GetCartReponse is a result type (it inherits
''' ProviderResults) and PersistCartRequest is a parameter type (it inherits ProviderRequests); both
''' carry a GUID, an OrderID, a ShoppingCart and an Address. Each property only reads or writes its
''' own private backing field, with no validation, so integers stay 0 and references stay Nothing
''' until they are assigned.
''' </summary>
<Serializable()> _
Public Class EntityContent

    ''' <summary>
    ''' For serialization to succeed, the base type and the ShoppingCart and Address values stored
    ''' here must themselves be serializable.
    ''' </summary>
    <Serializable()>
    Public Class GetCartReponse
        Inherits ProviderResults
        Implements IProviderResults

        ''' <summary>
        ''' Defaults to 0 when never assigned, which cannot be told apart from an explicit 0.
        ''' </summary>
        Public Property VisitorID() As Integer
            Get
                Return m_VisitorIDField
            End Get
            Set(ByVal value As Integer)
                m_VisitorIDField = value
            End Set
        End Property
        Private m_VisitorIDField As Integer

        ''' <summary>
        ''' The string is stored as given, with no format or null check.
        ''' </summary>
        Public Property GUID() As String
            Get
                Return m_GUIDField
            End Get
            Set(ByVal value As String)
                m_GUIDField = Value
            End Set
        End Property
        Private m_GUIDField As String

        Public Property OrderID() As Integer
            Get
                Return m_orderIDField
            End Get
            Set(ByVal value As Integer)
                m_orderIDField = Value
            End Set
        End Property
        Private m_orderIDField As Integer

        Public Property sShoppingCart() As ShoppingCart
            Get
                Return m_shoppingCartField
            End Get
            Set(ByVal value As ShoppingCart)
                m_shoppingCartField = Value
            End Set
        End Property
        Private m_shoppingCartField As ShoppingCart

        Public Property aAddress() As Address
            Get
                Return m_cartAddressField
            End Get
            Set(ByVal value As Address)
                m_cartAddressField = Value
            End Set
        End Property
        Private m_cartAddressField As Address

    End Class

    ''' <summary>
    ''' Has the same four cart fields as GetCartReponse but no VisitorID, so a visitor identifier
    ''' cannot travel in this request.
    ''' </summary>
    <Serializable()>
    Public Class PersistCartRequest
        Inherits ProviderRequests
        Implements IProviderParameters


        Public Property GUID() As String
            Get
                Return m_GUIDField
            End Get
            Set(ByVal value As String)
                m_GUIDField = Value
            End Set
        End Property
        Private m_GUIDField As String

        Public Property OrderID() As Integer
            Get
                Return m_orderIDField
            End Get
            Set(ByVal value As Integer)
                m_orderIDField = Value
            End Set
        End Property
        Private m_orderIDField As Integer

        Public Property sShoppingCart() As ShoppingCart
            Get
                Return m_shoppingCartField
            End Get
            Set(ByVal value As ShoppingCart)
                m_shoppingCartField = Value
            End Set
        End Property
        Private m_shoppingCartField As ShoppingCart

        Public Property aAddress() As Address
            Get
                Return m_cartAddressField
            End Get
            Set(ByVal value As Address)
                m_cartAddressField = Value
            End Set
        End Property
        Private m_cartAddressField As Address

    End Class

End Class
