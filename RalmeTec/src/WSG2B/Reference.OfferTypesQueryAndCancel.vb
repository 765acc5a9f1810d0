' Defines the classes that XmlSerializer maps to and from the offer query, query resubmit and
' order cancel messages in the WSG2B namespace. VoiceOfferType, BundledOfferType,
' WirelessVoiceOfferType and DataOfferType extend OfferType and are among the concrete types that
' the polymorphic Items arrays of MSOOffersResponseType and QueryOffersResubmitResponse hold,
' chosen per XML element name. A QueryOffersResponse nests a parsed address and a set of
' MSOOffersResponseType entries, each with its own status, offers, discounts and subscriber
' values. TrackingID, MSOID and AddressID attributes recur on QueryOffersResubmit, CancelOrder and
' their responses, and each response reports status through a Result. Apart from one constructor
' default, the classes are field-backed properties whose behaviour comes from their serialization
' attributes.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace WSG2B
    
    ''' <summary>
    ''' XmlType places this type and its elements in the service's XML namespace, so XmlSerializer
    ''' writes and expects them qualified by it. Serializable also lets runtime serializers copy the
    ''' private fields, DebuggerStepThrough makes the debugger skip the trivial accessors, and
    ''' DesignerCategory("code") opens the class as code rather than in a designer. The serializer
    ''' writes the members inherited from OfferType first, then these in declaration order, so
    ''' moving a property changes the element order on the wire.
    ''' </summary>
    <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.go2broadband.com/V4.1"),  _
     Serializable(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class VoiceOfferType
        Inherits OfferType
        
        ''' <summary>
        ''' Kept as a String rather than a number, so whatever text the message carries for the
        ''' minutes passes through unparsed; Nothing omits the element when writing and is what
        ''' remains when the element is absent on reading.
        ''' </summary>
        Private longDistanceMinutesField As String
        
        ''' <summary>
        ''' A Decimal can never be Nothing, so whether it appears is governed by
        ''' longDistanceChargesFieldSpecified: with that flag False the element is left out even if
        ''' a charge was assigned. Example: setting LongDistanceCharges to 4.99 alone produces no
        ''' element; the value is only written once LongDistanceChargesSpecified is also set to
        ''' True.
        ''' </summary>
        Private longDistanceChargesField As Decimal
        
        ''' <summary>
        ''' XmlSerializer sets this to True when it reads a LongDistanceCharges element, so a False
        ''' after deserialization means the charge was absent, not that it was zero.
        ''' </summary>
        Private longDistanceChargesFieldSpecified As Boolean
        
        ''' <summary>
        ''' The three PriceType members are object references; each is omitted when Nothing and
        ''' stays Nothing when its element is missing, so read them only after a null check.
        ''' </summary>
        Private voiceMailPriceField As PriceType
        
        Private internationalPriceField As PriceType
        
        Private additionalLinePriceField As PriceType
        
        ''' <summary>
        ''' Each Includes Boolean below is paired with a Specified flag because a plain Boolean
        ''' cannot tell "not included" (False) apart from "not stated"; the feature element is
        ''' written only while its flag is True.
        ''' </summary>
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
        
        ''' <summary>
        ''' Free-form text; Nothing omits the element, and no length or content rule is applied by
        ''' this class.
        ''' </summary>
        Private requirementsField As String
        
        Public Property LongDistanceMinutes() As String
            Get
                Return Me.longDistanceMinutesField
            End Get
            Set
                Me.longDistanceMinutesField = value
            End Set
        End Property
        
        Public Property LongDistanceCharges() As Decimal
            Get
                Return Me.longDistanceChargesField
            End Get
            Set
                Me.longDistanceChargesField = value
            End Set
        End Property
        
        ''' <summary>
        ''' XmlIgnore keeps the flag itself from becoming an element; the serializer still finds it
        ''' through the name pattern of the value property plus "Specified", so renaming either
        ''' property silently breaks the pairing and the charge is then always written.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property LongDistanceChargesSpecified() As Boolean
            Get
                Return Me.longDistanceChargesFieldSpecified
            End Get
            Set
                Me.longDistanceChargesFieldSpecified = value
            End Set
        End Property
        
        Public Property VoiceMailPrice() As PriceType
            Get
                Return Me.voiceMailPriceField
            End Get
            Set
                Me.voiceMailPriceField = value
            End Set
        End Property
        
        Public Property InternationalPrice() As PriceType
            Get
                Return Me.internationalPriceField
            End Get
            Set
                Me.internationalPriceField = value
            End Set
        End Property
        
        Public Property AdditionalLinePrice() As PriceType
            Get
                Return Me.additionalLinePriceField
            End Get
            Set
                Me.additionalLinePriceField = value
            End Set
        End Property
        
        Public Property IncludesCallerID() As Boolean
            Get
                Return Me.includesCallerIDField
            End Get
            Set
                Me.includesCallerIDField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Must be set True alongside IncludesCallerID even when the value is False; otherwise the
        ''' answer "no caller ID" is not sent at all, and the receiver sees the feature as unstated.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property IncludesCallerIDSpecified() As Boolean
            Get
                Return Me.includesCallerIDFieldSpecified
            End Get
            Set
                Me.includesCallerIDFieldSpecified = value
            End Set
        End Property
        
        Public Property IncludesCallWaiting() As Boolean
            Get
                Return Me.includesCallWaitingField
            End Get
            Set
                Me.includesCallWaitingField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Same pairing as IncludesCallerIDSpecified; reading a message without an
        ''' IncludesCallWaiting element leaves both the value and this flag False.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property IncludesCallWaitingSpecified() As Boolean
            Get
                Return Me.includesCallWaitingFieldSpecified
            End Get
            Set
                Me.includesCallWaitingFieldSpecified = value
            End Set
        End Property
        
        Public Property IncludesCallerIDWithCallWaiting() As Boolean
            Get
                Return Me.includesCallerIDWithCallWaitingField
            End Get
            Set
                Me.includesCallerIDWithCallWaitingField = value
            End Set
        End Property
        
        ''' <summary>
        ''' The combined feature is stored independently; nothing in this class derives it from
        ''' IncludesCallerID and IncludesCallWaiting, so all three values and their flags must be
        ''' set explicitly and can disagree.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property IncludesCallerIDWithCallWaitingSpecified() As Boolean
            Get
                Return Me.includesCallerIDWithCallWaitingFieldSpecified
            End Get
            Set
                Me.includesCallerIDWithCallWaitingFieldSpecified = value
            End Set
        End Property
        
        Public Property IncludesCallReturn() As Boolean
            Get
                Return Me.includesCallReturnField
            End Get
            Set
                Me.includesCallReturnField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Gates the IncludesCallReturn element exactly like the other Includes flags; setting only
        ''' the value has no effect on the output.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property IncludesCallReturnSpecified() As Boolean
            Get
                Return Me.includesCallReturnFieldSpecified
            End Get
            Set
                Me.includesCallReturnFieldSpecified = value
            End Set
        End Property
        
        Public Property Includes3WayCalling() As Boolean
            Get
                Return Me.includes3WayCallingField
            End Get
            Set
                Me.includes3WayCallingField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Both fields of every Includes pair start False, so a freshly constructed instance sends
        ''' none of the five feature elements until their flags are raised.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property Includes3WayCallingSpecified() As Boolean
            Get
                Return Me.includes3WayCallingFieldSpecified
            End Get
            Set
                Me.includes3WayCallingFieldSpecified = value
            End Set
        End Property
        
        Public Property Requirements() As String
            Get
                Return Me.requirementsField
            End Get
            Set
                Me.requirementsField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Adds one extension object per service line on top of the OfferType members. Each extension
    ''' is a reference omitted when Nothing, so a bundle carries only the lines whose extension was
    ''' assigned, and the class itself does not require any of them to be present.
    ''' </summary>
    <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.go2broadband.com/V4.1"),  _
     Serializable(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class BundledOfferType
        Inherits OfferType
        
        ''' <summary>
        ''' Nothing after deserialization means the bundle message had no data extension element;
        ''' the same holds for the video, voice and wireless voice extensions below.
        ''' </summary>
        Private dataExtensionField As DataExtensionType
        
        Private videoExtensionField As VideoExtensionType
        
        Private voiceExtensionField As VoiceExtensionType
        
        Private wirelessVoiceExtensionField As WirelessVoiceExtensionType
        
        Public Property DataExtension() As DataExtensionType
            Get
                Return Me.dataExtensionField
            End Get
            Set
                Me.dataExtensionField = value
            End Set
        End Property
        
        Public Property VideoExtension() As VideoExtensionType
            Get
                Return Me.videoExtensionField
            End Get
            Set
                Me.videoExtensionField = value
            End Set
        End Property
        
        Public Property VoiceExtension() As VoiceExtensionType
            Get
                Return Me.voiceExtensionField
            End Get
            Set
                Me.voiceExtensionField = value
            End Set
        End Property
        
        Public Property WirelessVoiceExtension() As WirelessVoiceExtensionType
            Get
                Return Me.wirelessVoiceExtensionField
            End Get
            Set
                Me.wirelessVoiceExtensionField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Repeats the feature-flag, voice mail price and requirements members of VoiceOfferType as its
    ''' own declarations rather than sharing them, so the two classes can diverge and a change to
    ''' one does not reach the other. It adds text minute allowances, roaming and additional-minute
    ''' charges, and three DetailType entries.
    ''' </summary>
    <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.go2broadband.com/V4.1"),  _
     Serializable(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class WirelessVoiceOfferType
        Inherits OfferType
        
        ''' <summary>
        ''' The minute allowances are all Strings, so values travel as text with no numeric check;
        ''' any of them left Nothing is dropped from the XML rather than written empty.
        ''' </summary>
        Private anytimeMinutesField As String
        
        Private offPeakMinutesField As String
        
        Private weekendMinutesField As String
        
        Private mobileMinutesField As String
        
        Private longDistanceMinutesField As String
        
        ''' <summary>
        ''' Also free text; this class does not interpret it or relate it to the off-peak or weekend
        ''' minutes.
        ''' </summary>
        Private peakPeriodField As String
        
        ''' <summary>
        ''' Unlike RoamingCharge, this Decimal has no Specified flag, so it is always written: an
        ''' instance that never sets it sends 0, which a reader cannot tell apart from a real zero
        ''' charge.
        ''' </summary>
        Private additionalMinutesField As Decimal
        
        ''' <summary>
        ''' Written only when RoamingChargeSpecified is True, the same rule as LongDistanceCharges
        ''' in VoiceOfferType; after reading, a False flag means the roaming charge was absent.
        ''' </summary>
        Private roamingChargeField As Decimal
        
        Private roamingChargeFieldSpecified As Boolean
        
        ''' <summary>
        ''' A reference member, omitted when Nothing; unlike VoiceOfferType there are no
        ''' international or additional-line prices here.
        ''' </summary>
        Private voiceMailPriceField As PriceType
        
        ''' <summary>
        ''' Same value-plus-Specified pairs as in VoiceOfferType: each feature element is written
        ''' only while its flag is True, and reading sets the flag True only for elements actually
        ''' present.
        ''' </summary>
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
        
        ''' <summary>
        ''' The three DetailType members are references, omitted when Nothing and left Nothing when
        ''' absent, so check each one before reading its contents.
        ''' </summary>
        Private internetAccessField As DetailType
        
        Private textMessagingField As DetailType
        
        Private directoryAssistanceField As DetailType
        
        Private requirementsField As String
        
        Public Property AnytimeMinutes() As String
            Get
                Return Me.anytimeMinutesField
            End Get
            Set
                Me.anytimeMinutesField = value
            End Set
        End Property
        
        Public Property OffPeakMinutes() As String
            Get
                Return Me.offPeakMinutesField
            End Get
            Set
                Me.offPeakMinutesField = value
            End Set
        End Property
        
        Public Property WeekendMinutes() As String
            Get
                Return Me.weekendMinutesField
            End Get
            Set
                Me.weekendMinutesField = value
            End Set
        End Property
        
        Public Property MobileMinutes() As String
            Get
                Return Me.mobileMinutesField
            End Get
            Set
                Me.mobileMinutesField = value
            End Set
        End Property
        
        Public Property LongDistanceMinutes() As String
            Get
                Return Me.longDistanceMinutesField
            End Get
            Set
                Me.longDistanceMinutesField = value
            End Set
        End Property
        
        Public Property PeakPeriod() As String
            Get
                Return Me.peakPeriodField
            End Get
            Set
                Me.peakPeriodField = value
            End Set
        End Property
        
        Public Property AdditionalMinutes() As Decimal
            Get
                Return Me.additionalMinutesField
            End Get
            Set
                Me.additionalMinutesField = value
            End Set
        End Property
        
        Public Property RoamingCharge() As Decimal
            Get
                Return Me.roamingChargeField
            End Get
            Set
                Me.roamingChargeField = value
            End Set
        End Property
        
        ''' <summary>
        ''' XmlIgnore keeps this flag out of the XML; the serializer links it to RoamingCharge by
        ''' name, so both names must stay in step.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property RoamingChargeSpecified() As Boolean
            Get
                Return Me.roamingChargeFieldSpecified
            End Get
            Set
                Me.roamingChargeFieldSpecified = value
            End Set
        End Property
        
        Public Property VoiceMailPrice() As PriceType
            Get
                Return Me.voiceMailPriceField
            End Get
            Set
                Me.voiceMailPriceField = value
            End Set
        End Property
        
        Public Property IncludesCallerID() As Boolean
            Get
                Return Me.includesCallerIDField
            End Get
            Set
                Me.includesCallerIDField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Set True together with IncludesCallerID to send the feature, including the answer False;
        ''' leaving it False suppresses the element.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property IncludesCallerIDSpecified() As Boolean
            Get
                Return Me.includesCallerIDFieldSpecified
            End Get
            Set
                Me.includesCallerIDFieldSpecified = value
            End Set
        End Property
        
        Public Property IncludesCallWaiting() As Boolean
            Get
                Return Me.includesCallWaitingField
            End Get
            Set
                Me.includesCallWaitingField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property IncludesCallWaitingSpecified() As Boolean
            Get
                Return Me.includesCallWaitingFieldSpecified
            End Get
            Set
                Me.includesCallWaitingFieldSpecified = value
            End Set
        End Property
        
        Public Property IncludesCallerIDWithCallWaiting() As Boolean
            Get
                Return Me.includesCallerIDWithCallWaitingField
            End Get
            Set
                Me.includesCallerIDWithCallWaitingField = value
            End Set
        End Property
        
        ''' <summary>
        ''' As in VoiceOfferType, this combined value is not computed from the caller ID and call
        ''' waiting values and must be set on its own.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property IncludesCallerIDWithCallWaitingSpecified() As Boolean
            Get
                Return Me.includesCallerIDWithCallWaitingFieldSpecified
            End Get
            Set
                Me.includesCallerIDWithCallWaitingFieldSpecified = value
            End Set
        End Property
        
        Public Property IncludesCallReturn() As Boolean
            Get
                Return Me.includesCallReturnField
            End Get
            Set
                Me.includesCallReturnField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property IncludesCallReturnSpecified() As Boolean
            Get
                Return Me.includesCallReturnFieldSpecified
            End Get
            Set
                Me.includesCallReturnFieldSpecified = value
            End Set
        End Property
        
        Public Property Includes3WayCalling() As Boolean
            Get
                Return Me.includes3WayCallingField
            End Get
            Set
                Me.includes3WayCallingField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Last of the five feature flags; all start False, so a new instance sends no feature
        ''' elements until they are raised.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property Includes3WayCallingSpecified() As Boolean
            Get
                Return Me.includes3WayCallingFieldSpecified
            End Get
            Set
                Me.includes3WayCallingFieldSpecified = value
            End Set
        End Property
        
        Public Property InternetAccess() As DetailType
            Get
                Return Me.internetAccessField
            End Get
            Set
                Me.internetAccessField = value
            End Set
        End Property
        
        Public Property TextMessaging() As DetailType
            Get
                Return Me.textMessagingField
            End Get
            Set
                Me.textMessagingField = value
            End Set
        End Property
        
        Public Property DirectoryAssistance() As DetailType
            Get
                Return Me.directoryAssistanceField
            End Get
            Set
                Me.directoryAssistanceField = value
            End Set
        End Property
        
        Public Property Requirements() As String
            Get
                Return Me.requirementsField
            End Get
            Set
                Me.requirementsField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Adds speeds, web space, account and address counts to OfferType. Unlike the voice types,
    ''' none of its value-type members has a Specified flag, so EmailAccounts, DialUpAccess and both
    ''' IP address counts are always serialized; an instance built without setting them sends 0 and
    ''' False.
    ''' </summary>
    <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.go2broadband.com/V4.1"),  _
     Serializable(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class DataOfferType
        Inherits OfferType
        
        ''' <summary>
        ''' Upload and download speeds are separate DataSpeedType references; either one left
        ''' Nothing is omitted, and nothing here compares them.
        ''' </summary>
        Private uploadSpeedField As DataSpeedType
        
        Private downloadSpeedField As DataSpeedType
        
        ''' <summary>
        ''' No bounds are enforced by the setter; the Integer is written exactly as assigned, and 0
        ''' when never set.
        ''' </summary>
        Private emailAccountsField As Integer
        
        ''' <summary>
        ''' A DiskSpaceType reference, omitted when Nothing.
        ''' </summary>
        Private webspaceField As DiskSpaceType
        
        ''' <summary>
        ''' Always written because it has no Specified flag, so an unset value goes out as False
        ''' rather than being left out.
        ''' </summary>
        Private dialUpAccessField As Boolean
        
        ''' <summary>
        ''' Static and dynamic counts are independent Integers; neither is checked against the
        ''' other, and both are sent as 0 when unassigned.
        ''' </summary>
        Private staticIPAddressesField As Integer
        
        Private dynamicIPAddressesField As Integer
        
        Private requirementsField As String
        
        Public Property UploadSpeed() As DataSpeedType
            Get
                Return Me.uploadSpeedField
            End Get
            Set
                Me.uploadSpeedField = value
            End Set
        End Property
        
        Public Property DownloadSpeed() As DataSpeedType
            Get
                Return Me.downloadSpeedField
            End Get
            Set
                Me.downloadSpeedField = value
            End Set
        End Property
        
        Public Property EmailAccounts() As Integer
            Get
                Return Me.emailAccountsField
            End Get
            Set
                Me.emailAccountsField = value
            End Set
        End Property
        
        Public Property Webspace() As DiskSpaceType
            Get
                Return Me.webspaceField
            End Get
            Set
                Me.webspaceField = value
            End Set
        End Property
        
        Public Property DialUpAccess() As Boolean
            Get
                Return Me.dialUpAccessField
            End Get
            Set
                Me.dialUpAccessField = value
            End Set
        End Property
        
        Public Property StaticIPAddresses() As Integer
            Get
                Return Me.staticIPAddressesField
            End Get
            Set
                Me.staticIPAddressesField = value
            End Set
        End Property
        
        Public Property DynamicIPAddresses() As Integer
            Get
                Return Me.dynamicIPAddressesField
            End Get
            Set
                Me.dynamicIPAddressesField = value
            End Set
        End Property
        
        Public Property Requirements() As String
            Get
                Return Me.requirementsField
            End Get
            Set
                Me.requirementsField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Holds one entry of an address query result: its own status Result, optional address
    ''' suggestions, the offers, discounts and subscriber values as repeated child elements, and
    ''' identifying data as XML attributes. Arrays marked with XmlElement are written without a
    ''' wrapper element, one child per item, and a Nothing array writes no children.
    ''' </summary>
    <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.go2broadband.com/V4.1"),  _
     Serializable(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class MSOOffersResponseType
        
        ''' <summary>
        ''' Per-entry status, separate from QueryOffersResponse.QueryOffersResult, so each entry
        ''' carries its own Code and text independently of the overall reply.
        ''' </summary>
        Private mSOOffersResultField As Result
        
        ''' <summary>
        ''' Written as repeated AddressSuggestion elements directly under this entry; Nothing writes
        ''' none.
        ''' </summary>
        Private addressSuggestionField() As USAddressSuggestionType
        
        ''' <summary>
        ''' Typed as the OfferType base so one array can hold the mixed offer classes listed on
        ''' Items; the serializer can only name items whose runtime type appears in that list.
        ''' </summary>
        Private itemsField() As OfferType
        
        Private discountField() As DiscountType
        
        ''' <summary>
        ''' Repeated Subscriber elements, each holding a single CableServiceEnum value written by
        ''' its member name.
        ''' </summary>
        Private subscriberField() As CableServiceEnum
        
        Private customerAuthFieldDefinitionField As CustomerAuthFieldDefinitionType
        
        ''' <summary>
        ''' An Integer attribute with no Specified flag, so it is always written, as 0 when unset.
        ''' </summary>
        Private mSOIDField As Integer
        
        Private nameField As String
        
        Private uRLField As String
        
        Private phoneField As String
        
        ''' <summary>
        ''' Seeded with "en-us" by the constructor, which pairs with the DefaultValue on Language to
        ''' decide whether the attribute is written.
        ''' </summary>
        Private languageField As String
        
        Private addressIDField As String
        
        ''' <summary>
        ''' Serialized as an attribute only while numberPortableFieldSpecified is True, because a
        ''' Boolean alone cannot show that the value was never given.
        ''' </summary>
        Private numberPortableField As Boolean
        
        Private numberPortableFieldSpecified As Boolean
        
        ''' <summary>
        ''' Seeds the language with the same text named by DefaultValueAttribute on Language, so an
        ''' untouched instance equals the default and XmlSerializer leaves the attribute out, while
        ''' a message without the attribute deserializes back to "en-us" rather than Nothing.
        ''' </summary>
        Public Sub New()
            MyBase.New
            Me.languageField = "en-us"
        End Sub
        
        Public Property MSOOffersResult() As Result
            Get
                Return Me.mSOOffersResultField
            End Get
            Set
                Me.mSOOffersResultField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute("AddressSuggestion")>  _
        Public Property AddressSuggestion() As USAddressSuggestionType()
            Get
                Return Me.addressSuggestionField
            End Get
            Set
                Me.addressSuggestionField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Each XmlElement pairs an element name with a derived type: when reading, the element
        ''' name picks the class to create; when writing, the item's runtime type picks the element
        ''' name. Example: a DataOfferType item is written as a DataOffer element, and a VoiceOffer
        ''' element read back becomes a VoiceOfferType. Kinds may be mixed in one array and keep
        ''' their order.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("WirelessVoiceOffer", GetType(WirelessVoiceOfferType)),  _
         System.Xml.Serialization.XmlElementAttribute("VoiceOffer", GetType(VoiceOfferType)),  _
         System.Xml.Serialization.XmlElementAttribute("VideoOffer", GetType(VideoOfferType)),  _
         System.Xml.Serialization.XmlElementAttribute("DataOffer", GetType(DataOfferType)),  _
         System.Xml.Serialization.XmlElementAttribute("BundledOffer", GetType(BundledOfferType))>  _
        Public Property Items() As OfferType()
            Get
                Return Me.itemsField
            End Get
            Set
                Me.itemsField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute("Discount")>  _
        Public Property Discount() As DiscountType()
            Get
                Return Me.discountField
            End Get
            Set
                Me.discountField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute("Subscriber")>  _
        Public Property Subscriber() As CableServiceEnum()
            Get
                Return Me.subscriberField
            End Get
            Set
                Me.subscriberField = value
            End Set
        End Property
        
        Public Property CustomerAuthFieldDefinition() As CustomerAuthFieldDefinitionType
            Get
                Return Me.customerAuthFieldDefinitionField
            End Get
            Set
                Me.customerAuthFieldDefinitionField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Written as an attribute on the entry element; the same MSOID attribute appears on
        ''' QueryOffersResubmit and CancelOrder.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property MSOID() As Integer
            Get
                Return Me.mSOIDField
            End Get
            Set
                Me.mSOIDField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property Name() As String
            Get
                Return Me.nameField
            End Get
            Set
                Me.nameField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Declared with the schema type anyURI but held as a plain String; this class does no
        ''' conversion to a Uri or format check.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute(DataType:="anyURI")>  _
        Public Property URL() As String
            Get
                Return Me.uRLField
            End Get
            Set
                Me.uRLField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property Phone() As String
            Get
                Return Me.phoneField
            End Get
            Set
                Me.phoneField = value
            End Set
        End Property
        
        ''' <summary>
        ''' DefaultValue makes the serializer compare the current value with "en-us" and skip the
        ''' attribute when they are equal; it must match the string assigned in the constructor, or
        ''' an untouched instance would start writing the attribute.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute(DataType:="language"),  _
         System.ComponentModel.DefaultValueAttribute("en-us")>  _
        Public Property Language() As String
            Get
                Return Me.languageField
            End Get
            Set
                Me.languageField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property AddressID() As String
            Get
                Return Me.addressIDField
            End Get
            Set
                Me.addressIDField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property NumberPortable() As Boolean
            Get
                Return Me.numberPortableField
            End Get
            Set
                Me.numberPortableField = value
            End Set
        End Property
        
        ''' <summary>
        ''' This flag gates an XML attribute rather than an element: with it False the
        ''' NumberPortable attribute is omitted, and after reading it is True only if the attribute
        ''' was present.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property NumberPortableSpecified() As Boolean
            Get
                Return Me.numberPortableFieldSpecified
            End Get
            Set(value As Boolean)
                Me.numberPortableFieldSpecified = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Status carrier used by each response in this file and by each MSOOffersResponseType entry:
    ''' Code travels as an XML attribute and Value as the element's text content. Code has no
    ''' Specified flag, so it is always written, as 0 when unset.
    ''' </summary>
    <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.go2broadband.com/V4.1"),  _
     Serializable(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class Result
        
        Private codeField As Integer
        
        Private valueField As String
        
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property Code() As Integer
            Get
                Return Me.codeField
            End Get
            Set
                Me.codeField = value
            End Set
        End Property
        
        ''' <summary>
        ''' XmlText means no child element named Value exists; the text inside the status element
        ''' becomes this string, and Nothing writes the element with no text.
        ''' </summary>
        <System.Xml.Serialization.XmlTextAttribute()>  _
        Public Property Value() As String
            Get
                Return Me.valueField
            End Get
            Set
                Me.valueField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Holds an address split into components, each a String written as its own child element in
    ''' declaration order. Any component left Nothing is omitted, and nothing in the class
    ''' validates, normalizes or recombines the parts.
    ''' </summary>
    <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.go2broadband.com/V4.1"),  _
     Serializable(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class ParsedUSAddressType
        
        Private predirField As String
        
        Private primRangeField As String
        
        Private primNameField As String
        
        Private suffixField As String
        
        Private postdirField As String
        
        Private unitDesigField As String
        
        Private secRangeField As String
        
        Private cityField As String
        
        Private stateField As String
        
        ''' <summary>
        ''' Zip and Zip4 are separate Strings, so they stay as text and keep leading zeros; a value
        ''' such as 01234 is sent unchanged rather than as a number.
        ''' </summary>
        Private zipField As String
        
        Private zip4Field As String
        
        Public Property Predir() As String
            Get
                Return Me.predirField
            End Get
            Set
                Me.predirField = value
            End Set
        End Property
        
        Public Property PrimRange() As String
            Get
                Return Me.primRangeField
            End Get
            Set
                Me.primRangeField = value
            End Set
        End Property
        
        Public Property PrimName() As String
            Get
                Return Me.primNameField
            End Get
            Set
                Me.primNameField = value
            End Set
        End Property
        
        Public Property Suffix() As String
            Get
                Return Me.suffixField
            End Get
            Set
                Me.suffixField = value
            End Set
        End Property
        
        Public Property Postdir() As String
            Get
                Return Me.postdirField
            End Get
            Set
                Me.postdirField = value
            End Set
        End Property
        
        Public Property UnitDesig() As String
            Get
                Return Me.unitDesigField
            End Get
            Set
                Me.unitDesigField = value
            End Set
        End Property
        
        Public Property SecRange() As String
            Get
                Return Me.secRangeField
            End Get
            Set
                Me.secRangeField = value
            End Set
        End Property
        
        Public Property City() As String
            Get
                Return Me.cityField
            End Get
            Set
                Me.cityField = value
            End Set
        End Property
        
        Public Property State() As String
            Get
                Return Me.stateField
            End Get
            Set
                Me.stateField = value
            End Set
        End Property
        
        Public Property Zip() As String
            Get
                Return Me.zipField
            End Get
            Set
                Me.zipField = value
            End Set
        End Property
        
        Public Property Zip4() As String
            Get
                Return Me.zip4Field
            End Get
            Set
                Me.zip4Field = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Carries only a MoveDate attribute held as a String, so no date parsing or format check
    ''' happens here; the text passes through as given, and Nothing omits the attribute.
    ''' </summary>
    <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.go2broadband.com/V4.1"),  _
     Serializable(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class NewCustomerType
        
        Private moveDateField As String
        
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property MoveDate() As String
            Get
                Return Me.moveDateField
            End Get
            Set
                Me.moveDateField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' AnonymousType means the schema declares this type inline within an element rather than as a
    ''' named type. It is the top of the query reply nesting: the overall Result, the parsed
    ''' address, the MSOOffersResponse entries, and a TrackingID attribute.
    ''' </summary>
    <System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, Namespace:="http://www.go2broadband.com/V4.1"),  _
     Serializable(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class QueryOffersResponse
        
        ''' <summary>
        ''' Overall status of the query, distinct from the per-entry MSOOffersResult on each
        ''' MSOOffersResponseType.
        ''' </summary>
        Private queryOffersResultField As Result
        
        ''' <summary>
        ''' The parsed form of the address; Nothing omits the element and leaves the property
        ''' Nothing when absent on reading.
        ''' </summary>
        Private addressField As ParsedUSAddressType
        
        ''' <summary>
        ''' Flattened into repeated MSOOffersResponse child elements directly under this element; a
        ''' Nothing array writes none.
        ''' </summary>
        Private mSOOffersResponseField() As MSOOffersResponseType
        
        ''' <summary>
        ''' An Integer attribute with no Specified flag, so it is always written, as 0 when unset;
        ''' the same attribute appears on QueryOffersResubmit, CancelOrder and their responses.
        ''' </summary>
        Private trackingIDField As Integer
        
        Public Property QueryOffersResult() As Result
            Get
                Return Me.queryOffersResultField
            End Get
            Set
                Me.queryOffersResultField = value
            End Set
        End Property
        
        Public Property Address() As ParsedUSAddressType
            Get
                Return Me.addressField
            End Get
            Set
                Me.addressField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute("MSOOffersResponse")>  _
        Public Property MSOOffersResponse() As MSOOffersResponseType()
            Get
                Return Me.mSOOffersResponseField
            End Get
            Set
                Me.mSOOffersResponseField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property TrackingID() As Integer
            Get
                Return Me.trackingIDField
            End Get
            Set
                Me.trackingIDField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Carries three attributes and no child elements: TrackingID, MSOID and AddressID, the same
    ''' three that appear across the query reply. The two Integers are always written, 0 when unset,
    ''' while AddressID is omitted when Nothing.
    ''' </summary>
    <System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, Namespace:="http://www.go2broadband.com/V4.1"),  _
     Serializable(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class QueryOffersResubmit
        
        Private trackingIDField As Integer
        
        Private mSOIDField As Integer
        
        Private addressIDField As String
        
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property TrackingID() As Integer
            Get
                Return Me.trackingIDField
            End Get
            Set
                Me.trackingIDField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property MSOID() As Integer
            Get
                Return Me.mSOIDField
            End Get
            Set
                Me.mSOIDField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property AddressID() As String
            Get
                Return Me.addressIDField
            End Get
            Set
                Me.addressIDField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Mirrors MSOOffersResponseType for a single entry but has no AddressSuggestion,
    ''' CustomerAuthFieldDefinition or NumberPortable, and adds TrackingID. Its Language has no
    ''' DefaultValue and no constructor seed, so it stays Nothing unless the message carries it and
    ''' is omitted when unset, unlike MSOOffersResponseType where it falls back to "en-us".
    ''' </summary>
    <System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, Namespace:="http://www.go2broadband.com/V4.1"),  _
     Serializable(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class QueryOffersResubmitResponse
        
        ''' <summary>
        ''' Status for the resubmitted query, using the same Code attribute and text layout as every
        ''' other Result.
        ''' </summary>
        Private queryOffersResubmitResultField As Result
        
        Private itemsField() As OfferType
        
        Private discountField() As DiscountType
        
        Private subscriberField() As CableServiceEnum
        
        Private trackingIDField As Integer
        
        Private mSOIDField As Integer
        
        Private addressIDField As String
        
        Private nameField As String
        
        Private uRLField As String
        
        Private phoneField As String
        
        Private languageField As String
        
        Public Property QueryOffersResubmitResult() As Result
            Get
                Return Me.queryOffersResubmitResultField
            End Get
            Set
                Me.queryOffersResubmitResultField = value
            End Set
        End Property
        
        ''' <summary>
        ''' The same five element-to-type mappings as MSOOffersResponseType.Items, so offers are
        ''' read and written under the same element names in both responses.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("VoiceOffer", GetType(VoiceOfferType)),  _
         System.Xml.Serialization.XmlElementAttribute("VideoOffer", GetType(VideoOfferType)),  _
         System.Xml.Serialization.XmlElementAttribute("BundledOffer", GetType(BundledOfferType)),  _
         System.Xml.Serialization.XmlElementAttribute("WirelessVoiceOffer", GetType(WirelessVoiceOfferType)),  _
         System.Xml.Serialization.XmlElementAttribute("DataOffer", GetType(DataOfferType))>  _
        Public Property Items() As OfferType()
            Get
                Return Me.itemsField
            End Get
            Set
                Me.itemsField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute("Discount")>  _
        Public Property Discount() As DiscountType()
            Get
                Return Me.discountField
            End Get
            Set
                Me.discountField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Repeated Subscriber elements, each one enum value, written without a wrapper element.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("Subscriber")>  _
        Public Property Subscriber() As CableServiceEnum()
            Get
                Return Me.subscriberField
            End Get
            Set
                Me.subscriberField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property TrackingID() As Integer
            Get
                Return Me.trackingIDField
            End Get
            Set
                Me.trackingIDField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property MSOID() As Integer
            Get
                Return Me.mSOIDField
            End Get
            Set
                Me.mSOIDField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property AddressID() As String
            Get
                Return Me.addressIDField
            End Get
            Set
                Me.addressIDField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property Name() As String
            Get
                Return Me.nameField
            End Get
            Set
                Me.nameField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlAttributeAttribute(DataType:="anyURI")>  _
        Public Property URL() As String
            Get
                Return Me.uRLField
            End Get
            Set
                Me.uRLField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property Phone() As String
            Get
                Return Me.phoneField
            End Get
            Set
                Me.phoneField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Held as a plain String with the schema type language; with no default here, Nothing
        ''' omits the attribute entirely.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute(DataType:="language")>  _
        Public Property Language() As String
            Get
                Return Me.languageField
            End Get
            Set
                Me.languageField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Cancellation message carried entirely in attributes. TrackingID and MSOID are Integers and
    ''' always written, 0 when unset; OrderConfirmationID, AffiliateOrderID and AddressID are
    ''' Strings omitted when Nothing.
    ''' </summary>
    <System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, Namespace:="http://www.go2broadband.com/V4.1"),  _
     Serializable(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class CancelOrder
        
        Private trackingIDField As Integer
        
        Private mSOIDField As Integer
        
        Private orderConfirmationIDField As String
        
        ''' <summary>
        ''' An enum attribute with no Specified flag, so the serializer always includes it, written
        ''' by member name; leaving it unassigned does not omit it from the message.
        ''' </summary>
        Private reasonCodeField As CancellationReasonEnum
        
        ''' <summary>
        ''' Free-text identifier kept separate from OrderConfirmationID; the class does not require
        ''' either one to be set.
        ''' </summary>
        Private affiliateOrderIDField As String
        
        Private addressIDField As String
        
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property TrackingID() As Integer
            Get
                Return Me.trackingIDField
            End Get
            Set
                Me.trackingIDField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property MSOID() As Integer
            Get
                Return Me.mSOIDField
            End Get
            Set
                Me.mSOIDField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property OrderConfirmationID() As String
            Get
                Return Me.orderConfirmationIDField
            End Get
            Set
                Me.orderConfirmationIDField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property ReasonCode() As CancellationReasonEnum
            Get
                Return Me.reasonCodeField
            End Get
            Set
                Me.reasonCodeField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property AffiliateOrderID() As String
            Get
                Return Me.affiliateOrderIDField
            End Get
            Set
                Me.affiliateOrderIDField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property AddressID() As String
            Get
                Return Me.addressIDField
            End Get
            Set
                Me.addressIDField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Cancellation reply: a status Result, an optional confirmation object, and the TrackingID,
    ''' MSOID and AddressID attributes that also appear on CancelOrder.
    ''' </summary>
    <System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, Namespace:="http://www.go2broadband.com/V4.1"),  _
     Serializable(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class CancelOrderResponse
        
        Private cancelOrderResultField As Result
        
        ''' <summary>
        ''' A reference member left Nothing when the reply has no confirmation element, so read it
        ''' only after a null check and after inspecting CancelOrderResult.
        ''' </summary>
        Private cancelOrderConfirmationField As CancelOrderConfirmationType
        
        ''' <summary>
        ''' Always written as an attribute, 0 when unset, like the TrackingID on the other messages
        ''' in this file.
        ''' </summary>
        Private trackingIDField As Integer
        
        Private mSOIDField As Integer
        
        Private addressIDField As String
        
        Public Property CancelOrderResult() As Result
            Get
                Return Me.cancelOrderResultField
            End Get
            Set
                Me.cancelOrderResultField = value
            End Set
        End Property
        
        Public Property CancelOrderConfirmation() As CancelOrderConfirmationType
            Get
                Return Me.cancelOrderConfirmationField
            End Get
            Set
                Me.cancelOrderConfirmationField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property TrackingID() As Integer
            Get
                Return Me.trackingIDField
            End Get
            Set
                Me.trackingIDField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property MSOID() As Integer
            Get
                Return Me.mSOIDField
            End Get
            Set
                Me.mSOIDField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property AddressID() As String
            Get
                Return Me.addressIDField
            End Get
            Set
                Me.addressIDField = value
            End Set
        End Property
    End Class
    
End Namespace
