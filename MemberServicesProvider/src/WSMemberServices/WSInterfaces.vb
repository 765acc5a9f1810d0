' Calls a remote SOAP member-services endpoint over HTTP and holds the shared setup for the
' partial class WSInterfaces. The constructor reads the endpoint URL from application settings and
' decides whether default credentials should be turned on. The shadowed Url and
' UseDefaultCredentials properties share the useDefaultCredentialsSetExplicitly flag, so a
' credential choice the constructor made on its own can be undone when the URL moves, while a
' choice made by the caller is kept. Each remote operation is paired by name with a
' SendOrPostCallback field and a Completed event for asynchronous use. The SoapInclude attributes
' let the XML serializer recognise the listed info types when they appear in SOAP messages.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace WSMemberServices
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="WSInterfacesPort", [Namespace]:="http://www.bea.com/servers/wls/webservices"),  _
     System.Xml.Serialization.SoapIncludeAttribute(GetType(ProductOptionInfo)),  _
     System.Xml.Serialization.SoapIncludeAttribute(GetType(PackageDetailInfo)),  _
     System.Xml.Serialization.SoapIncludeAttribute(GetType(ProductAttributeInfo)),  _
     System.Xml.Serialization.SoapIncludeAttribute(GetType(VoiceLine)),  _
     System.Xml.Serialization.SoapIncludeAttribute(GetType(PackageInfo)),  _
     System.Xml.Serialization.SoapIncludeAttribute(GetType(EmailInfo)),  _
     System.Xml.Serialization.SoapIncludeAttribute(GetType(LogInfo))>  _
    Partial Public Class WSInterfaces
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' One SendOrPostCallback per remote operation, from here down to swapModem, each named
        ''' after the operation whose Completed event it pairs with. Each starts as Nothing, so
        ''' adding an operation means adding a field here and an event below with matching names.
        ''' </summary>
        Private authenticateMsExOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getAccountInfoOperationCompleted As System.Threading.SendOrPostCallback
        
        Private CheckForVoiceSigmatizedAccountOperationCompleted As System.Threading.SendOrPostCallback
        
        Private authenticateOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getProductCatalogOperationCompleted As System.Threading.SendOrPostCallback
        
        Private authenticateEmailOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getCustomerLogsOperationCompleted As System.Threading.SendOrPostCallback
        
        Private customerSearchOperationCompleted As System.Threading.SendOrPostCallback
        
        Private authenticateMsQAOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getEmailFamilyInfoOperationCompleted As System.Threading.SendOrPostCallback
        
        Private emailCleanupSearchOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getEmailPropertyOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getEpayLinkOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getModemPropertyOperationCompleted As System.Threading.SendOrPostCallback
        
        Private OpenWaveQueryOperationCompleted As System.Threading.SendOrPostCallback
        
        Private RDUQueryOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getSecurityQuestionsOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetSubByAccountOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetSubByAccountWithVoiceOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getVoipInfoByFQDNOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getVoipInfoByMtaOperationCompleted As System.Threading.SendOrPostCallback
        
        Private AddVoiceLineGroupVoiceMailEmtaNoMacOperationCompleted As System.Threading.SendOrPostCallback
        
        Private AddVoiceLineGroupVoiceMailNoMacOperationCompleted As System.Threading.SendOrPostCallback
        
        Private AddVoiceLineNoMacOperationCompleted As System.Threading.SendOrPostCallback
        
        Private AddVoiceLineNoMacWitheMtaOperationCompleted As System.Threading.SendOrPostCallback
        
        Private AddVoiceLineNormalVoiceMailEmtaNoMacOperationCompleted As System.Threading.SendOrPostCallback
        
        Private AddVoiceLineNormalVoiceMailNoMacOperationCompleted As System.Threading.SendOrPostCallback
        
        Private BuildSubscriptionOperationCompleted As System.Threading.SendOrPostCallback
        
        Private CancelSubscriptionOperationCompleted As System.Threading.SendOrPostCallback
        
        Private CancelTenDigitTriggerOperationCompleted As System.Threading.SendOrPostCallback
        
        Private DeleteVoiceLinesOperationCompleted As System.Threading.SendOrPostCallback
        
        Private QueryNPACOperationCompleted As System.Threading.SendOrPostCallback
        
        Private RescheduleSubscriptionOperationCompleted As System.Threading.SendOrPostCallback
        
        Private TenDigitTriggerOperationCompleted As System.Threading.SendOrPostCallback
        
        Private activateModemOperationCompleted As System.Threading.SendOrPostCallback
        
        Private activateSecurityKeyOperationCompleted As System.Threading.SendOrPostCallback
        
        Private addCustomerLogOperationCompleted As System.Threading.SendOrPostCallback
        
        Private authenticateCSROperationCompleted As System.Threading.SendOrPostCallback
        
        Private changeEmailFamilyHOHOperationCompleted As System.Threading.SendOrPostCallback
        
        Private changeEmailLoginOperationCompleted As System.Threading.SendOrPostCallback
        
        Private changeEmailPasswordOperationCompleted As System.Threading.SendOrPostCallback
        
        Private changeFQDNOperationCompleted As System.Threading.SendOrPostCallback
        
        Private changeMSContactEmailOperationCompleted As System.Threading.SendOrPostCallback
        
        Private changeMSLoginOperationCompleted As System.Threading.SendOrPostCallback
        
        Private changeMSPasswordOperationCompleted As System.Threading.SendOrPostCallback
        
        Private changeMSSecurityQAOperationCompleted As System.Threading.SendOrPostCallback
        
        Private changeWebspacePasswordOperationCompleted As System.Threading.SendOrPostCallback
        
        Private createCustomerOperationCompleted As System.Threading.SendOrPostCallback
        
        Private createEmailOperationCompleted As System.Threading.SendOrPostCallback
        
        Private createMemberServiceOperationCompleted As System.Threading.SendOrPostCallback
        
        Private createPackageOperationCompleted As System.Threading.SendOrPostCallback
        
        Private createWebspaceOperationCompleted As System.Threading.SendOrPostCallback
        
        Private deleteModemOperationCompleted As System.Threading.SendOrPostCallback
        
        Private deleteSecurityKeyOperationCompleted As System.Threading.SendOrPostCallback
        
        Private deleteVoipOperationCompleted As System.Threading.SendOrPostCallback
        
        Private emailCleanupUpdateOperationCompleted As System.Threading.SendOrPostCallback
        
        Private forgotPasswordOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getRduHealthOperationCompleted As System.Threading.SendOrPostCallback
        
        Private loginChangesOperationCompleted As System.Threading.SendOrPostCallback
        
        Private mergeAccountsOperationCompleted As System.Threading.SendOrPostCallback
        
        Private modemChangesOperationCompleted As System.Threading.SendOrPostCallback
        
        Private openwaveSyncOperationCompleted As System.Threading.SendOrPostCallback
        
        Private packageChangesOperationCompleted As System.Threading.SendOrPostCallback
        
        Private registrationOperationCompleted As System.Threading.SendOrPostCallback
        
        Private removeAccountOperationCompleted As System.Threading.SendOrPostCallback
        
        Private removeEmailAccountOperationCompleted As System.Threading.SendOrPostCallback
        
        Private removeOpenWaveAccountOperationCompleted As System.Threading.SendOrPostCallback
        
        Private removeWebspaceOperationCompleted As System.Threading.SendOrPostCallback
        
        Private resetModemOperationCompleted As System.Threading.SendOrPostCallback
        
        Private securityKeyChangesOperationCompleted As System.Threading.SendOrPostCallback
        
        Private swapModemOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Records whether UseDefaultCredentials reflects a deliberate choice. It is False only
        ''' when the constructor turned default credentials on by itself for a local URL. A
        ''' non-local starting URL, or any assignment through the UseDefaultCredentials property,
        ''' makes it True. After the constructor returns, no member here sets it back to False.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        ''' <summary>
        ''' Order matters here. Url is assigned before the local check so that the check sees the
        ''' configured value. The flag is written after UseDefaultCredentials because the shadowed
        ''' setter sets the flag to True, and that must then be overwritten.
        ''' </summary>
        Public Sub New()
            MyBase.New
            ' Me.Url runs the shadowed setter below while useDefaultCredentialsSetExplicitly still
            ' holds its Boolean default of False.
            Me.Url = My.MySettings.Default.MemberServicesProvider_WSMemberServices_WSInterfaces
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                Me.UseDefaultCredentials = true
                ' Undoes the True that the shadowed UseDefaultCredentials setter just stored. This
                ' marks the credential choice as automatic, so a later move to a non-local Url may
                ' reverse it.
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' For a non-local URL, credentials stay as the base class left them. Setting the
                ' flag means later Url changes never alter UseDefaultCredentials.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' Shadows rather than overrides the base property, so this logic runs only when the
        ''' caller's reference is typed as WSInterfaces. Through a SoapHttpClientProtocol reference,
        ''' the base Url is read and written directly.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' Worked case: the object is constructed with a local URL, so the flag is False
                ' and default credentials are True. Assigning a non-local URL then passes all
                ' three tests and turns default credentials off. If the caller had set
                ' UseDefaultCredentials, the flag would be True and their setting would survive.
                ' Moving from one local URL to another, or from a non-local URL to anything,
                ' leaves credentials unchanged.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' Writes MyBase directly so the flag stays False. Going through
                    ' Me.UseDefaultCredentials would record this automatic change as an explicit
                    ' one.
                    MyBase.UseDefaultCredentials = false
                End If
                ' The credential test must come before this assignment, because it reads the old
                ' address from MyBase.Url.
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' Shadowed for the same reason as Url. Every set through this property counts as explicit,
        ''' even one that stores the value already held, and it disables the automatic reset in the
        ''' Url setter.
        ''' </summary>
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                MyBase.UseDefaultCredentials = value
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        ''' <summary>
        ''' One Completed event per operation, named to pair with the callback fields above. The
        ''' handler delegate types fix what arguments subscribers receive.
        ''' </summary>
        Public Event authenticateMsExCompleted As authenticateMsExCompletedEventHandler
        
        Public Event getAccountInfoCompleted As getAccountInfoCompletedEventHandler
        
        Public Event CheckForVoiceSigmatizedAccountCompleted As CheckForVoiceSigmatizedAccountCompletedEventHandler
        
        Public Event authenticateCompleted As authenticateCompletedEventHandler
        
        Public Event getProductCatalogCompleted As getProductCatalogCompletedEventHandler
        
        Public Event authenticateEmailCompleted As authenticateEmailCompletedEventHandler
        
        Public Event getCustomerLogsCompleted As getCustomerLogsCompletedEventHandler
        
        Public Event customerSearchCompleted As customerSearchCompletedEventHandler
        
        Public Event authenticateMsQACompleted As authenticateMsQACompletedEventHandler
        
        Public Event getEmailFamilyInfoCompleted As getEmailFamilyInfoCompletedEventHandler
        
        Public Event emailCleanupSearchCompleted As emailCleanupSearchCompletedEventHandler
        
        Public Event getEmailPropertyCompleted As getEmailPropertyCompletedEventHandler
        
        Public Event getEpayLinkCompleted As getEpayLinkCompletedEventHandler
        
        Public Event getModemPropertyCompleted As getModemPropertyCompletedEventHandler
        
        Public Event OpenWaveQueryCompleted As OpenWaveQueryCompletedEventHandler
        
        Public Event RDUQueryCompleted As RDUQueryCompletedEventHandler
        
        Public Event getSecurityQuestionsCompleted As getSecurityQuestionsCompletedEventHandler
        
        Public Event GetSubByAccountCompleted As GetSubByAccountCompletedEventHandler
        
        Public Event GetSubByAccountWithVoiceCompleted As GetSubByAccountWithVoiceCompletedEventHandler
        
        Public Event getVoipInfoByFQDNCompleted As getVoipInfoByFQDNCompletedEventHandler
        
        Public Event getVoipInfoByMtaCompleted As getVoipInfoByMtaCompletedEventHandler
        
        Public Event AddVoiceLineGroupVoiceMailEmtaNoMacCompleted As AddVoiceLineGroupVoiceMailEmtaNoMacCompletedEventHandler
        
        Public Event AddVoiceLineGroupVoiceMailNoMacCompleted As AddVoiceLineGroupVoiceMailNoMacCompletedEventHandler
        
    End Class
    
End Namespace
