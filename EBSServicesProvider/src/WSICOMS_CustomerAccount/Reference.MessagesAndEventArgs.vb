' Holds the request and response bodies exchanged with the accounts web service, plus the
' event-argument types that deliver results of asynchronous calls. Each request class carries an
' IcomsHeaderInfo ahead of its operation inputs, and each response class pairs a Result with its
' operation output. XmlSerializer maps their public properties to XML elements in the namespace
' named in every XmlType attribute. Each CompletedEventArgs class wraps the object array handed
' back when an asynchronous call finishes. Its Result property checks for error or cancellation
' before casting the first entry to the matching response type. The classes share no state; each
' instance only holds its own backing fields.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace WSICOMS_CustomerAccount
    
    ''' <summary>
    ''' Response body for a ping. AnonymousType:=true makes the serializer treat this as an unnamed
    ''' type, so the enclosing XML element name comes from where the message is used, not from the
    ''' class name. Child elements are qualified by the namespace given here. The same attribute set
    ''' is repeated on every message class below, so changing the namespace means changing it
    ''' everywhere consistently.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://rennotor.com/enterprise/billing/icoms/accounts")>  _
    Public Class PingResponse
        
        ''' <summary>
        ''' Backing field for Result. Under SerializableAttribute, runtime serialization stores the
        ''' private fields, while XmlSerializer reads the public properties. Renaming a field
        ''' therefore changes only the runtime form, not the XML.
        ''' </summary>
        Private resultField As Result
        
        ''' <summary>
        ''' Holds whatever text the service returns; nothing in this class parses or checks it.
        ''' </summary>
        Private returnValueField As String
        
        ''' <summary>
        ''' With no XmlElement attribute, the element name is the property name itself. Renaming
        ''' Result would rename the XML element and stop it matching the service's messages.
        ''' </summary>
        Public Property Result() As Result
            Get
                Return Me.resultField
            End Get
            Set
                Me.resultField = value
            End Set
        End Property
        
        ''' <summary>
        ''' A Nothing value is not written to the XML at all, because the serializer omits null
        ''' reference members that carry no nullable setting.
        ''' </summary>
        Public Property ReturnValue() As String
            Get
                Return Me.returnValueField
            End Get
            Set
                Me.returnValueField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Input for an account search: the header plus one AccountCriteria. Neither property is
    ''' checked here, so a Nothing criteria is simply omitted from the written XML.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://rennotor.com/enterprise/billing/icoms/accounts")>  _
    Public Class GetAccountsRequest
        
        ''' <summary>
        ''' Declared first so that, in declaration order, the header element precedes the
        ''' operation-specific members. The same pattern holds in every request class in this file.
        ''' </summary>
        Private icomsHeaderInfoField As IcomsHeaderInfo
        
        ''' <summary>
        ''' A single criteria object, not an array, so any multiple search terms must live inside
        ''' AccountCriteria itself.
        ''' </summary>
        Private criteriaField As AccountCriteria
        
        Public Property IcomsHeaderInfo() As IcomsHeaderInfo
            Get
                Return Me.icomsHeaderInfoField
            End Get
            Set
                Me.icomsHeaderInfoField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Property name becomes the element name Criteria, not the type name AccountCriteria.
        ''' </summary>
        Public Property Criteria() As AccountCriteria
            Get
                Return Me.criteriaField
            End Get
            Set
                Me.criteriaField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Output of an account search: the call outcome in Result and the found data in AccountInfo.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://rennotor.com/enterprise/billing/icoms/accounts")>  _
    Public Class GetAccountsResponse
        
        Private resultField As Result
        
        ''' <summary>
        ''' A single AccountResult rather than an array, so any list of matched accounts is held
        ''' inside that type.
        ''' </summary>
        Private accountInfoField As AccountResult
        
        Public Property Result() As Result
            Get
                Return Me.resultField
            End Get
            Set
                Me.resultField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Shares the name AccountInfo with GetAccountDetailsResponse but is a different type
        ''' (AccountResult rather than AccountDetailsResult). Code handling both responses therefore
        ''' cannot treat the two properties as one type.
        ''' </summary>
        Public Property AccountInfo() As AccountResult
            Get
                Return Me.accountInfoField
            End Get
            Set
                Me.accountInfoField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Update payload for one account, named by AccountId, with separate bill-to, account and
    ''' demographic sections. A section left Nothing is not written, so only the sections a caller
    ''' fills in reach the service.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://rennotor.com/enterprise/billing/icoms/accounts")>  _
    Public Class UpdateAccountRequest
        
        Private icomsHeaderInfoField As IcomsHeaderInfo
        
        ''' <summary>
        ''' String key of the account to change; no format or emptiness check is made here.
        ''' </summary>
        Private accountIdField As String
        
        ''' <summary>
        ''' Boolean is a value type, so this starts as False. With no CleanseAddressSpecified
        ''' companion in this class, the serializer writes it on every request. A caller that never
        ''' sets it sends an explicit False rather than leaving the flag out.
        ''' </summary>
        Private cleanseAddressField As Boolean
        
        Private billToDetailsField As BillToDetails
        
        Private accountDetailsField As AccountDetails
        
        Private customerDemographicsField As CustomerDemographics
        
        Public Property IcomsHeaderInfo() As IcomsHeaderInfo
            Get
                Return Me.icomsHeaderInfoField
            End Get
            Set
                Me.icomsHeaderInfoField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Spelled AccountId here; AddAccountRequest uses AccountID, and since element names follow
        ''' property names the two requests send differently cased elements.
        ''' </summary>
        Public Property AccountId() As String
            Get
                Return Me.accountIdField
            End Get
            Set
                Me.accountIdField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Only stores the flag to be sent; this class performs no address handling of its own.
        ''' </summary>
        Public Property CleanseAddress() As Boolean
            Get
                Return Me.cleanseAddressField
            End Get
            Set
                Me.cleanseAddressField = value
            End Set
        End Property
        
        ''' <summary>
        ''' The request sends one BillToDetails, yet UpdateAccountResponse returns an array of
        ''' BillToDetailsReturn. The two sides therefore do not line up one object to one object.
        ''' </summary>
        Public Property BillToDetails() As BillToDetails
            Get
                Return Me.billToDetailsField
            End Get
            Set
                Me.billToDetailsField = value
            End Set
        End Property
        
        Public Property AccountDetails() As AccountDetails
            Get
                Return Me.accountDetailsField
            End Get
            Set
                Me.accountDetailsField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Null-omitted like the other sections: leaving it Nothing sends no demographics element.
        ''' </summary>
        Public Property CustomerDemographics() As CustomerDemographics
            Get
                Return Me.customerDemographicsField
            End Get
            Set
                Me.customerDemographicsField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Result of an update. Alongside the Result it carries one return object per section type sent
    ''' in UpdateAccountRequest, with the bill-to part as an array.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://rennotor.com/enterprise/billing/icoms/accounts")>  _
    Public Class UpdateAccountResponse
        
        Private resultField As Result
        
        ''' <summary>
        ''' Array field; the matching property below controls how its entries are laid out in XML.
        ''' </summary>
        Private billToDetailsReturnField() As BillToDetailsReturn
        
        Private accountDetailsReturnField As AccountDetailsReturn
        
        Private customerDemographicsReturnField As CustomerDemographicsReturn
        
        Public Property Result() As Result
            Get
                Return Me.resultField
            End Get
            Set
                Me.resultField = value
            End Set
        End Property
        
        ''' <summary>
        ''' XmlElement on an array makes the serializer write each entry as a sibling
        ''' BillToDetailsReturn element, with no wrapping container. For example, a three-entry
        ''' array produces three consecutive BillToDetailsReturn elements, and reading them back
        ''' rebuilds a three-entry array. A Nothing array writes no such elements.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("BillToDetailsReturn")>  _
        Public Property BillToDetailsReturn() As BillToDetailsReturn()
            Get
                Return Me.billToDetailsReturnField
            End Get
            Set
                Me.billToDetailsReturnField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Single object, unlike the bill-to array above, so only one account-details return is
        ''' expected per response.
        ''' </summary>
        Public Property AccountDetailsReturn() As AccountDetailsReturn
            Get
                Return Me.accountDetailsReturnField
            End Get
            Set
                Me.accountDetailsReturnField = value
            End Set
        End Property
        
        Public Property CustomerDemographicsReturn() As CustomerDemographicsReturn
            Get
                Return Me.customerDemographicsReturnField
            End Get
            Set
                Me.customerDemographicsReturnField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Request for the statements of the account in AccountId, together with a list of service code
    ''' strings.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://rennotor.com/enterprise/billing/icoms/accounts")>  _
    Public Class GetAccountStatementsAllRequest
        
        Private icomsHeaderInfoField As IcomsHeaderInfo
        
        Private accountIdField As String
        
        ''' <summary>
        ''' Array of plain strings; order is kept when written because entries are emitted in index
        ''' order.
        ''' </summary>
        Private iNL00165_ServiceCodesField() As String
        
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
        
        ''' <summary>
        ''' Each code becomes its own INL00165_ServiceCodes element. Two codes yield two sibling
        ''' elements, and Nothing writes none. The element name must stay exactly as given, odd name
        ''' included, to match the message layout.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("INL00165_ServiceCodes")>  _
        Public Property INL00165_ServiceCodes() As String()
            Get
                Return Me.iNL00165_ServiceCodesField
            End Get
            Set
                Me.iNL00165_ServiceCodesField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Result plus one AccountStatementAllResult; any per-statement list lives inside that type.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://rennotor.com/enterprise/billing/icoms/accounts")>  _
    Public Class GetAccountStatementsAllResponse
        
        Private resultField As Result
        
        ''' <summary>
        ''' Property name AccountStatementAllInfo is the element name, so it must not be shortened
        ''' to match the type name.
        ''' </summary>
        Private accountStatementAllInfoField As AccountStatementAllResult
        
        Public Property Result() As Result
            Get
                Return Me.resultField
            End Get
            Set
                Me.resultField = value
            End Set
        End Property
        
        Public Property AccountStatementAllInfo() As AccountStatementAllResult
            Get
                Return Me.accountStatementAllInfoField
            End Get
            Set
                Me.accountStatementAllInfoField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Lookup of one account's details. Members are declared header, filters, then AccountId, and
    ''' the serializer writes them in that order. Reordering the properties would change the XML
    ''' sequence the service receives.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://rennotor.com/enterprise/billing/icoms/accounts")>  _
    Public Class GetAccountDetailsRequest
        
        Private icomsHeaderInfoField As IcomsHeaderInfo
        
        ''' <summary>
        ''' Single SearchFilters object; Nothing leaves the filter element out of the request.
        ''' </summary>
        Private searchFiltersField As SearchFilters
        
        ''' <summary>
        ''' Declared after SearchFilters, unlike the other requests where AccountId follows the
        ''' header directly.
        ''' </summary>
        Private accountIdField As String
        
        Public Property IcomsHeaderInfo() As IcomsHeaderInfo
            Get
                Return Me.icomsHeaderInfoField
            End Get
            Set
                Me.icomsHeaderInfoField = value
            End Set
        End Property
        
        Public Property SearchFilters() As SearchFilters
            Get
                Return Me.searchFiltersField
            End Get
            Set
                Me.searchFiltersField = value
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
    End Class
    
    ''' <summary>
    ''' Response for the details lookup: Result and an AccountDetailsResult.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://rennotor.com/enterprise/billing/icoms/accounts")>  _
    Public Class GetAccountDetailsResponse
        
        Private resultField As Result
        
        ''' <summary>
        ''' Typed AccountDetailsResult, distinct from the AccountResult used under the same property
        ''' name in GetAccountsResponse.
        ''' </summary>
        Private accountInfoField As AccountDetailsResult
        
        Public Property Result() As Result
            Get
                Return Me.resultField
            End Get
            Set
                Me.resultField = value
            End Set
        End Property
        
        Public Property AccountInfo() As AccountDetailsResult
            Get
                Return Me.accountInfoField
            End Get
            Set
                Me.accountInfoField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Carries a batch of EFTPayment entries in a single call. AddEFTPaymentResponse answers with
    ''' an array of EFTPaymentSingleResult under the same element name.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://rennotor.com/enterprise/billing/icoms/accounts")>  _
    Public Class AddEFTPaymentRequest
        
        Private icomsHeaderInfoField As IcomsHeaderInfo
        
        ''' <summary>
        ''' Array so several EFT payments can be submitted together; an empty array writes no
        ''' EFTPayment elements.
        ''' </summary>
        Private eFTPaymentField() As EFTPayment
        
        Public Property IcomsHeaderInfo() As IcomsHeaderInfo
            Get
                Return Me.icomsHeaderInfoField
            End Get
            Set
                Me.icomsHeaderInfoField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Entries are written as repeated EFTPayment siblings. For example, two payments produce
        ''' two EFTPayment elements directly under the request.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("EFTPayment")>  _
        Public Property EFTPayment() As EFTPayment()
            Get
                Return Me.eFTPaymentField
            End Get
            Set
                Me.eFTPaymentField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Outcome of an EFT payment batch: an overall Result plus one EFTPaymentSingleResult array.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://rennotor.com/enterprise/billing/icoms/accounts")>  _
    Public Class AddEFTPaymentResponse
        
        Private resultField As Result
        
        Private eFTPaymentField() As EFTPaymentSingleResult
        
        Public Property Result() As Result
            Get
                Return Me.resultField
            End Get
            Set
                Me.resultField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Reuses the element name EFTPayment but with the result type. The same element name
        ''' therefore maps to EFTPayment on the way out and EFTPaymentSingleResult on the way back.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("EFTPayment")>  _
        Public Property EFTPayment() As EFTPaymentSingleResult()
            Get
                Return Me.eFTPaymentField
            End Get
            Set
                Me.eFTPaymentField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Card counterpart of AddEFTPaymentRequest: header plus an array of CardPayment entries.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://rennotor.com/enterprise/billing/icoms/accounts")>  _
    Public Class AddCardPaymentRequest
        
        Private icomsHeaderInfoField As IcomsHeaderInfo
        
        Private cardPaymentField() As CardPayment
        
        Public Property IcomsHeaderInfo() As IcomsHeaderInfo
            Get
                Return Me.icomsHeaderInfoField
            End Get
            Set
                Me.icomsHeaderInfoField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Each CardPayment entry becomes a sibling CardPayment element, with no wrapper.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("CardPayment")>  _
        Public Property CardPayment() As CardPayment()
            Get
                Return Me.cardPaymentField
            End Get
            Set
                Me.cardPaymentField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Overall Result plus an array of CardPaymentSingleResult, returned under the element name
    ''' CardPayment.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://rennotor.com/enterprise/billing/icoms/accounts")>  _
    Public Class AddCardPaymentResponse
        
        Private resultField As Result
        
        Private cardPaymentField() As CardPaymentSingleResult
        
        Public Property Result() As Result
            Get
                Return Me.resultField
            End Get
            Set
                Me.resultField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Element name matches the request's CardPayment while the element type differs; renaming
        ''' either side alone would break reading the response.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("CardPayment")>  _
        Public Property CardPayment() As CardPaymentSingleResult()
            Get
                Return Me.cardPaymentField
            End Get
            Set
                Me.cardPaymentField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Batch of service price changes, each a ServicePriceUpdate entry.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://rennotor.com/enterprise/billing/icoms/accounts")>  _
    Public Class UpdateAccountServicePriceRequest
        
        Private icomsHeaderInfoField As IcomsHeaderInfo
        
        Private servicePriceUpdateField() As ServicePriceUpdate
        
        Public Property IcomsHeaderInfo() As IcomsHeaderInfo
            Get
                Return Me.icomsHeaderInfoField
            End Get
            Set
                Me.icomsHeaderInfoField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Entries written as repeated ServicePriceUpdate elements in array order.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("ServicePriceUpdate")>  _
        Public Property ServicePriceUpdate() As ServicePriceUpdate()
            Get
                Return Me.servicePriceUpdateField
            End Get
            Set
                Me.servicePriceUpdateField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Overall Result plus an array of ServicesResult entries.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://rennotor.com/enterprise/billing/icoms/accounts")>  _
    Public Class UpdateAccountServicePriceResponse
        
        Private resultField As Result
        
        Private servicePriceUpdateResultField() As ServicesResult
        
        Public Property Result() As Result
            Get
                Return Me.resultField
            End Get
            Set
                Me.resultField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Element name ServicePriceUpdateResult differs from both the property type ServicesResult
        ''' and the request's ServicePriceUpdate. The explicit attribute is what ties the array to
        ''' that name.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("ServicePriceUpdateResult")>  _
        Public Property ServicePriceUpdateResult() As ServicesResult()
            Get
                Return Me.servicePriceUpdateResultField
            End Get
            Set
                Me.servicePriceUpdateResultField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Creation request for an account: header, the new AccountID, a SiteId, and the account and
    ''' demographic sections.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://rennotor.com/enterprise/billing/icoms/accounts")>  _
    Public Class AddAccountRequest
        
        Private icomsHeaderInfoField As IcomsHeaderInfo
        
        ''' <summary>
        ''' Spelled AccountID with capital ID, so the XML element is AccountID. AddAccountResponse
        ''' returns it as AccountId, and the casing must not be unified without matching the
        ''' service.
        ''' </summary>
        Private accountIDField As String
        
        ''' <summary>
        ''' Same SiteId type is echoed back in AddAccountResponse.
        ''' </summary>
        Private siteIdField As SiteId
        
        Private accountDetailsField As AccountDetails
        
        Private customerDemographicsField As CustomerDemographics
        
        Public Property IcomsHeaderInfo() As IcomsHeaderInfo
            Get
                Return Me.icomsHeaderInfoField
            End Get
            Set
                Me.icomsHeaderInfoField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Case differs from the backing field only in Visual Basic naming; the property name alone
        ''' decides the XML element name.
        ''' </summary>
        Public Property AccountID() As String
            Get
                Return Me.accountIDField
            End Get
            Set
                Me.accountIDField = value
            End Set
        End Property
        
        Public Property SiteId() As SiteId
            Get
                Return Me.siteIdField
            End Get
            Set
                Me.siteIdField = value
            End Set
        End Property
        
        Public Property AccountDetails() As AccountDetails
            Get
                Return Me.accountDetailsField
            End Get
            Set
                Me.accountDetailsField = value
            End Set
        End Property
        
        Public Property CustomerDemographics() As CustomerDemographics
            Get
                Return Me.customerDemographicsField
            End Get
            Set
                Me.customerDemographicsField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Reply to account creation: Result plus the SiteId and AccountId the service reports.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://rennotor.com/enterprise/billing/icoms/accounts")>  _
    Public Class AddAccountResponse
        
        Private resultField As Result
        
        ''' <summary>
        ''' SiteId returned by the service; it may be compared with the one sent in
        ''' AddAccountRequest.
        ''' </summary>
        Private siteIdField As SiteId
        
        ''' <summary>
        ''' Returned as AccountId, spelled differently from the request's AccountID element.
        ''' </summary>
        Private accountIdField As String
        
        Public Property Result() As Result
            Get
                Return Me.resultField
            End Get
            Set
                Me.resultField = value
            End Set
        End Property
        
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
    End Class
    
    ''' <summary>
    ''' Request holding an array of DeleteCardPayment entries to remove.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://rennotor.com/enterprise/billing/icoms/accounts")>  _
    Public Class DeleteRecurringPaymentRequest
        
        Private icomsHeaderInfoField As IcomsHeaderInfo
        
        Private paymentField() As DeleteCardPayment
        
        Public Property IcomsHeaderInfo() As IcomsHeaderInfo
            Get
                Return Me.icomsHeaderInfoField
            End Get
            Set
                Me.icomsHeaderInfoField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Entries are written as repeated Payment elements, not DeleteCardPayment: the attribute
        ''' name, not the type, sets the element name.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("Payment")>  _
        Public Property Payment() As DeleteCardPayment()
            Get
                Return Me.paymentField
            End Get
            Set
                Me.paymentField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Paired with DeleteRecurringPaymentRequest despite the extra Card in its name.
    ''' DeleteRecurringPaymentCompletedEventArgs.Result returns this type.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://rennotor.com/enterprise/billing/icoms/accounts")>  _
    Public Class DeleteRecurringCardPaymentResponse
        
        Private resultField As Result
        
        Private deleteRecurringPaymentSingleResultField() As DeleteRecurringPaymentSingleResult
        
        Public Property Result() As Result
            Get
                Return Me.resultField
            End Get
            Set
                Me.resultField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Each entry is read from a DeleteRecurringPaymentSingleResult element, with several
        ''' entries appearing as consecutive siblings.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("DeleteRecurringPaymentSingleResult")>  _
        Public Property DeleteRecurringPaymentSingleResult() As DeleteRecurringPaymentSingleResult()
            Get
                Return Me.deleteRecurringPaymentSingleResultField
            End Get
            Set
                Me.deleteRecurringPaymentSingleResultField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Verification request sending an AccountId and a PIN as plain string properties.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://rennotor.com/enterprise/billing/icoms/accounts")>  _
    Public Class GetCPNIVerificationRequest
        
        Private icomsHeaderInfoField As IcomsHeaderInfo
        
        Private accountIdField As String
        
        ''' <summary>
        ''' PIN is held and serialized as ordinary text, like the other string members, both in XML
        ''' and under SerializableAttribute.
        ''' </summary>
        Private pINField As String
        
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
    ''' Reply to the PIN check: Result plus a Boolean Verified flag.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://rennotor.com/enterprise/billing/icoms/accounts")>  _
    Public Class GetCPNIVerificationResponse
        
        Private resultField As Result
        
        ''' <summary>
        ''' Non-nullable Boolean, so it reads as False both when the service says False and when the
        ''' element is absent.
        ''' </summary>
        Private verifiedField As Boolean
        
        Public Property Result() As Result
            Get
                Return Me.resultField
            End Get
            Set
                Me.resultField = value
            End Set
        End Property
        
        ''' <summary>
        ''' A False value alone does not tell a failed check from a missing element, so Result needs
        ''' reading alongside it.
        ''' </summary>
        Public Property Verified() As Boolean
            Get
                Return Me.verifiedField
            End Get
            Set
                Me.verifiedField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Verification request for AccountId with an array of Verify entries.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://rennotor.com/enterprise/billing/icoms/accounts")>  _
    Public Class GetVerificationRequest
        
        Private icomsHeaderInfoField As IcomsHeaderInfo
        
        Private accountIdField As String
        
        Private verifyField() As Verify
        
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
        
        ''' <summary>
        ''' Each Verify entry is written as its own Verify element, in array order.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("Verify")>  _
        Public Property Verify() As Verify()
            Get
                Return Me.verifyField
            End Get
            Set
                Me.verifyField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Reply carrying an overall Result and an array of VerifyResult entries.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://rennotor.com/enterprise/billing/icoms/accounts")>  _
    Public Class GetVerificationResponse
        
        Private resultField As Result
        
        Private verifyResultField() As VerifyResult
        
        Public Property Result() As Result
            Get
                Return Me.resultField
            End Get
            Set
                Me.resultField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Entries read from repeated VerifyResult elements; no CompletedEventArgs type in this
        ''' file returns GetVerificationResponse.
        ''' </summary>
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
    
    ''' <summary>
    ''' Hands the outcome of an asynchronous ping to a completion handler. The base
    ''' AsyncCompletedEventArgs keeps Error, Cancelled and UserState, while this class adds the
    ''' typed Result.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class PingCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Object array from the completed call, with the response expected at index 0. Nothing in
        ''' this class writes to it after construction.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Friend, so only code in this assembly creates these. The array reference is stored as
        ''' passed, so later changes to that array by its owner would show through Result.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As PingResponse
            Get
                ' RaiseExceptionIfNecessary throws a TargetInvocationException wrapping Error when
                ' the call failed, or an InvalidOperationException when it was cancelled. Reading
                ' Result in those cases throws rather than returning Nothing, so handlers should
                ' test Error and Cancelled first.
                Me.RaiseExceptionIfNecessary
                ' CType is a checked cast: a Nothing entry comes back as Nothing, and an entry of
                ' another type raises InvalidCastException.
                Return CType(Me.results(0),PingResponse)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion arguments for an asynchronous account search, typed to GetAccountsResponse.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class GetAccountsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As GetAccountsResponse
            Get
                ' Same guard as the ping arguments: an error or cancellation throws here before
                ' any cast happens.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),GetAccountsResponse)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion arguments for an asynchronous account update, typed to UpdateAccountResponse.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class UpdateAccountCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As UpdateAccountResponse
            Get
                ' Throws on failure or cancellation; only a successful call reaches the cast on
                ' the next line.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),UpdateAccountResponse)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion arguments for the all-statements call, returning GetAccountStatementsAllResponse.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class GetAccountStatementsAllCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As GetAccountStatementsAllResponse
            Get
                Me.RaiseExceptionIfNecessary
                ' Casts index 0 of the stored array, the single slot that every Result property in
                ' this file reads.
                Return CType(Me.results(0),GetAccountStatementsAllResponse)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion arguments for the account details lookup, typed to GetAccountDetailsResponse.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class GetAccountDetailsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' Read-only, and it re-runs the error check and the cast on every access rather than
        ''' caching the value.
        ''' </summary>
        Public ReadOnly Property Result() As GetAccountDetailsResponse
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),GetAccountDetailsResponse)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion arguments for an EFT payment batch, typed to AddEFTPaymentResponse.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class AddEFTPaymentCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' Exposes the whole batch response; per-payment outcomes sit in its EFTPayment array.
        ''' </summary>
        Public ReadOnly Property Result() As AddEFTPaymentResponse
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),AddEFTPaymentResponse)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion arguments for a card payment batch, typed to AddCardPaymentResponse.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class AddCardPaymentCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As AddCardPaymentResponse
            Get
                Me.RaiseExceptionIfNecessary
                ' An InvalidCastException here means index 0 held something other than
                ' AddCardPaymentResponse.
                Return CType(Me.results(0),AddCardPaymentResponse)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion arguments for the service price update, typed to
    ''' UpdateAccountServicePriceResponse.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class UpdateAccountServicePriceCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As UpdateAccountServicePriceResponse
            Get
                ' Cancellation surfaces as InvalidOperationException from this call, not as a
                ' Nothing result.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),UpdateAccountServicePriceResponse)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion arguments for account creation, typed to AddAccountResponse.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class AddAccountCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As AddAccountResponse
            Get
                Me.RaiseExceptionIfNecessary
                ' Returns the response carrying the SiteId and AccountId reported for the new
                ' account.
                Return CType(Me.results(0),AddAccountResponse)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion arguments for deleting recurring payments. The class is named without Card, but
    ''' its Result is DeleteRecurringCardPaymentResponse.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class DeleteRecurringPaymentCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' The type named here is what links the delete request in this file to its card-named
        ''' response class.
        ''' </summary>
        Public ReadOnly Property Result() As DeleteRecurringCardPaymentResponse
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),DeleteRecurringCardPaymentResponse)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion arguments for the PIN verification call, typed to GetCPNIVerificationResponse.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class GetCPNIVerificationCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' After the error check, returns the response whose Verified flag should be read together
        ''' with its Result.
        ''' </summary>
        Public ReadOnly Property Result() As GetCPNIVerificationResponse
            Get
                Me.RaiseExceptionIfNecessary
                ' Same cast pattern as every Result property above: entry 0 of the stored array,
                ' converted with CType.
                Return CType(Me.results(0),GetCPNIVerificationResponse)
            End Get
        End Property
    End Class
    
End Namespace
