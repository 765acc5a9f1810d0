Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace WSMemberServices
    
    Partial Public Class WSInterfaces
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        '''<remarks/>
        Public Event AddVoiceLineNoMacCompleted As AddVoiceLineNoMacCompletedEventHandler
        
        '''<remarks/>
        Public Event AddVoiceLineNoMacWitheMtaCompleted As AddVoiceLineNoMacWitheMtaCompletedEventHandler
        
        '''<remarks/>
        Public Event AddVoiceLineNormalVoiceMailEmtaNoMacCompleted As AddVoiceLineNormalVoiceMailEmtaNoMacCompletedEventHandler
        
        '''<remarks/>
        Public Event AddVoiceLineNormalVoiceMailNoMacCompleted As AddVoiceLineNormalVoiceMailNoMacCompletedEventHandler
        
        '''<remarks/>
        Public Event BuildSubscriptionCompleted As BuildSubscriptionCompletedEventHandler
        
        '''<remarks/>
        Public Event CancelSubscriptionCompleted As CancelSubscriptionCompletedEventHandler
        
        '''<remarks/>
        Public Event CancelTenDigitTriggerCompleted As CancelTenDigitTriggerCompletedEventHandler
        
        '''<remarks/>
        Public Event DeleteVoiceLinesCompleted As DeleteVoiceLinesCompletedEventHandler
        
        '''<remarks/>
        Public Event QueryNPACCompleted As QueryNPACCompletedEventHandler
        
        '''<remarks/>
        Public Event RescheduleSubscriptionCompleted As RescheduleSubscriptionCompletedEventHandler
        
        '''<remarks/>
        Public Event TenDigitTriggerCompleted As TenDigitTriggerCompletedEventHandler
        
        '''<remarks/>
        Public Event activateModemCompleted As activateModemCompletedEventHandler
        
        '''<remarks/>
        Public Event activateSecurityKeyCompleted As activateSecurityKeyCompletedEventHandler
        
        '''<remarks/>
        Public Event addCustomerLogCompleted As addCustomerLogCompletedEventHandler
        
        '''<remarks/>
        Public Event authenticateCSRCompleted As authenticateCSRCompletedEventHandler
        
        '''<remarks/>
        Public Event changeEmailFamilyHOHCompleted As changeEmailFamilyHOHCompletedEventHandler
        
        '''<remarks/>
        Public Event changeEmailLoginCompleted As changeEmailLoginCompletedEventHandler
        
        '''<remarks/>
        Public Event changeEmailPasswordCompleted As changeEmailPasswordCompletedEventHandler
        
        '''<remarks/>
        Public Event changeFQDNCompleted As changeFQDNCompletedEventHandler
        
        '''<remarks/>
        Public Event changeMSContactEmailCompleted As changeMSContactEmailCompletedEventHandler
        
        '''<remarks/>
        Public Event changeMSLoginCompleted As changeMSLoginCompletedEventHandler
        
        '''<remarks/>
        Public Event changeMSPasswordCompleted As changeMSPasswordCompletedEventHandler
        
        '''<remarks/>
        Public Event changeMSSecurityQACompleted As changeMSSecurityQACompletedEventHandler
        
        '''<remarks/>
        Public Event changeWebspacePasswordCompleted As changeWebspacePasswordCompletedEventHandler
        
        '''<remarks/>
        Public Event createCustomerCompleted As createCustomerCompletedEventHandler
        
        '''<remarks/>
        Public Event createEmailCompleted As createEmailCompletedEventHandler
        
        '''<remarks/>
        Public Event createMemberServiceCompleted As createMemberServiceCompletedEventHandler
        
        '''<remarks/>
        Public Event createPackageCompleted As createPackageCompletedEventHandler
        
        '''<remarks/>
        Public Event createWebspaceCompleted As createWebspaceCompletedEventHandler
        
        '''<remarks/>
        Public Event deleteModemCompleted As deleteModemCompletedEventHandler
        
        '''<remarks/>
        Public Event deleteSecurityKeyCompleted As deleteSecurityKeyCompletedEventHandler
        
        '''<remarks/>
        Public Event deleteVoipCompleted As deleteVoipCompletedEventHandler
        
        '''<remarks/>
        Public Event emailCleanupUpdateCompleted As emailCleanupUpdateCompletedEventHandler
        
        '''<remarks/>
        Public Event forgotPasswordCompleted As forgotPasswordCompletedEventHandler
        
        '''<remarks/>
        Public Event getRduHealthCompleted As getRduHealthCompletedEventHandler
        
        '''<remarks/>
        Public Event loginChangesCompleted As loginChangesCompletedEventHandler
        
        '''<remarks/>
        Public Event mergeAccountsCompleted As mergeAccountsCompletedEventHandler
        
        '''<remarks/>
        Public Event modemChangesCompleted As modemChangesCompletedEventHandler
        
        '''<remarks/>
        Public Event openwaveSyncCompleted As openwaveSyncCompletedEventHandler
        
        '''<remarks/>
        Public Event packageChangesCompleted As packageChangesCompletedEventHandler
        
        '''<remarks/>
        Public Event registrationCompleted As registrationCompletedEventHandler
        
        '''<remarks/>
        Public Event removeAccountCompleted As removeAccountCompletedEventHandler
        
        '''<remarks/>
        Public Event removeEmailAccountCompleted As removeEmailAccountCompletedEventHandler
        
        '''<remarks/>
        Public Event removeOpenWaveAccountCompleted As removeOpenWaveAccountCompletedEventHandler
        
        '''<remarks/>
        Public Event removeWebspaceCompleted As removeWebspaceCompletedEventHandler
        
        '''<remarks/>
        Public Event resetModemCompleted As resetModemCompletedEventHandler
        
        '''<remarks/>
        Public Event securityKeyChangesCompleted As securityKeyChangesCompletedEventHandler
        
        '''<remarks/>
        Public Event swapModemCompleted As swapModemCompletedEventHandler
        
    End Class
    
End Namespace
