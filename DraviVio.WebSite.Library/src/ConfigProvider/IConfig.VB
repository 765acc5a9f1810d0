Imports DraviVio.WebSite.Library.ConfigProvider


Namespace ConfigProvider

<System.Serializable()> _
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233")> _
<System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")> _
Public Enum StatementType
    Item1 
    Item2 
    Item3 
    Item4 
    Item5 
    Item6 
    Item7 
End Enum

<System.Serializable()> _
<System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")> _
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233")> _
Public Enum StatementCode
    UnDefined  
    Telephony   
    Video_Data  
    Data        
    Misc1       
    Misc2       
    All        
End Enum

<System.Serializable()> _
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233")> _
<System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")> _
Public Enum StatementStatus
    Active
    PendingInstall
    TemporaryDisconnect
    NonPayDisconnect
    PendingReconnect
    Disconnect
    PendingDisconnect
    NoServices
    PendingChange
End Enum

End Namespace
