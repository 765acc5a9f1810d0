Option Strict On
Option Explicit On


Namespace WSCSG_Order
    
    ''' <summary>
    ''' Request body for an order lookup, serialized with XmlSerializer. AnonymousType:=True means
    ''' it maps to an unnamed complex type defined inline in its element, not to a reusable schema
    ''' type. DebuggerStepThrough makes the debugger skip these accessors. DesignerCategory("code")
    ''' makes designers open the class as code. Reflection builds the serializer from the public
    ''' read/write properties, so this class needs its implicit parameterless constructor.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://rennotor.com/enterprise/billing/csg/orders")>  _
    Public Class GetOrdersRequest
        
        ''' <summary>
        ''' Each backing field is read and written only by its property. Any value assigned here is
        ''' serialized as is, with no checks or trimming.
        ''' </summary>
        Private csgHeaderInfoField As CsgHeaderInfo
        
        Private customerIdField As String
        
        Private locationIdField As String
        
        ''' <summary>
        ''' GetOrdersOrderClass is an enum, so this field can never be Nothing. On a new request it
        ''' holds the enum's zero value until a caller sets it.
        ''' </summary>
        Private orderClassField As GetOrdersOrderClass
        
        ''' <summary>
        ''' With no OrderStatusSpecified flag on this class, the status element is always written,
        ''' even if the caller never set it. Compare OrderInfo, which can leave the element out.
        ''' </summary>
        Private orderStatusField As GetOrdersOrderStatus
        
        ''' <summary>
        ''' A null header is left out of the XML, because XmlSerializer writes no element for a null
        ''' reference unless the member is marked nullable.
        ''' </summary>
        Public Property CsgHeaderInfo() As CsgHeaderInfo
            Get
                Return Me.csgHeaderInfoField
            End Get
            Set
                Me.csgHeaderInfoField = value
            End Set
        End Property
        
        ''' <summary>
        ''' CustomerId and LocationId are plain strings: a null value omits the element, while an
        ''' empty string writes an empty element.
        ''' </summary>
        Public Property CustomerId() As String
            Get
                Return Me.customerIdField
            End Get
            Set
                Me.customerIdField = value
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
        ''' An enum member is written by its name, or by its XmlEnum name if the enum declares one.
        ''' A value with no matching member makes serialization throw.
        ''' </summary>
        Public Property OrderClass() As GetOrdersOrderClass
            Get
                Return Me.orderClassField
            End Get
            Set
                Me.orderClassField = value
            End Set
        End Property
        
        Public Property OrderStatus() As GetOrdersOrderStatus
            Get
                Return Me.orderStatusField
            End Get
            Set
                Me.orderStatusField = value
            End Set
        End Property
        
    End Class
    
    ''' <summary>
    ''' Response body for the lookup, also an anonymous type in the same XML namespace. It carries
    ''' one status object plus any number of OrderInfo records.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://rennotor.com/enterprise/billing/csg/orders")>  _
    Public Class GetOrdersResponse
        
        ''' <summary>
        ''' Result is a type defined elsewhere in the project. This class only stores and passes on
        ''' the reference.
        ''' </summary>
        Private resultField As Result
        
        ''' <summary>
        ''' The getter hands back this same array, not a copy. Changing its elements through the
        ''' getter changes what gets serialized next.
        ''' </summary>
        Private getOrdersResultField() As OrderInfo
        
        Public Property Result() As Result
            Get
                Return Me.resultField
            End Get
            Set
                Me.resultField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Because of XmlElement, each OrderInfo becomes its own GetOrdersResult element directly
        ''' under the response, with no wrapper. For example, three orders become three sibling
        ''' GetOrdersResult elements, and reading them back gives a three-element array.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("GetOrdersResult")>  _
        Public Property GetOrdersResult() As OrderInfo()
            Get
                Return Me.getOrdersResultField
            End Get
            Set
                Me.getOrdersResultField = value
            End Set
        End Property
        
    End Class
    
    ''' <summary>
    ''' Routing data sent with a request. This is a named schema type, so other messages could reuse
    ''' it. All three values are free-form strings, and none of them is checked here.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://rennotor.com/enterprise/billing/csg/orders")>  _
    Public Class CsgHeaderInfo
        
        ''' <summary>
        ''' Region, RoutingArea and ConversationId appear in the XML in the same order as their
        ''' properties. Reordering the properties can reorder the output elements.
        ''' </summary>
        Private regionField As String
        
        Private routingAreaField As String
        
        Private conversationIdField As String
        
        Public Property Region() As String
            Get
                Return Me.regionField
            End Get
            Set
                Me.regionField = value
            End Set
        End Property
        
        Public Property RoutingArea() As String
            Get
                Return Me.routingAreaField
            End Get
            Set
                Me.routingAreaField = value
            End Set
        End Property
        
        Public Property ConversationId() As String
            Get
                Return Me.conversationIdField
            End Get
            Set
                Me.conversationIdField = value
            End Set
        End Property
        
    End Class
    
    ''' <summary>
    ''' One order record from a GetOrders response. It holds flat customer, address and order
    ''' fields, then repeating groups (lines of business, reasons, items, jobs, resolutions) and two
    ''' audit stamps. Dates and times are kept as raw strings, so no date parsing or validation
    ''' happens in this class.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://rennotor.com/enterprise/billing/csg/orders")>  _
    Public Class OrderInfo
        
        ''' <summary>
        ''' The customer and location identifiers repeat those in the request, so a caller can match
        ''' each returned order against its own search.
        ''' </summary>
        Private customerIdField As String
        
        Private salutationField As String
        
        Private firstNameField As String
        
        Private middleInitialField As String
        
        Private lastNameField As String
        
        Private companyField As String
        
        Private locationIdField As String
        
        Private addressLine1Field As String
        
        Private addressLine2Field As String
        
        Private cityField As String
        
        Private stateField As String
        
        ''' <summary>
        ''' Zip and Zip4 are separate strings. Combining them into one postal code, if needed, is up
        ''' to the caller.
        ''' </summary>
        Private zipField As String
        
        Private zip4Field As String
        
        Private orderIdField As String
        
        ''' <summary>
        ''' OrderClass is written only when OrderClassSpecified is True. Enums cannot be Nothing, so
        ''' this flag is how an absent value is told apart from the enum's zero member.
        ''' </summary>
        Private orderClassField As GetOrdersOrderClass
        
        ''' <summary>
        ''' The XmlSerializer sets this flag to True while reading whenever an OrderClass element is
        ''' present. Code that builds an OrderInfo by hand must set it itself, or OrderClass is
        ''' silently dropped.
        ''' </summary>
        Private orderClassFieldSpecified As Boolean
        
        ''' <summary>
        ''' Uses the same Specified pattern as OrderClass. OrderStatusSpecified decides whether this
        ''' value is written and shows whether it was received.
        ''' </summary>
        Private orderStatusField As GetOrdersOrderStatus
        
        ''' <summary>
        ''' If OrderStatus is absent on read, this flag stays False and OrderStatus holds the enum's
        ''' zero member. Check the flag before trusting the status.
        ''' </summary>
        Private orderStatusFieldSpecified As Boolean
        
        Private salesRepresentativeField As String
        
        ''' <summary>
        ''' DueDate, CompletionDate, CompletionTime and BillingDate are copied through as text.
        ''' Comparing or sorting them as dates needs parsing elsewhere.
        ''' </summary>
        Private dueDateField As String
        
        Private completionDateField As String
        
        Private completionTimeField As String
        
        ''' <summary>
        ''' RepeatTroubleCall is a string, not a Boolean. Whatever text arrives is passed through
        ''' unchanged.
        ''' </summary>
        Private repeatTroubleCallField As String
        
        Private billingDateField As String
        
        ''' <summary>
        ''' Each group array below can be Nothing, for example on a record built in code or when the
        ''' message has none of those elements. Callers should check for Nothing before looping.
        ''' </summary>
        Private linesOfBusinessField() As OrderInfoLineOfBusiness
        
        ''' <summary>
        ''' Reasons are code/description pairs (OrderReason), serialized as repeated Reasons
        ''' elements.
        ''' </summary>
        Private reasonsField() As OrderReason
        
        ''' <summary>
        ''' AuditCreation and AuditLastUpdate share the Audit type. Their different element names
        ''' are what tell the creation stamp apart from the last update.
        ''' </summary>
        Private auditCreationField As Audit
        
        Private auditLastUpdateField As Audit
        
        ''' <summary>
        ''' Items, Jobs and Resolutions also rely on XmlElement. An empty array writes nothing, so
        ''' an empty array and Nothing produce the same XML.
        ''' </summary>
        Private itemsField() As OrderInfoItem
        
        Private jobsField() As OrderInfoJob
        
        ''' <summary>
        ''' Resolutions holds bare strings. Each string becomes one Resolutions element whose text
        ''' is the value.
        ''' </summary>
        Private resolutionsField() As String
        
        Public Property CustomerId() As String
            Get
                Return Me.customerIdField
            End Get
            Set
                Me.customerIdField = value
            End Set
        End Property
        
        Public Property Salutation() As String
            Get
                Return Me.salutationField
            End Get
            Set
                Me.salutationField = value
            End Set
        End Property
        
        Public Property FirstName() As String
            Get
                Return Me.firstNameField
            End Get
            Set
                Me.firstNameField = value
            End Set
        End Property
        
        Public Property MiddleInitial() As String
            Get
                Return Me.middleInitialField
            End Get
            Set
                Me.middleInitialField = value
            End Set
        End Property
        
        Public Property LastName() As String
            Get
                Return Me.lastNameField
            End Get
            Set
                Me.lastNameField = value
            End Set
        End Property
        
        Public Property Company() As String
            Get
                Return Me.companyField
            End Get
            Set
                Me.companyField = value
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
        
        Public Property AddressLine1() As String
            Get
                Return Me.addressLine1Field
            End Get
            Set
                Me.addressLine1Field = value
            End Set
        End Property
        
        Public Property AddressLine2() As String
            Get
                Return Me.addressLine2Field
            End Get
            Set
                Me.addressLine2Field = value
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
        
        Public Property OrderId() As String
            Get
                Return Me.orderIdField
            End Get
            Set
                Me.orderIdField = value
            End Set
        End Property
        
        Public Property OrderClass() As GetOrdersOrderClass
            Get
                Return Me.orderClassField
            End Get
            Set
                Me.orderClassField = value
            End Set
        End Property
        
        ''' <summary>
        ''' XmlIgnore keeps the flag itself out of the XML. The serializer finds it only by the
        ''' "Specified" name suffix, so renaming it breaks the optional handling of OrderClass.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property OrderClassSpecified() As Boolean
            Get
                Return Me.orderClassFieldSpecified
            End Get
            Set
                Me.orderClassFieldSpecified = value
            End Set
        End Property
        
        Public Property OrderStatus() As GetOrdersOrderStatus
            Get
                Return Me.orderStatusField
            End Get
            Set
                Me.orderStatusField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Same rule as OrderClassSpecified. The property name must stay the status property's name
        ''' plus "Specified".
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property OrderStatusSpecified() As Boolean
            Get
                Return Me.orderStatusFieldSpecified
            End Get
            Set
                Me.orderStatusFieldSpecified = value
            End Set
        End Property
        
        Public Property SalesRepresentative() As String
            Get
                Return Me.salesRepresentativeField
            End Get
            Set
                Me.salesRepresentativeField = value
            End Set
        End Property
        
        Public Property DueDate() As String
            Get
                Return Me.dueDateField
            End Get
            Set
                Me.dueDateField = value
            End Set
        End Property
        
        Public Property CompletionDate() As String
            Get
                Return Me.completionDateField
            End Get
            Set
                Me.completionDateField = value
            End Set
        End Property
        
        Public Property CompletionTime() As String
            Get
                Return Me.completionTimeField
            End Get
            Set
                Me.completionTimeField = value
            End Set
        End Property
        
        Public Property RepeatTroubleCall() As String
            Get
                Return Me.repeatTroubleCallField
            End Get
            Set
                Me.repeatTroubleCallField = value
            End Set
        End Property
        
        Public Property BillingDate() As String
            Get
                Return Me.billingDateField
            End Get
            Set
                Me.billingDateField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Each line of business is written as its own LinesOfBusiness element, with no wrapper.
        ''' For example, two entries give two sibling LinesOfBusiness elements inside the OrderInfo
        ''' element.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("LinesOfBusiness")>  _
        Public Property LinesOfBusiness() As OrderInfoLineOfBusiness()
            Get
                Return Me.linesOfBusinessField
            End Get
            Set
                Me.linesOfBusinessField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Reasons, like the other arrays here, is written in property order, after the billing
        ''' date and before the audit stamps.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("Reasons")>  _
        Public Property Reasons() As OrderReason()
            Get
                Return Me.reasonsField
            End Get
            Set
                Me.reasonsField = value
            End Set
        End Property
        
        Public Property AuditCreation() As Audit
            Get
                Return Me.auditCreationField
            End Get
            Set
                Me.auditCreationField = value
            End Set
        End Property
        
        Public Property AuditLastUpdate() As Audit
            Get
                Return Me.auditLastUpdateField
            End Get
            Set
                Me.auditLastUpdateField = value
            End Set
        End Property
        
        ''' <summary>
        ''' The element name is set explicitly, so renaming the property does not change the XML.
        ''' Changing the attribute argument does.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("Items")>  _
        Public Property Items() As OrderInfoItem()
            Get
                Return Me.itemsField
            End Get
            Set
                Me.itemsField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Jobs are written as repeated Jobs elements, each holding one OrderInfoJob.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("Jobs")>  _
        Public Property Jobs() As OrderInfoJob()
            Get
                Return Me.jobsField
            End Get
            Set
                Me.jobsField = value
            End Set
        End Property
        
        ''' <summary>
        ''' A Nothing entry inside this array can still be written as an element. Check the output
        ''' if nulls can get into the array.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("Resolutions")>  _
        Public Property Resolutions() As String()
            Get
                Return Me.resolutionsField
            End Get
            Set
                Me.resolutionsField = value
            End Set
        End Property
        
    End Class
    
    ''' <summary>
    ''' One line-of-business entry on an order: a type plus an action. Each is an optional enum with
    ''' its own Specified flag.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://rennotor.com/enterprise/billing/csg/orders")>  _
    Public Class OrderInfoLineOfBusiness
        
        ''' <summary>
        ''' LineOfBusinessType is an enum defined elsewhere. Its zero member is what this field
        ''' holds when no Type element was read.
        ''' </summary>
        Private typeField As LineOfBusinessType
        
        ''' <summary>
        ''' False means Type is left out on write, and Type was not present on read. Set it to True
        ''' together with Type when building an entry in code.
        ''' </summary>
        Private typeFieldSpecified As Boolean
        
        ''' <summary>
        ''' Action follows the same optional pattern as Type, with a separate flag, so an entry can
        ''' carry either value alone.
        ''' </summary>
        Private actionField As OrderInfoLineOfBusinessAction
        
        Private actionFieldSpecified As Boolean
        
        Public Property Type() As LineOfBusinessType
            Get
                Return Me.typeField
            End Get
            Set
                Me.typeField = value
            End Set
        End Property
        
        ''' <summary>
        ''' The serializer finds this flag by its name alone. XmlIgnore stops it being written as an
        ''' element of its own.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property TypeSpecified() As Boolean
            Get
                Return Me.typeFieldSpecified
            End Get
            Set
                Me.typeFieldSpecified = value
            End Set
        End Property
        
        Public Property Action() As OrderInfoLineOfBusinessAction
            Get
                Return Me.actionField
            End Get
            Set
                Me.actionField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Pairs with Action the same way TypeSpecified pairs with Type.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property ActionSpecified() As Boolean
            Get
                Return Me.actionFieldSpecified
            End Get
            Set
                Me.actionFieldSpecified = value
            End Set
        End Property
        
    End Class
    
    ''' <summary>
    ''' One item on an order. Every property is a string, so codes, discount values and indicators
    ''' pass through as received.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://rennotor.com/enterprise/billing/csg/orders")>  _
    Public Class OrderInfoItem
        
        ''' <summary>
        ''' Code and CodeDescription travel together as a value and its readable text. Nothing here
        ''' keeps the two consistent.
        ''' </summary>
        Private codeField As String
        
        Private codeDescriptionField As String
        
        ''' <summary>
        ''' BillingDiscount is text, not a number, so arithmetic on it requires parsing first.
        ''' </summary>
        Private billingDiscountField As String
        
        Private billingDiscountDescriptionField As String
        
        ''' <summary>
        ''' ChangeIndicator and CompleteIndicator are raw strings. The shown code gives them no
        ''' meaning or fixed set of values.
        ''' </summary>
        Private changeIndicatorField As String
        
        Private completeIndicatorField As String
        
        Public Property Code() As String
            Get
                Return Me.codeField
            End Get
            Set
                Me.codeField = value
            End Set
        End Property
        
        Public Property CodeDescription() As String
            Get
                Return Me.codeDescriptionField
            End Get
            Set
                Me.codeDescriptionField = value
            End Set
        End Property
        
        Public Property BillingDiscount() As String
            Get
                Return Me.billingDiscountField
            End Get
            Set
                Me.billingDiscountField = value
            End Set
        End Property
        
        Public Property BillingDiscountDescription() As String
            Get
                Return Me.billingDiscountDescriptionField
            End Get
            Set
                Me.billingDiscountDescriptionField = value
            End Set
        End Property
        
        Public Property ChangeIndicator() As String
            Get
                Return Me.changeIndicatorField
            End Get
            Set
                Me.changeIndicatorField = value
            End Set
        End Property
        
        Public Property CompleteIndicator() As String
            Get
                Return Me.completeIndicatorField
            End Get
            Set
                Me.completeIndicatorField = value
            End Set
        End Property
        
    End Class
    
    ''' <summary>
    ''' One scheduled job on an order: sequence and number as integers, and type, status, class,
    ''' schedule, technician and completion as text.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://rennotor.com/enterprise/billing/csg/orders")>  _
    Public Class OrderInfoJob
        
        ''' <summary>
        ''' Sequence has no Specified flag, so it is always written. An unset job serializes as 0,
        ''' and on read a missing element also leaves 0.
        ''' </summary>
        Private sequenceField As Integer
        
        ''' <summary>
        ''' Number is optional: it is written only when NumberSpecified is True, so 0 can be told
        ''' apart from absent.
        ''' </summary>
        Private numberField As Integer
        
        ''' <summary>
        ''' On read, this flag is set to True when a Number element is present. Callers building a
        ''' job must set it, or the number is dropped.
        ''' </summary>
        Private numberFieldSpecified As Boolean
        
        Private typeField As String
        
        Private statusField As String
        
        ''' <summary>
        ''' Backs the bracketed [Class] property, which is written as a Class element.
        ''' </summary>
        Private classField As String
        
        ''' <summary>
        ''' ScheduleDate and ScheduleTimeCode are kept as text. ScheduleTimeDescription carries the
        ''' readable form of the time code.
        ''' </summary>
        Private scheduleDateField As String
        
        Private scheduleTimeCodeField As String
        
        Private scheduleTimeDescriptionField As String
        
        Private technicianField As String
        
        Private completionDateField As String
        
        Public Property Sequence() As Integer
            Get
                Return Me.sequenceField
            End Get
            Set
                Me.sequenceField = value
            End Set
        End Property
        
        Public Property Number() As Integer
            Get
                Return Me.numberField
            End Get
            Set
                Me.numberField = value
            End Set
        End Property
        
        ''' <summary>
        ''' XmlIgnore hides this flag from the XML. The serializer uses it only through the "Number"
        ''' plus "Specified" naming rule.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property NumberSpecified() As Boolean
            Get
                Return Me.numberFieldSpecified
            End Get
            Set
                Me.numberFieldSpecified = value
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
        
        Public Property Status() As String
            Get
                Return Me.statusField
            End Get
            Set
                Me.statusField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Brackets escape the Visual Basic keyword Class. The XML element name is plain Class,
        ''' without brackets.
        ''' </summary>
        Public Property [Class]() As String
            Get
                Return Me.classField
            End Get
            Set
                Me.classField = value
            End Set
        End Property
        
        Public Property ScheduleDate() As String
            Get
                Return Me.scheduleDateField
            End Get
            Set
                Me.scheduleDateField = value
            End Set
        End Property
        
        Public Property ScheduleTimeCode() As String
            Get
                Return Me.scheduleTimeCodeField
            End Get
            Set
                Me.scheduleTimeCodeField = value
            End Set
        End Property
        
        Public Property ScheduleTimeDescription() As String
            Get
                Return Me.scheduleTimeDescriptionField
            End Get
            Set
                Me.scheduleTimeDescriptionField = value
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
        
        Public Property CompletionDate() As String
            Get
                Return Me.completionDateField
            End Get
            Set
                Me.completionDateField = value
            End Set
        End Property
        
    End Class
    
    ''' <summary>
    ''' Reason entry on an order: a code with its description, both passed through as strings.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://rennotor.com/enterprise/billing/csg/orders")>  _
    Public Class OrderReason
        
        Private codeField As String
        
        Private descriptionField As String
        
        Public Property Code() As String
            Get
                Return Me.codeField
            End Get
            Set
                Me.codeField = value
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
        
    End Class
    
    ''' <summary>
    ''' Audit stamp: date, time, operator, terminal and transaction, all stored as plain strings.
    ''' OrderInfo uses it for both its creation and last-update stamps.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://rennotor.com/enterprise/billing/csg/orders")>  _
    Public Class Audit
        
        ''' <summary>
        ''' Date and time are separate strings. Building a point in time needs both, and parsing is
        ''' left to the caller.
        ''' </summary>
        Private dateField As String
        
        Private timeField As String
        
        Private operatorField As String
        
        Private terminalField As String
        
        Private transactionField As String
        
        ''' <summary>
        ''' Brackets escape the keyword Date, so the property does not clash with the Date type. The
        ''' element is written as Date.
        ''' </summary>
        Public Property [Date]() As String
            Get
                Return Me.dateField
            End Get
            Set
                Me.dateField = value
            End Set
        End Property
        
        Public Property Time() As String
            Get
                Return Me.timeField
            End Get
            Set
                Me.timeField = value
            End Set
        End Property
        
        ''' <summary>
        ''' [Operator] escapes a Visual Basic keyword in the same way. The element name is Operator.
        ''' </summary>
        Public Property [Operator]() As String
            Get
                Return Me.operatorField
            End Get
            Set
                Me.operatorField = value
            End Set
        End Property
        
        Public Property Terminal() As String
            Get
                Return Me.terminalField
            End Get
            Set
                Me.terminalField = value
            End Set
        End Property
        
        Public Property Transaction() As String
            Get
                Return Me.transactionField
            End Get
            Set
                Me.transactionField = value
            End Set
        End Property
        
    End Class
    
    ''' <summary>
    ''' Declares no members, so an instance serializes as an empty element. On read, any child
    ''' elements match no property and are not kept.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://rennotor.com/enterprise/billing/csg/orders")>  _
    Public Class AddOrderJob
        
    End Class
    
    ''' <summary>
    ''' Like AddOrderJob, this has no properties, so only the element's presence survives a round
    ''' trip.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://rennotor.com/enterprise/billing/csg/orders")>  _
    Public Class AddOrderResult
        
    End Class
    
    ''' <summary>
    ''' An empty type: nothing inside an Equipment element is mapped to this object.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://rennotor.com/enterprise/billing/csg/orders")>  _
    Public Class Equipment
        
    End Class
    
    ''' <summary>
    ''' Also empty. It only names an XML type in this namespace, and no child data is read or
    ''' written through it.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://rennotor.com/enterprise/billing/csg/orders")>  _
    Public Class Item
        
    End Class
    
End Namespace
