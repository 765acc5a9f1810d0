' Defines the XML message classes for submitting card and EFT payments to a SOAP payment service,
' plus the event-argument classes that carry their asynchronous results. A caller builds an
' AddCardPaymentRequest or AddEFTPaymentRequest holding a header and one or more payment entries.
' The XML serializer writes that object as elements in the payments namespace. The reply comes
' back as the matching response, holding a Result and per-payment entries. Each completed-event
' class keeps the raw result array from an asynchronous call and exposes its first element as the
' typed response. Strict typing is off for this file, so implicit narrowing conversions compile
' without error.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace WSCSG_Payment
    
    ''' <summary>
    ''' One payment entry in a card request. Unlike the other classes here, it maps to a named
    ''' rather than anonymous XML type in the payments namespace, and AddCardPaymentRequest carries
    ''' it as repeated Payment elements. A string or object member left as Nothing is omitted from
    ''' the XML rather than written as an empty element.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://provider.example/enterprise/billing/csg/payments")>  _
    Public Class CardPaymentRequest
        
        ''' <summary>
        ''' Header for this single payment. AddCardPaymentRequest has its own header at the batch
        ''' level, and the two properties are set separately by the caller.
        ''' </summary>
        Private csgHeaderInfoField As CsgHeaderInfo
        
        Private accountIdField As String
        
        Private batchField As String
        
        Private pINField As String
        
        Private sourceField As String
        
        ''' <summary>
        ''' The property name starts in lower case, and no element name is given, so the XML element
        ''' is written as eCommerceIdentifier with that exact casing. Renaming the property would
        ''' change the wire format.
        ''' </summary>
        Private eCommerceIdentifierField As CardPaymentRequestECommerceIdentifier
        
        ''' <summary>
        ''' Nested card details. The class below is anonymous, so it only ever appears as this
        ''' CreditCard child element.
        ''' </summary>
        Private creditCardField As CardPaymentRequestCreditCard
        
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
        Public Property Batch() As String
            Get
                Return Me.batchField
            End Get
            Set
                Me.batchField = value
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
        Public Property Source() As String
            Get
                Return Me.sourceField
            End Get
            Set
                Me.sourceField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property eCommerceIdentifier() As CardPaymentRequestECommerceIdentifier
            Get
                Return Me.eCommerceIdentifierField
            End Get
            Set
                Me.eCommerceIdentifierField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property CreditCard() As CardPaymentRequestCreditCard
            Get
                Return Me.creditCardField
            End Get
            Set
                Me.creditCardField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://provider.example/enterprise/billing/csg/payments")>  _
    Public Class CardPaymentRequestCreditCard
        
        ''' <summary>
        ''' Card details inside one CardPaymentRequest. Every member is written as a child element
        ''' of CreditCard in declaration order.
        ''' </summary>
        Private typeField As CardPaymentRequestCreditCardType
        
        Private numberField As String
        
        Private securityCodeField As String
        
        ''' <summary>
        ''' Boolean and Decimal members have no companion Specified flag, so the serializer always
        ''' writes them. An override never set goes out as false, and an amount never set goes out
        ''' as 0.
        ''' </summary>
        Private securityCodeOverrideField As Boolean
        
        ''' <summary>
        ''' Kept as a string and passed through verbatim: no date parsing or format check happens
        ''' here.
        ''' </summary>
        Private expirationDateField As String
        
        ''' <summary>
        ''' Decimal keeps exact fractional values. For example, 19.99 is written as 19.99 with no
        ''' floating-point rounding.
        ''' </summary>
        Private amountField As Decimal
        
        '''<remarks/>
        Public Property Type() As CardPaymentRequestCreditCardType
            Get
                Return Me.typeField
            End Get
            Set
                Me.typeField = value
            End Set
        End Property
        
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
        Public Property SecurityCode() As String
            Get
                Return Me.securityCodeField
            End Get
            Set
                Me.securityCodeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property SecurityCodeOverride() As Boolean
            Get
                Return Me.securityCodeOverrideField
            End Get
            Set
                Me.securityCodeOverrideField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ExpirationDate() As String
            Get
                Return Me.expirationDateField
            End Get
            Set
                Me.expirationDateField = value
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
    End Class
    
    '''<remarks/>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://provider.example/enterprise/billing/csg/payments")>  _
    Public Class AddCardPaymentRequest
        
        ''' <summary>
        ''' Top-level body for a card payment call: one batch header plus the payment entries.
        ''' </summary>
        Private csgHeaderInfoField As CsgHeaderInfo
        
        ''' <summary>
        ''' Serialized as repeated Payment elements directly under the request, with no wrapping
        ''' array element. An array of three entries gives three sibling Payment elements, while
        ''' Nothing or an empty array gives none.
        ''' </summary>
        Private paymentField() As CardPaymentRequest
        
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
        <System.Xml.Serialization.XmlElementAttribute("Payment")>  _
        Public Property Payment() As CardPaymentRequest()
            Get
                Return Me.paymentField
            End Get
            Set
                Me.paymentField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://provider.example/enterprise/billing/csg/payments")>  _
    Public Class AddCardPaymentResponse
        
        ''' <summary>
        ''' Reply to AddCardPaymentRequest: an overall Result plus per-payment entries.
        ''' </summary>
        Private resultField As Result
        
        ''' <summary>
        ''' Read from the reply's repeated Payment elements, in the same unwrapped form the request
        ''' uses.
        ''' </summary>
        Private paymentField() As CardPaymentResponse
        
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
        <System.Xml.Serialization.XmlElementAttribute("Payment")>  _
        Public Property Payment() As CardPaymentResponse()
            Get
                Return Me.paymentField
            End Get
            Set
                Me.paymentField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://provider.example/enterprise/billing/csg/payments")>  _
    Public Class AddEFTPaymentRequest
        
        ''' <summary>
        ''' EFT counterpart of AddCardPaymentRequest, with the same header-plus-payments layout.
        ''' </summary>
        Private csgHeaderInfoField As CsgHeaderInfo
        
        ''' <summary>
        ''' Written as unwrapped repeated Payment elements, one per array entry.
        ''' </summary>
        Private paymentField() As EFTPaymentRequest
        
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
        <System.Xml.Serialization.XmlElementAttribute("Payment")>  _
        Public Property Payment() As EFTPaymentRequest()
            Get
                Return Me.paymentField
            End Get
            Set
                Me.paymentField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://provider.example/enterprise/billing/csg/payments")>  _
    Public Class AddEFTPaymentResponse
        
        ''' <summary>
        ''' Reply to AddEFTPaymentRequest, shaped like the card response.
        ''' </summary>
        Private resultField As Result
        
        Private paymentField() As EFTPaymentResponse
        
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
        <System.Xml.Serialization.XmlElementAttribute("Payment")>  _
        Public Property Payment() As EFTPaymentResponse()
            Get
                Return Me.paymentField
            End Get
            Set
                Me.paymentField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class AddCardPaymentCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds the whole result array from the asynchronous SOAP call. Only index 0 is read, and
        ''' that is where the response object sits.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Declared Friend, so only code in this assembly can create it. The exception, cancelled
        ''' flag and userState go to the base class, which later decides whether Result may be read.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As AddCardPaymentResponse
            Get
                ' Throws before results is touched when the call failed or was cancelled. A
                ' failure raises a TargetInvocationException wrapping the error, and a cancel
                ' raises an InvalidOperationException, so the cast below is never reached in those
                ' cases.
                Me.RaiseExceptionIfNecessary
                ' If index 0 is Nothing, the property returns Nothing. An object of any other type
                ' fails here with InvalidCastException.
                Return CType(Me.results(0),AddCardPaymentResponse)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class AddEFTPaymentCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Same layout as the card version: the raw result array, of which only index 0 is used.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As AddEFTPaymentResponse
            Get
                ' Throws for a failed or cancelled call before the cast, exactly as in
                ' AddCardPaymentCompletedEventArgs.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),AddEFTPaymentResponse)
            End Get
        End Property
    End Class
End Namespace
