''' <summary>
''' Represents a generic Feature
''' which is defined as the following:
''' - Video
''' - Voice
''' - Internet
''' - Other (True Home Solution)
''' </summary>
''' <remarks></remarks>
<Serializable()> _
Public Class BLFeature
    Implements ISubCartItem

#Region "Private Members"
    ''' <summary>
    ''' Wraps a Feature object and presents it as a cart item. Most properties read and write
    ''' straight through to that object, converting enumerations with the Common helpers, while
    ''' availability, removability, visibility, quantity and the chosen choices live only on this
    ''' wrapper. Several ISubCartItem members are private twins of public properties over the same
    ''' storage, so a value set through the public property is what the interface then reports.
    ''' Child choices are wrapped on the first read of Children and cached from then on.
    ''' </summary>
    Public m_gwyFeature As Feature
    Private m_serviceType As Enumerations.ServiceType

    Private m_selected As Boolean = False
    Private m_available As Boolean = True
    Private m_removable As Boolean = True
    Private m_selectionQuantity As Integer
    ''' <summary>
    ''' Left Nothing until Children is first read; that getter builds and caches it.
    ''' </summary>
    Private m_children As Dictionary(Of String, ISubCartItem)
    Private m_choiceSelection As List(Of String)
    Private m_visible As Boolean = True


    'Stores the user's selection
    Private m_selectedChoices As New List(Of String)

#End Region

