Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace WSICOMS_CustomerAccount
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://rennotor.com/enterprise/billing/icoms/accounts")>  _
    Partial Public Class StatementAll
        
        ''' <summary>
        ''' Each class in this namespace carries the same base attribute set. Serializable lets
        ''' runtime formatters that copy fields handle it, DebuggerStepThrough makes the debugger
        ''' step over these accessors, DesignerCategory("code") opens it in the code view, and
        ''' XmlType puts it in the service's accounts XML namespace. Partial lets members be added
        ''' in another declaration of the class without editing this one. StatementCode is declared
        ''' first, so it is the first child element of a serialized statement.
        ''' </summary>
        Private statementCodeField As StatementCode
        
        ''' <summary>
        ''' String members are left out of the output when Nothing and written as an empty element
        ''' when set to an empty string, so a receiver can tell "not sent" from "sent blank" only
        ''' through that difference.
        ''' </summary>
        Private statementDescriptionField As String
        
        ''' <summary>
        ''' LastStatementDate, StatementDueDate and LastPayDate are plain text, as are the amounts
        ''' BalanceLastStatement, TotalStatementAmount and LastPayAmount. No parsing happens here,
        ''' so whatever format the service sends passes through unchanged, and a conversion error
        ''' can appear only where a caller parses the text.
        ''' </summary>
        Private lastStatementDateField As String
        
        Private balanceLastStatementField As String
        
        Private statementDueDateField As String
        
        ''' <summary>
        ''' Nothing here checks TotalStatementAmount against the Credit and Debit blocks; the text
        ''' amount and the Decimal breakdown are independent values.
        ''' </summary>
        Private totalStatementAmountField As String
        
        Private lastTransTypeField As String
        
        Private lastPayAmountField As String
        
        Private lastPayDateField As String
        
        ''' <summary>
        ''' LastPayMOP is a text value independent of the structured MOP property; setting one does
        ''' not update the other.
        ''' </summary>
        Private lastPayMOPField As String
        
        Private mOPField As MOP
        
        ''' <summary>
        ''' Credit and Debit are two separate DebitCredit objects. When either is Nothing its
        ''' element is omitted on output, and when the element is missing the property stays Nothing
        ''' after reading, so read their amounts only after a Nothing check.
        ''' </summary>
        Private creditField As DebitCredit
        
        Private debitField As DebitCredit
        
        Public Property StatementCode() As StatementCode
            Get
                Return Me.statementCodeField
            End Get
            Set
                Me.statementCodeField = value
            End Set
        End Property
        
        Public Property StatementDescription() As String
            Get
                Return Me.statementDescriptionField
            End Get
            Set
                Me.statementDescriptionField = value
            End Set
        End Property
        
        Public Property LastStatementDate() As String
            Get
                Return Me.lastStatementDateField
            End Get
            Set
                Me.lastStatementDateField = value
            End Set
        End Property
        
        Public Property BalanceLastStatement() As String
            Get
                Return Me.balanceLastStatementField
            End Get
            Set
                Me.balanceLastStatementField = value
            End Set
        End Property
        
        Public Property StatementDueDate() As String
            Get
                Return Me.statementDueDateField
            End Get
            Set
                Me.statementDueDateField = value
            End Set
        End Property
        
        Public Property TotalStatementAmount() As String
            Get
                Return Me.totalStatementAmountField
            End Get
            Set
                Me.totalStatementAmountField = value
            End Set
        End Property
        
        ''' <summary>
        ''' LastTransType is free text; nothing in this class ties its value to which of Credit or
        ''' Debit is filled.
        ''' </summary>
        Public Property LastTransType() As String
            Get
                Return Me.lastTransTypeField
            End Get
            Set
                Me.lastTransTypeField = value
            End Set
        End Property
        
        Public Property LastPayAmount() As String
            Get
                Return Me.lastPayAmountField
            End Get
            Set
                Me.lastPayAmountField = value
            End Set
        End Property
        
        Public Property LastPayDate() As String
            Get
                Return Me.lastPayDateField
            End Get
            Set
                Me.lastPayDateField = value
            End Set
        End Property
        
        Public Property LastPayMOP() As String
            Get
                Return Me.lastPayMOPField
            End Get
            Set
                Me.lastPayMOPField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Serialized as a MOP child element containing the nested members of the MOP class, in
        ''' that class's declaration order.
        ''' </summary>
        Public Property MOP() As MOP
            Get
                Return Me.mOPField
            End Get
            Set
                Me.mOPField = value
            End Set
        End Property
        
        Public Property Credit() As DebitCredit
            Get
                Return Me.creditField
            End Get
            Set
                Me.creditField = value
            End Set
        End Property
        
        Public Property Debit() As DebitCredit
            Get
                Return Me.debitField
            End Get
            Set
                Me.debitField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://rennotor.com/enterprise/billing/icoms/accounts")>  _
    Partial Public Class MOP
        
        ''' <summary>
        ''' Nested block held by StatementAll.MOP, mixing text codes, Integer counters and two
        ''' members typed from this namespace. Code and Description come first in its serialized
        ''' form.
        ''' </summary>
        Private codeField As String
        
        Private descriptionField As String
        
        ''' <summary>
        ''' BillingDay, SequenceNumber, ProcessControlNumber and NumberTransactions are Integer
        ''' value types with no matching Specified member here. They are therefore written as 0 even
        ''' when never set, and a missing element also reads back as 0, so an absent value and a
        ''' real 0 look the same. Element text that is not a valid integer, including an empty
        ''' element, makes deserialization throw.
        ''' </summary>
        Private billingDayField As Integer
        
        Private billFormatCodeField As String
        
        Private billHandlingCodeField As BillHandlingCode
        
        ''' <summary>
        ''' ProduceStatement is text rather than Boolean, so the service's value is kept verbatim
        ''' and nothing in this class interprets it.
        ''' </summary>
        Private produceStatementField As String
        
        Private serviceClassField As String
        
        Private languageCodeField As String
        
        Private statementStatusField As StatementStatus
        
        Private sequenceNumberField As Integer
        
        Private processControlNumberField As Integer
        
        Private transactionTypeField As String
        
        Private numberTransactionsField As Integer
        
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
        
        ''' <summary>
        ''' BillingDay is not checked against a day-of-month range; any Integer the XML holds,
        ''' including 0 or values above 31, is accepted.
        ''' </summary>
        Public Property BillingDay() As Integer
            Get
                Return Me.billingDayField
            End Get
            Set
                Me.billingDayField = value
            End Set
        End Property
        
        Public Property BillFormatCode() As String
            Get
                Return Me.billFormatCodeField
            End Get
            Set
                Me.billFormatCodeField = value
            End Set
        End Property
        
        Public Property BillHandlingCode() As BillHandlingCode
            Get
                Return Me.billHandlingCodeField
            End Get
            Set
                Me.billHandlingCodeField = value
            End Set
        End Property
        
        Public Property ProduceStatement() As String
            Get
                Return Me.produceStatementField
            End Get
            Set
                Me.produceStatementField = value
            End Set
        End Property
        
        Public Property ServiceClass() As String
            Get
                Return Me.serviceClassField
            End Get
            Set
                Me.serviceClassField = value
            End Set
        End Property
        
        Public Property LanguageCode() As String
            Get
                Return Me.languageCodeField
            End Get
            Set
                Me.languageCodeField = value
            End Set
        End Property
        
        Public Property StatementStatus() As StatementStatus
            Get
                Return Me.statementStatusField
            End Get
            Set
                Me.statementStatusField = value
            End Set
        End Property
        
        Public Property SequenceNumber() As Integer
            Get
                Return Me.sequenceNumberField
            End Get
            Set
                Me.sequenceNumberField = value
            End Set
        End Property
        
        Public Property ProcessControlNumber() As Integer
            Get
                Return Me.processControlNumberField
            End Get
            Set
                Me.processControlNumberField = value
            End Set
        End Property
        
        Public Property TransactionType() As String
            Get
                Return Me.transactionTypeField
            End Get
            Set
                Me.transactionTypeField = value
            End Set
        End Property
        
        Public Property NumberTransactions() As Integer
            Get
                Return Me.numberTransactionsField
            End Get
            Set
                Me.numberTransactionsField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://rennotor.com/enterprise/billing/icoms/accounts")>  _
    Partial Public Class DebitCredit
        
        ''' <summary>
        ''' Amounts are Decimal, which holds decimal fractions exactly: 10.10 plus 0.20 gives
        ''' exactly 10.30, with no binary rounding error. On reading, element text must be a valid
        ''' XML decimal or deserialization throws, and a missing element leaves 0.
        ''' </summary>
        Private transMasterAmountField As Decimal
        
        Private taxAmountField As Decimal
        
        ''' <summary>
        ''' There is no total member. Any combined figure, such as TransMasterAmount 40.00 +
        ''' TaxAmount 3.20 + TransferTaxAmount 0.80 = 44.00, has to be computed by the caller.
        ''' </summary>
        Private transferTaxAmountField As Decimal
        
        Public Property TransMasterAmount() As Decimal
            Get
                Return Me.transMasterAmountField
            End Get
            Set
                Me.transMasterAmountField = value
            End Set
        End Property
        
        Public Property TaxAmount() As Decimal
            Get
                Return Me.taxAmountField
            End Get
            Set
                Me.taxAmountField = value
            End Set
        End Property
        
        Public Property TransferTaxAmount() As Decimal
            Get
                Return Me.transferTaxAmountField
            End Get
            Set
                Me.transferTaxAmountField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://rennotor.com/enterprise/billing/icoms/accounts")>  _
    Partial Public Class AccountStatementAllResult
        
        ''' <summary>
        ''' Statement listing for one account: the site and account it belongs to, one balance
        ''' figure as text, and the statements. SiteId here uses the SiteId type while
        ''' Account.SiteId is a String, so values move between the two only through a conversion the
        ''' caller writes.
        ''' </summary>
        Private siteIdField As SiteId
        
        Private accountIdField As String
        
        ''' <summary>
        ''' CurrentBalanceLessTaxes is text like the amounts in StatementAll, not Decimal like
        ''' DebitCredit, so it must be parsed before it can be combined with those amounts.
        ''' </summary>
        Private currentBalanceLessTaxesField As String
        
        Private statementField() As StatementAll
        
        Public Property SiteId() As SiteId
            Get
                Return Me.siteIdField
            End Get
            Set
                Me.siteIdField = value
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
        
        Public Property CurrentBalanceLessTaxes() As String
            Get
                Return Me.currentBalanceLessTaxesField
            End Get
            Set
                Me.currentBalanceLessTaxesField = value
            End Set
        End Property
        
        ''' <summary>
        ''' XmlElement("Statement") writes the array as repeated Statement elements directly under
        ''' the result, with no wrapping element. Three entries become three sibling Statement
        ''' elements, each holding a StatementAll, and a Nothing or empty array writes no Statement
        ''' element at all.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("Statement")>  _
        Public Property Statement() As StatementAll()
            Get
                Return Me.statementField
            End Get
            Set
                Me.statementField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://rennotor.com/enterprise/billing/icoms/accounts")>  _
    Partial Public Class CustomerDemographicsReturn
        
        ''' <summary>
        ''' Status reply for a demographics call: whether the operation was attempted, plus
        ''' exception details. AccountDetailsReturn has the same two members but is a separate type,
        ''' and XmlSerializer maps by type, so an instance of one cannot be sent in place of the
        ''' other.
        ''' </summary>
        Private wasAttemptedField As Boolean
        
        Private exceptionInfoField As ExceptionInfo
        
        ''' <summary>
        ''' The lowercase name is the element name, because XmlSerializer takes it from the property
        ''' name and XML names are case-sensitive. Renaming it to WasAttempted would stop it
        ''' matching wasAttempted elements and leave False after reading. Being Boolean, it also
        ''' reads as False when the element is missing, so "absent" and "not attempted" look alike.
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
        ''' Typed as ExceptionInfo, not the ResultExceptionInfo that Result.ExceptionInfo uses, so
        ''' exception details from a Result cannot be assigned here directly.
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
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://rennotor.com/enterprise/billing/icoms/accounts")>  _
    Partial Public Class AccountDetailsReturn
        
        ''' <summary>
        ''' Status reply for an account-details call, shaped like CustomerDemographicsReturn. As
        ''' there, the lowercase wasAttempted spelling fixes the element name.
        ''' </summary>
        Private wasAttemptedField As Boolean
        
        Private exceptionInfoField As ExceptionInfo
        
        Public Property wasAttempted() As Boolean
            Get
                Return Me.wasAttemptedField
            End Get
            Set
                Me.wasAttemptedField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Same declared type as the ExceptionInfo member of CustomerDemographicsReturn and
        ''' BillToDetailsReturn, so one reply's exception details can be assigned to another's.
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
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://rennotor.com/enterprise/billing/icoms/accounts")>  _
    Partial Public Class BillToDetailsReturn
        
        ''' <summary>
        ''' Status reply for a bill-to call, adding a StatementCode to the attempted flag and
        ''' exception details. Because it is declared first, StatementCode is serialized before
        ''' wasAttempted and ExceptionInfo; moving the declaration changes the element order.
        ''' </summary>
        Private statementCodeField As StatementCode
        
        Private wasAttemptedField As Boolean
        
        Private exceptionInfoField As ExceptionInfo
        
        Public Property StatementCode() As StatementCode
            Get
                Return Me.statementCodeField
            End Get
            Set
                Me.statementCodeField = value
            End Set
        End Property
        
        Public Property wasAttempted() As Boolean
            Get
                Return Me.wasAttemptedField
            End Get
            Set
                Me.wasAttemptedField = value
            End Set
        End Property
        
        Public Property ExceptionInfo() As ExceptionInfo
            Get
                Return Me.exceptionInfoField
            End Get
            Set
                Me.exceptionInfoField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://rennotor.com/enterprise/billing/icoms/accounts")>  _
    Partial Public Class CustomerDemographics
        
        ''' <summary>
        ''' Customer profile values, all held as String, including BirthDate, so this class does no
        ''' date or format validation and passes any text through. Members left Nothing are omitted
        ''' from the serialized element, while members set to an empty string are written as empty
        ''' elements.
        ''' </summary>
        Private emailAddressField As String
        
        Private driversLicenseField As String
        
        Private birthDateField As String
        
        Private placeOfEmploymentField As String
        
        ''' <summary>
        ''' VCRData and ABSwitch are serialized under exactly these spellings, capitals included;
        ''' changing the property case changes the element names they match.
        ''' </summary>
        Private vCRDataField As String
        
        Private aBSwitchField As String
        
        Private spouseRoommateField As String
        
        Private spouseDriversLicenseField As String
        
        Private spouseSSNField As String
        
        ''' <summary>
        ''' RelativesName, the two relatives' address lines and RelativesTelephone are independent
        ''' text values; nothing here requires them to be filled together.
        ''' </summary>
        Private relativesNameField As String
        
        Private relativesAddress1Field As String
        
        Private relativesAddress2Field As String
        
        Private relativesTelephoneField As String
        
        Private commentLine2Field As String
        
        Private commentLine3Field As String
        
        Public Property EmailAddress() As String
            Get
                Return Me.emailAddressField
            End Get
            Set
                Me.emailAddressField = value
            End Set
        End Property
        
        Public Property DriversLicense() As String
            Get
                Return Me.driversLicenseField
            End Get
            Set
                Me.driversLicenseField = value
            End Set
        End Property
        
        Public Property BirthDate() As String
            Get
                Return Me.birthDateField
            End Get
            Set
                Me.birthDateField = value
            End Set
        End Property
        
        Public Property PlaceOfEmployment() As String
            Get
                Return Me.placeOfEmploymentField
            End Get
            Set
                Me.placeOfEmploymentField = value
            End Set
        End Property
        
        Public Property VCRData() As String
            Get
                Return Me.vCRDataField
            End Get
            Set
                Me.vCRDataField = value
            End Set
        End Property
        
        Public Property ABSwitch() As String
            Get
                Return Me.aBSwitchField
            End Get
            Set
                Me.aBSwitchField = value
            End Set
        End Property
        
        Public Property SpouseRoommate() As String
            Get
                Return Me.spouseRoommateField
            End Get
            Set
                Me.spouseRoommateField = value
            End Set
        End Property
        
        Public Property SpouseDriversLicense() As String
            Get
                Return Me.spouseDriversLicenseField
            End Get
            Set
                Me.spouseDriversLicenseField = value
            End Set
        End Property
        
        Public Property SpouseSSN() As String
            Get
                Return Me.spouseSSNField
            End Get
            Set
                Me.spouseSSNField = value
            End Set
        End Property
        
        Public Property RelativesName() As String
            Get
                Return Me.relativesNameField
            End Get
            Set
                Me.relativesNameField = value
            End Set
        End Property
        
        Public Property RelativesAddress1() As String
            Get
                Return Me.relativesAddress1Field
            End Get
            Set
                Me.relativesAddress1Field = value
            End Set
        End Property
        
        Public Property RelativesAddress2() As String
            Get
                Return Me.relativesAddress2Field
            End Get
            Set
                Me.relativesAddress2Field = value
            End Set
        End Property
        
        Public Property RelativesTelephone() As String
            Get
                Return Me.relativesTelephoneField
            End Get
            Set
                Me.relativesTelephoneField = value
            End Set
        End Property
        
        Public Property CommentLine2() As String
            Get
                Return Me.commentLine2Field
            End Get
            Set
                Me.commentLine2Field = value
            End Set
        End Property
        
        Public Property CommentLine3() As String
            Get
                Return Me.commentLine3Field
            End Get
            Set
                Me.commentLine3Field = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://rennotor.com/enterprise/billing/icoms/accounts")>  _
    Partial Public Class AccountDetails
        
        ''' <summary>
        ''' Customer identity and account settings for one account. CustomerType and
        ''' CustomerCategory are typed members here, while Account has members of the same names
        ''' held as String, so copying between the two classes needs an explicit conversion in the
        ''' calling code.
        ''' </summary>
        Private titleField As String
        
        Private firstNameField As String
        
        Private middleInitialField As String
        
        Private lastNameField As String
        
        Private primaryPhoneField As String
        
        Private workPhoneField As String
        
        Private otherPhoneField As String
        
        Private sSNField As String
        
        Private pINField As String
        
        Private privacyCodeField As String
        
        ''' <summary>
        ''' Year is text, so it keeps any leading zeros or padding the sender used and is not
        ''' range-checked.
        ''' </summary>
        Private yearField As String
        
        Private customerTypeField As CustomerType
        
        Private customerCategoryField As CustomerCategory
        
        Private businessName1Field As String
        
        Private businessName2Field As String
        
        ''' <summary>
        ''' TitlOfLing and LangPrfrnc keep their abbreviated spelling because the element names are
        ''' derived from it. Correcting the spelling would change the XML names, and the values
        ''' would no longer be read or written.
        ''' </summary>
        Private titlOfLingField As String
        
        Private videoRatingField As String
        
        Private customerCommentField As String
        
        Private taxExemptCodeField As String
        
        Private langPrfrncField As String
        
        Private mergeProrateField As String
        
        ''' <summary>
        ''' ChannelLineupId, OldTransferAcct and CancelPendingTransfer are text passed through
        ''' unchanged; nothing in this class relates them to one another.
        ''' </summary>
        Private channelLineupIdField As String
        
        Private oldTransferAcctField As String
        
        Private cancelPendingTransferField As String
        
        Public Property Title() As String
            Get
                Return Me.titleField
            End Get
            Set
                Me.titleField = value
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
        
        Public Property PrimaryPhone() As String
            Get
                Return Me.primaryPhoneField
            End Get
            Set
                Me.primaryPhoneField = value
            End Set
        End Property
        
        Public Property WorkPhone() As String
            Get
                Return Me.workPhoneField
            End Get
            Set
                Me.workPhoneField = value
            End Set
        End Property
        
        Public Property OtherPhone() As String
            Get
                Return Me.otherPhoneField
            End Get
            Set
                Me.otherPhoneField = value
            End Set
        End Property
        
        Public Property SSN() As String
            Get
                Return Me.sSNField
            End Get
            Set
                Me.sSNField = value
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
        
        Public Property PrivacyCode() As String
            Get
                Return Me.privacyCodeField
            End Get
            Set
                Me.privacyCodeField = value
            End Set
        End Property
        
        Public Property Year() As String
            Get
                Return Me.yearField
            End Get
            Set
                Me.yearField = value
            End Set
        End Property
        
        Public Property CustomerType() As CustomerType
            Get
                Return Me.customerTypeField
            End Get
            Set
                Me.customerTypeField = value
            End Set
        End Property
        
        Public Property CustomerCategory() As CustomerCategory
            Get
                Return Me.customerCategoryField
            End Get
            Set
                Me.customerCategoryField = value
            End Set
        End Property
        
        Public Property BusinessName1() As String
            Get
                Return Me.businessName1Field
            End Get
            Set
                Me.businessName1Field = value
            End Set
        End Property
        
        Public Property BusinessName2() As String
            Get
                Return Me.businessName2Field
            End Get
            Set
                Me.businessName2Field = value
            End Set
        End Property
        
        Public Property TitlOfLing() As String
            Get
                Return Me.titlOfLingField
            End Get
            Set
                Me.titlOfLingField = value
            End Set
        End Property
        
        Public Property VideoRating() As String
            Get
                Return Me.videoRatingField
            End Get
            Set
                Me.videoRatingField = value
            End Set
        End Property
        
        Public Property CustomerComment() As String
            Get
                Return Me.customerCommentField
            End Get
            Set
                Me.customerCommentField = value
            End Set
        End Property
        
        Public Property TaxExemptCode() As String
            Get
                Return Me.taxExemptCodeField
            End Get
            Set
                Me.taxExemptCodeField = value
            End Set
        End Property
        
        Public Property LangPrfrnc() As String
            Get
                Return Me.langPrfrncField
            End Get
            Set
                Me.langPrfrncField = value
            End Set
        End Property
        
        Public Property MergeProrate() As String
            Get
                Return Me.mergeProrateField
            End Get
            Set
                Me.mergeProrateField = value
            End Set
        End Property
        
        Public Property ChannelLineupId() As String
            Get
                Return Me.channelLineupIdField
            End Get
            Set
                Me.channelLineupIdField = value
            End Set
        End Property
        
        Public Property OldTransferAcct() As String
            Get
                Return Me.oldTransferAcctField
            End Get
            Set
                Me.oldTransferAcctField = value
            End Set
        End Property
        
        Public Property CancelPendingTransfer() As String
            Get
                Return Me.cancelPendingTransferField
            End Get
            Set
                Me.cancelPendingTransferField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://rennotor.com/enterprise/billing/icoms/accounts")>  _
    Partial Public Class BillToAddress
        
        ''' <summary>
        ''' Postal address held by BillToDetails. It carries both the separate address parts and
        ''' four preformatted lines, Line1 to Line4. Nothing here derives one form from the other,
        ''' so filling one set leaves the other unchanged.
        ''' </summary>
        Private preDirectionalField As String
        
        Private streetNumberField As String
        
        Private streetNameField As String
        
        Private postDirectionalField As String
        
        Private complexField As String
        
        Private apartmentField As String
        
        Private buildingField As String
        
        Private cityField As String
        
        Private stateField As String
        
        ''' <summary>
        ''' ZipCode is the only Integer in this class, so it is written as an XML int even when
        ''' never set, as 0. Element text that is not a whole number makes deserialization throw.
        ''' </summary>
        Private zipCodeField As Integer
        
        Private line1Field As String
        
        Private line2Field As String
        
        Private line3Field As String
        
        Private line4Field As String
        
        Public Property PreDirectional() As String
            Get
                Return Me.preDirectionalField
            End Get
            Set
                Me.preDirectionalField = value
            End Set
        End Property
        
        Public Property StreetNumber() As String
            Get
                Return Me.streetNumberField
            End Get
            Set
                Me.streetNumberField = value
            End Set
        End Property
        
        Public Property StreetName() As String
            Get
                Return Me.streetNameField
            End Get
            Set
                Me.streetNameField = value
            End Set
        End Property
        
        Public Property PostDirectional() As String
            Get
                Return Me.postDirectionalField
            End Get
            Set
                Me.postDirectionalField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Brackets are identifier escape syntax; the property and its element are still named
        ''' Complex.
        ''' </summary>
        Public Property [Complex]() As String
            Get
                Return Me.complexField
            End Get
            Set
                Me.complexField = value
            End Set
        End Property
        
        Public Property Apartment() As String
            Get
                Return Me.apartmentField
            End Get
            Set
                Me.apartmentField = value
            End Set
        End Property
        
        Public Property Building() As String
            Get
                Return Me.buildingField
            End Get
            Set
                Me.buildingField = value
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
        
        Public Property ZipCode() As Integer
            Get
                Return Me.zipCodeField
            End Get
            Set
                Me.zipCodeField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Line1 through Line4 are declared after the separate parts, so they appear after ZipCode
        ''' in the serialized address.
        ''' </summary>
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
        
        Public Property Line3() As String
            Get
                Return Me.line3Field
            End Get
            Set
                Me.line3Field = value
            End Set
        End Property
        
        Public Property Line4() As String
            Get
                Return Me.line4Field
            End Get
            Set
                Me.line4Field = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://rennotor.com/enterprise/billing/icoms/accounts")>  _
    Partial Public Class BillToDetails
        
        ''' <summary>
        ''' Pairs a list of StatementCode values with a BillToAddress. StatementsToUpdate is
        ''' declared first, so its repeated elements precede the BillToAddress element.
        ''' </summary>
        Private statementsToUpdateField() As StatementCode
        
        Private billToAddressField As BillToAddress
        
        ''' <summary>
        ''' XmlElement("StatementsToUpdate") writes each array entry as its own StatementsToUpdate
        ''' element with no wrapper. Two codes give two sibling StatementsToUpdate elements, and a
        ''' Nothing or empty array writes none.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("StatementsToUpdate")>  _
        Public Property StatementsToUpdate() As StatementCode()
            Get
                Return Me.statementsToUpdateField
            End Get
            Set
                Me.statementsToUpdateField = value
            End Set
        End Property
        
        Public Property BillToAddress() As BillToAddress
            Get
                Return Me.billToAddressField
            End Get
            Set
                Me.billToAddressField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://rennotor.com/enterprise/billing/icoms/accounts")>  _
    Partial Public Class Account
        
        ''' <summary>
        ''' One account in a search result, held in AccountResult.Accounts. Every member here is
        ''' String, including SiteId, CustomerType and CustomerCategory, which have non-string types
        ''' in other classes of this namespace, so values pass through as text without validation.
        ''' </summary>
        Private accountIdField As String
        
        ''' <summary>
        ''' AddressLine1 to AddressLine4 are flat text lines with no separate parts. Mapping an
        ''' Account into a BillToAddress can therefore fill only its Line members without parsing.
        ''' </summary>
        Private addressLine1Field As String
        
        Private addressLine2Field As String
        
        Private addressLine3Field As String
        
        Private addressLine4Field As String
        
        Private customerCategoryField As String
        
        Private customerStatusCodeField As String
        
        Private customerTypeField As String
        
        Private firstNameField As String
        
        Private lastNameField As String
        
        Private middleInitialField As String
        
        Private siteIdField As String
        
        Private telephoneNumberField As String
        
        Private titleNameField As String
        
        ''' <summary>
        ''' SSN is declared last, so it is the last child element of a serialized Account, after
        ''' TitleName.
        ''' </summary>
        Private sSNField As String
        
        Public Property AccountId() As String
            Get
                Return Me.accountIdField
            End Get
            Set
                Me.accountIdField = value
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
        
        Public Property FirstName() As String
            Get
                Return Me.firstNameField
            End Get
            Set
                Me.firstNameField = value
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
        
        Public Property MiddleInitial() As String
            Get
                Return Me.middleInitialField
            End Get
            Set
                Me.middleInitialField = value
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
        
        Public Property TelephoneNumber() As String
            Get
                Return Me.telephoneNumberField
            End Get
            Set
                Me.telephoneNumberField = value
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
        
        Public Property SSN() As String
            Get
                Return Me.sSNField
            End Get
            Set
                Me.sSNField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://rennotor.com/enterprise/billing/icoms/accounts")>  _
    Partial Public Class AccountResult
        
        ''' <summary>
        ''' Result of an account search: two Boolean flags, a StartIndex, the data source and the
        ''' matching accounts. The flags and StartIndex are value types, so they are written even
        ''' when never set (False, False, 0) and read back as those defaults when their elements are
        ''' missing.
        ''' </summary>
        Private isBofField As Boolean
        
        Private isEofField As Boolean
        
        ''' <summary>
        ''' StartIndex here and PersonName.StartIndex are separate Integer members; nothing in these
        ''' classes copies one into the other.
        ''' </summary>
        Private startIndexField As Integer
        
        Private sourceField As DataSource
        
        Private accountsField() As Account
        
        Public Property IsBof() As Boolean
            Get
                Return Me.isBofField
            End Get
            Set
                Me.isBofField = value
            End Set
        End Property
        
        Public Property IsEof() As Boolean
            Get
                Return Me.isEofField
            End Get
            Set
                Me.isEofField = value
            End Set
        End Property
        
        Public Property StartIndex() As Integer
            Get
                Return Me.startIndexField
            End Get
            Set
                Me.startIndexField = value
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
        
        ''' <summary>
        ''' XmlElement("Accounts") writes each Account as its own Accounts element, despite the
        ''' plural name, directly under the result. Five matches give five sibling Accounts
        ''' elements, and a Nothing or empty array gives none.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("Accounts")>  _
        Public Property Accounts() As Account()
            Get
                Return Me.accountsField
            End Get
            Set
                Me.accountsField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://rennotor.com/enterprise/billing/icoms/accounts")>  _
    Partial Public Class PersonName
        
        ''' <summary>
        ''' Name criterion that AccountCriteria.Item can hold. It is serialized there as a Name
        ''' element with LastName, FirstName and StartIndex inside, in that order.
        ''' </summary>
        Private lastNameField As String
        
        Private firstNameField As String
        
        ''' <summary>
        ''' StartIndex is Integer, so it is written as 0 when never set and cannot be omitted the
        ''' way the two name strings can.
        ''' </summary>
        Private startIndexField As Integer
        
        Public Property LastName() As String
            Get
                Return Me.lastNameField
            End Get
            Set
                Me.lastNameField = value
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
        
        Public Property StartIndex() As Integer
            Get
                Return Me.startIndexField
            End Get
            Set
                Me.startIndexField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://rennotor.com/enterprise/billing/icoms/accounts")>  _
    Partial Public Class AccountCriteria
        
        ''' <summary>
        ''' Holds one search criterion as Object, so the same member can carry either a phone number
        ''' or a name. The value is stored as given; the attributes on Item decide at serialization
        ''' time how it is written.
        ''' </summary>
        Private itemField As Object
        
        ''' <summary>
        ''' The two XmlElement attributes form an XML choice keyed by runtime type. Trace: Item =
        ''' "5551234567" (a String) is written as a TelephoneNumber element with that text; Item = a
        ''' PersonName with LastName "Smith" is written as a Name element with LastName inside. On
        ''' reading, the element name picks the type created. A value of any other type makes
        ''' serialization throw InvalidOperationException, and Nothing writes no element.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("TelephoneNumber", GetType(String)),  _
         System.Xml.Serialization.XmlElementAttribute("Name", GetType(PersonName))>  _
        Public Property Item() As Object
            Get
                Return Me.itemField
            End Get
            Set
                Me.itemField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://rennotor.com/enterprise/billing/icoms/accounts")>  _
    Partial Public Class CsgStatusMessage
        
        ''' <summary>
        ''' Code and message pair listed in Result.StatusMessages. Both are text and nothing here
        ''' restricts their values, so Code is compared as a string.
        ''' </summary>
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
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://rennotor.com/enterprise/billing/icoms/accounts")>  _
    Partial Public Class ResultExceptionInfo
        
        ''' <summary>
        ''' Exception details for Result.ExceptionInfo, held as four text values. StackTrace is just
        ''' text copied from the XML, not a framework stack trace, so it can be logged or shown but
        ''' not inspected as frames.
        ''' </summary>
        Private typeField As String
        
        Private messageField As String
        
        Private stackTraceField As String
        
        ''' <summary>
        ''' Code is declared last, so it follows StackTrace in the serialized element. It is text
        ''' and separate from Result.ReturnCode.
        ''' </summary>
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
        
        Public Property StackTrace() As String
            Get
                Return Me.stackTraceField
            End Get
            Set
                Me.stackTraceField = value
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
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://rennotor.com/enterprise/billing/icoms/accounts")>  _
    Partial Public Class Result
        
        ''' <summary>
        ''' Outcome envelope for an operation: return code and type, reference code, description,
        ''' timestamp, source and server names, optional exception details and any number of status
        ''' messages, serialized in that declaration order.
        ''' </summary>
        Private returnCodeField As ResultReturnCode
        
        Private referenceCodeField As String
        
        Private typeField As ResultType
        
        Private descriptionField As String
        
        ''' <summary>
        ''' Date is a value type, so this member is written even when never set, as Date.MinValue,
        ''' and a missing element reads back as Date.MinValue. Text that is not a valid XML dateTime
        ''' makes deserialization throw. To detect an unset value, compare against Date.MinValue,
        ''' not Nothing.
        ''' </summary>
        Private dateTimeField As Date
        
        Private sourceField As String
        
        Private serverField As String
        
        ''' <summary>
        ''' Holds a ResultExceptionInfo. Nothing omits the ExceptionInfo element, so its presence
        ''' after reading shows the sender included exception details.
        ''' </summary>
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
        ''' Brackets escape the identifier; the property and its element are still named DateTime,
        ''' while the Date type it holds is the System.DateTime structure.
        ''' </summary>
        Public Property [DateTime]() As Date
            Get
                Return Me.dateTimeField
            End Get
            Set
                Me.dateTimeField = value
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
        
        Public Property Server() As String
            Get
                Return Me.serverField
            End Get
            Set
                Me.serverField = value
            End Set
        End Property
        
        Public Property ExceptionInfo() As ResultExceptionInfo
            Get
                Return Me.exceptionInfoField
            End Get
            Set
                Me.exceptionInfoField = value
            End Set
        End Property
        
        ''' <summary>
        ''' XmlElement("StatusMessages") writes each message as its own StatusMessages element
        ''' directly under the result, with no wrapper. A Nothing or empty array writes none.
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
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://rennotor.com/enterprise/billing/icoms/accounts")>  _
    Partial Public Class IcomsHeaderInfo
        
        ''' <summary>
        ''' Single-member wrapper around a SiteId, nested in PingRequest; it adds no data beyond
        ''' that one element.
        ''' </summary>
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
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://rennotor.com/enterprise/billing/icoms/accounts"),  _
     System.Xml.Serialization.XmlRootAttribute([Namespace]:="http://rennotor.com/enterprise/billing/icoms/accounts", IsNullable:=false)>  _
    Partial Public Class IcomsSoapHeader
        Inherits System.Web.Services.Protocols.SoapHeader
        
        ''' <summary>
        ''' Credentials header for service calls. Inheriting SoapHeader lets a client proxy carry it
        ''' in the SOAP Header section, and XmlRoot with IsNullable:=false tells XmlSerializer not
        ''' to write it as an xsi:nil element. Username and Password are ordinary child elements,
        ''' omitted when Nothing.
        ''' </summary>
        Private usernameField As String
        
        Private passwordField As String
        
        Private anyAttrField() As System.Xml.XmlAttribute
        
        Public Property Username() As String
            Get
                Return Me.usernameField
            End Get
            Set
                Me.usernameField = value
            End Set
        End Property
        
        Public Property Password() As String
            Get
                Return Me.passwordField
            End Get
            Set
                Me.passwordField = value
            End Set
        End Property
        
        ''' <summary>
        ''' XmlAnyAttribute collects attributes on the header element that no member maps to when
        ''' reading, and writes them back when serializing, so those attributes survive a
        ''' read-modify-write round trip.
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
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://rennotor.com/enterprise/billing/icoms/accounts")>  _
    Partial Public Class PingRequest
        
        ''' <summary>
        ''' AnonymousType:=true makes this an unnamed type defined inline in its element in the
        ''' schema, rather than a named type. Its only content is the header-info wrapper, so a ping
        ''' carries nothing but a SiteId, and leaving this member Nothing omits even that.
        ''' </summary>
        Private icomsHeaderInfoField As IcomsHeaderInfo
        
        Public Property IcomsHeaderInfo() As IcomsHeaderInfo
            Get
                Return Me.icomsHeaderInfoField
            End Get
            Set
                Me.icomsHeaderInfoField = value
            End Set
        End Property
    End Class
    
End Namespace
