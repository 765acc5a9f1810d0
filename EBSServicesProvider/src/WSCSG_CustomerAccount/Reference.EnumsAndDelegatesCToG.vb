' Declares the account service's XML enums and the callbacks raised when its three account queries
' finish asynchronously. Each enum member is exchanged under its exact name, so the spelling here,
' underscores included, must match what the service sends. A name XmlSerializer does not recognise
' makes it fail the read with an InvalidOperationException. No member has an explicit value, so
' numbers follow declaration order and the first member is the zero default.
Option Strict Off
Option Explicit On

Imports System
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace WSCSG_CustomerAccount
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.Serializable(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://rennotor.com/enterprise/billing/csg/accounts")>  _
    Public Enum ConnectStatus
        
        NotSpecified
        
        Normal
        
        VoluntaryDisconnect
        
        NonPayAccount
        
        ChargedOff
        
        NotAvailable
        
        Connected
        
        Disconnected
        
        Suspended
        
        Unknown
        
        Working
    End Enum
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.Serializable(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://rennotor.com/enterprise/billing/csg/accounts")>  _
    Public Enum DataSourceOverrideType
        
        NoOverride
        
        OverrideToDatabase
        
        OverrideToRemoteSystem
    End Enum
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.Serializable(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://rennotor.com/enterprise/billing/csg/accounts")>  _
    Public Enum DelinquencyStatus
        
        NotSpecified
        
        Normal
        
        OpenNonPayWithEquipment
        
        VoluntaryDisconnect
        
        NonPayDisconnect
        
        PendingNonPay
        
        PendingChangeOfService
        
        PayPerViewRestricted
        
        DowngradeService
        
        OpenVoluntaryDisconnect
        
        OpenNonPayEquipmentDisabled
        
        ChargedOff
        
        NotAvailable
        
        Credit
        
        Customer_Count
        
        Do_Not_Disconnect
        
        Excluded
        
        Fraud
        
        Inactive_No_Reconnect
        
        Medical_Hardship
        
        No_Collect
        
        Not_Delinquent
        
        Phone_Code_Resrtiction
        
        Possible_Early_Loss
        
        Pre_Disconnect
    End Enum
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub GetAccountLedgersCompletedEventHandler(ByVal sender As Object, ByVal e As GetAccountLedgersCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub GetAccountStatementsAllCompletedEventHandler(ByVal sender As Object, ByVal e As GetAccountStatementsAllCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub GetAccountsCompletedEventHandler(ByVal sender As Object, ByVal e As GetAccountsCompletedEventArgs)
    
End Namespace
