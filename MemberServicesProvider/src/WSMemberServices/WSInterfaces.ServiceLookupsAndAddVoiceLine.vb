' Client-side SOAP proxy operations that send RPC-style requests to a remote member-services
' endpoint. Some operations look up records (modem, subscriber, VoIP, security-question data) and
' others add voice lines. Each operation comes as a set: a blocking function that calls Invoke and
' casts the first returned element, two async overloads where the short one forwards a Nothing
' user state, and a private handler that raises the operation's Completed event. The async path
' lazily stores one callback delegate per operation in an instance field and hands it to
' InvokeAsync. The endpoint, credentials and timeout come from inherited SoapHttpClientProtocol
' state, not from these methods, and Option Strict Off allows implicit narrowing and late binding
' throughout the file.
Option Strict Off
Option Explicit On

Imports System
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace WSMemberServices
    
    Partial Public Class WSInterfaces
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="http://www.bea.com/servers/wls/webservices", ResponseNamespace:="http://www.bea.com/servers/wls/webservices")>  _
        Public Function getModemProperty(ByVal [string] As String, ByVal string0 As String, ByVal string1 As String, ByVal string2 As String, ByVal string3 As String) As <System.Xml.Serialization.SoapElementAttribute("result")> ModemPropertyInfo
            ' Invoke uses the name string to find this method's SoapRpcMethod metadata on the
            ' proxy type, then serializes the array elements positionally as the five request
            ' parameters. It blocks until the reply arrives and returns the deserialized values
            ' with the return value first. Renaming the method without changing the string, or
            ' reordering the array, breaks the call. A SOAP fault surfaces here as a
            ' SoapException, not as a return value.
            Dim results() As Object = Me.Invoke("getModemProperty", New Object() {[string], string0, string1, string2, string3})
            ' Element 0 is the result element; if it deserialized to Nothing, CType passes Nothing
            ' through, so callers must check before dereferencing.
            Return CType(results(0),ModemPropertyInfo)
        End Function
        
        '''<remarks/>
        Public Overloads Sub getModemPropertyAsync(ByVal [string] As String, ByVal string0 As String, ByVal string1 As String, ByVal string2 As String, ByVal string3 As String)
            ' Forwards with userState Nothing; the Completed event still fires, but a handler
            ' cannot tell two overlapping calls of this operation apart by their state.
            Me.getModemPropertyAsync([string], string0, string1, string2, string3, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub getModemPropertyAsync(ByVal [string] As String, ByVal string0 As String, ByVal string1 As String, ByVal string2 As String, ByVal string3 As String, ByVal userState As Object)
            ' The callback delegate is built on the first async call and kept in the instance
            ' field, so later calls on the same proxy reuse it instead of allocating a new one
            ' each time.
            If (Me.getModemPropertyOperationCompleted Is Nothing) Then
                Me.getModemPropertyOperationCompleted = AddressOf Me.OngetModemPropertyOperationCompleted
            End If
            ' InvokeAsync returns at once. When the request finishes, the delegate runs with an
            ' InvokeCompletedEventArgs, posted through the synchronization context captured at
            ' this call (for example, the UI thread in a forms app). The userState given here is
            ' also the value CancelAsync takes to cancel this pending call.
            Me.InvokeAsync("getModemProperty", New Object() {[string], string0, string1, string2, string3}, Me.getModemPropertyOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Takes Object because InvokeAsync's callback is a SendOrPostCallback; the cast below
        ''' relies on InvokeAsync handing over InvokeCompletedEventArgs.
        ''' </summary>
        Private Sub OngetModemPropertyOperationCompleted(ByVal arg As Object)
            ' The event's implicit backing field is tested first, so with no subscriber nothing is
            ' cast or allocated, and the result, any Error and the Cancelled flag are dropped
            ' without notice.
            If (Not (Me.getModemPropertyCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results, Error, Cancelled and UserState are copied unchanged into the
                ' operation-specific args, where a handler reads the typed result; when Error is
                ' set or Cancelled is true, Results may hold no usable value.
                RaiseEvent getModemPropertyCompleted(Me, New getModemPropertyCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="http://www.bea.com/servers/wls/webservices", ResponseNamespace:="http://www.bea.com/servers/wls/webservices")>  _
        Public Function OpenWaveQuery(ByVal [string] As String, ByVal string0 As String, ByVal string1 As String, ByVal string2 As String) As <System.Xml.Serialization.SoapElementAttribute("result")> OpenWaveInfo
            ' Same Invoke pattern with four request parameters; the array must have exactly one
            ' element per method parameter, in declaration order.
            Dim results() As Object = Me.Invoke("OpenWaveQuery", New Object() {[string], string0, string1, string2})
            ' Unlike the async path, there are no Error or Cancelled flags here: success yields an
            ' OpenWaveInfo, possibly Nothing, and failure throws.
            Return CType(results(0),OpenWaveInfo)
        End Function
        
        '''<remarks/>
        Public Overloads Sub OpenWaveQueryAsync(ByVal [string] As String, ByVal string0 As String, ByVal string1 As String, ByVal string2 As String)
            ' Nothing becomes the userState reported back in OpenWaveQueryCompletedEventArgs.
            Me.OpenWaveQueryAsync([string], string0, string1, string2, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub OpenWaveQueryAsync(ByVal [string] As String, ByVal string0 As String, ByVal string1 As String, ByVal string2 As String, ByVal userState As Object)
            ' Each operation keeps its own delegate field and handler, so an OpenWaveQuery
            ' completion never reaches another operation's event, even when several calls are
            ' pending on one proxy instance.
            If (Me.OpenWaveQueryOperationCompleted Is Nothing) Then
                Me.OpenWaveQueryOperationCompleted = AddressOf Me.OnOpenWaveQueryOperationCompleted
            End If
            ' The argument array is built the same way as in the blocking OpenWaveQuery; the two
            ' must stay in step if parameters change.
            Me.InvokeAsync("OpenWaveQuery", New Object() {[string], string0, string1, string2}, Me.OpenWaveQueryOperationCompleted, userState)
        End Sub
        
        Private Sub OnOpenWaveQueryOperationCompleted(ByVal arg As Object)
            ' Skips all work when no handler is attached to OpenWaveQueryCompleted.
            If (Not (Me.OpenWaveQueryCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The sender is this proxy instance, so a handler shared across several proxies
                ' can tell which one completed.
                RaiseEvent OpenWaveQueryCompleted(Me, New OpenWaveQueryCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="http://www.bea.com/servers/wls/webservices", ResponseNamespace:="http://www.bea.com/servers/wls/webservices")>  _
        Public Function RDUQuery(ByVal [string] As String, ByVal string0 As String, ByVal string1 As String) As <System.Xml.Serialization.SoapElementAttribute("result")> RDUInfo
            ' Three request parameters are sent positionally; the proxy does not check any of
            ' them, so Nothing goes to the server as a nil element.
            Dim results() As Object = Me.Invoke("RDUQuery", New Object() {[string], string0, string1})
            ' Casts element 0 to RDUInfo; a differently typed element would throw
            ' InvalidCastException here rather than in the caller.
            Return CType(results(0),RDUInfo)
        End Function
        
        '''<remarks/>
        Public Overloads Sub RDUQueryAsync(ByVal [string] As String, ByVal string0 As String, ByVal string1 As String)
            ' Convenience overload for callers that need no state back in RDUQueryCompleted.
            Me.RDUQueryAsync([string], string0, string1, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub RDUQueryAsync(ByVal [string] As String, ByVal string0 As String, ByVal string1 As String, ByVal userState As Object)
            ' The lazy assignment means the first async call on an instance fixes the handler used
            ' by every later RDUQuery call on it.
            If (Me.RDUQueryOperationCompleted Is Nothing) Then
                Me.RDUQueryOperationCompleted = AddressOf Me.OnRDUQueryOperationCompleted
            End If
            ' Any exception from the transport during the async call arrives later as
            ' invokeArgs.Error in the handler, not thrown from this method.
            Me.InvokeAsync("RDUQuery", New Object() {[string], string0, string1}, Me.RDUQueryOperationCompleted, userState)
        End Sub
        
        Private Sub OnRDUQueryOperationCompleted(ByVal arg As Object)
            ' With no RDUQueryCompleted subscriber, the reply is discarded.
            If (Not (Me.RDUQueryCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The typed args wrap the raw Results array; the typed result itself is read from
                ' it by the args class.
                RaiseEvent RDUQueryCompleted(Me, New RDUQueryCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="http://www.bea.com/servers/wls/webservices", ResponseNamespace:="http://www.bea.com/servers/wls/webservices")>  _
        Public Function getSecurityQuestions(ByVal [string] As String, ByVal string0 As String) As <System.Xml.Serialization.SoapElementAttribute("result")> SecurityQuestionInfo
            ' Smallest request in the file: two parameters, mapped in order to the operation's
            ' parameters.
            Dim results() As Object = Me.Invoke("getSecurityQuestions", New Object() {[string], string0})
            ' The return is SecurityQuestionInfo as a single object; whatever list it contains
            ' comes from its own members, not from the results array.
            Return CType(results(0),SecurityQuestionInfo)
        End Function
        
        '''<remarks/>
        Public Overloads Sub getSecurityQuestionsAsync(ByVal [string] As String, ByVal string0 As String)
            ' Forwards a Nothing userState to the four-argument overload.
            Me.getSecurityQuestionsAsync([string], string0, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub getSecurityQuestionsAsync(ByVal [string] As String, ByVal string0 As String, ByVal userState As Object)
            ' First async call creates the delegate; the field is then non-Nothing for the proxy's
            ' lifetime.
            If (Me.getSecurityQuestionsOperationCompleted Is Nothing) Then
                Me.getSecurityQuestionsOperationCompleted = AddressOf Me.OngetSecurityQuestionsOperationCompleted
            End If
            ' Uses the same operation name string as the blocking call, so both paths are routed
            ' by the same SoapRpcMethod metadata.
            Me.InvokeAsync("getSecurityQuestions", New Object() {[string], string0}, Me.getSecurityQuestionsOperationCompleted, userState)
        End Sub
        
        Private Sub OngetSecurityQuestionsOperationCompleted(ByVal arg As Object)
            ' No subscriber means no notification, including when the call failed.
            If (Not (Me.getSecurityQuestionsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Error and Cancelled are passed on so the handler can decide whether the result
                ' is usable.
                RaiseEvent getSecurityQuestionsCompleted(Me, New getSecurityQuestionsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="http://www.bea.com/servers/wls/webservices", ResponseNamespace:="http://www.bea.com/servers/wls/webservices")>  _
        Public Function GetSubByAccount(ByVal [string] As String, ByVal string0 As String, ByVal string1 As String) As <System.Xml.Serialization.SoapElementAttribute("result")> SigmaSubInfo
            ' Three request parameters; the same three inputs also drive GetSubByAccountWithVoice,
            ' which differs only in operation name and result type.
            Dim results() As Object = Me.Invoke("GetSubByAccount", New Object() {[string], string0, string1})
            ' Returns SigmaSubInfo, or Nothing if the result element was nil.
            Return CType(results(0),SigmaSubInfo)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetSubByAccountAsync(ByVal [string] As String, ByVal string0 As String, ByVal string1 As String)
            ' Nothing is reported back as UserState in GetSubByAccountCompletedEventArgs.
            Me.GetSubByAccountAsync([string], string0, string1, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetSubByAccountAsync(ByVal [string] As String, ByVal string0 As String, ByVal string1 As String, ByVal userState As Object)
            ' Delegate field specific to GetSubByAccount; it is not shared with the WithVoice
            ' variant.
            If (Me.GetSubByAccountOperationCompleted Is Nothing) Then
                Me.GetSubByAccountOperationCompleted = AddressOf Me.OnGetSubByAccountOperationCompleted
            End If
            ' Returns before any network reply; the outcome is only available through
            ' GetSubByAccountCompleted.
            Me.InvokeAsync("GetSubByAccount", New Object() {[string], string0, string1}, Me.GetSubByAccountOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetSubByAccountOperationCompleted(ByVal arg As Object)
            ' Handler exits silently if nobody listens to GetSubByAccountCompleted.
            If (Not (Me.GetSubByAccountCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Builds GetSubByAccountCompletedEventArgs from the raw completion values.
                RaiseEvent GetSubByAccountCompleted(Me, New GetSubByAccountCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="http://www.bea.com/servers/wls/webservices", ResponseNamespace:="http://www.bea.com/servers/wls/webservices")>  _
        Public Function GetSubByAccountWithVoice(ByVal [string] As String, ByVal string0 As String, ByVal string1 As String) As <System.Xml.Serialization.SoapElementAttribute("result")> SigmaSubInfoWithVoice
            ' Same parameter list as GetSubByAccount but a different operation name, so the server
            ' answers with the larger SigmaSubInfoWithVoice shape.
            Dim results() As Object = Me.Invoke("GetSubByAccountWithVoice", New Object() {[string], string0, string1})
            ' The cast targets SigmaSubInfoWithVoice; a reply shaped as plain SigmaSubInfo would
            ' not convert here.
            Return CType(results(0),SigmaSubInfoWithVoice)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetSubByAccountWithVoiceAsync(ByVal [string] As String, ByVal string0 As String, ByVal string1 As String)
            ' Forwards with a Nothing state, as the other short overloads do.
            Me.GetSubByAccountWithVoiceAsync([string], string0, string1, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetSubByAccountWithVoiceAsync(ByVal [string] As String, ByVal string0 As String, ByVal string1 As String, ByVal userState As Object)
            ' Initializes this operation's callback on first use.
            If (Me.GetSubByAccountWithVoiceOperationCompleted Is Nothing) Then
                Me.GetSubByAccountWithVoiceOperationCompleted = AddressOf Me.OnGetSubByAccountWithVoiceOperationCompleted
            End If
            ' The operation name must match GetSubByAccountWithVoice exactly, or the metadata
            ' lookup fails.
            Me.InvokeAsync("GetSubByAccountWithVoice", New Object() {[string], string0, string1}, Me.GetSubByAccountWithVoiceOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetSubByAccountWithVoiceOperationCompleted(ByVal arg As Object)
            ' Guard against an event with no handlers.
            If (Not (Me.GetSubByAccountWithVoiceCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raised on the context captured by the async call, so UI handlers can touch
                ' controls directly.
                RaiseEvent GetSubByAccountWithVoiceCompleted(Me, New GetSubByAccountWithVoiceCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="http://www.bea.com/servers/wls/webservices", ResponseNamespace:="http://www.bea.com/servers/wls/webservices")>  _
        Public Function getVoipInfoByFQDN(ByVal [string] As String, ByVal string0 As String, ByVal string1 As String) As <System.Xml.Serialization.SoapElementAttribute("result")> VoipInfo
            ' Both VoIP lookups return VoipInfo; this one sends its three parameters to the
            ' getVoipInfoByFQDN operation.
            Dim results() As Object = Me.Invoke("getVoipInfoByFQDN", New Object() {[string], string0, string1})
            ' Returns the VoipInfo from element 0, or Nothing.
            Return CType(results(0),VoipInfo)
        End Function
        
        '''<remarks/>
        Public Overloads Sub getVoipInfoByFQDNAsync(ByVal [string] As String, ByVal string0 As String, ByVal string1 As String)
            ' Forwards with userState Nothing.
            Me.getVoipInfoByFQDNAsync([string], string0, string1, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub getVoipInfoByFQDNAsync(ByVal [string] As String, ByVal string0 As String, ByVal string1 As String, ByVal userState As Object)
            ' Separate callback field from getVoipInfoByMta, even though both return VoipInfo, so
            ' their completions raise different events.
            If (Me.getVoipInfoByFQDNOperationCompleted Is Nothing) Then
                Me.getVoipInfoByFQDNOperationCompleted = AddressOf Me.OngetVoipInfoByFQDNOperationCompleted
            End If
            ' Starts the request and returns immediately; any failure is reported through the
            ' event's Error.
            Me.InvokeAsync("getVoipInfoByFQDN", New Object() {[string], string0, string1}, Me.getVoipInfoByFQDNOperationCompleted, userState)
        End Sub
        
        Private Sub OngetVoipInfoByFQDNOperationCompleted(ByVal arg As Object)
            ' Without a getVoipInfoByFQDNCompleted subscriber the reply is discarded.
            If (Not (Me.getVoipInfoByFQDNCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Wraps the completion in getVoipInfoByFQDNCompletedEventArgs, distinct from the
                ' Mta variant's args type.
                RaiseEvent getVoipInfoByFQDNCompleted(Me, New getVoipInfoByFQDNCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="http://www.bea.com/servers/wls/webservices", ResponseNamespace:="http://www.bea.com/servers/wls/webservices")>  _
        Public Function getVoipInfoByMta(ByVal [string] As String, ByVal string0 As String, ByVal string1 As String) As <System.Xml.Serialization.SoapElementAttribute("result")> VoipInfo
            ' Same three-parameter shape and result type as getVoipInfoByFQDN, routed to the
            ' getVoipInfoByMta operation.
            Dim results() As Object = Me.Invoke("getVoipInfoByMta", New Object() {[string], string0, string1})
            ' Casts element 0 to VoipInfo.
            Return CType(results(0),VoipInfo)
        End Function
        
        '''<remarks/>
        Public Overloads Sub getVoipInfoByMtaAsync(ByVal [string] As String, ByVal string0 As String, ByVal string1 As String)
            ' Short overload passing a Nothing state.
            Me.getVoipInfoByMtaAsync([string], string0, string1, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub getVoipInfoByMtaAsync(ByVal [string] As String, ByVal string0 As String, ByVal string1 As String, ByVal userState As Object)
            ' Creates the Mta-specific completion delegate once per proxy.
            If (Me.getVoipInfoByMtaOperationCompleted Is Nothing) Then
                Me.getVoipInfoByMtaOperationCompleted = AddressOf Me.OngetVoipInfoByMtaOperationCompleted
            End If
            ' Pairs the array with the Mta callback; swapping in the FQDN delegate would raise the
            ' wrong event.
            Me.InvokeAsync("getVoipInfoByMta", New Object() {[string], string0, string1}, Me.getVoipInfoByMtaOperationCompleted, userState)
        End Sub
        
        Private Sub OngetVoipInfoByMtaOperationCompleted(ByVal arg As Object)
            ' Skips work when no handler is attached.
            If (Not (Me.getVoipInfoByMtaCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raises getVoipInfoByMtaCompleted with the raw completion values.
                RaiseEvent getVoipInfoByMtaCompleted(Me, New getVoipInfoByMtaCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="http://www.bea.com/servers/wls/webservices", ResponseNamespace:="http://www.bea.com/servers/wls/webservices")>  _
        Public Function AddVoiceLineGroupVoiceMailEmtaNoMac(ByVal addVoiceLineCommonInfo As AddVoiceLineCommonInfo, ByVal [string] As String, ByVal string0 As String) As <System.Xml.Serialization.SoapElementAttribute("result")> WSResult
            ' The first argument is a composite AddVoiceLineCommonInfo, serialized by its public
            ' members, followed by two strings. Three add operations share this shape and differ
            ' only in operation name.
            Dim results() As Object = Me.Invoke("AddVoiceLineGroupVoiceMailEmtaNoMac", New Object() {addVoiceLineCommonInfo, [string], string0})
            ' Add operations return a WSResult object rather than throwing for every outcome; a
            ' SOAP fault still throws.
            Return CType(results(0),WSResult)
        End Function
        
        '''<remarks/>
        Public Overloads Sub AddVoiceLineGroupVoiceMailEmtaNoMacAsync(ByVal addVoiceLineCommonInfo As AddVoiceLineCommonInfo, ByVal [string] As String, ByVal string0 As String)
            ' Forwards with a Nothing userState.
            Me.AddVoiceLineGroupVoiceMailEmtaNoMacAsync(addVoiceLineCommonInfo, [string], string0, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub AddVoiceLineGroupVoiceMailEmtaNoMacAsync(ByVal addVoiceLineCommonInfo As AddVoiceLineCommonInfo, ByVal [string] As String, ByVal string0 As String, ByVal userState As Object)
            ' Lazy creation of this operation's callback.
            If (Me.AddVoiceLineGroupVoiceMailEmtaNoMacOperationCompleted Is Nothing) Then
                Me.AddVoiceLineGroupVoiceMailEmtaNoMacOperationCompleted = AddressOf Me.OnAddVoiceLineGroupVoiceMailEmtaNoMacOperationCompleted
            End If
            ' The composite object is serialized when the request is sent, so the caller should
            ' not change it before the call completes.
            Me.InvokeAsync("AddVoiceLineGroupVoiceMailEmtaNoMac", New Object() {addVoiceLineCommonInfo, [string], string0}, Me.AddVoiceLineGroupVoiceMailEmtaNoMacOperationCompleted, userState)
        End Sub
        
        Private Sub OnAddVoiceLineGroupVoiceMailEmtaNoMacOperationCompleted(ByVal arg As Object)
            ' No subscriber means the WSResult is never seen.
            If (Not (Me.AddVoiceLineGroupVoiceMailEmtaNoMacCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The handler reads the WSResult from
                ' AddVoiceLineGroupVoiceMailEmtaNoMacCompletedEventArgs.
                RaiseEvent AddVoiceLineGroupVoiceMailEmtaNoMacCompleted(Me, New AddVoiceLineGroupVoiceMailEmtaNoMacCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="http://www.bea.com/servers/wls/webservices", ResponseNamespace:="http://www.bea.com/servers/wls/webservices")>  _
        Public Function AddVoiceLineGroupVoiceMailNoMac(ByVal addVoiceLineCommonInfo As AddVoiceLineCommonInfo, ByVal [string] As String, ByVal string0 As String) As <System.Xml.Serialization.SoapElementAttribute("result")> WSResult
            ' Same argument shape as the EmtaNoMac variant; only the operation name string
            ' differs, so a wrong name silently runs the other add operation.
            Dim results() As Object = Me.Invoke("AddVoiceLineGroupVoiceMailNoMac", New Object() {addVoiceLineCommonInfo, [string], string0})
            ' Returns WSResult, or Nothing if the result element was nil.
            Return CType(results(0),WSResult)
        End Function
        
        '''<remarks/>
        Public Overloads Sub AddVoiceLineGroupVoiceMailNoMacAsync(ByVal addVoiceLineCommonInfo As AddVoiceLineCommonInfo, ByVal [string] As String, ByVal string0 As String)
            ' Short overload with no state.
            Me.AddVoiceLineGroupVoiceMailNoMacAsync(addVoiceLineCommonInfo, [string], string0, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub AddVoiceLineGroupVoiceMailNoMacAsync(ByVal addVoiceLineCommonInfo As AddVoiceLineCommonInfo, ByVal [string] As String, ByVal string0 As String, ByVal userState As Object)
            ' Separate delegate field for this add operation.
            If (Me.AddVoiceLineGroupVoiceMailNoMacOperationCompleted Is Nothing) Then
                Me.AddVoiceLineGroupVoiceMailNoMacOperationCompleted = AddressOf Me.OnAddVoiceLineGroupVoiceMailNoMacOperationCompleted
            End If
            ' Same three-element array as the blocking call.
            Me.InvokeAsync("AddVoiceLineGroupVoiceMailNoMac", New Object() {addVoiceLineCommonInfo, [string], string0}, Me.AddVoiceLineGroupVoiceMailNoMacOperationCompleted, userState)
        End Sub
        
        Private Sub OnAddVoiceLineGroupVoiceMailNoMacOperationCompleted(ByVal arg As Object)
            ' The completion is dropped when no handler is attached.
            If (Not (Me.AddVoiceLineGroupVoiceMailNoMacCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Copies the completion values into
                ' AddVoiceLineGroupVoiceMailNoMacCompletedEventArgs.
                RaiseEvent AddVoiceLineGroupVoiceMailNoMacCompleted(Me, New AddVoiceLineGroupVoiceMailNoMacCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="http://www.bea.com/servers/wls/webservices", ResponseNamespace:="http://www.bea.com/servers/wls/webservices")>  _
        Public Function AddVoiceLineNoMac(ByVal addVoiceLineNoMacInfo As AddVoiceLineNoMacInfo, ByVal [string] As String, ByVal string0 As String) As <System.Xml.Serialization.SoapElementAttribute("result")> WSResult
            ' Takes AddVoiceLineNoMacInfo instead of the common info type; the two strings follow
            ' it in the same positions as in the other add operations.
            Dim results() As Object = Me.Invoke("AddVoiceLineNoMac", New Object() {addVoiceLineNoMacInfo, [string], string0})
            ' Casts element 0 to WSResult.
            Return CType(results(0),WSResult)
        End Function
        
        '''<remarks/>
        Public Overloads Sub AddVoiceLineNoMacAsync(ByVal addVoiceLineNoMacInfo As AddVoiceLineNoMacInfo, ByVal [string] As String, ByVal string0 As String)
            ' Forwards with userState Nothing.
            Me.AddVoiceLineNoMacAsync(addVoiceLineNoMacInfo, [string], string0, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub AddVoiceLineNoMacAsync(ByVal addVoiceLineNoMacInfo As AddVoiceLineNoMacInfo, ByVal [string] As String, ByVal string0 As String, ByVal userState As Object)
            ' One-time creation of the AddVoiceLineNoMac callback.
            If (Me.AddVoiceLineNoMacOperationCompleted Is Nothing) Then
                Me.AddVoiceLineNoMacOperationCompleted = AddressOf Me.OnAddVoiceLineNoMacOperationCompleted
            End If
            ' Passes the NoMac info object first, matching the method's parameter order.
            Me.InvokeAsync("AddVoiceLineNoMac", New Object() {addVoiceLineNoMacInfo, [string], string0}, Me.AddVoiceLineNoMacOperationCompleted, userState)
        End Sub
        
        Private Sub OnAddVoiceLineNoMacOperationCompleted(ByVal arg As Object)
            ' Guard against raising an event with no handlers.
            If (Not (Me.AddVoiceLineNoMacCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raises AddVoiceLineNoMacCompleted on the captured context.
                RaiseEvent AddVoiceLineNoMacCompleted(Me, New AddVoiceLineNoMacCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="http://www.bea.com/servers/wls/webservices", ResponseNamespace:="http://www.bea.com/servers/wls/webservices")>  _
        Public Function AddVoiceLineNoMacWitheMta(ByVal addVoiceLineNoMacWitheMtaInfo As AddVoiceLineNoMacWitheMtaInfo, ByVal [string] As String, ByVal string0 As String) As <System.Xml.Serialization.SoapElementAttribute("result")> WSResult
            ' Uses its own AddVoiceLineNoMacWitheMtaInfo type as the first argument, so it cannot
            ' share a call site with the common-info operations.
            Dim results() As Object = Me.Invoke("AddVoiceLineNoMacWitheMta", New Object() {addVoiceLineNoMacWitheMtaInfo, [string], string0})
            ' Returns the WSResult from element 0.
            Return CType(results(0),WSResult)
        End Function
        
        '''<remarks/>
        Public Overloads Sub AddVoiceLineNoMacWitheMtaAsync(ByVal addVoiceLineNoMacWitheMtaInfo As AddVoiceLineNoMacWitheMtaInfo, ByVal [string] As String, ByVal string0 As String)
            ' Short overload with a Nothing state.
            Me.AddVoiceLineNoMacWitheMtaAsync(addVoiceLineNoMacWitheMtaInfo, [string], string0, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub AddVoiceLineNoMacWitheMtaAsync(ByVal addVoiceLineNoMacWitheMtaInfo As AddVoiceLineNoMacWitheMtaInfo, ByVal [string] As String, ByVal string0 As String, ByVal userState As Object)
            ' Lazily creates this operation's completion delegate.
            If (Me.AddVoiceLineNoMacWitheMtaOperationCompleted Is Nothing) Then
                Me.AddVoiceLineNoMacWitheMtaOperationCompleted = AddressOf Me.OnAddVoiceLineNoMacWitheMtaOperationCompleted
            End If
            ' The array order matches the blocking AddVoiceLineNoMacWitheMta call.
            Me.InvokeAsync("AddVoiceLineNoMacWitheMta", New Object() {addVoiceLineNoMacWitheMtaInfo, [string], string0}, Me.AddVoiceLineNoMacWitheMtaOperationCompleted, userState)
        End Sub
        
        Private Sub OnAddVoiceLineNoMacWitheMtaOperationCompleted(ByVal arg As Object)
            ' Exits quietly when no handler listens.
            If (Not (Me.AddVoiceLineNoMacWitheMtaCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Wraps the raw completion in AddVoiceLineNoMacWitheMtaCompletedEventArgs.
                RaiseEvent AddVoiceLineNoMacWitheMtaCompleted(Me, New AddVoiceLineNoMacWitheMtaCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="http://www.bea.com/servers/wls/webservices", ResponseNamespace:="http://www.bea.com/servers/wls/webservices")>  _
        Public Function AddVoiceLineNormalVoiceMailEmtaNoMac(ByVal addVoiceLineCommonInfo As AddVoiceLineCommonInfo, ByVal [string] As String, ByVal string0 As String) As <System.Xml.Serialization.SoapElementAttribute("result")> WSResult
            ' The third operation taking AddVoiceLineCommonInfo, sent under the
            ' AddVoiceLineNormalVoiceMailEmtaNoMac name.
            Dim results() As Object = Me.Invoke("AddVoiceLineNormalVoiceMailEmtaNoMac", New Object() {addVoiceLineCommonInfo, [string], string0})
            ' Casts the result to WSResult.
            Return CType(results(0),WSResult)
        End Function
        
        '''<remarks/>
        Public Overloads Sub AddVoiceLineNormalVoiceMailEmtaNoMacAsync(ByVal addVoiceLineCommonInfo As AddVoiceLineCommonInfo, ByVal [string] As String, ByVal string0 As String)
            ' Forwards with userState Nothing.
            Me.AddVoiceLineNormalVoiceMailEmtaNoMacAsync(addVoiceLineCommonInfo, [string], string0, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub AddVoiceLineNormalVoiceMailEmtaNoMacAsync(ByVal addVoiceLineCommonInfo As AddVoiceLineCommonInfo, ByVal [string] As String, ByVal string0 As String, ByVal userState As Object)
            ' Creates the delegate on first use and then reuses it.
            If (Me.AddVoiceLineNormalVoiceMailEmtaNoMacOperationCompleted Is Nothing) Then
                Me.AddVoiceLineNormalVoiceMailEmtaNoMacOperationCompleted = AddressOf Me.OnAddVoiceLineNormalVoiceMailEmtaNoMacOperationCompleted
            End If
            ' Returns immediately; the WSResult arrives through
            ' AddVoiceLineNormalVoiceMailEmtaNoMacCompleted.
            Me.InvokeAsync("AddVoiceLineNormalVoiceMailEmtaNoMac", New Object() {addVoiceLineCommonInfo, [string], string0}, Me.AddVoiceLineNormalVoiceMailEmtaNoMacOperationCompleted, userState)
        End Sub
        
        Private Sub OnAddVoiceLineNormalVoiceMailEmtaNoMacOperationCompleted(ByVal arg As Object)
            ' Skips the cast and the allocation when there is no subscriber.
            If (Not (Me.AddVoiceLineNormalVoiceMailEmtaNoMacCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Passes Results, Error, Cancelled and UserState through unchanged to the typed
                ' args.
                RaiseEvent AddVoiceLineNormalVoiceMailEmtaNoMacCompleted(Me, New AddVoiceLineNormalVoiceMailEmtaNoMacCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
    End Class
    
End Namespace
