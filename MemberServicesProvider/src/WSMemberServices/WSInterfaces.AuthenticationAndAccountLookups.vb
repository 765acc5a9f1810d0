' Wraps a set of remote SOAP operations as strongly typed calls on WSInterfaces. Each operation
' comes in three forms: a blocking function that calls Invoke and casts the first returned
' element, a pair of Async overloads that start the same request without waiting, and a private
' handler that turns the protocol's InvokeCompletedEventArgs into an event for that operation.
' Each Async path creates its callback delegate on first use, keeps it on the instance and reuses
' it afterwards. The operation name string passed to Invoke or InvokeAsync must match the name of
' the attributed method, because the protocol looks up the SOAP mapping by that name.
Option Strict Off
Option Explicit On

Imports System
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace WSMemberServices
    
    Partial Public Class WSInterfaces
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Uses an RPC-style SOAP binding with an empty SOAPAction, and one namespace qualifies
        ''' both the request and the response elements. The value is read from the response element
        ''' named result, as the SoapElement attribute on the return type says. In RPC style the
        ''' parameter names become the part names on the wire, so renaming [string] or string0
        ''' through string2 changes the request the server receives.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="http://www.bea.com/servers/wls/webservices", ResponseNamespace:="http:"& _ 
            "//www.bea.com/servers/wls/webservices")>  _
        Public Function authenticateMsEx(ByVal [string] As String, ByVal string0 As String, ByVal string1 As String, ByVal string2 As String) As <System.Xml.Serialization.SoapElementAttribute("result")> AccountDetailInfo
            ' Blocks until the response arrives. The four arguments are sent by position in this
            ' array order, so the array must follow the parameter list exactly. A SOAP fault or a
            ' transport failure comes out as an exception from Invoke, not as a Nothing result.
            Dim results() As Object = Me.Invoke("authenticateMsEx", New Object() {[string], string0, string1, string2})
            ' Element 0 holds the deserialized return value. CType throws InvalidCastException if
            ' the response maps to a different type, and it passes a Nothing value through
            ' unchanged.
            Return CType(results(0),AccountDetailInfo)
        End Function
        
        ''' <summary>
        ''' Starts the call with no user state. Handlers of authenticateMsExCompleted therefore see
        ''' Nothing in UserState and cannot use that value to tell overlapping calls apart.
        ''' </summary>
        Public Overloads Sub authenticateMsExAsync(ByVal [string] As String, ByVal string0 As String, ByVal string1 As String, ByVal string2 As String)
            Me.authenticateMsExAsync([string], string0, string1, string2, Nothing)
        End Sub
        
        ''' <summary>
        ''' Returns at once; the outcome arrives only through the authenticateMsExCompleted event.
        ''' </summary>
        Public Overloads Sub authenticateMsExAsync(ByVal [string] As String, ByVal string0 As String, ByVal string1 As String, ByVal string2 As String, ByVal userState As Object)
            ' The delegate is built only the first time and then kept in the field, so every later
            ' async call of this operation reuses the same callback.
            If (Me.authenticateMsExOperationCompleted Is Nothing) Then
                Me.authenticateMsExOperationCompleted = AddressOf Me.OnauthenticateMsExOperationCompleted
            End If
            ' The callback runs when the exchange ends, whether it succeeded, failed or was
            ' cancelled. userState travels with the request and comes back unchanged in the
            ' completion arguments.
            Me.InvokeAsync("authenticateMsEx", New Object() {[string], string0, string1, string2}, Me.authenticateMsExOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Bridges the protocol's untyped completion callback to the typed event. arg is cast to
        ''' InvokeCompletedEventArgs, which is what InvokeAsync hands to the callback.
        ''' </summary>
        Private Sub OnauthenticateMsExOperationCompleted(ByVal arg As Object)
            ' Reads the event's hidden backing field, which Visual Basic names by adding Event to
            ' the event name. When no handler is attached, the completion is dropped and its
            ' results are never looked at.
            If (Not (Me.authenticateMsExCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results, Error, Cancelled and UserState are passed on as they are. A failed call
                ' still raises the event, with the exception carried in Error instead of being
                ' thrown here.
                RaiseEvent authenticateMsExCompleted(Me, New authenticateMsExCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Uses the same binding as the other operations. Here the request carries a single
        ''' AccountInfo, and the reply is deserialized into a fresh AccountInfo, so the caller's
        ''' argument is not updated in place.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="http://www.bea.com/servers/wls/webservices", ResponseNamespace:="http:"& _ 
            "//www.bea.com/servers/wls/webservices")>  _
        Public Function getAccountInfo(ByVal accountInfo As AccountInfo) As <System.Xml.Serialization.SoapElementAttribute("result")> AccountInfo
            ' accountInfo is not checked for Nothing here; whatever it holds goes straight to the
            ' serializer as the only part.
            Dim results() As Object = Me.Invoke("getAccountInfo", New Object() {accountInfo})
            ' The method has one return value and no ByRef parameters, so element 0 is the only
            ' meaningful entry in results.
            Return CType(results(0),AccountInfo)
        End Function
        
        ''' <summary>
        ''' Forwards to the overload below with Nothing as the user state.
        ''' </summary>
        Public Overloads Sub getAccountInfoAsync(ByVal accountInfo As AccountInfo)
            Me.getAccountInfoAsync(accountInfo, Nothing)
        End Sub
        
        Public Overloads Sub getAccountInfoAsync(ByVal accountInfo As AccountInfo, ByVal userState As Object)
            ' The callback field is created lazily, the same way as for every other operation in
            ' this class.
            If (Me.getAccountInfoOperationCompleted Is Nothing) Then
                Me.getAccountInfoOperationCompleted = AddressOf Me.OngetAccountInfoOperationCompleted
            End If
            Me.InvokeAsync("getAccountInfo", New Object() {accountInfo}, Me.getAccountInfoOperationCompleted, userState)
        End Sub
        
        Private Sub OngetAccountInfoOperationCompleted(ByVal arg As Object)
            ' With no subscribers to getAccountInfoCompleted, the completion is ignored.
            If (Not (Me.getAccountInfoCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The wrapper event args receive the raw Results array; element 0 in it
                ' corresponds to the AccountInfo returned by the synchronous form.
                RaiseEvent getAccountInfoCompleted(Me, New getAccountInfoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes three strings and returns AccountProvSystemInfo. The operation name, including its
        ''' spelling, must match the attributed method name used in the Invoke calls below.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="http://www.bea.com/servers/wls/webservices", ResponseNamespace:="http:"& _ 
            "//www.bea.com/servers/wls/webservices")>  _
        Public Function CheckForVoiceSigmatizedAccount(ByVal [string] As String, ByVal string0 As String, ByVal string1 As String) As <System.Xml.Serialization.SoapElementAttribute("result")> AccountProvSystemInfo
            ' Sends three positional arguments. The synchronous and asynchronous forms both build
            ' this array, so adding a parameter means changing both.
            Dim results() As Object = Me.Invoke("CheckForVoiceSigmatizedAccount", New Object() {[string], string0, string1})
            Return CType(results(0),AccountProvSystemInfo)
        End Function
        
        ''' <summary>
        ''' Passes Nothing as the user state, so results from concurrent calls of this operation can
        ''' only be matched by the order of events.
        ''' </summary>
        Public Overloads Sub CheckForVoiceSigmatizedAccountAsync(ByVal [string] As String, ByVal string0 As String, ByVal string1 As String)
            Me.CheckForVoiceSigmatizedAccountAsync([string], string0, string1, Nothing)
        End Sub
        
        Public Overloads Sub CheckForVoiceSigmatizedAccountAsync(ByVal [string] As String, ByVal string0 As String, ByVal string1 As String, ByVal userState As Object)
            ' Creates and caches the callback on first use; later calls skip the assignment.
            If (Me.CheckForVoiceSigmatizedAccountOperationCompleted Is Nothing) Then
                Me.CheckForVoiceSigmatizedAccountOperationCompleted = AddressOf Me.OnCheckForVoiceSigmatizedAccountOperationCompleted
            End If
            Me.InvokeAsync("CheckForVoiceSigmatizedAccount", New Object() {[string], string0, string1}, Me.CheckForVoiceSigmatizedAccountOperationCompleted, userState)
        End Sub
        
        Private Sub OnCheckForVoiceSigmatizedAccountOperationCompleted(ByVal arg As Object)
            ' The event is raised only when at least one handler is attached.
            If (Not (Me.CheckForVoiceSigmatizedAccountCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent CheckForVoiceSigmatizedAccountCompleted(Me, New CheckForVoiceSigmatizedAccountCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Has the same four-string shape as authenticateMsEx but a different operation name and
        ''' return type, AuthenticateInfo. Mixing up the two names would still compile but would
        ''' call the wrong remote operation.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="http://www.bea.com/servers/wls/webservices", ResponseNamespace:="http:"& _ 
            "//www.bea.com/servers/wls/webservices")>  _
        Public Function authenticate(ByVal [string] As String, ByVal string0 As String, ByVal string1 As String, ByVal string2 As String) As <System.Xml.Serialization.SoapElementAttribute("result")> AuthenticateInfo
            ' The string literal selects the SOAP method and must stay equal to this function's
            ' name.
            Dim results() As Object = Me.Invoke("authenticate", New Object() {[string], string0, string1, string2})
            ' The cast to AuthenticateInfo succeeds only if the response element was mapped to
            ' that type.
            Return CType(results(0),AuthenticateInfo)
        End Function
        
        Public Overloads Sub authenticateAsync(ByVal [string] As String, ByVal string0 As String, ByVal string1 As String, ByVal string2 As String)
            Me.authenticateAsync([string], string0, string1, string2, Nothing)
        End Sub
        
        ''' <summary>
        ''' Completion is reported through authenticateCompleted. userState comes back in the event
        ''' args for correlation.
        ''' </summary>
        Public Overloads Sub authenticateAsync(ByVal [string] As String, ByVal string0 As String, ByVal string1 As String, ByVal string2 As String, ByVal userState As Object)
            ' The delegate field is filled once and reused for every later call on this instance.
            If (Me.authenticateOperationCompleted Is Nothing) Then
                Me.authenticateOperationCompleted = AddressOf Me.OnauthenticateOperationCompleted
            End If
            Me.InvokeAsync("authenticate", New Object() {[string], string0, string1, string2}, Me.authenticateOperationCompleted, userState)
        End Sub
        
        Private Sub OnauthenticateOperationCompleted(ByVal arg As Object)
            ' Skips building the event arguments when nobody listens.
            If (Not (Me.authenticateCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent authenticateCompleted(Me, New authenticateCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends a CreatePackageInfo and receives a CreatePackageInfo back. The returned object is
        ''' a separate deserialized instance, not the argument.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="http://www.bea.com/servers/wls/webservices", ResponseNamespace:="http:"& _ 
            "//www.bea.com/servers/wls/webservices")>  _
        Public Function getProductCatalog(ByVal createPackageInfo As CreatePackageInfo) As <System.Xml.Serialization.SoapElementAttribute("result")> CreatePackageInfo
            ' The single argument is passed by position as the only request part.
            Dim results() As Object = Me.Invoke("getProductCatalog", New Object() {createPackageInfo})
            Return CType(results(0),CreatePackageInfo)
        End Function
        
        Public Overloads Sub getProductCatalogAsync(ByVal createPackageInfo As CreatePackageInfo)
            Me.getProductCatalogAsync(createPackageInfo, Nothing)
        End Sub
        
        ''' <summary>
        ''' Starts the catalog request without blocking; its result is delivered through
        ''' getProductCatalogCompleted.
        ''' </summary>
        Public Overloads Sub getProductCatalogAsync(ByVal createPackageInfo As CreatePackageInfo, ByVal userState As Object)
            ' Caches the completion delegate on first use.
            If (Me.getProductCatalogOperationCompleted Is Nothing) Then
                Me.getProductCatalogOperationCompleted = AddressOf Me.OngetProductCatalogOperationCompleted
            End If
            Me.InvokeAsync("getProductCatalog", New Object() {createPackageInfo}, Me.getProductCatalogOperationCompleted, userState)
        End Sub
        
        Private Sub OngetProductCatalogOperationCompleted(ByVal arg As Object)
            ' Raises the event only if it has handlers.
            If (Not (Me.getProductCatalogCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent getProductCatalogCompleted(Me, New getProductCatalogCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes four strings and returns CustomerDetailInfo. The RPC part names on the wire come
        ''' from these parameter names.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="http://www.bea.com/servers/wls/webservices", ResponseNamespace:="http:"& _ 
            "//www.bea.com/servers/wls/webservices")>  _
        Public Function authenticateEmail(ByVal [string] As String, ByVal string0 As String, ByVal string1 As String, ByVal string2 As String) As <System.Xml.Serialization.SoapElementAttribute("result")> CustomerDetailInfo
            ' Blocks for the response; faults surface as exceptions from Invoke.
            Dim results() As Object = Me.Invoke("authenticateEmail", New Object() {[string], string0, string1, string2})
            Return CType(results(0),CustomerDetailInfo)
        End Function
        
        Public Overloads Sub authenticateEmailAsync(ByVal [string] As String, ByVal string0 As String, ByVal string1 As String, ByVal string2 As String)
            Me.authenticateEmailAsync([string], string0, string1, string2, Nothing)
        End Sub
        
        ''' <summary>
        ''' This overload is the one that actually starts the request; the shorter overload forwards
        ''' to it with Nothing as the state.
        ''' </summary>
        Public Overloads Sub authenticateEmailAsync(ByVal [string] As String, ByVal string0 As String, ByVal string1 As String, ByVal string2 As String, ByVal userState As Object)
            If (Me.authenticateEmailOperationCompleted Is Nothing) Then
                Me.authenticateEmailOperationCompleted = AddressOf Me.OnauthenticateEmailOperationCompleted
            End If
            Me.InvokeAsync("authenticateEmail", New Object() {[string], string0, string1, string2}, Me.authenticateEmailOperationCompleted, userState)
        End Sub
        
        Private Sub OnauthenticateEmailOperationCompleted(ByVal arg As Object)
            ' With no subscribers, the completion and any error in it are discarded.
            If (Not (Me.authenticateEmailCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent authenticateEmailCompleted(Me, New authenticateEmailCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes three strings and returns CustomerLogInfo.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="http://www.bea.com/servers/wls/webservices", ResponseNamespace:="http:"& _ 
            "//www.bea.com/servers/wls/webservices")>  _
        Public Function getCustomerLogs(ByVal [string] As String, ByVal string0 As String, ByVal string1 As String) As <System.Xml.Serialization.SoapElementAttribute("result")> CustomerLogInfo
            ' The three arguments are sent in this array order.
            Dim results() As Object = Me.Invoke("getCustomerLogs", New Object() {[string], string0, string1})
            Return CType(results(0),CustomerLogInfo)
        End Function
        
        Public Overloads Sub getCustomerLogsAsync(ByVal [string] As String, ByVal string0 As String, ByVal string1 As String)
            Me.getCustomerLogsAsync([string], string0, string1, Nothing)
        End Sub
        
        ''' <summary>
        ''' Starts the log request asynchronously and reports through getCustomerLogsCompleted.
        ''' </summary>
        Public Overloads Sub getCustomerLogsAsync(ByVal [string] As String, ByVal string0 As String, ByVal string1 As String, ByVal userState As Object)
            ' Creates the callback delegate on the first async call only.
            If (Me.getCustomerLogsOperationCompleted Is Nothing) Then
                Me.getCustomerLogsOperationCompleted = AddressOf Me.OngetCustomerLogsOperationCompleted
            End If
            Me.InvokeAsync("getCustomerLogs", New Object() {[string], string0, string1}, Me.getCustomerLogsOperationCompleted, userState)
        End Sub
        
        Private Sub OngetCustomerLogsOperationCompleted(ByVal arg As Object)
            If (Not (Me.getCustomerLogsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Passes the outcome to handlers, including the Cancelled flag and any Error.
                RaiseEvent getCustomerLogsCompleted(Me, New getCustomerLogsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends a CustomerSearchInfo request object and returns a CustomerSearchList, so the input
        ''' and output types differ for this operation.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="http://www.bea.com/servers/wls/webservices", ResponseNamespace:="http:"& _ 
            "//www.bea.com/servers/wls/webservices")>  _
        Public Function customerSearch(ByVal customerSearchInfo As CustomerSearchInfo) As <System.Xml.Serialization.SoapElementAttribute("result")> CustomerSearchList
            ' The request object is the only part of the SOAP request.
            Dim results() As Object = Me.Invoke("customerSearch", New Object() {customerSearchInfo})
            ' Element 0 is cast to CustomerSearchList, which is the type declared by the return
            ' attribute.
            Return CType(results(0),CustomerSearchList)
        End Function
        
        Public Overloads Sub customerSearchAsync(ByVal customerSearchInfo As CustomerSearchInfo)
            Me.customerSearchAsync(customerSearchInfo, Nothing)
        End Sub
        
        ''' <summary>
        ''' Results reach callers only through customerSearchCompleted.
        ''' </summary>
        Public Overloads Sub customerSearchAsync(ByVal customerSearchInfo As CustomerSearchInfo, ByVal userState As Object)
            If (Me.customerSearchOperationCompleted Is Nothing) Then
                Me.customerSearchOperationCompleted = AddressOf Me.OncustomerSearchOperationCompleted
            End If
            Me.InvokeAsync("customerSearch", New Object() {customerSearchInfo}, Me.customerSearchOperationCompleted, userState)
        End Sub
        
        Private Sub OncustomerSearchOperationCompleted(ByVal arg As Object)
            ' Skips raising the event when no handler is attached.
            If (Not (Me.customerSearchCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent customerSearchCompleted(Me, New customerSearchCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes five strings, the largest argument list in this class, and returns
        ''' CustomerSummaryInfo.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="http://www.bea.com/servers/wls/webservices", ResponseNamespace:="http:"& _ 
            "//www.bea.com/servers/wls/webservices")>  _
        Public Function authenticateMsQA(ByVal [string] As String, ByVal string0 As String, ByVal string1 As String, ByVal string2 As String, ByVal string3 As String) As <System.Xml.Serialization.SoapElementAttribute("result")> CustomerSummaryInfo
            Dim results() As Object = Me.Invoke("authenticateMsQA", New Object() {[string], string0, string1, string2, string3})
            Return CType(results(0),CustomerSummaryInfo)
        End Function
        
        Public Overloads Sub authenticateMsQAAsync(ByVal [string] As String, ByVal string0 As String, ByVal string1 As String, ByVal string2 As String, ByVal string3 As String)
            Me.authenticateMsQAAsync([string], string0, string1, string2, string3, Nothing)
        End Sub
        
        ''' <summary>
        ''' Forwards the same five arguments plus userState to InvokeAsync.
        ''' </summary>
        Public Overloads Sub authenticateMsQAAsync(ByVal [string] As String, ByVal string0 As String, ByVal string1 As String, ByVal string2 As String, ByVal string3 As String, ByVal userState As Object)
            ' Lazily creates the completion delegate and caches it on the instance.
            If (Me.authenticateMsQAOperationCompleted Is Nothing) Then
                Me.authenticateMsQAOperationCompleted = AddressOf Me.OnauthenticateMsQAOperationCompleted
            End If
            Me.InvokeAsync("authenticateMsQA", New Object() {[string], string0, string1, string2, string3}, Me.authenticateMsQAOperationCompleted, userState)
        End Sub
        
        Private Sub OnauthenticateMsQAOperationCompleted(ByVal arg As Object)
            ' Raises authenticateMsQACompleted only when it has subscribers.
            If (Not (Me.authenticateMsQACompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent authenticateMsQACompleted(Me, New authenticateMsQACompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends an EmailFamilyInfo and returns a separate EmailFamilyInfo deserialized from the
        ''' response.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="http://www.bea.com/servers/wls/webservices", ResponseNamespace:="http:"& _ 
            "//www.bea.com/servers/wls/webservices")>  _
        Public Function getEmailFamilyInfo(ByVal emailFamilyInfo As EmailFamilyInfo) As <System.Xml.Serialization.SoapElementAttribute("result")> EmailFamilyInfo
            ' The single argument becomes the only request part.
            Dim results() As Object = Me.Invoke("getEmailFamilyInfo", New Object() {emailFamilyInfo})
            Return CType(results(0),EmailFamilyInfo)
        End Function
        
        Public Overloads Sub getEmailFamilyInfoAsync(ByVal emailFamilyInfo As EmailFamilyInfo)
            Me.getEmailFamilyInfoAsync(emailFamilyInfo, Nothing)
        End Sub
        
        ''' <summary>
        ''' Reports completion through getEmailFamilyInfoCompleted with the supplied userState.
        ''' </summary>
        Public Overloads Sub getEmailFamilyInfoAsync(ByVal emailFamilyInfo As EmailFamilyInfo, ByVal userState As Object)
            If (Me.getEmailFamilyInfoOperationCompleted Is Nothing) Then
                Me.getEmailFamilyInfoOperationCompleted = AddressOf Me.OngetEmailFamilyInfoOperationCompleted
            End If
            Me.InvokeAsync("getEmailFamilyInfo", New Object() {emailFamilyInfo}, Me.getEmailFamilyInfoOperationCompleted, userState)
        End Sub
        
        Private Sub OngetEmailFamilyInfoOperationCompleted(ByVal arg As Object)
            ' Ignores the completion when no handler is attached.
            If (Not (Me.getEmailFamilyInfoCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent getEmailFamilyInfoCompleted(Me, New getEmailFamilyInfoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Returns the same EmailPropertyInfo type as getEmailProperty and takes the same
        ''' four-string parameter list. Only the operation name string tells the two requests apart.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="http://www.bea.com/servers/wls/webservices", ResponseNamespace:="http:"& _ 
            "//www.bea.com/servers/wls/webservices")>  _
        Public Function emailCleanupSearch(ByVal [string] As String, ByVal string0 As String, ByVal string1 As String, ByVal string2 As String) As <System.Xml.Serialization.SoapElementAttribute("result")> EmailPropertyInfo
            ' The literal emailCleanupSearch picks the remote operation; using the
            ' getEmailProperty name here would still compile and would still cast correctly.
            Dim results() As Object = Me.Invoke("emailCleanupSearch", New Object() {[string], string0, string1, string2})
            Return CType(results(0),EmailPropertyInfo)
        End Function
        
        Public Overloads Sub emailCleanupSearchAsync(ByVal [string] As String, ByVal string0 As String, ByVal string1 As String, ByVal string2 As String)
            Me.emailCleanupSearchAsync([string], string0, string1, string2, Nothing)
        End Sub
        
        ''' <summary>
        ''' Starts the request asynchronously with its own callback field, separate from
        ''' getEmailProperty's.
        ''' </summary>
        Public Overloads Sub emailCleanupSearchAsync(ByVal [string] As String, ByVal string0 As String, ByVal string1 As String, ByVal string2 As String, ByVal userState As Object)
            If (Me.emailCleanupSearchOperationCompleted Is Nothing) Then
                Me.emailCleanupSearchOperationCompleted = AddressOf Me.OnemailCleanupSearchOperationCompleted
            End If
            Me.InvokeAsync("emailCleanupSearch", New Object() {[string], string0, string1, string2}, Me.emailCleanupSearchOperationCompleted, userState)
        End Sub
        
        Private Sub OnemailCleanupSearchOperationCompleted(ByVal arg As Object)
            ' Raises the event only when it has handlers.
            If (Not (Me.emailCleanupSearchCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent emailCleanupSearchCompleted(Me, New emailCleanupSearchCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Has the same signature and return type as emailCleanupSearch, so only the operation name
        ''' decides what the server runs.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="http://www.bea.com/servers/wls/webservices", ResponseNamespace:="http:"& _ 
            "//www.bea.com/servers/wls/webservices")>  _
        Public Function getEmailProperty(ByVal [string] As String, ByVal string0 As String, ByVal string1 As String, ByVal string2 As String) As <System.Xml.Serialization.SoapElementAttribute("result")> EmailPropertyInfo
            ' Sends four arguments by position under the getEmailProperty operation name.
            Dim results() As Object = Me.Invoke("getEmailProperty", New Object() {[string], string0, string1, string2})
            Return CType(results(0),EmailPropertyInfo)
        End Function
        
        Public Overloads Sub getEmailPropertyAsync(ByVal [string] As String, ByVal string0 As String, ByVal string1 As String, ByVal string2 As String)
            Me.getEmailPropertyAsync([string], string0, string1, string2, Nothing)
        End Sub
        
        ''' <summary>
        ''' Reports completion through getEmailPropertyCompleted.
        ''' </summary>
        Public Overloads Sub getEmailPropertyAsync(ByVal [string] As String, ByVal string0 As String, ByVal string1 As String, ByVal string2 As String, ByVal userState As Object)
            ' The cached callback keeps this operation's completions separate from
            ' emailCleanupSearch's.
            If (Me.getEmailPropertyOperationCompleted Is Nothing) Then
                Me.getEmailPropertyOperationCompleted = AddressOf Me.OngetEmailPropertyOperationCompleted
            End If
            Me.InvokeAsync("getEmailProperty", New Object() {[string], string0, string1, string2}, Me.getEmailPropertyOperationCompleted, userState)
        End Sub
        
        Private Sub OngetEmailPropertyOperationCompleted(ByVal arg As Object)
            If (Not (Me.getEmailPropertyCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent getEmailPropertyCompleted(Me, New getEmailPropertyCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes four strings and returns EpayLinkInfo.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="http://www.bea.com/servers/wls/webservices", ResponseNamespace:="http:"& _ 
            "//www.bea.com/servers/wls/webservices")>  _
        Public Function getEpayLink(ByVal [string] As String, ByVal string0 As String, ByVal string1 As String, ByVal string2 As String) As <System.Xml.Serialization.SoapElementAttribute("result")> EpayLinkInfo
            ' Blocks until the response is deserialized; element 0 carries the result.
            Dim results() As Object = Me.Invoke("getEpayLink", New Object() {[string], string0, string1, string2})
            Return CType(results(0),EpayLinkInfo)
        End Function
        
        Public Overloads Sub getEpayLinkAsync(ByVal [string] As String, ByVal string0 As String, ByVal string1 As String, ByVal string2 As String)
            Me.getEpayLinkAsync([string], string0, string1, string2, Nothing)
        End Sub
        
        ''' <summary>
        ''' Starts the request without blocking and reports through getEpayLinkCompleted.
        ''' </summary>
        Public Overloads Sub getEpayLinkAsync(ByVal [string] As String, ByVal string0 As String, ByVal string1 As String, ByVal string2 As String, ByVal userState As Object)
            ' Creates the delegate on the first async call and reuses it for later calls.
            If (Me.getEpayLinkOperationCompleted Is Nothing) Then
                Me.getEpayLinkOperationCompleted = AddressOf Me.OngetEpayLinkOperationCompleted
            End If
            Me.InvokeAsync("getEpayLink", New Object() {[string], string0, string1, string2}, Me.getEpayLinkOperationCompleted, userState)
        End Sub
        
        Private Sub OngetEpayLinkOperationCompleted(ByVal arg As Object)
            ' Without handlers, the completion is dropped.
            If (Not (Me.getEpayLinkCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Hands Results, Error, Cancelled and UserState to the typed event args unchanged.
                RaiseEvent getEpayLinkCompleted(Me, New getEpayLinkCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
    End Class
    
End Namespace
