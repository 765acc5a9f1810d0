' Supplies the callback delegate types and XML-serializable enumerations that the customer-account
' web service client in this namespace uses for request and response data. Each delegate takes the
' sender and an operation-specific completed-event-args object, which is the standard .NET event
' shape. XmlSerializer writes each enum value as its member name, or as its XmlEnum text where one
' is given. The names, not the integer values, therefore form the contract with the service.
' Nothing here holds state or depends on call order.
Option Strict On
Option Explicit On


Namespace WSCSG_CustomerAccount
    
    ''' <summary>
    ''' Handlers get the object that raised the event and a GetCPNIVerificationCompletedEventArgs.
    ''' Every delegate in the namespace has this same two-parameter shape and differs only in the
    ''' args type.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub GetCPNIVerificationCompletedEventHandler(ByVal sender As Object, ByVal e As GetCPNIVerificationCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub GetCustomerStatementsCompletedEventHandler(ByVal sender As Object, ByVal e As GetCustomerStatementsCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub GetVerificationCompletedEventHandler(ByVal sender As Object, ByVal e As GetVerificationCompletedEventArgs)
    
    ''' <summary>
    ''' IncludeInSchema:=false keeps this enum out of the exported schema. Enums of this kind name
    ''' which XML element a choice-valued member holds, so each member name has to equal an element
    ''' name exactly; renaming one changes the element that is read or written.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://rennotor.com/enterprise/billing/csg/accounts", IncludeInSchema:=false),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233")>  _
    Public Enum ItemChoiceType
        
        ''' <summary>
        ''' AccountNumber is 0, so a field of this type that is never assigned already selects the
        ''' account-number choice.
        ''' </summary>
        AccountNumber
        
        CustomerAddress
        
        CustomerNumber
        
        JobID
        
        JobNumber
        
        LocationID
        
        MacAddress
        
        Name
        
        OrderID
        
        TelephoneNumber
    End Enum
    
    ''' <summary>
    ''' Follows the same choice rule as ItemChoiceType above: member names are matched to element
    ''' names character for character.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://rennotor.com/enterprise/billing/csg/accounts", IncludeInSchema:=false),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233")>  _
    Public Enum ItemsChoiceType
        
        LedgerDetailBeginPostDate
        
        LedgerDetailEndPostDate
        
        LedgerDetailIdentifier
        
        LedgerStatementDate
        
        LedgerStatementIdentifier
        
        LedgerStatementMonth
        
        LedgerStatementYear
    End Enum
    
    ''' <summary>
    ''' With no XmlEnum attributes the wire text is the member name itself, for example the string
    ''' PendingConnectPrevConnected. A response carrying a status not listed here makes
    ''' XmlSerializer throw while reading it.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://rennotor.com/enterprise/billing/csg/accounts"),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233")>  _
    Public Enum LineOfBusinessStatus
        
        NotSpecified
        
        Active
        
        Disconnect
        
        NeverConnected
        
        PendingConnectNeverConnected
        
        PendingDisconnect
        
        PendingConnectPrevConnected
        
        Connected
        
        Disconnected
        
        Suspended
    End Enum
    
    ''' <summary>
    ''' Distinct from WSCSG_Order.LineOfBusinessType, although their first five names match. Value 5
    ''' is Security here but Product_Bundle there, so converting between the two by integer cast
    ''' changes the meaning; map them by name instead.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://rennotor.com/enterprise/billing/csg/accounts"),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233")>  _
    Public Enum LineOfBusinessType
        
        NotSpecified
        
        Video
        
        Data
        
        Telephony
        
        VideoData
        
        Security
        
        Neutral
        
        Wireless
        
        Unknown
    End Enum
    
    ''' <summary>
    ''' NotSpecified, None and Unknown are separate members with values 0, 9 and 10. Code that tests
    ''' for a missing monetary status has to decide which of them it treats as missing.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://rennotor.com/enterprise/billing/csg/accounts"),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233")>  _
    Public Enum MonetaryStatus
        
        NotSpecified
        
        Normal
        
        Delinquent
        
        CreditOnAccount
        
        OverPayPerViewLimit
        
        OverLimitAndDelinquent
        
        NotAvailable
        
        Credit
        
        Deposit
        
        None
        
        Unknown
        
        Working
    End Enum
    
    ''' <summary>
    ''' Success is 0, so a result whose code was never set reads as Success. The same-named enum in
    ''' WSCSG_Order shares only the first six members: value 6 means Blocked here but Error there.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://rennotor.com/enterprise/billing/csg/accounts"),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233")>  _
    Public Enum ResultReturnCode
        
        Success
        
        NoDataFound
        
        InvalidXml
        
        BusinessRuleNotMet
        
        Exception
        
        DatabaseError
        
        Blocked
        
        CustomerNotFound
        
        Failure
        
        InvalidInput
        
        PartialResults
        
        ServiceUnavailable
        
        TestAccount
        
        UnknownError
    End Enum
    
    ''' <summary>
    ''' [Error] is bracketed only because Error is a Visual Basic keyword. The brackets are not part
    ''' of the name, so the wire text is Error.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://rennotor.com/enterprise/billing/csg/accounts"),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233")>  _
    Public Enum ResultType
        
        Informational
        
        [Error]
        
        Main
        
        SupportingData
    End Enum
    
    ''' <summary>
    ''' The members carry the names the callers use. XmlEnum maps them to the wire values "1" to
    ''' "7"; for example, Invoice serializes as 3.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://rennotor.com/enterprise/billing/csg/accounts"),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233")>  _
    Public Enum StatementType
        
        ''' <summary>
        ''' Integer values run from 0 (CreditMemo) to 6 (SubPayment), one below the wire text.
        ''' Invoice is therefore 2 in memory and 3 in XML, and neither a cast to Integer nor
        ''' ToString yields what is sent.
        ''' </summary>
        <System.Xml.Serialization.XmlEnumAttribute("1")>  _
        CreditMemo
        
        <System.Xml.Serialization.XmlEnumAttribute("2")>  _
        EarlyArreas
        
        <System.Xml.Serialization.XmlEnumAttribute("3")>  _
        Invoice
        
        <System.Xml.Serialization.XmlEnumAttribute("4")>  _
        Proforma
        
        <System.Xml.Serialization.XmlEnumAttribute("5")>  _
        Statement
        
        <System.Xml.Serialization.XmlEnumAttribute("6")>  _
        SubBillActivity
        
        <System.Xml.Serialization.XmlEnumAttribute("7")>  _
        SubPayment
    End Enum
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub UpdateAccountCompletedEventHandler(ByVal sender As Object, ByVal e As UpdateAccountCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub UpdateAccountServicePriceCompletedEventHandler(ByVal sender As Object, ByVal e As UpdateAccountServicePriceCompletedEventArgs)
    
End Namespace
