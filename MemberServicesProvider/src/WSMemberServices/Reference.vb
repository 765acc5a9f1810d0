' Calls a remote SOAP service over HTTP and defines the data objects exchanged with it.
' WSInterfaces extends SoapHttpClientProtocol and offers nine remote operations, each in three
' forms. The blocking form passes its arguments to Invoke and casts the first returned value. The
' two Async overloads pass the same arguments to InvokeAsync with a cached callback. That callback
' turns the library's InvokeCompletedEventArgs into the operation's own Completed event, so a
' caller must attach a handler to that event before starting the call, or the outcome is dropped.
' The other classes are plain property holders that the XML serializer writes in SOAP RPC
' encoding, using the namespace in their SoapType attributes.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace WSMemberServices
    
    Partial Public Class WSInterfaces
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Each of these nine fields holds the SendOrPostCallback for one operation. A field stays
        ''' Nothing until that operation's first Async call. The delegate is then stored, and later
        ''' Async calls on the same instance reuse it instead of building a new one.
        ''' </summary>
        Private transponderProvisioningOperationCompleted As System.Threading.SendOrPostCallback
        
        Private updateCustomerOperationCompleted As System.Threading.SendOrPostCallback
        
        Private updatePackageOperationCompleted As System.Threading.SendOrPostCallback
        
        Private updateSystemConfigValueOperationCompleted As System.Threading.SendOrPostCallback
        
        Private upgradePackageOperationCompleted As System.Threading.SendOrPostCallback
        
        Private upgradePackageDataOnlyOperationCompleted As System.Threading.SendOrPostCallback
        
        Private webspaceChangesOperationCompleted As System.Threading.SendOrPostCallback
        
        Private webspaceCleanupUpdateOperationCompleted As System.Threading.SendOrPostCallback
        
        Private webspaceCleanupSearchOperationCompleted As System.Threading.SendOrPostCallback
        
        '''<remarks/>
        Public Event transponderProvisioningCompleted As transponderProvisioningCompletedEventHandler
        
        '''<remarks/>
        Public Event updateCustomerCompleted As updateCustomerCompletedEventHandler
        
        '''<remarks/>
        Public Event updatePackageCompleted As updatePackageCompletedEventHandler
        
        '''<remarks/>
        Public Event updateSystemConfigValueCompleted As updateSystemConfigValueCompletedEventHandler
        
        '''<remarks/>
        Public Event upgradePackageCompleted As upgradePackageCompletedEventHandler
        
        '''<remarks/>
        Public Event upgradePackageDataOnlyCompleted As upgradePackageDataOnlyCompletedEventHandler
        
        '''<remarks/>
        Public Event webspaceChangesCompleted As webspaceChangesCompletedEventHandler
        
        '''<remarks/>
        Public Event webspaceCleanupUpdateCompleted As webspaceCleanupUpdateCompletedEventHandler
        
        '''<remarks/>
        Public Event webspaceCleanupSearchCompleted As webspaceCleanupSearchCompletedEventHandler
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="http://www.bea.com/servers/wls/webservices", ResponseNamespace:="http://www.bea.com/servers/wls/webservices")>  _
        Public Function transponderProvisioning(ByVal [string] As String, ByVal strings() As String, ByVal string0 As String, ByVal string1 As String) As <System.Xml.Serialization.SoapElementAttribute("result")> WSResult
            ' Invoke finds the SOAP metadata by the method name in the string, so that string must
            ' match the name of this method, which carries the SoapRpcMethod attribute. The array
            ' elements are matched to its parameters by position, so the four values go out in
            ' declaration order. The call blocks until the response arrives, and a SOAP fault from
            ' the server surfaces here as an exception rather than as a result.
            Dim results() As Object = Me.Invoke("transponderProvisioning", New Object() {[string], strings, string0, string1})
            ' Element 0 holds the value of the response element named result, as set by the return
            ' attribute. CType throws InvalidCastException if that value is some other type, and a
            ' nil result comes through as Nothing.
            Return CType(results(0),WSResult)
        End Function
        
        '''<remarks/>
        Public Overloads Sub transponderProvisioningAsync(ByVal [string] As String, ByVal strings() As String, ByVal string0 As String, ByVal string1 As String)
            ' Passes Nothing as userState. The base class tracks pending calls by their userState,
            ' so a second call with Nothing while one is still pending is rejected with an
            ' ArgumentException. Callers that overlap calls need the other overload with a
            ' distinct state object for each call.
            Me.transponderProvisioningAsync([string], strings, string0, string1, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub transponderProvisioningAsync(ByVal [string] As String, ByVal strings() As String, ByVal string0 As String, ByVal string1 As String, ByVal userState As Object)
            ' Creates the delegate on first use and keeps it in the field; it points at the
            ' private completion handler below.
            If (Me.transponderProvisioningOperationCompleted Is Nothing) Then
                Me.transponderProvisioningOperationCompleted = AddressOf Me.OntransponderProvisioningOperationCompleted
            End If
            ' InvokeAsync returns at once. When the response or a failure arrives, the base class
            ' posts the stored callback through the synchronization context captured at this call,
            ' so in a Windows Forms or WPF application the handler runs on the thread that started
            ' the call.
            Me.InvokeAsync("transponderProvisioning", New Object() {[string], strings, string0, string1}, Me.transponderProvisioningOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Receives the InvokeCompletedEventArgs typed as Object, because SendOrPostCallback takes
        ''' a single Object argument.
        ''' </summary>
        Private Sub OntransponderProvisioningOperationCompleted(ByVal arg As Object)
            ' transponderProvisioningCompletedEvent is the hidden delegate field VB creates for
            ' the event declared above. When no handler is attached it is Nothing, and the
            ' completion, including any error, is discarded without notice.
            If (Not (Me.transponderProvisioningCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results, Error, Cancelled and UserState are passed on unchanged. A handler can
                ' tell which call finished by comparing UserState with the object it supplied to
                ' the Async overload.
                RaiseEvent transponderProvisioningCompleted(Me, New transponderProvisioningCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="http://www.bea.com/servers/wls/webservices", ResponseNamespace:="http://www.bea.com/servers/wls/webservices")>  _
        Public Function updateCustomer(ByVal updateCustomerInfo As UpdateCustomerInfo) As <System.Xml.Serialization.SoapElementAttribute("result")> WSResult
            ' Sends a single UpdateCustomerInfo. The serializer writes its properties according to
            ' the SOAP attributes on that class.
            Dim results() As Object = Me.Invoke("updateCustomer", New Object() {updateCustomerInfo})
            Return CType(results(0),WSResult)
        End Function
        
        '''<remarks/>
        Public Overloads Sub updateCustomerAsync(ByVal updateCustomerInfo As UpdateCustomerInfo)
            ' Same shortcut as the other parameter-light overloads: Nothing becomes the userState,
            ' so the duplicate-state rule applies to overlapping calls.
            Me.updateCustomerAsync(updateCustomerInfo, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub updateCustomerAsync(ByVal updateCustomerInfo As UpdateCustomerInfo, ByVal userState As Object)
            ' The null check means the handler delegate is bound once per instance; later calls
            ' skip the assignment.
            If (Me.updateCustomerOperationCompleted Is Nothing) Then
                Me.updateCustomerOperationCompleted = AddressOf Me.OnupdateCustomerOperationCompleted
            End If
            ' Wrapping the single argument in a one-element array keeps it aligned with
            ' updateCustomer's one parameter. The name string again selects the blocking method's
            ' metadata.
            Me.InvokeAsync("updateCustomer", New Object() {updateCustomerInfo}, Me.updateCustomerOperationCompleted, userState)
        End Sub
        
        Private Sub OnupdateCustomerOperationCompleted(ByVal arg As Object)
            ' With no subscriber to updateCustomerCompleted, a finished call, including a failed
            ' one, produces no visible effect.
            If (Not (Me.updateCustomerCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Cancelled is True when the pending call was stopped through CancelAsync with
                ' this call's userState.
                RaiseEvent updateCustomerCompleted(Me, New updateCustomerCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="http://www.bea.com/servers/wls/webservices", ResponseNamespace:="http://www.bea.com/servers/wls/webservices")>  _
        Public Function updatePackage(ByVal updatePackageInfo As UpdatePackageInfo) As <System.Xml.Serialization.SoapElementAttribute("result")> WSResult
            ' updatePackage, upgradePackage and upgradePackageDataOnly all take an
            ' UpdatePackageInfo and return WSResult. Only the operation name passed to Invoke
            ' tells them apart, so copying one of these methods means changing both the method
            ' name and that string together.
            Dim results() As Object = Me.Invoke("updatePackage", New Object() {updatePackageInfo})
            Return CType(results(0),WSResult)
        End Function
        
        '''<remarks/>
        Public Overloads Sub updatePackageAsync(ByVal updatePackageInfo As UpdatePackageInfo)
            ' Forwards with Nothing as the state object; use the two-argument overload to run
            ' several updatePackage calls at once.
            Me.updatePackageAsync(updatePackageInfo, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub updatePackageAsync(ByVal updatePackageInfo As UpdatePackageInfo, ByVal userState As Object)
            If (Me.updatePackageOperationCompleted Is Nothing) Then
                Me.updatePackageOperationCompleted = AddressOf Me.OnupdatePackageOperationCompleted
            End If
            ' The request array has exactly one element, matching the single parameter of
            ' updatePackage.
            Me.InvokeAsync("updatePackage", New Object() {updatePackageInfo}, Me.updatePackageOperationCompleted, userState)
        End Sub
        
        Private Sub OnupdatePackageOperationCompleted(ByVal arg As Object)
            If (Not (Me.updatePackageCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Builds the typed arguments from the base class's results array; the first
                ' element of Results is the deserialized result, as in the blocking path.
                RaiseEvent updatePackageCompleted(Me, New updatePackageCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="http://www.bea.com/servers/wls/webservices", ResponseNamespace:="http://www.bea.com/servers/wls/webservices")>  _
        Public Function updateSystemConfigValue(ByVal systemConfigInfo As SystemConfigInfo) As <System.Xml.Serialization.SoapElementAttribute("result")> WSResult
            ' updateSystemConfigValue sends the configuration name and value together with the
            ' login fields of SystemConfigInfo in one request object.
            Dim results() As Object = Me.Invoke("updateSystemConfigValue", New Object() {systemConfigInfo})
            Return CType(results(0),WSResult)
        End Function
        
        '''<remarks/>
        Public Overloads Sub updateSystemConfigValueAsync(ByVal systemConfigInfo As SystemConfigInfo)
            ' Nothing as userState means only one such call can be pending at a time through this
            ' overload.
            Me.updateSystemConfigValueAsync(systemConfigInfo, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub updateSystemConfigValueAsync(ByVal systemConfigInfo As SystemConfigInfo, ByVal userState As Object)
            If (Me.updateSystemConfigValueOperationCompleted Is Nothing) Then
                Me.updateSystemConfigValueOperationCompleted = AddressOf Me.OnupdateSystemConfigValueOperationCompleted
            End If
            ' Completion comes back through OnupdateSystemConfigValueOperationCompleted, not
            ' through the return value, since this method returns nothing.
            Me.InvokeAsync("updateSystemConfigValue", New Object() {systemConfigInfo}, Me.updateSystemConfigValueOperationCompleted, userState)
        End Sub
        
        Private Sub OnupdateSystemConfigValueOperationCompleted(ByVal arg As Object)
            ' Testing the event's delegate field first skips the cast and the allocation of event
            ' arguments when nobody listens.
            If (Not (Me.updateSystemConfigValueCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent updateSystemConfigValueCompleted(Me, New updateSystemConfigValueCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="http://www.bea.com/servers/wls/webservices", ResponseNamespace:="http://www.bea.com/servers/wls/webservices")>  _
        Public Function upgradePackage(ByVal updatePackageInfo As UpdatePackageInfo) As <System.Xml.Serialization.SoapElementAttribute("result")> WSResult
            ' Uses the same request type as updatePackage; the server distinguishes the two only
            ' by the operation name in this string.
            Dim results() As Object = Me.Invoke("upgradePackage", New Object() {updatePackageInfo})
            Return CType(results(0),WSResult)
        End Function
        
        '''<remarks/>
        Public Overloads Sub upgradePackageAsync(ByVal updatePackageInfo As UpdatePackageInfo)
            ' Delegates to the userState overload with Nothing, like every single-form Async entry
            ' point in this class.
            Me.upgradePackageAsync(updatePackageInfo, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub upgradePackageAsync(ByVal updatePackageInfo As UpdatePackageInfo, ByVal userState As Object)
            If (Me.upgradePackageOperationCompleted Is Nothing) Then
                Me.upgradePackageOperationCompleted = AddressOf Me.OnupgradePackageOperationCompleted
            End If
            ' The callback field here is separate from updatePackage's, so completions of the two
            ' operations raise different events even though their arguments share a type.
            Me.InvokeAsync("upgradePackage", New Object() {updatePackageInfo}, Me.upgradePackageOperationCompleted, userState)
        End Sub
        
        Private Sub OnupgradePackageOperationCompleted(ByVal arg As Object)
            If (Not (Me.upgradePackageCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raised on the captured context's thread; a handler that throws does so inside
                ' the posted callback, not inside upgradePackageAsync.
                RaiseEvent upgradePackageCompleted(Me, New upgradePackageCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="http://www.bea.com/servers/wls/webservices", ResponseNamespace:="http://www.bea.com/servers/wls/webservices")>  _
        Public Function upgradePackageDataOnly(ByVal updatePackageInfo As UpdatePackageInfo) As <System.Xml.Serialization.SoapElementAttribute("result")> WSResult
            ' Third operation that takes UpdatePackageInfo. Passing the wrong operation name here
            ' would run a different remote operation with the same argument shape and no
            ' compile-time error.
            Dim results() As Object = Me.Invoke("upgradePackageDataOnly", New Object() {updatePackageInfo})
            Return CType(results(0),WSResult)
        End Function
        
        '''<remarks/>
        Public Overloads Sub upgradePackageDataOnlyAsync(ByVal updatePackageInfo As UpdatePackageInfo)
            Me.upgradePackageDataOnlyAsync(updatePackageInfo, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub upgradePackageDataOnlyAsync(ByVal updatePackageInfo As UpdatePackageInfo, ByVal userState As Object)
            If (Me.upgradePackageDataOnlyOperationCompleted Is Nothing) Then
                ' The delegate is bound to this operation's own handler; reusing another
                ' operation's field would raise the wrong event.
                Me.upgradePackageDataOnlyOperationCompleted = AddressOf Me.OnupgradePackageDataOnlyOperationCompleted
            End If
            Me.InvokeAsync("upgradePackageDataOnly", New Object() {updatePackageInfo}, Me.upgradePackageDataOnlyOperationCompleted, userState)
        End Sub
        
        Private Sub OnupgradePackageDataOnlyOperationCompleted(ByVal arg As Object)
            If (Not (Me.upgradePackageDataOnlyCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The resulting upgradePackageDataOnlyCompleted event is the only way an Async
                ' caller sees the WSResult.
                RaiseEvent upgradePackageDataOnlyCompleted(Me, New upgradePackageDataOnlyCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="http://www.bea.com/servers/wls/webservices", ResponseNamespace:="http://www.bea.com/servers/wls/webservices")>  _
        Public Function webspaceChanges(ByVal [string] As String, ByVal string0 As String, ByVal string1 As String, ByVal string2 As String, ByVal string3 As String, ByVal string4 As String, ByVal string5 As String) As <System.Xml.Serialization.SoapElementAttribute("result")> WSResult
            ' The seven strings are matched to the remote parameters purely by position, and all
            ' have type String. Swapping two arguments at a call site still compiles but sends the
            ' values to the wrong parameters.
            Dim results() As Object = Me.Invoke("webspaceChanges", New Object() {[string], string0, string1, string2, string3, string4, string5})
            Return CType(results(0),WSResult)
        End Function
        
        '''<remarks/>
        Public Overloads Sub webspaceChangesAsync(ByVal [string] As String, ByVal string0 As String, ByVal string1 As String, ByVal string2 As String, ByVal string3 As String, ByVal string4 As String, ByVal string5 As String)
            ' The Nothing state object is appended after the seventh string, so the eight-argument
            ' overload below is the one that runs.
            Me.webspaceChangesAsync([string], string0, string1, string2, string3, string4, string5, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub webspaceChangesAsync(ByVal [string] As String, ByVal string0 As String, ByVal string1 As String, ByVal string2 As String, ByVal string3 As String, ByVal string4 As String, ByVal string5 As String, ByVal userState As Object)
            If (Me.webspaceChangesOperationCompleted Is Nothing) Then
                Me.webspaceChangesOperationCompleted = AddressOf Me.OnwebspaceChangesOperationCompleted
            End If
            ' Uses the same seven-element order as the blocking webspaceChanges call.
            Me.InvokeAsync("webspaceChanges", New Object() {[string], string0, string1, string2, string3, string4, string5}, Me.webspaceChangesOperationCompleted, userState)
        End Sub
        
        Private Sub OnwebspaceChangesOperationCompleted(ByVal arg As Object)
            If (Not (Me.webspaceChangesCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The handler receives the raw results array inside the typed arguments, not a
                ' cast result.
                RaiseEvent webspaceChangesCompleted(Me, New webspaceChangesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="http://www.bea.com/servers/wls/webservices", ResponseNamespace:="http://www.bea.com/servers/wls/webservices")>  _
        Public Function webspaceCleanupUpdate(ByVal [string] As String, ByVal string0 As String, ByVal string1 As String, ByVal string2 As String, ByVal string3 As String, ByVal string4 As String, ByVal string5 As String) As <System.Xml.Serialization.SoapElementAttribute("result")> WSResult
            ' Has the same seven-string shape as webspaceChanges. The two differ only in the
            ' operation name sent, so mixing them up at a call site still compiles.
            Dim results() As Object = Me.Invoke("webspaceCleanupUpdate", New Object() {[string], string0, string1, string2, string3, string4, string5})
            Return CType(results(0),WSResult)
        End Function
        
        '''<remarks/>
        Public Overloads Sub webspaceCleanupUpdateAsync(ByVal [string] As String, ByVal string0 As String, ByVal string1 As String, ByVal string2 As String, ByVal string3 As String, ByVal string4 As String, ByVal string5 As String)
            Me.webspaceCleanupUpdateAsync([string], string0, string1, string2, string3, string4, string5, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub webspaceCleanupUpdateAsync(ByVal [string] As String, ByVal string0 As String, ByVal string1 As String, ByVal string2 As String, ByVal string3 As String, ByVal string4 As String, ByVal string5 As String, ByVal userState As Object)
            If (Me.webspaceCleanupUpdateOperationCompleted Is Nothing) Then
                Me.webspaceCleanupUpdateOperationCompleted = AddressOf Me.OnwebspaceCleanupUpdateOperationCompleted
            End If
            ' The order of the array elements must match the parameter order of
            ' webspaceCleanupUpdate, since Invoke and InvokeAsync map values by position.
            Me.InvokeAsync("webspaceCleanupUpdate", New Object() {[string], string0, string1, string2, string3, string4, string5}, Me.webspaceCleanupUpdateOperationCompleted, userState)
        End Sub
        
        Private Sub OnwebspaceCleanupUpdateOperationCompleted(ByVal arg As Object)
            If (Not (Me.webspaceCleanupUpdateCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent webspaceCleanupUpdateCompleted(Me, New webspaceCleanupUpdateCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="http://www.bea.com/servers/wls/webservices", ResponseNamespace:="http://www.bea.com/servers/wls/webservices")>  _
        Public Function webspaceCleanupSearch(ByVal [string] As String, ByVal string0 As String, ByVal string1 As String, ByVal string2 As String) As <System.Xml.Serialization.SoapElementAttribute("result")> WebspaceCleanupInfo
            ' Takes four positional strings, unlike the seven of webspaceCleanupUpdate; a call
            ' with the wrong count does not compile.
            Dim results() As Object = Me.Invoke("webspaceCleanupSearch", New Object() {[string], string0, string1, string2})
            ' This is the only operation whose result is cast to WebspaceCleanupInfo rather than
            ' WSResult.
            Return CType(results(0),WebspaceCleanupInfo)
        End Function
        
        '''<remarks/>
        Public Overloads Sub webspaceCleanupSearchAsync(ByVal [string] As String, ByVal string0 As String, ByVal string1 As String, ByVal string2 As String)
            Me.webspaceCleanupSearchAsync([string], string0, string1, string2, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub webspaceCleanupSearchAsync(ByVal [string] As String, ByVal string0 As String, ByVal string1 As String, ByVal string2 As String, ByVal userState As Object)
            If (Me.webspaceCleanupSearchOperationCompleted Is Nothing) Then
                Me.webspaceCleanupSearchOperationCompleted = AddressOf Me.OnwebspaceCleanupSearchOperationCompleted
            End If
            ' The four-element array matches webspaceCleanupSearch's four parameters.
            Me.InvokeAsync("webspaceCleanupSearch", New Object() {[string], string0, string1, string2}, Me.webspaceCleanupSearchOperationCompleted, userState)
        End Sub
        
        Private Sub OnwebspaceCleanupSearchOperationCompleted(ByVal arg As Object)
            If (Not (Me.webspaceCleanupSearchCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The event arguments carry the same results array, whose first element is the
                ' search result object.
                RaiseEvent webspaceCleanupSearchCompleted(Me, New webspaceCleanupSearchCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            ' Shadows the base CancelAsync rather than overriding it, and only forwards to it. The
            ' base class finds the pending call by userState, so the caller must pass the state
            ' object given to the Async overload. The aborted call then completes with Cancelled
            ' set to True.
            MyBase.CancelAsync(userState)
        End Sub
        
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            ' Returns False for Nothing before the Uri constructor runs, since that constructor
            ' throws on a null argument.
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            ' A relative or malformed string makes this constructor throw UriFormatException,
            ' which is not caught here.
            Dim wsUri As System.Uri = New System.Uri(url)
            ' Both tests must pass. The port test comes first, and AndAlso skips the host
            ' comparison when it fails.
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
    
    '''<remarks/>
    <System.Xml.Serialization.SoapTypeAttribute(Namespace:="java:webservices.types")>  _
    <System.SerializableAttribute()>  _
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233")>  _
    <System.Diagnostics.DebuggerStepThroughAttribute()>  _
    <System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class AccountDetailInfo
        Inherits CustomerDetailInfo
        
        ''' <summary>
        ''' Account data that inherits CustomerDetailInfo, so its serialized form carries the base
        ''' class's members as well as these. The Integer and Boolean members have no IsNullable
        ''' setting and always hold a value; a missing element reads as 0 or False, the same as a
        ''' real zero or False.
        ''' </summary>
        Private accountStatusField As Integer
        
        Private billingTypeField As String
        
        Private hasEmailField As Boolean
        
        Private hasSecurityField As Boolean
        
        Private hasWebspaceField As Boolean
        
        ''' <summary>
        ''' packageArray may be Nothing (written as nil) or an array, and an empty array is a
        ''' separate case, so readers must handle all three.
        ''' </summary>
        Private packageArrayField() As PackageDetailInfo
        
        ''' <summary>
        ''' totalActivePackage and totalPendingPackage are stored values, not counts computed from
        ''' packageArray. Nothing here keeps them in step with the array or with each package's
        ''' pendingStatus.
        ''' </summary>
        Private totalActivePackageField As Integer
        
        Private totalPendingPackageField As Integer
        
        '''<remarks/>
        Public Property accountStatus() As Integer
            Get
                ' Any Integer is accepted and returned as stored; there is no range check on
                ' accountStatus.
                Return Me.accountStatusField
            End Get
            Set
                Me.accountStatusField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property billingType() As String
            Get
                ' billingType is marked IsNullable, so Nothing is written as a nil element.
                Return Me.billingTypeField
            End Get
            Set
                Me.billingTypeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property hasEmail() As Boolean
            Get
                Return Me.hasEmailField
            End Get
            Set
                Me.hasEmailField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property hasSecurity() As Boolean
            Get
                Return Me.hasSecurityField
            End Get
            Set
                Me.hasSecurityField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property hasWebspace() As Boolean
            Get
                Return Me.hasWebspaceField
            End Get
            Set
                Me.hasWebspaceField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property packageArray() As PackageDetailInfo()
            Get
                Return Me.packageArrayField
            End Get
            Set
                Me.packageArrayField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property totalActivePackage() As Integer
            Get
                Return Me.totalActivePackageField
            End Get
            Set
                Me.totalActivePackageField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property totalPendingPackage() As Integer
            Get
                Return Me.totalPendingPackageField
            End Get
            Set
                Me.totalPendingPackageField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute(Namespace:="java:webservices.types")>  _
    Public Class PackageDetailInfo
        
        ''' <summary>
        ''' Describes one package and appears as an element of AccountDetailInfo.packageArray. Its
        ''' string members may be Nothing; its numeric and Boolean members default to 0 and False.
        ''' </summary>
        Private descriptionField As String
        
        ''' <summary>
        ''' emailsAllowed and securityKeysAllowed are plain Integers with no range check, so
        ''' negative values are stored and serialized as given.
        ''' </summary>
        Private emailsAllowedField As Integer
        
        Private pendingStatusField As Boolean
        
        Private provisioningIdField As String
        
        Private securityKeysAllowedField As Integer
        
        Private typeField As String
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property description() As String
            Get
                Return Me.descriptionField
            End Get
            Set
                Me.descriptionField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property emailsAllowed() As Integer
            Get
                Return Me.emailsAllowedField
            End Get
            Set
                Me.emailsAllowedField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property pendingStatus() As Boolean
            Get
                ' pendingStatus is a stored flag; it is not derived from any other member.
                Return Me.pendingStatusField
            End Get
            Set
                Me.pendingStatusField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property provisioningId() As String
            Get
                Return Me.provisioningIdField
            End Get
            Set
                Me.provisioningIdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property securityKeysAllowed() As Integer
            Get
                Return Me.securityKeysAllowedField
            End Get
            Set
                Me.securityKeysAllowedField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property [type]() As String
            Get
                ' The property name is bracketed because Type is a reserved word in VB; the
                ' serialized element name is still type.
                Return Me.typeField
            End Get
            Set
                Me.typeField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.SoapTypeAttribute(Namespace:="java:webservices.types"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class SystemConfigInfo
        
        ''' <summary>
        ''' Request object for updateSystemConfigValue. It pairs configname and configvalue with
        ''' groupname and the csrlogin and csrpassword strings. All five are Strings marked
        ''' IsNullable.
        ''' </summary>
        Private confignameField As String
        
        Private configvalueField As String
        
        Private csrloginField As String
        
        Private csrpasswordField As String
        
        Private groupnameField As String
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property configname() As String
            Get
                Return Me.confignameField
            End Get
            Set
                Me.confignameField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property configvalue() As String
            Get
                ' configvalue is a String whatever the setting's meaning, so any conversion to
                ' another type happens outside this class.
                Return Me.configvalueField
            End Get
            Set
                Me.configvalueField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property csrlogin() As String
            Get
                Return Me.csrloginField
            End Get
            Set
                Me.csrloginField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property csrpassword() As String
            Get
                Return Me.csrpasswordField
            End Get
            Set
                Me.csrpasswordField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property groupname() As String
            Get
                Return Me.groupnameField
            End Get
            Set
                Me.groupnameField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute(Namespace:="java:webservices.types")>  _
    Public Class UpdatePackageInfo
        
        ''' <summary>
        ''' The single request argument for updatePackage, upgradePackage and
        ''' upgradePackageDataOnly, so any change to its members affects all three operations.
        ''' </summary>
        Private accountIdField As String
        
        Private errorTextField As String
        
        Private loginField As String
        
        Private macIdField As String
        
        Private newStatusField As String
        
        Private passwordField As String
        
        Private productField As String
        
        Private serviceIdField As String
        
        ''' <summary>
        ''' status and newStatus are separate strings, and nothing in the class relates one to the
        ''' other.
        ''' </summary>
        Private statusField As String
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property accountId() As String
            Get
                Return Me.accountIdField
            End Get
            Set
                Me.accountIdField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property errorText() As String
            Get
                Return Me.errorTextField
            End Get
            Set
                Me.errorTextField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property login() As String
            Get
                Return Me.loginField
            End Get
            Set
                Me.loginField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property macId() As String
            Get
                ' macId is kept as free text; this class applies no format check.
                Return Me.macIdField
            End Get
            Set
                Me.macIdField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property newStatus() As String
            Get
                Return Me.newStatusField
            End Get
            Set
                Me.newStatusField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property password() As String
            Get
                Return Me.passwordField
            End Get
            Set
                Me.passwordField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property product() As String
            Get
                Return Me.productField
            End Get
            Set
                Me.productField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property serviceId() As String
            Get
                Return Me.serviceIdField
            End Get
            Set
                Me.serviceIdField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property status() As String
            Get
                Return Me.statusField
            End Get
            Set
                Me.statusField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.Xml.Serialization.SoapTypeAttribute(Namespace:="java:webservices.types"),  _
     System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class UpdateCustomerInfo
        
        ''' <summary>
        ''' Request argument for updateCustomer. All fifteen members are Strings marked IsNullable,
        ''' so a member left as Nothing is written as a nil element.
        ''' </summary>
        Private accountIdField As String
        
        Private accountTypeField As String
        
        Private address1Field As String
        
        Private address2Field As String
        
        Private cityField As String
        
        Private companyNameField As String
        
        Private countyField As String
        
        Private firstNameField As String
        
        Private lastNameField As String
        
        Private loginField As String
        
        ''' <summary>
        ''' accountId and newAccountId are separate members with no rule linking them; either may be
        ''' Nothing.
        ''' </summary>
        Private newAccountIdField As String
        
        Private passwordField As String
        
        Private phoneNumberField As String
        
        Private stateField As String
        
        Private zipField As String
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property accountId() As String
            Get
                Return Me.accountIdField
            End Get
            Set
                Me.accountIdField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property accountType() As String
            Get
                Return Me.accountTypeField
            End Get
            Set
                Me.accountTypeField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property address1() As String
            Get
                Return Me.address1Field
            End Get
            Set
                Me.address1Field = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property address2() As String
            Get
                Return Me.address2Field
            End Get
            Set
                Me.address2Field = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property city() As String
            Get
                Return Me.cityField
            End Get
            Set
                Me.cityField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property companyName() As String
            Get
                Return Me.companyNameField
            End Get
            Set
                Me.companyNameField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property county() As String
            Get
                Return Me.countyField
            End Get
            Set
                Me.countyField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property firstName() As String
            Get
                Return Me.firstNameField
            End Get
            Set
                Me.firstNameField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property lastName() As String
            Get
                Return Me.lastNameField
            End Get
            Set
                Me.lastNameField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property login() As String
            Get
                Return Me.loginField
            End Get
            Set
                Me.loginField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property newAccountId() As String
            Get
                Return Me.newAccountIdField
            End Get
            Set
                Me.newAccountIdField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property password() As String
            Get
                Return Me.passwordField
            End Get
            Set
                Me.passwordField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property phoneNumber() As String
            Get
                Return Me.phoneNumberField
            End Get
            Set
                Me.phoneNumberField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property state() As String
            Get
                Return Me.stateField
            End Get
            Set
                Me.stateField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property zip() As String
            Get
                ' zip is a String, so leading zeros and non-numeric codes survive serialization
                ' unchanged.
                Return Me.zipField
            End Get
            Set
                Me.zipField = value
            End Set
        End Property
    End Class
    
End Namespace
