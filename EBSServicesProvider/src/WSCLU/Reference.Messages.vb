' Plain data classes that XmlSerializer maps to and from the XML elements of lineup service
' messages: three request types carry either a SystemInfo or a ZipInfo, and LineupResponse returns
' a Result status record beside a SingleLineup payload. Result in turn nests a ResultExceptionInfo
' and an array of status messages. No class holds logic, and every property just reads or writes
' its own private field. So there is no shared state and no required call order, and a field left
' unset stays at its type's default. Option Strict Off lets implicit narrowing conversions compile
' anywhere in the file.
Option Strict Off
Option Explicit On

Imports System
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.ComponentModel
Imports System.Xml.Serialization

Namespace WSCLU
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://talravio/enterprise/CLU")>  _
    Partial Public Class ResultExceptionInfo
        
        ''' <summary>
        ''' These backing fields hold the values, but XmlSerializer reads and writes the public
        ''' properties rather than the private fields, so each property's name (Type, Message,
        ''' StackTrace, Code) becomes its XML element name.
        ''' </summary>
        Private typeField As String
        
        Private messageField As String
        
        Private stackTraceField As String
        
        Private codeField As String
        
        '''<remarks/>
        Public Property Type() As String
            Get
                ' Returns Nothing until the property is set or deserialized; for a String with no
                ' IsNullable setting, XmlSerializer leaves the element out when the value is
                ' Nothing.
                Return Me.typeField
            End Get
            Set
                Me.typeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Message() As String
            Get
                Return Me.messageField
            End Get
            Set
                Me.messageField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property StackTrace() As String
            Get
                Return Me.stackTraceField
            End Get
            Set
                ' The text is stored as given, with no length or format check; the four exception
                ' details are independent, and any of them may be left unset.
                Me.stackTraceField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Code() As String
            Get
                Return Me.codeField
            End Get
            Set
                Me.codeField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://talravio/enterprise/CLU")>  _
    Partial Public Class Result
        
        Private returnCodeField As ResultReturnCode
        
        Private referenceCodeField As String
        
        Private typeField As ResultType
        
        Private descriptionField As String
        
        ''' <summary>
        ''' Date is a value type, so an unset instance holds Date's minimum value rather than
        ''' Nothing, and the element is still written on serialization; this field alone cannot tell
        ''' an absent timestamp from that default.
        ''' </summary>
        Private dateTimeField As Date
        
        Private sourceField As String
        
        Private serverField As String
        
        Private exceptionInfoField As ResultExceptionInfo
        
        Private statusMessagesField() As CsgStatusMessage
        
        '''<remarks/>
        Public Property ReturnCode() As ResultReturnCode
            Get
                Return Me.returnCodeField
            End Get
            Set
                Me.returnCodeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ReferenceCode() As String
            Get
                Return Me.referenceCodeField
            End Get
            Set
                Me.referenceCodeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Type() As ResultType
            Get
                Return Me.typeField
            End Get
            Set
                Me.typeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Description() As String
            Get
                Return Me.descriptionField
            End Get
            Set
                Me.descriptionField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property DateTime() As Date
            Get
                Return Me.dateTimeField
            End Get
            Set
                Me.dateTimeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Source() As String
            Get
                Return Me.sourceField
            End Get
            Set
                Me.sourceField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Server() As String
            Get
                Return Me.serverField
            End Get
            Set
                Me.serverField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ExceptionInfo() As ResultExceptionInfo
            Get
                Return Me.exceptionInfoField
            End Get
            Set
                ' ExceptionInfo nests a whole ResultExceptionInfo object and is Nothing unless
                ' assigned or present in the XML, so code reading its StackTrace or Code must test
                ' it first.
                Me.exceptionInfoField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("StatusMessages")>  _
        Public Property StatusMessages() As CsgStatusMessage()
            Get
                Return Me.statusMessagesField
            End Get
            Set
                ' Keeps the caller's array reference, so later edits to that array show through
                ' this property.
                Me.statusMessagesField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://talravio/enterprise/CLU")>  _
    Partial Public Class SystemInfo
        
        ''' <summary>
        ''' SystemCode and FTA lack IsNullable, so XmlSerializer leaves their elements out entirely
        ''' when they are Nothing.
        ''' </summary>
        Private systemCodeField As String
        
        Private fTAField As String
        
        Private serviceLevelIDField As String
        
        Private serviceLevelNameField As String
        
        '''<remarks/>
        Public Property SystemCode() As String
            Get
                Return Me.systemCodeField
            End Get
            Set
                Me.systemCodeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property FTA() As String
            Get
                Return Me.fTAField
            End Get
            Set
                Me.fTAField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property ServiceLevelID() As String
            Get
                ' IsNullable true makes XmlSerializer write an element marked xsi:nil when the
                ' value is Nothing, instead of leaving it out as with SystemCode and FTA, and read
                ' such an element back as Nothing.
                Return Me.serviceLevelIDField
            End Get
            Set
                Me.serviceLevelIDField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property ServiceLevelName() As String
            Get
                ' Uses the same nil handling as ServiceLevelID, so the two may be Nothing
                ' independently of each other.
                Return Me.serviceLevelNameField
            End Get
            Set
                Me.serviceLevelNameField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://talravio/enterprise/CLU")>  _
    Partial Public Class GetLineupBySystemFTARequest
        
        ''' <summary>
        ''' AnonymousType true maps this class to an element's inline type rather than a named
        ''' schema type; the request carries only a SystemInfo, which is Nothing unless the caller
        ''' assigns one.
        ''' </summary>
        Private systemInfoField As SystemInfo
        
        '''<remarks/>
        Public Property SystemInfo() As SystemInfo
            Get
                Return Me.systemInfoField
            End Get
            Set
                Me.systemInfoField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://talravio/enterprise/CLU")>  _
    Partial Public Class LineupResponse
        
        ''' <summary>
        ''' The response pairs a status record with the lineup payload, but nothing here ties them
        ''' together, so either can be Nothing after deserialization if its element is absent.
        ''' </summary>
        Private resultField As Result
        
        Private singleLineupField As SingleLineup
        
        '''<remarks/>
        Public Property Result() As Result
            Get
                Return Me.resultField
            End Get
            Set
                Me.resultField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property SingleLineup() As SingleLineup
            Get
                Return Me.singleLineupField
            End Get
            Set
                Me.singleLineupField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://talravio/enterprise/CLU")>  _
    Partial Public Class GetLineupByIDRequest
        
        ''' <summary>
        ''' Has the same single SystemInfo field as GetLineupBySystemFTARequest but is a separate
        ''' class, so edits to one type's shape do not carry over to the other.
        ''' </summary>
        Private systemInfoField As SystemInfo
        
        '''<remarks/>
        Public Property SystemInfo() As SystemInfo
            Get
                Return Me.systemInfoField
            End Get
            Set
                Me.systemInfoField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://talravio/enterprise/CLU")>  _
    Partial Public Class GetLineupByZipZip4Request
        
        ''' <summary>
        ''' Unlike the two SystemInfo requests, this one carries a ZipInfo object.
        ''' </summary>
        Private zipInfoField As ZipInfo
        
        '''<remarks/>
        Public Property ZipInfo() As ZipInfo
            Get
                Return Me.zipInfoField
            End Get
            Set
                Me.zipInfoField = value
            End Set
        End Property
    End Class
End Namespace
