' Plain XML data classes that carry the messages of a billing accounts service: PIN verification,
' offer display and price plans, statement summaries, full statements with line-item detail, and
' service price updates with their results. Each property only reads and writes its own private
' field, with no validation, defaults or computed values, so every rule about the data lives in
' the XML mapping. XmlSerializer drives the flow: it builds each object with its default
' constructor and fills the properties from matching elements in the accounts XML namespace.
' Objects nest into trees, for example AccountStatementAllInfo → Statement → BillingDetail → Usage
' and Prorate, while VerifyResult and ServicePriceUpdateResult both reuse MultiCallResult →
' ResultExceptionInfo. No state is shared between instances, and the only order that matters is
' setting each Specified flag together with its value before writing.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Diagnostics
Imports System.Xml.Serialization

Namespace WSCSG_CustomerAccount
    
    ''' <summary>
    ''' Reply to a PIN check. Serializable lets formatter-based serialization copy the private
    ''' fields, DebuggerStepThrough makes the debugger skip over the accessors, and XmlType places
    ''' the type in the accounts namespace. No property carries an explicit element name, so each
    ''' element name is the property name exactly, and renaming a property changes the XML the class
    ''' reads and writes.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://rennotor.com/enterprise/billing/csg/accounts")>  _
    Public Class VerifyResult
        
        ''' <summary>
        ''' A Nothing value is left out of the XML on write, and it stays Nothing on read when the
        ''' element is missing.
        ''' </summary>
        Private pINTypeField As String
        
        ''' <summary>
        ''' Verified has no Specified companion, so it is always written. A reply without the
        ''' element reads back as False, the same as an explicit failed check.
        ''' </summary>
        Private verifiedField As Boolean
        
        ''' <summary>
        ''' Nested status block. It stays Nothing when the reply has no Result element, so callers
        ''' must test it before they reach Result.ExceptionInfo.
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
        
        ''' <summary>
        ''' Serialized as a child element whose content is the MultiCallResult's own members, in
        ''' declaration order.
        ''' </summary>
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
    ''' Shared status block that both VerifyResult and ServicePriceUpdateResult embed, so a change
    ''' here alters both replies. The wasAttempted property is lower-camel, and XML names are
    ''' case-sensitive. Renaming it to WasAttempted would stop it matching an incoming wasAttempted
    ''' element, and it would then silently read as False.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://rennotor.com/enterprise/billing/csg/accounts")>  _
    Public Class MultiCallResult
        
        ''' <summary>
        ''' Plain Boolean with no Specified flag. It is always emitted, and it defaults to False
        ''' when absent.
        ''' </summary>
        Private wasAttemptedField As Boolean
        
        ''' <summary>
        ''' Nothing unless the message carries an ExceptionInfo element. Nothing here sets it from a
        ''' real exception; it only holds what was received or assigned.
        ''' </summary>
        Private exceptionInfoField As ResultExceptionInfo
        
        Public Property wasAttempted() As Boolean
            Get
                Return Me.wasAttemptedField
            End Get
            Set
                Me.wasAttemptedField = value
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
    End Class
    
    ''' <summary>
    ''' Error details held as four independent strings. None of them is typed or checked, so Code is
    ''' compared as text: "07" and "7" are different codes.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://rennotor.com/enterprise/billing/csg/accounts")>  _
    Public Class ResultExceptionInfo
        
        Private typeField As String
        
        Private messageField As String
        
        Private stackTraceField As String
        
        Private codeField As String
        
        ''' <summary>
        ''' Inside this class the name Type binds to this property, so code added here that means
        ''' System.Type must write the qualified name.
        ''' </summary>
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
        ''' A string copy of whatever trace text was sent or assigned. It is unrelated to any live
        ''' exception object, and it can be Nothing.
        ''' </summary>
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
    
    ''' <summary>
    ''' Request that pairs a PIN type with a PIN, both as text. Because PIN is a String, a value
    ''' such as 0042 keeps its leading zeros, which a numeric type would drop to 42.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://rennotor.com/enterprise/billing/csg/accounts")>  _
    Public Class Verify
        
        Private pINTypeField As String
        
        ''' <summary>
        ''' Carried as plain text in the XML and, through Serializable, in any formatter-based copy
        ''' of the object.
        ''' </summary>
        Private pINField As String
        
        Public Property PINType() As String
            Get
                Return Me.pINTypeField
            End Get
            Set
                Me.pINTypeField = value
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
    End Class
    
    ''' <summary>
    ''' Wrapper that holds only a price plan identifier, so the plan can appear as its own nested
    ''' element inside OfferDisplay.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://rennotor.com/enterprise/billing/csg/accounts")>  _
    Public Class PricePlanType
        
        Private identifierField As String
        
        ''' <summary>
        ''' The schema type nonNegativeInteger has no upper bound, so the value is kept as a String
        ''' and is not converted to a .NET number. Compare it numerically, not as text: as strings
        ''' "10" sorts before "9".
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="nonNegativeInteger")>  _
        Public Property Identifier() As String
            Get
                Return Me.identifierField
            End Get
            Set
                Me.identifierField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' One offer as shown for display: five text identifiers, a nested price plan, a nested display
    ''' block and a bundle type. No member checks how the identifiers relate to each other.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://rennotor.com/enterprise/billing/csg/accounts")>  _
    Public Class OfferDisplay
        
        Private identifierField As String
        
        Private serviceIdentifierField As String
        
        ''' <summary>
        ''' The parent and root identifiers are just strings. Nothing in this class links one
        ''' OfferDisplay to another, so rebuilding a service hierarchy is up to the caller, who
        ''' matches these values against other offers' ServiceIdentifier.
        ''' </summary>
        Private parentServiceIdentifierField As String
        
        Private rootServiceIdentifierField As String
        
        Private componentIdentifierField As String
        
        Private pricePlanField As PricePlanType
        
        ''' <summary>
        ''' Typed as the anonymous OfferDisplayDisplay class, so in XML it appears as an inline
        ''' Display element rather than a reference to a named type.
        ''' </summary>
        Private displayField As OfferDisplayDisplay
        
        Private bundleTypeField As String
        
        <System.Xml.Serialization.XmlElementAttribute(DataType:="nonNegativeInteger")>  _
        Public Property Identifier() As String
            Get
                Return Me.identifierField
            End Get
            Set
                Me.identifierField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(DataType:="nonNegativeInteger")>  _
        Public Property ServiceIdentifier() As String
            Get
                Return Me.serviceIdentifierField
            End Get
            Set
                Me.serviceIdentifierField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(DataType:="nonNegativeInteger")>  _
        Public Property ParentServiceIdentifier() As String
            Get
                Return Me.parentServiceIdentifierField
            End Get
            Set
                Me.parentServiceIdentifierField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(DataType:="nonNegativeInteger")>  _
        Public Property RootServiceIdentifier() As String
            Get
                Return Me.rootServiceIdentifierField
            End Get
            Set
                Me.rootServiceIdentifierField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Kept as text like the other identifiers, so an empty string and Nothing are both
        ''' possible, and they behave differently on write: an empty string emits an empty element,
        ''' Nothing emits none.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="nonNegativeInteger")>  _
        Public Property ComponentIdentifier() As String
            Get
                Return Me.componentIdentifierField
            End Get
            Set
                Me.componentIdentifierField = value
            End Set
        End Property
        
        Public Property PricePlan() As PricePlanType
            Get
                Return Me.pricePlanField
            End Get
            Set
                Me.pricePlanField = value
            End Set
        End Property
        
        Public Property Display() As OfferDisplayDisplay
            Get
                Return Me.displayField
            End Get
            Set
                Me.displayField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Also declared nonNegativeInteger even though it is named as a type, so it holds digits
        ''' as a String and not an enumeration value.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="nonNegativeInteger")>  _
        Public Property BundleType() As String
            Get
                Return Me.bundleTypeField
            End Get
            Set
                Me.bundleTypeField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' AnonymousType:=true maps this class to the unnamed inline type of OfferDisplay's Display
    ''' element. It can only appear inside that element, not as a top-level named type.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://rennotor.com/enterprise/billing/csg/accounts")>  _
    Public Class OfferDisplayDisplay
        
        Private sequenceField As String
        
        Private levelField As String
        
        Private groupField As String
        
        ''' <summary>
        ''' Sequence, Level and Group are numeric text. Sorting offers by Sequence as strings puts
        ''' "2" after "10", so convert to a number before ordering.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="nonNegativeInteger")>  _
        Public Property Sequence() As String
            Get
                Return Me.sequenceField
            End Get
            Set
                Me.sequenceField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(DataType:="nonNegativeInteger")>  _
        Public Property Level() As String
            Get
                Return Me.levelField
            End Get
            Set
                Me.levelField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(DataType:="nonNegativeInteger")>  _
        Public Property Group() As String
            Get
                Return Me.groupField
            End Get
            Set
                Me.groupField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' A labelled amount. Amount is a Decimal with no Specified flag, so it is always written; an
    ''' unset Total emits 0 and an absent Amount reads as 0.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://rennotor.com/enterprise/billing/csg/accounts")>  _
    Public Class Total
        
        Private descriptionField As String
        
        Private amountField As Decimal
        
        Public Property Description() As String
            Get
                Return Me.descriptionField
            End Get
            Set
                Me.descriptionField = value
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
    ''' A billing period as two strings. Unlike Statement.BillingFromDate and BillingThruDate, which
    ''' are Date values, these undergo no date conversion: any text that arrives is kept verbatim,
    ''' and nothing checks that FromDate precedes ThruDate.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://rennotor.com/enterprise/billing/csg/accounts")>  _
    Public Class Billing
        
        Private fromDateField As String
        
        Private thruDateField As String
        
        Public Property FromDate() As String
            Get
                Return Me.fromDateField
            End Get
            Set
                Me.fromDateField = value
            End Set
        End Property
        
        Public Property ThruDate() As String
            Get
                Return Me.thruDateField
            End Get
            Set
                Me.thruDateField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Summary of one statement: its date, billing period, optional previous and current balances,
    ''' and any number of labelled totals.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://rennotor.com/enterprise/billing/csg/accounts")>  _
    Public Class StatementSummary
        
        ''' <summary>
        ''' Held as text rather than Date, so no format is enforced or normalized.
        ''' </summary>
        Private dateField As String
        
        Private billingField As Billing
        
        Private previousBalanceField As Decimal
        
        ''' <summary>
        ''' Specified flag pattern: XmlSerializer writes PreviousBalance only when this flag is
        ''' True, and sets it to True on read when the element is present. For example,
        ''' PreviousBalance = 12.50 with the flag left False is dropped from the output entirely.
        ''' </summary>
        Private previousBalanceFieldSpecified As Boolean
        
        Private balanceField As Decimal
        
        Private balanceFieldSpecified As Boolean
        
        Private totalField() As Total
        
        ''' <summary>
        ''' Brackets escape the VB keyword Date. The property and its XML element are still named
        ''' Date.
        ''' </summary>
        Public Property [Date]() As String
            Get
                Return Me.dateField
            End Get
            Set
                Me.dateField = value
            End Set
        End Property
        
        Public Property Billing() As Billing
            Get
                Return Me.billingField
            End Get
            Set
                Me.billingField = value
            End Set
        End Property
        
        Public Property PreviousBalance() As Decimal
            Get
                Return Me.previousBalanceField
            End Get
            Set
                Me.previousBalanceField = value
            End Set
        End Property
        
        ''' <summary>
        ''' XmlIgnore keeps the flag itself out of the XML; it serves only as the serializer's
        ''' presence switch for PreviousBalance.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property PreviousBalanceSpecified() As Boolean
            Get
                Return Me.previousBalanceFieldSpecified
            End Get
            Set
                Me.previousBalanceFieldSpecified = value
            End Set
        End Property
        
        Public Property Balance() As Decimal
            Get
                Return Me.balanceField
            End Get
            Set
                Me.balanceField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Same presence switch for Balance. A reply without Balance leaves Balance at 0 and this
        ''' flag False, which is the only way to tell a missing balance from a zero one.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property BalanceSpecified() As Boolean
            Get
                Return Me.balanceFieldSpecified
            End Get
            Set
                Me.balanceFieldSpecified = value
            End Set
        End Property
        
        ''' <summary>
        ''' XmlElement("Total") writes each array item as a repeated Total element directly inside
        ''' the summary, with no wrapping list element. A Nothing array writes none.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("Total")>  _
        Public Property Total() As Total()
            Get
                Return Me.totalField
            End Get
            Set
                Me.totalField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Figures for a rate change within a period: old and new rates, daily rates, day counts and
    ''' charges. No member derives one value from another, so the charges stay as sent even if they
    ''' disagree with rate times days.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://rennotor.com/enterprise/billing/csg/accounts")>  _
    Public Class Prorate
        
        Private oldRateEndDateField As Date
        
        Private newRateBeginDateField As Date
        
        Private oldRateField As Decimal
        
        Private newRateField As Decimal
        
        Private dailyOldRateField As Decimal
        
        Private dailyNewRateField As Decimal
        
        ''' <summary>
        ''' Day counts are strings, not integers, so any arithmetic with the daily rates has to
        ''' parse them first, and non-numeric text will fail there.
        ''' </summary>
        Private oldRateDaysField As String
        
        Private newRateDaysField As String
        
        Private oldChargeField As Decimal
        
        Private newChargeField As Decimal
        
        ''' <summary>
        ''' DataType "date" writes only the calendar date (yyyy-MM-dd). Any time-of-day part of the
        ''' Date is dropped on write and reads back as midnight.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="date")>  _
        Public Property OldRateEndDate() As Date
            Get
                Return Me.oldRateEndDateField
            End Get
            Set
                Me.oldRateEndDateField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(DataType:="date")>  _
        Public Property NewRateBeginDate() As Date
            Get
                Return Me.newRateBeginDateField
            End Get
            Set
                Me.newRateBeginDateField = value
            End Set
        End Property
        
        Public Property OldRate() As Decimal
            Get
                Return Me.oldRateField
            End Get
            Set
                Me.oldRateField = value
            End Set
        End Property
        
        Public Property NewRate() As Decimal
            Get
                Return Me.newRateField
            End Get
            Set
                Me.newRateField = value
            End Set
        End Property
        
        Public Property DailyOldRate() As Decimal
            Get
                Return Me.dailyOldRateField
            End Get
            Set
                Me.dailyOldRateField = value
            End Set
        End Property
        
        Public Property DailyNewRate() As Decimal
            Get
                Return Me.dailyNewRateField
            End Get
            Set
                Me.dailyNewRateField = value
            End Set
        End Property
        
        Public Property OldRateDays() As String
            Get
                Return Me.oldRateDaysField
            End Get
            Set
                Me.oldRateDaysField = value
            End Set
        End Property
        
        Public Property NewRateDays() As String
            Get
                Return Me.newRateDaysField
            End Get
            Set
                Me.newRateDaysField = value
            End Set
        End Property
        
        Public Property OldCharge() As Decimal
            Get
                Return Me.oldChargeField
            End Get
            Set
                Me.oldChargeField = value
            End Set
        End Property
        
        Public Property NewCharge() As Decimal
            Get
                Return Me.newChargeField
            End Get
            Set
                Me.newChargeField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' One usage record: start date, start time, duration and the two endpoints as text.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://rennotor.com/enterprise/billing/csg/accounts")>  _
    Public Class Usage
        
        Private beginDateField As Date
        
        ''' <summary>
        ''' DataType "time" sends only the time of day, so the date part of this Date is not part of
        ''' the XML. Read its TimeOfDay, and combine it with BeginDate to get the full start moment.
        ''' </summary>
        Private beginTimeField As Date
        
        ''' <summary>
        ''' A duration held as a time of day, so only lengths under 24 hours fit. For example, 90
        ''' seconds travels as 00:01:30, and Duration.TimeOfDay turns it back into a TimeSpan.
        ''' </summary>
        Private durationField As Date
        
        Private originationField As String
        
        Private destinationField As String
        
        <System.Xml.Serialization.XmlElementAttribute(DataType:="date")>  _
        Public Property BeginDate() As Date
            Get
                Return Me.beginDateField
            End Get
            Set
                Me.beginDateField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(DataType:="time")>  _
        Public Property BeginTime() As Date
            Get
                Return Me.beginTimeField
            End Get
            Set
                Me.beginTimeField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(DataType:="time")>  _
        Public Property Duration() As Date
            Get
                Return Me.durationField
            End Get
            Set
                Me.durationField = value
            End Set
        End Property
        
        Public Property Origination() As String
            Get
                Return Me.originationField
            End Get
            Set
                Me.originationField = value
            End Set
        End Property
        
        Public Property Destination() As String
            Get
                Return Me.destinationField
            End Get
            Set
                Me.destinationField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' One statement line item. Every code and description is text, the dates and amount are value
    ''' types, and Usage and Prorate are optional nested blocks that stay Nothing and are omitted
    ''' from the XML when unset.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://rennotor.com/enterprise/billing/csg/accounts")>  _
    Public Class BillingDetail
        
        Private transactionCodeField As String
        
        ''' <summary>
        ''' The two transaction dates have no Specified flags, so they are always written. An unset
        ''' date goes out as the minimum Date's calendar day, and a missing element reads back as
        ''' that same minimum value.
        ''' </summary>
        Private transactionDateField As Date
        
        Private transactionPostDateField As Date
        
        ''' <summary>
        ''' Always written, and 0 when absent, so a missing amount cannot be told from a zero
        ''' amount.
        ''' </summary>
        Private amountField As Decimal
        
        Private descriptionField As String
        
        Private referenceField As String
        
        Private serviceCodeField As String
        
        Private serviceCodeDescriptionField As String
        
        Private billingCodeField As String
        
        Private billingCodeDescriptionField As String
        
        ''' <summary>
        ''' Discount code and description are text and not amounts. Nothing here applies them to
        ''' Amount.
        ''' </summary>
        Private billingDiscountField As String
        
        Private billingDiscountDescriptionField As String
        
        ''' <summary>
        ''' A line usually carries Usage, Prorate or neither. No member enforces which, so both may
        ''' be set at once.
        ''' </summary>
        Private usageField As Usage
        
        Private prorateField As Prorate
        
        Public Property TransactionCode() As String
            Get
                Return Me.transactionCodeField
            End Get
            Set
                Me.transactionCodeField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(DataType:="date")>  _
        Public Property TransactionDate() As Date
            Get
                Return Me.transactionDateField
            End Get
            Set
                Me.transactionDateField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(DataType:="date")>  _
        Public Property TransactionPostDate() As Date
            Get
                Return Me.transactionPostDateField
            End Get
            Set
                Me.transactionPostDateField = value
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
        
        Public Property Description() As String
            Get
                Return Me.descriptionField
            End Get
            Set
                Me.descriptionField = value
            End Set
        End Property
        
        Public Property Reference() As String
            Get
                Return Me.referenceField
            End Get
            Set
                Me.referenceField = value
            End Set
        End Property
        
        Public Property ServiceCode() As String
            Get
                Return Me.serviceCodeField
            End Get
            Set
                Me.serviceCodeField = value
            End Set
        End Property
        
        Public Property ServiceCodeDescription() As String
            Get
                Return Me.serviceCodeDescriptionField
            End Get
            Set
                Me.serviceCodeDescriptionField = value
            End Set
        End Property
        
        Public Property BillingCode() As String
            Get
                Return Me.billingCodeField
            End Get
            Set
                Me.billingCodeField = value
            End Set
        End Property
        
        Public Property BillingCodeDescription() As String
            Get
                Return Me.billingCodeDescriptionField
            End Get
            Set
                Me.billingCodeDescriptionField = value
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
        
        Public Property Usage() As Usage
            Get
                Return Me.usageField
            End Get
            Set
                Me.usageField = value
            End Set
        End Property
        
        Public Property Prorate() As Prorate
            Get
                Return Me.prorateField
            End Get
            Set
                Me.prorateField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' A full statement: identity and type, period dates, balance components, due date, and its
    ''' detail lines. Every Decimal and Date here lacks a Specified flag, so all of them are always
    ''' serialized, and absent ones read as 0 or the minimum Date.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://rennotor.com/enterprise/billing/csg/accounts")>  _
    Public Class Statement
        
        Private statementIdField As String
        
        Private currentStatementDateField As Date
        
        Private statementTypeField As StatementType
        
        Private statementTypeDescriptionField As String
        
        Private previousStatementDateField As Date
        
        Private billingFromDateField As Date
        
        Private billingThruDateField As Date
        
        Private previousBalanceField As Decimal
        
        Private recurringChargeField As Decimal
        
        Private oneTimeChargeField As Decimal
        
        Private totalFeesField As Decimal
        
        Private paymentField As Decimal
        
        Private otherCreditField As Decimal
        
        ''' <summary>
        ''' StatementBalance and CalculatedBalance are independent fields. No member adds up
        ''' PreviousBalance, the charges, payments and credits, so any comparison between the two is
        ''' done by the caller.
        ''' </summary>
        Private statementBalanceField As Decimal
        
        Private calculatedBalanceField As Decimal
        
        ''' <summary>
        ''' Free text that goes with CalculatedBalance; it is neither checked nor derived here.
        ''' </summary>
        Private calculatedBalanceStatusField As String
        
        Private paymentDueDateField As Date
        
        Private dueDateDescriptionField As String
        
        ''' <summary>
        ''' Stored separately from the BillingDetail array, and no member keeps the two in step. For
        ''' example, an array of 3 items with the count left unset is serialized with a count of 0.
        ''' </summary>
        Private billingDetailCountField As Integer
        
        Private billingDetailField() As BillingDetail
        
        Public Property StatementId() As String
            Get
                Return Me.statementIdField
            End Get
            Set
                Me.statementIdField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(DataType:="date")>  _
        Public Property CurrentStatementDate() As Date
            Get
                Return Me.currentStatementDateField
            End Get
            Set
                Me.currentStatementDateField = value
            End Set
        End Property
        
        Public Property StatementType() As StatementType
            Get
                Return Me.statementTypeField
            End Get
            Set
                Me.statementTypeField = value
            End Set
        End Property
        
        Public Property StatementTypeDescription() As String
            Get
                Return Me.statementTypeDescriptionField
            End Get
            Set
                Me.statementTypeDescriptionField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(DataType:="date")>  _
        Public Property PreviousStatementDate() As Date
            Get
                Return Me.previousStatementDateField
            End Get
            Set
                Me.previousStatementDateField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(DataType:="date")>  _
        Public Property BillingFromDate() As Date
            Get
                Return Me.billingFromDateField
            End Get
            Set
                Me.billingFromDateField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(DataType:="date")>  _
        Public Property BillingThruDate() As Date
            Get
                Return Me.billingThruDateField
            End Get
            Set
                Me.billingThruDateField = value
            End Set
        End Property
        
        Public Property PreviousBalance() As Decimal
            Get
                Return Me.previousBalanceField
            End Get
            Set
                Me.previousBalanceField = value
            End Set
        End Property
        
        Public Property RecurringCharge() As Decimal
            Get
                Return Me.recurringChargeField
            End Get
            Set
                Me.recurringChargeField = value
            End Set
        End Property
        
        Public Property OneTimeCharge() As Decimal
            Get
                Return Me.oneTimeChargeField
            End Get
            Set
                Me.oneTimeChargeField = value
            End Set
        End Property
        
        Public Property TotalFees() As Decimal
            Get
                Return Me.totalFeesField
            End Get
            Set
                Me.totalFeesField = value
            End Set
        End Property
        
        Public Property Payment() As Decimal
            Get
                Return Me.paymentField
            End Get
            Set
                Me.paymentField = value
            End Set
        End Property
        
        Public Property OtherCredit() As Decimal
            Get
                Return Me.otherCreditField
            End Get
            Set
                Me.otherCreditField = value
            End Set
        End Property
        
        Public Property StatementBalance() As Decimal
            Get
                Return Me.statementBalanceField
            End Get
            Set
                Me.statementBalanceField = value
            End Set
        End Property
        
        Public Property CalculatedBalance() As Decimal
            Get
                Return Me.calculatedBalanceField
            End Get
            Set
                Me.calculatedBalanceField = value
            End Set
        End Property
        
        Public Property CalculatedBalanceStatus() As String
            Get
                Return Me.calculatedBalanceStatusField
            End Get
            Set
                Me.calculatedBalanceStatusField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(DataType:="date")>  _
        Public Property PaymentDueDate() As Date
            Get
                Return Me.paymentDueDateField
            End Get
            Set
                Me.paymentDueDateField = value
            End Set
        End Property
        
        Public Property DueDateDescription() As String
            Get
                Return Me.dueDateDescriptionField
            End Get
            Set
                Me.dueDateDescriptionField = value
            End Set
        End Property
        
        Public Property BillingDetailCount() As Integer
            Get
                Return Me.billingDetailCountField
            End Get
            Set
                Me.billingDetailCountField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Each detail line is written as a repeated BillingDetail element directly inside
        ''' Statement. The property shares its name with its element type, and the As clause still
        ''' resolves to the BillingDetail class.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("BillingDetail")>  _
        Public Property BillingDetail() As BillingDetail()
            Get
                Return Me.billingDetailField
            End Get
            Set
                Me.billingDetailField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Root of the statement tree for one account: account identity as text plus any number of
    ''' statements, each holding its own detail lines.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://rennotor.com/enterprise/billing/csg/accounts")>  _
    Public Class AccountStatementAllInfo
        
        Private accountIdField As String
        
        Private businessUnitField As String
        
        Private eBPPField As String
        
        ''' <summary>
        ''' Text and not Date, so no date format is enforced, unlike the Date-typed statement dates.
        ''' </summary>
        Private lastChangeDateField As String
        
        Private statementField() As Statement
        
        Public Property AccountId() As String
            Get
                Return Me.accountIdField
            End Get
            Set
                Me.accountIdField = value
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
        
        Public Property EBPP() As String
            Get
                Return Me.eBPPField
            End Get
            Set
                Me.eBPPField = value
            End Set
        End Property
        
        Public Property LastChangeDate() As String
            Get
                Return Me.lastChangeDateField
            End Get
            Set
                Me.lastChangeDateField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Written as repeated Statement elements with no wrapper. Statements keep the order of the
        ''' array, and nothing here sorts them by date.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("Statement")>  _
        Public Property Statement() As Statement()
            Get
                Return Me.statementField
            End Get
            Set
                Me.statementField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' One service line returned after a price update: code, identifier, begin date and charge
    ''' details. The Decimal and Date members are always written, so unset ones go out as 0 and the
    ''' minimum Date.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://rennotor.com/enterprise/billing/csg/accounts")>  _
    Public Class ServicesResult
        
        Private codeField As String
        
        Private serviceIdentifierField As String
        
        Private beginDateField As Date
        
        Private chargeField As Decimal
        
        Private negotiatedChargeField As Decimal
        
        ''' <summary>
        ''' The override indicator is text that sits beside the Decimal NegotiatedCharge. Both are
        ''' always kept, and nothing here decides which charge applies.
        ''' </summary>
        Private negotiatedChargeOverrideField As String
        
        Private chargeTypeField As String
        
        Private chargeMethodField As String
        
        Public Property Code() As String
            Get
                Return Me.codeField
            End Get
            Set
                Me.codeField = value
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
        
        Public Property NegotiatedChargeOverride() As String
            Get
                Return Me.negotiatedChargeOverrideField
            End Get
            Set
                Me.negotiatedChargeOverrideField = value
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
    ''' A code and description pair, written as repeated Reasons elements inside
    ''' ServicePriceUpdateResult.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://rennotor.com/enterprise/billing/csg/accounts")>  _
    Public Class ServicesResultReasons
        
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
    ''' Result of a service price update: account identity, the shared MultiCallResult status, order
    ''' details, reasons, balance figures, cycle settings and the per-service lines. All numbers are
    ''' value types without Specified flags, so they always serialize and read as 0 when absent.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://rennotor.com/enterprise/billing/csg/accounts")>  _
    Public Class ServicePriceUpdateResult
        
        Private customerNumberField As String
        
        Private locationIdField As String
        
        Private accountIdField As String
        
        Private businessUnitField As String
        
        ''' <summary>
        ''' Same MultiCallResult type as VerifyResult, so status handling can be shared. It stays
        ''' Nothing if the reply omits it.
        ''' </summary>
        Private resultField As MultiCallResult
        
        Private orderIdField As String
        
        Private orderStatusField As String
        
        ''' <summary>
        ''' XmlElement("Reasons") on the property writes each item as a Reasons element, so the
        ''' element name is plural for every single reason.
        ''' </summary>
        Private reasonsField() As ServicesResultReasons
        
        Private currentBalanceField As Decimal
        
        Private futureFeesField As Decimal
        
        Private futureTotalField As Decimal
        
        ''' <summary>
        ''' CycleDay and Frequency are Integers. A reply that lacks them reads as 0, which no valid
        ''' cycle day can hold, so 0 is the only sign that the value was missing.
        ''' </summary>
        Private cycleDayField As Integer
        
        Private frequencyField As Integer
        
        Private taxGroupField As String
        
        Private delinquencyStatusField As String
        
        Private monetaryStatusField As String
        
        ''' <summary>
        ''' Each item becomes a repeated ServicesResult element. The property and its element type
        ''' share a name, which VB resolves to the class in the As clause.
        ''' </summary>
        Private servicesResultField() As ServicesResult
        
        Public Property CustomerNumber() As String
            Get
                Return Me.customerNumberField
            End Get
            Set
                Me.customerNumberField = value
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
        
        Public Property AccountId() As String
            Get
                Return Me.accountIdField
            End Get
            Set
                Me.accountIdField = value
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
        
        Public Property Result() As MultiCallResult
            Get
                Return Me.resultField
            End Get
            Set
                Me.resultField = value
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
        
        Public Property OrderStatus() As String
            Get
                Return Me.orderStatusField
            End Get
            Set
                Me.orderStatusField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute("Reasons")>  _
        Public Property Reasons() As ServicesResultReasons()
            Get
                Return Me.reasonsField
            End Get
            Set
                Me.reasonsField = value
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
        
        <System.Xml.Serialization.XmlElementAttribute("ServicesResult")>  _
        Public Property ServicesResult() As ServicesResult()
            Get
                Return Me.servicesResultField
            End Get
            Set
                Me.servicesResultField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' A service line in a price change: code, identifier, quantity, rate, negotiated charge and
    ''' override, and the effective date as text. Nothing here multiplies quantity by rate.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://rennotor.com/enterprise/billing/csg/accounts")>  _
    Public Class ServicePriceServices
        
        Private codeField As String
        
        Private serviceIdentifierField As String
        
        ''' <summary>
        ''' Integer with no Specified flag. It is always written, so an unset quantity goes out as
        ''' 0.
        ''' </summary>
        Private quantityField As Integer
        
        Private rateField As Decimal
        
        Private negotiatedChargeField As Decimal
        
        Private negotiatedChargeOverrideField As String
        
        ''' <summary>
        ''' Text, unlike ServicesResult.BeginDate, which is a Date with DataType "date". The value
        ''' passes through unparsed, so its format is whatever the caller assigns.
        ''' </summary>
        Private effectiveDateField As String
        
        Public Property Code() As String
            Get
                Return Me.codeField
            End Get
            Set
                Me.codeField = value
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
        
        Public Property Quantity() As Integer
            Get
                Return Me.quantityField
            End Get
            Set
                Me.quantityField = value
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
        
        Public Property NegotiatedCharge() As Decimal
            Get
                Return Me.negotiatedChargeField
            End Get
            Set
                Me.negotiatedChargeField = value
            End Set
        End Property
        
        Public Property NegotiatedChargeOverride() As String
            Get
                Return Me.negotiatedChargeOverrideField
            End Get
            Set
                Me.negotiatedChargeOverrideField = value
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
    End Class
    
    ''' <summary>
    ''' Holds a single free-text comment. A Nothing Text writes no Text element.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://rennotor.com/enterprise/billing/csg/accounts")>  _
    Public Class ServicePriceComments
        
        Private textField As String
        
        Public Property Text() As String
            Get
                Return Me.textField
            End Get
            Set
                Me.textField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Holds only a reason code as text, unlike ServicesResultReasons, which also carries a
    ''' description.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://rennotor.com/enterprise/billing/csg/accounts")>  _
    Public Class ServicePriceReasons
        
        Private codeField As String
        
        Public Property Code() As String
            Get
                Return Me.codeField
            End Get
            Set
                Me.codeField = value
            End Set
        End Property
    End Class
End Namespace
