' Defines plain data classes that XmlSerializer maps to and from XML, all placed in the one XML
' namespace given by their XmlTypeAttribute. The classes cover serviceability results, account
' statements with billing detail, addresses, lines of business, payment history and billing
' settings. Each class keeps private backing fields behind public read/write properties with no
' logic, so every value passes through unchanged in both directions. Nesting follows object
' references: a serviceability result holds one available-services location and an array of
' resident entries, each with its own service array. A statement-all result holds StatementAll
' entries that point to MOP and DebitCredit, and an account statement info holds one Statement
' whose BillingDetail items point to Usage and Prorate. No class checks, derives or cross-links
' any value, and no call order is needed beyond filling properties before serializing.
Option Strict On
Option Explicit On

Imports System
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.ComponentModel
Imports System.Xml.Serialization

Namespace ConfigProvider
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Partial Public Class GetServiceabilityResponseServiceabilityResultLocationResidentServices
        
        ''' <summary>
        ''' One resident entry of a serviceability result; every String field starts as Nothing, and
        ''' XmlSerializer writes no element for a Nothing string, so an unset name is left out of
        ''' the XML rather than sent empty.
        ''' </summary>
        Private lastNameField As String
        
        Private firstNameField As String
        
        ''' <summary>
        ''' Account and telephone numbers are held as text, so leading zeros and separators survive
        ''' exactly as received, and no format or length check is applied.
        ''' </summary>
        Private accountNumberField As String
        
        Private telephoneNumberField As String
        
        ''' <summary>
        ''' EntityID and HouseRef also appear on LocationAvailableServices, but nothing here links
        ''' the two objects, so matching a resident to its location by these values is left to the
        ''' caller.
        ''' </summary>
        Private entityIDField As String
        
        Private houseRefField As String
        
        Private residentRefField As String
        
        ''' <summary>
        ''' Stays Nothing when the XML has no Service element for this resident, so a caller must
        ''' test for Nothing before looping over it.
        ''' </summary>
        Private serviceField() As GetServiceabilityResponseServiceabilityResultLocationResidentServicesService
        
        '''<remarks/>
        Public Property LastName() As String
            Get
                ' Returns the stored string exactly as set or deserialized, with no trimming, case
                ' change or default substitution.
                Return Me.lastNameField
            End Get
            Set
                ' Any string, including Nothing or an empty string, is accepted; an empty string
                ' is still written as an empty element, unlike Nothing.
                Me.lastNameField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property FirstName() As String
            Get
                ' Same pass-through behaviour as LastName: the value read is the last one
                ' assigned.
                Return Me.firstNameField
            End Get
            Set
                ' No validation, so a caller may overwrite a name after deserializing and the next
                ' serialization will carry the new text.
                Me.firstNameField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property AccountNumber() As String
            Get
                ' Returns the text as received; comparing account numbers is an ordinal string
                ' matter, so "00123" and "123" differ.
                Return Me.accountNumberField
            End Get
            Set
                ' Setting Nothing removes the element from the next serialized output.
                Me.accountNumberField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property TelephoneNumber() As String
            Get
                ' No normalisation of the number's format happens here; callers needing digits
                ' only must strip characters themselves.
                Return Me.telephoneNumberField
            End Get
            Set
                Me.telephoneNumberField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property EntityID() As String
            Get
                ' The XML element name comes from this public property name, not from the private
                ' field, so renaming the field is harmless while renaming the property changes the
                ' wire format.
                Return Me.entityIDField
            End Get
            Set
                Me.entityIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property HouseRef() As String
            Get
                ' Returned as text; nothing checks that it matches the HouseRef of the location
                ' the entry belongs to.
                Return Me.houseRefField
            End Get
            Set
                Me.houseRefField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ResidentRef() As String
            Get
                ' Plain pass-through getter like the other references on this entry.
                Return Me.residentRefField
            End Get
            Set
                Me.residentRefField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Service() As GetServiceabilityResponseServiceabilityResultLocationResidentServicesService()
            Get
                ' Returns the array reference itself, so changing an element of the returned array
                ' changes this object's content too.
                Return Me.serviceField
            End Get
            Set
                ' Stores the caller's array without copying, so the caller and this object share
                ' one array afterwards.
                Me.serviceField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Partial Public Class GetServiceabilityResponseServiceabilityResultLocationAvailableServicesService
        
        ''' <summary>
        ''' One available-service item of a location, pairing a text label with a flag.
        ''' </summary>
        Private descriptionField As String
        
        ''' <summary>
        ''' Boolean with no companion Specified member, so XmlSerializer always writes it and a
        ''' missing element reads back as False, which cannot be told apart from an explicit false.
        ''' </summary>
        Private availableField As Boolean
        
        '''<remarks/>
        Public Property Description() As String
            Get
                ' Returned as received; nothing ties the description to a fixed list of services.
                Return Me.descriptionField
            End Get
            Set
                Me.descriptionField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Available() As Boolean
            Get
                ' Because the field defaults to False, a freshly constructed item reports the
                ' service as not available until set.
                Return Me.availableField
            End Get
            Set
                ' Assigning True or False both produce an element on output; there is no way to
                ' leave it out.
                Me.availableField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Partial Public Class GetServiceabilityResponseServiceabilityResultLocationAvailableServices
        
        ''' <summary>
        ''' Address and account-system attributes of the queried location, all kept as strings, plus
        ''' that location's service array.
        ''' </summary>
        Private addressLine1Field As String
        
        Private addressLine2Field As String
        
        Private cityField As String
        
        Private stateField As String
        
        ''' <summary>
        ''' ZIP values are text, so leading zeros survive (for example "01234" stays five
        ''' characters), which an Integer field would lose.
        ''' </summary>
        Private zipCodeField As String
        
        ''' <summary>
        ''' Kept separate from ZipCode; nothing joins the two into a nine-digit form or checks that
        ''' the four-digit part is present.
        ''' </summary>
        Private zipCode4Field As String
        
        ''' <summary>
        ''' Text with no fixed set of values; callers compare it as a string.
        ''' </summary>
        Private billingSystemField As String
        
        Private houseRefField As String
        
        Private entityIDField As String
        
        ''' <summary>
        ''' The field is named fTAField because only the first letter of FTA was lowered; the
        ''' element name on the wire follows the property FTA.
        ''' </summary>
        Private fTAField As String
        
        Private billingProviderField As String
        
        Private statusField As String
        
        ''' <summary>
        ''' These short-named text fields are stored unparsed; their element names match the
        ''' property names exactly, so Sys, Prin, Agent, Site, Co and Div must keep their spelling
        ''' and case.
        ''' </summary>
        Private sysField As String
        
        Private prinField As String
        
        Private agentField As String
        
        Private siteField As String
        
        Private coField As String
        
        Private divField As String
        
        ''' <summary>
        ''' Stored as text with no lookup or validation.
        ''' </summary>
        Private rateCenterField As String
        
        ''' <summary>
        ''' Typed by the available-services item class, which differs from the item type of the
        ''' resident Service array even though both properties are named Service.
        ''' </summary>
        Private serviceField() As GetServiceabilityResponseServiceabilityResultLocationAvailableServicesService
        
        '''<remarks/>
        Public Property AddressLine1() As String
            Get
                ' Returns the line as received; an address missing a second line gives Nothing for
                ' AddressLine2, not an empty string.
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
                ' Text with no length or code check, so any state value received is kept.
                Return Me.stateField
            End Get
            Set
                Me.stateField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ZipCode() As String
            Get
                ' Returned as the exact text received, leading zeros included.
                Return Me.zipCodeField
            End Get
            Set
                Me.zipCodeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ZipCode4() As String
            Get
                Return Me.zipCode4Field
            End Get
            Set
                Me.zipCode4Field = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property BillingSystem() As String
            Get
                ' Pass-through getter; the value means whatever the service sent.
                Return Me.billingSystemField
            End Get
            Set
                Me.billingSystemField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property HouseRef() As String
            Get
                Return Me.houseRefField
            End Get
            Set
                Me.houseRefField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property EntityID() As String
            Get
                Return Me.entityIDField
            End Get
            Set
                Me.entityIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property FTA() As String
            Get
                ' Reading FTA returns fTAField; the differing case between field and property has
                ' no effect on XML mapping.
                Return Me.fTAField
            End Get
            Set
                Me.fTAField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property BillingProvider() As String
            Get
                ' Text returned unchanged, with Nothing when the element was absent.
                Return Me.billingProviderField
            End Get
            Set
                Me.billingProviderField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Status() As String
            Get
                ' Status is free text here, unlike LineOfBusiness where Status has its own type.
                Return Me.statusField
            End Get
            Set
                Me.statusField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Sys() As String
            Get
                ' Each of these short-named getters returns its own field and nothing else.
                Return Me.sysField
            End Get
            Set
                Me.sysField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Prin() As String
            Get
                Return Me.prinField
            End Get
            Set
                Me.prinField = value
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
        Public Property Site() As String
            Get
                Return Me.siteField
            End Get
            Set
                Me.siteField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Co() As String
            Get
                ' Returns coField; the property and field names differ only in case of the first
                ' letter.
                Return Me.coField
            End Get
            Set
                Me.coField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Div() As String
            Get
                Return Me.divField
            End Get
            Set
                Me.divField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property RateCenter() As String
            Get
                ' Returned unchanged; no lookup of the value occurs in this class.
                Return Me.rateCenterField
            End Get
            Set
                Me.rateCenterField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Service() As GetServiceabilityResponseServiceabilityResultLocationAvailableServicesService()
            Get
                ' Returns the shared array reference; Nothing when no services were listed.
                Return Me.serviceField
            End Get
            Set
                ' Stores the reference, so a later change to the caller's array is seen here too.
                Me.serviceField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Partial Public Class GetServiceabilityResponseServiceabilityResult
        
        ''' <summary>
        ''' Top of a serviceability result: one LocationAvailableServices object, which is Nothing
        ''' if the element is absent.
        ''' </summary>
        Private locationAvailableServicesField As GetServiceabilityResponseServiceabilityResultLocationAvailableServices
        
        ''' <summary>
        ''' Any number of resident entries for the location; Nothing when none were sent, so test
        ''' before indexing.
        ''' </summary>
        Private locationResidentServicesField() As GetServiceabilityResponseServiceabilityResultLocationResidentServices
        
        '''<remarks/>
        Public Property LocationAvailableServices() As GetServiceabilityResponseServiceabilityResultLocationAvailableServices
            Get
                ' Returns the single location object; callers reading its fields must first check
                ' it is not Nothing.
                Return Me.locationAvailableServicesField
            End Get
            Set
                Me.locationAvailableServicesField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property LocationResidentServices() As GetServiceabilityResponseServiceabilityResultLocationResidentServices()
            Get
                ' Returns the array reference itself, not a copy.
                Return Me.locationResidentServicesField
            End Get
            Set
                ' The array is stored as given; entries may be Nothing, and no check is made.
                Me.locationResidentServicesField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Partial Public Class DebitCredit
        
        ''' <summary>
        ''' Decimal keeps amounts exact, so 0.10 plus 0.20 gives exactly 0.30; each amount starts at
        ''' 0 and is always written, so an absent amount and a zero amount look the same.
        ''' </summary>
        Private transMasterAmountField As Decimal
        
        Private taxAmountField As Decimal
        
        ''' <summary>
        ''' Kept apart from TaxAmount; no total across the three amounts is computed here.
        ''' </summary>
        Private transferTaxAmountField As Decimal
        
        '''<remarks/>
        Public Property TransMasterAmount() As Decimal
            Get
                ' Returns the stored Decimal; element text that is not a valid number makes
                ' deserialization fail with an exception instead of reaching this field.
                Return Me.transMasterAmountField
            End Get
            Set
                Me.transMasterAmountField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property TaxAmount() As Decimal
            Get
                ' Pass-through; negative amounts are accepted as readily as positive ones.
                Return Me.taxAmountField
            End Get
            Set
                Me.taxAmountField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property TransferTaxAmount() As Decimal
            Get
                Return Me.transferTaxAmountField
            End Get
            Set
                ' No rounding is applied, so the scale of the assigned Decimal (for example 2.5
                ' versus 2.50) is kept.
                Me.transferTaxAmountField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Partial Public Class MOP
        
        ''' <summary>
        ''' Method-of-payment details attached to a StatementAll; a mix of text, Integer fields and
        ''' two fields typed by their own classes.
        ''' </summary>
        Private codeField As String
        
        Private descriptionField As String
        
        ''' <summary>
        ''' Integer with no range check, so 0, negative values or 40 are all kept; 0 is also the
        ''' value left when the element is absent.
        ''' </summary>
        Private billingDayField As Integer
        
        Private billFormatCodeField As String
        
        ''' <summary>
        ''' Typed as BillHandlingCode rather than String, so its XML form and accepted values are
        ''' set by that type, not by this class.
        ''' </summary>
        Private billHandlingCodeField As BillHandlingCode
        
        ''' <summary>
        ''' Text, not Boolean, so whatever value the service sends is kept and callers must compare
        ''' the text themselves.
        ''' </summary>
        Private produceStatementField As String
        
        Private serviceClassField As String
        
        Private languageCodeField As String
        
        ''' <summary>
        ''' Typed as StatementStatus, whose own declaration decides how the element text is read and
        ''' written.
        ''' </summary>
        Private statementStatusField As StatementStatus
        
        ''' <summary>
        ''' An Integer limits values to roughly plus or minus 2.1 billion; element text outside that
        ''' range or non-numeric makes deserialization fail.
        ''' </summary>
        Private processControlNumberField As Integer
        
        Private transactionTypeField As String
        
        ''' <summary>
        ''' A stored count, not derived from any collection, since MOP holds no list of
        ''' transactions.
        ''' </summary>
        Private numberTransactionsField As Integer
        
        '''<remarks/>
        Public Property Code() As String
            Get
                ' Returned as received; text with no lookup into any code table.
                Return Me.codeField
            End Get
            Set
                Me.codeField = value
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
        Public Property BillingDay() As Integer
            Get
                ' Returns the Integer as stored; there is no conversion to a date.
                Return Me.billingDayField
            End Get
            Set
                Me.billingDayField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property BillFormatCode() As String
            Get
                Return Me.billFormatCodeField
            End Get
            Set
                Me.billFormatCodeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property BillHandlingCode() As BillHandlingCode
            Get
                ' Returns the typed value unchanged.
                Return Me.billHandlingCodeField
            End Get
            Set
                ' Assigning any value of the BillHandlingCode type is accepted without checks.
                Me.billHandlingCodeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ProduceStatement() As String
            Get
                Return Me.produceStatementField
            End Get
            Set
                Me.produceStatementField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ServiceClass() As String
            Get
                Return Me.serviceClassField
            End Get
            Set
                Me.serviceClassField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property LanguageCode() As String
            Get
                Return Me.languageCodeField
            End Get
            Set
                Me.languageCodeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property StatementStatus() As StatementStatus
            Get
                Return Me.statementStatusField
            End Get
            Set
                Me.statementStatusField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ProcessControlNumber() As Integer
            Get
                ' Pass-through; the number is never incremented or otherwise changed by this
                ' class.
                Return Me.processControlNumberField
            End Get
            Set
                Me.processControlNumberField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property TransactionType() As String
            Get
                Return Me.transactionTypeField
            End Get
            Set
                Me.transactionTypeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property NumberTransactions() As Integer
            Get
                ' Returns the stored count, which nothing keeps in step with other data.
                Return Me.numberTransactionsField
            End Get
            Set
                ' Any Integer, including negative numbers, is accepted.
                Me.numberTransactionsField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Partial Public Class StatementAll
        
        ''' <summary>
        ''' One statement summary inside AccountStatementAllResult; its dates and amounts are text,
        ''' unlike the Statement class where the same kinds of values are Date and Decimal.
        ''' </summary>
        Private statementCodeField As StatementCode
        
        Private statementDescriptionField As String
        
        ''' <summary>
        ''' Kept as text, so no date parsing happens and no format is enforced; a caller needing a
        ''' Date must parse it and handle Nothing and empty strings.
        ''' </summary>
        Private lastStatementDateField As String
        
        ''' <summary>
        ''' Amounts here are text, so "12.50" and "12.5" remain different strings, and any
        ''' arithmetic needs parsing first.
        ''' </summary>
        Private balanceLastStatementField As String
        
        Private lastPayAmountField As String
        
        Private lastPayDateField As String
        
        ''' <summary>
        ''' Plain text, not a MOP object; nothing links it to the MOP property of this class.
        ''' </summary>
        Private lastPayMOPField As String
        
        Private lastTransTypeField As String
        
        Private statementDueDateField As String
        
        ''' <summary>
        ''' Not computed from Credit, Debit or the balance; it holds whatever text was set.
        ''' </summary>
        Private totalStatementAmountField As String
        
        ''' <summary>
        ''' A single MOP object, or Nothing when the element is absent.
        ''' </summary>
        Private mOPField As MOP
        
        ''' <summary>
        ''' Credit and Debit share the DebitCredit shape; because setters store references, one
        ''' instance assigned to both would make an edit through one show through the other.
        ''' </summary>
        Private creditField As DebitCredit
        
        Private debitField As DebitCredit
        
        '''<remarks/>
        Public Property StatementCode() As StatementCode
            Get
                ' Returns the StatementCode value as stored.
                Return Me.statementCodeField
            End Get
            Set
                Me.statementCodeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property StatementDescription() As String
            Get
                Return Me.statementDescriptionField
            End Get
            Set
                Me.statementDescriptionField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property LastStatementDate() As String
            Get
                Return Me.lastStatementDateField
            End Get
            Set
                Me.lastStatementDateField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property BalanceLastStatement() As String
            Get
                ' Returned as text; an empty string and Nothing are both possible and mean
                ' different things to XmlSerializer on output.
                Return Me.balanceLastStatementField
            End Get
            Set
                Me.balanceLastStatementField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property LastPayAmount() As String
            Get
                Return Me.lastPayAmountField
            End Get
            Set
                Me.lastPayAmountField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property LastPayDate() As String
            Get
                ' Text date, returned unparsed.
                Return Me.lastPayDateField
            End Get
            Set
                Me.lastPayDateField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property LastPayMOP() As String
            Get
                Return Me.lastPayMOPField
            End Get
            Set
                Me.lastPayMOPField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property LastTransType() As String
            Get
                Return Me.lastTransTypeField
            End Get
            Set
                Me.lastTransTypeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property StatementDueDate() As String
            Get
                Return Me.statementDueDateField
            End Get
            Set
                Me.statementDueDateField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property TotalStatementAmount() As String
            Get
                Return Me.totalStatementAmountField
            End Get
            Set
                Me.totalStatementAmountField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property MOP() As MOP
            Get
                ' Returns the MOP reference, which may be Nothing; check before reading its
                ' fields.
                Return Me.mOPField
            End Get
            Set
                Me.mOPField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Credit() As DebitCredit
            Get
                ' Returns the shared DebitCredit instance rather than a copy.
                Return Me.creditField
            End Get
            Set
                Me.creditField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Debit() As DebitCredit
            Get
                ' Same pass-through as Credit, using its own field.
                Return Me.debitField
            End Get
            Set
                Me.debitField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Partial Public Class AccountStatementAllResult
        
        ''' <summary>
        ''' Typed as SiteId1, whose own declaration decides its XML form and values.
        ''' </summary>
        Private siteIdField As SiteId1
        
        ''' <summary>
        ''' Account number held as text, with no link to any StatementAll inside the array.
        ''' </summary>
        Private accountNumberField As String
        
        ''' <summary>
        ''' All statement summaries for the account; Nothing when none were returned.
        ''' </summary>
        Private statementField() As StatementAll
        
        '''<remarks/>
        Public Property SiteId() As SiteId1
            Get
                Return Me.siteIdField
            End Get
            Set
                Me.siteIdField = value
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
        Public Property Statement() As StatementAll()
            Get
                ' Returns the array reference; entries keep whatever order the XML had.
                Return Me.statementField
            End Get
            Set
                ' Stored without copying, so the caller's array becomes this object's content.
                Me.statementField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Partial Public Class Prorate
        
        ''' <summary>
        ''' Old and new rate figures with their dates, daily values, day counts and charges; nothing
        ''' in the class computes any of them from the others.
        ''' </summary>
        Private oldRateEndDateField As Date
        
        ''' <summary>
        ''' Date fields default to Date.MinValue (1 January year 1) and are always written, so an
        ''' unset date serializes as that minimum rather than being left out.
        ''' </summary>
        Private newRateBeginDateField As Date
        
        Private oldRateField As Decimal
        
        ''' <summary>
        ''' Decimal, so rate values keep their exact digits.
        ''' </summary>
        Private newRateField As Decimal
        
        Private dailyOldRateField As Decimal
        
        Private dailyNewRateField As Decimal
        
        ''' <summary>
        ''' Day counts are text while the rates are Decimal, so a caller multiplying must parse
        ''' first, for example Decimal.Parse("12") * 1.50D gives 18.00.
        ''' </summary>
        Private oldRateDaysField As String
        
        Private newRateDaysField As String
        
        ''' <summary>
        ''' OldCharge and NewCharge are stored, not calculated; setting OldRate or OldRateDays
        ''' leaves them unchanged.
        ''' </summary>
        Private oldChargeField As Decimal
        
        Private newChargeField As Decimal
        
        '''<remarks/>
        Public Property OldRateEndDate() As Date
            Get
                ' Returns the stored Date; no check orders it before NewRateBeginDate.
                Return Me.oldRateEndDateField
            End Get
            Set
                Me.oldRateEndDateField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property NewRateBeginDate() As Date
            Get
                Return Me.newRateBeginDateField
            End Get
            Set
                Me.newRateBeginDateField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property OldRate() As Decimal
            Get
                Return Me.oldRateField
            End Get
            Set
                Me.oldRateField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property NewRate() As Decimal
            Get
                Return Me.newRateField
            End Get
            Set
                Me.newRateField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property DailyOldRate() As Decimal
            Get
                Return Me.dailyOldRateField
            End Get
            Set
                Me.dailyOldRateField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property DailyNewRate() As Decimal
            Get
                Return Me.dailyNewRateField
            End Get
            Set
                Me.dailyNewRateField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property OldRateDays() As String
            Get
                ' Returned as text, which may be Nothing when the element was absent.
                Return Me.oldRateDaysField
            End Get
            Set
                Me.oldRateDaysField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property NewRateDays() As String
            Get
                Return Me.newRateDaysField
            End Get
            Set
                Me.newRateDaysField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property OldCharge() As Decimal
            Get
                ' Pass-through Decimal getter.
                Return Me.oldChargeField
            End Get
            Set
                Me.oldChargeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property NewCharge() As Decimal
            Get
                Return Me.newChargeField
            End Get
            Set
                Me.newChargeField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Partial Public Class Usage
        
        ''' <summary>
        ''' Usage details of one billing line; three Date fields and two text fields.
        ''' </summary>
        Private beginDateField As Date
        
        ''' <summary>
        ''' BeginDate and BeginTime are separate Date values and nothing combines them, so each
        ''' keeps its own date and time parts as received.
        ''' </summary>
        Private beginTimeField As Date
        
        ''' <summary>
        ''' Held as a Date like the begin fields, so XmlSerializer reads and writes it in the same
        ''' date-time form.
        ''' </summary>
        Private durationField As Date
        
        ''' <summary>
        ''' Origination and Destination are text with no format check.
        ''' </summary>
        Private originationField As String
        
        Private destinationField As String
        
        '''<remarks/>
        Public Property BeginDate() As Date
            Get
                Return Me.beginDateField
            End Get
            Set
                Me.beginDateField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property BeginTime() As Date
            Get
                Return Me.beginTimeField
            End Get
            Set
                Me.beginTimeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Duration() As Date
            Get
                ' Returns the stored Date unchanged.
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
        Public Property Destination() As String
            Get
                Return Me.destinationField
            End Get
            Set
                Me.destinationField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Partial Public Class BillingDetail
        
        ''' <summary>
        ''' One line item of a Statement, with codes, dates, an amount and optional Usage and
        ''' Prorate details.
        ''' </summary>
        Private transactionCodeField As String
        
        ''' <summary>
        ''' Transaction date and post date are independent; no ordering between them is checked.
        ''' </summary>
        Private transactionDateField As Date
        
        Private transactionPostDateField As Date
        
        ''' <summary>
        ''' Decimal amount, always written and 0 when absent; its sign is kept as received.
        ''' </summary>
        Private amountField As Decimal
        
        Private descriptionField As String
        
        Private referenceField As String
        
        ''' <summary>
        ''' Each code has a matching description field, but nothing keeps a pair consistent; setting
        ''' BillingCode leaves BillingCodeDescription as it was.
        ''' </summary>
        Private serviceCodeField As String
        
        Private serviceCodeDescriptionField As String
        
        Private billingCodeField As String
        
        Private billingCodeDescriptionField As String
        
        Private billingDiscountField As String
        
        Private billingDiscountDescriptionField As String
        
        ''' <summary>
        ''' Nothing unless the XML carries a Usage element, so callers test it before reading
        ''' BeginDate and the rest.
        ''' </summary>
        Private usageField As Usage
        
        ''' <summary>
        ''' Likewise Nothing unless a Prorate element is present.
        ''' </summary>
        Private prorateField As Prorate
        
        '''<remarks/>
        Public Property TransactionCode() As String
            Get
                Return Me.transactionCodeField
            End Get
            Set
                Me.transactionCodeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property TransactionDate() As Date
            Get
                Return Me.transactionDateField
            End Get
            Set
                Me.transactionDateField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property TransactionPostDate() As Date
            Get
                Return Me.transactionPostDateField
            End Get
            Set
                Me.transactionPostDateField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Amount() As Decimal
            Get
                ' Returns the stored Decimal; summing line amounts is left to callers.
                Return Me.amountField
            End Get
            Set
                Me.amountField = value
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
        Public Property Reference() As String
            Get
                Return Me.referenceField
            End Get
            Set
                Me.referenceField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ServiceCode() As String
            Get
                Return Me.serviceCodeField
            End Get
            Set
                Me.serviceCodeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ServiceCodeDescription() As String
            Get
                Return Me.serviceCodeDescriptionField
            End Get
            Set
                Me.serviceCodeDescriptionField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property BillingCode() As String
            Get
                Return Me.billingCodeField
            End Get
            Set
                Me.billingCodeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property BillingCodeDescription() As String
            Get
                Return Me.billingCodeDescriptionField
            End Get
            Set
                Me.billingCodeDescriptionField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property BillingDiscount() As String
            Get
                Return Me.billingDiscountField
            End Get
            Set
                Me.billingDiscountField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property BillingDiscountDescription() As String
            Get
                Return Me.billingDiscountDescriptionField
            End Get
            Set
                Me.billingDiscountDescriptionField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Usage() As Usage
            Get
                ' Returns the Usage reference, possibly Nothing.
                Return Me.usageField
            End Get
            Set
                Me.usageField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Prorate() As Prorate
            Get
                ' Returns the Prorate reference, possibly Nothing.
                Return Me.prorateField
            End Get
            Set
                Me.prorateField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Partial Public Class Statement
        
        ''' <summary>
        ''' A full statement with typed dates and Decimal amounts plus its billing lines.
        ''' </summary>
        Private statementIdField As String
        
        ''' <summary>
        ''' Dates here are Date values defaulting to Date.MinValue, unlike the text dates in
        ''' StatementAll and BillingInfo.
        ''' </summary>
        Private currentStatementDateField As Date
        
        ''' <summary>
        ''' Typed as StatementType, whose declaration decides how it is read and written.
        ''' </summary>
        Private statementTypeField As StatementType
        
        Private previousStatementDateField As Date
        
        Private billingFromDateField As Date
        
        Private billingThruDateField As Date
        
        ''' <summary>
        ''' StatementBalance is not computed from the other amounts: with PreviousBalance 50.00,
        ''' RecurringCharge 30.00 and Payment 50.00 it still holds whatever was set, not 30.00.
        ''' </summary>
        Private previousBalanceField As Decimal
        
        Private recurringChargeField As Decimal
        
        Private oneTimeChargeField As Decimal
        
        Private totalFeesField As Decimal
        
        Private paymentField As Decimal
        
        Private otherCreditField As Decimal
        
        ''' <summary>
        ''' Stored balance, independent of every other amount in the class.
        ''' </summary>
        Private statementBalanceField As Decimal
        
        Private paymentDueDateField As Date
        
        ''' <summary>
        ''' Separate from the BillingDetail array's length; set to 3 with a two-element array, both
        ''' values stay as given, so loops relying on the array use its Length.
        ''' </summary>
        Private billingDetailCountField As Integer
        
        ''' <summary>
        ''' Line items of the statement; Nothing when none were sent.
        ''' </summary>
        Private billingDetailField() As BillingDetail
        
        '''<remarks/>
        Public Property StatementId() As String
            Get
                Return Me.statementIdField
            End Get
            Set
                Me.statementIdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property CurrentStatementDate() As Date
            Get
                Return Me.currentStatementDateField
            End Get
            Set
                Me.currentStatementDateField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property StatementType() As StatementType
            Get
                Return Me.statementTypeField
            End Get
            Set
                Me.statementTypeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property PreviousStatementDate() As Date
            Get
                Return Me.previousStatementDateField
            End Get
            Set
                Me.previousStatementDateField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property BillingFromDate() As Date
            Get
                Return Me.billingFromDateField
            End Get
            Set
                Me.billingFromDateField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property BillingThruDate() As Date
            Get
                Return Me.billingThruDateField
            End Get
            Set
                Me.billingThruDateField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property PreviousBalance() As Decimal
            Get
                Return Me.previousBalanceField
            End Get
            Set
                Me.previousBalanceField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property RecurringCharge() As Decimal
            Get
                Return Me.recurringChargeField
            End Get
            Set
                Me.recurringChargeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property OneTimeCharge() As Decimal
            Get
                Return Me.oneTimeChargeField
            End Get
            Set
                Me.oneTimeChargeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property TotalFees() As Decimal
            Get
                Return Me.totalFeesField
            End Get
            Set
                Me.totalFeesField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Payment() As Decimal
            Get
                Return Me.paymentField
            End Get
            Set
                Me.paymentField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property OtherCredit() As Decimal
            Get
                Return Me.otherCreditField
            End Get
            Set
                Me.otherCreditField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property StatementBalance() As Decimal
            Get
                Return Me.statementBalanceField
            End Get
            Set
                Me.statementBalanceField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property PaymentDueDate() As Date
            Get
                Return Me.paymentDueDateField
            End Get
            Set
                Me.paymentDueDateField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property BillingDetailCount() As Integer
            Get
                ' Returns the stored count, not the array length.
                Return Me.billingDetailCountField
            End Get
            Set
                Me.billingDetailCountField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property BillingDetail() As BillingDetail()
            Get
                ' Returns the array reference itself.
                Return Me.billingDetailField
            End Get
            Set
                ' Stores the array as given; BillingDetailCount is not updated.
                Me.billingDetailField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Partial Public Class AccountStatementAllInfo
        
        ''' <summary>
        ''' Wraps one Statement with its account and business-unit identifiers; unlike
        ''' AccountStatementAllResult it holds a single statement, not an array.
        ''' </summary>
        Private accountIdField As String
        
        Private businessUnitField As String
        
        ''' <summary>
        ''' A single Statement, or Nothing when the element is absent.
        ''' </summary>
        Private statementField As Statement
        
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
        Public Property BusinessUnit() As String
            Get
                Return Me.businessUnitField
            End Get
            Set
                Me.businessUnitField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Statement() As Statement
            Get
                ' Returns the Statement reference; check it before reading its fields.
                Return Me.statementField
            End Get
            Set
                Me.statementField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Partial Public Class AccountAddress
        
        ''' <summary>
        ''' A five-part postal address; compared with the location address of the serviceability
        ''' result it has no ZipCode4 field.
        ''' </summary>
        Private addressLine1Field As String
        
        Private addressLine2Field As String
        
        Private cityField As String
        
        Private stateField As String
        
        ''' <summary>
        ''' Text, so leading zeros are kept.
        ''' </summary>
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
                ' Returns the ZIP text as received.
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
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Partial Public Class LineOfBusiness
        
        ''' <summary>
        ''' Type and Status are each held in their own declared types rather than text.
        ''' </summary>
        Private typeField As LineOfBusinessTypeCSG
        
        Private statusField As LineOfBusinessStatus
        
        '''<remarks/>
        Public Property Type() As LineOfBusinessTypeCSG
            Get
                ' Returns the typed value unchanged.
                Return Me.typeField
            End Get
            Set
                Me.typeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Status() As LineOfBusinessStatus
            Get
                ' Returns the typed status, not the free-text Status used elsewhere in this
                ' namespace.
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
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Partial Public Class PaymentHistory
        
        ''' <summary>
        ''' Month and Year are Integers with no range check, so a Month of 13 or 0 is kept as given;
        ''' 0 is also what an absent element leaves.
        ''' </summary>
        Private monthField As Integer
        
        Private yearField As Integer
        
        ''' <summary>
        ''' False by default and always written, so an absent flag reads the same as an explicit
        ''' false.
        ''' </summary>
        Private delinquentField As Boolean
        
        '''<remarks/>
        Public Property Month() As Integer
            Get
                ' Returns the stored month number with no conversion.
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
                ' Returns the flag as stored.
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
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Partial Public Class BillingInfo
        
        ''' <summary>
        ''' Billing settings for an account, every one held as text, including days, dates and
        ''' flags.
        ''' </summary>
        Private cycleDayField As String
        
        ''' <summary>
        ''' From and thru dates are text, with no ordering or format check between them.
        ''' </summary>
        Private fromDateField As String
        
        Private thruDateField As String
        
        Private frequencyField As String
        
        Private taxGroupField As String
        
        Private statementHoldField As String
        
        ''' <summary>
        ''' EBPP, Electronic, ElectronicOutsourced and Hardcopy are text flags, so callers compare
        ''' the exact text received.
        ''' </summary>
        Private eBPPField As String
        
        Private electronicField As String
        
        Private electronicOutsourcedField As String
        
        Private hardcopyField As String
        
        ''' <summary>
        ''' Discount and its begin and end dates are text; nothing checks that the end date follows
        ''' the begin date.
        ''' </summary>
        Private customerDiscountField As String
        
        Private customerDiscountBeginDateField As String
        
        Private customerDiscountEndDateField As String
        
        '''<remarks/>
        Public Property CycleDay() As String
            Get
                ' Returns the text exactly as received.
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
                ' The field is named eBPPField; the element name follows the property EBPP.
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
                ' Returned as text; no percentage or amount is parsed.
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
                ' Returns the end-date text as stored, possibly Nothing.
                Return Me.customerDiscountEndDateField
            End Get
            Set
                Me.customerDiscountEndDateField = value
            End Set
        End Property
    End Class
    
End Namespace
