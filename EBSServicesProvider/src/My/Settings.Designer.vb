Option Strict On
Option Explicit On


Namespace My
    
    <Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Editors.SettingsDesigner.SettingsSingleFileGenerator", "10.0.0.0"),  _
     Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase
        
        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()),MySettings)
        
#Region "My.Settings Auto-Save Functionality"
#If _MyType = "WindowsForms" Then
    Private Shared addedHandler As Boolean

    Private Shared addedHandlerLockObject As New Object

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
    Private Shared Sub AutoSaveSettings(ByVal sender As Global.System.Object, ByVal e As Global.System.EventArgs)
        If My.Application.SaveMySettingsOnExit Then
            My.Settings.Save()
        End If
    End Sub
#End If
#End Region
        
        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                
#If _MyType = "WindowsForms" Then
               If Not addedHandler Then
                    SyncLock addedHandlerLockObject
                        If Not addedHandler Then
                            AddHandler My.Application.Shutdown, AddressOf AutoSaveSettings
                            addedHandler = True
                        End If
                    End SyncLock
                End If
#End If
                Return defaultInstance
            End Get
        End Property
        
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl),  _
         Global.System.Configuration.DefaultSettingValueAttribute("http://svc-test.example/cluwebservices/cluservice.asmx")>  _
        Public ReadOnly Property EBSServicesProvider_WSCLU_CLUServicePort() As String
            Get
                Return CType(Me("EBSServicesProvider_WSCLU_CLUServicePort"),String)
            End Get
        End Property
        
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl),  _
         Global.System.Configuration.DefaultSettingValueAttribute("http://svc-test.corp.example/csg/2.06/accountservice.asmx")>  _
        Public ReadOnly Property EBSServicesProvider_WSCSG_CustomerAccount_AccountServicePort() As String
            Get
                Return CType(Me("EBSServicesProvider_WSCSG_CustomerAccount_AccountServicePort"),String)
            End Get
        End Property
        
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl),  _
         Global.System.Configuration.DefaultSettingValueAttribute("http://svc-test.corp.example/icoms/2.06/accountservice.asmx")>  _
        Public ReadOnly Property EBSServicesProvider_WSICOMS_CustomerAccount_AccountServicePort() As String
            Get
                Return CType(Me("EBSServicesProvider_WSICOMS_CustomerAccount_AccountServicePort"),String)
            End Get
        End Property
        
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl),  _
         Global.System.Configuration.DefaultSettingValueAttribute("http://svc-test.corp.example/csg/2.03/orderservice.asmx")>  _
        Public ReadOnly Property EBSServicesProvider_WSCSG_Order_OrderServicePort() As String
            Get
                Return CType(Me("EBSServicesProvider_WSCSG_Order_OrderServicePort"),String)
            End Get
        End Property
        
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl),  _
         Global.System.Configuration.DefaultSettingValueAttribute("http://svc-test.corp.example/icoms/2.02/orderservice.asmx")>  _
        Public ReadOnly Property EBSServicesProvider_WSICOMS_Order_OrderServicePort() As String
            Get
                Return CType(Me("EBSServicesProvider_WSICOMS_Order_OrderServicePort"),String)
            End Get
        End Property
        
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl),  _
         Global.System.Configuration.DefaultSettingValueAttribute("http://svc-test.corp.example/csg/2.03/paymentservice.asmx")>  _
        Public ReadOnly Property EBSServicesProvider_WSCSG_Payment_PaymentServicePort() As String
            Get
                Return CType(Me("EBSServicesProvider_WSCSG_Payment_PaymentServicePort"),String)
            End Get
        End Property
        
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl),  _
         Global.System.Configuration.DefaultSettingValueAttribute("http://svc-host05.example/serviceability/serviceabilityservice.asmx")>  _
        Public ReadOnly Property EBSServicesProvider_WSGetServiceability_ServiceabilityServicePort() As String
            Get
                Return CType(Me("EBSServicesProvider_WSGetServiceability_ServiceabilityServicePort"),String)
            End Get
        End Property
        
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl),  _
         Global.System.Configuration.DefaultSettingValueAttribute("http://svc-test.example/telephony/lergservice.asmx")>  _
        Public ReadOnly Property EBSServicesProvider_WS_Telephony_LergServicePort() As String
            Get
                Return CType(Me("EBSServicesProvider_WS_Telephony_LergServicePort"),String)
            End Get
        End Property
        
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl),  _
         Global.System.Configuration.DefaultSettingValueAttribute("http://svc-test.example/orderservices/customerorderservice.asmx")>  _
        Public ReadOnly Property EBSServicesProvider_WS_CustomerOrderCriteria_CustomerOrderServicePort() As String
            Get
                Return CType(Me("EBSServicesProvider_WS_CustomerOrderCriteria_CustomerOrderServicePort"),String)
            End Get
        End Property
        
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl),  _
         Global.System.Configuration.DefaultSettingValueAttribute("http://svc-test.example/thirdpartyverification/getvoiceloginquiry/voiceloginquiryservice.asm"& _ 
            "x")>  _
        Public ReadOnly Property EBSServicesProvider_WS_ELOA_EBSTPVServicePort() As String
            Get
                Return CType(Me("EBSServicesProvider_WS_ELOA_EBSTPVServicePort"),String)
            End Get
        End Property
        
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl),  _
         Global.System.Configuration.DefaultSettingValueAttribute("http://svc-test.corp.example/verisignservice/locationservice.asmx")>  _
        Public ReadOnly Property EBSServicesProvider_WS_Location_LocationServiceSchemaPort() As String
            Get
                Return CType(Me("EBSServicesProvider_WS_Location_LocationServiceSchemaPort"),String)
            End Get
        End Property
        
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl),  _
         Global.System.Configuration.DefaultSettingValueAttribute("http://svc-test.example/DataService/3.00/DataServices.asmx")>  _
        Public ReadOnly Property EBSServicesProvider_WS_DataService_DataServicePort() As String
            Get
                Return CType(Me("EBSServicesProvider_WS_DataService_DataServicePort"),String)
            End Get
        End Property
        
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl),  _
         Global.System.Configuration.DefaultSettingValueAttribute("http://svc-test.example/csg/2.06/customerservice.asmx")>  _
        Public ReadOnly Property EBSServicesProvider_WS_Customer_CustomerServicePort() As String
            Get
                Return CType(Me("EBSServicesProvider_WS_Customer_CustomerServicePort"),String)
            End Get
        End Property
    End Class
End Namespace

Namespace My
    
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()>  _
    Friend Module MySettingsProperty
        
        <Global.System.ComponentModel.Design.HelpKeywordAttribute("My.Settings")>  _
        Friend ReadOnly Property Settings() As Global.EBSServicesProvider.My.MySettings
            Get
                Return Global.EBSServicesProvider.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
