' Client proxy and message classes for a SOAP customer service. CustomerServicePort turns
' AddCustomer, AddInteraction, GetCustomer and UpdateCustomField calls into document-literal bare
' messages, and the other classes are the XML-serializable shapes inside those messages. A call
' serializes its single request object, adds the object held in RennotorHeaderInfoValue as a
' header, and returns element zero of the result array typed as that operation's response. Async
' calls complete through one cached callback per operation, which repackages the framework's
' InvokeCompletedEventArgs and raises that operation's own event. The endpoint is read from
' application settings at construction, and the Url and UseDefaultCredentials overrides share a
' flag that decides whether leaving a localhost endpoint turns default credentials off again.
Option Strict Off
Option Explicit On

Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace WS_Customer
    
    ''' <summary>
    ''' SOAP client for the customer service. Each operation has a blocking form and an event-based
    ''' async form, and every call carries the RennotorHeaderInfoValue header. The credential logic
    ''' in New, Url and UseDefaultCredentials must stay consistent as a group.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="CustomerService", [Namespace]:="http://billing-provider.example/enterprise/billing/csg/customers"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class CustomerServicePort
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Stores the reference the caller assigns, so later edits to that object show up in later
        ''' calls. It stays Nothing until RennotorHeaderInfoValue is set.
        ''' </summary>
        Private rennotorHeaderInfoValueField As RennotorHeaderInfo
        
        ''' <summary>
        ''' Completion callbacks, one per operation, are created on the first async call of that
        ''' operation and then reused. Nothing means no async call of that kind has started yet on
        ''' this instance.
        ''' </summary>
        Private AddCustomerOperationCompleted As System.Threading.SendOrPostCallback
        
        Private AddInteractionOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetCustomerOperationCompleted As System.Threading.SendOrPostCallback
        
        Private UpdateCustomFieldOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Records whether UseDefaultCredentials counts as the caller's choice. The Url setter
        ''' drops default credentials only while this is False, and that is the state the
        ''' constructor leaves after turning them on automatically for a localhost endpoint.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        Public Sub New()
            MyBase.New
            ' Assigns through the overloaded Url setter rather than MyBase.Url, so the initial
            ' address passes through the same credential check as any later change.
            Me.Url = My.MySettings.Default.EBSServicesProvider_WS_Customer_CustomerServicePort
            ' A localhost endpoint on port 1024 or higher gets the default credentials of the
            ' current security context without the caller asking.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                Me.UseDefaultCredentials = true
                ' Must come after the assignment above, because the UseDefaultCredentials setter
                ' always sets the flag to True. Resetting it to False marks the credentials as
                ' automatic, so a later move to a non-local Url can turn them off again.
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' Any other endpoint marks the choice as explicit. Later Url changes then never
                ' alter UseDefaultCredentials, even though it was never switched on.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' Header object sent with each operation. The operations read it when they are called, so
        ''' assign it before calling.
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
        ''' Hides the base Url so that a change of address can also undo default credentials that
        ''' were turned on automatically.
        ''' </summary>
        Public Overloads Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' Credentials are cleared only when all three conditions hold: the current address
                ' is localhost on port 1024 or higher, the caller has not set
                ' UseDefaultCredentials, and the new address is not such a localhost address.
                ' Example: the constructor chose localhost:8080, so credentials are on and the
                ' flag is False. Moving to another host clears them, while moving to
                ' localhost:9090 keeps them. Because of AndAlso, the new value is parsed as a Uri
                ' only when the first two tests pass.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    MyBase.UseDefaultCredentials = false
                End If
                ' The new address is stored last because the check above has to read the old one
                ' through MyBase.Url.
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' Hides the base property so that any assignment, even False, counts as an explicit choice
        ''' that later Url changes leave alone.
        ''' </summary>
        Public Overloads Property UseDefaultCredentials() As Boolean
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                MyBase.UseDefaultCredentials = value
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        ''' <summary>
        ''' Each Completed event is raised from that operation's completion callback once an async
        ''' call ends, whether it succeeded, failed or was cancelled. The args carry the framework's
        ''' error, cancel flag and userState.
        ''' </summary>
        Public Event AddCustomerCompleted As AddCustomerCompletedEventHandler
        
        Public Event AddInteractionCompleted As AddInteractionCompletedEventHandler
        
        Public Event GetCustomerCompleted As GetCustomerCompletedEventHandler
        
        Public Event UpdateCustomFieldCompleted As UpdateCustomFieldCompletedEventHandler
        
        ''' <summary>
        ''' The header is bound by the property name "RennotorHeaderInfoValue". Renaming that
        ''' property without updating this string breaks every operation. The same header instance
        ''' goes with every call until it is replaced.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("RennotorHeaderInfoValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://billing-provider.example/enterprise/billing/csg/customers:addCustomerIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function AddCustomer(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://billing-provider.example/enterprise/billing/csg/customers")> ByVal AddCustomerRequest As AddCustomerRequest) As <System.Xml.Serialization.XmlElementAttribute("AddCustomerResponse", [Namespace]:="http://billing-provider.example/enterprise/billing/csg/customers")> AddCustomerResponse
            ' Invoke finds the method by this name and uses its attributes to build the message,
            ' so the string must match the method name. It blocks until the reply arrives, and a
            ' SOAP fault from the service surfaces as a SoapException.
            Dim results() As Object = Me.Invoke("AddCustomer", New Object() {AddCustomerRequest})
            ' The bare parameter style maps the reply body to the one return value, which is at
            ' index zero of the results.
            Return CType(results(0),AddCustomerResponse)
        End Function
        
        Public Overloads Sub AddCustomerAsync(ByVal AddCustomerRequest As AddCustomerRequest)
            ' Passes Nothing as userState, so the completed event reports Nothing in UserState.
            Me.AddCustomerAsync(AddCustomerRequest, Nothing)
        End Sub
        
        Public Overloads Sub AddCustomerAsync(ByVal AddCustomerRequest As AddCustomerRequest, ByVal userState As Object)
            ' The delegate is built once and cached in its field, so repeated async calls reuse
            ' one callback instead of creating a new delegate each time.
            If (Me.AddCustomerOperationCompleted Is Nothing) Then
                Me.AddCustomerOperationCompleted = AddressOf Me.OnAddCustomerOperationCompleted
            End If
            ' Returns immediately while the request runs in the background. When it ends, the
            ' cached callback receives InvokeCompletedEventArgs. userState is returned unchanged
            ' in the event and is the value CancelAsync matches on.
            Me.InvokeAsync("AddCustomer", New Object() {AddCustomerRequest}, Me.AddCustomerOperationCompleted, userState)
        End Sub
        
        Private Sub OnAddCustomerOperationCompleted(ByVal arg As Object)
            ' AddCustomerCompletedEvent is the hidden delegate field Visual Basic creates for the
            ' AddCustomerCompleted event. With no subscribers, the outcome, including any error,
            ' is dropped without notice.
            If (Not (Me.AddCustomerCompletedEvent) Is Nothing) Then
                ' InvokeAsync hands this callback InvokeCompletedEventArgs, so the cast holds.
                ' Results carries the deserialized response array that the typed args expose.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent AddCustomerCompleted(Me, New AddCustomerCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapHeaderAttribute("RennotorHeaderInfoValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://billing-provider.example/enterprise/billing/csg/customers:addInteractionIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function AddInteraction(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://billing-provider.example/enterprise/billing/csg/customers")> ByVal AddInteractionRequest As AddInteractionRequest) As <System.Xml.Serialization.XmlElementAttribute("AddInteractionResponse", [Namespace]:="http://billing-provider.example/enterprise/billing/csg/customers")> AddInteractionResponse
            ' Works the same way as AddCustomer. The name string picks this method's SOAP action
            ' and header binding for the message.
            Dim results() As Object = Me.Invoke("AddInteraction", New Object() {AddInteractionRequest})
            Return CType(results(0),AddInteractionResponse)
        End Function
        
        Public Overloads Sub AddInteractionAsync(ByVal AddInteractionRequest As AddInteractionRequest)
            Me.AddInteractionAsync(AddInteractionRequest, Nothing)
        End Sub
        
        Public Overloads Sub AddInteractionAsync(ByVal AddInteractionRequest As AddInteractionRequest, ByVal userState As Object)
            If (Me.AddInteractionOperationCompleted Is Nothing) Then
                Me.AddInteractionOperationCompleted = AddressOf Me.OnAddInteractionOperationCompleted
            End If
            ' Passes the same kind of cached callback and userState as the other async calls, so
            ' CancelAsync can match this call by its userState.
            Me.InvokeAsync("AddInteraction", New Object() {AddInteractionRequest}, Me.AddInteractionOperationCompleted, userState)
        End Sub
        
        Private Sub OnAddInteractionOperationCompleted(ByVal arg As Object)
            ' No subscriber means the interaction's result or error is discarded.
            If (Not (Me.AddInteractionCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent AddInteractionCompleted(Me, New AddInteractionCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://billing-provider.example/enterprise/billing/csg/customers:getCustomerIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare),  _
         System.Web.Services.Protocols.SoapHeaderAttribute("RennotorHeaderInfoValue")>  _
        Public Function GetCustomer(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://billing-provider.example/enterprise/billing/csg/customers")> ByVal GetCustomerRequest As GetCustomerRequest) As <System.Xml.Serialization.XmlElementAttribute("GetCustomerResponse", [Namespace]:="http://billing-provider.example/enterprise/billing/csg/customers")> GetCustomerResponse
            ' GetCustomer runs the same blocking round trip, and its reply is read from element
            ' zero as GetCustomerResponse.
            Dim results() As Object = Me.Invoke("GetCustomer", New Object() {GetCustomerRequest})
            Return CType(results(0),GetCustomerResponse)
        End Function
        
        Public Overloads Sub GetCustomerAsync(ByVal GetCustomerRequest As GetCustomerRequest)
            Me.GetCustomerAsync(GetCustomerRequest, Nothing)
        End Sub
        
        Public Overloads Sub GetCustomerAsync(ByVal GetCustomerRequest As GetCustomerRequest, ByVal userState As Object)
            If (Me.GetCustomerOperationCompleted Is Nothing) Then
                Me.GetCustomerOperationCompleted = AddressOf Me.OnGetCustomerOperationCompleted
            End If
            ' Starts the background request and returns at once. The outcome arrives only through
            ' GetCustomerCompleted.
            Me.InvokeAsync("GetCustomer", New Object() {GetCustomerRequest}, Me.GetCustomerOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetCustomerOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetCustomerCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetCustomerCompleted(Me, New GetCustomerCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://billing-provider.example/enterprise/billing/csg/customers:updateCustomFieldIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare),  _
         System.Web.Services.Protocols.SoapHeaderAttribute("RennotorHeaderInfoValue")>  _
        Public Function UpdateCustomField(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://billing-provider.example/enterprise/billing/csg/customers")> ByVal UpdateCustomFieldRequest As UpdateCustomFieldRequest) As <System.Xml.Serialization.XmlElementAttribute("UpdateCustomFieldResponse", [Namespace]:="http://billing-provider.example/enterprise/billing/csg/customers")> UpdateCustomFieldResponse
            ' The string must stay equal to the method name, or Invoke cannot find the attributes
            ' that describe the UpdateCustomField message.
            Dim results() As Object = Me.Invoke("UpdateCustomField", New Object() {UpdateCustomFieldRequest})
            Return CType(results(0),UpdateCustomFieldResponse)
        End Function
        
        Public Overloads Sub UpdateCustomFieldAsync(ByVal UpdateCustomFieldRequest As UpdateCustomFieldRequest)
            Me.UpdateCustomFieldAsync(UpdateCustomFieldRequest, Nothing)
        End Sub
        
        Public Overloads Sub UpdateCustomFieldAsync(ByVal UpdateCustomFieldRequest As UpdateCustomFieldRequest, ByVal userState As Object)
            If (Me.UpdateCustomFieldOperationCompleted Is Nothing) Then
                Me.UpdateCustomFieldOperationCompleted = AddressOf Me.OnUpdateCustomFieldOperationCompleted
            End If
            Me.InvokeAsync("UpdateCustomField", New Object() {UpdateCustomFieldRequest}, Me.UpdateCustomFieldOperationCompleted, userState)
        End Sub
        
        Private Sub OnUpdateCustomFieldOperationCompleted(ByVal arg As Object)
            ' As with the other operations, the event fires only when a handler is attached.
            If (Not (Me.UpdateCustomFieldCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent UpdateCustomFieldCompleted(Me, New UpdateCustomFieldCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Shadows the base method, which is Protected, to make cancellation public. The call whose
        ''' userState matches is cancelled, and its completed event then reports Cancelled as True.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
        
        ''' <summary>
        ''' Treats a URL as a local endpoint when its host is localhost, in any letter case, and its
        ''' port is 1024 or higher.
        ''' </summary>
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            ' Nothing, or the String.Empty instance, returns False before any parsing.
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            ' Relative or malformed text makes the Uri constructor throw UriFormatException, which
            ' propagates to the constructor or the Url setter that called this.
            Dim wsUri As System.Uri = New System.Uri(url)
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
    
    ''' <summary>
    ''' Deriving from SoapHeader lets this class be bound through the SoapHeaderAttribute on each
    ''' operation. It is written as a header element in the customer namespace.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://billing-provider.example/enterprise/billing/csg/customers"),  _
     System.Xml.Serialization.XmlRootAttribute([Namespace]:="http://billing-provider.example/enterprise/billing/csg/customers", IsNullable:=false)>  _
    Public Class RennotorHeaderInfo
        Inherits System.Web.Services.Protocols.SoapHeader
        
        ''' <summary>
        ''' A Guid with no Specified companion, so it is written in every header whether or not a
        ''' caller set it.
        ''' </summary>
        Private tranIdField As System.Guid
        
        ''' <summary>
        ''' A plain Boolean with no Specified flag, so it is always serialized, False included.
        ''' </summary>
        Private logOnlyField As Boolean
        
        ''' <summary>
        ''' An enum with no Specified companion, so its current value is always written.
        ''' </summary>
        Private dataSourceOverrideField As DataSourceOverrideType
        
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
        ''' On reading, this gathers attributes of the header element that match no other member.
        ''' Any attributes stored here are written back as extra attributes.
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
    ''' Position-and-value pair for a custom field change, without the name that customField
    ''' carries.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://billing-provider.example/enterprise/billing/csg/customers")>  _
    Public Class customFieldUpdate
        
        Private valueField As String
        
        Private indexField As String
        
        Public Property Value() As String
            Get
                Return Me.valueField
            End Get
            Set
                Me.valueField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Written as an xs:integer attribute, which the serializer maps to String, so callers
        ''' supply the number as text, for example "3".
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute(DataType:="integer")>  _
        Public Property Index() As String
            Get
                Return Me.indexField
            End Get
            Set
                Me.indexField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Date and Time are both held in Date values, but the XML types keep only the calendar part of
    ''' one and the clock part of the other.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://billing-provider.example/enterprise/billing/csg/customers")>  _
    Public Class audit
        
        Private dateField As Date
        
        Private timeField As Date
        
        Private timeFieldSpecified As Boolean
        
        Private operatorField As String
        
        Private terminalField As String
        
        Private transactionField As String
        
        ''' <summary>
        ''' As xs:date, only the calendar date is written, and any time of day in the value is
        ''' dropped.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="date")>  _
        Public Property [Date]() As Date
            Get
                Return Me.dateField
            End Get
            Set
                Me.dateField = value
            End Set
        End Property
        
        ''' <summary>
        ''' As xs:time, only the time of day is written, and the date part of the value is ignored.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="time")>  _
        Public Property Time() As Date
            Get
                Return Me.timeField
            End Get
            Set
                Me.timeField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Follows the serializer's Specified convention: Time is written only when this is True,
        ''' and reading a message that contains Time sets it to True. Date has no such flag and is
        ''' always written.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property TimeSpecified() As Boolean
            Get
                Return Me.timeFieldSpecified
            End Get
            Set
                Me.timeFieldSpecified = value
            End Set
        End Property
        
        ''' <summary>
        ''' Brackets escape the Visual Basic keyword. The XML element is still named Operator.
        ''' </summary>
        Public Property [Operator]() As String
            Get
                Return Me.operatorField
            End Get
            Set
                Me.operatorField = value
            End Set
        End Property
        
        Public Property Terminal() As String
            Get
                Return Me.terminalField
            End Get
            Set
                Me.terminalField = value
            End Set
        End Property
        
        Public Property Transaction() As String
            Get
                Return Me.transactionField
            End Get
            Set
                Me.transactionField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://billing-provider.example/enterprise/billing/csg/customers")>  _
    Public Class customField
        
        Private nameField As String
        
        Private valueField As String
        
        Private indexField As String
        
        ''' <summary>
        ''' Unqualified form writes Name without the customer namespace, while Value in the same
        ''' class keeps the type's qualified default.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property Name() As String
            Get
                Return Me.nameField
            End Get
            Set
                Me.nameField = value
            End Set
        End Property
        
        Public Property Value() As String
            Get
                Return Me.valueField
            End Get
            Set
                Me.valueField = value
            End Set
        End Property
        
        ''' <summary>
        ''' As in customFieldUpdate, the xs:integer attribute is carried as a String.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute(DataType:="integer")>  _
        Public Property Index() As String
            Get
                Return Me.indexField
            End Get
            Set
                Me.indexField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://billing-provider.example/enterprise/billing/csg/customers")>  _
    Public Class text
        
        Private textField As String
        
        Private indexField As String
        
        Public Property Text() As String
            Get
                Return Me.textField
            End Get
            Set
                Me.textField = value
            End Set
        End Property
        
        ''' <summary>
        ''' The same xs:integer attribute as the other Index members, passed as text.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute(DataType:="integer")>  _
        Public Property Index() As String
            Get
                Return Me.indexField
            End Get
            Set
                Me.indexField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Only BirthDate has a Specified flag. The string members are simply left out of the XML when
    ''' they are Nothing.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://billing-provider.example/enterprise/billing/csg/customers")>  _
    Public Class identificationD
        
        Private taxIdentifierField As String
        
        Private taxTypeField As String
        
        Private birthDateField As Date
        
        Private birthDateFieldSpecified As Boolean
        
        Private driversLicenseNumberField As String
        
        Private driversLicenseStateField As String
        
        Public Property TaxIdentifier() As String
            Get
                Return Me.taxIdentifierField
            End Get
            Set
                Me.taxIdentifierField = value
            End Set
        End Property
        
        Public Property TaxType() As String
            Get
                Return Me.taxTypeField
            End Get
            Set
                Me.taxTypeField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Written as xs:date, so only the calendar part of the value reaches the message.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="date")>  _
        Public Property BirthDate() As Date
            Get
                Return Me.birthDateField
            End Get
            Set
                Me.birthDateField = value
            End Set
        End Property
        
        ''' <summary>
        ''' BirthDate is written only when this is True. A value type cannot be Nothing, so this
        ''' flag is the only way to leave it out.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property BirthDateSpecified() As Boolean
            Get
                Return Me.birthDateFieldSpecified
            End Get
            Set
                Me.birthDateFieldSpecified = value
            End Set
        End Property
        
        Public Property DriversLicenseNumber() As String
            Get
                Return Me.driversLicenseNumberField
            End Get
            Set
                Me.driversLicenseNumberField = value
            End Set
        End Property
        
        Public Property DriversLicenseState() As String
            Get
                Return Me.driversLicenseStateField
            End Get
            Set
                Me.driversLicenseStateField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Every member is a String, so any member that is Nothing is left out of the serialized
    ''' address.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://billing-provider.example/enterprise/billing/csg/customers")>  _
    Public Class address
        
        Private line1Field As String
        
        Private line2Field As String
        
        Private cityField As String
        
        Private stateField As String
        
        Private postalCodeField As String
        
        Private canadianForceIndicatorField As String
        
        Public Property Line1() As String
            Get
                Return Me.line1Field
            End Get
            Set
                Me.line1Field = value
            End Set
        End Property
        
        Public Property Line2() As String
            Get
                Return Me.line2Field
            End Get
            Set
                Me.line2Field = value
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
        
        Public Property PostalCode() As String
            Get
                Return Me.postalCodeField
            End Get
            Set
                Me.postalCodeField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Kept as text, so whatever value the service uses passes through without conversion.
        ''' </summary>
        Public Property CanadianForceIndicator() As String
            Get
                Return Me.canadianForceIndicatorField
            End Get
            Set
                Me.canadianForceIndicatorField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Two optional phone numbers as text. A number that is Nothing is left out of the serialized
    ''' message.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://billing-provider.example/enterprise/billing/csg/customers")>  _
    Public Class phoneUpdate
        
        Private homeField As String
        
        Private businessField As String
        
        Public Property Home() As String
            Get
                Return Me.homeField
            End Get
            Set
                Me.homeField = value
            End Set
        End Property
        
        Public Property Business() As String
            Get
                Return Me.businessField
            End Get
            Set
                Me.businessField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://billing-provider.example/enterprise/billing/csg/customers")>  _
    Public Class nameA
        
        Private titleField As String
        
        Private salutationField As String
        
        ''' <summary>
        ''' Items and ItemsElementName are parallel arrays. Entry i of Items is written under the
        ''' element name given by entry i of ItemsElementName.
        ''' </summary>
        Private itemsField() As String
        
        Private itemsElementNameField() As ItemsChoiceType
        
        Public Property Title() As String
            Get
                Return Me.titleField
            End Get
            Set
                Me.titleField = value
            End Set
        End Property
        
        Public Property Salutation() As String
            Get
                Return Me.salutationField
            End Get
            Set
                Me.salutationField = value
            End Set
        End Property
        
        ''' <summary>
        ''' The choice identifier picks among Company, Full, First, Middle and Last for each entry.
        ''' Example: Items {"X", "Y"} with ItemsElementName {First, Last} is written as a First
        ''' element followed by a Last element. Both arrays need the same length and order.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("Company", GetType(String)),  _
         System.Xml.Serialization.XmlElementAttribute("Full", GetType(String)),  _
         System.Xml.Serialization.XmlElementAttribute("First", GetType(String)),  _
         System.Xml.Serialization.XmlChoiceIdentifierAttribute("ItemsElementName"),  _
         System.Xml.Serialization.XmlElementAttribute("Middle", GetType(String)),  _
         System.Xml.Serialization.XmlElementAttribute("Last", GetType(String))>  _
        Public Property Items() As String()
            Get
                Return Me.itemsField
            End Get
            Set
                Me.itemsField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Not written as an element of its own; it only names the element for each Items entry.
        ''' Reading a message fills it together with Items.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("ItemsElementName"),  _
         System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property ItemsElementName() As ItemsChoiceType()
            Get
                Return Me.itemsElementNameField
            End Get
            Set
                Me.itemsElementNameField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Code and text pair that Result carries as repeated StatusMessages entries.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://billing-provider.example/enterprise/billing/csg/customers")>  _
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
    ''' Exception details from the service, all as plain text. Nothing here rethrows them on the
    ''' client.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://billing-provider.example/enterprise/billing/csg/customers")>  _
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
    ''' ReturnCode and Type are enums with no Specified flags, so both are always present when a
    ''' Result is serialized.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://billing-provider.example/enterprise/billing/csg/customers")>  _
    Public Class Result
        
        Private returnCodeField As ResultReturnCode
        
        Private referenceCodeField As String
        
        Private typeField As ResultType
        
        Private descriptionField As String
        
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
        
        ''' <summary>
        ''' Named DateTime but typed Date, and serialized as a full date and time value.
        ''' </summary>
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
        
        ''' <summary>
        ''' Nothing when the reply has no ExceptionInfo element, so check it before reading its
        ''' members.
        ''' </summary>
        Public Property ExceptionInfo() As ResultExceptionInfo
            Get
                Return Me.exceptionInfoField
            End Get
            Set
                Me.exceptionInfoField = value
            End Set
        End Property
        
        ''' <summary>
        ''' An array marked with XmlElement is written without a wrapper, so each status message is
        ''' a repeated StatusMessages sibling. An array that is empty or Nothing writes no element.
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
    
    ''' <summary>
    ''' Wraps a single address string, which is left out of the XML when it is Nothing.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://billing-provider.example/enterprise/billing/csg/customers")>  _
    Public Class CustomerEmail
        
        Private addressField As String
        
        Public Property Address() As String
            Get
                Return Me.addressField
            End Get
            Set
                Me.addressField = value
            End Set
        End Property
    End Class
    
End Namespace
