' Holds one offered bundle: its identity, prices for the service, install, hardware and deposit,
' promo and marketing text, a contract, and collections of service plans, features, hardware
' types, included items and customizations. Most members are plain get/set properties over private
' fields. The parameterized constructors fill the identity, core pricing, promo and plan fields,
' and afterwards most of those are readable but not settable. They also fix a monthly price
' frequency with unspecified category and service type. ToString uses reflection to render the
' public properties as an HTML fragment that embeds each service plan's own text and the
' contract's text.
Imports System.Reflection
Imports System.Text
Imports DraviVio.CommonEntities.Library.Enumerations

''' <summary>
''' The debugger summary shows m_price, the selling price, rather than m_listPrice, and shows the
''' number of entries in the plans dictionary.
''' </summary>
<System.Diagnostics.DebuggerDisplay("Bundle: ID={m_id}, Name={m_name}, Description={m_description}, Price={m_price.ToString()}, {m_children.Count} Plans")> _
<Serializable()> Public Class Bundle
    Dim m_id As String
    Dim m_name As String
    Dim m_description As String
    Dim m_listPrice As Decimal
    Dim m_price As Decimal
    Dim m_installPrice As Decimal
    Dim m_installDescription As String
    Dim m_category As GWYCategory
    Dim m_serviceType As ServiceType
    Dim m_selected As Boolean
    ''' <summary>
    ''' Service plans keyed by string. Only the parameterized constructors assign this field, and
    ''' ServicePlans exposes it read-only, so callers can change the dictionary's contents but
    ''' cannot replace the dictionary.
    ''' </summary>
    Dim m_children As Dictionary(Of String, ServicePlan)
    Dim m_effectiveDate As DateTime
    Dim m_promoName As String
    Dim m_promoDisclaimer As String
    Dim m_marketinginfo As String
    Dim m_marketingdetail As String
    Dim m_contract As EntityWELRAVIOServices.ContractType
    Dim m_billingCode As String
    ''' <summary>
    ''' The parameterized constructors set this to Monthly. The parameterless constructor leaves it
    ''' at the enum's default value.
    ''' </summary>
    Dim m_priceFrequency As PriceFrequency
    Dim m_childrenFeature As Dictionary(Of String, Feature)
    ''' <summary>
    ''' These start as String.Empty, so MediumName and TechSupport return an empty string rather
    ''' than Nothing until a caller assigns them.
    ''' </summary>
    Private m_mediumname As String = String.Empty
    Private m_techSupport As String = String.Empty
    Dim m_priceFrequencyWELRAVIO As PriceFrequency
    Dim m_priceDescription As String = String.Empty
    Dim m_installPriceFrequency As PriceFrequency
    Dim m_HWPriceFrequency As PriceFrequency
    ''' <summary>
    ''' Hardware and deposit prices start at zero, and their descriptions start empty, so a bundle
    ''' that never sets them reads as having no such charge text.
    ''' </summary>
    Dim m_HWPrice As Decimal = Decimal.Zero
    Dim m_HWpriceDescription As String = String.Empty
    Dim m_DepositPriceFrequency As PriceFrequency
    Dim m_DepositPrice As Decimal = Decimal.Zero
    Dim m_DepositpriceDescription As String = String.Empty
    Dim m_Version As Decimal = Decimal.Zero
    Dim m_MovesOffer As Boolean
    ' WELRAVIO data
    Dim m_HardwareType As Dictionary(Of String, EntityWELRAVIOServices.HardwareType)

    Dim m_IncludedItems As Dictionary(Of String, EntityWELRAVIOServices.IncludedItemsType)

    Dim m_MarketingInfoWELRAVIO As EntityWELRAVIOServices.MarketingInfoType

    Dim m_CustomizationList As Dictionary(Of String, EntityWELRAVIOServices.CustomizationTypeQueryOffers)
    ''' <summary>
    ''' The three extension objects are created along with each instance. Their getters therefore
    ''' return an empty object, not Nothing, unless a caller replaces it through the setter.
    ''' </summary>
    Private m_DataExtension As New EntityWELRAVIOServices.DataExtensionType
    Private m_VoiceExtension As New EntityWELRAVIOServices.VoiceExtensionType
    Private m_VideoExtension As New EntityWELRAVIOServices.VideoExtensionType
    Public Property DataExtension() As EntityWELRAVIOServices.DataExtensionType
        Get
            Return m_DataExtension
        End Get
        Set(ByVal value As EntityWELRAVIOServices.DataExtensionType)
            m_DataExtension = value
        End Set
    End Property
    Public Property VoiceExtension() As EntityWELRAVIOServices.VoiceExtensionType
        Get
            Return m_VoiceExtension
        End Get
        Set(ByVal value As EntityWELRAVIOServices.VoiceExtensionType)
            m_VoiceExtension = value
        End Set
    End Property
    Public Property VideoExtension() As EntityWELRAVIOServices.VideoExtensionType
        Get
            Return m_VideoExtension
        End Get
        Set(ByVal value As EntityWELRAVIOServices.VideoExtensionType)
            m_VideoExtension = value
        End Set
    End Property

    Public Property BillingCode() As String
        Get
            Return m_billingCode
        End Get
        Set(ByVal Value As String)
            m_billingCode = Value
        End Set
    End Property

    Public Property Features As Dictionary(Of String, Feature)
        Get
            Return m_childrenFeature
        End Get
        Set(ByVal value As Dictionary(Of String, Feature))
            m_childrenFeature = value
        End Set
    End Property

    Public Property PriceFreq() As PriceFrequency
        Get
            Return m_priceFrequency
        End Get
        Set(ByVal Value As PriceFrequency)
            m_priceFrequency = Value
        End Set
    End Property

    Public Property Contract() As EntityWELRAVIOServices.ContractType
        Get
            Return m_contract
        End Get
        Set(ByVal Value As EntityWELRAVIOServices.ContractType)
            m_contract = Value
        End Set
    End Property

    Public Property MediumName() As String
        Get
            Return m_mediumname
        End Get
        Set(ByVal value As String)
            m_mediumname = value
        End Set
    End Property

    Public Property TechSupport() As String
        Get
            Return m_techSupport
        End Get
        Set(ByVal value As String)
            m_techSupport = value
        End Set
    End Property

    Public Property PriceFrequencyWELRAVIO() As PriceFrequency
        Get
            Return m_priceFrequencyWELRAVIO
        End Get
        Set(ByVal Value As PriceFrequency)
            m_priceFrequencyWELRAVIO = Value
        End Set
    End Property

    Public Property PriceDescription() As String
        Get
            Return m_priceDescription
        End Get
        Set(ByVal value As String)
            m_priceDescription = value
        End Set
    End Property
    Public Property InstallPriceFrequency() As PriceFrequency
        Get
            Return m_installPriceFrequency
        End Get
        Set(ByVal value As PriceFrequency)
            m_installPriceFrequency = value
        End Set
    End Property

    Public Property HWPrice() As Decimal
        Get
            Return m_HWPrice
        End Get
        Set(ByVal Value As Decimal)
            m_HWPrice = Value
        End Set
    End Property

    Public Property HWPriceFrequency() As PriceFrequency
        Get
            Return m_HWPriceFrequency
        End Get
        Set(ByVal Value As PriceFrequency)
            m_HWPriceFrequency = Value
        End Set
    End Property

    Public Property HWPriceDescription() As String
        Get
            Return m_HWpriceDescription
        End Get
        Set(ByVal value As String)
            m_HWpriceDescription = value
        End Set
    End Property

    Public Property DepositPrice() As Decimal
        Get
            Return m_DepositPrice
        End Get
        Set(ByVal Value As Decimal)
            m_DepositPrice = Value
        End Set
    End Property
    Public Property DepositPriceFrequency() As PriceFrequency
        Get
            Return m_DepositPriceFrequency
        End Get
        Set(ByVal Value As PriceFrequency)
            m_DepositPriceFrequency = Value
        End Set
    End Property
    Public Property DepositPriceDescription() As String
        Get
            ' Unlike the other string getters, this one turns a stored Nothing into String.Empty,
            ' so a caller that assigns Nothing still reads an empty string.
            If m_DepositpriceDescription Is Nothing Then Return String.Empty
            Return m_DepositpriceDescription
        End Get
        Set(ByVal value As String)
            m_DepositpriceDescription = value
        End Set
    End Property

    Public Property Version() As Decimal
        Get
            Return m_Version
        End Get
        Set(ByVal Value As Decimal)
            m_Version = Value
        End Set
    End Property
    ''' <summary>
    ''' to hold WELRAVIO data
    ''' </summary>
    Public Property HardwareTypes As Dictionary(Of String, EntityWELRAVIOServices.HardwareType)
        Get
            Return m_HardwareType
        End Get
        Set(ByVal value As Dictionary(Of String, EntityWELRAVIOServices.HardwareType))
            m_HardwareType = value
        End Set
    End Property

    Public Property IncludedItems As Dictionary(Of String, EntityWELRAVIOServices.IncludedItemsType)
        Get
            Return m_IncludedItems
        End Get
        Set(ByVal value As Dictionary(Of String, EntityWELRAVIOServices.IncludedItemsType))
            m_IncludedItems = value
        End Set
    End Property

    Public Property MarketingInfoWELRAVIO() As EntityWELRAVIOServices.MarketingInfoType
        Get
            Return m_MarketingInfoWELRAVIO
        End Get
        Set(ByVal value As EntityWELRAVIOServices.MarketingInfoType)
            m_MarketingInfoWELRAVIO = value
        End Set
    End Property
    ''' <summary>
    ''' Customization List for Each Service Component 
    ''' </summary>
    Public Property Customizations() As Dictionary(Of String, EntityWELRAVIOServices.CustomizationTypeQueryOffers)
        Get
            Return m_CustomizationList
        End Get
        Set(ByVal value As Dictionary(Of String, EntityWELRAVIOServices.CustomizationTypeQueryOffers))
            m_CustomizationList = value
        End Set
    End Property


    Public Property MovesOffer As Boolean
        Get
            Return m_MovesOffer
        End Get
        Set(ByVal value As Boolean)
            m_MovesOffer = value
        End Set
    End Property

#Region " Constructors "
    ''' <summary>
    ''' Leaves ID, Name, Description, Category, ServiceType, promo and marketing text at default
    ''' values. Because those properties have no setter, nothing outside the class can fill them
    ''' afterwards.
    ''' </summary>
    Public Sub New()
        ' Default constructor
    End Sub
    ''' <summary>
    ''' Stores the given dictionary reference as the plans collection, so later changes the caller
    ''' makes to that dictionary show up in ServicePlans. Category and service type are pinned to
    ''' their unspecified values here, and no setter exists to change them later.
    ''' </summary>
    Public Sub New(ByVal id As String, ByVal name As String, ByVal description As String, ByVal price As Decimal, ByVal listPrice As Decimal, ByVal installPrice As Decimal, ByVal installDescription As String, ByVal promoName As String, ByVal promoDisclaimer As String, ByVal marketinginfo As String, ByVal children As Dictionary(Of String, ServicePlan))
        m_id = id
        m_name = name
        m_description = description
        m_price = price
        m_listPrice = listPrice
        m_installPrice = installPrice
        m_installDescription = installDescription
        m_category = GWYCategory.UnSpecified
        m_serviceType = ServiceType.NotSpecified
        m_priceFrequency = PriceFrequency.Monthly
        m_children = children
        m_promoName = promoName
        m_promoDisclaimer = promoDisclaimer
        m_marketinginfo = marketinginfo
    End Sub
    Public Sub New(ByVal id As String, ByVal name As String, ByVal description As String, ByVal price As Decimal, ByVal listPrice As Decimal, ByVal installPrice As Decimal, ByVal installDescription As String, ByVal promoName As String, ByVal promoDisclaimer As String, ByVal marketinginfo As String, ByVal children As Dictionary(Of String, ServicePlan), ByVal pContract As EntityWELRAVIOServices.ContractType)
        ' Runs the eleven-argument constructor first and then assigns the contract through the
        ' Contract property. The contract is the only difference between the two constructors.
        Me.New(id, name, description, price, listPrice, installPrice, installDescription, promoName, promoDisclaimer, marketinginfo, children)
        Contract = pContract
    End Sub
#End Region


    Public ReadOnly Property ID() As String
        Get
            Return m_id
        End Get
    End Property

    Public ReadOnly Property Name() As String
        Get
            Return m_name
        End Get
    End Property

    Public ReadOnly Property Description() As String
        Get
            Return m_description
        End Get
    End Property

    Public Property ListPrice() As Decimal
        Get
            Return m_listPrice
        End Get
        Set(ByVal Value As Decimal)
            m_listPrice = Value
        End Set
    End Property

    Public Property Price() As Decimal
        Get
            Return m_price
        End Get
        Set(ByVal Value As Decimal)
            m_price = Value
        End Set
    End Property

    Public Property InstallPrice() As Decimal
        Get
            Return m_installPrice
        End Get
        Set(ByVal Value As Decimal)
            m_installPrice = Value
        End Set
    End Property
    Public Property InstallDescription() As String
        Get
            Return m_installDescription
        End Get
        Set(ByVal value As String)
            m_installDescription = value
        End Set
    End Property

    Public ReadOnly Property Category() As GWYCategory
        Get
            Return m_category
        End Get
    End Property

    Public ReadOnly Property ServiceType() As ServiceType
        Get
            Return m_serviceType
        End Get
    End Property

    Public ReadOnly Property ServicePlans() As Dictionary(Of String, ServicePlan)
        Get
            Return m_children
        End Get
    End Property
    Public ReadOnly Property PromoName() As String
        Get
            Return m_promoName
        End Get
    End Property
    Public ReadOnly Property PromoDisclaimer() As String
        Get
            Return m_promoDisclaimer
        End Get
    End Property
    Public ReadOnly Property MarketingInfo() As String
        Get
            Return m_marketinginfo
        End Get
    End Property
    Public Property MarketingDetail() As String
        Get
            Return m_marketingdetail
        End Get
        Set(value As String)
            m_marketingdetail = value
        End Set
    End Property

    ''' <summary>
    ''' Builds an HTML fragment in four parts: an H3 heading with ID and Name, then one line per
    ''' simple property, then a Service Plans section, then the contract. Properties appear in
    ''' whatever order GetProperties returns them, and the runtime does not guarantee declaration
    ''' order.
    ''' </summary>
    Public Overrides Function ToString() As String
        ' 1000 is only the starting capacity; the builder grows as text is appended.
        Dim result As New StringBuilder(1000)

        result.Append("<BR/><H3>Bundle " & ID & " " & Name & "</H3>")

        Dim t As Type = Me.GetType
        For Each p As PropertyInfo In t.GetProperties
            Dim pt As PropertyInfo = Me.GetType.GetProperty(p.Name)
            ' Only primitive types and String pass this test. Decimal is not a primitive type in
            ' .NET, so Price, ListPrice, InstallPrice, HWPrice, DepositPrice and Version are not
            ' listed, and enum properties such as PriceFreq and Category are skipped as well.
            ' MovesOffer, a Boolean, appears as True or False. A string that is Nothing
            ' concatenates as empty text, so its line still appears with nothing after the colon.
            If (pt.PropertyType.IsPrimitive OrElse pt.PropertyType.Name = "String") AndAlso pt.PropertyType.ToString.IndexOf("Dictionary") = -1 Then
                result.Append("<BR/>&nbsp;&nbsp;&nbsp;" & p.Name & " (<i>" & pt.PropertyType.Name & "</i>) : " & pt.GetValue(Me, Nothing))
            ElseIf Me.GetType.GetProperty(p.Name).PropertyType.AssemblyQualifiedName.ToUpper.IndexOf("DraviVio.CommonEntities.Library.ServicePlan".ToUpper) > -1 Then
                result.Append("<h4>Service Plans</h4>")
                ' Enumerating is skipped when ServicePlans is not set. A bundle made with the
                ' parameterless constructor has no plans dictionary.
                If pt.GetValue(Me, Nothing) IsNot Nothing Then
                    For Each sp As KeyValuePair(Of String, ServicePlan) In pt.GetValue(Me, Nothing)
                        ' Each entry is a KeyValuePair, whose ToString writes the key and the
                        ' plan's own ToString inside brackets. For example, a plan stored under
                        ' key P1 is written as a line break followed by "[P1, " and the plan's
                        ' text and a closing bracket.
                        result.Append("<BR/>" & sp.ToString)
                    Next
                End If
            End If
        Next

        ' ContractType is not primitive, so the loop never prints the contract. It is appended
        ' here, after the plans section, only when one has been set, using its own ToString.
        If Not Contract Is Nothing Then result.Append("<BR/>Contract : " & Contract.ToString)

        Return result.ToString
    End Function
End Class
