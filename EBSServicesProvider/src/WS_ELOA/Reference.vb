Option Strict Off
Option Explicit On

Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization


Namespace WS_ELOA
    
    ''' <summary>
    ''' SOAP client proxy: SoapHttpClientProtocol turns each call into a SOAP request over HTTP to
    ''' Url and turns the reply into objects. Requests go out through GetVoiceLogInquiry or its
    ''' Async pair with the header from RennotorHeaderInfoValue. Url and UseDefaultCredentials are
    ''' hidden and rewrapped so that default credentials follow the address unless a caller sets
    ''' them.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="EBSTPVService", [Namespace]:="http://telecom.example/enterprise/TPV")>  _
    Public Class EBSTPVServicePort
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' GetVoiceLogInquiry sends this as its header, and its SoapHeader attribute names this
        ''' property. Renaming the property drops the header.
        ''' </summary>
        Private rennotorHeaderInfoValueField As RennotorHeaderInfo
        
        ''' <summary>
        ''' Holds the callback that InvokeAsync runs when a call finishes. It stays Nothing until
        ''' the first async call.
        ''' </summary>
        Private GetVoiceLogInquiryOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' False only while default credentials were turned on by the constructor for a local
        ''' address; the Url setter reads it to decide whether to turn them off again.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        ''' <summary>
        ''' The address comes from application settings. The credential choice depends on whether
        ''' that address counts as local, as IsLocalFileSystemWebService decides.
        ''' </summary>
        Public Sub New()
            MyBase.New
            ' This goes through the Url setter below while the base URL is still unset, so no
            ' credentials change there.
            Me.Url = My.MySettings.Default.EBSServicesProvider_WS_ELOA_EBSTPVServicePort
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                ' Localhost on port 1024 or above gets default credentials. The flag is reset
                ' after the assignment, because the setter marks it explicit; this lets a later
                ' move to a non-local URL still drop the credentials.
                Me.UseDefaultCredentials = true
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' A non-local start address is marked explicit, so later Url changes never switch
                ' credentials off; they stay at the base default unless a caller sets them.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' The header object is read on each call, so one assignment is sent with every later
        ''' request until it is replaced.
        ''' </summary>
        Public Property RennotorHeaderInfoValue() As RennotorHeaderInfo
            Get
                Return Me.rennotorHeaderInfoValueField
            End Get
            Set
                ' Only the reference is stored, so changes made to the same object after
                ' assignment also reach later requests.
                Me.rennotorHeaderInfoValueField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Overloads hides the base property rather than overriding it. Assignments through a
        ''' reference typed as the base class skip the credential rule below.
        ''' </summary>
        Public Overloads Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' Default credentials are dropped only when moving from a local to a non-local
                ' address and nobody set them explicitly.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' This writes the base property, so the explicit flag is not touched.
                    MyBase.UseDefaultCredentials = false
                End If
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' Hidden like Url, so only sets made through this type mark the value as explicit.
        ''' </summary>
        Public Overloads Property UseDefaultCredentials() As Boolean
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                MyBase.UseDefaultCredentials = value
                ' After any explicit set, even false, the Url setter leaves credentials alone.
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        ''' <summary>
        ''' Raised on the thread or context that InvokeAsync captured, once per async call, with the
        ''' result, error, cancel flag and user state.
        ''' </summary>
        Public Event GetVoiceLogInquiryCompleted As GetVoiceLogInquiryCompletedEventHandler
        
        ''' <summary>
        ''' In Bare literal style, GetTPVRequest is the whole body element in the TPV namespace, and
        ''' the action string must match the one the service expects.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://telecom.example/enterprise/TPV:getTPVIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare),  _
         System.Web.Services.Protocols.SoapHeaderAttribute("RennotorHeaderInfoValue")>  _
        Public Function GetVoiceLogInquiry(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://telecom.example/enterprise/TPV")> ByVal GetTPVRequest As GetTPVRequest) As <System.Xml.Serialization.XmlElementAttribute("GetTPVResponse", [Namespace]:="http://telecom.example/enterprise/TPV")> GetTPVResponse
            ' Invoke reads the SOAP attributes of the method with the given name, so this string
            ' must stay equal to this method's name.
            Dim results() As Object = Me.Invoke("GetVoiceLogInquiry", New Object(0) {GetTPVRequest})
            ' In Bare style the reply body holds a single GetTPVResponse element, so the return
            ' value is the first entry. A SOAP fault is thrown by Invoke before this line is
            ' reached.
            Return CType(results(0),GetTPVResponse)
        End Function
        
        ''' <summary>
        ''' Starts the call with no user state, so the request cannot be told apart from others in
        ''' the completion event.
        ''' </summary>
        Public Overloads Sub GetVoiceLogInquiryAsync(ByVal GetTPVRequest As GetTPVRequest)
            ' Passing Nothing leaves the call without a state that CancelAsync could match.
            Me.GetVoiceLogInquiryAsync(GetTPVRequest, Nothing)
        End Sub
        
        Public Overloads Sub GetVoiceLogInquiryAsync(ByVal GetTPVRequest As GetTPVRequest, ByVal userState As Object)
            ' The completion delegate is created once and shared by all later async calls.
            If (Me.GetVoiceLogInquiryOperationCompleted Is Nothing) Then
                ' The delegate points at the private handler below, which turns the raw completion
                ' data into the typed event.
                Me.GetVoiceLogInquiryOperationCompleted = AddressOf Me.OnGetVoiceLogInquiryOperationCompleted
            End If
            ' userState comes back in the completion event and is what CancelAsync matches on.
            Me.InvokeAsync("GetVoiceLogInquiry", New Object(0) {GetTPVRequest}, Me.GetVoiceLogInquiryOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' arg is the InvokeCompletedEventArgs that the base class builds when the async call ends,
        ''' whether it succeeded, failed or was cancelled.
        ''' </summary>
        Private Sub OnGetVoiceLogInquiryOperationCompleted(ByVal arg As Object)
            ' Without a subscriber, the result and any error are discarded.
            If (Not (Me.GetVoiceLogInquiryCompletedEvent) Is Nothing) Then
                ' The cast is needed because SendOrPostCallback passes its argument as Object.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The raw Results array, Error, Cancelled flag and UserState are passed along
                ' unchanged. A caller should check Error and Cancelled before reading the result.
                RaiseEvent GetVoiceLogInquiryCompleted(Me, New GetVoiceLogInquiryCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Forwards to the base class, which cancels the pending call started with the same
        ''' userState object.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
        
        ''' <summary>
        ''' Decides whether an address is a local test server: host localhost in any letter case, on
        ''' port 1024 or above. The Url setter and the constructor use it to manage default
        ''' credentials.
        ''' </summary>
        Private Function IsLocalFileSystemWebService(ByVal address As String) As Boolean
            ' A missing address counts as non-local without being parsed, which covers the first
            ' Url check, made while the base URL is still unset.
            If ((address Is Nothing)  _
                        OrElse (address Is String.Empty)) Then
                Return false
            End If
            ' The Uri constructor throws UriFormatException for a relative or malformed address,
            ' so such a value fails the Url assignment instead of returning false.
            Dim wsUri As System.Uri = New System.Uri(address)
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
    
    ''' <summary>
    ''' Deriving from SoapHeader lets the proxy write this object into the SOAP Header as a root
    ''' element in the TPV namespace. IsNullable false means no nil element is written for it.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://telecom.example/enterprise/TPV"),  _
     System.Xml.Serialization.XmlRootAttribute([Namespace]:="http://telecom.example/enterprise/TPV", IsNullable:=false)>  _
    Public Class RennotorHeaderInfo
        Inherits System.Web.Services.Protocols.SoapHeader
        
        ''' <summary>
        ''' Guid is a value type, so the serializer always writes it and nothing marks it as unset.
        ''' </summary>
        Private tranIdField As System.Guid
        
        ''' <summary>
        ''' Always serialized; it reads as false when the element is missing from incoming XML.
        ''' </summary>
        Private logOnlyField As Boolean
        
        Private dataSourceOverrideField As DataSourceOverrideType
        
        ''' <summary>
        ''' Stays Nothing when the header has no extra attributes.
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
        ''' Keeps attributes of the header element that have no matching property.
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
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://telecom.example/enterprise/TPV")>  _
    Public Class TPVResponse
        
        Private transactionIDField As String
        
        Private telephoneNbrField As String
        
        Private statusField As String
        
        Private reasonCodeField As String
        
        Private reasonDescriptionField As String
        
        ''' <summary>
        ''' Each property below maps to a child element of the same name, in declaration order, in
        ''' the TPV namespace.
        ''' </summary>
        Public Property TransactionID() As String
            Get
                Return Me.transactionIDField
            End Get
            Set
                Me.transactionIDField = value
            End Set
        End Property
        
        Public Property TelephoneNbr() As String
            Get
                Return Me.telephoneNbrField
            End Get
            Set
                Me.telephoneNbrField = value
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
        
        Public Property ReasonCode() As String
            Get
                Return Me.reasonCodeField
            End Get
            Set
                Me.reasonCodeField = value
            End Set
        End Property
        
        Public Property ReasonDescription() As String
            Get
                Return Me.reasonDescriptionField
            End Get
            Set
                Me.reasonDescriptionField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://telecom.example/enterprise/TPV")>  _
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
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://telecom.example/enterprise/TPV")>  _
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
        
        ''' <summary>
        ''' Holds the text sent by the server, not a stack trace of this process.
        ''' </summary>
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
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://telecom.example/enterprise/TPV")>  _
    Public Class Result
        
        Private returnCodeField As ResultReturnCode
        
        Private referenceCodeField As String
        
        Private typeField As ResultType
        
        Private descriptionField As String
        
        ''' <summary>
        ''' Date is a value type, so it is always serialized, and it reads as the type's default
        ''' value when the reply leaves the element out.
        ''' </summary>
        Private dateTimeField As Date
        
        Private sourceField As String
        
        Private serverField As String
        
        ''' <summary>
        ''' Nothing unless the reply contains an ExceptionInfo element, so check it before reading
        ''' its members.
        ''' </summary>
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
        
        ''' <summary>
        ''' This property hides Object.GetType only by its name, not by signature. It serializes as
        ''' a Type element.
        ''' </summary>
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
        ''' Named after the DateTime type, so inside this class the word DateTime means this
        ''' property unless it is written with its full namespace.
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
        ''' An assigned object is serialized in full under ExceptionInfo. Leaving it as Nothing
        ''' writes no element.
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
        ''' The array is written as repeated StatusMessages elements without a wrapper, and it is
        ''' Nothing when none arrive.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("StatusMessages")>  _
        Public Property StatusMessages() As CsgStatusMessage()
            Get
                ' Callers must check for Nothing before counting or looping over the array.
                Return Me.statusMessagesField
            End Get
            Set
                Me.statusMessagesField = value
            End Set
        End Property
    End Class
    
End Namespace
