Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace WSMemberServices
    
    ''' <summary>
    ''' Data object for one "add voice line" request. It carries account, address, self-care login,
    ''' modem, voice-over-IP, dial-tone and calling-feature settings as plain text properties, with
    ''' no logic of its own.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute(Namespace:="java:webservices.types")>  _
    Public Class AddVoiceLineNoMacWitheMtaInfo
        
        ''' <summary>
        ''' Every backing field starts as Nothing. Each property also carries IsNullable:=true. So a
        ''' property the caller never sets is still written to the request as an element marked
        ''' xsi:nil="true". An unset property is therefore not the same as a member left out of the
        ''' message.
        ''' </summary>
        Private accountField As String
        
        ''' <summary>
        ''' Each prefix group below has its own EXTERNALKEY member, and these are separate values.
        ''' Nothing in this class fills one key from another or checks that they agree.
        ''' </summary>
        Private subaddressEXTERNALKEYField As String
        
        ''' <summary>
        ''' The subprimaryselfcareaccess group runs from here to the user last name. Every member is
        ''' independent text.
        ''' </summary>
        Private subprimaryselfcareaccessEXTERNALKEYField As String
        
        ''' <summary>
        ''' country is free text. A value such as "US" or "United States" is passed on as given,
        ''' because this class checks no list of allowed values.
        ''' </summary>
        Private subprimaryselfcareaccesscountryField As String
        
        ''' <summary>
        ''' forcepswdchg holds text, not a flag type. Whatever spelling the caller assigns, for
        ''' example "Y", "yes" or "1", is exactly what the receiver gets.
        ''' </summary>
        Private subprimaryselfcareaccessforcepswdchgField As String
        
        ''' <summary>
        ''' groups is a single string. If several entries are meant, any separator between them must
        ''' already be in the text, because nothing here joins or splits a list.
        ''' </summary>
        Private subprimaryselfcareaccessgroupsField As String
        
        ''' <summary>
        ''' language keeps its case. "EN" and "en" reach the service as two different texts, and the
        ''' receiver alone decides whether they match.
        ''' </summary>
        Private subprimaryselfcareaccesslanguageField As String
        
        ''' <summary>
        ''' numofattempts is text, so values such as "3", "03" or "three" all pass through
        ''' unchanged. Any numeric meaning is applied only by the receiver.
        ''' </summary>
        Private subprimaryselfcareaccessnumofattemptsField As String
        
        ''' <summary>
        ''' overrideemailaging gets no default value in this class. A request built without setting
        ''' it sends the element as nil, not as any "off" value.
        ''' </summary>
        Private subprimaryselfcareaccessoverrideemailagingField As String
        
        ''' <summary>
        ''' selfsvcaccessscope is stored verbatim, and this class defines no set of scope values for
        ''' it.
        ''' </summary>
        Private subprimaryselfcareaccessselfsvcaccessscopeField As String
        
        ''' <summary>
        ''' First and last name are separate elements. Nothing here combines or splits a full name,
        ''' so each must be set on its own.
        ''' </summary>
        Private subprimaryselfcareaccessuserfirstnameField As String
        
        ''' <summary>
        ''' userlastname closes the self-care group. The member after it starts the subsampsub
        ''' prefix and has no link to the self-care members.
        ''' </summary>
        Private subprimaryselfcareaccessuserlastnameField As String
        
        ''' <summary>
        ''' subsampsub has only a key in this message, with no other members under that prefix.
        ''' </summary>
        Private subsampsubEXTERNALKEYField As String
        
        ''' <summary>
        ''' The subsmpemtacmhsdaccess group runs from here to svcprovidernm. Its two
        ''' provisioning-status members, cmdps and mtadps, are distinct elements and are not kept in
        ''' step.
        ''' </summary>
        Private subsmpemtacmhsdaccessEXTERNALKEYField As String
        
        ''' <summary>
        ''' cmdpsprovisioningstatus is sent under its own element name, and this class maps it to no
        ''' list of statuses.
        ''' </summary>
        Private subsmpemtacmhsdaccesscmdpsprovisioningstatusField As String
        
        ''' <summary>
        ''' cmtechnology shares its suffix with mtatechnology in the pcvoipaccess group. The two are
        ''' different elements, and a value set here does not appear there.
        ''' </summary>
        Private subsmpemtacmhsdaccesscmtechnologyField As String
        
        ''' <summary>
        ''' dfltcmdhcprules and the next member, dfltcpedhcprules, differ only in two letters in the
        ''' middle. Each maps to its own element, so a value assigned to the wrong one is sent
        ''' without complaint.
        ''' </summary>
        Private subsmpemtacmhsdaccessdfltcmdhcprulesField As String
        
        Private subsmpemtacmhsdaccessdfltcpedhcprulesField As String
        
        ''' <summary>
        ''' dfltqualityofsvc here and mtaqualityofsvc in the pcvoipaccess group are separate
        ''' elements. Neither is copied into the other.
        ''' </summary>
        Private subsmpemtacmhsdaccessdfltqualityofsvcField As String
        
        ''' <summary>
        ''' dpsinstance is text. Assigning the Integer 2 under Option Strict Off stores "2", and
        ''' assigning the String "02" keeps the leading zero.
        ''' </summary>
        Private subsmpemtacmhsdaccessdpsinstanceField As String
        
        ''' <summary>
        ''' This mtadpsprovisioningstatus lies in the cmhsdaccess group. A second member with the
        ''' same suffix lies in the pcvoipaccess group below, and each is sent separately.
        ''' </summary>
        Private subsmpemtacmhsdaccessmtadpsprovisioningstatusField As String
        
        ''' <summary>
        ''' mtafqdnhost is held as plain text. Nothing here checks host-name syntax or resolves the
        ''' name, so a mistyped host reaches the receiver unchanged.
        ''' </summary>
        Private subsmpemtacmhsdaccessmtafqdnhostField As String
        
        ''' <summary>
        ''' mtamaxportnum is text, and nothing here compares it with the mtavoiceport member of the
        ''' dial-tone group.
        ''' </summary>
        Private subsmpemtacmhsdaccessmtamaxportnumField As String
        
        ''' <summary>
        ''' reboot and reprovision are plain strings, not Booleans. A Boolean assigned under Option
        ''' Strict Off becomes "True" or "False", which may not be the token the service expects.
        ''' </summary>
        Private subsmpemtacmhsdaccessrebootField As String
        
        ''' <summary>
        ''' reprovision is independent of reboot. Both, either or neither may be set, and each is
        ''' written as its own element or as nil.
        ''' </summary>
        Private subsmpemtacmhsdaccessreprovisionField As String
        
        ''' <summary>
        ''' svcprovidernm ends the cmhsdaccess group. The composed key that follows belongs to a
        ''' different prefix.
        ''' </summary>
        Private subsmpemtacmhsdaccesssvcprovidernmField As String
        
        ''' <summary>
        ''' subsmpemtacomposed carries only its key. Nothing derives it from the cmhsdaccess or
        ''' pcvoipaccess keys.
        ''' </summary>
        Private subsmpemtacomposedEXTERNALKEYField As String
        
        ''' <summary>
        ''' The subsmpemtapcvoipaccess group runs from here to voipprotocol.
        ''' </summary>
        Private subsmpemtapcvoipaccessEXTERNALKEYField As String
        
        ''' <summary>
        ''' pcvoipaccess has its own dpsprovisioningstatus. It is separate from both
        ''' provisioning-status members of the cmhsdaccess group, and none of the three is derived
        ''' from another.
        ''' </summary>
        Private subsmpemtapcvoipaccessdpsprovisioningstatusField As String
        
        ''' <summary>
        ''' mtadhcprules in this group is unrelated to the two dflt DHCP-rule members of the
        ''' cmhsdaccess group. Setting one set of rules leaves the others nil.
        ''' </summary>
        Private subsmpemtapcvoipaccessmtadhcprulesField As String
        
        ''' <summary>
        ''' Setting only this pcvoipaccess copy of mtadpsprovisioningstatus leaves the cmhsdaccess
        ''' copy as Nothing, so that copy is still sent as nil.
        ''' </summary>
        Private subsmpemtapcvoipaccessmtadpsprovisioningstatusField As String
        
        Private subsmpemtapcvoipaccessmtaqualityofsvcField As String
        
        Private subsmpemtapcvoipaccessmtatechnologyField As String
        
        ''' <summary>
        ''' voipprotocol closes the pcvoipaccess group. The dial-tone group declares its own
        ''' protocol member, which is a different element and is not filled from this one.
        ''' </summary>
        Private subsmpemtapcvoipaccessvoipprotocolField As String
        
        ''' <summary>
        ''' The subsmpswitchdialtoneaccess group runs from here to telephonenumber.
        ''' </summary>
        Private subsmpswitchdialtoneaccessEXTERNALKEYField As String
        
        ''' <summary>
        ''' announcelanguage is separate from the self-care language member. A request that needs
        ''' both must assign both.
        ''' </summary>
        Private subsmpswitchdialtoneaccessannouncelanguageField As String
        
        ''' <summary>
        ''' callblocking in the dial-tone group and the six swlsrblock members in the feature
        ''' package are distinct elements. Setting one does not set the others.
        ''' </summary>
        Private subsmpswitchdialtoneaccesscallblockingField As String
        
        Private subsmpswitchdialtoneaccesscallingplanField As String
        
        ''' <summary>
        ''' cnd here and swcnd in the feature package share a suffix but not an element. Each must
        ''' be set under its own prefix.
        ''' </summary>
        Private subsmpswitchdialtoneaccesscndField As String
        
        ''' <summary>
        ''' cos is an opaque string. A numeric value assigned under Option Strict Off is turned into
        ''' its text form before it is stored.
        ''' </summary>
        Private subsmpswitchdialtoneaccesscosField As String
        
        ''' <summary>
        ''' dtadminstatus carries no default. An unset value is written as nil and not as any status
        ''' word.
        ''' </summary>
        Private subsmpswitchdialtoneaccessdtadminstatusField As String
        
        Private subsmpswitchdialtoneaccessintentionalfeatureexceptionField As String
        
        ''' <summary>
        ''' The intercic, intlcic and intracic members have almost identical names. Each is its own
        ''' element, so a value set on the wrong one is sent under that element without any error.
        ''' </summary>
        Private subsmpswitchdialtoneaccessintercicField As String
        
        ''' <summary>
        ''' intlcic sits between intercic and intracic in declaration order, and that is also its
        ''' position in the serialized request.
        ''' </summary>
        Private subsmpswitchdialtoneaccessintlcicField As String
        
        Private subsmpswitchdialtoneaccessintracicField As String
        
        ''' <summary>
        ''' isprimary is text, not a Boolean. Nothing here relates it to primarytelephonenumber or
        ''' primaryring.
        ''' </summary>
        Private subsmpswitchdialtoneaccessisprimaryField As String
        
        ''' <summary>
        ''' linetype is stored exactly as assigned, including any surrounding spaces, because the
        ''' setter does no trimming.
        ''' </summary>
        Private subsmpswitchdialtoneaccesslinetypeField As String
        
        ''' <summary>
        ''' lnpportingstatus and portingstatus are two separate elements with no link between them.
        ''' </summary>
        Private subsmpswitchdialtoneaccesslnpportingstatusField As String
        
        ''' <summary>
        ''' mtavoiceport is text, so "1" and "01" are two different values on the wire even if the
        ''' receiver reads both as the same port.
        ''' </summary>
        Private subsmpswitchdialtoneaccessmtavoiceportField As String
        
        Private subsmpswitchdialtoneaccessportingstatusField As String
        
        ''' <summary>
        ''' primaryring is a plain string. Nothing in the class ties it to the isprimary text or to
        ''' either telephone-number member.
        ''' </summary>
        Private subsmpswitchdialtoneaccessprimaryringField As String
        
        ''' <summary>
        ''' primarytelephonenumber and telephonenumber are set independently. Leaving one unset
        ''' sends it as nil even when the other holds the same number.
        ''' </summary>
        Private subsmpswitchdialtoneaccessprimarytelephonenumberField As String
        
        ''' <summary>
        ''' protocol in the dial-tone group is a different element from voipprotocol in the
        ''' pcvoipaccess group, and a value set on one leaves the other nil.
        ''' </summary>
        Private subsmpswitchdialtoneaccessprotocolField As String
        
        ''' <summary>
        ''' requestedactivationdate is a String. A Date assigned to it is converted implicitly, and
        ''' that text can differ between machines with different regional settings. Setting an
        ''' already formatted string keeps the output the same everywhere.
        ''' </summary>
        Private subsmpswitchdialtoneaccessrequestedactivationdateField As String
        
        ''' <summary>
        ''' telephonenumber is text. Assigning the number 0123 as a numeric literal stores "123",
        ''' and assigning the Double 1E+15 stores "1E+15". Assigning a String keeps every digit as
        ''' written.
        ''' </summary>
        Private subsmpswitchdialtoneaccesstelephonenumberField As String
        
        ''' <summary>
        ''' The subsmpswitchfeaturepkgstd group runs from here to wmltimeout. Many members come in
        ''' pairs such as swacr and swacractive. The class sends each member of a pair on its own
        ''' and does not enforce any relation between them.
        ''' </summary>
        Private subsmpswitchfeaturepkgstdEXTERNALKEYField As String
        
        ''' <summary>
        ''' swac and swacr differ by one trailing letter. They are separate elements, so a value
        ''' meant for one but set on the other goes out unnoticed.
        ''' </summary>
        Private subsmpswitchfeaturepkgstdswacField As String
        
        Private subsmpswitchfeaturepkgstdswacrField As String
        
        Private subsmpswitchfeaturepkgstdswacractiveField As String
        
        ''' <summary>
        ''' swar stands alone in this class. No "active" member goes with it, unlike swacr or
        ''' swcfbl.
        ''' </summary>
        Private subsmpswitchfeaturepkgstdswarField As String
        
        Private subsmpswitchfeaturepkgstdswaulField As String
        
        Private subsmpswitchfeaturepkgstdswccwField As String
        
        ''' <summary>
        ''' swcfbl, swcfblactive and the two swcfbl forward members form four independent elements.
        ''' Any one of them can be sent while the rest are nil.
        ''' </summary>
        Private subsmpswitchfeaturepkgstdswcfblField As String
        
        Private subsmpswitchfeaturepkgstdswcfblactiveField As String
        
        ''' <summary>
        ''' swcfbl and swcfda each have their own forwardtoalways and forwardtodn members. Setting
        ''' one feature's forward target does not fill in the other's.
        ''' </summary>
        Private subsmpswitchfeaturepkgstdswcfblforwardtoalwaysField As String
        
        Private subsmpswitchfeaturepkgstdswcfblforwardtodnField As String
        
        ''' <summary>
        ''' The swcfda group has no plain swcfda member in this class, only active, forward and
        ''' ring-period members.
        ''' </summary>
        Private subsmpswitchfeaturepkgstdswcfdaactiveField As String
        
        Private subsmpswitchfeaturepkgstdswcfdaforwardtoalwaysField As String
        
        Private subsmpswitchfeaturepkgstdswcfdaforwardtodnField As String
        
        ''' <summary>
        ''' swcfdaringperiod is text. Any unit or range is the receiver's concern.
        ''' </summary>
        Private subsmpswitchfeaturepkgstdswcfdaringperiodField As String
        
        ''' <summary>
        ''' swcfv and swcfvactive are two separate strings. Setting swcfv to a value does not mark
        ''' swcfvactive.
        ''' </summary>
        Private subsmpswitchfeaturepkgstdswcfvField As String
        
        Private subsmpswitchfeaturepkgstdswcfvactiveField As String
        
        Private subsmpswitchfeaturepkgstdswcidbField As String
        
        ''' <summary>
        ''' swcidb and swcidbpubanon are separate elements, and the second is not derived from the
        ''' first.
        ''' </summary>
        Private subsmpswitchfeaturepkgstdswcidbpubanonField As String
        
        ''' <summary>
        ''' swcidcw is independent of swcw, swcwr and swccw, even though their names overlap.
        ''' </summary>
        Private subsmpswitchfeaturepkgstdswcidcwField As String
        
        Private subsmpswitchfeaturepkgstdswcnamField As String
        
        ''' <summary>
        ''' swcnd in the feature package is not the dial-tone group's cnd member, and nothing copies
        ''' between them.
        ''' </summary>
        Private subsmpswitchfeaturepkgstdswcndField As String
        
        Private subsmpswitchfeaturepkgstdswcotField As String
        
        Private subsmpswitchfeaturepkgstdswcwField As String
        
        ''' <summary>
        ''' swcwr and swcxr differ by one letter and are different elements.
        ''' </summary>
        Private subsmpswitchfeaturepkgstdswcwrField As String
        
        Private subsmpswitchfeaturepkgstdswcxrField As String
        
        ''' <summary>
        ''' The four swdeny members are independent strings, one element each.
        ''' </summary>
        Private subsmpswitchfeaturepkgstdswdenyacField As String
        
        Private subsmpswitchfeaturepkgstdswdenyarField As String
        
        Private subsmpswitchfeaturepkgstdswdenyucfvField As String
        
        Private subsmpswitchfeaturepkgstdswdenyutwcField As String
        
        ''' <summary>
        ''' swdnd is the base member of a three-member group with swdndactive and swdnddndgrp. Each
        ''' of the three is written on its own.
        ''' </summary>
        Private subsmpswitchfeaturepkgstdswdndField As String
        
        Private subsmpswitchfeaturepkgstdswdndactiveField As String
        
        ''' <summary>
        ''' swdnddndgrp is separate from swdnd and swdndactive and is sent whether or not those are
        ''' set.
        ''' </summary>
        Private subsmpswitchfeaturepkgstdswdnddndgrpField As String
        
        ''' <summary>
        ''' swdrcw and swdrcwactive are separate, and an unset swdrcwactive goes out as nil even
        ''' when swdrcw holds a value.
        ''' </summary>
        Private subsmpswitchfeaturepkgstdswdrcwField As String
        
        Private subsmpswitchfeaturepkgstdswdrcwactiveField As String
        
        ''' <summary>
        ''' swlsr, swlsractive and the six swlsrblock members that follow are all independent.
        ''' Setting swlsr alone leaves every block member as nil in the request.
        ''' </summary>
        Private subsmpswitchfeaturepkgstdswlsrField As String
        
        Private subsmpswitchfeaturepkgstdswlsractiveField As String
        
        ''' <summary>
        ''' The six swlsrblock members are declared in alphabetical order, which is also the order
        ''' of their elements in the request.
        ''' </summary>
        Private subsmpswitchfeaturepkgstdswlsrblockdirectoryassistanceflagField As String
        
        Private subsmpswitchfeaturepkgstdswlsrblockdomesticlongdistanceField As String
        
        Private subsmpswitchfeaturepkgstdswlsrblockinternationallongdistanceField As String
        
        Private subsmpswitchfeaturepkgstdswlsrblockoperatorassistanceflagField As String
        
        Private subsmpswitchfeaturepkgstdswlsrblockpaypercallField As String
        
        Private subsmpswitchfeaturepkgstdswlsrblocktollfreeflagField As String
        
        ''' <summary>
        ''' swocaa has no related active or pin member in this class.
        ''' </summary>
        Private subsmpswitchfeaturepkgstdswocaaField As String
        
        ''' <summary>
        ''' swracf and swracfpin are separate elements. Setting swracf does not require swracfpin to
        ''' be set, and no check here enforces it.
        ''' </summary>
        Private subsmpswitchfeaturepkgstdswracfField As String
        
        ''' <summary>
        ''' swracfpin is held and sent as ordinary text in this object, with the same nil handling
        ''' as every other member.
        ''' </summary>
        Private subsmpswitchfeaturepkgstdswracfpinField As String
        
        ''' <summary>
        ''' swrchd is stored and sent verbatim.
        ''' </summary>
        Private subsmpswitchfeaturepkgstdswrchdField As String
        
        Private subsmpswitchfeaturepkgstdswrdaField As String
        
        Private subsmpswitchfeaturepkgstdswrmiField As String
        
        ''' <summary>
        ''' swrmiactive is independent of swrmi, and each must be set to appear with a value.
        ''' </summary>
        Private subsmpswitchfeaturepkgstdswrmiactiveField As String
        
        Private subsmpswitchfeaturepkgstdswscaField As String
        
        ''' <summary>
        ''' swscaactive pairs with swsca by name only. The class keeps no relation between them.
        ''' </summary>
        Private subsmpswitchfeaturepkgstdswscaactiveField As String
        
        ''' <summary>
        ''' swscadndonly belongs with swsca and swscaactive by name, but it is a separate element
        ''' that must be set separately.
        ''' </summary>
        Private subsmpswitchfeaturepkgstdswscadndonlyField As String
        
        ''' <summary>
        ''' swscf, swscfactive, swscr and swscractive make up two pairs that are easy to confuse,
        ''' since they differ only in the letter after swsc. All four are distinct elements.
        ''' </summary>
        Private subsmpswitchfeaturepkgstdswscfField As String
        
        Private subsmpswitchfeaturepkgstdswscfactiveField As String
        
        Private subsmpswitchfeaturepkgstdswscrField As String
        
        Private subsmpswitchfeaturepkgstdswscractiveField As String
        
        ''' <summary>
        ''' swspcal2 and swspcall differ only in the final character, '2' against 'l'. They are
        ''' distinct elements, so each must be assigned with care.
        ''' </summary>
        Private subsmpswitchfeaturepkgstdswspcal2Field As String
        
        Private subsmpswitchfeaturepkgstdswspcallField As String
        
        ''' <summary>
        ''' swsubscribed is plain text and not a Boolean. Assigning True under Option Strict Off
        ''' stores "True" with a capital T.
        ''' </summary>
        Private subsmpswitchfeaturepkgstdswsubscribedField As String
        
        ''' <summary>
        ''' swtdn holds whatever text is assigned. No number format is applied here.
        ''' </summary>
        Private subsmpswitchfeaturepkgstdswtdnField As String
        
        Private subsmpswitchfeaturepkgstdswtwcField As String
        
        ''' <summary>
        ''' swvmeadn and swvmwi share the swvm prefix but are unrelated elements.
        ''' </summary>
        Private subsmpswitchfeaturepkgstdswvmeadnField As String
        
        Private subsmpswitchfeaturepkgstdswvmwiField As String
        
        Private subsmpswitchfeaturepkgstdswwmlField As String
        
        ''' <summary>
        ''' swwmlactive is separate from swwml and from wmltimeout, and each of the three is
        ''' serialized on its own.
        ''' </summary>
        Private subsmpswitchfeaturepkgstdswwmlactiveField As String
        
        ''' <summary>
        ''' wmltimeout is text, with no unit or range applied here.
        ''' </summary>
        Private subsmpswitchfeaturepkgstdswwmltimeoutField As String
        
        ''' <summary>
        ''' The voice-line key is declared last, so its element comes last in the serialized
        ''' request.
        ''' </summary>
        Private subsmpvoicelineEXTERNALKEYField As String
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property account() As String
            Get
                ' The property name is the wire element name, and XML names are case-sensitive.
                ' Renaming a property or changing its case, for example in the uppercase
                ' EXTERNALKEY suffixes, changes the element the service receives.
                Return Me.accountField
            End Get
            Set
                ' Setters store the value unchanged and raise no change notification. A later
                ' assignment replaces the earlier one.
                Me.accountField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subaddressEXTERNALKEY() As String
            Get
                ' The getter returns exactly what was last stored, or Nothing if the property was
                ' never set. It creates no default value on first read.
                Return Me.subaddressEXTERNALKEYField
            End Get
            Set
                ' Assigning Nothing here puts the member back into its initial state, so it is
                ' written as nil again.
                Me.subaddressEXTERNALKEYField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subprimaryselfcareaccessEXTERNALKEY() As String
            Get
                ' Callers that build strings from this key should test for Nothing first, because
                ' the getter gives back Nothing for an unset key.
                Return Me.subprimaryselfcareaccessEXTERNALKEYField
            End Get
            Set
                ' Assigning an empty String is not the same as leaving the key unset. The
                ' serializer writes an empty element for "" but marks an unset key with xsi:nil.
                Me.subprimaryselfcareaccessEXTERNALKEYField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subprimaryselfcareaccesscountry() As String
            Get
                ' XML escaping is done by the serializer, not here. A country text containing "&"
                ' is stored raw, written as "&amp;", and read back as "&".
                Return Me.subprimaryselfcareaccesscountryField
            End Get
            Set
                ' Under Option Strict Off, the setter accepts any value that converts to String.
                ' The conversion happens at the caller's assignment, before this line runs.
                Me.subprimaryselfcareaccesscountryField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subprimaryselfcareaccessforcepswdchg() As String
            Get
                ' The class defines no constructor, so the implicit parameterless one leaves every
                ' member Nothing. XML deserialization relies on that parameterless constructor.
                Return Me.subprimaryselfcareaccessforcepswdchgField
            End Get
            Set
                ' Repeated assignments overwrite each other. Only the value present when the
                ' object is serialized reaches the request.
                Me.subprimaryselfcareaccessforcepswdchgField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subprimaryselfcareaccessgroups() As String
            Get
                ' The getter hands out the stored String reference. Because .NET strings are
                ' immutable, the caller cannot change the stored value through it.
                Return Me.subprimaryselfcareaccessgroupsField
            End Get
            Set
                ' There is no locking. If two threads set members of one instance at once, each
                ' member simply keeps whichever write came last.
                Me.subprimaryselfcareaccessgroupsField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subprimaryselfcareaccesslanguage() As String
            Get
                ' If the serializer fills an instance from XML, it does so through these setters,
                ' so a nil language element comes back as Nothing and an empty one as "".
                Return Me.subprimaryselfcareaccesslanguageField
            End Get
            Set
                Me.subprimaryselfcareaccesslanguageField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subprimaryselfcareaccessnumofattempts() As String
            Get
                ' The value comes back exactly as stored, with no parsing. Code that needs a
                ' number must convert it and handle text such as "" or "x" that does not convert.
                Return Me.subprimaryselfcareaccessnumofattemptsField
            End Get
            Set
                ' Assigning the Integer 3 under Option Strict Off stores "3", and assigning the
                ' Double 2.5 stores its text in the current culture, for example "2,5" where the
                ' comma is the decimal separator.
                Me.subprimaryselfcareaccessnumofattemptsField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subprimaryselfcareaccessoverrideemailaging() As String
            Get
                Return Me.subprimaryselfcareaccessoverrideemailagingField
            End Get
            Set
                Me.subprimaryselfcareaccessoverrideemailagingField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subprimaryselfcareaccessselfsvcaccessscope() As String
            Get
                ' The getter does no validation or lookup, so reading any member never throws for
                ' lack of a value.
                Return Me.subprimaryselfcareaccessselfsvcaccessscopeField
            End Get
            Set
                ' Because SerializableAttribute is applied, binary serialization saves the private
                ' fields by name. Renaming a backing field changes that stored form even when the
                ' XML element names stay the same.
                Me.subprimaryselfcareaccessselfsvcaccessscopeField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subprimaryselfcareaccessuserfirstname() As String
            Get
                ' The class does not override Equals. Two instances holding identical text in
                ' every member still compare as unequal by reference.
                Return Me.subprimaryselfcareaccessuserfirstnameField
            End Get
            Set
                ' Leading and trailing spaces are kept. " Ann" and "Ann" are serialized as
                ' different names.
                Me.subprimaryselfcareaccessuserfirstnameField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subprimaryselfcareaccessuserlastname() As String
            Get
                ' The last name is returned independently of the first name, and neither getter
                ' falls back to the other when one is unset.
                Return Me.subprimaryselfcareaccessuserlastnameField
            End Get
            Set
                Me.subprimaryselfcareaccessuserlastnameField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subsampsubEXTERNALKEY() As String
            Get
                ' Reading the key returns Nothing until it is set, and that nil key is still
                ' written into the request.
                Return Me.subsampsubEXTERNALKEYField
            End Get
            Set
                ' Reusing one instance for a second request carries over every value set for the
                ' first, because nothing in the class clears its fields.
                Me.subsampsubEXTERNALKEYField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subsmpemtacmhsdaccessEXTERNALKEY() As String
            Get
                Return Me.subsmpemtacmhsdaccessEXTERNALKEYField
            End Get
            Set
                ' Each EXTERNALKEY setter stores only its own group's key, so setting this one
                ' leaves the composed and pcvoipaccess keys untouched.
                Me.subsmpemtacmhsdaccessEXTERNALKEYField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subsmpemtacmhsdaccesscmdpsprovisioningstatus() As String
            Get
                Return Me.subsmpemtacmhsdaccesscmdpsprovisioningstatusField
            End Get
            Set
                ' A Char such as "A"c assigned under Option Strict Off is widened to the
                ' one-letter String "A" before it is stored.
                Me.subsmpemtacmhsdaccesscmdpsprovisioningstatusField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subsmpemtacmhsdaccesscmtechnology() As String
            Get
                Return Me.subsmpemtacmhsdaccesscmtechnologyField
            End Get
            Set
                Me.subsmpemtacmhsdaccesscmtechnologyField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subsmpemtacmhsdaccessdfltcmdhcprules() As String
            Get
                Return Me.subsmpemtacmhsdaccessdfltcmdhcprulesField
            End Get
            Set
                ' The setter does not compare the value with the dfltcpedhcprules member, so
                ' identical or conflicting texts are both accepted.
                Me.subsmpemtacmhsdaccessdfltcmdhcprulesField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subsmpemtacmhsdaccessdfltcpedhcprules() As String
            Get
                Return Me.subsmpemtacmhsdaccessdfltcpedhcprulesField
            End Get
            Set
                Me.subsmpemtacmhsdaccessdfltcpedhcprulesField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subsmpemtacmhsdaccessdfltqualityofsvc() As String
            Get
                Return Me.subsmpemtacmhsdaccessdfltqualityofsvcField
            End Get
            Set
                ' An Enum value assigned under Option Strict Off is converted as its underlying
                ' number, so an enum member holding 2 is stored as "2", not as its name.
                Me.subsmpemtacmhsdaccessdfltqualityofsvcField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subsmpemtacmhsdaccessdpsinstance() As String
            Get
                Return Me.subsmpemtacmhsdaccessdpsinstanceField
            End Get
            Set
                Me.subsmpemtacmhsdaccessdpsinstanceField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subsmpemtacmhsdaccessmtadpsprovisioningstatus() As String
            Get
                Return Me.subsmpemtacmhsdaccessmtadpsprovisioningstatusField
            End Get
            Set
                Me.subsmpemtacmhsdaccessmtadpsprovisioningstatusField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subsmpemtacmhsdaccessmtafqdnhost() As String
            Get
                Return Me.subsmpemtacmhsdaccessmtafqdnhostField
            End Get
            Set
                ' The host text is stored exactly. A value with a trailing dot or in upper case is
                ' kept as written.
                Me.subsmpemtacmhsdaccessmtafqdnhostField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subsmpemtacmhsdaccessmtamaxportnum() As String
            Get
                Return Me.subsmpemtacmhsdaccessmtamaxportnumField
            End Get
            Set
                ' Assigning 8 stores "8". Comparing this text with another number later needs an
                ' explicit conversion, since String comparison of "10" and "8" puts "10" first.
                Me.subsmpemtacmhsdaccessmtamaxportnumField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subsmpemtacmhsdaccessreboot() As String
            Get
                Return Me.subsmpemtacmhsdaccessrebootField
            End Get
            Set
                ' Assigning a Boolean False stores "False". Assigning the String "false" stores
                ' lower case, and the two texts differ on the wire.
                Me.subsmpemtacmhsdaccessrebootField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subsmpemtacmhsdaccessreprovision() As String
            Get
                Return Me.subsmpemtacmhsdaccessreprovisionField
            End Get
            Set
                Me.subsmpemtacmhsdaccessreprovisionField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subsmpemtacmhsdaccesssvcprovidernm() As String
            Get
                Return Me.subsmpemtacmhsdaccesssvcprovidernmField
            End Get
            Set
                Me.subsmpemtacmhsdaccesssvcprovidernmField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subsmpemtacomposedEXTERNALKEY() As String
            Get
                Return Me.subsmpemtacomposedEXTERNALKEYField
            End Get
            Set
                ' The composed key is stored on its own, and the setter reads no other member to
                ' build it.
                Me.subsmpemtacomposedEXTERNALKEYField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subsmpemtapcvoipaccessEXTERNALKEY() As String
            Get
                Return Me.subsmpemtapcvoipaccessEXTERNALKEYField
            End Get
            Set
                ' Like the other keys, this one can be set in any order relative to the rest of
                ' the group. Setter order has no effect on the element order, which follows
                ' declaration order.
                Me.subsmpemtapcvoipaccessEXTERNALKEYField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subsmpemtapcvoipaccessdpsprovisioningstatus() As String
            Get
                Return Me.subsmpemtapcvoipaccessdpsprovisioningstatusField
            End Get
            Set
                Me.subsmpemtapcvoipaccessdpsprovisioningstatusField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subsmpemtapcvoipaccessmtadhcprules() As String
            Get
                Return Me.subsmpemtapcvoipaccessmtadhcprulesField
            End Get
            Set
                Me.subsmpemtapcvoipaccessmtadhcprulesField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subsmpemtapcvoipaccessmtadpsprovisioningstatus() As String
            Get
                Return Me.subsmpemtapcvoipaccessmtadpsprovisioningstatusField
            End Get
            Set
                ' Setting this member does not update the cmhsdaccess copy with the same suffix,
                ' because each setter writes only its own field.
                Me.subsmpemtapcvoipaccessmtadpsprovisioningstatusField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subsmpemtapcvoipaccessmtaqualityofsvc() As String
            Get
                Return Me.subsmpemtapcvoipaccessmtaqualityofsvcField
            End Get
            Set
                Me.subsmpemtapcvoipaccessmtaqualityofsvcField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subsmpemtapcvoipaccessmtatechnology() As String
            Get
                Return Me.subsmpemtapcvoipaccessmtatechnologyField
            End Get
            Set
                Me.subsmpemtapcvoipaccessmtatechnologyField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subsmpemtapcvoipaccessvoipprotocol() As String
            Get
                Return Me.subsmpemtapcvoipaccessvoipprotocolField
            End Get
            Set
                ' The protocol text is not normalized, so "SIP" and "sip" would be sent as given.
                Me.subsmpemtapcvoipaccessvoipprotocolField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subsmpswitchdialtoneaccessEXTERNALKEY() As String
            Get
                Return Me.subsmpswitchdialtoneaccessEXTERNALKEYField
            End Get
            Set
                ' The dial-tone key is independent of the voice-line key declared last. Setting
                ' one does not supply the other.
                Me.subsmpswitchdialtoneaccessEXTERNALKEYField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subsmpswitchdialtoneaccessannouncelanguage() As String
            Get
                Return Me.subsmpswitchdialtoneaccessannouncelanguageField
            End Get
            Set
                Me.subsmpswitchdialtoneaccessannouncelanguageField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subsmpswitchdialtoneaccesscallblocking() As String
            Get
                Return Me.subsmpswitchdialtoneaccesscallblockingField
            End Get
            Set
                Me.subsmpswitchdialtoneaccesscallblockingField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subsmpswitchdialtoneaccesscallingplan() As String
            Get
                Return Me.subsmpswitchdialtoneaccesscallingplanField
            End Get
            Set
                ' The setter performs no lookup of the calling plan against any list. An unknown
                ' plan name is stored and sent.
                Me.subsmpswitchdialtoneaccesscallingplanField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subsmpswitchdialtoneaccesscnd() As String
            Get
                Return Me.subsmpswitchdialtoneaccesscndField
            End Get
            Set
                Me.subsmpswitchdialtoneaccesscndField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subsmpswitchdialtoneaccesscos() As String
            Get
                Return Me.subsmpswitchdialtoneaccesscosField
            End Get
            Set
                Me.subsmpswitchdialtoneaccesscosField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subsmpswitchdialtoneaccessdtadminstatus() As String
            Get
                Return Me.subsmpswitchdialtoneaccessdtadminstatusField
            End Get
            Set
                ' Status text is kept as assigned, with no mapping from numbers to words or from
                ' words to numbers.
                Me.subsmpswitchdialtoneaccessdtadminstatusField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subsmpswitchdialtoneaccessintentionalfeatureexception() As String
            Get
                Return Me.subsmpswitchdialtoneaccessintentionalfeatureexceptionField
            End Get
            Set
                Me.subsmpswitchdialtoneaccessintentionalfeatureexceptionField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subsmpswitchdialtoneaccessintercic() As String
            Get
                Return Me.subsmpswitchdialtoneaccessintercicField
            End Get
            Set
                ' Only this one field is written here, so setting the intercic value leaves
                ' intlcic and intracic nil unless they are set as well.
                Me.subsmpswitchdialtoneaccessintercicField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subsmpswitchdialtoneaccessintlcic() As String
            Get
                Return Me.subsmpswitchdialtoneaccessintlcicField
            End Get
            Set
                Me.subsmpswitchdialtoneaccessintlcicField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subsmpswitchdialtoneaccessintracic() As String
            Get
                Return Me.subsmpswitchdialtoneaccessintracicField
            End Get
            Set
                Me.subsmpswitchdialtoneaccessintracicField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subsmpswitchdialtoneaccessisprimary() As String
            Get
                Return Me.subsmpswitchdialtoneaccessisprimaryField
            End Get
            Set
                ' Assigning True under Option Strict Off stores "True". Assigning 1 stores "1".
                ' The receiver sees these as different texts.
                Me.subsmpswitchdialtoneaccessisprimaryField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subsmpswitchdialtoneaccesslinetype() As String
            Get
                Return Me.subsmpswitchdialtoneaccesslinetypeField
            End Get
            Set
                Me.subsmpswitchdialtoneaccesslinetypeField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subsmpswitchdialtoneaccesslnpportingstatus() As String
            Get
                Return Me.subsmpswitchdialtoneaccesslnpportingstatusField
            End Get
            Set
                ' Writing this porting status leaves portingstatus unchanged and nil unless it is
                ' set separately.
                Me.subsmpswitchdialtoneaccesslnpportingstatusField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subsmpswitchdialtoneaccessmtavoiceport() As String
            Get
                Return Me.subsmpswitchdialtoneaccessmtavoiceportField
            End Get
            Set
                Me.subsmpswitchdialtoneaccessmtavoiceportField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subsmpswitchdialtoneaccessportingstatus() As String
            Get
                Return Me.subsmpswitchdialtoneaccessportingstatusField
            End Get
            Set
                ' The setter accepts any text, including a value that contradicts
                ' lnpportingstatus, and sends both as given.
                Me.subsmpswitchdialtoneaccessportingstatusField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subsmpswitchdialtoneaccessprimaryring() As String
            Get
                Return Me.subsmpswitchdialtoneaccessprimaryringField
            End Get
            Set
                Me.subsmpswitchdialtoneaccessprimaryringField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subsmpswitchdialtoneaccessprimarytelephonenumber() As String
            Get
                Return Me.subsmpswitchdialtoneaccessprimarytelephonenumberField
            End Get
            Set
                ' A number given as a String keeps its formatting, such as dashes or spaces,
                ' because nothing strips punctuation.
                Me.subsmpswitchdialtoneaccessprimarytelephonenumberField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subsmpswitchdialtoneaccessprotocol() As String
            Get
                Return Me.subsmpswitchdialtoneaccessprotocolField
            End Get
            Set
                Me.subsmpswitchdialtoneaccessprotocolField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subsmpswitchdialtoneaccessrequestedactivationdate() As String
            Get
                Return Me.subsmpswitchdialtoneaccessrequestedactivationdateField
            End Get
            Set
                ' This setter stores any text, formatted or not. The getter returns that exact
                ' text, not a Date.
                Me.subsmpswitchdialtoneaccessrequestedactivationdateField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subsmpswitchdialtoneaccesstelephonenumber() As String
            Get
                Return Me.subsmpswitchdialtoneaccesstelephonenumberField
            End Get
            Set
                ' Assigning a Long such as 5551234567 stores "5551234567". A value held in a
                ' Double above 1E+15 becomes exponent text, as shown for the field.
                Me.subsmpswitchdialtoneaccesstelephonenumberField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subsmpswitchfeaturepkgstdEXTERNALKEY() As String
            Get
                Return Me.subsmpswitchfeaturepkgstdEXTERNALKEYField
            End Get
            Set
                ' The feature-package key is not derived from the dial-tone key or the voice-line
                ' key, and must be assigned directly.
                Me.subsmpswitchfeaturepkgstdEXTERNALKEYField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subsmpswitchfeaturepkgstdswac() As String
            Get
                Return Me.subsmpswitchfeaturepkgstdswacField
            End Get
            Set
                Me.subsmpswitchfeaturepkgstdswacField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subsmpswitchfeaturepkgstdswacr() As String
            Get
                Return Me.subsmpswitchfeaturepkgstdswacrField
            End Get
            Set
                ' The setter for swacr leaves swacractive untouched, so the pair can be sent in
                ' any combination of set and nil.
                Me.subsmpswitchfeaturepkgstdswacrField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subsmpswitchfeaturepkgstdswacractive() As String
            Get
                Return Me.subsmpswitchfeaturepkgstdswacractiveField
            End Get
            Set
                Me.subsmpswitchfeaturepkgstdswacractiveField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subsmpswitchfeaturepkgstdswar() As String
            Get
                Return Me.subsmpswitchfeaturepkgstdswarField
            End Get
            Set
                Me.subsmpswitchfeaturepkgstdswarField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subsmpswitchfeaturepkgstdswaul() As String
            Get
                Return Me.subsmpswitchfeaturepkgstdswaulField
            End Get
            Set
                Me.subsmpswitchfeaturepkgstdswaulField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subsmpswitchfeaturepkgstdswccw() As String
            Get
                Return Me.subsmpswitchfeaturepkgstdswccwField
            End Get
            Set
                Me.subsmpswitchfeaturepkgstdswccwField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subsmpswitchfeaturepkgstdswcfbl() As String
            Get
                Return Me.subsmpswitchfeaturepkgstdswcfblField
            End Get
            Set
                ' Setting swcfbl does not fill in swcfblactive or either swcfbl forward member.
                Me.subsmpswitchfeaturepkgstdswcfblField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subsmpswitchfeaturepkgstdswcfblactive() As String
            Get
                Return Me.subsmpswitchfeaturepkgstdswcfblactiveField
            End Get
            Set
                Me.subsmpswitchfeaturepkgstdswcfblactiveField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subsmpswitchfeaturepkgstdswcfblforwardtoalways() As String
            Get
                Return Me.subsmpswitchfeaturepkgstdswcfblforwardtoalwaysField
            End Get
            Set
                Me.subsmpswitchfeaturepkgstdswcfblforwardtoalwaysField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subsmpswitchfeaturepkgstdswcfblforwardtodn() As String
            Get
                Return Me.subsmpswitchfeaturepkgstdswcfblforwardtodnField
            End Get
            Set
                ' A forward-to number is stored as text. The numeric-conversion examples given for
                ' telephonenumber apply here as well.
                Me.subsmpswitchfeaturepkgstdswcfblforwardtodnField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subsmpswitchfeaturepkgstdswcfdaactive() As String
            Get
                Return Me.subsmpswitchfeaturepkgstdswcfdaactiveField
            End Get
            Set
                Me.subsmpswitchfeaturepkgstdswcfdaactiveField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subsmpswitchfeaturepkgstdswcfdaforwardtoalways() As String
            Get
                Return Me.subsmpswitchfeaturepkgstdswcfdaforwardtoalwaysField
            End Get
            Set
                Me.subsmpswitchfeaturepkgstdswcfdaforwardtoalwaysField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subsmpswitchfeaturepkgstdswcfdaforwardtodn() As String
            Get
                Return Me.subsmpswitchfeaturepkgstdswcfdaforwardtodnField
            End Get
            Set
                ' The swcfda forward number is written only by this setter and never from the
                ' swcfbl forward member.
                Me.subsmpswitchfeaturepkgstdswcfdaforwardtodnField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subsmpswitchfeaturepkgstdswcfdaringperiod() As String
            Get
                Return Me.subsmpswitchfeaturepkgstdswcfdaringperiodField
            End Get
            Set
                ' Assigning 30 stores "30". Assigning "30s" also stores the text as is, because
                ' this setter applies no unit or parsing.
                Me.subsmpswitchfeaturepkgstdswcfdaringperiodField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subsmpswitchfeaturepkgstdswcfv() As String
            Get
                Return Me.subsmpswitchfeaturepkgstdswcfvField
            End Get
            Set
                Me.subsmpswitchfeaturepkgstdswcfvField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subsmpswitchfeaturepkgstdswcfvactive() As String
            Get
                Return Me.subsmpswitchfeaturepkgstdswcfvactiveField
            End Get
            Set
                Me.subsmpswitchfeaturepkgstdswcfvactiveField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subsmpswitchfeaturepkgstdswcidb() As String
            Get
                Return Me.subsmpswitchfeaturepkgstdswcidbField
            End Get
            Set
                ' swcidb is set without reference to swcidbpubanon, so the second stays nil unless
                ' assigned.
                Me.subsmpswitchfeaturepkgstdswcidbField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subsmpswitchfeaturepkgstdswcidbpubanon() As String
            Get
                Return Me.subsmpswitchfeaturepkgstdswcidbpubanonField
            End Get
            Set
                Me.subsmpswitchfeaturepkgstdswcidbpubanonField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subsmpswitchfeaturepkgstdswcidcw() As String
            Get
                Return Me.subsmpswitchfeaturepkgstdswcidcwField
            End Get
            Set
                Me.subsmpswitchfeaturepkgstdswcidcwField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subsmpswitchfeaturepkgstdswcnam() As String
            Get
                Return Me.subsmpswitchfeaturepkgstdswcnamField
            End Get
            Set
                Me.subsmpswitchfeaturepkgstdswcnamField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subsmpswitchfeaturepkgstdswcnd() As String
            Get
                Return Me.subsmpswitchfeaturepkgstdswcndField
            End Get
            Set
                ' This member has no link to the dial-tone cnd member, and setting one leaves the
                ' other as it was.
                Me.subsmpswitchfeaturepkgstdswcndField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subsmpswitchfeaturepkgstdswcot() As String
            Get
                Return Me.subsmpswitchfeaturepkgstdswcotField
            End Get
            Set
                Me.subsmpswitchfeaturepkgstdswcotField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subsmpswitchfeaturepkgstdswcw() As String
            Get
                Return Me.subsmpswitchfeaturepkgstdswcwField
            End Get
            Set
                Me.subsmpswitchfeaturepkgstdswcwField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subsmpswitchfeaturepkgstdswcwr() As String
            Get
                Return Me.subsmpswitchfeaturepkgstdswcwrField
            End Get
            Set
                Me.subsmpswitchfeaturepkgstdswcwrField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subsmpswitchfeaturepkgstdswcxr() As String
            Get
                Return Me.subsmpswitchfeaturepkgstdswcxrField
            End Get
            Set
                Me.subsmpswitchfeaturepkgstdswcxrField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subsmpswitchfeaturepkgstdswdenyac() As String
            Get
                Return Me.subsmpswitchfeaturepkgstdswdenyacField
            End Get
            Set
                ' Each swdeny setter writes only its own field. Setting swdenyac leaves swdenyar,
                ' swdenyucfv and swdenyutwc nil.
                Me.subsmpswitchfeaturepkgstdswdenyacField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subsmpswitchfeaturepkgstdswdenyar() As String
            Get
                Return Me.subsmpswitchfeaturepkgstdswdenyarField
            End Get
            Set
                Me.subsmpswitchfeaturepkgstdswdenyarField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subsmpswitchfeaturepkgstdswdenyucfv() As String
            Get
                Return Me.subsmpswitchfeaturepkgstdswdenyucfvField
            End Get
            Set
                Me.subsmpswitchfeaturepkgstdswdenyucfvField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subsmpswitchfeaturepkgstdswdenyutwc() As String
            Get
                Return Me.subsmpswitchfeaturepkgstdswdenyutwcField
            End Get
            Set
                Me.subsmpswitchfeaturepkgstdswdenyutwcField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subsmpswitchfeaturepkgstdswdnd() As String
            Get
                Return Me.subsmpswitchfeaturepkgstdswdndField
            End Get
            Set
                Me.subsmpswitchfeaturepkgstdswdndField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subsmpswitchfeaturepkgstdswdndactive() As String
            Get
                Return Me.subsmpswitchfeaturepkgstdswdndactiveField
            End Get
            Set
                Me.subsmpswitchfeaturepkgstdswdndactiveField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subsmpswitchfeaturepkgstdswdnddndgrp() As String
            Get
                Return Me.subsmpswitchfeaturepkgstdswdnddndgrpField
            End Get
            Set
                ' The group text is stored even when swdnd and swdndactive are unset, and the
                ' setter does not check them.
                Me.subsmpswitchfeaturepkgstdswdnddndgrpField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subsmpswitchfeaturepkgstdswdrcw() As String
            Get
                Return Me.subsmpswitchfeaturepkgstdswdrcwField
            End Get
            Set
                Me.subsmpswitchfeaturepkgstdswdrcwField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subsmpswitchfeaturepkgstdswdrcwactive() As String
            Get
                Return Me.subsmpswitchfeaturepkgstdswdrcwactiveField
            End Get
            Set
                Me.subsmpswitchfeaturepkgstdswdrcwactiveField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subsmpswitchfeaturepkgstdswlsr() As String
            Get
                Return Me.subsmpswitchfeaturepkgstdswlsrField
            End Get
            Set
                ' Setting swlsr does not give any default to swlsractive or to the block flags,
                ' which stay nil until each is assigned.
                Me.subsmpswitchfeaturepkgstdswlsrField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subsmpswitchfeaturepkgstdswlsractive() As String
            Get
                Return Me.subsmpswitchfeaturepkgstdswlsractiveField
            End Get
            Set
                Me.subsmpswitchfeaturepkgstdswlsractiveField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subsmpswitchfeaturepkgstdswlsrblockdirectoryassistanceflag() As String
            Get
                Return Me.subsmpswitchfeaturepkgstdswlsrblockdirectoryassistanceflagField
            End Get
            Set
                Me.subsmpswitchfeaturepkgstdswlsrblockdirectoryassistanceflagField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subsmpswitchfeaturepkgstdswlsrblockdomesticlongdistance() As String
            Get
                Return Me.subsmpswitchfeaturepkgstdswlsrblockdomesticlongdistanceField
            End Get
            Set
                Me.subsmpswitchfeaturepkgstdswlsrblockdomesticlongdistanceField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subsmpswitchfeaturepkgstdswlsrblockinternationallongdistance() As String
            Get
                Return Me.subsmpswitchfeaturepkgstdswlsrblockinternationallongdistanceField
            End Get
            Set
                Me.subsmpswitchfeaturepkgstdswlsrblockinternationallongdistanceField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subsmpswitchfeaturepkgstdswlsrblockoperatorassistanceflag() As String
            Get
                Return Me.subsmpswitchfeaturepkgstdswlsrblockoperatorassistanceflagField
            End Get
            Set
                ' Each block flag is stored separately. A True assigned here under Option Strict
                ' Off becomes "True", while a 1 becomes "1".
                Me.subsmpswitchfeaturepkgstdswlsrblockoperatorassistanceflagField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subsmpswitchfeaturepkgstdswlsrblockpaypercall() As String
            Get
                Return Me.subsmpswitchfeaturepkgstdswlsrblockpaypercallField
            End Get
            Set
                Me.subsmpswitchfeaturepkgstdswlsrblockpaypercallField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subsmpswitchfeaturepkgstdswlsrblocktollfreeflag() As String
            Get
                Return Me.subsmpswitchfeaturepkgstdswlsrblocktollfreeflagField
            End Get
            Set
                Me.subsmpswitchfeaturepkgstdswlsrblocktollfreeflagField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subsmpswitchfeaturepkgstdswocaa() As String
            Get
                Return Me.subsmpswitchfeaturepkgstdswocaaField
            End Get
            Set
                Me.subsmpswitchfeaturepkgstdswocaaField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subsmpswitchfeaturepkgstdswracf() As String
            Get
                Return Me.subsmpswitchfeaturepkgstdswracfField
            End Get
            Set
                Me.subsmpswitchfeaturepkgstdswracfField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subsmpswitchfeaturepkgstdswracfpin() As String
            Get
                Return Me.subsmpswitchfeaturepkgstdswracfpinField
            End Get
            Set
                ' The pin is stored as given. Leading zeros survive only if the value is assigned
                ' as a String: the numeric 0123 would arrive as "123".
                Me.subsmpswitchfeaturepkgstdswracfpinField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subsmpswitchfeaturepkgstdswrchd() As String
            Get
                Return Me.subsmpswitchfeaturepkgstdswrchdField
            End Get
            Set
                Me.subsmpswitchfeaturepkgstdswrchdField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subsmpswitchfeaturepkgstdswrda() As String
            Get
                Return Me.subsmpswitchfeaturepkgstdswrdaField
            End Get
            Set
                Me.subsmpswitchfeaturepkgstdswrdaField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subsmpswitchfeaturepkgstdswrmi() As String
            Get
                Return Me.subsmpswitchfeaturepkgstdswrmiField
            End Get
            Set
                Me.subsmpswitchfeaturepkgstdswrmiField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subsmpswitchfeaturepkgstdswrmiactive() As String
            Get
                Return Me.subsmpswitchfeaturepkgstdswrmiactiveField
            End Get
            Set
                Me.subsmpswitchfeaturepkgstdswrmiactiveField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subsmpswitchfeaturepkgstdswsca() As String
            Get
                Return Me.subsmpswitchfeaturepkgstdswscaField
            End Get
            Set
                Me.subsmpswitchfeaturepkgstdswscaField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subsmpswitchfeaturepkgstdswscaactive() As String
            Get
                Return Me.subsmpswitchfeaturepkgstdswscaactiveField
            End Get
            Set
                Me.subsmpswitchfeaturepkgstdswscaactiveField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subsmpswitchfeaturepkgstdswscadndonly() As String
            Get
                Return Me.subsmpswitchfeaturepkgstdswscadndonlyField
            End Get
            Set
                ' swscadndonly is stored without reading swsca or swscaactive, so any combination
                ' of the three can be sent.
                Me.subsmpswitchfeaturepkgstdswscadndonlyField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subsmpswitchfeaturepkgstdswscf() As String
            Get
                Return Me.subsmpswitchfeaturepkgstdswscfField
            End Get
            Set
                Me.subsmpswitchfeaturepkgstdswscfField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subsmpswitchfeaturepkgstdswscfactive() As String
            Get
                Return Me.subsmpswitchfeaturepkgstdswscfactiveField
            End Get
            Set
                Me.subsmpswitchfeaturepkgstdswscfactiveField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subsmpswitchfeaturepkgstdswscr() As String
            Get
                Return Me.subsmpswitchfeaturepkgstdswscrField
            End Get
            Set
                Me.subsmpswitchfeaturepkgstdswscrField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subsmpswitchfeaturepkgstdswscractive() As String
            Get
                Return Me.subsmpswitchfeaturepkgstdswscractiveField
            End Get
            Set
                Me.subsmpswitchfeaturepkgstdswscractiveField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subsmpswitchfeaturepkgstdswspcal2() As String
            Get
                Return Me.subsmpswitchfeaturepkgstdswspcal2Field
            End Get
            Set
                ' Only the swspcal2 field is written here. A value meant for swspcall must go
                ' through that property instead.
                Me.subsmpswitchfeaturepkgstdswspcal2Field = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subsmpswitchfeaturepkgstdswspcall() As String
            Get
                Return Me.subsmpswitchfeaturepkgstdswspcallField
            End Get
            Set
                ' swspcall is the one ending in the letter l. Its setter writes only its own field
                ' and never swspcal2.
                Me.subsmpswitchfeaturepkgstdswspcallField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subsmpswitchfeaturepkgstdswsubscribed() As String
            Get
                Return Me.subsmpswitchfeaturepkgstdswsubscribedField
            End Get
            Set
                ' Assigning a Boolean gives "True" or "False" here, and assigning a String keeps
                ' its exact spelling.
                Me.subsmpswitchfeaturepkgstdswsubscribedField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subsmpswitchfeaturepkgstdswtdn() As String
            Get
                Return Me.subsmpswitchfeaturepkgstdswtdnField
            End Get
            Set
                Me.subsmpswitchfeaturepkgstdswtdnField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subsmpswitchfeaturepkgstdswtwc() As String
            Get
                Return Me.subsmpswitchfeaturepkgstdswtwcField
            End Get
            Set
                Me.subsmpswitchfeaturepkgstdswtwcField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subsmpswitchfeaturepkgstdswvmeadn() As String
            Get
                Return Me.subsmpswitchfeaturepkgstdswvmeadnField
            End Get
            Set
                Me.subsmpswitchfeaturepkgstdswvmeadnField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subsmpswitchfeaturepkgstdswvmwi() As String
            Get
                Return Me.subsmpswitchfeaturepkgstdswvmwiField
            End Get
            Set
                Me.subsmpswitchfeaturepkgstdswvmwiField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subsmpswitchfeaturepkgstdswwml() As String
            Get
                Return Me.subsmpswitchfeaturepkgstdswwmlField
            End Get
            Set
                Me.subsmpswitchfeaturepkgstdswwmlField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subsmpswitchfeaturepkgstdswwmlactive() As String
            Get
                Return Me.subsmpswitchfeaturepkgstdswwmlactiveField
            End Get
            Set
                ' swwmlactive is written only here. Setting swwml or wmltimeout leaves it nil.
                Me.subsmpswitchfeaturepkgstdswwmlactiveField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subsmpswitchfeaturepkgstdswwmltimeout() As String
            Get
                Return Me.subsmpswitchfeaturepkgstdswwmltimeoutField
            End Get
            Set
                ' Assigning the Integer 15 stores "15". No unit is added, so the receiver alone
                ' decides what the number means.
                Me.subsmpswitchfeaturepkgstdswwmltimeoutField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute(IsNullable:=true)>  _
        Public Property subsmpvoicelineEXTERNALKEY() As String
            Get
                Return Me.subsmpvoicelineEXTERNALKEYField
            End Get
            Set
                ' Setting the voice-line key affects only this last element. It does not fill any
                ' of the other EXTERNALKEY members.
                Me.subsmpvoicelineEXTERNALKEYField = value
            End Set
        End Property
    End Class
    
End Namespace
