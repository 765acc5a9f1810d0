Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace WSCSG_Order

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="OrderService", [Namespace]:="http://rennotor.com/enterprise/billing/csg/orders")>  _
    Partial Public Class OrderServicePort
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' This is the backing field for the header property. It stays Nothing until a caller
        ''' assigns a header.
        ''' </summary>
        Private rennotorHeaderInfoValueField As RennotorHeaderInfo
        
        ''' <summary>
        ''' One completion delegate exists per operation. Each is filled in lazily by the matching
        ''' Async method.
        ''' </summary>
        Private GetOrdersOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Both AddOrderAsync overloads end up using this one field, so it stays Nothing on an
        ''' instance whose callers only ever call AddOrder synchronously.
        ''' </summary>
        Private AddOrderOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetOrderScheduleOperationCompleted As System.Threading.SendOrPostCallback
        
        Private DeleteOrderOperationCompleted As System.Threading.SendOrPostCallback
        
        Private AddOrderScheduleOperationCompleted As System.Threading.SendOrPostCallback
        
        Private AddTroubleOrderOperationCompleted As System.Threading.SendOrPostCallback
        
        Private AddSpecialRequestOrderOperationCompleted As System.Threading.SendOrPostCallback
        
        Private UpdateTroubleOrderOperationCompleted As System.Threading.SendOrPostCallback
        
        Private UpdateSpecialRequestOrderOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetAvailableNumbersOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetAvailableVoiceProductListOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Each operation pairs a field like this with one private completion method and one public
        ''' Completed event. Only that operation's two-argument Async method links the three, so
        ''' renaming any of them means changing that method as well.
        ''' </summary>
        Private UpdateOrderOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' This records whether a caller has chosen UseDefaultCredentials. While it is False, the
        ''' Url setter may turn default credentials off.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        ''' <summary>
        ''' Construction leaves the instance in one of two credential modes. Example: a configured
        ''' endpoint on localhost port 8080 is local, so default credentials start on and the flag
        ''' ends False. An endpoint on port 80, or on any host other than localhost, is non-local,
        ''' so UseDefaultCredentials keeps the base class's value and the flag ends True.
        ''' </summary>
        Public Sub New()
            ' The base constructor runs before anything here, so the address it leaves in the base
            ' Url is what the Url setter tests as the current address on the first assignment.
            MyBase.New
            ' The endpoint comes from application settings, so pointing at another service
            ' instance needs no code change. This assignment goes through the shadowed Url setter
            ' below.
            Me.Url = Global.EBSServicesProvider.My.MySettings.Default.EBSServicesProvider_WSCSG_Order_OrderServicePort
            ' The Url getter returns MyBase.Url unchanged, so this tests exactly the configured
            ' value the setter has just stored.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                Me.UseDefaultCredentials = true
                ' This must come after the line above. The shadowed UseDefaultCredentials setter
                ' has just set the flag to True, and this line puts it back to False. That keeps
                ' default credentials under automatic control, so a later move to a non-local Url
                ' can still turn them off.
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' For a non-local endpoint the flag is set as if a caller had chosen. Later Url
                ' changes then leave UseDefaultCredentials as the base class holds it.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' This must be set before an operation is called, because every operation in this class
        ''' reads it for the outgoing header. The value stays on the instance and goes out with
        ''' every later call until it is replaced.
        ''' </summary>
        Public Property RennotorHeaderInfoValue() As RennotorHeaderInfo
            Get
                ' Nothing is computed here. When the framework builds a request it reads the value
                ' through this property, found by the name given in each operation's SoapHeader
                ' attribute.
                Return Me.rennotorHeaderInfoValueField
            End Get
            Set
                ' No check is made. Whatever is assigned, Nothing included, is what the next call
                ' on this instance picks up, and every call made through the instance shares it,
                ' whether synchronous or async.
                Me.rennotorHeaderInfoValueField = value
            End Set
        End Property
        
        ''' <summary>
        ''' This is declared Shadows, not Overrides. Code that holds the object as
        ''' SoapHttpClientProtocol reaches the base property and skips the credential check.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                ' The getter adds nothing, so the shadowing matters only for writes. Reads through
                ' either type give the same address.
                Return MyBase.Url
            End Get
            Set
                ' All three tests must hold before credentials change. Example: the current
                ' address is on localhost port 8080, the flag is False and the new address is on
                ' port 80 of another host, so all three pass and default credentials go off. If
                ' the new address is localhost port 9000, the third test fails and nothing
                ' changes. This setter only ever turns credentials off, so moving from a non-local
                ' address back to a local one does not turn them on again.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' Writing MyBase rather than Me keeps the flag False. Going through the
                    ' shadowed UseDefaultCredentials setter would mark the value as explicitly
                    ' chosen and stop every later automatic change.
                    MyBase.UseDefaultCredentials = false
                End If
                ' The address is stored only after the check, because the check needs the old
                ' address still in MyBase.Url. If it were stored first, the first test would look
                ' at the new address, and the first and third tests could never both pass, so
                ' credentials would never be turned off.
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' Like Url, this is reached only through an OrderServicePort reference. Setting it through
        ''' a base-type reference leaves the flag unchanged.
        ''' </summary>
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                ' Reads pass straight through, so the value seen here may come from the
                ' constructor, from the Url setter or from a caller.
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                ' The value lives only in the base class. This class keeps just the flag that
                ' records whether the value was chosen.
                MyBase.UseDefaultCredentials = value
                ' Any explicit assignment, True or False, pins the value. After it, the Url setter
                ' never changes credentials again for this instance.
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        ''' <summary>
        ''' These events fire only for calls started through the matching Async method. Synchronous
        ''' calls return or throw directly.
        ''' </summary>
        Public Event GetOrdersCompleted As GetOrdersCompletedEventHandler
        
        ''' <summary>
        ''' This is raised only from OnAddOrderOperationCompleted, and only when an AddOrderAsync
        ''' call finishes while a handler is attached.
        ''' </summary>
        Public Event AddOrderCompleted As AddOrderCompletedEventHandler
        
        Public Event GetOrderScheduleCompleted As GetOrderScheduleCompletedEventHandler
        
        Public Event DeleteOrderCompleted As DeleteOrderCompletedEventHandler
        
        Public Event AddOrderScheduleCompleted As AddOrderScheduleCompletedEventHandler
        
        Public Event AddTroubleOrderCompleted As AddTroubleOrderCompletedEventHandler
        
        Public Event AddSpecialRequestOrderCompleted As AddSpecialRequestOrderCompletedEventHandler
        
        Public Event UpdateTroubleOrderCompleted As UpdateTroubleOrderCompletedEventHandler
        
        Public Event UpdateSpecialRequestOrderCompleted As UpdateSpecialRequestOrderCompletedEventHandler
        
        Public Event GetAvailableNumbersCompleted As GetAvailableNumbersCompletedEventHandler
        
        Public Event GetAvailableVoiceProductListCompleted As GetAvailableVoiceProductListCompletedEventHandler
        
        ''' <summary>
        ''' Every event here is raised with this client as sender, so one handler can serve several
        ''' instances and still tell them apart.
        ''' </summary>
        Public Event UpdateOrderCompleted As UpdateOrderCompletedEventHandler
        
        ''' <summary>
        ''' The action string must match the service binding exactly. With the Bare style, the
        ''' request object is the whole body element and is not wrapped in an operation element.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://rennotor.com/enterprise/billing/csg/orders:getOrdersIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare),  _
         System.Web.Services.Protocols.SoapHeaderAttribute("RennotorHeaderInfoValue")>  _
        Public Function GetOrders(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://rennotor.com/enterprise/billing/csg/orders")> ByVal GetOrdersRequest As GetOrdersRequest) As <System.Xml.Serialization.XmlElementAttribute("GetOrdersResponse", [Namespace]:="http://rennotor.com/enterprise/billing/csg/orders")> GetOrdersResponse
            ' The name passed to Invoke must equal this method's name, since the framework finds
            ' the SOAP attributes above by that name. A SOAP fault comes back as an exception
            ' thrown from Invoke, not as a value in results.
            Dim results() As Object = Me.Invoke("GetOrders", New Object() {GetOrdersRequest})
            ' With the Bare style and one return element, the results array holds a single item,
            ' the deserialized response, at index 0. CType throws if that item is of another type.
            ' A Nothing item is returned as Nothing without an exception.
            Return CType(results(0),GetOrdersResponse)
        End Function
        
        ''' <summary>
        ''' This overload passes Nothing as userState. The other overload is the one to use when a
        ''' completion must be told apart from concurrent ones or targeted by CancelAsync.
        ''' </summary>
        Public Overloads Sub GetOrdersAsync(ByVal GetOrdersRequest As GetOrdersRequest)
            ' Both overloads share one completion path and differ only in the userState they pass
            ' on.
            Me.GetOrdersAsync(GetOrdersRequest, Nothing)
        End Sub
        
        ''' <summary>
        ''' This returns as soon as the call is started, and the outcome arrives later through
        ''' OnGetOrdersOperationCompleted and the GetOrdersCompleted event. Callers that start
        ''' several GetOrders calls at once pass a distinct userState to each, since that object is
        ''' what the event and CancelAsync use to tell the calls apart.
        ''' </summary>
        Public Overloads Sub GetOrdersAsync(ByVal GetOrdersRequest As GetOrdersRequest, ByVal userState As Object)
            ' The completion delegate is created once per instance, on the first async call of
            ' this operation, and reused afterward.
            If (Me.GetOrdersOperationCompleted Is Nothing) Then
                ' AddressOf builds the delegate only here. Later calls reuse the same delegate
                ' object instead of making a new one each time.
                Me.GetOrdersOperationCompleted = AddressOf Me.OnGetOrdersOperationCompleted
            End If
            ' The request is wrapped in a new one-item array on every call, the same shape the
            ' synchronous Invoke uses. The name must again equal GetOrders so that the attributes
            ' on that method govern the async call too.
            Me.InvokeAsync("GetOrders", New Object() {GetOrdersRequest}, Me.GetOrdersOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' The base class calls this through the SendOrPostCallback stored above and passes an
        ''' InvokeCompletedEventArgs typed as Object. Under the event-based async pattern, the call
        ''' is posted through the synchronization context that was current when GetOrdersAsync ran.
        ''' </summary>
        Private Sub OnGetOrdersOperationCompleted(ByVal arg As Object)
            ' With no handler attached, the completion is discarded, including any error or
            ' cancellation. The event must be attached before the Async method is called.
            If (Not (Me.GetOrdersCompletedEvent) Is Nothing) Then
                ' The cast depends on the base class passing InvokeCompletedEventArgs. In this
                ' class the method is reached only through the cached delegate.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The error and cancellation details travel in the event arguments. Nothing is
                ' thrown to the code that started the call.
                RaiseEvent GetOrdersCompleted(Me, New GetOrdersCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://rennotor.com/enterprise/billing/csg/orders:addOrderIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare),  _
         System.Web.Services.Protocols.SoapHeaderAttribute("RennotorHeaderInfoValue")>  _
        Public Function AddOrder(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://rennotor.com/enterprise/billing/csg/orders")> ByVal AddOrderRequest As AddOrderRequest) As <System.Xml.Serialization.XmlElementAttribute("AddOrderResponse", [Namespace]:="http://rennotor.com/enterprise/billing/csg/orders")> AddOrderResponse
            ' Invoke blocks the calling thread until the reply arrives or the Timeout inherited
            ' from the base class runs out. A timeout, like a SOAP fault, comes back as a thrown
            ' exception.
            Dim results() As Object = Me.Invoke("AddOrder", New Object() {AddOrderRequest})
            Return CType(results(0),AddOrderResponse)
        End Function
        
        Public Overloads Sub AddOrderAsync(ByVal AddOrderRequest As AddOrderRequest)
            Me.AddOrderAsync(AddOrderRequest, Nothing)
        End Sub
        
        Public Overloads Sub AddOrderAsync(ByVal AddOrderRequest As AddOrderRequest, ByVal userState As Object)
            ' This check-then-assign takes no lock. If two threads start the first call together,
            ' each may build a delegate, and either works because both point at the same method.
            If (Me.AddOrderOperationCompleted Is Nothing) Then
                Me.AddOrderOperationCompleted = AddressOf Me.OnAddOrderOperationCompleted
            End If
            Me.InvokeAsync("AddOrder", New Object() {AddOrderRequest}, Me.AddOrderOperationCompleted, userState)
        End Sub
        
        Private Sub OnAddOrderOperationCompleted(ByVal arg As Object)
            ' The same rule holds for every operation: without a subscriber, the result, the error
            ' and the cancellation are all discarded.
            If (Not (Me.AddOrderCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The raw results array goes on unchanged, together with the error, the
                ' cancellation flag and the userState from the base class.
                RaiseEvent AddOrderCompleted(Me, New AddOrderCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The SoapHeader attribute is listed first here, unlike most operations. Attribute order
        ''' has no effect, so the header is bound the same way.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("RennotorHeaderInfoValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://rennotor.com/enterprise/billing/csg/orders:getOrderScheduleIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function GetOrderSchedule(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://rennotor.com/enterprise/billing/csg/orders")> ByVal GetOrderScheduleRequest As GetOrderScheduleRequest) As <System.Xml.Serialization.XmlElementAttribute("GetOrderScheduleResponse", [Namespace]:="http://rennotor.com/enterprise/billing/csg/orders")> GetOrderScheduleResponse
            Dim results() As Object = Me.Invoke("GetOrderSchedule", New Object() {GetOrderScheduleRequest})
            ' As in GetOrders, index 0 holds the only element, because the return is one Bare
            ' element named GetOrderScheduleResponse.
            Return CType(results(0),GetOrderScheduleResponse)
        End Function
        
        Public Overloads Sub GetOrderScheduleAsync(ByVal GetOrderScheduleRequest As GetOrderScheduleRequest)
            Me.GetOrderScheduleAsync(GetOrderScheduleRequest, Nothing)
        End Sub
        
        Public Overloads Sub GetOrderScheduleAsync(ByVal GetOrderScheduleRequest As GetOrderScheduleRequest, ByVal userState As Object)
            If (Me.GetOrderScheduleOperationCompleted Is Nothing) Then
                Me.GetOrderScheduleOperationCompleted = AddressOf Me.OnGetOrderScheduleOperationCompleted
            End If
            Me.InvokeAsync("GetOrderSchedule", New Object() {GetOrderScheduleRequest}, Me.GetOrderScheduleOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetOrderScheduleOperationCompleted(ByVal arg As Object)
            ' The event is read once for this test and again inside RaiseEvent. In VB, RaiseEvent
            ' does nothing if no handler is attached at that moment, so a handler removed in
            ' between causes no error.
            If (Not (Me.GetOrderScheduleCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetOrderScheduleCompleted(Me, New GetOrderScheduleCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Like every operation here, DeleteOrder sends the header object held at the time of the
        ''' call. If that object's contents changed since the last call, the new contents go out.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://rennotor.com/enterprise/billing/csg/orders:deleteOrderIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare),  _
         System.Web.Services.Protocols.SoapHeaderAttribute("RennotorHeaderInfoValue")>  _
        Public Function DeleteOrder(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://rennotor.com/enterprise/billing/csg/orders")> ByVal DeleteOrderRequest As DeleteOrderRequest) As <System.Xml.Serialization.XmlElementAttribute("DeleteOrderResponse", [Namespace]:="http://rennotor.com/enterprise/billing/csg/orders")> DeleteOrderResponse
            Dim results() As Object = Me.Invoke("DeleteOrder", New Object() {DeleteOrderRequest})
            Return CType(results(0),DeleteOrderResponse)
        End Function
        
        Public Overloads Sub DeleteOrderAsync(ByVal DeleteOrderRequest As DeleteOrderRequest)
            Me.DeleteOrderAsync(DeleteOrderRequest, Nothing)
        End Sub
        
        Public Overloads Sub DeleteOrderAsync(ByVal DeleteOrderRequest As DeleteOrderRequest, ByVal userState As Object)
            If (Me.DeleteOrderOperationCompleted Is Nothing) Then
                Me.DeleteOrderOperationCompleted = AddressOf Me.OnDeleteOrderOperationCompleted
            End If
            Me.InvokeAsync("DeleteOrder", New Object() {DeleteOrderRequest}, Me.DeleteOrderOperationCompleted, userState)
        End Sub
        
        Private Sub OnDeleteOrderOperationCompleted(ByVal arg As Object)
            If (Not (Me.DeleteOrderCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent DeleteOrderCompleted(Me, New DeleteOrderCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' AddOrderSchedule and GetOrderSchedule share no state in this class. Each call stands
        ''' alone, apart from the header, Url and credentials held on the instance.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://rennotor.com/enterprise/billing/csg/orders:addOrderScheduleIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare),  _
         System.Web.Services.Protocols.SoapHeaderAttribute("RennotorHeaderInfoValue")>  _
        Public Function AddOrderSchedule(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://rennotor.com/enterprise/billing/csg/orders")> ByVal AddOrderScheduleRequest As AddOrderScheduleRequest) As <System.Xml.Serialization.XmlElementAttribute("AddOrderScheduleResponse", [Namespace]:="http://rennotor.com/enterprise/billing/csg/orders")> AddOrderScheduleResponse
            Dim results() As Object = Me.Invoke("AddOrderSchedule", New Object() {AddOrderScheduleRequest})
            Return CType(results(0),AddOrderScheduleResponse)
        End Function
        
        Public Overloads Sub AddOrderScheduleAsync(ByVal AddOrderScheduleRequest As AddOrderScheduleRequest)
            Me.AddOrderScheduleAsync(AddOrderScheduleRequest, Nothing)
        End Sub
        
        ''' <summary>
        ''' The request is not checked for Nothing here. It is placed in the array as given and
        ''' passed on.
        ''' </summary>
        Public Overloads Sub AddOrderScheduleAsync(ByVal AddOrderScheduleRequest As AddOrderScheduleRequest, ByVal userState As Object)
            If (Me.AddOrderScheduleOperationCompleted Is Nothing) Then
                Me.AddOrderScheduleOperationCompleted = AddressOf Me.OnAddOrderScheduleOperationCompleted
            End If
            Me.InvokeAsync("AddOrderSchedule", New Object() {AddOrderScheduleRequest}, Me.AddOrderScheduleOperationCompleted, userState)
        End Sub
        
        Private Sub OnAddOrderScheduleOperationCompleted(ByVal arg As Object)
            If (Not (Me.AddOrderScheduleCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent AddOrderScheduleCompleted(Me, New AddOrderScheduleCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' AddTroubleOrder sends its own action and request element, yet its reply is the element
        ''' named AddOrderResponse, the same as AddOrder and AddSpecialRequestOrder.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://rennotor.com/enterprise/billing/csg/orders:addTroubleOrderIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare),  _
         System.Web.Services.Protocols.SoapHeaderAttribute("RennotorHeaderInfoValue")>  _
        Public Function AddTroubleOrder(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://rennotor.com/enterprise/billing/csg/orders")> ByVal AddTroubleOrderRequest As AddTroubleOrderRequest) As <System.Xml.Serialization.XmlElementAttribute("AddOrderResponse", [Namespace]:="http://rennotor.com/enterprise/billing/csg/orders")> AddOrderResponse
            Dim results() As Object = Me.Invoke("AddTroubleOrder", New Object() {AddTroubleOrderRequest})
            ' The cast assumes the response element deserialized to AddOrderResponse. Changing the
            ' return element name above would break that.
            Return CType(results(0),AddOrderResponse)
        End Function
        
        Public Overloads Sub AddTroubleOrderAsync(ByVal AddTroubleOrderRequest As AddTroubleOrderRequest)
            Me.AddTroubleOrderAsync(AddTroubleOrderRequest, Nothing)
        End Sub
        
        Public Overloads Sub AddTroubleOrderAsync(ByVal AddTroubleOrderRequest As AddTroubleOrderRequest, ByVal userState As Object)
            If (Me.AddTroubleOrderOperationCompleted Is Nothing) Then
                Me.AddTroubleOrderOperationCompleted = AddressOf Me.OnAddTroubleOrderOperationCompleted
            End If
            ' Although its reply type matches AddOrder, this call completes through its own
            ' delegate and event. An AddOrderCompleted handler never sees it.
            Me.InvokeAsync("AddTroubleOrder", New Object() {AddTroubleOrderRequest}, Me.AddTroubleOrderOperationCompleted, userState)
        End Sub
        
        Private Sub OnAddTroubleOrderOperationCompleted(ByVal arg As Object)
            If (Not (Me.AddTroubleOrderCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent AddTroubleOrderCompleted(Me, New AddTroubleOrderCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://rennotor.com/enterprise/billing/csg/orders:addSpecialRequestOrderIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare),  _
         System.Web.Services.Protocols.SoapHeaderAttribute("RennotorHeaderInfoValue")>  _
        Public Function AddSpecialRequestOrder(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://rennotor.com/enterprise/billing/csg/orders")> ByVal AddSpecialRequestOrderRequest As AddSpecialRequestOrderRequest) As <System.Xml.Serialization.XmlElementAttribute("AddOrderResponse", [Namespace]:="http://rennotor.com/enterprise/billing/csg/orders")> AddOrderResponse
            Dim results() As Object = Me.Invoke("AddSpecialRequestOrder", New Object() {AddSpecialRequestOrderRequest})
            ' This is the same cast as in AddOrder, so code that handles AddOrderResponse can take
            ' the result of any of the three add operations.
            Return CType(results(0),AddOrderResponse)
        End Function
        
        Public Overloads Sub AddSpecialRequestOrderAsync(ByVal AddSpecialRequestOrderRequest As AddSpecialRequestOrderRequest)
            Me.AddSpecialRequestOrderAsync(AddSpecialRequestOrderRequest, Nothing)
        End Sub
        
        Public Overloads Sub AddSpecialRequestOrderAsync(ByVal AddSpecialRequestOrderRequest As AddSpecialRequestOrderRequest, ByVal userState As Object)
            If (Me.AddSpecialRequestOrderOperationCompleted Is Nothing) Then
                Me.AddSpecialRequestOrderOperationCompleted = AddressOf Me.OnAddSpecialRequestOrderOperationCompleted
            End If
            Me.InvokeAsync("AddSpecialRequestOrder", New Object() {AddSpecialRequestOrderRequest}, Me.AddSpecialRequestOrderOperationCompleted, userState)
        End Sub
        
        Private Sub OnAddSpecialRequestOrderOperationCompleted(ByVal arg As Object)
            If (Not (Me.AddSpecialRequestOrderCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent AddSpecialRequestOrderCompleted(Me, New AddSpecialRequestOrderCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapHeaderAttribute("RennotorHeaderInfoValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://rennotor.com/enterprise/billing/csg/orders:updateTroubleOrderIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function UpdateTroubleOrder(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://rennotor.com/enterprise/billing/csg/orders")> ByVal UpdateTroubleOrderRequest As UpdateTroubleOrderRequest) As <System.Xml.Serialization.XmlElementAttribute("UpdateTroubleOrderResponse", [Namespace]:="http://rennotor.com/enterprise/billing/csg/orders")> UpdateTroubleOrderResponse
            ' Unlike AddTroubleOrder, the update has its own response type,
            ' UpdateTroubleOrderResponse. The replies of the two trouble operations are therefore
            ' not interchangeable.
            Dim results() As Object = Me.Invoke("UpdateTroubleOrder", New Object() {UpdateTroubleOrderRequest})
            Return CType(results(0),UpdateTroubleOrderResponse)
        End Function
        
        Public Overloads Sub UpdateTroubleOrderAsync(ByVal UpdateTroubleOrderRequest As UpdateTroubleOrderRequest)
            Me.UpdateTroubleOrderAsync(UpdateTroubleOrderRequest, Nothing)
        End Sub
        
        Public Overloads Sub UpdateTroubleOrderAsync(ByVal UpdateTroubleOrderRequest As UpdateTroubleOrderRequest, ByVal userState As Object)
            If (Me.UpdateTroubleOrderOperationCompleted Is Nothing) Then
                Me.UpdateTroubleOrderOperationCompleted = AddressOf Me.OnUpdateTroubleOrderOperationCompleted
            End If
            Me.InvokeAsync("UpdateTroubleOrder", New Object() {UpdateTroubleOrderRequest}, Me.UpdateTroubleOrderOperationCompleted, userState)
        End Sub
        
        Private Sub OnUpdateTroubleOrderOperationCompleted(ByVal arg As Object)
            If (Not (Me.UpdateTroubleOrderCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent UpdateTroubleOrderCompleted(Me, New UpdateTroubleOrderCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://rennotor.com/enterprise/billing/csg/orders:updateSpecialRequestOrderIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare),  _
         System.Web.Services.Protocols.SoapHeaderAttribute("RennotorHeaderInfoValue")>  _
        Public Function UpdateSpecialRequestOrder(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://rennotor.com/enterprise/billing/csg/orders")> ByVal UpdateSpecialRequestOrderRequest As UpdateSpecialRequestOrderRequest) As <System.Xml.Serialization.XmlElementAttribute("UpdateSpecialRequestOrderResponse", [Namespace]:="http://rennotor.com/enterprise/billing/csg/orders")> UpdateSpecialRequestOrderResponse
            ' The reply must deserialize to UpdateSpecialRequestOrderResponse, not
            ' AddOrderResponse, for this cast to succeed.
            Dim results() As Object = Me.Invoke("UpdateSpecialRequestOrder", New Object() {UpdateSpecialRequestOrderRequest})
            Return CType(results(0),UpdateSpecialRequestOrderResponse)
        End Function
        
        Public Overloads Sub UpdateSpecialRequestOrderAsync(ByVal UpdateSpecialRequestOrderRequest As UpdateSpecialRequestOrderRequest)
            Me.UpdateSpecialRequestOrderAsync(UpdateSpecialRequestOrderRequest, Nothing)
        End Sub
        
        Public Overloads Sub UpdateSpecialRequestOrderAsync(ByVal UpdateSpecialRequestOrderRequest As UpdateSpecialRequestOrderRequest, ByVal userState As Object)
            If (Me.UpdateSpecialRequestOrderOperationCompleted Is Nothing) Then
                Me.UpdateSpecialRequestOrderOperationCompleted = AddressOf Me.OnUpdateSpecialRequestOrderOperationCompleted
            End If
            Me.InvokeAsync("UpdateSpecialRequestOrder", New Object() {UpdateSpecialRequestOrderRequest}, Me.UpdateSpecialRequestOrderOperationCompleted, userState)
        End Sub
        
        Private Sub OnUpdateSpecialRequestOrderOperationCompleted(ByVal arg As Object)
            If (Not (Me.UpdateSpecialRequestOrderCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent UpdateSpecialRequestOrderCompleted(Me, New UpdateSpecialRequestOrderCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://rennotor.com/enterprise/billing/csg/orders:getAvailableNumbersIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare),  _
         System.Web.Services.Protocols.SoapHeaderAttribute("RennotorHeaderInfoValue")>  _
        Public Function GetAvailableNumbers(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://rennotor.com/enterprise/billing/csg/orders")> ByVal getAvailableNumbersRequest As getAvailableNumbersRequest) As <System.Xml.Serialization.XmlElementAttribute("GetAvailableNumbersResponse", [Namespace]:="http://rennotor.com/enterprise/billing/csg/orders")> GetAvailableNumbersResponse
            ' The parameter has the same name as its type. VB reads the As clause as the type and
            ' every use in the body as the parameter, so the array receives the caller's object.
            Dim results() As Object = Me.Invoke("GetAvailableNumbers", New Object() {getAvailableNumbersRequest})
            Return CType(results(0),GetAvailableNumbersResponse)
        End Function
        
        Public Overloads Sub GetAvailableNumbersAsync(ByVal getAvailableNumbersRequest As getAvailableNumbersRequest)
            Me.GetAvailableNumbersAsync(getAvailableNumbersRequest, Nothing)
        End Sub
        
        Public Overloads Sub GetAvailableNumbersAsync(ByVal getAvailableNumbersRequest As getAvailableNumbersRequest, ByVal userState As Object)
            If (Me.GetAvailableNumbersOperationCompleted Is Nothing) Then
                Me.GetAvailableNumbersOperationCompleted = AddressOf Me.OnGetAvailableNumbersOperationCompleted
            End If
            Me.InvokeAsync("GetAvailableNumbers", New Object() {getAvailableNumbersRequest}, Me.GetAvailableNumbersOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetAvailableNumbersOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetAvailableNumbersCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetAvailableNumbersCompleted(Me, New GetAvailableNumbersCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapHeaderAttribute("RennotorHeaderInfoValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://rennotor.com/enterprise/billing/csg/orders:getAvailableVoiceProductListIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function GetAvailableVoiceProductList(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://rennotor.com/enterprise/billing/csg/orders")> ByVal getAvailableVoiceProductListRequest As getAvailableVoiceProductListRequest) As <System.Xml.Serialization.XmlElementAttribute("GetAvailableVoiceProductListResponse", [Namespace]:="http://rennotor.com/enterprise/billing/csg/orders")> GetAvailableVoiceProductListResponse
            Dim results() As Object = Me.Invoke("GetAvailableVoiceProductList", New Object() {getAvailableVoiceProductListRequest})
            Return CType(results(0),GetAvailableVoiceProductListResponse)
        End Function
        
        Public Overloads Sub GetAvailableVoiceProductListAsync(ByVal getAvailableVoiceProductListRequest As getAvailableVoiceProductListRequest)
            Me.GetAvailableVoiceProductListAsync(getAvailableVoiceProductListRequest, Nothing)
        End Sub
        
        Public Overloads Sub GetAvailableVoiceProductListAsync(ByVal getAvailableVoiceProductListRequest As getAvailableVoiceProductListRequest, ByVal userState As Object)
            If (Me.GetAvailableVoiceProductListOperationCompleted Is Nothing) Then
                Me.GetAvailableVoiceProductListOperationCompleted = AddressOf Me.OnGetAvailableVoiceProductListOperationCompleted
            End If
            ' As with every operation here, the name passed to InvokeAsync matches the synchronous
            ' method's name, so the async call uses the same action, header and element names.
            Me.InvokeAsync("GetAvailableVoiceProductList", New Object() {getAvailableVoiceProductListRequest}, Me.GetAvailableVoiceProductListOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetAvailableVoiceProductListOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetAvailableVoiceProductListCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetAvailableVoiceProductListCompleted(Me, New GetAvailableVoiceProductListCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' This action is updateOrderRequestIn, not built like the other action names. It has to
        ''' stay as the service binding declares it.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://rennotor.com/enterprise/billing/csg/orders:updateOrderRequestIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare),  _
         System.Web.Services.Protocols.SoapHeaderAttribute("RennotorHeaderInfoValue")>  _
        Public Function UpdateOrder(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://rennotor.com/enterprise/billing/csg/orders")> ByVal UpdateOrderRequest As UpdateOrderRequest) As <System.Xml.Serialization.XmlElementAttribute("UpdateOrderResponse", [Namespace]:="http://rennotor.com/enterprise/billing/csg/orders")> UpdateOrderResponse
            ' The string passed to Invoke must stay equal to this method's name. Otherwise the
            ' framework cannot find the SOAP attributes for the call.
            Dim results() As Object = Me.Invoke("UpdateOrder", New Object() {UpdateOrderRequest})
            Return CType(results(0),UpdateOrderResponse)
        End Function
        
        ''' <summary>
        ''' A call started here reports only through UpdateOrderCompleted, which this class raises
        ''' from OnUpdateOrderOperationCompleted alone.
        ''' </summary>
        Public Overloads Sub UpdateOrderAsync(ByVal UpdateOrderRequest As UpdateOrderRequest)
            Me.UpdateOrderAsync(UpdateOrderRequest, Nothing)
        End Sub
        
        Public Overloads Sub UpdateOrderAsync(ByVal UpdateOrderRequest As UpdateOrderRequest, ByVal userState As Object)
            If (Me.UpdateOrderOperationCompleted Is Nothing) Then
                Me.UpdateOrderOperationCompleted = AddressOf Me.OnUpdateOrderOperationCompleted
            End If
            Me.InvokeAsync("UpdateOrder", New Object() {UpdateOrderRequest}, Me.UpdateOrderOperationCompleted, userState)
        End Sub
        
        Private Sub OnUpdateOrderOperationCompleted(ByVal arg As Object)
            If (Not (Me.UpdateOrderCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent UpdateOrderCompleted(Me, New UpdateOrderCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' This makes the base class's protected CancelAsync public. It matches the call by the
        ''' userState object given to the Async method.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            ' A cancelled call still finishes through its own completion method with Cancelled
            ' set. It therefore reaches a handler only if one is attached to that operation's
            ' event.
            MyBase.CancelAsync(userState)
        End Sub
        
        ''' <summary>
        ''' This returns True only for an absolute address whose host is localhost and whose port is
        ''' 1024 or higher. Every other address counts as non-local, including localhost on a
        ''' standard port.
        ''' </summary>
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            ' Nothing and empty addresses count as non-local and are never parsed.
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                ' Example: the current address is on localhost port 8080, the flag is False and
                ' Url is set to Nothing. The new value counts as non-local here, so the Url setter
                ' turns default credentials off.
                Return false
            End If
            ' A relative or malformed address throws UriFormatException here. So the constructor
            ' throws if the configured endpoint is not an absolute URI. The Url setter parses the
            ' new value only when the current address is local and credentials were not set
            ' explicitly.
            Dim wsUri As System.Uri = New System.Uri(url)
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
    
End Namespace
