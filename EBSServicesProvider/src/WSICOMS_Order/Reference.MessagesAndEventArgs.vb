' Defines the message objects an order-service client sends and receives, and the event arguments
' that deliver each finished asynchronous call's response. Each request class carries an
' IcomsHeaderInfo plus account and work-order keys, and each response pairs a Result with an
' operation-specific payload. Each completion args class hands that response back through its
' Result property. XmlSerializer reads and writes only the public properties, and the private
' fields merely back them. Optional value-type elements are gated by XmlIgnore'd Specified flags,
' and arrays become repeated sibling elements with no wrapper.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace WSICOMS_Order
    
    ''' <summary>
    ''' Holds the settings for one telephone line, sent as an entry of
    ''' AddOrderRequest.TelephoneDetails. Every code, count and limit here that is not enum-typed is
    ''' a String, so nothing checks that values such as ToNbrofLines or TollLimit are numeric before
    ''' they are sent.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://provider.example/enterprise/billing/icoms/orders")>  _
    Public Class TelephoneDetail
        
        Private serviceOccurenceField As String
        
        Private occurExtKeyField As String
        
        Private primaryAddlField As String
        
        Private nonPublishedCodeField As String
        
        ''' <summary>
        ''' Held as text, so a line count of 2 is sent as the string 2, and formatting such as
        ''' leading zeros passes through unchanged.
        ''' </summary>
        Private toNbrofLinesField As String
        
        Public Property ServiceOccurence() As String
            Get
                Return Me.serviceOccurenceField
            End Get
            Set
                Me.serviceOccurenceField = value
            End Set
        End Property
        
        Public Property OccurExtKey() As String
            Get
                Return Me.occurExtKeyField
            End Get
            Set
                Me.occurExtKeyField = value
            End Set
        End Property
        
        Public Property PrimaryAddl() As String
            Get
                Return Me.primaryAddlField
            End Get
            Set
                Me.primaryAddlField = value
            End Set
        End Property
        
        Public Property NonPublishedCode() As String
            Get
                Return Me.nonPublishedCodeField
            End Get
            Set
                Me.nonPublishedCodeField = value
            End Set
        End Property
        
        Public Property ToNbrofLines() As String
            Get
                Return Me.toNbrofLinesField
            End Get
            Set
                Me.toNbrofLinesField = value
            End Set
        End Property
        
        ''' <summary>
        ''' A second block of backing fields follows the first block of properties; only the
        ''' properties, not where the fields sit, matter to XmlSerializer.
        ''' </summary>
        Private priorityField As String
        
        Private tollLimitField As String
        
        Private tollDetlThresholdField As String
        
        Private discMajorCodeField As String
        
        Private discMinorResnField As String
        
        ''' <summary>
        ''' Paired with callBlockingCodeFieldSpecified: XmlSerializer writes CallBlockingCode only
        ''' when that flag is True, and sets the flag to True when it reads the element.
        ''' </summary>
        Private callBlockingCodeField As TelephoneDetailCallBlockingCode
        
        Private callBlockingCodeFieldSpecified As Boolean
        
        ''' <summary>
        ''' Has no Specified partner, so CallerIDCode is always written; if never assigned it goes
        ''' out as its enum's zero member rather than being left out.
        ''' </summary>
        Private callerIDCodeField As TelephoneDetailCallerIDCode
        
        Private telSvcCatField As TelephoneDetailTelSvcCat
        
        Private telSvcCatFieldSpecified As Boolean
        
        Private lineDirectionField As TelephoneDetailLineDirection
        
        Private signalTypeCodeField As String
        
        Private dialTypeCodeField As String
        
        Private telContractNbrField As String
        
        Private printItemizedUsageField As TelephoneDetailPrintItemizedUsage
        
        Public Property Priority() As String
            Get
                Return Me.priorityField
            End Get
            Set
                Me.priorityField = value
            End Set
        End Property
        
        Public Property TollLimit() As String
            Get
                Return Me.tollLimitField
            End Get
            Set
                Me.tollLimitField = value
            End Set
        End Property
        
        Public Property TollDetlThreshold() As String
            Get
                Return Me.tollDetlThresholdField
            End Get
            Set
                Me.tollDetlThresholdField = value
            End Set
        End Property
        
        Public Property DiscMajorCode() As String
            Get
                Return Me.discMajorCodeField
            End Get
            Set
                Me.discMajorCodeField = value
            End Set
        End Property
        
        Public Property DiscMinorResn() As String
            Get
                Return Me.discMinorResnField
            End Get
            Set
                Me.discMinorResnField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Assigning this property does not set CallBlockingCodeSpecified; a caller who sets a code
        ''' but leaves the flag False sends no call-blocking element at all.
        ''' </summary>
        Public Property CallBlockingCode() As TelephoneDetailCallBlockingCode
            Get
                Return Me.callBlockingCodeField
            End Get
            Set
                Me.callBlockingCodeField = value
            End Set
        End Property
        
        ''' <summary>
        ''' XmlIgnore keeps the flag itself out of the XML; XmlSerializer recognises it through the
        ''' name pattern of the property name followed by Specified.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property CallBlockingCodeSpecified() As Boolean
            Get
                Return Me.callBlockingCodeFieldSpecified
            End Get
            Set
                Me.callBlockingCodeFieldSpecified = value
            End Set
        End Property
        
        Public Property CallerIDCode() As TelephoneDetailCallerIDCode
            Get
                Return Me.callerIDCodeField
            End Get
            Set
                Me.callerIDCodeField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Gated the same way as CallBlockingCode: set TelSvcCatSpecified to True along with the
        ''' value, or the category is dropped from the message.
        ''' </summary>
        Public Property TelSvcCat() As TelephoneDetailTelSvcCat
            Get
                Return Me.telSvcCatField
            End Get
            Set
                Me.telSvcCatField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property TelSvcCatSpecified() As Boolean
            Get
                Return Me.telSvcCatFieldSpecified
            End Get
            Set
                Me.telSvcCatFieldSpecified = value
            End Set
        End Property
        
        ''' <summary>
        ''' Like CallerIDCode and PrintItemizedUsage, this property is always serialized because it
        ''' has no Specified flag.
        ''' </summary>
        Public Property LineDirection() As TelephoneDetailLineDirection
            Get
                Return Me.lineDirectionField
            End Get
            Set
                Me.lineDirectionField = value
            End Set
        End Property
        
        Public Property SignalTypeCode() As String
            Get
                Return Me.signalTypeCodeField
            End Get
            Set
                Me.signalTypeCodeField = value
            End Set
        End Property
        
        Public Property DialTypeCode() As String
            Get
                Return Me.dialTypeCodeField
            End Get
            Set
                Me.dialTypeCodeField = value
            End Set
        End Property
        
        Public Property TelContractNbr() As String
            Get
                Return Me.telContractNbrField
            End Get
            Set
                Me.telContractNbrField = value
            End Set
        End Property
        
        Public Property PrintItemizedUsage() As TelephoneDetailPrintItemizedUsage
            Get
                Return Me.printItemizedUsageField
            End Get
            Set
                Me.printItemizedUsageField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' A group code and campaign code pair, sent as one repeated Campaigns element of
    ''' AddOrderRequest. Both codes are strings, and XmlSerializer omits either element when it is
    ''' Nothing.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://provider.example/enterprise/billing/icoms/orders")>  _
    Public Class Campaign
        
        Private groupCodeField As String
        
        Private campaignCodeField As String
        
        Public Property GroupCode() As String
            Get
                Return Me.groupCodeField
            End Get
            Set
                Me.groupCodeField = value
            End Set
        End Property
        
        Public Property CampaignCode() As String
            Get
                Return Me.campaignCodeField
            End Get
            Set
                Me.campaignCodeField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' One charge line in AddOrderRequest.OneTimeCharges, made of a code, an optional quantity and
    ''' an install amount control that defaults to S.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://provider.example/enterprise/billing/icoms/orders")>  _
    Public Class OneTimeCharge
        
        Private codeField As String
        
        ''' <summary>
        ''' An Integer starts at 0, which cannot be told apart from a real zero quantity, so
        ''' QuantitySpecified decides whether the element is sent. With Quantity set to 3 and the
        ''' flag left False, no quantity reaches the service.
        ''' </summary>
        Private quantityField As Integer
        
        Private quantityFieldSpecified As Boolean
        
        ''' <summary>
        ''' Initialised to S to agree with the DefaultValue attribute on InstallAmtCtrl, so when the
        ''' element is absent on read, S stays in place.
        ''' </summary>
        Private installAmtCtrlField As String = "S"
        
        Public Property Code() As String
            Get
                Return Me.codeField
            End Get
            Set
                Me.codeField = value
            End Set
        End Property
        
        Public Property Quantity() As Integer
            Get
                Return Me.quantityField
            End Get
            Set
                Me.quantityField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property QuantitySpecified() As Boolean
            Get
                Return Me.quantityFieldSpecified
            End Get
            Set
                Me.quantityFieldSpecified = value
            End Set
        End Property
        
        ''' <summary>
        ''' XmlSerializer skips writing this element whenever its value equals S, so S is never sent
        ''' explicitly. A different value such as M makes the element appear, and Nothing writes
        ''' nothing.
        ''' </summary>
        <System.ComponentModel.DefaultValueAttribute("S")>  _
        Public Property InstallAmtCtrl() As String
            Get
                Return Me.installAmtCtrlField
            End Get
            Set
                Me.installAmtCtrlField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' The header that each request class here carries as its first property; its only content is a
    ''' SiteId.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://provider.example/enterprise/billing/icoms/orders")>  _
    Public Class IcomsHeaderInfo
        
        Private siteIdField As SiteId
        
        Public Property SiteId() As SiteId
            Get
                Return Me.siteIdField
            End Get
            Set
                Me.siteIdField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' The input to an add-order call. AnonymousType maps the class to an unnamed schema type, so
    ''' its XML element name comes from the element that uses it rather than from a type name. The
    ''' properties appear in two groups, each after its own block of fields.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://provider.example/enterprise/billing/icoms/orders")>  _
    Public Class AddOrderRequest
        
        ''' <summary>
        ''' Starts as Nothing; if it is never set, no header element is written, because
        ''' XmlSerializer omits Nothing objects.
        ''' </summary>
        Private icomsHeaderInfoField As IcomsHeaderInfo
        
        ''' <summary>
        ''' Account and phone identifiers are strings, so leading zeros in them survive the round
        ''' trip.
        ''' </summary>
        Private accountIdField As String
        
        Private phoneNumberField As String
        
        ''' <summary>
        ''' SelfInstall has no Specified flag, so False is sent whenever it is not set, and an unset
        ''' value looks the same as an explicit False.
        ''' </summary>
        Private selfInstallField As Boolean
        
        Private campaignNumberField As String
        
        ''' <summary>
        ''' TaskCode and RetainCode are enum fields without Specified flags, so they are always
        ''' written, as their zero members if never assigned.
        ''' </summary>
        Private taskCodeField As AddOrderRequestTaskCode
        
        Private retainCodeField As AddOrderRequestRetainCode
        
        Private salesRepresentativeField As String
        
        Private reasonCodeField As String
        
        Private techNumberField As String
        
        Private statusField As String
        
        Private employeeTypeField As String
        
        Private callCodeField As String
        
        Private primarySolutionCodeField As String
        
        ''' <summary>
        ''' Arrays start as Nothing. A Nothing or empty array produces no OneTimeCharges elements at
        ''' all, while an array of three items produces three sibling elements.
        ''' </summary>
        Private oneTimeChargesField() As OneTimeCharge
        
        Private servicesField() As Service
        
        ''' <summary>
        ''' This is the first of three check-in comment lines; the second and third are declared
        ''' further down with their own fields.
        ''' </summary>
        Private checkinCommentLine1Field As String
        
        Public Property IcomsHeaderInfo() As IcomsHeaderInfo
            Get
                Return Me.icomsHeaderInfoField
            End Get
            Set
                Me.icomsHeaderInfoField = value
            End Set
        End Property
        
        Public Property AccountId() As String
            Get
                Return Me.accountIdField
            End Get
            Set
                Me.accountIdField = value
            End Set
        End Property
        
        Public Property PhoneNumber() As String
            Get
                Return Me.phoneNumberField
            End Get
            Set
                Me.phoneNumberField = value
            End Set
        End Property
        
        Public Property SelfInstall() As Boolean
            Get
                Return Me.selfInstallField
            End Get
            Set
                Me.selfInstallField = value
            End Set
        End Property
        
        Public Property CampaignNumber() As String
            Get
                Return Me.campaignNumberField
            End Get
            Set
                Me.campaignNumberField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Assigning TaskCode cannot keep it out of the message, since the element is always
        ''' written.
        ''' </summary>
        Public Property TaskCode() As AddOrderRequestTaskCode
            Get
                Return Me.taskCodeField
            End Get
            Set
                Me.taskCodeField = value
            End Set
        End Property
        
        Public Property RetainCode() As AddOrderRequestRetainCode
            Get
                Return Me.retainCodeField
            End Get
            Set
                Me.retainCodeField = value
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
        
        Public Property ReasonCode() As String
            Get
                Return Me.reasonCodeField
            End Get
            Set
                Me.reasonCodeField = value
            End Set
        End Property
        
        Public Property TechNumber() As String
            Get
                Return Me.techNumberField
            End Get
            Set
                Me.techNumberField = value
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
        
        Public Property EmployeeType() As String
            Get
                Return Me.employeeTypeField
            End Get
            Set
                Me.employeeTypeField = value
            End Set
        End Property
        
        Public Property CallCode() As String
            Get
                Return Me.callCodeField
            End Get
            Set
                Me.callCodeField = value
            End Set
        End Property
        
        Public Property PrimarySolutionCode() As String
            Get
                Return Me.primarySolutionCodeField
            End Get
            Set
                Me.primarySolutionCodeField = value
            End Set
        End Property
        
        ''' <summary>
        ''' XmlElement on an array removes the wrapper element: each OneTimeCharge is written
        ''' directly as a OneTimeCharges element under the request. On read, every such sibling is
        ''' gathered back into the array in document order.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("OneTimeCharges")>  _
        Public Property OneTimeCharges() As OneTimeCharge()
            Get
                Return Me.oneTimeChargesField
            End Get
            Set
                Me.oneTimeChargesField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Services follows the same unwrapped pattern, with one Services element per array entry.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("Services")>  _
        Public Property Services() As Service()
            Get
                Return Me.servicesField
            End Get
            Set
                Me.servicesField = value
            End Set
        End Property
        
        Public Property CheckinCommentLine1() As String
            Get
                Return Me.checkinCommentLine1Field
            End Get
            Set
                Me.checkinCommentLine1Field = value
            End Set
        End Property
        
        ''' <summary>
        ''' These fields back the properties declared after CheckinCommentLine1. The check-in
        ''' comment lines are three separate strings rather than an array, so there is no place for
        ''' a fourth line.
        ''' </summary>
        Private checkinCommentLine2Field As String
        
        Private checkinCommentLine3Field As String
        
        ''' <summary>
        ''' Five more unwrapped arrays follow: Campaigns, TelephoneDetails, Carriers,
        ''' DirectoryListings and PortInfo, each entry written as a sibling element named after its
        ''' property.
        ''' </summary>
        Private campaignsField() As Campaign
        
        Private telephoneDetailsField() As TelephoneDetail
        
        Private carriersField() As Carrier
        
        Private directoryListingsField() As DirectoryListing
        
        Private portInfoField() As PortInfo
        
        ''' <summary>
        ''' Each filter date has its own Specified flag because Date is a value type; without the
        ''' flag, an unset date would be sent as Date's minimum value.
        ''' </summary>
        Private filterBeginDateField As Date
        
        Private filterBeginDateFieldSpecified As Boolean
        
        Private filterEndDateField As Date
        
        Private filterEndDateFieldSpecified As Boolean
        
        ''' <summary>
        ''' Comments and TimeSlotAvailSlots are plain String arrays, and each entry is written as
        ''' its own element named after the property.
        ''' </summary>
        Private commentsField() As String
        
        Private timeSlotAvailSlotsField() As String
        
        Private scheduleInstallField As ScheduleInstall
        
        Public Property CheckinCommentLine2() As String
            Get
                Return Me.checkinCommentLine2Field
            End Get
            Set
                Me.checkinCommentLine2Field = value
            End Set
        End Property
        
        Public Property CheckinCommentLine3() As String
            Get
                Return Me.checkinCommentLine3Field
            End Get
            Set
                Me.checkinCommentLine3Field = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute("Campaigns")>  _
        Public Property Campaigns() As Campaign()
            Get
                Return Me.campaignsField
            End Get
            Set
                Me.campaignsField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Each TelephoneDetail carries its own Specified flags, so call blocking and service
        ''' category are gated per line, not per request.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("TelephoneDetails")>  _
        Public Property TelephoneDetails() As TelephoneDetail()
            Get
                Return Me.telephoneDetailsField
            End Get
            Set
                Me.telephoneDetailsField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute("Carriers")>  _
        Public Property Carriers() As Carrier()
            Get
                Return Me.carriersField
            End Get
            Set
                Me.carriersField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute("DirectoryListings")>  _
        Public Property DirectoryListings() As DirectoryListing()
            Get
                Return Me.directoryListingsField
            End Get
            Set
                Me.directoryListingsField = value
            End Set
        End Property
        
        ''' <summary>
        ''' This property is an array even though its name is singular; each entry is written as its
        ''' own PortInfo element.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("PortInfo")>  _
        Public Property PortInfo() As PortInfo()
            Get
                Return Me.portInfoField
            End Get
            Set
                Me.portInfoField = value
            End Set
        End Property
        
        ''' <summary>
        ''' DataType date writes only the calendar day, as an xs:date value. Any time of day on the
        ''' assigned Date, such as 14:30, is dropped, and reading it back gives midnight.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="date")>  _
        Public Property FilterBeginDate() As Date
            Get
                Return Me.filterBeginDateField
            End Get
            Set
                Me.filterBeginDateField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Must be set True for FilterBeginDate to be sent. On read it becomes True only if the
        ''' element was present, so check it before relying on FilterBeginDate.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property FilterBeginDateSpecified() As Boolean
            Get
                Return Me.filterBeginDateFieldSpecified
            End Get
            Set
                Me.filterBeginDateFieldSpecified = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(DataType:="date")>  _
        Public Property FilterEndDate() As Date
            Get
                Return Me.filterEndDateField
            End Get
            Set
                Me.filterEndDateField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Works the same way as FilterBeginDateSpecified, but for FilterEndDate. The two flags are
        ''' independent, so one end of the range can be sent without the other.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property FilterEndDateSpecified() As Boolean
            Get
                Return Me.filterEndDateFieldSpecified
            End Get
            Set
                Me.filterEndDateFieldSpecified = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute("Comments")>  _
        Public Property Comments() As String()
            Get
                Return Me.commentsField
            End Get
            Set
                Me.commentsField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute("TimeSlotAvailSlots")>  _
        Public Property TimeSlotAvailSlots() As String()
            Get
                Return Me.timeSlotAvailSlotsField
            End Get
            Set
                Me.timeSlotAvailSlotsField = value
            End Set
        End Property
        
        ''' <summary>
        ''' A single ScheduleInstall object rather than an array; if left Nothing, it is omitted
        ''' from the XML.
        ''' </summary>
        Public Property ScheduleInstall() As ScheduleInstall
            Get
                Return Me.scheduleInstallField
            End Get
            Set
                Me.scheduleInstallField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' The output of an add-order call. Result carries the call's outcome and OrderResult the order
    ''' data; either is Nothing after deserialization if the response left that element out.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://provider.example/enterprise/billing/icoms/orders")>  _
    Public Class AddOrderResponse
        
        Private resultField As Result
        
        Private orderResultField As AddOrderResult
        
        Public Property Result() As Result
            Get
                Return Me.resultField
            End Get
            Set
                Me.resultField = value
            End Set
        End Property
        
        Public Property OrderResult() As AddOrderResult
            Get
                Return Me.orderResultField
            End Get
            Set
                Me.orderResultField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' The input to a schedule lookup, keyed by account and work order, with optional service and
    ''' time code lists and a date window.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://provider.example/enterprise/billing/icoms/orders")>  _
    Public Class GetOrderScheduleRequest
        
        Private icomsHeaderInfoField As IcomsHeaderInfo
        
        Private accountIdField As String
        
        ''' <summary>
        ''' The work order number is a string key; the same account and work order pair appears
        ''' again in the add-schedule and delete requests.
        ''' </summary>
        Private workOrderNumberField As String
        
        Private serviceCodesField() As String
        
        Private searchTypeField As GetOrderScheduleRequestSearchType
        
        ''' <summary>
        ''' BeginDate and EndDate have no Specified flags, so both are always sent. A caller who
        ''' sets neither sends Date's minimum value as both ends of the window.
        ''' </summary>
        Private beginDateField As Date
        
        Private endDateField As Date
        
        Private timeCodesField() As String
        
        Public Property IcomsHeaderInfo() As IcomsHeaderInfo
            Get
                Return Me.icomsHeaderInfoField
            End Get
            Set
                Me.icomsHeaderInfoField = value
            End Set
        End Property
        
        Public Property AccountId() As String
            Get
                Return Me.accountIdField
            End Get
            Set
                Me.accountIdField = value
            End Set
        End Property
        
        Public Property WorkOrderNumber() As String
            Get
                Return Me.workOrderNumberField
            End Get
            Set
                Me.workOrderNumberField = value
            End Set
        End Property
        
        ''' <summary>
        ''' ServiceCodes and TimeCodes repeat unwrapped, like the arrays in AddOrderRequest, so
        ''' codes A and B become two ServiceCodes elements.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("ServiceCodes")>  _
        Public Property ServiceCodes() As String()
            Get
                Return Me.serviceCodesField
            End Get
            Set
                Me.serviceCodesField = value
            End Set
        End Property
        
        ''' <summary>
        ''' SearchType is always sent and defaults to its enum's zero member.
        ''' </summary>
        Public Property SearchType() As GetOrderScheduleRequestSearchType
            Get
                Return Me.searchTypeField
            End Get
            Set
                Me.searchTypeField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Only the date part is serialized, as with AddOrderRequest's filter dates.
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
        
        <System.Xml.Serialization.XmlElementAttribute(DataType:="date")>  _
        Public Property EndDate() As Date
            Get
                Return Me.endDateField
            End Get
            Set
                Me.endDateField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute("TimeCodes")>  _
        Public Property TimeCodes() As String()
            Get
                Return Me.timeCodesField
            End Get
            Set
                Me.timeCodesField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Pairs the call's Result with a GetOrderScheduleResult payload, in the same shape as the
    ''' other responses here.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://provider.example/enterprise/billing/icoms/orders")>  _
    Public Class GetOrderScheduleResponse
        
        Private resultField As Result
        
        ''' <summary>
        ''' The property name matches the payload property of AddOrderScheduleResponse, but the type
        ''' here is GetOrderScheduleResult, so code handling both responses cannot share one
        ''' variable for it.
        ''' </summary>
        Private orderScheduleResultField As GetOrderScheduleResult
        
        Public Property Result() As Result
            Get
                Return Me.resultField
            End Get
            Set
                Me.resultField = value
            End Set
        End Property
        
        Public Property OrderScheduleResult() As GetOrderScheduleResult
            Get
                Return Me.orderScheduleResultField
            End Get
            Set
                Me.orderScheduleResultField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Requests an appointment for an existing work order, offering up to three RequestedSchedule
    ''' choices named primary, secondary and tertiary.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://provider.example/enterprise/billing/icoms/orders")>  _
    Public Class AddOrderScheduleRequest
        
        Private icomsHeaderInfoField As IcomsHeaderInfo
        
        Private accountIdField As String
        
        Private workOrderNumberField As String
        
        ''' <summary>
        ''' The three choices are independent objects rather than an array, so each keeps its own
        ''' element name in the XML, and any left Nothing is simply not written.
        ''' </summary>
        Private primaryScheduleField As RequestedSchedule
        
        Private secondaryScheduleField As RequestedSchedule
        
        Private tertiaryScheduleField As RequestedSchedule
        
        Public Property IcomsHeaderInfo() As IcomsHeaderInfo
            Get
                Return Me.icomsHeaderInfoField
            End Get
            Set
                Me.icomsHeaderInfoField = value
            End Set
        End Property
        
        Public Property AccountId() As String
            Get
                Return Me.accountIdField
            End Get
            Set
                Me.accountIdField = value
            End Set
        End Property
        
        Public Property WorkOrderNumber() As String
            Get
                Return Me.workOrderNumberField
            End Get
            Set
                Me.workOrderNumberField = value
            End Set
        End Property
        
        Public Property PrimarySchedule() As RequestedSchedule
            Get
                Return Me.primaryScheduleField
            End Get
            Set
                Me.primaryScheduleField = value
            End Set
        End Property
        
        Public Property SecondarySchedule() As RequestedSchedule
            Get
                Return Me.secondaryScheduleField
            End Get
            Set
                Me.secondaryScheduleField = value
            End Set
        End Property
        
        Public Property TertiarySchedule() As RequestedSchedule
            Get
                Return Me.tertiaryScheduleField
            End Get
            Set
                Me.tertiaryScheduleField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Pairs the call's Result with an AddOrderScheduleResult, which holds the outcome of the
    ''' schedule request.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://provider.example/enterprise/billing/icoms/orders")>  _
    Public Class AddOrderScheduleResponse
        
        Private resultField As Result
        
        Private orderScheduleResultField As AddOrderScheduleResult
        
        Public Property Result() As Result
            Get
                Return Me.resultField
            End Get
            Set
                Me.resultField = value
            End Set
        End Property
        
        Public Property OrderScheduleResult() As AddOrderScheduleResult
            Get
                Return Me.orderScheduleResultField
            End Get
            Set
                Me.orderScheduleResultField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Identifies the order to cancel by account and work-order number.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://provider.example/enterprise/billing/icoms/orders")>  _
    Public Class DeleteOrderRequest
        
        Private icomsHeaderInfoField As IcomsHeaderInfo
        
        Private accountIdField As String
        
        Private workOrderNumberField As String
        
        ''' <summary>
        ''' CancelCode has no Specified flag, so a request built without setting it sends the enum's
        ''' zero member as the cancel code.
        ''' </summary>
        Private cancelCodeField As DeleteOrderRequestCancelCode
        
        Public Property IcomsHeaderInfo() As IcomsHeaderInfo
            Get
                Return Me.icomsHeaderInfoField
            End Get
            Set
                Me.icomsHeaderInfoField = value
            End Set
        End Property
        
        Public Property AccountId() As String
            Get
                Return Me.accountIdField
            End Get
            Set
                Me.accountIdField = value
            End Set
        End Property
        
        Public Property WorkOrderNumber() As String
            Get
                Return Me.workOrderNumberField
            End Get
            Set
                Me.workOrderNumberField = value
            End Set
        End Property
        
        Public Property CancelCode() As DeleteOrderRequestCancelCode
            Get
                Return Me.cancelCodeField
            End Get
            Set
                Me.cancelCodeField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Carries only a Result and no payload, so the success or failure of the delete is read from
    ''' Result alone.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://provider.example/enterprise/billing/icoms/orders")>  _
    Public Class DeleteOrderResponse
        
        Private resultField As Result
        
        Public Property Result() As Result
            Get
                Return Me.resultField
            End Get
            Set
                Me.resultField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' An order query by account, with an optional work-order number and check-in status; any of
    ''' these strings left Nothing is omitted from the XML.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://provider.example/enterprise/billing/icoms/orders")>  _
    Public Class GetOrdersRequest
        
        Private icomsHeaderInfoField As IcomsHeaderInfo
        
        Private accountIdField As String
        
        ''' <summary>
        ''' The check-in status is free text rather than an enum, so whatever value the caller
        ''' supplies is passed through unchecked.
        ''' </summary>
        Private orderCheckInStatusField As String
        
        Private workOrderNumberField As String
        
        Public Property IcomsHeaderInfo() As IcomsHeaderInfo
            Get
                Return Me.icomsHeaderInfoField
            End Get
            Set
                Me.icomsHeaderInfoField = value
            End Set
        End Property
        
        Public Property AccountId() As String
            Get
                Return Me.accountIdField
            End Get
            Set
                Me.accountIdField = value
            End Set
        End Property
        
        Public Property OrderCheckInStatus() As String
            Get
                Return Me.orderCheckInStatusField
            End Get
            Set
                Me.orderCheckInStatusField = value
            End Set
        End Property
        
        Public Property WorkOrderNumber() As String
            Get
                Return Me.workOrderNumberField
            End Get
            Set
                Me.workOrderNumberField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Pairs the call's Result with the order list payload; the payload property is named
    ''' GetOrdersResult, the same as its type.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://provider.example/enterprise/billing/icoms/orders")>  _
    Public Class GetOrdersResponse
        
        Private resultField As Result
        
        Private getOrdersResultField As GetOrdersResult
        
        Public Property Result() As Result
            Get
                Return Me.resultField
            End Get
            Set
                Me.resultField = value
            End Set
        End Property
        
        Public Property GetOrdersResult() As GetOrdersResult
            Get
                Return Me.getOrdersResultField
            End Get
            Set
                Me.getOrdersResultField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Delivered to handlers when an asynchronous add-order call finishes. The Friend constructor
    ''' means only code in this assembly creates it, passing the results array, any error, the
    ''' cancelled flag and the caller's user state.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class AddOrderCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds the call's return values; element 0 is the AddOrderResponse that Result unwraps.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' The error, cancelled flag and user state go straight to AsyncCompletedEventArgs, which
        ''' exposes them as Error, Cancelled and UserState.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As AddOrderResponse
            Get
                ' RaiseExceptionIfNecessary throws an InvalidOperationException if the call was
                ' cancelled, and wraps a failure in a TargetInvocationException, so handlers
                ' should test Cancelled and Error before reading Result.
                Me.RaiseExceptionIfNecessary
                ' CType throws InvalidCastException if element 0 is not an AddOrderResponse; if
                ' that element is Nothing, Nothing is returned.
                Return CType(Me.results(0),AddOrderResponse)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Follows the same pattern as AddOrderCompletedEventArgs, typed for GetOrderScheduleResponse.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetOrderScheduleCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As GetOrderScheduleResponse
            Get
                ' For a failed or cancelled call this throws rather than returning Nothing.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),GetOrderScheduleResponse)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' The completion args for the add-schedule call; Result returns the AddOrderScheduleResponse
    ''' held in results(0).
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class AddOrderScheduleCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As AddOrderScheduleResponse
            Get
                ' Reading Result after a failure throws, so check Error first.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),AddOrderScheduleResponse)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' The completion args for a delete; even though DeleteOrderResponse holds only a Result, it is
    ''' still reached through the throwing Result property.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class DeleteOrderCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As DeleteOrderResponse
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),DeleteOrderResponse)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' The completion args for the orders query, the last of the five classes that share this
    ''' shape.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetOrdersCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        ''' <summary>
        ''' Like the other completion args, the constructor is Friend, so code outside this assembly
        ''' receives these objects but never builds them.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As GetOrdersResponse
            Get
                Me.RaiseExceptionIfNecessary
                ' If the results array is empty, this index fails with IndexOutOfRangeException
                ' instead of returning Nothing.
                Return CType(Me.results(0),GetOrdersResponse)
            End Get
        End Property
    End Class
End Namespace
