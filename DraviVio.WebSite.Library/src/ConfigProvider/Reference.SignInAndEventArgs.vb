' Defines the XML-serializable response objects that come back from sign-in related service calls,
' and the argument objects that hand asynchronous call results to completion handlers. Each
' response class keeps private fields behind read/write properties, inherits ProviderResults, and
' relies on XmlSerializer to map each public property to an XML element of the same name.
' GetSignInDataResponse aggregates the other responses, one property per sub-call, so a caller
' reads one object and checks each part for Nothing. Each CompletedEventArgs class stores the raw
' results array and exposes its first element as a typed Result, which throws instead if the call
' failed or was cancelled. Option Strict Off covers everything below, so implicit narrowing
' conversions and late binding compile without error.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Data
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace ConfigProvider

    ''' <summary>
    ''' These attributes map the class to an XML type in the given namespace, allow runtime
    ''' serialization, and make the debugger step over its accessors. Every response class here
    ''' carries the same set, so a namespace changed on one class only would place it apart from the
    ''' others in the XML.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class GetMSSecurityQAResponse
        Inherits DraviVio.WebSite.Library.ConfigProvider.ProviderResults

        ''' <summary>
        ''' Backing fields are private, so XmlSerializer ignores them and reads and writes only the
        ''' public properties; a field's name never becomes an XML element.
        ''' </summary>
        Private csrLoginField As String

        Private csrPasswordField As String

        Private securityQuestionArrayField() As String

        ''' <summary>
        ''' No element attribute overrides the name, so the property name itself is the XML element
        ''' name; renaming csrLogin changes the wire format and the element would no longer match.
        ''' </summary>
        Public Property csrLogin() As String
            Get
                Return Me.csrLoginField
            End Get
            Set(ByVal value As String)
                Me.csrLoginField = value
            End Set
        End Property

        ''' <summary>
        ''' Stored and returned exactly as given, with no trimming or validation, like every
        ''' response property in this file; a value the reply omits stays Nothing.
        ''' </summary>
        Public Property csrPassword() As String
            Get
                Return Me.csrPasswordField
            End Get
            Set(ByVal value As String)
                Me.csrPasswordField = value
            End Set
        End Property

        ''' <summary>
        ''' The getter hands out the stored array itself, not a copy, so changing an element changes
        ''' this object. A Nothing array is left out of the XML, and on reading, a missing element
        ''' leaves Nothing while an empty one gives a zero-length array, so callers must handle
        ''' both.
        ''' </summary>
        Public Property securityQuestionArray() As String()
            Get
                Return Me.securityQuestionArrayField
            End Get
            Set(ByVal value() As String)
                Me.securityQuestionArrayField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' The profile, flag and count members below are set independently; nothing in this class keeps
    ''' the flags or totals consistent with the other data.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class AuthenticateMsExResponse
        Inherits DraviVio.WebSite.Library.ConfigProvider.ProviderResults

        ''' <summary>
        ''' Held as text rather than a number, so leading zeros and any non-digit characters in the
        ''' reply survive a round trip unchanged.
        ''' </summary>
        Private accountNumberField As String

        Private accountTypeField As String

        Private address1Field As String

        Private address2Field As String

        Private cityField As String

        Private companyField As String

        Private contactEmailField As String

        Private firstNameField As String

        Private lastNameField As String

        Private phoneNumberField As String

        Private secretCodeField As String

        Private secretHintField As String

        Private stateInitialsField As String

        Private zipCodeField As String

        ''' <summary>
        ''' Integer and Boolean fields start at 0 or False, so when the reply omits accountStatus, a
        ''' has flag or a total, it reads the same as an explicit 0 or False.
        ''' </summary>
        Private accountStatusField As Integer

        Private billingTypeField As String

        Private hasEmailField As Boolean

        Private hasSecurityField As Boolean

        Private hasWebspaceField As Boolean

        ''' <summary>
        ''' Starts as Nothing and stays Nothing when the reply has no packageArray element.
        ''' </summary>
        Private packageArrayField() As PackageDetailInfo

        ''' <summary>
        ''' Kept apart from packageArray, so this count is whatever the reply held; no code here
        ''' compares it with the array length, and a reply with three packages and a total of 2 is
        ''' stored as is.
        ''' </summary>
        Private totalActivePackageField As Integer

        Private totalPendingPackageField As Integer

        Public Property accountNumber() As String
            Get
                Return Me.accountNumberField
            End Get
            Set(ByVal value As String)
                Me.accountNumberField = value
            End Set
        End Property

        Public Property accountType() As String
            Get
                Return Me.accountTypeField
            End Get
            Set(ByVal value As String)
                Me.accountTypeField = value
            End Set
        End Property

        Public Property address1() As String
            Get
                Return Me.address1Field
            End Get
            Set(ByVal value As String)
                Me.address1Field = value
            End Set
        End Property

        Public Property address2() As String
            Get
                Return Me.address2Field
            End Get
            Set(ByVal value As String)
                Me.address2Field = value
            End Set
        End Property

        Public Property city() As String
            Get
                Return Me.cityField
            End Get
            Set(ByVal value As String)
                Me.cityField = value
            End Set
        End Property

        Public Property company() As String
            Get
                Return Me.companyField
            End Get
            Set(ByVal value As String)
                Me.companyField = value
            End Set
        End Property

        Public Property contactEmail() As String
            Get
                Return Me.contactEmailField
            End Get
            Set(ByVal value As String)
                Me.contactEmailField = value
            End Set
        End Property

        Public Property firstName() As String
            Get
                Return Me.firstNameField
            End Get
            Set(ByVal value As String)
                Me.firstNameField = value
            End Set
        End Property

        Public Property lastName() As String
            Get
                Return Me.lastNameField
            End Get
            Set(ByVal value As String)
                Me.lastNameField = value
            End Set
        End Property

        Public Property phoneNumber() As String
            Get
                Return Me.phoneNumberField
            End Get
            Set(ByVal value As String)
                Me.phoneNumberField = value
            End Set
        End Property

        Public Property secretCode() As String
            Get
                Return Me.secretCodeField
            End Get
            Set(ByVal value As String)
                Me.secretCodeField = value
            End Set
        End Property

        Public Property secretHint() As String
            Get
                Return Me.secretHintField
            End Get
            Set(ByVal value As String)
                Me.secretHintField = value
            End Set
        End Property

        ''' <summary>
        ''' Unlike its neighbours this property starts with a capital letter; since the element name
        ''' comes from the property and matching is case-sensitive, the XML element is
        ''' StateInitials, and changing the casing changes which element is read.
        ''' </summary>
        Public Property StateInitials() As String
            Get
                Return Me.stateInitialsField
            End Get
            Set(ByVal value As String)
                Me.stateInitialsField = value
            End Set
        End Property

        Public Property zipCode() As String
            Get
                Return Me.zipCodeField
            End Get
            Set(ByVal value As String)
                Me.zipCodeField = value
            End Set
        End Property

        ''' <summary>
        ''' An integer code with no range check here; any value in the reply, including negative
        ''' ones, is stored unchanged.
        ''' </summary>
        Public Property accountStatus() As Integer
            Get
                Return Me.accountStatusField
            End Get
            Set(ByVal value As Integer)
                Me.accountStatusField = value
            End Set
        End Property

        Public Property billingType() As String
            Get
                Return Me.billingTypeField
            End Get
            Set(ByVal value As String)
                Me.billingTypeField = value
            End Set
        End Property

        ''' <summary>
        ''' The three has flags are plain Booleans set on their own, so hasEmail can be True while
        ''' contactEmail is Nothing.
        ''' </summary>
        Public Property hasEmail() As Boolean
            Get
                Return Me.hasEmailField
            End Get
            Set(ByVal value As Boolean)
                Me.hasEmailField = value
            End Set
        End Property

        Public Property hasSecurity() As Boolean
            Get
                Return Me.hasSecurityField
            End Get
            Set(ByVal value As Boolean)
                Me.hasSecurityField = value
            End Set
        End Property

        Public Property hasWebspace() As Boolean
            Get
                Return Me.hasWebspaceField
            End Get
            Set(ByVal value As Boolean)
                Me.hasWebspaceField = value
            End Set
        End Property

        ''' <summary>
        ''' Returns the stored array reference, so sorting or editing it in place alters this
        ''' response for every holder of the same object.
        ''' </summary>
        Public Property packageArray() As PackageDetailInfo()
            Get
                Return Me.packageArrayField
            End Get
            Set(ByVal value() As PackageDetailInfo)
                Me.packageArrayField = value
            End Set
        End Property

        Public Property totalActivePackage() As Integer
            Get
                Return Me.totalActivePackageField
            End Get
            Set(ByVal value As Integer)
                Me.totalActivePackageField = value
            End Set
        End Property

        Public Property totalPendingPackage() As Integer
            Get
                Return Me.totalPendingPackageField
            End Get
            Set(ByVal value As Integer)
                Me.totalPendingPackageField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Holds a single account identifier on top of whatever ProviderResults carries.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class AuthenticateResponse
        Inherits DraviVio.WebSite.Library.ConfigProvider.ProviderResults

        Private accountIDField As String

        ''' <summary>
        ''' The element is named AccountID with this exact casing while the field starts in lower
        ''' case; only the property name matters to XmlSerializer.
        ''' </summary>
        Public Property AccountID() As String
            Get
                Return Me.accountIDField
            End Get
            Set(ByVal value As String)
                Me.accountIDField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' A single reply can carry the outcome of many sub-calls, each in its own member; any member
    ''' the reply lacks stays Nothing, so each must be tested before use.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class GetSignInDataResponse
        Inherits DraviVio.WebSite.Library.ConfigProvider.ProviderResults

        ''' <summary>
        ''' Each field is typed by the response class of one call, and the MS and EBS prefixes of
        ''' the matching property names become part of the XML element names.
        ''' </summary>
        Private mSAuthenticateResponseField As AuthenticateResponse

        Private mSAuthenticateMsExResponseField As AuthenticateMsExResponse

        Private mSGetMSSecurityQAResponseField As GetMSSecurityQAResponse

        Private mSGetMSSecurityQAForAccountResponseField As GetMSSecurityQAForAccountResponse

        Private mSGetMSContactEmailAddressResponseField As GetMSContactEmailAddressResponse

        Private mSGetMSWebspaceSummaryResponseField As GetMSWebspaceSummaryResponse

        Private mSGetEmailAddressListForLoginResponseField As GetEmailAddressListForLoginResponse

        Private mSGetMSBillingSystemLinkResponseField As GetMSBillingSystemLinkResponse

        ''' <summary>
        ''' This field and the next share the GetMSSecurityKeysResponse type; the serializer tells
        ''' them apart only by element name, so swapping the two property names would swap their
        ''' contents when read.
        ''' </summary>
        Private mSGetMSSecurityKeysResponseField As GetMSSecurityKeysResponse

        Private mSGetMSMaxSecurityKeysAllowedResponseField As GetMSSecurityKeysResponse

        Private eBSGetAccountsResponseCSGField As GetAccountsResponseCSG

        ''' <summary>
        ''' The property for this field is EBSAccountStatementsAllResponseCSG, with no Get after
        ''' EBS, unlike the ICOMS member below; aligning the two names would change the element the
        ''' serializer looks for.
        ''' </summary>
        Private eBSAccountStatementsAllResponseCSGField As GetAccountStatementsAllResponseCSG

        Private eBSGetAccountStatementsAllResponseICOMSField As GetAccountStatementsAllResponseICOMS

        Private eBSGetServiceabilityResponseField As GetServiceabilityResponse

        ''' <summary>
        ''' Like every property of this class, the setter accepts Nothing and the getter returns the
        ''' same object that was stored, without copying.
        ''' </summary>
        Public Property MSAuthenticateResponse() As AuthenticateResponse
            Get
                Return Me.mSAuthenticateResponseField
            End Get
            Set(ByVal value As AuthenticateResponse)
                Me.mSAuthenticateResponseField = value
            End Set
        End Property

        Public Property MSAuthenticateMsExResponse() As AuthenticateMsExResponse
            Get
                Return Me.mSAuthenticateMsExResponseField
            End Get
            Set(ByVal value As AuthenticateMsExResponse)
                Me.mSAuthenticateMsExResponseField = value
            End Set
        End Property

        Public Property MSGetMSSecurityQAResponse() As GetMSSecurityQAResponse
            Get
                Return Me.mSGetMSSecurityQAResponseField
            End Get
            Set(ByVal value As GetMSSecurityQAResponse)
                Me.mSGetMSSecurityQAResponseField = value
            End Set
        End Property

        Public Property MSGetMSSecurityQAForAccountResponse() As GetMSSecurityQAForAccountResponse
            Get
                Return Me.mSGetMSSecurityQAForAccountResponseField
            End Get
            Set(ByVal value As GetMSSecurityQAForAccountResponse)
                Me.mSGetMSSecurityQAForAccountResponseField = value
            End Set
        End Property

        Public Property MSGetMSContactEmailAddressResponse() As GetMSContactEmailAddressResponse
            Get
                Return Me.mSGetMSContactEmailAddressResponseField
            End Get
            Set(ByVal value As GetMSContactEmailAddressResponse)
                Me.mSGetMSContactEmailAddressResponseField = value
            End Set
        End Property

        Public Property MSGetMSWebspaceSummaryResponse() As GetMSWebspaceSummaryResponse
            Get
                Return Me.mSGetMSWebspaceSummaryResponseField
            End Get
            Set(ByVal value As GetMSWebspaceSummaryResponse)
                Me.mSGetMSWebspaceSummaryResponseField = value
            End Set
        End Property

        Public Property MSGetEmailAddressListForLoginResponse() As GetEmailAddressListForLoginResponse
            Get
                Return Me.mSGetEmailAddressListForLoginResponseField
            End Get
            Set(ByVal value As GetEmailAddressListForLoginResponse)
                Me.mSGetEmailAddressListForLoginResponseField = value
            End Set
        End Property

        Public Property MSGetMSBillingSystemLinkResponse() As GetMSBillingSystemLinkResponse
            Get
                Return Me.mSGetMSBillingSystemLinkResponseField
            End Get
            Set(ByVal value As GetMSBillingSystemLinkResponse)
                Me.mSGetMSBillingSystemLinkResponseField = value
            End Set
        End Property

        Public Property MSGetMSSecurityKeysResponse() As GetMSSecurityKeysResponse
            Get
                Return Me.mSGetMSSecurityKeysResponseField
            End Get
            Set(ByVal value As GetMSSecurityKeysResponse)
                Me.mSGetMSSecurityKeysResponseField = value
            End Set
        End Property

        Public Property MSGetMSMaxSecurityKeysAllowedResponse() As GetMSSecurityKeysResponse
            Get
                Return Me.mSGetMSMaxSecurityKeysAllowedResponseField
            End Get
            Set(ByVal value As GetMSSecurityKeysResponse)
                Me.mSGetMSMaxSecurityKeysAllowedResponseField = value
            End Set
        End Property

        Public Property EBSGetAccountsResponseCSG() As GetAccountsResponseCSG
            Get
                Return Me.eBSGetAccountsResponseCSGField
            End Get
            Set(ByVal value As GetAccountsResponseCSG)
                Me.eBSGetAccountsResponseCSGField = value
            End Set
        End Property

        Public Property EBSAccountStatementsAllResponseCSG() As GetAccountStatementsAllResponseCSG
            Get
                Return Me.eBSAccountStatementsAllResponseCSGField
            End Get
            Set(ByVal value As GetAccountStatementsAllResponseCSG)
                Me.eBSAccountStatementsAllResponseCSGField = value
            End Set
        End Property

        Public Property EBSGetAccountStatementsAllResponseICOMS() As GetAccountStatementsAllResponseICOMS
            Get
                Return Me.eBSGetAccountStatementsAllResponseICOMSField
            End Get
            Set(ByVal value As GetAccountStatementsAllResponseICOMS)
                Me.eBSGetAccountStatementsAllResponseICOMSField = value
            End Set
        End Property

        Public Property EBSGetServiceabilityResponse() As GetServiceabilityResponse
            Get
                Return Me.eBSGetServiceabilityResponseField
            End Get
            Set(ByVal value As GetServiceabilityResponse)
                Me.eBSGetServiceabilityResponseField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Completion arguments built on AsyncCompletedEventArgs, which keeps the error, the cancel
    ''' flag and the caller's state object; this class adds the raw results array and a typed view
    ''' of its first entry.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class GetSignInDataCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        ''' <summary>
        ''' Only element 0 of this array is ever read, and the array reference passed in is kept as
        ''' is.
        ''' </summary>
        Private results() As Object

        ''' <summary>
        ''' Friend limits construction to this assembly; the results array is not checked here, so a
        ''' missing value only shows up when Result is read.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As GetSignInDataResponse
            Get
                ' Must come before the index: a failed call throws a TargetInvocationException
                ' wrapping the error and a cancelled one an InvalidOperationException, so
                ' results(0) is only reached after a clean completion.
                Me.RaiseExceptionIfNecessary()
                ' CType to a class type returns Nothing for a Nothing entry and throws
                ' InvalidCastException for any other type; a Nothing or zero-length array throws
                ' on the index instead.
                Return CType(Me.results(0), GetSignInDataResponse)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Same pattern as the sign-in arguments, but the first result is read as a DataSet.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class GetWebConfigCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' The array is stored without inspection, so a wrong element type surfaces as a cast
            ' failure in Result, not here.
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As System.Data.DataSet
            Get
                ' A handler that reads Result without first checking Error or Cancelled gets an
                ' exception whenever the call did not complete cleanly.
                Me.RaiseExceptionIfNecessary()
                Return CType(Me.results(0), System.Data.DataSet)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Differs from the DataSet-based arguments only in its result type: the entry at index 0 must
    ''' be a DataTable or the cast in Result fails.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class GetProviderSettingsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As System.Data.DataTable
            Get
                ' The same error-and-cancel check runs on every read, so reading Result twice
                ' after a failure throws twice.
                Me.RaiseExceptionIfNecessary()
                Return CType(Me.results(0), System.Data.DataTable)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' This class and the documents class below differ only in name, so the argument type is what
    ''' tells a handler which of the two calls completed.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class GetAllFoldersCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' Error, cancel flag and state go to the base class, which is where
            ' RaiseExceptionIfNecessary reads them from.
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As System.Data.DataSet
            Get
                Me.RaiseExceptionIfNecessary()
                ' Returns the DataSet instance stored in the array, so a handler that changes its
                ' tables changes the object every other reader of these arguments sees.
                Return CType(Me.results(0), System.Data.DataSet)
            End Get
        End Property
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class GetAllDocumentsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' The constructor does nothing beyond storing its inputs; every check on the result
            ' waits until Result is read.
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As System.Data.DataSet
            Get
                Me.RaiseExceptionIfNecessary()
                ' Same order as the other Result properties: the error and cancel check first,
                ' then the cast of the first entry, which yields Nothing if that entry is Nothing.
                Return CType(Me.results(0), System.Data.DataSet)
            End Get
        End Property
    End Class

End Namespace
