' Defines data classes that XmlSerializer can read and write for the results of account, e-mail,
' security-key, billing-link, statement, account-list and serviceability calls. Every response
' class derives from ProviderResults, which adds an exception flag, message, stack trace and
' friendly-message string. The XmlInclude list on ProviderResults lets XmlSerializer handle a
' derived response wherever the base type is declared. The responses nest helper types:
' PackageInfo holds EmailInfo items and a SecurityKeyArray, and Result holds ResultExceptionInfo
' and two status-message arrays. Each property is a plain get/set over a private field with no
' checks, so element names, nesting and defaults come only from property names and types, and
' Option Strict On rejects any edit that relies on implicit narrowing or late binding.
Option Strict On
Option Explicit On


Namespace ConfigProvider
    
    ''' <summary>
    ''' Namespace is in brackets because it is a Visual Basic keyword. The attribute puts this type
    ''' in the same XML namespace as every other class here, so changing it on one class alone would
    ''' stop that type matching documents the others still match. DebuggerStepThroughAttribute makes
    ''' the debugger step over these accessors. SerializableAttribute also allows runtime
    ''' serialization of the private fields. No constructor is declared, so XmlSerializer uses the
    ''' implicit public parameterless one; adding a constructor with parameters and no parameterless
    ''' one would break deserialization.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class GetMSSecurityQAForAccountResponse
        Inherits ProviderResults
        
        ''' <summary>
        ''' Carries twelve account values on top of the inherited ProviderResults members.
        ''' GetMSContactEmailAddressResponse and GetMSSecurityKeysResponse have the same member
        ''' names, types and order, but they are distinct types, so the runtime type alone tells
        ''' which call produced a given object.
        ''' </summary>
        Private accountIdField As String
        
        Private csrLoginField As String
        
        ''' <summary>
        ''' Only the public property name reaches the XML, because XmlSerializer ignores private
        ''' fields; renaming this field changes nothing on the wire, but renaming csrPassword does.
        ''' </summary>
        Private csrPasswordField As String
        
        ''' <summary>
        ''' Stays Nothing when the element is absent, so callers must test for Nothing before
        ''' reading Length. An empty array, written as an element with no string children, is a
        ''' different state from a missing one.
        ''' </summary>
        Private emailArrayField() As String
        
        Private modemArrayField() As String
        
        ''' <summary>
        ''' Each PackageInfo nests its own mailboxes, key holder and e-mail limit, so one response
        ''' can describe several packages, each with separate limits.
        ''' </summary>
        Private packageArrayField() As PackageInfo
        
        ''' <summary>
        ''' The element name is exactly preferedEmailId as spelled here; a document using any other
        ''' spelling leaves this field Nothing.
        ''' </summary>
        Private preferedEmailIdField As String
        
        Private securityAnswerField As String
        
        ''' <summary>
        ''' A flat String array, unlike PackageInfo.securityKeysArray, which is a SecurityKeyArray
        ''' object that also carries MaxKeysAllowed. Nothing in these classes keeps the two in step.
        ''' </summary>
        Private securityKeyArrayField() As String
        
        Private securityQuestionField As String
        
        ''' <summary>
        ''' A String, not an enumeration, so any text the service sends is accepted unchanged and no
        ''' value is validated here.
        ''' </summary>
        Private typeField As String
        
        Private userNameField As String
        
        '''<remarks/>
        Public Property accountId() As String
            Get
                ' Returns whatever was last assigned or deserialized, including Nothing; no
                ' trimming, defaulting or conversion is applied.
                Return Me.accountIdField
            End Get
            Set
                ' The setter stores the value as given, so an empty string and Nothing stay
                ' distinct. XmlSerializer omits the element for Nothing but writes an empty
                ' element for an empty string.
                Me.accountIdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property csrLogin() As String
            Get
                Return Me.csrLoginField
            End Get
            Set
                Me.csrLoginField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property csrPassword() As String
            Get
                Return Me.csrPasswordField
            End Get
            Set
                Me.csrPasswordField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property emailArray() As String()
            Get
                ' Hands back the stored array itself, not a copy, so a caller who changes an
                ' element changes this response and any later serialized output.
                Return Me.emailArrayField
            End Get
            Set
                ' Keeps the caller's array reference; later changes the caller makes to that array
                ' show up here too.
                Me.emailArrayField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property modemArray() As String()
            Get
                Return Me.modemArrayField
            End Get
            Set
                Me.modemArrayField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property packageArray() As PackageInfo()
            Get
                ' PackageInfo is a class, so this array holds references, and an element may
                ' itself be Nothing; loops over it should check each item.
                Return Me.packageArrayField
            End Get
            Set
                Me.packageArrayField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property preferedEmailId() As String
            Get
                Return Me.preferedEmailIdField
            End Get
            Set
                Me.preferedEmailIdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property securityAnswer() As String
            Get
                ' Returned as plain text exactly as received; no comparison or normalisation
                ' happens in this class.
                Return Me.securityAnswerField
            End Get
            Set
                Me.securityAnswerField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property securityKeyArray() As String()
            Get
                Return Me.securityKeyArrayField
            End Get
            Set
                Me.securityKeyArrayField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property securityQuestion() As String
            Get
                Return Me.securityQuestionField
            End Get
            Set
                Me.securityQuestionField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property type() As String
            Get
                ' The lowercase name is also the XML element name. Renaming it to Type would
                ' compile the same, since Visual Basic ignores case, but XmlSerializer would then
                ' read and write a different element, because XML names are case sensitive.
                Return Me.typeField
            End Get
            Set
                Me.typeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property userName() As String
            Get
                Return Me.userNameField
            End Get
            Set
                Me.userNameField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class GetMSContactEmailAddressResponse
        Inherits ProviderResults
        
        ''' <summary>
        ''' Same twelve members in the same order as GetMSSecurityQAForAccountResponse, so the two
        ''' serialize to identical element sequences and differ only in their type name.
        ''' </summary>
        Private accountIdField As String
        
        Private csrLoginField As String
        
        Private csrPasswordField As String
        
        ''' <summary>
        ''' Absent element means Nothing, not an empty array; check before iterating.
        ''' </summary>
        Private emailArrayField() As String
        
        Private modemArrayField() As String
        
        ''' <summary>
        ''' Array of PackageInfo references shared with whoever assigned it; the setter does not
        ''' copy it.
        ''' </summary>
        Private packageArrayField() As PackageInfo
        
        Private preferedEmailIdField As String
        
        Private securityAnswerField As String
        
        ''' <summary>
        ''' Serialized as a wrapper element holding one string child per key, in array order.
        ''' </summary>
        Private securityKeyArrayField() As String
        
        Private securityQuestionField As String
        
        Private typeField As String
        
        Private userNameField As String
        
        '''<remarks/>
        Public Property accountId() As String
            Get
                ' Every accessor in this class is a direct pass-through, so the values seen here
                ' are exactly those deserialized or last assigned.
                Return Me.accountIdField
            End Get
            Set
                Me.accountIdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property csrLogin() As String
            Get
                Return Me.csrLoginField
            End Get
            Set
                Me.csrLoginField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property csrPassword() As String
            Get
                Return Me.csrPasswordField
            End Get
            Set
                Me.csrPasswordField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property emailArray() As String()
            Get
                ' The caller receives the live array, so sorting or editing it in place alters
                ' this object.
                Return Me.emailArrayField
            End Get
            Set
                Me.emailArrayField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property modemArray() As String()
            Get
                Return Me.modemArrayField
            End Get
            Set
                Me.modemArrayField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property packageArray() As PackageInfo()
            Get
                Return Me.packageArrayField
            End Get
            Set
                ' Assigning Nothing clears the list, and XmlSerializer then omits the element
                ' entirely.
                Me.packageArrayField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property preferedEmailId() As String
            Get
                Return Me.preferedEmailIdField
            End Get
            Set
                Me.preferedEmailIdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property securityAnswer() As String
            Get
                Return Me.securityAnswerField
            End Get
            Set
                Me.securityAnswerField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property securityKeyArray() As String()
            Get
                Return Me.securityKeyArrayField
            End Get
            Set
                Me.securityKeyArrayField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property securityQuestion() As String
            Get
                Return Me.securityQuestionField
            End Get
            Set
                Me.securityQuestionField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property type() As String
            Get
                Return Me.typeField
            End Get
            Set
                Me.typeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property userName() As String
            Get
                ' Plain stored text; no lookup or validation against the other members happens
                ' here.
                Return Me.userNameField
            End Get
            Set
                Me.userNameField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class GetMSWebspaceSummaryResponse
        Inherits ProviderResults
        
        ''' <summary>
        ''' Holds the same twelve values as the three sibling responses, but declares them in a
        ''' different order and spells csrlogin and csrpassword in lowercase. A mapper that copies
        ''' between these types must handle both differences.
        ''' </summary>
        Private accountIdField As String
        
        Private emailArrayField() As String
        
        ''' <summary>
        ''' XML names are case sensitive, so the element read here is csrlogin, not csrLogin as in
        ''' the sibling classes; a document using the other casing leaves this field Nothing.
        ''' </summary>
        Private csrloginField As String
        
        Private modemArrayField() As String
        
        Private packageArrayField() As PackageInfo
        
        Private preferedEmailIdField As String
        
        Private securityAnswerField As String
        
        Private securityKeyArrayField() As String
        
        Private securityQuestionField As String
        
        ''' <summary>
        ''' Declared between securityQuestion and type rather than beside csrlogin, and spelled in
        ''' lowercase, so its element name and position both differ from the sibling classes.
        ''' </summary>
        Private csrpasswordField As String
        
        Private typeField As String
        
        Private userNameField As String
        
        '''<remarks/>
        Public Property accountId() As String
            Get
                Return Me.accountIdField
            End Get
            Set
                Me.accountIdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property emailArray() As String()
            Get
                Return Me.emailArrayField
            End Get
            Set
                Me.emailArrayField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property csrlogin() As String
            Get
                ' Visual Basic resolves csrLogin and csrlogin to this same property, so code
                ' compiles with either casing. The XML element name, however, keeps the lowercase
                ' spelling declared here.
                Return Me.csrloginField
            End Get
            Set
                Me.csrloginField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property modemArray() As String()
            Get
                Return Me.modemArrayField
            End Get
            Set
                Me.modemArrayField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property packageArray() As PackageInfo()
            Get
                Return Me.packageArrayField
            End Get
            Set
                Me.packageArrayField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property preferedEmailId() As String
            Get
                Return Me.preferedEmailIdField
            End Get
            Set
                Me.preferedEmailIdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property securityAnswer() As String
            Get
                Return Me.securityAnswerField
            End Get
            Set
                Me.securityAnswerField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property securityKeyArray() As String()
            Get
                Return Me.securityKeyArrayField
            End Get
            Set
                Me.securityKeyArrayField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property securityQuestion() As String
            Get
                Return Me.securityQuestionField
            End Get
            Set
                Me.securityQuestionField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property csrpassword() As String
            Get
                ' Same case rule as csrlogin: code may write csrPassword, but the serialized
                ' element is csrpassword.
                Return Me.csrpasswordField
            End Get
            Set
                Me.csrpasswordField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property type() As String
            Get
                ' A plain String; no value is checked against a list of allowed types.
                Return Me.typeField
            End Get
            Set
                Me.typeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property userName() As String
            Get
                Return Me.userNameField
            End Get
            Set
                Me.userNameField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class GetEmailAddressListForLoginResponse
        Inherits ProviderResults
        
        ''' <summary>
        ''' Five members. Its PackageInfo list is named families rather than packageArray, so it
        ''' reads a differently named element than the other account responses, and it has no
        ''' e-mail, modem, key or security-question members.
        ''' </summary>
        Private accountIdField As String
        
        Private csrLoginField As String
        
        Private csrPasswordField As String
        
        ''' <summary>
        ''' Element name families; a document that uses packageArray here leaves this field Nothing.
        ''' </summary>
        Private familiesField() As PackageInfo
        
        Private userNameField As String
        
        '''<remarks/>
        Public Property accountId() As String
            Get
                ' Direct pass-through of the stored text; Nothing when the element was absent.
                Return Me.accountIdField
            End Get
            Set
                Me.accountIdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property csrLogin() As String
            Get
                Return Me.csrLoginField
            End Get
            Set
                Me.csrLoginField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property csrPassword() As String
            Get
                Return Me.csrPasswordField
            End Get
            Set
                Me.csrPasswordField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property families() As PackageInfo()
            Get
                ' Returns the stored array reference itself; callers that need an independent list
                ' must copy it.
                Return Me.familiesField
            End Get
            Set
                ' Stores the reference as given; assigning an empty array writes an empty families
                ' element, while Nothing omits it.
                Me.familiesField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property userName() As String
            Get
                Return Me.userNameField
            End Get
            Set
                Me.userNameField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class GetMSSecurityKeysResponse
        Inherits ProviderResults
        
        ''' <summary>
        ''' Same twelve members in the same order as GetMSSecurityQAForAccountResponse and
        ''' GetMSContactEmailAddressResponse, so an object of any of the three could be copied
        ''' member by member into another.
        ''' </summary>
        Private accountIdField As String
        
        Private csrLoginField As String
        
        Private csrPasswordField As String
        
        Private emailArrayField() As String
        
        Private modemArrayField() As String
        
        ''' <summary>
        ''' Each package here also carries a SecurityKeyArray, so keys can appear both in
        ''' securityKeyArray and inside each package; these classes do not reconcile the two.
        ''' </summary>
        Private packageArrayField() As PackageInfo
        
        Private preferedEmailIdField As String
        
        Private securityAnswerField As String
        
        ''' <summary>
        ''' Flat list of key strings. Its length is not compared with any MaxKeysAllowed value.
        ''' </summary>
        Private securityKeyArrayField() As String
        
        Private securityQuestionField As String
        
        Private typeField As String
        
        Private userNameField As String
        
        '''<remarks/>
        Public Property accountId() As String
            Get
                Return Me.accountIdField
            End Get
            Set
                Me.accountIdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property csrLogin() As String
            Get
                Return Me.csrLoginField
            End Get
            Set
                Me.csrLoginField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property csrPassword() As String
            Get
                Return Me.csrPasswordField
            End Get
            Set
                Me.csrPasswordField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property emailArray() As String()
            Get
                ' Live array reference; no defensive copy is made.
                Return Me.emailArrayField
            End Get
            Set
                Me.emailArrayField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property modemArray() As String()
            Get
                Return Me.modemArrayField
            End Get
            Set
                Me.modemArrayField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property packageArray() As PackageInfo()
            Get
                Return Me.packageArrayField
            End Get
            Set
                Me.packageArrayField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property preferedEmailId() As String
            Get
                Return Me.preferedEmailIdField
            End Get
            Set
                Me.preferedEmailIdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property securityAnswer() As String
            Get
                Return Me.securityAnswerField
            End Get
            Set
                Me.securityAnswerField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property securityKeyArray() As String()
            Get
                ' Returns Nothing when the element was missing, so code reading Length must guard
                ' first.
                Return Me.securityKeyArrayField
            End Get
            Set
                Me.securityKeyArrayField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property securityQuestion() As String
            Get
                Return Me.securityQuestionField
            End Get
            Set
                Me.securityQuestionField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property type() As String
            Get
                Return Me.typeField
            End Get
            Set
                Me.typeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property userName() As String
            Get
                Return Me.userNameField
            End Get
            Set
                Me.userNameField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class GetMSBillingSystemLinkResponse
        Inherits ProviderResults
        
        ''' <summary>
        ''' Five string members and no arrays or value types, so any element the service omits
        ''' simply leaves its property Nothing.
        ''' </summary>
        Private billingSysField As String
        
        ''' <summary>
        ''' The property is URL, so the element is URL in capitals, even though the field name
        ''' starts with a lowercase u.
        ''' </summary>
        Private uRLField As String
        
        ''' <summary>
        ''' The single-letter property d maps to an element named d; its text is passed through as a
        ''' String with no parsing.
        ''' </summary>
        Private dField As String
        
        ''' <summary>
        ''' Element named s, stored and returned as an unparsed String.
        ''' </summary>
        Private sField As String
        
        ''' <summary>
        ''' Element named k, stored and returned as an unparsed String.
        ''' </summary>
        Private kField As String
        
        '''<remarks/>
        Public Property billingSys() As String
            Get
                Return Me.billingSysField
            End Get
            Set
                Me.billingSysField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property URL() As String
            Get
                ' Whatever text arrived is returned as is; nothing here checks that it is a
                ' well-formed URL.
                Return Me.uRLField
            End Get
            Set
                Me.uRLField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property d() As String
            Get
                ' Pass-through of the d element text, or Nothing when it was absent.
                Return Me.dField
            End Get
            Set
                Me.dField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property s() As String
            Get
                Return Me.sField
            End Get
            Set
                Me.sField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property k() As String
            Get
                Return Me.kField
            End Get
            Set
                Me.kField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class GetAccountStatementsAllResponseCSG
        Inherits ProviderResults
        
        ''' <summary>
        ''' Pairs a Result status block with one AccountStatementAllInfo object. The properties
        ''' share the names of their types, which Visual Basic allows; in each As clause the name
        ''' still refers to the type.
        ''' </summary>
        Private resultField As Result
        
        ''' <summary>
        ''' GetAccountStatementsAllResponseICOMS has a property with the same name but typed
        ''' AccountStatementAllResult. The element name is the same in both, so the declared
        ''' response class decides which shape is read.
        ''' </summary>
        Private accountStatementAllInfoField As AccountStatementAllInfo
        
        '''<remarks/>
        Public Property Result() As Result
            Get
                ' Nothing when the service omitted the Result element, so callers must check it
                ' before reading ReturnCode or the status-message arrays.
                Return Me.resultField
            End Get
            Set
                Me.resultField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property AccountStatementAllInfo() As AccountStatementAllInfo
            Get
                ' Returns the single nested object, not a collection; Nothing when absent.
                Return Me.accountStatementAllInfoField
            End Get
            Set
                Me.accountStatementAllInfoField = value
            End Set
        End Property
    End Class
    
    '''Summary of CsgStatusMessage.
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class CsgStatusMessage

        ''' <summary>
        ''' A Code and Message pair. It does not derive from ProviderResults, so it has no exception
        ''' fields of its own; here it appears inside Result.StatusMessages.
        ''' </summary>
        Private codeField As String

        Private messageField As String

        '''<remarks/>
        Public Property Code() As String
            Get
                ' Code is text, so values such as 007 and 7 stay distinct and are compared as
                ' strings, not numbers.
                Return Me.codeField
            End Get
            Set(ByVal value As String)
                Me.codeField = value
            End Set
        End Property

        '''<remarks/>
        Public Property Message() As String
            Get
                Return Me.messageField
            End Get
            Set(ByVal value As String)
                Me.messageField = value
            End Set
        End Property

    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class IcomsStatusMessage

        ''' <summary>
        ''' Same shape as CsgStatusMessage but a distinct type, so an array of one cannot be
        ''' assigned to the other's property without copying each item.
        ''' </summary>
        Private codeField As String

        Private messageField As String

        '''<remarks/>
        Public Property Code() As String
            Get
                Return Me.codeField
            End Get
            Set(ByVal value As String)
                ' Stored unchanged; nothing maps these codes to CsgStatusMessage codes.
                Me.codeField = value
            End Set
        End Property

        '''<remarks/>
        Public Property Message() As String
            Get
                Return Me.messageField
            End Get
            Set(ByVal value As String)
                Me.messageField = value
            End Set
        End Property

    End Class
    
    '''Summary of Result.
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class Result

        ''' <summary>
        ''' Status block used by the statement, account and serviceability responses. ReturnCode,
        ''' ReferenceCode, Type, Description, DateTime, Source and Server describe one outcome, and
        ''' ExceptionInfo and the two status-message arrays add detail; any of the reference-typed
        ''' members may be Nothing.
        ''' </summary>
        Private returnCodeField As ResultReturnCode

        Private referenceCodeField As String

        ''' <summary>
        ''' The property is named Type and is typed ResultType; in its As clause the name refers to
        ''' that type, not to the property.
        ''' </summary>
        Private typeField As ResultType

        Private descriptionField As String

        ''' <summary>
        ''' Date is a value type, so a missing element leaves Date.MinValue rather than Nothing.
        ''' XmlSerializer expects xs:dateTime text here, and other text makes deserialization throw.
        ''' </summary>
        Private dateTimeField As Date

        Private sourceField As String

        Private serverField As String

        ''' <summary>
        ''' Separate from the ProviderResults exception fields on the enclosing response, so one
        ''' response can carry error detail both in the base members and here.
        ''' </summary>
        Private exceptionInfoField As ResultExceptionInfo

        ''' <summary>
        ''' Messages from one source; either array may be Nothing or empty independently of
        ''' StatusMessagesIcoms.
        ''' </summary>
        Private statusMessagesField() As CsgStatusMessage

        ''' <summary>
        ''' The element is StatusMessagesIcoms; it sits beside StatusMessages rather than replacing
        ''' it, and both can be filled in the same Result.
        ''' </summary>
        Private statusMessagesIcomsField() As IcomsStatusMessage

        '''<remarks/>
        Public Property ReturnCode() As ResultReturnCode
            Get
                ' Returns the stored value as deserialized; no mapping or fallback is applied.
                Return Me.returnCodeField
            End Get
            Set(ByVal value As ResultReturnCode)
                Me.returnCodeField = value
            End Set
        End Property

        '''<remarks/>
        Public Property ReferenceCode() As String
            Get
                Return Me.referenceCodeField
            End Get
            Set(ByVal value As String)
                Me.referenceCodeField = value
            End Set
        End Property

        '''<remarks/>
        Public Property Type() As ResultType
            Get
                Return Me.typeField
            End Get
            Set(ByVal value As ResultType)
                Me.typeField = value
            End Set
        End Property

        '''<remarks/>
        Public Property Description() As String
            Get
                Return Me.descriptionField
            End Get
            Set(ByVal value As String)
                Me.descriptionField = value
            End Set
        End Property

        '''<remarks/>
        Public Property DateTime() As Date
            Get
                ' Returns Date.MinValue when no timestamp arrived, since a Date can never be
                ' Nothing.
                Return Me.dateTimeField
            End Get
            Set(ByVal value As Date)
                Me.dateTimeField = value
            End Set
        End Property

        '''<remarks/>
        Public Property Source() As String
            Get
                Return Me.sourceField
            End Get
            Set(ByVal value As String)
                Me.sourceField = value
            End Set
        End Property

        '''<remarks/>
        Public Property Server() As String
            Get
                Return Me.serverField
            End Get
            Set(ByVal value As String)
                Me.serverField = value
            End Set
        End Property

        '''<remarks/>
        Public Property ExceptionInfo() As ResultExceptionInfo
            Get
                ' Nothing unless an ExceptionInfo element was present; check it before reading
                ' Message or StackTrace.
                Return Me.exceptionInfoField
            End Get
            Set(ByVal value As ResultExceptionInfo)
                Me.exceptionInfoField = value
            End Set
        End Property

        '''<remarks/>
        Public Property StatusMessages() As CsgStatusMessage()
            Get
                ' The live array; a caller's edits to its elements change this Result.
                Return Me.statusMessagesField
            End Get
            Set(ByVal value() As CsgStatusMessage)
                Me.statusMessagesField = value
            End Set
        End Property

        '''<remarks/>
        Public Property StatusMessagesIcoms() As IcomsStatusMessage()
            Get
                Return Me.statusMessagesIcomsField
            End Get
            Set(ByVal value() As IcomsStatusMessage)
                Me.statusMessagesIcomsField = value
            End Set
        End Property

    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class ResultExceptionInfo

        ''' <summary>
        ''' Four strings describing an error inside a Result. The property named Type is a String
        ''' here, unlike Result.Type, so the two cannot be compared without conversion.
        ''' </summary>
        Private typeField As String

        Private messageField As String

        Private stackTraceField As String

        ''' <summary>
        ''' Code is text, so a numeric comparison needs explicit parsing by the caller.
        ''' </summary>
        Private codeField As String

        '''<remarks/>
        Public Property Type() As String
            Get
                ' Plain text, returned exactly as received.
                Return Me.typeField
            End Get
            Set(ByVal value As String)
                Me.typeField = value
            End Set
        End Property

        '''<remarks/>
        Public Property Message() As String
            Get
                Return Me.messageField
            End Get
            Set(ByVal value As String)
                Me.messageField = value
            End Set
        End Property

        '''<remarks/>
        Public Property StackTrace() As String
            Get
                ' Returned as a single string exactly as received; line breaks inside it are kept.
                Return Me.stackTraceField
            End Get
            Set(ByVal value As String)
                Me.stackTraceField = value
            End Set
        End Property

        '''<remarks/>
        Public Property Code() As String
            Get
                Return Me.codeField
            End Get
            Set(ByVal value As String)
                Me.codeField = value
            End Set
        End Property

    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class EmailInfo
        
        ''' <summary>
        ''' One mailbox within a PackageInfo, with all five members as Strings. The property is
        ''' HOHStatus, so the element is HOHStatus in capitals even though the field starts with a
        ''' lowercase h.
        ''' </summary>
        Private hOHStatusField As String
        
        ''' <summary>
        ''' Stored separately from userName; nothing here joins the two into a full address.
        ''' </summary>
        Private domainField As String
        
        ''' <summary>
        ''' Compared with nothing else in these classes; PackageInfo has its own provisioningId that
        ''' is not linked to this one.
        ''' </summary>
        Private provisioningIdField As String
        
        Private statusField As String
        
        ''' <summary>
        ''' A mailbox with this element missing reads as Nothing, not an empty string.
        ''' </summary>
        Private userNameField As String
        
        '''<remarks/>
        Public Property HOHStatus() As String
            Get
                Return Me.hOHStatusField
            End Get
            Set
                Me.hOHStatusField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property domain() As String
            Get
                Return Me.domainField
            End Get
            Set
                Me.domainField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property provisioningId() As String
            Get
                Return Me.provisioningIdField
            End Get
            Set
                Me.provisioningIdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property status() As String
            Get
                Return Me.statusField
            End Get
            Set
                Me.statusField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property userName() As String
            Get
                Return Me.userNameField
            End Get
            Set
                Me.userNameField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class SecurityKeyArray
        
        ''' <summary>
        ''' A class, not an array: it wraps KeysArray together with MaxKeysAllowed. Nothing here
        ''' checks that KeysArray.Length stays within MaxKeysAllowed; for example, a limit of 2 with
        ''' three keys deserializes without error. An absent limit reads as 0, the same as an
        ''' explicit zero.
        ''' </summary>
        Private maxKeysAllowedField As Integer
        
        ''' <summary>
        ''' Nothing when no KeysArray element arrived; each key is a string child of that element.
        ''' </summary>
        Private keysArrayField() As String
        
        '''<remarks/>
        Public Property MaxKeysAllowed() As Integer
            Get
                Return Me.maxKeysAllowedField
            End Get
            Set
                ' Accepts any Integer, including negative values; no range check is made.
                Me.maxKeysAllowedField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property KeysArray() As String()
            Get
                Return Me.keysArrayField
            End Get
            Set
                ' Keeps the caller's array reference; no copy or length check is made.
                Me.keysArrayField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class PackageInfo
        
        ''' <summary>
        ''' One package, with description, status, type, webspace and provisioning id as Strings,
        ''' plus its mailboxes, its security-key holder and an e-mail limit. It is the element type
        ''' of packageArray and families in the responses above.
        ''' </summary>
        Private descriptionField As String
        
        ''' <summary>
        ''' MaxEmailsAllowed is not compared with the length of this array; a package with
        ''' MaxEmailsAllowed 3 and five EmailInfo entries reads in unchanged.
        ''' </summary>
        Private emailsField() As EmailInfo
        
        Private provisioningIdField As String
        
        Private statusField As String
        
        Private typeField As String
        
        Private webspaceField As String
        
        ''' <summary>
        ''' A single SecurityKeyArray object, not an array. It is Nothing when the element is
        ''' missing, so check it before reading KeysArray.
        ''' </summary>
        Private securityKeysArrayField As SecurityKeyArray
        
        ''' <summary>
        ''' The property MaxEmailsAllowed is capitalised, unlike the other lowercase members of this
        ''' class, and the element name follows that capital M. Because it is an Integer, a missing
        ''' element reads as 0.
        ''' </summary>
        Private maxEmailsAllowedField As Integer
        
        '''<remarks/>
        Public Property description() As String
            Get
                Return Me.descriptionField
            End Get
            Set
                Me.descriptionField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property emails() As EmailInfo()
            Get
                ' Returns the stored EmailInfo array reference; changes to it are changes to this
                ' package.
                Return Me.emailsField
            End Get
            Set
                Me.emailsField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property provisioningId() As String
            Get
                Return Me.provisioningIdField
            End Get
            Set
                Me.provisioningIdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property status() As String
            Get
                Return Me.statusField
            End Get
            Set
                Me.statusField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property type() As String
            Get
                Return Me.typeField
            End Get
            Set
                Me.typeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property webspace() As String
            Get
                Return Me.webspaceField
            End Get
            Set
                Me.webspaceField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property securityKeysArray() As SecurityKeyArray
            Get
                Return Me.securityKeysArrayField
            End Get
            Set
                ' Replaces the whole holder object; the previous SecurityKeyArray is no longer
                ' referenced by this package.
                Me.securityKeysArrayField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property MaxEmailsAllowed() As Integer
            Get
                Return Me.maxEmailsAllowedField
            End Get
            Set
                Me.maxEmailsAllowedField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class PackageDetailInfo
        
        ''' <summary>
        ''' Package limits and state without the nested lists that PackageInfo carries: e-mail and
        ''' key allowances are Integer counts, and pendingStatus is a flag.
        ''' </summary>
        Private descriptionField As String
        
        ''' <summary>
        ''' Named emailsAllowed here but MaxEmailsAllowed in PackageInfo, so the two classes read
        ''' differently named elements for a similar count.
        ''' </summary>
        Private emailsAllowedField As Integer
        
        ''' <summary>
        ''' A Boolean, so an absent element reads as False, which cannot be told apart from an
        ''' explicit false.
        ''' </summary>
        Private pendingStatusField As Boolean
        
        Private provisioningIdField As String
        
        ''' <summary>
        ''' Integer defaulting to 0 when absent; nothing ties it to the length of any key list.
        ''' </summary>
        Private securityKeysAllowedField As Integer
        
        Private typeField As String
        
        '''<remarks/>
        Public Property description() As String
            Get
                Return Me.descriptionField
            End Get
            Set
                Me.descriptionField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property emailsAllowed() As Integer
            Get
                Return Me.emailsAllowedField
            End Get
            Set
                Me.emailsAllowedField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property pendingStatus() As Boolean
            Get
                ' Returns False both for an explicit false and for a missing element.
                Return Me.pendingStatusField
            End Get
            Set
                Me.pendingStatusField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property provisioningId() As String
            Get
                Return Me.provisioningIdField
            End Get
            Set
                Me.provisioningIdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property securityKeysAllowed() As Integer
            Get
                Return Me.securityKeysAllowedField
            End Get
            Set
                Me.securityKeysAllowedField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property type() As String
            Get
                Return Me.typeField
            End Get
            Set
                Me.typeField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(GetMSSecurityQAResponse)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(GetMSSecurityQAForAccountResponse)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(AuthenticateMsExResponse)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(AuthenticateResponse)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(GetSignInDataResponse)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(GetMSContactEmailAddressResponse)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(GetMSWebspaceSummaryResponse)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(GetMSBillingSystemLinkResponse)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(GetMSSecurityKeysResponse)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(GetAccountStatementsAllResponseCSG)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(GetAccountStatementsAllResponseICOMS)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(GetEmailAddressListForLoginResponse)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(GetAccountsResponseCSG)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(GetServiceabilityResponse))> _
    Public Class ProviderResults

        ''' <summary>
        ''' Base of every response class here. The XmlInclude list above names each derived
        ''' response; XmlSerializer needs that list to read or write a derived object through a
        ''' member declared as ProviderResults, and it then records the derived type name in the
        ''' XML. A new response that derives from this class must be added to the list, or
        ''' serializing it through the base type throws. The Boolean flag is False when its element
        ''' is absent.
        ''' </summary>
        Private exceptionField As Boolean

        ''' <summary>
        ''' Independent of the Exception flag; nothing here sets one from the other, so text can be
        ''' present while the flag reads False.
        ''' </summary>
        Private exceptionMessageField As String

        ''' <summary>
        ''' Stored as one string; nothing here fills it in automatically.
        ''' </summary>
        Private exceptionStackTraceField As String

        ''' <summary>
        ''' The element name is DraviVio_Friendly_Messages, underscores and case included. It is a
        ''' single string, not a list.
        ''' </summary>
        Private draviVio_Friendly_MessagesField As String

        '''<remarks/>
        Public Property Exception() As Boolean
            Get
                Return Me.exceptionField
            End Get
            Set(ByVal value As Boolean)
                ' Derived responses inherit this flag and the three strings, so a caller can check
                ' the outcome of any response through a ProviderResults reference before casting
                ' it to the derived type.
                Me.exceptionField = value
            End Set
        End Property

        '''<remarks/>
        Public Property ExceptionMessage() As String
            Get
                ' Nothing when no message element arrived; an empty string means the element was
                ' present but empty.
                Return Me.exceptionMessageField
            End Get
            Set(ByVal value As String)
                Me.exceptionMessageField = value
            End Set
        End Property

        '''<remarks/>
        Public Property ExceptionStackTrace() As String
            Get
                Return Me.exceptionStackTraceField
            End Get
            Set(ByVal value As String)
                Me.exceptionStackTraceField = value
            End Set
        End Property

        '''<remarks/>
        Public Property DraviVio_Friendly_Messages() As String
            Get
                Return Me.draviVio_Friendly_MessagesField
            End Get
            Set(ByVal value As String)
                Me.draviVio_Friendly_MessagesField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class GetServiceabilityResponse
        Inherits ProviderResults
        
        ''' <summary>
        ''' A Result plus an array of GetServiceabilityResponseServiceabilityResult entries; either
        ''' may be Nothing when its element is missing.
        ''' </summary>
        Private resultField As Result
        
        ''' <summary>
        ''' Array order follows the order of the elements in the document; nothing here sorts or
        ''' removes duplicates.
        ''' </summary>
        Private serviceabilityResultField() As GetServiceabilityResponseServiceabilityResult
        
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
        Public Property ServiceabilityResult() As GetServiceabilityResponseServiceabilityResult()
            Get
                Return Me.serviceabilityResultField
            End Get
            Set
                ' Stores the reference as given; Nothing makes XmlSerializer omit the element.
                Me.serviceabilityResultField = value
            End Set
        End Property
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")> _
    Public Class GetAccountsResponseCSG
        Inherits ProviderResults

        ''' <summary>
        ''' A Result plus the AccountCSG records. A request that matched no accounts may arrive as
        ''' an empty array or as Nothing, and callers should treat both.
        ''' </summary>
        Private resultField As Result

        ''' <summary>
        ''' Each AccountCSG is a reference; an item may be Nothing, and items are kept in document
        ''' order.
        ''' </summary>
        Private accountsField() As AccountCSG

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
        Public Property Accounts() As AccountCSG()
            Get
                ' The live array of account references; editing an item edits this response.
                Return Me.accountsField
            End Get
            Set
                Me.accountsField = value
            End Set
        End Property
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class GetAccountStatementsAllResponseICOMS
        Inherits ProviderResults
        
        ''' <summary>
        ''' Mirrors GetAccountStatementsAllResponseCSG, but the payload type is
        ''' AccountStatementAllResult, so code handling both responses cannot share one variable
        ''' type for the payload.
        ''' </summary>
        Private resultField As Result
        
        ''' <summary>
        ''' The field is named accountStatementAllInfoField although its type is
        ''' AccountStatementAllResult; only the property name AccountStatementAllInfo reaches the
        ''' XML.
        ''' </summary>
        Private accountStatementAllInfoField As AccountStatementAllResult
        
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
        Public Property AccountStatementAllInfo() As AccountStatementAllResult
            Get
                ' Nothing when the payload element was missing; check it before use.
                Return Me.accountStatementAllInfoField
            End Get
            Set
                Me.accountStatementAllInfoField = value
            End Set
        End Property
    End Class

    '''Summary of AccountCSG.
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class AccountCSG

        ''' <summary>
        ''' One account record: identity, contact and address strings, connect and monetary state,
        ''' balances, billing, delinquency, payment history, lines of business and two addresses.
        ''' The Decimal amounts, DaysDelinquent and AuditCreationDate are value types, so they can
        ''' never be Nothing; an omitted element leaves 0 or Date.MinValue.
        ''' </summary>
        Private accountIdField As String

        Private customerIdField As String

        Private salutationField As String

        Private firstNameField As String

        Private lastNameField As String

        Private primaryPhoneField As String

        Private secondaryPhoneField As String

        ''' <summary>
        ''' The flat address lines here are separate from BillToAddress and ShipToAddress; nothing
        ''' copies one into the other.
        ''' </summary>
        Private addressLine1Field As String

        Private addressLine2Field As String

        Private cityField As String

        Private stateField As String

        Private zipCodeField As String

        ''' <summary>
        ''' The property shares the name of its type ConnectStatus; in its As clause the name still
        ''' refers to the type. When the element is missing, the field keeps the default value of
        ''' that type.
        ''' </summary>
        Private connectStatusField As ConnectStatus

        ''' <summary>
        ''' Dates are kept as Strings, so any text the service sends is kept unparsed.
        ''' AuditCreationDate is different: its text must be a valid XML dateTime or deserialization
        ''' throws.
        ''' </summary>
        Private connectDateField As String

        Private disconnectDateField As String

        Private monetaryStatusField As MonetaryStatus

        ''' <summary>
        ''' Decimal keeps amounts such as 19.99 exact, where Double would not. Non-numeric text
        ''' makes deserialization throw, and a missing element gives 0, the same as a real zero
        ''' balance.
        ''' </summary>
        Private currentAccountBalanceField As Decimal

        Private billingInfoField As BillingInfo

        ''' <summary>
        ''' An Integer with no range check, so a negative count is accepted as given; a missing
        ''' element reads as 0.
        ''' </summary>
        Private daysDelinquentField As Integer

        ''' <summary>
        ''' Separate from DaysDelinquent; nothing here derives one from the other.
        ''' </summary>
        Private delinquencyStatusField As DelinquencyStatus

        ''' <summary>
        ''' With no companion presence flag, an absent element and a real zero amount both read as
        ''' 0.
        ''' </summary>
        Private delinquencyAmountField As Decimal

        ''' <summary>
        ''' The type and the property share the name PaymentHistory; items keep document order and
        ''' no sorting by date happens here.
        ''' </summary>
        Private paymentHistoryField() As PaymentHistory

        ''' <summary>
        ''' Not derived from PaymentHistory; it holds whatever value arrived, or 0 when absent.
        ''' </summary>
        Private lastPaymentAmountField As Decimal

        ''' <summary>
        ''' A Date, unlike ConnectDate and DisconnectDate, so it is parsed as xs:dateTime and
        ''' defaults to Date.MinValue when absent.
        ''' </summary>
        Private auditCreationDateField As Date

        ''' <summary>
        ''' Stored as text; nothing links it to the address fields.
        ''' </summary>
        Private locationIdField As String

        ''' <summary>
        ''' Each LineOfBusiness is a reference; the array may be Nothing when the element is absent.
        ''' </summary>
        Private linesOfBusinessField() As LineOfBusiness

        ''' <summary>
        ''' An AccountAddress object, Nothing when absent. It is independent of AddressLine1, City,
        ''' State and ZipCode above.
        ''' </summary>
        Private billToAddressField As AccountAddress

        ''' <summary>
        ''' The same type as BillToAddress. Assigning one AccountAddress object to both shares it,
        ''' so a change made through either property shows in both, and XmlSerializer writes it
        ''' twice.
        ''' </summary>
        Private shipToAddressField As AccountAddress

        '''<remarks/>
        Public Property AccountId() As String
            Get
                Return Me.accountIdField
            End Get
            Set(ByVal value As String)
                Me.accountIdField = value
            End Set
        End Property

        '''<remarks/>
        Public Property CustomerId() As String
            Get
                Return Me.customerIdField
            End Get
            Set(ByVal value As String)
                Me.customerIdField = value
            End Set
        End Property

        '''<remarks/>
        Public Property Salutation() As String
            Get
                Return Me.salutationField
            End Get
            Set(ByVal value As String)
                Me.salutationField = value
            End Set
        End Property

        '''<remarks/>
        Public Property FirstName() As String
            Get
                Return Me.firstNameField
            End Get
            Set(ByVal value As String)
                Me.firstNameField = value
            End Set
        End Property

        '''<remarks/>
        Public Property LastName() As String
            Get
                Return Me.lastNameField
            End Get
            Set(ByVal value As String)
                Me.lastNameField = value
            End Set
        End Property

        '''<remarks/>
        Public Property PrimaryPhone() As String
            Get
                Return Me.primaryPhoneField
            End Get
            Set(ByVal value As String)
                Me.primaryPhoneField = value
            End Set
        End Property

        '''<remarks/>
        Public Property SecondaryPhone() As String
            Get
                Return Me.secondaryPhoneField
            End Get
            Set(ByVal value As String)
                Me.secondaryPhoneField = value
            End Set
        End Property

        '''<remarks/>
        Public Property AddressLine1() As String
            Get
                Return Me.addressLine1Field
            End Get
            Set(ByVal value As String)
                Me.addressLine1Field = value
            End Set
        End Property

        '''<remarks/>
        Public Property AddressLine2() As String
            Get
                Return Me.addressLine2Field
            End Get
            Set(ByVal value As String)
                Me.addressLine2Field = value
            End Set
        End Property

        '''<remarks/>
        Public Property City() As String
            Get
                Return Me.cityField
            End Get
            Set(ByVal value As String)
                Me.cityField = value
            End Set
        End Property

        '''<remarks/>
        Public Property State() As String
            Get
                Return Me.stateField
            End Get
            Set(ByVal value As String)
                Me.stateField = value
            End Set
        End Property

        '''<remarks/>
        Public Property ZipCode() As String
            Get
                Return Me.zipCodeField
            End Get
            Set(ByVal value As String)
                Me.zipCodeField = value
            End Set
        End Property

        '''<remarks/>
        Public Property ConnectStatus() As ConnectStatus
            Get
                Return Me.connectStatusField
            End Get
            Set(ByVal value As ConnectStatus)
                Me.connectStatusField = value
            End Set
        End Property

        '''<remarks/>
        Public Property ConnectDate() As String
            Get
                Return Me.connectDateField
            End Get
            Set(ByVal value As String)
                Me.connectDateField = value
            End Set
        End Property

        '''<remarks/>
        Public Property DisconnectDate() As String
            Get
                Return Me.disconnectDateField
            End Get
            Set(ByVal value As String)
                Me.disconnectDateField = value
            End Set
        End Property

        '''<remarks/>
        Public Property MonetaryStatus() As MonetaryStatus
            Get
                Return Me.monetaryStatusField
            End Get
            Set(ByVal value As MonetaryStatus)
                Me.monetaryStatusField = value
            End Set
        End Property

        '''<remarks/>
        Public Property CurrentAccountBalance() As Decimal
            Get
                ' Returns the stored Decimal; for example, 0 is returned both for a zero balance
                ' and for a document with no CurrentAccountBalance element.
                Return Me.currentAccountBalanceField
            End Get
            Set(ByVal value As Decimal)
                Me.currentAccountBalanceField = value
            End Set
        End Property

        '''<remarks/>
        Public Property BillingInfo() As BillingInfo
            Get
                Return Me.billingInfoField
            End Get
            Set(ByVal value As BillingInfo)
                Me.billingInfoField = value
            End Set
        End Property

        '''<remarks/>
        Public Property DaysDelinquent() As Integer
            Get
                Return Me.daysDelinquentField
            End Get
            Set(ByVal value As Integer)
                Me.daysDelinquentField = value
            End Set
        End Property

        '''<remarks/>
        Public Property DelinquencyStatus() As DelinquencyStatus
            Get
                Return Me.delinquencyStatusField
            End Get
            Set(ByVal value As DelinquencyStatus)
                Me.delinquencyStatusField = value
            End Set
        End Property

        '''<remarks/>
        Public Property DelinquencyAmount() As Decimal
            Get
                Return Me.delinquencyAmountField
            End Get
            Set(ByVal value As Decimal)
                Me.delinquencyAmountField = value
            End Set
        End Property

        '''<remarks/>
        Public Property PaymentHistory() As PaymentHistory()
            Get
                ' The live array; appending requires building a new array and assigning it, since
                ' arrays have a fixed length.
                Return Me.paymentHistoryField
            End Get
            Set(ByVal value() As PaymentHistory)
                Me.paymentHistoryField = value
            End Set
        End Property

        '''<remarks/>
        Public Property LastPaymentAmount() As Decimal
            Get
                Return Me.lastPaymentAmountField
            End Get
            Set(ByVal value As Decimal)
                Me.lastPaymentAmountField = value
            End Set
        End Property

        '''<remarks/>
        Public Property AuditCreationDate() As Date
            Get
                Return Me.auditCreationDateField
            End Get
            Set(ByVal value As Date)
                ' Any Date is accepted. Its Kind is kept as given, which affects how XmlSerializer
                ' writes the time zone part.
                Me.auditCreationDateField = value
            End Set
        End Property

        '''<remarks/>
        Public Property LocationId() As String
            Get
                Return Me.locationIdField
            End Get
            Set(ByVal value As String)
                Me.locationIdField = value
            End Set
        End Property

        '''<remarks/>
        Public Property LinesOfBusiness() As LineOfBusiness()
            Get
                Return Me.linesOfBusinessField
            End Get
            Set(ByVal value() As LineOfBusiness)
                Me.linesOfBusinessField = value
            End Set
        End Property

        '''<remarks/>
        Public Property BillToAddress() As AccountAddress
            Get
                Return Me.billToAddressField
            End Get
            Set(ByVal value As AccountAddress)
                Me.billToAddressField = value
            End Set
        End Property

        '''<remarks/>
        Public Property ShipToAddress() As AccountAddress
            Get
                Return Me.shipToAddressField
            End Get
            Set(ByVal value As AccountAddress)
                ' Stores the reference itself, so later changes to the passed object appear here.
                Me.shipToAddressField = value
            End Set
        End Property

    End Class

End Namespace
