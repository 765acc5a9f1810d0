' Client-side plumbing for two SOAP services. In the order namespace, typed completion arguments
' hand the response of a finished asynchronous call to event handlers. In the payment namespace, a
' proxy sends card and bank-transfer payment requests, and XML-serializable classes form their
' headers, bodies and results. A blocking call goes through Invoke and casts element 0 of the
' returned array. An asynchronous call goes through InvokeAsync and a cached callback, which wraps
' the outcome in a typed argument object for the completion event. The proxy keeps its endpoint
' and default-credential settings consistent through shadowed Url and UseDefaultCredentials
' properties, and reads the header object from itself at call time.
Option Strict Off
Option Explicit On

Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace WSCSG_Order
    
    ''' <summary>
    ''' Completion argument for the asynchronous AddOrderSchedule call. The shape is repeated for
    ''' every order operation below: the base class carries the error, the cancellation flag and the
    ''' caller's token, and the derived class adds only a typed view of the single response object.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class AddOrderScheduleCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds the object array produced by the finished invocation. For these one-response
        ''' operations, element 0 is the deserialized response and nothing else is read. It can be
        ''' Nothing when the call failed, which is why Result checks for errors first.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Friend, so only code in this assembly builds these objects. The expected source is a
        ''' proxy's completion callback, which passes the Results, Error, Cancelled and UserState of
        ''' the InvokeCompletedEventArgs straight through.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As AddOrderScheduleResponse
            Get
                ' AsyncCompletedEventArgs throws here before the array is touched. It throws a
                ' TargetInvocationException wrapping Error if the call failed, or an
                ' InvalidOperationException if it was cancelled. A handler must therefore check
                ' Error and Cancelled, or catch, before reading Result.
                Me.RaiseExceptionIfNecessary
                ' A direct cast of the first element. If the service returned another type, this
                ' fails with an InvalidCastException instead of returning Nothing.
                Return CType(Me.results(0),AddOrderScheduleResponse)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion argument for AddTroubleOrder. It uses the same results-array and rethrow pattern
    ''' as the class above.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class AddTroubleOrderCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' The typed result is the shared AddOrderResponse rather than a type named for trouble
        ''' orders. AddSpecialRequestOrder below returns the same response class, so handlers for
        ''' both operations can share result-handling code.
        ''' </summary>
        Public ReadOnly Property Result() As AddOrderResponse
            Get
                ' Throws for a failed or cancelled call, so the cast on the next line only runs
                ' when a response exists.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),AddOrderResponse)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion argument for AddSpecialRequestOrder. Apart from the class name, it is identical
    ''' to the AddTroubleOrder argument.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class AddSpecialRequestOrderCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As AddOrderResponse
            Get
                ' A cancelled call raises InvalidOperationException here even if the server had
                ' already answered.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),AddOrderResponse)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion argument for UpdateTroubleOrder. Its Result has a response type of its own,
    ''' unlike the two add-order variants.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class UpdateTroubleOrderCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As UpdateTroubleOrderResponse
            Get
                ' The error check comes before the array access because results may not hold a
                ' response after a failure.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),UpdateTroubleOrderResponse)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion argument for UpdateSpecialRequestOrder, following the same single-result pattern.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class UpdateSpecialRequestOrderCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As UpdateSpecialRequestOrderResponse
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),UpdateSpecialRequestOrderResponse)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion argument for GetAvailableNumbers. The caller's userState token is kept by the
    ''' base class so one handler can tell overlapping requests apart.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetAvailableNumbersCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As GetAvailableNumbersResponse
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),GetAvailableNumbersResponse)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion argument for GetAvailableVoiceProductList, with the same results-array handling.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetAvailableVoiceProductListCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As GetAvailableVoiceProductListResponse
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),GetAvailableVoiceProductListResponse)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion argument for UpdateOrder. It is the last order operation with a typed event
    ''' result here.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class UpdateOrderCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As UpdateOrderResponse
            Get
                ' As in every class above, reading Result on a faulted call rethrows rather than
                ' returning Nothing.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),UpdateOrderResponse)
            End Get
        End Property
    End Class
    
End Namespace

