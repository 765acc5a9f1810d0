' Provides a SOAP client for a serviceability lookup, together with the XML classes for its
' request and reply. A caller fills a GetServiceabilityRequest whose criteria carry one search
' key: an address, an account number or a telephone number. The caller then either calls
' GetServiceability and waits, or calls GetServiceabilityAsync and handles
' GetServiceabilityCompleted. The reply holds a Result describing the outcome and zero or more
' serviceability entries, each pairing the services available at a location with the residents
' there and their services. The client reads its endpoint from application settings and turns on
' default credentials only for a local endpoint. Its Url and UseDefaultCredentials properties
' share a flag that records whether the credential choice has been fixed.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace WSGetServiceability
    
    ''' <summary>
    ''' Document-literal SOAP client for the ServiceabilityService binding. Each instance holds its
    ''' own endpoint, credential choice and completion callback, so configure it before issuing
    ''' calls.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="ServiceabilityService", [Namespace]:="http://cableco.example/enterprise/serviceability")>  _
    Public Class ServiceabilityServicePort
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Created on the first asynchronous call and reused for later ones, so repeated calls
        ''' don't build a new delegate each time.
        ''' </summary>
        Private GetServiceabilityOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' True once the credential choice is fixed, either by the caller or by the constructor for
        ''' a non-local endpoint. While it is false, the Url setter may switch default credentials
        ''' off when the endpoint moves from local to non-local.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        '''<remarks/>
        Public Sub New()
            MyBase.New
            ' Assigning through Me.Url runs the shadowing setter below rather than setting the
            ' base property directly.
            Me.Url = Global.EBSServicesProvider.My.MySettings.Default.EBSServicesProvider_WSGetServiceability_ServiceabilityServicePort
            ' For example, an endpoint on localhost at port 8080 counts as local, so default
            ' credentials are switched on. An endpoint on any other host, or on localhost at port
            ' 80, takes the Else branch.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                Me.UseDefaultCredentials = true
                ' The flag is reset after the assignment because the UseDefaultCredentials setter
                ' always sets it to true. Swapping these two lines would leave the choice marked
                ' as fixed and stop the Url setter from undoing it later.
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' A non-local endpoint marks the choice as fixed, so later Url changes never alter
                ' UseDefaultCredentials on their own.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' Shadows rather than overrides the base property, so this logic runs only when the client
        ''' is used through this type. Code holding the client as a SoapHttpClientProtocol reaches
        ''' the base Url directly.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' All three conditions must hold to drop default credentials: the current URL is
                ' local, the choice was never fixed, and the new URL is not local. For example,
                ' moving from a localhost endpoint on port 8080 to a server on another host turns
                ' them off, while moving between two local endpoints leaves them on.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' Written to MyBase so the flag stays false. Going through the shadowed
                    ' property would mark the choice as fixed.
                    MyBase.UseDefaultCredentials = false
                End If
                ' The old URL must be checked before this assignment, which is why the base value
                ' is stored last.
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' Any assignment, even of the current value, marks the credential choice as fixed and
        ''' disables the automatic switch in the Url setter.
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
        Public Event GetServiceabilityCompleted As GetServiceabilityCompletedEventHandler
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://cableco.example/enterprise/serviceability:getServiceabilityIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function GetServiceability(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://cableco.example/enterprise/serviceability")> ByVal GetServiceabilityRequest As GetServiceabilityRequest) As <System.Xml.Serialization.XmlElementAttribute("GetServiceabilityResponse", [Namespace]:="http://cableco.example/enterprise/serviceability")> GetServiceabilityResponse
            ' Invoke serializes the request as the bare SOAP body element named by the parameter's
            ' XmlElement attribute, sends it to Url, and blocks until the reply arrives. A SOAP
            ' fault or transport failure surfaces as an exception thrown from here.
            Dim results() As Object = Me.Invoke("GetServiceability", New Object() {GetServiceabilityRequest})
            ' Index 0 holds the deserialized GetServiceabilityResponse element named on the return
            ' value.
            Return CType(results(0),GetServiceabilityResponse)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetServiceabilityAsync(ByVal GetServiceabilityRequest As GetServiceabilityRequest)
            ' Convenience overload that passes Nothing as the user state.
            Me.GetServiceabilityAsync(GetServiceabilityRequest, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetServiceabilityAsync(ByVal GetServiceabilityRequest As GetServiceabilityRequest, ByVal userState As Object)
            ' Lazily binds the completion handler once per client instance.
            If (Me.GetServiceabilityOperationCompleted Is Nothing) Then
                Me.GetServiceabilityOperationCompleted = AddressOf Me.OnGetServiceabilityOperationCompleted
            End If
            ' InvokeAsync sends the request without blocking and calls the callback with an
            ' InvokeCompletedEventArgs when the reply, fault or cancellation arrives. userState is
            ' handed back unchanged in that argument.
            Me.InvokeAsync("GetServiceability", New Object() {GetServiceabilityRequest}, Me.GetServiceabilityOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetServiceabilityOperationCompleted(ByVal arg As Object)
            ' Tests the event's backing delegate. Nothing means no handler is attached, so the
            ' outcome is dropped without building event args.
            If (Not (Me.GetServiceabilityCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Forwards the raw results, error, cancel flag and user state unchanged, so
                ' handlers reach the response only through the typed event args.
                RaiseEvent GetServiceabilityCompleted(Me, New GetServiceabilityCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            ' Cancels the pending asynchronous call that was started with the same userState. Its
            ' completion then reports the call as cancelled.
            MyBase.CancelAsync(userState)
        End Sub
        
        ''' <summary>
        ''' Treats an endpoint as local only when its host is localhost and its port is 1024 or
        ''' higher. Nothing returns false, and a string that is not an absolute URI makes the Uri
        ''' constructor throw UriFormatException.
        ''' </summary>
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            Dim wsUri As System.Uri = New System.Uri(url)
            ' The host comparison ignores case, so LOCALHOST also matches. For example, localhost
            ' on port 8080 returns true, but localhost on port 80 returns false; so does an http
            ' URL with no port, since Uri reports the scheme default of 80.
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
    
    '''<remarks/>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://cableco.example/enterprise/serviceability")>  _
    Public Class GetServiceabilityRequest
        Inherits System.Object
        
        ''' <summary>
        ''' With bare parameter style, this object is written as the GetServiceabilityRequest
        ''' element itself, with Criteria as its only child.
        ''' </summary>
        Private criteriaField As ServiceabilityCriteria
        
        '''<remarks/>
        Public Property Criteria() As ServiceabilityCriteria
            Get
                Return Me.criteriaField
            End Get
            Set
                Me.criteriaField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://cableco.example/enterprise/serviceability")>  _
    Public Class ServiceabilityCriteria
        
        ''' <summary>
        ''' Holds a single search key. Its runtime type must match one of the three XmlElement
        ''' mappings: a ServiceabilityCriteriaAddress, or a String for either the account or the
        ''' telephone number.
        ''' </summary>
        Private itemField As Object
        
        ''' <summary>
        ''' Needed because AccountNumber and TelephoneNumber are both strings, so the serializer
        ''' cannot tell them apart by type alone. It reads this value to pick the element name when
        ''' writing and sets it from the element name when reading. It must agree with Item's type,
        ''' or serialization fails; it is marked XmlIgnore so it never appears as an element of its
        ''' own.
        ''' </summary>
        Private itemElementNameField As ItemChoiceType
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("Address", GetType(ServiceabilityCriteriaAddress)),  _
         System.Xml.Serialization.XmlElementAttribute("AccountNumber", GetType(String)),  _
         System.Xml.Serialization.XmlElementAttribute("TelephoneNumber", GetType(String)),  _
         System.Xml.Serialization.XmlChoiceIdentifierAttribute("ItemElementName")>  _
        Public Property Item() As Object
            Get
                Return Me.itemField
            End Get
            Set
                Me.itemField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property ItemElementName() As ItemChoiceType
            Get
                Return Me.itemElementNameField
            End Get
            Set
                Me.itemElementNameField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://cableco.example/enterprise/serviceability")>  _
    Public Class ServiceabilityCriteriaAddress
        
        ''' <summary>
        ''' Address form of the search key, written as the Address child of Criteria. ZipCode and
        ''' ZipCode4 are separate strings passed through without formatting.
        ''' </summary>
        Private addressLine1Field As String
        
        Private addressLine2Field As String
        
        Private zipCodeField As String
        
        Private zipCode4Field As String
        
        ''' <summary>
        ''' A Boolean with no Specified flag, so it is always sent; if never set, it goes out as
        ''' false.
        ''' </summary>
        Private cleansedAddressField As Boolean
        
        '''<remarks/>
        Public Property AddressLine1() As String
            Get
                Return Me.addressLine1Field
            End Get
            Set
                Me.addressLine1Field = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property AddressLine2() As String
            Get
                Return Me.addressLine2Field
            End Get
            Set
                Me.addressLine2Field = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ZipCode() As String
            Get
                Return Me.zipCodeField
            End Get
            Set
                Me.zipCodeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ZipCode4() As String
            Get
                Return Me.zipCode4Field
            End Get
            Set
                Me.zipCode4Field = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property CleansedAddress() As Boolean
            Get
                Return Me.cleansedAddressField
            End Get
            Set
                Me.cleansedAddressField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://cableco.example/enterprise/serviceability")>  _
    Public Class CsgStatusMessage
        
        ''' <summary>
        ''' One code and message pair. Result carries any number of these as repeated StatusMessages
        ''' elements.
        ''' </summary>
        Private codeField As String
        
        Private messageField As String
        
        '''<remarks/>
        Public Property Code() As String
            Get
                Return Me.codeField
            End Get
            Set
                Me.codeField = value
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
    End Class
    
    '''<remarks/>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://cableco.example/enterprise/serviceability")>  _
    Public Class ResultExceptionInfo
        
        ''' <summary>
        ''' Error details returned inside Result as plain strings. Nothing here turns them back into
        ''' a .NET exception.
        ''' </summary>
        Private typeField As String
        
        Private messageField As String
        
        Private stackTraceField As String
        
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
    
    '''<remarks/>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://cableco.example/enterprise/serviceability")>  _
    Public Class Result
        
        ''' <summary>
        ''' Outcome header of the reply. ReturnCode and Type are enums and DateTime is a Date; all
        ''' are value types without Specified flags, so they are always written. When they are
        ''' missing from incoming XML, they keep their defaults: the enum's zero value and
        ''' Date.MinValue.
        ''' </summary>
        Private returnCodeField As ResultReturnCode
        
        Private referenceCodeField As String
        
        Private typeField As ResultType
        
        Private descriptionField As String
        
        Private dateTimeField As Date
        
        Private sourceField As String
        
        Private serverField As String
        
        ''' <summary>
        ''' Stays Nothing unless the reply includes an ExceptionInfo element.
        ''' </summary>
        Private exceptionInfoField As ResultExceptionInfo
        
        ''' <summary>
        ''' Unwrapped repeated StatusMessages elements, one array entry per element.
        ''' </summary>
        Private statusMessagesField() As CsgStatusMessage
        
        '''<remarks/>
        Public Property ReturnCode() As ResultReturnCode
            Get
                Return Me.returnCodeField
            End Get
            Set
                Me.returnCodeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ReferenceCode() As String
            Get
                Return Me.referenceCodeField
            End Get
            Set
                Me.referenceCodeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Type() As ResultType
            Get
                Return Me.typeField
            End Get
            Set
                Me.typeField = value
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
        Public Property DateTime() As Date
            Get
                Return Me.dateTimeField
            End Get
            Set
                Me.dateTimeField = value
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
        Public Property Server() As String
            Get
                Return Me.serverField
            End Get
            Set
                Me.serverField = value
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
        
        '''<remarks/>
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
    
    '''<remarks/>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://cableco.example/enterprise/serviceability")>  _
    Public Class GetServiceabilityResponse
        
        ''' <summary>
        ''' Deserialized from the GetServiceabilityResponse element named on the client method's
        ''' return value.
        ''' </summary>
        Private resultField As Result
        
        ''' <summary>
        ''' Each ServiceabilityResult element becomes one array entry, with no wrapping element.
        ''' </summary>
        Private serviceabilityResultField() As GetServiceabilityResponseServiceabilityResult
        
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
        <System.Xml.Serialization.XmlElementAttribute("ServiceabilityResult")>  _
        Public Property ServiceabilityResult() As GetServiceabilityResponseServiceabilityResult()
            Get
                Return Me.serviceabilityResultField
            End Get
            Set
                Me.serviceabilityResultField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://cableco.example/enterprise/serviceability")>  _
    Public Class GetServiceabilityResponseServiceabilityResult
        
        ''' <summary>
        ''' A single block describing the location and the services it can receive. Resident
        ''' services, by contrast, form an array, so one location can list several residents.
        ''' </summary>
        Private locationAvailableServicesField As GetServiceabilityResponseServiceabilityResultLocationAvailableServices
        
        ''' <summary>
        ''' Unwrapped repeated LocationResidentServices elements.
        ''' </summary>
        Private locationResidentServicesField() As GetServiceabilityResponseServiceabilityResultLocationResidentServices
        
        '''<remarks/>
        Public Property LocationAvailableServices() As GetServiceabilityResponseServiceabilityResultLocationAvailableServices
            Get
                Return Me.locationAvailableServicesField
            End Get
            Set
                Me.locationAvailableServicesField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("LocationResidentServices")>  _
        Public Property LocationResidentServices() As GetServiceabilityResponseServiceabilityResultLocationResidentServices()
            Get
                Return Me.locationResidentServicesField
            End Get
            Set
                Me.locationResidentServicesField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://cableco.example/enterprise/serviceability")>  _
    Public Class GetServiceabilityResponseServiceabilityResultLocationAvailableServices
        
        ''' <summary>
        ''' Every location field is kept as a raw string exactly as received, including codes such
        ''' as Sys, Prin, Agent, Site, Co, Div, FTA and RateCenter. No parsing or validation is done
        ''' here.
        ''' </summary>
        Private addressLine1Field As String
        
        Private addressLine2Field As String
        
        Private cityField As String
        
        Private stateField As String
        
        Private zipCodeField As String
        
        Private zipCode4Field As String
        
        Private billingSystemField As String
        
        Private houseRefField As String
        
        Private entityIDField As String
        
        Private fTAField As String
        
        Private billingProviderField As String
        
        Private statusField As String
        
        Private sysField As String
        
        Private prinField As String
        
        Private agentField As String
        
        Private siteField As String
        
        Private coField As String
        
        Private divField As String
        
        Private rateCenterField As String
        
        ''' <summary>
        ''' Repeated Service elements, each a description paired with an Available flag.
        ''' </summary>
        Private serviceField() As GetServiceabilityResponseServiceabilityResultLocationAvailableServicesService
        
        '''<remarks/>
        Public Property AddressLine1() As String
            Get
                Return Me.addressLine1Field
            End Get
            Set
                Me.addressLine1Field = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property AddressLine2() As String
            Get
                Return Me.addressLine2Field
            End Get
            Set
                Me.addressLine2Field = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property City() As String
            Get
                Return Me.cityField
            End Get
            Set
                Me.cityField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property State() As String
            Get
                Return Me.stateField
            End Get
            Set
                Me.stateField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ZipCode() As String
            Get
                Return Me.zipCodeField
            End Get
            Set
                Me.zipCodeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ZipCode4() As String
            Get
                Return Me.zipCode4Field
            End Get
            Set
                Me.zipCode4Field = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property BillingSystem() As String
            Get
                Return Me.billingSystemField
            End Get
            Set
                Me.billingSystemField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property HouseRef() As String
            Get
                Return Me.houseRefField
            End Get
            Set
                Me.houseRefField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property EntityID() As String
            Get
                Return Me.entityIDField
            End Get
            Set
                Me.entityIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property FTA() As String
            Get
                Return Me.fTAField
            End Get
            Set
                Me.fTAField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property BillingProvider() As String
            Get
                Return Me.billingProviderField
            End Get
            Set
                Me.billingProviderField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Status() As String
            Get
                Return Me.statusField
            End Get
            Set
                Me.statusField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Sys() As String
            Get
                Return Me.sysField
            End Get
            Set
                Me.sysField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Prin() As String
            Get
                Return Me.prinField
            End Get
            Set
                Me.prinField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Agent() As String
            Get
                Return Me.agentField
            End Get
            Set
                Me.agentField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Site() As String
            Get
                Return Me.siteField
            End Get
            Set
                Me.siteField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Co() As String
            Get
                Return Me.coField
            End Get
            Set
                Me.coField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Div() As String
            Get
                Return Me.divField
            End Get
            Set
                Me.divField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property RateCenter() As String
            Get
                Return Me.rateCenterField
            End Get
            Set
                Me.rateCenterField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("Service")>  _
        Public Property Service() As GetServiceabilityResponseServiceabilityResultLocationAvailableServicesService()
            Get
                Return Me.serviceField
            End Get
            Set
                Me.serviceField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://cableco.example/enterprise/serviceability")>  _
    Public Class GetServiceabilityResponseServiceabilityResultLocationAvailableServicesService
        
        ''' <summary>
        ''' One offered service at the location.
        ''' </summary>
        Private descriptionField As String
        
        ''' <summary>
        ''' Always written, and false when the element is absent on read, so a missing flag cannot
        ''' be told apart from an explicit false.
        ''' </summary>
        Private availableField As Boolean
        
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
        Public Property Available() As Boolean
            Get
                Return Me.availableField
            End Get
            Set
                Me.availableField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://cableco.example/enterprise/serviceability")>  _
    Public Class GetServiceabilityResponseServiceabilityResultLocationResidentServices
        
        ''' <summary>
        ''' One resident at the location, with that resident's identifiers and own Service list.
        ''' HouseRef and EntityID appear here as well as on the location block.
        ''' </summary>
        Private lastNameField As String
        
        Private firstNameField As String
        
        Private accountNumberField As String
        
        Private telephoneNumberField As String
        
        Private entityIDField As String
        
        Private houseRefField As String
        
        Private residentRefField As String
        
        ''' <summary>
        ''' Unwrapped repeated Service elements belonging to this resident only.
        ''' </summary>
        Private serviceField() As GetServiceabilityResponseServiceabilityResultLocationResidentServicesService
        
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
        Public Property FirstName() As String
            Get
                Return Me.firstNameField
            End Get
            Set
                Me.firstNameField = value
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
        Public Property TelephoneNumber() As String
            Get
                Return Me.telephoneNumberField
            End Get
            Set
                Me.telephoneNumberField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property EntityID() As String
            Get
                Return Me.entityIDField
            End Get
            Set
                Me.entityIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property HouseRef() As String
            Get
                Return Me.houseRefField
            End Get
            Set
                Me.houseRefField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ResidentRef() As String
            Get
                Return Me.residentRefField
            End Get
            Set
                Me.residentRefField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("Service")>  _
        Public Property Service() As GetServiceabilityResponseServiceabilityResultLocationResidentServicesService()
            Get
                Return Me.serviceField
            End Get
            Set
                Me.serviceField = value
            End Set
        End Property
    End Class
End Namespace
