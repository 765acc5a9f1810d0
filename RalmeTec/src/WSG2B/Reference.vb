' Defines the data classes that System.Xml.Serialization.XmlSerializer maps to and from XML for
' eligibility results, install windows, order confirmations, customer hardware, card payment, US
' addresses, offer orders with their customizations, cancellations, authentication field
' definitions, discounts and wireless voice plan details. The classes hold no logic: each public
' property reads or writes one private backing field, and the attributes on the properties decide
' whether a value travels as an XML attribute, a child element, a run of repeated elements or
' element text. Data nests downward: an offer order holds customizations whose items are numbers,
' selections or text answers, a confirmation holds install windows, a card holds a billing
' address, and a wireless plan holds price and detail objects. Value-type members paired with a
' ...Specified flag are written only while that flag is True, so code building one of these
' objects must set both the value and its flag.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Xml.Serialization

Namespace WSG2B
    
    ''' <summary>
    ''' Holds an account number, billing cycle, deposit amount and credit class, all written as
    ''' attributes of a single element with no children; the XmlType namespace qualifies the
    ''' element, while the attributes stay unqualified. Serializable also lets runtime formatters
    ''' copy the object, DebuggerStepThrough makes the debugger step over the accessors, and
    ''' DesignerCategory("code") keeps the IDE from opening the class in a designer.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.go2broadband.com/V4.1")>  _
    Public Class EligibilityType
        
        Private accountNumberField As String
        
        ''' <summary>
        ''' Starts at 0, which on its own cannot be told apart from a cycle that was really sent;
        ''' billingCycleFieldSpecified records which case applies.
        ''' </summary>
        Private billingCycleField As Integer
        
        ''' <summary>
        ''' XmlSerializer sets this True when it reads a BillingCycle attribute and, on writing,
        ''' emits BillingCycle only while it is True.
        ''' </summary>
        Private billingCycleFieldSpecified As Boolean
        
        Private depositAmountField As Decimal
        
        Private depositAmountFieldSpecified As Boolean
        
        Private creditClassField As String
        
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property AccountNumber() As String
            Get
                Return Me.accountNumberField
            End Get
            Set
                Me.accountNumberField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Assigning BillingCycle does not touch BillingCycleSpecified: BillingCycle = 15 with the
        ''' flag still False produces XML with no BillingCycle attribute at all.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property BillingCycle() As Integer
            Get
                Return Me.billingCycleField
            End Get
            Set
                Me.billingCycleField = value
            End Set
        End Property
        
        ''' <summary>
        ''' XmlIgnore keeps the flag itself out of the XML; the serializer finds it by the name
        ''' BillingCycle plus the suffix Specified, so renaming either property alone breaks the
        ''' pairing.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property BillingCycleSpecified() As Boolean
            Get
                Return Me.billingCycleFieldSpecified
            End Get
            Set
                Me.billingCycleFieldSpecified = value
            End Set
        End Property
        
        ''' <summary>
        ''' Formatted through XmlConvert, so the text uses a period whatever the current culture,
        ''' and the decimal's scale is kept, e.g. 150.00 is written as 150.00; written only while
        ''' DepositAmountSpecified is True.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property DepositAmount() As Decimal
            Get
                Return Me.depositAmountField
            End Get
            Set
                Me.depositAmountField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property DepositAmountSpecified() As Boolean
            Get
                Return Me.depositAmountFieldSpecified
            End Get
            Set
                Me.depositAmountFieldSpecified = value
            End Set
        End Property
        
        ''' <summary>
        ''' Reference-type attributes need no Specified flag: a Nothing value simply leaves the
        ''' CreditClass attribute out, and reading XML without it leaves the property Nothing.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property CreditClass() As String
            Get
                Return Me.creditClassField
            End Get
            Set
                Me.creditClassField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Describes one install window by four string attributes; inside ConfirmationType it is
    ''' repeated once per window. The date and both times are plain strings, so the serializer
    ''' passes them through unparsed and unchecked, and any date or time arithmetic has to parse
    ''' them first.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.go2broadband.com/V4.1")>  _
    Public Class InstallWindowType
        
        Private installWindowIDField As String
        
        Private dateField As String
        
        Private startTimeField As String
        
        Private endTimeField As String
        
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property InstallWindowID() As String
            Get
                Return Me.installWindowIDField
            End Get
            Set
                Me.installWindowIDField = value
            End Set
        End Property
        
        ''' <summary>
        ''' The brackets only escape the Visual Basic keyword Date; the XML attribute still takes
        ''' its name, Date, from the property.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property [Date]() As String
            Get
                Return Me.dateField
            End Get
            Set
                Me.dateField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property StartTime() As String
            Get
                Return Me.startTimeField
            End Get
            Set
                Me.startTimeField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property EndTime() As String
            Get
                Return Me.endTimeField
            End Get
            Set
                Me.endTimeField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Pairs a list of InstallWindowType child elements with four string attributes; any attribute
    ''' whose property is Nothing is left out of the XML.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.go2broadband.com/V4.1")>  _
    Public Class ConfirmationType
        
        ''' <summary>
        ''' The getter returns this stored array itself rather than a copy of it, so changing an
        ''' element through InstallWindow changes this object.
        ''' </summary>
        Private installWindowField() As InstallWindowType
        
        Private offerIDField As String
        
        Private orderConfirmationIDField As String
        
        Private followUpMessageField As String
        
        Private serviceLineIDField As String
        
        ''' <summary>
        ''' Flattens the array: each entry becomes its own InstallWindow element directly under this
        ''' type's element, in array order, with no wrapping list element; a Nothing array writes
        ''' none.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("InstallWindow")>  _
        Public Property InstallWindow() As InstallWindowType()
            Get
                Return Me.installWindowField
            End Get
            Set
                Me.installWindowField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property OfferID() As String
            Get
                Return Me.offerIDField
            End Get
            Set
                Me.offerIDField = value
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
        Public Property FollowUpMessage() As String
            Get
                Return Me.followUpMessageField
            End Get
            Set
                Me.followUpMessageField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property ServiceLineID() As String
            Get
                Return Me.serviceLineIDField
            End Get
            Set
                Me.serviceLineIDField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Identifies one piece of hardware by category, MAC address and serial number, each written as
    ''' an attribute; only Category needs a Specified flag, because the other two are strings whose
    ''' Nothing already means absent.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.go2broadband.com/V4.1")>  _
    Public Class CustomerHardwareType
        
        ''' <summary>
        ''' An enum field defaults to its value 0, so without categoryFieldSpecified an unset
        ''' category would look like a chosen one; the flag separates the two.
        ''' </summary>
        Private categoryField As HardwareCategoryEnum
        
        Private categoryFieldSpecified As Boolean
        
        Private mACAddressField As String
        
        Private serialNumberField As String
        
        ''' <summary>
        ''' Written as the enum member's name, or its XmlEnum text if one is declared; on reading,
        ''' text that matches no member makes deserialization throw.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property Category() As HardwareCategoryEnum
            Get
                Return Me.categoryField
            End Get
            Set
                Me.categoryField = value
            End Set
        End Property
        
        ''' <summary>
        ''' XmlSerializer sets this True when a Category attribute is read; when building an object,
        ''' set it True next to Category or the category is not sent.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property CategorySpecified() As Boolean
            Get
                Return Me.categoryFieldSpecified
            End Get
            Set
                Me.categoryFieldSpecified = value
            End Set
        End Property
        
        ''' <summary>
        ''' Stored exactly as given; nothing in this class checks or normalises the address format.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property MACAddress() As String
            Get
                Return Me.mACAddressField
            End Get
            Set
                Me.mACAddressField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property SerialNumber() As String
            Get
                Return Me.serialNumberField
            End Get
            Set
                Me.serialNumberField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' No property here carries XmlAttribute, so every value, including the nested billing address,
    ''' is written as a child element named after its property, in declaration order: Name, Number,
    ''' Expiration, SecurityCode, BillingFullName, BillingPhone, BillingAddress. Reordering the
    ''' properties changes the XML produced.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.go2broadband.com/V4.1")>  _
    Public Class CreditCardType
        
        ''' <summary>
        ''' A value type with no Specified partner, so Name is written on every serialization; a
        ''' card whose Name was never set carries the enum's value 0, and serializing fails if the
        ''' enum defines no member for 0.
        ''' </summary>
        Private nameField As CreditCardEnum
        
        Private numberField As String
        
        Private expirationField As String
        
        Private securityCodeField As String
        
        Private billingFullNameField As String
        
        Private billingPhoneField As String
        
        ''' <summary>
        ''' Nothing leaves out the BillingAddress element. A USAddressSuggestionType may also be
        ''' stored here; the XmlInclude on UnparsedUSAddressType lets the serializer write it with
        ''' an xsi:type marker and its extra AddressID attribute.
        ''' </summary>
        Private billingAddressField As UnparsedUSAddressType
        
        Public Property Name() As CreditCardEnum
            Get
                Return Me.nameField
            End Get
            Set
                Me.nameField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Kept as a string, so leading zeros and any separators survive unchanged; this class does
        ''' not check the digits.
        ''' </summary>
        Public Property Number() As String
            Get
                Return Me.numberField
            End Get
            Set
                Me.numberField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Free text; the class imposes no date format on it.
        ''' </summary>
        Public Property Expiration() As String
            Get
                Return Me.expirationField
            End Get
            Set
                Me.expirationField = value
            End Set
        End Property
        
        Public Property SecurityCode() As String
            Get
                Return Me.securityCodeField
            End Get
            Set
                Me.securityCodeField = value
            End Set
        End Property
        
        Public Property BillingFullName() As String
            Get
                Return Me.billingFullNameField
            End Get
            Set
                Me.billingFullNameField = value
            End Set
        End Property
        
        Public Property BillingPhone() As String
            Get
                Return Me.billingPhoneField
            End Get
            Set
                Me.billingPhoneField = value
            End Set
        End Property
        
        Public Property BillingAddress() As UnparsedUSAddressType
            Get
                Return Me.billingAddressField
            End Get
            Set
                Me.billingAddressField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Holds a US address as six child elements. XmlInclude registers USAddressSuggestionType, so a
    ''' derived instance may sit wherever this type is declared, such as
    ''' CreditCardType.BillingAddress, and still round-trip as the derived type.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.go2broadband.com/V4.1"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(USAddressSuggestionType))>  _
    Public Class UnparsedUSAddressType
        
        ''' <summary>
        ''' The street line stays one string; nothing splits it into number and street name.
        ''' </summary>
        Private addressLineField As String
        
        Private suiteField As String
        
        Private cityField As String
        
        Private stateField As String
        
        ''' <summary>
        ''' Zip and Zip4 are strings, so leading zeros are kept: 01234 stays 01234, where an Integer
        ''' would read it back as 1234.
        ''' </summary>
        Private zipField As String
        
        Private zip4Field As String
        
        Public Property AddressLine() As String
            Get
                Return Me.addressLineField
            End Get
            Set
                Me.addressLineField = value
            End Set
        End Property
        
        Public Property Suite() As String
            Get
                Return Me.suiteField
            End Get
            Set
                Me.suiteField = value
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
    ''' Adds one AddressID attribute to the six inherited address elements. Placed where
    ''' UnparsedUSAddressType is declared, it is written with an xsi:type marker, and reading that
    ''' XML recreates this subclass rather than the base.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.go2broadband.com/V4.1")>  _
    Public Class USAddressSuggestionType
        Inherits UnparsedUSAddressType
        
        Private addressIDField As String
        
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
    ''' Carries only a DiscountID attribute; none of the amount, frequency or requirement data that
    ''' DiscountType holds travels with it.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.go2broadband.com/V4.1")>  _
    Public Class DiscountOrderType
        
        Private discountIDField As String
        
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property DiscountID() As String
            Get
                Return Me.discountIDField
            End Get
            Set
                Me.discountIDField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' One free-text answer: TextID travels as an attribute and Value as the element's text, e.g.
    ''' TextID "t1" with Value "Blue" is written as &lt;Text TextID="t1"&gt;Blue&lt;/Text&gt; when
    ''' used as a CustomizationOrderType item.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.go2broadband.com/V4.1")>  _
    Public Class InputTextOrderType
        
        Private textIDField As String
        
        Private valueField As String
        
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property TextID() As String
            Get
                Return Me.textIDField
            End Get
            Set
                Me.textIDField = value
            End Set
        End Property
        
        ''' <summary>
        ''' XmlText puts Value between the element's tags instead of in a child element; a Nothing
        ''' Value yields an element with no text.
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
    ''' Lists chosen IDs as repeated ChoiceID child elements, e.g. {"a", "b"} becomes
    ''' &lt;ChoiceID&gt;a&lt;/ChoiceID&gt;&lt;ChoiceID&gt;b&lt;/ChoiceID&gt;; array order is kept
    ''' and duplicates are written as given.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.go2broadband.com/V4.1")>  _
    Public Class SelectionOrderType
        
        Private choiceIDField() As String
        
        <System.Xml.Serialization.XmlElementAttribute("ChoiceID")>  _
        Public Property ChoiceID() As String()
            Get
                Return Me.choiceIDField
            End Get
            Set
                Me.choiceIDField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Answers one customization, named by the CustomizationID attribute, with a mixed list of
    ''' items whose element names tell which kind each entry is.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.go2broadband.com/V4.1")>  _
    Public Class CustomizationOrderType
        
        ''' <summary>
        ''' Typed Object because one array holds values of three kinds; entries appear in the same
        ''' order as their elements in the XML.
        ''' </summary>
        Private itemsField() As Object
        
        Private customizationIDField As String
        
        ''' <summary>
        ''' The three XmlElement attributes map each type to an element name: an Integer entry is
        ''' written as &lt;Number&gt;, a SelectionOrderType as &lt;Selection&gt;, an
        ''' InputTextOrderType as &lt;Text&gt;, and on reading the element name picks the type. An
        ''' entry of any other type, even a Long or a String, makes serialization throw, so code
        ''' filling Items must use exactly these types, and code reading it must test each entry
        ''' with TypeOf.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("Number", GetType(Integer)),  _
         System.Xml.Serialization.XmlElementAttribute("Selection", GetType(SelectionOrderType)),  _
         System.Xml.Serialization.XmlElementAttribute("Text", GetType(InputTextOrderType))>  _
        Public Property Items() As Object()
            Get
                Return Me.itemsField
            End Get
            Set
                Me.itemsField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property CustomizationID() As String
            Get
                Return Me.customizationIDField
            End Get
            Set
                Me.customizationIDField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Orders one offer: its customizations go out as repeated Customization child elements, while
    ''' OfferID, Version and the three affiliate fields go out as attributes.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.go2broadband.com/V4.1")>  _
    Public Class OfferOrderType
        
        Private customizationField() As CustomizationOrderType
        
        Private offerIDField As String
        
        ''' <summary>
        ''' A Decimal with no Specified partner, so Version is written every time, as 0 when never
        ''' set.
        ''' </summary>
        Private versionField As Decimal
        
        Private affiliateOrderIDField As String
        
        Private affiliateLineIDField As String
        
        ''' <summary>
        ''' Starts False to match the DefaultValue(false) on AffiliateInstall. The serializer skips
        ''' an attribute whose value equals its DefaultValue, so AffiliateInstall appears only when
        ''' True, and a missing attribute reads back as this initial False.
        ''' </summary>
        Private affiliateInstallField As Boolean = false
        
        ''' <summary>
        ''' Flattened like the other arrays: one Customization element per entry, in array order,
        ''' none when Nothing.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("Customization")>  _
        Public Property Customization() As CustomizationOrderType()
            Get
                Return Me.customizationField
            End Get
            Set
                Me.customizationField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property OfferID() As String
            Get
                Return Me.offerIDField
            End Get
            Set
                Me.offerIDField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property Version() As Decimal
            Get
                Return Me.versionField
            End Get
            Set
                Me.versionField = value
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
        Public Property AffiliateLineID() As String
            Get
                Return Me.affiliateLineIDField
            End Get
            Set
                Me.affiliateLineIDField = value
            End Set
        End Property
        
        ''' <summary>
        ''' The initializer and DefaultValue must agree. With DefaultValue(true) but the field still
        ''' starting False, a True value would be omitted on writing and come back as False on
        ''' reading.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute(),  _
         System.ComponentModel.DefaultValueAttribute(false)>  _
        Public Property AffiliateInstall() As Boolean
            Get
                Return Me.affiliateInstallField
            End Get
            Set
                Me.affiliateInstallField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Two string attributes and nothing else; each is left out of the XML while its property is
    ''' Nothing.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.go2broadband.com/V4.1")>  _
    Public Class CancelOrderConfirmationType
        
        Private cancelOrderConfirmationIDField As String
        
        Private followUpMessageField As String
        
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property CancelOrderConfirmationID() As String
            Get
                Return Me.cancelOrderConfirmationIDField
            End Get
            Set
                Me.cancelOrderConfirmationIDField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property FollowUpMessage() As String
            Get
                Return Me.followUpMessageField
            End Get
            Set
                Me.followUpMessageField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Describes one custom entry of AuthFieldDefinitionType by six attributes. The two Boolean
    ''' attributes and the Integer have no Specified partner, so they are always written, as false
    ''' or 0 when unset.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.go2broadband.com/V4.1")>  _
    Public Class AuthFieldType
        
        Private authFieldIDField As String
        
        Private nameField As String
        
        Private privateField As Boolean
        
        Private booleanField As Boolean
        
        Private maxLenField As Integer
        
        Private descriptionField As String
        
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property AuthFieldID() As String
            Get
                Return Me.authFieldIDField
            End Get
            Set
                Me.authFieldIDField = value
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
        ''' The brackets escape the Visual Basic keywords Private and Boolean; the XML attributes
        ''' are still named Private and Boolean.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property [Private]() As Boolean
            Get
                Return Me.privateField
            End Get
            Set
                Me.privateField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property [Boolean]() As Boolean
            Get
                Return Me.booleanField
            End Get
            Set
                Me.booleanField = value
            End Set
        End Property
        
        ''' <summary>
        ''' An unset MaxLen is written as MaxLen="0", which a reader cannot tell apart from an
        ''' explicit 0.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property MaxLen() As Integer
            Get
                Return Me.maxLenField
            End Get
            Set
                Me.maxLenField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property Description() As String
            Get
                Return Me.descriptionField
            End Get
            Set
                Me.descriptionField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Combines two flattened lists: StandardAuthField entries taken from an enum and
    ''' CustomAuthField entries described by AuthFieldType. Following declaration order, the
    ''' serializer writes all StandardAuthField elements before any CustomAuthField element.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.go2broadband.com/V4.1")>  _
    Public Class AuthFieldDefinitionType
        
        Private standardAuthFieldField() As StandardAuthFieldEnum
        
        Private customAuthFieldField() As AuthFieldType
        
        ''' <summary>
        ''' Each enum entry becomes an element whose text is the member's name, or its XmlEnum text
        ''' if one is declared; text matching no member makes reading throw.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("StandardAuthField")>  _
        Public Property StandardAuthField() As StandardAuthFieldEnum()
            Get
                Return Me.standardAuthFieldField
            End Get
            Set
                Me.standardAuthFieldField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute("CustomAuthField")>  _
        Public Property CustomAuthField() As AuthFieldType()
            Get
                Return Me.customAuthFieldField
            End Get
            Set
                Me.customAuthFieldField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Keeps two separate definition lists, NewCustomer and ExistingCustomer, each a run of
    ''' AuthFieldDefinitionType elements; either list is left out when Nothing.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.go2broadband.com/V4.1")>  _
    Public Class CustomerAuthFieldDefinitionType
        
        Private newCustomerField() As AuthFieldDefinitionType
        
        Private existingCustomerField() As AuthFieldDefinitionType
        
        <System.Xml.Serialization.XmlElementAttribute("NewCustomer")>  _
        Public Property NewCustomer() As AuthFieldDefinitionType()
            Get
                Return Me.newCustomerField
            End Get
            Set
                Me.newCustomerField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute("ExistingCustomer")>  _
        Public Property ExistingCustomer() As AuthFieldDefinitionType()
            Get
                Return Me.existingCustomerField
            End Get
            Set
                Me.existingCustomerField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Describes one discount: Requires is written as repeated child elements of OfferTypeEnum,
    ''' while the ID, offer type, frequency, amount, description and offer ID are all attributes.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.go2broadband.com/V4.1")>  _
    Public Class DiscountType
        
        ''' <summary>
        ''' The getter returns this stored array itself; Nothing or an empty array writes no
        ''' Requires elements.
        ''' </summary>
        Private requiresField() As OfferTypeEnum
        
        Private discountIDField As String
        
        ''' <summary>
        ''' Both enum fields lack Specified partners, so OfferType and Frequency are always written,
        ''' carrying the enum's value 0 when never set.
        ''' </summary>
        Private offerTypeField As OfferTypeEnum
        
        Private frequencyField As PriceFrequencyEnum
        
        Private amountField As Decimal
        
        Private descriptionField As String
        
        Private offerIDField As String
        
        <System.Xml.Serialization.XmlElementAttribute("Requires")>  _
        Public Property Requires() As OfferTypeEnum()
            Get
                Return Me.requiresField
            End Get
            Set
                Me.requiresField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property DiscountID() As String
            Get
                Return Me.discountIDField
            End Get
            Set
                Me.discountIDField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property OfferType() As OfferTypeEnum
            Get
                Return Me.offerTypeField
            End Get
            Set
                Me.offerTypeField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property Frequency() As PriceFrequencyEnum
            Get
                Return Me.frequencyField
            End Get
            Set
                Me.frequencyField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Always written, as 0 when unset; the decimal's scale is kept, so 5.50 is written as 5.50
        ''' rather than 5.5.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property Amount() As Decimal
            Get
                Return Me.amountField
            End Get
            Set
                Me.amountField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property Description() As String
            Get
                Return Me.descriptionField
            End Get
            Set
                Me.descriptionField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property OfferID() As String
            Get
                Return Me.offerIDField
            End Get
            Set
                Me.offerIDField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Describes a wireless voice plan almost entirely through child elements; only ServiceLineID
    ''' is an attribute. Minute allowances are strings, the voice mail price uses PriceType, and
    ''' three features use DetailType. RoamingCharge and the five Includes Booleans each pair with a
    ''' Specified flag, so an unset value is left out rather than sent as 0 or false.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.go2broadband.com/V4.1")>  _
    Public Class WirelessVoiceExtensionType
        
        ''' <summary>
        ''' Minute values are strings, so the serializer passes any text through unchanged;
        ''' arithmetic on them needs parsing first.
        ''' </summary>
        Private anytimeMinutesField As String
        
        Private offPeakMinutesField As String
        
        Private weekendMinutesField As String
        
        Private mobileMinutesField As String
        
        Private longDistanceMinutesField As String
        
        Private peakPeriodField As String
        
        ''' <summary>
        ''' Unlike RoamingCharge, AdditionalMinutes has no Specified partner, so it is always
        ''' written, as 0 when unset.
        ''' </summary>
        Private additionalMinutesField As Decimal
        
        Private roamingChargeField As Decimal
        
        ''' <summary>
        ''' RoamingCharge is written only while this is True, and reading a RoamingCharge element
        ''' sets it True.
        ''' </summary>
        Private roamingChargeFieldSpecified As Boolean
        
        ''' <summary>
        ''' Nothing leaves out the VoiceMailPrice element; when set, its frequency, description and
        ''' display flag become attributes and the amount becomes the element text.
        ''' </summary>
        Private voiceMailPriceField As PriceType
        
        ''' <summary>
        ''' Each Includes Boolean with its Specified flag gives three states: element omitted (flag
        ''' False), &lt;IncludesCallerID&gt;false&lt;/IncludesCallerID&gt;, or the same element with
        ''' true.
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
        ''' The three DetailType fields each pair an Included attribute with text; a Nothing field
        ''' leaves its element out.
        ''' </summary>
        Private internetAccessField As DetailType
        
        Private textMessagingField As DetailType
        
        Private directoryAssistanceField As DetailType
        
        Private requirementsField As String
        
        Private serviceLineIDField As String
        
        ''' <summary>
        ''' Elements are written in declaration order, from AnytimeMinutes through Requirements, so
        ''' moving a property changes the XML produced.
        ''' </summary>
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
        
        ''' <summary>
        ''' The only member of this class written as an attribute; it is omitted while Nothing.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property ServiceLineID() As String
            Get
                Return Me.serviceLineIDField
            End Get
            Set
                Me.serviceLineIDField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Prices are written as an element whose text is the decimal amount and whose attributes carry
    ''' frequency, description and an optional display flag. For example, Value 4.99 becomes the
    ''' text 4.99, and Display="true" is added only when DisplaySpecified is True.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.go2broadband.com/V4.1")>  _
    Public Class PriceType
        
        ''' <summary>
        ''' No Specified partner, so Frequency is always written, with the enum's value 0 when never
        ''' set.
        ''' </summary>
        Private frequencyField As PriceFrequencyEnum
        
        Private descriptionField As String
        
        Private displayField As Boolean
        
        Private displayFieldSpecified As Boolean
        
        Private valueField As Decimal
        
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property Frequency() As PriceFrequencyEnum
            Get
                Return Me.frequencyField
            End Get
            Set
                Me.frequencyField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property Description() As String
            Get
                Return Me.descriptionField
            End Get
            Set
                Me.descriptionField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property Display() As Boolean
            Get
                Return Me.displayField
            End Get
            Set
                Me.displayField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Without this flag an unset Display could not be told apart from an explicit false; set
        ''' it True to send Display at all.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property DisplaySpecified() As Boolean
            Get
                Return Me.displayFieldSpecified
            End Get
            Set
                Me.displayFieldSpecified = value
            End Set
        End Property
        
        ''' <summary>
        ''' Read back by parsing the element text with XmlConvert, so text that is not a valid
        ''' decimal makes deserialization fail.
        ''' </summary>
        <System.Xml.Serialization.XmlTextAttribute()>  _
        Public Property Value() As Decimal
            Get
                Return Me.valueField
            End Get
            Set
                Me.valueField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Pairs an Included attribute with free text as element content; Included has no Specified
    ''' partner, so it is always written, as false when unset.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.go2broadband.com/V4.1")>  _
    Public Class DetailType
        
        Private includedField As Boolean
        
        Private valueField As String
        
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property Included() As Boolean
            Get
                Return Me.includedField
            End Get
            Set
                Me.includedField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Placed between the element's tags; a Nothing Value yields an element that has only the
        ''' Included attribute and no text.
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
    
End Namespace
