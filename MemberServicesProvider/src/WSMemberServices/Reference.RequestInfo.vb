' Defines data classes that XmlSerializer writes and reads as SOAP-encoded types in the
' java:webservices.types namespace: CreateWebspaceInfo, UpdateWebspaceInfo, CreateCustomerInfo,
' MemberService, CreateEmailInfo, QueryNPACInfo, TenDigitTriggerInfo and SubscriptionInfo. Each
' class holds only public String properties over private backing fields, with no logic, no
' validation and no state shared between instances. A caller fills in an instance and passes it to
' whatever serializes it. Property names act as XML element names, and the SoapType namespace
' fixes the type namespace, so both are part of the wire contract. Every property is marked
' nullable, so an unset one is still sent, as a nil element.
Option Strict On
Option Explicit On


Namespace WSMemberServices

    ''' <summary>
    ''' The five attributes repeated on each class here do the same jobs. SoapType sets the
    ''' namespace of the encoded type that XmlSerializer writes, Serializable lets runtime
    ''' serialization copy the private fields, DebuggerStepThrough makes the debugger step over
    ''' these trivial accessors, and DesignerCategory keeps the designer from treating the class as
    ''' a component. The class relies on its implicit public parameterless constructor, which
    ''' XmlSerializer needs. Adding a constructor with parameters without also declaring a
    ''' parameterless one would make XmlSerializer reject the type.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="java:webservices.types"),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.SerializableAttribute()>  _
    Public Class CreateWebspaceInfo

        ''' <summary>
        ''' Backing fields start as Nothing and stay so until their property is set. Runtime
        ''' serialization, enabled by Serializable, works on these private fields by name, while the
        ''' XML form uses the public property names, so renaming a field and renaming a property
        ''' affect different formats.
        ''' </summary>
        Private accountIdField As String

        Private loginField As String

        Private passwordField As String

        Private provisionIdField As String

        Private webspaceLoginField As String

        Private webspacePasswordField As String

        ''' <summary>
        ''' With IsNullable set to true, XmlSerializer emits a nil-marked element when the value is
        ''' Nothing instead of dropping the element. Because all six properties of this class carry
        ''' it, each of them appears in the encoded output whether or not the caller set it.
        ''' </summary>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property accountId() As String
            Get
                ' The getter returns whatever reference was stored, so it yields Nothing for a
                ' property the caller never assigned.
                Return Me.accountIdField
            End Get
            Set
                ' The setter stores the value unchanged, with no trimming, length check or format
                ' check, so any string reaches the serializer exactly as given.
                Me.accountIdField = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property login() As String
            Get
                Return Me.loginField
            End Get
            Set
                ' An empty login and a Nothing login serialize differently. "" yields an element
                ' with empty content, while Nothing yields a nil-marked element, so a caller must
                ' choose deliberately which one means no value.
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
        ''' provisionId is plain text here. CreateEmailInfo and UpdateWebspaceInfo carry a property
        ''' of the same name, but nothing in these classes ties the values together.
        ''' </summary>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property provisionId() As String
            Get
                Return Me.provisionIdField
            End Get
            Set
                Me.provisionIdField = value
            End Set
        End Property

        ''' <summary>
        ''' webspaceLogin and webspacePassword travel beside login and password as independent
        ''' values. The class never relates, derives or copies one pair from the other.
        ''' </summary>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property webspaceLogin() As String
            Get
                Return Me.webspaceLoginField
            End Get
            Set
                Me.webspaceLoginField = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property webspacePassword() As String
            Get
                Return Me.webspacePasswordField
            End Get
            Set
                Me.webspacePasswordField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Sixteen nullable String properties describe one customer record. As in the other classes,
    ''' each property name is used as the XML element name, so renaming one changes what the
    ''' receiving side sees.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="java:webservices.types"),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.SerializableAttribute()>  _
    Public Class CreateCustomerInfo

        ''' <summary>
        ''' accountId and customerId are separate elements. Setting one does not fill the other, so
        ''' a request needing both must set each explicitly.
        ''' </summary>
        Private accountIdField As String

        Private accountTypeField As String

        Private address1Field As String

        Private address2Field As String

        Private cityField As String

        Private companyNameField As String

        Private countyField As String

        Private customerIdField As String

        Private firstNameField As String

        ''' <summary>
        ''' This value is held as a String, not a Boolean. Whatever text the caller assigns, such as
        ''' "true" or "Y", is serialized verbatim with no conversion or validation.
        ''' </summary>
        Private forceCreateSigmaSubField As String

        Private lastNameField As String

        Private loginField As String

        Private passwordField As String

        Private phoneNumberField As String

        Private stateField As String

        Private zipCodeField As String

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
        Public Property accountType() As String
            Get
                Return Me.accountTypeField
            End Get
            Set
                Me.accountTypeField = value
            End Set
        End Property

        ''' <summary>
        ''' address1 and address2 are two separate elements. The class never joins or splits address
        ''' lines, so the caller places each line itself.
        ''' </summary>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property address1() As String
            Get
                Return Me.address1Field
            End Get
            Set
                Me.address1Field = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property address2() As String
            Get
                Return Me.address2Field
            End Get
            Set
                Me.address2Field = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property city() As String
            Get
                Return Me.cityField
            End Get
            Set
                Me.cityField = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property companyName() As String
            Get
                Return Me.companyNameField
            End Get
            Set
                Me.companyNameField = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property county() As String
            Get
                Return Me.countyField
            End Get
            Set
                Me.countyField = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property customerId() As String
            Get
                Return Me.customerIdField
            End Get
            Set
                Me.customerIdField = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property firstName() As String
            Get
                Return Me.firstNameField
            End Get
            Set
                Me.firstNameField = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property forceCreateSigmaSub() As String
            Get
                Return Me.forceCreateSigmaSubField
            End Get
            Set
                Me.forceCreateSigmaSubField = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property lastName() As String
            Get
                Return Me.lastNameField
            End Get
            Set
                Me.lastNameField = value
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
        ''' No normalisation of the number happens here: "555-0100" and "5550100" are sent as
        ''' different text.
        ''' </summary>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property phoneNumber() As String
            Get
                Return Me.phoneNumberField
            End Get
            Set
                Me.phoneNumberField = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property state() As String
            Get
                Return Me.stateField
            End Get
            Set
                Me.stateField = value
            End Set
        End Property

        ''' <summary>
        ''' Because the ZIP code is a String, it keeps leading zeros. "02134" goes out as those five
        ''' characters, where a numeric type would have produced 2134.
        ''' </summary>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property zipCode() As String
            Get
                Return Me.zipCodeField
            End Get
            Set
                Me.zipCodeField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' This class declares the same six properties as CreateWebspaceInfo but is a distinct class
    ''' with its own SOAP type name. An instance of one cannot be passed where the other is
    ''' expected, so moving data between them means copying property by property.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="java:webservices.types"),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.SerializableAttribute()>  _
    Public Class UpdateWebspaceInfo

        Private accountIdField As String

        Private loginField As String

        Private passwordField As String

        Private provisionIdField As String

        Private webspaceLoginField As String

        Private webspacePasswordField As String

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

        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property provisionId() As String
            Get
                Return Me.provisionIdField
            End Get
            Set
                Me.provisionIdField = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property webspaceLogin() As String
            Get
                Return Me.webspaceLoginField
            End Get
            Set
                Me.webspaceLoginField = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property webspacePassword() As String
            Get
                Return Me.webspacePasswordField
            End Get
            Set
                Me.webspacePasswordField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Eleven nullable String properties. Alongside the member's own password, the class carries
    ''' both a userName and a newUserName, plus separate csrlogin and csrpassword values.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="java:webservices.types"),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.SerializableAttribute()>  _
    Public Class MemberService

        Private accountNumberField As String

        ''' <summary>
        ''' The element names csrlogin and csrpassword are all lowercase here, whereas
        ''' CreateEmailInfo uses csrLogin and csrPassword. XML names are case-sensitive, so each
        ''' casing must be kept exactly as it stands.
        ''' </summary>
        Private csrloginField As String

        Private csrpasswordField As String

        Private newUserNameField As String

        Private passwordField As String

        Private phoneField As String

        ''' <summary>
        ''' The property name preferedEmailId is used verbatim as the element name, so its spelling
        ''' must stay exactly as written.
        ''' </summary>
        Private preferedEmailIdField As String

        ''' <summary>
        ''' securityAnswer and securityQuestion are independent fields. The class does not require
        ''' that both or neither be set.
        ''' </summary>
        Private securityAnswerField As String

        Private securityQuestionField As String

        Private userNameField As String

        Private zipCodeField As String

        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property accountNumber() As String
            Get
                Return Me.accountNumberField
            End Get
            Set
                Me.accountNumberField = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property csrlogin() As String
            Get
                Return Me.csrloginField
            End Get
            Set
                Me.csrloginField = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property csrpassword() As String
            Get
                Return Me.csrpasswordField
            End Get
            Set
                Me.csrpasswordField = value
            End Set
        End Property

        ''' <summary>
        ''' newUserName has no link to userName inside the class, and setting one leaves the other
        ''' untouched.
        ''' </summary>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property newUserName() As String
            Get
                Return Me.newUserNameField
            End Get
            Set
                Me.newUserNameField = value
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

        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property phone() As String
            Get
                Return Me.phoneField
            End Get
            Set
                Me.phoneField = value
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

        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property userName() As String
            Get
                Return Me.userNameField
            End Get
            Set
                Me.userNameField = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property zipCode() As String
            Get
                Return Me.zipCodeField
            End Get
            Set
                Me.zipCodeField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Eleven nullable String properties describe one email request. They include csrLogin and
    ''' csrPassword, the address and its domain, and both an emailLogin and a newEmailLogin.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="java:webservices.types"),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.SerializableAttribute()>  _
    Public Class CreateEmailInfo

        Private accountIdField As String

        ''' <summary>
        ''' The camel-case csrLogin produces a different element name from MemberService.csrlogin,
        ''' so the two classes must not be harmonised by renaming.
        ''' </summary>
        Private csrLoginField As String

        Private csrPasswordField As String

        ''' <summary>
        ''' emailAddress and emailDomain are stored separately, and nothing checks that the address
        ''' ends with the domain. A caller supplying both must keep them consistent.
        ''' </summary>
        Private emailAddressField As String

        Private emailDomainField As String

        ''' <summary>
        ''' To this class, emailHOHStatus is free text, and any value is sent as given.
        ''' </summary>
        Private emailHOHStatusField As String

        Private emailLoginField As String

        Private emailPasswordField As String

        Private newEmailLoginField As String

        Private provisionIdField As String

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
        Public Property emailAddress() As String
            Get
                Return Me.emailAddressField
            End Get
            Set
                Me.emailAddressField = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property emailDomain() As String
            Get
                Return Me.emailDomainField
            End Get
            Set
                Me.emailDomainField = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property emailHOHStatus() As String
            Get
                Return Me.emailHOHStatusField
            End Get
            Set
                Me.emailHOHStatusField = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property emailLogin() As String
            Get
                Return Me.emailLoginField
            End Get
            Set
                Me.emailLoginField = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property emailPassword() As String
            Get
                Return Me.emailPasswordField
            End Get
            Set
                Me.emailPasswordField = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property newEmailLogin() As String
            Get
                Return Me.newEmailLoginField
            End Get
            Set
                Me.newEmailLoginField = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property provisionId() As String
            Get
                Return Me.provisionIdField
            End Get
            Set
                Me.provisionIdField = value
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
    ''' Three nullable String properties, all with lowercase names that become the element names
    ''' verbatim.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="java:webservices.types"),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.SerializableAttribute()>  _
    Public Class QueryNPACInfo

        ''' <summary>
        ''' The element name is subaccountid in lowercase, unlike the accountId elements of the
        ''' other classes, so the names are not interchangeable.
        ''' </summary>
        Private subaccountidField As String

        Private subextsvcordrrqidField As String

        ''' <summary>
        ''' Because subtn is a String, any formatting or leading digits supplied by the caller are
        ''' kept exactly.
        ''' </summary>
        Private subtnField As String

        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subaccountid() As String
            Get
                Return Me.subaccountidField
            End Get
            Set
                Me.subaccountidField = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subextsvcordrrqid() As String
            Get
                Return Me.subextsvcordrrqidField
            End Get
            Set
                Me.subextsvcordrrqidField = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subtn() As String
            Get
                Return Me.subtnField
            End Get
            Set
                Me.subtnField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Its three properties have the same names as the first three of SubscriptionInfo, but there
    ''' is no shared base class. The serializer therefore treats the two types as unrelated, and
    ''' values must be copied between them by hand.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="java:webservices.types"),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.SerializableAttribute()>  _
    Public Class TenDigitTriggerInfo

        ''' <summary>
        ''' The mixed-case name with its EXTERNAL_KEY suffix becomes the element name exactly as
        ''' written, underscore included.
        ''' </summary>
        Private subsampsubEXTERNAL_KEYField As String

        Private subsmpsecondaryswitchdialtoneaccessEXTERNAL_KEYField As String

        Private subsmpswitchdialtoneaccessEXTERNAL_KEYField As String

        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subsampsubEXTERNAL_KEY() As String
            Get
                Return Me.subsampsubEXTERNAL_KEYField
            End Get
            Set
                Me.subsampsubEXTERNAL_KEYField = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subsmpsecondaryswitchdialtoneaccessEXTERNAL_KEY() As String
            Get
                Return Me.subsmpsecondaryswitchdialtoneaccessEXTERNAL_KEYField
            End Get
            Set
                Me.subsmpsecondaryswitchdialtoneaccessEXTERNAL_KEYField = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subsmpswitchdialtoneaccessEXTERNAL_KEY() As String
            Get
                Return Me.subsmpswitchdialtoneaccessEXTERNAL_KEYField
            End Get
            Set
                Me.subsmpswitchdialtoneaccessEXTERNAL_KEYField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Adds two more strings to the three key properties seen in TenDigitTriggerInfo. As elsewhere,
    ''' all five properties are nullable, and unset ones are sent as nil.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="java:webservices.types"),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.SerializableAttribute()>  _
    Public Class SubscriptionInfo

        Private subsampsubEXTERNAL_KEYField As String

        Private subsmpsecondaryswitchdialtoneaccessEXTERNAL_KEYField As String

        Private subsmpswitchdialtoneaccessEXTERNAL_KEYField As String

        Private subswitchdialtoneaccessnewsvcproviderField As String

        ''' <summary>
        ''' The due date is a String rather than a Date, so no parsing or culture conversion
        ''' happens. The text the caller assigns, in whatever format, is exactly what is serialized.
        ''' </summary>
        Private subswitchdialtoneaccessportoutduedateField As String

        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subsampsubEXTERNAL_KEY() As String
            Get
                Return Me.subsampsubEXTERNAL_KEYField
            End Get
            Set
                Me.subsampsubEXTERNAL_KEYField = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subsmpsecondaryswitchdialtoneaccessEXTERNAL_KEY() As String
            Get
                Return Me.subsmpsecondaryswitchdialtoneaccessEXTERNAL_KEYField
            End Get
            Set
                Me.subsmpsecondaryswitchdialtoneaccessEXTERNAL_KEYField = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subsmpswitchdialtoneaccessEXTERNAL_KEY() As String
            Get
                Return Me.subsmpswitchdialtoneaccessEXTERNAL_KEYField
            End Get
            Set
                Me.subsmpswitchdialtoneaccessEXTERNAL_KEYField = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subswitchdialtoneaccessnewsvcprovider() As String
            Get
                Return Me.subswitchdialtoneaccessnewsvcproviderField
            End Get
            Set
                ' As with every setter here, the assigned text is stored as is, so an empty string
                ' and Nothing remain distinct on the wire.
                Me.subswitchdialtoneaccessnewsvcproviderField = value
            End Set
        End Property

        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subswitchdialtoneaccessportoutduedate() As String
            Get
                Return Me.subswitchdialtoneaccessportoutduedateField
            End Get
            Set
                Me.subswitchdialtoneaccessportoutduedateField = value
            End Set
        End Property
    End Class

End Namespace
