' Adapts a Bundle object to the cart item interface, so a bundle can sit in a cart with its
' service plans as child items. Most read properties pass straight through to the wrapped bundle,
' and the price setters write back into it, so a change made here changes that bundle. The
' constructor builds one requirements text by joining the video, data and voice extension
' requirements, in that order, with HTML line breaks. Selection, availability, removability and
' visibility are kept in local flags that start as not selected, available, removable and visible.
Imports System.Collections.Generic
Imports DraviVio.CommonEntities.Library.Enumerations

<Serializable()> _
Public Class BLBundle
    Implements ICartItem

    ''' <summary>
    ''' The constructor accepts Nothing here, but the pass-through properties read members of this
    ''' bundle, so they need a bundle to be set.
    ''' </summary>
    Public m_gwyBundle As Bundle
    Private m_serviceType As ServiceType
    Private m_selected As Boolean = False
    Private m_available As Boolean = True
    Private m_removable As Boolean = True
    Private m_visible As Boolean = True
    ''' <summary>
    ''' Child items keyed by string, kept as the same dictionary the constructor received.
    ''' </summary>
    Private m_children As Dictionary(Of String, ISubCartItem)
    Private m_requirements As String

    Public Sub New(ByVal b As Bundle, ByVal servicePlans As Dictionary(Of String, ISubCartItem))
        m_gwyBundle = b
        m_children = servicePlans
        ' With no bundle, Requirements stays Nothing and only the children are stored.
        If Not b Is Nothing Then
            If Not b.VideoExtension Is Nothing Then
                If Not b.VideoExtension.Requirements Is Nothing Then
                    Me.Requirements = b.VideoExtension.Requirements
                End If
            End If
            If Not b.DataExtension Is Nothing Then
                If Not b.DataExtension.Requirements Is Nothing Then
                    ' A separator is added only when earlier text exists, so the first non-empty
                    ' part has none before it; for example, video "A" and voice "C" with no data
                    ' extension give "A<BR><BR>C".
                    If Me.Requirements IsNot Nothing AndAlso Me.Requirements <> String.Empty Then
                        Me.Requirements += "<BR><BR>"
                    End If
                    ' If Requirements is still Nothing, the concatenation treats it as an empty
                    ' string, so the result is just the data text.
                    Me.Requirements += b.DataExtension.Requirements
                End If
            End If
            If Not b.VoiceExtension Is Nothing Then
                If Not b.VoiceExtension.Requirements Is Nothing Then
                    If Me.Requirements IsNot Nothing AndAlso Me.Requirements <> String.Empty Then
                        Me.Requirements += "<BR><BR>"
                    End If
                    Me.Requirements += b.VoiceExtension.Requirements
                End If
            End If
        End If
    End Sub

    Public ReadOnly Property ID() As String Implements ICartItem.ID
        Get
            ' The result is the digits of ItemType.Bundle's numeric value followed by the bundle
            ' ID; with bundle ID "42" it is those digits then "42".
            Return CInt(ItemType.Bundle) & m_gwyBundle.ID
        End Get
    End Property

    Public ReadOnly Property Name() As String Implements ICartItem.Name
        Get
            Return m_gwyBundle.Name
        End Get
    End Property
    Public ReadOnly Property Description() As String Implements ICartItem.Description
        Get
            Return m_gwyBundle.Description
        End Get
    End Property

    Public ReadOnly Property InstallPrice() As Decimal Implements ICartItem.InstallPrice
        Get
            Return m_gwyBundle.InstallPrice
        End Get
    End Property

    Public ReadOnly Property InstallDescription() As String Implements ICartItem.InstallDescription
        Get
            Return m_gwyBundle.InstallDescription
        End Get
    End Property

    Public ReadOnly Property ContractDescription() As String Implements ICartItem.ContractDescription
        Get
            ' Reads through Contract, so this property and ContractTermsAndConditions need the
            ' wrapped bundle to have a contract.
            Return m_gwyBundle.Contract.Description
        End Get
    End Property
    Public ReadOnly Property ContractTermsAndConditions() As String Implements ICartItem.ContractTermsAndConditions
        Get
            Return m_gwyBundle.Contract.TermsAndConditions
        End Get
    End Property

    ''' <summary>
    ''' Settable after construction; assigning here replaces the joined extension text built by the
    ''' constructor.
    ''' </summary>
    Public Property Requirements() As String Implements ICartItem.Requirements
        Get
            Return m_requirements
        End Get
        Set(ByVal value As String)
            m_requirements = value
        End Set
    End Property
    ''' <summary>
    ''' The setter writes into the bundle held in m_gwyBundle, so later reads of that bundle see the
    ''' new list price.
    ''' </summary>
    Public Property ListPrice() As Decimal
        Get
            Return m_gwyBundle.ListPrice
        End Get
        Set(ByVal value As Decimal)
            m_gwyBundle.ListPrice = value
        End Set
    End Property
    ''' <summary>
    ''' The interface Price and the public Price both read and write the wrapped bundle's Price, so
    ''' setting one changes what the other returns.
    ''' </summary>
    Private Property ICartItem_Price() As Decimal Implements ICartItem.Price
        Get
            Return m_gwyBundle.Price
        End Get
        Set(ByVal value As Decimal)
            m_gwyBundle.Price = value
        End Set
    End Property
    Public Property Price() As Decimal
        Get
            Return m_gwyBundle.Price
        End Get
        Set(ByVal value As Decimal)
            m_gwyBundle.Price = value
        End Set
    End Property

    Public ReadOnly Property Category() As Enumerations.Category Implements ICartItem.Category
        Get
            ' Converts the bundle's category to the UI category enumeration through
            ' Common.ConvertToUICategory on every read.
            Return Common.ConvertToUICategory(m_gwyBundle.Category)
        End Get
    End Property

    Public ReadOnly Property ServiceType() As ServiceType
        Get
            Return m_serviceType
        End Get
    End Property


    Public ReadOnly Property Type() As ItemType Implements ICartItem.Type
        Get
            ' Always Bundle, matching the enumeration used for the ID prefix.
            Return ItemType.Bundle
        End Get
    End Property
    ''' <summary>
    ''' The interface IsSelected and the public IsSelected share m_selected.
    ''' </summary>
    Private Property ICartItem_IsSelected() As Boolean Implements ICartItem.IsSelected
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
    ''' Read-only through the interface; only the public IsAvailable can change the flag.
    ''' </summary>
    Private ReadOnly Property ICartItem_IsAvailable() As Boolean Implements ICartItem.IsAvailable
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
    ''' Returns a constant False and is not tied to ISRemovable, whose flag starts True.
    ''' </summary>
    Public ReadOnly Property IsRemovableDefault() As Boolean
        Get
            Return False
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
    ''' Reads the flag written by the write-only Visible; the two together act as one read-write
    ''' property.
    ''' </summary>
    Public ReadOnly Property IsVisisble() As Boolean
        Get
            Return m_visible
        End Get
    End Property
    Public WriteOnly Property Visible() As Boolean
        Set(ByVal value As Boolean)
            m_visible = value
        End Set
    End Property
    ''' <summary>
    ''' Returns the service-plan dictionary given to the constructor, unchanged.
    ''' </summary>
    Public ReadOnly Property Children() As Dictionary(Of String, ISubCartItem) Implements ICartItem.Children
        Get
            Return m_children
        End Get
    End Property
    Public ReadOnly Property PromotionName() As String Implements ICartItem.PromotionName
        Get
            ' PromotionName and PromotionDisclaimer map to PromoName and PromoDisclaimer on the
            ' wrapped bundle.
            Return m_gwyBundle.PromoName

        End Get
    End Property
    Public ReadOnly Property PromotionDisclaimer() As String Implements ICartItem.PromotionDisclaimer
        Get
            Return m_gwyBundle.PromoDisclaimer
        End Get
    End Property

    Public ReadOnly Property MarketingInfo() As String Implements ICartItem.MarketingInfo
        Get
            Return m_gwyBundle.MarketingInfo
        End Get
    End Property

    Public ReadOnly Property MarketingDetail() As String Implements ICartItem.MarketingDetail
        Get
            Return m_gwyBundle.MarketingDetail
        End Get
    End Property


End Class
