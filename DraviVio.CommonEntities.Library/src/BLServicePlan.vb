' Adapts a ServicePlan to both the top-level cart item and sub-item contracts, so one object can
' sit in the catalog's plan list and inside a bundle. Most values are read straight from the
' wrapped plan, and price setters write back into it. Selection, availability, visibility and
' removability live in this object's own fields. Sub-item members that only make sense for
' features, such as choice limits, input type and text, return fixed values. Features are wrapped
' as BLFeature objects on first access and then cached.
Imports DraviVio.CommonEntities.Library.Enumerations

<Serializable()> Public Class BLServicePlan
    Implements ICartItem, ISubCartItem

#Region "   Member Variables    "
    ''' <summary>
    ''' The wrapped plan; Price, ListPrice and the interface price setter change this object, not a
    ''' copy.
    ''' </summary>
    Public m_gwySP As ServicePlan
    Private m_serviceType As ServiceType
    ''' <summary>
    ''' Stays Nothing until Features is first read.
    ''' </summary>
    Private m_children As Dictionary(Of String, ISubCartItem)
    ''' <summary>
    ''' New plans start unselected, available, removable and visible.
    ''' </summary>
    Private m_selected As Boolean = False
    Private m_available As Boolean = True
    Private m_removable As Boolean = True
    Private m_visible As Boolean = True

#End Region

    Public Sub New(ByVal sp As ServicePlan)
        m_gwySP = sp
    End Sub

