' A SOAP client for five remote operations, with each one offered both as a blocking call and as
' an event-based asynchronous call, plus the data classes that travel as request and response
' bodies. Service takes its endpoint from application settings when it is built. It also keeps a
' flag recording whether UseDefaultCredentials was chosen by a caller, so that moving the URL from
' a local host to a remote one can switch off credentials that were turned on automatically. Each
' blocking method passes its arguments to the base Invoke by operation name and casts the first
' result, while each Async overload hands one cached callback to InvokeAsync that later raises the
' matching Completed event. Requests derive from ProviderRequests, so every request also carries
' SourceIPAddress.
Option Strict On
Option Explicit On


Namespace ConfigProvider
    
    ''' <summary>
    ''' The XmlInclude attributes register ProviderResults and ProviderRequests with the serializer,
    ''' so values of these types can be written and read where the declared type is a base type.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="ServiceSoap", [Namespace]:="http://tempuri.org/"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(ProviderResults)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(ProviderRequests))>  _
    Public Class Service
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' One callback per operation is stored in these five fields, each starting as Nothing. The
        ''' first Async call for that operation creates it and later calls reuse the same delegate
        ''' instead of allocating a new one per request.
        ''' </summary>
        Private GetSignInDataOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetWebConfigOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetProviderSettingsOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetAllFoldersOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetAllDocumentsOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' False only when the constructor itself turned on default credentials because the
        ''' endpoint was local. It becomes true once any caller assigns UseDefaultCredentials, or
        ''' when the constructor saw a non-local endpoint, and after that the Url setter leaves
        ''' credentials alone.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        '''<remarks/>
        Public Sub New()
            MyBase.New
            ' Assigning Me.Url runs the shadowed setter below. Because MyBase.Url is still Nothing
            ' here, the local-host test on the old value returns false and the setter makes no
            ' credential change.
            Me.Url = Global.DraviVio.WebSite.Library.My.MySettings.Default.RemotingServices_ConfigProvider_Service
            ' For example, a settings URL whose host is localhost and whose port is 8080 takes
            ' this branch, while the same host on the scheme's default port 80 does not.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                ' This assignment goes through the shadowed property, which sets the flag to true,
                ' so the next line must run after it to put the flag back to false and mark the
                ' credentials as automatic rather than caller-chosen.
                Me.UseDefaultCredentials = true
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' For a remote endpoint the flag is set to true at once, so no later URL change
                ' will ever reset credentials that this class did not enable.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' Because this property uses Shadows, its logic runs only through a reference typed as
        ''' Service. Code holding a base-class reference reaches the base Url directly and skips the
        ''' credential check.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' All three conditions must hold: the current URL is local, the credentials were
                ' enabled automatically, and the new URL is not local. For example, moving from
                ' localhost port 8080 to a remote host turns default credentials off, but moving
                ' between two local ports keeps them on.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' The base property is written directly so that the explicit-set flag is not
                    ' touched and this automatic change is not mistaken for a caller's choice.
                    MyBase.UseDefaultCredentials = false
                End If
                ' The new URL is stored only after the test above, because that test reads the old
                ' value through MyBase.Url.
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' Any assignment here, true or false, marks the choice as explicit, so later Url changes
        ''' keep the caller's setting.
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
        Public Event GetSignInDataCompleted As GetSignInDataCompletedEventHandler
        
        '''<remarks/>
        Public Event GetWebConfigCompleted As GetWebConfigCompletedEventHandler
        
        '''<remarks/>
        Public Event GetProviderSettingsCompleted As GetProviderSettingsCompletedEventHandler
        
        '''<remarks/>
        Public Event GetAllFoldersCompleted As GetAllFoldersCompletedEventHandler
        
        '''<remarks/>
        Public Event GetAllDocumentsCompleted As GetAllDocumentsCompletedEventHandler
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetSignInData", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetSignInData(ByVal objTempRequest As GetSignInDataRequest) As GetSignInDataResponse
            ' Invoke sends the arguments in this array order as the SOAP body, using the action
            ' named in the attribute above. Element 0 of the returned array is the operation's
            ' return value, and a fault from the service is raised as a SoapException instead of
            ' being returned.
            Dim results() As Object = Me.Invoke("GetSignInData", New Object() {objTempRequest})
            Return CType(results(0),GetSignInDataResponse)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetSignInDataAsync(ByVal objTempRequest As GetSignInDataRequest)
            ' With Nothing as userState, this call cannot later be singled out by CancelAsync with
            ' a distinct state object.
            Me.GetSignInDataAsync(objTempRequest, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetSignInDataAsync(ByVal objTempRequest As GetSignInDataRequest, ByVal userState As Object)
            ' The delegate is created only on first use and then kept, so every later
            ' GetSignInDataAsync call shares it.
            If (Me.GetSignInDataOperationCompleted Is Nothing) Then
                Me.GetSignInDataOperationCompleted = AddressOf Me.OnGetSignInDataOperationCompleted
            End If
            ' InvokeAsync returns as soon as the request starts. When the request finishes, the
            ' stored callback is invoked with the outcome and the same userState.
            Me.InvokeAsync("GetSignInData", New Object() {objTempRequest}, Me.GetSignInDataOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetSignInDataOperationCompleted(ByVal arg As Object)
            ' GetSignInDataCompletedEvent is the hidden delegate field that Visual Basic creates
            ' for the event, and it is Nothing while no handler is attached. In that case the
            ' outcome, including any error, is discarded without being reported.
            If (Not (Me.GetSignInDataCompletedEvent) Is Nothing) Then
                ' The framework passes an InvokeCompletedEventArgs through the Object parameter.
                ' Its Results, Error, Cancelled and UserState are handed to the typed event
                ' arguments, so handlers must check Error and Cancelled before using the results.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetSignInDataCompleted(Me, New GetSignInDataCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetWebConfig", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetWebConfig(ByVal ConfigLocation As String) As System.Data.DataSet
            ' The location string is the only argument, and the reply is cast to a DataSet. A
            ' response of any other type makes CType throw InvalidCastException.
            Dim results() As Object = Me.Invoke("GetWebConfig", New Object() {ConfigLocation})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetWebConfigAsync(ByVal ConfigLocation As String)
            Me.GetWebConfigAsync(ConfigLocation, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetWebConfigAsync(ByVal ConfigLocation As String, ByVal userState As Object)
            If (Me.GetWebConfigOperationCompleted Is Nothing) Then
                Me.GetWebConfigOperationCompleted = AddressOf Me.OnGetWebConfigOperationCompleted
            End If
            ' The argument array must match the one used by the blocking GetWebConfig, because
            ' both calls are sent to the same operation.
            Me.InvokeAsync("GetWebConfig", New Object() {ConfigLocation}, Me.GetWebConfigOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetWebConfigOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetWebConfigCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetWebConfigCompleted(Me, New GetWebConfigCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetProviderSettings", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetProviderSettings(ByVal ConfigLocation As String) As System.Data.DataTable
            ' This follows the same pattern as GetWebConfig, except that the reply is cast to a
            ' DataTable instead of a DataSet.
            Dim results() As Object = Me.Invoke("GetProviderSettings", New Object() {ConfigLocation})
            Return CType(results(0),System.Data.DataTable)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetProviderSettingsAsync(ByVal ConfigLocation As String)
            Me.GetProviderSettingsAsync(ConfigLocation, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetProviderSettingsAsync(ByVal ConfigLocation As String, ByVal userState As Object)
            If (Me.GetProviderSettingsOperationCompleted Is Nothing) Then
                Me.GetProviderSettingsOperationCompleted = AddressOf Me.OnGetProviderSettingsOperationCompleted
            End If
            Me.InvokeAsync("GetProviderSettings", New Object() {ConfigLocation}, Me.GetProviderSettingsOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetProviderSettingsOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetProviderSettingsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' As with the other operations, this event is raised only if a handler was
                ' attached when the request completed.
                RaiseEvent GetProviderSettingsCompleted(Me, New GetProviderSettingsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetAllFolders", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetAllFolders() As System.Data.DataSet
            ' New Object(-1) {} is an empty array, because an upper bound of -1 means zero
            ' elements, so the request body carries no parameters.
            Dim results() As Object = Me.Invoke("GetAllFolders", New Object(-1) {})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetAllFoldersAsync()
            Me.GetAllFoldersAsync(Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetAllFoldersAsync(ByVal userState As Object)
            If (Me.GetAllFoldersOperationCompleted Is Nothing) Then
                Me.GetAllFoldersOperationCompleted = AddressOf Me.OnGetAllFoldersOperationCompleted
            End If
            ' The empty argument array here has to match the blocking GetAllFolders call for the
            ' same parameterless operation.
            Me.InvokeAsync("GetAllFolders", New Object(-1) {}, Me.GetAllFoldersOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetAllFoldersOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetAllFoldersCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetAllFoldersCompleted(Me, New GetAllFoldersCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetAllDocuments", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetAllDocuments() As System.Data.DataSet
            ' This operation also takes no parameters, and its reply is cast to a DataSet.
            Dim results() As Object = Me.Invoke("GetAllDocuments", New Object(-1) {})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetAllDocumentsAsync()
            Me.GetAllDocumentsAsync(Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetAllDocumentsAsync(ByVal userState As Object)
            If (Me.GetAllDocumentsOperationCompleted Is Nothing) Then
                Me.GetAllDocumentsOperationCompleted = AddressOf Me.OnGetAllDocumentsOperationCompleted
            End If
            ' The cached callback is reused across calls, so several GetAllDocuments requests can
            ' be in flight, told apart only by the userState each was given.
            Me.InvokeAsync("GetAllDocuments", New Object(-1) {}, Me.GetAllDocumentsOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetAllDocumentsOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetAllDocumentsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetAllDocumentsCompleted(Me, New GetAllDocumentsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            ' The userState must be the same object passed to one of the Async methods. The
            ' cancelled call then completes with Cancelled set to true in its event arguments.
            MyBase.CancelAsync(userState)
        End Sub
        
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            ' A Nothing or empty URL is treated as not local, which is what lets the constructor's
            ' first Url assignment pass the old-value test without building a Uri.
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            ' The Uri constructor throws UriFormatException for a relative or malformed string, so
            ' an invalid URL stops the Url setter before the new value is stored.
            Dim wsUri As System.Uri = New System.Uri(url)
            ' When no port is written, Uri.Port reports the scheme's default, so localhost over
            ' plain HTTP gives 80 and fails this test, while localhost with port 1024 passes.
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
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class GetSignInDataRequest
        Inherits ProviderRequests
        
        ''' <summary>
        ''' These four string fields are serialized as elements named after their public properties,
        ''' next to the SourceIPAddress inherited from ProviderRequests. Each property stores
        ''' whatever it is given, including Nothing, with no checks.
        ''' </summary>
        Private csrLoginField As String
        
        Private csrPasswordField As String
        
        Private LoginField As String
        
        Private PasswordField As String
        
        '''<remarks/>
        Public Property csrLogin() As String
            Get
                Return Me.csrLoginField
            End Get
            Set
                Me.csrLoginField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property csrPassword() As String
            Get
                Return Me.csrPasswordField
            End Get
            Set
                Me.csrPasswordField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Login() As String
            Get
                Return Me.LoginField
            End Get
            Set
                Me.LoginField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Password() As String
            Get
                Return Me.PasswordField
            End Get
            Set
                Me.PasswordField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(GetSignInDataRequest)),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class ProviderRequests
        
        ''' <summary>
        ''' Every request type derived from this class carries this field. The XmlInclude on this
        ''' class names GetSignInDataRequest, so the serializer can handle that subtype wherever
        ''' ProviderRequests is the declared type.
        ''' </summary>
        Private SourceIPAddressField As String
        
        '''<remarks/>
        Public Property SourceIPAddress() As String
            Get
                Return Me.SourceIPAddressField
            End Get
            Set
                Me.SourceIPAddressField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class GetServiceabilityResponseServiceabilityResultLocationResidentServicesService
        
        ''' <summary>
        ''' This class holds eleven string fields, each exposed through a property with the same
        ''' name minus the Field suffix. Those property names become the XML element names within
        ''' the class's XML namespace.
        ''' </summary>
        Private LOB_IDField As String
        
        Private LOB_DescrField As String
        
        Private MSO_Serv_CdField As String
        
        Private Bill_Typ_CdField As String
        
        Private Long_DescrField As String
        
        Private Sum_Prod_Cat_IDField As String
        
        Private Summary_DescrField As String
        
        Private Dtl_Prod_Cat_IDField As String
        
        Private Detail_DescrField As String
        
        Private HSD_Speed_IDField As String
        
        Private Speed_DescrField As String
        
        '''<remarks/>
        Public Property LOB_ID() As String
            Get
                ' Like every getter in this class, this returns the backing field as stored, so an
                ' element missing from the XML leaves the value as Nothing.
                Return Me.LOB_IDField
            End Get
            Set
                Me.LOB_IDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property LOB_Descr() As String
            Get
                Return Me.LOB_DescrField
            End Get
            Set
                Me.LOB_DescrField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property MSO_Serv_Cd() As String
            Get
                Return Me.MSO_Serv_CdField
            End Get
            Set
                Me.MSO_Serv_CdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Bill_Typ_Cd() As String
            Get
                Return Me.Bill_Typ_CdField
            End Get
            Set
                Me.Bill_Typ_CdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Long_Descr() As String
            Get
                Return Me.Long_DescrField
            End Get
            Set
                Me.Long_DescrField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Sum_Prod_Cat_ID() As String
            Get
                Return Me.Sum_Prod_Cat_IDField
            End Get
            Set
                Me.Sum_Prod_Cat_IDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Summary_Descr() As String
            Get
                Return Me.Summary_DescrField
            End Get
            Set
                Me.Summary_DescrField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Dtl_Prod_Cat_ID() As String
            Get
                Return Me.Dtl_Prod_Cat_IDField
            End Get
            Set
                Me.Dtl_Prod_Cat_IDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Detail_Descr() As String
            Get
                Return Me.Detail_DescrField
            End Get
            Set
                Me.Detail_DescrField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property HSD_Speed_ID() As String
            Get
                Return Me.HSD_Speed_IDField
            End Get
            Set
                Me.HSD_Speed_IDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Speed_Descr() As String
            Get
                ' The setters here, like all others in this class, assign directly without
                ' validation or trimming, so the serialized value is exactly what was set.
                Return Me.Speed_DescrField
            End Get
            Set
                Me.Speed_DescrField = value
            End Set
        End Property
    End Class
    
End Namespace
