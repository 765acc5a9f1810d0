' Client proxy and message types for a SOAP web service that redeems coupons and gift cards, looks
' up gift cards and returns customer addresses. RedemptionService hands each request object to its
' SoapHttpClientProtocol base, which uses XmlSerializer to write a document-literal, wrapped SOAP
' call and to read the reply into the matching response type. Each operation has a blocking method
' and two Async overloads; the Async path stores one completion delegate per operation and turns
' the completion into a typed Completed event. The classes after the proxy hold data only: their
' public read/write properties define the XML elements, and the empty abstract base classes carry
' XmlInclude lists so derived request types can be sent where the base type is declared. The Url
' and UseDefaultCredentials properties share one flag that decides whether moving off a local URL
' also turns default credentials off.
Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace WSRedemptionServiceRedeem
    
    ''' <summary>
    ''' The XmlInclude attributes on the proxy register both abstract request base types with the
    ''' serializer for every operation, so the derived request classes named in their own XmlInclude
    ''' lists can be written as that base type. The binding name and namespace given here must match
    ''' the service description, or the SOAP calls will not line up with the server's binding.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="RedemptionServiceSoap", [Namespace]:="http://redemption-server.example/CouponRedemptionService/RedemptionService.asmx"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(BusinessEntityBaseOfCustomerAddressRequest)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(BusinessEntityBaseOfCouponRedemptionRequest))>  _
    Public Class RedemptionService
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Completion delegate for RedeemCouponAsync. It stays Nothing until the first async call
        ''' creates it, and every later call on this instance reuses the same delegate, so each
        ''' operation is allocated one callback at most.
        ''' </summary>
        Private RedeemCouponOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Same role as RedeemCouponOperationCompleted, but for GiftCardLookupAsync.
        ''' </summary>
        Private GiftCardLookupOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Same role as RedeemCouponOperationCompleted, but for RedeemGiftCardAsync.
        ''' </summary>
        Private RedeemGiftCardOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Same role as RedeemCouponOperationCompleted, but for GetCustomerAddressAsync.
        ''' </summary>
        Private GetCustomerAddressOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' True once a caller has chosen UseDefaultCredentials, or when the constructor's URL was
        ''' not local. While it is False, the Url setter may switch default credentials off by
        ''' itself; once it is True, a caller's credential choice survives later URL changes.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        ''' <summary>
        ''' Reads the endpoint from application settings and picks a credential default. A local URL
        ''' turns on the logged-on user's credentials, and only then is the flag left False so a
        ''' later move to a remote URL can undo it.
        ''' </summary>
        Public Sub New()
            MyBase.New
            ' Assigning through the shadowed Url property runs its setter, not the base one. The
            ' value comes from the generated My.MySettings entry, so the endpoint can be changed
            ' in configuration without rebuilding.
            Me.Url = My.MySettings.Default.CouponProvider_WSRedemptionServiceRedeem_RedemptionService
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                ' This goes through the shadowed setter, which sets the flag to True. The next
                ' line must run after it to put the flag back to False; if the order were swapped,
                ' the automatic credential reset in the Url setter would never happen.
                Me.UseDefaultCredentials = true
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' The URL is not local, so the setter's automatic reset is turned off from the
                ' start. Credentials stay at the base default until a caller sets them.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' Shadows the base Url so that changing the endpoint can also undo credentials that the
        ''' constructor turned on automatically. The getter and the stored value are still the base
        ''' class's.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' All three tests must hold: the current URL is local, the caller never set
                ' credentials, and the new URL is not local. For example, if the constructor
                ' loaded a localhost URL on port 8080, UseDefaultCredentials is True and the flag
                ' is False; setting Url to a remote host then turns default credentials off.
                ' Setting it to another localhost URL on a high port leaves them on.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' The base property is set directly so the flag stays False. Going through the
                    ' shadowed setter would mark the choice as explicit, which the caller did not
                    ' make.
                    MyBase.UseDefaultCredentials = false
                End If
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' Shadows the base property only to record that the caller made a choice. After any set,
        ''' even one to the current value, Url changes no longer touch credentials.
        ''' </summary>
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                MyBase.UseDefaultCredentials = value
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        ''' <summary>
        ''' Each Completed event is raised by its OnXxxOperationCompleted handler once the matching
        ''' Async call finishes. This happens on the synchronization context that was current when
        ''' the call was started, so a UI thread can handle it directly.
        ''' </summary>
        Public Event RedeemCouponCompleted As RedeemCouponCompletedEventHandler
        
        Public Event GiftCardLookupCompleted As GiftCardLookupCompletedEventHandler
        
        Public Event RedeemGiftCardCompleted As RedeemGiftCardCompletedEventHandler
        
        Public Event GetCustomerAddressCompleted As GetCustomerAddressCompletedEventHandler
        
        ''' <summary>
        ''' The SOAP action and both namespaces in this attribute must match the server's operation
        ''' exactly. Wrapped parameter style puts the request inside an element named after the
        ''' operation.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://redemption-server.example/CouponRedemptionService/RedemptionService.asmx/RedeemCoupon", RequestNamespace:="http://redemption-server.example/CouponRedemptionService/RedemptionService.asmx", ResponseNamespace:="http://redemption-server.example/CouponRedemptionService/RedemptionService.asmx", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function RedeemCoupon(ByVal couponRedemptionRequest As CouponRedemptionRequest) As CouponRedemptionResponse
            ' Invoke serializes the argument under the element name taken from the parameter name,
            ' posts it to Url and blocks until the reply arrives. A SOAP fault comes back as a
            ' SoapException, and a transport failure comes back as a WebException; neither is
            ' caught here.
            Dim results() As Object = Me.Invoke("RedeemCoupon", New Object() {couponRedemptionRequest})
            ' Element 0 of the results holds the return value. If the reply has no content for it,
            ' CType gives Nothing instead of failing, so callers should check the response before
            ' using it.
            Return CType(results(0),CouponRedemptionResponse)
        End Function
        
        ''' <summary>
        ''' Passes Nothing as userState. The call can then only be matched by CancelAsync(Nothing),
        ''' and the event arguments carry no caller state.
        ''' </summary>
        Public Overloads Sub RedeemCouponAsync(ByVal couponRedemptionRequest As CouponRedemptionRequest)
            Me.RedeemCouponAsync(couponRedemptionRequest, Nothing)
        End Sub
        
        ''' <summary>
        ''' Starts the same SOAP call without blocking. The result arrives later through
        ''' RedeemCouponCompleted, not as a return value.
        ''' </summary>
        Public Overloads Sub RedeemCouponAsync(ByVal couponRedemptionRequest As CouponRedemptionRequest, ByVal userState As Object)
            ' Creates the callback delegate the first time only. Later calls reuse the stored
            ' instance.
            If (Me.RedeemCouponOperationCompleted Is Nothing) Then
                Me.RedeemCouponOperationCompleted = AddressOf Me.OnRedeemCouponOperationCompleted
            End If
            ' InvokeAsync returns at once. The base class keeps userState with the pending call so
            ' CancelAsync can find it, and hands it back in the completion arguments.
            Me.InvokeAsync("RedeemCoupon", New Object() {couponRedemptionRequest}, Me.RedeemCouponOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Turns the untyped completion argument from the base class into
        ''' RedeemCouponCompletedEventArgs and raises the event.
        ''' </summary>
        Private Sub OnRedeemCouponOperationCompleted(ByVal arg As Object)
            ' RedeemCouponCompletedEvent is the hidden field Visual Basic creates for the event.
            ' If no handler is attached, nothing is built or raised, and the outcome of the call,
            ' including any error, is dropped without notice.
            If (Not (Me.RedeemCouponCompletedEvent) Is Nothing) Then
                ' The base class always passes InvokeCompletedEventArgs here. Its Results, Error,
                ' Cancelled and UserState are copied into the typed arguments unchanged.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent RedeemCouponCompleted(Me, New RedeemCouponCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends the same CouponRedemptionRequest type as RedeemCoupon, but to the GiftCardLookup
        ''' operation, and reads back a GiftCardLookupResponse. Faults and transport failures
        ''' surface as exceptions, as in RedeemCoupon.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://redemption-server.example/CouponRedemptionService/RedemptionService.asmx/GiftCardLookup", RequestNamespace:="http://redemption-server.example/CouponRedemptionService/RedemptionService.asmx", ResponseNamespace:="http://redemption-server.example/CouponRedemptionService/RedemptionService.asmx", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GiftCardLookup(ByVal couponRedemptionRequest As CouponRedemptionRequest) As GiftCardLookupResponse
            Dim results() As Object = Me.Invoke("GiftCardLookup", New Object() {couponRedemptionRequest})
            ' Element 0 is the return value. A reply with no content for it gives Nothing.
            Return CType(results(0),GiftCardLookupResponse)
        End Function
        
        ''' <summary>
        ''' Forwards with a Nothing userState, so only CancelAsync(Nothing) can cancel this call.
        ''' </summary>
        Public Overloads Sub GiftCardLookupAsync(ByVal couponRedemptionRequest As CouponRedemptionRequest)
            Me.GiftCardLookupAsync(couponRedemptionRequest, Nothing)
        End Sub
        
        Public Overloads Sub GiftCardLookupAsync(ByVal couponRedemptionRequest As CouponRedemptionRequest, ByVal userState As Object)
            ' Creates the GiftCardLookup callback the first time only and reuses it afterwards.
            If (Me.GiftCardLookupOperationCompleted Is Nothing) Then
                Me.GiftCardLookupOperationCompleted = AddressOf Me.OnGiftCardLookupOperationCompleted
            End If
            ' Returns at once. The reply is delivered through OnGiftCardLookupOperationCompleted
            ' and then GiftCardLookupCompleted.
            Me.InvokeAsync("GiftCardLookup", New Object() {couponRedemptionRequest}, Me.GiftCardLookupOperationCompleted, userState)
        End Sub
        
        Private Sub OnGiftCardLookupOperationCompleted(ByVal arg As Object)
            ' Raises GiftCardLookupCompleted only if a handler is attached. Otherwise the result
            ' and any error are dropped.
            If (Not (Me.GiftCardLookupCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GiftCardLookupCompleted(Me, New GiftCardLookupCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' With the wrapped style, the parameter name becomes the XML element name inside the
        ''' request. Renaming giftcardRedemptionrequest, even just changing its letter case, changes
        ''' the message the server receives.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://redemption-server.example/CouponRedemptionService/RedemptionService.asmx/RedeemGiftCard", RequestNamespace:="http://redemption-server.example/CouponRedemptionService/RedemptionService.asmx", ResponseNamespace:="http://redemption-server.example/CouponRedemptionService/RedemptionService.asmx", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function RedeemGiftCard(ByVal giftcardRedemptionrequest As GiftCardRedemptionRequest) As GiftCardRedemptionResponse
            Dim results() As Object = Me.Invoke("RedeemGiftCard", New Object() {giftcardRedemptionrequest})
            ' Element 0 is the GiftCardRedemptionResponse. It is Nothing if the reply has no
            ' content for it.
            Return CType(results(0),GiftCardRedemptionResponse)
        End Function
        
        Public Overloads Sub RedeemGiftCardAsync(ByVal giftcardRedemptionrequest As GiftCardRedemptionRequest)
            ' Uses a Nothing userState, which CancelAsync(Nothing) matches.
            Me.RedeemGiftCardAsync(giftcardRedemptionrequest, Nothing)
        End Sub
        
        Public Overloads Sub RedeemGiftCardAsync(ByVal giftcardRedemptionrequest As GiftCardRedemptionRequest, ByVal userState As Object)
            ' Creates the RedeemGiftCard callback once and reuses it for every later call.
            If (Me.RedeemGiftCardOperationCompleted Is Nothing) Then
                Me.RedeemGiftCardOperationCompleted = AddressOf Me.OnRedeemGiftCardOperationCompleted
            End If
            ' Returns at once. The result comes back through RedeemGiftCardCompleted, together
            ' with the userState passed here.
            Me.InvokeAsync("RedeemGiftCard", New Object() {giftcardRedemptionrequest}, Me.RedeemGiftCardOperationCompleted, userState)
        End Sub
        
        Private Sub OnRedeemGiftCardOperationCompleted(ByVal arg As Object)
            ' Builds RedeemGiftCardCompletedEventArgs and raises the event only when a handler is
            ' attached.
            If (Not (Me.RedeemGiftCardCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent RedeemGiftCardCompleted(Me, New RedeemGiftCardCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends a CustomerAddressRequest, which carries only an account number, and reads back a
        ''' CustomerAddressResponse. Its status and its address payload can each be missing.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://redemption-server.example/CouponRedemptionService/RedemptionService.asmx/GetCustomerAddress", RequestNamespace:="http://redemption-server.example/CouponRedemptionService/RedemptionService.asmx", ResponseNamespace:="http://redemption-server.example/CouponRedemptionService/RedemptionService.asmx", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetCustomerAddress(ByVal customerAddressRequest As CustomerAddressRequest) As CustomerAddressResponse
            Dim results() As Object = Me.Invoke("GetCustomerAddress", New Object() {customerAddressRequest})
            ' Element 0 is the CustomerAddressResponse. It is Nothing if the reply has no content
            ' for it.
            Return CType(results(0),CustomerAddressResponse)
        End Function
        
        Public Overloads Sub GetCustomerAddressAsync(ByVal customerAddressRequest As CustomerAddressRequest)
            ' Uses a Nothing userState, which CancelAsync(Nothing) matches.
            Me.GetCustomerAddressAsync(customerAddressRequest, Nothing)
        End Sub
        
        Public Overloads Sub GetCustomerAddressAsync(ByVal customerAddressRequest As CustomerAddressRequest, ByVal userState As Object)
            ' Creates the GetCustomerAddress callback once and reuses it for every later call.
            If (Me.GetCustomerAddressOperationCompleted Is Nothing) Then
                Me.GetCustomerAddressOperationCompleted = AddressOf Me.OnGetCustomerAddressOperationCompleted
            End If
            ' Returns at once. The result arrives through GetCustomerAddressCompleted.
            Me.InvokeAsync("GetCustomerAddress", New Object() {customerAddressRequest}, Me.GetCustomerAddressOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetCustomerAddressOperationCompleted(ByVal arg As Object)
            ' Raises GetCustomerAddressCompleted only when a handler is attached. Otherwise the
            ' outcome is dropped.
            If (Not (Me.GetCustomerAddressCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetCustomerAddressCompleted(Me, New GetCustomerAddressCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Cancels the pending async call registered with the same userState. That call then
        ''' completes with Cancelled set, provided it had not already finished.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
        
        ''' <summary>
        ''' Counts a URL as local when its host is localhost, in any letter case, and its port is
        ''' 1024 or higher. For example, localhost on port 8080 gives True, while the same host on
        ''' the default HTTP port 80 gives False, as does any other host name or an IP address.
        ''' </summary>
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            ' No URL at all counts as not local, so the constructor and the Url setter can call
            ' this before any endpoint is set.
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            ' The System.Uri constructor throws UriFormatException for a relative or malformed
            ' URL. That exception reaches the constructor or the Url setter, and the assignment
            ' fails.
            Dim wsUri As System.Uri = New System.Uri(url)
            ' Port is the explicit port or the scheme's default. String.Compare with
            ' OrdinalIgnoreCase matches the host regardless of letter case.
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(GiftCardRedemptionRequest)),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://redemption-server.example/CouponRedemptionService/RedemptionService.asmx")>  _
    Partial Public Class CouponRedemptionRequest
        Inherits CouponProvider.WSRedemptionServiceRedeem.BusinessEntityBaseOfCouponRedemptionRequest
        
        ''' <summary>
        ''' CouponRedemptionRequest is the argument of both RedeemCoupon and GiftCardLookup.
        ''' XmlSerializer writes its properties as child elements in declaration order and leaves
        ''' out any String left as Nothing. It derives from
        ''' BusinessEntityBaseOfCouponRedemptionRequest, whose XmlInclude list names this type and
        ''' GiftCardRedemptionRequest.
        ''' </summary>
        Private accountIdField As String
        
        Private couponIdField As String
        
        ''' <summary>
        ''' The CSR fields travel with every request of this type. The server receives them exactly
        ''' as set, since no property here checks or trims its value.
        ''' </summary>
        Private cSRIDField As String
        
        Private cSRLocationField As String
        
        Private cSRRoleField As String
        
        Private cSRFirstNameField As String
        
        Private cSRLastNameField As String
        
        ''' <summary>
        ''' XmlSerializer writes a Char as its numeric character code, not as a letter. If the
        ''' property is never set, code 0 is sent rather than the element being left out.
        ''' </summary>
        Private cSROverrideFlagField As Char
        
        Private cSROverrideReasonField As String
        
        ''' <summary>
        ''' ChannelType is a value-type field, so it is always serialized. When unset, its default
        ''' value is sent.
        ''' </summary>
        Private channelTypeField As ChannelType
        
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
        
        Public Property CSRID() As String
            Get
                Return Me.cSRIDField
            End Get
            Set
                Me.cSRIDField = value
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
        
        Public Property CSROverrideFlag() As Char
            Get
                Return Me.cSROverrideFlagField
            End Get
            Set
                Me.cSROverrideFlagField = value
            End Set
        End Property
        
        Public Property CSROverrideReason() As String
            Get
                Return Me.cSROverrideReasonField
            End Get
            Set
                Me.cSROverrideReasonField = value
            End Set
        End Property
        
        ''' <summary>
        ''' The property has the same name as its type. Inside this class the name ChannelType
        ''' refers to the property, so the type has to be qualified if code here ever needs it.
        ''' </summary>
        Public Property ChannelType() As ChannelType
            Get
                Return Me.channelTypeField
            End Get
            Set
                Me.channelTypeField = value
            End Set
        End Property
    End Class
    
    <System.Xml.Serialization.XmlIncludeAttribute(GetType(GiftCardRedemptionRequest)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(CouponRedemptionRequest)),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://redemption-server.example/CouponRedemptionService/RedemptionService.asmx")>  _
    Partial Public MustInherit Class BusinessEntityBaseOfCouponRedemptionRequest
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://redemption-server.example/CouponRedemptionService/RedemptionService.asmx")>  _
    Partial Public Class AccountAddresses
        
        ''' <summary>
        ''' AccountAddresses holds two separate address sets for one account: service address fields
        ''' followed by billing address fields. All of them are Strings that stay Nothing when the
        ''' reply leaves them out.
        ''' </summary>
        Private accountNumberField As String
        
        ''' <summary>
        ''' The Line1 and Line2 pairs are kept separate. Joining them for display is up to the
        ''' caller.
        ''' </summary>
        Private serviceAddressLine1Field As String
        
        Private serviceAddressLine2Field As String
        
        Private serviceCityField As String
        
        Private serviceStateField As String
        
        Private serviceZipField As String
        
        Private billingAddressLine1Field As String
        
        Private billingAddressLine2Field As String
        
        Private billingCityField As String
        
        Private billingStateField As String
        
        Private billingZipField As String
        
        Public Property AccountNumber() As String
            Get
                Return Me.accountNumberField
            End Get
            Set
                Me.accountNumberField = value
            End Set
        End Property
        
        Public Property ServiceAddressLine1() As String
            Get
                Return Me.serviceAddressLine1Field
            End Get
            Set
                Me.serviceAddressLine1Field = value
            End Set
        End Property
        
        Public Property ServiceAddressLine2() As String
            Get
                Return Me.serviceAddressLine2Field
            End Get
            Set
                Me.serviceAddressLine2Field = value
            End Set
        End Property
        
        Public Property ServiceCity() As String
            Get
                Return Me.serviceCityField
            End Get
            Set
                Me.serviceCityField = value
            End Set
        End Property
        
        Public Property ServiceState() As String
            Get
                Return Me.serviceStateField
            End Get
            Set
                Me.serviceStateField = value
            End Set
        End Property
        
        Public Property ServiceZip() As String
            Get
                Return Me.serviceZipField
            End Get
            Set
                Me.serviceZipField = value
            End Set
        End Property
        
        Public Property BillingAddressLine1() As String
            Get
                Return Me.billingAddressLine1Field
            End Get
            Set
                Me.billingAddressLine1Field = value
            End Set
        End Property
        
        Public Property BillingAddressLine2() As String
            Get
                Return Me.billingAddressLine2Field
            End Get
            Set
                Me.billingAddressLine2Field = value
            End Set
        End Property
        
        Public Property BillingCity() As String
            Get
                Return Me.billingCityField
            End Get
            Set
                Me.billingCityField = value
            End Set
        End Property
        
        Public Property BillingState() As String
            Get
                Return Me.billingStateField
            End Get
            Set
                Me.billingStateField = value
            End Set
        End Property
        
        Public Property BillingZip() As String
            Get
                Return Me.billingZipField
            End Get
            Set
                Me.billingZipField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://redemption-server.example/CouponRedemptionService/RedemptionService.asmx")>  _
    Partial Public Class CustomerAddressResult
        
        ''' <summary>
        ''' CustomerAddressResult only wraps one AccountAddresses. If the reply has no
        ''' CustomerAddresses element, the property stays Nothing.
        ''' </summary>
        Private customerAddressesField As AccountAddresses
        
        Public Property CustomerAddresses() As AccountAddresses
            Get
                Return Me.customerAddressesField
            End Get
            Set
                Me.customerAddressesField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://redemption-server.example/CouponRedemptionService/RedemptionService.asmx")>  _
    Partial Public Class CustomerAddressResponse
        
        ''' <summary>
        ''' CustomerAddressResponse pairs a Result status with the address payload. The two are read
        ''' independently, so either can be Nothing, and callers should look at Result before
        ''' relying on CustomerAddressResult.
        ''' </summary>
        Private resultField As Result
        
        Private customerAddressResultField As CustomerAddressResult
        
        Public Property Result() As Result
            Get
                Return Me.resultField
            End Get
            Set
                Me.resultField = value
            End Set
        End Property
        
        Public Property CustomerAddressResult() As CustomerAddressResult
            Get
                Return Me.customerAddressResultField
            End Get
            Set
                Me.customerAddressResultField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://redemption-server.example/CouponRedemptionService/RedemptionService.asmx")>  _
    Partial Public Class Result
        
        ''' <summary>
        ''' Result is the status block of CustomerAddressResponse. It carries a return code, a type,
        ''' text describing the outcome, optional exception details and any number of status
        ''' messages.
        ''' </summary>
        Private returnCodeField As ResultReturnCode
        
        ''' <summary>
        ''' ReferenceCode, Source and Server are plain Strings copied from the reply. Nothing here
        ''' interprets them.
        ''' </summary>
        Private referenceCodeField As String
        
        Private typeField As ResultType
        
        Private descriptionField As String
        
        ''' <summary>
        ''' Date is a value type. If the reply has no DateTime element, this keeps the default Date
        ''' value instead of becoming Nothing.
        ''' </summary>
        Private dateTimeField As Date
        
        Private sourceField As String
        
        Private serverField As String
        
        ''' <summary>
        ''' ExceptionInfo only holds data. No exception is thrown on the client, so a failure
        ''' reported here goes unnoticed unless the caller reads it.
        ''' </summary>
        Private exceptionInfoField As ResultExceptionInfo
        
        ''' <summary>
        ''' Stored as an array that is replaced as a whole on assignment. Nothing here appends to
        ''' it.
        ''' </summary>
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
        
        Public Property DateTime() As Date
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
        ''' XmlElement on an array makes the serializer read repeated StatusMessages elements
        ''' directly under Result, with no wrapper element. When none appear, the property stays
        ''' Nothing, not an empty array, so a For Each over it needs a Nothing check first.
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
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://redemption-server.example/CouponRedemptionService/RedemptionService.asmx")>  _
    Partial Public Class ResultExceptionInfo
        
        ''' <summary>
        ''' ResultExceptionInfo holds the details of a server-side exception as four Strings, all of
        ''' which can be Nothing. The StackTrace text is server text, not a client stack.
        ''' </summary>
        Private typeField As String
        
        Private messageField As String
        
        Private stackTraceField As String
        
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
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://redemption-server.example/CouponRedemptionService/RedemptionService.asmx")>  _
    Partial Public Class CsgStatusMessage
        
        ''' <summary>
        ''' CsgStatusMessage is one code and message pair from Result.StatusMessages. Both are
        ''' Strings, and either can be missing.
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
    
    <System.Xml.Serialization.XmlIncludeAttribute(GetType(CustomerAddressRequest)),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://redemption-server.example/CouponRedemptionService/RedemptionService.asmx")>  _
    Partial Public MustInherit Class BusinessEntityBaseOfCustomerAddressRequest
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://redemption-server.example/CouponRedemptionService/RedemptionService.asmx")>  _
    Partial Public Class CustomerAddressRequest
        Inherits CouponProvider.WSRedemptionServiceRedeem.BusinessEntityBaseOfCustomerAddressRequest
        
        ''' <summary>
        ''' CustomerAddressRequest is the only argument of GetCustomerAddress. It derives from
        ''' BusinessEntityBaseOfCustomerAddressRequest, whose XmlInclude names it, so the serializer
        ''' accepts it where that base type is declared.
        ''' </summary>
        Private accountNumberField As String
        
        Public Property AccountNumber() As String
            Get
                Return Me.accountNumberField
            End Get
            Set
                Me.accountNumberField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://redemption-server.example/CouponRedemptionService/RedemptionService.asmx")>  _
    Partial Public Class GiftCardRedemptionResult
        
        ''' <summary>
        ''' GiftCardRedemptionResult repeats the request's account, coupon and CSR fields next to
        ''' the outcome, the adjustment amount, the confirmation or failure text, the redeemed
        ''' events and one postal address. Which of these the server fills in cannot be seen here.
        ''' </summary>
        Private accountIdField As String
        
        Private couponIdField As String
        
        Private couponDescriptionField As String
        
        Private cSRIDField As String
        
        ''' <summary>
        ''' XmlSerializer reads the Char from its numeric code. If the element is missing, it stays
        ''' at character code 0, which callers should not read as a real status.
        ''' </summary>
        Private redemptionStatusField As Char
        
        ''' <summary>
        ''' Decimal keeps full decimal precision for money values. A missing element leaves 0, which
        ''' looks the same as a real zero adjustment.
        ''' </summary>
        Private adjustmentAmountField As Decimal
        
        ''' <summary>
        ''' A missing RedemptionDate element leaves the default Date value, not Nothing.
        ''' </summary>
        Private redemptionDateField As Date
        
        Private confirmationNumberField As String
        
        ''' <summary>
        ''' ConfirmationMessage and ValidationFailureMessage are separate Strings. Nothing in this
        ''' class guarantees that only one of them is set.
        ''' </summary>
        Private confirmationMessageField As String
        
        Private validationFailureMessageField As String
        
        Private cSRLocationField As String
        
        Private cSRRoleField As String
        
        Private cSRFirstNameField As String
        
        Private cSRLastNameField As String
        
        ''' <summary>
        ''' With no XmlElement attribute, this array is read from a RedeemedEvents wrapper element
        ''' that contains one child element per event. If the wrapper is missing, it stays Nothing.
        ''' </summary>
        Private redeemedEventsField() As RedeemedEvent
        
        ''' <summary>
        ''' This single address block has no service or billing split, unlike AccountAddresses. Its
        ''' fields are plain Strings, and any of them can be Nothing.
        ''' </summary>
        Private address1Field As String
        
        Private address2Field As String
        
        Private cityField As String
        
        Private stateField As String
        
        Private zipcodeField As String
        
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
        
        Public Property RedeemedEvents() As RedeemedEvent()
            Get
                Return Me.redeemedEventsField
            End Get
            Set
                Me.redeemedEventsField = value
            End Set
        End Property
        
        Public Property Address1() As String
            Get
                Return Me.address1Field
            End Get
            Set
                Me.address1Field = value
            End Set
        End Property
        
        Public Property Address2() As String
            Get
                Return Me.address2Field
            End Get
            Set
                Me.address2Field = value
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
End Namespace
