' Wraps a set of remote SOAP operations that change, create and delete account records, giving
' most operations both a blocking call and an event-based non-blocking call. A blocking call hands
' its arguments to Invoke, which serializes them as an RPC-encoded request, waits for the reply
' and returns the decoded values, of which the first is cast to WSResult. A non-blocking call
' caches one completion delegate per operation in a field on first use, then passes the operation
' name, the argument array, that delegate and the caller's state to InvokeAsync. When the reply
' arrives, the cached delegate runs the matching On...Completed method, which repackages the
' outcome into a typed event argument and raises the operation's Completed event only if a handler
' is attached. Each operation name string must match a method of this class that carries the SOAP
' attributes, because the protocol looks up serialization details by that name.
Option Strict Off
Option Explicit On

Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace WSMemberServices
    
    Partial Public Class WSInterfaces
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        '''<remarks/>
        Public Overloads Sub changeEmailPasswordAsync(ByVal createEmailInfo As CreateEmailInfo, ByVal userState As Object)
            ' The delegate is created only on the first async changeEmailPassword call and kept in
            ' the field, so later calls reuse one delegate instead of allocating a new one each
            ' time.
            If (Me.changeEmailPasswordOperationCompleted Is Nothing) Then
                Me.changeEmailPasswordOperationCompleted = AddressOf Me.OnchangeEmailPasswordOperationCompleted
            End If
            ' The name passed is that of the synchronous changeEmailPassword method, not this one,
            ' because InvokeAsync reads the RPC serialization settings from that method's
            ' attributes; userState travels unchanged to the completed event so concurrent calls
            ' can be told apart.
            Me.InvokeAsync("changeEmailPassword", New Object() {createEmailInfo}, Me.changeEmailPasswordOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs as the completion callback for changeEmailPassword after a reply, a fault or a
        ''' cancellation, posted through the synchronization context that was current when the call
        ''' started, so in a UI application it runs on the starting thread.
        ''' </summary>
        Private Sub OnchangeEmailPasswordOperationCompleted(ByVal arg As Object)
            ' The check reads the event's backing delegate; with no handler attached the outcome,
            ' including any error, is dropped, so callers must subscribe to
            ' changeEmailPasswordCompleted before starting the call.
            If (Not (Me.changeEmailPasswordCompletedEvent) Is Nothing) Then
                ' The callback signature only offers Object, so the completion data is recovered
                ' by a cast that throws InvalidCastException if anything other than
                ' InvokeCompletedEventArgs arrives.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Failures are not thrown here: Error and Cancelled are copied next to Results, so
                ' a handler must check them before it reads the result.
                RaiseEvent changeEmailPasswordCompleted(Me, New changeEmailPasswordCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="http://www.bea.com/servers/wls/webservices", ResponseNamespace:="http://www.bea.com/servers/wls/webservices")>  _
        Public Function changeFQDN(ByVal [string] As String, ByVal string0 As String, ByVal string1 As String, ByVal string2 As String) As <System.Xml.Serialization.SoapElementAttribute("result")> WSResult
            ' Invoke blocks until the reply arrives and throws on a SOAP fault or transport
            ' failure; the four strings go out by position in the order [string], string0,
            ' string1, string2, so swapping two arguments sends each value to the wrong remote
            ' parameter.
            Dim results() As Object = Me.Invoke("changeFQDN", New Object() {[string], string0, string1, string2})
            ' Slot 0 of the returned array holds the operation's return value, decoded from the
            ' element named result; CType gives Nothing if that slot is Nothing and throws
            ' InvalidCastException if it holds another type.
            Return CType(results(0),WSResult)
        End Function
        
        '''<remarks/>
        Public Overloads Sub changeFQDNAsync(ByVal [string] As String, ByVal string0 As String, ByVal string1 As String, ByVal string2 As String)
            ' Passes Nothing as userState, so the completed event cannot tell this call apart from
            ' other changeFQDN calls running on the same instance.
            Me.changeFQDNAsync([string], string0, string1, string2, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub changeFQDNAsync(ByVal [string] As String, ByVal string0 As String, ByVal string1 As String, ByVal string2 As String, ByVal userState As Object)
            ' A Nothing field only means changeFQDN has not yet been started asynchronously on
            ' this instance; the first call fills it and later calls reuse it.
            If (Me.changeFQDNOperationCompleted Is Nothing) Then
                Me.changeFQDNOperationCompleted = AddressOf Me.OnchangeFQDNOperationCompleted
            End If
            ' The array must match the blocking changeFQDN signature in count and order, four
            ' strings, because the serializer pairs array entries with that method's parameters by
            ' position.
            Me.InvokeAsync("changeFQDN", New Object() {[string], string0, string1, string2}, Me.changeFQDNOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Called once per finished changeFQDN request, whether it succeeded, failed or was
        ''' cancelled.
        ''' </summary>
        Private Sub OnchangeFQDNOperationCompleted(ByVal arg As Object)
            ' Skips all work when no handler is attached to changeFQDNCompleted, so an unobserved
            ' call leaves no trace of its result or error.
            If (Not (Me.changeFQDNCompletedEvent) Is Nothing) Then
                ' The cast relies on InvokeAsync always supplying InvokeCompletedEventArgs to the
                ' callback it was given.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results is passed on as the raw object array; the typed
                ' changeFQDNCompletedEventArgs is what exposes it to handlers, together with the
                ' error, cancel flag and original userState.
                RaiseEvent changeFQDNCompleted(Me, New changeFQDNCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="http://www.bea.com/servers/wls/webservices", ResponseNamespace:="http://www.bea.com/servers/wls/webservices")>  _
        Public Function changeMSContactEmail(ByVal memberService As MemberService) As <System.Xml.Serialization.SoapElementAttribute("result")> WSResult
            ' The whole MemberService object is sent as the single RPC parameter; the serializer
            ' walks its public members to build the request body.
            Dim results() As Object = Me.Invoke("changeMSContactEmail", New Object() {memberService})
            ' A reply without a result value leaves slot 0 as Nothing, so callers should be ready
            ' for a Nothing WSResult rather than an exception.
            Return CType(results(0),WSResult)
        End Function
        
        '''<remarks/>
        Public Overloads Sub changeMSContactEmailAsync(ByVal memberService As MemberService)
            ' Convenience overload that starts changeMSContactEmail with no caller state.
            Me.changeMSContactEmailAsync(memberService, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub changeMSContactEmailAsync(ByVal memberService As MemberService, ByVal userState As Object)
            ' The delegate field is read and written without locking; when two threads make their
            ' first call at once, each may create a delegate, and either one works because both
            ' point at the same handler.
            If (Me.changeMSContactEmailOperationCompleted Is Nothing) Then
                Me.changeMSContactEmailOperationCompleted = AddressOf Me.OnchangeMSContactEmailOperationCompleted
            End If
            ' Uses the operation name changeMSContactEmail so the request is shaped by the
            ' attributes on the blocking method of that name.
            Me.InvokeAsync("changeMSContactEmail", New Object() {memberService}, Me.changeMSContactEmailOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Turns the untyped completion data for changeMSContactEmail into its typed event.
        ''' </summary>
        Private Sub OnchangeMSContactEmailOperationCompleted(ByVal arg As Object)
            ' Only an attached handler causes the event to be raised; attach it before the call,
            ' because a handler attached after completion will not see this outcome.
            If (Not (Me.changeMSContactEmailCompletedEvent) Is Nothing) Then
                ' The completion data is cast back from Object before its parts are read.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The handler runs synchronously inside this method, so a slow handler delays the
                ' thread that delivered the completion.
                RaiseEvent changeMSContactEmailCompleted(Me, New changeMSContactEmailCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="http://www.bea.com/servers/wls/webservices", ResponseNamespace:="http://www.bea.com/servers/wls/webservices")>  _
        Public Function changeMSLogin(ByVal memberService As MemberService) As <System.Xml.Serialization.SoapElementAttribute("result")> WSResult
            ' Sends the MemberService as the only argument of changeMSLogin and waits for the
            ' reply on the calling thread.
            Dim results() As Object = Me.Invoke("changeMSLogin", New Object() {memberService})
            ' The first element is the decoded result; any extra elements would be out values,
            ' which this operation does not use.
            Return CType(results(0),WSResult)
        End Function
        
        '''<remarks/>
        Public Overloads Sub changeMSLoginAsync(ByVal memberService As MemberService)
            ' Starts changeMSLogin asynchronously with Nothing as the state handed back to the
            ' handler.
            Me.changeMSLoginAsync(memberService, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub changeMSLoginAsync(ByVal memberService As MemberService, ByVal userState As Object)
            ' Lazily binds the changeMSLogin completion handler the first time an async call is
            ' made.
            If (Me.changeMSLoginOperationCompleted Is Nothing) Then
                Me.changeMSLoginOperationCompleted = AddressOf Me.OnchangeMSLoginOperationCompleted
            End If
            ' Returns at once; the outcome is reported later only through the
            ' changeMSLoginCompleted event.
            Me.InvokeAsync("changeMSLogin", New Object() {memberService}, Me.changeMSLoginOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Relays the changeMSLogin outcome to subscribers of its Completed event.
        ''' </summary>
        Private Sub OnchangeMSLoginOperationCompleted(ByVal arg As Object)
            ' No subscriber means the reply is discarded without raising anything.
            If (Not (Me.changeMSLoginCompletedEvent) Is Nothing) Then
                ' The cast recovers the results, error, cancel flag and state packed by
                ' InvokeAsync.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' A handler that reads the result while Error is set should expect an exception
                ' from the typed args, so checking Error first is the safe order.
                RaiseEvent changeMSLoginCompleted(Me, New changeMSLoginCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="http://www.bea.com/servers/wls/webservices", ResponseNamespace:="http://www.bea.com/servers/wls/webservices")>  _
        Public Function changeMSPassword(ByVal memberService As MemberService) As <System.Xml.Serialization.SoapElementAttribute("result")> WSResult
            ' changeMSPassword carries the same MemberService shape as the other MS operations;
            ' what the remote side changes depends only on the operation name sent.
            Dim results() As Object = Me.Invoke("changeMSPassword", New Object() {memberService})
            ' Returns the WSResult from slot 0, or Nothing when the reply carried none.
            Return CType(results(0),WSResult)
        End Function
        
        '''<remarks/>
        Public Overloads Sub changeMSPasswordAsync(ByVal memberService As MemberService)
            ' Forwards to the stateful overload with Nothing as the state.
            Me.changeMSPasswordAsync(memberService, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub changeMSPasswordAsync(ByVal memberService As MemberService, ByVal userState As Object)
            ' The cached delegate is specific to changeMSPassword; each operation keeps its own
            ' field, so operations do not share callbacks.
            If (Me.changeMSPasswordOperationCompleted Is Nothing) Then
                Me.changeMSPasswordOperationCompleted = AddressOf Me.OnchangeMSPasswordOperationCompleted
            End If
            ' The argument array has one entry, matching the single parameter of the blocking
            ' changeMSPassword.
            Me.InvokeAsync("changeMSPassword", New Object() {memberService}, Me.changeMSPasswordOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Called on completion of every async changeMSPassword request on this instance.
        ''' </summary>
        Private Sub OnchangeMSPasswordOperationCompleted(ByVal arg As Object)
            ' Raising is skipped entirely when changeMSPasswordCompleted has no handlers.
            If (Not (Me.changeMSPasswordCompletedEvent) Is Nothing) Then
                ' The incoming Object is cast to recover what InvokeAsync collected.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Copies the four pieces of the outcome into the typed args; no work is done on
                ' the result itself here.
                RaiseEvent changeMSPasswordCompleted(Me, New changeMSPasswordCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="http://www.bea.com/servers/wls/webservices", ResponseNamespace:="http://www.bea.com/servers/wls/webservices")>  _
        Public Function changeMSSecurityQA(ByVal memberService As MemberService) As <System.Xml.Serialization.SoapElementAttribute("result")> WSResult
            ' Blocking call for changeMSSecurityQA; the SOAP request uses RPC encoding with the
            ' request and response namespaces set in the method attribute.
            Dim results() As Object = Me.Invoke("changeMSSecurityQA", New Object() {memberService})
            ' The cast from Object to WSResult is the only type check made on the reply.
            Return CType(results(0),WSResult)
        End Function
        
        '''<remarks/>
        Public Overloads Sub changeMSSecurityQAAsync(ByVal memberService As MemberService)
            ' Starts changeMSSecurityQA without caller state.
            Me.changeMSSecurityQAAsync(memberService, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub changeMSSecurityQAAsync(ByVal memberService As MemberService, ByVal userState As Object)
            ' First async use stores the handler delegate; the field is never cleared afterwards
            ' in this code.
            If (Me.changeMSSecurityQAOperationCompleted Is Nothing) Then
                Me.changeMSSecurityQAOperationCompleted = AddressOf Me.OnchangeMSSecurityQAOperationCompleted
            End If
            ' Arguments, callback and state are handed to the base class, which sends the request
            ' and later calls the callback.
            Me.InvokeAsync("changeMSSecurityQA", New Object() {memberService}, Me.changeMSSecurityQAOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion relay for changeMSSecurityQA.
        ''' </summary>
        Private Sub OnchangeMSSecurityQAOperationCompleted(ByVal arg As Object)
            ' Without a subscriber nothing happens, so errors from this call go unnoticed.
            If (Not (Me.changeMSSecurityQACompletedEvent) Is Nothing) Then
                ' The callback argument is cast back to the completion data type.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The event sender is this proxy instance, letting one handler serve several
                ' proxies.
                RaiseEvent changeMSSecurityQACompleted(Me, New changeMSSecurityQACompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="http://www.bea.com/servers/wls/webservices", ResponseNamespace:="http://www.bea.com/servers/wls/webservices")>  _
        Public Function changeWebspacePassword(ByVal updateWebspaceInfo As UpdateWebspaceInfo) As <System.Xml.Serialization.SoapElementAttribute("result")> WSResult
            ' The whole UpdateWebspaceInfo object is the one RPC argument; its members are
            ' serialized according to that type's own definition.
            Dim results() As Object = Me.Invoke("changeWebspacePassword", New Object() {updateWebspaceInfo})
            ' A missing result yields Nothing; a result of another type throws
            ' InvalidCastException here.
            Return CType(results(0),WSResult)
        End Function
        
        '''<remarks/>
        Public Overloads Sub changeWebspacePasswordAsync(ByVal updateWebspaceInfo As UpdateWebspaceInfo)
            ' Overload without state that forwards Nothing.
            Me.changeWebspacePasswordAsync(updateWebspaceInfo, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub changeWebspacePasswordAsync(ByVal updateWebspaceInfo As UpdateWebspaceInfo, ByVal userState As Object)
            ' The handler delegate is built once and cached for changeWebspacePassword.
            If (Me.changeWebspacePasswordOperationCompleted Is Nothing) Then
                Me.changeWebspacePasswordOperationCompleted = AddressOf Me.OnchangeWebspacePasswordOperationCompleted
            End If
            ' The operation name must stay equal to the blocking method's name, or the base class
            ' cannot find the serialization settings for the call.
            Me.InvokeAsync("changeWebspacePassword", New Object() {updateWebspaceInfo}, Me.changeWebspacePasswordOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Delivers the changeWebspacePassword outcome to event handlers.
        ''' </summary>
        Private Sub OnchangeWebspacePasswordOperationCompleted(ByVal arg As Object)
            ' Skips raising when no handler is attached.
            If (Not (Me.changeWebspacePasswordCompletedEvent) Is Nothing) Then
                ' Recovers the typed completion data from the Object parameter.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Error and Cancelled travel with the results, so handlers decide how to react to
                ' failure.
                RaiseEvent changeWebspacePasswordCompleted(Me, New changeWebspacePasswordCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="http://www.bea.com/servers/wls/webservices", ResponseNamespace:="http://www.bea.com/servers/wls/webservices")>  _
        Public Function createCustomer(ByVal createCustomerInfo As CreateCustomerInfo) As <System.Xml.Serialization.SoapElementAttribute("result")> WSResult
            ' Sends a CreateCustomerInfo as the single RPC parameter and blocks until the reply.
            Dim results() As Object = Me.Invoke("createCustomer", New Object() {createCustomerInfo})
            ' Slot 0 is the only value read from the reply.
            Return CType(results(0),WSResult)
        End Function
        
        '''<remarks/>
        Public Overloads Sub createCustomerAsync(ByVal createCustomerInfo As CreateCustomerInfo)
            ' Starts createCustomer asynchronously with Nothing for userState.
            Me.createCustomerAsync(createCustomerInfo, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub createCustomerAsync(ByVal createCustomerInfo As CreateCustomerInfo, ByVal userState As Object)
            ' Caches the createCustomer completion delegate on first use.
            If (Me.createCustomerOperationCompleted Is Nothing) Then
                Me.createCustomerOperationCompleted = AddressOf Me.OncreateCustomerOperationCompleted
            End If
            ' The one-element array mirrors the blocking createCustomer parameter list.
            Me.InvokeAsync("createCustomer", New Object() {createCustomerInfo}, Me.createCustomerOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises createCustomerCompleted from the untyped completion data.
        ''' </summary>
        Private Sub OncreateCustomerOperationCompleted(ByVal arg As Object)
            ' Without subscribers the created customer's result is never seen.
            If (Not (Me.createCustomerCompletedEvent) Is Nothing) Then
                ' The callback argument is cast to the completion data type.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The state given to createCustomerAsync comes back as UserState for matching
                ' replies to requests.
                RaiseEvent createCustomerCompleted(Me, New createCustomerCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="http://www.bea.com/servers/wls/webservices", ResponseNamespace:="http://www.bea.com/servers/wls/webservices")>  _
        Public Function createEmail(ByVal createEmailInfo As CreateEmailInfo) As <System.Xml.Serialization.SoapElementAttribute("result")> WSResult
            ' Sends a CreateEmailInfo, the same type that changeEmailPasswordAsync sends, as the
            ' single argument.
            Dim results() As Object = Me.Invoke("createEmail", New Object() {createEmailInfo})
            ' The WSResult is taken from the first returned value.
            Return CType(results(0),WSResult)
        End Function
        
        '''<remarks/>
        Public Overloads Sub createEmailAsync(ByVal createEmailInfo As CreateEmailInfo)
            ' Forwards to the stateful overload with Nothing.
            Me.createEmailAsync(createEmailInfo, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub createEmailAsync(ByVal createEmailInfo As CreateEmailInfo, ByVal userState As Object)
            ' Lazily caches the createEmail completion delegate.
            If (Me.createEmailOperationCompleted Is Nothing) Then
                Me.createEmailOperationCompleted = AddressOf Me.OncreateEmailOperationCompleted
            End If
            ' The request uses the createEmail operation name and its single argument.
            Me.InvokeAsync("createEmail", New Object() {createEmailInfo}, Me.createEmailOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Relay for createEmail completions.
        ''' </summary>
        Private Sub OncreateEmailOperationCompleted(ByVal arg As Object)
            ' Stops when no handler listens to createEmailCompleted.
            If (Not (Me.createEmailCompletedEvent) Is Nothing) Then
                ' The cast recovers what InvokeAsync gathered for this call.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Builds the typed args from results, error, cancel flag and state, in that order.
                RaiseEvent createEmailCompleted(Me, New createEmailCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="http://www.bea.com/servers/wls/webservices", ResponseNamespace:="http://www.bea.com/servers/wls/webservices")>  _
        Public Function createMemberService(ByVal memberService As MemberService) As <System.Xml.Serialization.SoapElementAttribute("result")> WSResult
            ' Sends the MemberService for creation; the same type is used by the changeMS
            ' operations.
            Dim results() As Object = Me.Invoke("createMemberService", New Object() {memberService})
            ' Returns the decoded result or Nothing.
            Return CType(results(0),WSResult)
        End Function
        
        '''<remarks/>
        Public Overloads Sub createMemberServiceAsync(ByVal memberService As MemberService)
            ' Starts createMemberService with no caller state.
            Me.createMemberServiceAsync(memberService, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub createMemberServiceAsync(ByVal memberService As MemberService, ByVal userState As Object)
            ' Creates the completion delegate only when the field is still Nothing.
            If (Me.createMemberServiceOperationCompleted Is Nothing) Then
                Me.createMemberServiceOperationCompleted = AddressOf Me.OncreateMemberServiceOperationCompleted
            End If
            ' Passes the single MemberService argument and the cached callback.
            Me.InvokeAsync("createMemberService", New Object() {memberService}, Me.createMemberServiceOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Relay for createMemberService completions.
        ''' </summary>
        Private Sub OncreateMemberServiceOperationCompleted(ByVal arg As Object)
            ' No handler means no event and no visible outcome.
            If (Not (Me.createMemberServiceCompletedEvent) Is Nothing) Then
                ' Casts the callback argument back to its concrete type.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The typed args carry the raw results for the handler to read.
                RaiseEvent createMemberServiceCompleted(Me, New createMemberServiceCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="http://www.bea.com/servers/wls/webservices", ResponseNamespace:="http://www.bea.com/servers/wls/webservices")>  _
        Public Function createPackage(ByVal [string] As String, ByVal string0 As String, ByVal string1 As String, ByVal string2 As String, ByVal string3 As String) As <System.Xml.Serialization.SoapElementAttribute("result")> WSResult
            ' Five strings are sent in order [string], string0 through string3, an array of length
            ' five indexed 0 to 4; the count must match the blocking method's five parameters.
            Dim results() As Object = Me.Invoke("createPackage", New Object() {[string], string0, string1, string2, string3})
            ' Only slot 0 of the reply is read, whatever the request's length.
            Return CType(results(0),WSResult)
        End Function
        
        '''<remarks/>
        Public Overloads Sub createPackageAsync(ByVal [string] As String, ByVal string0 As String, ByVal string1 As String, ByVal string2 As String, ByVal string3 As String)
            ' Forwards the five strings plus Nothing as the state.
            Me.createPackageAsync([string], string0, string1, string2, string3, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub createPackageAsync(ByVal [string] As String, ByVal string0 As String, ByVal string1 As String, ByVal string2 As String, ByVal string3 As String, ByVal userState As Object)
            ' Caches the createPackage completion delegate on first use.
            If (Me.createPackageOperationCompleted Is Nothing) Then
                Me.createPackageOperationCompleted = AddressOf Me.OncreatePackageOperationCompleted
            End If
            ' Builds the same five-entry array as the blocking createPackage, in the same order.
            Me.InvokeAsync("createPackage", New Object() {[string], string0, string1, string2, string3}, Me.createPackageOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Relay for createPackage completions.
        ''' </summary>
        Private Sub OncreatePackageOperationCompleted(ByVal arg As Object)
            ' Skips raising when createPackageCompleted has no handler.
            If (Not (Me.createPackageCompletedEvent) Is Nothing) Then
                ' Recovers the completion data from the Object parameter.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Handlers get the outcome together with the state passed to createPackageAsync.
                RaiseEvent createPackageCompleted(Me, New createPackageCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="http://www.bea.com/servers/wls/webservices", ResponseNamespace:="http://www.bea.com/servers/wls/webservices")>  _
        Public Function createWebspace(ByVal createWebspaceInfo As CreateWebspaceInfo) As <System.Xml.Serialization.SoapElementAttribute("result")> WSResult
            ' Sends a CreateWebspaceInfo as the single RPC argument and waits.
            Dim results() As Object = Me.Invoke("createWebspace", New Object() {createWebspaceInfo})
            ' The result from slot 0 is cast to WSResult.
            Return CType(results(0),WSResult)
        End Function
        
        '''<remarks/>
        Public Overloads Sub createWebspaceAsync(ByVal createWebspaceInfo As CreateWebspaceInfo)
            ' Starts createWebspace with no caller state.
            Me.createWebspaceAsync(createWebspaceInfo, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub createWebspaceAsync(ByVal createWebspaceInfo As CreateWebspaceInfo, ByVal userState As Object)
            ' First async call stores the handler delegate for createWebspace.
            If (Me.createWebspaceOperationCompleted Is Nothing) Then
                Me.createWebspaceOperationCompleted = AddressOf Me.OncreateWebspaceOperationCompleted
            End If
            ' Sends the one-element argument array under the createWebspace name.
            Me.InvokeAsync("createWebspace", New Object() {createWebspaceInfo}, Me.createWebspaceOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Relay for createWebspace completions.
        ''' </summary>
        Private Sub OncreateWebspaceOperationCompleted(ByVal arg As Object)
            ' Nothing is raised when createWebspaceCompleted has no handler.
            If (Not (Me.createWebspaceCompletedEvent) Is Nothing) Then
                ' The cast gives access to results, error, cancel flag and state.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Errors reach handlers only through the Error property of the typed args.
                RaiseEvent createWebspaceCompleted(Me, New createWebspaceCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="http://www.bea.com/servers/wls/webservices", ResponseNamespace:="http://www.bea.com/servers/wls/webservices")>  _
        Public Function deleteModem(ByVal [string] As String, ByVal string0 As String, ByVal string1 As String) As <System.Xml.Serialization.SoapElementAttribute("result")> WSResult
            ' Three strings are sent by position: [string], string0, string1.
            Dim results() As Object = Me.Invoke("deleteModem", New Object() {[string], string0, string1})
            ' Returns the first reply value as WSResult.
            Return CType(results(0),WSResult)
        End Function
        
        '''<remarks/>
        Public Overloads Sub deleteModemAsync(ByVal [string] As String, ByVal string0 As String, ByVal string1 As String)
            ' Forwards the three strings with Nothing as the state.
            Me.deleteModemAsync([string], string0, string1, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub deleteModemAsync(ByVal [string] As String, ByVal string0 As String, ByVal string1 As String, ByVal userState As Object)
            ' Caches the deleteModem completion delegate.
            If (Me.deleteModemOperationCompleted Is Nothing) Then
                Me.deleteModemOperationCompleted = AddressOf Me.OndeleteModemOperationCompleted
            End If
            ' The three-entry array must keep the blocking deleteModem parameter order.
            Me.InvokeAsync("deleteModem", New Object() {[string], string0, string1}, Me.deleteModemOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Relay for deleteModem completions.
        ''' </summary>
        Private Sub OndeleteModemOperationCompleted(ByVal arg As Object)
            ' With no handler, the deletion outcome is not reported.
            If (Not (Me.deleteModemCompletedEvent) Is Nothing) Then
                ' Casts the callback argument to the completion data type.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Passes the outcome to deleteModemCompleted handlers with this proxy as sender.
                RaiseEvent deleteModemCompleted(Me, New deleteModemCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="http://www.bea.com/servers/wls/webservices", ResponseNamespace:="http://www.bea.com/servers/wls/webservices")>  _
        Public Function deleteSecurityKey(ByVal [string] As String, ByVal string0 As String, ByVal string1 As String, ByVal string2 As String) As <System.Xml.Serialization.SoapElementAttribute("result")> WSResult
            ' Four strings are sent in the order [string], string0, string1, string2.
            Dim results() As Object = Me.Invoke("deleteSecurityKey", New Object() {[string], string0, string1, string2})
            ' The WSResult comes from the first reply value.
            Return CType(results(0),WSResult)
        End Function
        
        '''<remarks/>
        Public Overloads Sub deleteSecurityKeyAsync(ByVal [string] As String, ByVal string0 As String, ByVal string1 As String, ByVal string2 As String)
            ' Starts deleteSecurityKey with Nothing as the state.
            Me.deleteSecurityKeyAsync([string], string0, string1, string2, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub deleteSecurityKeyAsync(ByVal [string] As String, ByVal string0 As String, ByVal string1 As String, ByVal string2 As String, ByVal userState As Object)
            ' Lazily binds the deleteSecurityKey completion handler.
            If (Me.deleteSecurityKeyOperationCompleted Is Nothing) Then
                Me.deleteSecurityKeyOperationCompleted = AddressOf Me.OndeleteSecurityKeyOperationCompleted
            End If
            ' Same four-entry array and order as the blocking call.
            Me.InvokeAsync("deleteSecurityKey", New Object() {[string], string0, string1, string2}, Me.deleteSecurityKeyOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Relay for deleteSecurityKey completions.
        ''' </summary>
        Private Sub OndeleteSecurityKeyOperationCompleted(ByVal arg As Object)
            ' Skips raising when no handler is attached.
            If (Not (Me.deleteSecurityKeyCompletedEvent) Is Nothing) Then
                ' Recovers the completion data from Object.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Handlers must check Error and Cancelled before using the result.
                RaiseEvent deleteSecurityKeyCompleted(Me, New deleteSecurityKeyCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="http://www.bea.com/servers/wls/webservices", ResponseNamespace:="http://www.bea.com/servers/wls/webservices")>  _
        Public Function deleteVoip(ByVal [string] As String, ByVal string0 As String, ByVal string1 As String) As <System.Xml.Serialization.SoapElementAttribute("result")> WSResult
            ' Sends three strings positionally for deleteVoip.
            Dim results() As Object = Me.Invoke("deleteVoip", New Object() {[string], string0, string1})
            ' Returns slot 0 cast to WSResult.
            Return CType(results(0),WSResult)
        End Function
        
        '''<remarks/>
        Public Overloads Sub deleteVoipAsync(ByVal [string] As String, ByVal string0 As String, ByVal string1 As String)
            ' Forwards with Nothing as the state.
            Me.deleteVoipAsync([string], string0, string1, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub deleteVoipAsync(ByVal [string] As String, ByVal string0 As String, ByVal string1 As String, ByVal userState As Object)
            ' Caches the deleteVoip completion delegate.
            If (Me.deleteVoipOperationCompleted Is Nothing) Then
                Me.deleteVoipOperationCompleted = AddressOf Me.OndeleteVoipOperationCompleted
            End If
            ' Three-entry array in the blocking method's order.
            Me.InvokeAsync("deleteVoip", New Object() {[string], string0, string1}, Me.deleteVoipOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Relay for deleteVoip completions.
        ''' </summary>
        Private Sub OndeleteVoipOperationCompleted(ByVal arg As Object)
            ' No handler means no event.
            If (Not (Me.deleteVoipCompletedEvent) Is Nothing) Then
                ' Casts back to the completion data type.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raises deleteVoipCompleted with the outcome and original state.
                RaiseEvent deleteVoipCompleted(Me, New deleteVoipCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="http://www.bea.com/servers/wls/webservices", ResponseNamespace:="http://www.bea.com/servers/wls/webservices")>  _
        Public Function emailCleanupUpdate(ByVal [string] As String, ByVal string0 As String, ByVal string1 As String, ByVal string2 As String, ByVal string3 As String, ByVal string4 As String, ByVal string5 As String, ByVal string6 As String) As <System.Xml.Serialization.SoapElementAttribute("result")> WSResult
            ' Eight strings are sent, [string] plus string0 through string6, so the array has
            ' indexes 0 to 7 and must match the blocking method's eight parameters in order.
            Dim results() As Object = Me.Invoke("emailCleanupUpdate", New Object() {[string], string0, string1, string2, string3, string4, string5, string6})
            ' Only the first reply value is read and cast.
            Return CType(results(0),WSResult)
        End Function
        
        '''<remarks/>
        Public Overloads Sub emailCleanupUpdateAsync(ByVal [string] As String, ByVal string0 As String, ByVal string1 As String, ByVal string2 As String, ByVal string3 As String, ByVal string4 As String, ByVal string5 As String, ByVal string6 As String)
            ' Forwards all eight strings with Nothing as the state.
            Me.emailCleanupUpdateAsync([string], string0, string1, string2, string3, string4, string5, string6, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub emailCleanupUpdateAsync(ByVal [string] As String, ByVal string0 As String, ByVal string1 As String, ByVal string2 As String, ByVal string3 As String, ByVal string4 As String, ByVal string5 As String, ByVal string6 As String, ByVal userState As Object)
            ' Binds the emailCleanupUpdate completion handler the first time an async call is
            ' made.
            If (Me.emailCleanupUpdateOperationCompleted Is Nothing) Then
                Me.emailCleanupUpdateOperationCompleted = AddressOf Me.OnemailCleanupUpdateOperationCompleted
            End If
            ' Sends the same eight-entry array as the blocking call, with the cached callback and
            ' caller state.
            Me.InvokeAsync("emailCleanupUpdate", New Object() {[string], string0, string1, string2, string3, string4, string5, string6}, Me.emailCleanupUpdateOperationCompleted, userState)
        End Sub
        
    End Class
    
End Namespace
