' These types describe XML bodies exchanged with a customer-account web service and the arguments
' passed when its asynchronous calls complete. The data classes cover the detail parts of a ledger
' reply: charge components with a billing period, payments by EFT or card, tax lines, usage
' records and miscellaneous lines. They also cover a verification request and its response.
' XmlSerializer builds instances from reply XML and writes request instances back through the
' public read/write properties, and every property simply passes its value to one private field.
' Each completed-event class keeps the raw results array of one call and returns element 0, cast
' to that call's response type, only after the base class has checked for an error or a
' cancellation.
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
    ''' A single charge component inside a ledger detail item. AnonymousType:=true gives it no
    ''' schema type name of its own, so it is only read and written as the content of its parent
    ''' element, in the namespace given here. XmlSerializer creates it through the implicit
    ''' parameterless constructor and then sets the properties one by one. Removing that
    ''' constructor, or making a property read-only, would stop the member from being filled.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://rennotor.com/enterprise/billing/csg/accounts")>  _
    Public Class GetAccountLedgersResponseLedgerDetailItemComponent
        
        ''' <summary>
        ''' Every member except LineOfBusiness and Billing is a String. Codes therefore keep their
        ''' exact text: "0042" stays "0042" and is never turned into 42. No parsing happens on read,
        ''' so odd values can never make deserialization fail.
        ''' </summary>
        Private componentCodeField As String
        
        Private descriptionField As String
        
        Private telephoneNumberIdField As String
        
        Private classCodeField As String
        
        Private classCodeDescriptionField As String
        
        ''' <summary>
        ''' Provisioned is text, not Boolean, so callers compare the text themselves. Any value the
        ''' service sends is accepted as is.
        ''' </summary>
        Private provisionedField As String
        
        ''' <summary>
        ''' Unlike its neighbours, this field has its own type rather than String, so its text goes
        ''' through that type's XML mapping instead of being copied unchanged.
        ''' </summary>
        Private lineOfBusinessField As LineOfBusiness
        
        ''' <summary>
        ''' Holds the nested Billing block. It stays Nothing when the reply has no Billing element,
        ''' so readers must check it before reaching FromDate or Amount.
        ''' </summary>
        Private billingField As GetAccountLedgersResponseLedgerDetailItemComponentBilling
        
        '''<remarks/>
        Public Property ComponentCode() As String
            Get
                Return Me.componentCodeField
            End Get
            Set
                ' The setter does no validation and raises no change notification. Whatever is
                ' stored here is exactly what XmlSerializer writes back out.
                Me.componentCodeField = value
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
        Public Property TelephoneNumberId() As String
            Get
                Return Me.telephoneNumberIdField
            End Get
            Set
                Me.telephoneNumberIdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ClassCode() As String
            Get
                Return Me.classCodeField
            End Get
            Set
                Me.classCodeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ClassCodeDescription() As String
            Get
                Return Me.classCodeDescriptionField
            End Get
            Set
                Me.classCodeDescriptionField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Provisioned() As String
            Get
                Return Me.provisionedField
            End Get
            Set
                Me.provisionedField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property LineOfBusiness() As LineOfBusiness
            Get
                Return Me.lineOfBusinessField
            End Get
            Set
                Me.lineOfBusinessField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Billing() As GetAccountLedgersResponseLedgerDetailItemComponentBilling
            Get
                Return Me.billingField
            End Get
            Set
                Me.billingField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://rennotor.com/enterprise/billing/csg/accounts")>  _
    Public Class GetAccountLedgersResponseLedgerDetailItemComponentBilling
        
        ''' <summary>
        ''' FromDate and ThruDate are kept as text, not Date. Whatever date format the service uses
        ''' passes through untouched, and an unexpected format cannot break deserialization. The
        ''' caller must parse the text into a date before doing any range arithmetic.
        ''' </summary>
        Private fromDateField As String
        
        Private thruDateField As String
        
        ''' <summary>
        ''' Amount is text while DiscountAmount below is Decimal, so the two need different
        ''' handling. For example, Decimal.Parse("12.50", CultureInfo.InvariantCulture) gives 12.5
        ''' no matter which decimal mark the current culture uses.
        ''' </summary>
        Private amountField As String
        
        ''' <summary>
        ''' Discount and DiscountDescription arrive as separate strings, and nothing in this class
        ''' keeps them consistent with each other or with DiscountAmount.
        ''' </summary>
        Private discountField As String
        
        Private discountDescriptionField As String
        
        ''' <summary>
        ''' Being a Decimal value type, this is parsed as xs:decimal text, so "3.75" becomes 3.75D.
        ''' Text that is not a number makes XmlSerializer throw for the whole reply. When the
        ''' element is absent the field stays 0, so a missing discount and a zero discount look the
        ''' same.
        ''' </summary>
        Private discountAmountField As Decimal
        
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
        Public Property Amount() As String
            Get
                Return Me.amountField
            End Get
            Set
                Me.amountField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Discount() As String
            Get
                Return Me.discountField
            End Get
            Set
                Me.discountField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property DiscountDescription() As String
            Get
                Return Me.discountDescriptionField
            End Get
            Set
                Me.discountDescriptionField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property DiscountAmount() As Decimal
            Get
                Return Me.discountAmountField
            End Get
            Set
                ' The setter takes any Decimal, including negative values, because nothing here
                ' checks the sign.
                Me.discountAmountField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://rennotor.com/enterprise/billing/csg/accounts")>  _
    Public Class GetAccountLedgersResponseLedgerDetailMiscellaneous
        
        ''' <summary>
        ''' A miscellaneous ledger entry carries only one free-text description and no amount or
        ''' code.
        ''' </summary>
        Private descriptionField As String
        
        '''<remarks/>
        Public Property Description() As String
            Get
                Return Me.descriptionField
            End Get
            Set
                Me.descriptionField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://rennotor.com/enterprise/billing/csg/accounts")>  _
    Public Class GetAccountLedgersResponseLedgerDetailPayment
        
        ''' <summary>
        ''' One slot holds either payment shape, so its declared type is Object. The two
        ''' XmlElementAttribute entries on Item pair element names with types. Reading an EFT
        ''' element stores a GetAccountLedgersResponseLedgerDetailPaymentEFT, and reading a Card
        ''' element stores a GetAccountLedgersResponseLedgerDetailPaymentCard.
        ''' </summary>
        Private itemField As Object
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("EFT", GetType(GetAccountLedgersResponseLedgerDetailPaymentEFT)),  _
         System.Xml.Serialization.XmlElementAttribute("Card", GetType(GetAccountLedgersResponseLedgerDetailPaymentCard))>  _
        Public Property Item() As Object
            Get
                ' Callers must test the runtime type, for example with TypeOf Item Is
                ' GetAccountLedgersResponseLedgerDetailPaymentCard, before casting. A direct CType
                ' to the wrong class throws InvalidCastException.
                Return Me.itemField
            End Get
            Set
                ' On write, the runtime type of the stored object picks the element name, so a
                ' Card instance comes out as a Card element. Storing an object of any third type
                ' makes serialization throw, and storing Nothing writes no payment element at all.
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
    Public Class GetAccountLedgersResponseLedgerDetailPaymentCard
        
        ''' <summary>
        ''' Number and AuthorizationNumber are text so that every digit survives exactly, including
        ''' leading zeros that a numeric type would drop.
        ''' </summary>
        Private numberField As String
        
        ''' <summary>
        ''' Type holds a code and TypeDescription holds its readable text. They arrive as two
        ''' separate elements, and the class does not map one to the other.
        ''' </summary>
        Private typeField As String
        
        Private typeDescriptionField As String
        
        Private authorizationNumberField As String
        
        '''<remarks/>
        Public Property Number() As String
            Get
                Return Me.numberField
            End Get
            Set
                Me.numberField = value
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
        Public Property TypeDescription() As String
            Get
                Return Me.typeDescriptionField
            End Get
            Set
                Me.typeDescriptionField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property AuthorizationNumber() As String
            Get
                Return Me.authorizationNumberField
            End Get
            Set
                Me.authorizationNumberField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://rennotor.com/enterprise/billing/csg/accounts")>  _
    Public Class GetAccountLedgersResponseLedgerDetailPaymentEFT
        
        ''' <summary>
        ''' Routing and account numbers stay strings for the same reason as the card number: "0042"
        ''' held as an integer would come back as "42".
        ''' </summary>
        Private routingNumberField As String
        
        Private accountNumberField As String
        
        ''' <summary>
        ''' AccountType is free text, with no set of allowed values enforced here.
        ''' </summary>
        Private accountTypeField As String
        
        '''<remarks/>
        Public Property RoutingNumber() As String
            Get
                Return Me.routingNumberField
            End Get
            Set
                Me.routingNumberField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property AccountNumber() As String
            Get
                Return Me.accountNumberField
            End Get
            Set
                Me.accountNumberField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property AccountType() As String
            Get
                Return Me.accountTypeField
            End Get
            Set
                Me.accountTypeField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://rennotor.com/enterprise/billing/csg/accounts")>  _
    Public Class GetAccountLedgersResponseLedgerDetailTax
        
        ''' <summary>
        ''' Each tax line has two independent code/description pairs, one for the tax code and one
        ''' for the tax type. All four are plain strings, and no amount is held on this class.
        ''' </summary>
        Private taxCodeField As String
        
        Private taxCodeDescriptionField As String
        
        Private taxTypeField As String
        
        Private taxTypeDescriptionField As String
        
        '''<remarks/>
        Public Property TaxCode() As String
            Get
                Return Me.taxCodeField
            End Get
            Set
                Me.taxCodeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property TaxCodeDescription() As String
            Get
                Return Me.taxCodeDescriptionField
            End Get
            Set
                Me.taxCodeDescriptionField = value
            End Set
        End Property
        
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
        Public Property TaxTypeDescription() As String
            Get
                Return Me.taxTypeDescriptionField
            End Get
            Set
                Me.taxTypeDescriptionField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://rennotor.com/enterprise/billing/csg/accounts")>  _
    Public Class GetAccountLedgersResponseLedgerDetailUsage
        
        ''' <summary>
        ''' A usage record is the widest detail shape. Most of its members are text, three amounts
        ''' are Decimal, and one nested item is typed. Every String member is Nothing when its
        ''' element is missing from the reply.
        ''' </summary>
        Private subTypeField As String
        
        Private planField As String
        
        Private providerIdentifierField As String
        
        Private userNameField As String
        
        ''' <summary>
        ''' BeginDate, BeginTime, TimeOfDayIndicator and Duration stay separate strings. A caller
        ''' that needs a point in time must combine the date and time itself, and this code states
        ''' no unit for Duration.
        ''' </summary>
        Private beginDateField As String
        
        Private beginTimeField As String
        
        Private timeOfDayIndicatorField As String
        
        Private durationField As String
        
        ''' <summary>
        ''' Origination and Destination each come with separate city, state and country strings. Any
        ''' one part can be Nothing while the others are set.
        ''' </summary>
        Private originationField As String
        
        Private originationCityField As String
        
        Private originationStateField As String
        
        Private originationCountryField As String
        
        Private destinationField As String
        
        Private destinationCityField As String
        
        Private destinationStateField As String
        
        Private destinationCountryField As String
        
        ''' <summary>
        ''' Rate is text while Amount1 to Amount3 are Decimal, so only the three amounts are checked
        ''' as numbers during deserialization.
        ''' </summary>
        Private rateField As String
        
        ''' <summary>
        ''' These three Decimal amounts each default to 0 when their element is missing. For
        ''' example, a reply that carries only Amount1 of 4.20 leaves Amount2 and Amount3 at 0.
        ''' </summary>
        Private amount1Field As Decimal
        
        Private amount2Field As Decimal
        
        Private amount3Field As Decimal
        
        ''' <summary>
        ''' SecurityCode is plain text. It is stored and written exactly like every other member
        ''' here, with no masking or special handling.
        ''' </summary>
        Private securityCodeField As String
        
        ''' <summary>
        ''' Unlike the payment Item, this Item has one fixed type, so no type test is needed. It is
        ''' still Nothing when the reply has no such element.
        ''' </summary>
        Private itemField As GetAccountLedgersResponseLedgerDetailUsageItem
        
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
        Public Property Plan() As String
            Get
                Return Me.planField
            End Get
            Set
                Me.planField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ProviderIdentifier() As String
            Get
                Return Me.providerIdentifierField
            End Get
            Set
                Me.providerIdentifierField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property UserName() As String
            Get
                Return Me.userNameField
            End Get
            Set
                Me.userNameField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property BeginDate() As String
            Get
                Return Me.beginDateField
            End Get
            Set
                Me.beginDateField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property BeginTime() As String
            Get
                Return Me.beginTimeField
            End Get
            Set
                Me.beginTimeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property TimeOfDayIndicator() As String
            Get
                Return Me.timeOfDayIndicatorField
            End Get
            Set
                Me.timeOfDayIndicatorField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Duration() As String
            Get
                Return Me.durationField
            End Get
            Set
                Me.durationField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Origination() As String
            Get
                Return Me.originationField
            End Get
            Set
                Me.originationField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property OriginationCity() As String
            Get
                Return Me.originationCityField
            End Get
            Set
                Me.originationCityField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property OriginationState() As String
            Get
                Return Me.originationStateField
            End Get
            Set
                Me.originationStateField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property OriginationCountry() As String
            Get
                Return Me.originationCountryField
            End Get
            Set
                Me.originationCountryField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Destination() As String
            Get
                Return Me.destinationField
            End Get
            Set
                Me.destinationField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property DestinationCity() As String
            Get
                Return Me.destinationCityField
            End Get
            Set
                Me.destinationCityField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property DestinationState() As String
            Get
                Return Me.destinationStateField
            End Get
            Set
                Me.destinationStateField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property DestinationCountry() As String
            Get
                Return Me.destinationCountryField
            End Get
            Set
                Me.destinationCountryField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Rate() As String
            Get
                Return Me.rateField
            End Get
            Set
                Me.rateField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Amount1() As Decimal
            Get
                Return Me.amount1Field
            End Get
            Set
                Me.amount1Field = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Amount2() As Decimal
            Get
                Return Me.amount2Field
            End Get
            Set
                Me.amount2Field = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Amount3() As Decimal
            Get
                Return Me.amount3Field
            End Get
            Set
                Me.amount3Field = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property SecurityCode() As String
            Get
                Return Me.securityCodeField
            End Get
            Set
                Me.securityCodeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Item() As GetAccountLedgersResponseLedgerDetailUsageItem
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
    Public Class GetAccountLedgersResponseLedgerDetailUsageItem
        
        ''' <summary>
        ''' ItemCode is plain text and places no limit on its format.
        ''' </summary>
        Private itemCodeField As String
        
        ''' <summary>
        ''' The XML type is nonNegativeInteger, but the value is held as String. The text form keeps
        ''' values of any length, such as a 25-digit identifier that would overflow Long, and no
        ''' arithmetic is possible on it without parsing.
        ''' </summary>
        Private billingIdentifierField As String
        
        '''<remarks/>
        Public Property ItemCode() As String
            Get
                Return Me.itemCodeField
            End Get
            Set
                Me.itemCodeField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="nonNegativeInteger")>  _
        Public Property BillingIdentifier() As String
            Get
                Return Me.billingIdentifierField
            End Get
            Set
                Me.billingIdentifierField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://rennotor.com/enterprise/billing/csg/accounts")>  _
    Public Class GetVerificationRequest
        
        ''' <summary>
        ''' The caller sets this header block on every verification request before sending it,
        ''' alongside the account number and the Verify entries.
        ''' </summary>
        Private csgHeaderInfoField As CsgHeaderInfo
        
        Private accountNumberField As String
        
        ''' <summary>
        ''' XmlElementAttribute("Verify") on the property writes each array entry as its own sibling
        ''' Verify element, with no wrapping list element. A Nothing array writes no Verify
        ''' elements.
        ''' </summary>
        Private verifyField() As Verify
        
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
        Public Property AccountNumber() As String
            Get
                Return Me.accountNumberField
            End Get
            Set
                Me.accountNumberField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("Verify")>  _
        Public Property Verify() As Verify()
            Get
                ' The getter hands out the array itself, not a copy, so changing an element
                ' through the returned reference changes this request.
                Return Me.verifyField
            End Get
            Set
                Me.verifyField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://rennotor.com/enterprise/billing/csg/accounts")>  _
    Public Class GetVerificationResponse
        
        ''' <summary>
        ''' This is the overall Result of the call. It is held apart from the per-entry VerifyResult
        ''' items, so a caller can check both.
        ''' </summary>
        Private resultField As Result
        
        ''' <summary>
        ''' VerifyResult elements are read as one flat list, the mirror image of how Verify is
        ''' written in the request. Nothing here ties their count or order to the Verify entries
        ''' that were sent.
        ''' </summary>
        Private verifyResultField() As VerifyResult
        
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
        <System.Xml.Serialization.XmlElementAttribute("VerifyResult")>  _
        Public Property VerifyResult() As VerifyResult()
            Get
                Return Me.verifyResultField
            End Get
            Set
                Me.verifyResultField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetAccountsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' These are the raw results of the asynchronous call, as passed by whoever raises the
        ''' completion event. Only element 0 is ever read.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Being Friend, the constructor can only be called from inside this assembly. The
        ''' exception, cancellation flag and user state go to the base class, which exposes them as
        ''' Error, Cancelled and UserState.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' Only the array reference is stored, so later changes the creator makes to that array
            ' show through Result.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As GetAccountsResponse
            Get
                ' RaiseExceptionIfNecessary throws before any cast happens. It throws a
                ' TargetInvocationException wrapping Error when the call failed, or an
                ' InvalidOperationException when the call was cancelled. Handlers should check
                ' Error and Cancelled before reading Result.
                Me.RaiseExceptionIfNecessary
                ' CType throws InvalidCastException if element 0 holds another type, and it passes
                ' Nothing through as Nothing. An empty results array would throw
                ' IndexOutOfRangeException instead.
                Return CType(Me.results(0),GetAccountsResponse)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class UpdateAccountCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' This has the same shape as the accounts completion class, but element 0 is read as
        ''' UpdateAccountResponse.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As UpdateAccountResponse
            Get
                ' A failed or cancelled update rethrows here, so a handler that never looks at
                ' Error still cannot read a response from a failed call.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),UpdateAccountResponse)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class UpdateAccountServicePriceCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds the results of the service-price update call. Only element 0 is used.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As UpdateAccountServicePriceResponse
            Get
                Me.RaiseExceptionIfNecessary
                ' The cast targets UpdateAccountServicePriceResponse. Any other object in element
                ' 0 makes reading Result throw.
                Return CType(Me.results(0),UpdateAccountServicePriceResponse)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetCPNIVerificationCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds the results of the CPNI verification call and follows the same single-result
        ''' pattern.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As GetCPNIVerificationResponse
            Get
                Me.RaiseExceptionIfNecessary
                ' This returns a GetCPNIVerificationResponse, which is a different type from
                ' GetVerificationResponse, so the two completion results cannot be swapped.
                Return CType(Me.results(0),GetCPNIVerificationResponse)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetAccountStatementsAllCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds the results of the all-statements call. Element 0 carries the response.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As GetAccountStatementsAllResponse
            Get
                Me.RaiseExceptionIfNecessary
                ' Reading Result repeats the error check on every access, so a cached failure
                ' throws again each time it is read.
                Return CType(Me.results(0),GetAccountStatementsAllResponse)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetCustomerStatementsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds the results of the customer-statements call.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As GetCustomerStatementsResponse
            Get
                Me.RaiseExceptionIfNecessary
                ' Element 0 is cast to GetCustomerStatementsResponse after the base-class check.
                Return CType(Me.results(0),GetCustomerStatementsResponse)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetAccountLedgersCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds the results of the ledger call, whose detail parts are the data classes above.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As GetAccountLedgersResponse
            Get
                Me.RaiseExceptionIfNecessary
                ' The returned GetAccountLedgersResponse is the root from which the ledger detail
                ' items, payments, taxes and usage records are reached.
                Return CType(Me.results(0),GetAccountLedgersResponse)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetVerificationCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds the results of the verification call. The response it returns holds the Result and
        ''' VerifyResult members declared above.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As GetVerificationResponse
            Get
                Me.RaiseExceptionIfNecessary
                ' The final cast yields GetVerificationResponse. If element 0 is Nothing, Result
                ' is Nothing rather than an exception, so callers should check before reading
                ' VerifyResult.
                Return CType(Me.results(0),GetVerificationResponse)
            End Get
        End Property
    End Class
    
End Namespace
