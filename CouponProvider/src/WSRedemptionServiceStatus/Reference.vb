Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace WSRedemptionServiceStatus
    
    ''' <summary>
    ''' SOAP-over-HTTP client for the status service. The XmlInclude registers the abstract
    ''' KMADetail base with this client's serializer.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="CouponStatusServiceSoap", [Namespace]:="http://redemptionserver.example/CouponRedemptionService/CouponStatusService.asmx"),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(BusinessEntityBaseOfKMADetail))>  _
    Public Class CouponStatusService
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' The callback is created on the first asynchronous call and reused for every later one.
        ''' </summary>
        Private GetCouponStatusOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Tracks whether the caller chose UseDefaultCredentials. While this is false, the Url
        ''' setter may switch default credentials off.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        ''' <summary>
        ''' Runs the base constructor, then takes the endpoint from the application settings and
        ''' decides the credential policy. The order matters: Url is assigned before the local check
        ''' runs. At that point the flag is still False. The setter only changes credentials when
        ''' the current base Url is already a local address, so this first assignment reaches the
        ''' base Url without touching UseDefaultCredentials in the usual case.
        ''' </summary>
        Public Sub New()
            MyBase.New
            ' This assignment runs through the shadowed Url setter below, not straight into the
            ' base class.
            Me.Url = My.MySettings.Default.CouponProvider_WSRedemptionServiceStatus_CouponStatusService
            ' The check runs on the address just stored. For example, a host of localhost on port
            ' 8080 gives True, so default credentials are switched on. A host of localhost with no
            ' explicit port uses the scheme's default port (80 for http), which is below 1024 and
            ' gives False.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                ' Going through the shadowed property sets the flag to true, so the next line must
                ' follow it to mark the choice as automatic.
                Me.UseDefaultCredentials = true
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' For a non-local endpoint, the credential setting counts as already decided, so
                ' later Url changes never alter it.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' Shadows, not Overrides. Code holding this object as a SoapHttpClientProtocol reference
        ''' calls the base Url directly and skips the credential check.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                ' Returns the base class value directly. This property keeps no copy of its own,
                ' so reads through this type and through a base-class reference always agree.
                Return MyBase.Url
            End Get
            Set
                ' All three conditions must hold. The current address is local, the caller never
                ' chose the credential setting, and the new address is not local. Example: the
                ' constructor saw localhost:8080, so default credentials are on and the flag is
                ' False. Setting Url to a remote host switches them off. Moving from one remote
                ' host to another, or from local to local, changes nothing. MyBase.Url is read
                ' here before the new value is stored; if the store came first, the first and
                ' third checks would test the same address.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' Writes the base property, not the shadowed one, so the flag stays False and
                    ' the setting still counts as automatic. Only the constructor turns default
                    ' credentials on. After this line, moving Url back to a local address leaves
                    ' them off, because the first condition then tests the remote address.
                    MyBase.UseDefaultCredentials = false
                End If
                ' Stored after the credential check so that the check could compare the old
                ' address with the new one.
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' Any explicit assignment marks the choice as the caller's own, so later Url changes leave
        ''' it untouched.
        ''' </summary>
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                ' Reads the base value, so it also reflects any change the Url setter made through
                ' MyBase.
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                ' The flag is set on every assignment, even one that repeats the current value.
                ' From then on the Url setter never alters credentials for this instance.
                MyBase.UseDefaultCredentials = value
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        ''' <summary>
        ''' Raised by OnGetCouponStatusOperationCompleted once an asynchronous call finishes, fails
        ''' or is cancelled. The base class delivers the callback through the synchronization
        ''' context captured when InvokeAsync was called, so handlers in a UI application run on the
        ''' thread that started the call.
        ''' </summary>
        Public Event GetCouponStatusCompleted As GetCouponStatusCompletedEventHandler
        
        ''' <summary>
        ''' The action string and the request/response namespaces must match the service binding
        ''' exactly. Literal, wrapped style puts the request object inside a GetCouponStatus
        ''' element.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://redemptionserver.example/CouponRedemptionService/CouponStatusService.asmx/GetCouponStatus", RequestNamespace:="http://redemptionserver.example/CouponRedemptionService/CouponStatusService.asmx", ResponseNamespace:="http://redemptionserver.example/CouponRedemptionService/CouponStatusService.asmx", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetCouponStatus(ByVal couponStatusRequest As CouponStatusRequest) As CouponStatusResponse
            ' This blocks until the reply arrives. A SOAP fault from the server surfaces as a
            ' SoapException thrown from Invoke.
            Dim results() As Object = Me.Invoke("GetCouponStatus", New Object() {couponStatusRequest})
            ' Element 0 is the method's return value.
            Return CType(results(0),CouponStatusResponse)
        End Function
        
        ''' <summary>
        ''' Passes Nothing as userState, so this call cannot be singled out later by CancelAsync.
        ''' </summary>
        Public Overloads Sub GetCouponStatusAsync(ByVal couponStatusRequest As CouponStatusRequest)
            ' Convenience overload for callers that never need to cancel or tell replies apart.
            Me.GetCouponStatusAsync(couponStatusRequest, Nothing)
        End Sub
        
        ''' <summary>
        ''' userState travels back in the completed event and is the key CancelAsync uses to find
        ''' this call.
        ''' </summary>
        Public Overloads Sub GetCouponStatusAsync(ByVal couponStatusRequest As CouponStatusRequest, ByVal userState As Object)
            ' The delegate is bound to this instance's OnGetCouponStatusOperationCompleted and
            ' kept in the field, so later calls reuse the same callback object.
            If (Me.GetCouponStatusOperationCompleted Is Nothing) Then
                Me.GetCouponStatusOperationCompleted = AddressOf Me.OnGetCouponStatusOperationCompleted
            End If
            ' Returns at once. The request is serialized exactly as in GetCouponStatus, and the
            ' reply or failure comes back through the callback. The base class rejects a second
            ' pending call that reuses a userState still in use, so each non-Nothing userState
            ' must be unique among outstanding calls.
            Me.InvokeAsync("GetCouponStatus", New Object() {couponStatusRequest}, Me.GetCouponStatusOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs when the base class finishes an InvokeAsync started by GetCouponStatusAsync. It
        ''' repackages the generic completion data into the typed event arguments.
        ''' </summary>
        Private Sub OnGetCouponStatusOperationCompleted(ByVal arg As Object)
            ' GetCouponStatusCompletedEvent is the hidden backing field VB creates for the event.
            ' When no handler is attached, the reply is dropped without being raised.
            If (Not (Me.GetCouponStatusCompletedEvent) Is Nothing) Then
                ' InvokeAsync always hands this callback an InvokeCompletedEventArgs.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The raw Results array goes across without being unwrapped. On error or
                ' cancellation it may hold no reply, and the typed Result property is what guards
                ' against reading it in that case.
                RaiseEvent GetCouponStatusCompleted(Me, New GetCouponStatusCompletedEventArgs(invokeArgs.Results, invokeArgs.[Error], invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Cancels the pending call that was started with the same userState.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            ' Forwards to the base class, which finds the pending call by its userState. A call
            ' started through the one-argument overload has Nothing as its key.
            MyBase.CancelAsync(userState)
        End Sub
        
        ''' <summary>
        ''' Treats an address as local only when its host is the text localhost, in any letter case,
        ''' and its port is 1024 or higher. Nothing else is considered, so a loopback IP address or
        ''' a machine name never counts as local.
        ''' </summary>
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                ' A missing address is not local. This keeps a Nothing value away from the Uri
                ' constructor below.
                Return false
            End If
            ' System.Uri throws UriFormatException for a relative or malformed address, so Url
            ' must hold an absolute URI.
            Dim wsUri As System.Uri = New System.Uri(url)
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
    
    ''' <summary>
    ''' Request body for GetCouponStatus.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://redemptionserver.example/CouponRedemptionService/CouponStatusService.asmx")>  _
    Public Class CouponStatusRequest
        
        ''' <summary>
        ''' XmlSerializer leaves out the element for a string that is Nothing, so an unset AccountId
        ''' is simply missing from the request.
        ''' </summary>
        Private accountIdField As String
        
        ''' <summary>
        ''' Sent the same way as AccountId: the element is omitted when the value is Nothing.
        ''' </summary>
        Private couponIdField As String
        
        ''' <summary>
        ''' An enum is a value type with no Specified companion, so XmlSerializer always writes it,
        ''' even if it was never set.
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
        
        Public Property CouponId() As String
            Get
                Return Me.couponIdField
            End Get
            Set
                Me.couponIdField = value
            End Set
        End Property
        
        ''' <summary>
        ''' A new request that never sets this property sends CSR, because CSR is the enum's member
        ''' with value 0.
        ''' </summary>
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
    ''' Abstract base that lets the serializer map KMADetail through its XmlInclude. It has no
    ''' members of its own.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(KMADetail)),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://redemptionserver.example/CouponRedemptionService/CouponStatusService.asmx")>  _
    Public MustInherit Class BusinessEntityBaseOfKMADetail
    End Class
    
    ''' <summary>
    ''' One market area entry in CouponStatusResult.AssociatedKMAs.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://redemptionserver.example/CouponRedemptionService/CouponStatusService.asmx")>  _
    Public Class KMADetail
        Inherits BusinessEntityBaseOfKMADetail
        
        ''' <summary>
        ''' The value is 0 when the reply omits this element.
        ''' </summary>
        Private kMAIdField As Integer
        
        ''' <summary>
        ''' Nothing when the reply leaves out the element. No value is checked or trimmed on this
        ''' side.
        ''' </summary>
        Private kMANameField As String
        
        ''' <summary>
        ''' Filled by the serializer from the reply. The type has no rule about which values are
        ''' valid.
        ''' </summary>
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
    ''' One entry of CouponStatusResult.RedemptionAttempts. It holds a channel and a message as free
    ''' text, with no format enforced here.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://redemptionserver.example/CouponRedemptionService/CouponStatusService.asmx")>  _
    Public Class RedemptionAttempt
        
        Private channelField As String
        
        Private invalidMessageField As String
        
        ''' <summary>
        ''' Both properties stay Nothing when the reply omits their elements.
        ''' </summary>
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
    ''' One entry of CouponStatusResult.BusinessRule, carrying a rule identifier and its text, both
    ''' as plain strings.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://redemptionserver.example/CouponRedemptionService/CouponStatusService.asmx")>  _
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
    ''' Same shape as the redeem namespace's RedeemedEvent but bound to this service's XML
    ''' namespace, so the two types are not interchangeable.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://redemptionserver.example/CouponRedemptionService/CouponStatusService.asmx")>  _
    Public Class RedeemedEvent
        
        ''' <summary>
        ''' Like the other strings in this type, this is Nothing when the reply omits it.
        ''' </summary>
        Private eventCodeField As String
        
        Private eventTitleField As String
        
        ''' <summary>
        ''' Serialized as a numeric character code. The value is Chr(0) when absent.
        ''' </summary>
        Private isRedeemedField As Char
        
        ''' <summary>
        ''' Reads as Date.MinValue when the element is absent, so a caller cannot tell a missing
        ''' date from that value.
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
    ''' Full status reply for one coupon. Dates, numbers and IsSuccess are value types, so a missing
    ''' element reads as Date.MinValue, 0 or False and cannot be told apart from a real value.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://redemptionserver.example/CouponRedemptionService/CouponStatusService.asmx")>  _
    Public Class CouponStatusResult
        
        Private associatedAccountIdField As String
        
        Private redeemedAccountIdField As String
        
        Private couponIdField As String
        
        Private couponDescriptionField As String
        
        ''' <summary>
        ''' CouponStatus has no member with value 0. If the element is absent, this field keeps 0,
        ''' which matches none of the named members, so code that switches on it needs a fallback
        ''' branch.
        ''' </summary>
        Private couponStatusField As CouponStatus
        
        ''' <summary>
        ''' Decimal keeps the number exactly as sent; a missing element reads as 0.
        ''' </summary>
        Private couponOfferField As Decimal
        
        ''' <summary>
        ''' This and the three dates below read as Date.MinValue when omitted. A range check against
        ''' them should treat MinValue as "not given".
        ''' </summary>
        Private couponStartDateField As Date
        
        Private couponEndDateField As Date
        
        Private activationStartDateField As Date
        
        Private activationEndDateField As Date
        
        ''' <summary>
        ''' A value of 0 may mean either zero allowed redemptions or an omitted element; the type
        ''' does not distinguish them.
        ''' </summary>
        Private allowedRedemptionsField As Integer
        
        ''' <summary>
        ''' Like AllowedRedemptions, a value of 0 may mean that the element was absent.
        ''' </summary>
        Private numberOfOrderedEventsField As Integer
        
        Private exclusionTypeField As String
        
        Private associationTypeField As String
        
        ''' <summary>
        ''' Date.MinValue when the reply carries no redemption date.
        ''' </summary>
        Private redemptionDateField As Date
        
        Private redemptionChannelField As String
        
        Private confirmationNumberField As String
        
        ''' <summary>
        ''' The CSR fields are independent strings. Any of them may be Nothing whatever the others
        ''' hold.
        ''' </summary>
        Private cSRIDField As String
        
        Private cSRLocationField As String
        
        Private cSRRoleField As String
        
        Private cSRFirstNameField As String
        
        Private cSRLastNameField As String
        
        ''' <summary>
        ''' This and the other array members below are Nothing when their element is absent, not
        ''' empty arrays.
        ''' </summary>
        Private redeemedEventsField() As RedeemedEvent
        
        Private businessRuleField() As BusinessRule
        
        Private redemptionAttemptsField() As RedemptionAttempt
        
        ''' <summary>
        ''' False both when the server says False and when the element is missing.
        ''' </summary>
        Private isSuccessField As Boolean
        
        Private channelField As String
        
        Private invalidMessageField As String
        
        ''' <summary>
        ''' Each item is read as KMADetail. The serializer can map it because the client class
        ''' registers the abstract base through XmlInclude, and the base in turn registers
        ''' KMADetail.
        ''' </summary>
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
        
        ''' <summary>
        ''' Without array attributes, the serializer expects a wrapper element named after the
        ''' property, holding one child element per item named after the item type. For example, two
        ''' entries arrive as one RedeemedEvents element containing two RedeemedEvent elements.
        ''' </summary>
        Public Property RedeemedEvents() As RedeemedEvent()
            Get
                Return Me.redeemedEventsField
            End Get
            Set
                Me.redeemedEventsField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Singular name but an array. The XML element name follows the property name, so renaming
        ''' this changes what the serializer reads.
        ''' </summary>
        Public Property BusinessRule() As BusinessRule()
            Get
                Return Me.businessRuleField
            End Get
            Set
                Me.businessRuleField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Uses the same wrapper rule as RedeemedEvents, so renaming either the property or the
        ''' item type changes the XML this reads.
        ''' </summary>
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
        
        ''' <summary>
        ''' This and InvalidMessage have the same names as the RedemptionAttempt members, but they
        ''' sit directly on the result, apart from the per-attempt entries in RedemptionAttempts.
        ''' </summary>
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
        
        ''' <summary>
        ''' Nothing when the reply has no AssociatedKMAs element. An empty wrapper element gives an
        ''' empty array instead.
        ''' </summary>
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
    ''' A code and message pair. Neither field has a format rule on this side.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://redemptionserver.example/CouponRedemptionService/CouponStatusService.asmx")>  _
    Public Class CsgStatusMessage
        
        Private codeField As String
        
        Private messageField As String
        
        ''' <summary>
        ''' Both properties read as Nothing when the reply omits them.
        ''' </summary>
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
    ''' Server-side exception details carried as plain strings. Nothing in this type turns them into
    ''' a thrown .NET exception.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://redemptionserver.example/CouponRedemptionService/CouponStatusService.asmx")>  _
    Public Class ResultExceptionInfo
        
        Private typeField As String
        
        Private messageField As String
        
        Private stackTraceField As String
        
        Private codeField As String
        
        ''' <summary>
        ''' Holds the server's type name as text. Nothing on this side resolves it to a .NET type.
        ''' </summary>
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
        
        ''' <summary>
        ''' Text only. It describes the server's call stack, not any stack in this process.
        ''' </summary>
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
    ''' Result carries the outcome of the call and CouponStatusResult the one coupon asked for.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://redemptionserver.example/CouponRedemptionService/CouponStatusService.asmx")>  _
    Public Class CouponStatusResponse
        
        ''' <summary>
        ''' Nothing when the reply omits the Result element, so callers must check it before reading
        ''' ReturnCode.
        ''' </summary>
        Private resultField As Result
        
        Private couponStatusResultField As CouponStatusResult
        
        Public Property Result() As Result
            Get
                Return Me.resultField
            End Get
            Set
                Me.resultField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Nothing when the reply carries no status element, for example when the call did not
        ''' succeed.
        ''' </summary>
        Public Property CouponStatusResult() As CouponStatusResult
            Get
                Return Me.couponStatusResultField
            End Get
            Set
                Me.couponStatusResultField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://redemptionserver.example/CouponRedemptionService/CouponStatusService.asmx")>  _
    Public Class Result
        
        ''' <summary>
        ''' Success is the enum's value 0, so a reply that omits ReturnCode reads as Success. Check
        ''' Type or Description as well when a missing element matters.
        ''' </summary>
        Private returnCodeField As ResultReturnCode
        
        Private referenceCodeField As String
        
        ''' <summary>
        ''' Defaults to Informational, value 0, when the element is absent.
        ''' </summary>
        Private typeField As ResultType
        
        Private descriptionField As String
        
        ''' <summary>
        ''' Date.MinValue when omitted.
        ''' </summary>
        Private dateTimeField As Date
        
        Private sourceField As String
        
        Private serverField As String
        
        ''' <summary>
        ''' Nothing unless the reply includes exception details.
        ''' </summary>
        Private exceptionInfoField As ResultExceptionInfo
        
        ''' <summary>
        ''' Nothing when no StatusMessages element appears in the reply.
        ''' </summary>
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
        ''' With XmlElement and no wrapper, each message is its own StatusMessages element placed
        ''' directly inside Result. For example, two messages arrive as two sibling StatusMessages
        ''' elements, not nested in a container as RedeemedEvents is.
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
    ''' Typed completion data for GetCouponStatusCompleted. Error, Cancelled and UserState come from
    ''' the base class; the reply comes from the stored results array.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetCouponStatusCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' The untyped array handed over from InvokeCompletedEventArgs. Element 0 is the reply when
        ''' the call succeeded.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Friend, so only code in this assembly, such as OnGetCouponStatusOperationCompleted,
        ''' creates these arguments.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As CouponStatusResponse
            Get
                ' The base class throws here when the call failed, wrapping Error in a
                ' TargetInvocationException, and when it was cancelled, throwing
                ' InvalidOperationException. A handler should test Error and Cancelled before
                ' reading Result.
                Me.RaiseExceptionIfNecessary
                ' Reached only after a completed call, so element 0 holds the deserialized reply.
                Return CType(Me.results(0),CouponStatusResponse)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Sent by member name, so renaming a member changes the request the server receives.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://redemptionserver.example/CouponRedemptionService/CouponStatusService.asmx")>  _
    Public Enum ChannelType
        
        ''' <summary>
        ''' Value 0, so it is what an unset ChannelType sends.
        ''' </summary>
        CSR
        
        ''' <summary>
        ''' Value 1.
        ''' </summary>
        DraviVio
    End Enum
    
    ''' <summary>
    ''' Same order as the site's ResultReturnCodeCoupon, so the numeric copy into it keeps the
    ''' meaning.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://redemptionserver.example/CouponRedemptionService/CouponStatusService.asmx")>  _
    Public Enum ResultReturnCode
        
        ''' <summary>
        ''' Numbered from 0 in declaration order. Inserting or reordering members shifts every later
        ''' number and breaks the numeric copy.
        ''' </summary>
        Success
        
        NoDataFound
        
        InvalidXml
        
        BusinessRuleNotMet
        
        ''' <summary>
        ''' Value 4, between BusinessRuleNotMet and DatabaseError. The name matches a well-known
        ''' .NET type, so refer to it through the enum.
        ''' </summary>
        Exception
        
        DatabaseError
    End Enum
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://redemptionserver.example/CouponRedemptionService/CouponStatusService.asmx")>  _
    Public Enum ResultType
        
        ''' <summary>
        ''' Value 0, and therefore also the value a missing Type element reads as.
        ''' </summary>
        Informational
        
        ''' <summary>
        ''' Bracketed because Error is a Visual Basic keyword. It serializes as the plain name
        ''' Error.
        ''' </summary>
        [Error]
    End Enum
    
    ''' <summary>
    ''' The numbers match the site's CouponServices.CouponStatus, which is assigned from this
    ''' enum by number. On the wire the member names are sent.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://redemptionserver.example/CouponRedemptionService/CouponStatusService.asmx")>  _
    Public Enum CouponStatus
        
        ''' <summary>
        ''' The values are powers of two, but the enum has no Flags attribute. The serializer writes
        ''' only single member names, and trying to serialize a combined value such as 3 throws
        ''' InvalidOperationException.
        ''' </summary>
        Active = 1
        
        Expired = 2
        
        Inactive = 4
        
        Redeemed = 8
        
        ''' <summary>
        ''' The highest value. A value the server sends that is not a listed name fails
        ''' deserialization of the whole reply.
        ''' </summary>
        Future = 16
    End Enum
    
    ''' <summary>
    ''' Signature that every GetCouponStatusCompleted handler must match. The sender is the
    ''' CouponStatusService that ran the call.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub GetCouponStatusCompletedEventHandler(ByVal sender As Object, ByVal e As GetCouponStatusCompletedEventArgs)
End Namespace
