Option Strict On
Option Explicit On


Namespace WSICOMS_Order
    
    ''' <summary>
    ''' This enum has a single member with value 0, so every field of this type carries NotSpecified
    ''' whether it was assigned or not; the same holds for the other one-member enums in this file.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, Namespace:="http://provider.example/enterprise/billing/icoms/orders"),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233")>  _
    Public Enum DirectoryListingListingInstructions
        
        NotSpecified
    End Enum
    
    ''' <summary>
    ''' Only NotSpecified can be held here, and XmlSerializer throws when incoming XML carries any
    ''' other text for this element.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, Namespace:="http://provider.example/enterprise/billing/icoms/orders"),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233")>  _
    Public Enum DirectoryListingListingTypeCode
        
        NotSpecified
    End Enum
    
    ''' <summary>
    ''' Completion callback for the asynchronous GetOrders call; the handler signature must match
    ''' exactly, like the other CompletedEventHandler delegates.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub GetOrdersCompletedEventHandler(ByVal sender As Object, ByVal e As GetOrdersCompletedEventArgs)
    
    ''' <summary>
    ''' Completion callback for the asynchronous GetOrderSchedule call, receiving
    ''' GetOrderScheduleCompletedEventArgs.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub GetOrderScheduleCompletedEventHandler(ByVal sender As Object, ByVal e As GetOrderScheduleCompletedEventArgs)
    
    <System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, Namespace:="http://provider.example/enterprise/billing/icoms/orders"),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233")>  _
    Public Enum GetOrderScheduleRequestSearchType
        
        NotSpecified
    End Enum
    
    ''' <summary>
    ''' Without AnonymousType this enum maps to a named schema type rather than one nested inside a
    ''' single element; NotSpecified is 0, so an unassigned line of business reads as NotSpecified.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://provider.example/enterprise/billing/icoms/orders"),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233")>  _
    Public Enum LineOfBusinessType
        
        NotSpecified
        
        Cable
        
        Data
        
        Telephone
        
        ''' <summary>
        ''' XmlEnumAttribute makes the wire text "Calling Card" with a space, so the member name
        ''' CallingCard itself never appears in the XML.
        ''' </summary>
        <System.Xml.Serialization.XmlEnumAttribute("Calling Card")>  _
        CallingCard
        
        ''' <summary>
        ''' Serialized as "Special Circuit"; removing the attribute would send SpecialCircuit, which
        ''' no longer matches.
        ''' </summary>
        <System.Xml.Serialization.XmlEnumAttribute("Special Circuit")>  _
        SpecialCircuit
    End Enum
    
    ''' <summary>
    ''' Success is 0, so an unassigned return code reads as Success, and a check for Success cannot
    ''' tell a real result from a value never set.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://provider.example/enterprise/billing/icoms/orders"),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233")>  _
    Public Enum ResultReturnCode
        
        Success
        
        NoDataFound
        
        InvalidXml
        
        BusinessRuleNotMet
        
        Exception
        
        DatabaseError
        
        Critical
        
        ''' <summary>
        ''' The brackets only escape the VB keyword; the serialized text is still Error.
        ''' </summary>
        [Error]
        
        Information
        
        Unknown
        
        Warning
    End Enum
    
    <System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://provider.example/enterprise/billing/icoms/orders"),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233")>  _
    Public Enum ResultType
        
        ''' <summary>
        ''' Informational is 0 here while Success is 0 in ResultReturnCode, so converting between
        ''' the two enums by integer mismatches values; an unassigned ResultType reads as
        ''' Informational.
        ''' </summary>
        Informational
        
        [Error]
        
        Failure
        
        Success
    End Enum
    
    <System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://provider.example/enterprise/billing/icoms/orders"),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233")>  _
    Public Enum SiteId
        
        ''' <summary>
        ''' NotSpecified is 0, so an unassigned site reads as NotSpecified; the member names are the
        ''' exact wire values and must not be renamed.
        ''' </summary>
        NotSpecified
        
        Site100
        
        Site200
        
        Site300
        
        Site400
        
        Site500
        
        Site600
    End Enum
    
    ''' <summary>
    ''' Single member with value 0, so every field of this type carries NotSpecified.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, Namespace:="http://provider.example/enterprise/billing/icoms/orders"),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233")>  _
    Public Enum TelephoneDetailCallBlockingCode
        
        NotSpecified
    End Enum
    
    <System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, Namespace:="http://provider.example/enterprise/billing/icoms/orders"),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233")>  _
    Public Enum TelephoneDetailCallerIDCode
        
        NotSpecified
    End Enum
    
    <System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, Namespace:="http://provider.example/enterprise/billing/icoms/orders"),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233")>  _
    Public Enum TelephoneDetailLineDirection
        
        NotSpecified
    End Enum
    
    <System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, Namespace:="http://provider.example/enterprise/billing/icoms/orders"),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233")>  _
    Public Enum TelephoneDetailPrintItemizedUsage
        
        NotSpecified
    End Enum
    
    <System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, Namespace:="http://provider.example/enterprise/billing/icoms/orders"),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233")>  _
    Public Enum TelephoneDetailTelSvcCat
        
        NotSpecified
    End Enum
    
End Namespace
