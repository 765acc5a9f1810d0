Option Strict On
Option Explicit On


Namespace WS_Location
    
    ''' <summary>
    ''' It has the same members as the other service copies but is bound to this service's XML
    ''' namespace, which makes it a distinct type.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://telco.example/enterprise/VeriSignServices"),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233")>  _
    Public Enum DataSourceOverrideType
        
        NoOverride
        
        OverrideToDatabase
        
        OverrideToRemoteSystem
    End Enum
    
    ''' <summary>
    ''' Handlers receive the sender as Object and the call's outcome in
    ''' GetLocationByPhoneCompletedEventArgs.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub GetLocationByPhoneCompletedEventHandler(ByVal sender As Object, ByVal e As GetLocationByPhoneCompletedEventArgs)
    
    <System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://telco.example/enterprise/VeriSignServices"),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233")>  _
    Public Enum ResultReturnCode
        
        ''' <summary>
        ''' Success is member 0, so a ResultReturnCode field that is never assigned reads as
        ''' Success.
        ''' </summary>
        Success
        
        NoDataFound
        
        InvalidXml
        
        BusinessRuleNotMet
        
        Exception
        
        DatabaseError
    End Enum
    
    <System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://telco.example/enterprise/VeriSignServices"),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233")>  _
    Public Enum ResultType
        
        Informational
        
        ''' <summary>
        ''' It is bracketed because Error is a VB keyword, and the serialized text is still just
        ''' Error.
        ''' </summary>
        [Error]
    End Enum
    
    ''' <summary>
    ''' A named schema type, since AnonymousType is not set, that holds a postal address as plain
    ''' strings. A property left as Nothing is left out of the XML, and no format is checked on this
    ''' side.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://telco.example/enterprise/VeriSignServices")>  _
    Public Class LocationDetails
        
        ''' <summary>
        ''' The backing fields keep whatever the caller or the deserializer assigns, because the
        ''' accessors do no trimming or validation.
        ''' </summary>
        Private address1Field As String
        
        Private address2Field As String
        
        Private cityField As String
        
        ''' <summary>
        ''' It is held as plain text, and nothing here limits it to a two-letter code.
        ''' </summary>
        Private stateField As String
        
        ''' <summary>
        ''' It is held as String so that leading zeros and hyphenated ZIP+4 forms survive. For
        ''' example, 02134 would become 2134 in a numeric type.
        ''' </summary>
        Private zipField As String
        
        Public Property Address1() As String
            Get
                Return Me.address1Field
            End Get
            Set
                Me.address1Field = value
            End Set
        End Property
        
        Public Property Address2() As String
            Get
                Return Me.address2Field
            End Get
            Set
                Me.address2Field = value
            End Set
        End Property
        
        Public Property City() As String
            Get
                Return Me.cityField
            End Get
            Set
                Me.cityField = value
            End Set
        End Property
        
        Public Property State() As String
            Get
                Return Me.stateField
            End Get
            Set
                Me.stateField = value
            End Set
        End Property
        
        Public Property Zip() As String
            Get
                Return Me.zipField
            End Get
            Set
                Me.zipField = value
            End Set
        End Property
        
    End Class
    
End Namespace
