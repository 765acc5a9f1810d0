' Calls one SOAP operation that looks up houses either by a house reference or by a name and phone
' number, and maps the reply into houses with their residents, orders, receivables and lines of
' business. CustomerOrderServicePort reads its endpoint from application settings and sends a
' request object through Invoke for a blocking call or InvokeAsync for a non-blocking one. The
' non-blocking path ends in a completed event whose args unwrap the response. Every call carries
' the RennotorHeaderInfo header held on the proxy, and the remaining classes are shapes the XML
' serializer reads and writes in one shared namespace. The proxy also tracks whether the caller
' set UseDefaultCredentials, so that moving off a local endpoint can undo the credentials the
' constructor turned on.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace WS_CustomerOrderCriteria
    
    ''' <summary>
    ''' Client proxy for the single remote operation. The binding name and namespace on this class,
    ''' together with the element names on the data classes below, have to match the service's
    ''' contract, or the request body will not be recognised. State on one instance (header, URL,
    ''' credentials) applies to every call made through it, including calls that are still in
    ''' flight.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="CustomerOrderService", [Namespace]:="http://orders.example/enterprise/orderservices/customerorders")>  _
    Public Class CustomerOrderServicePort
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' This holds the header sent with each call. It stays Nothing until RennotorHeaderInfoValue
        ''' is assigned.
        ''' </summary>
        Private rennotorHeaderInfoValueField As RennotorHeaderInfo
        
        ''' <summary>
        ''' Completion delegate, created on the first non-blocking call and reused after that.
        ''' InvokeAsync runs it in the caller's synchronization context, which is how the completed
        ''' event reaches the thread that started the call.
        ''' </summary>
        Private GetCustomerOrderCriteriaOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' False only when the constructor itself turned on default credentials for a local
        ''' endpoint. Any assignment through the UseDefaultCredentials property sets it to True, and
        ''' the Url setter reads it to decide whether to undo the constructor's choice.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        Public Sub New()
            MyBase.New
            ' This goes through the shadowed Url setter below, so its local-to-remote check runs
            ' here as well, before the constructor applies its own credential choice. A settings
            ' value that is not an absolute URI makes the System.Uri parse inside
            ' IsLocalFileSystemWebService throw here.
            Me.Url = Global.EBSServicesProvider.My.MySettings.Default.EBSServicesProvider_WS_CustomerOrderCriteria_CustomerOrderServicePort
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                Me.UseDefaultCredentials = true
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' The header object is held by reference and is not copied. Changing its fields after
        ''' assignment changes what later calls send, and one instance is shared by every call made
        ''' on this proxy.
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
        ''' Shadows only hides the base member, so code that holds the proxy as a
        ''' SoapHttpClientProtocol sets the base Url directly and skips this credential logic.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' This writes the base property directly, so the explicit-set flag stays
                    ' False. Going through Me.UseDefaultCredentials would mark the value as
                    ' caller-chosen.
                    MyBase.UseDefaultCredentials = false
                End If
                ' The new address is stored only after the check above, because that check
                ' compares the old address with the new one.
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' Shadowed so that every caller assignment is recorded as explicit, even an assignment of
        ''' the value already in effect. From then on the Url setter leaves credentials alone.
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
        ''' Raised once for each finished non-blocking call. Results, errors and cancellations all
        ''' come through here, and nothing is raised if no handler is attached.
        ''' </summary>
        Public Event GetCustomerOrderCriteriaCompleted As GetCustomerOrderCriteriaCompletedEventHandler
        
        ''' <summary>
        ''' The string must match the name of the RennotorHeaderInfoValue property, because the
        ''' framework finds the header member by that name. Renaming the property without changing
        ''' this string breaks the call. The header carries whatever the property holds when the
        ''' call is made.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("RennotorHeaderInfoValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://orders.example/enterprise/orderservices/customerorders:getCustomerOrderCrit"& _ 
            "eriaIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function GetCustomerOrderCriteria(<System.Xml.Serialization.XmlElement([Namespace]:="http://orders.example/enterprise/orderservices/customerorders")> ByVal GetCustomerOrderCriteriaRequest As GetCustomerOrderCriteriaRequest) As <System.Xml.Serialization.XmlElementAttribute("GetCustomerOrderCriteriaResponse", [Namespace]:="http://orders.example/enterprise/orderservices/customerorders")> GetCustomerOrderCriteriaResponse
            ' Invoke looks up this method by the name string to read its SOAP attributes, so the
            ' string has to stay equal to the method name. With the Bare parameter style, the
            ' request object itself becomes the body element. A SOAP fault returned by the service
            ' surfaces as a SoapException thrown from this call.
            Dim results() As Object = Me.Invoke("GetCustomerOrderCriteria", New Object() {GetCustomerOrderCriteriaRequest})
            ' The response element is the only entry in the results array, because the operation
            ' has one return value and no out parameters.
            Return CType(results(0),GetCustomerOrderCriteriaResponse)
        End Function
        
        ''' <summary>
        ''' A shorthand that passes Nothing as the user state, so a handler cannot tell calls made
        ''' this way apart from each other.
        ''' </summary>
        Public Overloads Sub GetCustomerOrderCriteriaAsync(ByVal GetCustomerOrderCriteriaRequest As GetCustomerOrderCriteriaRequest)
            Me.GetCustomerOrderCriteriaAsync(GetCustomerOrderCriteriaRequest, Nothing)
        End Sub
        
        ''' <summary>
        ''' userState is handed back unchanged in the completed event args and is also the token
        ''' CancelAsync uses to pick out this call. Callers running overlapping calls need a
        ''' distinct object for each one.
        ''' </summary>
        Public Overloads Sub GetCustomerOrderCriteriaAsync(ByVal GetCustomerOrderCriteriaRequest As GetCustomerOrderCriteriaRequest, ByVal userState As Object)
            ' Created lazily and then reused, so repeated calls do not allocate a new delegate
            ' each time.
            If (Me.GetCustomerOrderCriteriaOperationCompleted Is Nothing) Then
                Me.GetCustomerOrderCriteriaOperationCompleted = AddressOf Me.OnGetCustomerOrderCriteriaOperationCompleted
            End If
            ' Returns right away. The reply arrives later through
            ' OnGetCustomerOrderCriteriaOperationCompleted with the same results array that the
            ' blocking path would have unpacked.
            Me.InvokeAsync("GetCustomerOrderCriteria", New Object() {GetCustomerOrderCriteriaRequest}, Me.GetCustomerOrderCriteriaOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' arg is always the InvokeCompletedEventArgs that InvokeAsync builds. This method turns it
        ''' into the typed args so handlers can read Result without casting.
        ''' </summary>
        Private Sub OnGetCustomerOrderCriteriaOperationCompleted(ByVal arg As Object)
            ' GetCustomerOrderCriteriaCompletedEvent is the backing delegate Visual Basic creates
            ' for the event, and it is Nothing while no handler is attached. In that case the
            ' result, including any error, is dropped without notice.
            If (Not (Me.GetCustomerOrderCriteriaCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Error and Cancelled are carried along rather than thrown here. They only throw
                ' when a handler reads Result, so a handler should check Error and Cancelled
                ' first.
                RaiseEvent GetCustomerOrderCriteriaCompleted(Me, New GetCustomerOrderCriteriaCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Passes the token on to the base class, which stops the pending call started with the
        ''' same userState object. A call started with Nothing as state is matched by a Nothing
        ''' token.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
        
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            ' Null and empty input return False before parsing, so a URL that is not set yet never
            ' counts as local.
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            ' System.Uri needs an absolute URI and throws UriFormatException for a relative or
            ' malformed string. That exception reaches the constructor or the Url setter that made
            ' the call.
            Dim wsUri As System.Uri = New System.Uri(url)
            ' The ordinal, case-insensitive comparison means "LOCALHOST" or "LocalHost" also
            ' match, while any other host name or IP text does not.
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
    
    ''' <summary>
    ''' SOAP header attached to each request through the proxy's RennotorHeaderInfoValue property.
    ''' IsNullable False on the root means the serializer writes no nil header element for it.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://orders.example/enterprise/orderservices/customerorders"),  _
     System.Xml.Serialization.XmlRootAttribute([Namespace]:="http://orders.example/enterprise/orderservices/customerorders", IsNullable:=false)>  _
    Public Class RennotorHeaderInfo
        Inherits System.Web.Services.Protocols.SoapHeader
        
        ''' <summary>
        ''' Guid is a value type with no Specified companion, so this element is written on every
        ''' request whether or not the caller assigned it.
        ''' </summary>
        Private tranIdField As System.Guid
        
        ''' <summary>
        ''' Also written every time, as False unless the caller sets it.
        ''' </summary>
        Private logOnlyField As Boolean
        
        ''' <summary>
        ''' Serialized as a header element next to TranId and LogOnly. It is a value type with no
        ''' Specified flag, so it is always present too.
        ''' </summary>
        Private dataSourceOverrideField As DataSourceOverrideType
        
        ''' <summary>
        ''' Backing store for attributes that no other member maps. It stays Nothing until
        ''' attributes are read or assigned.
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
        ''' XmlAnyAttribute collects every attribute on the header element that no named member
        ''' claims, and writes them back out on serialization. This lets unknown attributes pass
        ''' through a read-then-send cycle.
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
    ''' A code and message pair. The service returns these as repeated StatusMessages elements
    ''' inside Result, and both values are kept as the raw strings received.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://orders.example/enterprise/orderservices/customerorders")>  _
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
    ''' Error details from the service, carried in Result.ExceptionInfo. Every field is plain text,
    ''' StackTrace included, and none of it is turned back into a .NET exception.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://orders.example/enterprise/orderservices/customerorders")>  _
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
    ''' Status block at the head of every response. It reports the outcome of the call separately
    ''' from the house data, so it should be checked before House is trusted.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://orders.example/enterprise/orderservices/customerorders")>  _
    Public Class Result
        
        ''' <summary>
        ''' An enum read from element text. A value outside the enum's members makes deserialization
        ''' throw rather than keeping the raw string.
        ''' </summary>
        Private returnCodeField As ResultReturnCode
        
        Private referenceCodeField As String
        
        Private typeField As ResultType
        
        Private descriptionField As String
        
        ''' <summary>
        ''' Date is a value type with no Specified flag, so a reply that leaves this element out
        ''' yields the default Date rather than Nothing.
        ''' </summary>
        Private dateTimeField As Date
        
        Private sourceField As String
        
        Private serverField As String
        
        Private exceptionInfoField As ResultExceptionInfo
        
        ''' <summary>
        ''' Backing array for StatusMessages. It is Nothing, not an empty array, when the reply has
        ''' no such elements.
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
        ''' XmlElement on an array makes each message a sibling StatusMessages element with no
        ''' wrapper element around them.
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
    ''' Search criteria that hold exactly one of two shapes, a house lookup or a name-and-phone
    ''' lookup, serialized as an XML choice.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://orders.example/enterprise/orderservices/customerorders")>  _
    Public Class CustomerOrderCriteria
        
        ''' <summary>
        ''' Holds either a CustomerOrderCriteriaHouse or a CustomerOrderCriteriaNameAndPhone. The
        ''' member is typed Object so the choice can be made at run time.
        ''' </summary>
        Private itemField As Object
        
        ''' <summary>
        ''' The serializer picks the element name from the runtime type: a
        ''' CustomerOrderCriteriaHouse is written as House, and a CustomerOrderCriteriaNameAndPhone
        ''' as NameAndPhone. Any other type makes serialization throw InvalidOperationException, and
        ''' Nothing sends neither element.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("House", GetType(CustomerOrderCriteriaHouse)),  _
         System.Xml.Serialization.XmlElementAttribute("NameAndPhone", GetType(CustomerOrderCriteriaNameAndPhone))>  _
        Public Property Item() As Object
            Get
                Return Me.itemField
            End Get
            Set
                Me.itemField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' House form of the criteria. It is an anonymous type in the schema, so it exists only as the
    ''' House element inside CustomerOrderCriteria.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://orders.example/enterprise/orderservices/customerorders")>  _
    Public Class CustomerOrderCriteriaHouse
        
        Private houseRefField As String
        
        ''' <summary>
        ''' An enum value type with no Specified flag, so it is always sent, as the enum's default
        ''' member when unset. Unset string fields, by contrast, are left out.
        ''' </summary>
        Private occupantStatusField As CustomerOrderCriteriaHouseOccupantStatus
        
        Private accountIDField As String
        
        Private entityIDField As String
        
        Public Property HouseRef() As String
            Get
                Return Me.houseRefField
            End Get
            Set
                Me.houseRefField = value
            End Set
        End Property
        
        Public Property OccupantStatus() As CustomerOrderCriteriaHouseOccupantStatus
            Get
                Return Me.occupantStatusField
            End Get
            Set
                Me.occupantStatusField = value
            End Set
        End Property
        
        Public Property AccountID() As String
            Get
                Return Me.accountIDField
            End Get
            Set
                Me.accountIDField = value
            End Set
        End Property
        
        Public Property EntityID() As String
            Get
                Return Me.entityIDField
            End Get
            Set
                Me.entityIDField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Name-and-phone form of the criteria. String fields left as Nothing are omitted from the
    ''' request rather than sent empty.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://orders.example/enterprise/orderservices/customerorders")>  _
    Public Class CustomerOrderCriteriaNameAndPhone
        
        Private lastNameField As String
        
        Private firstNameField As String
        
        Private phoneNumberField As String
        
        Public Property LastName() As String
            Get
                Return Me.lastNameField
            End Get
            Set
                Me.lastNameField = value
            End Set
        End Property
        
        Public Property FirstName() As String
            Get
                Return Me.firstNameField
            End Get
            Set
                Me.firstNameField = value
            End Set
        End Property
        
        Public Property PhoneNumber() As String
            Get
                Return Me.phoneNumberField
            End Get
            Set
                Me.phoneNumberField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Top-level request. Under the Bare parameter style on the proxy method, this object is the
    ''' whole SOAP body element, and Criteria is its only child.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://orders.example/enterprise/orderservices/customerorders")>  _
    Public Class GetCustomerOrderCriteriaRequest
        
        Private criteriaField As CustomerOrderCriteria
        
        Public Property Criteria() As CustomerOrderCriteria
            Get
                Return Me.criteriaField
            End Get
            Set
                Me.criteriaField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Top-level response returned by GetCustomerOrderCriteria and by the completed event's Result
    ''' property.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://orders.example/enterprise/orderservices/customerorders")>  _
    Public Class GetCustomerOrderCriteriaResponse
        
        Private resultField As Result
        
        ''' <summary>
        ''' Nothing when the reply holds no House elements, so callers must check for Nothing before
        ''' looping over it.
        ''' </summary>
        Private houseField() As GetCustomerOrderCriteriaResponseHouse
        
        Public Property Result() As Result
            Get
                Return Me.resultField
            End Get
            Set
                Me.resultField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Each match is a House element placed directly in the response, with no wrapper
        ''' collection element around them.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("House")>  _
        Public Property House() As GetCustomerOrderCriteriaResponseHouse()
            Get
                Return Me.houseField
            End Get
            Set
                Me.houseField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' One matched house: its address, billing and organisational codes as strings, plus nested
    ''' residents and lines of business.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://orders.example/enterprise/orderservices/customerorders")>  _
    Public Class GetCustomerOrderCriteriaResponseHouse
        
        Private houseRefField As String
        
        Private addressLine1Field As String
        
        Private addressLine2Field As String
        
        Private cityField As String
        
        Private stateField As String
        
        Private zipField As String
        
        Private zip4Field As String
        
        Private billingSystemField As String
        
        ''' <summary>
        ''' Typed Object with no type mapping. When no xsi:type is given, the serializer fills it
        ''' with an array of XML nodes rather than a string or number, so callers must check the
        ''' runtime type before casting.
        ''' </summary>
        Private entityIDField As Object
        
        Private siteField As String
        
        Private companyField As String
        
        Private divisionField As String
        
        Private systemField As String
        
        Private principleField As String
        
        Private agentField As String
        
        ''' <summary>
        ''' Backing array for Resident. It is Nothing when the house has no Resident elements.
        ''' </summary>
        Private residentField() As GetCustomerOrderCriteriaResponseHouseResident
        
        ''' <summary>
        ''' Backing array for LOB. It is Nothing when the house has no LOB elements.
        ''' </summary>
        Private lOBField() As GetCustomerOrderCriteriaResponseHouseLOB
        
        Public Property HouseRef() As String
            Get
                Return Me.houseRefField
            End Get
            Set
                Me.houseRefField = value
            End Set
        End Property
        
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
        
        Public Property Zip() As String
            Get
                Return Me.zipField
            End Get
            Set
                Me.zipField = value
            End Set
        End Property
        
        Public Property Zip4() As String
            Get
                Return Me.zip4Field
            End Get
            Set
                Me.zip4Field = value
            End Set
        End Property
        
        Public Property BillingSystem() As String
            Get
                Return Me.billingSystemField
            End Get
            Set
                Me.billingSystemField = value
            End Set
        End Property
        
        Public Property EntityID() As Object
            Get
                Return Me.entityIDField
            End Get
            Set
                Me.entityIDField = value
            End Set
        End Property
        
        Public Property Site() As String
            Get
                Return Me.siteField
            End Get
            Set
                Me.siteField = value
            End Set
        End Property
        
        Public Property Company() As String
            Get
                Return Me.companyField
            End Get
            Set
                Me.companyField = value
            End Set
        End Property
        
        Public Property Division() As String
            Get
                Return Me.divisionField
            End Get
            Set
                Me.divisionField = value
            End Set
        End Property
        
        Public Property System() As String
            Get
                Return Me.systemField
            End Get
            Set
                Me.systemField = value
            End Set
        End Property
        
        Public Property Principle() As String
            Get
                Return Me.principleField
            End Get
            Set
                Me.principleField = value
            End Set
        End Property
        
        Public Property Agent() As String
            Get
                Return Me.agentField
            End Get
            Set
                Me.agentField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Residents appear as repeated Resident elements directly under House. Global.System is
        ''' needed because this class has its own property named System, which would shadow the
        ''' namespace here.
        ''' </summary>
        <Global.System.Xml.Serialization.XmlElementAttribute("Resident")>  _
        Public Property Resident() As GetCustomerOrderCriteriaResponseHouseResident()
            Get
                Return Me.residentField
            End Get
            Set
                Me.residentField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Lines of business appear as repeated LOB elements directly under House. It is qualified
        ''' with Global for the same name clash as Resident.
        ''' </summary>
        <Global.System.Xml.Serialization.XmlElementAttribute("LOB")>  _
        Public Property LOB() As GetCustomerOrderCriteriaResponseHouseLOB()
            Get
                Return Me.lOBField
            End Get
            Set
                Me.lOBField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' One resident of a matched house. It holds identity and contact text plus two nested arrays,
    ''' Order and AccountsRecievable, each Nothing when the reply has no such elements.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://orders.example/enterprise/orderservices/customerorders")>  _
    Public Class GetCustomerOrderCriteriaResponseHouseResident
        
        Private customerIDField As String
        
        Private accountIDField As String
        
        Private firstNameField As String
        
        Private lastNameField As String
        
        Private phoneNumberField As String
        
        Private sSNField As String
        
        Private typeCodeField As String
        
        ''' <summary>
        ''' Kept as the string the service sends, not converted to Boolean, so callers compare the
        ''' text themselves.
        ''' </summary>
        Private currentResidentField As String
        
        Private subStatusField As String
        
        ''' <summary>
        ''' Backing array for Order, with one entry per Order element under the resident.
        ''' </summary>
        Private orderField() As GetCustomerOrderCriteriaResponseHouseResidentOrder
        
        ''' <summary>
        ''' Backing array for AccountsRecievable. Its element name is spelled to match the attribute
        ''' on the property below and must stay in step with it.
        ''' </summary>
        Private accountsRecievableField() As GetCustomerOrderCriteriaResponseHouseResidentAccountsRecievable
        
        Public Property CustomerID() As String
            Get
                Return Me.customerIDField
            End Get
            Set
                Me.customerIDField = value
            End Set
        End Property
        
        Public Property AccountID() As String
            Get
                Return Me.accountIDField
            End Get
            Set
                Me.accountIDField = value
            End Set
        End Property
        
        Public Property FirstName() As String
            Get
                Return Me.firstNameField
            End Get
            Set
                Me.firstNameField = value
            End Set
        End Property
        
        Public Property LastName() As String
            Get
                Return Me.lastNameField
            End Get
            Set
                Me.lastNameField = value
            End Set
        End Property
        
        Public Property PhoneNumber() As String
            Get
                Return Me.phoneNumberField
            End Get
            Set
                Me.phoneNumberField = value
            End Set
        End Property
        
        Public Property SSN() As String
            Get
                Return Me.sSNField
            End Get
            Set
                Me.sSNField = value
            End Set
        End Property
        
        Public Property TypeCode() As String
            Get
                Return Me.typeCodeField
            End Get
            Set
                Me.typeCodeField = value
            End Set
        End Property
        
        Public Property CurrentResident() As String
            Get
                Return Me.currentResidentField
            End Get
            Set
                Me.currentResidentField = value
            End Set
        End Property
        
        Public Property SubStatus() As String
            Get
                Return Me.subStatusField
            End Get
            Set
                Me.subStatusField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Orders appear as repeated Order elements under Resident, with no wrapper element.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("Order")>  _
        Public Property Order() As GetCustomerOrderCriteriaResponseHouseResidentOrder()
            Get
                Return Me.orderField
            End Get
            Set
                Me.orderField = value
            End Set
        End Property
        
        ''' <summary>
        ''' The element name in this attribute must match what the service sends exactly, or the
        ''' serializer silently skips the elements and the array stays Nothing.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("AccountsRecievable")>  _
        Public Property AccountsRecievable() As GetCustomerOrderCriteriaResponseHouseResidentAccountsRecievable()
            Get
                Return Me.accountsRecievableField
            End Get
            Set
                Me.accountsRecievableField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' One order linked to a resident: an identifier, a status and a numeric type code with its
    ''' text description.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://orders.example/enterprise/orderservices/customerorders")>  _
    Public Class GetCustomerOrderCriteriaResponseHouseResidentOrder
        
        Private idField As String
        
        Private statusField As String
        
        ''' <summary>
        ''' Integer with no Specified flag, so a missing element reads as 0. A non-numeric value
        ''' makes deserialization throw.
        ''' </summary>
        Private typeField As Integer
        
        Private typeDescriptionField As String
        
        Public Property ID() As String
            Get
                Return Me.idField
            End Get
            Set
                Me.idField = value
            End Set
        End Property
        
        Public Property Status() As String
            Get
                Return Me.statusField
            End Get
            Set
                Me.statusField = value
            End Set
        End Property
        
        Public Property Type() As Integer
            Get
                Return Me.typeField
            End Get
            Set
                Me.typeField = value
            End Set
        End Property
        
        Public Property TypeDescription() As String
            Get
                Return Me.typeDescriptionField
            End Get
            Set
                Me.typeDescriptionField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Receivable summary for a resident: a statement number, the current balance and a nested
    ''' delinquency breakdown.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://orders.example/enterprise/orderservices/customerorders")>  _
    Public Class GetCustomerOrderCriteriaResponseHouseResidentAccountsRecievable
        
        Private statementField As Integer
        
        ''' <summary>
        ''' Decimal keeps the amount exact as parsed from the XML text, with no binary rounding.
        ''' </summary>
        Private currentBalanceField As Decimal
        
        ''' <summary>
        ''' Left as Nothing when the reply has no Delinquency element.
        ''' </summary>
        Private delinquencyField As GetCustomerOrderCriteriaResponseHouseResidentAccountsRecievableDelinquency
        
        Public Property Statement() As Integer
            Get
                Return Me.statementField
            End Get
            Set
                Me.statementField = value
            End Set
        End Property
        
        Public Property CurrentBalance() As Decimal
            Get
                Return Me.currentBalanceField
            End Get
            Set
                Me.currentBalanceField = value
            End Set
        End Property
        
        Public Property Delinquency() As GetCustomerOrderCriteriaResponseHouseResidentAccountsRecievableDelinquency
            Get
                Return Me.delinquencyField
            End Get
            Set
                Me.delinquencyField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Overdue amounts for an account. Each optional bucket is paired with a Specified flag that
    ''' the serializer uses to tell a missing element from a value of 0. Example: a reply with
    ''' NinetyDays missing gives NinetyDays = 0 and NinetyDaysSpecified = False. Setting ThirtyDays
    ''' = 25.50 while leaving ThirtyDaysSpecified False leaves the element out on write.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://orders.example/enterprise/orderservices/customerorders")>  _
    Public Class GetCustomerOrderCriteriaResponseHouseResidentAccountsRecievableDelinquency
        
        Private statusField As String
        
        ''' <summary>
        ''' Kept as the raw text received, with no date parsing, so its format is whatever the
        ''' service sends.
        ''' </summary>
        Private startDateField As String
        
        ''' <summary>
        ''' Amount has no Specified companion, so it is always written and reads as 0 when absent.
        ''' </summary>
        Private amountField As Decimal
        
        Private writeOffBalanceField As Decimal
        
        ''' <summary>
        ''' Read by the serializer through the WriteOffBalanceSpecified property below. That
        ''' property name must stay the member name plus "Specified" for the pairing to work.
        ''' </summary>
        Private writeOffBalanceFieldSpecified As Boolean
        
        Private thirtyDaysField As Decimal
        
        Private thirtyDaysFieldSpecified As Boolean
        
        Private sixtyDaysField As Decimal
        
        Private sixtyDaysFieldSpecified As Boolean
        
        Private ninetyDaysField As Decimal
        
        Private ninetyDaysFieldSpecified As Boolean
        
        Private oneHundredTwentyDaysField As Decimal
        
        Private oneHundredTwentyDaysFieldSpecified As Boolean
        
        Private oneHundredFiftyDaysField As Decimal
        
        Private oneHundredFiftyDaysFieldSpecified As Boolean
        
        Public Property Status() As String
            Get
                Return Me.statusField
            End Get
            Set
                Me.statusField = value
            End Set
        End Property
        
        Public Property StartDate() As String
            Get
                Return Me.startDateField
            End Get
            Set
                Me.startDateField = value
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
        
        ''' <summary>
        ''' Written only when WriteOffBalanceSpecified is True. On read, the flag becomes True when
        ''' the element is present.
        ''' </summary>
        Public Property WriteOffBalance() As Decimal
            Get
                Return Me.writeOffBalanceField
            End Get
            Set
                Me.writeOffBalanceField = value
            End Set
        End Property
        
        ''' <summary>
        ''' XmlIgnore keeps the flag from becoming an element of its own. The serializer still pairs
        ''' it with WriteOffBalance by name, and the same pattern repeats for each bucket below.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property WriteOffBalanceSpecified() As Boolean
            Get
                Return Me.writeOffBalanceFieldSpecified
            End Get
            Set
                Me.writeOffBalanceFieldSpecified = value
            End Set
        End Property
        
        ''' <summary>
        ''' Written only when ThirtyDaysSpecified is True.
        ''' </summary>
        Public Property ThirtyDays() As Decimal
            Get
                Return Me.thirtyDaysField
            End Get
            Set
                Me.thirtyDaysField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Set to True on read when ThirtyDays is present. It must be set by hand before sending a
        ''' value.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property ThirtyDaysSpecified() As Boolean
            Get
                Return Me.thirtyDaysFieldSpecified
            End Get
            Set
                Me.thirtyDaysFieldSpecified = value
            End Set
        End Property
        
        ''' <summary>
        ''' Written only when SixtyDaysSpecified is True.
        ''' </summary>
        Public Property SixtyDays() As Decimal
            Get
                Return Me.sixtyDaysField
            End Get
            Set
                Me.sixtyDaysField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property SixtyDaysSpecified() As Boolean
            Get
                Return Me.sixtyDaysFieldSpecified
            End Get
            Set
                Me.sixtyDaysFieldSpecified = value
            End Set
        End Property
        
        ''' <summary>
        ''' Written only when NinetyDaysSpecified is True.
        ''' </summary>
        Public Property NinetyDays() As Decimal
            Get
                Return Me.ninetyDaysField
            End Get
            Set
                Me.ninetyDaysField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property NinetyDaysSpecified() As Boolean
            Get
                Return Me.ninetyDaysFieldSpecified
            End Get
            Set
                Me.ninetyDaysFieldSpecified = value
            End Set
        End Property
        
        ''' <summary>
        ''' Written only when OneHundredTwentyDaysSpecified is True.
        ''' </summary>
        Public Property OneHundredTwentyDays() As Decimal
            Get
                Return Me.oneHundredTwentyDaysField
            End Get
            Set
                Me.oneHundredTwentyDaysField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property OneHundredTwentyDaysSpecified() As Boolean
            Get
                Return Me.oneHundredTwentyDaysFieldSpecified
            End Get
            Set
                Me.oneHundredTwentyDaysFieldSpecified = value
            End Set
        End Property
        
        ''' <summary>
        ''' Written only when OneHundredFiftyDaysSpecified is True.
        ''' </summary>
        Public Property OneHundredFiftyDays() As Decimal
            Get
                Return Me.oneHundredFiftyDaysField
            End Get
            Set
                Me.oneHundredFiftyDaysField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property OneHundredFiftyDaysSpecified() As Boolean
            Get
                Return Me.oneHundredFiftyDaysFieldSpecified
            End Get
            Set
                Me.oneHundredFiftyDaysFieldSpecified = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' One line of business on a house, given as code, status and description strings taken
    ''' directly from the LOB element.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://orders.example/enterprise/orderservices/customerorders")>  _
    Public Class GetCustomerOrderCriteriaResponseHouseLOB
        
        Private codeField As String
        
        Private statusField As String
        
        Private descriptionField As String
        
        Public Property Code() As String
            Get
                Return Me.codeField
            End Get
            Set
                Me.codeField = value
            End Set
        End Property
        
        Public Property Status() As String
            Get
                Return Me.statusField
            End Get
            Set
                Me.statusField = value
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
    End Class
    
    ''' <summary>
    ''' Args for the completed event. They keep the raw results array and unwrap it only when Result
    ''' is read, so error and cancel checks happen first.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetCustomerOrderCriteriaCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' The array from InvokeCompletedEventArgs, whose first entry is the response. It may hold
        ''' no usable value when the call failed or was cancelled.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Friend, so only code in this assembly, which means the proxy's completion handler, can
        ''' build these args.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' RaiseExceptionIfNecessary throws a TargetInvocationException wrapping Error when the
        ''' call failed, or InvalidOperationException when it was cancelled. Handlers should test
        ''' Error and Cancelled before reading this property.
        ''' </summary>
        Public ReadOnly Property Result() As GetCustomerOrderCriteriaResponse
            Get
                Me.RaiseExceptionIfNecessary
                ' Reached only on success, when the first entry holds the deserialized response,
                ' the same value the blocking call returns.
                Return CType(Me.results(0),GetCustomerOrderCriteriaResponse)
            End Get
        End Property
    End Class
End Namespace
