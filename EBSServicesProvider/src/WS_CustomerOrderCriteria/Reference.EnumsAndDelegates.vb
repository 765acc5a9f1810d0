Option Strict On
Option Explicit On


Namespace WS_CustomerOrderCriteria
    
    ''' <summary>
    ''' AnonymousType:=true binds this enum to an inline schema type instead of a named one, and
    ''' XmlSerializer reads and writes each member by its name, so renaming a member changes the
    ''' text on the wire.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, Namespace:="http://orders.example/enterprise/orderservices/customerorders"),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233")>  _
    Public Enum CustomerOrderCriteriaHouseOccupantStatus
        
        ''' <summary>
        ''' As the first member it has value 0, so an unset field of this type holds All.
        ''' </summary>
        All
        
        Current
        
        Previous
    End Enum
    
    ''' <summary>
    ''' This enum is separate from the same-named enums in the other service namespaces, because
    ''' each one is tied to its own XML namespace, and a value must be converted to move between
    ''' them.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://orders.example/enterprise/orderservices/customerorders"),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233")>  _
    Public Enum DataSourceOverrideType
        
        NoOverride
        
        OverrideToDatabase
        
        OverrideToRemoteSystem
    End Enum
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub GetCustomerOrderCriteriaCompletedEventHandler(ByVal sender As Object, ByVal e As GetCustomerOrderCriteriaCompletedEventArgs)
    
    <System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://orders.example/enterprise/orderservices/customerorders"),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233")>  _
    Public Enum ResultReturnCode
        
        Success
        
        NoDataFound
        
        InvalidXml
        
        BusinessRuleNotMet
        
        ''' <summary>
        ''' A reply whose text matches no member of this enum makes deserialization fail instead of
        ''' falling back to a default.
        ''' </summary>
        Exception
        
        DatabaseError
    End Enum
    
    <System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://orders.example/enterprise/orderservices/customerorders"),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233")>  _
    Public Enum ResultType
        
        Informational
        
        [Error]
    End Enum
    
End Namespace