Namespace WSCSG_Payment
    
    ''' <summary>
    ''' SOAP client for the payment service. It offers card and bank-transfer payments in both
    ''' blocking and event-based forms, and sends RennotorHeaderInfoValue as a header on each call.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="PaymentService", [Namespace]:="http://provider.example/enterprise/billing/csg/payments"),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class PaymentServicePort
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' This object is sent as a SOAP header on both payment calls. The SoapHeader attributes
        ''' find it by the property name "RennotorHeaderInfoValue", so renaming the property breaks
        ''' them.
        ''' </summary>
        Private rennotorHeaderInfoValueField As RennotorHeaderInfo
        
        ''' <summary>
        ''' Cached callback for the asynchronous card call. It is created on the first asynchronous
        ''' request and reused afterwards, so repeated calls share one delegate instead of
        ''' allocating one each time.
        ''' </summary>
        Private AddCardPaymentOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' The EFT counterpart of the cached card callback, filled lazily by AddEFTPaymentAsync.
        ''' </summary>
        Private AddEFTPaymentOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Records whether a caller chose UseDefaultCredentials themselves. The Url setter only
        ''' turns default credentials off when this is False, so an explicit caller choice is never
        ''' overridden by an endpoint change.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        ''' <summary>
        ''' Builds the proxy pointed at the endpoint from application settings. It switches on
        ''' default credentials only when that endpoint is a local development address.
        ''' </summary>
        Public Sub New()
            MyBase.New
            ' Goes through the shadowed Url setter. At this point MyBase.Url is still unset, so
            ' IsLocalFileSystemWebService returns False for the old value and the setter only
            ' stores the new address.
            Me.Url = My.MySettings.Default.EBSServicesProvider_WSCSG_Payment_PaymentServicePort
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                ' This assignment goes through the shadowed property, which sets the explicit flag
                ' to True as a side effect. The next line resets the flag, so the order of these
                ' two lines matters.
                Me.UseDefaultCredentials = true
                ' Marks the credentials as chosen by the constructor, not by a caller. A later
                ' move to a remote Url may then turn them off again.
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' For a non-local endpoint the credential setting counts as fixed, so later Url
                ' changes leave it alone.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' The SoapHeader attributes on both payment methods read and write this property through
        ''' reflection. Whatever object it holds when a call starts is what gets serialized as the
        ''' header.
        ''' </summary>
        Public Property RennotorHeaderInfoValue() As RennotorHeaderInfo
            Get
                Return Me.rennotorHeaderInfoValueField
            End Get
            Set
                Me.rennotorHeaderInfoValueField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Shadows the base Url so that an endpoint change can also adjust default credentials. The
        ''' property must be set through a reference typed as this class; a reference typed as the
        ''' base class skips this logic.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' Writes MyBase directly so the explicit flag stays False. Going through the
                    ' shadowed property would mark the value as caller-chosen.
                    MyBase.UseDefaultCredentials = false
                End If
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' Shadows the base property so that any assignment by a caller is recorded in the explicit
        ''' flag.
        ''' </summary>
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                MyBase.UseDefaultCredentials = value
                ' Once set here, the Url setter will never change the credential setting again for
                ' this instance.
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        ''' <summary>
        ''' Raised from the completion callback only when at least one handler is attached. Handlers
        ''' receive the typed argument built from the invocation's results.
        ''' </summary>
        Public Event AddCardPaymentCompleted As AddCardPaymentCompletedEventHandler
        
        Public Event AddEFTPaymentCompleted As AddEFTPaymentCompletedEventHandler
        
        ''' <summary>
        ''' The header attribute names the RennotorHeaderInfoValue member. Bare style makes the
        ''' request object itself the SOAP body element, with no operation wrapper around it.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("RennotorHeaderInfoValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://provider.example/enterprise/billing/csg/payments:addCardPaymentIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function AddCardPayment(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://provider.example/enterprise/billing/csg/payments")> ByVal AddCardPaymentRequest As AddCardPaymentRequest) As <System.Xml.Serialization.XmlElementAttribute("AddCardPaymentResponse", [Namespace]:="http://provider.example/enterprise/billing/csg/payments")> AddCardPaymentResponse
            ' Invoke finds the method metadata by the name passed here, so the string must match
            ' this method's name exactly. The single-element array follows the one-parameter bare
            ' request shape.
            Dim results() As Object = Me.Invoke("AddCardPayment", New Object() {AddCardPaymentRequest})
            ' Element 0 of the returned array is the deserialized response body. A SOAP fault
            ' surfaces as an exception from Invoke, so this line is not reached in that case.
            Return CType(results(0),AddCardPaymentResponse)
        End Function
        
        ''' <summary>
        ''' Convenience overload that starts the call with no user state. The completion handler
        ''' then sees Nothing as its UserState.
        ''' </summary>
        Public Overloads Sub AddCardPaymentAsync(ByVal AddCardPaymentRequest As AddCardPaymentRequest)
            Me.AddCardPaymentAsync(AddCardPaymentRequest, Nothing)
        End Sub
        
        Public Overloads Sub AddCardPaymentAsync(ByVal AddCardPaymentRequest As AddCardPaymentRequest, ByVal userState As Object)
            ' Lazily binds the callback on first use. Later calls on the same proxy reuse the
            ' stored delegate.
            If (Me.AddCardPaymentOperationCompleted Is Nothing) Then
                Me.AddCardPaymentOperationCompleted = AddressOf Me.OnAddCardPaymentOperationCompleted
            End If
            ' Starts the request and returns at once. userState is the token that CancelAsync and
            ' the completion event use to identify this particular call.
            Me.InvokeAsync("AddCardPayment", New Object() {AddCardPaymentRequest}, Me.AddCardPaymentOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs when InvokeAsync finishes, successful or not. It converts the untyped callback
        ''' argument into the public event.
        ''' </summary>
        Private Sub OnAddCardPaymentOperationCompleted(ByVal arg As Object)
            ' AddCardPaymentCompletedEvent is the hidden backing field of the event. With no
            ' handler attached the outcome, including any error, is silently dropped.
            If (Not (Me.AddCardPaymentCompletedEvent) Is Nothing) Then
                ' InvokeAsync always passes an InvokeCompletedEventArgs to this callback, so the
                ' cast does not fail for calls started by this class.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Passes the error and cancellation state through unchanged. A handler reading
                ' Result on a failed call gets the exception at that point.
                RaiseEvent AddCardPaymentCompleted(Me, New AddCardPaymentCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same header and bare-literal binding as the card payment, under the EFT action name.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("RennotorHeaderInfoValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://provider.example/enterprise/billing/csg/payments:addEFTPaymentIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function AddEFTPayment(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://provider.example/enterprise/billing/csg/payments")> ByVal AddEFTPaymentRequest As AddEFTPaymentRequest) As <System.Xml.Serialization.XmlElementAttribute("AddEFTPaymentResponse", [Namespace]:="http://provider.example/enterprise/billing/csg/payments")> AddEFTPaymentResponse
            ' As with the card call, the name string must equal the method name for Invoke's
            ' reflection lookup.
            Dim results() As Object = Me.Invoke("AddEFTPayment", New Object() {AddEFTPaymentRequest})
            Return CType(results(0),AddEFTPaymentResponse)
        End Function
        
        ''' <summary>
        ''' Overload without state. Several such calls in flight at once all report Nothing as
        ''' UserState.
        ''' </summary>
        Public Overloads Sub AddEFTPaymentAsync(ByVal AddEFTPaymentRequest As AddEFTPaymentRequest)
            Me.AddEFTPaymentAsync(AddEFTPaymentRequest, Nothing)
        End Sub
        
        Public Overloads Sub AddEFTPaymentAsync(ByVal AddEFTPaymentRequest As AddEFTPaymentRequest, ByVal userState As Object)
            ' Lazy one-time creation of the EFT completion delegate, stored for reuse.
            If (Me.AddEFTPaymentOperationCompleted Is Nothing) Then
                Me.AddEFTPaymentOperationCompleted = AddressOf Me.OnAddEFTPaymentOperationCompleted
            End If
            Me.InvokeAsync("AddEFTPayment", New Object() {AddEFTPaymentRequest}, Me.AddEFTPaymentOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' EFT completion callback. It fires the typed event only when a subscriber exists.
        ''' </summary>
        Private Sub OnAddEFTPaymentOperationCompleted(ByVal arg As Object)
            If (Not (Me.AddEFTPaymentCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Carries Results, Error, Cancelled and UserState into the typed EFT argument
                ' without inspecting them.
                RaiseEvent AddEFTPaymentCompleted(Me, New AddEFTPaymentCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Forwards to the base cancellation for the call started with the same userState object.
        ''' The completion event, if handled, then reports Cancelled.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
        
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            ' A missing address counts as remote, so the constructor and the Url setter treat an
            ' unset base Url as non-local.
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            ' The Uri constructor throws UriFormatException for a relative or malformed string, so
            ' any Url assigned to this proxy must be absolute.
            Dim wsUri As System.Uri = New System.Uri(url)
            ' Both tests must pass. A privileged port below 1024 on localhost is treated as a
            ' remote address.
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
    
    ''' <summary>
    ''' The SOAP header object for payment calls. Inheriting SoapHeader gives it the MustUnderstand,
    ''' Actor and DidUnderstand handling of the web services stack. XmlRoot places the header
    ''' element in the service namespace and forbids a nil element.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://provider.example/enterprise/billing/csg/payments"),  _
     System.Xml.Serialization.XmlRootAttribute([Namespace]:="http://provider.example/enterprise/billing/csg/payments", IsNullable:=false)>  _
    Public Class RennotorHeaderInfo
        Inherits System.Web.Services.Protocols.SoapHeader
        
        ''' <summary>
        ''' A Guid value type, so an unset header still serializes a value for it rather than
        ''' omitting the element.
        ''' </summary>
        Private tranIdField As System.Guid
        
        Private logOnlyField As Boolean
        
        ''' <summary>
        ''' Enum-typed, so the serializer writes the enum's XML name. A value outside the declared
        ''' members makes serialization fail.
        ''' </summary>
        Private dataSourceOverrideField As DataSourceOverrideType
        
        ''' <summary>
        ''' Backing array for AnyAttr. Attributes on the header element that match no declared
        ''' member are collected here when reading, and written back out when sending.
        ''' </summary>
        Private anyAttrField() As System.Xml.XmlAttribute
        
        Public Property TranId() As System.Guid
            Get
                Return Me.tranIdField
            End Get
            Set
                Me.tranIdField = value
            End Set
        End Property
        
        Public Property LogOnly() As Boolean
            Get
                Return Me.logOnlyField
            End Get
            Set
                Me.logOnlyField = value
            End Set
        End Property
        
        Public Property DataSourceOverride() As DataSourceOverrideType
            Get
                Return Me.dataSourceOverrideField
            End Get
            Set
                Me.dataSourceOverrideField = value
            End Set
        End Property
        
        ''' <summary>
        ''' XmlAnyAttribute makes this a catch-all. Unknown attributes are kept instead of
        ''' discarded, so a header round-trips without losing them.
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
    
    ''' <summary>
    ''' Body returned for a bank-transfer payment. It identifies the account and the batch entry the
    ''' payment was filed under, next to a per-call outcome.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://provider.example/enterprise/billing/csg/payments")>  _
    Public Class EFTPaymentResponse
        
        Private accountIdField As String
        
        Private batchField As String
        
        Private batchDetailNumberField As String
        
        ''' <summary>
        ''' The outcome of the call is carried here as data, not as a SOAP fault. Callers inspect it
        ''' after a call that returned normally.
        ''' </summary>
        Private resultField As MultiCallResult
        
        Public Property AccountId() As String
            Get
                Return Me.accountIdField
            End Get
            Set
                Me.accountIdField = value
            End Set
        End Property
        
        Public Property Batch() As String
            Get
                Return Me.batchField
            End Get
            Set
                Me.batchField = value
            End Set
        End Property
        
        Public Property BatchDetailNumber() As String
            Get
                Return Me.batchDetailNumberField
            End Get
            Set
                Me.batchDetailNumberField = value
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
    End Class
    
    ''' <summary>
    ''' Per-call outcome carried inside payment responses. It records whether the operation was
    ''' attempted and, if an error occurred, its details.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://provider.example/enterprise/billing/csg/payments")>  _
    Public Class MultiCallResult
        
        Private wasAttemptedField As Boolean
        
        Private exceptionInfoField As ResultExceptionInfo
        
        ''' <summary>
        ''' The lower-case first letter is kept because the property name becomes the XML element
        ''' name. Renaming it would stop the serializer from matching the element the service sends.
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
        ''' Nothing when the service sends no exception element. Callers check it for Nothing before
        ''' reading its fields.
        ''' </summary>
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
    ''' Error details sent by the service as plain strings: type name, message, stack text and code.
    ''' They are values reported by the server, not exceptions in this process.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://provider.example/enterprise/billing/csg/payments")>  _
    Public Class ResultExceptionInfo
        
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
    
    ''' <summary>
    ''' Request body for a bank-transfer payment. It pairs routing information with the account and
    ''' the bank details to charge.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://provider.example/enterprise/billing/csg/payments")>  _
    Public Class EFTPaymentRequest
        
        ''' <summary>
        ''' This is a body element inside the request. It is separate from the RennotorHeaderInfo
        ''' SOAP header.
        ''' </summary>
        Private csgHeaderInfoField As CsgHeaderInfo
        
        Private accountIdField As String
        
        ''' <summary>
        ''' Nested bank data uses an anonymous XML type, so it is written inline under this element
        ''' with no named schema type of its own.
        ''' </summary>
        Private bankAccountField As EFTPaymentRequestBankAccount
        
        Public Property CsgHeaderInfo() As CsgHeaderInfo
            Get
                Return Me.csgHeaderInfoField
            End Get
            Set
                Me.csgHeaderInfoField = value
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
        
        Public Property BankAccount() As EFTPaymentRequestBankAccount
            Get
                Return Me.bankAccountField
            End Get
            Set
                Me.bankAccountField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Routing block carried inside request bodies. Its three strings are sent as given, and a
    ''' Nothing value leaves its element out.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://provider.example/enterprise/billing/csg/payments")>  _
    Public Class CsgHeaderInfo
        
        Private regionField As String
        
        Private routingAreaField As String
        
        Private conversationIdField As String
        
        Public Property Region() As String
            Get
                Return Me.regionField
            End Get
            Set
                Me.regionField = value
            End Set
        End Property
        
        Public Property RoutingArea() As String
            Get
                Return Me.routingAreaField
            End Get
            Set
                Me.routingAreaField = value
            End Set
        End Property
        
        Public Property ConversationId() As String
            Get
                Return Me.conversationIdField
            End Get
            Set
                Me.conversationIdField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' AnonymousType means this class maps to an inline schema type defined inside its parent
    ''' element. Its only use here is as EFTPaymentRequest.BankAccount.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://provider.example/enterprise/billing/csg/payments")>  _
    Public Class EFTPaymentRequestBankAccount
        
        Private numberField As String
        
        Private routingNumberField As String
        
        ''' <summary>
        ''' Enum-typed account kind. As a value type it is always serialized, and an unset value
        ''' sends the enum's default member.
        ''' </summary>
        Private typeField As EFTPaymentRequestBankAccountType
        
        ''' <summary>
        ''' Decimal keeps the amount free of binary rounding. As a value type it is always written,
        ''' so an unset amount is sent as 0.
        ''' </summary>
        Private amountField As Decimal
        
        Private sourceField As String
        
        Public Property Number() As String
            Get
                Return Me.numberField
            End Get
            Set
                Me.numberField = value
            End Set
        End Property
        
        Public Property RoutingNumber() As String
            Get
                Return Me.routingNumberField
            End Get
            Set
                Me.routingNumberField = value
            End Set
        End Property
        
        Public Property Type() As EFTPaymentRequestBankAccountType
            Get
                Return Me.typeField
            End Get
            Set
                Me.typeField = value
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
        
        Public Property Source() As String
            Get
                Return Me.sourceField
            End Get
            Set
                Me.sourceField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Body returned for a card payment. It gives the account, the per-call outcome and the card
    ''' authorization details.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://provider.example/enterprise/billing/csg/payments")>  _
    Public Class CardPaymentResponse
        
        Private accountIdField As String
        
        Private resultField As MultiCallResult
        
        ''' <summary>
        ''' Nothing when the service sends no authorization element. Check it before reading the
        ''' nested verification results.
        ''' </summary>
        Private authorizationField As CardPaymentResponseAuthorization
        
        Public Property AccountId() As String
            Get
                Return Me.accountIdField
            End Get
            Set
                Me.accountIdField = value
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
        
        Public Property Authorization() As CardPaymentResponseAuthorization
            Get
                Return Me.authorizationField
            End Get
            Set
                Me.authorizationField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Authorization details nested inline in a card payment response. The response, rejection and
    ''' indicator values are kept as the raw strings the service sends.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://provider.example/enterprise/billing/csg/payments")>  _
    Public Class CardPaymentResponseAuthorization
        
        Private responseField As String
        
        Private numberField As String
        
        ''' <summary>
        ''' The amount in the authorization record, kept in Decimal. It can differ from the amount
        ''' the caller requested.
        ''' </summary>
        Private amountField As Decimal
        
        Private rejectReasonField As String
        
        Private debitCardIndicatorField As String
        
        ''' <summary>
        ''' The card security and address checks each come back as a code-and-message pair. Each is
        ''' Nothing when the service omits it.
        ''' </summary>
        Private securityVerificationField As CardPaymentResponseAuthorizationSecurityVerification
        
        Private addressVerificationField As CardPaymentResponseAuthorizationAddressVerification
        
        Public Property Response() As String
            Get
                Return Me.responseField
            End Get
            Set
                Me.responseField = value
            End Set
        End Property
        
        Public Property Number() As String
            Get
                Return Me.numberField
            End Get
            Set
                Me.numberField = value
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
        
        Public Property RejectReason() As String
            Get
                Return Me.rejectReasonField
            End Get
            Set
                Me.rejectReasonField = value
            End Set
        End Property
        
        Public Property DebitCardIndicator() As String
            Get
                Return Me.debitCardIndicatorField
            End Get
            Set
                Me.debitCardIndicatorField = value
            End Set
        End Property
        
        Public Property SecurityVerification() As CardPaymentResponseAuthorizationSecurityVerification
            Get
                Return Me.securityVerificationField
            End Get
            Set
                Me.securityVerificationField = value
            End Set
        End Property
        
        Public Property AddressVerification() As CardPaymentResponseAuthorizationAddressVerification
            Get
                Return Me.addressVerificationField
            End Get
            Set
                Me.addressVerificationField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Inline code-and-message pair for the card security check. It has the same shape as the
    ''' address check but is a separate XML type.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://provider.example/enterprise/billing/csg/payments")>  _
    Public Class CardPaymentResponseAuthorizationSecurityVerification
        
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
    
    ''' <summary>
    ''' Inline code-and-message pair for the address check. It stays a class of its own because each
    ''' anonymous XML type maps to one class.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://provider.example/enterprise/billing/csg/payments")>  _
    Public Class CardPaymentResponseAuthorizationAddressVerification
        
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
    
    ''' <summary>
    ''' A single status code and message. Several of them can appear under a Result.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://provider.example/enterprise/billing/csg/payments")>  _
    Public Class CsgStatusMessage
        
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
    
    ''' <summary>
    ''' General outcome record in the service namespace. It combines a return code, classification,
    ''' description, origin, timestamp, optional error details and any number of status messages.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://provider.example/enterprise/billing/csg/payments")>  _
    Public Class Result
        
        ''' <summary>
        ''' Enum-typed, so an element value the enum does not declare makes deserialization throw
        ''' instead of giving a default.
        ''' </summary>
        Private returnCodeField As ResultReturnCode
        
        Private referenceCodeField As String
        
        Private typeField As ResultType
        
        Private descriptionField As String
        
        ''' <summary>
        ''' A value type, so it is always present after deserialization. Its time-zone kind follows
        ''' the XML serializer's handling of the dateTime value.
        ''' </summary>
        Private dateTimeField As Date
        
        Private sourceField As String
        
        Private serverField As String
        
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
        ''' XmlElement on an array removes the wrapper element. Each message is written as its own
        ''' sibling StatusMessages element, and Nothing writes none.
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
    
End Namespace
