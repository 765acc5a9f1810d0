' Option Strict Off lets the late-bound result of a SOAP call be cast back to its typed response.
' The file holds a SOAP client for one remote operation, GetData, plus the XML-serializable
' classes it sends and receives. A caller builds a GetDataRequest with a procedure name, execution
' type, DBParameter list and DatabaseInformation. It may attach a RennotorHeaderInfo as the SOAP
' header and then calls GetData or GetDataAsync on DataServicePort. The reply comes back as a
' GetDataResponse holding a Result status block and a string payload; the async path delivers it
' through GetDataCompletedEventArgs.
Option Strict Off
Option Explicit On

Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization


Namespace WS_DataService
    
    ''' <summary>
    ''' HTTP SOAP client for the DataService binding. The base class does all transport and
    ''' serialization, while this class adds typed entry points and some credential handling tied to
    ''' localhost URLs.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="DataService", [Namespace]:="http://telecom.example/enterprise/dataservice")>  _
    Public Class DataServicePort
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' GetData sends this as its SOAP header, and the SoapHeader attribute finds it by the
        ''' property name RennotorHeaderInfoValue. Renaming the property breaks the header.
        ''' </summary>
        Private rennotorHeaderInfoValueField As RennotorHeaderInfo
        
        ''' <summary>
        ''' Created on the first GetDataAsync call and reused by later ones, so every async call
        ''' completes through the same OnGetDataOperationCompleted.
        ''' </summary>
        Private GetDataOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Set when the caller assigns UseDefaultCredentials, or when the constructor sees a
        ''' non-local URL. While it stays false, the Url setter may turn default credentials back
        ''' off.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        ''' <summary>
        ''' Reads the endpoint from application settings. For a localhost URL on a high port, the
        ''' constructor enables default credentials but leaves them marked as not chosen by the
        ''' caller, so a later move to a remote URL turns them off again.
        ''' </summary>
        Public Sub New()
            MyBase.New
            ' This assignment runs through this class's Url setter, not the base property
            ' directly.
            Me.Url = My.MySettings.Default.EBSServicesProvider_WS_DataService_DataServicePort
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                ' This assignment goes through the overriding property, which sets the explicit
                ' flag to true; the next line sets it back to false.
                Me.UseDefaultCredentials = true
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' The header object sent with each GetData call. The same instance is reused across calls
        ''' until it is replaced.
        ''' </summary>
        Public Property RennotorHeaderInfoValue() As RennotorHeaderInfo
            Get
                Return Me.rennotorHeaderInfoValueField
            End Get
            Set
                Me.rennotorHeaderInfoValueField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Shadows the base Url so that leaving a localhost endpoint can undo default credentials
        ''' that were only switched on because of that localhost URL.
        ''' </summary>
        Public Overloads Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' Writes the base property directly, so the explicit flag stays false.
                    MyBase.UseDefaultCredentials = false
                End If
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' Any assignment here counts as the caller's choice, so the Url setter never overrides it
        ''' afterwards.
        ''' </summary>
        Public Overloads Property UseDefaultCredentials() As Boolean
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                MyBase.UseDefaultCredentials = value
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        ''' <summary>
        ''' Raised only from OnGetDataOperationCompleted, and only if a handler is attached at the
        ''' moment the call finishes.
        ''' </summary>
        Public Event GetDataCompleted As GetDataCompletedEventHandler
        
        ''' <summary>
        ''' Document/literal with bare parameters: the request object itself becomes the body
        ''' element, and RennotorHeaderInfoValue is serialized as a SOAP header on the same message.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://telecom.example/enterprise/dataservice:getDataIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare),  _
         System.Web.Services.Protocols.SoapHeaderAttribute("RennotorHeaderInfoValue")>  _
        Public Function GetData(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://telecom.example/enterprise/dataservice")> ByVal GetDataRequest As GetDataRequest) As <System.Xml.Serialization.XmlElementAttribute("GetDataResponse", [Namespace]:="http://telecom.example/enterprise/dataservice")> GetDataResponse
            ' The base Invoke finds this method by the name "GetData" and reads its attributes, so
            ' the string must match the method name. It returns the deserialized return value as
            ' element 0, and a SOAP fault comes back as an exception instead.
            Dim results() As Object = Me.Invoke("GetData", New Object(0) {GetDataRequest})
            Return CType(results(0),GetDataResponse)
        End Function
        
        ''' <summary>
        ''' Starts the call with no user state, so the result cannot be told apart from other
        ''' stateless calls in the completion handler.
        ''' </summary>
        Public Overloads Sub GetDataAsync(ByVal GetDataRequest As GetDataRequest)
            Me.GetDataAsync(GetDataRequest, Nothing)
        End Sub
        
        ''' <summary>
        ''' userState is returned in the completion event args and is also the key CancelAsync uses
        ''' to stop this particular call.
        ''' </summary>
        Public Overloads Sub GetDataAsync(ByVal GetDataRequest As GetDataRequest, ByVal userState As Object)
            If (Me.GetDataOperationCompleted Is Nothing) Then
                Me.GetDataOperationCompleted = AddressOf Me.OnGetDataOperationCompleted
            End If
            Me.InvokeAsync("GetData", New Object(0) {GetDataRequest}, Me.GetDataOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' arg is the base class's InvokeCompletedEventArgs. Its results, error, cancel flag and
        ''' state are repackaged unchanged into the typed event args.
        ''' </summary>
        Private Sub OnGetDataOperationCompleted(ByVal arg As Object)
            ' GetDataCompletedEvent is the event's hidden backing delegate. When no handler is
            ' attached, the finished call is dropped without being reported.
            If (Not (Me.GetDataCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetDataCompleted(Me, New GetDataCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Forwards to the base class; the userState must be the same object given to GetDataAsync
        ''' for the matching call to be cancelled.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
        
        Private Function IsLocalFileSystemWebService(ByVal address As String) As Boolean
            If ((address Is Nothing)  _
                        OrElse (address Is String.Empty)) Then
                Return false
            End If
            Dim wsUri As System.Uri = New System.Uri(address)
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
    
    ''' <summary>
    ''' SOAP header sent with GetData, carrying a transaction id, a log-only flag and a data source
    ''' override.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://telecom.example/enterprise/dataservice"),  _
     System.Xml.Serialization.XmlRootAttribute([Namespace]:="http://telecom.example/enterprise/dataservice", IsNullable:=false)>  _
    Public Class RennotorHeaderInfo
        Inherits System.Web.Services.Protocols.SoapHeader
        
        ''' <summary>
        ''' A Guid value type, so it is always written, even when never assigned.
        ''' </summary>
        Private tranIdField As System.Guid
        
        ''' <summary>
        ''' Always serialized, false when unset.
        ''' </summary>
        Private logOnlyField As Boolean
        
        Private dataSourceOverrideField As DataSourceOverrideType
        
        ''' <summary>
        ''' Extra attributes on the header element that match no declared member are collected here
        ''' on read and written back out on send.
        ''' </summary>
        Private anyAttrField() As System.Xml.XmlAttribute
        
        Public Property TranId() As System.Guid
            Get
                Return Me.tranIdField
            End Get
            Set
                Me.tranIdField = value
            End Set
        End Property
        
        Public Property LogOnly() As Boolean
            Get
                Return Me.logOnlyField
            End Get
            Set
                Me.logOnlyField = value
            End Set
        End Property
        
        Public Property DataSourceOverride() As DataSourceOverrideType
            Get
                Return Me.dataSourceOverrideField
            End Get
            Set
                Me.dataSourceOverrideField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlAnyAttributeAttribute()>  _
        Public Property AnyAttr() As System.Xml.XmlAttribute()
            Get
                Return Me.anyAttrField
            End Get
            Set
                Me.anyAttrField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' One code and message pair; Result holds any number of these in StatusMessages.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://telecom.example/enterprise/dataservice")>  _
    Public Class CsgStatusMessage
        
        Private codeField As String
        
        Private messageField As String
        
        Public Property Code() As String
            Get
                Return Me.codeField
            End Get
            Set
                Me.codeField = value
            End Set
        End Property
        
        Public Property Message() As String
            Get
                Return Me.messageField
            End Get
            Set
                Me.messageField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Exception details reported by the service inside Result.ExceptionInfo, all as plain strings.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://telecom.example/enterprise/dataservice")>  _
    Public Class ResultExceptionInfo
        
        Private typeField As String
        
        Private messageField As String
        
        Private stackTraceField As String
        
        Private codeField As String
        
        Public Property Type() As String
            Get
                Return Me.typeField
            End Get
            Set
                Me.typeField = value
            End Set
        End Property
        
        Public Property Message() As String
            Get
                Return Me.messageField
            End Get
            Set
                Me.messageField = value
            End Set
        End Property
        
        Public Property StackTrace() As String
            Get
                Return Me.stackTraceField
            End Get
            Set
                Me.stackTraceField = value
            End Set
        End Property
        
        Public Property Code() As String
            Get
                Return Me.codeField
            End Get
            Set
                Me.codeField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Status block returned with every GetData response.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://telecom.example/enterprise/dataservice")>  _
    Public Class Result
        
        Private returnCodeField As ResultReturnCode
        
        Private referenceCodeField As String
        
        Private typeField As ResultType
        
        Private descriptionField As String
        
        ''' <summary>
        ''' Date is a value type, so it is always present on the object even if the service omitted
        ''' it.
        ''' </summary>
        Private dateTimeField As Date
        
        Private sourceField As String
        
        Private serverField As String
        
        ''' <summary>
        ''' Nothing when the reply carries no exception element.
        ''' </summary>
        Private exceptionInfoField As ResultExceptionInfo
        
        Private statusMessagesField() As CsgStatusMessage
        
        Public Property ReturnCode() As ResultReturnCode
            Get
                Return Me.returnCodeField
            End Get
            Set
                Me.returnCodeField = value
            End Set
        End Property
        
        Public Property ReferenceCode() As String
            Get
                Return Me.referenceCodeField
            End Get
            Set
                Me.referenceCodeField = value
            End Set
        End Property
        
        Public Property Type() As ResultType
            Get
                Return Me.typeField
            End Get
            Set
                Me.typeField = value
            End Set
        End Property
        
        Public Property Description() As String
            Get
                Return Me.descriptionField
            End Get
            Set
                Me.descriptionField = value
            End Set
        End Property
        
        Public Property DateTime() As Date
            Get
                Return Me.dateTimeField
            End Get
            Set
                Me.dateTimeField = value
            End Set
        End Property
        
        Public Property Source() As String
            Get
                Return Me.sourceField
            End Get
            Set
                Me.sourceField = value
            End Set
        End Property
        
        Public Property Server() As String
            Get
                Return Me.serverField
            End Get
            Set
                Me.serverField = value
            End Set
        End Property
        
        Public Property ExceptionInfo() As ResultExceptionInfo
            Get
                Return Me.exceptionInfoField
            End Get
            Set
                Me.exceptionInfoField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Each array item is written as its own StatusMessages element with no wrapping element. A
        ''' Nothing array writes none, and on read no matching elements leave it Nothing.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("StatusMessages")>  _
        Public Property StatusMessages() As CsgStatusMessage()
            Get
                Return Me.statusMessagesField
            End Get
            Set
                Me.statusMessagesField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Names the data provider and connection the service should use for the request.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://telecom.example/enterprise/dataservice")>  _
    Public Class DatabaseInformation
        
        Private dataProviderField As String
        
        Private connectionIDField As String
        
        Public Property DataProvider() As String
            Get
                Return Me.dataProviderField
            End Get
            Set
                Me.dataProviderField = value
            End Set
        End Property
        
        Public Property ConnectionID() As String
            Get
                Return Me.connectionIDField
            End Get
            Set
                Me.connectionIDField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' One procedure parameter, with its type, direction and value all carried as text.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://telecom.example/enterprise/dataservice")>  _
    Public Class DBParameter
        
        Private dBNameField As String
        
        Private dBDataTypeField As String
        
        Private dBDirectionField As String
        
        Private dBValueField As String
        
        ''' <summary>
        ''' Integer, so it is serialized even when unset, as 0.
        ''' </summary>
        Private dBSizeField As Integer
        
        Public Property DBName() As String
            Get
                Return Me.dBNameField
            End Get
            Set
                Me.dBNameField = value
            End Set
        End Property
        
        Public Property DBDataType() As String
            Get
                Return Me.dBDataTypeField
            End Get
            Set
                Me.dBDataTypeField = value
            End Set
        End Property
        
        Public Property DBDirection() As String
            Get
                Return Me.dBDirectionField
            End Get
            Set
                Me.dBDirectionField = value
            End Set
        End Property
        
        Public Property DBValue() As String
            Get
                Return Me.dBValueField
            End Get
            Set
                Me.dBValueField = value
            End Set
        End Property
        
        Public Property DBSize() As Integer
            Get
                Return Me.dBSizeField
            End Get
            Set
                Me.dBSizeField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Body element of the GetData request; AnonymousType means its schema type is declared inline
    ''' under that element.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://telecom.example/enterprise/dataservice")>  _
    Public Class GetDataRequest
        
        Private procedureNameField As String
        
        Private executionTypeField As String
        
        Private dBParametersField() As DBParameter
        
        Private databaseInfoField As DatabaseInformation
        
        Public Property ProcedureName() As String
            Get
                Return Me.procedureNameField
            End Get
            Set
                Me.procedureNameField = value
            End Set
        End Property
        
        Public Property ExecutionType() As String
            Get
                Return Me.executionTypeField
            End Get
            Set
                Me.executionTypeField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Same flattening as Result.StatusMessages: one DBParameters element per array item, no
        ''' wrapper.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("DBParameters")>  _
        Public Property DBParameters() As DBParameter()
            Get
                Return Me.dBParametersField
            End Get
            Set
                Me.dBParametersField = value
            End Set
        End Property
        
        Public Property DatabaseInfo() As DatabaseInformation
            Get
                Return Me.databaseInfoField
            End Get
            Set
                Me.databaseInfoField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Body element returned by GetData.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://telecom.example/enterprise/dataservice")>  _
    Public Class GetDataResponse
        
        Private resultField As Result
        
        Private dataField As String
        
        Public Property Result() As Result
            Get
                Return Me.resultField
            End Get
            Set
                Me.resultField = value
            End Set
        End Property
        
        ''' <summary>
        ''' The payload is a single string; its format is decided by the service, not by this class.
        ''' </summary>
        Public Property Data() As String
            Get
                Return Me.dataField
            End Get
            Set
                Me.dataField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Typed completion arguments for GetDataAsync.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetDataCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds the base results array unchanged, with the response at index 0.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' RaiseExceptionIfNecessary throws when the call failed or was cancelled, so handlers
        ''' should check Error and Cancelled before reading this property.
        ''' </summary>
        Public ReadOnly Property Result() As GetDataResponse
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),GetDataResponse)
            End Get
        End Property
    End Class
End Namespace
