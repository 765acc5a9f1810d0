' Wraps the CLU SOAP service as a client proxy with three lineup lookups (by system FTA, by lineup
' ID, and by zip plus zip4), and defines the XML types those calls exchange. Each lookup comes in
' a blocking form that returns a LineupResponse and an asynchronous form that reports through a
' Completed event, whose args expose that same LineupResponse. RennotorHeaderInfoValue goes out as
' a SOAP header with every call, so callers fill it before invoking. The shadowing Url and
' UseDefaultCredentials properties share one flag. Default credentials that were switched on
' automatically for a localhost endpoint are switched off again when the proxy is pointed
' elsewhere, unless a caller chose them.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace WSCLU
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(SingleChannel())),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="CLUService", [Namespace]:="http://talravio/enterprise/CLU")>  _
    Partial Public Class CLUServicePort
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Backing store for the header. Each operation's SoapHeader attribute names the
        ''' RennotorHeaderInfoValue property, so whatever this holds at call time is serialized into
        ''' the request envelope.
        ''' </summary>
        Private rennotorHeaderInfoValueField As RennotorHeaderInfo
        
        ''' <summary>
        ''' Completion callback for the asynchronous system FTA call. It is created on first use and
        ''' reused by later calls; the ID and zip callback fields below work the same way.
        ''' </summary>
        Private GetLineupBySystemFTAOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetLineupByIDOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetLineupByZipZip4OperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' True once a caller has set UseDefaultCredentials, or when the constructor started on a
        ''' non-local address. The Url setter reads it to decide whether it may undo the automatic
        ''' credential choice.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        '''<remarks/>
        Public Sub New()
            MyBase.New
            ' This assignment passes through the shadowing Url setter below, so the credential
            ' rule there also applies to the initial address taken from the application settings.
            Me.Url = My.MySettings.Default.EBSServicesProvider_WSCLU_CLUServicePort
            ' A localhost endpoint on port 1024 or above gets default credentials automatically.
            ' The flag stays False to mark this as an automatic choice that a later Url change may
            ' reverse.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                Me.UseDefaultCredentials = true
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' Starting on a non-local address counts as explicit, so for this instance the Url
                ' setter never resets credentials, even after a later move from a localhost
                ' address to a remote one.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' Callers assign the header object here before each call. The same object can be reused,
        ''' and its current field values are what gets serialized.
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
        ''' The property uses Shadows rather than Overrides, so the credential rule only runs when
        ''' Url is set through a CLUServicePort reference, not through a base-typed one.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' All three conditions must hold: the current address is local, credentials were
                ' not chosen by a caller, and the new address is not local. For example, moving
                ' from localhost on port 8080 to a remote host turns default credentials off,
                ' while moving between two localhost ports leaves them on.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' This writes to MyBase directly, so the explicit flag stays False and the
                    ' credential setting remains an automatic one.
                    MyBase.UseDefaultCredentials = false
                End If
                ' The address is stored only after the check, because the check needs the previous
                ' address still held in MyBase.Url.
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' Any write through this property, including False, marks the credential choice as the
        ''' caller's, and from then on Url changes leave it alone.
        ''' </summary>
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                MyBase.UseDefaultCredentials = value
                ' Once this flag is True it is never set back to False anywhere in this class.
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        '''<remarks/>
        Public Event GetLineupBySystemFTACompleted As GetLineupBySystemFTACompletedEventHandler
        
        '''<remarks/>
        Public Event GetLineupByIDCompleted As GetLineupByIDCompletedEventHandler
        
        '''<remarks/>
        Public Event GetLineupByZipZip4Completed As GetLineupByZipZip4CompletedEventHandler
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("RennotorHeaderInfoValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://talravio/enterprise/CLU:getLineupBySystemFTAIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function GetLineupBySystemFTA(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://talravio/enterprise/CLU")> ByVal GetLineupBySystemFTARequest As GetLineupBySystemFTARequest) As <System.Xml.Serialization.XmlElementAttribute("LineupResponse", [Namespace]:="http://talravio/enterprise/CLU")> LineupResponse
            ' Invoke serializes the request as the bare body element, sends it with the current
            ' header, and returns the deserialized output parts. Element 0 is the LineupResponse,
            ' and a SOAP fault surfaces as an exception from Invoke.
            Dim results() As Object = Me.Invoke("GetLineupBySystemFTA", New Object() {GetLineupBySystemFTARequest})
            Return CType(results(0),LineupResponse)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetLineupBySystemFTAAsync(ByVal GetLineupBySystemFTARequest As GetLineupBySystemFTARequest)
            ' Passes Nothing as the user state, so the completed event's UserState is Nothing for
            ' calls made through this overload.
            Me.GetLineupBySystemFTAAsync(GetLineupBySystemFTARequest, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetLineupBySystemFTAAsync(ByVal GetLineupBySystemFTARequest As GetLineupBySystemFTARequest, ByVal userState As Object)
            ' The callback is bound lazily, once per instance. Later asynchronous calls reuse the
            ' same delegate.
            If (Me.GetLineupBySystemFTAOperationCompleted Is Nothing) Then
                Me.GetLineupBySystemFTAOperationCompleted = AddressOf Me.OnGetLineupBySystemFTAOperationCompleted
            End If
            ' Returns at once. When the exchange finishes,
            ' OnGetLineupBySystemFTAOperationCompleted receives an InvokeCompletedEventArgs
            ' carrying the results, error, cancel flag and user state.
            Me.InvokeAsync("GetLineupBySystemFTA", New Object() {GetLineupBySystemFTARequest}, Me.GetLineupBySystemFTAOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetLineupBySystemFTAOperationCompleted(ByVal arg As Object)
            ' GetLineupBySystemFTACompletedEvent is the hidden field VB creates for the event.
            ' When nobody has subscribed, the completed result is simply dropped.
            If (Not (Me.GetLineupBySystemFTACompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results, Error, Cancelled and UserState are copied into the typed args. Their
                ' Result property throws instead of returning a value when the call failed or was
                ' cancelled.
                RaiseEvent GetLineupBySystemFTACompleted(Me, New GetLineupBySystemFTACompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("RennotorHeaderInfoValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://talravio/enterprise/CLU:getLineupByIDIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function GetLineupByID(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://talravio/enterprise/CLU")> ByVal GetLineupByIDRequest As GetLineupByIDRequest) As <System.Xml.Serialization.XmlElementAttribute("LineupResponse", [Namespace]:="http://talravio/enterprise/CLU")> LineupResponse
            ' Same pattern as the system FTA call, but with the ID request and its own SOAP
            ' action. All three operations return the same LineupResponse type.
            Dim results() As Object = Me.Invoke("GetLineupByID", New Object() {GetLineupByIDRequest})
            Return CType(results(0),LineupResponse)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetLineupByIDAsync(ByVal GetLineupByIDRequest As GetLineupByIDRequest)
            ' Passes Nothing as the user state, the same as the system FTA overload does.
            Me.GetLineupByIDAsync(GetLineupByIDRequest, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetLineupByIDAsync(ByVal GetLineupByIDRequest As GetLineupByIDRequest, ByVal userState As Object)
            ' The ID callback is created on first use and then reused, like the system FTA
            ' callback.
            If (Me.GetLineupByIDOperationCompleted Is Nothing) Then
                Me.GetLineupByIDOperationCompleted = AddressOf Me.OnGetLineupByIDOperationCompleted
            End If
            Me.InvokeAsync("GetLineupByID", New Object() {GetLineupByIDRequest}, Me.GetLineupByIDOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetLineupByIDOperationCompleted(ByVal arg As Object)
            ' When there are no subscribers the result is discarded; otherwise the raw completion
            ' data is wrapped in GetLineupByIDCompletedEventArgs.
            If (Not (Me.GetLineupByIDCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetLineupByIDCompleted(Me, New GetLineupByIDCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("RennotorHeaderInfoValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://talravio/enterprise/CLU:getLineupByZipZip4In", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function GetLineupByZipZip4(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://talravio/enterprise/CLU")> ByVal GetLineupByZipZip4Request As GetLineupByZipZip4Request) As <System.Xml.Serialization.XmlElementAttribute("LineupResponse", [Namespace]:="http://talravio/enterprise/CLU")> LineupResponse
            ' Zip lookup. The request object is the whole body element, and the deserialized
            ' LineupResponse is returned from element 0.
            Dim results() As Object = Me.Invoke("GetLineupByZipZip4", New Object() {GetLineupByZipZip4Request})
            Return CType(results(0),LineupResponse)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetLineupByZipZip4Async(ByVal GetLineupByZipZip4Request As GetLineupByZipZip4Request)
            Me.GetLineupByZipZip4Async(GetLineupByZipZip4Request, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetLineupByZipZip4Async(ByVal GetLineupByZipZip4Request As GetLineupByZipZip4Request, ByVal userState As Object)
            ' The zip callback is created on first use and then reused.
            If (Me.GetLineupByZipZip4OperationCompleted Is Nothing) Then
                Me.GetLineupByZipZip4OperationCompleted = AddressOf Me.OnGetLineupByZipZip4OperationCompleted
            End If
            Me.InvokeAsync("GetLineupByZipZip4", New Object() {GetLineupByZipZip4Request}, Me.GetLineupByZipZip4OperationCompleted, userState)
        End Sub
        
        Private Sub OnGetLineupByZipZip4OperationCompleted(ByVal arg As Object)
            ' Raises GetLineupByZipZip4Completed only when at least one handler is attached.
            If (Not (Me.GetLineupByZipZip4CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetLineupByZipZip4Completed(Me, New GetLineupByZipZip4CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            ' Forwards to the base class, which matches pending asynchronous calls by the
            ' userState passed when they were started.
            MyBase.CancelAsync(userState)
        End Sub
        
        ''' <summary>
        ''' Returns True only when the host is localhost, compared without regard to case, and the
        ''' port is 1024 or higher. For example, localhost on port 8080 gives True; an http address
        ''' on localhost with no port uses port 80 and gives False; any other host gives False.
        ''' </summary>
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            ' Nothing, or the String.Empty reference, returns False before any parsing is
            ' attempted.
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            ' The Uri constructor throws UriFormatException for a relative or malformed address.
            ' Nothing here catches it, so the constructor or the Url setter throws as well.
            Dim wsUri As System.Uri = New System.Uri(url)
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
     System.Xml.Serialization.XmlRootAttribute([Namespace]:="http://talravio/enterprise/CLU", IsNullable:=false),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://talravio/enterprise/CLU")>  _
    Partial Public Class RennotorHeaderInfo
        Inherits System.Web.Services.Protocols.SoapHeader
        
        ''' <summary>
        ''' TranId is carried in every request header. The CLU helper class assigns a new Guid
        ''' before each call.
        ''' </summary>
        Private tranIdField As System.Guid
        
        ''' <summary>
        ''' The log-only flag is sent in the header; the CLU helper copies it from the caller's
        ''' logging table.
        ''' </summary>
        Private logOnlyField As Boolean
        
        ''' <summary>
        ''' Callers fill this by casting their own override enum, so it is matched by numeric value,
        ''' not by name.
        ''' </summary>
        Private dataSourceOverrideField As DataSourceOverrideType
        
        ''' <summary>
        ''' Because of XmlAnyAttribute, attributes on the header element that match no other member
        ''' are collected here on read and written back on serialization.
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
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://talravio/enterprise/CLU")>  _
    Partial Public Class ZipInfo
        
        ''' <summary>
        ''' Zip and Zip4 have no IsNullable setting, so a Nothing value is left out of the XML.
        ''' ServiceLevelID and ServiceLevelName are IsNullable, so Nothing for them is written as a
        ''' nil element.
        ''' </summary>
        Private zipField As String
        
        Private zip4Field As String
        
        ''' <summary>
        ''' Service level values stay strings, and no format is checked.
        ''' </summary>
        Private serviceLevelIDField As String
        
        Private serviceLevelNameField As String
        
        '''<remarks/>
        Public Property Zip() As String
            Get
                Return Me.zipField
            End Get
            Set
                Me.zipField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Zip4() As String
            Get
                Return Me.zip4Field
            End Get
            Set
                Me.zip4Field = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property ServiceLevelID() As String
            Get
                Return Me.serviceLevelIDField
            End Get
            Set
                Me.serviceLevelIDField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property ServiceLevelName() As String
            Get
                Return Me.serviceLevelNameField
            End Get
            Set
                Me.serviceLevelNameField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://talravio/enterprise/CLU")>  _
    Partial Public Class SingleChannel
        
        Private channelNameField As String
        
        ''' <summary>
        ''' ChannelNumber is a plain Integer with no Specified companion, so it is always written.
        ''' When the element is missing on read, it is left at 0.
        ''' </summary>
        Private channelNumberField As Integer
        
        ''' <summary>
        ''' ServiceLevel is free text, passed through without checks.
        ''' </summary>
        Private serviceLevelField As String
        
        '''<remarks/>
        Public Property ChannelName() As String
            Get
                Return Me.channelNameField
            End Get
            Set
                Me.channelNameField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ChannelNumber() As Integer
            Get
                Return Me.channelNumberField
            End Get
            Set
                Me.channelNumberField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ServiceLevel() As String
            Get
                Return Me.serviceLevelField
            End Get
            Set
                Me.serviceLevelField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://talravio/enterprise/CLU")>  _
    Partial Public Class SingleLineup
        
        Private lineupNameField As String
        
        ''' <summary>
        ''' LineupID is a plain Integer, so a missing element reads as 0.
        ''' </summary>
        Private lineupIDField As Integer
        
        ''' <summary>
        ''' The array is wrapped in a LineupChannels element with one child per channel. IsNullable
        ''' False means Nothing entries are not written as nil items.
        ''' </summary>
        Private lineupChannelsField() As SingleChannel
        
        '''<remarks/>
        Public Property LineupName() As String
            Get
                Return Me.lineupNameField
            End Get
            Set
                Me.lineupNameField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property LineupID() As Integer
            Get
                Return Me.lineupIDField
            End Get
            Set
                Me.lineupIDField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlArrayItemAttribute(IsNullable:=false)>  _
        Public Property LineupChannels() As SingleChannel()
            Get
                Return Me.lineupChannelsField
            End Get
            Set
                Me.lineupChannelsField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://talravio/enterprise/CLU")>  _
    Partial Public Class CsgStatusMessage
        
        ''' <summary>
        ''' Code and Message are plain strings and are passed through unchanged.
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
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class GetLineupBySystemFTACompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds the raw output array exactly as InvokeCompletedEventArgs supplied it. Result reads
        ''' element 0.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As LineupResponse
            Get
                ' RaiseExceptionIfNecessary throws InvalidOperationException when the call was
                ' cancelled, and TargetInvocationException wrapping Error when it failed. Check
                ' Error and Cancelled before reading Result.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),LineupResponse)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class GetLineupByIDCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Raw result array for the ID call; element 0 is the LineupResponse.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As LineupResponse
            Get
                ' The same rule applies: reading Result after a failed or cancelled call throws
                ' rather than returning Nothing.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),LineupResponse)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class GetLineupByZipZip4CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Raw result array for the zip lookup; element 0 is the LineupResponse.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As LineupResponse
            Get
                ' Throws on an error or cancellation; otherwise it casts element 0 to
                ' LineupResponse.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),LineupResponse)
            End Get
        End Property
    End Class
    
End Namespace
