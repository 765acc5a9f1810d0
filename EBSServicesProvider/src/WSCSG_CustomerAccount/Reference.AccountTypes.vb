' Describes the XML messages of an accounts web service as plain classes that XmlSerializer maps
' to elements in one shared namespace, each element named after its property. A lookup sends
' GetAccountsRequest (a CsgHeaderInfo plus an AccountCriteria) and gets back GetAccountsResponse
' (a Result plus Account elements). An update sends UpdateAccountRequest (a header plus one
' Account) and gets back only a Result. Each property just stores and returns its private backing
' field, so nothing here validates, converts or defaults data. Presence, naming and format all
' come from the serializer attributes and the property types.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace WSCSG_CustomerAccount
    
    ''' <summary>
    ''' The same attribute set is on every class in this namespace. Serializable allows runtime
    ''' serialization of the private fields, DebuggerStepThrough makes the debugger skip the
    ''' one-line accessors, and DesignerCategory("code") keeps the class out of the visual designer.
    ''' XmlType puts the class in the service's target namespace, and changing that namespace makes
    ''' every element name stop matching what the service sends and expects. No constructor is
    ''' declared, so VB supplies the public parameterless one that XmlSerializer needs. Any
    ''' constructor added with parameters must keep a parameterless one beside it.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://rennotor.com/enterprise/billing/csg/accounts")>  _
    Public Class ServicePriceUpdateRequest
        
        ''' <summary>
        ''' For every String property in these classes, a Nothing value makes XmlSerializer leave
        ''' the element out entirely, while an empty string writes an empty element. The receiving
        ''' side can therefore tell "not sent" from "sent blank".
        ''' </summary>
        Private customerNumberField As String
        
        ''' <summary>
        ''' LocationId and AccountId are free text with no format check. Values such as "00123" and
        ''' "123" are stored and sent as different strings.
        ''' </summary>
        Private locationIdField As String
        
        Private accountIdField As String
        
        ''' <summary>
        ''' SalesRep, Campaign and MemoText are passed through as typed. Any length or character
        ''' limits are enforced, if at all, by the receiving service rather than here.
        ''' </summary>
        Private salesRepField As String
        
        Private campaignField As String
        
        Private memoTextField As String
        
        ''' <summary>
        ''' The three array fields below have no wrapper element. Each array entry becomes its own
        ''' repeated sibling element named Reasons, Comments or Services. A Nothing array and an
        ''' empty array both produce no elements. On reading, an absent element leaves the array as
        ''' Nothing, so callers must check for Nothing before iterating.
        ''' </summary>
        Private reasonsField() As ServicePriceReasons
        
        Private commentsField() As ServicePriceComments
        
        ''' <summary>
        ''' XmlSerializer writes elements in the order the properties are declared. Moving Services
        ''' above Reasons or Comments changes the order of the output, which a schema-validating
        ''' receiver may reject.
        ''' </summary>
        Private servicesField() As ServicePriceServices
        
        '''<remarks/>
        Public Property CustomerNumber() As String
            Get
                Return Me.customerNumberField
            End Get
            Set
                Me.customerNumberField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property LocationId() As String
            Get
                Return Me.locationIdField
            End Get
            Set
                Me.locationIdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property AccountId() As String
            Get
                Return Me.accountIdField
            End Get
            Set
                Me.accountIdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property SalesRep() As String
            Get
                Return Me.salesRepField
            End Get
            Set
                Me.salesRepField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Campaign() As String
            Get
                Return Me.campaignField
            End Get
            Set
                Me.campaignField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property MemoText() As String
            Get
                Return Me.memoTextField
            End Get
            Set
                Me.memoTextField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("Reasons")>  _
        Public Property Reasons() As ServicePriceReasons()
            Get
                ' Returns the stored array reference itself, not a copy. Changing an element of
                ' the returned array changes this request's content.
                Return Me.reasonsField
            End Get
            Set
                ' Stores the caller's array reference as is. Later changes the caller makes to
                ' that array still show up when this request is serialized.
                Me.reasonsField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("Comments")>  _
        Public Property Comments() As ServicePriceComments()
            Get
                Return Me.commentsField
            End Get
            Set
                Me.commentsField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("Services")>  _
        Public Property Services() As ServicePriceServices()
            Get
                Return Me.servicesField
            End Get
            Set
                Me.servicesField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://rennotor.com/enterprise/billing/csg/accounts")>  _
    Public Class CustomField
        
        ''' <summary>
        ''' Holds one name/value pair, and Account carries any number of them in its CustomField
        ''' array. Nothing prevents two entries with the same Name. A reader that looks up by name
        ''' has to decide whether to take the first match, the last, or all of them.
        ''' </summary>
        Private nameField As String
        
        ''' <summary>
        ''' Value is always text. A numeric or date custom value must be formatted by the sender and
        ''' parsed by the reader, and no conversion happens in this class.
        ''' </summary>
        Private valueField As String
        
        '''<remarks/>
        Public Property Name() As String
            Get
                Return Me.nameField
            End Get
            Set
                Me.nameField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Value() As String
            Get
                Return Me.valueField
            End Get
            Set
                Me.valueField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://rennotor.com/enterprise/billing/csg/accounts")>  _
    Public Class LineOfBusiness
        
        ''' <summary>
        ''' Each instance pairs a line-of-business type with its status. Account lists these through
        ''' its LinesOfBusiness array, so an account can report several lines at once, one repeated
        ''' LinesOfBusiness element each.
        ''' </summary>
        Private typeField As LineOfBusinessType
        
        Private statusField As LineOfBusinessStatus
        
        '''<remarks/>
        Public Property Type() As LineOfBusinessType
            Get
                Return Me.typeField
            End Get
            Set
                Me.typeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Status() As LineOfBusinessStatus
            Get
                Return Me.statusField
            End Get
            Set
                Me.statusField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://rennotor.com/enterprise/billing/csg/accounts")>  _
    Public Class PaymentHistory
        
        ''' <summary>
        ''' Month and Year are plain Integers with no range check. A Month of 13 or 0 is stored and
        ''' sent unchanged. Because Integer is a value type with no presence flag, an unset instance
        ''' still serializes as Month 0 and Year 0.
        ''' </summary>
        Private monthField As Integer
        
        Private yearField As Integer
        
        ''' <summary>
        ''' Delinquent is always written. A new instance reports False, so a missing flag and an
        ''' explicit "not delinquent" look the same on the wire.
        ''' </summary>
        Private delinquentField As Boolean
        
        '''<remarks/>
        Public Property Month() As Integer
            Get
                Return Me.monthField
            End Get
            Set
                Me.monthField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Year() As Integer
            Get
                Return Me.yearField
            End Get
            Set
                Me.yearField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Delinquent() As Boolean
            Get
                Return Me.delinquentField
            End Get
            Set
                Me.delinquentField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://rennotor.com/enterprise/billing/csg/accounts")>  _
    Public Class Identification
        
        ''' <summary>
        ''' TaxType, SSN and EmployerID are all strings stored exactly as given. Any digits, dashes
        ''' or padding the service expects must already be present when the values are set. A field
        ''' left as Nothing is omitted from the output.
        ''' </summary>
        Private taxTypeField As String
        
        ''' <summary>
        ''' The backing field name starts with a lower-case s followed by the property name SSN.
        ''' This follows the same pattern as every other field in this namespace: the property name
        ''' with its first letter lowered and "Field" added.
        ''' </summary>
        Private sSNField As String
        
        Private employerIDField As String
        
        '''<remarks/>
        Public Property TaxType() As String
            Get
                Return Me.taxTypeField
            End Get
            Set
                Me.taxTypeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property SSN() As String
            Get
                Return Me.sSNField
            End Get
            Set
                Me.sSNField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property EmployerID() As String
            Get
                Return Me.employerIDField
            End Get
            Set
                Me.employerIDField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://rennotor.com/enterprise/billing/csg/accounts")>  _
    Public Class BillingInfo
        
        ''' <summary>
        ''' Every BillingInfo value, including the dates, the cycle day, the discount and the yes/no
        ''' style flags, is typed as String. The serializer therefore never parses or reformats
        ''' them. A value arrives exactly as the service wrote it, and an unexpected format is only
        ''' caught by code that later interprets the text.
        ''' </summary>
        Private currentStatementIdField As String
        
        ''' <summary>
        ''' CycleDay is text, so comparisons are textual. "5" and "05" are different values, and
        ''' sorting puts "10" before "9".
        ''' </summary>
        Private cycleDayField As String
        
        ''' <summary>
        ''' FromDate and ThruDate are unparsed strings. Nothing here checks that FromDate comes
        ''' before ThruDate or that either is a valid date.
        ''' </summary>
        Private fromDateField As String
        
        Private thruDateField As String
        
        Private frequencyField As String
        
        Private taxGroupField As String
        
        ''' <summary>
        ''' StatementHold, EBPP, Electronic, ElectronicOutsourced and Hardcopy hold flag values as
        ''' text. Their allowed spellings are defined by the service, not by this class.
        ''' </summary>
        Private statementHoldField As String
        
        Private eBPPField As String
        
        Private electronicField As String
        
        Private electronicOutsourcedField As String
        
        Private hardcopyField As String
        
        ''' <summary>
        ''' CustomerDiscount and its begin and end dates are three independent strings. Setting one
        ''' does not require or update the others, so a discount without dates is representable.
        ''' </summary>
        Private customerDiscountField As String
        
        Private customerDiscountBeginDateField As String
        
        Private customerDiscountEndDateField As String
        
        '''<remarks/>
        Public Property CurrentStatementId() As String
            Get
                Return Me.currentStatementIdField
            End Get
            Set
                Me.currentStatementIdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property CycleDay() As String
            Get
                Return Me.cycleDayField
            End Get
            Set
                Me.cycleDayField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property FromDate() As String
            Get
                Return Me.fromDateField
            End Get
            Set
                Me.fromDateField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ThruDate() As String
            Get
                Return Me.thruDateField
            End Get
            Set
                Me.thruDateField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Frequency() As String
            Get
                Return Me.frequencyField
            End Get
            Set
                Me.frequencyField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property TaxGroup() As String
            Get
                Return Me.taxGroupField
            End Get
            Set
                Me.taxGroupField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property StatementHold() As String
            Get
                Return Me.statementHoldField
            End Get
            Set
                Me.statementHoldField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property EBPP() As String
            Get
                Return Me.eBPPField
            End Get
            Set
                Me.eBPPField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Electronic() As String
            Get
                Return Me.electronicField
            End Get
            Set
                Me.electronicField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ElectronicOutsourced() As String
            Get
                Return Me.electronicOutsourcedField
            End Get
            Set
                Me.electronicOutsourcedField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Hardcopy() As String
            Get
                Return Me.hardcopyField
            End Get
            Set
                Me.hardcopyField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property CustomerDiscount() As String
            Get
                Return Me.customerDiscountField
            End Get
            Set
                Me.customerDiscountField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property CustomerDiscountBeginDate() As String
            Get
                Return Me.customerDiscountBeginDateField
            End Get
            Set
                Me.customerDiscountBeginDateField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property CustomerDiscountEndDate() As String
            Get
                Return Me.customerDiscountEndDateField
            End Get
            Set
                Me.customerDiscountEndDateField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://rennotor.com/enterprise/billing/csg/accounts")>  _
    Public Class Account
        
        ''' <summary>
        ''' Account is the central record. It is returned in GetAccountsResponse.Accounts and sent
        ''' back as UpdateAccountRequest.Item. It mixes scalar text, value-typed amounts and dates,
        ''' nested objects and repeated arrays. Nested object fields left as Nothing are omitted,
        ''' while value-typed fields are always written.
        ''' </summary>
        Private accountIdField As String
        
        Private customerIdField As String
        
        Private regionField As String
        
        ''' <summary>
        ''' SysPrin, Agent and Type are opaque codes kept as text. This class assigns them no
        ''' meaning and checks no format.
        ''' </summary>
        Private sysPrinField As String
        
        Private agentField As String
        
        Private typeField As String
        
        Private salutationField As String
        
        ''' <summary>
        ''' FirstName, LastName and CompanyName can all be set at once. Nothing here enforces that a
        ''' record is either a person or a company.
        ''' </summary>
        Private firstNameField As String
        
        Private lastNameField As String
        
        Private companyNameField As String
        
        Private primaryPhoneField As String
        
        Private secondaryPhoneField As String
        
        ''' <summary>
        ''' The account's own address lines sit directly on Account. The separate BillToAddress
        ''' object holds a billing address with the same five parts, and the two are never
        ''' synchronised.
        ''' </summary>
        Private addressLine1Field As String
        
        Private addressLine2Field As String
        
        Private cityField As String
        
        Private stateField As String
        
        Private zipCodeField As String
        
        ''' <summary>
        ''' ResponsibleParty, Remittance, Transfer, BillToAddress and BillToName are nested objects.
        ''' Each becomes a child element containing its own fields, and a Nothing reference omits
        ''' that child completely.
        ''' </summary>
        Private responsiblePartyField As AccountResponsibleParty
        
        Private remittanceField As AccountRemittance
        
        Private connectStatusField As ConnectStatus
        
        ''' <summary>
        ''' ConnectDate and DisconnectDate are strings, unlike LastPaymentDate, DebitDate and
        ''' AuditCreationDate further down, which are Date values. Code that compares these groups
        ''' must parse the string ones first.
        ''' </summary>
        Private connectDateField As String
        
        Private disconnectDateField As String
        
        Private monetaryStatusField As MonetaryStatus
        
        ''' <summary>
        ''' The Decimal balances are value types, so they are written even when never set. A new
        ''' Account reports a balance of 0, which cannot be told apart from a real zero balance.
        ''' </summary>
        Private currentAccountBalanceField As Decimal
        
        Private pPVAccountBalanceField As Decimal
        
        ''' <summary>
        ''' PPVCreditLimit and PPVAccountBalance are independent numbers. Nothing here checks that
        ''' the balance stays within the limit.
        ''' </summary>
        Private pPVCreditLimitField As Decimal
        
        Private dunningGroupField As String
        
        Private billingInfoField As BillingInfo
        
        Private identificationField As Identification
        
        ''' <summary>
        ''' DaysDelinquent defaults to 0 and is not derived from PaymentHistory or
        ''' DelinquencyAmount. Each of these delinquency values is set separately by whoever fills
        ''' the object.
        ''' </summary>
        Private daysDelinquentField As Integer
        
        Private delinquencyStatusField As DelinquencyStatus
        
        Private delinquencyAmountField As Decimal
        
        ''' <summary>
        ''' PaymentHistory entries are repeated PaymentHistory elements with no wrapper. Their order
        ''' is the array order as received, and no sorting by Year and Month happens here.
        ''' </summary>
        Private paymentHistoryField() As PaymentHistory
        
        Private lastPaymentAmountField As Decimal
        
        ''' <summary>
        ''' LastPaymentDate, DebitDate and AuditCreationDate are written as date-only values because
        ''' of the DataType "date" attribute on their properties. An unset field is still written,
        ''' as the Date type's default value.
        ''' </summary>
        Private lastPaymentDateField As Date
        
        Private subTypeField As String
        
        Private subTypeStatusField As String
        
        Private debitDateField As Date
        
        Private historyField As String
        
        ''' <summary>
        ''' AuditCreationDate follows the same date-only rule. A time of day set in code is lost
        ''' when the object is serialized and read back.
        ''' </summary>
        Private auditCreationDateField As Date
        
        Private locationIdField As String
        
        Private locationTypeField As String
        
        Private locationTypeDescriptionField As String
        
        ''' <summary>
        ''' LinesOfBusiness and CustomField are flat arrays, each entry a repeated element named
        ''' after the property. The field names differ from the element names, but only the property
        ''' and attribute names reach the XML.
        ''' </summary>
        Private linesOfBusinessField() As LineOfBusiness
        
        Private transferField As AccountTransfer
        
        Private customFieldField() As CustomField
        
        ''' <summary>
        ''' PIN is held as plain text and is serialized like every other string.
        ''' </summary>
        Private pINField As String
        
        Private billToAddressField As AccountBillToAddress
        
        ''' <summary>
        ''' BillToName splits the name into Salutation, First and Last. This is independent of the
        ''' account's own Salutation, FirstName and LastName, which may differ.
        ''' </summary>
        Private billToNameField As AccountBillToName
        
        '''<remarks/>
        Public Property AccountId() As String
            Get
                Return Me.accountIdField
            End Get
            Set
                Me.accountIdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property CustomerId() As String
            Get
                Return Me.customerIdField
            End Get
            Set
                Me.customerIdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Region() As String
            Get
                Return Me.regionField
            End Get
            Set
                Me.regionField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property SysPrin() As String
            Get
                Return Me.sysPrinField
            End Get
            Set
                Me.sysPrinField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Agent() As String
            Get
                Return Me.agentField
            End Get
            Set
                Me.agentField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Type() As String
            Get
                Return Me.typeField
            End Get
            Set
                Me.typeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Salutation() As String
            Get
                Return Me.salutationField
            End Get
            Set
                Me.salutationField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property FirstName() As String
            Get
                Return Me.firstNameField
            End Get
            Set
                Me.firstNameField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property LastName() As String
            Get
                Return Me.lastNameField
            End Get
            Set
                Me.lastNameField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property CompanyName() As String
            Get
                Return Me.companyNameField
            End Get
            Set
                Me.companyNameField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property PrimaryPhone() As String
            Get
                Return Me.primaryPhoneField
            End Get
            Set
                Me.primaryPhoneField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property SecondaryPhone() As String
            Get
                Return Me.secondaryPhoneField
            End Get
            Set
                Me.secondaryPhoneField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property AddressLine1() As String
            Get
                Return Me.addressLine1Field
            End Get
            Set
                Me.addressLine1Field = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property AddressLine2() As String
            Get
                Return Me.addressLine2Field
            End Get
            Set
                Me.addressLine2Field = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property City() As String
            Get
                Return Me.cityField
            End Get
            Set
                Me.cityField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property State() As String
            Get
                Return Me.stateField
            End Get
            Set
                Me.stateField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ZipCode() As String
            Get
                Return Me.zipCodeField
            End Get
            Set
                Me.zipCodeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ResponsibleParty() As AccountResponsibleParty
            Get
                Return Me.responsiblePartyField
            End Get
            Set
                Me.responsiblePartyField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Remittance() As AccountRemittance
            Get
                Return Me.remittanceField
            End Get
            Set
                Me.remittanceField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ConnectStatus() As ConnectStatus
            Get
                Return Me.connectStatusField
            End Get
            Set
                Me.connectStatusField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ConnectDate() As String
            Get
                Return Me.connectDateField
            End Get
            Set
                Me.connectDateField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property DisconnectDate() As String
            Get
                Return Me.disconnectDateField
            End Get
            Set
                Me.disconnectDateField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property MonetaryStatus() As MonetaryStatus
            Get
                Return Me.monetaryStatusField
            End Get
            Set
                Me.monetaryStatusField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property CurrentAccountBalance() As Decimal
            Get
                Return Me.currentAccountBalanceField
            End Get
            Set
                Me.currentAccountBalanceField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property PPVAccountBalance() As Decimal
            Get
                Return Me.pPVAccountBalanceField
            End Get
            Set
                Me.pPVAccountBalanceField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property PPVCreditLimit() As Decimal
            Get
                Return Me.pPVCreditLimitField
            End Get
            Set
                Me.pPVCreditLimitField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property DunningGroup() As String
            Get
                Return Me.dunningGroupField
            End Get
            Set
                Me.dunningGroupField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property BillingInfo() As BillingInfo
            Get
                Return Me.billingInfoField
            End Get
            Set
                Me.billingInfoField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Identification() As Identification
            Get
                Return Me.identificationField
            End Get
            Set
                Me.identificationField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property DaysDelinquent() As Integer
            Get
                Return Me.daysDelinquentField
            End Get
            Set
                Me.daysDelinquentField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property DelinquencyStatus() As DelinquencyStatus
            Get
                Return Me.delinquencyStatusField
            End Get
            Set
                Me.delinquencyStatusField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property DelinquencyAmount() As Decimal
            Get
                Return Me.delinquencyAmountField
            End Get
            Set
                Me.delinquencyAmountField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("PaymentHistory")>  _
        Public Property PaymentHistory() As PaymentHistory()
            Get
                ' As with every array property here, the getter hands out the live array. Sorting
                ' or replacing its entries in place reorders what is serialized next.
                Return Me.paymentHistoryField
            End Get
            Set
                Me.paymentHistoryField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property LastPaymentAmount() As Decimal
            Get
                Return Me.lastPaymentAmountField
            End Get
            Set
                Me.lastPaymentAmountField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="date")>  _
        Public Property LastPaymentDate() As Date
            Get
                ' The stored Date keeps any time of day in memory. Only serialization drops it, so
                ' a value set to mid-afternoon comes back at midnight after a round trip.
                Return Me.lastPaymentDateField
            End Get
            Set
                ' No check is made on the value, so a payment date after the debit date or far in
                ' the future is accepted.
                Me.lastPaymentDateField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property SubType() As String
            Get
                Return Me.subTypeField
            End Get
            Set
                Me.subTypeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property SubTypeStatus() As String
            Get
                Return Me.subTypeStatusField
            End Get
            Set
                Me.subTypeStatusField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="date")>  _
        Public Property DebitDate() As Date
            Get
                Return Me.debitDateField
            End Get
            Set
                Me.debitDateField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property History() As String
            Get
                Return Me.historyField
            End Get
            Set
                Me.historyField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="date")>  _
        Public Property AuditCreationDate() As Date
            Get
                Return Me.auditCreationDateField
            End Get
            Set
                Me.auditCreationDateField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property LocationId() As String
            Get
                Return Me.locationIdField
            End Get
            Set
                Me.locationIdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property LocationType() As String
            Get
                Return Me.locationTypeField
            End Get
            Set
                Me.locationTypeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property LocationTypeDescription() As String
            Get
                Return Me.locationTypeDescriptionField
            End Get
            Set
                Me.locationTypeDescriptionField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("LinesOfBusiness")>  _
        Public Property LinesOfBusiness() As LineOfBusiness()
            Get
                Return Me.linesOfBusinessField
            End Get
            Set
                Me.linesOfBusinessField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Transfer() As AccountTransfer
            Get
                Return Me.transferField
            End Get
            Set
                Me.transferField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("CustomField")>  _
        Public Property CustomField() As CustomField()
            Get
                ' The XmlElement name "CustomField" matches the property name, so each entry
                ' appears as a repeated CustomField element with Name and Value children.
                Return Me.customFieldField
            End Get
            Set
                Me.customFieldField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property PIN() As String
            Get
                Return Me.pINField
            End Get
            Set
                Me.pINField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property BillToAddress() As AccountBillToAddress
            Get
                Return Me.billToAddressField
            End Get
            Set
                Me.billToAddressField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property BillToName() As AccountBillToName
            Get
                Return Me.billToNameField
            End Get
            Set
                Me.billToNameField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://rennotor.com/enterprise/billing/csg/accounts")>  _
    Public Class AccountResponsibleParty
        
        ''' <summary>
        ''' AnonymousType=true maps this class to a type defined inline under Account in the service
        ''' schema rather than a named schema type. The class name is used only in code and never
        ''' appears in the XML.
        ''' </summary>
        Private salutationField As String
        
        Private nameField As String
        
        ''' <summary>
        ''' StatementNameFormat is a text code telling the service how to build the statement name.
        ''' It does not change the Name stored here.
        ''' </summary>
        Private statementNameFormatField As String
        
        '''<remarks/>
        Public Property Salutation() As String
            Get
                Return Me.salutationField
            End Get
            Set
                Me.salutationField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Name() As String
            Get
                Return Me.nameField
            End Get
            Set
                Me.nameField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property StatementNameFormat() As String
            Get
                Return Me.statementNameFormatField
            End Get
            Set
                Me.statementNameFormatField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://rennotor.com/enterprise/billing/csg/accounts")>  _
    Public Class AccountRemittance
        
        ''' <summary>
        ''' The property name Occurrances is also the XML element name. Correcting its spelling in
        ''' code would rename the element and stop it matching the service's messages.
        ''' </summary>
        Private occurrancesField As String
        
        ''' <summary>
        ''' OriginalDate and LastChangeDate are text, not Date, and pass through without parsing.
        ''' </summary>
        Private originalDateField As String
        
        Private lastChangeDateField As String
        
        '''<remarks/>
        Public Property Occurrances() As String
            Get
                Return Me.occurrancesField
            End Get
            Set
                Me.occurrancesField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property OriginalDate() As String
            Get
                Return Me.originalDateField
            End Get
            Set
                Me.originalDateField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property LastChangeDate() As String
            Get
                Return Me.lastChangeDateField
            End Get
            Set
                Me.lastChangeDateField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://rennotor.com/enterprise/billing/csg/accounts")>  _
    Public Class AccountTransfer
        
        ''' <summary>
        ''' The property here is AccountID with a capital D, while Account uses AccountId. XML
        ''' element names are case-sensitive, so the two are different elements and cannot be
        ''' unified by renaming.
        ''' </summary>
        Private accountIDField As String
        
        Private statusField As String
        
        ''' <summary>
        ''' Status and Identifier describe the transfer as plain text. Their allowed values are set
        ''' by the service.
        ''' </summary>
        Private identifierField As String
        
        '''<remarks/>
        Public Property AccountID() As String
            Get
                Return Me.accountIDField
            End Get
            Set
                Me.accountIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Status() As String
            Get
                Return Me.statusField
            End Get
            Set
                Me.statusField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Identifier() As String
            Get
                Return Me.identifierField
            End Get
            Set
                Me.identifierField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://rennotor.com/enterprise/billing/csg/accounts")>  _
    Public Class AccountBillToAddress
        
        ''' <summary>
        ''' This address has the same five parts as AccountCriteriaCustomerAddress and as Account's
        ''' own address fields, but it is a separate class. An instance of one cannot be assigned
        ''' where another is expected; values must be copied field by field.
        ''' </summary>
        Private addressLine1Field As String
        
        Private addressLine2Field As String
        
        Private cityField As String
        
        Private stateField As String
        
        Private zipCodeField As String
        
        '''<remarks/>
        Public Property AddressLine1() As String
            Get
                Return Me.addressLine1Field
            End Get
            Set
                Me.addressLine1Field = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property AddressLine2() As String
            Get
                Return Me.addressLine2Field
            End Get
            Set
                Me.addressLine2Field = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property City() As String
            Get
                Return Me.cityField
            End Get
            Set
                Me.cityField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property State() As String
            Get
                Return Me.stateField
            End Get
            Set
                Me.stateField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ZipCode() As String
            Get
                Return Me.zipCodeField
            End Get
            Set
                Me.zipCodeField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://rennotor.com/enterprise/billing/csg/accounts")>  _
    Public Class AccountBillToName
        
        ''' <summary>
        ''' Uses First and Last rather than FirstName and LastName, so the elements are named First
        ''' and Last. Mapping code must not assume the longer names used by Account.
        ''' </summary>
        Private salutationField As String
        
        Private firstField As String
        
        Private lastField As String
        
        '''<remarks/>
        Public Property Salutation() As String
            Get
                Return Me.salutationField
            End Get
            Set
                Me.salutationField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property First() As String
            Get
                Return Me.firstField
            End Get
            Set
                Me.firstField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Last() As String
            Get
                Return Me.lastField
            End Get
            Set
                Me.lastField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://rennotor.com/enterprise/billing/csg/accounts")>  _
    Public Class CsgStatusMessage
        
        ''' <summary>
        ''' One status entry, a Code and a Message as text. Result holds any number of these, and
        ''' the order they arrive in is kept.
        ''' </summary>
        Private codeField As String
        
        Private messageField As String
        
        '''<remarks/>
        Public Property Code() As String
            Get
                Return Me.codeField
            End Get
            Set
                Me.codeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Message() As String
            Get
                Return Me.messageField
            End Get
            Set
                Me.messageField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://rennotor.com/enterprise/billing/csg/accounts")>  _
    Public Class Result
        
        ''' <summary>
        ''' Result is returned by both the lookup and the update operation. Callers inspect
        ''' ReturnCode and Type to decide success, with Description, StatusMessages and
        ''' ExceptionInfo giving detail.
        ''' </summary>
        Private returnCodeField As ResultReturnCode
        
        ''' <summary>
        ''' ReferenceCode, Source and Server are text for tracing a call, and nothing here fills
        ''' them.
        ''' </summary>
        Private referenceCodeField As String
        
        Private typeField As ResultType
        
        Private descriptionField As String
        
        ''' <summary>
        ''' The DateTime property has no DataType attribute, so unlike Account's dates it keeps the
        ''' time of day when serialized. Inside this class the name DateTime resolves to the
        ''' property, which is why the field is declared with the Date keyword.
        ''' </summary>
        Private dateTimeField As Date
        
        Private sourceField As String
        
        Private serverField As String
        
        ''' <summary>
        ''' ExceptionInfo is a nested object and is omitted when Nothing, so a successful result
        ''' normally carries no ExceptionInfo element.
        ''' </summary>
        Private exceptionInfoField As ResultExceptionInfo
        
        ''' <summary>
        ''' StatusMessages is a flat array of repeated StatusMessages elements. A Result with no
        ''' messages leaves it as Nothing after reading, not as an empty array.
        ''' </summary>
        Private statusMessagesField() As CsgStatusMessage
        
        '''<remarks/>
        Public Property ReturnCode() As ResultReturnCode
            Get
                Return Me.returnCodeField
            End Get
            Set
                Me.returnCodeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ReferenceCode() As String
            Get
                Return Me.referenceCodeField
            End Get
            Set
                Me.referenceCodeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Type() As ResultType
            Get
                Return Me.typeField
            End Get
            Set
                Me.typeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Description() As String
            Get
                Return Me.descriptionField
            End Get
            Set
                Me.descriptionField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property DateTime() As Date
            Get
                Return Me.dateTimeField
            End Get
            Set
                Me.dateTimeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Source() As String
            Get
                Return Me.sourceField
            End Get
            Set
                Me.sourceField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Server() As String
            Get
                Return Me.serverField
            End Get
            Set
                Me.serverField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ExceptionInfo() As ResultExceptionInfo
            Get
                Return Me.exceptionInfoField
            End Get
            Set
                Me.exceptionInfoField = value
            End Set
        End Property
        
        '''<remarks/>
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
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://rennotor.com/enterprise/billing/csg/accounts")>  _
    Public Class AccountCriteria
        
        ''' <summary>
        ''' Holds exactly one search value, so a criteria object can search by only one key at a
        ''' time. The XmlElement attributes on Item list the allowed element names. Several of them
        ''' (JobID, TelephoneNumber, AccountNumber, LocationID and others) are all typed String, so
        ''' the runtime type alone cannot pick the name.
        ''' </summary>
        Private itemField As Object
        
        ''' <summary>
        ''' ItemElementName is the choice identifier that tells the serializer which element name to
        ''' use for Item. XmlSerializer requires ItemChoiceType to be an enum whose member names
        ''' match those element names.
        ''' </summary>
        Private itemElementNameField As ItemChoiceType
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("JobID", GetType(String)),  _
         System.Xml.Serialization.XmlElementAttribute("TelephoneNumber", GetType(String)),  _
         System.Xml.Serialization.XmlElementAttribute("AccountNumber", GetType(String)),  _
         System.Xml.Serialization.XmlElementAttribute("CustomerAddress", GetType(AccountCriteriaCustomerAddress)),  _
         System.Xml.Serialization.XmlChoiceIdentifierAttribute("ItemElementName"),  _
         System.Xml.Serialization.XmlElementAttribute("Name", GetType(AccountCriteriaName)),  _
         System.Xml.Serialization.XmlElementAttribute("LocationID", GetType(String)),  _
         System.Xml.Serialization.XmlElementAttribute("JobNumber", GetType(String)),  _
         System.Xml.Serialization.XmlElementAttribute("CustomerNumber", GetType(String)),  _
         System.Xml.Serialization.XmlElementAttribute("MacAddress", GetType(String)),  _
         System.Xml.Serialization.XmlElementAttribute("OrderID", GetType(String))>  _
        Public Property Item() As Object
            Get
                ' After reading, Item is a String for the text criteria, an
                ' AccountCriteriaCustomerAddress for CustomerAddress, or an AccountCriteriaName
                ' for Name. Callers must check ItemElementName before casting.
                Return Me.itemField
            End Get
            Set
                ' Item and ItemElementName must be set together and must agree. For example, Item
                ' = "12345" with ItemElementName set to AccountNumber writes an AccountNumber
                ' element. Pairing a String Item with the Name choice makes serialization fail,
                ' because Name expects an AccountCriteriaName.
                Me.itemField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property ItemElementName() As ItemChoiceType
            Get
                ' XmlIgnore keeps this property out of the XML itself. The serializer sets it
                ' while reading, from whichever element it found.
                Return Me.itemElementNameField
            End Get
            Set
                ' Setting only this property leaves Item unchanged, so changing the search type
                ' also requires assigning a matching Item.
                Me.itemElementNameField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://rennotor.com/enterprise/billing/csg/accounts")>  _
    Public Class AccountCriteriaCustomerAddress
        
        ''' <summary>
        ''' This is the object form of the CustomerAddress choice in AccountCriteria. The service
        ''' decides which of its five parts must be filled for an address search.
        ''' </summary>
        Private addressLine1Field As String
        
        Private addressLine2Field As String
        
        Private cityField As String
        
        Private stateField As String
        
        Private zipCodeField As String
        
        '''<remarks/>
        Public Property AddressLine1() As String
            Get
                Return Me.addressLine1Field
            End Get
            Set
                Me.addressLine1Field = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property AddressLine2() As String
            Get
                Return Me.addressLine2Field
            End Get
            Set
                Me.addressLine2Field = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property City() As String
            Get
                Return Me.cityField
            End Get
            Set
                Me.cityField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property State() As String
            Get
                Return Me.stateField
            End Get
            Set
                Me.stateField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ZipCode() As String
            Get
                Return Me.zipCodeField
            End Get
            Set
                Me.zipCodeField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://rennotor.com/enterprise/billing/csg/accounts")>  _
    Public Class AccountCriteriaName
        
        ''' <summary>
        ''' This is the object form of the Name choice in AccountCriteria. LastName is declared
        ''' first, so it is written before FirstName.
        ''' </summary>
        Private lastNameField As String
        
        Private firstNameField As String
        
        '''<remarks/>
        Public Property LastName() As String
            Get
                Return Me.lastNameField
            End Get
            Set
                Me.lastNameField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property FirstName() As String
            Get
                Return Me.firstNameField
            End Get
            Set
                Me.firstNameField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://rennotor.com/enterprise/billing/csg/accounts")>  _
    Public Class CsgHeaderInfo
        
        ''' <summary>
        ''' Header sent with every request in this namespace. Region and RoutingArea appear to steer
        ''' the call on the service side, and ConversationId lets the caller correlate a request
        ''' with its response. All are text and unchecked here.
        ''' </summary>
        Private regionField As String
        
        Private routingAreaField As String
        
        Private conversationIdField As String
        
        ''' <summary>
        ''' The field holds the value of the property [Operator]. The brackets are needed because
        ''' Operator is a VB keyword, and the XML element is still named Operator.
        ''' </summary>
        Private operatorField As String
        
        ''' <summary>
        ''' RealTime is always written, as False unless set. Leaving it unset therefore sends an
        ''' explicit "not real time" rather than omitting it.
        ''' </summary>
        Private realTimeField As Boolean
        
        '''<remarks/>
        Public Property Region() As String
            Get
                Return Me.regionField
            End Get
            Set
                Me.regionField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property RoutingArea() As String
            Get
                Return Me.routingAreaField
            End Get
            Set
                Me.routingAreaField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ConversationId() As String
            Get
                Return Me.conversationIdField
            End Get
            Set
                Me.conversationIdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property [Operator]() As String
            Get
                ' Callers in VB must write the brackets, for example header.[Operator] = value,
                ' when referring to this property.
                Return Me.operatorField
            End Get
            Set
                Me.operatorField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property RealTime() As Boolean
            Get
                Return Me.realTimeField
            End Get
            Set
                Me.realTimeField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://rennotor.com/enterprise/billing/csg/accounts")>  _
    Public Class GetAccountsRequest
        
        ''' <summary>
        ''' The request for the accounts lookup. A missing CsgHeaderInfo or Criteria is simply left
        ''' out of the XML and is not detected here.
        ''' </summary>
        Private csgHeaderInfoField As CsgHeaderInfo
        
        ''' <summary>
        ''' Only the single value inside AccountCriteria is sent, so combining, say, a name and a
        ''' telephone number needs separate requests.
        ''' </summary>
        Private criteriaField As AccountCriteria
        
        '''<remarks/>
        Public Property CsgHeaderInfo() As CsgHeaderInfo
            Get
                Return Me.csgHeaderInfoField
            End Get
            Set
                Me.csgHeaderInfoField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Criteria() As AccountCriteria
            Get
                Return Me.criteriaField
            End Get
            Set
                Me.criteriaField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://rennotor.com/enterprise/billing/csg/accounts")>  _
    Public Class GetAccountsResponse
        
        ''' <summary>
        ''' The lookup response. Result carries the outcome, and Accounts carries zero or more
        ''' matches.
        ''' </summary>
        Private resultField As Result
        
        ''' <summary>
        ''' Each match becomes a repeated Accounts element. When nothing matched, Accounts is
        ''' Nothing after reading, not an empty array.
        ''' </summary>
        Private accountsField() As Account
        
        '''<remarks/>
        Public Property Result() As Result
            Get
                Return Me.resultField
            End Get
            Set
                Me.resultField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("Accounts")>  _
        Public Property Accounts() As Account()
            Get
                ' Callers should test Result before relying on Accounts, since a failed lookup can
                ' return a Result with no Accounts at all.
                Return Me.accountsField
            End Get
            Set
                Me.accountsField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://rennotor.com/enterprise/billing/csg/accounts")>  _
    Public Class UpdateAccountRequest
        
        ''' <summary>
        ''' The update request carries the header plus one whole Account. Every value-typed Account
        ''' field (balances, dates, counts) is sent even if the caller only meant to change a
        ''' string.
        ''' </summary>
        Private csgHeaderInfoField As CsgHeaderInfo
        
        ''' <summary>
        ''' The Account travels in an element named Item, taken from the property name, not in an
        ''' element named Account.
        ''' </summary>
        Private itemField As Account
        
        '''<remarks/>
        Public Property CsgHeaderInfo() As CsgHeaderInfo
            Get
                Return Me.csgHeaderInfoField
            End Get
            Set
                Me.csgHeaderInfoField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Item() As Account
            Get
                Return Me.itemField
            End Get
            Set
                Me.itemField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://rennotor.com/enterprise/billing/csg/accounts")>  _
    Public Class UpdateAccountResponse
        
        ''' <summary>
        ''' The update response holds only a Result. Any updated account data must be fetched again
        ''' with a lookup.
        ''' </summary>
        Private resultField As Result
        
        '''<remarks/>
        Public Property Result() As Result
            Get
                Return Me.resultField
            End Get
            Set
                Me.resultField = value
            End Set
        End Property
    End Class
    
End Namespace
