' Calls an order web service over SOAP through the SoapHttpClientProtocol base, offering AddOrder,
' GetOrderSchedule, AddOrderSchedule, DeleteOrder and GetOrders each as a blocking Invoke call and
' as an InvokeAsync call that reports back through a matching Completed event. The endpoint is
' read from application settings when the client is built. The Url and UseDefaultCredentials
' overrides share a flag so that default credentials turned on for a localhost endpoint are
' dropped when the client is pointed elsewhere, unless the caller chose them. Four of the five
' operations send the one RennotorHeaderInfo header stored in RennotorHeaderInfoValue. The
' remaining classes are XML-serializable shapes for work orders, their service lines and schedule,
' per-account order lists and reported exceptions.
Option Strict On
Option Explicit On


Namespace WSICOMS_Order
    
    <System.Web.Services.WebServiceBindingAttribute(Name:="OrderService", [Namespace]:="http://provider.example/enterprise/billing/icoms/orders"),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class OrderServicePort
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' This header object goes out on every operation whose method carries
        ''' SoapHeader("RennotorHeaderInfoValue"), and all of those calls share the one instance.
        ''' </summary>
        Private rennotorHeaderInfoValueField As RennotorHeaderInfo
        
        ''' <summary>
        ''' Each of these callback fields is created on the first async call of its operation and
        ''' reused afterwards, so later async calls pass InvokeAsync the same delegate instead of a
        ''' new one.
        ''' </summary>
        Private AddOrderOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Lazily created callback for GetOrderScheduleAsync, filled the same way as the AddOrder
        ''' one.
        ''' </summary>
        Private GetOrderScheduleOperationCompleted As System.Threading.SendOrPostCallback
        
        Private AddOrderScheduleOperationCompleted As System.Threading.SendOrPostCallback
        
        Private DeleteOrderOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Lazily created callback for GetOrdersAsync; stays Nothing until that method is first
        ''' called.
        ''' </summary>
        Private GetOrdersOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' True once the caller has set UseDefaultCredentials, or when the constructor's URL was
        ''' not local; while False, the Url setter may turn default credentials off again.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        '''<remarks/>
        Public Sub New()
            MyBase.New
            ' Assigning through Me goes through the shadowing Url setter below, so the credential
            ' check runs even for this first address.
            Me.Url = Global.EBSServicesProvider.My.MySettings.Default.EBSServicesProvider_WSICOMS_Order_OrderServicePort
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                Me.UseDefaultCredentials = true
                ' Cleared after the assignment above because the shadowed UseDefaultCredentials
                ' setter has just set the flag to True; reversing the two lines would pin the
                ' credentials.
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' The SoapHeader attributes on the operations name this property by string, so renaming it
        ''' breaks header sending for the four operations that carry the header.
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
        ''' Shadows rather than overrides, so the credential bookkeeping runs only when Url is set
        ''' through an OrderServicePort reference; setting it through a base-class reference skips
        ''' the check.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' Default credentials are cleared only when moving from a local URL to a non-local
                ' one and the caller never chose them. Example: localhost:8080 to a remote host
                ' turns them off; remote to remote, or any move after the caller set credentials,
                ' leaves them unchanged.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' Writes the base property directly so this automatic change is not recorded
                    ' as the caller's explicit choice.
                    MyBase.UseDefaultCredentials = false
                End If
                ' Stored after the check because the check reads the previous address from
                ' MyBase.Url.
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' Any assignment through this property, True or False, counts as the caller's choice and
        ''' protects the value from later Url changes.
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
        
        '''<remarks/>
        Public Event AddOrderCompleted As AddOrderCompletedEventHandler
        
        '''<remarks/>
        Public Event GetOrderScheduleCompleted As GetOrderScheduleCompletedEventHandler
        
        '''<remarks/>
        Public Event AddOrderScheduleCompleted As AddOrderScheduleCompletedEventHandler
        
        '''<remarks/>
        Public Event DeleteOrderCompleted As DeleteOrderCompletedEventHandler
        
        '''<remarks/>
        Public Event GetOrdersCompleted As GetOrdersCompletedEventHandler
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("RennotorHeaderInfoValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://provider.example/enterprise/billing/icoms/orders:addOrderIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function AddOrder(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://provider.example/enterprise/billing/icoms/orders")> ByVal AddOrderRequest As AddOrderRequest) As <System.Xml.Serialization.XmlElementAttribute("AddOrderResponse", [Namespace]:="http://provider.example/enterprise/billing/icoms/orders")> AddOrderResponse
            ' Invoke looks up this method's SOAP attributes by name, serializes the request as the
            ' bare body element with the header attached, and returns the deserialized return
            ' values; element 0 is the response. A SOAP fault comes back as an exception from
            ' Invoke.
            Dim results() As Object = Me.Invoke("AddOrder", New Object() {AddOrderRequest})
            Return CType(results(0),AddOrderResponse)
        End Function
        
        '''<remarks/>
        Public Overloads Sub AddOrderAsync(ByVal AddOrderRequest As AddOrderRequest)
            ' Passes Nothing as the user state, so the completed event's UserState is Nothing for
            ' calls made this way.
            Me.AddOrderAsync(AddOrderRequest, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub AddOrderAsync(ByVal AddOrderRequest As AddOrderRequest, ByVal userState As Object)
            ' Created once and kept, so every AddOrderAsync call hands InvokeAsync the same
            ' callback.
            If (Me.AddOrderOperationCompleted Is Nothing) Then
                Me.AddOrderOperationCompleted = AddressOf Me.OnAddOrderOperationCompleted
            End If
            ' Returns at once; the base class runs the request in the background and calls the
            ' callback with InvokeCompletedEventArgs when it finishes, fails or is cancelled.
            Me.InvokeAsync("AddOrder", New Object() {AddOrderRequest}, Me.AddOrderOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Turns the framework's completion arguments into the typed AddOrder arguments; with no
        ''' subscriber the outcome, including any error, is dropped without notice.
        ''' </summary>
        Private Sub OnAddOrderOperationCompleted(ByVal arg As Object)
            ' AddOrderCompletedEvent is the backing delegate Visual Basic creates for the
            ' AddOrderCompleted event; Nothing means nobody is subscribed.
            If (Not (Me.AddOrderCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results, Error, Cancelled and UserState pass through unchanged, so a handler
                ' sees exactly what the background call produced.
                RaiseEvent AddOrderCompleted(Me, New AddOrderCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("RennotorHeaderInfoValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://provider.example/enterprise/billing/icoms/orders:getOrderScheduleIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function GetOrderSchedule(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://provider.example/enterprise/billing/icoms/orders")> ByVal GetOrderScheduleRequest As GetOrderScheduleRequest) As <System.Xml.Serialization.XmlElementAttribute("GetOrderScheduleResponse", [Namespace]:="http://provider.example/enterprise/billing/icoms/orders")> GetOrderScheduleResponse
            ' Same pattern as AddOrder: the request goes out with the shared header and element 0
            ' of the returned array is the typed response.
            Dim results() As Object = Me.Invoke("GetOrderSchedule", New Object() {GetOrderScheduleRequest})
            Return CType(results(0),GetOrderScheduleResponse)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetOrderScheduleAsync(ByVal GetOrderScheduleRequest As GetOrderScheduleRequest)
            ' Forwards with Nothing as user state, like the other one-argument async overloads.
            Me.GetOrderScheduleAsync(GetOrderScheduleRequest, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetOrderScheduleAsync(ByVal GetOrderScheduleRequest As GetOrderScheduleRequest, ByVal userState As Object)
            If (Me.GetOrderScheduleOperationCompleted Is Nothing) Then
                Me.GetOrderScheduleOperationCompleted = AddressOf Me.OnGetOrderScheduleOperationCompleted
            End If
            ' Starts the call without blocking; completion arrives through
            ' OnGetOrderScheduleOperationCompleted.
            Me.InvokeAsync("GetOrderSchedule", New Object() {GetOrderScheduleRequest}, Me.GetOrderScheduleOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetOrderScheduleOperationCompleted(ByVal arg As Object)
            ' Raises GetOrderScheduleCompleted only when a handler is attached; otherwise the
            ' result is discarded.
            If (Not (Me.GetOrderScheduleCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetOrderScheduleCompleted(Me, New GetOrderScheduleCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://provider.example/enterprise/billing/icoms/orders:addOrderScheduleIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare),  _
         System.Web.Services.Protocols.SoapHeaderAttribute("RennotorHeaderInfoValue")>  _
        Public Function AddOrderSchedule(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://provider.example/enterprise/billing/icoms/orders")> ByVal AddOrderScheduleRequest As AddOrderScheduleRequest) As <System.Xml.Serialization.XmlElementAttribute("AddOrderScheduleResponse", [Namespace]:="http://provider.example/enterprise/billing/icoms/orders")> AddOrderScheduleResponse
            ' Blocking call; if the response body holds nothing usable the cast yields Nothing or
            ' fails, so callers should check the returned object.
            Dim results() As Object = Me.Invoke("AddOrderSchedule", New Object() {AddOrderScheduleRequest})
            Return CType(results(0),AddOrderScheduleResponse)
        End Function
        
        '''<remarks/>
        Public Overloads Sub AddOrderScheduleAsync(ByVal AddOrderScheduleRequest As AddOrderScheduleRequest)
            Me.AddOrderScheduleAsync(AddOrderScheduleRequest, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub AddOrderScheduleAsync(ByVal AddOrderScheduleRequest As AddOrderScheduleRequest, ByVal userState As Object)
            ' The callback is cached on first use, so the first AddOrderScheduleAsync call costs
            ' one extra delegate creation.
            If (Me.AddOrderScheduleOperationCompleted Is Nothing) Then
                Me.AddOrderScheduleOperationCompleted = AddressOf Me.OnAddOrderScheduleOperationCompleted
            End If
            Me.InvokeAsync("AddOrderSchedule", New Object() {AddOrderScheduleRequest}, Me.AddOrderScheduleOperationCompleted, userState)
        End Sub
        
        Private Sub OnAddOrderScheduleOperationCompleted(ByVal arg As Object)
            ' Without a subscriber to AddOrderScheduleCompleted, errors from the async call are
            ' never surfaced.
            If (Not (Me.AddOrderScheduleCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent AddOrderScheduleCompleted(Me, New AddOrderScheduleCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://provider.example/enterprise/billing/icoms/orders:deleteOrderIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare),  _
         System.Web.Services.Protocols.SoapHeaderAttribute("RennotorHeaderInfoValue")>  _
        Public Function DeleteOrder(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://provider.example/enterprise/billing/icoms/orders")> ByVal DeleteOrderRequest As DeleteOrderRequest) As <System.Xml.Serialization.XmlElementAttribute("DeleteOrderResponse", [Namespace]:="http://provider.example/enterprise/billing/icoms/orders")> DeleteOrderResponse
            ' Sends DeleteOrder with the shared header; a SOAP fault from the service is thrown
            ' here rather than returned in the response.
            Dim results() As Object = Me.Invoke("DeleteOrder", New Object() {DeleteOrderRequest})
            Return CType(results(0),DeleteOrderResponse)
        End Function
        
        '''<remarks/>
        Public Overloads Sub DeleteOrderAsync(ByVal DeleteOrderRequest As DeleteOrderRequest)
            Me.DeleteOrderAsync(DeleteOrderRequest, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub DeleteOrderAsync(ByVal DeleteOrderRequest As DeleteOrderRequest, ByVal userState As Object)
            If (Me.DeleteOrderOperationCompleted Is Nothing) Then
                Me.DeleteOrderOperationCompleted = AddressOf Me.OnDeleteOrderOperationCompleted
            End If
            ' Runs in the background; the caller learns of success or failure only through
            ' DeleteOrderCompleted.
            Me.InvokeAsync("DeleteOrder", New Object() {DeleteOrderRequest}, Me.DeleteOrderOperationCompleted, userState)
        End Sub
        
        Private Sub OnDeleteOrderOperationCompleted(ByVal arg As Object)
            ' Checks the backing delegate so that no event args are built when nobody listens.
            If (Not (Me.DeleteOrderCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent DeleteOrderCompleted(Me, New DeleteOrderCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://provider.example/enterprise/billing/icoms/orders:getOrdersIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function GetOrders(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://provider.example/enterprise/billing/icoms/orders")> ByVal GetOrdersRequest As GetOrdersRequest) As <System.Xml.Serialization.XmlElementAttribute("GetOrdersResponse", [Namespace]:="http://provider.example/enterprise/billing/icoms/orders")> GetOrdersResponse
            ' GetOrders has no SoapHeader attribute, so RennotorHeaderInfoValue is not sent with
            ' this call. The string must stay equal to the method name.
            Dim results() As Object = Me.Invoke("GetOrders", New Object() {GetOrdersRequest})
            ' Element 0 is the single response object, since the method returns one value and has
            ' no out parameters.
            Return CType(results(0),GetOrdersResponse)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetOrdersAsync(ByVal GetOrdersRequest As GetOrdersRequest)
            Me.GetOrdersAsync(GetOrdersRequest, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetOrdersAsync(ByVal GetOrdersRequest As GetOrdersRequest, ByVal userState As Object)
            If (Me.GetOrdersOperationCompleted Is Nothing) Then
                Me.GetOrdersOperationCompleted = AddressOf Me.OnGetOrdersOperationCompleted
            End If
            ' Unlike the header-bearing operations, this async call also goes out without
            ' RennotorHeaderInfoValue.
            Me.InvokeAsync("GetOrders", New Object() {GetOrdersRequest}, Me.GetOrdersOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetOrdersOperationCompleted(ByVal arg As Object)
            ' Same dispatch as the other operations: the typed args receive the framework's values
            ' unchanged.
            If (Not (Me.GetOrdersCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetOrdersCompleted(Me, New GetOrdersCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            ' userState must be the same object passed to the async call being cancelled; calls
            ' started through the one-argument overloads carry Nothing as their state. A cancelled
            ' call still completes, with Cancelled set to True.
            MyBase.CancelAsync(userState)
        End Sub
        
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            ' A relative or badly formed address makes the System.Uri constructor throw, and the
            ' exception leaves the Url setter or the constructor before anything is stored.
            Dim wsUri As System.Uri = New System.Uri(url)
            ' When the URL has no explicit port, Uri.Port is the scheme default, 80 for http or
            ' 443 for https, so such localhost addresses are not treated as local.
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://provider.example/enterprise/billing/icoms/orders"),  _
     System.Xml.Serialization.XmlRootAttribute([Namespace]:="http://provider.example/enterprise/billing/icoms/orders", IsNullable:=false)>  _
    Partial Public Class RennotorHeaderInfo
        Inherits System.Web.Services.Protocols.SoapHeader
        
        ''' <summary>
        ''' Sent as the TranId element of the header; it stays at the default Guid unless the caller
        ''' sets it.
        ''' </summary>
        Private tranIdField As System.Guid
        
        ''' <summary>
        ''' Serialized as the LogOnly element on every header, since a Boolean always has a value.
        ''' </summary>
        Private logOnlyField As Boolean
        
        ''' <summary>
        ''' Serialized as the DataSourceOverride element using the enum's XML names.
        ''' </summary>
        Private dataSourceOverrideField As DataSourceOverrideType
        
        ''' <summary>
        ''' Because of XmlAnyAttribute on AnyAttr, attributes on the header element that match no
        ''' property are gathered here when reading and written back when sending.
        ''' </summary>
        Private anyAttrField() As System.Xml.XmlAttribute
        
        '''<remarks/>
        Public Property TranId() As System.Guid
            Get
                Return Me.tranIdField
            End Get
            Set
                Me.tranIdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property LogOnly() As Boolean
            Get
                Return Me.logOnlyField
            End Get
            Set
                Me.logOnlyField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property DataSourceOverride() As DataSourceOverrideType
            Get
                Return Me.dataSourceOverrideField
            End Get
            Set
                Me.dataSourceOverrideField = value
            End Set
        End Property
        
        '''<remarks/>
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
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://provider.example/enterprise/billing/icoms/orders")>  _
    Partial Public Class ScheduleInfo
        
        ''' <summary>
        ''' Every ScheduleInfo value is a string, so dates, days and time slots are passed as given,
        ''' with no parsing or checks on this side.
        ''' </summary>
        Private workOrderNumberField As String
        
        Private poolField As String
        
        ''' <summary>
        ''' Exposed as [Date] because Date is a Visual Basic keyword; the brackets do not change the
        ''' serialized element name, which stays Date.
        ''' </summary>
        Private dateField As String
        
        Private dayField As String
        
        ''' <summary>
        ''' Time slot text as the service sends it; any format rules belong to the service.
        ''' </summary>
        Private timeSlotField As String
        
        Private descriptionField As String
        
        '''<remarks/>
        Public Property WorkOrderNumber() As String
            Get
                Return Me.workOrderNumberField
            End Get
            Set
                Me.workOrderNumberField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Pool() As String
            Get
                Return Me.poolField
            End Get
            Set
                Me.poolField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property [Date]() As String
            Get
                Return Me.dateField
            End Get
            Set
                Me.dateField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Day() As String
            Get
                Return Me.dayField
            End Get
            Set
                Me.dayField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property TimeSlot() As String
            Get
                Return Me.timeSlotField
            End Get
            Set
                Me.timeSlotField = value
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
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://provider.example/enterprise/billing/icoms/orders")>  _
    Partial Public Class ServiceInfo
        
        ''' <summary>
        ''' Codes, quantities, amount and points in ServiceInfo are all strings, so numbers arrive
        ''' in whatever text format the service uses and must be converted by the caller.
        ''' </summary>
        Private serviceCodeField As String
        
        Private serviceCategoryCodeField As String
        
        Private workOrderOccurCodeField As String
        
        Private shortDescriptionField As String
        
        Private longDescriptionField As String
        
        ''' <summary>
        ''' Initial and final quantity are separate strings; nothing here compares them or requires
        ''' a relation between them.
        ''' </summary>
        Private initialQuantityField As String
        
        Private finalQuantityField As String
        
        ''' <summary>
        ''' Amount is text, so currency and decimal format follow the service, not the local
        ''' culture.
        ''' </summary>
        Private amountField As String
        
        Private pointsField As String
        
        Private salesmanNumberField As String
        
        ''' <summary>
        ''' Field for CSRUserID; the XML element name comes from the property name, so renaming the
        ''' property changes the wire format.
        ''' </summary>
        Private cSRUserIDField As String
        
        '''<remarks/>
        Public Property ServiceCode() As String
            Get
                Return Me.serviceCodeField
            End Get
            Set
                Me.serviceCodeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ServiceCategoryCode() As String
            Get
                Return Me.serviceCategoryCodeField
            End Get
            Set
                Me.serviceCategoryCodeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property WorkOrderOccurCode() As String
            Get
                Return Me.workOrderOccurCodeField
            End Get
            Set
                Me.workOrderOccurCodeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ShortDescription() As String
            Get
                Return Me.shortDescriptionField
            End Get
            Set
                Me.shortDescriptionField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property LongDescription() As String
            Get
                Return Me.longDescriptionField
            End Get
            Set
                Me.longDescriptionField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property InitialQuantity() As String
            Get
                Return Me.initialQuantityField
            End Get
            Set
                Me.initialQuantityField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property FinalQuantity() As String
            Get
                Return Me.finalQuantityField
            End Get
            Set
                Me.finalQuantityField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Amount() As String
            Get
                Return Me.amountField
            End Get
            Set
                Me.amountField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Points() As String
            Get
                Return Me.pointsField
            End Get
            Set
                Me.pointsField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property SalesmanNumber() As String
            Get
                Return Me.salesmanNumberField
            End Get
            Set
                Me.salesmanNumberField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property CSRUserID() As String
            Get
                Return Me.cSRUserIDField
            End Get
            Set
                Me.cSRUserIDField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://provider.example/enterprise/billing/icoms/orders")>  _
    Partial Public Class WorkOrderInfo
        
        ''' <summary>
        ''' The element name AccountID must match the service's casing exactly, because XML names
        ''' are case-sensitive; GetOrdersResult uses AccountId instead.
        ''' </summary>
        Private accountIDField As String
        
        Private workOrderNumberField As String
        
        Private orderTypeField As String
        
        Private orderStatusField As String
        
        ''' <summary>
        ''' Free-text comments come as three separate lines rather than one field, and their lengths
        ''' are not checked here.
        ''' </summary>
        Private commentLine1Field As String
        
        Private commentLine2Field As String
        
        Private commentLine3Field As String
        
        ''' <summary>
        ''' ScheduledDate is a string, so callers must parse it themselves.
        ''' </summary>
        Private scheduledDateField As String
        
        Private userIDField As String
        
        Private reasonCodeField As String
        
        Private primaryLocatorCodeField As String
        
        Private secondaryLocatorCodeField As String
        
        Private nodeField As String
        
        ''' <summary>
        ''' XmlElement("ServiceInfo") on the property makes each entry a repeated ServiceInfo
        ''' element directly under the work order, with no wrapping list element.
        ''' </summary>
        Private serviceInfoField() As ServiceInfo
        
        ''' <summary>
        ''' A single nested ScheduleInfo element holding the work order's appointment details.
        ''' </summary>
        Private scheduleInfoField As ScheduleInfo
        
        '''<remarks/>
        Public Property AccountID() As String
            Get
                Return Me.accountIDField
            End Get
            Set
                Me.accountIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property WorkOrderNumber() As String
            Get
                Return Me.workOrderNumberField
            End Get
            Set
                Me.workOrderNumberField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property OrderType() As String
            Get
                Return Me.orderTypeField
            End Get
            Set
                Me.orderTypeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property OrderStatus() As String
            Get
                Return Me.orderStatusField
            End Get
            Set
                Me.orderStatusField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property CommentLine1() As String
            Get
                Return Me.commentLine1Field
            End Get
            Set
                Me.commentLine1Field = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property CommentLine2() As String
            Get
                Return Me.commentLine2Field
            End Get
            Set
                Me.commentLine2Field = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property CommentLine3() As String
            Get
                Return Me.commentLine3Field
            End Get
            Set
                Me.commentLine3Field = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ScheduledDate() As String
            Get
                Return Me.scheduledDateField
            End Get
            Set
                Me.scheduledDateField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property UserID() As String
            Get
                Return Me.userIDField
            End Get
            Set
                Me.userIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ReasonCode() As String
            Get
                Return Me.reasonCodeField
            End Get
            Set
                Me.reasonCodeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property PrimaryLocatorCode() As String
            Get
                Return Me.primaryLocatorCodeField
            End Get
            Set
                Me.primaryLocatorCodeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property SecondaryLocatorCode() As String
            Get
                Return Me.secondaryLocatorCodeField
            End Get
            Set
                Me.secondaryLocatorCodeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Node() As String
            Get
                Return Me.nodeField
            End Get
            Set
                Me.nodeField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("ServiceInfo")>  _
        Public Property ServiceInfo() As ServiceInfo()
            Get
                Return Me.serviceInfoField
            End Get
            Set
                Me.serviceInfoField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ScheduleInfo() As ScheduleInfo
            Get
                Return Me.scheduleInfoField
            End Get
            Set
                Me.scheduleInfoField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://provider.example/enterprise/billing/icoms/orders")>  _
    Partial Public Class GetOrdersResult
        
        ''' <summary>
        ''' Spelled AccountId, unlike AccountID in WorkOrderInfo; each must keep its own casing to
        ''' match the service's element names.
        ''' </summary>
        Private accountIdField As String
        
        ''' <summary>
        ''' Each entry is written as an OrderInfo element holding a WorkOrderInfo; the element name
        ''' comes from the attribute on the property, not from the type name.
        ''' </summary>
        Private orderInfoField() As WorkOrderInfo
        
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
        <System.Xml.Serialization.XmlElementAttribute("OrderInfo")>  _
        Public Property OrderInfo() As WorkOrderInfo()
            Get
                Return Me.orderInfoField
            End Get
            Set
                Me.orderInfoField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://provider.example/enterprise/billing/icoms/orders")>  _
    Partial Public Class MultiCallResult
        
        ''' <summary>
        ''' The lowercase property name is used as is for the wasAttempted element, so renaming the
        ''' property would change the XML.
        ''' </summary>
        Private wasAttemptedField As Boolean
        
        ''' <summary>
        ''' Holds the error the service reports for the call, as a nested ExceptionInfo element.
        ''' </summary>
        Private exceptionInfoField As ResultExceptionInfo
        
        '''<remarks/>
        Public Property wasAttempted() As Boolean
            Get
                Return Me.wasAttemptedField
            End Get
            Set
                Me.wasAttemptedField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ExceptionInfo() As ResultExceptionInfo
            Get
                Return Me.exceptionInfoField
            End Get
            Set
                Me.exceptionInfoField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://provider.example/enterprise/billing/icoms/orders")>  _
    Partial Public Class ResultExceptionInfo
        
        ''' <summary>
        ''' Type is plain text naming the reported error kind, not a System.Type.
        ''' </summary>
        Private typeField As String
        
        Private messageField As String
        
        ''' <summary>
        ''' StackTrace is whatever text the service sends and is never parsed here.
        ''' </summary>
        Private stackTraceField As String
        
        ''' <summary>
        ''' Code is a string, so numeric codes must be converted by the caller before any
        ''' comparison.
        ''' </summary>
        Private codeField As String
        
        '''<remarks/>
        Public Property Type() As String
            Get
                Return Me.typeField
            End Get
            Set
                Me.typeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Message() As String
            Get
                Return Me.messageField
            End Get
            Set
                Me.messageField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property StackTrace() As String
            Get
                Return Me.stackTraceField
            End Get
            Set
                Me.stackTraceField = value
            End Set
        End Property
        
        '''<remarks/>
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
