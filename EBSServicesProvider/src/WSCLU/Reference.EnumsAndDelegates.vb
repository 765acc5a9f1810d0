' Declares the callbacks raised when the three lineup lookups finish asynchronously, and three
' enums exchanged as XML values in the lineup messages. No enum member has an explicit value, so
' each member's number is its position. The first member, numbered zero, is what any unassigned
' variable of that type holds.
Option Strict Off
Option Explicit On

Imports System
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace WSCLU
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub GetLineupByIDCompletedEventHandler(ByVal sender As Object, ByVal e As GetLineupByIDCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub GetLineupBySystemFTACompletedEventHandler(ByVal sender As Object, ByVal e As GetLineupBySystemFTACompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub GetLineupByZipZip4CompletedEventHandler(ByVal sender As Object, ByVal e As GetLineupByZipZip4CompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.Serializable(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://talravio/enterprise/CLU")>  _
    Public Enum DataSourceOverrideType
        
        NoOverride
        
        OverrideToDatabase
        
        OverrideToRemoteSystem
    End Enum
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.Serializable(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://talravio/enterprise/CLU")>  _
    Public Enum ResultReturnCode
        
        Success
        
        NoDataFound
        
        InvalidXml
        
        BusinessRuleNotMet
        
        Exception
        
        DatabaseError
    End Enum
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.Serializable(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://talravio/enterprise/CLU")>  _
    Public Enum ResultType
        
        Informational
        
        ''' <summary>
        ''' The brackets are needed because Error is a Visual Basic keyword; they do not appear in
        ''' the serialized name, which stays Error.
        ''' </summary>
        [Error]
    End Enum
End Namespace