#Region "   Properties  "
    ''' <summary>
    ''' The Analog category prefix makes this match the keys BLProductCatalog uses for both its plan
    ''' dictionary and bundle children.
    ''' </summary>
    Public ReadOnly Property ID() As String Implements ICartItem.ID, ISubCartItem.ID
        Get
            Return Category.Analog & m_gwySP.ID
        End Get
    End Property

    Public ReadOnly Property Name() As String Implements ICartItem.Name, ISubCartItem.Name
        Get
            Return m_gwySP.Name
        End Get
    End Property

    Public ReadOnly Property Description() As String Implements ICartItem.Description
        Get
            Return m_gwySP.Description
        End Get
    End Property

    Public ReadOnly Property InstallPrice() As Decimal Implements ICartItem.InstallPrice
        Get
            Return m_gwySP.InstallPrice
        End Get
    End Property

    Public ReadOnly Property InstallDescription() As String Implements ICartItem.InstallDescription
        Get
            Return m_gwySP.InstallDescription
        End Get
    End Property

    Public ReadOnly Property ContractDescription() As String Implements ICartItem.ContractDescription
        Get
            Return m_gwySP.ContractDescription
        End Get
    End Property

    Public ReadOnly Property ContractTermsAndConditions() As String Implements ICartItem.ContractTermsAndConditions
        Get
            Return m_gwySP.ContractTermsAndConditions
        End Get
    End Property

    Public Property Requirements() As String Implements ICartItem.Requirements
        Get
            Return m_gwySP.Requirements
        End Get
        Set(value As String)

        End Set
    End Property

    Public ReadOnly Property Type() As ItemType Implements ICartItem.Type
        Get
            Return ItemType.ServicePlan
        End Get
    End Property

    ''' <summary>
    ''' Converts the wrapped plan's category to the UI category enumeration through
    ''' Common.ConvertToUICategory.
    ''' </summary>
    Public ReadOnly Property Category() As Enumerations.Category Implements ICartItem.Category, ISubCartItem.Category
        Get
            Return Common.ConvertToUICategory(m_gwySP.Category)
        End Get
    End Property

    Public ReadOnly Property ServiceType() As ServiceType
        Get
            Return m_serviceType
        End Get
    End Property

    ''' <summary>
    ''' The constant members from here on describe a plan as a sub-item that has no inputs or choice
    ''' rules of its own.
    ''' </summary>
    Private ReadOnly Property InputType() As Enumerations.InputType Implements ISubCartItem.InputType
        Get
            Return Enumerations.InputType.Other
        End Get
    End Property

    ''' <summary>
    ''' The interface price and the public Price both read and write the same wrapped field, so a
    ''' change through either one shows in both.
    ''' </summary>
    Private Property SPPrice() As Decimal Implements ICartItem.Price, ISubCartItem.Price
        Get
            Return m_gwySP.Price
        End Get
        Set(ByVal value As Decimal)
            m_gwySP.Price = value
        End Set
    End Property

    ''' <summary>
    ''' Returning Nothing from an Integer property gives 0.
    ''' </summary>
    Private ReadOnly Property Quantity() As Integer Implements ISubCartItem.Quantity
        Get
            Return Nothing
        End Get
    End Property

    Private ReadOnly Property Text() As String Implements ISubCartItem.Text
        Get
            Return String.Empty
        End Get
    End Property

    Private ReadOnly Property MaxLength() As Integer Implements ISubCartItem.MaxLength
        Get
            Return Nothing
        End Get
    End Property

    Public ReadOnly Property PriceFrequency() As Enumerations.BLPriceFrequency Implements ISubCartItem.PriceFrequency
        Get
            Return Enumerations.BLPriceFrequency.Monthly
        End Get
    End Property

    Public ReadOnly Property IsPriceDisplayed() As Boolean Implements ISubCartItem.IsPriceDisplayed
        Get
            Return m_gwySP.PriceDisplay
        End Get
    End Property

    Public Property Price() As Decimal
        Get
            Return m_gwySP.Price
        End Get
        Set(ByVal value As Decimal)
            m_gwySP.Price = value
        End Set
    End Property

    Public Property ListPrice() As Decimal
        Get
            Return m_gwySP.ListPrice
        End Get
        Set(ByVal value As Decimal)
            m_gwySP.ListPrice = value
        End Set
    End Property

    Private ReadOnly Property FeatureType() As Enumerations.FeatureType Implements ISubCartItem.FeatureType
        Get
            Return Enumerations.FeatureType.NotSpecified
        End Get
    End Property

    ''' <summary>
    ''' A fresh empty list is returned on each call, so adding to it does not change the plan.
    ''' </summary>
    Private ReadOnly Property SelectedChoices() As List(Of String) Implements ISubCartItem.SelectedChoices
        Get
            Return New List(Of String)
        End Get
    End Property

    ''' <summary>
    ''' The interface selection flag and the public IsSelected share m_selected.
    ''' </summary>
    Private Property Selected() As Boolean Implements ICartItem.IsSelected, ISubCartItem.IsSelected
        Get
            Return m_selected
        End Get
        Set(ByVal value As Boolean)
            m_selected = value
        End Set
    End Property

    Public Property IsSelected() As Boolean
        Get
            Return m_selected
        End Get
        Set(ByVal value As Boolean)
            m_selected = value
        End Set
    End Property

    ''' <summary>
    ''' Read-only through the interfaces; callers change availability through the public
    ''' IsAvailable.
    ''' </summary>
    Private ReadOnly Property Available() As Boolean Implements ICartItem.IsAvailable, ISubCartItem.IsAvailable
        Get
            Return m_available
        End Get
    End Property

    Public Property IsAvailable() As Boolean
        Get
            Return m_available
        End Get
        Set(ByVal value As Boolean)
            m_available = value
        End Set
    End Property

    ''' <summary>
    ''' Visibility is set here and read through IsVisible.
    ''' </summary>
    Public WriteOnly Property Visible() As Boolean
        Set(ByVal value As Boolean)
            m_visible = value
        End Set
    End Property

    Public ReadOnly Property IsVisible() As Boolean
        Get
            Return m_visible
        End Get
    End Property

    ''' <summary>
    ''' Built once from the wrapped plan's features and cached, so features added to the wrapped
    ''' plan later do not appear. Two features with the same ID would make Add throw.
    ''' </summary>
    Public ReadOnly Property Features() As Dictionary(Of String, ISubCartItem) Implements ICartItem.Children, ISubCartItem.Children
        Get
            If m_children Is Nothing Then
                m_children = New Dictionary(Of String, ISubCartItem)
                For Each gwyFeature As Feature In m_gwySP.Features.Values
                    Dim newFeature As BLFeature = New BLFeature(gwyFeature)
                    m_children.Add(newFeature.ID, newFeature)
                Next
            End If
            Return m_children
        End Get
    End Property

    ''' <summary>
    ''' Removable and ISRemovable share m_removable; only ISRemovable can change it.
    ''' </summary>
    Public ReadOnly Property Removable() As Boolean
        Get
            Return m_removable
        End Get
    End Property

    Public Property ISRemovable() As Boolean
        Get
            Return m_removable
        End Get
        Set(ByVal value As Boolean)
            m_removable = value
        End Set
    End Property

    ''' <summary>
    ''' All four selection limits are fixed at 0, since a plan sets no choice limits itself.
    ''' </summary>
    Private ReadOnly Property MinChoiceSelection() As Integer Implements ISubCartItem.MinChoiceSelection
        Get
            Return 0
        End Get
    End Property

    Private ReadOnly Property MinSelection() As Integer Implements ISubCartItem.MinSelection
        Get
            Return 0
        End Get
    End Property

    Private ReadOnly Property MaxChoiceSelection() As Integer Implements ISubCartItem.MaxChoiceSelection
        Get
            Return 0
        End Get
    End Property

    Private ReadOnly Property MaxSelection() As Integer Implements ISubCartItem.MaxSelection
        Get
            Return 0
        End Get
    End Property

    ''' <summary>
    ''' The promotion and marketing texts are passed through unchanged from the wrapped plan.
    ''' </summary>
    Public ReadOnly Property PromotionName() As String Implements ICartItem.PromotionName
        Get
            Return m_gwySP.PromoName
        End Get
    End Property

    Public ReadOnly Property PromotionDisclaimer() As String Implements ICartItem.PromotionDisclaimer
        Get
            Return m_gwySP.PromoDisclaimer
        End Get
    End Property

    Public ReadOnly Property MarketingInfo() As String Implements ICartItem.MarketingInfo
        Get
            Return m_gwySP.MarketingInfo
        End Get
    End Property

    Public ReadOnly Property MarketingDetail() As String Implements ICartItem.MarketingDetail
        Get
            Return m_gwySP.MarketingDetail
        End Get
    End Property

#End Region
End Class
