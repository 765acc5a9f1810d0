' Defines the data types that XmlSerializer reads and writes for an order and scheduling SOAP
' service, one class per complex type, each a set of private backing fields behind plain get/set
' properties with no logic of their own. All behaviour comes from the attributes: every class maps
' into one shared XML namespace, the header class travels in the SOAP Header, and the result
' classes nest inside each other. For example, AddOrderScheduleJobResult holds a Result plus three
' AddOrderScheduleSchedule slots, each slot holds a MultiCallResult, and that can hold a
' ResultExceptionInfo. Optional value-type elements are switched on and off by paired ...Specified
' flags, and AvailableNumbersCriteria chooses its single child element through a choice
' identifier, so callers must set those companion members together with the values they govern.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace WSCSG_Order
    
    ''' <summary>
    ''' Header type sent beside each call rather than inside it. Inheriting SoapHeader lets a web
    ''' service client attach an instance to a call so that it is written into the SOAP Header, and
    ''' inherited members such as MustUnderstand apply to it as well. XmlRoot with IsNullable false
    ''' lets it be written as a top-level element in the namespace without an xsi:nil form.
    ''' Serializable also permits runtime serialization, and DebuggerStepThrough makes the debugger
    ''' step over these accessors.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://rennotor.com/enterprise/billing/csg/orders"),  _
     System.Xml.Serialization.XmlRootAttribute([Namespace]:="http://rennotor.com/enterprise/billing/csg/orders", IsNullable:=false)>  _
    Public Class RennotorHeaderInfo
        Inherits System.Web.Services.Protocols.SoapHeader
        
        ''' <summary>
        ''' Guid is a value type with no ...Specified companion, so this element is written on every
        ''' send even if it was never assigned. Set it before each call whenever the receiver needs
        ''' a distinct value.
        ''' </summary>
        Private tranIdField As System.Guid
        
        ''' <summary>
        ''' Booleans go out as the text true or false. A flag left unset is sent as false, and the
        ''' receiver cannot tell that apart from a deliberate false.
        ''' </summary>
        Private logOnlyField As Boolean
        
        ''' <summary>
        ''' Like LogOnly, this is always serialized because it has no Specified twin, so leaving it
        ''' alone still sends an explicit false.
        ''' </summary>
        Private overrideCacheField As Boolean
        
        ''' <summary>
        ''' Enum member serialized by name. With no Specified flag the element is always written, so
        ''' an unset field still sends the enum's default value rather than being left out.
        ''' </summary>
        Private dataSourceOverrideField As DataSourceOverrideType
        
        ''' <summary>
        ''' Backing store for AnyAttr. Nothing until the serializer fills it on read or a caller
        ''' assigns it.
        ''' </summary>
        Private anyAttrField() As System.Xml.XmlAttribute
        
        Public Property TranId() As System.Guid
            Get
                Return Me.tranIdField
            End Get
            Set
                Me.tranIdField = value
            End Set
        End Property
        
        Public Property LogOnly() As Boolean
            Get
                Return Me.logOnlyField
            End Get
            Set
                Me.logOnlyField = value
            End Set
        End Property
        
        Public Property OverrideCache() As Boolean
            Get
                Return Me.overrideCacheField
            End Get
            Set
                Me.overrideCacheField = value
            End Set
        End Property
        
        Public Property DataSourceOverride() As DataSourceOverrideType
            Get
                Return Me.dataSourceOverrideField
            End Get
            Set
                Me.dataSourceOverrideField = value
            End Set
        End Property
        
        ''' <summary>
        ''' On deserialization XmlSerializer puts here every attribute on the header element that no
        ''' other member maps. On serialization it writes them back out, so unknown attributes
        ''' survive a read-then-send round trip. Nothing means no extra attributes are added.
        ''' </summary>
        <System.Xml.Serialization.XmlAnyAttributeAttribute()>  _
        Public Property AnyAttr() As System.Xml.XmlAttribute()
            Get
                Return Me.anyAttrField
            End Get
            Set
                Me.anyAttrField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Wraps a single BusinessUnit element so it can be passed as its own typed key. The class has
    ''' no root attribute, so it appears only nested inside another element.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://rennotor.com/enterprise/billing/csg/orders")>  _
    Public Class businessKey
        
        ''' <summary>
        ''' Holds digits as text. This class checks neither the format nor the sign of the value.
        ''' </summary>
        Private businessUnitField As String
        
        ''' <summary>
        ''' XmlSerializer maps integer-family XSD types such as nonNegativeInteger only onto String
        ''' members. That is why the number is carried as text, which also keeps values larger than
        ''' Long intact. Callers must still supply decimal digits themselves.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="nonNegativeInteger")>  _
        Public Property BusinessUnit() As String
            Get
                Return Me.businessUnitField
            End Get
            Set
                Me.businessUnitField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Same single-element key pattern as businessKey, but for a location. It carries only
    ''' LocationId, so any pairing with a business unit has to be done by whoever builds the
    ''' message.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://rennotor.com/enterprise/billing/csg/orders")>  _
    Public Class locationKey
        
        ''' <summary>
        ''' Text form of a non-negative integer. Assigning Nothing makes the serializer omit the
        ''' LocationId element entirely.
        ''' </summary>
        Private locationIdField As String
        
        ''' <summary>
        ''' As in businessKey, nonNegativeInteger forces a String member. Leading zeros or non-digit
        ''' text pass through this class unchecked.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="nonNegativeInteger")>  _
        Public Property LocationId() As String
            Get
                Return Me.locationIdField
            End Get
            Set
                Me.locationIdField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' One telephone number entry, used as the element type of
    ''' GetAvailableNumbersResult.TelephoneNumbers. Native and Preferred are value types without
    ''' Specified companions, so both are always serialized. When a response leaves either one out,
    ''' it reads back as False.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://rennotor.com/enterprise/billing/csg/orders")>  _
    Public Class TelephoneNumber
        
        ''' <summary>
        ''' Number is free text, so formatting such as separators is preserved exactly as supplied
        ''' or received.
        ''' </summary>
        Private numberField As String
        
        ''' <summary>
        ''' Always written; on read, a missing Native element leaves this False rather than
        ''' signalling absence.
        ''' </summary>
        Private nativeField As Boolean
        
        ''' <summary>
        ''' A Nothing value makes XmlSerializer omit the PortedType element instead of writing an
        ''' empty one, and an absent element reads back as Nothing.
        ''' </summary>
        Private portedTypeField As String
        
        ''' <summary>
        ''' Same omission rule as PortedType. An empty string, unlike Nothing, is still written as
        ''' an empty element.
        ''' </summary>
        Private inventoryTypeField As String
        
        ''' <summary>
        ''' Several TelephoneNumber entries in one array may all be True or all be False, because
        ''' nothing here enforces a single preferred number.
        ''' </summary>
        Private preferredField As Boolean
        
        Public Property Number() As String
            Get
                Return Me.numberField
            End Get
            Set
                Me.numberField = value
            End Set
        End Property
        
        Public Property Native() As Boolean
            Get
                Return Me.nativeField
            End Get
            Set
                Me.nativeField = value
            End Set
        End Property
        
        Public Property PortedType() As String
            Get
                Return Me.portedTypeField
            End Get
            Set
                Me.portedTypeField = value
            End Set
        End Property
        
        Public Property InventoryType() As String
            Get
                Return Me.inventoryTypeField
            End Get
            Set
                Me.inventoryTypeField = value
            End Set
        End Property
        
        Public Property Preferred() As Boolean
            Get
                Return Me.preferredField
            End Get
            Set
                Me.preferredField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Result of an available-numbers lookup. It carries BusinessUnit and LocationId as untyped
    ''' strings, unlike businessKey and locationKey, which declare them nonNegativeInteger, so the
    ''' XSD typing of those values differs between the two places.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://rennotor.com/enterprise/billing/csg/orders")>  _
    Public Class GetAvailableNumbersResult
        
        ''' <summary>
        ''' Plain string with no DataType, so any text is accepted on read.
        ''' </summary>
        Private businessUnitField As String
        
        Private locationIdField As String
        
        ''' <summary>
        ''' Backing array for TelephoneNumbers. It stays Nothing until it is assigned or filled by
        ''' deserialization.
        ''' </summary>
        Private telephoneNumbersField() As TelephoneNumber
        
        Public Property BusinessUnit() As String
            Get
                Return Me.businessUnitField
            End Get
            Set
                Me.businessUnitField = value
            End Set
        End Property
        
        Public Property LocationId() As String
            Get
                Return Me.locationIdField
            End Get
            Set
                Me.locationIdField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Flattened array: each TelephoneNumber is written as its own repeated sibling element
        ''' named TelephoneNumbers, with no wrapping container. For example, three numbers produce
        ''' three TelephoneNumbers elements directly under the result. When the array is Nothing, no
        ''' such elements are written.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("TelephoneNumbers")>  _
        Public Property TelephoneNumbers() As TelephoneNumber()
            Get
                Return Me.telephoneNumbersField
            End Get
            Set
                Me.telephoneNumbersField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Holds exactly one search criterion as an XSD choice: Item carries the value and
    ''' ItemElementName says which of the three element names to use. Both must be set together
    ''' before serializing, and both are filled together on read.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://rennotor.com/enterprise/billing/csg/orders")>  _
    Public Class AvailableNumbersCriteria
        
        ''' <summary>
        ''' Typed Object because the choice allows either a String or an
        ''' AvailableNumbersCriteriaAreaCodeExchange. Nothing at compile time restricts what is
        ''' stored here.
        ''' </summary>
        Private itemField As Object
        
        ''' <summary>
        ''' Backing field for the choice selector. Its enum's default member is what gets used if a
        ''' caller sets Item but never sets this.
        ''' </summary>
        Private itemElementNameField As ItemChoiceType
        
        ''' <summary>
        ''' Each XmlElement attribute pairs an element name with the runtime type it accepts:
        ''' TelephoneID and ReservationID both take a String, and AreaCodeExchange takes the nested
        ''' class. Because two names share the String type, the serializer cannot infer the name
        ''' from the value and relies on ItemElementName. For example, a String Item with
        ''' ItemElementName set to the ReservationID member writes a ReservationID element. A value
        ''' whose type does not fit the chosen name makes serialization throw an
        ''' InvalidOperationException.
        ''' </summary>
        <System.Xml.Serialization.XmlChoiceIdentifierAttribute("ItemElementName"),  _
         System.Xml.Serialization.XmlElementAttribute("TelephoneID", GetType(String)),  _
         System.Xml.Serialization.XmlElementAttribute("ReservationID", GetType(String)),  _
         System.Xml.Serialization.XmlElementAttribute("AreaCodeExchange", GetType(AvailableNumbersCriteriaAreaCodeExchange))>  _
        Public Property Item() As Object
            Get
                Return Me.itemField
            End Get
            Set
                Me.itemField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Never written as its own element; it exists only to steer the choice above. On read,
        ''' XmlSerializer sets it to the member that names the element it found. Readers should
        ''' switch on it rather than on Item's type, since a String alone cannot tell TelephoneID
        ''' from ReservationID.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property ItemElementName() As ItemChoiceType
            Get
                Return Me.itemElementNameField
            End Get
            Set
                Me.itemElementNameField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Anonymous XSD type: its schema definition sits inside the AreaCodeExchange choice element
    ''' rather than being a named type. It is therefore used only as that choice's content, holding
    ''' an area code and an exchange as two strings.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://rennotor.com/enterprise/billing/csg/orders")>  _
    Public Class AvailableNumbersCriteriaAreaCodeExchange
        
        ''' <summary>
        ''' Text, so any leading zeros survive serialization unchanged.
        ''' </summary>
        Private areaCodeField As String
        
        ''' <summary>
        ''' Serialized after AreaCode in declaration order. A Nothing value omits the Exchange
        ''' element while AreaCode can still be sent.
        ''' </summary>
        Private exchangeField As String
        
        Public Property AreaCode() As String
            Get
                Return Me.areaCodeField
            End Get
            Set
                Me.areaCodeField = value
            End Set
        End Property
        
        Public Property Exchange() As String
            Get
                Return Me.exchangeField
            End Get
            Set
                Me.exchangeField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Result for one scheduled job: an overall Result status plus up to three schedule slots. Each
    ''' slot is a separate AddOrderScheduleSchedule with its own MultiCallResult, so one slot can
    ''' report an exception while the others do not. Check Result and each non-Nothing slot
    ''' separately.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://rennotor.com/enterprise/billing/csg/orders")>  _
    Public Class AddOrderScheduleJobResult
        
        ''' <summary>
        ''' The property and its type share the name Result; in the As clause VB resolves the name
        ''' to the Result class.
        ''' </summary>
        Private resultField As Result
        
        ''' <summary>
        ''' Written as the JobID element, with the capitalisation taken from the property name,
        ''' which differs from the JobId spelling used in AddOrderSchedulesList.
        ''' </summary>
        Private jobIDField As String
        
        ''' <summary>
        ''' Sequence is text here and in Job and AddOrderJobResult, so any ordering between jobs is
        ''' the caller's concern, not a numeric field.
        ''' </summary>
        Private sequenceField As String
        
        ''' <summary>
        ''' Any slot left Nothing is omitted from the XML, and a missing slot reads back as Nothing.
        ''' Null-check all three before reading their members.
        ''' </summary>
        Private primaryScheduleField As AddOrderScheduleSchedule
        
        ''' <summary>
        ''' Independent of PrimarySchedule; a secondary slot can be present even when the primary is
        ''' Nothing, because the class links them in no way.
        ''' </summary>
        Private secondaryScheduleField As AddOrderScheduleSchedule
        
        ''' <summary>
        ''' Same omission rule as the other two slots.
        ''' </summary>
        Private tertiaryScheduleField As AddOrderScheduleSchedule
        
        Public Property Result() As Result
            Get
                Return Me.resultField
            End Get
            Set
                Me.resultField = value
            End Set
        End Property
        
        Public Property JobID() As String
            Get
                Return Me.jobIDField
            End Get
            Set
                Me.jobIDField = value
            End Set
        End Property
        
        Public Property Sequence() As String
            Get
                Return Me.sequenceField
            End Get
            Set
                Me.sequenceField = value
            End Set
        End Property
        
        Public Property PrimarySchedule() As AddOrderScheduleSchedule
            Get
                Return Me.primaryScheduleField
            End Get
            Set
                Me.primaryScheduleField = value
            End Set
        End Property
        
        Public Property SecondarySchedule() As AddOrderScheduleSchedule
            Get
                Return Me.secondaryScheduleField
            End Get
            Set
                Me.secondaryScheduleField = value
            End Set
        End Property
        
        Public Property TertiarySchedule() As AddOrderScheduleSchedule
            Get
                Return Me.tertiaryScheduleField
            End Get
            Set
                Me.tertiaryScheduleField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Common status block. ReturnCode and Type are enums, DateTime is a full xs:dateTime, and
    ''' failure detail is split between one ExceptionInfo and a repeated StatusMessages list, either
    ''' of which may be absent.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://rennotor.com/enterprise/billing/csg/orders")>  _
    Public Class Result
        
        ''' <summary>
        ''' No Specified flag, so a ReturnCode is written on every send even when left at the enum
        ''' default.
        ''' </summary>
        Private returnCodeField As ResultReturnCode
        
        ''' <summary>
        ''' Free text, omitted when Nothing.
        ''' </summary>
        Private referenceCodeField As String
        
        ''' <summary>
        ''' The property is named Type, and inside this class the name refers to this member. Code
        ''' needing System.Type here must qualify it fully.
        ''' </summary>
        Private typeField As ResultType
        
        Private descriptionField As String
        
        ''' <summary>
        ''' Backing value for DateTime; its value-type default is serialized when it is never set.
        ''' </summary>
        Private dateTimeField As Date
        
        Private sourceField As String
        
        Private serverField As String
        
        Private exceptionInfoField As ResultExceptionInfo
        
        Private statusMessagesField() As CsgStatusMessage
        
        Public Property ReturnCode() As ResultReturnCode
            Get
                Return Me.returnCodeField
            End Get
            Set
                Me.returnCodeField = value
            End Set
        End Property
        
        Public Property ReferenceCode() As String
            Get
                Return Me.referenceCodeField
            End Get
            Set
                Me.referenceCodeField = value
            End Set
        End Property
        
        Public Property Type() As ResultType
            Get
                Return Me.typeField
            End Get
            Set
                Me.typeField = value
            End Set
        End Property
        
        Public Property Description() As String
            Get
                Return Me.descriptionField
            End Get
            Set
                Me.descriptionField = value
            End Set
        End Property
        
        ''' <summary>
        ''' No DataType override, so unlike the xs:date members elsewhere this is written with both
        ''' date and time of day. The property name DateTime hides the structure name inside this
        ''' class, which is why the type is spelled Date.
        ''' </summary>
        Public Property DateTime() As Date
            Get
                Return Me.dateTimeField
            End Get
            Set
                Me.dateTimeField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Plain text; omitted when Nothing.
        ''' </summary>
        Public Property Source() As String
            Get
                Return Me.sourceField
            End Get
            Set
                Me.sourceField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Same omission rule as Source.
        ''' </summary>
        Public Property Server() As String
            Get
                Return Me.serverField
            End Get
            Set
                Me.serverField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Nothing when there is no exception detail. The element is then left out entirely rather
        ''' than sent empty.
        ''' </summary>
        Public Property ExceptionInfo() As ResultExceptionInfo
            Get
                Return Me.exceptionInfoField
            End Get
            Set
                Me.exceptionInfoField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Flattened like TelephoneNumbers: each status message becomes its own StatusMessages
        ''' element directly under Result. For example, two messages give two sibling StatusMessages
        ''' elements, and Nothing gives none.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("StatusMessages")>  _
        Public Property StatusMessages() As CsgStatusMessage()
            Get
                Return Me.statusMessagesField
            End Get
            Set
                Me.statusMessagesField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Exception detail as four strings. It is shared by Result and MultiCallResult, so changing
    ''' its members changes both XML shapes.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://rennotor.com/enterprise/billing/csg/orders")>  _
    Public Class ResultExceptionInfo
        
        ''' <summary>
        ''' Type and StackTrace here are plain string properties, unrelated to System.Exception
        ''' members of the same names, and hold only whatever text is sent.
        ''' </summary>
        Private typeField As String
        
        Private messageField As String
        
        Private stackTraceField As String
        
        Private codeField As String
        
        Public Property Type() As String
            Get
                Return Me.typeField
            End Get
            Set
                Me.typeField = value
            End Set
        End Property
        
        Public Property Message() As String
            Get
                Return Me.messageField
            End Get
            Set
                Me.messageField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Can hold long multi-line text; the serializer escapes markup characters on write and
        ''' restores them on read.
        ''' </summary>
        Public Property StackTrace() As String
            Get
                Return Me.stackTraceField
            End Get
            Set
                Me.stackTraceField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Code is text, so numeric-looking codes keep their exact formatting.
        ''' </summary>
        Public Property Code() As String
            Get
                Return Me.codeField
            End Get
            Set
                Me.codeField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Code and message pair, repeated in Result.StatusMessages. Both members are optional strings,
    ''' so either one can be absent in a given entry.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://rennotor.com/enterprise/billing/csg/orders")>  _
    Public Class CsgStatusMessage
        
        Private codeField As String
        
        Private messageField As String
        
        Public Property Code() As String
            Get
                Return Me.codeField
            End Get
            Set
                Me.codeField = value
            End Set
        End Property
        
        Public Property Message() As String
            Get
                Return Me.messageField
            End Get
            Set
                Me.messageField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' One schedule slot, used for the Primary, Secondary and Tertiary slots of
    ''' AddOrderScheduleJobResult, Job and AddOrderJobResult. Accepted and Attempted are optional:
    ''' each has an XmlIgnore twin that decides whether its element is written at all. Date and
    ''' IsCustomerRequest have no twin and are always serialized.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://rennotor.com/enterprise/billing/csg/orders")>  _
    Public Class AddOrderScheduleSchedule
        
        ''' <summary>
        ''' Unlike the Result property of AddOrderScheduleJobResult, this one is typed
        ''' MultiCallResult, not Result, so the element shape differs despite the shared name.
        ''' </summary>
        Private resultField As MultiCallResult
        
        Private dateField As Date
        
        Private timeCodeField As String
        
        Private isCustomerRequestField As Boolean
        
        Private acceptedField As Boolean
        
        Private acceptedFieldSpecified As Boolean
        
        Private attemptedField As Boolean
        
        Private attemptedFieldSpecified As Boolean
        
        Public Property Result() As MultiCallResult
            Get
                Return Me.resultField
            End Get
            Set
                Me.resultField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Written as xs:date, so only the calendar date is sent and any time-of-day part is
        ''' dropped. For example, a value at 14:30 serializes as its date alone and reads back at
        ''' 00:00. The brackets escape the Date keyword.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="date")>  _
        Public Property [Date]() As Date
            Get
                Return Me.dateField
            End Get
            Set
                Me.dateField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Text code with no format checks here; omitted when Nothing.
        ''' </summary>
        Public Property TimeCode() As String
            Get
                Return Me.timeCodeField
            End Get
            Set
                Me.timeCodeField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Always written; false when unset, since it has no Specified companion.
        ''' </summary>
        Public Property IsCustomerRequest() As Boolean
            Get
                Return Me.isCustomerRequestField
            End Get
            Set
                Me.isCustomerRequestField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Written only when AcceptedSpecified is True, so setting Accepted to True alone sends
        ''' nothing.
        ''' </summary>
        Public Property Accepted() As Boolean
            Get
                Return Me.acceptedField
            End Get
            Set
                Me.acceptedField = value
            End Set
        End Property
        
        ''' <summary>
        ''' XmlSerializer's naming convention ties this to Accepted. False omits the element on
        ''' write, and on read it becomes True only if the element was present, which lets a reader
        ''' tell an explicit false from a missing value.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property AcceptedSpecified() As Boolean
            Get
                Return Me.acceptedFieldSpecified
            End Get
            Set
                Me.acceptedFieldSpecified = value
            End Set
        End Property
        
        ''' <summary>
        ''' Gated by AttemptedSpecified in the same way as Accepted.
        ''' </summary>
        Public Property Attempted() As Boolean
            Get
                Return Me.attemptedField
            End Get
            Set
                Me.attemptedField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Set it to True together with Attempted whenever the value must reach the receiver,
        ''' including when Attempted is False.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property AttemptedSpecified() As Boolean
            Get
                Return Me.attemptedFieldSpecified
            End Get
            Set
                Me.attemptedFieldSpecified = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Per-slot outcome. wasAttempted has no Specified twin and is always written, while
    ''' ExceptionInfo appears only when set. The element name is lower camel case because the
    ''' serializer takes it straight from the property name.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://rennotor.com/enterprise/billing/csg/orders")>  _
    Public Class MultiCallResult
        
        ''' <summary>
        ''' Reads back False both when the element says false and when it is missing.
        ''' </summary>
        Private wasAttemptedField As Boolean
        
        Private exceptionInfoField As ResultExceptionInfo
        
        Public Property wasAttempted() As Boolean
            Get
                Return Me.wasAttemptedField
            End Get
            Set
                Me.wasAttemptedField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Same ResultExceptionInfo type as in Result, nested one level deeper here.
        ''' </summary>
        Public Property ExceptionInfo() As ResultExceptionInfo
            Get
                Return Me.exceptionInfoField
            End Get
            Set
                Me.exceptionInfoField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Job description with the same three schedule slots as the result types, plus Alerts and a
    ''' RequestedFunction. Every string member is left out of the XML when Nothing, so only
    ''' non-Nothing fields are sent.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://rennotor.com/enterprise/billing/csg/orders")>  _
    Public Class Job
        
        Private sequenceField As String
        
        Private typeCodeField As String
        
        Private statusField As String
        
        Private technicianField As String
        
        Private technicianTypeField As String
        
        Private rescheduleReasonField As String
        
        Private requestedActionField As String
        
        ''' <summary>
        ''' Backing array for Alerts; Nothing until assigned or read.
        ''' </summary>
        Private alertsField() As Alert
        
        Private requestedFunctionField As RequestedFunction
        
        Private primaryScheduleField As AddOrderScheduleSchedule
        
        Private secondaryScheduleField As AddOrderScheduleSchedule
        
        Private tertiaryScheduleField As AddOrderScheduleSchedule
        
        Public Property Sequence() As String
            Get
                Return Me.sequenceField
            End Get
            Set
                Me.sequenceField = value
            End Set
        End Property
        
        Public Property TypeCode() As String
            Get
                Return Me.typeCodeField
            End Get
            Set
                Me.typeCodeField = value
            End Set
        End Property
        
        Public Property Status() As String
            Get
                Return Me.statusField
            End Get
            Set
                Me.statusField = value
            End Set
        End Property
        
        Public Property Technician() As String
            Get
                Return Me.technicianField
            End Get
            Set
                Me.technicianField = value
            End Set
        End Property
        
        Public Property TechnicianType() As String
            Get
                Return Me.technicianTypeField
            End Get
            Set
                Me.technicianTypeField = value
            End Set
        End Property
        
        Public Property RescheduleReason() As String
            Get
                Return Me.rescheduleReasonField
            End Get
            Set
                Me.rescheduleReasonField = value
            End Set
        End Property
        
        Public Property RequestedAction() As String
            Get
                Return Me.requestedActionField
            End Get
            Set
                Me.requestedActionField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Flattened: each Alert becomes a sibling element named Alerts directly under the job,
        ''' with no wrapper, and Nothing writes none.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("Alerts")>  _
        Public Property Alerts() As Alert()
            Get
                Return Me.alertsField
            End Get
            Set
                Me.alertsField = value
            End Set
        End Property
        
        Public Property RequestedFunction() As RequestedFunction
            Get
                Return Me.requestedFunctionField
            End Get
            Set
                Me.requestedFunctionField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Any of the three slots may be Nothing and is then omitted, exactly as in the result
        ''' types.
        ''' </summary>
        Public Property PrimarySchedule() As AddOrderScheduleSchedule
            Get
                Return Me.primaryScheduleField
            End Get
            Set
                Me.primaryScheduleField = value
            End Set
        End Property
        
        Public Property SecondarySchedule() As AddOrderScheduleSchedule
            Get
                Return Me.secondaryScheduleField
            End Get
            Set
                Me.secondaryScheduleField = value
            End Set
        End Property
        
        Public Property TertiarySchedule() As AddOrderScheduleSchedule
            Get
                Return Me.tertiaryScheduleField
            End Get
            Set
                Me.tertiaryScheduleField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Name and value pair, repeated in Job.Alerts. Duplicate names are not prevented here, because
    ''' the array keeps every entry in order.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://rennotor.com/enterprise/billing/csg/orders")>  _
    Public Class Alert
        
        Private nameField As String
        
        Private valueField As String
        
        Public Property Name() As String
            Get
                Return Me.nameField
            End Get
            Set
                Me.nameField = value
            End Set
        End Property
        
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
    ''' Schedule lookup result. Schedules is a flattened list, and TimeZone is a plain string beside
    ''' it; nothing here applies it to Schedule.Date, which holds only a calendar date.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://rennotor.com/enterprise/billing/csg/orders")>  _
    Public Class GetOrderScheduleResult
        
        ''' <summary>
        ''' Text identifier, omitted when Nothing.
        ''' </summary>
        Private orderIdField As String
        
        Private locationIdField As String
        
        ''' <summary>
        ''' Kept as raw text; no conversion to a time zone object happens in this class.
        ''' </summary>
        Private timeZoneField As String
        
        Private schedulesField() As Schedule
        
        Public Property OrderId() As String
            Get
                Return Me.orderIdField
            End Get
            Set
                Me.orderIdField = value
            End Set
        End Property
        
        Public Property LocationId() As String
            Get
                Return Me.locationIdField
            End Get
            Set
                Me.locationIdField = value
            End Set
        End Property
        
        Public Property TimeZone() As String
            Get
                Return Me.timeZoneField
            End Get
            Set
                Me.timeZoneField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Each Schedule is written as a repeated Schedules element with no container. An empty
        ''' lookup may come back with no such elements at all.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("Schedules")>  _
        Public Property Schedules() As Schedule()
            Get
                Return Me.schedulesField
            End Get
            Set
                Me.schedulesField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Dated schedule entry. Date is an xs:date; Day, TimeCode and TimeDescription are strings.
    ''' LineOfBusinessType is always serialized here because, unlike in AddOrderSchedulesList, it
    ''' has no Specified twin.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://rennotor.com/enterprise/billing/csg/orders")>  _
    Public Class Schedule
        
        Private dateField As Date
        
        Private dayField As String
        
        Private timeCodeField As String
        
        Private timeDescriptionField As String
        
        Private lineOfBusinessTypeField As LineOfBusinessType
        
        ''' <summary>
        ''' Date part only, as in AddOrderScheduleSchedule; a time of day is lost on write.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="date")>  _
        Public Property [Date]() As Date
            Get
                Return Me.dateField
            End Get
            Set
                Me.dateField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Day is stored independently of Date, and nothing here checks that the two agree.
        ''' </summary>
        Public Property Day() As String
            Get
                Return Me.dayField
            End Get
            Set
                Me.dayField = value
            End Set
        End Property
        
        Public Property TimeCode() As String
            Get
                Return Me.timeCodeField
            End Get
            Set
                Me.timeCodeField = value
            End Set
        End Property
        
        Public Property TimeDescription() As String
            Get
                Return Me.timeDescriptionField
            End Get
            Set
                Me.timeDescriptionField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Always written, so an unset value sends the enum default.
        ''' </summary>
        Public Property LineOfBusinessType() As LineOfBusinessType
            Get
                Return Me.lineOfBusinessTypeField
            End Get
            Set
                Me.lineOfBusinessTypeField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' TotalUnits has no Specified flag and always serializes, as 0 when unset. BeginDate and
    ''' EndDate are optional xs:date elements gated by their twins. For example, setting BeginDate
    ''' with BeginDateSpecified True but leaving EndDateSpecified False writes JobSequence, JobType,
    ''' TotalUnits and BeginDate, and never EndDate.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://rennotor.com/enterprise/billing/csg/orders")>  _
    Public Class OrderScheduleJobInfo
        
        Private jobSequenceField As String
        
        Private jobTypeField As String
        
        ''' <summary>
        ''' A plain Integer with no range applied here, so a negative value would be sent as given.
        ''' </summary>
        Private totalUnitsField As Integer
        
        Private beginDateField As Date
        
        Private beginDateFieldSpecified As Boolean
        
        Private endDateField As Date
        
        Private endDateFieldSpecified As Boolean
        
        Public Property JobSequence() As String
            Get
                Return Me.jobSequenceField
            End Get
            Set
                Me.jobSequenceField = value
            End Set
        End Property
        
        Public Property JobType() As String
            Get
                Return Me.jobTypeField
            End Get
            Set
                Me.jobTypeField = value
            End Set
        End Property
        
        Public Property TotalUnits() As Integer
            Get
                Return Me.totalUnitsField
            End Get
            Set
                Me.totalUnitsField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Written only when BeginDateSpecified is True, and then as a date without time.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="date")>  _
        Public Property BeginDate() As Date
            Get
                Return Me.beginDateField
            End Get
            Set
                Me.beginDateField = value
            End Set
        End Property
        
        ''' <summary>
        ''' On read, this becomes True only if a BeginDate element arrived, so check it before
        ''' trusting BeginDate.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property BeginDateSpecified() As Boolean
            Get
                Return Me.beginDateFieldSpecified
            End Get
            Set
                Me.beginDateFieldSpecified = value
            End Set
        End Property
        
        ''' <summary>
        ''' Same pattern as BeginDate; no ordering between the two dates is checked.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="date")>  _
        Public Property EndDate() As Date
            Get
                Return Me.endDateField
            End Get
            Set
                Me.endDateField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Left False, this suppresses EndDate even when EndDate holds a value.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property EndDateSpecified() As Boolean
            Get
                Return Me.endDateFieldSpecified
            End Get
            Set
                Me.endDateFieldSpecified = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Schedule list for one job. LineOfBusinessType is optional here through its Specified twin,
    ''' and the schedules are a flattened list of elements named Schedule.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://rennotor.com/enterprise/billing/csg/orders")>  _
    Public Class AddOrderSchedulesList
        
        ''' <summary>
        ''' Written only when LineOfBusinessTypeSpecified is True.
        ''' </summary>
        Private lineOfBusinessTypeField As LineOfBusinessType
        
        ''' <summary>
        ''' Must be set to True for the line of business to be sent, even when the chosen value is
        ''' the enum default.
        ''' </summary>
        Private lineOfBusinessTypeFieldSpecified As Boolean
        
        ''' <summary>
        ''' Text identifier; omitted when Nothing.
        ''' </summary>
        Private handshakeIdField As String
        
        Private sequenceField As String
        
        Private typeField As String
        
        Private jobIdField As String
        
        Private jobNumberField As String
        
        Private scheduleField() As Schedule
        
        Public Property LineOfBusinessType() As LineOfBusinessType
            Get
                Return Me.lineOfBusinessTypeField
            End Get
            Set
                Me.lineOfBusinessTypeField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property LineOfBusinessTypeSpecified() As Boolean
            Get
                Return Me.lineOfBusinessTypeFieldSpecified
            End Get
            Set
                Me.lineOfBusinessTypeFieldSpecified = value
            End Set
        End Property
        
        Public Property HandshakeId() As String
            Get
                Return Me.handshakeIdField
            End Get
            Set
                Me.handshakeIdField = value
            End Set
        End Property
        
        Public Property Sequence() As String
            Get
                Return Me.sequenceField
            End Get
            Set
                Me.sequenceField = value
            End Set
        End Property
        
        Public Property Type() As String
            Get
                Return Me.typeField
            End Get
            Set
                Me.typeField = value
            End Set
        End Property
        
        Public Property JobId() As String
            Get
                Return Me.jobIdField
            End Get
            Set
                Me.jobIdField = value
            End Set
        End Property
        
        Public Property JobNumber() As String
            Get
                Return Me.jobNumberField
            End Get
            Set
                Me.jobNumberField = value
            End Set
        End Property
        
        ''' <summary>
        ''' The property Schedule has the array type Schedule(), and each entry is written as a
        ''' sibling Schedule element. Inside this class, the bare name Schedule refers to this
        ''' property rather than the type.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("Schedule")>  _
        Public Property Schedule() As Schedule()
            Get
                Return Me.scheduleField
            End Get
            Set
                Me.scheduleField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Result of adding one job. It has the same three schedule slots as AddOrderScheduleJobResult
    ''' but carries no overall Result block, so any status comes only from each slot's
    ''' MultiCallResult.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://rennotor.com/enterprise/billing/csg/orders")>  _
    Public Class AddOrderJobResult
        
        Private sequenceField As String
        
        Private jobIDField As String
        
        Private typeField As String
        
        ''' <summary>
        ''' Text value; omitted when Nothing.
        ''' </summary>
        Private handshakeIDField As String
        
        Private primaryScheduleField As AddOrderScheduleSchedule
        
        Private secondaryScheduleField As AddOrderScheduleSchedule
        
        Private tertiaryScheduleField As AddOrderScheduleSchedule
        
        Public Property Sequence() As String
            Get
                Return Me.sequenceField
            End Get
            Set
                Me.sequenceField = value
            End Set
        End Property
        
        Public Property JobID() As String
            Get
                Return Me.jobIDField
            End Get
            Set
                Me.jobIDField = value
            End Set
        End Property
        
        Public Property Type() As String
            Get
                Return Me.typeField
            End Get
            Set
                Me.typeField = value
            End Set
        End Property
        
        Public Property HandshakeID() As String
            Get
                Return Me.handshakeIDField
            End Get
            Set
                Me.handshakeIDField = value
            End Set
        End Property
        
        Public Property PrimarySchedule() As AddOrderScheduleSchedule
            Get
                Return Me.primaryScheduleField
            End Get
            Set
                Me.primaryScheduleField = value
            End Set
        End Property
        
        Public Property SecondarySchedule() As AddOrderScheduleSchedule
            Get
                Return Me.secondaryScheduleField
            End Get
            Set
                Me.secondaryScheduleField = value
            End Set
        End Property
        
        Public Property TertiarySchedule() As AddOrderScheduleSchedule
            Get
                Return Me.tertiaryScheduleField
            End Get
            Set
                Me.tertiaryScheduleField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' One order line result. Charge and NegotiatedCharge are Decimal and always serialized, 0 when
    ''' unset. BeginDate is an xs:date with no Specified twin, so an unset one still sends the
    ''' default Date value.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://rennotor.com/enterprise/billing/csg/orders")>  _
    Public Class ItemResult
        
        Private accountIdField As String
        
        Private codeField As String
        
        Private handshakeIDField As String
        
        Private packageServiceIdentifierField As String
        
        Private catalogIdentifierField As String
        
        Private telephoneNumberField As String
        
        Private serviceIdentifierField As String
        
        Private beginDateField As Date
        
        ''' <summary>
        ''' Decimal keeps exact base-10 amounts, so values such as 0.10 survive the XML round trip
        ''' without binary rounding.
        ''' </summary>
        Private chargeField As Decimal
        
        ''' <summary>
        ''' Stored separately from Charge; nothing here derives one from the other.
        ''' </summary>
        Private negotiatedChargeField As Decimal
        
        Private chargeTypeField As String
        
        Private chargeMethodField As String
        
        Public Property AccountId() As String
            Get
                Return Me.accountIdField
            End Get
            Set
                Me.accountIdField = value
            End Set
        End Property
        
        Public Property Code() As String
            Get
                Return Me.codeField
            End Get
            Set
                Me.codeField = value
            End Set
        End Property
        
        Public Property HandshakeID() As String
            Get
                Return Me.handshakeIDField
            End Get
            Set
                Me.handshakeIDField = value
            End Set
        End Property
        
        Public Property PackageServiceIdentifier() As String
            Get
                Return Me.packageServiceIdentifierField
            End Get
            Set
                Me.packageServiceIdentifierField = value
            End Set
        End Property
        
        Public Property CatalogIdentifier() As String
            Get
                Return Me.catalogIdentifierField
            End Get
            Set
                Me.catalogIdentifierField = value
            End Set
        End Property
        
        Public Property TelephoneNumber() As String
            Get
                Return Me.telephoneNumberField
            End Get
            Set
                Me.telephoneNumberField = value
            End Set
        End Property
        
        Public Property ServiceIdentifier() As String
            Get
                Return Me.serviceIdentifierField
            End Get
            Set
                Me.serviceIdentifierField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(DataType:="date")>  _
        Public Property BeginDate() As Date
            Get
                Return Me.beginDateField
            End Get
            Set
                Me.beginDateField = value
            End Set
        End Property
        
        Public Property Charge() As Decimal
            Get
                Return Me.chargeField
            End Get
            Set
                Me.chargeField = value
            End Set
        End Property
        
        Public Property NegotiatedCharge() As Decimal
            Get
                Return Me.negotiatedChargeField
            End Get
            Set
                Me.negotiatedChargeField = value
            End Set
        End Property
        
        Public Property ChargeType() As String
            Get
                Return Me.chargeTypeField
            End Get
            Set
                Me.chargeTypeField = value
            End Set
        End Property
        
        Public Property ChargeMethod() As String
            Get
                Return Me.chargeMethodField
            End Get
            Set
                Me.chargeMethodField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Account summary. Its Decimal balances and Integer CycleDay and Frequency are always written,
    ''' and the class applies no range to the integers. String statuses such as TaxGroup and
    ''' DelinquencyStatus are left out when Nothing.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://rennotor.com/enterprise/billing/csg/orders")>  _
    Public Class AddOrderAccount
        
        Private accountIdField As String
        
        Private accountHandshakeIDField As String
        
        ''' <summary>
        ''' Always serialized as xs:decimal, so an unset balance reads as 0 on the other side.
        ''' </summary>
        Private currentBalanceField As Decimal
        
        Private futureFeesField As Decimal
        
        ''' <summary>
        ''' Held independently of CurrentBalance and FutureFees; no total is computed in this class.
        ''' </summary>
        Private futureTotalField As Decimal
        
        ''' <summary>
        ''' Plain Integer; a value of 0 is sent when unset, just like any other number.
        ''' </summary>
        Private cycleDayField As Integer
        
        Private frequencyField As Integer
        
        Private taxGroupField As String
        
        Private delinquencyStatusField As String
        
        Private monetaryStatusField As String
        
        Public Property AccountId() As String
            Get
                Return Me.accountIdField
            End Get
            Set
                Me.accountIdField = value
            End Set
        End Property
        
        Public Property AccountHandshakeID() As String
            Get
                Return Me.accountHandshakeIDField
            End Get
            Set
                Me.accountHandshakeIDField = value
            End Set
        End Property
        
        Public Property CurrentBalance() As Decimal
            Get
                Return Me.currentBalanceField
            End Get
            Set
                Me.currentBalanceField = value
            End Set
        End Property
        
        Public Property FutureFees() As Decimal
            Get
                Return Me.futureFeesField
            End Get
            Set
                Me.futureFeesField = value
            End Set
        End Property
        
        Public Property FutureTotal() As Decimal
            Get
                Return Me.futureTotalField
            End Get
            Set
                Me.futureTotalField = value
            End Set
        End Property
        
        Public Property CycleDay() As Integer
            Get
                Return Me.cycleDayField
            End Get
            Set
                Me.cycleDayField = value
            End Set
        End Property
        
        Public Property Frequency() As Integer
            Get
                Return Me.frequencyField
            End Get
            Set
                Me.frequencyField = value
            End Set
        End Property
        
        Public Property TaxGroup() As String
            Get
                Return Me.taxGroupField
            End Get
            Set
                Me.taxGroupField = value
            End Set
        End Property
        
        Public Property DelinquencyStatus() As String
            Get
                Return Me.delinquencyStatusField
            End Get
            Set
                Me.delinquencyStatusField = value
            End Set
        End Property
        
        Public Property MonetaryStatus() As String
            Get
                Return Me.monetaryStatusField
            End Get
            Set
                Me.monetaryStatusField = value
            End Set
        End Property
    End Class
    
End Namespace
