' Supplies the completion-handler delegates and XML-serializable enumerations used by the
' customer-account web service client in this namespace. Each delegate takes a sender and an
' operation-specific completed-event-args object, following the .NET event pattern. XmlSerializer
' writes each enum value as its member name, or as the XmlEnum text where one is present, and that
' text often contains spaces here. Either way, the text and not the integer is what the service
' sees. A value arriving in XML that matches no listed text makes deserialization throw, so no
' member can be renamed or removed unless the service changes too.
Option Strict On
Option Explicit On


Namespace WSICOMS_CustomerAccount
    
    ''' <summary>
    ''' Handlers receive the raising object and an AddAccountCompletedEventArgs; every delegate in
    ''' the namespace follows this shape with its own args type.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub AddAccountCompletedEventHandler(ByVal sender As Object, ByVal e As AddAccountCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub AddCardPaymentCompletedEventHandler(ByVal sender As Object, ByVal e As AddCardPaymentCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub AddEFTPaymentCompletedEventHandler(ByVal sender As Object, ByVal e As AddEFTPaymentCompletedEventArgs)
    
    ''' <summary>
    ''' Has the same names and order as WSCSG_Payment.EFTPaymentRequestBankAccountType, but this one
    ''' is a named schema type rather than an anonymous one. Integer values 0 to 2 line up between
    ''' them.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://rennotor.com/enterprise/billing/icoms/accounts"),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233")>  _
    Public Enum BankAccountType
        
        NotSpecified
        
        Checking
        
        Savings
    End Enum
    
    ''' <summary>
    ''' Mixes plain names with XmlEnum texts that contain spaces. NotSpecified (0), Unknown (7) and
    ''' Unspecified (8) are three separate members.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://rennotor.com/enterprise/billing/icoms/accounts"),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233")>  _
    Public Enum BillHandlingCode
        
        NotSpecified
        
        ''' <summary>
        ''' [Default] is bracketed because Default is a Visual Basic keyword; the wire text is
        ''' Default.
        ''' </summary>
        [Default]
        
        ''' <summary>
        ''' Sent and read as ePay With Paper Bill, with spaces; the member name without spaces never
        ''' appears on the wire.
        ''' </summary>
        <System.Xml.Serialization.XmlEnumAttribute("ePay With Paper Bill")>  _
        ePayWithPaperBill
        
        <System.Xml.Serialization.XmlEnumAttribute("ePay With No Paper Bill")>  _
        ePayWithNoPaperBill
        
        CheckFree
        
        Archive
        
        Purge
        
        Unknown
        
        Unspecified
    End Enum
    
    ''' <summary>
    ''' Unlike the payment service's card enum, this one has Debit (4) and no American Express
    ''' member.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://rennotor.com/enterprise/billing/icoms/accounts"),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233")>  _
    Public Enum CreditCardType
        
        NotSpecified
        
        Visa
        
        Mastercard
        
        Discover
        
        Debit
    End Enum
    
    ''' <summary>
    ''' Written by name. NotSpecified (0) and [Default] (1) are different values, and the brackets
    ''' only escape the keyword.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://rennotor.com/enterprise/billing/icoms/accounts"),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233")>  _
    Public Enum CustomerCategory
        
        NotSpecified
        
        [Default]
        
        Business
        
        HearingImpaired
        
        VisuallyImpaired
        
        PhysicallyDisabled
        
        SeniorCitizen
        
        PackageCredit
    End Enum
    
    ''' <summary>
    ''' Every member is written as its exact name, including abbreviations such as OutsidePrtyRslr
    ''' and CorpPropMgmt. Casing matters, because XmlSerializer compares enum text case-sensitively.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://rennotor.com/enterprise/billing/icoms/accounts"),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233")>  _
    Public Enum CustomerType
        
        NotSpecified
        
        Regular
        
        HighValue
        
        Courtesy
        
        Employee
        
        Fiber
        
        Government
        
        CBNAccount
        
        NationalAccounts
        
        BulkMaster
        
        Tenant
        
        OutsidePrtyRslr
        
        CorpPropMgmt
        
        Reciprocal
        
        Seasonal
        
        TestAccount
        
        RennotorBldg
        
        SpecialBusiness
        
        ''' <summary>
        ''' The wire text is exactly Bancruptcy, so changing the spelling of this member changes
        ''' what is sent and stops it matching what is received.
        ''' </summary>
        Bancruptcy
        
        Amnesty
        
        SpecialTracking
        
        CSCL
        
        CSCM
        
        CSCH
    End Enum
    
    ''' <summary>
    ''' Has no NotSpecified member: RemoteSystem is 0, so an unassigned DataSource reads as
    ''' RemoteSystem.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://rennotor.com/enterprise/billing/icoms/accounts"),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233")>  _
    Public Enum DataSource
        
        RemoteSystem
        
        Database
        
        ICOMS
        
        OTHER
    End Enum
    
    ''' <summary>
    ''' Has the same members in the same order as the DataSourceOverrideType enums in the other
    ''' service namespaces; NoOverride is 0.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://rennotor.com/enterprise/billing/icoms/accounts"),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233")>  _
    Public Enum DataSourceOverrideType
        
        NoOverride
        
        OverrideToDatabase
        
        OverrideToRemoteSystem
    End Enum
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub DeleteRecurringPaymentCompletedEventHandler(ByVal sender As Object, ByVal e As DeleteRecurringPaymentCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub GetAccountDetailsCompletedEventHandler(ByVal sender As Object, ByVal e As GetAccountDetailsCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub GetAccountStatementsAllCompletedEventHandler(ByVal sender As Object, ByVal e As GetAccountStatementsAllCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub GetAccountsCompletedEventHandler(ByVal sender As Object, ByVal e As GetAccountsCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub GetCPNIVerificationCompletedEventHandler(ByVal sender As Object, ByVal e As GetCPNIVerificationCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub GetVerificationCompletedEventHandler(ByVal sender As Object, ByVal e As GetVerificationCompletedEventArgs)
    
    ''' <summary>
    ''' Calling Card and Special Circuit carry spaces on the wire; the other members are written as
    ''' their names.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://rennotor.com/enterprise/billing/icoms/accounts"),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233")>  _
    Public Enum LineOfBusinessType
        
        NotSpecified
        
        Cable
        
        Data
        
        Telephone
        
        <System.Xml.Serialization.XmlEnumAttribute("Calling Card")>  _
        CallingCard
        
        <System.Xml.Serialization.XmlEnumAttribute("Special Circuit")>  _
        SpecialCircuit
    End Enum
    
    ''' <summary>
    ''' Handler shape for the Ping operation's completion, with PingCompletedEventArgs as the data.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub PingCompletedEventHandler(ByVal sender As Object, ByVal e As PingCompletedEventArgs)
    
    ''' <summary>
    ''' Success is 0. [Partial] is bracketed because Partial is a Visual Basic keyword, and its wire
    ''' text is Partial.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://rennotor.com/enterprise/billing/icoms/accounts"),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233")>  _
    Public Enum ResultReturnCode
        
        Success
        
        NoDataFound
        
        InvalidXml
        
        BusinessRuleNotMet
        
        Exception
        
        DatabaseError
        
        Fail
        
        OutOfMemory
        
        [Partial]
        
        PendingResolution
        
        SessionExpired
        
        Unknown
        
        Unspecified
        
        Warning
    End Enum
    
    ''' <summary>
    ''' Informational is 0, so that is what an unset result type holds; Success exists but has the
    ''' value 4.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://rennotor.com/enterprise/billing/icoms/accounts"),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233")>  _
    Public Enum ResultType
        
        Informational
        
        [Error]
        
        Customer
        
        Exception
        
        Success
        
        Unspecified
    End Enum
    
    ''' <summary>
    ''' Members are written by name, so Site100 is sent as the text Site100 while its integer value
    ''' is 1. The number in the name has no relation to the enum value.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://rennotor.com/enterprise/billing/icoms/accounts"),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233")>  _
    Public Enum SiteId
        
        NotSpecified
        
        Site100
        
        Site200
        
        Site300
        
        Site400
        
        Site500
        
        Site600
    End Enum
    
    ''' <summary>
    ''' Video_Data keeps its underscore on the wire. All is an ordinary member with value 6 and is
    ''' serialized as the text All like any other; TypeUnknown is 12.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://rennotor.com/enterprise/billing/icoms/accounts"),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233")>  _
    Public Enum StatementCode
        
        NotSpecified
        
        Telephony
        
        Video_Data
        
        Data
        
        Misc1
        
        Misc2
        
        All
        
        CoreStatement
        
        FinalStatement
        
        OpenStatement
        
        PriorStatement
        
        RegularStatement
        
        TypeUnknown
    End Enum
    
    ''' <summary>
    ''' Several members use XmlEnum texts with spaces, such as Pending Install, while the rest are
    ''' written as their names. That includes the code-like names from A9200 on; A9200 has integer
    ''' value 10, and its digits are only text.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://rennotor.com/enterprise/billing/icoms/accounts"),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233")>  _
    Public Enum StatementStatus
        
        NotSpecified
        
        Active
        
        <System.Xml.Serialization.XmlEnumAttribute("Pending Install")>  _
        PendingInstall
        
        <System.Xml.Serialization.XmlEnumAttribute("Temporary Disconnect")>  _
        TemporaryDisconnect
        
        <System.Xml.Serialization.XmlEnumAttribute("NonPay Disconnect")>  _
        NonPayDisconnect
        
        <System.Xml.Serialization.XmlEnumAttribute("Pending Reconnect")>  _
        PendingReconnect
        
        Disconnect
        
        <System.Xml.Serialization.XmlEnumAttribute("Pending Disconnect")>  _
        PendingDisconnect
        
        <System.Xml.Serialization.XmlEnumAttribute("No Services")>  _
        NoServices
        
        <System.Xml.Serialization.XmlEnumAttribute("Pending Change")>  _
        PendingChange
        
        A9200
        
        B0
        
        B1
        
        B2
        
        B55
        
        B6
        
        B7
        
        ''' <summary>
        ''' Null is an ordinary member with value 17, written as the text Null. It is unrelated to
        ''' Nothing or to a missing element.
        ''' </summary>
        Null
        
        TEMP
    End Enum
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub UpdateAccountCompletedEventHandler(ByVal sender As Object, ByVal e As UpdateAccountCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub UpdateAccountServicePriceCompletedEventHandler(ByVal sender As Object, ByVal e As UpdateAccountServicePriceCompletedEventArgs)
    
End Namespace
