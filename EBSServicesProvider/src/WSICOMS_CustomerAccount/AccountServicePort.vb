Option Strict On
Option Explicit On

Namespace WSICOMS_CustomerAccount
        ''' <summary>
        ''' Client proxy that sends each account operation as a document-literal SOAP message over
        ''' HTTP through the base SoapHttpClientProtocol, with both header properties attached to
        ''' every call. Each operation has a blocking function that calls Invoke and casts the first
        ''' result, an async method that lazily caches its SendOrPostCallback and calls InvokeAsync,
        ''' and an overload that passes Nothing as user state. When an async call finishes, its
        ''' private handler wraps the base completion args in an operation-specific type and raises
        ''' the matching event. The shadowed Url and UseDefaultCredentials share one flag, so
        ''' automatic local credentials are dropped when the endpoint moves elsewhere.
        ''' </summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="AccountService", [Namespace]:="http://rennotor.com/enterprise/billing/icoms/accounts")>  _
    Public Class AccountServicePort
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Header object for every operation. The SoapHeaderAttribute on each method names the
        ''' RennotorHeaderInfoValue property, not this field, so that property name is what the
        ''' binding depends on.
        ''' </summary>
        Private rennotorHeaderInfoValueField As RennotorHeaderInfo
        
        ''' <summary>
        ''' Second header for every operation, bound the same way through the IcomsSoapHeaderValue
        ''' property name.
        ''' </summary>
        Private icomsSoapHeaderValueField As IcomsSoapHeader
        
        ''' <summary>
        ''' One cached callback per operation. Each stays Nothing until the first async call of its
        ''' operation; that call creates it, and later calls reuse it.
        ''' </summary>
        Private PingOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetAccountsOperationCompleted As System.Threading.SendOrPostCallback
        
        Private UpdateAccountOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetAccountStatementsAllOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetAccountDetailsOperationCompleted As System.Threading.SendOrPostCallback
        
        Private AddEFTPaymentOperationCompleted As System.Threading.SendOrPostCallback
        
        Private AddCardPaymentOperationCompleted As System.Threading.SendOrPostCallback
        
        Private UpdateAccountServicePriceOperationCompleted As System.Threading.SendOrPostCallback
        
        Private AddAccountOperationCompleted As System.Threading.SendOrPostCallback
        
        Private DeleteRecurringPaymentOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetCPNIVerificationOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetVerificationOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' True once a caller has written UseDefaultCredentials, or when the constructor found a
        ''' non-local URL. While it is False, the Url setter may turn default credentials off on its
        ''' own.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        ''' <summary>
        ''' Takes the endpoint from application settings and picks the starting credential mode from
        ''' it, so changing that setting moves every new instance to the new endpoint.
        ''' </summary>
        Public Sub New()
            MyBase.New
            ' Goes through the shadowed Url setter below, so the credential rule there also
            ' applies to this first assignment.
            Me.Url = Global.EBSServicesProvider.My.MySettings.Default.EBSServicesProvider_WSICOMS_CustomerAccount_AccountServicePort
            ' Example: a setting that points at localhost on port 8080 passes the check, so
            ' default credentials are switched on. The same host with no port uses port 80 for
            ' http and takes the Else branch.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                Me.UseDefaultCredentials = true
                ' Must come after the line above. The shadowed UseDefaultCredentials setter has
                ' just set the flag to True; clearing it here marks the credentials as chosen
                ' automatically, so a later Url change can undo them.
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' A non-local endpoint leaves credentials at the base default but counts as
                ' explicit. Nothing in this class sets the flag back to False after this, so later
                ' Url changes never touch UseDefaultCredentials for this instance.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' Set this before calling an operation that needs the header. The base class reads the
        ''' property when it builds each message, so a new value affects every later call on this
        ''' instance, async ones included.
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
        ''' Same role as RennotorHeaderInfoValue, for the second header; both are declared on every
        ''' operation in this class.
        ''' </summary>
        Public Property IcomsSoapHeaderValue() As IcomsSoapHeader
            Get
                Return Me.icomsSoapHeaderValueField
            End Get
            Set
                Me.icomsSoapHeaderValueField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Shadows the base property so that leaving a local endpoint can reset credentials. Code
        ''' that holds this object as the base type calls the base setter directly and skips that
        ''' reset.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' All three must hold: the current URL is local, default credentials were switched
                ' on automatically, and the new URL is not local. Example: built for localhost on
                ' port 8080, then given a remote host on port 80, default credentials go off;
                ' given localhost on port 9000 instead, they stay on.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' Writes the base property directly so the flag stays False; going through the
                    ' shadowed setter would mark the choice as explicit and stop any later reset.
                    MyBase.UseDefaultCredentials = false
                End If
                ' Stored only after the check, because the check has to compare against the old
                ' base URL.
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' Any write through this property, even one that repeats the current value, marks the
        ''' credential choice as explicit and stops the Url setter from changing it afterwards.
        ''' </summary>
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                MyBase.UseDefaultCredentials = value
                ' From here on the Url setter leaves the caller's choice alone, whatever URLs
                ' follow.
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        ''' <summary>
        ''' One event per operation. Each is raised only for calls started with the matching Async
        ''' method; the blocking functions return their result directly and raise nothing.
        ''' </summary>
        Public Event PingCompleted As PingCompletedEventHandler
        
        Public Event GetAccountsCompleted As GetAccountsCompletedEventHandler
        
        Public Event UpdateAccountCompleted As UpdateAccountCompletedEventHandler
        
        Public Event GetAccountStatementsAllCompleted As GetAccountStatementsAllCompletedEventHandler
        
        Public Event GetAccountDetailsCompleted As GetAccountDetailsCompletedEventHandler
        
        Public Event AddEFTPaymentCompleted As AddEFTPaymentCompletedEventHandler
        
        Public Event AddCardPaymentCompleted As AddCardPaymentCompletedEventHandler
        
        Public Event UpdateAccountServicePriceCompleted As UpdateAccountServicePriceCompletedEventHandler
        
        Public Event AddAccountCompleted As AddAccountCompletedEventHandler
        
        Public Event DeleteRecurringPaymentCompleted As DeleteRecurringPaymentCompletedEventHandler
        
        Public Event GetCPNIVerificationCompleted As GetCPNIVerificationCompletedEventHandler
        
        Public Event GetVerificationCompleted As GetVerificationCompletedEventHandler
        
        ''' <summary>
        ''' The first string is the SOAPAction for Ping. Bare style means the PingRequest object
        ''' itself becomes the body element instead of being wrapped in an element named after the
        ''' method.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://rennotor.com/enterprise/billing/icoms/accounts:pingIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare),  _
         System.Web.Services.Protocols.SoapHeaderAttribute("RennotorHeaderInfoValue"),  _
         System.Web.Services.Protocols.SoapHeaderAttribute("IcomsSoapHeaderValue")>  _
        Public Function Ping(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://rennotor.com/enterprise/billing/icoms/accounts")> ByVal PingRequest As PingRequest) As <System.Xml.Serialization.XmlElementAttribute("PingResponse", [Namespace]:="http://rennotor.com/enterprise/billing/icoms/accounts")> PingResponse
            ' The string must equal this method's name, because the base class looks up this
            ' method's SOAP attributes by it. A SOAP fault from the service comes back here as an
            ' exception rather than as a result.
            Dim results() As Object = Me.Invoke("Ping", New Object() {PingRequest})
            ' The reply body holds one element, mapped to the first slot of the array; the cast
            ' throws if that slot holds some other type.
            Return CType(results(0),PingResponse)
        End Function
        
        ''' <summary>
        ''' Passes Nothing as user state, so calls started this way cannot be told apart by user
        ''' state in CancelAsync or in the completed handler.
        ''' </summary>
        Public Overloads Sub PingAsync(ByVal PingRequest As PingRequest)
            Me.PingAsync(PingRequest, Nothing)
        End Sub
        
        ''' <summary>
        ''' userState travels with the call and comes back in the completed event args; CancelAsync
        ''' also uses it to find the call to cancel.
        ''' </summary>
        Public Overloads Sub PingAsync(ByVal PingRequest As PingRequest, ByVal userState As Object)
            ' Created on first use and then reused, so every async Ping call reports completion
            ' through the same handler.
            If (Me.PingOperationCompleted Is Nothing) Then
                Me.PingOperationCompleted = AddressOf Me.OnPingOperationCompleted
            End If
            ' Returns at once; the outcome arrives later through OnPingOperationCompleted and the
            ' PingCompleted event.
            Me.InvokeAsync("Ping", New Object() {PingRequest}, Me.PingOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Called through the SendOrPostCallback when the base class finishes the call; the
        ''' argument it receives is the base class's InvokeCompletedEventArgs.
        ''' </summary>
        Private Sub OnPingOperationCompleted(ByVal arg As Object)
            ' PingCompletedEvent is the hidden delegate field VB creates for the event. With no
            ' subscriber, no args object is built and the outcome of the call, error included, is
            ' not reported anywhere.
            If (Not (Me.PingCompletedEvent) Is Nothing) Then
                ' The cast gives access to Results, Error, Cancelled and UserState, which the base
                ' class filled when the call ended.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' All four values are passed on unchanged, so a handler must look at Error and
                ' Cancelled before relying on the result.
                RaiseEvent PingCompleted(Me, New PingCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same three-form pattern as Ping. The element name in the return attribute must match
        ''' what the service sends, or the reply cannot be mapped to GetAccountsResponse.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://rennotor.com/enterprise/billing/icoms/accounts:getAccountsIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare),  _
         System.Web.Services.Protocols.SoapHeaderAttribute("RennotorHeaderInfoValue"),  _
         System.Web.Services.Protocols.SoapHeaderAttribute("IcomsSoapHeaderValue")>  _
        Public Function GetAccounts(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://rennotor.com/enterprise/billing/icoms/accounts")> ByVal GetAccountsRequest As GetAccountsRequest) As <System.Xml.Serialization.XmlElementAttribute("GetAccountsResponse", [Namespace]:="http://rennotor.com/enterprise/billing/icoms/accounts")> GetAccountsResponse
            ' As in every operation, the Invoke string is this method's own name; renaming the
            ' method without changing it breaks the call.
            Dim results() As Object = Me.Invoke("GetAccounts", New Object() {GetAccountsRequest})
            Return CType(results(0),GetAccountsResponse)
        End Function
        
        ''' <summary>
        ''' One-argument form; the user state is Nothing, as in the Ping overload.
        ''' </summary>
        Public Overloads Sub GetAccountsAsync(ByVal GetAccountsRequest As GetAccountsRequest)
            Me.GetAccountsAsync(GetAccountsRequest, Nothing)
        End Sub
        
        Public Overloads Sub GetAccountsAsync(ByVal GetAccountsRequest As GetAccountsRequest, ByVal userState As Object)
            If (Me.GetAccountsOperationCompleted Is Nothing) Then
                Me.GetAccountsOperationCompleted = AddressOf Me.OnGetAccountsOperationCompleted
            End If
            Me.InvokeAsync("GetAccounts", New Object() {GetAccountsRequest}, Me.GetAccountsOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetAccountsOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetAccountsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetAccountsCompleted(Me, New GetAccountsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Renaming this method requires changing its Invoke string to match, while the SOAPAction
        ''' and element names are what the service sees and must stay as they are.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://rennotor.com/enterprise/billing/icoms/accounts:updateAccountIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare),  _
         System.Web.Services.Protocols.SoapHeaderAttribute("RennotorHeaderInfoValue"),  _
         System.Web.Services.Protocols.SoapHeaderAttribute("IcomsSoapHeaderValue")>  _
        Public Function UpdateAccount(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://rennotor.com/enterprise/billing/icoms/accounts")> ByVal UpdateAccountRequest As UpdateAccountRequest) As <System.Xml.Serialization.XmlElementAttribute("UpdateAccountResponse", [Namespace]:="http://rennotor.com/enterprise/billing/icoms/accounts")> UpdateAccountResponse
            Dim results() As Object = Me.Invoke("UpdateAccount", New Object() {UpdateAccountRequest})
            Return CType(results(0),UpdateAccountResponse)
        End Function
        
        Public Overloads Sub UpdateAccountAsync(ByVal UpdateAccountRequest As UpdateAccountRequest)
            Me.UpdateAccountAsync(UpdateAccountRequest, Nothing)
        End Sub
        
        Public Overloads Sub UpdateAccountAsync(ByVal UpdateAccountRequest As UpdateAccountRequest, ByVal userState As Object)
            ' Each operation has its own callback field, so completions of different operations
            ' never reach another operation's handler.
            If (Me.UpdateAccountOperationCompleted Is Nothing) Then
                Me.UpdateAccountOperationCompleted = AddressOf Me.OnUpdateAccountOperationCompleted
            End If
            Me.InvokeAsync("UpdateAccount", New Object() {UpdateAccountRequest}, Me.UpdateAccountOperationCompleted, userState)
        End Sub
        
        Private Sub OnUpdateAccountOperationCompleted(ByVal arg As Object)
            If (Not (Me.UpdateAccountCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent UpdateAccountCompleted(Me, New UpdateAccountCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Request and response types follow the GetAccountStatementsAll names; only the first
        ''' element of the reply is returned, as with the other operations.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://rennotor.com/enterprise/billing/icoms/accounts:getAccountStatementsAllIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare),  _
         System.Web.Services.Protocols.SoapHeaderAttribute("RennotorHeaderInfoValue"),  _
         System.Web.Services.Protocols.SoapHeaderAttribute("IcomsSoapHeaderValue")>  _
        Public Function GetAccountStatementsAll(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://rennotor.com/enterprise/billing/icoms/accounts")> ByVal GetAccountStatementsAllRequest As GetAccountStatementsAllRequest) As <System.Xml.Serialization.XmlElementAttribute("GetAccountStatementsAllResponse", [Namespace]:="http://rennotor.com/enterprise/billing/icoms/accounts")> GetAccountStatementsAllResponse
            Dim results() As Object = Me.Invoke("GetAccountStatementsAll", New Object() {GetAccountStatementsAllRequest})
            Return CType(results(0),GetAccountStatementsAllResponse)
        End Function
        
        Public Overloads Sub GetAccountStatementsAllAsync(ByVal GetAccountStatementsAllRequest As GetAccountStatementsAllRequest)
            Me.GetAccountStatementsAllAsync(GetAccountStatementsAllRequest, Nothing)
        End Sub
        
        Public Overloads Sub GetAccountStatementsAllAsync(ByVal GetAccountStatementsAllRequest As GetAccountStatementsAllRequest, ByVal userState As Object)
            If (Me.GetAccountStatementsAllOperationCompleted Is Nothing) Then
                Me.GetAccountStatementsAllOperationCompleted = AddressOf Me.OnGetAccountStatementsAllOperationCompleted
            End If
            Me.InvokeAsync("GetAccountStatementsAll", New Object() {GetAccountStatementsAllRequest}, Me.GetAccountStatementsAllOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetAccountStatementsAllOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetAccountStatementsAllCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetAccountStatementsAllCompleted(Me, New GetAccountStatementsAllCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same pattern and headers as the operations above; it differs only in SOAPAction, request
        ''' type and response element.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://rennotor.com/enterprise/billing/icoms/accounts:getAccountDetailsIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare),  _
         System.Web.Services.Protocols.SoapHeaderAttribute("RennotorHeaderInfoValue"),  _
         System.Web.Services.Protocols.SoapHeaderAttribute("IcomsSoapHeaderValue")>  _
        Public Function GetAccountDetails(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://rennotor.com/enterprise/billing/icoms/accounts")> ByVal GetAccountDetailsRequest As GetAccountDetailsRequest) As <System.Xml.Serialization.XmlElementAttribute("GetAccountDetailsResponse", [Namespace]:="http://rennotor.com/enterprise/billing/icoms/accounts")> GetAccountDetailsResponse
            Dim results() As Object = Me.Invoke("GetAccountDetails", New Object() {GetAccountDetailsRequest})
            Return CType(results(0),GetAccountDetailsResponse)
        End Function
        
        Public Overloads Sub GetAccountDetailsAsync(ByVal GetAccountDetailsRequest As GetAccountDetailsRequest)
            Me.GetAccountDetailsAsync(GetAccountDetailsRequest, Nothing)
        End Sub
        
        Public Overloads Sub GetAccountDetailsAsync(ByVal GetAccountDetailsRequest As GetAccountDetailsRequest, ByVal userState As Object)
            If (Me.GetAccountDetailsOperationCompleted Is Nothing) Then
                Me.GetAccountDetailsOperationCompleted = AddressOf Me.OnGetAccountDetailsOperationCompleted
            End If
            ' Several async calls of this operation can be pending at once; each brings its own
            ' userState back in the completed event.
            Me.InvokeAsync("GetAccountDetails", New Object() {GetAccountDetailsRequest}, Me.GetAccountDetailsOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetAccountDetailsOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetAccountDetailsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetAccountDetailsCompleted(Me, New GetAccountDetailsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' AddEFTPayment and AddCardPayment below share one structure; they differ only in
        ''' SOAPAction, request type and response element.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://rennotor.com/enterprise/billing/icoms/accounts:addEFTPaymentIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare),  _
         System.Web.Services.Protocols.SoapHeaderAttribute("RennotorHeaderInfoValue"),  _
         System.Web.Services.Protocols.SoapHeaderAttribute("IcomsSoapHeaderValue")>  _
        Public Function AddEFTPayment(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://rennotor.com/enterprise/billing/icoms/accounts")> ByVal AddEFTPaymentRequest As AddEFTPaymentRequest) As <System.Xml.Serialization.XmlElementAttribute("AddEFTPaymentResponse", [Namespace]:="http://rennotor.com/enterprise/billing/icoms/accounts")> AddEFTPaymentResponse
            Dim results() As Object = Me.Invoke("AddEFTPayment", New Object() {AddEFTPaymentRequest})
            Return CType(results(0),AddEFTPaymentResponse)
        End Function
        
        Public Overloads Sub AddEFTPaymentAsync(ByVal AddEFTPaymentRequest As AddEFTPaymentRequest)
            Me.AddEFTPaymentAsync(AddEFTPaymentRequest, Nothing)
        End Sub
        
        Public Overloads Sub AddEFTPaymentAsync(ByVal AddEFTPaymentRequest As AddEFTPaymentRequest, ByVal userState As Object)
            If (Me.AddEFTPaymentOperationCompleted Is Nothing) Then
                Me.AddEFTPaymentOperationCompleted = AddressOf Me.OnAddEFTPaymentOperationCompleted
            End If
            Me.InvokeAsync("AddEFTPayment", New Object() {AddEFTPaymentRequest}, Me.AddEFTPaymentOperationCompleted, userState)
        End Sub
        
        Private Sub OnAddEFTPaymentOperationCompleted(ByVal arg As Object)
            If (Not (Me.AddEFTPaymentCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent AddEFTPaymentCompleted(Me, New AddEFTPaymentCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same headers as the other operations, so whatever header values are set at call time go
        ''' out with the card payment request.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://rennotor.com/enterprise/billing/icoms/accounts:addCardPaymentIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare),  _
         System.Web.Services.Protocols.SoapHeaderAttribute("RennotorHeaderInfoValue"),  _
         System.Web.Services.Protocols.SoapHeaderAttribute("IcomsSoapHeaderValue")>  _
        Public Function AddCardPayment(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://rennotor.com/enterprise/billing/icoms/accounts")> ByVal AddCardPaymentRequest As AddCardPaymentRequest) As <System.Xml.Serialization.XmlElementAttribute("AddCardPaymentResponse", [Namespace]:="http://rennotor.com/enterprise/billing/icoms/accounts")> AddCardPaymentResponse
            Dim results() As Object = Me.Invoke("AddCardPayment", New Object() {AddCardPaymentRequest})
            Return CType(results(0),AddCardPaymentResponse)
        End Function
        
        Public Overloads Sub AddCardPaymentAsync(ByVal AddCardPaymentRequest As AddCardPaymentRequest)
            Me.AddCardPaymentAsync(AddCardPaymentRequest, Nothing)
        End Sub
        
        Public Overloads Sub AddCardPaymentAsync(ByVal AddCardPaymentRequest As AddCardPaymentRequest, ByVal userState As Object)
            If (Me.AddCardPaymentOperationCompleted Is Nothing) Then
                Me.AddCardPaymentOperationCompleted = AddressOf Me.OnAddCardPaymentOperationCompleted
            End If
            Me.InvokeAsync("AddCardPayment", New Object() {AddCardPaymentRequest}, Me.AddCardPaymentOperationCompleted, userState)
        End Sub
        
        Private Sub OnAddCardPaymentOperationCompleted(ByVal arg As Object)
            If (Not (Me.AddCardPaymentCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent AddCardPaymentCompleted(Me, New AddCardPaymentCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same pattern; the response element is UpdateAccountServicePriceResponse in the service
        ''' namespace.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://rennotor.com/enterprise/billing/icoms/accounts:updateAccountServicePriceIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare),  _
         System.Web.Services.Protocols.SoapHeaderAttribute("RennotorHeaderInfoValue"),  _
         System.Web.Services.Protocols.SoapHeaderAttribute("IcomsSoapHeaderValue")>  _
        Public Function UpdateAccountServicePrice(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://rennotor.com/enterprise/billing/icoms/accounts")> ByVal UpdateAccountServicePriceRequest As UpdateAccountServicePriceRequest) As <System.Xml.Serialization.XmlElementAttribute("UpdateAccountServicePriceResponse", [Namespace]:="http://rennotor.com/enterprise/billing/icoms/accounts")> UpdateAccountServicePriceResponse
            Dim results() As Object = Me.Invoke("UpdateAccountServicePrice", New Object() {UpdateAccountServicePriceRequest})
            Return CType(results(0),UpdateAccountServicePriceResponse)
        End Function
        
        Public Overloads Sub UpdateAccountServicePriceAsync(ByVal UpdateAccountServicePriceRequest As UpdateAccountServicePriceRequest)
            Me.UpdateAccountServicePriceAsync(UpdateAccountServicePriceRequest, Nothing)
        End Sub
        
        Public Overloads Sub UpdateAccountServicePriceAsync(ByVal UpdateAccountServicePriceRequest As UpdateAccountServicePriceRequest, ByVal userState As Object)
            If (Me.UpdateAccountServicePriceOperationCompleted Is Nothing) Then
                Me.UpdateAccountServicePriceOperationCompleted = AddressOf Me.OnUpdateAccountServicePriceOperationCompleted
            End If
            Me.InvokeAsync("UpdateAccountServicePrice", New Object() {UpdateAccountServicePriceRequest}, Me.UpdateAccountServicePriceOperationCompleted, userState)
        End Sub
        
        Private Sub OnUpdateAccountServicePriceOperationCompleted(ByVal arg As Object)
            If (Not (Me.UpdateAccountServicePriceCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent UpdateAccountServicePriceCompleted(Me, New UpdateAccountServicePriceCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same pattern; the request is sent as the body element itself because of Bare style.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://rennotor.com/enterprise/billing/icoms/accounts:addAccountIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare),  _
         System.Web.Services.Protocols.SoapHeaderAttribute("RennotorHeaderInfoValue"),  _
         System.Web.Services.Protocols.SoapHeaderAttribute("IcomsSoapHeaderValue")>  _
        Public Function AddAccount(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://rennotor.com/enterprise/billing/icoms/accounts")> ByVal AddAccountRequest As AddAccountRequest) As <System.Xml.Serialization.XmlElementAttribute("AddAccountResponse", [Namespace]:="http://rennotor.com/enterprise/billing/icoms/accounts")> AddAccountResponse
            Dim results() As Object = Me.Invoke("AddAccount", New Object() {AddAccountRequest})
            Return CType(results(0),AddAccountResponse)
        End Function
        
        Public Overloads Sub AddAccountAsync(ByVal AddAccountRequest As AddAccountRequest)
            Me.AddAccountAsync(AddAccountRequest, Nothing)
        End Sub
        
        Public Overloads Sub AddAccountAsync(ByVal AddAccountRequest As AddAccountRequest, ByVal userState As Object)
            If (Me.AddAccountOperationCompleted Is Nothing) Then
                Me.AddAccountOperationCompleted = AddressOf Me.OnAddAccountOperationCompleted
            End If
            Me.InvokeAsync("AddAccount", New Object() {AddAccountRequest}, Me.AddAccountOperationCompleted, userState)
        End Sub
        
        Private Sub OnAddAccountOperationCompleted(ByVal arg As Object)
            If (Not (Me.AddAccountCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent AddAccountCompleted(Me, New AddAccountCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The response element is named DeleteRecurringCardPaymentResponse, not after the request.
        ''' The return attribute and the cast below both use that name and must stay in step.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://rennotor.com/enterprise/billing/icoms/accounts:deleteRecurringPaymentIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare),  _
         System.Web.Services.Protocols.SoapHeaderAttribute("RennotorHeaderInfoValue"),  _
         System.Web.Services.Protocols.SoapHeaderAttribute("IcomsSoapHeaderValue")>  _
        Public Function DeleteRecurringPayment(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://rennotor.com/enterprise/billing/icoms/accounts")> ByVal DeleteRecurringPaymentRequest As DeleteRecurringPaymentRequest) As <System.Xml.Serialization.XmlElementAttribute("DeleteRecurringCardPaymentResponse", [Namespace]:="http://rennotor.com/enterprise/billing/icoms/accounts")> DeleteRecurringCardPaymentResponse
            ' The Invoke string is the method name, DeleteRecurringPayment, even though the
            ' response type carries a different name.
            Dim results() As Object = Me.Invoke("DeleteRecurringPayment", New Object() {DeleteRecurringPaymentRequest})
            Return CType(results(0),DeleteRecurringCardPaymentResponse)
        End Function
        
        Public Overloads Sub DeleteRecurringPaymentAsync(ByVal DeleteRecurringPaymentRequest As DeleteRecurringPaymentRequest)
            Me.DeleteRecurringPaymentAsync(DeleteRecurringPaymentRequest, Nothing)
        End Sub
        
        Public Overloads Sub DeleteRecurringPaymentAsync(ByVal DeleteRecurringPaymentRequest As DeleteRecurringPaymentRequest, ByVal userState As Object)
            If (Me.DeleteRecurringPaymentOperationCompleted Is Nothing) Then
                Me.DeleteRecurringPaymentOperationCompleted = AddressOf Me.OnDeleteRecurringPaymentOperationCompleted
            End If
            Me.InvokeAsync("DeleteRecurringPayment", New Object() {DeleteRecurringPaymentRequest}, Me.DeleteRecurringPaymentOperationCompleted, userState)
        End Sub
        
        Private Sub OnDeleteRecurringPaymentOperationCompleted(ByVal arg As Object)
            If (Not (Me.DeleteRecurringPaymentCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The event is named after the method, DeleteRecurringPaymentCompleted, not after
                ' the response type.
                RaiseEvent DeleteRecurringPaymentCompleted(Me, New DeleteRecurringPaymentCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' GetCPNIVerification and GetVerification are separate operations, each with its own
        ''' SOAPAction, types, callback field and event.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://rennotor.com/enterprise/billing/icoms/accounts:getCPNIVerificationIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare),  _
         System.Web.Services.Protocols.SoapHeaderAttribute("RennotorHeaderInfoValue"),  _
         System.Web.Services.Protocols.SoapHeaderAttribute("IcomsSoapHeaderValue")>  _
        Public Function GetCPNIVerification(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://rennotor.com/enterprise/billing/icoms/accounts")> ByVal GetCPNIVerificationRequest As GetCPNIVerificationRequest) As <System.Xml.Serialization.XmlElementAttribute("GetCPNIVerificationResponse", [Namespace]:="http://rennotor.com/enterprise/billing/icoms/accounts")> GetCPNIVerificationResponse
            Dim results() As Object = Me.Invoke("GetCPNIVerification", New Object() {GetCPNIVerificationRequest})
            Return CType(results(0),GetCPNIVerificationResponse)
        End Function
        
        Public Overloads Sub GetCPNIVerificationAsync(ByVal GetCPNIVerificationRequest As GetCPNIVerificationRequest)
            Me.GetCPNIVerificationAsync(GetCPNIVerificationRequest, Nothing)
        End Sub
        
        Public Overloads Sub GetCPNIVerificationAsync(ByVal GetCPNIVerificationRequest As GetCPNIVerificationRequest, ByVal userState As Object)
            If (Me.GetCPNIVerificationOperationCompleted Is Nothing) Then
                Me.GetCPNIVerificationOperationCompleted = AddressOf Me.OnGetCPNIVerificationOperationCompleted
            End If
            Me.InvokeAsync("GetCPNIVerification", New Object() {GetCPNIVerificationRequest}, Me.GetCPNIVerificationOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetCPNIVerificationOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetCPNIVerificationCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetCPNIVerificationCompleted(Me, New GetCPNIVerificationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Last operation; it follows the same three-form pattern as Ping.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://rennotor.com/enterprise/billing/icoms/accounts:getVerificationIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare),  _
         System.Web.Services.Protocols.SoapHeaderAttribute("RennotorHeaderInfoValue"),  _
         System.Web.Services.Protocols.SoapHeaderAttribute("IcomsSoapHeaderValue")>  _
        Public Function GetVerification(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://rennotor.com/enterprise/billing/icoms/accounts")> ByVal GetVerificationRequest As GetVerificationRequest) As <System.Xml.Serialization.XmlElementAttribute("GetVerificationResponse", [Namespace]:="http://rennotor.com/enterprise/billing/icoms/accounts")> GetVerificationResponse
            Dim results() As Object = Me.Invoke("GetVerification", New Object() {GetVerificationRequest})
            Return CType(results(0),GetVerificationResponse)
        End Function
        
        Public Overloads Sub GetVerificationAsync(ByVal GetVerificationRequest As GetVerificationRequest)
            Me.GetVerificationAsync(GetVerificationRequest, Nothing)
        End Sub
        
        Public Overloads Sub GetVerificationAsync(ByVal GetVerificationRequest As GetVerificationRequest, ByVal userState As Object)
            If (Me.GetVerificationOperationCompleted Is Nothing) Then
                Me.GetVerificationOperationCompleted = AddressOf Me.OnGetVerificationOperationCompleted
            End If
            Me.InvokeAsync("GetVerification", New Object() {GetVerificationRequest}, Me.GetVerificationOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Like the other handlers, it builds the typed args only when GetVerificationCompleted has
        ''' a subscriber.
        ''' </summary>
        Private Sub OnGetVerificationOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetVerificationCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetVerificationCompleted(Me, New GetVerificationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Cancels the pending async call that was started with this same userState object;
        ''' declared here as Public so callers outside the class can reach the base cancellation.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
        
        ''' <summary>
        ''' Counts a URL as local only when its host is localhost, compared without regard to case,
        ''' and its port is 1024 or higher.
        ''' </summary>
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            ' Nothing or the String.Empty instance returns False before any parsing, since New Uri
            ' would throw on either.
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            ' A relative or malformed URL makes this constructor throw, and the exception reaches
            ' whoever set Url or created the proxy.
            Dim wsUri As System.Uri = New System.Uri(url)
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            ' Every other URL, including a remote host on a high port, is treated as not local.
            Return false
        End Function
    End Class
End Namespace
