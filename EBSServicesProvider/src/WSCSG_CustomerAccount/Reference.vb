' Wraps a SOAP account service for callers in this program: each of the eight operations has a
' blocking method that sends one request object through the base class's Invoke and casts the
' first result to the matching response type. Each operation also has two Async overloads that
' call InvokeAsync and hand completion to a private handler, which turns the framework's
' InvokeCompletedEventArgs into a typed Completed event. Every operation attaches the object held
' in RennotorHeaderInfoValue as a SOAP header, so that value is shared by all calls made on one
' instance and should be set before calling. Url and UseDefaultCredentials are shadowed together
' so that default credentials switched on automatically for a localhost endpoint are switched off
' again when the address moves elsewhere, unless the caller chose them.
Option Strict On
Option Explicit On


Namespace WSCSG_CustomerAccount
    
    ''' <summary>
    ''' The binding name and namespace must match the service description, because the action
    ''' strings and XML element namespaces on every operation below are resolved against them;
    ''' SoapHttpClientProtocol supplies Invoke, InvokeAsync, CancelAsync and the HTTP transport.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="AccountService", [Namespace]:="http://rennotor.com/enterprise/billing/csg/accounts")>  _
    Public Class AccountServicePort
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Backing store for the outgoing header; the framework finds it through the string
        ''' "RennotorHeaderInfoValue" in each operation's SoapHeaderAttribute, not through this
        ''' field.
        ''' </summary>
        Private rennotorHeaderInfoValueField As RennotorHeaderInfo
        
        ''' <summary>
        ''' Each of these callbacks is built on the first Async call for its operation and reused
        ''' afterwards, so one delegate instance serves all later asynchronous calls of that
        ''' operation.
        ''' </summary>
        Private GetAccountsOperationCompleted As System.Threading.SendOrPostCallback
        
        Private UpdateAccountOperationCompleted As System.Threading.SendOrPostCallback
        
        Private UpdateAccountServicePriceOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetCPNIVerificationOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetAccountStatementsAllOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetCustomerStatementsOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetAccountLedgersOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetVerificationOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' False only while the constructor itself turned default credentials on for a localhost
        ''' URL; any caller assignment to UseDefaultCredentials sets it to true, which stops the Url
        ''' setter from changing credentials again.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        ''' <summary>
        ''' Reads the endpoint from application settings; the assignment runs through the shadowed
        ''' Url setter, whose credential check does nothing here because the base URL is still unset
        ''' and IsLocalFileSystemWebService returns false for Nothing or empty.
        ''' </summary>
        Public Sub New()
            MyBase.New
            Me.Url = Global.EBSServicesProvider.My.MySettings.Default.EBSServicesProvider_WSCSG_CustomerAccount_AccountServicePort
            ' For example, a configured URL on host localhost at port 8080 passes the check, so
            ' default credentials are enabled.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                Me.UseDefaultCredentials = true
                ' Must follow the assignment above, because the shadowed UseDefaultCredentials
                ' setter just set the flag to true; resetting it records that the choice was
                ' automatic and may be undone by a later Url change.
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' A non-local endpoint counts as explicitly configured, so later Url changes never
                ' touch credentials for this instance.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' The header object sent with every operation; changing it between calls affects all later
        ''' requests from this instance, including asynchronous ones already queued but not yet
        ''' sent.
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
        ''' Shadows the base Url so that a move away from an automatically trusted local endpoint
        ''' also drops the credentials that were enabled for it.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' All three conditions must hold: the current URL is local, credentials were not
                ' set by a caller, and the new URL is not local. Example: constructed with a
                ' localhost URL on port 8080, then set to a URL on another host, the base
                ' credentials are turned off; set to another localhost URL on port 9000, they stay
                ' on. A non-empty value that System.Uri cannot parse throws here, but only when
                ' the first two tests pass.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' Writes the base property directly so that the explicit flag stays false.
                    MyBase.UseDefaultCredentials = false
                End If
                ' The base URL is changed after the credential check, since the check reads the
                ' old value from MyBase.Url.
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' Shadows the base property only to record that the caller made the choice.
        ''' </summary>
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                MyBase.UseDefaultCredentials = value
                ' Once true this flag is never reset outside the constructor, so the Url setter
                ' leaves credentials alone from then on.
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        ''' <summary>
        ''' Raised only by the matching completion handler below; a handler must be attached before
        ''' the asynchronous call finishes, or the result is dropped.
        ''' </summary>
        Public Event GetAccountsCompleted As GetAccountsCompletedEventHandler
        
        Public Event UpdateAccountCompleted As UpdateAccountCompletedEventHandler
        
        Public Event UpdateAccountServicePriceCompleted As UpdateAccountServicePriceCompletedEventHandler
        
        Public Event GetCPNIVerificationCompleted As GetCPNIVerificationCompletedEventHandler
        
        Public Event GetAccountStatementsAllCompleted As GetAccountStatementsAllCompletedEventHandler
        
        Public Event GetCustomerStatementsCompleted As GetCustomerStatementsCompletedEventHandler
        
        Public Event GetAccountLedgersCompleted As GetAccountLedgersCompletedEventHandler
        
        Public Event GetVerificationCompleted As GetVerificationCompletedEventHandler
        
        ''' <summary>
        ''' Document/literal with Bare parameters: the request object is serialized as the whole
        ''' body element in the accounts namespace, and the first action string differs from the
        ''' method name passed to Invoke. A SOAP fault returned by the service surfaces as an
        ''' exception from Invoke rather than as a response object.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://rennotor.com/enterprise/billing/csg/accounts:getAccountsIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare),  _
         System.Web.Services.Protocols.SoapHeaderAttribute("RennotorHeaderInfoValue")>  _
        Public Function GetAccounts(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://rennotor.com/enterprise/billing/csg/accounts")> ByVal GetAccountsRequest As GetAccountsRequest) As <System.Xml.Serialization.XmlElementAttribute("GetAccountsResponse", [Namespace]:="http://rennotor.com/enterprise/billing/csg/accounts")> GetAccountsResponse
            ' The one-element array carries the request; results(0) is the deserialized response
            ' element, cast without a type check.
            Dim results() As Object = Me.Invoke("GetAccounts", New Object() {GetAccountsRequest})
            Return CType(results(0),GetAccountsResponse)
        End Function
        
        ''' <summary>
        ''' Passes Nothing as userState, so the call cannot be told apart from other state-less
        ''' calls in the completed event or in CancelAsync.
        ''' </summary>
        Public Overloads Sub GetAccountsAsync(ByVal GetAccountsRequest As GetAccountsRequest)
            Me.GetAccountsAsync(GetAccountsRequest, Nothing)
        End Sub
        
        ''' <summary>
        ''' userState comes back unchanged in the completed event arguments and is the key that
        ''' CancelAsync uses to find this call.
        ''' </summary>
        Public Overloads Sub GetAccountsAsync(ByVal GetAccountsRequest As GetAccountsRequest, ByVal userState As Object)
            If (Me.GetAccountsOperationCompleted Is Nothing) Then
                Me.GetAccountsOperationCompleted = AddressOf Me.OnGetAccountsOperationCompleted
            End If
            Me.InvokeAsync("GetAccounts", New Object() {GetAccountsRequest}, Me.GetAccountsOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs through the callback given to InvokeAsync; arg is the framework's
        ''' InvokeCompletedEventArgs, whose results, error, cancel flag and user state are copied
        ''' into the typed event arguments.
        ''' </summary>
        Private Sub OnGetAccountsOperationCompleted(ByVal arg As Object)
            ' GetAccountsCompletedEvent is the hidden delegate field Visual Basic declares for the
            ' GetAccountsCompleted event; when nobody has subscribed, the response and any error
            ' are discarded without notice.
            If (Not (Me.GetAccountsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetAccountsCompleted(Me, New GetAccountsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same request/response pattern as GetAccounts, with the updateAccountIn action; the call
        ''' changes data on the service, so a caller that retries after an exception may repeat the
        ''' update.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://rennotor.com/enterprise/billing/csg/accounts:updateAccountIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare),  _
         System.Web.Services.Protocols.SoapHeaderAttribute("RennotorHeaderInfoValue")>  _
        Public Function UpdateAccount(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://rennotor.com/enterprise/billing/csg/accounts")> ByVal UpdateAccountRequest As UpdateAccountRequest) As <System.Xml.Serialization.XmlElementAttribute("UpdateAccountResponse", [Namespace]:="http://rennotor.com/enterprise/billing/csg/accounts")> UpdateAccountResponse
            Dim results() As Object = Me.Invoke("UpdateAccount", New Object() {UpdateAccountRequest})
            Return CType(results(0),UpdateAccountResponse)
        End Function
        
        Public Overloads Sub UpdateAccountAsync(ByVal UpdateAccountRequest As UpdateAccountRequest)
            Me.UpdateAccountAsync(UpdateAccountRequest, Nothing)
        End Sub
        
        ''' <summary>
        ''' The completion delegate is created once per instance and reused for every later
        ''' UpdateAccount request.
        ''' </summary>
        Public Overloads Sub UpdateAccountAsync(ByVal UpdateAccountRequest As UpdateAccountRequest, ByVal userState As Object)
            If (Me.UpdateAccountOperationCompleted Is Nothing) Then
                Me.UpdateAccountOperationCompleted = AddressOf Me.OnUpdateAccountOperationCompleted
            End If
            Me.InvokeAsync("UpdateAccount", New Object() {UpdateAccountRequest}, Me.UpdateAccountOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Errors from the update reach callers only through the Error property of the event
        ''' arguments, and only when a handler is attached.
        ''' </summary>
        Private Sub OnUpdateAccountOperationCompleted(ByVal arg As Object)
            If (Not (Me.UpdateAccountCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent UpdateAccountCompleted(Me, New UpdateAccountCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sent under the updateAccountServicePriceIn action; the request type alone defines which
        ''' account and price are affected.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://rennotor.com/enterprise/billing/csg/accounts:updateAccountServicePriceIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare),  _
         System.Web.Services.Protocols.SoapHeaderAttribute("RennotorHeaderInfoValue")>  _
        Public Function UpdateAccountServicePrice(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://rennotor.com/enterprise/billing/csg/accounts")> ByVal UpdateAccountServicePriceRequest As UpdateAccountServicePriceRequest) As <System.Xml.Serialization.XmlElementAttribute("UpdateAccountServicePriceResponse", [Namespace]:="http://rennotor.com/enterprise/billing/csg/accounts")> UpdateAccountServicePriceResponse
            Dim results() As Object = Me.Invoke("UpdateAccountServicePrice", New Object() {UpdateAccountServicePriceRequest})
            Return CType(results(0),UpdateAccountServicePriceResponse)
        End Function
        
        Public Overloads Sub UpdateAccountServicePriceAsync(ByVal UpdateAccountServicePriceRequest As UpdateAccountServicePriceRequest)
            Me.UpdateAccountServicePriceAsync(UpdateAccountServicePriceRequest, Nothing)
        End Sub
        
        ''' <summary>
        ''' Lazily binds the completion handler, then queues the call with the caller's state for
        ''' later matching.
        ''' </summary>
        Public Overloads Sub UpdateAccountServicePriceAsync(ByVal UpdateAccountServicePriceRequest As UpdateAccountServicePriceRequest, ByVal userState As Object)
            If (Me.UpdateAccountServicePriceOperationCompleted Is Nothing) Then
                Me.UpdateAccountServicePriceOperationCompleted = AddressOf Me.OnUpdateAccountServicePriceOperationCompleted
            End If
            Me.InvokeAsync("UpdateAccountServicePrice", New Object() {UpdateAccountServicePriceRequest}, Me.UpdateAccountServicePriceOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Forwards the invoke result to UpdateAccountServicePriceCompleted subscribers, or drops
        ''' it when there are none.
        ''' </summary>
        Private Sub OnUpdateAccountServicePriceOperationCompleted(ByVal arg As Object)
            If (Not (Me.UpdateAccountServicePriceCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent UpdateAccountServicePriceCompleted(Me, New UpdateAccountServicePriceCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Uses the getCPNIVerificationIn action; like the other operations, it carries the shared
        ''' header.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://rennotor.com/enterprise/billing/csg/accounts:getCPNIVerificationIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare),  _
         System.Web.Services.Protocols.SoapHeaderAttribute("RennotorHeaderInfoValue")>  _
        Public Function GetCPNIVerification(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://rennotor.com/enterprise/billing/csg/accounts")> ByVal GetCPNIVerificationRequest As GetCPNIVerificationRequest) As <System.Xml.Serialization.XmlElementAttribute("GetCPNIVerificationResponse", [Namespace]:="http://rennotor.com/enterprise/billing/csg/accounts")> GetCPNIVerificationResponse
            Dim results() As Object = Me.Invoke("GetCPNIVerification", New Object() {GetCPNIVerificationRequest})
            Return CType(results(0),GetCPNIVerificationResponse)
        End Function
        
        Public Overloads Sub GetCPNIVerificationAsync(ByVal GetCPNIVerificationRequest As GetCPNIVerificationRequest)
            Me.GetCPNIVerificationAsync(GetCPNIVerificationRequest, Nothing)
        End Sub
        
        ''' <summary>
        ''' One cached delegate serves all GetCPNIVerification asynchronous calls on this instance.
        ''' </summary>
        Public Overloads Sub GetCPNIVerificationAsync(ByVal GetCPNIVerificationRequest As GetCPNIVerificationRequest, ByVal userState As Object)
            If (Me.GetCPNIVerificationOperationCompleted Is Nothing) Then
                Me.GetCPNIVerificationOperationCompleted = AddressOf Me.OnGetCPNIVerificationOperationCompleted
            End If
            Me.InvokeAsync("GetCPNIVerification", New Object() {GetCPNIVerificationRequest}, Me.GetCPNIVerificationOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion for GetCPNIVerification follows the same copy-and-raise path as the other
        ''' handlers.
        ''' </summary>
        Private Sub OnGetCPNIVerificationOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetCPNIVerificationCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetCPNIVerificationCompleted(Me, New GetCPNIVerificationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sent under the getAccountStatementsAllIn action and returns one
        ''' GetAccountStatementsAllResponse element.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://rennotor.com/enterprise/billing/csg/accounts:getAccountStatementsAllIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare),  _
         System.Web.Services.Protocols.SoapHeaderAttribute("RennotorHeaderInfoValue")>  _
        Public Function GetAccountStatementsAll(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://rennotor.com/enterprise/billing/csg/accounts")> ByVal GetAccountStatementsAllRequest As GetAccountStatementsAllRequest) As <System.Xml.Serialization.XmlElementAttribute("GetAccountStatementsAllResponse", [Namespace]:="http://rennotor.com/enterprise/billing/csg/accounts")> GetAccountStatementsAllResponse
            Dim results() As Object = Me.Invoke("GetAccountStatementsAll", New Object() {GetAccountStatementsAllRequest})
            Return CType(results(0),GetAccountStatementsAllResponse)
        End Function
        
        Public Overloads Sub GetAccountStatementsAllAsync(ByVal GetAccountStatementsAllRequest As GetAccountStatementsAllRequest)
            Me.GetAccountStatementsAllAsync(GetAccountStatementsAllRequest, Nothing)
        End Sub
        
        ''' <summary>
        ''' Queues GetAccountStatementsAll; the result arrives only through
        ''' GetAccountStatementsAllCompleted.
        ''' </summary>
        Public Overloads Sub GetAccountStatementsAllAsync(ByVal GetAccountStatementsAllRequest As GetAccountStatementsAllRequest, ByVal userState As Object)
            If (Me.GetAccountStatementsAllOperationCompleted Is Nothing) Then
                Me.GetAccountStatementsAllOperationCompleted = AddressOf Me.OnGetAccountStatementsAllOperationCompleted
            End If
            Me.InvokeAsync("GetAccountStatementsAll", New Object() {GetAccountStatementsAllRequest}, Me.GetAccountStatementsAllOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Builds GetAccountStatementsAllCompletedEventArgs from the framework's results array
        ''' without reading it here.
        ''' </summary>
        Private Sub OnGetAccountStatementsAllOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetAccountStatementsAllCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetAccountStatementsAllCompleted(Me, New GetAccountStatementsAllCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sent under the getCustomerStatementsIn action; the request and response types are
        ''' separate from those of GetAccountStatementsAll.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://rennotor.com/enterprise/billing/csg/accounts:getCustomerStatementsIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare),  _
         System.Web.Services.Protocols.SoapHeaderAttribute("RennotorHeaderInfoValue")>  _
        Public Function GetCustomerStatements(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://rennotor.com/enterprise/billing/csg/accounts")> ByVal GetCustomerStatementsRequest As GetCustomerStatementsRequest) As <System.Xml.Serialization.XmlElementAttribute("GetCustomerStatementsResponse", [Namespace]:="http://rennotor.com/enterprise/billing/csg/accounts")> GetCustomerStatementsResponse
            Dim results() As Object = Me.Invoke("GetCustomerStatements", New Object() {GetCustomerStatementsRequest})
            Return CType(results(0),GetCustomerStatementsResponse)
        End Function
        
        Public Overloads Sub GetCustomerStatementsAsync(ByVal GetCustomerStatementsRequest As GetCustomerStatementsRequest)
            Me.GetCustomerStatementsAsync(GetCustomerStatementsRequest, Nothing)
        End Sub
        
        ''' <summary>
        ''' Binds the handler on first use, so the first asynchronous call does a little more work
        ''' than later ones.
        ''' </summary>
        Public Overloads Sub GetCustomerStatementsAsync(ByVal GetCustomerStatementsRequest As GetCustomerStatementsRequest, ByVal userState As Object)
            If (Me.GetCustomerStatementsOperationCompleted Is Nothing) Then
                Me.GetCustomerStatementsOperationCompleted = AddressOf Me.OnGetCustomerStatementsOperationCompleted
            End If
            Me.InvokeAsync("GetCustomerStatements", New Object() {GetCustomerStatementsRequest}, Me.GetCustomerStatementsOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises GetCustomerStatementsCompleted with whatever the framework reported, including
        ''' cancellation.
        ''' </summary>
        Private Sub OnGetCustomerStatementsOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetCustomerStatementsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetCustomerStatementsCompleted(Me, New GetCustomerStatementsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sent under the getAccountLedgersIn action, with the same Bare body layout and response
        ''' cast as the other operations.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://rennotor.com/enterprise/billing/csg/accounts:getAccountLedgersIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare),  _
         System.Web.Services.Protocols.SoapHeaderAttribute("RennotorHeaderInfoValue")>  _
        Public Function GetAccountLedgers(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://rennotor.com/enterprise/billing/csg/accounts")> ByVal GetAccountLedgersRequest As GetAccountLedgersRequest) As <System.Xml.Serialization.XmlElementAttribute("GetAccountLedgersResponse", [Namespace]:="http://rennotor.com/enterprise/billing/csg/accounts")> GetAccountLedgersResponse
            Dim results() As Object = Me.Invoke("GetAccountLedgers", New Object() {GetAccountLedgersRequest})
            Return CType(results(0),GetAccountLedgersResponse)
        End Function
        
        Public Overloads Sub GetAccountLedgersAsync(ByVal GetAccountLedgersRequest As GetAccountLedgersRequest)
            Me.GetAccountLedgersAsync(GetAccountLedgersRequest, Nothing)
        End Sub
        
        ''' <summary>
        ''' Queues GetAccountLedgers with the caller's state so that it can be cancelled or matched
        ''' later.
        ''' </summary>
        Public Overloads Sub GetAccountLedgersAsync(ByVal GetAccountLedgersRequest As GetAccountLedgersRequest, ByVal userState As Object)
            If (Me.GetAccountLedgersOperationCompleted Is Nothing) Then
                Me.GetAccountLedgersOperationCompleted = AddressOf Me.OnGetAccountLedgersOperationCompleted
            End If
            Me.InvokeAsync("GetAccountLedgers", New Object() {GetAccountLedgersRequest}, Me.GetAccountLedgersOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises GetAccountLedgersCompleted only when a handler has been attached.
        ''' </summary>
        Private Sub OnGetAccountLedgersOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetAccountLedgersCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetAccountLedgersCompleted(Me, New GetAccountLedgersCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sent under the getVerificationIn action; it is a separate operation from
        ''' GetCPNIVerification with its own request and response types.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://rennotor.com/enterprise/billing/csg/accounts:getVerificationIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare),  _
         System.Web.Services.Protocols.SoapHeaderAttribute("RennotorHeaderInfoValue")>  _
        Public Function GetVerification(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://rennotor.com/enterprise/billing/csg/accounts")> ByVal GetVerificationRequest As GetVerificationRequest) As <System.Xml.Serialization.XmlElementAttribute("GetVerificationResponse", [Namespace]:="http://rennotor.com/enterprise/billing/csg/accounts")> GetVerificationResponse
            Dim results() As Object = Me.Invoke("GetVerification", New Object() {GetVerificationRequest})
            Return CType(results(0),GetVerificationResponse)
        End Function
        
        Public Overloads Sub GetVerificationAsync(ByVal GetVerificationRequest As GetVerificationRequest)
            Me.GetVerificationAsync(GetVerificationRequest, Nothing)
        End Sub
        
        ''' <summary>
        ''' Last of the eight asynchronous starters; it follows the same lazy delegate binding as
        ''' the rest.
        ''' </summary>
        Public Overloads Sub GetVerificationAsync(ByVal GetVerificationRequest As GetVerificationRequest, ByVal userState As Object)
            If (Me.GetVerificationOperationCompleted Is Nothing) Then
                Me.GetVerificationOperationCompleted = AddressOf Me.OnGetVerificationOperationCompleted
            End If
            Me.InvokeAsync("GetVerification", New Object() {GetVerificationRequest}, Me.GetVerificationOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Copies the completion data into GetVerificationCompletedEventArgs and raises the event.
        ''' </summary>
        Private Sub OnGetVerificationOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetVerificationCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetVerificationCompleted(Me, New GetVerificationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Forwards to the base class, which cancels the pending asynchronous call registered with
        ''' the same userState; the operation's completed event then reports it as cancelled.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
        
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            ' The System.Uri constructor throws for strings it cannot parse as an absolute URI, so
            ' callers reach this line only with a non-empty value.
            Dim wsUri As System.Uri = New System.Uri(url)
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
    
    ''' <summary>
    ''' SOAP header type named by every operation of AccountServicePort; it is serialized as a root
    ''' element in the accounts namespace and is never written as a nil element.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://rennotor.com/enterprise/billing/csg/accounts"),  _
     System.Xml.Serialization.XmlRootAttribute([Namespace]:="http://rennotor.com/enterprise/billing/csg/accounts", IsNullable:=false)>  _
    Public Class RennotorHeaderInfo
        Inherits System.Web.Services.Protocols.SoapHeader
        
        ''' <summary>
        ''' Sent with each request from the proxy that holds this header; the header object is
        ''' reused across calls, so the caller decides whether to set a new value per call.
        ''' </summary>
        Private tranIdField As System.Guid
        
        ''' <summary>
        ''' Serialized as a child element of the header; what the service does with it is decided on
        ''' the service side.
        ''' </summary>
        Private logOnlyField As Boolean
        
        Private overrideCacheField As Boolean
        
        ''' <summary>
        ''' Typed with DataSourceOverrideType; it is serialized by name like the other members.
        ''' </summary>
        Private dataSourceOverrideField As DataSourceOverrideType
        
        ''' <summary>
        ''' Stores attributes found on the header element that match no other member, so they
        ''' survive a read and are written back on the next write.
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
        
        Public Property OverrideCache() As Boolean
            Get
                Return Me.overrideCacheField
            End Get
            Set
                Me.overrideCacheField = value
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
        ''' XmlAnyAttribute makes the serializer fill this array with unmatched attributes when
        ''' reading and emit its contents when writing; Nothing writes no extra attributes.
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
