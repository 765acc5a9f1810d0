' Holds the completion-handler delegates and XML-serializable enumerations for the payment web
' service client in this namespace. Each delegate pairs a sender with an operation-specific
' completed-event-args object. Enum values travel as their member names unless an XmlEnum
' attribute supplies other text.
Option Strict On
Option Explicit On


Namespace WSCSG_Payment
    
    ''' <summary>
    ''' Handlers receive the raising object and an AddCardPaymentCompletedEventArgs; the EFT
    ''' delegate below has the same shape.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub AddCardPaymentCompletedEventHandler(ByVal sender As Object, ByVal e As AddCardPaymentCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub AddEFTPaymentCompletedEventHandler(ByVal sender As Object, ByVal e As AddEFTPaymentCompletedEventArgs)
    
    <System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, Namespace:="http://provider.example/enterprise/billing/csg/payments"),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233")>  _
    Public Enum CardPaymentRequestCreditCardType
        
        NotSpecified
        
        Visa
        
        Mastercard
        
        Discover
        
        ''' <summary>
        ''' The wire text contains a space, American Express. On input the text AmericanExpress is
        ''' not accepted, and on output the member is written with the space.
        ''' </summary>
        <System.Xml.Serialization.XmlEnumAttribute("American Express")>  _
        AmericanExpress
    End Enum
    
    ''' <summary>
    ''' Visa and Mastercard have values 1 and 2 here and in the card type enum above. Discover (3)
    ''' and AmericanExpress (4) have no counterpart, so a cast from that enum is only meaningful for
    ''' those first three values.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, Namespace:="http://provider.example/enterprise/billing/csg/payments"),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233")>  _
    Public Enum CardPaymentRequestECommerceIdentifier
        
        NotSpecified
        
        Visa
        
        Mastercard
    End Enum
    
    <System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://provider.example/enterprise/billing/csg/payments"),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233")>  _
    Public Enum DataSourceOverrideType
        
        NoOverride
        
        OverrideToDatabase
        
        OverrideToRemoteSystem
    End Enum
    
    <System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, Namespace:="http://provider.example/enterprise/billing/csg/payments"),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233")>  _
    Public Enum EFTPaymentRequestBankAccountType
        
        NotSpecified
        
        Checking
        
        Savings
    End Enum
    
    ''' <summary>
    ''' Success is 0 and is what an unset code holds; Fail and Exception are separate members.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://provider.example/enterprise/billing/csg/payments"),  _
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
        
        SessionExpired
        
        Warning
    End Enum
    
    ''' <summary>
    ''' Informational, not Success, is 0 here, because Success is the last member at 3.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://provider.example/enterprise/billing/csg/payments"),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233")>  _
    Public Enum ResultType
        
        Informational
        
        [Error]
        
        Exception
        
        Success
    End Enum
    
End Namespace
