' Defines the object shapes that XmlSerializer turns into and out of XML for a customer service's
' four calls: add customer, add interaction, get customer and update custom field. It also defines
' one completion-event argument class per call for asynchronous use. A caller fills a request tree
' whose root carries a CsgHeaderInfo plus call-specific data, and the serializer writes each
' public property except the XmlIgnore flag as an element named after it in the customers
' namespace, leaving out members that are Nothing. Each response root holds a Result, and each
' event-argument class returns its response by casting the first slot of an object array, but only
' after rethrowing any recorded error or cancellation. Apart from those Result getters, every
' member is a plain get/set pair over a private field with no validation or conversion.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml
Imports System.Xml.Serialization

Namespace WS_Customer

    ''' <summary>
    ''' Named, non-anonymous schema type for a customer's identity data, placed in the customers
    ''' namespace by XmlType. In the shown code only AddCustomerRequest.Identification uses it.
    ''' GetCustomerResponse carries identificationD instead, so data read back from GetCustomer
    ''' cannot be assigned here and must be copied member by member.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://billing-provider.example/enterprise/billing/csg/customers")>  _
    Public Class Identification

        ''' <summary>
        ''' Kept as text, so leading zeros and any punctuation reach the XML exactly as assigned;
        ''' when it is Nothing, no TaxID element is written.
        ''' </summary>
        Private taxIDField As String

        Private taxTypeField As IdentificationTaxType

        ''' <summary>
        ''' A plain string with no format check in this class; whatever is assigned becomes the
        ''' element's text.
        ''' </summary>
        Private pINField As String

        ''' <summary>
        ''' Date is a value type and can never be Nothing, so this field alone cannot express "no
        ''' birth date"; birthDateFieldSpecified carries that choice.
        ''' </summary>
        Private birthDateField As Date

        ''' <summary>
        ''' Starts False, so a new Identification sends no BirthDate, even after BirthDate is
        ''' assigned, until this flag is also set True.
        ''' </summary>
        Private birthDateFieldSpecified As Boolean

        ''' <summary>
        ''' The licence number and its state are independent strings; nothing here requires both to
        ''' be set together, and each is omitted when Nothing.
        ''' </summary>
        Private driversLicenseNumberField As String

        Private driversLicenseStateField As String

        Public Property TaxID() As String
            Get
                Return Me.taxIDField
            End Get
            Set
                Me.taxIDField = value
            End Set
        End Property

        Public Property TaxType() As IdentificationTaxType
            Get
                Return Me.taxTypeField
            End Get
            Set
                Me.taxTypeField = value
            End Set
        End Property

        Public Property PIN() As String
            Get
                Return Me.pINField
            End Get
            Set
                Me.pINField = value
            End Set
        End Property

        ''' <summary>
        ''' DataType "date" makes the serializer write only the calendar day in yyyy-MM-dd form. A
        ''' value whose time part is 10:30 loses that time, and a value read back has midnight as
        ''' its time.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="date")>  _
        Public Property BirthDate() As Date
            Get
                Return Me.birthDateField
            End Get
            Set
                Me.birthDateField = value
            End Set
        End Property

        ''' <summary>
        ''' XmlIgnore keeps this flag out of the XML. By the serializer's XxxSpecified naming rule
        ''' it decides whether BirthDate is emitted, and on reading it is set True when a BirthDate
        ''' element was present. Assigning BirthDate alone is therefore not enough to send it.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property BirthDateSpecified() As Boolean
            Get
                Return Me.birthDateFieldSpecified
            End Get
            Set
                Me.birthDateFieldSpecified = value
            End Set
        End Property

        Public Property DriversLicenseNumber() As String
            Get
                Return Me.driversLicenseNumberField
            End Get
            Set
                Me.driversLicenseNumberField = value
            End Set
        End Property

        Public Property DriversLicenseState() As String
            Get
                Return Me.driversLicenseStateField
            End Get
            Set
                Me.driversLicenseStateField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Postal address block shared by AddCustomerRequest and AddCustomerResponse, so an address
    ''' returned from AddCustomer can be assigned straight into a later request. GetCustomerResponse
    ''' uses the separate address type instead.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://billing-provider.example/enterprise/billing/csg/customers")>  _
    Public Class CustomerAddress

        ''' <summary>
        ''' Line2 is left out of the XML when Nothing, so a one-line address needs no placeholder.
        ''' </summary>
        Private line1Field As String

        Private line2Field As String

        Private cityField As String

        Private stateField As String

        ''' <summary>
        ''' Zip and Zip4 are separate strings held as text, so a value such as "02134" keeps its
        ''' leading zero; nothing here splits or joins the two.
        ''' </summary>
        Private zipField As String

        Private zip4Field As String

        Public Property Line1() As String
            Get
                Return Me.line1Field
            End Get
            Set
                Me.line1Field = value
            End Set
        End Property

        Public Property Line2() As String
            Get
                Return Me.line2Field
            End Get
            Set
                Me.line2Field = value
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
    ''' Two contact numbers as unformatted text. This class does not normalize digits, so "(555)
    ''' 010-0000" and "5550100000" are sent exactly as given.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://billing-provider.example/enterprise/billing/csg/customers")>  _
    Public Class CustomerPhone

        Private homeField As String

        Private businessField As String

        Public Property Home() As String
            Get
                Return Me.homeField
            End Get
            Set
                Me.homeField = value
            End Set
        End Property

        Public Property Business() As String
            Get
                Return Me.businessField
            End Get
            Set
                Me.businessField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Name block for AddCustomerRequest. Company sits beside First, Middle and Last, and nothing
    ''' in this class enforces which of them are filled.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://billing-provider.example/enterprise/billing/csg/customers")>  _
    Public Class CustomerName

        Private titleField As String

        ''' <summary>
        ''' Typed by CustomerNameSalutation rather than String, unlike Title, so only values of that
        ''' type can be assigned here.
        ''' </summary>
        Private salutationField As CustomerNameSalutation

        Private companyField As String

        Private firstField As String

        Private middleField As String

        Private lastField As String

        Public Property Title() As String
            Get
                Return Me.titleField
            End Get
            Set
                Me.titleField = value
            End Set
        End Property

        Public Property Salutation() As CustomerNameSalutation
            Get
                Return Me.salutationField
            End Get
            Set
                Me.salutationField = value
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

        Public Property First() As String
            Get
                Return Me.firstField
            End Get
            Set
                Me.firstField = value
            End Set
        End Property

        Public Property Middle() As String
            Get
                Return Me.middleField
            End Get
            Set
                Me.middleField = value
            End Set
        End Property

        Public Property Last() As String
            Get
                Return Me.lastField
            End Get
            Set
                Me.lastField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Header context that each of the four request roots holds in its CsgHeaderInfo property. A
    ''' request stores only a reference, so one instance can be assigned to several requests, and a
    ''' later change to it shows up in every request serialized afterwards.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://billing-provider.example/enterprise/billing/csg/customers")>  _
    Public Class CsgHeaderInfo

        Private regionField As String

        ''' <summary>
        ''' Separate from AddInteractionRequest.RoutingArea; this code never copies one into the
        ''' other, and each is written only when it is not Nothing.
        ''' </summary>
        Private routingAreaField As String

        ''' <summary>
        ''' This class never fills ConversationId, so it stays Nothing, and is omitted, unless the
        ''' caller sets it.
        ''' </summary>
        Private conversationIdField As String

        Private operatorField As String

        ''' <summary>
        ''' A Boolean value type with no Specified switch in this class, so an untouched header
        ''' sends false rather than omitting the element.
        ''' </summary>
        Private realTimeField As Boolean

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

        ''' <summary>
        ''' The square brackets escape the Visual Basic keyword Operator so it can be a property
        ''' name; the XML element is still named Operator.
        ''' </summary>
        Public Property [Operator]() As String
            Get
                Return Me.operatorField
            End Get
            Set
                Me.operatorField = value
            End Set
        End Property

        Public Property RealTime() As Boolean
            Get
                Return Me.realTimeField
            End Get
            Set
                Me.realTimeField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Root message for adding a customer. AnonymousType:=true ties it to an unnamed complex type
    ''' in the schema, so it has no schema type name of its own.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://billing-provider.example/enterprise/billing/csg/customers"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class AddCustomerRequest

        ''' <summary>
        ''' The caller must set the header, because the class leaves it Nothing, and a Nothing
        ''' header is serialized as no element at all.
        ''' </summary>
        Private csgHeaderInfoField As CsgHeaderInfo

        Private typeField As String

        ''' <summary>
        ''' Sent as free text here, while GetCustomerResponse marks its BusinessUnit as
        ''' nonNegativeInteger; a value such as "0012" keeps its zeros on the way out.
        ''' </summary>
        Private businessUnitField As String

        Private nameField As CustomerName

        Private phoneField As CustomerPhone

        Private addressField As CustomerAddress

        Private identificationField As Identification

        Private emailField As CustomerEmail

        Private responsiblePartyField As AddCustomerRequestResponsibleParty

        ''' <summary>
        ''' Privacy uses AddCustomerRequestPrivacy here, but GetCustomerResponse.Privacy is a plain
        ''' String, so a value read back cannot be assigned here without conversion.
        ''' </summary>
        Private privacyField As AddCustomerRequestPrivacy

        ''' <summary>
        ''' Both arrays stay Nothing until assigned, and the serializer writes no element for a
        ''' Nothing or zero-length array.
        ''' </summary>
        Private commentsField() As String

        Private customFieldField() As String

        Public Property CsgHeaderInfo() As CsgHeaderInfo
            Get
                Return Me.csgHeaderInfoField
            End Get
            Set
                Me.csgHeaderInfoField = value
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

        Public Property BusinessUnit() As String
            Get
                Return Me.businessUnitField
            End Get
            Set
                Me.businessUnitField = value
            End Set
        End Property

        Public Property Name() As CustomerName
            Get
                Return Me.nameField
            End Get
            Set
                Me.nameField = value
            End Set
        End Property

        Public Property Phone() As CustomerPhone
            Get
                Return Me.phoneField
            End Get
            Set
                Me.phoneField = value
            End Set
        End Property

        Public Property Address() As CustomerAddress
            Get
                Return Me.addressField
            End Get
            Set
                Me.addressField = value
            End Set
        End Property

        Public Property Identification() As Identification
            Get
                Return Me.identificationField
            End Get
            Set
                Me.identificationField = value
            End Set
        End Property

        Public Property Email() As CustomerEmail
            Get
                Return Me.emailField
            End Get
            Set
                Me.emailField = value
            End Set
        End Property

        Public Property ResponsibleParty() As AddCustomerRequestResponsibleParty
            Get
                Return Me.responsiblePartyField
            End Get
            Set
                Me.responsiblePartyField = value
            End Set
        End Property

        Public Property Privacy() As AddCustomerRequestPrivacy
            Get
                Return Me.privacyField
            End Get
            Set
                Me.privacyField = value
            End Set
        End Property

        ''' <summary>
        ''' XmlElement("Comments") flattens the array into repeated sibling elements with no
        ''' wrapper, so {"a","b"} becomes
        ''' &lt;Comments&gt;a&lt;/Comments&gt;&lt;Comments&gt;b&lt;/Comments&gt;. Without the
        ''' attribute, the strings would instead be nested inside one Comments wrapper element.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("Comments")>  _
        Public Property Comments() As String()
            Get
                Return Me.commentsField
            End Get
            Set
                Me.commentsField = value
            End Set
        End Property

        ''' <summary>
        ''' Flattened the same way, one CustomField element per string. GetCustomerResponse uses the
        ''' same element name, but its items are customField objects, not strings.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("CustomField")>  _
        Public Property CustomField() As String()
            Get
                Return Me.customFieldField
            End Get
            Set
                Me.customFieldField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Responsible-party block inside AddCustomerRequest. Its three strings match
    ''' AddCustomerResponseResponsibleParty member for member, yet the two are unrelated classes, so
    ''' passing one where the other is expected needs a field-by-field copy.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://billing-provider.example/enterprise/billing/csg/customers")>  _
    Public Class AddCustomerRequestResponsibleParty

        Private salutationField As String

        Private nameField As String

        ''' <summary>
        ''' Free text; this class does not check it against Name or Salutation.
        ''' </summary>
        Private statementNameFormatField As String

        Public Property Salutation() As String
            Get
                Return Me.salutationField
            End Get
            Set
                Me.salutationField = value
            End Set
        End Property

        Public Property Name() As String
            Get
                Return Me.nameField
            End Get
            Set
                Me.nameField = value
            End Set
        End Property

        Public Property StatementNameFormat() As String
            Get
                Return Me.statementNameFormatField
            End Get
            Set
                Me.statementNameFormatField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Root returned by AddCustomer. Its CustomerID is a String, the same type as the CustomerID of
    ''' the other three requests, so it can be passed on without conversion.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://billing-provider.example/enterprise/billing/csg/customers")>  _
    Public Class AddCustomerResponse

        ''' <summary>
        ''' Each of the four response roots holds a Result, so a caller can read the outcome of
        ''' every call the same way.
        ''' </summary>
        Private resultField As Result

        Private businessUnitField As String

        Private typeField As String

        Private corporationNumberField As String

        Private customerIDField As String

        Private trackingIDField As String

        Private customerStatusField As String

        ''' <summary>
        ''' Decimal keeps cents exactly, so 19.99 stays 19.99. As a value type it reads 0 when the
        ''' XML had no CurrentBalance element, which cannot be told apart from a real zero balance.
        ''' </summary>
        Private currentBalanceField As Decimal

        ''' <summary>
        ''' Arrives as plain text here, whereas GetCustomerResponse nests the cycle day in
        ''' GetCustomerResponseBilling.CycleDay, typed nonNegativeInteger.
        ''' </summary>
        Private billingCycleDayField As String

        Private addressField As CustomerAddress

        ''' <summary>
        ''' Typed by the response-side class, so it cannot be assigned to
        ''' AddCustomerRequest.ResponsibleParty directly.
        ''' </summary>
        Private responsiblePartyField As AddCustomerResponseResponsibleParty

        Public Property Result() As Result
            Get
                Return Me.resultField
            End Get
            Set
                Me.resultField = value
            End Set
        End Property

        Public Property BusinessUnit() As String
            Get
                Return Me.businessUnitField
            End Get
            Set
                Me.businessUnitField = value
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

        Public Property CorporationNumber() As String
            Get
                Return Me.corporationNumberField
            End Get
            Set
                Me.corporationNumberField = value
            End Set
        End Property

        Public Property CustomerID() As String
            Get
                Return Me.customerIDField
            End Get
            Set
                Me.customerIDField = value
            End Set
        End Property

        Public Property TrackingID() As String
            Get
                Return Me.trackingIDField
            End Get
            Set
                Me.trackingIDField = value
            End Set
        End Property

        Public Property CustomerStatus() As String
            Get
                Return Me.customerStatusField
            End Get
            Set
                Me.customerStatusField = value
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

        Public Property BillingCycleDay() As String
            Get
                Return Me.billingCycleDayField
            End Get
            Set
                Me.billingCycleDayField = value
            End Set
        End Property

        Public Property Address() As CustomerAddress
            Get
                Return Me.addressField
            End Get
            Set
                Me.addressField = value
            End Set
        End Property

        Public Property ResponsibleParty() As AddCustomerResponseResponsibleParty
            Get
                Return Me.responsiblePartyField
            End Get
            Set
                Me.responsiblePartyField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Response copy of the responsible-party block. It has the same member names as the request
    ''' version but is a distinct class with no conversion between the two.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://billing-provider.example/enterprise/billing/csg/customers")>  _
    Public Class AddCustomerResponseResponsibleParty

        Private salutationField As String

        Private nameField As String

        Private statementNameFormatField As String

        Public Property Salutation() As String
            Get
                Return Me.salutationField
            End Get
            Set
                Me.salutationField = value
            End Set
        End Property

        Public Property Name() As String
            Get
                Return Me.nameField
            End Get
            Set
                Me.nameField = value
            End Set
        End Property

        Public Property StatementNameFormat() As String
            Get
                Return Me.statementNameFormatField
            End Get
            Set
                Me.statementNameFormatField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Root for AddInteraction. It names the customer and account by string IDs and nests one
    ''' AddInteractionRequestInteraction holding the details.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://billing-provider.example/enterprise/billing/csg/customers")>  _
    Public Class AddInteractionRequest

        Private csgHeaderInfoField As CsgHeaderInfo

        Private customerIDField As String

        ''' <summary>
        ''' Separate from CsgHeaderInfo.RoutingArea; setting one does not fill the other.
        ''' </summary>
        Private routingAreaField As String

        Private accountIDField As String

        Private interactionField As AddInteractionRequestInteraction

        Public Property CsgHeaderInfo() As CsgHeaderInfo
            Get
                Return Me.csgHeaderInfoField
            End Get
            Set
                Me.csgHeaderInfoField = value
            End Set
        End Property

        Public Property CustomerID() As String
            Get
                Return Me.customerIDField
            End Get
            Set
                Me.customerIDField = value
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

        Public Property AccountID() As String
            Get
                Return Me.accountIDField
            End Get
            Set
                Me.accountIDField = value
            End Set
        End Property

        Public Property Interaction() As AddInteractionRequestInteraction
            Get
                Return Me.interactionField
            End Get
            Set
                Me.interactionField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' One interaction's span and descriptive text. Dates are Date values sent as xs:date while the
    ''' matching times are strings, so date and time are set and sent separately, and nothing here
    ''' checks that the stop comes after the start.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://billing-provider.example/enterprise/billing/csg/customers")>  _
    Public Class AddInteractionRequestInteraction

        Private typeField As String

        ''' <summary>
        ''' Start and stop dates are value types that cannot be Nothing. Nothing in this class lets
        ''' the serializer skip them, so an unset one goes out as Date.MinValue.
        ''' </summary>
        Private startDateField As Date

        ''' <summary>
        ''' The time of day is text, so its format is whatever the caller writes; the Date member's
        ''' own time part is dropped on serialization and cannot stand in for it.
        ''' </summary>
        Private startTimeField As String

        Private stopDateField As Date

        Private stopTimeField As String

        Private subjectField As String

        Private requestorField As String

        Private sourceField As String

        ''' <summary>
        ''' Interaction-level operator, independent of CsgHeaderInfo.Operator; each is serialized in
        ''' its own place.
        ''' </summary>
        Private operatorField As String

        ''' <summary>
        ''' Nothing until assigned; when filled, each element becomes one Activity child of the
        ''' interaction.
        ''' </summary>
        Private activityField() As AddInteractionRequestInteractionActivity

        Public Property Type() As String
            Get
                Return Me.typeField
            End Get
            Set
                Me.typeField = value
            End Set
        End Property

        ''' <summary>
        ''' Only the day is written, so a StartDate holding 17:45 as its time loses that time; the
        ''' 17:45 has to go in StartTime.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="date")>  _
        Public Property StartDate() As Date
            Get
                Return Me.startDateField
            End Get
            Set
                Me.startDateField = value
            End Set
        End Property

        Public Property StartTime() As String
            Get
                Return Me.startTimeField
            End Get
            Set
                Me.startTimeField = value
            End Set
        End Property

        ''' <summary>
        ''' Same day-only rule as StartDate; the stop time belongs in StopTime.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="date")>  _
        Public Property StopDate() As Date
            Get
                Return Me.stopDateField
            End Get
            Set
                Me.stopDateField = value
            End Set
        End Property

        Public Property StopTime() As String
            Get
                Return Me.stopTimeField
            End Get
            Set
                Me.stopTimeField = value
            End Set
        End Property

        Public Property Subject() As String
            Get
                Return Me.subjectField
            End Get
            Set
                Me.subjectField = value
            End Set
        End Property

        Public Property Requestor() As String
            Get
                Return Me.requestorField
            End Get
            Set
                Me.requestorField = value
            End Set
        End Property

        Public Property Source() As String
            Get
                Return Me.sourceField
            End Get
            Set
                Me.sourceField = value
            End Set
        End Property

        Public Property [Operator]() As String
            Get
                Return Me.operatorField
            End Get
            Set
                Me.operatorField = value
            End Set
        End Property

        ''' <summary>
        ''' Flattened with no wrapper, so three activities become three sibling Activity elements
        ''' directly inside the interaction, and a Nothing or zero-length array writes none.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("Activity")>  _
        Public Property Activity() As AddInteractionRequestInteractionActivity()
            Get
                Return Me.activityField
            End Get
            Set
                Me.activityField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' One entry in Interaction.Activity. Like the interaction, it splits its creation moment into
    ''' a Date and a text time.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://billing-provider.example/enterprise/billing/csg/customers")>  _
    Public Class AddInteractionRequestInteractionActivity

        Private referenceField As String

        Private descriptionField As String

        Private createDateField As Date

        Private createTimeField As String

        Public Property Reference() As String
            Get
                Return Me.referenceField
            End Get
            Set
                Me.referenceField = value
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
        ''' Written as the day only; when left unset it goes out as Date.MinValue.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="date")>  _
        Public Property CreateDate() As Date
            Get
                Return Me.createDateField
            End Get
            Set
                Me.createDateField = value
            End Set
        End Property

        Public Property CreateTime() As String
            Get
                Return Me.createTimeField
            End Get
            Set
                Me.createTimeField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' AddInteraction answers with the Result alone; this shape carries no identifier for the new
    ''' interaction.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://billing-provider.example/enterprise/billing/csg/customers")>  _
    Public Class AddInteractionResponse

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
    ''' Smallest request: the header plus the CustomerID to look up.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://billing-provider.example/enterprise/billing/csg/customers")>  _
    Public Class GetCustomerRequest

        Private csgHeaderInfoField As CsgHeaderInfo

        Private customerIDField As String

        Public Property CsgHeaderInfo() As CsgHeaderInfo
            Get
                Return Me.csgHeaderInfoField
            End Get
            Set
                Me.csgHeaderInfoField = value
            End Set
        End Property

        Public Property CustomerID() As String
            Get
                Return Me.customerIDField
            End Get
            Set
                Me.customerIDField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Root returned by GetCustomer. Many of its children use types (nameA, phoneUpdate, address,
    ''' identificationD, text, customField, audit) different from those in AddCustomerRequest, so
    ''' its data must be copied member by member to build an add request.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://billing-provider.example/enterprise/billing/csg/customers")>  _
    Public Class GetCustomerResponse

        Private resultField As Result

        Private businessUnitField As String

        Private corporationNumberField As String

        Private customerIDField As String

        Private customerTypeField As String

        Private locationIdField As String

        Private trackingIdField As String

        Private statusField As String

        Private securityCodeField As String

        ''' <summary>
        ''' Each sub-object below is Nothing when its element is missing from the reply, so check
        ''' for Nothing before dereferencing.
        ''' </summary>
        Private nameField As nameA

        Private phoneField As phoneUpdate

        Private addressField As address

        Private identificationField As identificationD

        Private emailField As GetCustomerResponseEmail

        Private balanceField As GetCustomerResponseBalance

        Private billingField As GetCustomerResponseBilling

        ''' <summary>
        ''' Privacy comes back as plain text, unlike the typed AddCustomerRequestPrivacy sent on
        ''' add.
        ''' </summary>
        Private privacyField As String

        ''' <summary>
        ''' Comments return as an array of text under the singular element name Comment, while
        ''' AddCustomerRequest sends strings under Comments. Code that reads one and writes the
        ''' other must map both the name and the item type.
        ''' </summary>
        Private commentField() As text

        Private customFieldField() As customField

        Private auditField As GetCustomerResponseAudit

        Private accountCountField As String

        Private historyCountField As String

        Public Property Result() As Result
            Get
                Return Me.resultField
            End Get
            Set
                Me.resultField = value
            End Set
        End Property

        ''' <summary>
        ''' A String with schema type nonNegativeInteger. This class does no numeric conversion, so
        ''' a value such as "12" must be parsed by the caller before use as a number, and it is
        ''' Nothing when the element was absent.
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

        ''' <summary>
        ''' Same string-held nonNegativeInteger pattern as BusinessUnit; held as text, the number
        ''' cannot overflow inside this class.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="nonNegativeInteger")>  _
        Public Property CorporationNumber() As String
            Get
                Return Me.corporationNumberField
            End Get
            Set
                Me.corporationNumberField = value
            End Set
        End Property

        Public Property CustomerID() As String
            Get
                Return Me.customerIDField
            End Get
            Set
                Me.customerIDField = value
            End Set
        End Property

        Public Property CustomerType() As String
            Get
                Return Me.customerTypeField
            End Get
            Set
                Me.customerTypeField = value
            End Set
        End Property

        ''' <summary>
        ''' Another nonNegativeInteger kept as text; parse it before any arithmetic or comparison by
        ''' value.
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

        ''' <summary>
        ''' Named TrackingId here but TrackingID on AddCustomerResponse; both are strings, so values
        ''' pass between them unchanged.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="nonNegativeInteger")>  _
        Public Property TrackingId() As String
            Get
                Return Me.trackingIdField
            End Get
            Set
                Me.trackingIdField = value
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
        ''' The security code arrives as plain text with no masking in this class.
        ''' </summary>
        Public Property SecurityCode() As String
            Get
                Return Me.securityCodeField
            End Get
            Set
                Me.securityCodeField = value
            End Set
        End Property

        Public Property Name() As nameA
            Get
                Return Me.nameField
            End Get
            Set
                Me.nameField = value
            End Set
        End Property

        Public Property Phone() As phoneUpdate
            Get
                Return Me.phoneField
            End Get
            Set
                Me.phoneField = value
            End Set
        End Property

        Public Property Address() As address
            Get
                Return Me.addressField
            End Get
            Set
                Me.addressField = value
            End Set
        End Property

        Public Property Identification() As identificationD
            Get
                Return Me.identificationField
            End Get
            Set
                Me.identificationField = value
            End Set
        End Property

        ''' <summary>
        ''' Wrapped in GetCustomerResponseEmail, so the address is read as Email.Address; Email is
        ''' Nothing when the reply had no Email element.
        ''' </summary>
        Public Property Email() As GetCustomerResponseEmail
            Get
                Return Me.emailField
            End Get
            Set
                Me.emailField = value
            End Set
        End Property

        ''' <summary>
        ''' Reached as Balance.Current, a Decimal. Check Balance for Nothing before reading Current.
        ''' </summary>
        Public Property Balance() As GetCustomerResponseBalance
            Get
                Return Me.balanceField
            End Get
            Set
                Me.balanceField = value
            End Set
        End Property

        Public Property Billing() As GetCustomerResponseBilling
            Get
                Return Me.billingField
            End Get
            Set
                Me.billingField = value
            End Set
        End Property

        Public Property Privacy() As String
            Get
                Return Me.privacyField
            End Get
            Set
                Me.privacyField = value
            End Set
        End Property

        ''' <summary>
        ''' Flattened into repeated Comment elements; an empty or missing set leaves no elements to
        ''' read.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("Comment")>  _
        Public Property Comment() As text()
            Get
                Return Me.commentField
            End Get
            Set
                Me.commentField = value
            End Set
        End Property

        ''' <summary>
        ''' Flattened into repeated CustomField elements, each deserialized as one customField
        ''' object.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("CustomField")>  _
        Public Property CustomField() As customField()
            Get
                Return Me.customFieldField
            End Get
            Set
                Me.customFieldField = value
            End Set
        End Property

        Public Property Audit() As GetCustomerResponseAudit
            Get
                Return Me.auditField
            End Get
            Set
                Me.auditField = value
            End Set
        End Property

        ''' <summary>
        ''' Counts are held as strings typed nonNegativeInteger. Parse them, for example with
        ''' Long.Parse, before arithmetic, and guard against Nothing when the element is missing.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="nonNegativeInteger")>  _
        Public Property AccountCount() As String
            Get
                Return Me.accountCountField
            End Get
            Set
                Me.accountCountField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(DataType:="nonNegativeInteger")>  _
        Public Property HistoryCount() As String
            Get
                Return Me.historyCountField
            End Get
            Set
                Me.historyCountField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Single-string wrapper that makes the XML read
    ''' &lt;Email&gt;&lt;Address&gt;…&lt;/Address&gt;&lt;/Email&gt;.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://billing-provider.example/enterprise/billing/csg/customers")>  _
    Public Class GetCustomerResponseEmail

        Private addressField As String

        Public Property Address() As String
            Get
                Return Me.addressField
            End Get
            Set
                Me.addressField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Current is a Decimal, so it reads 0 when the Balance element holds no Current child.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://billing-provider.example/enterprise/billing/csg/customers")>  _
    Public Class GetCustomerResponseBalance

        Private currentField As Decimal

        Public Property Current() As Decimal
            Get
                Return Me.currentField
            End Get
            Set
                Me.currentField = value
            End Set
        End Property
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://billing-provider.example/enterprise/billing/csg/customers")>  _
    Public Class GetCustomerResponseBilling

        Private cycleDayField As String

        ''' <summary>
        ''' The day is kept as text typed nonNegativeInteger; parse it before comparing it with a
        ''' calendar day.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="nonNegativeInteger")>  _
        Public Property CycleDay() As String
            Get
                Return Me.cycleDayField
            End Get
            Set
                Me.cycleDayField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Holds two records of the same audit type, one for creation and one for the latest update;
    ''' either is Nothing if its element is missing.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://billing-provider.example/enterprise/billing/csg/customers")>  _
    Public Class GetCustomerResponseAudit

        Private creationField As audit

        Private lastUpdateField As audit

        Public Property Creation() As audit
            Get
                Return Me.creationField
            End Get
            Set
                Me.creationField = value
            End Set
        End Property

        Public Property LastUpdate() As audit
            Get
                Return Me.lastUpdateField
            End Get
            Set
                Me.lastUpdateField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Updates custom data one entry per call: the request holds a single customFieldUpdate, not an
    ''' array.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://billing-provider.example/enterprise/billing/csg/customers")>  _
    Public Class UpdateCustomFieldRequest

        Private csgHeaderInfoField As CsgHeaderInfo

        Private customerIDField As String

        Private customFieldField As customFieldUpdate

        Public Property CsgHeaderInfo() As CsgHeaderInfo
            Get
                Return Me.csgHeaderInfoField
            End Get
            Set
                Me.csgHeaderInfoField = value
            End Set
        End Property

        Public Property CustomerID() As String
            Get
                Return Me.customerIDField
            End Get
            Set
                Me.customerIDField = value
            End Set
        End Property

        Public Property CustomField() As customFieldUpdate
            Get
                Return Me.customFieldField
            End Get
            Set
                Me.customFieldField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' The reply pairs the CustomerID with an array of customField. The shape allows several
    ''' entries even though the request sends one update.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://billing-provider.example/enterprise/billing/csg/customers")>  _
    Public Class UpdateCustomFieldResponse

        Private resultField As Result

        Private customerIDField As String

        Private customFieldField() As customField

        Public Property Result() As Result
            Get
                Return Me.resultField
            End Get
            Set
                Me.resultField = value
            End Set
        End Property

        Public Property CustomerID() As String
            Get
                Return Me.customerIDField
            End Get
            Set
                Me.customerIDField = value
            End Set
        End Property

        ''' <summary>
        ''' Flattened like the GetCustomerResponse custom fields, one CustomField element per array
        ''' item, with no wrapper.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("CustomField")>  _
        Public Property CustomField() As customField()
            Get
                Return Me.customFieldField
            End Get
            Set
                Me.customFieldField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Completion data for an asynchronous AddCustomer. Error, Cancelled and UserState come from
    ''' AsyncCompletedEventArgs, and Result adds typed access to the response.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class AddCustomerCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        ''' <summary>
        ''' Raw result slots; only index 0 is read, as the AddCustomerResponse.
        ''' </summary>
        Private results() As Object

        ''' <summary>
        ''' Friend, so only code in this assembly can construct it. The array reference is stored as
        ''' given, so later changes to that array's slots change what Result returns.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' The base class keeps the exception, the cancelled flag and the user state, which
            ' RaiseExceptionIfNecessary consults later.
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        ''' <summary>
        ''' A handler should check Error and Cancelled before reading Result, because Result throws
        ''' in either case instead of returning Nothing.
        ''' </summary>
        Public ReadOnly Property Result() As AddCustomerResponse
            Get
                ' Runs before the cast. It throws a TargetInvocationException wrapping Error when
                ' one was recorded, or an InvalidOperationException when the call was cancelled.
                Me.RaiseExceptionIfNecessary
                ' CType from Object to a class is a checked reference conversion: an object of
                ' another type throws InvalidCastException, and a Nothing slot returns Nothing. A
                ' Nothing results array throws NullReferenceException, and an empty one throws
                ' IndexOutOfRangeException.
                Return CType(Me.results(0),AddCustomerResponse)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Completion data for an asynchronous AddInteraction; it follows the same rethrow-then-cast
    ''' pattern as the AddCustomer event arguments.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class AddInteractionCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        ''' <summary>
        ''' Holds the call's outputs; slot 0 is expected to be an AddInteractionResponse.
        ''' </summary>
        Private results() As Object

        ''' <summary>
        ''' Only code in this assembly can create it; the results array is kept by reference, not
        ''' copied.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        ''' <summary>
        ''' Returns the typed AddInteractionResponse, whose only content is the Result status.
        ''' </summary>
        Public ReadOnly Property Result() As AddInteractionResponse
            Get
                ' Surfaces a recorded failure or cancellation as an exception before any cast is
                ' tried.
                Me.RaiseExceptionIfNecessary
                ' A slot holding another type throws InvalidCastException; a Nothing slot yields
                ' Nothing.
                Return CType(Me.results(0),AddInteractionResponse)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Completion data for an asynchronous GetCustomer lookup; Result gives the typed
    ''' GetCustomerResponse.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetCustomerCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        ''' <summary>
        ''' Only index 0 is used, and it is cast to GetCustomerResponse.
        ''' </summary>
        Private results() As Object

        ''' <summary>
        ''' Error, cancellation and user state go to the base class; the results array reference is
        ''' kept as given.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        ''' <summary>
        ''' Read this only after confirming Error is Nothing and Cancelled is False, otherwise it
        ''' throws.
        ''' </summary>
        Public ReadOnly Property Result() As GetCustomerResponse
            Get
                ' Throws TargetInvocationException around a recorded error, or
                ' InvalidOperationException after cancellation.
                Me.RaiseExceptionIfNecessary
                ' A Nothing or empty results array fails here with NullReferenceException or
                ' IndexOutOfRangeException.
                Return CType(Me.results(0),GetCustomerResponse)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Completion data for an asynchronous UpdateCustomField call, with typed access to its
    ''' response.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class UpdateCustomFieldCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        ''' <summary>
        ''' Slot 0 is expected to hold the UpdateCustomFieldResponse.
        ''' </summary>
        Private results() As Object

        ''' <summary>
        ''' Only code in this assembly can construct it; the stored array is shared with whoever
        ''' passed it in.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        ''' <summary>
        ''' The returned response carries the CustomerID and the customField array; both may be
        ''' Nothing if the reply lacked them.
        ''' </summary>
        Public ReadOnly Property Result() As UpdateCustomFieldResponse
            Get
                ' Any recorded error or cancellation is rethrown here, so the cast below runs only
                ' for a completed call.
                Me.RaiseExceptionIfNecessary
                ' An object of the wrong type throws InvalidCastException rather than returning
                ' Nothing.
                Return CType(Me.results(0),UpdateCustomFieldResponse)
            End Get
        End Property
    End Class

End Namespace
