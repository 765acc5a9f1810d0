' Carries 107 string values as a plain data object for SOAP-encoded XML, with its encoded type
' placed in the java:webservices.types namespace, and turns on Option Strict and Option Explicit
' so implicit narrowing, late binding and undeclared variables fail at compile time. Each public
' property reads and writes exactly one private backing field, with no validation, conversion or
' side effect, so the value set is the value serialized. Every property is marked nullable, so a
' member still holding Nothing is written as a nil element instead of being left out. No
' constructor or initializer exists, so all fields start as Nothing and can be set in any order.
Option Strict On
Option Explicit On

Imports System
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.ComponentModel
Imports System.Xml.Serialization

Namespace WSMemberServices
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="java:webservices.types")>  _
    Partial Public Class AddVoiceLineNoMacInfo
        
        ''' <summary>
        ''' Only member outside the shared name prefixes. The class is marked Serializable, and
        ''' formatters that honor that attribute store private fields under their own names.
        ''' Renaming any backing field therefore changes that stored form, even though the XML
        ''' element names, which come from the properties, stay the same.
        ''' </summary>
        Private accountField As String
        
        ''' <summary>
        ''' One of three members with the opt prefix. The code treats them no differently from the
        ''' sub members: they default to Nothing, accept any text and are serialized the same way.
        ''' This porting flag is not linked to the LnpPortingStatus and PortingStatus members of the
        ''' same dial-tone group.
        ''' </summary>
        Private optSubSmpSwitchDialToneAccessCmsPortingFlagField As String
        
        ''' <summary>
        ''' No sub-prefixed member ends in plain SwCfda. The base Cfda value lives only here, while
        ''' CfdaActive, CfdaForwardToAlways, CfdaForwardToDn and CfdaRingPeriod carry the sub
        ''' prefix, so a complete Cfda setting spans both name families.
        ''' </summary>
        Private optSubSmpSwitchFeaturePkgStdSwCfdaField As String
        
        ''' <summary>
        ''' Split the same way as Cfda. The base Lsr value exists only under opt, while LsrActive
        ''' and the six LsrBlock members carry the sub prefix, and assigning any one of them never
        ''' touches the others.
        ''' </summary>
        Private optSubSmpSwitchFeaturePkgStdSwLsrField As String
        
        ''' <summary>
        ''' Sole member of its group and the first of seven members ending in EXTERNALKEY. Each key
        ''' is an independent string, and nothing here checks that the keys are filled, unique or
        ''' consistent with one another.
        ''' </summary>
        Private subAddressEXTERNALKEYField As String
        
        ''' <summary>
        ''' Starts the ten members sharing the subPrimarySelfcareAccess prefix. Within each prefix,
        ''' the members are declared in alphabetical order of their suffixes.
        ''' </summary>
        Private subPrimarySelfcareAccessCountryField As String
        
        Private subPrimarySelfcareAccessEXTERNALKEYField As String
        
        ''' <summary>
        ''' Reads like a yes/no flag but is a String, so any text is stored and no Boolean
        ''' conversion occurs. Under Option Strict, assigning a Boolean here needs an explicit
        ''' conversion such as ToString.
        ''' </summary>
        Private subPrimarySelfcareAccessForcePswdChgField As String
        
        ''' <summary>
        ''' Holds a single String rather than a collection. Any grouping of several values has to
        ''' travel inside that one text, because the class neither splits nor joins it.
        ''' </summary>
        Private subPrimarySelfcareAccessGroupsField As String
        
        Private subPrimarySelfcareAccessLanguageField As String
        
        ''' <summary>
        ''' Held as text, not a number. "3" is stored exactly as given, nothing parses it or checks
        ''' its range, and an Integer assigned here needs an explicit conversion under Option
        ''' Strict.
        ''' </summary>
        Private subPrimarySelfcareAccessNumOfAttemptsField As String
        
        ''' <summary>
        ''' Independent of ForcePswdChg and NumOfAttempts. Setting any of these three leaves the
        ''' other two untouched, so each selfcare setting needs its own assignment.
        ''' </summary>
        Private subPrimarySelfcareAccessOverrideEmailAgingField As String
        
        Private subPrimarySelfcareAccessSelfSvcAccessScopeField As String
        
        ''' <summary>
        ''' First and last names are stored verbatim, with no trimming, casing change or length
        ''' limit applied before they reach the serializer.
        ''' </summary>
        Private subPrimarySelfcareAccessUserFirstNameField As String
        
        Private subPrimarySelfcareAccessUserLastNameField As String
        
        ''' <summary>
        ''' The prefix is spelled subSampSub, not subSmp. The element name is copied from the
        ''' property, so changing this spelling changes the element name the serializer writes and
        ''' the one it looks for when reading.
        ''' </summary>
        Private subSampSubEXTERNALKEYField As String
        
        ''' <summary>
        ''' Sole member of its group. Like every key here, it defaults to Nothing and is written as
        ''' a nil element until it is set.
        ''' </summary>
        Private subSmpEmtaPcVoipAccessEXTERNALKEYField As String
        
        ''' <summary>
        ''' Starts the 23 members sharing the subSmpSwitchDialToneAccess prefix. A further dial-tone
        ''' value, CmsPortingFlag, carries the opt prefix and is declared near the top with the
        ''' other opt members.
        ''' </summary>
        Private subSmpSwitchDialToneAccessAnnounceLanguageField As String
        
        Private subSmpSwitchDialToneAccessAssignedEquipmentField As String
        
        ''' <summary>
        ''' Separate from the six LsrBlock members of the feature package. Nothing copies or
        ''' reconciles a value between them.
        ''' </summary>
        Private subSmpSwitchDialToneAccessCallBlockingField As String
        
        Private subSmpSwitchDialToneAccessCallingPlanField As String
        
        ''' <summary>
        ''' Shares its suffix with subSmpSwitchFeaturePkgStdSwCnd. The two are distinct fields and
        ''' distinct elements, and setting one leaves the other as it was.
        ''' </summary>
        Private subSmpSwitchDialToneAccessCndField As String
        
        Private subSmpSwitchDialToneAccessCosField As String
        
        Private subSmpSwitchDialToneAccessDtAdminStatusField As String
        
        Private subSmpSwitchDialToneAccessEXTERNALKEYField As String
        
        Private subSmpSwitchDialToneAccessIntentionalFeatureExceptionField As String
        
        ''' <summary>
        ''' InterCic, IntlCic and IntraCic differ only in their middle syllable. Each is its own
        ''' field and element, so a value assigned to the wrong one is serialized without complaint.
        ''' </summary>
        Private subSmpSwitchDialToneAccessInterCicField As String
        
        Private subSmpSwitchDialToneAccessIntlCicField As String
        
        Private subSmpSwitchDialToneAccessIntraCicField As String
        
        ''' <summary>
        ''' A String, so any text is accepted and no Boolean parse is attempted.
        ''' </summary>
        Private subSmpSwitchDialToneAccessIsPrimaryField As String
        
        Private subSmpSwitchDialToneAccessLineTypeField As String
        
        ''' <summary>
        ''' LnpPortingStatus, PortingStatus and the opt CmsPortingFlag are three unlinked values.
        ''' The class enforces no rule between them.
        ''' </summary>
        Private subSmpSwitchDialToneAccessLnpPortingStatusField As String
        
        ''' <summary>
        ''' Stored as text. No host-name parsing or lookup happens here.
        ''' </summary>
        Private subSmpSwitchDialToneAccessMtaFqdnField As String
        
        ''' <summary>
        ''' Also text rather than a port number. Nothing converts it to an integer or checks a
        ''' range.
        ''' </summary>
        Private subSmpSwitchDialToneAccessMtaVoicePortField As String
        
        Private subSmpSwitchDialToneAccessPortingStatusField As String
        
        Private subSmpSwitchDialToneAccessPrimaryRingField As String
        
        ''' <summary>
        ''' PrimaryTelephoneNumber and TelephoneNumber are separate fields. Setting one never fills
        ''' the other, and neither has its digits, punctuation or length checked.
        ''' </summary>
        Private subSmpSwitchDialToneAccessPrimaryTelephoneNumberField As String
        
        Private subSmpSwitchDialToneAccessProtocolField As String
        
        ''' <summary>
        ''' Kept as a String rather than a Date, so no culture or time-zone conversion is applied.
        ''' The text is serialized exactly as the caller formatted it.
        ''' </summary>
        Private subSmpSwitchDialToneAccessRequestedActivationDateField As String
        
        Private subSmpSwitchDialToneAccessTelephoneNumberField As String
        
        ''' <summary>
        ''' Starts the 66 members sharing the subSmpSwitchFeaturePkgStd prefix: this key plus 65 Sw
        ''' members. Two more Sw values, Cfda and Lsr, carry the opt prefix instead.
        ''' </summary>
        Private subSmpSwitchFeaturePkgStdEXTERNALKEYField As String
        
        ''' <summary>
        ''' Ac has a DenyAc counterpart declared further down. The two are independent strings, and
        ''' the class does not prevent both from being set.
        ''' </summary>
        Private subSmpSwitchFeaturePkgStdSwAcField As String
        
        ''' <summary>
        ''' Acr and AcrActive form the first of several base and Active pairs; the others are Cfbl,
        ''' Cfda, Cfv, Dnd, Drcw, Lsr, Rmi, Sca, Scf, Scr and Wml. No pair is tied in code, so an
        ''' Active value can be set while its base is still Nothing.
        ''' </summary>
        Private subSmpSwitchFeaturePkgStdSwAcrField As String
        
        Private subSmpSwitchFeaturePkgStdSwAcrActiveField As String
        
        ''' <summary>
        ''' Ar has a DenyAr counterpart declared later, with no link between them in code.
        ''' </summary>
        Private subSmpSwitchFeaturePkgStdSwArField As String
        
        Private subSmpSwitchFeaturePkgStdSwAulField As String
        
        Private subSmpSwitchFeaturePkgStdSwCcwField As String
        
        ''' <summary>
        ''' Starts the four Cfbl members: the base value, Active, ForwardToAlways and ForwardToDn.
        ''' The two forward-to values are plain text and are not checked against each other.
        ''' </summary>
        Private subSmpSwitchFeaturePkgStdSwCfblField As String
        
        Private subSmpSwitchFeaturePkgStdSwCfblActiveField As String
        
        Private subSmpSwitchFeaturePkgStdSwCfblForwardToAlwaysField As String
        
        Private subSmpSwitchFeaturePkgStdSwCfblForwardToDnField As String
        
        ''' <summary>
        ''' This Active value and the three Cfda members after it use the sub prefix, while the base
        ''' Cfda value is the opt member declared near the top.
        ''' </summary>
        Private subSmpSwitchFeaturePkgStdSwCfdaActiveField As String
        
        Private subSmpSwitchFeaturePkgStdSwCfdaForwardToAlwaysField As String
        
        Private subSmpSwitchFeaturePkgStdSwCfdaForwardToDnField As String
        
        ''' <summary>
        ''' Text, not a number. No count or duration is parsed from it.
        ''' </summary>
        Private subSmpSwitchFeaturePkgStdSwCfdaRingPeriodField As String
        
        Private subSmpSwitchFeaturePkgStdSwCfvField As String
        
        Private subSmpSwitchFeaturePkgStdSwCfvActiveField As String
        
        Private subSmpSwitchFeaturePkgStdSwCidbField As String
        
        ''' <summary>
        ''' CidbPubAnon is a separate field from Cidb. Neither property reads or sets the other.
        ''' </summary>
        Private subSmpSwitchFeaturePkgStdSwCidbPubAnonField As String
        
        Private subSmpSwitchFeaturePkgStdSwCidcwField As String
        
        Private subSmpSwitchFeaturePkgStdSwCnamField As String
        
        Private subSmpSwitchFeaturePkgStdSwCndField As String
        
        Private subSmpSwitchFeaturePkgStdSwCotField As String
        
        Private subSmpSwitchFeaturePkgStdSwCwField As String
        
        Private subSmpSwitchFeaturePkgStdSwCwrField As String
        
        Private subSmpSwitchFeaturePkgStdSwCxrField As String
        
        ''' <summary>
        ''' Starts the four Deny members. Each is a standalone String with no coupling to the Ac, Ar
        ''' or other members whose suffix it repeats.
        ''' </summary>
        Private subSmpSwitchFeaturePkgStdSwDenyAcField As String
        
        Private subSmpSwitchFeaturePkgStdSwDenyArField As String
        
        Private subSmpSwitchFeaturePkgStdSwDenyUcfvField As String
        
        Private subSmpSwitchFeaturePkgStdSwDenyUtwcField As String
        
        Private subSmpSwitchFeaturePkgStdSwDndField As String
        
        Private subSmpSwitchFeaturePkgStdSwDndActiveField As String
        
        ''' <summary>
        ''' DndDndgrp is a third Dnd value beside Dnd and DndActive, and no rule binds the three
        ''' together.
        ''' </summary>
        Private subSmpSwitchFeaturePkgStdSwDndDndgrpField As String
        
        Private subSmpSwitchFeaturePkgStdSwDrcwField As String
        
        Private subSmpSwitchFeaturePkgStdSwDrcwActiveField As String
        
        Private subSmpSwitchFeaturePkgStdSwLsrActiveField As String
        
        ''' <summary>
        ''' Starts the six LsrBlock members. They are independent strings, and none is derived from
        ''' the opt Lsr value or from LsrActive.
        ''' </summary>
        Private subSmpSwitchFeaturePkgStdSwLsrBlockDirectoryAssistanceFlagField As String
        
        Private subSmpSwitchFeaturePkgStdSwLsrBlockDomesticLongDistanceField As String
        
        Private subSmpSwitchFeaturePkgStdSwLsrBlockInternationalLongDistanceField As String
        
        Private subSmpSwitchFeaturePkgStdSwLsrBlockOperatorAssistanceFlagField As String
        
        Private subSmpSwitchFeaturePkgStdSwLsrBlockPayPerCallField As String
        
        Private subSmpSwitchFeaturePkgStdSwLsrBlockTollFreeFlagField As String
        
        Private subSmpSwitchFeaturePkgStdSwOcaaField As String
        
        Private subSmpSwitchFeaturePkgStdSwRacfField As String
        
        ''' <summary>
        ''' RacfPin is stored and returned verbatim, like every other member, and is serialized with
        ''' the rest whenever the object is written.
        ''' </summary>
        Private subSmpSwitchFeaturePkgStdSwRacfPinField As String
        
        Private subSmpSwitchFeaturePkgStdSwRchdField As String
        
        Private subSmpSwitchFeaturePkgStdSwRdaField As String
        
        Private subSmpSwitchFeaturePkgStdSwRmiField As String
        
        Private subSmpSwitchFeaturePkgStdSwRmiActiveField As String
        
        Private subSmpSwitchFeaturePkgStdSwScaField As String
        
        Private subSmpSwitchFeaturePkgStdSwScaActiveField As String
        
        ''' <summary>
        ''' ScaDndonly is a third Sca value next to Sca and ScaActive, with no shared logic between
        ''' them.
        ''' </summary>
        Private subSmpSwitchFeaturePkgStdSwScaDndonlyField As String
        
        Private subSmpSwitchFeaturePkgStdSwScfField As String
        
        Private subSmpSwitchFeaturePkgStdSwScfActiveField As String
        
        Private subSmpSwitchFeaturePkgStdSwScrField As String
        
        Private subSmpSwitchFeaturePkgStdSwScrActiveField As String
        
        ''' <summary>
        ''' Spcal2 and Spcall sit next to each other and differ only in a final 2 versus l. They are
        ''' separate fields and elements, so mixing them up sends the value under the other name.
        ''' </summary>
        Private subSmpSwitchFeaturePkgStdSwSpcal2Field As String
        
        Private subSmpSwitchFeaturePkgStdSwSpcallField As String
        
        ''' <summary>
        ''' Subscribed is one String for the whole package. It is not computed from the individual
        ''' Sw members, and setting it does not affect them.
        ''' </summary>
        Private subSmpSwitchFeaturePkgStdSwSubscribedField As String
        
        Private subSmpSwitchFeaturePkgStdSwTdnField As String
        
        Private subSmpSwitchFeaturePkgStdSwTwcField As String
        
        Private subSmpSwitchFeaturePkgStdSwVmeadnField As String
        
        Private subSmpSwitchFeaturePkgStdSwVmwiField As String
        
        Private subSmpSwitchFeaturePkgStdSwWmlField As String
        
        Private subSmpSwitchFeaturePkgStdSwWmlActiveField As String
        
        ''' <summary>
        ''' WmlTimeout is text, so no numeric parse or range check applies.
        ''' </summary>
        Private subSmpSwitchFeaturePkgStdSwWmlTimeoutField As String
        
        ''' <summary>
        ''' Last field and sole member of the subSmpVoiceLine group; it is the seventh EXTERNALKEY.
        ''' Like the others, it defaults to Nothing.
        ''' </summary>
        Private subSmpVoiceLineEXTERNALKEYField As String
        
        ''' <summary>
        ''' SoapElementAttribute is honored only when the serializer is built for SOAP encoding.
        ''' With IsNullable set, a property still holding Nothing is written as an element flagged
        ''' nil rather than dropped. Because no ElementName is given, the element takes the property
        ''' name exactly, here the lowercase account.
        ''' </summary>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property account() As String
            Get
                ' Returns the stored reference. .NET strings are immutable, so a caller cannot
                ' alter the held value through what it gets back; the only way to change it is the
                ' setter.
                Return Me.accountField
            End Get
            Set
                ' The Set accessor has no explicit parameter, so VB supplies an implicit String
                ' parameter named value. It is stored as given: Nothing, an empty string and any
                ' other text are all accepted. There is no trimming or change notification, and
                ' the last assignment wins. On output, Nothing becomes a nil element and an empty
                ' string becomes an empty element.
                Me.accountField = value
            End Set
        End Property
        
        ''' <summary>
        ''' The element name is the full property name, opt prefix included. Renaming the property,
        ''' or changing its case, changes the XML that is written and the element matched when
        ''' reading. If the plain literal XML serializer is used instead of SOAP encoding, this
        ''' attribute is ignored, and a Nothing value is omitted rather than sent as nil.
        ''' </summary>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property optSubSmpSwitchDialToneAccessCmsPortingFlag() As String
            Get
                Return Me.optSubSmpSwitchDialToneAccessCmsPortingFlagField
            End Get
            Set
                Me.optSubSmpSwitchDialToneAccessCmsPortingFlagField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Reading this property reports only the opt Cfda value;
        ''' subSmpSwitchFeaturePkgStdSwCfdaActive must be read separately.
        ''' </summary>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property optSubSmpSwitchFeaturePkgStdSwCfda() As String
            Get
                Return Me.optSubSmpSwitchFeaturePkgStdSwCfdaField
            End Get
            Set
                Me.optSubSmpSwitchFeaturePkgStdSwCfdaField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property optSubSmpSwitchFeaturePkgStdSwLsr() As String
            Get
                Return Me.optSubSmpSwitchFeaturePkgStdSwLsrField
            End Get
            Set
                Me.optSubSmpSwitchFeaturePkgStdSwLsrField = value
            End Set
        End Property
        
        ''' <summary>
        ''' When reading a message that lacks this element, the field stays Nothing, which is the
        ''' same state a nil element produces. After deserialization, the two cases cannot be told
        ''' apart.
        ''' </summary>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subAddressEXTERNALKEY() As String
            Get
                Return Me.subAddressEXTERNALKEYField
            End Get
            Set
                Me.subAddressEXTERNALKEYField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subPrimarySelfcareAccessCountry() As String
            Get
                Return Me.subPrimarySelfcareAccessCountryField
            End Get
            Set
                Me.subPrimarySelfcareAccessCountryField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subPrimarySelfcareAccessEXTERNALKEY() As String
            Get
                Return Me.subPrimarySelfcareAccessEXTERNALKEYField
            End Get
            Set
                Me.subPrimarySelfcareAccessEXTERNALKEYField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subPrimarySelfcareAccessForcePswdChg() As String
            Get
                Return Me.subPrimarySelfcareAccessForcePswdChgField
            End Get
            Set
                Me.subPrimarySelfcareAccessForcePswdChgField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subPrimarySelfcareAccessGroups() As String
            Get
                Return Me.subPrimarySelfcareAccessGroupsField
            End Get
            Set
                Me.subPrimarySelfcareAccessGroupsField = value
            End Set
        End Property
        
        ''' <summary>
        ''' This selfcare language is separate from subSmpSwitchDialToneAccessAnnounceLanguage.
        ''' Setting one does not set the other.
        ''' </summary>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subPrimarySelfcareAccessLanguage() As String
            Get
                Return Me.subPrimarySelfcareAccessLanguageField
            End Get
            Set
                Me.subPrimarySelfcareAccessLanguageField = value
            End Set
        End Property
        
        ''' <summary>
        ''' The getter hands back text, so code that needs a count has to parse it. For example,
        ''' Integer.Parse on "3" yields 3, while Integer.Parse on Nothing throws
        ''' ArgumentNullException.
        ''' </summary>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subPrimarySelfcareAccessNumOfAttempts() As String
            Get
                Return Me.subPrimarySelfcareAccessNumOfAttemptsField
            End Get
            Set
                Me.subPrimarySelfcareAccessNumOfAttemptsField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subPrimarySelfcareAccessOverrideEmailAging() As String
            Get
                Return Me.subPrimarySelfcareAccessOverrideEmailAgingField
            End Get
            Set
                Me.subPrimarySelfcareAccessOverrideEmailAgingField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subPrimarySelfcareAccessSelfSvcAccessScope() As String
            Get
                Return Me.subPrimarySelfcareAccessSelfSvcAccessScopeField
            End Get
            Set
                Me.subPrimarySelfcareAccessSelfSvcAccessScopeField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subPrimarySelfcareAccessUserFirstName() As String
            Get
                Return Me.subPrimarySelfcareAccessUserFirstNameField
            End Get
            Set
                Me.subPrimarySelfcareAccessUserFirstNameField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subPrimarySelfcareAccessUserLastName() As String
            Get
                Return Me.subPrimarySelfcareAccessUserLastNameField
            End Get
            Set
                Me.subPrimarySelfcareAccessUserLastNameField = value
            End Set
        End Property
        
        ''' <summary>
        ''' The wire name keeps the subSampSub spelling, so a message carrying a subSmpSub element
        ''' would not bind to this property.
        ''' </summary>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subSampSubEXTERNALKEY() As String
            Get
                Return Me.subSampSubEXTERNALKEYField
            End Get
            Set
                Me.subSampSubEXTERNALKEYField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subSmpEmtaPcVoipAccessEXTERNALKEY() As String
            Get
                Return Me.subSmpEmtaPcVoipAccessEXTERNALKEYField
            End Get
            Set
                Me.subSmpEmtaPcVoipAccessEXTERNALKEYField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subSmpSwitchDialToneAccessAnnounceLanguage() As String
            Get
                Return Me.subSmpSwitchDialToneAccessAnnounceLanguageField
            End Get
            Set
                Me.subSmpSwitchDialToneAccessAnnounceLanguageField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subSmpSwitchDialToneAccessAssignedEquipment() As String
            Get
                Return Me.subSmpSwitchDialToneAccessAssignedEquipmentField
            End Get
            Set
                Me.subSmpSwitchDialToneAccessAssignedEquipmentField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subSmpSwitchDialToneAccessCallBlocking() As String
            Get
                Return Me.subSmpSwitchDialToneAccessCallBlockingField
            End Get
            Set
                Me.subSmpSwitchDialToneAccessCallBlockingField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subSmpSwitchDialToneAccessCallingPlan() As String
            Get
                Return Me.subSmpSwitchDialToneAccessCallingPlanField
            End Get
            Set
                Me.subSmpSwitchDialToneAccessCallingPlanField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subSmpSwitchDialToneAccessCnd() As String
            Get
                Return Me.subSmpSwitchDialToneAccessCndField
            End Get
            Set
                Me.subSmpSwitchDialToneAccessCndField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subSmpSwitchDialToneAccessCos() As String
            Get
                Return Me.subSmpSwitchDialToneAccessCosField
            End Get
            Set
                Me.subSmpSwitchDialToneAccessCosField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subSmpSwitchDialToneAccessDtAdminStatus() As String
            Get
                Return Me.subSmpSwitchDialToneAccessDtAdminStatusField
            End Get
            Set
                Me.subSmpSwitchDialToneAccessDtAdminStatusField = value
            End Set
        End Property
        
        ''' <summary>
        ''' XML element names are case-sensitive. The uppercase EXTERNALKEY in this and the other
        ''' six key properties must appear exactly so, and an element spelled ExternalKey would not
        ''' bind here.
        ''' </summary>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subSmpSwitchDialToneAccessEXTERNALKEY() As String
            Get
                Return Me.subSmpSwitchDialToneAccessEXTERNALKEYField
            End Get
            Set
                Me.subSmpSwitchDialToneAccessEXTERNALKEYField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subSmpSwitchDialToneAccessIntentionalFeatureException() As String
            Get
                Return Me.subSmpSwitchDialToneAccessIntentionalFeatureExceptionField
            End Get
            Set
                Me.subSmpSwitchDialToneAccessIntentionalFeatureExceptionField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subSmpSwitchDialToneAccessInterCic() As String
            Get
                Return Me.subSmpSwitchDialToneAccessInterCicField
            End Get
            Set
                Me.subSmpSwitchDialToneAccessInterCicField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subSmpSwitchDialToneAccessIntlCic() As String
            Get
                Return Me.subSmpSwitchDialToneAccessIntlCicField
            End Get
            Set
                Me.subSmpSwitchDialToneAccessIntlCicField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subSmpSwitchDialToneAccessIntraCic() As String
            Get
                Return Me.subSmpSwitchDialToneAccessIntraCicField
            End Get
            Set
                Me.subSmpSwitchDialToneAccessIntraCicField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subSmpSwitchDialToneAccessIsPrimary() As String
            Get
                Return Me.subSmpSwitchDialToneAccessIsPrimaryField
            End Get
            Set
                Me.subSmpSwitchDialToneAccessIsPrimaryField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subSmpSwitchDialToneAccessLineType() As String
            Get
                Return Me.subSmpSwitchDialToneAccessLineTypeField
            End Get
            Set
                Me.subSmpSwitchDialToneAccessLineTypeField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subSmpSwitchDialToneAccessLnpPortingStatus() As String
            Get
                Return Me.subSmpSwitchDialToneAccessLnpPortingStatusField
            End Get
            Set
                Me.subSmpSwitchDialToneAccessLnpPortingStatusField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subSmpSwitchDialToneAccessMtaFqdn() As String
            Get
                Return Me.subSmpSwitchDialToneAccessMtaFqdnField
            End Get
            Set
                Me.subSmpSwitchDialToneAccessMtaFqdnField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Returned as text. For example, Integer.Parse on "2" gives 2; leading and trailing spaces
        ''' are also accepted by the default number style, but other characters throw
        ''' FormatException.
        ''' </summary>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subSmpSwitchDialToneAccessMtaVoicePort() As String
            Get
                Return Me.subSmpSwitchDialToneAccessMtaVoicePortField
            End Get
            Set
                Me.subSmpSwitchDialToneAccessMtaVoicePortField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subSmpSwitchDialToneAccessPortingStatus() As String
            Get
                Return Me.subSmpSwitchDialToneAccessPortingStatusField
            End Get
            Set
                Me.subSmpSwitchDialToneAccessPortingStatusField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subSmpSwitchDialToneAccessPrimaryRing() As String
            Get
                Return Me.subSmpSwitchDialToneAccessPrimaryRingField
            End Get
            Set
                Me.subSmpSwitchDialToneAccessPrimaryRingField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Distinct element from subSmpSwitchDialToneAccessTelephoneNumber. A reader that takes one
        ''' property sees nothing from the other.
        ''' </summary>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subSmpSwitchDialToneAccessPrimaryTelephoneNumber() As String
            Get
                Return Me.subSmpSwitchDialToneAccessPrimaryTelephoneNumberField
            End Get
            Set
                Me.subSmpSwitchDialToneAccessPrimaryTelephoneNumberField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subSmpSwitchDialToneAccessProtocol() As String
            Get
                Return Me.subSmpSwitchDialToneAccessProtocolField
            End Get
            Set
                Me.subSmpSwitchDialToneAccessProtocolField = value
            End Set
        End Property
        
        ''' <summary>
        ''' The class never parses this value. Passing the returned text to Date.Parse would apply
        ''' the current culture, so the same string can read differently on machines with different
        ''' regional settings.
        ''' </summary>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subSmpSwitchDialToneAccessRequestedActivationDate() As String
            Get
                Return Me.subSmpSwitchDialToneAccessRequestedActivationDateField
            End Get
            Set
                Me.subSmpSwitchDialToneAccessRequestedActivationDateField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subSmpSwitchDialToneAccessTelephoneNumber() As String
            Get
                Return Me.subSmpSwitchDialToneAccessTelephoneNumberField
            End Get
            Set
                Me.subSmpSwitchDialToneAccessTelephoneNumberField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subSmpSwitchFeaturePkgStdEXTERNALKEY() As String
            Get
                Return Me.subSmpSwitchFeaturePkgStdEXTERNALKEYField
            End Get
            Set
                Me.subSmpSwitchFeaturePkgStdEXTERNALKEYField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subSmpSwitchFeaturePkgStdSwAc() As String
            Get
                Return Me.subSmpSwitchFeaturePkgStdSwAcField
            End Get
            Set
                Me.subSmpSwitchFeaturePkgStdSwAcField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subSmpSwitchFeaturePkgStdSwAcr() As String
            Get
                Return Me.subSmpSwitchFeaturePkgStdSwAcrField
            End Get
            Set
                Me.subSmpSwitchFeaturePkgStdSwAcrField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subSmpSwitchFeaturePkgStdSwAcrActive() As String
            Get
                Return Me.subSmpSwitchFeaturePkgStdSwAcrActiveField
            End Get
            Set
                Me.subSmpSwitchFeaturePkgStdSwAcrActiveField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subSmpSwitchFeaturePkgStdSwAr() As String
            Get
                Return Me.subSmpSwitchFeaturePkgStdSwArField
            End Get
            Set
                Me.subSmpSwitchFeaturePkgStdSwArField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subSmpSwitchFeaturePkgStdSwAul() As String
            Get
                Return Me.subSmpSwitchFeaturePkgStdSwAulField
            End Get
            Set
                Me.subSmpSwitchFeaturePkgStdSwAulField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subSmpSwitchFeaturePkgStdSwCcw() As String
            Get
                Return Me.subSmpSwitchFeaturePkgStdSwCcwField
            End Get
            Set
                Me.subSmpSwitchFeaturePkgStdSwCcwField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subSmpSwitchFeaturePkgStdSwCfbl() As String
            Get
                Return Me.subSmpSwitchFeaturePkgStdSwCfblField
            End Get
            Set
                Me.subSmpSwitchFeaturePkgStdSwCfblField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subSmpSwitchFeaturePkgStdSwCfblActive() As String
            Get
                Return Me.subSmpSwitchFeaturePkgStdSwCfblActiveField
            End Get
            Set
                Me.subSmpSwitchFeaturePkgStdSwCfblActiveField = value
            End Set
        End Property
        
        ''' <summary>
        ''' The Cfbl forward-to pair and the Cfda forward-to pair are four distinct properties.
        ''' Filling the Cfbl ones leaves the Cfda ones at Nothing.
        ''' </summary>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subSmpSwitchFeaturePkgStdSwCfblForwardToAlways() As String
            Get
                Return Me.subSmpSwitchFeaturePkgStdSwCfblForwardToAlwaysField
            End Get
            Set
                Me.subSmpSwitchFeaturePkgStdSwCfblForwardToAlwaysField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subSmpSwitchFeaturePkgStdSwCfblForwardToDn() As String
            Get
                Return Me.subSmpSwitchFeaturePkgStdSwCfblForwardToDnField
            End Get
            Set
                Me.subSmpSwitchFeaturePkgStdSwCfblForwardToDnField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subSmpSwitchFeaturePkgStdSwCfdaActive() As String
            Get
                Return Me.subSmpSwitchFeaturePkgStdSwCfdaActiveField
            End Get
            Set
                Me.subSmpSwitchFeaturePkgStdSwCfdaActiveField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subSmpSwitchFeaturePkgStdSwCfdaForwardToAlways() As String
            Get
                Return Me.subSmpSwitchFeaturePkgStdSwCfdaForwardToAlwaysField
            End Get
            Set
                Me.subSmpSwitchFeaturePkgStdSwCfdaForwardToAlwaysField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subSmpSwitchFeaturePkgStdSwCfdaForwardToDn() As String
            Get
                Return Me.subSmpSwitchFeaturePkgStdSwCfdaForwardToDnField
            End Get
            Set
                Me.subSmpSwitchFeaturePkgStdSwCfdaForwardToDnField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Same text-only handling as the other count-like members. Integer.TryParse on Nothing
        ''' returns False and yields 0, so an unset ring period and a "0" both give 0 after
        ''' TryParse.
        ''' </summary>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subSmpSwitchFeaturePkgStdSwCfdaRingPeriod() As String
            Get
                Return Me.subSmpSwitchFeaturePkgStdSwCfdaRingPeriodField
            End Get
            Set
                Me.subSmpSwitchFeaturePkgStdSwCfdaRingPeriodField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subSmpSwitchFeaturePkgStdSwCfv() As String
            Get
                Return Me.subSmpSwitchFeaturePkgStdSwCfvField
            End Get
            Set
                Me.subSmpSwitchFeaturePkgStdSwCfvField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subSmpSwitchFeaturePkgStdSwCfvActive() As String
            Get
                Return Me.subSmpSwitchFeaturePkgStdSwCfvActiveField
            End Get
            Set
                Me.subSmpSwitchFeaturePkgStdSwCfvActiveField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subSmpSwitchFeaturePkgStdSwCidb() As String
            Get
                Return Me.subSmpSwitchFeaturePkgStdSwCidbField
            End Get
            Set
                Me.subSmpSwitchFeaturePkgStdSwCidbField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subSmpSwitchFeaturePkgStdSwCidbPubAnon() As String
            Get
                Return Me.subSmpSwitchFeaturePkgStdSwCidbPubAnonField
            End Get
            Set
                Me.subSmpSwitchFeaturePkgStdSwCidbPubAnonField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subSmpSwitchFeaturePkgStdSwCidcw() As String
            Get
                Return Me.subSmpSwitchFeaturePkgStdSwCidcwField
            End Get
            Set
                Me.subSmpSwitchFeaturePkgStdSwCidcwField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subSmpSwitchFeaturePkgStdSwCnam() As String
            Get
                Return Me.subSmpSwitchFeaturePkgStdSwCnamField
            End Get
            Set
                Me.subSmpSwitchFeaturePkgStdSwCnamField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subSmpSwitchFeaturePkgStdSwCnd() As String
            Get
                Return Me.subSmpSwitchFeaturePkgStdSwCndField
            End Get
            Set
                Me.subSmpSwitchFeaturePkgStdSwCndField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subSmpSwitchFeaturePkgStdSwCot() As String
            Get
                Return Me.subSmpSwitchFeaturePkgStdSwCotField
            End Get
            Set
                Me.subSmpSwitchFeaturePkgStdSwCotField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subSmpSwitchFeaturePkgStdSwCw() As String
            Get
                Return Me.subSmpSwitchFeaturePkgStdSwCwField
            End Get
            Set
                Me.subSmpSwitchFeaturePkgStdSwCwField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subSmpSwitchFeaturePkgStdSwCwr() As String
            Get
                Return Me.subSmpSwitchFeaturePkgStdSwCwrField
            End Get
            Set
                Me.subSmpSwitchFeaturePkgStdSwCwrField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subSmpSwitchFeaturePkgStdSwCxr() As String
            Get
                Return Me.subSmpSwitchFeaturePkgStdSwCxrField
            End Get
            Set
                Me.subSmpSwitchFeaturePkgStdSwCxrField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subSmpSwitchFeaturePkgStdSwDenyAc() As String
            Get
                Return Me.subSmpSwitchFeaturePkgStdSwDenyAcField
            End Get
            Set
                Me.subSmpSwitchFeaturePkgStdSwDenyAcField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subSmpSwitchFeaturePkgStdSwDenyAr() As String
            Get
                Return Me.subSmpSwitchFeaturePkgStdSwDenyArField
            End Get
            Set
                Me.subSmpSwitchFeaturePkgStdSwDenyArField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subSmpSwitchFeaturePkgStdSwDenyUcfv() As String
            Get
                Return Me.subSmpSwitchFeaturePkgStdSwDenyUcfvField
            End Get
            Set
                Me.subSmpSwitchFeaturePkgStdSwDenyUcfvField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subSmpSwitchFeaturePkgStdSwDenyUtwc() As String
            Get
                Return Me.subSmpSwitchFeaturePkgStdSwDenyUtwcField
            End Get
            Set
                Me.subSmpSwitchFeaturePkgStdSwDenyUtwcField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subSmpSwitchFeaturePkgStdSwDnd() As String
            Get
                Return Me.subSmpSwitchFeaturePkgStdSwDndField
            End Get
            Set
                Me.subSmpSwitchFeaturePkgStdSwDndField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subSmpSwitchFeaturePkgStdSwDndActive() As String
            Get
                Return Me.subSmpSwitchFeaturePkgStdSwDndActiveField
            End Get
            Set
                Me.subSmpSwitchFeaturePkgStdSwDndActiveField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subSmpSwitchFeaturePkgStdSwDndDndgrp() As String
            Get
                Return Me.subSmpSwitchFeaturePkgStdSwDndDndgrpField
            End Get
            Set
                Me.subSmpSwitchFeaturePkgStdSwDndDndgrpField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subSmpSwitchFeaturePkgStdSwDrcw() As String
            Get
                Return Me.subSmpSwitchFeaturePkgStdSwDrcwField
            End Get
            Set
                Me.subSmpSwitchFeaturePkgStdSwDrcwField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subSmpSwitchFeaturePkgStdSwDrcwActive() As String
            Get
                Return Me.subSmpSwitchFeaturePkgStdSwDrcwActiveField
            End Get
            Set
                Me.subSmpSwitchFeaturePkgStdSwDrcwActiveField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subSmpSwitchFeaturePkgStdSwLsrActive() As String
            Get
                Return Me.subSmpSwitchFeaturePkgStdSwLsrActiveField
            End Get
            Set
                Me.subSmpSwitchFeaturePkgStdSwLsrActiveField = value
            End Set
        End Property
        
        ''' <summary>
        ''' The first of the LsrBlock properties. Each serializes as its own element, so leaving one
        ''' unset sends it as nil, even when its siblings are filled.
        ''' </summary>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subSmpSwitchFeaturePkgStdSwLsrBlockDirectoryAssistanceFlag() As String
            Get
                Return Me.subSmpSwitchFeaturePkgStdSwLsrBlockDirectoryAssistanceFlagField
            End Get
            Set
                Me.subSmpSwitchFeaturePkgStdSwLsrBlockDirectoryAssistanceFlagField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subSmpSwitchFeaturePkgStdSwLsrBlockDomesticLongDistance() As String
            Get
                Return Me.subSmpSwitchFeaturePkgStdSwLsrBlockDomesticLongDistanceField
            End Get
            Set
                Me.subSmpSwitchFeaturePkgStdSwLsrBlockDomesticLongDistanceField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subSmpSwitchFeaturePkgStdSwLsrBlockInternationalLongDistance() As String
            Get
                Return Me.subSmpSwitchFeaturePkgStdSwLsrBlockInternationalLongDistanceField
            End Get
            Set
                Me.subSmpSwitchFeaturePkgStdSwLsrBlockInternationalLongDistanceField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subSmpSwitchFeaturePkgStdSwLsrBlockOperatorAssistanceFlag() As String
            Get
                Return Me.subSmpSwitchFeaturePkgStdSwLsrBlockOperatorAssistanceFlagField
            End Get
            Set
                Me.subSmpSwitchFeaturePkgStdSwLsrBlockOperatorAssistanceFlagField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subSmpSwitchFeaturePkgStdSwLsrBlockPayPerCall() As String
            Get
                Return Me.subSmpSwitchFeaturePkgStdSwLsrBlockPayPerCallField
            End Get
            Set
                Me.subSmpSwitchFeaturePkgStdSwLsrBlockPayPerCallField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subSmpSwitchFeaturePkgStdSwLsrBlockTollFreeFlag() As String
            Get
                Return Me.subSmpSwitchFeaturePkgStdSwLsrBlockTollFreeFlagField
            End Get
            Set
                Me.subSmpSwitchFeaturePkgStdSwLsrBlockTollFreeFlagField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subSmpSwitchFeaturePkgStdSwOcaa() As String
            Get
                Return Me.subSmpSwitchFeaturePkgStdSwOcaaField
            End Get
            Set
                Me.subSmpSwitchFeaturePkgStdSwOcaaField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subSmpSwitchFeaturePkgStdSwRacf() As String
            Get
                Return Me.subSmpSwitchFeaturePkgStdSwRacfField
            End Get
            Set
                Me.subSmpSwitchFeaturePkgStdSwRacfField = value
            End Set
        End Property
        
        ''' <summary>
        ''' The getter and setter add nothing beyond the plain field access, so the pin text
        ''' round-trips through serialization exactly as assigned.
        ''' </summary>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subSmpSwitchFeaturePkgStdSwRacfPin() As String
            Get
                Return Me.subSmpSwitchFeaturePkgStdSwRacfPinField
            End Get
            Set
                Me.subSmpSwitchFeaturePkgStdSwRacfPinField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subSmpSwitchFeaturePkgStdSwRchd() As String
            Get
                Return Me.subSmpSwitchFeaturePkgStdSwRchdField
            End Get
            Set
                Me.subSmpSwitchFeaturePkgStdSwRchdField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subSmpSwitchFeaturePkgStdSwRda() As String
            Get
                Return Me.subSmpSwitchFeaturePkgStdSwRdaField
            End Get
            Set
                Me.subSmpSwitchFeaturePkgStdSwRdaField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subSmpSwitchFeaturePkgStdSwRmi() As String
            Get
                Return Me.subSmpSwitchFeaturePkgStdSwRmiField
            End Get
            Set
                Me.subSmpSwitchFeaturePkgStdSwRmiField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subSmpSwitchFeaturePkgStdSwRmiActive() As String
            Get
                Return Me.subSmpSwitchFeaturePkgStdSwRmiActiveField
            End Get
            Set
                Me.subSmpSwitchFeaturePkgStdSwRmiActiveField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subSmpSwitchFeaturePkgStdSwSca() As String
            Get
                Return Me.subSmpSwitchFeaturePkgStdSwScaField
            End Get
            Set
                Me.subSmpSwitchFeaturePkgStdSwScaField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subSmpSwitchFeaturePkgStdSwScaActive() As String
            Get
                Return Me.subSmpSwitchFeaturePkgStdSwScaActiveField
            End Get
            Set
                Me.subSmpSwitchFeaturePkgStdSwScaActiveField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subSmpSwitchFeaturePkgStdSwScaDndonly() As String
            Get
                Return Me.subSmpSwitchFeaturePkgStdSwScaDndonlyField
            End Get
            Set
                Me.subSmpSwitchFeaturePkgStdSwScaDndonlyField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subSmpSwitchFeaturePkgStdSwScf() As String
            Get
                Return Me.subSmpSwitchFeaturePkgStdSwScfField
            End Get
            Set
                Me.subSmpSwitchFeaturePkgStdSwScfField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subSmpSwitchFeaturePkgStdSwScfActive() As String
            Get
                Return Me.subSmpSwitchFeaturePkgStdSwScfActiveField
            End Get
            Set
                Me.subSmpSwitchFeaturePkgStdSwScfActiveField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subSmpSwitchFeaturePkgStdSwScr() As String
            Get
                Return Me.subSmpSwitchFeaturePkgStdSwScrField
            End Get
            Set
                Me.subSmpSwitchFeaturePkgStdSwScrField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subSmpSwitchFeaturePkgStdSwScrActive() As String
            Get
                Return Me.subSmpSwitchFeaturePkgStdSwScrActiveField
            End Get
            Set
                Me.subSmpSwitchFeaturePkgStdSwScrActiveField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Element name ends in Spcal2. See also the Spcall property directly below, whose name
        ''' differs by one character.
        ''' </summary>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subSmpSwitchFeaturePkgStdSwSpcal2() As String
            Get
                Return Me.subSmpSwitchFeaturePkgStdSwSpcal2Field
            End Get
            Set
                Me.subSmpSwitchFeaturePkgStdSwSpcal2Field = value
            End Set
        End Property
        
        ''' <summary>
        ''' Element name ends in Spcall, with two lowercase l characters. It binds only to that
        ''' exact spelling.
        ''' </summary>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subSmpSwitchFeaturePkgStdSwSpcall() As String
            Get
                Return Me.subSmpSwitchFeaturePkgStdSwSpcallField
            End Get
            Set
                Me.subSmpSwitchFeaturePkgStdSwSpcallField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Reports only its own field. It does not summarize or check the Sw properties around it.
        ''' </summary>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subSmpSwitchFeaturePkgStdSwSubscribed() As String
            Get
                Return Me.subSmpSwitchFeaturePkgStdSwSubscribedField
            End Get
            Set
                Me.subSmpSwitchFeaturePkgStdSwSubscribedField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subSmpSwitchFeaturePkgStdSwTdn() As String
            Get
                Return Me.subSmpSwitchFeaturePkgStdSwTdnField
            End Get
            Set
                Me.subSmpSwitchFeaturePkgStdSwTdnField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subSmpSwitchFeaturePkgStdSwTwc() As String
            Get
                Return Me.subSmpSwitchFeaturePkgStdSwTwcField
            End Get
            Set
                Me.subSmpSwitchFeaturePkgStdSwTwcField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subSmpSwitchFeaturePkgStdSwVmeadn() As String
            Get
                Return Me.subSmpSwitchFeaturePkgStdSwVmeadnField
            End Get
            Set
                Me.subSmpSwitchFeaturePkgStdSwVmeadnField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subSmpSwitchFeaturePkgStdSwVmwi() As String
            Get
                Return Me.subSmpSwitchFeaturePkgStdSwVmwiField
            End Get
            Set
                Me.subSmpSwitchFeaturePkgStdSwVmwiField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subSmpSwitchFeaturePkgStdSwWml() As String
            Get
                Return Me.subSmpSwitchFeaturePkgStdSwWmlField
            End Get
            Set
                Me.subSmpSwitchFeaturePkgStdSwWmlField = value
            End Set
        End Property
        
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subSmpSwitchFeaturePkgStdSwWmlActive() As String
            Get
                Return Me.subSmpSwitchFeaturePkgStdSwWmlActiveField
            End Get
            Set
                Me.subSmpSwitchFeaturePkgStdSwWmlActiveField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Text only. Integer.TryParse on "30" gives 30 and returns True, while on Nothing it gives
        ''' 0 and returns False. Any conversion happens in the caller, not here.
        ''' </summary>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subSmpSwitchFeaturePkgStdSwWmlTimeout() As String
            Get
                Return Me.subSmpSwitchFeaturePkgStdSwWmlTimeoutField
            End Get
            Set
                Me.subSmpSwitchFeaturePkgStdSwWmlTimeoutField = value
            End Set
        End Property
        
        ''' <summary>
        ''' The last property. Like all the others, it is serialized under its exact name and sent
        ''' as nil while it holds Nothing.
        ''' </summary>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subSmpVoiceLineEXTERNALKEY() As String
            Get
                Return Me.subSmpVoiceLineEXTERNALKEYField
            End Get
            Set
                ' Assignment records no history or change flag. The only way to tell which members
                ' a caller set is to check each one for Nothing, and a member explicitly set to
                ' Nothing looks the same as one never set.
                Me.subSmpVoiceLineEXTERNALKEYField = value
            End Set
        End Property
    End Class
    
End Namespace
