' Declares the completion-handler delegates and XML-serializable enumerations used by the order
' web service client in this namespace. Each delegate has the .NET event shape of a sender plus an
' operation-specific completed-event-args object. XmlSerializer reads and writes the enumerations
' as their member names, so underscores and casing in the names are part of the wire text. An
' incoming value that is not listed makes deserialization throw. Several enums share names with
' types in other namespaces of the program, but they are separate types with their own member
' lists.
Option Strict On
Option Explicit On


Namespace WSCSG_Order
    
    ''' <summary>
    ''' Handlers receive the raising object and an AddOrderCompletedEventArgs; the other delegates
    ''' here differ only in the args type.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub AddOrderCompletedEventHandler(ByVal sender As Object, ByVal e As AddOrderCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub AddOrderScheduleCompletedEventHandler(ByVal sender As Object, ByVal e As AddOrderScheduleCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub AddSpecialRequestOrderCompletedEventHandler(ByVal sender As Object, ByVal e As AddSpecialRequestOrderCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub AddTroubleOrderCompletedEventHandler(ByVal sender As Object, ByVal e As AddTroubleOrderCompletedEventArgs)
    
    ''' <summary>
    ''' The same three members in the same order also appear in WSCSG_Payment,
    ''' WSICOMS_CustomerAccount and WSICOMS_Order, so an integer cast between those types keeps the
    ''' meaning. NoOverride is 0 and is what an unassigned field holds.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://rennotor.com/enterprise/billing/csg/orders"),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233")>  _
    Public Enum DataSourceOverrideType
        
        NoOverride
        
        OverrideToDatabase
        
        OverrideToRemoteSystem
    End Enum
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub DeleteOrderCompletedEventHandler(ByVal sender As Object, ByVal e As DeleteOrderCompletedEventArgs)
    
    ''' <summary>
    ''' AnonymousType:=true means the schema defines this type inline on its element rather than as
    ''' a named type. The serializer still writes the member name as text.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, Namespace:="http://rennotor.com/enterprise/billing/csg/orders"),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233")>  _
    Public Enum EquipmentModel
        
        ''' <summary>
        ''' NotSpecified is 0, the value of any field of this type left unassigned; the two
        ''' equipment enums below start the same way.
        ''' </summary>
        NotSpecified
        
        Modem
        
        Router
    End Enum
    
    <System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, Namespace:="http://rennotor.com/enterprise/billing/csg/orders"),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233")>  _
    Public Enum EquipmentOwnership
        
        NotSpecified
        
        Purchase
        
        Rental
    End Enum
    
    <System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, Namespace:="http://rennotor.com/enterprise/billing/csg/orders"),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233")>  _
    Public Enum EquipmentType
        
        NotSpecified
        
        ModemPurchase
        
        RouterPurchase
    End Enum
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub GetAvailableNumbersCompletedEventHandler(ByVal sender As Object, ByVal e As GetAvailableNumbersCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub GetAvailableVoiceProductListCompletedEventHandler(ByVal sender As Object, ByVal e As GetAvailableVoiceProductListCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub GetOrderScheduleCompletedEventHandler(ByVal sender As Object, ByVal e As GetOrderScheduleCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub GetOrdersCompletedEventHandler(ByVal sender As Object, ByVal e As GetOrdersCompletedEventArgs)
    
    ''' <summary>
    ''' Underscores are part of the wire text. Repair_Service and Telephone_Technical_Support are
    ''' sent and expected exactly as spelled, so renaming them to drop the underscores breaks the
    ''' exchange with the service.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://rennotor.com/enterprise/billing/csg/orders"),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233")>  _
    Public Enum GetOrdersOrderClass
        
        NotSpecified
        
        SpecialRequest
        
        ServiceRequest
        
        TroubleCall
        
        Other
        
        Repair_Service
        
        Telephone_Technical_Support
    End Enum
    
    ''' <summary>
    ''' Open is 1 here, while in UpdateOrderResponseOrderResultOrderStatus below Open is 0. The two
    ''' status enums therefore cannot be converted by integer cast.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://rennotor.com/enterprise/billing/csg/orders"),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233")>  _
    Public Enum GetOrdersOrderStatus
        
        NotSpecified
        
        Open
        
        Completed
        
        Cancelled
        
        Completed_Pending_Billing
        
        Invalid
        
        Closed
    End Enum
    
    ''' <summary>
    ''' Separate from the account service's ItemChoiceType. IncludeInSchema:=false hides it from the
    ''' schema, and its three member names must equal the choice element names exactly.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://rennotor.com/enterprise/billing/csg/orders", IncludeInSchema:=false),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233")>  _
    Public Enum ItemChoiceType
        
        AreaCodeExchange
        
        ReservationID
        
        TelephoneID
    End Enum
    
    ''' <summary>
    ''' Product_Bundle is value 5, while in WSCSG_CustomerAccount.LineOfBusinessType value 5 is
    ''' Security, so values must be mapped by name across the two.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://rennotor.com/enterprise/billing/csg/orders"),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233")>  _
    Public Enum LineOfBusinessType
        
        NotSpecified
        
        Video
        
        Data
        
        Telephony
        
        VideoData
        
        Product_Bundle
    End Enum
    
    ''' <summary>
    ''' NotSpecified is 0 and every action is written by name, for example Sidegrade as the text
    ''' Sidegrade. Adding or reordering members shifts the integers but leaves the XML unchanged.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, Namespace:="http://rennotor.com/enterprise/billing/csg/orders"),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233")>  _
    Public Enum OrderInfoLineOfBusinessAction
        
        NotSpecified
        
        Connect
        
        Downgrade
        
        Restart
        
        Sidegrade
        
        Upgrade
        
        Disconnect
        
        Cancelled
        
        Reconnect
        
        Add
        
        Change
        
        Continuing
        
        Suspend
    End Enum
    
    ''' <summary>
    ''' [New] is bracketed because New is a Visual Basic keyword; the wire text is New.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://rennotor.com/enterprise/billing/csg/orders"),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233")>  _
    Public Enum RequestedFunction
        
        NotSpecified
        
        [New]
        
        Change
    End Enum
    
    ''' <summary>
    ''' Success is 0, so an unset code reads as success. Value 6 is Error here but Blocked in the
    ''' account service's enum of the same name.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://rennotor.com/enterprise/billing/csg/orders"),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233")>  _
    Public Enum ResultReturnCode
        
        Success
        
        NoDataFound
        
        InvalidXml
        
        BusinessRuleNotMet
        
        Exception
        
        DatabaseError
        
        [Error]
        
        Failure
        
        UnprocessableRequest
        
        SecurityError
        
        MissingData
    End Enum
    
    ''' <summary>
    ''' Warn belongs only to this service; the account, payment and serviceability ResultType enums
    ''' have no such member, so any mapping across services needs a rule for it.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://rennotor.com/enterprise/billing/csg/orders"),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233")>  _
    Public Enum ResultType
        
        Informational
        
        [Error]
        
        Warn
    End Enum
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub UpdateOrderCompletedEventHandler(ByVal sender As Object, ByVal e As UpdateOrderCompletedEventArgs)
    
    ''' <summary>
    ''' Has no NotSpecified member, so 0 is Open and an order status left unassigned reads as Open.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, Namespace:="http://rennotor.com/enterprise/billing/csg/orders"),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233")>  _
    Public Enum UpdateOrderResponseOrderResultOrderStatus
        
        Open
        
        Completed
        
        Cancelled
    End Enum
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub UpdateSpecialRequestOrderCompletedEventHandler(ByVal sender As Object, ByVal e As UpdateSpecialRequestOrderCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub UpdateTroubleOrderCompletedEventHandler(ByVal sender As Object, ByVal e As UpdateTroubleOrderCompletedEventArgs)
    
End Namespace
