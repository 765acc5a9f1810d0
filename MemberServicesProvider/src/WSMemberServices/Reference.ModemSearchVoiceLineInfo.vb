Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace WSMemberServices
    
    ''' <summary>
    ''' The SoapType attribute puts the type into the java:webservices.types namespace, so the XML
    ''' type name and namespace must match what the remote side expects. Serializable also lets
    ''' runtime serializers copy the private fields. DebuggerStepThrough makes the debugger step
    ''' over every accessor. This class mixes nullable strings with Integer and Boolean members,
    ''' which cannot be null.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute(Namespace:="java:webservices.types")>  _
    Public Class ModemDetailInfo
        
        ''' <summary>
        ''' Backing fields are private, so XmlSerializer skips them and works only through the
        ''' public properties. Their names still matter under SerializableAttribute, where runtime
        ''' serialization records fields by name, so renaming one breaks data that was stored
        ''' earlier.
        ''' </summary>
        Private eMtaMacAddressField As String
        
        Private classOfServiceField As String
        
        Private cpeDhcpCriteriaField As String
        
        ''' <summary>
        ''' Integer fields start at 0 and can never be Nothing. A zero here cannot be told apart
        ''' from a value that was never set or was missing from a response.
        ''' </summary>
        Private cpesAllowedField As Integer
        
        Private dhcpCriteriaField As String
        
        Private fqdnField As String
        
        Private macAddressField As String
        
        ''' <summary>
        ''' Stored as a 32-bit Integer, so the range is about plus or minus 2.1 billion. No bound,
        ''' unit or sign is enforced anywhere in the class.
        ''' </summary>
        Private maxDownstreamField As Integer
        
        Private maxUpstreamField As Integer
        
        Private mtaEndPointField As String
        
        Private mtaMacAddressField As String
        
        Private mtaMakeField As String
        
        Private ownerIdField As String
        
        ''' <summary>
        ''' Boolean fields start at False. As with the Integer fields, False is both the default and
        ''' a real value, so an unset flag and a sent False look the same to a reader.
        ''' </summary>
        Private provisionedField As Boolean
        
        Private provisioningGroupField As String
        
        Private registeredField As Boolean
        
        ''' <summary>
        ''' Held as an ordinary string with no masking or transformation, so every serialized form
        ''' of the instance carries exactly the text that was set.
        ''' </summary>
        Private solarisWindsPasswordField As String
        
        Private solarisWindsURLField As String
        
        Private solarisWindsUserNameField As String
        
        Private statusField As String
        
        Private suspendCodeField As String
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property EMtaMacAddress() As String
            Get
                ' The element name comes from the property name, case included. This one begins
                ' with a capital E, so it produces an element separate from mtaMacAddress, and
                ' renaming either property changes what goes on the wire.
                Return Me.eMtaMacAddressField
            End Get
            Set
                ' No format check is applied. A MAC written with colons, dashes or none at all is
                ' stored and sent unchanged, and Nothing is accepted.
                Me.eMtaMacAddressField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property classOfService() As String
            Get
                ' Returns Nothing until a setter or the serializer assigns a value. Because
                ' IsNullable is true, Nothing is written as an element marked xsi:nil="true"
                ' rather than being left out.
                Return Me.classOfServiceField
            End Get
            Set
                ' An empty string and Nothing are sent differently. Assigning "" gives an empty
                ' classOfService element, while assigning Nothing gives the nil-marked element, so
                ' a receiver can distinguish the two.
                Me.classOfServiceField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property cpeDhcpCriteria() As String
            Get
                Return Me.cpeDhcpCriteriaField
            End Get
            Set
                Me.cpeDhcpCriteriaField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property cpesAllowed() As Integer
            Get
                ' This property has no SoapElement nullable marker because an Integer cannot hold
                ' Nothing. The serializer therefore always has a number to write, 0 if none was
                ' assigned.
                Return Me.cpesAllowedField
            End Get
            Set
                ' Any Integer is accepted, including negatives. Assigning -1 stores -1 and sends
                ' -1; no clamping happens here.
                Me.cpesAllowedField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property dhcpCriteria() As String
            Get
                Return Me.dhcpCriteriaField
            End Get
            Set
                Me.dhcpCriteriaField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property fqdn() As String
            Get
                Return Me.fqdnField
            End Get
            Set
                Me.fqdnField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property macAddress() As String
            Get
                Return Me.macAddressField
            End Get
            Set
                Me.macAddressField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property maxDownstream() As Integer
            Get
                ' Returns the stored number as is, with no scaling or unit conversion between what
                ' the service sent and what the caller sees.
                Return Me.maxDownstreamField
            End Get
            Set
                ' There is no check against maxUpstream or against any limit. The two bandwidth
                ' values are set and sent independently of each other.
                Me.maxDownstreamField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property maxUpstream() As Integer
            Get
                ' Getter for the upstream counterpart. Like maxDownstream, it yields 0 for a
                ' freshly constructed instance.
                Return Me.maxUpstreamField
            End Get
            Set
                ' Accepts any Integer without validation, so a caller that needs a sane range must
                ' check it before assigning.
                Me.maxUpstreamField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property mtaEndPoint() As String
            Get
                Return Me.mtaEndPointField
            End Get
            Set
                Me.mtaEndPointField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property mtaMacAddress() As String
            Get
                Return Me.mtaMacAddressField
            End Get
            Set
                Me.mtaMacAddressField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property mtaMake() As String
            Get
                Return Me.mtaMakeField
            End Get
            Set
                Me.mtaMakeField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property ownerId() As String
            Get
                Return Me.ownerIdField
            End Get
            Set
                Me.ownerIdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property provisioned() As Boolean
            Get
                ' The provisioned and registered flags are independent fields. No rule in the
                ' class ties one to the other, so any of the four combinations can be represented.
                Return Me.provisionedField
            End Get
            Set
                ' Setting the flag has no side effect on any other member, such as status or
                ' suspendCode.
                Me.provisionedField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property provisioningGroup() As String
            Get
                Return Me.provisioningGroupField
            End Get
            Set
                Me.provisioningGroupField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property registered() As Boolean
            Get
                ' Returns False for a new instance, and also after deserializing a response that
                ' lacks this element.
                Return Me.registeredField
            End Get
            Set
                ' Plain assignment; nothing else in the record is recomputed when this flag
                ' changes.
                Me.registeredField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property solarisWindsPassword() As String
            Get
                ' Returns exactly the string that was stored, with no decoding step.
                Return Me.solarisWindsPasswordField
            End Get
            Set
                ' Strings are immutable, so storing the reference means later changes to the
                ' caller's variable cannot alter this field.
                Me.solarisWindsPasswordField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property solarisWindsURL() As String
            Get
                ' Kept as a String rather than a Uri, so malformed addresses are accepted and only
                ' surface when something tries to use them.
                Return Me.solarisWindsURLField
            End Get
            Set
                ' No trimming or normalisation; surrounding spaces are sent unchanged.
                Me.solarisWindsURLField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property solarisWindsUserName() As String
            Get
                Return Me.solarisWindsUserNameField
            End Get
            Set
                Me.solarisWindsUserNameField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property status() As String
            Get
                ' Free-form text rather than an enumeration. Any code that branches on it must
                ' match the exact characters the service returns, including case, since the class
                ' does no mapping.
                Return Me.statusField
            End Get
            Set
                ' Any string, including one the service does not recognise, is stored and later
                ' serialized unchanged.
                Me.statusField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property suspendCode() As String
            Get
                ' Returns Nothing when no suspend code was set. On output that becomes a nil
                ' element, not an absent one.
                Return Me.suspendCodeField
            End Get
            Set
                ' Assignment only; setting a suspend code does not change status, provisioned or
                ' registered.
                Me.suspendCodeField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.SoapTypeAttribute(Namespace:="java:webservices.types"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class CustomerSearchInfo
        
        ''' <summary>
        ''' All eighteen members of this class are nullable strings and there are no value types. A
        ''' freshly created instance therefore serializes as eighteen nil-marked elements, and the
        ''' receiver sees which fields were filled.
        ''' </summary>
        Private accountNumberField As String
        
        Private companyField As String
        
        Private csrLoginField As String
        
        ''' <summary>
        ''' Stored as plain text like the other strings in this class; the class applies no encoding
        ''' before serialization.
        ''' </summary>
        Private csrPasswordField As String
        
        Private emailUsernameField As String
        
        Private emtaMacField As String
        
        Private firstNameField As String
        
        ''' <summary>
        ''' Has the same name as the fqdnField in ModemDetailInfo, but the two classes are
        ''' unrelated, so setting one never affects the other.
        ''' </summary>
        Private fqdnField As String
        
        Private hsdCmMacField As String
        
        Private lastNameField As String
        
        Private mtaMacField As String
        
        Private phoneNumberField As String
        
        Private preferredEmailAddressField As String
        
        Private stateField As String
        
        Private userLoginIdField As String
        
        Private vanityDomainField As String
        
        Private webspaceLoginIdField As String
        
        Private zipCodeField As String
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property accountNumber() As String
            Get
                ' Kept as a String, so an account number such as "000123" keeps its leading zeros.
                ' A numeric type would have turned it into 123.
                Return Me.accountNumberField
            End Get
            Set
                ' Assigning Nothing makes this member go out as a nil element, which is different
                ' from an empty account number "".
                Me.accountNumberField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property company() As String
            Get
                Return Me.companyField
            End Get
            Set
                Me.companyField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property csrLogin() As String
            Get
                ' Returns the stored login unchanged. No instance field is derived from it or from
                ' csrPassword.
                Return Me.csrLoginField
            End Get
            Set
                ' No validation of length or characters; the value reaches the serializer exactly
                ' as assigned.
                Me.csrLoginField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property csrPassword() As String
            Get
                Return Me.csrPasswordField
            End Get
            Set
                Me.csrPasswordField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property emailUsername() As String
            Get
                Return Me.emailUsernameField
            End Get
            Set
                Me.emailUsernameField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property emtaMac() As String
            Get
                ' emtaMac, mtaMac and hsdCmMac are three separate elements. Filling one does not
                ' copy it into the others, so a caller must set each one it wants sent.
                Return Me.emtaMacField
            End Get
            Set
                Me.emtaMacField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property firstName() As String
            Get
                ' firstName and lastName are kept separately and never combined or split by this
                ' class.
                Return Me.firstNameField
            End Get
            Set
                Me.firstNameField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property fqdn() As String
            Get
                Return Me.fqdnField
            End Get
            Set
                Me.fqdnField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property hsdCmMac() As String
            Get
                ' Returns the cable modem MAC string as stored, with its case and separators
                ' unchanged.
                Return Me.hsdCmMacField
            End Get
            Set
                Me.hsdCmMacField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property lastName() As String
            Get
                Return Me.lastNameField
            End Get
            Set
                Me.lastNameField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property mtaMac() As String
            Get
                Return Me.mtaMacField
            End Get
            Set
                Me.mtaMacField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property phoneNumber() As String
            Get
                ' Sent exactly as given. For example, "555-0100" and "5550100" travel as different
                ' strings, because no normalisation happens here.
                Return Me.phoneNumberField
            End Get
            Set
                Me.phoneNumberField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property preferredEmailAddress() As String
            Get
                ' This member and emailUsername are unrelated fields; neither is derived from the
                ' other.
                Return Me.preferredEmailAddressField
            End Get
            Set
                Me.preferredEmailAddressField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property state() As String
            Get
                ' Free text, not limited to any code list; the class does not check length or
                ' letter case.
                Return Me.stateField
            End Get
            Set
                Me.stateField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property userLoginId() As String
            Get
                Return Me.userLoginIdField
            End Get
            Set
                Me.userLoginIdField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property vanityDomain() As String
            Get
                Return Me.vanityDomainField
            End Get
            Set
                Me.vanityDomainField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property webspaceLoginId() As String
            Get
                Return Me.webspaceLoginIdField
            End Get
            Set
                Me.webspaceLoginIdField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property zipCode() As String
            Get
                ' Kept as a String so that "02134" keeps its leading zero. As an Integer it would
                ' become 2134 and lose the first digit.
                Return Me.zipCodeField
            End Get
            Set
                ' Accepts any text, including ZIP+4 forms such as "02134-1234", because no pattern
                ' is enforced.
                Me.zipCodeField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.SoapTypeAttribute(Namespace:="java:webservices.types"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class AddVoiceLineCommonInfo
        
        ''' <summary>
        ''' Holds fifty-six String members, each marked nullable, including values whose names
        ''' suggest numbers, flags or telephone numbers. No conversion happens, so callers format
        ''' every value as text before assigning. Every member left unset goes out as a nil element.
        ''' </summary>
        Private subALaCarteVmComposedEXTERNALKEYField As String
        
        Private subAddressEXTERNALKEYField As String
        
        Private subNormalVoicemailBoxEXTERNALKEYField As String
        
        Private subPrimarySelfcareAccessEXTERNALKEYField As String
        
        Private subPrimaryVoicemailBoxEXTERNALKEYField As String
        
        Private subSampSubEXTERNALKEYField As String
        
        Private subSmpEmtaCmHsdAccessEXTERNALKEYField As String
        
        ''' <summary>
        ''' Numeric content is kept as text and never parsed. "2" and "02" are both accepted and
        ''' sent differently, so any code comparing port counts must parse them first.
        ''' </summary>
        Private subSmpEmtaCmHsdAccessMtaMaxPortNumField As String
        
        Private subSmpEmtaComposedEXTERNALKEYField As String
        
        Private subSmpEmtaPcVoipAccessEXTERNALKEYField As String
        
        Private subSmpSwitchDialToneAccessCallBlockingField As String
        
        Private subSmpSwitchDialToneAccessCallingPlanField As String
        
        Private subSmpSwitchDialToneAccessCosField As String
        
        Private subSmpSwitchDialToneAccessDtAdminStatusField As String
        
        Private subSmpSwitchDialToneAccessEXTERNALKEYField As String
        
        Private subSmpSwitchDialToneAccessIntentionalFeatureExceptionField As String
        
        Private subSmpSwitchDialToneAccessInterCicField As String
        
        Private subSmpSwitchDialToneAccessIntraCicField As String
        
        ''' <summary>
        ''' A String, not a Boolean, so whatever text is assigned, such as "true" or "Y", is sent
        ''' verbatim. No default of False exists here; unset means Nothing.
        ''' </summary>
        Private subSmpSwitchDialToneAccessIsPrimaryField As String
        
        Private subSmpSwitchDialToneAccessLineTypeField As String
        
        Private subSmpSwitchDialToneAccessLnpPortingStatusField As String
        
        Private subSmpSwitchDialToneAccessMtaVoicePortField As String
        
        Private subSmpSwitchDialToneAccessPortingStatusField As String
        
        Private subSmpSwitchDialToneAccessProtocolField As String
        
        ''' <summary>
        ''' The telephone number here is separate from VoiceLine.telephoneNumber and from
        ''' CustomerSearchInfo.phoneNumber. No code keeps them in step.
        ''' </summary>
        Private subSmpSwitchDialToneAccessTelephoneNumberField As String
        
        Private subSmpSwitchFeaturePkgStdEXTERNALKEYField As String
        
        Private subSmpSwitchFeaturePkgStdSwAcField As String
        
        Private subSmpSwitchFeaturePkgStdSwAcrField As String
        
        Private subSmpSwitchFeaturePkgStdSwArField As String
        
        Private subSmpSwitchFeaturePkgStdSwCfblField As String
        
        ''' <summary>
        ''' This forward-to value and the Cfbl member beside it are independent strings. The class
        ''' does not require one to be set when the other is.
        ''' </summary>
        Private subSmpSwitchFeaturePkgStdSwCfblForwardToAlwaysField As String
        
        Private subSmpSwitchFeaturePkgStdSwCfdaField As String
        
        Private subSmpSwitchFeaturePkgStdSwCfdaForwardToAlwaysField As String
        
        Private subSmpSwitchFeaturePkgStdSwCfvField As String
        
        Private subSmpSwitchFeaturePkgStdSwCidbField As String
        
        Private subSmpSwitchFeaturePkgStdSwCidbPubAnonField As String
        
        Private subSmpSwitchFeaturePkgStdSwCidcwField As String
        
        Private subSmpSwitchFeaturePkgStdSwCndField As String
        
        Private subSmpSwitchFeaturePkgStdSwCotField As String
        
        Private subSmpSwitchFeaturePkgStdSwCwField As String
        
        Private subSmpSwitchFeaturePkgStdSwDenyAcField As String
        
        Private subSmpSwitchFeaturePkgStdSwDenyArField As String
        
        Private subSmpSwitchFeaturePkgStdSwDrcwField As String
        
        Private subSmpSwitchFeaturePkgStdSwLsrField As String
        
        Private subSmpSwitchFeaturePkgStdSwLsrActiveField As String
        
        Private subSmpSwitchFeaturePkgStdSwLsrBlockInternationalLongDistanceField As String
        
        Private subSmpSwitchFeaturePkgStdSwRacfField As String
        
        Private subSmpSwitchFeaturePkgStdSwScaField As String
        
        Private subSmpSwitchFeaturePkgStdSwScfField As String
        
        Private subSmpSwitchFeaturePkgStdSwScrField As String
        
        Private subSmpSwitchFeaturePkgStdSwSpcal2Field As String
        
        Private subSmpSwitchFeaturePkgStdSwSpcallField As String
        
        ''' <summary>
        ''' Stored as text like the other feature members, so the meaning of its contents is left to
        ''' the caller and the service.
        ''' </summary>
        Private subSmpSwitchFeaturePkgStdSwSubscribedField As String
        
        Private subSmpSwitchFeaturePkgStdSwTdnField As String
        
        Private subSmpSwitchFeaturePkgStdSwTwcField As String
        
        Private subSmpVoiceLineEXTERNALKEYField As String
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subALaCarteVmComposedEXTERNALKEY() As String
            Get
                ' As for every member of this class, the element name is the property name spelled
                ' exactly, so renaming a property changes the XML the service receives.
                Return Me.subALaCarteVmComposedEXTERNALKEYField
            End Get
            Set
                Me.subALaCarteVmComposedEXTERNALKEYField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subAddressEXTERNALKEY() As String
            Get
                Return Me.subAddressEXTERNALKEYField
            End Get
            Set
                Me.subAddressEXTERNALKEYField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subNormalVoicemailBoxEXTERNALKEY() As String
            Get
                Return Me.subNormalVoicemailBoxEXTERNALKEYField
            End Get
            Set
                Me.subNormalVoicemailBoxEXTERNALKEYField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subPrimarySelfcareAccessEXTERNALKEY() As String
            Get
                Return Me.subPrimarySelfcareAccessEXTERNALKEYField
            End Get
            Set
                Me.subPrimarySelfcareAccessEXTERNALKEYField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subPrimaryVoicemailBoxEXTERNALKEY() As String
            Get
                Return Me.subPrimaryVoicemailBoxEXTERNALKEYField
            End Get
            Set
                Me.subPrimaryVoicemailBoxEXTERNALKEYField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subSampSubEXTERNALKEY() As String
            Get
                Return Me.subSampSubEXTERNALKEYField
            End Get
            Set
                Me.subSampSubEXTERNALKEYField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subSmpEmtaCmHsdAccessEXTERNALKEY() As String
            Get
                ' Returns Nothing until assigned. A nil element is still emitted for it, so the
                ' receiver always sees this member.
                Return Me.subSmpEmtaCmHsdAccessEXTERNALKEYField
            End Get
            Set
                Me.subSmpEmtaCmHsdAccessEXTERNALKEYField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subSmpEmtaCmHsdAccessMtaMaxPortNum() As String
            Get
                ' Returns the raw text, for example "2". Nothing here parses or range-checks it.
                Return Me.subSmpEmtaCmHsdAccessMtaMaxPortNumField
            End Get
            Set
                ' Any string is accepted, even non-numeric text; the caller must check the value
                ' before assigning it.
                Me.subSmpEmtaCmHsdAccessMtaMaxPortNumField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subSmpEmtaComposedEXTERNALKEY() As String
            Get
                Return Me.subSmpEmtaComposedEXTERNALKEYField
            End Get
            Set
                Me.subSmpEmtaComposedEXTERNALKEYField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subSmpEmtaPcVoipAccessEXTERNALKEY() As String
            Get
                Return Me.subSmpEmtaPcVoipAccessEXTERNALKEYField
            End Get
            Set
                Me.subSmpEmtaPcVoipAccessEXTERNALKEYField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subSmpSwitchDialToneAccessCallBlocking() As String
            Get
                Return Me.subSmpSwitchDialToneAccessCallBlockingField
            End Get
            Set
                Me.subSmpSwitchDialToneAccessCallBlockingField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subSmpSwitchDialToneAccessCallingPlan() As String
            Get
                Return Me.subSmpSwitchDialToneAccessCallingPlanField
            End Get
            Set
                Me.subSmpSwitchDialToneAccessCallingPlanField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subSmpSwitchDialToneAccessCos() As String
            Get
                Return Me.subSmpSwitchDialToneAccessCosField
            End Get
            Set
                Me.subSmpSwitchDialToneAccessCosField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subSmpSwitchDialToneAccessDtAdminStatus() As String
            Get
                Return Me.subSmpSwitchDialToneAccessDtAdminStatusField
            End Get
            Set
                Me.subSmpSwitchDialToneAccessDtAdminStatusField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subSmpSwitchDialToneAccessEXTERNALKEY() As String
            Get
                Return Me.subSmpSwitchDialToneAccessEXTERNALKEYField
            End Get
            Set
                Me.subSmpSwitchDialToneAccessEXTERNALKEYField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subSmpSwitchDialToneAccessIntentionalFeatureException() As String
            Get
                Return Me.subSmpSwitchDialToneAccessIntentionalFeatureExceptionField
            End Get
            Set
                Me.subSmpSwitchDialToneAccessIntentionalFeatureExceptionField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subSmpSwitchDialToneAccessInterCic() As String
            Get
                Return Me.subSmpSwitchDialToneAccessInterCicField
            End Get
            Set
                Me.subSmpSwitchDialToneAccessInterCicField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subSmpSwitchDialToneAccessIntraCic() As String
            Get
                Return Me.subSmpSwitchDialToneAccessIntraCicField
            End Get
            Set
                Me.subSmpSwitchDialToneAccessIntraCicField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subSmpSwitchDialToneAccessIsPrimary() As String
            Get
                ' Returns the stored text flag. Callers testing it must compare strings, since it
                ' is not a Boolean.
                Return Me.subSmpSwitchDialToneAccessIsPrimaryField
            End Get
            Set
                ' Assigning "" sends an empty element, while Nothing sends a nil element, which
                ' gives three states: nil, empty and a value.
                Me.subSmpSwitchDialToneAccessIsPrimaryField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subSmpSwitchDialToneAccessLineType() As String
            Get
                Return Me.subSmpSwitchDialToneAccessLineTypeField
            End Get
            Set
                Me.subSmpSwitchDialToneAccessLineTypeField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subSmpSwitchDialToneAccessLnpPortingStatus() As String
            Get
                Return Me.subSmpSwitchDialToneAccessLnpPortingStatusField
            End Get
            Set
                Me.subSmpSwitchDialToneAccessLnpPortingStatusField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subSmpSwitchDialToneAccessMtaVoicePort() As String
            Get
                Return Me.subSmpSwitchDialToneAccessMtaVoicePortField
            End Get
            Set
                Me.subSmpSwitchDialToneAccessMtaVoicePortField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subSmpSwitchDialToneAccessPortingStatus() As String
            Get
                Return Me.subSmpSwitchDialToneAccessPortingStatusField
            End Get
            Set
                Me.subSmpSwitchDialToneAccessPortingStatusField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subSmpSwitchDialToneAccessProtocol() As String
            Get
                Return Me.subSmpSwitchDialToneAccessProtocolField
            End Get
            Set
                Me.subSmpSwitchDialToneAccessProtocolField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subSmpSwitchDialToneAccessTelephoneNumber() As String
            Get
                ' Returns the number exactly as set, with no formatting or digit stripping
                ' applied.
                Return Me.subSmpSwitchDialToneAccessTelephoneNumberField
            End Get
            Set
                ' No check is made against subSmpEmtaCmHsdAccessMtaMaxPortNum or any other member
                ' when this is set; each member is stored independently.
                Me.subSmpSwitchDialToneAccessTelephoneNumberField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subSmpSwitchFeaturePkgStdEXTERNALKEY() As String
            Get
                Return Me.subSmpSwitchFeaturePkgStdEXTERNALKEYField
            End Get
            Set
                Me.subSmpSwitchFeaturePkgStdEXTERNALKEYField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subSmpSwitchFeaturePkgStdSwAc() As String
            Get
                Return Me.subSmpSwitchFeaturePkgStdSwAcField
            End Get
            Set
                Me.subSmpSwitchFeaturePkgStdSwAcField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subSmpSwitchFeaturePkgStdSwAcr() As String
            Get
                Return Me.subSmpSwitchFeaturePkgStdSwAcrField
            End Get
            Set
                Me.subSmpSwitchFeaturePkgStdSwAcrField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subSmpSwitchFeaturePkgStdSwAr() As String
            Get
                Return Me.subSmpSwitchFeaturePkgStdSwArField
            End Get
            Set
                Me.subSmpSwitchFeaturePkgStdSwArField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subSmpSwitchFeaturePkgStdSwCfbl() As String
            Get
                Return Me.subSmpSwitchFeaturePkgStdSwCfblField
            End Get
            Set
                Me.subSmpSwitchFeaturePkgStdSwCfblField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subSmpSwitchFeaturePkgStdSwCfblForwardToAlways() As String
            Get
                ' Returns the stored forward-to text whether or not
                ' subSmpSwitchFeaturePkgStdSwCfbl is set.
                Return Me.subSmpSwitchFeaturePkgStdSwCfblForwardToAlwaysField
            End Get
            Set
                ' Plain assignment with no link to the Cfbl member, so a caller that clears Cfbl
                ' must also clear this value if it should not be sent.
                Me.subSmpSwitchFeaturePkgStdSwCfblForwardToAlwaysField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subSmpSwitchFeaturePkgStdSwCfda() As String
            Get
                Return Me.subSmpSwitchFeaturePkgStdSwCfdaField
            End Get
            Set
                Me.subSmpSwitchFeaturePkgStdSwCfdaField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subSmpSwitchFeaturePkgStdSwCfdaForwardToAlways() As String
            Get
                ' Returns the stored forward-to text for Cfda; like the Cfbl pair, it is not tied
                ' to its flag member.
                Return Me.subSmpSwitchFeaturePkgStdSwCfdaForwardToAlwaysField
            End Get
            Set
                Me.subSmpSwitchFeaturePkgStdSwCfdaForwardToAlwaysField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subSmpSwitchFeaturePkgStdSwCfv() As String
            Get
                Return Me.subSmpSwitchFeaturePkgStdSwCfvField
            End Get
            Set
                Me.subSmpSwitchFeaturePkgStdSwCfvField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subSmpSwitchFeaturePkgStdSwCidb() As String
            Get
                Return Me.subSmpSwitchFeaturePkgStdSwCidbField
            End Get
            Set
                Me.subSmpSwitchFeaturePkgStdSwCidbField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subSmpSwitchFeaturePkgStdSwCidbPubAnon() As String
            Get
                Return Me.subSmpSwitchFeaturePkgStdSwCidbPubAnonField
            End Get
            Set
                Me.subSmpSwitchFeaturePkgStdSwCidbPubAnonField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subSmpSwitchFeaturePkgStdSwCidcw() As String
            Get
                Return Me.subSmpSwitchFeaturePkgStdSwCidcwField
            End Get
            Set
                Me.subSmpSwitchFeaturePkgStdSwCidcwField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subSmpSwitchFeaturePkgStdSwCnd() As String
            Get
                Return Me.subSmpSwitchFeaturePkgStdSwCndField
            End Get
            Set
                Me.subSmpSwitchFeaturePkgStdSwCndField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subSmpSwitchFeaturePkgStdSwCot() As String
            Get
                Return Me.subSmpSwitchFeaturePkgStdSwCotField
            End Get
            Set
                Me.subSmpSwitchFeaturePkgStdSwCotField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subSmpSwitchFeaturePkgStdSwCw() As String
            Get
                Return Me.subSmpSwitchFeaturePkgStdSwCwField
            End Get
            Set
                Me.subSmpSwitchFeaturePkgStdSwCwField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subSmpSwitchFeaturePkgStdSwDenyAc() As String
            Get
                Return Me.subSmpSwitchFeaturePkgStdSwDenyAcField
            End Get
            Set
                Me.subSmpSwitchFeaturePkgStdSwDenyAcField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subSmpSwitchFeaturePkgStdSwDenyAr() As String
            Get
                Return Me.subSmpSwitchFeaturePkgStdSwDenyArField
            End Get
            Set
                Me.subSmpSwitchFeaturePkgStdSwDenyArField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subSmpSwitchFeaturePkgStdSwDrcw() As String
            Get
                Return Me.subSmpSwitchFeaturePkgStdSwDrcwField
            End Get
            Set
                Me.subSmpSwitchFeaturePkgStdSwDrcwField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subSmpSwitchFeaturePkgStdSwLsr() As String
            Get
                Return Me.subSmpSwitchFeaturePkgStdSwLsrField
            End Get
            Set
                Me.subSmpSwitchFeaturePkgStdSwLsrField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subSmpSwitchFeaturePkgStdSwLsrActive() As String
            Get
                Return Me.subSmpSwitchFeaturePkgStdSwLsrActiveField
            End Get
            Set
                Me.subSmpSwitchFeaturePkgStdSwLsrActiveField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subSmpSwitchFeaturePkgStdSwLsrBlockInternationalLongDistance() As String
            Get
                ' The full property name becomes the element name, so even a long name like this
                ' must stay exactly as spelled for the service to match it.
                Return Me.subSmpSwitchFeaturePkgStdSwLsrBlockInternationalLongDistanceField
            End Get
            Set
                ' Accepts any text; nothing restricts it to a yes or no style value.
                Me.subSmpSwitchFeaturePkgStdSwLsrBlockInternationalLongDistanceField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subSmpSwitchFeaturePkgStdSwRacf() As String
            Get
                Return Me.subSmpSwitchFeaturePkgStdSwRacfField
            End Get
            Set
                Me.subSmpSwitchFeaturePkgStdSwRacfField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subSmpSwitchFeaturePkgStdSwSca() As String
            Get
                Return Me.subSmpSwitchFeaturePkgStdSwScaField
            End Get
            Set
                Me.subSmpSwitchFeaturePkgStdSwScaField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subSmpSwitchFeaturePkgStdSwScf() As String
            Get
                Return Me.subSmpSwitchFeaturePkgStdSwScfField
            End Get
            Set
                Me.subSmpSwitchFeaturePkgStdSwScfField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subSmpSwitchFeaturePkgStdSwScr() As String
            Get
                Return Me.subSmpSwitchFeaturePkgStdSwScrField
            End Get
            Set
                Me.subSmpSwitchFeaturePkgStdSwScrField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subSmpSwitchFeaturePkgStdSwSpcal2() As String
            Get
                Return Me.subSmpSwitchFeaturePkgStdSwSpcal2Field
            End Get
            Set
                Me.subSmpSwitchFeaturePkgStdSwSpcal2Field = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subSmpSwitchFeaturePkgStdSwSpcall() As String
            Get
                Return Me.subSmpSwitchFeaturePkgStdSwSpcallField
            End Get
            Set
                Me.subSmpSwitchFeaturePkgStdSwSpcallField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subSmpSwitchFeaturePkgStdSwSubscribed() As String
            Get
                Return Me.subSmpSwitchFeaturePkgStdSwSubscribedField
            End Get
            Set
                Me.subSmpSwitchFeaturePkgStdSwSubscribedField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subSmpSwitchFeaturePkgStdSwTdn() As String
            Get
                Return Me.subSmpSwitchFeaturePkgStdSwTdnField
            End Get
            Set
                Me.subSmpSwitchFeaturePkgStdSwTdnField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subSmpSwitchFeaturePkgStdSwTwc() As String
            Get
                Return Me.subSmpSwitchFeaturePkgStdSwTwcField
            End Get
            Set
                Me.subSmpSwitchFeaturePkgStdSwTwcField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subSmpVoiceLineEXTERNALKEY() As String
            Get
                ' Returns the voice line key as stored. Nothing relates it to the other
                ' external-key members of this class.
                Return Me.subSmpVoiceLineEXTERNALKEYField
            End Get
            Set
                ' Setting this member does not fill VoiceLine.externalKey; the two classes are
                ' filled separately.
                Me.subSmpVoiceLineEXTERNALKEYField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.SoapTypeAttribute(Namespace:="java:webservices.types"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class VoiceLine
        
        ''' <summary>
        ''' Has two nullable string members and nothing else, so a new instance serializes as two
        ''' nil-marked elements.
        ''' </summary>
        Private externalKeyField As String
        
        Private telephoneNumberField As String
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property externalKey() As String
            Get
                ' Returns Nothing until set. It is then written as a nil element rather than being
                ' left out.
                Return Me.externalKeyField
            End Get
            Set
                ' Stored as given with no format check, so an empty key "" is kept and sent as an
                ' empty element.
                Me.externalKeyField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property telephoneNumber() As String
            Get
                ' Returns the number text exactly as it was assigned or read from a response.
                Return Me.telephoneNumberField
            End Get
            Set
                ' Plain assignment with no normalisation. It does not affect externalKey, and
                ' nothing requires both members to be set together.
                Me.telephoneNumberField = value
            End Set
        End Property
    End Class
End Namespace
