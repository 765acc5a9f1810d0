' Client proxy for a SOAP lookup named GetLerg6ByNpaNxx, and the header type it sends.
' LergServicePort follows the same shape as LocationServiceSchemaPort: its endpoint comes from
' application settings, each call carries the RennotorHeaderInfoValue header, and a synchronous
' call sits beside an event-based asynchronous pair. The constructor, Url setter and
' UseDefaultCredentials setter share one flag. That flag enables default credentials for a
' localhost endpoint and disables them when the URL moves to a non-local address, unless a caller
' has set them explicitly.
Option Strict Off
Option Explicit On

Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace WS_Telephony
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="LergService", [Namespace]:="http://telco.example/enterprise/telephony/lerg")>  _
    Public Class LergServicePort
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        Private rennotorHeaderInfoValueField As RennotorHeaderInfo
        
        Private GetLerg6ByNpaNxxOperationCompleted As System.Threading.SendOrPostCallback
        
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        Public Sub New()
            MyBase.New
            ' Stored through the overloaded Url setter, the same path later URL changes take.
            Me.Url = My.MySettings.Default.EBSServicesProvider_WS_Telephony_LergServicePort
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                Me.UseDefaultCredentials = true
                ' The property set on the line above marks the flag True, so it is reset here to
                ' let a later move to a remote URL switch default credentials off.
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' A non-local starting endpoint counts as explicit, so the Url setter will never
                ' change credentials for this instance.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' Named by the SoapHeader attribute on GetLerg6ByNpaNxx, so renaming it breaks the
        ''' binding. It must be this namespace's RennotorHeaderInfo type.
        ''' </summary>
        Public Property RennotorHeaderInfoValue() As RennotorHeaderInfo
            Get
                Return Me.rennotorHeaderInfoValueField
            End Get
            Set
                Me.rennotorHeaderInfoValueField = value
            End Set
        End Property
        
        Public Overloads Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' Uses the old base URL, so the test has to run before the assignment below.
                ' Credentials go off only on a move from localhost to a non-local address while
                ' the flag is still False.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    MyBase.UseDefaultCredentials = false
                End If
                MyBase.Url = value
            End Set
        End Property
        
        Public Overloads Property UseDefaultCredentials() As Boolean
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                MyBase.UseDefaultCredentials = value
                ' Any assignment pins the flag, so the Url setter leaves credentials alone from
                ' then on.
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        Public Event GetLerg6ByNpaNxxCompleted As GetLerg6ByNpaNxxCompletedEventHandler
        
        ''' <summary>
        ''' The request parameter element is qualified with a different XML namespace from the
        ''' response element and the header, so changing one namespace does not change the others.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("RennotorHeaderInfoValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://telco.example/enterprise/telephony/lerg:getLerg6ByNpaNxxIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function GetLerg6ByNpaNxx(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://telco.example/enterprise/telephony")> ByVal GetLerg6ByNpaNxxRequest As GetLerg6ByNpaNxxRequest) As <System.Xml.Serialization.XmlElementAttribute("GetLerg6ByNpaNxxResponse", [Namespace]:="http://telco.example/enterprise/telephony/lerg")> GetLerg6ByNpaNxxResponse
            ' Blocks until the reply is deserialized; a SOAP fault or transport failure is thrown
            ' from here.
            Dim results() As Object = Me.Invoke("GetLerg6ByNpaNxx", New Object() {GetLerg6ByNpaNxxRequest})
            ' Element 0 of the results array is the call's return value.
            Return CType(results(0),GetLerg6ByNpaNxxResponse)
        End Function
        
        Public Overloads Sub GetLerg6ByNpaNxxAsync(ByVal GetLerg6ByNpaNxxRequest As GetLerg6ByNpaNxxRequest)
            Me.GetLerg6ByNpaNxxAsync(GetLerg6ByNpaNxxRequest, Nothing)
        End Sub
        
        Public Overloads Sub GetLerg6ByNpaNxxAsync(ByVal GetLerg6ByNpaNxxRequest As GetLerg6ByNpaNxxRequest, ByVal userState As Object)
            If (Me.GetLerg6ByNpaNxxOperationCompleted Is Nothing) Then
                ' Created once and reused for every later asynchronous call on this instance.
                Me.GetLerg6ByNpaNxxOperationCompleted = AddressOf Me.OnGetLerg6ByNpaNxxOperationCompleted
            End If
            ' Returns immediately; completion is posted back through the synchronization context
            ' captured by this call.
            Me.InvokeAsync("GetLerg6ByNpaNxx", New Object() {GetLerg6ByNpaNxxRequest}, Me.GetLerg6ByNpaNxxOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetLerg6ByNpaNxxOperationCompleted(ByVal arg As Object)
            ' With no handler attached, the outcome, including any error, is discarded.
            If (Not (Me.GetLerg6ByNpaNxxCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetLerg6ByNpaNxxCompleted(Me, New GetLerg6ByNpaNxxCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            ' Cancels only the pending call whose userState is this same object.
            MyBase.CancelAsync(userState)
        End Sub
        
        ''' <summary>
        ''' Same rule as the location client: True only for host localhost, in any case, on port
        ''' 1024 or higher. Nothing or the String.Empty reference gives False, and other unparsable
        ''' text makes the Uri constructor throw.
        ''' </summary>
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
    ''' Header bound to the Lerg namespace. This is a separate type from the location client's
    ''' RennotorHeaderInfo, so a header built for one client cannot be assigned to the other.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://telco.example/enterprise/telephony/lerg"),  _
     System.Xml.Serialization.XmlRootAttribute([Namespace]:="http://telco.example/enterprise/telephony/lerg", IsNullable:=false)>  _
    Public Class RennotorHeaderInfo
        Inherits System.Web.Services.Protocols.SoapHeader
        
        ''' <summary>
        ''' TranId and LogOnly are value types without Specified companions, so both are always
        ''' written, LogOnly as false when unset.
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
        ''' Holds unmatched attributes read from the header element and writes any set here back
        ''' out, so they survive a round trip.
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

End Namespace
