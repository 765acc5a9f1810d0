' Defines the data classes that XmlSerializer maps to and from SOAP-encoded messages in the
' "java:webservices.types" namespace. Each class keeps its values in private fields behind public
' properties whose getters and setters only read and store them. WSResult carries the errorCodes,
' errorText and status strings, and fourteen classes here inherit it, so each of those responses
' reports its outcome in the same three elements. LogInfo, ProductOptionInfo,
' ProductAttributeInfo, EmailInfo and PackageInfo stand alone and travel nested inside other
' objects, such as EmailInfo arrays inside PackageInfo and PackageInfo arrays inside
' EmailFamilyInfo. Nothing here validates or converts values, so dates, flags and statuses arrive
' and leave as plain strings.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace WSMemberServices
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="java:webservices.types")>  _
    Partial Public Class LogInfo
        
        ''' <summary>
        ''' LogInfo holds three strings for one log entry and does not inherit WSResult, so it has
        ''' no status or error elements of its own. Like every class in this namespace it is marked
        ''' Serializable, so each field type added to it must also be serializable, or runtime
        ''' serialization of the object fails.
        ''' </summary>
        Private descriptionField As String
        
        ''' <summary>
        ''' logBy is stored exactly as received; no lookup or normalisation happens here.
        ''' </summary>
        Private logByField As String
        
        ''' <summary>
        ''' logDate is text, not a DateTime, so no parsing or formatting occurs and any string the
        ''' service sends round-trips unchanged. Sorting entries by this property compares
        ''' characters, so "10" sorts before "9" unless the sender pads the values.
        ''' </summary>
        Private logDateField As String
        
        ''' <summary>
        ''' No ElementName is given, so the XML element takes the property's exact spelling,
        ''' "description". Renaming the property renames the element on the wire and stops it
        ''' matching what the service sends. IsNullable:=true makes a Nothing value go out as an
        ''' element marked xsi:nil instead of being left out.
        ''' </summary>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property description() As String
            Get
                ' The getter hands back the stored reference with no default, so a property that
                ' was never set, or was read from a nil element, reads as Nothing and callers must
                ' check for that before using it.
                Return Me.descriptionField
            End Get
            Set
                ' The setter accepts any string, including Nothing and the empty string, and keeps
                ' them distinct: Nothing is serialized as nil, while an empty string becomes an
                ' element with no content.
                Me.descriptionField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property logBy() As String
            Get
                Return Me.logByField
            End Get
            Set
                Me.logByField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property logDate() As String
            Get
                Return Me.logDateField
            End Get
            Set
                Me.logDateField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="java:webservices.types")>  _
    Partial Public Class ProductOptionInfo
        
        ''' <summary>
        ''' ProductOptionInfo pairs an option name with an order identifier and appears in this
        ''' namespace as the element type of ProductAttributeInfo.options.
        ''' </summary>
        Private optionNameField As String
        
        ''' <summary>
        ''' orderID is a string, so values such as "007" keep their leading zeros through a round
        ''' trip; code that needs a number must parse it and handle text that is not numeric.
        ''' </summary>
        Private orderIDField As String
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property optionName() As String
            Get
                Return Me.optionNameField
            End Get
            Set
                Me.optionNameField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property orderID() As String
            Get
                Return Me.orderIDField
            End Get
            Set
                Me.orderIDField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="java:webservices.types")>  _
    Partial Public Class ProductAttributeInfo
        
        ''' <summary>
        ''' ProductAttributeInfo describes one attribute with five strings and a nested array of
        ''' ProductOptionInfo; it stands alone rather than deriving from WSResult.
        ''' </summary>
        Private attributeNameField As String
        
        ''' <summary>
        ''' attributeType is free text; no enumeration restricts which kinds the class accepts, so
        ''' comparisons against it are ordinary string comparisons and must match the sender's
        ''' casing.
        ''' </summary>
        Private attributeTypeField As String
        
        Private displayNameField As String
        
        ''' <summary>
        ''' The options array is stored by reference: the setter keeps the very array passed in, so
        ''' changing an element of that array afterwards also changes what this object holds and
        ''' later serializes.
        ''' </summary>
        Private optionsField() As ProductOptionInfo
        
        Private productTypeField As String
        
        Private valueField As String
        
        ''' <summary>
        ''' Every string property in this class follows the same pattern, and element names again
        ''' come straight from the property names, so "attributeName" and "displayName" must keep
        ''' this spelling to stay matched with the service.
        ''' </summary>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property attributeName() As String
            Get
                Return Me.attributeNameField
            End Get
            Set
                Me.attributeNameField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property attributeType() As String
            Get
                Return Me.attributeTypeField
            End Get
            Set
                Me.attributeTypeField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property displayName() As String
            Get
                Return Me.displayNameField
            End Get
            Set
                Me.displayNameField = value
            End Set
        End Property
        
        ''' <summary>
        ''' A Nothing options value is written as a nil element, whereas a zero-length array is
        ''' written as an array with no items, so a receiver can tell "no list sent" apart from
        ''' "empty list".
        ''' </summary>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property options() As ProductOptionInfo()
            Get
                Return Me.optionsField
            End Get
            Set
                Me.optionsField = value
            End Set
        End Property
        
        ''' <summary>
        ''' productType is kept as text per attribute, so two attributes of the same product can
        ''' carry different productType strings; nothing here checks that they agree.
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
        
        ''' <summary>
        ''' This property is named value, the same name Visual Basic gives the implicit parameter of
        ''' every Set accessor; the element written to XML is therefore also named "value".
        ''' </summary>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property value() As String
            Get
                Return Me.valueField
            End Get
            Set
                ' Inside this Set block the name value binds to the setter's implicit parameter,
                ' which shadows the property of the same name, so the line stores the incoming
                ' string rather than reading the property and recursing.
                Me.valueField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="java:webservices.types")>  _
    Partial Public Class EmailInfo
        
        ''' <summary>
        ''' EmailInfo holds six strings for one mailbox entry and appears here as the element type
        ''' of PackageInfo.emails and of both arrays in EmailPropertyInfo.
        ''' </summary>
        Private hOHStatusField As String
        
        ''' <summary>
        ''' domain and userName are separate strings; nothing here joins them into one address, so
        ''' code that needs a combined form builds it itself.
        ''' </summary>
        Private domainField As String
        
        ''' <summary>
        ''' familyId is plain text; nothing here links it to an EmailFamilyInfo object, so any match
        ''' between the two must be done by comparing strings.
        ''' </summary>
        Private familyIdField As String
        
        ''' <summary>
        ''' provisioningId also appears on PackageInfo and WebspaceCleanupInfo, but the classes are
        ''' unrelated types, so the value has to be copied between objects by hand.
        ''' </summary>
        Private provisioningIdField As String
        
        Private statusField As String
        
        Private userNameField As String
        
        ''' <summary>
        ''' The element for this property is named "HOHStatus", while CustomerDetailInfo uses
        ''' "hohStatus". Visual Basic treats these identifiers as the same name, but XML element
        ''' names are case-sensitive, so the two spellings are distinct on the wire and neither may
        ''' be "corrected" to match the other.
        ''' </summary>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property HOHStatus() As String
            Get
                ' The backing field is spelled hOHStatusField; Visual Basic ignores the case
                ' difference from the property name, so the field and property pair up as in the
                ' other classes.
                Return Me.hOHStatusField
            End Get
            Set
                Me.hOHStatusField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property domain() As String
            Get
                Return Me.domainField
            End Get
            Set
                Me.domainField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property familyId() As String
            Get
                Return Me.familyIdField
            End Get
            Set
                Me.familyIdField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property provisioningId() As String
            Get
                Return Me.provisioningIdField
            End Get
            Set
                Me.provisioningIdField = value
            End Set
        End Property
        
        ''' <summary>
        ''' status here is the mailbox entry's own status string and is separate from
        ''' WSResult.status, because EmailInfo does not inherit WSResult.
        ''' </summary>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property status() As String
            Get
                Return Me.statusField
            End Get
            Set
                Me.statusField = value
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
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="java:webservices.types")>  _
    Partial Public Class PackageInfo
        
        ''' <summary>
        ''' PackageInfo groups a package's description, status, type and webspace with two lists
        ''' (emails and securityKeys), each paired with an Integer limit. It stands alone and
        ''' appears here nested in EmailFamilyInfo.families.
        ''' </summary>
        Private descriptionField As String
        
        ''' <summary>
        ''' emails nests EmailInfo objects, so a package carries its mailboxes inline. The array is
        ''' kept by reference, like every array property here.
        ''' </summary>
        Private emailsField() As EmailInfo
        
        ''' <summary>
        ''' emailsAllowed is an Integer, which cannot be Nothing, so its property carries no
        ''' IsNullable attribute. If the element is missing on deserialization the field keeps its
        ''' default of 0.
        ''' </summary>
        Private emailsAllowedField As Integer
        
        Private provisioningIdField As String
        
        ''' <summary>
        ''' securityKeys is an array of plain strings, passed through as given; duplicates and empty
        ''' entries are kept.
        ''' </summary>
        Private securityKeysField() As String
        
        ''' <summary>
        ''' securityKeysAllowed follows the same rule as emailsAllowed: it is a value type, it reads
        ''' 0 when the element is absent, and it is not checked against securityKeys.Length.
        ''' </summary>
        Private securityKeysAllowedField As Integer
        
        Private statusField As String
        
        Private typeField As String
        
        Private webspaceField As String
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property description() As String
            Get
                Return Me.descriptionField
            End Get
            Set
                Me.descriptionField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property emails() As EmailInfo()
            Get
                Return Me.emailsField
            End Get
            Set
                Me.emailsField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Nothing compares emailsAllowed with emails.Length: a package holding 3 EmailInfo entries
        ''' with emailsAllowed set to 2 serializes and deserializes unchanged, so any limit check is
        ''' up to the caller.
        ''' </summary>
        Public Property emailsAllowed() As Integer
            Get
                Return Me.emailsAllowedField
            End Get
            Set
                Me.emailsAllowedField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property provisioningId() As String
            Get
                Return Me.provisioningIdField
            End Get
            Set
                Me.provisioningIdField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property securityKeys() As String()
            Get
                Return Me.securityKeysField
            End Get
            Set
                Me.securityKeysField = value
            End Set
        End Property
        
        ''' <summary>
        ''' With no SoapElement attribute, this Integer is serialized under its property name with
        ''' default settings, and because it can never be Nothing it is always written, even when 0.
        ''' </summary>
        Public Property securityKeysAllowed() As Integer
            Get
                Return Me.securityKeysAllowedField
            End Get
            Set
                Me.securityKeysAllowedField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property status() As String
            Get
                Return Me.statusField
            End Get
            Set
                Me.statusField = value
            End Set
        End Property
        
        ''' <summary>
        ''' The property is named type, so its element is "type"; like the others, the name must
        ''' stay as spelled to match the service's element.
        ''' </summary>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property type() As String
            Get
                Return Me.typeField
            End Get
            Set
                Me.typeField = value
            End Set
        End Property
        
        ''' <summary>
        ''' webspace is a single string per package; it carries no structure here.
        ''' </summary>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property webspace() As String
            Get
                Return Me.webspaceField
            End Get
            Set
                Me.webspaceField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="java:webservices.types"),  _
     System.Xml.Serialization.SoapIncludeAttribute(GetType(AccountInfo)),  _
     System.Xml.Serialization.SoapIncludeAttribute(GetType(AccountProvSystemInfo)),  _
     System.Xml.Serialization.SoapIncludeAttribute(GetType(ActivateKeyInfo)),  _
     System.Xml.Serialization.SoapIncludeAttribute(GetType(ActivateModemInfo)),  _
     System.Xml.Serialization.SoapIncludeAttribute(GetType(AuthenticateInfo)),  _
     System.Xml.Serialization.SoapIncludeAttribute(GetType(CreatePackageInfo)),  _
     System.Xml.Serialization.SoapIncludeAttribute(GetType(ModemPropertyInfo)),  _
     System.Xml.Serialization.SoapIncludeAttribute(GetType(CustomerDetailInfo)),  _
     System.Xml.Serialization.SoapIncludeAttribute(GetType(CustomerLogInfo)),  _
     System.Xml.Serialization.SoapIncludeAttribute(GetType(CustomerSearchList)),  _
     System.Xml.Serialization.SoapIncludeAttribute(GetType(CustomerSummaryInfo)),  _
     System.Xml.Serialization.SoapIncludeAttribute(GetType(EmailFamilyInfo)),  _
     System.Xml.Serialization.SoapIncludeAttribute(GetType(EmailPropertyInfo)),  _
     System.Xml.Serialization.SoapIncludeAttribute(GetType(EpayLinkInfo)),  _
     System.Xml.Serialization.SoapIncludeAttribute(GetType(SigmaSubInfo)),  _
     System.Xml.Serialization.SoapIncludeAttribute(GetType(OpenWaveInfo)),  _
     System.Xml.Serialization.SoapIncludeAttribute(GetType(RDUInfo)),  _
     System.Xml.Serialization.SoapIncludeAttribute(GetType(SecurityQuestionInfo)),  _
     System.Xml.Serialization.SoapIncludeAttribute(GetType(VoipInfo)),  _
     System.Xml.Serialization.SoapIncludeAttribute(GetType(SigmaSubInfoWithVoice)),  _
     System.Xml.Serialization.SoapIncludeAttribute(GetType(WebspaceCleanupInfo)),  _
     System.Xml.Serialization.SoapIncludeAttribute(GetType(AccountDetailInfo))>  _
    Partial Public Class WSResult
        
        ''' <summary>
        ''' WSResult is the base of the fourteen result classes in this namespace. Its SoapInclude
        ''' list tells XmlSerializer which derived types to expect where a value is declared as
        ''' WSResult, so an object of any listed type can be written or read in that place. A new
        ''' derived result type needs an entry in this list as well, or the serializer rejects it in
        ''' that position.
        ''' </summary>
        Private errorCodesField As String
        
        ''' <summary>
        ''' errorCodes is one string, not a list; this class does no splitting or parsing of it, so
        ''' callers get the sender's text as is.
        ''' </summary>
        Private errorTextField As String
        
        ''' <summary>
        ''' errorText travels alongside errorCodes and is independent of it: either, both or neither
        ''' may be Nothing.
        ''' </summary>
        Private statusField As String
        
        ''' <summary>
        ''' These three elements are written for every derived class too, because XmlSerializer
        ''' includes inherited public properties when it serializes a subclass.
        ''' </summary>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property errorCodes() As String
            Get
                Return Me.errorCodesField
            End Get
            Set
                Me.errorCodesField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property errorText() As String
            Get
                Return Me.errorTextField
            End Get
            Set
                Me.errorTextField = value
            End Set
        End Property
        
        ''' <summary>
        ''' status is text rather than an enumeration, so checking an outcome means comparing
        ''' strings, and those comparisons must match the sender's exact spelling and case under
        ''' ordinary string equality.
        ''' </summary>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property status() As String
            Get
                Return Me.statusField
            End Get
            Set
                Me.statusField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="java:webservices.types")>  _
    Partial Public Class WebspaceCleanupInfo
        Inherits WSResult
        
        ''' <summary>
        ''' WebspaceCleanupInfo adds six strings to the inherited result fields, so one message
        ''' reports both the outcome (status, errorCodes, errorText) and per-component details such
        ''' as apacheStatus and ipsStatus.
        ''' </summary>
        Private apacheStatusField As String
        
        ''' <summary>
        ''' domain, provisioningId and userName reuse names found on EmailInfo, but the classes
        ''' share no base type apart from WSResult's, so data is copied between them one property at
        ''' a time.
        ''' </summary>
        Private domainField As String
        
        ''' <summary>
        ''' ips and ipsStatus are separate strings: the class does not tie one to the other, so
        ''' reading ipsStatus alone says nothing about whether ips was filled in.
        ''' </summary>
        Private ipsField As String
        
        Private ipsStatusField As String
        
        Private provisioningIdField As String
        
        Private userNameField As String
        
        ''' <summary>
        ''' apacheStatus is free text with no fixed set of values enforced here.
        ''' </summary>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property apacheStatus() As String
            Get
                Return Me.apacheStatusField
            End Get
            Set
                Me.apacheStatusField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property domain() As String
            Get
                Return Me.domainField
            End Get
            Set
                Me.domainField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property ips() As String
            Get
                Return Me.ipsField
            End Get
            Set
                Me.ipsField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property ipsStatus() As String
            Get
                Return Me.ipsStatusField
            End Get
            Set
                Me.ipsStatusField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property provisioningId() As String
            Get
                Return Me.provisioningIdField
            End Get
            Set
                Me.provisioningIdField = value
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
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="java:webservices.types")>  _
    Partial Public Class VoipInfo
        Inherits WSResult
        
        ''' <summary>
        ''' VoipInfo holds two ModemDetailInfo references plus the inherited result fields. Either
        ''' reference may be Nothing on its own, since each element is nullable, so code that reads
        ''' members of baccVoip or ipsVoip must test it first.
        ''' </summary>
        Private baccVoipField As ModemDetailInfo
        
        Private ipsVoipField As ModemDetailInfo
        
        ''' <summary>
        ''' Element names are "baccVoip" and "ipsVoip"; ModemPropertyInfo holds the same type under
        ''' different names, so the two classes are not interchangeable in a message.
        ''' </summary>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property baccVoip() As ModemDetailInfo
            Get
                Return Me.baccVoipField
            End Get
            Set
                Me.baccVoipField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property ipsVoip() As ModemDetailInfo
            Get
                Return Me.ipsVoipField
            End Get
            Set
                Me.ipsVoipField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="java:webservices.types")>  _
    Partial Public Class SigmaSubInfoWithVoice
        Inherits WSResult
        
        ''' <summary>
        ''' SigmaSubInfoWithVoice repeats all six string fields of SigmaSubInfo and adds voiceLines,
        ''' but it inherits WSResult directly rather than SigmaSubInfo. An object of this class
        ''' therefore cannot be passed where a SigmaSubInfo is expected, and a field added to one
        ''' class has to be added to the other by hand if the two are to stay the same shape.
        ''' </summary>
        Private isEmtaAddedField As String
        
        ''' <summary>
        ''' isSubCreated, like isEmtaAdded, is a string and not a Boolean, so code that tests it
        ''' compares text and must decide how to treat Nothing, empty or unexpected values.
        ''' </summary>
        Private isSubCreatedField As String
        
        ''' <summary>
        ''' sampsubkey and the three smpemta... keys are opaque strings here; they are stored and
        ''' serialized without any checking.
        ''' </summary>
        Private sampsubkeyField As String
        
        Private smpemtacmhsdaccesskeyField As String
        
        Private smpemtacomposedkeyField As String
        
        Private smpemtapcvoipaccesskeyField As String
        
        ''' <summary>
        ''' voiceLines is the only member that SigmaSubInfo lacks; it is an array of VoiceLine, kept
        ''' by reference, and Nothing is sent as a nil element.
        ''' </summary>
        Private voiceLinesField() As VoiceLine
        
        ''' <summary>
        ''' Element names keep the exact property spellings, including the mixed-case "isEmtaAdded",
        ''' so these must stay identical to the matching properties in SigmaSubInfo for the two
        ''' messages to share field names.
        ''' </summary>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property isEmtaAdded() As String
            Get
                Return Me.isEmtaAddedField
            End Get
            Set
                Me.isEmtaAddedField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property isSubCreated() As String
            Get
                Return Me.isSubCreatedField
            End Get
            Set
                Me.isSubCreatedField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property sampsubkey() As String
            Get
                Return Me.sampsubkeyField
            End Get
            Set
                Me.sampsubkeyField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property smpemtacmhsdaccesskey() As String
            Get
                Return Me.smpemtacmhsdaccesskeyField
            End Get
            Set
                Me.smpemtacmhsdaccesskeyField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property smpemtacomposedkey() As String
            Get
                Return Me.smpemtacomposedkeyField
            End Get
            Set
                Me.smpemtacomposedkeyField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property smpemtapcvoipaccesskey() As String
            Get
                Return Me.smpemtapcvoipaccesskeyField
            End Get
            Set
                Me.smpemtapcvoipaccesskeyField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Because this property is nullable, a response with no voice lines may arrive as Nothing
        ''' rather than as an empty array; callers that loop over it should handle both.
        ''' </summary>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property voiceLines() As VoiceLine()
            Get
                Return Me.voiceLinesField
            End Get
            Set
                Me.voiceLinesField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="java:webservices.types")>  _
    Partial Public Class SigmaSubInfo
        Inherits WSResult
        
        ''' <summary>
        ''' SigmaSubInfo carries the same six strings as SigmaSubInfoWithVoice with no voice lines.
        ''' Both are listed in WSResult's SoapInclude list, so a value declared as WSResult can be
        ''' either one, and callers tell them apart by type.
        ''' </summary>
        Private isEmtaAddedField As String
        
        ''' <summary>
        ''' isSubCreated is text, so a value of "true" and a value of "TRUE" are different strings
        ''' unless the caller compares them ignoring case.
        ''' </summary>
        Private isSubCreatedField As String
        
        Private sampsubkeyField As String
        
        Private smpemtacmhsdaccesskeyField As String
        
        Private smpemtacomposedkeyField As String
        
        Private smpemtapcvoipaccesskeyField As String
        
        ''' <summary>
        ''' isEmtaAdded is stored as text, just like its counterpart in SigmaSubInfoWithVoice.
        ''' </summary>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property isEmtaAdded() As String
            Get
                Return Me.isEmtaAddedField
            End Get
            Set
                Me.isEmtaAddedField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property isSubCreated() As String
            Get
                Return Me.isSubCreatedField
            End Get
            Set
                Me.isSubCreatedField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property sampsubkey() As String
            Get
                Return Me.sampsubkeyField
            End Get
            Set
                Me.sampsubkeyField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property smpemtacmhsdaccesskey() As String
            Get
                Return Me.smpemtacmhsdaccesskeyField
            End Get
            Set
                Me.smpemtacmhsdaccesskeyField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property smpemtacomposedkey() As String
            Get
                Return Me.smpemtacomposedkeyField
            End Get
            Set
                Me.smpemtacomposedkeyField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property smpemtapcvoipaccesskey() As String
            Get
                Return Me.smpemtapcvoipaccesskeyField
            End Get
            Set
                Me.smpemtapcvoipaccesskeyField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="java:webservices.types")>  _
    Partial Public Class SecurityQuestionInfo
        Inherits WSResult
        
        ''' <summary>
        ''' SecurityQuestionInfo returns the questions as a string array whose order is kept exactly
        ''' as serialized; no sorting or removal of duplicates happens here.
        ''' </summary>
        Private securityQuestionArrayField() As String
        
        ''' <summary>
        ''' A missing list comes back as Nothing, while a list with zero questions comes back as a
        ''' zero-length array; code that counts questions must handle both.
        ''' </summary>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property securityQuestionArray() As String()
            Get
                Return Me.securityQuestionArrayField
            End Get
            Set
                Me.securityQuestionArrayField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="java:webservices.types")>  _
    Partial Public Class RDUInfo
        Inherits WSResult
        
        ''' <summary>
        ''' RDUInfo adds two strings to the inherited result fields. deviceType is free text, with
        ''' no fixed set of values enforced here.
        ''' </summary>
        Private deviceTypeField As String
        
        ''' <summary>
        ''' provisioned is a string rather than a Boolean, so its values reach the caller as text
        ''' and must be interpreted there.
        ''' </summary>
        Private provisionedField As String
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property deviceType() As String
            Get
                Return Me.deviceTypeField
            End Get
            Set
                Me.deviceTypeField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property provisioned() As String
            Get
                Return Me.provisionedField
            End Get
            Set
                Me.provisionedField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="java:webservices.types")>  _
    Partial Public Class OpenWaveInfo
        Inherits WSResult
        
        ''' <summary>
        ''' OpenWaveInfo returns an unstructured array of strings; any name/value structure inside
        ''' each entry is not parsed by this class.
        ''' </summary>
        Private attributesField() As String
        
        ''' <summary>
        ''' The array is handed back by reference, so a caller that edits an entry changes this
        ''' object's state as well.
        ''' </summary>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property attributes() As String()
            Get
                Return Me.attributesField
            End Get
            Set
                Me.attributesField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="java:webservices.types")>  _
    Partial Public Class ModemPropertyInfo
        Inherits WSResult
        
        ''' <summary>
        ''' ModemPropertyInfo has the same shape as VoipInfo, two ModemDetailInfo references, but
        ''' under the element names "baccModemDetail" and "ipsModemDetail"; either may be Nothing.
        ''' </summary>
        Private baccModemDetailField As ModemDetailInfo
        
        Private ipsModemDetailField As ModemDetailInfo
        
        ''' <summary>
        ''' Changing these property names would change the element names and break matching with the
        ''' service's messages, as for every property in this namespace.
        ''' </summary>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property baccModemDetail() As ModemDetailInfo
            Get
                Return Me.baccModemDetailField
            End Get
            Set
                Me.baccModemDetailField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property ipsModemDetail() As ModemDetailInfo
            Get
                Return Me.ipsModemDetailField
            End Get
            Set
                Me.ipsModemDetailField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="java:webservices.types")>  _
    Partial Public Class EpayLinkInfo
        Inherits WSResult
        
        ''' <summary>
        ''' EpayLinkInfo adds five strings to the inherited result fields. The property is spelled
        ''' URL in capitals, so its element is "URL"; its backing field is uRLField, which Visual
        ''' Basic pairs with it regardless of case.
        ''' </summary>
        Private uRLField As String
        
        ''' <summary>
        ''' billingSys is free text, passed through unchanged.
        ''' </summary>
        Private billingSysField As String
        
        ''' <summary>
        ''' d, k and s each follow the same pattern as the other members: a private string field
        ''' exposed as a nullable element, serialized under that exact one-letter name.
        ''' </summary>
        Private dField As String
        
        Private kField As String
        
        Private sField As String
        
        ''' <summary>
        ''' The URL is held as a string, not a Uri, so it is never parsed or validated here; a
        ''' malformed value passes through untouched.
        ''' </summary>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property URL() As String
            Get
                Return Me.uRLField
            End Get
            Set
                Me.uRLField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property billingSys() As String
            Get
                Return Me.billingSysField
            End Get
            Set
                Me.billingSysField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property d() As String
            Get
                Return Me.dField
            End Get
            Set
                Me.dField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property k() As String
            Get
                Return Me.kField
            End Get
            Set
                Me.kField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property s() As String
            Get
                Return Me.sField
            End Get
            Set
                Me.sField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="java:webservices.types")>  _
    Partial Public Class EmailPropertyInfo
        Inherits WSResult
        
        ''' <summary>
        ''' EmailPropertyInfo carries two independent EmailInfo arrays; the class does not merge
        ''' them, match entries between them or require them to be the same length.
        ''' </summary>
        Private ipsEmailsField() As EmailInfo
        
        Private owEmailsField() As EmailInfo
        
        ''' <summary>
        ''' Either array may be Nothing while the other is filled, since each is a separate nullable
        ''' element.
        ''' </summary>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property ipsEmails() As EmailInfo()
            Get
                Return Me.ipsEmailsField
            End Get
            Set
                Me.ipsEmailsField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property owEmails() As EmailInfo()
            Get
                Return Me.owEmailsField
            End Get
            Set
                Me.owEmailsField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="java:webservices.types")>  _
    Partial Public Class EmailFamilyInfo
        Inherits WSResult
        
        ''' <summary>
        ''' EmailFamilyInfo can carry a three-level tree: the result holds PackageInfo objects in
        ''' families, and each package holds EmailInfo objects in emails. For example, two packages
        ''' with three mailboxes each put six EmailInfo objects in one message, and any level may be
        ''' Nothing.
        ''' </summary>
        Private accountIdField As String
        
        ''' <summary>
        ''' csrLogin and csrPassword are ordinary string properties and are serialized like every
        ''' other element of this class.
        ''' </summary>
        Private csrLoginField As String
        
        Private csrPasswordField As String
        
        ''' <summary>
        ''' families is kept by reference, like the other arrays; its element type PackageInfo does
        ''' not derive from WSResult, so individual packages carry no status or error elements of
        ''' their own.
        ''' </summary>
        Private familiesField() As PackageInfo
        
        Private userNameField As String
        
        ''' <summary>
        ''' accountId and userName are separate strings; nothing here checks that they belong
        ''' together.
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
        Public Property families() As PackageInfo()
            Get
                Return Me.familiesField
            End Get
            Set
                Me.familiesField = value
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
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="java:webservices.types")>  _
    Partial Public Class CustomerSummaryInfo
        Inherits WSResult
        
        ''' <summary>
        ''' CustomerSummaryInfo holds ten strings that are also present, with the same names, on
        ''' CustomerDetailInfo. The classes are not base and derived, so converting one to the other
        ''' means copying property by property. CustomerDetailInfo adds company, contactEmail,
        ''' hohStatus, secretCode and secretHint.
        ''' </summary>
        Private accountNumberField As String
        
        Private accountTypeField As String
        
        ''' <summary>
        ''' address1 and address2 are kept apart, and either may be Nothing; nothing here joins them
        ''' into one line.
        ''' </summary>
        Private address1Field As String
        
        Private address2Field As String
        
        Private cityField As String
        
        Private firstNameField As String
        
        Private lastNameField As String
        
        ''' <summary>
        ''' phoneNumber is text, so formatting characters and leading zeros stay exactly as sent.
        ''' </summary>
        Private phoneNumberField As String
        
        Private stateField As String
        
        ''' <summary>
        ''' zipCode is a string, so a value such as "01234" stays "01234"; held as an Integer it
        ''' would become 1234 and lose its leading zero.
        ''' </summary>
        Private zipCodeField As String
        
        ''' <summary>
        ''' Element names match the property names, so these must keep the same spelling as the
        ''' matching properties in CustomerDetailInfo to carry the same data under the same names.
        ''' </summary>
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
        Public Property accountType() As String
            Get
                Return Me.accountTypeField
            End Get
            Set
                Me.accountTypeField = value
            End Set
        End Property
        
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
        Public Property firstName() As String
            Get
                Return Me.firstNameField
            End Get
            Set
                Me.firstNameField = value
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
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="java:webservices.types")>  _
    Partial Public Class CustomerSearchList
        Inherits WSResult
        
        ''' <summary>
        ''' CustomerSearchList wraps an array of CustomerDetailInfo. Each item is itself a WSResult,
        ''' so every match carries its own status and error elements in addition to the list's own.
        ''' </summary>
        Private customerDetailInfoArrayField() As CustomerDetailInfo
        
        ''' <summary>
        ''' No matches may arrive as Nothing or as a zero-length array depending on what the sender
        ''' writes, so callers should treat both as empty.
        ''' </summary>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property customerDetailInfoArray() As CustomerDetailInfo()
            Get
                Return Me.customerDetailInfoArrayField
            End Get
            Set
                Me.customerDetailInfoArrayField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="java:webservices.types"),  _
     System.Xml.Serialization.SoapIncludeAttribute(GetType(AccountDetailInfo))>  _
    Partial Public Class CustomerDetailInfo
        Inherits WSResult
        
        ''' <summary>
        ''' CustomerDetailInfo's own SoapInclude entry registers AccountDetailInfo with the
        ''' serializer wherever a value is declared as CustomerDetailInfo, for example the items of
        ''' CustomerSearchList.customerDetailInfoArray. WSResult lists the same type for places
        ''' declared as WSResult.
        ''' </summary>
        Private accountNumberField As String
        
        Private accountTypeField As String
        
        Private address1Field As String
        
        Private address2Field As String
        
        Private cityField As String
        
        ''' <summary>
        ''' company and contactEmail exist only on this class and not on CustomerSummaryInfo, so
        ''' they are lost when details are copied into a summary.
        ''' </summary>
        Private companyField As String
        
        Private contactEmailField As String
        
        Private firstNameField As String
        
        ''' <summary>
        ''' This field backs the element "hohStatus", which differs only in case from EmailInfo's
        ''' "HOHStatus"; because XML matching is case-sensitive, the two spellings must each stay as
        ''' they are.
        ''' </summary>
        Private hohStatusField As String
        
        Private lastNameField As String
        
        Private phoneNumberField As String
        
        ''' <summary>
        ''' secretCode and secretHint are plain strings with no processing here and are serialized
        ''' like the other elements.
        ''' </summary>
        Private secretCodeField As String
        
        Private secretHintField As String
        
        Private stateField As String
        
        ''' <summary>
        ''' zipCode keeps leading zeros for the same reason as in CustomerSummaryInfo: it is stored
        ''' as text.
        ''' </summary>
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
        Public Property accountType() As String
            Get
                Return Me.accountTypeField
            End Get
            Set
                Me.accountTypeField = value
            End Set
        End Property
        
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
        Public Property company() As String
            Get
                Return Me.companyField
            End Get
            Set
                Me.companyField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property contactEmail() As String
            Get
                Return Me.contactEmailField
            End Get
            Set
                Me.contactEmailField = value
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
        Public Property hohStatus() As String
            Get
                Return Me.hohStatusField
            End Get
            Set
                Me.hohStatusField = value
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
        Public Property phoneNumber() As String
            Get
                Return Me.phoneNumberField
            End Get
            Set
                Me.phoneNumberField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property secretCode() As String
            Get
                Return Me.secretCodeField
            End Get
            Set
                Me.secretCodeField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property secretHint() As String
            Get
                Return Me.secretHintField
            End Get
            Set
                Me.secretHintField = value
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
        ''' Like every property in this class, zipCode is nullable, so a missing value is sent as a
        ''' nil element instead of being left out.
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
End Namespace
