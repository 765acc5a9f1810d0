' Defines the message shapes that XmlSerializer maps to and from SOAP bodies for account
' operations: service price updates, CPNI verification, statement lookups by account or by
' customer, and account ledger queries. Each Request class pairs a CsgHeaderInfo with its lookup
' keys, and each Response class pairs a Result with the returned payload. The ledger response
' nests Ledger, Detail and per-kind detail classes several levels deep. Every member is a plain
' get/set pair over a private field, with no validation and no shared state, so the XML layout is
' set entirely by the serialization attributes. Optional value types use a companion Specified
' flag, repeated elements use XmlElement-tagged arrays, and polymorphic slots use Object members
' whose element name follows either the runtime type or a parallel choice array.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace WSCSG_CustomerAccount
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://rennotor.com/enterprise/billing/csg/accounts")>  _
    Partial Public Class UpdateAccountServicePriceRequest
        
        ''' <summary>
        ''' Because the class is marked as an anonymous XML type, it stands for the inline content
        ''' of an element, so its outer element name comes from the place it is used and not from
        ''' this class name. The header member has no XmlElement rename, so it is written as a
        ''' CsgHeaderInfo element, and leaving it Nothing drops that element from the request.
        ''' </summary>
        Private csgHeaderInfoField As CsgHeaderInfo
        
        ''' <summary>
        ''' With XmlElement and no XmlArray wrapper, each array entry is written as its own
        ''' ServicePriceUpdate element directly inside the request, in array order. For example,
        ''' three entries give three sibling ServicePriceUpdate elements. A Nothing array writes no
        ''' elements at all, and so does an empty array.
        ''' </summary>
        Private servicePriceUpdateField() As ServicePriceUpdateRequest
        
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
        <System.Xml.Serialization.XmlElementAttribute("ServicePriceUpdate")>  _
        Public Property ServicePriceUpdate() As ServicePriceUpdateRequest()
            Get
                Return Me.servicePriceUpdateField
            End Get
            Set
                ' The setter keeps the caller's array reference rather than a copy, so changing
                ' that array's entries after assignment changes what is later serialized.
                Me.servicePriceUpdateField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://rennotor.com/enterprise/billing/csg/accounts")>  _
    Partial Public Class UpdateAccountServicePriceResponse
        
        ''' <summary>
        ''' Carries the overall call outcome apart from the per-item results. Nothing in these
        ''' classes links the two, so a caller has to inspect both.
        ''' </summary>
        Private resultField As Result
        
        ''' <summary>
        ''' Filled from repeated ServicePriceUpdateResult elements, one array entry per element, in
        ''' document order. Like every reference field here, it starts as Nothing until it is
        ''' assigned, so code that loops over it should allow for Nothing.
        ''' </summary>
        Private servicePriceUpdateResultField() As ServicePriceUpdateResult
        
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
        <System.Xml.Serialization.XmlElementAttribute("ServicePriceUpdateResult")>  _
        Public Property ServicePriceUpdateResult() As ServicePriceUpdateResult()
            Get
                Return Me.servicePriceUpdateResultField
            End Get
            Set
                Me.servicePriceUpdateResultField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://rennotor.com/enterprise/billing/csg/accounts")>  _
    Partial Public Class GetCPNIVerificationRequest
        
        ''' <summary>
        ''' Request for a CPNI check. Element names follow the property names, because none of the
        ''' members below is renamed.
        ''' </summary>
        Private csgHeaderInfoField As CsgHeaderInfo
        
        ''' <summary>
        ''' Account and customer identifiers are strings and are never parsed here, so leading
        ''' zeros, spaces or letters pass through unchanged in both directions.
        ''' </summary>
        Private accountNumberField As String
        
        Private customerNumberField As String
        
        ''' <summary>
        ''' The PIN is written as ordinary element text, like every other string in the request.
        ''' When the value is Nothing, XmlSerializer leaves the PIN element out instead of sending
        ''' an empty element.
        ''' </summary>
        Private pINField As String
        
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
        Public Property CustomerNumber() As String
            Get
                Return Me.customerNumberField
            End Get
            Set
                Me.customerNumberField = value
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
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://rennotor.com/enterprise/billing/csg/accounts")>  _
    Partial Public Class GetCPNIVerificationResponse
        
        ''' <summary>
        ''' Outcome block of the verification call. Check it before relying on Verified, since a
        ''' failed call still deserializes a Boolean.
        ''' </summary>
        Private resultField As Result
        
        ''' <summary>
        ''' Verified is a non-nullable Boolean with no Specified companion. If the response omits
        ''' the element it reads as False, which cannot be told apart from an explicit false, and on
        ''' writing it is always emitted.
        ''' </summary>
        Private verifiedField As Boolean
        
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
        Public Property Verified() As Boolean
            Get
                Return Me.verifiedField
            End Get
            Set
                Me.verifiedField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://rennotor.com/enterprise/billing/csg/accounts")>  _
    Partial Public Class GetAccountStatementsAllRequest
        
        ''' <summary>
        ''' Request for statements keyed by account number and customer number. It also takes an
        ''' optional quantity and a list of filter strings.
        ''' </summary>
        Private csgHeaderInfoField As CsgHeaderInfo
        
        Private accountNumberField As String
        
        Private customerNumberField As String
        
        ''' <summary>
        ''' The statement identifier is free-form text. Leaving it Nothing omits the element, while
        ''' an empty string sends an empty element, so the two are not the same on the wire.
        ''' </summary>
        Private statementIdField As String
        
        ''' <summary>
        ''' Integer defaults to 0, so on its own this value cannot show whether a quantity was
        ''' meant. The flag below settles that.
        ''' </summary>
        Private statementQtyField As Integer
        
        ''' <summary>
        ''' XmlSerializer writes StatementQty only while this flag is True. For example, setting
        ''' StatementQty = 5 with the flag left False sends no StatementQty element at all, so both
        ''' must be set. When reading, the flag becomes True only if the element was present, and
        ''' XmlIgnore keeps the flag itself off the wire.
        ''' </summary>
        Private statementQtyFieldSpecified As Boolean
        
        ''' <summary>
        ''' Each string becomes its own Filter element inside the request. Two entries give two
        ''' sibling Filter elements, and Nothing sends none.
        ''' </summary>
        Private filterField() As String
        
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
        Public Property CustomerNumber() As String
            Get
                Return Me.customerNumberField
            End Get
            Set
                Me.customerNumberField = value
            End Set
        End Property
        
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
        Public Property StatementQty() As Integer
            Get
                Return Me.statementQtyField
            End Get
            Set
                Me.statementQtyField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property StatementQtySpecified() As Boolean
            Get
                Return Me.statementQtyFieldSpecified
            End Get
            Set
                Me.statementQtyFieldSpecified = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("Filter")>  _
        Public Property Filter() As String()
            Get
                Return Me.filterField
            End Get
            Set
                Me.filterField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://rennotor.com/enterprise/billing/csg/accounts")>  _
    Partial Public Class GetAccountStatementsAllResponse
        
        ''' <summary>
        ''' Response for the account-wide statement lookup. Unlike the customer statement response,
        ''' it holds one AccountStatementAllInfo rather than an array.
        ''' </summary>
        Private resultField As Result
        
        ''' <summary>
        ''' A single nested object. If the response lacks the element, it stays Nothing, so callers
        ''' should check it before reading its members.
        ''' </summary>
        Private accountStatementAllInfoField As AccountStatementAllInfo
        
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
        Public Property AccountStatementAllInfo() As AccountStatementAllInfo
            Get
                Return Me.accountStatementAllInfoField
            End Get
            Set
                Me.accountStatementAllInfoField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://rennotor.com/enterprise/billing/csg/accounts")>  _
    Partial Public Class GetCustomerStatementsRequest
        
        ''' <summary>
        ''' Request for statements keyed by AccountId and CustomerId. Since element names come from
        ''' property names, these serialize as AccountId and CustomerId, not the AccountNumber and
        ''' CustomerNumber names used by the account-level request. The two requests are therefore
        ''' not interchangeable on the wire.
        ''' </summary>
        Private csgHeaderInfoField As CsgHeaderInfo
        
        Private accountIdField As String
        
        Private customerIdField As String
        
        Private statementIdField As String
        
        ''' <summary>
        ''' Follows the same optional-quantity rule as the account-level request: the value is sent
        ''' only when StatementQtySpecified is True, and 0 is the default when it is absent.
        ''' </summary>
        Private statementQtyField As Integer
        
        ''' <summary>
        ''' Kept out of the XML by XmlIgnore. XmlSerializer pairs it with StatementQty by the
        ''' Specified name suffix, so renaming either property breaks that pairing.
        ''' </summary>
        Private statementQtyFieldSpecified As Boolean
        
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
        Public Property StatementId() As String
            Get
                Return Me.statementIdField
            End Get
            Set
                Me.statementIdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property StatementQty() As Integer
            Get
                Return Me.statementQtyField
            End Get
            Set
                Me.statementQtyField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property StatementQtySpecified() As Boolean
            Get
                Return Me.statementQtyFieldSpecified
            End Get
            Set
                Me.statementQtyFieldSpecified = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://rennotor.com/enterprise/billing/csg/accounts")>  _
    Partial Public Class GetCustomerStatementsResponse
        
        ''' <summary>
        ''' Response for the customer-level statement lookup.
        ''' </summary>
        Private resultField As Result
        
        ''' <summary>
        ''' Customer identifier echoed in the response as text. No code here compares it with the
        ''' value sent in the request.
        ''' </summary>
        Private customerIdField As String
        
        ''' <summary>
        ''' Each AccountStatementAllInfo element in the response becomes one array entry, in
        ''' document order. A customer with several accounts can therefore yield several entries,
        ''' unlike the single object in the account-level response.
        ''' </summary>
        Private accountStatementAllInfoField() As AccountStatementAllInfo
        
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
        Public Property CustomerId() As String
            Get
                Return Me.customerIdField
            End Get
            Set
                Me.customerIdField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("AccountStatementAllInfo")>  _
        Public Property AccountStatementAllInfo() As AccountStatementAllInfo()
            Get
                Return Me.accountStatementAllInfoField
            End Get
            Set
                Me.accountStatementAllInfoField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://rennotor.com/enterprise/billing/csg/accounts")>  _
    Partial Public Class GetAccountLedgersRequest
        
        ''' <summary>
        ''' Ledger query request. It holds the header, the account number, and two nested blocks:
        ''' Ledger gives the starting point and SearchFilter narrows the entries.
        ''' </summary>
        Private csgHeaderInfoField As CsgHeaderInfo
        
        Private accountNumberField As String
        
        ''' <summary>
        ''' When left Nothing, the Ledger element is omitted entirely. When set, it is written with
        ''' only a StartIdentifier child, or with no child if that is Nothing too.
        ''' </summary>
        Private ledgerField As GetAccountLedgersRequestLedger
        
        ''' <summary>
        ''' Optional filter block. Leaving it Nothing omits the whole SearchFilter element, while an
        ''' instance with every member Nothing writes an empty SearchFilter element.
        ''' </summary>
        Private searchFilterField As GetAccountLedgersRequestSearchFilter
        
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
        Public Property Ledger() As GetAccountLedgersRequestLedger
            Get
                Return Me.ledgerField
            End Get
            Set
                Me.ledgerField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property SearchFilter() As GetAccountLedgersRequestSearchFilter
            Get
                Return Me.searchFilterField
            End Get
            Set
                Me.searchFilterField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://rennotor.com/enterprise/billing/csg/accounts")>  _
    Partial Public Class GetAccountLedgersRequestLedger
        
        ''' <summary>
        ''' Starting identifier, carried as text. The response's Ledger exposes a NextIdentifier
        ''' string of the same kind, but no code here copies one into the other.
        ''' </summary>
        Private startIdentifierField As String
        
        '''<remarks/>
        Public Property StartIdentifier() As String
            Get
                Return Me.startIdentifierField
            End Get
            Set
                Me.startIdentifierField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://rennotor.com/enterprise/billing/csg/accounts")>  _
    Partial Public Class GetAccountLedgersRequestSearchFilter
        
        ''' <summary>
        ''' Holds a mixed sequence of filter elements whose names are chosen per entry. Month and
        ''' year entries must be boxed Integers, and the date and identifier entries must be
        ''' Strings. LedgerDetailIdentifier is a String marked nonNegativeInteger, so its digits are
        ''' kept as text.
        ''' </summary>
        Private itemsField() As Object
        
        ''' <summary>
        ''' Parallel to Items. The entry at each index names the XML element for the Items entry at
        ''' the same index, so both arrays must be the same length and in the same order. For
        ''' example, Items = {3, 2021} with names for LedgerStatementMonth and LedgerStatementYear
        ''' writes &lt;LedgerStatementMonth&gt;3&lt;/LedgerStatementMonth&gt; then
        ''' &lt;LedgerStatementYear&gt;2021&lt;/LedgerStatementYear&gt;.
        ''' </summary>
        Private itemsElementNameField() As ItemsChoiceType
        
        ''' <summary>
        ''' A String marked nonNegativeInteger, so the offer identifier is passed as text and its
        ''' length is not limited by any .NET integer range.
        ''' </summary>
        Private ledgerDetailItemOfferIdentifierField As String
        
        ''' <summary>
        ''' Free-text filter values, each written as an element named after its property, or omitted
        ''' when Nothing.
        ''' </summary>
        Private ledgerDetailLineOfBusinessTypeField As String
        
        Private ledgerDetailTypeField As String
        
        Private ledgerDetailUsageOriginationField As String
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("LedgerDetailBeginPostDate", GetType(String)),  _
         System.Xml.Serialization.XmlElementAttribute("LedgerDetailEndPostDate", GetType(String)),  _
         System.Xml.Serialization.XmlElementAttribute("LedgerStatementMonth", GetType(Integer)),  _
         System.Xml.Serialization.XmlElementAttribute("LedgerDetailIdentifier", GetType(String), DataType:="nonNegativeInteger"),  _
         System.Xml.Serialization.XmlElementAttribute("LedgerStatementDate", GetType(String)),  _
         System.Xml.Serialization.XmlElementAttribute("LedgerStatementYear", GetType(Integer)),  _
         System.Xml.Serialization.XmlElementAttribute("LedgerStatementIdentifier", GetType(String)),  _
         System.Xml.Serialization.XmlChoiceIdentifierAttribute("ItemsElementName")>  _
        Public Property Items() As Object()
            Get
                Return Me.itemsField
            End Get
            Set
                Me.itemsField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("ItemsElementName"),  _
         System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property ItemsElementName() As ItemsChoiceType()
            Get
                ' XmlChoiceIdentifier on Items refers to this property by the name
                ' "ItemsElementName", so renaming it without updating that attribute breaks
                ' serialization. XmlIgnore keeps it from being written as an element of its own.
                Return Me.itemsElementNameField
            End Get
            Set
                ' Assign this array together with Items, since a length or order mismatch pairs
                ' values with the wrong element names.
                Me.itemsElementNameField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="nonNegativeInteger")>  _
        Public Property LedgerDetailItemOfferIdentifier() As String
            Get
                Return Me.ledgerDetailItemOfferIdentifierField
            End Get
            Set
                Me.ledgerDetailItemOfferIdentifierField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property LedgerDetailLineOfBusinessType() As String
            Get
                Return Me.ledgerDetailLineOfBusinessTypeField
            End Get
            Set
                Me.ledgerDetailLineOfBusinessTypeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property LedgerDetailType() As String
            Get
                Return Me.ledgerDetailTypeField
            End Get
            Set
                Me.ledgerDetailTypeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property LedgerDetailUsageOrigination() As String
            Get
                Return Me.ledgerDetailUsageOriginationField
            End Get
            Set
                Me.ledgerDetailUsageOriginationField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://rennotor.com/enterprise/billing/csg/accounts")>  _
    Partial Public Class GetAccountLedgersResponse
        
        ''' <summary>
        ''' Ledger query response. It holds the call outcome, the business unit and account
        ''' identifiers as text, and the Ledger block that carries the entries.
        ''' </summary>
        Private resultField As Result
        
        Private businessUnitField As String
        
        Private accountIdField As String
        
        ''' <summary>
        ''' When the response lacks a Ledger element, this stays Nothing. Callers should check it
        ''' before reading NextIdentifier or Detail.
        ''' </summary>
        Private ledgerField As GetAccountLedgersResponseLedger
        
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
        Public Property BusinessUnit() As String
            Get
                Return Me.businessUnitField
            End Get
            Set
                Me.businessUnitField = value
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
        Public Property Ledger() As GetAccountLedgersResponseLedger
            Get
                Return Me.ledgerField
            End Get
            Set
                Me.ledgerField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://rennotor.com/enterprise/billing/csg/accounts")>  _
    Partial Public Class GetAccountLedgersResponseLedger
        
        ''' <summary>
        ''' Continuation identifier returned with the ledger, as plain text. The request's
        ''' Ledger.StartIdentifier has the same string form.
        ''' </summary>
        Private nextIdentifierField As String
        
        Private nextDisplayGroupField As String
        
        ''' <summary>
        ''' The detail count is kept as a nonNegativeInteger string and is not derived from Detail.
        ''' Nothing here checks that, for example, "25" matches an array of 25 entries.
        ''' </summary>
        Private detailCountField As String
        
        ''' <summary>
        ''' Filled from repeated Detail elements, one entry per element, in the order received.
        ''' </summary>
        Private detailField() As GetAccountLedgersResponseLedgerDetail
        
        '''<remarks/>
        Public Property NextIdentifier() As String
            Get
                Return Me.nextIdentifierField
            End Get
            Set
                Me.nextIdentifierField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="nonNegativeInteger")>  _
        Public Property NextDisplayGroup() As String
            Get
                Return Me.nextDisplayGroupField
            End Get
            Set
                Me.nextDisplayGroupField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="nonNegativeInteger")>  _
        Public Property DetailCount() As String
            Get
                Return Me.detailCountField
            End Get
            Set
                Me.detailCountField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("Detail")>  _
        Public Property Detail() As GetAccountLedgersResponseLedgerDetail()
            Get
                ' The array is returned without a copy, so edits made through it change the
                ' deserialized object.
                Return Me.detailField
            End Get
            Set
                Me.detailField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://rennotor.com/enterprise/billing/csg/accounts")>  _
    Partial Public Class GetAccountLedgersResponseLedgerDetail
        
        ''' <summary>
        ''' One ledger entry. Common fields come first, then one typed payload in Item whose class
        ''' depends on the element name used in the XML.
        ''' </summary>
        Private identifierField As String
        
        ''' <summary>
        ''' DetailType is plain text, and nothing in this class ties its value to the runtime type
        ''' held in Item.
        ''' </summary>
        Private detailTypeField As String
        
        Private statementIdentifierField As String
        
        Private transactionCodeField As String
        
        ''' <summary>
        ''' Detail and post dates are strings, not DateTime, so whatever format the service uses is
        ''' kept as-is and the caller must parse it.
        ''' </summary>
        Private detailDateField As String
        
        Private postDateField As String
        
        ''' <summary>
        ''' Amount is a Decimal with no Specified flag. It is always written, as 0 when unset, and a
        ''' missing element reads as 0, which cannot be told apart from a true zero amount.
        ''' </summary>
        Private amountField As Decimal
        
        Private descriptionField As String
        
        Private referenceField As String
        
        ''' <summary>
        ''' Optional billing block. Its only member is a Decimal discount, so an unset but present
        ''' block still serializes that discount as 0.
        ''' </summary>
        Private billingField As GetAccountLedgersResponseLedgerDetailBilling
        
        Private proratedField As String
        
        ''' <summary>
        ''' Reads and writes a LineOfBusiness element of that type. If the type is an enum,
        ''' unexpected text in the response would fail deserialization rather than map to a default.
        ''' </summary>
        Private lineOfBusinessField As LineOfBusiness
        
        ''' <summary>
        ''' Optional transfer block, holding only the other account's identifier as text.
        ''' </summary>
        Private transferField As GetAccountLedgersResponseLedgerDetailTransfer
        
        ''' <summary>
        ''' Holds exactly one payload whose element name is chosen by its runtime type. For example,
        ''' assigning a GetAccountLedgersResponseLedgerDetailTax writes a Tax element, and a Usage
        ''' element reads back as GetAccountLedgersResponseLedgerDetailUsage. An object of any type
        ''' not listed cannot be serialized, and when the payload is missing, Item stays Nothing.
        ''' </summary>
        Private itemField As Object
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="nonNegativeInteger")>  _
        Public Property Identifier() As String
            Get
                Return Me.identifierField
            End Get
            Set
                Me.identifierField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property DetailType() As String
            Get
                Return Me.detailTypeField
            End Get
            Set
                Me.detailTypeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property StatementIdentifier() As String
            Get
                Return Me.statementIdentifierField
            End Get
            Set
                Me.statementIdentifierField = value
            End Set
        End Property
        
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
        Public Property DetailDate() As String
            Get
                Return Me.detailDateField
            End Get
            Set
                Me.detailDateField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property PostDate() As String
            Get
                Return Me.postDateField
            End Get
            Set
                Me.postDateField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Amount() As Decimal
            Get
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
        Public Property Billing() As GetAccountLedgersResponseLedgerDetailBilling
            Get
                Return Me.billingField
            End Get
            Set
                Me.billingField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Prorated() As String
            Get
                Return Me.proratedField
            End Get
            Set
                Me.proratedField = value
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
        Public Property Transfer() As GetAccountLedgersResponseLedgerDetailTransfer
            Get
                Return Me.transferField
            End Get
            Set
                Me.transferField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("Adjustment", GetType(GetAccountLedgersResponseLedgerDetailAdjustment)),  _
         System.Xml.Serialization.XmlElementAttribute("Item", GetType(GetAccountLedgersResponseLedgerDetailItem)),  _
         System.Xml.Serialization.XmlElementAttribute("Payment", GetType(GetAccountLedgersResponseLedgerDetailPayment)),  _
         System.Xml.Serialization.XmlElementAttribute("Miscellaneous", GetType(GetAccountLedgersResponseLedgerDetailMiscellaneous)),  _
         System.Xml.Serialization.XmlElementAttribute("Usage", GetType(GetAccountLedgersResponseLedgerDetailUsage)),  _
         System.Xml.Serialization.XmlElementAttribute("Tax", GetType(GetAccountLedgersResponseLedgerDetailTax)),  _
         System.Xml.Serialization.XmlElementAttribute("StatementSummary", GetType(StatementSummary))>  _
        Public Property Item() As Object
            Get
                ' Callers must test the runtime type, for example with TypeOf ... Is, before
                ' casting, because Option Strict Off lets a wrong cast compile and fail only at
                ' run time.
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
    Partial Public Class GetAccountLedgersResponseLedgerDetailBilling
        
        ''' <summary>
        ''' The discount is a Decimal, which keeps currency values exact, and has no Specified flag,
        ''' so 0 is written whenever this block exists.
        ''' </summary>
        Private discountAmountField As Decimal
        
        '''<remarks/>
        Public Property DiscountAmount() As Decimal
            Get
                Return Me.discountAmountField
            End Get
            Set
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
    Partial Public Class GetAccountLedgersResponseLedgerDetailTransfer
        
        ''' <summary>
        ''' Account identifier for the other side of a transfer, carried as text.
        ''' </summary>
        Private accountIdField As String
        
        '''<remarks/>
        Public Property AccountId() As String
            Get
                Return Me.accountIdField
            End Get
            Set
                Me.accountIdField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://rennotor.com/enterprise/billing/csg/accounts")>  _
    Partial Public Class GetAccountLedgersResponseLedgerDetailAdjustment
        
        ''' <summary>
        ''' Adjustment payload. It holds the adjusted item, the statement it came from, and any
        ''' number of reason strings.
        ''' </summary>
        Private itemField As GetAccountLedgersResponseLedgerDetailAdjustmentItem
        
        ''' <summary>
        ''' Originating statement identifier, as text. It is left Nothing when the element is
        ''' absent.
        ''' </summary>
        Private originatingStatementIdentifierField As String
        
        ''' <summary>
        ''' Each Reason element becomes one string, in order. No reasons leaves the array Nothing or
        ''' empty rather than holding placeholder entries.
        ''' </summary>
        Private reasonField() As String
        
        '''<remarks/>
        Public Property Item() As GetAccountLedgersResponseLedgerDetailAdjustmentItem
            Get
                Return Me.itemField
            End Get
            Set
                Me.itemField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property OriginatingStatementIdentifier() As String
            Get
                Return Me.originatingStatementIdentifierField
            End Get
            Set
                Me.originatingStatementIdentifierField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("Reason")>  _
        Public Property Reason() As String()
            Get
                Return Me.reasonField
            End Get
            Set
                Me.reasonField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://rennotor.com/enterprise/billing/csg/accounts")>  _
    Partial Public Class GetAccountLedgersResponseLedgerDetailAdjustmentItem
        
        ''' <summary>
        ''' Identifies the adjusted item by an offer display block and an item code. Either can be
        ''' Nothing if the response omits it.
        ''' </summary>
        Private offerField As OfferDisplay
        
        Private itemCodeField As String
        
        '''<remarks/>
        Public Property Offer() As OfferDisplay
            Get
                Return Me.offerField
            End Get
            Set
                Me.offerField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ItemCode() As String
            Get
                Return Me.itemCodeField
            End Get
            Set
                Me.itemCodeField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://rennotor.com/enterprise/billing/csg/accounts")>  _
    Partial Public Class GetAccountLedgersResponseLedgerDetailItem
        
        ''' <summary>
        ''' Item payload describing a billed item. Most numeric-looking values here are strings with
        ''' XML integer data types, so their text is kept unparsed and callers convert it when they
        ''' need numbers.
        ''' </summary>
        Private offerField As OfferDisplay
        
        Private itemCodeField As String
        
        ''' <summary>
        ''' The billing identifier is a nonNegativeInteger string, so its digits pass through
        ''' without conversion or range limits.
        ''' </summary>
        Private billingIdentifierField As String
        
        Private telephoneNumberIdField As String
        
        Private provisionedField As String
        
        ''' <summary>
        ''' Before and after quantities are nonNegativeInteger strings. To get a change such as "2"
        ''' to "5", parse both first, since string subtraction is not possible and Option Strict Off
        ''' would coerce silently.
        ''' </summary>
        Private beforeQuantityField As String
        
        Private quantityField As String
        
        ''' <summary>
        ''' Begin and end dates and times are separate strings. Combining them into one moment is
        ''' left to the caller, as is handling a missing time.
        ''' </summary>
        Private beginDateField As String
        
        Private beginTimeField As String
        
        Private endDateField As String
        
        Private endTimeField As String
        
        ''' <summary>
        ''' Installment values use the XML integer type rather than nonNegativeInteger, so negative
        ''' text is allowed here, unlike the quantity fields.
        ''' </summary>
        Private installmentField As String
        
        Private numberOfInstallmentsField As String
        
        ''' <summary>
        ''' Per-item billing period and discount details, or Nothing when absent.
        ''' </summary>
        Private billingField As GetAccountLedgersResponseLedgerDetailItemBilling
        
        ''' <summary>
        ''' Proration details for the item, or Nothing when the item was not prorated in the
        ''' response.
        ''' </summary>
        Private prorateField As GetAccountLedgersResponseLedgerDetailItemProrate
        
        ''' <summary>
        ''' Each Component element becomes one array entry, in document order, with no wrapper
        ''' element.
        ''' </summary>
        Private componentField() As GetAccountLedgersResponseLedgerDetailItemComponent
        
        '''<remarks/>
        Public Property Offer() As OfferDisplay
            Get
                Return Me.offerField
            End Get
            Set
                Me.offerField = value
            End Set
        End Property
        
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
        Public Property Provisioned() As String
            Get
                Return Me.provisionedField
            End Get
            Set
                Me.provisionedField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="nonNegativeInteger")>  _
        Public Property BeforeQuantity() As String
            Get
                Return Me.beforeQuantityField
            End Get
            Set
                Me.beforeQuantityField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="nonNegativeInteger")>  _
        Public Property Quantity() As String
            Get
                Return Me.quantityField
            End Get
            Set
                Me.quantityField = value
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
        Public Property EndDate() As String
            Get
                Return Me.endDateField
            End Get
            Set
                Me.endDateField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property EndTime() As String
            Get
                Return Me.endTimeField
            End Get
            Set
                Me.endTimeField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="integer")>  _
        Public Property Installment() As String
            Get
                Return Me.installmentField
            End Get
            Set
                Me.installmentField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="integer")>  _
        Public Property NumberOfInstallments() As String
            Get
                Return Me.numberOfInstallmentsField
            End Get
            Set
                Me.numberOfInstallmentsField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Billing() As GetAccountLedgersResponseLedgerDetailItemBilling
            Get
                Return Me.billingField
            End Get
            Set
                Me.billingField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Prorate() As GetAccountLedgersResponseLedgerDetailItemProrate
            Get
                Return Me.prorateField
            End Get
            Set
                Me.prorateField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("Component")>  _
        Public Property Component() As GetAccountLedgersResponseLedgerDetailItemComponent()
            Get
                Return Me.componentField
            End Get
            Set
                Me.componentField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://rennotor.com/enterprise/billing/csg/accounts")>  _
    Partial Public Class GetAccountLedgersResponseLedgerDetailItemBilling
        
        ''' <summary>
        ''' The billing period bounds are strings, while the discount is a Decimal.
        ''' </summary>
        Private fromDateField As String
        
        Private thruDateField As String
        
        ''' <summary>
        ''' The discount is written as 0 even when unset, since it has no Specified flag. A missing
        ''' element also reads back as 0.
        ''' </summary>
        Private discountField As Decimal
        
        Private discountDescriptionField As String
        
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
        Public Property Discount() As Decimal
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
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://rennotor.com/enterprise/billing/csg/accounts")>  _
    Partial Public Class GetAccountLedgersResponseLedgerDetailItemProrate
        
        ''' <summary>
        ''' Proration figures. Rates, daily rates and charges are Decimal, so currency values
        ''' round-trip exactly, while the end date and day counts are strings.
        ''' </summary>
        Private oldRateEndDateField As String
        
        ''' <summary>
        ''' The old and new rates are stored independently. None of these classes computes or checks
        ''' the daily rates or charges from them.
        ''' </summary>
        Private oldRateField As Decimal
        
        Private newRateField As Decimal
        
        Private dailyOldRateField As Decimal
        
        Private dailyNewRateField As Decimal
        
        ''' <summary>
        ''' Day counts are strings, so arithmetic against the Decimal daily rates needs an explicit
        ''' parse first.
        ''' </summary>
        Private oldRateDaysField As String
        
        Private newRateDaysField As String
        
        ''' <summary>
        ''' The old and new charges are non-nullable Decimals. Each is always written and reads as 0
        ''' when absent, so a zero charge and a missing one look the same.
        ''' </summary>
        Private oldChargeField As Decimal
        
        Private newChargeField As Decimal
        
        '''<remarks/>
        Public Property OldRateEndDate() As String
            Get
                Return Me.oldRateEndDateField
            End Get
            Set
                Me.oldRateEndDateField = value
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
    
End Namespace
