' Defines the XML message types for a TPV exchange and the argument object given to completion
' handlers of an asynchronous inquiry call. GetTPVRequest is a flat set of string properties that
' XmlSerializer writes as child elements of the request. GetTPVResponse pairs a Result with a
' TPVResponse payload. The event-args class holds the raw results array from the SOAP layer and
' only casts it, or throws the stored error, when a handler reads Result.
Option Strict Off
Option Explicit On

Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace WS_ELOA
    
    ''' <summary>
    ''' Declared as an anonymous XML type, so its elements appear inline under the request element
    ''' rather than under a named schema type. Each property is backed by one private field with no
    ''' checks or conversion. A string property left Nothing is omitted from the written XML rather
    ''' than sent as an empty element.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://telecom.example/enterprise/TPV")>  _
    Public Class GetTPVRequest
        
        Private userIDField As String
        
        Private passwordField As String
        
        Private eLOANameField As String
        
        Private versionField As String
        
        Private dNISField As String
        
        Private telephoneNbrField As String
        
        Private firstNameField As String
        
        Private lastNameField As String
        
        Private affiliateIDField As String
        
        Private affiliateNameField As String
        
        Private affiliateTypeField As String
        
        Private decisionMakerField As String
        
        Private securityTypeField As String
        
        Private securityValueField As String
        
        Private localField As String
        
        Private localTollField As String
        
        Private longDistanceField As String
        
        Private e911Field As String
        
        Private statusField As String
        
        Private reasonCodeField As String
        
        Private wTNsField() As String
        
        Public Property UserID() As String
            Get
                Return Me.userIDField
            End Get
            Set
                Me.userIDField = value
            End Set
        End Property
        
        Public Property Password() As String
            Get
                Return Me.passwordField
            End Get
            Set
                Me.passwordField = value
            End Set
        End Property
        
        Public Property ELOAName() As String
            Get
                Return Me.eLOANameField
            End Get
            Set
                Me.eLOANameField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Kept as a String but marked with the XML Schema integer type, so the text goes out as
        ''' written. No numeric conversion or range limit applies in this class. The value still has
        ''' to be an integer literal such as "3" for the element to match its declared schema type.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="integer")>  _
        Public Property Version() As String
            Get
                Return Me.versionField
            End Get
            Set
                Me.versionField = value
            End Set
        End Property
        
        Public Property DNIS() As String
            Get
                Return Me.dNISField
            End Get
            Set
                Me.dNISField = value
            End Set
        End Property
        
        Public Property TelephoneNbr() As String
            Get
                Return Me.telephoneNbrField
            End Get
            Set
                Me.telephoneNbrField = value
            End Set
        End Property
        
        Public Property FirstName() As String
            Get
                Return Me.firstNameField
            End Get
            Set
                Me.firstNameField = value
            End Set
        End Property
        
        Public Property LastName() As String
            Get
                Return Me.lastNameField
            End Get
            Set
                Me.lastNameField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Same pattern as Version: an integer-typed element held as text, so an ID of 12345 is
        ''' assigned as the string "12345".
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="integer")>  _
        Public Property AffiliateID() As String
            Get
                Return Me.affiliateIDField
            End Get
            Set
                Me.affiliateIDField = value
            End Set
        End Property
        
        Public Property AffiliateName() As String
            Get
                Return Me.affiliateNameField
            End Get
            Set
                Me.affiliateNameField = value
            End Set
        End Property
        
        Public Property AffiliateType() As String
            Get
                Return Me.affiliateTypeField
            End Get
            Set
                Me.affiliateTypeField = value
            End Set
        End Property
        
        Public Property DecisionMaker() As String
            Get
                Return Me.decisionMakerField
            End Get
            Set
                Me.decisionMakerField = value
            End Set
        End Property
        
        Public Property SecurityType() As String
            Get
                Return Me.securityTypeField
            End Get
            Set
                Me.securityTypeField = value
            End Set
        End Property
        
        Public Property SecurityValue() As String
            Get
                Return Me.securityValueField
            End Get
            Set
                Me.securityValueField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Local, LocalToll, LongDistance and E911 are free text here; this class enforces no
        ''' allowed set of values for them.
        ''' </summary>
        Public Property Local() As String
            Get
                Return Me.localField
            End Get
            Set
                Me.localField = value
            End Set
        End Property
        
        Public Property LocalToll() As String
            Get
                Return Me.localTollField
            End Get
            Set
                Me.localTollField = value
            End Set
        End Property
        
        Public Property LongDistance() As String
            Get
                Return Me.longDistanceField
            End Get
            Set
                Me.longDistanceField = value
            End Set
        End Property
        
        Public Property E911() As String
            Get
                Return Me.e911Field
            End Get
            Set
                Me.e911Field = value
            End Set
        End Property
        
        Public Property Status() As String
            Get
                Return Me.statusField
            End Get
            Set
                Me.statusField = value
            End Set
        End Property
        
        Public Property ReasonCode() As String
            Get
                Return Me.reasonCodeField
            End Get
            Set
                Me.reasonCodeField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Written as a WTNs wrapper element with one TelephoneNbr child per array entry. With
        ''' IsNullable False, Nothing entries are skipped rather than written as nil, so the array
        ''' {"A", Nothing, "B"} yields two children. A Nothing array omits the wrapper entirely,
        ''' while an empty array writes the wrapper with no children.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayItemAttribute("TelephoneNbr", IsNullable:=false)>  _
        Public Property WTNs() As String()
            Get
                Return Me.wTNsField
            End Get
            Set
                Me.wTNsField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Reply body for the TPV exchange: Result carries the service's status for the call and
    ''' TPVResponse the payload. Either property is Nothing when the reply omits its element, so
    ''' check both before dereferencing.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://telecom.example/enterprise/TPV")>  _
    Public Class GetTPVResponse
        
        Private resultField As Result
        
        Private tPVResponseField As TPVResponse
        
        Public Property Result() As Result
            Get
                Return Me.resultField
            End Get
            Set
                Me.resultField = value
            End Set
        End Property
        
        Public Property TPVResponse() As TPVResponse
            Get
                Return Me.tPVResponseField
            End Get
            Set
                Me.tPVResponseField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Passed to completion handlers of the asynchronous inquiry. It keeps the SOAP layer's results
    ''' array and defers any failure until Result is read.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetVoiceLogInquiryCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        ''' <summary>
        ''' Friend, so only code in this assembly creates it. results can be Nothing when the call
        ''' failed or was cancelled, which is why Result checks the stored state before indexing.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As GetTPVResponse
            Get
                ' Throws before touching results: a TargetInvocationException wrapping Error when
                ' the call failed, or an InvalidOperationException when it was cancelled. A
                ' handler that wants no exception must test Error and Cancelled first.
                Me.RaiseExceptionIfNecessary
                ' Element 0 of the results array is the call's return value. The cast throws
                ' InvalidCastException if that object is not a GetTPVResponse.
                Return CType(Me.results(0),GetTPVResponse)
            End Get
        End Property
    End Class

End Namespace
