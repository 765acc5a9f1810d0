' Client-side SOAP calls to a remote member-services web service: voice lines, subscriptions,
' ten-digit triggers, NPAC queries, modem and key activation, customer logs, CSR authentication
' and email account changes. Each operation has a blocking function that passes its operation name
' and a positional argument array to the base class Invoke, then casts the first returned value to
' WSResult. Each also has a pair of Async subs: the short one passes Nothing as userState to the
' long one. The long one caches a per-operation callback delegate and hands it to InvokeAsync. On
' completion the base class calls a private handler, which copies the InvokeCompletedEventArgs
' into an operation-specific args object and raises the matching Completed event, but only when a
' handler is attached.
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace WSMemberServices
    
    Partial Public Class WSInterfaces
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="http://www.bea.com/servers/wls/webservices", ResponseNamespace:="http://www.bea.com/servers/wls/webservices")>  _
        Public Function AddVoiceLineNormalVoiceMailNoMac(ByVal addVoiceLineCommonInfo As AddVoiceLineCommonInfo, ByVal arg0 As String, ByVal arg1 As String) As <System.Xml.Serialization.SoapElementAttribute("result")> WSResult
            ' Invoke finds this function's SOAP attributes by the string name, so the literal must
            ' keep matching the function's own name. The three values are sent as RPC parts in
            ' array order, and the call blocks until the response arrives. A SOAP fault or
            ' transport error is thrown as an exception rather than returned.
            Dim results() As Object = Me.Invoke("AddVoiceLineNormalVoiceMailNoMac", New Object() {addVoiceLineCommonInfo, arg0, arg1})
            ' With no ByRef parameters the response yields a single value, the part named
            ' "result", so index 0 holds it. A nil result becomes Nothing here, and a value of
            ' another type makes CType throw InvalidCastException.
            Return CType(results(0),WSResult)
        End Function
        
        '''<remarks/>
        Public Overloads Sub AddVoiceLineNormalVoiceMailNoMacAsync(ByVal addVoiceLineCommonInfo As AddVoiceLineCommonInfo, ByVal arg0 As String, ByVal arg1 As String)
            ' With Nothing as userState, the Completed event reports a Nothing UserState, so
            ' several such calls started together cannot be told apart through it.
            Me.AddVoiceLineNormalVoiceMailNoMacAsync(addVoiceLineCommonInfo, arg0, arg1, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub AddVoiceLineNormalVoiceMailNoMacAsync(ByVal addVoiceLineCommonInfo As AddVoiceLineCommonInfo, ByVal arg0 As String, ByVal arg1 As String, ByVal userState As Object)
            ' The delegate is built on the first asynchronous call only and then kept in this
            ' field, so later calls reuse the same callback.
            If (Me.AddVoiceLineNormalVoiceMailNoMacOperationCompleted Is Nothing) Then
                Me.AddVoiceLineNormalVoiceMailNoMacOperationCompleted = AddressOf Me.OnAddVoiceLineNormalVoiceMailNoMacOperationCompleted
            End If
            ' Returns at once while the request runs in the background. The base class later calls
            ' the cached callback through the synchronization context current at this call, so the
            ' Completed event is raised on that context. The operation name also locates the
            ' blocking function's attributes, which govern this call as well.
            Me.InvokeAsync("AddVoiceLineNormalVoiceMailNoMac", New Object() {addVoiceLineCommonInfo, arg0, arg1}, Me.AddVoiceLineNormalVoiceMailNoMacOperationCompleted, userState)
        End Sub
        
        Private Sub OnAddVoiceLineNormalVoiceMailNoMacOperationCompleted(ByVal arg As Object)
            ' The backing field of the event is Nothing when no handler is attached. In that case
            ' the outcome, including any error, is dropped without any notice.
            If (Not (Me.AddVoiceLineNormalVoiceMailNoMacCompletedEvent) Is Nothing) Then
                ' The object handed back by InvokeAsync carries the raw result array, any
                ' exception, the cancelled flag and the caller's userState.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Error, Cancelled and UserState are passed through unchanged, so a handler should
                ' check Error and Cancelled before using the result.
                RaiseEvent AddVoiceLineNormalVoiceMailNoMacCompleted(Me, New AddVoiceLineNormalVoiceMailNoMacCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="http://www.bea.com/servers/wls/webservices", ResponseNamespace:="http://www.bea.com/servers/wls/webservices")>  _
        Public Function BuildSubscription(ByVal subscriptionInfo As SubscriptionInfo, ByVal arg0 As String, ByVal arg1 As String) As <System.Xml.Serialization.SoapElementAttribute("result")> WSResult
            ' Sends the SubscriptionInfo first and the two strings after it. The object's public
            ' members are serialized by the SOAP encoding rules of its type, so changing that type
            ' changes the request.
            Dim results() As Object = Me.Invoke("BuildSubscription", New Object() {subscriptionInfo, arg0, arg1})
            ' The caller's thread waits until the full response arrives or the proxy's Timeout
            ' elapses.
            Return CType(results(0),WSResult)
        End Function
        
        '''<remarks/>
        Public Overloads Sub BuildSubscriptionAsync(ByVal subscriptionInfo As SubscriptionInfo, ByVal arg0 As String, ByVal arg1 As String)
            ' Forwards to the four-argument overload with no userState.
            Me.BuildSubscriptionAsync(subscriptionInfo, arg0, arg1, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub BuildSubscriptionAsync(ByVal subscriptionInfo As SubscriptionInfo, ByVal arg0 As String, ByVal arg1 As String, ByVal userState As Object)
            ' Each operation keeps its own callback field, so a completion is routed only to the
            ' handler of the operation that started it.
            If (Me.BuildSubscriptionOperationCompleted Is Nothing) Then
                Me.BuildSubscriptionOperationCompleted = AddressOf Me.OnBuildSubscriptionOperationCompleted
            End If
            ' The base class uses the name "BuildSubscription" to find the blocking function's
            ' SOAP attributes, and those attributes shape this asynchronous request too.
            Me.InvokeAsync("BuildSubscription", New Object() {subscriptionInfo, arg0, arg1}, Me.BuildSubscriptionOperationCompleted, userState)
        End Sub
        
        Private Sub OnBuildSubscriptionOperationCompleted(ByVal arg As Object)
            ' The test runs when the call completes, not when it starts, so a handler attached
            ' while the request is in flight still receives the event.
            If (Not (Me.BuildSubscriptionCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The event is raised once for each completed asynchronous call made through this
                ' operation.
                RaiseEvent BuildSubscriptionCompleted(Me, New BuildSubscriptionCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="http://www.bea.com/servers/wls/webservices", ResponseNamespace:="http://www.bea.com/servers/wls/webservices")>  _
        Public Function CancelSubscription(ByVal subscriptionInfo As SubscriptionInfo, ByVal arg0 As String, ByVal arg1 As String) As <System.Xml.Serialization.SoapElementAttribute("result")> WSResult
            ' CancelSubscription takes exactly the same argument shape as BuildSubscription and
            ' RescheduleSubscription. Only this name string decides which of the three operations
            ' the server runs.
            Dim results() As Object = Me.Invoke("CancelSubscription", New Object() {subscriptionInfo, arg0, arg1})
            ' The outcome is a WSResult rather than a Boolean, so a returned value does not by
            ' itself mean the cancellation took effect.
            Return CType(results(0),WSResult)
        End Function
        
        '''<remarks/>
        Public Overloads Sub CancelSubscriptionAsync(ByVal subscriptionInfo As SubscriptionInfo, ByVal arg0 As String, ByVal arg1 As String)
            ' Same forwarding as the other short overloads: userState becomes Nothing.
            Me.CancelSubscriptionAsync(subscriptionInfo, arg0, arg1, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub CancelSubscriptionAsync(ByVal subscriptionInfo As SubscriptionInfo, ByVal arg0 As String, ByVal arg1 As String, ByVal userState As Object)
            ' Assigned once per instance; all later CancelSubscriptionAsync calls on this instance
            ' share the delegate.
            If (Me.CancelSubscriptionOperationCompleted Is Nothing) Then
                Me.CancelSubscriptionOperationCompleted = AddressOf Me.OnCancelSubscriptionOperationCompleted
            End If
            ' The base class's CancelAsync, given the same userState passed here, aborts the
            ' pending request. The completion then arrives with Cancelled set to True.
            Me.InvokeAsync("CancelSubscription", New Object() {subscriptionInfo, arg0, arg1}, Me.CancelSubscriptionOperationCompleted, userState)
        End Sub
        
        Private Sub OnCancelSubscriptionOperationCompleted(ByVal arg As Object)
            ' With no subscriber, a failed asynchronous cancellation goes unreported.
            If (Not (Me.CancelSubscriptionCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The subscriber receives this proxy as sender, along with the copied Results,
                ' Error, Cancelled and UserState.
                RaiseEvent CancelSubscriptionCompleted(Me, New CancelSubscriptionCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="http://www.bea.com/servers/wls/webservices", ResponseNamespace:="http://www.bea.com/servers/wls/webservices")>  _
        Public Function CancelTenDigitTrigger(ByVal tenDigitTriggerInfo As TenDigitTriggerInfo, ByVal arg0 As String, ByVal arg1 As String) As <System.Xml.Serialization.SoapElementAttribute("result")> WSResult
            ' TenDigitTriggerInfo is sent first, then the two strings, in the same shape
            ' TenDigitTrigger uses to create the trigger.
            Dim results() As Object = Me.Invoke("CancelTenDigitTrigger", New Object() {tenDigitTriggerInfo, arg0, arg1})
            ' A fault from the server surfaces as an exception before this cast is reached.
            Return CType(results(0),WSResult)
        End Function
        
        '''<remarks/>
        Public Overloads Sub CancelTenDigitTriggerAsync(ByVal tenDigitTriggerInfo As TenDigitTriggerInfo, ByVal arg0 As String, ByVal arg1 As String)
            ' The three-argument form always starts the call with no userState.
            Me.CancelTenDigitTriggerAsync(tenDigitTriggerInfo, arg0, arg1, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub CancelTenDigitTriggerAsync(ByVal tenDigitTriggerInfo As TenDigitTriggerInfo, ByVal arg0 As String, ByVal arg1 As String, ByVal userState As Object)
            ' Lazy setup of the completion delegate for this operation.
            If (Me.CancelTenDigitTriggerOperationCompleted Is Nothing) Then
                Me.CancelTenDigitTriggerOperationCompleted = AddressOf Me.OnCancelTenDigitTriggerOperationCompleted
            End If
            ' The argument array is built here in the same order the blocking version uses, so
            ' both forms send identical requests.
            Me.InvokeAsync("CancelTenDigitTrigger", New Object() {tenDigitTriggerInfo, arg0, arg1}, Me.CancelTenDigitTriggerOperationCompleted, userState)
        End Sub
        
        Private Sub OnCancelTenDigitTriggerOperationCompleted(ByVal arg As Object)
            ' Skips building the args object entirely when nobody listens.
            If (Not (Me.CancelTenDigitTriggerCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The operation-specific args class wraps the raw result array, from which a
                ' handler obtains the WSResult.
                RaiseEvent CancelTenDigitTriggerCompleted(Me, New CancelTenDigitTriggerCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="http://www.bea.com/servers/wls/webservices", ResponseNamespace:="http://www.bea.com/servers/wls/webservices")>  _
        Public Function DeleteVoiceLines(ByVal arg0 As String, ByVal arg1 As String, ByVal arg2 As String, ByVal arg3 As String) As <System.Xml.Serialization.SoapElementAttribute("result")> WSResult
            ' Takes four strings and no info object. They are sent positionally, so swapping two
            ' of them still compiles but sends different values to the server's parameters.
            Dim results() As Object = Me.Invoke("DeleteVoiceLines", New Object() {arg0, arg1, arg2, arg3})
            ' Index 0 is the single returned value even though four values were sent.
            Return CType(results(0),WSResult)
        End Function
        
        '''<remarks/>
        Public Overloads Sub DeleteVoiceLinesAsync(ByVal arg0 As String, ByVal arg1 As String, ByVal arg2 As String, ByVal arg3 As String)
            ' Forwards the four strings unchanged plus a Nothing userState.
            Me.DeleteVoiceLinesAsync(arg0, arg1, arg2, arg3, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub DeleteVoiceLinesAsync(ByVal arg0 As String, ByVal arg1 As String, ByVal arg2 As String, ByVal arg3 As String, ByVal userState As Object)
            ' The callback is created once; the field is never cleared here, so it persists for
            ' the proxy's lifetime.
            If (Me.DeleteVoiceLinesOperationCompleted Is Nothing) Then
                Me.DeleteVoiceLinesOperationCompleted = AddressOf Me.OnDeleteVoiceLinesOperationCompleted
            End If
            ' The array must list the strings in the same order as the blocking DeleteVoiceLines.
            Me.InvokeAsync("DeleteVoiceLines", New Object() {arg0, arg1, arg2, arg3}, Me.DeleteVoiceLinesOperationCompleted, userState)
        End Sub
        
        Private Sub OnDeleteVoiceLinesOperationCompleted(ByVal arg As Object)
            ' A delete that fails asynchronously is silent unless DeleteVoiceLinesCompleted has a
            ' handler.
            If (Not (Me.DeleteVoiceLinesCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent DeleteVoiceLinesCompleted(Me, New DeleteVoiceLinesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="http://www.bea.com/servers/wls/webservices", ResponseNamespace:="http://www.bea.com/servers/wls/webservices")>  _
        Public Function QueryNPAC(ByVal queryNPACInfo As QueryNPACInfo, ByVal arg0 As String, ByVal arg1 As String) As <System.Xml.Serialization.SoapElementAttribute("result")> WSResult
            ' QueryNPAC follows the info-object-plus-two-strings shape; the QueryNPACInfo is
            ' serialized as the first part.
            Dim results() As Object = Me.Invoke("QueryNPAC", New Object() {queryNPACInfo, arg0, arg1})
            ' The answer to the query comes back inside this one WSResult; no other output
            ' parameters exist.
            Return CType(results(0),WSResult)
        End Function
        
        '''<remarks/>
        Public Overloads Sub QueryNPACAsync(ByVal queryNPACInfo As QueryNPACInfo, ByVal arg0 As String, ByVal arg1 As String)
            ' No userState means concurrent queries cannot be matched to their completions through
            ' the event args.
            Me.QueryNPACAsync(queryNPACInfo, arg0, arg1, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub QueryNPACAsync(ByVal queryNPACInfo As QueryNPACInfo, ByVal arg0 As String, ByVal arg1 As String, ByVal userState As Object)
            ' One delegate per operation, created on the first asynchronous query.
            If (Me.QueryNPACOperationCompleted Is Nothing) Then
                Me.QueryNPACOperationCompleted = AddressOf Me.OnQueryNPACOperationCompleted
            End If
            ' Returns before the query is sent or answered; the result is only available through
            ' QueryNPACCompleted.
            Me.InvokeAsync("QueryNPAC", New Object() {queryNPACInfo, arg0, arg1}, Me.QueryNPACOperationCompleted, userState)
        End Sub
        
        Private Sub OnQueryNPACOperationCompleted(ByVal arg As Object)
            ' The check on the event's backing field avoids constructing args nobody would read.
            If (Not (Me.QueryNPACCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results still holds the raw array from the response, unconverted at this point.
                RaiseEvent QueryNPACCompleted(Me, New QueryNPACCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="http://www.bea.com/servers/wls/webservices", ResponseNamespace:="http://www.bea.com/servers/wls/webservices")>  _
        Public Function RescheduleSubscription(ByVal subscriptionInfo As SubscriptionInfo, ByVal arg0 As String, ByVal arg1 As String) As <System.Xml.Serialization.SoapElementAttribute("result")> WSResult
            ' Same SubscriptionInfo shape as BuildSubscription and CancelSubscription; the string
            ' here selects the reschedule operation.
            Dim results() As Object = Me.Invoke("RescheduleSubscription", New Object() {subscriptionInfo, arg0, arg1})
            ' Same single-value cast: an InvalidCastException here means the response's "result"
            ' part did not deserialize as WSResult.
            Return CType(results(0),WSResult)
        End Function
        
        '''<remarks/>
        Public Overloads Sub RescheduleSubscriptionAsync(ByVal subscriptionInfo As SubscriptionInfo, ByVal arg0 As String, ByVal arg1 As String)
            ' Delegates to the overload that accepts userState.
            Me.RescheduleSubscriptionAsync(subscriptionInfo, arg0, arg1, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub RescheduleSubscriptionAsync(ByVal subscriptionInfo As SubscriptionInfo, ByVal arg0 As String, ByVal arg1 As String, ByVal userState As Object)
            ' First asynchronous reschedule creates the callback; later ones reuse it.
            If (Me.RescheduleSubscriptionOperationCompleted Is Nothing) Then
                Me.RescheduleSubscriptionOperationCompleted = AddressOf Me.OnRescheduleSubscriptionOperationCompleted
            End If
            ' The completion is posted to the context captured at this call.
            Me.InvokeAsync("RescheduleSubscription", New Object() {subscriptionInfo, arg0, arg1}, Me.RescheduleSubscriptionOperationCompleted, userState)
        End Sub
        
        Private Sub OnRescheduleSubscriptionOperationCompleted(ByVal arg As Object)
            ' Handlers attached after this point in time miss the event for this completion.
            If (Not (Me.RescheduleSubscriptionCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' A new args object is created for each completion, so handlers do not share
                ' mutable state through it.
                RaiseEvent RescheduleSubscriptionCompleted(Me, New RescheduleSubscriptionCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="http://www.bea.com/servers/wls/webservices", ResponseNamespace:="http://www.bea.com/servers/wls/webservices")>  _
        Public Function TenDigitTrigger(ByVal tenDigitTriggerInfo As TenDigitTriggerInfo, ByVal arg0 As String, ByVal arg1 As String) As <System.Xml.Serialization.SoapElementAttribute("result")> WSResult
            ' Sends TenDigitTriggerInfo and two strings under the name "TenDigitTrigger", the
            ' counterpart of CancelTenDigitTrigger with the same arguments.
            Dim results() As Object = Me.Invoke("TenDigitTrigger", New Object() {tenDigitTriggerInfo, arg0, arg1})
            ' The function returns only after the server has answered.
            Return CType(results(0),WSResult)
        End Function
        
        '''<remarks/>
        Public Overloads Sub TenDigitTriggerAsync(ByVal tenDigitTriggerInfo As TenDigitTriggerInfo, ByVal arg0 As String, ByVal arg1 As String)
            ' Passes Nothing as userState.
            Me.TenDigitTriggerAsync(tenDigitTriggerInfo, arg0, arg1, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub TenDigitTriggerAsync(ByVal tenDigitTriggerInfo As TenDigitTriggerInfo, ByVal arg0 As String, ByVal arg1 As String, ByVal userState As Object)
            ' Separate field from the cancel-trigger callback, so the two operations' completions
            ' never mix.
            If (Me.TenDigitTriggerOperationCompleted Is Nothing) Then
                Me.TenDigitTriggerOperationCompleted = AddressOf Me.OnTenDigitTriggerOperationCompleted
            End If
            ' The name string must match the blocking function exactly for the base class to find
            ' its SOAP settings.
            Me.InvokeAsync("TenDigitTrigger", New Object() {tenDigitTriggerInfo, arg0, arg1}, Me.TenDigitTriggerOperationCompleted, userState)
        End Sub
        
        Private Sub OnTenDigitTriggerOperationCompleted(ByVal arg As Object)
            ' When no handler is attached, the outcome is dropped without notice.
            If (Not (Me.TenDigitTriggerCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The event carries this proxy as sender so a handler shared by several proxies
                ' can tell them apart.
                RaiseEvent TenDigitTriggerCompleted(Me, New TenDigitTriggerCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="http://www.bea.com/servers/wls/webservices", ResponseNamespace:="http://www.bea.com/servers/wls/webservices")>  _
        Public Function activateModem(ByVal activateModemInfo As ActivateModemInfo) As <System.Xml.Serialization.SoapElementAttribute("result")> WSResult
            ' One of the single-argument operations: the array holds only the ActivateModemInfo,
            ' and no string arguments follow it.
            Dim results() As Object = Me.Invoke("activateModem", New Object() {activateModemInfo})
            ' Even with one input, the returned array's first element is the "result" part.
            Return CType(results(0),WSResult)
        End Function
        
        '''<remarks/>
        Public Overloads Sub activateModemAsync(ByVal activateModemInfo As ActivateModemInfo)
            ' The two-argument overload receives the info object and a Nothing userState.
            Me.activateModemAsync(activateModemInfo, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub activateModemAsync(ByVal activateModemInfo As ActivateModemInfo, ByVal userState As Object)
            ' The callback delegate is created lazily on first use.
            If (Me.activateModemOperationCompleted Is Nothing) Then
                Me.activateModemOperationCompleted = AddressOf Me.OnactivateModemOperationCompleted
            End If
            ' Only the info object is placed in the array, matching the blocking call's single
            ' part.
            Me.InvokeAsync("activateModem", New Object() {activateModemInfo}, Me.activateModemOperationCompleted, userState)
        End Sub
        
        Private Sub OnactivateModemOperationCompleted(ByVal arg As Object)
            ' The event's backing field is Nothing until a handler is attached with AddHandler or
            ' Handles.
            If (Not (Me.activateModemCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Error is non-Nothing when the request failed, in which case the results should
                ' not be read.
                RaiseEvent activateModemCompleted(Me, New activateModemCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="http://www.bea.com/servers/wls/webservices", ResponseNamespace:="http://www.bea.com/servers/wls/webservices")>  _
        Public Function activateSecurityKey(ByVal activateKeyInfo As ActivateKeyInfo) As <System.Xml.Serialization.SoapElementAttribute("result")> WSResult
            ' Sends the ActivateKeyInfo as the only part of the request.
            Dim results() As Object = Me.Invoke("activateSecurityKey", New Object() {activateKeyInfo})
            ' A nil result yields Nothing rather than an exception.
            Return CType(results(0),WSResult)
        End Function
        
        '''<remarks/>
        Public Overloads Sub activateSecurityKeyAsync(ByVal activateKeyInfo As ActivateKeyInfo)
            ' Same forwarding pattern with Nothing for userState.
            Me.activateSecurityKeyAsync(activateKeyInfo, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub activateSecurityKeyAsync(ByVal activateKeyInfo As ActivateKeyInfo, ByVal userState As Object)
            ' One delegate per operation, kept for reuse.
            If (Me.activateSecurityKeyOperationCompleted Is Nothing) Then
                Me.activateSecurityKeyOperationCompleted = AddressOf Me.OnactivateSecurityKeyOperationCompleted
            End If
            ' The completion is reported only through activateSecurityKeyCompleted.
            Me.InvokeAsync("activateSecurityKey", New Object() {activateKeyInfo}, Me.activateSecurityKeyOperationCompleted, userState)
        End Sub
        
        Private Sub OnactivateSecurityKeyOperationCompleted(ByVal arg As Object)
            ' With no handler attached, the completion is dropped, including any error.
            If (Not (Me.activateSecurityKeyCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The copied UserState lets a handler match this completion to the call that
                ' started it.
                RaiseEvent activateSecurityKeyCompleted(Me, New activateSecurityKeyCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="http://www.bea.com/servers/wls/webservices", ResponseNamespace:="http://www.bea.com/servers/wls/webservices")>  _
        Public Function addCustomerLog(ByVal arg0 As String, ByVal arg1 As String, ByVal arg2 As String, ByVal arg3 As String) As <System.Xml.Serialization.SoapElementAttribute("result")> WSResult
            ' Four strings sent positionally, like DeleteVoiceLines; their order alone decides
            ' which server parameter each fills.
            Dim results() As Object = Me.Invoke("addCustomerLog", New Object() {arg0, arg1, arg2, arg3})
            ' The log entry's outcome is reported only through this WSResult.
            Return CType(results(0),WSResult)
        End Function
        
        '''<remarks/>
        Public Overloads Sub addCustomerLogAsync(ByVal arg0 As String, ByVal arg1 As String, ByVal arg2 As String, ByVal arg3 As String)
            ' Forwards the four strings with no userState.
            Me.addCustomerLogAsync(arg0, arg1, arg2, arg3, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub addCustomerLogAsync(ByVal arg0 As String, ByVal arg1 As String, ByVal arg2 As String, ByVal arg3 As String, ByVal userState As Object)
            ' The callback field is set once and reused for every later asynchronous log call.
            If (Me.addCustomerLogOperationCompleted Is Nothing) Then
                Me.addCustomerLogOperationCompleted = AddressOf Me.OnaddCustomerLogOperationCompleted
            End If
            ' The array order must match the blocking addCustomerLog so both forms send the same
            ' request.
            Me.InvokeAsync("addCustomerLog", New Object() {arg0, arg1, arg2, arg3}, Me.addCustomerLogOperationCompleted, userState)
        End Sub
        
        Private Sub OnaddCustomerLogOperationCompleted(ByVal arg As Object)
            ' A failed asynchronous log write is silent without a subscriber.
            If (Not (Me.addCustomerLogCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The Results, Error, Cancelled and UserState values are passed through to the
                ' handler as they arrived.
                RaiseEvent addCustomerLogCompleted(Me, New addCustomerLogCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="http://www.bea.com/servers/wls/webservices", ResponseNamespace:="http://www.bea.com/servers/wls/webservices")>  _
        Public Function authenticateCSR(ByVal arg0 As String, ByVal arg1 As String) As <System.Xml.Serialization.SoapElementAttribute("result")> WSResult
            ' Two strings, sent in this order. The outcome is a WSResult, not a Boolean, so a
            ' returned value alone does not mean authentication succeeded.
            Dim results() As Object = Me.Invoke("authenticateCSR", New Object() {arg0, arg1})
            ' A nil result becomes Nothing, so callers should test for it before reading its
            ' members.
            Return CType(results(0),WSResult)
        End Function
        
        '''<remarks/>
        Public Overloads Sub authenticateCSRAsync(ByVal arg0 As String, ByVal arg1 As String)
            ' Passes Nothing as userState to the three-argument overload.
            Me.authenticateCSRAsync(arg0, arg1, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub authenticateCSRAsync(ByVal arg0 As String, ByVal arg1 As String, ByVal userState As Object)
            ' Lazy, one-time creation of this operation's callback.
            If (Me.authenticateCSROperationCompleted Is Nothing) Then
                Me.authenticateCSROperationCompleted = AddressOf Me.OnauthenticateCSROperationCompleted
            End If
            ' Both strings go into the array in the same order as the blocking call.
            Me.InvokeAsync("authenticateCSR", New Object() {arg0, arg1}, Me.authenticateCSROperationCompleted, userState)
        End Sub
        
        Private Sub OnauthenticateCSROperationCompleted(ByVal arg As Object)
            ' Without a handler, the asynchronous authentication result is lost.
            If (Not (Me.authenticateCSRCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' A handler should check Error and Cancelled before trusting the wrapped result.
                RaiseEvent authenticateCSRCompleted(Me, New authenticateCSRCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="http://www.bea.com/servers/wls/webservices", ResponseNamespace:="http://www.bea.com/servers/wls/webservices")>  _
        Public Function changeEmailFamilyHOH(ByVal createEmailInfo As CreateEmailInfo) As <System.Xml.Serialization.SoapElementAttribute("result")> WSResult
            ' The email operations each take one CreateEmailInfo; only the operation name
            ' distinguishes the head-of-household change from the login and password changes.
            Dim results() As Object = Me.Invoke("changeEmailFamilyHOH", New Object() {createEmailInfo})
            ' The same cast applies; the WSResult carries the server's outcome.
            Return CType(results(0),WSResult)
        End Function
        
        '''<remarks/>
        Public Overloads Sub changeEmailFamilyHOHAsync(ByVal createEmailInfo As CreateEmailInfo)
            ' Forwards the CreateEmailInfo with Nothing as userState.
            Me.changeEmailFamilyHOHAsync(createEmailInfo, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub changeEmailFamilyHOHAsync(ByVal createEmailInfo As CreateEmailInfo, ByVal userState As Object)
            ' The callback is created on the first asynchronous call of this operation.
            If (Me.changeEmailFamilyHOHOperationCompleted Is Nothing) Then
                Me.changeEmailFamilyHOHOperationCompleted = AddressOf Me.OnchangeEmailFamilyHOHOperationCompleted
            End If
            ' The name string must stay identical to the blocking function's name.
            Me.InvokeAsync("changeEmailFamilyHOH", New Object() {createEmailInfo}, Me.changeEmailFamilyHOHOperationCompleted, userState)
        End Sub
        
        Private Sub OnchangeEmailFamilyHOHOperationCompleted(ByVal arg As Object)
            ' The outcome is discarded when no handler is attached.
            If (Not (Me.changeEmailFamilyHOHCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Each completion creates its own args object.
                RaiseEvent changeEmailFamilyHOHCompleted(Me, New changeEmailFamilyHOHCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="http://www.bea.com/servers/wls/webservices", ResponseNamespace:="http://www.bea.com/servers/wls/webservices")>  _
        Public Function changeEmailLogin(ByVal createEmailInfo As CreateEmailInfo) As <System.Xml.Serialization.SoapElementAttribute("result")> WSResult
            ' Sends the same CreateEmailInfo type as changeEmailPassword, so the same object can
            ' be passed to either operation and only this string decides which one runs.
            Dim results() As Object = Me.Invoke("changeEmailLogin", New Object() {createEmailInfo})
            ' A SOAP fault surfaces as an exception before this line.
            Return CType(results(0),WSResult)
        End Function
        
        '''<remarks/>
        Public Overloads Sub changeEmailLoginAsync(ByVal createEmailInfo As CreateEmailInfo)
            ' Delegates with no userState.
            Me.changeEmailLoginAsync(createEmailInfo, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub changeEmailLoginAsync(ByVal createEmailInfo As CreateEmailInfo, ByVal userState As Object)
            ' Each email operation has its own callback field.
            If (Me.changeEmailLoginOperationCompleted Is Nothing) Then
                Me.changeEmailLoginOperationCompleted = AddressOf Me.OnchangeEmailLoginOperationCompleted
            End If
            ' Returns at once; the result arrives through changeEmailLoginCompleted.
            Me.InvokeAsync("changeEmailLogin", New Object() {createEmailInfo}, Me.changeEmailLoginOperationCompleted, userState)
        End Sub
        
        Private Sub OnchangeEmailLoginOperationCompleted(ByVal arg As Object)
            ' The test is made at completion time.
            If (Not (Me.changeEmailLoginCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Handlers receive the proxy as sender and the copied completion data.
                RaiseEvent changeEmailLoginCompleted(Me, New changeEmailLoginCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="http://www.bea.com/servers/wls/webservices", ResponseNamespace:="http://www.bea.com/servers/wls/webservices")>  _
        Public Function changeEmailPassword(ByVal createEmailInfo As CreateEmailInfo) As <System.Xml.Serialization.SoapElementAttribute("result")> WSResult
            ' The password change sends only the CreateEmailInfo; the outcome comes back in the
            ' WSResult.
            Dim results() As Object = Me.Invoke("changeEmailPassword", New Object() {createEmailInfo})
            ' Index 0 is the single "result" part of the response.
            Return CType(results(0),WSResult)
        End Function
        
        '''<remarks/>
        Public Overloads Sub changeEmailPasswordAsync(ByVal createEmailInfo As CreateEmailInfo)
            ' Calls the overload that also takes a userState, passing Nothing for it.
            Me.changeEmailPasswordAsync(createEmailInfo, Nothing)
        End Sub
        
    End Class
    
End Namespace
