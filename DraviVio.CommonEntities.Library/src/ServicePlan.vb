Imports DraviVio.CommonEntities.Library.Enumerations
Imports System.Text
Imports System.Reflection

''' <summary>
''' Serialization includes every field, among them the dictionaries and the EntityWELRAVIOServices
''' objects. Each type stored in a field must itself be serializable, or serializing a plan
''' fails.
''' </summary>
<Serializable()> _
<System.Diagnostics.DebuggerDisplay("ID: {m_id}, Name {m_name} Price {m_price.ToString()} Promo {m_promoName} Service Type {m_serviceType}")> _
Public Class ServicePlan
    Private m_id As String
    Private m_name As String
    Private m_description As String
    '-----------------------------------
    'New properties
    Private m_billingCode As String
    '-----------------------------------

    Private m_price As Decimal
    Private m_listPrice As Decimal
    Private m_installPrice As Decimal
    Private m_installDescription As String
    Private m_category As GWYCategory
    Private m_serviceType As ServiceType
    Private m_priceFrequency As PriceFrequency
    Private m_priceDisplay As Boolean
    Private m_children As Dictionary(Of String, Feature)
    Private m_selected As Boolean
    Private m_promoName As String
    Private m_promoDisclaimer As String
    Private m_marketinginfo As String
    Private m_marketingdetail As String

    ''' <summary>
    ''' Default constructor for ServicePlan
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New()
        ' Leaves ID, Name, Description, PromoName, PromoDisclaimer and Features as Nothing,
        ' and Category, ServiceType and PriceFrequency at their enum defaults. These
        ' properties have no setters, so they keep those values for the life of the object.
        ' PriceDisplay starts False here, against True in the other constructors.
        MyBase.New()
    End Sub

    ''' <summary>
    ''' Constructor for ServicePlan
    ''' </summary>
    ''' <param name="pid"></param>
    ''' <param name="pname"></param>
    ''' <param name="pdescription"></param>
    ''' <param name="pprice"></param>
    ''' <param name="plistPrice"></param>
    ''' <param name="pcategory"></param>
    ''' <param name="pinstallPrice"></param>
    ''' <param name="pinstallDescription"></param>
    ''' <param name="ppromoName"></param>
    ''' <param name="ppromoDisclaimer"></param>
    ''' <param name="pmarketinginfo"></param>
    ''' <param name="pserviceType"></param>
    ''' <param name="pchildren"></param>
    ''' <remarks></remarks>
    Public Sub New(ByVal pid As String, ByVal pname As String, ByVal pdescription As String, ByVal pprice As Decimal, ByVal plistPrice As Decimal, ByVal pcategory As GWYCategory, ByVal pinstallPrice As Decimal, ByVal pinstallDescription As String, ByVal ppromoName As String, ByVal ppromoDisclaimer As String, ByVal pmarketinginfo As String, ByVal pserviceType As ServiceType, ByVal pchildren As Dictionary(Of String, Feature))
        MyBase.New()

        m_id = pid
        m_name = pname
        m_description = pdescription
        m_price = pprice
        m_listPrice = plistPrice
        m_installPrice = pinstallPrice
        m_installDescription = pinstallDescription
        ' Only the parameterized constructors turn PriceDisplay on; the default constructor
        ' leaves it False.
        m_priceDisplay = True
        ' PriceFrequency has no setter and is fixed to Monthly here. The extended constructor
        ' writes its frequency to PriceFrequencyWELRAVIO instead, so PriceFrequency stays Monthly
        ' for every plan built with arguments. A plan made with the parameterless constructor
        ' keeps the enum's default value.
        m_priceFrequency = PriceFrequency.Monthly
        m_category = pcategory
        m_serviceType = pserviceType
        ' Stores the caller's dictionary itself, and Features returns that same instance, so
        ' adding or removing features through either reference changes this plan. Nothing is
        ' accepted here, and Features then returns Nothing.
        m_children = pchildren
        m_promoName = ppromoName
        m_promoDisclaimer = ppromoDisclaimer
        m_marketinginfo = pmarketinginfo

    End Sub

    Public Sub New(ByVal pid As String, ByVal pname As String, ByVal pdescription As String, ByVal pprice As Decimal, ByVal plistPrice As Decimal, ByVal pcategory As GWYCategory, ByVal pinstallPrice As Decimal, ByVal pinstallDescription As String, ByVal ppromoName As String, ByVal ppromoDisclaimer As String, ByVal pmarketinginfo As String, ByVal pserviceType As ServiceType, ByVal pchildren As Dictionary(Of String, Feature), _
                  ByVal pmediumName As String, ByVal ptechSupport As String, ByVal ppriceFrequencyWELRAVIO As PriceFrequency, ByVal ppriceDescription As String, ByVal pinstallPriceFrequency As PriceFrequency, _
                  ByVal pHWPriceFrequency As PriceFrequency, ByVal pHWPrice As Decimal, ByVal pHWpriceDescription As String, ByVal pDepositPriceFrequency As PriceFrequency, ByVal pDepositPrice As Decimal, _
                  ByVal pDepositpriceDescription As String, ByVal pVersion As Decimal, ByVal pcontractEarlyTermFee As Decimal, ByVal pcontractValue As Integer, _
                  ByVal pcontractLength As EntityWELRAVIOServices.ContractLengthRateEnum, ByVal phardwareType As Dictionary(Of String, EntityWELRAVIOServices.HardwareType), _
                  ByVal pincludedItems As Dictionary(Of String, EntityWELRAVIOServices.IncludedItemsType), ByVal pmarketingInfoWELRAVIO As EntityWELRAVIOServices.MarketingInfoType, _
                  ByVal pcustomizationList As Dictionary(Of String, EntityWELRAVIOServices.CustomizationTypeQueryOffers), _
                  ByVal ppromotionList As Dictionary(Of String, EntityWELRAVIOServices.PromotionType), ByVal pstrContractDescription As String, ByVal pstrContractTerms As String, ByVal pblnMovesOffer As Boolean)

        ' The 13-argument constructor runs first and is the one that calls MyBase.New, so the
        ' field initializers run once, before it. The assignments below then overwrite those
        ' initial values, including the String.Empty defaults, with whatever is passed in,
        ' Nothing included.
        MyClass.New(pid, pname, pdescription, pprice, plistPrice, pcategory, pinstallPrice, pinstallDescription, ppromoName, ppromoDisclaimer, pmarketinginfo, pserviceType, pchildren)


        m_mediumname = pmediumName
        m_techSupport = ptechSupport
        ' Kept apart from PriceFrequency, which the chained constructor has already fixed to
        ' Monthly.
        m_priceFrequencyWELRAVIO = ppriceFrequencyWELRAVIO
        m_priceDescription = ppriceDescription
        m_installPriceFrequency = pinstallPriceFrequency
        m_HWPriceFrequency = pHWPriceFrequency
        m_HWPrice = pHWPrice
        m_HWpriceDescription = pHWpriceDescription
        m_DepositPriceFrequency = pDepositPriceFrequency
        m_DepositPrice = pDepositPrice
        m_DepositpriceDescription = pDepositpriceDescription
        m_Version = pVersion
        m_contractEarlyTermFee = pcontractEarlyTermFee
        m_contractValue = pcontractValue
        m_contractLength = pcontractLength
        ' Like the features, these collections are kept by reference and may be Nothing;
        ' ToString skips any that are Nothing.
        m_HardwareType = phardwareType
        m_IncludedItems = pincludedItems
        m_MarketingInfoWELRAVIO = pmarketingInfoWELRAVIO
        m_CustomizationList = pcustomizationList
        m_PromotionList = ppromotionList
        m_contractDescription = pstrContractDescription
        m_contractTermsAndConditions = pstrContractTerms
        m_MovesOffer = pblnMovesOffer

    End Sub

    ' Mostly read-only in nature, so we are not implementing setters for everything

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

    Public Property Price() As Decimal
        Get
            Return m_price
        End Get
        Set(ByVal value As Decimal)
            m_price = value
        End Set
    End Property

    Public Property ListPrice() As Decimal
        Get
            Return m_listPrice
        End Get
        Set(ByVal value As Decimal)
            m_listPrice = value
        End Set
    End Property

    Public Property InstallPrice() As Decimal
        Get
            Return m_installPrice
        End Get
        Set(ByVal value As Decimal)
            m_installPrice = value
        End Set
    End Property

    Public Property PriceDisplay() As Boolean
        Get
            Return m_priceDisplay
        End Get
        Set(ByVal value As Boolean)
            m_priceDisplay = value
        End Set
    End Property

    Public Property InstallDescription() As String
        Get
            Return m_installDescription
        End Get
        Set(ByVal pValue As String)
            m_installDescription = pValue
        End Set
    End Property
    Public ReadOnly Property PriceFrequency() As PriceFrequency
        Get
            Return m_priceFrequency
        End Get
    End Property

    Public ReadOnly Property Features() As Dictionary(Of String, Feature)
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

    Public Property MarketingInfo() As String
        Get
            Return m_marketinginfo
        End Get
        Set(ByVal value As String)
            m_marketinginfo = value
        End Set
    End Property

    ''' <summary>
    ''' No constructor sets this; it is Nothing until assigned through the setter.
    ''' </summary>
    Public Property MarketingDetail() As String
        Get
            Return m_marketingdetail
        End Get
        Set(ByVal pValue As String)
            m_marketingdetail = pValue
        End Set
    End Property


    ''' <summary>
    ''' default any returned string to Empty String
    ''' </summary>
    ''' <param name="pobj">object to examine for string definition</param>
    ''' <returns>object value, empty string or ToString Method</returns>
    ''' <remarks></remarks>
    Private Function DefaultString(ByVal pobj As Object) As String

        If pobj Is Nothing Then
            Return String.Empty

        Else
            Return pobj.ToString()

        End If

    End Function

    Dim m_mediumname As String = String.Empty
    ''' <summary>
    ''' return mediumName Field. Default to empty string if null
    ''' </summary>
    ''' <value>data field name from database</value>
    ''' <returns>data value</returns>
    ''' <remarks></remarks>
    Public Property MediumName() As String
        Get
            Return DefaultString(m_mediumname)
        End Get
        Set(ByVal pValue As String)
            m_mediumname = pValue
        End Set
    End Property

    Dim m_techSupport As String = String.Empty
    ''' <summary>
    ''' return techSupport Field. Default to empty string if null
    ''' </summary>
    ''' <value>data field name from database</value>
    ''' <returns>data value</returns>
    ''' <remarks></remarks>
    Public Property techSupport() As String
        Get
            Return DefaultString(m_techSupport)
        End Get
        Set(ByVal pValue As String)
            m_techSupport = pValue
        End Set
    End Property



    Private m_priceFrequencyWELRAVIO As PriceFrequency
    ''' <summary>
    ''' Price Frequency at PLan Level.
    ''' </summary>
    ''' <value>See <see cref="PriceFrequency">PriceFrequency Enum</see></value>
    ''' <remarks></remarks>
    Public Property PriceFrequencyWELRAVIO() As PriceFrequency
        Get
            Return m_priceFrequencyWELRAVIO
        End Get
        Set(ByVal value As PriceFrequency)
            m_priceFrequencyWELRAVIO = value
        End Set
    End Property

    ' New property
    Dim m_priceDescription As String = String.Empty
    ''' <summary>
    ''' price Field from Plans API (not sortable)
    ''' </summary>
    ''' <returns>DataField value</returns>
    ''' <remarks></remarks>
    Public Property PriceDescription() As String
        Get
            Return DefaultString(m_priceDescription)
        End Get
        Set(ByVal value As String)
            m_priceDescription = value
        End Set
    End Property


    Dim m_installPriceFrequency As PriceFrequency
    ''' <summary>
    ''' InstallPriceFrequency Field. See <see cref="PriceFrequency">PriceFrequency</see>
    ''' </summary>
    ''' <value></value>
    ''' <remarks></remarks>
    Public Property InstallPriceFrequency() As PriceFrequency
        Get
            Return m_installPriceFrequency
        End Get
        Set(ByVal value As PriceFrequency)
            m_installPriceFrequency = value
        End Set
    End Property


    Dim m_HWPrice As Decimal = Decimal.Zero
    ''' <summary>
    ''' HWPrice Value
    ''' </summary>
    ''' <value>Decimal Price Value</value>
    ''' <returns>Price Value</returns>
    ''' <remarks></remarks>
    Public Property HWPrice() As Decimal
        Get
            Return m_HWPrice
        End Get
        Set(ByVal value As Decimal)
            m_HWPrice = value
        End Set
    End Property
    Dim m_HWPriceFrequency As PriceFrequency
    ''' <summary>
    ''' HWPriceFrequency Value. See <see cref="PriceFrequency">PriceFrequency</see>
    ''' </summary>
    ''' <value></value>
    ''' <remarks></remarks>
    Public Property HWPriceFrequency() As PriceFrequency
        Get
            Return m_HWPriceFrequency
        End Get
        Set(ByVal value As PriceFrequency)
            m_HWPriceFrequency = value
        End Set
    End Property

    Dim m_HWpriceDescription As String = String.Empty
    ''' <summary>
    ''' HWPriceDescription string value
    ''' </summary>
    ''' <value>Price String Value of the DB column name</value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property HWPriceDescription() As String
        Get
            Return DefaultString(m_HWpriceDescription)
        End Get
        Set(ByVal value As String)
            m_HWpriceDescription = value
        End Set
    End Property


    Dim m_DepositPrice As Decimal = Decimal.Zero
    ''' <summary>
    ''' DepositPrice Value.
    ''' </summary>
    ''' <value>Decimal Price value</value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property DepositPrice() As Decimal
        Get
            Return m_DepositPrice
        End Get
        Set(ByVal value As Decimal)
            m_DepositPrice = value
        End Set
    End Property

    Dim m_DepositPriceFrequency As PriceFrequency
    ''' <summary>
    ''' DepositPriceFrequency value.
    ''' </summary>
    ''' <value>See <see cref="PriceFrequency">PriceFrequency</see></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property DepositPriceFrequency() As PriceFrequency
        Get
            Return m_DepositPriceFrequency
        End Get
        Set(ByVal value As PriceFrequency)
            m_DepositPriceFrequency = value
        End Set
    End Property

    Dim m_DepositpriceDescription As String = String.Empty
    ''' <summary>
    ''' Value for Human Readable Pricing (Carnation Text type of information)
    ''' </summary>
    ''' <value>DB Column Name for Price Description Field</value>
    ''' <returns>price description data value (default empty string)</returns>
    ''' <remarks></remarks>
    Public Property DepositPriceDescription() As String
        Get
            ' Same Nothing-to-empty rule as DefaultString, written inline.
            If m_DepositpriceDescription Is Nothing Then
                Return String.Empty
            Else
                Return m_DepositpriceDescription
            End If

        End Get
        Set(ByVal value As String)
            m_DepositpriceDescription = value
        End Set
    End Property

    Dim m_Version As Decimal = Decimal.Zero
    ''' <summary>
    ''' Version Value
    ''' </summary>
    ''' <value>Decimal value</value>
    ''' <returns>Version Value</returns>
    ''' <remarks></remarks>
    Public Property Version() As Decimal
        Get
            Return m_Version
        End Get
        Set(ByVal value As Decimal)
            m_Version = value
        End Set
    End Property

    Dim m_contractEarlyTermFee As Decimal = Decimal.Zero
    ''' <summary>
    ''' ContractEarlyTermFee Value
    ''' </summary>
    ''' <value>Decimal Value</value>
    ''' <returns>Value of pricefield</returns>
    ''' <remarks></remarks>
    Public Property contractEarlyTermFee() As Decimal
        Get
            Return m_contractEarlyTermFee
        End Get

        Set(ByVal value As Decimal)
            m_contractEarlyTermFee = value
        End Set
    End Property

    Dim m_contractValue As Int32 = 0
    ''' <summary>
    ''' ContractValue Property
    ''' </summary>
    ''' <value>String ContractValue field name</value>
    ''' <returns>ContractValue data value</returns>
    ''' <remarks></remarks>
    Public Property contractValue() As Int32
        Get
            Return m_contractValue
        End Get

        Set(ByVal value As Int32)
            m_contractValue = value
        End Set
    End Property


    '-----------------------------------
    'New properties
    Dim m_contractLength As EntityWELRAVIOServices.ContractLengthRateEnum
    ''' <summary>
    ''' ContractLength property value. Also see <see cref="EntityWELRAVIOServices.ContractLengthRateEnum" />
    ''' </summary>
    ''' <value>DB column name</value>
    ''' <returns>Data Value</returns>
    ''' <remarks></remarks>
    Public Property contractLength() As EntityWELRAVIOServices.ContractLengthRateEnum
        Get
            Return m_contractLength
        End Get

        Set(ByVal value As EntityWELRAVIOServices.ContractLengthRateEnum)
            m_contractLength = value
        End Set
    End Property
    ''' <summary>
    ''' Purpose: Hardware Types Dictionary Variable used for Iteration & for Layer Data containment
    ''' Retrieve Value after Key ID lookup. See <see cref="EntityWELRAVIOServices.HardwareType" />
    ''' </summary>
    ''' <value>IDNumber containing GWY Category for Higher Level Offer Data Layers</value>
    ''' <returns>Data containing Nodes</returns>
    ''' <remarks></remarks>
    Dim m_HardwareType As Dictionary(Of String, EntityWELRAVIOServices.HardwareType)
    Public Property HardwareTypes() As Dictionary(Of String, EntityWELRAVIOServices.HardwareType)
        Get
            Return m_HardwareType
        End Get
        Set(ByVal value As Dictionary(Of String, EntityWELRAVIOServices.HardwareType))
            m_HardwareType = value
        End Set
    End Property

    ''' <summary>
    ''' IncludedItems Item Type Dictionary. See <see cref="EntityWELRAVIOServices.IncludedItemsType" />
    ''' </summary>
    ''' <remarks></remarks>
    Dim m_IncludedItems As Dictionary(Of String, EntityWELRAVIOServices.IncludedItemsType)
    Public Property IncludedItems() As Dictionary(Of String, EntityWELRAVIOServices.IncludedItemsType)
        Get
            Return m_IncludedItems
        End Get
        Set(ByVal value As Dictionary(Of String, EntityWELRAVIOServices.IncludedItemsType))
            m_IncludedItems = value
        End Set
    End Property


    Dim m_MarketingInfoWELRAVIO As EntityWELRAVIOServices.MarketingInfoType
    ''' <summary>
    '''  Marketing Info Object Ref. See <see cref="EntityWELRAVIOServices.MarketingInfoType" />
    ''' </summary>
    ''' <remarks></remarks>
    Public Property MarketingInfoWELRAVIO() As EntityWELRAVIOServices.MarketingInfoType
        Get
            Return m_MarketingInfoWELRAVIO
        End Get
        Set(ByVal value As EntityWELRAVIOServices.MarketingInfoType)
            m_MarketingInfoWELRAVIO = value
        End Set
    End Property

    ''' <summary>
    ''' Customization Type Dictionary ref. See <see cref="EntityWELRAVIOServices.CustomizationTypeQueryOffers" />
    ''' </summary>
    ''' <remarks></remarks>
    Dim m_CustomizationList As Dictionary(Of String, EntityWELRAVIOServices.CustomizationTypeQueryOffers)
    Public Property Customizations() As Dictionary(Of String, EntityWELRAVIOServices.CustomizationTypeQueryOffers)
        Get
            Return m_CustomizationList
        End Get
        Set(ByVal value As Dictionary(Of String, EntityWELRAVIOServices.CustomizationTypeQueryOffers))
            m_CustomizationList = value
        End Set
    End Property

    ''' <summary>
    ''' Promotion Type Dictionary ref. See <see cref="EntityWELRAVIOServices.PromotionType" />
    ''' </summary>
    ''' <remarks></remarks>
    Dim m_PromotionList As Dictionary(Of String, EntityWELRAVIOServices.PromotionType)
    Public Property Promotions() As Dictionary(Of String, EntityWELRAVIOServices.PromotionType)
        Get
            Return m_PromotionList
        End Get
        Set(ByVal value As Dictionary(Of String, EntityWELRAVIOServices.PromotionType))
            m_PromotionList = value
        End Set
    End Property
    ''' <summary>
    ''' longDistanceMinutes
    ''' </summary>
    ''' <remarks></remarks>
    Dim m_longDistanceMinutes As String = String.Empty

    ''' <summary>
    ''' Neither constructor sets this or the service detail properties that follow. They hold
    ''' their initial values until a setter is called.
    ''' </summary>
    Public Property longDistanceMinutes() As String
        Get
            If m_longDistanceMinutes Is Nothing Then
                Return String.Empty
            Else
                Return m_longDistanceMinutes
            End If
        End Get
        Set(ByVal value As String)
            m_longDistanceMinutes = value
        End Set
    End Property

    ''' <summary>
    ''' longDistanceCharges
    ''' </summary>
    ''' <remarks></remarks>
    Dim m_longDistanceCharges As Decimal = Decimal.Zero

    Public Property longDistanceCharges() As Decimal
        Get
            Return m_longDistanceCharges
        End Get
        Set(ByVal value As Decimal)
            m_longDistanceCharges = value
        End Set
    End Property
    ''' <summary>
    ''' contains value for voicemailPrice Fields (objects)
    ''' </summary>
    ''' <remarks></remarks>
    Dim m_voiceMailPrice As New EntityWELRAVIOServices.PriceType(EntityWELRAVIOServices.PriceFrequencyEnum.m_Monthly, String.Empty, Decimal.Zero)
    Public Property voiceMailPrice() As EntityWELRAVIOServices.PriceType
        Get
            Return m_voiceMailPrice
        End Get
        Set(ByVal value As EntityWELRAVIOServices.PriceType)
            m_voiceMailPrice = value
        End Set
    End Property
    ''' <summary>
    ''' contains value for internationalPrice Fields (objects)
    ''' </summary>
    ''' <remarks></remarks>
    Dim m_internationalPrice As New EntityWELRAVIOServices.PriceType(EntityWELRAVIOServices.PriceFrequencyEnum.m_Monthly, String.Empty, Decimal.Zero)
    Public Property internationalPrice() As EntityWELRAVIOServices.PriceType
        Get
            Return m_internationalPrice
        End Get
        Set(ByVal value As EntityWELRAVIOServices.PriceType)
            m_internationalPrice = value
        End Set
    End Property
    ''' <summary>
    ''' contains value for additionalLinePrice Fields (objects)
    ''' </summary>
    ''' <remarks></remarks>
    Dim m_additionalLinePrice As New EntityWELRAVIOServices.PriceType(EntityWELRAVIOServices.PriceFrequencyEnum.m_Monthly, String.Empty, Decimal.Zero)
    Public Property additionalLinePrice() As EntityWELRAVIOServices.PriceType
        Get
            Return m_additionalLinePrice
        End Get
        Set(ByVal value As EntityWELRAVIOServices.PriceType)
            m_additionalLinePrice = value
        End Set
    End Property
    ''' <summary>
    ''' contains value for presence of CallerID Fields (Boolean)
    ''' </summary>
    ''' <remarks></remarks>
    Dim m_includesCallerID As Boolean = False

    Public Property includesCallerID() As Boolean
        Get
            Return m_includesCallerID
        End Get
        Set(ByVal value As Boolean)
            m_includesCallerID = value
        End Set
    End Property

    ''' <summary>
    ''' contains value for presence of CallerID with CallWaiting Fields (Boolean)
    ''' </summary>
    ''' <remarks></remarks>
    Dim m_includesCallerIDWithCallWaiting As Boolean = False
    Public Property includesCallerIDWithCallWaiting() As Boolean
        Get
            Return m_includesCallerIDWithCallWaiting
        End Get
        Set(ByVal value As Boolean)
            m_includesCallerIDWithCallWaiting = value
        End Set
    End Property
    ''' <summary>
    ''' contains value for presence of CallReturn Fields (Boolean)
    ''' </summary>
    ''' <remarks></remarks>
    Dim m_includesCallReturn As Boolean = False
    Public Property includesCallReturn() As Boolean
        Get
            Return m_includesCallReturn
        End Get
        Set(ByVal value As Boolean)
            m_includesCallReturn = value
        End Set
    End Property

    ''' <summary>
    ''' contains value for presence of CallWaiting Fields (Boolean)
    ''' </summary>
    ''' <remarks></remarks>
    Dim m_includesCallWaiting As Boolean = False
    Public Property includesCallWaiting() As Boolean
        Get
            Return m_includesCallWaiting
        End Get
        Set(ByVal value As Boolean)
            m_includesCallWaiting = value
        End Set
    End Property

    ''' <summary>
    ''' contains value for presence of 3WayCalling Fields (Boolean)
    ''' </summary>
    ''' <remarks></remarks>
    Dim m_includes3WayCalling As Boolean = False
    Public Property includes3WayCalling() As Boolean
        Get
            Return m_includes3WayCalling
        End Get
        Set(ByVal value As Boolean)
            m_includes3WayCalling = value
        End Set
    End Property
    ''' <summary>
    ''' amount of uploadSpeed objects encountered
    ''' </summary>
    ''' <remarks></remarks>
    Dim m_uploadSpeed As New EntityWELRAVIOServices.DataSpeedType

    Public Property uploadSpeed() As EntityWELRAVIOServices.DataSpeedType
        Get
            Return m_uploadSpeed
        End Get
        Set(ByVal value As EntityWELRAVIOServices.DataSpeedType)
            m_uploadSpeed = value
        End Set
    End Property
    ''' <summary>
    ''' amount of downloadSpeed objects encountered
    ''' </summary>
    ''' <remarks></remarks>
    Dim m_downloadSpeed As New EntityWELRAVIOServices.DataSpeedType

    Public Property downloadSpeed() As EntityWELRAVIOServices.DataSpeedType
        Get
            Return m_downloadSpeed
        End Get
        Set(ByVal value As EntityWELRAVIOServices.DataSpeedType)
            m_downloadSpeed = value
        End Set
    End Property
    ''' <summary>
    ''' amount of emailAccounts objects encountered
    ''' </summary>
    ''' <remarks></remarks>
    Dim m_emailAccounts As Int32 = 0

    Public Property emailAccounts() As Int32
        Get
            Return m_emailAccounts
        End Get
        Set(ByVal value As Int32)
            m_emailAccounts = value
        End Set
    End Property
    ''' <summary>
    ''' contains amount of webspace objects (object value)
    ''' </summary>
    ''' <remarks></remarks>
    Dim m_webspace As New EntityWELRAVIOServices.DiskSpaceType
    Public Property webspace() As EntityWELRAVIOServices.DiskSpaceType
        Get
            Return m_webspace
        End Get
        Set(ByVal value As EntityWELRAVIOServices.DiskSpaceType)
            m_webspace = value
        End Set
    End Property

    ''' <summary>
    ''' amount of dialupAccess objects encountered (Boolean)
    ''' </summary>
    ''' <remarks></remarks>
    Dim m_dialupAccess As Boolean = False

    Public Property dialupAccess() As Boolean
        Get
            Return m_dialupAccess
        End Get
        Set(ByVal value As Boolean)
            m_dialupAccess = value
        End Set
    End Property
    ''' <summary>
    ''' amount of staticIPAddresses objects encountered
    ''' </summary>
    ''' <remarks></remarks>
    Dim m_staticIPAddresses As Int32 = 0

    Public Property staticIPAddresses() As Int32
        Get
            Return m_staticIPAddresses
        End Get
        Set(ByVal value As Int32)
            m_staticIPAddresses = value
        End Set
    End Property

    ''' <summary>
    ''' amount of dynamicIPAddresses fields (ints) Encountered
    ''' </summary>
    ''' <remarks></remarks>
    Dim m_dynamicIPAddresses As Int32 = 0

    Public Property dynamicIPAddresses() As Int32
        Get
            Return m_dynamicIPAddresses
        End Get
        Set(ByVal value As Int32)
            m_dynamicIPAddresses = value
        End Set
    End Property

    ''' <summary>
    ''' contains value for Requirements Fields
    ''' </summary>
    ''' <remarks></remarks>
    Dim m_requirements As String = String.Empty
    ''' <summary>
    ''' Unlike MediumName, this getter returns whatever is stored, so a Nothing passed to the
    ''' setter comes back as Nothing.
    ''' </summary>
    Public Property Requirements() As String
        Get
            Return m_requirements
        End Get
        Set(ByVal value As String)
            m_requirements = value
        End Set
    End Property

    ''' <summary>
    ''' contains value for channels Fields (objects)
    ''' </summary>
    ''' <remarks></remarks>
    Dim m_channels As New EntityWELRAVIOServices.ChannelsType

    Public Property channels() As EntityWELRAVIOServices.ChannelsType
        Get
            Return m_channels
        End Get
        Set(ByVal value As EntityWELRAVIOServices.ChannelsType)
            m_channels = value
        End Set
    End Property
    ''' <summary>
    ''' contains value for premiumchannels Fields (objects)
    ''' </summary>
    ''' <remarks></remarks>
    Dim m_premiumChannels As New EntityWELRAVIOServices.ChannelsType
    Public Property premiumchannels() As EntityWELRAVIOServices.ChannelsType
        Get
            Return m_premiumChannels
        End Get
        Set(ByVal value As EntityWELRAVIOServices.ChannelsType)
            m_premiumChannels = value
        End Set
    End Property


    ''' <summary>
    ''' amount of VideoCategory objects encountered
    ''' </summary>
    ''' <remarks></remarks>
    Dim m_videoCategory As EntityWELRAVIOServices.VideoCategoryEnum = EntityWELRAVIOServices.VideoCategoryEnum.m_Basic

    Public Property VideoCategory() As EntityWELRAVIOServices.VideoCategoryEnum
        Get
            Return m_videoCategory
        End Get
        Set(ByVal value As EntityWELRAVIOServices.VideoCategoryEnum)
            m_videoCategory = value
        End Set
    End Property


    ''' <summary>
    ''' MovesOffer value flag
    ''' </summary>
    ''' <remarks></remarks>
    Dim m_MovesOffer As Boolean
    Public Property MovesOffer() As Boolean
        Get
            Return m_MovesOffer
        End Get
        Set(value As Boolean)
            m_MovesOffer = value
        End Set
    End Property

    ''' <summary>
    ''' Value for Contract Terms and conditions
    ''' </summary>
    ''' <remarks></remarks>
    Dim m_contractTermsAndConditions As String
    ''' <summary>
    ''' This field has no initializer, so it is Nothing for plans built with the shorter
    ''' constructors until it is set.
    ''' </summary>
    Public Property ContractTermsAndConditions() As String
        Get
            Return m_contractTermsAndConditions
        End Get
        Set(value As String)
            m_contractTermsAndConditions = value
        End Set
    End Property
    ''' <summary>
    ''' String Contract Description
    ''' </summary>
    ''' <remarks></remarks>
    Dim m_contractDescription As String
    Public Property ContractDescription() As String
        Get
            Return m_contractDescription
        End Get
        Set(ByVal value As String)
            m_contractDescription = value
        End Set
    End Property

    Public Overrides Function ToString() As String
        Dim tstr As String
        ' 1000 is only the starting capacity; the builder grows as the output needs.
        Dim sb As New StringBuilder(1000)
        Dim ptr As PropertyInfo

        Try
            ' Loop through Reflected Fields, Build String Output
            sb.Append("<BR/><H3>Service Plan " + ID + " " + Name + "</H3>")

            ' Grab Fields Programmatically
            Dim props As System.Type = Me.GetType()

            ' GetProperties returns public properties in no guaranteed order, so the order of
            ' lines in the output should not be relied on.
            For Each pinfo As PropertyInfo In props.GetProperties()
                ptr = Me.GetType().GetProperty(pinfo.Name)

                ' Reformating and filtering to make sure the Output from GetProperties is 1 line
                ' and if a multi level property, then the nested layer is handled.
                ' There are also other objects that are still ok to deal with as a single line 
                ' with ToString outputs (i.e. String, Double, Decimal, etc...)
                If (ptr.PropertyType.IsPrimitive OrElse ptr.PropertyType.Name = "String" OrElse ptr.PropertyType Is GetType(Decimal) OrElse ptr.PropertyType.IsEnum OrElse ptr.PropertyType Is GetType(EntityWELRAVIOServices.MarketingInfoType)) AndAlso ptr.PropertyType.ToString.IndexOf("Dictionary") = -1 Then

                    ' Special Section for Marketing Info objects

                    If Me.GetType().GetProperty(pinfo.Name).PropertyType.AssemblyQualifiedName.ToUpper().IndexOf("DraviVio.CommonEntities.Library.EntityWELRAVIOServices+MarketingInfo".ToUpper()) > -1 Then

                        If Not m_MarketingInfoWELRAVIO Is Nothing Then

                            ' Add new line plus the leader text
                            sb.Append("<BR/>Marketing Info from WELRAVIO:</BR> " + m_MarketingInfoWELRAVIO.Main + "<BR/>Bullets:")

                            ' Add bullets from Marketing Info WELRAVIO (new)
                            If Not m_MarketingInfoWELRAVIO.Bullet Is Nothing Then
                                For intIdx As Integer = 0 To m_MarketingInfoWELRAVIO.Bullet.Length - 1
                                    sb.Append("<BR/>" + m_MarketingInfoWELRAVIO.Bullet(intIdx))
                                Next
                            End If

                            ' Add text from Marketing Info WELRAVIO (new)
                            If Not m_MarketingInfoWELRAVIO.Text Is Nothing Then
                                For intIdx As Integer = 0 To m_MarketingInfoWELRAVIO.Text.Length - 1
                                    sb.Append("<BR/>" + m_MarketingInfoWELRAVIO.Text(intIdx))
                                Next
                            End If

                        End If

                        ' End Marketing Info Section

                    Else

                        ' Each simple property becomes one line: indent, property name, type
                        ' name in italics, then the value. For example,
                        ' "<BR/>&nbsp;&nbsp;&nbsp;emailAccounts (<i>Int32</i>) : 0".
                        sb.Append("<BR/>&nbsp;&nbsp;&nbsp;" & pinfo.Name & " (<i>" & ptr.PropertyType.Name & "</i>) : ")

                        ' NULL is printed only when the getter returns Nothing. MediumName,
                        ' techSupport, PriceDescription, HWPriceDescription,
                        ' DepositPriceDescription and longDistanceMinutes never return
                        ' Nothing; ID, Name, Requirements and the contract strings can.
                        If Not ptr.GetValue(Me, Nothing) Is Nothing Then
                            sb.Append(ptr.GetValue(Me, Nothing).ToString())
                        Else
                            sb.Append("NULL")
                        End If

                    End If

                Else

                    If ptr Is Nothing Then
                        ' do nothing (empty)
                    Else

                        ' sample for Diagnostics
                        System.Diagnostics.Debug.WriteLine(ptr.PropertyType.ToString())

                        ' do nothing (empty)
                        If ptr.GetValue(Me, Nothing) Is Nothing Then
                        Else

                            ' Special Section for All types of Feature objects

                            If Me.GetType().GetProperty(pinfo.Name).PropertyType.AssemblyQualifiedName.ToUpper().IndexOf("DraviVio.CommonEntities.Library.Feature".ToUpper()) > -1 Then

                                ' Iterate through the collection of features and add them to our code
                                Dim featItem As KeyValuePair(Of String, Feature)

                                For Each featItem In ptr.GetValue(Me, Nothing)
                                    If Not IsNothing(featItem) Then
                                        System.Diagnostics.Debug.WriteLine(featItem.ToString())
                                        ' KeyValuePair.ToString gives "[key, value]" using the
                                        ' value's own ToString, so a feature under key "F1"
                                        ' adds "[F1, " & feature.ToString() & "]". Entries are
                                        ' appended back to back, with no break between them.
                                        sb.Append(featItem.ToString())
                                    End If
                                Next

                            ElseIf Me.GetType().GetProperty(pinfo.Name).PropertyType.AssemblyQualifiedName.ToUpper().IndexOf("DraviVio.CommonEntities.Library.EntityWELRAVIOServices+HardwareType".ToUpper()) > -1 Then

                                ' Iterate through the collection of hardware and add them to our code
                                Dim hardItem As KeyValuePair(Of String, EntityWELRAVIOServices.HardwareType)

                                For Each hardItem In ptr.GetValue(Me, Nothing)
                                    If Not IsNothing(hardItem) Then
                                        System.Diagnostics.Debug.WriteLine(hardItem.ToString())
                                        sb.Append(hardItem.ToString())
                                    End If
                                Next

                                ' Included Items new in WELRAVIO
                            ElseIf Me.GetType().GetProperty(pinfo.Name).PropertyType.AssemblyQualifiedName.ToUpper().IndexOf("DraviVio.CommonEntities.Library.EntityWELRAVIOServices+IncludedItems".ToUpper()) > -1 Then

                                ' Iterate through the collection of included items and add them to our code
                                Dim inclItem As KeyValuePair(Of String, EntityWELRAVIOServices.IncludedItemsType)

                                For Each inclItem In ptr.GetValue(Me, Nothing)
                                    If Not IsNothing(inclItem) Then
                                        System.Diagnostics.Debug.WriteLine(inclItem.ToString())
                                        sb.Append(inclItem.ToString())
                                    End If
                                Next

                                ' Customization section
                            ElseIf Me.GetType().GetProperty(pinfo.Name).PropertyType.AssemblyQualifiedName.ToUpper().IndexOf("DraviVio.CommonEntities.Library.EntityWELRAVIOServices+CustomizationTypeQueryOffers".ToUpper()) > -1 Then

                                ' Iterate through the collection of Customization and add them to our code
                                Dim custItem As KeyValuePair(Of String, EntityWELRAVIOServices.CustomizationTypeQueryOffers)

                                For Each custItem In ptr.GetValue(Me, Nothing)
                                    If Not IsNothing(custItem) Then
                                        System.Diagnostics.Debug.WriteLine(custItem.ToString())
                                        sb.Append(custItem.ToString())
                                    End If
                                Next

                                ' Promotion section
                            ElseIf Me.GetType().GetProperty(pinfo.Name).PropertyType.AssemblyQualifiedName.ToUpper().IndexOf("DraviVio.CommonEntities.Library.EntityWELRAVIOServices+PromotionType".ToUpper()) > -1 Then

                                ' Iterate through the collection of Promotions and add them to our code
                                Dim promoItem As KeyValuePair(Of String, EntityWELRAVIOServices.PromotionType)

                                For Each promoItem In ptr.GetValue(Me, Nothing)
                                    If Not IsNothing(promoItem) Then
                                        System.Diagnostics.Debug.WriteLine(promoItem.ToString())
                                        sb.Append(promoItem.ToString())
                                    End If
                                Next

                            ElseIf Me.GetType().GetProperty(pinfo.Name).PropertyType.AssemblyQualifiedName.ToUpper().IndexOf("DraviVio.CommonEntities.Library.EntityWELRAVIOServices+Discount".ToUpper()) > -1 Then
                                Dim discountItem As KeyValuePair(Of String, EntityWELRAVIOServices.DiscountTypeQueryOffers)

                                For Each discountItem In ptr.GetValue(Me, Nothing)
                                    If Not IsNothing(discountItem) Then
                                        System.Diagnostics.Debug.WriteLine(discountItem.ToString())
                                        sb.Append(discountItem.ToString())
                                    End If
                                Next

                            End If
                        End If
                    End If


                End If

            Next

            tstr = sb.ToString

        Catch ex As Exception
            System.Diagnostics.Debug.WriteLine(ex.ToString())
            tstr = sb.ToString

        End Try

        Return tstr

    End Function

End Class
