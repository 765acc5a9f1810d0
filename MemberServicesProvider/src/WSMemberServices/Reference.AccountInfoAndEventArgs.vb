' Defines the SOAP-encoded data classes and the asynchronous completion-argument classes that a
' web service client uses to exchange account, package, modem and provisioning data. Each data
' class extends WSResult and holds only private backing fields behind get/set properties. The
' XmlSerializer reads and writes those properties when encoding messages under the namespace named
' in each SoapType attribute. Each event-argument class is built with the raw results array of a
' finished call, plus its error, cancellation flag and caller state. Reading its Result property
' first rethrows any failure or cancellation through the base class, then casts the first array
' slot to that operation's return type. Nothing here validates or copies data, so Nothing, empty
' strings and empty arrays pass through unchanged.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace WSMemberServices
    
    ''' <summary>
    ''' CustomerLogInfo carries an array of log entries on top of whatever WSResult holds, so one
    ''' response object has both the base data and the logs. getCustomerLogsCompletedEventArgs
    ''' returns this type as its Result. The SoapType namespace must match the type namespace used
    ''' in the service's encoded messages, or the serializer will not map incoming elements onto
    ''' this class.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="java:webservices.types")>  _
    Public Class CustomerLogInfo
        Inherits WSResult
        
        ''' <summary>
        ''' Backing array for customerLogs. It stays Nothing until it is assigned or deserialized,
        ''' and a nil element in an incoming message also leaves it Nothing. Callers should
        ''' therefore check for Nothing before looping over it.
        ''' </summary>
        Private customerLogsField() As LogInfo
        
        ''' <summary>
        ''' IsNullable true makes the serializer write a Nothing value as an element flagged xsi:nil
        ''' instead of leaving it out, so the receiver sees an explicit null rather than a missing
        ''' member.
        ''' </summary>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property customerLogs() As LogInfo()
            Get
                ' Returns the stored array reference itself. Changing an element through the
                ' returned array changes this object's data as well.
                Return Me.customerLogsField
            End Get
            Set
                ' Stores the reference it is given, with no length or content check. An empty
                ' array and Nothing are both accepted, but they serialize differently: zero items
                ' versus a nil element.
                Me.customerLogsField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' CreatePackageInfo groups an account identifier, a login pair, a product type and an array of
    ''' product attribute entries. getProductCatalogCompletedEventArgs hands it out as its Result.
    ''' Because it is a WSResult subclass, it can also travel wherever the base type is expected.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="java:webservices.types")>  _
    Public Class CreatePackageInfo
        Inherits WSResult
        
        ''' <summary>
        ''' None of the five backing fields is initialized, so a newly constructed instance reports
        ''' Nothing for every property until it is filled by code or by deserialization.
        ''' </summary>
        Private accountIdField As String
        
        Private loginField As String
        
        Private passwordField As String
        
        Private productAttributeInfoArrayField() As ProductAttributeInfo
        
        Private productTypeField As String
        
        ''' <summary>
        ''' Each property below is a direct pass-through to its field. Setting one never affects
        ''' another, so the class keeps no rule that, for example, login and password are both
        ''' present.
        ''' </summary>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property accountId() As String
            Get
                Return Me.accountIdField
            End Get
            Set
                Me.accountIdField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property login() As String
            Get
                Return Me.loginField
            End Get
            Set
                Me.loginField = value
            End Set
        End Property
        
        ''' <summary>
        ''' The password string is held in memory and written into the serialized message exactly as
        ''' given; this class applies no masking or transformation of its own.
        ''' </summary>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property password() As String
            Get
                Return Me.passwordField
            End Get
            Set
                Me.passwordField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Array of ProductAttributeInfo. The serializer writes the items in array order and reads
        ''' them back in message order, so position is preserved across a round trip.
        ''' </summary>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property productAttributeInfoArray() As ProductAttributeInfo()
            Get
                ' Returns the live array, not a copy. Two CreatePackageInfo objects that were
                ' handed the same array share its elements.
                Return Me.productAttributeInfoArrayField
            End Get
            Set
                Me.productAttributeInfoArrayField = value
            End Set
        End Property
        
        ''' <summary>
        ''' productType is a plain string with no enumeration behind it, so any value, including an
        ''' empty string, is sent unchanged.
        ''' </summary>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property productType() As String
            Get
                Return Me.productTypeField
            End Get
            Set
                Me.productTypeField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' AuthenticateInfo adds a single accountId string to WSResult. authenticateCompletedEventArgs
    ''' returns it as its Result.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="java:webservices.types")>  _
    Public Class AuthenticateInfo
        Inherits WSResult
        
        ''' <summary>
        ''' Holds Nothing when the message carries a nil accountId element. An empty string is a
        ''' distinct value that serializes as an empty element.
        ''' </summary>
        Private accountIdField As String
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property accountId() As String
            Get
                Return Me.accountIdField
            End Get
            Set
                Me.accountIdField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' ActivateModemInfo holds six independent strings: account, support login and password, mac,
    ''' and package id and type. No property checks or derives from another.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="java:webservices.types")>  _
    Public Class ActivateModemInfo
        Inherits WSResult
        
        Private accountField As String
        
        Private csrLoginField As String
        
        Private csrPasswordField As String
        
        ''' <summary>
        ''' The mac value is stored exactly as supplied. No format, length or case check is made, so
        ''' separators and letter case are whatever the caller or service provided.
        ''' </summary>
        Private macField As String
        
        Private packageIdField As String
        
        Private packageTypeField As String
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property account() As String
            Get
                Return Me.accountField
            End Get
            Set
                Me.accountField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property csrLogin() As String
            Get
                Return Me.csrLoginField
            End Get
            Set
                Me.csrLoginField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property csrPassword() As String
            Get
                Return Me.csrPasswordField
            End Get
            Set
                Me.csrPasswordField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property mac() As String
            Get
                Return Me.macField
            End Get
            Set
                Me.macField = value
            End Set
        End Property
        
        ''' <summary>
        ''' packageId and packageType are separate strings, and nothing here keeps them consistent.
        ''' Setting one leaves the other untouched.
        ''' </summary>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property packageId() As String
            Get
                Return Me.packageIdField
            End Get
            Set
                Me.packageIdField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property packageType() As String
            Get
                Return Me.packageTypeField
            End Get
            Set
                Me.packageTypeField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' ActivateKeyInfo carries an account id, login, password and provisioningId, all strings with
    ''' IsNullable set. No operation-level invariants are kept here.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="java:webservices.types")>  _
    Public Class ActivateKeyInfo
        Inherits WSResult
        
        Private accountIdField As String
        
        Private loginField As String
        
        Private passwordField As String
        
        Private provisioningIdField As String
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property accountId() As String
            Get
                Return Me.accountIdField
            End Get
            Set
                Me.accountIdField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property login() As String
            Get
                Return Me.loginField
            End Get
            Set
                Me.loginField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property password() As String
            Get
                Return Me.passwordField
            End Get
            Set
                Me.passwordField = value
            End Set
        End Property
        
        ''' <summary>
        ''' provisioningId is an opaque string to this class. It is neither parsed nor checked
        ''' before it is serialized.
        ''' </summary>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property provisioningId() As String
            Get
                Return Me.provisioningIdField
            End Get
            Set
                Me.provisioningIdField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' AccountProvSystemInfo holds two strings alongside the WSResult data.
    ''' CheckForVoiceSigmatizedAccountCompletedEventArgs returns it as its Result.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="java:webservices.types")>  _
    Public Class AccountProvSystemInfo
        Inherits WSResult
        
        ''' <summary>
        ''' Either field may be Nothing independently. A response can fill one and leave the other
        ''' nil, and readers must handle each case.
        ''' </summary>
        Private hsdProvisioningdbField As String
        
        Private voipProvisioningdbField As String
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property hsdProvisioningdb() As String
            Get
                Return Me.hsdProvisioningdbField
            End Get
            Set
                Me.hsdProvisioningdbField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property voipProvisioningdb() As String
            Get
                Return Me.voipProvisioningdbField
            End Get
            Set
                Me.voipProvisioningdbField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' AccountInfo is the widest contract here: eight strings plus three arrays (emails, modems,
    ''' packages). getAccountInfoCompletedEventArgs returns it as its Result.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="java:webservices.types")>  _
    Public Class AccountInfo
        Inherits WSResult
        
        Private accountIdField As String
        
        Private csrLoginField As String
        
        Private csrPasswordField As String
        
        ''' <summary>
        ''' emailArray and preferedEmailId are stored separately. Nothing here checks that the
        ''' preferred id names an entry of the array, so keeping the two consistent is left to the
        ''' code that fills them.
        ''' </summary>
        Private emailArrayField() As String
        
        ''' <summary>
        ''' modemArray is a plain string array. Duplicates and empty entries are kept as given,
        ''' because the setter stores the reference without inspecting it.
        ''' </summary>
        Private modemArrayField() As String
        
        ''' <summary>
        ''' packageArray holds PackageInfo objects by reference. Null elements inside a non-null
        ''' array are possible after deserialization if the message contains nil items.
        ''' </summary>
        Private packageArrayField() As PackageInfo
        
        Private preferedEmailIdField As String
        
        Private securityAnswerField As String
        
        Private securityQuestionField As String
        
        Private typeField As String
        
        Private userNameField As String
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property accountId() As String
            Get
                Return Me.accountIdField
            End Get
            Set
                Me.accountIdField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property csrLogin() As String
            Get
                Return Me.csrLoginField
            End Get
            Set
                Me.csrLoginField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property csrPassword() As String
            Get
                Return Me.csrPasswordField
            End Get
            Set
                Me.csrPasswordField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property emailArray() As String()
            Get
                Return Me.emailArrayField
            End Get
            Set
                Me.emailArrayField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property modemArray() As String()
            Get
                Return Me.modemArrayField
            End Get
            Set
                Me.modemArrayField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property packageArray() As PackageInfo()
            Get
                Return Me.packageArrayField
            End Get
            Set
                Me.packageArrayField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property preferedEmailId() As String
            Get
                Return Me.preferedEmailIdField
            End Get
            Set
                Me.preferedEmailIdField = value
            End Set
        End Property
        
        ''' <summary>
        ''' securityAnswer and securityQuestion are stored and serialized as given. This class
        ''' neither hashes nor compares them.
        ''' </summary>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property securityAnswer() As String
            Get
                Return Me.securityAnswerField
            End Get
            Set
                Me.securityAnswerField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property securityQuestion() As String
            Get
                Return Me.securityQuestionField
            End Get
            Set
                Me.securityQuestionField = value
            End Set
        End Property
        
        ''' <summary>
        ''' The brackets escape the Visual Basic keyword Type so the member can be named type. The
        ''' serializer uses that member name, so the encoded element is called type.
        ''' </summary>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property [type]() As String
            Get
                Return Me.typeField
            End Get
            Set
                Me.typeField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property userName() As String
            Get
                Return Me.userNameField
            End Get
            Set
                Me.userNameField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' authenticateMsExCompletedEventArgs is the event data for the asynchronous form of an
    ''' operation that returns AccountDetailInfo. Inheriting AsyncCompletedEventArgs supplies the
    ''' Error, Cancelled and UserState properties that handlers inspect.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class authenticateMsExCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Raw output values of the completed call. Only slot 0 is ever read by this class.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Because the constructor is Friend, only code in the same assembly can create these
        ''' arguments. The array is stored by reference, so later changes to it by the creator show
        ''' through Result.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' The base constructor records exception, cancelled and userState.
            ' RaiseExceptionIfNecessary relies on those values when Result is read.
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As AccountDetailInfo
            Get
                ' If the call failed, this throws a TargetInvocationException wrapping Error; if
                ' it was cancelled, it throws an InvalidOperationException. Handlers that read
                ' Result without first checking Error and Cancelled will get an exception instead
                ' of a value.
                Me.RaiseExceptionIfNecessary
                ' CType from Object passes Nothing through as Nothing and throws
                ' InvalidCastException for a mismatched type. A Nothing or empty results array
                ' fails before the cast is reached. Example: results = {detail} returns detail,
                ' and results = {Nothing} returns Nothing.
                Return CType(Me.results(0),AccountDetailInfo)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' getAccountInfoCompletedEventArgs follows the same pattern, with Result typed as AccountInfo.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class getAccountInfoCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' Each read of Result repeats the failure check and the cast. Nothing is cached, so
        ''' reading it twice returns the same slot 0 object.
        ''' </summary>
        Public ReadOnly Property Result() As AccountInfo
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),AccountInfo)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' CheckForVoiceSigmatizedAccountCompletedEventArgs exposes AccountProvSystemInfo as its
    ''' Result.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class CheckForVoiceSigmatizedAccountCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As AccountProvSystemInfo
            Get
                ' Cancellation is checked here as well. A cancelled call makes Result throw, even
                ' when slot 0 happens to hold an object.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),AccountProvSystemInfo)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' authenticateCompletedEventArgs exposes AuthenticateInfo, whose only added member is
    ''' accountId.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class authenticateCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As AuthenticateInfo
            Get
                Me.RaiseExceptionIfNecessary
                ' If slot 0 holds a subclass of AuthenticateInfo, the cast succeeds and returns
                ' that instance typed as AuthenticateInfo.
                Return CType(Me.results(0),AuthenticateInfo)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' getProductCatalogCompletedEventArgs returns a CreatePackageInfo. The same contract class
    ''' therefore serves both this operation's response and any code that builds package data from
    ''' it.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class getProductCatalogCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As CreatePackageInfo
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),CreatePackageInfo)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' authenticateEmailCompletedEventArgs returns CustomerDetailInfo as its Result.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class authenticateEmailCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' The declared type fixes what slot 0 must hold. If the service returned a different type
        ''' there, the cast would throw InvalidCastException here and not earlier, when the event
        ''' was raised.
        ''' </summary>
        Public ReadOnly Property Result() As CustomerDetailInfo
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),CustomerDetailInfo)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' getCustomerLogsCompletedEventArgs returns CustomerLogInfo, whose customerLogs array may
    ''' itself be Nothing even when Result is not.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class getCustomerLogsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As CustomerLogInfo
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),CustomerLogInfo)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' customerSearchCompletedEventArgs returns CustomerSearchList as its Result.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class customerSearchCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As CustomerSearchList
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),CustomerSearchList)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' authenticateMsQACompletedEventArgs returns CustomerSummaryInfo, which is a different type
    ''' from the AccountDetailInfo that authenticateMsExCompletedEventArgs returns.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class authenticateMsQACompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As CustomerSummaryInfo
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),CustomerSummaryInfo)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' getEmailFamilyInfoCompletedEventArgs returns EmailFamilyInfo as its Result.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class getEmailFamilyInfoCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As EmailFamilyInfo
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),EmailFamilyInfo)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' emailCleanupSearchCompletedEventArgs and getEmailPropertyCompletedEventArgs both declare
    ''' EmailPropertyInfo, so one consumer of that type can process the results of either operation.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class emailCleanupSearchCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As EmailPropertyInfo
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),EmailPropertyInfo)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' getEmailPropertyCompletedEventArgs shares its Result type with the cleanup search arguments
    ''' but is a separate class. A handler for one event cannot be attached to the other without
    ''' matching its delegate.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class getEmailPropertyCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As EmailPropertyInfo
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),EmailPropertyInfo)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' getEpayLinkCompletedEventArgs returns EpayLinkInfo as its Result.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class getEpayLinkCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As EpayLinkInfo
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),EpayLinkInfo)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' getModemPropertyCompletedEventArgs returns ModemPropertyInfo as its Result.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class getModemPropertyCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As ModemPropertyInfo
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),ModemPropertyInfo)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' OpenWaveQueryCompletedEventArgs returns OpenWaveInfo as its Result.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class OpenWaveQueryCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As OpenWaveInfo
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),OpenWaveInfo)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' RDUQueryCompletedEventArgs returns RDUInfo as its Result.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class RDUQueryCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As RDUInfo
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),RDUInfo)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' getSecurityQuestionsCompletedEventArgs returns SecurityQuestionInfo as its Result.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class getSecurityQuestionsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As SecurityQuestionInfo
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),SecurityQuestionInfo)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' GetSubByAccountCompletedEventArgs returns SigmaSubInfo as its Result.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetSubByAccountCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As SigmaSubInfo
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),SigmaSubInfo)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' GetSubByAccountWithVoiceCompletedEventArgs returns SigmaSubInfoWithVoice, a distinct
    ''' declared type from the plain GetSubByAccount result.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetSubByAccountWithVoiceCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As SigmaSubInfoWithVoice
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),SigmaSubInfoWithVoice)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' getVoipInfoByFQDNCompletedEventArgs and getVoipInfoByMtaCompletedEventArgs both return
    ''' VoipInfo. Only the event class tells a handler which lookup produced the value.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class getVoipInfoByFQDNCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As VoipInfo
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),VoipInfo)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' This is the Mta variant of the VoipInfo lookup arguments. Its Result logic is identical to
    ''' the FQDN variant.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class getVoipInfoByMtaCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As VoipInfo
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),VoipInfo)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' AddVoiceLineGroupVoiceMailEmtaNoMacCompletedEventArgs declares Result as the base WSResult.
    ''' The cast accepts any WSResult subclass, but callers see only base members unless they cast
    ''' again.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class AddVoiceLineGroupVoiceMailEmtaNoMacCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' Every Add, Build and Cancel argument class from here on exposes the same base type. The
        ''' caller learns the outcome from the WSResult members alone.
        ''' </summary>
        Public ReadOnly Property Result() As WSResult
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),WSResult)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' AddVoiceLineGroupVoiceMailNoMacCompletedEventArgs is the same as the Emta variant above,
    ''' with Result typed as WSResult.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class AddVoiceLineGroupVoiceMailNoMacCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As WSResult
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),WSResult)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' AddVoiceLineNoMacCompletedEventArgs: its Result is a WSResult, read only after the error and
    ''' cancellation check.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class AddVoiceLineNoMacCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As WSResult
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),WSResult)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' AddVoiceLineNoMacWitheMtaCompletedEventArgs: its Result is a WSResult taken from slot 0 of
    ''' the results array.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class AddVoiceLineNoMacWitheMtaCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As WSResult
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),WSResult)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' AddVoiceLineNormalVoiceMailEmtaNoMacCompletedEventArgs: its Result is a WSResult, and
    ''' Nothing in slot 0 is returned as Nothing.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class AddVoiceLineNormalVoiceMailEmtaNoMacCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As WSResult
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),WSResult)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' AddVoiceLineNormalVoiceMailNoMacCompletedEventArgs: its Result is a WSResult, with the same
    ''' throw-on-error behaviour as the others.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class AddVoiceLineNormalVoiceMailNoMacCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As WSResult
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),WSResult)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' BuildSubscriptionCompletedEventArgs: its Result is a WSResult for the asynchronous
    ''' subscription build.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class BuildSubscriptionCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As WSResult
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),WSResult)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' CancelSubscriptionCompletedEventArgs: the Cancel in the name refers to the operation, not to
    ''' the Cancelled flag. A successful call still returns its WSResult normally.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class CancelSubscriptionCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As WSResult
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),WSResult)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' CancelTenDigitTriggerCompletedEventArgs: its Result is a WSResult. A cancelled asynchronous
    ''' call still throws on read, whatever the operation's name suggests.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class CancelTenDigitTriggerCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As WSResult
            Get
                ' This check runs before the cast, so a failed call never reaches results(0). That
                ' matters when the results array is Nothing after an error.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),WSResult)
            End Get
        End Property
    End Class
End Namespace
