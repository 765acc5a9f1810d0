' Defines the completion-handler delegate and the XML-serializable enumerations used by the
' serviceability web service client in this namespace. Enum values go over the wire as their
' member names.
Option Strict On
Option Explicit On


Namespace WSGetServiceability
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub GetServiceabilityCompletedEventHandler(ByVal sender As Object, ByVal e As GetServiceabilityCompletedEventArgs)
    
    ''' <summary>
    ''' IncludeInSchema:=false keeps it out of the schema, and its three names must match the choice
    ''' element names exactly.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://cableco.example/enterprise/serviceability", IncludeInSchema:=false),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233")>  _
    Public Enum ItemChoiceType
        
        AccountNumber
        
        Address
        
        TelephoneNumber
    End Enum
    
    ''' <summary>
    ''' Success is 0, so an unset code reads as success.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://cableco.example/enterprise/serviceability"),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233")>  _
    Public Enum ResultReturnCode
        
        Success
        
        NoDataFound
        
        InvalidXml
        
        BusinessRuleNotMet
        
        Exception
        
        DatabaseError
    End Enum
    
    <System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://cableco.example/enterprise/serviceability"),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233")>  _
    Public Enum ResultType
        
        Informational
        
        ''' <summary>
        ''' [Error] is bracketed only to escape the keyword; the wire text is Error.
        ''' </summary>
        [Error]
    End Enum
    
End Namespace
