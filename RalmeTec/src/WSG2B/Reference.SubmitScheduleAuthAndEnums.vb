' Holds the request and response message shapes for order submission, install scheduling and
' customer authentication, the completion-argument classes that hand asynchronous call results to
' handlers, and the enumerations whose member names travel as XML text. Each message class is a
' set of plain properties over private fields that XmlSerializer reads and writes: array
' properties become repeated sibling elements, properties marked as attributes become attributes
' on the message element, and the rest become child elements. Completion arguments keep a results
' array and expose its first slot, cast to the matching response type, only after checking for an
' error or cancellation.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace WSG2B
    
    ''' <summary>
    ''' Request body for order submission. AnonymousType makes the serializer treat this class as
    ''' the content of one element rather than as a reusable named schema type, and the Namespace
    ''' given here is the one every child element is written under, so it must match the schema the
    ''' other side expects. Serializable also allows runtime serialization of the private fields
    ''' below.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.go2broadband.com/V4.1")>  _
    Public Class SubmitOrder
        
        ''' <summary>
        ''' Each entry is written as its own OfferOrder element with no wrapping container element;
        ''' a Nothing array writes no OfferOrder elements at all.
        ''' </summary>
        Private offerOrderField() As OfferOrderType
        
        ''' <summary>
        ''' Follows the same unwrapped repetition as OfferOrder, one Discount element per array
        ''' entry.
        ''' </summary>
        Private discountField() As DiscountOrderType
        
        ''' <summary>
        ''' Reference-typed members like this string are left out of the message when Nothing, so an
        ''' unset name simply produces no FirstName element rather than an empty one.
        ''' </summary>
        Private firstNameField As String
        
        Private lastNameField As String
        
        ''' <summary>
        ''' Stored exactly as given; nothing in this class checks the digits or the format of either
        ''' phone value.
        ''' </summary>
        Private serviceAddressPhoneField As String
        
        Private contactPhoneField As String
        
        Private emailField As String
        
        Private contactInstructionsField As String
        
        ''' <summary>
        ''' Written as a nested child element built from CreditCardType's own members; Nothing omits
        ''' the whole element.
        ''' </summary>
        Private creditCardField As CreditCardType
        
        ''' <summary>
        ''' Serialized as a nested element like CreditCard and omitted when Nothing.
        ''' </summary>
        Private shippingAddressField As UnparsedUSAddressType
        
        ''' <summary>
        ''' Free text with no length or content check in this class.
        ''' </summary>
        Private additionalInfoField As String
        
        ''' <summary>
        ''' Unwrapped array again: three entries give three sibling CustomerHardware elements.
        ''' </summary>
        Private customerHardwareField() As CustomerHardwareType
        
        ''' <summary>
        ''' Integer attributes have no Specified companion, so they are always written; a freshly
        ''' constructed SubmitOrder sends TrackingID="0".
        ''' </summary>
        Private trackingIDField As Integer
        
        ''' <summary>
        ''' Always written, like TrackingID, so an unset MSOID is sent as 0 rather than left out.
        ''' </summary>
        Private mSOIDField As Integer
        
        ''' <summary>
        ''' Unlike the integer attributes, this string attribute is dropped from the element
        ''' entirely when Nothing.
        ''' </summary>
        Private addressIDField As String
        
        ''' <summary>
        ''' Present only on the request side of this pair; as an Integer it is always emitted, with
        ''' 0 when never assigned.
        ''' </summary>
        Private resendField As Integer
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("OfferOrder")>  _
        Public Property OfferOrder() As OfferOrderType()
            Get
                ' Hands back the stored array reference itself, so changing an element of the
                ' returned array changes what this object will serialize.
                Return Me.offerOrderField
            End Get
            Set
                ' Keeps the caller's array reference as it is; no copy is made and no entry is
                ' checked.
                Me.offerOrderField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("Discount")>  _
        Public Property Discount() As DiscountOrderType()
            Get
                Return Me.discountField
            End Get
            Set
                Me.discountField = value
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
        Public Property ServiceAddressPhone() As String
            Get
                Return Me.serviceAddressPhoneField
            End Get
            Set
                Me.serviceAddressPhoneField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ContactPhone() As String
            Get
                Return Me.contactPhoneField
            End Get
            Set
                Me.contactPhoneField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Email() As String
            Get
                Return Me.emailField
            End Get
            Set
                Me.emailField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ContactInstructions() As String
            Get
                Return Me.contactInstructionsField
            End Get
            Set
                Me.contactInstructionsField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property CreditCard() As CreditCardType
            Get
                Return Me.creditCardField
            End Get
            Set
                Me.creditCardField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ShippingAddress() As UnparsedUSAddressType
            Get
                Return Me.shippingAddressField
            End Get
            Set
                Me.shippingAddressField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property AdditionalInfo() As String
            Get
                Return Me.additionalInfoField
            End Get
            Set
                Me.additionalInfoField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("CustomerHardware")>  _
        Public Property CustomerHardware() As CustomerHardwareType()
            Get
                ' Returns the live array, the same way the OfferOrder getter does.
                Return Me.customerHardwareField
            End Get
            Set
                Me.customerHardwareField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property TrackingID() As Integer
            Get
                Return Me.trackingIDField
            End Get
            Set
                ' The setter accepts any Integer, including zero and negatives; no range rule is
                ' applied here.
                Me.trackingIDField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property MSOID() As Integer
            Get
                Return Me.mSOIDField
            End Get
            Set
                Me.mSOIDField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property AddressID() As String
            Get
                Return Me.addressIDField
            End Get
            Set
                Me.addressIDField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property Resend() As Integer
            Get
                Return Me.resendField
            End Get
            Set
                ' Accepts any Integer; the class gives no meaning to particular values.
                Me.resendField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.go2broadband.com/V4.1")>  _
    Public Class SubmitOrderResponse
        
        ''' <summary>
        ''' Filled by the deserializer from the SubmitOrderResult child element; if the response has
        ''' no such element the field keeps its default of Nothing, so callers should test it before
        ''' reading its members.
        ''' </summary>
        Private submitOrderResultField As Result
        
        ''' <summary>
        ''' Read from zero or more sibling Confirmation elements; when none arrive nothing is
        ''' assigned and the field stays at its default.
        ''' </summary>
        Private confirmationField() As ConfirmationType
        
        ''' <summary>
        ''' A single nested element; absent in the response means this remains Nothing.
        ''' </summary>
        Private eligibilityField As EligibilityType
        
        ''' <summary>
        ''' A missing TrackingID attribute leaves 0 here, which cannot be told apart from a response
        ''' that actually carried 0.
        ''' </summary>
        Private trackingIDField As Integer
        
        ''' <summary>
        ''' Same defaulting as TrackingID: absent on the wire reads back as 0.
        ''' </summary>
        Private mSOIDField As Integer
        
        ''' <summary>
        ''' Nothing when the response element carries no AddressID attribute.
        ''' </summary>
        Private addressIDField As String
        
        '''<remarks/>
        Public Property SubmitOrderResult() As Result
            Get
                Return Me.submitOrderResultField
            End Get
            Set
                Me.submitOrderResultField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("Confirmation")>  _
        Public Property Confirmation() As ConfirmationType()
            Get
                ' Returns the array reference as deserialized, not a copy.
                Return Me.confirmationField
            End Get
            Set
                Me.confirmationField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Eligibility() As EligibilityType
            Get
                Return Me.eligibilityField
            End Get
            Set
                Me.eligibilityField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property TrackingID() As Integer
            Get
                Return Me.trackingIDField
            End Get
            Set
                Me.trackingIDField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property MSOID() As Integer
            Get
                Return Me.mSOIDField
            End Get
            Set
                Me.mSOIDField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property AddressID() As String
            Get
                Return Me.addressIDField
            End Get
            Set
                Me.addressIDField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.go2broadband.com/V4.1")>  _
    Public Class ScheduleInstall
        
        ''' <summary>
        ''' Shares the OfferOrder element name with SubmitOrder but uses OfferOrderInstallType, and
        ''' it is this declared type, not the element name, that decides which child elements are
        ''' read and written for each entry.
        ''' </summary>
        Private offerOrderField() As OfferOrderInstallType
        
        ''' <summary>
        ''' The TrackingID, MSOID and AddressID attributes repeat on each request and response class
        ''' for orders and installs, with identical serialization rules in each.
        ''' </summary>
        Private trackingIDField As Integer
        
        Private mSOIDField As Integer
        
        ''' <summary>
        ''' Omitted from the element when Nothing, as on the other classes.
        ''' </summary>
        Private addressIDField As String
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("OfferOrder")>  _
        Public Property OfferOrder() As OfferOrderInstallType()
            Get
                Return Me.offerOrderField
            End Get
            Set
                ' Stores the reference without copying, so editing the passed array afterwards
                ' changes the outgoing request.
                Me.offerOrderField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property TrackingID() As Integer
            Get
                Return Me.trackingIDField
            End Get
            Set
                Me.trackingIDField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property MSOID() As Integer
            Get
                Return Me.mSOIDField
            End Get
            Set
                Me.mSOIDField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property AddressID() As String
            Get
                Return Me.addressIDField
            End Get
            Set
                Me.addressIDField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.go2broadband.com/V4.1")>  _
    Public Class ScheduleInstallResponse
        
        ''' <summary>
        ''' Nothing when the response lacks a ScheduleInstallResult element; no default Result
        ''' object is created.
        ''' </summary>
        Private scheduleInstallResultField As Result
        
        ''' <summary>
        ''' Unwrapped repeated element; one array entry is produced per InstallWindowConfirmation
        ''' element found in the response.
        ''' </summary>
        Private installWindowConfirmationField() As InstallWindowConfirmationType
        
        ''' <summary>
        ''' Reads back as 0 when the attribute is missing from the response.
        ''' </summary>
        Private trackingIDField As Integer
        
        Private mSOIDField As Integer
        
        Private addressIDField As String
        
        '''<remarks/>
        Public Property ScheduleInstallResult() As Result
            Get
                Return Me.scheduleInstallResultField
            End Get
            Set
                Me.scheduleInstallResultField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("InstallWindowConfirmation")>  _
        Public Property InstallWindowConfirmation() As InstallWindowConfirmationType()
            Get
                ' Exposes the deserialized array directly; it may be Nothing when the response
                ' contained no such elements.
                Return Me.installWindowConfirmationField
            End Get
            Set
                Me.installWindowConfirmationField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property TrackingID() As Integer
            Get
                Return Me.trackingIDField
            End Get
            Set
                Me.trackingIDField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property MSOID() As Integer
            Get
                Return Me.mSOIDField
            End Get
            Set
                Me.mSOIDField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property AddressID() As String
            Get
                Return Me.addressIDField
            End Get
            Set
                Me.addressIDField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.go2broadband.com/V4.1")>  _
    Public Class Authenticate
        
        ''' <summary>
        ''' The names in StandardAuthFieldEnum match these identity property names, except that the
        ''' enum has SSN where this class has SocialSecurityNumber.
        ''' </summary>
        Private firstNameField As String
        
        Private lastNameField As String
        
        ''' <summary>
        ''' Kept as plain text with no format validation in this class.
        ''' </summary>
        Private serviceAddressPhoneField As String
        
        ''' <summary>
        ''' Nested address element; omitted when Nothing.
        ''' </summary>
        Private serviceAddressField As UnparsedUSAddressType
        
        ''' <summary>
        ''' Nested element built from CreditCardType; omitted when Nothing.
        ''' </summary>
        Private creditCardField As CreditCardType
        
        ''' <summary>
        ''' Because Date is a value type, it has no Nothing state to signal absence; the companion
        ''' flag below decides whether it is written at all.
        ''' </summary>
        Private dateOfBirthField As Date
        
        ''' <summary>
        ''' Default False, so setting DateOfBirth alone sends no DateOfBirth element; both the value
        ''' and this flag must be set. When reading, the serializer sets this flag True if the
        ''' element was present.
        ''' </summary>
        Private dateOfBirthFieldSpecified As Boolean
        
        ''' <summary>
        ''' Each of these identity strings is independent; any subset may be set, and the unset ones
        ''' produce no element.
        ''' </summary>
        Private driversLicenseField As String
        
        Private driversLicenseStateField As String
        
        Private socialSecurityNumberField As String
        
        ''' <summary>
        ''' Separate from SocialSecurityNumber; both may be set at once and each is written as its
        ''' own element.
        ''' </summary>
        Private sSN4Field As String
        
        ''' <summary>
        ''' One AuthFieldInput element per array entry, with no container element around them.
        ''' </summary>
        Private authFieldInputField() As AuthFieldInputType
        
        ''' <summary>
        ''' Always written; 0 when unassigned.
        ''' </summary>
        Private trackingIDField As Integer
        
        Private mSOIDField As Integer
        
        ''' <summary>
        ''' Boolean attribute with no Specified flag, so it is always written, as false unless set
        ''' to True.
        ''' </summary>
        Private newCustomerField As Boolean
        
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
        Public Property ServiceAddressPhone() As String
            Get
                Return Me.serviceAddressPhoneField
            End Get
            Set
                Me.serviceAddressPhoneField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ServiceAddress() As UnparsedUSAddressType
            Get
                Return Me.serviceAddressField
            End Get
            Set
                Me.serviceAddressField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property CreditCard() As CreditCardType
            Get
                Return Me.creditCardField
            End Get
            Set
                Me.creditCardField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="date")>  _
        Public Property DateOfBirth() As Date
            Get
                ' DataType "date" writes only the date portion, so any time of day held in the
                ' value is dropped on the wire and reads back as midnight.
                Return Me.dateOfBirthField
            End Get
            Set
                ' Assigning here leaves DateOfBirthSpecified untouched; callers must set that flag
                ' themselves or the value is never sent.
                Me.dateOfBirthField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property DateOfBirthSpecified() As Boolean
            Get
                ' XmlIgnore keeps this flag out of the XML itself; the serializer finds and
                ' consults it by the Specified naming convention instead.
                Return Me.dateOfBirthFieldSpecified
            End Get
            Set
                ' Setting True while DateOfBirth is still its default value sends that default
                ' date.
                Me.dateOfBirthFieldSpecified = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property DriversLicense() As String
            Get
                Return Me.driversLicenseField
            End Get
            Set
                Me.driversLicenseField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property DriversLicenseState() As String
            Get
                Return Me.driversLicenseStateField
            End Get
            Set
                Me.driversLicenseStateField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property SocialSecurityNumber() As String
            Get
                Return Me.socialSecurityNumberField
            End Get
            Set
                Me.socialSecurityNumberField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property SSN4() As String
            Get
                Return Me.sSN4Field
            End Get
            Set
                Me.sSN4Field = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("AuthFieldInput")>  _
        Public Property AuthFieldInput() As AuthFieldInputType()
            Get
                Return Me.authFieldInputField
            End Get
            Set
                Me.authFieldInputField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property TrackingID() As Integer
            Get
                Return Me.trackingIDField
            End Get
            Set
                Me.trackingIDField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property MSOID() As Integer
            Get
                Return Me.mSOIDField
            End Get
            Set
                Me.mSOIDField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property NewCustomer() As Boolean
            Get
                Return Me.newCustomerField
            End Get
            Set
                ' Any Boolean is accepted; the class attaches no rule to either value.
                Me.newCustomerField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.go2broadband.com/V4.1")>  _
    Public Class AuthenticateResponse
        
        ''' <summary>
        ''' Nothing when the response omits the AuthenticateResult element.
        ''' </summary>
        Private authenticateResultField As Result
        
        ''' <summary>
        ''' Missing attribute on the response reads back as 0.
        ''' </summary>
        Private trackingIDField As Integer
        
        ''' <summary>
        ''' Like TrackingID, defaults to 0 when the attribute is absent.
        ''' </summary>
        Private mSOIDField As Integer
        
        '''<remarks/>
        Public Property AuthenticateResult() As Result
            Get
                Return Me.authenticateResultField
            End Get
            Set
                Me.authenticateResultField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property TrackingID() As Integer
            Get
                Return Me.trackingIDField
            End Get
            Set
                Me.trackingIDField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property MSOID() As Integer
            Get
                Return Me.mSOIDField
            End Get
            Set
                Me.mSOIDField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Class QueryOffersCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds the raw return values of the asynchronous call; only slot 0 is ever read, and it
        ''' must hold a QueryOffersResponse or the cast in Result fails.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Friend, so instances can only be created by code in this assembly; the error, cancel
        ''' flag and user state go to the base class, which exposes them as Error, Cancelled and
        ''' UserState.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' The base constructor must receive the outcome before Result is used, because
            ' RaiseExceptionIfNecessary checks exactly those stored values.
            MyBase.New(exception, cancelled, userState)
            ' Stores the reference as given; its length is not checked until Result is read.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As QueryOffersResponse
            Get
                ' Throws TargetInvocationException wrapping Error when the call failed, or
                ' InvalidOperationException when it was cancelled, so the cast below is only
                ' reached for a completed call.
                Me.RaiseExceptionIfNecessary
                ' A Nothing in slot 0 returns Nothing; an empty array raises
                ' IndexOutOfRangeException, a Nothing array raises NullReferenceException, and an
                ' object of another type raises InvalidCastException.
                Return CType(Me.results(0),QueryOffersResponse)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Class QueryOffersResubmitCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Same layout as the query-offers arguments: slot 0 is expected to hold a
        ''' QueryOffersResubmitResponse.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Only code inside this assembly can construct these arguments, since the constructor is
        ''' Friend.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As QueryOffersResubmitResponse
            Get
                ' Reading Result on a failed or cancelled call throws here instead of returning
                ' partial data; handlers that want to avoid the throw can inspect Error and
                ' Cancelled first.
                Me.RaiseExceptionIfNecessary
                ' Each read repeats the check and the cast; the cast result is not cached.
                Return CType(Me.results(0),QueryOffersResubmitResponse)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Class CancelOrderCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Slot 0 must hold a CancelOrderResponse for Result to succeed.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' Passing the exception through is what lets Result rethrow it wrapped later.
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As CancelOrderResponse
            Get
                ' Error is checked before Cancelled, so a call that both failed and was cancelled
                ' surfaces as TargetInvocationException.
                Me.RaiseExceptionIfNecessary
                ' Returns Nothing, without throwing, when slot 0 is Nothing.
                Return CType(Me.results(0),CancelOrderResponse)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Class SubmitOrderCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Expected to carry a SubmitOrderResponse in slot 0; other slots are ignored.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' Error, cancel flag and user state are fixed at construction and cannot change
            ' afterwards.
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As SubmitOrderResponse
            Get
                ' Guards the cast: on error or cancellation the results array may not hold a
                ' usable response, so it is not touched.
                Me.RaiseExceptionIfNecessary
                ' Yields the deserialized SubmitOrderResponse, whose result, confirmation and
                ' eligibility members may each be Nothing if the response omitted them.
                Return CType(Me.results(0),SubmitOrderResponse)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Class ScheduleInstallCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Slot 0 must contain a ScheduleInstallResponse.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' Hands the outcome to AsyncCompletedEventArgs so UserState is available to handlers
            ' matching this completion to its call.
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As ScheduleInstallResponse
            Get
                ' Throws on failure or cancellation before any array access.
                Me.RaiseExceptionIfNecessary
                ' Returns the ScheduleInstallResponse object itself, so its
                ' InstallWindowConfirmation array is shared with any other reader of Result.
                Return CType(Me.results(0),ScheduleInstallResponse)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Class AuthenticateCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Slot 0 must hold an AuthenticateResponse for Result to succeed.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' Records whether the call failed or was cancelled, which Result checks on every read.
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As AuthenticateResponse
            Get
                ' Error or cancellation turns any read of Result into an exception, so handlers
                ' that read it without checking need their own catch.
                Me.RaiseExceptionIfNecessary
                ' An empty results array surfaces as IndexOutOfRangeException here, after the
                ' error and cancel checks have passed.
                Return CType(Me.results(0),AuthenticateResponse)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.go2broadband.com/V4.1")>  _
    Public Enum AllServiceEnum
        
        '''<remarks/>
        CableHighSpeedData
        
        '''<remarks/>
        CableBasicVideo
        
        '''<remarks/>
        CableDigitalVideo
        
        '''<remarks/>
        CableHDVideo
        
        '''<remarks/>
        CableDVR
        
        '''<remarks/>
        CableVoice
        
        '''<remarks/>
        CableHomeNetwork
        
        '''<remarks/>
        DSL
        
        '''<remarks/>
        SatelliteVideo
        
        '''<remarks/>
        DialUpInternet
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub AuthenticateCompletedEventHandler(ByVal sender As Object, ByVal e As AuthenticateCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.go2broadband.com/V4.1")>  _
    Public Enum CableServiceEnum
        
        '''<remarks/>
        CableHighSpeedData
        
        '''<remarks/>
        CableBasicVideo
        
        '''<remarks/>
        CableDigitalVideo
        
        '''<remarks/>
        CableHDVideo
        
        '''<remarks/>
        CableDVR
        
        '''<remarks/>
        CableVoice
        
        '''<remarks/>
        CableHomeNetwork
        
        '''<remarks/>
        CableWirelessVoice
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub CancelOrderCompletedEventHandler(ByVal sender As Object, ByVal e As CancelOrderCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.go2broadband.com/V4.1")>  _
    Public Enum CancellationReasonEnum
        
        '''<remarks/>
        ChangedMind
        
        '''<remarks/>
        EntryError
        
        '''<remarks/>
        ReturnedEquipment
        
        '''<remarks/>
        SalesError
        
        '''<remarks/>
        InstallWindows
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.go2broadband.com/V4.1")>  _
    Public Enum ContractLengthRateEnum
        
        '''<remarks/>
        Days
        
        '''<remarks/>
        Weeks
        
        '''<remarks/>
        Months
        
        '''<remarks/>
        Years
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.go2broadband.com/V4.1")>  _
    Public Enum CreditCardEnum
        
        '''<remarks/>
        Visa
        
        '''<remarks/>
        MC
        
        '''<remarks/>
        Amex
        
        '''<remarks/>
        Discover
        
        '''<remarks/>
        Diners
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.go2broadband.com/V4.1")>  _
    Public Enum CustomizationCategoryEnum
        
        '''<remarks/>
        Premium
        
        '''<remarks/>
        Installation
        
        '''<remarks/>
        Software
        
        '''<remarks/>
        HDUpgrade
        
        '''<remarks/>
        DataEquipment
        
        '''<remarks/>
        DataFeature
        
        '''<remarks/>
        VoiceEquipment
        
        '''<remarks/>
        VoiceFeature
        
        '''<remarks/>
        VideoEquipment
        
        '''<remarks/>
        VideoFeature
        
        '''<remarks/>
        Other
        
        '''<remarks/>
        Deposit
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.go2broadband.com/V4.1")>  _
    Public Enum DataRateEnum
        
        '''<remarks/>
        Kbps
        
        '''<remarks/>
        Mbps
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.go2broadband.com/V4.1")>  _
    Public Enum DiskSpaceEnum
        
        '''<remarks/>
        MB
        
        '''<remarks/>
        GB
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.go2broadband.com/V4.1")>  _
    Public Enum HardwareCategoryEnum
        
        '''<remarks/>
        CableCARD
        
        '''<remarks/>
        SetTopBox
        
        '''<remarks/>
        HDSetTopBox
        
        '''<remarks/>
        DVRSetTopBox
        
        '''<remarks/>
        CableModem
        
        '''<remarks/>
        VoiceModem
        
        '''<remarks/>
        HDDVRSetTopBox
        
        '''<remarks/>
        MobilePhone
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.go2broadband.com/V4.1", IncludeInSchema:=false)>  _
    Public Enum ItemsChoiceType
        
        '''<remarks/>
        InstallRequest
        
        '''<remarks/>
        InstallWindowID
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.go2broadband.com/V4.1")>  _
    Public Enum OfferTypeEnum
        
        '''<remarks/>
        Data
        
        '''<remarks/>
        Video
        
        '''<remarks/>
        Voice
        
        '''<remarks/>
        WirelessVoice
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.go2broadband.com/V4.1")>  _
    Public Enum PriceFrequencyEnum
        
        '''<remarks/>
        Once
        
        '''<remarks/>
        Monthly
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.go2broadband.com/V4.1")>  _
    Public Enum PrivacyNoticeEnum
        
        '''<remarks/>
        OptIn
        
        '''<remarks/>
        OptOut
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub QueryOffersCompletedEventHandler(ByVal sender As Object, ByVal e As QueryOffersCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub QueryOffersResubmitCompletedEventHandler(ByVal sender As Object, ByVal e As QueryOffersResubmitCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub ScheduleInstallCompletedEventHandler(ByVal sender As Object, ByVal e As ScheduleInstallCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.go2broadband.com/V4.1")>  _
    Public Enum StandardAuthFieldEnum
        
        '''<remarks/>
        FirstName
        
        '''<remarks/>
        LastName
        
        '''<remarks/>
        ServiceAddress
        
        '''<remarks/>
        ServiceAddressPhone
        
        '''<remarks/>
        CreditCard
        
        '''<remarks/>
        DateOfBirth
        
        '''<remarks/>
        DriversLicense
        
        '''<remarks/>
        DriversLicenseState
        
        '''<remarks/>
        SSN
        
        '''<remarks/>
        SSN4
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub SubmitOrderCompletedEventHandler(ByVal sender As Object, ByVal e As SubmitOrderCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.go2broadband.com/V4.1")>  _
    Public Enum VideoCategoryEnum
        
        '''<remarks/>
        Basic
        
        '''<remarks/>
        Digital
        
        '''<remarks/>
        HDDigital
        
        '''<remarks/>
        HDUpgrade
        
        '''<remarks/>
        DVRDigital
        
        '''<remarks/>
        HDDVRDigital
        
        '''<remarks/>
        DVRUpgrade
        
        '''<remarks/>
        HDDVRUpgrade
    End Enum
    
End Namespace
