Option Strict On
Option Explicit On


Namespace WS_DataService
    
    ''' <summary>
    ''' It has the same member names as the other copies but is bound to this service's XML
    ''' namespace, so values from another namespace's enum must be converted before they can be
    ''' assigned here.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://telecom.example/enterprise/dataservice"),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233")>  _
    Public Enum DataSourceOverrideType
        
        NoOverride
        
        OverrideToDatabase
        
        OverrideToRemoteSystem
    End Enum
    
    ''' <summary>
    ''' Handlers of this shape receive the sender as Object, so cast it before use, and they get the
    ''' call's outcome through GetDataCompletedEventArgs.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub GetDataCompletedEventHandler(ByVal sender As Object, ByVal e As GetDataCompletedEventArgs)
    
    <System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://telecom.example/enterprise/dataservice"),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233")>  _
    Public Enum ResultReturnCode
        
        ''' <summary>
        ''' Success is member 0, so a code that no reply ever set still reads as Success.
        ''' </summary>
        Success
        
        NoDataFound
        
        InvalidXml
        
        BusinessRuleNotMet
        
        Exception
        
        DatabaseError
    End Enum
    
    <System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://telecom.example/enterprise/dataservice"),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233")>  _
    Public Enum ResultType
        
        Informational
        
        ''' <summary>
        ''' It is bracketed because Error is a VB keyword, and XmlSerializer still writes and reads
        ''' the plain text Error.
        ''' </summary>
        [Error]
    End Enum
    
End Namespace