#Region "Public Properties"

    ''' <summary>
    ''' Only the Feature is stored; service type keeps its enumeration default, quantity starts at
    ''' zero, and the available, removable and visible flags start True.
    ''' </summary>
    Public Sub New(ByVal f As Feature)
        m_gwyFeature = f
    End Sub

    Public ReadOnly Property ID() As String Implements ISubCartItem.ID
        Get
            ' The & operator turns the ItemType value into its numeric text, so the key is that
            ' number followed directly by the feature ID; with an enum value of 2 and a feature ID
            ' "15" it would be "215". Children uses this text as its dictionary key.
            Return Enumerations.ItemType.Feature & "" & m_gwyFeature.ID
        End Get
    End Property

    Public ReadOnly Property Name() As String Implements ISubCartItem.Name
        Get
            Return m_gwyFeature.Name
        End Get
    End Property

    Public ReadOnly Property Description() As String
        Get
            Return m_gwyFeature.Description
        End Get
    End Property

    Private ReadOnly Property InstallPrice() As Decimal
        Get
            Return 0D
        End Get
    End Property

    Private ReadOnly Property InstallDescription() As String
        Get
            'Returning String.Empty in order to avoid unnecessary null-handling
            Return String.Empty
        End Get
    End Property

    Public ReadOnly Property Type() As Enumerations.ItemType
        Get
            Return Enumerations.ItemType.Feature
        End Get
    End Property

    Public ReadOnly Property Category() As Enumerations.Category Implements ISubCartItem.Category
        Get
            Return Common.ConvertToUICategory(m_gwyFeature.Category)
        End Get
    End Property

    Public ReadOnly Property ServiceType() As Enumerations.ServiceType
        Get
            Return m_serviceType
        End Get
    End Property

    Public ReadOnly Property FeatureCategory() As Enumerations.FeatureCategory
        Get
            Return m_gwyFeature.FeatureCategory
        End Get
    End Property

    Private ReadOnly Property ISubCartItem_FeatureType() As Enumerations.FeatureType Implements ISubCartItem.FeatureType
        Get
            Return Common.ConvertTOUIFeatureType(m_gwyFeature.FeatureType)
        End Get
    End Property

    ''' <summary>
    ''' The getter converts the stored gateway value to the UI enumeration and the setter converts
    ''' back before writing into the wrapped Feature, so a value survives a round trip only when the
    ''' two Common converters match each other.
    ''' </summary>
    Public Property FeatureType() As Enumerations.FeatureType
        Get
            Return Common.ConvertTOUIFeatureType(m_gwyFeature.FeatureType)
        End Get
        Set(ByVal Value As Enumerations.FeatureType)
            m_gwyFeature.FeatureType = Common.ConvertTOGWYFeatureType(Value)
        End Set
    End Property

    Public ReadOnly Property InputType() As Enumerations.InputType Implements ISubCartItem.InputType
        Get
            Return Common.ConvertToUIInPutType(m_gwyFeature.InputType)
        End Get
    End Property

    ''' <summary>
    ''' Shares storage with the public Price, so a discount written through either one replaces the
    ''' wrapped Feature's price; ListPrice is held separately and is left unchanged.
    ''' </summary>
    Private Property ISubCartItem_Price() As Decimal Implements ISubCartItem.Price
        Get
            Return m_gwyFeature.Price
        End Get
        Set(ByVal Value As Decimal)
            'Price property may be set for discount
            m_gwyFeature.Price = Value
        End Set
    End Property

    Public Property Price() As Decimal
        Get
            Return m_gwyFeature.Price
        End Get
        Set(ByVal Value As Decimal)
            m_gwyFeature.Price = Value
        End Set
    End Property

    Public Property ListPrice() As Decimal
        Get
            Return m_gwyFeature.ListPrice
        End Get
        Set(ByVal value As Decimal)
            m_gwyFeature.ListPrice = value
        End Set
    End Property

    Public ReadOnly Property IsPriceDisplayed() As Boolean Implements ISubCartItem.IsPriceDisplayed
        Get
            Return m_gwyFeature.PriceDisplay
        End Get
    End Property

    Public ReadOnly Property PriceFrequency() As Enumerations.BLPriceFrequency Implements ISubCartItem.PriceFrequency
        Get
            Return Common.ConvertToUIPriceFrequency(m_gwyFeature.PriceFrequency)
        End Get
    End Property

    Public ReadOnly Property MinChoiceSelection() As Integer Implements ISubCartItem.MinChoiceSelection
        Get
            Return m_gwyFeature.MinChoiceSelection
        End Get
    End Property

    Public ReadOnly Property MaxChoiceSelection() As Integer Implements ISubCartItem.MaxChoiceSelection
        Get
            Return m_gwyFeature.MaxChoiceSelection
        End Get
    End Property

    Public ReadOnly Property MinSelection() As Integer Implements ISubCartItem.MinSelection
        Get
            Return m_gwyFeature.MinSelection
        End Get
    End Property

    Public ReadOnly Property MaxSelection() As Integer Implements ISubCartItem.MaxSelection
        Get
            Return m_gwyFeature.MaxSelection
        End Get
    End Property

    ''' <summary>
    ''' The interface view of the quantity is read-only; the value is written through
    ''' QuantitySelected.
    ''' </summary>
    Private ReadOnly Property Quantity() As Integer Implements ISubCartItem.Quantity
        Get
            Return Me.m_selectionQuantity
        End Get
    End Property

    Public Property QuantitySelected() As Integer
        Get
            Return m_selectionQuantity
        End Get
        Set(ByVal Value As Integer)
            m_selectionQuantity = Value
        End Set
    End Property

    Private ReadOnly Property ISubCartItem_Text() As String Implements ISubCartItem.Text
        Get
            Return m_gwyFeature.Text
        End Get
    End Property

    Public Property [Text]() As String
        Get
            Return m_gwyFeature.Text
        End Get
        Set(ByVal Value As String)
            m_gwyFeature.Text = Value
        End Set
    End Property

    Public ReadOnly Property MaxLength() As Integer Implements ISubCartItem.MaxLength
        Get
            Return m_gwyFeature.MaxLength
        End Get
    End Property

    Private Property ISubCartItem_IsSelected() As Boolean Implements ISubCartItem.IsSelected
        Get
            Return m_gwyFeature.IsSelected
        End Get
        Set(ByVal Value As Boolean)
            m_gwyFeature.IsSelected = Value
        End Set
    End Property

    ''' <summary>
    ''' Selection is kept on the wrapped Feature, not on this wrapper, and the private interface
    ''' property reads and writes the same value.
    ''' </summary>
    Public Property [ISSelected]() As Boolean
        Get
            Return m_gwyFeature.IsSelected
        End Get
        Set(ByVal Value As Boolean)
            m_gwyFeature.IsSelected = Value
        End Set
    End Property

    Private ReadOnly Property ISubCartItem_IsAvailable() As Boolean Implements ISubCartItem.IsAvailable
        Get
            Return m_available
        End Get
    End Property

    ''' <summary>
    ''' Unlike selection, availability is held only by this wrapper, so a new wrapper around the
    ''' same Feature starts True again.
    ''' </summary>
    Public Property [IsAvailable]() As Boolean
        Get
            Return m_available
        End Get
        Set(ByVal value As Boolean)
            m_available = value
        End Set
    End Property

    Private ReadOnly Property ISubCartItem_IsRemovable() As Boolean
        Get
            Return m_removable
        End Get
    End Property

    Public Property [ISRemovable]() As Boolean
        Get
            Return m_removable
        End Get
        Set(ByVal value As Boolean)
            m_removable = value
        End Set
    End Property

    ''' <summary>
    ''' Visibility is split into this read-only property and the write-only Visible over one field.
    ''' </summary>
    Public ReadOnly Property IsVisisble() As Boolean
        Get
            Return Me.m_visible
        End Get
    End Property

    Public WriteOnly Property Visible() As Boolean
        Set(ByVal value As Boolean)
            m_visible = value
        End Set
    End Property

    ''' <summary>
    ''' Built once on the first read: each entry in the wrapped Feature's Choices becomes a new
    ''' BLFeature keyed by its ID, and the cached dictionary is returned from then on, so later
    ''' changes to Choices are not reflected. When Choices is Nothing an empty dictionary is cached.
    ''' Callers get the live dictionary, so their additions and removals persist.
    ''' </summary>
    Public ReadOnly Property Children() As Dictionary(Of String, ISubCartItem) Implements ISubCartItem.Children
        Get
            If m_children Is Nothing Then
                m_children = New Dictionary(Of String, ISubCartItem)
                If m_gwyFeature.Choices IsNot Nothing Then
                    For Each child As Feature In m_gwyFeature.Choices.Values
                        Dim newFeature As New BLFeature(child)
                        ' Add throws ArgumentException when two choices yield the same ID; since
                        ' m_children is already assigned, the next read returns the partly filled
                        ' dictionary.
                        m_children.Add(newFeature.ID, newFeature)
                    Next
                End If
            End If
            Return m_children
        End Get
    End Property

    Private ReadOnly Property ISubCartItem_SelectedChoices() As List(Of String) Implements ISubCartItem.SelectedChoices
        Get
            Return m_selectedChoices
        End Get
    End Property

    ''' <summary>
    ''' The setter replaces the list outright, and the private interface getter reads the same
    ''' field, so both views return the new list, Nothing included.
    ''' </summary>
    Public Property SelectedChoices() As List(Of String)
        Get
            Return m_selectedChoices
        End Get
        Set(ByVal value As List(Of String))
            m_selectedChoices = value
        End Set
    End Property

#End Region

End Class
