' Client-side SOAP proxy members that send RPC-style calls to a remote member service and return a
' WSResult for each operation. Apart from the emailCleanupUpdate handler at the top, each
' operation comes in three parts. The first is a blocking function that packs its arguments into
' an object array, calls the base class Invoke and casts the first returned element. The second is
' a pair of Async overloads, where the short one forwards Nothing as userState and the long one
' calls InvokeAsync. The third is a private completion handler that wraps the base class's
' InvokeCompletedEventArgs in an operation-specific event-args object and raises the matching
' Completed event. The operation name strings, argument arrays and method signatures must stay in
' step, because the base class resolves each call by the method name passed to it.
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace WSMemberServices
    
    Partial Public Class WSInterfaces
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Runs when an asynchronous emailCleanupUpdate call finishes. The base class calls it
        ''' through the callback delegate handed to InvokeAsync, so arg is an
        ''' InvokeCompletedEventArgs carrying the results, the error, the cancel flag and the
        ''' caller's userState.
        ''' </summary>
        Private Sub OnemailCleanupUpdateOperationCompleted(ByVal arg As Object)
            ' emailCleanupUpdateCompletedEvent is the backing delegate that Visual Basic creates
            ' for the event. It is Nothing when no handler is attached, and then the completion,
            ' including any Error it carries, is dropped without notice.
            If (Not (Me.emailCleanupUpdateCompletedEvent) Is Nothing) Then
                ' CType throws InvalidCastException if arg is any other type; the exception is
                ' raised on whatever thread or context the base class posts the callback to.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results, Error, Cancelled and UserState are copied into the typed event args
                ' unchanged, so a subscriber must check Error and Cancelled before reading any
                ' result.
                RaiseEvent emailCleanupUpdateCompleted(Me, New emailCleanupUpdateCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' RPC-style SOAP call whose return value travels in an element named result, as set by
        ''' SoapElementAttribute on the return type. The request and response namespaces here must
        ''' match the service's own, or the response will not deserialize into WSResult.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="http://www.bea.com/servers/wls/webservices", ResponseNamespace:="http://www.bea.com/servers/wls/webservices")>  _
        Public Function forgotPassword(ByVal [string] As String, ByVal string0 As String, ByVal string1 As String, ByVal string2 As String, ByVal string3 As String, ByVal string4 As String) As <System.Xml.Serialization.SoapElementAttribute("result")> WSResult
            ' Invoke looks this method up by the name string, serializes the six strings in array
            ' order (index 0 is [string], index 5 is string4), and blocks until the response
            ' arrives. SOAP faults and transport failures surface as exceptions, not as a
            ' WSResult.
            Dim results() As Object = Me.Invoke("forgotPassword", New Object() {[string], string0, string1, string2, string3, string4})
            ' Element 0 of the returned array is the return value; out parameters would follow it,
            ' but this operation has none. A missing result gives Nothing, and a value of another
            ' type throws InvalidCastException.
            Return CType(results(0),WSResult)
        End Function
        
        ''' <summary>
        ''' Overload without a userState. It forwards Nothing, so completions of overlapping calls
        ''' made through it cannot be told apart by UserState.
        ''' </summary>
        Public Overloads Sub forgotPasswordAsync(ByVal [string] As String, ByVal string0 As String, ByVal string1 As String, ByVal string2 As String, ByVal string3 As String, ByVal string4 As String)
            Me.forgotPasswordAsync([string], string0, string1, string2, string3, string4, Nothing)
        End Sub
        
        ''' <summary>
        ''' Starts the call without blocking. The outcome arrives only through the
        ''' forgotPasswordCompleted event, never as a return value.
        ''' </summary>
        Public Overloads Sub forgotPasswordAsync(ByVal [string] As String, ByVal string0 As String, ByVal string1 As String, ByVal string2 As String, ByVal string3 As String, ByVal string4 As String, ByVal userState As Object)
            ' The callback delegate is built once per proxy instance and kept in a field, so later
            ' calls reuse it rather than creating a new delegate each time.
            If (Me.forgotPasswordOperationCompleted Is Nothing) Then
                Me.forgotPasswordOperationCompleted = AddressOf Me.OnforgotPasswordOperationCompleted
            End If
            ' The array must have the same order and count as the forgotPassword signature,
            ' because the base class maps it onto that method's description by name. userState is
            ' passed back untouched in the completed event.
            Me.InvokeAsync("forgotPassword", New Object() {[string], string0, string1, string2, string3, string4}, Me.forgotPasswordOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler for forgotPassword. It follows the same pattern as the
        ''' emailCleanupUpdate handler and raises forgotPasswordCompleted only when a subscriber
        ''' exists.
        ''' </summary>
        Private Sub OnforgotPasswordOperationCompleted(ByVal arg As Object)
            If (Not (Me.forgotPasswordCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' A new forgotPasswordCompletedEventArgs is built for each completion, so
                ' subscribers see only that call's results and can match them to their request
                ' through UserState.
                RaiseEvent forgotPasswordCompleted(Me, New forgotPasswordCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Two-argument RPC operation that returns a WSResult under the result element, using the
        ''' same namespaces as the other operations in this class.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="http://www.bea.com/servers/wls/webservices", ResponseNamespace:="http://www.bea.com/servers/wls/webservices")>  _
        Public Function getRduHealth(ByVal [string] As String, ByVal string0 As String) As <System.Xml.Serialization.SoapElementAttribute("result")> WSResult
            ' The request array has two elements: [string] at index 0 and string0 at index 1.
            ' Adding a parameter to the signature means adding it to this array at the matching
            ' position.
            Dim results() As Object = Me.Invoke("getRduHealth", New Object() {[string], string0})
            Return CType(results(0),WSResult)
        End Function
        
        ''' <summary>
        ''' Forwards to the three-argument overload with a Nothing userState.
        ''' </summary>
        Public Overloads Sub getRduHealthAsync(ByVal [string] As String, ByVal string0 As String)
            Me.getRduHealthAsync([string], string0, Nothing)
        End Sub
        
        ''' <summary>
        ''' Lazily registers OngetRduHealthOperationCompleted and then queues the request. The base
        ''' class captures the caller's synchronization context, so the handler later runs there,
        ''' for example on the UI thread of a forms application.
        ''' </summary>
        Public Overloads Sub getRduHealthAsync(ByVal [string] As String, ByVal string0 As String, ByVal userState As Object)
            If (Me.getRduHealthOperationCompleted Is Nothing) Then
                Me.getRduHealthOperationCompleted = AddressOf Me.OngetRduHealthOperationCompleted
            End If
            Me.InvokeAsync("getRduHealth", New Object() {[string], string0}, Me.getRduHealthOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Translates the generic completion into getRduHealthCompleted; nothing happens when no
        ''' handler is attached.
        ''' </summary>
        Private Sub OngetRduHealthOperationCompleted(ByVal arg As Object)
            If (Not (Me.getRduHealthCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent getRduHealthCompleted(Me, New getRduHealthCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Five-string RPC operation. In RPC-style serialization, parameter names become the
        ''' accessor element names on the wire, so renaming string0 and the others changes what the
        ''' service receives.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="http://www.bea.com/servers/wls/webservices", ResponseNamespace:="http://www.bea.com/servers/wls/webservices")>  _
        Public Function loginChanges(ByVal [string] As String, ByVal string0 As String, ByVal string1 As String, ByVal string2 As String, ByVal string3 As String) As <System.Xml.Serialization.SoapElementAttribute("result")> WSResult
            ' Five elements, with [string] through string3 at indexes 0 to 4, in signature order.
            Dim results() As Object = Me.Invoke("loginChanges", New Object() {[string], string0, string1, string2, string3})
            Return CType(results(0),WSResult)
        End Function
        
        ''' <summary>
        ''' Overload without a userState; it is the same as passing Nothing.
        ''' </summary>
        Public Overloads Sub loginChangesAsync(ByVal [string] As String, ByVal string0 As String, ByVal string1 As String, ByVal string2 As String, ByVal string3 As String)
            Me.loginChangesAsync([string], string0, string1, string2, string3, Nothing)
        End Sub
        
        ''' <summary>
        ''' The field must be set before InvokeAsync reads it; otherwise Nothing would be handed
        ''' over as the callback and the handler would never be reached.
        ''' </summary>
        Public Overloads Sub loginChangesAsync(ByVal [string] As String, ByVal string0 As String, ByVal string1 As String, ByVal string2 As String, ByVal string3 As String, ByVal userState As Object)
            If (Me.loginChangesOperationCompleted Is Nothing) Then
                Me.loginChangesOperationCompleted = AddressOf Me.OnloginChangesOperationCompleted
            End If
            ' userState travels with the request and comes back as UserState in
            ' loginChangesCompletedEventArgs.
            Me.InvokeAsync("loginChanges", New Object() {[string], string0, string1, string2, string3}, Me.loginChangesOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises loginChangesCompleted with the wrapped results and does nothing when no handler
        ''' is attached.
        ''' </summary>
        Private Sub OnloginChangesOperationCompleted(ByVal arg As Object)
            If (Not (Me.loginChangesCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent loginChangesCompleted(Me, New loginChangesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Four-string RPC operation that returns a WSResult.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="http://www.bea.com/servers/wls/webservices", ResponseNamespace:="http://www.bea.com/servers/wls/webservices")>  _
        Public Function mergeAccounts(ByVal [string] As String, ByVal string0 As String, ByVal string1 As String, ByVal string2 As String) As <System.Xml.Serialization.SoapElementAttribute("result")> WSResult
            ' A four-element array: [string], string0, string1 and string2 at indexes 0 to 3. The
            ' count must equal the parameter count of mergeAccounts.
            Dim results() As Object = Me.Invoke("mergeAccounts", New Object() {[string], string0, string1, string2})
            Return CType(results(0),WSResult)
        End Function
        
        ''' <summary>
        ''' Short form that forwards Nothing as the userState.
        ''' </summary>
        Public Overloads Sub mergeAccountsAsync(ByVal [string] As String, ByVal string0 As String, ByVal string1 As String, ByVal string2 As String)
            Me.mergeAccountsAsync([string], string0, string1, string2, Nothing)
        End Sub
        
        ''' <summary>
        ''' Reuses the cached mergeAccountsOperationCompleted delegate after the first call on this
        ''' instance.
        ''' </summary>
        Public Overloads Sub mergeAccountsAsync(ByVal [string] As String, ByVal string0 As String, ByVal string1 As String, ByVal string2 As String, ByVal userState As Object)
            If (Me.mergeAccountsOperationCompleted Is Nothing) Then
                Me.mergeAccountsOperationCompleted = AddressOf Me.OnmergeAccountsOperationCompleted
            End If
            ' Queues the request and returns at once; network errors appear later as Error in the
            ' completed event args, not as an exception thrown here.
            Me.InvokeAsync("mergeAccounts", New Object() {[string], string0, string1, string2}, Me.mergeAccountsOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises mergeAccountsCompleted with a fresh mergeAccountsCompletedEventArgs for each
        ''' completion.
        ''' </summary>
        Private Sub OnmergeAccountsOperationCompleted(ByVal arg As Object)
            If (Not (Me.mergeAccountsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent mergeAccountsCompleted(Me, New mergeAccountsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Six-string RPC operation with the same shape as forgotPassword; it uses its own
        ''' operation name and result-args type.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="http://www.bea.com/servers/wls/webservices", ResponseNamespace:="http://www.bea.com/servers/wls/webservices")>  _
        Public Function modemChanges(ByVal [string] As String, ByVal string0 As String, ByVal string1 As String, ByVal string2 As String, ByVal string3 As String, ByVal string4 As String) As <System.Xml.Serialization.SoapElementAttribute("result")> WSResult
            ' The string modemChanges must match this method's name exactly, since Invoke resolves
            ' the SOAP method description from it.
            Dim results() As Object = Me.Invoke("modemChanges", New Object() {[string], string0, string1, string2, string3, string4})
            Return CType(results(0),WSResult)
        End Function
        
        ''' <summary>
        ''' Passes Nothing as userState to the full overload.
        ''' </summary>
        Public Overloads Sub modemChangesAsync(ByVal [string] As String, ByVal string0 As String, ByVal string1 As String, ByVal string2 As String, ByVal string3 As String, ByVal string4 As String)
            Me.modemChangesAsync([string], string0, string1, string2, string3, string4, Nothing)
        End Sub
        
        ''' <summary>
        ''' Caches OnmodemChangesOperationCompleted in a field on first use and hands it to
        ''' InvokeAsync.
        ''' </summary>
        Public Overloads Sub modemChangesAsync(ByVal [string] As String, ByVal string0 As String, ByVal string1 As String, ByVal string2 As String, ByVal string3 As String, ByVal string4 As String, ByVal userState As Object)
            If (Me.modemChangesOperationCompleted Is Nothing) Then
                Me.modemChangesOperationCompleted = AddressOf Me.OnmodemChangesOperationCompleted
            End If
            ' Six elements, with [string] at index 0 and string4 at index 5.
            Me.InvokeAsync("modemChanges", New Object() {[string], string0, string1, string2, string3, string4}, Me.modemChangesOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises modemChangesCompleted; the cast assumes the base class passed an
        ''' InvokeCompletedEventArgs.
        ''' </summary>
        Private Sub OnmodemChangesOperationCompleted(ByVal arg As Object)
            If (Not (Me.modemChangesCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent modemChangesCompleted(Me, New modemChangesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Three-string RPC operation that returns a WSResult.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="http://www.bea.com/servers/wls/webservices", ResponseNamespace:="http://www.bea.com/servers/wls/webservices")>  _
        Public Function openwaveSync(ByVal [string] As String, ByVal string0 As String, ByVal string1 As String) As <System.Xml.Serialization.SoapElementAttribute("result")> WSResult
            ' The array length of three matches the three parameters.
            Dim results() As Object = Me.Invoke("openwaveSync", New Object() {[string], string0, string1})
            Return CType(results(0),WSResult)
        End Function
        
        ''' <summary>
        ''' Forwards Nothing as userState.
        ''' </summary>
        Public Overloads Sub openwaveSyncAsync(ByVal [string] As String, ByVal string0 As String, ByVal string1 As String)
            Me.openwaveSyncAsync([string], string0, string1, Nothing)
        End Sub
        
        ''' <summary>
        ''' Lazily stores the completion delegate, then starts the call without waiting.
        ''' </summary>
        Public Overloads Sub openwaveSyncAsync(ByVal [string] As String, ByVal string0 As String, ByVal string1 As String, ByVal userState As Object)
            If (Me.openwaveSyncOperationCompleted Is Nothing) Then
                Me.openwaveSyncOperationCompleted = AddressOf Me.OnopenwaveSyncOperationCompleted
            End If
            ' The name string and argument order must match openwaveSync above.
            Me.InvokeAsync("openwaveSync", New Object() {[string], string0, string1}, Me.openwaveSyncOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises openwaveSyncCompleted when a handler is attached and otherwise drops the result.
        ''' </summary>
        Private Sub OnopenwaveSyncOperationCompleted(ByVal arg As Object)
            If (Not (Me.openwaveSyncCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent openwaveSyncCompleted(Me, New openwaveSyncCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Five-string RPC operation with the same parameter layout as loginChanges and
        ''' securityKeyChanges.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="http://www.bea.com/servers/wls/webservices", ResponseNamespace:="http://www.bea.com/servers/wls/webservices")>  _
        Public Function packageChanges(ByVal [string] As String, ByVal string0 As String, ByVal string1 As String, ByVal string2 As String, ByVal string3 As String) As <System.Xml.Serialization.SoapElementAttribute("result")> WSResult
            ' Five elements in declaration order; a WSResult is read back from index 0 of the
            ' response.
            Dim results() As Object = Me.Invoke("packageChanges", New Object() {[string], string0, string1, string2, string3})
            Return CType(results(0),WSResult)
        End Function
        
        ''' <summary>
        ''' Overload that supplies Nothing for userState.
        ''' </summary>
        Public Overloads Sub packageChangesAsync(ByVal [string] As String, ByVal string0 As String, ByVal string1 As String, ByVal string2 As String, ByVal string3 As String)
            Me.packageChangesAsync([string], string0, string1, string2, string3, Nothing)
        End Sub
        
        ''' <summary>
        ''' Creates the packageChanges callback delegate only if the field is still Nothing.
        ''' </summary>
        Public Overloads Sub packageChangesAsync(ByVal [string] As String, ByVal string0 As String, ByVal string1 As String, ByVal string2 As String, ByVal string3 As String, ByVal userState As Object)
            If (Me.packageChangesOperationCompleted Is Nothing) Then
                Me.packageChangesOperationCompleted = AddressOf Me.OnpackageChangesOperationCompleted
            End If
            ' The base class posts completion back through packageChangesOperationCompleted with
            ' this userState attached.
            Me.InvokeAsync("packageChanges", New Object() {[string], string0, string1, string2, string3}, Me.packageChangesOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Wraps the completion in packageChangesCompletedEventArgs and raises
        ''' packageChangesCompleted.
        ''' </summary>
        Private Sub OnpackageChangesOperationCompleted(ByVal arg As Object)
            If (Not (Me.packageChangesCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent packageChangesCompleted(Me, New packageChangesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The response namespace is split with &amp; only for line length; the concatenated
        ''' constant is the same value used in the other attributes.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="http://www.bea.com/servers/wls/webservices", ResponseNamespace:="http://www.bea" & _
            ".com/servers/wls/webservices")>  _
        Public Function registration(ByVal memberService As MemberService) As <System.Xml.Serialization.SoapElementAttribute("result")> WSResult
            ' A one-element array; a Nothing memberService is not rejected here and is passed on
            ' to the serializer as it is.
            Dim results() As Object = Me.Invoke("registration", New Object() {memberService})
            Return CType(results(0),WSResult)
        End Function
        
        ''' <summary>
        ''' Forwards Nothing as the userState.
        ''' </summary>
        Public Overloads Sub registrationAsync(ByVal memberService As MemberService)
            Me.registrationAsync(memberService, Nothing)
        End Sub
        
        ''' <summary>
        ''' Caches OnregistrationOperationCompleted, then queues the single-object request.
        ''' </summary>
        Public Overloads Sub registrationAsync(ByVal memberService As MemberService, ByVal userState As Object)
            If (Me.registrationOperationCompleted Is Nothing) Then
                Me.registrationOperationCompleted = AddressOf Me.OnregistrationOperationCompleted
            End If
            Me.InvokeAsync("registration", New Object() {memberService}, Me.registrationOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises registrationCompleted with the wrapped results, error, cancel flag and userState.
        ''' </summary>
        Private Sub OnregistrationOperationCompleted(ByVal arg As Object)
            If (Not (Me.registrationCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent registrationCompleted(Me, New registrationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Three-string RPC operation that returns a WSResult.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="http://www.bea.com/servers/wls/webservices", ResponseNamespace:="http://www.bea" & _
            ".com/servers/wls/webservices")>  _
        Public Function removeAccount(ByVal [string] As String, ByVal string0 As String, ByVal string1 As String) As <System.Xml.Serialization.SoapElementAttribute("result")> WSResult
            ' Three elements, [string], string0 and string1, in signature order.
            Dim results() As Object = Me.Invoke("removeAccount", New Object() {[string], string0, string1})
            Return CType(results(0),WSResult)
        End Function
        
        ''' <summary>
        ''' Short form with a Nothing userState.
        ''' </summary>
        Public Overloads Sub removeAccountAsync(ByVal [string] As String, ByVal string0 As String, ByVal string1 As String)
            Me.removeAccountAsync([string], string0, string1, Nothing)
        End Sub
        
        ''' <summary>
        ''' Same lazy delegate caching as the other Async methods, keyed to
        ''' removeAccountOperationCompleted.
        ''' </summary>
        Public Overloads Sub removeAccountAsync(ByVal [string] As String, ByVal string0 As String, ByVal string1 As String, ByVal userState As Object)
            If (Me.removeAccountOperationCompleted Is Nothing) Then
                Me.removeAccountOperationCompleted = AddressOf Me.OnremoveAccountOperationCompleted
            End If
            Me.InvokeAsync("removeAccount", New Object() {[string], string0, string1}, Me.removeAccountOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises removeAccountCompleted only when a subscriber exists.
        ''' </summary>
        Private Sub OnremoveAccountOperationCompleted(ByVal arg As Object)
            If (Not (Me.removeAccountCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent removeAccountCompleted(Me, New removeAccountCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Three-string RPC operation with the same layout as removeAccount.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="http://www.bea.com/servers/wls/webservices", ResponseNamespace:="http://www.bea" & _
            ".com/servers/wls/webservices")>  _
        Public Function removeEmailAccount(ByVal [string] As String, ByVal string0 As String, ByVal string1 As String) As <System.Xml.Serialization.SoapElementAttribute("result")> WSResult
            ' The name string must match removeEmailAccount exactly, or Invoke will not find the
            ' method description.
            Dim results() As Object = Me.Invoke("removeEmailAccount", New Object() {[string], string0, string1})
            Return CType(results(0),WSResult)
        End Function
        
        ''' <summary>
        ''' Passes Nothing as userState.
        ''' </summary>
        Public Overloads Sub removeEmailAccountAsync(ByVal [string] As String, ByVal string0 As String, ByVal string1 As String)
            Me.removeEmailAccountAsync([string], string0, string1, Nothing)
        End Sub
        
        ''' <summary>
        ''' Builds the completion delegate once and then starts the call.
        ''' </summary>
        Public Overloads Sub removeEmailAccountAsync(ByVal [string] As String, ByVal string0 As String, ByVal string1 As String, ByVal userState As Object)
            If (Me.removeEmailAccountOperationCompleted Is Nothing) Then
                Me.removeEmailAccountOperationCompleted = AddressOf Me.OnremoveEmailAccountOperationCompleted
            End If
            Me.InvokeAsync("removeEmailAccount", New Object() {[string], string0, string1}, Me.removeEmailAccountOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises removeEmailAccountCompleted with the wrapped completion data.
        ''' </summary>
        Private Sub OnremoveEmailAccountOperationCompleted(ByVal arg As Object)
            If (Not (Me.removeEmailAccountCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent removeEmailAccountCompleted(Me, New removeEmailAccountCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Three-string RPC operation that returns a WSResult.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="http://www.bea.com/servers/wls/webservices", ResponseNamespace:="http://www.bea" & _
            ".com/servers/wls/webservices")>  _
        Public Function removeOpenWaveAccount(ByVal [string] As String, ByVal string0 As String, ByVal string1 As String) As <System.Xml.Serialization.SoapElementAttribute("result")> WSResult
            ' Three elements in declaration order; the result is the first returned element.
            Dim results() As Object = Me.Invoke("removeOpenWaveAccount", New Object() {[string], string0, string1})
            Return CType(results(0),WSResult)
        End Function
        
        ''' <summary>
        ''' Forwards Nothing for userState.
        ''' </summary>
        Public Overloads Sub removeOpenWaveAccountAsync(ByVal [string] As String, ByVal string0 As String, ByVal string1 As String)
            Me.removeOpenWaveAccountAsync([string], string0, string1, Nothing)
        End Sub
        
        ''' <summary>
        ''' Lazily caches the delegate, then queues removeOpenWaveAccount.
        ''' </summary>
        Public Overloads Sub removeOpenWaveAccountAsync(ByVal [string] As String, ByVal string0 As String, ByVal string1 As String, ByVal userState As Object)
            If (Me.removeOpenWaveAccountOperationCompleted Is Nothing) Then
                Me.removeOpenWaveAccountOperationCompleted = AddressOf Me.OnremoveOpenWaveAccountOperationCompleted
            End If
            Me.InvokeAsync("removeOpenWaveAccount", New Object() {[string], string0, string1}, Me.removeOpenWaveAccountOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises removeOpenWaveAccountCompleted when a handler is attached.
        ''' </summary>
        Private Sub OnremoveOpenWaveAccountOperationCompleted(ByVal arg As Object)
            If (Not (Me.removeOpenWaveAccountCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent removeOpenWaveAccountCompleted(Me, New removeOpenWaveAccountCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="http://www.bea.com/servers/wls/webservices", ResponseNamespace:="http://www.bea" & _
            ".com/servers/wls/webservices")>  _
        Public Function removeWebspace(ByVal updateWebspaceInfo As UpdateWebspaceInfo) As <System.Xml.Serialization.SoapElementAttribute("result")> WSResult
            ' A single-element array holding updateWebspaceInfo.
            Dim results() As Object = Me.Invoke("removeWebspace", New Object() {updateWebspaceInfo})
            Return CType(results(0),WSResult)
        End Function
        
        ''' <summary>
        ''' Short form with a Nothing userState.
        ''' </summary>
        Public Overloads Sub removeWebspaceAsync(ByVal updateWebspaceInfo As UpdateWebspaceInfo)
            Me.removeWebspaceAsync(updateWebspaceInfo, Nothing)
        End Sub
        
        ''' <summary>
        ''' Caches OnremoveWebspaceOperationCompleted on first use and queues the request.
        ''' </summary>
        Public Overloads Sub removeWebspaceAsync(ByVal updateWebspaceInfo As UpdateWebspaceInfo, ByVal userState As Object)
            If (Me.removeWebspaceOperationCompleted Is Nothing) Then
                Me.removeWebspaceOperationCompleted = AddressOf Me.OnremoveWebspaceOperationCompleted
            End If
            Me.InvokeAsync("removeWebspace", New Object() {updateWebspaceInfo}, Me.removeWebspaceOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises removeWebspaceCompleted with a fresh args object for each completion.
        ''' </summary>
        Private Sub OnremoveWebspaceOperationCompleted(ByVal arg As Object)
            If (Not (Me.removeWebspaceCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent removeWebspaceCompleted(Me, New removeWebspaceCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Three-string RPC operation that returns a WSResult.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="http://www.bea.com/servers/wls/webservices", ResponseNamespace:="http://www.bea" & _
            ".com/servers/wls/webservices")>  _
        Public Function resetModem(ByVal [string] As String, ByVal string0 As String, ByVal string1 As String) As <System.Xml.Serialization.SoapElementAttribute("result")> WSResult
            ' Three elements: [string] at index 0, string0 at index 1 and string1 at index 2.
            Dim results() As Object = Me.Invoke("resetModem", New Object() {[string], string0, string1})
            Return CType(results(0),WSResult)
        End Function
        
        ''' <summary>
        ''' Passes Nothing as the userState.
        ''' </summary>
        Public Overloads Sub resetModemAsync(ByVal [string] As String, ByVal string0 As String, ByVal string1 As String)
            Me.resetModemAsync([string], string0, string1, Nothing)
        End Sub
        
        ''' <summary>
        ''' Same lazy delegate caching, then a non-blocking InvokeAsync for resetModem.
        ''' </summary>
        Public Overloads Sub resetModemAsync(ByVal [string] As String, ByVal string0 As String, ByVal string1 As String, ByVal userState As Object)
            If (Me.resetModemOperationCompleted Is Nothing) Then
                Me.resetModemOperationCompleted = AddressOf Me.OnresetModemOperationCompleted
            End If
            Me.InvokeAsync("resetModem", New Object() {[string], string0, string1}, Me.resetModemOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises resetModemCompleted, and only when a subscriber exists.
        ''' </summary>
        Private Sub OnresetModemOperationCompleted(ByVal arg As Object)
            If (Not (Me.resetModemCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent resetModemCompleted(Me, New resetModemCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Five-string RPC operation that returns a WSResult.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="http://www.bea.com/servers/wls/webservices", ResponseNamespace:="http://www.bea" & _
            ".com/servers/wls/webservices")>  _
        Public Function securityKeyChanges(ByVal [string] As String, ByVal string0 As String, ByVal string1 As String, ByVal string2 As String, ByVal string3 As String) As <System.Xml.Serialization.SoapElementAttribute("result")> WSResult
            ' Five elements in signature order; a change to the signature needs the same change
            ' here.
            Dim results() As Object = Me.Invoke("securityKeyChanges", New Object() {[string], string0, string1, string2, string3})
            Return CType(results(0),WSResult)
        End Function
        
        ''' <summary>
        ''' Forwards Nothing as userState.
        ''' </summary>
        Public Overloads Sub securityKeyChangesAsync(ByVal [string] As String, ByVal string0 As String, ByVal string1 As String, ByVal string2 As String, ByVal string3 As String)
            Me.securityKeyChangesAsync([string], string0, string1, string2, string3, Nothing)
        End Sub
        
        ''' <summary>
        ''' Creates the securityKeyChanges callback once per instance and reuses it afterwards.
        ''' </summary>
        Public Overloads Sub securityKeyChangesAsync(ByVal [string] As String, ByVal string0 As String, ByVal string1 As String, ByVal string2 As String, ByVal string3 As String, ByVal userState As Object)
            If (Me.securityKeyChangesOperationCompleted Is Nothing) Then
                Me.securityKeyChangesOperationCompleted = AddressOf Me.OnsecurityKeyChangesOperationCompleted
            End If
            Me.InvokeAsync("securityKeyChanges", New Object() {[string], string0, string1, string2, string3}, Me.securityKeyChangesOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises securityKeyChangesCompleted with the wrapped results.
        ''' </summary>
        Private Sub OnsecurityKeyChangesOperationCompleted(ByVal arg As Object)
            If (Not (Me.securityKeyChangesCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent securityKeyChangesCompleted(Me, New securityKeyChangesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Four-string RPC operation with the same layout as mergeAccounts.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="http://www.bea.com/servers/wls/webservices", ResponseNamespace:="http://www.bea" & _
            ".com/servers/wls/webservices")>  _
        Public Function swapModem(ByVal [string] As String, ByVal string0 As String, ByVal string1 As String, ByVal string2 As String) As <System.Xml.Serialization.SoapElementAttribute("result")> WSResult
            ' Four elements, [string] through string2, in declaration order.
            Dim results() As Object = Me.Invoke("swapModem", New Object() {[string], string0, string1, string2})
            Return CType(results(0),WSResult)
        End Function
        
        ''' <summary>
        ''' Short form that supplies Nothing for userState.
        ''' </summary>
        Public Overloads Sub swapModemAsync(ByVal [string] As String, ByVal string0 As String, ByVal string1 As String, ByVal string2 As String)
            Me.swapModemAsync([string], string0, string1, string2, Nothing)
        End Sub
        
        ''' <summary>
        ''' Lazily stores OnswapModemOperationCompleted and hands it to InvokeAsync.
        ''' </summary>
        Public Overloads Sub swapModemAsync(ByVal [string] As String, ByVal string0 As String, ByVal string1 As String, ByVal string2 As String, ByVal userState As Object)
            If (Me.swapModemOperationCompleted Is Nothing) Then
                Me.swapModemOperationCompleted = AddressOf Me.OnswapModemOperationCompleted
            End If
            Me.InvokeAsync("swapModem", New Object() {[string], string0, string1, string2}, Me.swapModemOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler for swapModem, using the same guard-then-raise pattern as every
        ''' handler above.
        ''' </summary>
        Private Sub OnswapModemOperationCompleted(ByVal arg As Object)
            If (Not (Me.swapModemCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The typed args carry Results straight through, so reading a result after a
                ' failed call depends on how swapModemCompletedEventArgs treats Error.
                RaiseEvent swapModemCompleted(Me, New swapModemCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
    End Class
    
End Namespace
