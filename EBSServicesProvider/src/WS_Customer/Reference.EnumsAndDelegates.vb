Option Strict On
Option Explicit On


Namespace WS_Customer
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub AddCustomerCompletedEventHandler(ByVal sender As Object, ByVal e As AddCustomerCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub AddInteractionCompletedEventHandler(ByVal sender As Object, ByVal e As AddInteractionCompletedEventArgs)
    
    ''' <summary>
    ''' With AnonymousType:=true this enum has no named type in the schema. Its only member,
    ''' NotSpecified, is the zero value, so an unset field of this type goes out as NotSpecified,
    ''' and reading any other text for it throws.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, Namespace:="http://billing-provider.example/enterprise/billing/csg/customers"),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233")>  _
    Public Enum AddCustomerRequestPrivacy
        
        NotSpecified
    End Enum
    
    <System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, Namespace:="http://billing-provider.example/enterprise/billing/csg/customers"),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233")>  _
    Public Enum CustomerNameSalutation
        
        NotSpecified
    End Enum
    
    ''' <summary>
    ''' NoOverride is the zero value, so a field of this type that is never assigned serializes as
    ''' NoOverride.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://billing-provider.example/enterprise/billing/csg/customers"),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233")>  _
    Public Enum DataSourceOverrideType
        
        NoOverride
        
        OverrideToDatabase
        
        OverrideToRemoteSystem
    End Enum
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub GetCustomerCompletedEventHandler(ByVal sender As Object, ByVal e As GetCustomerCompletedEventArgs)
    
    <System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, Namespace:="http://billing-provider.example/enterprise/billing/csg/customers"),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233")>  _
    Public Enum IdentificationTaxType
        
        NotSpecified
    End Enum
    
    ''' <summary>
    ''' IncludeInSchema:=false keeps this enum out of the exported schema. Its members name XML
    ''' elements, so each serialized name must match an element name exactly.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://billing-provider.example/enterprise/billing/csg/customers", IncludeInSchema:=false),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233")>  _
    Public Enum ItemsChoiceType
        
        Company
        
        Full
        
        ''' <summary>
        ''' XmlEnum sets the text written to "First". The VB member name can be renamed without
        ''' changing the XML, but this string cannot.
        ''' </summary>
        <System.Xml.Serialization.XmlEnumAttribute("First")>  _
        FirstName
        
        <System.Xml.Serialization.XmlEnumAttribute("Middle")>  _
        MiddleName
        
        <System.Xml.Serialization.XmlEnumAttribute("Last")>  _
        LastName
        
        ''' <summary>
        ''' Company, Full and Suffix carry no XmlEnum attribute, so their XML text is the member
        ''' name itself.
        ''' </summary>
        Suffix
    End Enum
    
    ''' <summary>
    ''' Members are written and read by name, not number. Success is the zero value, so an unset
    ''' field of this type reads as Success. Reading text that matches no member throws during
    ''' deserialization.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://billing-provider.example/enterprise/billing/csg/customers"),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233")>  _
    Public Enum ResultReturnCode
        
        Success
        
        NoDataFound
        
        InvalidXml
        
        BusinessRuleNotMet
        
        Exception
        
        DatabaseError
        
        Duplicate
        
        Failure
        
        Other
        
        Reject
        
        Timeout
    End Enum
    
    ''' <summary>
    ''' Informational is the zero value and is therefore what an unassigned field of this type
    ''' holds.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://billing-provider.example/enterprise/billing/csg/customers"),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233")>  _
    Public Enum ResultType
        
        Informational
        
        ''' <summary>
        ''' The brackets escape the VB keyword Error; the XML text is still Error.
        ''' </summary>
        [Error]
        
        Success
    End Enum
    
    ''' <summary>
    ''' This signature must match the one expected by UpdateCustomFieldCompletedEventArgs consumers.
    ''' Its Result property throws when the call failed or was cancelled.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub UpdateCustomFieldCompletedEventHandler(ByVal sender As Object, ByVal e As UpdateCustomFieldCompletedEventArgs)
    
End Namespace
