Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace WSRedemptionServiceRedeem
    
    ''' <summary>
    ''' Data type for one event inside a redemption reply. It is a separate type from the
    ''' RedeemedEvent in the status namespace because its XML namespace differs. Instances cannot be
    ''' passed between the two proxies, so copy them field by field.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://redemption-server.example/CouponRedemptionService/RedemptionService.asmx")>  _
    Public Class RedeemedEvent
        
        ''' <summary>
        ''' Every string member here is left Nothing when its element is absent from a reply, so
        ''' test for Nothing before calling string methods on it.
        ''' </summary>
        Private eventCodeField As String
        
        ''' <summary>
        ''' The title is held exactly as sent. This class does no trimming or length check, so
        ''' display code gets the raw text.
        ''' </summary>
        Private eventTitleField As String
        
        ''' <summary>
        ''' XmlSerializer writes a Char as its numeric character code, not as the character. If the
        ''' element is missing from a reply, the field stays Chr(0).
        ''' </summary>
        Private isRedeemedField As Char
        
        ''' <summary>
        ''' Date is a value type, so a missing element leaves Date.MinValue here rather than
        ''' Nothing.
        ''' </summary>
        Private transactionDateField As Date
        
        ''' <summary>
        ''' No XmlElement attribute is applied, so XmlSerializer names each element after its
        ''' property. Renaming EventCode or any sibling property changes what is written and read,
        ''' and the element would no longer match the service's.
        ''' </summary>
        Public Property EventCode() As String
            Get
                Return Me.eventCodeField
            End Get
            Set
                Me.eventCodeField = value
            End Set
        End Property
        
        Public Property EventTitle() As String
            Get
                Return Me.eventTitleField
            End Get
            Set
                Me.eventTitleField = value
            End Set
        End Property
        
        ''' <summary>
        ''' The setter takes any Char without checking it. This class places no limit on which
        ''' characters can appear here.
        ''' </summary>
        Public Property IsRedeemed() As Char
            Get
                Return Me.isRedeemedField
            End Get
            Set
                Me.isRedeemedField = value
            End Set
        End Property
        
        ''' <summary>
        ''' The Date is kept as XmlSerializer parsed it, including any time-of-day part. Code that
        ''' wants only the calendar day should take .Date itself.
        ''' </summary>
        Public Property TransactionDate() As Date
            Get
                Return Me.transactionDateField
            End Get
            Set
                Me.transactionDateField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Each response pairs the shared Result with an operation-specific payload. The two are
    ''' independent properties, and either one stays Nothing when its element is absent from the
    ''' reply.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://redemption-server.example/CouponRedemptionService/RedemptionService.asmx")>  _
    Public Class GiftCardRedemptionResponse
        
        ''' <summary>
        ''' All three response types declared here hold this same Result type, so outcome-handling
        ''' code can be shared across the redemption, lookup and coupon replies.
        ''' </summary>
        Private resultField As Result
        
        Private giftcardRedemptionResultField As GiftCardRedemptionResult
        
        Public Property Result() As Result
            Get
                Return Me.resultField
            End Get
            Set
                Me.resultField = value
            End Set
        End Property
        
        ''' <summary>
        ''' The element name comes from this property, so it is GiftcardRedemptionResult with a
        ''' lower-case c, unlike the type name. XmlSerializer matches names case-sensitively, so
        ''' changing the casing to match the type would leave the payload Nothing after
        ''' deserialization.
        ''' </summary>
        Public Property GiftcardRedemptionResult() As GiftCardRedemptionResult
            Get
                Return Me.giftcardRedemptionResultField
            End Get
            Set
                Me.giftcardRedemptionResultField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' A lookup payload of three strings. Each is Nothing when the reply omits it, and none is
    ''' checked or converted here.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://redemption-server.example/CouponRedemptionService/RedemptionService.asmx")>  _
    Public Class GiftCardLookupResult
        
        ''' <summary>
        ''' AccountId is kept as a String, so identifiers with leading zeros or letters pass through
        ''' unchanged.
        ''' </summary>
        Private accountIdField As String
        
        Private couponIdField As String
        
        ''' <summary>
        ''' This is free text from the service, and the class does not restrict it to fixed values.
        ''' Any comparison a caller makes depends on the exact text and casing the service returns.
        ''' </summary>
        Private couponOrGiftCardField As String
        
        Public Property AccountId() As String
            Get
                Return Me.accountIdField
            End Get
            Set
                Me.accountIdField = value
            End Set
        End Property
        
        Public Property CouponId() As String
            Get
                Return Me.couponIdField
            End Get
            Set
                Me.couponIdField = value
            End Set
        End Property
        
        Public Property CouponOrGiftCard() As String
            Get
                Return Me.couponOrGiftCardField
            End Get
            Set
                Me.couponOrGiftCardField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Same shape as GiftCardRedemptionResponse: a shared Result plus the lookup payload, each
    ''' possibly Nothing.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://redemption-server.example/CouponRedemptionService/RedemptionService.asmx")>  _
    Public Class GiftCardLookupResponse
        
        ''' <summary>
        ''' Nothing in this class sets this field, so a reply without a Result element leaves it
        ''' Nothing.
        ''' </summary>
        Private resultField As Result
        
        Private giftcardLookupResultField As GiftCardLookupResult
        
        Public Property Result() As Result
            Get
                Return Me.resultField
            End Get
            Set
                Me.resultField = value
            End Set
        End Property
        
        ''' <summary>
        ''' As with GiftcardRedemptionResult, the lower-case c in this property name sets the
        ''' element name, so it must stay as written.
        ''' </summary>
        Public Property GiftcardLookupResult() As GiftCardLookupResult
            Get
                Return Me.giftcardLookupResultField
            End Get
            Set
                Me.giftcardLookupResultField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Value-type members cannot signal absence. An AdjustmentAmount of 0 or a RedemptionDate of
    ''' Date.MinValue looks the same as a missing element.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://redemption-server.example/CouponRedemptionService/RedemptionService.asmx")>  _
    Public Class CouponRedemptionResult
        
        ''' <summary>
        ''' AccountId and CouponId repeat the names used in GiftCardLookupResult but belong to a
        ''' different type. To move values between the two, copy them; an object of one type cannot
        ''' be assigned to the other.
        ''' </summary>
        Private accountIdField As String
        
        Private couponIdField As String
        
        Private couponDescriptionField As String
        
        ''' <summary>
        ''' The element is named CSRID, all capitals, from the property name. The lower-case c in
        ''' the field name has no effect on the XML.
        ''' </summary>
        Private cSRIDField As String
        
        ''' <summary>
        ''' Serialized as a numeric character code, like RedeemedEvent.IsRedeemed. The value is
        ''' Chr(0) when the reply omits it.
        ''' </summary>
        Private redemptionStatusField As Char
        
        ''' <summary>
        ''' Decimal keeps the scale it was parsed with, so 5.00 from the service reads back and
        ''' prints as 5.00, not 5. Sums of these amounts carry no binary fraction error.
        ''' </summary>
        Private adjustmentAmountField As Decimal
        
        Private redemptionDateField As Date
        
        ''' <summary>
        ''' This is a String rather than a number, so a confirmation such as 000123 keeps its
        ''' leading zeros. Converting it to an integer would drop them.
        ''' </summary>
        Private confirmationNumberField As String
        
        Private confirmationMessageField As String
        
        ''' <summary>
        ''' Nothing in this class makes this message exclusive of ConfirmationMessage, so a reply
        ''' may set both or neither.
        ''' </summary>
        Private validationFailureMessageField As String
        
        ''' <summary>
        ''' The four CSR members are independent strings. A reply may fill some and omit others, and
        ''' each omitted one is Nothing.
        ''' </summary>
        Private cSRLocationField As String
        
        Private cSRRoleField As String
        
        Private cSRFirstNameField As String
        
        Private cSRLastNameField As String
        
        ''' <summary>
        ''' A missing list deserializes as Nothing rather than an empty array, so check it before
        ''' iterating.
        ''' </summary>
        Private redeemedEventsField() As RedeemedEvent
        
        Public Property AccountId() As String
            Get
                Return Me.accountIdField
            End Get
            Set
                Me.accountIdField = value
            End Set
        End Property
        
        Public Property CouponId() As String
            Get
                Return Me.couponIdField
            End Get
            Set
                Me.couponIdField = value
            End Set
        End Property
        
        Public Property CouponDescription() As String
            Get
                Return Me.couponDescriptionField
            End Get
            Set
                Me.couponDescriptionField = value
            End Set
        End Property
        
        Public Property CSRID() As String
            Get
                Return Me.cSRIDField
            End Get
            Set
                Me.cSRIDField = value
            End Set
        End Property
        
        Public Property RedemptionStatus() As Char
            Get
                Return Me.redemptionStatusField
            End Get
            Set
                Me.redemptionStatusField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Decimal is a value type, so the getter hands back a copy. Changing the returned value
        ''' does not change the stored amount; assign through the setter instead.
        ''' </summary>
        Public Property AdjustmentAmount() As Decimal
            Get
                Return Me.adjustmentAmountField
            End Get
            Set
                Me.adjustmentAmountField = value
            End Set
        End Property
        
        Public Property RedemptionDate() As Date
            Get
                Return Me.redemptionDateField
            End Get
            Set
                Me.redemptionDateField = value
            End Set
        End Property
        
        Public Property ConfirmationNumber() As String
            Get
                Return Me.confirmationNumberField
            End Get
            Set
                Me.confirmationNumberField = value
            End Set
        End Property
        
        Public Property ConfirmationMessage() As String
            Get
                Return Me.confirmationMessageField
            End Get
            Set
                Me.confirmationMessageField = value
            End Set
        End Property
        
        Public Property ValidationFailureMessage() As String
            Get
                Return Me.validationFailureMessageField
            End Get
            Set
                Me.validationFailureMessageField = value
            End Set
        End Property
        
        Public Property CSRLocation() As String
            Get
                Return Me.cSRLocationField
            End Get
            Set
                Me.cSRLocationField = value
            End Set
        End Property
        
        Public Property CSRRole() As String
            Get
                Return Me.cSRRoleField
            End Get
            Set
                Me.cSRRoleField = value
            End Set
        End Property
        
        Public Property CSRFirstName() As String
            Get
                Return Me.cSRFirstNameField
            End Get
            Set
                Me.cSRFirstNameField = value
            End Set
        End Property
        
        Public Property CSRLastName() As String
            Get
                Return Me.cSRLastNameField
            End Get
            Set
                Me.cSRLastNameField = value
            End Set
        End Property
        
        ''' <summary>
        ''' XmlSerializer writes this array as a RedeemedEvents wrapper element holding one
        ''' RedeemedEvent element per item. The getter returns the stored array itself, so changing
        ''' an item through it changes this object.
        ''' </summary>
        Public Property RedeemedEvents() As RedeemedEvent()
            Get
                Return Me.redeemedEventsField
            End Get
            Set
                Me.redeemedEventsField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Outcome plus the coupon payload. Read Result before relying on CouponRedemptionResult, which
    ''' may be Nothing.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://redemption-server.example/CouponRedemptionService/RedemptionService.asmx")>  _
    Public Class CouponRedemptionResponse
        
        Private resultField As Result
        
        Private couponRedemptionResultField As CouponRedemptionResult
        
        Public Property Result() As Result
            Get
                Return Me.resultField
            End Get
            Set
                Me.resultField = value
            End Set
        End Property
        
        ''' <summary>
        ''' This is the same object a caller receives from RedeemCouponCompletedEventArgs.Result
        ''' once that property's exception check has passed.
        ''' </summary>
        Public Property CouponRedemptionResult() As CouponRedemptionResult
            Get
                Return Me.couponRedemptionResultField
            End Get
            Set
                Me.couponRedemptionResultField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' XmlSerializer writes the inherited CouponRedemptionRequest members first, then these address
    ''' fields.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://redemption-server.example/CouponRedemptionService/RedemptionService.asmx")>  _
    Public Class GiftCardRedemptionRequest
        Inherits CouponRedemptionRequest
        
        ''' <summary>
        ''' Each address member left Nothing is omitted when the request is serialized, so unset
        ''' lines are simply not sent.
        ''' </summary>
        Private addressLine1Field As String
        
        ''' <summary>
        ''' AddressLine2 may stay Nothing for a one-line address. The element is then left out of
        ''' the request.
        ''' </summary>
        Private addressLine2Field As String
        
        Private cityField As String
        
        ''' <summary>
        ''' State takes any text. No abbreviation or length check happens here.
        ''' </summary>
        Private stateField As String
        
        ''' <summary>
        ''' This is a String so that a value such as 01234 keeps its leading zero, which a numeric
        ''' type would drop.
        ''' </summary>
        Private zipcodeField As String
        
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
        
        Public Property Zipcode() As String
            Get
                Return Me.zipcodeField
            End Get
            Set
                Me.zipcodeField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Typed wrapper around the raw results of an asynchronous RedeemCoupon call.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class RedeemCouponCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds the array passed to the constructor by reference. Nothing here copies it or checks
        ''' its length.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Friend, so only code in this assembly creates these. The results array is stored as
        ''' given and may hold nothing usable when the call failed or was cancelled.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' The base class keeps the exception, cancelled flag and user state.
            ' RaiseExceptionIfNecessary reads them, and the handler sees them as Error, Cancelled
            ' and UserState.
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' The CType below needs element 0 to be a CouponRedemptionResponse or Nothing. Any other
        ''' object throws InvalidCastException when Result is read.
        ''' </summary>
        Public ReadOnly Property Result() As CouponRedemptionResponse
            Get
                ' This must run before the array is indexed. It throws when the call was cancelled
                ' or failed, so a failed call never reaches results(0).
                Me.RaiseExceptionIfNecessary
                ' Element 0 is the SOAP method's return value.
                Return CType(Me.results(0),CouponRedemptionResponse)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Same pattern as RedeemCouponCompletedEventArgs, typed for the gift card lookup reply.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GiftCardLookupCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Same storage rule as RedeemCouponCompletedEventArgs: the array reference is kept as
        ''' passed.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As GiftCardLookupResponse
            Get
                ' When Error is set, this throws a TargetInvocationException wrapping it, and when
                ' the call was cancelled it throws InvalidOperationException. A handler should
                ' therefore check Error and Cancelled before reading Result.
                Me.RaiseExceptionIfNecessary
                ' A Nothing in element 0 is returned as Nothing, so even a call that did not fail
                ' can give a Nothing response the caller must test.
                Return CType(Me.results(0),GiftCardLookupResponse)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Same pattern as RedeemCouponCompletedEventArgs, typed for the gift card redemption reply.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class RedeemGiftCardCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As GiftCardRedemptionResponse
            Get
                ' The check runs on every read and the outcome is not cached, so each read of
                ' Result after a failed call throws again.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),GiftCardRedemptionResponse)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Same pattern as RedeemCouponCompletedEventArgs, typed for the customer address reply.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetCustomerAddressCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As CustomerAddressResponse
            Get
                Me.RaiseExceptionIfNecessary
                ' A reply element of another type fails here with InvalidCastException when Result
                ' is read, not earlier in the constructor, which only stores the array.
                Return CType(Me.results(0),CustomerAddressResponse)
            End Get
        End Property
    End Class
    
    
    ''' <summary>
    ''' XmlSerializer writes enum members by name, not by number. Renaming a member changes the text
    ''' sent, and a name in a reply that is not listed here makes deserialization throw.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://redemption-server.example/CouponRedemptionService/RedemptionService.asmx")>  _
    Public Enum ChannelType
        
        ''' <summary>
        ''' CSR has value 0, the default, so a field of this type that is never set holds CSR rather
        ''' than showing that no channel was chosen.
        ''' </summary>
        CSR
        
        ''' <summary>
        ''' DraviVio has value 1.
        ''' </summary>
        DraviVio
    End Enum
    
    ''' <summary>
    ''' Same order as the site's ResultReturnCodeCoupon, so the numeric copy into it keeps the
    ''' meaning.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://redemption-server.example/CouponRedemptionService/RedemptionService.asmx")>  _
    Public Enum ResultReturnCode
        
        ''' <summary>
        ''' Success has value 0, so a ResultReturnCode field that is never assigned reads as
        ''' Success.
        ''' </summary>
        Success
        
        NoDataFound
        
        InvalidXml
        
        ''' <summary>
        ''' BusinessRuleNotMet has value 3, and copying it with CInt into the site's enum yields 3
        ''' there too. Inserting or reordering members here would shift later values and break that
        ''' copy.
        ''' </summary>
        BusinessRuleNotMet
        
        Exception
        
        ''' <summary>
        ''' DatabaseError has value 5, the highest. A member added after it leaves the earlier
        ''' numbers unchanged.
        ''' </summary>
        DatabaseError
    End Enum
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://redemption-server.example/CouponRedemptionService/RedemptionService.asmx")>  _
    Public Enum ResultType
        
        ''' <summary>
        ''' Informational has value 0, so an unassigned ResultType reads as Informational.
        ''' </summary>
        Informational
        
        ''' <summary>
        ''' The brackets escape the Error keyword so VB accepts the name. The XML text is still
        ''' Error.
        ''' </summary>
        [Error]
    End Enum
    
    ''' <summary>
    ''' Handlers receive the sender and a typed args object. Reading e.Result throws if the call
    ''' failed or was cancelled, so test e.Error and e.Cancelled first.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub RedeemCouponCompletedEventHandler(ByVal sender As Object, ByVal e As RedeemCouponCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub GiftCardLookupCompletedEventHandler(ByVal sender As Object, ByVal e As GiftCardLookupCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub RedeemGiftCardCompletedEventHandler(ByVal sender As Object, ByVal e As RedeemGiftCardCompletedEventArgs)
    
    ''' <summary>
    ''' Each delegate is tied to its own CompletedEventArgs type, so a handler written for one
    ''' operation cannot be attached to another operation's event.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub GetCustomerAddressCompletedEventHandler(ByVal sender As Object, ByVal e As GetCustomerAddressCompletedEventArgs)
End Namespace
