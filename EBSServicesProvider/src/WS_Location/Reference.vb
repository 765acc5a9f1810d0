' Client proxy for a SOAP location lookup by telephone number, together with the XML types it
' sends and receives. LocationServiceSchemaPort takes its endpoint from application settings and
' attaches the RennotorHeaderInfoValue header to each call. It offers GetLocationByPhone as a
' blocking call and as an event-based asynchronous pair, whose completion arrives as
' GetLocationByPhoneCompletedEventArgs. Its constructor, Url setter and UseDefaultCredentials
' setter share one flag, which turns default credentials on for a localhost endpoint and off again
' when the URL moves elsewhere, unless a caller has set them explicitly. The remaining classes are
' data holders shaped by XmlSerializer attributes.
Option Strict Off
Option Explicit On

Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace WS_Location
    
    ''' <summary>
    ''' One instance holds one endpoint, one header value and the credential flag. Several
    ''' asynchronous calls can be outstanding on it, but the base class tells them apart only by
    ''' their userState objects.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="LocationServiceSchema", [Namespace]:="http://telco.example/enterprise/VeriSignServices")>  _
    Public Class LocationServiceSchemaPort
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Shared by every call on this instance, so replacing or mutating it between calls changes
        ''' what later requests carry.
        ''' </summary>
        Private rennotorHeaderInfoValueField As RennotorHeaderInfo
        
        ''' <summary>
        ''' Created on the first asynchronous call and reused afterwards, so every asynchronous
        ''' request completes through the same instance method.
        ''' </summary>
        Private GetLocationByPhoneOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' False only while the constructor itself chose default credentials for a localhost URL.
        ''' Any assignment through UseDefaultCredentials sets it True, after which the Url setter no
        ''' longer touches credentials.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        Public Sub New()
            MyBase.New
            ' Goes through the overloaded Url setter, so the endpoint from settings is stored by
            ' the same path that later URL changes use.
            Me.Url = My.MySettings.Default.EBSServicesProvider_WS_Location_LocationServiceSchemaPort
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                Me.UseDefaultCredentials = true
                ' Setting UseDefaultCredentials through the overloaded property on the line above
                ' marks the flag True, so it has to be reset to False here. Otherwise a later move
                ' to a remote URL would keep sending default credentials.
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' A non-local starting endpoint counts as explicitly configured, so the Url setter
                ' never turns credentials off for this instance.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' The SoapHeader attribute on GetLocationByPhone refers to this member by name, so
        ''' renaming it breaks the header binding. When it is Nothing, the request goes out without
        ''' this header.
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
        ''' Worked case: an instance built on host localhost, port 8080, has credentials on and the
        ''' flag False. Setting Url to a remote host finds the old URL local, the flag False and the
        ''' new URL not local, so UseDefaultCredentials becomes False before the new URL is stored.
        ''' </summary>
        Public Overloads Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' Reads the old address from MyBase.Url, so this test must run before the
                ' assignment below replaces it.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' Writes the base property directly, bypassing the overloaded setter, so the
                    ' flag stays False. Nothing in this class turns credentials back on if the URL
                    ' later returns to localhost.
                    MyBase.UseDefaultCredentials = false
                End If
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' Any assignment, even of the value already in effect, pins the flag True and stops the
        ''' Url setter from changing credentials.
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
        
        Public Event GetLocationByPhoneCompleted As GetLocationByPhoneCompletedEventHandler
        
        ''' <summary>
        ''' The SoapHeader attribute writes RennotorHeaderInfoValue into the header of each request.
        ''' The Bare parameter style makes the request object itself the body element, with no
        ''' wrapper element named after the method.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("RennotorHeaderInfoValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://telco.example/enterprise/VeriSignServices:getLocationByPhoneIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function GetLocationByPhone(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://telco.example/enterprise/VeriSignServices")> ByVal GetLocationByPhoneRequest As GetLocationByPhoneRequest) As <System.Xml.Serialization.XmlElementAttribute("GetLocationByPhoneResponse", [Namespace]:="http://telco.example/enterprise/VeriSignServices")> GetLocationByPhoneResponse
            ' Invoke serializes the request, sends it and blocks until the reply is deserialized.
            ' A SOAP fault or transport failure surfaces as an exception here rather than as a
            ' returned value.
            Dim results() As Object = Me.Invoke("GetLocationByPhone", New Object() {GetLocationByPhoneRequest})
            Return CType(results(0),GetLocationByPhoneResponse)
        End Function
        
        Public Overloads Sub GetLocationByPhoneAsync(ByVal GetLocationByPhoneRequest As GetLocationByPhoneRequest)
            ' Uses Nothing as userState, so the completion handler receives no caller-supplied
            ' state.
            Me.GetLocationByPhoneAsync(GetLocationByPhoneRequest, Nothing)
        End Sub
        
        Public Overloads Sub GetLocationByPhoneAsync(ByVal GetLocationByPhoneRequest As GetLocationByPhoneRequest, ByVal userState As Object)
            If (Me.GetLocationByPhoneOperationCompleted Is Nothing) Then
                Me.GetLocationByPhoneOperationCompleted = AddressOf Me.OnGetLocationByPhoneOperationCompleted
            End If
            ' Returns at once. The reply is processed in the background, and the callback is
            ' posted back through the synchronization context captured by this call, such as the
            ' UI thread in a forms application.
            Me.InvokeAsync("GetLocationByPhone", New Object() {GetLocationByPhoneRequest}, Me.GetLocationByPhoneOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetLocationByPhoneOperationCompleted(ByVal arg As Object)
            ' GetLocationByPhoneCompletedEvent is the hidden delegate field that Visual Basic
            ' creates for the event. With no handler attached, the outcome, including any error,
            ' is dropped.
            If (Not (Me.GetLocationByPhoneCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Errors are not thrown here; they are kept in the args object and raised only
                ' when a handler reads Result.
                RaiseEvent GetLocationByPhoneCompleted(Me, New GetLocationByPhoneCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Cancels the pending call that was started with this same userState object.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
        
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            Dim wsUri As System.Uri = New System.Uri(url)
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class

    ''' <summary>
    ''' Derives from SoapHeader, so an instance is written into the SOAP header block rather than
    ''' the body. XmlRoot fixes the header element's namespace.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://telco.example/enterprise/VeriSignServices"),  _
     System.Xml.Serialization.XmlRootAttribute([Namespace]:="http://telco.example/enterprise/VeriSignServices", IsNullable:=false)>  _
    Public Class RennotorHeaderInfo
        Inherits System.Web.Services.Protocols.SoapHeader
        
        ''' <summary>
        ''' TranId and LogOnly are value types with no Specified companion, so both are always
        ''' written. LogOnly goes out as false when never set, and a distinct transaction id has to
        ''' be assigned by the caller.
        ''' </summary>
        Private tranIdField As System.Guid
        
        Private logOnlyField As Boolean
        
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
        ''' When reading, this collects any attributes on the header element that match no other
        ''' member. Any attributes set here are written back on sending, so extra attributes survive
        ''' a round trip through this object.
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

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://telco.example/enterprise/VeriSignServices")>  _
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

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://telco.example/enterprise/VeriSignServices")>  _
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
    ''' Status block of a response. ReturnCode, Type and DateTime are value types without Specified
    ''' companions, so they are always serialized. When a reply omits them they keep their default
    ''' values, which cannot be told apart from defaults the service actually sent.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://telco.example/enterprise/VeriSignServices")>  _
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
        ''' Using XmlElement rather than XmlArray means there is no wrapper: each entry becomes its
        ''' own StatusMessages element directly inside Result, and repeated elements are gathered
        ''' into the array on reading. A reply with no such elements leaves the property Nothing
        ''' rather than an empty array.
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
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://telco.example/enterprise/VeriSignServices")>  _
    Public Class GetLocationByPhoneRequest
        
        Private telephoneField As String
        
        Public Property Telephone() As String
            Get
                Return Me.telephoneField
            End Get
            Set
                Me.telephoneField = value
            End Set
        End Property
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://telco.example/enterprise/VeriSignServices")>  _
    Public Class GetLocationByPhoneResponse
        
        Private resultField As Result
        
        Private telephoneField As String
        
        Private locationDetailsField As LocationDetails
        
        Public Property Result() As Result
            Get
                Return Me.resultField
            End Get
            Set
                Me.resultField = value
            End Set
        End Property
        
        Public Property Telephone() As String
            Get
                Return Me.telephoneField
            End Get
            Set
                Me.telephoneField = value
            End Set
        End Property
        
        Public Property LocationDetails() As LocationDetails
            Get
                Return Me.locationDetailsField
            End Get
            Set
                Me.locationDetailsField = value
            End Set
        End Property
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetLocationByPhoneCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As GetLocationByPhoneResponse
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),GetLocationByPhoneResponse)
            End Get
        End Property
    End Class

End Namespace
