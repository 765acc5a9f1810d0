' Client for a SOAP service that returns coupon redemption history. A caller fills a
' CouponRedemptionHistoryRequest with an account id and a channel and passes it to
' RedemotionHistoryService. It gets back a CouponRedemptionHistoryResponse, which holds a Result
' status block and an array of CouponStatusResult records. GetCouponRemptionHistory blocks on
' Invoke, while the Async overloads start InvokeAsync and later raise
' GetCouponRemptionHistoryCompleted, whose event args rethrow any call error when Result is read.
' The constructor takes the endpoint from application settings, and the Url and
' UseDefaultCredentials shadows share one flag: default credentials turned on only because the
' endpoint was localhost are dropped when Url moves elsewhere.
Option Strict On
Option Explicit On


Namespace WSRedemptionServiceHistory
    
    ''' <summary>
    ''' The binding attribute ties this client to the service's SOAP binding name and namespace.
    ''' XmlInclude registers the abstract BusinessEntityBaseOfKMADetail, whose own XmlInclude names
    ''' KMADetail, so the serializer can build KMADetail items wherever the messages declare the
    ''' base type.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="RedemotionHistoryServiceSoap", [Namespace]:="http://couponhistory.example/CouponRedemptionService/RedemptionHistoryService.asmx"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(BusinessEntityBaseOfKMADetail))>  _
    Public Class RedemotionHistoryService
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Cached completion callback handed to InvokeAsync. It is created on the first async call
        ''' and reused by every later one, so it is Nothing until then.
        ''' </summary>
        Private GetCouponRemptionHistoryOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' True once the caller has chosen UseDefaultCredentials, or when the starting endpoint was
        ''' not localhost. While it stays False, the Url setter may switch default credentials off
        ''' again.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        ''' <summary>
        ''' The order of steps here sets up the credential flag for the Url setter, so reordering
        ''' them changes later credential behaviour.
        ''' </summary>
        Public Sub New()
            MyBase.New
            ' This goes through the shadowed Url setter. The credential reset there needs the old
            ' Url to be a localhost address, so on this first assignment it only stores the value.
            Me.Url = My.MySettings.Default.CouponProvider_WSRedemptionServiceHistory_RedemotionHistoryService
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                ' This goes through the shadowed setter, which sets the flag to True. The next
                ' line must come after it to clear the flag again, marking these credentials as
                ' automatic rather than chosen by the caller.
                Me.UseDefaultCredentials = true
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' For a remote endpoint the flag is set now, so later Url changes never touch
                ' UseDefaultCredentials.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' Shadows, not Overrides: this logic runs only when the proxy is reached through a
        ''' RedemotionHistoryService reference. Through a SoapHttpClientProtocol reference, the base
        ''' property runs and the credential check is skipped.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' Writes the base property directly, so useDefaultCredentialsSetExplicitly
                    ' stays False.
                    MyBase.UseDefaultCredentials = false
                End If
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' Shadows, like Url, so the flag is only recorded when the property is set through this
        ''' type.
        ''' </summary>
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                MyBase.UseDefaultCredentials = value
                ' Any assignment, even False, counts as the caller's choice, and from then on the
                ' Url setter leaves credentials alone.
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        ''' <summary>
        ''' Raised from OnGetCouponRemptionHistoryOperationCompleted once an async call ends,
        ''' whether it succeeded, failed or was cancelled.
        ''' </summary>
        Public Event GetCouponRemptionHistoryCompleted As GetCouponRemptionHistoryCompletedEventHandler
        
        ''' <summary>
        ''' The first string is the SOAPAction header. Literal use with Wrapped parameters puts the
        ''' request inside an element named after the operation, in RequestNamespace, and the reply
        ''' is read from ResponseNamespace.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://couponhistory.example/CouponRedemptionService/RedemptionHistoryService.asmx/GetCouponRe" &
            "mptionHistory", RequestNamespace:="http://couponhistory.example/CouponRedemptionService/RedemptionHistoryService.asmx", ResponseNamespace:="http://couponhistory.example/CouponRedemptionService/RedemptionHistoryService.asmx", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetCouponRemptionHistory(ByVal couponRedemptionHistoryRequest As CouponRedemptionHistoryRequest) As CouponRedemptionHistoryResponse
            ' Invoke serializes the request into the SOAP body, posts it to Url and blocks until
            ' the reply arrives. A SOAP fault from the service surfaces here as an exception
            ' rather than as a return value.
            Dim results() As Object = Me.Invoke("GetCouponRemptionHistory", New Object() {couponRedemptionHistoryRequest})
            ' The first slot holds the deserialized response. If that slot is Nothing, CType
            ' passes Nothing through, so callers should not assume a response object.
            Return CType(results(0),CouponRedemptionHistoryResponse)
        End Function
        
        ''' <summary>
        ''' Starts the call with no user state. Because the state is Nothing, this overload suits a
        ''' single outstanding call rather than several at once.
        ''' </summary>
        Public Overloads Sub GetCouponRemptionHistoryAsync(ByVal couponRedemptionHistoryRequest As CouponRedemptionHistoryRequest)
            Me.GetCouponRemptionHistoryAsync(couponRedemptionHistoryRequest, Nothing)
        End Sub
        
        ''' <summary>
        ''' Returns immediately. The outcome arrives through GetCouponRemptionHistoryCompleted, and
        ''' userState comes back in the event args so the caller can tell simultaneous calls apart.
        ''' </summary>
        Public Overloads Sub GetCouponRemptionHistoryAsync(ByVal couponRedemptionHistoryRequest As CouponRedemptionHistoryRequest, ByVal userState As Object)
            ' Lazy creation means one delegate instance serves all calls made on this proxy.
            If (Me.GetCouponRemptionHistoryOperationCompleted Is Nothing) Then
                Me.GetCouponRemptionHistoryOperationCompleted = AddressOf Me.OnGetCouponRemptionHistoryOperationCompleted
            End If
            ' The base class tracks each pending call by userState, so two simultaneous calls need
            ' distinct state objects. The same state object can be passed to CancelAsync later.
            Me.InvokeAsync("GetCouponRemptionHistory", New Object() {couponRedemptionHistoryRequest}, Me.GetCouponRemptionHistoryOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Receives the base class's completion notice and turns it into the typed event.
        ''' </summary>
        Private Sub OnGetCouponRemptionHistoryOperationCompleted(ByVal arg As Object)
            ' GetCouponRemptionHistoryCompletedEvent is the hidden backing delegate of the event.
            ' When no handler is attached the result is dropped, and any error goes unseen.
            If (Not (Me.GetCouponRemptionHistoryCompletedEvent) Is Nothing) Then
                ' The base class always passes InvokeCompletedEventArgs here, so the cast carries
                ' over the results array, error, cancel flag and user state.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetCouponRemptionHistoryCompleted(Me, New GetCouponRemptionHistoryCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Cancels the pending async call registered under userState. Its completion event then
        ''' reports Cancelled, and reading Result on those args throws.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
        
        ''' <summary>
        ''' Decides whether a URL is a localhost endpoint, which governs the automatic default
        ''' credentials set in the constructor and the Url setter.
        ''' </summary>
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            ' A Nothing or empty Url counts as not local, so the constructor and setter never
            ' parse it.
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            ' A relative or malformed URL throws UriFormatException here, and the exception
            ' reaches the Url setter or the constructor.
            Dim wsUri As System.Uri = New System.Uri(url)
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
    
    ''' <summary>
    ''' Request body for GetCouponRemptionHistory. The namespace in XmlType must match the
    ''' service's, or the element does not bind to this type.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://couponhistory.example/CouponRedemptionService/RedemptionHistoryService.asmx")>  _
    Public Class CouponRedemptionHistoryRequest
        
        Private accountIdField As String
        
        ''' <summary>
        ''' The default value is ChannelType.CSR, so a request built without setting ChannelType is
        ''' still sent with CSR.
        ''' </summary>
        Private channelTypeField As ChannelType
        
        Public Property AccountId() As String
            Get
                Return Me.accountIdField
            End Get
            Set
                Me.accountIdField = value
            End Set
        End Property
        
        Public Property ChannelType() As ChannelType
            Get
                Return Me.channelTypeField
            End Get
            Set
                Me.channelTypeField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Empty abstract base with no members of its own. Its XmlInclude makes the serializer accept
    ''' KMADetail wherever this base type is declared.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(KMADetail)),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://couponhistory.example/CouponRedemptionService/RedemptionHistoryService.asmx"),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233")>  _
    Public MustInherit Class BusinessEntityBaseOfKMADetail
        
    End Class
    
    ''' <summary>
    ''' One associated entry listed in CouponStatusResult.AssociatedKMAs, carrying a numeric id and
    ''' a name.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://couponhistory.example/CouponRedemptionService/RedemptionHistoryService.asmx")>  _
    Public Class KMADetail
        Inherits BusinessEntityBaseOfKMADetail
        
        ''' <summary>
        ''' Integer, so an element missing from the reply leaves it at 0 rather than Nothing.
        ''' </summary>
        Private kMAIdField As Integer
        
        Private kMANameField As String
        
        Public Property KMAId() As Integer
            Get
                Return Me.kMAIdField
            End Get
            Set
                Me.kMAIdField = value
            End Set
        End Property
        
        Public Property KMAName() As String
            Get
                Return Me.kMANameField
            End Get
            Set
                Me.kMANameField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' One redemption try, holding the channel used and the message text stored in InvalidMessage.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://couponhistory.example/CouponRedemptionService/RedemptionHistoryService.asmx")>  _
    Public Class RedemptionAttempt
        
        Private channelField As String
        
        Private invalidMessageField As String
        
        Public Property Channel() As String
            Get
                Return Me.channelField
            End Get
            Set
                Me.channelField = value
            End Set
        End Property
        
        Public Property InvalidMessage() As String
            Get
                Return Me.invalidMessageField
            End Get
            Set
                Me.invalidMessageField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' An id and description pair, listed in the BusinessRule array of CouponStatusResult.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://couponhistory.example/CouponRedemptionService/RedemptionHistoryService.asmx")>  _
    Public Class BusinessRule
        
        Private ruleIDField As String
        
        Private ruleDescriptionField As String
        
        Public Property RuleID() As String
            Get
                Return Me.ruleIDField
            End Get
            Set
                Me.ruleIDField = value
            End Set
        End Property
        
        Public Property RuleDescription() As String
            Get
                Return Me.ruleDescriptionField
            End Get
            Set
                Me.ruleDescriptionField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' One redeemed event of a coupon. The IsRedeemed and TransactionDate value types have defaults
    ''' when their elements are absent.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://couponhistory.example/CouponRedemptionService/RedemptionHistoryService.asmx")>  _
    Public Class RedeemedEvent
        
        Private eventCodeField As String
        
        Private eventTitleField As String
        
        ''' <summary>
        ''' XmlSerializer writes a Char as its numeric character code, not as a letter, so the value
        ''' 'Y' travels as 89 and is read back the same way.
        ''' </summary>
        Private isRedeemedField As Char
        
        ''' <summary>
        ''' A Date cannot be Nothing, so a missing element leaves Date.MinValue, and callers must
        ''' treat that value as "no date".
        ''' </summary>
        Private transactionDateField As Date
        
        Public Property EventCode() As String
            Get
                Return Me.eventCodeField
            End Get
            Set
                Me.eventCodeField = value
            End Set
        End Property
        
        Public Property EventTitle() As String
            Get
                Return Me.eventTitleField
            End Get
            Set
                Me.eventTitleField = value
            End Set
        End Property
        
        Public Property IsRedeemed() As Char
            Get
                Return Me.isRedeemedField
            End Get
            Set
                Me.isRedeemedField = value
            End Set
        End Property
        
        Public Property TransactionDate() As Date
            Get
                Return Me.transactionDateField
            End Get
            Set
                Me.transactionDateField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' One coupon in the history reply. It holds the coupon's dates and offer, the redemption
    ''' details, the details stored in the CSR-prefixed fields, and child arrays of events, rules,
    ''' attempts and KMADetail entries.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://couponhistory.example/CouponRedemptionService/RedemptionHistoryService.asmx")>  _
    Public Class CouponStatusResult
        
        Private associatedAccountIdField As String
        
        Private redeemedAccountIdField As String
        
        Private couponIdField As String
        
        Private couponDescriptionField As String
        
        ''' <summary>
        ''' Defaults to 0, which names no CouponStatus member, until the reply sets it.
        ''' </summary>
        Private couponStatusField As CouponStatus
        
        ''' <summary>
        ''' Decimal keeps the offer amount exact, so values such as 0.10 do not pick up binary
        ''' rounding.
        ''' </summary>
        Private couponOfferField As Decimal
        
        ''' <summary>
        ''' This Date and the other dates below hold Date.MinValue when the reply leaves them out.
        ''' </summary>
        Private couponStartDateField As Date
        
        Private couponEndDateField As Date
        
        Private activationStartDateField As Date
        
        Private activationEndDateField As Date
        
        Private allowedRedemptionsField As Integer
        
        Private numberOfOrderedEventsField As Integer
        
        Private exclusionTypeField As String
        
        Private associationTypeField As String
        
        Private redemptionDateField As Date
        
        Private redemptionChannelField As String
        
        Private confirmationNumberField As String
        
        Private cSRIDField As String
        
        Private cSRLocationField As String
        
        Private cSRRoleField As String
        
        Private cSRFirstNameField As String
        
        Private cSRLastNameField As String
        
        ''' <summary>
        ''' These arrays have no XmlElement attribute, so each is written as a wrapper element named
        ''' after the property with one child per item, unlike the flattened arrays in Result and
        ''' the response.
        ''' </summary>
        Private redeemedEventsField() As RedeemedEvent
        
        Private businessRuleField() As BusinessRule
        
        Private redemptionAttemptsField() As RedemptionAttempt
        
        ''' <summary>
        ''' False unless the reply sets it, so a missing element reads as not successful.
        ''' </summary>
        Private isSuccessField As Boolean
        
        ''' <summary>
        ''' Channel and InvalidMessage repeat the two fields of RedemptionAttempt at the level of
        ''' the coupon itself.
        ''' </summary>
        Private channelField As String
        
        Private invalidMessageField As String
        
        Private associatedKMAsField() As KMADetail
        
        Public Property AssociatedAccountId() As String
            Get
                Return Me.associatedAccountIdField
            End Get
            Set
                Me.associatedAccountIdField = value
            End Set
        End Property
        
        Public Property RedeemedAccountId() As String
            Get
                Return Me.redeemedAccountIdField
            End Get
            Set
                Me.redeemedAccountIdField = value
            End Set
        End Property
        
        Public Property CouponId() As String
            Get
                Return Me.couponIdField
            End Get
            Set
                Me.couponIdField = value
            End Set
        End Property
        
        Public Property CouponDescription() As String
            Get
                Return Me.couponDescriptionField
            End Get
            Set
                Me.couponDescriptionField = value
            End Set
        End Property
        
        Public Property CouponStatus() As CouponStatus
            Get
                Return Me.couponStatusField
            End Get
            Set
                Me.couponStatusField = value
            End Set
        End Property
        
        Public Property CouponOffer() As Decimal
            Get
                Return Me.couponOfferField
            End Get
            Set
                Me.couponOfferField = value
            End Set
        End Property
        
        Public Property CouponStartDate() As Date
            Get
                Return Me.couponStartDateField
            End Get
            Set
                Me.couponStartDateField = value
            End Set
        End Property
        
        Public Property CouponEndDate() As Date
            Get
                Return Me.couponEndDateField
            End Get
            Set
                Me.couponEndDateField = value
            End Set
        End Property
        
        Public Property ActivationStartDate() As Date
            Get
                Return Me.activationStartDateField
            End Get
            Set
                Me.activationStartDateField = value
            End Set
        End Property
        
        Public Property ActivationEndDate() As Date
            Get
                Return Me.activationEndDateField
            End Get
            Set
                Me.activationEndDateField = value
            End Set
        End Property
        
        Public Property AllowedRedemptions() As Integer
            Get
                Return Me.allowedRedemptionsField
            End Get
            Set
                Me.allowedRedemptionsField = value
            End Set
        End Property
        
        Public Property NumberOfOrderedEvents() As Integer
            Get
                Return Me.numberOfOrderedEventsField
            End Get
            Set
                Me.numberOfOrderedEventsField = value
            End Set
        End Property
        
        Public Property ExclusionType() As String
            Get
                Return Me.exclusionTypeField
            End Get
            Set
                Me.exclusionTypeField = value
            End Set
        End Property
        
        Public Property AssociationType() As String
            Get
                Return Me.associationTypeField
            End Get
            Set
                Me.associationTypeField = value
            End Set
        End Property
        
        Public Property RedemptionDate() As Date
            Get
                Return Me.redemptionDateField
            End Get
            Set
                Me.redemptionDateField = value
            End Set
        End Property
        
        Public Property RedemptionChannel() As String
            Get
                Return Me.redemptionChannelField
            End Get
            Set
                Me.redemptionChannelField = value
            End Set
        End Property
        
        Public Property ConfirmationNumber() As String
            Get
                Return Me.confirmationNumberField
            End Get
            Set
                Me.confirmationNumberField = value
            End Set
        End Property
        
        Public Property CSRID() As String
            Get
                Return Me.cSRIDField
            End Get
            Set
                Me.cSRIDField = value
            End Set
        End Property
        
        Public Property CSRLocation() As String
            Get
                Return Me.cSRLocationField
            End Get
            Set
                Me.cSRLocationField = value
            End Set
        End Property
        
        Public Property CSRRole() As String
            Get
                Return Me.cSRRoleField
            End Get
            Set
                Me.cSRRoleField = value
            End Set
        End Property
        
        Public Property CSRFirstName() As String
            Get
                Return Me.cSRFirstNameField
            End Get
            Set
                Me.cSRFirstNameField = value
            End Set
        End Property
        
        Public Property CSRLastName() As String
            Get
                Return Me.cSRLastNameField
            End Get
            Set
                Me.cSRLastNameField = value
            End Set
        End Property
        
        Public Property RedeemedEvents() As RedeemedEvent()
            Get
                Return Me.redeemedEventsField
            End Get
            Set
                Me.redeemedEventsField = value
            End Set
        End Property
        
        Public Property BusinessRule() As BusinessRule()
            Get
                Return Me.businessRuleField
            End Get
            Set
                Me.businessRuleField = value
            End Set
        End Property
        
        Public Property RedemptionAttempts() As RedemptionAttempt()
            Get
                Return Me.redemptionAttemptsField
            End Get
            Set
                Me.redemptionAttemptsField = value
            End Set
        End Property
        
        Public Property IsSuccess() As Boolean
            Get
                Return Me.isSuccessField
            End Get
            Set
                Me.isSuccessField = value
            End Set
        End Property
        
        Public Property Channel() As String
            Get
                Return Me.channelField
            End Get
            Set
                Me.channelField = value
            End Set
        End Property
        
        Public Property InvalidMessage() As String
            Get
                Return Me.invalidMessageField
            End Get
            Set
                Me.invalidMessageField = value
            End Set
        End Property
        
        Public Property AssociatedKMAs() As KMADetail()
            Get
                Return Me.associatedKMAsField
            End Get
            Set
                Me.associatedKMAsField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' One code and message pair, repeated in Result.StatusMessages.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://couponhistory.example/CouponRedemptionService/RedemptionHistoryService.asmx")>  _
    Public Class CsgStatusMessage
        
        Private codeField As String
        
        Private messageField As String
        
        Public Property Code() As String
            Get
                Return Me.codeField
            End Get
            Set
                Me.codeField = value
            End Set
        End Property
        
        Public Property Message() As String
            Get
                Return Me.messageField
            End Get
            Set
                Me.messageField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Exception details carried inside Result as plain strings, so no exception object is rebuilt
    ''' on the client.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://couponhistory.example/CouponRedemptionService/RedemptionHistoryService.asmx"),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233")>  _
    Public Class ResultExceptionInfo
        
        Private typeField As String
        
        Private messageField As String
        
        Private stackTraceField As String
        
        Private codeField As String
        
        Public Property Type() As String
            Get
                Return Me.typeField
            End Get
            Set
                Me.typeField = value
            End Set
        End Property
        
        Public Property Message() As String
            Get
                Return Me.messageField
            End Get
            Set
                Me.messageField = value
            End Set
        End Property
        
        Public Property StackTrace() As String
            Get
                Return Me.stackTraceField
            End Get
            Set
                Me.stackTraceField = value
            End Set
        End Property
        
        Public Property Code() As String
            Get
                Return Me.codeField
            End Get
            Set
                Me.codeField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Status block of every response. The caller checks ReturnCode and Type before relying on
    ''' CouponRedemptionHistoryResult.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://couponhistory.example/CouponRedemptionService/RedemptionHistoryService.asmx")>  _
    Public Class Result
        
        ''' <summary>
        ''' ReturnCode is a value-typed enum, so a reply that leaves it out reads as Success.
        ''' </summary>
        Private returnCodeField As ResultReturnCode
        
        Private referenceCodeField As String
        
        Private typeField As ResultType
        
        Private descriptionField As String
        
        Private dateTimeField As Date
        
        Private sourceField As String
        
        Private serverField As String
        
        ''' <summary>
        ''' Nothing unless the reply includes exception details.
        ''' </summary>
        Private exceptionInfoField As ResultExceptionInfo
        
        Private statusMessagesField() As CsgStatusMessage
        
        Public Property ReturnCode() As ResultReturnCode
            Get
                Return Me.returnCodeField
            End Get
            Set
                Me.returnCodeField = value
            End Set
        End Property
        
        Public Property ReferenceCode() As String
            Get
                Return Me.referenceCodeField
            End Get
            Set
                Me.referenceCodeField = value
            End Set
        End Property
        
        Public Property Type() As ResultType
            Get
                Return Me.typeField
            End Get
            Set
                Me.typeField = value
            End Set
        End Property
        
        Public Property Description() As String
            Get
                Return Me.descriptionField
            End Get
            Set
                Me.descriptionField = value
            End Set
        End Property
        
        Public Property DateTime() As Date
            Get
                Return Me.dateTimeField
            End Get
            Set
                Me.dateTimeField = value
            End Set
        End Property
        
        Public Property Source() As String
            Get
                Return Me.sourceField
            End Get
            Set
                Me.sourceField = value
            End Set
        End Property
        
        Public Property Server() As String
            Get
                Return Me.serverField
            End Get
            Set
                Me.serverField = value
            End Set
        End Property
        
        Public Property ExceptionInfo() As ResultExceptionInfo
            Get
                Return Me.exceptionInfoField
            End Get
            Set
                Me.exceptionInfoField = value
            End Set
        End Property
        
        ''' <summary>
        ''' XmlElement flattens the array into repeated StatusMessages elements directly under
        ''' Result, with no wrapper. Two messages therefore appear as two sibling StatusMessages
        ''' elements.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("StatusMessages")>  _
        Public Property StatusMessages() As CsgStatusMessage()
            Get
                Return Me.statusMessagesField
            End Get
            Set
                Me.statusMessagesField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Reply of GetCouponRemptionHistory, read back from the first slot of the results array in
    ''' both the sync and async paths.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://couponhistory.example/CouponRedemptionService/RedemptionHistoryService.asmx")>  _
    Public Class CouponRedemptionHistoryResponse
        
        Private resultField As Result
        
        Private couponRedemptionHistoryResultField() As CouponStatusResult
        
        Public Property Result() As Result
            Get
                Return Me.resultField
            End Get
            Set
                Me.resultField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Flattened like StatusMessages, so each coupon appears as a repeated
        ''' CouponRedemptionHistoryResult element directly under the response.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("CouponRedemptionHistoryResult")>  _
        Public Property CouponRedemptionHistoryResult() As CouponStatusResult()
            Get
                Return Me.couponRedemptionHistoryResultField
            End Get
            Set
                Me.couponRedemptionHistoryResultField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Event data for an async call. It wraps the raw results array and applies the
    ''' AsyncCompletedEventArgs rules for errors and cancellation.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetCouponRemptionHistoryCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        ''' <summary>
        ''' Friend, so only this assembly creates these args, from
        ''' OnGetCouponRemptionHistoryOperationCompleted.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As CouponRedemptionHistoryResponse
            Get
                ' Throws before the results are read. A failed call throws
                ' TargetInvocationException wrapping the error, and a cancelled call throws
                ' InvalidOperationException, so handlers should check Error and Cancelled first.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),CouponRedemptionHistoryResponse)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Channel sent in the request. The XML carries the member name, so renaming a member breaks
    ''' the exchange even though its number stays the same.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://couponhistory.example/CouponRedemptionService/RedemptionHistoryService.asmx")>  _
    Public Enum ChannelType
        
        ''' <summary>
        ''' Implicit values: CSR is 0 and DraviVio is 1, which makes CSR the default of an unset
        ''' field.
        ''' </summary>
        CSR
        
        DraviVio
    End Enum
    
    ''' <summary>
    ''' Same order as the site's ResultReturnCodeCoupon, so the numeric copy into it keeps the
    ''' meaning.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://couponhistory.example/CouponRedemptionService/RedemptionHistoryService.asmx")>  _
    Public Enum ResultReturnCode
        
        ''' <summary>
        ''' Implicit numbering runs from Success as 0 to DatabaseError as 5, so inserting a member
        ''' in the middle shifts every later number.
        ''' </summary>
        Success
        
        NoDataFound
        
        InvalidXml
        
        BusinessRuleNotMet
        
        Exception
        
        DatabaseError
    End Enum
    
    ''' <summary>
    ''' Severity of the Result, with Informational as 0 and Error as 1.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://couponhistory.example/CouponRedemptionService/RedemptionHistoryService.asmx")>  _
    Public Enum ResultType
        
        Informational
        
        ''' <summary>
        ''' The brackets let the VB keyword Error serve as a member name. On the wire it is written
        ''' as Error.
        ''' </summary>
        [Error]
    End Enum
    
    ''' <summary>
    ''' The numbers match the site's CouponServices.CouponStatus, which is assigned from this
    ''' enum by number. On the wire the member names are sent.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://couponhistory.example/CouponRedemptionService/RedemptionHistoryService.asmx")>  _
    Public Enum CouponStatus
        
        ''' <summary>
        ''' Powers of two, but the enum has no Flags attribute, so only these five single values
        ''' have names. A combined value such as 9, or the default 0, has no member name the
        ''' serializer can write.
        ''' </summary>
        Active = 1
        
        Expired = 2
        
        Inactive = 4
        
        Redeemed = 8
        
        Future = 16
    End Enum
    
    ''' <summary>
    ''' Handler signature for GetCouponRemptionHistoryCompleted. The sender is the proxy that made
    ''' the call.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub GetCouponRemptionHistoryCompletedEventHandler(ByVal sender As Object, ByVal e As GetCouponRemptionHistoryCompletedEventArgs)
End Namespace
