' Holds one service entry from a location's resident services in a serviceability response, plus
' the event arguments for completing that call asynchronously. XmlSerializer fills the entry class
' through its string properties, one per XML element. The event-args class keeps the raw results
' array from the async call. Its Result property exposes the first element as a
' GetServiceabilityResponse, but only after checking that the call neither failed nor was
' cancelled.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace WSGetServiceability
    
    ''' <summary>
    ''' With AnonymousType set to true, this class maps to an unnamed complex type nested in the
    ''' schema, so the serializer recognises it by its enclosing element rather than by a type name.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://cableco.example/enterprise/serviceability")>  _
    Public Class GetServiceabilityResponseServiceabilityResultLocationResidentServicesService
        
        ''' <summary>
        ''' All eleven backing fields are strings with no default. An element missing from the XML
        ''' leaves its field Nothing, so callers must allow for Nothing rather than an empty string.
        ''' </summary>
        Private lOB_IDField As String
        
        Private lOB_DescrField As String
        
        Private mSO_Serv_CdField As String
        
        Private bill_Typ_CdField As String
        
        Private long_DescrField As String
        
        Private sum_Prod_Cat_IDField As String
        
        Private summary_DescrField As String
        
        Private dtl_Prod_Cat_IDField As String
        
        Private detail_DescrField As String
        
        Private hSD_Speed_IDField As String
        
        Private speed_DescrField As String
        
        ''' <summary>
        ''' The properties carry no XML attributes, so each element name comes from the property
        ''' name itself; renaming a property changes which element it binds to. Every accessor
        ''' passes the value straight through with no trimming or checks.
        ''' </summary>
        Public Property LOB_ID() As String
            Get
                Return Me.lOB_IDField
            End Get
            Set
                Me.lOB_IDField = value
            End Set
        End Property
        
        Public Property LOB_Descr() As String
            Get
                Return Me.lOB_DescrField
            End Get
            Set
                Me.lOB_DescrField = value
            End Set
        End Property
        
        Public Property MSO_Serv_Cd() As String
            Get
                Return Me.mSO_Serv_CdField
            End Get
            Set
                Me.mSO_Serv_CdField = value
            End Set
        End Property
        
        Public Property Bill_Typ_Cd() As String
            Get
                Return Me.bill_Typ_CdField
            End Get
            Set
                Me.bill_Typ_CdField = value
            End Set
        End Property
        
        Public Property Long_Descr() As String
            Get
                Return Me.long_DescrField
            End Get
            Set
                Me.long_DescrField = value
            End Set
        End Property
        
        Public Property Sum_Prod_Cat_ID() As String
            Get
                Return Me.sum_Prod_Cat_IDField
            End Get
            Set
                Me.sum_Prod_Cat_IDField = value
            End Set
        End Property
        
        Public Property Summary_Descr() As String
            Get
                Return Me.summary_DescrField
            End Get
            Set
                Me.summary_DescrField = value
            End Set
        End Property
        
        Public Property Dtl_Prod_Cat_ID() As String
            Get
                Return Me.dtl_Prod_Cat_IDField
            End Get
            Set
                Me.dtl_Prod_Cat_IDField = value
            End Set
        End Property
        
        Public Property Detail_Descr() As String
            Get
                Return Me.detail_DescrField
            End Get
            Set
                Me.detail_DescrField = value
            End Set
        End Property
        
        Public Property HSD_Speed_ID() As String
            Get
                Return Me.hSD_Speed_IDField
            End Get
            Set
                Me.hSD_Speed_IDField = value
            End Set
        End Property
        
        Public Property Speed_Descr() As String
            Get
                Return Me.speed_DescrField
            End Get
            Set
                Me.speed_DescrField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetServiceabilityCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds the raw outputs of the asynchronous call; only index 0 is ever read.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' The constructor is Friend, so only code in the same assembly can create these arguments.
        ''' The base constructor records the error, the cancellation flag and the caller's state
        ''' object.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As GetServiceabilityResponse
            Get
                ' This throws if the call was cancelled or ended with an exception, so a failed
                ' call never produces a silent Nothing here.
                Me.RaiseExceptionIfNecessary
                ' If the first element holds another type, the cast raises InvalidCastException; a
                ' Nothing element is returned as Nothing.
                Return CType(Me.results(0),GetServiceabilityResponse)
            End Get
        End Property
    End Class
End Namespace
