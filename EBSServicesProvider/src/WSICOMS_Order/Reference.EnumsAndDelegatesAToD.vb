' Declares completion-handler delegates and XML-serializable enumerations for the order web
' service client in this namespace. Each delegate pairs a sender with an operation-specific
' completed-event-args object. Enum values cross the wire as their member names and are matched
' case-sensitively, so the upper-case task codes must keep their exact spelling.
Option Strict On
Option Explicit On


Namespace WSICOMS_Order
    
    ''' <summary>
    ''' Handlers receive the raising object and an AddOrderCompletedEventArgs; the other delegates
    ''' here share this shape.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub AddOrderCompletedEventHandler(ByVal sender As Object, ByVal e As AddOrderCompletedEventArgs)
    
    ''' <summary>
    ''' AnonymousType:=true marks an inline schema type. NotSpecified is 0 and Schedule is 3.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, Namespace:="http://provider.example/enterprise/billing/icoms/orders"),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233")>  _
    Public Enum AddOrderRequestRetainCode
        
        NotSpecified
        
        Yes
        
        No
        
        Schedule
    End Enum
    
    ''' <summary>
    ''' Names are written verbatim and compared case-sensitively on input. The text installoffn
    ''' would therefore fail to deserialize even though INSTALLOFFN exists.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, Namespace:="http://provider.example/enterprise/billing/icoms/orders"),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233")>  _
    Public Enum AddOrderRequestTaskCode
        
        NotSpecified
        
        ADDCUST
        
        AVAILAPPOINT
        
        CABLEUPGRADE
        
        CANCEL
        
        CHECKIN
        
        CHGSRVOFFN
        
        CHGSRVOFFY
        
        DISCACCOFFN
        
        DISCACCOFFY
        
        INSTALLOFFN
        
        INSTALLOFFY
        
        MOPCCCREAT
        
        RESCHEDULE
        
        SROOFN
        
        SROOFY
        
        TRBLCLLOFFN
    End Enum
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub AddOrderScheduleCompletedEventHandler(ByVal sender As Object, ByVal e As AddOrderScheduleCompletedEventArgs)
    
    ''' <summary>
    ''' Has the same member list and order as CarrierPICChgReason below, so the two convert
    ''' correctly by integer cast. They remain distinct types to the serializer.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, Namespace:="http://provider.example/enterprise/billing/icoms/orders"),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233")>  _
    Public Enum CarrierLPICChgReason
        
        NotSpecified
        
        CustRequest
        
        Collections
        
        CustDispute
        
        ErrCorrection
        
        CustReqstdFreeze
        
        CarrierInitiatedChange
    End Enum
    
    ''' <summary>
    ''' Shares its six reasons and NotSpecified (0) with CarrierLPICChgReason above.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, Namespace:="http://provider.example/enterprise/billing/icoms/orders"),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233")>  _
    Public Enum CarrierPICChgReason
        
        NotSpecified
        
        CustRequest
        
        Collections
        
        CustDispute
        
        ErrCorrection
        
        CustReqstdFreeze
        
        CarrierInitiatedChange
    End Enum
    
    ''' <summary>
    ''' Its three members and their order match the other DataSourceOverrideType enums in the
    ''' program; NoOverride is 0.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://provider.example/enterprise/billing/icoms/orders"),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233")>  _
    Public Enum DataSourceOverrideType
        
        NoOverride
        
        OverrideToDatabase
        
        OverrideToRemoteSystem
    End Enum
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub DeleteOrderCompletedEventHandler(ByVal sender As Object, ByVal e As DeleteOrderCompletedEventArgs)
    
    ''' <summary>
    ''' Has only one member, so CancelByInternet is 0, the default. Any field of this type that is
    ''' serialized carries that text.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, Namespace:="http://provider.example/enterprise/billing/icoms/orders"),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233")>  _
    Public Enum DeleteOrderRequestCancelCode
        
        CancelByInternet
    End Enum
    
    ''' <summary>
    ''' NotSpecified is 0; Residential and Business are written by name.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, Namespace:="http://provider.example/enterprise/billing/icoms/orders"),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233")>  _
    Public Enum DirectoryListingClassOfService
        
        NotSpecified
        
        Residential
        
        Business
    End Enum
    
    ''' <summary>
    ''' NotSpecified is 0, so a field left unassigned holds it rather than either listing type.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, Namespace:="http://provider.example/enterprise/billing/icoms/orders"),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233")>  _
    Public Enum DirectoryListingListType
        
        NotSpecified
        
        LocalMainListing
        
        LocalAdditionalListing
    End Enum
    
End Namespace
