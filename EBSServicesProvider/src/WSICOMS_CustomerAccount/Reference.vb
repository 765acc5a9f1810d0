' Defines plain data classes that XmlSerializer converts to and from SOAP message XML in one
' accounts namespace. They cover a SOAP header type, PIN verification data, card and bank-account
' payment details, a payment-method deletion key, service price updates with per-service lines,
' and search flag sets. They also cover account records with nested lines of business, outlets,
' outlet services and equipment. Each property getter and setter only reads or writes its private
' backing field, so no validation, defaulting or formatting happens here, and callers own every
' rule about the values. Five result types report their outcome through a shared MultiCallResult,
' which may hold an ExceptionInfo of four strings. Property names, declaration order and the
' namespace attribute together fix the element names and their order on the wire, so renaming or
' reordering members changes the XML exchanged with the service.
Namespace WSICOMS_CustomerAccount

    ''' <summary>
    ''' Travels in the SOAP header rather than the body because it derives from SoapHeader, and it
    ''' is bound to a web method or proxy through a SoapHeaderAttribute that names a member of this
    ''' type. The XmlRoot attribute lets it be written as a top-level element in the accounts
    ''' namespace. IsNullable False means a Nothing instance is not emitted as an xsi:nil element.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://rennotor.com/enterprise/billing/icoms/accounts"),  _
     System.Xml.Serialization.XmlRootAttribute([Namespace]:="http://rennotor.com/enterprise/billing/icoms/accounts", IsNullable:=false)>  _
    Public Class RennotorHeaderInfo
        Inherits System.Web.Services.Protocols.SoapHeader

        ''' <summary>
        ''' Guid is a value type, so XmlSerializer writes TranId on every serialization; a header
        ''' built without setting it sends the default Guid instead of leaving the element out.
        ''' </summary>
        Private tranIdField As System.Guid

        ''' <summary>
        ''' Defaults to False and is written each time, so the receiver cannot tell an unset flag
        ''' from an explicit False.
        ''' </summary>
        Private logOnlyField As Boolean

        ''' <summary>
        ''' Its type is declared elsewhere; this class stores and returns whatever value it is
        ''' given, with no checks of its own.
        ''' </summary>
        Private dataSourceOverrideField As DataSourceOverrideType

        ''' <summary>
        ''' Collects attributes on the header element that match no other member, so they survive a
        ''' read-then-write round trip instead of being dropped.
        ''' </summary>
        Private anyAttrField() As System.Xml.XmlAttribute

        ''' <summary>
        ''' Becomes a child element named TranId, holding the Guid in its string form; renaming the
        ''' property renames the element.
        ''' </summary>
        Public Property TranId() As System.Guid
            Get
                Return Me.tranIdField
            End Get
            Set
                Me.tranIdField = value
            End Set
        End Property

        ''' <summary>
        ''' The setter only stores the flag, so changing it on a header instance that is reused
        ''' affects every later call that sends that same instance.
        ''' </summary>
        Public Property LogOnly() As Boolean
            Get
                Return Me.logOnlyField
            End Get
            Set
                Me.logOnlyField = value
            End Set
        End Property

        ''' <summary>
        ''' Written as element DataSourceOverride; no mapping or validation of the value happens on
        ''' the way in or out.
        ''' </summary>
        Public Property DataSourceOverride() As DataSourceOverrideType
            Get
                Return Me.dataSourceOverrideField
            End Get
            Set
                Me.dataSourceOverrideField = value
            End Set
        End Property

        ''' <summary>
        ''' XmlAnyAttribute makes XmlSerializer gather unmapped attributes into this array on read
        ''' and emit its entries as attributes on write; Nothing or an empty array adds no
        ''' attributes at all.
        ''' </summary>
        <System.Xml.Serialization.XmlAnyAttributeAttribute()>  _
        Public Property AnyAttr() As System.Xml.XmlAttribute()
            Get
                ' Returns the stored array reference itself, so edits a caller makes to its
                ' elements show up in the next serialization.
                Return Me.anyAttrField
            End Get
            Set
                Me.anyAttrField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Shares PINType with Verify and adds the Verified outcome plus a MultiCallResult. With no
    ''' XmlRoot attribute, it takes the element name of whatever member holds it when nested.
    ''' Serializable also allows runtime serialization of the private fields, and
    ''' DebuggerStepThrough makes the debugger step over these accessors.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://rennotor.com/enterprise/billing/icoms/accounts")>  _
    Public Class VerifyResult

        Private pINTypeField As String

        ''' <summary>
        ''' Defaults to False, so a response missing the Verified element reads as not verified;
        ''' False alone doesn't separate a missing element from a real negative answer.
        ''' </summary>
        Private verifiedField As Boolean

        ''' <summary>
        ''' Reference-typed, so it stays Nothing when the Result element is absent; test it before
        ''' reading wasAttempted or ExceptionInfo through it.
        ''' </summary>
        Private resultField As MultiCallResult

        Public Property PINType() As String
            Get
                Return Me.pINTypeField
            End Get
            Set
                Me.pINTypeField = value
            End Set
        End Property

        Public Property Verified() As Boolean
            Get
                Return Me.verifiedField
            End Get
            Set
                Me.verifiedField = value
            End Set
        End Property

        Public Property Result() As MultiCallResult
            Get
                Return Me.resultField
            End Get
            Set
                Me.resultField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Used as the Result member of VerifyResult, DeleteRecurringPaymentSingleResult,
    ''' ServicesResult, CardPaymentSingleResult and EFTPaymentSingleResult, giving their outcomes
    ''' one common shape.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://rennotor.com/enterprise/billing/icoms/accounts")>  _
    Public Class MultiCallResult

        ''' <summary>
        ''' Defaults to False when the wasAttempted element is missing from the XML.
        ''' </summary>
        Private wasAttemptedField As Boolean

        Private exceptionInfoField As ExceptionInfo

        ''' <summary>
        ''' The lowercase property name becomes the element name wasAttempted exactly. XML names are
        ''' case-sensitive, so renaming it to match the other Pascal-case members would stop it
        ''' matching the XML the service exchanges.
        ''' </summary>
        Public Property wasAttempted() As Boolean
            Get
                Return Me.wasAttemptedField
            End Get
            Set
                Me.wasAttemptedField = value
            End Set
        End Property

        ''' <summary>
        ''' The property shares its name with its type, and the element is named ExceptionInfo; it
        ''' is left Nothing when the response carries no such element.
        ''' </summary>
        Public Property ExceptionInfo() As ExceptionInfo
            Get
                Return Me.exceptionInfoField
            End Get
            Set
                Me.exceptionInfoField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Holds four strings that are optional on the wire. XmlSerializer omits any that are Nothing
    ''' when writing, and it leaves them Nothing when their element is missing on reading.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://rennotor.com/enterprise/billing/icoms/accounts")>  _
    Public Class ExceptionInfo

        ''' <summary>
        ''' The field is ignored by XmlSerializer; only the public Type property decides the element
        ''' name.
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
        ''' Plain text, separate from any Exception object's stack trace; nothing here rethrows,
        ''' parses or shortens it.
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
        ''' Kept as a string, so codes compare as text; for example 007 and 7 are different values
        ''' here.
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
    ''' Holds a PIN type and a PIN value as strings; they are sent exactly as set, with no trimming,
    ''' length check or format check.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://rennotor.com/enterprise/billing/icoms/accounts")>  _
    Public Class Verify

        Private pINTypeField As String

        Private pINField As String

        Public Property PINType() As String
            Get
                Return Me.pINTypeField
            End Get
            Set
                Me.pINTypeField = value
            End Set
        End Property

        ''' <summary>
        ''' Written as the text of element PIN exactly as assigned; this class adds no encoding of
        ''' its own.
        ''' </summary>
        Public Property PIN() As String
            Get
                Return Me.pINField
            End Get
            Set
                Me.pINField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Carries the same AccountId, StatementCode, MOPSequenceNumber and PaymentType members as
    ''' DeleteCardPayment, plus a Result. The order differs: here PaymentType is written last, while
    ''' DeleteCardPayment writes it before MOPSequenceNumber.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://rennotor.com/enterprise/billing/icoms/accounts")>  _
    Public Class DeleteRecurringPaymentSingleResult

        ''' <summary>
        ''' A Nothing account id is left out of the XML rather than sent as an empty element.
        ''' </summary>
        Private accountIdField As String

        ''' <summary>
        ''' Integer fields default to 0, and XmlSerializer writes that 0 even when the value was
        ''' never set.
        ''' </summary>
        Private statementCodeField As Integer

        ''' <summary>
        ''' Defaults to 0; no range or sign rule is enforced on the sequence number here.
        ''' </summary>
        Private mOPSequenceNumberField As Integer

        Private resultField As MultiCallResult

        ''' <summary>
        ''' Its type is declared elsewhere and the value is stored without checks.
        ''' </summary>
        Private paymentTypeField As CreditCardType

        Public Property AccountId() As String
            Get
                Return Me.accountIdField
            End Get
            Set
                Me.accountIdField = value
            End Set
        End Property

        Public Property StatementCode() As Integer
            Get
                Return Me.statementCodeField
            End Get
            Set
                Me.statementCodeField = value
            End Set
        End Property

        Public Property MOPSequenceNumber() As Integer
            Get
                Return Me.mOPSequenceNumberField
            End Get
            Set
                Me.mOPSequenceNumberField = value
            End Set
        End Property

        Public Property Result() As MultiCallResult
            Get
                Return Me.resultField
            End Get
            Set
                Me.resultField = value
            End Set
        End Property

        Public Property PaymentType() As CreditCardType
            Get
                Return Me.paymentTypeField
            End Get
            Set
                Me.paymentTypeField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Groups an account id, statement code, card type and sequence number. StatementCode and
    ''' MOPSequenceNumber are Integers and are written on every serialization, so a sequence number
    ''' left unset goes out as 0 instead of being omitted.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://rennotor.com/enterprise/billing/icoms/accounts")>  _
    Public Class DeleteCardPayment

        ''' <summary>
        ''' Only AccountId among these fields can be absent from the XML, since it is the one string
        ''' member.
        ''' </summary>
        Private accountIdField As String

        Private statementCodeField As Integer

        Private paymentTypeField As CreditCardType

        Private mOPSequenceNumberField As Integer

        Public Property AccountId() As String
            Get
                Return Me.accountIdField
            End Get
            Set
                Me.accountIdField = value
            End Set
        End Property

        Public Property StatementCode() As Integer
            Get
                Return Me.statementCodeField
            End Get
            Set
                Me.statementCodeField = value
            End Set
        End Property

        Public Property PaymentType() As CreditCardType
            Get
                Return Me.paymentTypeField
            End Get
            Set
                Me.paymentTypeField = value
            End Set
        End Property

        Public Property MOPSequenceNumber() As Integer
            Get
                Return Me.mOPSequenceNumberField
            End Get
            Set
                Me.mOPSequenceNumberField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Flattens an outcome, a work order number, a set of Decimal amounts, a time assignment,
    ''' required points and a code into one element. The amounts are independent fields that nothing
    ''' here totals or reconciles; for example, Rate 40 and RateWithTaxes 43.20 are stored exactly
    ''' as received, with no tax derived from them.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://rennotor.com/enterprise/billing/icoms/accounts")>  _
    Public Class ServicesResult

        Private accountIdField As String

        Private resultField As MultiCallResult

        ''' <summary>
        ''' Text, so any leading zeros or letters in a work order number are kept as given.
        ''' </summary>
        Private workOrderNumberField As String

        ''' <summary>
        ''' Decimal keeps values such as 19.99 exact, unlike Double, and XmlSerializer writes it in
        ''' invariant form, with a dot separator, whatever the thread's culture is.
        ''' </summary>
        Private rateField As Decimal

        Private rateWithTaxesField As Decimal

        ''' <summary>
        ''' This and the Decimal amounts that follow default to 0, so a missing element and a real
        ''' zero both read as 0.
        ''' </summary>
        Private changeAmountField As Decimal

        Private proratedAmountField As Decimal

        Private cODField As Decimal

        Private spreadChargesField As Decimal

        Private campaignAmountField As Decimal

        Private depositField As Decimal

        Private campaignPostAmountField As Decimal

        Private installAmountField As Decimal

        Private installAmountTaxField As Decimal

        ''' <summary>
        ''' Free text; no time parsing happens in this class.
        ''' </summary>
        Private timeAssignmentField As String

        ''' <summary>
        ''' Integer defaulting to 0 and written even when never assigned.
        ''' </summary>
        Private requiredPointsField As Integer

        ''' <summary>
        ''' The backing field starts with a lowercase letter, but the element name comes from the
        ''' QCode property, not from the field.
        ''' </summary>
        Private qCodeField As String

        Public Property AccountId() As String
            Get
                Return Me.accountIdField
            End Get
            Set
                Me.accountIdField = value
            End Set
        End Property

        Public Property Result() As MultiCallResult
            Get
                Return Me.resultField
            End Get
            Set
                Me.resultField = value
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

        Public Property Rate() As Decimal
            Get
                Return Me.rateField
            End Get
            Set
                Me.rateField = value
            End Set
        End Property

        Public Property RateWithTaxes() As Decimal
            Get
                Return Me.rateWithTaxesField
            End Get
            Set
                Me.rateWithTaxesField = value
            End Set
        End Property

        Public Property ChangeAmount() As Decimal
            Get
                Return Me.changeAmountField
            End Get
            Set
                Me.changeAmountField = value
            End Set
        End Property

        Public Property ProratedAmount() As Decimal
            Get
                Return Me.proratedAmountField
            End Get
            Set
                Me.proratedAmountField = value
            End Set
        End Property

        ''' <summary>
        ''' The element is named COD in capitals, taken straight from the property name.
        ''' </summary>
        Public Property COD() As Decimal
            Get
                Return Me.cODField
            End Get
            Set
                Me.cODField = value
            End Set
        End Property

        Public Property SpreadCharges() As Decimal
            Get
                Return Me.spreadChargesField
            End Get
            Set
                Me.spreadChargesField = value
            End Set
        End Property

        Public Property CampaignAmount() As Decimal
            Get
                Return Me.campaignAmountField
            End Get
            Set
                Me.campaignAmountField = value
            End Set
        End Property

        Public Property Deposit() As Decimal
            Get
                Return Me.depositField
            End Get
            Set
                Me.depositField = value
            End Set
        End Property

        Public Property CampaignPostAmount() As Decimal
            Get
                Return Me.campaignPostAmountField
            End Get
            Set
                Me.campaignPostAmountField = value
            End Set
        End Property

        Public Property InstallAmount() As Decimal
            Get
                Return Me.installAmountField
            End Get
            Set
                Me.installAmountField = value
            End Set
        End Property

        Public Property InstallAmountTax() As Decimal
            Get
                Return Me.installAmountTaxField
            End Get
            Set
                Me.installAmountTaxField = value
            End Set
        End Property

        Public Property TimeAssignment() As String
            Get
                Return Me.timeAssignmentField
            End Get
            Set
                Me.timeAssignmentField = value
            End Set
        End Property

        Public Property RequiredPoints() As Integer
            Get
                Return Me.requiredPointsField
            End Get
            Set
                Me.requiredPointsField = value
            End Set
        End Property

        Public Property QCode() As String
            Get
                Return Me.qCodeField
            End Get
            Set
                Me.qCodeField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Holds one service line in ServicePriceUpdate.Services: a code, a Decimal rate, and Integer
    ''' occurrence and quantity values. The numeric members are written as 0 when unset.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://rennotor.com/enterprise/billing/icoms/accounts")>  _
    Public Class ServiceCodeInfo

        Private codeField As String

        Private rateField As Decimal

        Private occurrenceField As Integer

        Private quantityField As Integer

        Public Property Code() As String
            Get
                Return Me.codeField
            End Get
            Set
                Me.codeField = value
            End Set
        End Property

        ''' <summary>
        ''' Unlike OutletService.Rate, this Rate is Decimal, so XML text that is not a valid number
        ''' makes deserialization fail here instead of passing through as a string.
        ''' </summary>
        Public Property Rate() As Decimal
            Get
                Return Me.rateField
            End Get
            Set
                Me.rateField = value
            End Set
        End Property

        Public Property Occurrence() As Integer
            Get
                Return Me.occurrenceField
            End Get
            Set
                Me.occurrenceField = value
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
    End Class

    ''' <summary>
    ''' Groups account, staff and reason details with a list of ServiceCodeInfo lines. TechNumber is
    ''' an Integer while ReasonNumber is a String, so a reason number like 0042 keeps its zeros
    ''' while a tech number cannot.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://rennotor.com/enterprise/billing/icoms/accounts")>  _
    Public Class ServicePriceUpdate

        Private accountIdField As String

        Private salesRepField As String

        ''' <summary>
        ''' Integer, so a value of 0 is sent if it was never set.
        ''' </summary>
        Private techNumberField As Integer

        Private reasonNumberField As String

        Private employeeTypeField As String

        Private callCodeField As String

        ''' <summary>
        ''' A string, not a Date: whatever format the caller writes is sent unchanged, and nothing
        ''' here validates it.
        ''' </summary>
        Private effectiveDateField As String

        ''' <summary>
        ''' Nothing until assigned; without an array, no Services elements appear in the XML.
        ''' </summary>
        Private servicesField() As ServiceCodeInfo

        Public Property AccountId() As String
            Get
                Return Me.accountIdField
            End Get
            Set
                Me.accountIdField = value
            End Set
        End Property

        Public Property SalesRep() As String
            Get
                Return Me.salesRepField
            End Get
            Set
                Me.salesRepField = value
            End Set
        End Property

        Public Property TechNumber() As Integer
            Get
                Return Me.techNumberField
            End Get
            Set
                Me.techNumberField = value
            End Set
        End Property

        Public Property ReasonNumber() As String
            Get
                Return Me.reasonNumberField
            End Get
            Set
                Me.reasonNumberField = value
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

        Public Property EffectiveDate() As String
            Get
                Return Me.effectiveDateField
            End Get
            Set
                Me.effectiveDateField = value
            End Set
        End Property

        ''' <summary>
        ''' XmlElement on an array makes XmlSerializer write each ServiceCodeInfo as its own sibling
        ''' Services element with no wrapper. For example, two entries produce two Services elements
        ''' directly under the ServicePriceUpdate element. On read, a message without any Services
        ''' element leaves this property Nothing rather than an empty array.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("Services")>  _
        Public Property Services() As ServiceCodeInfo()
            Get
                ' Returns the live array reference, so editing its entries after assignment
                ' changes what is serialized.
                Return Me.servicesField
            End Get
            Set
                Me.servicesField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Carries authorization details as strings alongside the account, statement code and outcome;
    ''' none of the auth members are parsed or checked here.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://rennotor.com/enterprise/billing/icoms/accounts")>  _
    Public Class CardPaymentSingleResult

        Private accountIdField As String

        Private statementCodeField As Integer

        Private resultField As MultiCallResult

        ''' <summary>
        ''' A Nothing value is omitted from the XML, so an absent transaction id and an empty one
        ''' are distinguishable only by whether the element appears.
        ''' </summary>
        Private authTransactionIDField As String

        Private authCodeField As String

        Private authReasonField As String

        Private authMessageField As String

        ''' <summary>
        ''' AuthTime and AuthDate are separate text fields; combining them into one moment is left
        ''' to callers, in whatever format the sender used.
        ''' </summary>
        Private authTimeField As String

        Private authDateField As String

        Public Property AccountId() As String
            Get
                Return Me.accountIdField
            End Get
            Set
                Me.accountIdField = value
            End Set
        End Property

        Public Property StatementCode() As Integer
            Get
                Return Me.statementCodeField
            End Get
            Set
                Me.statementCodeField = value
            End Set
        End Property

        Public Property Result() As MultiCallResult
            Get
                Return Me.resultField
            End Get
            Set
                Me.resultField = value
            End Set
        End Property

        Public Property AuthTransactionID() As String
            Get
                Return Me.authTransactionIDField
            End Get
            Set
                Me.authTransactionIDField = value
            End Set
        End Property

        Public Property AuthCode() As String
            Get
                Return Me.authCodeField
            End Get
            Set
                Me.authCodeField = value
            End Set
        End Property

        Public Property AuthReason() As String
            Get
                Return Me.authReasonField
            End Get
            Set
                Me.authReasonField = value
            End Set
        End Property

        Public Property AuthMessage() As String
            Get
                Return Me.authMessageField
            End Get
            Set
                Me.authMessageField = value
            End Set
        End Property

        Public Property AuthTime() As String
            Get
                Return Me.authTimeField
            End Get
            Set
                Me.authTimeField = value
            End Set
        End Property

        Public Property AuthDate() As String
            Get
                Return Me.authDateField
            End Get
            Set
                Me.authDateField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Holds card details, a recurring flag and an amount. The card number, security code, holder
    ''' name and expiration date are strings written into the XML exactly as set.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://rennotor.com/enterprise/billing/icoms/accounts")>  _
    Public Class CardPayment

        Private accountIdField As String

        Private statementCodeField As Integer

        ''' <summary>
        ''' Recurring defaults to False and is written on each serialization, so a caller that
        ''' forgets it sends False.
        ''' </summary>
        Private recurringField As Boolean

        Private creditCardTypeField As CreditCardType

        ''' <summary>
        ''' Text rather than a number, so spaces, dashes and leading digits are kept exactly as the
        ''' caller supplied them.
        ''' </summary>
        Private cCNumberField As String

        Private cCSecurityCodeField As String

        Private cCNameField As String

        ''' <summary>
        ''' No date type here: the expiration value goes out in whatever format was assigned.
        ''' </summary>
        Private cCExpirationDateField As String

        ''' <summary>
        ''' Decimal amount with no sign or range check, so 0 or a negative value is sent as given;
        ''' 25.50 is written as 25.50, keeping its scale.
        ''' </summary>
        Private amountField As Decimal

        Public Property AccountId() As String
            Get
                Return Me.accountIdField
            End Get
            Set
                Me.accountIdField = value
            End Set
        End Property

        Public Property StatementCode() As Integer
            Get
                Return Me.statementCodeField
            End Get
            Set
                Me.statementCodeField = value
            End Set
        End Property

        Public Property Recurring() As Boolean
            Get
                Return Me.recurringField
            End Get
            Set
                Me.recurringField = value
            End Set
        End Property

        ''' <summary>
        ''' Here the element is named CreditCardType, whereas DeleteCardPayment and
        ''' DeleteRecurringPaymentSingleResult carry the same type under the element name
        ''' PaymentType.
        ''' </summary>
        Public Property CreditCardType() As CreditCardType
            Get
                Return Me.creditCardTypeField
            End Get
            Set
                Me.creditCardTypeField = value
            End Set
        End Property

        Public Property CCNumber() As String
            Get
                Return Me.cCNumberField
            End Get
            Set
                Me.cCNumberField = value
            End Set
        End Property

        Public Property CCSecurityCode() As String
            Get
                Return Me.cCSecurityCodeField
            End Get
            Set
                Me.cCSecurityCodeField = value
            End Set
        End Property

        Public Property CCName() As String
            Get
                Return Me.cCNameField
            End Get
            Set
                Me.cCNameField = value
            End Set
        End Property

        Public Property CCExpirationDate() As String
            Get
                Return Me.cCExpirationDateField
            End Get
            Set
                Me.cCExpirationDateField = value
            End Set
        End Property

        Public Property Amount() As Decimal
            Get
                Return Me.amountField
            End Get
            Set
                Me.amountField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Holds only the account id, statement code and outcome; unlike CardPaymentSingleResult it has
    ''' no authorization fields.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://rennotor.com/enterprise/billing/icoms/accounts")>  _
    Public Class EFTPaymentSingleResult

        ''' <summary>
        ''' Omitted from the XML when Nothing, like every string member in these classes.
        ''' </summary>
        Private accountIdField As String

        Private statementCodeField As Integer

        Private resultField As MultiCallResult

        Public Property AccountId() As String
            Get
                Return Me.accountIdField
            End Get
            Set
                Me.accountIdField = value
            End Set
        End Property

        Public Property StatementCode() As Integer
            Get
                Return Me.statementCodeField
            End Get
            Set
                Me.statementCodeField = value
            End Set
        End Property

        Public Property Result() As MultiCallResult
            Get
                Return Me.resultField
            End Get
            Set
                Me.resultField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Has the same AccountId, StatementCode, Recurring and Amount members as CardPayment. In place
    ''' of the card fields it has a bank account number, routing number, account name and a
    ''' BankAccountType value.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://rennotor.com/enterprise/billing/icoms/accounts")>  _
    Public Class EFTPayment

        Private accountIdField As String

        Private statementCodeField As Integer

        Private recurringField As Boolean

        ''' <summary>
        ''' Account and routing numbers are strings, so leading zeros survive; a value like 0012
        ''' stays 0012, where an Integer would turn it into 12.
        ''' </summary>
        Private bankAccountNoField As String

        Private bankAccountRoutingNoField As String

        Private bankAccountNameField As String

        Private bankAccountTypeField As BankAccountType

        ''' <summary>
        ''' Defaults to 0 and is sent even if unset, so an EFTPayment built without an amount
        ''' carries 0.
        ''' </summary>
        Private amountField As Decimal

        Public Property AccountId() As String
            Get
                Return Me.accountIdField
            End Get
            Set
                Me.accountIdField = value
            End Set
        End Property

        Public Property StatementCode() As Integer
            Get
                Return Me.statementCodeField
            End Get
            Set
                Me.statementCodeField = value
            End Set
        End Property

        Public Property Recurring() As Boolean
            Get
                Return Me.recurringField
            End Get
            Set
                Me.recurringField = value
            End Set
        End Property

        Public Property BankAccountNo() As String
            Get
                Return Me.bankAccountNoField
            End Get
            Set
                Me.bankAccountNoField = value
            End Set
        End Property

        Public Property BankAccountRoutingNo() As String
            Get
                Return Me.bankAccountRoutingNoField
            End Get
            Set
                Me.bankAccountRoutingNoField = value
            End Set
        End Property

        Public Property BankAccountName() As String
            Get
                Return Me.bankAccountNameField
            End Get
            Set
                Me.bankAccountNameField = value
            End Set
        End Property

        Public Property BankAccountType() As BankAccountType
            Get
                Return Me.bankAccountTypeField
            End Get
            Set
                Me.bankAccountTypeField = value
            End Set
        End Property

        Public Property Amount() As Decimal
            Get
                Return Me.amountField
            End Get
            Set
                Me.amountField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Four string identifiers listed under AccountDetailsLineOfBusiness.Equipment; any left
    ''' Nothing are omitted from the XML.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://rennotor.com/enterprise/billing/icoms/accounts")>  _
    Public Class EquipmentDetail

        Private serialNumberField As String

        ''' <summary>
        ''' Stored as text, so separators and letter case are kept exactly as given.
        ''' </summary>
        Private mACAddressField As String

        Private componentCodeField As String

        Private modelField As String

        Public Property SerialNumber() As String
            Get
                Return Me.serialNumberField
            End Get
            Set
                Me.serialNumberField = value
            End Set
        End Property

        Public Property MACAddress() As String
            Get
                Return Me.mACAddressField
            End Get
            Set
                Me.mACAddressField = value
            End Set
        End Property

        Public Property ComponentCode() As String
            Get
                Return Me.componentCodeField
            End Get
            Set
                Me.componentCodeField = value
            End Set
        End Property

        Public Property Model() As String
            Get
                Return Me.modelField
            End Get
            Set
                Me.modelField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Entries of LineOfBusinessOutletEquipment.Services; all three members, Rate included, are
    ''' strings.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://rennotor.com/enterprise/billing/icoms/accounts")>  _
    Public Class OutletService

        Private codeField As String

        Private statusField As String

        Private rateField As String

        Public Property Code() As String
            Get
                Return Me.codeField
            End Get
            Set
                Me.codeField = value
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
        ''' Text, not Decimal: the rate passes through without parsing, so code that needs
        ''' arithmetic must convert it and handle values that are not numbers.
        ''' </summary>
        Public Property Rate() As String
            Get
                Return Me.rateField
            End Get
            Set
                Me.rateField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' An outlet entry with sixteen members: fifteen strings and one array of OutletService.
    ''' Because every scalar here is a string, numbers, dates and flags all arrive as raw text.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://rennotor.com/enterprise/billing/icoms/accounts")>  _
    Public Class LineOfBusinessOutletEquipment

        ''' <summary>
        ''' Kept as text, so outlet numbers compare as strings; for example 10 sorts before 9.
        ''' </summary>
        Private outletNumberField As String

        Private serviceOccurrenceField As String

        Private occurrenceTypeField As String

        Private pICField As String

        Private pICFreezeField As String

        Private lPICField As String

        Private lPICFreezeField As String

        Private lECFreezeField As String

        Private itemNumberField As String

        Private serialNumberField As String

        Private addressField As String

        Private telephoneNumberField As String

        ''' <summary>
        ''' Raw text; compare or sort it as a date only after parsing it yourself.
        ''' </summary>
        Private dateInstalledField As String

        Private ownershipField As String

        Private portNumberField As String

        ''' <summary>
        ''' Nothing until assigned or until at least one Services element is read.
        ''' </summary>
        Private servicesField() As OutletService

        Public Property OutletNumber() As String
            Get
                Return Me.outletNumberField
            End Get
            Set
                Me.outletNumberField = value
            End Set
        End Property

        Public Property ServiceOccurrence() As String
            Get
                Return Me.serviceOccurrenceField
            End Get
            Set
                Me.serviceOccurrenceField = value
            End Set
        End Property

        Public Property OccurrenceType() As String
            Get
                Return Me.occurrenceTypeField
            End Get
            Set
                Me.occurrenceTypeField = value
            End Set
        End Property

        Public Property PIC() As String
            Get
                Return Me.pICField
            End Get
            Set
                Me.pICField = value
            End Set
        End Property

        Public Property PICFreeze() As String
            Get
                Return Me.pICFreezeField
            End Get
            Set
                Me.pICFreezeField = value
            End Set
        End Property

        Public Property LPIC() As String
            Get
                Return Me.lPICField
            End Get
            Set
                Me.lPICField = value
            End Set
        End Property

        Public Property LPICFreeze() As String
            Get
                Return Me.lPICFreezeField
            End Get
            Set
                Me.lPICFreezeField = value
            End Set
        End Property

        Public Property LECFreeze() As String
            Get
                Return Me.lECFreezeField
            End Get
            Set
                Me.lECFreezeField = value
            End Set
        End Property

        Public Property ItemNumber() As String
            Get
                Return Me.itemNumberField
            End Get
            Set
                Me.itemNumberField = value
            End Set
        End Property

        Public Property SerialNumber() As String
            Get
                Return Me.serialNumberField
            End Get
            Set
                Me.serialNumberField = value
            End Set
        End Property

        Public Property Address() As String
            Get
                Return Me.addressField
            End Get
            Set
                Me.addressField = value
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

        Public Property DateInstalled() As String
            Get
                Return Me.dateInstalledField
            End Get
            Set
                Me.dateInstalledField = value
            End Set
        End Property

        Public Property Ownership() As String
            Get
                Return Me.ownershipField
            End Get
            Set
                Me.ownershipField = value
            End Set
        End Property

        Public Property PortNumber() As String
            Get
                Return Me.portNumberField
            End Get
            Set
                Me.portNumberField = value
            End Set
        End Property

        ''' <summary>
        ''' Follows the same inline-list rule as ServicePriceUpdate.Services: each OutletService
        ''' becomes its own Services element directly under this outlet's element, and no such
        ''' elements leaves the property Nothing.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("Services")>  _
        Public Property Services() As OutletService()
            Get
                Return Me.servicesField
            End Get
            Set
                Me.servicesField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Holds one entry of AccountInfo.AccountDetails: a type value, a Serviceable flag with three
    ''' status strings, and two inline lists, one of outlets and one of equipment.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://rennotor.com/enterprise/billing/icoms/accounts")>  _
    Public Class AccountDetailsLineOfBusiness

        ''' <summary>
        ''' Its type is declared elsewhere and is stored unchanged.
        ''' </summary>
        Private typeField As LineOfBusinessType

        ''' <summary>
        ''' Boolean defaulting to False, so a block with no Serviceable element reads as not
        ''' serviceable.
        ''' </summary>
        Private serviceableField As Boolean

        Private serviceableStatusCodeField As String

        Private serviceCategoryStatusField As String

        Private serviceCategoryStatusDescField As String

        ''' <summary>
        ''' Both arrays stay Nothing when their elements are absent, never an empty array, so loops
        ''' over them need a Nothing check.
        ''' </summary>
        Private outletsField() As LineOfBusinessOutletEquipment

        Private equipmentField() As EquipmentDetail

        Public Property Type() As LineOfBusinessType
            Get
                Return Me.typeField
            End Get
            Set
                Me.typeField = value
            End Set
        End Property

        Public Property Serviceable() As Boolean
            Get
                Return Me.serviceableField
            End Get
            Set
                Me.serviceableField = value
            End Set
        End Property

        Public Property ServiceableStatusCode() As String
            Get
                Return Me.serviceableStatusCodeField
            End Get
            Set
                Me.serviceableStatusCodeField = value
            End Set
        End Property

        Public Property ServiceCategoryStatus() As String
            Get
                Return Me.serviceCategoryStatusField
            End Get
            Set
                Me.serviceCategoryStatusField = value
            End Set
        End Property

        Public Property ServiceCategoryStatusDesc() As String
            Get
                Return Me.serviceCategoryStatusDescField
            End Get
            Set
                Me.serviceCategoryStatusDescField = value
            End Set
        End Property

        ''' <summary>
        ''' Inline list: each outlet is written as a separate element named Outlets, the plural name
        ''' on each single item, with no wrapping element around them.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("Outlets")>  _
        Public Property Outlets() As LineOfBusinessOutletEquipment()
            Get
                Return Me.outletsField
            End Get
            Set
                Me.outletsField = value
            End Set
        End Property

        ''' <summary>
        ''' Same inline pattern: each EquipmentDetail is written as its own Equipment element.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("Equipment")>  _
        Public Property Equipment() As EquipmentDetail()
            Get
                Return Me.equipmentField
            End Get
            Set
                Me.equipmentField = value
            End Set
        End Property
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://rennotor.com/enterprise/billing/icoms/accounts")>  _
    Public Class AccountInfo

        ''' <summary>
        ''' Like the other strings in this class, omitted from the XML when Nothing.
        ''' </summary>
        Private accountIdField As String

        Private companyField As String

        Private divisionField As String

        Private franchiseField As String

        Private firstNameField As String

        Private middleInitialField As String

        Private lastNameField As String

        Private addressLine1Field As String

        Private addressLine2Field As String

        Private addressLine3Field As String

        Private addressLine4Field As String

        Private cityField As String

        Private stateField As String

        ''' <summary>
        ''' Text, so formats such as 12345-6789 and leading zeros survive.
        ''' </summary>
        Private zipCodeField As String

        Private primaryPhoneField As String

        Private siteIdField As String

        Private customerCategoryField As String

        Private customerStatusCodeField As String

        Private customerTypeField As String

        Private titleNameField As String

        ''' <summary>
        ''' Nothing until assigned or until at least one AccountDetails element is read.
        ''' </summary>
        Private accountDetailsField() As AccountDetailsLineOfBusiness

        Public Property AccountId() As String
            Get
                Return Me.accountIdField
            End Get
            Set
                Me.accountIdField = value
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

        Public Property Division() As String
            Get
                Return Me.divisionField
            End Get
            Set
                Me.divisionField = value
            End Set
        End Property

        Public Property Franchise() As String
            Get
                Return Me.franchiseField
            End Get
            Set
                Me.franchiseField = value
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

        Public Property AddressLine3() As String
            Get
                Return Me.addressLine3Field
            End Get
            Set
                Me.addressLine3Field = value
            End Set
        End Property

        Public Property AddressLine4() As String
            Get
                Return Me.addressLine4Field
            End Get
            Set
                Me.addressLine4Field = value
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

        Public Property ZipCode() As String
            Get
                Return Me.zipCodeField
            End Get
            Set
                Me.zipCodeField = value
            End Set
        End Property

        Public Property PrimaryPhone() As String
            Get
                Return Me.primaryPhoneField
            End Get
            Set
                Me.primaryPhoneField = value
            End Set
        End Property

        Public Property SiteId() As String
            Get
                Return Me.siteIdField
            End Get
            Set
                Me.siteIdField = value
            End Set
        End Property

        Public Property CustomerCategory() As String
            Get
                Return Me.customerCategoryField
            End Get
            Set
                Me.customerCategoryField = value
            End Set
        End Property

        Public Property CustomerStatusCode() As String
            Get
                Return Me.customerStatusCodeField
            End Get
            Set
                Me.customerStatusCodeField = value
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

        Public Property TitleName() As String
            Get
                Return Me.titleNameField
            End Get
            Set
                Me.titleNameField = value
            End Set
        End Property

        ''' <summary>
        ''' Each AccountDetailsLineOfBusiness is written as its own AccountDetails element directly
        ''' under the account element; an account with two lines of business produces two
        ''' consecutive AccountDetails elements.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("AccountDetails")>  _
        Public Property AccountDetails() As AccountDetailsLineOfBusiness()
            Get
                Return Me.accountDetailsField
            End Get
            Set
                Me.accountDetailsField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Pairs an AccountInfo with a DataSource value. Account is Nothing when the response has no
    ''' Account element, so check it before walking the details tree below it.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://rennotor.com/enterprise/billing/icoms/accounts")>  _
    Public Class AccountDetailsResult

        Private accountField As AccountInfo

        ''' <summary>
        ''' Its type is declared elsewhere and is stored unchanged.
        ''' </summary>
        Private sourceField As DataSource

        Public Property Account() As AccountInfo
            Get
                Return Me.accountField
            End Get
            Set
                Me.accountField = value
            End Set
        End Property

        Public Property Source() As DataSource
            Get
                Return Me.sourceField
            End Get
            Set
                Me.sourceField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Three independent flags named Equipment, Serviceability and CurrentServices, each False by
    ''' default. Each is written on every serialization, so an untouched instance sends three False
    ''' values rather than nothing.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://rennotor.com/enterprise/billing/icoms/accounts")>  _
    Public Class SearchFilters

        ''' <summary>
        ''' The setter stores the flag with no link to the other two; any combination of the three
        ''' is allowed here.
        ''' </summary>
        Private equipmentField As Boolean

        Private serviceabilityField As Boolean

        Private currentServicesField As Boolean

        Public Property Equipment() As Boolean
            Get
                Return Me.equipmentField
            End Get
            Set
                Me.equipmentField = value
            End Set
        End Property

        Public Property Serviceability() As Boolean
            Get
                Return Me.serviceabilityField
            End Get
            Set
                Me.serviceabilityField = value
            End Set
        End Property

        Public Property CurrentServices() As Boolean
            Get
                Return Me.currentServicesField
            End Get
            Set
                Me.currentServicesField = value
            End Set
        End Property
    End Class

End Namespace
