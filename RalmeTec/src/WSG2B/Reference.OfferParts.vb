' Holds offer data that XmlSerializer maps to and from XML. These types cover voice, video and
' data service details, prices, contracts, promotions, hardware and customization inputs, and the
' MustInherit OfferType root with its VideoOfferType subclass. No class holds logic: each property
' only reads or writes its private backing field, and the attributes on each member set the XML
' shape. XmlAttribute members become attributes, XmlText members become element text, and arrays
' marked with XmlElement become repeated sibling elements. Value-type members that have a
' companion XmlIgnore'd ...Specified flag are written only when that flag is True, and the
' serializer sets the flag to True when it reads the item.
Option Strict On
Option Explicit On

Imports System.Xml.Serialization

Namespace WSG2B

    ''' <summary>
    ''' Carries the voice details of an offer. The Boolean feature flags and LongDistanceCharges are
    ''' value types that can never be Nothing, so each one pairs with a ...Specified flag. A new
    ''' instance has every flag False, so it writes only the strings, prices and the ServiceLineID
    ''' attribute that are not Nothing. The XmlType namespace governs the member elements, so
    ''' changing it breaks round-trips with existing documents. DebuggerStepThrough makes the
    ''' debugger step over these accessors.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.go2broadband.com/V4.1")> _
    Public Class VoiceExtensionType

        ''' <summary>
        ''' Because this is a String, the serializer does no numeric parsing. Whatever text the
        ''' element holds, digits or not, comes back unchanged.
        ''' </summary>
        Private longDistanceMinutesField As String

        ''' <summary>
        ''' Defaults to 0. Without LongDistanceChargesSpecified, a charge of zero and an absent
        ''' charge look the same.
        ''' </summary>
        Private longDistanceChargesField As Decimal

        ''' <summary>
        ''' Setting LongDistanceCharges does not change this flag. The serializer sets it to True
        ''' only when a LongDistanceCharges element appears on read.
        ''' </summary>
        Private longDistanceChargesFieldSpecified As Boolean

        Private voiceMailPriceField As PriceType

        Private internationalPriceField As PriceType

        Private additionalLinePriceField As PriceType

        Private includesCallerIDField As Boolean

        Private includesCallerIDFieldSpecified As Boolean

        Private includesCallWaitingField As Boolean

        Private includesCallWaitingFieldSpecified As Boolean

        Private includesCallerIDWithCallWaitingField As Boolean

        Private includesCallerIDWithCallWaitingFieldSpecified As Boolean

        Private includesCallReturnField As Boolean

        Private includesCallReturnFieldSpecified As Boolean

        Private includes3WayCallingField As Boolean

        Private includes3WayCallingFieldSpecified As Boolean

        Private requirementsField As String

        Private serviceLineIDField As String

        Public Property LongDistanceMinutes() As String
            Get
                Return Me.longDistanceMinutesField
            End Get
            Set(value As String)
                Me.longDistanceMinutesField = value
            End Set
        End Property

        ''' <summary>
        ''' Written only when LongDistanceChargesSpecified is True. For example, assigning 4.99
        ''' while the flag stays False yields no LongDistanceCharges element at all.
        ''' </summary>
        Public Property LongDistanceCharges() As Decimal
            Get
                Return Me.longDistanceChargesField
            End Get
            Set(value As Decimal)
                Me.longDistanceChargesField = value
            End Set
        End Property

        ''' <summary>
        ''' XmlIgnore keeps the flag itself out of the XML. XmlSerializer finds it through the
        ''' "&lt;member&gt;Specified" naming pattern and checks it before writing
        ''' LongDistanceCharges.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property LongDistanceChargesSpecified() As Boolean
            Get
                Return Me.longDistanceChargesFieldSpecified
            End Get
            Set(value As Boolean)
                Me.longDistanceChargesFieldSpecified = value
            End Set
        End Property

        ''' <summary>
        ''' A price element is skipped on write while its reference is Nothing, so these three
        ''' PriceType members need no Specified flags.
        ''' </summary>
        Public Property VoiceMailPrice() As PriceType
            Get
                Return Me.voiceMailPriceField
            End Get
            Set(value As PriceType)
                Me.voiceMailPriceField = value
            End Set
        End Property

        Public Property InternationalPrice() As PriceType
            Get
                Return Me.internationalPriceField
            End Get
            Set(value As PriceType)
                Me.internationalPriceField = value
            End Set
        End Property

        Public Property AdditionalLinePrice() As PriceType
            Get
                Return Me.additionalLinePriceField
            End Get
            Set(value As PriceType)
                Me.additionalLinePriceField = value
            End Set
        End Property

        ''' <summary>
        ''' On write, False appears in the output only when IncludesCallerIDSpecified is True.
        ''' Otherwise the element is dropped, and a reader sees the same False default it would get
        ''' from an absent element.
        ''' </summary>
        Public Property IncludesCallerID() As Boolean
            Get
                Return Me.includesCallerIDField
            End Get
            Set(value As Boolean)
                Me.includesCallerIDField = value
            End Set
        End Property

        ''' <summary>
        ''' Must be set to True alongside IncludesCallerID for the element to be written. The
        ''' serializer also sets it to True when it reads the element.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property IncludesCallerIDSpecified() As Boolean
            Get
                Return Me.includesCallerIDFieldSpecified
            End Get
            Set(value As Boolean)
                Me.includesCallerIDFieldSpecified = value
            End Set
        End Property

        ''' <summary>
        ''' Follows the same value-plus-Specified pairing as IncludesCallerID. The flag decides
        ''' presence, and this property decides content.
        ''' </summary>
        Public Property IncludesCallWaiting() As Boolean
            Get
                Return Me.includesCallWaitingField
            End Get
            Set(value As Boolean)
                Me.includesCallWaitingField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property IncludesCallWaitingSpecified() As Boolean
            Get
                Return Me.includesCallWaitingFieldSpecified
            End Get
            Set(value As Boolean)
                Me.includesCallWaitingFieldSpecified = value
            End Set
        End Property

        ''' <summary>
        ''' A separate flag from both IncludesCallerID and IncludesCallWaiting. Setting those two
        ''' does not imply this one, and nothing here derives it from them.
        ''' </summary>
        Public Property IncludesCallerIDWithCallWaiting() As Boolean
            Get
                Return Me.includesCallerIDWithCallWaitingField
            End Get
            Set(value As Boolean)
                Me.includesCallerIDWithCallWaitingField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property IncludesCallerIDWithCallWaitingSpecified() As Boolean
            Get
                Return Me.includesCallerIDWithCallWaitingFieldSpecified
            End Get
            Set(value As Boolean)
                Me.includesCallerIDWithCallWaitingFieldSpecified = value
            End Set
        End Property

        Public Property IncludesCallReturn() As Boolean
            Get
                Return Me.includesCallReturnField
            End Get
            Set(value As Boolean)
                Me.includesCallReturnField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property IncludesCallReturnSpecified() As Boolean
            Get
                Return Me.includesCallReturnFieldSpecified
            End Get
            Set(value As Boolean)
                Me.includesCallReturnFieldSpecified = value
            End Set
        End Property

        ''' <summary>
        ''' The last of the five feature flags. As with the others, its Specified companion must be
        ''' True, or the value never reaches the output.
        ''' </summary>
        Public Property Includes3WayCalling() As Boolean
            Get
                Return Me.includes3WayCallingField
            End Get
            Set(value As Boolean)
                Me.includes3WayCallingField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property Includes3WayCallingSpecified() As Boolean
            Get
                Return Me.includes3WayCallingFieldSpecified
            End Get
            Set(value As Boolean)
                Me.includes3WayCallingFieldSpecified = value
            End Set
        End Property

        ''' <summary>
        ''' Free text. It is omitted on write when Nothing and left Nothing on read when the element
        ''' is missing.
        ''' </summary>
        Public Property Requirements() As String
            Get
                Return Me.requirementsField
            End Get
            Set(value As String)
                Me.requirementsField = value
            End Set
        End Property

        ''' <summary>
        ''' XmlAttribute writes ServiceLineID as an attribute on this element rather than as a child
        ''' element. A Nothing value drops the attribute.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute()> _
        Public Property ServiceLineID() As String
            Get
                Return Me.serviceLineIDField
            End Get
            Set(value As String)
                Me.serviceLineIDField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Lists channels as repeated Channel child elements and carries a Number attribute. For
    ''' example, a Channel array with two entries and Number "2" writes two Channel elements plus
    ''' Number="2" on the enclosing element.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.go2broadband.com/V4.1")> _
    Public Class ChannelsType

        ''' <summary>
        ''' The setter stores the array reference as given. Later changes the caller makes to that
        ''' same array are visible through Channel.
        ''' </summary>
        Private channelField() As String

        Private numberField As String

        ''' <summary>
        ''' XmlElement("Channel") makes the array unwrapped: each entry becomes its own Channel
        ''' element directly inside this type's element, with no wrapper. A Nothing array writes no
        ''' Channel elements.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("Channel")> _
        Public Property Channel() As String()
            Get
                Return Me.channelField
            End Get
            Set(value As String())
                Me.channelField = value
            End Set
        End Property

        ''' <summary>
        ''' Number is a free String attribute. Nothing here keeps it equal to the length of Channel.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute()> _
        Public Property Number() As String
            Get
                Return Me.numberField
            End Get
            Set(value As String)
                Me.numberField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Carries the video details of an offer. Channels and PremiumChannels share the ChannelsType
    ''' shape, Category is an enum element, and ServiceLineID is an attribute.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.go2broadband.com/V4.1")> _
    Public Class VideoExtensionType

        Private channelsField As ChannelsType

        Private premiumChannelsField As ChannelsType

        ''' <summary>
        ''' Until it is assigned, this holds the VideoCategoryEnum value whose number is 0.
        ''' </summary>
        Private categoryField As VideoCategoryEnum

        Private requirementsField As String

        Private serviceLineIDField As String

        Public Property Channels() As ChannelsType
            Get
                Return Me.channelsField
            End Get
            Set(value As ChannelsType)
                Me.channelsField = value
            End Set
        End Property

        Public Property PremiumChannels() As ChannelsType
            Get
                Return Me.premiumChannelsField
            End Get
            Set(value As ChannelsType)
                Me.premiumChannelsField = value
            End Set
        End Property

        ''' <summary>
        ''' Category has no Specified companion, so every write outputs it, including the default
        ''' when it was never set.
        ''' </summary>
        Public Property Category() As VideoCategoryEnum
            Get
                Return Me.categoryField
            End Get
            Set(value As VideoCategoryEnum)
                Me.categoryField = value
            End Set
        End Property

        Public Property Requirements() As String
            Get
                Return Me.requirementsField
            End Get
            Set(value As String)
                Me.requirementsField = value
            End Set
        End Property

        ''' <summary>
        ''' ServiceLineID has the same attribute mapping as on VoiceExtensionType, and Nothing omits
        ''' it.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute()> _
        Public Property ServiceLineID() As String
            Get
                Return Me.serviceLineIDField
            End Get
            Set(value As String)
                Me.serviceLineIDField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Carries the data-service details of an offer. The speed and webspace members are references,
    ''' so Nothing skips them. The Integer and Boolean members have no Specified flags, so they are
    ''' always written.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.go2broadband.com/V4.1")> _
    Public Class DataExtensionType

        ''' <summary>
        ''' Nothing omits the UploadSpeed element. Otherwise its DataSpeedType writes the unit as an
        ''' attribute and the number as text.
        ''' </summary>
        Private uploadSpeedField As DataSpeedType

        Private downloadSpeedField As DataSpeedType

        ''' <summary>
        ''' Always written, so an unset count appears as 0. On read, a missing element also leaves
        ''' 0, so the two cases look the same. Negative values are not rejected here.
        ''' </summary>
        Private emailAccountsField As Integer

        Private webspaceField As DiskSpaceType

        ''' <summary>
        ''' Always written as "true" or "false", with False when never set.
        ''' </summary>
        Private dialUpAccessField As Boolean

        ''' <summary>
        ''' StaticIPAddresses and DynamicIPAddresses are separate counts. Nothing here relates them
        ''' to each other or limits their range.
        ''' </summary>
        Private staticIPAddressesField As Integer

        Private dynamicIPAddressesField As Integer

        Private requirementsField As String

        Private serviceLineIDField As String

        Public Property UploadSpeed() As DataSpeedType
            Get
                Return Me.uploadSpeedField
            End Get
            Set(value As DataSpeedType)
                Me.uploadSpeedField = value
            End Set
        End Property

        ''' <summary>
        ''' Same mapping as UploadSpeed, and it may hold a different DataSpeedType instance or unit.
        ''' </summary>
        Public Property DownloadSpeed() As DataSpeedType
            Get
                Return Me.downloadSpeedField
            End Get
            Set(value As DataSpeedType)
                Me.downloadSpeedField = value
            End Set
        End Property

        Public Property EmailAccounts() As Integer
            Get
                Return Me.emailAccountsField
            End Get
            Set(value As Integer)
                Me.emailAccountsField = value
            End Set
        End Property

        ''' <summary>
        ''' DiskSpaceType writes the size as text with its unit as an attribute. Nothing omits the
        ''' Webspace element.
        ''' </summary>
        Public Property Webspace() As DiskSpaceType
            Get
                Return Me.webspaceField
            End Get
            Set(value As DiskSpaceType)
                Me.webspaceField = value
            End Set
        End Property

        Public Property DialUpAccess() As Boolean
            Get
                Return Me.dialUpAccessField
            End Get
            Set(value As Boolean)
                Me.dialUpAccessField = value
            End Set
        End Property

        Public Property StaticIPAddresses() As Integer
            Get
                Return Me.staticIPAddressesField
            End Get
            Set(value As Integer)
                Me.staticIPAddressesField = value
            End Set
        End Property

        Public Property DynamicIPAddresses() As Integer
            Get
                Return Me.dynamicIPAddressesField
            End Get
            Set(value As Integer)
                Me.dynamicIPAddressesField = value
            End Set
        End Property

        Public Property Requirements() As String
            Get
                Return Me.requirementsField
            End Get
            Set(value As String)
                Me.requirementsField = value
            End Set
        End Property

        ''' <summary>
        ''' ServiceLineID has the same attribute mapping as the other two extension types.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute()> _
        Public Property ServiceLineID() As String
            Get
                Return Me.serviceLineIDField
            End Get
            Set(value As String)
                Me.serviceLineIDField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Packs a rate into one element: Unit becomes an attribute and Value becomes the text. Under
    ''' UploadSpeed, for example, a Value of 1.5 writes an UploadSpeed element whose Unit attribute
    ''' holds the enum name and whose text is "1.5".
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.go2broadband.com/V4.1")> _
    Public Class DataSpeedType

        ''' <summary>
        ''' Written using the enum member's XML name. On read, text that matches no DataRateEnum
        ''' member makes XmlSerializer throw.
        ''' </summary>
        Private unitField As DataRateEnum

        Private valueField As Decimal

        <System.Xml.Serialization.XmlAttributeAttribute()> _
        Public Property Unit() As DataRateEnum
            Get
                Return Me.unitField
            End Get
            Set(value As DataRateEnum)
                Me.unitField = value
            End Set
        End Property

        ''' <summary>
        ''' XmlText turns the Decimal into the element's text content. XML formatting and parsing
        ''' ignore the current culture, so "1.5" never becomes "1,5".
        ''' </summary>
        <System.Xml.Serialization.XmlTextAttribute()> _
        Public Property Value() As Decimal
            Get
                Return Me.valueField
            End Get
            Set(value As Decimal)
                Me.valueField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Uses the same unit-attribute plus text-number pattern as DataSpeedType, but its unit comes
    ''' from DiskSpaceEnum.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.go2broadband.com/V4.1")> _
    Public Class DiskSpaceType

        Private unitField As DiskSpaceEnum

        Private valueField As Decimal

        <System.Xml.Serialization.XmlAttributeAttribute()> _
        Public Property Unit() As DiskSpaceEnum
            Get
                Return Me.unitField
            End Get
            Set(value As DiskSpaceEnum)
                Me.unitField = value
            End Set
        End Property

        ''' <summary>
        ''' The number is the element's text. A missing or non-numeric text fails XML decimal
        ''' parsing on read.
        ''' </summary>
        <System.Xml.Serialization.XmlTextAttribute()> _
        Public Property Value() As Decimal
            Get
                Return Me.valueField
            End Get
            Set(value As Decimal)
                Me.valueField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Describes a contract on one element: EarlyTermFee, LengthRate and Description are
    ''' attributes, and the integer Value is the element text. For example, a Value of 24 writes
    ''' "24" as the text.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.go2broadband.com/V4.1")> _
    Public Class ContractType

        ''' <summary>
        ''' Has no Specified flag, so EarlyTermFee is always written as an attribute, as 0 when
        ''' unset.
        ''' </summary>
        Private earlyTermFeeField As Decimal

        ''' <summary>
        ''' Always written using the enum member's XML name, and it holds the value-0 member until
        ''' set.
        ''' </summary>
        Private lengthRateField As ContractLengthRateEnum

        Private descriptionField As String

        Private valueField As Integer

        <System.Xml.Serialization.XmlAttributeAttribute()> _
        Public Property EarlyTermFee() As Decimal
            Get
                Return Me.earlyTermFeeField
            End Get
            Set(value As Decimal)
                Me.earlyTermFeeField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlAttributeAttribute()> _
        Public Property LengthRate() As ContractLengthRateEnum
            Get
                Return Me.lengthRateField
            End Get
            Set(value As ContractLengthRateEnum)
                Me.lengthRateField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlAttributeAttribute()> _
        Public Property Description() As String
            Get
                Return Me.descriptionField
            End Get
            Set(value As String)
                Me.descriptionField = value
            End Set
        End Property

        ''' <summary>
        ''' The integer text content. Nothing here ties its meaning to LengthRate; both are stored
        ''' independently.
        ''' </summary>
        <System.Xml.Serialization.XmlTextAttribute()> _
        Public Property Value() As Integer
            Get
                Return Me.valueField
            End Get
            Set(value As Integer)
                Me.valueField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Holds marketing copy: an optional Main element, repeated Bullet elements, and any loose text
    ''' directly inside the MarketingInfo element.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.go2broadband.com/V4.1")> _
    Public Class MarketingInfoType

        Private mainField As String

        ''' <summary>
        ''' Each entry is one Bullet element, kept in array order.
        ''' </summary>
        Private bulletField() As String

        ''' <summary>
        ''' Each entry is one text node found directly inside the element.
        ''' </summary>
        Private textField() As String

        Public Property Main() As String
            Get
                Return Me.mainField
            End Get
            Set(value As String)
                Me.mainField = value
            End Set
        End Property

        ''' <summary>
        ''' Unwrapped: every entry becomes a sibling Bullet element with no wrapper.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("Bullet")> _
        Public Property Bullet() As String()
            Get
                Return Me.bulletField
            End Get
            Set(value As String())
                Me.bulletField = value
            End Set
        End Property

        ''' <summary>
        ''' XmlText on a String array collects every loose text node in document order, one entry
        ''' per node. Members are written in declaration order, so all Text entries come out after
        ''' Main and the Bullets, even if the input had text between bullets.
        ''' </summary>
        <System.Xml.Serialization.XmlTextAttribute()> _
        Public Property Text() As String()
            Get
                Return Me.textField
            End Get
            Set(value As String())
                Me.textField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' One included item: the ItemID attribute identifies it and the element text holds its value.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.go2broadband.com/V4.1")> _
    Public Class IncludedItemsItemType

        Private itemIDField As String

        Private valueField As String

        <System.Xml.Serialization.XmlAttributeAttribute()> _
        Public Property ItemID() As String
            Get
                Return Me.itemIDField
            End Get
            Set(value As String)
                Me.itemIDField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlTextAttribute()> _
        Public Property Value() As String
            Get
                Return Me.valueField
            End Get
            Set(value As String)
                Me.valueField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' A named, categorised group of included items, written as repeated Item elements.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.go2broadband.com/V4.1")> _
    Public Class IncludedItemsType

        Private itemField() As IncludedItemsItemType

        Private nameField As String

        Private categoryField As CustomizationCategoryEnum

        ''' <summary>
        ''' Unwrapped: each IncludedItemsItemType becomes its own Item element, in array order.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("Item")> _
        Public Property Item() As IncludedItemsItemType()
            Get
                Return Me.itemField
            End Get
            Set(value As IncludedItemsItemType())
                Me.itemField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlAttributeAttribute()> _
        Public Property Name() As String
            Get
                Return Me.nameField
            End Get
            Set(value As String)
                Me.nameField = value
            End Set
        End Property

        ''' <summary>
        ''' Category has no Specified flag, so it is always written and holds the value-0 enum
        ''' member until set.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute()> _
        Public Property Category() As CustomizationCategoryEnum
            Get
                Return Me.categoryField
            End Get
            Set(value As CustomizationCategoryEnum)
                Me.categoryField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Describes a free-text input for a customization. Every member is an attribute. MaxLen and
    ''' Required are value types with no Specified flags, so they are always written, with MaxLen as
    ''' "0" and Required as "false" when unset. Nothing here checks any text against MaxLen.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.go2broadband.com/V4.1")> _
    Public Class InputTextType

        Private maxLenField As Integer

        Private requiredField As Boolean

        Private labelField As String

        Private textIDField As String

        <System.Xml.Serialization.XmlAttributeAttribute()> _
        Public Property MaxLen() As Integer
            Get
                Return Me.maxLenField
            End Get
            Set(value As Integer)
                Me.maxLenField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlAttributeAttribute()> _
        Public Property Required() As Boolean
            Get
                Return Me.requiredField
            End Get
            Set(value As Boolean)
                Me.requiredField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlAttributeAttribute()> _
        Public Property Label() As String
            Get
                Return Me.labelField
            End Get
            Set(value As String)
                Me.labelField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlAttributeAttribute()> _
        Public Property TextID() As String
            Get
                Return Me.textIDField
            End Get
            Set(value As String)
                Me.textIDField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' One selectable option. Price is a child element, and ChoiceID, Name and Description are
    ''' attributes that are omitted when Nothing.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.go2broadband.com/V4.1")> _
    Public Class ChoiceType

        Private priceField As PriceType

        Private choiceIDField As String

        Private nameField As String

        Private descriptionField As String

        Public Property Price() As PriceType
            Get
                Return Me.priceField
            End Get
            Set(value As PriceType)
                Me.priceField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlAttributeAttribute()> _
        Public Property ChoiceID() As String
            Get
                Return Me.choiceIDField
            End Get
            Set(value As String)
                Me.choiceIDField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlAttributeAttribute()> _
        Public Property Name() As String
            Get
                Return Me.nameField
            End Get
            Set(value As String)
                Me.nameField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlAttributeAttribute()> _
        Public Property Description() As String
            Get
                Return Me.descriptionField
            End Get
            Set(value As String)
                Me.descriptionField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' A set of Choice elements with Min and Max integer attributes. Both attributes are always
    ''' written and default to 0. The class enforces no relation between Min, Max and the number of
    ''' choices.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.go2broadband.com/V4.1")> _
    Public Class SelectionType

        Private choiceField() As ChoiceType

        Private minField As Integer

        Private maxField As Integer

        ''' <summary>
        ''' Unwrapped: each ChoiceType becomes its own Choice element, in array order.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("Choice")> _
        Public Property Choice() As ChoiceType()
            Get
                Return Me.choiceField
            End Get
            Set(value As ChoiceType())
                Me.choiceField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlAttributeAttribute()> _
        Public Property Min() As Integer
            Get
                Return Me.minField
            End Get
            Set(value As Integer)
                Me.minField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlAttributeAttribute()> _
        Public Property Max() As Integer
            Get
                Return Me.maxField
            End Get
            Set(value As Integer)
                Me.maxField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Describes a numeric input by its Min and Max bounds and a Required flag. All three are
    ''' always-written attributes. Nothing here checks that Min is at most Max.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.go2broadband.com/V4.1")> _
    Public Class InputNumberType

        Private minField As Integer

        Private maxField As Integer

        Private requiredField As Boolean

        <System.Xml.Serialization.XmlAttributeAttribute()> _
        Public Property Min() As Integer
            Get
                Return Me.minField
            End Get
            Set(value As Integer)
                Me.minField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlAttributeAttribute()> _
        Public Property Max() As Integer
            Get
                Return Me.maxField
            End Get
            Set(value As Integer)
                Me.maxField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlAttributeAttribute()> _
        Public Property Required() As Boolean
            Get
                Return Me.requiredField
            End Get
            Set(value As Boolean)
                Me.requiredField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' One customization step. Its Items array holds a mix of number, selection and text input
    ''' descriptions in document order, and the ID, name, category and description are attributes.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.go2broadband.com/V4.1")> _
    Public Class CustomizationType

        ''' <summary>
        ''' Holds only instances of InputNumberType, SelectionType or InputTextType, as the
        ''' XmlElement mappings on Items allow.
        ''' </summary>
        Private itemsField() As Object

        Private customizationIDField As String

        Private nameField As String

        Private categoryField As CustomizationCategoryEnum

        Private descriptionField As String

        ''' <summary>
        ''' On read, each element name picks a class: Number gives InputNumberType, Selection gives
        ''' SelectionType and Text gives InputTextType, and each is appended in document order. On
        ''' write, each entry's runtime type picks its element name. An entry of any other type
        ''' makes serialization throw InvalidOperationException. Changing an element name string
        ''' changes the XML, while renaming a class does not.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("Number", GetType(InputNumberType)), _
         System.Xml.Serialization.XmlElementAttribute("Selection", GetType(SelectionType)), _
         System.Xml.Serialization.XmlElementAttribute("Text", GetType(InputTextType))> _
        Public Property Items() As Object()
            Get
                Return Me.itemsField
            End Get
            Set(value As Object())
                Me.itemsField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlAttributeAttribute()> _
        Public Property CustomizationID() As String
            Get
                Return Me.customizationIDField
            End Get
            Set(value As String)
                Me.customizationIDField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlAttributeAttribute()> _
        Public Property Name() As String
            Get
                Return Me.nameField
            End Get
            Set(value As String)
                Me.nameField = value
            End Set
        End Property

        ''' <summary>
        ''' Category uses the same enum as IncludedItemsType.Category and is always written.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute()> _
        Public Property Category() As CustomizationCategoryEnum
            Get
                Return Me.categoryField
            End Get
            Set(value As CustomizationCategoryEnum)
                Me.categoryField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlAttributeAttribute()> _
        Public Property Description() As String
            Get
                Return Me.descriptionField
            End Get
            Set(value As String)
                Me.descriptionField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' One piece of qualifying hardware. Make and Model are attributes, and the hardware category
    ''' enum is the element text.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.go2broadband.com/V4.1")> _
    Public Class HardwareType

        Private makeField As String

        Private modelField As String

        Private valueField As HardwareCategoryEnum

        <System.Xml.Serialization.XmlAttributeAttribute()> _
        Public Property Make() As String
            Get
                Return Me.makeField
            End Get
            Set(value As String)
                Me.makeField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlAttributeAttribute()> _
        Public Property Model() As String
            Get
                Return Me.modelField
            End Get
            Set(value As String)
                Me.modelField = value
            End Set
        End Property

        ''' <summary>
        ''' XmlText on an enum writes the member's XML name as text. On read, any text that matches
        ''' no HardwareCategoryEnum member makes XmlSerializer throw.
        ''' </summary>
        <System.Xml.Serialization.XmlTextAttribute()> _
        Public Property Value() As HardwareCategoryEnum
            Get
                Return Me.valueField
            End Get
            Set(value As HardwareCategoryEnum)
                Me.valueField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' One promotion. ID, name, dates, disclaimer and numeric value are attributes, and the
    ''' promotion text is the element content. The dates and the Decimal are value types, so each is
    ''' gated by a Specified flag.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.go2broadband.com/V4.1")> _
    Public Class PromotionType

        Private promotionIDField As String

        Private nameField As String

        ''' <summary>
        ''' Defaults to Date.MinValue, which is written only if StartDateSpecified is True.
        ''' </summary>
        Private startDateField As Date

        Private startDateFieldSpecified As Boolean

        Private endDateField As Date

        Private endDateFieldSpecified As Boolean

        Private disclaimerField As String

        ''' <summary>
        ''' The Decimal written as the Value attribute. Its text-content counterpart lives in
        ''' value1Field.
        ''' </summary>
        Private valueField As Decimal

        Private valueFieldSpecified As Boolean

        Private value1Field As String

        <System.Xml.Serialization.XmlAttributeAttribute()> _
        Public Property PromotionID() As String
            Get
                Return Me.promotionIDField
            End Get
            Set(value As String)
                Me.promotionIDField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlAttributeAttribute()> _
        Public Property Name() As String
            Get
                Return Me.nameField
            End Get
            Set(value As String)
                Me.nameField = value
            End Set
        End Property

        ''' <summary>
        ''' DataType "date" writes only the calendar day in the XML date form, with no time. A Date
        ''' holding an afternoon time loses that time on write, and reading it back gives midnight
        ''' of the same day.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute(DataType:="date")> _
        Public Property StartDate() As Date
            Get
                Return Me.startDateField
            End Get
            Set(value As Date)
                Me.startDateField = value
            End Set
        End Property

        ''' <summary>
        ''' The StartDate attribute appears only while this is True. The serializer sets it to True
        ''' when the attribute is read.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property StartDateSpecified() As Boolean
            Get
                Return Me.startDateFieldSpecified
            End Get
            Set(value As Boolean)
                Me.startDateFieldSpecified = value
            End Set
        End Property

        ''' <summary>
        ''' Same date-only mapping as StartDate. Nothing here checks that EndDate falls after
        ''' StartDate.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute(DataType:="date")> _
        Public Property EndDate() As Date
            Get
                Return Me.endDateField
            End Get
            Set(value As Date)
                Me.endDateField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property EndDateSpecified() As Boolean
            Get
                Return Me.endDateFieldSpecified
            End Get
            Set(value As Boolean)
                Me.endDateFieldSpecified = value
            End Set
        End Property

        <System.Xml.Serialization.XmlAttributeAttribute()> _
        Public Property Disclaimer() As String
            Get
                Return Me.disclaimerField
            End Get
            Set(value As String)
                Me.disclaimerField = value
            End Set
        End Property

        ''' <summary>
        ''' Written as the attribute named Value. Because the class already has a member called
        ''' Value, the element text is mapped to Value1 instead.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute()> _
        Public Property Value() As Decimal
            Get
                Return Me.valueField
            End Get
            Set(value As Decimal)
                Me.valueField = value
            End Set
        End Property

        ''' <summary>
        ''' The Value attribute is written only while this is True. A promotion with ValueSpecified
        ''' False writes no Value attribute, even when Value is 0.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property ValueSpecified() As Boolean
            Get
                Return Me.valueFieldSpecified
            End Get
            Set(value As Boolean)
                Me.valueFieldSpecified = value
            End Set
        End Property

        ''' <summary>
        ''' XmlText makes this the promotion element's text content. It is kept separate from the
        ''' numeric Value attribute.
        ''' </summary>
        <System.Xml.Serialization.XmlTextAttribute()> _
        Public Property Value1() As String
            Get
                Return Me.value1Field
            End Get
            Set(value As String)
                Me.value1Field = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' A price that can be customized. Frequency and Description are attributes, Display is an
    ''' optional attribute, and the price itself is the element text, kept as a String.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.go2broadband.com/V4.1")> _
    Public Class CustomizablePriceType

        Private frequencyField As PriceFrequencyEnum

        Private descriptionField As String

        ''' <summary>
        ''' Written only when DisplaySpecified is True, so an unset Display leaves the attribute out
        ''' instead of writing "false".
        ''' </summary>
        Private displayField As Boolean

        Private displayFieldSpecified As Boolean

        Private valueField As String

        ''' <summary>
        ''' Has no Specified flag, so Frequency is always written and holds the value-0 member until
        ''' set.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute()> _
        Public Property Frequency() As PriceFrequencyEnum
            Get
                Return Me.frequencyField
            End Get
            Set(value As PriceFrequencyEnum)
                Me.frequencyField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlAttributeAttribute()> _
        Public Property Description() As String
            Get
                Return Me.descriptionField
            End Get
            Set(value As String)
                Me.descriptionField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlAttributeAttribute()> _
        Public Property Display() As Boolean
            Get
                Return Me.displayField
            End Get
            Set(value As Boolean)
                Me.displayField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property DisplaySpecified() As Boolean
            Get
                Return Me.displayFieldSpecified
            End Get
            Set(value As Boolean)
                Me.displayFieldSpecified = value
            End Set
        End Property

        ''' <summary>
        ''' A String rather than a number, so the serializer parses nothing. Any text round-trips
        ''' exactly, and nothing checks that it is numeric.
        ''' </summary>
        <System.Xml.Serialization.XmlTextAttribute()> _
        Public Property Value() As String
            Get
                Return Me.valueField
            End Get
            Set(value As String)
                Me.valueField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' The abstract base for every offer. MustInherit means XmlSerializer cannot create it
    ''' directly. The XmlInclude list lets a serializer built for OfferType write and read those
    ''' subclasses, naming the concrete type in an xsi:type attribute. A subclass missing from the
    ''' list makes writing fail with InvalidOperationException.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.go2broadband.com/V4.1"), _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(BundledOfferType)), _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(DataOfferType)), _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(VoiceOfferType)), _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(WirelessVoiceOfferType)), _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(VideoOfferType))> _
    Public MustInherit Class OfferType

        ''' <summary>
        ''' ShortName, MediumName and LongName are three independent strings. Each is omitted when
        ''' Nothing, and nothing derives one from another.
        ''' </summary>
        Private shortNameField As String

        Private mediumNameField As String

        Private longNameField As String

        Private priceField As PriceType

        ''' <summary>
        ''' The install, hardware and deposit prices share CustomizablePriceType, so each keeps its
        ''' price as text with its own frequency.
        ''' </summary>
        Private installPriceField As CustomizablePriceType

        Private hardwarePriceField As CustomizablePriceType

        Private depositPriceField As CustomizablePriceType

        ''' <summary>
        ''' Each array below becomes repeated, unwrapped elements named by its XmlElement attribute.
        ''' A Nothing array writes none of them.
        ''' </summary>
        Private promotionField() As PromotionType

        Private qualifiedHardwareField() As HardwareType

        Private customizationField() As CustomizationType

        Private includedItemsField() As IncludedItemsType

        Private marketingInfoField As MarketingInfoType

        Private contractField As ContractType

        Private techSupportField As String

        Private disclaimerField As String

        Private termsAndConditionsField As String

        Private offerIDField As String

        ''' <summary>
        ''' Always written as an attribute, with 0 when it was never assigned.
        ''' </summary>
        Private versionField As Decimal

        ''' <summary>
        ''' Written only when MovesOfferSpecified is True. The False default cannot be told apart
        ''' from an absent attribute.
        ''' </summary>
        Private movesOfferField As Boolean

        Private movesOfferFieldSpecified As Boolean

        Public Property ShortName() As String
            Get
                Return Me.shortNameField
            End Get
            Set(value As String)
                Me.shortNameField = value
            End Set
        End Property

        Public Property MediumName() As String
            Get
                Return Me.mediumNameField
            End Get
            Set(value As String)
                Me.mediumNameField = value
            End Set
        End Property

        Public Property LongName() As String
            Get
                Return Me.longNameField
            End Get
            Set(value As String)
                Me.longNameField = value
            End Set
        End Property

        ''' <summary>
        ''' The main offer price. Unlike the three customizable prices, it uses PriceType.
        ''' </summary>
        Public Property Price() As PriceType
            Get
                Return Me.priceField
            End Get
            Set(value As PriceType)
                Me.priceField = value
            End Set
        End Property

        Public Property InstallPrice() As CustomizablePriceType
            Get
                Return Me.installPriceField
            End Get
            Set(value As CustomizablePriceType)
                Me.installPriceField = value
            End Set
        End Property

        Public Property HardwarePrice() As CustomizablePriceType
            Get
                Return Me.hardwarePriceField
            End Get
            Set(value As CustomizablePriceType)
                Me.hardwarePriceField = value
            End Set
        End Property

        Public Property DepositPrice() As CustomizablePriceType
            Get
                Return Me.depositPriceField
            End Get
            Set(value As CustomizablePriceType)
                Me.depositPriceField = value
            End Set
        End Property

        ''' <summary>
        ''' Unwrapped: each PromotionType becomes its own Promotion element, in array order.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("Promotion")> _
        Public Property Promotion() As PromotionType()
            Get
                Return Me.promotionField
            End Get
            Set(value As PromotionType())
                Me.promotionField = value
            End Set
        End Property

        ''' <summary>
        ''' Each HardwareType becomes a QualifiedHardware element.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("QualifiedHardware")> _
        Public Property QualifiedHardware() As HardwareType()
            Get
                Return Me.qualifiedHardwareField
            End Get
            Set(value As HardwareType())
                Me.qualifiedHardwareField = value
            End Set
        End Property

        ''' <summary>
        ''' Each CustomizationType becomes a Customization element, and its Items carry the input
        ''' descriptions.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("Customization")> _
        Public Property Customization() As CustomizationType()
            Get
                Return Me.customizationField
            End Get
            Set(value As CustomizationType())
                Me.customizationField = value
            End Set
        End Property

        ''' <summary>
        ''' Each IncludedItemsType becomes an IncludedItems element holding its own Item list.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("IncludedItems")> _
        Public Property IncludedItems() As IncludedItemsType()
            Get
                Return Me.includedItemsField
            End Get
            Set(value As IncludedItemsType())
                Me.includedItemsField = value
            End Set
        End Property

        Public Property MarketingInfo() As MarketingInfoType
            Get
                Return Me.marketingInfoField
            End Get
            Set(value As MarketingInfoType)
                Me.marketingInfoField = value
            End Set
        End Property

        Public Property Contract() As ContractType
            Get
                Return Me.contractField
            End Get
            Set(value As ContractType)
                Me.contractField = value
            End Set
        End Property

        Public Property TechSupport() As String
            Get
                Return Me.techSupportField
            End Get
            Set(value As String)
                Me.techSupportField = value
            End Set
        End Property

        Public Property Disclaimer() As String
            Get
                Return Me.disclaimerField
            End Get
            Set(value As String)
                Me.disclaimerField = value
            End Set
        End Property

        Public Property TermsAndConditions() As String
            Get
                Return Me.termsAndConditionsField
            End Get
            Set(value As String)
                Me.termsAndConditionsField = value
            End Set
        End Property

        ''' <summary>
        ''' The offer's identifying attribute. Nothing here checks that it is unique or present.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute()> _
        Public Property OfferID() As String
            Get
                Return Me.offerIDField
            End Get
            Set(value As String)
                Me.offerIDField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlAttributeAttribute()> _
        Public Property Version() As Decimal
            Get
                Return Me.versionField
            End Get
            Set(value As Decimal)
                Me.versionField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlAttributeAttribute()> _
        Public Property MovesOffer() As Boolean
            Get
                Return Me.movesOfferField
            End Get
            Set(value As Boolean)
                Me.movesOfferField = value
            End Set
        End Property

        ''' <summary>
        ''' XmlIgnore keeps this flag out of the XML. The serializer checks it before writing
        ''' MovesOffer.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property MovesOfferSpecified() As Boolean
            Get
                Return Me.movesOfferFieldSpecified
            End Get
            Set(value As Boolean)
                Me.movesOfferFieldSpecified = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' The video subclass of OfferType. On write, the inherited members come first, followed by
    ''' these. When written through an OfferType serializer, the element carries xsi:type naming
    ''' this class. Its members match VideoExtensionType except ServiceLineID, but the two classes
    ''' are separate, so a change to one does not carry over to the other.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.go2broadband.com/V4.1")> _
    Public Class VideoOfferType
        Inherits OfferType

        Private channelsField As ChannelsType

        Private premiumChannelsField As ChannelsType

        ''' <summary>
        ''' Category has no Specified flag, so it is always written after the inherited members. It
        ''' holds the value-0 VideoCategoryEnum member until set.
        ''' </summary>
        Private categoryField As VideoCategoryEnum

        Private requirementsField As String

        Public Property Channels() As ChannelsType
            Get
                Return Me.channelsField
            End Get
            Set(value As ChannelsType)
                Me.channelsField = value
            End Set
        End Property

        Public Property PremiumChannels() As ChannelsType
            Get
                Return Me.premiumChannelsField
            End Get
            Set(value As ChannelsType)
                Me.premiumChannelsField = value
            End Set
        End Property

        Public Property Category() As VideoCategoryEnum
            Get
                Return Me.categoryField
            End Get
            Set(value As VideoCategoryEnum)
                Me.categoryField = value
            End Set
        End Property

        ''' <summary>
        ''' Free text, written as the last element of a video offer and omitted when Nothing.
        ''' </summary>
        Public Property Requirements() As String
            Get
                Return Me.requirementsField
            End Get
            Set(value As String)
                Me.requirementsField = value
            End Set
        End Property
    End Class

End Namespace
