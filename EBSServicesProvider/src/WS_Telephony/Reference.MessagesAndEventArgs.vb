' Defines the XML message types for the telephony LERG lookup by NPA and NXX, plus the typed
' completion args for its asynchronous call. A GetLerg6ByNpaNxxRequest carries an integer NPA and
' an optional NXX. The GetLerg6ByNpaNxxResponse carries a Result describing the outcome and zero
' or more LergItem records. Result nests a ResultExceptionInfo and a flat list of CsgStatusMessage
' entries. The request and LergItem are bound to one XML namespace and the outcome types to a
' second one, and the serializer matches elements by namespace, so those attributes must agree
' with what the service sends.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace WS_Telephony
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://telco.example/enterprise/telephony")>  _
    Partial Public Class LergItem
        
        ''' <summary>
        ''' Stored as text, so whatever date format the service sends passes through unparsed. The
        ''' property is bracketed as [Date] because Date is a VB keyword.
        ''' </summary>
        Private dateField As String
        
        ''' <summary>
        ''' Identifiers and codes in this record are strings, so values with leading zeros keep them
        ''' exactly as received.
        ''' </summary>
        Private lerg6_IDField As String
        
        Private lataField As String
        
        Private lata_NameField As String
        
        ''' <summary>
        ''' Status is free text, with no enum mapping and no validation.
        ''' </summary>
        Private statusField As String
        
        ''' <summary>
        ''' Eff_Date is a string, unlike Test_Line_Exp_Date, which is typed and parsed as an XML
        ''' date.
        ''' </summary>
        Private eff_DateField As String
        
        ''' <summary>
        ''' NPA has no Specified companion, so it is always written, and a missing element reads as
        ''' 0.
        ''' </summary>
        Private nPAField As Integer
        
        ''' <summary>
        ''' Because NXX is Integer, an element containing 055 deserializes to 55, so the leading
        ''' zero is gone before any caller sees the value.
        ''' </summary>
        Private nXXField As Integer
        
        ''' <summary>
        ''' Block_ID stays a string even though NPA and NXX are numeric.
        ''' </summary>
        Private block_IDField As String
        
        Private cOC_TypeField As String
        
        Private sSCField As String
        
        Private dINDField As String
        
        Private tD_EOField As String
        
        Private tD_ATField As String
        
        Private portableField As String
        
        ''' <summary>
        ''' AOCN and OCN are carried as separate strings and copied independently.
        ''' </summary>
        Private aOCNField As String
        
        Private oCNField As String
        
        ''' <summary>
        ''' The location name, county and state fields are plain strings with no lookup.
        ''' </summary>
        Private lOC_NAMEField As String
        
        Private lOC_COUNTYField As String
        
        Private lOC_STATEField As String
        
        Private rC_ABBREField As String
        
        Private rC_TYPEField As String
        
        ''' <summary>
        ''' The serializer writes LINE_FR only when LINE_FRSpecified is True, and sets that flag to
        ''' True when it reads the element.
        ''' </summary>
        Private lINE_FRField As Integer
        
        ''' <summary>
        ''' This flag is marked XmlIgnore, so it is not serialized itself. It is the only way to
        ''' tell a missing LINE_FR from a present 0: absent gives 0 and False, while an explicit 0
        ''' gives 0 and True.
        ''' </summary>
        Private lINE_FRFieldSpecified As Boolean
        
        ''' <summary>
        ''' LINE_TO follows the same Specified rule as LINE_FR.
        ''' </summary>
        Private lINE_TOField As Integer
        
        ''' <summary>
        ''' False after reading means the LINE_TO element was absent, and LINE_TO then holds 0.
        ''' </summary>
        Private lINE_TOFieldSpecified As Boolean
        
        ''' <summary>
        ''' [Switch] is a plain string; the brackets only keep the property name from clashing with
        ''' the VB Switch function.
        ''' </summary>
        Private switchField As String
        
        ''' <summary>
        ''' SHA_INDICATOR is kept as received text.
        ''' </summary>
        Private sHA_INDICATORField As String
        
        ''' <summary>
        ''' The test line number is a string, so formatting characters survive.
        ''' </summary>
        Private test_Line_NumField As String
        
        Private test_Line_ResponseField As String
        
        ''' <summary>
        ''' DataType date maps this to an XML date with no time part. Writing drops the time of day,
        ''' and reading yields midnight of that day.
        ''' </summary>
        Private test_Line_Exp_DateField As Date
        
        ''' <summary>
        ''' Test_Line_Exp_Date is written only when this is True. After a read, False means the
        ''' element was absent and the date holds the Date default.
        ''' </summary>
        Private test_Line_Exp_DateFieldSpecified As Boolean
        
        ''' <summary>
        ''' BLK_POOL and RC_LATA are strings, with no numeric conversion.
        ''' </summary>
        Private bLK_POOLField As String
        
        Private rC_LATAField As String
        
        ''' <summary>
        ''' Creation, status and modification dates stay as text, unlike Test_Line_Exp_Date.
        ''' </summary>
        Private creation_DateField As String
        
        Private e_Status_DateField As String
        
        Private last_ModField As String
        
        '''<remarks/>
        Public Property [Date]() As String
            Get
                Return Me.dateField
            End Get
            Set
                Me.dateField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Lerg6_ID() As String
            Get
                Return Me.lerg6_IDField
            End Get
            Set
                Me.lerg6_IDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Lata() As String
            Get
                Return Me.lataField
            End Get
            Set
                Me.lataField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Lata_Name() As String
            Get
                Return Me.lata_NameField
            End Get
            Set
                Me.lata_NameField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Status() As String
            Get
                Return Me.statusField
            End Get
            Set
                Me.statusField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Eff_Date() As String
            Get
                Return Me.eff_DateField
            End Get
            Set
                Me.eff_DateField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property NPA() As Integer
            Get
                Return Me.nPAField
            End Get
            Set
                Me.nPAField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property NXX() As Integer
            Get
                Return Me.nXXField
            End Get
            Set
                Me.nXXField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Block_ID() As String
            Get
                Return Me.block_IDField
            End Get
            Set
                Me.block_IDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property COC_Type() As String
            Get
                Return Me.cOC_TypeField
            End Get
            Set
                Me.cOC_TypeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property SSC() As String
            Get
                Return Me.sSCField
            End Get
            Set
                Me.sSCField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property DIND() As String
            Get
                Return Me.dINDField
            End Get
            Set
                Me.dINDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property TD_EO() As String
            Get
                Return Me.tD_EOField
            End Get
            Set
                Me.tD_EOField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property TD_AT() As String
            Get
                Return Me.tD_ATField
            End Get
            Set
                Me.tD_ATField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Portable() As String
            Get
                Return Me.portableField
            End Get
            Set
                Me.portableField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property AOCN() As String
            Get
                Return Me.aOCNField
            End Get
            Set
                Me.aOCNField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property OCN() As String
            Get
                Return Me.oCNField
            End Get
            Set
                Me.oCNField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property LOC_NAME() As String
            Get
                Return Me.lOC_NAMEField
            End Get
            Set
                Me.lOC_NAMEField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property LOC_COUNTY() As String
            Get
                Return Me.lOC_COUNTYField
            End Get
            Set
                Me.lOC_COUNTYField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property LOC_STATE() As String
            Get
                Return Me.lOC_STATEField
            End Get
            Set
                Me.lOC_STATEField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property RC_ABBRE() As String
            Get
                Return Me.rC_ABBREField
            End Get
            Set
                Me.rC_ABBREField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property RC_TYPE() As String
            Get
                Return Me.rC_TYPEField
            End Get
            Set
                Me.rC_TYPEField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property LINE_FR() As Integer
            Get
                Return Me.lINE_FRField
            End Get
            Set
                Me.lINE_FRField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property LINE_FRSpecified() As Boolean
            Get
                Return Me.lINE_FRFieldSpecified
            End Get
            Set
                Me.lINE_FRFieldSpecified = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property LINE_TO() As Integer
            Get
                Return Me.lINE_TOField
            End Get
            Set
                Me.lINE_TOField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property LINE_TOSpecified() As Boolean
            Get
                Return Me.lINE_TOFieldSpecified
            End Get
            Set
                Me.lINE_TOFieldSpecified = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property [Switch]() As String
            Get
                Return Me.switchField
            End Get
            Set
                Me.switchField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property SHA_INDICATOR() As String
            Get
                Return Me.sHA_INDICATORField
            End Get
            Set
                Me.sHA_INDICATORField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Test_Line_Num() As String
            Get
                Return Me.test_Line_NumField
            End Get
            Set
                Me.test_Line_NumField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Test_Line_Response() As String
            Get
                Return Me.test_Line_ResponseField
            End Get
            Set
                Me.test_Line_ResponseField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="date")>  _
        Public Property Test_Line_Exp_Date() As Date
            Get
                Return Me.test_Line_Exp_DateField
            End Get
            Set
                Me.test_Line_Exp_DateField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property Test_Line_Exp_DateSpecified() As Boolean
            Get
                Return Me.test_Line_Exp_DateFieldSpecified
            End Get
            Set
                Me.test_Line_Exp_DateFieldSpecified = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property BLK_POOL() As String
            Get
                Return Me.bLK_POOLField
            End Get
            Set
                Me.bLK_POOLField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property RC_LATA() As String
            Get
                Return Me.rC_LATAField
            End Get
            Set
                Me.rC_LATAField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Creation_Date() As String
            Get
                Return Me.creation_DateField
            End Get
            Set
                Me.creation_DateField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property E_Status_Date() As String
            Get
                Return Me.e_Status_DateField
            End Get
            Set
                Me.e_Status_DateField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Last_Mod() As String
            Get
                Return Me.last_ModField
            End Get
            Set
                Me.last_ModField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://telco.example/enterprise/telephony/lerg")>  _
    Partial Public Class CsgStatusMessage
        
        ''' <summary>
        ''' This uses the second XML namespace. It has the same shape as WSCLU.CsgStatusMessage but
        ''' is a separate type, so the two cannot be assigned to each other.
        ''' </summary>
        Private codeField As String
        
        Private messageField As String
        
        '''<remarks/>
        Public Property Code() As String
            Get
                Return Me.codeField
            End Get
            Set
                Me.codeField = value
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
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://telco.example/enterprise/telephony/lerg")>  _
    Partial Public Class ResultExceptionInfo
        
        ''' <summary>
        ''' Describes a service-side exception purely as text. No exception object is rebuilt on the
        ''' client.
        ''' </summary>
        Private typeField As String
        
        Private messageField As String
        
        ''' <summary>
        ''' StackTrace holds the remote stack as a string; it is unrelated to any local exception's
        ''' trace.
        ''' </summary>
        Private stackTraceField As String
        
        Private codeField As String
        
        '''<remarks/>
        Public Property Type() As String
            Get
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
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://telco.example/enterprise/telephony/lerg")>  _
    Partial Public Class Result
        
        ''' <summary>
        ''' ReturnCode deserializes by matching element text to ResultReturnCode member names, so a
        ''' value the enum lacks makes the serializer throw on read.
        ''' </summary>
        Private returnCodeField As Global.EBSServicesProvider.WS_Telephony.ResultReturnCode
        
        ''' <summary>
        ''' ReferenceCode is what the LERG helper class copies into CsgTransactionId.
        ''' </summary>
        Private referenceCodeField As String
        
        ''' <summary>
        ''' The outcome category is also enum-mapped, so it is subject to the same unknown-value
        ''' rule as ReturnCode.
        ''' </summary>
        Private typeField As Global.EBSServicesProvider.WS_Telephony.ResultType
        
        ''' <summary>
        ''' Callers compare Description text exactly to detect the no-record case, and they copy it
        ''' into both Message and Status.
        ''' </summary>
        Private descriptionField As String
        
        ''' <summary>
        ''' DateTime has no Specified flag, so it is always written. When the element is missing on
        ''' read, it stays at the Date default.
        ''' </summary>
        Private dateTimeField As Date
        
        Private sourceField As String
        
        Private serverField As String
        
        ''' <summary>
        ''' ExceptionInfo is left out of the XML when Nothing; when present, it is a single nested
        ''' element.
        ''' </summary>
        Private exceptionInfoField As Global.EBSServicesProvider.WS_Telephony.ResultExceptionInfo
        
        ''' <summary>
        ''' XmlElement makes StatusMessages a run of repeated elements directly inside Result, with
        ''' no wrapping element.
        ''' </summary>
        Private statusMessagesField() As Global.EBSServicesProvider.WS_Telephony.CsgStatusMessage
        
        '''<remarks/>
        Public Property ReturnCode() As Global.EBSServicesProvider.WS_Telephony.ResultReturnCode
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
        Public Property Type() As Global.EBSServicesProvider.WS_Telephony.ResultType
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
        Public Property ExceptionInfo() As Global.EBSServicesProvider.WS_Telephony.ResultExceptionInfo
            Get
                Return Me.exceptionInfoField
            End Get
            Set
                Me.exceptionInfoField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("StatusMessages")>  _
        Public Property StatusMessages() As Global.EBSServicesProvider.WS_Telephony.CsgStatusMessage()
            Get
                Return Me.statusMessagesField
            End Get
            Set
                Me.statusMessagesField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://telco.example/enterprise/telephony", AnonymousType:=true)>  _
    Partial Public Class GetLerg6ByNpaNxxRequest
        
        ''' <summary>
        ''' NPA is required: as a plain Integer it is always sent, so 0 is sent when the caller
        ''' never set it.
        ''' </summary>
        Private nPAField As Integer
        
        ''' <summary>
        ''' NXX is a Nullable marked IsNullable, so Nothing is sent as an explicit nil element
        ''' rather than omitted. For example, NPA 212 with NXX Nothing produces an NPA element
        ''' holding 212 and an NXX element marked nil.
        ''' </summary>
        Private nXXField As System.Nullable(Of Integer)
        
        '''<remarks/>
        Public Property NPA() As Integer
            Get
                Return Me.nPAField
            End Get
            Set
                Me.nPAField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property NXX() As System.Nullable(Of Integer)
            Get
                Return Me.nXXField
            End Get
            Set
                Me.nXXField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://telco.example/enterprise/telephony/lerg", AnonymousType:=true)>  _
    Partial Public Class GetLerg6ByNpaNxxResponse
        
        ''' <summary>
        ''' Result is the outcome block; the LERG helper maps the response only when this is not
        ''' Nothing.
        ''' </summary>
        Private resultField As Global.EBSServicesProvider.WS_Telephony.Result
        
        ''' <summary>
        ''' LergItems are repeated elements directly under the response, with no wrapping element.
        ''' Callers check for Nothing and for a count of zero before mapping.
        ''' </summary>
        Private lergItemsField() As Global.EBSServicesProvider.WS_Telephony.LergItem
        
        '''<remarks/>
        Public Property Result() As Global.EBSServicesProvider.WS_Telephony.Result
            Get
                Return Me.resultField
            End Get
            Set
                Me.resultField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("LergItems")>  _
        Public Property LergItems() As Global.EBSServicesProvider.WS_Telephony.LergItem()
            Get
                Return Me.lergItemsField
            End Get
            Set
                Me.lergItemsField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class GetLerg6ByNpaNxxCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds the raw output array for the asynchronous LERG call. Element 0 is the
        ''' GetLerg6ByNpaNxxResponse.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Global.EBSServicesProvider.WS_Telephony.GetLerg6ByNpaNxxResponse
            Get
                ' RaiseExceptionIfNecessary throws when the call failed or was cancelled, so
                ' Result is readable only after a successful completion.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Global.EBSServicesProvider.WS_Telephony.GetLerg6ByNpaNxxResponse)
            End Get
        End Property
    End Class
    
End Namespace
