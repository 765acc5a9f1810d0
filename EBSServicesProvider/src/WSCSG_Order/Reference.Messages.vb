' Defines the XML message bodies sent to and received from an order-management web service,
' together with a few nested payload types used by the voice product list call. Each class holds
' private fields exposed through plain get/set properties, with no logic, so XmlSerializer builds
' or reads the XML entirely through those properties. Request classes carry a CsgHeaderInfo plus
' operation inputs. Response classes carry a Result and, for some operations, an
' operation-specific result object. Optional dates are paired with a ...Specified flag, and
' repeating values are arrays written as unwrapped sibling elements.
Imports System.ComponentModel
Imports System.CodeDom.Compiler
Imports System.Xml.Serialization
Namespace WSCSG_Order

    ''' <summary>
    ''' Request body for an available-numbers lookup. XmlType with AnonymousType set to True means
    ''' XmlSerializer does not treat the class as a named schema type; its elements go into the
    ''' orders namespace given here. SerializableAttribute also allows runtime serialization, and
    ''' DebuggerStepThrough makes the debugger step over these accessors instead of stopping in
    ''' them.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://rennotor.com/enterprise/billing/csg/orders")> _
    Public Class getAvailableNumbersRequest

        ''' <summary>
        ''' Shared header object that every request class in this file carries; it is copied by
        ''' reference, so one header instance can be reused across several requests.
        ''' </summary>
        Private csgHeaderInfoField As CsgHeaderInfo

        Private locationIdField As String

        Private salesChannelField As String

        ''' <summary>
        ''' A plain Integer has no ...Specified partner, so XmlSerializer always writes it. If the
        ''' caller never sets it, the element goes out with the value 0 rather than being left out.
        ''' </summary>
        Private requestedCountField As Integer

        ''' <summary>
        ''' Search filter for the lookup. When it is Nothing, XmlSerializer leaves the Criteria
        ''' element out of the message.
        ''' </summary>
        Private criteriaField As AvailableNumbersCriteria

        Public Property CsgHeaderInfo() As CsgHeaderInfo
            Get
                Return Me.csgHeaderInfoField
            End Get
            Set(ByVal value As CsgHeaderInfo)
                Me.csgHeaderInfoField = value
            End Set
        End Property

        Public Property LocationId() As String
            Get
                Return Me.locationIdField
            End Get
            Set(ByVal value As String)
                Me.locationIdField = value
            End Set
        End Property

        Public Property SalesChannel() As String
            Get
                Return Me.salesChannelField
            End Get
            Set(ByVal value As String)
                Me.salesChannelField = value
            End Set
        End Property

        Public Property RequestedCount() As Integer
            Get
                Return Me.requestedCountField
            End Get
            Set(ByVal value As Integer)
                Me.requestedCountField = value
            End Set
        End Property

        Public Property Criteria() As AvailableNumbersCriteria
            Get
                Return Me.criteriaField
            End Get
            Set(ByVal value As AvailableNumbersCriteria)
                Me.criteriaField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Request body for creating an order, and the largest message in the file. It mixes three
    ''' kinds of fields. Strings and object references are omitted when Nothing. Booleans are always
    ''' written. Dates are written only when their ...Specified flag is True. Arrays (Reasons,
    ''' Items, Comments, StandardComments, Equipment, Job) are written as one element per entry with
    ''' no wrapping element.
    ''' </summary>
    <Serializable(), _
     XmlType(AnonymousType:=True, [Namespace]:="http://rennotor.com/enterprise/billing/csg/orders"), _
     GeneratedCodeAttribute("System.Xml", "4.0.30319.233"), _
     DesignerCategoryAttribute("code"), _
     DebuggerStepThroughAttribute()> _
    Public Class AddOrderRequest

        Private csgHeaderInfoField As CsgHeaderInfo

        Private customerIdField As String

        Private customerTypeField As String

        Private accountIdField As String

        Private accountHandshakeIDField As String

        Private accountTypeField As String

        Private locationIdField As String

        Private orderIDField As String

        Private orderStatusField As String

        Private billingBeginDateField As String

        ''' <summary>
        ''' Boolean with no ...Specified flag, so it is always serialized. Leaving it unset sends an
        ''' explicit false, not an absent element.
        ''' </summary>
        Private selfInstallField As Boolean

        ''' <summary>
        ''' Paired with dueDateFieldSpecified below. The Date value alone cannot be Nothing, so the
        ''' flag is what marks whether a due date was supplied.
        ''' </summary>
        Private dueDateField As Date

        ''' <summary>
        ''' XmlSerializer looks for a member named DueDateSpecified. When that flag is False,
        ''' DueDate is not written, whatever date it holds. On deserialization the flag is set to
        ''' True when the element is present.
        ''' </summary>
        Private dueDateFieldSpecified As Boolean

        ''' <summary>
        ''' Each entry becomes its own Reasons element. A Nothing array writes no elements at all.
        ''' An array containing a Nothing string writes nothing for that entry.
        ''' </summary>
        Private reasonsField() As String

        Private salesRepresentativeField As String

        Private callerField As String

        Private beginDateField As Date

        Private beginDateFieldSpecified As Boolean

        Private endDateField As Date

        Private endDateFieldSpecified As Boolean

        ''' <summary>
        ''' Line items of the order, written as repeated Items elements in array order. Order is
        ''' kept on the way back in when the message is deserialized.
        ''' </summary>
        Private itemsField() As Item

        Private campaignField As String

        Private commentsField() As String

        Private standardCommentsField() As String

        Private equipmentField() As Equipment

        Private virtualField As String

        Private salesChannelField As String

        Private provisioningMethodField As String

        ''' <summary>
        ''' Jobs attached to the new order, typed as AddOrderJob. AddOrderScheduleRequest uses a
        ''' different element type, Job, under the same element name.
        ''' </summary>
        Private jobField() As AddOrderJob

        Public Property CsgHeaderInfo() As CsgHeaderInfo
            Get
                Return Me.csgHeaderInfoField
            End Get
            Set(ByVal value As CsgHeaderInfo)
                Me.csgHeaderInfoField = value
            End Set
        End Property

        Public Property CustomerId() As String
            Get
                Return Me.customerIdField
            End Get
            Set(ByVal value As String)
                Me.customerIdField = value
            End Set
        End Property

        Public Property CustomerType() As String
            Get
                Return Me.customerTypeField
            End Get
            Set(ByVal value As String)
                Me.customerTypeField = value
            End Set
        End Property

        Public Property AccountId() As String
            Get
                Return Me.accountIdField
            End Get
            Set(ByVal value As String)
                Me.accountIdField = value
            End Set
        End Property

        Public Property AccountHandshakeID() As String
            Get
                Return Me.accountHandshakeIDField
            End Get
            Set(ByVal value As String)
                Me.accountHandshakeIDField = value
            End Set
        End Property

        Public Property AccountType() As String
            Get
                Return Me.accountTypeField
            End Get
            Set(ByVal value As String)
                Me.accountTypeField = value
            End Set
        End Property

        Public Property LocationId() As String
            Get
                Return Me.locationIdField
            End Get
            Set(ByVal value As String)
                Me.locationIdField = value
            End Set
        End Property

        Public Property OrderID() As String
            Get
                Return Me.orderIDField
            End Get
            Set(ByVal value As String)
                Me.orderIDField = value
            End Set
        End Property

        Public Property OrderStatus() As String
            Get
                Return Me.orderStatusField
            End Get
            Set(ByVal value As String)
                Me.orderStatusField = value
            End Set
        End Property

        Public Property BillingBeginDate() As String
            Get
                Return Me.billingBeginDateField
            End Get
            Set(ByVal value As String)
                Me.billingBeginDateField = value
            End Set
        End Property

        Public Property SelfInstall() As Boolean
            Get
                Return Me.selfInstallField
            End Get
            Set(ByVal value As Boolean)
                Me.selfInstallField = value
            End Set
        End Property

        ''' <summary>
        ''' DataType "date" makes XmlSerializer write only the calendar day (xs:date) and drop the
        ''' time of day. A value of late afternoon on some day is sent as just that day, and it
        ''' comes back with a midnight time.
        ''' </summary>
        <XmlElement(DataType:="date")> _
        Public Property DueDate() As Date
            Get
                Return Me.dueDateField
            End Get
            Set(ByVal value As Date)
                Me.dueDateField = value
            End Set
        End Property

        ''' <summary>
        ''' XmlIgnore keeps the flag itself out of the XML. XmlSerializer still consults it, by
        ''' naming convention, to decide whether DueDate is emitted. Callers must set it to True
        ''' after assigning DueDate, or the date is silently dropped.
        ''' </summary>
        <XmlIgnore()> _
        Public Property DueDateSpecified() As Boolean
            Get
                Return Me.dueDateFieldSpecified
            End Get
            Set(ByVal value As Boolean)
                Me.dueDateFieldSpecified = value
            End Set
        End Property

        ''' <summary>
        ''' Without this attribute an array would be wrapped in a single container element. With it,
        ''' three reasons produce three consecutive Reasons elements directly under the request.
        ''' </summary>
        <XmlElement("Reasons")> _
        Public Property Reasons() As String()
            Get
                Return Me.reasonsField
            End Get
            Set(ByVal value As String())
                Me.reasonsField = value
            End Set
        End Property

        Public Property SalesRepresentative() As String
            Get
                Return Me.salesRepresentativeField
            End Get
            Set(ByVal value As String)
                Me.salesRepresentativeField = value
            End Set
        End Property

        Public Property Caller() As String
            Get
                Return Me.callerField
            End Get
            Set(ByVal value As String)
                Me.callerField = value
            End Set
        End Property

        <XmlElement(DataType:="date")> _
        Public Property BeginDate() As Date
            Get
                Return Me.beginDateField
            End Get
            Set(ByVal value As Date)
                Me.beginDateField = value
            End Set
        End Property

        ''' <summary>
        ''' Same convention as DueDateSpecified. BeginDate is emitted only when this is True. A
        ''' default Date (DateTime.MinValue) with the flag left False therefore never reaches the
        ''' service.
        ''' </summary>
        <XmlIgnore()> _
        Public Property BeginDateSpecified() As Boolean
            Get
                Return Me.beginDateFieldSpecified
            End Get
            Set(ByVal value As Boolean)
                Me.beginDateFieldSpecified = value
            End Set
        End Property

        <XmlElement(DataType:="date")> _
        Public Property EndDate() As Date
            Get
                Return Me.endDateField
            End Get
            Set(ByVal value As Date)
                Me.endDateField = value
            End Set
        End Property

        ''' <summary>
        ''' Controls EndDate the same way. BeginDate and EndDate each have their own flag, so either
        ''' can be sent without the other.
        ''' </summary>
        <XmlIgnore()> _
        Public Property EndDateSpecified() As Boolean
            Get
                Return Me.endDateFieldSpecified
            End Get
            Set(ByVal value As Boolean)
                Me.endDateFieldSpecified = value
            End Set
        End Property

        ''' <summary>
        ''' Repeated Items elements, one per Item in the array. An empty array and Nothing both
        ''' produce no Items elements, so the receiver cannot tell the two apart.
        ''' </summary>
        <XmlElement("Items")> _
        Public Property Items() As Item()
            Get
                Return Me.itemsField
            End Get
            Set(ByVal value As Item())
                Me.itemsField = value
            End Set
        End Property

        Public Property Campaign() As String
            Get
                Return Me.campaignField
            End Get
            Set(ByVal value As String)
                Me.campaignField = value
            End Set
        End Property

        <XmlElement("Comments")> _
        Public Property Comments() As String()
            Get
                Return Me.commentsField
            End Get
            Set(ByVal value As String())
                Me.commentsField = value
            End Set
        End Property

        <XmlElement("StandardComments")> _
        Public Property StandardComments() As String()
            Get
                Return Me.standardCommentsField
            End Get
            Set(ByVal value As String())
                Me.standardCommentsField = value
            End Set
        End Property

        <XmlElement("Equipment")> _
        Public Property Equipment() As Equipment()
            Get
                Return Me.equipmentField
            End Get
            Set(ByVal value As Equipment())
                Me.equipmentField = value
            End Set
        End Property

        ''' <summary>
        ''' The bracketed name is an escaped identifier. The XML element is still named Virtual, and
        ''' the value is an ordinary string that is omitted when Nothing.
        ''' </summary>
        Public Property [Virtual]() As String
            Get
                Return Me.virtualField
            End Get
            Set(ByVal value As String)
                Me.virtualField = value
            End Set
        End Property

        Public Property SalesChannel() As String
            Get
                Return Me.salesChannelField
            End Get
            Set(ByVal value As String)
                Me.salesChannelField = value
            End Set
        End Property

        Public Property ProvisioningMethod() As String
            Get
                Return Me.provisioningMethodField
            End Get
            Set(ByVal value As String)
                Me.provisioningMethodField = value
            End Set
        End Property

        ''' <summary>
        ''' One Job element per AddOrderJob entry, written directly under the request with no
        ''' wrapper.
        ''' </summary>
        <XmlElement("Job")> _
        Public Property Job() As AddOrderJob()
            Get
                Return Me.jobField
            End Get
            Set(ByVal value As AddOrderJob())
                Me.jobField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Reply to an order creation. Result carries the outcome, and OrderResult carries the
    ''' operation-specific data. Either can come back as Nothing if its element is absent from the
    ''' reply, so callers should check both before reading into them.
    ''' </summary>
    <Serializable(), _
     XmlType(AnonymousType:=True, [Namespace]:="http://rennotor.com/enterprise/billing/csg/orders"), _
     GeneratedCodeAttribute("System.Xml", "4.0.30319.233"), _
     DesignerCategoryAttribute("code"), _
     DebuggerStepThroughAttribute()> _
    Public Class AddOrderResponse

        Private resultField As Result

        Private orderResultField As AddOrderResult

        Public Property Result() As Result
            Get
                Return Me.resultField
            End Get
            Set(ByVal value As Result)
                Me.resultField = value
            End Set
        End Property

        Public Property OrderResult() As AddOrderResult
            Get
                Return Me.orderResultField
            End Get
            Set(ByVal value As AddOrderResult)
                Me.orderResultField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Request body for asking about scheduling for an order. It identifies the order by OrderId,
    ''' LocationId and BusinessUnit, and lists the jobs to schedule in Jobs.
    ''' </summary>
    <Serializable(), _
     XmlType(AnonymousType:=True, [Namespace]:="http://rennotor.com/enterprise/billing/csg/orders"), _
     GeneratedCodeAttribute("System.Xml", "4.0.30319.233"), _
     DesignerCategoryAttribute("code"), _
     DebuggerStepThroughAttribute()> _
    Public Class GetOrderScheduleRequest

        Private csgHeaderInfoField As CsgHeaderInfo

        ''' <summary>
        ''' Always serialized because it has no ...Specified flag. An unset value sends false.
        ''' </summary>
        Private useFirstAvailableField As Boolean

        Private businessUnitField As String

        Private locationIdField As String

        Private orderIdField As String

        Private jobsField() As OrderScheduleJobInfo

        Public Property CsgHeaderInfo() As CsgHeaderInfo
            Get
                Return Me.csgHeaderInfoField
            End Get
            Set(ByVal value As CsgHeaderInfo)
                Me.csgHeaderInfoField = value
            End Set
        End Property

        Public Property UseFirstAvailable() As Boolean
            Get
                Return Me.useFirstAvailableField
            End Get
            Set(ByVal value As Boolean)
                Me.useFirstAvailableField = value
            End Set
        End Property

        Public Property BusinessUnit() As String
            Get
                Return Me.businessUnitField
            End Get
            Set(ByVal value As String)
                Me.businessUnitField = value
            End Set
        End Property

        Public Property LocationId() As String
            Get
                Return Me.locationIdField
            End Get
            Set(ByVal value As String)
                Me.locationIdField = value
            End Set
        End Property

        Public Property OrderId() As String
            Get
                Return Me.orderIdField
            End Get
            Set(ByVal value As String)
                Me.orderIdField = value
            End Set
        End Property

        ''' <summary>
        ''' Each OrderScheduleJobInfo becomes one Jobs element. The element name is plural even
        ''' though it is repeated once per entry.
        ''' </summary>
        <XmlElement("Jobs")> _
        Public Property Jobs() As OrderScheduleJobInfo()
            Get
                Return Me.jobsField
            End Get
            Set(ByVal value As OrderScheduleJobInfo())
                Me.jobsField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Reply to a schedule query, holding the shared Result plus a GetOrderScheduleResult payload.
    ''' Both are Nothing when the matching element is missing.
    ''' </summary>
    <Serializable(), _
     XmlType(AnonymousType:=True, [Namespace]:="http://rennotor.com/enterprise/billing/csg/orders"), _
     GeneratedCodeAttribute("System.Xml", "4.0.30319.233"), _
     DesignerCategoryAttribute("code"), _
     DebuggerStepThroughAttribute()> _
    Public Class GetOrderScheduleResponse

        Private resultField As Result

        Private orderScheduleResultField As GetOrderScheduleResult

        Public Property Result() As Result
            Get
                Return Me.resultField
            End Get
            Set(ByVal value As Result)
                Me.resultField = value
            End Set
        End Property

        Public Property OrderScheduleResult() As GetOrderScheduleResult
            Get
                Return Me.orderScheduleResultField
            End Get
            Set(ByVal value As GetOrderScheduleResult)
                Me.orderScheduleResultField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Request body for deleting an order by OrderId. Resolution codes and free-text comments
    ''' travel as repeated elements.
    ''' </summary>
    <Serializable(), _
     XmlType(AnonymousType:=True, [Namespace]:="http://rennotor.com/enterprise/billing/csg/orders"), _
     GeneratedCodeAttribute("System.Xml", "4.0.30319.233"), _
     DesignerCategoryAttribute("code"), _
     DebuggerStepThroughAttribute()> _
    Public Class DeleteOrderRequest

        Private csgHeaderInfoField As CsgHeaderInfo

        Private orderIdField As String

        ''' <summary>
        ''' Written as repeated ResolutionCodes elements, one per string. Leaving this Nothing sends
        ''' no resolution codes.
        ''' </summary>
        Private resolutionCodesField() As String

        Private commentsField() As String

        Public Property CsgHeaderInfo() As CsgHeaderInfo
            Get
                Return Me.csgHeaderInfoField
            End Get
            Set(ByVal value As CsgHeaderInfo)
                Me.csgHeaderInfoField = value
            End Set
        End Property

        Public Property OrderId() As String
            Get
                Return Me.orderIdField
            End Get
            Set(ByVal value As String)
                Me.orderIdField = value
            End Set
        End Property

        <XmlElement("ResolutionCodes")> _
        Public Property ResolutionCodes() As String()
            Get
                Return Me.resolutionCodesField
            End Get
            Set(ByVal value As String())
                Me.resolutionCodesField = value
            End Set
        End Property

        <XmlElement("Comments")> _
        Public Property Comments() As String()
            Get
                Return Me.commentsField
            End Get
            Set(ByVal value As String())
                Me.commentsField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Reply to a delete, carrying only a Result and no operation-specific payload.
    ''' </summary>
    <Serializable(), _
     XmlType(AnonymousType:=True, [Namespace]:="http://rennotor.com/enterprise/billing/csg/orders"), _
     GeneratedCodeAttribute("System.Xml", "4.0.30319.233"), _
     DesignerCategoryAttribute("code"), _
     DebuggerStepThroughAttribute()> _
    Public Class DeleteOrderResponse

        Private resultField As Result

        Public Property Result() As Result
            Get
                Return Me.resultField
            End Get
            Set(ByVal value As Result)
                Me.resultField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Request body for adding schedule information to an existing order. It names the order by
    ''' OrderId and supplies the jobs to schedule.
    ''' </summary>
    <Serializable(), _
     XmlType(AnonymousType:=True, [Namespace]:="http://rennotor.com/enterprise/billing/csg/orders"), _
     GeneratedCodeAttribute("System.Xml", "4.0.30319.233"), _
     DesignerCategoryAttribute("code"), _
     DebuggerStepThroughAttribute()> _
    Public Class AddOrderScheduleRequest

        Private csgHeaderInfoField As CsgHeaderInfo

        Private orderIdField As String

        Private commentsField() As String

        ''' <summary>
        ''' Uses the Job type, while AddOrderRequest uses AddOrderJob under the same Job element
        ''' name. The two arrays are not interchangeable.
        ''' </summary>
        Private jobField() As Job

        Public Property CsgHeaderInfo() As CsgHeaderInfo
            Get
                Return Me.csgHeaderInfoField
            End Get
            Set(ByVal value As CsgHeaderInfo)
                Me.csgHeaderInfoField = value
            End Set
        End Property

        Public Property OrderId() As String
            Get
                Return Me.orderIdField
            End Get
            Set(ByVal value As String)
                Me.orderIdField = value
            End Set
        End Property

        <XmlElement("Comments")> _
        Public Property Comments() As String()
            Get
                Return Me.commentsField
            End Get
            Set(ByVal value As String())
                Me.commentsField = value
            End Set
        End Property

        <XmlElement("Job")> _
        Public Property Job() As Job()
            Get
                Return Me.jobField
            End Get
            Set(ByVal value As Job())
                Me.jobField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Reply to an add-schedule call. Besides Result, it returns one AddOrderScheduleJobResult per
    ''' Job element in the reply.
    ''' </summary>
    <Serializable(), _
     XmlType(AnonymousType:=True, [Namespace]:="http://rennotor.com/enterprise/billing/csg/orders"), _
     GeneratedCodeAttribute("System.Xml", "4.0.30319.233"), _
     DesignerCategoryAttribute("code"), _
     DebuggerStepThroughAttribute()> _
    Public Class AddOrderScheduleResponse

        Private resultField As Result

        ''' <summary>
        ''' Read from repeated Job elements. If the reply contains none, this stays Nothing rather
        ''' than becoming an empty array.
        ''' </summary>
        Private jobField() As AddOrderScheduleJobResult

        Public Property Result() As Result
            Get
                Return Me.resultField
            End Get
            Set(ByVal value As Result)
                Me.resultField = value
            End Set
        End Property

        <XmlElement("Job")> _
        Public Property Job() As AddOrderScheduleJobResult()
            Get
                Return Me.jobField
            End Get
            Set(ByVal value As AddOrderScheduleJobResult())
                Me.jobField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Request body for opening a trouble order. It has exactly the same fields, types and
    ''' attributes as AddSpecialRequestOrderRequest below, so a change to one usually needs the same
    ''' change in the other.
    ''' </summary>
    <Serializable(), _
     XmlType(AnonymousType:=True, [Namespace]:="http://rennotor.com/enterprise/billing/csg/orders"), _
     GeneratedCodeAttribute("System.Xml", "4.0.30319.233"), _
     DesignerCategoryAttribute("code"), _
     DebuggerStepThroughAttribute()> _
    Public Class AddTroubleOrderRequest

        Private csgHeaderInfoField As CsgHeaderInfo

        Private customerIdField As String

        Private locationIdField As String

        Private accountIdField As String

        Private callerField As String

        Private selfInstallField As Boolean

        Private reasonsField() As String

        Private standardCommentsField() As String

        Private commentsField() As String

        ''' <summary>
        ''' Optional start date. It is serialized as xs:date, and only when BeginDateSpecified is
        ''' True.
        ''' </summary>
        Private beginDateField As Date

        Private beginDateFieldSpecified As Boolean

        Private endDateField As Date

        ''' <summary>
        ''' Flag backing EndDateSpecified. A False value keeps EndDate out of the message.
        ''' </summary>
        Private endDateFieldSpecified As Boolean

        Public Property CsgHeaderInfo() As CsgHeaderInfo
            Get
                Return Me.csgHeaderInfoField
            End Get
            Set(ByVal value As CsgHeaderInfo)
                Me.csgHeaderInfoField = value
            End Set
        End Property

        Public Property CustomerId() As String
            Get
                Return Me.customerIdField
            End Get
            Set(ByVal value As String)
                Me.customerIdField = value
            End Set
        End Property

        Public Property LocationId() As String
            Get
                Return Me.locationIdField
            End Get
            Set(ByVal value As String)
                Me.locationIdField = value
            End Set
        End Property

        Public Property AccountId() As String
            Get
                Return Me.accountIdField
            End Get
            Set(ByVal value As String)
                Me.accountIdField = value
            End Set
        End Property

        Public Property Caller() As String
            Get
                Return Me.callerField
            End Get
            Set(ByVal value As String)
                Me.callerField = value
            End Set
        End Property

        Public Property SelfInstall() As Boolean
            Get
                Return Me.selfInstallField
            End Get
            Set(ByVal value As Boolean)
                Me.selfInstallField = value
            End Set
        End Property

        <XmlElement("Reasons")> _
        Public Property Reasons() As String()
            Get
                Return Me.reasonsField
            End Get
            Set(ByVal value As String())
                Me.reasonsField = value
            End Set
        End Property

        <XmlElement("StandardComments")> _
        Public Property StandardComments() As String()
            Get
                Return Me.standardCommentsField
            End Get
            Set(ByVal value As String())
                Me.standardCommentsField = value
            End Set
        End Property

        <XmlElement("Comments")> _
        Public Property Comments() As String()
            Get
                Return Me.commentsField
            End Get
            Set(ByVal value As String())
                Me.commentsField = value
            End Set
        End Property

        <XmlElement(DataType:="date")> _
        Public Property BeginDate() As Date
            Get
                Return Me.beginDateField
            End Get
            Set(ByVal value As Date)
                Me.beginDateField = value
            End Set
        End Property

        <XmlIgnore()> _
        Public Property BeginDateSpecified() As Boolean
            Get
                Return Me.beginDateFieldSpecified
            End Get
            Set(ByVal value As Boolean)
                Me.beginDateFieldSpecified = value
            End Set
        End Property

        <XmlElement(DataType:="date")> _
        Public Property EndDate() As Date
            Get
                Return Me.endDateField
            End Get
            Set(ByVal value As Date)
                Me.endDateField = value
            End Set
        End Property

        <XmlIgnore()> _
        Public Property EndDateSpecified() As Boolean
            Get
                Return Me.endDateFieldSpecified
            End Get
            Set(ByVal value As Boolean)
                Me.endDateFieldSpecified = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Request body for opening a special-request order. It has the same fields and the same
    ''' serialization rules as AddTroubleOrderRequest: Booleans are always sent, dates are gated by
    ''' their ...Specified flags, and arrays are unwrapped.
    ''' </summary>
    <Serializable(), _
     XmlType(AnonymousType:=True, [Namespace]:="http://rennotor.com/enterprise/billing/csg/orders"), _
     GeneratedCodeAttribute("System.Xml", "4.0.30319.233"), _
     DesignerCategoryAttribute("code"), _
     DebuggerStepThroughAttribute()> _
    Public Class AddSpecialRequestOrderRequest

        Private csgHeaderInfoField As CsgHeaderInfo

        Private customerIdField As String

        Private locationIdField As String

        Private accountIdField As String

        Private callerField As String

        ''' <summary>
        ''' Always sent, because a Boolean has no ...Specified partner here.
        ''' </summary>
        Private selfInstallField As Boolean

        Private reasonsField() As String

        Private standardCommentsField() As String

        Private commentsField() As String

        Private beginDateField As Date

        Private beginDateFieldSpecified As Boolean

        Private endDateField As Date

        Private endDateFieldSpecified As Boolean

        Public Property CsgHeaderInfo() As CsgHeaderInfo
            Get
                Return Me.csgHeaderInfoField
            End Get
            Set(ByVal value As CsgHeaderInfo)
                Me.csgHeaderInfoField = value
            End Set
        End Property

        Public Property CustomerId() As String
            Get
                Return Me.customerIdField
            End Get
            Set(ByVal value As String)
                Me.customerIdField = value
            End Set
        End Property

        Public Property LocationId() As String
            Get
                Return Me.locationIdField
            End Get
            Set(ByVal value As String)
                Me.locationIdField = value
            End Set
        End Property

        Public Property AccountId() As String
            Get
                Return Me.accountIdField
            End Get
            Set(ByVal value As String)
                Me.accountIdField = value
            End Set
        End Property

        Public Property Caller() As String
            Get
                Return Me.callerField
            End Get
            Set(ByVal value As String)
                Me.callerField = value
            End Set
        End Property

        Public Property SelfInstall() As Boolean
            Get
                Return Me.selfInstallField
            End Get
            Set(ByVal value As Boolean)
                Me.selfInstallField = value
            End Set
        End Property

        <XmlElement("Reasons")> _
        Public Property Reasons() As String()
            Get
                Return Me.reasonsField
            End Get
            Set(ByVal value As String())
                Me.reasonsField = value
            End Set
        End Property

        <XmlElement("StandardComments")> _
        Public Property StandardComments() As String()
            Get
                Return Me.standardCommentsField
            End Get
            Set(ByVal value As String())
                Me.standardCommentsField = value
            End Set
        End Property

        <XmlElement("Comments")> _
        Public Property Comments() As String()
            Get
                Return Me.commentsField
            End Get
            Set(ByVal value As String())
                Me.commentsField = value
            End Set
        End Property

        <XmlElement(DataType:="date")> _
        Public Property BeginDate() As Date
            Get
                Return Me.beginDateField
            End Get
            Set(ByVal value As Date)
                Me.beginDateField = value
            End Set
        End Property

        <XmlIgnore()> _
        Public Property BeginDateSpecified() As Boolean
            Get
                Return Me.beginDateFieldSpecified
            End Get
            Set(ByVal value As Boolean)
                Me.beginDateFieldSpecified = value
            End Set
        End Property

        <XmlElement(DataType:="date")> _
        Public Property EndDate() As Date
            Get
                Return Me.endDateField
            End Get
            Set(ByVal value As Date)
                Me.endDateField = value
            End Set
        End Property

        <XmlIgnore()> _
        Public Property EndDateSpecified() As Boolean
            Get
                Return Me.endDateFieldSpecified
            End Get
            Set(ByVal value As Boolean)
                Me.endDateFieldSpecified = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Request body for updating a trouble order. Status, resolutions and comments are sent against
    ''' OrderId, and a completion date can be added. Its shape matches
    ''' UpdateSpecialRequestOrderRequest exactly.
    ''' </summary>
    <Serializable(), _
     XmlType(AnonymousType:=True, [Namespace]:="http://rennotor.com/enterprise/billing/csg/orders"), _
     GeneratedCodeAttribute("System.Xml", "4.0.30319.233"), _
     DesignerCategoryAttribute("code"), _
     DebuggerStepThroughAttribute()> _
    Public Class UpdateTroubleOrderRequest

        Private csgHeaderInfoField As CsgHeaderInfo

        Private orderIdField As String

        Private statusField As String

        ''' <summary>
        ''' Paired with completionDateFieldSpecified. The completion date reaches the service only
        ''' when that flag is True.
        ''' </summary>
        Private completionDateField As Date

        Private completionDateFieldSpecified As Boolean

        Private resolutionsField() As String

        Private standardCommentsField() As String

        Private commentsField() As String

        Public Property CsgHeaderInfo() As CsgHeaderInfo
            Get
                Return Me.csgHeaderInfoField
            End Get
            Set(ByVal value As CsgHeaderInfo)
                Me.csgHeaderInfoField = value
            End Set
        End Property

        Public Property OrderId() As String
            Get
                Return Me.orderIdField
            End Get
            Set(ByVal value As String)
                Me.orderIdField = value
            End Set
        End Property

        Public Property Status() As String
            Get
                Return Me.statusField
            End Get
            Set(ByVal value As String)
                Me.statusField = value
            End Set
        End Property

        ''' <summary>
        ''' Written as a date-only value, so any time of day on CompletionDate is lost in the
        ''' message.
        ''' </summary>
        <XmlElement(DataType:="date")> _
        Public Property CompletionDate() As Date
            Get
                Return Me.completionDateField
            End Get
            Set(ByVal value As Date)
                Me.completionDateField = value
            End Set
        End Property

        ''' <summary>
        ''' Must be set to True alongside CompletionDate. Otherwise XmlSerializer omits the date,
        ''' even though the property holds a value.
        ''' </summary>
        <XmlIgnore()> _
        Public Property CompletionDateSpecified() As Boolean
            Get
                Return Me.completionDateFieldSpecified
            End Get
            Set(ByVal value As Boolean)
                Me.completionDateFieldSpecified = value
            End Set
        End Property

        ''' <summary>
        ''' Each resolution string becomes its own Resolutions element. The element name differs
        ''' from the ResolutionCodes name used by DeleteOrderRequest.
        ''' </summary>
        <XmlElement("Resolutions")> _
        Public Property Resolutions() As String()
            Get
                Return Me.resolutionsField
            End Get
            Set(ByVal value As String())
                Me.resolutionsField = value
            End Set
        End Property

        <XmlElement("StandardComments")> _
        Public Property StandardComments() As String()
            Get
                Return Me.standardCommentsField
            End Get
            Set(ByVal value As String())
                Me.standardCommentsField = value
            End Set
        End Property

        <XmlElement("Comments")> _
        Public Property Comments() As String()
            Get
                Return Me.commentsField
            End Get
            Set(ByVal value As String())
                Me.commentsField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Reply to a trouble-order update, carrying only a Result.
    ''' </summary>
    <Serializable(), _
     XmlType(AnonymousType:=True, [Namespace]:="http://rennotor.com/enterprise/billing/csg/orders"), _
     GeneratedCodeAttribute("System.Xml", "4.0.30319.233"), _
     DesignerCategoryAttribute("code"), _
     DebuggerStepThroughAttribute()> _
    Public Class UpdateTroubleOrderResponse

        Private resultField As Result

        Public Property Result() As Result
            Get
                Return Me.resultField
            End Get
            Set(ByVal value As Result)
                Me.resultField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Request body for updating a special-request order. It has the same fields and serialization
    ''' behavior as UpdateTroubleOrderRequest.
    ''' </summary>
    <Serializable(), _
     XmlType(AnonymousType:=True, [Namespace]:="http://rennotor.com/enterprise/billing/csg/orders"), _
     GeneratedCodeAttribute("System.Xml", "4.0.30319.233"), _
     DesignerCategoryAttribute("code"), _
     DebuggerStepThroughAttribute()> _
    Public Class UpdateSpecialRequestOrderRequest

        Private csgHeaderInfoField As CsgHeaderInfo

        Private orderIdField As String

        Private statusField As String

        Private completionDateField As Date

        Private completionDateFieldSpecified As Boolean

        Private resolutionsField() As String

        Private standardCommentsField() As String

        Private commentsField() As String

        Public Property CsgHeaderInfo() As CsgHeaderInfo
            Get
                Return Me.csgHeaderInfoField
            End Get
            Set(ByVal value As CsgHeaderInfo)
                Me.csgHeaderInfoField = value
            End Set
        End Property

        Public Property OrderId() As String
            Get
                Return Me.orderIdField
            End Get
            Set(ByVal value As String)
                Me.orderIdField = value
            End Set
        End Property

        Public Property Status() As String
            Get
                Return Me.statusField
            End Get
            Set(ByVal value As String)
                Me.statusField = value
            End Set
        End Property

        <XmlElement(DataType:="date")> _
        Public Property CompletionDate() As Date
            Get
                Return Me.completionDateField
            End Get
            Set(ByVal value As Date)
                Me.completionDateField = value
            End Set
        End Property

        <XmlIgnore()> _
        Public Property CompletionDateSpecified() As Boolean
            Get
                Return Me.completionDateFieldSpecified
            End Get
            Set(ByVal value As Boolean)
                Me.completionDateFieldSpecified = value
            End Set
        End Property

        <XmlElement("Resolutions")> _
        Public Property Resolutions() As String()
            Get
                Return Me.resolutionsField
            End Get
            Set(ByVal value As String())
                Me.resolutionsField = value
            End Set
        End Property

        <XmlElement("StandardComments")> _
        Public Property StandardComments() As String()
            Get
                Return Me.standardCommentsField
            End Get
            Set(ByVal value As String())
                Me.standardCommentsField = value
            End Set
        End Property

        <XmlElement("Comments")> _
        Public Property Comments() As String()
            Get
                Return Me.commentsField
            End Get
            Set(ByVal value As String())
                Me.commentsField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Reply to a special-request update, carrying only a Result.
    ''' </summary>
    <Serializable(), _
     XmlType(AnonymousType:=True, [Namespace]:="http://rennotor.com/enterprise/billing/csg/orders"), _
     GeneratedCodeAttribute("System.Xml", "4.0.30319.233"), _
     DesignerCategoryAttribute("code"), _
     DebuggerStepThroughAttribute()> _
    Public Class UpdateSpecialRequestOrderResponse

        Private resultField As Result

        Public Property Result() As Result
            Get
                Return Me.resultField
            End Get
            Set(ByVal value As Result)
                Me.resultField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Reply to an available-numbers lookup. Result carries the outcome and AvailableNumbersResult
    ''' carries the numbers payload; either is Nothing if absent from the XML.
    ''' </summary>
    <Serializable(), _
     XmlType(AnonymousType:=True, [Namespace]:="http://rennotor.com/enterprise/billing/csg/orders"), _
     GeneratedCodeAttribute("System.Xml", "4.0.30319.233"), _
     DesignerCategoryAttribute("code"), _
     DebuggerStepThroughAttribute()> _
    Public Class GetAvailableNumbersResponse

        Private resultField As Result

        Private availableNumbersResultField As GetAvailableNumbersResult

        Public Property Result() As Result
            Get
                Return Me.resultField
            End Get
            Set(ByVal value As Result)
                Me.resultField = value
            End Set
        End Property

        Public Property AvailableNumbersResult() As GetAvailableNumbersResult
            Get
                Return Me.availableNumbersResultField
            End Get
            Set(ByVal value As GetAvailableNumbersResult)
                Me.availableNumbersResultField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Request body for the voice product list call. Unlike the other requests, it carries no
    ''' CsgHeaderInfo. It takes a locationKey, a nested product parameter object and a sales
    ''' channel.
    ''' </summary>
    <Serializable(), _
     XmlType(AnonymousType:=True, [Namespace]:="http://rennotor.com/enterprise/billing/csg/orders"), _
     GeneratedCodeAttribute("System.Xml", "4.0.30319.233"), _
     DesignerCategoryAttribute("code"), _
     DebuggerStepThroughAttribute()> _
    Public Class getAvailableVoiceProductListRequest

        Private locationField As locationKey

        Private productField As getAvailableVoiceProductListRequestProduct

        Private salesChannelField As String

        ''' <summary>
        ''' Form Unqualified writes the Location element without a namespace, while its parent
        ''' element and SalesChannel stay in the orders namespace. Keep the attribute, or the
        ''' element name's namespace changes.
        ''' </summary>
        <XmlElement(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> _
        Public Property Location() As locationKey
            Get
                Return Me.locationField
            End Get
            Set(ByVal value As locationKey)
                Me.locationField = value
            End Set
        End Property

        ''' <summary>
        ''' Also unqualified, so Product is written with no namespace. The object inside is
        ''' getAvailableVoiceProductListRequestProduct.
        ''' </summary>
        <XmlElement(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> _
        Public Property Product() As getAvailableVoiceProductListRequestProduct
            Get
                Return Me.productField
            End Get
            Set(ByVal value As getAvailableVoiceProductListRequestProduct)
                Me.productField = value
            End Set
        End Property

        Public Property SalesChannel() As String
            Get
                Return Me.salesChannelField
            End Get
            Set(ByVal value As String)
                Me.salesChannelField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Nested product element for the voice product list request. It holds one string,
    ''' ParameterData, which is omitted when Nothing.
    ''' </summary>
    <Serializable(), _
     XmlType(AnonymousType:=True, [Namespace]:="http://rennotor.com/enterprise/billing/csg/orders"), _
     GeneratedCodeAttribute("System.Xml", "4.0.30319.233"), _
     DesignerCategoryAttribute("code"), _
     DebuggerStepThroughAttribute()> _
    Public Class getAvailableVoiceProductListRequestProduct

        Private parameterDataField As String

        Public Property ParameterData() As String
            Get
                Return Me.parameterDataField
            End Get
            Set(ByVal value As String)
                Me.parameterDataField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Reply to the voice product list call. It uses its own nested Response object for the return
    ''' code and messages, instead of the shared Result type the other responses use. It also
    ''' carries business and location keys and the product list.
    ''' </summary>
    <Serializable(), _
     XmlType(AnonymousType:=True, [Namespace]:="http://rennotor.com/enterprise/billing/csg/orders"), _
     GeneratedCodeAttribute("System.Xml", "4.0.30319.233"), _
     DesignerCategoryAttribute("code"), _
     DebuggerStepThroughAttribute()> _
    Public Class GetAvailableVoiceProductListResponse

        ''' <summary>
        ''' This element keeps the orders namespace. Business, Location and ProductList below are
        ''' unqualified, so the reply mixes qualified and unqualified children.
        ''' </summary>
        Private responseField As GetAvailableVoiceProductListResponseResponse

        Private businessField As businessKey

        Private locationField As locationKey

        Private productListField As GetAvailableVoiceProductListResponseProductList

        Public Property Response() As GetAvailableVoiceProductListResponseResponse
            Get
                Return Me.responseField
            End Get
            Set(ByVal value As GetAvailableVoiceProductListResponseResponse)
                Me.responseField = value
            End Set
        End Property

        ''' <summary>
        ''' Unqualified element, so XmlSerializer expects Business with no namespace when reading
        ''' the reply.
        ''' </summary>
        <XmlElement(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> _
        Public Property Business() As businessKey
            Get
                Return Me.businessField
            End Get
            Set(ByVal value As businessKey)
                Me.businessField = value
            End Set
        End Property

        <XmlElement(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> _
        Public Property Location() As locationKey
            Get
                Return Me.locationField
            End Get
            Set(ByVal value As locationKey)
                Me.locationField = value
            End Set
        End Property

        ''' <summary>
        ''' Unqualified element holding the list object. It stays Nothing if the reply has no
        ''' ProductList element.
        ''' </summary>
        <XmlElement(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> _
        Public Property ProductList() As GetAvailableVoiceProductListResponseProductList
            Get
                Return Me.productListField
            End Get
            Set(ByVal value As GetAvailableVoiceProductListResponseProductList)
                Me.productListField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Status part of the voice product list reply: one return code plus any number of message
    ''' strings.
    ''' </summary>
    <Serializable(), _
     XmlType(AnonymousType:=True, [Namespace]:="http://rennotor.com/enterprise/billing/csg/orders"), _
     GeneratedCodeAttribute("System.Xml", "4.0.30319.233"), _
     DesignerCategoryAttribute("code"), _
     DebuggerStepThroughAttribute()> _
    Public Class GetAvailableVoiceProductListResponseResponse

        Private returnCodeField As String

        Private messageField() As String

        ''' <summary>
        ''' DataType "integer" maps the element to xs:integer while keeping it as a String.
        ''' Arbitrarily long digit strings therefore survive without overflowing a numeric type, and
        ''' callers must parse the text themselves before comparing it to a number.
        ''' </summary>
        <XmlElement(DataType:="integer")> _
        Public Property ReturnCode() As String
            Get
                Return Me.returnCodeField
            End Get
            Set(ByVal value As String)
                Me.returnCodeField = value
            End Set
        End Property

        ''' <summary>
        ''' Each Message element in the reply becomes one entry, in document order. With no Message
        ''' elements, the property stays Nothing.
        ''' </summary>
        <XmlElement("Message")> _
        Public Property Message() As String()
            Get
                Return Me.messageField
            End Get
            Set(ByVal value As String())
                Me.messageField = value
            End Set
        End Property
    End Class

End Namespace
